' Lists, for the area name passed to the constructor, the voters whose sex field is empty or is
' neither M nor F, case-insensitively. The folder holding voterlist_.accdb is built from the first
' three lines of LastWork.txt when the form is constructed. The Load handler runs the query once
' and binds the result to the grid.
Imports System.Data.OleDb
Imports System.IO
Public Class frm_OtherGender
    Private filepath As String = Application.StartupPath & "\LastWork.txt"
    Dim line() As String = File.ReadAllLines(filepath)
    Dim path As String = System.IO.Path.Combine(Application.StartupPath, "Election", line(0), line(1), line(2))
    Private conn As OleDbConnection = New OleDbConnection("Provider = Microsoft.ACE.OLEDB.12.0; Data Source =" & path & "\voterlist_.accdb;Persist Security Info=False;")
    Private selectedArea As String

    Public Sub New(ByVal areaName As String)
        InitializeComponent()
        selectedArea = areaName ' Store selected area name
    End Sub
    Private Sub frm_OtherGender_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadVoterDetails()
    End Sub
    Private Sub LoadVoterDetails()
        ' The single ? placeholder is filled by position from selectedArea. UCASE makes "m" and
        ' "f" count as male and female, so only other values or NULL match.
        Dim query As String = "
            SELECT 
                a.NAM AS WardNo,                 
                v.slno as Slno,
                v.houseno as HNo,
                v.nm & ' ' & v.surname & '/' & v.rtype & '-' & v.rname AS FullName,
                v.aclistno as  AclistNo,
                v.acpartno as AcPartNo,
                v.acno as AcNo,
                v.idcard_no as VoterIDNo,
                v.statustype as Status
            FROM voterlist v
            INNER JOIN area a ON v.areaid = a.areaid
            WHERE a.NAM = ? AND (v.sex IS NULL OR UCASE(v.sex) NOT IN ('M','F'))
        "
        Dim cmd As New OleDbCommand(query, conn)
        cmd.Parameters.AddWithValue("?", selectedArea)

        Dim dt As New DataTable()

        Try
            ' The connection is opened here and always closed in Finally.
            conn.Open()
            Dim adapter As New OleDbDataAdapter(cmd)
            adapter.Fill(dt)

            ' Bind data to DataGridView
            DataGridView1.DataSource = dt

            ' Adjust Column Widths
            DataGridView1.Columns("WardNo").Width = 70
            DataGridView1.Columns("Slno").Width = 50
            DataGridView1.Columns("HNo").Width = 50
            DataGridView1.Columns("AclistNo").Width = 60
            DataGridView1.Columns("AcPartNo").Width = 50
            DataGridView1.Columns("AcNo").Width = 50
            DataGridView1.Columns("VoterIDNo").Width = 80
            DataGridView1.Columns("Status").Width = 50
            DataGridView1.Columns("FullName").AutoSizeMode = DataGridViewAutoSizeColumnMode.Fill

        Catch ex As Exception
            MessageBox.Show("Error: " & ex.Message)
        Finally
            conn.Close()
        End Try
    End Sub
End Class
