' Loads one family's settings from the database into this form's editing controls and builds touch
' panels of the products listed for its first and second courses. MostrarDatosFamilia stores the
' code in _codigoFamilia and reads the family row. Only when that row's flag is true does it fill
' the controls, set _colorFamilia and call the product loaders. Each loader queries by
' _codigoFamilia, turns every row into a PanelTactil2017.ObjetoPanel and hands the list to its
' panel. Clicking a product asks for confirmation, writes a record tagged with course number 1 or
' 2 and the current family, then reloads that panel.
Imports App

Partial Public Class frmMenuFast
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copy of the colour button's Tag as set by MostrarDatosFamilia: the raw stored colour text,
    ''' or an empty string when the family has none.
    ''' </summary>
    Dim _familyColorTag As String


    Sub MostrarDatosFamilia(ByVal codFamilia As Long)

        Dim es_principal_menu As Boolean
        Dim visible_lista_sql As Boolean

        Label3.Visible = True


        Lb_familiaseleccionada_menu.Text = _familiaNombre

        lb_tipofamilia_1.Text = _familyTypeText

        ' Must be set before the product loaders run, because they build their queries from
        ' _codigoFamilia rather than from their argument.
        _codigoFamilia = codFamilia
        Dim c As String
        Dim dt As DataTableReader

        c = LocalizedStrings.cLit(19835) & codFamilia
        dt = _conexion.ConsultaBD_DataTableReader(c)



        ' A row whose flag is false is skipped entirely, so the controls keep whatever an earlier
        ' family left in them; with no rows, only the labels set above change.
        Do While dt.Read() = True

            es_principal_menu = dt(LocalizedStrings.cLit(5967))

            If es_principal_menu = True Then


                lb_tipofamilia_1.Text = LocalizedStrings.cLit(13477)

                _familyTypeText = lb_tipofamilia_1.Text

                txt_nombre_menu.Text = dt(LocalizedStrings.cLit(5566))
                txt_descripcionnumerica_menu.Text = dt(LocalizedStrings.cLit(13486))
                txt_posicionpantalla_menu.Text = dt(LocalizedStrings.cLit(5993))
                visible_lista_sql = dt(LocalizedStrings.cLit(6004))

                ' The checkbox holds the inverse of the stored flag: a true value leaves it
                ' unchecked.
                If visible_lista_sql = True Then
                    Check_mostrarencaja_si_menu.Checked = False
                Else
                    Check_mostrarencaja_si_menu.Checked = True
                End If

                chbasexmenu.Checked = False

                ' Reset first so a null value reads as unchecked; otherwise the box shows the
                ' negation of the stored boolean.
                If Not IsDBNull(dt(LocalizedStrings.cLit(19914))) Then chbasexmenu.Checked = Not dt(LocalizedStrings.cLit(19914))

                If dt(LocalizedStrings.cLit(2970)).ToString.Length > 0 Then
                    ' The stored integer becomes a colour whose alpha is then forced to 255: a
                    ' stored 255 gives alpha 0 and blue 255, shown as opaque blue. Tag keeps the
                    ' raw text unchanged.
                    bt_colorfamilia_menu.BackColor = Color.FromArgb(255, Color.FromArgb(CInt(dt(LocalizedStrings.cLit(2970)))))
                    bt_colorfamilia_menu.Tag = dt(LocalizedStrings.cLit(2970)).ToString
                    _colorFamilia = bt_colorfamilia_menu.BackColor
                Else
                    ' An empty value falls back to color_boton. _colorFamilia is set in both
                    ' branches because product buttons without their own colour use it.
                    bt_colorfamilia_menu.BackColor = Me.color_boton
                    bt_colorfamilia_menu.Tag = ""
                    _colorFamilia = bt_colorfamilia_menu.BackColor
                End If

                _familyColorTag = bt_colorfamilia_menu.Tag

                txt_pvp.Text = dt(LocalizedStrings.cLit(13511))
                txt_impuesto.Text = dt(LocalizedStrings.cLit(13524))

                ' IIf evaluates both arguments before choosing and returns an Object that is
                ' converted to text, so a null cost shows as "0".
                txtCoste.Text = IIf(IsDBNull(dt(LocalizedStrings.cLit(19933))), 0, dt(LocalizedStrings.cLit(19933)))

                txtNumProd1.Text = IIf(IsDBNull(dt(LocalizedStrings.cLit(19944))), LocalizedStrings.cLit(4364), dt(LocalizedStrings.cLit(19944)))
                txtNumProd2.Text = IIf(IsDBNull(dt(LocalizedStrings.cLit(19973))), LocalizedStrings.cLit(4364), dt(LocalizedStrings.cLit(19973)))
                txtNumProd3.Text = IIf(IsDBNull(dt(LocalizedStrings.cLit(20002))), LocalizedStrings.cLit(4364), dt(LocalizedStrings.cLit(20002)))
                txtNivel1.Text = IIf(IsDBNull(dt(LocalizedStrings.cLit(20025))), LocalizedStrings.cLit(20050), dt(LocalizedStrings.cLit(20025)))
                txtNivel2.Text = IIf(IsDBNull(dt(LocalizedStrings.cLit(20075))), LocalizedStrings.cLit(20100), dt(LocalizedStrings.cLit(20075)))
                txtNivel3.Text = IIf(IsDBNull(dt(LocalizedStrings.cLit(20127))), LocalizedStrings.cLit(20152), dt(LocalizedStrings.cLit(20127)))

                ' A null zone becomes -1, and only a positive code changes the selection, so a
                ' null or 0 leaves List_zonas as it was.
                Dim codzona As Integer = IIf(IsDBNull(dt(LocalizedStrings.cLit(20183))), -1, dt(LocalizedStrings.cLit(20183)))
                If codzona > 0 Then
                    List_zonas.SelectedValue = codzona
                End If

                ' Cleared before reading the new row so a previous family's picture and file name
                ' never carry over.
                picimagenfamiliamenu.Image = Nothing

                picimagenfamiliamenu.Tag = ""

                If Not IsDBNull(dt(LocalizedStrings.cLit(5594))) Then
                    If dt(LocalizedStrings.cLit(5594)).ToString.Length > 0 Then
                        ' The file is looked for under the startup folder joined with a literal.
                        ' When it is missing, the picture stays empty but the name is still kept
                        ' in _nombreImagen and the Tag.
                        If System.IO.File.Exists(Application.StartupPath & LocalizedStrings.cLit(5607) & dt(LocalizedStrings.cLit(5594))) Then
                            ' On Error Resume Next makes a failed load continue instead of
                            ' raising; On Error GoTo 0 restores normal error handling.
                            On Error Resume Next
                            picimagenfamiliamenu.Image = Image.FromFile(Application.StartupPath & LocalizedStrings.cLit(5607) & dt(LocalizedStrings.cLit(5594)))
                            On Error GoTo 0
                        End If
                        _nombreImagen = dt(LocalizedStrings.cLit(5594))
                        picimagenfamiliamenu.Tag = _nombreImagen
                    End If
                Else
                    picimagenfamiliamenu.Image = Nothing
                End If


                ' Runs after _colorFamilia is set, since product buttons without a colour of their
                ' own take it.
                cargarproductosprimer(codFamilia)
                cargarproductossegundo(codFamilia)
                cargarproductospostre(codFamilia)

                lb_sinproductosmenu.Visible = False
                Panelproductosmenu.Visible = True

            End If
        Loop

        dt.Close()

    End Sub


    ''' <summary>
    ''' Builds the first-course panel. The query uses _codigoFamilia, not codFamilia, so the list
    ''' always reflects the family last loaded.
    ''' </summary>
    Sub cargarproductosprimer(ByVal codFamilia As Long)

        Dim listaMenu As New List(Of Object)

        PanelTactilPrimerPlato.Visible = True

        Dim c As String
        Dim dt As DataTableReader

        c = LocalizedStrings.cLit(13541) & _codigoFamilia
        dt = _conexion.ConsultaBD_DataTableReader(c)

        While dt.Read

            ' One button per row; Valor carries the product code that the click handler later
            ' reads.
            Dim datos As New PanelTactil2017.ObjetoPanel
            datos.Valor = dt(LocalizedStrings.cLit(7145))
            datos.TextoLabel = IIf(IsDBNull(dt(LocalizedStrings.cLit(7156))), "", dt(LocalizedStrings.cLit(7156)))

            datos.AlineacionTextoLabel = ContentAlignment.TopCenter

            datos.FuenteLabel = New System.Drawing.Font(LocalizedStrings.cLit(5579), 8, FontStyle.Bold)

            datos.FuenteTextoBoton = New Font(LocalizedStrings.cLit(5579), 15, FontStyle.Bold)


            ' An image is attached only when the name is non-null and non-empty and the file
            ' exists under the startup path.
            If Not IsDBNull(dt(LocalizedStrings.cLit(7167))) Then
                If dt(LocalizedStrings.cLit(7167)).ToString.Length > 0 Then
                    If System.IO.File.Exists(Application.StartupPath & LocalizedStrings.cLit(5607) & dt(LocalizedStrings.cLit(7167))) Then
                        On Error Resume Next
                        datos.ImagenPictureBox = Image.FromFile(Application.StartupPath & LocalizedStrings.cLit(5607) & dt(LocalizedStrings.cLit(7167)))
                        datos.MostrarImagen = True
                        On Error GoTo 0
                    End If

                End If
            End If


            Dim txtcolor As String


            ' A non-empty value here selects a stored colour, converted from the column named by
            ' cLit(7189) with alpha forced to 255. Otherwise the button takes the family colour.
            txtcolor = IIf(IsDBNull(dt(LocalizedStrings.cLit(7178))), "", dt(LocalizedStrings.cLit(7178)))
            If txtcolor.Length > 0 Then
                datos.ColorBoton = Color.FromArgb(255, Color.FromArgb(CInt(dt(LocalizedStrings.cLit(7189)))))
                datos.ColorLetraBoton = Color.Black
                datos.TextoBoton = IIf(IsDBNull(dt(LocalizedStrings.cLit(7200))), "", dt(LocalizedStrings.cLit(7200)))
            Else
                datos.ColorBoton = Me._colorFamilia
                datos.TextoBoton = IIf(IsDBNull(dt(LocalizedStrings.cLit(7200))), "", dt(LocalizedStrings.cLit(7200)))
            End If

            ' The frame uses the fill colour, so the border does not stand out from the button.
            datos.ColorMarcoBoton = datos.ColorBoton
            datos.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage

            datos.ColorLetraBoton = color_letra

            ' The handler is attached to each item, so a click passes in the ObjetoPanel that was
            ' pressed.
            AddHandler datos.ClickBoton, AddressOf objPanel_productosprimer_Click
            listaMenu.Add(datos)

        End While

        dt.Close()

        ' The whole list is handed to the panel in one call once the reader is done.
        PanelTactilPrimerPlato.MostrarLista(listaMenu)

    End Sub

    ''' <summary>
    ''' On OK, writes one record through GrabacionBD built from the product code, course number 1
    ''' and _codigoFamilia, then reloads the panel. Cancel changes nothing.
    ''' </summary>
    Sub objPanel_productosprimer_Click(ByVal sender As Object, ByVal contenedor As PanelTactil2017.ObjetoPanel) Handles objPanel_productosprimer.ClickBoton

        Dim Resp As String
        Dim codigoproducto As Long

        codigoproducto = contenedor.Valor

        Resp = MsgBox(LocalizedStrings.cLit(6031), MsgBoxStyle.OkCancel)

        If Resp = MsgBoxResult.Ok Then

            ' Course number 1 marks the first-course panel; the second-course handler writes 2.
            Dim t_fam As Integer = 1

            _conexion.GrabacionBD(LocalizedStrings.cLit(6132) & codigoproducto & LocalizedStrings.cLit(6223) & t_fam & LocalizedStrings.cLit(6252) & _codigoFamilia & LocalizedStrings.cLit(5964))

            ' The loader queries by _codigoFamilia, so the refreshed list is still that of the
            ' current family.
            cargarproductosprimer(codigoproducto)


        End If
    End Sub

    ''' <summary>
    ''' Same row-to-button mapping as the first-course loader, but it fills PanelTactilSegundoPlato,
    ''' wires the second-course click handler and leaves panel visibility unchanged.
    ''' </summary>
    Sub cargarproductossegundo(ByVal codFamilia As Long)

        Dim listaMenu As New List(Of Object)


        Dim c As String
        Dim dt As DataTableReader

        c = LocalizedStrings.cLit(14399) & _codigoFamilia
        dt = _conexion.ConsultaBD_DataTableReader(c)

        While dt.Read

            Dim datos As New PanelTactil2017.ObjetoPanel
            datos.Valor = dt(LocalizedStrings.cLit(7145))
            datos.TextoLabel = IIf(IsDBNull(dt(LocalizedStrings.cLit(7156))), "", dt(LocalizedStrings.cLit(7156)))

            datos.AlineacionTextoLabel = ContentAlignment.TopCenter

            datos.FuenteLabel = New System.Drawing.Font(LocalizedStrings.cLit(5579), 8, FontStyle.Bold)

            datos.FuenteTextoBoton = New Font(LocalizedStrings.cLit(5579), 15, FontStyle.Bold)


            If Not IsDBNull(dt(LocalizedStrings.cLit(7167))) Then
                If dt(LocalizedStrings.cLit(7167)).ToString.Length > 0 Then
                    If System.IO.File.Exists(Application.StartupPath & LocalizedStrings.cLit(5607) & dt(LocalizedStrings.cLit(7167))) Then
                        On Error Resume Next
                        datos.ImagenPictureBox = Image.FromFile(Application.StartupPath & LocalizedStrings.cLit(5607) & dt(LocalizedStrings.cLit(7167)))
                        datos.MostrarImagen = True
                        On Error GoTo 0
                    End If

                End If
            End If


            Dim txtcolor As String


            txtcolor = IIf(IsDBNull(dt(LocalizedStrings.cLit(7178))), "", dt(LocalizedStrings.cLit(7178)))
            If txtcolor.Length > 0 Then
                datos.ColorBoton = Color.FromArgb(255, Color.FromArgb(CInt(dt(LocalizedStrings.cLit(7189)))))
                datos.ColorLetraBoton = Color.Black
                datos.TextoBoton = IIf(IsDBNull(dt(LocalizedStrings.cLit(7200))), "", dt(LocalizedStrings.cLit(7200)))
            Else
                datos.ColorBoton = Me._colorFamilia
                datos.TextoBoton = IIf(IsDBNull(dt(LocalizedStrings.cLit(7200))), "", dt(LocalizedStrings.cLit(7200)))
            End If

            datos.ColorMarcoBoton = datos.ColorBoton
            datos.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage

            datos.ColorLetraBoton = color_letra

            AddHandler datos.ClickBoton, AddressOf objPanel_productossegundo_Click
            listaMenu.Add(datos)

        End While


        PanelTactilSegundoPlato.MostrarLista(listaMenu)

    End Sub

    ''' <summary>
    ''' Mirrors the first-course handler with course number 2 and reloads the second-course panel
    ''' after a confirmed write.
    ''' </summary>
    Sub objPanel_productossegundo_Click(ByVal sender As Object, ByVal contenedor As PanelTactil2017.ObjetoPanel) Handles objPanel_productossegundo.ClickBoton

        Dim Resp As String
        Dim codigoproducto As Long

        codigoproducto = contenedor.Valor

        Resp = MsgBox(LocalizedStrings.cLit(6031), MsgBoxStyle.OkCancel)

        If Resp = MsgBoxResult.Ok Then

            Dim t_fam As Integer = 2

            _conexion.GrabacionBD(LocalizedStrings.cLit(6132) & codigoproducto & LocalizedStrings.cLit(6223) & t_fam & LocalizedStrings.cLit(6252) & _codigoFamilia & LocalizedStrings.cLit(5964))

            cargarproductossegundo(codigoproducto)

        End If
    End Sub

End Class
