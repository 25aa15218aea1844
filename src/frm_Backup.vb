Imports System.IO

''' <summary>
''' Copies the working election database into a user-chosen folder under a name stamped with the
''' date and time. The source path comes from the first three lines of LastWork.txt, as folders
''' under Election, and is shown on load; a failed copy is logged to error.txt and reported.
''' </summary>
Public Class frm_Backup
    Dim filepath As String = Application.StartupPath & "\LastWork.txt"
    ''' <summary>
    ''' Field initializers run when the form is constructed, so a missing LastWork.txt or one with
    ''' fewer than three lines throws before the form opens.
    ''' </summary>
    Dim line() As String = File.ReadAllLines(filepath)
    Dim dbFile As String = Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2), "voterlist_.accdb")

    Private Sub frm_Backup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lbl_Source.Text = dbFile
    End Sub

    ''' <summary>
    ''' Copies the current database into the chosen folder as voterlist_ with the date and time,
    ''' for example voterlist_20261215_143005.accdb.
    ''' </summary>
    Private Sub btn_Backup_Click(sender As Object, e As EventArgs) Handles btn_Backup.Click
        If Not File.Exists(dbFile) Then
            MessageBox.Show(Me, "Source Database file not found!" & vbCrLf & "Please Change Data Source", "Backup", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Using fbd As New FolderBrowserDialog()
            fbd.Description = "Select the Backup Folder"
            If fbd.ShowDialog() <> DialogResult.OK Then Exit Sub
            Try
                Dim target As String = Path.Combine(fbd.SelectedPath, "voterlist_" & Format(Now, "yyyyMMdd_HHmmss") & ".accdb")
                ' File.Copy without overwrite throws when a backup stamped with the same second
                ' already exists, which lands in the Catch.
                File.Copy(dbFile, target)
                lbl_Message.Text = "Backup saved: " & target
                MessageBox.Show(Me, "Backup saved to " & target, "Backup", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Catch ex As Exception
                File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
                MessageBox.Show(Me, "Backup failed: " & ex.Message, "Backup", MessageBoxButtons.OK, MessageBoxIcon.Error)
            End Try
        End Using
    End Sub
End Class
