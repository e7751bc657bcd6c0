Imports System.IO
Imports System.Windows.Forms
Imports Listados_Caja_Ventas

''' <summary>
''' Runs one report of Ventas as a caller does: Ejemplo desde hasta idioma tipo_programa informe [opcion=valor ...]
''' e.g. Ejemplo 2026-01-05 2026-01-05 CASTELLANO TPVHOSTELERIA CrearListadoVentasXFormasPago modoCaja=1
''' The sales database is fotos\ beside the program (hosteleria.mdb, 123Fastfood.mdb or 123copas.mdb by
''' tipo_programa), and also serves as the caller's bd; the reports go into informes.accdb beside the program.
''' Options: modoCaja and the optional arguments of Ventas by name (codEmpleado, nombreEmpleado, codCliente,
''' nombreCliente, formatoTicket, totalizado, X_Empleado, X_Zona, codProveedor, numVentas).
''' </summary>
Module Ejemplo
    Function Main(args() As String) As Integer
        Dim opciones As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For Each opcion As String In args.Skip(5)
            opciones(opcion.Split("="c)(0)) = opcion.Substring(opcion.IndexOf("="c) + 1)
        Next
        Dim fichero As String = Path.Combine(Application.StartupPath, "fotos", If(args(3) = "TPVFASTFOOD", "123Fastfood.mdb", If(args(3) = "TPVCOPAS", "123copas.mdb", "hosteleria.mdb")))
        Dim bd As New UtilidadesNet.ConexionNet(Conexion(fichero))
        Dim bdInformes As New UtilidadesNet.ConexionNet(Conexion(Path.Combine(Application.StartupPath, "informes.accdb")))
        bdInformes.GrabacionBD("Delete * from informes")
        Principal.modoCaja = CInt(Opcion(opciones, "modoCaja", Principal.Normal))

        Dim listado As New Ventas(bd, bdInformes, Date.Parse(args(0)), Date.Parse(args(1)), "Bar Ejemplo", "Calle Mayor 1", args(2), args(3),
                                  Opcion(opciones, "codEmpleado", -1), Opcion(opciones, "nombreEmpleado", ""),
                                  Opcion(opciones, "codCliente", -1), Opcion(opciones, "nombreCliente", ""),
                                  Opcion(opciones, "formatoTicket", False), Opcion(opciones, "totalizado", False),
                                  Opcion(opciones, "X_Empleado", False), Opcion(opciones, "X_Zona", False),
                                  Opcion(opciones, "codProveedor", -1), Opcion(opciones, "numVentas", -1))
        If Not listado.continuar Then
            Console.Error.WriteLine("No sales database at " & fichero)
            Return 1
        End If
        CallByName(listado, args(4), CallType.Method)

        Dim filas As DataTable = bdInformes.ConsultaBD_DataTable("Select * from informes order by rowid")
        For Each fila As DataRow In filas.Rows
            Dim valores As New List(Of String)
            For Each columna As DataColumn In filas.Columns
                If Not IsDBNull(fila(columna)) Then valores.Add(columna.ColumnName & "=" & Convert.ToString(fila(columna), Globalization.CultureInfo.InvariantCulture))
            Next
            Console.WriteLine(String.Join(" | ", valores))
        Next
        Console.WriteLine(filas.Rows.Count & " rows")
        Return 0
    End Function

    Private Function Opcion(opciones As Dictionary(Of String, String), nombre As String, porDefecto As Object) As Object
        If Not opciones.ContainsKey(nombre) Then Return porDefecto
        Return Convert.ChangeType(opciones(nombre), porDefecto.GetType())
    End Function

    Private Function Conexion(fichero As String) As Object
        Dim tipo As Type = GetType(Ventas).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Return Activator.CreateInstance(tipo, "Provider=Microsoft.ACE.OLEDB.12.0;Persist Security Info=False;Data Source=" & fichero)
    End Function
End Module
