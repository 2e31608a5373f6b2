Imports Oracle.DataAccess.Client

''' <summary>
''' Filters a report by date range and by the ticked categories of the current campus; the chosen
''' values sit in the three fields below until LoadReport passes them to the report.
''' </summary>
Public Class frmByCategoryStudent_rpt
    Dim StartDate As Date
    Dim EndDate As Date
    ''' <summary>
    ''' Filled by btnOK_Click from the ticked rows in list order, and passed whole as the
    ''' CATEGORY_ID report parameter.
    ''' </summary>
    Dim CATEGORY_ID() As Integer

    ''' <summary>
    ''' Binds cbCategory to the campus's categories sorted by name, showing NAME and keeping ID as
    ''' the value; on a database error the message is shown and the list stays unfilled, so Load
    ''' ticks nothing.
    ''' </summary>
    Private Sub LoadDataCategory()
        Dim con As New OracleConnection(config.oradb)
        Try
            con.Open()
            Dim str As String = "select ID, NAME from CATEGORY WHERE CAMPUS_ID = :CAMPUS_ID"
            str &= " order by NAME "
            Dim cmd As New OracleCommand(str, con)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add(New OracleParameter("CAMPUS_ID", config.campus_id))
            Dim da As New OracleDataAdapter(cmd)
            Dim ds As New DataSet()
            da.Fill(ds, "CATEGORY")
            With cbCategory
                .DataSource = ds.Tables("CATEGORY")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' The DataSet is already filled, so the list keeps its rows after the connection is
            ' released.
            con.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Must run after btnOK_Click has set StartDate, EndDate and CATEGORY_ID; if any step throws,
    ''' the viewer keeps the report it already showed.
    ''' </summary>
    Private Sub LoadReport()
        Dim r As New rptByCategoryStudent
        Try
            r.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            r.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            r.SetParameterValue("StartDate", Me.StartDate)
            r.SetParameterValue("EndDate", Me.EndDate)
            r.SetParameterValue("CAMPUS_ID", config.campus_id)
            r.SetParameterValue("CATEGORY_ID", Me.CATEGORY_ID)
            ' The report shown before this one is released.
            If Me.CrystalReportViewer1.ReportSource IsNot Nothing Then Me.CrystalReportViewer1.ReportSource.Dispose()
            Me.CrystalReportViewer1.ReportSource = r
            Me.CrystalReportViewer1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub frmByCategoryStudent_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dtStartDate.Value = DateTime.Now()
        Me.dtEndDate.Value = DateTime.Now()
        ' chkSelect starts checked, but its CheckedChanged runs before the list is filled, so the
        ' categories are ticked here after loading.
        Call LoadDataCategory()
        For i As Integer = 0 To cbCategory.Items.Count - 1
            cbCategory.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A start later than the end stops here and leaves the fields and the shown report
        ' untouched.
        If dtStartDate.Value > dtEndDate.Value Then
            MessageBox.Show("ตรวจสอบช่วงวันที่ไม่ถูกต้อง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Me.StartDate = dtStartDate.Value
        Me.EndDate = dtEndDate.Value

        Dim ids As New List(Of Integer)
        For i As Integer = 0 To cbCategory.Items.Count - 1
            ' ID is read late-bound, so Option Strict must stay off here; the value is converted
            ' to Integer when it is added.
            If cbCategory.GetItemChecked(i) Then
                ' Items are DataRowView rows from the bound CATEGORY table.
                ids.Add(cbCategory.Items(i)("ID"))
            End If
        Next
        ' With nothing ticked no report is loaded.
        If ids.Count = 0 Then Exit Sub
        Me.CATEGORY_ID = ids.ToArray()
        Call LoadReport()
    End Sub

    Private Sub chkSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelect.CheckedChanged
        ' Ticks or unticks every row to match chkSelect; on an empty list the loop does nothing.
        For i As Integer = 0 To cbCategory.Items.Count - 1
            cbCategory.SetItemChecked(i, chkSelect.Checked)
        Next
    End Sub
End Class
