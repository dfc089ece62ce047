''' <summary>
''' A form for choosing either a folder from a folder tree or an installed program from a programs
''' tree, plus a destination folder. The chosen node's Tag path, its display text (empty for
''' folders) and the destination go to PanelList.AddFolder. On load, AddFolders fills the trees and
''' the destination list, but only when destination folders exist. Typing in the search box copies
''' matching top-level program nodes into a second tree shown over the full one. Each add route
''' hides the form, processes pending messages, calls AddFolder, then closes.
''' </summary>
Public Class Add
    Private Sub Add_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Destination folders must exist before the trees are filled. DeafaultDestinationID must
        ' be a valid index into the combo's items, or setting SelectedIndex throws.
        If Data.DestinationFolders.Count > 0 Then
            AddFolders.LoadFolders()
            AddFolders.GetPrograms()
            cbDestination.Items.AddRange(Data.DestinationFolders.ToArray())
            cbDestination.SelectedIndex = Data.DeafaultDestinationID
        Else
            MessageBox.Show(Constants.GetText(30, 0), Constants.GetText(31, 0), MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Close does not end this handler, so the placeholder and focus lines below still run.
            Me.Close()
        End If
        ' This placeholder string is compared literally in tbSearch_TextChanged and
        ' tbSearch_MouseClick, so all three must match. Setting it raises TextChanged, which keeps
        ' the search tree hidden.
        tbSearch.Text = "Search your installed programs"
        ProgramsTree.Select()
    End Sub

    Private Sub FolderTree_AfterExpand(sender As Object, e As TreeViewEventArgs) Handles FolderTree.AfterExpand
        For Each node As TreeNode In e.Node.Nodes
            ' Each child's Tag holds its path, and its contents are loaded when its parent
            ' expands. The tree stays filled one level below what the user has opened.
            AddFolders.LoadDir(CStr(node.Tag), node) 'Add elements to subfolder

        Next node
    End Sub

    Private Sub btnAdd_Click(sender As Object, e As EventArgs) Handles btnAdd.Click
        ' The active tab picks the source tree. On the programs tab, the visible search results
        ' take precedence over the full list. Close runs even when nothing is selected.
        If TabControl1.SelectedTab Is TabPage1 Then
            If FolderTree.SelectedNode IsNot Nothing Then
                Me.Hide()
                ' Hiding first and then pumping messages lets the form leave the screen before
                ' AddFolder runs.
                Application.DoEvents()
                PanelList.AddFolder(CStr(FolderTree.SelectedNode.Tag), "", CStr(cbDestination.SelectedItem)) ' Add folder to list
            End If
        End If
        If TabControl1.SelectedTab Is TabPage2 Then
            If ProgramsTreeSearch.Visible = True Then
                If ProgramsTreeSearch.SelectedNode IsNot Nothing Then
                    Me.Hide()
                    Application.DoEvents()
                    PanelList.AddFolder(CStr(ProgramsTreeSearch.SelectedNode.Tag), ProgramsTreeSearch.SelectedNode.Text, CStr(cbDestination.SelectedItem)) ' Add folder to list
                End If
            Else
                If ProgramsTree.SelectedNode IsNot Nothing Then
                    Me.Hide()
                    Application.DoEvents()
                    PanelList.AddFolder(CStr(ProgramsTree.SelectedNode.Tag), ProgramsTree.SelectedNode.Text, CStr(cbDestination.SelectedItem)) ' Add folder to list
                End If

            End If
        End If


        Close()
    End Sub

    Private Sub FolderTree_KeyPress(sender As Object, e As KeyPressEventArgs) Handles FolderTree.KeyPress
        If e.KeyChar = vbCr AndAlso FolderTree.SelectedNode IsNot Nothing Then
            Me.Hide()
            Application.DoEvents()
            PanelList.AddFolder(CStr(FolderTree.SelectedNode.Tag), "", CStr(cbDestination.SelectedItem))
            Close()
        End If
    End Sub
    Private Sub ProgramsTree_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProgramsTree.KeyPress
        If e.KeyChar = vbCr AndAlso ProgramsTree.SelectedNode IsNot Nothing Then
            Me.Hide()
            Application.DoEvents()
            PanelList.AddFolder(CStr(ProgramsTree.SelectedNode.Tag), ProgramsTree.SelectedNode.Text, CStr(cbDestination.SelectedItem))
            Close()
        End If
    End Sub
    Private Sub ProgramsTreeSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles ProgramsTreeSearch.KeyPress
        If e.KeyChar = vbCr AndAlso ProgramsTreeSearch.SelectedNode IsNot Nothing Then
            Me.Hide()
            Application.DoEvents()
            PanelList.AddFolder(CStr(ProgramsTreeSearch.SelectedNode.Tag), ProgramsTreeSearch.SelectedNode.Text, CStr(cbDestination.SelectedItem))
            Close()
        End If
    End Sub

    Private Sub ProgramsTree_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles ProgramsTree.NodeMouseDoubleClick
        Me.Hide()
        Application.DoEvents()
        PanelList.AddFolder(CStr(ProgramsTree.SelectedNode.Tag), ProgramsTree.SelectedNode.Text, CStr(cbDestination.SelectedItem))
        Close()
    End Sub

    Private Sub ProgramsTreeSearch_NodeMouseDoubleClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles ProgramsTreeSearch.NodeMouseDoubleClick
        Me.Hide()
        Application.DoEvents()
        PanelList.AddFolder(CStr(ProgramsTreeSearch.SelectedNode.Tag), ProgramsTreeSearch.SelectedNode.Text, CStr(cbDestination.SelectedItem))
        Close()
    End Sub


    Private Sub btnCancel_Click(sender As Object, e As EventArgs)
        Close()
    End Sub

    Private Sub btnSettings_Click(sender As Object, e As EventArgs) Handles btnSettings.Click
        ' Opens the Settings default instance without blocking this form.
        My.Forms.Settings.Show()
    End Sub

    Private Sub btnCancel_Click_1(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub tbSearch_TextChanged(sender As Object, e As EventArgs) Handles tbSearch.TextChanged
        ' Filtering runs only on real input, case-insensitively and against top-level nodes only.
        ' Typing "ed" matches "Editor" and "Media Player".
        If tbSearch.Text <> "Search your installed programs" And tbSearch.Text <> "" Then
            ProgramsTreeSearch.Nodes.Clear()

            ProgramsTreeSearch.Visible = True
            For i As Integer = 0 To ProgramsTree.Nodes.Count - 1
                If ProgramsTree.Nodes(i).Text.ToLower.Contains(tbSearch.Text.ToLower) Then
                    ' Nodes are cloned because a TreeNode cannot sit in two trees at once.
                    ProgramsTreeSearch.Nodes.Add(ProgramsTree.Nodes(i).Clone())
                End If
            Next

        Else
            ProgramsTreeSearch.Visible = False
        End If
    End Sub

    Private Sub tbSearch_MouseClick(sender As Object, e As MouseEventArgs) Handles tbSearch.MouseClick
        If tbSearch.Text = "Search your installed programs" Then
            ' Clears the placeholder on the first click so typing starts from empty. The resulting
            ' TextChanged hides the results.
            tbSearch.Text = ""
        End If
    End Sub

    Private Sub tbSearch_KeyPress(sender As Object, e As KeyPressEventArgs) Handles tbSearch.KeyPress
        If e.KeyChar = vbCr Then
            ' Enter moves focus to the results tree, so a second Enter adds its selected node
            ' through ProgramsTreeSearch_KeyPress.
            ProgramsTreeSearch.Select()
        End If
    End Sub
End Class
