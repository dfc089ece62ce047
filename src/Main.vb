' Drives the main window of a tool that moves folders to another drive, leaves a directory
' junction at each original path, and can move them back. Folders live in parallel lists in
' PanelList that share one position per folder. PreMoveCheck or PreBackCheck checks the ticked
' folders, fills NoToMove and asks the user to confirm, and then bgwMove or bgwBack walks NoToMove
' on a worker thread. Each worker copies with MoveFolder, links or unlinks with CreateJunction and
' RemoveJunction, and reports through the shared StatusText and LogList fields. CurrentMoveNormal
' must be set before the check, because the prompt text and the worker both read it: -1 removes
' the copy left behind and 0 keeps it.
Imports System.ComponentModel
Imports System.IO

Public Class Main

    ''' <summary>
    ''' Start-up order matters here. Texts and saved data are loaded before anything reads PanelList
    ''' or Data, and the folder list is refreshed before free space is calculated. The terms dialog,
    ''' which can close the form, runs after the controls are set up. The build number is stored
    ''' only after the terms are accepted.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Constants.LoadText()
        Data.LoadFromDataFiles()
        AddFolders.GetPrograms()
        Add.Close()
        ' The label follows the last folder in list order whose status is moved or pending. For
        ' example, Pending followed by Moved to destination gives text 2, while Moved followed by
        ' Pending gives text 1. Any other status leaves the label as it was.
        For i As Integer = 0 To PanelList.FolderStatus.Count - 1
            If PanelList.FolderStatus(i) = "Moved to destination" Then
                lbStatus.Text = Constants.GetText(2, 0)
            End If
            If PanelList.FolderStatus(i) = "Pending" Then
                lbStatus.Text = Constants.GetText(1, 0)
            End If
        Next
        ' An empty list never enters the loop above, so text 0 is set here instead.
        If PanelList.FolderStatus.Count = 0 Then
            lbStatus.Text = Constants.GetText(0, 0)
        End If
        PanelList.RefreshList()
        DirSize.CalculateFreeSpace()

        ' Tooltip texts are looked up in Constants by index. The source and destination panels
        ' share indices 22 to 24 for their view, sort and select buttons.
        ToolTip1.SetToolTip(Me.btnAdd, Constants.GetText(10, 0))
        ToolTip1.SetToolTip(Me.btnRemove, Constants.GetText(11, 0))
        ToolTip1.SetToolTip(Me.btnChangeDestination, Constants.GetText(12, 0))
        ToolTip1.SetToolTip(Me.btnMove, Constants.GetText(13, 0))
        ToolTip1.SetToolTip(Me.btnBack, Constants.GetText(14, 0))
        ToolTip1.SetToolTip(Me.btnHelp, Constants.GetText(15, 0))
        ToolTip1.SetToolTip(Me.btnSettings, Constants.GetText(16, 0))
        ToolTip1.SetToolTip(Me.btnExit, Constants.GetText(17, 0))

        Me.ToolStripMoveNormal.ToolTipText = Constants.GetText(18, 0)
        Me.ToolStripMoveKeep.ToolTipText = Constants.GetText(19, 0)
        Me.ToolStripMoveBackNormal.ToolTipText = Constants.GetText(20, 0)
        Me.ToolStripMoveBackKeep.ToolTipText = Constants.GetText(21, 0)

        ToolTip1.SetToolTip(Me.btnSourceView, Constants.GetText(22, 0))
        ToolTip1.SetToolTip(Me.btnSourceSort, Constants.GetText(23, 0))
        ToolTip1.SetToolTip(Me.btnSourceSelect, Constants.GetText(24, 0))
        ToolTip1.SetToolTip(Me.btnDestinationView, Constants.GetText(22, 0))
        ToolTip1.SetToolTip(Me.btnDestinationSort, Constants.GetText(23, 0))
        ToolTip1.SetToolTip(Me.btnDestinationSelect, Constants.GetText(24, 0))

        ' The update check runs on bgwUpdateCheck so that loading does not wait for it. Its result
        ' is handled in bgwUpdateCheck_RunWorkerCompleted.
        If Data.UpdateCheck = True Then
            bgwUpdateCheck.RunWorkerAsync()
        End If

        ' Stored codes 0 to 5 tick the six sort items. A code outside that range leaves no sort
        ' item ticked. The stored direction always ticks exactly one of ascending or descending.
        If Data.SourceSort = 0 Then ToolStripSourceSortAdded.Checked = True
        If Data.SourceSort = 1 Then ToolStripSourceSortAlpabetic.Checked = True
        If Data.SourceSort = 2 Then ToolStripSourceSortSize.Checked = True
        If Data.SourceSort = 3 Then ToolStripSourceSortStatus.Checked = True
        If Data.SourceSort = 4 Then ToolStripSourceSortSourceDrive.Checked = True
        If Data.SourceSort = 5 Then ToolStripSourceSortDestinationDrive.Checked = True
        If Data.SourceSortAscending = True Then
            ToolStripSourceSortAscending.Checked = True
        Else
            ToolStripSourceSortDescending.Checked = True
        End If

        If Data.DestinationSort = 0 Then ToolStripDestinationSortAdded.Checked = True
        If Data.DestinationSort = 1 Then ToolStripDestinationSortAlpabetic.Checked = True
        If Data.DestinationSort = 2 Then ToolStripDestinationSortSize.Checked = True
        If Data.DestinationSort = 3 Then ToolStripDestinationSortStatus.Checked = True
        If Data.DestinationSort = 4 Then ToolStripDestinationSortSourceDrive.Checked = True
        If Data.DestinationSort = 5 Then ToolStripDestinationSortDestinationDrive.Checked = True
        If Data.DestinationSortAscending = True Then
            ToolStripDestinationSortAscending.Checked = True
        Else
            ToolStripDestinationSortDescending.Checked = True
        End If

        ' View code 0 is the detailed view and 1 the simple view. The same codes pick the checkbox
        ' images in Checkbutton_click and the select buttons.
        If Data.SourceView = 0 Then ToolStripSourceViewDetailed.Checked = True
        If Data.SourceView = 1 Then ToolStripSourceViewSimple.Checked = True

        If Data.DestinationView = 0 Then ToolStripDestinationViewDetailed.Checked = True
        If Data.DestinationView = 1 Then ToolStripDestinationViewSimple.Checked = True

        Dim FirstStartUp As Boolean = False
        ' Registry.GetValue returns Nothing when the key itself is missing, and VB compares
        ' Nothing as equal to an empty string, so a missing key counts as the first start-up. Once
        ' CurrentBuild is stored below, the key exists. Later lookups then return the default "1"
        ' and skip the terms.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SymMover\", "FirstStartUp", "1") = "" Then
            FirstStartUp = True

            ' Declining the terms sets DontSaveOnExit, so the close that follows writes no data
            ' files, and leaves before the build is stored, so the next start asks again.
            Dim UserDialogResult As System.Windows.Forms.DialogResult = TermsofUse.ShowDialog()
            If UserDialogResult = Windows.Forms.DialogResult.No Then
                Data.DontSaveOnExit = True
                Me.Close()
                Exit Sub
            End If

        End If

        Dim ThisBuild, CurrentBuild As Integer
        ' The build number is taken from the zero-based characters 4 to 7 of the version text. For
        ' a version such as 1.2.3456.0 this gives 3456. CInt throws if those characters are not a
        ' number.
        ThisBuild = CInt(My.Application.Info.Version.ToString.Substring(4, 4))
        ' A missing key or value gives 0, so the first run always differs from ThisBuild and
        ' stores it.
        CurrentBuild = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\SymMover\", "CurrentBuild", 0)

        ' The build is stored on a downgrade too, so after start-up the registry always holds the
        ' running build.
        If CurrentBuild <> ThisBuild Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SymMover\", "CurrentBuild", ThisBuild)
        End If

        ' The change log is offered only on an upgrade. It is not offered on the first start-up,
        ' where CurrentBuild is 0, or when the stored build is newer. CurrentBuild still holds the
        ' value read before it was overwritten above.
        If FirstStartUp = False And CurrentBuild < ThisBuild Then
            Dim Result As DialogResult = MessageBox.Show("Do you want to see the change log for this version?",
                                                        "You have now updated to version " & My.Application.Info.Version.ToString.Substring(0, 8) & "!",
                                                         MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If Result = Windows.Forms.DialogResult.Yes Then
                Process.Start("http://vendor.example/forum/index.php?topic=1196.0")
            End If
        End If

    End Sub

    ''' <summary>
    ''' Closing is refused while either worker runs, because they still write folder statuses and
    ''' LogList. Otherwise the data files are saved, unless declining the terms set DontSaveOnExit.
    ''' </summary>
    Private Sub Main_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        If bgwMove.IsBusy = True Or bgwBack.IsBusy = True Then
            e.Cancel = True
        Else
            If Data.DontSaveOnExit = False Then
                Data.SaveToDataFiles()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Counts the ticked folders that are still on the source side and confirms with a prompt
    ''' worded for one folder or for several. It then calls PanelList.RemoveFolders and recalculates
    ''' free space.
    ''' </summary>
    Private Sub btnRemove_Click(sender As Object, e As EventArgs) Handles btnRemove.Click
        Dim Number As Integer = 0
        Dim FolderIndex As Integer = 0
        For i As Integer = 0 To PanelList.FolderChecked.Count - 1
            ' Only folders not yet moved can be removed; moved ones must be moved back first.
            ' Status strings are compared literally throughout this file, spelling included, so a
            ' status text must match exactly wherever it is set. FolderIndex keeps the last match,
            ' which is used for the single-folder prompt.
            If PanelList.FolderChecked(i) = True And (PanelList.FolderStatus(i) = "Pending" Or
                                                       PanelList.FolderStatus(i) = "Failed to move!" Or
                                                       PanelList.FolderStatus(i) = "Source does not exsist!" Or
                                                       PanelList.FolderStatus(i) = "Destination does not exsist!" Or
                                                       PanelList.FolderStatus(i) = "Destination same as Source!") Then
                Number += 1
                FolderIndex = i
            End If

        Next

        ' When no removable folder is ticked, the click does nothing and shows no message.
        If Number > 0 Then
            Dim AcceptDialog As Boolean = False
            If Number = 1 Then
                Dim result As DialogResult = MessageBox.Show("Do you wan to remove '" & PanelList.FolderName(FolderIndex) & "'?",
                                                             "Remove?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = Windows.Forms.DialogResult.Yes Then
                    AcceptDialog = True
                End If
            Else
                Dim result As DialogResult = MessageBox.Show("Do you wan to remove the " & Number & " selected folders?",
                                                             "Remove?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If result = Windows.Forms.DialogResult.Yes Then
                    AcceptDialog = True
                End If
            End If
            If AcceptDialog = True Then
                PanelList.RemoveFolders()
                DirSize.CalculateFreeSpace()
            End If
        End If
    End Sub


    ''' <summary>
    ''' NoToMove holds list positions into the PanelList lists, not folder IDs. Those lists must
    ''' therefore keep their order and length from the check until the worker walking them has
    ''' finished.
    ''' </summary>
    Public NoToMove As New List(Of Integer)
    ''' <summary>
    ''' Builds NoToMove from the ticked folders and gathers every reason the move cannot start into
    ''' one message; otherwise it asks the user to confirm. True means the caller may start bgwMove.
    ''' </summary>
    Public Function PreMoveCheck() As Boolean
        ' The running worker walks NoToMove, so while one runs the list stays as it is.
        If bgwBack.IsBusy = True Or bgwMove.IsBusy = True Then
            MessageBox.Show("Cannot move the selected folder(s), because:" & vbCrLf & "- The program is moving folders right now.", "Cannot move", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        NoToMove.Clear()
        Dim cantmove As New List(Of String)
        For i As Integer = 0 To PanelList.FolderID.Count - 1
            ' Ticking a folder that failed earlier queues it again as Pending. Ticked folders in
            ' any other state are unticked. These changes stay even if a check fails or the user
            ' answers No.
            If PanelList.FolderChecked(i) = True Then
                If PanelList.FolderStatus(i) = "Failed to move!" Then
                    PanelList.FolderStatus(i) = "Pending"

                End If
                If PanelList.FolderStatus(i) = "Pending" Then
                    NoToMove.Add(i)
                Else
                    PanelList.FolderChecked(i) = False
                End If
            End If
        Next

        ' An empty queue is reported as the only reason, and the drive and path tests are skipped.
        If NoToMove.Count = 0 Then
            cantmove.Add("You have not selected any folders.")
        Else

            DirSize.CalculateFreeSpace()

            ' Every drive up to DirSize.LastDriveIndex is tested, not only the drives the queued
            ' folders use. Any drive whose column 4 value is below 10 blocks the whole move. Free
            ' space is recalculated first so that the figures are current.
            For a As Integer = 0 To DirSize.LastDriveIndex
                If DirSize.DrivesArray(a, 4) < 10 Then
                    cantmove.Add("There is not enough free space on " & DirSize.DrivesArray(a, 1) & " (" & DirSize.DrivesArray(a, 0) & ").")
                End If
            Next

            ' Only the source folder must exist here. The destination is not checked before the
            ' copy.
            For Each i As Integer In NoToMove
                If My.Computer.FileSystem.DirectoryExists(PanelList.FolderSourcePath(i)) = False Then
                    cantmove.Add("The directory '" & PanelList.FolderSourcePath(i) & "' does not exsist.")
                End If

            Next

        End If

        If cantmove.Count = 0 Then

            Dim MoveText, MsgBoxTitle As String
            MoveText = ""


            ' A single folder is named in the prompt together with its destination root, while
            ' several folders are only counted. CurrentMoveNormal -1 gives the normal wording and
            ' any other value gives the keep-in-source wording.
            If NoToMove.Count = 1 Then
                If CurrentMoveNormal = -1 Then
                    MoveText = "Do you wan to move '" & PanelList.FolderName(NoToMove(0)) & "' to '" & PanelList.FolderDestinationPath(NoToMove(0)) & "' ?"
                Else
                    MoveText = "Do you wan to move '" & PanelList.FolderName(NoToMove(0)) & "' to '" & PanelList.FolderDestinationPath(NoToMove(0)) & "', but keep it in it's source location?"
                End If
            Else
                If CurrentMoveNormal = -1 Then
                    MoveText = "Do you wan to move the " & NoToMove.Count & " selected folders?"
                Else
                    MoveText = "Do you wan to move the " & NoToMove.Count & " selected folders, but keep them in their original source locations?"
                End If
            End If


            MsgBoxTitle = ""
            If CurrentMoveNormal = -1 Then
                MsgBoxTitle = "Normal move"
            Else
                MsgBoxTitle = "Move, but keep in source"
            End If

            Dim result As DialogResult = MessageBox.Show(MoveText, MsgBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                ' The result is returned by assigning to the function name, which VB hands back
                ' when the function ends.
                PreMoveCheck = True
            Else
                PreMoveCheck = False
            End If

        Else
            ' All collected reasons are joined into one error box, one per line with a leading
            ' dash. For example, a missing source plus a full drive gives two lines under the
            ' heading.
            Dim CantMoveText As String
            CantMoveText = "Cannot move the selected folder(s), because:"
            For Each errormessage As String In cantmove
                CantMoveText = CantMoveText & vbCrLf & "- " & errormessage
            Next
            MessageBox.Show(CantMoveText, "Cannot move", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PreMoveCheck = False
        End If
    End Function

    ''' <summary>
    ''' Mirrors PreMoveCheck for moving back. It queues ticked folders that are on the destination
    ''' side and asks the user to confirm. True lets the caller start bgwBack.
    ''' </summary>
    Public Function PreBackCheck() As Boolean
        ' The running worker walks NoToMove, so while one runs the list stays as it is.
        If bgwBack.IsBusy = True Or bgwMove.IsBusy = True Then
            MessageBox.Show("Cannot move the selected folder(s), because:" & vbCrLf & "- The program is moving folders right now.", "Cannot move", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End If
        NoToMove.Clear()
        Dim cantmove As New List(Of String)
        For i As Integer = 0 To PanelList.FolderID.Count - 1
            ' A folder that failed to move back is treated as moved again, so it can be retried.
            ' Ticked folders in other states are unticked, and these changes persist whatever the
            ' outcome.
            If PanelList.FolderChecked(i) = True Then
                If PanelList.FolderStatus(i) = "Failed to move back!" Then
                    PanelList.FolderStatus(i) = "Moved to destination"

                End If
                If PanelList.FolderStatus(i) = "Moved to destination" Then
                    NoToMove.Add(i)
                Else
                    PanelList.FolderChecked(i) = False
                End If
            End If
        Next

        If NoToMove.Count = 0 Then
            cantmove.Add("You have not selected any folders.")
        Else

            DirSize.CalculateFreeSpace()

            For a As Integer = 0 To DirSize.LastDriveIndex
                If DirSize.DrivesArray(a, 4) < 10 Then
                    cantmove.Add("There is not enough free space on " & DirSize.DrivesArray(a, 1) & " (" & DirSize.DrivesArray(a, 0) & ").")
                End If
            Next

            ' The moved copy sits under the destination root, in a folder built from the full
            ' source path with its colon removed. For example, source C:\Games\Foo with root
            ' D:\Store gives D:\Store\C\Games\Foo. Both workers build the same path, so all three
            ' places must agree.
            Dim SourcePath, DestinationPath As String
            For Each i As Integer In NoToMove
                SourcePath = PanelList.FolderSourcePath(i)
                DestinationPath = PanelList.FolderDestinationPath(i) & "\" & SourcePath.Replace(":", "")

                If My.Computer.FileSystem.DirectoryExists(DestinationPath) = False Then
                    cantmove.Add("The destination directory for " & PanelList.FolderName(i) & " does not exsist.")
                End If

            Next

        End If

        If cantmove.Count = 0 Then

            Dim MoveText, MsgBoxTitle As String
            MoveText = ""


            ' The prompt names the source's parent folder, which is where the folder will appear
            ' again.
            If NoToMove.Count = 1 Then
                If CurrentMoveNormal = -1 Then
                    MoveText = "Do you wan to move '" & PanelList.FolderName(NoToMove(0)) & "' back to '" & My.Computer.FileSystem.GetParentPath(PanelList.FolderSourcePath(NoToMove(0))) & "' ?"
                Else
                    MoveText = "Do you wan to move '" & PanelList.FolderName(NoToMove(0)) & "' back to '" & My.Computer.FileSystem.GetParentPath(PanelList.FolderSourcePath(NoToMove(0))) & "', but still keep it in it's destination?"
                End If
            Else
                If CurrentMoveNormal = -1 Then
                    MoveText = "Do you wan to move the " & NoToMove.Count & " selected folders back to their source directories?"
                Else
                    MoveText = "Do you wan to move the " & NoToMove.Count & " selected folders back to their source directories, but still keep them in their destinations?"
                End If
            End If


            MsgBoxTitle = ""
            If CurrentMoveNormal = -1 Then
                MsgBoxTitle = "Normal move back"
            Else
                MsgBoxTitle = "Move back, but keep in destination"
            End If

            Dim result As DialogResult = MessageBox.Show(MoveText, MsgBoxTitle, MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then
                PreBackCheck = True
            Else
                PreBackCheck = False
            End If

        Else
            Dim CantMoveText As String
            CantMoveText = "Cannot move the selected folder(s), because:"
            For Each errormessage As String In cantmove
                CantMoveText = CantMoveText & vbCrLf & "- " & errormessage
            Next
            MessageBox.Show(CantMoveText, "Cannot move", MessageBoxButtons.OK, MessageBoxIcon.Error)
            PreBackCheck = False
        End If
    End Function

    ''' <summary>
    ''' State shared between the running worker and the UI thread. The counters, StopMoving and
    ''' LogList are reset at the start of each DoWork run. StatusText is written by the worker and
    ''' shown by ProgressChanged, and LogList reaches the log file only in RunWorkerCompleted.
    ''' </summary>
    Public CurrentNumber, MovedNumber, FailedNumber As Integer
    Public StopMoving As Boolean = False
    Public StatusPrefix, StatusText As String
    Public LogList As New List(Of String)
    ''' <summary>
    ''' -1 is a normal move, which removes the copy left behind; 0 keeps the folder in both places.
    ''' The click handlers set it before the check, and the prompts and both workers read it.
    ''' </summary>
    Public CurrentMoveNormal As Integer
    ''' <summary>
    ''' Counts the Resize events handled after the form was created. Main_Resize uses the count to
    ''' hold back drive-list refreshes during the first few resizes.
    ''' </summary>
    Public NumberOfResizes As Integer
    ''' <summary>
    ''' Moves each queued folder back. It removes the junction at the source path, then either
    ''' reuses a kept original beside it or copies the destination back, and finally records where
    ''' the folder now lives. A folder is handled only while StopMoving is False, so setting it
    ''' skips every remaining folder.
    ''' </summary>
    Private Sub bgwBack_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwBack.DoWork
        CurrentNumber = 0
        MovedNumber = 0
        FailedNumber = 0
        StopMoving = False
        ' LogList is cleared here and not after writing, so the completed handler sees only this
        ' run's lines.
        LogList.Clear()

        For Each i As Integer In NoToMove
            If StopMoving = False Then


                Dim SourcePath, DestinationPath As String

                Dim FailedToMove As Boolean = False
                SourcePath = PanelList.FolderSourcePath(i)
                DestinationPath = PanelList.FolderDestinationPath(i) & "\" & SourcePath.Replace(":", "")
                CurrentNumber += 1
                ' StatusPrefix numbers folders by their place in the queue, such as "2 of 5: ".
                ' MoveFolder and CreateJunction also use it in the label text they set.
                StatusPrefix = CurrentNumber & " of " & NoToMove.Count & ": "
                LogList.Add(My.Computer.Clock.LocalTime & "     " & StatusPrefix & "Moving '" & DestinationPath & "' back to '" & SourcePath & "'...")
                StatusText = StatusPrefix & "Moving '" & My.Computer.FileSystem.GetName(SourcePath) & "'..."
                PanelList.FolderStatus(i) = "Moving back.."
                bgwBack.ReportProgress(0)
                Application.DoEvents()
                ' Removing the junction first frees the source path for the rename or the copy
                ' below. If removal throws, the folder is marked as failed and skips those steps.
                Try
                    RemoveJunction(SourcePath)
                Catch ex As Exception
                    LogList.Add(My.Computer.Clock.LocalTime & "     " & StatusPrefix & "Failed to remove junction: '" & ex.Message & "'.")
                    FailedToMove = True
                    PanelList.FolderStatus(i) = "Failed to move back!"
                    bgwBack.ReportProgress(0)
                    Application.DoEvents()
                    FailedNumber += 1

                End Try


                If FailedToMove = False Then

                    Dim SourceExsists As Boolean = False
                    ' TempName is the source path with the suffix that a keep-in-source move gives
                    ' the original folder. If that folder exists and DirSize.SizeinLong gives it
                    ' the same value as the destination, it is taken as current and simply renamed
                    ' back. On a size mismatch it is deleted, ignoring errors, and the destination
                    ' is copied back instead.
                    Dim TempName As String = SourcePath & "_SymMover"

                    If My.Computer.FileSystem.DirectoryExists(TempName) = True Then
                        If DirSize.SizeinLong(TempName) = DirSize.SizeinLong(DestinationPath) Then
                            SourceExsists = True
                            LogList.Add(My.Computer.Clock.LocalTime & "     " & StatusPrefix & "The folder '" & My.Computer.FileSystem.GetName(SourcePath) & "' exsists in source with the correct size. Moving is not necessary.'")

                        Else
                            LogList.Add(My.Computer.Clock.LocalTime & "     " & StatusPrefix & "The folder '" & My.Computer.FileSystem.GetName(SourcePath) & "' exsists in source, but the size is wrong. Source will be deleted, and destination will be copied back to source.'")
                            Try
                                My.Computer.FileSystem.DeleteDirectory(TempName, FileIO.DeleteDirectoryOption.DeleteAllContents)
                            Catch ex As Exception

                            End Try

                        End If
                    End If

                    ' Renaming the kept folder restores the source. In a normal move back the
                    ' destination copy is then deleted, after SetAttributes has cleared flags such
                    ' as read-only that would stop the delete.
                    If SourceExsists = True Then
                        Try
                            My.Computer.FileSystem.RenameDirectory(TempName, My.Computer.FileSystem.GetName(SourcePath))
                            If CurrentMoveNormal = -1 Then
                                LogList.Add(My.Computer.Clock.LocalTime & "     Deleting destination...")
                                SetAttributes(DestinationPath)
                                My.Computer.FileSystem.DeleteDirectory(DestinationPath, FileIO.DeleteDirectoryOption.DeleteAllContents)

                            End If
                            ' A folder that is back at its source becomes Pending and is unticked,
                            ' like a folder that was never moved.
                            PanelList.FolderStatus(i) = "Pending"
                            PanelList.FolderChecked(i) = False
                            MovedNumber += 1
                            bgwBack.ReportProgress(0)
                            Application.DoEvents()
                        Catch ex As Exception
                            LogList.Add(My.Computer.Clock.LocalTime & "     " & StatusPrefix & "ERROR: Failed to move back: '" & ex.Message & "'.")
                            FailedToMove = True
                            FailedNumber += 1
                            ' A failed rename leaves the source path empty, so the junction is made
                            ' again, as after a failed copy back. Past the rename only the
                            ' destination's delete failed, and the folder is back in its source.
                            If My.Computer.FileSystem.DirectoryExists(TempName) Then
                                CreateJunction(SourcePath, DestinationPath)
                                PanelList.FolderStatus(i) = "Failed to move back!"
                            Else
                                PanelList.FolderStatus(i) = "Pending"
                            End If
                            bgwBack.ReportProgress(0)
                        End Try
                    ElseIf MoveFolder(DestinationPath, SourcePath, Not (CurrentMoveNormal = 0), False) = True Then
                        PanelList.FolderStatus(i) = "Pending"
                        PanelList.FolderChecked(i) = False
                        MovedNumber += 1
                        bgwBack.ReportProgress(0)
                        Application.DoEvents()
                    Else
                        ' After a failed copy back, a junction is made again at the source path so
                        ' the folder stays reachable from its old place, and the rest of the queue
                        ' is skipped.
                        CreateJunction(SourcePath, DestinationPath)
                        FailedToMove = True
                        PanelList.FolderStatus(i) = "Failed to move back!"
                        bgwBack.ReportProgress(0)
                        Application.DoEvents()
                        StopMoving = True
                        FailedNumber += 1
                    End If
                End If
                ' After a failure the user decides whether to go on. Answering No sets StopMoving
                ' and shows the cancel text.
                If FailedToMove = True Then

                    Dim result As DialogResult = MessageBox.Show("Failed to move folder '" & My.Computer.FileSystem.GetName(SourcePath) & "' back to it's source directory." & vbCrLf & vbCrLf &
                                                  "Do you want to continue with the next folder?", "Error", MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                    If result = Windows.Forms.DialogResult.No Then
                        StopMoving = True
                        StatusText = "Moving cancelled by user"
                        bgwBack.ReportProgress(0)
                    End If


                Else
                    ' On success, FolderExsistsBothPlaces records whether a copy stayed in the
                    ' destination: True after a keep move back (0) and False after a normal one.
                    If CurrentMoveNormal = 0 Then
                        PanelList.FolderExsistsBothPlaces(i) = True
                    Else
                        PanelList.FolderExsistsBothPlaces(i) = False
                    End If
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs on the UI thread for each ReportProgress call. The percentage is always 0 and is not
    ''' read. The label and the list are refreshed from the shared StatusText and the folder
    ''' statuses.
    ''' </summary>
    Private Sub bgwBack_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgwBack.ProgressChanged
        lbStatus.Text = StatusText
        PanelList.RefreshList()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread once the loop has ended. Log lines are appended to Log.txt in
    ''' Data.DataPath one write at a time, followed by a timed summary. The failure summary also
    ''' offers to open the log with its associated program.
    ''' </summary>
    Private Sub bgwBack_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwBack.RunWorkerCompleted
        ToolStripProgressBar1.Visible = False

        For Each line As String In LogList
            My.Computer.FileSystem.WriteAllText(Data.DataPath & "\Log.txt", line & vbCrLf, True)
        Next

        If FailedNumber > 0 Then
            lbStatus.Text = MovedNumber & " folders successfully moved. " & FailedNumber & " folders failed."
            My.Computer.FileSystem.WriteAllText(Data.DataPath & "\Log.txt", My.Computer.Clock.LocalTime & "     " & MovedNumber & " folders successfully moved" & vbCrLf & FailedNumber & " folders failed." & vbCrLf, True)
            Dim result As DialogResult = MessageBox.Show(FailedNumber & " folders failed to move. Do you want to see the log file?", "See Log file?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then Process.Start(Data.DataPath & "\Log.txt")


        Else
            lbStatus.Text = MovedNumber & " folders successfully moved"
            My.Computer.FileSystem.WriteAllText(Data.DataPath & "\Log.txt", My.Computer.Clock.LocalTime & "     " & MovedNumber & " folders successfully moved" & vbCrLf, True)

        End If
        DirSize.CalculateFreeSpace()

    End Sub

    ''' <summary>
    ''' Moves each queued folder out. If a copy of the same size already sits at the destination it
    ''' is reused; otherwise MoveFolder copies the folder there. The source path is then replaced by
    ''' a junction to the copy, and a folder counts as moved only once that junction exists.
    ''' </summary>
    Private Sub bgwMove_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwMove.DoWork
        CurrentNumber = 0
        MovedNumber = 0
        FailedNumber = 0
        StopMoving = False
        LogList.Clear()

        For Each i As Integer In NoToMove
            If StopMoving = False Then


                Dim SourcePath, DestinationPath As String

                Dim FailedToMove As Boolean = False
                SourcePath = PanelList.FolderSourcePath(i)
                DestinationPath = PanelList.FolderDestinationPath(i) & "\" & SourcePath.Replace(":", "")
                CurrentNumber += 1
                StatusPrefix = CurrentNumber & " of " & NoToMove.Count & ": "
                LogList.Add(My.Computer.Clock.LocalTime & "     " & StatusPrefix & "Moving '" & SourcePath & "' to '" & DestinationPath & "'...")
                StatusText = StatusPrefix & "Moving '" & My.Computer.FileSystem.GetName(SourcePath) & "'..."
                PanelList.FolderStatus(i) = "Moving.."
                bgwMove.ReportProgress(0)
                Application.DoEvents()

                Try
                    Dim FolderExsists As Boolean = False

                    ' An existing destination whose size differs is not reused; MoveFolder deletes
                    ' it and copies again.
                    If My.Computer.FileSystem.DirectoryExists(DestinationPath) = True Then
                        If DirSize.SizeinLong(SourcePath) = DirSize.SizeinLong(DestinationPath) Then
                            FolderExsists = True
                        End If
                    End If

                    If FolderExsists = True Then

                        ' With a reused copy, a normal move deletes the source and a keep move
                        ' renames it with the suffix, so either way the source path is free for
                        ' the junction. bgwBack_DoWork looks for that suffixed name later.
                        If CurrentMoveNormal = -1 Then
                            LogList.Add(My.Computer.Clock.LocalTime & "     Deleting source...")
                            SetAttributes(SourcePath)
                            My.Computer.FileSystem.DeleteDirectory(SourcePath, FileIO.DeleteDirectoryOption.DeleteAllContents)
                        Else
                            LogList.Add(My.Computer.Clock.LocalTime & "     Renaming source...")
                            My.Computer.FileSystem.RenameDirectory(SourcePath, My.Computer.FileSystem.GetName(SourcePath) & "_SymMover")
                        End If
                        ' The status is set here and set again once the junction exists. If the
                        ' junction fails, it is overwritten with Failed to move!.
                        PanelList.FolderStatus(i) = "Moved to destination"
                        PanelList.FolderChecked(i) = False
                        bgwMove.ReportProgress(0)
                        Application.DoEvents()
                    ElseIf MoveFolder(SourcePath, DestinationPath, Not (CurrentMoveNormal = 0), True) = True Then
                        PanelList.FolderStatus(i) = "Moved to destination"
                        PanelList.FolderChecked(i) = False
                        bgwMove.ReportProgress(0)
                        Application.DoEvents()
                    Else
                        PanelList.FolderStatus(i) = "Failed to move!"
                        bgwMove.ReportProgress(0)
                        Application.DoEvents()
                        FailedToMove = True
                        FailedNumber += 1

                    End If


                    If FailedToMove = False Then
                        If CurrentMoveNormal = 0 Then
                            PanelList.FolderExsistsBothPlaces(i) = True
                        Else
                            PanelList.FolderExsistsBothPlaces(i) = False
                        End If

                        ' The junction is made at the now-free source path and points to the copy.
                        ' When this fails, CreateJunction has already tried to copy the folder
                        ' back, so here it is only marked as failed.
                        If CreateJunction(SourcePath, DestinationPath) = True Then
                            PanelList.FolderStatus(i) = "Moved to destination"
                            PanelList.FolderChecked(i) = False
                            bgwMove.ReportProgress(0)
                            Application.DoEvents()
                            MovedNumber += 1
                        Else
                            PanelList.FolderStatus(i) = "Failed to move!"
                            bgwMove.ReportProgress(0)
                            Application.DoEvents()
                            FailedNumber += 1
                        End If
                    End If


                Catch ex As Exception

                    ' Any exception in the steps above, such as a failed delete or rename of a
                    ' reused folder, ends up here. The folder is marked as failed and the user
                    ' decides whether to continue.
                    PanelList.FolderStatus(i) = "Failed to move!"
                    bgwMove.ReportProgress(0)
                    Application.DoEvents()
                    FailedNumber += 1
                    Dim result As DialogResult = MessageBox.Show("Failed to move folder '" & My.Computer.FileSystem.GetName(SourcePath) & "'." & vbCrLf & vbCrLf &
                                                    ex.Message & vbCrLf & vbCrLf &
                                                    "Do you want to continue with the next folder?", "Error",
                                                    MessageBoxButtons.YesNo, MessageBoxIcon.Error)
                    If result = Windows.Forms.DialogResult.No Then
                        StopMoving = True
                        StatusText = "Moving cancelled by user"
                        bgwMove.ReportProgress(0)
                    End If

                End Try

            End If
        Next
    End Sub

    ''' <summary>
    ''' Same role as bgwBack_ProgressChanged, for the outward move.
    ''' </summary>
    Private Sub bgwMove_ProgressChanged(sender As Object, e As ProgressChangedEventArgs) Handles bgwMove.ProgressChanged
        lbStatus.Text = StatusText
        PanelList.RefreshList()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Writes the log lines and the summary exactly as bgwBack_RunWorkerCompleted does, then
    ''' recalculates free space.
    ''' </summary>
    Private Sub bgwMove_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwMove.RunWorkerCompleted
        ToolStripProgressBar1.Visible = False
        For Each line As String In LogList
            My.Computer.FileSystem.WriteAllText(Data.DataPath & "\Log.txt", line & vbCrLf, True)
        Next

        If FailedNumber > 0 Then
            lbStatus.Text = MovedNumber & " folders successfully moved. " & FailedNumber & " folders failed."
            My.Computer.FileSystem.WriteAllText(Data.DataPath & "\Log.txt", My.Computer.Clock.LocalTime & "     " & MovedNumber & " folders successfully moved" & vbCrLf & FailedNumber & " folders failed." & vbCrLf, True)
            Dim result As DialogResult = MessageBox.Show(FailedNumber & " folders failed to move. Do you want to see the log file?", "See Log file?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
            If result = Windows.Forms.DialogResult.Yes Then Process.Start(Data.DataPath & "\Log.txt")
        Else
            lbStatus.Text = MovedNumber & " folders successfully moved"
            My.Computer.FileSystem.WriteAllText(Data.DataPath & "\Log.txt", My.Computer.Clock.LocalTime & "     " & MovedNumber & " folders successfully moved" & vbCrLf, True)
        End If
        DirSize.CalculateFreeSpace()

    End Sub


    Private Sub btnMove_Click(sender As Object, e As EventArgs) Handles btnMove.Click
        ' Data.DeafaultMoveType picks the behaviour: 0 opens the move menu beside the button, and
        ' 1 or 2 start a normal or keep move straight away. The menu is placed in screen
        ' coordinates, built from the form, panel and button positions plus fixed offsets.
        If Data.DeafaultMoveType = 0 Then ContextMove.Show(Me.Location.X + PanelMiddleButtons.Location.X + 48, Me.Location.Y + PanelMiddleButtons.Location.Y + btnMove.Location.Y + 26)
        If Data.DeafaultMoveType = 1 Then
            ' CurrentMoveNormal is set before PreMoveCheck because the prompt wording and the
            ' worker both read it.
            CurrentMoveNormal = -1
            If PreMoveCheck() = True Then
                ToolStripProgressBar1.Visible = True
                Application.DoEvents()
                bgwMove.RunWorkerAsync()
            End If
        End If
        If Data.DeafaultMoveType = 2 Then
            CurrentMoveNormal = 0
            If PreMoveCheck() = True Then
                ToolStripProgressBar1.Visible = True
                Application.DoEvents()
                bgwMove.RunWorkerAsync()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same steps as btnMove_Click, with a normal move chosen from the menu.
    ''' </summary>
    Private Sub ToolStripMoveNormal_Click(sender As Object, e As EventArgs) Handles ToolStripMoveNormal.Click
        CurrentMoveNormal = -1
        If PreMoveCheck() = True Then
            ToolStripProgressBar1.Visible = True
            Application.DoEvents()
            bgwMove.RunWorkerAsync()
        End If
    End Sub

    ''' <summary>
    ''' Same steps as btnMove_Click, with a keep-in-source move chosen from the menu.
    ''' </summary>
    Private Sub ToolStripMoveKeep_Click(sender As Object, e As EventArgs) Handles ToolStripMoveKeep.Click
        CurrentMoveNormal = 0
        If PreMoveCheck() = True Then
            ToolStripProgressBar1.Visible = True
            Application.DoEvents()
            bgwMove.RunWorkerAsync()
        End If
    End Sub

    Private Sub btnBack_Click(sender As Object, e As EventArgs) Handles btnBack.Click
        ' The move-back menu is shifted left by its own width so it opens to the left of the
        ' button. Types 1 and 2 start a normal or keep move back directly.
        If Data.DeafaultBackType = 0 Then ContextMoveBack.Show(Me.Location.X + PanelMiddleButtons.Location.X - ContextMoveBack.Width + 7, Me.Location.Y + PanelMiddleButtons.Location.Y + btnBack.Location.Y + 26)
        If Data.DeafaultBackType = 1 Then
            CurrentMoveNormal = -1
            If PreBackCheck() = True Then
                ToolStripProgressBar1.Visible = True
                Application.DoEvents()
                bgwBack.RunWorkerAsync()
            End If
        End If
        If Data.DeafaultBackType = 2 Then
            CurrentMoveNormal = 0
            If PreBackCheck() = True Then
                ToolStripProgressBar1.Visible = True
                Application.DoEvents()
                bgwBack.RunWorkerAsync()
            End If
        End If
    End Sub

    Private Sub ToolStripMoveBackNormal_Click(sender As Object, e As EventArgs) Handles ToolStripMoveBackNormal.Click
        CurrentMoveNormal = -1
        If PreBackCheck() = True Then
            ToolStripProgressBar1.Visible = True
            Application.DoEvents()
            bgwBack.RunWorkerAsync()
        End If
    End Sub

    Private Sub ToolStripMoveBackKeep_Click(sender As Object, e As EventArgs) Handles ToolStripMoveBackKeep.Click
        CurrentMoveNormal = 0
        If PreBackCheck() = True Then
            ToolStripProgressBar1.Visible = True
            Application.DoEvents()
            bgwBack.RunWorkerAsync()

        End If
    End Sub

    ''' <summary>
    ''' Copies Source to destination and then either deletes Source (Delete), renames it with the
    ''' suffix (Rename), or leaves it when both are False; Delete wins when both are True. An
    ''' existing destination is deleted first, so the copy starts empty. A copy failure touches
    ''' nothing else. A delete or rename failure undoes the copy and sets StopMoving. Returns True
    ''' only when every step succeeded.
    ''' </summary>
    Public Function MoveFolder(Source As String, destination As String, Delete As Boolean, Rename As Boolean) As Boolean
        Dim succes As Boolean = True
        Try
            If My.Computer.FileSystem.DirectoryExists(destination) Then
                LogList.Add(My.Computer.Clock.LocalTime & "     Destination directory exsist. Deleting it...")
                SetAttributes(destination)
                My.Computer.FileSystem.DeleteDirectory(destination, FileIO.DeleteDirectoryOption.DeleteAllContents)
            End If
            LogList.Add(My.Computer.Clock.LocalTime & "     Copying...")
            ' UIOption.AllDialogs shows the Windows progress and error dialogs. Cancelling one of
            ' them throws, which is caught below and counts as a failed copy.
            My.Computer.FileSystem.CopyDirectory(Source, destination, FileIO.UIOption.AllDialogs)

        Catch ex As Exception
            succes = False
            LogList.Add(My.Computer.Clock.LocalTime & "     ERROR: Failed to move: " & ex.Message & ".")
        End Try

        If succes = True Then

            Try
                ' Attributes are cleared before deleting so that read-only files do not stop the
                ' delete.
                If Delete = True Then
                    SetAttributes(Source)
                    LogList.Add(My.Computer.Clock.LocalTime & "     Deleting source...")
                    My.Computer.FileSystem.DeleteDirectory(Source, FileIO.DeleteDirectoryOption.DeleteAllContents)
                ElseIf Rename = True Then
                    LogList.Add(My.Computer.Clock.LocalTime & "     Renaming source...")
                    My.Computer.FileSystem.RenameDirectory(Source, My.Computer.FileSystem.GetName(Source) & "_SymMover")
                End If
            Catch ex As Exception
                LogList.Add(My.Computer.Clock.LocalTime & "     ERROR: Failed to delete source folder: " & ex.Message & ".")
                MessageBox.Show("Failed to delete source folder '" & Source & "'." & vbCrLf & vbCrLf & "The folder will now be moved back.",
                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                StopMoving = True
                ' MoveFolder runs on the worker thread, so the label is updated through Invoke on
                ' the form's thread.
                Invoke(New Action(Sub() lbStatus.Text = StatusPrefix & "Failed to delete source folder '" & My.Computer.FileSystem.GetName(Source) & "'. Moving the folder back.."))
                Application.DoEvents()

                ' The rollback copies the target back over the source path and then deletes the
                ' target. If that fails too, the user is told to restore the folder by hand.
                Try
                    My.Computer.FileSystem.CopyDirectory(destination, Source, FileIO.UIOption.AllDialogs)
                    My.Computer.FileSystem.DeleteDirectory(destination, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Catch RollbackError As Exception
                    LogList.Add(My.Computer.Clock.LocalTime & "     ERROR: Failed to move destination back to source: " & RollbackError.Message & ".")
                    MessageBox.Show("Failed to move destination back to source for '" & My.Computer.FileSystem.GetName(Source) & "'." & vbCrLf & vbCrLf &
                                    "You will have to move it back manually.",
                                "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Try
                succes = False
            End Try
        End If

        Return succes

    End Function

    ''' <summary>
    ''' Creates a junction at Source that points at Destination by running mklink through a batch
    ''' file, then checks that Source is a junction. On failure it copies Destination back to Source,
    ''' deletes Destination, sets StopMoving and returns False.
    ''' </summary>
    Public Function CreateJunction(Source As String, Destination As String) As Boolean
        Dim LinkCommand As String
        ' In a batch file "%" starts variable expansion, so each one is doubled to stay literal.
        ' Example: "C:\50%" is written as "C:\50%%".
        ' chcp 65001 has cmd read the rest of the file as UTF-8, the encoding it is written in, so
        ' no character of a path is lost.
        LinkCommand = "chcp 65001 >nul" & vbCrLf & "MKLINK /J """ & Replace(Source, "%", "%%") & """ """ & Replace(Destination, "%", "%%") & """"

        ' The batch file has a fixed name in the temp folder. Both checks refuse to start while
        ' either worker is busy, and every call comes from a worker, so two calls never share the
        ' file.
        Dim tmpFileName As String = My.Computer.FileSystem.SpecialDirectories.Temp & "\mkMovertempfile.bat"
        If My.Computer.FileSystem.FileExists(tmpFileName) Then My.Computer.FileSystem.DeleteFile(tmpFileName)
        ' The file is written as UTF-8 without a byte order mark, which cmd would otherwise read
        ' as part of the first command.
        My.Computer.FileSystem.WriteAllText(tmpFileName, LinkCommand, False, New System.Text.UTF8Encoding(False))
        Dim script As New Process()
        script.StartInfo.FileName = tmpFileName
        script.StartInfo.WorkingDirectory = My.Computer.FileSystem.SpecialDirectories.Temp
        ' The console window of the batch run stays hidden.
        script.StartInfo.WindowStyle = ProcessWindowStyle.Hidden
        script.Start()
        ' The check below is valid only after mklink has finished. The exit code is not read;
        ' success is judged by whether Source is a junction. A folder already there, such as the
        ' part left by a failed copy back, makes mklink fail and is no junction.
        script.WaitForExit()
        script.Dispose()

        ' A junction appears as a directory carrying the ReparsePoint attribute. A missing path,
        ' or a plain folder at Source, counts as failure.
        If My.Computer.FileSystem.DirectoryExists(Source) = False OrElse (My.Computer.FileSystem.GetDirectoryInfo(Source).Attributes And IO.FileAttributes.ReparsePoint) = 0 Then
            LogList.Add(My.Computer.Clock.LocalTime & "     ERROR: Failed to create junction for folder.")

            Dim result As DialogResult = MessageBox.Show("Failed to create junction for folder '" & Source & "' to '" & Destination & "'." & vbCrLf & vbCrLf &
                                                        "The folder will now be moved back",
                                                        "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            StopMoving = True
            ' Like MoveFolder, this runs on the worker thread, so the label is set through Invoke.
            Invoke(New Action(Sub() lbStatus.Text = StatusPrefix & "Failed to create junction for folder '" & My.Computer.FileSystem.GetName(Source) & "'. Moving the folder back to source.."))
            Application.DoEvents()

            ' The copy back recreates the folder at Source and removes Destination, so after a
            ' False return the folder should be at its source again.
            Try
                My.Computer.FileSystem.CopyDirectory(Destination, Source, FileIO.UIOption.AllDialogs)
                My.Computer.FileSystem.DeleteDirectory(Destination, FileIO.DeleteDirectoryOption.DeleteAllContents)
            Catch
                LogList.Add(My.Computer.Clock.LocalTime & "     ERROR: Failed to move destination back to source:.")
                MessageBox.Show("Failed to move destination back to source for '" & My.Computer.FileSystem.GetName(Source) & "'." & vbCrLf & vbCrLf &
                                "You will have to movi it back manually.",
                            "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
            Return False
        Else
            Return True
        End If


    End Function

    ''' <summary>
    ''' Deletes the directory entry at the given path. Both workers pass the source path, which
    ''' holds the junction after a move. Exceptions go to the caller, which marks the folder as
    ''' failed.
    ''' </summary>
    Public Sub RemoveJunction(Directory As String)
        My.Computer.FileSystem.DeleteDirectory(Directory, FileIO.DeleteDirectoryOption.DeleteAllContents)
    End Sub

    ''' <summary>
    ''' Recursively resets attributes so that DeleteDirectory is not stopped by flags such as
    ''' read-only: files get Normal and subfolders get plain Directory. A failure on a single entry
    ''' is ignored. The starting folder's own attributes are left as they are.
    ''' </summary>
    Public Sub SetAttributes(directory As String)

        For Each filename As String In My.Computer.FileSystem.GetFiles(directory)

            Try
                My.Computer.FileSystem.GetFileInfo(filename).Attributes = IO.FileAttributes.Normal


            Catch ex As Exception

            End Try
        Next
        For Each directoryname As String In My.Computer.FileSystem.GetDirectories(directory)
            Try
                My.Computer.FileSystem.GetFileInfo(directoryname).Attributes = IO.FileAttributes.Directory
            Catch ex As Exception

            End Try
            Call SetAttributes(directoryname)
        Next

    End Sub

    Private Sub btnExit_Click(sender As Object, e As EventArgs) Handles btnExit.Click
        Me.Close()
    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        Settings.Show()

    End Sub

    Private Sub Button1_Click(sender As Object, e As EventArgs)
        Add.Show()
    End Sub

    ''' <summary>
    ''' Click handler for the picture-box checkbox on each folder row. The control name is chkbox
    ''' followed by the folder ID, so Substring(6) skips the six-letter prefix; chkbox17 gives ID
    ''' 17. That ID is then looked up in FolderID to find the list position.
    ''' </summary>
    Public Sub Checkbutton_click(sender As Object, e As Object)
        Dim ID As Integer = sender.name.ToString.Substring(6)
        Dim i As Integer = 0
        For a As Integer = 0 To PanelList.FolderID.Count - 1
            If ID = PanelList.FolderID(a) Then
                i = a
            End If
        Next

        ' The new image follows the view setting of the panel the folder shows in:
        ' destination-side statuses use DestinationView and all others use SourceView. View 0 uses
        ' checkbox_full_2 and checkbox_empty, and view 1 uses the _3 images.
        If PanelList.FolderChecked(i) = True Then
            PanelList.FolderChecked(i) = False
            If PanelList.FolderStatus(i) = "Moved to destination" Or PanelList.FolderStatus(i) = "Moving back.." Or PanelList.FolderStatus(i) = "Failed to move back!" Then
                If Data.DestinationView = 0 Then sender.Image = My.Resources.checkbox_empty
                If Data.DestinationView = 1 Then sender.Image = My.Resources.checkbox_empty_3
            Else
                If Data.SourceView = 0 Then sender.Image = My.Resources.checkbox_empty
                If Data.SourceView = 1 Then sender.Image = My.Resources.checkbox_empty_3
            End If


        Else
            PanelList.FolderChecked(i) = True
            If PanelList.FolderStatus(i) = "Moved to destination" Or PanelList.FolderStatus(i) = "Moving back.." Or PanelList.FolderStatus(i) = "Failed to move back!" Then
                If Data.DestinationView = 0 Then sender.Image = My.Resources.checkbox_full_2
                If Data.DestinationView = 1 Then sender.Image = My.Resources.checkbox_full_3
            Else
                If Data.SourceView = 0 Then sender.Image = My.Resources.checkbox_full_2
                If Data.SourceView = 1 Then sender.Image = My.Resources.checkbox_full_3
            End If

        End If
        ' Free space is recalculated after every change of ticks made in this form.
        DirSize.CalculateFreeSpace()

    End Sub

    ''' <summary>
    ''' Scrolls whichever folder panel the mouse is over. Subtracting the form location from the
    ''' screen position gives a form-relative point, which is tested against the panel bounds. Each
    ''' step is Delta / 1.5, so a notch of 120 moves 80, and a positive Delta (wheel up) lowers the
    ''' scroll value.
    ''' </summary>
    Private Sub form_MouseWheel(sender As Object, e As MouseEventArgs) Handles Me.MouseWheel
        If MousePosition.X - Me.Location.X > PanelFolderListSource.Location.X And
            MousePosition.X - Me.Location.X < PanelFolderListSource.Location.X + PanelFolderListSource.Size.Width Then

            If MousePosition.Y - Me.Location.Y > PanelFolderListSource.Location.Y And
                MousePosition.Y - Me.Location.Y < PanelFolderListSource.Location.Y + PanelFolderListSource.Size.Height Then
                ' The sign is read from the first character of Delta's text. Scrolling up past the
                ' top snaps to Minimum, while scrolling down past Maximum is ignored and leaves
                ' the value unchanged.
                If e.Delta.ToString.Substring(0, 1) <> "-" Then
                    If PanelFolderListSource.VerticalScroll.Value - (e.Delta / 1.5) >= PanelFolderListSource.VerticalScroll.Minimum And
                        PanelFolderListSource.VerticalScroll.Value - (e.Delta / 1.5) <= PanelFolderListSource.VerticalScroll.Maximum Then
                        PanelFolderListSource.VerticalScroll.Value = PanelFolderListSource.VerticalScroll.Value - (e.Delta / 1.5)
                    Else
                        PanelFolderListSource.VerticalScroll.Value = PanelFolderListSource.VerticalScroll.Minimum
                    End If
                Else
                    If PanelFolderListSource.VerticalScroll.Value - (e.Delta / 1.5) >= PanelFolderListSource.VerticalScroll.Minimum And
                        PanelFolderListSource.VerticalScroll.Value - (e.Delta / 1.5) <= PanelFolderListSource.VerticalScroll.Maximum Then
                        PanelFolderListSource.VerticalScroll.Value = PanelFolderListSource.VerticalScroll.Value - (e.Delta / 1.5)
                    End If

                End If
            End If
        End If
        ' The same test and scroll rules apply to the destination panel.
        If MousePosition.X - Me.Location.X > PanelFolderListDestination.Location.X And
            MousePosition.X - Me.Location.X < PanelFolderListDestination.Location.X + PanelFolderListDestination.Size.Width Then
            If MousePosition.Y - Me.Location.Y > PanelFolderListDestination.Location.Y And
                MousePosition.Y - Me.Location.Y < PanelFolderListDestination.Location.Y + PanelFolderListDestination.Size.Height Then
                If e.Delta.ToString.Substring(0, 1) <> "-" Then
                    If PanelFolderListDestination.VerticalScroll.Value - (e.Delta / 1.5) >= PanelFolderListDestination.VerticalScroll.Minimum And
                        PanelFolderListDestination.VerticalScroll.Value - (e.Delta / 1.5) <= PanelFolderListDestination.VerticalScroll.Maximum Then
                        PanelFolderListDestination.VerticalScroll.Value = PanelFolderListDestination.VerticalScroll.Value - (e.Delta / 1.5)
                    Else
                        PanelFolderListDestination.VerticalScroll.Value = PanelFolderListDestination.VerticalScroll.Minimum
                    End If
                Else
                    If PanelFolderListDestination.VerticalScroll.Value - (e.Delta / 1.5) >= PanelFolderListDestination.VerticalScroll.Minimum And
                        PanelFolderListDestination.VerticalScroll.Value - (e.Delta / 1.5) <= PanelFolderListDestination.VerticalScroll.Maximum Then
                        PanelFolderListDestination.VerticalScroll.Value = PanelFolderListDestination.VerticalScroll.Value - (e.Delta / 1.5)
                    End If

                End If
            End If
        End If
    End Sub


    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        Add.Show()
    End Sub

    ''' <summary>
    ''' Lays the form out in two halves around the middle buttons. For a width of 1000, BasicWidth
    ''' is 500: both lists become 462 wide, the middle panel sits at x 471 and the destination side
    ''' starts at x 521. Resize events before the form is created are neither handled nor counted.
    ''' </summary>
    Private Sub Main_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If Me.Created = True Then
            Dim BasicWidth As Decimal = Me.Width / 2

            PanelMiddleButtons.Location = New Point(BasicWidth - 29, 30)

            PanelFolderListDestination.Width = BasicWidth - 38
            PanellbDestination.Width = BasicWidth - 38
            PanelFolderListSource.Width = BasicWidth - 38
            PanellbSource.Width = BasicWidth - 38

            PanelFolderListDestination.Location = New Point(BasicWidth + 21, 28)
            PanellbDestination.Location = New Point(BasicWidth + 21, 0)
            ' The drive list holds floor(width / 271) columns, and LastColumn is the index of the
            ' last one. A width of 820 gives 3.02, so 3 columns and index 2. The list is rebuilt
            ' only when that index changes, and only from the fifth counted resize on.
            If NumberOfResizes > 3 Then
                Dim LastColumn As Decimal = PanelDriveList.Width / 271
                LastColumn = Math.Floor(LastColumn)
                LastColumn = LastColumn - 1
                If LastColumn <> DirSize.LastDriveColumn Then
                    DirSize.RefreshList()
                End If


            End If
            NumberOfResizes += 1
        End If
    End Sub

    ''' <summary>
    ''' Select-all toggle for the source side. If any source-side folder is unticked, all of them
    ''' are ticked; otherwise all are unticked. Each image is found through the nested FolderPanel,
    ''' CheckBoxBackPanel and chkbox controls, each named with the folder ID, so PanelList must
    ''' build its rows with these names.
    ''' </summary>
    Private Sub btnSourceSelect_Click(sender As Object, e As EventArgs) Handles btnSourceSelect.Click
        Dim CheckedAll As Boolean = False
        For i As Integer = 0 To PanelList.FolderID.Count - 1

            If PanelList.FolderStatus(i) = "Pending" Or
                PanelList.FolderStatus(i) = "Failed to move!" Or
                PanelList.FolderStatus(i) = "Source does not exsist!" Or
                PanelList.FolderStatus(i) = "Destination does not exsist!" Or
                PanelList.FolderStatus(i) = "Destination same as Source!" Then
                If PanelList.FolderChecked(i) = False Then
                    CheckedAll = True
                End If

            End If
        Next

        If CheckedAll = True Then
            For i As Integer = 0 To PanelList.FolderID.Count - 1

                If PanelList.FolderStatus(i) = "Pending" Or
                    PanelList.FolderStatus(i) = "Failed to move!" Or
                    PanelList.FolderStatus(i) = "Source does not exsist!" Or
                    PanelList.FolderStatus(i) = "Destination does not exsist!" Or
                    PanelList.FolderStatus(i) = "Destination same as Source!" Then
                    PanelList.FolderChecked(i) = True
                    If Data.SourceView = 0 Then DirectCast(PanelFolderListSource.Controls("FolderPanel" & PanelList.FolderID(i)).Controls("CheckBoxBackPanel" & PanelList.FolderID(i)).Controls("chkbox" & PanelList.FolderID(i)), System.Windows.Forms.PictureBox).Image = My.Resources.checkbox_full_2
                    If Data.SourceView = 1 Then DirectCast(PanelFolderListSource.Controls("FolderPanel" & PanelList.FolderID(i)).Controls("CheckBoxBackPanel" & PanelList.FolderID(i)).Controls("chkbox" & PanelList.FolderID(i)), System.Windows.Forms.PictureBox).Image = My.Resources.checkbox_full_3
                End If
            Next
        Else
            For i As Integer = 0 To PanelList.FolderID.Count - 1

                If PanelList.FolderStatus(i) = "Pending" Or
                    PanelList.FolderStatus(i) = "Failed to move!" Or
                    PanelList.FolderStatus(i) = "Source does not exsist!" Or
                    PanelList.FolderStatus(i) = "Destination does not exsist!" Or
                    PanelList.FolderStatus(i) = "Destination same as Source!" Then
                    PanelList.FolderChecked(i) = False
                    If Data.SourceView = 0 Then DirectCast(PanelFolderListSource.Controls("FolderPanel" & PanelList.FolderID(i)).Controls("CheckBoxBackPanel" & PanelList.FolderID(i)).Controls("chkbox" & PanelList.FolderID(i)), System.Windows.Forms.PictureBox).Image = My.Resources.checkbox_empty
                    If Data.SourceView = 1 Then DirectCast(PanelFolderListSource.Controls("FolderPanel" & PanelList.FolderID(i)).Controls("CheckBoxBackPanel" & PanelList.FolderID(i)).Controls("chkbox" & PanelList.FolderID(i)), System.Windows.Forms.PictureBox).Image = My.Resources.checkbox_empty_3
                End If
            Next

        End If
        DirSize.CalculateFreeSpace()

    End Sub

    ''' <summary>
    ''' Same toggle for the destination side, which here covers only folders whose status is Moved
    ''' to destination. Folders that are moving back or failed to move back are left alone.
    ''' </summary>
    Private Sub btnDestinationSelect_Click(sender As Object, e As EventArgs) Handles btnDestinationSelect.Click
        Dim CheckedAll As Boolean = False
        For i As Integer = 0 To PanelList.FolderID.Count - 1

            If PanelList.FolderStatus(i) = "Moved to destination" Then
                If PanelList.FolderChecked(i) = False Then
                    CheckedAll = True
                End If

            End If
        Next


        If CheckedAll = True Then
            For i As Integer = 0 To PanelList.FolderID.Count - 1

                If PanelList.FolderStatus(i) = "Moved to destination" Then
                    PanelList.FolderChecked(i) = True
                    If Data.DestinationView = 0 Then DirectCast(PanelFolderListDestination.Controls("FolderPanel" & PanelList.FolderID(i)).Controls("CheckBoxBackPanel" & PanelList.FolderID(i)).Controls("chkbox" & PanelList.FolderID(i)), System.Windows.Forms.PictureBox).Image = My.Resources.checkbox_full_2
                    If Data.DestinationView = 1 Then DirectCast(PanelFolderListDestination.Controls("FolderPanel" & PanelList.FolderID(i)).Controls("CheckBoxBackPanel" & PanelList.FolderID(i)).Controls("chkbox" & PanelList.FolderID(i)), System.Windows.Forms.PictureBox).Image = My.Resources.checkbox_full_3
                End If
            Next
        Else
            For i As Integer = 0 To PanelList.FolderID.Count - 1

                If PanelList.FolderStatus(i) = "Moved to destination" Then
                    PanelList.FolderChecked(i) = False
                    If Data.DestinationView = 0 Then DirectCast(PanelFolderListDestination.Controls("FolderPanel" & PanelList.FolderID(i)).Controls("CheckBoxBackPanel" & PanelList.FolderID(i)).Controls("chkbox" & PanelList.FolderID(i)), System.Windows.Forms.PictureBox).Image = My.Resources.checkbox_empty
                    If Data.DestinationView = 1 Then DirectCast(PanelFolderListDestination.Controls("FolderPanel" & PanelList.FolderID(i)).Controls("CheckBoxBackPanel" & PanelList.FolderID(i)).Controls("chkbox" & PanelList.FolderID(i)), System.Windows.Forms.PictureBox).Image = My.Resources.checkbox_empty_3
                End If
            Next
        End If
        DirSize.CalculateFreeSpace()
    End Sub

    Private Sub btnHelp_Click(sender As Object, e As EventArgs) Handles btnHelp.Click
        Process.Start("http:\\www.vendor.example\symmover_help.php")
    End Sub

    ''' <summary>
    ''' The change-destination form opens only when at least one ticked folder is on the source
    ''' side; otherwise the click does nothing.
    ''' </summary>
    Private Sub btnChangeDestination_Click(sender As Object, e As EventArgs) Handles btnChangeDestination.Click
        Dim NumberTo As Integer = 0
        For i = 0 To PanelList.FolderChecked.Count - 1
            If PanelList.FolderChecked(i) = True And (PanelList.FolderStatus(i) = "Pending" Or
                                                       PanelList.FolderStatus(i) = "Failed to move!" Or
                                                       PanelList.FolderStatus(i) = "Source does not exsist!" Or
                                                       PanelList.FolderStatus(i) = "Destination does not exsist!" Or
                                                       PanelList.FolderStatus(i) = "Destination same as Source!") Then
                NumberTo += 1
            End If

        Next
        If NumberTo > 0 Then
            ChangeDestination.Show()

        End If
    End Sub

    ''' <summary>
    ''' bgwUpdate runs SoftwareUpdate.DownloadLatestVersion on the worker thread.
    ''' InstallLatestVersion follows on the UI thread in RunWorkerCompleted, after the download call
    ''' has returned.
    ''' </summary>
    Private Sub bgwUpdate_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwUpdate.DoWork
        SoftwareUpdate.DownloadLatestVersion()

    End Sub

    Private Sub bgwUpdate_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwUpdate.RunWorkerCompleted
        SoftwareUpdate.InstallLatestVersion()
    End Sub

    ''' <summary>
    ''' The check runs on the worker thread. Its result, SoftwareUpdate.UpdateNow, is read on the UI
    ''' thread once the check has finished.
    ''' </summary>
    Private Sub bgwUpdateCheck_DoWork(sender As Object, e As DoWorkEventArgs) Handles bgwUpdateCheck.DoWork
        SoftwareUpdate.CheckForUpdate()
    End Sub

    Private Sub bgwUpdateCheck_RunWorkerCompleted(sender As Object, e As RunWorkerCompletedEventArgs) Handles bgwUpdateCheck.RunWorkerCompleted
        If SoftwareUpdate.UpdateNow = True Then
            SoftwareUpdate.GetLatestVersion()
        End If

    End Sub


    ''' <summary>
    ''' The sort and view menus open below their buttons, at screen coordinates built from the form,
    ''' header panel and button positions plus fixed offsets of 9 and 53.
    ''' </summary>
    Private Sub btnSourceSort_Click(sender As Object, e As EventArgs) Handles btnSourceSort.Click
        ContextSourceSort.Show(Me.Location.X + PanellbSource.Location.X + btnSourceSort.Location.X + 9, Me.Location.Y + PanellbSource.Location.Y + btnSourceSort.Location.Y + 53)

    End Sub

    Private Sub btnDestinationSort_Click(sender As Object, e As EventArgs) Handles btnDestinationSort.Click
        ContextDestinationSort.Show(Me.Location.X + PanellbDestination.Location.X + btnDestinationSort.Location.X + 9, Me.Location.Y + PanellbDestination.Location.Y + btnDestinationSort.Location.Y + 53)
    End Sub

    Private Sub btnSourceView_Click(sender As Object, e As EventArgs) Handles btnSourceView.Click
        ContextSourceView.Show(Me.Location.X + PanellbSource.Location.X + btnSourceView.Location.X + 9, Me.Location.Y + PanellbSource.Location.Y + btnSourceView.Location.Y + 53)


    End Sub
    Private Sub btnDestinationView_Click(sender As Object, e As EventArgs) Handles btnDestinationView.Click
        ContextDestinationView.Show(Me.Location.X + PanellbDestination.Location.X + btnDestinationView.Location.X + 9, Me.Location.Y + PanellbDestination.Location.Y + btnDestinationView.Location.Y + 53)
    End Sub


    ''' <summary>
    ''' The direction items only change the ascending flag and leave the chosen field ticked. Any
    ''' other item clears all six field ticks, then the matching item is ticked and its code stored.
    ''' PanelList.RefreshList then redraws the list with the new settings.
    ''' </summary>
    Private Sub ContextSourceSort_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextSourceSort.ItemClicked

        If (e.ClickedItem.Name = "ToolStripSourceSortAscending") Or (e.ClickedItem.Name = "ToolStripSourceSortDescending") Then
            If e.ClickedItem.Name = "ToolStripSourceSortAscending" Then
                Data.SourceSortAscending = True
                ToolStripSourceSortAscending.Checked = True
                ToolStripSourceSortDescending.Checked = False
            Else
                Data.SourceSortAscending = False
                ToolStripSourceSortAscending.Checked = False
                ToolStripSourceSortDescending.Checked = True
            End If
        Else

            ToolStripSourceSortAdded.Checked = False
            ToolStripSourceSortAlpabetic.Checked = False
            ToolStripSourceSortSize.Checked = False
            ToolStripSourceSortStatus.Checked = False
            ToolStripSourceSortSourceDrive.Checked = False
            ToolStripSourceSortDestinationDrive.Checked = False

        End If

        ' Codes 0 to 5 are stored in Data.SourceSort and restored in Main_Load, so both places
        ' must use the same mapping.
        If e.ClickedItem.Name = "ToolStripSourceSortAdded" Then
            ToolStripSourceSortAdded.Checked = True
            Data.SourceSort = 0
        End If
        If e.ClickedItem.Name = "ToolStripSourceSortAlpabetic" Then
            ToolStripSourceSortAlpabetic.Checked = True
            Data.SourceSort = 1
        End If
        If e.ClickedItem.Name = "ToolStripSourceSortSize" Then
            ToolStripSourceSortSize.Checked = True
            Data.SourceSort = 2
        End If
        If e.ClickedItem.Name = "ToolStripSourceSortStatus" Then
            ToolStripSourceSortStatus.Checked = True
            Data.SourceSort = 3
        End If
        If e.ClickedItem.Name = "ToolStripSourceSortSourceDrive" Then
            ToolStripSourceSortSourceDrive.Checked = True
            Data.SourceSort = 4
        End If
        If e.ClickedItem.Name = "ToolStripSourceSortDestinationDrive" Then
            ToolStripSourceSortDestinationDrive.Checked = True
            Data.SourceSort = 5
        End If
        PanelList.RefreshList()
    End Sub


    ''' <summary>
    ''' Same scheme as ContextSourceSort_ItemClicked, for the destination list, writing
    ''' Data.DestinationSort and Data.DestinationSortAscending.
    ''' </summary>
    Private Sub ContextDestinationSort_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextDestinationSort.ItemClicked
        If (e.ClickedItem.Name = "ToolStripDestinationSortAscending") Or (e.ClickedItem.Name = "ToolStripDestinationSortDescending") Then
            If e.ClickedItem.Name = "ToolStripDestinationSortAscending" Then
                Data.DestinationSortAscending = True
                ToolStripDestinationSortAscending.Checked = True
                ToolStripDestinationSortDescending.Checked = False
            Else
                Data.DestinationSortAscending = False
                ToolStripDestinationSortAscending.Checked = False
                ToolStripDestinationSortDescending.Checked = True
            End If
        Else

            ToolStripDestinationSortAdded.Checked = False
            ToolStripDestinationSortAlpabetic.Checked = False
            ToolStripDestinationSortSize.Checked = False
            ToolStripDestinationSortStatus.Checked = False
            ToolStripDestinationSortSourceDrive.Checked = False
            ToolStripDestinationSortDestinationDrive.Checked = False

        End If

        If e.ClickedItem.Name = "ToolStripDestinationSortAdded" Then
            ToolStripDestinationSortAdded.Checked = True
            Data.DestinationSort = 0
        End If
        If e.ClickedItem.Name = "ToolStripDestinationSortAlpabetic" Then
            ToolStripDestinationSortAlpabetic.Checked = True
            Data.DestinationSort = 1
        End If
        If e.ClickedItem.Name = "ToolStripDestinationSortSize" Then
            ToolStripDestinationSortSize.Checked = True
            Data.DestinationSort = 2
        End If
        If e.ClickedItem.Name = "ToolStripDestinationSortStatus" Then
            ToolStripDestinationSortStatus.Checked = True
            Data.DestinationSort = 3
        End If
        If e.ClickedItem.Name = "ToolStripDestinationSortSourceDrive" Then
            ToolStripDestinationSortSourceDrive.Checked = True
            Data.DestinationSort = 4
        End If
        If e.ClickedItem.Name = "ToolStripDestinationSortDestinationDrive" Then
            ToolStripDestinationSortDestinationDrive.Checked = True
            Data.DestinationSort = 5
        End If
        PanelList.RefreshList()

    End Sub

    ''' <summary>
    ''' Both view items are unticked first and then the clicked one is ticked, storing 0 for
    ''' detailed or 1 for simple before the list is redrawn.
    ''' </summary>
    Private Sub ContextSourceView_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextSourceView.ItemClicked
        ToolStripSourceViewDetailed.Checked = False
        ToolStripSourceViewSimple.Checked = False

        If e.ClickedItem.Name = "ToolStripSourceViewDetailed" Then
            Data.SourceView = 0
            ToolStripSourceViewDetailed.Checked = True
        End If
        If e.ClickedItem.Name = "ToolStripSourceViewSimple" Then
            Data.SourceView = 1
            ToolStripSourceViewSimple.Checked = True
        End If
        PanelList.RefreshList()

    End Sub

    ''' <summary>
    ''' Same as ContextSourceView_ItemClicked, for the destination list, stored in
    ''' Data.DestinationView.
    ''' </summary>
    Private Sub ContextDestinationView_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles ContextDestinationView.ItemClicked
        ToolStripDestinationViewDetailed.Checked = False
        ToolStripDestinationViewSimple.Checked = False

        If e.ClickedItem.Name = "ToolStripDestinationViewDetailed" Then
            Data.DestinationView = 0
            ToolStripDestinationViewDetailed.Checked = True
        End If
        If e.ClickedItem.Name = "ToolStripDestinationViewSimple" Then
            Data.DestinationView = 1
            ToolStripDestinationViewSimple.Checked = True
        End If
        PanelList.RefreshList()

    End Sub
End Class
