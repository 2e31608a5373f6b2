' Keeps the fee items of each category in an Oracle ITEM table through one form: a view combo
' filters the grid, the add inputs insert a row, and the edit inputs update or delete the row
' picked in the grid. Categories for the configured campus are read once at load into three
' separate tables, one per combo, so each combo keeps its own selection. Every database action
' opens its own connection, disposes it in Finally, and then reloads the grid through LoadData.
' Can_Edit links the grid to the edit buttons: a cell click sets it, and an update or delete
' clears it before running. Form_Load_Finish keeps combo events from reloading the grid until load
' has bound everything.
Imports Oracle.DataAccess.Client
Imports System.ComponentModel
Public Class frmItem


    ''' <summary>
    ''' Resets both the add and edit inputs, and the row selection with them. Only "INSERT" moves the
    ''' view combo to the category just used, so the grid shows the new item.
    ''' </summary>
    Private Sub Clear_Input(ByVal action As String)
        ' Edit and delete are blocked until a grid row is clicked again.
        Can_Edit = False
        ' Both combos come from the same query in the same order, so an index means the same
        ' category in each. For example, a new item saved under the third category sets cbCategory
        ' to index 2, and its SelectedIndexChanged handler reloads the grid.
        If action = "INSERT" Then cbCategory.SelectedIndex = cbCategoryNew.SelectedIndex
        txtItemNew.Clear()
        txtAmountNew.Text = 0
        txtItemEdit.Clear()
        txtAmountEdit.Text = 0
        cbCategoryEdit.SelectedIndex = 0
    End Sub
    ''' <summary>
    ''' Fills cbCategory, cbCategoryNew and cbCategoryEdit with the campus categories, sorted by
    ''' name, showing NAME and giving ID as each combo's value.
    ''' </summary>
    Private Sub LoadDataCategory()
        Dim OraCmdSelect As OracleCommand
        Dim OraDa As OracleDataAdapter
        Dim DataSet1 As DataSet
        Dim Sql As String
        Dim OraConnect As OracleConnection = New OracleConnection(config.oradb)
        
        Try
            '-----------------------------------------------------------
            'Create SQL Select Statement
            '-----------------------------------------------------------
            OraConnect.Open()
            Sql = "select * from CATEGORY WHERE CAMPUS_ID = :CAMPUS_ID"
            Sql = Sql + " order by NAME "
            OraCmdSelect = New OracleCommand(Sql, OraConnect)
            OraCmdSelect.CommandType = CommandType.Text
            OraCmdSelect.Parameters.Add(":CAMPUS_ID", CObj(config.campus_id))

            OraDa = New OracleDataAdapter(OraCmdSelect)
            DataSet1 = New DataSet
            ' Each Fill runs the query again into its own named table. Binding one table to all
            ' three combos would give them one shared position, so choosing in one combo would
            ' move the others.
            OraDa.Fill(DataSet1, "CATEGORY")
            OraDa.Fill(DataSet1, "CATEGORY_NEW")
            OraDa.Fill(DataSet1, "CATEGORY_EDIT")

            With cbCategory
                .DataSource = DataSet1.Tables("CATEGORY")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With

            With cbCategoryNew
                .DataSource = DataSet1.Tables("CATEGORY_NEW")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With

            With cbCategoryEdit
                .DataSource = DataSet1.Tables("CATEGORY_EDIT")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With

        Catch ex As Exception
            ' On failure the combos stay unbound, and LoadData then runs with no selected
            ' category.
            MessageBox.Show(ex.Message)
        Finally
            OraConnect.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Loads the items of the category chosen in cbCategory into dgItem. Cell indexes follow the
    ''' SELECT order: 0 NAME, 1 DEFAULT_AMOUNT, 2 ID, 3 CATEGORY_ID, 4 MASTER. dgItem_CellClick
    ''' reads cells by these numbers, so changing the column list means changing both places.
    ''' </summary>
    Private Sub LoadData()
        Dim OraCmdSelect As OracleCommand
        Dim OraDa As OracleDataAdapter
        Dim DataSet1 As DataSet
        Dim Sql As String
        Dim OraConnect As OracleConnection = New OracleConnection(config.oradb)

        Try
            '-----------------------------------------------------------
            'Create SQL Select Statement
            '-----------------------------------------------------------
            OraConnect.Open()
            Sql = "SELECT NAME,DEFAULT_AMOUNT,ID,CATEGORY_ID,MASTER FROM ITEM "
            Sql = Sql & " WHERE CATEGORY_ID = :CATEGORY_ID"
            Sql = Sql + " ORDER BY NAME"
            OraCmdSelect = New OracleCommand(Sql, OraConnect)
            OraCmdSelect.CommandType = CommandType.Text
            ' SelectedValue is the category ID, because ValueMember is ID.
            OraCmdSelect.Parameters.Add(":CATEGORY_ID", cbCategory.SelectedValue)

            OraDa = New OracleDataAdapter(OraCmdSelect)
            DataSet1 = New DataSet
            OraDa.Fill(DataSet1)

            With dgItem
                .DataSource = DataSet1.Tables(0)
                .Columns(0).HeaderText = "รายการค่าธรรมเนียม"
                .Columns(1).HeaderText = "ค่าใช้จ่าย(บาท)"
                .Columns(0).Width = 500
                .Columns(1).Width = 100
                ' The hidden columns still hold the ID, category and MASTER values that a cell
                ' click reads.
                .Columns(2).Visible = False
                .Columns(3).Visible = False
                .Columns(4).Visible = False
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            OraConnect.Dispose()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' Stays False while the form loads. Binding cbCategory in LoadDataCategory can raise
    ''' SelectedIndexChanged, and this flag keeps that event from loading the grid early.
    ''' </summary>
    Dim Form_Load_Finish As Boolean = False
    Private Sub frmItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Form_Load_Finish = False
        ' The position of each label is the MASTER value that gets stored: index 0 means MASTER 0
        ' and index 1 means MASTER 1. Insert, update and cell click all depend on this order.
        cbMasterNew.Items.Add("ทั่วไป")
        cbMasterNew.Items.Add("ค่าหน่วยกิตทฤษฎีหรือปฏิบัติ")
        cbMasterNew.SelectedIndex = 0
        cbMasterEdit.Items.Add("ทั่วไป")
        cbMasterEdit.Items.Add("ค่าหน่วยกิตทฤษฎีหรือปฏิบัติ")
        cbMasterEdit.SelectedIndex = 0
        ' Categories must be loaded first, because LoadData reads cbCategory.SelectedValue.
        LoadDataCategory()
        LoadData()
        Form_Load_Finish = True
    End Sub

    ''' <summary>
    ''' Inserts one item under the category in cbCategoryNew. The ID comes from ITEM_ID_SEQ.NEXTVAL,
    ''' and MASTER is written as a literal 0 or 1 chosen by cbMasterNew.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim sqlBuilder As New System.Text.StringBuilder
        Dim OraConnect As OracleConnection = New OracleConnection(config.oradb)
        With OraConnect
            Try
                OraConnect.Open()
                Dim OraCmdInsert As New OracleCommand

                Dim sqlText As String

                sqlBuilder.Remove(0, sqlBuilder.Length)
                sqlBuilder.Append("INSERT INTO ITEM (ID,CATEGORY_ID,NAME,DEFAULT_AMOUNT,MASTER) ")
                Select Case cbMasterNew.SelectedIndex
                    Case 0
                        sqlBuilder.Append("VALUES (ITEM_ID_SEQ.NEXTVAL,:CATEGORY_ID,:ITEM_NAME,:DEFAULT_AMOUNT,0)")
                    Case 1
                        sqlBuilder.Append("VALUES (ITEM_ID_SEQ.NEXTVAL,:CATEGORY_ID,:ITEM_NAME,:DEFAULT_AMOUNT,1)")
                End Select

                sqlText = sqlBuilder.ToString

                With OraCmdInsert
                    .Parameters.Clear()
                    ' SelectedValue gives the category ID, because the combo's ValueMember is ID.
                    .Parameters.Add(":CATEGORY_ID", OracleDbType.Int32).Value = cbCategoryNew.SelectedValue
                    .Parameters.Add(":ITEM_NAME", OracleDbType.Varchar2).Value = txtItemNew.Text.Trim
                    ' The amount is sent as Decimal, so "1500.50" is stored as 1500.5. Text that is
                    ' not a number makes CDec throw, and the Catch shows the message.
                    .Parameters.Add(":DEFAULT_AMOUNT", OracleDbType.Decimal).Value = CDec(txtAmountNew.Text)

                    .CommandType = CommandType.Text
                    .Connection = OraConnect
                    .CommandText = sqlText
                    .ExecuteNonQuery()
                End With
                MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                ' The inputs are cleared only after a save, so a failed insert keeps what was typed.
                Clear_Input("INSERT")
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                .Dispose()
            End Try
        End With
        ' The grid reloads whether or not the insert succeeded.
        LoadData()
    End Sub
    ''' <summary>
    ''' Set to True only by a click on a grid that has rows. Edit and delete reset it first, so each
    ''' row pick allows a single update or delete.
    ''' </summary>
    Dim Can_Edit As Boolean
    Private Sub dgItem_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItem.CellClick
        If dgItem.Rows.Count = 0 Then
            Can_Edit = False
            Exit Sub
        End If
        Can_Edit = True
        ' The item ID is kept as text in txtItemEdit.Tag, and edit and delete turn it back into a
        ' number with CInt.
        txtItemEdit.Text = dgItem.CurrentRow.Cells(0).Value.ToString
        txtAmountEdit.Text = dgItem.CurrentRow.Cells(1).Value.ToString
        txtItemEdit.Tag = dgItem.CurrentRow.Cells(2).Value.ToString
        ' The row's MASTER is kept too, so btnDelete checks the row that the Tag names.
        cbMasterEdit.Tag = dgItem.CurrentRow.Cells(4).Value
        ' Setting SelectedValue to the row's category ID selects the matching entry in
        ' cbCategoryEdit.
        cbCategoryEdit.SelectedValue = dgItem.CurrentRow.Cells(3).Value
        ' MASTER is used directly as a list index. For example, MASTER 1 selects the second label.
        cbMasterEdit.SelectedIndex = dgItem.CurrentRow.Cells(4).Value.ToString
    End Sub

    Private Sub cbCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCategory.SelectedIndexChanged
        ' SelectedIndex is -1 when nothing is selected. During form load, the flag sends control
        ' to the explicit LoadData call instead.
        If cbCategory.SelectedIndex = -1 Or Form_Load_Finish = False Then
            Exit Sub
        End If
        LoadData()
    End Sub

    ''' <summary>
    ''' Writes the edit inputs onto the row whose ID is in txtItemEdit.Tag, then reloads the grid.
    ''' The inputs are not cleared, but Can_Edit is, so another update needs a new row click.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Can_Edit = False Then Exit Sub
        Can_Edit = False
        Dim sqlBuilder As New System.Text.StringBuilder
        Dim OraConnect As OracleConnection = New OracleConnection(config.oradb)
        With OraConnect
            Try
                OraConnect.Open()
                Dim OraCmdInsert As New OracleCommand

                Dim sqlText As String

                sqlBuilder.Remove(0, sqlBuilder.Length)
                sqlBuilder.Append("UPDATE ITEM ")
                sqlBuilder.Append("SET NAME = :A")
                sqlBuilder.Append(",DEFAULT_AMOUNT = :B ")
                sqlBuilder.Append(",CATEGORY_ID = :C ")
                ' MASTER is built into the SQL text from the selected index, while the other
                ' values go in as bound parameters.
                sqlBuilder.Append(",MASTER =  " & cbMasterEdit.SelectedIndex)
                sqlBuilder.Append("WHERE ID = :D")
                sqlText = sqlBuilder.ToString

                With OraCmdInsert
                    .Parameters.Clear()
                    .Parameters.Add(":A", OracleDbType.Varchar2).Value = txtItemEdit.Text.Trim
                    .Parameters.Add(":B", OracleDbType.Decimal).Value = CDec(txtAmountEdit.Text)
                    .Parameters.Add(":C", OracleDbType.Int32).Value = CInt(cbCategoryEdit.SelectedValue)
                    ' This ID was set by the last grid click, not by anything typed.
                    .Parameters.Add(":D", OracleDbType.Int32).Value = CInt(txtItemEdit.Tag)
                    .CommandType = CommandType.Text
                    .Connection = OraConnect
                    .CommandText = sqlText
                    .ExecuteNonQuery()
                End With
                MessageBox.Show("แก้ไขข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            Finally
                .Dispose()
            End Try
        End With
        LoadData()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Can_Edit = False Then Exit Sub
        Can_Edit = False

        ' The Tag holds the MASTER value of the clicked row. Rows with MASTER 1 are refused, and
        ' because Can_Edit is already False, the row must be clicked again.
        If cbMasterEdit.Tag = 1 Then
            MessageBox.Show("รายการนี้เป็นรายการหลักไม่สามารถลบหรือแก้ไขได้", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If

        Dim sqlBuilder As New System.Text.StringBuilder
        Dim OraConnect As OracleConnection = New OracleConnection(config.oradb)
        With OraConnect
            Try
                OraConnect.Open()
                Dim OraCmdInsert As New OracleCommand

                Dim sqlText As String

                sqlBuilder.Remove(0, sqlBuilder.Length)
                sqlBuilder.Append("DELETE FROM ITEM ")
                sqlBuilder.Append("WHERE ID = :A")
                sqlText = sqlBuilder.ToString

                With OraCmdInsert
                    .Parameters.Clear()
                    .Parameters.Add(":A", OracleDbType.Int32).Value = CInt(txtItemEdit.Tag)
                    .CommandType = CommandType.Text
                    .Connection = OraConnect
                    .CommandText = sqlText
                    .ExecuteNonQuery()
                End With
                MessageBox.Show("ลบข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Catch ex As Exception
                ' Every exception shows this same fixed message instead of ex.Message, whatever
                ' its cause.
                MessageBox.Show("ไม่สามารถลบข้อมูลได้เนื่องจากข้อมูลถูกนำไปใช้งานแล้ว", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Finally
                .Dispose()
            End Try
        End With
        LoadData()
        ' The inputs are cleared after any outcome. "DELETE" leaves the category view as it is.
        Clear_Input("DELETE")
    End Sub

    ''' <summary>
    ''' Non-numeric text is flagged here, and the text is selected for correction. The insert still
    ''' parses with CDec, and any failure goes to its Catch.
    ''' </summary>
    Private Sub txtAmountNew_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAmountNew.Validating

        ' e.Cancel is never set. The Focus and SelectAll calls are what bring the user back to the
        ' text.
        If IsNumeric(txtAmountNew.Text) Then
            Exit Sub
        End If
        txtAmountNew.Focus()
        txtAmountNew.SelectAll()
        MessageBox.Show("จำนวนเงินต้องเป็นตัวเลขเท่านั้น", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

    ''' <summary>
    ''' Same check as for the add amount, this time guarding the value that btnEdit parses with
    ''' CDec.
    ''' </summary>
    Private Sub txtAmountEdit_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtAmountEdit.Validating
        If IsNumeric(txtAmountEdit.Text) Then
            Exit Sub
        End If
        txtAmountEdit.Focus()
        txtAmountEdit.SelectAll()
        MessageBox.Show("จำนวนเงินต้องเป็นตัวเลขเท่านั้น", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
    End Sub

  
End Class
