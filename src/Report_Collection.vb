''' <summary>
''' The dialog FrmPrint shows every report in. FrmPrint loads ReportViewer1 itself before calling
''' ShowDialog, so the form adds nothing of its own.
''' </summary>
Public Class Report_Collection
End Class
