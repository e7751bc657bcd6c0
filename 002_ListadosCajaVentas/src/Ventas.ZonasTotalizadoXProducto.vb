' Builds the sales-by-zone report totalled by product. It reads invoice lines for the desde to
' hasta range, and receipt (boleta) lines as well when ChilePeru is set, and turns each line into
' a new row of the informes table. Lines arrive ordered by invoice and index, so a menu line (Menu
' = -1) is directly followed by its component lines (orden > 0). A nested read-ahead loop files
' those components under the menu's producto and codigo, and the otraFila flag hands the first
' non-component row back to the outer loop without losing it. The new rows are inserted through
' the data adapter before the UPDATE statements run, so the header texts written by those
' statements reach them too.
Imports System.Data.OleDb
Imports UtilidadesNet

Partial Public Class Ventas


    ''' <summary>
    ''' Reads values it does not declare: desde, hasta, formatoFecha, modoCaja, ChilePeru,
    ''' Emp_Nombre, Emp_Dir and idiomaTrad, plus the bd_anterior, bdInformes and conexioninformes
    ''' data access. It returns nothing; its whole result is the rows and texts it writes into
    ''' informes.
    ''' </summary>
    Sub crearInformeVentasPorZonasTotalizadoXProducto()

        Dim reader As DataTableReader, readerLinea As DataTableReader
        Dim readerzonas As DataTableReader
        Dim MenuOrden As String = "-1"
        Dim MenuOrden2 As Integer = 0
        ' nombreGrupo and codGrupo are declared outside both passes, so they carry the last menu
        ' line's producto and codigo from row to row and from the invoice pass into the boleta
        ' pass.
        Dim nombreGrupo As String, codGrupo As String

        ' dtInfor is filled with the rows informes already holds. Fill leaves those rows
        ' Unchanged, so the later Update sends only the rows this method adds.
        Dim dtInfor As New DataTable
        Dim adInformes As New OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes = New OleDb.OleDbCommandBuilder(adInformes)
        ' GetInsertCommand(True) names the insert parameters after the column names. Only an
        ' insert command is set up, which is all Update needs for newly added rows.
        adInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        adInformes.Fill(dtInfor)

        Dim ssql As String
        ' The aliases give each line separate line-level discount and surcharge (detDescuento,
        ' detRecargo) and header-level ones (descuento, recargo), plus the product's stored cost
        ' and price. The dates use #...# Access literals in formatoFecha, and BETWEEN includes
        ' both ends. The LIKE join takes productos.codigo as the pattern, so a line whose code
        ' matches no product yields no row. Ordering by num_factura and indice keeps each menu
        ' line directly ahead of its components, which the grouping below depends on.
        ssql = "Select detalle_factura.*,
                         cabecera_Factura.*,
                         cabecera_Factura.recargo as recargo,
                         cabecera_Factura.descuento as descuento,
                         detalle_factura.Descuento as detDescuento,
                         detalle_factura.Recargo as detRecargo,
                         productos.coste as pCoste,
                         productos.precio as pPrecio
                         from detalle_Factura,cabecera_factura,productos
                         where detalle_factura.num_factura= cabecera_Factura.numero 
                         and cabecera_factura.fechaventa between#" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# 
                         and detalle_factura.codigo like productos.codigo order by num_factura,indice"
        reader = bd_anterior.ConsultaBD_DataTableReader(ssql)
        ' otraFila is True when the inner loop has already read a row that it does not own. The
        ' outer loop must then process that current row instead of calling Read again.
        Dim otraFila As Boolean = False

        ' OrElse short-circuits, so Read is skipped whenever otraFila is set. The loop ends only
        ' when otraFila is False and Read returns False.
        While (otraFila OrElse reader.Read())
            otraFila = False
            ' NewRow only creates a detached row with the table's schema. A row that never reaches
            ' Rows.Add is simply dropped, as happens when orden is not 0.
            Dim dr As DataRow = dtInfor.NewRow
            ' Only rows with orden 0 start an entry. A row with any other orden that reaches this
            ' point, such as a component with no menu line ahead of it in the ordering, adds
            ' nothing.
            If reader.Item("orden") = 0 Then
                If reader.Item("Menu") = -1 Then
                    dr("texto21") = reader.Item("producto")
                    dr("texto22") = reader.Item("codigo")
                    dr("texto23") = reader.Item("codigo")
                    dr("Texto5") = "      " & reader.Item("producto")
                    dr("Numerico1") = 0
                    ' Numerico2 is the net line amount and numerico10 keeps the gross one. For
                    ' example, precio 20, detDescuento 2 and detRecargo 1 give 20 - 2 + 1 = 19 in
                    ' Numerico2 and 20 in numerico10.
                    dr("Numerico2") = reader.Item("precio") - reader.Item("detDescuento") + reader.Item("detRecargo")
                    dr("numerico10") = reader.Item("precio")
                    dr("Numerico3") = reader.Item("unidades")
                    dr("numerico5") = reader.Item("detDescuento")
                    dr("numerico6") = reader.Item("detRecargo")
                    ' In Fast mode the zone key is the sale mode rather than the zone. A modoventa
                    ' outside 0 to 4 matches no Case, so texto35 is not assigned.
                    If modoCaja = Fast Then
                        dr("numerico22") = reader.Item("modoventa")
                        Select Case reader.Item("modoventa")
                            Case 0
                                dr("texto35") = "Zona: Local"
                            Case 1
                                dr("texto35") = "Zona: Llevar"
                            Case 2
                                dr("texto35") = "Zona: Recogida"
                            Case 3
                                dr("texto35") = "Zona: A Domicilio"
                            Case 4
                                ' Mode 4 looks up the name of Zona_Venta, while numerico22 keeps
                                ' the value 4 from modoventa.
                                dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))
                        End Select

                    Else
                        ' Outside Fast mode both the key and the label come from Zona_Venta.
                        dr("numerico22") = reader.Item("Zona_Venta")
                        dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))


                    End If
                    ' These two checks run after the mode-specific block, so they override it in
                    ' either mode. For example, in Fast mode modoventa 1 with Zona_Venta 0 ends as
                    ' numerico22 0 and texto35 "Zona: Cobro Parcial".
                    If reader.Item("Zona_Venta") = 0 Then
                        dr("numerico22") = reader.Item("Zona_Venta")
                        dr("texto35") = "Zona: Cobro Parcial"
                    End If
                    If reader.Item("Zona_Venta") = -1 Then
                        dr("numerico22") = reader.Item("Zona_Venta")
                        dr("texto35") = "Zona: Caja Rapida"
                    End If
                    ' pcoste and pPrecio are the product's stored cost and price from productos,
                    ' not values from the sale line.
                    dr("numerico14") = reader.Item("pcoste")
                    dr("numerico11") = reader.Item("pPrecio")
                    ' The margin uses the line-level detRecargo and detDescuento, as Numerico2
                    ' does; precio is the line amount for all its units. For example, precio 20,
                    ' detRecargo 0, detDescuento 2, pcoste 4 and unidades 3 give (20 + 0 - 2) - 4 * 3 = 6.
                    dr("numerico15") = (reader.Item("precio") + reader.Item("detRecargo") - reader.Item("detDescuento")) - (reader.Item("pcoste") * reader.Item("unidades"))
                    ' The menu row is added before the inner loop moves the reader, because after
                    ' that the reader no longer points at the menu line.
                    dtInfor.Rows.Add(dr)
                    ' nombreGrupo takes the menu's producto and codGrupo takes its codigo.
                    ' Component rows copy both into texto21 and texto22 so they group under the
                    ' same keys as the menu row.
                    nombreGrupo = reader.Item("producto")
                    codGrupo = reader.Item("codigo")

                        ' The inner loop advances the shared reader itself. Every row it consumes
                        ' is either added as a component or handed back through otraFila.
                        Dim bandera As Boolean = False
                        While Not bandera AndAlso reader.Read
                            ' The first row whose orden is not above 0 sets bandera and ends the
                            ' component loop; the outer loop then handles that row.
                            If reader.Item("orden") > 0 Then
                                ' A component row takes its grouping keys from the menu (the
                                ' comment above the assignment to nombreGrupo), and only texto23
                                ' and Texto5 identify the component itself.
                                dr = dtInfor.NewRow
                                dr("texto21") = nombreGrupo
                                dr("texto22") = codGrupo
                                dr("texto23") = reader.Item("codigo")
                                dr("Texto5") = "      " & reader.Item("producto")
                                dr("Numerico1") = 0
                                ' Component rows store the gross precio in Numerico2 without line
                                ' adjustments. No numerico15 margin is assigned on this path.
                                dr("Numerico2") = reader.Item("precio")
                                dr("numerico10") = reader.Item("precio")
                                dr("Numerico3") = reader.Item("unidades")
                                ' numerico5 and numerico6 here read the descuento and recargo
                                ' aliases taken from cabecera_Factura, not the detDescuento and
                                ' detRecargo that menu and plain rows use.
                                dr("numerico5") = reader.Item("descuento")
                                dr("numerico6") = reader.Item("recargo")
                                ' This Zona_Venta value is overwritten by the Fast-mode block, and
                                ' again by the 0 and -1 checks, so the final numerico22 follows
                                ' the same rules as for menu rows.
                                dr("numerico22") = reader.Item("Zona_Venta")
                                dr("numerico14") = reader.Item("pcoste")
                                dr("numerico11") = reader.Item("pPrecio")
                                If modoCaja = Fast Then
                                    dr("numerico22") = reader.Item("modoventa")
                                    Select Case reader.Item("modoventa")
                                        Case 0
                                            dr("texto35") = "Zona: Local"
                                        Case 1
                                            dr("texto35") = "Zona: Llevar"
                                        Case 2
                                            dr("texto35") = "Zona: Recogida"
                                        Case 3
                                            dr("texto35") = "Zona: A Domicilio"
                                        Case 4
                                            dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))
                                    End Select

                                Else
                                    dr("numerico22") = reader.Item("Zona_Venta")
                                    dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))


                                End If
                                If reader.Item("Zona_Venta") = 0 Then
                                    dr("numerico22") = reader.Item("Zona_Venta")
                                    dr("texto35") = "Zona: Cobro Parcial"
                                End If
                                If reader.Item("Zona_Venta") = -1 Then
                                    dr("numerico22") = reader.Item("Zona_Venta")
                                    dr("texto35") = "Zona: Caja Rapida"
                                End If
                                ' Each matching component is added as soon as it is built, because
                                ' the next Read replaces the reader's current values.
                                dtInfor.Rows.Add(dr)
                            Else
                                bandera = True
                                ' If the data runs out inside the inner loop, otraFila stays
                                ' False, so the outer Read returns False and both loops end.
                                otraFila = True
                            End If
                        End While
                Else

                    ' This fresh row replaces the one created at the top of the iteration, which
                    ' is never added.
                    dr = dtInfor.NewRow
                    ' For a plain product line, codGrupo still holds the codigo of the last
                    ' menu line read. It is Nothing if no menu line has been read yet, and that
                    ' value goes into both the family lookup and texto22.
                    dr("texto21") = obtenerNomFamilia(bd_anterior, reader.Item("codigo"), codGrupo)
                    dr("texto22") = codGrupo
                    ' texto23 carries the line's own codigo, so plain products are distinguished
                    ' within whatever group texto21 and texto22 place them in.
                    dr("texto23") = reader.Item("codigo")
                    dr("Texto5") = "      " & reader.Item("producto")
                    dr("Numerico1") = 0
                    dr("Numerico2") = reader.Item("precio") - reader.Item("detDescuento") + reader.Item("detRecargo")
                    dr("numerico10") = reader.Item("precio")
                    dr("Numerico3") = reader.Item("unidades")
                    dr("numerico5") = reader.Item("detDescuento")
                    dr("numerico6") = reader.Item("detRecargo")
                    If modoCaja = Fast Then
                        dr("numerico22") = reader.Item("modoventa")
                        Select Case reader.Item("modoventa")
                            Case 0
                                dr("texto35") = "Zona: Local"
                            Case 1
                                dr("texto35") = "Zona: Llevar"
                            Case 2
                                dr("texto35") = "Zona: Recogida"
                            Case 3
                                dr("texto35") = "Zona: A Domicilio"
                            Case 4
                                dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))
                        End Select

                    Else
                        dr("numerico22") = reader.Item("Zona_Venta")
                        dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))


                    End If
                    If reader.Item("Zona_Venta") = 0 Then
                        dr("numerico22") = reader.Item("Zona_Venta")
                        dr("texto35") = "Zona: Cobro Parcial"
                    End If
                    If reader.Item("Zona_Venta") = -1 Then
                        dr("numerico22") = reader.Item("Zona_Venta")
                        dr("texto35") = "Zona: Caja Rapida"
                    End If
                    dr("numerico14") = reader.Item("pcoste")
                    dr("numerico11") = reader.Item("pPrecio")
                    ' Same margin formula as for menu rows: net line amount minus unit cost times
                    ' units.
                    dr("numerico15") = (reader.Item("precio") + reader.Item("detRecargo") - reader.Item("detDescuento")) - (reader.Item("pcoste") * reader.Item("unidades"))
                    dtInfor.Rows.Add(dr)
                End If
            End If
        End While
        ' The reader is closed before the boleta pass reassigns the variable to a new reader.
        reader.Close()
        ' When ChilePeru is set, receipt lines (boleta) are added with the same mapping.
        ' nombreGrupo and codGrupo keep the values left by the invoice pass.
        If ChilePeru Then
            ' Same query shape over the boleta tables and the same date range. otraFila is always
            ' False here, because the invoice loop can only exit when otraFila is False and Read
            ' fails, so this loop starts with a fresh Read.
            ssql = "Select detalle_boleta.*,
                         cabecera_boleta.*,
                         cabecera_boleta.recargo as recargo,
                         cabecera_boleta.descuento as descuento,
                         detalle_boleta.Descuento as detDescuento,
                         detalle_boleta.Recargo as detRecargo,
                         productos.coste as pCoste,
                         productos.precio as pPrecio
                         from detalle_boleta,cabecera_boleta,productos
                         where detalle_boleta.num_factura= cabecera_boleta.numero 
                         and cabecera_boleta.fechaventa between#" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# 
                         and detalle_boleta.codigo like productos.codigo order by num_factura,indice"
            reader = bd_anterior.ConsultaBD_DataTableReader(ssql)
            ' The boleta rows go through the same mapping as invoice rows and land in the same
            ' dtInfor, so both kinds of document are totalled together.
            While (otraFila OrElse reader.Read())
                otraFila = False
                Dim dr As DataRow = dtInfor.NewRow
                If reader.Item("orden") = 0 Then
                    ' As in the invoice pass, Menu = -1 marks a menu line whose components follow
                    ' under orden > 0.
                    If reader.Item("Menu") = -1 Then
                        dr("texto21") = reader.Item("producto")
                        dr("texto22") = reader.Item("codigo")
                        dr("texto23") = reader.Item("codigo")
                        dr("Texto5") = "      " & reader.Item("producto")
                        dr("Numerico1") = 0
                        dr("Numerico2") = reader.Item("precio") - reader.Item("detDescuento") + reader.Item("detRecargo")
                        dr("numerico10") = reader.Item("precio")
                        dr("Numerico3") = reader.Item("unidades")
                        dr("numerico5") = reader.Item("detDescuento")
                        dr("numerico6") = reader.Item("detRecargo")
                        If modoCaja = Fast Then
                            dr("numerico22") = reader.Item("modoventa")
                            Select Case reader.Item("modoventa")
                                Case 0
                                    dr("texto35") = "Zona: Local"
                                Case 1
                                    dr("texto35") = "Zona: Llevar"
                                Case 2
                                    dr("texto35") = "Zona: Recogida"
                                Case 3
                                    dr("texto35") = "Zona: A Domicilio"
                                Case 4
                                    dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))
                            End Select

                        Else
                            dr("numerico22") = reader.Item("Zona_Venta")
                            dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))
                        End If
                        If reader.Item("Zona_Venta") = 0 Then
                            dr("numerico22") = reader.Item("Zona_Venta")
                            dr("texto35") = "Zona: Cobro Parcial"
                        End If
                        If reader.Item("Zona_Venta") = -1 Then
                            dr("numerico22") = reader.Item("Zona_Venta")
                            dr("texto35") = "Zona: Caja Rapida"
                        End If
                        dr("numerico14") = reader.Item("pcoste")
                        dr("numerico11") = reader.Item("pPrecio")
                        dr("numerico15") = (reader.Item("precio") + reader.Item("detRecargo") - reader.Item("detDescuento")) - (reader.Item("pcoste") * reader.Item("unidades"))
                        dtInfor.Rows.Add(dr)
                        ' Overwrites the group values left by the invoice pass once the first
                        ' boleta menu line is read.
                        nombreGrupo = reader.Item("producto")
                        codGrupo = reader.Item("codigo")

                            ' Same read-ahead as the invoice pass: a non-component row sets
                            ' otraFila and goes back to the outer loop.
                            Dim bandera As Boolean = False
                            While Not bandera AndAlso reader.Read
                                If reader.Item("orden") > 0 Then
                                    dr = dtInfor.NewRow
                                    dr("texto21") = nombreGrupo
                                    dr("texto22") = codGrupo
                                    dr("texto23") = reader.Item("codigo")
                                    dr("Texto5") = "      " & reader.Item("producto")
                                    dr("Numerico1") = 0
                                    ' As for invoice components, Numerico2 keeps the gross precio,
                                    ' numerico5 and numerico6 take the header-level aliases, and
                                    ' no margin is set.
                                    dr("Numerico2") = reader.Item("precio")
                                    dr("numerico10") = reader.Item("precio")
                                    dr("Numerico3") = reader.Item("unidades")
                                    dr("numerico5") = reader.Item("descuento")
                                    dr("numerico6") = reader.Item("recargo")
                                    dr("numerico22") = reader.Item("Zona_Venta")
                                    dr("numerico14") = reader.Item("pcoste")
                                    dr("numerico11") = reader.Item("pPrecio")
                                    If modoCaja = Fast Then
                                        dr("numerico22") = reader.Item("modoventa")
                                        Select Case reader.Item("modoventa")
                                            Case 0
                                                dr("texto35") = "Zona: Local"
                                            Case 1
                                                dr("texto35") = "Zona: Llevar"
                                            Case 2
                                                dr("texto35") = "Zona: Recogida"
                                            Case 3
                                                dr("texto35") = "Zona: A Domicilio"
                                            Case 4
                                                dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))
                                        End Select

                                    Else
                                        dr("numerico22") = reader.Item("Zona_Venta")
                                        dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))


                                    End If
                                    If reader.Item("Zona_Venta") = 0 Then
                                        dr("numerico22") = reader.Item("Zona_Venta")
                                        dr("texto35") = "Zona: Cobro Parcial"
                                    End If
                                    If reader.Item("Zona_Venta") = -1 Then
                                        dr("numerico22") = reader.Item("Zona_Venta")
                                        dr("texto35") = "Zona: Caja Rapida"
                                    End If
                                    dtInfor.Rows.Add(dr)
                                Else
                                    bandera = True
                                    otraFila = True
                                End If
                            End While
                    Else

                        dr = dtInfor.NewRow
                        ' Before any boleta menu line has been read, codGrupo still holds the last
                        ' invoice menu codigo, or Nothing if there was none.
                        dr("texto21") = obtenerNomFamilia(bd_anterior, reader.Item("codigo"), codGrupo)
                        dr("texto22") = codGrupo
                        dr("texto23") = reader.Item("codigo")
                        dr("Texto5") = "      " & reader.Item("producto")
                        dr("Numerico1") = 0
                        dr("Numerico2") = reader.Item("precio") - reader.Item("detDescuento") + reader.Item("detRecargo")
                        dr("numerico10") = reader.Item("precio")
                        dr("Numerico3") = reader.Item("unidades")
                        dr("numerico5") = reader.Item("detDescuento")
                        dr("numerico6") = reader.Item("detRecargo")
                        If modoCaja = Fast Then
                            dr("numerico22") = reader.Item("modoventa")
                            Select Case reader.Item("modoventa")
                                Case 0
                                    dr("texto35") = "Zona: Local"
                                Case 1
                                    dr("texto35") = "Zona: Llevar"
                                Case 2
                                    dr("texto35") = "Zona: Recogida"
                                Case 3
                                    dr("texto35") = "Zona: A Domicilio"
                                Case 4
                                    dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))
                            End Select

                        Else
                            dr("numerico22") = reader.Item("Zona_Venta")
                            dr("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, reader.Item("Zona_Venta"))


                        End If
                        If reader.Item("Zona_Venta") = 0 Then
                            dr("numerico22") = reader.Item("Zona_Venta")
                            dr("texto35") = "Zona: Cobro Parcial"
                        End If
                        If reader.Item("Zona_Venta") = -1 Then
                            dr("numerico22") = reader.Item("Zona_Venta")
                            dr("texto35") = "Zona: Caja Rapida"
                        End If
                        dr("numerico14") = reader.Item("pcoste")
                        dr("numerico11") = reader.Item("pPrecio")
                        ' Margin for plain boleta lines, computed as in the invoice pass.
                        dr("numerico15") = (reader.Item("precio") + reader.Item("detRecargo") - reader.Item("detDescuento")) - (reader.Item("pcoste") * reader.Item("unidades"))
                        dtInfor.Rows.Add(dr)
                    End If
                End If
            End While
            ' Only the boleta reader is closed here; the invoice reader was already closed after
            ' its own pass.
            reader.Close()
        End If
        ' Inserts every row added in both passes through the configured InsertCommand. This has to
        ' come before the UPDATE statements below, or the new rows would miss the header texts.
        adInformes.Update(dtInfor)
        ' This UPDATE has no WHERE clause, so every row in informes gets the company name and
        ' address, including rows that were there before. Doubling each single quote keeps the
        ' values valid inside the SQL string literals.
        bdInformes.GrabacionBD("update informes set texto8= '" & Replace(Emp_Nombre, "'", "''") & "',                     TEXTO9= '" & Replace(Emp_Dir, "'", "''") & "'")


        ' ToUpper makes the language check case-insensitive, so any spelling of CASTELLANO uses
        ' the fixed Spanish labels.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            ' The translated label is quote-escaped before going into the SQL. The date comes from
            ' ToShortDateString and so follows the current culture's short date format. Like the
            ' statement above, these updates touch every row.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Ventas X Zonas Totalizado Por Productos"), "'", "''") & "'")
        Else
            ' Fixed Spanish labels. Dates are formatted the same way as in the translated branch,
            ' so only the label words differ.
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Ventas X Zonas Totalizado Por Productos'")
        End If

    End Sub
End Class
