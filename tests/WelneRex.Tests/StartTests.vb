Imports System.Reflection

''' <summary>
''' The start, login and logout.
''' </summary>
Public Class StartTests
    Inherits UiTest

    <Test>
    Public Sub StartOpensTheMainWindowWithTheLoginShownAndTheMenusHiddenAndMenuExitEndsIt()
        Dim seen As String = Nothing
        ' MainApp.Main runs the message loop and returns only when the program ends, so the checks
        ' run from a timer inside that loop.
        Dim check As New Timer With {.Interval = 100}
        AddHandler check.Tick, Sub()
                                   Dim main = Application.OpenForms.OfType(Of FrmVoterList)().FirstOrDefault()
                                   If main Is Nothing OrElse Not main.Visible Then Return
                                   ' Stopped before anything else, so ticks that come while Exit
                                   ' runs do not start the checks again.
                                   check.Stop()
                                   Dim login = Application.OpenForms.OfType(Of FrmLogin)().Single()
                                   seen = $"menus {main.MnuStrip1.Visible}, login {login.Visible} in main {login.MdiParent Is main}"
                                   ' Logs in so the menus are shown, then chooses Exit; seen then
                                   ' records whether the main window is still visible.
                                   UiTest.LogIn().MnuExit.PerformClick()
                                   seen &= $", open after Exit {main.Visible}"
                                   ' A main window still open after Exit is closed here, so Main
                                   ' returns and the asserts run instead of the test hanging.
                                   If main.Visible Then main.Close()
                               End Sub
        check.Start()
        ServeVersion("1.0.0")
        ' A first start without LastWork.txt gets the placeholder lines.
        IO.File.Delete(IO.Path.Combine(Root, "LastWork.txt"))
        MainApp.Main()
        Assert.AreEqual("menus False, login True in main True, open after Exit False", seen)
        ' Only the start can have written these three lines, since the file was deleted before
        ' Main.
        CollectionAssert.AreEqual({"Select", "Select", "Select"}, IO.File.ReadAllLines(IO.Path.Combine(Root, "LastWork.txt")))
    End Sub

    <Test>
    Public Sub LoginShowsTheModeAndMenusAndLogoutHidesThemAgain()
        Dim main = LogIn()
        Assert.AreEqual("Admin Mode", main.LblMode.Text)
        Assert.IsTrue(main.MnuStrip1.Visible AndAlso main.LnkLogout.Visible AndAlso main.MnuFindnReplace.Enabled AndAlso main.MnuReplace.Enabled)
        Assert.IsFalse(Forms.FrmLogin.Visible)
        ' LinkLabel raises LinkClicked only through its protected OnLinkClicked, so it is invoked
        ' by reflection with the label's first link, as a click would.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(main.LnkLogout, {New LinkLabelLinkClickedEventArgs(main.LnkLogout.Links(0))})
        ' The assert fails if any one of the three is still visible or enabled.
        Assert.IsFalse(main.MnuStrip1.Visible OrElse main.LblMode.Visible OrElse main.MnuFindnReplace.Enabled)
        Assert.IsTrue(Forms.FrmLogin.Visible)
    End Sub

    <Test>
    Public Sub LoginRefusesABlankFieldAndAWrongPair()
        Dim main = Forms.FrmVoterList
        ' The main window is shown without logging in, so the login form is in its starting state.
        main.Show()
        Dim login = Forms.FrmLogin
        ' One Ok for each of the two refusals below.
        Answer(Ok, Ok)
        login.TxtUserName.Text = "admin"
        ' The password is still empty here, so this click gives the blank-field message.
        login.BtnLogin.PerformClick()
        login.TxtPassword.Text = "wrong"
        login.BtnLogin.PerformClick()
        CollectionAssert.AreEqual({"Please enter User Name and Password", "Wrong User Name or Password"}, Messages)
        Assert.IsTrue(login.Visible)
        Assert.IsFalse(main.MnuStrip1.Visible)
    End Sub

    ''' <summary>
    ''' Mono draws no text where it does not fit: the designers' fonts fall back to a taller one,
    ''' and the forms scale their controls down to it. Seen here: a button shows its caption from
    ''' 9 pixels above its font's height, a grid row its text from 6.
    ''' </summary>
    <Test>
    Public Sub ButtonsAndGridRowsAreTallEnoughForTheirText()
        Dim low As New List(Of String)
        ' Only each form's top-level controls are checked; controls inside panels or other
        ' containers are not.
        For Each f As Form In {Forms.FrmPrint, Forms.FrmCreateGP, Forms.FrmUpdateHouseNo, Forms.FrmImport, Forms.FrmMoveVoter}
            f.Show()
            For Each c In f.Controls.Cast(Of Control)()
                ' For example, a button whose font is 15 pixels high needs a height of at least
                ' 24.
                If TypeOf c Is Button AndAlso c.Height < c.Font.Height + 9 Then low.Add(f.Name & "." & c.Name)
                Dim grid = TryCast(c, DataGridView)
                ' The row font falls back to the grid's own font when the rows' default style sets
                ' none.
                If grid IsNot Nothing AndAlso grid.RowTemplate.Height < If(grid.RowsDefaultCellStyle.Font, grid.Font).Height + 6 Then low.Add(f.Name & "." & c.Name)
            Next
        Next
        Assert.IsEmpty(low, String.Join(" ", low))
    End Sub
End Class
