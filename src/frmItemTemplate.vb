' Windows form for editing which fee items belong to a template: one grid lists the selected
' template's items, another lists the selected category's items not yet in it. LoadData fills the
' template and category combo boxes, LoadItemTemplate fills the template grid and builds
' ItemValidInTemplate, and LoadItem uses that string to leave those items out. LoadItemTemplate
' must run before LoadItem, which is why every handler calls them in that order. Insert and delete
' change ITEM_TEMPLATE and then reload both grids, so an item moves from one grid to the other.
Imports Oracle.DataAccess.Client

Public Class frmItemTemplate

    Private Sub LoadItemTemplate()
        Dim Cmd As OracleCommand
        Dim sql As String
        Dim da As OracleDataAdapter
        Dim ds As DataSet
        ' Each load opens its own connection, and the Using block closes it even when the Catch
        ' shows an error.
        Using conn As New OracleConnection(oradb)
            Try
                conn.Open()
                ' Column order matters: index 3 is ITEM_ID, read by the loop below and by
                ' btnDelete, and index 4 is CATEGORY_ID. Both are hidden.
                sql = "SELECT I.NAME ITEM_NAME, I.DEFAULT_AMOUNT , C.NAME CATEGORY_NAME, " _
                       & " I.ID ITEM_ID , I.CATEGORY_ID "
                sql &= "FROM CATEGORY C , ITEM I , ITEM_TEMPLATE IT "
                sql &= ("WHERE C.ID = I.CATEGORY_ID AND IT.ITEM_ID = I.ID AND C.CAMPUS_ID = " _
                        & ":CAMPUS_ID AND TEMPLATE_ID = :TEMPLATE_ID ")
                sql &= "ORDER BY C.NAME , I.NAME "
                Cmd = New OracleCommand(sql, conn)
                Cmd.CommandType = CommandType.Text
                ' ODP.NET binds parameters by position by default, so Add order must follow the
                ' order of the placeholders in the text.
                Cmd.Parameters.Add(":CAMPUS_ID", OracleDbType.NVarchar2).Value = campus_id
                Cmd.Parameters.Add(":TEMPLATE_ID", OracleDbType.NVarchar2).Value = cbTemplate.SelectedValue
                da = New OracleDataAdapter(Cmd)
                ds = New DataSet
                da.Fill(ds)
                With dgItemTemplate
                    .DataSource = ds.Tables(0)
                    .Columns(0).HeaderText = "รายการค่าธรรมเนียม"
                    .Columns(1).HeaderText = "ค่าใช้จ่าย(บาท)"
                    .Columns(2).HeaderText = "ประเภทค่าธรรมเนียม"
                    .Columns(0).Width = 300
                    .Columns(1).Width = 80
                    .Columns(2).Width = 200
                    .Columns(3).Visible = False
                    .Columns(4).Visible = False
                End With
                ' Reset first, so an empty template leaves the string empty and LoadItem adds no
                ' NOT IN filter.
                ItemValidInTemplate = ""
                If dgItemTemplate.RowCount > 0 Then
                    For i As Integer = 0 To dgItemTemplate.RowCount - 1
                        Me.ItemValidInTemplate = ItemValidInTemplate & dgItemTemplate(3, i).Value & ","
                    Next
                    ' Item IDs 5 and 9 give "5,9," during the loop, then "(5,9)" after trimming,
                    ' which is ready to append after NOT IN.
                    Me.ItemValidInTemplate = "(" & ItemValidInTemplate.TrimEnd(",") & ")"
                End If
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Using
    End Sub

    Private Sub LoadItem()
        Dim Cmd As OracleCommand
        Dim sql As String
        Dim da As OracleDataAdapter
        Dim ds As DataSet
        Using conn As New OracleConnection(oradb)
            Try
                conn.Open()
                ' Column indexes follow this select list: index 2 is ID, which btnInsert reads
                ' from the current row, and index 3 is CATEGORY_ID.
                sql = "SELECT NAME,DEFAULT_AMOUNT,ID,CATEGORY_ID FROM ITEM "
                sql &= " WHERE CATEGORY_ID = :CATEGORY_ID"
                ' This excludes items already in the template, using the list built by the last
                ' LoadItemTemplate call.
                If ItemValidInTemplate.Length > 0 Then
                    sql &= " AND ID NOT IN " & ItemValidInTemplate
                End If
                sql &= " ORDER BY NAME"
                Cmd = New OracleCommand(sql, conn)
                Cmd.CommandType = CommandType.Text
                Cmd.Parameters.Add(":CATEGORY_ID", OracleDbType.NVarchar2).Value = cbCategory.SelectedValue
                da = New OracleDataAdapter(Cmd)
                ds = New DataSet
                da.Fill(ds)
                With dgItem
                    .DataSource = ds.Tables(0)
                    .Columns(0).HeaderText = "รายการค่าธรรมเนียม"
                    .Columns(1).HeaderText = "ค่าใช้จ่าย(บาท)"
                    .Columns(0).Width = 220
                    .Columns(1).Width = 80
                    .Columns(2).Visible = False
                    .Columns(3).Visible = False
                End With

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Using
    End Sub

    Private Sub LoadData()
        Dim Cmd As OracleCommand
        Dim sql As String
        Dim da As OracleDataAdapter
        Dim ds As DataSet
        Using conn As New OracleConnection(oradb)
            Try
                conn.Open()
                ' The TEMPLATE and CATEGORY results go into separately named tables of one
                ' DataSet, so each combo box binds to its own table.
                sql = "select ID, NAME from TEMPLATE"
                sql &= " Where status = 1 and campus_id = :CAMPUS_ID "
                sql &= " order by NAME"
                Cmd = New OracleCommand(sql, conn)
                Cmd.CommandType = CommandType.Text
                Cmd.Parameters.Add(":CAMPUS_ID", OracleDbType.NVarchar2).Value = campus_id
                da = New OracleDataAdapter(Cmd)
                ds = New DataSet
                ' The adapter holds Cmd as its select command. Changing CommandText below makes
                ' the second Fill run the category query, reusing the :CAMPUS_ID parameter already
                ' added.
                da.Fill(ds, "TEMPLATE")
                sql = "select ID, NAME from CATEGORY "
                sql &= " Where campus_id = :CAMPUS_ID "
                sql &= "order by NAME"
                Cmd.CommandText = sql
                da.Fill(ds, "CATEGORY")
                ' Setting DataSource can raise SelectedIndexChanged. The handlers ignore it until
                ' Form_Load_Finish is True.
                With cbTemplate
                    .DataSource = ds.Tables("TEMPLATE")
                    .DisplayMember = "NAME"
                    .ValueMember = "ID"
                End With
                With cbCategory
                    .DataSource = ds.Tables("CATEGORY")
                    .DisplayMember = "NAME"
                    .ValueMember = "ID"
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Using
    End Sub

    ''' <summary>
    ''' This stays False during the initial load, so combo box events raised by binding do not
    ''' trigger reloads before the form is ready.
    ''' </summary>
    Private Form_Load_Finish As Boolean = False
    ''' <summary>
    ''' A parenthesised, comma-separated list of the ITEM_IDs shown in the template grid, or an
    ''' empty string when that grid has no rows.
    ''' </summary>
    Private ItemValidInTemplate As String = ""

    Private Sub frmItemTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The order is: the combo boxes must have values before the grids can query with
        ' SelectedValue, and the template grid must come before the item grid.
        Form_Load_Finish = False
        LoadData()
        LoadItemTemplate()
        LoadItem()
        Form_Load_Finish = True
    End Sub

    Private Sub cbCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCategory.SelectedIndexChanged
        If cbCategory.SelectedIndex = -1 Or Form_Load_Finish = False Then
            Exit Sub
        End If
        LoadItem()
    End Sub

    Private Sub cbTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTemplate.SelectedIndexChanged
        ' The template grid is cleared before the guard, so it is blank even when the reload below
        ' is skipped.
        Me.dgItemTemplate.DataSource = Nothing
        If cbCategory.SelectedIndex = -1 Or Form_Load_Finish = False Then
            Exit Sub
        End If
        LoadItemTemplate()
        LoadItem()
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        ' With no rows, CurrentRow would be Nothing, so the handler returns early.
        If dgItem.Rows.Count = 0 Then
            Exit Sub
        End If
        If dgItem.CurrentRow.Cells(2).Value.ToString Is Nothing Then
            Exit Sub
        End If
        Dim Cmd As OracleCommand
        Dim sql As String
        Dim bsql As New System.Text.StringBuilder
        Using conn As New OracleConnection(oradb)
            Try
                conn.Open()
                Cmd = New OracleCommand
                bsql.Remove(0, bsql.Length)
                bsql.Append("INSERT INTO ITEM_TEMPLATE (ITEM_ID,TEMPLATE_ID) ")
                bsql.Append("VALUES (:A , :B)")
                sql = bsql.ToString
                With Cmd
                    .Parameters.Clear()
                    ' Cell 2 of dgItem is the item ID from LoadItem's select list.
                    .Parameters.Add(":A", OracleDbType.NVarchar2).Value = dgItem.CurrentRow.Cells(2).Value 'ITEM_ID
                    .Parameters.Add(":B", OracleDbType.NVarchar2).Value = cbTemplate.SelectedValue 'TEMPLATE_ID
                    .CommandType = CommandType.Text
                    .Connection = conn
                    .CommandText = sql
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Using
        ' Both grids reload even if the insert failed, because these calls are outside the Try
        ' block.
        LoadItemTemplate()
        LoadItem()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If dgItemTemplate.Rows.Count = 0 Then
            Exit Sub
        End If
        If dgItemTemplate.CurrentRow.Cells(2).Value.ToString Is Nothing Then
            Exit Sub
        End If
        Dim Cmd As OracleCommand
        Dim sql As String
        Using conn As New OracleConnection(oradb)
            Try
                conn.Open()
                Cmd = New OracleCommand
                sql = "DELETE FROM ITEM_TEMPLATE "
                sql &= "WHERE ITEM_ID = :A"
                sql &= " AND TEMPLATE_ID = :B"
                With Cmd
                    ' Cell 3 of dgItemTemplate is ITEM_ID. The row is deleted only for the
                    ' template currently selected in the combo box.
                    .Parameters.Add(":A", OracleDbType.NVarchar2).Value = dgItemTemplate.CurrentRow.Cells(3).Value.ToString 'ITEM_ID
                    .Parameters.Add(":B", OracleDbType.NVarchar2).Value = cbTemplate.SelectedValue.ToString 'TEMPLATE_ID
                    .CommandType = CommandType.Text
                    .Connection = conn
                    .CommandText = sql
                    .ExecuteNonQuery()
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Using
        ' Reloading rebuilds ItemValidInTemplate, so the removed item shows up again in the item
        ' grid when it belongs to the selected category.
        LoadItemTemplate()
        LoadItem()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
