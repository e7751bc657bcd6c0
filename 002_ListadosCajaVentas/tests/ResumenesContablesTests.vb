Imports Listados_Caja_Ventas

''' <summary>The accounting summaries (plain and totalled), kitchen and bar orders, sales by product and employee, and the Dominican Republic sales summary.</summary>
Public Class ResumenesContablesTests
    ''' <summary>
    ''' Each report runs for this single day, as both the start and the end of the range.
    ''' </summary>
    Private Shared ReadOnly Dia As Date = #1/13/2026#

    ''' <summary>
    ''' Client 5 supplies the joined name 'Eva Ruiz' and the cif 'B123' that the reports copy into
    ''' texto2 and texto30.
    ''' </summary>
    Private Const Cliente As String = "Insert into clientes (codigo, nombre, apellidos, cif, telefono, movil, poblacion) values (5, 'Eva', 'Ruiz', 'B123', '911', '600', 'Madrid')"
    ''' <summary>
    ''' Payment code 2 resolves to 'Tarjeta'. Code 1, used by some invoices below, has no formapago
    ''' row.
    ''' </summary>
    Private Const Pagos As String = "Insert into formapago (codigo, nombre) values (2, 'Tarjeta')"
    ''' <summary>
    ''' Product 20 costs 2 per unit. Product 21 has no productos row, so its lines add no cost.
    ''' </summary>
    Private Const Costes As String = "Insert into productos (codigo, coste) values (20, 2)"

    <Fact>
    Public Sub PedidosCocinaBarra_cruza_pedidos_con_ventas_y_guarda_los_totales_en_todas_las_filas()
        Dim bd As New BaseDatos()
        ' The data holds two paid invoices, one still-open order (11, in cabecera_factura_temp)
        ' and one cancelled order (12). Order 10 links to invoice 1. Orders 11 and 12 have no
        ' invoice number, and invoice 2 has no kitchen order.
        bd.Datos("Insert into cabecera_factura (numero, fechaventa, hora, camarero, total, borrar) values (1, #01/13/2026#, #01/13/2026 13:00:00#, 'Ana', 12, false)",
                 "Insert into cabecera_factura (numero, fechaventa, hora, camarero, total, borrar) values (2, #01/13/2026#, #01/13/2026 14:00:00#, 'Luis', 20, false)",
                 "Insert into cabecera_factura_temp (numero, camarero, hora, total) values (11, 'Luis', #01/13/2026 15:00:00#, 5)",
                 "Insert into cabecera_factura_anulaciones (numero, camarero, hora, total) values (12, 'Ana', #01/13/2026 16:00:00#, 3)",
                 "Insert into cocifac (numVenta, numFactura, fecha) values (10, 1, #01/13/2026#)",
                 "Insert into cocifac (numVenta, fecha) values (11, #01/13/2026#)",
                 "Insert into cocifac (numVenta, fecha) values (12, #01/13/2026#)")

        bd.Listado(Dia, Dia).CrearInformePedidosCocinaBarra()

        Dim filas = bd.Filas()
        ' Four rows result: order 10 with invoice 1, open order 11, cancelled order 12, and
        ' invoice 2, which is listed last because no kitchen order matches it.
        Assert.Equal(4, filas.Count)
        Assert.Equal({"Ana", "Luis", "Ana", "Luis"}, filas.Cast(Of DataRow).Select(Function(f) f("texto21")))
        ' A linked paid invoice reads 'Cobrada' and an open order 'Abierta'. The cancelled order
        ' leaves texto9 empty. An invoice without a kitchen order reads 'Cobrado'.
        Assert.Equal({"Cobrada", "Abierta", "", "Cobrado"}, filas.Cast(Of DataRow).Select(Function(f) f("texto9")))
        ' doble1 takes each row's total from the table it came from: 12 and 20 from
        ' cabecera_factura, 5 from the temp table and 3 from the cancellation table.
        Assert.Equal({12.0, 5.0, 3.0, 20.0}, filas.Cast(Of DataRow).Select(Function(f) f("doble1")))
        Assert.Equal("Eliminada", filas(2)("texto10"))
        Assert.Equal(1.0, filas(0)("numerico11"))
        Assert.Equal(2.0, filas(3)("numerico11"))
        ' For the unmatched invoice, fecha4 carries the invoice's own hour, 14:00.
        Assert.Equal(#1/13/2026 2:00:00 PM#, filas(3)("fecha4"))
        For Each fila As DataRow In filas
            ' Every row repeats the grand totals: open 5, cancelled 3 and paid 12 + 20 = 32.
            Assert.Equal({5.0, 3.0, 32.0}, {fila("numerico18"), fila("numerico19"), fila("numerico20")})
            Assert.Equal("Relacion de Pedidos Cocina / Barra contra Ventas Cobradas", fila("texto17"))
            ' texto35 carries the business name 'Bar Uno'.
            Assert.Equal("Bar Uno", fila("texto35"))
        Next
    End Sub

    <Fact>
    Public Sub ResumenContable_una_fila_por_linea_con_coste_y_gastos()
        Dim bd As New BaseDatos()
        bd.Datos(Cliente, Pagos, Costes,
                 "Insert into cabecera_factura (numero, fechaventa, pago, cliente) values (1, #01/13/2026#, 2, 5)",
                 "Insert into detalle_factura (num_factura, codigo, producto, unidades, precio, impuesto, recargo, descuento, nombreCamarero) values (1, 20, 'Cafe', 3, 12.5, 2.5, 0, 1, 'Ana')",
                 "Insert into detalle_factura (num_factura, codigo, producto, unidades, precio, impuesto, recargo, descuento, nombreCamarero) values (1, 21, 'Agua', 0, 2, 0, 0.5, 0, 'Ana')",
                 "Insert into gastos (fecha, importe_decimal) values (#01/13/2026#, 4.5)")

        bd.Listado(Dia, Dia).CrearInformeResumenContable()

        Dim filas = bd.Filas()
        ' One row is produced per detail line, including the line with zero units.
        Assert.Equal(2, filas.Count)
        Assert.Equal({"Cafe", "Eva Ruiz", "B123", "Tarjeta", "Ana"}, {filas(0)("texto3"), filas(0)("texto2"), filas(0)("texto30"), filas(0)("texto4"), filas(0)("texto7")})
        ' Trace for 'Cafe': doble1 = precio 12.5 + recargo 0 − descuento 1 = 11.5, and numerico2 =
        ' 11.5 − tax 2.5 = 9. numerico8 holds the 3 units.
        Assert.Equal({9.0, 3.0, 11.5, 2.5, 1.0}, {filas(0)("numerico2"), filas(0)("numerico8"), filas(0)("doble1"), filas(0)("numerico3"), filas(0)("numerico4")})
        Assert.Equal(Dia, filas(0)("fecha3"))
        ' For 'Agua': doble1 = 2 + recargo 0.5 − 0 = 2.5, with 0 units.
        Assert.Equal({2.5, 0.0}, {filas(1)("doble1"), filas(1)("numerico8")})
        For Each fila As DataRow In filas
            ' The cost is 3 units × 2 = 6, and 'Agua' adds nothing because it has no product row.
            ' The expense 4.5 is the day's gastos. Both repeat on every row.
            Assert.Equal({6.0, 4.5}, {fila("numerico9"), fila("numerico16")})
            ' Sales with tax 11.5 + 2.5, without tax 9 + 2.5, discounts 1.
            Assert.Equal({14.0, 11.5, 1.0}, {fila("numerico13"), fila("numerico14"), fila("numerico17")})
            ' fecha1 is the start of the requested range, while fecha3 above is the invoice's sale
            ' date.
            Assert.Equal(Dia, fila("fecha1"))
        Next
    End Sub

    <Fact>
    Public Sub VentasXProductosEmpleados_solo_las_lineas_del_empleado_elegido()
        Dim bd As New BaseDatos()
        bd.Datos(Pagos, Costes,
                 "Insert into cabecera_factura (numero, fechaventa, pago, codigo_camarero) values (1, #01/13/2026#, 2, 1)",
                 "Insert into cabecera_factura (numero, fechaventa, pago, codigo_camarero) values (2, #01/13/2026#, 2, 2)",
                 "Insert into detalle_factura (num_factura, codigo, producto, unidades, precio, impuesto, recargo, descuento, nombreCamarero) values (1, 20, 'Cafe', 4, 12.5, 2.5, 1, 0.5, 'Ana')",
                 "Insert into detalle_factura (num_factura, codigo, producto, unidades, precio, impuesto, recargo, descuento, nombreCamarero) values (2, 20, 'Cafe', 1, 5, 0, 0, 0, 'Luis')",
                 "Insert into gastos (fecha, importe_decimal) values (#01/13/2026#, 4.5)")

        ' The trailing 1 matches codigo_camarero of invoice 1 only, so Luis's line on invoice 2 is
        ' left out.
        Dim informe As New Ventas(bd.Ventas, bd.Informes, Dia, Dia, "Bar Uno", "Calle Mayor 1", "CASTELLANO", "TPVHOSTELERIA", 1)
        informe.CrearInformeVentasXProductosEmpleados()

        Dim filas = bd.Filas()
        Assert.Single(filas.Cast(Of DataRow))
        Assert.Equal({"Ana", "Cafe", "Tarjeta"}, {filas(0)("texto2"), filas(0)("texto3"), filas(0)("texto4")})
        ' doble1 = 12.5 + recargo 1 − descuento 0.5 = 13.
        Assert.Equal({10.0, 2.5, 2.5, 13.0}, {filas(0)("numerico2"), filas(0)("numerico8"), filas(0)("numerico3"), filas(0)("doble1")})
        ' The cost is 4 units × 2 = 8. The expense 4.5 is the whole day's gastos and is not split
        ' by employee.
        Assert.Equal({8.0, 4.5}, {filas(0)("numerico9"), filas(0)("numerico16")})
        ' The totals cover only the chosen employee's line. Including Luis's sale of 5 would have
        ' raised numerico13 to 15.
        Assert.Equal({10.0, 2.5, 0.5}, {filas(0)("numerico13"), filas(0)("numerico14"), filas(0)("numerico18")})
        Assert.Equal(Dia, filas(0)("fecha3"))
    End Sub

    <Fact>
    Public Sub ResumenContableTotalizado_una_fila_por_factura_y_su_cuenta()
        Dim bd As New BaseDatos()
        bd.Datos(Cliente, Pagos,
                 "Insert into cabecera_factura (numero, fechaventa, camarero, pago, cliente, total, impuesto, recargo, descuento) values (1, #01/13/2026#, 'Ana', 2, 5, 121, 21, 5, 10)",
                 "Insert into cabecera_factura (numero, fechaventa, camarero, pago, cliente, total, impuesto, recargo, descuento) values (2, #01/13/2026#, 'Luis', 1, 0, 10, 0, 0, 0)",
                 "Insert into gastos (fecha, importe_decimal) values (#01/13/2026#, 4.5)")

        ' This report produces one row per invoice rather than per detail line.
        bd.Listado(Dia, Dia).CrearInformeResumenContableTotalizado()

        Dim filas = bd.Filas()
        Assert.Equal(2, filas.Count)
        Assert.Equal({"Eva Ruiz", "B123", "Tarjeta", "Ana"}, {filas(0)("texto2"), filas(0)("texto30"), filas(0)("texto4"), filas(0)("texto7")})
        ' Trace for invoice 1: doble1 = total 121 − recargo 5 = 116, and numerico2 = 116 − tax 21
        ' = 95.
        Assert.Equal({95.0, 116.0, 21.0, 10.0}, {filas(0)("numerico2"), filas(0)("doble1"), filas(0)("numerico3"), filas(0)("numerico4")})
        ' Invoice 2 uses client 0, which has no clientes row, so it falls back to 'Cliente
        ' Generico' with an empty cif.
        Assert.Equal({"Cliente Generico", ""}, {filas(1)("texto2"), filas(1)("texto30")})
        For Each fila As DataRow In filas
            ' numerico17 reads 2 with two invoices in the day, and the day's expense 4.5 repeats
            ' on each row.
            Assert.Equal({2.0, 4.5}, {fila("numerico17"), fila("numerico16")})
            ' Bases 85 and 10 with the surcharge 5 and discount 10 added back, tax 21, discount 10.
            Assert.Equal({110.0, 21.0, 10.0}, {fila("numerico13"), fila("numerico14"), fila("numerico18")})
            Assert.Equal(Dia, fila("fecha3"))
        Next
    End Sub

    <Fact>
    Public Sub ResumenVentasRepDominicana_facturas_con_tipo_fiscal_y_caja_del_dia()
        Dim bd As New BaseDatos()
        ' Invoice 3 has no FacturaTipoRepDom row, and invoice 4 is marked borrar. Neither appears
        ' in the two resulting rows.
        bd.Datos("Insert into cabecera_factura (numero, fechaventa, total, impuesto, recargo, descuento, borrar) values (1, #01/13/2026#, 100, 18, 5, 10, false)",
                 "Insert into cabecera_factura (numero, fechaventa, total, impuesto, recargo, descuento, borrar) values (2, #01/13/2026#, 50, 9, 0, 0, false)",
                 "Insert into cabecera_factura (numero, fechaventa, total, impuesto, recargo, descuento, borrar) values (3, #01/13/2026#, 70, 0, 0, 0, false)",
                 "Insert into cabecera_factura (numero, fechaventa, total, impuesto, recargo, descuento, borrar) values (4, #01/13/2026#, 80, 0, 0, 0, true)",
                 "Insert into FacturaTipoRepDom (NroFactura, CFC, tipo) values (2, 556, 2)",
                 "Insert into FacturaTipoRepDom (NroFactura, CFC, tipo) values (1, 555, 1)",
                 "Insert into FacturaTipoRepDom (NroFactura, CFC, tipo) values (4, 557, 1)",
                 "Insert into propinas (numVenta, importe) values (1, 3)",
                 "Insert into gastos (fecha, importe, importe_decimal) values (#01/13/2026#, 10, 0.5)",
                 "Insert into retiradas (fecha, importe) values (#01/13/2026#, 7)",
                 "Insert into cierre_caja (fecha, CajaInicialSiguienteDia) values (#01/13/2026#, 100)")

        bd.Listado(Dia, Dia).crearInformeResumenVentasRepDominicana()

        Dim filas = bd.Filas()
        Assert.Equal(2, filas.Count)
        ' Type 1 reads 'Credito Fiscal' and type 2 'Consumo Final'. Invoice 1 comes first even
        ' though its type row was inserted second.
        Assert.Equal({"Credito Fiscal", "Consumo Final"}, {filas(0)("texto4"), filas(1)("texto4")})
        ' numerico10 is the CFC 555, and numerico2 = 95 − tax 18 = 77. numerico5 is invoice 1's
        ' tip of 3.
        Assert.Equal({555.0, 77.0, 95.0, 5.0, 10.0, 18.0, 3.0}, {filas(0)("numerico10"), filas(0)("numerico2"), filas(0)("numerico1"), filas(0)("numerico3"), filas(0)("numerico4"), filas(0)("doble1"), filas(0)("numerico5")})
        ' Invoice 2 has no recargo or descuento, so numerico1 equals its total of 50. It has no
        ' tip row, so numerico5 is 0.
        Assert.Equal({50.0, 0.0}, {filas(1)("numerico1"), filas(1)("numerico5")})
        For Each fila As DataRow In filas
            ' Every row repeats the day's cash data: the closing's next-day opening cash 100, the
            ' expenses 10 + 0.5 = 10.5 and the withdrawals 7.
            Assert.Equal({100.0, 10.5, 7.0}, {fila("numerico12"), fila("numerico11"), fila("numerico13")})
            Assert.Equal({"Ventas Generales por Dia", "Desde 01/13/2026"}, {fila("texto17"), fila("texto14")})
        Next
    End Sub

    <Fact>
    Public Sub ResumenVentasRepDominicana_recargo_y_descuento_nulos_cuentan_como_cero()
        Dim bd As New BaseDatos()
        bd.Datos("Insert into cabecera_factura (numero, fechaventa, total, impuesto, borrar) values (1, #01/13/2026#, 100, 18, false)",
                 "Insert into FacturaTipoRepDom (NroFactura, CFC, tipo) values (1, 555, 1)")

        bd.Listado(Dia, Dia).crearInformeResumenVentasRepDominicana()

        ' With recargo and descuento null, numerico1 equals the total of 100 instead of becoming
        ' null.
        Assert.Equal(100.0, bd.Filas()(0)("numerico1"))
    End Sub

    <Fact>
    Public Sub ChilePeru_suma_las_boletas_a_los_cuatro_informes()
        ' Each report is paired with a column that can only come from the boleta data. That column
        ' is the boleta number 7, its product, its employee or the 'Boletas' label.
        Dim informes As New Dictionary(Of String, Action(Of Ventas)) From {
            {"numerico11", Sub(v) v.CrearInformePedidosCocinaBarra()},
            {"texto3", Sub(v) v.CrearInformeResumenContable()},
            {"texto2", Sub(v) v.CrearInformeVentasXProductosEmpleados()},
            {"texto21", Sub(v) v.CrearInformeResumenContableTotalizado()}}
        Dim esperado As New Dictionary(Of String, Object) From {{"numerico11", 7.0}, {"texto3", "Te"}, {"texto2", "Ana"}, {"texto21", "Boletas"}}
        For Each informe In informes
            ' Each report gets a fresh database, so the rows read by Filas come from that report
            ' alone.
            Dim bd As New BaseDatos()
            ' With Chile configured, only the boleta tables hold sales. Assert.Single then proves
            ' those rows alone feed each report.
            bd.Datos("Insert into ConfiguracionRegional (bandera, nombre) values ('cl', 'Chile')",
                     "Insert into cabecera_boleta (numero, fechaventa, hora, camarero, pago, cliente, total, impuesto, recargo, descuento) values (7, #01/13/2026#, #01/13/2026 13:00:00#, 'Ana', 1, 0, 10, 0, 0, 0)",
                     "Insert into detalle_boleta (num_factura, codigo, producto, unidades, precio, impuesto, recargo, descuento, nombreCamarero) values (7, 20, 'Te', 1, 10, 0, 0, 0, 'Ana')")

            informe.Value.Invoke(bd.Listado(Dia, Dia))

            Dim filas = bd.Filas()
            Assert.Single(filas.Cast(Of DataRow))
            Assert.Equal(esperado(informe.Key), filas(0)(informe.Key))
        Next
    End Sub

    <Fact>
    Public Sub Otro_idioma_traduce_los_encabezados_y_registra_los_que_faltan()
        Dim bd As New BaseDatos()
        bd.Datos("Insert into traducciones (identificador, caption, traduccion) values (1, 'Desde', 'From')",
                 "Insert into traducciones (identificador, caption, traduccion) values (2, 'Fecha', 'Date')",
                 "Insert into cabecera_factura (numero, fechaventa, hora, camarero, total, impuesto, recargo, descuento, borrar) values (1, #01/13/2026#, #01/13/2026 13:00:00#, 'Ana', 10, 0, 0, 0, false)",
                 "Insert into FacturaTipoRepDom (NroFactura, CFC, tipo) values (1, 555, 1)",
                 "Insert into cierre_caja (fecha, CajaInicialSiguienteDia) values (#01/13/2026#, 100)")

        ' The language 'INGLES' turns on translation. The two-day range starts at Dia.
        bd.Listado(Dia, Dia.AddDays(1), "INGLES").CrearInformePedidosCocinaBarra()
        ' 'Desde' is translated to 'From'. The title has no translation row and stays in Spanish.
        Assert.Equal({"From 01/13/2026", "Relacion de Pedidos Cocina / Barra contra Ventas Cobradas"}, {bd.Filas()(0)("texto14"), bd.Filas()(0)("texto17")})

        ' The informes table is emptied so the next Filas call sees only the Dominican report's
        ' rows.
        bd.Informes.GrabacionBD("Delete * from informes")
        bd.Listado(Dia, Dia.AddDays(1), "INGLES").crearInformeResumenVentasRepDominicana()
        Dim fila = bd.Filas()(0)
        ' The header 'Fecha' becomes 'Date' from its translation row.
        Assert.Equal({"Date", "From 01/13/2026", "Ventas Generales por Dia"}, {fila("texto26"), fila("texto14"), fila("texto17")})
        ' A range of several days reads no cash closing.
        Assert.Equal(0.0, fila("numerico12"))
        ' The untranslated title ends up registered exactly once in traducciones.
        Assert.Equal(1, bd.Ventas.ConsultaBD_DataTable("Select * from traducciones where caption = 'Ventas Generales por Dia'").Rows.Count)
    End Sub
End Class
