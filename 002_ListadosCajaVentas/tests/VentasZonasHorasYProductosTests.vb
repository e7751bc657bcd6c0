Imports Listados_Caja_Ventas

''' <summary>Sales by zone (also totalled by product) and by hour, cancellations, cash closings, best-selling products and menu products.</summary>
Public Class VentasZonasHorasYProductosTests
    ''' <summary>
    ''' 5 January 2026, since the literals are month first.
    ''' </summary>
    Private Shared ReadOnly Dia As Date = #1/5/2026#

    ''' <summary>Payment methods, room 1 Terraza, table 7, section 1 Bebidas, menu section 2 and products Cafe (10), Agua (20), Menu dia (50), Sopa (11), Filete (12).</summary>
    Private Shared Function Base() As BaseDatos
        Dim bd As New BaseDatos()
        ' Section 2 is flagged as a menu section and section 1 is not. Product costs (Cafe 0.5,
        ' Menu dia 4) feed the margins, and product prices feed the prices of the best-seller
        ' report.
        bd.Datos("Insert into formapago (codigo, nombre) values (1, 'Efectivo')",
                 "Insert into formapago (codigo, nombre) values (2, 'Tarjeta')",
                 "Insert into salones (codigo, nombre) values (1, 'Terraza')",
                 "Insert into mesas (codigo, NumMesa) values (7, 'M7')",
                 "Insert into seccion (codigo, nombre, NombreCompleto, menu, borrar) values (1, 'Bebidas', 'Bebidas', false, false)",
                 "Insert into seccion (codigo, nombre, NombreCompleto, menu, borrar) values (2, 'Menus', 'Menus del dia', true, false)",
                 "Insert into productos (codigo, nombre, seccion, coste, precio) values (10, 'Cafe', 1, 0.5, 1.5)",
                 "Insert into productos (codigo, nombre, seccion, coste, precio) values (20, 'Agua', 1, 0.25, 1)",
                 "Insert into productos (codigo, nombre, seccion, coste, precio) values (50, 'Menu dia', 2, 4, 12)",
                 "Insert into productos (codigo, nombre, seccion, coste, precio) values (11, 'Sopa', 2, 1, 0)",
                 "Insert into productos (codigo, nombre, seccion, coste, precio) values (12, 'Filete', 2, 2, 0)")
        Return bd
    End Function

    ''' <summary>Sale numero on 01/05/2026 at 10:00 in room 1, no table, paid 10 cash; valores changes columns.</summary>
    Private Shared Sub Venta(bd As BaseDatos, numero As Integer, Optional valores As String = "", Optional tabla As String = "cabecera_factura")
        ' By default a sale is in zone 1, which is room Terraza, with no table and no customer,
        ' payment 1, 10 paid in cash, no tax, discount or surcharge, and closed at 10:00.
        bd.Datos("Insert into " & tabla & " (numero, fecha, fechaventa, hora, hora_inicio, camarero, zona_venta, mesa, modoventa, cliente, pago, total, impuesto, descuento, recargo, efectivo, tarjeta, borrar) " &
                 "values (" & numero & ", #01/05/2026#, #01/05/2026#, #01/05/2026 10:00:00#, #01/05/2026 09:30:00#, 'Ana', 1, 0, 0, 0, 1, 10, 0, 0, 0, 10, 0, false)")
        If valores <> "" Then bd.Datos("Update " & tabla & " set " & valores & " where numero = " & numero)
    End Sub

    ''' <summary>Line indice of sale factura: one unit of a plain product at 10; valores changes columns.</summary>
    Private Shared Sub Linea(bd As BaseDatos, factura As Integer, indice As Integer, codigo As Integer, producto As String, Optional valores As String = "", Optional tabla As String = "detalle_factura")
        ' By default a line is 1 unit at price and unit price 10, with no discount, surcharge or
        ' tax, is neither a menu nor a menu dish, has an empty codmenu and orden 0, and is not
        ' deleted.
        bd.Datos("Insert into " & tabla & " (num_factura, indice, codigo, producto, unidades, precio, precio_unit, descuento, recargo, impuesto, menu, productodemenu, codmenu, orden, borrar) " &
                 "values (" & factura & ", " & indice & ", " & codigo & ", '" & producto & "', 1, 10, 10, 0, 0, 0, false, false, '', 0, false)")
        ' The Update keys on both num_factura and indice, so it changes only this one line.
        If valores <> "" Then bd.Datos("Update " & tabla & " set " & valores & " where num_factura = " & factura & " and indice = " & indice)
    End Sub

    ''' <summary>Menu dia (sale 1 line 1, 12 with a line discount of 1) with Sopa and Filete, then two Cafes for 3.</summary>
    Private Shared Sub VentaConMenu(bd As BaseDatos, Optional cabecera As String = "cabecera_factura", Optional detalle As String = "detalle_factura")
        ' The sale carries a header discount of 2 and a surcharge of 0.5, which the zone report
        ' gives to the menu dishes.
        Venta(bd, 1, "descuento = 2, recargo = 0.5", cabecera)
        Linea(bd, 1, 1, 50, "Menu dia", "menu = true, codmenu = '2', precio = 12, precio_unit = 12, descuento = 1", detalle)
        Linea(bd, 1, 2, 11, "Sopa", "productodemenu = true, codmenu = '2', orden = 1, precio = 0", detalle)
        ' Filete is priced 2 inside the menu, although its product price is 0.
        Linea(bd, 1, 3, 12, "Filete", "productodemenu = true, codmenu = '2', orden = 2, precio = 2", detalle)
        ' Two Cafes at 1.5 each come to 3, with a line discount of 0.5.
        Linea(bd, 1, 4, 10, "Cafe", "unidades = 2, precio = 3, precio_unit = 1.5, descuento = 0.5", detalle)
    End Sub

    Private Shared Function Chile(bd As BaseDatos) As BaseDatos
        ' This cl row is what makes the reports add cabecera_boleta and detalle_boleta.
        bd.Datos("Insert into ConfiguracionRegional (bandera, nombre) values ('cl', 'Chile')")
        Return bd
    End Function

    Private Shared Function Columna(filas As DataRowCollection, nombre As String) As Object()
        ' Values come back in row order, so the array assertions also check the order in which the
        ' report wrote the rows.
        Return filas.Cast(Of DataRow).Select(Function(f) f(nombre)).ToArray()
    End Function

    <Fact>
    Public Sub ZonasTotalizadoXProducto_menu_con_sus_platos_y_producto_siguiente()
        Dim bd = Base()
        VentaConMenu(bd)

        bd.Listado(Dia, Dia).crearInformeVentasPorZonasTotalizadoXProducto()

        Dim filas = bd.Filas()
        ' The menu and its dishes are grouped under the menu's name and code 50 in texto21 and
        ' texto22. The plain Cafe falls under its section, Bebidas (1), and texto23 keeps each
        ' line's own product code.
        Assert.Equal({"Menu dia", "Menu dia", "Menu dia", "Bebidas"}, Columna(filas, "texto21"))
        Assert.Equal({"50", "50", "50", "1"}, Columna(filas, "texto22"))
        Assert.Equal({"50", "11", "12", "10"}, Columna(filas, "texto23"))
        ' Amounts: the menu is 12 - 1 = 11, Sopa 0, Filete 2, and Cafe 3 - 0.5 = 2.5.
        Assert.Equal({11.0, 0.0, 2.0, 2.5}, Columna(filas, "numerico2"))
        ' Menu and product lines carry their own discount, menu dishes the sale's.
        Assert.Equal({1.0, 2.0, 2.0, 0.5}, Columna(filas, "numerico5"))
        ' The sale's surcharge of 0.5 goes to the dishes only. Margins: the menu is 12 - 1 - cost
        ' 4 = 7, and Cafe is 3 - 0.5 - 2 × 0.5 = 1.5.
        Assert.Equal({0.0, 0.5, 0.5, 0.0}, Columna(filas, "numerico6"))
        ' Margin: line price plus the line's surcharge less the line's discount, less cost.
        Assert.Equal({7.0, 1.5}, {filas(0)("numerico15"), filas(3)("numerico15")})
        Assert.Equal("Zona: Terraza", filas(3)("texto35"))
        ' numerico22 is 1 here, matching zona_venta 1. In Fast mode the next test finds the
        ' modoventa there instead.
        Assert.Equal(1.0, filas(3)("numerico22"))
        Assert.Equal({"Bar Uno", "Ventas X Zonas Totalizado Por Productos", "Desde 01/05/2026"}, {filas(3)("texto8"), filas(3)("texto17"), filas(3)("texto14")})
    End Sub

    <Fact>
    Public Sub ZonasTotalizadoXProducto_caja_rapida_y_boletas_en_Chile()
        Dim bd = Chile(Base())
        ' modoCaja is shared state left set to Fast. Both sales are in zone 1, yet modoventa 4
        ' heads its row as Terraza and modoventa 1 as Llevar, and numerico22 holds 4 and 1.
        Principal.modoCaja = Principal.Fast
        Venta(bd, 1, "modoventa = 4")
        Linea(bd, 1, 1, 10, "Cafe")
        Venta(bd, 5, "modoventa = 1", "cabecera_boleta")
        Linea(bd, 5, 1, 20, "Agua", "", "detalle_boleta")

        bd.Listado(Dia, Dia).crearInformeVentasPorZonasTotalizadoXProducto()

        Dim filas = bd.Filas()
        Assert.Equal({"10", "20"}, Columna(filas, "texto23"))
        Assert.Equal({"Zona: Terraza", "Zona: Llevar"}, Columna(filas, "texto35"))
        Assert.Equal({4.0, 1.0}, Columna(filas, "numerico22"))
    End Sub

    <Fact>
    Public Sub ZonasTotalizadoXProducto_menu_de_boleta_con_sus_platos_y_producto_siguiente()
        Dim bd = Chile(Base())
        ' The same menu stored as a boleta must give the same line order and the same margins, 7
        ' and 1.5.
        VentaConMenu(bd, "cabecera_boleta", "detalle_boleta")

        bd.Listado(Dia, Dia).crearInformeVentasPorZonasTotalizadoXProducto()

        Dim filas = bd.Filas()
        Assert.Equal({"50", "11", "12", "10"}, Columna(filas, "texto23"))
        Assert.Equal({7.0, 1.5}, {filas(0)("numerico15"), filas(3)("numerico15")})
    End Sub

    <Fact>
    Public Sub VentasPorZonas_venta_mixta_da_fila_de_efectivo_y_de_tarjeta()
        Dim bd = Base()
        ' Sale 1, at table 7 with 2.1 tax, gives one cash row labelled F.
        Venta(bd, 1, "mesa = 7, total = 12.1, impuesto = 2.1, efectivo = 12.1")
        ' Zone 0 is a partial charge (Cobro Parcial / CobroP). Its 10 cash and 20 card become two
        ' rows, and both carry the sale total of 30 in doble1.
        Venta(bd, 2, "zona_venta = 0, total = 30, efectivo = 10, tarjeta = 20")
        ' The deleted sale produces no row.
        Venta(bd, 3, "borrar = true")
        bd.Datos("Insert into gastos (fecha, importe_decimal) values (#01/05/2026#, 4.5)")

        bd.Listado(Dia, Dia).crearInformeVentasPorZonas()

        Dim filas = bd.Filas()
        Assert.Equal({"Efectivo", "Efectivo", "Tarjeta/Mixto"}, Columna(filas, "texto4"))
        Assert.Equal({12.1, 10.0, 20.0}, Columna(filas, "numerico2"))
        Assert.Equal({12.1, 30.0, 30.0}, Columna(filas, "doble1"))
        Assert.Equal({"Terraza", "Cobro Parcial", "Cobro Parcial"}, Columna(filas, "texto21"))
        Assert.Equal({"M7", "CobroP", "CobroP"}, Columna(filas, "texto11"))
        Assert.Equal({"Ana", "Ana", "Ana"}, Columna(filas, "texto23"))
        Assert.Equal({"F", "2.1", "4.5"}, {filas(0)("texto3"), CStr(filas(0)("numerico1")), CStr(filas(2)("numerico5"))})
        Assert.Equal({"Bar Uno", "Ventas x Zonas Formato General"}, {filas(2)("texto35"), filas(2)("texto17")})
        Assert.Equal(Dia, filas(2)("fecha1"))
    End Sub

    <Fact>
    Public Sub VentasPorZonas_caja_rapida_suma_por_modo_en_los_informes_y_anade_boletas()
        Dim bd = Chile(Base())
        Principal.modoCaja = Principal.Fast
        ' In Fast mode both modoventa 2 sales show as Recogida. The summary text adds factura and
        ' boleta, 8 + 3 = 11.00, while the other modes read 0.00.
        Venta(bd, 1, "modoventa = 2, total = 8, efectivo = 8")
        Venta(bd, 5, "modoventa = 2, total = 3, efectivo = 3", "cabecera_boleta")

        bd.Listado(Dia, Dia).crearInformeVentasPorZonas()

        Dim filas = bd.Filas()
        Assert.Equal({"F", "B"}, Columna(filas, "texto3"))
        Assert.Equal({"Recogida", "Recogida"}, Columna(filas, "texto11"))
        Assert.Equal("Recogidas en local              11.00", filas(1)("texto33"))
        Assert.Equal({"Consumidos en Local      0.00", "Con Atencion en mesa                0.00"}, {filas(1)("texto35"), filas(1)("texto31")})
    End Sub

    <Fact>
    Public Sub VentasPorHoras_franja_de_la_hora_de_cierre_y_venta_mixta_en_dos_filas()
        Dim bd = Base()
        ' The hour band comes from hora, the closing time: 09:40 falls in 09-10 and 13:05 in
        ' 13-14, although both sales opened at 09:30.
        Venta(bd, 1, "hora = #01/05/2026 09:40:00#, mesa = 7, total = 12.5, impuesto = 2.5, efectivo = 12.5")
        ' With pago 2, the card row is labelled Tarjeta, and numerico9 repeats the total of 30 on
        ' both rows.
        Venta(bd, 2, "hora = #01/05/2026 13:05:00#, total = 30, impuesto = 5, efectivo = 10, tarjeta = 20, pago = 2")

        bd.Listado(Dia, Dia).crearInformeVentasPorHoras()

        Dim filas = bd.Filas()
        ' The band text has a space after the first colon, exactly as asserted.
        Assert.Equal({"09: 00 - 10:00", "13: 00 - 14:00", "13: 00 - 14:00"}, Columna(filas, "texto21"))
        Assert.Equal({"Efectivo", "Efectivo", "Tarjeta"}, Columna(filas, "texto4"))
        Assert.Equal({10.0, 10.0, 20.0}, Columna(filas, "numerico2"))
        Assert.Equal({12.5, 30.0, 30.0}, Columna(filas, "numerico9"))
        Assert.Equal({"M7", "Barra", "Barra"}, Columna(filas, "texto11"))
        Assert.Equal({"VENTAS POR HORAS", "Total Gastos"}, {filas(2)("texto17"), filas(2)("texto16")})
    End Sub

    <Fact>
    Public Sub VentasPorHoras_caja_rapida_muestra_el_modo_y_anade_boletas()
        Dim bd = Chile(Base())
        Principal.modoCaja = Principal.Fast
        ' modoventa 3 prints as A Domicilio and 1 as Llevar, and the boleta row comes second,
        ' marked B.
        Venta(bd, 1, "modoventa = 3")
        Venta(bd, 5, "modoventa = 1", "cabecera_boleta")

        bd.Listado(Dia, Dia).crearInformeVentasPorHoras()

        Dim filas = bd.Filas()
        Assert.Equal({"F", "B"}, Columna(filas, "texto3"))
        Assert.Equal({"A Domicilio", "Llevar"}, Columna(filas, "texto11"))
    End Sub

    <Fact>
    Public Sub VentasPorHoras_venta_sin_impuesto_guarda_neto_y_camarero()
        Dim bd = Base()
        ' A null tax leaves the net equal to the total of 10.
        Venta(bd, 1, "impuesto = null")

        bd.Listado(Dia, Dia).crearInformeVentasPorHoras()

        Dim fila = bd.Filas()(0)
        Assert.Equal({"10", "Ana"}, {CStr(fila("numerico2")), fila("texto23")})
    End Sub

    ''' <summary>Ticket 8 (table 7) with a cancelled Cafe, a kitchen line of ticket 4 removed after charging, an Agua removed from open sale 10, and two discount lines on sale 6.</summary>
    Private Shared Sub Anulaciones(bd As BaseDatos)
        ' The assertions match these lines as follows: ticket 8, which has a header and table 7,
        ' is a total cancellation. Ticket 9's line, with num_facturaorigen 4 and servido true, was
        ' sent to the kitchen and removed. Sale 10, with no header and servido false, is a partial
        ' cancellation of an unpaid sale.
        bd.Datos("Insert into cabecera_factura_anulaciones (numero, fecha, camarero, mesa, total, borrar) values (8, #01/05/2026#, 'Ana', 7, 6, false)",
                 "Insert into detalle_factura_anulaciones (num_factura, producto, unidades, precio, impuesto, servido, FechaAnulacion, nombreCamarero) values (8, 'Cafe', 2, 3, 0.5, false, #01/05/2026#, 'Ana')",
                 "Insert into detalle_factura_anulaciones (num_factura, num_facturaorigen, producto, unidades, precio, impuesto, servido, FechaAnulacion, nombreCamarero) values (9, 4, 'Sopa', 1, 2, 0, true, #01/05/2026#, 'Luis')",
                 "Insert into detalle_factura_anulaciones (num_factura, producto, unidades, precio, impuesto, servido, FechaAnulacion, nombreCamarero) values (10, 'Agua', 1, 1, 0, false, #01/05/2026#, 'Luis')")
        Venta(bd, 6)
        ' On sale 6, the Cafe line's descuento of 1.5 and the -99 line (price -5, tax -1) each
        ' give a discount row.
        Linea(bd, 6, 1, 10, "Cafe", "descuento = 1.5")
        Linea(bd, 6, 2, -99, "Dto", "precio = -5, impuesto = -1")
    End Sub

    <Fact>
    Public Sub AnulacionesDelDia_lineas_anuladas_y_descuentos()
        Dim bd = Base()
        Anulaciones(bd)

        bd.Listado(Dia, Dia).crearInformeAnulacionesDelDia()

        Dim filas = bd.Filas().Cast(Of DataRow).ToList()
        Dim total = filas.Single(Function(f) f("texto9") = "Anulación Total de un ticket de venta")
        Assert.Equal({"Ana", "M7", "Cafe", "8"}, {total("texto21"), total("texto11"), total("texto8"), CStr(total("numerico10"))})
        ' Cafe: price 3, tax 0.5, net 3 - 0.5 = 2.5, and 2 units.
        Assert.Equal({3.0, 0.5, 2.5, 2.0}, {total("doble1"), total("numerico1"), total("numerico2"), total("numerico20")})
        Dim parcial = filas.Single(Function(f) f("texto9") = "Anulación Parcial de una venta (Sin cobrar)")
        ' Partial cancellations carry the sale number 10 in numerico11, while the kitchen
        ' cancellation carries the origin ticket 4 in numerico10.
        Assert.Equal({"Agua", "10"}, {parcial("texto8"), CStr(parcial("numerico11"))})
        Dim cocina = filas.Single(Function(f) f("texto9") = "Producto enviado a cocina y eliminado")
        Assert.Equal({"Sopa", "4"}, {cocina("texto8"), CStr(cocina("numerico10"))})
        ' Discount rows are sorted by amount because their order is not fixed. The -99 line shows
        ' as 5, with tax 1 and net 4, the signs dropped.
        Dim descuentos = filas.Where(Function(f) f("texto9") = "Descuento realizado a una venta").OrderBy(Function(f) f("doble1")).ToList()
        Assert.Equal({1.5, 5.0}, descuentos.Select(Function(f) f("doble1")))
        Assert.Equal({1.0, 4.0}, {descuentos(1)("numerico1"), descuentos(1)("numerico2")})
        Assert.Equal("Modificacion/Eliminacion y Descuentos Realizados en Ventas", filas(0)("texto17"))
    End Sub

    <Fact>
    Public Sub AnulacionesDelDia_en_formato_ticket_pone_codigos()
        Dim bd = Base()
        Anulaciones(bd)
        Dim informe As New Ventas(bd.Ventas, bd.Informes, Dia, Dia, "Bar Uno", "Calle Mayor 1", "CASTELLANO", "TPVHOSTELERIA", _formatoTicket:=True)

        informe.crearInformeAnulacionesDelDia()

        ' In ticket format, texto9 holds one-letter codes instead of the descriptions: the four
        ' kinds give four distinct codes.
        Assert.Equal({"C", "D", "P", "T"}, Columna(bd.Filas(), "texto9").Cast(Of String).Distinct().OrderBy(Function(c) c))
    End Sub

    <Fact>
    Public Sub CierresCaja_diferencia_de_recuento_y_tarjeta_con_la_caja()
        Dim bd = Base()
        ' One closing on 13 January: a count of 500, 200 by card and 650 in the till.
        bd.Datos("Insert into cierre_caja (fecha, hora, nom_empleado, recuento, caja, tarjeta) values (#01/13/2026#, #01/13/2026 22:15:00#, 'Ana', 500, 650, 200)")

        bd.Listado(#1/13/2026#, #1/13/2026#).CierresCajaFormatoTicket()

        Dim fila = bd.Filas().Cast(Of DataRow).Single()
        Assert.Equal(#1/13/2026#, fila("fecha1"))
        Assert.Equal("22:15", CDate(fila("fecha2")).ToString("HH:mm"))
        ' The till is stored negated as -650, and the difference 500 + 200 - 650 = 50 goes in
        ' doble1.
        Assert.Equal({500.0, 200.0, -650.0, 50.0}, {fila("numerico1"), fila("numerico2"), fila("numerico3"), fila("doble1")})
        ' The heading prints 01/13/2026, which confirms the month-first date format.
        Assert.Equal({"Ana", "Bar Uno", "Desde 01/13/2026"}, {fila("texto3"), fila("texto35"), fila("texto14")})
    End Sub

    <Fact>
    Public Sub ProductosMasVendidos_suma_las_lineas_de_cada_producto_y_de_cada_menu()
        Dim bd = Base()
        VentaConMenu(bd)
        ' Sale 2 adds a Cafe at 1.5, an Agua at 1, a second Agua at price 0 and a Menu dia at 12.
        ' Sopa and Filete in sale 1 are menu dishes and get no row of their own.
        Venta(bd, 2)
        Linea(bd, 2, 1, 10, "Cafe", "precio = 1.5, precio_unit = 1.5")
        Linea(bd, 2, 2, 20, "Agua", "precio = 1, precio_unit = 1")
        Linea(bd, 2, 3, 20, "Agua", "precio = 0")
        Linea(bd, 2, 4, 50, "Menu dia", "menu = true, precio = 12")

        bd.Listado(Dia, Dia).CrearInformeProductosMasVendidos()

        Dim filas = bd.Filas()
        Assert.Equal({"Productos", "Productos", "Menus"}, Columna(filas, "texto21"))
        Assert.Equal({"Cafe", "Agua", "Menu dia"}, Columna(filas, "texto5"))
        ' Cafe is 2 + 1 = 3 units for 3 + 1.5 = 4.5. Agua counts 1 unit for 1, so the zero-price
        ' line adds nothing. Menu dia is 1 + 1 = 2 units for 12 + 12 = 24. Products come before
        ' menus.
        Assert.Equal({3.0, 1.0, 2.0}, Columna(filas, "numerico3"))
        Assert.Equal({4.5, 1.0, 24.0}, Columna(filas, "numerico10"))
        ' For Cafe, 0.5 is both its cost and its line discount, and 1.5 is its product price.
        Assert.Equal({0.5, 0.5, 1.5}, {filas(0)("numerico5"), filas(0)("numerico1"), filas(0)("numerico2")})
        Assert.Equal({"Los 100 Productos Mas Vendidos", "Calle Mayor 1"}, {filas(2)("texto17"), filas(2)("texto34")})
    End Sub

    <Fact>
    Public Sub ProductosMasVendidos_en_Chile_anade_las_boletas_aparte()
        Dim bd = Chile(Base())
        Venta(bd, 1)
        Linea(bd, 1, 1, 10, "Cafe", "unidades = 2")
        Venta(bd, 5, "", "cabecera_boleta")
        ' Factura and boleta lines are not merged: the factura row has 2 Cafes and the boleta row
        ' has 1.
        Linea(bd, 5, 1, 10, "Cafe", "", "detalle_boleta")

        bd.Listado(Dia, Dia).CrearInformeProductosMasVendidos()

        Dim filas = bd.Filas()
        Assert.Equal({"Cafe", "Cafe"}, Columna(filas, "texto5"))
        Assert.Equal({2.0, 1.0}, Columna(filas, "numerico3"))
    End Sub

    <Fact>
    Public Sub ProductosMasVendidos_en_Chile_cada_menu_con_su_precio_y_las_boletas_sin_arrastre()
        Dim bd = Chile(Base())
        bd.Datos("Insert into productos (codigo, nombre, seccion, coste, precio) values (51, 'Menu noche', 2, 6, 18)")
        ' The loop writes sale number 1 into both header tables, each with 3 Menu dia and 2 Menu
        ' noche, and only the boleta also gets a Cafe.
        For Each tabla In {"factura", "boleta"}
            Venta(bd, 1, "", "cabecera_" & tabla)
            Linea(bd, 1, 1, 50, "Menu dia", "menu = true, unidades = 3", "detalle_" & tabla)
            Linea(bd, 1, 2, 51, "Menu noche", "menu = true, unidades = 2", "detalle_" & tabla)
        Next
        Linea(bd, 1, 3, 10, "Cafe", "", "detalle_boleta")

        bd.Listado(Dia, Dia).CrearInformeProductosMasVendidos()

        Dim filas = bd.Filas()
        Assert.Equal({"Menu dia", "Menu noche", "Cafe", "Menu dia", "Menu noche"}, Columna(filas, "texto5"))
        Assert.Equal({3.0, 2.0, 1.0, 3.0, 2.0}, Columna(filas, "numerico3"))
        ' Prices come from productos (12, 18, 1.5), not from the lines' precio of 10. The boleta
        ' rows repeat the same figures instead of adding to the factura's.
        Assert.Equal({12.0, 18.0, 1.5, 12.0, 18.0}, Columna(filas, "numerico2"))
    End Sub

    <Fact>
    Public Sub ProductosMasVendidos_mas_de_200_productos_no_pierde_los_de_codigo_alto()
        Dim bd = Base()
        Venta(bd, 1)
        ' One insert-select of 201 union all rows adds plain products with codes 1001 to 1201, one
        ' unit each.
        bd.Datos("Insert into detalle_factura (num_factura, indice, codigo, producto, unidades, precio, precio_unit, descuento, recargo, menu, productodemenu, borrar) " &
                 String.Join(" union all ", Enumerable.Range(1001, 201).Select(Function(c) "select 1, " & c & ", " & c & ", 'P', 1, 10, 10, 0, 0, false, false, false")))
        ' Estrella, code 2000, sells the most, yet it still comes out as row 201, the last of all
        ' 202 rows.
        Linea(bd, 1, 202, 2000, "Estrella", "unidades = 9")

        bd.Listado(Dia, Dia).CrearInformeProductosMasVendidos()

        Dim filas = bd.Filas()
        Assert.Equal(202, filas.Count)
        Assert.Equal({"Estrella", 9.0}, {filas(201)("texto5"), filas(201)("numerico3")})
    End Sub

    <Fact>
    Public Sub VentasProductosMenu_menu_vendido_una_vez_lista_sus_platos()
        Dim bd = Base()
        VentaConMenu(bd)

        bd.Listado(Dia, Dia).crearInformeVentasProductosMenu()

        Dim filas = bd.Filas()
        ' Dishes are indented with six spaces under their menu.
        Assert.Equal({"Menu dia", "      Sopa", "      Filete"}, Columna(filas, "texto5"))
        Assert.Equal({"Menus", "Menus", "Menus"}, Columna(filas, "texto21"))
        Assert.Equal({1.0, 1.0, 1.0}, Columna(filas, "numerico3"))
        ' The menu line priced 12 shows 10, with its line discount of 1 in numerico5, while the
        ' dishes keep their line prices of 0 and 2.
        Assert.Equal({10.0, 0.0, 2.0}, Columna(filas, "numerico4"))
        Assert.Equal({0.0, 2.0}, Columna(filas, "numerico2").Skip(1))
        Assert.Equal({1.0, 0.0, 0.0}, Columna(filas, "numerico5"))
        Assert.Equal("Consumo Platos De Menu", filas(0)("texto17"))
    End Sub

    <Fact>
    Public Sub VentasProductosMenu_dos_menus_en_la_seccion_y_descuento_de_cabecera_en_cada_linea()
        Dim bd = Base()
        ' The header discount of 1 is taken off each menu line: Menu dia is 2 × (10 - 1) = 18 and
        ' Menu noche is 10 - 1 = 9. Code 51 has no productos row in this base, yet it is still
        ' listed.
        Venta(bd, 1, "descuento = 1")
        Linea(bd, 1, 1, 50, "Menu dia", "menu = true, codmenu = '2'")
        Linea(bd, 1, 2, 50, "Menu dia", "menu = true, codmenu = '2'")
        Linea(bd, 1, 3, 51, "Menu noche", "menu = true, codmenu = '2'")

        bd.Listado(Dia, Dia).crearInformeVentasProductosMenu()

        Dim filas = bd.Filas()
        Assert.Equal({"Menu dia", "Menu noche"}, Columna(filas, "texto5"))
        Assert.Equal({"Menus", "Menus"}, Columna(filas, "texto21"))
        Assert.Equal({18.0, 9.0}, Columna(filas, "numerico4"))
    End Sub

    <Theory>
    <InlineData("crearInformeVentasPorZonasTotalizadoXProducto")>
    <InlineData("crearInformeVentasPorZonas")>
    <InlineData("crearInformeVentasPorHoras")>
    <InlineData("crearInformeAnulacionesDelDia")>
    <InlineData("CierresCajaFormatoTicket")>
    <InlineData("CrearInformeProductosMasVendidos")>
    <InlineData("crearInformeVentasProductosMenu")>
    Public Sub En_otro_idioma_las_fechas_llevan_la_traduccion(metodo As String)
        Dim bd = Base()
        ' The menu sale, the cancellations and a cash closing give each of the seven reports at
        ' least one row, and only Desde is translated.
        VentaConMenu(bd)
        Anulaciones(bd)
        bd.Datos("Insert into cierre_caja (fecha, hora, nom_empleado, recuento, caja, tarjeta) values (#01/05/2026#, #01/05/2026 22:15:00#, 'Ana', 0, 0, 0)",
                 "Insert into traducciones (identificador, caption, traduccion) values (1, 'Desde', 'From')")

        CallByName(bd.Listado(Dia, Dia, "INGLES"), metodo, CallType.Method)

        Dim filas = bd.Filas()
        Assert.NotEmpty(filas)
        ' Every row, not just the first, must carry the translated start date.
        Assert.All(filas.Cast(Of DataRow), Sub(f) Assert.Equal("From 01/05/2026", f("texto14")))
    End Sub
End Class
