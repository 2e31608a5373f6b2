''' <summary>
''' Shows a Crystal report of cancelled invoices for the configured campus on a date picked in
''' dtSelectDate. Each picker change stores the date in SelectDate before LoadReport reads it.
''' Setting the picker to the current time on load raises that change event when the value differs,
''' which builds the first report.
''' </summary>
Public Class frmInvoiceCancelbyReceive_rpt
    Dim SelectDate As Date
    Private Sub LoadReport()
        Dim objRpt As New rptInvoiceCancelbyDateReceive

        Try
            objRpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objRpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            objRpt.SetParameterValue("SelectDate", SelectDate)
            objRpt.SetParameterValue("CAMPUS_ID", config.campus_id)

            ' The report shown before this one is released.
            If CrystalReportViewer1.ReportSource IsNot Nothing Then CrystalReportViewer1.ReportSource.Dispose()
            CrystalReportViewer1.ReportSource = objRpt
            CrystalReportViewer1.Refresh()

        Catch ex As Exception
            ' A failure before the viewer takes the new report leaves the earlier report on
            ' screen.
            MessageBox.Show(ex.ToString())

        End Try
    End Sub

    Private Sub dtSelectDate_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dtSelectDate.ValueChanged
        SelectDate = dtSelectDate.Value
        LoadReport()
    End Sub

    Private Sub frmInvoiceCancelbyReceive_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtSelectDate.Value = DateTime.Now

    End Sub
End Class
