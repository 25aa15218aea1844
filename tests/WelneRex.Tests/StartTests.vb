

Public Class StartTests
    Inherits UiTest

    <Test>
    Public Sub StartOpensTheMainWindowWithTheLoginShownAndTheMenusHidden()
        Dim seen As String = Nothing
        Dim check As New Timer With {.Interval = 100}
        AddHandler check.Tick, Sub()
                                   Dim main = Application.OpenForms.OfType(Of FrmVoterList)().FirstOrDefault()
                                   If main Is Nothing OrElse Not main.Visible Then Return
                                   check.Stop()
                                   Dim login = Application.OpenForms.OfType(Of FrmLogin)().Single()
                                   seen = $"menus {main.MnuStrip1.Visible}, login {login.Visible} in main {login.MdiParent Is main}"
                                   main.Dispose()
                               End Sub
        check.Start()
        ServeVersion("1.0.0")
        MainApp.Main()
        Assert.AreEqual("menus False, login True in main True", seen)
    End Sub
End Class
