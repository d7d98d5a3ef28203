Public Class frmSetup

    Private Sub Button1_Click(sender As Object, e As EventArgs) Handles Button1.Click
        ' The bound settings keep the account; the lookups use it from now on.
        userName = TextBox1.Text
        passWord = TextBox2.Text
        Me.Close()
    End Sub

End Class
