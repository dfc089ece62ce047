''' <summary>
''' Estimates how the checked folders in PanelList will change the free space on each drive they
''' touch, then draws one summary tile per drive inside Main.PanelDriveList. CalculateFreeSpace
''' collects the drive roots and sums each folder's size into a per-drive balance in megabytes. It
''' then reads the real capacity of those drives, fills DrivesArray and LastDriveIndex, and calls
''' RefreshList. RefreshList only reads those two shared values, so it shows current data only after
''' CalculateFreeSpace has filled them. SizeinMB and SizeinGB format megabyte counts for the tiles,
''' and SizeinLong with the recursive DirectorySize measures a folder tree in megabytes.
''' </summary>
Module DirSize
    ''' <summary>
    ''' Highest row index of DrivesArray; RefreshList loops from 0 up to this value.
    ''' </summary>
    Public LastDriveIndex As Integer
    ''' <summary>
    ''' Highest zero-based column index that fits across the drive list, recomputed from the panel
    ''' width on every RefreshList.
    ''' </summary>
    Public LastDriveColumn As Decimal
    ''' <summary>
    ''' One row per drive with nine string columns, described where CalculateFreeSpace fills them;
    ''' this starting array is replaced by the ReDim in CalculateFreeSpace.
    ''' </summary>
    Public DrivesArray(,) As String = New String(1, 1) {}
    ''' <summary>
    ''' The Double quotient is converted to Long on return, so the result is whole megabytes,
    ''' rounded rather than truncated; an unreadable tree counts as 0.
    ''' </summary>
    Public Function SizeinLong(ByVal Directory As String) As Long
        ' 1,048,576 bytes = 1 mb
        Return DirectorySize(New IO.DirectoryInfo(Directory), True) / 1048576
    End Function
    Public Function SizeinMB(ByVal LongSize As Long) As String
        Dim ByteSizeDec As Decimal
        Dim ByteSizeString As String

        ByteSizeDec = New Decimal(LongSize)

        ' Works on the absolute value so the digit grouping below never has to handle a minus
        ' sign; the sign is added back afterwards.
        ByteSizeString = Math.Round(Math.Abs(ByteSizeDec), 0, MidpointRounding.AwayFromZero)
        ' Groups digits in threes with spaces, e.g. 1234567 becomes "1 234 567" and 4500 becomes
        ' "4 500". Only two separators are ever inserted, so 1234567890 becomes "1234 567 890".
        If ByteSizeString.Length > 3 Then
            If ByteSizeString.Length > 6 Then
                ByteSizeString = ByteSizeString.Substring(0, ByteSizeString.Length - 6) & " " &
                                 ByteSizeString.Substring(ByteSizeString.Length - 6, 3) & " " &
                                 ByteSizeString.Substring(ByteSizeString.Length - 3, 3)
            Else
                ByteSizeString = ByteSizeString.Substring(0, ByteSizeString.Length - 3) & " " & ByteSizeString.Substring(ByteSizeString.Length - 3, 3)
            End If
        End If
        ' Tests the original argument because the string was built from the absolute value, e.g.
        ' -2500 gives "-2 500 MB".
        If LongSize < 0 Then ByteSizeString = "-" & ByteSizeString
        ByteSizeString = ByteSizeString & " MB"
        Return ByteSizeString
    End Function
    Public Function SizeinGB(ByVal LongSize As Long) As String
        Dim ByteSizeDec As Decimal
        Dim ByteSizeString As String

        ByteSizeDec = New Decimal(LongSize)
        ByteSizeDec = Math.Round(ByteSizeDec, 0, MidpointRounding.AwayFromZero)
        ' Treats the argument as megabytes, so 1536 becomes 1.5 and is shown as "1.5 GB" after
        ' rounding to two decimals.
        ByteSizeDec = ByteSizeDec / 1024
        ByteSizeString = Math.Round(ByteSizeDec, 2, MidpointRounding.AwayFromZero)
        ByteSizeString = ByteSizeString & " GB"
        Return ByteSizeString
    End Function

    ''' <summary>
    ''' Recurses through every subdirectory and returns the total bytes of all files. Each level has
    ''' its own Try, so a subdirectory that cannot be read adds 0 while its siblings are still
    ''' counted.
    ''' </summary>
    Function DirectorySize(ByVal dInfo As IO.DirectoryInfo,
                           ByVal includeSubDir As Boolean) As Long
        Try
            ' Enumerate all the files
            Dim totalSize = dInfo.EnumerateFiles _
               .Sum(Function(file) file.Length)

            ' If Including subdirectories, enumerate them and sum
            ' Sum up all sub-directories sizes by calling this
            ' recursively
            If includeSubDir Then
                ' Each recursive call returns a Long, so the whole tree is summed without a
                ' separate stack or list.
                totalSize += dInfo.EnumerateDirectories _
                .Sum(Function(dir) DirectorySize(dir, True))
            End If
            Return totalSize

        Catch ex As Exception
            ' Any failure while enumerating this directory (for example access denied) makes the
            ' whole directory, including files already summed, count as 0.
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Builds the per-drive balance where a positive number means the drive gains free space and a
    ''' negative number means it loses space, then hands the result to RefreshList.
    ''' </summary>
    Public Sub CalculateFreeSpace()

        Dim LastDrive As String = ""
        Dim DriveList As New List(Of String)
        'Get list of drives needed to be checked
        For I = 0 To PanelList.FolderSourcePath.Count - 1
            ' The first two characters are taken as the drive letter, so "D:\Games" gives the root
            ' "D:\", the same form the drive names are compared with later.
            LastDrive = PanelList.FolderSourcePath.Item(I).Substring(0, 2) & "\"
            ' Folders marked "del" and roots that do not exist are skipped, and Contains keeps
            ' each root once however many folders use it.
            If Not DriveList.Contains(LastDrive) And PanelList.FolderStatus.Item(I) <> "del" And My.Computer.FileSystem.DirectoryExists(LastDrive) Then
                DriveList.Add(LastDrive)
            End If
            LastDrive = PanelList.FolderDestinationPath.Item(I).Substring(0, 2) & "\"
            If Not DriveList.Contains(LastDrive) And PanelList.FolderStatus.Item(I) <> "del" And My.Computer.FileSystem.DirectoryExists(LastDrive) Then
                DriveList.Add(LastDrive)
            End If
        Next
        ' Sorting fixes the tile order alphabetically by drive letter; DrivesArray rows keep this
        ' same order.
        DriveList.Sort()
        ' RefreshList loops from 0 to this, so no drives gives -1 and draws nothing.
        LastDriveIndex = DriveList.Count - 1
        'Setup the  array to calculate needed space on drives. 
        Dim BilancDrivesArray(DriveList.Count - 1, 1) As String
        For I = 0 To DriveList.Count - 1
            ' Column 0 holds the root and column 1 the running balance, which starts empty and is
            ' accumulated as a number through string conversion.
            BilancDrivesArray(I, 0) = DriveList.Item(I)
        Next

        'Move through all items to get data for summary
        For I = 0 To PanelList.FolderID.Count - 1

            ' Only checked folders affect the balance; unchecked ones still contributed their
            ' drives to the list above.
            If PanelList.FolderChecked.Item(I) Then
                'This folder will use up space on the master disk.
                If PanelList.FolderStatus.Item(I) = "Pending" Or PanelList.FolderStatus.Item(I) = "Failed to move!" Then
                    LastDrive = PanelList.FolderSourcePath.Item(I).Substring(0, 2) & "\"
                    For J = 0 To DriveList.Count - 1
                        If LastDrive = BilancDrivesArray(J, 0) Then
                            ' Sizes are used as megabytes, matching the MB free-space figures they
                            ' are later added to. E.g. a 500 MB pending folder from C: to D: gives
                            ' C: +500.
                            BilancDrivesArray(J, 1) = BilancDrivesArray(J, 1) + CInt(PanelList.FolderSize.Item(I))
                        End If
                    Next
                    ' When the folder already exists at both places, the other drive's space is
                    ' treated as already used, so only the source side changes.
                    If Not PanelList.FolderExsistsBothPlaces.Item(I) Then
                        LastDrive = PanelList.FolderDestinationPath.Item(I).Substring(0, 2) & "\"
                        For J = 0 To DriveList.Count - 1
                            If LastDrive = BilancDrivesArray(J, 0) Then
                                ' Continuing the example, D: gets -500 unless the folder is
                                ' already there.
                                BilancDrivesArray(J, 1) = BilancDrivesArray(J, 1) - CInt(PanelList.FolderSize.Item(I))
                            End If
                        Next
                    End If
                End If
                ' Moved folders run the opposite way: their source drive loses the size (unless
                ' the folder exists in both places) and their destination drive gains it.
                If PanelList.FolderStatus.Item(I) = "Moved to destination" Then
                    'This folder frees up space on master disk, but increase usage on slave disk if folder does not 
                    If Not PanelList.FolderExsistsBothPlaces.Item(I) Then
                        LastDrive = PanelList.FolderSourcePath.Item(I).Substring(0, 2) & "\"
                        For J = 0 To DriveList.Count - 1
                            If LastDrive = BilancDrivesArray(J, 0) Then
                                BilancDrivesArray(J, 1) = BilancDrivesArray(J, 1) - CInt(PanelList.FolderSize.Item(I))
                            End If
                        Next
                    End If
                    LastDrive = PanelList.FolderDestinationPath.Item(I).Substring(0, 2) & "\"
                    For J = 0 To DriveList.Count - 1
                        If LastDrive = BilancDrivesArray(J, 0) Then
                            BilancDrivesArray(J, 1) = BilancDrivesArray(J, 1) + CInt(PanelList.FolderSize.Item(I))
                        End If
                    Next

                End If

            End If

        Next


        'Get data from each drive on system to see how much free space there is, then fetch data from Balance drives array. 

        Dim Drive As IO.DriveInfo
        ' Rebuilds the shared array with exactly one row per listed drive; the nine columns are
        ' described below.
        ReDim DrivesArray(DriveList.Count - 1, 8)
        Dim DriveTotalSpace As Integer = 0
        Dim DriveFreeSpace As Integer = 0
        For I = 0 To DriveList.Count - 1
            ' Rows are matched to real drives by name, case-insensitively, so "c:\" and "C:\" are
            ' treated as the same root.
            For Each Drive In My.Computer.FileSystem.Drives
                If Drive.Name.Equals(BilancDrivesArray(I, 0), StringComparison.OrdinalIgnoreCase) Then
                    ' Capacity and free space are converted to whole megabytes to match the
                    ' balance units.
                    DriveTotalSpace = Drive.TotalSize / 1048576
                    DriveFreeSpace = Drive.TotalFreeSpace / 1048576
                    '[0]=Drive Letter (2 signs C:), [1]=Drive Name (fetched or Local Disk), [2]=Change needed on drive, 
                    '[3]=Expected change in MB, [4]=Drive free space Final, [5]=Drive free space Final in GB or MB, 
                    '[6]=Filling unchanged space of bar, [7]=Breaking space (from change), [8]=Added space (from change)
                    DrivesArray(I, 0) = Drive.Name.Substring(0, 2)
                    DrivesArray(I, 1) = Drive.VolumeLabel
                    ' Drives without a volume label are shown as "Local Disk".
                    If DrivesArray(I, 1) = "" Then DrivesArray(I, 1) = "Local Disk"
                    DrivesArray(I, 2) = BilancDrivesArray(I, 1)
                    DrivesArray(I, 3) = SizeinMB(DrivesArray(I, 2))
                    ' Projected free space after the change, e.g. 25000 free plus a balance of
                    ' -500 gives 24500, shown as "24 500 MB".
                    DrivesArray(I, 4) = DriveFreeSpace + DrivesArray(I, 2)
                    If Data.DisplayInGB = True Then
                        DrivesArray(I, 5) = SizeinGB(DrivesArray(I, 4))
                    Else
                        DrivesArray(I, 5) = SizeinMB(DrivesArray(I, 4))
                    End If

                    'The progress bar is 187 pixels wide, beginning is 0. 

                    DrivesArray(I, 6) = Math.Round(187 - (187 * (DriveFreeSpace / DriveTotalSpace)), 0, MidpointRounding.AwayFromZero)
                    If DrivesArray(I, 2) > 0 Then
                        ' The green width scales the gain to the same 187 pixels, e.g. 500 of
                        ' 100000 gives 0.935, which rounds to 1.
                        DrivesArray(I, 8) = Math.Round(187 * (DrivesArray(I, 2) / DriveTotalSpace), 0, MidpointRounding.AwayFromZero)
                        ' Any nonzero change gets at least one pixel so it stays visible.
                        If DrivesArray(I, 2) <> 0 And DrivesArray(I, 8) < 1 Then DrivesArray(I, 8) = 1
                    Else
                        ' Column 7 gets the red width for losses; a zero balance also lands here
                        ' but keeps width 0 because of the nonzero check below.
                        DrivesArray(I, 7) = Math.Round(-187 * (DrivesArray(I, 2) / DriveTotalSpace), 0, MidpointRounding.AwayFromZero)
                        If DrivesArray(I, 2) <> 0 And DrivesArray(I, 7) < 1 Then DrivesArray(I, 7) = 1
                    End If

                End If
            Next
        Next

        ' Redraws the tiles immediately from the freshly filled DrivesArray.
        RefreshList()
    End Sub
    ''' <summary>
    ''' Reads DrivesArray and LastDriveIndex as last filled by CalculateFreeSpace.
    ''' </summary>
    Public Sub RefreshList()
        'Number of drives in a row depends on the width of the drive list.
        LastDriveColumn = Main.PanelDriveList.Width / 271
        LastDriveColumn = Math.Floor(LastDriveColumn)
        LastDriveColumn = LastDriveColumn - 1

        For Each DriveObj In Main.PanelDriveList.Controls
            ' Existing tiles are only marked here and disposed after the new ones are added, so
            ' the list is never empty while rebuilding.
            DriveObj.Tag = "Del"
        Next
        Dim DiskDrive As PictureBox
        Dim DiskLetter As Label
        Dim PanelDrive As Panel
        Dim PanelDriveBar As Panel
        Dim PanelDriveBackBar As Panel
        Dim PanelDriveBarBreaked As Panel
        Dim PanelDriveBarAdded As Panel
        Dim SizeLabel As Label
        Dim ChangeLabel As Label
        Dim LoopCounter As Integer
        Dim DrivePositionThisColX As Integer = 0
        Dim DrivePositionThisRowY As Integer = 0
        Dim DrivePositionRowCounter As Integer = 0
        ' Starts at -1 so the first drive lands in column 0.
        Dim DrivePositionColCounter As Integer = -1

        'create panel for each drive found.

        For I = 0 To LastDriveIndex
            ' Wraps to column 0 on the next row once the last column that fits has been used.
            If DrivePositionColCounter < LastDriveColumn Then
                DrivePositionColCounter = DrivePositionColCounter + 1
            Else
                DrivePositionColCounter = 0
                DrivePositionRowCounter = DrivePositionRowCounter + 1
            End If
            If DrivePositionColCounter = 0 Then
                DrivePositionThisColX = 10
            Else
                DrivePositionThisColX = DrivePositionColCounter * 268 + 10
            End If

            ' Each row is 56 pixels high, just above the 54-pixel tile height.
            DrivePositionThisRowY = DrivePositionRowCounter * 56
            'Base panel
            PanelDrive = New Panel
            PanelDrive.Location = New Point(DrivePositionThisColX, DrivePositionThisRowY)
            PanelDrive.Name = "DrivePanel" & DrivesArray(I, 0)
            PanelDrive.Size = New Size(248, 54)
            'Drive icon
            DiskDrive = New PictureBox
            DiskDrive.Name = "DriveIcon" & DrivesArray(I, 0)
            DiskDrive.Location = New Point(3, 3)
            DiskDrive.Size = New Size(48, 48)
            DiskDrive.Image = My.Resources.Hard_Disk_48x48
            DiskDrive.BackColor = Color.Transparent
            'Drive name
            DiskLetter = New Label
            DiskLetter.Name = "DriveName" & DrivesArray(I, 0)
            DiskLetter.Location = New Point(54, 4)
            DiskLetter.Size = New Size(187, 20)
            DiskLetter.Text = DrivesArray(I, 1) & " (" & DrivesArray(I, 0) & ")"
            DiskLetter.BackColor = Color.Transparent
            'Drive Progress base
            PanelDriveBackBar = New Panel
            PanelDriveBackBar.Name = "DriveBack" & DrivesArray(I, 0)
            PanelDriveBackBar.Location = New Point(57, 20)
            PanelDriveBackBar.Size = New Size(189, 13)
            PanelDriveBackBar.BackgroundImage = My.Resources.progress_back
            'Drive current position
            PanelDriveBar = New Panel
            PanelDriveBar.Name = "DriveBlue" & DrivesArray(I, 0)
            PanelDriveBar.Location = New Point(1, 1)
            PanelDriveBar.Size = New Size(DrivesArray(I, 6), 11)
            PanelDriveBar.BackgroundImage = My.Resources.progress_blue
            PanelDriveBarAdded = New Panel
            PanelDriveBarBreaked = New Panel
            If DrivesArray(I, 2) > 0 Then
                'Drive free space increase
                PanelDriveBarAdded.Name = "DriveGreen" & DrivesArray(I, 0)
                ' The green part is placed so it ends where the blue bar ends, covering the blue
                ' bar's last pixels rather than extending past it.
                PanelDriveBarAdded.Location = New Point(DrivesArray(I, 6) - DrivesArray(I, 8) + 1, 1)
                PanelDriveBarAdded.Size = New Size(DrivesArray(I, 8), 11)
                PanelDriveBarAdded.BackgroundImage = My.Resources.progress_green
            Else
                'Drive free space decrease
                PanelDriveBarBreaked.Name = "DriveRed" & DrivesArray(I, 0)
                ' The red part starts right after the blue bar and extends it to the right.
                PanelDriveBarBreaked.Location = New Point(DrivesArray(I, 6), 1)
                PanelDriveBarBreaked.Size = New Size(DrivesArray(I, 7), 11)
                PanelDriveBarBreaked.BackgroundImage = My.Resources.progress_red
            End If
            'Drive Free Space
            SizeLabel = New Label
            SizeLabel.Name = "DriveSizeFree" & DrivesArray(I, 0)
            SizeLabel.Location = New Point(54, 36)
            SizeLabel.Size = New Size(105, 20)
            SizeLabel.Text = DrivesArray(I, 5) & " free"
            'Drive Free Space Change
            ChangeLabel = New Label
            ChangeLabel.Name = "DriveSizeChange" & DrivesArray(I, 0)
            ChangeLabel.Location = New Point(164, 36)
            ChangeLabel.Size = New Size(86, 20)
            ChangeLabel.TextAlign = ContentAlignment.MiddleRight
            ' Shows the signed change in MB as formatted by SizeinMB.
            ChangeLabel.Text = DrivesArray(I, 3)

            'Add objects to form
            PanelDrive.Controls.Add(ChangeLabel)
            PanelDrive.Controls.Add(SizeLabel)
            ' The green or red part is added before the blue bar; in Windows Forms a control added
            ' earlier sits in front of later ones, so the change part is drawn over the blue bar.
            If DrivesArray(I, 2) > 0 Then
                PanelDriveBackBar.Controls.Add(PanelDriveBarAdded)
            Else
                PanelDriveBackBar.Controls.Add(PanelDriveBarBreaked)
            End If
            PanelDriveBackBar.Controls.Add(PanelDriveBar)
            PanelDrive.Controls.Add(PanelDriveBackBar)
            PanelDrive.Controls.Add(DiskDrive)
            PanelDrive.Controls.Add(DiskLetter)
            'Add drive to form list
            Main.PanelDriveList.Controls.Add(PanelDrive)
        Next

        ' Runs backwards because Dispose removes the control from the collection, which would
        ' shift the indexes of a forward loop.
        For LoopCounter = Main.PanelDriveList.Controls.Count - 1 To 0 Step -1
            If Main.PanelDriveList.Controls.Item(LoopCounter).Tag = "Del" Then
                Main.PanelDriveList.Controls(LoopCounter).Dispose()
            End If
        Next

    End Sub

End Module
