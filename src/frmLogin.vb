Imports Oracle.DataAccess.Client
Imports System.Net
Imports System.Net.Sockets
Imports System.IO

Public Class frmLogin
    ''' <summary>
    ''' Signs in by checking the credentials with verifyLDAP, then looking for an active account row
    ''' in Username. For "admin" the remote result is ignored, and the password must match the row's
    ''' password column instead. A matching row fills config with the user's name, ID, campus and
    ''' role. Then the login is logged, the semester is loaded, the settings are saved and frmMain
    ''' opens.
    ''' </summary>
    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim oradb As New OracleConnection(config.oradb)
        Dim sqlAuthen As New OracleCommand
        Dim oraRead As OracleDataReader
        Dim boolResult As Boolean = False
        Try
            Dim ldap_result As Boolean = verifyLDAP(txtUsername.Text, txtPassword.Text)
            ' The check against "admin" is case-sensitive, so "Admin" still needs the remote check
            ' to pass, even though the query below compares lowercased names.
            If (ldap_result = False) And (txtUsername.Text <> "admin") Then
                MessageBox.Show("Username / Password ไม่ถูกต้อง", "Information", _
                                System.Windows.Forms.MessageBoxButtons.OK, _
                                System.Windows.Forms.MessageBoxIcon.Warning, _
                                System.Windows.Forms.MessageBoxDefaultButton.Button1)
                Return
            End If
            oradb.Open()
            Dim sql As String = "select * from Username "
            sql &= " Where lower(username) = :username "
            sql &= " and status = 1"
            sql &= " and account = 1"
            ' The name is lowercased and trimmed to match lower(username), so " JDoe " and "jdoe"
            ' find the same row.
            sqlAuthen.Parameters.Add(New OracleParameter("username", txtUsername.Text.ToLower.Trim))
            ' Parameters are added in the same order as their placeholders, username then
            ' password. This matters because OracleCommand binds by position unless BindByName is
            ' set.
            If txtUsername.Text = "admin" Then
                sql &= " and password = :password"
                sqlAuthen.Parameters.Add(New OracleParameter("password", txtPassword.Text.Trim))
            End If
            With sqlAuthen
                .CommandType = CommandType.Text
                .CommandText = sql
                .Connection = oradb
                oraRead = .ExecuteReader
            End With
            ' If no row matches, boolResult stays False and the failure branch below runs. If
            ' several rows match, the loop leaves the last row's values in config.
            If oraRead.HasRows Then
                boolResult = True
                While oraRead.Read
                    config.Author = oraRead("FULLNAME").ToString
                    config.Author_ID = CType(oraRead("ID"), Integer)
                    config.campus_id = CType(oraRead("CAMPUS_ID"), Integer)
                    config.ROLE_ID = CType(oraRead("ROLE_ID"), Integer)
                End While
                oraRead.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            ' Dispose runs even after an exception. In that case the exception text is shown
            ' first, then the generic failure message, because boolResult is still False.
            oradb.Dispose()
        End Try

        If boolResult = True Then
            ' LogHistory reads config.Author, which was set from the row above. LoadSemester
            ' filters on config.campus_id from that row and writes to frmMain before the form is
            ' shown.
            Call LogHistory(txtUsername.Text)
            Call LoadSemester()
            config.Username = txtUsername.Text.Trim
            ' The campus list has five entries, so the saved campus_id is 1 to 5.
            My.Settings.campus_id = cmbCampus.SelectedIndex + 1
            My.Settings.ip = txtIP.Text
            My.Settings.Save()
            frmMain.Show()
            Me.Close()
        Else
            txtPassword.Clear()
            MessageBox.Show("Username / Password ไม่ถูกต้อง", "Information", _
                            System.Windows.Forms.MessageBoxButtons.OK, _
                            System.Windows.Forms.MessageBoxIcon.Warning, _
                            System.Windows.Forms.MessageBoxDefaultButton.Button1)
        End If
    End Sub

    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub frmLogin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' With application version 2.3, the format gives "Version 2.3".
        Me.Version.Text = "Version {0}.{1:0}"
        Me.Version.Text = String.Format(Me.Version.Text, My.Application.Info.Version.Major, My.Application.Info.Version.Minor)
        LoadDefault()
    End Sub

    Private Sub LogHistory(ByVal license As String)
        Dim oradb As New Oracle.DataAccess.Client.OracleConnection(config.oradb)
        Try
            Dim ip As String = "0.0.0.0"
            Dim host As IPHostEntry
            Dim strSQL As String
            Dim i As Integer
            host = Dns.GetHostEntry(String.Empty)
            For i = 0 To host.AddressList.Count - 1
                If Not (host.AddressList(i).AddressFamily = AddressFamily.InterNetworkV6) Then
                    ip = host.AddressList(i).ToString()
                End If
            Next
            oradb.Open()
            Dim sql As New OracleCommand
            strSQL = "Insert into HISTORY (ID, LICENSE, IP, DATETIME, FULLNAME) "
            strSQL &= " Values(HISTORY_ID_SEQ.NEXTVAL"
            strSQL &= " , :license "
            strSQL &= " , :ip "
            strSQL &= " , sysdate"
            strSQL &= " , :fullname"
            strSQL &= " )"
            With sql
                .CommandType = CommandType.Text
                .Connection = oradb
                .CommandText = strSQL
                .Parameters.Add(New OracleParameter("license", license))
                .Parameters.Add(New OracleParameter("ip", ip))
                ' If config.Author is Nothing, an empty string is sent for FULLNAME.
                .Parameters.Add(New OracleParameter("fullname", If(config.Author, String.Empty)))
                .ExecuteNonQuery()
            End With
        Catch ex As Exception
            MessageBox.Show("History Log error : " & ex.Message)
        Finally
            oradb.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Copies the saved IP and campus into config, refills the campus list and rebuilds
    ''' config.oradb from config.IP, UserID and Password. It runs on form load and after the IP box
    ''' loses focus, so every later connection uses the IP typed in.
    ''' </summary>
    Public Sub LoadDefault()
        config.IP = My.Settings.ip
        config.campus_id = My.Settings.campus_id
        Me.txtIP.Text = config.IP
        Me.cmbCampus.Items.Clear()
        Me.cmbCampus.Items.Add("ศูนย์กลางนครราชสีมา")
        Me.cmbCampus.Items.Add("วิทยาเขตสุรินทร์")
        Me.cmbCampus.Items.Add("วิทยาเขตขอนแก่น")
        Me.cmbCampus.Items.Add("วิทยาเขตกาฬสินธุ์")
        Me.cmbCampus.Items.Add("วิทยาเขตสกลนคร")
        ' Campus IDs 1 to 5 map to list positions 0 to 4. After Items.Clear the index is -1, so
        ' setting it raises SelectedIndexChanged, which saves the same value back.
        Me.cmbCampus.SelectedIndex = config.campus_id - 1
        config.oradb = "Data Source=" & _
                                     "(DESCRIPTION=" & _
                                        "(ADDRESS_LIST=" & _
                                            "(ADDRESS=(PROTOCOL=TCP)(HOST=" & config.IP & ")(PORT=1521))" & _
                                        ")" & _
                                        "(CONNECT_DATA=" & _
                                            "(SERVER=DEDICATED)" & _
                                            "(SERVICE_NAME=ORCL)" & _
                                        ")" & _
                                    ");User Id=" & config.UserID & ";Password=" & config.Password & ";"
        config.DataSource = config.IP & ":1521/orcl"
    End Sub
    Private Sub LoadSemester()
        Dim oradb As New OracleConnection(config.oradb)
        Dim sql As New OracleCommand
        Try
            oradb.Open()
            Dim oraRead As OracleDataReader
            ' Only the first active semester of the campus is read. If there is none, Read returns
            ' False, and reading oraRead(0) throws; the handler below shows that error.
            Dim strSQL As String = "SELECT ID , 'ภาคเรียน ' || NAME || '/' || YEARCODE NAME FROM SEMESTER WHERE ACTIVE = 1 AND CAMPUS_ID = " & config.campus_id
            With sql
                .CommandType = CommandType.Text
                .Connection = oradb
                .CommandText = strSQL
                oraRead = .ExecuteReader
            End With
            oraRead.Read()
            config.SEMESTER_ID = oraRead(0)
            frmMain.tslblSemester.Text = oraRead(1)
            oraRead.Close()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        Finally
            oradb.Dispose()
        End Try
    End Sub
    ''' <summary>
    ''' Sends a GET request with the service code and the escaped username and password in the query
    ''' string. The result is True only if the fifth line of the response starts with "OK".
    ''' EscapeDataString turns "a&amp;b" into "a%26b", so a value cannot split the query.
    ''' </summary>
    Private Function verifyLDAP(ByVal username As String, ByVal password As String) As Boolean
        Dim result As Boolean = False
        Dim sc As String = "YOUR_SERVICE_CODE"
        Dim url As String = My.Settings.verify_url & "?sc=" & sc
        url = url & "&u=" & Uri.EscapeDataString(username)
        url = url & "&p=" & Uri.EscapeDataString(password)
        Try
            Dim request As WebRequest = WebRequest.Create(url)
            Dim stream As Stream = request.GetResponse.GetResponseStream
            Dim reader As New StreamReader(stream)
            Dim line As String = ""
            ' The first four lines of the response are skipped. If the reply is shorter, line is
            ' Nothing, IndexOf throws, and the handler leaves the result False.
            reader.ReadLine()
            reader.ReadLine()
            reader.ReadLine()
            reader.ReadLine()
            line = reader.ReadLine()
            reader.Close()
            If line.IndexOf("OK") = 0 Then
                result = True
            Else
                result = False
            End If
        Catch ex As Exception
            ' The warning is not shown for "admin", since that account is checked against the
            ' database password instead.
            If username <> "admin" Then
                MessageBox.Show("เครื่อง LDAP ที่ใช้ตรวจสอบ @university.example ขัดข้อง กรุณาลองใหม่อีกครั้ง", "Information", _
                                System.Windows.Forms.MessageBoxButtons.OK, _
                                System.Windows.Forms.MessageBoxIcon.Warning, _
                                System.Windows.Forms.MessageBoxDefaultButton.Button1)
            End If
        End Try
        Return result
    End Function
    ''' <summary>
    ''' Saves the typed IP and calls LoadDefault to rebuild the connection string. This also reloads
    ''' the campus list from the saved campus_id.
    ''' </summary>
    Private Sub txtIP_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtIP.LostFocus
        My.Settings.ip = Me.txtIP.Text
        My.Settings.Save()
        LoadDefault()
    End Sub
    Private Sub cmbCampus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCampus.SelectedIndexChanged
        ' The list position plus one is saved at once, so the choice is kept even if sign-in
        ' fails.
        My.Settings.campus_id = Me.cmbCampus.SelectedIndex + 1
        My.Settings.Save()
    End Sub
End Class
