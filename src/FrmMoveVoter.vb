' Moves a marked run of voters from one area's list to another in an Access database chosen by
' LastWork.txt, then renumbers serials on both sides. The two combos pick the source and target
' areas by name. LoadSourceArea and LoadTargetArea look up each area's id into LblAreaId1 and
' LblAreaId2 and load Dgv1 and Dgv2 from voterlist in slno order. The user marks a start row and
' an end row in Dgv1 and picks a placement in CmbSelectCategory. BtnMove then opens a gap in the
' target if needed, rewrites each marked row's areaid and slno, and closes the gap in the source.
' Every database method shares the single conn field and closes it, if open, before opening it
' again, while labels carry the start row, the marked count and both area ids between clicks.
Imports System.IO
Imports System.Data.OleDb
Public Class FrmMoveVoter
    ''' <summary>
    ''' Field initializers run when the form is constructed, so LastWork.txt must exist beside the
    ''' executable with at least three lines, or construction throws.
    ''' </summary>
    Dim filepath As String = Application.StartupPath & "\LastWork.txt"
    Dim line As String() = File.ReadAllLines(filepath)
    ''' <summary>
    ''' The first three lines of LastWork.txt name the nested folders under Election that hold the
    ''' database for the current work.
    ''' </summary>
    Dim path As String = System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    Dim conn As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & path & "\voterlist_.accdb;Persist Security Info=False;")
    ''' <summary>
    ''' The combos are filled first so that LoadSourceArea and LoadTargetArea can resolve area ids.
    ''' The grids are then reloaded at row 0.
    ''' </summary>
    Private Sub FrmMoveVoter_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        AutoGetData(CmbAreaName1, "Select NAM from area group by NAM", conn)
        AutoGetData(CmbAreaName2, "Select NAM from area group by NAM", conn)
        LoadSourceArea()
        LoadTargetArea()
        LoadVoterGrid(0, Dgv1, LblAreaId1.Text)
        LoadVoterGrid(0, Dgv2, LblAreaId2.Text)
    End Sub
#Region "LoadSourceArea/LoadTargetArea"
    ''' <summary>
    ''' Looks up the target area by the name in CmbAreaName2, fills its id, panchayat and ward
    ''' fields, then reloads Dgv2. When no area matches, LblAreaId2 keeps its previous id, so Dgv2
    ''' reloads the earlier area.
    ''' </summary>
    Sub LoadTargetArea()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        conn.Open()
        Try
            Dim sql As String = "Select AREAID, NAC, WARDNO from area where NAM=@nam"

            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.Parameters.AddWithValue("@nam", CmbAreaName2.Text)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()

            If reader.Read() Then
                LblAreaId2.Text = reader.Item(0)
                ' A null NAC clears both text boxes, WARDNO included, even when WARDNO holds a
                ' value.
                If Not IsDBNull(reader.Item(1)) Then
                    TxtPanchayat2.Text = reader.Item(1)
                    TxtWardNo2.Text = reader.Item(2)
                Else
                    TxtPanchayat2.Text = ""
                    TxtWardNo2.Text = ""
                End If
            End If
        Catch ex As Exception
            ' Lookup errors are appended to error.txt and not shown; the grid reload below still
            ' runs.
            Using sw As StreamWriter = New StreamWriter(Application.StartupPath & "\error.txt", True)
                sw.WriteLine(ex.Message)
            End Using
        Finally
            conn.Close()
        End Try
        conn.Close()

        ' The row to reselect comes from Dgv1, not Dgv2. If that index is past Dgv2's last row,
        ' the CurrentCell assignment in LoadVoterGrid throws and is logged there.
        Dim CurrentIndex As Integer = 0
        If (Dgv1.Rows.Count > 0) Then
            CurrentIndex = Dgv1.CurrentRow.Index
        End If
        LoadVoterGrid(CurrentIndex, Dgv2, LblAreaId2.Text)
    End Sub
    ''' <summary>
    ''' Does the same lookup as LoadTargetArea for the source side, using CmbAreaName1 and filling
    ''' LblAreaId1, TxtPanchayat1 and TxtWardNo1, then reloads Dgv1 at its current row.
    ''' </summary>
    Sub LoadSourceArea()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        conn.Open()
        Try
            Dim sql As String = "Select AREAID, NAC, WARDNO from area where NAM=@nam"
            Dim cmd As OleDbCommand = New OleDbCommand(sql, conn)
            cmd.Parameters.AddWithValue("@nam", CmbAreaName1.Text)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()

            If reader.Read() Then
                LblAreaId1.Text = reader.Item(0)
                If Not IsDBNull(reader.Item(1)) Then
                    TxtPanchayat1.Text = reader.Item(1)
                    TxtWardNo1.Text = reader.Item(2)
                Else
                    TxtPanchayat1.Text = ""
                    TxtWardNo1.Text = ""
                End If
            End If
        Catch ex As Exception
            Using sw As StreamWriter = New StreamWriter(Application.StartupPath & "\error.txt", True)
                sw.WriteLine(ex.Message)
            End Using
        Finally
            conn.Close()
        End Try
        conn.Close()
        Dim CurrentIndex As Integer = 0
        If (Dgv1.Rows.Count > 0) Then
            CurrentIndex = Dgv1.CurrentRow.Index
        End If
        ' LoadVoterGrid takes an Integer, so the label text is converted at the call. "From Area"
        ' cannot convert, so it is replaced by 0 first, which selects no voters.
        If LblAreaId1.Text = "From Area" Then
            LblAreaId1.Text = 0
        End If
        LoadVoterGrid(CurrentIndex, Dgv1, LblAreaId1.Text)
    End Sub
#End Region
#Region "AutogetData-ComboBox"
    ''' <summary>
    ''' Resets the combo and binds it to the rows of sql, using the first column as both value and
    ''' display text. With the NAM queries in the Load handler, GROUP BY lists each area name once.
    ''' </summary>
    Public Shared Sub AutoGetData(model As ComboBox, sql As String, conn As OleDbConnection)

        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        conn.Open()
        Try
            model.DataSource = Nothing
            model.Text = "Select"
            model.Items.Clear()
            Dim sqlAutoData As String = sql
            Dim cmd_AutoData As New OleDbDataAdapter(sqlAutoData, conn)
            Dim dt_AutoData As New DataTable
            dt_AutoData.Clear()

            cmd_AutoData.Fill(dt_AutoData)
            If Not IsDBNull(dt_AutoData) Then
                model.DataSource = dt_AutoData
                model.ValueMember = dt_AutoData.Columns(0).ToString
                model.DisplayMember = dt_AutoData.Columns(0).ToString
                conn.Close()
            Else
                model.DataSource = Nothing
                model.Text = "Select"
                model.Items.Clear()
                dt_AutoData.Clear()
                conn.Close()
            End If
        Catch ex As Exception
            ' Errors here are shown in a message box, while the other loaders write theirs to
            ' error.txt.
            MsgBox("Error : " & ex.Message)
        End Try
    End Sub
#End Region
#Region "DataGridView load"
    ''' <summary>
    ''' Reloads dgv with one area's voters in slno order, then selects row currentindex. Errors are
    ''' appended to error.txt, including an index beyond the loaded rows, such as row 0 of an empty
    ''' area.
    ''' </summary>
    Private Sub LoadVoterGrid(currentindex As Integer,
                                     dgv As DataGridView,
                                     area As Integer)
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If


        ' Applied before the reset to the old columns, and again after binding to the new ones.
        DatagridColumnSize_Change(dgv)
        dgv.DataSource = Nothing
        Try
            conn.Open()

            ' area is an Integer, so only digits reach the concatenated SQL. Access's & operator
            ' builds Name as "nm surname/rtype-rname rsurname". The seven selected columns match
            ' the seven that DatagridColumnSize_Change sizes by position.
            Dim sql As String = "Select slno, aclistno, houseno, [nm]  &' '& [surname] & '/' & [rtype] & '-' & [rname] &' '&[rsurname]As Name, sex, age,  statustype from voterlist where areaid=" & area & " order by slno"
            Dim adapter As New OleDbDataAdapter(sql, conn)
            Dim table As New DataTable
            adapter.Fill(table)
            dgv.AutoGenerateColumns = True
            dgv.DataSource = table
            dgv.DataMember = table.TableName
            DatagridColumnSize_Change(dgv)

            ' Sorting is disabled so row positions stay in slno order. Marking, counting and the
            ' move all treat a range of row indices as a run of consecutive serials.
            For Each column As DataGridViewColumn In dgv.Columns
                column.SortMode = DataGridViewColumnSortMode.NotSortable
            Next
            dgv.Refresh()
            dgv.CurrentCell = dgv.Rows(currentindex).Cells(0)
        Catch ex As Exception
            Using sw As StreamWriter = New StreamWriter(Application.StartupPath & "\error.txt", True)
                sw.WriteLine(ex.Message)
            End Using
        Finally
            conn.Close()
        End Try
        conn.Close()
    End Sub
#End Region
#Region "DatagridColumnSize_Change"
    ''' <summary>
    ''' Sets fixed widths and headers for the voterlist columns by position. Once any columns exist
    ''' it assumes at least seven, or indexing throws.
    ''' </summary>
    Public Sub DatagridColumnSize_Change(dgv As DataGridView)
        If (dgv.Columns.Count > 0) Then
            dgv.Columns(0).Width = 40
            dgv.Columns(0).HeaderCell.Value = "Sl No"
            dgv.Columns(1).Width = 50
            dgv.Columns(1).HeaderCell.Value = "AcList No"
            dgv.Columns(2).Width = 40
            dgv.Columns(2).HeaderCell.Value = "House No"
            dgv.Columns(3).Width = 280
            dgv.Columns(3).HeaderCell.Value = "Name"
            dgv.Columns(4).Width = 40
            dgv.Columns(4).HeaderCell.Value = "Sex"
            dgv.Columns(5).Width = 40
            dgv.Columns(5).HeaderCell.Value = "Age"
            dgv.Columns(6).Width = 50
            dgv.Columns(6).HeaderCell.Value = "Status"
        End If
    End Sub
#End Region
    ''' <summary>
    ''' Also reloads when the combo loses focus, which covers a name typed rather than picked from
    ''' the list.
    ''' </summary>
    Private Sub CmbAreaName1_LostFocus(sender As Object, e As EventArgs) Handles CmbAreaName1.LostFocus
        LoadSourceArea()
    End Sub
    Private Sub CmbAreaName2_LostFocus(sender As Object, e As EventArgs) Handles CmbAreaName2.LostFocus
        LoadTargetArea()
    End Sub
    ''' <summary>
    ''' Records the current Dgv1 row as the first row to move in LblStartIndex, which later handlers
    ''' read back as an Integer. It needs a current row in Dgv1.
    ''' </summary>
    Private Sub BtnStartMark_Click(sender As Object, e As EventArgs) Handles BtnStartMark.Click
        Dim rowIndex As Integer = Dgv1.CurrentRow.Index
        LblStartIndex.Text = rowIndex
        ' Cells 0 and 6 are painted as the mark, and BtnClearSelect tests both when deciding what
        ' to reset.
        Dgv1.Rows(rowIndex).Cells(0).Style.BackColor = Color.Red
        Dgv1.Rows(rowIndex).Cells(6).Style.BackColor = Color.Red
        BtnEndMark.Enabled = True
        BtnClearSelect.Enabled = True

    End Sub

    ''' <summary>
    ''' Marks rows from the start row to the current row and stores how many. Example: start 3 and
    ''' current 7 mark rows 3 to 7, a count of 5. If the current row is above the start, the loop
    ''' doesn't run and the count is 0.
    ''' </summary>
    Private Sub BtnEndMark_Click(sender As Object, e As EventArgs) Handles BtnEndMark.Click
        Dim Start As Integer = LblStartIndex.Text
        Dim Count As Integer = 0
        For rowIndex As Integer = Start To Dgv1.CurrentRow.Index
            Dgv1.Rows(rowIndex).Cells(0).Style.BackColor = Color.Red
            Dgv1.Rows(rowIndex).Cells(6).Style.BackColor = Color.Red
            Count += 1
        Next rowIndex
        LblTotalMoveData.Text = Count
        BtnMove.Enabled = True
    End Sub
    ''' <summary>
    ''' For "Insert After Selection", raises the serial of every target voter after the selected
    ''' Dgv2 row by the number marked, leaving a gap for the moved voters.
    ''' </summary>
    Private Sub InsertAfter_SlnoChange()
        If (CmbSelectCategory.Text = "Insert After Selection") Then
            Dim sql As String
            Dim Voter_Slno1 As Integer = Dgv2.Rows(Dgv2.CurrentRow.Index).Cells(0).Value + 1
            Dim AfterMovetotalVoter As Integer = GetTargetVoterCount()
            Dim movedata1 As Integer = LblTotalMoveData.Text
            If (conn.State = ConnectionState.Open) Then
                conn.Close()
            End If
            conn.Open()
            Dim j As Integer = AfterMovetotalVoter
            Dim total As Integer = AfterMovetotalVoter + movedata1
            Dim target As Integer = Voter_Slno1 + movedata1
            ' Runs from the highest serial down so each new serial is already free. Example:
            ' target serials 1 to 10, selected serial 4, 3 marked: Voter_Slno1 is 5, total 13 and
            ' target 8. Six passes then move 10→13, 9→12 and so on down to 5→8, freeing 5 to 7.
            ' This relies on target serials running 1 to count without gaps.
            For i As Integer = total To target Step -1
                sql = " Update voterlist
                            Set slno=" & j + movedata1 & "
                             where areaid=@areaid and slno=" & j & ""
                Dim cmd As New OleDbCommand(sql, conn)
                cmd.Parameters.AddWithValue("@areaid", LblAreaId2.Text)
                cmd.ExecuteNonQuery()
                j -= 1
            Next
            conn.Close()
        End If
    End Sub
    ''' <summary>
    ''' Counts the source area (LblAreaId1). GetTargetVoterCount counts the target area. Both leave
    ''' the connection open, so every caller closes and reopens it first.
    ''' </summary>
    Public Function GetSourceVoterCount()
        If (conn.State = ConnectionState.Open) Then
            conn.Close()
        End If
        conn.Open()
        Dim cmd As OleDbCommand
        Dim count As Integer
        cmd = New OleDbCommand("Select count(*) from voterlist where areaid=@areaid", conn)
        cmd.Parameters.AddWithValue("@areaid", LblAreaId1.Text)
        count = cmd.ExecuteScalar
        Return count
    End Function
    Public Function GetTargetVoterCount()
        If (conn.State = ConnectionState.Open) Then
            conn.Close()
        End If
        conn.Open()
        Dim cmd As OleDbCommand
        Dim count As Integer
        cmd = New OleDbCommand("Select count(*) from voterlist where areaid=@areaid", conn)
        cmd.Parameters.AddWithValue("@areaid", LblAreaId2.Text)
        count = cmd.ExecuteScalar
        Return count
    End Function

    ''' <summary>
    ''' Runs the move after confirmation. Each placement sets Voter_Slno, the first target serial.
    ''' Any other category text leaves it 0, so no rows are updated, though the source renumbering
    ''' and reloads below still run.
    ''' </summary>
    Private Sub BtnMove_Click(sender As Object, e As EventArgs) Handles BtnMove.Click
        Dim result As DialogResult = MessageBox.Show("Do you want to start Move Voter", "Move Voter", MessageBoxButtons.YesNo, MessageBoxIcon.Information)
        If result = DialogResult.Yes Then
            Dim Voter_Slno As Integer = 0
            If CmbSelectCategory.Text = "Insert After End" Then
                ' Example: a target holding 10 voters receives the moved ones from serial 11 on.
                Voter_Slno = GetTargetVoterCount() + 1
            ElseIf CmbSelectCategory.Text = "Insert After Selection" Then
                ' The gap is opened first. Dgv2 is not reloaded yet, so the selected row still
                ' shows its old serial, and the first moved voter takes that serial plus 1.
                InsertAfter_SlnoChange()
                Dim CurrentIndex As Integer = Dgv2.CurrentRow.Index
                Voter_Slno = Dgv2.Rows(CurrentIndex).Cells(0).Value + 1
            ElseIf CmbSelectCategory.Text = "Insert Before Begin" Then
                ' The target's serials move up by the number marked, freeing 1 onwards.
                If (conn.State = ConnectionState.Open) Then
                    conn.Close()
                End If
                conn.Open()
                ' OleDb binds ? parameters by position, so the shift amount must be added before
                ' the area id.
                Dim cmd_Shift As New OleDbCommand("UPDATE voterlist SET slno = slno + ? WHERE areaid = ?", conn)
                cmd_Shift.Parameters.AddWithValue("?", CInt(LblTotalMoveData.Text))
                cmd_Shift.Parameters.AddWithValue("?", LblAreaId2.Text)
                cmd_Shift.ExecuteNonQuery()
                Voter_Slno = 1
            End If
            ' Every placement moves the marked voters the same way, from its first serial.
            If Voter_Slno > 0 Then
                If (conn.State = ConnectionState.Open) Then
                    conn.Close()
                End If
                conn.Open()
                Dim StartIndex As Integer = LblStartIndex.Text
                ' Each marked row is found by the source area id and the serial read from Dgv1,
                ' which still shows the serials from before the move.
                For i As Integer = StartIndex To Dgv1.CurrentRow.Index
                    Try
                        Dim cmd_Move As OleDbCommand = New OleDbCommand("UPDATE voterlist 
                SET areaid=@areaid, slno = @slno, 
                newslno = @newslno
                WHERE areaid =@oldareaid and slno=@oldslno", conn)
                        ' Parameters are added in the order the placeholders appear in the SQL,
                        ' because OleDb matches them by position, not by name.
                        cmd_Move.Parameters.AddWithValue("@areaid", LblAreaId2.Text)
                        cmd_Move.Parameters.AddWithValue("@slno", Voter_Slno)
                        cmd_Move.Parameters.AddWithValue("@newslno", Voter_Slno)
                        cmd_Move.Parameters.AddWithValue("@oldareaid", LblAreaId1.Text)
                        cmd_Move.Parameters.AddWithValue("@oldslno", Dgv1.Rows(i).Cells(0).Value)
                        cmd_Move.ExecuteNonQuery()
                        ' Only a successful update advances the serial, so after a failed row the
                        ' next row takes the failed row's serial.
                        Voter_Slno += 1
                    Catch ex As Exception
                        Using sw As StreamWriter = New StreamWriter(Application.StartupPath & "\error.txt", True)
                            sw.WriteLine(ex.Message)
                        End Using
                        ' A failed row is logged and shown, and the loop goes on with the next
                        ' row.
                        MsgBox(ex.Message)
                    End Try
                Next i
                MessageBox.Show("Move Success", "Moving Voter", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
            ' Must run before LoadSourceArea, because it reads the start row's serial and the end row
            ' from Dgv1 as it was before the move.
            Delete_Update_SlNo()
            ' Only the move count and buttons are reset; LblStartIndex keeps its value.
            LblTotalMoveData.Text = 0
            BtnEndMark.Enabled = False
            BtnClearSelect.Enabled = False
            BtnMove.Enabled = False
            LoadSourceArea()
            LoadTargetArea()
        Else
        End If
    End Sub
    ''' <summary>
    ''' Counts the rows from the start row to the current Dgv1 row, writes the count to
    ''' LblTotalMoveData and returns it untyped.
    ''' </summary>
    Private Function Count_Data()
        Dim Start As Integer = LblStartIndex.Text
        Dim endIndex As Integer = Dgv1.CurrentRow.Index
        Dim Count As Integer = 0
        For rowIndex As Integer = Start To endIndex
            Count += 1
        Next rowIndex
        LblTotalMoveData.Text = Count
        Return Count
    End Function

    ''' <summary>
    ''' Closes the gap the moved voters left in the source area by lowering every later serial by
    ''' the number moved. Example: source serials 1 to 10 with serials 4 to 6 moved gives Count 3,
    ''' Voter_Slno 4 and a post-move count of 7. The loop then runs four times, renumbering 7→4,
    ''' 8→5, 9→6 and 10→7.
    ''' </summary>
    Private Sub Delete_Update_SlNo()
        Dim sql As String
        Dim RemoveData As Integer = LblStartIndex.Text
        Dim Count As Integer = Count_Data()
        ' The DataGridView indexer takes the column first and then the row, so this reads the slno
        ' of the start row.
        Dim Voter_Slno As Integer = Dgv1(0, RemoveData).Value
        ' Read after the move, so this count already excludes the moved voters.
        Dim PreMoveVoter As Integer = GetSourceVoterCount()

        If (conn.State = ConnectionState.Open) Then
            conn.Close()
        End If
        conn.Open()
        Dim j As Integer = Voter_Slno
        ' Ascending order is safe because each new serial j was already vacated, either by the
        ' move or by the previous pass.
        For i As Integer = Voter_Slno + Count To PreMoveVoter + Count
            sql = " Update voterlist
                            Set slno=" & j & "
                             where areaid=@areaid and slno=" & j + Count & ""
            Dim cmd As New OleDbCommand(sql, conn)
            cmd.Parameters.AddWithValue("@areaid", LblAreaId1.Text)
            cmd.ExecuteNonQuery()
            j += 1
        Next

        conn.Close()
    End Sub
    ''' <summary>
    ''' Resets the marking colours from the start row to the current row, changing only rows whose
    ''' two marked cells are both red.
    ''' </summary>
    Private Sub BtnClearSelect_Click(sender As Object, e As EventArgs) Handles BtnClearSelect.Click
        Dim Start As Integer = LblStartIndex.Text
        For i As Integer = Start To Dgv1.CurrentRow.Index
            If (Dgv1.Rows(i).Cells(0).Style.BackColor = Color.Red AndAlso Dgv1.Rows(i).Cells(6).Style.BackColor = Color.Red) Then
                Dgv1.Rows(i).Cells(0).Style.BackColor = Dgv1.DefaultCellStyle.BackColor
                Dgv1.Rows(i).Cells(6).Style.BackColor = Dgv1.DefaultCellStyle.BackColor
            End If
        Next
    End Sub

    ''' <summary>
    ''' Picking a source name reloads the area and Dgv1, just as losing focus does.
    ''' </summary>
    Private Sub CmbAreaName1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAreaName1.SelectedIndexChanged
        LoadSourceArea()
    End Sub

    ''' <summary>
    ''' Picking a target name reloads the area and Dgv2.
    ''' </summary>
    Private Sub CmbAreaName2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAreaName2.SelectedIndexChanged
        LoadTargetArea()
    End Sub
End Class
