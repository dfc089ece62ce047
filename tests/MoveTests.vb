Imports System.IO

''' <summary>
''' Drives moving a folder to the store and back end to end on real temp folders. Each test writes
''' the data files, shows Main, queues the answers its dialogs will get, clicks a button and waits
''' for the background worker before checking folder statuses, the status line, the message texts
''' collected in TestProgram.Shown and what lies on disk. StartWithFolder resets the program and
''' loads one folder. MoveAndWait then queues a Yes for the confirmation and clicks. Chattr makes
''' one folder unrenameable so that a back step fails. Every body runs through TestProgram.Run on
''' the program's one thread and closes Main at its end.
''' </summary>
Public Class MoveTests
    ''' <summary>Starts the program with one checked folder, waiting to be moved to Store.</summary>
    Private Shared Sub StartWithFolder(Source As String, Store As String, MoveType As Integer, BackType As Integer)
        ' Start must come first: it makes the data folder SaveData writes into and empties the
        ' answer queue and the Shown list.
        TestProgram.Start()
        ' The folder line holds ID 1, name, source, destination, status Pending and a last field
        ' of True, which leaves the folder checked when the list loads.
        TestProgram.SaveData({"<UpdateCheck>False", "<DestinationFolder>" & Store, "<DeafaultMoveType>" & MoveType, "<DeafaultBackType>" & BackType},
                             "1;Games;" & Source & ";" & Store & ";Pending;True")
        ' Showing Main is what loads the files written above, since these tests never call
        ' Data.LoadFromDataFiles themselves.
        Main.Show()
    End Sub

    ''' <summary>Sets or clears a folder's immutable attribute, which even root's rename can't pass.</summary>
    Private Shared Sub Chattr(Change As String, Folder As String)
        ' UseShellExecute False runs chattr directly, the folder is quoted for names with spaces,
        ' and WaitForExit makes the attribute hold before the next step.
        Process.Start(New ProcessStartInfo("chattr", Change & " """ & Folder & """") With {.UseShellExecute = False}).WaitForExit()
    End Sub

    Private Shared Sub MoveAndWait(Button As Button, Worker As ComponentModel.BackgroundWorker)
        ' The Yes is queued before the click because the click shows its confirmation at once, and
        ' the answering timer takes answers from the queue as dialogs appear.
        TestProgram.Answers.Enqueue("Yes")
        Button.PerformClick()
        ' Both conditions are awaited, because IsBusy can turn False before the bar is hidden;
        ' WaitFor pumps messages so the worker's completion reaches this thread.
        TestProgram.WaitFor(Function() Not Worker.IsBusy And Main.ToolStripProgressBar1.Visible = False)
    End Sub

    <Fact>
    Public Sub NormalMoveLeavesAJunctionAndNormalMoveBackRestoresTheFolder()
        TestProgram.Run(
            Sub()
                ' The accented name makes a path outside ASCII go through the move, the junction
                ' and the log.
                Dim Source As String = TestProgram.FolderWithFile("Jeux vidéo")
                Dim Store As String = TestProgram.NewFolder("Store")
                ' For a source of /tmp/a/Jeux vidéo the copy is expected at Store//tmp/a/Jeux
                ' vidéo, which the file system reads as Store/tmp/a/Jeux vidéo; Linux paths have
                ' no colon, so the Replace changes nothing here.
                Dim Moved As String = Store & "/" & Source.Replace(":", "")
                StartWithFolder(Source, Store, 1, 1)
                MoveAndWait(Main.btnMove, Main.bgwMove)

                Assert.Equal({"Moved to destination"}, PanelList.FolderStatus)
                Assert.Equal("1 folders successfully moved", Main.lbStatus.Text)
                Assert.True(File.Exists(Moved & "/file.bin"))
                ' A file written through the source path must land in the moved folder, which
                ' shows that the source now leads there.
                File.WriteAllText(Source & "/through the junction.txt", "")
                Assert.True(File.Exists(Moved & "/through the junction.txt"))
                ' The row is now in the destination list; Shows takes each row's ID from its name
                ' past "FolderPanel", the first eleven characters.
                Assert.Equal({1}, TestProgram.Shows(Main.PanelFolderListDestination))
                Assert.Contains("Moving '" & Source & "'", File.ReadAllText(Data.DataPath & "/Log.txt"))

                ' A socket can't be copied, so the copy back stops partway. The partial folder it
                ' leaves at the source takes no junction, and the user is told so.
                Process.Start(New ProcessStartInfo("python3", "-c ""import socket; socket.socket(socket.AF_UNIX).bind('app.sock')""") With {.UseShellExecute = False, .WorkingDirectory = Moved}).WaitForExit()
                PanelList.FolderChecked(0) = True
                MoveAndWait(Main.btnBack, Main.bgwBack)
                ' The failed back step leaves the moved copy whole, so file.bin is still there.
                Assert.Equal({"Failed to move back!"}, PanelList.FolderStatus)
                Assert.Contains(TestProgram.Shown, Function(Text) Text.StartsWith("Failed to create junction for folder '" & Source & "'"))
                Assert.True(File.Exists(Moved & "/file.bin"))
                ' With the socket gone, the second back run can copy everything.
                File.Delete(Moved & "/app.sock")

                ' The folder is checked again so that the next back run takes it.
                PanelList.FolderChecked(0) = True
                MoveAndWait(Main.btnBack, Main.bgwBack)
                Assert.Equal({"Pending"}, PanelList.FolderStatus)
                Assert.False(Directory.Exists(Moved))
                Assert.True(File.Exists(Source & "/file.bin"))
                ' Masking keeps only Directory and ReparsePoint, so a result equal to Directory
                ' alone means a real folder, not a junction.
                Assert.Equal(FileAttributes.Directory, File.GetAttributes(Source) And (FileAttributes.Directory Or FileAttributes.ReparsePoint))
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub KeepInSourceLeavesTheRenamedCopyAndKeepInDestinationMovesBackByRenaming()
        TestProgram.Run(
            Sub()
                Dim Source As String = TestProgram.FolderWithFile("Games")
                Dim Store As String = TestProgram.NewFolder("Store")
                Dim Moved As String = Store & "/" & Source.Replace(":", "")
                ' Move type 2 and back type 2 here.
                StartWithFolder(Source, Store, 2, 2)
                MoveAndWait(Main.btnMove, Main.bgwMove)

                Assert.Equal({"Moved to destination"}, PanelList.FolderStatus)
                ' With this move type the original stays beside the link, renamed with the
                ' _SymMover suffix.
                Assert.True(File.Exists(Source & "_SymMover/file.bin"))
                Assert.True(File.Exists(Moved & "/file.bin"))
                Assert.True(PanelList.FolderExsistsBothPlaces(0))

                ' A copy that can't be renamed back fails alone, and its junction is made again.
                PanelList.FolderChecked(0) = True
                ' The immutable attribute makes renaming the kept copy back fail, even though the
                ' process may run as root.
                Chattr("+i", Source & "_SymMover")
                ' The Finally clears the attribute even when the wait fails, otherwise the temp
                ' folder could not be renamed or removed later.
                Try
                    MoveAndWait(Main.btnBack, Main.bgwBack)
                Finally
                    Chattr("-i", Source & "_SymMover")
                End Try
                Assert.Equal({"Failed to move back!"}, PanelList.FolderStatus)
                Assert.Equal("0 folders successfully moved. 1 folders failed.", Main.lbStatus.Text)
                ' file.bin reached through the source path shows that the junction was made again.
                Assert.True(File.Exists(Source & "/file.bin"))

                PanelList.FolderChecked(0) = True
                MoveAndWait(Main.btnBack, Main.bgwBack)
                Assert.Equal({"Pending"}, PanelList.FolderStatus)
                ' This time the kept copy is renamed back over the source, while the store's copy
                ' is left in place.
                Assert.False(Directory.Exists(Source & "_SymMover"))
                Assert.True(File.Exists(Source & "/file.bin"))
                Assert.True(File.Exists(Moved & "/file.bin"))
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub AFailedMoveOffersTheLogFileWhichIsHandedToTheShellAndTheProgramGoesOn()
        TestProgram.Run(
            Sub()
                Dim Source As String = TestProgram.FolderWithFile("Games")
                Dim Store As String = TestProgram.NewFolder("Store")
                ' A file where the copy's first folder would go makes the copy fail.
                File.WriteAllText(Store & "/" & Source.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)(0), "")
                StartWithFolder(Source, Store, 1, 1)
                ' One Yes confirms the move and the other accepts the offer to see the log file.
                TestProgram.Answers.Enqueue("Yes")
                TestProgram.Answers.Enqueue("Yes")
                Main.btnMove.PerformClick()
                ' Cleared after the click, so the NotNull check below passes only if the program
                ' works out the drive summary again after the log prompt.
                DirSize.DrivesArray = Nothing
                ' The empty queue is also awaited, because the log question comes after the worker
                ' has ended.
                TestProgram.WaitFor(Function() Not Main.bgwMove.IsBusy And TestProgram.Answers.IsEmpty)

                Assert.Equal({"Failed to move!"}, PanelList.FolderStatus)
                Assert.Equal("1 folders failed to move. Do you want to see the log file?", TestProgram.Shown.Last())
                ' Past the log file's hand-over, the drive summary is worked out anew.
                Assert.NotNull(DirSize.DrivesArray)
                Assert.True(File.Exists(Source & "/file.bin"))
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub MoveAndBackAreRefusedWhileABatchRunsAndTheBatchGoesOnWithAllItsFolders()
        TestProgram.Run(
            Sub()
                Dim Store As String = TestProgram.NewFolder("Store")
                Dim Games As String = TestProgram.FolderWithFile("Games")
                Dim Music As String = TestProgram.FolderWithFile("Music")
                ' Games is at the destination already and its kept name is taken, so the batch
                ' fails it and asks whether to go on, which is held unanswered for a while.
                Directory.CreateDirectory(Store & "/" & Games.Replace(":", ""))
                ' A folder already holding the kept name blocks Games.
                Directory.CreateDirectory(Games & "_SymMover")
                TestProgram.Start()
                TestProgram.SaveData({"<UpdateCheck>False", "<DestinationFolder>" & Store, "<DeafaultMoveType>2"},
                                     "1;Games;" & Games & ";" & Store & ";Pending;True", "2;Music;" & Music & ";" & Store & ";Pending;True")
                Main.Show()
                TestProgram.Answers.Enqueue("Yes")
                ' "None" parses to DialogResult.None, which leaves the go-on question open, and
                ' the answerer counts that dialog as answered, so it stays waiting.
                TestProgram.Answers.Enqueue("None")
                Main.btnMove.PerformClick()
                ' Two messages are the confirmation and the go-on question, still open.
                TestProgram.WaitFor(Function() TestProgram.Shown.Count = 2)

                ' Mono makes the question modal to every window, as Windows doesn't: the clicks go to
                ' the buttons themselves.
                TestProgram.Click(Main.btnMove)
                ' Click calls OnClick by reflection; with the queue empty, each refusal message is
                ' answered OK by default.
                TestProgram.Click(Main.btnBack)
                Dim Refused As String = "Cannot move the selected folder(s), because:" & vbCrLf & "- The program is moving folders right now."
                Assert.Equal({Refused, Refused}, TestProgram.Shown.Skip(2))
                ' The open question is found by its form type's name and answered Yes on its own
                ' thread.
                Dim Asking As Form = Application.OpenForms.Cast(Of Form).First(Function(Open) Open.GetType().Name = "MessageBoxForm")
                Asking.BeginInvoke(Sub() Asking.DialogResult = DialogResult.Yes)
                TestProgram.WaitFor(Function() Not Main.bgwMove.IsBusy And Main.ToolStripProgressBar1.Visible = False)
                ' Games failed while Music, further down the batch, was still moved.
                Assert.Equal({"Failed to move!", "Moved to destination"}, PanelList.FolderStatus)
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub AMoveIsRefusedWithItsReasonsAndNoWorkerStarts()
        TestProgram.Run(
            Sub()
                Dim Source As String = TestProgram.FolderWithFile("Games")
                StartWithFolder(Source, TestProgram.NewFolder("Store"), 1, 1)
                ' The folder is deleted after loading, so the check made at the click finds it
                ' gone.
                Directory.Delete(Source, True)
                Main.btnMove.PerformClick()
                ' IsBusy read right after the click shows that the refusal came before any worker
                ' started.
                Assert.False(Main.bgwMove.IsBusy)
                Assert.Contains("- The directory '" & Source & "' does not exsist.", TestProgram.Shown.Last())

                PanelList.FolderChecked(0) = False
                Main.btnMove.PerformClick()
                Assert.False(Main.bgwMove.IsBusy)
                Assert.Contains("- You have not selected any folders.", TestProgram.Shown.Last())

                ' A folder not moved can't be moved back: it is unchecked and nothing is left.
                PanelList.FolderChecked(0) = True
                Main.btnBack.PerformClick()
                Assert.False(Main.bgwBack.IsBusy)
                Assert.Contains("- You have not selected any folders.", TestProgram.Shown.Last())
                ' The back check unchecks the folder that was never moved, which is why none is
                ' left selected.
                Assert.Equal({False}, PanelList.FolderChecked)
                Assert.Equal({"Pending"}, PanelList.FolderStatus)
                Main.Close()
            End Sub)
    End Sub
End Class
