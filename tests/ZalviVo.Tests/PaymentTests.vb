Imports System.IO
Imports System.Reflection

''' <summary>Payments from frmMain's tool strip and menu, through to the printed receipt.</summary>
Public Class PaymentTests
    Inherits PaymentTestBase

    <Test>
    Public Sub TemplatePaymentForOutsidePayerSavesCustomerReceiptItemsAndPrints()
        Dim key = Unique()
        ' A non-master template with no credit items: two items at 150 and 250, so the expected
        ' total is 150 + 250 = 400.
        Dim tid = MakeTemplate(key, 0, 0, 150D, 250D)
        ' The unique key serves as the book number, with receipt number 101.
        Dim main = Open(key, 101)
        Dim pay = ToTemplatePayment(main, tid, key)
        Assert.AreEqual("400", pay.lblTotal.Text)
        pay.txtDescription.Text = "หมายเหตุ" & key
        pay.btnSaveAndPrint.PerformClick()
        ' DoEvents lets any work queued by the click finish before the database and the printed
        ' output are checked.
        Application.DoEvents()

        ' Single() fails the test unless exactly one customer row was saved under the payer's
        ' typed name.
        Dim customer = Rows("SELECT ID, ORGANIZE_ID, TYPE, DESC2, DESC3 FROM CUSTOMER WHERE FNAME = :p0", "ชื่อ" & key).Rows.Cast(Of DataRow).Single()
        ' The payer typed on the form is expected to be saved under organisation 1999 as TYPE 3,
        ' with the typed organisation and address; MakeOutsider stores its payers under the same
        ' organisation.
        Assert.AreEqual({1999D, 3D, "หน่วยงาน" & key, "ที่อยู่"}, {customer(1), customer(2), customer(3), customer(4)})
        Dim receipt = Rows("SELECT ID, CUSTOMER_ID, REFNO, AMOUNT, ACTIVE, SEMESTER_ID, TEMPLATE_ID, AUTHOR_ID, AUTHOR, FNAME, DESCRIPTION FROM RECEIPT WHERE BOOKNO = :p0", key).Rows.Cast(Of DataRow).Single()
        ' Skip(1) drops the receipt ID so the columns line up with the expected values: the new
        ' customer, receipt 101, total 400, active, the session semester, the template, the
        ' logged-in author and the typed description. Number columns come back as Decimal, hence
        ' the D suffixes and CDec.
        Assert.AreEqual({customer(0), 101D, 400D, 1D, CDec(config.SEMESTER_ID), CDec(tid), CDec(config.Author_ID), config.Author, "ชื่อ" & key, "หมายเหตุ" & key},
                        receipt.ItemArray.Skip(1).ToArray())
        ' The saved item amounts, in template order, equal the defaults.
        Assert.AreEqual({150D, 250D}, Amounts(receipt(0)))
        ' Saving advances the tool strip's receipt number from 101 to 102.
        Assert.AreEqual("102", main.txtRefNo.Text)
        ' The report name and the receipt ID are read from the captured standard output, and no
        ' report window is expected to stay open.
        StringAssert.Contains("Report: rptInvoice.rpt", printed.ToString())
        StringAssert.Contains("ReceiptID = " & receipt(0).ToString(), printed.ToString())
        Assert.IsFalse(Application.OpenForms.OfType(Of frmInvoice_rpt)().Any())

        ' The next payment in the same run: the reopened form shows the template paid last.
        Dim again = ToTemplatePayment(main, 0, key & "B")
        ' tid 0 leaves the form's current selection; a total of 400 shows the template paid last
        ' is still selected.
        Assert.AreEqual("400", again.lblTotal.Text)
        again.btnSaveAndPrint.PerformClick()
        ' The second receipt took number 102 in the same book, so this query finds it and checks
        ' that it used the same template.
        Assert.AreEqual(CDec(tid), Scalar("SELECT TEMPLATE_ID FROM RECEIPT WHERE BOOKNO = :p0 AND REFNO = 102", key))
    End Sub

    <Test>
    Public Sub TemplatePaymentForStoredPayerUsesTheirCustomerRow()
        Dim key = Unique()
        Dim tid = MakeTemplate(key, 0, 0, 90D)
        Dim stored = MakeOutsider(key)
        ' The search for key is expected to list the stored outsider as the first row.
        Dim payer = SearchPayer(Open(key, 111), tid, key)
        ' Clicking row 0, column 1, is expected to load the stored payer into the form's boxes.
        ClickCell(payer.dgCustomer, 0, 1)
        Assert.AreEqual("หน่วยงาน" & key, payer.txtDesc2.Text)
        payer.btnNext.PerformClick()
        ' The amounts form is reached through its default instance, the one the payer form's Next
        ' opened.
        ZalviVo.My.Forms.frmPaymentTemplate_2.btnSaveAndPrint.PerformClick()
        Application.DoEvents()

        ' The receipt points at the stored customer, and no second customer with the same name was
        ' added.
        Assert.AreEqual(CDec(stored), Scalar("SELECT CUSTOMER_ID FROM RECEIPT WHERE BOOKNO = :p0", key))
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM CUSTOMER WHERE FNAME = :p0", "ชื่อ" & key)))
    End Sub

    <Test>
    Public Sub StoredPayerWithoutCodeOrTitleLoadsWhenClicked()
        Dim key = Unique()
        Dim tid = MakeTemplate(key, 0, 0, 90D)
        ' Clearing TITLE and DESC1 checks that a click on a row with NULL columns still loads it,
        ' with an empty code box.
        Exec("UPDATE CUSTOMER SET TITLE = NULL, DESC1 = NULL WHERE ID = :p0", MakeOutsider(key))
        Dim payer = SearchPayer(Open(key, 121), tid, key)
        ClickCell(payer.dgCustomer, 0, 1)
        Assert.AreEqual({"ชื่อ" & key, "", "หน่วยงาน" & key}, {payer.txtFNAME.Text, payer.txtCustomerID.Text, payer.txtDesc2.Text})
    End Sub

    <Test>
    Public Sub RegistrationPaymentPricesCreditsSavesReceiptItemsAndPrints()
        Dim key = Unique()
        ' A master template with one credit-priced item (default 0) and a second item fixed at
        ' 500.
        Dim tid = MakeTemplate(key, 1, 1, 0D, 500D)
        Dim student = MakeStudent(key)
        Dim main = Open(key, 201)
        Dim pay = ToRegistration(main, tid, key)
        ' Credits 3 and price 1500 go into the credit row, so 3 × 1500 = 4500, plus 500 gives
        ' 5000.
        Edit(pay.dgItemTemplate, 0, 1, "3")
        Edit(pay.dgItemTemplate, 0, 2, "1500")
        Assert.AreEqual("5000", pay.lblTotal.Text)
        pay.btnSaveAndPrint.PerformClick()
        Application.DoEvents()

        Dim receipt = Rows("SELECT ID, CUSTOMER_ID, TEMPLATE_ID, REFNO, AMOUNT, SEMESTER_ID, AUTHOR_ID, FNAME FROM RECEIPT WHERE BOOKNO = :p0", key).Rows.Cast(Of DataRow).Single()
        Assert.AreEqual({CDec(student), CDec(tid), 201D, 5000D, CDec(config.SEMESTER_ID), CDec(config.Author_ID), "ชื่อ" & key}, receipt.ItemArray.Skip(1).ToArray())
        ' The credit row is saved at its product, 4500, and the fixed item at 500.
        Assert.AreEqual({4500D, 500D}, Amounts(receipt(0)))
        ' The typed credits and price are kept as text in DESC1 and DESC2 of the credit row.
        Assert.AreEqual({"3", "1500"}, Rows("SELECT DESC1, DESC2 FROM ITEM_TEMPLATE_RECEIPT WHERE RECEIPT_ID = :p0 AND DESC1 IS NOT NULL", receipt(0)).Rows(0).ItemArray)
        Assert.AreEqual("202", main.txtRefNo.Text)
        ' Registration prints through a different report from template payments.
        StringAssert.Contains("Report: rptInvoiceRegistration.rpt", printed.ToString())
        StringAssert.Contains("ReceiptID = " & receipt(0).ToString(), printed.ToString())
    End Sub

    <Test>
    Public Sub EachEditRebuildsTheTotalAndNonNumbersCountAsZero()
        Dim key = Unique()
        MakeStudent(key)
        Dim main = Open(key, 211)
        Dim reg = ToRegistration(main, MakeTemplate(key, 1, 1, 0D, 500D), key)
        ' 3 × 100 = 300, plus the fixed 500, gives 800.
        Edit(reg.dgItemTemplate, 0, 1, "3")
        Edit(reg.dgItemTemplate, 0, 2, "100")
        Assert.AreEqual("800", reg.lblTotal.Text)
        ' With credits changed to 2 the total becomes 200 + 500 = 700, so it is rebuilt from every
        ' row rather than adjusted.
        Edit(reg.dgItemTemplate, 0, 1, "2")
        Assert.AreEqual("700", reg.lblTotal.Text)
        ' A non-number in the fixed row's amount column turns that cell to 0, leaving 200.
        Edit(reg.dgItemTemplate, 1, 3, "abc")
        Assert.AreEqual({"200", "0"}, {reg.lblTotal.Text, reg.dgItemTemplate.Rows(1).Cells(3).Value.ToString()})
        ' A non-number in credits zeroes that row's amount column as well, so the total drops to
        ' 0.
        Edit(reg.dgItemTemplate, 0, 1, "x")
        Assert.AreEqual({"0", "0"}, {reg.lblTotal.Text, reg.dgItemTemplate.Rows(0).Cells(3).Value.ToString()})
        reg.Close()

        Dim pay = ToTemplatePayment(main, MakeTemplate(key & "T", 0, 0, 150D, 250D), key)
        ' In the template form the amount is column 1: 50 replaces 150, giving 50 + 250 = 300;
        ' then "x" in row 1 leaves 50.
        Edit(pay.dgItemTemplate, 0, 1, "50")
        Assert.AreEqual("300", pay.lblTotal.Text)
        Edit(pay.dgItemTemplate, 1, 1, "x")
        Assert.AreEqual({"50", "0"}, {pay.lblTotal.Text, pay.dgItemTemplate.Rows(1).Cells(1).Value.ToString()})
    End Sub

    <Test>
    Public Sub ZeroTotalSavesNothing()
        Dim key = Unique()
        MakeStudent(key)
        Dim main = Open(key, 221)
        ' A single item at 0 gives a zero total, and the form is expected to stay open after Save.
        Dim pay = ToTemplatePayment(main, MakeTemplate(key & "T", 0, 0, 0D), key)
        pay.btnSaveAndPrint.PerformClick()
        Assert.IsTrue(pay.Visible)
        ' A registration template with one credit item and nothing typed into it also totals 0.
        Dim reg = ToRegistration(main, MakeTemplate(key, 1, 1, 0D), key)
        Assert.AreEqual("0", reg.lblTotal.Text)
        reg.btnSaveAndPrint.PerformClick()
        Assert.IsTrue(reg.Visible)

        ' Nothing was written, the receipt number stays at 221, and neither refusal showed a
        ' dialog.
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM RECEIPT WHERE BOOKNO = :p0", key)))
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM CUSTOMER WHERE FNAME = :p0 AND TYPE = 3", "ชื่อ" & key)))
        Assert.AreEqual("221", main.txtRefNo.Text)
        Assert.IsEmpty(Dialogs.Texts)
    End Sub

    <Test>
    Public Sub RegistrationRefusesTwelvePaidItemsAndSavesEleven()
        Dim key = Unique()
        MakeStudent(key)
        Dim main = Open(key, 231)
        ' A master template with no credit items and twelve items of 10 each.
        Dim reg = ToRegistration(main, MakeTemplate(key, 1, 0, Enumerable.Repeat(10D, 12).ToArray()), key)
        reg.btnSaveAndPrint.PerformClick()
        ' Twelve paid items are refused with a dialog and no receipt is saved.
        StringAssert.Contains("มากกว่า 12 รายการ", Dialogs.Last)
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM RECEIPT WHERE BOOKNO = :p0", key)))

        ' Zeroing the last row's amount leaves eleven paid items; the receipt is expected at 110
        ' with eleven item rows, so the zero-amount item is not stored.
        Edit(reg.dgItemTemplate, 11, 3, "0")
        reg.btnSaveAndPrint.PerformClick()
        Dim id = Scalar("SELECT ID FROM RECEIPT WHERE BOOKNO = :p0 AND AMOUNT = 110", key)
        Assert.AreEqual(11, Amounts(id).Length)
    End Sub

    <Test>
    Public Sub FailingItemInsertRollsBackTheWholeReceipt()
        Dim key = Unique()
        MakeStudent(key)
        Dim main = Open(key, 241)
        Dim tid = MakeTemplate(key, 1, 0, 100D, 200D)
        Dim reg = ToRegistration(main, tid, key)
        ' The template loses its second item while the cashier has the form open.
        Exec("DELETE FROM ITEM_TEMPLATE WHERE TEMPLATE_ID = :p0 AND DISP = 1", tid)
        ' This save is expected to fail on the deleted item and keep nothing.
        reg.btnSaveAndPrint.PerformClick()
        Dim tid2 = MakeTemplate(key & "T", 0, 0, 100D, 200D)
        Dim pay = ToTemplatePayment(main, tid2, key)
        ' The template payment path is checked the same way, with its own template.
        Exec("DELETE FROM ITEM_TEMPLATE WHERE TEMPLATE_ID = :p0 AND DISP = 1", tid2)
        pay.btnSaveAndPrint.PerformClick()
        Application.DoEvents()

        ' No receipt, no item rows for either template and no new TYPE 3 customer: each failed
        ' save is rolled back whole.
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM RECEIPT WHERE BOOKNO = :p0", key)))
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM ITEM_TEMPLATE_RECEIPT WHERE ITEM_TEMPLATE_TEMPLATE_ID IN (:p0, :p1)", tid, tid2)))
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM CUSTOMER WHERE FNAME = :p0 AND TYPE = 3", "ชื่อ" & key)))
        ' The receipt number is not advanced, the failure text is shown, and nothing is printed.
        Assert.AreEqual("241", main.txtRefNo.Text)
        StringAssert.Contains("ทำรายการไม่สำเร็จ", Dialogs.Last)
        Assert.AreEqual("", printed.ToString())
    End Sub

    <Test>
    Public Sub UsedBookAndReceiptPairWarnsAndOpensOnlyOnYes()
        Dim key = Unique()
        ' An active receipt already uses this book with number 301, and the tool strip is set to
        ' the same pair.
        MakeReceipt(key, 301, 1)
        Dim main = Open(key, 301)
        Dim menus = {main.paymentMenu_4, main.paymentMenu_1_1}
        Dim forms = {GetType(frmPaymentTemplate), GetType(frmRegistration)}
        For i = 0 To 1
            Dialogs.Texts.Clear()
            ' Answering No is expected to show the duplicate question and then a check-again
            ' message, with no form opened; answering Yes opens the form.
            Dialogs.Answer(DialogResult.No)
            menus(i).PerformClick()
            Assert.AreEqual({"เลขที่ใบเสร็จและเล่มที่ใบเสร็จซ้ำ ต้องการดำเนินการต่อหรือไม่", "กรุณาตรวจสอบเลขที่ใบเสร็จและเล่มที่ใบเสร็จอีกครั้ง"}, Dialogs.Texts.ToArray())
            Assert.IsFalse(Application.OpenForms.Cast(Of Form)().Any(Function(f) f.GetType() Is forms(i)))
            Dialogs.Answer(DialogResult.Yes)
            menus(i).PerformClick()
            Assert.IsTrue(Application.OpenForms.Cast(Of Form)().Any(Function(f) f.GetType() Is forms(i)))
        Next
    End Sub

    <Test>
    Public Sub CancelledBookAndReceiptPairDoesNotWarn()
        Dim key = Unique()
        ' The same pair but with ACTIVE 0: a cancelled receipt is expected not to count as a
        ' duplicate.
        MakeReceipt(key, 311, 0)
        Dim main = Open(key, 311)
        main.paymentMenu_1_1.PerformClick()
        Assert.IsEmpty(Dialogs.Texts)
        Assert.IsTrue(ZalviVo.My.Forms.frmRegistration.Visible)
    End Sub
End Class

''' <summary>What the payment and receipt tests share: the stand-in printer's output and their own data.</summary>
Public MustInherit Class PaymentTestBase
    Inherits TestBase

    ''' <summary>What the stand-in printer wrote (standard output) during the test.</summary>
    Protected printed As StringWriter
    ''' <summary>
    ''' This holds the writer that was in place before the test, restored in TearDown.
    ''' </summary>
    Private stdout As TextWriter

    <SetUp>
    Public Sub CapturePrinter()
        ' Standard output is swapped for a fresh StringWriter before every test, so each test's
        ' printed text starts empty.
        stdout = Console.Out
        printed = New StringWriter()
        Console.SetOut(printed)
    End Sub

    <TearDown>
    Public Sub RestorePrinter()
        ' Restoring the saved writer sends later output back to where it went before the test.
        Console.SetOut(stdout)
    End Sub

    ''' <summary>A short text unique to this test: a book number and a name part.</summary>
    Protected Shared Function Unique() As String
        ' This gives "P" plus the first 9 hex digits of a new GUID, 10 characters in all.
        Return "P" & Guid.NewGuid().ToString("N").Substring(0, 9)
    End Function

    ''' <summary>
    ''' A campus-1 template of its own (master 0 or 1) with one item per default amount, in that order;
    ''' the first masterItems items are credit-priced (ITEM.MASTER 1).
    ''' </summary>
    Protected Shared Function MakeTemplate(key As String, master As Integer, masterItems As Integer, ParamArray amounts() As Decimal) As Integer
        ' Each template gets a category of its own, so its items never mix with other tests' data.
        Dim cat = CInt(Scalar("SELECT CATEGORY_ID_SEQ.NEXTVAL FROM DUAL"))
        Exec("INSERT INTO CATEGORY (ID, CAMPUS_ID, NAME) VALUES (:p0, 1, :p1)", cat, "หมวด" & key)
        Dim tid = CInt(Scalar("SELECT TEMPLATE_ID_SEQ.NEXTVAL FROM DUAL"))
        Exec("INSERT INTO TEMPLATE (ID, NAME, STATUS, MASTER, CAMPUS_ID) VALUES (:p0, :p1, 1, :p2, 1)", tid, "แบบ" & key, master)
        For i = 0 To amounts.Length - 1
            Dim item = CInt(Scalar("SELECT ITEM_ID_SEQ.NEXTVAL FROM DUAL"))
            ' Items with an index below masterItems get MASTER 1; for example, masterItems 1 with
            ' amounts (0, 500) makes the first item credit-priced and the second fixed.
            Exec("INSERT INTO ITEM (ID, CATEGORY_ID, NAME, DEFAULT_AMOUNT, MASTER) VALUES (:p0, :p1, :p2, :p3, :p4)", item, cat, "รายการ" & i & key, amounts(i), If(i < masterItems, 1, 0))
            ' DISP is the item's index, which is the order Amounts sorts by.
            Exec("INSERT INTO ITEM_TEMPLATE (ITEM_ID, TEMPLATE_ID, DISP) VALUES (:p0, :p1, :p2)", item, tid, i)
        Next
        Return tid
    End Function

    ''' <summary>A student (CUSTOMER TYPE 1, first name "ชื่อ" &amp; key) of a campus-1 major of its own; returns the customer ID.</summary>
    Protected Shared Function MakeStudent(key As String) As Integer
        ' A fresh number is drawn from the customer sequence and offset, so each call makes a new
        ' organisation row.
        Dim org = CInt(Scalar("SELECT CUSTOMER_ID_SEQ.NEXTVAL FROM DUAL")) + 800000000
        Exec("INSERT INTO ORGANIZE (ID, CAMPUS_ID, NAME) VALUES (:p0, 1, :p1)", org, "สาขา" & key)
        Dim id = CInt(Scalar("SELECT CUSTOMER_ID_SEQ.NEXTVAL FROM DUAL"))
        ' STUDENT_NO is the key itself, so a search for key finds this student.
        Exec("INSERT INTO CUSTOMER (ID, ORGANIZE_ID, TITLE, FNAME, LNAME, STUDENT_NO, TYPE) VALUES (:p0, :p1, 'นาย', :p2, 'สกุล', :p3, 1)", id, org, "ชื่อ" & key, key)
        Return id
    End Function

    ''' <summary>A stored outside payer (TYPE 3 under campus 1's outside organisation); returns the customer ID.</summary>
    Protected Shared Function MakeOutsider(key As String) As Integer
        Dim id = CInt(Scalar("SELECT CUSTOMER_ID_SEQ.NEXTVAL FROM DUAL"))
        ' DESC1 holds the key, which the payer form is expected to show as the code;
        ' StoredPayerWithoutCodeOrTitleLoadsWhenClicked clears it.
        Exec("INSERT INTO CUSTOMER (ID, ORGANIZE_ID, TITLE, FNAME, LNAME, DESC1, DESC2, TYPE) VALUES (:p0, 1999, 'นาง', :p1, 'สกุล', :p2, :p3, 3)", id, "ชื่อ" & key, key, "หน่วยงาน" & key)
        Return id
    End Function

    ''' <summary>A RECEIPT row, with ITEM_TEMPLATE_RECEIPT rows at the items' default amounts when a template is given.</summary>
    Protected Shared Function MakeReceipt(book As String, refNo As Integer, active As Integer, Optional tid As Integer = 0, Optional customer As Integer = 0, Optional author As Object = Nothing) As Integer
        Dim id = CInt(Scalar("SELECT RECEIPT_ID_SEQ.NEXTVAL FROM DUAL"))
        ' AMOUNT starts at 0; tid and customer default to 0, and author may be Nothing.
        Exec("INSERT INTO RECEIPT (ID, CUSTOMER_ID, BOOKNO, REFNO, ACTIVE, DATETIME, TEMPLATE_ID, AMOUNT, AUTHOR_ID) VALUES (:p0, :p1, :p2, :p3, :p4, SYSDATE, :p5, 0, :p6)", id, customer, book, refNo, active, tid, author)
        ' Every item of template tid is copied at its default amount.
        Exec("INSERT INTO ITEM_TEMPLATE_RECEIPT (RECEIPT_ID, ITEM_TEMPLATE_ITEM_ID, ITEM_TEMPLATE_TEMPLATE_ID, AMOUNT) SELECT :p0, IT.ITEM_ID, IT.TEMPLATE_ID, I.DEFAULT_AMOUNT FROM ITEM_TEMPLATE IT, ITEM I WHERE I.ID = IT.ITEM_ID AND IT.TEMPLATE_ID = :p1", id, tid)
        ' NVL makes the total 0 when no item rows were copied.
        Exec("UPDATE RECEIPT SET AMOUNT = (SELECT NVL(SUM(AMOUNT), 0) FROM ITEM_TEMPLATE_RECEIPT WHERE RECEIPT_ID = :p0) WHERE ID = :p1", id, id)
        Return id
    End Function

    ''' <summary>Logs in as admin and fills and saves the tool strip's book and receipt numbers.</summary>
    Protected Function Open(book As String, refNo As Integer) As frmMain
        ' Each call activates a semester named P before logging in as admin.
        ActiveSemester("P")
        Dim main = LoginAdmin()
        main.txtBookNo.Text = book
        main.txtRefNo.Text = refNo.ToString()
        ' Save puts the book and receipt numbers into config, as the main window tests check.
        main.ToolStripButton1.PerformClick()
        Return main
    End Function

    ''' <summary>Template payment menu, the template (0: the one the form shows), an outside payer "ชื่อ" &amp; key: the amounts form.</summary>
    Protected Shared Function ToTemplatePayment(main As frmMain, tid As Integer, key As String) As frmPaymentTemplate_2
        main.paymentMenu_4.PerformClick()
        ' tid 0 leaves the combo on what it shows, which after a payment is the template paid
        ' last; the value is set as Decimal to match the IDs the receipt query returns.
        If tid <> 0 Then ZalviVo.My.Forms.frmPaymentTemplate.cbTemplate.SelectedValue = CDec(tid)
        ZalviVo.My.Forms.frmPaymentTemplate.btnNext.PerformClick()
        Dim payer = ZalviVo.My.Forms.frmPaymentTemplate_1
        ' With the box ticked and the payer's fields typed, the first payment test expects a new
        ' TYPE 3 customer to be saved.
        payer.chkInDB.Checked = True
        payer.txtFNAME.Text = "ชื่อ" & key
        payer.txtLNAME.Text = "สกุล"
        payer.txtDesc2.Text = "หน่วยงาน" & key
        payer.txtDesc3.Text = "ที่อยู่"
        payer.btnNext.PerformClick()
        Return ZalviVo.My.Forms.frmPaymentTemplate_2
    End Function

    ''' <summary>Template payment menu, the template, a search for key: the payer form.</summary>
    Protected Shared Function SearchPayer(main As frmMain, tid As Integer, key As String) As frmPaymentTemplate_1
        main.paymentMenu_4.PerformClick()
        ' Unlike ToTemplatePayment, this always sets the template.
        ZalviVo.My.Forms.frmPaymentTemplate.cbTemplate.SelectedValue = CDec(tid)
        ZalviVo.My.Forms.frmPaymentTemplate.btnNext.PerformClick()
        Dim payer = ZalviVo.My.Forms.frmPaymentTemplate_1
        payer.txtKeyword.Text = key
        payer.btnSearch.PerformClick()
        Return payer
    End Function

    ''' <summary>Registration menu, the template, the student found by key: the credits form.</summary>
    Protected Shared Function ToRegistration(main As frmMain, tid As Integer, key As String) As frmRegistration_2
        main.paymentMenu_1_1.PerformClick()
        Dim find = ZalviVo.My.Forms.frmRegistration
        find.cbTemplate.SelectedValue = CDec(tid)
        find.txtKeyword.Text = key
        find.btnSearch.PerformClick()
        ' Setting CurrentCell on row 0 selects the first student found before Next.
        find.dgCustomer.CurrentCell = find.dgCustomer.Rows(0).Cells(1)
        find.btnNext.PerformClick()
        Return ZalviVo.My.Forms.frmRegistration_2
    End Function

    ''' <summary>Types a value into a grid cell as the cashier does: edit, then leave the cell.</summary>
    Protected Shared Sub Edit(grid As DataGridView, row As Integer, col As Integer, value As String)
        ' Selecting the cell, editing, then calling EndEdit commits the value the way leaving the
        ' cell does, so the grid's end-edit handling runs and, as the tests expect, rebuilds the
        ' total.
        grid.CurrentCell = grid.Rows(row).Cells(col)
        grid.BeginEdit(True)
        grid.EditingControl.Text = value
        grid.EndEdit()
    End Sub

    ''' <summary>A receipt's item amounts in the template's order.</summary>
    Protected Shared Function Amounts(receiptId As Object) As Decimal()
        ' The join on both item and template ID, ordered by DISP, returns the amounts in the order
        ' MakeTemplate was given them.
        Return Rows("SELECT R.AMOUNT FROM ITEM_TEMPLATE_RECEIPT R, ITEM_TEMPLATE IT WHERE R.ITEM_TEMPLATE_ITEM_ID = IT.ITEM_ID AND R.ITEM_TEMPLATE_TEMPLATE_ID = IT.TEMPLATE_ID AND R.RECEIPT_ID = :p0 ORDER BY IT.DISP", receiptId).Rows.Cast(Of DataRow).Select(Function(r) CDec(r(0))).ToArray()
    End Function
End Class
