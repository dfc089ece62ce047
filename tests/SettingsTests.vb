Imports System.IO

''' <summary>
''' Checks the Settings form against the program's data files and the folders on disk. Each test
''' resets with TestProgram.Start, writes settings.ini and folders.ini, and loads them with
''' Data.LoadFromDataFiles. It then sets Settings' controls and reads back the Data module, list and
''' tree items, shown messages and folders. Saving is checked across a second Start that keeps the
''' same data folder, so the values must come from the files. Removing a destination and deleting
''' clean-up finds go through confirmations answered from TestProgram.Answers.
''' </summary>
Public Class SettingsTests
    <Fact>
    Public Sub SaveWritesTheSettingsThatComeBackAtTheNextStartAndCancelKeepsThem()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim StoreA As String = TestProgram.NewFolder("A")
                Dim StoreB As String = TestProgram.NewFolder("B")
                ' Two DestinationFolder lines give the list two entries, the first of them the
                ' default.
                TestProgram.SaveData({"<UpdateCheck>True", "<DestinationFolder>" & StoreA, "<DestinationFolder>" & StoreB})
                Data.LoadFromDataFiles()
                Dim Settings As Global.SymMover.Settings = TestProgram.Forms.Settings
                Settings.Show()
                ' The default is marked only by the " (deafault)" suffix on its list text.
                Assert.Equal({StoreA & " (deafault)", StoreB}, Settings.lbDestinations.Items.Cast(Of String))
                Settings.lbDestinations.SelectedIndex = 1
                ' B, at index 1, becomes the default.
                Settings.btnDestDeafault.PerformClick()
                Settings.chkDisplayInGB.Checked = True
                Settings.chkUpdateCheck.Checked = False
                Settings.RaMoveType2.Checked = True
                Settings.RaBackType0.Checked = True
                Settings.btnSave.PerformClick()

                ' Same data folder but fresh modules and forms, so everything asserted next was
                ' read from the saved files.
                TestProgram.Start(DataPath:=Data.DataPath)
                Data.LoadFromDataFiles()
                ' Making B the default keeps the list order A, B and records the default as its
                ' index, 1.
                Assert.Equal({StoreA, StoreB}, Data.DestinationFolders)
                Assert.Equal(1, Data.DeafaultDestinationID)
                Assert.True(Data.DisplayInGB)
                Assert.False(Data.UpdateCheck)
                Assert.Equal(2, Data.DeafaultMoveType)
                Assert.Equal(0, Data.DeafaultBackType)

                ' Start cleared the default forms, so this gets a new Settings instance.
                Settings = TestProgram.Forms.Settings
                Settings.Show()
                Settings.chkDisplayInGB.Checked = False
                Settings.RaMoveType1.Checked = True
                ' Cancel keeps Data as saved: the unchecked GB box and move type 1 are dropped.
                Settings.btnCancel.PerformClick()
                Assert.True(Data.DisplayInGB)
                Assert.Equal(2, Data.DeafaultMoveType)
            End Sub)
    End Sub

    <Fact>
    Public Sub TheDefaultDestinationAndOneInUseCannotBeRemovedAnotherIsDeleted()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim Stores As String() = {TestProgram.NewFolder("A"), TestProgram.NewFolder("B"), TestProgram.NewFolder("C"), TestProgram.NewFolder("D")}
                TestProgram.SaveData({"<DestinationFolder>" & Stores(0), "<DestinationFolder>" & Stores(1), "<DestinationFolder>" & Stores(2), "<DestinationFolder>" & Stores(3)},
                                     "1;Games;" & TestProgram.FolderWithFile("Games") & ";" & Stores(1) & ";Pending;False")
                Data.LoadFromDataFiles()
                Dim Settings As Global.SymMover.Settings = TestProgram.Forms.Settings
                Settings.Show()
                ' Index 0 is the default and index 1 is in use, so both removals are refused with
                ' a message each.
                Settings.lbDestinations.SelectedIndex = 0
                Settings.btnDestRemove.PerformClick()
                Settings.lbDestinations.SelectedIndex = 1
                Settings.btnDestRemove.PerformClick()
                Assert.Equal({"You cannot remove the deafault destination.", "You cannot remove destination folder that is currently in use."}, TestProgram.Shown)
                Assert.Equal(4, Settings.lbDestinations.Items.Count)

                ' The Yes confirms removing C, which also deletes its folder on disk.
                TestProgram.Answers.Enqueue("Yes")
                Settings.lbDestinations.SelectedIndex = 2
                Settings.btnDestRemove.PerformClick()
                ' One whose folder is gone already is taken out all the same.
                Directory.Delete(Stores(3))
                TestProgram.Answers.Enqueue("Yes")
                ' With C gone, D has moved up to index 2.
                Settings.lbDestinations.SelectedIndex = 2
                Settings.btnDestRemove.PerformClick()
                Assert.Equal({Stores(0) & " (deafault)", Stores(1)}, Settings.lbDestinations.Items.Cast(Of String))
                Assert.False(Directory.Exists(Stores(2)))
                ' The folder of a destination that was refused keeps existing.
                Assert.True(Directory.Exists(Stores(1)))
            End Sub)
    End Sub

    <Fact>
    Public Sub CleanUpFindsLeftoversAndUnusedFoldersButNotOnesInUseAndDeletesTheChecked()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                Dim Store As String = TestProgram.NewFolder("Store")
                ' In a folder of the same name, the leftover is still the folder's own sibling.
                Dim Games As String = Directory.CreateDirectory(TestProgram.NewFolder("Games") & "/Games").FullName
                Dim Music As String = TestProgram.FolderWithFile("Music")
                ' The leftover name a move would keep: the folder's path plus _SymMover.
                Directory.CreateDirectory(Games & "_SymMover")
                ' A folder in Store that no data line points to; Deeper should not be listed apart
                ' from it.
                Directory.CreateDirectory(Store & "/Unused/Deeper")
                ' Store & "/" & Music gives Store//tmp/…/Music, the place of a moved folder, so
                ' neither it nor Store/tmp above it may be listed.
                Directory.CreateDirectory(Store & "/" & Music)
                TestProgram.SaveData({"<DestinationFolder>" & Store},
                                     "1;Games;" & Games & ";" & Store & ";Pending;False",
                                     "2;Music;" & Music & ";" & Store & ";Moved to destination;False")
                Data.LoadFromDataFiles()
                Dim Settings As Global.SymMover.Settings = TestProgram.Forms.Settings
                Settings.Show()
                Settings.TabControl1.SelectedTab = Settings.TabPage4
                Settings.btnCleanupFind.PerformClick()
                Dim Source As TreeNode = Settings.twCleanUp.Nodes("source")
                Dim Destination As TreeNode = Settings.twCleanUp.Nodes("destination")
                ' Each node shows the path and its size in MB, 0 MB for an empty folder.
                Assert.Equal({Games & "_SymMover (0 MB)"}, Source.Nodes.Cast(Of TreeNode).Select(Function(Node) Node.Text))
                Assert.Equal({Store & "/Unused (0 MB)"}, Destination.Nodes.Cast(Of TreeNode).Select(Function(Node) Node.Text))

                ' Only the two root nodes are checked, yet both leftovers under them are deleted.
                Source.Checked = True
                Destination.Checked = True
                TestProgram.Answers.Enqueue("Yes")
                Settings.btnCleanupDelete.PerformClick()
                Assert.False(Directory.Exists(Games & "_SymMover"))
                Assert.False(Directory.Exists(Store & "/Unused"))
                Assert.True(Directory.Exists(Store & "/" & Music))
                ' After deleting, both branches are emptied.
                Assert.Equal(0, Settings.twCleanUp.Nodes("source").Nodes.Count + Settings.twCleanUp.Nodes("destination").Nodes.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub AboutAndTermsOfUseLoadAboutTxtWhichHasAPlaceForTheBuildNumber()
        ' Mono's WebBrowser has no engine here: it takes DocumentText and gives back "", so what
        ' the page shows can't be read; the text it is given is the resource, build filled in.
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                TestProgram.Forms.Settings.Show()
                TestProgram.Forms.TermsofUse.Show()
                ' The resource keeps %BUILDNO% as the place the build number is filled in.
                Assert.Contains("<h3>SymMover %BUILDNO%</h3>", Global.SymMover.My.Resources.AboutTxt)
                ' Both forms still showing means loading their page text threw nothing.
                Assert.True(TestProgram.Forms.Settings.Visible And TestProgram.Forms.TermsofUse.Visible)
            End Sub)
    End Sub
End Class
