' Backs up the voter-list database by email. A click checks the network with a ping, builds the
' database path from LastWork.txt and passes the database and error.txt to
' SendEmailWithAttachments. That method rebuilds the shared email and smtpServer fields on the UI
' thread and then starts bgWorker, whose DoWork sends the message while reporting stepped
' progress. RunWorkerCompleted records the sync in SyncData.txt, and LastDateFromTextFile reads
' that file back for the last-sync label. Failures along the way are appended to error.txt.
Imports System.IO

Public Class frm_Sync
    Private WithEvents bgWorker As New System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' Built on the UI thread by SendEmailWithAttachments and sent from DoWork on the worker
    ''' thread; its Attachments are the same objects that are passed to the worker as its argument.
    ''' </summary>
    Dim email As New Net.Mail.MailMessage()
    Dim smtpServer As New Net.Mail.SmtpClient()
    ''' <summary>
    ''' Runs on the worker thread, and its argument is the attachment list built in
    ''' SendEmailWithAttachments.
    ''' </summary>
    Private Sub bgWorker_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles bgWorker.DoWork
        Try

            Dim attachments = DirectCast(e.Argument, List(Of Net.Mail.Attachment))


            ' These steps are reported every 300 ms before the message is sent, so the bar reaches
            ' 98 after about three seconds whatever the message size; only 99 and 100 follow the
            ' real send.
            Dim progressSteps = {5, 15, 30, 45, 60, 75, 85, 90, 95, 98}
            For Each step_ As Integer In progressSteps
                bgWorker.ReportProgress(step_)
                Threading.Thread.Sleep(300)
            Next


            ' Send blocks until the server accepts the message or throws, and any exception jumps
            ' to the Catch, which sets Result to False.
            smtpServer.Send(email)


            bgWorker.ReportProgress(99)
            Threading.Thread.Sleep(500)


            bgWorker.ReportProgress(100)


            ' Disposing the attachments closes the files they opened, so the database and
            ' error.txt are no longer held after a successful send.
            For Each attachment As Net.Mail.Attachment In attachments
                attachment.Dispose()
            Next

        Catch ex As Exception
            ' The attachments still hold their files open, error.txt among them, so they are
            ' released before the log is written.
            For Each attachment As Net.Mail.Attachment In email.Attachments
                attachment.Dispose()
            Next
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Email sending failed: " & ex.Message, "Error")
            e.Result = False
        End Try
    End Sub
    ''' <summary>
    ''' Raised on the UI thread, so the controls are set directly; the value stays within 0 to 100
    ''' because DoWork reports only such steps.
    ''' </summary>
    Private Sub bgWorker_ProgressChanged(sender As Object, e As System.ComponentModel.ProgressChangedEventArgs) Handles bgWorker.ProgressChanged
        'update the progressbar
        If Not ProgressBar1.Visible Then
            ProgressBar1.Visible = True
        End If
        ProgressBar1.Value = e.ProgressPercentage
        lbl_Message.Text = "Sync in progress... " & e.ProgressPercentage & "%"
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Reads SyncData.txt as SaveToStartupPath writes it and takes the first line that starts with
    ''' "Backup Date:". A line "Backup Date: yyyy-MM-dd HH:mm:ss" gives "Last Sync: " followed by
    ''' that timestamp.
    ''' </summary>
    Private Sub LastDateFromTextFile()
        Try


            Dim startupPath As String = Application.StartupPath
            Dim backupFile As String = Path.Combine(startupPath, "SyncData.txt")
            If File.Exists(backupFile) Then
                Dim lines As String() = File.ReadAllLines(backupFile)


                Dim lastBackupDate As String = lines.FirstOrDefault(Function(line) line.StartsWith("Backup Date:"))


                If Not String.IsNullOrEmpty(lastBackupDate) Then

                    Dim backupDateStr As String = lastBackupDate.Replace("Backup Date:", "").Trim()
                    lbl_LastDate.Text = "Last Sync: " & backupDateStr

                Else
                    lbl_LastDate.Text = "Last Sync: No Data Available"
                End If
            Else
                lbl_LastDate.Text = "Last Sync: Backup file not found."

            End If
        Catch ex As Exception
            ' Handle file reading errors
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            lbl_Message.Visible = True
            lbl_Message.Text = "Error reading last sync date from file."
        End Try
    End Sub
    Private Function checkconnectivity() As Boolean
        Try
            Using ping As New Net.NetworkInformation.Ping
                ' The host comes from the PingHost setting when it is present, with a 2000 ms
                ' timeout; any status other than Success, or any exception, gives False.
                Dim reply As Net.NetworkInformation.PingReply = ping.Send(If(ConfigurationManager.AppSettings("PingHost"), "8.8.8.8"), 2000)
                Return (reply.Status = Net.NetworkInformation.IPStatus.Success)
            End Using
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Must be called only while bgWorker is idle, because it disposes and replaces the fields that
    ''' DoWork reads; RunWorkerAsync also throws if the worker is still busy.
    ''' </summary>
    Private Sub SendEmailWithAttachments(emailTo As String, subject As String, body As String, attachments As List(Of String))
        Try
            btn_Sync.Enabled = False
            ' Create a new email; the last one and its client are let go first.
            email.Dispose()
            smtpServer.Dispose()
            email = New Net.Mail.MailMessage()
            email.From = New System.Net.Mail.MailAddress("backup.sender@mail.example", "Backup Sender For EllaTor")
            email.To.Add(emailTo)
            email.Subject = subject
            email.Body = body

            ' Create a list to store the attachment objects
            Dim attachmentList As New List(Of Net.Mail.Attachment)
            ' Attach each file from the list of attachments
            For Each filePath As String In attachments
                ' Each Attachment opens its file here, so a missing or locked path throws into the
                ' Catch, which turns the button back on.
                Dim attachment As New Net.Mail.Attachment(filePath)

                attachmentList.Add(attachment)

                email.Attachments.Add(attachment)
            Next

            ' Set up the SMTP server and credentials
            smtpServer = New Net.Mail.SmtpClient(If(ConfigurationManager.AppSettings("SmtpHost"), "smtp.gmail.com"))
            ' A non-numeric SmtpPort or a non-boolean SmtpSsl setting makes CInt or CBool throw
            ' before the worker starts.
            smtpServer.Port = CInt(If(ConfigurationManager.AppSettings("SmtpPort"), "587"))
            smtpServer.Credentials = New Net.NetworkCredential(If(ConfigurationManager.AppSettings("SmtpUser"), "backup.sender@mail.example"), If(ConfigurationManager.AppSettings("SmtpPassword"), "YOUR_SMTP_APP_PASSWORD"))
            smtpServer.EnableSsl = CBool(If(ConfigurationManager.AppSettings("SmtpSsl"), "True"))
            ' Returns at once; the outcome arrives later in RunWorkerCompleted.
            bgWorker.RunWorkerAsync(attachmentList)
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error: " & ex.Message, "Email Sending Failed")
            btn_Sync.Enabled = True

        End Try


    End Sub
    Private Sub btn_Sync_Click(sender As Object, e As EventArgs) Handles btn_Sync.Click
        Try
            btn_Sync.Enabled = False
            lbl_Message.Visible = False
            lbl_Message.Text = ""

            If Not checkconnectivity() Then
                lbl_Message.Visible = True
                lbl_Message.Text = "Internet Not Available"
                btn_Sync.Enabled = True
                Exit Sub
            End If


            Dim lastworktxt As String = Path.Combine(Application.StartupPath, "LastWork.txt")
            ' LastWork.txt needs at least three lines; with fewer, lines(2) throws and the Catch
            ' below shows the generic error. Lines "A", "B", "C" give
            ' StartupPath\Election\A\B\C\voterlist_.accdb.
            Dim lines() As String = File.ReadAllLines(lastworktxt)

            Dim DBPath As String = Path.Combine(Application.StartupPath, "Election", lines(0), lines(1), lines(2))
            ' Both paths are checked below, so error.txt must exist too; if either file is absent,
            ' the message reads "DB File Missing".
            Dim attachmentFile As New List(Of String) From {DBPath & "\voterlist_.accdb", Application.StartupPath & "\error.txt"}

            For Each attachmentPath In attachmentFile
                If Not File.Exists(attachmentPath) Then
                    lbl_Message.Visible = True
                    lbl_Message.Text = "DB File Missing"
                    btn_Sync.Enabled = True
                    Exit Sub
                End If
            Next


            ProgressBar1.Visible = True
            ProgressBar1.Value = 0
            lbl_Message.Visible = True
            lbl_Message.Text = "Syncing in progress..."
            ' The subject is FrmVoterList's caption followed by the current time.
            SendEmailWithAttachments("backup.receiver@mail.example",
                                "Backup file of EllaTor: " & FrmVoterList.Text & " " & Format(Now, "dd-MMM-yy hh:mm:ss"),
                                "Find attachment file",
                                attachmentFile)

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            lbl_Message.Visible = True
            lbl_Message.Text = "An error occurred. Check logs for details."
        Finally
            ' A send under way keeps the button off until RunWorkerCompleted.
            btn_Sync.Enabled = Not bgWorker.IsBusy
        End Try

    End Sub
    Private Sub frm_Sync_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        btn_Sync.Enabled = True
        lbl_Message.Visible = False
        LastDateFromTextFile()
        ' ReportProgress throws unless WorkerReportsProgress is set, so this must happen before
        ' the first sync click.
        bgWorker.WorkerReportsProgress = True
        bgWorker.WorkerSupportsCancellation = True
    End Sub


    ''' <summary>
    ''' Overwrites SyncData.txt with three lines: Status, Backup Date and User Entry, the last taken
    ''' from FrmVoterList.LblMode. Returns True on success, or False after logging and showing the
    ''' error.
    ''' </summary>
    Private Function SaveToStartupPath()
        Try

            Dim formattedDate As String = DateTime.Now.ToString("yyyy-MM-dd HH:mm:ss")
            Threading.Thread.Sleep(10)
            Dim statusValue As String = "Success"

            Dim userEntry As String = FrmVoterList.LblMode.Text


            Dim fileContent As String = $"Status: {statusValue}" &
                             Environment.NewLine &
                             $"Backup Date: {formattedDate}" &
                             Environment.NewLine &
                             $"User Entry: {userEntry}"

            Dim filePath As String = Path.Combine(Application.StartupPath, "SyncData.txt")


            File.WriteAllText(filePath, fileContent)

            lbl_Message.Text += " | Data saved successfully."
            Return True
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("An error occurred: " & ex.Message)
            Return False

        End Try
    End Function
    Private Sub bgWorker_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles bgWorker.RunWorkerCompleted

        ' Nothing counts as success here, because DoWork sets Result only in its Catch. An
        ' exception that left DoWork is a failure too, and then Result cannot be read.
        If e.Error IsNot Nothing OrElse (e.Result IsNot Nothing AndAlso Not CBool(e.Result)) Then
            lbl_Message.Text = "Sync failed. Check logs for details."
            ProgressBar1.Visible = False
            btn_Sync.Enabled = True
            Return
        End If

        ' Only a successful save turns the button back on here; after a failed save the button
        ' stays disabled.
        ProgressBar1.Value = 100
        lbl_Message.Text = "Sync completed successfully!"
        If SaveToStartupPath() Then
            btn_Sync.Enabled = True
        Else
            lbl_Message.Text += " | Error saving data!"
        End If

        ' Rereading the file just written refreshes the last-sync label.
        LastDateFromTextFile()
        ' The sleep blocks the UI thread and keeps the full bar on screen for 800 ms before it is
        ' hidden.
        Threading.Thread.Sleep(800)
        ProgressBar1.Visible = False
    End Sub
End Class
