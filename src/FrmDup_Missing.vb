Imports System.Data.OleDb
Imports System.IO

Public Class FrmDup_Missing
    ''' <summary>
    ''' frm_Missing fills the grid before showing this form. Opened bare from voter entry, the form
    ''' fills itself for the area open there.
    ''' </summary>
    Private Sub FrmDup_Missing_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If Dgv1.DataSource Is Nothing Then LoadAreaMissing(FrmVoterEntry.LblAreaID.Text)
    End Sub

    ''' <summary>
    ''' For each part of the area's voters, lists every AcListNo from 1 to the part's highest that no
    ''' voter holds, with one line a part in lblDetail.
    ''' </summary>
    Private Sub LoadAreaMissing(areaId As String)
        Dim line() As String = File.ReadAllLines(Application.StartupPath & "\LastWork.txt")
        Dim dataPath As String = Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
        Dim conn As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & dataPath & "\voterlist_.accdb;Persist Security Info=False;")
        Try
            Dim dtVoters As New DataTable()
            Using da As New OleDbDataAdapter("SELECT acpartno, aclistno FROM voterlist WHERE areaid = ? AND acpartno IS NOT NULL AND aclistno IS NOT NULL", conn)
                da.SelectCommand.Parameters.AddWithValue("?", areaId)
                da.Fill(dtVoters)
            End Using

            Dim dtMissing As New DataTable()
            dtMissing.Columns.Add("SlNo", GetType(Integer))
            dtMissing.Columns.Add("AcPartNo", GetType(Integer))
            dtMissing.Columns.Add("MissingAcListNo", GetType(Integer))
            Dim detailText As String = ""
            For Each part In dtVoters.AsEnumerable().GroupBy(Function(r) Convert.ToInt32(r("acpartno"))).OrderBy(Function(g) g.Key)
                Dim listNos As HashSet(Of Integer) = part.Select(Function(r) Convert.ToInt32(r("aclistno"))).ToHashSet()
                Dim missing As Integer = 0
                For i As Integer = 1 To listNos.Max()
                    If Not listNos.Contains(i) Then
                        dtMissing.Rows.Add(dtMissing.Rows.Count + 1, part.Key, i)
                        missing += 1
                    End If
                Next
                detailText &= $"There are {missing} missing Voters in Part No {part.Key}.{vbCrLf}"
            Next

            lblDetail.Text = detailText
            Dgv1.Location = New Point(12, lblDetail.Bottom + 10)
            Dgv1.DataSource = dtMissing
        Catch ex As Exception
            File.AppendAllText(Path.Combine(Application.StartupPath, "error.txt"), ex.Message & Environment.NewLine)
            MessageBox.Show("Error: " & ex.Message)
        End Try
    End Sub
End Class
