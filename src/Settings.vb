''' <summary>
''' Lets the user edit the shared Data settings (destination folders, default destination, size
''' display, update check, default move and move-back types) and writes them back through
''' Data.SaveToDataFiles when saved. The list box is the working copy of the destination list, and
''' the default entry is marked by the text suffix " (deafault)": Load adds it, the default button
''' moves it, removal checks it, and Save strips it to recover DeafaultDestinationID. Adding a
''' destination creates its SymMover folder at once, and removing one deletes that folder from disk,
''' so both take effect whether the form is later saved or cancelled. The cleanup tab finds
''' _SymMover folders beside sources and destination subfolders that no PanelList entry still
''' occupies, then deletes the checked ones and searches again.
''' </summary>
Public Class Settings

    Private Sub Settings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The entry whose index equals DeafaultDestinationID gets the suffix, and that suffix is
        ' the only marker Save reads back; an out-of-range ID marks no entry.
        For i = 0 To Data.DestinationFolders.Count - 1

            If i = Data.DeafaultDestinationID Then
                lbDestinations.Items.Add(Data.DestinationFolders(i) & " (deafault)")
            Else
                lbDestinations.Items.Add(Data.DestinationFolders(i))
            End If

        Next

        ' Checked is only set when the flag is true, so a false flag leaves the control in
        ' whatever state it already had.
        If Data.DisplayInGB Then
            chkDisplayInGB.Checked = True
        End If

        If Data.UpdateCheck Then
            chkUpdateCheck.Checked = True
        End If

        ' Replaces %BUILDNO% in the about HTML with the first eight characters of the application
        ' version string.
        wbAbout.DocumentText = My.Resources.AboutTxt.Replace("%BUILDNO%", My.Application.Info.Version.ToString.Substring(0, 8))
        tbMoveExplain.Text = GetText(80, 0)

        ' Each value 0 to 2 checks one radio button; any other value leaves all three as they
        ' were.
        If Data.DeafaultMoveType = 0 Then
            RaMoveType0.Checked = True
        End If

        If Data.DeafaultMoveType = 1 Then
            RaMoveType1.Checked = True
        End If

        If Data.DeafaultMoveType = 2 Then
            RaMoveType2.Checked = True
        End If

        ' Same mapping for the move-back type: values 0 to 2 each check one button, and other
        ' values check none.
        If Data.DeafaultBackType = 0 Then
            RaBackType0.Checked = True
        End If

        If Data.DeafaultBackType = 1 Then
            RaBackType1.Checked = True
        End If

        If Data.DeafaultBackType = 2 Then
            RaBackType2.Checked = True
        End If


    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSave.Click
        ' The list is rebuilt in list-box order, so each index in DestinationFolders matches its
        ' list-box index and DeafaultDestinationID becomes the index of the suffixed item. If no
        ' item carries the suffix, the old ID is kept.
        Data.DestinationFolders.Clear()


        For i = 0 To lbDestinations.Items.Count - 1

            If lbDestinations.Items(i).ToString.EndsWith(" (deafault)") Then
                Data.DestinationFolders.Add(lbDestinations.Items(i).ToString.Replace(" (deafault)", ""))
                Data.DeafaultDestinationID = i
            Else
                Data.DestinationFolders.Add(lbDestinations.Items(i))
            End If

        Next

        Data.DisplayInGB = chkDisplayInGB.Checked
        Data.UpdateCheck = chkUpdateCheck.Checked

        ' Whichever radio button is checked sets the value; if none is checked, the previous value
        ' stays.
        If RaMoveType0.Checked = True Then
            Data.DeafaultMoveType = 0
        End If

        If RaMoveType1.Checked = True Then
            Data.DeafaultMoveType = 1
        End If

        If RaMoveType2.Checked = True Then
            Data.DeafaultMoveType = 2
        End If

        If RaBackType0.Checked = True Then
            Data.DeafaultBackType = 0
        End If

        If RaBackType1.Checked = True Then
            Data.DeafaultBackType = 1
        End If

        If RaBackType2.Checked = True Then
            Data.DeafaultBackType = 2
        End If
        ' Only Save persists the list and options; Cancel just closes, though folders created or
        ' deleted by Add and Remove stay that way on disk.
        Data.SaveToDataFiles()
        Me.Close()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub


    Private Sub btnDestAdd_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDestAdd.Click
        Dim Result As DialogResult = FolderBrowserDialog1.ShowDialog()

        ' Cancelling the folder dialog leaves both the list and the disk unchanged.
        If Result = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        ' A drive root such as "D:\" already ends with a separator, so it gives "D:\SymMover",
        ' while "D:\Games" gives "D:\Games\SymMover". The folder is created before it is listed.
        If FolderBrowserDialog1.SelectedPath.EndsWith("\") Then 'Add folder
            If My.Computer.FileSystem.DirectoryExists(FolderBrowserDialog1.SelectedPath & "SymMover") = False Then
                My.Computer.FileSystem.CreateDirectory(FolderBrowserDialog1.SelectedPath & "SymMover")
            End If
            lbDestinations.Items.Add(FolderBrowserDialog1.SelectedPath & "SymMover")
        Else
            If My.Computer.FileSystem.DirectoryExists(FolderBrowserDialog1.SelectedPath & "\SymMover") = False Then
                My.Computer.FileSystem.CreateDirectory(FolderBrowserDialog1.SelectedPath & "\SymMover")
            End If
            lbDestinations.Items.Add(FolderBrowserDialog1.SelectedPath & "\SymMover")
        End If

    End Sub

    Private Sub btnDestRemove_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDestRemove.Click

        Dim remove As Boolean = True
        ' 9999 means no item is selected; because the loop runs downward, selected ends as the
        ' lowest selected index.
        Dim selected As Integer = 9999

        For i As Integer = lbDestinations.Items.Count - 1 To 0 Step -1

            ' The default and in-use checks run on every selected item, and any failure blocks
            ' removal, but only the item at the lowest selected index is removed.
            If lbDestinations.GetSelected(i) Then

                selected = i

                If lbDestinations.Items(i).ToString.EndsWith(" (deafault)") Then
                    MessageBox.Show("You cannot remove the deafault destination.", "Deafault", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    remove = False
                End If

                Dim inUse As Boolean = False

                For Each destpath In PanelList.FolderDestinationPath

                    ' An item counts as in use when any panel destination path starts with its
                    ' text (suffix removed), as a plain string-prefix match.
                    If destpath.StartsWith(lbDestinations.Items(i).ToString.Replace(" (deafault)", "")) Then
                        inUse = True
                    End If

                Next

                If inUse Then
                    MessageBox.Show("You cannot remove destination folder that is currently in use.", "In use", MessageBoxButtons.OK, MessageBoxIcon.Error)
                    remove = False
                End If
            End If
        Next

        ' Removal needs at least one selected item and no blocking message for any of them.
        If remove And selected < 9999 Then

            Dim selectedFolder As String = lbDestinations.Items(selected).ToString.Replace(" (deafault)", "")
            Dim Result As DialogResult = MessageBox.Show("Are you sure you want to remove the destination folder '" + selectedFolder + "'?" & vbNewLine & "The folder and it's content will be deleted.", "Remove?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

            If Result = DialogResult.Yes Then

                ' The whole folder tree is deleted after a Yes answer; if the folder is already
                ' gone, only the list entry is removed.
                If My.Computer.FileSystem.DirectoryExists(selectedFolder) Then
                    Main.SetAttributes(selectedFolder)
                    My.Computer.FileSystem.DeleteDirectory(selectedFolder, FileIO.DeleteDirectoryOption.DeleteAllContents)
                End If
                lbDestinations.Items.RemoveAt(selected)

            End If

        End If


    End Sub

    Private Sub btnDestDeafault_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDestDeafault.Click
        For i = 0 To lbDestinations.Items.Count - 1
            ' Strips the suffix from every item and then re-adds it to each selected one. With
            ' nothing selected no item is marked, so Save keeps the old ID; with several selected,
            ' Save keeps the last marked index.
            lbDestinations.Items(i) = lbDestinations.Items(i).ToString.Replace(" (deafault)", "")

            If lbDestinations.GetSelected(i) Then
                lbDestinations.Items(i) = lbDestinations.Items(i) & " (deafault)"
            End If
        Next
    End Sub

    Private Sub btnUpdateCheck_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnUpdateCheck.Click
        ' The button text also serves as state: once a check has found a newer build, the next
        ' click calls GetLatestVersion instead of checking again.
        If btnUpdateCheck.Text = "Install update" Then
            GetLatestVersion()
            Exit Sub
        End If
        btnUpdateCheck.Text = "Checking for update..."
        ' DoEvents lets the new text paint before the blocking version lookup.
        Application.DoEvents()

        ' Compares against the Build part of the version. When there is nothing newer, the button
        ' is disabled for the rest of this form's life.
        If GetLatestBuildNo() > My.Application.Info.Version.Build Then
            btnUpdateCheck.Text = "Install update"
        Else
            btnUpdateCheck.Text = "You have the latest version."
            btnUpdateCheck.Enabled = False
        End If

    End Sub

    Private Sub btnDonate_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnDonate.Click
        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_donations&business=YOUR_PAYPAL_BUSINESS_ID&lc=NO&item_name=Telvorix%20Software&currency_code=USD&bn=PP%2dDonationsBF%3abtn_donateCC_LG%2egif%3aNonHosted")
    End Sub

    Private Sub btnCleanupFind_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCleanupFind.Click
        ' The loading panel is shown and painted through DoEvents before the search, which runs
        ' synchronously on the UI thread.
        Me.twCleanUp.Nodes.Clear()

        lbLoading.Text = "Searching - Please wait"
        PanelLoading.Show()
        Application.DoEvents()

        Dim sourceTmpFolders As New List(Of String)

        For Each sourcepath In PanelList.FolderSourcePath
            ' A leftover source folder is the source path plus "_SymMover", so "C:\Games\Foo"
            ' gives "C:\Games\Foo_SymMover"; it is listed only if it exists.
            Dim tmpFolder As String = sourcepath & "_SymMover"
            If My.Computer.FileSystem.DirectoryExists(tmpFolder) Then
                sourceTmpFolders.Add(tmpFolder)
            End If
        Next

        Dim foundFolders As New List(Of String)

        For Each dest In Data.DestinationFolders
            If My.Computer.FileSystem.DirectoryExists(dest) Then
                ' Every nested subfolder of an existing destination is a candidate for removal;
                ' destinations that no longer exist are skipped.
                Dim allFolders() As String = getAllFolders(dest)
                Dim ignoredSubFolders As New List(Of String)

                For i = 0 To PanelList.FolderID.Count - 1

                    ' Only entries with one of these three statuses count as occupying space under
                    ' this destination.
                    If PanelList.FolderStatus(i) = "Moved to destination" Or PanelList.FolderStatus(i) = "Moving back.." Or PanelList.FolderStatus(i) = "Failed to move back!" Then
                        If PanelList.FolderDestinationPath(i).StartsWith(dest) Then
                            ' A folder still in use sits at destination path, "\" and the source
                            ' path without its colon, e.g. "D:\SymMover" and "C:\Games\Foo" give
                            ' "D:\SymMover\C\Games\Foo", written the way getAllFolders writes paths.
                            ignoredSubFolders.Add(IO.Path.GetFullPath((PanelList.FolderDestinationPath(i) & "\" & PanelList.FolderSourcePath(i).Replace(":", "")).Replace("\", IO.Path.DirectorySeparatorChar)))
                        End If
                    End If

                Next

                ' A candidate is dropped if it lies inside an ignored folder or contains one.
                ' Adding the separator to both strings keeps "...\Foo" from matching "...\Foobar".
                ' With "D:\SymMover\C\Games\Foo" ignored, "D:\SymMover\C" and "...\Foo\Saves" are
                ' dropped, but "...\Games\Foobar" is kept.
                For i = 0 To allFolders.GetLength(0) - 1

                    Dim addME As Boolean = True
                    For Each subFolder In ignoredSubFolders
                        If (allFolders(i) & IO.Path.DirectorySeparatorChar).StartsWith(subFolder & IO.Path.DirectorySeparatorChar) Then
                            addME = False
                        End If

                        If (subFolder & IO.Path.DirectorySeparatorChar).StartsWith(allFolders(i) & IO.Path.DirectorySeparatorChar) Then
                            addME = False
                        End If
                    Next

                    ' getAllFolders lists each parent before its children, so a parent already
                    ' kept hides its descendants. Only the top-most obsolete folders are listed,
                    ' and deleting one removes its whole tree.
                    If addME Then
                        For Each foundFolder In foundFolders
                            If allFolders(i).StartsWith(foundFolder & IO.Path.DirectorySeparatorChar) Then
                                addME = False
                            End If
                        Next
                    End If

                    If addME Then
                        foundFolders.Add(allFolders(i))
                    End If

                Next

            End If
        Next

        ' The node keys "source" and "destination" are how the delete handler finds these groups
        ' again; each child's text is the path followed by " (size)".
        twCleanUp.Nodes.Add("source", "Obsolete folders in Source")
        twCleanUp.Nodes.Add("destination", "Obsolete folders in Destination")

        For Each tmpfoldersource In sourceTmpFolders
            twCleanUp.Nodes("source").Nodes.Add(tmpfoldersource & " (" & DirSize.SizeinMB(DirSize.SizeinLong(tmpfoldersource)) & ")")
        Next
        For Each foundFolder In foundFolders
            twCleanUp.Nodes("destination").Nodes.Add(foundFolder & " (" & DirSize.SizeinMB(DirSize.SizeinLong(foundFolder)) & ")")
        Next

        twCleanUp.ExpandAll()
        ' Delete is enabled only after a search has filled the tree.
        btnCleanupDelete.Enabled = True

        PanelLoading.Hide()
    End Sub

    ''' <summary>
    ''' Walks the tree depth-first and returns full paths, each folder followed directly by all of
    ''' its descendants; a folder with no subfolders returns an empty array. The array grows by one
    ''' slot per entry.
    ''' </summary>
    Private Function getAllFolders(ByVal directory As String) As String()

        Dim DI As IO.DirectoryInfo

        DI = New IO.DirectoryInfo(directory)

        Dim folders(-1) As String

        For Each d In DI.GetDirectories
            Array.Resize(folders, folders.Length + 1)
            folders(folders.Length - 1) = d.FullName

            For Each tmpfolder In getAllFolders(d.FullName)
                Array.Resize(folders, folders.Length + 1)
                folders(folders.Length - 1) = tmpfolder
            Next
        Next

        Return folders

    End Function

    ''' <summary>
    ''' Checking or unchecking a node sets every child the same way. Setting a child's Checked
    ''' raises this event again for that child, so the change cascades down the tree.
    ''' </summary>
    Private Sub twCleanUp_AfterCheck(ByVal sender As Object, ByVal e As System.Windows.Forms.TreeViewEventArgs) Handles twCleanUp.AfterCheck

        If e.Node.Checked Then
            For i = 0 To e.Node.Nodes.Count - 1
                e.Node.Nodes(i).Checked = True
            Next
        Else
            For i = 0 To e.Node.Nodes.Count - 1
                e.Node.Nodes(i).Checked = False
            Next
        End If

    End Sub

    Private Sub btnCleanupDelete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnCleanupDelete.Click
        Dim Result As DialogResult = MessageBox.Show("Are you sure you want to delete the selected folders? This cannot be undone.", "Delete?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If Result = DialogResult.Yes Then

            lbLoading.Text = "Deleting - Please wait"
            PanelLoading.Show()
            Application.DoEvents()

            For i = 0 To Me.twCleanUp.Nodes("source").Nodes.Count - 1

                If Me.twCleanUp.Nodes("source").Nodes(i).Checked Then
                    Dim tmpstring As String = twCleanUp.Nodes("source").Nodes(i).Text
                    ' Cuts the text at the space before the last "(", which removes the " (size)"
                    ' tail and leaves the full path, even when the path itself contains "(".
                    tmpstring = tmpstring.Remove(tmpstring.LastIndexOf("(") - 1)
                    If My.Computer.FileSystem.DirectoryExists(tmpstring) Then
                        Main.SetAttributes(tmpstring)
                        My.Computer.FileSystem.DeleteDirectory(tmpstring, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If
                End If

            Next

            For i = 0 To Me.twCleanUp.Nodes("destination").Nodes.Count - 1

                If Me.twCleanUp.Nodes("destination").Nodes(i).Checked Then
                    Dim tmpstring As String = twCleanUp.Nodes("destination").Nodes(i).Text
                    tmpstring = tmpstring.Remove(tmpstring.LastIndexOf("(") - 1)
                    ' Destination nodes are handled the same way as source nodes: strip the size
                    ' tail, then delete the folder only if it still exists.
                    If My.Computer.FileSystem.DirectoryExists(tmpstring) Then
                        Main.SetAttributes(tmpstring)
                        My.Computer.FileSystem.DeleteDirectory(tmpstring, FileIO.DeleteDirectoryOption.DeleteAllContents)
                    End If
                End If

            Next

            ' Runs the search again so the tree shows only what is left after the deletions.
            btnCleanupFind.PerformClick()

        End If
    End Sub
End Class
