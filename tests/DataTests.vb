Imports System.IO

Public Class DataTests
    <Fact>
    Public Sub SavedListsLoadBackAsTheSameLists()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim Store As String = TestProgram.NewFolder("Store")
                Dim Games As String = TestProgram.FolderWithFile("Games", 2 * 1048576)
                Data.DestinationFolders.AddRange({Store, Store & "2"})
                Data.DeafaultDestinationID = 1
                Data.LastFolderID = 7
                Data.SourceSort = 3
                Data.DestinationSortAscending = False
                ' Folder 7 has status "del", so saving leaves it out and only folder 4 comes back.
                PanelList.FolderID.AddRange({4, 7})
                ' The name holds both ";" and "%3B", and both must come back unchanged although
                ' rows are split at semicolons.
                PanelList.FolderName.AddRange({"Games; 100%3B", "Gone"})
                PanelList.FolderSourcePath.AddRange({Games, Games & "gone"})
                PanelList.FolderDestinationPath.AddRange({Store, Store})
                PanelList.FolderStatus.AddRange({"Moved to destination", "del"})
                PanelList.FolderChecked.AddRange({True, False})
                PanelList.FolderExsistsBothPlaces.AddRange({False, False})
                PanelList.FolderSize.AddRange({"2", "0"})
                PanelList.FolderIcon.AddRange({Nothing, Nothing})
                ' Program 3 is listed, but its icoProg3.png is never written.
                AddFolders.ListOfProgIconNO.Add(3)
                AddFolders.ListOfProgPaths.Add(Games)
                Data.SaveToDataFiles()

                ' A new start on the same data folder and then an explicit load, so only what the
                ' files hold can end up in the lists.
                TestProgram.Start(DataPath:=Data.DataPath)
                Data.LoadFromDataFiles()
                Assert.Equal({Store, Store & "2"}, Data.DestinationFolders)
                Assert.Equal(1, Data.DeafaultDestinationID)
                Assert.Equal(7, Data.LastFolderID)
                Assert.Equal(3, Data.SourceSort)
                Assert.False(Data.DestinationSortAscending)
                Assert.Equal({4}, PanelList.FolderID)
                Assert.Equal({"Games; 100%3B"}, PanelList.FolderName)
                Assert.Equal({Games}, PanelList.FolderSourcePath)
                Assert.Equal({"Moved to destination"}, PanelList.FolderStatus)
                Assert.Equal({True}, PanelList.FolderChecked)
                Assert.Equal({"2"}, PanelList.FolderSize)
                ' The program's icon file was never written, so the program is left out.
                Assert.Equal({"3;" & Games}, File.ReadAllLines(Data.DataPath & "/progs.ini"))
                Assert.Empty(AddFolders.ListOfProgPaths)
            End Sub)
    End Sub

    <Fact>
    Public Sub SavedWindowBoundsOutsideTheScreenFallBack()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                ' A height of 100000 is taller than the screen and a Y of 100000 is below it, so
                ' size and location both fall back, to 800 by 518 at 50,50.
                TestProgram.SaveData({"<WindowHeight>100000", "<WindowWidth>300", "<WindowLocationX>-11", "<WindowLocationY>100000"})
                Data.LoadFromDataFiles()
                Assert.Equal(New Size(800, 518), Main.Size)
                Assert.Equal(New Point(50, 50), Main.Location)

                ' 900 by 600 at -10,20 is kept as saved; next to the first case, this shows that X
                ' -10 is still accepted while -11 is not.
                TestProgram.SaveData({"<WindowHeight>600", "<WindowWidth>900", "<WindowLocationX>-10", "<WindowLocationY>20"})
                Data.LoadFromDataFiles()
                Assert.Equal(New Size(900, 600), Main.Size)
                Assert.Equal(New Point(-10, 20), Main.Location)
            End Sub)
    End Sub

    <Fact>
    Public Sub SizesAreWholeMegabytesShownGroupedInMegabytesOrInGigabytes()
        ' The extra 1000 bytes do not make a third megabyte: 2 * 1048576 + 1000 gives 2.
        Assert.Equal(2, DirSize.SizeinLong(TestProgram.FolderWithFile("Two", 2 * 1048576 + 1000)))
        ' A folder that does not exist gives 0 rather than an error.
        Assert.Equal(0, DirSize.SizeinLong(TestProgram.NewFolder("Empty") & "/missing"))
        Assert.Equal("999 MB", DirSize.SizeinMB(999))
        ' Thousands are grouped with spaces: 12345 becomes "12 345 MB" and 1234567 becomes "1 234
        ' 567 MB".
        Assert.Equal("12 345 MB", DirSize.SizeinMB(12345))
        Assert.Equal("1 234 567 MB", DirSize.SizeinMB(1234567))
        ' GB is MB / 1024, written in the current culture: 1536 gives 1.5, and 10 gives about
        ' 0.0098, shown as 0.01.
        Assert.Equal((1.5).ToString() & " GB", DirSize.SizeinGB(1536))
        Assert.Equal((0.01).ToString() & " GB", DirSize.SizeinGB(10))
    End Sub
End Class
