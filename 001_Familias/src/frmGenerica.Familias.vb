' Builds a family-maintenance screen on top of a touch panel: each family row read from the
' database becomes a clickable panel button showing its name, colour and optional image. Loading
' runs from OnFormLoad through PantallaInicial to CargarFamilias, which by default selects the
' first family and calls MostrarDatosFamilia to fill the edit fields and product list. Clicking a
' family button repeats that selection path, with lblCodFamilia.Tag holding the selected family
' code as the shared key. Clicking a product asks for confirmation, writes a link between that
' product and the selected family, then reloads the products.
Imports System.IO
Imports System.Data.OleDb
Imports UtilidadesNet
Imports App

Partial Public Class frmGenerica
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button31 As System.Windows.Forms.Button
    Friend WithEvents Button12 As System.Windows.Forms.Button
    Friend WithEvents Button8 As System.Windows.Forms.Button
    Friend WithEvents Button7 As System.Windows.Forms.Button
    Friend WithEvents Button6 As System.Windows.Forms.Button
    Friend WithEvents Button18 As System.Windows.Forms.Button
    Friend WithEvents Button19 As System.Windows.Forms.Button
    Friend WithEvents Button20 As System.Windows.Forms.Button
    Friend WithEvents LineaHorizontal1 As LineaHorizontal.LineaHorizontal
    Friend WithEvents cmdQuitarImagen As System.Windows.Forms.Button
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda

    ''' <summary>
    ''' Created once in OnFormLoad from the same connection helper plus the disk, processor and
    ''' database names and the startup path.
    ''' </summary>
    Dim _licenseUtilities As Utilidades1Net

    Friend WithEvents objPanel_Familias As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productos As PanelTactil2017.ObjetoPanel

    ''' <summary>
    ''' Name of the selected family, shown after the message 5647 prefix in Label33; set both by the
    ''' first-family default and by button clicks.
    ''' </summary>
    Private _selectedFamilyName As String

    ''' <summary>
    ''' First taken from the clicked panel's BackColor, then replaced in MostrarDatosFamilia by the
    ''' colour shown on bt_colorfamiliagenerica for families that are not hidden.
    ''' </summary>
    Private _selectedFamilyColor As Color

    ''' <summary>
    ''' The connection helper must exist before the utilities object and PantallaInicial, because
    ''' CargarFamilias queries through it straight away.
    ''' </summary>
    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        _connectionHelper = New ConexionNet(_dataConnection)

        _licenseUtilities = New Utilidades1Net(_connectionHelper, _diskName, _processorName, _databaseName, Application.StartupPath)
        PantallaInicial()
    End Sub

    Sub PantallaInicial()
        lb_tipofamilia.Text = ConnectionChecks.Mensaje
        frFamiliaNueva.BackColor = _colorizer.ObtenercolorHijo
        Panel_datos_generica.Left = 1
        Panel_datos_generica.Top = 1
        ' Panel_lista_producto is placed over Panel_datos_generica, and the included-products
        ' panel sits one pixel to its right; with a width of 400 at Left 1 it starts at 402.
        Panel_lista_producto.Location = Panel_datos_generica.Location
        Panel_productosincluidos.Left = Panel_datos_generica.Left + Panel_datos_generica.Width + 1
        Panel_datos_generica.Top = 1
        CargarFamilias()
        _editMode = LocalizedStrings.ObtenerMensaje(5112)
        deshabilitardatos()
        Label2.Left = pic_icono.Left + pic_icono.Width
        LineaHorizontal1.ColorLinea = color_linea
    End Sub

    ''' <summary>
    ''' With bandera False the first family is selected and its data shown; with True the button
    ''' list is rebuilt and lblCodFamilia.Tag keeps the current selection.
    ''' </summary>
    Sub CargarFamilias(Optional bandera As Boolean = False)
        Dim listaFamilias As New List(Of Object)
        Dim sentencia As String
        sentencia = LocalizedStrings.ObtenerMensaje(5123)
        Dim reader As DataTableReader

        reader = _connectionHelper.ConsultaBD_DataTableReader(sentencia)
        While reader.Read

            Dim objeto As New PanelTactil2017.ObjetoPanel
            objeto.Valor = reader.Item(LocalizedStrings.ObtenerMensaje(5553))
            objeto.TextoLabel = reader.Item(LocalizedStrings.ObtenerMensaje(5566))
            objeto.AlineacionTextoLabel = ContentAlignment.TopCenter
            objeto.FuenteLabel = New Font(LocalizedStrings.ObtenerMensaje(5579), 8, FontStyle.Bold)
            objeto.FuenteTextoBoton = New Font(LocalizedStrings.ObtenerMensaje(5579), 15, FontStyle.Bold)


            ' The image is loaded only when the column is non-null, non-empty and the file exists
            ' under the startup path plus the 5607 folder text.
            If Not IsDBNull(reader.Item(LocalizedStrings.ObtenerMensaje(5594))) Then
                If reader.Item(LocalizedStrings.ObtenerMensaje(5594)).ToString.Length > 0 Then
                    If File.Exists(Application.StartupPath & LocalizedStrings.ObtenerMensaje(5607) & reader.Item(LocalizedStrings.ObtenerMensaje(5594))) Then
                        ' Any error while reading the image file is skipped, so one bad file does
                        ' not stop the rest of the list from loading.
                        On Error Resume Next
                        objeto.ImagenPictureBox = Image.FromFile(Application.StartupPath & LocalizedStrings.ObtenerMensaje(5607) & reader.Item(LocalizedStrings.ObtenerMensaje(5594)))
                        objeto.MostrarImagen = True
                        On Error GoTo 0
                    End If
                End If
            End If

            ' The stored integer becomes a colour with alpha forced to 255, so a stored 16711680
            ' (alpha 0, red 255) gives opaque red rather than an invisible button.
            If reader.Item(LocalizedStrings.ObtenerMensaje(2970)).ToString.Length > 0 Then
                objeto.ColorBoton = Color.FromArgb(255, Color.FromArgb(reader.Item(LocalizedStrings.ObtenerMensaje(2970))))
                objeto.ColorLetraBoton = Color.Black
            Else
                objeto.ColorBoton = color_boton
                objeto.TextoBoton = LocalizedStrings.ObtenerMensaje(4364)
            End If


            objeto.ColorMarcoBoton = objeto.ColorBoton
            objeto.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage

            ' This sets the final button text, falling back to message 4364 when the column is
            ' null, whichever branch ran above.
            objeto.TextoBoton = IIf(IsDBNull(reader.Item(LocalizedStrings.ObtenerMensaje(5622))), LocalizedStrings.ObtenerMensaje(4364), reader.Item(LocalizedStrings.ObtenerMensaje(5622)))
            ' Each button is wired to the same handler, which reads the family code from its
            ' Valor.
            AddHandler objeto.ClickBoton, AddressOf objPanel_Familias_Click
            listaFamilias.Add(objeto)


        End While
        reader.Close()

        PanelTactil_familias.MostrarLista(listaFamilias)
        PanelTactil_familias.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        If bandera = False Then
            If listaFamilias.Count > 0 Then
                ' The Tag carries the family code that MostrarDatosFamilia and the product-link
                ' write both read.
                lblCodFamilia.Tag = CType(listaFamilias(0), PanelTactil2017.ObjetoPanel).Valor
                _selectedFamilyName = CType(listaFamilias(0), PanelTactil2017.ObjetoPanel).TextoLabel
                _selectedFamilyColor = CType(listaFamilias(0), PanelTactil2017.ObjetoPanel).BackColor
                Label33.Text = LocalizedStrings.ObtenerMensaje(5647) & _selectedFamilyName
                MostrarDatosFamilia(lblCodFamilia.Tag)

            End If
        End If

    End Sub


    ''' <summary>
    ''' Mirrors the default selection in CargarFamilias, so a click and the initial load leave the
    ''' same state.
    ''' </summary>
    Sub objPanel_Familias_Click(sender As Object, contenedor As PanelTactil2017.ObjetoPanel) Handles objPanel_Familias.ClickBoton
        lblCodFamilia.Tag = contenedor.Valor
        _selectedFamilyName = contenedor.TextoLabel
        _selectedFamilyColor = contenedor.BackColor
        Label33.Text = LocalizedStrings.ObtenerMensaje(5647) & _selectedFamilyName
        MostrarDatosFamilia(lblCodFamilia.Tag)
    End Sub

    ''' <summary>
    ''' lb_tipofamilia starts from the shared ConnectionChecks.Mensaje; for a family that is not
    ''' hidden it is replaced and written back to that shared value.
    ''' </summary>
    Sub MostrarDatosFamilia(codFamilia As Long)

        lb_tipofamilia.Text = ConnectionChecks.Mensaje

        Dim cajavisible As Boolean
        Dim ocultoGenerica As Boolean

        ' The family code is placed between the texts of messages 5694 and 5964; if several rows
        ' return, each one overwrites the fields, so the last one is what remains.
        Dim sentencia As String = LocalizedStrings.ObtenerMensaje(5694) & codFamilia & LocalizedStrings.ObtenerMensaje(5964)
        Dim reader As DataTableReader
        reader = _connectionHelper.ConsultaBD_DataTableReader(sentencia)
        While reader.Read

            ocultoGenerica = reader.Item(LocalizedStrings.ObtenerMensaje(5967))

            ' Hidden families fill no fields: the boxes are cleared and their own products listed,
            ' so the screen never keeps another family's data under this code.
            If ocultoGenerica = False Then
                lb_tipofamilia.Text = LocalizedStrings.ObtenerMensaje(5976)
                ConnectionChecks.Mensaje = lb_tipofamilia.Text
                txt_nombrefamilia.Text = reader.Item(LocalizedStrings.ObtenerMensaje(5566))

                txt_descripcionnumerica.Text = IIf(IsDBNull(reader.Item(LocalizedStrings.ObtenerMensaje(5622))), LocalizedStrings.ObtenerMensaje(4364), reader.Item(LocalizedStrings.ObtenerMensaje(5622)))

                txt_posicionpantalla.Text = reader.Item(LocalizedStrings.ObtenerMensaje(5993))

                ' A stored value of 0 ticks the check box, and any other value clears it.
                cajavisible = reader.Item(LocalizedStrings.ObtenerMensaje(6004))
                If cajavisible = 0 Then
                    Check_mostrarcaja_si.Checked = True
                Else
                    Check_mostrarcaja_si.Checked = False
                End If


                If reader.Item(LocalizedStrings.ObtenerMensaje(2970)).ToString.Length > 0 Then
                    bt_colorfamiliagenerica.BackColor = Color.FromArgb(255, Color.FromArgb(reader.Item(LocalizedStrings.ObtenerMensaje(2970))))
                    _selectedFamilyColor = bt_colorfamiliagenerica.BackColor
                Else
                    bt_colorfamiliagenerica.BackColor = color_boton
                    _selectedFamilyColor = bt_colorfamiliagenerica.BackColor
                End If

                ' Resetting the Tag and the image first stops a previous family's picture name
                ' from surviving when this row has none.
                picimagenfamiliagen.Tag = ""

                'MUESTRO LA IMAGEN SI EXISTE
                picimagenfamiliagen.Image = Nothing

                If Not IsDBNull(reader.Item(LocalizedStrings.ObtenerMensaje(5594))) Then
                    If reader.Item(LocalizedStrings.ObtenerMensaje(5594)).ToString.Length > 0 Then
                        If File.Exists(Application.StartupPath & LocalizedStrings.ObtenerMensaje(5607) & reader.Item(LocalizedStrings.ObtenerMensaje(5594))) Then
                            On Error Resume Next
                            picimagenfamiliagen.Image = Image.FromFile(Application.StartupPath & LocalizedStrings.ObtenerMensaje(5607) & reader.Item(LocalizedStrings.ObtenerMensaje(5594)))
                            On Error GoTo 0
                        End If
                    End If


                    ' The name is kept whenever the column is non-null, even if the file was
                    ' missing and no image could be shown.
                    _nombreImagen = reader.Item(LocalizedStrings.ObtenerMensaje(5594))
                    picimagenfamiliagen.Tag = _nombreImagen
                Else
                    picimagenfamiliagen.Image = Nothing
                End If

                ' Products are listed for both hidden and visible families once the fields have
                ' been settled.
                cargarproductos()
            Else
                limpiarcajas()
                cargarproductos()
            End If
        End While
        reader.Close()
    End Sub

    ''' <summary>
    ''' The clicked product's Valor is used as its code in the link statement.
    ''' </summary>
    Sub objPanel_productos_Click(sender As Object, contenedor As PanelTactil2017.ObjetoPanel) Handles objPanel_productos.ClickBoton
        Dim codigo As Long = contenedor.Valor
        Dim nombre As String = contenedor.TextoLabel
        Dim res As String

        res = MsgBox(LocalizedStrings.ObtenerMensaje(6031), MsgBoxStyle.OkCancel)

        If res = vbOK Then
            ' A link code of 0 is sent; the comment indicates the database assigns the real one.
            Dim codEnlace As Integer = 0 'Es el codigo de Enlace que da la BD
            ' The statement joins the product code, the link code and the selected family code
            ' from lblCodFamilia.Tag, then the product list is reloaded to show the change.
            _connectionHelper.GrabacionBD(LocalizedStrings.ObtenerMensaje(6132) & codigo & LocalizedStrings.ObtenerMensaje(6223) & codEnlace & LocalizedStrings.ObtenerMensaje(6252) & lblCodFamilia.Tag & LocalizedStrings.ObtenerMensaje(5964))
            cargarproductos()

        End If
    End Sub

End Class
