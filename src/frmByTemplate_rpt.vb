' Shows a Crystal report for one chosen date and the configured campus. The date picker drives it:
' each value change stores the date in SelectDate and rebuilds the report.
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmByTemplate_rpt
    Private SelectDate As Date
    ''' <summary>
    ''' Builds a new report, connects its first data source with the configured login, and sets
    ''' SelectDate and CAMPUS_ID. Errors show the full exception text and leave the old report in
    ''' the viewer.
    ''' </summary>
    Private Sub LoadReport()
        Dim obj As New rptByTemplate

        Try
            obj.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            obj.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            obj.SetParameterValue("SelectDate", SelectDate)
            obj.SetParameterValue("CAMPUS_ID", config.campus_id)
            ' The report shown before this one is released.
            If CrystalReportViewer1.ReportSource IsNot Nothing Then CrystalReportViewer1.ReportSource.Dispose()
            CrystalReportViewer1.ReportSource = obj
            CrystalReportViewer1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub


    Private Sub dtSelectDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtSelectDate.ValueChanged
        SelectDate = dtSelectDate.Value
        LoadReport()
    End Sub

    Private Sub frmByTemplate_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Setting the picker raises ValueChanged, and with it the first report load, only when the
        ' new value differs from the current one.
        dtSelectDate.Value = DateTime.Now
    End Sub
End Class
