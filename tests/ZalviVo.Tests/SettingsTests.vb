Imports System.Reflection

''' <summary>Job 3: the settings forms, opened from frmMain's Settings menu as an admin.</summary>
Public Class SettingsTests
    Inherits TestBase

    Private Const Saved As String = "บันทึกข้อมูลเรียบร้อย"
    Private Const Edited As String = "แก้ไขข้อมูลเรียบร้อย"
    Private Const Deleted As String = "ลบข้อมูลเรียบร้อย"
    Private Const InUse As String = "ไม่สามารถลบข้อมูลได้เนื่องจากข้อมูลถูกนำไปใช้งานแล้ว"

    ''' <summary>A value no other test or developer uses.</summary>
    Private Shared Function Unique(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 12)
    End Function

    ''' <summary>Logs in as admin and clicks the Settings menu item.</summary>
    Private Function Open(item As Func(Of frmMain, ToolStripMenuItem)) As frmMain
        ActiveSemester("1")
        Dim main = LoginAdmin()
        item(main).PerformClick()
        Application.DoEvents()
        Return main
    End Function

    ''' <summary>Makes the row whose cell in column holds text current and clicks it, as a user does.</summary>
    Private Shared Sub ClickRow(grid As DataGridView, column As Integer, text As String)
        Dim row = grid.Rows.Cast(Of DataGridViewRow)().First(Function(r) Convert.ToString(r.Cells(column).Value) = text)
        grid.CurrentCell = row.Cells(0)
        GetType(DataGridView).GetMethod("OnCellClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(grid, {New DataGridViewCellEventArgs(0, row.Index)})
    End Sub

    Private Shared Function Column(grid As DataGridView, index As Integer) As String()
        Return grid.Rows.Cast(Of DataGridViewRow)().Select(Function(r) Convert.ToString(r.Cells(index).Value)).ToArray()
    End Function

    Private Shared Sub Pick(combo As ComboBox, text As String)
        combo.SelectedIndex = combo.FindStringExact(text)
        Assert.AreNotEqual(-1, combo.SelectedIndex, text)
    End Sub

    Private Shared Function NewCategory(name As String, Optional campus As Integer = 1) As Integer
        Exec("INSERT INTO CATEGORY (ID, CAMPUS_ID, NAME) VALUES (CATEGORY_ID_SEQ.NEXTVAL, :p0, :p1)", campus, name)
        Return CInt(Scalar("SELECT ID FROM CATEGORY WHERE NAME = :p0", name))
    End Function

    Private Shared Function NewItem(category As Integer, name As String, Optional master As Integer = 0) As Integer
        Exec("INSERT INTO ITEM (ID, CATEGORY_ID, NAME, DEFAULT_AMOUNT, MASTER) VALUES (ITEM_ID_SEQ.NEXTVAL, :p0, :p1, 100, :p2)", category, name, master)
        Return CInt(Scalar("SELECT ID FROM ITEM WHERE NAME = :p0", name))
    End Function

    Private Shared Function NewTemplate(name As String, Optional campus As Integer = 1) As Integer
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
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM CATEGORY WHERE NAME = :p0 AND CAMPUS_ID = 1", name)))

        form.lvCategory.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = name).Selected = True
        form.txtCategoryEdit.Text = name & "x"
        form.btnEdit.PerformClick()
        Assert.AreEqual(1, CInt(Scalar("SELECT COUNT(*) FROM CATEGORY WHERE NAME = :p0", name & "x")))

        form.lvCategory.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(1).Text = name & "x").Selected = True
        form.btnDelete.PerformClick()
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM CATEGORY WHERE NAME LIKE :p0", name & "%")))
        Assert.AreEqual({Saved, Saved, Deleted}, Dialogs.Texts.ToArray())
    End Sub

    <Test>
    Public Sub CategoryThatItemsUseIsNotDeleted()
        Dim name = Unique("cat")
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
        form.txtAmountNew.Text = "1500.50"
        form.btnInsert.PerformClick()
        Pick(form.cbCategoryNew, category)
        form.txtItemNew.Text = credit
        form.txtAmountNew.Text = "300"
        form.cbMasterNew.SelectedIndex = 1
        form.btnInsert.PerformClick()
        Dim items = Rows("SELECT NAME, DEFAULT_AMOUNT, MASTER FROM ITEM WHERE CATEGORY_ID = :p0 ORDER BY DEFAULT_AMOUNT", categoryId)
        Assert.AreEqual({credit, general}, items.Rows.Cast(Of DataRow)().Select(Function(r) r("NAME").ToString()).ToArray())
        Assert.AreEqual({300D, 1500.5D}, items.Rows.Cast(Of DataRow)().Select(Function(r) CDec(r("DEFAULT_AMOUNT"))).ToArray())
        Assert.AreEqual({1, 0}, items.Rows.Cast(Of DataRow)().Select(Function(r) CInt(r("MASTER"))).ToArray())
        Assert.AreEqual({credit, general}.OrderBy(Function(s) s).ToArray(), Column(form.dgItem, 0))

        ClickRow(form.dgItem, 0, general)
        Assert.AreEqual(category, form.cbCategoryEdit.Text)
        form.txtItemEdit.Text = general & "x"
        form.txtAmountEdit.Text = "20"
        form.btnEdit.PerformClick()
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
    Public Sub NonNumericAmountIsFlaggedAndNotSaved()
        Dim category = Unique("cat")
        NewCategory(category)
        Dim item = Unique("item")
        Open(Function(m) m.settingMenu_3)
        Dim form = ZalviVo.My.Forms.frmItem
        Pick(form.cbCategoryNew, category)
        form.txtItemNew.Text = item
        form.txtAmountNew.Text = "12a"
        form.ValidateChildren()
        Assert.AreEqual({"จำนวนเงินต้องเป็นตัวเลขเท่านั้น"}, Dialogs.Texts.ToArray())
        form.btnInsert.PerformClick()
        Assert.AreEqual(2, Dialogs.Texts.Count)
        Assert.AreEqual(0, CInt(Scalar("SELECT COUNT(*) FROM ITEM WHERE NAME = :p0", item)))
    End Sub
End Class
