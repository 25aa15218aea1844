Imports System.IO

''' <summary>
''' The jobs that talk to outside servers, run against the stand-ins on this machine.
''' </summary>
Public Class OutsideServerTests
    Inherits UiTest

    <Test>
    Public Sub StartWithANewerVersionRunsTheUpdaterAndEnds()
        ' Serves a version newer than the program's own, so the start finds an update to offer;
        ' the helper returns only once the local HTTP port accepts a connection.
        ServeVersion("2.0.0")
        Dim config = Path.Combine(Root, "WelneRex.exe.config")
        ' Rewrites the program's config in place so its version check goes to the local server;
        ' the search text must match the config exactly, or the file is left as it was.
        File.WriteAllText(config, File.ReadAllText(config).Replace("https://yourhost.com/version.txt", "http://127.0.0.1:8765/version.txt"))
        ' Started from another folder, as through a shortcut; the updater runs in that folder.
        Dim elsewhere = Path.Combine(Root, "Election", "elsewhere")
        Directory.CreateDirectory(elsewhere)
        ' The program runs as a separate process because the test checks that it ends by itself
        ' after the update is accepted.
        Using app = Process.Start(New ProcessStartInfo("mono", Path.Combine(Root, "WelneRex.exe")) With {.UseShellExecute = False, .WorkingDirectory = elsewhere})
            ' The update question is a message box in the other process; Return takes its Yes.
            For i As Integer = 1 To 30
                ' Each pass waits up to a second for the exit before pressing Return again, so the
                ' program has about 30 seconds in all.
                If app.WaitForExit(1000) Then Exit For
                Process.Start("xdotool", "key Return").WaitForExit()
            Next
            Dim ended = app.HasExited
            ' A program still running is killed before the assert, so a failing test does not
            ' leave it open for the next one.
            If Not ended Then app.Kill()
            Assert.IsTrue(ended, "the program ends")
        End Using
        Dim log = Path.Combine(elsewhere, "Updater.log")
        ' Waits until the log's last line ends with a line feed, so a file the updater is still
        ' writing is not read half done.
        WaitFor(Function() File.Exists(log) AndAlso File.ReadAllText(log).EndsWith(vbLf), 10)
        StringAssert.StartsWith("Updater ran", File.ReadAllText(log))
    End Sub

    <Test>
    Public Sub CheckForUpdateShowsTheVersionThenWhetherANewerOneIsServed()
        ServeVersion("1.0.0")
        LogIn().mnu_Checkupdate.PerformClick()
        Dim updater = Forms.frm_Updater
        Assert.AreEqual("Current Version : 1.0.0", updater.lblVersion.Text)
        updater.btnCheckUpdate.PerformClick()
        Assert.AreEqual("You're up to date.", updater.lblUpdateAvailable.Text)
        ' Changing the served file between the two clicks shows that each click fetches the
        ' version again.
        File.WriteAllText(Path.Combine(Root, "web", "version.txt"), "1.1.0")
        updater.btnCheckUpdate.PerformClick()
        Assert.AreEqual("Update available: 1.1.0", updater.lblUpdateAvailable.Text)
    End Sub

    <Test>
    Public Sub SyncMailsTheDatabaseAndTheErrorLog()
        StartMailServer()
        ' Appending empty text creates error.txt if it is missing and leaves any content
        ' unchanged, so there is a log to send.
        File.AppendAllText(Path.Combine(Root, "error.txt"), "")
        ' With the old file gone, the Success status read below can only come from this sync.
        File.Delete(Path.Combine(Root, "SyncData.txt"))
        LogIn().mnu_Sync.PerformClick()
        Dim sync = Forms.frm_Sync
        sync.btn_Sync.PerformClick()
        ' Read straight after the click: the mail goes out in the background, so the click returns
        ' while the button is still off.
        Assert.IsFalse(sync.btn_Sync.Enabled, "off while the mail is sent")
        WaitFor(Function() sync.lbl_LastDate.Text.StartsWith("Last Sync: 2"), 30)
        Assert.IsTrue(sync.btn_Sync.Enabled)
        Assert.AreEqual("Sync completed successfully! | Data saved successfully.", sync.lbl_Message.Text)
        StringAssert.StartsWith("Status: Success", File.ReadAllText(Path.Combine(Root, "SyncData.txt")))
        ' The mail server prints the mail as it receives it, which can be after the form reports
        ' success, so the test waits for the second attachment's name before checking both.
        WaitFor(Function() ServerOutput.ToString().Contains("error.txt"), 10)
        StringAssert.Contains("voterlist_.accdb", ServerOutput.ToString())
        StringAssert.Contains("error.txt", ServerOutput.ToString())
    End Sub

    <Test>
    Public Sub SyncWithNoMailServerGivesTheFailureMessage()
        ' No mail server is started here, so sending fails.
        File.AppendAllText(Path.Combine(Root, "error.txt"), "")
        LogIn().mnu_Sync.PerformClick()
        Dim sync = Forms.frm_Sync
        Answer(Ok)
        sync.btn_Sync.PerformClick()
        WaitFor(Function() sync.lbl_Message.Text = "Sync failed. Check logs for details.", 30)
        Assert.AreEqual("Sync failed. Check logs for details.", sync.lbl_Message.Text)
        StringAssert.StartsWith("Email sending failed:", Messages.Last())
    End Sub
End Class
