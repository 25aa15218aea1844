' Drives the voter entry form's add/save cycle and its Run menu, and moves account list and part
' numbers between the voterlist table and Excel workbooks. BtnEAdd_Click acts as a two-state
' toggle keyed on its own caption: Add unlocks the entry fields and locks the other actions, and
' Save runs the store, serial and reload steps, then relocks the fields. BtnRun_Click dispatches
' on the chosen category to the export, import, serial repair and summary routines. The database
' routines share the form's connection conn, closing it before opening and closing it again
' afterwards. The Interop routines end by closing Excel and passing each COM object to
' ReleaseObject.
Imports System.Data.OleDb
Imports ClosedXML.Excel
Imports Microsoft.Office.Interop

Partial Public Class FrmVoterEntry
    Inherits System.Windows.Forms.Form

    Private Sub BtnEAdd_Click(sender As Object, e As EventArgs) Handles BtnEAdd.Click
        ' Shared by both branches: it blanks every listed field (text cleared, combo selection set
        ' to -1) whether enabling or disabling, so fields never carry stale values into or out of
        ' an entry; TxtSlNo is not in the list and is cleared separately after saving.
        Dim toggleFields =
        Sub(enable As Boolean)
            For Each ctrl In {TxtHousNo, TxtAcNo, TxtNm, TxtsurName, CmbrType, TxtrName, TxtrSurname, CmbSex, TxtAge, TxtAcPartNo, TxtEpicNo, CmbStatus}
                If TypeOf ctrl Is TextBox Then
                    CType(ctrl, TextBox).Text = ""
                ElseIf TypeOf ctrl Is ComboBox Then
                    CType(ctrl, ComboBox).SelectedIndex = -1
                End If
                ctrl.Enabled = enable
            Next
        End Sub

        ' The button caption is the mode state; any caption other than "&Add" or "&Save" makes the
        ' click do nothing.
        If BtnEAdd.Text = "&Add" Then
            LblMode.Text = "InsertMode"
            ' The serial is set before toggleFields runs, which is safe because TxtSlNo is not one
            ' of the fields it clears.
            SetNextSerial(LblAreaID.Text)

            toggleFields(True)
            Reload_grid(True)
            BtnEEdit.Text = "&Cancel"
            BtnEAdd.Text = "&Save"
            Dgv1.Enabled = False
            ' While entering, every action that could change or leave the current area is locked,
            ' and the grid is disabled so the current row cannot move under the entry.
            For Each ctrl In {BtnEDelete, BtnSAddition, BtnImport, BtnPrint, CmbCategory, BtnRun}
                ctrl.Enabled = False
            Next
            BtnInsertAfter.Text = "Sa&ve & Add"
            BtnInsertAfter.Enabled = True
        ElseIf BtnEAdd.Text = "&Save" Then

            ' The current row's serial is used only by an edit; an area with no voters yet has no
            ' current row, and a new entry is saved without one.
            Load_Grid(If(Dgv1.CurrentRow Is Nothing, 0, Dgv1(0, Dgv1.CurrentRow.Index).Value))

            ' Only a new entry (any mode other than "EditMode") shifts the serials after it; CInt
            ' throws if TxtSlNo is blank or not numeric.
            If LblMode.Text <> "EditMode" Then
                RepairSerialsAfter(LblAreaID.Text, CInt(TxtSlNo.Text))
            End If

            Reload_grid(False)
            Dgv1.Refresh()

            toggleFields(False)
            TxtSlNo.Text = ""
            Dgv1.Enabled = True
            BtnEEdit.Text = "&Edit"
            BtnEAdd.Text = "&Add"
            ' BtnPrint is re-enabled here with the others, then the admin check below decides its
            ' final state.
            For Each ctrl In {BtnEDelete, BtnSAddition, BtnImport, BtnPrint, CmbCategory, BtnRun}
                ctrl.Enabled = True
            Next
            BtnInsertAfter.Text = "Insert After"
            BtnInsertAfter.Enabled = True

            ' Printing is left on only when the voter list form reports "Admin Mode".
            If FrmVoterList.LblMode.Text = "Admin Mode" Then
                BtnPrint.Enabled = True
            Else
                BtnPrint.Enabled = False
            End If
        End If
    End Sub

    Private Sub BtnRun_Click(sender As Object, e As EventArgs) Handles BtnRun.Click
        ' Matches the combo's displayed text exactly; an unlisted category falls through and
        ' nothing runs.
        Select Case CmbCategory.Text
            Case "Duplicate Data", "Missing Data"
                ShowDialogFrmDup_Missing()
            Case "Batch Delete"
                StartBatchDelete()
            Case "Batch Change Age"
                StartBatchChangeAge()
            Case "Repair Sl No"
                If MessageBox.Show("Are you sure you want to Repair serial numbers?", "Reset SlNo", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ResetSerialNumbers(LblAreaID.Text)
                    ' The grid is reloaded only when the user confirms; a No answer leaves it
                    ' untouched.
                    Reload_grid(False)
                End If
            Case "Export Ac_No to XL"
                ExportToExcel()

            Case "Update Ac_No from XL"
                ImportFromExcelAndUpdate()
                ' The grid reloads even if the import was cancelled or failed.
                Reload_grid(False)
            Case "GP Summary"
                CountMaleFemale()
        End Select
    End Sub

    Private Sub CountMaleFemale()
        Dim frm As New frm_GPSummary()
        frm.LoadGenderData()
        frm.ShowDialog() ' Show the form modally
    End Sub
    Private Sub ImportFromExcelAndUpdate()

        Using ofd As New OpenFileDialog()
            ofd.Filter = "Excel Files (*.xlsx)|*.xlsx"
            ofd.Title = "Select Excel File to Import"

            ' Cancelling the dialog exits before Excel is started.
            If ofd.ShowDialog() <> DialogResult.OK Then Exit Sub

            Dim excelApp As New Microsoft.Office.Interop.Excel.Application()
            Dim excelWb As Excel.Workbook = Nothing
            Dim excelWs As Excel.Worksheet = Nothing

            Try
                excelWb = excelApp.Workbooks.Open(ofd.FileName)
                excelWs = excelWb.Sheets(1)

                If excelWs IsNot Nothing Then
                    ' Finds the last used row by jumping up from the sheet's bottom cell in column
                    ' 1, so a gap in column 1 does not cut the range short; a sheet with only a
                    ' header gives 1 and the loop below never runs.
                    Dim maxRows As Integer = excelWs.Cells(excelWs.Rows.Count, 1).End(Excel.XlDirection.xlUp).Row

                    ' Open DB connection once
                    If conn.State = ConnectionState.Open Then conn.Close()
                    ' Opened once for the whole loop and closed in Finally.
                    conn.Open()

                    Dim updatedCount As Integer = 0
                    Dim skippedCount As Integer = 0
                    Dim oldAcNoCount As Integer = 0
                    Dim oldPartNoCount As Integer = 0

                    ' Columns follow ExportToExcel's layout: 1 id, 2 areaid, 7 old AcNo, 8 new
                    ' AcNo, 9 old PartNo, 10 new PartNo.
                    For i As Integer = 2 To maxRows ' Skip header
                        Dim id As String = excelWs.Cells(i, 1).Value?.ToString()
                        Dim areaid As String = excelWs.Cells(i, 2).Value?.ToString()
                        Dim aclistno As String = excelWs.Cells(i, 8).Value?.ToString()
                        Dim acpartno As String = excelWs.Cells(i, 10).Value?.ToString()
                        Dim oldAcListNo As String = excelWs.Cells(i, 7).Value?.ToString()
                        Dim oldPartNo As String = excelWs.Cells(i, 9).Value?.ToString()

                        ' These counters include rows that are later skipped, so they report blank
                        ' new values, not rows actually written with old values.
                        If String.IsNullOrWhiteSpace(aclistno) Then oldAcNoCount += 1
                        If String.IsNullOrWhiteSpace(acpartno) Then oldPartNoCount += 1

                        ' A blank new value falls back to the old one; for example, column 8 empty
                        ' and column 7 "12" gives finalAcNo "12".
                        Dim finalAcNo As String = If(Not String.IsNullOrWhiteSpace(aclistno), aclistno, oldAcListNo)
                        Dim finalPartNo As String = If(Not String.IsNullOrWhiteSpace(acpartno), acpartno, oldPartNo)

                        ' A row needs an id, an area and both final values; if any is blank the
                        ' row is counted as skipped and nothing is written.
                        If Not String.IsNullOrWhiteSpace(id) AndAlso
                   Not String.IsNullOrWhiteSpace(areaid) AndAlso
                   Not String.IsNullOrWhiteSpace(finalAcNo) AndAlso
                   Not String.IsNullOrWhiteSpace(finalPartNo) Then

                            ' OleDb binds "?" placeholders by position, so the four AddWithValue
                            ' calls must stay in the same order as the placeholders.
                            Using cmd As New OleDbCommand("UPDATE voterlist SET aclistno = ?, acpartno = ? WHERE id = ? AND areaid = ?", conn)
                                cmd.Parameters.AddWithValue("?", finalAcNo)
                                cmd.Parameters.AddWithValue("?", finalPartNo)
                                cmd.Parameters.AddWithValue("?", id)
                                cmd.Parameters.AddWithValue("?", areaid)

                                Dim result As Integer = cmd.ExecuteNonQuery()
                                ' A row whose id and area match no record returns 0 and is counted
                                ' neither as updated nor as skipped.
                                If result > 0 Then updatedCount += 1
                            End Using
                        Else
                            skippedCount += 1
                        End If
                    Next

                    MessageBox.Show(
                $"{updatedCount} record(s) updated.{vbCrLf}" &
                $"{skippedCount} record(s) skipped due to missing data.{vbCrLf}" &
                $"{oldAcNoCount} record(s) used old AcNo.{vbCrLf}" &
                $"{oldPartNoCount} record(s) used old PartNo.",
                "Update Summary", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Else
                    MessageBox.Show("Error: Worksheet could not be loaded.", "Import Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            Catch ex As Exception

                ' Each failure's message is appended to error.txt in the application folder before
                ' the user sees it.
                System.IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
                MessageBox.Show("Error: " & ex.Message, "Import Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Finally
                ' The workbook is closed without saving so the user's file is never modified, then
                ' Excel is quit before its COM references are released.
                If excelWb IsNot Nothing Then excelWb.Close(False)
                If excelApp IsNot Nothing Then excelApp.Quit()
                ReleaseObject(excelWs)
                ReleaseObject(excelWb)
                ReleaseObject(excelApp)
                ' Runs even when the failure happened before conn was opened.
                conn.Close()
            End Try
        End Using
    End Sub

    Private Sub ExportToExcelUsingClosedXML()
        Try
            ' Get save file path
            Dim filePath As String = ""
            ' The file is chosen first, so cancelling exits before any database or workbook work.
            Using sfd As New SaveFileDialog()
                sfd.Filter = "Excel Files (*.xlsx)|*.xlsx"
                sfd.Title = "Export Voter List"
                If sfd.ShowDialog() = DialogResult.OK Then
                    filePath = sfd.FileName
                Else
                    Exit Sub
                End If
            End Using

            ' Create workbook
            Using workbook As New XLWorkbook()
                Dim worksheet = workbook.Worksheets.Add("Voter List")

                ' Write headers
                worksheet.Cell(1, 1).Value = "ID"
                worksheet.Cell(1, 2).Value = "AreaID"
                worksheet.Cell(1, 3).Value = "SlNo"
                worksheet.Cell(1, 4).Value = "Name"
                worksheet.Cell(1, 5).Value = "RName"
                worksheet.Cell(1, 6).Value = "AcNo"
                worksheet.Cell(1, 7).Value = "NewAcListNo"
                worksheet.Cell(1, 8).Value = "PartNo"
                worksheet.Cell(1, 9).Value = "NewPartNo"

                ' Fetch and write data
                If conn.State = ConnectionState.Open Then conn.Close()
                conn.Open()

                ' Rows are limited to the area shown in LblAreaID and ordered by serial, so the
                ' sheet follows list order.
                Using cmd As New OleDbCommand("SELECT id, areaid, slno, nm,surname,rname,aclistno, acpartno FROM voterlist WHERE areaid = ? ORDER BY slno", conn)
                    cmd.Parameters.AddWithValue("?", LblAreaID.Text)

                    Using reader As OleDbDataReader = cmd.ExecuteReader()
                        Dim row As Integer = 2
                        While reader.Read()
                            worksheet.Cell(row, 1).Value = reader("id").ToString()
                            worksheet.Cell(row, 2).Value = reader("areaid").ToString()
                            worksheet.Cell(row, 3).Value = reader("slno").ToString()
                            ' Given name and surname are joined with a space into one Name cell.
                            worksheet.Cell(row, 4).Value = reader("nm").ToString() + " " + reader("surname").ToString()
                            worksheet.Cell(row, 5).Value = reader("rname").ToString()
                            worksheet.Cell(row, 6).Value = reader("aclistno").ToString()
                            ' The New columns are left empty for the user to fill in.
                            worksheet.Cell(row, 7).Value = ""
                            worksheet.Cell(row, 8).Value = reader("acpartno").ToString()
                            worksheet.Cell(row, 9).Value = ""
                            row += 1
                        End While
                    End Using
                End Using

                conn.Close()

                ' Save workbook
                workbook.SaveAs(filePath)
            End Using

            MessageBox.Show("Export completed successfully.", "Done", MessageBoxButtons.OK, MessageBoxIcon.Information)

        Catch ex As Exception
            System.IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Export failed: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    ''' <summary>
    ''' Builds the workbook in a running Excel instance, fills it from the database, and only then
    ''' asks where to save it.
    ''' </summary>
    Private Sub ExportToExcel()
        Dim excelApp As New Microsoft.Office.Interop.Excel.Application()
        Dim excelWb As Excel.Workbook = excelApp.Workbooks.Add
        Dim excelWs As Excel.Worksheet = excelWb.Sheets(1)

        ' Write headers
        excelWs.Cells(1, 1).Value = "ID"
        excelWs.Cells(1, 2).Value = "AreaID"
        excelWs.Cells(1, 3).Value = "SlNo"
        excelWs.Cells(1, 4).Value = "HNo"
        excelWs.Cells(1, 5).Value = "Name"
        excelWs.Cells(1, 6).Value = "RName"
        excelWs.Cells(1, 7).Value = "AcNo"
        excelWs.Cells(1, 8).Value = "NewAcListNo"
        excelWs.Cells(1, 9).Value = "PartNo"
        excelWs.Cells(1, 10).Value = "NewPartNo"

        Try
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            ' Also fetches houseno, which puts HNo in column 4 and pushes the other columns one
            ' place right; this is the layout the import reads.
            Using cmd As New OleDbCommand("SELECT id, areaid, slno,houseno, nm,surname,rname,aclistno, acpartno FROM voterlist WHERE areaid = ? ORDER BY slno", conn)
                cmd.Parameters.AddWithValue("?", LblAreaID.Text)

                Using reader = cmd.ExecuteReader()
                    Dim row = 2

                    While reader.Read()

                        excelWs.Cells(row, 1).Value = reader("id").ToString()
                        excelWs.Cells(row, 2).Value = reader("areaid").ToString()
                        excelWs.Cells(row, 3).Value = reader("slno").ToString()
                        excelWs.Cells(row, 4).Value = reader("houseno").ToString()
                        excelWs.Cells(row, 5).Value = reader("nm").ToString() + " " + reader("surname").ToString()
                        excelWs.Cells(row, 6).Value = reader("rname").ToString()
                        excelWs.Cells(row, 7).Value = reader("aclistno").ToString()
                        excelWs.Cells(row, 8).Value = ""
                        excelWs.Cells(row, 9).Value = reader("acpartno").ToString()
                        excelWs.Cells(row, 10).Value = ""
                        row += 1

                    End While
                End Using
            End Using

            conn.Close()

            ' Save to selected file
            Using sfd As New SaveFileDialog()
                sfd.Filter = "Excel Files (*.xlsx)|*.xlsx"
                sfd.Title = "Export Voter List"
                ' Cancelling the save discards the filled workbook; Finally still closes it
                ' unsaved and quits Excel.
                If sfd.ShowDialog() = DialogResult.OK Then
                    excelWb.SaveAs(sfd.FileName)
                    MessageBox.Show("Export completed for Area ID " + CmbAreaName.Text, "Export Done", MessageBoxButtons.OK, MessageBoxIcon.Information)
                End If
            End Using

        Catch ex As Exception
            System.IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error during export: " & ex.Message, "Export Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            ' The connection is closed here because the failure may have come before the normal
            ' Close.
            conn.Close()

        Finally
            ' Release COM objects
            If excelWs IsNot Nothing Then
                ReleaseObject(excelWs)
                excelWs = Nothing
            End If
            ' Sheets is released before the workbook is closed, and the workbook before Excel is
            ' quit, so nothing holds the Excel process open.
            If excelWb IsNot Nothing Then
                If excelWb.Sheets IsNot Nothing Then ReleaseObject(excelWb.Sheets)
                excelWb.Close(False)
                ReleaseObject(excelWb)
                excelWb = Nothing
            End If
            If excelApp IsNot Nothing Then
                excelApp.Quit()
                ReleaseObject(excelApp)
                excelApp = Nothing
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Used by both Interop routines to drop each COM reference explicitly after Excel is closed or
    ''' quit.
    ''' </summary>
    Private Sub ReleaseObject(obj As Object)
        Try
            ' Non-COM objects are ignored; a Nothing argument makes IsComObject throw, which is
            ' logged in Catch and not passed on.
            If System.Runtime.InteropServices.Marshal.IsComObject(obj) Then
                System.Runtime.InteropServices.Marshal.ReleaseComObject(obj)
            End If
        Catch ex As Exception
            'writing error in text file
            System.IO.File.AppendAllText(IO.Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)

            Debug.WriteLine("Error releasing COM object: " & ex.Message)
        Finally
            obj = Nothing
        End Try
    End Sub

End Class
