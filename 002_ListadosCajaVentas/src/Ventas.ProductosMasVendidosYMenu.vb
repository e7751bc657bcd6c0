Imports UtilidadesNet
Imports System.data
Imports System.data.oleDB
Imports System.globalization

Partial Public Class Ventas

    ''' <summary>
    ''' Fills the informes table with best-selling product and menu rows. There are two passes over
    ''' invoices and, when ChilePeru is set, two more over receipts. Company data and period labels
    ''' are then written to every row.
    ''' </summary>
    Public Sub CrearInformeProductosMasVendidos()
        ' dr is reused by every pass. Each pass closes it before the next query assigns a new
        ' reader, so the order of query, read loop and Close must be kept when passes are added or
        ' moved.
        Dim dr, dr1, dr2, drreaderReferencia As DataTableReader
        Dim Sql As String
        Dim unidades As Integer
        Dim importeProducto As Integer = 0
        Dim productoReferencia As String
        Dim NombreProducto As String
        ' Unidadestotales is written as unidadestotales further down. VB is case-insensitive, so
        ' both spellings name this one variable. Coste and coste_origen are read right after each
        ' dObtenercoste call and go into Numerico2 and Numerico1.
        Dim Unidadestotales, Coste, coste_origen As Double
        Dim Recargo, Descuento, precio_total As Double

        Dim contador As Integer
        Dim registro As Long
        Dim unidadesRef As Double
        Dim categoriaAnterior As String = "-1"

        Dim contmesas As Integer = 0
        ' dt collects the rows built by every pass in this method. Nothing reaches the informes
        ' table until daInformes.Update runs near the end.
        Dim dt As New DataTable
        ' The adapter selects every column of informes, and the command builder derives its INSERT
        ' statement from that SELECT.
        Dim daInformes As New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As New OleDbCommandBuilder(daInformes)

        ' With True, the generated INSERT names its parameters after the informes columns. It is
        ' assigned before Fill so the adapter already has it when Update runs.
        daInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        ' Fill also gives dt the informes column set. Every name used below, such as Texto5,
        ' numerico20 or texto21, must exist in that table, or the assignment throws.
        daInformes.Fill(dt)
        ' ORDER BY codigo is required: the loop below groups only adjacent lines with the same
        ' codigo. A change in ordering would split one product into several rows.
        Sql = "SELECT Detalle_Factura.Producto, " &
                            "Detalle_Factura.Unidades, " &
                            "Detalle_Factura.Precio, " &
                            "Detalle_Factura.Descuento, " &
                            "Detalle_Factura.Recargo, " &
                            "Detalle_Factura.Codigo, " &
                            "cabecera_factura.descuento as descu,detalle_factura.precio_unit  " &
                            " FROM Cabecera_Factura INNER JOIN Detalle_Factura ON Cabecera_Factura.Numero = Detalle_Factura.Num_Factura " &
                            " WHERE (((Cabecera_Factura.FechaVenta) Between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "#)" &
                            " AND ((Detalle_Factura.ProductoDeMenu)=False) AND ((Detalle_Factura.Menu)=False)) and detalle_factura.Precio > 0 order by detalle_factura.codigo"

        ' The reader is walked forward once. Grouping relies only on comparing each line with the
        ' previous group's codigo, so no look-back is needed.
        dr = bd_anterior.ConsultaBD_DataTableReader(Sql)

        ' Each pass follows the same pattern. Totals accumulate while codigo repeats. When codigo
        ' changes, the open row is written and a new one is started. The last open row is written
        ' after the loop. An empty result adds no row.
        If dr.Read Then
            ' The first result line opens the first group before the loop. From then on, the While
            ' loop only has to decide whether each later line continues the group or closes it.
            Dim rowDestino As DataRow = dt.NewRow()

            ' numerico20 keeps the unit price of the first line of each group only.
            rowDestino("numerico20") = dr("precio_unit")
            rowDestino("texto21") = "Productos"
            ' productoReferencia is the grouping key. NombreProducto comes from the group's first
            ' line, so if lines with one codigo carry different names, the first one read is the
            ' one reported.
            productoReferencia = dr("codigo")
            NombreProducto = dr("producto")
            ' The running totals start from the first line's values, not from zero, so that line
            ' is counted exactly once.
            unidadestotales = dr("unidades")
            precio_total = dr("precio")
            Descuento = dr("descuento")
            Recargo = dr("recargo")
            contador = 1
            ' contador counts the groups written in this pass. Every group is written: the rows are
            ' in codigo order, not by sales, so a cap here would drop best sellers with high codes.
            While dr.Read
                ' Worked example: lines with codigo A, A, B and units 2, 3, 1. Reading the second
                ' A makes the total 5. Reading B writes the A row with 5 and opens B with 1, and
                ' the B row is written after the loop.
                If productoReferencia = dr("codigo") Then
                    unidadestotales = unidadestotales + dr("unidades")
                    Descuento = Descuento + dr("descuento")
                    Recargo = Recargo + dr("recargo")
                    precio_total = precio_total + dr("precio")
                Else
                    rowDestino("Texto5") = NombreProducto
                    ' Cost is looked up once per group by codigo against bd_anterior, the same
                    ' database the sales lines are read from, rather than once per line.
                    dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)

                    rowDestino("Numerico1") = coste_origen
                    rowDestino("Numerico2") = Coste
                    rowDestino("Numerico3") = unidadestotales
                    rowDestino("numerico10") = precio_total
                    rowDestino("numerico5") = Descuento
                    rowDestino("numerico6") = Recargo
                    ' The row is only added to dt here. Update sends it to informes later together
                    ' with the rows from the other passes.
                    dt.Rows.Add(rowDestino)
                    ' The new row starts from the current reader row, which is the first line of
                    ' the next group.
                    rowDestino = dt.NewRow()
                    rowDestino("numerico20") = dr("precio_unit")
                    unidadestotales = dr("unidades")
                    precio_total = dr("precio")
                    Descuento = dr("descuento")
                    Recargo = dr("recargo")
                    rowDestino("texto21") = "Productos"
                    productoReferencia = dr("codigo")
                    NombreProducto = dr("producto")
                    contador = contador + 1
                End If
            End While

            ' This closes the group still open when the reader runs out. It is the last codigo of
            ' the pass, or the only one when every line shares a codigo.
            rowDestino("Texto5") = NombreProducto
            dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)
            rowDestino("Numerico1") = coste_origen
            rowDestino("Numerico2") = Coste
            rowDestino("Numerico3") = unidadestotales
            rowDestino("numerico10") = precio_total
            ' In the last group of a pass, a zero discount leaves numerico5 unassigned. Groups
            ' written inside the loop always get a value, including 0.
            If Descuento = 0 Then
            Else
                rowDestino("numerico5") = Descuento
            End If

            rowDestino("numerico6") = Recargo
            dt.Rows.Add(rowDestino)
        End If
        ' The reader is closed before dr is reassigned, so the next query does not leave this one
        ' open.
        dr.Close()
        ' These totals are reset here so the invoice-menu pass does not carry over the last
        ' product's sums.
        Descuento = 0
        Recargo = 0
        unidadestotales = 0
        precio_total = 0
        contador = 0


        ' This pass covers menu header lines (Menu = true). Unlike the product pass, there is no
        ' Precio > 0 filter.
        Sql = "SELECT Detalle_Factura.Producto, " &
                            "Detalle_Factura.Unidades, " &
                            "Detalle_Factura.Precio, " &
                            "Detalle_Factura.Descuento, " &
                            "Detalle_Factura.Recargo, " &
                            "Detalle_Factura.Codigo,detalle_factura.precio_unit  " &
                            " FROM Cabecera_Factura INNER JOIN Detalle_Factura ON Cabecera_Factura.Numero = Detalle_Factura.Num_Factura " &
                            " WHERE (((Cabecera_Factura.FechaVenta) Between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "#)" &
                            " AND ((Detalle_Factura.ProductoDeMenu)=false) AND ((Detalle_Factura.Menu)=true)) order by detalle_factura.codigo"

        ' The menu pass uses the same column layout as the product pass. Its rows differ only by
        ' the "Menus" label in texto21, which is what separates the two blocks in informes.
        dr = bd_anterior.ConsultaBD_DataTableReader(Sql)

        If dr.Read Then
            Dim rowDestino As DataRow = dt.NewRow()

            rowDestino("numerico20") = dr("precio_unit")
            ' texto21 is the only field that tells a menu row from a product row. Invoice and
            ' receipt rows are labelled the same way.
            rowDestino("texto21") = "Menus"
            productoReferencia = dr("codigo")
            NombreProducto = dr("producto")
            unidadestotales = dr("unidades")
            precio_total = dr("precio")
            Descuento = dr("descuento")
            Recargo = dr("recargo")
            contador = 1
            While dr.Read
                If productoReferencia = dr("codigo") Then
                    unidadestotales = unidadestotales + dr("unidades")
                    Descuento = Descuento + dr("descuento")
                    Recargo = Recargo + dr("recargo")
                    precio_total = precio_total + dr("precio")
                Else
                    rowDestino("Texto5") = NombreProducto
                    dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)

                    rowDestino("Numerico1") = coste_origen
                    rowDestino("Numerico2") = Coste
                    rowDestino("Numerico3") = unidadestotales
                    rowDestino("numerico10") = precio_total
                    rowDestino("numerico5") = Descuento
                    rowDestino("numerico6") = Recargo
                    dt.Rows.Add(rowDestino)
                    rowDestino = dt.NewRow()
                    rowDestino("numerico20") = dr("precio_unit")
                    unidadestotales = dr("unidades")
                    precio_total = dr("precio")
                    Descuento = dr("descuento")
                    Recargo = dr("recargo")
                    rowDestino("texto21") = "Menus"
                    productoReferencia = dr("codigo")
                    NombreProducto = dr("producto")
                    contador = contador + 1
                End If
            End While
            rowDestino("Texto5") = NombreProducto
            dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)
            rowDestino("Numerico1") = coste_origen
            rowDestino("Numerico2") = Coste
            rowDestino("Numerico3") = unidadestotales
            rowDestino("numerico10") = precio_total
            ' In this pass numerico5 is set even when the discount sum is 0.
            rowDestino("numerico5") = Descuento
            rowDestino("numerico6") = Recargo
            dt.Rows.Add(rowDestino)

        End If
        ' Closing here frees dr for the receipt passes, which run only when ChilePeru is set.
        dr.Close()

        ' Receipts use their own header and detail tables but join on Num_Factura, like invoices.
        ' There is no price filter here.
        If ChilePeru Then
            Sql = "SELECT detalle_boleta.Producto, " &
                                "detalle_boleta.Unidades, " &
                                "detalle_boleta.Precio, " &
                                "detalle_boleta.Descuento, " &
                                "detalle_boleta.Recargo, " &
                                "detalle_boleta.Codigo, " &
                                "cabecera_boleta.descuento as descu,detalle_boleta.precio_unit  " &
                                " FROM cabecera_boleta INNER JOIN detalle_boleta ON cabecera_boleta.Numero = detalle_boleta.Num_Factura " &
                                " WHERE (((cabecera_boleta.FechaVenta) Between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "#)" &
                                " AND ((detalle_boleta.ProductoDeMenu)=False) AND ((detalle_boleta.Menu)=False)) order by detalle_boleta.codigo"

            ' Groups never merge across passes. A product sold on both invoices and receipts gets
            ' two separate "Productos" rows, one from each pass.
            dr = bd_anterior.ConsultaBD_DataTableReader(Sql)

            If dr.Read Then
                ' From here on, the receipt product pass repeats the invoice product pass line for
                ' line. Only the source tables differ.
                Dim rowDestino As DataRow = dt.NewRow()

                rowDestino("numerico20") = dr("precio_unit")
                rowDestino("texto21") = "Productos"
                productoReferencia = dr("codigo")
                NombreProducto = dr("producto")
                unidadestotales = dr("unidades")
                precio_total = dr("precio")
                Descuento = dr("descuento")
                Recargo = dr("recargo")
                contador = 1
                While dr.Read
                    If productoReferencia = dr("codigo") Then
                        unidadestotales = unidadestotales + dr("unidades")
                        Descuento = Descuento + dr("descuento")
                        Recargo = Recargo + dr("recargo")
                        precio_total = precio_total + dr("precio")
                    Else
                        rowDestino("Texto5") = NombreProducto
                        dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)

                        rowDestino("Numerico1") = coste_origen
                        rowDestino("Numerico2") = Coste
                        rowDestino("Numerico3") = unidadestotales
                        rowDestino("numerico10") = precio_total
                        rowDestino("numerico5") = Descuento
                        rowDestino("numerico6") = Recargo
                        dt.Rows.Add(rowDestino)
                        rowDestino = dt.NewRow()
                        rowDestino("numerico20") = dr("precio_unit")
                        unidadestotales = dr("unidades")
                        precio_total = dr("precio")
                        Descuento = dr("descuento")
                        Recargo = dr("recargo")
                        rowDestino("texto21") = "Productos"
                        productoReferencia = dr("codigo")
                        NombreProducto = dr("producto")
                        contador = contador + 1
                    End If
                End While

                rowDestino("Texto5") = NombreProducto
                dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)
                rowDestino("Numerico1") = coste_origen
                rowDestino("Numerico2") = Coste
                rowDestino("Numerico3") = unidadestotales
                rowDestino("numerico10") = precio_total
                If Descuento = 0 Then
                Else
                    rowDestino("numerico5") = Descuento
                End If

                rowDestino("numerico6") = Recargo
                dt.Rows.Add(rowDestino)
            End If
            dr.Close()
            ' The totals are reset before the receipt menu pass, for the same reason as after the
            ' invoice product pass.
            Descuento = 0
            Recargo = 0
            unidadestotales = 0
            precio_total = 0
            contador = 0


            Sql = "SELECT detalle_boleta.Producto, " &
                                "detalle_boleta.Unidades, " &
                                "detalle_boleta.Precio, " &
                                "detalle_boleta.Descuento, " &
                                "detalle_boleta.Recargo, " &
                                "detalle_boleta.Codigo,detalle_boleta.precio_unit  " &
                                " FROM cabecera_boleta INNER JOIN detalle_boleta ON cabecera_boleta.Numero = detalle_boleta.Num_Factura " &
                                " WHERE (((cabecera_boleta.FechaVenta) Between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "#)" &
                                " AND ((detalle_boleta.ProductoDeMenu)=false) AND ((detalle_boleta.Menu)=true)) order by detalle_boleta.codigo"

            ' The result is ordered by codigo, which keeps same-code menu lines adjacent for the
            ' grouping loop below.
            dr = bd_anterior.ConsultaBD_DataTableReader(Sql)

            If dr.Read Then
                Dim rowDestino As DataRow = dt.NewRow()

                rowDestino("numerico20") = dr("precio_unit")
                ' Receipt menu rows carry the same "Menus" label as invoice menu rows.
                rowDestino("texto21") = "Menus"
                productoReferencia = dr("codigo")
                NombreProducto = dr("producto")
                unidadestotales = dr("unidades")
                precio_total = dr("precio")
                Descuento = dr("descuento")
                Recargo = dr("recargo")
                contador = 1
                While dr.Read
                    If productoReferencia = dr("codigo") Then
                        unidadestotales = unidadestotales + dr("unidades")
                        Descuento = Descuento + dr("descuento")
                        Recargo = Recargo + dr("recargo")
                        precio_total = precio_total + dr("precio")
                    Else
                        rowDestino("Texto5") = NombreProducto
                        dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)

                        rowDestino("Numerico1") = coste_origen
                        rowDestino("Numerico2") = Coste
                        rowDestino("Numerico3") = unidadestotales
                        rowDestino("numerico10") = precio_total
                        rowDestino("numerico5") = Descuento
                        rowDestino("numerico6") = Recargo
                        dt.Rows.Add(rowDestino)
                        rowDestino = dt.NewRow()
                        rowDestino("numerico20") = dr("precio_unit")
                        unidadestotales = dr("unidades")
                        precio_total = dr("precio")
                        Descuento = dr("descuento")
                        Recargo = dr("recargo")
                        rowDestino("texto21") = "Menus"
                        productoReferencia = dr("codigo")
                        NombreProducto = dr("producto")
                        contador = contador + 1
                    End If
                End While
                rowDestino("Texto5") = NombreProducto
                dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)
                rowDestino("Numerico1") = coste_origen
                rowDestino("Numerico2") = Coste
                rowDestino("Numerico3") = unidadestotales
                rowDestino("numerico10") = precio_total
                rowDestino("numerico5") = Descuento
                rowDestino("numerico6") = Recargo
                dt.Rows.Add(rowDestino)

            End If
            ' This reader is opened and closed only inside the ChilePeru branch.
            dr.Close()

        End If


        ' Fill left the existing rows unchanged, so Update inserts only the rows added by this
        ' method.
        daInformes.Update(dt)

        ' There is no WHERE clause, so every row in informes gets the company name and address.
        ' Single quotes are doubled so a name with an apostrophe stays a valid SQL literal.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " &
                               "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "'")


        ' Labels are translated unless the language is Castellano. The comparison ignores case
        ' through ToUpper. Dates use ToShortDateString, so they follow the current culture.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            ' Each of the three UPDATEs has no WHERE clause, so every row in informes, not only
            ' the rows added by this method, gets these labels. The translated text has its quotes
            ' doubled; the date text is appended as produced by ToShortDateString.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Los 100 Productos Mas Vendidos"), "'", "''") & "'")
        Else
            ' In the Castellano branch the labels are fixed literals that contain no quotes, so
            ' they are written without Replace.
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Los 100 Productos Mas Vendidos'")
        End If
    End Sub
    ''' <summary>
    ''' Reports dishes served per menu section. For each active menu section it lists the menu
    ''' headers sold in the period, grouped by codigo. When menuComd is set, the components with
    ''' ORDEN 1, 2 or 3 follow as indented rows.
    ''' </summary>
    Public Sub crearInformeVentasProductosMenu()
        ' menuComd holds the Menu flag of the latest header line read in a section. After the loop
        ' it decides which cost lookup the last group uses and whether the component query runs.
        Dim menuComd As Boolean
        Dim dr, dr1, drc As DataTableReader
        Dim Sql As String
        Dim unidades As Integer
        Dim importeMenu As Integer = 0
        Dim referenciaMenu As String
        Dim productoReferencia As String
        Dim NombreProducto As String
        Dim Unidadestotales, Coste, coste_origen As Double
        Dim Recargo, Descuento As Double
        Dim precio_unitario, precio_total As Double
        ' rdesc holds the header discount descu of the latest line read. It is the fallback value
        ' for numerico5 when a group's own discounts sum to 0.
        Dim rdesc As Double
        Dim contador As Integer
        Dim registro As Long
        Dim categoriaAnterior As String = "-1"

        Dim contmesas As Integer = 0
        ' dt gets the informes rows and columns through Fill, as in the best-seller report, and
        ' collects the new rows until Update.
        Dim dt As New DataTable
        Dim daInformes As New OleDbDataAdapter("Select * from informes", conexioninformes)
        Dim cbInformes As New OleDbCommandBuilder(daInformes)

        daInformes.InsertCommand = cbInformes.GetInsertCommand(True)
        daInformes.Fill(dt)
        ' Only sections with borrar = 0 and menu = true are used, and each one produces its own
        ' block of rows.
        Sql = "Select * from seccion where borrar = 0 and menu = true "
        ' dr0 stays open for the whole section loop while dr and dr1 are opened and closed inside
        ' it for each section.
        Dim dr0 As DataTableReader = bd_anterior.ConsultaBD_DataTableReader(Sql)
        ' For each section, the menu headers are grouped first. The component rows, if any, are
        ' added after all of that section's headers.
        While dr0.Read
            ' This filters on the section's codigo, with quotes doubled, and skips deleted lines
            ' and menu components.
            Sql = "SELECT Detalle_Factura.Producto, " &
                            "Detalle_Factura.Unidades, " &
                            "Detalle_Factura.Precio, " &
                            "Detalle_Factura.Descuento, " &
                            "Detalle_Factura.Recargo, " &
                            "Detalle_Factura.Codigo, detalle_factura.menu, " &
                        "cabecera_factura.descuento as descu  " &
                                  " FROM Cabecera_Factura INNER JOIN Detalle_Factura ON " &
                                  "Cabecera_Factura.Numero = Detalle_Factura.Num_Factura " &
                                  " WHERE (((Cabecera_Factura.FechaVenta) Between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "#)" &
                                  " and ((Detalle_Factura.Menu)=true)) and detalle_factura.codmenu = '" & Replace(dr0("codigo").ToString(), "'", "''") & "' and detalle_factura.productodemenu = false and detalle_factura.borrar = false order by detalle_factura.codigo"
            ' Totals are reset per section so nothing carries over from the previous one.
            Unidadestotales = 0
            Descuento = 0
            Recargo = 0
            precio_total = 0
            ' If a section has no matching lines in the period, dr.Read fails and the section adds
            ' no rows. Its reader is still closed below.
            dr = bd_anterior.ConsultaBD_DataTableReader(Sql)
            If dr.Read Then
                Dim rowDestino As DataRow = dt.NewRow()
                ' texto21 carries the section name, not "Productos" or "Menus", so rows from
                ' different sections stay apart in the report.
                rowDestino("texto21") = dr0("Nombre")
                productoReferencia = dr("codigo")
                NombreProducto = dr("producto")
                Unidadestotales = dr("unidades")
                ' Subtracting descu here makes the first line count its header discount, which the
                ' example at the later per-line subtraction includes.
                precio_total = dr("precio") - dr("descu")
                Descuento = dr("descuento")
                Recargo = dr("recargo")
                rdesc = dr("descu")
                ' The flag is taken from the first line as well, so a single-line section still
                ' sets menuComd before the loop ends.
                menuComd = dr("Menu")
                contador = 1
                While dr.Read
                    If productoReferencia = dr("codigo") Then
                        Unidadestotales = Unidadestotales + dr("unidades")
                        Descuento = Descuento + dr("descuento")
                        Recargo = Recargo + dr("recargo")
                        precio_unitario = dr("precio")
                        precio_total = precio_total + dr("precio")
                        ' The invoice header discount descu is subtracted once for each line of the
                        ' group, the first included. Example: three lines at 10 with descu 1 give 27.
                        rdesc = dr("descu")
                        precio_total = precio_total - rdesc
                    Else
                        rowDestino("Texto5") = NombreProducto

                        ' Groups closed inside the loop always take their cost from dObtenercoste.
                        ' Only the group still open after the loop can use dObtenercosteMenu.
                        dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)
                        rowDestino("Numerico1") = coste_origen
                        rowDestino("Numerico2") = Coste
                        rowDestino("Numerico3") = Unidadestotales
                        ' This report puts the sale total in Numerico4, while the best-seller
                        ' report uses numerico10.
                        rowDestino("Numerico4") = precio_total
                        rowDestino("numerico5") = Descuento
                        rowDestino("numerico6") = Recargo
                        dt.Rows.Add(rowDestino)
                        rowDestino = dt.NewRow()
                        ' This report writes no unit price to numerico20 for header rows, unlike
                        ' the best-seller report.
                        Unidadestotales = dr("unidades")
                        precio_total = dr("precio") - dr("descu")
                        Descuento = dr("descuento")
                        Recargo = dr("recargo")
                        rdesc = dr("descu")
                        ' Each new group gets the same section name, since dr0 does not move while
                        ' this reader is walked.
                        rowDestino("texto21") = dr0("Nombre")
                        productoReferencia = dr("codigo")
                        NombreProducto = dr("producto")
                    End If
                    ' menuComd selects the cost lookup and whether components are listed.
                    menuComd = dr("Menu")
                End While
                rowDestino("Texto5") = NombreProducto
                If menuComd Then
                    ' dObtenercosteMenu returns the origin cost. Coste is passed in and read right
                    ' after the call, so both cost columns follow the menu lookup here.
                    coste_origen = dObtenercosteMenu(bd_anterior, productoReferencia, Coste)
                Else
                    dObtenercoste(bd_anterior, productoReferencia, coste_origen, Coste)
                End If
                rowDestino("Numerico1") = coste_origen
                rowDestino("Numerico2") = Coste
                rowDestino("Numerico3") = Unidadestotales
                rowDestino("Numerico4") = precio_total
                ' When the lines carry no discount of their own, the header discount of the last
                ' line read is shown instead.
                If Descuento = 0 Then
                    ' Example: three lines with discounts 0, 0, 0 and descu 2 on the last one give
                    ' numerico5 = 2. If one line had discount 1, numerico5 would be 1.
                    rowDestino("numerico5") = rdesc
                Else
                    rowDestino("numerico5") = Descuento
                End If
                rowDestino("numerico6") = Recargo
                dt.Rows.Add(rowDestino)
                ' The component query runs at most once per section, after the last header group
                ' is written. It is filtered by the section's codmenu, not by a single menu
                ' codigo.
                If menuComd Then
                    ' Components are the non-menu lines with the same codmenu and ORDEN 1, 2 or 3.
                    ' Unlike the header query, this one does not filter on productodemenu.
                    Sql = "Select Detalle_Factura.Producto, DETALLE_FACTURA.ORDEN, " &
                                "Detalle_Factura.Unidades, " &
                                "Detalle_Factura.Precio, " &
                                "Detalle_Factura.Descuento, " &
                                "Detalle_Factura.Recargo, " &
                                "Detalle_Factura.Codigo  " &
                                  " FROM Cabecera_Factura INNER JOIN Detalle_Factura On " &
                                  "Cabecera_Factura.Numero = Detalle_Factura.Num_Factura " &
                                  " WHERE (((Cabecera_Factura.FechaVenta) Between #" & Format(desde, formatoFecha) & "# And #" & Format(hasta, formatoFecha) & "#)" &
                                  " And (detalle_factura.codmenu = '" & Replace(dr0("codigo").ToString(), "'", "''") & "') AND ((Detalle_Factura.Menu)=False))  and detalle_factura.borrar = false AND ORDEN IN (1,2,3) order by detalle_factura.codigo"


                    ' dr1 is ordered by codigo, so the same adjacent-codigo grouping applies to
                    ' components.
                    dr1 = bd_anterior.ConsultaBD_DataTableReader(Sql)
                    If dr1.Read Then
                        ' rowDestino is reused for component rows. The header rows are already in
                        ' dt, so reassigning the variable does not change them.
                        rowDestino = dt.NewRow()
                        rowDestino("texto21") = dr0("Nombre")
                        productoReferencia = dr1("codigo")
                        NombreProducto = dr1("producto")
                        Unidadestotales = dr1("unidades")
                        Descuento = dr1("descuento")
                        Recargo = dr1("recargo")
                        ' Component totals have no descu subtraction because this query does not
                        ' select the header discount.
                        precio_total = dr1("precio")
                        ' precio_unitario ends as the price of the last line read in a group.
                        ' Example: prices 4 then 5 give Numerico2 = 5 and Numerico4 = 9.
                        precio_unitario = dr1("precio")

                        While dr1.Read
                            If productoReferencia = dr1("codigo") Then

                                Unidadestotales = Unidadestotales + dr1("unidades")
                                Descuento = Descuento + dr1("descuento")

                                Recargo = Recargo + dr1("recargo")
                                precio_unitario = dr1("precio")
                                precio_total = precio_total + dr1("precio")

                            Else
                                ' Six leading spaces indent the component name under its menu in
                                ' the printed report.
                                rowDestino("Texto5") = "      " & NombreProducto

                                ' Components are reported with a cost of 0.
                                rowDestino("Numerico1") = 0

                                ' For components, Numerico2 holds that last-read price rather than
                                ' a cost from a lookup.
                                rowDestino("Numerico2") = precio_unitario

                                rowDestino("Numerico3") = Unidadestotales

                                rowDestino("Numerico4") = precio_total
                                rowDestino("numerico5") = Descuento
                                rowDestino("numerico6") = Recargo
                                dt.Rows.Add(rowDestino)
                                rowDestino = dt.NewRow()
                                Unidadestotales = dr1("unidades")
                                precio_total = dr1("precio")
                                precio_unitario = dr1("precio")
                                Descuento = dr1("descuento")
                                Recargo = dr1("recargo")

                                ' Component rows carry the same section name as the headers above
                                ' them, which keeps them inside the section's block.
                                rowDestino("texto21") = dr0("Nombre")
                                productoReferencia = dr1("codigo")
                                NombreProducto = dr1("producto")
                                contador = contador + 1
                            End If
                        End While

                        ' The last component group is written after the loop with the same
                        ' six-space indent as the groups written inside it.
                        rowDestino("Texto5") = "      " & NombreProducto


                        ' As in the loop, the final component row gets a cost of 0.
                        rowDestino("Numerico1") = 0
                        rowDestino("Numerico2") = precio_unitario
                        rowDestino("Numerico3") = Unidadestotales

                        rowDestino("Numerico4") = precio_total
                        rowDestino("numerico5") = Descuento
                        rowDestino("numerico6") = Recargo
                        dt.Rows.Add(rowDestino)

                    End If
                    ' dr1 is closed inside the menuComd branch because that is the only place it
                    ' is opened.
                    dr1.Close()
                End If
            End If
            ' dr is closed for every section, including sections whose query returned no lines.
            dr.Close()
        End While
        ' dr0 is closed only after every section has been processed.
        dr0.Close()

        ' As in the best-seller report, only the rows added here are inserted.
        daInformes.Update(dt)

        ' This sets company data on every row, with quotes doubled.
        bdInformes.GrabacionBD("update informes set texto35= '" & Replace(Emp_Nombre, "'", "''") & "', " &
                               "                    TEXTO34= '" & Replace(Emp_Dir, "'", "''") & "'")


        ' Same label logic as the best-seller report, with the title for menu dish consumption.
        If idiomaTrad.ToUpper <> "CASTELLANO" Then
            ' These updates touch every row in informes, so they run after Update has inserted
            ' this method's rows.
            bdInformes.GrabacionBD("update informes set texto14='" & Replace(traducirTexto(bd_anterior, "Desde"), "'", "''") & " " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='" & Replace(traducirTexto(bd_anterior, "Hasta"), "'", "''") & " " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='" & Replace(traducirTexto(bd_anterior, "Consumo Platos De Menu"), "'", "''") & "'")
        Else
            ' This branch writes fixed literals without quotes, so no Replace is needed.
            bdInformes.GrabacionBD("update informes set texto14='Desde " & desde.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto15='Hasta " & hasta.ToShortDateString & "'")
            bdInformes.GrabacionBD("update informes set texto17='Consumo Platos De Menu'")
        End If
    End Sub
End Class
