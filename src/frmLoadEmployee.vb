''' <summary>
''' Refreshes staff customers for the configured campus in three database steps run from the Load
''' button. The campus's staging rows are deleted first. Every staff row read from the HR tables is
''' then inserted into CUSTOMER_TEMP, and one MERGE updates or adds CUSTOMER rows from that staging
''' data. Each step opens and disposes its own connection from config.oradb, and the steps share
''' only the CUSTOMER_TEMP rows keyed by config.campus_id.
''' </summary>
Public Class frmLoadEmployee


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
        ' The work below runs on the UI thread, so DoEvents lets the new caption and wait cursor
        ' paint before the form stops responding.
        Application.DoEvents()

        ' A failed clear is only reported, and the copy and merge still run.
        DeleteCustomerTEMP()
        Dim done As Boolean = Step1() AndAlso Step2()

        Me.Cursor = Cursors.Default

        If done Then MessageBox.Show("นำเข้าข้อมูลเรียบร้อย", "Information", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
        btnLoad.Enabled = True
        btnLoad.Text = "Load"
    End Sub
    ''' <summary>
    ''' Copies every staff row into CUSTOMER_TEMP tagged with this campus, TYPE 2 and INPUTTYPE 1.
    ''' Returns False when a row fails part way, and then the rows already copied are not merged.
    ''' </summary>
    Private Function Step1() As Boolean
        Dim oradb_hr As String = config.oradb
        Dim conn1 As New Oracle.DataAccess.Client.OracleConnection(oradb_hr)
        Dim conn2 As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
        Try
            conn1.Open()
            Dim cmdText As String = " SELECT D.CODE ORGANIZE_ID"
            ' DECODE keeps the position name when it equals one of the three listed ranks.
            ' Otherwise TITLE_ID 1, 2 or 3 maps to a fixed prefix, and any other id gives NULL.
            cmdText &= ",DECODE(P.NAME,'ศาสตราจารย์','ศาสตราจารย์','รองศาสตราจารย์','รองศาสตราจารย์','ผู้ช่วยศาสตราจารย์','ผู้ช่วยศาสตราจารย์',DECODE(E.TITLE_ID,1,'นาย',2,'นาง',3,'นางสาว',NULL)) TITLE"
            ' The citizen id fills both STUDENT_NO and DESC1, and the employee code goes to DESC4.
            ' The merge matches staff on these keys.
            cmdText &= ",E.NAME FNAME,E.LAST_NAME LNAME,E.CITIZEN_ID STUDENT_NO,E.CITIZEN_ID DESC1,NULL DESC2,NULL DESC3,E.CODE DESC4,NULL DESC5"
            cmdText &= " FROM REGIS.HR_EMPLOYEE E,REGIS.HR_DEPARTMENT D , REGIS.HR_POSITION P"
            ' The department is an inner join, so staff whose DEPARTMENT_ID has no department row
            ' are not copied. The (+) outer join keeps staff with no technique position, leaving
            ' P.NAME null so the title falls back to TITLE_ID.
            cmdText &= " WHERE(E.DEPARTMENT_ID = D.ID) AND (E.TECHNIQUE_POSITION_ID =P.ID(+))"
            cmdText &= " ORDER BY E.NAME"

            Dim cmdOra As New Oracle.DataAccess.Client.OracleCommand(cmdText, conn1)
            cmdOra.CommandType = Data.CommandType.Text

            ' The reader stays on conn1 while the same command object is moved to conn2, so each
            ' insert runs on the second connection while rows are still being fetched.
            Dim dr As Oracle.DataAccess.Client.OracleDataReader = cmdOra.ExecuteReader
            conn2.Open()
            cmdOra.Connection = conn2

            Dim myData(10) As String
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


                cmdText = "INSERT INTO CUSTOMER_TEMP(ORGANIZE_ID, TITLE, FNAME, LNAME, STUDENT_NO, DESC1,DESC2,DESC3,DESC4,DESC5,CAMPUS_ID,TYPE,INPUTTYPE) "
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
                ' Campus, TYPE 2 and INPUTTYPE 1 are the same for every row, so they are written
                ' into the SQL text rather than bound.
                cmdText &= "," & config.campus_id
                cmdText &= ",2"
                cmdText &= ",1)"
                cmdOra.CommandText = cmdText
                ' ODP.NET binds by position unless BindByName is set, so p0 to p9 must be added in
                ' the order of the VALUES list.
                cmdOra.Parameters.Clear()
                For i As Integer = 0 To 9
                    cmdOra.Parameters.Add("p" & i, myData(i))
                Next
                cmdOra.ExecuteNonQuery()
            End While
            dr.Close()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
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
            ' A row matches only when citizen id, employee code and department all agree. An
            ' employee whose department changes finds no match and is inserted as a new CUSTOMER
            ' row.
            cmdText &= " ON (C.STUDENT_NO = CT.STUDENT_NO AND C.TYPE = 2 AND CT.TYPE = 2 AND C.DESC4 = CT.DESC4 AND C.ORGANIZE_ID = CT.ORGANIZE_ID)"
            cmdText &= " WHEN MATCHED THEN"
            ' On a match only the name and title are refreshed; DESC1 and the other staging
            ' columns are not copied into CUSTOMER.
            cmdText &= " UPDATE SET"
            cmdText &= " C.FNAME = CT.FNAME,"
            cmdText &= " C.LNAME = CT.LNAME,"
            cmdText &= " C.TITLE = CT.TITLE "
            cmdText &= " WHEN NOT MATCHED THEN"
            cmdText &= " INSERT(ID, ORGANIZE_ID, TITLE, FNAME, LNAME, STUDENT_NO, Type,DESC4,INPUTTYPE)"
            ' Staging rows stay after the merge and are removed by the next run's clear.
            cmdText &= " VALUES(CUSTOMER_ID_SEQ.NEXTVAL,CT.ORGANIZE_ID, CT.TITLE,CT.FNAME, CT.LNAME, CT.STUDENT_NO,CT.TYPE,CT.DESC4,1)"

            Dim cmdOra As New Oracle.DataAccess.Client.OracleCommand(cmdText, conn)
            cmdOra.CommandType = Data.CommandType.Text
            cmdOra.ExecuteNonQuery()
            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message)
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
End Class
