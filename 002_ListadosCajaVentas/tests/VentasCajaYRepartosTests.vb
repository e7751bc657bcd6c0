Imports Listados_Caja_Ventas

''' <summary>Sales by day, the summary by employee, the cash closing, sales by customer, menus, telephone sales and deliveries.</summary>
Public Class VentasCajaYRepartosTests
    ''' <summary>
    ''' Visual Basic date literals are month first, so this is 5 January 2026; the reports print it
    ''' as 01/05/2026, as the heading assertions show.
    ''' </summary>
    Private Shared ReadOnly Dia As Date = #1/5/2026#

    ''' <summary>A sales database with payment methods, a room, a table, customer 4 and delivery man 2.</summary>
    Private Shared Function Base() As BaseDatos
        Dim bd As New BaseDatos()
        ' These rows give the names the assertions read back: payment codes 1 to 3, room 1, table
        ' 7 shown as M7, customer 4 with phone 600, and employee 2, who is the delivery man.
        bd.Datos("Insert into formapago (codigo, nombre) values (1, 'Efectivo')",
                 "Insert into formapago (codigo, nombre) values (2, 'Tarjeta')",
                 "Insert into formapago (codigo, nombre) values (3, 'Credito')",
                 "Insert into salones (codigo, nombre) values (1, 'Salon')",
                 "Insert into mesas (codigo, NumMesa) values (7, 'M7')",
                 "Insert into clientes (codigo, nombre, apellidos, telefono) values (4, 'Eva', 'Gil', '600')",
                 "Insert into empleados (codigo, nombre, apellidos) values (2, 'Pepe', 'Ruiz')")
        Return bd
    End Function

    ''' <summary>Sale numero on 01/05/2026 by Ana (3) in room 1 for customer 4, paid 10 cash; valores changes columns.</summary>
    Private Shared Sub Venta(bd As BaseDatos, numero As Integer, Optional valores As String = "", Optional tabla As String = "cabecera_factura")
        ' By default every sale is 10 paid in cash under payment 1, in zone 1 with no table,
        ' waiter code 3, no tax, discount or surcharge, and not deleted. The value hora (10:00) is
        ' the closing time and hora_inicio (09:30) the opening time.
        bd.Datos("Insert into " & tabla & " (numero, fecha, fechaventa, hora, hora_inicio, camarero, codigo_camarero, zona_venta, mesa, modoventa, cliente, pago, total, impuesto, descuento, recargo, impuestoincluido, efectivo, tarjeta, borrar) " &
                 "values (" & numero & ", #01/05/2026#, #01/05/2026#, #01/05/2026 10:00:00#, #01/05/2026 09:30:00#, 'Ana', 3, 1, 0, 0, 4, 1, 10, 0, 0, 0, false, 10, 0, false)")
        ' The Update runs after the Insert, so a test states only the columns it changes. Since
        ' valores is raw SQL, a null in it stores a database null.
        If valores <> "" Then bd.Datos("Update " & tabla & " set " & valores & " where numero = " & numero)
    End Sub

    ''' <summary>
    ''' A codEmpleado of -1 selects every employee and passes an empty name, while any other code
    ''' passes a waiter name. Customer 4 is fixed, and the customer report filters on it.
    ''' </summary>
    Private Shared Function Informe(bd As BaseDatos, Optional idioma As String = "CASTELLANO", Optional codEmpleado As Long = -1) As Ventas
        Return New Ventas(bd.Ventas, bd.Informes, Dia, Dia, "Bar Uno", "Calle Mayor 1", idioma, "TPVHOSTELERIA",
                          codEmpleado, If(codEmpleado = -1, "", "Ana"), 4, "Eva")
    End Function

    <Fact>
    Public Sub VentasXDia_una_fila_por_factura_con_propina_y_totales_de_caja()
        Dim bd = Base()
        ' Sale 1 is 121 - 21 = 100 net of tax, and 100 - 5 - 2 = 93 after surcharge and discount.
        ' Sale 2 is 50 - 10 = 40.
        Venta(bd, 1, "total = 121, impuesto = 21, recargo = 5, descuento = 2")
        Venta(bd, 2, "total = 50, impuesto = 10")
        ' The deleted sale is left out, so the listing holds only two rows.
        Venta(bd, 3, "borrar = true")
        ' The tip of 3 belongs to sale 1. Next day's opening cash of 100, expenses of 4.5 and
        ' withdrawals of 20 are day totals, which the assertions read on the last row.
        bd.Datos("Insert into propinas (numVenta, importe) values (1, 3)",
                 "Insert into cierre_caja (fecha, CajaInicialSiguienteDia) values (#01/05/2026#, 100)",
                 "Insert into gastos (fecha, importe_decimal) values (#01/05/2026#, 4.5)",
                 "Insert into retiradas (fecha, importe) values (#01/05/2026#, 20)")

        bd.Listado(Dia, Dia).CrearListadoVentasXDia()

        Dim filas = bd.Filas()
        Assert.Equal(2, filas.Count)
        ' Read against the data: numerico10 is the sale number, numerico1 the gross 121, numerico2
        ' the 100 net of tax, numerico6 the 93 after surcharge and discount, numerico5 the tip and
        ' doble1 the tax.
        Assert.Equal({"Facturas", "1", "121", "100", "93", "3", "21"},
                     {filas(0)("texto4"), filas(0)("numerico10"), filas(0)("numerico1"), filas(0)("numerico2"), filas(0)("numerico6"), filas(0)("numerico5"), filas(0)("doble1")}.Select(Function(v) CStr(v)))
        Assert.Equal({40.0, 0.0}, {filas(1)("numerico6"), filas(1)("numerico5")})
        Assert.Equal({100.0, 4.5, 20.0}, {filas(1)("numerico12"), filas(1)("numerico11"), filas(1)("numerico13")})
        Assert.Equal("Ventas Generales por Dia", filas(1)("texto17"))
        Assert.Equal(Dia, filas(1)("fecha1"))
    End Sub

    <Fact>
    Public Sub VentasXDia_neto_con_impuesto_recargo_y_descuento_nulos_y_en_boletas()
        Dim bd = Base()
        ' Null tax, surcharge and discount count as 0, so sale 1 nets its full 10. The boleta,
        ' added because of the Chile region row, nets 121 - 21 - 5 - 2 = 93 just like a factura.
        Venta(bd, 1, "impuesto = null, recargo = null, descuento = null")
        Venta(bd, 50, "total = 121, impuesto = 21, recargo = 5, descuento = 2", "cabecera_boleta")
        bd.Datos("Insert into ConfiguracionRegional (bandera, nombre) values ('cl', 'Chile')")

        bd.Listado(Dia, Dia).CrearListadoVentasXDia()

        Dim filas = bd.Filas()
        Assert.Equal({10.0, 93.0}, {filas(0)("numerico6"), filas(1)("numerico6")})
    End Sub

    <Fact>
    Public Sub ResumenPorEmpleado_da_dos_filas_por_venta_mixta()
        Dim bd = Base()
        ' Sale 1 gives 100 + 5 surcharge - 10 discount = 95 in numerico9, and taking off the 19
        ' tax gives 76 in numerico2.
        Venta(bd, 1, "total = 100, recargo = 5, descuento = 10, impuesto = 19, efectivo = 100")
        ' Sale 2 splits into a cash row of 30 and a card row of 20, and the surcharge of 2 is
        ' booked only on the cash row. Zone 999 with modoventa 1 shows as FAST / Llevar even
        ' though the sale has table 7.
        Venta(bd, 2, "total = 50, recargo = 2, efectivo = 30, tarjeta = 20, zona_venta = 999, modoventa = 1, mesa = 7")
        ' Zone 0 marks a partial charge (CobroP). With pago 2, its 5 cash and 5 card rows are
        ' labelled Efectivo and Cheque comida.
        Venta(bd, 3, "efectivo = 5, tarjeta = 5, pago = 2, zona_venta = 0")
        ' The day's expenses of 4.5 appear on the last of the five rows.
        bd.Datos("Insert into gastos (fecha, importe_decimal) values (#01/05/2026#, 4.5)")

        bd.Listado(Dia, Dia).crearInformeResumenVentasTotalesPorEmpleado()

        Dim filas = bd.Filas()
        Assert.Equal(5, filas.Count)
        Assert.Equal({"600", "Salon", "Efectivo"}, {filas(0)("texto11"), filas(0)("texto20"), filas(0)("texto4")})
        Assert.Equal({76.0, 95.0}, {filas(0)("numerico2"), filas(0)("numerico9")})
        Assert.Equal({"FAST", "Llevar", "Efectivo", "Tarjeta/Mixto"}, {filas(1)("texto11"), filas(1)("texto20"), filas(1)("texto4"), filas(2)("texto4")})
        Assert.Equal({30.0, 2.0, 20.0, 0.0}, {filas(1)("numerico9"), filas(1)("numerico3"), filas(2)("numerico9"), filas(2)("numerico3")})
        Assert.Equal({"CobroP", "Efectivo", "Cheque comida"}, {filas(3)("texto11"), filas(3)("texto4"), filas(4)("texto4")})
        Assert.Equal({5.0, 5.0}, {filas(3)("numerico9"), filas(4)("numerico9")})
        Assert.Equal(4.5, filas(4)("numerico5"))
        Assert.Equal("RESUMEN DE VENTAS TOTALES POR EMPLEADO", filas(4)("texto17"))
    End Sub

    <Fact>
    Public Sub ResumenPorEmpleado_lee_descuento_e_impuesto_nulos_como_0()
        Dim bd = Base()
        ' With null discount and tax, both columns give 100 + 5 = 105.
        Venta(bd, 1, "total = 100, recargo = 5, descuento = null, impuesto = null, efectivo = 100")

        bd.Listado(Dia, Dia).crearInformeResumenVentasTotalesPorEmpleado()

        Dim filas = bd.Filas()
        Assert.Equal({105.0, 105.0}, {filas(0)("numerico2"), filas(0)("numerico9")})
    End Sub

    <Fact>
    Public Sub CierreDeCaja_de_un_empleado_solo_lista_sus_ventas_y_gastos()
        Dim bd = Base()
        ' This sale at table 7, 121 including 21 tax, nets 100 and is labelled F and
        ' Tarjeta/Efectivo although it was paid in cash.
        Venta(bd, 1, "total = 121, impuesto = 21, mesa = 7")
        ' Waiter code 5 is another employee, so this sale is dropped from employee 3's closing.
        Venta(bd, 2, "codigo_camarero = 5")
        ' Zone 100 prints as P. Telef. and pago 3 as Credito.
        Venta(bd, 3, "zona_venta = 100, efectivo = 0, pago = 3")
        ' Only employee 3's expense of 4.5 counts here. The report for all employees below adds
        ' both expenses: 4.5 + 7 = 11.5.
        bd.Datos("Insert into gastos (fecha, codigoempleado, importe_decimal) values (#01/05/2026#, 3, 4.5)",
                 "Insert into gastos (fecha, codigoempleado, importe_decimal) values (#01/05/2026#, 5, 7)")

        Informe(bd, codEmpleado:=3).crearInformeCierreDeCaja()

        Dim filas = bd.Filas()
        Assert.Equal(2, filas.Count)
        Assert.Equal({"F", "M7", "Salon", "Tarjeta/Efectivo"}, {filas(0)("texto10"), filas(0)("texto11"), filas(0)("texto20"), filas(0)("texto4")})
        Assert.Equal({100.0, 121.0}, {filas(0)("numerico2"), filas(0)("numerico9")})
        Assert.Equal({"P. Telef.", "Credito"}, {filas(1)("texto11"), filas(1)("texto4")})
        Assert.Equal(4.5, filas(1)("numerico5"))
        Assert.Equal("Ventas Detalladas por Empleados", filas(1)("texto17"))
    End Sub

    <Fact>
    Public Sub CierreDeCaja_de_todos_los_empleados_suma_los_gastos_de_todos()
        Dim bd = Base()
        Venta(bd, 1)
        bd.Datos("Insert into gastos (fecha, codigoempleado, importe_decimal) values (#01/05/2026#, 3, 4.5)",
                 "Insert into gastos (fecha, codigoempleado, importe_decimal) values (#01/05/2026#, 5, 7)")

        Informe(bd).crearInformeCierreDeCaja()

        Assert.Equal(11.5, bd.Filas()(0)("numerico5"))
    End Sub

    <Fact>
    Public Sub VentasXCliente_solo_lista_las_facturas_del_cliente()
        Dim bd = Base()
        Venta(bd, 1, "total = 121, impuesto = 21")
        ' Customer 5 is not the customer 4 that Informe passes, so only sale 1 is listed, with net
        ' 121 - 21 = 100 and Barra because it has no table.
        Venta(bd, 2, "cliente = 5")

        Informe(bd).crearInformeVentasXCliente()

        Dim filas = bd.Filas()
        Assert.Equal(1, filas.Count)
        Assert.Equal({"1", "4", "Eva", "Barra", "100", "Ventas por Cliente"},
                     {filas(0)("numerico10"), filas(0)("numerico20"), filas(0)("texto21"), filas(0)("texto11"), filas(0)("numerico2"), filas(0)("texto17")}.Select(Function(v) CStr(v)))
    End Sub

    <Theory>
    <InlineData("crearInformeCierreDeCaja")>
    <InlineData("crearInformeVentasXCliente")>
    <InlineData("crearInformeResumenVentasTotalesTelefonicas")>
    Public Sub Un_impuesto_nulo_cuenta_como_cero(metodo As String)
        Dim bd = Base()
        ' Each report must read a null tax as 0, so every row nets the full 10. The closing report
        ' also lists the Chile boleta and gives 2 rows, while the other two reports give 1.
        Venta(bd, 1, "zona_venta = 100, impuesto = null")
        Venta(bd, 50, "impuesto = null", "cabecera_boleta")
        bd.Datos("Insert into ConfiguracionRegional (bandera, nombre) values ('cl', 'Chile')")

        ' CallByName invokes the report by its name, so one test body covers all three methods.
        CallByName(Informe(bd), metodo, CallType.Method)

        Dim filas = bd.Filas()
        Assert.Equal(If(metodo = "crearInformeCierreDeCaja", 2, 1), filas.Count)
        Assert.All(filas.Cast(Of DataRow)(), Sub(f) Assert.Equal(10.0, f("numerico2")))
    End Sub

    <Fact>
    Public Sub VentasMenus_lista_las_lineas_de_menu_y_suma_el_descuento_de_la_linea_menos99()
        Dim bd = Base()
        Venta(bd, 1)
        bd.Datos("Insert into detalle_factura (num_factura, indice, codigo, producto, unidades, precio, recargo, impuesto, descuento, menu, productodemenu, orden) values (1, 1, 10, 'Menu dia', 2, 24, 0, 2.4, 0, true, false, 1)",
                 "Insert into detalle_factura (num_factura, indice, codigo, producto, unidades, precio, recargo, impuesto, descuento, menu, productodemenu, orden) values (1, 2, 11, 'Sopa', 2, 0, 0, 0, 0, false, true, 1)",
                 "Insert into detalle_factura (num_factura, indice, codigo, producto, unidades, precio, recargo, impuesto, descuento, menu, productodemenu, orden) values (1, 3, -99, 'Dto', 1, -5, 0, 0, 1, true, false, 1)",
                 "Insert into detalle_factura (num_factura, indice, codigo, producto, unidades, precio, recargo, impuesto, descuento, menu, productodemenu, orden) values (1, 4, 12, 'Cafe', 1, 1.5, 0, 0, 0, false, false, 1)")

        bd.Listado(Dia, Dia).crearInformeVentasMenus()

        ' Rows are sorted by product name so the test does not depend on the order the report
        ' writes them.
        Dim filas = bd.Filas().Cast(Of DataRow)().OrderBy(Function(f) f("texto25")).ToList()
        Assert.Equal(2, filas.Count)
        ' The 6 on the -99 row matches the 5 taken off by its price plus its line descuento of 1.
        Assert.Equal({"Dto", "-99", "6"}, {filas(0)("texto25"), filas(0)("texto21"), filas(0)("numerico4")}.Select(Function(v) CStr(v)))
        Assert.Equal({"Menu dia", "10", "24", "2.4", "2"}, {filas(1)("texto25"), filas(1)("texto21"), filas(1)("doble2"), filas(1)("doble1"), filas(1)("numerico1")}.Select(Function(v) CStr(v)))
        Assert.Equal({"Bar Uno", "VENTA DE MENUS"}, {filas(1)("texto35"), filas(1)("texto17")})
    End Sub

    <Fact>
    Public Sub VentasTelefonicas_lista_zonas_100_y_200_con_telefono_y_pagos_mixtos()
        Dim bd = Base()
        ' In zone 100, 20 + 2 surcharge - 3 discount gives the 19 asserted in numerico9, and
        ' numerico2 holds 18.
        Venta(bd, 1, "zona_venta = 100, total = 20, recargo = 2, descuento = 3, impuesto = 2, impuestoincluido = true")
        ' Zone 200 is listed too. Its 12 cash and 8 card become two rows, and the card row,
        ' labelled Tarjeta/Mixto, carries the sale total of 20 in numerico9.
        Venta(bd, 2, "zona_venta = 200, total = 20, efectivo = 12, tarjeta = 8")
        ' With pago 2, the split shows as Efectivo and Tarjeta, 5 each.
        Venta(bd, 3, "zona_venta = 100, efectivo = 5, tarjeta = 5, pago = 2")
        ' Sale 4 stays in zone 1, so it is not a delivery and is left out, leaving five rows.
        Venta(bd, 4)
        bd.Datos("Insert into gastos (fecha, importe_decimal) values (#01/05/2026#, 4.5)")

        bd.Listado(Dia, Dia).crearInformeResumenVentasTotalesTelefonicas()

        Dim filas = bd.Filas()
        Assert.Equal(5, filas.Count)
        Assert.Equal({"600", "Efectivo"}, {filas(0)("texto11"), filas(0)("texto4")})
        Assert.Equal({19.0, 18.0}, {filas(0)("numerico9"), filas(0)("numerico2")})
        Assert.Equal({"Efectivo", "Tarjeta/Mixto", "Efectivo", "Tarjeta"}, {1, 2, 3, 4}.Select(Function(i) filas(i)("texto4")))
        Assert.Equal({12.0, 8.0, 5.0, 5.0}, {1, 2, 3, 4}.Select(Function(i) filas(i)("numerico2")))
        Assert.Equal({4.5, 20.0}, {filas(4)("numerico5"), filas(2)("numerico9")})
        Assert.Equal("VENTAS TOTALES A DOMICILIO", filas(4)("texto17"))
    End Sub

    <Fact>
    Public Sub RepartosPorEmpleado_lista_los_repartos_con_repartidor_y_pagos_mixtos()
        Dim bd = Base()
        ' Delivery man 2 resolves to the employee's full name. The net is 20 - 2 surcharge - 1.5
        ' tax = 16.5, while numerico9 keeps the total of 20.
        Venta(bd, 1, "zona_venta = 100, repartidor = 2, total = 20, recargo = 2, impuesto = 1.5, efectivo = 20")
        Venta(bd, 2, "zona_venta = 100, repartidor = 2, total = 20, efectivo = 12, tarjeta = 8")
        ' Delivery man 9 has no employees row, so his rows read No se ha elegido repartidor.
        Venta(bd, 3, "zona_venta = 100, repartidor = 9, efectivo = 5, tarjeta = 5, pago = 2")
        ' A zone 1 sale is left out even though it has a delivery man.
        Venta(bd, 4, "repartidor = 2")

        bd.Listado(Dia, Dia).crearInformeRepartosPorEmpleado()

        Dim filas = bd.Filas()
        Assert.Equal(5, filas.Count)
        Assert.Equal({"Pepe Ruiz", "600", "Efectivo"}, {filas(0)("texto21"), filas(0)("texto11"), filas(0)("texto4")})
        Assert.Equal({16.5, 20.0}, {filas(0)("numerico2"), filas(0)("numerico9")})
        Assert.Equal({"Efectivo", "Tarjeta/Mixto", "Efectivo", "Tarjeta"}, {1, 2, 3, 4}.Select(Function(i) filas(i)("texto4")))
        Assert.Equal({12.0, 8.0, 5.0, 5.0}, {1, 2, 3, 4}.Select(Function(i) filas(i)("numerico2")))
        Assert.Equal("No se ha elegido repartidor", filas(4)("texto21"))
        Assert.Equal("REPARTOS A DOMICILIO x EMPLEADO", filas(4)("texto17"))
    End Sub

    <Theory>
    <InlineData("crearInformeResumenVentasTotalesTelefonicas")>
    <InlineData("crearInformeRepartosPorEmpleado")>
    Public Sub En_modo_Fast_los_repartos_son_los_de_modoventa_3(metodo As String)
        Dim bd = Base()
        ' In Fast mode these reports select deliveries by modoventa 3 rather than by zones 100 and
        ' 200, so only sale 1 is listed.
        Venta(bd, 1, "modoventa = 3, repartidor = 2")
        Venta(bd, 2, "zona_venta = 100, repartidor = 2")
        ' modoCaja is shared state and this test leaves it set to Fast.
        Principal.modoCaja = Principal.Fast

        CallByName(bd.Listado(Dia, Dia), metodo, CallType.Method)

        Dim filas = bd.Filas()
        Assert.Equal(1, filas.Count)
        Assert.Equal(1.0, filas(0)("numerico10"))
    End Sub

    <Theory>
    <InlineData("CrearListadoVentasXDia", "texto4", "Boletas")>
    <InlineData("crearInformeResumenVentasTotalesPorEmpleado", "texto3", "B")>
    <InlineData("crearInformeCierreDeCaja", "texto10", "B")>
    <InlineData("crearInformeVentasMenus", "texto25", "Menu boleta")>
    Public Sub En_Chile_se_anaden_las_boletas(metodo As String, columna As String, marca As String)
        Dim bd = Base()
        Venta(bd, 1)
        Venta(bd, 50, tabla:="cabecera_boleta")
        ' The cl row in ConfiguracionRegional makes each report also read cabecera_boleta and
        ' detalle_boleta. The boleta row comes second, with its mark in the column given.
        bd.Datos("Insert into ConfiguracionRegional (bandera, nombre) values ('cl', 'Chile')",
                 "Insert into detalle_factura (num_factura, indice, codigo, producto, unidades, precio, recargo, impuesto, descuento, menu, orden) values (1, 1, 10, 'Menu factura', 1, 10, 0, 0, 0, true, 1)",
                 "Insert into detalle_boleta (num_factura, indice, codigo, producto, unidades, precio, recargo, impuesto, descuento, menu, orden) values (50, 1, 10, 'Menu boleta', 1, 10, 0, 0, 0, true, 1)")

        CallByName(bd.Listado(Dia, Dia), metodo, CallType.Method)

        Dim filas = bd.Filas()
        Assert.Equal(2, filas.Count)
        Assert.Equal(marca, filas(1)(columna))
    End Sub

    <Theory>
    <InlineData("CrearListadoVentasXDia", "Ventas Generales por Dia")>
    <InlineData("crearInformeResumenVentasTotalesPorEmpleado", "RESUMEN DE VENTAS TOTALES POR EMPLEADO")>
    <InlineData("crearInformeCierreDeCaja", "Ventas Detalladas por Empleados")>
    <InlineData("crearInformeVentasXCliente", "Ventas por Cliente")>
    <InlineData("crearInformeVentasMenus", "VENTA DE MENUS")>
    <InlineData("crearInformeResumenVentasTotalesTelefonicas", "VENTAS TOTALES A DOMICILIO")>
    <InlineData("crearInformeRepartosPorEmpleado", "REPARTOS A DOMICILIO x EMPLEADO")>
    Public Sub En_otro_idioma_los_titulos_salen_de_traducciones(metodo As String, titulo As String)
        Dim bd = Base()
        ' A zone 100 sale with a delivery man and one menu line makes each of the seven reports
        ' list exactly one row.
        Venta(bd, 1, "zona_venta = 100, repartidor = 2")
        bd.Datos("Insert into detalle_factura (num_factura, indice, codigo, producto, unidades, precio, recargo, impuesto, descuento, menu, orden) values (1, 1, 10, 'Menu', 1, 10, 0, 0, 0, true, 1)",
                 "Insert into traducciones (identificador, caption, traduccion) values (1, '" & titulo & "', 'EN " & titulo & "')",
                 "Insert into traducciones (identificador, caption, traduccion) values (2, 'Desde', 'From')")

        CallByName(Informe(bd, "INGLES"), metodo, CallType.Method)

        Dim filas = bd.Filas()
        Assert.Equal(1, filas.Count)
        Assert.Equal({"EN " & titulo, "From 01/05/2026"}, {filas(0)("texto17"), filas(0)("texto14")})
    End Sub
End Class
