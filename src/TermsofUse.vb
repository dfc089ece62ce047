''' <summary>
''' Terms dialog that shows the about resource with %BUILDNO% replaced by the first eight version
''' characters. Accepting returns Yes and stores FirstStartUp as "0" under the current user's
''' registry key, while declining shows text 32 and returns No.
''' </summary>
Public Class TermsofUse
    Private Sub TermsofUse_Load(sender As System.Object, e As System.EventArgs) Handles Me.Load
        wbAbout.DocumentText = My.Resources.AboutTxt.Replace("%BUILDNO%", My.Application.Info.Version.ToString.Substring(0, 8))

    End Sub

    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        ' DialogResult is set before Close so that a caller using ShowDialog can read the user's
        ' choice.
        Me.DialogResult = Windows.Forms.DialogResult.Yes

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\SymMover\", "FirstStartUp", "0")

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As System.Object, e As System.EventArgs) Handles btnCancel.Click
        MessageBox.Show(GetText(32, 0), "SymMover", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Me.DialogResult = Windows.Forms.DialogResult.No
        Me.Close()
    End Sub
End Class
