' Builds two sales listings by adding rows to the informes table: one for menu lines and one for
' delivery or phone invoices. Each method loads informes into a DataTable through an OleDb
' adapter, reads sales from bd_anterior for the desde–hasta range, and appends one row per
' qualifying sale line or invoice. It then saves those rows with da.Update and writes header
' values and column titles through bdInformes.GrabacionBD. Those UPDATE statements have no WHERE
' clause, so they must run after da.Update to reach the new rows. Titles pass through
' Principal.traducirTexto unless idiomaTrad is CASTELLANO.
Imports System.Data.OleDb
Imports UtilidadesNet

Partial Public Class Ventas





    ''' <summary>
    ''' Lists invoice lines flagged as menus in the date range, plus boleta lines when ChilePeru is
    ''' set. Each kept line becomes one informes row holding codigo, product, date, summed price,
    ''' surcharge, tax, discount and units; the report title and date labels are written afterwards.
    ''' </summary>
    Public Sub crearInformeVentasMenus()

        'causas iniciales

        Dim reader As DataTableReader
        Dim consulta As String

        Dim dt As New DataTable

        ' Fill loads the current informes rows and, with them, the column schema, so NewRow below
        ' can use named columns such as texto21. Rows are only ever added here, so the generated
        ' insert command is the only one assigned; GetInsertCommand(True) builds its parameters
        ' from column names.
        Dim da As New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cb As New OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        da.Fill(dt)


        Dim totalGastos As Double = 0
        ' Any failure in this query, read or close is ignored, and totalGastos then stays 0; On
        ' Error GoTo 0 restores normal error handling before the main queries run.
        On Error Resume Next
        ' Dates are embedded as Access literals between # signs, built with formatoFecha; BETWEEN
        ' includes both desde and hasta.
        consulta = "Select sum(importe_decimal) as valor from gastos where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"
        reader = bd_anterior.ConsultaBD_DataTableReader(consulta)
        If reader.Read() Then
            totalGastos = IIf(IsDBNull(reader!valor), 0, reader!valor)
        End If
        reader.Close()
        On Error GoTo 0

        ' Grouping also uses detalle_factura.indice, so two lines with the same product and date
        ' but a different indice stay separate rows. The SQL keeps lines flagged either menu or
        ' productodemenu, but the loop below keeps only those whose menu flag is True.
        consulta = "SELECT cabecera_factura.fechaventa,Detalle_factura.menu,Detalle_factura.orden,Detalle_factura.producto," &
                   "Detalle_factura.codigo,  sum(Detalle_factura.precio) as precio, sum(Detalle_factura.recargo) as recargo, " &
                   "sum(Detalle_factura.impuesto) as impuesto, sum(Detalle_factura.descuento) as descuento, sum(Detalle_factura.unidades) as unidades " &
                   "  FROM Cabecera_Factura, Detalle_Factura " &
                   " where cabecera_factura.numero = detalle_factura.num_factura " &
                   "   and Cabecera_Factura.Fechaventa Between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "# " &
                   "   and (productodemenu=TRUE or menu=TRUE)" &
                   " group by Detalle_factura.producto, Detalle_factura.codigo,cabecera_factura.fechaventa,detalle_factura.indice,Detalle_factura.menu,Detalle_factura.orden "

        reader = bd_anterior.consultaBD_DataTableReader(consulta)

        Dim fila As DataRow
        While reader.Read
            ' A line with a null orden or null menu is skipped entirely, even if it matched the
            ' SQL filter.
            If Not IsDBNull(reader!orden) And Not IsDBNull(reader!Menu) Then
                If reader!Menu = True Then
                    fila = dt.NewRow
                    fila!texto21 = reader!codigo
                    fila!texto25 = reader!producto
                    fila!fecha3 = reader!fechaVenta
                    fila!doble2 = reader!precio
                    fila!Numerico3 = reader!recargo
                    fila!doble1 = reader!impuesto
                    Dim descuento As Double = 0
                    ' For a line with codigo -99 the absolute price is added to the discount; for
                    ' example, precio -5 and descuento 0 give Numerico4 = 5.
                    If reader!codigo = -99 Then
                        descuento = Math.Abs(reader!precio)
                    End If
                    fila!Numerico4 = reader!descuento + descuento
                    fila!Numerico1 = reader!unidades
                    dt.Rows.Add(fila)
                End If
            End If
        End While
        reader.Close()

        ' Same query and mapping over cabecera_boleta and detalle_boleta, appending to the same
        ' dt, so both document types share one report.
        If ChilePeru Then
            consulta = "SELECT cabecera_boleta.fechaventa,detalle_boleta.menu,detalle_boleta.orden,detalle_boleta.producto," &
                       "detalle_boleta.codigo,  sum(detalle_boleta.precio) as precio, sum(detalle_boleta.recargo) as recargo, " &
                       "sum(detalle_boleta.impuesto) as impuesto, sum(detalle_boleta.descuento) as descuento, sum(detalle_boleta.unidades) as unidades " &
                       "  FROM cabecera_boleta, detalle_boleta " &
                       " where cabecera_boleta.numero = detalle_boleta.num_factura " &
                       "   and cabecera_boleta.Fechaventa Between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "# " &
                       "   and (productodemenu=TRUE or menu=TRUE)" &
                       " group by detalle_boleta.producto, detalle_boleta.codigo,cabecera_boleta.fechaventa,detalle_boleta.indice,detalle_boleta.menu,detalle_boleta.orden "

            reader = bd_anterior.consultaBD_DataTableReader(consulta)


            While reader.Read
                If Not IsDBNull(reader!orden) And Not IsDBNull(reader!Menu) Then
                    If reader!Menu = True Then
                        fila = dt.NewRow
                        fila!texto21 = reader!codigo
                        fila!texto25 = reader!producto
                        fila!fecha3 = reader!fechaVenta
                        fila!doble2 = reader!precio
                        fila!Numerico3 = reader!recargo
                        fila!doble1 = reader!impuesto
                        Dim descuento As Double = 0
                        If reader!codigo = -99 Then
                            descuento = Math.Abs(reader!precio)
                        End If
                        fila!Numerico4 = reader!descuento + descuento
                        fila!Numerico1 = reader!unidades
                        dt.Rows.Add(fila)
                    End If
                End If
            End While

            reader.Close()
        End If

        ' Update sends only the rows added since Fill; the rows that were loaded are left
        ' unchanged.
        da.Update(dt)


        ' Single quotes are doubled so the company name and address stay valid SQL string
        ' literals; with no WHERE clause, every informes row receives them.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "', " &
                            "                    TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "'")

        ' Titulos informe
        ' ******************************
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            ' Each translated label is quote-escaped the same way; the date is appended in the
            ' short date format of the current culture.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(Principal.traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(Principal.traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(Principal.traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(Principal.traducirTexto(bd_anterior, "VENTA DE MENUS"), "'", "''") & "'")
        Else
            ' The Castellano branch writes the fixed Spanish labels directly.
            bdInformes.GrabacionBD("update informes set texto14='" & "Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & "Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='VENTA DE MENUS'")
        End If
        ' ******************************


    End Sub

    ''' <summary>
    ''' Lists each non-deleted delivery or phone invoice in the range as one informes row, or as two
    ''' rows when it was paid partly in cash and partly by card. It then stores the expense total,
    ''' company data, the range dates and the column titles.
    ''' </summary>
    Public Sub crearInformeResumenVentasTotalesTelefonicas()


        'causas iniciales

        Dim reader As DataTableReader
        Dim consulta As String
        Dim empleado As String

        If codEmpleado = -1 Then
            empleado = "Todos"
        Else
            empleado = nombreEmpleado
        End If

        Dim dt As New DataTable

        ' Same adapter setup as for the menu report: Fill supplies the schema for NewRow, and only
        ' inserts are generated.
        Dim da As New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cb As New OleDbCommandBuilder(da)
        da.InsertCommand = cb.GetInsertCommand(True)
        da.Fill(dt)


        Dim totalGastos As Double = 0
        On Error Resume Next
        ' Sums expenses in the range; a null sum (no gastos) becomes 0, and any error also leaves
        ' 0. The value is written to numerico5 after the rows are saved.
        consulta = "Select sum(importe_decimal) as valor from gastos where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"
        reader = bd_anterior.ConsultaBD_DataTableReader(consulta)
        If reader.Read() Then
            totalGastos = IIf(IsDBNull(reader!valor), 0, reader!valor)
        End If
        reader.Close()
        On Error GoTo 0

        'fin causas iniciales

        'crear marcadores de agrupaciones de importes por formas de pago

        consulta = "SELECT cabecera_factura.Numero, " &
                   "       cabecera_factura.Fecha, " &
                   "       cabecera_factura.FechaVenta, " &
                   "       cabecera_factura.Camarero, " &
                   "       cabecera_factura.Zona_Venta, " &
                   "       cabecera_factura.Total, " &
                   "       cabecera_factura.Pago, " &
                   "       cabecera_factura.Descuento, " &
                   "       cabecera_factura.Hora, " &
                   "       cabecera_factura.Codigo_Camarero, " &
                   "       cabecera_factura.Hora_Inicio, " &
                   "       cabecera_factura.Borrar, " &
                   "       cabecera_factura.impuesto, " &
                   "       cabecera_factura.impuestoincluido, " &
                   "       cabecera_factura.recargo, " &
                   "       cabecera_factura.efectivo, " &
                   "       cabecera_factura.tarjeta, " &
                   "       cabecera_factura.cliente, " &
                   "       mesas.NumMesa " &
                   "  FROM cabecera_factura LEFT JOIN mesas ON cabecera_factura.Mesa = mesas.codigo " &
                   " where fechaventa between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# and cabecera_factura.borrar=0"
        ' In Fast cash mode, phone sales are picked by modoventa 3; otherwise by zona_venta 100 or
        ' 200.
        If Principal.modoCaja = Principal.Fast Then
            consulta = consulta & "and cabecera_factura.modoventa = 3"
        Else
            consulta = consulta & "and (cabecera_factura.zona_venta = 100 or cabecera_factura.zona_venta = 200)"
        End If
        reader = bd_anterior.consultaBD_DataTableReader(consulta)

        Dim fila As DataRow = Nothing
        ' The value "-1" marks that no phone number was found; texto11 is set only when telefono
        ' holds something else after LocalizarCliente.
        Dim telefono As String = "-1"

        Dim contar_agrupacion As Integer = 0


        Dim contador As Integer = 0 ' por alguna estupida razon hay facturas repetidas. es un error
        While reader.Read
            contador = contador + 1
            fila = dt.NewRow
            ' A null tax is stored as 0, and the same rule is applied when Numerico2 subtracts tax
            ' below.
            If IsDBNull(reader!impuesto) Then
                fila!Numerico1 = 0
            Else
                fila!Numerico1 = reader!impuesto
            End If
            fila!texto21 = reader!camarero
            fila!numerico10 = reader!numero
            Principal.LocalizarCliente(bd_anterior, reader!cliente, telefono)
            If telefono <> "-1" Then
                fila!texto11 = telefono
            End If
            fila!fecha3 = reader!hora
            fila!Numerico4 = reader!descuento
            ' When tax is included, the total adds the surcharge and removes the discount: total
            ' 20, recargo 2, descuento 1 give numerico9 = 21.
            fila!numerico9 = reader!total

            If reader!impuestoincluido Then
                fila!numerico9 = reader!total + reader!recargo - fila!Numerico4
            End If

            fila!fecha4 = reader!Hora_Inicio

            fila!Texto5 = Format(reader!fechaVenta, "dd/MM/yyyy")
            ' Net amount before tax; for example, total 20 and impuesto 3.5 give 16.5. The split
            ' below overwrites it with the cash or card amount.
            fila!Numerico2 = reader!total - IIf(IsDBNull(reader!impuesto), 0, reader!impuesto)
            fila!Numerico3 = reader!recargo

            ' Cash or card being zero means a single payment, named from the Pago code; a Pago of
            ' 0 leaves Texto4 empty. When both are non-zero the sale gives two rows: Efectivo with
            ' the cash amount, then a copy with the card amount.
            If reader!efectivo = 0 Or reader!tarjeta = 0 Then
                If reader!Pago <> 0 Then
                    Dim nomForma As String = Principal.obtenerNomFormaPagoXCodigo(bd_anterior, reader!Pago)

                    fila!Texto4 = nomForma
                End If

            Else
                ' contar_agrupacion is always 0 on entry, so both blocks run in one pass. The cash
                ' row is added first; ItemArray then copies its values into a new row, and fila is
                ' pointed at that copy so the Add after the If stores the card row. For example,
                ' efectivo 10 and tarjeta 15 give Numerico2 values of 10 and 15, and both rows
                ' keep the full numerico9 total.
                If contar_agrupacion = 0 Then
                    fila!Texto4 = "Efectivo"
                    fila!Numerico2 = reader!efectivo
                    dt.Rows.Add(fila)
                    contar_agrupacion = 1
                    Dim filaTarjeta As DataRow = dt.NewRow()
                    filaTarjeta.ItemArray = fila.ItemArray
                    fila = filaTarjeta
                End If
                If contar_agrupacion = 1 Then
                    ' Pago code 1 is labelled Tarjeta/Mixto on the card row; any other code takes
                    ' its name from the payment-method lookup.
                    If reader!Pago = 1 Then
                        fila!Texto4 = "Tarjeta/Mixto"
                    Else
                        Dim nomForma As String = Principal.obtenerNomFormaPagoXCodigo(bd_anterior, reader!Pago)
                        fila!Texto4 = nomForma
                    End If
                    fila!Numerico2 = reader!tarjeta
                    ' Resetting to 0 leaves the flag ready for the next mixed-payment invoice.
                    contar_agrupacion = 0
                End If
            End If

            dt.Rows.Add(fila)
        End While
        reader.Read()


        ' Saves every row added in the loop, including both rows of each split payment.
        da.Update(dt)


        ' campo cantidad gastos
        ' ****************************
        bdInformes.GrabacionBD("update informes set numerico5= " & Replace(totalGastos, ",", "."))
        ' *****************************


        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "', " &
                            "                    TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "', " &
                            "                    fecha1= #" & Format(desde, formatoFecha) & "#, " &
                            "                    fecha2= #" & Format(hasta, formatoFecha) & "#")

        ' Titulos informe
        ' ******************************
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            ' Translated column headers, escaped for SQL like the other labels. texto16 is written
            ' twice in this branch, and the later "Total Gastos" value is the one that remains.
            bdInformes.GrabacionBD("update informes set texto26='" & Replace(Principal.traducirTexto(bd_anterior, "Fecha"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto25='" & Replace(Principal.traducirTexto(bd_anterior, "Numero"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto22='" & Replace(Principal.traducirTexto(bd_anterior, "Telefono"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto27='" & Replace(Principal.traducirTexto(bd_anterior, "Hora Ap."), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto28='" & Replace(Principal.traducirTexto(bd_anterior, "Hora Cierre"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto29='" & Replace(Principal.traducirTexto(bd_anterior, "F. Pago"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto30='" & Replace(Principal.traducirTexto(bd_anterior, "Importe"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto31='" & Replace(Principal.traducirTexto(bd_anterior, "Impuesto"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto32='" & Replace(Principal.traducirTexto(bd_anterior, "Total"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto2='" & Replace(Principal.traducirTexto(bd_anterior, "Zona"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto23='" & Replace(Principal.traducirTexto(bd_anterior, "Descuento"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto24='" & Replace(Principal.traducirTexto(bd_anterior, "Recargo"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & Replace(Principal.traducirTexto(bd_anterior, "Totalizado por Forma de Pago"), "'", "''") & "'")

            bdInformes.GrabacionBD("update informes set texto14='" & Replace(Principal.traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(Principal.traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(Principal.traducirTexto(bd_anterior, "Cantidad"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(Principal.traducirTexto(bd_anterior, "VENTAS TOTALES A DOMICILIO"), "'", "''") & "'")

            bdInformes.GrabacionBD("update informes set texto18='" & Replace(Principal.traducirTexto(bd_anterior, "Total Descuentos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto19='" & Replace(Principal.traducirTexto(bd_anterior, "Total Recargos"), "'", "''") & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & Replace(Principal.traducirTexto(bd_anterior, "Total Gastos"), "'", "''") & "'")
        Else
            ' Fixed Spanish headers; as in the translated branch, the final write to texto16
            ' leaves "Total Gastos".
            bdInformes.GrabacionBD("update informes set texto26='" & "Fecha" & "'")
            bdInformes.GrabacionBD("update informes set texto25='" & "Numero" & "'")
            bdInformes.GrabacionBD("update informes set texto22='" & "Telefono" & "'")
            bdInformes.GrabacionBD("update informes set texto27='" & "Hora Ap." & "'")
            bdInformes.GrabacionBD("update informes set texto28='" & "Hora Cierre" & "'")
            bdInformes.GrabacionBD("update informes set texto29='" & "F. Pago" & "'")
            bdInformes.GrabacionBD("update informes set texto30='" & "Importe" & "'")
            bdInformes.GrabacionBD("update informes set texto31='" & "Impuesto" & "'")
            bdInformes.GrabacionBD("update informes set texto32='" & "Total" & "'")
            bdInformes.GrabacionBD("update informes set texto2='" & "Zona" & "'")
            bdInformes.GrabacionBD("update informes set texto23='" & "Descuento" & "'")
            bdInformes.GrabacionBD("update informes set texto24='" & "Recargo" & "'")
            bdInformes.GrabacionBD("update informes set texto13='" & "Totalizado por Forma de Pago" & "'")

            bdInformes.GrabacionBD("update informes set texto14='" & "Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & "Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & "VENTAS TOTALES A DOMICILIO" & "'")
            bdInformes.GrabacionBD("update informes set texto18='" & "Total Descuentos" & "'")
            bdInformes.GrabacionBD("update informes set texto19='" & "Total Recargos" & "'")
            bdInformes.GrabacionBD("update informes set texto16='" & "Total Gastos" & "'")
        End If


    End Sub

End Class
