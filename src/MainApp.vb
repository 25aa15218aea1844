Module MainApp
    Sub Main()
        Dim currentVersion As String = "1.0.0"
        Dim versionURL As String = If(ConfigurationManager.AppSettings("UpdateUrl"), "https://yourhost.com/version.txt")

        Try
            Dim webClient As New Net.WebClient()
            Dim latestVersion As String = webClient.DownloadString(versionURL).Trim()

            ' Plain text inequality, so any different string, including an older version number,
            ' triggers the update prompt.
            If latestVersion <> currentVersion Then
                Dim result = MsgBox("Update available. Download and install now?", MsgBoxStyle.YesNo)
                If result = MsgBoxResult.Yes Then
                    ' End exits the process at once, before the main window below is created.
                    Process.Start(IO.Path.Combine(Application.StartupPath, "Updater.exe"))
                    End
                End If
            End If

        Catch ex As Exception
            ' A log that cannot be written does not stop the failure being shown.
            Try
                System.IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            Catch
            End Try
            MsgBox("Update check failed: " & ex.Message)
        End Try

        ' Every screen reads the data source from the first three lines of LastWork.txt; a missing or
        ' short file gets the placeholder lines the program ships with.
        Dim lastWork As String = IO.Path.Combine(Application.StartupPath, "LastWork.txt")
        If Not IO.File.Exists(lastWork) OrElse IO.File.ReadAllLines(lastWork).Length < 3 Then IO.File.WriteAllLines(lastWork, {"Select", "Select", "Select"})
        Application.Run(FrmVoterList)
    End Sub
End Module
