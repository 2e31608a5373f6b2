' Adds, finds, edits and deletes student rows in the CUSTOMER table of an Oracle database, and
' each handler opens its own connection from config.oradb and disposes it in Finally. The add
' group feeds btnSave. btnSearch fills dgStudent, and a grid click copies the row into the edit
' group, stores its hidden ID in Edit_ID and sets Can_Edit, which btnEdit and btnDelete need
' before they act. Level combo boxes hold four positions that the handlers map to level IDs 5, 7,
' 12 and 14, and a level picks which sections LoadDataSection lists. Database errors are shown in
' a message box and not raised.
Imports System.Data.OleDb
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Public Class frmInsertStudent
    ''' <summary>
    ''' Set True only by a grid click while the grid has rows, and reset to False after every edit
    ''' or delete attempt; btnEdit and btnDelete exit at once while it is False.
    ''' </summary>
    Dim Can_Edit As Boolean = False
    ' The hidden ID of the row last clicked, which btnEdit and btnDelete act on.
    Dim Edit_ID As Object
    
    ''' <summary>
    ''' Fills the section list of one group (cbSection or cbSectionEdit) for LEVEL_ID. Each call
    ''' binds a new DataTable, so the two boxes never share a CurrencyManager, and a level change
    ''' in one group leaves the other group's sections as they are.
    ''' </summary>
    Private Sub LoadDataSection(ByVal LEVEL_ID As Integer, ByVal cbTarget As ComboBox)
        Dim Con As New OracleConnection(config.oradb)

        Try
            Con.Open()
            Dim strSelect As String
            strSelect = "select * from cm_section "
            ' The integer is written into the SQL as text, so for example LEVEL_ID 12 gives "where
            ' level_id = 12".
            strSelect += " where level_id = " & LEVEL_ID.ToString
            strSelect += " order by section_id"
            Dim Cmd As New OracleCommand(strSelect, Con)
            Cmd.CommandType = CommandType.Text
            Dim Da As New OracleDataAdapter(Cmd)
            Dim Ds As New DataSet
            Da.Fill(Ds, "SECTION")

            ' Binding the new table replaces the old list, and a non-empty table selects its first
            ' row, so callers that want another section must set SelectedValue after this call.
            With cbTarget
                .DataSource = Ds.Tables("SECTION")
                .DisplayMember = "NAME"
                .ValueMember = "SECTION_ID"
            End With
          
        Catch ex As Exception
            ' If the query fails, cbTarget keeps whatever list it was bound to before.
            MessageBox.Show(ex.Message)
        Finally
            Con.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Unbinds the grid, so old search results disappear, and resets the edit group. Index 0 is set
    ''' directly, so all three combo boxes need at least one item. A change of cbLevelEdit's index
    ''' here also reloads cbSectionEdit through its SelectedIndexChanged handler.
    ''' </summary>
    Public Sub ClearEditSection()
        dgStudent.DataSource = Nothing
        txtStudentNoEdit.Clear()
        txtFNAMEEdit.Clear()
        txtLNAMEEdit.Clear()
        cbTitleEdit.SelectedIndex = 0
        cbLevelEdit.SelectedIndex = 0
        cbOrganizeEdit.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' Returns True when a CUSTOMER row already has the student number from the add box (mode
    ''' "INSERT") or the edit box (mode "UPDATE"). Any other mode runs the select with no WHERE
    ''' clause, so any row at all gives True. On a database error the message is shown and False is
    ''' returned.
    ''' </summary>
    Public Function checkDuplicate(ByVal mode As String) As Boolean
        Dim Con As New OracleConnection(config.oradb)
        Dim Cmd As New OracleCommand
        Dim sqlStr As String
        Dim blnFound As Boolean = False

        Try
            Con.Open()
            sqlStr = "select * from Customer "
            If mode = "INSERT" Then
                sqlStr += " Where STUDENT_NO = :STUDENT_NO "
                Cmd.Parameters.Add(New OracleParameter("STUDENT_NO", txtStudentNo.Text.Trim))
            ElseIf mode = "UPDATE" Then
                sqlStr += " Where STUDENT_NO = :STUDENT_NO "
                Cmd.Parameters.Add(New OracleParameter("STUDENT_NO", txtStudentNoEdit.Text.Trim))
            End If

            Cmd.CommandType = CommandType.Text
            Cmd.CommandText = sqlStr
            Cmd.Connection = Con
            Dim Dr As OracleDataReader
            Dr = Cmd.ExecuteReader
            ' Only the existence of a matching row is tested; no column is read.
            If Dr.HasRows Then
                blnFound = True
                Dr.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Con.Dispose()
        End Try
        If blnFound Then
            Return True
        Else
            Return False
        End If
    End Function

    Private Sub LoadDataOrganize()
        Dim Con As New OracleConnection(config.oradb)

        Try
            Con.Open()
            Dim strSelect As String
            ' Each item's text joins ID and NAME, so ID 301 with name X shows as "301 : X", while
            ' ID stays the value. Only rows of config.campus_id with ORG_TYPE 11 are listed.
            strSelect = "select ID,ID || ' : ' || NAME NAME from ORGANIZE WHERE CAMPUS_ID = " & config.campus_id & " AND ORG_TYPE = 11 "
            strSelect += " order by ID"
            Dim Cmd As New OracleCommand(strSelect, Con)
            Cmd.CommandType = CommandType.Text
            Dim Da As New OracleDataAdapter(Cmd)
            Dim Ds As New DataSet
            ' Two tables, so each combo box has its own currency: boxes bound to one table would
            ' move together.
            Da.Fill(Ds, "ORGANIZE_NEW")
            ' The same adapter runs the query a second time, filling an independent copy of the
            ' rows.
            Da.Fill(Ds, "ORGANIZE_EDIT")

            With cbOrganize
                .DataSource = Ds.Tables("ORGANIZE_NEW")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With
            With cbOrganizeEdit
                .DataSource = Ds.Tables("ORGANIZE_EDIT")
                .DisplayMember = "NAME"
                .ValueMember = "ID"
            End With
            
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Con.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Inserts one student from the add group. The three text lengths are checked before trimming,
    ''' and a student number that already exists stops the insert with a warning.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        If txtFNAME.Text.Length = 0 Or txtLNAME.Text.Length = 0 Or txtStudentNo.Text.Length = 0 Then Exit Sub
        If checkDuplicate("INSERT") Then
            MessageBox.Show("รหัสนักศึกษาซ้ำ ไม่สามารถเพิ่มข้อมูลได้ กรุณาตรวจสอบ", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            txtStudentNo.Focus()
            txtStudentNo.SelectAll()
            Exit Sub
        End If
        Dim intLevel As Integer
        ' Turns the level box position into its level ID; with no selection (index -1) the ID is
        ' 0.
        If cbLevel.SelectedIndex = 0 Then
            intLevel = 5
        ElseIf cbLevel.SelectedIndex = 1 Then
            intLevel = 7
        ElseIf cbLevel.SelectedIndex = 2 Then
            intLevel = 12
        ElseIf cbLevel.SelectedIndex = 3 Then
            intLevel = 14
        Else
            intLevel = 0
        End If

        Dim Con As New OracleConnection(config.oradb)
        Try
            Con.Open()
            Dim strSql As String
            Dim Cmd As New OracleCommand

            strSql = "INSERT INTO CUSTOMER(ID,STUDENT_NO,ORGANIZE_ID, TITLE, FNAME, LNAME,LEVEL_ID,SECTION_ID,TYPE,INPUTTYPE) "
            ' ID comes from CUSTOMER_ID_SEQ, and TYPE is fixed at 1, the value btnSearch filters
            ' on, so new rows can be found by a search.
            strSql += " Values( CUSTOMER_ID_SEQ.NEXTVAL"
            strSql += " ,:STUDENT_NO"
            ' The organize and section IDs go into the SQL as literal text from SelectedValue,
            ' while student number, title and names are bound parameters.
            strSql += " , " & cbOrganize.SelectedValue
            strSql += " ,:TITLE"
            strSql += " ,:FNAME"
            strSql += " ,:LNAME"
            strSql += " , " & intLevel
            strSql += " , " & cbSection.SelectedValue
            strSql += " , 1 , 0)"

            With Cmd
                .CommandType = CommandType.Text
                .Connection = Con
                .CommandText = strSql
                ' With BindByName the parameters match the :NAME placeholders by name, not by the
                ' order in which they are added.
                .BindByName = True
                .Parameters.Add(New OracleParameter("STUDENT_NO", txtStudentNo.Text.Trim))
                .Parameters.Add(New OracleParameter("TITLE", cbTitle.Text))
                .Parameters.Add(New OracleParameter("FNAME", txtFNAME.Text.Trim))
                .Parameters.Add(New OracleParameter("LNAME", txtLNAME.Text.Trim))
                .ExecuteNonQuery()
            End With
            MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            ' After a successful insert the text boxes are emptied but the combo box choices stay,
            ' so several students of one section can be entered in a row.
            txtFNAME.Clear()
            txtLNAME.Clear()
            txtStudentNo.Clear()
            Call ClearEditSection()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Con.Dispose()
        End Try
    End Sub

    Private Sub frmInsertStudent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must run first: the SelectedIndex = 0 lines on cbOrganize and cbOrganizeEdit need the
        ' bound ORGANIZE rows to exist, or setting the index throws.
        Call LoadDataOrganize()

        ' The edit group's title matching in dgStudent_CellClick expects exactly these three
        ' strings in this order, in cbTitleEdit as well.
        cbTitle.Items.Add("นาย")
        cbTitle.Items.Add("นาง")
        cbTitle.Items.Add("นางสาว")
        cbTitle.SelectedIndex = 0
        cbOrganize.SelectedIndex = 0
        cbLevel.Items.Add("ปวช.")
        cbLevel.Items.Add("ปวส.")
        cbLevel.Items.Add("ปริญญาตรี")
        cbLevel.Items.Add("ปริญญาโท")
        ' Setting the index raises SelectedIndexChanged, which loads sections for LEVEL_ID 7 into
        ' cbSection. The same happens for cbLevelEdit and cbSectionEdit below.
        cbLevel.SelectedIndex = 1
        cbTitleEdit.Items.Add("นาย")
        cbTitleEdit.Items.Add("นาง")
        cbTitleEdit.Items.Add("นางสาว")
        cbTitleEdit.SelectedIndex = 0
        cbOrganizeEdit.SelectedIndex = 0
        cbLevelEdit.Items.Add("ปวช.")
        cbLevelEdit.Items.Add("ปวส.")
        cbLevelEdit.Items.Add("ปริญญาตรี")
        cbLevelEdit.Items.Add("ปริญญาโท")
        cbLevelEdit.SelectedIndex = 1
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        ' A blank keyword does nothing and leaves the grid as it was.
        If txtKeyword.Text.Trim.Length = 0 Then Exit Sub
        Dim Con As New OracleConnection(config.oradb)
        Try
            Con.Open()
            Dim strSql As String
            strSql = "SELECT C.STUDENT_NO,C.TITLE,C.FNAME,C.LNAME,O.NAME,C.ID,C.LEVEL_ID,C.ORGANIZE_ID,C.SECTION_ID "
            strSql += " FROM CUSTOMER C ,ORGANIZE O "
            strSql += " WHERE C.ORGANIZE_ID = O.ID "
            strSql += " AND O.CAMPUS_ID = " & config.campus_id
            strSql += " AND C.TYPE = 1 "
            ' Matches the keyword anywhere in first name, last name or student number; for example
            ' "55" finds student number 6355001. Each placeholder gets its own parameter with the
            ' same value.
            strSql += " AND (C.FNAME like '%' || :KEYWORD1 || '%' OR C.LNAME like '%' || :KEYWORD2 || '%' OR C.STUDENT_NO like '%' || :KEYWORD3 || '%' )"
            strSql += " ORDER BY C.FNAME,C.LNAME "
            Dim Cmd As New OracleCommand(strSql, Con)
            Cmd.CommandType = CommandType.Text
            Cmd.BindByName = True
            Cmd.Parameters.Add(New OracleParameter("KEYWORD1", txtKeyword.Text.Trim))
            Cmd.Parameters.Add(New OracleParameter("KEYWORD2", txtKeyword.Text.Trim))
            Cmd.Parameters.Add(New OracleParameter("KEYWORD3", txtKeyword.Text.Trim))

            Dim oda As OracleDataAdapter = New OracleDataAdapter(Cmd)
            Dim ds As DataSet = New DataSet
            oda.Fill(ds)
            With Me.dgStudent
                .DataSource = ds.Tables(0)
                .SelectionMode = DataGridViewSelectionMode.FullRowSelect
                ' Column positions follow the SELECT order. Columns 5 to 8 are hidden but hold ID,
                ' LEVEL_ID, ORGANIZE_ID and SECTION_ID, which dgStudent_CellClick reads by index,
                ' so the SELECT, these settings and those reads must change together.
                .Columns(0).HeaderText = "รหัสนักศึกษา"
                .Columns(1).HeaderText = "คำนำหน้า"
                .Columns(2).HeaderText = "ชื่อ"
                .Columns(3).HeaderText = "นามสกุล"
                .Columns(4).HeaderText = "สาขาวิชา"
                .Columns(0).Width = 100
                .Columns(1).Width = 50
                .Columns(2).Width = 100
                .Columns(3).Width = 100
                .Columns(4).Width = 250
                .Columns(5).Visible = False
                .Columns(6).Visible = False
                .Columns(7).Visible = False
                .Columns(8).Visible = False
            End With
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Con.Dispose()
        End Try

    End Sub

    ''' <summary>
    ''' Copies the clicked row into the edit group and arms btnEdit and btnDelete. It reads
    ''' CurrentRow, the row the click made current.
    ''' </summary>
    Private Sub dgStudent_CellClick(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles dgStudent.CellClick

        If dgStudent.Rows.Count = 0 Then
            Can_Edit = False
            Exit Sub
        End If
        Can_Edit = True
        Edit_ID = dgStudent.CurrentRow.Cells(5).Value
        Dim strTitle As String
        Me.txtStudentNoEdit.Text = dgStudent.CurrentRow.Cells(0).Value.ToString
        ' Tag keeps the student number as loaded, so btnEdit can tell whether the user changed it.
        txtStudentNoEdit.Tag = dgStudent.CurrentRow.Cells(0).Value.ToString
        Me.txtFNAMEEdit.Text = dgStudent.CurrentRow.Cells(2).Value.ToString
        Me.txtLNAMEEdit.Text = dgStudent.CurrentRow.Cells(3).Value.ToString
        ' Picks the item in cbOrganizeEdit whose ID equals the row's ORGANIZE_ID.
        cbOrganizeEdit.SelectedValue = dgStudent.CurrentRow.Cells(7).Value
        strTitle = dgStudent.CurrentRow.Cells(1).Value.ToString
        ' A title outside the three choices leaves cbTitleEdit on its previous selection.
        If strTitle = "นาย" Then
            cbTitleEdit.SelectedIndex = 0
        ElseIf strTitle = "นาง" Then
            cbTitleEdit.SelectedIndex = 1
        ElseIf strTitle = "นางสาว" Then
            cbTitleEdit.SelectedIndex = 2
        End If
        ' Reverses the save mapping, for example LEVEL_ID 12 selects index 2. A changed index
        ' raises cbLevelEdit_SelectedIndexChanged, which loads sections too.
        Select Case dgStudent.CurrentRow.Cells(6).Value
            Case 5
                cbLevelEdit.SelectedIndex = 0
            Case 7
                cbLevelEdit.SelectedIndex = 1
            Case 12
                cbLevelEdit.SelectedIndex = 2
            Case 14
                cbLevelEdit.SelectedIndex = 3
        End Select

        ' Loads sections directly as well, because SelectedIndexChanged does not fire when the
        ' level index is already the same, and the list must match this row's level.
        LoadDataSection(CInt(dgStudent.CurrentRow.Cells(6).Value), cbSectionEdit)

        ' Must come after the load, since the section ID is looked up in the list just bound.
        cbSectionEdit.SelectedValue = dgStudent.CurrentRow.Cells(8).Value

    End Sub

    ''' <summary>
    ''' Updates the clicked row from the edit group. It needs non-empty trimmed fields and a prior
    ''' grid click.
    ''' </summary>
    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If txtFNAMEEdit.Text.Trim.Length = 0 Or txtLNAMEEdit.Text.Trim.Length = 0 Or txtStudentNoEdit.Text.Trim.Length = 0 Or Can_Edit = False Then Exit Sub
        ' The duplicate check runs only when the number was changed, so saving a row with its own
        ' unchanged number, for example Tag "6301" and text "6301", does not find itself.
        If txtStudentNoEdit.Tag.ToString.Trim <> txtStudentNoEdit.Text.Trim Then
            If checkDuplicate("UPDATE") Then
                MessageBox.Show("รหัสนักศึกษาซ้ำ ไม่สามารถแก้ไขข้อมูลได้ กรุณาตรวจสอบ", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
                txtStudentNoEdit.Focus()
                txtStudentNoEdit.SelectAll()
                Exit Sub
            End If
        End If
        Dim intLevel As Integer
        ' With no Case Else, intLevel stays 0 when nothing is selected.
        Select Case cbLevelEdit.SelectedIndex
            Case 0
                intLevel = 5
            Case 1
                intLevel = 7
            Case 2
                intLevel = 12
            Case 3
                intLevel = 14
        End Select
        Dim Con As New OracleConnection(config.oradb)
        Try
            Con.Open()
            Dim strSql As String
            Dim Cmd As New OracleCommand

            strSql = "UPDATE CUSTOMER "
            strSql += " SET STUDENT_NO = :STUDENT_NO "
            strSql += " ,FNAME = :FNAME "
            strSql += " ,LNAME = :LNAME "
            strSql += " ,TITLE = :TITLE "
            strSql += " ,ORGANIZE_ID = " & cbOrganizeEdit.SelectedValue
            strSql += " ,LEVEL_ID = " & intLevel
            strSql += " ,SECTION_ID = " & cbSectionEdit.SelectedValue

            ' Targets the clicked row by its hidden ID, not by student number, so the student
            ' number itself can be edited.
            strSql += " WHERE ID = " & Edit_ID
            With Cmd
                .CommandType = CommandType.Text
                .Connection = Con
                .CommandText = strSql
                .BindByName = True
                .Parameters.Add(New OracleParameter("STUDENT_NO", txtStudentNoEdit.Text.Trim))
                .Parameters.Add(New OracleParameter("FNAME", txtFNAMEEdit.Text.Trim))
                .Parameters.Add(New OracleParameter("LNAME", txtLNAMEEdit.Text.Trim))
                .Parameters.Add(New OracleParameter("TITLE", cbTitleEdit.Text))
                .ExecuteNonQuery()
            End With
            MessageBox.Show("แก้ไขข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Con.Dispose()
        End Try
        ' Runs whether or not the update succeeded. The grid is emptied and Can_Edit reset, so a
        ' new search and click are needed before the next edit or delete.
        Call ClearEditSection()
        Can_Edit = False
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        ' Acts only after a grid click has stored Edit_ID.
        If Can_Edit = False Then Exit Sub
        Dim Con As New OracleConnection(config.oradb)
        Try
            Con.Open()
            Dim strSql As String
            Dim Cmd As New OracleCommand

            strSql = "DELETE FROM CUSTOMER "
            ' Deletes by the hidden ID of the clicked grid row.
            strSql += " WHERE ID = " & Edit_ID
            With Cmd
                .CommandType = CommandType.Text
                .Connection = Con
                .CommandText = strSql
                .ExecuteNonQuery()
            End With
            MessageBox.Show("ลบข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Con.Dispose()
        End Try
        ' As after an edit, the grid and edit group are cleared and a new search and click are
        ' needed.
        Call ClearEditSection()
        Can_Edit = False

    End Sub

    ''' <summary>
    ''' Picking a level in the add group reloads the add group's section list.
    ''' </summary>
    Private Sub cbLevel_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLevel.SelectedIndexChanged
        Dim LEVEL_ID As Integer
        ' With no Case Else, index -1 leaves LEVEL_ID at 0, and LoadDataSection then binds the
        ' sections whose level_id is 0.
        Select Case cbLevel.SelectedIndex
            Case 0
                LEVEL_ID = 5
            Case 1
                LEVEL_ID = 7
            Case 2
                LEVEL_ID = 12
            Case 3
                LEVEL_ID = 14
        End Select
        Call LoadDataSection(LEVEL_ID, cbSection)
    End Sub

    ''' <summary>
    ''' Same mapping for the edit group. It is raised by user picks, by ClearEditSection and by
    ''' dgStudent_CellClick, and fills only cbSectionEdit.
    ''' </summary>
    Private Sub cbLevelEdit_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbLevelEdit.SelectedIndexChanged
        Dim LEVEL_ID As Integer
        Select Case cbLevelEdit.SelectedIndex
            Case 0
                LEVEL_ID = 5
            Case 1
                LEVEL_ID = 7
            Case 2
                LEVEL_ID = 12
            Case 3
                LEVEL_ID = 14
        End Select
        Call LoadDataSection(LEVEL_ID, cbSectionEdit)
    End Sub
End Class
