' Searches receipts for the configured campus in Oracle, fills dgReceipt with them, and loads the
' clicked receipt's fee items into dgItem. The buttons all act on the row selected in dgReceipt
' and read its cells by position, so the column order of the search SELECT is a contract: 5 book
' number, 6 reference number, 8 status text, 11 receipt ID, 13 template master. The two print
' buttons copy those values into shared config fields and then show a report form as an MDI child
' of frmMain. Cancel asks for a reason, sets the receipt inactive, then clears both grids so a new
' search is needed.
Imports Oracle.DataAccess.Client

Public Class frmInvoiceSearch
    ''' <summary>
    ''' Set true only after a receipt's items have loaded. A new search or a cancel sets it back to
    ''' false, so the print and cancel buttons need a fresh row click first.
    ''' </summary>
    Dim SelectRow As Boolean = False
    ''' <summary>
    ''' Uses the selected receipt row's reference number, book number and ID as bind values. It
    ''' joins through ITEM_TEMPLATE_RECEIPT to list each item name with its amount and binds the
    ''' result to dgItem. If no row is selected, SelectedRows(0) throws inside the Try, so the user
    ''' sees the message and the grid keeps its old contents.
    ''' </summary>
    Private Sub LoadItemReceipt()
        Dim cn As New OracleConnection(config.oradb)
        Try
            cn.Open()
            Dim sql As String
            sql = "SELECT I.NAME ITEM_NAME, ITP.AMOUNT "
            sql &= " FROM ITEM I , RECEIPT R  , ITEM_TEMPLATE IT ,ITEM_TEMPLATE_RECEIPT ITP "
            sql &= " WHERE R.ID = ITP.RECEIPT_ID "
            sql &= " AND ITP.ITEM_TEMPLATE_ITEM_ID = IT.ITEM_ID "
            sql &= " AND ITP.ITEM_TEMPLATE_TEMPLATE_ID = IT.TEMPLATE_ID "
            sql &= " AND IT.ITEM_ID = I.ID "

            ' All three filters must match. The ID already picks out one receipt; the book and
            ' reference numbers must also agree with it.
            sql &= " AND R.REFNO = :refno"
            sql &= " AND R.BOOKNO = :bookno "
            sql &= " AND R.ID = :rid"

            ' Items are listed in the template's display order, with name as the tie-breaker.
            sql &= " ORDER BY IT.DISP ,I.NAME "


            Dim cmd As New OracleCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            ' With BindByName the provider matches parameters by placeholder name rather than by
            ' the order they were added.
            cmd.BindByName = True
            ' Cells 6, 5 and 11 are REFNO, BOOKNO and R.ID, following the column order of the
            ' search query in btnSearch_Click.
            cmd.Parameters.Add(New OracleParameter("refno", dgReceipt.Rows(dgReceipt.SelectedRows(0).Index).Cells(6).Value))
            cmd.Parameters.Add(New OracleParameter("bookno", dgReceipt.Rows(dgReceipt.SelectedRows(0).Index).Cells(5).Value))
            cmd.Parameters.Add(New OracleParameter("rid", dgReceipt.Rows(dgReceipt.SelectedRows(0).Index).Cells(11).Value))

            Dim da As New OracleDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds)

            With Me.dgItem
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .DataSource = ds.Tables(0)
                .Columns(0).HeaderText = "รายการค่าธรรมเนียม"
                .Columns(1).HeaderText = "ค่าใช้จ่าย(บาท)"
                .Columns(0).Width = 500
                .Columns(1).Width = 150
            End With

            ' Reached only after the fill and the column setup have worked; an exception skips
            ' this and leaves the flag unchanged.
            SelectRow = True


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try
    End Sub
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' Only the name box is trimmed here. A reference or book number made only of spaces still
        ' counts as input and runs the search.
        If txtBookNo.Text.Length = 0 And txtRefNo.Text.Length = 0 And txtName.Text.Trim.Length = 0 Then
            Return

        End If

        Dim cn As New OracleConnection(config.oradb)
        Try
            cn.Open()
            Dim sql As String

            ' CCODE is STUDENT_NO when TYPE is 1 and DESC1 otherwise. ACTIVE is turned into a text
            ' label, and the cancel and invoice buttons compare cell 8 against the label given for
            ' 0. Adding or reordering columns here moves every cell index used elsewhere in the
            ' form.
            sql = "SELECT C.TITLE,C.FNAME,C.LNAME,DECODE(TYPE,1,C.STUDENT_NO,DESC1) CCODE,O.NAME,R.BOOKNO,R.REFNO,R.AMOUNT,DECODE(R.ACTIVE,0,'ยกเลิก',1,'ใช้งาน') ACTIVE,R.DESCRIPTION,R.CANCEL_DETAIL,R.ID ,R.DATETIME,T.MASTER,C.DESC2"
            sql &= " FROM CUSTOMER C , RECEIPT R , ORGANIZE O ,TEMPLATE T "
            sql &= " WHERE (C.ORGANIZE_ID = O.ID) "
            sql &= " AND C.ID = R.CUSTOMER_ID"
            sql &= " AND T.ID = R.TEMPLATE_ID "

            ' The campus restriction is applied on every search, whatever the boxes contain.
            sql &= " AND O.CAMPUS_ID = " & config.campus_id


            If txtRefNo.Text.Length > 0 Then
                ' Substring match: the bind value is wrapped in '%' on both sides, so a reference
                ' of 12 matches 1203 as well as 5120.
                sql &= " AND R.REFNO like '%' || :refno || '%'"
            End If

            If txtBookNo.Text.Length > 0 Then
                sql &= " AND R.BOOKNO like '%' || :bookno || '%'"
            End If
            If txtName.Text.Length > 0 Then
                ' Three separate placeholders are used, each bound to the same trimmed text, so
                ' one entry is looked for in first name, last name or DESC2.
                sql &= " AND (C.FNAME like '%' || :name1 || '%' OR C.LNAME like '%' || :name2 || '%' OR C.DESC2 like '%' || :name3 || '%' )"
            End If
            ' Users with role 1 only see receipts they authored.
            If config.ROLE_ID = 1 Then
                sql &= " AND R.AUTHOR_ID = " & config.Author_ID
            End If

            sql &= " ORDER BY R.BOOKNO , R.REFNO "

            Dim cmd As New OracleCommand(sql, cn)
            cmd.CommandType = CommandType.Text
            cmd.BindByName = True
            ' Parameters are added under the same conditions as their clauses, so each placeholder
            ' in the SQL has exactly one bound value. The reference is bound untrimmed and the
            ' book number trimmed.
            If txtRefNo.Text.Length > 0 Then
                cmd.Parameters.Add(New OracleParameter("refno", txtRefNo.Text))
            End If
            If txtBookNo.Text.Length > 0 Then
                cmd.Parameters.Add(New OracleParameter("bookno", txtBookNo.Text.Trim))
            End If
            If txtName.Text.Length > 0 Then
                cmd.Parameters.Add(New OracleParameter("name1", txtName.Text.Trim))
                cmd.Parameters.Add(New OracleParameter("name2", txtName.Text.Trim))
                cmd.Parameters.Add(New OracleParameter("name3", txtName.Text.Trim))
            End If

            Dim da As New OracleDataAdapter(cmd)
            Dim ds As New DataSet
            da.Fill(ds)

            With Me.dgReceipt
                ' Full rows before the data, so the first row stands selected: Mono raises CellClick
                ' before it selects the clicked row.
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                .DataSource = ds.Tables(0)
                .Columns(0).HeaderText = "คำนำหน้า"
                .Columns(1).HeaderText = "ชื่อ"
                .Columns(2).HeaderText = "นามสกุล"
                .Columns(3).HeaderText = "รหัส"
                .Columns(4).HeaderText = "หน่วยงาน"
                .Columns(5).HeaderText = "ใบเสร็จเล่มที่"
                .Columns(6).HeaderText = "ใบเสร็จเลขที่"
                .Columns(7).HeaderText = "จำนวนเงิน(บาท)"
                .Columns(8).HeaderText = "สถานะใบเสร็จ"
                .Columns(9).HeaderText = "รายละเอียดเพิ่มเติม"
                .Columns(10).HeaderText = "รายละเอียดการยกเลิก(ถ้ามี)"
                .Columns(12).HeaderText = "วันที่ออกใบเสร็จ"
                .Columns(14).HeaderText = "ชื่อหน่วยงานภานนอก(ถ้ามี)"

                .Columns(0).Width = 50
                .Columns(1).Width = 100
                .Columns(2).Width = 100
                .Columns(3).Width = 100
                .Columns(4).Width = 100
                .Columns(5).Width = 50
                .Columns(6).Width = 50
                .Columns(7).Width = 150
                .Columns(8).Width = 50
                .Columns(9).Width = 200
                .Columns(10).Width = 200
                .Columns(11).Visible = False
                .Columns(12).Visible = True
                .Columns(13).Visible = False
                .Columns(14).Width = 200


            End With

            ' Clears the old items and the selection flag, so items from an earlier receipt never
            ' sit beside a new result list until a row is clicked.
            Me.dgItem.DataSource = Nothing
            SelectRow = False
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try


    End Sub

    ''' <summary>
    ''' Hands the selected receipt to the detail report form through config.BookNO, config.RefNo and
    ''' config.ReceiptID, set before Show.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        If SelectRow = False Then Return

        config.BookNO = Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(5).Value
        config.RefNo = Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(6).Value
        config.ReceiptID = Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(11).Value

        frmInvoiceDetail_rpt.MdiParent = frmMain
        frmInvoiceDetail_rpt.Show()

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        If SelectRow = False Then Return
        ' Cell 8 holds the DECODE label for ACTIVE = 0, so a receipt that is already cancelled
        ' stops here.
        If Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(8).Value = "ยกเลิก" Then
            MessageBox.Show("ใบเสร็จนี้มีสถานะยกเลิกอยู่แล้ว", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Return
        End If

        Dim MsgStr As String
        Dim Result As Integer

        MsgStr = "ต้องการยกเลิกใบเสร็จเล่มที่ " & Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(5).Value & " เลขที่ " & Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(6).Value
        ' Button2 is the default, so pressing Enter answers No.
        Result = MessageBox.Show(MsgStr, "Confirm ? ", MessageBoxButtons.YesNo, MessageBoxIcon.Question, MessageBoxDefaultButton.Button2)
        If Result = DialogResult.No Then Return

        Dim FlagCheck As Boolean = False
        MsgStr = ""
        ' Repeats until a non-blank reason is entered. InputBox returns an empty string on Cancel,
        ' which counts as blank, and answering No to the follow-up question leaves without
        ' updating.
        Do While Not (MsgStr.Trim.Length > 0 Or FlagCheck = True)
            MsgStr = InputBox("กรุณาระบุสาเหตุที่ยกเลิกใบเสร็จ", "ยกเลิกใบเสร็จ")
            If MsgStr.Trim.Length = 0 Then
                Result = MessageBox.Show("กรุณาระบุเหตุผลการยกเลิกใบเสร็จ : ต้องการยกเลิกใบเสร็จฉบับนี้ต่อหรือไม่ ?", "ยืนยันการทำงานต่อ ?", MessageBoxButtons.YesNo, MessageBoxIcon.Question)
                If Result = DialogResult.No Then
                    FlagCheck = True
                    Return
                Else
                    FlagCheck = False
                End If
            End If
        Loop

        Dim cn As New OracleConnection(config.oradb)
        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            sql = "UPDATE RECEIPT "
            ' ACTIVE = 0 is the value the search shows as cancelled. The cancel time comes from
            ' the database clock and the cancelling author from config.
            sql &= " SET ACTIVE = 0 , CANCEL_DETAIL = :detail , DATE_CANCEL = SYSDATE  , AUTHOR_CANCEL = " & config.Author_ID
            sql &= " WHERE ID = :rid"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                .Parameters.Add(New OracleParameter("detail", MsgStr.Trim))
                ' Cell 11 is R.ID from the search, so exactly the selected receipt is updated.
                .Parameters.Add(New OracleParameter("rid", Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(11).Value))
                .ExecuteNonQuery()
            End With
            MessageBox.Show("ยกเลิกใบเสร็จเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try
        ' Both grids and the row selection are cleared even when the update fails. The user has to
        ' search again to see the receipt's current status.
        Me.dgReceipt.DataSource = Nothing
        Me.dgItem.DataSource = Nothing
        SelectRow = False

    End Sub

    ''' <summary>
    ''' An empty grid, for example after a cancel has cleared the data source, returns before
    ''' LoadItemReceipt reads SelectedRows(0).
    ''' </summary>
    Private Sub dgReceipt_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgReceipt.CellClick
        If dgReceipt.Rows.Count = 0 Then Return
        LoadItemReceipt()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' A non-numeric reference is only warned about and refocused; e.Cancel is not set, so the
    ''' value can still be searched.
    ''' </summary>
    Private Sub txtRefNo_Validating(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles txtRefNo.Validating
        If Me.txtRefNo.Text.Length = 0 Then Return
        If Not IsNumeric(Me.txtRefNo.Text) Then
            Me.txtRefNo.Focus()
            Me.txtRefNo.SelectAll()
            MessageBox.Show("เลขที่ใบเสร็จต้องเป็นตัวเลขเท่านั้น", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If
    End Sub

    ''' <summary>
    ''' Prints the receipt on the continuous form, refusing receipts whose status label shows them
    ''' cancelled.
    ''' </summary>
    Private Sub btnPrintInvoice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintInvoice.Click
        If SelectRow = False Then Return

        If Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(8).Value = "ยกเลิก" Then
            MessageBox.Show("ใบเสร็จนี้มีสถานะยกเลิก จึงไม่สามารถพิมพ์บนใบเสร็จแบบต่อเนื่องได้", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Return
        End If


        ' Same hand-off through config as btnPrint_Click, done before the report form is chosen.
        config.BookNO = Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(5).Value
        config.RefNo = Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(6).Value
        config.ReceiptID = Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(11).Value

        ' Cell 13 is T.MASTER from the receipt's template. A value of 1 opens the registration
        ' report, and any other value opens frmInvoice_rpt.
        If Me.dgReceipt.Rows(Me.dgReceipt.SelectedRows(0).Index).Cells(13).Value = 1 Then
            frmInvoiceRegistration_rpt.MdiParent = frmMain
            frmInvoiceRegistration_rpt.Show()
        Else
            frmInvoice_rpt.MdiParent = frmMain
            frmInvoice_rpt.Show()

        End If

    End Sub
End Class
