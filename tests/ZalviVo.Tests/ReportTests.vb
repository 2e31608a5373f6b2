Imports System.IO
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms

''' <summary>Reports 1-12 from the Reports menu, each handing its parameters to its report;
''' the receipt layouts by campus; every frmMain menu item opening its form.</summary>
Public Class ReportTests
    Inherits TestBase

    ''' <summary>
    ''' Set afresh by LogInAsAdmin before each test, so every test starts from a new main window.
    ''' </summary>
    Private main As frmMain
    ''' <summary>
    ''' The first and last day of March, used as a fixed range that RunReport both sets and expects
    ''' back.
    ''' </summary>
    Private Shared ReadOnly March1 As New Date(2026, 3, 1)
    Private Shared ReadOnly March31 As New Date(2026, 3, 31)

    <SetUp>
    Public Sub LogInAsAdmin()
        ' A semester is made active before login, as in the other test classes.
        ActiveSemester("1")
        main = LoginAdmin()
    End Sub

    <Test>
    Public Sub DateReportsLoadTodayOnOpenThenThePickedDate()
        ' Each menu item maps to the report resource its form must load; all of these forms have a
        ' single date picker, dtSelectDate.
        Dim reports As New Dictionary(Of ToolStripMenuItem, String) From {
            {main.รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem, "rpt_InvoiceBy_BookNo_RefNo_Item.rpt"},
            {main.reportingMenu_3, "rptByTemplate.rpt"},
            {main.ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem, "rptInvoicePerDay.rpt"},
            {main.การยกเลกใบเสรจรบเงนToolStripMenuItem, "rptInvoiceCancel.rpt"},
            {main.ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem, "rptInvoiceCancelbyDateReceive.rpt"},
            {main.แยกตามรายชอผรบเงนToolStripMenuItem, "rptByAuthor.rpt"},
            {main.แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem, "rptByAuthor_Invoice.rpt"}}
        For Each r In reports
            Dim f = Opened(r.Key)
            Dim viewer = CType(f.Controls("CrystalReportViewer1"), CrystalReportViewer)
            ' Report casts the viewer's ReportSource, so this is whatever report the form loaded
            ' when it opened.
            Dim rpt = Report(viewer)
            Assert.AreEqual(r.Value, rpt.ResourceName)
            ' On opening, the form loads today's date with no user action, and campus 1 comes from
            ' config.
            Assert.AreEqual(Date.Today, CDate(rpt.Parameters("SelectDate")).Date, r.Value)
            Assert.AreEqual(1, rpt.Parameters("CAMPUS_ID"), r.Value)
            ' The first report must be disposed once the picker change loads a new one, or each
            ' date change would leave a report behind.
            Dim released = False
            AddHandler rpt.Disposed, Sub() released = True
            ' Changing the picker is enough to reload; no button is pressed.
            CType(f.Controls("dtSelectDate"), DateTimePicker).Value = March1
            Assert.AreEqual(March1, Report(viewer).Parameters("SelectDate"), r.Value)
            Assert.IsTrue(released, r.Value)
            ' A date years ahead checks that any picked date is passed through unchanged.
            CType(f.Controls("dtSelectDate"), DateTimePicker).Value = New Date(2028, 1, 2)
            Assert.AreEqual(New Date(2028, 1, 2), Report(viewer).Parameters("SelectDate"), r.Value)
            ' Closing the form keeps Opened's single-visible-child lookup valid for the next menu
            ' item.
            f.Close()
        Next
    End Sub

    <Test>
    Public Sub ByCategoryPassesTheTickedCategories()
        Dim tag = Unique()
        ' A third category, c, is made but left unticked, so the expected IDs prove only the
        ' ticked ones are passed.
        Dim a = NewCategory(tag & "a"), b = NewCategory(tag & "b")
        NewCategory(tag & "c")
        Dim f = Opened(Of frmByCategory_rpt)(main.reportingMenu_2)
        Tick(f.cbCategory, a, b)
        Dim p = RunReport(f.dtStartDate, f.dtEndDate, f.btnOK, f.CrystalReportViewer1, "rptByCategory.rpt")
        Assert.AreEqual({a, b}, p("CATEGORY_ID"))
    End Sub

    <Test>
    Public Sub ByCategoryStudentPassesTheTickedCategories()
        Dim tag = Unique()
        Dim a = NewCategory(tag & "a"), b = NewCategory(tag & "b")
        NewCategory(tag & "c")
        Dim f = Opened(Of frmByCategoryStudent_rpt)(main.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem)
        ' Tick walks the list in its own order, so naming b before a changes nothing; the expected
        ' {a, b} is the list's order.
        Tick(f.cbCategory, b, a)
        Dim p = RunReport(f.dtStartDate, f.dtEndDate, f.btnOK, f.CrystalReportViewer1, "rptByCategoryStudent.rpt")
        Assert.AreEqual({a, b}, p("CATEGORY_ID"))
    End Sub

    <Test>
    Public Sub ByItemPassesTheTickedItems()
        Dim tag = Unique()
        Dim cat = NewCategory(tag)
        Dim a = NewItem(cat, tag & "a"), b = NewItem(cat, tag & "b")
        NewItem(cat, tag & "c")
        Dim f = Opened(Of frmByItem_rpt)(main.reportingMenu_1)
        Tick(f.cbItem, a, b)
        Dim p = RunReport(f.dtStartDate, f.dtEndDate, f.btnOK, f.CrystalReportViewer1, "rptByItem.rpt")
        Assert.AreEqual({a, b}, p("ITEM_ID"))
    End Sub

    <Test>
    Public Sub ByCategoryItemPassesTheCategoryAndItsTickedItems()
        Dim tag = Unique()
        Dim cat = NewCategory(tag)
        Dim a = NewItem(cat, tag & "a"), b = NewItem(cat, tag & "b")
        NewItem(cat, tag & "c")
        Dim f = Opened(Of frmByCategoryItem_rpt)(main.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem)
        ' The items list only holds the items of the chosen category, so the category is picked by
        ' its ID before ticking.
        f.cbCategory.SelectedIndex = IndexOf(f.cbCategory.Items, cat)
        Tick(f.cbItem, a, b)
        Dim p = RunReport(f.dtStartDate, f.dtEndDate, f.btnOK, f.CrystalReportViewer1, "rptByCategoryItem.rpt")
        Assert.AreEqual({a, b}, p("ITEM_ID"))
        Assert.AreEqual(cat, p("CATEGORY_ID"))
    End Sub

    <Test>
    Public Sub ByCategoryItemTicksEveryItemOfAnotherCategoryWhileAllIsTicked()
        Dim tag = Unique()
        Dim first = NewCategory(tag & "a"), cat = NewCategory(tag & "b")
        NewItem(first, tag & "a")
        Dim a = NewItem(cat, tag & "ba"), b = NewItem(cat, tag & "bb")
        Dim f = Opened(Of frmByCategoryItem_rpt)(main.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem)
        ' The select-all box starts ticked; switching from the first category to cat must tick
        ' every item of cat, so both a and b are passed without calling Tick.
        Assert.IsTrue(f.chkSelect.Checked)
        f.cbCategory.SelectedIndex = IndexOf(f.cbCategory.Items, first)
        f.cbCategory.SelectedIndex = IndexOf(f.cbCategory.Items, cat)
        Dim p = RunReport(f.dtStartDate, f.dtEndDate, f.btnOK, f.CrystalReportViewer1, "rptByCategoryItem.rpt")
        Assert.AreEqual({a, b}, p("ITEM_ID"))
    End Sub

    <Test>
    Public Sub ByItemStudentPassesTheChosenItem()
        Dim tag = Unique()
        Dim cat = NewCategory(tag)
        NewItem(cat, tag & "a")
        Dim b = NewItem(cat, tag & "b")
        Dim f = Opened(Of frmByItemStudent_rpt)(main.รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem)
        ' This form takes a single item from a combo box, so ITEM_ID is one ID rather than an
        ' array.
        f.cbItem.SelectedIndex = IndexOf(f.cbItem.Items, b)
        Dim p = RunReport(f.dtStartDate, f.dtEndDate, f.btnOK, f.CrystalReportViewer1, "rptByItemStudent.rpt")
        Assert.AreEqual(b, p("ITEM_ID"))
    End Sub

    <Test>
    Public Sub SummaryForRegistrationPassesTheDatesAndCampus()
        Dim f = Opened(Of frmSummary_Invoice_for_Registration_rpt)(main.สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem)
        Dim p = RunReport(f.dtStartDate, f.dtEndDate, f.btnOK, f.CrystalReportViewer1, "rptSummary_Invoice_for_Registration.rpt")
        ' Only the dates and the campus are passed, in this order; any extra parameter fails the
        ' test.
        Assert.AreEqual({"StartDate", "EndDate", "CAMPUS_ID"}, p.Keys.ToArray())
    End Sub

    <Test>
    Public Sub StartDateAfterEndDateIsRefused()
        For Each menu In {main.reportingMenu_1, main.reportingMenu_2, main.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem,
                          main.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem,
                          main.รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem,
                          main.สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem}
            ' Cleared for each form, so the assertion below sees only the message of the current
            ' one.
            Dialogs.Texts.Clear()
            Dim f = Opened(menu)
            CType(f.Controls("dtStartDate"), DateTimePicker).Value = March31
            CType(f.Controls("dtEndDate"), DateTimePicker).Value = March1
            CType(f.Controls("btnOK"), Button).PerformClick()
            ' The form name is the failure message, showing which form let the reversed range
            ' through.
            Assert.AreEqual({"ตรวจสอบช่วงวันที่ไม่ถูกต้อง"}, Dialogs.Texts.ToArray(), f.Name)
            ' A refused range leaves the viewer with no report at all.
            Assert.IsNull(CType(f.Controls("CrystalReportViewer1"), CrystalReportViewer).ReportSource, f.Name)
            f.Close()
        Next
    End Sub

    <Test>
    Public Sub NothingTickedShowsNoReport()
        Dim tag = Unique()
        Dim cat = NewCategory(tag)
        NewItem(cat, tag)
        For Each menu In {main.reportingMenu_1, main.reportingMenu_2, main.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem,
                          main.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem}
            Dim f = Opened(menu)
            ' The category-item form lists items only after a category is chosen, so cat, which
            ' has one item, is selected first.
            Dim byCategoryItem = TryCast(f, frmByCategoryItem_rpt)
            If byCategoryItem IsNot Nothing Then byCategoryItem.cbCategory.SelectedIndex = IndexOf(byCategoryItem.cbCategory.Items, cat)
            ' Each of these forms holds one GroupBox with one CheckedListBox; Single throws if a
            ' form has more, so the lookup stays generic.
            Dim list = f.Controls.OfType(Of GroupBox)().Single().Controls.OfType(Of CheckedListBox)().Single()
            Assert.IsNotEmpty(list.Items, f.Name)
            ' Tick with no IDs unticks every row.
            Tick(list)
            CType(f.Controls("btnOK"), Button).PerformClick()
            Assert.IsNull(CType(f.Controls("CrystalReportViewer1"), CrystalReportViewer).ReportSource, f.Name)
            f.Close()
        Next
        ' An empty selection shows no report and no message on any of the four forms.
        Assert.IsEmpty(Dialogs.Texts)
    End Sub

    <Test>
    Public Sub ReceiptFormsUseTheCampusLayoutWithTheReceiptFromConfig()
        ' Indexed by campus minus one: campus 1 takes the plain layout names, campus 2 the _SR
        ' ones, and so on.
        Dim suffixes = {"", "_SR", "_KK", "_KS", "_SK"}
        ' Printing writes a "Report: name" line to the console, so the console is swapped for a
        ' StringWriter and restored in Finally.
        Dim stdout = Console.Out, printed As New StringWriter()
        Console.SetOut(printed)
        Try
            For campus = 1 To 5
                ' Campus 3, for example, gives book B3, receipt number 703 and receipt ID 903,
                ' which AssertReceipt expects back as the report's parameters.
                config.campus_id = campus
                config.BookNO = "B" & campus
                config.RefNo = 700 + campus
                config.ReceiptID = 900 + campus
                ' The closed form of the previous campus is disposed, so My.Forms hands out a new
                ' default instance that reads the current config.
                Dim detail = ZalviVo.My.Forms.frmInvoiceDetail_rpt
                detail.MdiParent = main
                detail.Show()
                ' The detail form shows its report and stays open until closed here.
                AssertReceipt(Report(detail.CrystalReportViewer1), "rptInvoiceDetail" & suffixes(campus - 1), campus)
                Assert.IsTrue(detail.Visible)
                detail.Close()
                Dim invoice = ZalviVo.My.Forms.frmInvoice_rpt
                Dim registration = ZalviVo.My.Forms.frmInvoiceRegistration_rpt
                For Each f As Form In {invoice, registration}
                    ' The watch is set before Show, because the report is handed to the viewer
                    ' while the form is showing.
                    Dim released = WatchRelease(CType(f.Controls("CrystalReportViewer1"), CrystalReportViewer))
                    f.MdiParent = main
                    f.Show()
                    Application.DoEvents()
                    ' The invoice forms print and close on their own once the message loop runs,
                    ' and must dispose their report as they do.
                    Assert.IsTrue(f.IsDisposed, f.Name)
                    Assert.IsTrue(released(), f.Name)
                Next
                AssertReceipt(Report(invoice.CrystalReportViewer1), "rptInvoice" & suffixes(campus - 1), campus)
                AssertReceipt(Report(registration.CrystalReportViewer1), "rptInvoiceRegistration" & suffixes(campus - 1), campus)
                ' The captured console text must name the campus layout of each printed receipt.
                StringAssert.Contains("Report: rptInvoice" & suffixes(campus - 1) & ".rpt", printed.ToString())
                StringAssert.Contains("Report: rptInvoiceRegistration" & suffixes(campus - 1) & ".rpt", printed.ToString())
            Next
        Finally
            Console.SetOut(stdout)
            ' Later tests expect CAMPUS_ID 1, so the campus is reset even when an assertion above
            ' fails.
            config.campus_id = 1
        End Try
    End Sub

    <Test>
    Public Sub EveryMenuItemOpensItsFormAsMdiChild()
        main.txtBookNo.Text = Unique()
        main.txtRefNo.Text = "1"
        ' Nothing marks an item that must open no visible child; every other item must open
        ' exactly one form of the listed type.
        Dim forms As New Dictionary(Of ToolStripItem, Type) From {
            {main.settingMenu_1, GetType(frmSemester)}, {main.settingMenu_2, GetType(frmCategory)},
            {main.settingMenu_3, GetType(frmItem)}, {main.settingMenu_4, GetType(frmTemplate)},
            {main.settingMenu_7, GetType(frmItemTemplate)}, {main.settingMenu_5, GetType(frmItemTemplateOrder)},
            {main.ขอมลผใชงานToolStripMenuItem, GetType(frmUseraccountUniv)}, {main.settingMenu_6, Nothing},
            {main.ขอมลสาขาวชาToolStripMenuItem, GetType(frmOrganize)}, {main.studentAutoToolStripMenuItem, GetType(frmLoadStudent)},
            {main.เพมรายบคคลToolStripMenuItem, GetType(frmInsertStudent)}, {main.humanToolStripMenuItem, GetType(frmLoadEmployee)},
            {main.paymentMenu_1_1, GetType(frmRegistration)}, {main.paymentMenu_1_2, Nothing},
            {main.paymentMenu_2_1, Nothing}, {main.paymentMenu_3, Nothing}, {main.paymentMenu_4, GetType(frmPaymentTemplate)},
            {main.รายงานสรปใบเสรจแยกตามรายการรายไดToolStripMenuItem, GetType(frmInvoiceBy_BookNo_RefNo_Item_rpt)},
            {main.สรปการรบชำระเงนเฉพาะคาลงทะเบยนแยกตามสาขาวชาToolStripMenuItem, GetType(frmSummary_Invoice_for_Registration_rpt)},
            {main.reportingMenu_1, GetType(frmByItem_rpt)}, {main.reportingMenu_2, GetType(frmByCategory_rpt)},
            {main.reportingMenu_3, GetType(frmByTemplate_rpt)},
            {main.ใบเสรจรบเงนทงหมดแยกตามวนทToolStripMenuItem, GetType(frmInvoicePerDay_rpt)},
            {main.การยกเลกใบเสรจรบเงนToolStripMenuItem, GetType(frmInvoiceCancel_rpt)},
            {main.ใบเสรจรบเงนสถานะยกเลกแยกตามวนทรบชำระเงนToolStripMenuItem, GetType(frmInvoiceCancelbyReceive_rpt)},
            {main.แยกตามรายชอผรบเงนToolStripMenuItem, GetType(frmByAuthor_rpt)},
            {main.แยกตามรายชอผรบเงนพรอมจำนวนเงนToolStripMenuItem, GetType(frmByAuthor_Invoice_rpt)},
            {main.รายงานสรปการรบชำระเงนของนกศกษาแยกตามรายการรายรบToolStripMenuItem, GetType(frmByItemStudent_rpt)},
            {main.รายงานรายไดจากนกศกษาจำแนกตามประเภทรายไดToolStripMenuItem, GetType(frmByCategoryStudent_rpt)},
            {main.สรปการรบชำระเงนแยกตามประเภทคาใชจายบญชยอยToolStripMenuItem, GetType(frmByCategoryItem_rpt)},
            {main.คนหาใบเสรจToolStripMenuItem, GetType(frmInvoiceSearch)}, {main.AboutToolStripMenuItem1, GetType(frmSplashScreen)},
            {main.exitMenu, Nothing}, {main.tslblSemester, GetType(frmSemesterTemp)}, {main.ToolStripButton2, GetType(frmChangePassword)}}
        ' Every leaf of the menu strip must be listed, so a new menu item fails here until it is
        ' added; the toolbar items make the list a superset rather than an equal set.
        CollectionAssert.IsSubsetOf(Leaves(main.MenuStrip.Items), forms.Keys)
        ' frmInsertStudent opens only on a campus that has a major.
        Exec("DELETE FROM ORGANIZE WHERE ID = 7501")
        ' The delete before the insert lets the test run again after an interrupted run left the
        ' row behind; it is removed again at the end.
        Exec("INSERT INTO ORGANIZE (ID, PARENT_ID, CAMPUS_ID, NAME, ORG_TYPE) VALUES (7501, 1, 1, 'สาขาวิชาเมนู', 11)")
        For Each entry In forms
            ' Exit closes the main window, so it is clicked last, after the loop.
            If entry.Key Is main.exitMenu Then Continue For
            entry.Key.PerformClick()
            Application.DoEvents()
            ' Only visible children count, since closed forms may still be listed.
            Dim opened = main.MdiChildren.Where(Function(c) c.Visible).ToList()
            If entry.Value Is Nothing Then
                Assert.IsEmpty(opened, entry.Key.Text)
            Else
                ' Closing the child leaves none open for the next item's check.
                Assert.AreEqual({entry.Value}, opened.Select(Function(c) c.GetType()).ToArray(), entry.Key.Text)
                opened(0).Close()
            End If
        Next
        Assert.IsEmpty(Dialogs.Texts)
        ' Exit must dispose the main window itself.
        main.exitMenu.PerformClick()
        Assert.IsTrue(main.IsDisposed)
        Exec("DELETE FROM ORGANIZE WHERE ID = 7501")
    End Sub

    ' ---- helpers ----

    Private Shared Function Unique() As String
        ' The tick count as text has about eighteen digits; dropping the first eight leaves the
        ' fast-changing tail, e.g. 638812345678901234 gives R5678901234.
        Return "R" & DateTime.Now.Ticks.ToString().Substring(8)
    End Function

    ''' <summary>Clicks the menu item and returns the form it opened inside the main window.</summary>
    Private Function Opened(menu As ToolStripItem) As Form
        menu.PerformClick()
        Application.DoEvents()
        ' Single throws when no form or more than one is visible, which is why every test closes
        ' each form it opens.
        Return main.MdiChildren.Single(Function(c) c.Visible)
    End Function

    Private Function Opened(Of T As Form)(menu As ToolStripItem) As T
        Return CType(Opened(menu), T)
    End Function

    Private Shared Function Report(viewer As CrystalReportViewer) As ReportClass
        Return CType(viewer.ReportSource, ReportClass)
    End Function

    ''' <summary>True, when asked, once a report that the viewer was handed has been disposed.</summary>
    Private Shared Function WatchRelease(viewer As CrystalReportViewer) As Func(Of Boolean)
        Dim released = False
        ' Each time the text of the viewer's first child control changes and a report is set, that
        ' report's Disposed event is hooked to raise the flag.
        AddHandler viewer.Controls(0).TextChanged, Sub() If viewer.ReportSource IsNot Nothing Then AddHandler CType(viewer.ReportSource, ReportDocument).Disposed, Sub() released = True
        Return Function() released
    End Function

    Private Shared Function IndexOf(items As IList, id As Integer) As Integer
        ' The lists are bound to DataRowViews with an ID column; an ID not shown gives -1, which
        ' clears the selection when assigned.
        Return items.Cast(Of DataRowView)().ToList().FindIndex(Function(r) CInt(r("ID")) = id)
    End Function

    ''' <summary>Ticks exactly the rows with these IDs.</summary>
    Private Shared Sub Tick(list As CheckedListBox, ParamArray ids() As Integer)
        For i = 0 To list.Items.Count - 1
            ' Every row is set, ticked or not, so rows ticked earlier, such as by select-all, are
            ' cleared unless listed.
            list.SetItemChecked(i, ids.Contains(CInt(CType(list.Items(i), DataRowView)("ID"))))
        Next
    End Sub

    ''' <summary>Picks 1 to 31 March, presses OK and checks the report, dates and campus it got.</summary>
    Private Shared Function RunReport(start As DateTimePicker, [end] As DateTimePicker, ok As Button, viewer As CrystalReportViewer, resource As String) As IReadOnlyDictionary(Of String, Object)
        start.Value = March1
        [end].Value = March31
        ok.PerformClick()
        ' Pressing OK must have loaded a report; the cast fails if ReportSource is still Nothing.
        Dim rpt = Report(viewer)
        Assert.AreEqual(resource, rpt.ResourceName)
        Assert.AreEqual(March1, rpt.Parameters("StartDate"))
        Assert.AreEqual(March31, rpt.Parameters("EndDate"))
        Assert.AreEqual(1, rpt.Parameters("CAMPUS_ID"))
        ' The full parameter set is returned so each test can check its own list or item
        ' parameter.
        Return rpt.Parameters
    End Function

    Private Shared Sub AssertReceipt(rpt As ReportClass, layout As String, campus As Integer)
        Assert.AreEqual(layout & ".rpt", rpt.ResourceName)
        ' Both the names and their order are fixed: book number, receipt number, receipt ID.
        Assert.AreEqual({"BOOKNO", "REFNO", "ReceiptID"}, rpt.Parameters.Keys.ToArray(), layout)
        Assert.AreEqual({"B" & campus, 700 + campus, 900 + campus}, rpt.Parameters.Values.ToArray(), layout)
    End Sub

    Private Shared Function Leaves(items As ToolStripItemCollection) As List(Of ToolStripItem)
        Dim result As New List(Of ToolStripItem)
        For Each i As ToolStripItem In items
            Dim m = TryCast(i, ToolStripMenuItem)
            ' Items with a drop-down are replaced by their leaves, so a menu holding Exit
            ' contributes exitMenu, not the menu itself.
            If m IsNot Nothing AndAlso m.DropDownItems.Count > 0 Then result.AddRange(Leaves(m.DropDownItems)) Else result.Add(i)
        Next
        Return result
    End Function
End Class
