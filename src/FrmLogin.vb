Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Gates the main voter list form behind a Login table lookup. The shared connection con is opened
''' only for the one query and closed in Finally before the result is judged, so the error path and
''' the wrong-password path both leave it closed.
''' </summary>
Public Class FrmLogin
    ''' <summary>
    ''' Checks the pair against the Login table. On a match the user's mode goes into
    ''' FrmVoterList.LblMode and what Logout hides is shown again; otherwise the login stays open.
    ''' </summary>
    Private Sub BtnLogin_Click(sender As Object, e As EventArgs) Handles BtnLogin.Click
        ' The user name is trimmed both here and in the query, but the password is compared
        ' exactly as typed.
        If TxtUserName.Text.Trim() = "" OrElse TxtPassword.Text = "" Then
            MessageBox.Show(Me, "Please enter User Name and Password", "Login", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TxtUserName.Select()
            Exit Sub
        End If

        Dim userMode As Object
        Try
            If con.State = ConnectionState.Open Then con.Close()
            con.Open()
            Using cmd As New OleDbCommand("SELECT UserMode FROM Login WHERE UserName = ? AND [Password] = ?", con)
                cmd.Parameters.AddWithValue("?", TxtUserName.Text.Trim())
                cmd.Parameters.AddWithValue("?", TxtPassword.Text)
                ' ExecuteScalar gives Nothing when no row matches, which the check below treats as
                ' a failed login.
                userMode = cmd.ExecuteScalar()
            End Using
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show(Me, "Error: " & ex.Message, "Login", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            con.Close()
        End Try

        If userMode Is Nothing Then
            MessageBox.Show(Me, "Wrong User Name or Password", "Login", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            ' Only the password is cleared, so the user name stays for another try.
            TxtPassword.Clear()
            TxtPassword.Select()
            Exit Sub
        End If

        With FrmVoterList
            .LblMode.Text = userMode.ToString()
            .MnuStrip1.Visible = True
            .LblTime.Visible = True
            .LblMode.Visible = True
            .LnkLogout.Visible = True
            .MnuReplace.Visible = True
            .MnuReplace.Enabled = True
            .MnuFindnReplace.Visible = True
            .MnuFindnReplace.Enabled = True
        End With
        Close()
    End Sub
End Class
