' Sets up the menu-editing form: on load it opens the database connection, then lays out the
' panels, fills the zone combo and builds one touch button per family from a query. The first
' family returned is selected automatically, unless CargarFamilias is asked not to. Choosing a
' family, automatically or by clicking its button, writes the same shared state:
' lblCodFamilia.Tag, _familiaNombre, _colorFamilia and Label6. It then calls MostrarDatosFamilia
' with that key.
Imports System.Data.OleDb
Imports System.IO
Imports UtilidadesNet
Imports PanelTactil2017
Imports Avisos
Imports App

Partial Public Class frmMenuFast
    Inherits System.Windows.Forms.Form

    Friend WithEvents LineaHorizontal1 As LineaHorizontal.LineaHorizontal
    Friend WithEvents Label6 As Label
    Friend WithEvents cmdQuitarImagen As Button
    Friend WithEvents List_zonas As ComboBox
    Friend WithEvents Lbzona As Label
    Friend WithEvents BotonAyuda2 As BotonAyuda.BotonAyuda
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
    Dim _utilidades As Utilidades1Net
    Friend WithEvents objPanel_Familias As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productos As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productosprimer As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productossegundo As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productostercer As PanelTactil2017.ObjetoPanel
    Dim _familyTypeText As String
    ''' <summary>
    ''' These two fields hold the name and colour of the currently selected family, written both by
    ''' the first-row selection in CargarFamilias and by the click handler.
    ''' </summary>
    Dim _familiaNombre As String
    Dim _colorFamilia As Color

    Private Sub OnFormLoad(sender As Object, e As EventArgs) Handles MyBase.Load
        ' The connection must exist before PantallaInicial, because cargarzonas and CargarFamilias
        ' both query through _conexion.
        _conexion = New ConexionNet(_dbConnection)
        _utilidades = New Utilidades1Net(_conexion, _disco, _procesador, _databaseName, Application.StartupPath)
        PantallaInicial()
        LineaHorizontal1.ColorLinea = color_linea
        Label16.ForeColor = Color.FromArgb(192, 64, 0)
    End Sub
    Public Sub PantallaInicial()
        'cabecera
        lb_tipofamilia_1.Text = _familyTypeText
        ' Right-aligns each cost label to the menu panel; for example a panel width of 600 and a
        ' label width of 80 gives Left = 520.
        lblCoste1.Left = Paneles_menu.Width - lblCoste1.Width
        lblCoste2.Left = Paneles_menu.Width - lblCoste2.Width
        lblCoste3.Left = Paneles_menu.Width - lblCoste3.Width
        Button2.Left = chbasexmenu.Width + 50
        frFamiliaNueva.BackColor = _colorizer.ObtenercolorHijo
        'paneles

        Panel_datos_menu.Left = 1
        Panel_datos_menu.Top = 1

        ' The product list panel overlaps the data panel exactly, while Panelproductosmenu starts
        ' 1 pixel past its right edge; a data panel width of 400 puts it at Left = 402.
        Panel_lista_producto.Location = Panel_datos_menu.Location
        Panelproductosmenu.Left = Panel_datos_menu.Left + Panel_datos_menu.Width + 1
        Panelproductosmenu.Top = 1
        frInfo.Location = Panel_datos_menu.Location

        ' Families load before deshabilitardatos, so MostrarDatosFamilia fills the first family's
        ' data before the data controls are disabled.
        cargarzonas()
        CargarFamilias()
        _modoEdicion = LocalizedStrings.Traducir(5112)

        deshabilitardatos()
        'familia

        Label2.Left = pic_icono.Left + pic_icono.Width
        frPrecio.BackColor = Panel_datos_menu.BackColor

        'prodcutos
        PanelTactil_familias.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        PanelTactilPrimerPlato.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        PanelTactilSegundoPlato.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        PanelTactilTercerPlato.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        chbasexmenu.Checked = _baseMenuFlag
    End Sub
    Public Sub cargarzonas()
        Dim sql As String
        sql = LocalizedStrings.Traducir(19150)
        ' The combo is bound to the query's DataTable, and the display and value members name its
        ' columns.
        List_zonas.DataSource = _conexion.ConsultaBD_DataTable(sql)
        List_zonas.DisplayMember = LocalizedStrings.Traducir(5566)
        List_zonas.ValueMember = LocalizedStrings.Traducir(5553)
    End Sub
    ''' <summary>
    ''' Passing bandera = True rebuilds the buttons but keeps the current family selection and its
    ''' shown data.
    ''' </summary>
    Public Sub CargarFamilias(Optional bandera As Boolean = False)
        Dim objPanel As ObjetoPanel
        Dim ListaObjetos As List(Of Object)
        Dim sql As String
        Dim dtFamilias As DataTableReader
        ListaObjetos = New List(Of Object)
        ' The negated _baseMenuFlag is appended as its text form between two translated SQL
        ' fragments, so the family list depends on that flag.
        sql = LocalizedStrings.Traducir(19386) & Not (_baseMenuFlag)
        sql = sql & LocalizedStrings.Traducir(19804)
        dtFamilias = _conexion.ConsultaBD_DataTableReader(sql)
        Do While dtFamilias.Read
            objPanel = New ObjetoPanel
            ' Value and caption come from the same columns the zone combo uses as its value and
            ' display members.
            objPanel.Valor = dtFamilias.Item(LocalizedStrings.Traducir(5553))
            objPanel.TextoLabel = dtFamilias.Item(LocalizedStrings.Traducir(5566))
            objPanel.AlineacionTextoLabel = ContentAlignment.TopCenter
            objPanel.FuenteLabel = New Font(LocalizedStrings.Traducir(5579), 8, FontStyle.Bold)
            objPanel.FuenteTextoBoton = New Font(LocalizedStrings.Traducir(5579), 15, FontStyle.Bold)
            ' An image is loaded only when the column is non-null, non-empty and names an existing
            ' file under the startup path. Errors in that load are skipped, and On Error GoTo 0
            ' restores normal handling for later rows.
            If Not IsDBNull(dtFamilias.Item(LocalizedStrings.Traducir(5594))) Then
                If dtFamilias.Item(LocalizedStrings.Traducir(5594)).ToString.Length > 0 Then

                    If File.Exists(Application.StartupPath & LocalizedStrings.Traducir(5607) & dtFamilias.Item(LocalizedStrings.Traducir(5594))) Then
                        On Error Resume Next
                        objPanel.ImagenPictureBox = Image.FromFile(Application.StartupPath & LocalizedStrings.Traducir(5607) & dtFamilias.Item(LocalizedStrings.Traducir(5594)))
                        objPanel.MostrarImagen = True
                        On Error GoTo 0
                    End If
                End If
            End If
            ' A stored colour value is made fully opaque with alpha 255 and given black text; a
            ' blank value falls back to color_boton.
            If dtFamilias.Item(LocalizedStrings.Traducir(2970)).ToString.Length > 0 Then
                objPanel.ColorBoton = Color.FromArgb(255, Color.FromArgb(dtFamilias.Item(LocalizedStrings.Traducir(2970))))
                objPanel.ColorLetraBoton = Color.Black
            Else
                objPanel.ColorBoton = color_boton
                objPanel.TextoBoton = LocalizedStrings.Traducir(4364)
            End If
            objPanel.ColorMarcoBoton = objPanel.ColorBoton
            objPanel.ModoTamañoImagenPictureBox = PictureBoxSizeMode.StretchImage
            ' This assignment runs after the colour branch, so this column's text is what the
            ' button finally shows.
            objPanel.TextoBoton = dtFamilias.Item(LocalizedStrings.Traducir(5622)) ' Si quisieran poner un texto personalizado que no sea nombre 
            ' Every generated button routes its clicks to objPanel_Familias_Click.
            AddHandler objPanel.ClickBoton, AddressOf objPanel_Familias_Click
            ListaObjetos.Add(objPanel)
        Loop
        dtFamilias.Close()
        PanelTactil_familias.MostrarLista(ListaObjetos)

        'aqui le asigno el color o la imagen delboton para saber el color detextpo
        If Not bandera Then
            ' An empty result leaves the previous selection and displayed data untouched.
            If ListaObjetos.Count > 0 Then
                lblCodFamilia.Tag = CType(ListaObjetos(0), ObjetoPanel).Valor
                _familiaNombre = CType(ListaObjetos(0), ObjetoPanel).TextoLabel
                _colorFamilia = CType(ListaObjetos(0), ObjetoPanel).BackColor
                Label6.Text = LocalizedStrings.Traducir(5647) & _familiaNombre
                MostrarDatosFamilia(lblCodFamilia.Tag)
            End If
        End If

    End Sub
    ''' <summary>
    ''' Repeats the automatic first-row selection for the clicked button, passing its Valor as the
    ''' family key.
    ''' </summary>
    Sub objPanel_Familias_Click(ByVal sender As System.Object, ByVal contenedor As ObjetoPanel) Handles objPanel_Familias.ClickBoton
        lblCodFamilia.Tag = contenedor.Valor
        _familiaNombre = contenedor.TextoLabel
        _colorFamilia = CType(contenedor, Control).BackColor
        Label6.Text = LocalizedStrings.Traducir(5647) + _familiaNombre
        MostrarDatosFamilia(lblCodFamilia.Tag)

    End Sub
End Class
