' Manages the area table of the current election's Access database (voterlist_.accdb). The
' database folder is built from the first three lines of LastWork.txt. BtnAdd_Click either inserts
' or updates one area from the text boxes, or, in auto mode, hands off to AddAutoWard to create a
' run of numbered wards. LoadLastAreaData prefills the shared fields from the highest AREAID row,
' and BtnCopy2All_Click writes those shared fields onto every row. All methods share one
' form-level connection, and each one closes it first if it is open and then reopens it. After a
' save, the area list on FrmVoterEntry is reloaded.
Imports System.Data.OleDb
Imports System.IO
Public Class FrmArea
    ''' <summary>
    ''' These fields are set while the form is constructed, so ReadAllLines throws before the form
    ''' exists if LastWork.txt is missing. If the file has fewer than three lines, line(2) raises an
    ''' index error.
    ''' </summary>
    Dim filepath As String = Application.StartupPath + "\LastWork.txt"
    Dim line() As String = IO.File.ReadAllLines(filepath)
    ''' <summary>
    ''' The first three lines of LastWork.txt become nested folder names under StartupPath\Election,
    ''' and that folder holds the database file.
    ''' </summary>
    Dim dataPath As String = Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    ''' <summary>
    ''' One connection object is shared by every method here, so each method closes it if open
    ''' before opening it again.
    ''' </summary>
    Dim conn As OleDbConnection = New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" + dataPath + "\voterlist_.accdb;Persist Security Info=False;")
    ''' <summary>
    ''' Shows a message for the first failing rule, moves focus to that control and returns False.
    ''' It returns True only when every rule passes.
    ''' </summary>
    Private Function ValidateFields() As Boolean
        ' Dictionary insertion order sets the check order, so the first blank field in this list
        ' is the one reported. The value is the caption used in the message.
        Dim fieldsToCheck As New Dictionary(Of Control, String) From {
        {TxtAreaID, "AreaID"},
        {TxtAreaNm, "Area Name"},
        {TxtAcNo, "Ac No"},
        {TxtAcName, "Ac Name"},
        {TxtZillaParsad, "ZillaParisada"},
        {TxtSubdiv, "Subdivision"},
        {TxtDistrict, "District"},
        {TxtBlock, "Block"},
        {TxtPs, "Thana"},
        {TxtGp, "Panchayat"},
        {TxtGpEng, "Panchayat English Name"},
        {TxtBlockEng, "Block English Name"},
        {TxtWardNo, "Ward No"},
        {TxtBoothNo, "Booth No"},
        {TxtBoothNm, "Booth Name"},
        {TxtWardNm, "Ward Name"},
        {TxtLocation, "Comment"}
    }

        ' Fields to skip if ChkAuto is checked and visible
        Dim checkAutoSkipFields As New List(Of Control) From {
        TxtAreaID,
        TxtWardNo, TxtWardNm,
        TxtBoothNo, TxtBoothNm, TxtLocation
    }

        ' In auto mode the area ID and the ward, booth and location fields are generated or left
        ' empty by AddAutoWard, so they are not required.
        For Each pair As KeyValuePair(Of Control, String) In fieldsToCheck
            ' Skip skip-list fields if ChkAuto is checked and visible
            If ChkAuto.Checked AndAlso ChkAuto.Visible AndAlso checkAutoSkipFields.Contains(pair.Key) Then
                Continue For
            End If

            ' Validation check
            If String.IsNullOrWhiteSpace(pair.Key.Text) Then
                MessageBox.Show(Me, $"{pair.Value} is Blank", pair.Value, MessageBoxButtons.OK, MessageBoxIcon.Information)
                pair.Key.Select()
                Return False
            End If
        Next

        ' Block name change unless it's "Area 01"
        If Not ChkAuto.Checked AndAlso TxtAreaID.Text = "1" AndAlso TxtAreaNm.Text <> "Area 01" Then
            MessageBox.Show(Me, "You Can't Change Area Name", "Area Name Checking Before Update", MessageBoxButtons.OK, MessageBoxIcon.Information)
            TxtAreaNm.Select()
            Return False
        End If

        ' Leading zeros are rejected so ward and booth numbers are compared as typed, for example
        ' "5" and not "05". The KeyPress handlers already limit these boxes to digits.
        If Not ChkAuto.Checked Then

            ' Ward No checking
            If TxtWardNo.Text.StartsWith("0") Then
                MessageBox.Show(Me, "Type Without Zero in Ward No", "Zero Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
                TxtWardNo.Select()
                Return False
            End If

            ' Booth No chacking
            If TxtBoothNo.Text.StartsWith("0") Then
                MessageBox.Show(Me, "Type Without Zero in Booth No", "Zero Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
                TxtBoothNo.Select()
                Return False
            End If
        End If

        Return True
    End Function
    ''' <summary>
    ''' Returns True when no row has the typed WARDNO. When editing, excludeAreaID leaves out the
    ''' area's own row, so keeping its current ward number does not count as a clash.
    ''' </summary>
    Private Function IsWardNoAvailable(Optional excludeAreaID As String = "") As Boolean
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        conn.Open()

        ' OleDb binds "?" placeholders by position, so the two values must be added in the same
        ' order as the placeholders appear in the SQL.
        Dim query As String = "SELECT 1 FROM area WHERE WARDNO = ?"
        If excludeAreaID <> "" Then
            query &= " AND AREAID <> ?"
        End If

        Dim cmd = New OleDbCommand(query, conn)
        cmd.Parameters.AddWithValue("?", TxtWardNo.Text)
        If excludeAreaID <> "" Then cmd.Parameters.AddWithValue("?", excludeAreaID)

        ' Reading even one row means the ward number is taken; the actual value is not needed.
        Dim exists As Boolean = cmd.ExecuteReader().Read()
        conn.Close()

        Return Not exists
    End Function
    ''' <summary>
    ''' Runs one of two paths. Auto mode creates many wards at once. Otherwise, with both checkboxes
    ''' hidden and the button labelled SAVE, it saves a single area. Any other state does nothing
    ''' after validation.
    ''' </summary>
    Private Sub BtnAdd_Click(sender As Object, e As EventArgs) Handles BtnAdd.Click
        If Not ValidateFields() Then Exit Sub

        If ChkAuto.Checked AndAlso ChkAuto.Visible Then
            ' TxtAutoWard is the number of wards to create. It is passed as text and converted to
            ' the Integer parameter of AddAutoWard, so it must be numeric here.
            If String.IsNullOrWhiteSpace(TxtAutoWard.Text) OrElse Not IsNumeric(TxtAutoWard.Text) Then
                MessageBox.Show(Me, "Please enter a valid numeric no", "Invalid Input", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                TxtAutoWard.Select()
                Exit Sub
            End If
            AddAutoWard(TxtAutoWard.Text, conn)
            Exit Sub
        ElseIf ChkAuto.Visible = False AndAlso ChkOnebyOne.Visible = False AndAlso BtnAdd.Text = "SAVE" Then
            Dim sqlQuery As String = Nothing
            ' Close the connection if open
            If conn.State = ConnectionState.Open Then conn.Close()

            ' LblEditAndNew selects the statement: "New" inserts, "Edit" updates the row whose
            ' AREAID matches TxtAreaID.
            If LblEditAndNew.Text = "New" Then
                ' For a new area the ward number must be unused by every row. On a clash the box
                ' is cleared so a new number can be typed.
                If Not IsWardNoAvailable() Then
                    MessageBox.Show(Me, "Ward No " & TxtWardNo.Text & " is already used. Please type a new one.", "Ward No Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    TxtWardNo.Text = ""
                    TxtWardNo.Select()
                    Return
                End If

                sqlQuery = "Insert into area 
                (AREAID,NAM, SUBDIVISIO,AC_NAME,ZILLA_PARISAD,DISTRICT, BLOCK,
                 BLOCKPREFI,NAC,PSPREFIX,AC_NO,WARDNO,WARDNAME,PS,BOOTHNO,BOOTHNAME,COMMENT) VALUES(areaid,@nam, 
                @subdivi, @acname, @zillaparisad, @district, @block,@blockeng,@nac,@naceng,@acno, 
               @wardno,@wardname, @ps, @boothno,@boothname,@comment)"

            ElseIf LblEditAndNew.Text = "Edit" Then
                ' When editing, the check excludes this area's own row, so only other areas can
                ' cause a clash and the typed value is kept.
                If Not IsWardNoAvailable(TxtAreaID.Text) Then
                    MessageBox.Show(Me, "Ward No " & TxtWardNo.Text & " is already used in another area.", "Ward No Check", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    TxtWardNo.Select()
                    Return
                End If

                ' AREAID is set from the same TxtAreaID used in the WHERE clause, so the key
                ' itself does not change.
                sqlQuery = "UPDATE area 
                SET AREAID=@areaid, NAM = @nam, 
                SUBDIVISIO = @subdivi, 
                AC_NAME = @acname, 
                ZILLA_PARISAD = @zillaparisad,
                DISTRICT = @district, 
                BLOCK = @block,
                BLOCKPREFI=@blockeng,
                NAC = @nac,
                PSPREFIX=@naceng,
                AC_NO = @acno, 
                WARDNO = @wardno, 
                WARDNAME = @wardname, 
                PS = @ps, 
                BOOTHNO = @boothno,
                BOOTHNAME = @boothname, 
                COMMENT = @comment 
                WHERE AREAID = @whereareaid"
            End If

            Try
                If conn.State = ConnectionState.Open Then conn.Close()
                conn.Open()

                ' Parameters are added in the same order as the placeholders in both statements.
                ' @whereareaid is added last and only for Edit, matching its position at the end
                ' of the UPDATE.
                Dim cmd As New OleDbCommand(sqlQuery, conn)
                cmd.Parameters.AddWithValue("@areaid", TxtAreaID.Text)
                cmd.Parameters.AddWithValue("@nam", TxtAreaNm.Text)
                cmd.Parameters.AddWithValue("@subdivi", TxtSubdiv.Text)
                cmd.Parameters.AddWithValue("@acname", TxtAcName.Text)
                cmd.Parameters.AddWithValue("@zillaparisad", TxtZillaParsad.Text)
                cmd.Parameters.AddWithValue("@district", TxtDistrict.Text)
                cmd.Parameters.AddWithValue("@block", TxtBlock.Text)
                cmd.Parameters.AddWithValue("@blockeng", TxtBlockEng.Text)
                cmd.Parameters.AddWithValue("@nac", TxtGp.Text)
                cmd.Parameters.AddWithValue("@naceng", TxtGpEng.Text)
                cmd.Parameters.AddWithValue("@acno", TxtAcNo.Text)
                cmd.Parameters.AddWithValue("@wardno", TxtWardNo.Text)
                cmd.Parameters.AddWithValue("@wardname", TxtWardNm.Text)
                cmd.Parameters.AddWithValue("@ps", TxtPs.Text)
                cmd.Parameters.AddWithValue("@boothno", TxtBoothNo.Text)
                cmd.Parameters.AddWithValue("@boothname", TxtBoothNm.Text)
                cmd.Parameters.AddWithValue("@comment", TxtLocation.Text)
                If LblEditAndNew.Text = "Edit" Then cmd.Parameters.AddWithValue("@whereareaid", TxtAreaID.Text)

                cmd.ExecuteNonQuery()
                If LblEditAndNew.Text = "New" Then
                    MessageBox.Show(Me, TxtAreaNm.Text & " data Create Success", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                ElseIf LblEditAndNew.Text = "Edit" Then
                    MessageBox.Show(Me, TxtAreaNm.Text & " data Update Success", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If

            Catch ex As Exception
                ' The message goes to error.txt beside the executable, and the full exception text
                ' is shown to the user.
                File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
                MsgBox(ex.ToString)
            Finally
                ' This runs on success and failure alike. FrmVoterEntry's area combo box is
                ' reloaded with distinct NAM values, its area fields are reloaded, and this form
                ' then closes.
                conn.Close()
                FrmVoterEntry.AutoGetData(FrmVoterEntry.CmbAreaName, "Select NAM from area group by NAM", conn)
                FrmVoterEntry.CmbAreaName.Refresh()
                FrmVoterEntry.LoadAreaFields()
                Close()
            End Try
        End If
    End Sub


    ''' <summary>
    ''' Prefills the shared fields (subdivision, AC, zilla parisad, district, block, GP, PS) from
    ''' the row with the highest AREAID, so the next area starts from the last one entered. Ward and
    ''' booth fields are left alone. An empty table leaves every box unchanged.
    ''' </summary>
    Public Sub LoadLastAreaData()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        Try
            conn.Open()
            Dim cmd As New OleDbCommand("SELECT TOP 1 * FROM area ORDER BY AREAID DESC", conn)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                TxtSubdiv.Text = reader("SUBDIVISIO").ToString()
                TxtAcName.Text = reader("AC_NAME").ToString()
                TxtZillaParsad.Text = reader("ZILLA_PARISAD").ToString()
                TxtDistrict.Text = reader("DISTRICT").ToString()
                TxtBlock.Text = reader("BLOCK").ToString()
                TxtBlockEng.Text = reader("BLOCKPREFI").ToString()
                TxtGp.Text = reader("NAC").ToString()
                TxtGpEng.Text = reader("PSPREFIX").ToString()
                TxtAcNo.Text = reader("AC_NO").ToString()
                TxtPs.Text = reader("PS").ToString()

                ' Handle AreaName removing index
                Dim fullString As String = reader("NAM").ToString()
                ' AddAutoWard names rows like "Name - 03". Cutting at the last hyphen and trimming
                ' turns that back into "Name". A name without a hyphen is used whole.
                If fullString.Contains("-") Then
                    Dim result As String = fullString.Substring(0, fullString.LastIndexOf("-")).Trim()
                    TxtAreaNm.Text = result
                Else
                    TxtAreaNm.Text = fullString
                End If
            End If
            reader.Close()
            conn.Close()
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error loading last area: " & ex.Message)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts totalWard new rows after the current maximum AREAID. Each row copies the shared text
    ''' boxes and gets a numbered name. Ward, booth and comment columns are not set.
    ''' </summary>
    Public Sub AddAutoWard(ByVal totalWard As Integer, ByVal conn As OleDbConnection)
        If conn.State = ConnectionState.Open Then conn.Close()
        Try
            conn.Open()

            Dim cmdLastArea As New OleDbCommand("SELECT MAX(AREAID) FROM area", conn)
            Dim lastAreaIdObj = cmdLastArea.ExecuteScalar()
            ' An empty table gives MAX = NULL, which is treated as 0, so numbering starts at
            ' AREAID 1.
            Dim lastAreaId As Integer = If(IsDBNull(lastAreaIdObj), 0, Convert.ToInt32(lastAreaIdObj))

            ' With a maximum of 1 and totalWard 3, the loop inserts AREAIDs 2, 3 and 4 named "Name
            ' - 01", "- 02" and "- 03". The suffix is newAreaId - 1 padded to two digits. On an
            ' empty table the first suffix is "00".
            For i As Integer = 1 To totalWard
                ' A failed insert is logged and reported, and the loop goes on with the next
                ' number. The success message below is still shown afterwards.
                Try
                    Dim cmd As New OleDbCommand("INSERT INTO area ([AREAID], [NAM], [SUBDIVISIO], [AC_NAME], " &
                                                       "[ZILLA_PARISAD], [DISTRICT], [BLOCK], [BLOCKPREFI], [NAC], [PSPREFIX], [AC_NO], [PS]) " &
                                                       "VALUES (@AREA_ID, @NAM, @subdivi, @acname, @zillaparisad, @district, @block, @blockeng, @nac, @naceng, @acno, @ps)", conn)

                    ' IDs come only from the maximum read once before the loop, so the numbers
                    ' depend on no other writer adding rows meanwhile.
                    Dim newAreaId As Integer = lastAreaId + i
                    Dim wardNo As String = (newAreaId - 1).ToString("D2")

                    cmd.Parameters.AddWithValue("@AREA_ID", newAreaId)
                    cmd.Parameters.AddWithValue("@NAM", TxtAreaNm.Text & " - " & wardNo)
                    cmd.Parameters.AddWithValue("@subdivi", TxtSubdiv.Text)
                    cmd.Parameters.AddWithValue("@acname", TxtAcName.Text)
                    cmd.Parameters.AddWithValue("@zillaparisad", TxtZillaParsad.Text)
                    cmd.Parameters.AddWithValue("@district", TxtDistrict.Text)
                    cmd.Parameters.AddWithValue("@block", TxtBlock.Text)
                    cmd.Parameters.AddWithValue("@blockeng", TxtBlockEng.Text)
                    cmd.Parameters.AddWithValue("@nac", TxtGp.Text)
                    cmd.Parameters.AddWithValue("@naceng", TxtGpEng.Text)
                    cmd.Parameters.AddWithValue("@acno", TxtAcNo.Text)
                    cmd.Parameters.AddWithValue("@ps", TxtPs.Text)
                    cmd.ExecuteNonQuery()
                Catch ex As Exception
                    File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.ToString() & Environment.NewLine)
                    MsgBox("Error inserting record: " & ex.Message)
                End Try
            Next

            MsgBox("Ward(s) created successfully.")
            conn.Close()
            ' The form closes only after the whole loop. An error in the outer block, such as
            ' failing to open the database or read the maximum, leaves it open.
            Close()

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Database error: " & ex.Message)
            conn.Close()
        End Try
    End Sub


    ''' <summary>
    ''' Reloads FrmVoterEntry's area combo box with distinct NAM values and its area fields, using
    ''' this form's connection. It then closes the connection and this form, whether or not the
    ''' reload failed.
    ''' </summary>
    Private Sub RefreshData()
        ' Close the connection if it's open
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

        ' Open the connection if it's closed
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Try
            ' Call the AutoGetData function
            FrmVoterEntry.AutoGetData(FrmVoterEntry.CmbAreaName, "SELECT NAM FROM area GROUP BY NAM", conn)

            ' Refresh the combobox and load text
            FrmVoterEntry.CmbAreaName.Refresh()
            FrmVoterEntry.LoadAreaFields()
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error during data refresh: " & ex.Message, MsgBoxStyle.Critical, "Error")
        Finally
            ' Ensure connection is closed and form is closed
            conn.Close()
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Re-reads LastWork.txt to show the resolved election folder. The folder is the same one used
    ''' to build the connection string.
    ''' </summary>
    Private Sub FrmArea_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim filepath As String = Application.StartupPath & "\LastWork.txt"
        Dim lines() As String = IO.File.ReadAllLines(filepath)

        ' Display the path in the Label
        LblPath.Text = Path.Combine(Application.StartupPath & "\Election\", lines(0), lines(1), lines(2))
    End Sub

    ''' <summary>
    ''' ChkAuto and ChkOnebyOne act as a pair of exclusive modes. Checking one clears the other, and
    ''' that fires the other's handler, which finds this box still checked and reapplies the same
    ''' layout.
    ''' </summary>
    Private Sub ChkAuto_CheckedChanged(sender As Object, e As EventArgs) Handles ChkAuto.CheckedChanged
        If ChkAuto.Checked Then
            SetControlsVisibility(True)
            ChkOnebyOne.Checked = False
        ElseIf ChkOnebyOne.Checked Then
            SetControlsVisibility(False)
            ChkAuto.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' True sets up auto mode: the ward count box is shown, and area ID, ward, booth and location
    ''' are locked because AddAutoWard generates or skips them. Copy-to-all is enabled and edit is
    ''' disabled. False reverses these. The shared fields and BtnAdd stay enabled in both modes.
    ''' </summary>
    Private Sub SetControlsVisibility(isAutoChecked As Boolean)
        TxtAutoWard.Visible = isAutoChecked
        TxtAreaID.Enabled = Not isAutoChecked
        TxtAreaNm.Enabled = True

        TxtAcNo.Enabled = True
        TxtAcName.Enabled = True
        TxtZillaParsad.Enabled = True
        TxtDistrict.Enabled = True
        TxtSubdiv.Enabled = True
        TxtPs.Enabled = True
        TxtBlock.Enabled = True
        TxtGp.Enabled = True

        TxtWardNo.Enabled = Not isAutoChecked
        TxtWardNm.Enabled = Not isAutoChecked
        TxtBoothNo.Enabled = Not isAutoChecked
        TxtBoothNm.Enabled = Not isAutoChecked
        TxtLocation.Enabled = Not isAutoChecked
        TxtBlockEng.Enabled = True
        TxtGpEng.Enabled = True

        BtnCopy2All.Enabled = isAutoChecked
        BtnEdit.Enabled = Not isAutoChecked
        BtnAdd.Enabled = True
    End Sub

    Private Sub ChkOnebyOne_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOnebyOne.CheckedChanged
        If ChkOnebyOne.Checked Then
            SetControlsVisibility(False)
            ChkAuto.Checked = False
        ElseIf ChkAuto.Checked Then
            SetControlsVisibility(True)
            ChkOnebyOne.Checked = False
        End If

    End Sub

    ''' <summary>
    ''' Looks up the typed WARDNO in any row. On a match it clears the box, refocuses it, shows a
    ''' message and returns False. With no match it closes the connection and returns True.
    ''' </summary>
    Private Function ward_checking()
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Dim sql As String = "Select WARDNO from area where WARDNO=?"
        Dim cmd As New OleDbCommand(sql, conn)
        cmd.Parameters.AddWithValue("?", TxtWardNo.Text)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        If reader.Read Then
            TxtWardNo.Text = ""
            TxtWardNo.Select()
            MessageBox.Show(Me, "Ward No " & TxtWardNo.Text & " is Available, Type New", "Ward No Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Return False
        Else
            If conn.State = ConnectionState.Open Then conn.Close()
            Return True
        End If
    End Function

    ''' <summary>
    ''' Reads the stored WARDNO for the typed AREAID. It returns True only when that row exists and
    ''' its ward number equals TxtWardNo. A different number or no matching row returns False.
    ''' </summary>
    Private Function editWard_checking()
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Dim sql As String = "Select WARDNO from area where areaid=?"
        Dim cmd As New OleDbCommand(sql, conn)
        cmd.Parameters.AddWithValue("?", TxtAreaID.Text)
        Dim reader As OleDbDataReader = cmd.ExecuteReader
        If reader.Read Then
            If TxtWardNo.Text <> reader.Item("WARDNO").ToString Then
                TxtWardNo.Select()
                Return False
            Else
                MessageBox.Show(Me, "Ward No " & TxtWardNo.Text & " is Available, Please Check", "Ward No Checking", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return True
            End If
        Else
            If conn.State = ConnectionState.Open Then conn.Close()
            Return False
        End If
    End Function

    Private Sub TxtWardNo_LostFocus(sender As Object, e As EventArgs) Handles TxtWardNo.LostFocus
    End Sub

    ''' <summary>
    ''' Only digits and control keys such as Backspace reach the box. There is no length limit here;
    ''' leading zeros are caught later in ValidateFields.
    ''' </summary>
    Private Sub TxtWardNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtWardNo.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    Private Sub TxtBoothNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtBoothNo.KeyPress
        If Not Char.IsDigit(e.KeyChar) And Not Char.IsControl(e.KeyChar) Then
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Validates the form, then writes the shared fields onto every row in the table. Those fields
    ''' are AC name and number, district, subdivision, block, zilla parisad, GP, PS, comment and the
    ''' two English-name columns. AREAID, name, ward and booth columns are not changed.
    ''' </summary>
    Private Sub BtnCopy2All_Click(sender As Object, e As EventArgs) Handles BtnCopy2All.Click
        If Not ValidateFields() Then Exit Sub
        Dim fields As New List(Of String)
        Try
            If conn.State = ConnectionState.Closed Then conn.Open()
            fields.Add(TxtAreaNm.Text)
            fields.Add(TxtAcName.Text)
            fields.Add(TxtDistrict.Text)
            fields.Add(TxtSubdiv.Text)
            fields.Add(TxtBlock.Text)
            fields.Add(TxtZillaParsad.Text)
            fields.Add(TxtGp.Text)
            fields.Add(TxtPs.Text)
            fields.Add(TxtLocation.Text)
            fields.Add(TxtBlockEng.Text)
            fields.Add(TxtGpEng.Text)
            fields.Add(TxtAcNo.Text)

            ' The loop runs one UPDATE per AREAID read, using the values collected in the list
            ' above.
            Dim selectAreaIdCmd As New OleDbCommand("SELECT AREAID FROM area", conn)
            Dim reader As OleDbDataReader = selectAreaIdCmd.ExecuteReader()
            Dim AreaId As Integer
            While reader.Read()
                AreaId = Convert.ToInt32(reader("AREAID"))
                ' OleDb binds these parameters by position, not by name. The 9th value added,
                ' fields(10) (TxtGpEng), lands in PSPREFIX, and the 10th, fields(9) (TxtBlockEng),
                ' lands in BLOCKPREFI. This matches how the insert and update paths map those
                ' boxes.
                Dim updateCmd As New OleDbCommand("UPDATE area SET AC_NAME = @acname, DISTRICT = @district, " _
                                                  & "SUBDIVISIO=@subd, BLOCK = @block, ZILLA_PARISAD = @zillaparsad, NAC = @nac, PS = @ps, COMMENT = @comment, " _
                                                  & "PSPREFIX = @psprefix, BLOCKPREFI = @blockprefix, AC_NO=@acno WHERE AREAID = @areaId", conn)

                updateCmd.Parameters.AddWithValue("@acname", fields(1))
                updateCmd.Parameters.AddWithValue("@district", fields(2))
                updateCmd.Parameters.AddWithValue("@subd", fields(3))
                updateCmd.Parameters.AddWithValue("@block", fields(4))
                updateCmd.Parameters.AddWithValue("@zillaparsad", fields(5))
                updateCmd.Parameters.AddWithValue("@nac", fields(6))
                updateCmd.Parameters.AddWithValue("@ps", fields(7))
                updateCmd.Parameters.AddWithValue("@comment", fields(8))
                updateCmd.Parameters.AddWithValue("@blockprefix", fields(10))
                updateCmd.Parameters.AddWithValue("@psprefix", fields(9))
                updateCmd.Parameters.AddWithValue("@acno", fields(11))
                updateCmd.Parameters.AddWithValue("@areaId", AreaId)
                updateCmd.ExecuteNonQuery()
            End While
            reader.Close()

            MessageBox.Show("All rows updated successfully!")
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error: " & ex.ToString())
        Finally
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Accepts digits and control keys only, and at most 2 digits. A third digit is blocked unless
    ''' some text is selected, because typing then replaces the selection.
    ''' </summary>
    Private Sub TxtAutoWard_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAutoWard.KeyPress
        ' Allow control keys (Backspace, Delete, etc.)
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            ' Not a control key and not a digit, so ignore the input
            e.Handled = True
        Else
            ' If it is a digit, limit the input to a maximum of 2 digits
            If Char.IsDigit(e.KeyChar) AndAlso TxtAutoWard.TextLength >= 2 AndAlso TxtAutoWard.SelectedText.Length = 0 Then
                ' If the length is already 2 and no text is selected, ignore further input
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same filter as TxtAutoWard but capped at 3 digits: with "123" already typed, a fourth digit
    ''' is dropped unless part of the text is selected.
    ''' </summary>
    Private Sub TxtAreaID_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAreaID.KeyPress
        ' Allow control keys (Backspace, Delete, etc.)
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            ' Not a control key and not a digit, so ignore the input
            e.Handled = True
        Else
            ' If it is a digit, limit the input to a maximum of 3 digits
            If Char.IsDigit(e.KeyChar) AndAlso TxtAreaID.TextLength >= 3 AndAlso TxtAreaID.SelectedText.Length = 0 Then
                ' If the length is already 3 and no text is selected, ignore further input
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Limits the AC number the same way as the area ID: digits and control keys only, up to 3
    ''' digits unless typing replaces selected text.
    ''' </summary>
    Private Sub TxtAcNo_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TxtAcNo.KeyPress
        ' Allow control keys (Backspace, Delete, etc.)
        If Not Char.IsControl(e.KeyChar) AndAlso Not Char.IsDigit(e.KeyChar) Then
            ' Not a control key and not a digit, so ignore the input
            e.Handled = True
        Else
            ' If it is a digit, limit the input to a maximum of 3 digits
            If Char.IsDigit(e.KeyChar) AndAlso TxtAcNo.TextLength >= 3 AndAlso TxtAcNo.SelectedText.Length = 0 Then
                ' If the length is already 3 and no text is selected, ignore further input
                e.Handled = True
            End If
        End If
    End Sub
End Class
