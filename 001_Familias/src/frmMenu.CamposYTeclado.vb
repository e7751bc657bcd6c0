' Event handlers for the family editing part of the menu form. They pick the course type, choose a
' color and an image for the new family button, delete a family, and keep preview labels in step
' with the text boxes. They also filter typed keys and check the license when the form is shown.
' Text boxes record themselves in _focusedTextBox when they get focus, and the on-screen keyboard
' buttons write into that box through EscribirTeclado. A single highlight color marks the current
' course button and the focused box.
Imports UtilidadesNet

Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    Dim _lastResult As String
    ''' <summary>
    ''' Set only by OnTextBoxEnter and never cleared on LostFocus, so it still points at the last
    ''' edited box after an on-screen key button takes the focus.
    ''' </summary>
    Dim _focusedTextBox As Windows.Forms.TextBox

    Private Sub OnProductListExitClick(sender As Object, e As EventArgs) Handles bt_salir1.Click
        ' Leaving the product list returns to navigation mode, resets the course buttons and
        ' disables the data fields.
        ModoNavegacion()
        ColorearBotones()
        deshabilitardatos()

    End Sub

    'tipo de producto a tratar
    Private Sub SelectFirstCourse(sender As Object, e As EventArgs) Handles bt_anadir_primero.Click
        ' All three course buttons are reset first, so only the clicked one stays highlighted;
        ' _courseNumber becomes 1, 2 or 3 for first course, second course and dessert.
        ColorearBotones()
        _courseNumber = 1
        sender.BackColor = _colorizer.ObtenerColor_Foco

    End Sub

    Private Sub SelectSecondCourse(sender As Object, e As EventArgs) Handles bt_anadir_segundo.Click
        ColorearBotones()
        _courseNumber = 2
        sender.BackColor = _colorizer.ObtenerColor_Foco

    End Sub

    Private Sub SelectDessertCourse(sender As Object, e As EventArgs) Handles bt_anadir_postre.Click
        ColorearBotones()
        _courseNumber = 3
        sender.BackColor = _colorizer.ObtenerColor_Foco

    End Sub

    Sub ColorearBotones()
        bt_anadir_primero.BackColor = _colorizer.ObtenercolorFondoBoton
        bt_anadir_segundo.BackColor = _colorizer.ObtenercolorFondoBoton
        bt_anadir_postre.BackColor = _colorizer.ObtenercolorFondoBoton
    End Sub


    Private Sub PickButtonColor(sender As Object, e As EventArgs) Handles bt_colorfamilia_menu.Click
        Dim abrir1 As New ColorDialog()
        Dim color_txt As String
        Dim cod_color As String

        If abrir1.ShowDialog = DialogResult.OK Then
            ' ToArgb gives a signed integer that is stored as text, for example opaque pure red
            ' (A=255, R=255, G=0, B=0) becomes "-65536".
            cod_color = abrir1.Color.ToArgb
            color_txt = cod_color

            If color_txt.Length > 0 Then
                sender.Text = color_txt                           'Muestro el código del color en el botón.
                sender.BackColor = abrir1.Color
                ' The chosen color is shown on the picker button and on the new family preview
                ' button, and its code is kept in _colorButtonTag.
                btnNuevaFamilia.BackColor = abrir1.Color
                _colorButtonTag = color_txt
            End If
        End If

    End Sub

    Private Sub BrowseFamilyImage(sender As Object, e As EventArgs) Handles picimagenfamiliamenu.Click

        Dim sOpenDialog As New OpenFileDialog
        Dim in_archivo As String

        sOpenDialog.Title = "Abrir imagen."
        sOpenDialog.InitialDirectory = System.Windows.Forms.Application.StartupPath & "\Imagenes"
        sOpenDialog.Filter = "Fichero de Imagen (*.jpg,*.jpge,*.gif,*.png)|*.jpg;*.jpge;*.gif;*.png;"
        sOpenDialog.FilterIndex = 1
        sOpenDialog.RestoreDirectory = True

        If sOpenDialog.ShowDialog = DialogResult.OK Then
            in_archivo = sOpenDialog.FileName

            If in_archivo.Length > 0 Then

                If in_archivo.Length > 0 Then
                    ' The image is applied only under the size limit; the path is kept in the
                    ' picture box Tag and a copy scaled to the preview button size becomes that
                    ' button's image.
                    If IsFileSizeAllowed(in_archivo) Then
                        picimagenfamiliamenu.Tag = in_archivo
                        picimagenfamiliamenu.Load(in_archivo)
                        Dim b As New Bitmap(in_archivo)
                        Dim bitImg As New Bitmap(b, btnNuevaFamilia.Width, btnNuevaFamilia.Height)
                        btnNuevaFamilia.Image = bitImg
                    Else
                        MsgBox("TAMAÑO NO VÁLIDO." & vbCr & "El tamaño de la imagen debe ser inferior a 50 kb" & vbCr & "Por favor, introduzca una nueva imagen.", MsgBoxStyle.Information, "ERROR TAMAÑO")
                    End If
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True when getTamFile reports 50 KB or less, for example 51200 bytes gives 50.00 and
    ''' passes, while 51300 bytes gives 50.1 and is rejected.
    ''' </summary>
    Private Function IsFileSizeAllowed(ByVal rutaImagen As String) As Boolean

        Dim tamaño As Double

        Dim Pas As Boolean
        Pas = False

        tamaño = getTamFile(rutaImagen)

        If tamaño <= 50 Then
            Pas = True
        End If

        IsFileSizeAllowed = Pas
    End Function

    ''' <summary>
    ''' Returns the file size in kilobytes, rounded to two decimals; a path that does not exist
    ''' gives 0.
    ''' </summary>
    Function getTamFile(ByVal path As String) As Double
        Dim fi As New System.IO.FileInfo(path)
        If fi.Exists Then
            Return System.Math.Round((fi.Length / 1024), 2)
        Else
            Return 0
        End If
    End Function

    Private Sub OnTextBoxEnter(sender As Object, e As EventArgs) Handles txt_impuesto.GotFocus,
                                                                           txt_pvp.GotFocus,
                                                                           txt_posicionpantalla_menu.GotFocus,
                                                                           txt_descripcionnumerica_menu.GotFocus,
                                                                           txt_nombre_menu.GotFocus,
                                                                           ct_buscar_n.GotFocus
        ' Remembers the box that gained focus so on-screen key presses go to it.
        _focusedTextBox = CType(sender, TextBox)
        sender.BackColor = _colorizer.ObtenerColor_Foco
        sender.Focus()
    End Sub
    Private Sub ApplyTextBoxColor(sender As Object, e As EventArgs) Handles txt_impuesto.LostFocus,
                                                                             txt_pvp.LostFocus,
                                                                             txt_posicionpantalla_menu.LostFocus,
                                                                             txt_descripcionnumerica_menu.LostFocus,
                                                                             txt_nombre_menu.LostFocus,
                                                                             ct_buscar_n.LostFocus
        ' Restores the normal text box color when a box loses focus.
        sender.BackColor = _colorizer.ObtenercolorTextBox
    End Sub

    Private Sub onDeleteFamilyClick(sender As Object, e As EventArgs) Handles cmdeliminar.Click
        ' An expired license ("CADUCADO") shows the expired-license dialog instead of deleting
        ' anything.
        Dim tipo_licencia As String = _itemLimitChecker.ObtenerTipoLic()
        If tipo_licencia = "CADUCADO" Then
            Dim Avisos = New Avisos.frmModCaducado(_dbConnection, _disco, _procesador, _resizer, _idiomaTrad)
            Dim DIA = Avisos.ShowDialog
        Else
            Dim sNombre As String = ""
            Dim Respuesta As String = ""
            _lastResult = -1
            sNombre = sNombre + " WHERE Familias_Codigo = " + _lastResult + " AND producto_tipo = "
            ' The family whose code is 1 cannot be deleted.
            If lblCodFamilia.Tag = 1 Then
                MsgBox("Esta Familia no se puede eliminar.",
                   MsgBoxStyle.OkOnly, )
            Else
                Respuesta = MsgBox("¿Está seguro de que desea eliminar la Familia " & _selectedFamilyName & " ?", MsgBoxStyle.OkCancel)
                If Respuesta = MsgBoxResult.Ok Then
                    ' The confirmation message is shown before the two deletes run; both deletes
                    ' use the family code held in lblCodFamilia.Tag, on the prices table and the
                    ' local product type table, and PantallaInicial then resets the screen.
                    MsgBox("La Familia " & _selectedFamilyName & " ha sido eliminada")

                    Call _connectionHelper.Delete_BD_Local("Familias_PVP", "", False, " WHERE Familia_Codigo = " & lblCodFamilia.Tag & "")
                    Call _connectionHelper.Delete_BD_Local("Producto_TipoLocal", "", False, " WHERE Producto_tipo = " & lblCodFamilia.Tag & "")

                    Call PantallaInicial()
                End If
            End If


        End If


    End Sub


    'mostrar los datos en los labels
    Private Sub SyncFamilyName(sender As Object, e As EventArgs) Handles txt_nombre_menu.TextChanged
        ' The typed name is mirrored live into the preview label and the selected family label.
        lblNuevaFamilia.Text = txt_nombre_menu.Text
        Lb_familiaseleccionada_menu.Text = txt_nombre_menu.Text
    End Sub


    Private Sub SyncButtonText(sender As Object, e As EventArgs) Handles txt_descripcionnumerica_menu.TextChanged
        ' The numeric description becomes the preview button's caption as it is typed.
        btnNuevaFamilia.Text = txt_descripcionnumerica_menu.Text

    End Sub

    'teclados para los campos de texto
    '----------------------------------
    Sub colorcajatexto()
        txt_nombre_menu.BackColor = color_cajatexto
        txt_descripcionnumerica_menu.BackColor = color_cajatexto
        txt_posicionpantalla_menu.BackColor = color_cajatexto
        txt_pvp.BackColor = color_cajatexto
        txt_impuesto.BackColor = color_cajatexto
    End Sub

    Private Sub OnNameKeyPress(sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles txt_nombre_menu.KeyPress
        ' Enter (13) and Tab (9) as characters match the Keys values, so either key moves on to
        ' the numeric description box and highlights it after all boxes are recolored.
        If Asc(e.KeyChar) = Windows.Forms.Keys.Enter Or (Asc(e.KeyChar) = Windows.Forms.Keys.Tab) Then
            txt_descripcionnumerica_menu.Focus()
            colorcajatexto()
            txt_descripcionnumerica_menu.BackColor = color_foco
        End If

    End Sub

    Private Sub OnDigitsKeyPress(sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles txt_descripcionnumerica_menu.KeyPress
        ' Each keystroke is passed through _checks and the returned character replaces the typed
        ' one; numeric description and screen position use the digits-only filter, while price and
        ' tax use the two-decimal filter.
        e.KeyChar = _checks.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub OnDecimalKeyPress(sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles txt_pvp.KeyPress
        e.KeyChar = _checks.textoNumericoDosDecimales(e.KeyChar, sender)
    End Sub

    Private Sub OnIntegerKeyPress(sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles txt_posicionpantalla_menu.KeyPress
        e.KeyChar = _checks.textoSoloNumeros(e.KeyChar)
    End Sub

    Private Sub OnTwoDecimalKeyPress(sender As Object, e As Windows.Forms.KeyPressEventArgs) Handles txt_impuesto.KeyPress
        e.KeyChar = _checks.textoNumericoDosDecimales(e.KeyChar, sender)
    End Sub

    ''' <summary>
    ''' Runs on Shown so the form is already visible; an invalid license shows the dialog, clears
    ''' _activeInstance and closes the form.
    ''' </summary>
    Private Sub OnLicenseCheckLoad(sender As Object, e As EventArgs) Handles Me.Shown
        If Not IsLicenseValid() Then
            Dim Avisos = New Avisos.frmModCaducado(_dbConnection, _disco, _procesador, _resizer, _idiomaTrad)
            Dim DIA = Avisos.ShowDialog
            _activeInstance = Nothing
            Me.Close()
        End If

    End Sub

    Private Function IsLicenseValid() As Boolean
        Dim tipo_licencia As String = _itemLimitChecker.ObtenerTipoLic()
        Dim Pas As Boolean = True

        ' License type 3 skips the date check and counts as valid; any other type takes the result
        ' of ComprobarFechas.
        If tipo_licencia <> 3 Then
            Pas = _itemLimitChecker.ComprobarFechas(tipo_licencia)
        End If

        Return Pas
    End Function

    Private Sub OnSearchTextChanged(sender As Object, e As EventArgs) Handles ct_buscar_n.TextChanged

        ' The grid is filtered on its Nombre column each time the search text changes.
        Filtrar_DataGridView(ct_buscar_n.Text, "Nombre", grid_productos)

    End Sub

    ''' <summary>
    ''' Every on-screen key button, digits, letters, clear, backspace and space, sends itself to
    ''' EscribirTeclado.
    ''' </summary>
    Private Sub OnKeyboardButtonClick(sender As Object, e As EventArgs) Handles _
        bt_8.Click, Button24.Click, bt_9.Click, Button25.Click, bt_6.Click, Button26.Click, bt_5.Click, Button27.Click, bt_4.Click, Button28.Click, bt_1.Click, bt_2.Click, bt_3.Click, bt_7.Click, Button32.Click, bt_0.Click, Button33.Click, bt_ce.Click, Button11.Click, Button13.Click, Button10.Click, Button14.Click, Button9.Click, Button15.Click, Button16.Click, Button17.Click, Button5.Click, Button2.Click, Button21.Click, Button22.Click, Button34.Click, Button35.Click, Button36.Click, Button23.Click, Button29.Click, Button30.Click, Button31.Click, Button12.Click, Button8.Click, Button7.Click, Button6.Click, Button18.Click, Button19.Click, Button20.Click
        EscribirTeclado(sender)
    End Sub
    Public Sub EscribirTeclado(ByVal tecla)

        Dim vkey As Integer
        ' Without a remembered text box the key press is ignored.
        If Me._focusedTextBox IsNot Nothing Then
            ' If the whole text is selected it is cleared, so a key replaces it; with "12" fully
            ' selected, pressing "5" leaves "5". The caret is then moved to the end.
            If _focusedTextBox.SelectionLength = _focusedTextBox.Text.Length Then
                _focusedTextBox.Text = ""
            End If
            _focusedTextBox.SelectionStart = _focusedTextBox.Text.Length
        Else
            Exit Sub
        End If

        Dim Bot_tecla As Button
        Bot_tecla = tecla

        ' Tags longer than one character name a special key: "BORRAR" maps to Backspace and
        ' "BARRA_ESPA" to Space.
        If Bot_tecla.Tag.Length > 1 Then
            If Bot_tecla.Tag = "BORRAR" Then
                vkey = Windows.Forms.Keys.Back
            Else
                If Bot_tecla.Tag = "BARRA_ESPA" Then
                    vkey = Windows.Forms.Keys.Space
                End If
            End If
        Else
            Dim c As Char
            c = Bot_tecla.Tag
            ' A single-character tag is filtered by the target box: numeric description and screen
            ' position go through textoNumerico with _maxLevel, while the product code and search
            ' boxes go through the digits-only filter.
            Select Case _focusedTextBox.Name
                Case "txt_descripcionnumerica_menu", "txt_posicionpantalla_menu"
                    c = _checks.textoNumerico(CType(Bot_tecla.Tag, Char), _focusedTextBox, _maxLevel)
                Case "cod_producto_adicional_n", "ct_buscar_n"
                    c = _checks.textoSoloNumeros(CType(Bot_tecla.Tag, Char))
            End Select
            vkey = Asc(c)
        End If

        ' Errors while editing the text are ignored, so a failing key press leaves the box as it
        ' was and does not stop the form.
        On Error Resume Next

        With _focusedTextBox
            If Not .ReadOnly Then
                ' Backspace removes the last character, so "123" becomes "12", and on empty text
                ' it does nothing; any other key except Enter is added at the end, so "12" plus
                ' tag "3" gives "123".
                If (vkey = Windows.Forms.Keys.Back) And Len(.Text) > 0 Then
                    .Text = .Text.Substring(0, Len(.Text) - 1)
                Else

                    If Not (vkey = Windows.Forms.Keys.Back) And Not (vkey = Windows.Forms.Keys.Enter) Then
                        .Text = .Text + Chr(vkey)
                    End If

                End If

            End If
        End With
        On Error GoTo 0

    End Sub

    Private Sub PictureBox5_Click(sender As Object, e As EventArgs) Handles PictureBox5.Click

    End Sub

    Private Sub PictureBox3_Click(sender As Object, e As EventArgs) Handles PictureBox3.Click

    End Sub

    Private Sub ClearFamilyImage(sender As Object, e As EventArgs) Handles cmdQuitarImagen.Click
        ' Clearing the Tag as well as the image means no image path is kept for the family.
        picimagenfamiliamenu.Image = Nothing
        picimagenfamiliamenu.Tag = ""
    End Sub

End Class
