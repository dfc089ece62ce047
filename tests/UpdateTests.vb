Imports System.IO
Imports System.Net

''' <summary>
''' The update check against the update server stand-in (stubs/updateserver.py), which the program
''' reaches as its http_proxy (TestProgram.UpdateServerPort).
''' </summary>
Public Class UpdateTests
    ''' <summary>Starts the stand-in serving the newest build Build and its zip.</summary>
    Private Shared Function Serve(Build As Integer) As Process
        ' NewFolder's parent directory becomes the server's root, so requests find latestbuild.txt
        ' and Update<Build>.zip inside the symmover subfolder; the zip name and readme text both
        ' carry the same build number.
        Dim Folder As String = TestProgram.NewFolder("symmover")
        File.WriteAllText(Folder & "/latestbuild.txt", CStr(Build))
        Using Zip As New Ionic.Zip.ZipFile
            Zip.AddEntry("readme.txt", "build " & Build)
            Zip.AddEntry("SymMoverUpdate.exe", "update")
            Zip.Save(Folder & "/Update" & Build & ".zip")
        End Using
        ' Climbs from the test binaries' directory until an ancestor holds a stubs folder; TrimEnd
        ' drops a trailing slash so GetDirectoryName moves up one level instead of only removing
        ' the slash.
        Dim Stubs As String = AppDomain.CurrentDomain.BaseDirectory
        While Not Directory.Exists(Path.Combine(Stubs, "stubs"))
            Stubs = Path.GetDirectoryName(Stubs.TrimEnd("/"c))
        End While
        Dim Server As Process = Process.Start(New ProcessStartInfo("python3", """" & Path.Combine(Stubs, "stubs", "updateserver.py") & """ """ & Path.GetDirectoryName(Folder) & """ " & TestProgram.UpdateServerPort) With {
            .UseShellExecute = False, .RedirectStandardOutput = True})
        ' Blocks until the script prints its first line, so the program's requests cannot reach
        ' the port before the server is listening.
        Server.StandardOutput.ReadLine()
        Return Server
    End Function

    <Fact>
    Public Sub ANewerBuildIsOfferedAndItsFilesLandInTheProgramFolder()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                ' An empty program folder ensures the later checks see only files taken from the
                ' served zip.
                Data.ProgramFilesPath = TestProgram.NewFolder("program")
                Dim Server As Process = Serve(1001)
                Try
                    TestProgram.Forms.Settings.Show()
                    TestProgram.Forms.Settings.TabControl1.SelectedTab = TestProgram.Forms.Settings.TabPage3
                    TestProgram.Forms.Settings.btnUpdateCheck.PerformClick()
                    ' A served build of 1001 must count as newer, while the next test relies on
                    ' 1000 not counting as newer.
                    Assert.Equal("Install update", TestProgram.Forms.Settings.btnUpdateCheck.Text)

                    ' Queues the answer to the update prompt; Shown collects every message text
                    ' the program displayed.
                    TestProgram.Answers.Enqueue("Yes")
                    SoftwareUpdate.CheckForUpdate()
                    Assert.True(SoftwareUpdate.UpdateNow)
                    Assert.Equal({"A new version of SymMover is avalible, do you want to update now?"}, TestProgram.Shown)
                    ' The readme text written by Serve proves the zip entries were extracted into
                    ' ProgramFilesPath.
                    SoftwareUpdate.DownloadLatestVersion()
                    Assert.True(SoftwareUpdate.UpdateDownloaded)
                    Assert.Equal("build 1001", File.ReadAllText(Data.ProgramFilesPath & "/readme.txt"))
                    Assert.True(File.Exists(Data.ProgramFilesPath & "/SymMoverUpdate.exe"))
                Finally
                    ' Killing the server in Finally frees the port for the next test even when an
                    ' assertion fails.
                    Server.Kill()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub ABuildThatIsNotNewerLeavesTheLatestVersion()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim Server As Process = Serve(1000)
                Try
                    SoftwareUpdate.CheckForUpdate()
                    Assert.False(SoftwareUpdate.UpdateNow)
                    TestProgram.Forms.Settings.Show()
                    TestProgram.Forms.Settings.TabControl1.SelectedTab = TestProgram.Forms.Settings.TabPage3
                    TestProgram.Forms.Settings.btnUpdateCheck.PerformClick()
                    Assert.Equal("You have the latest version.", TestProgram.Forms.Settings.btnUpdateCheck.Text)
                    Assert.False(TestProgram.Forms.Settings.btnUpdateCheck.Enabled)
                    ' Nothing may be shown when the served build is not newer, neither from
                    ' CheckForUpdate nor from the button.
                    Assert.Empty(TestProgram.Shown)
                Finally
                    Server.Kill()
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub AnUnreachableServerLeavesTheProgramAsItWas()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Data.ProgramFilesPath = TestProgram.NewFolder("program")
                ' With no server on the port, the check must fail without prompting and leave
                ' UpdateNow false.
                SoftwareUpdate.CheckForUpdate()
                Assert.False(SoftwareUpdate.UpdateNow)
                Assert.Empty(TestProgram.Shown)

                ' The failed check leaves LatestBuild unset, so it is set here to force a download
                ' attempt that must also fail.
                SoftwareUpdate.LatestBuild = 1001
                SoftwareUpdate.DownloadLatestVersion()
                Assert.False(SoftwareUpdate.UpdateDownloaded)
                Assert.Equal({"The program failed to download the update. Please try again later."}, TestProgram.Shown)
                ' A failed download must not leave partial files in the program folder.
                Assert.Empty(Directory.GetFileSystemEntries(Data.ProgramFilesPath))
            End Sub)
    End Sub
End Class
