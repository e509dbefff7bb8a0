Public Class frmLogin

    Private Sub frmLogin_Load(sender As Object, e As EventArgs) Handles Me.Load
        Me.BackColor = BaseMiddleColor2
        TextBox1.Text = ""
    End Sub

    Private Sub OKBtn_Click(sender As Object, e As EventArgs) Handles OKBtn.Click
        ' Only the password saved by the configuration lets the start go on. One saved before it was
        ' hashed (not in the "salt:hash" form) is compared as it was saved.
        If PasswordHashFunction(TextBox1.Text, Password1) = Password1 OrElse (Not Password1.Contains(":") AndAlso TextBox1.Text = Password1) Then
            Me.DialogResult = DialogResult.OK
            Me.Close()
        Else
            MsgBox("パスワードが違います", mBoxStyle.Exclamation, "徒然AccountBook.NX")
            TextBox1.Text = ""
            TextBox1.Select()
        End If
    End Sub

    Private Sub CancelBtn_Click(sender As Object, e As EventArgs) Handles CancelBtn.Click
        Me.Close()
    End Sub

    Private Sub frmLogin_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        ' Cancel or closing the dialog without the right password ends the program.
        If Me.DialogResult <> DialogResult.OK Then End
    End Sub

End Class
