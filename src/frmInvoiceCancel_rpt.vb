Public Class frmInvoiceCancel_rpt
    Dim SelectDate As Date

    Private Sub LoadReport()
        Dim rpt As New rptInvoiceCancel
        Try
            rpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            rpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            rpt.SetParameterValue("SelectDate", SelectDate)
            rpt.SetParameterValue("CAMPUS_ID", config.campus_id)
            ' The report shown before this one is released.
            If CrystalReportViewer1.ReportSource IsNot Nothing Then CrystalReportViewer1.ReportSource.Dispose()
            CrystalReportViewer1.ReportSource = rpt
            CrystalReportViewer1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub

    Private Sub dtSelectDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtSelectDate.ValueChanged
        SelectDate = dtSelectDate.Value
        LoadReport()
    End Sub

    Private Sub frmInvoiceCancel_rpt_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Date.Now includes a time of day and so differs from the designer value, which makes
        ' ValueChanged fire and load the first report. Date.Now must not lie before the picker's
        ' 2010 minimum or this throws.
        dtSelectDate.Value = Date.Now
    End Sub
End Class
