''' <summary>
''' Shows an invoice detail report in a viewer on this form when the form loads. The load handler
''' reads the campus id from the shared config and calls one of five print methods, each of which
''' builds its own report class. Each method points the report's first data source at the server and
''' credentials held in config, then passes the book number, reference number and receipt id from
''' config as report parameters. Finally it hands the report to the viewer. Any failure during that
''' setup is caught and shown in a message box.
''' </summary>
Public Class frmInvoiceDetail_rpt
    ''' <summary>
    ''' This is the campus 1 layout. config.BookNO, RefNo and ReceiptID must be set before this form
    ''' loads, and all five layouts take the same three parameters.
    ''' </summary>
    Private Sub PrintInvoice()
        ' The report is created before the Try, so an exception thrown while constructing it is
        ' not caught by the handler below.
        Dim objRpt As New rptInvoiceDetail

        Try
            ' Only the first data source connection is pointed at the configured server. False
            ' turns off integrated security, so the logon below supplies the credentials.
            objRpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objRpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            ' These names must match parameters defined in the report, and the same three values
            ' are sent in every method of this form.
            objRpt.SetParameterValue("BOOKNO", config.BookNO)
            objRpt.SetParameterValue("REFNO", config.RefNo)
            objRpt.SetParameterValue("ReceiptID", config.ReceiptID)

            ' The viewer is given the report only after its connection and parameters are set, and
            ' Refresh then redraws it with those values.
            CrystalReportViewer1.ReportSource = objRpt
            CrystalReportViewer1.Refresh()

        Catch ex As Exception
            ' ToString shows the exception type, message and stack trace. The method then returns,
            ' and the viewer keeps whatever it showed before.
            MessageBox.Show(ex.ToString())

        End Try
    End Sub
    ''' <summary>
    ''' The same steps as PrintInvoice, applied to the layout that the load handler uses for campus
    ''' id 2.
    ''' </summary>
    Private Sub PrintInvoice_SR()
        Dim objRpt As New rptInvoiceDetail_SR

        Try
            objRpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objRpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            objRpt.SetParameterValue("BOOKNO", config.BookNO)
            objRpt.SetParameterValue("REFNO", config.RefNo)
            objRpt.SetParameterValue("ReceiptID", config.ReceiptID)

            CrystalReportViewer1.ReportSource = objRpt
            CrystalReportViewer1.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.ToString())

        End Try
    End Sub

    ''' <summary>
    ''' The same steps again, for the layout used when the campus id is 3.
    ''' </summary>
    Private Sub PrintInvoice_KK()
        Dim objRpt As New rptInvoiceDetail_KK

        Try
            objRpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objRpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            objRpt.SetParameterValue("BOOKNO", config.BookNO)
            objRpt.SetParameterValue("REFNO", config.RefNo)
            objRpt.SetParameterValue("ReceiptID", config.ReceiptID)

            CrystalReportViewer1.ReportSource = objRpt
            CrystalReportViewer1.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.ToString())

        End Try
    End Sub
    ''' <summary>
    ''' The same steps again, for the layout used when the campus id is 4.
    ''' </summary>
    Private Sub PrintInvoice_KS()
        Dim objRpt As New rptInvoiceDetail_KS

        Try
            objRpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objRpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            objRpt.SetParameterValue("BOOKNO", config.BookNO)
            objRpt.SetParameterValue("REFNO", config.RefNo)
            objRpt.SetParameterValue("ReceiptID", config.ReceiptID)

            CrystalReportViewer1.ReportSource = objRpt
            CrystalReportViewer1.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.ToString())

        End Try
    End Sub

    ''' <summary>
    ''' The same steps again, for the layout used when the campus id is 5.
    ''' </summary>
    Private Sub PrintInvoice_SK()
        Dim objRpt As New rptInvoiceDetail_SK

        Try
            objRpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objRpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)

            objRpt.SetParameterValue("BOOKNO", config.BookNO)
            objRpt.SetParameterValue("REFNO", config.RefNo)
            objRpt.SetParameterValue("ReceiptID", config.ReceiptID)

            CrystalReportViewer1.ReportSource = objRpt
            CrystalReportViewer1.Refresh()

        Catch ex As Exception
            MessageBox.Show(ex.ToString())

        End Try
    End Sub


    ''' <summary>
    ''' Load runs once, when the form is first shown. The config values must be set before then, and
    ''' changing them afterwards does not reload the report.
    ''' </summary>
    Private Sub frmInvoiceDetail_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each campus id picks its own layout. An id outside 1 to 5 matches no case, so no report
        ' is loaded and the viewer opens empty.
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
    End Sub


End Class
