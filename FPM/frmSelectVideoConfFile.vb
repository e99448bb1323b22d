' Dialog for choosing a video configuration INI file: Browse fills the text box from a file
' dialog, the no-camera checkbox disables both inputs, and OK stores the chosen path in the public
' field, or an empty string when no camera is used.
Namespace FPM
Public Class frmSelectVideoConfFile

    Public strVideoConfFilePath As String

    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        OpenFileDialog1.InitialDirectory = "C:\FAST_FVX\Video_IniFiles"
        OpenFileDialog1.Filter = "INI file(*.Ini)|*.ini"
        OpenFileDialog1.DefaultExt = "*.INI"

        ' Cancelling the dialog leaves the text box unchanged.
        If OpenFileDialog1.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        ' An empty file name also keeps the previous text.
        If OpenFileDialog1.FileName.Length > 0 Then
            txtConfFile.Text = OpenFileDialog1.FileName
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If chkNotUseCamera.Checked = True Then
            strVideoConfFilePath = ""
        Else
            strVideoConfFilePath = txtConfFile.Text
        End If
    End Sub

    Private Sub chkNotUseCamera_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkNotUseCamera.CheckedChanged
        If chkNotUseCamera.Checked = True Then
            txtConfFile.Enabled = False
            btnBrowse.Enabled = False
        Else
            txtConfFile.Enabled = True
            btnBrowse.Enabled = True
        End If
    End Sub
End Class
End Namespace
