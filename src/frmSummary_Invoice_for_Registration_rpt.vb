''' <summary>
''' Lets the user pick a date range and shows a Crystal report for it and the current campus.
''' btnOK_Click checks that the start is not after the end, stores both dates in the two fields and
''' then calls LoadReport, which reads them. Load sets both pickers to the current date and time.
''' </summary>
Public Class frmSummary_Invoice_for_Registration_rpt
    Private StartDate As Date
    Private EndDate As Date

    ''' <summary>
    ''' Builds a new report on each request. The parameter names below must match the ones defined
    ''' in rptSummary_Invoice_for_Registration.
    ''' </summary>
    Private Sub LoadReport()
        Dim obj As New rptSummary_Invoice_for_Registration

        Try
            obj.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            obj.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            obj.SetParameterValue("StartDate", StartDate)
            obj.SetParameterValue("EndDate", EndDate)
            obj.SetParameterValue("CAMPUS_ID", config.campus_id)
            ' The report shown before this one is released.
            If CrystalReportViewer1.ReportSource IsNot Nothing Then CrystalReportViewer1.ReportSource.Dispose()
            CrystalReportViewer1.ReportSource = obj
            CrystalReportViewer1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' An invalid range shows a notice and keeps whatever report is already on screen.
        If dtStartDate.Value > dtEndDate.Value Then
            MessageBox.Show("ตรวจสอบช่วงวันที่ไม่ถูกต้อง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        Else
            StartDate = dtStartDate.Value
            EndDate = dtEndDate.Value
            LoadReport()
        End If
    End Sub

    ''' <summary>
    ''' Only the pickers are set on open; no report is built until OK is pressed.
    ''' </summary>
    Private Sub frmSummary_Invoice_for_Registration_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dtStartDate.Value = DateTime.Now
        dtEndDate.Value = DateTime.Now
    End Sub
End Class
