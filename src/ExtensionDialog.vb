''' <summary>
''' Reads an old and a new extension from two text boxes, checks their trimmed lengths, and on
''' success stores them dot-prefixed in ReName before closing.
''' </summary>
Public Class ExtensionDialog

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click '不检查扩张名合理性：

        Dim temp_oldext As String = txt_oldext.Text.Trim
        Dim temp_newext As String = txt_newext.Text.Trim

        ' Trimmed lengths of 2 to 5 characters inclusive pass, so "jpeg" passes and "c" does not.
        If temp_oldext.Length > 5 Or temp_oldext.Length < 2 Then
            MessageBox.Show("后缀名长度不能超过五个字母！", "后缀名提醒", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf temp_newext.Length > 5 Or temp_newext.Length < 2 Then
            MessageBox.Show("后缀名长度不能超过五个字母！", "后缀名提醒", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            ' A dot is prepended, so "txt" becomes ".txt"; the dialog closes only on this path.
            ReName.s_oldext = "." + temp_oldext
            ReName.s_newext = "." + temp_newext
            Me.Close()
        End If

    End Sub
End Class
