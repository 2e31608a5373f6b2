Imports Oracle.DataAccess.Client
''' <summary>
''' Picks the working semester of this session only: receipts saved from now on take its ID, and
''' the tool strip shows it. ACTIVE in the database is left as it is, so the next login starts
''' again from the campus's current semester.
''' </summary>
Public Class frmSemesterTemp

    Private Sub LoadData()
        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            ' NAME is built as frmLogin.LoadSemester builds the tool strip text.
            Dim qry As String = "select ID, 'ภาคเรียน ' || NAME || '/' || YEARCODE NAME from SEMESTER"
            qry = qry & " Where campus_id = :campus_id"
            qry = qry & " order by YEARCODE desc, SEMESTER.NAME desc"

            Dim cmd As New OracleCommand(qry, cn)
            cmd.CommandType = CommandType.Text
            cmd.BindByName = True
            cmd.Parameters.Add("campus_id", config.campus_id)

            Dim dta As New OracleDataAdapter(cmd)
            Dim ds As New DataSet
            dta.Fill(ds, "SEMESTER")

            With cbSemester
                .DataSource = ds.Tables("SEMESTER")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try
    End Sub

    Private Sub frmSemesterTemp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
        ' The session's semester is selected first. The IDs come back as Decimal, so they are
        ' compared as integers rather than set through SelectedValue.
        For i As Integer = 0 To cbSemester.Items.Count - 1
            If CInt(CType(cbSemester.Items(i), DataRowView)("ID")) = config.SEMESTER_ID Then
                cbSemester.SelectedIndex = i
            End If
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An empty list leaves the session's semester as it is.
        If cbSemester.SelectedValue Is Nothing Then
            Return
        End If
        config.SEMESTER_ID = CInt(cbSemester.SelectedValue)
        frmMain.tslblSemester.Text = cbSemester.Text
        Me.Close()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
End Class
