''' <summary>
''' Shows the rptByAuthor report for the picked date and config.campus_id; every date change builds
''' a new report through LoadReport and puts it in the viewer.
''' </summary>
Public Class frmByAuthor_rpt
    Dim SelectDate As DateTime
    Private Sub LoadReport()
        Dim rpt As New rptByAuthor
        Try
            rpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            rpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            rpt.SetParameterValue("SelectDate", SelectDate)
            ' campus_id has no initializer in config, so it stays 0 unless assigned before this
            ' runs.
            rpt.SetParameterValue("CAMPUS_ID", config.campus_id)
            ' The report shown before this one is released.
            If CrystalReportViewer1.ReportSource IsNot Nothing Then CrystalReportViewer1.ReportSource.Dispose()
            CrystalReportViewer1.ReportSource = rpt
            CrystalReportViewer1.Refresh()
        Catch ex As Exception
            ' Any failure shows the full exception text, stack trace included, not just the
            ' message.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub frmByAuthor_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        dtSelectDate.Value = Date.Now
    End Sub

    Private Sub dtSelectDate_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dtSelectDate.ValueChanged
        SelectDate = dtSelectDate.Value
        LoadReport()
    End Sub
End Class
