Imports System.IO
Imports System.Windows.Forms
Imports Listados_Caja_Ventas

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Makes the two databases a caller of Ventas opens, from the shipped schema: the sales file in
''' the startup folder's fotos\ (named by the program type) and a reports file, both new each time.
''' </summary>
Public Class BaseDatos
    Public ReadOnly Ventas As UtilidadesNet.ConexionNet
    Public ReadOnly Informes As UtilidadesNet.ConexionNet

    Public Sub New(Optional fichero As String = "hosteleria.mdb")
        Directory.CreateDirectory(Path.Combine(Application.StartupPath, "fotos"))
        Ventas = Crear(Path.Combine(Application.StartupPath, "fotos", fichero), "ventas.sql")
        Informes = Crear(Path.Combine(Application.StartupPath, "informes.accdb"), "informes.sql")
        Principal.modoCaja = Principal.Normal
    End Sub

    Private Shared Function Crear(fichero As String, esquema As String) As UtilidadesNet.ConexionNet
        File.Delete(fichero)
        Dim tipo As Type = GetType(Ventas).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Dim conexion = Activator.CreateInstance(tipo, "Provider=Microsoft.ACE.OLEDB.12.0;Persist Security Info=False;Data Source=" & fichero)
        Dim bd As New UtilidadesNet.ConexionNet(conexion)
        bd.GrabacionBD(File.ReadAllText(Path.Combine(Application.StartupPath, "schema", esquema)))
        Return bd
    End Function

    ''' <summary>Runs each Access SQL statement against the sales database.</summary>
    Public Sub Datos(ParamArray sentencias() As String)
        For Each sql As String In sentencias
            Ventas.GrabacionBD(sql)
        Next
    End Sub

    ''' <summary>The informes rows in the order they were written.</summary>
    Public Function Filas() As DataRowCollection
        Return Informes.ConsultaBD_DataTable("Select * from informes order by rowid").Rows
    End Function

    Public Function Listado(desde As Date, hasta As Date, Optional idioma As String = "CASTELLANO", Optional tipo As String = "TPVHOSTELERIA") As Ventas
        Dim informe As New Ventas(Ventas, Informes, desde, hasta, "Bar Uno", "Calle Mayor 1", idioma, tipo)
        Assert.True(informe.continuar)
        Return informe
    End Function
End Class
