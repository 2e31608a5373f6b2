''' <summary>
''' Prints one invoice and closes: when the form is first shown, config.campus_id picks one of five
''' invoice report classes. The chosen one is connected with the config credentials, given
''' config.BookNO, RefNo and ReceiptID, and sent to the printer through the viewer. The form then
''' releases the report and closes itself, so those config values must be set before it is shown.
''' </summary>
Public Class frmInvoice_rpt

    ''' <summary>
    ''' The five Print methods differ only in the report class they create, so a change to the
    ''' parameters or the connection must be made in all of them.
    ''' </summary>
    Private Sub PrintInvoice()
        Dim rpt As New rptInvoice

        Try
            ' Only the first data source connection is configured. False turns off integrated
            ' security, so the SetLogon credentials are the ones used.
            rpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            rpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            ' These names must match the report's parameter names exactly, or SetParameterValue
            ' throws and the catch block shows the error.
            rpt.SetParameterValue("BOOKNO", config.BookNO)
            rpt.SetParameterValue("REFNO", config.RefNo)
            rpt.SetParameterValue("ReceiptID", config.ReceiptID)

            Me.CrystalReportViewer1.ReportSource = rpt
            ' The viewer needs the report as its source before PrintReport can send it. If
            ' anything fails, the full exception text is shown and the form still closes.
            Me.CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub


    Private Sub PrintInvoice_SR()
        Dim rpt As New rptInvoice_SR

        Try
            rpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            rpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            rpt.SetParameterValue("BOOKNO", config.BookNO)
            rpt.SetParameterValue("REFNO", config.RefNo)
            rpt.SetParameterValue("ReceiptID", config.ReceiptID)

            Me.CrystalReportViewer1.ReportSource = rpt
            Me.CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub

    Private Sub PrintInvoice_KK()
        Dim rpt As New rptInvoice_KK

        Try
            rpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            rpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            rpt.SetParameterValue("BOOKNO", config.BookNO)
            rpt.SetParameterValue("REFNO", config.RefNo)
            rpt.SetParameterValue("ReceiptID", config.ReceiptID)

            Me.CrystalReportViewer1.ReportSource = rpt
            Me.CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub


    Private Sub PrintInvoice_KS()
        Dim rpt As New rptInvoice_KS

        Try
            rpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            rpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            rpt.SetParameterValue("BOOKNO", config.BookNO)
            rpt.SetParameterValue("REFNO", config.RefNo)
            rpt.SetParameterValue("ReceiptID", config.ReceiptID)

            Me.CrystalReportViewer1.ReportSource = rpt
            Me.CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub


    Private Sub PrintInvoice_SK()
        Dim rpt As New rptInvoice_SK

        Try
            rpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            rpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            rpt.SetParameterValue("BOOKNO", config.BookNO)
            rpt.SetParameterValue("REFNO", config.RefNo)
            rpt.SetParameterValue("ReceiptID", config.ReceiptID)

            Me.CrystalReportViewer1.ReportSource = rpt
            Me.CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)

        End Try
    End Sub


    Private Sub frmInvoice_rpt_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown

        ' A campus_id outside 1 to 5 matches no Case, so nothing prints. ReportSource then stays
        ' Nothing, the Dispose below is skipped, and the form just closes.
        Select Case config.campus_id
            Case 1
                PrintInvoice()
            Case 2
                PrintInvoice_SR()
            Case 3
                PrintInvoice_KK()
            Case 4
                PrintInvoice_KS()
            Case 5
                PrintInvoice_SK()

        End Select
        ' The printed report is released with the form.
        If CrystalReportViewer1.ReportSource IsNot Nothing Then CrystalReportViewer1.ReportSource.Dispose()
        ' Closing here makes the form a print-and-exit step with no time for viewing.
        Me.Close()
    End Sub
End Class
