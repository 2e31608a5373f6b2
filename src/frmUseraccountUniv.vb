' Shows the configured campus's user accounts (rows with ACCOUNT = 1) from Oracle in a grid, and
' lets the user add, edit and delete them. Clicking a grid row copies it into the edit fields,
' keeps the row's ID in txtEditUsername.Tag and sets Can_Edit. Edit and delete run only while that
' flag is set, and they clear it. Each database action reopens its own connection, then reloads
' the grid and resets the inputs. The combo items added in Load must exist before LoadData or
' Clear_Input set SelectedIndex.
Imports Oracle.DataAccess.Client
Imports System.Windows.Forms
Public Class frmUseraccountUniv
    ''' <summary>
    ''' Only a click on a non-empty grid sets this to True. Edit and delete set it back to False
    ''' before touching the database, so each edit or delete needs a fresh row click.
    ''' </summary>
    Dim Can_Edit As Boolean = False

    ''' <summary>
    ''' Resets both panels and empties the ID held in the Tag. The edit status is set to index 1,
    ''' which is STATUS 1 because item order matches status values.
    ''' </summary>
    Private Sub Clear_Input()
        txtNewFullname.Clear()
        txtNewUsername.Clear()
        cbNewRole.SelectedIndex = 0
        txtEditFullname.Clear()
        txtEditUsername.Clear()
        txtEditUsername.Tag = ""
        cbEditRole.SelectedIndex = 0
        cbEditStatus.SelectedIndex = 1

    End Sub
    Private Sub LoadData()

        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            ' Column order fixes the grid indexes used elsewhere: 0–3 are shown, while 4
            ' (ROLE_ID), 5 (ID) and 6 (raw STATUS) are hidden and read by CellClick. The DECODE
            ' labels for STATUS feed CellFormatting's check on column 2.
            Dim qry As String = "select FULLNAME,USERNAME,DECODE(STATUS,0,'ยกเลิก',1,'ใช้งาน') STATUS ,DECODE(ROLE_ID,1,'User',2,'Admin') ROLE,ROLE_ID, ID ,STATUS STATUS_ID from USERNAME"

            qry = qry & " Where campus_id = :campus_id"
            ' Inserted rows set ACCOUNT to 1, so new accounts pass this filter and appear after
            ' the reload.
            qry = qry & " and account = 1"
            qry = qry & " order by FULLNAME"

            Dim cmd As New OracleCommand(qry, cn)
            cmd.CommandType = CommandType.Text
            cmd.BindByName = True
            cmd.Parameters.Add("campus_id", config.campus_id)

            Dim dta As New OracleDataAdapter(cmd)
            Dim ds As New DataSet
            dta.Fill(ds)

            With dgUsername
                .DataSource = ds.Tables(0)
                .Columns(0).HeaderText = "ชื่อผู้ใช้งาน"
                .Columns(1).HeaderText = "Username"
                .Columns(2).HeaderText = "สถานะ"
                .Columns(3).HeaderText = "บทบาท"
                .Columns(0).Width = 300
                .Columns(1).Width = 100
                .Columns(2).Width = 100
                .Columns(3).Width = 100
                .Columns(4).Visible = False
                .Columns(5).Visible = False
                .Columns(6).Visible = False


            End With
        Catch ex As Exception
            ' On any failure the message is shown and the grid keeps its previous data source.
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()
        End Try

        ' After an insert, edit or delete, Clear_Input runs next and sets this to index 1.
        cbEditStatus.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Items are added in value order, so role index = ROLE_ID − 1 and status index = STATUS. The
    ''' selection code in CellClick, btnEdit and Clear_Input depends on this.
    ''' </summary>
    Private Sub frmUseraccount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cbEditRole.Items.Add("User")
        cbEditRole.Items.Add("Admin")
        cbEditRole.SelectedIndex = 0

        cbNewRole.Items.Add("User")
        cbNewRole.Items.Add("Admin")
        cbNewRole.SelectedIndex = 0

        cbEditStatus.Items.Add("ยกเลิก")
        cbEditStatus.Items.Add("ใช้งาน")
        cbEditStatus.SelectedIndex = 0

        LoadData()
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click
        Dim cn As New OracleConnection(config.oradb)

        Dim role_id As Integer
        ' Mirrors the query's DECODE: "User" gives 1, and any other item gives 2 (Admin).
        If cbNewRole.SelectedItem.ToString = "User" Then
            role_id = 1
        Else
            role_id = 2
        End If

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            ' ID comes from USER_ID_SEQ, and STATUS and ACCOUNT are fixed at 1. Only role_id is
            ' concatenated; it is always 1 or 2.
            sql = "Insert into USERNAME   (ID, CAMPUS_ID, USERNAME, FULLNAME, STATUS, ROLE_ID , ACCOUNT) "
            sql = sql & " Values(USER_ID_SEQ.NEXTVAL"
            sql = sql & " , :campus_id"
            sql = sql & " , :username"
            sql = sql & " , :fullname"
            sql = sql & " , 1"
            sql = sql & " , " & role_id
            sql = sql & " , 1"
            sql = sql & " )"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                .Parameters.Add("campus_id", config.campus_id)
                .Parameters.Add("username", txtNewUsername.Text.Trim)
                .Parameters.Add("fullname", txtNewFullname.Text.Trim)
                .ExecuteNonQuery()

            End With

            ' Reached only if ExecuteNonQuery did not throw.
            MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()

        End Try

        ' Sits outside the Try, so the grid reloads and the inputs clear even when the insert
        ' failed.
        LoadData()
        Clear_Input()

    End Sub

    Private Sub dgUsername_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgUsername.CellClick
        ' With no rows there is no record to act on, so edit and delete stay disabled.
        If dgUsername.Rows.Count = 0 Then
            Can_Edit = False
            Return
        End If

        Can_Edit = True
        txtEditFullname.Text = dgUsername.CurrentRow.Cells(0).Value.ToString
        txtEditUsername.Text = dgUsername.CurrentRow.Cells(1).Value.ToString
        ' The hidden ID column becomes the key for the WHERE clause in the update and delete.
        txtEditUsername.Tag = dgUsername.CurrentRow.Cells(5).Value
        ' ROLE_ID 1 selects "User"; any other value selects "Admin".
        If dgUsername.CurrentRow.Cells(4).Value = 1 Then
            cbEditRole.SelectedIndex = 0
        Else
            cbEditRole.SelectedIndex = 1
        End If

        ' The raw STATUS is used directly as an index. For example, STATUS 0 selects the first
        ' item and STATUS 1 the second, matching the order from Load.
        cbEditStatus.SelectedIndex = dgUsername.CurrentRow.Cells(6).Value


    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Not Can_Edit Then
            Return
        End If
        ' Cleared before the database work, so a failed update also needs a new row click.
        Can_Edit = False

        Dim role_id As Integer
        If cbEditRole.SelectedItem.ToString = "User" Then
            role_id = 1
        Else
            role_id = 2
        End If

        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            sql = "UPDATE USERNAME"
            sql = sql & " SET FULLNAME = :fullname"
            sql = sql & " , USERNAME = :username"
            ' The selected index is written as the STATUS value: index 0 stores 0 and index 1
            ' stores 1.
            sql = sql & " , STATUS = " & cbEditStatus.SelectedIndex
            sql = sql & " , ROLE_ID = " & role_id
            ' Restricts the update to the configured campus and the ID taken from the clicked
            ' row's Tag.
            sql = sql & " WHERE CAMPUS_ID = :campus_id"
            sql = sql & " AND ID = :id"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                .Parameters.Add("fullname", txtEditFullname.Text.Trim)
                .Parameters.Add("username", txtEditUsername.Text.Trim)
                .Parameters.Add("campus_id", config.campus_id)
                .Parameters.Add("id", txtEditUsername.Tag)
                .ExecuteNonQuery()
            End With

            MessageBox.Show("แก้ไขข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            cn.Dispose()

        End Try
        LoadData()
        Clear_Input()

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not Can_Edit Then
            Return
        End If
        Can_Edit = False

        Dim cn As New OracleConnection(config.oradb)

        Try
            cn.Open()

            Dim cmd As New OracleCommand
            Dim sql As String

            sql = "DELETE FROM USERNAME"
            sql = sql & " WHERE CAMPUS_ID = :campus_id"
            sql = sql & " AND ID = :id"

            With cmd
                .CommandType = CommandType.Text
                .Connection = cn
                .CommandText = sql
                .BindByName = True
                .Parameters.Add("campus_id", config.campus_id)
                .Parameters.Add("id", txtEditUsername.Tag)
                .ExecuteNonQuery()

            End With

            MessageBox.Show("ลบข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)

        Catch ex As Exception
            ' Every exception here, including a failed Open, gets the same fixed message instead
            ' of ex.Message.
            MessageBox.Show("ไม่สามารถลบข้อมูลได้เนื่องจากมีการเชื่อมโยงข้อมูลแล้ว")
        Finally
            cn.Dispose()

        End Try

        LoadData()
        Clear_Input()
    End Sub

    Private Sub dgUsername_CellFormatting(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellFormattingEventArgs) Handles dgUsername.CellFormatting
        Dim tmpValue As String

        ' Column 2 holds the decoded status text. Cells whose text is the STATUS 0 label get red
        ' with white text, and other values keep the default style.
        If Not IsNothing(e.Value) And e.ColumnIndex = 2 Then
            tmpValue = Convert.ToString(e.Value)
            If tmpValue = "ยกเลิก" Then
                e.CellStyle.BackColor = Color.Red
                e.CellStyle.ForeColor = Color.White
            End If
        End If
    End Sub
End Class
