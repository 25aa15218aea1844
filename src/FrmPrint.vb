' Lists the areas of one election database in a checkbox grid and prints voter lists, an area
' index and a cover page through local RDLC reports shown in the Report_Collection dialog. The
' database folder comes from LastWork.txt when the form is built. One shared OleDbConnection
' serves every query: most helpers close and reopen it themselves, but getMaleData, getFemaleData
' and GetWardVoter expect the caller to have opened it. The text of LblCheckBtn acts as a mode
' flag that the button handlers set and the voter-list methods read to choose between normal and
' addition output. The form also renumbers serial numbers per area and saves the publish and
' printer text to PublishPrinter.txt.
Imports System.ComponentModel
Imports System.IO
Imports System.Data.OleDb
Imports Microsoft.Reporting.WinForms

Public Class FrmPrint
    ''' <summary>
    ''' Row source for the index report; Total_Index and old_index both clear and refill it, and its
    ''' columns are created only by whichever of them runs first.
    ''' </summary>
    Dim dtindex As New System.Data.DataTable
    ''' <summary>
    ''' Grid source: the boolean "Select Area" column is added before the area rows are filled, so
    ''' grid column 0 is the checkbox, 1 is NAM, 2 is AREAID and 3 is WARDNO.
    ''' </summary>
    Dim dt As New DataTable()
    Dim filepath As String = Application.StartupPath & "\LastWork.txt"
    ''' <summary>
    ''' These initializers run when the form instance is constructed, so a missing LastWork.txt, or
    ''' one with fewer than three lines, throws before Load runs.
    ''' </summary>
    Dim line() As String = File.ReadAllLines(filepath)
    ''' <summary>
    ''' The first three lines of LastWork.txt become nested folder names under Election in the
    ''' startup folder, in file order.
    ''' </summary>
    Dim dbPath As String = System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    ''' <summary>
    ''' Every method shares this single connection to voterlist_.accdb in that folder, through the
    ''' Access ACE OLEDB 12.0 provider.
    ''' </summary>
    Dim conn As OleDbConnection = New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & dbPath & "\voterlist_.accdb;Persist Security Info=False;")

    Private Sub BtnPrintVoterList_Click(sender As Object, e As EventArgs) Handles BtnPrintVoterList.Click
        ' Sets back the mode flag that Print Addition leaves.
        LblCheckBtn.Text = "Nothing"
        PrintVoterList()
    End Sub

    ''' <summary>
    ''' Builds a comma-and-space list of the AREAID values (grid column 2) of checked rows; rows
    ''' whose checkbox cell is DBNull are skipped, and with no checked row the result is an empty
    ''' string.
    ''' </summary>
    Private Function GetSelectData()
        Dim DataGrid_Id As New ArrayList()
        Dim result As String

        ' The rows are scanned only when the grid holds more than one row.
        If Dgv1.Rows.Count > 1 Then
            For Each row As DataGridViewRow In Dgv1.Rows
                If Not IsDBNull(row.Cells(0).Value) Then
                    If row.Cells(0).Value = True Then
                        DataGrid_Id.Add(row.Cells(2).Value)
                    End If
                End If
            Next
        End If


        result = String.Empty
        For Each id As String In DataGrid_Id
            ' Each id is followed by ", ", so ids 5 and 7 give "5, 7, " with a trailing separator
            ' that the caller drops when it splits.
            result += id & ", "

        Next
        Return result
    End Function


    Private Sub PrintVoterList()
        Try
            Dim RawAreaIDs As String = GetSelectData()

            ' An empty or whitespace-only list means no row was checked, so the report is not
            ' built.
            If String.IsNullOrWhiteSpace(RawAreaIDs) Then
                MsgBox("No area selected.")
                Exit Sub
            End If

            ' RemoveEmptyEntries discards the empty piece after the trailing separator: "5, 7, "
            ' splits to {"5", "7"}.
            Dim areaIdValues As String() = RawAreaIDs.Split(New String() {", "}, StringSplitOptions.RemoveEmptyEntries)
            ' One positional marker per id, so two ids give "?, ?" inside the IN list.
            Dim areaIdMarkers As String = String.Join(", ", areaIdValues.Select(Function(id) "?"))

            Dim voterData As New DataSet

            ' The rows are ordered by slno first, so when several areas are selected their voters
            ' interleave instead of being grouped by area. The areaid alias gives the report one
            ' unqualified areaid column even though both joined tables carry it. Print Addition
            ' takes only the voters whose status is Addition.
            Dim Adp As New OleDbDataAdapter("Select voterlist.*, area.*, voterlist.areaid AS areaid" & vbCrLf &
                                           "FROM area INNER JOIN voterlist ON area.AREAID = voterlist.areaid where voterlist.areaid in(" & areaIdMarkers & ")" & If(LblCheckBtn.Text = "Print Addition", " and voterlist.StatusType='A'", "") & " order by voterlist.slno, voterlist.StatusType ", conn)
            ' OleDb binds "?" markers by position, so the values are added in the same order as
            ' the markers were written.
            For Each id As String In areaIdValues
                Adp.SelectCommand.Parameters.AddWithValue("?", id)
            Next
            ' The adapter opens the shared connection itself when it is closed and restores its
            ' state after filling.
            Adp.Fill(voterData, "AllEntries")

            ' The viewer is refreshed and its data sources cleared before the new report path and
            ' data are set, so no table from an earlier report stays attached.
            Report_Collection.ReportViewer1.RefreshReport()
            Report_Collection.ReportViewer1.LocalReport.DataSources.Clear()

            ' This report receives only the publish text and the printer name; the area header
            ' values come from the joined area columns in the data set.
            Dim rptParam(1) As ReportParameter
            rptParam(0) = New ReportParameter("ParamJogyata", TxtPublish.Text)
            rptParam(1) = New ReportParameter("ParamPrinter", TxtPrinterName.Text)

            With Report_Collection.ReportViewer1
                ' Report1.rdlc is used in both modes here; the mode only changes the WHERE clause
                ' above.
                .LocalReport.ReportPath = Application.StartupPath & "\Report1.rdlc"
                ' The name DataSet1 is the one the data source is registered under for this
                ' report.
                .LocalReport.DataSources.Add(New ReportDataSource("DataSet1", voterData.Tables("AllEntries")))
                .LocalReport.SetParameters(rptParam)

                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                .ZoomMode = ZoomMode.PageWidth
                .RefreshReport()
            End With

            ' Modal: control returns here only after the report dialog is closed.
            Report_Collection.ShowDialog()

        Catch ex As Exception
            ' Any failure in building the query, filling or loading the report ends here as a
            ' message box.
            MsgBox("Error loading report: " & ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Builds one report for all selected areas: header parameters join the distinct values of
    ''' every area with ", ", and the voter rows are sorted by area first and then by serial number.
    ''' </summary>
    Private Sub old_VoterList()
        ' Area ids are resolved from the area names in grid column 1, not read from the hidden
        ' AREAID column.
        Dim selectedAreaIDs As List(Of String) = GetSelectedAreaIDs()
        Dim areaIDMarkers As String = String.Join(",", selectedAreaIDs.Select(Function(id) "?"))
        Dim districtList As New List(Of String)
        Dim subdivisionList As New List(Of String)
        Dim blockList As New List(Of String)
        Dim psList As New List(Of String)
        Dim boothList As New List(Of String)
        Dim acList As New List(Of String)
        Dim zillaParisadList As New List(Of String)
        Dim gpList As New List(Of String)
        Dim wardNameList As New List(Of String)
        Dim wardNoList As New List(Of String)
        Dim gpEnglishList As New List(Of String)
        For Each areaID As String In selectedAreaIDs

            ' An area whose header data is incomplete returns Nothing and is left out of the
            ' header lists, but its voters are still queried below.
            Dim areaData As String() = GetValidatedAreaData(areaID)
            If areaData IsNot Nothing Then
                ' The indexes follow the output order of GetValidatedAreaData; index 6 is skipped
                ' because the AC name is already appended to index 5.
                subdivisionList.Add(areaData(0))     ' Subdivision Name
                districtList.Add(areaData(1))        ' District Name
                blockList.Add(areaData(2))           ' Block Name
                psList.Add(areaData(3))              ' PS Name
                boothList.Add(areaData(4))           ' Booth Name
                acList.Add(areaData(5))              ' AC No
                zillaParisadList.Add(areaData(7))    ' Zilla Parisada
                gpList.Add(areaData(8))              ' GP Name
                wardNameList.Add(areaData(9))        ' Ward Name
                wardNoList.Add(areaData(10))         ' Ward No
                gpEnglishList.Add(areaData(11))
            End If
        Next

        ' Distinct drops repeats, so three areas in the same subdivision "A" and one in "B" give
        ' "A, B".
        Dim subdivisionNames As String = String.Join(", ", subdivisionList.Distinct())
        Dim districtNames As String = String.Join(", ", districtList.Distinct())
        Dim blockNames As String = String.Join(", ", blockList.Distinct())
        Dim psNames As String = String.Join(", ", psList.Distinct())
        Dim boothNames As String = String.Join(", ", boothList.Distinct())
        Dim acNames As String = String.Join(", ", acList.Distinct())
        Dim zillaParisadNames As String = String.Join(", ", zillaParisadList.Distinct())
        Dim gpNames As String = String.Join(", ", gpList.Distinct())
        Dim wardnameNames As String = String.Join(", ", wardNameList.Distinct())
        Dim wardNoNames As String = String.Join(", ", wardNoList.Distinct())
        Dim gpEnglishNames As String = String.Join(", ", gpEnglishList.Distinct())
        Dim query As String
        ' Addition mode takes only status 'A'; normal mode takes only status 'N', so rows with any
        ' other status appear in neither.
        If LblCheckBtn.Text = "Print Addition" Then
            query = $"SELECT slno, houseno, nm, surname, rtype, rname, rsurname, age, sex, acpartno, aclistno, idcard_no, areaid FROM voterlist WHERE areaid IN ({areaIDMarkers}) AND statustype='A' ORDER BY areaid, slno"
        Else
            query = $"SELECT slno, houseno, nm, surname, rtype, rname, rsurname, age, sex, acpartno, aclistno, idcard_no, areaid,statustype FROM voterlist WHERE areaid IN ({areaIDMarkers}) AND statustype='N' ORDER BY areaid, slno, statustype"
        End If


        Dim dtGrid As New DataTable()
        Using adp As New OleDbDataAdapter(query, conn)
            For Each id As String In selectedAreaIDs
                adp.SelectCommand.Parameters.AddWithValue("?", id)
            Next
            adp.Fill(dtGrid)
        End Using

        ' Clear previous PrimaryDataset and add combined DataTable
        Dim reportPath As String = Path.Combine(Application.StartupPath, If(LblCheckBtn.Text = "Print Addition", "Report2.rdlc", "Report1.rdlc"))

        With Report_Collection.ReportViewer1.LocalReport
            .DataSources.Clear()
            .DataSources.Add(New ReportDataSource("PrimaryDataset", dtGrid))
            .ReportPath = reportPath

            ' Twelve parameters, indexes 0 to 11, passed together in a single SetParameters call.
            Dim param(11) As ReportParameter
            param(0) = New ReportParameter("ParamDistrict", districtNames)
            param(1) = New ReportParameter("ParamSubdivi", subdivisionNames)
            param(2) = New ReportParameter("ParamBlock", blockNames)
            param(3) = New ReportParameter("ParamPs", psNames)
            param(4) = New ReportParameter("ParamBooth", boothNames)
            param(5) = New ReportParameter("ParamACName", acNames)
            param(6) = New ReportParameter("ParamZillaParisad", zillaParisadNames)
            param(7) = New ReportParameter("ParamGP", gpNames)
            param(8) = New ReportParameter("ParamWardName", wardnameNames)
            param(9) = New ReportParameter("ParamWardNo", wardNoNames)
            param(10) = New ReportParameter("ParamGPEnglish", gpEnglishNames)
            param(11) = New ReportParameter("ParamJogyata", TxtPublish.Text)

            .SetParameters(param)
        End With

        With Report_Collection.ReportViewer1
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .ZoomPercent = 100
            .RefreshReport()
        End With

        Report_Collection.ShowDialog()
        ' Reloads the publish and printer text boxes from PublishPrinter.txt after the dialog
        ' closes, discarding unsaved edits.
        LoadPrinter()
    End Sub

    ''' <summary>
    ''' Asks whether the selected areas go into one merged report or one report per area; with
    ''' nothing selected it shows a notice and stops.
    ''' </summary>
    Private Sub PrintVoterListMergedOrSeparate()
        Dim selectedAreaIDs As List(Of String) = GetSelectedAreaIDs()

        If selectedAreaIDs.Count = 0 Then
            MessageBox.Show(Me, "Please Select Area(s)", "Select Area", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        Dim result As DialogResult = MessageBox.Show("Do you want to MERGE all selected AreaIDs into one report?" & vbCrLf &
                                                 "Click YES for Merge, NO for Separate reports.",
                                                 "Print Option",
                                                 MessageBoxButtons.YesNoCancel,
                                                 MessageBoxIcon.Question)

        ' Cancel ends the choice without printing anything.
        If result = DialogResult.Cancel Then Exit Sub

        If result = DialogResult.Yes Then
            PrintMergedReport(selectedAreaIDs)
        Else
            ' No prints the areas one after another; each report dialog must be closed before the
            ' next area's report opens.
            For Each areaID As String In selectedAreaIDs
                PrintSingleArea(areaID)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Merged print: one voter table for all given areas, sorted by area and then serial number,
    ''' with every area header parameter left blank because the areas may differ.
    ''' </summary>
    Private Sub PrintMergedReport(selectedAreaIDs As List(Of String))
        ' Markers are joined with "," and bound in the order of selectedAreaIDs, which is the same
        ' order used by the loop below.
        Dim areaIDMarkers As String = String.Join(",", selectedAreaIDs.Select(Function(id) "?"))

        Dim query As String
        If LblCheckBtn.Text = "Print Addition" Then
            query = $"SELECT slno, houseno, nm, surname, rtype, rname, rsurname, age, sex, acpartno, aclistno, idcard_no, areaid FROM voterlist WHERE areaid IN ({areaIDMarkers}) AND statustype='A' ORDER BY areaid, slno"
        Else
            query = $"SELECT slno, houseno, nm, surname, rtype, rname, rsurname, age, sex, acpartno, aclistno, idcard_no, areaid FROM voterlist WHERE areaid IN ({areaIDMarkers}) AND statustype='N' ORDER BY areaid, slno"
        End If

        Dim dtGrid As New DataTable()
        Using adp As New OleDbDataAdapter(query, conn)
            For Each id As String In selectedAreaIDs
                adp.SelectCommand.Parameters.AddWithValue("?", id)
            Next
            adp.Fill(dtGrid)
        End Using

        Dim reportPath As String = Path.Combine(Application.StartupPath,
        If(LblCheckBtn.Text = "Print Addition", "Report2.rdlc", "Report1.rdlc"))

        With Report_Collection.ReportViewer1.LocalReport
            .DataSources.Clear()
            .DataSources.Add(New ReportDataSource("PrimaryDataset", dtGrid))
            .ReportPath = reportPath
            Dim param(11) As ReportParameter
            ' The header parameters are still passed, as empty strings, alongside the publish
            ' text.
            param(0) = New ReportParameter("ParamDistrict", "")
            param(1) = New ReportParameter("ParamSubdivi", "")
            param(2) = New ReportParameter("ParamBlock", "")
            param(3) = New ReportParameter("ParamPs", "")
            param(4) = New ReportParameter("ParamBooth", "")
            param(5) = New ReportParameter("ParamACName", "")
            param(6) = New ReportParameter("ParamZillaParisad", "")
            param(7) = New ReportParameter("ParamGP", "")
            param(8) = New ReportParameter("ParamWardName", "")
            param(9) = New ReportParameter("ParamWardNo", "")
            param(10) = New ReportParameter("ParamGPEnglish", "")
            param(11) = New ReportParameter("ParamJogyata", TxtPublish.Text)
            .SetParameters(param)
        End With

        With Report_Collection.ReportViewer1
            .SetDisplayMode(DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .ZoomPercent = 100
            .RefreshReport()
        End With

        Report_Collection.ShowDialog()
    End Sub

    ''' <summary>
    ''' Returns the AREAIDs of checked rows by looking each row's name up in the area table; rows
    ''' with an empty name, or a name with no match, add nothing.
    ''' </summary>
    Private Function GetSelectedAreaIDs() As List(Of String)
        Dim AreaIDs As New List(Of String)

        For Each row As DataGridViewRow In Dgv1.Rows
            ' The new-row placeholder and DBNull checkboxes are excluded before Convert.ToBoolean
            ' reads the cell.
            If Not row.IsNewRow AndAlso
                Not IsDBNull(row.Cells(0).Value) AndAlso
                Convert.ToBoolean(row.Cells(0).Value) Then

                ' The null-conditional gives Nothing for an empty name cell instead of throwing.
                Dim areaName As String = row.Cells(1).Value?.ToString()
                If Not String.IsNullOrEmpty(areaName) Then
                    ' When several area rows share a name, only the AREAID returned first by the
                    ' query is used.
                    Dim areaID As String = GetAreaIDFromName(areaName)
                    If Not String.IsNullOrEmpty(areaID) Then
                        AreaIDs.Add(areaID)
                    End If
                End If
            End If
        Next

        Return AreaIDs
    End Function

    ''' <summary>
    ''' Returns the AREAID for an area name, or Nothing when no row matches or the value is DBNull.
    ''' </summary>
    Private Function GetAreaIDFromName(areaName As String) As String
        Dim areaID As String = Nothing
        Dim query As String = "SELECT AREAID FROM area WHERE NAM = ?"

        ' Opens the shared connection when it is closed and leaves it open on return, so later
        ' callers find it open.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        Using cmd As New OleDbCommand(query, conn)
            cmd.Parameters.AddWithValue("?", areaName)
            ' ExecuteScalar reads only the first column of the first row.
            Dim result As Object = cmd.ExecuteScalar()
            If result IsNot Nothing AndAlso Not IsDBNull(result) Then
                areaID = result.ToString()
            End If
        End Using

        Return areaID
    End Function

    ''' <summary>
    ''' Prints one area: its header parameters come from GetValidatedAreaData and its voters are
    ''' ordered by serial number.
    ''' </summary>
    Private Sub PrintSingleArea(areaID As String)
        Dim areaData As String() = GetValidatedAreaData(areaID)
        ' GetValidatedAreaData has already shown the reason in a message box, so the area is
        ' skipped silently here.
        If areaData Is Nothing Then Exit Sub

        Dim param(11) As ReportParameter
        ' District goes to index 1 and subdivision to index 0 of the area data, so the parameter
        ' order differs from the array order.
        param(0) = New ReportParameter("ParamDistrict", areaData(1))       ' District Name
        param(1) = New ReportParameter("ParamSubdivi", areaData(0))        ' Subdivision Name
        param(2) = New ReportParameter("ParamBlock", areaData(2))          ' Block Name
        param(3) = New ReportParameter("ParamPs", areaData(3))             ' PS Name
        param(4) = New ReportParameter("ParamBooth", areaData(4))          ' Booth Name
        param(5) = New ReportParameter("ParamACName", areaData(5))         ' AC No and Name
        param(6) = New ReportParameter("ParamZillaParisad", areaData(7))   ' Zilla Parisada Name
        param(7) = New ReportParameter("ParamGP", areaData(8))             ' GP Name
        param(8) = New ReportParameter("ParamWardName", areaData(9))       ' Ward Name
        param(9) = New ReportParameter("ParamWardNo", areaData(10))        ' Ward No
        param(10) = New ReportParameter("ParamGPEnglish", areaData(11))    ' GP English Name
        param(11) = New ReportParameter("ParamJogyata", TxtPublish.Text)

        Dim rawQuery As String

        ' Same status rule as the merged report: 'A' in addition mode, 'N' otherwise.
        If LblCheckBtn.Text = "Print Addition" Then
            rawQuery = "SELECT slno, houseno, nm, surname, rtype, rname, rsurname, age, sex, acpartno, aclistno, idcard_no FROM voterlist WHERE areaid=? AND statustype='A' ORDER BY slno"
        Else
            rawQuery = "SELECT slno, houseno, nm, surname, rtype, rname, rsurname, age, sex, acpartno, aclistno, idcard_no FROM voterlist WHERE areaid=? AND statustype='N' ORDER BY slno"
        End If


        Dim voterTable As New DataTable()
        Using adp As New OleDbDataAdapter(rawQuery, conn)
            adp.SelectCommand.Parameters.AddWithValue("?", areaID)
            adp.Fill(voterTable)
        End Using

        ' The report file follows the same mode switch as the data query.
        Dim reportPath As String = System.IO.Path.Combine(Application.StartupPath,
        If(LblCheckBtn.Text = "Print Addition", "Report2.rdlc", "Report1.rdlc"))

        With Report_Collection.ReportViewer1.LocalReport
            .DataSources.Clear()

            .DataSources.Add(New ReportDataSource("PrimaryDataset", voterTable))
            .ReportPath = reportPath
            .SetParameters(param)
        End With

        With Report_Collection.ReportViewer1
            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
            .ZoomMode = ZoomMode.PageWidth
            .ZoomPercent = 100
            .RefreshReport()
        End With

        Report_Collection.ShowDialog()
    End Sub

    ''' <summary>
    ''' Reads one area row and returns its twelve header values in a fixed order, or Nothing after
    ''' showing a message when the row is missing, a column position is out of range, or a value is
    ''' DBNull.
    ''' </summary>
    Private Function GetValidatedAreaData(areaId As String) As String()
        Dim table As New DataTable()
        Dim areaData As String()

        ' SELECT * is used because the values below are read by column position, not by column
        ' name.
        Using adp As New OleDbDataAdapter("SELECT * FROM area WHERE AREAID = ?", conn)
            adp.SelectCommand.Parameters.AddWithValue("?", areaId)
            adp.Fill(table)
        End Using

        ' An unknown AREAID returns Nothing without any message.
        If table.Rows.Count = 0 Then Return Nothing

        Dim row As DataRow = table.Rows(0)
        ' Twelve slots, indexes 0 to 11, filled in the order of the fields list.
        areaData = New String(11) {}

        ' Column index (0-based) in the area table and friendly name
        Dim fields As Tuple(Of Integer, String)() = {
        Tuple.Create(2, "Subdivision Name"),
        Tuple.Create(6, "District Name"),
        Tuple.Create(8, "Block Name"),
        Tuple.Create(14, "PS Name"),
        Tuple.Create(16, "Booth Name"),
        Tuple.Create(10, "AC No"),
        Tuple.Create(3, "AC Name"),
        Tuple.Create(4, "Zilla Parisada Name"),
        Tuple.Create(9, "Panchayat Name"),
        Tuple.Create(12, "Ward Name"),
        Tuple.Create(11, "Ward No"),
        Tuple.Create(13, "GP English Name")
    }

        ' Early return if any column index is out of range
        For i As Integer = 0 To fields.Length - 1
            ' Item1 is the column position in the area row, and the loop index i is the slot in
            ' areaData, so reordering the list changes the meaning of every slot the callers read.
            Dim columnIndex As Integer = fields(i).Item1
            Dim fieldName As String = fields(i).Item2

            ' A table with fewer columns than a listed position stops here with a message instead
            ' of throwing on the row read.
            If columnIndex >= row.Table.Columns.Count Then
                MessageBox.Show($"{fieldName} column index ({columnIndex}) is out of range.", "Column Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Return Nothing
            End If

            ' Any one blank field rejects the whole area, so none of its header values are
            ' returned.
            If IsDBNull(row(columnIndex)) Then
                MessageBox.Show($"{fieldName} is Blank", $"{fieldName} Checking in Area", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Return Nothing
            End If

            areaData(i) = row(columnIndex).ToString()
        Next

        ' Append AC Name to AC Number (index 5 contains AC No)
        areaData(5) &= "-" & row(3).ToString()

        ' Slot 5 now holds the AC number, a hyphen and the column 3 value, e.g. "45" and "Name"
        ' become "45-Name", while slot 6 still holds the column 3 value on its own.
        Return areaData
    End Function


    ''' <summary>
    ''' PublishPrinter.txt must hold at least two lines: the first fills the publish text box and
    ''' the second the printer name.
    ''' </summary>
    Private Sub LoadPrinter()
        Dim filepath As String = Application.StartupPath & "\PublishPrinter.txt"
        Dim lines() As String = File.ReadAllLines(filepath)
        TxtPublish.Text = lines(0)
        TxtPrinterName.Text = lines(1)
    End Sub
    ''' <summary>
    ''' The text boxes are filled before the grid, and the grid table is cleared before Dgv_load
    ''' refills it, so reopening the form does not append duplicate rows.
    ''' </summary>
    Private Sub FrmPrint_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadPrinter()
        dt.Clear()
        dt.Dispose()
        Dgv1.DataSource = Nothing
        Dgv_load()
    End Sub

    ''' <summary>
    ''' Fills the grid with every area row, adds the checkbox column, hides the id and ward columns
    ''' and sorts by area name.
    ''' </summary>
    Private Sub Dgv_load()
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        Dim query As String = "Select NAM, AREAID,WARDNO from area"
        If conn.State = ConnectionState.Open Then
            conn.Close()
        End If
        conn.Open()
        ' The checkbox column is added only once, and before Fill, which keeps it at position 0
        ' where every handler looks for it.
        If dt.Columns("Select Area") Is Nothing Then
            dt.Columns.Add(New DataColumn("Select Area", GetType(Boolean)))

        End If
        Dim adp As New OleDbDataAdapter(query, conn)

        ' Fill appends to dt, so the earlier Clear in Load decides whether old rows remain.
        adp.Fill(dt)
        Dgv1.DataSource = dt

        conn.Close()
        ' Columns 1 to 3 are assumed to be NAM, AREAID and WARDNO in the order of the SELECT.
        If Dgv1.Columns.Count > 0 Then
            Dgv1.Columns(0).AutoSizeMode = DataGridViewAutoSizeColumnMode.None
            Dgv1.Columns(0).Width = 40
            Dgv1.Columns(1).HeaderCell.Value = "Area Name"

            Dgv1.Columns(2).Visible = False
            Dgv1.Columns(3).Visible = False
        End If
        ' Sorting by name reorders the visible rows, so index-based loops over the grid follow
        ' name order.
        Dgv1.Sort(Dgv1.Columns(1), ListSortDirection.Ascending)
    End Sub

    ''' <summary>
    ''' Commits a checkbox click at once so its value is current, then shows the AREAID of a checked
    ''' row in LblAreaID or "Nothing" when unchecked.
    ''' </summary>
    Private Sub Dgv1_CurrentCellDirtyStateChanged(sender As Object, e As EventArgs) Handles Dgv1.CurrentCellDirtyStateChanged
        ' The handler is detached while it runs because EndEdit can raise the same event again; it
        ' is reattached at the end.
        RemoveHandler Dgv1.CurrentCellDirtyStateChanged, AddressOf Dgv1_CurrentCellDirtyStateChanged

        If TypeOf Dgv1.CurrentCell Is DataGridViewCheckBoxCell Then
            ' Without EndEdit the cell still holds its value from before the click.
            Dgv1.EndEdit()

            Dim isChecked As Boolean = CBool(Dgv1.CurrentCell.Value)

            ' If the checkbox is checked, fetch the AreaID and display it in lblAreaID
            If isChecked Then
                ' The area is looked up by the name in column 1 of the current row.
                Dim selectedIndex As Integer = Dgv1.CurrentRow.Index

                If conn.State = ConnectionState.Open Then conn.Close()

                Dim queryString As String = "Select AREAID from area where NAM=?"
                conn.Open()

                Dim cmd As New OleDbCommand(queryString, conn)
                cmd.Parameters.AddWithValue("?", Convert.ToString(Dgv1(1, selectedIndex).Value))

                Dim reader As OleDbDataReader = cmd.ExecuteReader()

                If reader.Read Then

                    ' Only the first matching row is shown; when no row matches, the label keeps
                    ' its previous text.
                    LblAreaID.Text = reader(0)
                End If

                Dim query As String = "Select statustype from voterlist "
                If conn.State = ConnectionState.Open Then conn.Close()
                conn.Open()

                Dim cmd1 As New OleDbCommand(query, conn)

                Dim statusReader As OleDbDataReader = cmd1.ExecuteReader()
                If Not statusReader.Read Then
                End If

                conn.Close()


            Else
                ' Unchecking a box sets the label text to "Nothing" rather than clearing it.
                LblAreaID.Text = "Nothing"
            End If

        End If
        ' Reattaching here matches the removal at the top, including when the current cell is not
        ' a checkbox.
        AddHandler Dgv1.CurrentCellDirtyStateChanged, AddressOf Dgv1_CurrentCellDirtyStateChanged
    End Sub

    ''' <summary>
    ''' Marks every grid row as checked.
    ''' </summary>
    Private Sub BtnSelectAll_Click(sender As Object, e As EventArgs) Handles BtnSelectAll.Click
        For i As Integer = 0 To Dgv1.RowCount - 1

            Dgv1.Rows(i).Cells(0).Value = True
        Next
    End Sub

    ''' <summary>
    ''' Unchecks every grid row.
    ''' </summary>
    Private Sub BtnClear_Click(sender As Object, e As EventArgs) Handles BtnClear.Click
        For i As Integer = 0 To Dgv1.RowCount - 1

            Dgv1.Rows(i).Cells(0).Value = False
        Next
    End Sub

    Private Sub BtnSlctWard_Click(sender As Object, e As EventArgs) Handles BtnSlctWard.Click
        ' The loop starts at 1, so the first row in the current sort order keeps its state while
        ' all others are checked.
        For i As Integer = 1 To Dgv1.RowCount - 1

            Dgv1.Rows(i).Cells(0).Value = True
        Next
    End Sub

    Private Sub BtnPrintIndex_Click(sender As Object, e As EventArgs) Handles BtnPrintIndex.Click
        ' The index button runs old_index, which builds the seven-column index.
        old_index()
    End Sub
    ''' <summary>
    ''' Builds the ten-column index: one row per checked area with ward and booth data, male, female
    ''' and other counts, the highest serial number, the house count and the struck count.
    ''' </summary>
    Private Sub Total_Index()
        Try
            dtindex.Clear()

            ' Columns are created only when the table has none, so an earlier old_index run leaves
            ' only seven columns and the assignments below to the extra columns fail.
            If dtindex.Columns.Count = 0 Then
                With dtindex.Columns
                    .Add("WardNo")
                    .Add("BoothNo")
                    .Add("WardName")
                    .Add("BoothName")
                    .Add("Male")
                    .Add("Female")
                    .Add("Transgender")
                    .Add("LastSlNo")
                    .Add("TotalHouseNo")
                    .Add("TotalStrike")
                End With
            End If

            If conn.State = ConnectionState.Closed Then conn.Open()

            ' --- Fetch subdivision-level info ---
            Using cmdSubdivision As New OleDbCommand("SELECT DISTRICT, SUBDIVISIO, BLOCK, AC_NAME, ZILLA_PARISAD, NAC, AC_NO FROM area", conn)
                Using reader As OleDbDataReader = cmdSubdivision.ExecuteReader()
                    ' Only the first area row supplies the district, subdivision, block, AC, zilla
                    ' parisad and GP header values.
                    If reader.Read() Then
                        Dim param(5) As ReportParameter
                        param(0) = New ReportParameter("ParamDistrict", reader(0).ToString())          ' DISTRICT
                        param(1) = New ReportParameter("ParamSubdivi", reader(1).ToString())           ' SUBDIVISIO
                        param(2) = New ReportParameter("ParamBlock", reader(2).ToString())             ' BLOCK
                        ' The AC parameter joins AC_NO and AC_NAME with a hyphen, e.g. "45-Name".
                        param(3) = New ReportParameter("ParamAcName", reader(6).ToString + "-" + reader(3).ToString)   ' AC_NO-AC_NAME
                        param(4) = New ReportParameter("ParamZillaParisad", reader(4).ToString())      ' ZILLA_PARISAD
                        param(5) = New ReportParameter("ParamGP", reader(5).ToString())                ' NAC

                        For Each row As DataGridViewRow In Dgv1.Rows
                            ' The checkbox cell is compared directly, so a DBNull cell is excluded
                            ' first.
                            If Not IsDBNull(row.Cells(0).Value) AndAlso row.Cells(0).Value Then
                                Dim areaName As String = row.Cells(1).Value.ToString()
                                Dim areaQuery As String = "SELECT AREAID, WARDNO, BOOTHNO, WARDNAME, BOOTHNAME FROM area WHERE NAM = ?"
                                If conn.State = ConnectionState.Closed Then conn.Open()
                                ' Get WardNo + BoothNo + Names + AreaID
                                Using cmdArea As New OleDbCommand(areaQuery, conn)
                                    cmdArea.Parameters.AddWithValue("?", areaName)
                                    Using readerArea As OleDbDataReader = cmdArea.ExecuteReader()
                                        If readerArea.Read() Then
                                            ' readerArea(0) is the AREAID; the count helpers take
                                            ' it as an Integer, so it must be numeric.
                                            Dim area = readerArea(0)

                                            Dim male As Integer = getMaleData(area)
                                            Dim female As Integer = getFemaleData(area)
                                            Dim TotalVoter As Integer = GetWardVoter(area)
                                            ' The third count is whatever is not 'M' or 'F': with
                                            ' 100 non-struck voters, 48 male and 50 female, it is
                                            ' 2.
                                            Dim transgender As Integer = TotalVoter - (male + female)
                                            ' Add the row
                                            Dim row1 As DataRow = dtindex.NewRow()
                                            row1("WardNo") = readerArea(1)
                                            row1("BoothNo") = readerArea(2)
                                            row1("WardName") = readerArea(3)
                                            row1("BoothName") = readerArea(4)
                                            row1("Male") = male
                                            row1("Female") = female
                                            row1("Transgender") = transgender
                                            ' GetLastSlNo, GetHouseCount and GetStrike close and
                                            ' reopen the shared connection.
                                            row1("LastSlNo") = GetLastSlNo(area)
                                            row1("TotalHouseNo") = GetHouseCount(area)
                                            row1("TotalStrike") = GetStrike(area)
                                            dtindex.Rows.Add(row1)
                                        End If
                                    End Using
                                End Using
                            End If
                        Next

                        Dim reportPath As String = Application.StartupPath + "\RptIndex.rdlc"
                        With Report_Collection.ReportViewer1.LocalReport
                            .ReportPath = reportPath
                            .DataSources.Clear()
                            ' IndexDataset is the name the table is registered under for
                            ' RptIndex.rdlc.
                            .DataSources.Add(New ReportDataSource("IndexDataset", dtindex))
                            .SetParameters(param)
                        End With

                        With Report_Collection.ReportViewer1
                            .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                            .ZoomMode = ZoomMode.PageWidth
                            .ZoomPercent = 100
                            .RefreshReport()
                        End With
                        Report_Collection.ShowDialog()
                    End If
                End Using
            End Using

        Catch ex As Exception
            ' Errors are appended to error.txt in the startup folder before the message is shown.
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error: " & ex.Message, "Print Index", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed on both success and failure.
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts voters of one area with status 'S'; it closes and reopens the shared connection and
    ''' leaves it closed.
    ''' </summary>
    Function GetStrike(areaid As Integer)
        Dim count As Integer = 0
        Dim qry As String = "Select Count(*) from voterlist where areaid=? and statustype='S'"
        Dim cmd As New OleDbCommand(qry, conn)
        cmd.Parameters.AddWithValue("?", areaid)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Using reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                ' The count is trimmed as text and converted back to Integer on assignment.
                count = Trim(reader.GetValue(0))

            End If
        End Using
        conn.Close()
        Return count
    End Function

    ''' <summary>
    ''' Returns the largest slno in one area, reopening the connection and leaving it closed.
    ''' </summary>
    Function GetLastSlNo(areaid As Integer)
        Dim slno As Integer = 0
        Dim qry As String = "Select Max(slno) from voterlist where areaid=?"
        Dim cmd As New OleDbCommand(qry, conn)
        cmd.Parameters.AddWithValue("?", areaid)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Using reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                slno = Trim(reader.GetValue(0))

            End If
        End Using
        conn.Close()
        Return slno
    End Function

    ''' <summary>
    ''' Counts non-struck voters of one area whose houseno is the empty string; a NULL houseno does
    ''' not match '' and is not counted.
    ''' </summary>
    Function CountHouseNoBlank(areaid As Integer)
        Dim blankCount As Integer
        ' NOT statustype='S' also excludes rows whose statustype is NULL, because the comparison
        ' is unknown for NULL.
        Dim qry As String = "Select count(*) from voterlist where areaid=? and houseno='' and not statustype='S'"

        Dim cmd As New OleDbCommand(qry, conn)
        cmd.Parameters.AddWithValue("?", areaid)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()

        While rdr.Read
            ' COUNT(*) returns one row, so the loop assigns once.
            blankCount = rdr.GetValue(0)
        End While
        conn.Close()
        Return blankCount
    End Function

    ''' <summary>
    ''' Same count as CountHouseNoBlank, for houseno equal to the text '0'.
    ''' </summary>
    Function CountHouseNoZero(areaid As Integer)
        Dim zeroCount As Integer
        Dim qry As String = "Select count(*) from voterlist where areaid=? and houseno='0' and not statustype='S'"

        Dim cmd As New OleDbCommand(qry, conn)
        cmd.Parameters.AddWithValue("?", areaid)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()

        While rdr.Read
            zeroCount = rdr.GetValue(0)
        End While
        conn.Close()
        Return zeroCount
    End Function

    ''' <summary>
    ''' Counts houses in one area as the number of distinct houseno values among non-struck voters,
    ''' plus the '0' and blank voter counts each divided by four.
    ''' </summary>
    Function GetHouseCount(areaid As Integer)
        ' GROUP BY yields one row per distinct houseno, including one row each for '0' and '' when
        ' present.
        Dim qry As String = "Select houseno from voterlist where areaid=? and not statustype='S' group by houseno"
        Dim houseList As New List(Of String)
        Dim cmd As New OleDbCommand(qry, conn)
        cmd.Parameters.AddWithValue("?", areaid)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Dim rdr As OleDbDataReader = cmd.ExecuteReader()

        While rdr.Read
            houseList.Add(rdr.GetValue(0).ToString)
        End While
        rdr.Close()
        conn.Close()

        Dim zeroHouses As Integer = CountHouseNoZero(areaid)
        ' Dividing gives a Double that is rounded to even on assignment: 9 becomes 2.25 and then
        ' 2, and 6 becomes 1.5 and then 2.
        zeroHouses = zeroHouses / 4

        Dim blankHouses As Integer = CountHouseNoBlank(areaid)
        blankHouses = blankHouses / 4
        ' Example: groups "1", "2", "0" and "" give 4, nine '0' voters add 2 and six blank voters
        ' add 2, for 8.
        Return houseList.Count + zeroHouses + blankHouses

    End Function

    ''' <summary>
    ''' Builds the seven-column index: header values from the first area row, then one row per area
    ''' row whose name matches a checked grid row, with male, female and other counts.
    ''' </summary>
    Private Sub old_index()
        Try

            ' --- Fetch subdivision-level info ---
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            Dim cmdSubdivision As New OleDbCommand("SELECT DISTRICT, SUBDIVISIO, BLOCK, AC_NAME, ZILLA_PARISAD, NAC, AC_NO FROM area", conn)
            ' This reader is closed explicitly before other commands use the connection.
            Dim reader As OleDbDataReader = cmdSubdivision.ExecuteReader()

            Dim param(5) As ReportParameter
            ' The parameters are filled only when the area table has at least one row.
            If reader.Read() Then
                param(0) = New ReportParameter("ParamDistrict", reader(0).ToString())          ' DISTRICT
                param(1) = New ReportParameter("ParamSubdivi", reader(1).ToString())           ' SUBDIVISIO
                param(2) = New ReportParameter("ParamBlock", reader(2).ToString())             ' BLOCK
                param(3) = New ReportParameter("ParamAcName", reader(6).ToString + "-" + reader(3).ToString)   ' AC_NO-AC_NAME
                param(4) = New ReportParameter("ParamZillaParisad", reader(4).ToString())      ' ZILLA_PARISAD
                param(5) = New ReportParameter("ParamGP", reader(5).ToString())                ' NAC
            End If
            reader.Close()

            dtindex.Clear() ' Reset table

            ' The columns are created only on an empty table; if Total_Index created its ten
            ' columns first, the rows added below fill the first seven, which have the same names
            ' in the same order.
            If dtindex.Columns.Count = 0 Then
                dtindex.Columns.AddRange({
            New DataColumn("WardNo"),
            New DataColumn("BoothNo"),
            New DataColumn("WardName"),
            New DataColumn("BoothName"),
            New DataColumn("Male"),
            New DataColumn("Female"),
            New DataColumn("Transgender")
        })
            End If

            ' getMaleData, getFemaleData and GetWardVoter do not open the connection, so it is
            ' opened here before the loop.
            If conn.State <> ConnectionState.Open Then conn.Open()

            For Each row As DataGridViewRow In Dgv1.Rows
                Dim isCheckedValue = row.Cells(0).Value
                ' A checkbox that is Nothing, DBNull or False is skipped.
                If isCheckedValue IsNot Nothing AndAlso Not IsDBNull(isCheckedValue) AndAlso CBool(isCheckedValue) Then

                    Dim areaName As String = row.Cells(1).Value?.ToString()
                    If String.IsNullOrWhiteSpace(areaName) Then Continue For

                    Using cmd As New OleDbCommand("SELECT AREAID, WARDNO, BOOTHNO, WARDNAME, BOOTHNAME FROM area WHERE NAM = ?", conn)
                        cmd.Parameters.AddWithValue("?", areaName)

                        Using reader1 As OleDbDataReader = cmd.ExecuteReader()
                            ' Every area row sharing the name produces its own index row.
                            While reader1.Read()
                                Dim AreaId As String = Convert.ToString(reader1("AREAID"))
                                Dim WardNo As String = Convert.ToString(reader1("WARDNO"))
                                Dim BoothNo As String = Convert.ToString(reader1("BOOTHNO"))
                                Dim WardName As String = Convert.ToString(reader1("WARDNAME"))
                                Dim BoothName As String = Convert.ToString(reader1("BOOTHNAME"))

                                Dim male As Integer = getMaleData(AreaId)
                                Dim female As Integer = getFemaleData(AreaId)
                                Dim TotalVoter As Integer = GetWardVoter(AreaId)
                                Dim transgender As Integer = TotalVoter - (male + female)

                                ' Values are added by position, in the column order created above.
                                dtindex.Rows.Add(WardNo, BoothNo, WardName, BoothName, male, female, transgender)
                            End While
                        End Using
                    End Using
                End If
            Next

            Dim reportPath As String = Path.Combine(Application.StartupPath, "RptIndex.rdlc")
            With Report_Collection.ReportViewer1.LocalReport
                .ReportPath = reportPath
                .DataSources.Clear()
                .DataSources.Add(New ReportDataSource("IndexDataset", dtindex))
                ' All six parameters are passed, even when the area table is empty and the array
                ' is left unfilled.
                .SetParameters(param)
            End With

            With Report_Collection.ReportViewer1
                .SetDisplayMode(DisplayMode.PrintLayout)
                .ZoomMode = ZoomMode.PageWidth
                .ZoomPercent = 100
                .RefreshReport()
            End With
            Report_Collection.ShowDialog()
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error: " & ex.Message, "Print Index", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Counts non-struck male voters of one area on the already open shared connection; it neither
    ''' opens nor closes it.
    ''' </summary>
    Private Function getMaleData(areaId As Integer) As Integer
        Dim result As Integer = 0

        Dim query As String = "SELECT COUNT(*) FROM voterlist WHERE areaid = ? AND sex = 'M' AND NOT statustype = 'S'"
        Using cmd As New OleDbCommand(query, conn)
            ' Callers pass the AREAID as a string; it is converted to Integer on the call, so a
            ' non-numeric id throws there.
            cmd.Parameters.AddWithValue("?", areaId)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                ' A DBNull count leaves the result at zero.
                If rdr.Read() AndAlso Not IsDBNull(rdr(0)) Then
                    result = Convert.ToInt32(rdr(0))
                End If
            End Using
        End Using

        Return result

    End Function

    ''' <summary>
    ''' Writes the publish and printer text back as the first two lines of PublishPrinter.txt,
    ''' keeping any lines after them.
    ''' </summary>
    Private Sub BtnPublishSave_Click(sender As Object, e As EventArgs) Handles BtnPublishSave.Click
        Dim filepath As String = Application.StartupPath & "\PublishPrinter.txt"
        ' The file is read first so the rest of its lines survive, which requires it to already
        ' hold at least two lines.
        Dim line() As String = File.ReadAllLines(filepath)
        line(0) = TxtPublish.Text
        line(1) = TxtPrinterName.Text
        File.WriteAllLines(filepath, line)
        MessageBox.Show(Me, "Save Succesfully", "Printer & Publish Data", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    Private Sub BtnCover_Click(sender As Object, e As EventArgs) Handles BtnCover.Click
        Total_Cover()
    End Sub

    ''' <summary>
    ''' Builds the cover page: header values from the area table and one data row of totals for the
    ''' whole database, not just the checked areas.
    ''' </summary>
    Private Sub Total_Cover()
        Try
            Report_Collection.ReportViewer1.RefreshReport()
            ' Reset drops the previously loaded report definition before a new report path is set.
            Report_Collection.ReportViewer1.Reset()
            Report_Collection.ReportViewer1.LocalReport.DataSources.Clear()

            If conn.State = ConnectionState.Open Then conn.Close()

            conn.Open()
            Dim queryString As String = "Select DISTRICT, SUBDIVISIO, BLOCK,  NAC from area"
            Dim cmd As New OleDbCommand(queryString, conn)
            Dim reader As OleDbDataReader = cmd.ExecuteReader()

            Dim DistrictNam As String = String.Empty
            Dim SubdivisionNam As String = String.Empty
            Dim BlockNam As String = String.Empty
            Dim nacNam As String = String.Empty

            ' Read values from the OleDbDataReader object
            While reader.Read()
                ' The loop runs to the last area row, so the header shows that row's values.
                DistrictNam = reader.GetValue(0)
                SubdivisionNam = reader.GetValue(1)
                BlockNam = reader.GetValue(2)
                nacNam = reader.GetValue(3)
            End While

            Dim params(3) As ReportParameter
            params(0) = New ReportParameter("ParamDistrict", DistrictNam)
            params(1) = New ReportParameter("ParamSubdivi", SubdivisionNam)
            params(2) = New ReportParameter("ParamBlock", BlockNam)
            params(3) = New ReportParameter("ParamGP", nacNam)

            Dim dtcover As DataTable = New DataTable
            If dtcover.Columns("TotalWard") Is Nothing Then
                dtcover.Columns.Add("TotalWard")
                dtcover.Columns.Add("TotalBooth")
                dtcover.Columns.Add("TotalMale")
                dtcover.Columns.Add("TotalFemale")
                dtcover.Columns.Add("TotalTrans")
                dtcover.Columns.Add("SubTotal")

            End If

            Dim wardnoData As String = String.Empty
            Dim row As DataRow
            Dim temp = 0
            Dim males = 0
            Dim females = 0
            Dim counter As Integer
            Dim trans = 0
            Dim totalBooth = 0
            Dim fullVoter = 0
            Dim soUa = 0

            ' Each helper below closes and reopens the shared connection and leaves it closed.
            fullVoter = GettotalData()
            soUa = GetTotalWard()
            totalBooth = GetTotalBooth()
            males = GettotalMale()
            females = GettotalFemale()
            row = dtcover.Rows.Add()
            counter = dtcover.Rows.Count
            row(0) = soUa
            ' The booth column is the area row count minus one: 20 area rows give 19.
            row(1) = totalBooth - 1
            row(2) = males
            row(3) = females
            ' The third figure is the remainder after males and females: 1000 voters, 480 male and
            ' 510 female give 10.
            trans = fullVoter - (males + females)
            row(4) = trans
            ' The subtotal adds the three parts back, so it equals the non-struck voter total.
            row(5) = males + females + trans
            temp += 1
            With Report_Collection.ReportViewer1.LocalReport
                .ReportPath = Application.StartupPath + "\RptCover.rdlc"
                .DataSources.Clear()
                .DataSources.Add(New ReportDataSource("CoverDataset", dtcover))
                .SetParameters(params)
            End With

            With Report_Collection.ReportViewer1
                .SetDisplayMode(Microsoft.Reporting.WinForms.DisplayMode.PrintLayout)
                ' The cover is zoomed to the full page, unlike the other reports, which fit the
                ' page width.
                .ZoomMode = ZoomMode.FullPage
                .ZoomPercent = 100
                .RefreshReport()
            End With

            Report_Collection.ShowDialog()

        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error: " & ex.Message, "Print Cover", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Counts non-struck male voters across the whole voterlist table.
    ''' </summary>
    Private Function GettotalMale()
        Dim male As Integer = 0
        Dim query As String = "Select count(*) from voterlist where sex='M' and not statustype='S'"
        Dim cmd As New OleDbCommand(query, conn)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Using reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                male = Trim(reader.GetValue(0))

            End If
        End Using
        conn.Close()
        Return male
    End Function

    ''' <summary>
    ''' Counts non-struck female voters across the whole voterlist table.
    ''' </summary>
    Private Function GettotalFemale()
        Dim female As Integer = 0
        Dim query As String = "Select count(*) from voterlist where sex='F' and Not statustype='S'"
        Dim cmd As New OleDbCommand(query, conn)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Using reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                female = Trim(reader.GetValue(0))

            End If
        End Using
        conn.Close()
        Return female
    End Function

    ''' <summary>
    ''' Counts non-struck female voters of one area on the already open connection, with zero for a
    ''' DBNull count.
    ''' </summary>
    Private Function getFemaleData(areaId As Integer) As Integer
        Dim result As Integer = 0
        Dim query As String = "SELECT COUNT(*) FROM voterlist WHERE areaid = ? AND sex = 'F' AND NOT statustype = 'S'"

        Using cmd As New OleDbCommand(query, conn)
            cmd.Parameters.AddWithValue("?", areaId)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                If rdr.Read() AndAlso Not IsDBNull(rdr(0)) Then
                    result = Convert.ToInt32(rdr(0))
                End If
            End Using
        End Using

        Return result
    End Function

    ''' <summary>
    ''' Returns the number of rows in the area table.
    ''' </summary>
    Private Function GetTotalBooth()
        Dim totalBooth As Integer = 0
        Dim query As String = "Select Count(*) from area"
        Dim cmd As New OleDbCommand(query, conn)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Using reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                totalBooth = Trim(reader.GetValue(0))

            End If
        End Using
        conn.Close()
        Return totalBooth
    End Function

    ''' <summary>
    ''' With an argument of 100 it counts area rows whose WARDNO equals that value and subtracts
    ''' one; with any other argument it counts every area row.
    ''' </summary>
    Private Function GetWardBooth(wardno As Integer)
        Dim totalWard As String = String.Empty
        If wardno = 100 Then
            totalWard = "Select Count(*) from area where WARDNO=?"

        Else

            totalWard = "Select Count(*) from area"

        End If

        Dim Tmethods As Integer = 0
        Dim cmd As New OleDbCommand(totalWard, conn)
        If wardno = 100 Then cmd.Parameters.AddWithValue("?", wardno)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()

        ' Use the OleDbDataReader object
        Using reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                Tmethods = Trim(reader.GetValue(0))
            End If
        End Using
        conn.Close()
        If wardno = 100 Then
            Tmethods = Tmethods - 1
        End If
        Return Tmethods
    End Function

    ''' <summary>
    ''' Returns the highest ward number, comparing numerically so that "10" beats "9", which a text
    ''' MAX would rank the other way.
    ''' </summary>
    Private Function GetTotalWard()
        Dim totalWard As Integer = 0

        ' Treat WARDNO as numeric using VAL
        Dim query As String = "SELECT MAX(VAL(WARDNO)) FROM area WHERE IsNumeric(WARDNO)"

        ' Rows whose WARDNO is not numeric are left out of the MAX by the IsNumeric filter.
        Dim cmd As New OleDbCommand(query, conn)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()

        Using reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() AndAlso Not reader.IsDBNull(0) Then
                totalWard = CInt(reader.GetValue(0).ToString().Trim())
            Else
                totalWard = CInt(String.Empty)
            End If
        End Using

        conn.Close()
        Return totalWard

    End Function

    ''' <summary>
    ''' Counts non-struck voters across the whole voterlist table.
    ''' </summary>
    Private Function GettotalData()
        Dim totalVoter As Integer = 0
        Dim query As String = "Select count(*) from voterlist where Not statustype='S'"
        Dim cmd As New OleDbCommand(query, conn)
        If conn.State = ConnectionState.Open Then conn.Close()
        conn.Open()
        Using reader As OleDbDataReader = cmd.ExecuteReader()
            If reader.Read() Then
                totalVoter = Trim(reader.GetValue(0))

            End If
        End Using
        conn.Close()
        Return totalVoter
    End Function
    ''' <summary>
    ''' Counts non-struck voters of one area on the already open connection; zero when the count is
    ''' DBNull.
    ''' </summary>
    Private Function GetWardVoter(areaId As Integer) As Integer
        Dim result As Integer = 0

        Dim query As String = "SELECT COUNT(*) FROM voterlist WHERE areaid = ? AND NOT statustype = 'S'"
        Using cmd As New OleDbCommand(query, conn)
            cmd.Parameters.AddWithValue("?", areaId)
            Using rdr As OleDbDataReader = cmd.ExecuteReader()
                If rdr.Read() AndAlso Not IsDBNull(rdr(0)) Then
                    result = Convert.ToInt32(rdr(0))
                End If
            End Using
        End Using

        Return result
    End Function
    ''' <summary>
    ''' Builds a cover from the checked areas only, passing the totals as report parameters and
    ''' attaching no data source.
    ''' </summary>
    Private Sub old_cover()
        Try
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            ' Get one row from area table
            Dim cmd As New OleDbCommand("SELECT DISTINCT NAC, BLOCK, SUBDIVISIO, DISTRICT FROM area", conn)
            ' Only the first of the distinct NAC, block, subdivision and district rows is used for
            ' the header.
            Dim reader As OleDbDataReader = cmd.ExecuteReader()

            Dim nacName As String = ""
            Dim subdivision As String = ""
            Dim block As String = ""
            Dim district As String = ""

            If reader.Read() Then
                nacName = reader("NAC").ToString()
                subdivision = reader("SUBDIVISIO").ToString()
                district = reader("DISTRICT").ToString()
                block = reader("BLOCK").ToString()
            End If
            reader.Close()

            Dim totalMale As Integer = 0
            Dim totalFemale As Integer = 0
            Dim totalOther As Integer = 0
            Dim boothCount As Integer = 0
            Dim maxWard As Integer = 0

            For Each dgvRow As DataGridViewRow In Dgv1.Rows
                ' Skip unchecked rows
                If IsDBNull(dgvRow.Cells(0).Value) OrElse dgvRow.Cells(0).Value <> True Then Continue For

                ' The connection opened above stays open through this loop, as the count helpers
                ' require.
                Dim selectedCmd As New OleDbCommand("SELECT AREAID, WARDNO,  BOOTHNO FROM area WHERE NAM = ?", conn)
                selectedCmd.Parameters.AddWithValue("?", dgvRow.Cells(1).Value)
                Using selectedReader As OleDbDataReader = selectedCmd.ExecuteReader()
                    While selectedReader.Read()
                        Dim areaId As String = selectedReader("AREAID").ToString()
                        ' Val reads the leading number of the ward text, giving 0 when there is
                        ' none.
                        Dim wardNo = Val(selectedReader("WARDNO").ToString())


                        Dim male As Integer = getMaleData(areaId)
                        Dim female As Integer = getFemaleData(areaId)
                        Dim TotalVoter As Integer = GetWardVoter(areaId)
                        Dim transgender As Integer = TotalVoter - (male + female)

                        totalMale += male
                        totalFemale += female
                        totalOther += transgender
                        ' Each matching area row counts as one booth, so duplicate names count
                        ' more than once.
                        boothCount += 1

                        ' The highest ward number among the checked areas becomes the ward total.
                        If wardNo > maxWard Then maxWard = wardNo

                    End While
                End Using
            Next

            ' Prepare Report Parameters
            Dim rptParams(9) As ReportParameter
            rptParams(0) = New ReportParameter("ParamDistrict", district)
            rptParams(1) = New ReportParameter("ParamSubdivi", subdivision)
            rptParams(2) = New ReportParameter("ParamGP", nacName)
            rptParams(3) = New ReportParameter("ParamMale", totalMale.ToString())
            rptParams(4) = New ReportParameter("ParamFemale", totalFemale.ToString())
            rptParams(5) = New ReportParameter("ParamOther", totalOther.ToString())
            rptParams(6) = New ReportParameter("ParamBoothCount", boothCount.ToString())
            rptParams(7) = New ReportParameter("ParamMaxWard", maxWard.ToString())
            ' The total is the sum of the three parts, which equals the non-struck voter count of
            ' the selected areas.
            rptParams(8) = New ReportParameter("ParamTotal", (totalMale + totalFemale + totalOther).ToString())
            rptParams(9) = New ReportParameter("ParamBlock", block)

            ' Load and show report
            With Report_Collection.ReportViewer1.LocalReport
                .ReportPath = Application.StartupPath & "\RptCover.rdlc"
                ' No data source is attached; the report receives only these parameter values.
                .DataSources.Clear()
                .SetParameters(rptParams)
            End With

            With Report_Collection.ReportViewer1
                .SetDisplayMode(DisplayMode.PrintLayout)
                .ZoomMode = ZoomMode.PageWidth
                .ZoomPercent = 100
                .RefreshReport()
            End With
            Report_Collection.ShowDialog()
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error: " & ex.Message, "Print Cover", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            If conn.State = ConnectionState.Open Then conn.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Sets the mode flag that PrintVoterList, old_VoterList, PrintMergedReport and
    ''' PrintSingleArea compare against; Print Voter List sets it back.
    ''' </summary>
    Private Sub BtnAddition_Click(sender As Object, e As EventArgs) Handles BtnAddition.Click
        LblCheckBtn.Text = "Print Addition"
        PrintVoterList()
    End Sub


    ''' <summary>
    ''' After confirmation, renumbers slno from 1 within each area, keeping the current slno order:
    ''' an area with 1, 3 and 7 becomes 1, 2 and 3.
    ''' </summary>
    Private Sub btn_RepairAll_Click(sender As Object, e As EventArgs) Handles btn_RepairAll.Click

        Dim confirm As DialogResult = MessageBox.Show(
        "Are you sure you want to Repair serial numbers?",
        "Reset SlNo",
        MessageBoxButtons.YesNo,
        MessageBoxIcon.Question)

        If confirm <> DialogResult.Yes Then Exit Sub

        Try
            If conn.State = ConnectionState.Open Then conn.Close()
            conn.Open()

            ' Get all unique AreaIDs from voterlist
            Dim areaTable As New DataTable()
            ' The area list comes from the voterlist table itself, so only areas that hold voters
            ' are renumbered.
            Dim areaAdapter As New OleDbDataAdapter("SELECT DISTINCT areaid FROM voterlist", conn)
            areaAdapter.Fill(areaTable)

            ' For each areaID, get all id values ordered by slno
            For Each areaRow As DataRow In areaTable.Rows
                Dim areaId As String = areaRow("areaid").ToString()

                Dim idTable As New DataTable()
                ' OleDb ignores parameter names and binds by position, so the single value fills
                ' the single marker.
                Dim idAdapter As New OleDbDataAdapter("SELECT id FROM voterlist WHERE areaid = @AreaID ORDER BY slno", conn)
                idAdapter.SelectCommand.Parameters.AddWithValue("@AreaID", areaId)
                idAdapter.Fill(idTable)

                ' The counter restarts at 1 for each area.
                Dim slno As Integer = 1
                For Each idRow As DataRow In idTable.Rows
                    Dim id As Integer = Convert.ToInt32(idRow("id"))

                    ' Update each row with new slno for this ID
                    Dim updateCmd As New OleDbCommand("UPDATE voterlist SET slno = @SlNo WHERE id = @ID", conn)
                    ' @SlNo is added before @ID because that is their order in the UPDATE text.
                    updateCmd.Parameters.AddWithValue("@SlNo", slno)
                    updateCmd.Parameters.AddWithValue("@ID", id)
                    ' Each update commits on its own, so an error partway leaves the areas already
                    ' processed renumbered.
                    updateCmd.ExecuteNonQuery()

                    slno += 1
                Next
            Next

            MessageBox.Show("Serial numbers repaired Success for all Ward.", "Success", MessageBoxButtons.OK, MessageBoxIcon.Information)
            FrmVoterEntry.Reload_grid(False)
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error resetting serial numbers: " & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The connection is closed whether the renumbering finished or failed.
            conn.Close()
        End Try
    End Sub

    Private Sub btn_PageSummary_Click(sender As Object, e As EventArgs) Handles btn_PageSummary.Click
        frm_PageSummary.ShowDialog()
    End Sub

    Private Sub btn_Exit_Click(sender As Object, e As EventArgs) Handles btn_Exit.Click
        Me.Close()
    End Sub
End Class
