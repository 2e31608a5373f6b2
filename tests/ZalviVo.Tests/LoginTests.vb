''' <summary>Logging in through frmLogin, as the program starts.</summary>
Public Class LoginTests
    Inherits TestBase

    <Test>
    Public Sub AdminLoginOpensMainWindowWithCampusSemesterAndHistory()
        ActiveSemester("1")
        ' The HISTORY count is taken before logging in so the later assertion can check that this
        ' login adds exactly one admin row.
        Dim before = CInt(Scalar("SELECT COUNT(*) FROM HISTORY WHERE LICENSE = 'admin'"))
        Dim main = LoginAdmin()
        Assert.IsNotNull(main)
        StringAssert.EndsWith("ศูนย์กลางนครราชสีมา", main.Text)
        Assert.AreEqual("ภาคเรียน 1/2569", main.tslblSemester.Text)
        Assert.AreEqual(before + 1, CInt(Scalar("SELECT COUNT(*) FROM HISTORY WHERE LICENSE = 'admin'")))
        Assert.IsTrue(main.settingMenu.Available)
        ' The role is read from the shared config after login, so it is the session's role that is
        ' checked, not anything on the window.
        Assert.AreEqual(2, config.ROLE_ID)
    End Sub

    <Test>
    Public Sub LoginWithoutActiveSemesterShowsTheError()
        ' Deactivating every campus-2 semester and moving admin to campus 2 makes the login find
        ' no active semester for admin's campus.
        Exec("UPDATE SEMESTER SET ACTIVE = 0 WHERE CAMPUS_ID = 2")
        Exec("UPDATE USERNAME SET CAMPUS_ID = 2 WHERE USERNAME = 'admin'")
        Try
            ' Login still returns a window here; the test expects exactly one dialog text, the
            ' error about the missing semester.
            Dim main = Login("admin", "admin1234", 2)
            Assert.IsNotNull(main)
            Assert.AreEqual(1, Dialogs.Texts.Count)
        Finally
            ' Admin's campus is put back in Finally so later tests that log admin into campus 1
            ' keep working even when an assertion above fails.
            Exec("UPDATE USERNAME SET CAMPUS_ID = 1 WHERE USERNAME = 'admin'")
        End Try
    End Sub

    <Test>
    Public Sub CashierWithRightPasswordGetsUserOnlyWindow()
        ActiveSemester("2")
        Account(Fixture.Cashier, 1, 1)
        Dim main = Login(Fixture.Cashier, Fixture.CashierPassword)
        Assert.IsNotNull(main)
        StringAssert.EndsWith("ศูนย์กลางนครราชสีมา : User only", main.Text)
        Assert.IsFalse(main.settingMenu.Available)
        Assert.IsFalse(main.studentAutoToolStripMenuItem.Available)
        Assert.IsFalse(main.humanToolStripMenuItem.Available)
        Assert.AreEqual("คุณ " & Fixture.Cashier, config.Author)
    End Sub

    <Test>
    Public Sub WrongPasswordIsRefused()
        Account(Fixture.Cashier, 1, 1)
        ' A refused login returns Nothing and shows exactly one dialog text.
        Assert.IsNull(Login(Fixture.Cashier, "wrong"))
        Assert.AreEqual({"Username / Password ไม่ถูกต้อง"}, Dialogs.Texts.ToArray())
    End Sub

    <Test>
    Public Sub InactiveAccountIsRefused()
        ' The last argument 0, against 1 in the other tests, makes the account inactive; the
        ' expected text is the same as for a wrong password, so the dialog does not tell which
        ' check failed.
        Account(Fixture.Cashier, 1, 0)
        Assert.IsNull(Login(Fixture.Cashier, Fixture.CashierPassword))
        Assert.AreEqual({"Username / Password ไม่ถูกต้อง"}, Dialogs.Texts.ToArray())
    End Sub

    <Test>
    Public Sub LoginFormKeepsIpAndCampusForTheNextStart()
        Dim form As frmLogin = ZalviVo.My.Forms.frmLogin
        form.Show()
        ' Index 1 is expected to be saved as campus_id 2 even though the cashier presses Cancel
        ' instead of logging in.
        form.cmbCampus.SelectedIndex = 1
        form.btnCancel.PerformClick()
        Try
            ' A fresh MySettings instance loads the persisted values, so the assertion proves they
            ' were saved rather than only held in memory.
            Dim nextStart As New ZalviVo.My.MySettings()
            Assert.AreEqual({"127.0.0.1", 2}, {nextStart.ip, nextStart.campus_id})
        Finally
            ' Saving campus_id 1 again keeps the next test's start on campus 1.
            ZalviVo.My.Settings.campus_id = 1
            ZalviVo.My.Settings.Save()
        End Try
    End Sub

    <Test>
    Public Sub AdminLogsInWhileSignInServiceIsDown()
        ActiveSemester("1")
        Dim url = ZalviVo.My.Settings.verify_url
        ' The verify URL is pointed at a local port where the test expects no service, and admin
        ' is still expected to get a main window.
        ZalviVo.My.Settings("verify_url") = "http://127.0.0.1:1/verify.php"
        Try
            Assert.IsNotNull(LoginAdmin())
        Finally
            ' The URL is restored in memory only; nothing is saved.
            ZalviVo.My.Settings("verify_url") = url
        End Try
    End Sub
End Class
