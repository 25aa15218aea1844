' Lets the user pick voters of one AC and part from the Main table, narrow them by a typed list of
' serials with optional exclusions, preview them in Dgv1 and insert them into the voterlist table
' of the current area. The AC and part boxes are checked against Main when they lose focus, and
' BtnImport2 later tests the red or black fore colour those checks leave. BtnImport2 runs
' Count_Data to fill importSerials, copies the matching rows from dt into dt1 and binds dt1 to the
' grid. BtnImport3 then reads the grid row by row and writes each voter under LblAreaID, either
' after the area's last serial or after TxtImport1stSlNo, moving later serials up first. The
' database folder comes from the first three lines of LastWork.txt, read once when the form is
' created.
Imports System.Data.OleDb

Imports System.IO
Imports System.ComponentModel
Imports System.Text.RegularExpressions

Public Class FrmImport
    Dim dt As New DataTable
    Dim acno As Integer
    Dim partno As Integer
    Dim importSerials As New ArrayList
    Private ReadOnly dt1 As New DataTable

    Dim filepath As String = Application.StartupPath & "\LastWork.txt"
    ''' <summary>
    ''' Field initializers run when the form instance is constructed, so a missing LastWork.txt, or
    ''' one with fewer than three lines, makes creating the form throw.
    ''' </summary>
    Dim line As String() = System.IO.File.ReadAllLines(filepath)
    ''' <summary>
    ''' The three lines from LastWork.txt become nested folders under Election in the startup
    ''' folder, and both database files are looked up there.
    ''' </summary>
    Dim path As String = System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    ''' <summary>
    ''' conn1 opens area.accdb and is used only by LoadAreaId to turn the area name into an area id.
    ''' </summary>
    Dim conn1 As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & path & "\area.accdb;Persist Security Info=False;")
    ''' <summary>
    ''' conn opens voterlist_.accdb. The import, the serial shift and the row count all run on it.
    ''' </summary>
    Dim conn As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & path & "\voterlist_.accdb;Persist Security Info=False;")
    ''' <summary>
    ''' Keeps the two font boxes mutually exclusive. Clearing ChkFontOdia here raises that box's
    ''' handler, which finds English checked and also sets TxtAcNoPaste. Both handlers end with the
    ''' same font.
    ''' </summary>
    Private Sub ChkFontEnglish_CheckedChanged(sender As Object, e As EventArgs) Handles ChkFontEnglish.CheckedChanged

        If ChkFontEnglish.Checked = True Then
            ChkFontOdia.Checked = False
            TxtAcNoPaste.Font = New Font("Trebuchet MS", 14, FontStyle.Bold)
            TxtExcept.Font = New Font("Trebuchet MS", 14, FontStyle.Bold)
        ElseIf ChkFontOdia.Checked = True Then
            ChkFontEnglish.Checked = False
            TxtAcNoPaste.Font = New Font("AkrutiOriAshok-99", 14, FontStyle.Bold)
            TxtExcept.Font = New Font("AkrutiOriAshok-99", 14, FontStyle.Bold)
        End If
    End Sub

    ''' <summary>
    ''' Checking Odia clears the English box, and that box's handler then finds Odia checked and
    ''' sets both text boxes to the Odia font. This is how TxtExcept follows even though only
    ''' TxtAcNoPaste is set here.
    ''' </summary>
    Private Sub ChkFontOdia_CheckedChanged(sender As Object, e As EventArgs) Handles ChkFontOdia.CheckedChanged

        If ChkFontOdia.Checked = True Then
            ChkFontEnglish.Checked = False
            TxtAcNoPaste.Font = New Font("AkrutiOriAshok-99", 14, FontStyle.Bold)
        ElseIf ChkFontEnglish.Checked = True Then
            ChkFontOdia.Checked = False
            TxtAcNoPaste.Font = New Font("Trebuchet MS", 14, FontStyle.Bold)
        End If
    End Sub

    ''' <summary>
    ''' The paste box is narrowed from 774 to 481 to make room for the exclusion box beside it.
    ''' Hiding TxtExcept keeps its text, and Count_Data decides from ChkExcept whether to use it.
    ''' </summary>
    Private Sub ChkExcept_CheckedChanged(sender As Object, e As EventArgs) Handles ChkExcept.CheckedChanged

        If ChkExcept.Checked = True Then
            TxtAcNoPaste.Width = 481
            TxtExcept.Visible = True
            TxtExcept.Enabled = True
            LblExcept.Visible = True
        Else
            TxtExcept.Visible = False
            LblExcept.Visible = False
            TxtAcNoPaste.Width = 774
        End If
    End Sub

    ''' <summary>
    ''' Typed input is limited to digits, commas, hyphens and control keys such as backspace and the
    ''' clipboard shortcuts. Pasted text is not filtered here, so TextChanged catches anything else.
    ''' </summary>
    Private Sub TxtAcNoPaste_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAcNoPaste.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Or e.KeyChar = "-") And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtAcNoPaste_TextChanged(sender As Object, e As EventArgs) Handles TxtAcNoPaste.TextChanged

        ' An empty or all-digit, comma and hyphen text matches. Trim lets surrounding spaces pass.
        ' If the user answers No, the text stays as it is.
        Dim match As Boolean = Regex.IsMatch(TxtAcNoPaste.Text.Trim(), "^[0-9-,]*$")

        If Not match Then
            Dim res = MessageBox.Show("Data Contain Character, 
Are you sure remove character automatic", "hi", MessageBoxButtons.YesNo)
            If res = DialogResult.Yes Then AllowTextChange(TxtAcNoPaste)
        End If
    End Sub
    ''' <summary>
    ''' Strips every character outside digits, comma and hyphen from the box. Replace removes all
    ''' copies of a bad character on the first sight of it. isChanged is only 0 or 1, so the caret
    ''' moves back by one whatever the count removed. Example: "12a3" with the caret at 3 becomes
    ''' "123" with the caret at 2. Writing model.Text raises TextChanged again, but the cleaned text
    ''' matches, so there is no second prompt.
    ''' </summary>
    Private Sub AllowTextChange(ByVal model As TextBox)
        Dim allowText As String = "1234567890,-"

        Dim Txt As String = model.Text
        Dim newChar As String
        Dim idx As Integer = model.SelectionStart
        Dim isChanged As Integer
        For i As Integer = 0 To model.Text.Length - 1
            newChar = model.Text.Substring(i, 1)

            If allowText.Contains(newChar) = False Then
                Txt = Txt.Replace(newChar, String.Empty)
                isChanged = 1
            End If
        Next
        model.Text = Txt
        model.Select(idx - isChanged, 0)

    End Sub

    ''' <summary>
    ''' Same check and prompt as the paste box, applied to the exclusion list.
    ''' </summary>
    Private Sub TxtExcept_TextChanged(sender As Object, e As EventArgs) Handles TxtExcept.TextChanged
        Dim match As Boolean = Regex.IsMatch(TxtExcept.Text.Trim(), "^[0-9-,]*$")

        If Not match Then
            Dim res = MessageBox.Show("Data Contain Character, 
Are you sure remove character automatic", "hi", MessageBoxButtons.YesNo)
            If res = DialogResult.Yes Then AllowTextChange(TxtExcept)
        End If
    End Sub

    Private Sub TxtExcept_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtExcept.KeyPress
        If Not (Char.IsDigit(e.KeyChar) Or e.KeyChar = "," Or e.KeyChar = "-") And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub
    Private Sub FrmImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The area name comes from the FrmVoterEntry default instance. LoadAreaId later uses it to
        ' find the area id.
        TxtAreaName.Text = FrmVoterEntry.CmbAreaName.Text
        dt1.Dispose()
    End Sub
    ''' <summary>
    ''' Looks up the typed AC number in Main and leaves the box red when no row matches and black
    ''' when one does. BtnImport2 relies on that colour as its validity flag. Val takes the leading
    ''' digits, so a blank box is never queried and just gets focus back.
    ''' </summary>
    Private Sub TxtAcno_LostFocus(sender As Object, e As EventArgs) Handles TxtAcNo.LostFocus
        If con.State = ConnectionState.Open Then con.Close()
        con.Open()
        If TxtAcNo.Text = "" OrElse TxtAcNo.Text = " " Then
            TxtAcNo.Select()
        Else
            Dim str As String = "Select AC_no from Main where AC_no=?"
            Dim cmd As New OleDbCommand(str, con)
            cmd.Parameters.AddWithValue("?", Val(TxtAcNo.Text))
            Dim dr As OleDbDataReader = cmd.ExecuteReader

            If dr.Read = False Then

                NotifyIcon1.Icon = SystemIcons.Error
                NotifyIcon1.Visible = True
                NotifyIcon1.Text = "VoterList 2022"
                NotifyIcon1.BalloonTipTitle = "AC No Checking From Database"
                NotifyIcon1.BalloonTipText = "Not Found"
                NotifyIcon1.ShowBalloonTip(3000)
                TxtAcNo.ForeColor = Color.Red
            Else

                NotifyIcon1.Icon = SystemIcons.Information
                NotifyIcon1.Visible = True
                NotifyIcon1.Text = "VoterList 2022"
                NotifyIcon1.BalloonTipTitle = "AC No Checking From Database"
                NotifyIcon1.BalloonTipText = "Data Available"
                NotifyIcon1.ShowBalloonTip(3000)
                TxtAcNo.ForeColor = Color.Black
            End If

            con.Close()
            dr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Checks the part against the AC currently in TxtAcNo, so the result depends on the AC box
    ''' being filled first. OleDb binds ? placeholders by position, so the two AddWithValue calls
    ''' must stay in this order.
    ''' </summary>
    Private Sub TxtPartNo_LostFocus(sender As Object, e As EventArgs) Handles TxtPartNo.LostFocus
        If con.State = ConnectionState.Open Then con.Close()
        con.Open()
        If TxtPartNo.Text = "" OrElse TxtPartNo.Text = " " Then
            TxtPartNo.Select()
        Else
            Dim str As String = "Select Part_No from Main where AC_no=? and Part_No=?"
            Dim cmd As New OleDbCommand(str, con)
            cmd.Parameters.AddWithValue("?", Val(TxtAcNo.Text))
            cmd.Parameters.AddWithValue("?", Val(TxtPartNo.Text))
            Dim dr As OleDbDataReader = cmd.ExecuteReader

            If dr.Read = False Then

                NotifyIcon1.Icon = SystemIcons.Error
                NotifyIcon1.Visible = True
                NotifyIcon1.Text = "VoterList 2022"
                NotifyIcon1.BalloonTipTitle = "Part No Checking From Database"
                NotifyIcon1.BalloonTipText = "Not Found"
                NotifyIcon1.ShowBalloonTip(3000)
                TxtPartNo.ForeColor = Color.Red
            Else
                NotifyIcon1.BalloonTipIcon = ToolTipIcon.Info
                NotifyIcon1.Icon = SystemIcons.Information
                NotifyIcon1.Visible = True
                NotifyIcon1.Text = "VoterList 2022"
                NotifyIcon1.BalloonTipTitle = "Part No Checking From Database"
                NotifyIcon1.BalloonTipText = "Data Available"
                NotifyIcon1.ShowBalloonTip(3000)
                TxtPartNo.ForeColor = Color.Black
            End If
            con.Close()
            dr.Close()
        End If
    End Sub
    ''' <summary>
    ''' Column indices follow dt1's column order: 0 serial, 1 house, 4 relation type, 7 sex, 8 age,
    ''' 9 voter id. It must run after DataSource is set, because the grid's columns are generated
    ''' from dt1 at that point.
    ''' </summary>
    Sub DatagridColumnSize_Change()
        Dgv1.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill


        Dgv1.Columns(0).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Dgv1.Columns(1).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Dgv1.Columns(4).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Dgv1.Columns(7).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Dgv1.Columns(8).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        Dgv1.Columns(9).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter


    End Sub
    ''' <summary>
    ''' Rebuilds the preview from scratch on each click. Previous rows, serials and grid content are
    ''' cleared before the checks. The order of the checks decides which single message the user
    ''' sees first.
    ''' </summary>
    Private Sub BtnImport2_Click(sender As Object, e As EventArgs) Handles BtnImport2.Click
        dt1.Dispose()
        dt.Dispose()
        dt1.Clear()
        importSerials.Clear()

        dt.Clear()
        Dgv1.DataSource = Nothing
        Dgv1.Rows.Clear()
        If con.State = ConnectionState.Open Then con.Close()
        con.Open()
        If TxtAcNo.Text = "" OrElse TxtAcNo.Text = " " Then
            MsgBox("Do not blank Ac No")
            TxtAcNo.Select()
        ElseIf TxtPartNo.Text = "" OrElse TxtPartNo.Text = " " Then
            MsgBox("Do not blank Part No")
            TxtPartNo.Select()
        ElseIf TxtAcNoPaste.Text = "" OrElse TxtAcNoPaste.Text = " " Then
            MsgBox("Do not blank Import AC Sl No")
            TxtAcNoPaste.Select()

        ElseIf (TxtAcNo.ForeColor = Color.Red OrElse TxtPartNo.ForeColor = Color.Red) Then
            MsgBox("That you enter Ac_No or Part_not data doesn't Exist in our Database
Please Change your Side which are correct")
            TxtAcNo.Select()
        Else
            ' The column set is added only once. Adding the same names again on a later click
            ' would throw because of duplicate column names.
            If dt1.Columns("Name") Is Nothing Then
                dt1.Columns.Add("SL_No in Part")
                dt1.Columns.Add("House_NO")
                dt1.Columns.Add("Name")
                dt1.Columns.Add("Surname")
                dt1.Columns.Add("rType")
                dt1.Columns.Add("rName")
                dt1.Columns.Add("rSurname")
                dt1.Columns.Add("Sex")
                dt1.Columns.Add("Age")
                dt1.Columns.Add("Voter_ID")
            End If

            ' The selected columns line up by position with dt1's ten columns, and the copy loop
            ' below works by index. Changing either list means changing the other.
            Dim str As String = "Select sl_no_in_part,house_No, voternm, 
                            voter_surnm, rtype,rname, rsurname, gender, 
                            age, epic_no from Main Where AC_no=? and 
                            Part_No=? ORDER BY sl_no_in_part"

            Dim adapter As New OleDbDataAdapter(str, con)
            adapter.SelectCommand.Parameters.AddWithValue("?", Val(TxtAcNo.Text))
            adapter.SelectCommand.Parameters.AddWithValue("?", Val(TxtPartNo.Text))

            adapter.Fill(dt)

            ' Must run before the copy loop, because the loop matches rows against the serials it
            ' collects.
            Count_Data()

            ' The outer loop walks dt in sl_no_in_part order, so the grid follows database order
            ' and not typed order. Example: typing "9,1-2" gives importSerials 9,1,2 but grid rows
            ' 1,2,9.
            For Each datarow As DataRow In dt.Rows
                For Each serial As Integer In importSerials


                    If datarow.Item(0) = serial Then

                        Dim newRow = dt1.Rows.Add()
                        newRow.Item(0) = datarow.Item(0)
                        newRow.Item(1) = datarow.Item(1)
                        newRow.Item(2) = datarow.Item(2)
                        newRow.Item(3) = datarow.Item(3)
                        newRow.Item(4) = datarow.Item(4)
                        newRow.Item(5) = datarow.Item(5)
                        newRow.Item(6) = datarow.Item(6)
                        newRow.Item(7) = datarow.Item(7)
                        newRow.Item(8) = datarow.Item(8)
                        newRow.Item(9) = datarow.Item(9)

                    End If

                Next
            Next

            Dgv1.AutoGenerateColumns = True
            Dgv1.DataSource = dt1

            DatagridColumnSize_Change()

            ' The total is read from the grid after binding, so it reflects the rows copied into
            ' dt1.
            LblTotalGridData.Text = "Total = " & Dgv1.Rows.Count
            Dgv1.Refresh()


            con.Close()
        End If
    End Sub

    ''' <summary>
    ''' Builds importSerials from a comma list of serials and "a-b" ranges, leaving out any serial
    ''' covered by TxtExcept. Example: "1-5,9" with except "2-3" gives 1,4,5,9. A serial already in
    ''' the list is not added twice. A range whose start is above its end adds nothing.
    ''' </summary>
    Sub Count_Data()

        Dim SplitData1 As String() = TxtAcNoPaste.Text.Split(",")
        ' An empty exclusion box is replaced by "0" so the inner loop always has an entry to
        ' compare against. That entry yields "NotDup" for every serial above zero. With the
        ' except box unchecked, the hidden exclusions are not used.
        If TxtExcept.Text = "" Then TxtExcept.Text = "0"
        Dim SplitData2 As String() = If(ChkExcept.Checked, TxtExcept.Text, "0").Split(",")
        Dim data1() As String
        Dim S1, S2 As Integer
        Dim data2() As String
        Dim d1, d2 As Integer
        Dim DupCheck As String = Nothing

        Try
            ' Each comma piece is converted to Integer implicitly. A piece that is empty or not
            ' numeric throws, and the Catch shows the error with importSerials keeping what was
            ' added so far. Example: "1,,3" stops after adding 1. In "1-2-3" only the first two
            ' parts are used.
            For i = 0 To SplitData1.Length - 1
                If (SplitData1(i).Contains("-")) Then
                    data1 = SplitData1(i).Split("-")
                    S1 = data1(0)
                    S2 = data1(1)
                    For s = S1 To S2

                        ' For one candidate s, each exclusion entry is scanned. A match sets "Dup"
                        ' and leaves both the d loop and, through the check after it, the j loop.
                        ' Otherwise the last comparison leaves "NotDup".
                        For j = 0 To SplitData2.Length - 1
                            If SplitData2(j).Contains("-") Then
                                data2 = SplitData2(j).Split("-")
                                d1 = data2(0)
                                d2 = data2(1)
                                For d = d1 To d2
                                    If (s = d) Then
                                        DupCheck = "Dup"
                                        Exit For
                                    Else
                                        DupCheck = "NotDup"

                                    End If
                                Next
                            Else
                                d1 = SplitData2(j)
                                d2 = SplitData2(j)
                                For d = d1 To d2
                                    If (s = d) Then
                                        DupCheck = "Dup"
                                        Exit For
                                    Else
                                        DupCheck = "NotDup"

                                    End If
                                Next
                            End If

                            If DupCheck = "Dup" Then Exit For
                        Next

                        ' ArrayList.Contains compares boxed integers by value, so overlapping
                        ' pieces such as "1-5,3" add 3 once. Resetting DupCheck means the next
                        ' serial's result comes only from its own scan.
                        If DupCheck = "NotDup" Then
                            If importSerials.Contains(s) = False Then
                                importSerials.Add(s)
                            End If

                            DupCheck = Nothing

                        End If

                    Next
                Else

                    ' A single serial is treated as a range of one, so the same exclusion scan
                    ' applies to it.
                    S1 = SplitData1(i)
                    S2 = SplitData1(i)
                    For s = S1 To S2

                        For j = 0 To SplitData2.Length - 1
                            If SplitData2(j).Contains("-") Then
                                data2 = SplitData2(j).Split("-")
                                d1 = data2(0)
                                d2 = data2(1)
                                For d = d1 To d2
                                    If (s = d) Then
                                        DupCheck = "Dup"
                                        Exit For
                                    Else
                                        DupCheck = "NotDup"

                                    End If
                                Next
                            Else
                                d1 = SplitData2(j)
                                d2 = SplitData2(j)
                                For d = d1 To d2
                                    If (s = d) Then
                                        DupCheck = "Dup"
                                        Exit For
                                    Else
                                        DupCheck = "NotDup"

                                    End If
                                Next
                            End If

                            If DupCheck = "Dup" Then Exit For
                        Next


                        If DupCheck = "NotDup" Then
                            If importSerials.Contains(s) = False Then
                                importSerials.Add(s)
                            End If

                            DupCheck = Nothing

                        End If

                    Next
                End If
            Next
        Catch ex As Exception
            MsgBox(ex.ToString())

        End Try

    End Sub

    ''' <summary>
    ''' AC and part numbers accept digits and control keys only, so Val in the lookups sees plain
    ''' numbers.
    ''' </summary>
    Private Sub TxtAcno_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAcNo.KeyPress
        If (Not Char.IsDigit(e.KeyChar)) And (Not Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub
    Private Sub TxtPartNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtPartNo.KeyPress
        If (Not Char.IsDigit(e.KeyChar)) And (Not Char.IsControl(e.KeyChar)) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Writes every grid row into voterlist for the area in LblAreaID. It depends on BtnImport2
    ''' having filled Dgv1 and on LblAreaID already holding an id.
    ''' </summary>
    Private Sub BtnImport3_Click(sender As Object, e As EventArgs) Handles BtnImport3.Click
        Dim transaction As OleDbTransaction = Nothing
        If conn.State = ConnectionState.Open Then conn.Close()
        Try
            conn.Open()

            ' If the combo holds neither choice, sl_no stays 0 and rows are numbered from 0.
            ' Example: appending to an area with 120 rows starts at 121. Inserting 3 rows after 50
            ' moves 51 onward up by 3, and the new rows take 51 to 53.
            Dim sl_no As Integer = 0
            If CmbBeforeImport.Text = "Append at Bottom" Then
                sl_no = GetTotalData(LblAreaID.Text) + 1
            ElseIf CmbBeforeImport.Text = "Insert After SlNo" Then
                ' The shift runs on conn before BeginTransaction, so it is not part of the
                ' transaction begun below.
                InsertAfter_SlnoChange(LblAreaID.Text, Dgv1.RowCount)
                sl_no = Val(TxtImport1stSlNo.Text) + 1

            End If
            transaction = conn.BeginTransaction()

            ' Create OleDb command with transaction
            Dim cmd As New OleDbCommand("
            INSERT INTO voterlist ([areaid],[slno],[newslno],[houseno],[nm],[surname],
                                   [rtype],[rname],[rsurname],[age],[sex],[aclistno],[idcard_no],
                                   [statustype],[acpartno],[acno])
            VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)", conn, transaction)

            ' Parameters
            With cmd.Parameters
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.Integer)
                .Add("?", OleDbType.Integer)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.Integer)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
                .Add("?", OleDbType.VarChar)
            End With

            ' Loop through rows
            Dim firstSlNo As Integer = sl_no
            For i As Integer = 0 To Dgv1.RowCount - 1
                ' A failed row is logged to error.txt and skipped. sl_no is not advanced, so the
                ' rows that do succeed stay consecutive, and the transaction still commits them.
                ' The message below counts only those.
                Try
                    With cmd.Parameters
                        .Item(0).Value = LblAreaID.Text
                        .Item(1).Value = sl_no
                        .Item(2).Value = sl_no
                        ' Grid access is column first, then row. A house number of DBNull or the
                        ' text "NULL" is stored as empty.
                        .Item(3).Value = If(IsDBNull(Dgv1.Item(1, i).Value) OrElse Dgv1.Item(1, i).Value = "NULL", "", Dgv1.Item(1, i).Value)   ' House_NO
                        .Item(4).Value = Dgv1.Item(2, i).Value   ' Name
                        .Item(5).Value = If(IsDBNull(Dgv1.Item(3, i).Value), "", Dgv1.Item(3, i).Value) 'surname
                        .Item(6).Value = Dgv1.Item(4, i).Value   ' rType
                        .Item(7).Value = Dgv1.Item(5, i).Value    ' rName
                        .Item(8).Value = If(IsDBNull(Dgv1.Item(6, i).Value), "", Dgv1.Item(6, i).Value)  ' rSurname
                        ' Age sits in grid column 8 and sex in column 7, but the INSERT lists age
                        ' before sex, so the indices cross here.
                        .Item(9).Value = Dgv1.Item(8, i).Value      ' Age
                        .Item(10).Value = Dgv1.Item(7, i).Value    ' Sex
                        ' aclistno keeps the voter's serial within the source part, and slno and
                        ' newslno get the new area serial.
                        .Item(11).Value = Dgv1.Item(0, i).Value
                        .Item(12).Value = Dgv1.Item(9, i).Value   ' Voter_ID
                        .Item(13).Value = "N"
                        ' Part and AC numbers are written as the raw text of their boxes, not the
                        ' Val values used in the lookups.
                        .Item(14).Value = TxtPartNo.Text
                        .Item(15).Value = TxtAcNo.Text
                    End With
                    cmd.ExecuteNonQuery()

                    sl_no = sl_no + 1
                Catch ex1 As Exception
                    Using writer As New StreamWriter(Application.StartupPath & "\error.txt", True)
                        writer.WriteLine("Row " & (i + 1) & ": " & ex1.Message)
                    End Using
                End Try
            Next


            ' Commit comes after the loop, so rows inserted before a general error are undone by
            ' the rollback below.
            transaction.Commit()
            conn.Close()
            MessageBox.Show("Total " & (sl_no - firstSlNo) & " data imported successfully" & If(sl_no - firstSlNo < Dgv1.RowCount, vbCrLf & (Dgv1.RowCount - (sl_no - firstSlNo)) & " failed, see error.txt", ""), "Data Import", MessageBoxButtons.OK, MessageBoxIcon.Information)
            ' Closing raises the Closing handler, which disposes this form. The calls after it
            ' refresh the other forms.
            Me.Close()
            FrmVoterEntry.LoadAreaFields()

            FrmVoterList.Refresh()

        Catch ex As Exception
            ' Rollback is wrapped in its own Try because it can throw, for example when the commit
            ' already succeeded or the connection dropped. The original error is then still logged
            ' and shown.
            Try
                If transaction IsNot Nothing Then transaction.Rollback()

            Catch
            End Try

            Using writer As New StreamWriter(Application.StartupPath & "\error.txt", True)
                writer.WriteLine("General Error: " & ex.Message)
            End Using
            MsgBox("Error: " & ex.Message)

        Finally
            If conn.State = ConnectionState.Open Then conn.Close()

        End Try

    End Sub
    ''' <summary>
    ''' Moves serials above insert_slno up by insertCount, from the highest down. Going downward
    ''' means each row lands in a slot already emptied. Going upward, a moved row would match the
    ''' WHERE again on a later step. Example: last 100, insert after 50, count 3 moves 100 to 103
    ''' first and 51 to 54 last.
    ''' </summary>
    Private Sub InsertAfter_SlnoChange(areaID As String, insertCount As Integer)
        Dim insert_slno As Integer = Val(TxtImport1stSlNo.Text)
        ' The voter count is used as the highest serial to shift.
        Dim last_slno As Integer = FrmVoterEntry.VoterCount(areaID, conn)

        If conn.State <> ConnectionState.Open Then conn.Open()

        For i As Integer = last_slno To insert_slno + 1 Step -1
            Dim query As String = "UPDATE voterlist SET slno = ? WHERE areaid = ? AND slno = ?"
            Using cmd As New OleDbCommand(query, conn)
                cmd.Parameters.AddWithValue("?", i + insertCount)
                cmd.Parameters.AddWithValue("?", areaID)
                cmd.Parameters.AddWithValue("?", i)
                cmd.ExecuteNonQuery()
            End Using
        Next
    End Sub


    ''' <summary>
    ''' Counts the area's rows on conn, which the caller must have opened. Appending uses this count
    ''' plus one as the next serial.
    ''' </summary>
    Function GetTotalData(areaID As String) As Integer
        Dim total As Integer = 0

        Dim countCmd As New OleDbCommand("SELECT COUNT(*) FROM voterlist WHERE areaid = ?", conn)
        countCmd.Parameters.AddWithValue("?", areaID)
        total = Convert.ToInt32(countCmd.ExecuteScalar())

        Return total
    End Function
    ''' <summary>
    ''' Only the first matching area is read. If no name matches, LblAreaID keeps its previous text.
    ''' </summary>
    Sub LoadAreaId()
        If conn1.State = ConnectionState.Open Then conn1.Close()
        conn1.Open()

        Dim area_sql As String = "SELECT AREAID FROM area WHERE NAM = ?"
        Using area_comm As New OleDbCommand(area_sql, conn1)
            area_comm.Parameters.AddWithValue("?", TxtAreaName.Text)
            Using rdr1 As OleDbDataReader = area_comm.ExecuteReader
                If rdr1.Read Then
                    LblAreaID.Text = rdr1.Item(0).ToString
                End If
            End Using
        End Using
        conn1.Close()
    End Sub

    Private Sub BtnCancel_Click(sender As Object, e As EventArgs) Handles BtnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The form is disposed as it closes, so it cannot be shown again. A new instance reads
    ''' LastWork.txt again when it is constructed.
    ''' </summary>
    Private Sub FrmImport_Closing(sender As Object, e As CancelEventArgs) Handles Me.Closing
        MyBase.Dispose()

    End Sub
End Class
