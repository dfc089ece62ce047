''' <summary>
''' The program's folders as parallel lists, one entry per folder, read by one shared index, and
''' the drawing of them on Main's source and destination lists.
''' </summary>
Module PanelList
    Public FolderID As New List(Of Integer)
    Public FolderName As New List(Of String)
    Public FolderSourcePath As New List(Of String)
    Public FolderDestinationPath As New List(Of String)
    Public FolderStatus As New List(Of String)
    Public FolderChecked As New List(Of Boolean)
    Public FolderExsistsBothPlaces As New List(Of Boolean)
    ''' <summary>Whole MB as text, as DirSize.SizeinLong gives them.</summary>
    Public FolderSize As New List(Of String)
    Public FolderIcon As New List(Of Bitmap)

    ''' <summary>
    ''' The status a folder must show, or "Pending" when nothing speaks against moving it. A
    ''' destination inside the source, or the source itself, counts as the same place.
    ''' </summary>
    Public Function CheckFolderExsistance(Source As String, Destination As String) As String
        If Not My.Computer.FileSystem.DirectoryExists(Source) Then Return "Source does not exsist!"
        If Not My.Computer.FileSystem.DirectoryExists(Destination) Then Return "Destination does not exsist!"
        If InFolder(Destination).StartsWith(InFolder(Source), StringComparison.OrdinalIgnoreCase) Then Return "Destination same as Source!"
        Return "Pending"
    End Function

    ''' <summary>A folder's path ending in a separator, written with the system's separators.</summary>
    Private Function InFolder(Folder As String) As String
        Return Folder.Replace("\", IO.Path.DirectorySeparatorChar).TrimEnd(IO.Path.DirectorySeparatorChar) & IO.Path.DirectorySeparatorChar
    End Function

    ''' <summary>
    ''' Adds a folder from the Add dialog. Name is "" for a plain folder, which then shows its own
    ''' folder name, and the program's name for an installed program, whose icon is kept.
    ''' </summary>
    Public Sub AddFolder(Path As String, Name As String, Destination As String)
        Data.LastFolderID += 1
        FolderID.Add(Data.LastFolderID)
        If Name = "" Then Name = My.Computer.FileSystem.GetName(Path)
        FolderName.Add(Name)
        FolderSourcePath.Add(Path)
        FolderDestinationPath.Add(Destination)
        FolderStatus.Add(CheckFolderExsistance(Path, Destination))
        FolderChecked.Add(False)
        FolderExsistsBothPlaces.Add(False)
        FolderSize.Add(CStr(DirSize.SizeinLong(Path)))

        Dim ProgNo As Integer = AddFolders.ListOfProgPaths.IndexOf(Path)
        If ProgNo >= 0 Then
            ' Saved under the very path Data.LoadFromDataFiles loads it from at the next start.
            AddFolders.ListOfProgIcon(ProgNo).Save(Data.DataPath & "\icons\icoFolder" & Data.LastFolderID & ".png", Imaging.ImageFormat.Png)
            FolderIcon.Add(AddFolders.ListOfProgIcon(ProgNo))
        Else
            FolderIcon.Add(My.Resources.Folder_32x32)
        End If

        RefreshList()
        DirSize.CalculateFreeSpace()
    End Sub

    ''' <summary>
    ''' Marks the checked folders that are not moved yet as "del"; they are left out of the lists
    ''' and of folders.ini from now on.
    ''' </summary>
    Public Sub RemoveFolders()
        For i As Integer = 0 To FolderID.Count - 1
            If FolderChecked(i) And InSource(FolderStatus(i)) Then FolderStatus(i) = "del"
        Next
        RefreshList()
    End Sub

    ''' <summary>The statuses of a folder not moved yet, as Main's buttons count them.</summary>
    Public Function InSource(Status As String) As Boolean
        Return Status = "Pending" Or Status = "Failed to move!" Or Status = "Source does not exsist!" Or
               Status = "Destination does not exsist!" Or Status = "Destination same as Source!"
    End Function

    Private Function InDestination(Status As String) As Boolean
        Return Status = "Moved to destination" Or Status = "Moving back.." Or Status = "Failed to move back!"
    End Function

    ''' <summary>
    ''' Draws both lists anew: folders not moved on the source side, moved ones on the destination
    ''' side, each in its own sort order and view.
    ''' </summary>
    Public Sub RefreshList()
        DrawList(Main.PanelFolderListSource, SortedFolders(False, Data.SourceSort, Data.SourceSortAscending), Data.SourceView)
        DrawList(Main.PanelFolderListDestination, SortedFolders(True, Data.DestinationSort, Data.DestinationSortAscending), Data.DestinationView)
    End Sub

    ''' <summary>
    ''' Indexes of one list's folders in display order. Sort codes: 0 added, 1 alphabetic, 2 size,
    ''' 3 status, 4 source drive, 5 destination drive; equal keys keep the order they were added in.
    ''' </summary>
    Private Function SortedFolders(Moved As Boolean, Sort As Integer, Ascending As Boolean) As List(Of Integer)
        Dim Indexes As New List(Of Integer)
        For i As Integer = 0 To FolderID.Count - 1
            If FolderStatus(i) <> "del" And InDestination(FolderStatus(i)) = Moved Then Indexes.Add(i)
        Next
        Indexes.Sort(Function(a, b)
                         Dim Result As Integer = 0
                         Select Case Sort
                             Case 1 : Result = String.Compare(FolderName(a), FolderName(b), True)
                             Case 2 : Result = CLng(FolderSize(a)).CompareTo(CLng(FolderSize(b)))
                             Case 3 : Result = String.Compare(FolderStatus(a), FolderStatus(b), True)
                             Case 4 : Result = String.Compare(FolderSourcePath(a), FolderSourcePath(b), True)
                             Case 5 : Result = String.Compare(FolderDestinationPath(a), FolderDestinationPath(b), True)
                         End Select
                         If Result = 0 Then Result = FolderID(a).CompareTo(FolderID(b))
                         Return Result
                     End Function)
        If Not Ascending Then Indexes.Reverse()
        Return Indexes
    End Function

    Private Sub DrawList(List As Panel, Indexes As List(Of Integer), View As Integer)
        For c As Integer = List.Controls.Count - 1 To 0 Step -1
            List.Controls(c).Dispose()
        Next

        Dim RowHeight As Integer = If(View = 0, 56, 24)
        Dim Y As Integer = 0
        For Each i As Integer In Indexes
            Dim Size As String = If(Data.DisplayInGB, DirSize.SizeinGB(CLng(FolderSize(i))), DirSize.SizeinMB(CLng(FolderSize(i))))

            Dim FolderPanel As New Panel
            FolderPanel.Name = "FolderPanel" & FolderID(i)
            FolderPanel.Location = New Point(0, Y + List.AutoScrollPosition.Y)
            FolderPanel.Size = New Size(List.Width - 20, RowHeight - 2)
            FolderPanel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right

            Dim CheckBoxBackPanel As New Panel
            CheckBoxBackPanel.Name = "CheckBoxBackPanel" & FolderID(i)
            CheckBoxBackPanel.Size = New Size(RowHeight - 4, RowHeight - 4)
            Dim chkbox As New PictureBox
            chkbox.Name = "chkbox" & FolderID(i)
            chkbox.Size = CheckBoxBackPanel.Size
            chkbox.SizeMode = PictureBoxSizeMode.CenterImage
            If View = 0 Then
                chkbox.Image = If(FolderChecked(i), My.Resources.checkbox_full_2, My.Resources.checkbox_empty)
            Else
                chkbox.Image = If(FolderChecked(i), My.Resources.checkbox_full_3, My.Resources.checkbox_empty_3)
            End If
            AddHandler chkbox.Click, AddressOf Main.Checkbutton_click
            CheckBoxBackPanel.Controls.Add(chkbox)
            FolderPanel.Controls.Add(CheckBoxBackPanel)

            Dim NameLabel As New Label
            NameLabel.AutoSize = False
            NameLabel.Font = New Font(List.Font, FontStyle.Bold)
            Dim StatusLabel As New Label
            StatusLabel.AutoSize = False
            StatusLabel.Text = Size & "   " & FolderStatus(i)
            StatusLabel.TextAlign = ContentAlignment.TopRight
            StatusLabel.Anchor = AnchorStyles.Top Or AnchorStyles.Right
            If View = 0 Then
                Dim Icon As New PictureBox
                Icon.Location = New Point(RowHeight, 10)
                Icon.Size = New Size(32, 32)
                Icon.SizeMode = PictureBoxSizeMode.Zoom
                Icon.Image = FolderIcon(i)
                FolderPanel.Controls.Add(Icon)
                NameLabel.Text = FolderName(i)
                NameLabel.Location = New Point(RowHeight + 38, 4)
                NameLabel.Size = New Size(FolderPanel.Width - RowHeight - 200, 16)
                Dim PathLabel As New Label
                PathLabel.AutoSize = False
                PathLabel.Text = FolderSourcePath(i) & vbCrLf & "-> " & FolderDestinationPath(i)
                PathLabel.Location = New Point(RowHeight + 38, 22)
                PathLabel.Size = New Size(FolderPanel.Width - RowHeight - 40, 30)
                PathLabel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
                FolderPanel.Controls.Add(PathLabel)
                StatusLabel.Location = New Point(FolderPanel.Width - 160, 4)
            Else
                NameLabel.Text = FolderName(i) & "  (" & FolderSourcePath(i) & ")"
                NameLabel.Location = New Point(RowHeight, 4)
                NameLabel.Size = New Size(FolderPanel.Width - RowHeight - 165, 16)
                StatusLabel.Location = New Point(FolderPanel.Width - 160, 4)
            End If
            StatusLabel.Size = New Size(158, 16)
            NameLabel.Anchor = AnchorStyles.Top Or AnchorStyles.Left Or AnchorStyles.Right
            FolderPanel.Controls.Add(NameLabel)
            FolderPanel.Controls.Add(StatusLabel)

            List.Controls.Add(FolderPanel)
            Y += RowHeight
        Next
    End Sub
End Module
