Imports Oracle.DataAccess.Client
''' <summary>
''' First step of a registration: pick a template and a customer row, then carry both on to
''' frmRegistration_2 through config.
''' </summary>
Public Class frmRegistration

    ''' <summary>
    ''' If loading fails, cbTemplate has no selection and btnNext refuses to continue.
    ''' </summary>
    Private Sub LoadTemplate()
        Dim db As New OracleConnection(config.oradb)
        Try
            db.Open()
            Dim sql As String = "select ID, NAME from TEMPLATE"
            ' Lists only active registration (master) templates for the cashier's campus.
            sql &= " Where status = 1 and master = 1 and campus_id = :campus_id"
            sql &= " order by NAME"
            Dim cmdDB As New OracleCommand(sql, db)
            cmdDB.CommandType = CommandType.Text
            cmdDB.Parameters.Add(New OracleParameter("campus_id", config.campus_id))
            Dim da As New OracleDataAdapter(cmdDB)
            Dim ds As New DataSet
            da.Fill(ds, "TEMPLATE")

            With cbTemplate
                .DataSource = ds.Tables("TEMPLATE")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            db.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Finds type 1 customers of organizations on this campus whose first name, last name or
    ''' student number contains the keyword; for example keyword 12 matches student number 6512345.
    ''' </summary>
    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        Dim ora As New OracleConnection(config.oradb)
        Try
            ora.Open()
            ' Trimmed, so spaces typed around the keyword do not change the match.
            Dim keyword As String = Me.txtKeyword.Text.Trim

            ' Column order is fixed: btnNext reads the cells by index (5 is the hidden ID).
            Dim sql As String = "SELECT C.TITLE,C.FNAME,C.LNAME,C.STUDENT_NO,O.NAME,C.ID "
            sql &= " FROM CUSTOMER C , ORGANIZE O "
            sql &= " WHERE C.ORGANIZE_ID = O.ID AND O.CAMPUS_ID = :campus_id AND C.TYPE = 1 "
            sql &= " AND (C.FNAME LIKE '%' || :kw1 || '%' "
            sql &= " OR C.LNAME LIKE '%' || :kw2 || '%' "
            sql &= " OR C.STUDENT_NO LIKE '%' || :kw3 || '%' ) "
            sql &= " ORDER BY C.FNAME,C.LNAME"

            Dim comm As New OracleCommand(sql, ora)
            comm.CommandType = CommandType.Text
            ' The same keyword is bound three times under distinct names, matched by name rather
            ' than by position.
            comm.BindByName = True
            comm.Parameters.Add(New OracleParameter("campus_id", config.campus_id))
            comm.Parameters.Add(New OracleParameter("kw1", keyword))
            comm.Parameters.Add(New OracleParameter("kw2", keyword))
            comm.Parameters.Add(New OracleParameter("kw3", keyword))

            Dim adpt As New OracleDataAdapter(comm)
            Dim ds As New DataSet()
            ' With no table name given, the result lands in Tables(0).
            adpt.Fill(ds)

            ' Each search rebinds the grid to a new table, so headers, widths and the hidden
            ' column are set again every time.
            With dgCustomer
                .DataSource = ds.Tables(0)
                .Columns.Item(0).HeaderText = "คำนำหน้า"
                .Columns.Item(1).HeaderText = "ชื่อ"
                .Columns.Item(2).HeaderText = "นามสกุล"
                .Columns.Item(3).HeaderText = "รหัสนักศึกษา"
                .Columns.Item(4).HeaderText = "สาขาวิชา"
                .Columns.Item(0).Width = 50
                .Columns.Item(1).Width = 100
                .Columns.Item(2).Width = 100
                .Columns.Item(3).Width = 100
                .Columns.Item(4).Width = 200
                .Columns.Item(5).Visible = False
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ora.Dispose()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click
        ' Without a template and a student row there is nothing to carry on to step 2.
        If cbTemplate.SelectedValue Is Nothing OrElse dgCustomer.CurrentRow Is Nothing Then
            Exit Sub
        End If

        ' SelectedValue is the template's ID column, converted by CInt; Text gives the shown NAME.
        config.TEMPLATE_ID = CInt(cbTemplate.SelectedValue)
        config.TEMPLATE_NAME = cbTemplate.Text

        ' Appending "" turns a DBNull cell into an empty string.
        config.TITLE = Me.dgCustomer.CurrentRow.Cells(0).Value & ""
        config.FNAME = Me.dgCustomer.CurrentRow.Cells(1).Value & ""
        config.LNAME = Me.dgCustomer.CurrentRow.Cells(2).Value & ""
        config.ORGANIZE = Me.dgCustomer.CurrentRow.Cells(4).Value & ""
        ' The ID is taken as the raw cell value, without the DBNull guard used for the name
        ' fields.
        config.CUSTOMER_ID = Me.dgCustomer.CurrentRow.Cells(5).Value

        ' MdiParent is set before Show so the next step opens inside frmMain; both are default
        ' form instances.
        frmRegistration_2.MdiParent = frmMain
        frmRegistration_2.Show()
        ' Closing this form after Show leaves step 2 open with the values already copied into
        ' config.
        Me.Close()
    End Sub

    ''' <summary>
    ''' Only templates are loaded on open; the customer grid stays empty until a search runs.
    ''' </summary>
    Private Sub frmRegistration_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadTemplate()
    End Sub
End Class
