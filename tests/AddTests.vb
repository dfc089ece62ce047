Imports System.IO

Public Class AddTests
    ''' <summary>
    ''' The test keys go under the current user, one of the two hives GetPrograms reads, and each
    ''' test deletes them again.
    ''' </summary>
    Private Const Uninstall As String = "Software\Microsoft\Windows\CurrentVersion\Uninstall\SymMoverTestProgram"

    ''' <summary>
    ''' Update checks are off and exactly one destination folder is saved, so Add opens and every
    ''' added folder gets that folder as its destination.
    ''' </summary>
    Private Shared Function ShowMainWithDestination() As String
        TestProgram.Start()
        Dim Store As String = TestProgram.NewFolder("Store")
        TestProgram.SaveData({"<UpdateCheck>False", "<DestinationFolder>" & Store})
        Main.Show()
        Return Store
    End Function

    <Fact>
    Public Sub AFolderChosenInTheDriveTreeIsAddedToTheSourceList()
        TestProgram.Run(
            Sub()
                Dim Store As String = ShowMainWithDestination()
                Dim Games As String = TestProgram.FolderWithFile("Games")
                Main.btnAdd.PerformClick()
                Dim Add As Global.SymMover.Add = TestProgram.Forms.Add
                Add.TabControl1.SelectedTab = Add.TabPage1
                Dim Node As TreeNode = Add.FolderTree.Nodes(0)
                ' Splitting with RemoveEmptyEntries drops the empty part before the leading "/".
                ' For example, "/tmp/x/Games" walks tmp, x, Games. LoadFolders fills only one
                ' level below each drive, so each node is expanded before its child is looked up
                ' by its text.
                For Each Name As String In Games.Split({"/"c}, StringSplitOptions.RemoveEmptyEntries)
                    Node.Expand()
                    Node = Node.Nodes.Cast(Of TreeNode).Single(Function(Child) Child.Text = Name)
                Next
                Add.FolderTree.SelectedNode = Node
                Add.btnAdd.PerformClick()

                ' The folder shows its own folder name, as AddFolder does when no program name is
                ' given. It exists and is not inside Store, so the status is Pending.
                Assert.Equal({Games}, PanelList.FolderSourcePath)
                Assert.Equal({"Games"}, PanelList.FolderName)
                Assert.Equal({Store}, PanelList.FolderDestinationPath)
                Assert.Equal({"Pending"}, PanelList.FolderStatus)
                ' Shows gives the IDs of the folders drawn on a panel, in order; this first folder
                ' has ID 1.
                Assert.Equal({1}, TestProgram.Shows(Main.PanelFolderListSource))
                Main.Close()
            End Sub)
    End Sub

    <Fact>
    Public Sub WithoutADestinationFolderAddSaysSoAndCloses()
        TestProgram.Run(
            Sub()
                TestProgram.Start()
                TestProgram.SaveData({"<UpdateCheck>False"})
                Main.Show()
                Main.btnAdd.PerformClick()
                Assert.Equal({Constants.GetText(30, 0), Constants.GetText(30, 0)}, TestProgram.Shown)
                ' With no destination, the Add dialog must not stay open.
                Assert.False(TestProgram.Forms.Add.Visible)
                Main.Close()
            End Sub)
    End Sub

    ''' <summary>An image as the bytes of a png file, to compare icons by what they show.</summary>
    Private Shared Function Png(Icon As Image) As Byte()
        Using Stream As New MemoryStream
            ' PNG bytes compare what two images show, since a Bitmap loaded from a file is a
            ' different object from the one saved.
            Icon.Save(Stream, Imaging.ImageFormat.Png)
            Return Stream.ToArray()
        End Using
    End Function

    <Fact>
    Public Sub AnInstalledProgramFoundBySearchIsAddedWithItsIconAndKeepsItAtTheNextStart()
        TestProgram.Run(
            Sub()
                Dim Location As String = TestProgram.FolderWithFile("Paint")
                ' DisplayIcon uses the "path,index" form; ProgramIcon keeps the part before the
                ' comma and drops the index 0.
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\" & Uninstall, "DisplayName", "Fabrikam Paint")
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\" & Uninstall, "InstallLocation", Location)
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\" & Uninstall, "DisplayIcon", Location & "/file.bin,0")
                Try
                    ShowMainWithDestination()
                    Main.btnAdd.PerformClick()
                    Dim Add As Global.SymMover.Add = TestProgram.Forms.Add
                    ' A lower-case piece of the name is expected to find the program in the search
                    ' tree.
                    Add.tbSearch.Text = "fabrikam p"
                    Assert.Equal({"Fabrikam Paint"}, Add.ProgramsTreeSearch.Nodes.Cast(Of TreeNode).Select(Function(Found) Found.Text))
                    Add.ProgramsTreeSearch.SelectedNode = Add.ProgramsTreeSearch.Nodes(0)
                    Add.btnAdd.PerformClick()

                    Assert.Equal({"Fabrikam Paint"}, PanelList.FolderName)
                    Assert.Equal({Location}, PanelList.FolderSourcePath)
                    ' AddFolder hands the folder the same Bitmap that ListOfProgIcon holds for
                    ' that path, not a copy.
                    Assert.Same(AddFolders.ListOfProgIcon(0), PanelList.FolderIcon(0))
                    Main.Close()
                    ' Read after Main.Close, which is expected to have written progs.ini as lines
                    ' of the form "number;path".
                    Dim Number As Integer = AddFolders.ListOfProgIconNO(0)
                    Dim Icon As Byte() = Png(AddFolders.ListOfProgIcon(0))
                    ' A failed extraction would fall back to the folder resource, so differing
                    ' bytes show that an icon was read from file.bin.
                    Assert.NotEqual(Png(Global.SymMover.My.Resources.Folder_32x32), Icon)
                    Assert.Contains(Number & ";" & Location, File.ReadAllLines(Data.DataPath & "/progs.ini"))

                    ' The next start loads the program's icon and its folder's icon from the data folder.
                    TestProgram.Start(DataPath:=Data.DataPath)
                    Main.Show()
                    Assert.Equal({Number}, AddFolders.ListOfProgIconNO)
                    Assert.Equal(Number, Data.LastProgID)
                    Assert.Equal(Icon, Png(AddFolders.ListOfProgIcon(0)))
                    Assert.Equal(Icon, Png(PanelList.FolderIcon(0)))
                    Main.Close()
                    ' The second close saves again, and the program's line must still be there.
                    Assert.Contains(Number & ";" & Location, File.ReadAllLines(Data.DataPath & "/progs.ini"))
                Finally
                    ' throwOnMissing False lets cleanup pass even when the key was never created.
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Uninstall, False)
                End Try
            End Sub)
    End Sub

    <Fact>
    Public Sub AKnownProgramKeepsItsIconNumberAndANewOneGetsTheNext()
        TestProgram.Run(
            Sub()
                Dim Known As String = TestProgram.FolderWithFile("Known")
                Dim Found As String = TestProgram.FolderWithFile("Found")
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\" & Uninstall, "DisplayName", "Known")
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\" & Uninstall, "InstallLocation", Known)
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\" & Uninstall & "2", "DisplayName", "Found")
                Microsoft.Win32.Registry.SetValue("HKEY_CURRENT_USER\" & Uninstall & "2", "InstallLocation", Found)
                Try
                    TestProgram.Start()
                    ' GetPrograms saves every new icon under icons, so this folder has to exist
                    ' first.
                    Directory.CreateDirectory(Data.DataPath & "/icons")
                    Dim KnownIcon As New Bitmap(16, 16)
                    ' This is a program already known under number 5. GetPrograms finds its path,
                    ' so it reuses the Bitmap and writes no file. The new program gets LastProgID
                    ' + 1 = 6.
                    AddFolders.ListOfProgIconNO.Add(5)
                    AddFolders.ListOfProgIcon.Add(KnownIcon)
                    AddFolders.ListOfProgPaths.Add(Known)
                    Data.LastProgID = 5
                    AddFolders.GetPrograms()
                    Assert.Equal({5, 6}, AddFolders.ListOfProgIconNO)
                    Assert.Equal({Known, Found}, AddFolders.ListOfProgPaths)
                    Assert.Same(KnownIcon, AddFolders.ListOfProgIcon(0))
                    ' Names are sorted before comparing, because GetPrograms adds nodes in the
                    ' order the registry enumerates its subkeys.
                    Assert.Equal({"Found", "Known"}, TestProgram.Forms.Add.ProgramsTree.Nodes.Cast(Of TreeNode).Select(Function(Node) Node.Text).OrderBy(Function(Name) Name))
                Finally
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Uninstall, False)
                    Microsoft.Win32.Registry.CurrentUser.DeleteSubKeyTree(Uninstall & "2", False)
                End Try
            End Sub)
    End Sub
End Class
