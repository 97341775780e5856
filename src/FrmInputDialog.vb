Public Class FrmInputDialog

    Private Sub btn_ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btn_ok.Click

        ' The text goes to ReName.s_word as typed; an empty box leaves the names unchanged.
        ReName.s_word = txt_word.Text
        Me.Close()

    End Sub
End Class
