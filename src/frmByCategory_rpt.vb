' Lets the user pick a date range and a set of categories for the configured campus, then shows a
' Crystal report filtered by them. On load, the checked list is filled from the CATEGORY table and
' every entry is checked. OK validates the range, gathers the checked category IDs into
' CATEGORY_ID, and LoadReport passes these fields plus the config logon to the report.
Imports Oracle.DataAccess.Client

Public Class frmByCategory_rpt
    Dim StartDate As Date
    Dim EndDate As Date
    ''' <summary>
    ''' Filled by btnOK_Click with one ID per checked item, in list order, and read by LoadReport.
    ''' </summary>
    Dim CATEGORY_ID() As Integer

    Private Sub LoadDataCategory()
        ' The connection is disposed in Finally, so it is released even when Open or Fill fails;
        ' the error is shown and the list stays unbound.
        Dim con As New OracleConnection(config.oradb)
        Try
            con.Open()
            Dim str As String = "select * from CATEGORY WHERE CAMPUS_ID = :CAMPUS_ID"
            str &= " order by NAME "
            Dim cmd As New OracleCommand(str, con)
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Add("CAMPUS_ID", config.campus_id)
            Dim da As New OracleDataAdapter(cmd)
            Dim ds As New DataSet()
            da.Fill(ds, "CATEGORY")
            With cbCategory
                .DataSource = ds.Tables("CATEGORY")
                .DisplayMember = "NAME"
                ' ID is the key btnOK_Click later reads back from each checked item's row.
                .ValueMember = "ID"
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            con.Dispose()

        End Try
    End Sub
    Private Sub LoadReport()
        Dim r As New rptByCategory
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

    Private Sub frmByCategory_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dtStartDate.Value = DateTime.Now()
        Me.dtEndDate.Value = DateTime.Now()
        Call LoadDataCategory()
        ' If loading failed the count is zero, so nothing is checked.
        For i As Integer = 0 To cbCategory.Items.Count - 1
            cbCategory.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Equal dates pass, and both values carry the time of day from Now.
        If dtStartDate.Value > dtEndDate.Value Then
            MessageBox.Show("ตรวจสอบช่วงวันที่ไม่ถูกต้อง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        Else
            Me.StartDate = dtStartDate.Value
            Me.EndDate = dtEndDate.Value

            ' The first pass counts checked items so the array is sized exactly; with 5 items and
            ' 2 checked, k is 2 and the indices are 0 and 1.
            Dim i As Integer, k As Integer = 0
            For i = 0 To cbCategory.Items.Count - 1
                If cbCategory.GetItemChecked(i) = True Then
                    k = k + 1
                End If
            Next
            ' With nothing checked this creates an empty array, and the k check below then skips
            ' the report.
            ReDim CATEGORY_ID(0 To k - 1)
            k = 0
            For i = 0 To cbCategory.Items.Count - 1
                If cbCategory.GetItemChecked(i) Then
                    CATEGORY_ID(k) = cbCategory.Items(i)("ID")
                    k = k + 1
                End If
            Next
            If k > 0 Then Call LoadReport()
        End If
    End Sub

    ''' <summary>
    ''' Unchecking this box also clears every item.
    ''' </summary>
    Private Sub chkSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelect.CheckedChanged
        Dim i As Integer
        For i = 0 To cbCategory.Items.Count - 1
            If chkSelect.Checked = True Then
                cbCategory.SetItemChecked(i, True)
            Else
                cbCategory.SetItemChecked(i, False)
            End If
        Next
    End Sub
End Class
