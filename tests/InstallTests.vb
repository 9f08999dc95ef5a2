Imports System.Data.SqlClient
Imports System.Diagnostics
Imports System.Net.Sockets
Imports Microsoft.Data.Sqlite

' The Install step against the server stand-in (stubs/OfficeFilesServer) on the port that app.config names.
Public Class InstallTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own random temporary folder, which holds the database, the desktop and
    ''' the install target; Dispose deletes it.
    ''' </summary>
    Private ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())
    Private Server As Process

    Public Sub New()
        Directory.CreateDirectory(Path.Combine(Folder, "Desktop"))
        ' Shortcuts are expected under Folder/Desktop, so this variable points the desktop path
        ' there instead of at the user's own desktop.
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Path.Combine(Folder, "Desktop"))
    End Sub

    ' Makes the OfficeFiles database from stubs/OfficeFiles.sql with these rows (name, file, InBratenorPack)
    ' and starts the server stand-in on it.
    Private Sub StartServer(ParamArray rows As Object()())
        Dim database As String = Path.Combine(Folder, "OfficeFiles.db")
        Using connection As New SqliteConnection("Data Source=" & database), command As SqliteCommand = connection.CreateCommand()
            connection.Open()
            ' The schema script is found by a relative path, so it must sit in the test's working
            ' directory.
            command.CommandText = File.ReadAllText("OfficeFiles.sql")
            command.ExecuteNonQuery()
            ' Parameters are cleared for each row because AddWithValue adds to the collection
            ' rather than replacing a value; a Nothing file is stored as SQL NULL.
            command.CommandText = "INSERT INTO TheFiles (TheFileName, TheFile, InBratenorPack) VALUES ($name, $file, $packed)"
            For Each row As Object() In rows
                command.Parameters.Clear()
                command.Parameters.AddWithValue("$name", row(0))
                command.Parameters.AddWithValue("$file", If(row(1), DBNull.Value))
                command.Parameters.AddWithValue("$packed", row(2))
                command.ExecuteNonQuery()
            Next
        End Using
        ' The database path is quoted so that a folder with spaces stays one argument.
        Server = Process.Start(New ProcessStartInfo("mono", "OfficeFilesServer.exe 50003 """ & database & """") With {.UseShellExecute = False})
        ' Polls up to 100 times, 100 ms apart (about ten seconds), until the server accepts a
        ' connection; if it never does, the loop simply ends and the test's assertions fail later.
        For attempt As Integer = 1 To 100
            Try
                Using probe As New TcpClient("127.0.0.1", 50003)
                End Using
                Exit For
            Catch ex As SocketException
                Threading.Thread.Sleep(100)
            End Try
        Next
    End Sub

    ''' <summary>
    ''' The server is killed and awaited before its folder is deleted, and pooled SqlClient
    ''' connections are cleared so that the next test does not reuse one to a dead server.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        If Server IsNot Nothing Then Server.Kill() : Server.WaitForExit()
        SqlConnection.ClearAllPools()
        Environment.SetEnvironmentVariable("XDG_DESKTOP_DIR", Nothing)
        Directory.Delete(Folder, True)
    End Sub

    <Fact>
    Public Sub InstallWritesThePackedFilesThenShortcutsAndFontAndFinishes()
        ' Of these four rows, only the two with InBratenorPack 1 and a non-NULL file should land
        ' on disk; the row with 0 and the NULL row must be skipped.
        StartServer({"BratenorOffice.exe", New Byte() {1, 2, 3}, 1}, {"BratenorCRM.exe", New Byte() {4, 5}, 1},
                    {"Unpacked.dll", New Byte() {6}, 0}, {"Empty.dll", Nothing, 1})
        Using wizard As frmMain = ShowWizard()
            GoToInstallPage(wizard, Folder)
            Assert.Empty(ClickOn(wizard.btnSetup))

            Dim installed As String = Path.Combine(Folder, "BratenorCloudServices")
            ' The names are sorted before comparing because Directory.GetFiles gives no set order.
            Assert.Equal({"BratenorCRM.exe", "BratenorOffice.exe"}, Directory.GetFiles(installed).Select(AddressOf Path.GetFileName).OrderBy(Function(n) n))
            Assert.Equal(New Byte() {1, 2, 3}, File.ReadAllBytes(Path.Combine(installed, "BratenorOffice.exe")))
            Assert.Equal(New Byte() {4, 5}, File.ReadAllBytes(Path.Combine(installed, "BratenorCRM.exe")))
            For Each name As String In {"BratenorOffice", "BratenorStore", "BratenorCRM"}
                Assert.Contains("TargetPath=" & wizard.txtAddress.Text & "\" & name & ".exe", File.ReadAllLines(Path.Combine(Folder, "Desktop", name & ".lnk")))
            Next
            ' Passes only if the font is now installed, so that the family resolves under its own
            ' name.
            Assert.Equal("TitrB", New FontFamily("TitrB").Name)
            Assert.Equal(100, wizard.prgSetup.Value)

            ' Page 4 follows a finished install, and clicking Finish there hides the wizard.
            Assert.Equal(4, wizard.tbcSetup.SelectedIndex)
            Assert.True(wizard.btnFinish.Visible)
            ClickOn(wizard.btnFinish)
            Assert.False(wizard.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub InstallOfMoreFilesThanTheProgressBarCountsFinishes()
        StartServer(Enumerable.Range(1, 20).Select(Function(i) New Object() {"Part" & i & ".dll", New Byte() {CByte(i)}, 1}).ToArray())
        Using wizard As frmMain = ShowWizard()
            GoToInstallPage(wizard, Folder)
            Assert.Empty(ClickOn(wizard.btnSetup))
            Assert.Equal(20, Directory.GetFiles(Path.Combine(Folder, "BratenorCloudServices")).Length)
            Assert.Equal(4, wizard.tbcSetup.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub InstallRefusesAFileNameThatLeadsOutOfTheFolder()
        ' This name climbs one level up, out of the install subfolder and into Folder itself.
        StartServer({"..\Outside.exe", New Byte() {1}, 1})
        Using wizard As frmMain = ShowWizard()
            GoToInstallPage(wizard, Folder)
            Assert.Equal({"خطا در ایجاد فایل جدید؛ نصب انجام نشد"}, ClickOn(wizard.btnSetup))
            Assert.False(File.Exists(Path.Combine(Folder, "Outside.exe")))
            ' After the refusal, the Setup button must still be visible.
            Assert.True(wizard.btnSetup.Visible)
        End Using
    End Sub

    <Fact>
    Public Sub InstallIntoAFolderThatCannotBeMadeOrWithoutTheServerShowsItsMessageAndGivesTheButtonsBack()
        Using wizard As frmMain = ShowWizard()
            ' No server is started in this test, and /proc takes no new folders, so the first
            ' attempt fails while creating files.
            GoToInstallPage(wizard, "/proc")
            Assert.Equal({"خطا در ایجاد فایل جدید؛ نصب انجام نشد"}, ClickOn(wizard.btnSetup))
            Assert.Equal(Cursors.Default, wizard.Cursor)
            ' Going back and choosing the writable Folder gets past file creation; the second
            ' Setup then fails with the database message because no server is running.
            ClickOn(wizard.btnPreviuos)
            wizard.dlgFolderBrowsing.SelectedPath = Folder
            ClickOn(wizard.btnSelectPath, AddressOf ChooseFolder)
            ClickOn(wizard.btnNext)
            Assert.Equal({" ارتباط با پایگاه داده در دسترس نیست"}, ClickOn(wizard.btnSetup))
            ' After the failure, the wizard stays on page 3 with Previous, Next and Setup all
            ' shown again.
            Assert.Equal(3, wizard.tbcSetup.SelectedIndex)
            Assert.True(wizard.btnPreviuos.Visible AndAlso wizard.btnNext.Visible AndAlso wizard.btnSetup.Visible)
        End Using
    End Sub
End Class
