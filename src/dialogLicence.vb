''' <summary>
''' Takes the vision library's licence key. Setting DialogResult is what ends a modal showing, so a
''' refused key only shows an error and leaves the dialog open for another try.
''' </summary>
Public Class dialogLicence

    'ライセンスキーはビジョンライブラリが認証する。認証されない間はダイアログを閉じない。
    Private Sub ButtonOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonOK.Click
        If FVIL._SetUp.CheckLicense(TextBoxKey.Text) Then
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            MessageBox.Show("ライセンスキーが認証されませんでした。", "ライセンス認証", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

End Class
