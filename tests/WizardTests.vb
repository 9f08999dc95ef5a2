''' <summary>
''' Checks the wizard's first three pages without any server. Each test opens a fresh frmMain and
''' clicks through it with ClickOn. It then asserts the tbcSetup page, which step label wears
''' Highlight, the button states, and the message boxes that refuse to move on.
''' </summary>
Public Class WizardTests

    <Fact>
    Public Sub OpensOnTheIntroStep()
        Using wizard As frmMain = ShowWizard()
            Assert.Equal(0, wizard.tbcSetup.SelectedIndex)
            Assert.NotNull(wizard.PictureBox1.Image)
            Assert.NotNull(wizard.Icon)
            Assert.NotEmpty(wizard.txtText.Text)
            Assert.Equal(Highlight, wizard.lbl1Lev.BackColor)
            ' A step label that is not the current one keeps this blue, which must differ from
            ' Highlight.
            Assert.Equal(Color.FromArgb(0, 120, 215), wizard.lbl2Lev.BackColor)
            Assert.False(wizard.btnPreviuos.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub NextAndPreviousMoveThePageAndTheHighlight()
        Using wizard As frmMain = ShowWizard()
            ClickOn(wizard.btnNext)
            Assert.Equal(1, wizard.tbcSetup.SelectedIndex)
            Assert.Equal(Highlight, wizard.lbl2Lev.BackColor)
            Assert.NotEqual(Highlight, wizard.lbl1Lev.BackColor)
            Assert.True(wizard.btnPreviuos.Enabled)

            ClickOn(wizard.btnPreviuos)
            Assert.Equal(0, wizard.tbcSetup.SelectedIndex)
            Assert.Equal(Highlight, wizard.lbl1Lev.BackColor)
            Assert.NotEqual(Highlight, wizard.lbl2Lev.BackColor)
            Assert.False(wizard.btnPreviuos.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub TermsRefuseNextUntilAcceptedAndTheBoxTurnsBold()
        Using wizard As frmMain = ShowWizard()
            ClickOn(wizard.btnNext)
            ' Without acceptance, Next shows exactly one message box and the page stays at 1.
            Assert.Equal({"لطفا موافقت خود را با شرایط استفاده از سرویس های ابری سورن اعلام کنید"}, ClickOn(wizard.btnNext))
            Assert.Equal(1, wizard.tbcSetup.SelectedIndex)

            wizard.chkAccept.Checked = True
            ' The box's font turns bold when checked and returns to regular when cleared.
            Assert.True(wizard.chkAccept.Font.Bold)
            wizard.chkAccept.Checked = False
            Assert.False(wizard.chkAccept.Font.Bold)
            wizard.chkAccept.Checked = True
            Assert.Empty(ClickOn(wizard.btnNext))
            Assert.Equal(2, wizard.tbcSetup.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub InstallFolderComesFromTheFolderDialogAndNextRefusesWithoutIt()
        Using wizard As frmMain = ShowWizard()
            ClickOn(wizard.btnNext)
            wizard.chkAccept.Checked = True
            ClickOn(wizard.btnNext)
            Assert.Equal({"لطفا مسیر نصب را مشخص نمائید"}, ClickOn(wizard.btnNext))
            Assert.Equal(2, wizard.tbcSetup.SelectedIndex)

            ' GetTempPath ends in a separator, for example /tmp/, so it is trimmed first; the
            ' expected text then becomes /tmp\BratenorCloudServices, joined with a backslash.
            wizard.dlgFolderBrowsing.SelectedPath = Path.GetTempPath().TrimEnd("/"c)
            ClickOn(wizard.btnSelectPath, AddressOf ChooseFolder)
            Assert.Equal(Path.GetTempPath().TrimEnd("/"c) & "\BratenorCloudServices", wizard.txtAddress.Text)
            ClickOn(wizard.btnNext)
            Assert.Equal(3, wizard.tbcSetup.SelectedIndex)
            ' On page 3 Next is disabled, which leaves Setup as the way forward.
            Assert.False(wizard.btnNext.Enabled)
        End Using
    End Sub
End Class
