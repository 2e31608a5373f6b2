''' <summary>The main window's tool strip, password change, working semester, About and Exit.</summary>
Public Class MainWindowTests
    Inherits TestBase

    ''' <summary>
    ''' Expected dialog text for every refusal caused by a missing or invalid book number, receipt
    ''' number or author; the tests expect it once per refused action.
    ''' </summary>
    Private Const FillIn As String = "กรุณากรอกเลขที่/เล่มที่ใบเสร็จ/ผู้บันทึกข้อมูล"

    Private Shared Function Open(Of T As Form)() As T
        ' DoEvents first lets pending window messages run, so forms opened or closed by a click
        ' are reflected in OpenForms; Nothing comes back when no form of type T is open, which the
        ' tests use to assert that a form did not open.
        Application.DoEvents()
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    Private Shared Function AdminPassword() As String
        ' The password is read straight from USERNAME, so the tests check what was stored rather
        ' than what the form shows.
        Return CStr(Scalar("SELECT PASSWORD FROM USERNAME WHERE USERNAME = 'admin'"))
    End Function

    Private Shared Function ChangePassword(main As frmMain, old As String, new1 As String, new2 As String) As frmChangePassword
        ' Usable only when the button opens the form; for a cashier it opens none, form would be
        ' Nothing and the next line would throw. The form is returned even when saving was
        ' refused.
        main.ToolStripButton2.PerformClick()
        Dim form = Open(Of frmChangePassword)()
        form.txtOldPassword.Text = old
        form.txtNewPassword.Text = new1
        form.txtConfirmPassword.Text = new2
        form.btnSave.PerformClick()
        Return form
    End Function

    <Test>
    Public Sub SaveButtonPutsBookReceiptAndCashierIntoConfig()
        ActiveSemester("1")
        Dim main = LoginAdmin()
        ' Both boxes are expected to be 100 pixels wide.
        Assert.AreEqual({100, 100}, {main.txtBookNo.Width, main.txtRefNo.Width}, "boxes a cashier can type into")
        main.txtBookNo.Text = "MW007"
        main.txtRefNo.Text = "0042"
        ' The author text has spaces at both ends and is expected trimmed in config; the receipt
        ' text "0042" is expected as the number 42.
        main.txtAuthor.Text = " คุณ MW "
        main.ToolStripButton1.PerformClick()
        Assert.AreEqual("MW007", config.BookNO)
        Assert.AreEqual(42, config.RefNo)
        Assert.AreEqual("คุณ MW", config.Author)
    End Sub

    <Test>
    Public Sub PaymentMenusRefuseAnEmptyBox()
        ActiveSemester("1")
        Dim main = LoginAdmin()
        ' Each pass fills all three boxes and then empties one, so every box is tested on its own.
        For Each box In {main.txtBookNo, main.txtRefNo, main.txtAuthor}
            main.txtBookNo.Text = "MW-EMPTY"
            main.txtRefNo.Text = "1"
            main.txtAuthor.Text = "คุณ MW"
            box.Text = ""
            ' Reset clears the previous pass's texts, so the assertion sees only this pass's two
            ' refusals, one from each menu.
            Dialogs.Reset()
            main.paymentMenu_4.PerformClick()
            main.paymentMenu_1_1.PerformClick()
            Assert.AreEqual({FillIn, FillIn}, Dialogs.Texts.ToArray(), box.Name)
            Assert.IsNull(Open(Of frmPaymentTemplate)(), box.Name)
            Assert.IsNull(Open(Of frmRegistration)(), box.Name)
        Next
    End Sub

    <Test>
    Public Sub NonNumericReceiptNumberIsRefusedBySaveAndPaymentMenus()
        ActiveSemester("1")
        Dim main = LoginAdmin()
        ' A known RefNo of 5 lets the test prove that saving "12a" left the number unchanged.
        config.RefNo = 5
        main.txtBookNo.Text = "MW-TYPO"
        main.txtRefNo.Text = "12a"
        main.txtAuthor.Text = "คุณ MW"
        main.ToolStripButton1.PerformClick()
        main.paymentMenu_4.PerformClick()
        main.paymentMenu_1_1.PerformClick()
        ' Three refusals: Save, the template payment menu and the registration menu each reject
        ' the non-numeric receipt number.
        Assert.AreEqual({FillIn, FillIn, FillIn}, Dialogs.Texts.ToArray())
        Assert.AreEqual(5, config.RefNo)
        Assert.IsNull(Open(Of frmPaymentTemplate)())
        Assert.IsNull(Open(Of frmRegistration)())
    End Sub

    <Test>
    Public Sub AdminChangesPasswordAndTheNextLoginTakesTheNewOne()
        ActiveSemester("1")
        Dim main = LoginAdmin()
        Try
            ChangePassword(main, "admin1234", "mw-new-pw", "mw-new-pw")
            Assert.AreEqual("mw-new-pw", AdminPassword())
            Assert.AreEqual({"เปลี่ยนรหัสผ่านเรียบร้อย"}, Dialogs.Texts.ToArray())
            Assert.IsNull(Open(Of frmChangePassword)())
            CloseForms()
            ' The old password must now fail and the new one must succeed.
            Assert.IsNull(Login("admin", "admin1234"))
            Assert.IsNotNull(Login("admin", "mw-new-pw"))
        Finally
            ' Restoring admin1234 directly in the database keeps later tests, which log in with
            ' it, working whether or not the assertions passed.
            Exec("UPDATE USERNAME SET PASSWORD = 'admin1234' WHERE USERNAME = 'admin'")
        End Try
    End Sub

    <Test>
    Public Sub WrongCurrentOrDifferingNewPasswordsChangeNothing()
        ActiveSemester("1")
        Dim main = LoginAdmin()
        ChangePassword(main, "not-the-password", "mw-x", "mw-x")
        ' The second attempt has the right old password but a confirmation that differs; each
        ' attempt is expected to give its own error and leave the stored password as it was.
        ChangePassword(main, "admin1234", "mw-x", "mw-y")
        Assert.AreEqual({"รหัสผ่านเดิมไม่ถูกต้อง", "รหัสผ่านใหม่ทั้งสองช่องไม่ตรงกัน"}, Dialogs.Texts.ToArray())
        Assert.AreEqual("admin1234", AdminPassword())
    End Sub

    <Test>
    Public Sub CashierGetsNoPasswordChange()
        ActiveSemester("1")
        Account(Fixture.Cashier, 1, 1)
        Dim main = Login(Fixture.Cashier, Fixture.CashierPassword)
        ' For a cashier the button is expected to open nothing and show no dialog.
        main.ToolStripButton2.PerformClick()
        Assert.IsNull(Open(Of frmChangePassword)())
        Assert.IsEmpty(Dialogs.Texts)
    End Sub

    <Test>
    Public Sub WorkingSemesterChangesSessionOnly()
        ' This inserts an inactive campus-1 semester; MAX(ID) picks the newest row with this name
        ' in case earlier runs left others.
        Exec("INSERT INTO SEMESTER (ID, NAME, YEARCODE, ACTIVE, CAMPUS_ID) VALUES (SEMESTER_ID_SEQ.NEXTVAL, 'MW-old', 2569, 0, 1)")
        Dim other = CInt(Scalar("SELECT MAX(ID) FROM SEMESTER WHERE NAME = 'MW-old'"))
        ActiveSemester("MW-now")
        Dim main = LoginAdmin()
        ' This is the session semester before the change, which the picker is expected to
        ' preselect.
        Dim session = config.SEMESTER_ID
        main.tslblSemester.PerformClick()
        Dim form = Open(Of frmSemesterTemp)()
        Assert.AreEqual(session, CInt(form.cbSemester.SelectedValue))
        ' This finds the combo row whose ID equals the inactive semester and selects it by index.
        form.cbSemester.SelectedIndex = form.cbSemester.Items.Cast(Of DataRowView)().ToList().FindIndex(Function(r) CInt(r("ID")) = other)
        form.btnOK.PerformClick()
        Assert.AreEqual(other, config.SEMESTER_ID)
        Assert.AreEqual("ภาคเรียน MW-old/2569", main.tslblSemester.Text)
        ' ACTIVE stays 0: choosing a working semester changes config.SEMESTER_ID and the status
        ' label, not the database.
        Assert.AreEqual(0, CInt(Scalar("SELECT ACTIVE FROM SEMESTER WHERE ID = :p0", other)))
    End Sub

    <Test>
    Public Sub AboutShowsTitleVersionCopyrightAsNormalChild()
        ActiveSemester("1")
        Dim main = LoginAdmin()
        main.AboutToolStripMenuItem1.PerformClick()
        Dim about = Open(Of frmSplashScreen)()
        ' About is expected to open as an MDI child of the main window, in normal state.
        Assert.AreSame(main, about.MdiParent)
        Assert.AreEqual(FormWindowState.Normal, about.WindowState)
        Assert.AreEqual({"ZalviVo", "Version 1.0", "Copyright © 2026"}, {about.lblTitle.Text, about.lblVersion.Text, about.lblCopyright.Text})
    End Sub

    <Test>
    Public Sub LoginClosesItselfAndExitClosesTheMainWindow()
        ActiveSemester("1")
        Dim main = LoginAdmin()
        ' After a successful login the login form is no longer open.
        Assert.IsNull(Open(Of frmLogin)())
        main.exitMenu.PerformClick()
        Assert.IsNull(Open(Of frmMain)())
    End Sub
End Class
