' Lets the user pick one of the campus's active templates and edit the display order of the items
' in it. On load, LoadData binds the template combo box, and then LoadItemTemplate fills the grid
' with the chosen template's items. The FirstLoadForm flag keeps the combo's change handler from
' reloading the grid while this start-up binding runs. After that, each template change reloads
' the grid, and Save writes column 0 back row by row. Each method opens its own connection and
' disposes it in Finally, so no connection is shared between calls.
Imports Oracle.DataAccess.Client
Public Class frmItemTemplateOrder
    Dim FirstLoadForm As Boolean
    ''' <summary>
    ''' Rebuilds the grid from the join of category, item and item template rows. The rows are
    ''' limited to the user's campus and the selected template, and sorted by display order, then
    ''' category name, then item name. With no template selected, TEMPLATE_ID is bound to DBNull,
    ''' which the equality test never matches, so the grid ends up empty.
    ''' </summary>
    Private Sub LoadItemTemplate()
        Dim DB As OracleConnection = New OracleConnection(oradb)
        Dim sSql As String
        Try
            DB.Open()

            sSql = "SELECT IT.DISP DISP,I.NAME ITEM_NAME, I.DEFAULT_AMOUNT , C.NAME CATEGORY_NAME,  I.ID ITEM_ID , I.CATEGORY_ID "
            sSql = sSql & " FROM CATEGORY C , ITEM I , ITEM_TEMPLATE IT "


            sSql = sSql & " WHERE C.ID = I.CATEGORY_ID AND IT.ITEM_ID = I.ID AND C.CAMPUS_ID = :CAMPUS_ID AND TEMPLATE_ID = :TEMPLATE_ID"
            sSql = sSql & " ORDER BY IT.DISP ,C.NAME , I.NAME "

            Dim DATA As OracleCommand = New OracleCommand(sSql, DB)
            DATA.CommandType = CommandType.Text
            ' BindByName matches each parameter to its placeholder by name rather than by the
            ' order of the Add calls.
            DATA.BindByName = True
            DATA.Parameters.Add("CAMPUS_ID", campus_id)
            DATA.Parameters.Add("TEMPLATE_ID", If(cbTemplate.SelectedValue, DBNull.Value))
            Dim dr As OracleDataReader
            dr = DATA.ExecuteReader()

            With dgItemTemplate
                ' Clearing first stops a reload from appending the new template's items under the
                ' previous template's rows.
                .Rows.Clear()
                .ColumnCount = 6
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

                'ตั้งชื่อ Header ของแต่ละ Column
                .Columns(0).HeaderText = "ลำดับการแสดงผล"
                .Columns(1).HeaderText = "รายการค่าธรรมเนียม"
                .Columns(2).HeaderText = "ค่าใช้จ่าย(บาท)"
                .Columns(3).HeaderText = "ประเภทค่าธรรมเนียม"

                .Columns(0).Width = 100
                .Columns(1).Width = 300
                .Columns(2).Width = 80
                .Columns(3).Width = 200

                ' Columns 4 and 5 carry the item and category IDs out of sight. Save reads the
                ' item ID back from cell 4.
                .Columns(4).Visible = False
                .Columns(5).Visible = False

                ' Only the display order column can be edited, and its text is the value Save
                ' writes.
                .Columns(0).ReadOnly = False
                .Columns(1).ReadOnly = True
                .Columns(2).ReadOnly = True
                .Columns(3).ReadOnly = True
            End With

            Dim str As String()
            'กำหนดขนาดของ array จำนวน column ทั้งหมด
            ReDim str(6)

            ' Values are placed by index to match grid columns 0 to 5, so a change to the SELECT
            ' or to the column order must keep the two in step.
            Do While dr.Read()
                str(0) = dr("DISP").ToString()
                str(1) = dr("ITEM_NAME").ToString()
                str(2) = dr("DEFAULT_AMOUNT").ToString()
                str(3) = dr("CATEGORY_NAME").ToString()
                str(4) = dr("ITEM_ID").ToString()
                str(5) = dr("CATEGORY_ID").ToString()
                dgItemTemplate.Rows.Add(str)
            Loop
            dr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            DB.Dispose()
        End Try

    End Sub
    'ประกาศฟังก์ชั่น LoadData() ไว้เพื่อ Initialize ค่าจาก Database ขึ้นมาเก็บไว้ในตัวแปร ds เป็นชุดข้อมูลของ template พร้อมกับ fill ค่าลงใน combobox
    Private Sub LoadData()
        'ประกาศตัวแปร DB เป็น Oracle ใช้เรียกเก็บ Connect คำ sql ที่ใช้ในการดึงข้อมูล
        Dim DB As OracleConnection = New OracleConnection(oradb)
        Dim sSql As String
        Try
            DB.Open()
            'คำสั่ง sql คือการ select id,name จาก template ที่มี status เป็น 1 หรือคือ Active อยู่ และเป็นของสาขาที่ User login อยู่ แล้ว order ตามชื่อ
            sSql = "select ID, NAME from TEMPLATE"
            sSql = sSql & " Where status = 1 and campus_id = :CAMPUS_ID"
            sSql = sSql & " order by NAME"
            Dim cmd As OracleCommand = New OracleCommand(sSql, DB)
            cmd.CommandType = CommandType.Text
            cmd.BindByName = True
            cmd.Parameters.Add("CAMPUS_ID", campus_id)
            'ประกาศตัวแปร adpt เป็นตัวส่งผ่านจาก Database ไปเก็บไว้ใน ตัวแปร ds ทั้งหมด (id name)
            Dim adpt As OracleDataAdapter = New OracleDataAdapter(cmd)
            Dim ds As DataSet = New DataSet
            adpt.Fill(ds, "TEMPLATE")
            With cbTemplate
                'นำค่าใน ds(id name ) ใส่ลงใน combobox
                .DataSource = ds.Tables("TEMPLATE")
                .DisplayMember = "NAME" 'เอา name mapping ไปใส่ใน combobox
                .ValueMember = "ID" 'ส่ง id mapping ไปเก็บไว้ใน combobox
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            DB.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' The flag stays true across both loads because binding the combo's DataSource raises
    ''' SelectedIndexChanged. Without it, the handler would also load the grid before the explicit
    ''' call.
    ''' </summary>
    Private Sub frmItemTemplateOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FirstLoadForm = True
        LoadData()
        LoadItemTemplate()
        FirstLoadForm = False
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Sends one UPDATE per grid row through a single reused command. Parameters are cleared on
    ''' each pass so earlier rows' bindings do not pile up. Each row is matched by the item ID from
    ''' hidden cell 4 and the selected template ID, and DISP is sent as the text of cell 0. Nothing
    ''' wraps the loop in a transaction, so if a row fails, rows already updated stay updated and
    ''' only the exception message is shown.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Dim DB As OracleConnection = New OracleConnection(oradb)
        Try
            DB.Open()
            Dim iRow As Integer
            Dim str As String
            Dim DATA As New OracleCommand

            For iRow = 0 To dgItemTemplate.RowCount - 1

                str = "UPDATE ITEM_TEMPLATE "
                str = str & " SET DISP = :DISP"
                str = str & " WHERE ITEM_ID = :ITEM_ID"
                str = str & " AND TEMPLATE_ID = :TEMPLATE_ID"

                With DATA
                    .CommandType = CommandType.Text
                    .Connection = DB
                    .CommandText = str
                    .BindByName = True
                    .Parameters.Clear()
                    .Parameters.Add("DISP", dgItemTemplate.Rows(iRow).Cells(0).Value.ToString)
                    .Parameters.Add("ITEM_ID", dgItemTemplate.Rows(iRow).Cells(4).Value.ToString)
                    .Parameters.Add("TEMPLATE_ID", cbTemplate.SelectedValue.ToString)
                    .ExecuteNonQuery()

                End With
            Next
            MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            DB.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Skipped while the form is loading. Afterwards, picking another template reloads the grid and
    ''' discards any unsaved order edits.
    ''' </summary>
    Private Sub cbTemplate_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbTemplate.SelectedIndexChanged
        If FirstLoadForm = True Then Exit Sub
        LoadItemTemplate()
    End Sub

    Private Sub dgItemTemplate_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItemTemplate.CellContentClick

    End Sub

    Private Sub dgItemTemplate_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItemTemplate.CellValidated

    End Sub

    Private Sub dgItemTemplate_CellValidating(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellValidatingEventArgs) Handles dgItemTemplate.CellValidating

    End Sub
End Class
