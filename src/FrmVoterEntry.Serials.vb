' Keeps the per-area serial numbers (slno) of voterlist rows in step as voters are inserted,
' deleted, moved or repaired, and runs the entry form's Insert After flow, grid edits and a
' phonetic-to-Odia text converter. Each method that queries the database shares the form's conn
' field: it opens conn if needed and closes it when done. VoterCount and GetIdFromAreaidAndSlno
' close conn in Finally whatever its earlier state, so their callers open it only after calling
' them. Shifts that use the serial as their key run in an order that never lands on a serial still
' held by another row, while repairs load ids first and renumber by id. Caught errors are appended
' to error.txt beside the executable and shown in a message box rather than raised.
Imports System.IO
Imports System.Data.OleDb

Partial Public Class FrmVoterEntry
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes room for a new serial: every row of the area whose slno is at or above the value in
    ''' TxtSlNo moves up by one, leaving that value free. The loop walks down from the highest
    ''' serial so each row moves onto a number already vacated; walking upward, 5 would become 6
    ''' while the old 6 still held it. Example: TxtSlNo 5 and highest 8 give 8 to 9, 7 to 8, 6 to 7,
    ''' then 5 to 6.
    ''' </summary>
    Private Sub InsertAfter_SlnoChange()
        Try
            ' Update existing records with higher SL No and shift them down
            Dim insertAfterSlNo As Integer = Convert.ToInt32(TxtSlNo.Text)      'insert after this value
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If
            ' The highest serial, not the row count, so rows past a gap left by a delete shift too.
            Dim lastCmd As New OleDbCommand("SELECT MAX(slno) FROM voterlist WHERE areaid = ?", conn)
            lastCmd.Parameters.AddWithValue("?", LblAreaID.Text)
            ' For an area with no rows MAX returns DBNull, whose text is empty, so Val gives 0;
            ' with a serial above 0 the downward loop then runs no times.
            Dim lastSlNo As Integer = Val(lastCmd.ExecuteScalar().ToString())       'last entry (none: 0)
            For oldSlNo As Integer = lastSlNo To insertAfterSlNo Step -1
                Dim updateQuery As String = "UPDATE voterlist SET slno=@NewSlNo WHERE areaid=@AreaID AND slno=@OldSlNo"
                Using cmd As New OleDbCommand(updateQuery, conn)
                    cmd.Parameters.AddWithValue("@NewSlNo", oldSlNo + 1)
                    cmd.Parameters.AddWithValue("@AreaID", LblAreaID.Text)
                    cmd.Parameters.AddWithValue("@OldSlNo", oldSlNo)
                    cmd.ExecuteNonQuery()
                End Using
            Next

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error updating SL No: " & ex.Message)
        Finally
            ' The connection is closed here whether the shift finished or failed part way.
            conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Closes the gap left by a delete: each row from the serial shown in column 0 of the current
    ''' grid row up to the area's count plus one moves down by one. The loop climbs upward so each
    ''' row steps into the number just freed below it. Example: current row shows 5 and 9 rows
    ''' remain, so i runs 4 to 10, moving 5 to 4, 6 to 5, up to 10 to 9, and the last step, 11 to
    ''' 10, matches no row.
    ''' </summary>
    Private Sub Delete_Update_SlNo()
        Try
            ' With no current row this throws before any update, and the Catch logs it, leaving
            ' serials unchanged.
            Dim row As Integer = Dgv1.CurrentRow.Index
            Dim newSlno As Integer = Convert.ToInt32(Dgv1(0, row).Value) ' slno after insertion is the starting
            ' VoterCount is called before opening because it closes the connection itself.
            Dim oldSlno As Integer = VoterCount(LblAreaID.Text, conn) + 1

            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            For i As Integer = (newSlno - 1) To oldSlno 'Update the slno of only after the inserted rows
                Dim query As String = "UPDATE voterlist SET slno=@NewSlNo WHERE areaid=@AreaID AND slno=@OldSlNo"

                Using updateCmd As New OleDbCommand(query, conn)
                    updateCmd.Parameters.AddWithValue("@NewSlNo", i)
                    updateCmd.Parameters.AddWithValue("@AreaID", LblAreaID.Text)
                    updateCmd.Parameters.AddWithValue("@OldSlNo", i + 1)
                    updateCmd.ExecuteNonQuery()
                End Using
            Next
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error updating SL No during deletion: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Renumbers every row of the area 1, 2, 3 and on in its present slno order, which closes gaps
    ''' and splits duplicate serials. Ids are read into a DataTable first and each update targets
    ''' one id, so rows that briefly share a serial mid-loop are never confused. Rows with equal
    ''' serials come out in whatever order the query returns them. With no rows the loop is skipped
    ''' and the success message still shows.
    ''' </summary>
    Private Sub ResetSerialNumbers(areaIdValue As String)
        '       Repair Serial Numbers for selected Area

        Try
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            ' Get all id for given areaid ordered by current slno
            Dim dtIds As New DataTable()
            Dim daIds As New OleDbDataAdapter("SELECT id FROM voterlist WHERE areaid = @AreaID ORDER BY slno", conn)
            daIds.SelectCommand.Parameters.AddWithValue("@AreaID", areaIdValue)
            daIds.Fill(dtIds)

            ' Recalculate slno starting from 1 
            Dim newSerial As Integer = 1
            For Each row As DataRow In dtIds.Rows
                Dim idVal As Integer = Convert.ToInt32(row("id"))
                Dim updateSql As String = "UPDATE voterlist SET slno = @SlNo WHERE id = @ID"
                Dim cmd As New OleDbCommand(updateSql, conn)
                cmd.Parameters.AddWithValue("@SlNo", newSerial)
                cmd.Parameters.AddWithValue("@ID", idVal)
                cmd.ExecuteNonQuery()
                newSerial += 1
            Next

            MessageBox.Show("Serial numbers repair for" & CmbAreaName.Text & ".", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error resetting serial numbers: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Works like ResetSerialNumbers but only on rows whose serial is above insertedSerial; they
    ''' keep their relative order and are renumbered from insertedSerial + 1. Example: inserted 5
    ''' with later rows at 6, 8 and 9 gives 6, 7 and 8, and rows at or below 5 are untouched.
    ''' </summary>
    Private Sub RepairSerialsAfter(areaIdValue As String, insertedSerial As Integer)

        'Repair only Serial Numbers after a specific position in selected Area
        Try
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            ' Get all IDs with serial greater than the inserted serial ordered by current serial
            Dim dtIds As New DataTable()
            Dim daIds As New OleDbDataAdapter("SELECT id FROM voterlist WHERE areaid = @AreaID AND slno > @InsertedSerial ORDER BY slno", conn)
            daIds.SelectCommand.Parameters.AddWithValue("@AreaID", areaIdValue)
            daIds.SelectCommand.Parameters.AddWithValue("@InsertedSerial", insertedSerial)
            daIds.Fill(dtIds)

            ' Recalculate serials starting from insertedSerial + 1
            Dim newSerial As Integer = insertedSerial + 1
            For Each row As DataRow In dtIds.Rows
                Dim idVal As Integer = Convert.ToInt32(row("id"))
                Dim updateSql As String = "UPDATE voterlist SET slno = @SlNo WHERE id = @ID AND areaid = @AreaID"
                Dim cmd As New OleDbCommand(updateSql, conn)
                cmd.Parameters.AddWithValue("@SlNo", newSerial)
                cmd.Parameters.AddWithValue("@ID", idVal)
                cmd.Parameters.AddWithValue("@AreaID", areaIdValue)
                cmd.ExecuteNonQuery()
                newSerial += 1
            Next

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error repairing serial numbers: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the number of voterlist rows for the area, or 0 if the query fails. It opens the
    ''' given connection if closed and closes it in Finally even when the caller had it open, so a
    ''' caller must reopen it afterwards.
    ''' </summary>
    Public Function VoterCount(areaid As String, conn As OleDbConnection)
        Dim count As Integer = 0

        Try
            If conn.State = ConnectionState.Closed Then
                conn.Open()
            End If

            'Fetch total count of records for the given areaid
            Dim countQuery As String = "SELECT COUNT(*) FROM Voterlist WHERE areaid=@AreaID"
            Using cmdCount As New OleDbCommand(countQuery, conn)
                cmdCount.Parameters.AddWithValue("@AreaID", areaid)
                ' COUNT(*) always yields a number, so an empty area gives 0 rather than DBNull.
                count = Convert.ToInt32(cmdCount.ExecuteScalar())
            End Using

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error fetching SL No change: " & ex.Message)
        Finally
            conn.Close()
        End Try
        Return count
    End Function

    ''' <summary>
    ''' Only records the range for a batch delete; nothing is deleted here. Under LockObject it
    ''' clears ids, stores the bounds in batchdlt1stno and batchdelete2ndno, and adds every integer
    ''' from from to upto inclusive. Example: 3 and 6 give ids 3, 4, 5 and 6; if from is greater
    ''' than upto the bounds are stored but ids stays empty.
    ''' </summary>
    Public Sub Voter_BatchDelete(from As Integer, upto As Integer)
        Try
            ' Holding LockObject keeps the clear and refill together for any other code that takes
            ' the same lock.
            SyncLock LockObject
                ids.Clear()
                batchdlt1stno = from
                batchdelete2ndno = upto
                For i = from To upto
                    ids.Add(i)
                Next
            End SyncLock
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MsgBox("Error during batch delete: " & ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Enters insert mode for a voter placed right after the one shown in the entry boxes. With a
    ''' pending Add, the entry is saved, Add is started again and nothing else runs; with a pending
    ''' Insert, the entry is saved, the grid is reloaded at the saved serial and insertion continues
    ''' after it.
    ''' </summary>
    Private Sub BtnInsertAfter_Click(sender As Object, e As EventArgs) Handles BtnInsertAfter.Click
        ' While an entry is pending, the caption set by Add or Insert After makes this button save
        ' it first, as Save does, and then go on in the same mode.
        Dim pending As String = BtnInsertAfter.Text
        If pending = "Sa&ve & Add" OrElse pending = "Save & Insert" Then
            ' Captured before the save call, since the reload needs the serial as it stood when
            ' the entry was saved.
            Dim savedSlNo As Integer = CInt(TxtSlNo.Text)
            BtnEAdd_Click(sender, e)
            If pending = "Sa&ve & Add" Then
                BtnEAdd_Click(sender, e)
                Exit Sub
            End If
            ' The voter just saved becomes the chosen one, so the next goes in after it.
            Load_Grid(savedSlNo)
        End If
        ' Both name boxes empty means no voter is loaded to insert after.
        If TxtNm.Text = "" AndAlso TxtrName.Text = "" Then
            MessageBox.Show("Cannot insert after a record. Please select one from the list first.", "Insert Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            Exit Sub
        End If

        LblMode.Text = "InsertMode"
        BtnInsertAfter.Text = "Save & Insert"
        BtnEAdd.Text = "&Save"
        BtnEEdit.Text = "&Cancel"
        ' ToggleButtonState then sets BtnPrint from the admin mode label, so listing BtnPrint
        ' among the disabled buttons does not keep it disabled for an admin.
        ToggleButtonState(True, BtnEAdd, BtnEEdit, BtnInsertAfter)
        ToggleButtonState(False, BtnEDelete, BtnSAddition, BtnImport, BtnPrint, BtnRun)
        EnableControls(True, TxtHousNo, TxtAcNo, TxtNm, TxtsurName, CmbrType, TxtrName, TxtrSurname, CmbSex, TxtAge, TxtAcPartNo, TxtEpicNo, CmbStatus)
        TxtSlNo.Enabled = False
        TxtNm.Text = ""
        CmbrType.Text = "F"
        CmbSex.Text = "M"
        TxtAge.Text = ""
        ' The new entry takes the serial and account number after the selected voter's; Val turns
        ' an empty box into 0, giving 1. Example: serial 12 and AcNo 40 become 13 and 41.
        TxtSlNo.Text = CStr(Val(TxtSlNo.Text) + 1)
        TxtAcNo.Text = CStr(Val(TxtAcNo.Text) + 1)
        ' The grid is locked so the selection that the new serial was based on cannot change while
        ' the entry is open.
        Dgv1.Enabled = False
    End Sub

    Private Sub EnableControls(enable As Boolean, ParamArray controls As Control())
        For Each ctrl As Control In controls
            ctrl.Enabled = enable
        Next
    End Sub

    ''' <summary>
    ''' Sets each given button, then overrides BtnPrint from FrmVoterList's mode label: it is
    ''' enabled only when the label reads "Admin Mode", whatever was passed in.
    ''' </summary>
    Private Sub ToggleButtonState(enable As Boolean, ParamArray buttons As Button())
        For Each btn As Button In buttons
            btn.Enabled = enable
        Next
        If FrmVoterList.LblMode.Text = "Admin Mode" Then
            BtnPrint.Enabled = True
        Else
            BtnPrint.Enabled = False
        End If
    End Sub

    Private Sub FrmVoterEntry_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        FrmVoterList.MnuFindnReplace.Enabled = False
    End Sub

    ''' <summary>
    ''' Writes an edit of column 5 or 6 straight to the database, matching rows by the serial in
    ''' column 0 and the area in LblAreaID; every row sharing that serial is updated. A negative row
    ''' index is the header row.
    ''' </summary>
    Private Sub Dgv1_CellValueChanged(sender As Object, e As DataGridViewCellEventArgs) Handles Dgv1.CellValueChanged
        If e.RowIndex < 0 Then Return
        ' Only proceed if column index is 5 (aclistno) or 6 (acpartno)
        If Not (e.ColumnIndex = 5 OrElse e.ColumnIndex = 6) Then Return

        Try
            Dim row As DataGridViewRow = Dgv1.Rows(e.RowIndex)
            Dim slnoValue = row.Cells(0).Value
            Dim areaidValue = LblAreaID.Text
            Dim aclistnoValue = row.Cells(5).Value
            Dim acpartnoValue = row.Cells(6).Value

            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            Dim cmd As New OleDbCommand("UPDATE voterlist SET aclistno = ?, acpartno = ? WHERE slno = ? AND areaid = ?", conn)
            ' OleDb binds "?" placeholders by position, so these four AddWithValue calls must stay
            ' in the order of the placeholders in the SQL.
            cmd.Parameters.AddWithValue("?", aclistnoValue)
            cmd.Parameters.AddWithValue("?", acpartnoValue)
            cmd.Parameters.AddWithValue("?", slnoValue)
            cmd.Parameters.AddWithValue("?", areaidValue)
            cmd.ExecuteNonQuery()
            conn.Close()

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Update failed: " & ex.Message)
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    Private Sub btnUP_Click(sender As Object, e As EventArgs) Handles btnUP.Click
        MoveRowBySwappingSlno(True)
        ApplyConditionalRowFormatting()
    End Sub

    Private Sub btnDown_Click(sender As Object, e As EventArgs) Handles btnDown.Click
        MoveRowBySwappingSlno(False)
        ApplyConditionalRowFormatting()
    End Sub
    ''' <summary>
    ''' Moves the current row one step by trading serials with the nearest neighbour that has one.
    ''' Both ids are looked up before anything changes, because mid-swap a serial no longer
    ''' identifies one row; the updates then key on id. The grid swaps every cell except slno, so
    ''' the serial column stays put and the voters trade rows. Example: current row serial 7 moving
    ''' down to 8: the voter at 7 gets 8, the other gets 7, and the selection follows.
    ''' </summary>
    Private Sub MoveRowBySwappingSlno(up As Boolean)

        If Dgv1.CurrentRow Is Nothing Then Return
        Dim currentIndex As Integer = Dgv1.CurrentRow.Index
        Dim areaid As String = LblAreaID.Text

        ' Get current and target slno values
        Dim targetIndex As Integer = -1

        If up Then
            For i As Integer = currentIndex - 1 To 0 Step -1
                If Dgv1.Rows(i).Cells("slno").Value IsNot Nothing Then
                    targetIndex = i
                    Exit For
                End If
            Next
        Else
            For i As Integer = currentIndex + 1 To Dgv1.Rows.Count - 1
                If Dgv1.Rows(i).Cells("slno").Value IsNot Nothing Then
                    targetIndex = i
                    Exit For
                End If
            Next
        End If

        ' Going up from the first row, or down with no later row holding a serial, nothing
        ' changes.
        If targetIndex = -1 Then Return

        ' Get slno values
        Dim currentSlno As Integer = CInt(Dgv1.Rows(currentIndex).Cells("slno").Value)
        Dim targetSlno As Integer = CInt(Dgv1.Rows(targetIndex).Cells("slno").Value)

        ' Get the id values from database
        Dim currentId As Integer = GetIdFromAreaidAndSlno(areaid, currentSlno)
        Dim targetId As Integer = GetIdFromAreaidAndSlno(areaid, targetSlno)

        If currentId = -1 OrElse targetId = -1 Then
            MessageBox.Show("ID not found for given areaid and slno.")
            Return
        End If

        ' Swap all cell values EXCEPT slno in DataGridView; for the display only, so the swapped
        ' AcList and Part No are not written to the voter still at each serial.
        RemoveHandler Dgv1.CellValueChanged, AddressOf Dgv1_CellValueChanged
        For i = 0 To Dgv1.ColumnCount - 1
            ' The name is lowercased, so a column called SlNo or SLNO is also left in place.
            If Dgv1.Columns(i).Name.ToLower = "slno" Then Continue For
            Dim temp = Dgv1.Rows(currentIndex).Cells(i).Value
            Dgv1.Rows(currentIndex).Cells(i).Value = Dgv1.Rows(targetIndex).Cells(i).Value
            Dgv1.Rows(targetIndex).Cells(i).Value = temp
        Next
        AddHandler Dgv1.CellValueChanged, AddressOf Dgv1_CellValueChanged

        Try
            ' Reopened because GetIdFromAreaidAndSlno left conn closed in its Finally.
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            ' Update slno for both entries in DB
            Using cmd1 As New OleDbCommand("UPDATE voterlist SET slno = ? WHERE id = ? AND areaid = ?", conn)
                cmd1.Parameters.AddWithValue("?", targetSlno)
                cmd1.Parameters.AddWithValue("?", currentId)
                cmd1.Parameters.AddWithValue("?", areaid)
                cmd1.ExecuteNonQuery()
            End Using

            Using cmd2 As New OleDbCommand("UPDATE voterlist SET slno = ? WHERE id = ? AND areaid = ?", conn)
                cmd2.Parameters.AddWithValue("?", currentSlno)
                cmd2.Parameters.AddWithValue("?", targetId)
                cmd2.Parameters.AddWithValue("?", areaid)
                cmd2.ExecuteNonQuery()
            End Using

            conn.Close()

            ' Move selection to the updated row (highlight row at targetIndex)
            Dgv1.ClearSelection()
            ' The row at targetIndex now shows the voter that was current, so the selection moves
            ' with it.
            Dgv1.Rows(targetIndex).Selected = True
            Dgv1.CurrentCell = Dgv1.Rows(targetIndex).Cells(1)  ' Optional: Focus name cell or any valid cell
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error: " & ex.Message)
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the id of the area's row holding the given serial, the first one read if several
    ''' share it, or -1 when none match or the query fails. It always leaves conn closed.
    ''' </summary>
    Private Function GetIdFromAreaidAndSlno(areaid As String, slno As Integer) As Integer

        'Function to get database ID's upon giving Areaid and SL No
        Dim idValue As Integer = -1
        Try
            If conn.State = ConnectionState.Closed Then conn.Open()
            Using cmd As New OleDbCommand("SELECT id FROM voterlist WHERE areaid = ? AND slno = ?", conn)
                cmd.Parameters.AddWithValue("?", areaid)
                cmd.Parameters.AddWithValue("?", slno)
                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    If reader.Read() Then idValue = Convert.ToInt32(reader("id"))
                End Using
            End Using
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error while fetching ID: " & ex.Message)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
        Return idValue
    End Function

#Disable Warning IDE1006 ' Naming Styles
    ''' <summary>
    ''' Converts by plain substring replacement, taking the keys of phoneticMap in the order the
    ''' collection yields them. Each Replace works on the output of the earlier ones, so reordering
    ''' the keys can change the result. Unlike PhoneticToOdia it adds no halant, handles no matras
    ''' and matches case as typed.
    ''' </summary>
    Private Function PhoneticToOdiaInKeyOrder(input As String) As String
        Dim output As String = input
        For Each odiaMatra In phoneticMap.Keys
            output = output.Replace(odiaMatra, phoneticMap(odiaMatra))
        Next
        Return output
    End Function

    Private Sub TxtNm_TextChanged(sender As Object, e As EventArgs) Handles TxtNm.TextChanged
    End Sub


    Private Function IsConsonant(s As String) As Boolean
        ' A consonant is a phonetic key that exists in phoneticMap
        ' and is NOT used as a matra key
        Return phoneticMap.ContainsKey(s) AndAlso Not matraMap.ContainsKey(s)
    End Function

    ''' <summary>
    ''' Converts left to right by greedy longest match: at each position it tries lowercased
    ''' substrings of 5 down to 1 characters. At each length it tries, in order, a phoneticMap key
    ''' followed by a matraMap key, a pure consonant, then any other phoneticMap key; the first hit
    ''' is emitted and the position moves past it. Example: at index 1 of a 3-character input only
    ''' lengths 2 and 1 are tried, since longer ones would run past the end. Empty input returns an
    ''' empty string.
    ''' </summary>
    Private Function PhoneticToOdia(input As String) As String
        'This functions converts PhoneticEnglish to Odia as typed.
        'Considers verious matra, stitched consonant and vowel conditions. 

        Dim output As String = ""
        Dim inputIndex As Integer = 0
        Dim lastWasConsonant As Boolean = False

        While inputIndex < input.Length
            Dim matched As Boolean = False

            ' Try matching longest possible substrings (up to 5 chars)
            For length As Integer = 5 To 1 Step -1
                If inputIndex + length > input.Length Then Continue For
                Dim key As String = input.Substring(inputIndex, length).ToLower()

                ' --- Handle consonant + matra (e.g., "ka", "ke", "kai") ---
                For Each consonantKey In phoneticMap.Keys.OrderByDescending(Function(k) k.Length)
                    If key.StartsWith(consonantKey) AndAlso key.Length > consonantKey.Length Then
                        Dim restAfterConsonant = key.Substring(consonantKey.Length)
                        If matraMap.ContainsKey(restAfterConsonant) Then
                            output &= phoneticMap(consonantKey) & matraMap(restAfterConsonant)
                            inputIndex += consonantKey.Length + restAfterConsonant.Length
                            matched = True
                            lastWasConsonant = False ' matra appended, not pure consonant
                            Exit For
                        End If
                    End If
                Next
                If matched Then Exit For

                ' --- Handle pure consonant ---
                If IsConsonant(key) Then
                    ' A halant goes only between two pure consonants in a row; a consonant with
                    ' matra, a vowel or an unmatched character resets lastWasConsonant, so the
                    ' following consonant gets none.
                    If lastWasConsonant Then
                        output &= "୍" ' Add halant between stacked consonants
                    End If
                    output &= phoneticMap(key)
                    inputIndex += length
                    matched = True
                    lastWasConsonant = True
                    Exit For
                End If

                ' --- Handle vowels (standalone or start of syllable) ---
                If phoneticMap.ContainsKey(key) Then
                    output &= phoneticMap(key)
                    inputIndex += length
                    matched = True
                    lastWasConsonant = False ' vowel or matra, not pure consonant
                    Exit For
                End If
            Next

            ' Fallback: keep unmatched characters as-is
            If Not matched Then
                ' The character is copied in its original case, since only the lookup key was
                ' lowercased.
                output &= input(inputIndex)
                inputIndex += 1
                lastWasConsonant = False
            End If
        End While

        Return output
    End Function


    Private Sub Dgv1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles Dgv1.DataBindingComplete
        ' Apply background color to AC_No and AC_Part_No columns
        Dgv1.Columns(5).DefaultCellStyle.BackColor = Color.LightYellow
        Dgv1.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
    End Sub

    Private Sub TextBox_LostFocus(sender As Object, e As EventArgs)
    End Sub

    Private Sub TextBox_GotFocus(sender As Object, e As EventArgs)
    End Sub

    ''' <summary>
    ''' Hooks the focus handlers onto the four name boxes; AddHandler adds again on each call, so
    ''' calling this twice makes each handler run twice per event.
    ''' </summary>
    Private Sub AssignEvents()
        Dim txts As TextBox() = {TxtNm, TxtsurName, TxtrName, TxtrSurname}
        For Each t In txts
            AddHandler t.LostFocus, AddressOf TextBox_LostFocus
            AddHandler t.GotFocus, AddressOf TextBox_GotFocus
        Next
    End Sub

End Class
#Enable Warning IDE1006 ' Naming Styles
