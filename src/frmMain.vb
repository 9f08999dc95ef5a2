Imports System.Data.SqlClient
Imports System.IO

Public Class frmMain

    ''' <summary>
    ''' CurrentTab is the index of the visible wizard step and is shared by Next, Previous and
    ''' Setup. StatusLables maps each step index (0 to 4) to its step label, so the current step can
    ''' be highlighted in the lighter blue.
    ''' </summary>
    Private CurrentTab As Integer, StatusLables(4) As Label
    Dim ServerConnectionStr As String

    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        CurrentTab = 0
        StatusLables(0) = lbl1Lev
        StatusLables(1) = lbl2Lev
        StatusLables(2) = lbl3Lev
        StatusLables(3) = lbl4Lev
        StatusLables(4) = lbl5Lev

        ServerConnectionStr = ConfigurationManager.ConnectionStrings("OfficeFiles").ConnectionString
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Step 1 cannot be left until the terms checkbox is ticked, and step 2 cannot be left
        ' until an install path is chosen. Either check shows a message and leaves CurrentTab
        ' unchanged.
        If CurrentTab = 1 AndAlso chkAccept.Checked = False Then
            MsgBox("لطفا موافقت خود را با شرایط استفاده از سرویس های ابری سورن اعلام کنید", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "نصب نسخه ویندوز نرم افزارهای ابری سورن")
            Exit Sub
        ElseIf CurrentTab = 2 AndAlso txtAddress.Text = "" Then
            MsgBox("لطفا مسیر نصب را مشخص نمائید", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "نصب نسخه ویندوز نرم افزارهای ابری سورن")
            Exit Sub
        End If

        ' The old step's label is reset to the darker blue before the index moves, so only one
        ' label is highlighted at a time.
        StatusLables(CurrentTab).BackColor = Color.FromArgb(0, 120, 215)
        CurrentTab += 1
        StatusLables(CurrentTab).BackColor = Color.FromArgb(127, 187, 243)
        tbcSetup.SelectedIndex = CurrentTab

        Select Case CurrentTab
            Case 1
                chkAccept.Focus()
            Case 2
                btnSelectPath.Focus()
        End Select

        ' Next is disabled on step 3, where the Setup button takes over. CurrentTab + 1 can
        ' therefore reach at most 4, the last StatusLables slot.
        btnNext.Enabled = (CurrentTab < 3)
        btnPreviuos.Enabled = (CurrentTab > 0)
    End Sub

    Private Sub btnPreviuos_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviuos.Click
        ' Previous is only enabled when CurrentTab > 0, so the decrement never goes below index 0.
        StatusLables(CurrentTab).BackColor = Color.FromArgb(0, 120, 215)
        CurrentTab -= 1
        StatusLables(CurrentTab).BackColor = Color.FromArgb(127, 187, 243)
        tbcSetup.SelectedIndex = CurrentTab

        Select Case CurrentTab
            Case 1
                chkAccept.Focus()
            Case 2
                btnSelectPath.Focus()
        End Select

        btnNext.Enabled = (CurrentTab < 3)
        btnPreviuos.Enabled = (CurrentTab > 0)
    End Sub

    Private Sub btnSetup_Click(sender As Object, e As EventArgs) Handles btnSetup.Click
        ' Navigation is hidden while installing so that CurrentTab cannot change during the run.
        ' If the install fails, the buttons come back so the user can change the path and retry.
        btnPreviuos.Visible = False
        btnNext.Visible = False
        btnSetup.Visible = False

        lblSetupDescribe.Text = "لطفا منتظر باشید"
        lblSetupDescribe.Refresh()

        ' On success the wizard moves from step 3 to step 4, the final step, where only Finish is
        ' shown.
        If SetupSoftware() = True Then
            StatusLables(CurrentTab).BackColor = Color.FromArgb(0, 120, 215)
            CurrentTab += 1
            StatusLables(CurrentTab).BackColor = Color.FromArgb(127, 187, 243)
            tbcSetup.SelectedIndex = CurrentTab

            btnFinish.Visible = True
        Else
            btnPreviuos.Visible = True
            btnNext.Visible = True
            btnSetup.Visible = True
        End If
    End Sub

    Private Sub chkAccept_CheckedChanged(sender As Object, e As EventArgs) Handles chkAccept.CheckedChanged
        If chkAccept.Checked = True Then
            chkAccept.Font = New Font("Tahoma", 10, FontStyle.Bold)
        Else
            chkAccept.Font = New Font("Tahoma", 10, FontStyle.Regular)
        End If
    End Sub

    Private Sub btnSelectPath_Click(sender As Object, e As EventArgs) Handles btnSelectPath.Click
        If dlgFolderBrowsing.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            txtAddress.Text = dlgFolderBrowsing.SelectedPath
            ' A trailing backslash is added only when missing, so "D:\Apps" and "D:\" both end up
            ' as a separator followed by the fixed subfolder name.
            If txtAddress.Text(txtAddress.Text.Length - 1) <> "\" Then txtAddress.Text += "\"
            txtAddress.Text += "BratenorCloudServices"
        End If
    End Sub

    ''' <summary>
    ''' SetupSoftware runs the install in order: create the folder, open the database, write every
    ''' packaged file, then create the shortcuts and register the font. It returns False and
    ''' restores the cursor at the first failure, so later steps never run on a partial install.
    ''' </summary>
    Private Function SetupSoftware() As Boolean
        'Cursor
        Me.Cursor = Cursors.WaitCursor

        'Create Folder
        Try
            ' CreateDirectory also creates any missing parent folders. Any exception here aborts
            ' before the database is contacted.
            If System.IO.Directory.Exists(txtAddress.Text) = False Then
                System.IO.Directory.CreateDirectory(txtAddress.Text)
            End If
        Catch ex As Exception
            MsgBox("خطا در ایجاد فایل جدید؛ نصب انجام نشد", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "نصب سرویس های ابری سورن")
            SetupSoftware = False
            Me.Cursor = Cursors.Default
            Exit Function
        End Try

        'Create File Setup
        Dim myReader As SqlDataReader = Nothing
        lblSetupProgress.Text = "در حال انجام تنظیمات اولیه ..."
        lblSetupProgress.Refresh()
        Dim ms As New MemoryStream
        Dim fileBuffer As Byte()
        Dim myCommand As New SqlCommand

        lblSetupProgress.Text = "در حال اتصال به پایگاه داده ..."
        lblSetupProgress.Refresh()
        ' OpenConnection shows its own error message, so this branch only has to reset the cursor
        ' and return False.
        If OpenConnection(myCommand, ServerConnectionStr) Is Nothing Then
            SetupSoftware = False
            Me.Cursor = Cursors.Default
            Exit Function
        End If
        prgSetup.Value = 10


        Try
            ' Only rows flagged for this package are read. Each row with a non-null TheFile blob
            ' is written under TheFileName inside the install folder.
            myCommand.CommandText = "SELECT * FROM vw_TheFiles WHERE InBratenorPack = 1"
            myReader = myCommand.ExecuteReader()

            Dim strTheFileName As String, myFs As FileStream
            lblSetupProgress.Text = "در حال نصب فایلهای نرم افزار ..."
            lblSetupProgress.Refresh()
            prgSetup.Value = 20
            While myReader.Read
                If IsDBNull(myReader.Item("TheFile")) = False Then
                    strTheFileName = myReader.Item("TheFileName")
                    lblProgressDetail.Text = strTheFileName
                    lblProgressDetail.Refresh()
                    fileBuffer = myReader.Item("TheFile")
                    ' Progress is capped at 80 so the shortcut and font steps still have room.
                    ' Each written file adds up to 6, and a row with a null blob adds only 2. For
                    ' example, 5 files give 20 + 30 = 50.
                    prgSetup.Value = Math.Min(prgSetup.Value + 2, 80)

                    ' The previous row's stream is disposed before a new one wraps the current
                    ' blob.
                    If ms IsNot Nothing Then
                        ms.Close()
                        ms.Dispose()
                    End If
                    ms = New MemoryStream(fileBuffer)

                    ' FileMode.Create overwrites an existing file. If ResolveInstallPath rejects
                    ' the name, its exception ends the loop in the Catch, and the whole setup
                    ' fails.
                    myFs = New FileStream(ResolveInstallPath(txtAddress.Text, strTheFileName), FileMode.Create, FileAccess.Write)
                    Using myFs
                        prgSetup.Value = Math.Min(prgSetup.Value + 2, 80)
                        ms.WriteTo(myFs)
                    End Using
                End If

                prgSetup.Value = Math.Min(prgSetup.Value + 2, 80)
            End While
            lblProgressDetail.Text = ""
            SetupSoftware = True

        Catch ex As Exception
            MsgBox("خطا در ایجاد فایل جدید؛ نصب انجام نشد", MsgBoxStyle.MsgBoxRight Or MsgBoxStyle.Critical, "نصب سرویس های ابری سورن")
            SetupSoftware = False

        Finally
            ' The connection and reader are closed whether the loop finished or threw.
            If myCommand.Connection IsNot Nothing Then myCommand.Connection.Close()
            If myReader IsNot Nothing Then myReader.Close()

        End Try

        ' The function's own return variable tells whether the file copy succeeded. On failure the
        ' shortcuts and font are skipped.
        If Not SetupSoftware Then
            Me.Cursor = Cursors.Default
            Exit Function
        End If

        'Create Shortcuts 
        lblSetupProgress.Text = "در حال ایجاد آیکن های میزکار ..."
        lblSetupProgress.Refresh()
        create_shortcut()
        lblProgressDetail.Text = ""
        ' With the 50 from the earlier example, the three shortcuts bring the bar to 59, and this
        ' step raises it to 69 before it jumps to 100.
        prgSetup.Value += 10

        lblSetupProgress.Text = "نصب فونت های مورد نیاز ..."
        lblSetupProgress.Refresh()
        lblProgressDetail.Text = "TitrB.ttf"
        lblProgressDetail.Refresh()
        ' The font file is taken from the installer's own directory, not from the install folder.
        AddFontResource(My.Application.Info.DirectoryPath & "\" & "TitrB.ttf")
        InstallFont(My.Application.Info.DirectoryPath & "\" & "TitrB.ttf")
        prgSetup.Value = 100
        lblProgressDetail.Text = ""

        SetupSoftware = True

        'Cursor
        Me.Cursor = Cursors.Default
    End Function

    ''' <summary>
    ''' Combines the install folder and a file name from the database, and only accepts the result
    ''' if it stays inside that folder. Example: base "C:\X" with name "..\a.dll" resolves to
    ''' "C:\a.dll". That does not start with "C:\X\", so an IOException is thrown.
    ''' </summary>
    Private Function ResolveInstallPath(ByVal baseFolder As String, ByVal fileName As String) As String
        Dim basePath As String = Path.GetFullPath(baseFolder)
        ' The trailing separator stops a sibling folder such as "C:\X2" from passing the prefix
        ' test for "C:\X".
        If Not basePath.EndsWith(Path.DirectorySeparatorChar.ToString()) Then basePath &= Path.DirectorySeparatorChar
        Dim fullPath As String = Path.GetFullPath(baseFolder & "\" & fileName)
        If Not fullPath.StartsWith(basePath, StringComparison.OrdinalIgnoreCase) Then
            Throw New IOException("Invalid file name: " & fileName)
        End If
        Return fullPath
    End Function

    ''' <summary>
    ''' Creates three desktop shortcuts to executables in the install folder, each adding 3 to the
    ''' progress bar. It assumes the files were already written by SetupSoftware.
    ''' </summary>
    Private Sub create_shortcut()
        'create new instance of Shell js
        Dim objShell As Object, objShortcut As Object, StrDesktop As Object
        ' WScript.Shell is late-bound through COM, so property and method names are only checked
        ' at run time.
        objShell = CreateObject("WScript.Shell")

        'next we need to know the path to the Desktop Folder of the current user, so we need call function SpecialFolders
        StrDesktop = objShell.SpecialFolders("Desktop")

        'Now we can create the shortcut with the given path
        lblProgressDetail.Text = "BratenorOffice"
        lblProgressDetail.Refresh()
        ' CreateShortcut only builds the shortcut object. Nothing reaches the desktop until Save
        ' is called.
        objShortcut = objShell.CreateShortcut(StrDesktop & "\BratenorOffice.lnk") ' filename MUST have .lnk as file extension
        ' Initialise params
        objShortcut.TargetPath = objShell.ExpandEnvironmentStrings(txtAddress.Text & "\BratenorOffice.exe")
        objShortcut.WorkingDirectory = objShell.ExpandEnvironmentStrings(txtAddress.Text & "\")
        objShortcut.WindowStyle = 4
        objShortcut.IconLocation = txtAddress.Text & "\BratenorOffice.exe"
        ' saving shortcut
        objShortcut.Save
        prgSetup.Value += 3

        'BratenorStore
        lblProgressDetail.Text = "BratenorStore"
        lblProgressDetail.Refresh()
        objShortcut = objShell.CreateShortcut(StrDesktop & "\BratenorStore.lnk") ' filename MUST have .lnk as file extension
        ' Initialise params
        objShortcut.TargetPath = objShell.ExpandEnvironmentStrings(txtAddress.Text & "\BratenorStore.exe")
        objShortcut.WorkingDirectory = objShell.ExpandEnvironmentStrings(txtAddress.Text & "\")
        objShortcut.WindowStyle = 4
        objShortcut.IconLocation = txtAddress.Text & "\BratenorStore.exe"

        ' saving shortcut
        objShortcut.Save
        prgSetup.Value += 3

        'BratenorCRM
        lblProgressDetail.Text = "BratenorCRM"
        lblProgressDetail.Refresh()
        objShortcut = objShell.CreateShortcut(StrDesktop & "\BratenorCRM.lnk") ' filename MUST have .lnk as file extension
        ' Initialise params
        objShortcut.TargetPath = objShell.ExpandEnvironmentStrings(txtAddress.Text & "\BratenorCRM.exe")
        objShortcut.WorkingDirectory = objShell.ExpandEnvironmentStrings(txtAddress.Text & "\")
        objShortcut.WindowStyle = 4
        objShortcut.IconLocation = txtAddress.Text & "\BratenorCRM.exe"

        ' saving shortcut
        objShortcut.Save
        prgSetup.Value += 3
    End Sub

    ''' <summary>
    ''' Opens a new connection and attaches it to Command only on success. On failure it shows a
    ''' message and returns Nothing, which callers must check before running the command.
    ''' </summary>
    Private Function OpenConnection(ByRef Command As SqlCommand, ConnStr As String) As SqlConnection
        Dim MyConnection As New SqlConnection

        Try
            MyConnection.ConnectionString = ConnStr
            MyConnection.Open()
            Command.Connection = MyConnection
            OpenConnection = MyConnection
        Catch ex As Exception
            MsgBox(" ارتباط با پایگاه داده در دسترس نیست", MsgBoxStyle.Critical Or MsgBoxStyle.MsgBoxRight, "به روز رسانی")
            OpenConnection = Nothing
        End Try
    End Function

    Private Declare Function AddFontResource Lib "gdi32" Alias "AddFontResourceA" (ByVal lpFileName As String) As Long
    ''' <summary>
    ''' Registers the font for the current session and reports success when the API returns a
    ''' nonzero count.
    ''' </summary>
    Private Function InstallFont(ByVal FileName As String) As Boolean
        InstallFont = AddFontResource(FileName) <> 0
    End Function

    Private Sub btnFinish_Click(sender As Object, e As EventArgs) Handles btnFinish.Click
        Me.Close()
    End Sub
End Class
