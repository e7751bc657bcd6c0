' Shows the rows of the Familias table as touch-panel buttons. When a family is picked, it loads
' that family's details and its course product lists into the menu editor. CargarFamilias builds
' one ObjetoPanel per family and wires each click to objPanel_Familias_Click. That handler, like
' the first-row selection in CargarFamilias, stores the family code in lblCodFamilia.Tag and calls
' MostrarDatosFamilia. MostrarDatosFamilia sets _familyCode and _defaultButtonColor before it
' loads the course lists. The course loaders and delete handlers here all filter MenuProductos by
' _familyCode, so that value must be set first.
Imports System.Windows.Forms
Imports UtilidadesNet
Imports PanelTactil2017
Imports System.Drawing.Font
Imports System.IO
Imports System.Drawing

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Label text for the family type. It is set to "FAMILIA COMANDERO" once a menu family is shown
    ''' and copied back into lb_tipofamilia_1 at the start of each MostrarDatosFamilia call, so a
    ''' non-menu family keeps the last text shown.
    ''' </summary>
    Dim _familyTypeText As String
    ''' <summary>
    ''' Copy of bt_colorfamilia_menu.Tag, taken each time a menu family's data is displayed.
    ''' </summary>
    Dim _colorButtonTag As String
    ''' <summary>
    ''' Label text (family name) of the family last chosen in the panel.
    ''' </summary>
    Dim _selectedFamilyName As String
    ''' <summary>
    ''' Fallback colour for product buttons without their own Color Boton. It is taken from the
    ''' chosen panel's BackColor, then replaced by the family's button colour when a menu family is
    ''' displayed.
    ''' </summary>
    Dim _defaultButtonColor As Color

    ''' <summary>
    ''' Reads every family in [N] order and shows each one as a button. With bandera False (the
    ''' default), the first family is selected and its data displayed. Passing True only rebuilds
    ''' the buttons and keeps the current selection. With no rows, nothing is selected.
    ''' </summary>
    Sub CargarFamilias(Optional bandera As Boolean = False)

        Dim listaObjetos As New List(Of Object)

        Dim consulta_SQL As String = "SELECT * FROM Familias ORDER BY [N]"
        Dim reader As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(consulta_SQL)

        While reader.Read()

            Dim objPanel As New ObjetoPanel()

            objPanel.Valor = reader("Cod_Familia")
            objPanel.TextoLabel = reader("Nombre")
            objPanel.AlineacionTextoLabel = ContentAlignment.TopCenter

            objPanel.FuenteLabel = New Font("Arial", 8, FontStyle.Bold)
            objPanel.FuenteTextoBoton = New Font("Arial", 15, FontStyle.Bold)

            ' An image is attached only when the column is non-null and non-empty and the file
            ' exists in the Imagenes folder under the startup path. A load error is ignored by On
            ' Error Resume Next, and the following statement still runs.
            If IsDBNull(reader("Imagen")) = False Then
                If reader("Imagen").ToString.Length > 0 Then
                    If File.Exists(Application.StartupPath + "\Imagenes\" & reader("Imagen")) Then
                        On Error Resume Next
                        objPanel.ImagenPictureBox = Image.FromFile(Application.StartupPath + "\Imagenes\" & reader("Imagen"))
                        objPanel.MostrarImagen = True
                        On Error GoTo 0
                    End If
                End If
            End If

            If reader("Color Boton").ToString.Length > 0 Then
                ' The stored value is an integer colour. Color.FromArgb(Integer) decodes it, and
                ' the outer call forces alpha to 255, so the button is opaque even when the stored
                ' alpha byte is 0.
                objPanel.ColorBoton = Color.FromArgb(255, Color.FromArgb(reader("Color Boton")))
                objPanel.ColorLetraBoton = Color.Black
            Else
                objPanel.ColorBoton = color_boton
                objPanel.TextoBoton = "Cargando..."
            End If

            ' The frame gets the same colour as the button, so no separate border shows.
            objPanel.ColorMarcoBoton = objPanel.ColorBoton
            objPanel.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage

            ' The button caption comes from GrupoImpresora for every family, after the colour
            ' branch.
            objPanel.TextoBoton = reader("GrupoImpresora")

            AddHandler objPanel.ClickBoton, AddressOf objPanel_Familias_Click

            listaObjetos.Add(objPanel)

        End While

        reader.Close()

        PanelTactil_familias.MostrarLista(listaObjetos)

        ' Selecting the first family repeats what objPanel_Familias_Click does: code, name and
        ' colour are stored before MostrarDatosFamilia runs.
        If bandera = False Then
            If listaObjetos.Count > 0 Then
                lblCodFamilia.Tag = CType(listaObjetos(0), ObjetoPanel).Valor
                _selectedFamilyName = CType(listaObjetos(0), ObjetoPanel).TextoLabel
                _defaultButtonColor = CType(listaObjetos(0), ObjetoPanel).BackColor
                MostrarDatosFamilia(CLng(lblCodFamilia.Tag))
            End If
        End If

    End Sub
    ''' <summary>
    ''' Runs for each family button created in CargarFamilias. The code is kept in lblCodFamilia.Tag
    ''' and converted to Long for the lookup.
    ''' </summary>
    Sub objPanel_Familias_Click(ByVal sender As Object, ByVal contenedor As ObjetoPanel) Handles objPanel_Familias.ClickBoton
        lblCodFamilia.Tag = contenedor.Valor
        _selectedFamilyName = contenedor.TextoLabel
        _defaultButtonColor = contenedor.BackColor
        MostrarDatosFamilia(CLng(lblCodFamilia.Tag))

    End Sub

    'familias
    Sub MostrarDatosFamilia(codFamilia As Long)

        Label3.Visible = True

        ' Restores the last menu-family type text, which stays on screen if the chosen family is
        ' not a menu family.
        lb_tipofamilia_1.Text = _familyTypeText

        Dim bool_mostrarencaja As Boolean
        Dim consulta_SQL As String = "SELECT * FROM Familias WHERE [Cod_Familia]=" & codFamilia
        Dim reader As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(consulta_SQL)

        ' Only a family with esComanda set fills the form and product lists and becomes
        ' _familyCode. Any other family leaves the previous values, and their code, in use.
        While reader.Read()
            Dim es_comanda As Boolean = CBool(reader("esComanda"))
            If es_comanda Then
                _familyCode = codFamilia
                lb_tipofamilia_1.Text = "FAMILIA COMANDERO"
                _familyTypeText = lb_tipofamilia_1.Text
                txt_nombre_menu.Text = reader("Nombre")
                txt_descripcionnumerica_menu.Text = reader("numero_descripcion")
                txt_posicionpantalla_menu.Text = reader("Posicion")
                Lb_familiaseleccionada_menu.Text = txt_nombre_menu.Text
                ' Check_mostrarencaja_si_menu shows the inverse of Ocultar_Visualizacion: it is
                ' ticked when the stored flag is false and cleared when it is true.
                bool_mostrarencaja = reader("Ocultar_Visualizacion")
                If bool_mostrarencaja = 0 Then
                    Check_mostrarencaja_si_menu.Checked = True
                Else
                    Check_mostrarencaja_si_menu.Checked = False
                End If

                If reader("Color Boton").ToString.Length > 0 Then
                    ' Uses the same opaque-colour decoding as the family buttons. Both branches
                    ' update _defaultButtonColor, so the product lists loaded next use this
                    ' family's colour.
                    bt_colorfamilia_menu.BackColor = Color.FromArgb(255, Color.FromArgb(reader("Color Boton")))
                    _defaultButtonColor = bt_colorfamilia_menu.BackColor
                Else
                    bt_colorfamilia_menu.BackColor = color_boton
                    _defaultButtonColor = bt_colorfamilia_menu.BackColor
                End If
                _colorButtonTag = bt_colorfamilia_menu.Tag

                txt_pvp.Text = reader("PVP")
                txt_impuesto.Text = reader("IVA")
                ' Image and tag are cleared first, so a family without an image does not keep the
                ' previous family's picture.
                picimagenfamiliamenu.Image = Nothing
                picimagenfamiliamenu.Tag = ""

                If IsDBNull(reader("Imagen")) = False Then
                    If reader("Imagen").ToString.Length > 0 Then
                        If File.Exists(Application.StartupPath + "\Imagenes\" & reader("Imagen")) Then
                            On Error Resume Next
                            picimagenfamiliamenu.Image = Image.FromFile(Application.StartupPath + "\Imagenes\" & reader("Imagen"))
                            On Error GoTo 0
                        End If
                        ' _nombreImagen and the picture's Tag keep the file name even when the
                        ' file is missing. Only the displayed image depends on the file existing.
                        _nombreImagen = reader("Imagen")
                        picimagenfamiliamenu.Tag = _nombreImagen
                    End If
                Else
                    picimagenfamiliamenu.Image = Nothing
                End If
                ' Course lists are loaded after _familyCode and _defaultButtonColor are set,
                ' because they read both.
                cargarproductosprimer(codFamilia)
                cargarproductossegundo(codFamilia)
                cargarproductospostre(codFamilia)
                lb_sinproductosmenu.Visible = False
                Panelproductosmenu.Visible = True
            End If
        End While
        reader.Close()
    End Sub

    'productos primer plato
    Sub cargarproductosprimer(codFamilia As Long)

        Dim listaObjetos As New List(Of Object)
        ' Makes the first-course panel visible. Its button list is rebuilt from scratch on each
        ' call.
        PanelTactilprimerplato_1.Visible = True

        ' The rows are the first course (Nop 1) of _familyCode, not of the parameter.
        ' MostrarDatosFamilia sets _familyCode before it calls this method.
        Dim consulta_SQL As String = "SELECT * FROM MenuProductos WHERE ID_Familia=" & _familyCode & " AND Nop=1"
        Dim reader As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(consulta_SQL)

        While reader.Read()

            Dim objPanel As New ObjetoPanel()

            objPanel.Valor = reader("Cod_Producto")
            ' A null name becomes an empty label, so the String assignment does not receive
            ' DBNull.
            objPanel.TextoLabel = IIf(IsDBNull(reader("Nombre")), "", reader("Nombre"))
            objPanel.AlineacionTextoLabel = ContentAlignment.TopCenter

            objPanel.FuenteLabel = New Font("Arial", 8, FontStyle.Bold)
            objPanel.FuenteTextoBoton = New Font("Arial", 15, FontStyle.Bold)

            If IsDBNull(reader("Imagen")) = False Then
                If reader("Imagen").ToString.Length > 0 Then
                    If File.Exists(Application.StartupPath + "\Imagenes\" & reader("Imagen")) Then
                        On Error Resume Next
                        objPanel.ImagenPictureBox = Image.FromFile(Application.StartupPath + "\Imagenes\" & reader("Imagen"))
                        objPanel.MostrarImagen = True
                        On Error GoTo 0
                    End If
                End If
            End If

            ' A null colour becomes an empty string, and that empty string selects the
            ' _defaultButtonColor branch. For example, with no Color Boton, the product inherits
            ' the selected family's colour.
            Dim colorTexto As String = IIf(IsDBNull(reader("Color Boton")), "", reader("Color Boton"))

            If colorTexto.Length > 0 Then
                objPanel.ColorBoton = Color.FromArgb(255, Color.FromArgb(reader("Color Boton")))
                objPanel.ColorLetraBoton = Color.Black
                ' Both branches use NombreCorto for the caption, with null shown as empty.
                objPanel.TextoBoton = IIf(IsDBNull(reader("NombreCorto")), "", reader("NombreCorto"))
            Else
                objPanel.ColorBoton = _defaultButtonColor
                objPanel.TextoBoton = IIf(IsDBNull(reader("NombreCorto")), "", reader("NombreCorto"))
            End If

            objPanel.ColorMarcoBoton = objPanel.ColorBoton
            objPanel.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
            ' Text colour is set to color_letra after the branch, for every product button.
            objPanel.ColorLetraBoton = color_letra


            ' Each product button sends clicks to the delete handler, so tapping a product offers
            ' to remove it from the menu.
            AddHandler objPanel.ClickBoton, AddressOf objPanel_productosprimer_Click

            listaObjetos.Add(objPanel)

        End While

        reader.Close()

        PanelTactilprimerplato_1.MostrarLista(listaObjetos)
    End Sub

    ''' <summary>
    ''' Asks for confirmation. On OK, it deletes that product's Nop 1 row for the current
    ''' _familyCode and reloads the first-course list so the button disappears.
    ''' </summary>
    Sub objPanel_productosprimer_Click(ByVal sender As Object, ByVal contenedor As ObjetoPanel) Handles objPanel_productosprimer.ClickBoton

        Dim cod_producto As Long
        Dim nombre_producto As String

        cod_producto = contenedor.Valor
        nombre_producto = contenedor.TextoLabel
        Dim resp As String = MsgBox("¿Desea eliminar el elemento 1er Plato del menú?", MsgBoxStyle.OkCancel)

        If resp = MsgBoxResult.Ok Then

            Dim nop As Integer = 1

            ' The filter on product, course number and family removes only this product's entry in
            ' this course of this family's menu.
            _connectionHelper.GrabacionBD("DELETE FROM MenuProductos WHERE Cod_Producto=" & cod_producto & " AND Nop=" & nop & " AND ID_Familia=" & _familyCode & "")

            cargarproductosprimer(cod_producto)

        End If


    End Sub
    'productos segundo plato
    Sub cargarproductossegundo(codFamilia As Long)
        ' Second-course counterpart of cargarproductosprimer. It builds buttons the same way from
        ' Nop=2 rows of _familyCode and shows them in PanelTactilsegundoplato_1.
        Dim listaObjetos As New List(Of Object)

        Dim consulta_SQL As String = "SELECT * FROM MenuProductos WHERE ID_Familia=" & _familyCode & " AND Nop=2"
        Dim reader As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(consulta_SQL)

        While reader.Read()

            Dim objPanel As New ObjetoPanel()

            objPanel.Valor = reader("Cod_Producto")
            objPanel.TextoLabel = IIf(IsDBNull(reader("Nombre")), "", reader("Nombre"))
            objPanel.AlineacionTextoLabel = ContentAlignment.TopCenter

            objPanel.FuenteLabel = New Font("Arial", 8, FontStyle.Bold)
            objPanel.FuenteTextoBoton = New Font("Arial", 15, FontStyle.Bold)

            If IsDBNull(reader("Imagen")) = False Then
                If reader("Imagen").ToString.Length > 0 Then
                    If File.Exists(Application.StartupPath + "\Imagenes\" & reader("Imagen")) Then
                        On Error Resume Next
                        objPanel.ImagenPictureBox = Image.FromFile(Application.StartupPath + "\Imagenes\" & reader("Imagen"))
                        objPanel.MostrarImagen = True
                        On Error GoTo 0
                    End If
                End If
            End If

            Dim colorTexto As String = IIf(IsDBNull(reader("Color Boton")), "", reader("Color Boton"))

            If colorTexto.Length > 0 Then
                ' Same opaque decoding as the first course, with black text that color_letra then
                ' replaces.
                objPanel.ColorBoton = Color.FromArgb(255, Color.FromArgb(reader("Color Boton")))
                objPanel.ColorLetraBoton = Color.Black
                objPanel.TextoBoton = IIf(IsDBNull(reader("NombreCorto")), "", reader("NombreCorto"))
            Else
                objPanel.ColorBoton = _defaultButtonColor
                objPanel.TextoBoton = IIf(IsDBNull(reader("NombreCorto")), "", reader("NombreCorto"))
            End If

            objPanel.ColorMarcoBoton = objPanel.ColorBoton
            objPanel.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
            objPanel.ColorLetraBoton = color_letra


            AddHandler objPanel.ClickBoton, AddressOf objPanel_productossegundo_Click

            listaObjetos.Add(objPanel)

        End While


        PanelTactilsegundoplato_1.MostrarLista(listaObjetos)
    End Sub

    ''' <summary>
    ''' Same confirm-and-delete flow as the first-course handler, applied to the Nop 2 rows of
    ''' _familyCode.
    ''' </summary>
    Sub objPanel_productossegundo_Click(ByVal sender As Object, ByVal contenedor As ObjetoPanel) Handles objPanel_productossegundo.ClickBoton

        Dim cod_producto As Long
        Dim nombre_producto As String

        cod_producto = contenedor.Valor
        nombre_producto = contenedor.TextoLabel
        Dim resp As String = MsgBox("¿Desea eliminar el elemento 2do Plato del menú?", MsgBoxStyle.OkCancel)

        If resp = MsgBoxResult.Ok Then

            Dim nop As Integer = 2

            ' Deletes only the row matching this product, course 2 and the current family, then
            ' the list is rebuilt.
            _connectionHelper.GrabacionBD("DELETE FROM MenuProductos WHERE Cod_Producto=" & cod_producto & " AND Nop=" & nop & " AND ID_Familia=" & _familyCode & "")

            cargarproductossegundo(cod_producto)

        End If

    End Sub

End Class
