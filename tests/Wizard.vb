Imports System.Reflection

' Drives frmMain as a user does: the window shown, its buttons clicked, its message boxes and dialogs answered.
Friend Module Wizard

    Friend ReadOnly Highlight As Color = Color.FromArgb(127, 187, 243)

    Friend Function ShowWizard() As frmMain
        Dim form As New frmMain()
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ' Clicks the button; a message box that opens meanwhile is closed and its text returned, another dialog
    ' is handed to answerDialog.
    Friend Function ClickOn(ByVal button As Button, Optional ByVal answerDialog As Action(Of Form) = Nothing) As List(Of String)
        Dim messages As New List(Of String)
        Dim timer As New Timer With {.Interval = 50}
        AddHandler timer.Tick,
            Sub()
                For Each dialog As Form In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.Modal).ToList()
                    Dim text As FieldInfo = dialog.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                    If text Is Nothing Then
                        answerDialog(dialog)
                    Else
                        messages.Add(CStr(text.GetValue(dialog)))
                        dialog.Close()
                    End If
                Next
            End Sub
        timer.Start()
        Try
            button.PerformClick()
        Finally
            timer.Dispose()
        End Try
        Return messages
    End Function

    ' Answers the folder dialog with OK on the folder it was opened with.
    Friend Sub ChooseFolder(ByVal dialog As Form)
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "OK").PerformClick()
    End Sub

    Friend Sub GoToInstallPage(ByVal wizard As frmMain, ByVal folder As String)
        ClickOn(wizard.btnNext)
        wizard.chkAccept.Checked = True
        ClickOn(wizard.btnNext)
        wizard.dlgFolderBrowsing.SelectedPath = folder
        ClickOn(wizard.btnSelectPath, AddressOf ChooseFolder)
        ClickOn(wizard.btnNext)
    End Sub
End Module
