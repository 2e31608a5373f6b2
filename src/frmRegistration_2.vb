' Shows the fee items of one registration template in a grid, keeps a running total as the user
' enters credit counts and per-credit prices, and saves a receipt with its item rows to Oracle in
' one transaction. On load, LoadData fills the header labels and LoadItemTemplate fills the grid
' and the total. Each finished cell edit recomputes every row's amount and the total label. Saving
' reads that label and the grid, inserts the receipt and its items, commits, advances frmMain's
' reference number, opens the report form and closes this form.
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types

Public Class frmRegistration_2

    ''' <summary>
    ''' Running total shared by the loader and the edit handler; the loader only adds to it, while
    ''' the edit handler resets it to 0 and sums again.
    ''' </summary>
    Dim TotalAmount As Decimal = 0.0
    ''' <summary>
    ''' Held at class level so the save's Catch block can roll back whatever transaction
    ''' BeginTransaction opened.
    ''' </summary>
    Dim trans As OracleTransaction

    ''' <summary>
    ''' The book and reference numbers copied here are read back from the labels when the receipt is
    ''' saved. The title is joined to the first name with no space between them.
    ''' </summary>
    Private Sub LoadData()
        lblBookNo.Text = frmMain.txtBookNo.Text
        lblRefNo.Text = frmMain.txtRefNo.Text
        lblFullName.Text = config.TITLE & config.FNAME & " " & config.LNAME
        lblOrganize.Text = config.ORGANIZE
        lblTemplateName.Text = config.TEMPLATE_NAME
    End Sub

    ''' <summary>
    ''' Fills the six-column grid from the template's items and sets lblTotal to the sum of their
    ''' default amounts; any error is shown in a message box and the connection is disposed either
    ''' way.
    ''' </summary>
    Private Sub LoadItemTemplate()

        Dim conn As New OracleConnection(config.oradb)
        Dim command As OracleCommand

        Dim myrow() As String


        Dim reader As OracleDataReader
        Dim sSQL As String
        Dim xi As Integer
        Try
            conn.Open()
            ' Only an active template (STATUS = 1) of the configured campus and template ID is
            ' read, in display order and then by item name.
            sSQL = "SELECT I.NAME ITEM_NAME, I.DEFAULT_AMOUNT , I.ID ITEM_ID ,I.MASTER "
            sSQL = sSQL & " FROM ITEM I , ITEM_TEMPLATE IT , TEMPLATE T "
            sSQL = sSQL & " WHERE T.ID = IT.TEMPLATE_ID AND I.ID = IT.ITEM_ID AND T.STATUS = 1 AND T.CAMPUS_ID = :campus_id AND T.ID = :template_id"
            sSQL = sSQL & " ORDER BY IT.DISP ,I.NAME "
            command = New OracleCommand(sSQL, conn)
            command.CommandType = CommandType.Text
            command.Parameters.Add(New OracleParameter("campus_id", config.campus_id))
            command.Parameters.Add(New OracleParameter("template_id", config.TEMPLATE_ID))
            reader = command.ExecuteReader()
            With dgItemTemplate
                ' Column layout used by index everywhere: 0 item name, 1 credit count, 2 price per
                ' credit, 3 amount, 4 hidden item ID, 5 hidden master flag.
                .ColumnCount = 6
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect

                .Columns(0).HeaderText = "รายการค่าธรรมเนียม"
                .Columns(1).HeaderText = "จำนวนหน่วยกิต"
                .Columns(2).HeaderText = "หน่วยกิตละ(บาท)"
                .Columns(3).HeaderText = "ค่าใช้จ่าย(บาท)"
                .Columns(0).Width = 200
                .Columns(1).Width = 100
                .Columns(2).Width = 100
                .Columns(3).Width = 100
                .Columns(4).Visible = False
                .Columns(5).Visible = False
                .Columns(0).ReadOnly = True
                .Columns(1).ReadOnly = False
                .Columns(2).ReadOnly = False
                .Columns(3).ReadOnly = False
                ' Credit and price cells are gray by default; master rows turn them white below to
                ' show they can be edited.
                .Columns(1).DefaultCellStyle.BackColor = Color.DarkGray
                .Columns(2).DefaultCellStyle.BackColor = Color.DarkGray
            End With

            ' One array is reused for every row; slots 0, 3, 4 and 5 are overwritten on each pass
            ' and slots 1 and 2 in either branch.
            ReDim myrow(6)
            xi = 0
            While reader.Read
                myrow(0) = reader.Item("ITEM_NAME").ToString
                myrow(3) = CType(reader.Item("DEFAULT_AMOUNT"), String)
                myrow(4) = CType(reader.Item("ITEM_ID"), String)
                myrow(5) = CType(reader.Item("MASTER"), String)

                ' The master flag string is compared with the number 1 by VB conversion. Master
                ' rows start with credits and price at "0"; other rows leave them blank.
                If myrow(5) = 1 Then ' Master
                    myrow(1) = "0"
                    myrow(2) = "0"

                Else
                    myrow(1) = ""
                    myrow(2) = ""
                End If



                ' Every row's default amount counts, master rows included, until an edit
                ' recomputes. Defaults of 500 and 1000 give a total of 1500.
                TotalAmount += CDbl(myrow(3))

                With dgItemTemplate
                    ' xi is the index of the row just added, which matches only because rows are
                    ' added in order into the grid. Master rows lock the amount, since it is
                    ' computed from credits times price; other rows keep the amount editable and
                    ' lock credits and price.
                    .Rows.Add(myrow)

                    If myrow(5) = 1 Then ' Master
                        .Rows.Item(xi).Cells(1).ReadOnly = False
                        .Rows.Item(xi).Cells(2).ReadOnly = False
                        .Rows.Item(xi).Cells(3).ReadOnly = True
                        .Rows.Item(xi).Cells(1).Style.BackColor = Color.White
                        .Rows.Item(xi).Cells(2).Style.BackColor = Color.White
                    Else
                        .Rows.Item(xi).Cells(1).ReadOnly = True
                        .Rows.Item(xi).Cells(2).ReadOnly = True
                    End If
                End With
                xi = xi + 1
            End While

            reader.Close()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            conn.Dispose()

        End Try


        ' Runs after the Try, so a partial load still shows the sum of the rows read before the
        ' error.
        lblTotal.Text = TotalAmount

    End Sub

    Private Sub frmRegistration_2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Labels first, then the grid and total.
        LoadData()
        LoadItemTemplate()
    End Sub

    Private Sub btnSaveAndPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAndPrint.Click

        Dim p_Receipt_ID As Int32
        Dim iRecCount As Integer = 0
        ' The label text is compared numerically; a zero total saves nothing and leaves the form
        ' open.
        If lblTotal.Text = 0.0 Then
            Exit Sub
        End If


        Dim conn As New OracleConnection(config.oradb)

        ' Only rows with a nonzero amount become receipt items, as the total counts them. The same
        ' test decides which rows are inserted below.
        For i As Integer = 0 To dgItemTemplate.RowCount - 1
            If dgItemTemplate.Rows(i).Cells(3).Value <> 0 Then
                iRecCount = iRecCount + 1
            End If
        Next i

        ' The save is refused once 12 or more rows carry an amount.
        If iRecCount > 11 Then
            MessageBox.Show("ไม่สามารถพิมพ์ใบเสร็จที่มีจำนวนรายการมากกว่า 12 รายการได้ " & vbCrLf & "กรุณาแยกรายการในใบเสร็จเป็น 2 ใบ", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Exit Sub
        End If

        Dim bRet As Boolean = False

        Try
            conn.Open()

            Dim command2 As New OracleCommand
            ' Receipt and item inserts share this transaction so they are committed or rolled back
            ' together.
            trans = conn.BeginTransaction
            command2.Transaction = trans

            Dim sSQL As String
            sSQL = "INSERT INTO RECEIPT(ID,SEMESTER_ID,CUSTOMER_ID,BOOKNO,REFNO,ACTIVE,DATETIME,TEMPLATE_ID,DESCRIPTION,AUTHOR,AMOUNT,AUTHOR_ID,TITLE,FNAME,LNAME) "
            sSQL = sSQL & " Values(RECEIPT_ID_SEQ.NEXTVAL"
            sSQL = sSQL & " , :semester_id"
            sSQL = sSQL & " , :customer_id"
            sSQL = sSQL & " , :bookno"
            sSQL = sSQL & " , :refno"
            sSQL = sSQL & " ,1 " 'ACTIVE
            sSQL = sSQL & " , SYSDATE "
            sSQL = sSQL & " , :template_id"
            sSQL = sSQL & " , :description"
            sSQL = sSQL & " , :author"
            sSQL = sSQL & ", :amount"
            sSQL = sSQL & ", :author_id"
            sSQL = sSQL & " , :title"
            sSQL = sSQL & " , :fname"
            sSQL = sSQL & " , :lname"
            sSQL = sSQL & " ) "

            ' The sequence-generated receipt ID comes back through the Int64 output parameter p1.
            ' ODP.NET binds by position unless BindByName is set, so parameters are added in
            ' placeholder order.
            sSQL = sSQL & " returning ID into :p1 "

            command2.Parameters.Add(New OracleParameter("semester_id", config.SEMESTER_ID))
            command2.Parameters.Add(New OracleParameter("customer_id", config.CUSTOMER_ID))
            command2.Parameters.Add(New OracleParameter("bookno", lblBookNo.Text))
            command2.Parameters.Add(New OracleParameter("refno", lblRefNo.Text))
            command2.Parameters.Add(New OracleParameter("template_id", config.TEMPLATE_ID))
            command2.Parameters.Add(New OracleParameter("description", txtDescription.Text.Trim))
            command2.Parameters.Add(New OracleParameter("author", config.Author))
            ' The header amount is whatever lblTotal last showed, not a fresh sum of the grid.
            command2.Parameters.Add(New OracleParameter("amount", CDbl(lblTotal.Text)))
            command2.Parameters.Add(New OracleParameter("author_id", config.Author_ID))
            command2.Parameters.Add(New OracleParameter("title", config.TITLE))
            command2.Parameters.Add(New OracleParameter("fname", config.FNAME))
            command2.Parameters.Add(New OracleParameter("lname", config.LNAME))

            Dim obj_Receipt_pk_id As OracleParameter
            obj_Receipt_pk_id = New OracleParameter("p1", OracleDbType.Int64)
            obj_Receipt_pk_id.Direction = ParameterDirection.Output

            command2.Parameters.Add(obj_Receipt_pk_id)

            With command2
                .CommandType = CommandType.Text
                .Connection = conn
                .CommandText = sSQL
                .ExecuteNonQuery()
            End With

            ' The returned ID goes through its string form into an Int32 and becomes the foreign
            ' key of every item row.
            p_Receipt_ID = obj_Receipt_pk_id.Value.ToString


            For i As Integer = 0 To dgItemTemplate.RowCount - 1
                If dgItemTemplate.Rows(i).Cells(3).Value <> 0 Then

                    ' The same command is reused per item, so the previous row's parameters are
                    ' cleared first; they are added again in placeholder order.
                    command2.Parameters.Clear()
                    command2.Parameters.Add(New OracleParameter("receipt_id", p_Receipt_ID))
                    command2.Parameters.Add(New OracleParameter("item_id", dgItemTemplate.Rows(i).Cells(4).Value))
                    command2.Parameters.Add(New OracleParameter("template_id", config.TEMPLATE_ID))
                    command2.Parameters.Add(New OracleParameter("amount", dgItemTemplate.Rows(i).Cells(3).Value))

                    ' Master rows also store the credit count and price per credit as DESC1 and
                    ' DESC2.
                    If dgItemTemplate.Rows(i).Cells(5).Value = 1 Then ' Master
                        sSQL = "INSERT INTO ITEM_TEMPLATE_RECEIPT(RECEIPT_ID,ITEM_TEMPLATE_ITEM_ID,ITEM_TEMPLATE_TEMPLATE_ID,AMOUNT,DESC1,DESC2) "
                        sSQL += " Values(:receipt_id"
                        sSQL += " , :item_id"
                        sSQL += " , :template_id"
                        sSQL += " , :amount"
                        sSQL += " , :desc1"
                        sSQL += " , :desc2"
                        sSQL += " )"
                        command2.Parameters.Add(New OracleParameter("desc1", dgItemTemplate.Rows(i).Cells(1).Value))
                        command2.Parameters.Add(New OracleParameter("desc2", dgItemTemplate.Rows(i).Cells(2).Value))
                    Else
                        sSQL = "INSERT INTO ITEM_TEMPLATE_RECEIPT(RECEIPT_ID,ITEM_TEMPLATE_ITEM_ID,ITEM_TEMPLATE_TEMPLATE_ID,AMOUNT) "
                        sSQL += " Values(:receipt_id"
                        sSQL += " , :item_id"
                        sSQL += " , :template_id"
                        sSQL += " , :amount"
                        sSQL += " )"
                    End If

                    With command2
                        .CommandType = CommandType.Text
                        .Connection = conn
                        .CommandText = sSQL
                        .ExecuteNonQuery()
                    End With


                End If
            Next i

            ' bRet marks success for the code after the Try; it is set only once every insert has
            ' run.
            bRet = True
            trans.Commit()
        Catch ex As Exception
            'rollback the transaction 
            If trans IsNot Nothing Then
                ' Undoes the receipt and any item rows already inserted before the failure.
                trans.Rollback()
            End If
            MessageBox.Show(ex.Message)
        Finally
            conn.Dispose()

        End Try


        If bRet Then
            ' The report form reads these config values. The reference number text gets numeric
            ' addition, so "105" becomes 106.
            config.BookNO = lblBookNo.Text
            config.RefNo = CInt(lblRefNo.Text)
            config.ReceiptID = p_Receipt_ID
            frmMain.txtRefNo.Text = frmMain.txtRefNo.Text + 1
            ' open report 
            frmInvoiceRegistration_rpt.MdiParent = frmMain
            frmInvoiceRegistration_rpt.Show()
        Else
            MessageBox.Show("เกิดข้อผิดพลาดในการบันทึกรายการใบเสร็จ : ทำรายการไม่สำเร็จ", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
        End If


        ' close form
        Me.Close()
    End Sub

    ''' <summary>
    ''' Recomputes every row on each finished edit. For a master row with numeric credits and price,
    ''' amount = credits × price, e.g. 3 × 800 = 2400. Any exception shows a message and sets the
    ''' total label to "0.00".
    ''' </summary>
    Private Sub dgItemTemplate_CellEndEdit(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgItemTemplate.CellEndEdit
        TotalAmount = 0.0
        Try
            For i As Integer = 0 To dgItemTemplate.RowCount - 1
                If IsNumeric(dgItemTemplate.Rows(i).Cells(3).Value) Then

                    If dgItemTemplate.Rows(i).Cells(5).Value = 1 Then ' Master
                        If IsNumeric(dgItemTemplate.Rows(i).Cells(1).Value) And IsNumeric(dgItemTemplate.Rows(i).Cells(2).Value) Then
                            dgItemTemplate.Rows(i).Cells(3).Value = dgItemTemplate.Rows(i).Cells(1).Value * dgItemTemplate.Rows(i).Cells(2).Value
                        Else
                            ' When the credit count or the price is not numeric, both are reset to
                            ' 0, and so is the amount.
                            dgItemTemplate.Rows(i).Cells(1).Value = 0
                            dgItemTemplate.Rows(i).Cells(2).Value = 0
                            dgItemTemplate.Rows(i).Cells(3).Value = 0

                        End If
                    End If

                    TotalAmount = TotalAmount + dgItemTemplate.Rows(i).Cells(3).Value
                Else
                    ' A non-numeric amount is set to 0 and left out of the total.
                    dgItemTemplate.Rows(i).Cells(3).Value = 0
                End If
            Next i

            lblTotal.Text = TotalAmount

        Catch ex As Exception
            MessageBox.Show("เกิดข้อผิดพลาด : บันทึกข้อมูลเป็นตัวเลขที่นั้น", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            lblTotal.Text = "0.00"
        End Try

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closes without saving anything.
        Me.Close()
    End Sub
End Class
