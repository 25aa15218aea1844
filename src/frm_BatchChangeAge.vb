''' <summary>
''' Hands the entered age range and new age to frmVoterEntry.Voter_AgeChange, then closes the form.
''' </summary>
Public Class frm_BatchChangeAge
    Private Sub BtnChange_Click(sender As Object, e As EventArgs) Handles BtnChange.Click
        frmVoterEntry.Voter_AgeChange(TxtCAgeFrom.Text, TxtCAgeUpto.Text, txt_ChangeAge.Text)
        Me.Close()
    End Sub
End Class
