' Loads and saves the program's state: window, sort and view settings, destination folders,
' tracked folders and program icons, all kept as text files under the user's application data
' folder. LoadFromDataFiles reads settings.ini as tagged lines, then folders.ini and progs.ini as
' semicolon-separated records, and fills this module's fields and the parallel lists on PanelList
' and AddFolders. SaveToDataFiles deletes the same three files and writes them again from those
' fields and lists, so what is saved must stay parseable by the loader. Loading only appends to
' the lists, so DestinationFolders gets duplicate entries if it is called twice.
Imports Ionic.Zip
Imports System.Drawing
Imports System.Windows.Forms
Imports System.IO

Module Data
    ''' <summary>
    ''' Declared without an As clause, so this module field is typed Object rather than String, and
    ''' every path built from it is formed by late-bound concatenation.
    ''' </summary>
    Public DataPath = System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData) & "\SymMover"
    Public TempPath As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\SymMover"
    Public ProgramFilesPath As String = Application.StartupPath
    Public DestinationFolders As New List(Of String)
    Public DeafaultDestinationID As Integer = 0
    Public DisplayInGB As Boolean = False
    Public UpdateCheck As Boolean = True
    Public LastFolderID As Integer ' not sure its beeded
    Public LastProgID As Integer ' not sure its beeded
    Public DeafaultMoveType As Integer = 1
    Public DeafaultBackType As Integer = 1
    Public DontSaveOnExit As Boolean = False

    Public SourceSort As Integer = 0
    Public SourceSortAscending As Boolean = True
    Public DestinationSort As Integer = 0
    Public DestinationSortAscending As Boolean = True
    Public SourceView As Integer = 0
    Public DestinationView As Integer = 0

    ''' <summary>
    ''' Reads the three data files into shared state and resizes Main. A value that CInt or CBool
    ''' cannot convert throws and stops the rest of the load.
    ''' </summary>
    Public Sub LoadFromDataFiles()
        Dim WindowHeight As Integer = 0
        Dim WindowWidth As Integer = 0
        Dim WindowX As Integer = 0
        Dim WindowY As Integer = 0

        If My.Computer.FileSystem.FileExists(DataPath & "\settings.ini") Then
            For Each line As String In System.IO.File.ReadAllLines(DataPath & "\settings.ini")
                ' The count passed to Remove equals the tag's length, so only the value is kept:
                ' "<DestinationFolder>" is 19 characters, and "<DestinationFolder>D:\SymMover"
                ' yields "D:\SymMover". The closing ">" stops "<SourceSort>" from matching a
                ' "<SourceSortAscending>" line.
                If line.StartsWith("<DestinationFolder>") Then
                    DestinationFolders.Add(line.Remove(0, 19))
                End If
                If line.StartsWith("<DeafaultDestinationID>") Then
                    DeafaultDestinationID = CInt(line.Remove(0, 23))
                End If
                If line.StartsWith("<DisplayInGB>") Then
                    ' Save writes Booleans as "True" or "False", which CBool reads back.
                    DisplayInGB = CBool(line.Remove(0, 13))
                End If
                If line.StartsWith("<UpdateCheck>") Then
                    UpdateCheck = CBool(line.Remove(0, 13))
                End If
                If line.StartsWith("<LastFolderID>") Then
                    LastFolderID = CInt(line.Remove(0, 14))
                End If
                If line.StartsWith("<LastProgID>") Then
                    LastProgID = CInt(line.Remove(0, 12))
                End If
                If line.StartsWith("<WindowHeight>") Then
                    WindowHeight = CInt(line.Remove(0, 14))
                End If
                If line.StartsWith("<WindowWidth>") Then
                    WindowWidth = CInt(line.Remove(0, 13))
                End If
                If line.StartsWith("<WindowLocationX>") Then
                    WindowX = CInt(line.Remove(0, 17))
                End If
                If line.StartsWith("<WindowLocationY>") Then
                    WindowY = CInt(line.Remove(0, 17))
                End If
                If line.StartsWith("<DeafaultMoveType>") Then
                    DeafaultMoveType = CInt(line.Remove(0, 18))
                End If
                If line.StartsWith("<DeafaultBackType>") Then
                    DeafaultBackType = CInt(line.Remove(0, 18))
                End If
                If line.StartsWith("<SourceSort>") Then
                    SourceSort = CInt(line.Remove(0, 12))
                End If
                If line.StartsWith("<SourceSortAscending>") Then
                    SourceSortAscending = CBool(line.Remove(0, 21))
                End If
                If line.StartsWith("<DestinationSort>") Then
                    DestinationSort = CInt(line.Remove(0, 17))
                End If
                If line.StartsWith("<DestinationSortAscending>") Then
                    DestinationSortAscending = CBool(line.Remove(0, 26))
                End If
                If line.StartsWith("<SourceView>") Then
                    SourceView = CInt(line.Remove(0, 12))
                End If
                If line.StartsWith("<DestinationView>") Then
                    DestinationView = CInt(line.Remove(0, 17))
                End If

            Next
        End If

        ' A height of zero means no window size was read, and the form keeps its own size.
        ' Out-of-range values fall back to fixed ones: a saved width of 3000 on a 1920-wide
        ' working area becomes 800. X is checked against the working area's width and Y against
        ' its height.
        If WindowHeight <> 0 Then
            If WindowWidth > My.Computer.Screen.WorkingArea.Width Or WindowWidth < 800 Then
                WindowWidth = 800
            End If
            If WindowHeight > My.Computer.Screen.WorkingArea.Height Or WindowHeight < 518 Then
                WindowHeight = 518
            End If
            If WindowX > My.Computer.Screen.WorkingArea.Width Or WindowX < -10 Then
                WindowX = 50
            End If
            If WindowY > My.Computer.Screen.WorkingArea.Height Or WindowY < -10 Then
                WindowY = 50
            End If
            Main.Width = WindowWidth
            Main.Height = WindowHeight
            Main.Location = New Point(WindowX, WindowY)
        End If

        ' With no saved destination, only the second fixed drive found is used. If C:\ and D:\ are
        ' fixed, this adds "D:\SymMover"; with one fixed drive nothing is added and the message
        ' below is shown.
        If DestinationFolders.Count = 0 Then
            Dim DrivesQntty As Integer = 0
            For Each Drive As System.IO.DriveInfo In My.Computer.FileSystem.Drives
                If Drive.DriveType = DriveType.Fixed Then
                    DrivesQntty = DrivesQntty + 1
                    If DrivesQntty = 2 Then
                        DestinationFolders.Add(Drive.Name & "SymMover")
                    End If
                End If

            Next

        End If
        If DestinationFolders.Count = 0 Then
            Windows.Forms.MessageBox.Show(Constants.GetText(30, 0), Constants.GetText(31, 0), MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If


        ' This list is reused for both record files and is cleared before each line.
        Dim strlist As List(Of String) = New List(Of String)
        Dim Status As String

        If My.Computer.FileSystem.FileExists(DataPath & "\folders.ini") Then
            ' Each line must hold six semicolon fields: id;name;source;destination;status;checked.
            ' Fewer fields throw here. Save writes "%" and ";" within a field as "%25" and "%3B",
            ' which are read back here.
            For Each str As String In System.IO.File.ReadAllLines(DataPath & "\folders.ini")
                strlist.Clear()
                strlist.AddRange(str.Split(";"c).Select(AddressOf Unescaped))
                ' The size is measured on the source path. It is compared below with any second
                ' copy and stored as the folder's size.
                Dim FolderSizeL As Long = DirSize.SizeinLong(strlist(2))
                PanelList.FolderID.Add(CInt(strlist(0)))
                PanelList.FolderName.Add(strlist(1))
                PanelList.FolderSourcePath.Add(strlist(2))
                PanelList.FolderDestinationPath.Add(strlist(3))
                ' The status saved in the file is used only when the check returns "Pending"; any
                ' other result replaces it.
                Status = PanelList.CheckFolderExsistance(strlist(2), strlist(3))
                If Status = "Pending" Then
                    PanelList.FolderStatus.Add(strlist(4))
                    Status = strlist(4)
                Else
                    PanelList.FolderStatus.Add(Status)
                End If

                ' checking if folder is eighter in source or in desination
                Dim FolderPath As String
                Dim BothPlaces As Boolean = False
                ' For these states the folder is expected back at the source, so the copy to look
                ' for is the renamed sibling, e.g. C:\Data\Games becomes C:\Data\Games_SymMover.
                If Status = "Moved to destination" Or Status = "Moving back.." Or Status = "Failed to move back!" Then
                    ' A source path of C:\Data\Games gives C:\Data\Games_SymMover.
                    FolderPath = strlist(2) & "_SymMover"
                Else
                    ' The destination copy mirrors the source path with its colon removed: source
                    ' C:\Data\Games under destination D:\SymMover gives D:\SymMover\C\Data\Games.
                    FolderPath = strlist(3) & "\" & strlist(2).Replace(":", "")
                End If
                If My.Computer.FileSystem.DirectoryExists(FolderPath) Then
                    ' The folder counts as being in both places only if the two sizes are exactly
                    ' equal.
                    If DirSize.SizeinLong(FolderPath) = FolderSizeL Then BothPlaces = True
                End If

                PanelList.FolderExsistsBothPlaces.Add(BothPlaces)

                ' The size is stored as text, e.g. 1048576 becomes "1048576".
                PanelList.FolderSize.Add(CStr(FolderSizeL))
                ' Icons are keyed by folder id: id 7 looks for icons\icoFolder7.png and falls back
                ' to the built-in folder image.
                If My.Computer.FileSystem.FileExists(DataPath & "\icons\icoFolder" & strlist(0) & ".png") Then
                    PanelList.FolderIcon.Add(CType(System.Drawing.Bitmap.FromFile(DataPath & "\icons\icoFolder" & strlist(0) & ".png"), Bitmap))
                Else
                    PanelList.FolderIcon.Add(My.Resources.Folder_32x32)
                End If
                PanelList.FolderChecked.Add(CBool(strlist(5)))
            Next
        End If

        ' The icons folder is created here so that it exists for later icon files, even on first
        ' run.
        If Not My.Computer.FileSystem.DirectoryExists(DataPath & "\icons") Then My.Computer.FileSystem.CreateDirectory(DataPath & "\icons")
        If My.Computer.FileSystem.FileExists(DataPath & "\progs.ini") Then
            For Each str As String In System.IO.File.ReadAllLines(DataPath & "\progs.ini")
                strlist.Clear()
                strlist.AddRange(str.Split(";"c).Select(AddressOf Unescaped))
                ' A program whose icon file is missing is skipped. It is then absent from the
                ' lists, so the next save drops it from progs.ini. The three lists are added to
                ' together so their indexes stay aligned.
                If My.Computer.FileSystem.FileExists(DataPath & "\icons\icoProg" & strlist(0) & ".png") Then
                    AddFolders.ListOfProgIconNO.Add(CInt(strlist(0)))
                    AddFolders.ListOfProgIcon.Add(CType(System.Drawing.Bitmap.FromFile(DataPath & "\icons\icoProg" & strlist(0) & ".png"), Bitmap))
                    AddFolders.ListOfProgPaths.Add(strlist(1))
                End If
            Next
        End If
    End Sub

    ''' <summary>
    ''' Each file is deleted before it is rebuilt. WriteAllText is called with append set to True,
    ''' so skipping the delete would add the new lines after the old ones.
    ''' </summary>
    Public Sub SaveToDataFiles()
        ' saving data
        If Not My.Computer.FileSystem.DirectoryExists(DataPath) Then My.Computer.FileSystem.CreateDirectory(DataPath)
        If My.Computer.FileSystem.FileExists(DataPath & "\folders.ini") Then My.Computer.FileSystem.DeleteFile(DataPath & "\folders.ini")
        Dim strFolder As String = ""
        For j As Integer = 0 To PanelList.FolderID.Count - 1
            ' Rows marked "del" are not written, which is how a removal is persisted. Id, status
            ' and checked state are written unescaped, and the checked state is written as "True"
            ' or "False".
            If PanelList.FolderStatus(j) <> "del" Then
                strFolder = PanelList.FolderID(j) & ";" & Escaped(PanelList.FolderName(j)) & ";" & Escaped(PanelList.FolderSourcePath(j)) & ";" & Escaped(PanelList.FolderDestinationPath(j)) & ";" & PanelList.FolderStatus(j) & ";" & PanelList.FolderChecked(j)
                My.Computer.FileSystem.WriteAllText(DataPath & "\folders.ini", strFolder & vbNewLine, True)
            End If
        Next

        If My.Computer.FileSystem.FileExists(DataPath & "\progs.ini") Then My.Computer.FileSystem.DeleteFile(DataPath & "\progs.ini")
        For j As Integer = 0 To AddFolders.ListOfProgIconNO.Count - 1
            ' Each line holds the icon number and the escaped program path, the two fields the
            ' loader reads.
            My.Computer.FileSystem.WriteAllText(DataPath & "\progs.ini", AddFolders.ListOfProgIconNO(j) & ";" & Escaped(AddFolders.ListOfProgPaths(j)) & vbNewLine, True)
        Next

        If My.Computer.FileSystem.FileExists(DataPath & "\settings.ini") Then My.Computer.FileSystem.DeleteFile(DataPath & "\settings.ini")
        ' The size and position written here are Main's current values. The tags match the ones
        ' the loader checks, and it applies them in any order.
        My.Computer.FileSystem.WriteAllText(DataPath & "\settings.ini", "<DeafaultDestinationID>" & DeafaultDestinationID & vbNewLine _
                                    & "<DisplayInGB>" & DisplayInGB & vbNewLine _
                                    & "<UpdateCheck>" & UpdateCheck & vbNewLine _
                                    & "<LastFolderID>" & LastFolderID & vbNewLine _
                                    & "<LastProgID>" & LastProgID & vbNewLine _
                                    & "<WindowHeight>" & Main.Height & vbNewLine _
                                    & "<WindowWidth>" & Main.Width & vbNewLine _
                                    & "<WindowLocationX>" & Main.Location.X & vbNewLine _
                                    & "<WindowLocationY>" & Main.Location.Y & vbNewLine _
                                    & "<DeafaultMoveType>" & DeafaultMoveType & vbNewLine _
                                    & "<DeafaultBackType>" & DeafaultBackType & vbNewLine _
                                    & "<SourceSort>" & SourceSort & vbNewLine _
                                    & "<SourceSortAscending>" & SourceSortAscending & vbNewLine _
                                    & "<DestinationSort>" & DestinationSort & vbNewLine _
                                    & "<DestinationSortAscending>" & DestinationSortAscending & vbNewLine _
                                    & "<SourceView>" & SourceView & vbNewLine _
                                    & "<DestinationView>" & DestinationView & vbNewLine, True)
        ' Destination folders are written as separate lines after the other settings. Since the
        ' loader appends each one it finds, their order is kept.
        For Each Dests As String In DestinationFolders
            My.Computer.FileSystem.WriteAllText(DataPath & "\settings.ini", "<DestinationFolder>" & Dests & vbNewLine, True)
        Next

    End Sub

    ''' <summary>A field of folders.ini or progs.ini with "%" and ";" written as "%25" and "%3B", so
    ''' a semicolon in a name or path stays within its field.</summary>
    Private Function Escaped(Field As String) As String
        ' "%" must be replaced first; otherwise the "%" in each new "%3B" would be escaped again.
        ' "a;b%" becomes "a%3Bb%25".
        Return Field.Replace("%", "%25").Replace(";", "%3B")
    End Function

    Private Function Unescaped(Field As String) As String
        ' Reversing the order of Escaped makes it round-trip: "a%3Bb%25" becomes "a;b%", and a
        ' literal "%3B", saved as "%253B", comes back as "%3B".
        Return Field.Replace("%3B", ";").Replace("%25", "%")
    End Function

End Module
