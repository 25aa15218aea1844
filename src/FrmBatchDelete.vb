Public Class FrmBatchDelete
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        ' The text is passed as typed; Voter_BatchDelete checks it and asks before deleting.
        FrmVoterEntry.Voter_BatchDelete(TxtDeleteFrom.Text, TxtDeleteUpto.Text)
        Me.Close()
    End Sub
End Class
