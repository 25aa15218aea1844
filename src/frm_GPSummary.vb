' Builds a per-area voter summary from an Access database whose folder is named by the first three
' lines of LastWork.txt. LoadGenderData runs two grouped queries on the shared connection. One
' gives per-area totals and the other gives per-area counts by sex, and both are merged through
' dictionaries. The grid then gets one row per area with male, female, other and total, followed
' by a bold grand total row. Clicking a positive Other value opens frm_OtherGender for that area.
Imports System.Data.OleDb
Imports System.IO

Public Class frm_GPSummary
    Private filepath As String = Application.StartupPath & "\LastWork.txt"
    ''' <summary>
    ''' These initializers run when the form is constructed, so a missing LastWork.txt, or one with
    ''' fewer than three lines, makes creating the form throw.
    ''' </summary>
    Private line As String() = File.ReadAllLines(filepath)
    Private dataPath As String = Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    ''' <summary>
    ''' The database file is voterlist_.accdb inside the folder built from those three lines.
    ''' </summary>
    Dim conn As New OleDb.OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & dataPath & "\voterlist_.accdb;Persist Security Info=False;")
    Public Sub LoadGenderData()

        ' The connection is opened only if it is closed, and the Finally block closes it again.
        If conn.State = ConnectionState.Closed Then conn.Open()

        ' Query 1: Gender-wise data
        Dim genderQuery As String = "
        SELECT a.NAM, v.sex, COUNT(*) AS total
        FROM voterlist v
        INNER JOIN area a ON v.areaid = a.AREAID
        GROUP BY a.NAM, v.sex
        ORDER BY a.NAM"

        ' Query 2: Total count only
        Dim totalQuery As String = "
        SELECT a.NAM, COUNT(*) AS total
        FROM voterlist v
        INNER JOIN area a ON v.areaid = a.AREAID
        GROUP BY a.NAM"

        ' Both commands share conn, so totalReader is closed before genderCmd executes and the two
        ' readers never overlap.
        Dim genderCmd As New OleDbCommand(genderQuery, conn)
        Dim totalCmd As New OleDbCommand(totalQuery, conn)

        ' Clearing columns as well as rows lets LoadGenderData be called again without adding
        ' duplicate columns.
        DataGridView1.Columns.Clear()
        DataGridView1.Rows.Clear()

        DataGridView1.Columns.Add("Area", "Area")
        DataGridView1.Columns.Add("Male", "Male")
        DataGridView1.Columns.Add("Female", "Female")

        Dim linkColumn As New DataGridViewLinkColumn()
        linkColumn.Name = "Other"
        linkColumn.HeaderText = "Other"
        ' With this False, each cell's own value becomes its link text instead of a shared column
        ' text.
        linkColumn.UseColumnTextForLinkValue = False
        DataGridView1.Columns.Add(linkColumn)

        DataGridView1.Columns("Other").DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter

        DataGridView1.Columns.Add("Total", "Total")

        Try
            ' Rows come only from areas in the totals query, keyed by area name.
            Dim totalDict As New Dictionary(Of String, Integer)
            Dim totalReader As OleDbDataReader = totalCmd.ExecuteReader()
            While totalReader.Read()
                Dim area = totalReader("NAM").ToString()
                Dim total = Convert.ToInt32(totalReader("total"))
                totalDict(area) = total
            End While
            totalReader.Close()

            Dim genderReader As OleDbDataReader = genderCmd.ExecuteReader()
            Dim genderDict As New Dictionary(Of String, Dictionary(Of String, Integer))

            While genderReader.Read()
                Dim area = genderReader("NAM").ToString()
                ' Sex is upper-cased so that lower-case codes still match the "M" and "F" lookups
                ' below, and any other code ends up counted as other.
                Dim sex = genderReader("sex").ToString().ToUpper()
                Dim totalPerGender = Convert.ToInt32(genderReader("total"))

                ' The inner dictionary is created the first time an area is seen.
                If Not genderDict.ContainsKey(area) Then genderDict(area) = New Dictionary(Of String, Integer)
                genderDict(area)(sex) = totalPerGender
            End While
            genderReader.Close()

            ' Grand total counters
            Dim grandMale As Integer = 0
            Dim grandFemale As Integer = 0
            Dim grandOther As Integer = 0
            Dim grandTotal As Integer = 0

            For Each kvp In totalDict
                Dim area = kvp.Key
                Dim totalVoters = kvp.Value ' this is total, not gender total

                Dim male = 0
                Dim female = 0

                If genderDict.ContainsKey(area) Then
                    ' A sex with no rows leaves the count at 0.
                    genderDict(area).TryGetValue("M", male)
                    genderDict(area).TryGetValue("F", female)
                End If

                ' Example: total 120, M 50, F 65 gives other 5.
                Dim other = totalVoters - (male + female)

                Dim displayOther As Object
                If area = "Total" Then
                    displayOther = other.ToString()
                Else
                    ' A zero or negative other becomes an empty cell, so no link text appears and
                    ' nothing can open details.
                    displayOther = If(other > 0, other.ToString(), "")
                End If

                DataGridView1.Rows.Add(area, male, female, displayOther, totalVoters)

                grandMale += male
                grandFemale += female
                grandOther += other
                grandTotal += totalVoters
            Next

            ' Add Grand Total row
            Dim totalRowIndex As Integer = DataGridView1.Rows.Add("Total", grandMale, grandFemale, grandOther.ToString(), grandTotal)

            ' Show the Grand Total 'Other' value as plain text instead of a link
            Dim otherCell As New DataGridViewTextBoxCell()
            ' A text box cell replaces the link cell so the grand total's other count is not shown
            ' as a link.
            otherCell.Value = grandOther.ToString()
            DataGridView1.Rows(totalRowIndex).Cells("Other") = otherCell
            ' Mono's grid inserts the new cell beside the old one instead of replacing it; the old
            ' link cell is dropped so Total stays in its column.
            If DataGridView1.Rows(totalRowIndex).Cells.Count > DataGridView1.Columns.Count Then DataGridView1.Rows(totalRowIndex).Cells.RemoveAt(4)

            ' Style Grand Total row: Bold and Yellow background
            With DataGridView1.Rows(totalRowIndex).DefaultCellStyle
                .Font = New Font(DataGridView1.Font, FontStyle.Bold)
                .BackColor = Color.LightYellow
            End With


            ' Optional: bold and highlight
            If DataGridView1.Rows.Count > 0 Then
                ' The last row is the grand total row just added, so this applies the same styling
                ' to it again.
                Dim lastRowIndex As Integer = DataGridView1.Rows.Count - 1
                With DataGridView1.Rows(lastRowIndex).DefaultCellStyle
                    .Font = New Font(DataGridView1.Font, FontStyle.Bold)
                    .BackColor = Color.LightYellow ' Professional yellow
                End With
            End If
            ' Header style
            With DataGridView1.ColumnHeadersDefaultCellStyle
                .BackColor = Color.Navy
                .ForeColor = Color.White
                .Font = New Font("Segoe UI", 10, FontStyle.Bold)
                .SelectionBackColor = Color.Navy
                .SelectionForeColor = Color.White
            End With
            ' With header visual styles on, the header colours set above would not be applied.
            DataGridView1.EnableHeadersVisualStyles = False


        Catch ex As Exception
            ' The error message is appended to error.txt beside the executable before it is shown.
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub


    Private Sub DataGridView1_CellContentClick(sender As Object, e As DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

        ' RowIndex >= 0 ignores clicks on the header row.
        If e.RowIndex >= 0 AndAlso e.ColumnIndex = DataGridView1.Columns("Other").Index Then
            Dim areaName As String = DataGridView1.Rows(e.RowIndex).Cells("Area").Value.ToString()
            Dim otherCount As Integer
            ' The null-conditional guards a cell with no value, and empty Other cells fail
            ' TryParse, so no form opens.
            If Integer.TryParse(DataGridView1.Rows(e.RowIndex).Cells("Other").Value?.ToString(), otherCount) Then
                If otherCount > 0 Then
                    Dim frmDetails As New frm_OtherGender(areaName)
                    frmDetails.ShowDialog()
                End If
            End If
        End If
    End Sub
End Class
