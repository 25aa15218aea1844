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
        Sql("UPDATE voterlist SET surname = NULL WHERE slno = 1")
        LogIn().MnuWardList.PerformClick()
        Dim entry = Forms.FrmVoterEntry
        Assert.AreEqual("Area 01", entry.CmbAreaName.Text)
        Assert.AreEqual(2, entry.Dgv1.Rows.Count)
        Assert.AreEqual("V1 /F-R S", entry.Dgv1(2, 0).Value)
        Assert.AreEqual("V2 S/F-R S", entry.Dgv1(2, 1).Value)
    End Sub
End Class
