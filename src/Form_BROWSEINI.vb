''' <summary>
''' Lets the user type an ini file path or pick one through an Open dialog filtered to .ini files.
''' Only ButtonOK copies the text box into the public strIniFilePath, which otherwise keeps its
''' initial value.
''' </summary>
Public Class Form_BROWSEINI

    Public strIniFilePath As String = ""

    Private Sub ButtonBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonBrowse.Click
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "Ini ファイル (*.ini)|*.ini|すべてのファイル (*.*)|*.*"
        If ofd.ShowDialog(Me) = Windows.Forms.DialogResult.OK Then
            TextBoxPath.Text = ofd.FileName
        End If
    End Sub

    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        strIniFilePath = TextBoxPath.Text
    End Sub

End Class
