''' <summary>
''' Gives one destination, picked from Data's list, to every checked folder that is not moved yet.
''' Each of those folders is then checked again, and Main's lists and the free space are redrawn.
''' Cancel closes the form and leaves everything as it was.
''' </summary>
Public Class ChangeDestination
    Private Sub ChangeDestination_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbDestinations.Items.AddRange(Data.DestinationFolders.ToArray())
        ' The list holds DestinationFolders in their stored order, so the default's index selects
        ' the same entry.
        lbDestinations.SelectedIndex = Data.DeafaultDestinationID
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' The same checked folders, not moved yet, that Main.btnChangeDestination_Click counts.
        For i As Integer = 0 To PanelList.FolderID.Count - 1
            If PanelList.FolderChecked(i) = True And PanelList.InSource(PanelList.FolderStatus(i)) Then
                PanelList.FolderDestinationPath(i) = CStr(lbDestinations.SelectedItem)
                ' A new destination may be missing or may lie inside the source, so the status
                ' must be worked out again.
                PanelList.FolderStatus(i) = PanelList.CheckFolderExsistance(PanelList.FolderSourcePath(i), PanelList.FolderDestinationPath(i))
            End If
        Next
        PanelList.RefreshList()
        DirSize.CalculateFreeSpace()
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
