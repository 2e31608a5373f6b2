' Lets the user choose a date range, a category and a checked set of that category's items, then
' shows a Crystal report filtered by those choices. On load, categories for the configured campus
' are read from Oracle into the combo. The item list for the selected category is then filled and
' every item is checked. btnOK_Click copies the control values into the form fields, and
' LoadReport reads those fields as report parameters.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports CrystalDecisions.Shared
Imports Oracle.DataAccess.Client
Public Class frmByCategoryItem_rpt

    Dim StartDate As Date
    Dim EndDate As Date
    Dim CATEGORY_ID As Integer
    ''' <summary>
    ''' btnOK_Click resizes this to hold exactly the checked item IDs, and the whole array is passed
    ''' as the ITEM_ID report parameter.
    ''' </summary>
    Dim ITEM_ID() As Integer
    ''' <summary>
    ''' Stays False while LoadDataCategory binds the combo, so the SelectedIndexChanged events that
    ''' binding raises return early; the Load handler then loads the items itself.
    ''' </summary>
    Dim Form_Load_Finish As Boolean = False
    
    Private Sub LoadDataCategory()
        Dim Conn As New OracleConnection(config.oradb)
        Dim Sql As String
        Try
            Conn.Open()
            'LoadData COMBO
            Sql = "select * from CATEGORY WHERE CAMPUS_ID = :CAMPUS_ID"
            Sql &= " order by NAME "
            Dim Cmd As New OracleCommand(Sql, Conn)
            Cmd.CommandType = CommandType.Text
            Cmd.Parameters.Add("CAMPUS_ID", config.campus_id)
            Dim da As New OracleDataAdapter(Cmd)
            Dim ds As New DataSet
            da.Fill(ds, "CATEGORY")
            With Me.cbCategory
                .DataSource = ds.Tables("CATEGORY")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Conn.Dispose()
        End Try
    End Sub

    Private Sub LoadDataItem()
        Dim Conn As New OracleConnection(config.oradb)
        Dim Sql As String
        Try
            Conn.Open()
            'LoadData COMBO
            Sql = "select * from ITEM WHERE CATEGORY_ID = :CATEGORY_ID"
            Sql &= " order by NAME "
            Dim Cmd As New OracleCommand(Sql, Conn)
            Cmd.CommandType = CommandType.Text
            ' Filters by the selected category's ID, which works because the category combo is
            ' bound with ID as its ValueMember.
            Cmd.Parameters.Add("CATEGORY_ID", cbCategory.SelectedValue)
            Dim da As New OracleDataAdapter(Cmd)
            Dim ds As New DataSet
            da.Fill(ds, "ITEM")
            With Me.cbItem
                .DataSource = ds.Tables("ITEM")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Conn.Dispose()
        End Try
    End Sub

    Private Sub LoadReport()
        Dim rpt As New rptByCategoryItem
        Try
            ' Points the report's first data source connection at the configured server and logs
            ' on with the configured credentials.
            rpt.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            rpt.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            rpt.SetParameterValue("StartDate", StartDate)
            rpt.SetParameterValue("EndDate", EndDate)
            rpt.SetParameterValue("CAMPUS_ID", config.campus_id)
            rpt.SetParameterValue("ITEM_ID", ITEM_ID)
            rpt.SetParameterValue("CATEGORY_ID", CATEGORY_ID)

            ' The report shown before this one is released.
            If CrystalReportViewer1.ReportSource IsNot Nothing Then CrystalReportViewer1.ReportSource.Dispose()
            CrystalReportViewer1.ReportSource = rpt
            CrystalReportViewer1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub frmByCategoryItem_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dtStartDate.Value = Date.Now
        Me.dtEndDate.Value = Date.Now
        LoadDataCategory()
        Me.Form_Load_Finish = True
        LoadDataItem()
        ' Every item of the first category starts out checked.
        For i As Integer = 0 To cbItem.Items.Count - 1
            cbItem.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        If dtStartDate.Value > dtEndDate.Value Then
            MessageBox.Show("ตรวจสอบช่วงวันที่ไม่ถูกต้อง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Return
        End If
        StartDate = dtStartDate.Value
        EndDate = dtEndDate.Value
        Dim total_item_checked As Integer = 0
        For i As Integer = 0 To cbItem.Items.Count - 1
            If cbItem.GetItemChecked(i) Then
                total_item_checked += 1
            End If
        Next
        ' If 3 of 5 items are checked, this gives ITEM_ID(2), which has three slots. If none are
        ' checked, it gives ITEM_ID(-1), an empty array, and the report is skipped below.
        ReDim ITEM_ID(total_item_checked - 1)
        total_item_checked = 0

        For i As Integer = 0 To cbItem.Items.Count - 1
            If cbItem.GetItemChecked(i) Then
                ' The items are rows of the bound table, so the ID column is read from the row at
                ' index i.
                ITEM_ID(total_item_checked) = cbItem.Items(i)("ID")
                total_item_checked += 1
            End If
        Next
        CATEGORY_ID = cbCategory.SelectedValue
        ' When no item is checked, no new report is loaded and the viewer keeps whatever it last
        ' showed.
        If total_item_checked > 0 Then LoadReport()
        
    End Sub

    Private Sub chkSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelect.CheckedChanged
        For i As Integer = 0 To cbItem.Items.Count - 1
            If chkSelect.Checked Then
                cbItem.SetItemChecked(i, True)
            Else
                cbItem.SetItemChecked(i, False)
            End If
        Next
    End Sub

    Private Sub cbCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbCategory.SelectedIndexChanged
        ' Or evaluates both sides. The handler returns when nothing is selected or while the form
        ' is still loading.
        If cbCategory.SelectedIndex = -1 Or Form_Load_Finish <> True Then Return
        LoadDataItem()
        ' The new category's items are checked or not as chkSelect stands.
        chkSelect_CheckedChanged(chkSelect, EventArgs.Empty)
    End Sub
End Class
