' When the form loads, it creates a connection helper and a Utilidades1Net utility, clears the
' selected-family label, then calls PantallaInicial and finally applies color_barra to the
' horizontal line. PantallaInicial sets the family-type caption and colours, and positions the
' data, product-list and product-menu panels. It then loads the families, resets the edit mode and
' disables the data fields.
Imports UtilidadesNet
Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    Friend WithEvents Button2 As Button
    Friend WithEvents Button21 As Button
    Friend WithEvents Button22 As Button
    Friend WithEvents Button34 As Button
    Friend WithEvents Button35 As Button
    Friend WithEvents Button36 As Button
    Friend WithEvents Button23 As Button
    Friend WithEvents Button29 As Button
    Friend WithEvents Button30 As Button
    Friend WithEvents Button31 As Button
    Friend WithEvents Button12 As Button
    Friend WithEvents Button8 As Button
    Friend WithEvents Button7 As Button
    Friend WithEvents Button6 As Button
    Friend WithEvents Button18 As Button
    Friend WithEvents Button19 As Button
    Friend WithEvents Button20 As Button
    Friend WithEvents LineaHorizontal1 As LineaHorizontal.LineaHorizontal
    Friend WithEvents PictureBox7 As PictureBox
    Friend WithEvents PictureBox6 As PictureBox
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents PictureBox2 As PictureBox
    Friend WithEvents PictureBox4 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents PictureBox5 As PictureBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents cmdQuitarImagen As Button
    Friend WithEvents BotonAyuda2 As BotonAyuda.BotonAyuda
    Friend WithEvents objPanel_Familias As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productos As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productosprimer As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productossegundo As PanelTactil2017.ObjetoPanel
    Friend WithEvents objPanel_productostercer As PanelTactil2017.ObjetoPanel

    ''' <summary>
    ''' The connection helper is built from _dbConnection and then passed to Utilidades1Net, so it
    ''' must exist before that constructor call.
    ''' </summary>
    Private Sub InitializeMenu(sender As Object, e As EventArgs) Handles MyBase.Load
        _connectionHelper = New ConexionNet(_dbConnection)
        Dim aplicacion As String
        ' StartupPath is the folder of the running executable, not the current working directory.
        aplicacion = System.Windows.Forms.Application.StartupPath
        _itemLimitChecker = New Utilidades1Net(_connectionHelper, _disco, _procesador, _databaseName, aplicacion)

        Lb_familiaseleccionada_menu.Text = ""
        PantallaInicial()

        LineaHorizontal1.ColorLinea = color_barra
    End Sub
    Public Sub PantallaInicial()
        lb_tipofamilia_1.Text = _familyTypeText
        frFamiliaNueva.BackColor = _colorizer.ObtenercolorHijo

        ' Pins the data panel to the form's top-left corner at (1,1).
        Panel_datos_menu.Left = 1
        Panel_datos_menu.Top = 1

        ' The product list panel takes the data panel's location, so the two overlap.
        ' Panelproductosmenu starts 1 pixel right of the data panel: with width 400, Left = 1 +
        ' 400 + 1 = 402.
        Panel_lista_producto.Location = Panel_datos_menu.Location
        Panelproductosmenu.Left = Panel_datos_menu.Left + Panel_datos_menu.Width + 1
        Panel_datos_menu.Top = 1

        CargarFamilias(False)

        ' Resets _editMode to empty before deshabilitardatos runs.
        _editMode = ""

        deshabilitardatos()
        Label2.Left = pic_icono.Left + pic_icono.Width
        ' All four touch panels give their action label the same button background colour from
        ' _colorizer.
        PanelTactil_familias.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        PanelTactilprimerplato_1.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        PanelTactilsegundoplato_1.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton
        PanelTactiltercerplato_1.ColorLabelAccionPanel = _colorizer.ObtenercolorFondoBoton

    End Sub

End Class
