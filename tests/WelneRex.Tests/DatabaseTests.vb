Imports System.IO

''' <summary>
''' The rules of the Access engine that the jobs rest on, as the program's own statements use them
''' through the OleDb stand-in.
''' </summary>
Public Class DatabaseTests
    Inherits UiTest

    <Test>
    Public Sub VoterEntryJoinsTheNameWithAnEmptyPartWhereTheDatabaseHoldsNull()
        AddVoters(1, 2)
        ' Voter 1's surname becomes NULL while voter 2 keeps 'S', so the two grid rows differ only
        ' where the surname goes.
        Sql("UPDATE voterlist SET surname = NULL WHERE slno = 1")
        LogIn().MnuWardList.PerformClick()
        Dim entry = Forms.FrmVoterEntry
        Assert.AreEqual("Area 01", entry.CmbAreaName.Text)
        Assert.AreEqual(2, entry.Dgv1.Rows.Count)
        ' The expected text differs from voter 2's only by the missing 'S' after 'V1 ': a NULL
        ' part joins as empty text rather than blanking the whole name.
        Assert.AreEqual("V1 /F-R S", entry.Dgv1(2, 0).Value)
        Assert.AreEqual("V2 S/F-R S", entry.Dgv1(2, 1).Value)
    End Sub

    <Test>
    Public Sub TextComparesIgnoreCase()
        Dim main = Forms.FrmVoterList
        main.Show()
        ' The user name is typed in capitals and the expected result is admin mode, so the login
        ' comparison must ignore case.
        Forms.FrmLogin.TxtUserName.Text = "ADMIN"
        Forms.FrmLogin.TxtPassword.Text = "admin"
        Forms.FrmLogin.BtnLogin.PerformClick()
        Assert.AreEqual("Admin Mode", main.LblMode.Text)
    End Sub

    <Test>
    Public Sub AMissingDatabaseFileIsAnErrorAndIsNotCreated()
        ' With the file deleted, the menu job's open fails and shows the engine's message, and the
        ' file must still be absent afterwards, so opening never creates a new database.
        File.Delete(DbFile)
        Answer(Ok)
        LogIn().mnu_MissingVoter.PerformClick()
        StringAssert.Contains("Could not find file", Messages.Single())
        Assert.IsFalse(File.Exists(DbFile))
    End Sub
End Class
