Imports System.Globalization
Imports System.Threading

''' <summary>The heading every report writes on the informes rows: the period and the translated captions.</summary>
Public Class VentasEncabezadoTests
    ''' <summary>
    ''' 5 and 6 January 2026, since the literals are month first.
    ''' </summary>
    Private Shared ReadOnly Desde As Date = #1/5/2026#
    Private Shared ReadOnly Hasta As Date = #1/6/2026#

    ''' <summary>Runs the report on an informes table that already holds one row, which the heading updates reach too.</summary>
    Private Shared Function Ejecutar(bd As BaseDatos, metodo As String, Optional idioma As String = "CASTELLANO") As DataRowCollection
        ' Because this row is inserted first, filas(0) in the assertions is this pre-existing row,
        ' not one the report wrote.
        bd.Informes.GrabacionBD("Insert into informes (texto1) values ('previa')")
        CallByName(bd.Listado(Desde, Hasta, idioma), metodo, CallType.Method)
        Return bd.Filas()
    End Function

    <Theory>
    <InlineData("CrearListadoVentasXFormasPago")>
    <InlineData("CrearListadoVentasXDia")>
    <InlineData("crearInformeResumenVentasTotalesPorEmpleado")>
    <InlineData("crearInformeCierreDeCaja")>
    <InlineData("crearInformeVentasXCliente")>
    <InlineData("crearInformeResumenVentasTotalesTelefonicas")>
    <InlineData("crearInformeRepartosPorEmpleado")>
    <InlineData("crearInformeVentasPorZonas")>
    <InlineData("crearInformeVentasPorHoras")>
    <InlineData("crearInformeAnulacionesDelDia")>
    <InlineData("CrearInformeReservas")>
    <InlineData("CrearInformeProductosSinVentas")>
    <InlineData("CrearInformeImpuestosRepercutidos")>
    <InlineData("CrearInformePedidosAProveedor")>
    <InlineData("CrearInformeGastosPorEmpleados")>
    <InlineData("crearInformeVentasConPromociones")>
    <InlineData("CrearInformePedidosCocinaBarra")>
    <InlineData("CrearInformeResumenContable")>
    <InlineData("CrearInformeVentasXProductosEmpleados")>
    <InlineData("CrearInformeResumenContableTotalizado")>
    Public Sub Con_fechas_dia_primero_el_periodo_se_guarda_sin_cambiar_dia_y_mes(metodo As String)
        Dim bd As New BaseDatos()
        Dim cultura As CultureInfo = Thread.CurrentThread.CurrentCulture
        Dim filas As DataRowCollection
        ' en-GB reads dates day first, and the assertion checks that fecha1 and fecha2 still come
        ' back as 5 and 6 January rather than 1 May and 1 June.
        Thread.CurrentThread.CurrentCulture = New CultureInfo("en-GB")
        Try
            filas = Ejecutar(bd, metodo)
        Finally
            Thread.CurrentThread.CurrentCulture = cultura
        End Try

        Assert.Equal({Desde, Hasta}, {filas(0)("fecha1"), filas(0)("fecha2")})
    End Sub

    <Theory>
    <InlineData("CrearListadoVentasXFormasPago")>
    <InlineData("crearInformeCierreDeCaja")>
    <InlineData("crearInformeVentasXCliente")>
    <InlineData("crearInformeVentasPorHoras")>
    <InlineData("CrearInformePedidosAProveedor")>
    <InlineData("CrearInformeEmpleadodelMes")>
    <InlineData("CrearInformeGastosPorEmpleados")>
    <InlineData("crearInformeVentasConPromociones")>
    <InlineData("CrearInformePropinas")>
    <InlineData("crearInformeResumenVentasRepDominicana")>
    Public Sub Una_traduccion_con_apostrofo_se_guarda_entera(metodo As String)
        Dim bd As New BaseDatos()
        ' The doubled quote is the SQL escape, so the stored translation is Dall' with one
        ' apostrophe. The assertion expects all of it, followed by the start date.
        bd.Datos("Insert into traducciones (identificador, caption, traduccion) values (1, 'Desde', 'Dall''')")

        Dim filas = Ejecutar(bd, metodo, "ITALIANO")

        Assert.Equal("Dall' 01/05/2026", filas(0)("texto14"))
    End Sub
End Class
