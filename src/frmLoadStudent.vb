''' <summary>
''' Refreshes student customers for one faculty, chosen from a list that is filled at form load from
''' the organize table for the configured campus. Pressing Load deletes this campus's staging rows,
''' copies the chosen faculty's students from SS_STUDENT into CUSTOMER_TEMP, and merges those rows
''' into CUSTOMER by student number. Each step opens and disposes its own connection, and the steps
''' share only the CUSTOMER_TEMP rows for config.campus_id. The list's value is the organize id,
''' which the copy matches against the students' DEPT_CODE.
''' </summary>
Public Class frmLoadStudent

    ''' <summary>
    ''' Runs clear, copy and merge in that order. Each step catches and shows its own errors; a
    ''' failed copy is not merged, and the completion message appears only after a full run.
    ''' </summary>
    Private Sub btnLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoad.Click
        ' The changed caption and the disabled button last for the whole run and are set back to
        ' Load at the end, whatever the outcome.
        btnLoad.Text = "กรุณารอสักครู่"
        btnLoad.Enabled = False
        Me.Cursor = Cursors.WaitCursor
        ' The work runs on the UI thread, so DoEvents lets the caption and wait cursor paint
        ' before the form stops responding.
        Application.DoEvents()

        ' A failed clear is only reported, and the copy and merge still run.
        DeleteCustomerTEMP()
        ' SelectedValue is an Object and is converted to Integer at the call, so it relies on the
        ' numeric ID column that LoadDataFaculty sets as ValueMember.
        Dim done As Boolean = Step1(cbFaculty.SelectedValue) AndAlso Step2()

        Me.Cursor = Cursors.Default
        If done Then MessageBox.Show("นำเข้าข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        btnLoad.Enabled = True
        btnLoad.Text = "Load"
    End Sub
    ''' <summary>
    ''' Copies only the chosen faculty's students into staging with TYPE 1, together with level,
    ''' section and status. Returns False after a failure, and then the rows already copied are
    ''' not merged.
    ''' </summary>
    Private Function Step1(ByVal faculty_id As Integer) As Boolean
        Dim oradb_hr As String = config.oradb
        Dim conn1 As New Oracle.DataAccess.Client.OracleConnection(oradb_hr)
        Dim conn2 As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
        Try
            conn1.Open()
            ' Prefix ids 1, 2 and 3 map to fixed titles and any other id gives NULL. DESC1 holds
            ' the citizen id and DESC2 to DESC5 are always NULL. LEVEL_ID, SECTION_ID and
            ' STATUS_ID are carried through to the merge.
            Dim cmdText As String = " SELECT DEPT_CODE ORGANIZE_ID,DECODE(PREFIX_ID,1,'นาย',2,'นาง',3,'นางสาว',NULL) TITLE,NAME FNAME,LNAME,STUDENT_NO,CITIZEN_ID  DESC1,NULL DESC2,NULL DESC3,NULL DESC4,NULL DESC5,LEVEL_ID,SECTION_ID,STATUS_ID"
            cmdText &= " FROM REGIS_TEST.SS_STUDENT "
            ' Only students whose DEPT_CODE equals the chosen id are read; for example, choosing
            ' the entry with ID 5 copies the rows with DEPT_CODE = 5.
            cmdText &= " WHERE DEPT_CODE = " & faculty_id
            cmdText &= " ORDER BY STUDENT_NO"

            Dim cmdOra As New Oracle.DataAccess.Client.OracleCommand(cmdText, conn1)
            cmdOra.CommandType = Data.CommandType.Text

            ' The reader stays on conn1 while the same command object is moved to conn2, so each
            ' insert runs on the second connection while rows are still being fetched.
            Dim dr As Oracle.DataAccess.Client.OracleDataReader = cmdOra.ExecuteReader
            conn2.Open()
            cmdOra.Connection = conn2

            Dim myData(12) As String
            While dr.Read
                ' This column has no ToString, so a null department code fails the conversion and
                ' stops the import at that row.
                myData(0) = dr("ORGANIZE_ID")
                myData(1) = dr("TITLE").ToString
                myData(2) = dr("FNAME").ToString
                myData(3) = dr("LNAME").ToString
                myData(4) = dr("STUDENT_NO").ToString
                myData(5) = dr("DESC1").ToString
                myData(6) = dr("DESC2").ToString
                myData(7) = dr("DESC3").ToString
                myData(8) = dr("DESC4").ToString
                myData(9) = dr("DESC5").ToString
                myData(10) = dr("LEVEL_ID").ToString
                myData(11) = dr("SECTION_ID").ToString
                myData(12) = dr("STATUS_ID").ToString

                cmdText = "INSERT INTO CUSTOMER_TEMP(ORGANIZE_ID, TITLE, FNAME, LNAME, STUDENT_NO, DESC1,DESC2,DESC3,DESC4,DESC5,LEVEL_ID,SECTION_ID,STATUS,CAMPUS_ID,TYPE,INPUTTYPE) "
                cmdText &= " Values(:p0"
                cmdText &= " ,:p1"
                cmdText &= " ,:p2"
                cmdText &= " ,:p3"
                cmdText &= " ,:p4"
                cmdText &= " ,:p5"
                cmdText &= " ,:p6"
                cmdText &= " ,:p7"
                cmdText &= " ,:p8"
                cmdText &= " ,:p9"
                cmdText &= " ,:p10"
                cmdText &= " ,:p11"
                cmdText &= " ,:p12"
                ' Campus, TYPE 1 and INPUTTYPE 1 are the same for every row, so they are written
                ' into the SQL rather than bound.
                cmdText &= "," & config.campus_id
                cmdText &= ",1"
                cmdText &= ",1)"
                cmdOra.CommandText = cmdText
                ' ODP.NET binds by position unless BindByName is set, so the thirteen parameters
                ' p0 to p12 must be added in the order of the VALUES list.
                cmdOra.Parameters.Clear()
                For i As Integer = 0 To 12
                    cmdOra.Parameters.Add("p" & i, myData(i))
                Next
                cmdOra.ExecuteNonQuery()
            End While
            dr.Close()
            ' Returning inside Try still runs Finally, so both connections are disposed after
            ' success as well as after failure.
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & " CODE : Step 1")
        Finally
            conn1.Dispose()
            conn2.Dispose()
        End Try
        Return False
    End Function
    Private Function Step2() As Boolean
        Dim conn As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
        Try
            conn.Open()
            Dim cmdText As String = "MERGE INTO CUSTOMER C"
            ' Only this campus's staging rows are merged; another campus's rows stay for its own run.
            cmdText &= " USING (SELECT * FROM CUSTOMER_TEMP WHERE CAMPUS_ID = " & config.campus_id & ") CT"
            ' Students match on STUDENT_NO alone within TYPE 1. A student who moves faculty is
            ' therefore updated in place, ORGANIZE_ID included, rather than added again. If two
            ' staging rows share a STUDENT_NO that matches one CUSTOMER row, Oracle rejects the
            ' whole merge and Step2 returns False.
            cmdText &= " ON (C.STUDENT_NO = CT.STUDENT_NO AND C.TYPE = 1 AND CT.TYPE = 1)"
            cmdText &= " WHEN MATCHED THEN"
            cmdText &= " UPDATE SET"
            cmdText &= " C.FNAME = CT.FNAME,"
            cmdText &= " C.LNAME = CT.LNAME,"
            cmdText &= " C.TITLE = CT.TITLE,"
            cmdText &= " C.ORGANIZE_ID = CT.ORGANIZE_ID,"
            cmdText &= " C.LEVEL_ID = CT.LEVEL_ID,"
            cmdText &= " C.SECTION_ID = CT.SECTION_ID,"
            cmdText &= " C.STATUS = CT.STATUS"
            cmdText &= " WHEN NOT MATCHED THEN"
            cmdText &= " INSERT(ID, ORGANIZE_ID, TITLE, FNAME, LNAME, STUDENT_NO, Type,LEVEL_ID,SECTION_ID,STATUS,INPUTTYPE)"
            ' STATUS comes from the staging STATUS column, which Step1 filled from STATUS_ID.
            ' INPUTTYPE is fixed at 1 here rather than read from staging.
            cmdText &= " VALUES(CUSTOMER_ID_SEQ.NEXTVAL,CT.ORGANIZE_ID, CT.TITLE,CT.FNAME, CT.LNAME, CT.STUDENT_NO,CT.TYPE,CT.LEVEL_ID,CT.SECTION_ID,CT.STATUS,1)"

            Dim cmdOra As New Oracle.DataAccess.Client.OracleCommand(cmdText, conn)
            cmdOra.CommandType = Data.CommandType.Text
            cmdOra.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message & " CODE : Step 2")
        Finally
            conn.Dispose()
        End Try
        Return False
    End Function
    Private Sub DeleteCustomerTEMP()
        Dim conn As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
        Try
            conn.Open()
            Dim cmdText As String = "DELETE FROM CUSTOMER_TEMP"
            cmdText &= " WHERE CAMPUS_ID = " & config.campus_id
            Dim cmdOra As New Oracle.DataAccess.Client.OracleCommand(cmdText, conn)
            cmdOra.CommandType = Data.CommandType.Text
            cmdOra.ExecuteNonQuery()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            conn.Dispose()
        End Try
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmLoadStudent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The list must be filled before Load is pressed, because Step1 takes the faculty from its
        ' selected value.
        LoadDataFaculty()
    End Sub
    Private Sub LoadDataFaculty()
        Using conn As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
            Try
                conn.Open()
                ' Only organize rows with org_type 11 for this campus are listed, shown as "id :
                ' name" and ordered by id. Oracle returns the unquoted alias id as ID, which
                ' matches the ValueMember set below.
                Dim cmdText As String = "select id , id || ' : ' || name new_name from organize WHERE org_type = 11 and CAMPUS_ID = " & config.campus_id
                cmdText &= " order by id "
                Dim selectCommand As New Oracle.DataAccess.Client.OracleCommand(cmdText, conn)
                selectCommand.CommandType = Data.CommandType.Text
                Dim da As New Oracle.DataAccess.Client.OracleDataAdapter(selectCommand)
                Dim ds As New DataSet
                da.Fill(ds, "FACULTY")
                With cbFaculty
                    ' DisplayMember and ValueMember name columns of this table, so the aliases in
                    ' the query must stay new_name and id.
                    .DataSource = ds.Tables("FACULTY")
                    .DisplayMember = "new_name"
                    .ValueMember = "ID"
                End With
            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try
        End Using
    End Sub
End Class
