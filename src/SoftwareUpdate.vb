Imports System.Net
Imports Ionic.Zip

Module SoftwareUpdate
    Public webClient As New WebClient
    ''' <summary>
    ''' Build number last fetched from the update server; DownloadLatestVersion builds both the
    ''' download URL and the local zip name from it, so GetLatestBuildNo (through CheckForUpdate)
    ''' must run first.
    ''' </summary>
    Public LatestBuild As Integer
    Public UpdateNow As Boolean
    Public UpdateDownloaded As Boolean

    ''' <summary>
    ''' The downloaded text is converted to Integer on assignment; if the download or that
    ''' conversion throws, the error is ignored and the previous value is returned, which starts at
    ''' 0, so no update is offered.
    ''' </summary>
    Function GetLatestBuildNo() As Integer
        Try
            LatestBuild = webClient.DownloadString("http://updates.example/symmover/latestbuild.txt")
        Catch
        End Try

        Return LatestBuild
    End Function

    Public Sub CheckForUpdate()
        UpdateNow = False

        ' Compares against only the Build part of the running version: a server value of 57
        ' against local 1.2.55 prompts, while 55 does not.
        If GetLatestBuildNo() > My.Application.Info.Version.Build Then
            Dim ret = MessageBox.Show("A new version of SymMover is avalible, do you want to update now?", "Update?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If ret = Windows.Forms.DialogResult.Yes Then
                UpdateNow = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Refuses while either folder-moving worker is busy; otherwise it hands the work to bgwUpdate,
    ''' and DoEvents first lets the status text and progress bar repaint.
    ''' </summary>
    Public Sub GetLatestVersion()
        If Main.bgwMove.IsBusy Or Main.bgwBack.IsBusy Then
            MessageBox.Show("The program is moving folders right now.", "Cannot update", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Main.lbStatus.Text = "Downloading and installing update..."
        Main.ToolStripProgressBar1.Visible = True
        Application.DoEvents()

        Main.bgwUpdate.RunWorkerAsync()
    End Sub

    Public Sub DownloadLatestVersion()
        UpdateDownloaded = False

        If My.Computer.FileSystem.FileExists(TempPath & "\Update" & LatestBuild & ".zip") Then
            My.Computer.FileSystem.DeleteFile(TempPath & "\Update" & LatestBuild & ".zip")
        End If

        If My.Computer.FileSystem.DirectoryExists(TempPath) = False Then
            My.Computer.FileSystem.CreateDirectory(TempPath)
        End If

        ' Allows up to four attempts; on success the counter jumps to 10, which both ends the loop
        ' and marks success for the check below.
        Dim triesVer = 0
        Do While triesVer < 4
            Try
                webClient.DownloadFile(New Uri("http://updates.example/symmover/Update" & LatestBuild & ".zip"), TempPath & "\Update" & LatestBuild & ".zip")
                triesVer = 10

            Catch ex As Exception
                triesVer += 1

            End Try
        Loop

        ' Any value below 10 means all four attempts threw.
        If triesVer < 10 Then
            MessageBox.Show("The program failed to download the update. Please try again later.", "Cannot update", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Exit Sub
        End If

        Using finalZip As ZipFile = ZipFile.Read(TempPath & "\Update" & LatestBuild & ".zip")
            Dim e As ZipEntry

            ' Every entry is extracted into ProgramFilesPath, overwriting existing files;
            ' UpdateDownloaded turns true only after the whole archive is extracted.
            For Each e In finalZip
                e.Extract(ProgramFilesPath, ExtractExistingFileAction.OverwriteSilently)
            Next
        End Using

        UpdateDownloaded = True
    End Sub

    Public Sub InstallLatestVersion()
        ' Runs only after a successful download; the extracted updater receives this executable's
        ' path in quotes, so a path with spaces stays one argument, and then the application
        ' exits.
        If UpdateDownloaded Then
            Dim newProc As New Process
            newProc.StartInfo.FileName = ProgramFilesPath & "\SymMoverUpdate.exe"
            newProc.StartInfo.WorkingDirectory = ProgramFilesPath
            newProc.StartInfo.Arguments = """" & Application.ExecutablePath & """"
            newProc.Start()

            System.Windows.Forms.Application.Exit()
        End If

    End Sub
End Module
