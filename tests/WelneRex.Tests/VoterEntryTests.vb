Imports System.Reflection

''' <summary>
''' Voter entry (Menu > VoterList Entry): choosing an area, the voters' add, edit, insert, delete
''' and moves, the areas from its New, Edit and Delete, the Run categories and Find and Replace.
''' </summary>
Public Class VoterEntryTests
    Inherits UiTest

    Private Shared Function Open() As FrmVoterEntry
        ' The menu opens voter entry as its default instance, which the tests then use through
        ' Forms.
        LogIn().MnuWardList.PerformClick()
        Return Forms.FrmVoterEntry
    End Function

    ''' <summary>An area with every field filled, booth number ward + 10.</summary>
    Private Shared Sub AddArea(id As Integer, name As String, ward As Integer)
        ' Values go to the area table by position, 17 in column order; ward 5 gives booth 15.
        Sql("INSERT INTO area VALUES (?, ?, 'Sd', 'An', 'Zp', 'Cm', 'Dt', 'Be', 'Bk', 'Gp', '122', ?, 'Wn', 'Ge', 'Ps', ?, 'Bn')", id, name, CStr(ward), CStr(ward + 10))
    End Sub

    ''' <summary>Clicks a row of the voters' grid as the mouse does.</summary>
    Private Shared Sub ClickRow(entry As FrmVoterEntry, row As Integer)
        ' Targets column 1 of the row and clicks 5 pixels inside its top-left corner, so the point
        ' lies in that cell.
        Dim r = entry.Dgv1.GetCellDisplayRectangle(1, row, False)
        Dim args As New MouseEventArgs(MouseButtons.Left, 1, r.X + 5, r.Y + 5, 0)
        ' The grid's protected mouse methods are called in the order of a real click, so handlers
        ' on the grid's mouse events run as they would for the mouse.
        For Each name In {"OnMouseDown", "OnMouseUp", "OnMouseClick"}
            GetType(DataGridView).GetMethod(name, BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(entry.Dgv1, {args})
        Next
    End Sub

    Private Shared Function Run(entry As FrmVoterEntry, category As String, ParamArray actions As Action(Of Form)()) As FrmVoterEntry
        ' Answers are queued before Run is clicked, since its windows open modally inside the
        ' click.
        Answer(actions)
        entry.CmbCategory.Text = category
        entry.BtnRun.PerformClick()
        Return entry
    End Function

    Private Shared Function BatchDelete(from As String, upto As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, FrmBatchDelete).TxtDeleteFrom.Text = from
                   CType(f, FrmBatchDelete).TxtDeleteUpto.Text = upto
                   CType(f, FrmBatchDelete).BtnDelete.PerformClick()
               End Sub
    End Function

    <Test>
    Public Sub ChoosingAnAreaFillsItsFieldsAndItsVoters()
        AddArea(2, "Ward - 01", 5)
        AddVoters(1, 2)
        AddVoters(2, 3, "W")
        Dim entry = Open()
        ' Index 1 is the second area, added with ward 5 and so booth 15.
        entry.CmbAreaName.SelectedIndex = 1
        Assert.AreEqual("Gp 5 Wn 15 Bn", String.Join(" ", entry.TxtPanchayat.Text, entry.TxtWardNo.Text, entry.TxtWardName.Text, entry.TxtBoothNo.Text, entry.TxtBoothName.Text))
        Assert.AreEqual(3, entry.Dgv1.Rows.Count)
        ' The grid's column 2 joins name, surname, relation type and relation name: nm W3, surname
        ' S, rtype F, rname R and rsurname S give "W3 S/F-R S".
        Assert.AreEqual("W3 S/F-R S", entry.Dgv1(2, 2).Value)
    End Sub

    <Test>
    Public Sub AddSavesTheFirstVoterOfAnEmptyArea()
        Dim entry = Open()
        ' In an empty area the first Add starts a new voter with serial 1; the second Add saves
        ' it.
        entry.BtnEAdd.PerformClick()
        Assert.AreEqual("1", entry.TxtSlNo.Text)
        entry.TxtNm.Text = "Ana"
        entry.TxtrName.Text = "Ram"
        entry.CmbSex.Text = "F"
        entry.TxtAge.Text = "40"
        entry.CmbStatus.Text = "Normal"
        entry.BtnEAdd.PerformClick()
        Assert.AreEqual("1:Ana", Names(1))
        ' The status chosen as Normal is stored as N.
        Assert.AreEqual("Ram F 40 N", Sql("SELECT rname || ' ' || sex || ' ' || age || ' ' || statustype FROM voterlist"))
        Assert.AreEqual(1, entry.Dgv1.Rows.Count)
    End Sub

    <Test>
    Public Sub EditSavesTheChosenVoter()
        AddVoters(1, 3)
        Dim entry = Open()
        ClickRow(entry, 1)
        Assert.AreEqual("V2", entry.TxtNm.Text)
        ' Edit loads the chosen voter, V2; Add then saves the change over it.
        entry.BtnEEdit.PerformClick()
        entry.TxtNm.Text = "Bina"
        entry.BtnEAdd.PerformClick()
        Assert.AreEqual("1:V1 2:Bina 3:V3", Names(1))
        Assert.AreEqual("Bina S/F-R S", entry.Dgv1(2, 1).Value)
    End Sub

    <Test>
    Public Sub InsertAfterPutsTheVoterAfterTheChosenOneAndShiftsTheLaterSerials()
        AddVoters(1, 4)
        Dim entry = Open()
        ClickRow(entry, 1)
        entry.BtnInsertAfter.PerformClick()
        ' Row 1 holds serial 2, so the insert takes 3 and saving moves V3 and V4 to 4 and 5.
        Assert.AreEqual("3", entry.TxtSlNo.Text)
        entry.TxtNm.Text = "New"
        entry.BtnEAdd.PerformClick()
        Assert.AreEqual("1:V1 2:V2 3:New 4:V3 5:V4", Names(1))
        Assert.AreEqual(5, entry.Dgv1.Rows.Count)
    End Sub

    <Test>
    Public Sub SaveAndAddAndSaveAndInsertSaveTheTypedVoterAndGoOnInTheSameMode()
        AddVoters(1, 3)
        Dim entry = Open()
        entry.BtnEAdd.PerformClick()
        entry.TxtNm.Text = "A1"
        ' With a new voter typed, Insert After saves it as serial 4 and starts the next one at 5.
        entry.BtnInsertAfter.PerformClick()
        Assert.AreEqual("5", entry.TxtSlNo.Text)
        entry.TxtNm.Text = "A2"
        entry.BtnEAdd.PerformClick()
        ClickRow(entry, 0)
        ' Clicking V1 and inserting after it starts at 2; each save shifts the later serials up by
        ' one.
        entry.BtnInsertAfter.PerformClick()
        entry.TxtNm.Text = "I1"
        entry.BtnInsertAfter.PerformClick()
        Assert.AreEqual("3", entry.TxtSlNo.Text)
        entry.TxtNm.Text = "I2"
        entry.BtnEAdd.PerformClick()
        ' Trace: A1 is saved at 4 and A2 at 5; I1 goes to 2 and moves V2, V3, A1, A2 up; I2 goes
        ' to 3 and moves them again.
        Assert.AreEqual("1:V1 2:I1 3:I2 4:V2 5:V3 6:A1 7:A2", Names(1))
    End Sub

    <Test>
    Public Sub DeleteRemovesTheChosenVoterWhenAnsweredYes()
        AddVoters(1, 3)
        Dim entry = Open()
        ClickRow(entry, 1)
        ' Yes answers the delete question.
        Answer(Yes)
        entry.BtnEDelete.PerformClick()
        ' The freed serial 2 is not reused, and later serials keep their numbers.
        Assert.AreEqual("1:V1 3:V3", Names(1))
        Assert.AreEqual(2, entry.Dgv1.Rows.Count)
    End Sub

    <Test>
    Public Sub UpAndDownSwapTheChosenVoterWithItsNeighbour()
        AddVoters(1, 3)
        Dim entry = Open()
        ' Up and Down act on the current row, here row 1, which holds V2.
        entry.Dgv1.CurrentCell = entry.Dgv1(1, 1)
        entry.btnUP.PerformClick()
        Assert.AreEqual("1:V2 2:V1 3:V3", Names(1))
        Assert.AreEqual("V2 S/F-R S", entry.Dgv1(2, 0).Value)
        ' AddVoters gives each voter aclistno equal to its serial, so "2 1 3" shows the rows
        ' change serials while each keeps its own aclistno.
        Assert.AreEqual("2 1 3", Sql("SELECT group_concat(aclistno, ' ') FROM (SELECT aclistno FROM voterlist ORDER BY slno)"))
        entry.btnDown.PerformClick()
        ' The current row stays with V2, so two Downs move it from serial 1 to 2 and then to 3.
        entry.btnDown.PerformClick()
        Assert.AreEqual("1:V1 2:V3 3:V2", Names(1))
    End Sub

    <Test>
    Public Sub AnAcListNoTypedIntoTheGridIsSaved()
        AddVoters(1, 2)
        Dim entry = Open()
        ' Column 5 is the AC list number; EndEdit commits the typed value.
        entry.Dgv1.CurrentCell = entry.Dgv1(5, 1)
        entry.Dgv1.BeginEdit(True)
        entry.Dgv1.EditingControl.Text = "77"
        entry.Dgv1.EndEdit()
        ' SQLite returns integers as Long, hence 77L.
        Assert.AreEqual(77L, Sql("SELECT aclistno FROM voterlist WHERE slno = 2"))
    End Sub

    <Test>
    Public Sub NewAreaIsPrefilledFromTheLastWithTheNextNumberAndRefusesAUsedWardNo()
        AddArea(2, "Ward - 01", 1)
        Dim entry = Open()
        Dim seen As String = Nothing
        ' The Area window's answer clicks Add twice; the two message boxes these clicks open take
        ' the two Oks queued after it, in order.
        Answer(Sub(f)
                   Dim area = CType(f, FrmArea)
                   seen = area.TxtAreaID.Text & " " & area.TxtAreaNm.Text & " " & area.TxtGp.Text
                   area.TxtWardNo.Text = "1"
                   area.TxtWardNm.Text = "W2"
                   area.TxtBoothNo.Text = "12"
                   area.TxtBoothNm.Text = "B2"
                   area.TxtLocation.Text = "C"
                   area.BtnAdd.PerformClick()
                   area.TxtWardNo.Text = "2"
                   area.BtnAdd.PerformClick()
               End Sub, Ok, Ok)
        entry.BtnNew.PerformClick()
        ' New proposes the next id and the next ward name after the last area, and keeps its
        ' panchayat.
        Assert.AreEqual("3 Ward - 02 Gp", seen)
        Assert.AreEqual("Ward No 1 is already used. Please type a new one.", Messages(0))
        Assert.AreEqual("Ward - 02 data Create Success", Messages(1))
        ' PSPREFIX keeps the Ge filled in from the last area, since the test types no other.
        Assert.AreEqual("Ward - 02 2 B2 Ge", Sql("SELECT NAM || ' ' || WARDNO || ' ' || BOOTHNAME || ' ' || PSPREFIX FROM area WHERE AREAID = 3"))
        Assert.AreEqual(3, entry.CmbAreaName.Items.Count)
    End Sub

    <Test>
    Public Sub EditAreaSavesTheChanges()
        AddArea(2, "Ward - 01", 1)
        Dim entry = Open()
        entry.CmbAreaName.SelectedIndex = 1
        Answer(Sub(f)
                   CType(f, FrmArea).TxtBoothNm.Text = "School"
                   CType(f, FrmArea).BtnAdd.PerformClick()
               End Sub, Ok)
        entry.BtnEdit.PerformClick()
        Assert.AreEqual("Ward - 01 data Update Success", Messages.Single())
        Assert.AreEqual("School 1", Sql("SELECT BOOTHNAME || ' ' || WARDNO FROM area WHERE AREAID = 2"))
    End Sub

    <Test>
    Public Sub DeleteAreaRefusesArea01AndAnAreaWithVotersAndDeletesAnEmptyOne()
        AddArea(2, "Ward - 01", 1)
        AddArea(3, "Ward - 02", 2)
        AddVoters(2, 1)
        Dim entry = Open()
        Answer(Ok, Ok, Ok)
        ' The default area is still chosen, so this first delete is refused.
        entry.BtnDelete.PerformClick()
        entry.CmbAreaName.SelectedIndex = 1
        ' Index 1 holds one voter, so this delete is refused as well.
        entry.BtnDelete.PerformClick()
        entry.CmbAreaName.SelectedIndex = 2
        entry.BtnDelete.PerformClick()
        Assert.AreEqual("You Can't Delete Default Area|Before Delete, Please Delete Voter Data|Ward - 02 Delete Success", String.Join("|", Messages))
        ' Only area 3, which has no voters, is gone.
        Assert.AreEqual("1 2", Sql("SELECT group_concat(AREAID, ' ') FROM area"))
        Assert.AreEqual(2, entry.CmbAreaName.Items.Count)
    End Sub

    <Test>
    Public Sub MissingDataListsEachPartsAcListNosThatNoVoterHolds()
        AddArea(2, "Ward - 01", 1)
        AddVoters(1, 2)
        AddVoters(2, 4)
        ' In area 2 the AC list numbers are now 1, 5, 3, 4, with serial 3 and 4 moved to part 2.
        Sql("UPDATE voterlist SET aclistno = 5 WHERE areaid = 2 AND slno = 2")
        Sql("UPDATE voterlist SET acpartno = 2 WHERE areaid = 2 AND slno > 2")
        Dim entry = Open()
        entry.CmbAreaName.SelectedIndex = 1
        Dim seen As String = Nothing
        Run(entry, "Missing Data", Sub(f)
            seen = CType(f, FrmDup_Missing).lblDetail.Text & CType(f, FrmDup_Missing).Dgv1.Rows.Count
            f.Close()
        End Sub)
        ' Part 1 holds 1 and 5, so 2, 3 and 4 are missing; part 2 holds 3 and 4, so 1 and 2 are
        ' missing; 3 + 2 = 5 grid rows. Area 1's voters are not counted, or part 1 would show only
        ' 2 missing.
        Assert.AreEqual("There are 3 missing Voters in Part No 1." & vbCrLf & "There are 2 missing Voters in Part No 2." & vbCrLf & "5", seen)
    End Sub

    <Test>
    Public Sub BatchDeleteDeletesTheSerialsFromUptoAfterYes()
        AddVoters(1, 5)
        ' Yes starts the batch, the form asks for serials 2 to 3, Yes confirms and Ok closes the
        ' result message.
        Dim entry = Run(Open(), "Batch Delete", Yes, BatchDelete("2", "3"), Yes, Ok)
        Assert.AreEqual("1:V1 4:V4 5:V5", Names(1))
        Assert.AreEqual("2 voter(s) deleted.", Messages.Last())
        ' The grid is reloaded with the three voters that remain.
        Assert.AreEqual(3, entry.Dgv1.Rows.Count)
    End Sub

    <Test>
    Public Sub BatchChangeAgeAddsToTheAgesFromUpto()
        AddVoters(1, 3)
        Dim entry = Run(Open(), "Batch Change Age", Yes, Sub(f)
            Dim batch = CType(f, frm_BatchChangeAge)
            batch.TxtCAgeFrom.Text = "2"
            batch.TxtCAgeUpto.Text = "3"
            batch.txt_ChangeAge.Text = "5"
            batch.BtnChange.PerformClick()
        End Sub, Ok)
        ' Only serials 2 and 3 go from 30 to 35.
        Assert.AreEqual("30 35 35", Sql("SELECT group_concat(age, ' ') FROM (SELECT age FROM voterlist ORDER BY slno)"))
        ' Column 4 of row 2 is the age of serial 3, read back as a Long.
        Assert.AreEqual(35L, entry.Dgv1(4, 2).Value)
    End Sub

    <Test>
    Public Sub RepairSlNoRenumbersTheAreaFromOneInOrder()
        AddVoters(1, 4)
        ' Serials become 40, 30, 20 and 10 for V1 to V4, so V4 now comes first.
        Sql("UPDATE voterlist SET slno = 50 - slno * 10")
        Dim entry = Run(Open(), "Repair Sl No", Yes, Ok)
        ' Repair numbers the voters from 1 in their present serial order, so V1 becomes 4.
        Assert.AreEqual("1:V4 2:V3 3:V2 4:V1", Names(1))
        Assert.AreEqual(4L, entry.Dgv1(0, 3).Value)
    End Sub

    <Test>
    Public Sub GpSummaryCountsEachAreaAndItsOtherLinkListsTheOtherVoters()
        AddArea(2, "Ward - 01", 1)
        AddVoters(1, 3)
        AddVoters(2, 2, "W")
        ' Area 1 now holds two men and a woman; area 2 a man and one voter with sex T.
        Sql("UPDATE voterlist SET sex = 'F' WHERE nm = 'V1'")
        Sql("UPDATE voterlist SET sex = 'T' WHERE nm = 'W2'")
        Dim rows As String = Nothing, others As String = Nothing
        Run(Open(), "GP Summary", Sub(f)
            Dim grid = CType(f, frm_GPSummary).DataGridView1
            rows = String.Join(" ", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join(",", grid.Columns.Cast(Of DataGridViewColumn)().Select(Function(c) r.Cells(c.Index).Value))))
            ' The link cells of the area with no other voter (blank) and of the one with one.
            Dim click = GetType(DataGridView).GetMethod("OnCellContentClick", BindingFlags.NonPublic Or BindingFlags.Instance)
            ' Column 3 holds the other-voter links; row 0's cell is blank and row 1's holds one
            ' voter.
            click.Invoke(grid, {New DataGridViewCellEventArgs(3, 0)})
            click.Invoke(grid, {New DataGridViewCellEventArgs(3, 1)})
            f.Close()
        End Sub, Sub(f)
            ' Only one window follows the summary's answer, so the test needs the blank cell's
            ' click to open none; otherwise this answer would go to that window.
            others = String.Join(" ", CType(f, frm_OtherGender).DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells("FullName").Value))
            f.Close()
        End Sub)
        Assert.AreEqual("W2 S/F-R", others)
        ' Per area: name, men, women, other, total. The blank cell is area 1's other count, and
        ' the Total row sums each column.
        Assert.AreEqual("Area 01,2,1,,3 Ward - 01,1,0,1,2 Total,3,1,1,5", rows)
    End Sub

    <Test>
    Public Sub FindAndReplaceChangesTheFieldForTheOpenAreaAndAsksForTheFindText()
        AddArea(2, "Ward - 01", 1)
        AddVoters(1, 2)
        AddVoters(2, 2, "W")
        Dim main = LogIn()
        main.MnuWardList.PerformClick()
        ' The menu is clicked again while voter entry is open; the rest of the test still works on
        ' the default instance.
        main.MnuWardList.PerformClick()
        Dim entry = Forms.FrmVoterEntry
        entry.CmbAreaName.SelectedIndex = 1
        Answer(Sub(f)
                   Dim find = CType(f, FrmFindnReplace)
                   ' The first Replace, with the find text empty, only brings up the message.
                   find.BtnReplace.PerformClick()
                   find.TxtFind.Text = "s"
                   find.TxtReplace.Text = "Sahu"
                   find.CmbField.Text = "surname"
                   ' Only the open area 2 is changed: the lower-case find text s still matches the
                   ' surname S of both W voters.
                   find.BtnReplace.PerformClick()
                   f.Close()
               End Sub, Ok, Ok)
        main.MnuFindnReplace.PerformClick()
        Assert.AreEqual("Please type the text to Find|2 record(s) changed.", String.Join("|", Messages))
        ' Sorted by area, highest first: area 2's two surnames are changed, area 1's two remain S.
        Assert.AreEqual("Sahu Sahu S S", Sql("SELECT group_concat(surname, ' ') FROM (SELECT surname FROM voterlist ORDER BY areaid DESC)"))
        Assert.AreEqual("W1 Sahu/F-R S", entry.Dgv1(2, 0).Value)
    End Sub

    ' The rules the jobs rest on.

    <Test>
    Public Sub EditInsertAfterAndDeleteAskForAChosenVoterAndDeleteKeepsItOnNo()
        AddVoters(1, 2)
        Dim entry = Open()
        ' Three Oks for the three refusals below, then No for the delete question once a row is
        ' chosen.
        Answer(Ok, Ok, Ok, Press(DialogResult.No))
        entry.BtnEEdit.PerformClick()
        entry.BtnInsertAfter.PerformClick()
        entry.BtnEDelete.PerformClick()
        ClickRow(entry, 0)
        entry.BtnEDelete.PerformClick()
        Assert.AreEqual("No record selected for editing.|Cannot insert after a record. Please select one from the list first.|Please select a valid voter to delete.|Do you want to Delete Data?", String.Join("|", Messages))
        Assert.AreEqual("1:V1 2:V2", Names(1))
    End Sub

    <Test>
    Public Sub InsertAfterBeyondAGapLeftByADeleteShiftsTheLaterSerials()
        AddVoters(1, 5)
        Sql("DELETE FROM voterlist WHERE slno = 3")
        Dim entry = Open()
        ' After deleting serial 3, row 2 holds V4, serial 4.
        ClickRow(entry, 2)
        entry.BtnInsertAfter.PerformClick()
        entry.TxtNm.Text = "New"
        entry.BtnEAdd.PerformClick()
        ' The insert takes 5 and moves V5 to 6; the gap at 3 stays.
        Assert.AreEqual("1:V1 2:V2 4:V4 5:New 6:V5", Names(1))
    End Sub

    <Test>
    Public Sub BatchDeleteRefusesABadRangeAndKeepsTheVotersOnNo()
        AddVoters(1, 3)
        Dim entry = Open()
        ' A From that is not a number is refused.
        Run(entry, "Batch Delete", Yes, BatchDelete("x", "2"), Ok)
        ' From greater than Upto is refused.
        Run(entry, "Batch Delete", Yes, BatchDelete("3", "2"), Ok)
        ' No at the confirmation leaves all three voters.
        Run(entry, "Batch Delete", Yes, BatchDelete("1", "2"), Press(DialogResult.No))
        ' Each Run opens with the start question answered Yes; that message is filtered out,
        ' leaving one message for each case.
        Assert.AreEqual("Invalid input values.|From Serial No must be less than or equal to To Serial No.|Are you sure you want to delete voters from 1 to 2 in - Area 01?", String.Join("|", Messages.Where(Function(m) m <> "Do you want to start Batch Delete")))
        Assert.AreEqual("1:V1 2:V2 3:V3", Names(1))
    End Sub
End Class
