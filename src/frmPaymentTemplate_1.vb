' Collects the payer for a payment form, either by picking a customer found in an Oracle search or
' by typing a person or outside organization by hand. A search fills dgCustomer, and clicking a
' row copies that customer into the shared config module and the text boxes. The private
' CustomerInDB flag records which of the two modes is active: a row click sets it, while checking
' chkInDB switches to manual entry and clears it. btnNext_Click reads that flag, checks the
' required field for the mode, writes config and opens the next form in the frmMain MDI parent.
Imports Oracle.DataAccess.Client
Public Class frmPaymentTemplate_1

    '**************************************************************
    ' Data member
    '**************************************************************
    Private CustomerInDB As Boolean = False

    Private Sub frmPaymentTemplate_1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.cbTitle.Items.Add("นาย")
        Me.cbTitle.Items.Add("นาง")
        Me.cbTitle.Items.Add("นางสาว")
        Me.cbTitle.Items.Add("ไม่ระบุ")
        ' Index 3 selects the fourth added entry, so a title starts out unspecified until a row or
        ' the user sets one.
        Me.cbTitle.SelectedIndex = 3

        DisableInput()
    End Sub

    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click
        frmPaymentTemplate.MdiParent = frmMain
        frmPaymentTemplate.Show()
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click

        ' The connection is disposed in Finally, so it is released even if the query or grid
        ' binding throws.
        Dim ora As New OracleConnection(config.oradb)

        Try

            ora.Open()

            Dim keyword As String = Me.txtKeyword.Text.Trim

            Dim sql As String = "SELECT C.TITLE,C.FNAME,C.LNAME,NVL(C.STUDENT_NO,C.DESC1) CCODE,O.NAME,C.ID,DECODE(C.TYPE,1,'นักศึกษา',2,'บุคลากร',3,'หน่วยงานภายนอก') C_TYPE "
            sql &= ",DECODE(C.TYPE,3,DESC2) DETAIL "
            sql &= " FROM CUSTOMER C , ORGANIZE O "
            ' The campus filter is concatenated in, while the user's keyword is only ever bound as
            ' a parameter.
            sql &= " WHERE C.ORGANIZE_ID = O.ID(+) AND O.CAMPUS_ID = " & config.campus_id
            ' Oracle treats an empty string as NULL and concatenation skips NULL, so a blank
            ' keyword becomes '%%' and matches every row where any of the five columns is not
            ' null.
            sql &= " AND (C.FNAME LIKE '%' || :kw1 || '%' "
            sql &= " OR C.LNAME LIKE '%' || :kw2 || '%' "
            sql &= " OR C.STUDENT_NO LIKE '%' || :kw3 || '%' "
            sql &= " OR C.DESC1 LIKE '%' || :kw4 || '%' "
            sql &= " OR C.DESC2 LIKE '%' || :kw5 || '%' ) "
            sql &= " ORDER BY C.FNAME,C.LNAME"

            Dim comm As New OracleCommand(sql, ora)
            comm.CommandType = CommandType.Text
            ' The text uses five separately named placeholders, all holding the same keyword, so
            ' binding must be by name rather than by position.
            comm.BindByName = True
            comm.Parameters.Add("kw1", OracleDbType.Varchar2).Value = keyword
            comm.Parameters.Add("kw2", OracleDbType.Varchar2).Value = keyword
            comm.Parameters.Add("kw3", OracleDbType.Varchar2).Value = keyword
            comm.Parameters.Add("kw4", OracleDbType.Varchar2).Value = keyword
            comm.Parameters.Add("kw5", OracleDbType.Varchar2).Value = keyword

            Dim adpt As New OracleDataAdapter(comm)
            Dim ds As New DataSet()
            adpt.Fill(ds)

            With dgCustomer
                .DataSource = ds.Tables(0)
                .Columns.Item(0).HeaderText = "คำนำหน้า"
                .Columns.Item(1).HeaderText = "ชื่อ"
                .Columns.Item(2).HeaderText = "นามสกุล"
                .Columns.Item(3).HeaderText = "รหัส"
                .Columns.Item(4).HeaderText = "หน่วยงาน"
                .Columns.Item(0).Width = 50
                .Columns.Item(1).Width = 100
                .Columns.Item(2).Width = 100
                .Columns.Item(3).Width = 100
                .Columns.Item(4).Width = 200
                ' Columns 5 (customer ID) and 6 (type label) are hidden, but dgCustomer_CellClick
                ' still reads them by index, so the SELECT column order must not change.
                .Columns.Item(5).Visible = False
                .Columns.Item(6).Visible = False
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ora.Dispose()
        End Try

    End Sub

    Private Sub dgCustomer_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCustomer.CellClick

        If dgCustomer.Rows.Count = 0 Then
            CustomerInDB = False
            Exit Sub
        End If

        DisableInput()
        CustomerInDB = True

        ' Appending "" turns a DBNull cell into an empty string before it is stored.
        config.TITLE = Me.dgCustomer.CurrentRow.Cells(0).Value & ""
        config.FNAME = Me.dgCustomer.CurrentRow.Cells(1).Value & ""
        config.LNAME = Me.dgCustomer.CurrentRow.Cells(2).Value & ""
        config.CCODE = Me.dgCustomer.CurrentRow.Cells(3).Value & ""
        config.ORGANIZE = Me.dgCustomer.CurrentRow.Cells(4).Value
        config.CUSTOMER_ID = Me.dgCustomer.CurrentRow.Cells(5).Value

        Me.lblCustomerType.Text = Me.dgCustomer.CurrentRow.Cells(6).Value
        'บันทึกรายละเอียดชื่อหน่วยงาณภายนอกด้วย
        If Me.lblCustomerType.Text = "หน่วยงานภายนอก" Then
            ' Only the label the query gives to TYPE 3 brings DETAIL (column 7) into txtDesc2;
            ' other types leave it empty.
            Me.txtDesc2.Text = Me.dgCustomer.CurrentRow.Cells(7).Value & ""
        Else
            Me.txtDesc2.Clear()
        End If

        Select Case config.TITLE
            Case "นาย"
                Me.cbTitle.SelectedIndex = 0
            Case "นาง"
                Me.cbTitle.SelectedIndex = 1
            Case "นางสาว"
                Me.cbTitle.SelectedIndex = 2
            Case Else
                ' A title outside the first three list entries is written as the combo text
                ' instead of selecting an item.
                Me.cbTitle.Text = config.TITLE
        End Select

        Me.txtFNAME.Text = config.FNAME
        Me.txtLNAME.Text = config.LNAME
        Me.txtCustomerID.Text = config.CCODE
        Me.txtOrganize.Text = config.ORGANIZE
        ' If the box was checked, this raises chkInDB_CheckedChanged and then DisableInput, which
        ' locks fields but keeps the values just shown.
        Me.chkInDB.Checked = False
    End Sub

    Private Sub DisableInput()
        Me.txtCustomerID.ReadOnly = True
        Me.txtDesc2.ReadOnly = True
        Me.txtFNAME.ReadOnly = False
        Me.txtLNAME.ReadOnly = False
        Me.txtOrganize.ReadOnly = True
        Me.cbTitle.Enabled = False
        ' Zero marks that no manual-entry organization is in use; EnableInput replaces it.
        config.ORGANIZE_ID = 0
    End Sub

    Private Sub EnableInput()
        Me.lblCustomerType.Text = "บุคคล/หน่วยงานภายนอก"
        Me.txtCustomerID.ReadOnly = False
        Me.txtDesc2.ReadOnly = False
        Me.txtFNAME.ReadOnly = False
        Me.txtLNAME.ReadOnly = False
        Me.txtOrganize.ReadOnly = True
        Me.txtOrganize.Text = "บุคคล/หน่วยงานภายนอก"
        Me.cbTitle.Enabled = True
        ' String concatenation appends the digits 999 to the campus ID, so campus 2 gives 2999.
        config.ORGANIZE_ID = config.campus_id & "999"
        Me.txtFNAME.Clear()
        Me.txtLNAME.Clear()
        Me.txtDesc2.Clear()
        Me.txtCustomerID.Clear()
        Me.cbTitle.Focus()
        ' Manual entry mode means btnNext_Click takes its Else branch and requires txtDesc2.
        CustomerInDB = False
    End Sub

    Private Sub chkInDB_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkInDB.CheckedChanged
        If Me.chkInDB.Checked Then
            EnableInput()
        Else
            DisableInput()
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' Cleared first so an address typed on an earlier pass is not carried into a database
        ' customer.
        config.Address = "" 'Clear
        If CustomerInDB Then

            ' With no code, the click is ignored silently; CCODE and CUSTOMER_ID keep the values
            ' set by the row click.
            If Me.txtCustomerID.Text.Length = 0 Then
                Exit Sub
            End If

            config.ORGANIZE = Me.txtOrganize.Text.Trim
            config.TITLE = Me.cbTitle.Text
            config.FNAME = Me.txtFNAME.Text.Trim
            config.LNAME = Me.txtLNAME.Text.Trim

        Else
            'บุคคลทั้่วไปเป็
            If Me.txtDesc2.Text.Length = 0 Then
                Me.txtDesc2.Focus()
                Exit Sub
            End If

            config.TITLE = Me.cbTitle.Text
            config.FNAME = Me.txtFNAME.Text.Trim
            config.LNAME = Me.txtLNAME.Text.Trim

            If Me.txtCustomerID.Text.Length = 0 Then
                ' A blank code is stored as 0, so manual entries always carry some code.
                config.CCODE = 0
            Else
                config.CCODE = Me.txtCustomerID.Text.Trim
            End If

            config.ORGANIZE = Me.txtDesc2.Text.Trim
            config.Address = Me.txtDesc3.Text.Trim

        End If

        frmPaymentTemplate_2.MdiParent = frmMain
        frmPaymentTemplate_2.Show()
        Me.Close()
    End Sub

    Private Sub dgCustomer_CellDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgCustomer.CellDoubleClick
        ' A double-click first raises the click handlers, so config already holds the row's
        ' customer before this runs.
        btnNext_Click(sender, e)
    End Sub
End Class
