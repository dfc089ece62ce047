Public Class Test

    Private Sub Test_ResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        SplitContainer1.SplitterDistance = SplitContainer1.Width / 2
    End Sub
End Class
