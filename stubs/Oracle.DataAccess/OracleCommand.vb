' Stand-in replacement for ODP.NET's OracleCommand: hands the SQL on to MariaDB via MySqlConnector.
' MariaDB's sql_mode=ORACLE runs most Oracle SQL as written; what it lacks (MERGE INTO, the (+)
' outer join, RETURNING ... INTO :p) is rewritten here keeping Oracle's meaning.
Namespace Oracle.DataAccess.Client

    Public Class OracleCommand
        Private Const Opts As RegexOptions = RegexOptions.IgnoreCase Or RegexOptions.Singleline

        Public Property CommandText As String
        Public Property CommandType As CommandType = CommandType.Text
        Public Property Connection As OracleConnection
        Public Property Transaction As OracleTransaction
        Public Property BindByName As Boolean
        Public ReadOnly Property Parameters As New OracleParameterCollection

        Public Sub New()
        End Sub

        Public Sub New(commandText As String, connection As OracleConnection)
            Me.CommandText = commandText
            Me.Connection = connection
        End Sub

        Public Function ExecuteReader() As OracleDataReader
            Dim t As New DataTable
            Using da As New MySqlDataAdapter(Build(New List(Of OracleParameter)))
                da.Fill(t)
            End Using
            Return New OracleDataReader(t)
        End Function

        Public Function ExecuteScalar() As Object
            Using cmd = Build(New List(Of OracleParameter))
                Return cmd.ExecuteScalar()
            End Using
        End Function

        ''' <summary>A RETURNING ... INTO :p statement fills the output parameters from the returned row.</summary>
        Public Function ExecuteNonQuery() As Integer
            Dim outs As New List(Of OracleParameter)
            Using cmd = Build(outs)
                If outs.Count = 0 Then Return cmd.ExecuteNonQuery()
                Using r = cmd.ExecuteReader()
                    If Not r.Read() Then Return 0
                    For i = 0 To outs.Count - 1
                        outs(i).Value = r.GetValue(i)
                    Next
                    Return 1
                End Using
            End Using
        End Function

        ''' <summary>
        ''' Binds the :name placeholders (outside quotes) by position, or by name when BindByName,
        ''' and rewrites what MariaDB lacks. outs receives the parameters of a RETURNING ... INTO.
        ''' </summary>
        Friend Function Build(outs As List(Of OracleParameter)) As MySqlCommand
            Dim cmd As New MySqlCommand With {.Connection = Connection.Conn}
            Dim bound As New List(Of OracleParameter)
            Dim sql = Regex.Replace(CommandText, "'[^']*'|""[^""]*""|:(\w+)|\b(\d+)(?=[A-Za-z_])",
                Function(m)
                    ' Oracle reads "0WHERE" as "0 WHERE"; MariaDB would read one name.
                    If m.Groups(2).Success Then Return m.Value & " "
                    If Not m.Groups(1).Success Then Return m.Value
                    Dim p = If(BindByName,
                        Parameters.Items.Find(Function(x) String.Equals(x.ParameterName.TrimStart(":"c), m.Groups(1).Value, StringComparison.OrdinalIgnoreCase)),
                        Parameters.Items.ElementAtOrDefault(bound.Count))
                    If p Is Nothing Then Throw New InvalidOperationException("ORA-01008: not all variables bound (:" & m.Groups(1).Value & ")")
                    ' Oracle stores an empty string as NULL.
                    cmd.Parameters.AddWithValue("@p" & bound.Count, If(p.Value Is Nothing OrElse "".Equals(p.Value), DBNull.Value, p.Value))
                    bound.Add(p)
                    Return "@p" & (bound.Count - 1)
                End Function)

            Dim ret = Regex.Match(sql, "\s+RETURNING\s+(.+?)\s+INTO\s+(@p\d+(?:\s*,\s*@p\d+)*)\s*$", Opts)
            If ret.Success Then
                For Each v In ret.Groups(2).Value.Split(","c)
                    outs.Add(bound(CInt(v.Trim().Substring(2))))
                Next
                sql = sql.Substring(0, ret.Index) & " RETURNING " & ret.Groups(1).Value
            End If
            cmd.CommandText = OuterJoins(Merge(sql))
            Return cmd
        End Function

        ''' <summary>
        ''' MERGE INTO t USING s ON (c) WHEN MATCHED THEN UPDATE SET ... WHEN NOT MATCHED THEN
        ''' INSERT (...) VALUES (...), where s is a table or a (subquery) with its alias, becomes an
        ''' UPDATE ... JOIN, then an INSERT ... SELECT of the source rows that match no target row.
        ''' </summary>
        Private Shared Function Merge(sql As String) As String
            Dim m = Regex.Match(sql, "^\s*MERGE\s+INTO\s+(?<t>[\w.]+)(?<ta>\s+(?!USING\b)\w+)?\s+USING\s+(?<s>(?:\(.*?\)|[\w.]+)(?:\s+(?!ON\b)\w+)?)\s+ON\s*(?<on>\(.*?\))\s*WHEN\s+MATCHED\s+THEN\s+UPDATE\s+SET\s+(?<set>.*?)\s*WHEN\s+NOT\s+MATCHED\s+THEN\s+INSERT\s*(?<cols>\(.*?\))\s*VALUES\s*\((?<vals>.*)\)\s*$", Opts)
            If Not m.Success Then Return sql
            Dim t = m.Groups("t").Value & m.Groups("ta").Value
            Return String.Format("UPDATE {0} JOIN {1} ON {2} SET {3}; INSERT INTO {4} {5} SELECT {6} FROM {1} WHERE NOT EXISTS (SELECT 1 FROM {0} WHERE {2})",
                t, m.Groups("s").Value, m.Groups("on").Value, m.Groups("set").Value, m.Groups("t").Value, m.Groups("cols").Value, m.Groups("vals").Value)
        End Function

        ''' <summary>
        ''' FROM a A, b B WHERE A.x = B.y(+) becomes FROM a A LEFT JOIN b B ON A.x = B.y; the
        ''' condition's place in the WHERE is taken by 1=1.
        ''' </summary>
        Private Shared Function OuterJoins(sql As String) As String
            If Not sql.Contains("(+)") Then Return sql
            Dim m = Regex.Match(sql, "\bFROM\s+(.+?)\s*\bWHERE\b(.*)$", Opts)
            Dim ons As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
            Dim where = Regex.Replace(m.Groups(2).Value, "[\w.]+\s*=\s*([\w.]+)\s*\(\+\)|([\w.]+)\s*\(\+\)\s*=\s*[\w.]+",
                Function(c)
                    Dim tableAlias = If(c.Groups(1).Success, c.Groups(1), c.Groups(2)).Value.Split("."c)(0)
                    ons(tableAlias) = If(ons.ContainsKey(tableAlias), ons(tableAlias) & " AND ", "") & c.Value.Replace("(+)", "")
                    Return "1=1"
                End Function)
            Dim inner As New List(Of String)
            Dim joins = ""
            For Each t In m.Groups(1).Value.Split(","c).Select(Function(x) x.Trim())
                Dim tableAlias = t.Split(" "c).Last()
                If ons.ContainsKey(tableAlias) Then joins &= " LEFT JOIN " & t & " ON " & ons(tableAlias) Else inner.Add(t)
            Next
            Return sql.Substring(0, m.Index) & "FROM " & String.Join(" CROSS JOIN ", inner) & joins & " WHERE" & where
        End Function
    End Class

End Namespace
