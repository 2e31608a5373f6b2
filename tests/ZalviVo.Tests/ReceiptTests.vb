Imports CrystalDecisions.CrystalReports.Engine

''' <summary>Receipts in frmInvoiceSearch: search, items, cancel, reprint the detail, continuous print.</summary>
Public Class ReceiptTests
    Inherits PaymentTestBase

    <Test>
    Public Sub SearchShowsItemsPrintsAndCancelsWithReason()
        ' key serves as the book number and as the tag of the template and student, and the search
        ' by book number expects exactly one row back.
        Dim key = Unique()
        ' The template carries two amounts, 120 and 80, which must come back in that order as the
        ' item rows checked below; the 7 reappears as the REFNO parameter.
        Dim rid = MakeReceipt(key, 7, 1, MakeTemplate(key, 0, 0, 120D, 80D), MakeStudent(key))
        Dim search = Searched(AdminMain(), key, "", "")
        Assert.AreEqual(1, search.dgReceipt.Rows.Count)
        ' Clicking a cell of the first receipt row is what fills dgItem, whose column 1 holds each
        ' item's amount.
        ClickCell(search.dgReceipt, 0, 1)
        Assert.AreEqual({120D, 80D}, search.dgItem.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDec(r.Cells(1).Value)).ToArray())

        search.btnPrintInvoice.PerformClick()
        ' DoEvents lets the continuous print finish before the captured printer output is read.
        Application.DoEvents()
        StringAssert.Contains("Report: rptInvoice.rpt", printed.ToString())
        StringAssert.Contains("ReceiptID = " & rid, printed.ToString())
        search.btnPrint.PerformClick()
        ' The detail form is the My.Forms default instance, so its viewer holds the report that
        ' btnPrint handed it.
        Dim detail = CType(ZalviVo.My.Forms.frmInvoiceDetail_rpt.CrystalReportViewer1.ReportSource, ReportDocument)
        Assert.AreEqual({key, "7", rid.ToString()}, {detail.Parameters("BOOKNO"), detail.Parameters("REFNO").ToString(), detail.Parameters("ReceiptID").ToString()})

        ' The replies are a Yes to the confirmation and then the reason text that must end up in
        ' CANCEL_DETAIL.
        Dialogs.Answer(DialogResult.Yes, "ชำรุด " & key)
        search.btnCancel.PerformClick()
        Dim row = Rows("SELECT ACTIVE, CANCEL_DETAIL, AUTHOR_CANCEL, DATE_CANCEL FROM RECEIPT WHERE ID = :p0", rid).Rows(0)
        ' Numeric columns come back as Decimal, so ACTIVE is compared with 0D and the logged-in
        ' author's ID is converted with CDec.
        Assert.AreEqual({0D, "ชำรุด " & key, CDec(config.Author_ID)}, {row(0), row(1), row(2)})
        Assert.IsFalse(IsDBNull(row(3)))
        ' The cleared grids leave no row to print or cancel until a new search and click.
        Dim shown = Dialogs.Texts.Count
        ' With nothing selected, none of the three buttons may show a dialog, so the count of
        ' shown texts must stay the same.
        search.btnCancel.PerformClick()
        search.btnPrint.PerformClick()
        search.btnPrintInvoice.PerformClick()
        Assert.AreEqual(shown, Dialogs.Texts.Count)
    End Sub

    <Test>
    Public Sub SearchFindsByReceiptNumberAndByName()
        Dim key = Unique()
        ' Random.Next excludes its upper bound, so refNo always has nine digits; another receipt
        ' may share it, hence Contains rather than an exact list.
        Dim refNo = New Random().Next(100000000, 999999999)
        Dim rid = MakeReceipt(key, refNo, 1, MakeTemplate(key, 0, 0, 10D), MakeStudent(key))
        Dim main = AdminMain()
        Assert.Contains(CDec(rid), Ids(Searched(main, "", refNo.ToString(), "")))
        ' A name search on the fixed prefix plus key must return this receipt alone.
        Assert.AreEqual({CDec(rid)}, Ids(Searched(main, "", "", "ชื่อ" & key)))
    End Sub

    <Test>
    Public Sub CashierSeesOnlyTheReceiptsTheyIssued()
        Dim key = Unique()
        ' Exec returns the number of rows changed; when no cashier row exists, Account creates
        ' one, otherwise the existing account is reset to role 1 on campus 1.
        If Exec("UPDATE USERNAME SET ROLE_ID = 1, STATUS = 1, ACCOUNT = 1, CAMPUS_ID = 1 WHERE USERNAME = :p0", Fixture.Cashier) = 0 Then Account(Fixture.Cashier, 1, 1)
        Dim cashier = CInt(Scalar("SELECT ID FROM USERNAME WHERE USERNAME = :p0", Fixture.Cashier))
        Dim admin = CInt(Scalar("SELECT ID FROM USERNAME WHERE USERNAME = 'admin'"))
        Dim tid = MakeTemplate(key, 0, 0, 10D)
        Dim student = MakeStudent(key)
        ' Both receipts share one student, so a name search could match both; only the receipt
        ' whose author is the cashier may come back.
        Dim own = MakeReceipt(key & "A", 1, 1, tid, student, cashier)
        MakeReceipt(key & "B", 2, 1, tid, student, admin)
        Try
            ActiveSemester("R")
            Dim main = Login(Fixture.Cashier, Fixture.CashierPassword)
            Assert.AreEqual({CDec(own)}, Ids(Searched(main, "", "", "ชื่อ" & key)))
        Finally
            ' Leaves no receipt tied to the shared cashier account, which other tests delete and remake.
            Exec("UPDATE RECEIPT SET AUTHOR_ID = NULL WHERE ID = :p0", own)
        End Try
    End Sub

    <Test>
    Public Sub CancelAsksToConfirmAndForAReason()
        Dim key = Unique()
        Dim rid = MakeReceipt(key, 8, 1, MakeTemplate(key, 0, 0, 10D), MakeStudent(key))
        Dim search = Searched(AdminMain(), key, "", "")
        ClickCell(search.dgReceipt, 0, 1)
        ' First round: the confirmation is refused, so the receipt stays active.
        Dialogs.Answer(DialogResult.No)
        search.btnCancel.PerformClick()
        Assert.AreEqual(1D, Scalar("SELECT ACTIVE FROM RECEIPT WHERE ID = :p0", rid))

        ' Second round: Yes, an empty reason, then No to the prompt that follows; still nothing is
        ' cancelled.
        Dialogs.Answer(DialogResult.Yes, "", DialogResult.No)
        search.btnCancel.PerformClick()
        Assert.AreEqual(1D, Scalar("SELECT ACTIVE FROM RECEIPT WHERE ID = :p0", rid))

        ' Third round: a whitespace-only reason leads to another prompt, which gets Yes, and only
        ' the reason typed after it is stored.
        Dialogs.Answer(DialogResult.Yes, "  ", DialogResult.Yes, "ออกผิด")
        search.btnCancel.PerformClick()
        Assert.AreEqual({0D, "ออกผิด"}, Rows("SELECT ACTIVE, CANCEL_DETAIL FROM RECEIPT WHERE ID = :p0", rid).Rows(0).ItemArray)
    End Sub

    <Test>
    Public Sub CancelledReceiptIsNeitherCancelledAgainNorPrintedContinuously()
        Dim key = Unique()
        ' The third argument is 0 here, against 1 elsewhere, so the receipt starts out cancelled;
        ' the stored reason lets the test see it is not overwritten.
        Dim rid = MakeReceipt(key, 9, 0, MakeTemplate(key, 0, 0, 10D), MakeStudent(key))
        Exec("UPDATE RECEIPT SET CANCEL_DETAIL = 'เดิม' WHERE ID = :p0", rid)
        Dim search = Searched(AdminMain(), key, "", "")
        ClickCell(search.dgReceipt, 0, 1)
        search.btnCancel.PerformClick()
        search.btnPrintInvoice.PerformClick()
        Application.DoEvents()
        ' Exactly two messages are expected, in button order: one from the cancel and one from the
        ' continuous print.
        Assert.AreEqual({"ใบเสร็จนี้มีสถานะยกเลิกอยู่แล้ว", "ใบเสร็จนี้มีสถานะยกเลิก จึงไม่สามารถพิมพ์บนใบเสร็จแบบต่อเนื่องได้"}, Dialogs.Texts.ToArray())
        Assert.AreEqual("เดิม", Scalar("SELECT CANCEL_DETAIL FROM RECEIPT WHERE ID = :p0", rid))
        Assert.AreEqual("", printed.ToString())
    End Sub

    <Test>
    Public Sub RegistrationReceiptPrintsOnTheRegistrationLayout()
        Dim key = Unique()
        ' Template flags 1, 1 instead of 0, 0 make the continuous print use rptInvoiceRegistration
        ' rather than rptInvoice.
        Dim rid = MakeReceipt(key, 10, 1, MakeTemplate(key, 1, 1, 10D), MakeStudent(key))
        Dim search = Searched(AdminMain(), key, "", "")
        ClickCell(search.dgReceipt, 0, 1)
        search.btnPrintInvoice.PerformClick()
        Application.DoEvents()
        StringAssert.Contains("Report: rptInvoiceRegistration.rpt", printed.ToString())
        StringAssert.Contains("ReceiptID = " & rid, printed.ToString())
    End Sub

    ''' <summary>Logs in as admin with a semester open.</summary>
    Private Function AdminMain() As frmMain
        ' A semester is made active before logging in as admin.
        ActiveSemester("R")
        Return LoginAdmin()
    End Function

    ''' <summary>Opens Receipts from the main menu and searches by book number, receipt number and name.</summary>
    Private Shared Function Searched(main As frmMain, book As String, refNo As String, name As String) As frmInvoiceSearch
        main.คนหาใบเสรจToolStripMenuItem.PerformClick()
        ' My.Forms returns the default instance, the same one the menu item opened.
        Dim search = ZalviVo.My.Forms.frmInvoiceSearch
        search.txtBookNo.Text = book
        search.txtRefNo.Text = refNo
        search.txtName.Text = name
        ' All three boxes are set on every call, so text from an earlier search on the same
        ' default instance never lingers.
        search.btnSearch.PerformClick()
        Return search
    End Function

    ''' <summary>The receipt IDs the search grid shows.</summary>
    Private Shared Function Ids(search As frmInvoiceSearch) As Decimal()
        ' Column 11 of dgReceipt holds the receipt ID, converted to Decimal to match the IDs the
        ' tests compare with.
        Return search.dgReceipt.Rows.Cast(Of DataGridViewRow).Select(Function(r) CDec(r.Cells(11).Value)).ToArray()
    End Function
End Class
