Imports System.IO
Imports System.Net
Imports System.Net.NetworkInformation

Public Class frm_Updater

    Private Sub frm_Updater_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The check runs only once, on load; when offline the button stays disabled until the form
        ' is opened again.
        If Not checkconnectivity() Then
            lblUpdateAvailable.Visible = True
            lblUpdateAvailable.Text = "Internet Not Available"
            btnCheckUpdate.Enabled = False
        Else
            lblUpdateAvailable.Visible = False
            btnCheckUpdate.Enabled = True
        End If

        Dim currentVersionFile As String = Application.StartupPath & "\version.txt"


        lblVersion.Text = "Current Version : "
        If File.Exists(currentVersionFile) Then
            Dim currentVersion As String = File.ReadAllText(currentVersionFile).Trim()
            lblVersion.Text += currentVersion
        End If
    End Sub
    Private Function checkconnectivity() As Boolean
        Try
            Using ping As New Ping()
                Dim reply As PingReply = ping.Send(If(ConfigurationManager.AppSettings("PingHost"), "8.8.8.8"), 2000)
                Return (reply.Status = IPStatus.Success)
            End Using
        Catch ex As Exception
            ' A log that cannot be written does not stop the form opening.
            Try
                File.AppendAllText(System.IO.Path.Combine(Application.StartupPath, "error.txt"),
                                         ex.Message & Environment.NewLine)
            Catch
            End Try
            Return False
        End Try
    End Function
    Private Sub btnCheckUpdate_Click(sender As Object, e As EventArgs) Handles btnCheckUpdate.Click

        Dim currentVersionFile As String = Application.StartupPath & "\version.txt"

        Dim currentVersion As String = ""
        ' Read the local version from the version.txt file located in the startup path
        If File.Exists(currentVersionFile) Then
            currentVersion = File.ReadAllText(currentVersionFile).Trim()
        Else
            MessageBox.Show("Local version file not found.")
            Return
        End If
        ' URL to the version.txt on the GitHub repository
        Dim githubVersionUrl As String = If(ConfigurationManager.AppSettings("VersionUrl"), "https://raw.githubusercontent.com/example-owner/VoterlistUpdater/refs/heads/main/version.txt")

        Try
            ' Use WebClient to download the version from GitHub
            Dim latestVersion As String
            Using webClient As New WebClient()
                ' Trimmed like the local value so a trailing newline does not count as a difference.
                latestVersion = webClient.DownloadString(githubVersionUrl).Trim()
            End Using

            ' Compare the local and remote versions
            If latestVersion <> currentVersion Then
                lblUpdateAvailable.Visible = True
                lblUpdateAvailable.Text = "Update available: " & latestVersion
                btnCheckUpdate.Visible = False
                btnUpdateNow.Visible = True
            Else
                btnCheckUpdate.Visible = True
                lblUpdateAvailable.Visible = True
                lblUpdateAvailable.Text = "You're up to date."
            End If
        Catch ex As Exception
            MessageBox.Show("Could not check for update: " & ex.Message)
        End Try
    End Sub

    Private Sub btnUpdateNow_Click(sender As Object, e As EventArgs) Handles btnUpdateNow.Click
        Try
            Dim batFilePath As String = IO.Path.Combine(Application.StartupPath, "run_updater.bat")

            ' The batch waits 2 seconds before starting Updater.exe, so this process can exit
            ' first; the empty quotes are the window title that start expects. Updater.exe is
            ' named by its full path, as the current folder may be another.
            Dim batContent As String = "@echo off" & Environment.NewLine &
                               "timeout /t 2 >nul" & Environment.NewLine &
                               "start """" """ & IO.Path.Combine(Application.StartupPath, "Updater.exe") & """" & Environment.NewLine

            ' Rewritten on every click, so the file always holds this content.
            File.WriteAllText(batFilePath, batContent)


            Process.Start(batFilePath)


            Application.Exit()
        Catch ex As Exception
            MessageBox.Show("Error launching updater: " & ex.Message)
        End Try
    End Sub

End Class
