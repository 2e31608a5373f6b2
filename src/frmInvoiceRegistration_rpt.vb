''' <summary>
''' When the form is first shown, it chooses one of five report classes by config.campus_id, points
''' the report's first data source connection at the configured server and login, fills three
''' parameters from config, hands the report to the viewer and prints it, then disposes the report
''' and closes. The five print methods differ only in the report class they create. They share state
''' through config and CrystalReportViewer1.ReportSource, which the Shown handler reads after the
''' print method returns.
''' </summary>
Public Class frmInvoiceRegistration_rpt

    Private Sub PrintInvoice()
        Dim objInvoiceRegistration As New rptInvoiceRegistration
        Try
            ' The empty database name and False for integrated security mean the SQL login from
            ' SetLogon on the next line is what authenticates, so both calls are needed. Only the
            ' first connection is redirected.
            objInvoiceRegistration.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objInvoiceRegistration.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            ' These parameter names must match the report's parameter fields exactly, or
            ' SetParameterValue throws and the catch below reports it.
            objInvoiceRegistration.SetParameterValue("BOOKNO", config.BookNO)
            objInvoiceRegistration.SetParameterValue("REFNO", config.RefNo)
            objInvoiceRegistration.SetParameterValue("ReceiptID", config.ReceiptID)
            ' The viewer prints whatever its ReportSource holds, so the report must be assigned
            ' before PrintReport.
            CrystalReportViewer1.ReportSource = objInvoiceRegistration
            CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            ' Any failure only shows the full exception text. If it happens before the viewer gets
            ' the report, the Shown handler's Dispose never reaches this report object.
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as PrintInvoice with rptInvoiceRegistration_KK, chosen for campus_id 3.
    ''' </summary>
    Private Sub PrintInvoice_KK()
        Dim objInvoiceRegistration_KK As New rptInvoiceRegistration_KK
        Try
            objInvoiceRegistration_KK.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objInvoiceRegistration_KK.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            objInvoiceRegistration_KK.SetParameterValue("BOOKNO", config.BookNO)
            objInvoiceRegistration_KK.SetParameterValue("REFNO", config.RefNo)
            objInvoiceRegistration_KK.SetParameterValue("ReceiptID", config.ReceiptID)
            CrystalReportViewer1.ReportSource = objInvoiceRegistration_KK
            CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps with rptInvoiceRegistration_SR, chosen for campus_id 2.
    ''' </summary>
    Private Sub PrintInvoice_SR()
        Dim objInvoiceRegistration_SR As New rptInvoiceRegistration_SR
        Try
            objInvoiceRegistration_SR.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objInvoiceRegistration_SR.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            objInvoiceRegistration_SR.SetParameterValue("BOOKNO", config.BookNO)
            objInvoiceRegistration_SR.SetParameterValue("REFNO", config.RefNo)
            objInvoiceRegistration_SR.SetParameterValue("ReceiptID", config.ReceiptID)
            CrystalReportViewer1.ReportSource = objInvoiceRegistration_SR
            CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps with rptInvoiceRegistration_KS, chosen for campus_id 4.
    ''' </summary>
    Private Sub PrintInvoice_KS()
        Dim objInvoiceRegistration_KS As New rptInvoiceRegistration_KS
        Try
            objInvoiceRegistration_KS.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objInvoiceRegistration_KS.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            objInvoiceRegistration_KS.SetParameterValue("BOOKNO", config.BookNO)
            objInvoiceRegistration_KS.SetParameterValue("REFNO", config.RefNo)
            objInvoiceRegistration_KS.SetParameterValue("ReceiptID", config.ReceiptID)
            CrystalReportViewer1.ReportSource = objInvoiceRegistration_KS
            CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps with rptInvoiceRegistration_SK, chosen for campus_id 5.
    ''' </summary>
    Private Sub PrintInvoice_SK()
        Dim objInvoiceRegistration_SK As New rptInvoiceRegistration_SK
        Try
            objInvoiceRegistration_SK.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            objInvoiceRegistration_SK.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            objInvoiceRegistration_SK.SetParameterValue("BOOKNO", config.BookNO)
            objInvoiceRegistration_SK.SetParameterValue("REFNO", config.RefNo)
            objInvoiceRegistration_SK.SetParameterValue("ReceiptID", config.ReceiptID)
            CrystalReportViewer1.ReportSource = objInvoiceRegistration_SK
            CrystalReportViewer1.PrintReport()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub


    Private Sub frmInvoiceRegistration_rpt_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        ' Cases do not follow method order: 2 maps to _SR and 3 to _KK. A value outside 1 to 5
        ' matches no case, so nothing prints and the form just closes.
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
        ' The form closes whether printing succeeded or failed, since errors were already shown in
        ' a message box.
        Me.Close()
    End Sub
End Class
