' Lets the user choose one of the current campus's payment templates, records it in config and
' opens frmPaymentTemplate_1 as a child of frmMain. Load fills the combo box and reselects any
' template chosen before, and Next stores the choice and closes this form.
Imports Oracle.DataAccess.Client
Public Class frmPaymentTemplate

    Private Sub LoadData()
        Dim db As OracleConnection
        Dim sql As String
        Dim da As OracleDataAdapter
        Dim ds As DataSet
        Dim cmdDB As OracleCommand

        db = New OracleConnection(config.oradb)
        Try
            db.Open()
            sql = "select ID, NAME from TEMPLATE"
            ' Only templates with status 1 and master 0 for config.campus_id are listed, sorted by
            ' name, and the campus id is bound as a string.
            sql &= " Where status = 1 and master = 0 and campus_id = :campus_id"
            sql &= " order by NAME"
            cmdDB = New OracleCommand(sql, db)
            cmdDB.CommandType = CommandType.Text
            cmdDB.Parameters.Add(New OracleParameter("campus_id", CStr(config.campus_id)))
            da = New OracleDataAdapter(cmdDB)
            ds = New DataSet
            da.Fill(ds, "TEMPLATE")

            With cbTemplate
                ' Bound this way, the list shows NAME while SelectedValue yields the row's ID.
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
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        ' With nothing selected, for example when the list is empty, SelectedValue is Nothing and
        ' CInt gives 0, which the Load handler reads as no choice.
        config.TEMPLATE_ID = CInt(cbTemplate.SelectedValue)
        config.TEMPLATE_NAME = cbTemplate.Text

        frmPaymentTemplate_1.MdiParent = frmMain
        frmPaymentTemplate_1.Show()
        Me.Close()
    End Sub

    Private Sub frmPaymentTemplate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        ' A nonzero id means a template was picked earlier, so it is selected again, as a Decimal
        ' like the bound ID column (Mono matches no Integer there). Zero means none was picked.
        If config.TEMPLATE_ID <> 0 Then
            cbTemplate.SelectedValue = CDec(config.TEMPLATE_ID)
        End If
    End Sub
End Class
