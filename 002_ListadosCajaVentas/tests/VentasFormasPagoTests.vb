''' <summary>
''' Checks the payment-method listing against three facturas: a cash sale at table 7, a sale split
''' between 10 cash and 20 card, and a deleted sale. The deleted sale is dropped and the split sale
''' becomes an Efectivo row and a Tarjeta/Mixto row, giving three rows, with the table shown as M7
''' or Barra and the day's 4.5 of expenses on the last row. The second test builds an OleDb
''' connection by type name from the report's assembly, with a server connection string, and wraps
''' it as the sales source. The listing still reads the single sale from the local Access data,
''' filtered to 5 January.
''' </summary>
Public Class VentasFormasPagoTests
    <Fact>
    Public Sub FormasPago_una_fila_por_venta_y_dos_por_venta_mixta()
        Dim bd As New BaseDatos()
        bd.Datos("Insert into formapago (codigo, nombre) values (1, 'Efectivo')",
                 "Insert into formapago (codigo, nombre) values (2, 'Tarjeta')",
                 "Insert into mesas (codigo, NumMesa) values (7, 'M7')",
                 "Insert into cabecera_factura (numero, fechaventa, hora, hora_inicio, camarero, zona_venta, mesa, total, impuesto, descuento, recargo, efectivo, tarjeta, pago, borrar, modoventa) values (1, #01/05/2026#, #01/05/2026 10:00:00#, #01/05/2026 09:30:00#, 'Ana', 1, 7, 12.1, 2.1, 0, 0, 12.1, 0, 1, false, 0)",
                 "Insert into cabecera_factura (numero, fechaventa, hora, hora_inicio, camarero, zona_venta, mesa, total, impuesto, descuento, recargo, efectivo, tarjeta, pago, borrar, modoventa) values (2, #01/05/2026#, #01/05/2026 11:00:00#, #01/05/2026 10:30:00#, 'Ana', 1, 0, 30, 5, 0, 0, 10, 20, 1, false, 0)",
                 "Insert into cabecera_factura (numero, fechaventa, total, impuesto, efectivo, tarjeta, pago, borrar) values (3, #01/05/2026#, 99, 0, 99, 0, 1, true)",
                 "Insert into gastos (fecha, importe_decimal) values (#01/05/2026#, 4.5)")

        bd.Listado(#1/5/2026#, #1/5/2026#).CrearListadoVentasXFormasPago()

        Dim filas = bd.Filas()
        Assert.Equal(3, filas.Count)
        Assert.Equal("Efectivo", filas(0)("texto4"))
        Assert.Equal("M7", filas(0)("texto11"))
        Assert.Equal(12.1, filas(0)("numerico1"))
        Assert.Equal({"Efectivo", "Tarjeta/Mixto"}, {filas(1)("texto4"), filas(2)("texto4")})
        Assert.Equal({10.0, 20.0}, {filas(1)("numerico1"), filas(2)("numerico1")})
        Assert.Equal("Barra", filas(1)("texto11"))
        Assert.Equal(4.5, filas(2)("numerico5"))
        Assert.Equal("Fecha", filas(2)("texto26"))
    End Sub

    <Fact>
    Public Sub FormasPago_con_bd_de_servidor_filtra_en_el_fichero_Access_por_fecha()
        Dim bd As New BaseDatos()
        bd.Datos("Insert into cabecera_factura (numero, fechaventa, camarero, zona_venta, mesa, total, impuesto, descuento, recargo, efectivo, tarjeta, pago, borrar, modoventa) values (1, #01/05/2026#, 'Ana', 1, 0, 10, 0, 0, 0, 10, 0, 0, false, 0)")
        Dim tipo As Type = GetType(Listados_Caja_Ventas.Ventas).Assembly.GetType("System.Data.OleDb.OleDbConnection")
        Dim servidor As New UtilidadesNet.ConexionNet(Activator.CreateInstance(tipo, "Server=tcp:ventas.example;Database=ventas"))

        Dim informe As New Listados_Caja_Ventas.Ventas(servidor, bd.Informes, #1/5/2026#, #1/5/2026#, "Bar Uno", "Calle Mayor 1", "CASTELLANO", "TPVHOSTELERIA")
        informe.CrearListadoVentasXFormasPago()

        Dim filas = bd.Filas()
        Assert.Equal(1, filas.Count)
        Assert.Equal(#1/5/2026#, filas(0)("fecha1"))
    End Sub
End Class
