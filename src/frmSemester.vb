Imports Oracle.DataAccess.Client
''' <summary>
''' Lists, adds and edits the current campus's semesters, and marks one of them as the current
''' semester (ACTIVE 1), which frmLogin.LoadSemester reads at the next login. The row ID of the
''' selected semester is kept in txtSemesterEdit.Tag.
''' </summary>
Public Class frmSemester
    ''' <summary>
    ''' Set only by a grid click and cleared before each edit or activation, so every change needs a
    ''' fresh row selection.
    ''' </summary>
    Dim Can_Edit As Boolean = False

    ''' <summary>
    ''' Empties both the new and the edit boxes and resets the Tag, so no row ID is left over for a
    ''' later edit or activation.
    ''' </summary>
    Private Sub Clear_Input()
        txtSemesterNew.Clear()
        txtYearcodeNew.Clear()
        txtSemesterEdit.Clear()
        txtYearcodeEdit.Clear()
        txtSemesterEdit.Tag = ""
    End Sub

    ''' <summary>
    ''' Rebinds dgSemester to this campus's semesters, newest YEARCODE first and, within one
    ''' YEARCODE, NAME descending; errors are shown and the grid keeps what it had.
    ''' </summary>
    Private Sub LoadData()
        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            ' The column order fixes the grid indexes used elsewhere: 0 name, 1 yearcode,
            ' 2 current-semester mark, 3 ID.
            Dim qry As String = "select NAME, YEARCODE, DECODE(ACTIVE,1,'ภาคเรียนปัจจุบัน') ACTIVE, ID from SEMESTER"
            qry = qry & " Where campus_id = :campus_id"
            qry = qry & " order by YEARCODE desc, NAME desc"

            Dim cmd As New OracleCommand(qry, cn)
            cmd.CommandType = CommandType.Text
            cmd.BindByName = True
            cmd.Parameters.Add("campus_id", config.campus_id)

            Dim dta As New OracleDataAdapter(cmd)
            Dim ds As New DataSet
            ' Fill without a table name puts the rows in Tables(0).
            dta.Fill(ds)

            With dgSemester
                .DataSource = ds.Tables(0)
                .Columns(0).HeaderText = "ภาคเรียน"
                .Columns(1).HeaderText = "ปีการศึกษา"
                ' DECODE has no default here, so this column is empty for every row whose ACTIVE
                ' is not 1.
                .Columns(2).HeaderText = "สถานะ"
                .Columns(0).Width = 100
                .Columns(1).Width = 100
                .Columns(2).Width = 150
                ' The ID stays hidden but readable, as CellClick takes it from cell 3.
                .Columns(3).Visible = False
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try
    End Sub

    Private Sub frmSemester_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadData()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Adds a semester for this campus from the trimmed boxes; the grid is reloaded and the boxes
    ''' cleared whether or not the insert succeeded.
    ''' </summary>
    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            ' A new semester is never the current one; btnActive makes it so.
            sql = "Insert into SEMESTER (ID, NAME, YEARCODE, ACTIVE, CAMPUS_ID) "
            ' The new ID comes from the SEMESTER_ID_SEQ sequence, not from the form.
            sql = sql & " Values(SEMESTER_ID_SEQ.NEXTVAL"
            sql = sql & " , :name"
            sql = sql & " , :yearcode"
            sql = sql & " , 0"
            sql = sql & " , :campus_id"
            sql = sql & " )"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                ' Name and yearcode are sent after trimming; nothing here checks them for empty or
                ' duplicate values.
                .Parameters.Add("name", txtSemesterNew.Text.Trim)
                .Parameters.Add("yearcode", txtYearcodeNew.Text.Trim)
                .Parameters.Add("campus_id", config.campus_id)
                .ExecuteNonQuery()
            End With

            MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try

        LoadData()
        Clear_Input()
    End Sub

    Private Sub dgSemester_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgSemester.CellClick
        ' A header click has row index -1.
        If dgSemester.Rows.Count = 0 Or e.RowIndex < 0 Then
            Can_Edit = False
            Return
        End If

        Can_Edit = True
        With dgSemester.Rows(e.RowIndex)
            txtSemesterEdit.Text = .Cells(0).Value.ToString
            txtYearcodeEdit.Text = .Cells(1).Value.ToString
            ' This Tag is the :id that btnEdit and btnActive bind; Clear_Input resets it to an
            ' empty string.
            txtSemesterEdit.Tag = .Cells(3).Value
        End With
    End Sub

    ''' <summary>
    ''' Renames the selected semester; Can_Edit is cleared before the database call, so even a
    ''' failed edit needs a new grid click.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Not Can_Edit Then
            Return
        End If
        Can_Edit = False

        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            sql = "UPDATE SEMESTER"
            sql = sql & " SET NAME = :name"
            sql = sql & " , YEARCODE = :yearcode"
            ' Matching CAMPUS_ID as well as ID keeps the update to a row of the current campus.
            sql = sql & " WHERE CAMPUS_ID = :campus_id"
            sql = sql & " AND ID = :id"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                .Parameters.Add("name", txtSemesterEdit.Text.Trim)
                .Parameters.Add("yearcode", txtYearcodeEdit.Text.Trim)
                .Parameters.Add("campus_id", config.campus_id)
                ' The Tag holds the cell value set by CellClick, bound as an object.
                .Parameters.Add("id", txtSemesterEdit.Tag)
                .ExecuteNonQuery()
            End With

            MessageBox.Show("แก้ไขข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try

        ' Runs after Finally, so the grid is reloaded even when the update failed.
        LoadData()
        Clear_Input()
    End Sub

    ''' <summary>
    ''' Makes the selected semester the campus's current one: ACTIVE 1 for it and 0 for the
    ''' campus's others, in one statement. The running session keeps its semester; the next login
    ''' reads the new one.
    ''' </summary>
    Private Sub btnActive_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnActive.Click
        If Not Can_Edit Then
            Return
        End If
        ' Cleared first, so a second click without a new selection does nothing.
        Can_Edit = False

        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            sql = "UPDATE SEMESTER"
            ' For example, with campus rows of ID 4, 7 and 9 and Tag 7, row 7 gets ACTIVE 1 and
            ' rows 4 and 9 get 0.
            sql = sql & " SET ACTIVE = CASE WHEN ID = :id THEN 1 ELSE 0 END"
            ' Rows of other campuses are not touched, so each campus keeps its own current
            ' semester.
            sql = sql & " WHERE CAMPUS_ID = :campus_id"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                .Parameters.Add("id", txtSemesterEdit.Tag)
                .Parameters.Add("campus_id", config.campus_id)
                .ExecuteNonQuery()
            End With

            MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try

        ' The reload shows the new current-semester mark in column 2.
        LoadData()
        Clear_Input()
    End Sub
End Class
