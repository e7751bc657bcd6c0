Imports Listados_Caja_Ventas

''' <summary>Bookings, unsold products, taxes charged, sales by family, supplier orders, employee of the month, expenses by employee, promotions and tips.</summary>
Public Class InformesGestionTests
    ''' <summary>
    ''' The range runs from January 5 to January 15, 2026, because VB date literals are month first.
    ''' Sales, bookings and movements on the 12th or 14th fall inside it, and those on January 3 or
    ''' February 1 fall outside.
    ''' </summary>
    Private Shared ReadOnly Desde As Date = #1/5/2026#
    Private Shared ReadOnly Hasta As Date = #1/15/2026#

    ''' <summary>
    ''' Data every report here reads, on 01/12/2026 unless said otherwise: sale 1 (cafe, a menu with a
    ''' priced and a free item, a discount of 1), bookings, stock movements, supplier orders, expenses
    ''' and tips; each table also holds something the report must leave out.
    ''' </summary>
    Private Shared Function Base() As BaseDatos
        ' A new BaseDatos deletes and rebuilds both database files and sets Principal.modoCaja
        ' back to Normal. Every test therefore starts from the bare schema and the normal till
        ' mode, whatever the previous test left.
        Dim bd As New BaseDatos()
        ' These are the rows the reports must leave out: Luis's booking on January 3; the type 1
        ' stock movement of 50 and the February movement; supplier 4, marked borrar; order 3 in
        ' February; the order line for product 99, which has no productos row; the expense of
        ' employee 9, who is not in empleados; the February expense; the February tip; and invoice
        ' 3, dated February 1.
        bd.Datos("Insert into salones (codigo, nombre) values (1, 'Terraza')",
                 "Insert into seccion (codigo, nombre) values (1, 'Bebidas')",
                 "Insert into productos (codigo, nombre, descripcion, seccion, tipoprod, coste, precio, iva) values (5, 'Cafe', 'Molido', 1, 1, 0.25, 1.5, 10)",
                 "Insert into productos (codigo, nombre, descripcion, seccion, tipoprod, coste, precio, iva) values (6, 'Vino', 'Tinto', 1, 2, 3, 9, 21)",
                 "Insert into productos (codigo, nombre, descripcion, seccion, tipoprod, coste, precio, iva) values (8, 'Sal', 'Fina', 1, 3, 0.5, 1, 10)",
                 "Insert into promociones (numero, descripcion) values (1, '2x1')",
                 "Insert into historicostock (codigo, fecha, tipo, cantidad) values (5, #01/12/2026#, 2, 6)",
                 "Insert into historicostock (codigo, fecha, tipo, cantidad) values (5, #01/14/2026#, 2, 4)",
                 "Insert into historicostock (codigo, fecha, tipo, cantidad) values (6, #01/12/2026#, 2, 3)",
                 "Insert into historicostock (codigo, fecha, tipo, cantidad) values (6, #01/12/2026#, 1, 50)",
                 "Insert into historicostock (codigo, fecha, tipo, cantidad) values (6, #02/01/2026#, 2, 20)",
                 "Insert into reservas (fecha, hora, nombre, telefono, mesa, numcomensales) values (#01/12/2026#, #01/12/2026 21:30:00#, 'Eva', '600', 'M3', 4)",
                 "Insert into reservas (fecha, hora, nombre, telefono, mesa, numcomensales) values (#01/03/2026#, #01/03/2026 14:00:00#, 'Luis', '700', 'M1', 2)",
                 "Insert into proveedores (codigo, nombre, borrar) values (3, 'Makro', false)",
                 "Insert into proveedores (codigo, nombre, borrar) values (4, 'Viejo', true)",
                 "Insert into pedidos (cod, proveedor, fecha) values (1, 3, #01/12/2026#)",
                 "Insert into pedidos (cod, proveedor, fecha) values (2, 4, #01/12/2026#)",
                 "Insert into pedidos (cod, proveedor, fecha) values (3, 3, #02/01/2026#)",
                 "Insert into PedidosDet (pedido, producto, unidades, coste) values (1, 5, 10, 0.25)",
                 "Insert into PedidosDet (pedido, producto, unidades, coste) values (1, 99, 1, 1)",
                 "Insert into PedidosDet (pedido, producto, unidades, coste) values (2, 5, 2, 0.5)",
                 "Insert into PedidosDet (pedido, producto, unidades, coste) values (3, 5, 100, 1)",
                 "Insert into empleados (codigo, nombre, apellidos) values (2, 'Pepe', 'Ruiz')",
                 "Insert into gastos (fecha, hora, CodigoEmpleado, importe, importe_Decimal, motivo) values (#01/12/2026#, #01/12/2026 18:45:00#, 2, 12, 12.5, 'Hielo')",
                 "Insert into gastos (fecha, CodigoEmpleado, importe, importe_Decimal, motivo) values (#01/13/2026#, 2, 7, 0, 'Pan')",
                 "Insert into gastos (fecha, CodigoEmpleado, importe, importe_Decimal, motivo) values (#01/12/2026#, 9, 5, 5, 'Nadie')",
                 "Insert into gastos (fecha, CodigoEmpleado, importe, importe_Decimal, motivo) values (#02/01/2026#, 2, 8, 8, 'Fuera')",
                 "Insert into propinas (numVenta, fecha, importe, CodEmpleado, nomempleado) values (1, #01/12/2026#, 2.5, 3, 'Ana')",
                 "Insert into propinas (numVenta, fecha, importe, CodEmpleado, nomempleado) values (1, #01/12/2026#, 1, 7, 'Luis')",
                 "Insert into propinas (numVenta, fecha, importe, CodEmpleado, nomempleado) values (1, #02/01/2026#, 9, 3, 'Ana')",
                 "Insert into cabecera_factura (numero, fechaventa, borrar) values (3, #02/01/2026#, false)",
                 "Insert into detalle_factura (num_factura, indice, codigo, producto, unidades, precio, descuento, recargo, impuesto, tipoImpuesto, menu, ProductoDeMenu, borrar, codCamarero, nombreCamarero, promocion, unidadespromocion) values (3, 1, 5, 'Cafe', 1, 50, 0, 0, 5, 10, false, false, false, 3, 'Ana', 1, 1)")
        ' Sale 1 is added as an invoice here. Tests that also need it as a receipt call Venta
        ' again with "boleta".
        Venta(bd, "factura", "21:05")
        ' Venta leaves terminal unset, and the tips test reads this T1 back in texto18.
        bd.Datos("Update cabecera_factura set terminal = 'T1' where numero = 1")
        Return bd
    End Function

    ''' <summary>Sale 1 on 01/12/2026 in room 1, sale mode 1, as an invoice or a receipt (tipo "boleta").</summary>
    Private Shared Sub Venta(bd As BaseDatos, tipo As String, hora As String)
        ' Room 1 is the Terraza row. Sale mode 1 is shown as "Llevar" in fast-till mode. The hour
        ' becomes the sale time that the tips and promotions reports show.
        bd.Datos($"Insert into cabecera_{tipo} (numero, fechaventa, hora, zona_venta, modoventa, borrar) values (1, #01/12/2026#, #01/12/2026 {hora}:00#, 1, 1, false)")
        ' The column list stops at num_factura's value, so each detail line only appends its own
        ' values, all of them for sale 1.
        Dim linea As String = $"Insert into detalle_{tipo} (num_factura, indice, codigo, producto, unidades, precio, descuento, recargo, impuesto, tipoImpuesto, menu, ProductoDeMenu, codmenu, orden, borrar, codCamarero, nombreCamarero, promocion, unidadespromocion) values (1, "
        ' Precio is the line total; the cafe line is 2 units for 3. At rate 10, precio sums to 3 +
        ' 10 + 2 + 0 = 15 and tax to 0.5 + 1 + 0.25 + 0 = 1.75. The discount line, code -99 at
        ' rate 0, takes 1 off. Ana has the cafe, filete, sopa and discount lines (3 + 2 + 0 - 1 =
        ' 4), and Luis has the menu (10). Cafe carries promotion 1 with 2 units, filete promotion
        ' 3 with 1 unit, and sopa has null.
        bd.Datos(linea & "1, 5, 'Cafe', 2, 3, 0.5, 0.25, 0.5, 10, false, false, null, 0, false, 3, 'Ana', 1, 2)",
                 linea & "2, 40, 'Menu Dia', 1, 10, 0, 0, 1, 10, true, false, 'M1', 0, false, 7, 'Luis', 0, 0)",
                 linea & "3, 41, 'Filete', 1, 2, 0, 0, 0.25, 10, false, true, 'M1', 1, false, 3, 'Ana', 3, 1)",
                 linea & "4, 42, 'Sopa', 1, 0, 0, 0, 0, 10, false, true, 'M1', 1, false, 3, 'Ana', null, null)",
                 linea & "5, -99, 'Descuento', 1, -1, 0, 0, 0, 0, false, false, null, 0, false, 3, 'Ana', 0, 0)")
    End Sub

    ''' <summary>
    ''' _numVentas 10 is the sales minimum that the unsold-products report compares against and
    ''' writes into numerico6. _X_Zona asks the families report to add zone rows.
    ''' </summary>
    Private Shared Function Informe(bd As BaseDatos, Optional idioma As String = "CASTELLANO", Optional xZona As Boolean = False) As Ventas
        Dim v As New Ventas(bd.Ventas, bd.Informes, Desde, Hasta, "Bar Uno", "Calle Mayor 1", idioma, "TPVHOSTELERIA", _X_Zona:=xZona, _numVentas:=10)
        ' The test fails at once if the constructor left continuar False, before any report is
        ' attempted.
        Assert.True(v.continuar)
        Return v
    End Function

    ''' <summary>
    ''' Values come in rowid order, which is the order the report wrote them. Null columns stay as
    ''' DBNull.Value so tests can assert on them.
    ''' </summary>
    Private Shared Function Columna(bd As BaseDatos, nombre As String) As Object()
        Return bd.Filas().Cast(Of DataRow).Select(Function(f) f(nombre)).ToArray()
    End Function

    <Fact>
    Public Sub Reservas_compara_el_dia_como_numero()
        Dim bd = Base()

        Informe(bd).CrearInformeReservas()

        ' Day 12 lies in 5..15 only as a number ('12' < '5' as text).
        Dim filas = bd.Filas()
        ' Luis's booking on January 3 lies before Desde, so only Eva's booking is listed.
        Assert.Equal(1, filas.Count)
        ' The booking date is written day first (12/01/2026), while the heading checked below
        ' shows Desde month first.
        Assert.Equal({"12/01/2026", "Eva", "600", "M3", "4"}, {filas(0)("texto21"), filas(0)("texto8"), filas(0)("texto9"), filas(0)("texto11"), filas(0)("numerico1")}.Select(Function(v) CStr(v)))
        ' fecha4 carries the booking's time of day, taken from hora.
        Assert.Equal("21:30", CDate(filas(0)("fecha4")).ToString("HH:mm"))
        Assert.Equal({"Reservas", "Desde 01/05/2026", "Bar Uno"}, {filas(0)("texto17"), filas(0)("texto14"), filas(0)("texto35")})
        ' fecha1 holds the Desde date itself.
        Assert.Equal(Desde, filas(0)("fecha1"))
    End Sub

    <Fact>
    Public Sub Reservas_de_un_mes_al_siguiente_solo_las_del_intervalo()
        Dim bd = Base()
        ' This booking is for February 1, after the range the test asks for.
        bd.Datos("Insert into reservas (fecha, hora, nombre, telefono, mesa, numcomensales) values (#02/01/2026#, #02/01/2026 20:00:00#, 'Eva', '600', 'M5', 2)")

        ' Hasta here is the 12th itself, so listing Eva's booking on that day shows the upper
        ' bound is inclusive. The range also crosses a year end.
        bd.Listado(#12/28/2025#, #1/12/2026#).CrearInformeReservas()

        ' Luis on 01/03 and Eva on 01/12 are in range; Eva's booking on 02/01 is not.
        Assert.Equal({"03/01/2026", "12/01/2026"}, Columna(bd, "texto21").Cast(Of String).OrderBy(Function(f) f))
    End Sub

    <Fact>
    Public Sub ProductosSinVentas_quita_los_que_llegan_al_minimo_y_anota_las_ventas_del_resto()
        Dim bd = Base()

        Informe(bd).CrearInformeProductosSinVentas()

        ' Cafe sold 6 + 4 = 10 (the minimum) and goes; Vino sold 3 in range (type 2 only).
        Dim filas = bd.Filas()
        ' Sal (code 8), which has no movements at all, is not listed either.
        Assert.Equal(1, filas.Count)
        ' numerico2 is Vino's price of 9, and numerico6 is the minimum of 10 given by _numVentas.
        Assert.Equal({"6", "Vino", "A", "3", "9", "10", "3"}, {filas(0)("texto20"), filas(0)("texto5"), filas(0)("texto6"), filas(0)("numerico1"), filas(0)("numerico2"), filas(0)("numerico6"), filas(0)("numerico3")}.Select(Function(v) CStr(v)))
        ' The title ends in "A " with a trailing space, and the minimum is not part of it.
        Assert.Equal("Productos Con Ventas Menores A ", filas(0)("texto17"))
    End Sub

    <Fact>
    Public Sub ImpuestosRepercutidos_una_fila_por_tipo_sin_lineas_borradas()
        Dim bd = Base()
        ' This is a deleted (borrar true) line of sale 1 at rate 21. No "Impuesto al 21%" row
        ' appears, so deleted lines are left out.
        bd.Datos("Insert into detalle_factura (num_factura, codigo, precio, descuento, recargo, impuesto, tipoImpuesto, borrar) values (1, 6, 9, 0, 0, 1.5, 21, true)")

        Informe(bd).CrearInformeImpuestosRepercutidos()

        ' Sorting by this text puts "Impuesto al 0%" first, because '0' comes before '1'.
        Dim filas = bd.Filas().Cast(Of DataRow).OrderBy(Function(f) CStr(f("texto22"))).ToList()
        Assert.Equal({"Impuesto al 0%", "Impuesto al 10%"}, filas.Select(Function(f) f("texto22")))
        ' Rate 10: precio 15 + recargo 0.25 - descuento 0.5 = 14.75, of which tax 1.75.
        Assert.Equal({13.0, 1.75, 0.5, 14.75}, {filas(1)("numerico2"), filas(1)("numerico3"), filas(1)("numerico4"), filas(1)("doble2")})
        ' The rate 10 base in numerico2 is 14.75 - 1.75 = 13. The rate 0 row holds only the
        ' discount line, with a base of -1 and no tax.
        Assert.Equal({-1.0, 0.0}, {filas(0)("numerico2"), filas(0)("numerico3")})
        Assert.Equal("Impuestos Repercutidos", filas(0)("texto17"))
    End Sub

    <Fact>
    Public Sub VentasPorFamilias_filas_por_producto_menu_y_descuento_y_total_con_todos_los_descuentos()
        Dim bd = Base()
        ' Sale 2, on the same day, holds only a discount of 2, so the report gains a second
        ' discount row and the total drops by 2.
        bd.Datos("Insert into cabecera_factura (numero, fechaventa, borrar) values (2, #01/12/2026#, false)",
                 "Insert into detalle_factura (num_factura, indice, codigo, producto, precio, menu, ProductoDeMenu) values (2, 1, -99, 'Descuento', -2, false, false)")

        Informe(bd).crearInformeVentasPorFamilias()

        Dim filas = bd.Filas()
        ' The rows are cafe, the menu header, its priced item filete, and one row per discount.
        ' Sopa, the free menu item, gets no row.
        Assert.Equal(5, filas.Count)
        Assert.Equal({"Bebidas", "1", "5", "      Cafe"}, {filas(0)("texto21"), filas(0)("texto22"), filas(0)("texto23"), filas(0)("texto5")})
        ' Cafe's amount of 2.75 is precio 3 + recargo 0.25 - descuento 0.5. It sits next to
        ' precio, units, descuento and recargo.
        Assert.Equal({2.75, 3.0, 2.0, 0.5, 0.25}, {filas(0)("numerico2"), filas(0)("numerico10"), filas(0)("numerico3"), filas(0)("numerico5"), filas(0)("numerico6")})
        ' Menu rows carry the menu name in texto21 and its code 40 in texto22, where product rows
        ' carry the family and section code. texto23 is the line's own product code.
        Assert.Equal({"Menu Dia", "40", "40", "10"}, {filas(1)("texto21"), filas(1)("texto22"), filas(1)("texto23"), CStr(filas(1)("numerico2"))})
        Assert.Equal({"Menu Dia", "40", "41", "2"}, {filas(2)("texto21"), filas(2)("texto22"), filas(2)("texto23"), CStr(filas(2)("numerico2"))})
        ' The discount rows hold each discount as a positive amount, 1 and 2.
        Assert.Equal({1.0, 2.0}, {filas(3)("numerico5"), filas(4)("numerico5")})
        ' 2.75 + 10 + 2 less the discounts 1 and 2.
        Assert.Equal({"11.75", "VENTAS X FAMILIAS", "Bar Uno"}, {filas(4)("texto26"), filas(4)("texto17"), filas(4)("texto8")})
    End Sub

    <Fact>
    Public Sub VentasPorFamilias_en_otro_idioma_tambien_guarda_el_total()
        Dim bd = Base()

        ' Assert.All checks that every row repeats the total string. Sale 2 is not in this test's
        ' data.
        Informe(bd, "INGLES").crearInformeVentasPorFamilias()

        ' 2.75 + 10 + 2 less the discount of 1.
        Assert.All(Columna(bd, "texto26"), Sub(total) Assert.Equal("13.75", total))
    End Sub

    <Fact>
    Public Sub VentasPorFamilias_por_zona_usa_el_modo_de_venta_en_caja_rapida_y_el_salon_si_no()
        Dim bd = Base()
        ' Principal.modoCaja is shared state read by the report, which is why the assembly
        ' disables parallel tests.
        Principal.modoCaja = Principal.Fast
        Informe(bd, xZona:=True).crearInformeVentasPorFamilias()
        ' In fast mode the zone comes from sale mode 1. The fourth row, the discount, has no zone.
        Assert.Equal({"Zona: Llevar", "Zona: Llevar", "Zona: Llevar", DBNull.Value}, Columna(bd, "texto35"))

        Principal.modoCaja = Principal.Normal
        Informe(bd, xZona:=True).crearInformeVentasPorFamilias()
        ' There are still four rows after a second run, so each report replaces the informes rows
        ' rather than adding to them. In normal mode the zone is the room name for zona_venta 1.
        Assert.Equal({"Zona: Terraza", "Zona: Terraza", "Zona: Terraza", DBNull.Value}, Columna(bd, "texto35"))
        Assert.Equal({"Zona", "Zona", "Zona"}, Columna(bd, "texto20").Take(3))
    End Sub

    <Fact>
    Public Sub PedidosAProveedor_una_fila_por_linea_de_pedido()
        Dim bd = Base()

        Informe(bd).CrearInformePedidosAProveedor()

        Dim filas = bd.Filas()
        ' Order 2's supplier is marked borrar, so its lines stay but are named "Proveedor
        ' eliminado". Order 3, in February, is left out.
        Assert.Equal({"Makro", "Makro", "Proveedor eliminado"}, Columna(bd, "texto21"))
        ' numerico1 is each line's cost and numerico4 its units.
        Assert.Equal({0.25, 1.0, 0.5}, Columna(bd, "numerico1"))
        Assert.Equal({10.0, 1.0, 2.0}, Columna(bd, "numerico4"))
        Assert.Equal({"Molido", "10", "Bebidas"}, {filas(0)("texto3"), CStr(filas(0)("numerico2")), filas(0)("texto8")})
        ' Product 99 has no productos row, so its line has no description.
        Assert.Equal(DBNull.Value, filas(1)("texto3"))
        ' texto15 shows Hasta month first, like the Desde heading.
        Assert.Equal({"Hasta 01/15/2026", "Calle Mayor 1"}, {filas(2)("texto15"), filas(2)("texto34")})
    End Sub

    <Fact>
    Public Sub EmpleadoDelMes_una_fila_por_empleado_sin_ventas_borradas()
        Dim bd = Base()
        ' Sale 2 is deleted through borrar on its header, so its 500 for Ana must not count.
        bd.Datos("Insert into cabecera_factura (numero, fechaventa, borrar) values (2, #01/12/2026#, true)",
                 "Insert into detalle_factura (num_factura, precio, descuento, recargo, codCamarero, nombreCamarero) values (2, 500, 0, 0, 3, 'Ana')")

        Informe(bd).CrearInformeEmpleadodelMes()

        ' Sorting by name fixes the row order for the checks below.
        Dim filas = bd.Filas().Cast(Of DataRow).OrderBy(Function(f) CStr(f("texto22"))).ToList()
        Assert.Equal({"Ana", "Luis"}, filas.Select(Function(f) f("texto22")))
        ' Ana: precio 3 + 2 + 0 - 1 = 4, recargo 0.25, descuento 0.5 -> 4 - 0.25 + 0.5.
        Assert.Equal({4.25, 0.25, 0.5}, {filas(0)("numerico2"), filas(0)("numerico3"), filas(0)("numerico4")})
        ' Luis's 10 is the menu line he served.
        Assert.Equal(10.0, filas(1)("numerico2"))
        Assert.Equal("Empleado Del Mes", filas(1)("texto17"))
    End Sub

    <Fact>
    Public Sub GastosPorEmpleados_una_fila_por_gasto_de_empleado()
        Dim bd = Base()

        Informe(bd).CrearInformeGastosPorEmpleados()

        Dim filas = bd.Filas()
        ' Employee 9 has no empleados row and the February expense is out of range, which leaves
        ' Pepe's two expenses.
        Assert.Equal({"Hielo", "Pan"}, Columna(bd, "texto16"))
        ' Hielo shows importe_Decimal 12.5 rather than importe 12. Pan, whose importe_Decimal is
        ' 0, shows importe 7.
        Assert.Equal({12.5, 7.0}, Columna(bd, "numerico9"))
        ' texto21 joins the employee's nombre and apellidos.
        Assert.Equal({"2", "Pepe Ruiz", "12/01/2026"}, {filas(0)("texto23"), filas(0)("texto21"), filas(0)("texto5")})
        ' fecha4 is the expense's hora. Pan was inserted without one.
        Assert.Equal(#1/12/2026 6:45:00 PM#, filas(0)("fecha4"))
        Assert.Equal("Gastos", filas(1)("texto17"))
    End Sub

    <Fact>
    Public Sub VentasConPromociones_una_fila_por_linea_con_promocion()
        Dim bd = Base()

        Informe(bd).crearInformeVentasConPromociones()

        Dim filas = bd.Filas()
        ' Filete's promotion 3 has no promociones row, so it is labelled "Descuento x Porcentaje".
        ' Lines with promotion 0 or null (menu, sopa and discount) are not listed.
        Assert.Equal({"2x1", "Descuento x Porcentaje"}, Columna(bd, "texto21"))
        Assert.Equal({"Cafe", "Filete"}, Columna(bd, "texto4"))
        ' numerico3 is unidadespromocion.
        Assert.Equal({2.0, 1.0}, Columna(bd, "numerico3"))
        ' texto3 "F" marks an invoice line, and texto11 puts "Total - " before the promotion name.
        Assert.Equal({"F", "1", "Ana", "Total - 2x1"}, {filas(0)("texto3"), CStr(filas(0)("numerico10")), filas(0)("texto10"), filas(0)("texto11")})
        Assert.Equal("Desde 01/05/2026", filas(1)("texto14"))
    End Sub

    <Fact>
    Public Sub Propinas_una_fila_por_propina_con_la_hora_de_su_venta()
        Dim bd = Base()

        Informe(bd).CrearInformePropinas()

        Dim filas = bd.Filas()
        ' Only the two January tips are listed, both on invoice 1.
        Assert.Equal({"F", "F"}, Columna(bd, "texto3"))
        Assert.Equal({2.5, 1.0}, Columna(bd, "numerico9"))
        ' The hour 21:05 comes from sale 1's header and T1 from its terminal, so each tip is
        ' matched to its sale by numVenta.
        Assert.Equal({"3", "Ana", "12/01/2026", "1", "21:05", "T1"}, {filas(0)("texto23"), filas(0)("texto21"), filas(0)("texto5"), CStr(filas(0)("numerico1")), filas(0)("texto16"), filas(0)("texto18")})
        Assert.Equal("Relacion de Propinas", filas(1)("texto17"))
    End Sub

    <Fact>
    Public Sub ChilePeru_suma_las_boletas()
        Dim bd = Base()
        ' The same sale 1 is added again as a receipt, at 13:15.
        Venta(bd, "boleta", "13:15")
        ' With a 'Chile' ConfiguracionRegional row, the reports also count receipts, as the
        ' doubled rows below show.
        bd.Datos("Insert into ConfiguracionRegional (nombre) values ('Chile')")

        Informe(bd).CrearInformeImpuestosRepercutidos()
        ' Invoice rows come first, then receipt rows, each with one row per rate.
        Assert.Equal({"Impuesto al 0%", "Impuesto al 10%", "Impuesto al 0%", "Impuesto al 10%"}, Columna(bd, "texto22"))
        Assert.Equal({-1.0, 14.75, -1.0, 14.75}, Columna(bd, "doble2"))

        Informe(bd).crearInformeVentasPorFamilias()
        Assert.Equal(8, bd.Filas().Count)
        ' There are 8 rows and a total of 27.5, which is twice the 13.75 of one sale with its
        ' discount of 1.
        Assert.Equal("27.5", bd.Filas()(0)("texto26"))

        ' Each of these reports gives two rows per copy of the sale, and row 2 repeats row 0 for
        ' the receipt.
        For Each crear As Action(Of Ventas) In {Sub(v As Ventas) v.CrearInformeEmpleadodelMes(), Sub(v As Ventas) v.crearInformeVentasConPromociones(), Sub(v As Ventas) v.CrearInformePropinas()}
            ' Rows are cleared before each run so the count covers one report only.
            bd.Informes.GrabacionBD("Delete from informes")
            crear(Informe(bd))
            Dim filas = bd.Filas()
            Assert.Equal(4, filas.Count)
            Assert.Equal(filas(0)("numerico3"), filas(2)("numerico3"))
        Next
        ' Columna now reads the tips report's rows: both tips once for the invoice (F) and once
        ' for the receipt (B).
        Assert.Equal({"F", "F", "B", "B"}, Columna(bd, "texto3"))
    End Sub

    <Fact>
    Public Sub En_otro_idioma_los_titulos_se_traducen()
        Dim bd = Base()
        ' Translations are keyed by the Spanish caption. "Desde" is translated too, for the
        ' heading in texto14.
        Dim titulos As New Dictionary(Of String, String) From {
            {"Reservas", "Bookings"}, {"Productos Sin Ventas", "Unsold products"}, {"Impuestos Repercutidos", "Output tax"},
            {"VENTAS X FAMILIAS", "Sales by family"}, {"Ventas Detalladas por Empleados", "Detailed sales"},
            {"Empleado Del Mes", "Employee of the month"}, {"Gastos", "Expenses"}, {"Relacion de Propinas", "Tips"}, {"Desde", "From"}}
        For Each par In titulos
            ' The values are spliced into the SQL text, and none of them holds a quote.
            bd.Datos($"Insert into traducciones (caption, traduccion) values ('{par.Key}', '{par.Value}')")
        Next
        ' Under INGLES, the unsold-products title is the translation of "Productos Sin Ventas",
        ' not the Spanish title checked earlier. The supplier-orders report takes the caption
        ' translated as "Detailed sales".
        Dim crear As New Dictionary(Of String, Action(Of Ventas)) From {
            {"Bookings", Sub(v) v.CrearInformeReservas()}, {"Unsold products", Sub(v) v.CrearInformeProductosSinVentas()},
            {"Output tax", Sub(v) v.CrearInformeImpuestosRepercutidos()}, {"Sales by family", Sub(v) v.crearInformeVentasPorFamilias()},
            {"Employee of the month", Sub(v) v.CrearInformeEmpleadodelMes()}, {"Expenses", Sub(v) v.CrearInformeGastosPorEmpleados()},
            {"Tips", Sub(v) v.CrearInformePropinas()}, {"Detailed sales", Sub(v) v.CrearInformePedidosAProveedor()}}

        For Each par In crear
            bd.Informes.GrabacionBD("Delete from informes")
            par.Value.Invoke(Informe(bd, "INGLES"))
            ' A report with no rows would pass the inner loop without checking anything, so the
            ' count is checked first.
            Assert.NotEqual(0, bd.Filas().Count)
            For Each fila As DataRow In bd.Filas()
                ' Every row, not just the first, carries the translated title and the From
                ' heading.
                Assert.Equal({par.Key, "From 01/05/2026"}, {fila("texto17"), fila("texto14")})
            Next
        Next

        ' Promotions: the English headings leave the sale time in texto23.
        bd.Informes.GrabacionBD("Delete from informes")
        ' The promotions report also uses the "Detailed sales" title.
        Informe(bd, "INGLES").crearInformeVentasConPromociones()
        Assert.Equal({"Detailed sales", "21:05"}, {bd.Filas()(0)("texto17"), bd.Filas()(0)("texto23")})
    End Sub
End Class
