' Edits the restaurant product families on the form: it filters the product grid, links products
' to a family in productos_familia_restaurante, deletes families, and sets each family's colour
' and image. It also switches the screen between a browsing layout and an editing layout.
' ModoCambios with habilitardatos enters edit mode, and ModoNavegacion with deshabilitardatos
' leaves it. The new and modify handlers set _editMode, which the numeric text boxes' key handlers
' read to decide which keys they accept. Adding products first saves the family through
' OnSaveClick, and the product panel opens only when _familySaved is set.
Imports System.IO
Imports UtilidadesNet
Imports Avisos
Partial Public Class frmGenerica
    Inherits Form

    Private idItem As Long
    Private identificador As Integer
    ' The chosen colour as ToArgb text, from bt_colorfamiliagenerica.Tag.
    Private colorFamilia As String

    ''' <summary>
    ''' Puts a RowFilter on the shared _bindingSource and returns how many rows pass it. It returns
    ''' 0 when there is no data source, or after showing the message of any exception. Example:
    ''' campo "nombre" with texto "ab'c" gives the filter " (nombre) LIKE '%ab''c%'".
    ''' </summary>
    Public Function Filtrar_DataGridView(ByVal texto As String, ByVal campo As String, ByVal DataGridView As DataGridView) As Integer
        ' "[" becomes "[[]" so that a bracket typed by the user matches literally inside a LIKE
        ' pattern. The replacement runs before either branch below.
        texto = texto.Replace("[", "[[]")
        If _bindingSource.DataSource Is Nothing Then Return 0
        Try
            Dim sFilter As String = String.Empty
            ' An empty texto leaves sFilter empty, which clears the filter so that every row
            ' shows.
            If texto.Length > 0 Then
                ' When campo contains a quote, texto alone becomes the whole filter expression,
                ' wrapped in parentheses, and campo is not used.
                If campo.Contains("'") Then
                    sFilter = String.Format(" ({0})", texto)
                Else
                    sFilter = String.Format(" ({0}) LIKE '%{1}%'", campo, texto.Replace("'", "''"))
                End If

            End If
            _bindingSource.Filter = sFilter

            DataGridView.DataSource = _bindingSource.DataSource
            Return _bindingSource.Count

        Catch ex As Exception
            MsgBox(ex.Message.ToString, MsgBoxStyle.Critical)
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Returns True when at least one row of productos_familia_restaurante has codigo_familia equal
    ''' to cod; only the first row is read. The reader is closed before returning.
    ''' </summary>
    Public Function TieneFamilia(cod As Long) As Boolean
        Dim encontrado As Boolean = False

        Dim sSql As String = "Select * from productos_familia_restaurante where codigo_familia= " & cod
        Dim dt As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(sSql)

        If dt.Read() Then
            encontrado = True
        End If

        dt.Close()

        Return encontrado
    End Function

    ''' <summary>
    ''' Clicking a data row links that product's barcode (column 0) at level 0 to the family whose
    ''' code is in lblCodFamilia.Tag. Header clicks, with RowIndex -1, are ignored. The row is taken
    ''' from CurrentRow, not from e.RowIndex.
    ''' </summary>
    Private Sub GridProductosCellClick(sender As Object, e As DataGridViewCellEventArgs) Handles grid_productos.CellClick
        If e.RowIndex > -1 Then
            Dim fila As Integer = grid_productos.CurrentRow.Index
            Dim codigo As String = grid_productos.Rows(fila).Cells(0).Value.ToString()

            Dim descripcion As String = grid_productos.Rows(fila).Cells(1).Value.ToString()
            ' existeProducto shows its own error message when the link already exists, so nothing
            ' more is reported here.
            If Not existeProducto(lblCodFamilia.Tag, codigo, 0) Then
                Dim sql As String = ""
                Dim nivel As Int32 = 0

                ' Insert_BD_Local is given a list of column='value' pairs; quotes in the barcode
                ' are doubled.
                sql = "ID_ITEM='" & lblCodFamilia.Tag & "'"
                sql = sql + ", producto_bar_codigo_barras='" & codigo.Replace("'", "''") & "'"
                sql = sql + ", nivel='" & nivel & "'"

                _connectionHelper.Insert_BD_Local("productos_familia_restaurante", sql, "", False, "")
                ' Reloads the linked-products list so the new link appears.
                cargarproductos()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns True when this family, barcode and level are already linked, and shows the "ya
    ''' existe" message as a side effect. Callers therefore need no message of their own.
    ''' </summary>
    Public Function existeProducto(codFamilia As Long, codProducto As String, nivel As Long) As Boolean
        Dim encontrado As Boolean = False
        Dim sql As String = "select * from productos_familia_restaurante where ID_ITEM=" & codFamilia & " and producto_bar_codigo_barras='" & codProducto.Replace("'", "''") & "' and nivel=" & nivel
        Dim dt As DataTableReader = _connectionHelper.ConsultaBD_DataTableReader(sql)

        If dt.Read Then
            encontrado = True
            MsgBox("Error. El producto ya existe en la familia")
        End If

        dt.Close()

        Return encontrado

    End Function

    ''' <summary>
    ''' Cancel returns to the browsing layout and locks the data fields again.
    ''' </summary>
    Private Sub RestoreNavigationMode(sender As Object, e As EventArgs) Handles bt_salir1.Click
        ModoNavegacion()
        deshabilitardatos()
    End Sub

    ''' <summary>
    ''' Deletes from familias_restaurante the row whose ID_ITEM equals _codFamilia once the user
    ''' answers OK; family code 1 is refused. Whatever the answer, identificador is reset to 1 and
    ''' the initial screen is redrawn.
    ''' </summary>
    Private Sub EliminarRegistroClick(sender As Object, e As EventArgs)
        Dim respuesta As String
        Dim sql_delete As String = ""

        idItem = -1
        sql_delete = sql_delete & "ID_ITEM='" & idItem & "'"

        If _codFamilia = 1 Then
            MsgBox("No se puede eliminar la última Familia")
        Else

            respuesta = MsgBox("¿Realmente desea eliminar la familia '" & _selectedFamilyName & "'? Siempre que lo hago me pongo muy triste...", MsgBoxStyle.OkCancel)
            If respuesta = MsgBoxResult.Ok Then
                MsgBox("Eliminado correctamente '" & _selectedFamilyName & "'. Ahora me siento mucho mejor", MsgBoxStyle.OkOnly)
                _connectionHelper.Delete_BD_Local("familias_restaurante", "", False, "ID_ITEM=" & _codFamilia)
            End If

        End If

        lb_sinproductos.Visible = False

        identificador = 1
        PantallaInicial()

    End Sub

    ''' <summary>
    ''' Sets "MODIFICAR" because the key handlers read this mode to decide which keys are
    ''' allowed.
    ''' </summary>
    Private Sub ModificarFamiliaClick(sender As Object, e As EventArgs) Handles cmdmodificar.Click
        _editMode = MODIFICAR
        habilitardatos()
        ModoCambios()
        txt_nombrefamilia.Focus()
    End Sub

    ''' <summary>
    ''' Stores the chosen colour's ToArgb value as text in the button's Tag, paints both this button
    ''' and the btnNuevaFamilia preview with it, and copies the Tag into colorFamilia. Example:
    ''' opaque red has ToArgb -65536, so the stored text is "-65536".
    ''' </summary>
    Private Sub SeleccionarColorClick(sender As Object, e As EventArgs) Handles bt_colorfamiliagenerica.Click
        Dim colordialog As New ColorDialog

        If colordialog.ShowDialog() = Windows.Forms.DialogResult.OK Then
            Dim res As String = colordialog.Color.ToArgb

            If res.Length > 0 Then
                ' sender is used late-bound here; it is the colour button itself.
                sender.Tag = res
                sender.BackColor = colordialog.Color
                btnNuevaFamilia.BackColor = colordialog.Color
                colorFamilia = bt_colorfamiliagenerica.Tag
            End If

        End If
    End Sub

    ''' <summary>
    ''' Returns True when getTamFile reports at most 50 KB. A missing file reports 0 and so passes.
    ''' Example: 51,200 bytes gives 50.0 and is accepted; 51,300 bytes gives 50.1 and is refused.
    ''' </summary>
    Private Function FileSizeWithinLimit(imagen As String) As Boolean

        Dim tam As Boolean = False
        If getTamFile(imagen) <= 50 Then
            tam = True
        End If

        Return tam
    End Function

    ''' <summary>
    ''' Returns the size in KB, rounded to two decimals, or 0 when the file does not exist.
    ''' </summary>
    Function getTamFile(ByVal path As String) As Double
        Dim finfo As New FileInfo(path)
        If finfo.Exists Then
            Return Math.Round(finfo.Length / 1024, 2)
        End If
        Return 0
    End Function

    ''' <summary>
    ''' The dialog opens in images_resources under the application folder. An accepted file's path
    ''' goes into picimagenfamiliagen.Tag, which limpiarcajas resets to "", and a scaled copy of the
    ''' image goes onto btnNuevaFamilia.
    ''' </summary>
    Private Sub SeleccionarImagenClick(sender As Object, e As EventArgs) Handles picimagenfamiliagen.Click
        Dim openFileDialog As OpenFileDialog = New OpenFileDialog()
        openFileDialog.Title = "Seleccione la imagen de " + txt_nombrefamilia.Text
        openFileDialog.InitialDirectory = Application.StartupPath & "\images_resources"
        openFileDialog.Filter = "All Files|*.*|Bitmaps|*.bmp|GIFs|*.gif|JPEGs|*.jpg"
        openFileDialog.FilterIndex = 1
        openFileDialog.RestoreDirectory = True

        If openFileDialog.ShowDialog() = Windows.Forms.DialogResult.OK Then

            Dim path As String = openFileDialog.FileName

            If path.Length > 0 Then

                If path.Length > 0 Then
                    If FileSizeWithinLimit(path) Then
                        picimagenfamiliagen.Tag = path
                        picimagenfamiliagen.Load(path)
                        Dim bmp As New Bitmap(path)

                        ' The bitmap is stretched to the button's current width and height, so its
                        ' aspect ratio is not kept.
                        btnNuevaFamilia.Image = New Bitmap(bmp, btnNuevaFamilia.Width, btnNuevaFamilia.Height)
                    Else
                        ' An oversized file leaves the previous image and Tag unchanged.
                        MsgBox("La imagen debe tener un tamaño Máximo de 50kb: Aviso", MsgBoxStyle.Information, "Aviso")
                    End If

                End If

            End If

        End If
    End Sub

    ''' <summary>
    ''' Builds the editing layout: Accept moves into Exit's place and Cancel into Delete's place,
    ''' the browsing buttons are hidden and the frFamiliaNueva preview is shown. ModoNavegacion does
    ''' not move these buttons back.
    ''' </summary>
    Public Sub ModoCambios()
        bt_aceptar.Location = bt_salir.Location
        bt_aceptar.Visible = True

        bt_cancelar.Location = cmdeliminar.Location
        bt_cancelar.Visible = True
        cmdeliminar.Visible = False

        cmdmodificar.Visible = False
        cmdnuevo.Visible = False

        bt_salir.Visible = False
        Panel_lista_producto.Visible = False

        frFamiliaNueva.Visible = True

        PanelTactil_familias.Visible = False
    End Sub

    ''' <summary>
    ''' Builds the browsing layout, the counterpart of ModoCambios: the browsing buttons and the
    ''' data panels show, while Accept, Cancel and the preview hide.
    ''' </summary>
    Public Sub ModoNavegacion()
        cmdeliminar.Visible = True
        cmdmodificar.Visible = True
        cmdnuevo.Visible = True

        bt_salir.Visible = True
        bt_aceptar.Visible = False
        bt_cancelar.Visible = False

        Panel_lista_producto.Visible = False
        Panel_datos_generica.Visible = True
        Panel_productosincluidos.Visible = True

        frFamiliaNueva.Visible = False

        PanelTactil_familias.Visible = True
    End Sub

    ''' <summary>
    ''' Locks every editable field and button; habilitardatos below unlocks exactly the same set.
    ''' </summary>
    Public Sub deshabilitardatos()
        txt_nombrefamilia.Enabled = False
        txt_descripcionnumerica.Enabled = False
        txt_posicionpantalla.Enabled = False
        bt_colorfamiliagenerica.Enabled = False
        picimagenfamiliagen.Enabled = False
        Check_mostrarcaja_si.Enabled = False
        btnAñadir.Enabled = False
        cmdQuitarImagen.Enabled = False

    End Sub

    Public Sub habilitardatos()
        txt_nombrefamilia.Enabled = True
        txt_descripcionnumerica.Enabled = True
        txt_posicionpantalla.Enabled = True
        bt_colorfamiliagenerica.Enabled = True
        picimagenfamiliagen.Enabled = True
        Check_mostrarcaja_si.Enabled = True
        btnAñadir.Enabled = True
        cmdQuitarImagen.Enabled = True
    End Sub

    ''' <summary>
    ''' A new family is allowed only when ComprobarLimiteItems returns False for
    ''' familias_restaurante. Otherwise frmAvisoLimite is shown and no edit starts.
    ''' </summary>
    Private Sub NuevaFamiliaLimiteClick(sender As Object, e As EventArgs) Handles cmdnuevo.Click

        If _licenseUtilities.ComprobarLimiteItems("familias_restaurante") = False Then
            ' Sets "NUEVO" because the key handlers read this mode to decide which keys are
            ' allowed.
            _editMode = CREAR
            ' The boxes are cleared before they are enabled, so no values from the previous family
            ' appear.
            limpiarcajas()
            habilitardatos()
            ModoCambios()
            txt_nombrefamilia.Focus()
        Else
            Dim aviso As New frmAvisoLimite(_dataConnection, _diskName, _processorName, _formResizer, _idiomaTrad, "familias_restaurante")
            Dim ok As DialogResult = aviso.ShowDialog()

        End If
    End Sub

    ''' <summary>
    ''' Resets the fields to a new family's defaults: empty text, Check_mostrarcaja_si ticked, no
    ''' image, empty image Tag, no colour, and the default button background.
    ''' </summary>
    Public Sub limpiarcajas()
        txt_descripcionnumerica.Text = ""
        txt_nombrefamilia.Text = ""
        txt_posicionpantalla.Text = ""
        Check_mostrarcaja_si.Checked = True
        picimagenfamiliagen.Image = Nothing
        picimagenfamiliagen.Tag = ""
        colorFamilia = ""
        bt_colorfamiliagenerica.BackColor = _colorizer.ObtenercolorFondoBoton
    End Sub

    ''' <summary>
    ''' Paints the three boxes with the normal colour so that the caller can then highlight one of
    ''' them. It also clears the picture box image, so moving between fields this way removes the
    ''' image preview.
    ''' </summary>
    Public Sub colorcajatexto()
        txt_descripcionnumerica.BackColor = color_cajatexto
        txt_nombrefamilia.BackColor = color_cajatexto
        txt_posicionpantalla.BackColor = color_cajatexto
        bt_colorfamiliagenerica.ForeColor = color_boton
        picimagenfamiliagen.Image = Nothing
    End Sub

    Private Sub NombreFamiliaKeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_nombrefamilia.KeyPress
        ' Enter (13) or Tab (9) moves the focus to the next box and highlights it with color_foco.
        If Asc(e.KeyChar) = 13 Or Asc(e.KeyChar) = 9 Then
            txt_descripcionnumerica.Focus()
            colorcajatexto()
            txt_descripcionnumerica.BackColor = color_foco
        End If
        ' In "BUSQUEDA" mode, digits and other printable characters are both blocked; only control
        ' keys pass.
        If _editMode = "BUSQUEDA" Then
            If Char.IsDigit(e.KeyChar) Then
                e.Handled = True
            ElseIf Char.IsControl(e.KeyChar) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If


    End Sub

    Private Sub NombreFamiliaEnter(sender As Object, e As EventArgs) Handles txt_nombrefamilia.Click
        txt_nombrefamilia.Focus()
        colorcajatexto()
        txt_nombrefamilia.BackColor = color_foco
    End Sub

    Private Sub DescripcionKeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_descripcionnumerica.KeyPress
        If Asc(e.KeyChar) = 13 Or Asc(e.KeyChar) = 9 Then
            txt_posicionpantalla.Focus()

            colorcajatexto()
            txt_posicionpantalla.BackColor = color_foco
        End If
        If _editMode = "BUSQUEDA" Then
            If Char.IsDigit(e.KeyChar) Then
                e.Handled = True
            ElseIf Char.IsControl(e.KeyChar) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
        ' In CREAR or MODIFICAR mode, only digits and control keys such as Backspace are accepted,
        ' so the field stays numeric.
        If _editMode = CREAR Or _editMode = MODIFICAR Then
            If Char.IsDigit(e.KeyChar) Then
                e.Handled = False
            ElseIf Char.IsControl(e.KeyChar) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    Private Sub DescripcionEnter(sender As Object, e As EventArgs) Handles txt_descripcionnumerica.Click

        txt_descripcionnumerica.Focus()
        colorcajatexto()
        txt_descripcionnumerica.BackColor = color_foco
    End Sub

    ''' <summary>
    ''' Uses the same key rules as the description box. As the last box, it has no Enter or Tab
    ''' step.
    ''' </summary>
    Private Sub PosicionKeyPress(sender As Object, e As KeyPressEventArgs) Handles txt_posicionpantalla.KeyPress
        If _editMode = "BUSQUEDA" Then
            If Char.IsDigit(e.KeyChar) Then
                e.Handled = True
            ElseIf Char.IsControl(e.KeyChar) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
        If _editMode = CREAR Or _editMode = MODIFICAR Then
            If Char.IsDigit(e.KeyChar) Then
                e.Handled = False
            ElseIf Char.IsControl(e.KeyChar) Then
                e.Handled = False
            Else
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Resets only the three boxes' background colour; unlike colorcajatexto, it leaves the colour
    ''' button and the image alone.
    ''' </summary>
    Public Sub colorescajatexto()
        txt_nombrefamilia.BackColor = color_cajatexto
        txt_descripcionnumerica.BackColor = color_cajatexto

        txt_posicionpantalla.BackColor = color_cajatexto

    End Sub

    ''' <summary>
    ''' Deletes the family whose codigo is lblCodFamilia.Tag, after a licence check and an OK
    ''' confirmation; family code 1 is refused. The initial screen is redrawn only after a confirmed
    ''' delete.
    ''' </summary>
    Private Sub EliminarFamiliaClick(sender As Object, e As EventArgs) Handles cmdeliminar.Click


        ' When IsLicenseValid is False, frmModCaducado is shown and nothing is deleted.
        If Not IsLicenseValid() Then
            Dim Avis As New Avisos.frmModCaducado(_dataConnection, _diskName, _processorName, _formResizer, _idiomaTrad)
            Dim rs As DialogResult = Avis.ShowDialog()
        Else
            Dim respuesta As String
            Dim sql_delete As String = ""

            idItem = -1
            sql_delete = sql_delete & "ID_ITEM='" & idItem & "'"

            If lblCodFamilia.Tag = 1 Then
                MsgBox("No se puede eliminar la última Familia")
            Else
                respuesta = MsgBox("¿Realmente desea eliminar la familia '" & _selectedFamilyName & "'? Siempre que lo hago me pongo muy triste...", MsgBoxStyle.OkCancel)
                If respuesta = MsgBoxResult.Ok Then
                    MsgBox("Eliminado correctamente '" & _selectedFamilyName & "'. Ahora me siento mucho mejor", MsgBoxStyle.OkOnly)
                    _connectionHelper.Delete_BD_Local("familias_restaurante", "", False, "codigo=" & lblCodFamilia.Tag & "")
                    PantallaInicial()

                End If
            End If

        End If
    End Sub

    Private Sub AñadirClick(sender As Object, e As EventArgs) Handles btnAñadir.Click
        ' The family is saved before the product panel opens, so lblCodFamilia.Tag holds its code
        ' when products are attached; a refused save opens no panel.
        If FamilyFormHasErrors() = False Then
            OnSaveClick(bt_aceptar, Nothing)
            If _familySaved Then AñadirProductos()
        End If

    End Sub

    ''' <summary>
    ''' Switches to the product-assignment layout: the browsing buttons and the data panel hide, and
    ''' the product list and included-products panels show. The fields stay enabled, the product
    ''' list loads, and the family's data is reloaded from lblCodFamilia.Tag.
    ''' </summary>
    Sub AñadirProductos()


        bt_salir.Visible = False
        cmdeliminar.Visible = False
        cmdmodificar.Visible = False
        cmdnuevo.Visible = False
        bt_cancelar.Visible = False
        Panel_datos_generica.Visible = False

        Panel_lista_producto.Visible = True
        Panel_productosincluidos.Visible = True

        habilitardatos()

        cargarlistaproductos()

        MostrarDatosFamilia(lblCodFamilia.Tag)
    End Sub

    Private Sub NombreFamiliaTextChanged(sender As Object, e As EventArgs) Handles txt_nombrefamilia.TextChanged
        ' Mirrors the typed name onto the preview label as the user types.
        lblNuevaFamilia.Text = txt_nombrefamilia.Text

    End Sub

    ''' <summary>
    ''' A shared GotFocus handler that also covers the search box: it records the focused box in
    ''' _keyboardTarget and highlights it.
    ''' </summary>
    Private Sub CajaTextoEnter(sender As Object, e As EventArgs) Handles txt_posicionpantalla.GotFocus, txt_descripcionnumerica.GotFocus, txt_nombrefamilia.GotFocus, ct_buscar_n.GotFocus
        _keyboardTarget = sender
        sender.BackColor = _colorizer.ObtenerColor_Foco
    End Sub

    Private Sub CajaTextoLeave(sender As Object, e As EventArgs) Handles txt_posicionpantalla.LostFocus, txt_descripcionnumerica.LostFocus, txt_nombrefamilia.LostFocus, ct_buscar_n.LostFocus
        ' On losing focus, the box is painted with the button background colour, not with
        ' color_cajatexto.
        sender.BackColor = _colorizer.ObtenercolorFondoBoton

    End Sub
End Class
