' Shows a Crystal report filtered by a chosen item and date range for the configured campus. On
' load, both date pickers are set to now and the item combo box is filled from the database.
' Clicking OK checks the range and copies the picker values and the selected item ID into the
' fields. LoadReport then passes those fields, plus the campus ID, to the report as parameters.
Imports Oracle.DataAccess.Client
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.CrystalReports.Engine

Public Class frmByItemStudent_rpt
    Private StartDate As Date
    Private EndDate As Date
    Private item_id As Integer

    ''' <summary>
    ''' Binds cbItem to ITEM rows whose CATEGORY belongs to config.campus_id, sorted by name. The
    ''' combo box shows NAME, and its SelectedValue returns ID. Any error shows its message and
    ''' leaves the combo unbound, and the connection is disposed either way.
    ''' </summary>
    Private Sub LoadItem()
        Dim conn As New OracleConnection(config.oradb)
        Try
            conn.Open()
            Dim sql As String
            sql = "SELECT I.ID , I.NAME FROM ITEM I , CATEGORY C "
            sql += " WHERE I.CATEGORY_ID = C.ID"
            sql += " AND C.CAMPUS_ID = :CAMPUS_ID"
            sql += " ORDER BY I.NAME"
            Dim cmm As New OracleCommand(sql, conn)
            cmm.CommandType = CommandType.Text
            cmm.Parameters.Add("CAMPUS_ID", CStr(config.campus_id))
            Dim da As New OracleDataAdapter(cmm)
            Dim ds As New DataSet
            da.Fill(ds)
            With cbItem
                .DataSource = ds.Tables(0)
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            conn.Dispose()
        End Try
    End Sub


    ''' <summary>
    ''' Each call builds a fresh report and points its first data source connection at the
    ''' configured server and login. It then sets the four parameters, whose names must match the
    ''' report's, and swaps the report into the viewer. If an exception occurs, the viewer keeps its
    ''' previous report.
    ''' </summary>
    Private Sub LoadReport()
        Dim obj As New rptByItemStudent

        Try
            obj.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            obj.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            obj.SetParameterValue("StartDate", StartDate)
            obj.SetParameterValue("EndDate", EndDate)
            obj.SetParameterValue("CAMPUS_ID", config.campus_id)
            obj.SetParameterValue("ITEM_ID", item_id)
            ' The report shown before this one is released.
            If CrystalReportViewer1.ReportSource IsNot Nothing Then CrystalReportViewer1.ReportSource.Dispose()
            CrystalReportViewer1.ReportSource = obj
            CrystalReportViewer1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A start date later than the end date is rejected with a message, and no report is
        ' loaded. Equal dates pass.
        If dtStartDate.Value > dtEndDate.Value Then
            MessageBox.Show("ตรวจสอบช่วงวันที่ไม่ถูกต้อง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Asterisk, MessageBoxDefaultButton.Button1)
        Else
            StartDate = dtStartDate.Value
            EndDate = dtEndDate.Value
            ' This is the ID column bound in LoadItem, converted to Integer.
            item_id = Me.cbItem.SelectedValue
            LoadReport()
        End If
    End Sub


    Private Sub frmByItemStudent_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        dtStartDate.Value = DateTime.Now
        dtEndDate.Value = DateTime.Now
        LoadItem()
    End Sub
End Class
