' Main MDI window of the voter-list program: it starts with the login form as its child, and most
' menu items close every open child before showing one form in its place. The source folder is
' built from the first three lines of LastWork.txt, under Application.StartupPath\Election. Two
' font conversions read pattern and replacement pairs from a separate Access mapping database
' through the shared fontMapConn. Replace_Font rewrites VoterList.txt on a worker thread started
' from the menu, and Replace_file applies the pairs to a table loaded through My_Connection.con.
' Both report progress through UpdateLabel, which hands the label update to the UI thread.
Imports System.Threading

Public Class FrmVoterList
    Dim dt As New DataTable
    Dim filepath As String = Application.StartupPath & "\" & "LastWork.txt"
    ''' <summary>
    ''' Field initializers read LastWork.txt when the form is built; the start writes the file
    ''' with placeholder lines when it is missing or holds fewer than three.
    ''' </summary>
    Dim line As String() = System.IO.File.ReadAllLines(filepath)
    Dim path As String = System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    ''' <summary>
    ''' Created but not started, so IsAlive is False and the first MnuReplace click passes its
    ''' check.
    ''' </summary>
    Dim myThread As New Thread(AddressOf Replace_Font)
    ''' <summary>
    ''' The one connection object used by both Replace_file and Replace_Font; each closes it if it
    ''' is open before opening it again.
    ''' </summary>
    Dim fontMapConn As New System.Data.OleDb.OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & System.Windows.Forms.Application.StartupPath & "\" & "Unicode_To_Akruti.accdb;Persist Security Info=False;")

    ''' <summary>
    ''' The menu strip and time label stay hidden until login; only the login form is shown as a
    ''' child.
    ''' </summary>
    Private Sub FrmVoterList_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        MnuStrip1.Visible = False
        LblTime.Visible = False
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next

        ' FrmLogin and the other forms used below are VB default instances; after Close disposes
        ' one, the next reference creates a fresh form, which is why close-then-show works on
        ' repeated clicks.
        FrmLogin.MdiParent = Me
        FrmLogin.Show()
        ' Weekday name from the "dddd" format, followed by the current culture's long date
        ' pattern.
        LblTime.Text = "Date : " & Format(Now, "dddd") & ", " & Date.Today.ToString("D")
    End Sub

    Private Sub MnuChangeSource_Click(sender As Object, e As EventArgs) Handles MnuChangeSource.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        ' Set before Show so the value is already in place when the form first appears.
        FrmCreateGP.LblLoad.Text = "Load"
        FrmCreateGP.MdiParent = Me
        FrmCreateGP.Show()
    End Sub

    Private Sub MnuWardList_Click(sender As Object, e As EventArgs) Handles MnuWardList.Click
        ' These locals hide the fields of the same names and re-read LastWork.txt, so the check
        ' uses the source chosen most recently.
        Dim line As String() = System.IO.File.ReadAllLines(filepath)
        Dim path As String = System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))

        ' Check if the file exists
        If Not System.IO.File.Exists(System.IO.Path.Combine(path, "voterlist_.accdb")) Then
            MessageBox.Show("Source Database file not found!" & vbCrLf & "Please Change Data Source", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            For Each ChildForm As Form In Me.MdiChildren
                ChildForm.Close()
            Next
            FrmCreateGP.MdiParent = Me
            FrmCreateGP.Show()
            FrmCreateGP.BringToFront()
            Me.Refresh()
        Else
            Me.Refresh()
            For Each ChildForm As Form In Me.MdiChildren
                ChildForm.Close()
            Next
            FrmVoterEntry.MdiParent = Me
            FrmVoterEntry.Show()
        End If
    End Sub

    Private Sub MnuAreaSetup_Click(sender As Object, e As EventArgs) Handles MnuAreaSetup.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        FrmArea.MdiParent = Me
        ' The auto-ward controls are made visible and the last area data is loaded before Show, so
        ' the form opens already filled.
        FrmArea.ChkAuto.Visible = True
        FrmArea.TxtAutoWard.Visible = True
        FrmArea.LoadLastAreaData()
        FrmArea.Show()
    End Sub

    Private Sub MnuReplace_Click(sender As Object, e As EventArgs) Handles MnuReplace.Click

        ' A Thread can be started only once, so every click needs a fresh one. A click while a
        ' conversion still runs is ignored, as both would share the connection and the file.
        If myThread.IsAlive Then Exit Sub
        myThread = New Thread(AddressOf Replace_Font)
        myThread.Start()


    End Sub
    ''' <summary>
    ''' Matches UpdateLabel's signature, so Invoke can call UpdateLabel again on the UI thread.
    ''' </summary>
    Delegate Sub UpdateLabelInvoker(txt As String)

    Public Sub UpdateLabel(text As String)

        ' This runs twice per update from a worker thread: once on the worker and once inside the
        ' Invoke call, which blocks the worker until it finishes. That is about 200 ms per
        ' progress step, so 50 mapping rows add at least 10 seconds.
        Thread.Sleep(100)

        If Me.LblMessage.InvokeRequired Then
            Me.LblMessage.Invoke(New UpdateLabelInvoker(AddressOf UpdateLabel), text)
        Else
            LblMessage.Text = text
        End If

    End Sub

    ''' <summary>
    ''' The same query is run on both connections: the mapping rows from fontMapConn and a full copy
    ''' of the table from My_Connection.con. Each mapping pair is then applied to every non-null
    ''' cell of that copy.
    ''' </summary>
    Public Sub Replace_file()
        Try
            If fontMapConn.State = ConnectionState.Open Then
                fontMapConn.Close()
            End If
            Dim sql As String = "Select * from Main"
            fontMapConn.Open()
            Dim com As New OleDb.OleDbCommand(sql, fontMapConn)
            Dim reader As OleDb.OleDbDataReader = com.ExecuteReader
            If My_Connection.con.State = ConnectionState.Open Then
                My_Connection.con.Close()
            End If
            My_Connection.con.Open()
            ' This local table hides the form-level dt field.
            Dim dt As New DataTable
            Dim da As New OleDb.OleDbDataAdapter(sql, My_Connection.con)
            da.Fill(dt)
            ' Pairs are applied in reader order, so a later pattern can match text made by an
            ' earlier one. For example, "ab"->"x" followed by "x"->"y" turns "ab" into "y".
            Do While reader.Read
                NotifyIcon1.Visible = True
                NotifyIcon1.Icon = SystemIcons.Information
                NotifyIcon1.Text = "Belvalix"
                NotifyIcon1.BalloonTipTitle = "Data Convertion Processing...."
                NotifyIcon1.BalloonTipText = "Be Patient While Convert"
                NotifyIcon1.ShowBalloonTip(3000)
                NotifyIcon1.Visible = True
                NotifyIcon1.ShowBalloonTip(3000)
                NotifyIcon1.Visible = False

                ' Ordinals are zero-based, so column 0 of the mapping table is skipped. A null
                ' cell becomes an empty string: an empty replacement deletes the pattern, and an
                ' empty pattern makes String.Replace throw ArgumentException, which lands in the
                ' Catch.
                Dim pattern As String = reader.GetValue(1).ToString
                Dim replacement As String = reader.GetValue(2).ToString
                Dim totalrows, count As Integer
                ' count is reset for each mapping row, so with 11 data rows the label runs "0%
                ' /10" through "10% /10" once per pair.
                totalrows = dt.Rows.Count - 1
                count = 0
                For Each dRow As DataRow In dt.Rows
                    For Each col As DataColumn In dt.Columns


                        If Not IsDBNull(dRow(col)) Then
                            ' The whole pattern is replaced, whatever its length.
                            dRow(col) = dRow(col).ToString().Replace(pattern, replacement)
                        End If

                    Next
                    count = count + 1
                    UpdateLabel(count - 1 & "% /" & totalrows)

                Next

            Loop
            reader.Close()
            fontMapConn.Close()

            NotifyIcon1.Visible = True
            NotifyIcon1.Icon = SystemIcons.Information
            NotifyIcon1.Text = "Belvalix"
            NotifyIcon1.BalloonTipTitle = "Data Convertion Processing...."
            NotifyIcon1.BalloonTipText = "Successfully Convert to Your Font"
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = False
        Catch ex As Exception
            ' A failure is shown, appended as one line to error.txt in the startup folder, and
            ' reported with an error balloon.
            MsgBox(ex.Message)
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            NotifyIcon1.Visible = True
            NotifyIcon1.Icon = SystemIcons.Error
            NotifyIcon1.Text = "Belvalix"
            NotifyIcon1.BalloonTipTitle = "Data Convertion Processing...."
            NotifyIcon1.BalloonTipText = "Error While Convert"
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = False
            fontMapConn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Run on the worker thread started by MnuReplace_Click; it changes only VoterList.txt in the
    ''' startup folder.
    ''' </summary>
    Public Sub Replace_Font()
        Try
            Dim textfile As String = Application.StartupPath & "\" & "VoterList.txt"

            If fontMapConn.State = ConnectionState.Open Then
                fontMapConn.Close()
            End If
            Dim sql As String = "Select * from Main"
            fontMapConn.Open()
            Dim com As New OleDb.OleDbCommand(sql, fontMapConn)
            Dim reader As OleDb.OleDbDataReader = com.ExecuteReader
            NotifyIcon1.Visible = True
            NotifyIcon1.Icon = SystemIcons.Information
            NotifyIcon1.Text = "Belvalix"
            NotifyIcon1.BalloonTipTitle = "Data Convertion Processing...."
            NotifyIcon1.BalloonTipText = "Be Patient While Convert"
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = False
            Dim count As Integer = 0
            Dim pattern As String
            Dim replacement As String
            Do While reader.Read

                pattern = reader.GetValue(1).ToString
                replacement = reader.GetValue(2).ToString

                ' The whole file is read, changed and overwritten (append False) once per mapping
                ' row, so N pairs mean N full reads and writes, in reader order.
                My.Computer.FileSystem.WriteAllText(textfile, My.Computer.FileSystem.ReadAllText(textfile).Replace(pattern, replacement), False)
                count = count + 1
                ' After the first pair the label reads "0%", after the third "2%"; the value is a
                ' count of pairs, not a share of the total.
                UpdateLabel(count - 1 & "%")
            Loop
            reader.Close()
            My_Connection.con.Close()
            MsgBox("Convertion Sucess")
            reader.Close()
            fontMapConn.Close()

            NotifyIcon1.Visible = True
            NotifyIcon1.Icon = SystemIcons.Information
            NotifyIcon1.Text = "Belvalix"
            NotifyIcon1.BalloonTipTitle = "Data Convertion Processing...."
            NotifyIcon1.BalloonTipText = "Successfully Convert to Your Font"
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = False
        Catch ex As Exception
            MsgBox(ex.Message)
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            NotifyIcon1.Visible = True
            NotifyIcon1.Icon = SystemIcons.Error
            NotifyIcon1.Text = "Belvalix"
            NotifyIcon1.BalloonTipTitle = "Data Convertion Processing...."
            NotifyIcon1.BalloonTipText = "Error While Convert"
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = True
            NotifyIcon1.ShowBalloonTip(3000)
            NotifyIcon1.Visible = False
            My_Connection.con.Close()
            fontMapConn.Close()


        End Try
    End Sub

    Private Sub FrmVoterList_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        ' The shared database connection is closed before the program exits.
        If My_Connection.con IsNot Nothing AndAlso My_Connection.con.State = ConnectionState.Open Then
            My_Connection.con.Close()
        End If

        ' Application.Exit closes every open form, including the login form and MDI children, so
        ' closing the main window ends the program. Mono raises this event again from Exit, so the
        ' handler is taken off first.
        RemoveHandler MyBase.FormClosing, AddressOf FrmVoterList_FormClosing
        Application.Exit()

    End Sub

    Private Sub MnuFindnReplace_Click(sender As Object, e As EventArgs) Handles MnuFindnReplace.Click
        ' Shown modally as a new instance each time, and disposed when the dialog closes.
        Using fr As New FrmFindnReplace
            fr.ShowDialog()
        End Using
    End Sub

    Private Sub MnuMoveVoterData_Click(sender As Object, e As EventArgs) Handles MnuMoveVoterData.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        FrmMoveVoter.MdiParent = Me
        FrmMoveVoter.Show()
    End Sub

    Private Sub MnuUpdateHouseNo_Click(sender As Object, e As EventArgs) Handles MnuUpdateHouseNo.Click
        Dim dresult As DialogResult = MessageBox.Show("Do you want to Update House No", "House No Update", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        ' Only Yes opens the update form.
        If dresult = DialogResult.Yes Then
            Me.Refresh()
            For Each ChildForm As Form In Me.MdiChildren
                ChildForm.Close()
            Next
            FrmUpdateHouseNo.MdiParent = Me
            FrmUpdateHouseNo.Show()
        ElseIf dresult = DialogResult.No Then
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Runs when the application exits; the state check means a closed connection is left alone.
    ''' </summary>
    Private Sub OnAppExit(sender As Object, e As EventArgs)
        Try
            If My_Connection.con IsNot Nothing AndAlso My_Connection.con.State = ConnectionState.Open Then
                My_Connection.con.Close()
            End If
        Catch ex As Exception
            ' Ignore closing errors
        End Try
    End Sub
    Private Sub LnkLogout_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LnkLogout.LinkClicked
        ' A new registration is added on every logout, so after three logouts OnAppExit runs three
        ' times; the later runs find the connection closed.
        AddHandler Application.ApplicationExit, AddressOf OnAppExit
        ' Logout hides the signed-in menus and labels again, putting the window back in its
        ' start-up state before the login form returns.
        MnuFindnReplace.Enabled = False
        LnkLogout.Visible = False
        MnuFindnReplace.Visible = False
        MnuReplace.Visible = False
        MnuStrip1.Visible = False
        LblTime.Visible = False
        LblMode.Visible = False
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        FrmLogin.MdiParent = Me
        FrmLogin.Show()
    End Sub

    Private Sub MnuExit_Click(sender As Object, e As EventArgs) Handles MnuExit.Click
        ' Closing the main window ends the program through FrmVoterList_FormClosing.
        Me.Close()
    End Sub

    Private Sub MnuSetting_Click(sender As Object, e As EventArgs) Handles MnuSetting.Click

    End Sub

    Private Sub MnuAbout_Click(sender As Object, e As EventArgs) Handles MnuAbout.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        frm_About.MdiParent = Me
        frm_About.Show()
    End Sub

    ''' <summary>
    ''' This and the handlers below use the same close-all-then-show pattern, so the chosen form
    ''' replaces whatever child was open.
    ''' </summary>
    Private Sub mnu_Sync_Click(sender As Object, e As EventArgs) Handles mnu_Sync.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        frm_Sync.MdiParent = Me
        frm_Sync.Show()
    End Sub

    Private Sub mnu_Backup_Click(sender As Object, e As EventArgs) Handles mnu_Backup.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        frm_Backup.MdiParent = Me
        frm_Backup.Show()
    End Sub

    Private Sub mnu_SearchVoter_Click(sender As Object, e As EventArgs) Handles mnu_SearchVoter.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        frm_SearchVoter.MdiParent = Me
        frm_SearchVoter.Show()
    End Sub
    Private Sub mnu_Checkupdate_Click(sender As Object, e As EventArgs) Handles mnu_Checkupdate.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        frm_Updater.MdiParent = Me
        frm_Updater.Show()
    End Sub
    ''' <summary>
    ''' The form is shown as a new default instance if an earlier one was closed by the loop above.
    ''' </summary>
    Private Sub mnu_MissingVoter_Click(sender As Object, e As EventArgs) Handles mnu_MissingVoter.Click
        Me.Refresh()
        For Each ChildForm As Form In Me.MdiChildren
            ChildForm.Close()
        Next
        frm_Missing.MdiParent = Me
        frm_Missing.Show()
    End Sub
End Class
