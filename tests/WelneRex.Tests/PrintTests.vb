Imports System.IO

''' <summary>
''' Print, opened from voter entry: each report shown in the viewer with its data and parameters,
''' and the other buttons of the print window.
''' </summary>
Public Class PrintTests
    Inherits UiTest

    ''' <summary>What the last report viewer showed: its header lines, then one line a row.</summary>
    Private Shared shown As String

    ''' <summary>Closes the report viewer and reads what it showed.</summary>
    Private Shared ReadOnly ReadReport As Action(Of Form) =
        Sub(f)
            ' Closing ends the viewer's modal loop; a form shown as a dialog is hidden, not
            ' disposed, so its controls can still be read below.
            f.Close()
            Dim lines As New List(Of String)
            For Each c As Control In CType(f, Report_Collection).ReportViewer1.Controls
                ' Each label goes to the front, so all labels come before the grid's rows, in the
                ' reverse of their order in Controls.
                If TypeOf c Is Label Then lines.Insert(0, c.Text)
                If TypeOf c Is DataGridView Then
                    ' The grid must be bound to a DataTable; each row becomes its values joined by
                    ' single spaces, e.g. the cover's "2 1 2 1 0 3".
                    For Each r As DataRow In CType(CType(c, DataGridView).DataSource, DataTable).Rows
                        lines.Add(String.Join(" ", r.ItemArray))
                    Next
                End If
            Next
            shown = String.Join(vbCrLf, lines)
        End Sub

    ''' <summary>
    ''' Two areas with every field the reports read, and voters: area 1 a man and a woman, area 2 a
    ''' man.
    ''' </summary>
    <SetUp>
    Public Sub TwoAreas()
        shown = Nothing
        ' Fills every field the reports read, in every area row the copied database holds.
        Sql("UPDATE area SET SUBDIVISIO = 'Sub', AC_NAME = 'Acn', ZILLA_PARISAD = 'Zp', DISTRICT = 'Dst', BLOCK = 'Blo', NAC = 'Nac', AC_NO = '122', WARDNO = '1', WARDNAME = 'Ward A', BOOTHNO = '1', BOOTHNAME = 'Booth A'")
        ' Copies each existing area row as area 2, keeping the shared fields and giving it its own
        ' name, ward and booth.
        Sql("INSERT INTO area SELECT 2, 'Area 02', SUBDIVISIO, AC_NAME, ZILLA_PARISAD, COMMENT, DISTRICT, BLOCKPREFI, BLOCK, NAC, AC_NO, '2', 'Ward B', PSPREFIX, PS, '2', 'Booth B' FROM area")
        AddVoters(1, 2)
        AddVoters(2, 1, "W")
        ' Only V2 becomes a woman: area 1 then holds one man and one woman, area 2 one man.
        Sql("UPDATE voterlist SET sex = 'F' WHERE nm = 'V2'")
    End Sub

    ''' <summary>Opens Print from voter entry, runs the steps in it, and closes it.</summary>
    Private Shared Sub InPrint(steps As Action(Of FrmPrint), ParamArray later As Action(Of Form)())
        ' The first queued answer goes to the Print window; Finally closes it even when a step
        ' throws, so the button click below can return.
        Answer(Sub(f)
                   Try
                       steps(CType(f, FrmPrint))
                   Finally
                       f.Close()
                   End Try
               End Sub)
        ' These answers go, in order, to the windows opened from within Print.
        Answer(later)
        ' The clicks come last because answers must be queued before the modal windows open, and
        ' this click returns only once Print is closed.
        LogIn().MnuWardList.PerformClick()
        Forms.FrmVoterEntry.BtnPrint.PerformClick()
    End Sub

    <Test>
    Public Sub PrintVoterListShowsTheTickedAreasVotersWithThePublishAndPrinterText()
        InPrint(Sub(p)
                    p.BtnSelectAll.PerformClick()
                    p.BtnPrintVoterList.PerformClick()
                End Sub, ReadReport)
        ' Rows come in serial order across the ticked areas, so W1, serial 1 of area 2, comes
        ' before V2, serial 2 of area 1.
        Assert.AreEqual("Report1.rdlc" & vbCrLf & "ParamJogyata: Publish" & vbCrLf & "ParamPrinter: Printer" & vbCrLf &
                        "1 1 V1 S F R S M 30 1 1 IDV1 N Area 01 1 Ward A 1 Booth A" & vbCrLf &
                        "1 1 W1 S F R S M 30 1 1 IDW1 N Area 02 2 Ward B 2 Booth B" & vbCrLf &
                        "2 2 V2 S F R S F 30 2 1 IDV2 N Area 01 1 Ward A 1 Booth A", shown)
    End Sub

    <Test>
    Public Sub PrintIndexCountsEachTickedAreasMenAndWomen()
        InPrint(Sub(p)
                    p.BtnSelectAll.PerformClick()
                    p.BtnPrintIndex.PerformClick()
                End Sub, ReadReport)
        ' The AC name parameter joins AC_NO and AC_NAME with a hyphen; each area row ends with its
        ' counts, area 1 "1 1 0" and area 2 "1 0 0".
        Assert.AreEqual("RptIndex.rdlc" & vbCrLf & "ParamDistrict: Dst" & vbCrLf & "ParamSubdivi: Sub" & vbCrLf & "ParamBlock: Blo" & vbCrLf &
                        "ParamAcName: 122-Acn" & vbCrLf & "ParamZillaParisad: Zp" & vbCrLf & "ParamGP: Nac" & vbCrLf &
                        "1 1 Ward A Booth A 1 1 0" & vbCrLf & "2 2 Ward B Booth B 1 0 0", shown)
    End Sub

    <Test>
    Public Sub CoverTotalsThePanchayat()
        ' Cover needs no ticked area.
        InPrint(Sub(p) p.BtnCover.PerformClick(), ReadReport)
        ' Wards 2 (the largest ward number), booths one less than the areas, 2 men, 1 woman, 0 other, 3 in all.
        Assert.AreEqual("RptCover.rdlc" & vbCrLf & "ParamDistrict: Dst" & vbCrLf & "ParamSubdivi: Sub" & vbCrLf & "ParamBlock: Blo" & vbCrLf &
                        "ParamGP: Nac" & vbCrLf & "2 1 2 1 0 3", shown)
    End Sub

    <Test>
    Public Sub PrintWithNoAreaTickedSaysSo()
        InPrint(Sub(p)
                    p.BtnSelectAll.PerformClick()
                    ' Clear after Select All leaves no area ticked.
                    p.BtnClear.PerformClick()
                    p.BtnPrintVoterList.PerformClick()
                End Sub, Ok)
        CollectionAssert.AreEqual({"No area selected."}, Messages)
    End Sub

    <Test>
    Public Sub PageSummaryCountsEachAreasPages()
        Dim rows As String = ""
        InPrint(Sub(p) p.btn_PageSummary.PerformClick(),
                Sub(f)
                    f.Close()
                    For Each r As DataGridViewRow In CType(f, frm_PageSummary).DataGridView1.Rows
                        ' Each grid row becomes its cell values joined by spaces, with "; " after
                        ' every row.
                        rows &= String.Join(" ", r.Cells.Cast(Of DataGridViewCell).Select(Function(c) c.Value)) & "; "
                    Next
                End Sub)
        ' The TOTAL row sums each column over the areas: 2+1 = 3, 0+0 = 0, 1+1 = 2.
        Assert.AreEqual("Area 01 2 0 1; Area 02 1 0 1; TOTAL 3 0 2; ", rows)
    End Sub

    <Test>
    Public Sub RepairAllRenumbersEveryAreaFromOne()
        ' Tripling the serials leaves gaps: area 1 holds 3 and 6, area 2 holds 3.
        Sql("UPDATE voterlist SET slno = slno * 3")
        ' Yes confirms the repair; Ok closes the result message.
        InPrint(Sub(p) p.btn_RepairAll.PerformClick(), Yes, Ok)
        Assert.AreEqual("1:V1 2:V2", Names(1))
        Assert.AreEqual("1:W1", Names(2))
        ' The voter grid, open behind Print, is reloaded: its row 1 now shows serial 2.
        Assert.AreEqual(2, Forms.FrmVoterEntry.Dgv1(0, 1).Value)
        Assert.AreEqual("Serial numbers repaired Success for all Ward.", Messages.Last())
    End Sub

    <Test>
    Public Sub SaveRewritesThePublishAndPrinterLines()
        Dim saved = Path.Combine(Root, "PublishPrinter.txt")
        ' PublishPrinter.txt lies in Root, outside the folder rebuilt for each test, so it is
        ' saved here and put back in Finally.
        Dim before = File.ReadAllText(saved)
        Try
            ' The third line must survive, showing that Save rewrites only the first two.
            File.WriteAllLines(saved, {"Old", "OldP", "Kept"})
            InPrint(Sub(p)
                        p.TxtPublish.Text = "New"
                        p.TxtPrinterName.Text = "NewP"
                        p.BtnPublishSave.PerformClick()
                    End Sub, Ok)
            CollectionAssert.AreEqual({"New", "NewP", "Kept"}, File.ReadAllLines(saved))
            CollectionAssert.AreEqual({"Save Succesfully"}, Messages)
        Finally
            File.WriteAllText(saved, before)
        End Try
    End Sub
End Class
