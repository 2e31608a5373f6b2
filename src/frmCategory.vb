' Keeps the CATEGORY rows of the current campus (config.campus_id) in a list view, with add,
' rename and delete actions. LoadData fills lvCategory with a running number and the name of each
' row, and keeps the row ID in the item's Tag. Selecting a row copies that ID into
' txtCategoryEdit.Tag and the name into the text box, and the Can_Edit flag records that a row is
' selected. Rename and delete read the ID back from txtCategoryEdit.Tag and clear the flag, and
' every write is followed by LoadData to refresh the list. Each action opens its own connection.
Imports Oracle.DataAccess.Client
Imports Oracle.DataAccess.Types
Imports System.Text
Public Class frmCategory
    ''' <summary>
    ''' Gates btnEdit and btnDelete: it is set from the selection count and cleared at each edit or
    ''' delete attempt, so a second click does nothing until a row is selected again.
    ''' </summary>
    Private Can_Edit As Boolean = False
    Private Sub frmCategory_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadData()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnInsert_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInsert.Click

        Dim sqlstr As String
        Dim SBstr As New StringBuilder
        Using AdoCon As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
            Try


                AdoCon.Open()
                Dim AdoCmd As New OracleCommand

                SBstr.Remove(0, SBstr.Length)
                SBstr.Append("INSERT INTO CATEGORY (ID,CAMPUS_ID,NAME) ")
                ' The ID comes from the CATEGORY_ID_SEQ sequence, so only the campus and the
                ' trimmed name are bound. Nothing here rejects empty or repeated names, so any
                ' such rule rests with the database.
                SBstr.Append("VALUES (CATEGORY_ID_SEQ.NEXTVAL,:CAMPUS_ID,:CATEGORY_NAME)")
                sqlstr = SBstr.ToString

                With AdoCmd
                    .Parameters.Add(":CAMPUS_ID", OracleDbType.Int32).Value = config.campus_id
                    .Parameters.Add(":CATEGORY_NAME", OracleDbType.Varchar2).Value = txtCategoryNew.Text.Trim
                    .CommandType = CommandType.Text
                    .Connection = AdoCon
                    .CommandText = sqlstr

                    .ExecuteNonQuery()
                End With
                MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Using
        ' The list is reloaded even after a failed insert, once the Using block has closed this
        ' connection.
        Call LoadData()
    End Sub

    Private Sub LoadData()
        Dim sqlstr As String
        ' This connection is not in a Using block; the Finally clause disposes it on both the
        ' success and the failure path.
        Dim AdoCon As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
        Dim adoCmd As New OracleCommand

        ' The list is cleared before the query runs, so a failed load leaves it empty rather than
        ' showing old rows.
        lvCategory.Items.Clear()
        Try
            AdoCon.Open()
            Dim RecNum As Integer
            sqlstr = "select ID, NAME from CATEGORY "
            sqlstr = sqlstr & " Where campus_id = :CAMPUS_ID "
            sqlstr = sqlstr & "order by NAME"

            With adoCmd
                .Parameters.Add(":CAMPUS_ID", OracleDbType.Int32).Value = config.campus_id
                .CommandType = CommandType.Text
                .CommandText = sqlstr
                .Connection = AdoCon

                Dim adoDr As Oracle.DataAccess.Client.OracleDataReader = .ExecuteReader
                Dim imgArr(2) As String
                RecNum = 0

                Do While adoDr.Read
                    RecNum += 1

                    ' RecNum is the position within this load, not the ID: the third name in
                    ' alphabetical order shows "3". The real ID goes into Tag as a string, and the
                    ' selection handler converts it with CInt.
                    imgArr(0) = RecNum.ToString
                    imgArr(1) = adoDr("NAME").ToString
                    Dim lvitem As New ListViewItem(imgArr)
                    lvitem.Tag = adoDr("ID").ToString
                    lvCategory.Items.Add(lvitem)
                Loop
                adoDr.Close()
            End With

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            AdoCon.Dispose()
        End Try
    End Sub

    Private Sub lvCategory_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvCategory.SelectedIndexChanged
        ' Clicking off the rows leaves none selected, and then nothing to edit or delete.
        Can_Edit = lvCategory.SelectedItems.Count > 0
        Dim ID As Integer
        Dim Str As String = ""
        Dim Item As ListViewItem
        ' With several rows selected, the last one wins. With none selected, ID stays 0 and Str
        ' stays empty, so the edit box is cleared and its Tag becomes 0.
        For Each Item In lvCategory.SelectedItems
            ID = CInt(Item.Tag)
            Str = Item.SubItems(1).Text
        Next
        txtCategoryEdit.Tag = ID
        txtCategoryEdit.Text = Str
    End Sub

    Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
        If Not Can_Edit Then Return
        ' The flag is cleared before the update runs, so it ends up off whether the update
        ' succeeds or fails.
        Can_Edit = False

        Dim sqlstr As String
        Dim SBstr As New StringBuilder
        Using AdoCon As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
            Try


                AdoCon.Open()
                Dim AdoCmd As New OracleCommand

                SBstr.Remove(0, SBstr.Length)
                SBstr.Append("UPDATE CATEGORY SET NAME = :CATEGORY_NAME ")
                ' Matching on both CAMPUS_ID and ID limits the rename to a row of the current
                ' campus. The ID is whatever the selection handler last put in
                ' txtCategoryEdit.Tag.
                SBstr.Append("WHERE CAMPUS_ID = :CAMPUS_ID  AND ID = :CATEGORY_ID")
                sqlstr = SBstr.ToString

                With AdoCmd
                    .Parameters.Clear()
                    .Parameters.Add(":CATEGORY_NAME", OracleDbType.Varchar2).Value = txtCategoryEdit.Text.Trim
                    .Parameters.Add(":CAMPUS_ID", OracleDbType.Int32).Value = config.campus_id
                    .Parameters.Add(":CATEGORY_ID", OracleDbType.Int32).Value = txtCategoryEdit.Tag
                    .CommandType = CommandType.Text
                    .Connection = AdoCon
                    .CommandText = sqlstr

                    .ExecuteNonQuery()
                End With
                MessageBox.Show("บันทึกข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Using
        Call LoadData()
    End Sub

    Private Sub btnDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDelete.Click
        If Not Can_Edit Then Return
        Can_Edit = False

        Dim sqlstr As String
        Dim SBstr As New StringBuilder
        Using AdoCon As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
            Try


                AdoCon.Open()
                Dim AdoCmd As New OracleCommand

                SBstr.Remove(0, SBstr.Length)
                SBstr.Append("DELETE FROM CATEGORY ")
                ' As with the rename, CAMPUS_ID and the ID from txtCategoryEdit.Tag must both
                ' match. An ID of 0, or a row from another campus, deletes nothing and still
                ' reports success.
                SBstr.Append("WHERE CAMPUS_ID = :CAMPUS_ID  AND ID = :CATEGORY_ID")
                sqlstr = SBstr.ToString

                With AdoCmd
                    .Parameters.Clear()
                    .Parameters.Add(":CAMPUS_ID", OracleDbType.Int32).Value = config.campus_id
                    .Parameters.Add(":CATEGORY_ID", OracleDbType.Int32).Value = txtCategoryEdit.Tag
                    .CommandType = CommandType.Text
                    .Connection = AdoCon
                    .CommandText = sqlstr

                    .ExecuteNonQuery()
                End With
                MessageBox.Show("ลบข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            Catch ex As Exception
                ' Every failure on delete shows this one fixed message, unlike insert and edit,
                ' which show ex.Message.
                MessageBox.Show("ไม่สามารถลบข้อมูลได้เนื่องจากข้อมูลถูกนำไปใช้งานแล้ว", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            End Try
        End Using
        ' The refresh runs whether the delete worked or not, so the list always matches the table
        ' afterwards.
        Call LoadData()
    End Sub
End Class
