' Stand-in for UtilidadesNet.ConexionNet, the outside data-access helper, which can't be had here.
' It runs the callers' SQL through the OleDb stand-in (stubs/OleDb); results are buffered whole.
Imports System.Configuration
Imports System.Data.OleDb
Imports System.Text.RegularExpressions

Namespace Global.UtilidadesNet

    Public Class ConexionNet
        Public _conexion As OleDbConnection

        Public Sub New(conexion As OleDbConnection)
            _conexion = conexion
        End Sub

        ''' <summary>Opens the program's main database, named by the BaseDatos setting (relative to the startup folder).</summary>
        Public Shared Function AbrirConexion() As ConexionNet
            Dim fichero As String = ConfigurationManager.AppSettings("BaseDatos")
            If Not IO.Path.IsPathRooted(fichero) Then fichero = IO.Path.Combine(Windows.Forms.Application.StartupPath, fichero)
            Dim conexion As New OleDbConnection("Provider=Microsoft.ACE.OLEDB.12.0;Persist Security Info=False;Data Source=" & fichero)
            conexion.Open()
            Return New ConexionNet(conexion)
        End Function

        Public Function ConsultaBD_DataTable(sql As String) As DataTable
            Dim tabla As New DataTable
            Dim adaptador As New OleDbDataAdapter(sql, _conexion)
            adaptador.Fill(tabla)
            Return tabla
        End Function

        Public Function ConsultaBD_DataTableReader(sql As String) As DataTableReader
            Return ConsultaBD_DataTable(sql).CreateDataReader()
        End Function

        Public Function GrabacionBD(sql As String) As Integer
            Return Ejecutar(AccessSql.ToSqlite(sql), New List(Of Object))
        End Function

        ''' <summary>Inserts one row into tabla from the "columna=valor," list the forms build.</summary>
        Public Function Insert_BD_Local(tabla As String, campos As String, tienda As String, webService As Boolean, clave As String) As Integer
            Dim valores As New List(Of Object)
            Dim columnas As New List(Of String)
            For Each par As KeyValuePair(Of String, Object) In Campos_Valores(campos)
                columnas.Add(par.Key)
                valores.Add(par.Value)
            Next
            Dim marcas As String = String.Join(",", columnas.Select(Function(c, i) "@p" & i))
            Return Ejecutar("INSERT INTO " & tabla & " (" & String.Join(",", columnas) & ") VALUES (" & marcas & ")", valores)
        End Function

        ''' <summary>Updates the rows of tabla that the condition selects, from the "columna=valor," list the forms build.</summary>
        Public Function Update_BD_Local(tabla As String, campos As String, tienda As String, webService As Boolean, condicion As String,
                                        webServiceWhere As Boolean, campoClave As String, valorClave As String, tipoClave As String, codigo As Long) As Integer
            Dim valores As New List(Of Object)
            Dim asignaciones As New List(Of String)
            For Each par As KeyValuePair(Of String, Object) In Campos_Valores(Regex.Replace(campos, "^\s*set\s+", "", RegexOptions.IgnoreCase))
                asignaciones.Add(par.Key & "=@p" & valores.Count)
                valores.Add(par.Value)
            Next
            Return Ejecutar("UPDATE " & tabla & " SET " & String.Join(",", asignaciones) & Donde(condicion), valores)
        End Function

        Public Function Delete_BD_Local(tabla As String, tienda As String, webService As Boolean, condicion As String) As Integer
            Return Ejecutar("DELETE FROM " & tabla & Donde(condicion), New List(Of Object))
        End Function

        Private Shared Function Donde(condicion As String) As String
            If condicion.Trim() = "" Then Return ""
            If Regex.IsMatch(condicion, "^\s*where\b", RegexOptions.IgnoreCase) Then Return " " & AccessSql.ToSqlite(condicion)
            Return " WHERE " & AccessSql.ToSqlite(condicion)
        End Function

        ''' <summary>Reads "a='x',b=1," into column names and values: quoted text unquoted, NULL as DBNull, true/false as Jet's -1/0.</summary>
        Private Shared Function Campos_Valores(campos As String) As List(Of KeyValuePair(Of String, Object))
            Dim lista As New List(Of KeyValuePair(Of String, Object))
            For Each m As Match In Regex.Matches(campos, "\s*([^=,]+?)\s*=\s*('(?:[^']|'')*'|[^,]*)\s*(,|$)")
                If m.Groups(1).Value = "" Then Continue For
                Dim texto As String = m.Groups(2).Value.Trim()
                Dim valor As Object = texto
                If texto.StartsWith("'") Then
                    valor = texto.Substring(1, texto.Length - 2).Replace("''", "'")
                ElseIf texto.ToUpperInvariant() = "NULL" Then
                    valor = DBNull.Value
                ElseIf texto.ToUpperInvariant() = "TRUE" Then
                    valor = -1
                ElseIf texto.ToUpperInvariant() = "FALSE" Then
                    valor = 0
                End If
                lista.Add(New KeyValuePair(Of String, Object)(m.Groups(1).Value, valor))
            Next
            Return lista
        End Function

        Private Function Ejecutar(sql As String, valores As List(Of Object)) As Integer
            Dim abierta As Boolean = _conexion.State = ConnectionState.Open
            If Not abierta Then _conexion.Open()
            Try
                Using comando As Mono.Data.Sqlite.SqliteCommand = _conexion.Sqlite.CreateCommand()
                    comando.CommandText = sql
                    For i As Integer = 0 To valores.Count - 1
                        comando.Parameters.AddWithValue("@p" & i, valores(i))
                    Next
                    Return comando.ExecuteNonQuery()
                End Using
            Finally
                If Not abierta Then _conexion.Close()
            End Try
        End Function
    End Class
End Namespace
