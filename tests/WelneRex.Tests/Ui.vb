Imports System.IO
Imports System.Reflection
Imports Mono.Data.Sqlite

<Assembly: Apartment(Threading.ApartmentState.STA)>

''' <summary>
''' What the tests share: a fresh panchayat database for each test, the program's forms reset,
''' and the answers to the modal windows (message boxes, dialogs) the code opens.
''' </summary>
Public MustInherit Class UiTest
    Protected Shared ReadOnly Root As String = Application.StartupPath
    Protected Shared ReadOnly Panchayat As String = Path.Combine(Root, "Election", "Dist", "Blk", "Gp")
    Protected Shared ReadOnly DbFile As String = Path.Combine(Panchayat, "voterlist_.accdb")

    ''' <summary>Text of every message box shown, in order.</summary>
    Protected Shared Messages As New List(Of String)
    Private Shared ReadOnly answers As New Queue(Of Action(Of Form))
    Private Shared ReadOnly handled As New HashSet(Of Form)
    Private Shared WithEvents ticker As Timer
    Private Shared ReadOnly servers As New List(Of Process)
    ''' <summary>What the servers started by the test printed.</summary>
    Protected Shared ServerOutput As New Text.StringBuilder

    ''' <summary>The program's default form instances (My.Forms).</summary>
    Friend Shared ReadOnly Property Forms As WelneRex.My.MyProject.MyForms
        Get
            Return WelneRex.My.MyProject.Forms
        End Get
    End Property

    <SetUp>
    Public Sub FreshWorkspace()
        ResetForms()
        If Directory.Exists(Path.Combine(Root, "Election")) Then Directory.Delete(Path.Combine(Root, "Election"), True)
        Directory.CreateDirectory(Panchayat)
        File.Copy(Path.Combine(Root, "voterlist_.accdb"), DbFile)
        File.WriteAllLines(Path.Combine(Root, "LastWork.txt"), {"Dist", "Blk", "Gp"})
        Messages = New List(Of String)
        ServerOutput = New Text.StringBuilder
        answers.Clear()
        ' Application.Run installs this context in the program; BackgroundWorker reports through it.
        Threading.SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
        If ticker Is Nothing Then ticker = New Timer With {.Interval = 40, .Enabled = True}
    End Sub

    <TearDown>
    Public Sub CloseForms()
        ResetForms()
        For Each server In servers
            If Not server.HasExited Then server.Kill()
            server.WaitForExit()
        Next
        servers.Clear()
        Assert.AreEqual(0, answers.Count, "answers left unused")
    End Sub

    ''' <summary>Disposes every default form instance, so the next use builds it anew.</summary>
    Protected Shared Sub ResetForms()
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal Then f.DialogResult = DialogResult.Cancel
        Next
        For Each p In GetType(WelneRex.My.MyProject.MyForms).GetProperties()
            If p.CanWrite AndAlso GetType(Form).IsAssignableFrom(p.PropertyType) Then p.SetValue(Forms, Nothing)
        Next
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            f.Dispose()
        Next
        Application.DoEvents()
    End Sub

    ''' <summary>Queues one answer for each modal window the code opens next, in order.</summary>
    Protected Shared Sub Answer(ParamArray actions As Action(Of Form)())
        For Each a In actions
            answers.Enqueue(a)
        Next
    End Sub

    Protected Shared Function Press(result As DialogResult) As Action(Of Form)
        Return Sub(f) f.DialogResult = result
    End Function

    Protected Shared ReadOnly Ok As Action(Of Form) = Press(DialogResult.OK)
    Protected Shared ReadOnly Yes As Action(Of Form) = Press(DialogResult.Yes)

    ''' <summary>Answers a file or folder dialog with the given path.</summary>
    Protected Shared Function Choose(fileName As String) As Action(Of Form)
        Return Sub(f)
                   Dim owner = f.GetType().GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(f)
                   If TypeOf owner Is FolderBrowserDialog Then
                       CType(owner, FolderBrowserDialog).SelectedPath = fileName
                   Else
                       ' Mono's file dialog takes a close by other than its own button as Cancel.
                       GetType(FileDialog).GetField("disable_form_closed_event", BindingFlags.NonPublic Or BindingFlags.Instance).SetValue(owner, True)
                       CType(owner, FileDialog).FileName = fileName
                   End If
                   f.DialogResult = DialogResult.OK
               End Sub
    End Function

    Private Shared Sub OnTick(sender As Object, e As EventArgs) Handles ticker.Tick
        handled.RemoveWhere(Function(f) Not f.Visible)
        For Each f In Application.OpenForms.Cast(Of Form)().ToList()
            If f.Modal AndAlso f.Visible AndAlso handled.Add(f) Then
                Dim text = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                If text IsNot Nothing Then Messages.Add(text.GetValue(f).ToString())
                If answers.Count = 0 Then Messages.Add("unanswered: " & f.Text)
                f.BeginInvoke(If(answers.Count > 0, answers.Dequeue(), Press(DialogResult.Cancel)), f)
            End If
        Next
    End Sub

    ''' <summary>Runs SQL on the current panchayat database (or another file) and returns the first value.</summary>
    Protected Shared Function Sql(text As String, ParamArray values() As Object) As Object
        Return SqlOn(DbFile, text, values)
    End Function

    Protected Shared Function SqlOn(file As String, text As String, ParamArray values() As Object) As Object
        Using conn As New SqliteConnection("Data Source=" & file)
            conn.Open()
            Dim cmd As New SqliteCommand(text, conn)
            For Each v In values
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>Adds voters to an area: serials from 1, names V1, V2, ...</summary>
    Protected Shared Sub AddVoters(areaId As Integer, count As Integer, Optional prefix As String = "V")
        For i As Integer = 1 To count
            Sql("INSERT INTO voterlist (areaid, slno, newslno, houseno, nm, surname, rtype, rname, rsurname, age, sex, aclistno, acpartno, acno, idcard_no, statustype) VALUES (?, ?, ?, ?, ?, 'S', 'F', 'R', 'S', 30, 'M', ?, 1, 122, ?, 'N')",
                areaId, i, i, CStr(i), prefix & i, i, "ID" & prefix & i)
        Next
    End Sub

    ''' <summary>The names of an area's voters in serial order.</summary>
    Protected Shared Function Names(areaId As Integer) As String
        Dim list As New List(Of String)
        Using conn As New SqliteConnection("Data Source=" & DbFile)
            conn.Open()
            Dim cmd As New SqliteCommand("SELECT slno, nm FROM voterlist WHERE areaid = ? ORDER BY slno", conn)
            cmd.Parameters.Add(New SqliteParameter With {.Value = areaId})
            Using r = cmd.ExecuteReader()
                While r.Read()
                    list.Add(r(0) & ":" & r(1))
                End While
            End Using
        End Using
        Return String.Join(" ", list)
    End Function

    ''' <summary>Shows the main window and logs in as the first user.</summary>
    Protected Shared Function LogIn() As FrmVoterList
        Dim main = Forms.FrmVoterList
        main.Show()
        Forms.FrmLogin.TxtUserName.Text = "admin"
        Forms.FrmLogin.TxtPassword.Text = "admin"
        Forms.FrmLogin.BtnLogin.PerformClick()
        Return main
    End Function

    ''' <summary>Serves version.txt with this text at the web address the test settings name.</summary>
    Protected Shared Sub ServeVersion(version As String)
        Dim web = Path.Combine(Root, "web")
        Directory.CreateDirectory(web)
        File.WriteAllText(Path.Combine(web, "version.txt"), version)
        StartServer("-m http.server --bind 127.0.0.1 8765", 8765, web)
    End Sub

    ''' <summary>Starts the mail server stand-in at the address the test settings name.</summary>
    Protected Shared Sub StartMailServer()
        StartServer("-m smtpd -n -c DebuggingServer 127.0.0.1:8025", 8025, Root)
    End Sub

    Private Shared Sub StartServer(args As String, port As Integer, folder As String)
        Dim server = New Process With {.StartInfo = New ProcessStartInfo("python3", "-u " & args) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True, .WorkingDirectory = folder}}
        AddHandler server.OutputDataReceived, Sub(o, e)
                                                  SyncLock ServerOutput
                                                      ServerOutput.AppendLine(e.Data)
                                                  End SyncLock
                                              End Sub
        server.Start()
        server.BeginOutputReadLine()
        servers.Add(server)
        WaitFor(Function()
                    Try
                        Using client As New Net.Sockets.TcpClient("127.0.0.1", port)
                            Return True
                        End Using
                    Catch
                        Return False
                    End Try
                End Function, 10)
    End Sub

    ''' <summary>Lets the message loop run until the condition holds or the time is up.</summary>
    Protected Shared Sub WaitFor(condition As Func(Of Boolean), Optional seconds As Integer = 20)
        Dim stopAt = Now.AddSeconds(seconds)
        While Not condition() AndAlso Now < stopAt
            Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
    End Sub
End Class
