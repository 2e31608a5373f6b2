' Keeps the current campus's TEMPLATE rows in step with a grid and two input panels, one for new
' templates and one for the row last clicked in the grid. A row click copies that row's hidden ID,
' MASTER and STATUS into the edit panel and sets Can_Edit. Edit and delete need that flag and
' clear it before touching the database, so a second change needs another row click. After an
' insert, update or delete, LoadData reloads the grid from the database and Clear_Input resets
' both panels. Every database call opens its own connection and disposes it in Finally, and errors
' are shown in message boxes rather than thrown to the caller.
Imports Oracle.DataAccess.Client
''' <summary>
''' Lists, adds, edits and deletes the current campus's fee templates. The row ID of the selected
''' template is kept in txtTemplateEdit.Tag. The payment screens list only the active ones
''' (STATUS 1): frmPaymentTemplate those with MASTER 0, the registration payment those with
''' MASTER 1.
''' </summary>
Public Class frmTemplate
    ''' <summary>
    ''' Set by a click on a data row. It is cleared by a header click, by a click on an empty grid,
    ''' and at the start of btnEdit and btnDelete.
    ''' </summary>
    Dim Can_Edit As Boolean = False

    ''' <summary>
    ''' Puts both panels back to the defaults that frmTemplate_Load sets: general kind, active
    ''' status and an empty name. The Tag goes back to "" so the previous row's ID is dropped.
    ''' </summary>
    Private Sub Clear_Input()
        txtTemplateNew.Clear()
        cbMasterNew.SelectedIndex = 0
        txtTemplateEdit.Clear()
        txtTemplateEdit.Tag = ""
        cbMasterEdit.SelectedIndex = 0
        cbStatusEdit.SelectedIndex = 1
    End Sub

    ''' <summary>
    ''' Binds the grid to a new DataSet on each call, so after a change it shows what the database
    ''' now holds.
    ''' </summary>
    Private Sub LoadData()
        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            ' The column order fixes the grid indexes used elsewhere: 0 name, 1 kind text,
            ' 2 status text, 3 ID, 4 MASTER, 5 STATUS_ID.
            Dim qry As String = "select NAME,DECODE(MASTER,0,'ทั่วไป',1,'ค่าลงทะเบียน') MASTER_NAME,DECODE(STATUS,0,'ยกเลิก',1,'ใช้งาน') STATUS, ID, MASTER, STATUS STATUS_ID from TEMPLATE"
            qry = qry & " Where campus_id = :campus_id"
            qry = qry & " order by NAME"

            Dim cmd As New OracleCommand(qry, cn)
            cmd.CommandType = CommandType.Text
            cmd.BindByName = True
            cmd.Parameters.Add("campus_id", config.campus_id)

            Dim dta As New OracleDataAdapter(cmd)
            Dim ds As New DataSet
            ' No table name is given, so the table is read back by index 0.
            dta.Fill(ds)

            With dgTemplate
                .DataSource = ds.Tables(0)
                .Columns(0).HeaderText = "ชื่อ Template"
                .Columns(1).HeaderText = "ประเภท"
                .Columns(2).HeaderText = "สถานะ"
                .Columns(0).Width = 300
                .Columns(1).Width = 100
                .Columns(2).Width = 100
                ' The hidden columns stay in the DataSource because dgTemplate_CellClick reads ID,
                ' MASTER and STATUS_ID from them by index.
                .Columns(3).Visible = False
                .Columns(4).Visible = False
                .Columns(5).Visible = False
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try
    End Sub

    Private Sub frmTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The item order sets the MASTER code: index 0 is general (MASTER 0) and index 1 is
        ' registration (MASTER 1).
        cbMasterNew.Items.Add("ทั่วไป")
        cbMasterNew.Items.Add("ค่าลงทะเบียน")
        cbMasterNew.SelectedIndex = 0
        cbMasterEdit.Items.Add("ทั่วไป")
        cbMasterEdit.Items.Add("ค่าลงทะเบียน")
        cbMasterEdit.SelectedIndex = 0

        ' The item order must match the STATUS codes: 0 cancelled, 1 active.
        cbStatusEdit.Items.Add("ยกเลิก")
        cbStatusEdit.Items.Add("ใช้งาน")
        cbStatusEdit.SelectedIndex = 1

        LoadData()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' The SelectedIndex of cbMasterNew is stored as MASTER: choosing the second item writes 1. The
    ''' name is trimmed before it is stored.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            ' A new template starts active (STATUS 1).
            sql = "Insert into TEMPLATE (ID, NAME, STATUS, MASTER, CAMPUS_ID) "
            ' The ID comes from the sequence, so the form never supplies one.
            sql = sql & " Values(TEMPLATE_ID_SEQ.NEXTVAL"
            sql = sql & " , :name"
            sql = sql & " , 1"
            sql = sql & " , :master"
            sql = sql & " , :campus_id"
            sql = sql & " )"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                ' Parameters are matched by name, so the order of the Add calls does not have to
                ' follow the order of the placeholders.
                .BindByName = True
                .Parameters.Add("name", txtTemplateNew.Text.Trim)
                .Parameters.Add("master", cbMasterNew.SelectedIndex)
                .Parameters.Add("campus_id", config.campus_id)
                .ExecuteNonQuery()
            End With

            MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try

        ' Runs after Finally whether the insert worked or failed, so a failed insert also clears
        ' the typed name.
        LoadData()
        Clear_Input()
    End Sub

    Private Sub dgTemplate_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgTemplate.CellClick
        ' A header click has row index -1.
        If dgTemplate.Rows.Count = 0 Or e.RowIndex < 0 Then
            Can_Edit = False
            Return
        End If

        Can_Edit = True
        ' A row with MASTER 1 and STATUS 0 selects the second kind item and the first status item.
        With dgTemplate.Rows(e.RowIndex)
            ' ToString gives the text of the NAME cell, and an empty string when the cell holds
            ' DBNull.
            txtTemplateEdit.Text = .Cells(0).Value.ToString
            txtTemplateEdit.Tag = .Cells(3).Value
            ' MASTER and STATUS are used directly as the item indexes.
            cbMasterEdit.SelectedIndex = .Cells(4).Value
            cbStatusEdit.SelectedIndex = .Cells(5).Value
        End With
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Not Can_Edit Then
            Return
        End If
        ' The flag is cleared before the update runs, so a failed update also needs a new row
        ' click before the next try.
        Can_Edit = False

        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            sql = "UPDATE TEMPLATE"
            sql = sql & " SET NAME = :name"
            sql = sql & " , MASTER = :master"
            sql = sql & " , STATUS = :status"
            ' Filtering on CAMPUS_ID as well as ID keeps the update inside the current campus,
            ' even if the Tag holds another campus's ID.
            sql = sql & " WHERE CAMPUS_ID = :campus_id"
            sql = sql & " AND ID = :id"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                .Parameters.Add("name", txtTemplateEdit.Text.Trim)
                .Parameters.Add("master", cbMasterEdit.SelectedIndex)
                ' The SelectedIndex of cbStatusEdit is written as STATUS, which relies on the item
                ' order set in frmTemplate_Load.
                .Parameters.Add("status", cbStatusEdit.SelectedIndex)
                .Parameters.Add("campus_id", config.campus_id)
                .Parameters.Add("id", txtTemplateEdit.Tag)
                .ExecuteNonQuery()
            End With

            MessageBox.Show("แก้ไขข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try

        ' The grid is reloaded and the inputs are cleared even when the update fails.
        LoadData()
        Clear_Input()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not Can_Edit Then
            Return
        End If
        Can_Edit = False

        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            ' The delete is limited to the current campus in the same way as the update. An ID
            ' that matches no row raises no exception, so the success message still appears.
            sql = "DELETE FROM TEMPLATE"
            sql = sql & " WHERE CAMPUS_ID = :campus_id"
            sql = sql & " AND ID = :id"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                .Parameters.Add("campus_id", config.campus_id)
                .Parameters.Add("id", txtTemplateEdit.Tag)
                .ExecuteNonQuery()
            End With

            MessageBox.Show("ลบข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            ' A template still listed in ITEM_TEMPLATE fails on the foreign key. Every exception
            ' here gets this same "data already in use" message.
            MessageBox.Show("ไม่สามารถลบข้อมูลได้เนื่องจากข้อมูลถูกนำไปใช้งานแล้ว", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Finally
            cn.Dispose()
        End Try

        LoadData()
        Clear_Input()
    End Sub
End Class
