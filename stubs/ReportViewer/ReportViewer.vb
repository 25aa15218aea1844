' Stand-in for the report viewer of Microsoft.Reporting.WinForms, whose package is not served
' here. It holds only what FrmPrint calls. RefreshReport reads the RDLC file at ReportPath,
' refuses a parameter or data source name the file does not declare, and shows the parameter
' values and, for each data set, the rows cut down to the fields the file declares.
Imports System.IO
Imports System.Xml

Namespace Global.Microsoft.Reporting.WinForms

    Public Enum DisplayMode
        Normal
        PrintLayout
    End Enum

    Public Enum ZoomMode
        FullPage
        PageWidth
        Percent
    End Enum

    Public Class ReportParameter
        Public Sub New(name As String, value As String)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String
        Public Property Value As String
    End Class

    Public Class ReportDataSource
        Public Sub New(name As String, value As DataTable)
            Me.Name = name
            Me.Value = value
        End Sub

        Public Property Name As String
        Public Property Value As DataTable
    End Class

    Public Class LocalReport
        Public Property ReportPath As String = ""
        Public ReadOnly Property DataSources As New List(Of ReportDataSource)
        ' The values of the last SetParameters call, checked against the file at RefreshReport.
        Friend ReadOnly Parameters As New List(Of ReportParameter)

        ' Nothing entries (an array left unfilled) are skipped.
        Public Sub SetParameters(values As IEnumerable(Of ReportParameter))
            Parameters.Clear()
            Parameters.AddRange(values.Where(Function(p) p IsNot Nothing))
        End Sub
    End Class

    Public Class ReportViewer
        Inherits UserControl

        Public Property LocalReport As New LocalReport
        Public Property ZoomMode As ZoomMode = ZoomMode.PageWidth
        Public Property ZoomPercent As Integer = 100
        Public ReadOnly Property DisplayMode As DisplayMode = DisplayMode.Normal

        Public Sub SetDisplayMode(mode As DisplayMode)
            _DisplayMode = mode
        End Sub

        Public Sub Reset()
            LocalReport.ReportPath = ""
            LocalReport.DataSources.Clear()
            LocalReport.Parameters.Clear()
            ClearView()
        End Sub

        Private Sub ClearView()
            While Controls.Count > 0
                Controls(0).Dispose()
            End While
        End Sub

        ' Each control is stacked under the ones before it; the last one fills the rest.
        Private Sub AddView(c As Control)
            Controls.Add(c)
            c.BringToFront()
        End Sub

        Public Sub RefreshReport()
            ClearView()
            If String.IsNullOrEmpty(LocalReport.ReportPath) Then Return

            ' The program joins paths with "\", which is no separator off Windows.
            Dim rdlcPath As String = LocalReport.ReportPath.Replace("\"c, Path.DirectorySeparatorChar)
            Dim fileName As String = Path.GetFileName(rdlcPath)
            Dim doc As New XmlDocument()
            doc.Load(rdlcPath)

            Dim declaredParams As New List(Of String)
            For Each p As XmlElement In doc.GetElementsByTagName("ReportParameter")
                declaredParams.Add(p.GetAttribute("Name"))
            Next
            Dim declaredSets As New Dictionary(Of String, XmlElement)
            For Each ds As XmlElement In doc.GetElementsByTagName("DataSet")
                declaredSets(ds.GetAttribute("Name")) = ds
            Next

            For Each p In LocalReport.Parameters
                If Not declaredParams.Contains(p.Name) Then
                    Throw New ArgumentException("The report parameter '" & p.Name & "' is not declared in " & fileName & ".")
                End If
            Next
            For Each s In LocalReport.DataSources
                If Not declaredSets.ContainsKey(s.Name) Then
                    Throw New ArgumentException("The data set '" & s.Name & "' is not declared in " & fileName & ".")
                End If
            Next

            Dim header As String = fileName
            For Each paramName As String In declaredParams
                Dim given = LocalReport.Parameters.LastOrDefault(Function(p) p.Name = paramName)
                header &= vbCrLf & paramName & ": " & If(given Is Nothing, "", given.Value)
            Next
            AddView(New Label With {.Text = header, .AutoSize = True, .Dock = DockStyle.Top, .Padding = New Padding(4)})

            Dim grids As New List(Of DataGridView)
            For Each s In LocalReport.DataSources
                Dim table As DataTable = If(s.Value, New DataTable())
                Dim view As New DataTable(s.Name)
                Dim sources As New List(Of DataColumn)
                For Each f As XmlElement In declaredSets(s.Name).GetElementsByTagName("Field")
                    ' Columns(name) falls back to a case-insensitive match, as the viewer does.
                    Dim dataField As XmlElement = f("DataField")
                    Dim col As DataColumn = If(dataField Is Nothing, Nothing, table.Columns(dataField.InnerText))
                    view.Columns.Add(f.GetAttribute("Name"), If(col Is Nothing, GetType(String), col.DataType))
                    sources.Add(col)
                Next
                For Each r As DataRow In table.Rows
                    view.Rows.Add(sources.Select(Function(c) If(c Is Nothing, DBNull.Value, r(c))).ToArray())
                Next
                grids.Add(New DataGridView With {.DataSource = view, .ReadOnly = True, .AllowUserToAddRows = False,
                                                 .AllowUserToDeleteRows = False, .Dock = DockStyle.Top, .Height = 200})
            Next
            If grids.Count > 0 Then grids.Last().Dock = DockStyle.Fill
            For Each g In grids
                AddView(g)
            Next
        End Sub
    End Class

End Namespace
