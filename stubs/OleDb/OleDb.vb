' Stand-in for System.Data.OleDb and the Access engine behind Microsoft.ACE.OLEDB.12.0, which can't be had here.
' It opens the file named by Data Source as a SQLite database (Mono.Data.Sqlite) and turns into SQLite the parts
' of the callers' Access SQL that SQLite does not take. Only the members the program calls are here.
Imports System.Text.RegularExpressions
Imports Mono.Data.Sqlite

Namespace Global.System.Data.OleDb

    Public Class OleDbConnection
        Private _connectionString As String = ""
        Friend ReadOnly Sqlite As New SqliteConnection()

        Public Sub New(connectionString As String)
            Me.ConnectionString = connectionString
        End Sub

        Public Property ConnectionString As String
            Get
                Return _connectionString
            End Get
            Set(value As String)
                _connectionString = value
                Sqlite.ConnectionString = "Data Source=" & DataSource
            End Set
        End Property

        ''' <summary>The file named by Data Source, with backslashes read as folder separators.</summary>
        Public ReadOnly Property DataSource As String
            Get
                For Each part As String In _connectionString.Split(";"c)
                    Dim pair() As String = part.Split("="c)
                    ' Backslashes in the path become forward slashes, whereas the real
                    ' OleDbConnection.DataSource returns the value as written in the connection
                    ' string.
                    If pair.Length = 2 AndAlso pair(0).Trim().ToLowerInvariant() = "data source" Then Return pair(1).Trim().Replace("\", "/")
                Next
                Return ""
            End Get
        End Property

        ''' <summary>An Access file has no catalog name.</summary>
        Public ReadOnly Property Database As String
            Get
                Return ""
            End Get
        End Property

        Public ReadOnly Property State As ConnectionState
            Get
                Return Sqlite.State
            End Get
        End Property

        Public Sub Open()
            AccessSql.RegisterFunctions()
            Sqlite.Open()
        End Sub

        Public Sub Close()
            Sqlite.Close()
        End Sub
    End Class

    Public Class OleDbCommand
        Friend ReadOnly Sqlite As SqliteCommand

        Friend Sub New(command As SqliteCommand)
            Sqlite = command
        End Sub

        Public Sub New(commandText As String, connection As OleDbConnection)
            AccessSql.RegisterFunctions()
            Sqlite = connection.Sqlite.CreateCommand()
            ' The text is rewritten by AccessSql.ToSqlite before SQLite sees it; the real
            ' OleDbCommand passes its text to the provider unchanged.
            Sqlite.CommandText = AccessSql.ToSqlite(commandText)
        End Sub

        Public ReadOnly Property Parameters As New OleDbParameterCollection(Me)

        Public Function ExecuteNonQuery() As Integer
            Return Sqlite.ExecuteNonQuery()
        End Function
    End Class

    ''' <summary>OleDb binds by position: each value fills the next ? of the command, whatever its name.</summary>
    Public Class OleDbParameterCollection
        Private ReadOnly _command As OleDbCommand

        Friend Sub New(command As OleDbCommand)
            _command = command
        End Sub

        ''' <summary>
        ''' The name is ignored and the new SqliteParameter is returned as Object, while the real
        ''' AddWithValue returns an OleDbParameter that carries that name.
        ''' </summary>
        Public Function AddWithValue(parameterName As String, value As Object) As Object
            Dim parametro As SqliteParameter = _command.Sqlite.CreateParameter()
            parametro.Value = value
            _command.Sqlite.Parameters.Add(parametro)
            Return parametro
        End Function
    End Class

    Public Class OleDbDataAdapter
        Friend ReadOnly Sqlite As SqliteDataAdapter

        Public Sub New(selectCommandText As String, selectConnection As OleDbConnection)
            AccessSql.RegisterFunctions()
            Sqlite = New SqliteDataAdapter(AccessSql.ToSqlite(selectCommandText), selectConnection.Sqlite)
        End Sub

        Public Sub New(selectCommand As OleDbCommand)
            Sqlite = New SqliteDataAdapter(selectCommand.Sqlite)
        End Sub

        Public WriteOnly Property InsertCommand As OleDbCommand
            Set(value As OleDbCommand)
                Sqlite.InsertCommand = value.Sqlite
            End Set
        End Property

        Public Function Fill(dataTable As DataTable) As Integer
            Dim nueva As Boolean = dataTable.Columns.Count = 0
            Dim filas As Integer = Sqlite.Fill(dataTable)
            ' Access-style names are set only when the table had no columns before this fill;
            ' filling a table that already has columns keeps the names SQLite gave.
            If nueva Then NombresAccess(dataTable)
            Return filas
        End Function

        ''' <summary>
        ''' Access names a result column given with AS by that name, and a column of the same name that
        ''' a table.* brings in table.column; SQLite names them all alike (so the first one wins).
        ''' </summary>
        Private Sub NombresAccess(dataTable As DataTable)
            ' Renaming happens only for SELECT text with a * followed later by AS; other queries,
            ' such as joins of table.* columns that share names with no AS, keep SQLite's names,
            ' unlike Access.
            If Not Regex.IsMatch(Sqlite.SelectCommand.CommandText, "\*[\s\S]*\bas\s", RegexOptions.IgnoreCase) Then Return
            Dim conexion As SqliteConnection = Sqlite.SelectCommand.Connection
            Dim abierta As Boolean = conexion.State = ConnectionState.Open
            If Not abierta Then conexion.Open()
            Dim nombres As New List(Of String)
            Try
                Using pragma As SqliteCommand = conexion.CreateCommand()
                    pragma.CommandText = "PRAGMA short_column_names=0; PRAGMA full_column_names=1"
                    pragma.ExecuteNonQuery()
                    Try
                        ' A new command: the adapter's one keeps the statement it prepared under the short names.
                        Using consulta As SqliteCommand = conexion.CreateCommand()
                            consulta.CommandText = Sqlite.SelectCommand.CommandText
                            Using lector As SqliteDataReader = consulta.ExecuteReader(CommandBehavior.SchemaOnly)
                                For i As Integer = 0 To lector.FieldCount - 1
                                    nombres.Add(lector.GetName(i))
                                Next
                            End Using
                        End Using
                    Finally
                        pragma.CommandText = "PRAGMA full_column_names=0; PRAGMA short_column_names=1"
                        pragma.ExecuteNonQuery()
                    End Try
                End Using
            Finally
                If Not abierta Then conexion.Close()
            End Try
            ' If the schema read gives a different column count from the filled table, every name
            ' stays as SQLite set it.
            If nombres.Count <> dataTable.Columns.Count Then Return
            For i As Integer = 0 To nombres.Count - 1
                If nombres(i).Contains(".") Then Continue For
                Dim tocayos As New List(Of Integer)
                For j As Integer = 0 To nombres.Count - 1
                    If nombres(j).EndsWith("." & nombres(i), StringComparison.OrdinalIgnoreCase) Then tocayos.Add(j)
                Next
                If tocayos.Count = 0 Then Continue For
                For Each j As Integer In tocayos
                    dataTable.Columns(j).ColumnName = nombres(j)
                Next
                dataTable.Columns(i).ColumnName = nombres(i)
            Next
        End Sub

        Public Function Update(dataTable As DataTable) As Integer
            Return Sqlite.Update(dataTable)
        End Function
    End Class

    Public Class OleDbCommandBuilder
        Private ReadOnly _builder As SqliteCommandBuilder

        Public Sub New(adapter As OleDbDataAdapter)
            _builder = New SqliteCommandBuilder(adapter.Sqlite)
        End Sub

        Public Function GetInsertCommand(useColumnsForParameterNames As Boolean) As OleDbCommand
            Return New OleDbCommand(_builder.GetInsertCommand(useColumnsForParameterNames))
        End Function
    End Class

    ''' <summary>Turns Access SQL into SQLite: date literals, Delete *, numbers glued to a keyword, Year/Month/Day, &amp; and Jet's true/false.</summary>
    Friend Module AccessSql
        Private _registered As Boolean

        Friend Sub RegisterFunctions()
            If _registered Then Return
            _registered = True
            SqliteFunction.RegisterFunction(GetType(YearFunction))
            SqliteFunction.RegisterFunction(GetType(MonthFunction))
            SqliteFunction.RegisterFunction(GetType(DayFunction))
        End Sub

        Friend Function ToSqlite(sql As String) As String
            ' Only the text outside quoted literals is rewritten.
            Dim parts() As String = Regex.Split(sql, "('(?:[^']|'')*')")
            For i As Integer = 0 To parts.Length - 1 Step 2
                Dim text As String = parts(i)
                text = Regex.Replace(text, "#(\d{1,2})/(\d{1,2})/(\d{4})(?:\s+(\d{1,2}):(\d{2})(?::(\d{2}))?)?#", AddressOf DateLiteral)
                text = Regex.Replace(text, "\bdelete\s+\*\s+from\b", "DELETE FROM", RegexOptions.IgnoreCase)
                ' Access reads a number glued to the next word (borrar=0and) as two tokens; SQLite does not.
                text = Regex.Replace(text, "(?<![\w.])(\d+(?:\.\d+)?)(?=[A-Za-z_])", "$1 ")
                text = text.Replace("&", "||")
                text = NumeroDeFecha(text)
                text = Regex.Replace(text, "\btrue\b", "-1", RegexOptions.IgnoreCase)
                text = Regex.Replace(text, "\bfalse\b", "0", RegexOptions.IgnoreCase)
                parts(i) = text
            Next
            Return String.Concat(parts)
        End Function

        ''' <summary>Year(x), Month(x) and Day(x) compare as numbers, also with a quoted number, as in Access.</summary>
        Private Function NumeroDeFecha(text As String) As String
            Dim patron As New Regex("\b(Year|Month|Day)\s*\(", RegexOptions.IgnoreCase)
            Dim m As Match = patron.Match(text)
            While m.Success
                Dim nivel As Integer = 1
                Dim fin As Integer = m.Index + m.Length
                While fin < text.Length AndAlso nivel > 0
                    If text(fin) = "("c Then nivel += 1
                    If text(fin) = ")"c Then nivel -= 1
                    fin += 1
                End While
                Dim llamada As String = "CAST(" & text.Substring(m.Index, fin - m.Index) & " AS INTEGER)"
                text = text.Substring(0, m.Index) & llamada & text.Substring(fin)
                m = patron.Match(text, m.Index + 5 + m.Length)
            End While
            Return text
        End Function

        Private Function DateLiteral(m As Match) As String
            Dim value As New DateTime(CInt(m.Groups(3).Value), CInt(m.Groups(1).Value), CInt(m.Groups(2).Value))
            If m.Groups(4).Success Then
                value = value.AddHours(CInt(m.Groups(4).Value)).AddMinutes(CInt(m.Groups(5).Value))
                If m.Groups(6).Success Then value = value.AddSeconds(CInt(m.Groups(6).Value))
            End If
            Return "'" & value.ToString("yyyy-MM-dd HH:mm:ss") & "'"
        End Function

    End Module

    ''' <summary>Access's Year, Month and Day: the part of a stored date, Null for Null.</summary>
    Friend MustInherit Class ParteDeFecha
        Inherits SqliteFunction
        Protected MustOverride Function Parte(fecha As DateTime) As Integer

        Public Overrides Function Invoke(args() As Object) As Object
            If args(0) Is Nothing OrElse IsDBNull(args(0)) Then Return Nothing
            If TypeOf args(0) Is DateTime Then Return Parte(CType(args(0), DateTime))
            Return Parte(DateTime.Parse(args(0).ToString(), Globalization.CultureInfo.InvariantCulture))
        End Function
    End Class

    <SqliteFunction(Name:="Year", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class YearFunction
        Inherits ParteDeFecha
        Protected Overrides Function Parte(fecha As DateTime) As Integer
            Return fecha.Year
        End Function
    End Class

    <SqliteFunction(Name:="Month", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class MonthFunction
        Inherits ParteDeFecha
        Protected Overrides Function Parte(fecha As DateTime) As Integer
            Return fecha.Month
        End Function
    End Class

    <SqliteFunction(Name:="Day", Arguments:=1, FuncType:=FunctionType.Scalar)>
    Friend Class DayFunction
        Inherits ParteDeFecha
        Protected Overrides Function Parte(fecha As DateTime) As Integer
            Return fecha.Day
        End Function
    End Class
End Namespace
