' Stand-in for the separate updater program that MainApp starts when the user takes an update.
' It downloads and installs nothing: it records that it ran, with the time and its folder, in
' Updater.log in the folder it was started from.
Imports System.IO

Module Updater
    Sub Main()
        File.AppendAllText("Updater.log", $"Updater ran {DateTime.Now:yyyy-MM-dd HH:mm:ss} in {Environment.CurrentDirectory}{Environment.NewLine}")
    End Sub
End Module
