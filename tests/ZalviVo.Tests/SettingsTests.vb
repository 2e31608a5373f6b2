Imports System.Reflection

''' <summary>The settings forms, opened from frmMain's Settings menu as an admin.</summary>
Public Class SettingsTests
    Inherits TestBase

    ''' <summary>
    ''' These are the exact messages expected after an insert, an edit, a delete and a refused
    ''' delete, compared with Dialogs.Texts.
    ''' </summary>
    Private Const Saved As String = "บันทึกข้อมูลเรียบร้อย"
    Private Const Edited As String = "แก้ไขข้อมูลเรียบร้อย"
    Private Const Deleted As String = "ลบข้อมูลเรียบร้อย"
    Private Const InUse As String = "ไม่สามารถลบข้อมูลได้เนื่องจากข้อมูลถูกนำไปใช้งานแล้ว"

    ''' <summary>A value no other test or developer uses.</summary>
    Private Shared Function Unique(prefix As String) As String
        ' The N format gives 32 hex digits with no hyphens; twelve of them after the prefix, e.g.
        ' cat plus 12 hex digits, keep names short yet not shared.
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    ''' <summary>Logs in as admin and clicks the Settings menu item.</summary>
    Private Function Open(item As Func(Of frmMain, ToolStripMenuItem)) As frmMain
        ActiveSemester("1")
        Dim main = LoginAdmin()
        ' The caller picks the menu item from the new main window, so one helper opens any
        ' settings form.
        item(main).PerformClick()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Makes the row whose cell in column holds text current and clicks it, as a user does.</summary>
    Private Shared Sub ClickRow(grid As DataGridView, column As Integer, text As String)
        ' First throws if no row holds the text; Convert.ToString turns an empty cell into an
        ' empty string instead of failing.
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(column).Value) = text)
        ' The row is clicked in column 0 whatever column was searched, so the form's click handler
        ' loads that row.
        ClickCell(grid, row.Index, 0)
    End Sub

    Private Shared Function Column(grid As DataGridView, index As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells(index).Value)).ToArray()
    End Function

    Private Shared Sub Pick(combo As ComboBox, text As String)
        ' FindStringExact returns -1 when the text is absent, and the assertion then names the
        ' missing text.
        combo.SelectedIndex = combo.FindStringExact(text)
        Assert.AreNotEqual(-1, combo.SelectedIndex, text)
    End Sub

    Private Shared Function NewTemplate(name As String, Optional campus As Integer = 1) As Integer
        ' New templates are active and not master; the ID is read back by name, so the name must
        ' be unique.
        Exec("INSERT INTO TEMPLATE (ID, NAME, STATUS, MASTER, CAMPUS_ID) VALUES (TEMPLATE_ID_SEQ.NEXTVAL, :p0, 1, 0, :p1)", name, campus)
        Return CInt(Scalar("SELECT ID FROM TEMPLATE WHERE NAME = :p0", name))
    End Function

    ' ---- frmCategory ----

    <Test>
    Public Sub CategoryAddRenameDelete()
        Dim name = Unique("cat")
        Open(Function(m) m.settingMenu_2)
        Dim form = ZalviVo.My.Forms.frmCategory
        form.txtCategoryNew.Text = name
        form.btnInsert.PerformClick()
        ' A category added by the admin is expected on campus 1.
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM CATEGORY WHERE NAME = :p0 AND CAMPUS_ID = 1", name)))

        ' SubItems(1) holds the name; selecting the item is what makes it the target of edit and
        ' delete.
        form.lvCategory.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = name).Selected = True
        form.txtCategoryEdit.Text = name & "x"
        form.btnEdit.PerformClick()
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM CATEGORY WHERE NAME = :p0", name & "x")))

        form.lvCategory.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = name & "x").Selected = True
        form.btnDelete.PerformClick()
        ' LIKE on the original name plus % covers both the old and the renamed row.
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM CATEGORY WHERE NAME LIKE :p0", name & "%")))
        ' The rename is expected to show the same message as the insert.
        Assert.AreEqual({Saved, Saved, Deleted}, Dialogs.Texts.ToArray())
    End Sub

    <Test>
    Public Sub CategoryThatItemsUseIsNotDeleted()
        Dim name = Unique("cat")
        ' One item in the category is enough to block its deletion.
        NewItem(NewCategory(name), Unique("item"))
        Open(Function(m) m.settingMenu_2)
        Dim form = ZalviVo.My.Forms.frmCategory
        form.lvCategory.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = name).Selected = True
        form.btnDelete.PerformClick()
        Assert.AreEqual({InUse}, Dialogs.Texts.ToArray())
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM CATEGORY WHERE NAME = :p0", name)))
    End Sub

    ' ---- frmItem ----

    <Test>
    Public Sub ItemAddEditDelete()
        Dim category = Unique("cat")
        Dim categoryId = NewCategory(category)
        Dim general = Unique("item")
        Dim credit = Unique("item")
        Open(Function(m) m.settingMenu_3)
        Dim form = ZalviVo.My.Forms.frmItem
        Pick(form.cbCategoryNew, category)
        form.txtItemNew.Text = general
        ' 1500.50 is stored as 1500.5, checked below.
        form.txtAmountNew.Text = "1500.50"
        form.btnInsert.PerformClick()
        Pick(form.cbCategoryNew, category)
        form.txtItemNew.Text = credit
        form.txtAmountNew.Text = "300"
        ' Index 1 of the master combo stores MASTER 1, as the third assertion shows.
        form.cbMasterNew.SelectedIndex = 1
        form.btnInsert.PerformClick()
        ' Sorting by amount puts the 300 item first, then the 1500.50 one.
        Dim items = Rows("SELECT NAME, DEFAULT_AMOUNT, MASTER FROM ITEM WHERE CATEGORY_ID = :p0 ORDER BY DEFAULT_AMOUNT", categoryId)
        Assert.AreEqual({credit, general}, items.Rows.Cast(Of DataRow)().Select(Function(r) r("NAME").ToString()).ToArray())
        Assert.AreEqual({300D, 1500.5D}, items.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("DEFAULT_AMOUNT"))).ToArray())
        Assert.AreEqual({1, 0}, items.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("MASTER"))).ToArray())
        ' The grid lists items by name, unlike the query above.
        Assert.AreEqual({credit, general}.OrderBy(Function(s) s).ToArray(), Column(form.dgItem, 0))

        ClickRow(form.dgItem, 0, general)
        ' Clicking an item must also show its category in the edit combo.
        Assert.AreEqual(category, form.cbCategoryEdit.Text)
        form.txtItemEdit.Text = general & "x"
        form.txtAmountEdit.Text = "20"
        form.btnEdit.PerformClick()
        ' MASTER = 0 in the query checks that editing keeps the item a non-master one.
        Assert.AreEqual(20D, CDec(Scalar("SELECT DEFAULT_AMOUNT FROM ITEM WHERE NAME = :p0 AND CATEGORY_ID = :p1 AND MASTER = 0", general & "x", categoryId)))

        ClickRow(form.dgItem, 0, general & "x")
        form.btnDelete.PerformClick()
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM ITEM WHERE NAME LIKE :p0", general & "%")))
        Assert.AreEqual({Saved, Saved, Edited, Deleted}, Dialogs.Texts.ToArray())
    End Sub

    <Test>
    Public Sub CreditHourItemIsNotDeleted()
        Dim category = Unique("cat")
        Dim item = Unique("item")
        ' The third argument 1 makes the item a master one, which the form refuses to delete.
        NewItem(NewCategory(category), item, 1)
        Open(Function(m) m.settingMenu_3)
        Dim form = ZalviVo.My.Forms.frmItem
        Pick(form.cbCategory, category)
        ClickRow(form.dgItem, 0, item)
        form.btnDelete.PerformClick()
        Assert.AreEqual({"รายการนี้เป็นรายการหลักไม่สามารถลบหรือแก้ไขได้"}, Dialogs.Texts.ToArray())
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM ITEM WHERE NAME = :p0", item)))
    End Sub

    <Test>
    Public Sub DeleteChecksTheClickedItemAfterTheGridChanges()
        Dim master = Unique("cat"), general = Unique("cat"), empty = Unique("cat")
        Dim item = Unique("item")
        NewItem(NewCategory(master), item, 1)
        NewItem(NewCategory(general), Unique("item"))
        NewCategory(empty)
        Open(Function(m) m.settingMenu_3)
        Dim form = ZalviVo.My.Forms.frmItem
        ' In each round the master item is clicked, then the filter moves to another category, one
        ' with an item and one empty; delete must still refuse the item that was clicked.
        For Each other In {general, empty}
            Pick(form.cbCategory, master)
            ClickRow(form.dgItem, 0, item)
            Pick(form.cbCategory, other)
            form.btnDelete.PerformClick()
        Next
        Assert.AreEqual({"รายการนี้เป็นรายการหลักไม่สามารถลบหรือแก้ไขได้", "รายการนี้เป็นรายการหลักไม่สามารถลบหรือแก้ไขได้"}, Dialogs.Texts.ToArray())
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM ITEM WHERE NAME = :p0", item)))
    End Sub

    <Test>
    Public Sub InsertEndsTheEditOfTheClickedItem()
        Dim category = Unique("cat")
        Dim item = Unique("item")
        NewItem(NewCategory(category), item)
        Open(Function(m) m.settingMenu_3)
        Dim form = ZalviVo.My.Forms.frmItem
        Pick(form.cbCategory, category)
        ClickRow(form.dgItem, 0, item)
        Pick(form.cbCategoryNew, category)
        form.txtItemNew.Text = Unique("item")
        form.txtAmountNew.Text = "50"
        ' After the insert, btnEdit must do nothing: only the insert's message appears and the
        ' clicked item keeps its amount.
        form.btnInsert.PerformClick()
        form.btnEdit.PerformClick()
        Assert.AreEqual({Saved}, Dialogs.Texts.ToArray())
        ' 100 is the amount the clicked item is expected to still hold, untouched by the edit
        ' click.
        Assert.AreEqual(100D, CDec(Scalar("SELECT DEFAULT_AMOUNT FROM ITEM WHERE NAME = :p0", item)))
    End Sub

    <Test>
    Public Sub NonNumericAmountIsFlaggedAndNotSaved()
        Dim category = Unique("cat")
        NewCategory(category)
        Dim item = Unique("item")
        Open(Function(m) m.settingMenu_3)
        Dim form = ZalviVo.My.Forms.frmItem
        Pick(form.cbCategoryNew, category)
        form.txtItemNew.Text = item
        form.txtAmountNew.Text = "12a"
        ' ValidateChildren runs the amount box's validation as leaving the box would, which shows
        ' the first message.
        form.ValidateChildren()
        Assert.AreEqual({"จำนวนเงินต้องเป็นตัวเลขเท่านั้น"}, Dialogs.Texts.ToArray())
        form.btnInsert.PerformClick()
        ' The insert adds a second message and writes no row.
        Assert.AreEqual(2, Dialogs.Texts.Count)
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM ITEM WHERE NAME = :p0", item)))
    End Sub

    ' ---- frmItemTemplate ----

    <Test>
    Public Sub ItemTemplatePutInAndTakeOut()
        Dim category = Unique("cat")
        Dim categoryId = NewCategory(category)
        ' The a and b prefixes fix the grid order, so a always lists before b.
        Dim a = "a" & Unique("item")
        Dim b = "b" & Unique("item")
        Dim itemA = NewItem(categoryId, a)
        NewItem(categoryId, b)
        Dim template = Unique("tpl")
        Dim templateId = NewTemplate(template)
        Open(Function(m) m.settingMenu_7)
        Dim form = ZalviVo.My.Forms.frmItemTemplate
        Pick(form.cbTemplate, template)
        Pick(form.cbCategory, category)
        Assert.AreEqual({a, b}, Column(form.dgItem, 0))

        ClickRow(form.dgItem, 0, a)
        form.btnInsert.PerformClick()
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM ITEM_TEMPLATE WHERE ITEM_ID = :p0 AND TEMPLATE_ID = :p1", itemA, templateId)))
        ' Putting a into the template moves it from the available grid to the template grid.
        Assert.AreEqual({b}, Column(form.dgItem, 0))
        Assert.AreEqual({a}, Column(form.dgItemTemplate, 0))

        ClickRow(form.dgItemTemplate, 0, a)
        form.btnDelete.PerformClick()
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM ITEM_TEMPLATE WHERE TEMPLATE_ID = :p0", templateId)))
        ' Taking it out moves it back, with no message shown either way.
        Assert.AreEqual({a, b}, Column(form.dgItem, 0))
        Assert.AreEqual(0, form.dgItemTemplate.RowCount)
        Assert.IsEmpty(Dialogs.Texts)
    End Sub

    ''' <summary>
    ''' The form opens on the first template and category by name, so this test keeps a campus of
    ''' its own (97), cleared first, where those are this test's.
    ''' </summary>
    <Test>
    Public Sub ItemTemplateOpensWithTheTemplatesItemsLeftOut()
        Const campus As Integer = 97
        ' Rows are deleted children first, template links before templates and items before
        ' categories, so the campus starts empty.
        Exec("DELETE FROM ITEM_TEMPLATE WHERE TEMPLATE_ID IN (SELECT ID FROM TEMPLATE WHERE CAMPUS_ID = :p0)", campus)
        Exec("DELETE FROM TEMPLATE WHERE CAMPUS_ID = :p0", campus)
        Exec("DELETE FROM ITEM WHERE CATEGORY_ID IN (SELECT ID FROM CATEGORY WHERE CAMPUS_ID = :p0)", campus)
        Exec("DELETE FROM CATEGORY WHERE CAMPUS_ID = :p0", campus)
        Dim categoryId = NewCategory(Unique("cat"), campus)
        Dim a = "a" & Unique("item")
        Dim b = "b" & Unique("item")
        Dim itemA = NewItem(categoryId, a)
        NewItem(categoryId, b)
        Dim templateId = NewTemplate(Unique("tpl"), campus)
        Exec("INSERT INTO ITEM_TEMPLATE (ITEM_ID, TEMPLATE_ID) VALUES (:p0, :p1)", itemA, templateId)

        ActiveSemester("1")
        Dim main = LoginAdmin()
        ' The campus is set after login and before the menu click, so the form loads campus 97's
        ' only template and category.
        config.campus_id = campus
        main.settingMenu_7.PerformClick()
        Dim form = ZalviVo.My.Forms.frmItemTemplate
        ' The linked item is shown in the template grid, and only the other item is left to add.
        Assert.AreEqual({a}, Column(form.dgItemTemplate, 0))
        Assert.AreEqual({b}, Column(form.dgItem, 0))
    End Sub

    ' ---- frmItemTemplateOrder ----

    <Test>
    Public Sub ItemTemplateOrderSavesDisplayOrder()
        Dim categoryId = NewCategory(Unique("cat"))
        Dim template = Unique("tpl")
        Dim templateId = NewTemplate(template)
        Dim names = {"a" & Unique("item"), "b" & Unique("item"), "c" & Unique("item")}
        Dim ids = names.Select(Function(n) NewItem(categoryId, n)).ToArray()
        For Each id In ids
            Exec("INSERT INTO ITEM_TEMPLATE (ITEM_ID, TEMPLATE_ID) VALUES (:p0, :p1)", id, templateId)
        Next
        Open(Function(m) m.settingMenu_5)
        Dim form = ZalviVo.My.Forms.frmItemTemplateOrder
        Pick(form.cbTemplate, template)
        ' Column 1 holds the names in their current order; column 0 takes the display order.
        Assert.AreEqual(names, Column(form.dgItemTemplate, 1))
        For i = 0 To 2
            ' Row 0 gets "3", row 1 "1" and row 2 "2"; they must be saved as DISP for the matching
            ' items.
            form.dgItemTemplate.Rows(i).Cells(0).Value = CStr({3, 1, 2}(i))
        Next
        form.btnSave.PerformClick()
        Assert.AreEqual({Saved}, Dialogs.Texts.ToArray())
        Assert.AreEqual({3, 1, 2}, ids.Select(Function(id) CInt(Scalar("SELECT DISP FROM ITEM_TEMPLATE WHERE ITEM_ID = :p0 AND TEMPLATE_ID = :p1", id, templateId))).ToArray())
    End Sub

    ' ---- frmUseraccountUniv ----

    <Test>
    Public Sub UserAccountAddEditDelete()
        Dim user = Unique("u")
        Dim fullname = Unique("name")
        Open(Function(m) m.ขอมลผใชงานToolStripMenuItem)
        Dim form = ZalviVo.My.Forms.frmUseraccountUniv
        form.txtNewUsername.Text = user
        form.txtNewFullname.Text = fullname
        ' Index 1 of the role combo stores ROLE_ID 2; status, account and campus are expected to
        ' be 1.
        form.cbNewRole.SelectedIndex = 1
        form.btnInsert.PerformClick()
        Assert.AreEqual(fullname & " 2 1 1 1", String.Join(" ", Rows("SELECT FULLNAME, ROLE_ID, STATUS, ACCOUNT, CAMPUS_ID FROM USERNAME WHERE USERNAME = :p0", user).Rows(0).ItemArray))

        ' Column 1 holds the user name.
        ClickRow(form.dgUsername, 1, user)
        ' The combos map back as role index = ROLE_ID minus 1 and status index = STATUS.
        Assert.AreEqual({1, 1}, {form.cbEditRole.SelectedIndex, form.cbEditStatus.SelectedIndex})
        form.txtEditFullname.Text = fullname & "x"
        form.cbEditRole.SelectedIndex = 0
        ' Index 0 in both gives ROLE_ID 1 and STATUS 0.
        form.cbEditStatus.SelectedIndex = 0
        form.btnEdit.PerformClick()
        Assert.AreEqual(fullname & "x 1 0", String.Join(" ", Rows("SELECT FULLNAME, ROLE_ID, STATUS FROM USERNAME WHERE USERNAME = :p0", user).Rows(0).ItemArray))

        ClickRow(form.dgUsername, 1, user)
        form.btnDelete.PerformClick()
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM USERNAME WHERE USERNAME = :p0", user)))
        Assert.AreEqual({Saved, Edited, Deleted}, Dialogs.Texts.ToArray())
    End Sub

    <Test>
    Public Sub UserAccountWithReceiptsIsNotDeleted()
        Dim user = Unique("u")
        Exec("INSERT INTO USERNAME (ID, USERNAME, FULLNAME, ROLE_ID, STATUS, ACCOUNT, CAMPUS_ID) VALUES (USER_ID_SEQ.NEXTVAL, :p0, :p1, 1, 1, 1, 1)", user, user)
        ' A receipt whose author is the new user is what blocks its deletion.
        Exec("INSERT INTO RECEIPT (ID, BOOKNO, REFNO, ACTIVE, AUTHOR_ID) VALUES (RECEIPT_ID_SEQ.NEXTVAL, :p0, 1, 1, (SELECT ID FROM USERNAME WHERE USERNAME = :p1))", user, user)
        Open(Function(m) m.ขอมลผใชงานToolStripMenuItem)
        Dim form = ZalviVo.My.Forms.frmUseraccountUniv
        ClickRow(form.dgUsername, 1, user)
        form.btnDelete.PerformClick()
        Assert.AreEqual({"ไม่สามารถลบข้อมูลได้เนื่องจากมีการเชื่อมโยงข้อมูลแล้ว"}, Dialogs.Texts.ToArray())
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM USERNAME WHERE USERNAME = :p0", user)))
    End Sub

    ' ---- frmSemester ----

    <Test>
    Public Sub SemesterAddEditSetCurrentShownAtNextLogin()
        Dim previous = Unique("s")
        Dim name = Unique("s")
        Dim otherCampus = Unique("s")
        ActiveSemester(previous)
        ' An active semester on campus 96 checks that making one current touches only the admin's
        ' campus.
        Exec("INSERT INTO SEMESTER (ID, NAME, YEARCODE, ACTIVE, CAMPUS_ID) VALUES (SEMESTER_ID_SEQ.NEXTVAL, :p0, 2569, 1, 96)", otherCampus)
        Dim main = LoginAdmin()
        main.settingMenu_1.PerformClick()
        Dim form = ZalviVo.My.Forms.frmSemester
        form.txtSemesterNew.Text = name
        form.txtYearcodeNew.Text = "2570"
        form.btnInsert.PerformClick()
        ' A new semester is stored inactive on campus 1.
        Assert.AreEqual("2570 0 1", String.Join(" ", Rows("SELECT YEARCODE, ACTIVE, CAMPUS_ID FROM SEMESTER WHERE NAME = :p0", name).Rows(0).ItemArray))

        ClickRow(form.dgSemester, 0, name)
        form.txtSemesterEdit.Text = name & "x"
        form.txtYearcodeEdit.Text = "2571"
        form.btnEdit.PerformClick()
        Assert.AreEqual(2571, CInt(Scalar("SELECT YEARCODE FROM SEMESTER WHERE NAME = :p0", name & "x")))

        ClickRow(form.dgSemester, 0, name & "x")
        form.btnActive.PerformClick()
        ' The edited semester becomes active, the earlier one on campus 1 is deactivated and the
        ' one on campus 96 stays active.
        Assert.AreEqual({1, 0, 1}, {name & "x", previous, otherCampus}.Select(Function(n) CInt(Scalar("SELECT ACTIVE FROM SEMESTER WHERE NAME = :p0", n))).ToArray())
        ' Setting a semester current is expected to show the same message as an insert.
        Assert.AreEqual({Saved, Edited, Saved}, Dialogs.Texts.ToArray())

        main.Close()
        ' A fresh login shows the current semester as the label's fixed prefix, then name and year
        ' code joined by a slash.
        Assert.AreEqual("ภาคเรียน " & name & "x/2571", LoginAdmin().tslblSemester.Text)
    End Sub

    ' ---- frmTemplate ----

    <Test>
    Public Sub TemplateAddEditDelete()
        Dim name = Unique("tpl")
        Open(Function(m) m.settingMenu_4)
        Dim form = ZalviVo.My.Forms.frmTemplate
        form.txtTemplateNew.Text = name
        form.cbMasterNew.SelectedIndex = 1
        form.btnInsert.PerformClick()
        ' Status 1, the chosen master index 1, and campus 1.
        Assert.AreEqual("1 1 1", String.Join(" ", Rows("SELECT STATUS, MASTER, CAMPUS_ID FROM TEMPLATE WHERE NAME = :p0", name).Rows(0).ItemArray))

        ClickRow(form.dgTemplate, 0, name)
        ' The edit combos mirror MASTER and STATUS as indexes.
        Assert.AreEqual({1, 1}, {form.cbMasterEdit.SelectedIndex, form.cbStatusEdit.SelectedIndex})
        form.txtTemplateEdit.Text = name & "x"
        form.cbMasterEdit.SelectedIndex = 0
        form.cbStatusEdit.SelectedIndex = 0
        form.btnEdit.PerformClick()
        ' The query returns STATUS before MASTER; both indexes 0 store 0.
        Assert.AreEqual("0 0", String.Join(" ", Rows("SELECT STATUS, MASTER FROM TEMPLATE WHERE NAME = :p0", name & "x").Rows(0).ItemArray))

        ClickRow(form.dgTemplate, 0, name & "x")
        form.btnDelete.PerformClick()
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM TEMPLATE WHERE NAME LIKE :p0", name & "%")))
        Assert.AreEqual({Saved, Edited, Deleted}, Dialogs.Texts.ToArray())
    End Sub

    <Test>
    Public Sub TemplateInUseIsNotDeleted()
        Dim name = Unique("tpl")
        Dim templateId = NewTemplate(name)
        ' Linking one item to the template is enough to block its deletion.
        Exec("INSERT INTO ITEM_TEMPLATE (ITEM_ID, TEMPLATE_ID) VALUES (:p0, :p1)", NewItem(NewCategory(Unique("cat")), Unique("item")), templateId)
        Open(Function(m) m.settingMenu_4)
        Dim form = ZalviVo.My.Forms.frmTemplate
        ClickRow(form.dgTemplate, 0, name)
        form.btnDelete.PerformClick()
        Assert.AreEqual({InUse}, Dialogs.Texts.ToArray())
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM TEMPLATE WHERE ID = :p0", templateId)))
    End Sub
End Class
