' Shows a receipt header taken from frmMain and shared customer values, and fills a grid with the
' items of the selected template and their default amounts. The user can edit the amounts, and the
' total label is recomputed after each edit. On save, one Oracle transaction writes three things:
' a new customer when ORGANIZE_ID is set, the receipt, and one row for each nonzero item. The
' invoice report then opens. TotalAmount is shared by the loader and the edit handler, and the
' form-level trans lets the Catch block roll back whatever was inserted.
Imports Oracle.DataAccess.Client
Public Class frmPaymentTemplate_2
    ''' <summary>
    ''' Running sum shown in lblTotal. LoadItemTemplate only adds to it, so it relies on starting at
    ''' 0 when the form is created. CellEndEdit resets it before summing.
    ''' </summary>
    Dim TotalAmount As Decimal = 0
    Private Sub LoadData()
        lblBookNo.Text = frmMain.txtBookNo.Text
        lblRefNo.Text = frmMain.txtRefNo.Text
        lblFullName.Text = TITLE + FNAME + " " + LNAME
        lblOrganize.Text = ORGANIZE
        lblAddress.Text = Address
        lblTemplateName.Text = TEMPLATE_NAME
    End Sub
    ''' <summary>
    ''' Loads only an active template (STATUS = 1) for the current campus and TEMPLATE_ID, ordered
    ''' by display order and then name. Column 0 holds the read-only item name, column 1 the
    ''' editable amount, and hidden column 2 the item id used at save.
    ''' </summary>
    Private Sub LoadItemTemplate()
        Dim cn As New OracleConnection(oradb)
        Try
            cn.Open()
            Dim str As String
            str = "SELECT I.NAME ITEM_NAME, I.DEFAULT_AMOUNT , I.ID ITEM_ID "
            str += " FROM ITEM I , ITEM_TEMPLATE IT , TEMPLATE T "
            str += " WHERE T.ID = IT.TEMPLATE_ID AND I.ID = IT.ITEM_ID AND T.STATUS = 1 AND T.CAMPUS_ID = " & campus_id & " AND T.ID = " & TEMPLATE_ID
            str += " ORDER BY IT.DISP ,I.NAME "
            Dim cmd As New OracleCommand(str, cn)
            cmd.CommandType = CommandType.Text
            Dim dr As OracleDataReader = cmd.ExecuteReader
            With dgItemTemplate
                .ColumnCount = 3
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .Columns(0).HeaderText = "รายการค่าธรรมเนียม"
                .Columns(1).HeaderText = "ค่าใช้จ่าย(บาท)"
                .Columns(0).Width = 450
                .Columns(1).Width = 100
                .Columns(2).Visible = False
                .Columns(0).ReadOnly = True
                .Columns(1).ReadOnly = False
            End With
            Dim arrs(3) As String
            While dr.Read
                arrs(0) = dr("ITEM_NAME").ToString
                ' The amount goes into a string array and is converted back to a number when added
                ' to the total. For example, default amounts 500 and 1200 give a total of 1700.
                arrs(1) = dr("DEFAULT_AMOUNT")
                arrs(2) = dr("ITEM_ID")
                TotalAmount += arrs(1)
                dgItemTemplate.Rows.Add(arrs)
            End While
            dr.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The connection is released even when the query fails. The total label is still set
            ' afterwards from whatever was summed before the failure.
            cn.Dispose()
        End Try
        lblTotal.Text = TotalAmount
    End Sub
#Region "process"
    ''' <summary>
    ''' Kept at form level so the Catch block in btnSaveAndPrint_Click can roll back inserts made on
    ''' the open transaction.
    ''' </summary>
    Dim trans As OracleTransaction
#End Region


    ''' <summary>
    ''' The labels are filled before the grid, and the grid sets the initial total.
    ''' </summary>
    Private Sub frmPaymentTemplate_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call LoadData()
        Call LoadItemTemplate()
    End Sub

    Private Sub btnSaveAndPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndPrint.Click
        ' With a zero total, nothing is saved and the form stays open.
        If lblTotal.Text = 0 Then Exit Sub
        Dim cn As New OracleConnection(oradb)
        Dim Result As Boolean = False
        Dim ReceiptID As Integer
        Try
            cn.Open()
            Dim cmd As New OracleCommand
            Dim str As String
            Dim dr As OracleDataReader
            Dim i As Integer
            trans = cn.BeginTransaction
            cmd.Transaction = trans
            'check customer
            'if organize_id isn't nothing then insert new customer
            If ORGANIZE_ID <> Nothing Then
                str = "INSERT INTO CUSTOMER(ID,ORGANIZE_ID, TITLE, FNAME, LNAME, DESC1,DESC2,DESC3,TYPE) "
                str += " Values( CUSTOMER_ID_SEQ.NEXTVAL"
                str += " , " & ORGANIZE_ID
                str += " , :title"
                str += " , :fname"
                str += " , :lname"
                str += " , :desc1"
                str += " , :desc2"
                str += " , :desc3"
                str += " , 3 )"
                cmd.Parameters.Add("title", TITLE)
                cmd.Parameters.Add("fname", FNAME)
                cmd.Parameters.Add("lname", LNAME)
                cmd.Parameters.Add("desc1", CCODE)
                cmd.Parameters.Add("desc2", ORGANIZE)
                cmd.Parameters.Add("desc3", Address)
                With cmd
                    .CommandType = CommandType.Text
                    .Connection = cn
                    .CommandText = str
                    .ExecuteNonQuery()
                End With
                ' The same command object is reused, so old parameters must be removed before the
                ' next statement binds its own.
                cmd.Parameters.Clear()

                '#### GET CUSTOMER_ID_SEQ ####
                str = "SELECT CUSTOMER_ID_SEQ.CURRVAL FROM DUAL"
                cmd.CommandText = str
                dr = cmd.ExecuteReader
                dr.Read()
                CUSTOMER_ID = dr(0)
                dr.Close()
            End If
            'insert receipt 
            str = "INSERT INTO RECEIPT(ID,SEMESTER_ID,CUSTOMER_ID,BOOKNO,REFNO,ACTIVE,DATETIME,TEMPLATE_ID,DESCRIPTION,AUTHOR,AMOUNT,AUTHOR_ID,TITLE,FNAME,LNAME) "
            str += " Values(RECEIPT_ID_SEQ.NEXTVAL"
            str += " , " & SEMESTER_ID
            str += " , " & CUSTOMER_ID
            str += " , :bookno"
            str += " , :refno"
            str += " ,1 "
            str += " , SYSDATE "
            str += " , " & TEMPLATE_ID
            str += " , :description"
            str += " , :author"
            str += "," & CDbl(lblTotal.Text)
            str += "," & Author_ID
            str += " , :title"
            str += " , :fname"
            str += " , :lname"
            str += " ) "
            str += " returning ID into :p1 "
            cmd.Parameters.Add("bookno", lblBookNo.Text)
            cmd.Parameters.Add("refno", lblRefNo.Text)
            cmd.Parameters.Add("description", txtDescription.Text.Trim)
            cmd.Parameters.Add("author", Author)
            cmd.Parameters.Add("title", TITLE)
            cmd.Parameters.Add("fname", FNAME)
            cmd.Parameters.Add("lname", LNAME)
            Dim objparam As OracleParameter
            objparam = New OracleParameter("p1", OracleDbType.Decimal)
            objparam.Direction = ParameterDirection.Output
            cmd.Parameters.Add(objparam)
            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = str
                .ExecuteNonQuery()
            End With
            ' The output value is converted through its string form into the Integer ReceiptID.
            ReceiptID = (objparam.Value.ToString)
            For i = 0 To dgItemTemplate.RowCount - 1
                ' Only items with a nonzero amount are saved, as the total counts them. Column 2
                ' holds the hidden ITEM_ID.
                If dgItemTemplate.Rows(i).Cells(1).Value <> 0 Then
                    ' This also drops the receipt parameters, including p1, before each item
                    ' insert.
                    cmd.Parameters.Clear()
                    str = "INSERT INTO ITEM_TEMPLATE_RECEIPT(RECEIPT_ID,ITEM_TEMPLATE_ITEM_ID,ITEM_TEMPLATE_TEMPLATE_ID,AMOUNT) "
                    str += " Values(" & ReceiptID
                    str += " , :item_id"
                    str += " , " & TEMPLATE_ID
                    str += " , :amount"
                    str += " )"
                    cmd.Parameters.Add("item_id", OracleDbType.Decimal).Value = CDec(dgItemTemplate.Rows(i).Cells(2).Value)
                    cmd.Parameters.Add("amount", OracleDbType.Decimal).Value = CDec(dgItemTemplate.Rows(i).Cells(1).Value)
                    With cmd
                        .CommandType = CommandType.Text
                        .Connection = cn
                        .CommandText = str
                        .ExecuteNonQuery()
                    End With
                End If
            Next i
            Result = True
            trans.Commit()
        Catch ex As Exception
            ' Rolling back undoes the customer, receipt and item inserts together. The check
            ' covers a failure before BeginTransaction, such as cn.Open failing.
            If trans IsNot Nothing Then trans.Rollback()
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try
        ' The saved book, ref and receipt ids go into shared values for the invoice report. The
        ' ref number text in frmMain is increased numerically, so "105" becomes 106.
        If Result Then
            BookNO = lblBookNo.Text
            RefNo = lblRefNo.Text
            config.ReceiptID = ReceiptID
            frmMain.txtRefNo.Text += 1
            frmInvoice_rpt.MdiParent = frmMain
            frmInvoice_rpt.Show()
        Else
            MessageBox.Show("เกิดข้อผิดพลาดในการบันทึกรายการใบเสร็จ : ทำรายการไม่สำเร็จ", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If

        ' The form closes whether the save succeeded or not.
        Me.Close()
    End Sub

    Private Sub dgItemTemplate_CellEndEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItemTemplate.CellEndEdit
        ' The total is rebuilt from every row after any cell edit. For example, rows 500, "abc"
        ' and 300 turn "abc" into 0 and give 800.
        TotalAmount = 0
        Dim i As Integer
        For i = 0 To dgItemTemplate.RowCount - 1
            'รับเฉพาะตัวเลข หากกรอกค่าอย่างอื่นจะถูกแปลงเป็น 0
            If IsNumeric(dgItemTemplate.Rows(i).Cells(1).Value) = True Then
                'ผลรวมเริ่มต้นคือ 0 เพื่อบวก dgItemTemplate.Rows(i).Cells(1).Value
                TotalAmount += dgItemTemplate.Rows(i).Cells(1).Value
            Else
                dgItemTemplate.Rows(i).Cells(1).Value = 0
            End If
        Next i
        lblTotal.Text = TotalAmount

    End Sub

    Private Sub dgItemTemplate_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItemTemplate.CellContentClick

    End Sub

    ''' <summary>
    ''' Closes the form without writing anything.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub
End Class
