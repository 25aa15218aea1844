Imports System.IO
Imports ClosedXML.Excel

''' <summary>
''' Voter entry's Run with "Export Ac_No to XL" and "Update Ac_No from XL": an area's voters out to
''' an .xlsx file, and the new AcList and Part numbers filled in it back into the database.
''' </summary>
Public Class ExcelTests
    Inherits UiTest

    Private Shared ReadOnly Book As String = Path.Combine(Root, "acno.xlsx")

    ''' <summary>Runs a category of voter entry's Run on the first area.</summary>
    Private Shared Sub Run(category As String)
        Dim entry = Forms.FrmVoterEntry
        entry.CmbCategory.Text = category
        entry.BtnRun.PerformClick()
    End Sub

    <Test>
    Public Sub ExportWritesTheAreasVotersInTenColumns()
        AddVoters(1, 2)
        AddVoters(2, 1, "W")
        File.Delete(Book)
        LogIn().MnuWardList.PerformClick()
        Answer(Choose(Book), Ok)
        Run("Export Ac_No to XL")
        Dim rows As New List(Of String)
        Using wb As New XLWorkbook(Book)
            For Each r In wb.Worksheet(1).RowsUsed()
                rows.Add(String.Join("|", Enumerable.Range(1, 10).Select(Function(c) r.Cell(c).GetString())))
            Next
        End Using
        CollectionAssert.AreEqual({"ID|AreaID|SlNo|HNo|Name|RName|AcNo|NewAcListNo|PartNo|NewPartNo",
                                   "1|1|1|1|V1 S|R|1||1|", "2|1|2|2|V2 S|R|2||1|"}, rows)
        CollectionAssert.AreEqual({"Export completed for Area ID Area 01"}, Messages)
    End Sub

    <Test>
    Public Sub UpdateWritesTheNewNumbersAndSkipsARowWithNoId()
        AddVoters(1, 3)
        File.Delete(Book)
        LogIn().MnuWardList.PerformClick()
        Answer(Choose(Book), Ok, Choose(Book), Ok)
        Run("Export Ac_No to XL")
        Using wb As New XLWorkbook(Book)
            Dim ws = wb.Worksheet(1)
            ws.Cell(2, 8).Value = 11
            ws.Cell(2, 10).Value = 5
            ws.Cell(3, 1).Clear()
            ws.Cell(3, 8).Value = 12
            ws.Cell(4, 10).Value = 7
            wb.Save()
        End Using
        Run("Update Ac_No from XL")
        ' The row with no id is skipped; its blank NewPartNo still counts as an old PartNo.
        Assert.AreEqual("2 record(s) updated." & vbCrLf & "1 record(s) skipped due to missing data." & vbCrLf &
                        "1 record(s) used old AcNo." & vbCrLf & "1 record(s) used old PartNo.", Messages.Last())
        Assert.AreEqual("11/5 2/1 3/7", Sql("SELECT group_concat(aclistno || '/' || acpartno, ' ') FROM (SELECT * FROM voterlist ORDER BY slno)"))
    End Sub
End Class
