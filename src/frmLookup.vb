Public Class frmLookup

    Private Sub Label2_Click(sender As Object, e As EventArgs) Handles Label2.Click
        ' Transfers the checked fields of the call shown, as after a logbook update.
        frmMain.TransferAll()
    End Sub

End Class
