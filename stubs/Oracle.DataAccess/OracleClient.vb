' Stand-in for the Oracle client (Oracle.DataAccess.Client, ODP.NET): connection, command and reader
' built on System.Data.Common, handing on to Npgsql and PostgreSQL. The command rewrites the few
' Oracle forms of the program's SQL that PostgreSQL 15 rejects (the functions it lacks are in compat.sql).
Imports System.Data
Imports System.Data.Common
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

Namespace Oracle.DataAccess.Client

    Public Class OracleConnection
        Inherits DbConnection

        Friend ReadOnly mcnn As NpgsqlConnection

        Public Sub New()
            mcnn = New NpgsqlConnection()
        End Sub

        Public Sub New(ByVal connectionString As String)
            mcnn = New NpgsqlConnection(connectionString)
        End Sub

        Public Overrides Property ConnectionString As String
            Get
                Return mcnn.ConnectionString
            End Get
            Set(ByVal value As String)
                mcnn.ConnectionString = value
            End Set
        End Property

        Public Overrides ReadOnly Property Database As String
            Get
                Return mcnn.Database
            End Get
        End Property

        Public Overrides ReadOnly Property DataSource As String
            Get
                Return mcnn.DataSource
            End Get
        End Property

        Public Overrides ReadOnly Property ServerVersion As String
            Get
                Return mcnn.ServerVersion
            End Get
        End Property

        Public Overrides ReadOnly Property State As ConnectionState
            Get
                Return mcnn.State
            End Get
        End Property

        Public Overrides Sub ChangeDatabase(ByVal databaseName As String)
            mcnn.ChangeDatabase(databaseName)
        End Sub

        Public Overrides Sub Close()
            mcnn.Close()
        End Sub

        Public Overrides Sub Open()
            mcnn.Open()
        End Sub

        Public Shadows Function CreateCommand() As OracleCommand
            Return New OracleCommand() With {.Connection = Me}
        End Function

        Protected Overrides Function CreateDbCommand() As DbCommand
            Return CreateCommand()
        End Function

        Protected Overrides Function BeginDbTransaction(ByVal isolationLevel As IsolationLevel) As DbTransaction
            Return mcnn.BeginTransaction(isolationLevel)
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mcnn.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

    Public Class OracleCommand
        Inherits DbCommand

        Private ReadOnly mcmd As New NpgsqlCommand()
        Private mcnnOracle As OracleConnection

        ''' <summary>:name markers are bound by name in any case (Npgsql binds them by name).</summary>
        Public Property BindByName As Boolean

        Public Overrides Property CommandText As String
        ''' <summary>
        ''' ODP.NET's OracleCommand starts with CommandTimeout 0, meaning no limit; here it starts
        ''' at 30 seconds, which fncPrepare hands to Npgsql.
        ''' </summary>
        Public Overrides Property CommandTimeout As Integer = 30
        Public Overrides Property CommandType As CommandType = CommandType.Text
        Public Overrides Property DesignTimeVisible As Boolean
        Public Overrides Property UpdatedRowSource As UpdateRowSource

        Public Shadows Property Connection As OracleConnection
            Get
                Return mcnnOracle
            End Get
            Set(ByVal value As OracleConnection)
                mcnnOracle = value
            End Set
        End Property

        Protected Overrides Property DbConnection As DbConnection
            Get
                Return mcnnOracle
            End Get
            Set(ByVal value As DbConnection)
                mcnnOracle = DirectCast(value, OracleConnection)
            End Set
        End Property

        Public Shadows ReadOnly Property Parameters As OracleParameterCollection
            Get
                ' ODP.NET returns one collection object; here each read makes a new wrapper, but
                ' every one of them adds to the same mcmd.Parameters.
                Return New OracleParameterCollection(mcmd.Parameters)
            End Get
        End Property

        Protected Overrides ReadOnly Property DbParameterCollection As DbParameterCollection
            Get
                Return mcmd.Parameters
            End Get
        End Property

        Protected Overrides Property DbTransaction As DbTransaction

        Private Function fncPrepare() As NpgsqlCommand
            mcmd.Connection = mcnnOracle.mcnn
            ' ODP.NET sends CommandText as written; here fncPgSQL rewrites it on each execute,
            ' while CommandText itself keeps the Oracle form.
            mcmd.CommandText = fncPgSQL(CommandText)
            mcmd.CommandType = CommandType
            mcmd.CommandTimeout = CommandTimeout
            Return mcmd
        End Function

        Public Shadows Function ExecuteReader() As OracleDataReader
            Return New OracleDataReader(fncPrepare().ExecuteReader())
        End Function

        Protected Overrides Function ExecuteDbDataReader(ByVal behavior As CommandBehavior) As DbDataReader
            Return New OracleDataReader(fncPrepare().ExecuteReader(behavior))
        End Function

        Public Overrides Function ExecuteNonQuery() As Integer
            Return fncPrepare().ExecuteNonQuery()
        End Function

        Public Overrides Function ExecuteScalar() As Object
            Return fncPrepare().ExecuteScalar()
        End Function

        Public Overrides Sub Cancel()
            mcmd.Cancel()
        End Sub

        Public Overrides Sub Prepare()
        End Sub

        Protected Overrides Function CreateDbParameter() As DbParameter
            ' This gives an NpgsqlParameter, where ODP.NET gives an OracleParameter.
            Return mcmd.CreateParameter()
        End Function

        Protected Overrides Sub Dispose(ByVal disposing As Boolean)
            If disposing Then mcmd.Dispose()
            MyBase.Dispose(disposing)
        End Sub

#Region "Oracle SQL → PostgreSQL"

        Private Shared ReadOnly mregFromSub As New Regex("\bFROM\s*\((?=\s*(SELECT|WITH)\b)", RegexOptions.IgnoreCase)
        Private Shared ReadOnly mregAliased As New Regex("\G\s*(?!(GROUP|WHERE|ORDER|UNION)\b)[A-Za-z_]", RegexOptions.IgnoreCase)
        Private Shared ReadOnly mregTerm As New Regex("^\s*(WHERE|AND)\s+(\w+)\.\w+\(\+\)", RegexOptions.IgnoreCase)
        Private Shared ReadOnly mregItem As New Regex("^(\s*),\s*(\w+)(?:\s+(\w+))?\s*$")
        Private Shared ReadOnly mregAnd As New Regex("^(\s*)AND\b", RegexOptions.IgnoreCase)

        ''' <summary>
        ''' Full-width spaces outside literals become spaces, subqueries after FROM with no alias get
        ''' one (q_1, q_2, ...), and (+) outer joins become LEFT JOIN. Other text passes unchanged;
        ''' :name markers are left to Npgsql.
        ''' </summary>
        Friend Shared Function fncPgSQL(ByVal sql As String) As String
            If String.IsNullOrEmpty(sql) Then Return sql
            ' The mask has the sql's length, so its indices are also those of sb until the first
            ' insert.
            Dim strMask As String = fncMask(sql)
            Dim sb As New StringBuilder(sql)

            For i As Integer = 0 To strMask.Length - 1
                If strMask(i) = ChrW(&H3000) Then sb(i) = " "c
            Next

            Dim lstAt As New List(Of Integer)
            For Each m As Match In mregFromSub.Matches(strMask)
                ' The match ends on the '(' itself, so fncClose starts there. In "FROM (SELECT 1)
                ' WHERE x" it returns the ')', and because WHERE follows, " q_1" is inserted after
                ' it.
                Dim p As Integer = fncClose(strMask, m.Index + m.Length - 1)
                If p > 0 AndAlso Not mregAliased.IsMatch(strMask, p + 1) Then lstAt.Add(p + 1)
            Next
            lstAt.Sort()
            ' Inserting from the last position back keeps the earlier positions valid, and the
            ' sort numbers the aliases from left to right.
            For i As Integer = lstAt.Count - 1 To 0 Step -1
                sb.Insert(lstAt(i), " q_" & (i + 1))
            Next

            Return fncOuterJoin(sb.ToString())
        End Function

        ''' <summary>A copy of sql, same length, with the insides of '...' literals and -- comments blanked.</summary>
        Private Shared Function fncMask(ByVal sql As String) As String
            Dim c() As Char = sql.ToCharArray()
            Dim i As Integer = 0
            While i < c.Length
                If c(i) = "'"c Then
                    i += 1
                    While i < c.Length AndAlso c(i) <> "'"c
                        c(i) = " "c : i += 1
                    End While
                ElseIf c(i) = "-"c AndAlso i + 1 < c.Length AndAlso c(i + 1) = "-"c Then
                    While i < c.Length AndAlso c(i) <> vbCr AndAlso c(i) <> vbLf
                        c(i) = " "c : i += 1
                    End While
                End If
                i += 1
            End While
            Return New String(c)
        End Function

        ''' <summary>Index of the ')' matching the '(' at intOpen, or -1.</summary>
        Private Shared Function fncClose(ByVal strMask As String, ByVal intOpen As Integer) As Integer
            Dim intDepth As Integer = 0
            For i As Integer = intOpen To strMask.Length - 1
                If strMask(i) = "("c Then intDepth += 1
                If strMask(i) = ")"c Then intDepth -= 1
                If intDepth = 0 Then Return i
            Next
            Return -1
        End Function

        ''' <summary>
        ''' A run of lines "WHERE|AND x.col(+) ..." on one alias x moves into the ON of a LEFT JOIN
        ''' that replaces the nearest FROM item line above it, ", TABLE x" (or ", x"). A WHERE on
        ''' the first moved line passes to the next AND line, or goes when no AND follows.
        ''' </summary>
        Private Shared Function fncOuterJoin(ByVal sql As String) As String
            ' Lines are found by CRLF only, so text with bare LF line ends is one line here.
            Dim lst As New List(Of String)(sql.Split({vbCrLf}, StringSplitOptions.None))
            Dim i As Integer = 0
            While i < lst.Count
                Dim m As Match = mregTerm.Match(lst(i))
                If Not m.Success Then i += 1 : Continue While

                Dim strAlias As String = m.Groups(2).Value
                Dim lstOn As New List(Of String)
                Dim j As Integer = i
                Do While j < lst.Count
                    Dim mj As Match = mregTerm.Match(lst(j))
                    If Not mj.Success OrElse String.Compare(mj.Groups(2).Value, strAlias, True) <> 0 Then Exit Do
                    ' Each ON term is its line from the alias on, without (+): "  AND b.K(+) = 1"
                    ' gives "b.K = 1".
                    lstOn.Add(lst(j).Substring(mj.Groups(2).Index).Replace("(+)", "").Trim())
                    j += 1
                Loop

                Dim k As Integer = i - 1
                Do While k >= 0
                    Dim mk As Match = mregItem.Match(lst(k))
                    ' An item's alias is its second word, or its only word. Only lines starting
                    ' with a comma match, so the first table after FROM is never made a join.
                    If mk.Success AndAlso String.Compare(If(mk.Groups(3).Success, mk.Groups(3).Value, mk.Groups(2).Value), strAlias, True) = 0 Then Exit Do
                    k -= 1
                Loop
                ' With no such item above, the run stays as it is and the scan goes on after it.
                If k < 0 Then i = j : Continue While

                ' For example, "  , TANTO b" with terms "b.CD = a.CD" and "b.K = 1" becomes "
                ' LEFT JOIN TANTO b ON (b.CD = a.CD AND b.K = 1)".
                lst(k) = mregItem.Replace(lst(k), "$1LEFT JOIN $2 $3").TrimEnd() & " ON (" & String.Join(" AND ", lstOn) & ")"
                lst.RemoveRange(i, j - i)
                If String.Compare(m.Groups(1).Value, "WHERE", True) = 0 AndAlso i < lst.Count Then lst(i) = mregAnd.Replace(lst(i), "$1WHERE")
            End While
            Return String.Join(vbCrLf, lst)
        End Function

#End Region
    End Class

    ''' <summary>
    ''' The command's parameters. Add(name, value) binds the :name marker; NpgsqlParameterCollection
    ''' itself has no Add(String, Object), and VB would take Add(String, NpgsqlDbType) instead.
    ''' </summary>
    Public Class OracleParameterCollection

        Private ReadOnly mprms As NpgsqlParameterCollection

        Friend Sub New(ByVal prms As NpgsqlParameterCollection)
            mprms = prms
        End Sub

        Public Function Add(ByVal name As String, ByVal value As Object) As NpgsqlParameter
            ' This returns an NpgsqlParameter, while ODP.NET's Add(String, Object) returns an
            ' OracleParameter.
            Return mprms.AddWithValue(name, value)
        End Function
    End Class

    Public Class OracleDataReader
        Inherits DbDataReader

        Private ReadOnly mrdr As NpgsqlDataReader

        Friend Sub New(ByVal rdr As NpgsqlDataReader)
            mrdr = rdr
        End Sub

        Default Public Overrides ReadOnly Property Item(ByVal ordinal As Integer) As Object
            Get
                Return mrdr(ordinal)
            End Get
        End Property

        Default Public Overrides ReadOnly Property Item(ByVal name As String) As Object
            Get
                Return mrdr(GetOrdinal(name))
            End Get
        End Property

        Public Overrides ReadOnly Property Depth As Integer
            Get
                Return mrdr.Depth
            End Get
        End Property

        Public Overrides ReadOnly Property FieldCount As Integer
            Get
                Return mrdr.FieldCount
            End Get
        End Property

        Public Overrides ReadOnly Property HasRows As Boolean
            Get
                Return mrdr.HasRows
            End Get
        End Property

        Public Overrides ReadOnly Property IsClosed As Boolean
            Get
                Return mrdr.IsClosed
            End Get
        End Property

        Public Overrides ReadOnly Property RecordsAffected As Integer
            Get
                Return mrdr.RecordsAffected
            End Get
        End Property

        Public Overrides Function GetBoolean(ByVal ordinal As Integer) As Boolean
            Return mrdr.GetBoolean(ordinal)
        End Function

        Public Overrides Function GetByte(ByVal ordinal As Integer) As Byte
            Return mrdr.GetByte(ordinal)
        End Function

        Public Overrides Function GetBytes(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Byte, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return mrdr.GetBytes(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetChar(ByVal ordinal As Integer) As Char
            Return mrdr.GetChar(ordinal)
        End Function

        Public Overrides Function GetChars(ByVal ordinal As Integer, ByVal dataOffset As Long, ByVal buffer() As Char, ByVal bufferOffset As Integer, ByVal length As Integer) As Long
            Return mrdr.GetChars(ordinal, dataOffset, buffer, bufferOffset, length)
        End Function

        Public Overrides Function GetDataTypeName(ByVal ordinal As Integer) As String
            Return mrdr.GetDataTypeName(ordinal)
        End Function

        Public Overrides Function GetDateTime(ByVal ordinal As Integer) As DateTime
            Return mrdr.GetDateTime(ordinal)
        End Function

        Public Overrides Function GetDecimal(ByVal ordinal As Integer) As Decimal
            Return mrdr.GetDecimal(ordinal)
        End Function

        Public Overrides Function GetDouble(ByVal ordinal As Integer) As Double
            Return mrdr.GetDouble(ordinal)
        End Function

        Public Overrides Function GetEnumerator() As IEnumerator
            Return mrdr.GetEnumerator()
        End Function

        Public Overrides Function GetFieldType(ByVal ordinal As Integer) As Type
            Return mrdr.GetFieldType(ordinal)
        End Function

        Public Overrides Function GetFloat(ByVal ordinal As Integer) As Single
            Return mrdr.GetFloat(ordinal)
        End Function

        Public Overrides Function GetGuid(ByVal ordinal As Integer) As Guid
            Return mrdr.GetGuid(ordinal)
        End Function

        Public Overrides Function GetInt16(ByVal ordinal As Integer) As Short
            Return mrdr.GetInt16(ordinal)
        End Function

        Public Overrides Function GetInt32(ByVal ordinal As Integer) As Integer
            Return mrdr.GetInt32(ordinal)
        End Function

        Public Overrides Function GetInt64(ByVal ordinal As Integer) As Long
            Return mrdr.GetInt64(ordinal)
        End Function

        Public Overrides Function GetName(ByVal ordinal As Integer) As String
            Return mrdr.GetName(ordinal)
        End Function

        ''' <summary>PostgreSQL returns lower-case names; the program asks in upper case.</summary>
        Public Overrides Function GetOrdinal(ByVal name As String) As Integer
            Return mrdr.GetOrdinal(name)
        End Function

        Public Overrides Function GetSchemaTable() As DataTable
            Return mrdr.GetSchemaTable()
        End Function

        Public Overrides Function GetString(ByVal ordinal As Integer) As String
            Return mrdr.GetString(ordinal)
        End Function

        Public Overrides Function GetValue(ByVal ordinal As Integer) As Object
            Return mrdr.GetValue(ordinal)
        End Function

        Public Overrides Function GetValues(ByVal values() As Object) As Integer
            Return mrdr.GetValues(values)
        End Function

        Public Overrides Function IsDBNull(ByVal ordinal As Integer) As Boolean
            Return mrdr.IsDBNull(ordinal)
        End Function

        Public Overrides Function NextResult() As Boolean
            Return mrdr.NextResult()
        End Function

        Public Overrides Function Read() As Boolean
            Return mrdr.Read()
        End Function

        Public Overrides Sub Close()
            mrdr.Close()
        End Sub
    End Class

End Namespace
