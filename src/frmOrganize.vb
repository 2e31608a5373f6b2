' Copies the department rows (ORG_TYPE 11) of REGIS_TEST.CM_ORGANIZE into the ORGANIZE_TEMP
' staging table, then merges that table into organize. The Load button drives the run:
' DeleteOrganizeTEMP empties the staging table, Step1 copies it row by row, and Step2 merges only
' if Step1 returned True. Each step opens its own connection from config.oradb and disposes it in
' Finally, so no connection or transaction is shared between steps.
Imports Oracle.DataAccess.Client

Public Class frmOrganize

    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ' DoEvents lets the new caption, the disabled button and the wait cursor paint before the
        ' blocking database work starts.
        btnLoad.Text = "กรุณารอสักครู่"
        btnLoad.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        Application.DoEvents()

        ' Order matters: the staging table is emptied, refilled, then merged. Each step catches
        ' and shows its own error; a failed copy is not merged, and only a full run is reported
        ' as done.
        DeleteOrganizeTEMP()
        Dim done As Boolean = Step1() AndAlso Step2()
        Me.Cursor = Cursors.Default
        If done Then MessageBox.Show("นำเข้าข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        ' The button is restored whether or not the run completed, so a failed run can be started
        ' again.
        btnLoad.Enabled = True
        btnLoad.Text = "Load"
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Function Step1() As Boolean
        Dim Conn As OracleConnection
        Dim ConnTran As OracleConnection
        Dim SQL As String
        Dim Xcmd As OracleCommand
        Dim XrdB As OracleDataReader
        Dim xvalue As String()

        ' Two connections are needed because the open reader keeps Conn busy while rows are
        ' streamed, so the inserts go over ConnTran.
        Conn = New OracleConnection(config.oradb)
        ConnTran = New OracleConnection(config.oradb)
        Try
            Conn.Open()
            SQL = " SELECT ORG_CODE , PARENT_CODE , CAMPUS_CODE , NAME , ORG_TYPE"
            SQL &= " FROM REGIS_TEST.CM_ORGANIZE"
            SQL &= " WHERE ORG_TYPE = 11"
            SQL &= " ORDER BY ORG_CODE"
            Xcmd = New OracleCommand(SQL, Conn)
            Xcmd.CommandType = CommandType.Text
            XrdB = Xcmd.ExecuteReader()
            ConnTran.Open()
            ' The same command object is reused for the inserts; only its connection and text
            ' change, while the open reader keeps reading from Conn.
            Xcmd.Connection = ConnTran
            ReDim xvalue(10)
            While XrdB.Read
                ' A NULL parent, campus or name becomes an empty string through ToString, while
                ' ORG_CODE and ORG_TYPE are converted straight to String.
                xvalue(0) = XrdB.Item("ORG_CODE")
                xvalue(1) = XrdB.Item("PARENT_CODE").ToString
                xvalue(2) = XrdB.Item("CAMPUS_CODE").ToString
                xvalue(3) = XrdB.Item("NAME").ToString
                xvalue(4) = XrdB.Item("ORG_TYPE")

                ' No column list is given, so the five values fill ORGANIZE_TEMP's columns in
                ' table order, and the parameters below are added in placeholder order to match.
                SQL = "INSERT INTO ORGANIZE_TEMP"
                SQL &= " Values(:ORG_CODE"
                SQL &= " ,:PARENT_CODE"
                SQL &= " ,:CAMPUS_CODE"
                SQL &= " ,:NAME"
                SQL &= " ,:ORG_TYPE"
                SQL &= ")"
                Xcmd.CommandText = SQL
                Xcmd.Parameters.Clear()
                Xcmd.Parameters.Add(New OracleParameter("ORG_CODE", xvalue(0)))
                Xcmd.Parameters.Add(New OracleParameter("PARENT_CODE", xvalue(1)))
                Xcmd.Parameters.Add(New OracleParameter("CAMPUS_CODE", xvalue(2)))
                Xcmd.Parameters.Add(New OracleParameter("NAME", xvalue(3)))
                Xcmd.Parameters.Add(New OracleParameter("ORG_TYPE", xvalue(4)))
                Xcmd.ExecuteNonQuery()

            End While
            XrdB.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            Conn.Dispose()
            ConnTran.Dispose()
        End Try
        Return False
    End Function

    Private Function Step2() As Boolean
        Dim db As OracleConnection
        Dim updateDB As String
        Dim cmdDB As OracleCommand

        db = New OracleConnection(config.oradb)
        Try
            db.Open()
            ' A row matches on its id alone, so a department whose parent or campus changed, or is
            ' empty, is updated in place and never inserted twice.
            updateDB = "MERGE INTO organize o"
            updateDB &= " USING organize_temp ot"
            updateDB &= " ON (o.id = ot.id)"
            updateDB &= " WHEN MATCHED THEN"
            ' A matched row keeps its existing org_type; only an inserted row gets the fixed 11
            ' from the VALUES list.
            updateDB &= " UPDATE SET o.NAME = ot.NAME, o.parent_id = ot.parent_id, o.campus_id = ot.campus_id"
            updateDB &= " WHEN NOT MATCHED THEN"
            updateDB &= " INSERT(ID, parent_id, campus_id, name, org_type)"
            updateDB &= " VALUES(ot.id,ot.parent_id, ot.campus_id,ot.name,11)"
            cmdDB = New OracleCommand(updateDB, db)
            cmdDB.CommandType = CommandType.Text
            cmdDB.ExecuteNonQuery()
            ' True only means the statement ran, so merging zero rows, as with an empty staging
            ' table, also counts as success.
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            db.Dispose()
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Errors here are shown but not returned, so btnLoad_Click goes on to Step1 even if the
    ''' staging table was not emptied.
    ''' </summary>
    Private Sub DeleteOrganizeTEMP()
        Dim db As OracleConnection
        Dim SQL As String
        Dim cmdDB As OracleCommand

        db = New OracleConnection(config.oradb)
        Try
            db.Open()
            SQL = "DELETE FROM ORGANIZE_TEMP"
            cmdDB = New OracleCommand(SQL, db)
            cmdDB.CommandType = CommandType.Text
            cmdDB.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            db.Dispose()
        End Try
    End Sub
End Class
