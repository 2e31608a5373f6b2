Imports Oracle.DataAccess.Client

''' <summary>
''' Filters a report by date range and by ticked items, where the list holds the items of every
''' category belonging to the current campus.
''' </summary>
Public Class frmByItem_rpt
    Dim StartDate As Date
    Dim EndDate As Date
    ''' <summary>
    ''' Set from the ticked rows by btnOK_Click and handed to the ITEM_ID report parameter as one
    ''' array.
    ''' </summary>
    Dim ITEM_ID() As Integer

    Private Sub LoadDataItem()
        Dim con As New OracleConnection(config.oradb)
        Try
            con.Open()
            ' CATEGORY is joined only for its CAMPUS_ID, so an item is listed when its category
            ' belongs to this campus.
            Dim str As String = "SELECT I.ID , I.NAME FROM ITEM I , CATEGORY C "
            str &= " WHERE I.CATEGORY_ID = C.ID AND C.CAMPUS_ID = :CAMPUS_ID"
            str &= " ORDER BY I.NAME "
            Dim cmd As New OracleCommand(str, con)
            cmd.CommandType = CommandType.Text
            ' There is one placeholder, so the default positional binding still matches it.
            cmd.Parameters.Add(New OracleParameter("CAMPUS_ID", config.campus_id))
            Dim da As New OracleDataAdapter(cmd)
            Dim ds As New DataSet()
            da.Fill(ds, "ITEM")
            With cbItem
                .DataSource = ds.Tables("ITEM")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            con.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Builds a fresh rptByItem each time; the parameter names must match those defined in that
    ''' report, and an exception leaves the earlier report on screen.
    ''' </summary>
    Private Sub LoadReport()
        Dim r As New rptByItem
        Try
            r.DataSourceConnections.Item(0).SetConnection(config.DataSource, "", False)
            r.DataSourceConnections.Item(0).SetLogon(config.UserID, config.Password)
            r.SetParameterValue("StartDate", Me.StartDate)
            r.SetParameterValue("EndDate", Me.EndDate)
            r.SetParameterValue("CAMPUS_ID", config.campus_id)
            r.SetParameterValue("ITEM_ID", Me.ITEM_ID)
            ' The report shown before this one is released.
            If Me.CrystalReportViewer1.ReportSource IsNot Nothing Then Me.CrystalReportViewer1.ReportSource.Dispose()
            Me.CrystalReportViewer1.ReportSource = r
            Me.CrystalReportViewer1.Refresh()
        Catch ex As Exception
            MessageBox.Show(ex.ToString)
        End Try
    End Sub

    Private Sub frmByItem_rpt_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.dtStartDate.Value = DateTime.Now()
        Me.dtEndDate.Value = DateTime.Now()
        ' chkSelect starts checked, but its CheckedChanged runs before the list is filled, so the
        ' items are ticked here after loading.
        Call LoadDataItem()
        For i As Integer = 0 To cbItem.Items.Count - 1
            cbItem.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Start and end both come from DateTimePicker values, time of day included; the check
        ' rejects only a start after the end.
        If dtStartDate.Value > dtEndDate.Value Then
            MessageBox.Show("ตรวจสอบช่วงวันที่ไม่ถูกต้อง", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Exit Sub
        End If
        Me.StartDate = dtStartDate.Value
        Me.EndDate = dtEndDate.Value

        Dim ids As New List(Of Integer)
        For i As Integer = 0 To cbItem.Items.Count - 1
            If cbItem.GetItemChecked(i) Then
                ' Items are DataRowView rows from the bound ITEM table.
                ids.Add(cbItem.Items(i)("ID"))
            End If
        Next
        ' With nothing ticked no report is loaded.
        If ids.Count = 0 Then Exit Sub
        ' Reached only with at least one tick, so an empty selection keeps the previous ITEM_ID
        ' and shows no new report.
        Me.ITEM_ID = ids.ToArray()
        Call LoadReport()
    End Sub

    Private Sub chkSelect_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelect.CheckedChanged
        ' Applies chkSelect's state to each row; rows ticked or unticked by hand are overwritten.
        For i As Integer = 0 To cbItem.Items.Count - 1
            cbItem.SetItemChecked(i, chkSelect.Checked)
        Next
    End Sub
End Class
