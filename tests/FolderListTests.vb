Imports System.IO

Public Class FolderListTests
    ''' <summary>
    ''' Builds one folders.ini row: ID, name, source, destination, status and checked, joined by
    ''' semicolons.
    ''' </summary>
    Private Shared Function Row(Id As Integer, Name As String, Source As String, Destination As String, Status As String, Checked As Boolean) As String
        Return Id & ";" & Name & ";" & Source & ";" & Destination & ";" & Status & ";" & Checked
    End Function

    <Fact>
    Public Sub RowsAreCheckedSelectedSortedAndViewedAndTheChoicesSaved()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim Store As String = TestProgram.NewFolder("Store")
                ' Beta has ID 1 and Alpha ID 2, so the order added and the alphabetic order are
                ' opposite.
                TestProgram.SaveData({"<UpdateCheck>False", "<DestinationFolder>" & Store},
                                     Row(1, "Beta", TestProgram.FolderWithFile("b"), Store, "Pending", False),
                                     Row(2, "Alpha", TestProgram.FolderWithFile("a"), Store, "Pending", False))
                Main.Show()
                ' The checkbox is found by the names DrawList gives it, each ending in the
                ' folder's ID.
                Dim Box As Control = Main.PanelFolderListSource.Controls("FolderPanel1").Controls("CheckBoxBackPanel1").Controls("chkbox1")
                ' A click on the box toggles FolderChecked for that folder only, and a second
                ' click clears it again.
                TestProgram.Click(Box)
                Assert.Equal({True, False}, PanelList.FolderChecked)
                TestProgram.Click(Box)
                Assert.Equal({False, False}, PanelList.FolderChecked)
                ' The select button flips every source folder: the first press checks both, the
                ' second clears both.
                Main.btnSourceSelect.PerformClick()
                Assert.Equal({True, True}, PanelList.FolderChecked)
                Main.btnSourceSelect.PerformClick()
                Assert.Equal({False, False}, PanelList.FolderChecked)

                Assert.Equal({1, 2}, TestProgram.Shows(Main.PanelFolderListSource))
                ' Alphabetic puts Alpha (ID 2) before Beta (ID 1); descending then reverses it
                ' back to 1, 2.
                TestProgram.Choose(Main.ToolStripSourceSortAlpabetic)
                Assert.Equal({2, 1}, TestProgram.Shows(Main.PanelFolderListSource))
                TestProgram.Choose(Main.ToolStripSourceSortDescending)
                Assert.Equal({1, 2}, TestProgram.Shows(Main.PanelFolderListSource))
                ' The detailed view has 56-pixel rows and the simple view 24-pixel rows, each 2
                ' less for the panel: 54 against 22.
                Dim DetailedHeight As Integer = Main.PanelFolderListSource.Controls("FolderPanel1").Height
                TestProgram.Choose(Main.ToolStripSourceViewSimple)
                Assert.True(Main.PanelFolderListSource.Controls("FolderPanel1").Height < DetailedHeight)
                Main.Close()

                ' The choices are expected in settings.ini after Main.Close: SourceSort 1 for
                ' alphabetic, SourceSortAscending False and SourceView 1 for simple.
                Dim Saved As String() = File.ReadAllLines(Data.DataPath & "/settings.ini")
                Assert.Contains("<SourceSort>1", Saved)
                Assert.Contains("<SourceSortAscending>False", Saved)
                Assert.Contains("<SourceView>1", Saved)
            End Sub)
    End Sub

    <Fact>
    Public Sub EachSortOrdersByItsKeyAndEqualKeysKeepTheOrderAdded()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                ' Folder a holds 3 MB and b holds 1 MB, and "gone" does not exist; the expected
                ' size order is therefore gone, b, a, that is 3, 1, 2.
                Dim Big As String = TestProgram.FolderWithFile("a", 3 * 1048576)
                Dim Small As String = TestProgram.FolderWithFile("b", 1048576)
                Dim Missing As String = Path.Combine(Path.GetDirectoryName(Small), "gone")
                Dim StoreA As String = TestProgram.NewFolder("A")
                Dim StoreB As String = TestProgram.NewFolder("B")
                TestProgram.SaveData({"<UpdateCheck>False", "<DestinationFolder>" & StoreA},
                                     Row(1, "b", Small, StoreB, "Pending", False),
                                     Row(2, "C", Big, StoreA, "Pending", False),
                                     Row(3, "a", Missing, StoreA, "Pending", False))
                Main.Show()
                ' Added, alphabetic (case aside), size, status, source and destination drive.
                Dim Expected As Integer()() = {New Integer() {1, 2, 3}, New Integer() {3, 1, 2}, New Integer() {3, 1, 2},
                                               New Integer() {1, 2, 3}, Nothing, Nothing}
                ' The temporary paths are not known in advance, so the drive orders are computed
                ' the same way SortedFolders compares: whole paths ignoring case, with the ID
                ' breaking ties.
                Expected(4) = {1, 2, 3}.OrderBy(Function(Id) {Small, Big, Missing}(Id - 1), StringComparer.OrdinalIgnoreCase).ThenBy(Function(Id) Id).ToArray()
                ' Folders 2 and 3 share StoreA, so ThenBy(Id) mirrors the ID tiebreak in
                ' SortedFolders.
                Expected(5) = {1, 2, 3}.OrderBy(Function(Id) {StoreB, StoreA, StoreA}(Id - 1), StringComparer.OrdinalIgnoreCase).ThenBy(Function(Id) Id).ToArray()
                For Sort As Integer = 0 To 5
                    Data.SourceSort = Sort
                    Data.SourceSortAscending = True
                    PanelList.RefreshList()
                    Assert.Equal(Expected(Sort), TestProgram.Shows(Main.PanelFolderListSource))
                    Data.SourceSortAscending = False
                    PanelList.RefreshList()
                    ' Descending reverses the whole sorted list, tiebreaks included, so the
                    ' expected order is the exact reverse.
                    Assert.Equal(Expected(Sort).Reverse(), TestProgram.Shows(Main.PanelFolderListSource))
                Next
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub RemoveTakesOutTheCheckedFoldersNotMovedAfterConfirmation()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim Store As String = TestProgram.NewFolder("Store")
                Dim Source As String = TestProgram.FolderWithFile("Games")
                TestProgram.SaveData({"<UpdateCheck>False", "<DestinationFolder>" & Store},
                                     Row(1, "One", Source, Store, "Pending", True),
                                     Row(2, "Two", Source & "2", Store, "Pending", True),
                                     Row(3, "Moved", Source, Store, "Moved to destination", True),
                                     Row(4, "Kept", Source, Store, "Pending", False))
                Main.Show()
                ' Answers queues the reply to the confirmation box; No must leave every folder in
                ' the list.
                TestProgram.Answers.Enqueue("No")
                Main.btnRemove.PerformClick()
                ' Folder 3 is moved, so it appears only on the destination list, never on the
                ' source one.
                Assert.Equal({1, 2, 4}, TestProgram.Shows(Main.PanelFolderListSource))

                TestProgram.Answers.Enqueue("Yes")
                Main.btnRemove.PerformClick()
                ' Only the 2 checked folders that are not moved are counted: folder 3 is checked
                ' but moved, and folder 4 is not checked.
                Assert.Equal("Do you wan to remove the 2 selected folders?", TestProgram.Shown.Last())
                Assert.Equal({4}, TestProgram.Shows(Main.PanelFolderListSource))
                Assert.Equal({3}, TestProgram.Shows(Main.PanelFolderListDestination))
                Main.Close()
                ' Removed folders become "del" and are left out of folders.ini, so only 3 and 4
                ' are saved.
                Assert.Equal({"3", "4"}, File.ReadAllLines(Data.DataPath & "/folders.ini").Select(Function(Line) Line.Split(";")(0)))
            End Sub)
    End Sub

    <Fact>
    Public Sub ChangeDestinationMovesTheCheckedFoldersNotMovedToTheChosenDestination()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim Old As String = TestProgram.NewFolder("Old")
                Dim NewStore As String = TestProgram.NewFolder("New")
                Dim Source As String = TestProgram.FolderWithFile("Games")
                ' Index 0 is Old and index 1 is NewStore, the order lbDestinations lists them in.
                TestProgram.SaveData({"<UpdateCheck>False", "<DestinationFolder>" & Old, "<DestinationFolder>" & NewStore},
                                     Row(1, "One", Source, Old, "Pending", True),
                                     Row(2, "Two", Source, Old & "gone", "Pending", True),
                                     Row(3, "Moved", Source, Old, "Moved to destination", True))
                Main.Show()
                ' Folder 2's destination, Old & "gone", does not exist, and its status says so
                ' once Main shows.
                Assert.Equal("Destination does not exsist!", PanelList.FolderStatus(1))
                Main.btnChangeDestination.PerformClick()
                TestProgram.Forms.ChangeDestination.lbDestinations.SelectedIndex = 1
                TestProgram.Forms.ChangeDestination.btnSave.PerformClick()
                Assert.Equal({NewStore, NewStore, Old}, PanelList.FolderDestinationPath)
                ' Both checked folders that are not moved get NewStore and are checked again, so
                ' folder 2 turns Pending; folder 3 is moved and keeps Old.
                Assert.Equal({"Pending", "Pending", "Moved to destination"}, PanelList.FolderStatus)

                Main.btnChangeDestination.PerformClick()
                TestProgram.Forms.ChangeDestination.lbDestinations.SelectedIndex = 0
                ' Cancel only closes the form, so selecting Old changes nothing.
                TestProgram.Forms.ChangeDestination.btnCancel.PerformClick()
                Assert.Equal({NewStore, NewStore, Old}, PanelList.FolderDestinationPath)
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub CheckFolderExsistanceNamesWhatStandsAgainstAMove()
        Dim Source As String = TestProgram.FolderWithFile("Games")
        Dim Store As String = TestProgram.NewFolder("Store")
        Assert.Equal("Source does not exsist!", PanelList.CheckFolderExsistance(Source & "gone", Store))
        Assert.Equal("Destination does not exsist!", PanelList.CheckFolderExsistance(Source, Store & "gone"))
        ' A destination equal to the source counts as the same place, because InFolder gives both
        ' the same path with a trailing separator.
        Assert.Equal("Destination same as Source!", PanelList.CheckFolderExsistance(Source, Source))
        Directory.CreateDirectory(Source & "/SymMover")
        ' A folder inside the source counts too, since its path starts with the source's path plus
        ' a separator.
        Assert.Equal("Destination same as Source!", PanelList.CheckFolderExsistance(Source, Source & "/SymMover"))
        Directory.CreateDirectory(Source & "Two")
        ' Source & "Two" only shares the beginning of the name; the separator InFolder appends to
        ' Source keeps the two apart.
        Assert.Equal("Pending", PanelList.CheckFolderExsistance(Source, Source & "Two"))
        Assert.Equal("Pending", PanelList.CheckFolderExsistance(Source, Store))
    End Sub
End Class
