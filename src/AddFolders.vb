Imports Microsoft.Win32

''' <summary>
''' Fills the Add dialog: the drive tree on the folders tab and the installed programs, with their
''' icons kept under Data.DataPath so a known program is not looked up again.
''' </summary>
Module AddFolders
    Public ListOfProgIconNO As New List(Of Integer)
    Public ListOfProgIcon As New List(Of Bitmap)
    Public ListOfProgPaths As New List(Of String)

    ''' <summary>
    ''' One node per uninstall entry of the registry that names a program and an install folder
    ''' that exists: Text its name, Tag its folder.
    ''' </summary>
    Public Sub GetPrograms()
        Add.ProgramsTree.Nodes.Clear()
        Add.ImageList2.Images.Clear()
        For Each Hive As RegistryKey In {Registry.LocalMachine, Registry.CurrentUser}
            Dim Uninstall As RegistryKey = Hive.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Uninstall")
            If Uninstall Is Nothing Then Continue For
            For Each KeyName As String In Uninstall.GetSubKeyNames()
                Dim Prog As RegistryKey = Uninstall.OpenSubKey(KeyName)
                Dim Name As String = Prog.GetValue("DisplayName", "")
                Dim Location As String = Prog.GetValue("InstallLocation", "")
                If Name <> "" And Location <> "" AndAlso My.Computer.FileSystem.DirectoryExists(Location) Then
                    Dim ProgNo As Integer = ListOfProgPaths.IndexOf(Location)
                    If ProgNo < 0 Then
                        Data.LastProgID += 1
                        Dim Icon As Bitmap = ProgramIcon(Prog.GetValue("DisplayIcon", ""))
                        ' Saved under the very path Data.LoadFromDataFiles loads it from.
                        Icon.Save(Data.DataPath & "\icons\icoProg" & Data.LastProgID & ".png", Imaging.ImageFormat.Png)
                        ListOfProgIconNO.Add(Data.LastProgID)
                        ListOfProgIcon.Add(Icon)
                        ListOfProgPaths.Add(Location)
                        ProgNo = ListOfProgPaths.Count - 1
                    End If
                    Add.ImageList2.Images.Add(ListOfProgIcon(ProgNo))
                    Add.ProgramsTree.Nodes.Add(Location, Name, Add.ImageList2.Images.Count - 1, Add.ImageList2.Images.Count - 1).Tag = Location
                End If
                Prog.Close()
            Next
            Uninstall.Close()
        Next
    End Sub

    ''' <summary>
    ''' The icon DisplayIcon names ("path,index"), or the folder icon when it can't be read.
    ''' </summary>
    Private Function ProgramIcon(DisplayIcon As String) As Bitmap
        Try
            Return Icon.ExtractAssociatedIcon(DisplayIcon.Split(",")(0).Trim("""")).ToBitmap()
        Catch
            Return My.Resources.Folder_32x32
        End Try
    End Function

    ''' <summary>
    ''' One node per ready drive, with its first level of folders.
    ''' </summary>
    Public Sub LoadFolders()
        Add.FolderTree.Nodes.Clear()
        For Each Drive As IO.DriveInfo In My.Computer.FileSystem.Drives
            If Drive.IsReady Then
                Dim Node As TreeNode = Add.FolderTree.Nodes.Add(Drive.Name, Drive.Name, 1, 1)
                Node.Tag = Drive.Name
                LoadDir(Drive.Name, Node)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Adds the folders in Path under Node, once; a folder that can't be read gets none.
    ''' </summary>
    Public Sub LoadDir(Path As String, Node As TreeNode)
        If Node.Nodes.Count > 0 Then Exit Sub
        Try
            For Each Folder As String In IO.Directory.GetDirectories(Path)
                Node.Nodes.Add(Folder, My.Computer.FileSystem.GetName(Folder)).Tag = Folder
            Next
        Catch ex As Exception
        End Try
    End Sub
End Module
