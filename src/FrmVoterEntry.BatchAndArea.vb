' Bulk voter maintenance and area records for the voter-entry form, all run through the shared OLE
' DB connection `conn`. Most methods open `conn`, run parameterized SQL and close it in a
' `Finally` or right after use. OLE DB binds `?` and `@name` placeholders by position, so each
' `AddWithValue` order must match the order of placeholders in the SQL. Batch delete and batch age
' change work only on the area whose id is in `LblAreaID`, and both reload the grid afterwards.
' Area creation reads the highest AREAID, prefills `FrmArea` from that row, and proposes the next
' id and a ward-numbered name. Failures are appended to error.txt in the startup folder and shown
' in a message box.
Imports System.IO
Imports System.Data.OleDb
Imports System.Text
Partial Public Class FrmVoterEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Asks for a CSV file and, for each data row, sets aclistno from column 4 on the voter
    ''' matching column 0 (id) and column 1 (areaid). For example, the line "12,3,7,45,46" sets
    ''' aclistno to 46 where id is 12 and areaid is 3. Rows are split on every comma with no quote
    ''' handling, so a quoted field that holds a comma shifts the columns. `updatedCount` adds up
    ''' the rows each UPDATE changed, so a line that matches no record adds 0.
    ''' </summary>
    Private Sub ImportAndUpdateFromCSV()
        Dim ofd As New OpenFileDialog()
        ofd.Filter = "CSV Files (*.csv)|*.csv"
        ofd.Title = "Import and Update ACNO"

        If ofd.ShowDialog() = DialogResult.OK Then
            Try
                Dim lines = File.ReadAllLines(ofd.FileName)   ' assume first row is header
                Dim updatedCount = 0

                conn.Open()

                ' Starting at index 1 skips the header row; an empty file or a file with only a
                ' header runs no updates and reports 0.
                For i = 1 To lines.Length - 1
                    Dim parts = lines(i).Split(","c)
                    If parts.Length < 5 Then Continue For   ' skip incomplete lines

                    Dim id = parts(0).Trim()    ' voterlist.id
                    Dim areaIdPart = parts(1).Trim()  ' area id
                    Dim newAcno = parts(4).Trim()   ' new aclistno value (5th column)

                    If IsNumeric(id) AndAlso IsNumeric(areaIdPart) AndAlso IsNumeric(newAcno) Then
                        ' Parameters are added in placeholder order: new aclistno, then id, then
                        ' areaid.
                        Dim cmd As New OleDbCommand("UPDATE voterlist SET aclistno = ? WHERE id = ? AND areaid = ?", conn)
                        cmd.Parameters.AddWithValue("?", Val(newAcno))
                        cmd.Parameters.AddWithValue("?", Val(id))
                        cmd.Parameters.AddWithValue("?", Val(areaIdPart))

                        updatedCount += cmd.ExecuteNonQuery()
                    End If

                Next

                MsgBox($"Updated {updatedCount} records successfully.", MsgBoxStyle.Information)

            Catch ex As Exception
                File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
                MsgBox("Error importing: " & ex.Message, MsgBoxStyle.Critical)
            Finally
                conn.Close()
            End Try
        End If
    End Sub
    ''' <summary>
    ''' Writes the current area's voters to a CSV whose header has five columns, while each data row
    ''' carries only four values. The empty fifth column is the one `ImportAndUpdateFromCSV` reads
    ''' as the new aclistno. Rows are selected by the id text in `LblAreaID`, while the file name
    ''' and the message use the area name from `CmbAreaName`. Values are written as they are, with
    ''' no quoting.
    ''' </summary>
    Private Sub ExportToCSV()
        Dim sfd As New SaveFileDialog()
        sfd.Filter = "CSV Files (*.csv)|*.csv"
        sfd.Title = "Export Voter List"
        sfd.FileName = "VoterExport_" & CmbAreaName.Text & ".csv"

        If sfd.ShowDialog() = DialogResult.OK Then
            Try
                Using writer As New StreamWriter(sfd.FileName, False, Encoding.UTF8)
                    writer.WriteLine("id,areaid,slno,aclistno,newaclistno")

                    Dim dt As New DataTable()
                    Using cmd As New OleDbCommand("SELECT id, areaid, slno, aclistno FROM voterlist WHERE areaid = ?", conn)
                        cmd.Parameters.AddWithValue("?", LblAreaID.Text)
                        conn.Open()
                        ' All rows are loaded into the DataTable and the connection is closed
                        ' before any data line is written to the file.
                        dt.Load(cmd.ExecuteReader())
                        conn.Close()
                    End Using
                    For Each dr As DataRow In dt.Rows
                        writer.WriteLine($"{dr("id")},{dr("areaid")},{dr("slno")},{dr("aclistno")}")
                    Next
                End Using

                MsgBox("Export completed for Area ID " & CmbAreaName.Text, MsgBoxStyle.Information)

            Catch ex As Exception
                File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
                MsgBox("Export failed: " & ex.Message, MsgBoxStyle.Critical)
                ' This close is needed because an exception between the open and the close above
                ' skips that close.
                conn.Close()
            End Try
        End If
    End Sub
    Private Sub ShowDialogFrmDup_Missing()
        Using dialog As New FrmDup_Missing()
            dialog.ShowDialog()
        End Using
    End Sub
    ''' <summary>
    ''' After a Yes, sets `LblMode` to "BatchAgeChange" and shows `frm_BatchChangeAge` modally; this
    ''' method does not reset the mode label afterwards.
    ''' </summary>
    Private Sub StartBatchChangeAge()
        Try
            Dim result As DialogResult = MessageBox.Show("Do you want to start Batch change Age", "Batch Age Change", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If result = DialogResult.Yes Then

                LblMode.Text = "BatchAgeChange"
                Using dialog As New frm_BatchChangeAge()
                    dialog.ShowDialog()
                End Using

            End If
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox(ex.ToString)
        End Try
    End Sub
    ''' <summary>
    ''' After a Yes, sets `LblMode` to "Batch Delete" and shows `FrmBatchDelete` modally; this
    ''' method does not reset the mode label afterwards.
    ''' </summary>
    Private Sub StartBatchDelete()
        Try
            Dim result As DialogResult = MessageBox.Show("Do you want to start Batch Delete", "Batch Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If result = DialogResult.Yes Then
                LblMode.Text = "Batch Delete"
                Using dialog As New FrmBatchDelete()
                    dialog.ShowDialog()
                End Using

            End If
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox(ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' Deletes the voters in the current area whose slno falls in the inclusive range, for example
    ''' 5 to 8 removes slno 5, 6, 7 and 8. Inputs go through `Val` and then `CInt`, which rounds, so
    ''' "3.6" becomes 4. A reversed range or a No answer exits before the `Try`, so the grid is not
    ''' reloaded in those cases. Serial numbers above the deleted range are not renumbered here.
    ''' </summary>
    Public Sub Voter_BatchDelete(ByVal fromSlNo As String, ByVal toSlNo As String)
        If Not IsNumeric(fromSlNo) OrElse Not IsNumeric(toSlNo) Then
            MsgBox("Invalid input values.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim areaIdText As String = LblAreaID.Text
        Dim fromNo As Integer = CInt(Val(fromSlNo))
        Dim toNo As Integer = CInt(Val(toSlNo))
        If fromNo > toNo Then
            MsgBox("From Serial No must be less than or equal to To Serial No.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim result As MsgBoxResult = MsgBox(
        $"Are you sure you want to delete voters from {fromNo} to {toNo} in - {CmbAreaName.Text}?",
        MsgBoxStyle.Question + MsgBoxStyle.YesNo
    )
        If result = MsgBoxResult.No Then Exit Sub
        Try
            ' Opening a connection that is already open throws, so it is closed first to start
            ' from a known state.
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()
            Dim sql As String = "DELETE FROM voterlist WHERE areaid = ? AND slno BETWEEN ? AND ?"

            Using cmd As New OleDbCommand(sql, conn)
                cmd.Parameters.AddWithValue("?", areaIdText)
                cmd.Parameters.AddWithValue("?", fromNo)
                cmd.Parameters.AddWithValue("?", toNo)

                Dim affected As Integer = cmd.ExecuteNonQuery()
                MsgBox($"{affected} voter(s) deleted.", MsgBoxStyle.Information)

            End Using
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error deleting voters: " & ex.Message, vbCritical)
        Finally
            conn.Close()
            ' Runs after a success and after a failure alike, so the grid shows what the database
            ' now holds.
            Reload_grid(False)
        End Try
    End Sub
    ''' <summary>
    ''' Adds `ageDelta` to the age of every voter in the current area with slno in the inclusive
    ''' range, with no confirmation prompt. A negative value lowers ages: from 10, to 12 and age
    ''' "-1" subtracts one year from slno 10 to 12. Under SQL rules, a Null age stays Null after the
    ''' addition.
    ''' </summary>
    Public Sub Voter_AgeChange(ByVal fromSlNo As String, ByVal toSlNo As String, ByVal ageChange As String)
        If Not IsNumeric(fromSlNo) OrElse Not IsNumeric(toSlNo) OrElse Not IsNumeric(ageChange) Then
            MsgBox("Invalid input values.", MsgBoxStyle.Exclamation)
            Exit Sub
        End If
        Dim areaIdText As String = LblAreaID.Text
        Dim fromNo As Integer = CInt(Val(fromSlNo))
        Dim toNo As Integer = CInt(Val(toSlNo))
        Dim ageDelta As Integer = CInt(Val(ageChange))
        If fromNo > toNo Then
            MsgBox("From Serial No must be less than or equal to To Serial No.", vbExclamation)
            Exit Sub
        End If
        Try
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()
            Dim sql As String = "UPDATE voterlist SET age = age + ? WHERE areaid = ? AND slno BETWEEN ? AND ?"
            Using cmd As New OleDbCommand(sql, conn)
                cmd.Parameters.AddWithValue("?", ageDelta)
                cmd.Parameters.AddWithValue("?", areaIdText)
                cmd.Parameters.AddWithValue("?", fromNo)
                cmd.Parameters.AddWithValue("?", toNo)
                Dim affected As Integer = cmd.ExecuteNonQuery()
                MsgBox("Age updated for " & affected & " voters.", MsgBoxStyle.Information)
            End Using
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error updating age: " & ex.Message, vbCritical)
        Finally
            conn.Close()
            Reload_grid(False)
        End Try
    End Sub

    Private Sub DeleteVoterList(id As Integer)
        If conn.State = ConnectionState.Open Then conn.Close()
        Dim query As String = "DELETE * FROM voterlist WHERE areaid=@AreaID AND slno=@Id"

        Using cmd As New OleDbCommand(query, conn)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.AddWithValue("@AreaID", LblAreaID.Text)
            cmd.Parameters.AddWithValue("@Id", id)

            conn.Open()
            cmd.ExecuteNonQuery()
            conn.Close()
        End Using
    End Sub
    ''' <summary>
    ''' Closes the gap left in slno after a deletion by moving each higher serial down by the number
    ''' of distinct entries in `ids`; duplicate ids count once. For example, with `batchdlt1stno` 5,
    ''' `batchdelete2ndno` 7 and two distinct ids, slno 7 becomes 5, 8 becomes 6 and 9 becomes 7.
    ''' The ascending order matters: each target number has already been freed, either by the
    ''' deletion or by an earlier step of this loop.
    ''' </summary>
    Private Sub Batch_Delete_UpdateSlNO()
        Dim query As String
        Dim uniqueIds As List(Of Integer) = ids.Distinct().ToList()
        Dim count As Integer = uniqueIds.Count
        Dim start As Integer = batchdlt1stno
        Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Open()
            ' The loop counter `i` only sets the number of passes; `start` is the value that moves
            ' forward one step per pass.
            For i As Integer = start To batchdelete2ndno
                query = "UPDATE voterlist SET slno=@slno WHERE areaid=@areaid AND slno=@slnoToUpdate"
                Using cmd As New OleDbCommand(query, conn)
                    cmd.Parameters.AddWithValue("@slno", start)
                    cmd.Parameters.AddWithValue("@areaid", LblAreaID.Text)
                    cmd.Parameters.AddWithValue("@slnoToUpdate", start + count)

                    cmd.ExecuteNonQuery()
                End Using
                start = start + 1
            Next
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error during batch delete: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Collects each distinct acno/acpartno pair as the text "acno-acpartno", for example 12 and 3
    ''' give "12-3", and appends them all to `Count_TextBox`. `Fill` opens and closes the connection
    ''' on its own when it finds it closed.
    ''' </summary>
    Private Sub GetData_areaVoterlist()
        Dim dt As New DataTable()
        Dim sqlQuery As String = "SELECT acno, acpartno FROM voterlist GROUP BY acno, acpartno"

        Try
            Using Da As New OleDbDataAdapter(sqlQuery, conn)
                Da.Fill(dt)
            End Using
            Count_TextBox.AddRange(dt.AsEnumerable().Select(Function(row) $"{row(0)}-{row(1)}").ToArray())
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error while fetching data: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Prepares `FrmArea` for a new area by copying the fields of the area with the highest AREAID
    ''' and proposing that id plus one. If no area row is read, for example when the table is empty
    ''' and the id is 0, nothing is prefilled and the dialog still opens.
    ''' </summary>
    Private Sub BtnNew_Click(sender As Object, e As EventArgs) Handles BtnNew.Click
        Try
            ' It is 0 for an empty table or after an error, and the call leaves the connection
            ' closed, so it is reopened below.
            Dim maxAreaIdValue As Integer = MaxAreaId(conn)

            FrmArea.LblEditAndNew.Text = "New"

            ' Fetch the last area and prefill data from it
            Dim sqlCmd As String = "SELECT AREAID, NAM, SUBDIVISIO, AC_NO, AC_NAME, DISTRICT, BLOCK, ZILLA_PARISAD, NAC, WARDNO, WARDNAME, PS, BOOTHNO, BOOTHNAME, COMMENT, PSPREFIX, BLOCKPREFI FROM area WHERE AREAID=@areaid"

            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            Using cmd As New OleDbCommand(sqlCmd, conn)
                cmd.Parameters.AddWithValue("@areaid", maxAreaIdValue)
                Using dr As OleDbDataReader = cmd.ExecuteReader
                    If dr.Read Then
                        Dim nam As String = dr("NAM").ToString()
                        Dim baseNam As String = nam
                        Dim wardNo As Integer = 0

                        ' Only the first two parts of the name are used. For "North-07" the base
                        ' is "North" and the ward becomes 8. For "A-B-3" the part "B" is not a
                        ' number, so the base is "A" and the ward resets to 1.
                        If nam.Contains("-") Then
                            Dim parts = nam.Split("-"c)
                            baseNam = parts(0).Trim()
                            If parts.Length > 1 AndAlso Integer.TryParse(parts(1).Trim(), wardNo) Then
                                wardNo += 1
                            Else
                                wardNo = 1
                            End If
                        Else
                            wardNo = 1 ' fallback if no dash exists
                        End If
                        ' D2 pads to at least two digits, so 8 gives "North - 08" and 123 stays
                        ' "123".
                        FrmArea.TxtAreaNm.Text = String.Format("{0} - {1:D2}", baseNam, wardNo)
                        FrmArea.TxtAreaID.Text = (maxAreaIdValue + 1).ToString

                        ' The fields are read by column position, so the column order of the
                        ' SELECT above must stay as it is.
                        MapFormFields(dr)
                    End If
                End Using
            End Using

            conn.Close()
            FrmArea_TextEnable()
            FrmArea.ChkAuto.Visible = False
            FrmArea.ChkOnebyOne.Visible = False
            FrmArea.TxtAutoWard.Visible = False
            FrmArea.ShowDialog()

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error: " & ex.Message)
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Copies some columns of the current row into `FrmArea`, using positions in the SELECT built
    ''' by `BtnNew_Click`. Those positions are 2 SUBDIVISIO, 3 AC_NO, 4 AC_NAME, 5 DISTRICT, 6
    ''' BLOCK, 7 ZILLA_PARISAD, 8 NAC, 11 PS, 15 PSPREFIX and 16 BLOCKPREFI. Columns 9, 10 and 12 to
    ''' 14 are not copied. Database Null becomes an empty string.
    ''' </summary>
    Private Sub MapFormFields(dr As OleDbDataReader)
        FrmArea.TxtSubdiv.Text = If(IsDBNull(dr(2)), "", dr(2).ToString())
        FrmArea.TxtAcNo.Text = If(IsDBNull(dr(3)), "", dr(3).ToString())
        FrmArea.TxtAcName.Text = If(IsDBNull(dr(4)), "", dr(4).ToString())
        FrmArea.TxtDistrict.Text = If(IsDBNull(dr(5)), "", dr(5).ToString())
        FrmArea.TxtBlock.Text = If(IsDBNull(dr(6)), "", dr(6).ToString())
        FrmArea.TxtZillaParsad.Text = If(IsDBNull(dr(7)), "", dr(7).ToString())
        FrmArea.TxtGp.Text = If(IsDBNull(dr(8)), "", dr(8).ToString())
        FrmArea.TxtPs.Text = If(IsDBNull(dr(11)), "", dr(11).ToString())
        FrmArea.TxtGpEng.Text = If(IsDBNull(dr(15)), "", dr(15).ToString())
        FrmArea.TxtBlockEng.Text = If(IsDBNull(dr(16)), "", dr(16).ToString())
    End Sub

    ''' <summary>
    ''' Returns the highest AREAID, or 0 when the table is empty (MAX gives Null) or the query
    ''' fails. The `Finally` closes `Conn` even when it was already open on entry, so a caller that
    ''' still needs the connection must open it again.
    ''' </summary>
    Public Function MaxAreaId(ByVal Conn As OleDb.OleDbConnection)
        Dim maxId As Integer = 0
        Try

            If Conn.State = ConnectionState.Closed Then Conn.Open()

            Dim query As String = "SELECT MAX(AREAID) FROM Area"
            Using cmd As New OleDbCommand(query, Conn)
                Dim result = cmd.ExecuteScalar()
                maxId = If(IsDBNull(result), 0, Convert.ToInt32(result))
            End Using
        Catch ex As Exception
            ' Log and notify error
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error fetching row count: " & ex.Message)
        Finally
            ' Ensure the connection is closed
            Conn.Close()
        End Try
        Return maxId
    End Function

    ''' <summary>
    ''' Returns True only when MAX(AREAID) is Null, meaning the table has no rows. A failure returns
    ''' False, which looks the same as a table that has rows. The connection is closed in every
    ''' case.
    ''' </summary>
    Public Function IsAreaTableEmpty(ByVal Conn As OleDb.OleDbConnection)
        Try
            If Conn.State = ConnectionState.Closed Then Conn.Open()

            Dim query As String = "SELECT MAX(AREAID) FROM Area"
            Using Da As New OleDb.OleDbDataAdapter(query, Conn)
                Dim dt As New DataTable()
                Da.Fill(dt)
                ' MAX always gives one row; it holds Null when the table is empty.
                Return IsDBNull(dt.Rows(0)(0))
            End Using
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error during validation: " & ex.Message)
            Return False
        Finally
            Conn.Close()
        End Try
    End Function
    ''' <summary>
    ''' Deletes the selected area, but refuses the area named "Area 01" and any area while `Dgv1`
    ''' still lists rows. After a delete, it refills `CmbAreaName` with the distinct area names and
    ''' calls `LoadAreaFields`. `LblMode` shows "Delete" during the work and goes back to "Mode" in
    ''' the `Finally`.
    ''' </summary>
    Private Sub BtnDelete_Click(sender As Object, e As EventArgs) Handles BtnDelete.Click
        If CmbAreaName.Text = "Area 01" Then
            MessageBox.Show("You Can't Delete Default Area", "Area Checking, Before Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        Else
            ' If the grid allows adding rows, its blank new row counts in `Rows.Count`, and that
            ' also blocks the delete.
            If Dgv1.Rows.Count > 0 Then
                MessageBox.Show("Before Delete, Please Delete Voter Data", "Voter Data Checking, Before Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            Else
                Try
                    If conn.State = ConnectionState.Closed Then conn.Open()
                    LblMode.Text = "Delete"
                    Dim sqlCmd As String = "DELETE FROM area WHERE areaid=@AreaID"

                    Using cmd As New OleDbCommand(sqlCmd, conn)
                        cmd.Parameters.AddWithValue("@AreaID", LblAreaID.Text)
                        cmd.ExecuteNonQuery()
                    End Using
                    MessageBox.Show(CmbAreaName.Text & " Delete Success", "Area Delete", MessageBoxButtons.OK, MessageBoxIcon.Information)
                    AutoGetData(CmbAreaName, "SELECT NAM FROM area GROUP BY NAM", conn)
                    LoadAreaFields()
                Catch ex As Exception
                    File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
                    MsgBox("Error deleting area: " & ex.Message)
                Finally
                    conn.Close()
                    LblMode.Text = "Mode"
                End Try
            End If
        End If

    End Sub

    ''' <summary>
    ''' Deletes the voter in the current area whose slno is in `TxtSlNo`, after checks and a
    ''' confirmation. The connection is opened before the `Try`, so a failure to open is not caught
    ''' here. The `Exit Sub` inside the `Try` still runs the `Finally`, so an invalid selection also
    ''' closes the connection and disables the button. Voters above the deleted serial keep their
    ''' numbers.
    ''' </summary>
    Private Sub BtnEDelete_Click(sender As Object, e As EventArgs) Handles BtnEDelete.Click
        If conn.State = ConnectionState.Closed Then conn.Open()
        Try
            If Dgv1.Rows.Count < 1 OrElse String.IsNullOrEmpty(TxtNm.Text) OrElse String.IsNullOrEmpty(TxtrName.Text) OrElse String.IsNullOrEmpty(TxtSlNo.Text) Then
                MsgBox("Please select a valid voter to delete.")
                Exit Sub
            End If
            Dim result As DialogResult = MessageBox.Show("Do you want to Delete Data?", "Delete", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
            If result = DialogResult.Yes Then
                LblMode.Text = "Delete"
                Dim sqlCmd As String = "DELETE FROM voterlist WHERE areaid=@AreaID AND slno=@SlNo"
                Using cmd As New OleDbCommand(sqlCmd, conn)
                    cmd.Parameters.AddWithValue("@AreaID", LblAreaID.Text)
                    cmd.Parameters.AddWithValue("@SlNo", TxtSlNo.Text)
                    cmd.ExecuteNonQuery()
                End Using
                Reload_grid(False)
            Else
                LblMode.Text = "Mode"
            End If
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error deleting voter data: " & ex.Message)
        Finally
            conn.Close()
            BtnEDelete.Enabled = False
        End Try
    End Sub
End Class
