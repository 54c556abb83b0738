''' <summary>
''' Asks for the video configuration file. On OK the path in the text box is handed on in
''' strVideoConfFilePath; frmMain skips an empty path and the board reports a missing file.
''' </summary>
Public Class frmSelectVideoConfFile
    Public strVideoConfFilePath As String = ""

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        If OpenFileDialog1.ShowDialog() = Windows.Forms.DialogResult.OK Then
            txtVideoConfFilePath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        strVideoConfFilePath = txtVideoConfFilePath.Text
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
