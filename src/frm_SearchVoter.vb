' Searches a voter list held in an Access database, using the ACE OLEDB provider, and shows the
' matches in a grid. The database folder is built from the first three lines of LastWork.txt under
' the application's Election folder. A search joins voterlist to area and works in one of three
' radio-selected modes: matching the typed details, finding rows that share an idcard_no, or
' finding rows that share both aclistno and acpartno. Changing the mode or clearing the form
' empties the grid and enables the inputs only for the detail search.
Imports System.Data.OleDb
Imports System.Text
Public Class frm_SearchVoter
    Dim filepath As String = Application.StartupPath & "\LastWork.txt"
    ''' <summary>
    ''' Field initializers run when the form is constructed, so a missing LastWork.txt or one with
    ''' fewer than three lines throws before the form can be shown.
    ''' </summary>
    Dim line() As String = System.IO.File.ReadAllLines(filepath)

    Dim path As String = System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    ''' <summary>
    ''' The connection is never opened explicitly; OleDbDataAdapter.Fill opens a closed connection
    ''' itself and closes it again afterwards.
    ''' </summary>
    Dim con As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & path & "\voterlist_.accdb;Persist Security Info=False;")
    Sub New()
        InitializeComponent()
    End Sub

    Private Sub btn_Search_Click(sender As Object, e As EventArgs) Handles btn_Search.Click
        Try
            Dim selectQuery As New StringBuilder("SELECT a.NAM, v.slno, v.houseno, [v].[nm] & ' ' & [v].[surname] & '/' & [v].[rtype] & '-' & [v].[rname] & ' ' & [v].[rsurname] AS Name, v.sex, v.age, v.aclistno, v.acpartno, v.statustype, v.idcard_no FROM voterlist v INNER JOIN area a ON v.areaid = a.areaid")

            ' This conditions list holds the individual parts of the WHERE clause (joined by AND)
            Dim conditions As New List(Of String)()
            ' Parameter values, in the order of the conditions
            Dim values As New List(Of Object)()

            ' Detail search mode, the only mode that reads the text boxes and adds parameters.
            If RadioButton1.Checked Then
                ' Validate that at least one search field is non-blank when searching by specifics.
                If txtnm.Text.Trim() = "" AndAlso txtsurname.Text.Trim() = "" AndAlso txtrname.Text.Trim() = "" AndAlso
                   txtrsurname.Text.Trim() = "" AndAlso txtaclistno.Text.Trim() = "" AndAlso
                   txtacpartno.Text.Trim() = "" AndAlso txtidcard_no.Text.Trim() = "" Then
                    MessageBox.Show("All search fields are blank. Please enter at least one field to search.", "Input Required", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    ' Returning here skips the query and leaves the previous results in the grid.
                    Return
                End If

                ' Each non-blank field adds a condition and its value at the same time because
                ' OleDb placeholders are positional. For example, nm "Ram" and aclistno "12" give
                ' "nm LIKE ? AND aclistno = ?" with the values "%Ram%" and 12.
                If txtnm.Text.Trim() <> "" Then
                    conditions.Add("nm LIKE ?")
                    values.Add("%" & txtnm.Text.Trim() & "%")
                End If
                If txtsurname.Text.Trim() <> "" Then
                    conditions.Add("surname LIKE ?")
                    values.Add("%" & txtsurname.Text.Trim() & "%")
                End If
                If txtrname.Text.Trim() <> "" Then
                    conditions.Add("rname LIKE ?")
                    values.Add("%" & txtrname.Text.Trim() & "%")
                End If
                If txtrsurname.Text.Trim() <> "" Then
                    conditions.Add("rsurname LIKE ?")
                    values.Add("%" & txtrsurname.Text.Trim() & "%")
                End If
                If txtaclistno.Text.Trim() <> "" Then
                    conditions.Add("aclistno = ?")
                    ' Val reads only a leading number, so "12a" searches for 12 and "abc" searches
                    ' for 0.
                    values.Add(Val(txtaclistno.Text.Trim()))
                End If
                If txtacpartno.Text.Trim() <> "" Then
                    conditions.Add("acpartno = ?")
                    values.Add(Val(txtacpartno.Text.Trim()))
                End If
                If txtidcard_no.Text.Trim() <> "" Then
                    conditions.Add("idcard_no LIKE ?")
                    values.Add("%" & txtidcard_no.Text.Trim() & "%")
                End If

                ' Append the WHERE clause if there are any conditions
                If conditions.Count > 0 Then
                    selectQuery.Append(" WHERE " & String.Join(" AND ", conditions))
                End If

                ' Results are ordered by ward name and then serial number within the ward.
                selectQuery.Append(" ORDER BY a.NAM, v.slno")
            Else
                ' For duplicate search options, use subqueries to filter records.
                If RadioButton2.Checked Then
                    ' Keeps every row whose idcard_no occurs more than once in the whole table,
                    ' and orders the rows so that duplicates sit next to each other.
                    selectQuery.Append(" WHERE v.idcard_no IN (SELECT idcard_no FROM voterlist GROUP BY idcard_no HAVING COUNT(*) > 1)")
                    selectQuery.Append(" ORDER BY v.idcard_no")
                ElseIf RadioButton3.Checked Then
                    ' The subquery is correlated on the outer row's acpartno. A row is kept only
                    ' when its aclistno occurs more than once within its own part. Two rows with
                    ' part 5 and list 12 are both kept, while a single row with part 6 and list 12
                    ' is not.
                    selectQuery.Append(" WHERE v.aclistno IN (")
                    selectQuery.Append("    SELECT aclistno FROM voterlist as tmp ")
                    selectQuery.Append("    GROUP BY [aclistno],[acpartno] ")
                    selectQuery.Append("    HAVING Count(*)>1  And [acpartno] = v.acpartno) ")
                    selectQuery.Append(" ORDER BY v.acpartno, v.aclistno")
                End If
            End If

            ' Bind the result to the DataGridView.
            Dim dt As New DataTable()
            Using cmd As New OleDbCommand(selectQuery.ToString(), con)
                ' Values are added in the same order as the conditions; OleDb ignores the "?" name
                ' and binds by position.
                For Each value As Object In values
                    cmd.Parameters.AddWithValue("?", value)
                Next

                Using adapter As New OleDbDataAdapter(cmd)
                    adapter.Fill(dt)
                End Using
            End Using

            DataGridView1.DataSource = dt
            ' The layout is applied by column index, so it depends on the ten SELECT columns
            ' staying in their current order.
            DatagridColumnSize_Change()

            lblTotalRecord.Text = "Total Records: " & DataGridView1.RowCount

            If dt.Rows.Count = 0 Then
                MessageBox.Show("No records found.", "Search", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If

        Catch ex As Exception
            ' Any failure, including a missing database or a bad query, is reported here and
            ' leaves the grid as it was.
            MessageBox.Show("Error: " & ex.Message, "Search Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    Sub DatagridColumnSize_Change()
        ' The grid has no columns when its DataSource has been cleared to Nothing.
        If DataGridView1.Columns.Count = 0 Then Return
        With DataGridView1.Columns
            .Item(0).Width = 120 ' ward
            .Item(0).HeaderText = "Ward Name"
            ' Freezing the ward column keeps it visible while the other columns scroll
            ' horizontally.
            .Item(0).Frozen = True
            .Item(1).Width = 60 'slno
            .Item(1).HeaderText = "Sl No"
            .Item(2).Width = 50 ' Houseno
            .Item(2).HeaderText = "House No"
            .Item(3).Width = 280 ' Name
            .Item(3).HeaderText = "Name"
            .Item(4).Width = 40 ' SEX
            .Item(4).HeaderText = "Sex"
            .Item(5).Width = 40 ' AGE
            .Item(5).HeaderText = "Age"
            .Item(6).Width = 50 ' AcList No
            .Item(6).HeaderText = "AcList No"
            .Item(7).Width = 50  'AC Part No
            .Item(7).HeaderText = "Part No"
            .Item(8).Width = 50  'statustype
            .Item(8).HeaderText = "Status"
            .Item(9).Width = 130 'idcard_no
            .Item(9).HeaderText = "Epic No"
        End With

    End Sub

    ''' <summary>
    ''' The Clear button is disabled together with the inputs, so in the duplicate modes the user
    ''' can leave only through the radio buttons.
    ''' </summary>
    Private Sub ToggleControls(enabled As Boolean)
        txtnm.Enabled = enabled
        txtsurname.Enabled = enabled
        txtrname.Enabled = enabled
        txtrsurname.Enabled = enabled
        txtaclistno.Enabled = enabled
        txtacpartno.Enabled = enabled
        txtidcard_no.Enabled = enabled
        btn_Clear.Enabled = enabled
    End Sub
    ''' <summary>
    ''' This handler fires for the button being unchecked as well as the one being checked. The
    ''' result is the same either way because it reads only RadioButton1.
    ''' </summary>
    Private Sub RadioButton_CheckedChanged(sender As Object, e As EventArgs) Handles RadioButton1.CheckedChanged, RadioButton2.CheckedChanged, RadioButton3.CheckedChanged
        ' Clearing the grid stops results from one mode being shown while a different mode is
        ' selected.
        DataGridView1.DataSource = Nothing

        ' Enable controls only when searching by specific detail.
        If RadioButton1.Checked Then
            ToggleControls(True)
        Else
            ' For duplicate search options, disable controls.
            ToggleControls(False)
        End If
    End Sub

    Private Sub btn_Clear_Click(sender As Object, e As EventArgs) Handles btn_Clear.Click
        ' Clear all text inputs
        txtnm.Clear()
        txtsurname.Clear()
        txtrname.Clear()
        txtrsurname.Clear()
        txtaclistno.Clear()
        txtacpartno.Clear()
        txtidcard_no.Clear()

        ' Reset radio buttons to default state
        RadioButton1.Checked = True
        ' If RadioButton1 was not already checked, setting it raises CheckedChanged, which clears
        ' the grid and enables the inputs. The explicit steps below cover the case where it was
        ' already checked.
        RadioButton2.Checked = False
        RadioButton3.Checked = False

        ' Reset the total records label
        lblTotalRecord.Text = "Total Records: 0"

        ' Re-enable all text controls (if they were disabled)
        ToggleControls(True)

        ' Clear any previous data from DataGridView
        DataGridView1.DataSource = Nothing
    End Sub


End Class
