' Shows and edits the voter rows of one area held in an OleDb database. Choosing an area name runs
' LoadAreaFields, which reads that area into the area text boxes and LblAreaID and then calls
' Reload_grid to refill Dgv1 for that id. Load_Grid, given a row's serial number, fills the entry
' controls; while BtnEEdit has set BtnEAdd's caption to "&Save", it instead writes them back as an
' update or an insert, chosen by LblMode. Most routines share the form's single conn: they close
' it if it is open, reopen it and close it again in Finally, so none relies on another leaving it
' open.
Imports System.Data.OleDb

Partial Public Class FrmVoterEntry
    Inherits System.Windows.Forms.Form

#Region "Reload Grid"
    ''' <summary>
    ''' Refills Dgv1 with the current area's voters while keeping the user's place. The selected row
    ''' index and the first visible row are read before the reload and put back by position
    ''' afterwards. With scrollToLast True the saved scroll position is skipped, and the last row is
    ''' scrolled to and selected instead.
    ''' </summary>
    Public Sub Reload_grid(Optional ByVal scrollToLast As Boolean = False)
        ' The area id is placed straight into the SQL text, so a non-numeric label, an empty one
        ' included, falls back to area 1 before the query is built.
        If Not IsNumeric(LblAreaID.Text) Then
            LblAreaID.Text = "1"
        End If

        ' Stays 0 when nothing was scrolled, so the later restore puts the grid at the top.
        ' Example: when the grid was scrolled to row 40 of 100, a reload that returns 100 rows
        ' shows row 40 first again. A reload that returns only 30 rows fails the bound check, and
        ' the scroll position is not restored.
        Dim currentScrollPosition As Integer = 0
        Dim selectedRowIndex As Integer = -1

        If Dgv1.SelectedRows.Count > 0 Then
            selectedRowIndex = Dgv1.SelectedRows(0).Index
        End If

        ' FirstDisplayedScrollingRowIndex is -1 when the grid shows no rows, and this check keeps
        ' that value out of the saved position.
        If Not scrollToLast AndAlso Dgv1.FirstDisplayedScrollingRowIndex >= 0 Then
            currentScrollPosition = Dgv1.FirstDisplayedScrollingRowIndex
        End If

        Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Open()

            Dim dataTable As New DataTable()
            ' The column order of this SELECT fixes the indices used elsewhere: 0 is the serial
            ' read on a click, 2 the built Name, 5 and 6 the editable list and part numbers, and 7
            ' the status code tested for highlighting. Ordering by slno makes row position follow
            ' serial order.
            Dim sql As String = "SELECT slno, houseno, [nm] & ' ' & [surname] & '/' & [rtype] & '-' & [rname] & ' ' & [rsurname] AS Name, sex, age, aclistno, acpartno, statustype, idcard_no " &
                            "FROM voterlist WHERE areaid=" & LblAreaID.Text & " ORDER BY slno"
            Using command As New OleDbCommand(sql, conn)
                command.Parameters.AddWithValue("@AreaID", LblAreaID.Text)

                Using adapter As New OleDbDataAdapter(command)
                    adapter.Fill(dataTable)
                    Dgv1.DataSource = dataTable
                End Using
            End Using

            ' Headers, widths and row colours are applied again after every bind, because a new
            ' DataSource gives the grid new columns and rows.
            DatagridColumnSize_Change()
            ApplyConditionalRowFormatting()

            ' Example: with 120 rows the grid scrolls to row index 119 and selects only that row.
            If scrollToLast AndAlso Dgv1.RowCount > 0 Then
                Dgv1.FirstDisplayedScrollingRowIndex = Dgv1.RowCount - 1
                Dgv1.ClearSelection()
                Dgv1.Rows(Dgv1.RowCount - 1).Selected = True
            ElseIf currentScrollPosition >= 0 AndAlso currentScrollPosition < Dgv1.RowCount Then
                Dgv1.FirstDisplayedScrollingRowIndex = currentScrollPosition
            End If

            ' Selection is restored by row position, not by slno. Rows added above it shift which
            ' voter ends up selected. A scroll to the last row keeps that row selected.
            If Not scrollToLast AndAlso selectedRowIndex >= 0 AndAlso selectedRowIndex < Dgv1.RowCount Then
                Dgv1.ClearSelection()
                Dgv1.Rows(selectedRowIndex).Selected = True
            End If

            Dgv1.AllowUserToOrderColumns = False ' Disable column rearrangement

            ' Columns 5 and 6 are made editable here on success; the Finally block sets them again
            ' behind a column count guard and colours them.
            Dgv1.Columns(5).ReadOnly = False
            Dgv1.Columns(6).ReadOnly = False
        Catch ex As Exception
            MessageBox.Show("Error loading data: " & ex.Message)
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
        Finally
            ' The connection is closed on every path, including after the catch, so callers find
            ' it closed.
            conn.Close()
            Dgv1.AllowUserToOrderColumns = False ' Disable column rearrangement
            ' A load that failed before the columns came has none to set.
            If Dgv1.ColumnCount > 6 Then
                Dgv1.Columns(5).ReadOnly = False
                Dgv1.Columns(6).ReadOnly = False
                Dgv1.Columns(5).DefaultCellStyle.BackColor = Color.LightYellow
                Dgv1.Columns(6).DefaultCellStyle.BackColor = Color.LightYellow
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Colours each row by the status code in column 7. Code "A", which Load_Grid shows as
    ''' Addition, gets light cyan. Every other value is reset to the window colour, so no highlight
    ''' remains from an earlier status. That includes an empty cell, whose null-conditional ToString
    ''' yields Nothing.
    ''' </summary>
    Private Sub ApplyConditionalRowFormatting()
        For Each row As DataGridViewRow In Dgv1.Rows
            If row.Cells(7).Value?.ToString() = "A" Then
                row.DefaultCellStyle.BackColor = Color.FromArgb(128, 255, 255)
            Else
                row.DefaultCellStyle.BackColor = System.Drawing.SystemColors.Window ' Default color
            End If
        Next
    End Sub
#End Region

#Region "Datagrid Bind"
    ''' <summary>
    ''' Binds every column of every voterlist row, with no area filter, to the grid through a
    ''' DataSet table named "Voterlist". Unlike Reload_grid, it sets no headers, widths or colours
    ''' and keeps no scroll or selection.
    ''' </summary>
    Private Sub Datagrid_Bind()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If

        Try
            conn.Open()
            Dim query As String = "SELECT * FROM voterlist"
            Dim adapter As New OleDbDataAdapter(query, conn)
            Dim dataset As New DataSet()
            adapter.Fill(dataset, "Voterlist")
            Dgv1.DataSource = dataset.Tables("Voterlist")
        Catch ex As Exception
            MsgBox(ex.ToString)
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
        Finally
            conn.Close()
        End Try
    End Sub
#End Region

#Region "DataGrid Column Width Adjustment"
    ''' <summary>
    ''' Sets pixel widths and headers by index, so it needs at least nine columns in the order of
    ''' Reload_grid's SELECT; only an empty grid returns early.
    ''' </summary>
    Public Sub DatagridColumnSize_Change()
        ' Check if columns are initialized
        If Dgv1.Columns.Count = 0 Then
            Return
        End If

        ' Access the Columns collection directly
        With Dgv1.Columns

            ' Set column widths and headers based on the column index
            .Item(0).Width = 60 ' Slno
            .Item(0).HeaderText = "Sl No"
            .Item(1).Width = 50 ' houseno
            .Item(1).HeaderText = "House No"
            .Item(2).Width = 280 ' nm + surname + "/" + rtype + "-" + rname + " " + rsurname
            .Item(2).HeaderText = "Name"
            .Item(3).Width = 40 ' sex
            .Item(3).HeaderText = "Sex"
            .Item(4).Width = 40 ' age
            .Item(4).HeaderText = "Age"
            .Item(5).Width = 50 ' aclistno
            .Item(5).HeaderText = "AcList No"
            .Item(6).Width = 50 'acpartno
            .Item(6).HeaderText = "Part No"
            .Item(7).Width = 50 ' statustype
            .Item(7).HeaderText = "Status"
            .Item(8).Width = 130 ' Epic_No
            .Item(8).HeaderText = "Epic No"
        End With
    End Sub
#End Region

#Region "Combobox Autoload"
    ''' <summary>
    ''' Fills any combo box from a query, using the first result column as both value and display
    ''' text. The combo is first unbound, emptied and given the text "Select", so a query with no
    ''' rows leaves it empty instead of showing old items. conn is only closed here, not opened,
    ''' because OleDbDataAdapter.Fill opens a closed connection itself and closes it again. On an
    ''' error the message is shown and logged, and the combo stays cleared.
    ''' </summary>
    Public Shared Sub AutoGetData(ByVal model As ComboBox, ByVal sql As String, ByVal conn As OleDbConnection)
        Try
            ' Close connection if open
            If conn.State = ConnectionState.Open Then conn.Close()

            ' Clear any existing data binding or items
            model.DataSource = Nothing
            model.Items.Clear()

            ' Reset any previous text
            model.Text = "Select"

            Dim dt As New DataTable
            Using adapter As New OleDbDataAdapter(sql, conn)
                adapter.Fill(dt)
            End Using

            ' Check if DataTable has rows, then set DataSource
            If dt.Rows.Count > 0 Then
                ' Bind the DataSource to the DataTable
                model.DataSource = dt

                ' Set ValueMember and DisplayMember
                model.ValueMember = dt.Columns(0).ColumnName
                model.DisplayMember = dt.Columns(0).ColumnName
            End If
        Catch ex As Exception
            ' Handle any exceptions
            MsgBox("Error: " & ex.Message)
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
        End Try
    End Sub
#End Region

#Region "Button Import_click"
    ''' <summary>
    ''' Copies the area name, the area id and a starting serial into FrmImport's default instance
    ''' and shows it modally. This handler does not refresh the grid after the dialog closes.
    ''' </summary>
    Private Sub BtnImport_Click(sender As Object, e As EventArgs) Handles BtnImport.Click
        ' Show the FrmImport form
        FrmImport.TxtAreaName.Text = CmbAreaName.Text
        FrmImport.LblAreaID.Text = LblAreaID.Text
        ' Passes the serial number from column 0 of the current row, or "0" when there is none.
        FrmImport.TxtImport1stSlNo.Text = If(Dgv1.CurrentRow IsNot Nothing, Dgv1(0, Dgv1.CurrentRow.Index).Value.ToString(), "0")
        FrmImport.ShowDialog()
    End Sub
#End Region

#Region "CmbAreaName_LostFocus"
    Private Sub CmbAreaName_LostFocus(sender As Object, e As EventArgs) Handles CmbAreaName.LostFocus
    End Sub
#End Region

#Region "LoadAreaFields()"
    ''' <summary>
    ''' Looks the area up by its displayed name, so if several area rows share a name, only the
    ''' first one read fills the fields. With no match, the fields and LblAreaID keep their previous
    ''' values and the grid reloads for the old id. A null AREAID becomes an empty label, which
    ''' Reload_grid then turns into area 1.
    ''' </summary>
    Public Sub LoadAreaFields()
        Try
            ' Ensure the connection is open
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Open()

            ' Use parameterized query to avoid SQL injection
            Dim sql As String = "SELECT AREAID, NAC, WARDNO, WARDNAME, BOOTHNO, BOOTHNAME FROM area WHERE NAM=?"

            Using cmd As New OleDbCommand(sql, conn)
                cmd.Parameters.AddWithValue("?", CmbAreaName.Text)
                Using rd As OleDbDataReader = cmd.ExecuteReader
                    If rd.Read Then
                        ' Load the information into text boxes from the first record found.
                        LblAreaID.Text = rd(0).ToString()
                        TxtPanchayat.Text = If(Not IsDBNull(rd(1)), rd(1).ToString(), "")
                        TxtWardNo.Text = If(Not IsDBNull(rd(2)), rd(2).ToString(), "")
                        TxtWardName.Text = If(Not IsDBNull(rd(3)), rd(3).ToString(), "")
                        TxtBoothNo.Text = If(Not IsDBNull(rd(4)), rd(4).ToString(), "")
                        TxtBoothName.Text = If(Not IsDBNull(rd(5)), rd(5).ToString(), "")
                    End If
                End Using
            End Using
        Catch ex As Exception
            ' Log errors to a file, tell the user, and keep the grid of the area shown before.
            IO.File.AppendAllText(Application.StartupPath & "\error.txt", ex.Message & Environment.NewLine)
            MsgBox("Error: " & ex.Message)
            Exit Sub
        Finally
            conn.Close()
        End Try

        ' Reload the grid with the current data
        Reload_grid()
    End Sub
#End Region

#Region "Print click"
    ''' <summary>
    ''' When FrmVoterList's mode label holds that exact text, three print buttons of FrmPrint's
    ''' default instance are disabled before the dialog opens. Nothing here enables them again, so
    ''' they stay disabled on later openings from this handler.
    ''' </summary>
    Private Sub BtnPrint_Click(sender As Object, e As EventArgs) Handles BtnPrint.Click
        If FrmVoterList.LblMode.Text = "Weldetor Zalletor" Then
            FrmPrint.BtnCover.Enabled = False
            FrmPrint.BtnPrintIndex.Enabled = False
            FrmPrint.BtnPrintVoterList.Enabled = False
        End If
        FrmPrint.ShowDialog()
    End Sub
#End Region

#Region "CmbAreaName_SelectedIndexChanged"
    ''' <summary>
    ''' Loads the area only when the trimmed name differs from previousAreaName, so picking the same
    ''' area again does not refresh the grid. A cleared selection has no SelectedItem and is
    ''' ignored.
    ''' </summary>
    Private Sub CmbAreaName_SelectedIndexChanged(sender As Object, e As EventArgs) Handles CmbAreaName.SelectedIndexChanged
        If CmbAreaName.SelectedItem IsNot Nothing Then
            Dim currentAreaName As String = CmbAreaName.Text.Trim()

            ' Check if the area name has changed
            If currentAreaName <> previousAreaName Then
                ' Update the previous area name
                previousAreaName = currentAreaName

                ' Load text boxes based on the selected item
                LoadAreaFields()
            End If
        End If
    End Sub
#End Region

#Region "Execute Non Query"
    ''' <summary>
    ''' Runs the statement on conn as it stands: the caller must have opened it, and any failure
    ''' propagates to that caller.
    ''' </summary>
    Private Sub ExecuteNonQuery(query As String)
        Using cmd As New OleDbCommand(query, conn)
            cmd.ExecuteNonQuery()
        End Using
    End Sub
#End Region

#Region "Safe Value Conversion"
    ''' <summary>
    ''' Turns a database null into an empty string. A Nothing value is not caught by IsDBNull and
    ''' throws on ToString.
    ''' </summary>
    Private Function SafeStr(ByVal value As Object) As String
        Return If(IsDBNull(value), "", value.ToString())
    End Function
#End Region

#Region "Datagrid click"
    ''' <summary>
    ''' Enables delete and loads the serial held in column 0 of the clicked row. The grid is
    ''' disabled while BtnEEdit's edit mode is on, so these clicks do not arrive then.
    ''' </summary>
    Private Sub Dgv1_MouseClick(sender As Object, e As MouseEventArgs) Handles Dgv1.MouseClick
        If Dgv1.CurrentRow IsNot Nothing Then
            BtnEDelete.Enabled = True
            Load_Grid(CInt(Dgv1.CurrentRow.Cells(0).Value))
        End If
    End Sub
#End Region

#Region "Load Grid"
    ''' <summary>
    ''' Either reads one voter into the entry controls or saves them, chosen by BtnEAdd's caption. A
    ''' save maps the status text to a one-letter code, then updates or inserts according to
    ''' LblMode. Both statements use positional ? markers, which OleDb binds strictly in the order
    ''' the parameters are added, so each array must match its column list.
    ''' </summary>
    Private Sub Load_Grid(currentslno As Integer)
        Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Open()

            Dim updateQuery As String = ""

            If BtnEAdd.Text = "&Save" Then
                ' Stays Nothing when the status text is none of the three; both the update and the
                ' insert then write "".
                Dim StatusType As String = Nothing

                ' Determine StatusType based on CmbStatus.Text
                If CmbStatus.Text = "Normal" Then
                    StatusType = "N"
                ElseIf CmbStatus.Text = "Addition" Then
                    StatusType = "A"
                ElseIf CmbStatus.Text = "Deletion" Then
                    StatusType = "D"
                End If

                ' Edit mode
                If LblMode.Text = "EditMode" Then
                    ' The new serial comes from TxtSlNo, while the WHERE clause uses currentslno,
                    ' so a save can change a serial: editing row 12 with TxtSlNo "15" gives that
                    ' row slno 15.
                    updateQuery = "UPDATE voterlist SET slno=?, houseno=?, nm=?, surname=?, 
                        rtype=?, rname=?, rsurname=?, sex=?, 
                        age=?, aclistno=?, acpartno=?, idcard_no=?, 
                        statustype=? WHERE areaid=? AND slno=?"

                    Using cmd As New OleDbCommand(updateQuery, conn)
                        ' The last two values feed the WHERE clause, so currentslno must be the
                        ' row's stored serial, not the edited one.
                        Dim updateParameters() As Object = {TxtSlNo.Text, TxtHousNo.Text, TxtNm.Text, TxtsurName.Text, CmbrType.Text,
                                TxtrName.Text, TxtrSurname.Text, CmbSex.Text, TxtAge.Text, TxtAcNo.Text, TxtAcPartNo.Text,
                                TxtEpicNo.Text, If(StatusType, ""), LblAreaID.Text, currentslno}

                        For Each param As Object In updateParameters
                            cmd.Parameters.AddWithValue("?", param)
                        Next

                        cmd.ExecuteNonQuery()
                    End Using
                ElseIf LblMode.Text = "InsertMode" Then
                    ' conn is closed and reopened after InsertAfter_SlnoChange, so the insert runs
                    ' on an open connection whatever state that call left it in.
                    InsertAfter_SlnoChange()
                    conn.Close()
                    conn.Open()
                    updateQuery = "INSERT INTO voterlist (areaid, slno, houseno, newslno, nm, surname, rtype, rname, rsurname, age, sex, aclistno, idcard_no, statustype, acpartno, acno) 
                       VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)"

                    Using cmd As New OleDbCommand(updateQuery, conn)
                        ' newslno receives the same serial as slno. acno comes from LblAC_no,
                        ' which the select branch fills from the stored row.
                        Dim parameters() As String = {LblAreaID.Text, TxtSlNo.Text, TxtHousNo.Text, TxtSlNo.Text, TxtNm.Text,
                                TxtsurName.Text, CmbrType.Text, TxtrName.Text, TxtrSurname.Text, TxtAge.Text, CmbSex.Text, TxtAcNo.Text,
                                TxtEpicNo.Text, If(StatusType, ""), TxtAcPartNo.Text, LblAC_no.Text}

                        For Each param As String In parameters
                            cmd.Parameters.AddWithValue("?", param)
                        Next

                        cmd.ExecuteNonQuery()

                    End Using
                    ' With LblMode reset, a second save under the same captions matches neither
                    ' mode and writes nothing.
                    LblMode.Text = "Mode"
                End If
            Else
                ' Select mode
                updateQuery = String.Format("SELECT slno, houseno, nm, surname, rtype, rname, rsurname, sex, age, aclistno, acpartno, idcard_no, statustype, acno 
                   FROM voterlist WHERE areaid={0} AND slno={1}",
                                            LblAreaID.Text, currentslno)

                ' The area id and serial are formatted into the SQL text, not bound as parameters.
                ' If no row matches, the controls keep whatever they held.
                Using adapter As New OleDbDataAdapter(updateQuery, conn)
                    Dim dataTable As New DataTable()
                    adapter.Fill(dataTable)

                    If dataTable.Rows.Count > 0 Then
                        With dataTable.Rows(0)
                            TxtSlNo.Text = .Item(0).ToString()
                            TxtHousNo.Text = SafeStr(.Item(1))
                            TxtNm.Text = .Item(2).ToString()
                            TxtsurName.Text = SafeStr(.Item(3))
                            CmbrType.Text = .Item(4).ToString()
                            TxtrName.Text = .Item(5).ToString()
                            TxtrSurname.Text = SafeStr(.Item(6))
                            CmbSex.Text = .Item(7).ToString()
                            TxtAge.Text = .Item(8).ToString()
                            TxtAcNo.Text = .Item(9).ToString()
                            TxtAcPartNo.Text = .Item(10).ToString()
                            TxtEpicNo.Text = .Item(11).ToString()
                            ' Only "N" and "A" map to their own names; any other code, an empty
                            ' one included, shows as "Deletion".
                            CmbStatus.Text = If(.Item(12).ToString() = "N", "Normal", If(.Item(12).ToString() = "A", "Addition", "Deletion"))
                            LblAC_no.Text = .Item(13).ToString()
                        End With
                    End If
                End Using
            End If
        Catch ex As Exception
            ' Log errors to a file with current date-time stamp
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"),
                              $"{Now}: {ex.Message}{Environment.NewLine}")
            MessageBox.Show("An error occurred: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub
#End Region

#Region "Dgv Row count changed"
    ''' <summary>
    ''' Renumbers column 0 to run 1, 2, 3 in grid order: after the third of five rows is removed,
    ''' the remaining four read 1 to 4. It writes only to the grid and its bound table, not to the
    ''' database.
    ''' </summary>
    Private Sub Dgv_RowCountChanged()
        ' Update slno column to be continuous after deletion
        For Each row As DataGridViewRow In Dgv1.Rows
            row.Cells(0).Value = row.Index + 1
        Next
    End Sub
#End Region

#Region "Button Edit_click Area"
    ''' <summary>
    ''' Loads the selected area into FrmArea for editing. The 17 selected columns are copied by
    ''' position into areaControls, so the two lists must keep the same order. The dialog is shown
    ''' inside the Try, so conn stays open until the dialog closes and Finally runs.
    ''' </summary>
    Private Sub BtnEdit_Click(sender As Object, e As EventArgs) Handles BtnEdit.Click
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        conn.Open()

        Try
            FrmArea.TxtAreaID.Enabled = False
            FrmArea.LblEditAndNew.Text = "Edit"

            ' Retrieve data based on the combined area identifier
            Dim sqlQuery As String = "SELECT AREAID, NAM, SUBDIVISIO, AC_NO, AC_NAME, DISTRICT, BLOCK, ZILLA_PARISAD, NAC, WARDNO, WARDNAME, PS, BOOTHNO, BOOTHNAME, COMMENT, PSPREFIX, BLOCKPREFI FROM area WHERE NAM=?"
            Dim cmd As New OleDbCommand(sqlQuery, conn)
            cmd.Parameters.AddWithValue("?", CmbAreaName.Text)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                ' Load the area details into the text boxes
                Dim areaControls = {FrmArea.TxtAreaID, FrmArea.TxtAreaNm, FrmArea.TxtSubdiv, FrmArea.TxtAcNo, FrmArea.TxtAcName, FrmArea.TxtDistrict, FrmArea.TxtBlock, FrmArea.TxtZillaParsad, FrmArea.TxtGp, FrmArea.TxtWardNo, FrmArea.TxtWardNm, FrmArea.TxtPs, FrmArea.TxtBoothNo, FrmArea.TxtBoothNm, FrmArea.TxtLocation, FrmArea.TxtGpEng, FrmArea.TxtBlockEng}
                For i As Integer = 0 To areaControls.Length - 1
                    ' A null field becomes an empty string; when no area matches, the form's boxes
                    ' stay as they were.
                    areaControls(i).Text = If(IsDBNull(reader(i)), "", reader(i).ToString())
                Next

                ' Area Name
                FrmArea.TxtAreaNm.Text = reader("NAM").ToString()
            End If
            reader.Close()
            FrmArea_TextEnable()
            With FrmArea
                .ChkAuto.Visible = False
                .ChkOnebyOne.Visible = False
                .TxtAutoWard.Visible = False
                .ShowDialog()

            End With
        Catch ex As Exception
            MsgBox(ex.ToString)
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            Exit Sub
        Finally
            conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Switches FrmArea to saving an edited area: it sets the button caption and enables 16 text
    ''' boxes, keeping TxtAreaID disabled so the id stays as loaded.
    ''' </summary>
    Public Sub FrmArea_TextEnable()
        With FrmArea
            .BtnAdd.Text = "SAVE"
            .TxtAreaID.Enabled = False

            Dim controls() As TextBox = {.TxtAcName, .TxtAcNo, .TxtAreaNm, .TxtBlock, .TxtBoothNm, .TxtBoothNo, .TxtGpEng, .TxtBlockEng,
                                     .TxtDistrict, .TxtGp, .TxtLocation, .TxtPs, .TxtSubdiv, .TxtWardNm, .TxtWardNo, .TxtZillaParsad}

            For Each ctrl As TextBox In controls
                ctrl.Enabled = True
            Next
        End With
    End Sub
#End Region

#Region "Button Edit_Code Voter click"
    ''' <summary>
    ''' Toggles edit mode by reading its own caption. Entering edit mode needs grid rows plus a
    ''' name, relative name or serial in the controls. It enables the 12 entry controls, disables
    ''' six other controls and sets BtnEAdd to "&amp;Save", which Load_Grid reads to save instead of
    ''' load. Cancelling clears and disables the entry controls and restores the captions. BtnPrint
    ''' is in the buttons list, but the handler's last line sets it in both branches from
    ''' FrmVoterList's mode label.
    ''' </summary>
    Private Sub BtnEEdit_Click(sender As Object, e As EventArgs) Handles BtnEEdit.Click
        ' Define control arrays
        Dim textBoxes() As Object = {TxtHousNo, TxtAcNo, TxtNm, TxtsurName, CmbrType, TxtrName, TxtrSurname,
    CmbSex, TxtAge, TxtAcPartNo, TxtEpicNo, CmbStatus}

        Dim buttons() As Object = {BtnEDelete, BtnSAddition, BtnImport, BtnPrint, CmbCategory, BtnRun}

        ' Handle Edit Mode
        If BtnEEdit.Text = "&Edit" Then
            If Dgv1.Rows.Count > 0 AndAlso (
            (TxtNm.Text <> "" OrElse TxtrName.Text <> "") OrElse
                TxtSlNo.Text <> "") Then

                LblMode.Text = "EditMode"

                For Each ctrl As Object In textBoxes
                    ctrl.Enabled = True
                Next

                For Each ctrl As Object In buttons
                    ctrl.Enabled = False
                Next

                BtnEEdit.Text = "&Cancel"
                BtnEAdd.Text = "&Save"
                Dgv1.Enabled = False
                BtnInsertAfter.Text = "Sa&ve & Insert"
                BtnInsertAfter.Enabled = False
            Else
                MessageBox.Show("No record selected for editing.", "Edit Warning", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            ' Handle Exit Mode
            For Each ctrl As Object In textBoxes
                ctrl.Enabled = False
                TxtSlNo.Text = ""

                If TypeOf ctrl Is TextBox Then
                    CType(ctrl, TextBox).Clear()
                ElseIf TypeOf ctrl Is ComboBox Then
                    CType(ctrl, ComboBox).SelectedIndex = -1
                End If
            Next

            For Each ctrl As Object In buttons
                ctrl.Enabled = True
            Next

            BtnEEdit.Text = "&Edit"
            BtnEAdd.Text = "&Add"
            Dgv1.Enabled = True
            BtnInsertAfter.Text = "&Insert After"
            BtnInsertAfter.Enabled = True
        End If

        ' Adjust Print button based on mode
        BtnPrint.Enabled = FrmVoterList.LblMode.Text = "Admin Mode"

    End Sub
#End Region

#Region "Set Next Serial"
    Private Sub SetNextSerial(areaIdValue As String)
        Try
            If conn.State = ConnectionState.Open Then
                conn.Close()
            End If
            conn.Open()
            Dim query As New OleDbCommand("SELECT MAX(slno) FROM voterlist WHERE areaid = @AreaID", conn)
            query.Parameters.AddWithValue("@AreaID", areaIdValue)

            Dim result As Object = query.ExecuteScalar()

            ' Directly set the TextBox to the calculated serial number without checking it
            TxtSlNo.Text = If(IsDBNull(result), 1, Convert.ToInt32(result) + 1).ToString()

        Catch ex As Exception
            IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error getting next serial number: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            conn.Close()
        End Try
    End Sub
#End Region

End Class
