' Stand-in replacement for ODP.NET (Oracle.DataAccess.Client): every call is handed on to MariaDB
' through MySqlConnector, each session in sql_mode=ORACLE. Only the members ZalviVo calls exist.
Namespace Oracle.DataAccess.Client

    Public Enum OracleDbType
        Varchar2
        NVarchar2
        Int32
        Int64
        [Decimal]
        [Single]
    End Enum

    Public Class OracleConnection
        Implements IDisposable

        Public Property ConnectionString As String
        Friend Conn As MySqlConnection

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        ''' <summary>Opens a MariaDB session on the descriptor's HOST and PORT, database SERVICE_NAME in lower case.</summary>
        Public Sub Open()
            ' Unlike ODP.NET, which hands the whole descriptor to Oracle's network layer, only
            ' HOST, PORT, SERVICE_NAME, User Id and Password are read here, each as the text up to
            ' the next ")" or ";". A key that is absent reads as "", and an empty PORT makes CUInt
            ' throw InvalidCastException.
            Dim part = Function(key As String) Regex.Match(ConnectionString, key & "\s*=\s*([^);]*)", RegexOptions.IgnoreCase).Groups(1).Value.Trim()
            Dim b As New MySqlConnectionStringBuilder With {
                .Server = part("HOST"), .Port = CUInt(part("PORT")), .Database = part("SERVICE_NAME").ToLowerInvariant(),
                .UserID = part("User Id"), .Password = part("Password"), .CharacterSet = "utf8mb4",
                .IgnoreCommandTransaction = True}
            Conn = New MySqlConnection(b.ConnectionString)
            Conn.Open()
            Using c As New MySqlCommand("SET SESSION sql_mode=ORACLE", Conn)
                c.ExecuteNonQuery()
            End Using
        End Sub

        ''' <summary>
        ''' Unlike ODP.NET, which throws InvalidOperationException for a connection that is not
        ''' open, calling this before Open reaches a Nothing Conn here and fails with
        ''' NullReferenceException.
        ''' </summary>
        Public Function BeginTransaction() As OracleTransaction
            Return New OracleTransaction(Conn.BeginTransaction())
        End Function

        Public Sub Dispose() Implements IDisposable.Dispose
            If Conn IsNot Nothing Then Conn.Dispose()
        End Sub
    End Class

    Public Class OracleTransaction
        Private ReadOnly Tran As MySqlTransaction

        Friend Sub New(tran As MySqlTransaction)
            Me.Tran = tran
        End Sub

        Public Sub Commit()
            Tran.Commit()
        End Sub

        Public Sub Rollback()
            Tran.Rollback()
        End Sub
    End Class

    Public Class OracleParameter
        Public Property ParameterName As String
        Public Property Value As Object
        Public Property OracleDbType As OracleDbType
        Public Property Direction As ParameterDirection = ParameterDirection.Input

        Public Sub New(name As String, value As Object)
            ParameterName = name
            Me.Value = value
        End Sub

        Public Sub New(name As String, type As OracleDbType)
            ParameterName = name
            OracleDbType = type
        End Sub
    End Class

    Public Class OracleParameterCollection
        Friend ReadOnly Items As New List(Of OracleParameter)

        Public Function Add(p As OracleParameter) As OracleParameter
            Items.Add(p)
            Return p
        End Function

        Public Function Add(name As String, value As Object) As OracleParameter
            Return Add(New OracleParameter(name, value))
        End Function

        Public Function Add(name As String, type As OracleDbType) As OracleParameter
            Return Add(New OracleParameter(name, type))
        End Function

        Public Sub Clear()
            Items.Clear()
        End Sub
    End Class

    ''' <summary>Holds the whole result, so the connection is free for other commands, as with ODP.NET.</summary>
    Public Class OracleDataReader
        Private ReadOnly R As DataTableReader

        Friend Sub New(t As DataTable)
            R = t.CreateDataReader()
        End Sub

        Public ReadOnly Property HasRows As Boolean
            Get
                Return R.HasRows
            End Get
        End Property

        Default Public ReadOnly Property Item(name As String) As Object
            Get
                Return R(name)
            End Get
        End Property

        Default Public ReadOnly Property Item(i As Integer) As Object
            Get
                Return R(i)
            End Get
        End Property

        Public Function Read() As Boolean
            Return R.Read()
        End Function

        Public Sub Close()
            R.Close()
        End Sub
    End Class

    Public Class OracleDataAdapter
        Private ReadOnly Command As OracleCommand

        Public Sub New(selectCommand As OracleCommand)
            Command = selectCommand
        End Sub

        Public Function Fill(ds As DataSet) As Integer
            Return Fill(ds, "Table")
        End Function

        ''' <summary>Runs the command's text as it is now; column names come back upper case, as from Oracle.</summary>
        Public Function Fill(ds As DataSet, srcTable As String) As Integer
            Using da As New MySqlDataAdapter(Command.Build(New List(Of OracleParameter)))
                Fill = da.Fill(ds, srcTable)
            End Using
            For Each c As DataColumn In ds.Tables(srcTable).Columns
                c.ColumnName = c.ColumnName.ToUpperInvariant()
            Next
        End Function
    End Class

End Namespace
