' Fills the informes table with one row per invoice line sold between desde and hasta, for a
' sales-by-family report. The informes table is emptied first. An OleDb adapter then supplies its
' column layout, and rows are built in memory and inserted in one Update call. Bulk UPDATE
' statements afterwards stamp header text on every row: company data, date range, title and total.
' Menu lines pull in their priced components through a second query per menu. When ChilePeru is
' set, the same pass is repeated over the boleta tables into the same rows and totals.
Imports UtilidadesNet

Partial Public Class Ventas


    ''' <summary>
    ''' Reads desde, hasta, formatoFecha, the X_Empleado and X_Zona flags, modoCaja and idiomaTrad
    ''' from the class. The results exist only as rows in informes; nothing is returned.
    ''' </summary>
    Sub crearInformeVentasPorFamilias()
        ' Emptying informes first keeps earlier runs out of the report. It also means Fill below
        ' returns no rows, only the column layout.
        bdInformes.GrabacionBD("Delete * from informes")
        Dim Dt_Informes As New DataTable
        ' Selecting every column lets the DataTable learn all column names used later, such as
        ' texto21, Numerico2 and numerico22. NewRow builds its rows from those columns.
        Dim adaptador As New System.Data.OleDb.OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim CmdbIns As New System.Data.OleDb.OleDbCommandBuilder(adaptador)
        ' Only an insert command is needed, because every row written by this method is new.
        ' Passing True makes the builder name parameters after the columns.
        adaptador.InsertCommand = CmdbIns.GetInsertCommand(True)
        ' With the table already empty, Fill only creates the columns. Without it, NewRow would
        ' give rows with no columns and the first assignment by name would fail.
        adaptador.Fill(Dt_Informes)
        Dim rs As DataTableReader
        Dim sql As String
        Dim CFamilia As String = ""
        Dim Codigo As String
        Dim NombreProducto As String
        ' Total_Desc_Acumulado sums the amounts of discount lines (codigo -99) as positive
        ' numbers. Total_Impuestos_Acumulado sums the net amount of every product row added.
        ' Total_Acumulado is kept in the loops but is recomputed from the other two after them.
        Dim Total_Desc_Acumulado, Total_Acumulado, Total_Impuestos_Acumulado As Double
        Total_Desc_Acumulado = 0
        Total_Acumulado = 0
        Total_Impuestos_Acumulado = 0

        ' Aliases for descuento, codigo, precio and recargo pin these names to the detail table
        ' where both joined tables share a column name. The dates are written between # signs as
        ' Jet/Access date literals, in the layout given by formatoFecha. Ordering by num_factura
        ' and indice keeps each invoice's lines in their entry order, so menu rows stay next to
        ' their components.
        sql = "Select *,detalle_factura.descuento as detDescuento, detalle_factura.codigo as codigo, detalle_factura.precio as precio,
                  detalle_factura.recargo as detRecargo 
                  from detalle_Factura,cabecera_factura 
                  where detalle_factura.num_factura= cabecera_Factura.numero
                  and cabecera_factura.fechaventa between#" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# 
                  order by num_factura,indice"
        ' Each DataTableReader row is one invoice line joined with its invoice header.
        rs = bd_anterior.ConsultaBD_DataTableReader(sql)
        While rs.Read
            ' A codigo of -99 marks a discount line. Its price is negated, so a precio of -5
            ' stores 5 in numerico5 and adds 5 to Total_Desc_Acumulado. All other columns of that
            ' row are left empty.
            If rs("codigo") = -99 Then
                Dim NuevaFila As DataRow
                NuevaFila = Dt_Informes.NewRow
                Total_Desc_Acumulado = Total_Desc_Acumulado + rs("precio") * (-1)
                NuevaFila("numerico5") = rs("precio") * (-1)
                Dt_Informes.Rows.Add(NuevaFila)
                Total_Acumulado = Total_Acumulado + rs("precio")
            Else
                ' Lines flagged productodemenu are skipped here. They reach the report only
                ' through the component query below, and only when their precio is above zero.
                If rs("productodemenu") = False Then
                    ' A menu line is grouped under its own name and code in texto21 and texto22,
                    ' not under a product family, so its components can share that group.
                    If rs("Menu") = True Then
                        Dim NuevaFila As DataRow
                        NuevaFila = Dt_Informes.NewRow
                        NuevaFila("texto21") = rs("producto")
                        NuevaFila("texto22") = rs("codigo")
                        NuevaFila("texto23") = rs("codigo")
                        NuevaFila("Texto5") = "      " & rs("producto")
                        NuevaFila("Numerico1") = 0
                        ' Net line amount is price less line discount plus line surcharge. For
                        ' example, precio 10, detDescuento 1 and detRecargo 0.5 give 9.5.
                        NuevaFila("Numerico2") = rs("precio") - rs("detDescuento") + rs("detRecargo")
                        ' Every product row adds its net amount here. This sum, less the
                        ' discounts, becomes the final report total.
                        Total_Impuestos_Acumulado = Total_Impuestos_Acumulado + rs("precio") - rs("detDescuento") + rs("detRecargo")
                        NuevaFila("numerico10") = rs("precio")
                        NuevaFila("Numerico3") = rs("unidades")
                        NuevaFila("numerico5") = rs("detDescuento")
                        NuevaFila("numerico6") = rs("detRecargo")
                        Total_Acumulado = Total_Acumulado - rs("detDescuento") + rs("precio")
                        ' When both X_Empleado and X_Zona are set, the zone block that follows
                        ' runs second and overwrites numerico22 and texto35. The zone grouping
                        ' wins.
                        If X_Empleado = True Then
                            NuevaFila("numerico22") = rs("codcamarero")
                            NuevaFila("texto35") = rs("NombreCamarero")
                        End If
                        If X_Zona = True Then
                            ' In Fast mode the grouping key is modoventa. Values 0 to 3 get fixed
                            ' labels, and 4 looks up the zone name from Zona_Venta.
                            If modoCaja = Fast Then
                                NuevaFila("numerico22") = rs("modoventa")
                                NuevaFila("texto20") = "Zona"
                                ' A modoventa outside 0 to 4 matches no case. texto35 then keeps
                                ' whatever was set before, or stays empty.
                                Select Case rs("modoventa")
                                    Case 0 : NuevaFila("texto35") = "Zona: Local"
                                    Case 1 : NuevaFila("texto35") = "Zona: Llevar"
                                    Case 2 : NuevaFila("texto35") = "Zona: Recogida"
                                    Case 3 : NuevaFila("texto35") = "Zona: A Domicilio"
                                    Case 4 : NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs("Zona_Venta"))
                                End Select
                            Else
                                ' Outside Fast mode, the zone code itself is the grouping key, and
                                ' its name is looked up for the label.
                                NuevaFila("numerico22") = rs("Zona_Venta")
                                NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs("Zona_Venta"))
                                NuevaFila("texto20") = "Zona"
                            End If
                        End If
                        ' The menu's name and code are saved because NuevaFila is reused for the
                        ' component rows. The components must still be labelled with the menu they
                        ' belong to.
                        NombreProducto = rs("producto")
                        Codigo = rs("codigo")

                        ' The menu row is added before its components, so it comes first in table
                        ' order.
                        Dt_Informes.Rows.Add(NuevaFila)

                        Dim YaEsta As Boolean = False
                        Dim ImporteCombo As Double
                        Dim sql2 As String
                        Dim rs2 As DataTableReader
                        ImporteCombo = 0
                        ' Finds the components of this menu on the same invoice: same codmenu,
                        ' orden above 0, productodemenu true and a price above zero. Zero-priced
                        ' components therefore add no row. Single quotes in codmenu are doubled so
                        ' the text literal stays well formed.
                        sql2 = "select *, detalle_factura.descuento as detDescuento, detalle_factura.recargo as detRecargo " &
                                " from detalle_factura, cabecera_factura where " &
                                " detalle_factura.num_factura= cabecera_Factura.numero and num_factura = " & rs("num_factura") &
                                " and codmenu='" & Replace(rs("codmenu").ToString, "'", "''") & "'" &
                                " and orden > 0" &
                                " and productodemenu = true and precio > 0"

                        rs2 = bd_anterior.ConsultaBD_DataTableReader(sql2)
                        While rs2.Read
                            ' Each pass needs a fresh row from NewRow. Reusing a row that was
                            ' already added would make Rows.Add fail.
                            NuevaFila = Dt_Informes.NewRow
                            ' texto21 and texto22 carry the parent menu's name and code, and
                            ' texto23 the component's own code. Components are thus grouped under
                            ' the menu rather than under their own family.
                            NuevaFila("texto21") = NombreProducto
                            NuevaFila("texto22") = Codigo
                            NuevaFila("texto23") = rs2("codigo")
                            NuevaFila("Texto5") = "      " & rs2("producto")
                            NuevaFila("Numerico1") = 0
                            ' Computed like the menu row: for example, precio 2, detDescuento 0
                            ' and detRecargo 0 give 2. The amount is added into
                            ' Total_Impuestos_Acumulado.
                            NuevaFila("Numerico2") = rs2("precio") - rs2("detDescuento") + rs2("detRecargo")
                            Total_Impuestos_Acumulado = Total_Impuestos_Acumulado + rs2("precio") - rs2("detDescuento") + rs2("detRecargo")
                            NuevaFila("numerico10") = rs2("precio")
                            NuevaFila("Numerico3") = rs2("unidades")
                            NuevaFila("numerico5") = rs2("detDescuento")
                            NuevaFila("numerico6") = rs2("detRecargo")
                            Total_Acumulado = Total_Acumulado - rs2("detDescuento") + rs2("precio")
                            If X_Empleado = True Then
                                NuevaFila("numerico22") = rs2("codcamarero")
                                NuevaFila("texto35") = rs2("NombreCamarero")
                                NuevaFila("texto20") = "Empleado"
                            End If
                            If X_Zona = True Then
                                If modoCaja = Fast Then
                                    NuevaFila("numerico22") = rs2("modoventa")
                                    NuevaFila("texto20") = "Zona"
                                    Select Case rs2("modoventa")
                                        Case 0 : NuevaFila("texto35") = "Zona: Local"
                                        Case 1 : NuevaFila("texto35") = "Zona: Llevar"
                                        Case 2 : NuevaFila("texto35") = "Zona: Recogida"
                                        Case 3 : NuevaFila("texto35") = "Zona: A Domicilio"
                                        Case 4 : NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs2("Zona_Venta"))
                                    End Select
                                Else
                                    NuevaFila("numerico22") = rs2("Zona_Venta")
                                    NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs2("Zona_Venta"))
                                    NuevaFila("texto20") = "Zona"
                                End If
                            End If
                            Dt_Informes.Rows.Add(NuevaFila)
                        End While
                        ' The component reader is closed before the outer loop moves to the next
                        ' line, so a new one is opened per menu line.
                        rs2.Close
                    Else
                        Dim NuevaFila As DataRow
                        ' CFamilia is cleared before each lookup. If the call does not assign it,
                        ' a family code from a previous line is not carried into texto22.
                        CFamilia = ""
                        NuevaFila = Dt_Informes.NewRow
                        ' texto21 gets the value returned for the product code. texto22 gets
                        ' whatever CFamilia holds after the call, which gives the family grouping
                        ' for ordinary products.
                        NuevaFila("texto21") = obtenerNomFamilia(bd_anterior, rs("codigo"), CFamilia)
                        NuevaFila("texto22") = CFamilia
                        NuevaFila("texto23") = rs("codigo")
                        NuevaFila("Texto5") = "      " & rs("producto")
                        NuevaFila("Numerico1") = 0
                        ' Same net formula as the menu rows. This branch adds no amount to
                        ' Total_Acumulado, but that total is recomputed after the loops.
                        NuevaFila("Numerico2") = rs("precio") - rs("detDescuento") + rs("detRecargo")
                        Total_Impuestos_Acumulado = Total_Impuestos_Acumulado + rs("precio") - rs("detDescuento") + rs("detRecargo")
                        NuevaFila("numerico10") = rs("precio")
                        NuevaFila("Numerico3") = rs("unidades")
                        NuevaFila("numerico5") = rs("detDescuento")
                        NuevaFila("numerico6") = rs("detRecargo")
                        If X_Empleado = True Then
                            NuevaFila("numerico22") = rs("codcamarero")
                            NuevaFila("texto35") = rs("NombreCamarero")
                            NuevaFila("texto20") = "Empleado"
                        End If
                        If X_Zona = True Then
                            If modoCaja = Fast Then
                                NuevaFila("numerico22") = rs("modoventa")
                                NuevaFila("texto20") = "Zona"
                                Select Case rs("modoventa")
                                    Case 0 : NuevaFila("texto35") = "Zona: Local"
                                    Case 1 : NuevaFila("texto35") = "Zona: Llevar"
                                    Case 2 : NuevaFila("texto35") = "Zona: Recogida"
                                    Case 3 : NuevaFila("texto35") = "Zona: A Domicilio"
                                    Case 4 : NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs("Zona_Venta"))
                                End Select
                            Else
                                NuevaFila("numerico22") = rs("Zona_Venta")
                                NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs("Zona_Venta"))
                                NuevaFila("texto20") = "Zona"
                            End If
                        End If


                        ' One row per ordinary product line. Unlike menus, no child query is made.
                        Dt_Informes.Rows.Add(NuevaFila)

                    End If
                End If
            End If

        End While

        ' With ChilePeru set, the same pass runs over the boleta tables. Rows go into the same
        ' DataTable, and the accumulators continue from the invoice pass, so the final total
        ' covers both.
        If ChilePeru Then
            ' Same query shape as the invoice pass, using detalle_boleta and cabecera_boleta. The
            ' join still uses a column named num_factura on the detail side.
            sql = "Select *,detalle_boleta.descuento as detDescuento, detalle_boleta.codigo as codigo, detalle_boleta.precio as precio,
                  detalle_boleta.recargo as detRecargo 
                  from detalle_boleta,cabecera_boleta 
                  where detalle_boleta.num_factura= cabecera_boleta.numero
                  and cabecera_boleta.fechaventa between#" & Format(desde, formatoFecha) & "# and #" & Format(hasta, formatoFecha) & "# 
                  order by num_factura,indice"
            ' rs now points to a new reader over the boleta lines.
            rs = bd_anterior.ConsultaBD_DataTableReader(sql)
            While rs.Read
                ' Discount lines in boletas are handled as in invoices: the negated price goes to
                ' numerico5 and to Total_Desc_Acumulado.
                If rs("codigo") = -99 Then
                    Dim NuevaFila As DataRow
                    NuevaFila = Dt_Informes.NewRow
                    Total_Desc_Acumulado = Total_Desc_Acumulado + rs("precio") * (-1)
                    NuevaFila("numerico5") = rs("precio") * (-1)
                    Dt_Informes.Rows.Add(NuevaFila)
                    Total_Acumulado = Total_Acumulado + rs("precio")
                Else
                    If rs("productodemenu") = False Then
                        ' Boleta menu lines become a group row under the menu's name and code,
                        ' followed by their priced components.
                        If rs("Menu") = True Then
                            Dim NuevaFila As DataRow
                            NuevaFila = Dt_Informes.NewRow
                            NuevaFila("texto21") = rs("producto")
                            NuevaFila("texto22") = rs("codigo")
                            NuevaFila("texto23") = rs("codigo")
                            NuevaFila("Texto5") = "      " & rs("producto")
                            NuevaFila("Numerico1") = 0
                            NuevaFila("Numerico2") = rs("precio") - rs("detDescuento") + rs("detRecargo")
                            Total_Impuestos_Acumulado = Total_Impuestos_Acumulado + rs("precio") - rs("detDescuento") + rs("detRecargo")
                            NuevaFila("numerico10") = rs("precio")
                            NuevaFila("Numerico3") = rs("unidades")
                            NuevaFila("numerico5") = rs("detDescuento")
                            NuevaFila("numerico6") = rs("detRecargo")
                            Total_Acumulado = Total_Acumulado - rs("detDescuento") + rs("precio")
                            If X_Empleado = True Then
                                NuevaFila("numerico22") = rs("codcamarero")
                                NuevaFila("texto35") = rs("NombreCamarero")
                            End If
                            If X_Zona = True Then
                                If modoCaja = Fast Then
                                    NuevaFila("numerico22") = rs("modoventa")
                                    NuevaFila("texto20") = "Zona"
                                    Select Case rs("modoventa")
                                        Case 0 : NuevaFila("texto35") = "Zona: Local"
                                        Case 1 : NuevaFila("texto35") = "Zona: Llevar"
                                        Case 2 : NuevaFila("texto35") = "Zona: Recogida"
                                        Case 3 : NuevaFila("texto35") = "Zona: A Domicilio"
                                        Case 4 : NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs("Zona_Venta"))
                                    End Select
                                Else
                                    NuevaFila("numerico22") = rs("Zona_Venta")
                                    NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs("Zona_Venta"))
                                    NuevaFila("texto20") = "Zona"
                                End If
                            End If
                            NombreProducto = rs("producto")
                            Codigo = rs("codigo")

                            Dt_Informes.Rows.Add(NuevaFila)

                            Dim YaEsta As Boolean = False
                            Dim ImporteCombo As Double
                            Dim sql2 As String
                            Dim rs2 As DataTableReader
                            ImporteCombo = 0
                            ' Component lookup for boletas. It is limited to this boleta's number
                            ' and codmenu, with positive orden and price, and codmenu quotes are
                            ' doubled.
                            sql2 = "select *, detalle_boleta.descuento as detDescuento, detalle_boleta.recargo as detRecargo " &
                                    " from detalle_boleta, cabecera_boleta where " &
                                    " detalle_boleta.num_factura= cabecera_boleta.numero and num_factura = " & rs("num_factura") &
                                    " and codmenu='" & Replace(rs("codmenu").ToString, "'", "''") & "'" &
                                    " and orden > 0" &
                                    " and productodemenu = true and precio > 0"

                            rs2 = bd_anterior.ConsultaBD_DataTableReader(sql2)
                            While rs2.Read
                                ' A new row per component, labelled with the boleta menu's saved
                                ' name and code.
                                NuevaFila = Dt_Informes.NewRow
                                NuevaFila("texto21") = NombreProducto
                                NuevaFila("texto22") = Codigo
                                NuevaFila("texto23") = rs2("codigo")
                                NuevaFila("Texto5") = "      " & rs2("producto")
                                NuevaFila("Numerico1") = 0
                                NuevaFila("Numerico2") = rs2("precio") - rs2("detDescuento") + rs2("detRecargo")
                                Total_Impuestos_Acumulado = Total_Impuestos_Acumulado + rs2("precio") - rs2("detDescuento") + rs2("detRecargo")
                                NuevaFila("numerico10") = rs2("precio")
                                NuevaFila("Numerico3") = rs2("unidades")
                                NuevaFila("numerico5") = rs2("detDescuento")
                                NuevaFila("numerico6") = rs2("detRecargo")
                                Total_Acumulado = Total_Acumulado - rs2("detDescuento") + rs2("precio")
                                If X_Empleado = True Then
                                    NuevaFila("numerico22") = rs2("codcamarero")
                                    NuevaFila("texto35") = rs2("NombreCamarero")
                                    NuevaFila("texto20") = "Empleado"
                                End If
                                If X_Zona = True Then
                                    If modoCaja = Fast Then
                                        NuevaFila("numerico22") = rs2("modoventa")
                                        NuevaFila("texto20") = "Zona"
                                        Select Case rs2("modoventa")
                                            Case 0 : NuevaFila("texto35") = "Zona: Local"
                                            Case 1 : NuevaFila("texto35") = "Zona: Llevar"
                                            Case 2 : NuevaFila("texto35") = "Zona: Recogida"
                                            Case 3 : NuevaFila("texto35") = "Zona: A Domicilio"
                                            Case 4 : NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs2("Zona_Venta"))
                                        End Select
                                    Else
                                        NuevaFila("numerico22") = rs2("Zona_Venta")
                                        NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs2("Zona_Venta"))
                                        NuevaFila("texto20") = "Zona"
                                    End If
                                End If
                                Dt_Informes.Rows.Add(NuevaFila)
                            End While
                            ' The boleta component reader is closed before the next outer line.
                            rs2.Close
                        Else
                            Dim NuevaFila As DataRow
                            ' Cleared before each family lookup, for the same reason as in the
                            ' invoice pass.
                            CFamilia = ""
                            NuevaFila = Dt_Informes.NewRow
                            ' Family name and code for an ordinary boleta product, taken the same
                            ' way as for invoices.
                            NuevaFila("texto21") = obtenerNomFamilia(bd_anterior, rs("codigo"), CFamilia)
                            NuevaFila("texto22") = CFamilia
                            NuevaFila("texto23") = rs("codigo")
                            NuevaFila("Texto5") = "      " & rs("producto")
                            NuevaFila("Numerico1") = 0
                            NuevaFila("Numerico2") = rs("precio") - rs("detDescuento") + rs("detRecargo")
                            Total_Impuestos_Acumulado = Total_Impuestos_Acumulado + rs("precio") - rs("detDescuento") + rs("detRecargo")
                            NuevaFila("numerico10") = rs("precio")
                            NuevaFila("Numerico3") = rs("unidades")
                            NuevaFila("numerico5") = rs("detDescuento")
                            NuevaFila("numerico6") = rs("detRecargo")
                            If X_Empleado = True Then
                                NuevaFila("numerico22") = rs("codcamarero")
                                NuevaFila("texto35") = rs("NombreCamarero")
                                NuevaFila("texto20") = "Empleado"
                            End If
                            If X_Zona = True Then
                                If modoCaja = Fast Then
                                    NuevaFila("numerico22") = rs("modoventa")
                                    NuevaFila("texto20") = "Zona"
                                    Select Case rs("modoventa")
                                        Case 0 : NuevaFila("texto35") = "Zona: Local"
                                        Case 1 : NuevaFila("texto35") = "Zona: Llevar"
                                        Case 2 : NuevaFila("texto35") = "Zona: Recogida"
                                        Case 3 : NuevaFila("texto35") = "Zona: A Domicilio"
                                        Case 4 : NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs("Zona_Venta"))
                                    End Select
                                Else
                                    NuevaFila("numerico22") = rs("Zona_Venta")
                                    NuevaFila("texto35") = "Zona: " & obtenerNombreZona(bd_anterior, rs("Zona_Venta"))
                                    NuevaFila("texto20") = "Zona"
                                End If
                            End If

                            ' Adds the ordinary boleta product row under its family group.
                            Dt_Informes.Rows.Add(NuevaFila)

                        End If
                    End If
                End If

            End While
        End If


        ' This replaces the running total kept in the loops with the sum of line amounts less the
        ' summed discounts. Example: Total_Desc_Acumulado 5 and Total_Impuestos_Acumulado 100 give
        ' -5 + 100 = 95.
        Total_Acumulado = (Total_Desc_Acumulado * -1) + Total_Impuestos_Acumulado
        ' Rounds to two decimals with .NET's default to-even rounding, so 95.456 becomes 95.46.
        Total_Acumulado = Math.Round(Total_Acumulado, 2)

        ' Update sends an INSERT for each row added above. It must run before the following UPDATE
        ' statements, which only change rows already stored in informes.
        adaptador.Update(Dt_Informes)
        ' These UPDATE statements have no WHERE clause, so every report row gets the same company
        ' name and address. Single quotes are doubled to keep the SQL text literals intact.
        bdInformes.GrabacionBD("update informes set texto8= '" & Replace(Emp_Nombre, "'", "''") & "', " &
                    "                    TEXTO9= '" & Replace(Emp_Dir, "'", "''") & "'")

        ' texto26 holds the total in every language.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            ' Each translated label has its quotes doubled before being placed in the SQL. Dates
            ' use ToShortDateString, so their layout follows the current culture.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            ' Concatenating the Double uses the current culture's number format, so 95.5 may be
            ' stored as "95,5" where the decimal separator is a comma.
            bdInformes.GrabacionBD("update informes set texto26= '" & Total_Acumulado & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "VENTAS X FAMILIAS"), "'", "''") & "'")
        Else
            ' For Castellano the labels and the report title are written as fixed Spanish text,
            ' with no translation lookup.
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto26= '" & Total_Acumulado & "'")
            bdInformes.GrabacionBD("update informes set texto17='VENTAS X FAMILIAS'")
        End If


    End Sub

End Class
