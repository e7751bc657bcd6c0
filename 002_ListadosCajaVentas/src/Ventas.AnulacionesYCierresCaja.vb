' Builds two reports for the period desde–hasta by copying rows from the sales database
' (bd_anterior) into the informes table that the report layouts read. Each method loads informes
' into a DataTable through an OleDbDataAdapter, adds one row per source record and inserts the new
' rows with Update. It then stamps header columns (company name, address, period labels) with
' UPDATE statements that have no WHERE clause, so they reach every row in informes.
' crearInformeAnulacionesDelDia gathers whole-ticket cancellations, partial cancellations and
' discounts. CierresCajaFormatoTicket lists cash-register closings.
Imports System.Data.OleDb
Partial Public Class Ventas



    Public Sub crearInformeAnulacionesDelDia()
        Dim sql As String
        Dim Registros As DataTableReader
        Dim data As DataTable
        ' The one SELECT gives the DataTable its schema and lets the command builder derive the
        ' INSERT used by Update.
        Dim DAInformes As New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim odr As DataRow
        Dim CBInformes As New OleDbCommandBuilder(DAInformes)

        Dim resumenAcumulado = 0
        Dim contador As Integer

        Dim ultimafac As String = "-1"
        Dim salto As Integer = 0


        'tabla



        data = New DataTable

        ' True makes the generated INSERT name its parameters after the informes columns.
        DAInformes.InsertCommand = CBInformes.GetInsertCommand(True)
        ' Filling first gives the table the informes columns, so names such as texto21 resolve on
        ' new rows; the loaded rows stay Unchanged and Update does not insert them again.
        DAInformes.Fill(data)


        'CONSULTAS CONTRA LA BBDD

        'ANULACIONES TOTALES ANTERIORES A LA ENTRADA EN VIGNOR DE LA VENTA
        sql = "SELECT cabecera_factura_anulaciones.Camarero, " & _
              "       cabecera_factura_anulaciones.Numero, " & _
              "       Detalle_factura_anulaciones.impuesto, " & _
              "       mesas.NumMesa, " & _
              "       cabecera_factura_anulaciones.Fecha, " & _
              "       cabecera_factura_anulaciones.Pago, " & _
              "       cabecera_factura_anulaciones.Hora_Inicio, " & _
              "       Detalle_factura_anulaciones.Producto, " & _
              "       cabecera_factura_anulaciones.Borrar, " & _
              "       Detalle_factura_anulaciones.Unidades, " & _
              "       Detalle_factura_anulaciones.Precio, " & _
              "       Detalle_factura_anulaciones.servido, " & _
              "       detalle_factura_anulaciones.FechaAnulacion, " & _
              "       detalle_factura_anulaciones.nombrecamarero, " & _
              "       Detalle_factura_anulaciones.num_facturaorigen " & _
              "FROM (cabecera_factura_anulaciones LEFT JOIN mesas ON cabecera_factura_anulaciones.Mesa = mesas.codigo) " & _
              "      RIGHT JOIN Detalle_factura_anulaciones ON cabecera_factura_anulaciones.Numero = Detalle_factura_anulaciones.Num_Factura " & _
              " WHERE    detalle_factura_anulaciones.FechaAnulacion between #" & Format(desde, formatoFecha) & "# " & _
              "   and #" & Format(hasta, formatoFecha) & "# and cabecera_factura_anulaciones.Numero is not null"
        ' A whole ticket cancelled has its header in cabecera_factura_anulaciones; lines with no
        ' such header are partial cancellations and are read by the next query.
        Registros = bd_anterior.ConsultaBD_DataTableReader(sql)
        contador = 0
        ' The RIGHT JOIN keeps every cancelled line, and mesas is left-joined, so nummesa is
        ' DBNull when the table code has no match.
        Do While Registros.Read
            odr = data.NewRow

            odr!texto21 = Registros!nombrecamarero
            odr!texto11 = Registros!nummesa
            odr!doble1 = Registros!precio

            odr!Texto5 = Format(Registros!FechaAnulacion, "dd/MM/yyyy")

            odr!texto8 = Registros!producto
            ' FormatoTicket picks between a full description and a one- or two-letter code; the
            ' same pattern labels every row below.
            odr!texto9 = IIf(FormatoTicket = False, "Anulación Total de un ticket de venta", "T")

            odr!entero3 = Registros!unidades



            odr!numerico20 = Registros!unidades

            odr!Numerico1 = Registros!impuesto
            ' Net amount is price minus tax, e.g. precio 12.10 and impuesto 2.10 give Numerico2 =
            ' 10.00.
            odr!Numerico2 = CDbl(Registros!precio) - CDbl(odr!Numerico1)

            ' numerico10 carries the ticket number so lines from one cancelled ticket can be told
            ' apart.
            odr!numerico10 = Registros!numero
            data.Rows.Add(odr)

        Loop
        Registros.Close()



        'ANULACIONES PRODUCTOS SIN COBRAR
        sql = "SELECT cabecera_factura_anulaciones.Camarero, " & _
                "       cabecera_factura_anulaciones.Numero, " & _
                "       Detalle_factura_anulaciones.impuesto, " & _
                "       mesas.NumMesa, " & _
                "       cabecera_factura_anulaciones.Fecha, " & _
                "       cabecera_factura_anulaciones.Pago, " & _
                "       cabecera_factura_anulaciones.Hora_Inicio, " & _
                "       Detalle_factura_anulaciones.Producto, " & _
                "       cabecera_factura_anulaciones.Borrar, " & _
                "       Detalle_factura_anulaciones.Unidades, " & _
                "       Detalle_factura_anulaciones.Precio, " & _
                "       Detalle_factura_anulaciones.servido, " & _
                "       detalle_factura_anulaciones.FechaAnulacion, " & _
                "       detalle_factura_anulaciones.nombrecamarero, " & _
                "       detalle_factura_anulaciones.num_factura, " & _
                "       Detalle_factura_anulaciones.num_facturaorigen " & _
                "FROM (cabecera_factura_anulaciones LEFT JOIN mesas ON cabecera_factura_anulaciones.Mesa = mesas.codigo) " & _
                "      RIGHT JOIN Detalle_factura_anulaciones ON cabecera_factura_anulaciones.Numero = Detalle_factura_anulaciones.Num_Factura " & _
                " WHERE     detalle_factura_anulaciones.FechaAnulacion between #" & Format(desde, formatoFecha) & "# " & _
                "   and #" & Format(hasta, formatoFecha) & "# and cabecera_factura_anulaciones.Numero is null"
        Registros = bd_anterior.ConsultaBD_DataTableReader(sql)
        contador = 0
        ' Rows start as partial cancellations and may be relabelled below; the later checks win,
        ' so the servido test overrides the origin test.
        Do While Registros.Read
            'meter datos en informes
            odr = data.NewRow
            odr!texto21 = Registros!nombrecamarero
            odr!texto11 = Registros!nummesa
            odr!doble1 = Registros!precio

            odr!Texto5 = Format(Registros!FechaAnulacion, "dd/MM/yyyy")

            odr!texto8 = Registros!producto
            odr!texto9 = IIf(FormatoTicket = False, "Anulación Parcial de una venta (Sin cobrar)", "P")
            odr!entero3 = Registros!unidades

            odr!numerico20 = Registros!unidades
            odr!Numerico1 = Registros!impuesto
            odr!Numerico2 = CDbl(Registros!precio) - CDbl(odr!Numerico1)

            ' With an origin ticket, numerico10 gets its number and any value other than -1
            ' relabels the line FC; e.g. origen 1234 gives FC, origen -1 keeps P. Without one,
            ' numerico11 gets the line's own num_factura instead.
            If Not IsDBNull(Registros!num_facturaorigen) Then
                odr!numerico10 = Registros!num_facturaorigen
                If Registros!num_facturaorigen <> -1 Then
                    odr!texto9 = IIf(FormatoTicket = False, "Eliminacion Parcial de una venta ya cobrada", "FC")
                End If
            Else
                odr!numerico11 = Registros!num_factura
            End If

            ' A non-zero servido gives C whatever the origin check set, e.g. origen 1234 with
            ' servido 1 ends as C.
            If Not IsDBNull(Registros!servido) Then
                If Registros!servido <> 0 Then
                    odr!texto9 = IIf(FormatoTicket = False, "Producto enviado a cocina y eliminado", "C")
                End If
            End If

            data.Rows.Add(odr)
        Loop
        Registros.Close()


        ' Lines come from the live sales tables; the WHERE on Detalle_factura columns drops
        ' headers the LEFT JOIN left without details, keeping only discounted lines or lines with
        ' codigo -99.
        sql = "Select Detalle_factura.impuesto, " & _
                "       Cabecera_Factura.FechaVenta, " & _
                "       Cabecera_Factura.hora, " & _
                "       Detalle_Factura.Producto, " & _
                "       Detalle_Factura.Unidades, " & _
                "       Detalle_Factura.Precio, " & _
                "       Detalle_Factura.codigo, " & _
                "       Detalle_Factura.num_factura, " & _
                "       Detalle_Factura.NombreCamarero, " & _
                "       Detalle_Factura.producto, " & _
                "       Detalle_Factura.Precio, " & _
                "       Detalle_Factura.Descuento " & _
                "  From Cabecera_Factura left join Detalle_Factura on Cabecera_Factura.Numero = Detalle_factura.Num_Factura " & _
                " Where Cabecera_Factura.fechaventa between #" & Format(desde, formatoFecha) & "# " & _
                "And #" & Format(hasta, formatoFecha) & "#  " & _
                " And (Detalle_factura.descuento >0 or Detalle_factura.codigo = -99)"


        Registros = bd_anterior.ConsultaBD_DataTableReader(sql)

        contador = 0
        Do While Registros.Read
            odr = data.NewRow
            odr!texto9 = "F"
            odr!texto21 = Registros!NombreCamarero
            ' The ticket number is stored both as text here and as a number in numerico10.
            odr!texto22 = Registros!num_factura
            odr!texto11 = ""
            odr!fecha4 = Registros!hora
            odr!Texto5 = Format(Registros!fechaVenta, "dd/MM/yyyy")
            odr!texto8 = Registros!producto
            odr!texto9 = IIf(FormatoTicket = False, "Descuento realizado a una venta", "D")
            odr!entero3 = Registros!unidades
            odr!numerico20 = Registros!unidades
            ' For codigo -99 the signs are dropped before storing, e.g. precio -50 and impuesto -8
            ' give doble1 50, Numerico1 8 and Numerico2 42.
            If Registros!codigo = -99 Then
                'En el caso de venta por entidades la columna precio       contine el precio de coste y la columna impuesto el importe del IVA
                odr!doble1 = Math.Abs(Registros!precio)
                odr!Numerico1 = Math.Abs(Registros!impuesto)
                odr!Numerico2 = Math.Abs(CDbl(Registros!precio)) - Math.Abs(CDbl(odr!Numerico1))
            Else
                ' Other lines store only the discount amount, without sign; Numerico1 and
                ' Numerico2 stay empty for them.
                odr!doble1 = Math.Abs(Registros!descuento)
            End If


            odr!numerico10 = Registros!num_factura
            data.Rows.Add(odr)
        Loop
        Registros.Close()


        'GRABAR DATATABLE EN TABLA INFORMES
        DAInformes.Update(data)



        'DAR DATOS DE CABECERA
        Call bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "', " & _
                    "                    TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "', " & _
                    "                    fecha1= #" & Format(desde, formatoFecha) & "#, " & _
                    "                    fecha2= #" & Format(hasta, formatoFecha) & "#")

        ' Labels go through traducirTexto for any language other than Castellano, compared
        ' case-insensitively. Every text is passed through Replace to double its single quotes so
        ' the SQL literal stays closed.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            Call bdInformes.GrabacionBD("update informes set texto14='" & Replace(Principal.traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto15='" & Replace(Principal.traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto17='" & Replace(Principal.traducirTexto(bd_anterior, "Modificacion/Eliminacion y Descuentos Realizados en Ventas"), "'", "''") & "'")
        Else
            Call bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            ' The Castellano branch writes the same three labels literally, so both branches fill
            ' texto14, texto15 and texto17.
            Call bdInformes.GrabacionBD("update informes set texto17='Modificacion/Eliminacion y Descuentos Realizados en Ventas'")
        End If
    End Sub

    ''' <summary>
    ''' Lists each cash-register closing in the period as one informes row, with the same load,
    ''' insert and header steps as the cancellations report.
    ''' </summary>
    Public Sub CierresCajaFormatoTicket()
        Dim sql As String
        Dim Registros As DataTableReader
        Dim data As DataTable
        Dim DAInformes As New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim odr As DataRow
        Dim CBInformes As New OleDbCommandBuilder(DAInformes)

        'tabla
        data = New DataTable
        DAInformes.InsertCommand = CBInformes.GetInsertCommand(True)
        DAInformes.Fill(data)

        'CONSULTAS CONTRA LA BBDD

        'Cabecera
        'Rellenando el Dataset
        sql = "Select * from cierre_caja where fecha between #" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "#"

        Registros = bd_anterior.ConsultaBD_DataTableReader(sql)

        Do While Registros.Read
            odr = data.NewRow
            ' fecha1 keeps only the date part of the closing, and fecha2 gets its time as "HH:mm".
            odr!fecha1 = CDate(Registros!fecha).Date
            odr!fecha2 = Format(Registros!hora, "HH:mm")
            odr!Numerico1 = Registros!recuento
            ' caja is stored negated so the three amounts can simply be added.
            odr!Numerico3 = -Registros!caja
            odr!Texto3 = Registros!nom_empleado
            odr!Numerico2 = Registros!tarjeta
            ' doble1 is recuento + tarjeta − caja, e.g. recuento 500, tarjeta 200 and caja 650
            ' give 50.
            odr!doble1 = odr!Numerico1 + odr!Numerico2 + odr!Numerico3
            data.Rows.Add(odr)
        Loop
        Registros.Close()

        'GRABAR DATATABLE EN TABLA INFORMES
        DAInformes.Update(data)


        'DAR DATOS DE CABECERA
        Call bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Principal.Emp_Nombre, "'", "''") & "', " & _
                    "                    TEXTO34= '" & Replace(Principal.Emp_Dir, "'", "''") & "'")

        ' The header update here leaves fecha1 and fecha2 alone because each row already carries
        ' its own closing date and time in them; only the period labels are written, translated or
        ' literal.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            Call bdInformes.GrabacionBD("update informes set texto14='" & Replace(Principal.traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto15='" & Replace(Principal.traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
        Else
            Call bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            Call bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
        End If
    End Sub

End Class
