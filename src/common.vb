Imports System.Data.OleDb
Imports Oracle.DataAccess.Client
Imports Microsoft.Win32
Module common
    ''' <summary>
    ''' Returns True when an active RECEIPT row already has this book number and reference number,
    ''' and also when the query fails (the error is shown), so the caller asks before going on.
    ''' Returns False when no row matches.
    ''' </summary>
    Function CheckDuplicateBooknoRefno(ByVal BookNo As String, ByVal RefNo As Integer) As Boolean
        Dim DB As New OracleConnection(config.oradb)
        Dim cmd As New OracleCommand
        Dim dr As OracleDataReader
        Dim check As Boolean = False
        Try
            DB.Open()
            Dim SQL As String = "select * from RECEIPT "
            SQL &= " Where BOOKNO = :BookNo "
            SQL &= " and REFNO = :RefNo"
            ' Inactive receipts are not counted, so a pair used only by inactive rows is reported
            ' as free.
            SQL &= " and active = 1"
            cmd.CommandType = CommandType.Text
            cmd.CommandText = SQL
            cmd.Connection = DB
            ' ODP.NET binds parameters by position by default, so this makes the :BookNo and
            ' :RefNo names match the parameters below.
            cmd.BindByName = True
            ' The book number is trimmed before matching, so surrounding spaces cannot make a used
            ' pair look new.
            cmd.Parameters.Add("BookNo", OracleDbType.Varchar2).Value = BookNo.Trim
            cmd.Parameters.Add("RefNo", OracleDbType.Int32).Value = RefNo
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                check = True
                dr.Close()
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
            check = True
        Finally
            DB.Dispose()
        End Try
        Return check
    End Function
End Module
Module config
    Public UserID As String = "invoice"
    Public Password As String = "YOUR_PASSWORD"
    Public oradb, Username As String
    Public DataSource As String
    Public IP As String
    Public campus_id As Integer
    Public BookNO As String
    Public RefNo As Integer 'รับจากฟอร์ม add invoice
    Public ReceiptID As Integer 'รับจากฟอร์ม add invoice
    Public Author_ID As Integer
    Public Author As String = "ไม่ระบุ"
    Public TEMPLATE_ID As Integer = 0
    Public TEMPLATE_NAME As String
    Public ROLE_ID As Integer = 1
    Public CUSTOMER_ID As Integer
    Public TITLE, FNAME, LNAME, ORGANIZE, Address, CCODE As String
    Public ORGANIZE_ID, SEMESTER_ID As Integer
    Public LICENSE_CODE As String = ""

End Module
