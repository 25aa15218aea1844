Imports System.Data.OleDb
Imports System.IO

''' <summary>
''' Does a find and replace within one name column of the voter table, limited to the area open in
''' FrmVoterEntry. The database path is built when the form is created, from the first three lines
''' of LastWork.txt under the Election folder, and each replace opens and closes that one
''' connection. Matching rows are read into a table first, then written back one at a time by id,
''' and the voter entry grid is reloaded to show the new names.
''' </summary>
Public Class FrmFindnReplace
    Dim filepath As String = Application.StartupPath & "\LastWork.txt"
    ''' <summary>
    ''' The file must have at least three lines, or the indexing below throws while the form is
    ''' being constructed.
    ''' </summary>
    Dim line() As String = File.ReadAllLines(filepath)
    Dim dataPath As String = Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    Dim conn As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & dataPath & "\voterlist_.accdb;Persist Security Info=False;")

    Private Sub FrmFindnReplace_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        CmbField.Items.AddRange({"nm", "surname", "rname", "rsurname"})
        CmbField.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Replaces the find text in the chosen name field for the voters of the area open in voter
    ''' entry, then reloads its grid. The field name comes only from the fixed list above.
    ''' </summary>
    Private Sub BtnReplace_Click(sender As Object, e As EventArgs) Handles BtnReplace.Click
        If TxtFind.Text = "" Then
            MessageBox.Show(Me, "Please type the text to Find", "Find and Replace", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TxtFind.Select()
            Exit Sub
        End If

        Dim field As String = CmbField.Text
        Dim changed As Integer = 0
        Try
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()
            Dim dt As New DataTable()
            Using da As New OleDbDataAdapter("SELECT id, " & field & " FROM voterlist WHERE areaid = ? AND " & field & " LIKE ?", conn)
                da.SelectCommand.Parameters.AddWithValue("?", FrmVoterEntry.LblAreaID.Text)
                da.SelectCommand.Parameters.AddWithValue("?", "%" & TxtFind.Text & "%")
                da.Fill(dt)
            End Using
            For Each row As DataRow In dt.Rows
                Using cmd As New OleDbCommand("UPDATE voterlist SET " & field & " = ? WHERE id = ?", conn)
                    ' Replace with CompareMethod.Text ignores case, so finding "ram" in "Ram
                    ' Kumar" with replacement "Shyam" writes "Shyam Kumar".
                    cmd.Parameters.AddWithValue("?", Replace(row(1).ToString(), TxtFind.Text, TxtReplace.Text, Compare:=CompareMethod.Text))
                    cmd.Parameters.AddWithValue("?", row(0))
                    ' Rows already updated stay changed if a later one fails, because no
                    ' transaction wraps the loop.
                    changed += cmd.ExecuteNonQuery()
                End Using
            Next
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show(Me, "Error: " & ex.Message, "Find and Replace", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        Finally
            conn.Close()
        End Try

        MessageBox.Show(Me, changed & " record(s) changed.", "Find and Replace", MessageBoxButtons.OK, MessageBoxIcon.Information)
        FrmVoterEntry.Reload_grid(False)
    End Sub
End Class
