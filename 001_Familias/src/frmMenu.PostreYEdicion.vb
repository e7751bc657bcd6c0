Imports System.Data.OleDb

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    REM====================================================
    REM  PROCEDIMIENTOS RELACIONADOS CON LOS PRODUCTOS
    REM  DEL TERCER PLATO
    REM====================================================

    '''<summary>
    ''' Creamos la lista de botones para el Panel de productos del tercer plato
    ''' </summary>
    ''' <param name="codFamilia"></param>
    ''' <remarks></remarks>
    Public Sub cargarproductospostre(ByVal codFamilia As Long)
        Dim listaproductomenu As New List(Of Object)

        Dim sql As String
        ' This lists the products assigned to the given menu as course 3 (menu and orden_menu, as
        ' the removal below uses); the code is joined into the SQL as a number.
        sql = "select *from productos where menu=" & codFamilia & " and orden_menu=3"


        Dim DTReadertercer As DataTableReader


        'Llenamos dataReader con la lista de productos
        DTReadertercer = _connectionHelper.ConsultaBD_DataTableReader(sql)
        While DTReadertercer.Read
            Dim ObjetoPanelTerc As New PanelTactil2017.ObjetoPanel
            'Marcamos el producto como valor para poder acceder a él si se pulsa el botón
            ObjetoPanelTerc.Valor = DTReadertercer("CodProducto")
            'Ponemos el nombre del producto como label
            ObjetoPanelTerc.TextoLabel = IIf(IsDBNull(DTReadertercer("nombre")), "", DTReadertercer("nombre"))
            'Ponemos el label en la parte de arriba
            ObjetoPanelTerc.AlineacionTextoLabel = ContentAlignment.TopCenter
            ObjetoPanelTerc.FuenteLabel = New Font("Century Gothic", 8, FontStyle.Bold)
            ObjetoPanelTerc.FuenteTextoBoton = New Font("Century Gothic", 15, FontStyle.Bold)

            'Si tiene imagen la ponemos
            If Not IsDBNull(DTReadertercer("ImagenProducto")) Then
                If DTReadertercer("ImagenProducto").ToString.Length > 0 Then
                    If System.IO.File.Exists(Application.StartupPath & "\recursos\fotosmenu\" & DTReadertercer("ImagenProducto")) Then
                        ' Loading the image must not stop the list from being built, so errors
                        ' here are skipped; On Error GoTo 0 below turns normal error handling back
                        ' on for the rest of the loop.
                        On Error Resume Next

                        ObjetoPanelTerc.ImagenPictureBox = System.Drawing.Bitmap.FromFile(Application.StartupPath & "\recursos\fotosmenu\" & DTReadertercer("ImagenProducto"))
                        ObjetoPanelTerc.MostrarImagen = True
                        On Error GoTo 0
                    End If
                End If

            End If


            Dim colorboton As String
            colorboton = IIf(IsDBNull(DTReadertercer("Color")), "", DTReadertercer("Color"))
            ' An empty or null Color takes the default colour; any other text must convert with
            ' CInt or this line throws.
            If colorboton.Length > 0 Then


                ' The stored integer is read as ARGB and its alpha is forced to 255 so the tile is
                ' always opaque. For example, 16711680 (alpha 0) becomes solid red instead of
                ' invisible.
                ObjetoPanelTerc.ColorBoton = Color.FromArgb(255, Color.FromArgb(CInt(DTReadertercer("Color"))))
                ObjetoPanelTerc.ColorLetraBoton = Color.Black

                ObjetoPanelTerc.TextoBoton = IIf(IsDBNull(DTReadertercer("day")), "", DTReadertercer("day"))
            Else
                'Si el producto no tiene color le ponemos el color por defecto

                ObjetoPanelTerc.ColorBoton = _defaultButtonColor
                ObjetoPanelTerc.TextoBoton = IIf(IsDBNull(DTReadertercer("day")), "", DTReadertercer("day"))

            End If

            ObjetoPanelTerc.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
            ' This is set after the colour branch, so every tile ends up with color_letra as its
            ' text colour.
            ObjetoPanelTerc.ColorLetraBoton = color_letra
            ' The frame takes the same colour as the button, so no separate border shows.
            ObjetoPanelTerc.ColorMarcoBoton = ObjetoPanelTerc.ColorBoton
            'Marcamos el procedimiento que se va a ejecutar cuando pulsemos el botón
            AddHandler ObjetoPanelTerc.ClickBoton, AddressOf objPanel_productostercer_Click

            'Añadimos a la lista los nuevos objetos
            listaproductomenu.Add(ObjetoPanelTerc)

        End While
        'Cerramos DTReader
        DTReadertercer.Close()
        'Llenamos el Panel con la lista de Objetos
        PanelTactiltercerplato_1.MostrarLista(listaproductomenu)

    End Sub

    ''' <summary>
    ''' Evento que salta cada vez que se pulsa algún producto del Tercer Plato
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="contenedor"></param>
    ''' <remarks></remarks>
    Sub objPanel_productostercer_Click(ByVal sender As Object, contenedor As PanelTactil2017.ObjetoPanel) Handles objPanel_productostercer.ClickBoton

        Dim terminar As String

        'Identificamos el producto que se ha pulsado
        Dim codproducto As Long
        codproducto = contenedor.Valor
        Dim nombreproducto As String
        nombreproducto = contenedor.TextoLabel


        ' MsgBox returns 1 for OK and 2 for Cancel; only OK removes the product.
        terminar = MsgBox("¿Quiere quitar el producto del menu actual?", MsgBoxStyle.OkCancel)
        If terminar = MsgBoxResult.Ok Then

            'tipo de plato del tercer plato
            Dim Tipo_plato As Integer = 3

            Dim sql As String

            ' This only matches while the product is still course 3 of the current family; if it
            ' doesn't match, no row changes and the reload just shows the same list.
            sql = "update productos set menu=0,orden_menu=0 where CodProducto=" & codproducto & " and orden_menu=" & Tipo_plato & " and menu=" & _familyCode
            _connectionHelper.GrabacionBD(sql)

            ' Reload so the removed tile goes away.
            cargarproductospostre(_familyCode)

        Else
            Exit Sub
        End If


    End Sub
    '''<summary>
    ''' Procedimiento de deshabilitar datos en el panel de datos del menu
    ''' </summary>
    ''' <remarks></remarks>
    Sub deshabilitardatos()
        ' Keep this list in step with habilitardatos so both change the same controls.
        bt_anadir_postre.Enabled = False
        bt_anadir_segundo.Enabled = False
        bt_anadir_primero.Enabled = False
        txt_impuesto.Enabled = False
        txt_nombre_menu.Enabled = False
        txt_pvp.Enabled = False
        txt_posicionpantalla_menu.Enabled = False
        txt_descripcionnumerica_menu.Enabled = False
        txt_nombre_menu.Enabled = False
        bt_colorfamilia_menu.Enabled = False
        picimagenfamiliamenu.Enabled = False
        Check_mostrarencaja_si_menu.Enabled = False
        btnAñadir.Enabled = False
        cmdQuitarImagen.Enabled = False

    End Sub

    Sub habilitardatos()
        bt_anadir_postre.Enabled = True
        bt_anadir_segundo.Enabled = True
        bt_anadir_primero.Enabled = True
        txt_impuesto.Enabled = True
        txt_nombre_menu.Enabled = True
        txt_pvp.Enabled = True
        txt_posicionpantalla_menu.Enabled = True
        txt_descripcionnumerica_menu.Enabled = True
        txt_nombre_menu.Enabled = True
        bt_colorfamilia_menu.Enabled = True
        picimagenfamiliamenu.Enabled = True
        Check_mostrarencaja_si_menu.Enabled = True
        btnAñadir.Enabled = True
        cmdQuitarImagen.Enabled = True

    End Sub
    REM=============================================
    REM DECLARACION DE VARIABLES DE RESOLUCION DE generales
    REM============================================

    Dim _itemLimitChecker As UtilidadesNet.Utilidades1Net
    ' True when the last onSaveClick saved the family; onAddProductsClick adds products only then.
    Dim _familySaved As Boolean

    'Variable para controlar el modo
    'navegación = "" , puede trabajar normalmente
    'nuevo="Nuevo", modo Nuevo
    Private Sub onNewFamilyClick(sender As Object, e As EventArgs) Handles cmdnuevo.Click

        ' A True result takes the limit-warning path, so no new family is started once the limit
        ' is reached.
        If Not _itemLimitChecker.ComprobarLimiteItems("familias") Then
            ' guardarCambios inserts only in "Nuevo" mode, and onSaveClick checks the numeric
            ' description for duplicates in that mode.
            _editMode = "Nuevo"
            ' Clear first, then enable, then switch layout, so the new-family form opens empty and
            ' editable.
            limpiarcajas()
            habilitardatos()
            ModoCambios()
        Else

            Dim formAviso As New Avisos.frmAvisoLimite(_dbConnection, _disco, _procesador, _resizer, _idiomaTrad, "familias")
            formAviso.ShowDialog()
        End If

    End Sub

    '<summary>
    ' Funcion para limpiar cajas del menu
    '</summary>
    Sub limpiarcajas()
        'limpiamos las cajas
        txt_descripcionnumerica_menu.Text = ""

        txt_impuesto.Text = ""
        txt_nombre_menu.Text = ""

        txt_posicionpantalla_menu.Text = ""
        txt_pvp.Text = ""
        txt_impuesto.Text = ""
        ' New families start out shown at the till.
        Check_mostrarencaja_si_menu.Checked = True

        'limpiamos la imagen si tuviera
        picimagenfamiliamenu.Image = Nothing
        ' An empty Tag together with no Image means no picture is chosen.
        picimagenfamiliamenu.Tag = ""
        'limpiamos el color del boton

        bt_colorfamilia_menu.BackColor = _colorizer.ObtenercolorFondoBoton
    End Sub

    '<summary>
    ' Procedimiento que hace que los botones de control cambien
    'de sitio y resaltarlos con el color de fondo
    '</summary>
    Sub ModoCambios()
        ' Accept takes Exit's place and Cancel takes Delete's place; the originals are hidden so
        ' each spot shows one button.
        bt_aceptar.Location = bt_salir.Location
        bt_aceptar.Visible = True
        bt_cancelar.Location = cmdeliminar.Location
        bt_cancelar.Visible = True
        cmdeliminar.Visible = False
        cmdmodificar.Visible = False
        cmdnuevo.Visible = False
        bt_salir.Visible = False
        Panelproductosmenu.Visible = False

        Panel_lista_producto.Visible = False

        ' The new-family panel shows only in change mode; ModoNavegacion hides it again.
        frFamiliaNueva.Visible = True

        PanelTactil_familias.Visible = False
    End Sub

    '<summary>
    ' Procedimiento que hace que los botones de control vuelvan a su
    'situacion original

    '</summary>
    Sub ModoNavegacion()
        cmdeliminar.Visible = True
        cmdmodificar.Visible = True
        cmdnuevo.Visible = True
        bt_salir.Visible = True

        bt_aceptar.Visible = False
        bt_cancelar.Visible = False

        'oculta la lista de productos
        Panel_lista_producto.Visible = False
        Panel_datos_menu.Visible = True
        'mostramos el Panel que me vale para añadir los productos de cada plato 
        Panelproductosmenu.Visible = True


        frFamiliaNueva.Visible = False

        PanelTactil_familias.Visible = True
    End Sub
    Private Sub onExitClick(sender As Object, e As EventArgs) Handles bt_salir.Click
        Close()
    End Sub
    Private Sub onAddProductsClick(sender As Object, e As EventArgs) Handles btnAñadir.Click
        ' True means invalid input; nothing is saved and the layout stays as it is.
        If validateInputs() = True Then
            'aparece un mensaje de error para que no pueda navegar
            Exit Sub
        End If
        'guardamos la familia actual
        onSaveClick(Me.bt_aceptar, Nothing)
        If Not _familySaved Then Exit Sub

        ' This runs after a successful save and switches to the product-assignment layout.
        AñadirProductos()
        ' bt_anadir_primero is passed as sender so the handler acts as if the first-course button
        ' had been pressed.
        SelectFirstCourse(Me.bt_anadir_primero, Nothing)

    End Sub
    '''<summary>
    ''' Funcion que oculta controles y los deja para poder añadir productos al menu
    ''' </summary>
    ''' <remarks></remarks>
    Sub AñadirProductos()
        bt_salir.Visible = False

        cmdeliminar.Visible = False
        cmdmodificar.Visible = False
        cmdnuevo.Visible = False
        bt_cancelar.Visible = False

        Panel_datos_menu.Visible = False
        Panel_lista_producto.Visible = True
        Panelproductosmenu.Visible = True
        habilitardatos()

        'cargamos los productos
        cargarlistaproductos()
        'mostramos el tipo de producto asignado
        MostrarDatosFamilia(lblCodFamilia.Tag)


    End Sub

    '<summary>
    ' Funcion que carga la lista de los prduductos en la tabla de mas abajo del menu
    '</summary>
    Sub cargarlistaproductos()
        Dim sql As String

        grid_productos.Visible = True

        ' codFamilias=0 selects products with no family. The column order here (0 CodProducto, 1
        ' Nombre, 2 day, 3 pvp) is what the index-based formatting below relies on.
        sql = "select CodProducto,Nombre,day,pvp from productos where codFamilias=0"
        Dim tablalista As DataTable = _connectionHelper.ConsultaBD_DataTable(sql)
        'asignamos la tabla al datagridview
        grid_productos.DataSource = tablalista
        ' CodProducto is hidden but kept, because the highlight loop below reads it from each row.
        grid_productos.Columns(0).Visible = False

        ' The widths are 25/50/25 percent of the grid. For example, an 800 px grid gives day 200,
        ' Nombre 400 and pvp 200.
        grid_productos.Columns(2).Width = (grid_productos.Width * 25) / 100
        grid_productos.Columns(1).Width = (grid_productos.Width * 50) / 100
        grid_productos.Columns(3).Width = (grid_productos.Width * 25) / 100
        grid_productos.Columns(3).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        grid_productos.Columns(2).DefaultCellStyle.Alignment = DataGridViewContentAlignment.MiddleCenter
        ' A row turns yellow when its CodProducto also appears as a codfamilia in Familias. This
        ' costs one query per row.
        For Each Fila As DataGridViewRow In grid_productos.Rows

            If TieneFamilia(Fila.Cells("CodProducto").Value) = True Then
                Fila.DefaultCellStyle.BackColor = Color.Yellow
            End If
        Next Fila

        ' The binding source gets the same table so Filtrar_DataGridView has data to filter.
        _bindingSource.DataSource = tablalista


    End Sub
    ''' <summary>
    ''' Filtra el DataGridView por el texto indicado en el campo indicado
    ''' </summary>
    ''' <param name="texto"></param>
    ''' <param name="campo"></param>
    ''' <param name="DataGridView"></param>
    ''' <returns>Numero de filas que quedan</returns>
    ''' <remarks></remarks>
    Public Function Filtrar_DataGridView(ByVal texto As String, ByVal campo As String, ByVal DataGridView As System.Windows.Forms.DataGridView) As Integer
        ' Single quotes are doubled so the text cannot close the LIKE literal early.
        texto = texto.Replace("'", "''")
        Dim resultado As Integer
        ' If the list has not been loaded yet, there is nothing to filter and the result is 0.
        If _bindingSource.DataSource Is Nothing Then
            resultado = 0
        Else
            Try
                Dim filtro As String = String.Empty
                ' Empty text leaves the filter empty, which shows all rows again.
                If texto.Length > 0 Then
                    ' A field name containing "*" means search by Nombre.
                    If campo.Contains("*") Then
                        filtro = String.Format("Nombre LIKE '%{0}%'", texto)
                    Else
                        filtro = String.Format("[{0}] LIKE '%{1}%'", campo, texto)
                    End If
                End If
                _bindingSource.Filter = filtro
                DataGridView.DataSource = _bindingSource.DataSource
                resultado = _bindingSource.Count
            Catch ex As Exception
                ' A bad column name or filter expression ends here; the user sees the message and
                ' 0 rows are reported.
                MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
                resultado = 0
            End Try
        End If
        Return resultado
    End Function
    ''' <summary>
    ''' Comprueba si un producto tiene familia
    ''' </summary>
    ''' <param name="cod"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function TieneFamilia(ByVal cod As Long) As Boolean

        Dim quiero As Boolean = False
        Dim DRFamilias As DataTableReader
        Dim sql As String
        sql = "select * from Familias where codfamilia=" & cod

        DRFamilias = _connectionHelper.ConsultaBD_DataTableReader(sql)
        ' Any matching row is enough; the reader is closed before returning in both cases.
        If DRFamilias.Read = True Then
            quiero = True
        End If
        DRFamilias.Close()
        Return quiero
    End Function
    '<summary>
    'procedimiento que graba  y lo deja como estaba
    '</summary>
    Private Sub onSaveClick(sender As Object, e As EventArgs) Handles bt_aceptar.Click
        If _editMode = "Nuevo" Then

            'si hay descripcion numerica comprobamos que no este repetida
            If txt_descripcionnumerica_menu.Text.Length > 0 Then
                'buscamos
                If descriptionExists() Then
                    ' This message is only informative; saving still goes ahead below even if the
                    ' number is already used.
                    MsgBox("Este número magico ya esta siendo utilizado", MsgBoxStyle.Information, "Cambio en Número magico")

                End If
            End If

        End If
        ' Only after a successful save do we reload families, show the saved one and lock the
        ' fields again.
        _familySaved = guardarCambios()
        If _familySaved Then
            CargarFamilias(True)
            ' lblCodFamilia.Tag must hold the family code here, or CType fails.
            MostrarDatosFamilia(CType(lblCodFamilia.Tag, Long))

            ModoNavegacion()
            deshabilitardatos()
        End If
    End Sub

End Class
