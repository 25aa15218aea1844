' Loads a per-part summary of the voter list into the grid for each numeric Ac_No found in the
' area table. On Search, it finds list numbers missing below each part's highest list number and
' shows them in a dialog. Both routines share one OleDb connection to voterlist_.accdb. Search
' reads AcNo, AcPartNo and MaxListNo from the grid that the Load routine fills, so it depends on
' those column names. Each routine opens the connection only if it is closed and closes it in its
' Finally block.
Imports System.Data.OleDb
Imports System.IO

Public Class frm_Missing
    Private filepath As String = Application.StartupPath & "\LastWork.txt"
    ''' <summary>
    ''' The file is read while the form is being constructed and must hold at least three lines,
    ''' because line(0) to line(2) become folder names under Election.
    ''' </summary>
    Dim line() As String = File.ReadAllLines(filepath)
    Dim path As String = System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    Dim Count_TextBox As ArrayList = New ArrayList()
    Private conn As OleDbConnection = New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & path & "\voterlist_.accdb;Persist Security Info=False;")
    Private Sub frm_Missing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadGroupedVoterListIntoGrid()
    End Sub
    Private Sub LoadGroupedVoterListIntoGrid()
        Try
            ' Opening only when not already open lets this run on a fresh or reused connection,
            ' and the Finally block always closes it again.
            If conn.State <> ConnectionState.Open Then conn.Open()

            ' Get Ac_No values from 'area' table
            Dim acNoList As New List(Of String)
            Using cmd As New OleDbCommand("SELECT Ac_No FROM area", conn)
                Using reader As OleDbDataReader = cmd.ExecuteReader()
                    While reader.Read()
                        Dim acNoStr = reader("Ac_No").ToString()
                        ' Non-numeric values are skipped, and CInt normalises what remains, so
                        ' "007" enters the IN list as 7.
                        If IsNumeric(acNoStr) Then
                            acNoList.Add(CInt(acNoStr).ToString()) ' String format for IN clause
                        End If
                    End While
                End Using
            End Using

            ' Returning early avoids building an empty IN () clause, which the SQL would reject.
            ' The Finally block still closes the connection.
            If acNoList.Count = 0 Then
                MessageBox.Show("No valid numeric Ac_No entries found in 'area' table.")
                Exit Sub
            End If

            ' Join for full list with total voter counts
            Dim acNoIn As String = String.Join(",", acNoList)
            ' Each result row is one AcNo/AcPartNo pair. For a part holding list numbers 1, 2 and
            ' 4, MaxListNo is 4 and TotalVoters is 3, which tells Search there is one gap to find.
            Dim joinQuery As String = "SELECT v.AcNo, v.AcPartNo, MAX(v.AcListNo) AS MaxListNo, COUNT(*) AS TotalVoters " & "FROM voterlist v " & "WHERE v.AcNo IN (" & acNoIn & ") " & "GROUP BY v.AcNo, v.AcPartNo " & "ORDER BY v.AcNo, v.AcPartNo"

            Dim dt As New DataTable()
            Using da As New OleDbDataAdapter(joinQuery, conn)
                da.Fill(dt)
            End Using

            ' Serial numbers are added client-side after the fill, so they follow the query's
            ' ORDER BY. SetOrdinal then moves the column to the front.
            dt.Columns.Add("SlNo", GetType(Integer))
            For i As Integer = 0 To dt.Rows.Count - 1
                dt.Rows(i)("SlNo") = i + 1
            Next
            dt.Columns("SlNo").SetOrdinal(0)

            DataGridView1.DataSource = dt

            ' Friendly headers. The columns carry the database's names (acno, acpartno), which Mono's
            ' grid matches by case.
            DataGridView1.Columns("SlNo").HeaderText = "Sl No"
            DataGridView1.Columns("acno").HeaderText = "Ac No"
            DataGridView1.Columns("acpartno").HeaderText = "Part No"
            DataGridView1.Columns("MaxListNo").HeaderText = "Max(AcListNo)"
            DataGridView1.Columns("TotalVoters").HeaderText = "Total Voters"

            DataGridView1.Columns("SlNo").Width = 80
            DataGridView1.Columns("acno").Width = 80
            DataGridView1.Columns("acpartno").Width = 80
            DataGridView1.Columns("MaxListNo").Width = 100
            DataGridView1.Columns("TotalVoters").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

            ' Calculate total voters across all parts based on the same IN clause
            Dim total As Integer = dt.AsEnumerable().Sum(Function(r) Convert.ToInt32(r("TotalVoters")))
            lblpartwisetotalvoter.Text = "PartWise Total Voter - " & total.ToString()

            ' Total voter in database
            Dim countDBSQL As String = "SELECT COUNT(*) FROM voterlist"
            Using db As New OleDbCommand(countDBSQL, conn)
                lbltotalvoterindatabase.Text = "Total Voter - " & Convert.ToInt32(db.ExecuteScalar()).ToString()
            End Using

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub


    Private Sub btn_Search_Click(sender As Object, e As EventArgs) Handles btn_Search.Click
        Try
            If conn.State <> ConnectionState.Open Then conn.Open()

            ' Load all voter records
            Dim dtVoterlist As New DataTable()
            ' The whole voter list is loaded once into memory, so each grid row is matched with
            ' DataTable.Select instead of a separate database query.
            Dim daVoterlist As New OleDbDataAdapter("SELECT AcNo, AcPartNo, AcListNo FROM voterlist", conn)
            daVoterlist.Fill(dtVoterlist)

            ' Create missing table
            Dim dtMissing As New DataTable()
            dtMissing.Columns.Add("SlNo", GetType(Integer))
            dtMissing.Columns.Add("AcNo", GetType(Integer))
            dtMissing.Columns.Add("AcPartNo", GetType(Integer))
            dtMissing.Columns.Add("MissingAcListNo", GetType(Integer))

            Dim slNo As Integer = 1
            Dim missingCounts As New Dictionary(Of String, Integer)()

            For Each row As DataGridViewRow In DataGridView1.Rows
                ' The grid's blank new-entry row holds no data and is skipped.
                If row.IsNewRow Then Continue For

                ' A DBNull cell becomes 0. For MaxListNo, a 0 means the loop below runs no times
                ' for that row.
                Dim acNo As Integer = If(IsDBNull(row.Cells("acno").Value), 0, Convert.ToInt32(row.Cells("acno").Value))
                Dim partNo As Integer = If(IsDBNull(row.Cells("acpartno").Value), 0, Convert.ToInt32(row.Cells("acpartno").Value))
                Dim maxListNo As Integer = If(IsDBNull(row.Cells("MaxListNo").Value), 0, Convert.ToInt32(row.Cells("MaxListNo").Value))

                Dim foundRows As DataRow() = dtVoterlist.Select($"AcNo = {acNo} AND AcPartNo = {partNo}")
                Dim availableListNos As HashSet(Of Integer) = foundRows.Select(Function(r) Convert.ToInt32(r("AcListNo"))).ToHashSet()

                ' Only numbers from 1 up to the part's highest list number are checked. With
                ' MaxListNo 4 and present numbers {1, 2, 4}, only 3 is added as missing and takes
                ' the next serial number.
                For i As Integer = 1 To maxListNo
                    If Not availableListNos.Contains(i) Then
                        dtMissing.Rows.Add(slNo, acNo, partNo, i)
                        slNo += 1

                        ' Track total missing count per (AcNo, AcPartNo)
                        Dim key As String = $"{acNo}-{partNo}"
                        If missingCounts.ContainsKey(key) Then
                            missingCounts(key) += 1
                        Else
                            missingCounts(key) = 1
                        End If
                    End If
                Next
            Next

            ' Build the summary text
            Dim detailText As String = ""
            For Each kvp As KeyValuePair(Of String, Integer) In missingCounts
                Dim parts = kvp.Key.Split("-"c)
                Dim acNo = parts(0)
                Dim partNo = parts(1)
                ' Each part with at least one gap contributes one line to the summary. Parts with
                ' no gaps add nothing.
                detailText += $"There are {kvp.Value} missing Voters in AcNo {acNo}, Part No {partNo}.{vbCrLf}"
            Next

            ' Show results in DuplicateForm, typing the summary one character at a time
            Dim missingForm As New FrmDup_Missing()
            ' The label is cleared so the timer's typing starts from an empty text.
            missingForm.lblDetail.Text = ""
            Dim charIndex As Integer = 0
            Dim typeTimer As New System.Windows.Forms.Timer()
            ' The timer adds one character every 50 ms, so a 60-character summary takes about 3
            ' seconds to appear.
            typeTimer.Interval = 50
            AddHandler typeTimer.Tick, Sub()
                                           If charIndex < detailText.Length Then
                                               missingForm.lblDetail.Text &= detailText(charIndex)
                                               charIndex += 1
                                               ' As the label grows, the grid is pushed down to
                                               ' stay 10 pixels below it.
                                               If missingForm.lblDetail.Bottom + 10 > missingForm.Dgv1.Location.Y Then
                                                   missingForm.Dgv1.Location = New Point(12, missingForm.lblDetail.Bottom + 10)
                                               End If
                                               ' When the grid's bottom comes within 20 pixels of
                                               ' the client area's height, the form grows by 20
                                               ' pixels.
                                               If missingForm.Dgv1.Bottom + 20 > missingForm.ClientSize.Height Then
                                                   missingForm.Height += 20
                                               End If
                                           Else
                                               typeTimer.Stop()
                                           End If
                                       End Sub
            ' The timer starts before ShowDialog, and its ticks are then handled by the dialog's
            ' message loop.
            typeTimer.Start()

            With missingForm.Dgv1
                .DataSource = dtMissing
                .Columns("SlNo").HeaderText = "Sl No"
                .Columns("AcNo").HeaderText = "Ac No"
                .Columns("AcPartNo").HeaderText = "Part No"
                .Columns("MissingAcListNo").HeaderText = "Missing AcListNo"

                .Columns("SlNo").Width = 60
                .Columns("AcNo").Width = 60
                .Columns("AcPartNo").Width = 60
                .Columns("MissingAcListNo").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill
            End With

            ' ShowDialog blocks until the dialog closes. Only then are the timer and the form
            ' disposed.
            missingForm.ShowDialog()
            typeTimer.Dispose()
            missingForm.Dispose()
        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
End Class
