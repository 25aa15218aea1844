' Builds a per-ward page summary for a voter list kept in an Access database and shows it in a
' grid with a highlighted TOTAL row. The database folder comes from three path segments saved in
' LastWork.txt, which is read when the form is constructed. On load, LoadWardDataAndCalculatePages
' counts the voters in each area and turns each count into full and half pages. The form then
' appends a totals row and binds the list to columns it defines itself.
Imports System.IO
Imports System.Data.OleDb
Public Class frm_PageSummary
    Dim filepath As String = Application.StartupPath + "\LastWork.txt"
    Dim line() As String = File.ReadAllLines(filepath)
    ''' <summary>
    ''' Resolves to StartupPath\Election\line0\line1\line2, the folder that must contain
    ''' voterlist_.accdb.
    ''' </summary>
    Dim dbFolder As String = Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    Dim conn As New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" + dbFolder + "\voterlist_.accdb;Persist Security Info=False;")

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub frm_PageSummary_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Load ward data and calculate the pages

        AddHandler DataGridView1.DataBindingComplete, AddressOf DataGridView1_DataBindingComplete

        ' The shared connection is opened inside the function when closed, and closed here once
        ' the list is built.
        Dim result As List(Of PageCountResult) = LoadWardDataAndCalculatePages(conn)
        conn.Close()

        ' Calculate the totals for full pages, half pages, and voters
        Dim totalFullPages As Integer = result.Sum(Function(r) r.FullPages)
        Dim totalHalfPages As Integer = result.Sum(Function(r) r.HalfPages)
        Dim totalVoters As Integer = result.Sum(Function(r) r.Voters)

        ' Add the "TOTAL" row to the result list
        result.Add(New PageCountResult() With {
        .WardNo = "TOTAL",
        .Voters = totalVoters,
        .FullPages = totalFullPages,
        .HalfPages = totalHalfPages
    })

        With DataGridView1
            .SuspendLayout()

            ' Clear Existing Data and Columns
            .DataSource = Nothing
            .Columns.Clear()
            ' Columns are defined by hand, so only these four properties appear and the TOTAL
            ' marker is bound through WardNoDisplay.
            .AutoGenerateColumns = False ' Disable auto-generate columns

            ' Manually Add Columns
            .Columns.Add(New DataGridViewTextBoxColumn() With {.DataPropertyName = "WardNoDisplay", .HeaderText = "WardNo", .ReadOnly = True})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.HeaderText = "Voters", .DataPropertyName = "Voters"})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.HeaderText = "Full Pages", .DataPropertyName = "FullPages"})
            .Columns.Add(New DataGridViewTextBoxColumn() With {.HeaderText = "Half Pages", .DataPropertyName = "HalfPages"})

            ' Bind data to the DataGridView
            .DataSource = result

            ' Adjust column sizes
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill

            ' Highlight the "TOTAL" row
            For Each row As DataGridViewRow In DataGridView1.Rows
                ' Relies on grid rows following the list order, so a row index maps straight to
                ' its PageCountResult.
                If result(row.Index).WardNo = "TOTAL" Then
                    row.DefaultCellStyle.BackColor = Color.LightYellow
                    row.DefaultCellStyle.Font = New Font(DataGridView1.Font, FontStyle.Bold)
                End If
            Next
            .ResumeLayout()

        End With

    End Sub

    Public Function LoadWardDataAndCalculatePages(conn As OleDbConnection) As List(Of PageCountResult)
        Dim results As New List(Of PageCountResult)

        ' Opens the connection only if the caller has not, so an already open connection is
        ' reused.
        If conn.State = ConnectionState.Closed Then
            conn.Open()
        End If

        ' Query only those areaids that appear in voterlist
        Dim listQuery As String = "SELECT DISTINCT area.areaid, area.NAM FROM area INNER JOIN voterlist ON area.areaid = voterlist.areaid ORDER BY area.areaid"
        Dim listCmd As New OleDbCommand(listQuery, conn)
        Dim reader As OleDbDataReader = listCmd.ExecuteReader()

        While reader.Read()
            Dim areaid As Integer = Convert.ToInt32(reader("areaid"))
            Dim wardNo As String = reader("NAM").ToString() ' Keep wardNo as String

            ' Count total voters for this areaid
            Dim countQuery As String = "SELECT COUNT(*) FROM voterlist WHERE areaid = @areaid"
            Dim countCmd As New OleDbCommand(countQuery, conn)
            ' OLE DB binds parameters by position, so the @areaid name only labels the single
            ' placeholder.
            countCmd.Parameters.AddWithValue("@areaid", areaid)
            Dim voters As Integer = Convert.ToInt32(countCmd.ExecuteScalar())

            ' Page count logic
            Dim full As Integer = 0
            Dim half As Integer = 0

            ' The first page holds up to 49 voters: more than 28 makes it a full page, otherwise a
            ' half page.
            If voters <= 49 Then
                If voters > 28 Then
                    full += 1
                Else
                    half += 1
                End If
            Else
                ' Past 49, each further 64 voters fills a full page, and the remainder follows the
                ' same 28 cutoff; 130 voters gives 1 page plus 81 more, so 64 fill a second full
                ' page and the last 17 make a half page.
                full += 1
                Dim remaining As Integer = voters - 49
                full += remaining \ 64
                Dim leftover As Integer = remaining Mod 64
                If leftover > 0 Then
                    If leftover > 28 Then
                        full += 1
                    Else
                        half += 1
                    End If
                End If
            End If
            ' Store result
            results.Add(New PageCountResult() With {
                .WardNo = wardNo,
                .Voters = voters,
                .FullPages = full,
                .HalfPages = half
            })
        End While

        ' The reader must be closed before the connection is closed or the connection is used
        ' again.
        reader.Close()

        ' Return the resulting list
        Return results
    End Function



    ' Define the PageCountResult Class
    Public Class PageCountResult
        Public Property WardNo As String
        Public Property Voters As Integer
        Public Property FullPages As Integer
        Public Property HalfPages As Integer
        Public ReadOnly Property WardNoDisplay As String
            Get
                Return If(WardNo = "TOTAL", "TOTAL", WardNo)
            End Get
        End Property
    End Class

    ' Row Binding Event to Highlight "TOTAL" Row
    Private Sub DataGridView1_DataBindingComplete(sender As Object, e As DataGridViewBindingCompleteEventArgs) Handles DataGridView1.DataBindingComplete
        For Each row As DataGridViewRow In DataGridView1.Rows
            Dim result As PageCountResult = TryCast(row.DataBoundItem, PageCountResult)
            ' Finds the totals row by its TOTAL ward value, so a real ward with that name would be
            ' styled the same way.
            If result IsNot Nothing AndAlso result.WardNo = "TOTAL" Then
                row.DefaultCellStyle.BackColor = Color.LightYellow
                row.DefaultCellStyle.Font = New Font(DataGridView1.Font, FontStyle.Bold)
            End If
        Next
    End Sub
End Class
