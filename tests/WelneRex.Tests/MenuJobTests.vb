Imports System.IO
Imports System.Reflection

''' <summary>
''' The jobs of the main window's menus: data source, master-roll import, area setup, replace,
''' house numbers, search, missing voters, move, backup and about.
''' </summary>
Public Class MenuJobTests
    Inherits UiTest

    <Test>
    Public Sub ChangeDataSourceCreatesThePanchayatSwitchesToItAndImportsAnotherDatabase()
        Dim main = LogIn()
        main.MnuChangeSource.PerformClick()
        Dim gp = Forms.FrmCreateGP
        ' Four OK answers are taken in turn by the district, block and panchayat creation messages
        ' and then the source change, as the final Messages list shows.
        Answer(Ok, Ok, Ok, Ok)
        gp.CmbDistrict.Text = "D2"
        gp.BtnDistrict.PerformClick()
        gp.CmbBlock.Text = "B2"
        gp.BtnBlock.PerformClick()
        gp.CmbGP.Text = "G2"
        gp.BtnGP.PerformClick()
        gp.BtnChangeSource.PerformClick()
        ' The new panchayat's database is made under Election, District, Block, Panchayat in Root,
        ' and LastWork.txt holds the three names one per line.
        Assert.IsTrue(File.Exists(Path.Combine(Root, "Election", "D2", "B2", "G2", "voterlist_.accdb")))
        CollectionAssert.AreEqual({"D2", "B2", "G2"}, File.ReadAllLines(Path.Combine(Root, "LastWork.txt")))
        Assert.AreEqual("D2 - B2 - G2", main.Text)

        ' The marker row goes into the G2 database, so finding it later in G3 proves the picked
        ' file was copied.
        Sql("INSERT INTO area (AREAID, NAM) VALUES (2, 'Imported')")
        ' The picked file itself is copied, whatever else its name holds.
        Dim picked = Path.Combine(Root, "Election", "old", "voterlist_old.accdb")
        Directory.CreateDirectory(Path.GetDirectoryName(picked))
        ' Moving the file leaves G2 without a database; only the picked path elsewhere carries the
        ' marker row.
        File.Move(DbFile, picked)
        main.MnuChangeSource.PerformClick()
        gp = Forms.FrmCreateGP
        gp.CmbGP.Text = "Select"
        ' Answers in order: OK to the 'Select' refusal, OK to the G3 creation, Cancel on the first
        ' import's file choice, the picked file on the second, then OK to the import message.
        Answer(Ok, Ok, Press(DialogResult.Cancel), Choose(picked), Ok)
        gp.BtnGP.PerformClick()
        gp.CmbGP.Text = "G3"
        gp.BtnGP.PerformClick()
        gp.btn_Import.PerformClick()
        Assert.IsFalse(gp.IsDisposed, "a cancelled choice keeps the form open")
        ' The cancelled import leaves LastWork.txt still naming G2.
        CollectionAssert.AreEqual({"D2", "B2", "G2"}, File.ReadAllLines(Path.Combine(Root, "LastWork.txt")))
        gp.btn_Import.PerformClick()
        ' G3's database is read directly, and its marker row shows the picked file landed there
        ' under the fixed name voterlist_.accdb.
        Assert.AreEqual("Imported", SqlOn(Path.Combine(Root, "Election", "D2", "B2", "G3", "voterlist_.accdb"), "SELECT NAM FROM area WHERE AREAID = 2"))
        Assert.AreEqual("D2 - B2 - G3", main.Text)
        CollectionAssert.AreEqual({"New District created successfully", "New Block created successfully", "New Panchayat created successfully",
            "Data Source Changed Successfully", "'Select' is not a valid Panchayat", "New Panchayat created successfully",
            "Data Import and Data Source Changed Successfully"}, Messages)
    End Sub

    <Test>
    Public Sub ChangeDataSourceKeepsAnExistingDatabaseAndRefusesAnUnlistedPanchayatOrAnImportOverADatabase()
        ' This row marks the existing Gp database, so it must survive the refused import and the
        ' later source change.
        Sql("INSERT INTO area (AREAID, NAM) VALUES (2, 'Kept')")
        LogIn().MnuChangeSource.PerformClick()
        Dim gp = Forms.FrmCreateGP
        ' One OK for each of the three messages listed at the end.
        Answer(Ok, Ok, Ok)
        ' 'Nowhere' is not a listed panchayat, so the change is refused and LastWork.txt keeps
        ' Dist, Blk, Gp.
        gp.CmbGP.Text = "Nowhere"
        gp.BtnChangeSource.PerformClick()
        CollectionAssert.AreEqual({"Dist", "Blk", "Gp"}, File.ReadAllLines(Path.Combine(Root, "LastWork.txt")))
        gp.CmbGP.Text = "Gp"
        ' Importing over Gp's existing database is refused with the two-line 'Already have a
        ' database' message.
        gp.btn_Import.PerformClick()
        gp.BtnChangeSource.PerformClick()
        Assert.AreEqual("Kept", Sql("SELECT NAM FROM area WHERE AREAID = 2"))
        CollectionAssert.AreEqual({"Please Select or Create a New Panchayat", "Already have a database in Gp GP" & vbCrLf & "Data Import and Data Source couldnot success !!!",
            "Data Source Changed Successfully"}, Messages)
    End Sub

    ''' <summary>
    ''' Master roll read by the import and house-number jobs; tests seed rows into its Main table.
    ''' </summary>
    Private Shared ReadOnly Roll As String = Path.Combine(Root, "VoterList.accdb")
    ''' <summary>
    ''' Set inside the dialog callback of ImportRows, so the test can read what the dialog listed
    ''' after the dialog has closed.
    ''' </summary>
    Private listed As String

    <TearDown>
    Public Sub CleanRoll()
        ' Seeded rows use AC 122 with parts 901 and 902, so this removes them after each test
        ' without touching other roll rows.
        SqlOn(Roll, "DELETE FROM Main WHERE AC_no = 122 AND Part_No > 900")
    End Sub

    ''' <summary>Adds master roll rows AC 122 of a part (removed after the test), serials 1 to count, named R1, R2, ...</summary>
    Private Shared Sub SeedRoll(part As Integer, count As Integer)
        For i As Integer = 1 To count
            ' The placeholders bind in order to part, serial, house 'H'+i, name 'R'+i and epic
            ' 'E'+i; surname, relation, gender and age 40 are fixed.
            SqlOn(Roll, "INSERT INTO Main (AC_no, Part_No, sl_no_in_part, house_No, voternm, voter_surnm, rtype, rname, rsurname, gender, age, epic_no) VALUES (122, ?, ?, ?, ?, 'S', 'F', 'P', 'S', 'F', 40, ?)",
                part, i, "H" & i, "R" & i, "E" & i)
        Next
    End Sub

    ''' <summary>Lists the roll rows of AC 122, part 901 for a serial list less exceptions.</summary>
    Private Shared Function ListRows(import As FrmImport, serials As String, except As String) As String
        import.TxtAcNo.Text = "122"
        import.TxtPartNo.Text = "901"
        import.TxtAcNoPaste.Text = serials
        import.TxtExcept.Text = except
        import.BtnImport2.PerformClick()
        ' Column 0 holds the roll serial, so '1-5,9' less '2-3' gives '1 4 5 9'.
        Return String.Join(" ", import.Dgv1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) r.Cells(0).Value))
    End Function

    ''' <summary>Fills the import dialog as a user does, lists the rows, then imports them.</summary>
    Private Sub ImportRows(f As Form, serials As String, except As String, placement As String)
        Dim import = CType(f, FrmImport)
        ' The except box must be checked for the exception list to apply.
        import.ChkExcept.Checked = True
        listed = ListRows(import, serials, except)
        import.CmbBeforeImport.Text = placement
        import.BtnImport3.PerformClick()
    End Sub

    <Test>
    Public Sub ImportListsTheRollRowsOfASerialListAndAddsThemAtTheBottomOrAfterASerial()
        SeedRoll(901, 10)
        AddVoters(1, 2)
        LogIn().MnuWardList.PerformClick()
        Dim entry = Forms.FrmVoterEntry
        ' The callback receives the import dialog and drives it; the OK then answers the count
        ' message.
        Answer(Sub(f) ImportRows(f, "1-5,9", "2-3", "Append at Bottom"), Ok)
        entry.BtnImport.PerformClick()
        Assert.AreEqual("1 4 5 9", listed)
        ' Appended roll rows follow V1 and V2 and take serials 3 to 6 in their listed order.
        Assert.AreEqual("1:V1 2:V2 3:R1 4:R4 5:R5 6:R9", Names(1))
        Answer(Sub(f) ImportRows(f, "7,8", "", "Insert After SlNo"), Ok)
        entry.BtnImport.PerformClick()
        ' R7 and R8 are expected after serial 1, and every later voter's serial shifts up by two.
        Assert.AreEqual("1:V1 2:R7 3:R8 4:V2 5:R1 6:R4 7:R5 8:R9", Names(1))
        ' House, gender and age come from the roll row; aclistno takes its serial 7, acpartno the
        ' part 901, acno 122, and idcard_no the epic.
        Assert.AreEqual("H7 F 40 7 901 122 E7", Sql("SELECT houseno || ' ' || sex || ' ' || age || ' ' || aclistno || ' ' || acpartno || ' ' || acno || ' ' || idcard_no FROM voterlist WHERE nm = 'R7'"))
        ' A roll row whose age is too big for a number field is not imported; the message counts it apart.
        SqlOn(Roll, "UPDATE Main SET age = 99999999999 WHERE AC_no = 122 AND Part_No = 901 AND sl_no_in_part = 10")
        Answer(Sub(f) ImportRows(f, "6,10", "", "Append at Bottom"), Ok)
        entry.BtnImport.PerformClick()
        ' Only R6 is added, at serial 9; R10 is left out and counted as failed in the third
        ' message.
        Assert.AreEqual("1:V1 2:R7 3:R8 4:V2 5:R1 6:R4 7:R5 8:R9 9:R6", Names(1))
        CollectionAssert.AreEqual({"Total 4 data imported successfully", "Total 2 data imported successfully",
            "Total 1 data imported successfully" & vbCrLf & "1 failed, see error.txt"}, Messages)
    End Sub

    <Test>
    Public Sub ImportMarksAnAcOrPartMissingFromTheRollRedAndListsNothingForIt()
        ' One seeded row makes AC 122 with part 901 exist in the roll.
        SeedRoll(901, 1)
        Dim import = Forms.FrmImport
        import.Show()
        import.TxtAcNo.Text = "999"
        import.TxtAcNo.Focus()
        import.TxtPartNo.Text = "901"
        import.TxtPartNo.Focus()
        ' AC 999 is absent from the roll, so the AC box is expected red once focus has moved on.
        Assert.AreEqual(Drawing.Color.Red, import.TxtAcNo.ForeColor)
        import.TxtAcNo.Text = "122"
        import.TxtAcNo.Focus()
        import.TxtPartNo.Text = "999"
        import.TxtPartNo.Focus()
        import.TxtAcNoPaste.Focus()
        Assert.AreEqual(Drawing.Color.Black, import.TxtAcNo.ForeColor)
        ' With AC 122 restored its box turns black, while part 999, absent under AC 122, turns the
        ' part box red.
        Assert.AreEqual(Drawing.Color.Red, import.TxtPartNo.ForeColor)
        import.TxtAcNoPaste.Text = "1"
        Answer(Ok)
        import.BtnImport2.PerformClick()
        ' A missing AC or part lists no rows and shows a single message.
        Assert.AreEqual(0, import.Dgv1.Rows.Count)
        StringAssert.StartsWith("That you enter Ac_No or Part_not data doesn't Exist", Messages.Single())
        import.BtnCancel.PerformClick()
        ' Cancel leaves the dialog hidden.
        Assert.IsFalse(import.Visible)
    End Sub

    <Test>
    Public Sub ImportSerialListTakesEachSerialOnceLessEveryExceptionAndKeepsWhatPrecedesABadPiece()
        SeedRoll(901, 10)
        Dim import = Forms.FrmImport
        import.Show()
        ' '3,1-3' names serial 3 twice; each serial is listed once, in ascending order rather than
        ' list order.
        Assert.AreEqual("1 2 3", ListRows(import, "3,1-3", ""))
        import.ChkExcept.Checked = True
        ' 1 to 6 less 1, 3, 4 and 6 leaves 2 and 5.
        Assert.AreEqual("2 5", ListRows(import, "1-6", "1,3-4,6"))
        ' Unchecking the except box hides the exceptions and leaves them out.
        import.ChkExcept.Checked = False
        ' With the box unchecked the exception '2' is ignored and all three serials are listed.
        Assert.AreEqual("1 2 3", ListRows(import, "1-3", "2"))
        Answer(Ok)
        ' The trailing comma leaves an empty piece that fails with an InvalidCastException
        ' message, yet serial 2 before it is still listed.
        Assert.AreEqual("2", ListRows(import, "2,", ""))
        StringAssert.StartsWith("System.InvalidCastException", Messages.Single())
    End Sub

    Private Shared Function Areas() As String
        ' Each area becomes 'id:name:district:ac:block:panchayat', joined by spaces in id order.
        Return Sql("SELECT group_concat(a, ' ') FROM (SELECT AREAID || ':' || NAM || ':' || DISTRICT || ':' || AC_NO || ':' || BLOCKPREFI || ':' || PSPREFIX AS a FROM area ORDER BY AREAID)").ToString()
    End Function

    <Test>
    Public Sub AreaSetupCreatesWardsFromTheLastAreaAndCopiesItsDetailsToAll()
        ' Every detail is set on the single existing area, which new wards copy from.
        Sql("UPDATE area SET SUBDIVISIO = 'Sd', AC_NAME = 'An', ZILLA_PARISAD = 'Zp', DISTRICT = 'Dt', BLOCK = 'Bk', BLOCKPREFI = 'BkE', NAC = 'Gp', PSPREFIX = 'GpE', AC_NO = '122', PS = 'Ps'")
        Dim main = LogIn()
        main.MnuAreaSetup.PerformClick()
        Answer(Ok, Ok)
        ' With the ward count box empty the first Add is refused with the 'valid numeric no'
        ' message.
        Forms.FrmArea.BtnAdd.PerformClick()
        Forms.FrmArea.TxtAutoWard.Text = "2"
        Forms.FrmArea.BtnAdd.PerformClick()
        ' Two wards are named after the last area with ' - 01' and ' - 02' and carry its details.
        Assert.AreEqual("1:Area 01:Dt:122:BkE:GpE 2:Area 01 - 01:Dt:122:BkE:GpE 3:Area 01 - 02:Dt:122:BkE:GpE", Areas())
        main.MnuAreaSetup.PerformClick()
        Dim area = Forms.FrmArea
        area.TxtDistrict.Text = "Dt2"
        area.TxtAcNo.Text = "123"
        area.TxtBlockEng.Text = "BkE2"
        area.TxtGpEng.Text = "GpE2"
        Answer(Ok)
        ' Copy to all writes the form's district, AC and English names onto every area.
        area.BtnCopy2All.PerformClick()
        Assert.AreEqual("1:Area 01:Dt2:123:BkE2:GpE2 2:Area 01 - 01:Dt2:123:BkE2:GpE2 3:Area 01 - 02:Dt2:123:BkE2:GpE2", Areas())
        CollectionAssert.AreEqual({"Please enter a valid numeric no", "Ward(s) created successfully.", "All rows updated successfully!"}, Messages)
    End Sub

    <Test>
    Public Sub ReplaceConvertsVoterListTextWithEachMappingRowInTurn()
        Dim mapping = Path.Combine(Root, "Unicode_To_Akruti.accdb")
        Dim text = Path.Combine(Root, "VoterList.txt")
        ' The previous highest ID, so cleanup deletes only the rows added here.
        Dim lastId = SqlOn(mapping, "SELECT IFNULL(MAX(ID), 0) FROM Main")
        ' Mappings apply one after another: 'abx, xa' becomes 'bbx, xb' by a to b, then 'ccx, xc'
        ' by b to c, then 'ccyz, yzc' by x to yz.
        SqlOn(mapping, "INSERT INTO Main (UnicodeText, AkrutiText) VALUES ('a', 'b'), ('b', 'c'), ('x', 'yz')")
        File.WriteAllText(text, "abx, xa")
        Try
            Answer(Ok)
            ' A second click while the conversion runs starts no second one.
            LogIn().MnuReplace.PerformClick()
            Forms.FrmVoterList.MnuReplace.PerformClick()
            WaitFor(Function() Messages.Count > 0)
            ' The pause and event pump give any second conversion time to finish and add a
            ' message; a single message shows that only one ran.
            Threading.Thread.Sleep(1500)
            Application.DoEvents()
            Assert.AreEqual("ccyz, yzc", File.ReadAllText(text))
            CollectionAssert.AreEqual({"Convertion Sucess"}, Messages)
        Finally
            SqlOn(mapping, "DELETE FROM Main WHERE ID > ?", lastId)
            File.Delete(text)
        End Try
    End Sub

    <Test>
    Public Sub UpdateHouseNoCopiesHouseNumbersAndNamesFromTheRollIntoAPanchayatFile()
        AddVoters(1, 3)
        ' Every voter is put in part 902, the part seeded in the roll below.
        Sql("UPDATE voterlist SET acpartno = 902")
        ' Only two roll rows, so voter 3 has no match and keeps its own house number and names.
        SeedRoll(902, 2)
        Answer(Yes)
        LogIn().MnuUpdateHouseNo.PerformClick()
        Dim form = Forms.FrmUpdateHouseNo
        ' A cancelled folder choice with no path yet lists nothing.
        form.RdoBlock.Checked = True
        ' Block mode with the folder choice cancelled and no path yet lists nothing.
        Answer(Press(DialogResult.Cancel))
        form.BtnBrowse.PerformClick()
        form.RdoGp.Checked = True
        Answer(Choose(DbFile))
        form.BtnBrowse.PerformClick()
        form.BtnUpdate.PerformClick()
        ' The label reaches 100 % only when the update has finished, so the test waits for that
        ' exact text.
        WaitFor(Function() form.LblMessage.Text = "122-902-2 - 100 % data is updated House No")
        ' Voters 1 and 2 take house H1 and H2, names R1 and R2 and relation P from the roll; voter
        ' 3 stays '3 V3 R'.
        Assert.AreEqual("H1 R1 P, H2 R2 P, 3 V3 R", Sql("SELECT group_concat(v, ', ') FROM (SELECT houseno || ' ' || nm || ' ' || rname AS v FROM voterlist ORDER BY slno)"))
    End Sub

    <Test>
    Public Sub SearchFindsVotersByTheirDetailsAndListsDuplicateVoterIdsAndAcListNosWithinAPart()
        AddVoters(1, 4)
        Sql("UPDATE voterlist SET aclistno = 1 WHERE slno = 3")
        ' Voter 4 moves to part 2 with aclistno 1 and voter id IDV2.
        Sql("UPDATE voterlist SET acpartno = 2, aclistno = 1, idcard_no = 'IDV2' WHERE slno = 4")
        LogIn().mnu_SearchVoter.PerformClick()
        Dim search = Forms.frm_SearchVoter
        Dim found = Function()
                        search.btn_Search.PerformClick()
                        Return String.Join(" ", search.DataGridView1.Rows.Cast(Of DataGridViewRow)().Select(Function(r) CInt(r.Cells(1).Value)).OrderBy(Function(n) n))
                    End Function
        Answer(Ok)
        ' All fields blank shows the warning and lists nothing.
        Assert.AreEqual("", found())
        search.txtnm.Text = "v"
        search.txtaclistno.Text = "1"
        ' A name containing 'v' with aclistno 1 matches voters 1, 3 and 4.
        Assert.AreEqual("1 3 4", found())
        search.RadioButton2.Checked = True
        ' The voter id IDV2 is expected on voters 2 and 4, so both are listed as duplicates.
        Assert.AreEqual("2 4", found())
        search.RadioButton3.Checked = True
        ' Voters 1 and 3 share aclistno 1 in part 1; voter 4 has 1 too but in part 2, so it is not
        ' a duplicate.
        Assert.AreEqual("1 3", found())
        CollectionAssert.AreEqual({"All search fields are blank. Please enter at least one field to search."}, Messages)
    End Sub

    Private Shared Function Cells(grid As DataGridView, ParamArray columns() As Integer) As String
        ' Within a row the chosen cells are joined by '-', and rows are joined by spaces.
        Return String.Join(" ", grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) String.Join("-", columns.Select(Function(c) r.Cells(c).Value))))
    End Function

    <Test>
    Public Sub MissingVoterCountsEachPartAndListsTheAcListNosMissingBelowItsHighest()
        AddVoters(1, 6)
        Sql("UPDATE voterlist SET aclistno = 5 WHERE slno = 3")
        Sql("UPDATE voterlist SET acpartno = 2, aclistno = slno - 3 WHERE slno IN (4, 6)")
        Sql("UPDATE voterlist SET acno = 999 WHERE slno = 5")
        Dim main = LogIn()
        Answer(Ok)
        ' The area's AC_NO is not yet numeric, so this first click only shows the warning.
        main.mnu_MissingVoter.PerformClick()
        Sql("UPDATE area SET AC_NO = '122'")
        main.mnu_MissingVoter.PerformClick()
        Dim missing = Forms.frm_Missing
        ' Per part: AC, part, highest aclistno, count. Part 1 holds 1, 2, 5 (voter 5's AC 999
        ' drops it) and part 2 holds 1 and 3.
        Assert.AreEqual("122-1-5-3 122-2-3-2", Cells(missing.DataGridView1, 1, 2, 3, 4))
        Assert.AreEqual("PartWise Total Voter - 5", missing.lblpartwisetotalvoter.Text)
        ' The database total counts voter 5 as well, unlike the part-wise total of 5.
        Assert.AreEqual("Total Voter - 6", missing.lbltotalvoterindatabase.Text)
        Dim listed As String = Nothing
        Dim height As Integer
        Answer(Sub(f)
                   Dim found = CType(f, FrmDup_Missing)
                   listed = Cells(found.Dgv1, 1, 2, 3)
                   ' The window grows with the summary as it is typed in, and no further.
                   WaitFor(Function() found.lblDetail.Text.EndsWith("Part No 2." & vbCrLf))
                   height = found.Height
                   f.Close()
               End Sub)
        missing.btn_Search.PerformClick()
        ' Below each highest: part 1 lacks 3 and 4, and part 2 lacks 2.
        Assert.AreEqual("122-1-3 122-1-4 122-2-2", listed)
        Assert.Less(height, 600)
        CollectionAssert.AreEqual({"No valid numeric Ac_No entries found in 'area' table."}, Messages)
    End Sub

    ''' <summary>
    ''' Marks V2 to V4 of area 1's six voters and moves them into area 2 (W1 to W3, W2 selected)
    ''' with the placement; gives both areas' voters.
    ''' </summary>
    Private Shared Function MoveVoters(placement As String) As String
        Sql("DELETE FROM voterlist")
        AddVoters(1, 6)
        AddVoters(2, 3, "W")
        Forms.FrmVoterList.MnuMoveVoterData.PerformClick()
        Dim move = Forms.FrmMoveVoter
        ' Index 1 picks the second area as the target.
        move.CmbAreaName2.SelectedIndex = 1
        ' Row 1 of the target grid is W2, the selection used by 'Insert After Selection'.
        move.Dgv2.CurrentCell = move.Dgv2(0, 1)
        move.Dgv1.CurrentCell = move.Dgv1(0, 1)
        move.BtnStartMark.PerformClick()
        move.Dgv1.CurrentCell = move.Dgv1(0, 3)
        ' Marking from row 1 to row 3 takes V2, V3 and V4.
        move.BtnEndMark.PerformClick()
        move.CmbSelectCategory.Text = placement
        ' Yes confirms the move and OK closes the success message.
        Answer(Yes, Ok)
        move.BtnMove.PerformClick()
        Return Names(1) & " | " & Names(2)
    End Function

    <Test>
    Public Sub MoveVoterDataMovesAMarkedBlockIntoAnotherAreaInEachPlacement()
        Sql("INSERT INTO area (AREAID, NAM) VALUES (2, 'Area 02')")
        LogIn()
        Assert.AreEqual("1:V1 2:V5 3:V6 | 1:W1 2:W2 3:W3 4:V2 5:V3 6:V4", MoveVoters("Insert After End"))
        Assert.AreEqual("1:V1 2:V5 3:V6 | 1:V2 2:V3 3:V4 4:W1 5:W2 6:W3", MoveVoters("Insert Before Begin"))
        ' After the selection means after W2, so W3 follows the moved block.
        Assert.AreEqual("1:V1 2:V5 3:V6 | 1:W1 2:W2 3:V2 4:V3 5:V4 6:W3", MoveVoters("Insert After Selection"))
        Assert.AreEqual(3, Messages.Where(Function(m) m = "Move Success").Count())
    End Sub

    <Test>
    Public Sub BackupCopiesTheCurrentDatabaseIntoTheChosenFolderUnderADatedName()
        Dim folder = Path.Combine(Root, "Election", "Backups")
        Directory.CreateDirectory(folder)
        Sql("INSERT INTO area (AREAID, NAM) VALUES (2, 'Kept')")
        LogIn().mnu_Backup.PerformClick()
        Dim backup = Forms.frm_Backup
        ' The source label shows the current database path.
        Assert.AreEqual(DbFile, backup.lbl_Source.Text)
        Answer(Choose(folder), Ok)
        backup.btn_Backup.PerformClick()
        Dim saved = Directory.GetFiles(folder).Single()
        ' The copy is named voterlist_ followed by an 8-digit date and a 6-digit time.
        StringAssert.IsMatch("^voterlist_\d{8}_\d{6}\.accdb$", Path.GetFileName(saved))
        Assert.AreEqual("Kept", SqlOn(saved, "SELECT NAM FROM area WHERE AREAID = 2"))
        File.Delete(DbFile)
        Answer(Ok)
        ' With the source deleted the second backup is refused and asks for a data source change.
        backup.btn_Backup.PerformClick()
        CollectionAssert.AreEqual({"Backup saved to " & saved, "Source Database file not found!" & vbCrLf & "Please Change Data Source"}, Messages)
    End Sub

    <Test>
    Public Sub AboutShowsTheVersionFromVersionTxt()
        LogIn().MnuAbout.PerformClick()
        ' The label shows version.txt's trimmed text.
        Assert.AreEqual("Version : " & File.ReadAllText(Path.Combine(Root, "version.txt")).Trim(), Forms.frm_About.lbl_Version.Text)
    End Sub

    <Test>
    Public Sub PageSummaryPutsFortyNineOnPageOneThenSixtyFourAPageAndAFullPageOnlyForARemainderOverTwentyEight()
        Sql("DELETE FROM area")
        Dim counts = {28, 29, 49, 50, 77, 78, 113, 114}
        For i As Integer = 0 To counts.Length - 1
            Sql("INSERT INTO area (AREAID, NAM) VALUES (?, ?)", i + 1, "A" & counts(i))
            ' The recursive query yields 1 to count, inserted as serials of area i+1.
            Sql("WITH RECURSIVE n(i) AS (SELECT 1 UNION ALL SELECT i + 1 FROM n WHERE i < ?) INSERT INTO voterlist (areaid, slno) SELECT ?, i FROM n", counts(i), i + 1)
        Next
        Sql("INSERT INTO area (AREAID, NAM) VALUES (9, 'Empty')")
        Forms.frm_PageSummary.Show()
        ' Columns: area, voters, full pages, part pages. Page one holds 49, later pages 64; 78
        ' gives 49 plus 29, and 29 over 28 counts as full, so 2-0. The empty area gets no row.
        Assert.AreEqual("A28-28-0-1 A29-29-1-0 A49-49-1-0 A50-50-1-1 A77-77-1-1 A78-78-2-0 A113-113-2-0 A114-114-2-1 TOTAL-538-10-4",
                        Cells(Forms.frm_PageSummary.DataGridView1, 0, 1, 2, 3))
    End Sub
End Class
