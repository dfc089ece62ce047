Public Class Test

    Private Sub Test_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        ' A minimized or very narrow form leaves no place between the panels' minimum sizes.
        If SplitContainer1.Width / 2 >= Math.Max(SplitContainer1.Panel1MinSize, SplitContainer1.Panel2MinSize + SplitContainer1.SplitterWidth) Then
            SplitContainer1.SplitterDistance = SplitContainer1.Width / 2
        End If
    End Sub
End Class
