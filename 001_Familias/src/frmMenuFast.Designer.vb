Imports System.Data

Partial Public Class frmMenuFast
    Inherits System.Windows.Forms.Form

#Region " Código generado por el Diseñador de Windows Forms "

    'NOTA: el Diseñador de Windows Forms requiere el siguiente procedimiento
    'Puede modificarse utilizando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMenuFast))
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Panelproductosmenu = New System.Windows.Forms.Panel()
        Me.Paneles_menu = New System.Windows.Forms.Panel()
        Me.lblCoste3 = New System.Windows.Forms.Label()
        Me.lblCoste2 = New System.Windows.Forms.Label()
        Me.txtNivel3 = New System.Windows.Forms.TextBox()
        Me.txtNivel2 = New System.Windows.Forms.TextBox()
        Me.txtNivel1 = New System.Windows.Forms.TextBox()
        Me.lblCoste1 = New System.Windows.Forms.Label()
        Me.PanelTactilTercerPlato = New PanelTactil2017.PanelTactil()
        Me.PanelTactilSegundoPlato = New PanelTactil2017.PanelTactil()
        Me.PanelTactilPrimerPlato = New PanelTactil2017.PanelTactil()
        Me.bt_anadir_postre = New System.Windows.Forms.Button()
        Me.txtNumProd3 = New System.Windows.Forms.TextBox()
        Me.bt_anadir_segundo = New System.Windows.Forms.Button()
        Me.txtNumProd2 = New System.Windows.Forms.TextBox()
        Me.bt_anadir_primero = New System.Windows.Forms.Button()
        Me.txtNumProd1 = New System.Windows.Forms.TextBox()
        Me.lb_sinproductosmenu = New System.Windows.Forms.Label()
        Me.Lb_familiaseleccionada_menu = New System.Windows.Forms.Label()
        Me.Panel_datos_menu = New System.Windows.Forms.Panel()
        Me.List_zonas = New System.Windows.Forms.ComboBox()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.chbasexmenu = New System.Windows.Forms.CheckBox()
        Me.frPrecio = New System.Windows.Forms.Panel()
        Me.txtCoste = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_pvp = New System.Windows.Forms.TextBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.txt_impuesto = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.btnAñadir = New System.Windows.Forms.Button()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lb_tipofamilia_1 = New System.Windows.Forms.Label()
        Me.picimagenfamiliamenu = New System.Windows.Forms.PictureBox()
        Me.bt_colorfamilia_menu = New System.Windows.Forms.Button()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Check_mostrarencaja_si_menu = New System.Windows.Forms.CheckBox()
        Me.txt_posicionpantalla_menu = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txt_descripcionnumerica_menu = New System.Windows.Forms.TextBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.txt_nombre_menu = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.cmdQuitarImagen = New System.Windows.Forms.Button()
        Me.Lbzona = New System.Windows.Forms.Label()
        Me.SeparacionInferior = New System.Windows.Forms.Panel()
        Me.cmdnuevo = New System.Windows.Forms.Button()
        Me.cmdmodificar = New System.Windows.Forms.Button()
        Me.bt_cancelar = New System.Windows.Forms.Button()
        Me.bt_aceptar = New System.Windows.Forms.Button()
        Me.bt_salir = New System.Windows.Forms.Button()
        Me.cmdeliminar = New System.Windows.Forms.Button()
        Me.lblCodFamilia = New System.Windows.Forms.Label()
        Me.SeparacionSuperior = New System.Windows.Forms.Panel()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.LineaHorizontal1 = New LineaHorizontal.LineaHorizontal()
        Me.pic_icono = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lb_proveedores = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblNuevaFamilia = New System.Windows.Forms.Label()
        Me.btnNuevaFamilia = New System.Windows.Forms.Button()
        Me.frFamiliaNueva = New System.Windows.Forms.Panel()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.PanelTactil_familias = New PanelTactil2017.PanelTactil()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me._components)
        Me.PanelFondo = New System.Windows.Forms.Panel()
        Me.frDatos = New System.Windows.Forms.Panel()
        Me.frInfo = New System.Windows.Forms.Panel()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.PanelTeclado = New System.Windows.Forms.Panel()
        Me.bt_8 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.bt_9 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.bt_6 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.bt_5 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.bt_4 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.bt_1 = New System.Windows.Forms.Button()
        Me.bt_2 = New System.Windows.Forms.Button()
        Me.bt_3 = New System.Windows.Forms.Button()
        Me.bt_7 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.bt_0 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.bt_ce = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button4 = New System.Windows.Forms.Button()
        Me.Button21 = New System.Windows.Forms.Button()
        Me.Button22 = New System.Windows.Forms.Button()
        Me.Button34 = New System.Windows.Forms.Button()
        Me.Button35 = New System.Windows.Forms.Button()
        Me.Button36 = New System.Windows.Forms.Button()
        Me.Button23 = New System.Windows.Forms.Button()
        Me.Button29 = New System.Windows.Forms.Button()
        Me.Button30 = New System.Windows.Forms.Button()
        Me.Button31 = New System.Windows.Forms.Button()
        Me.Button12 = New System.Windows.Forms.Button()
        Me.Button8 = New System.Windows.Forms.Button()
        Me.Button7 = New System.Windows.Forms.Button()
        Me.Button6 = New System.Windows.Forms.Button()
        Me.Button18 = New System.Windows.Forms.Button()
        Me.Button19 = New System.Windows.Forms.Button()
        Me.Button20 = New System.Windows.Forms.Button()
        Me.Panel_lista_producto = New System.Windows.Forms.Panel()
        Me.ct_buscar_n = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.bt_salir1 = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.grid_productos = New System.Windows.Forms.DataGridView()
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.BotonAyuda2 = New BotonAyuda.BotonAyuda()
        Me.Panelproductosmenu.SuspendLayout()
        Me.Paneles_menu.SuspendLayout()
        Me.Panel_datos_menu.SuspendLayout()
        Me.frPrecio.SuspendLayout()
        CType(Me.picimagenfamiliamenu, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SeparacionInferior.SuspendLayout()
        Me.SeparacionSuperior.SuspendLayout()
        CType(Me.pic_icono, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.frFamiliaNueva.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.PanelFondo.SuspendLayout()
        Me.frDatos.SuspendLayout()
        Me.frInfo.SuspendLayout()
        Me.PanelTeclado.SuspendLayout()
        Me.Panel_lista_producto.SuspendLayout()
        CType(Me.grid_productos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Panelproductosmenu
        '
        Me.Panelproductosmenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Panelproductosmenu.Controls.Add(Me.Paneles_menu)
        Me.Panelproductosmenu.Controls.Add(Me.bt_anadir_postre)
        Me.Panelproductosmenu.Controls.Add(Me.txtNumProd3)
        Me.Panelproductosmenu.Controls.Add(Me.bt_anadir_segundo)
        Me.Panelproductosmenu.Controls.Add(Me.txtNumProd2)
        Me.Panelproductosmenu.Controls.Add(Me.bt_anadir_primero)
        Me.Panelproductosmenu.Controls.Add(Me.txtNumProd1)
        Me.Panelproductosmenu.Controls.Add(Me.lb_sinproductosmenu)
        Me.Panelproductosmenu.Controls.Add(Me.Lb_familiaseleccionada_menu)
        Me.Panelproductosmenu.Location = New System.Drawing.Point(429, 0)
        Me.Panelproductosmenu.Name = "Panelproductosmenu"
        Me.Panelproductosmenu.Size = New System.Drawing.Size(600, 358)
        Me.Panelproductosmenu.TabIndex = 251
        '
        'Paneles_menu
        '
        Me.Paneles_menu.Controls.Add(Me.lblCoste3)
        Me.Paneles_menu.Controls.Add(Me.lblCoste2)
        Me.Paneles_menu.Controls.Add(Me.txtNivel3)
        Me.Paneles_menu.Controls.Add(Me.txtNivel2)
        Me.Paneles_menu.Controls.Add(Me.txtNivel1)
        Me.Paneles_menu.Controls.Add(Me.lblCoste1)
        Me.Paneles_menu.Controls.Add(Me.PanelTactilTercerPlato)
        Me.Paneles_menu.Controls.Add(Me.PanelTactilSegundoPlato)
        Me.Paneles_menu.Controls.Add(Me.PanelTactilPrimerPlato)
        Me.Paneles_menu.Location = New System.Drawing.Point(6, 2)
        Me.Paneles_menu.Name = "Paneles_menu"
        Me.Paneles_menu.Size = New System.Drawing.Size(465, 353)
        Me.Paneles_menu.TabIndex = 251
        '
        'lblCoste3
        '
        Me.lblCoste3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoste3.Location = New System.Drawing.Point(280, 232)
        Me.lblCoste3.Name = "lblCoste3"
        Me.lblCoste3.Size = New System.Drawing.Size(178, 13)
        Me.lblCoste3.TabIndex = 269
        Me.lblCoste3.Text = "lblCoste3"
        Me.lblCoste3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblCoste2
        '
        Me.lblCoste2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoste2.Location = New System.Drawing.Point(280, 117)
        Me.lblCoste2.Name = "lblCoste2"
        Me.lblCoste2.Size = New System.Drawing.Size(178, 13)
        Me.lblCoste2.TabIndex = 268
        Me.lblCoste2.Text = "lblCoste3"
        Me.lblCoste2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtNivel3
        '
        Me.txtNivel3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNivel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivel3.Location = New System.Drawing.Point(7, 227)
        Me.txtNivel3.Name = "txtNivel3"
        Me.txtNivel3.Size = New System.Drawing.Size(267, 14)
        Me.txtNivel3.TabIndex = 264
        '
        'txtNivel2
        '
        Me.txtNivel2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNivel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivel2.Location = New System.Drawing.Point(7, 115)
        Me.txtNivel2.Name = "txtNivel2"
        Me.txtNivel2.Size = New System.Drawing.Size(267, 14)
        Me.txtNivel2.TabIndex = 263
        '
        'txtNivel1
        '
        Me.txtNivel1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNivel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNivel1.Location = New System.Drawing.Point(7, 4)
        Me.txtNivel1.Name = "txtNivel1"
        Me.txtNivel1.Size = New System.Drawing.Size(267, 14)
        Me.txtNivel1.TabIndex = 262
        '
        'lblCoste1
        '
        Me.lblCoste1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblCoste1.Location = New System.Drawing.Point(280, 4)
        Me.lblCoste1.Name = "lblCoste1"
        Me.lblCoste1.Size = New System.Drawing.Size(178, 13)
        Me.lblCoste1.TabIndex = 259
        Me.lblCoste1.Text = "lblCoste3"
        Me.lblCoste1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PanelTactilTercerPlato
        '
        Me.PanelTactilTercerPlato.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactilTercerPlato.ColorActivado = True
        Me.PanelTactilTercerPlato.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactilTercerPlato.ColorLabelAccionPanel = System.Drawing.Color.White
        Me.PanelTactilTercerPlato.ColorVisible = False
        Me.PanelTactilTercerPlato.FlechaDerVisible = True
        Me.PanelTactilTercerPlato.FlechaIzqVisible = True
        Me.PanelTactilTercerPlato.Location = New System.Drawing.Point(7, 252)
        Me.PanelTactilTercerPlato.MovimientoActivado = True
        Me.PanelTactilTercerPlato.MovimientoVisible = False
        Me.PanelTactilTercerPlato.Name = "PanelTactiltercerplato_1"
        Me.PanelTactilTercerPlato.NumColumnasPanelInterno = 5
        Me.PanelTactilTercerPlato.NumFilasPanelInterno = 1
        Me.PanelTactilTercerPlato.Size = New System.Drawing.Size(451, 80)
        Me.PanelTactilTercerPlato.TabIndex = 258
        '
        'PanelTactilSegundoPlato
        '
        Me.PanelTactilSegundoPlato.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactilSegundoPlato.ColorActivado = True
        Me.PanelTactilSegundoPlato.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactilSegundoPlato.ColorLabelAccionPanel = System.Drawing.Color.White
        Me.PanelTactilSegundoPlato.ColorVisible = False
        Me.PanelTactilSegundoPlato.FlechaDerVisible = True
        Me.PanelTactilSegundoPlato.FlechaIzqVisible = True
        Me.PanelTactilSegundoPlato.Location = New System.Drawing.Point(7, 137)
        Me.PanelTactilSegundoPlato.MovimientoActivado = True
        Me.PanelTactilSegundoPlato.MovimientoVisible = False
        Me.PanelTactilSegundoPlato.Name = "PanelTactilsegundoplato_1"
        Me.PanelTactilSegundoPlato.NumColumnasPanelInterno = 5
        Me.PanelTactilSegundoPlato.NumFilasPanelInterno = 1
        Me.PanelTactilSegundoPlato.Size = New System.Drawing.Size(451, 80)
        Me.PanelTactilSegundoPlato.TabIndex = 257
        '
        'PanelTactilPrimerPlato
        '
        Me.PanelTactilPrimerPlato.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactilPrimerPlato.ColorActivado = True
        Me.PanelTactilPrimerPlato.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactilPrimerPlato.ColorLabelAccionPanel = System.Drawing.Color.White
        Me.PanelTactilPrimerPlato.ColorVisible = False
        Me.PanelTactilPrimerPlato.FlechaDerVisible = True
        Me.PanelTactilPrimerPlato.FlechaIzqVisible = True
        Me.PanelTactilPrimerPlato.Location = New System.Drawing.Point(7, 25)
        Me.PanelTactilPrimerPlato.MovimientoActivado = True
        Me.PanelTactilPrimerPlato.MovimientoVisible = False
        Me.PanelTactilPrimerPlato.Name = "PanelTactilprimerplato_1"
        Me.PanelTactilPrimerPlato.NumColumnasPanelInterno = 5
        Me.PanelTactilPrimerPlato.NumFilasPanelInterno = 1
        Me.PanelTactilPrimerPlato.Size = New System.Drawing.Size(451, 80)
        Me.PanelTactilPrimerPlato.TabIndex = 256
        '
        'bt_anadir_postre
        '
        Me.bt_anadir_postre.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_anadir_postre.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_anadir_postre.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_anadir_postre.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_anadir_postre.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_anadir_postre.ForeColor = System.Drawing.Color.Black
        Me.bt_anadir_postre.Image = Global.App.AppResources._3plato45x45
        Me.bt_anadir_postre.Location = New System.Drawing.Point(474, 254)
        Me.bt_anadir_postre.Name = "bt_anadir_postre"
        Me.bt_anadir_postre.Size = New System.Drawing.Size(87, 89)
        Me.bt_anadir_postre.TabIndex = 203
        Me.bt_anadir_postre.Text = "ANADIR"
        Me.bt_anadir_postre.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bt_anadir_postre.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.bt_anadir_postre.UseVisualStyleBackColor = False
        '
        'txtNumProd3
        '
        Me.txtNumProd3.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumProd3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumProd3.Location = New System.Drawing.Point(477, 234)
        Me.txtNumProd3.MaxLength = 1
        Me.txtNumProd3.Name = "txtNumProd3"
        Me.txtNumProd3.Size = New System.Drawing.Size(29, 14)
        Me.txtNumProd3.TabIndex = 267
        Me.txtNumProd3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bt_anadir_segundo
        '
        Me.bt_anadir_segundo.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_anadir_segundo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_anadir_segundo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_anadir_segundo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_anadir_segundo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_anadir_segundo.ForeColor = System.Drawing.Color.Black
        Me.bt_anadir_segundo.Image = Global.App.AppResources._2plato45x45
        Me.bt_anadir_segundo.Location = New System.Drawing.Point(474, 138)
        Me.bt_anadir_segundo.Name = "bt_anadir_segundo"
        Me.bt_anadir_segundo.Size = New System.Drawing.Size(87, 75)
        Me.bt_anadir_segundo.TabIndex = 201
        Me.bt_anadir_segundo.Text = "ANADIR"
        Me.bt_anadir_segundo.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bt_anadir_segundo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.bt_anadir_segundo.UseVisualStyleBackColor = False
        '
        'txtNumProd2
        '
        Me.txtNumProd2.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumProd2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumProd2.Location = New System.Drawing.Point(477, 119)
        Me.txtNumProd2.MaxLength = 1
        Me.txtNumProd2.Name = "txtNumProd2"
        Me.txtNumProd2.Size = New System.Drawing.Size(29, 14)
        Me.txtNumProd2.TabIndex = 266
        Me.txtNumProd2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'bt_anadir_primero
        '
        Me.bt_anadir_primero.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_anadir_primero.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_anadir_primero.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_anadir_primero.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_anadir_primero.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_anadir_primero.ForeColor = System.Drawing.Color.Black
        Me.bt_anadir_primero.Image = Global.App.AppResources._1plato45x45
        Me.bt_anadir_primero.Location = New System.Drawing.Point(477, 30)
        Me.bt_anadir_primero.Name = "bt_anadir_primero"
        Me.bt_anadir_primero.Size = New System.Drawing.Size(84, 74)
        Me.bt_anadir_primero.TabIndex = 202
        Me.bt_anadir_primero.Text = "ANADIR"
        Me.bt_anadir_primero.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.bt_anadir_primero.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageAboveText
        Me.bt_anadir_primero.UseVisualStyleBackColor = False
        '
        'txtNumProd1
        '
        Me.txtNumProd1.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtNumProd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtNumProd1.Location = New System.Drawing.Point(474, 5)
        Me.txtNumProd1.MaxLength = 1
        Me.txtNumProd1.Name = "txtNumProd1"
        Me.txtNumProd1.Size = New System.Drawing.Size(29, 14)
        Me.txtNumProd1.TabIndex = 265
        Me.txtNumProd1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'lb_sinproductosmenu
        '
        Me.lb_sinproductosmenu.AutoSize = True
        Me.lb_sinproductosmenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_sinproductosmenu.ForeColor = System.Drawing.Color.Red
        Me.lb_sinproductosmenu.Location = New System.Drawing.Point(23, 101)
        Me.lb_sinproductosmenu.Name = "lb_sinproductosmenu"
        Me.lb_sinproductosmenu.Size = New System.Drawing.Size(436, 76)
        Me.lb_sinproductosmenu.TabIndex = 248
        Me.lb_sinproductosmenu.Text = "No hay productos"
        '
        'Lb_familiaseleccionada_menu
        '
        Me.Lb_familiaseleccionada_menu.AutoSize = True
        Me.Lb_familiaseleccionada_menu.BackColor = System.Drawing.Color.Transparent
        Me.Lb_familiaseleccionada_menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lb_familiaseleccionada_menu.Location = New System.Drawing.Point(244, 347)
        Me.Lb_familiaseleccionada_menu.Name = "Lb_familiaseleccionada_menu"
        Me.Lb_familiaseleccionada_menu.Size = New System.Drawing.Size(102, 29)
        Me.Lb_familiaseleccionada_menu.TabIndex = 246
        Me.Lb_familiaseleccionada_menu.Text = "Label5"
        '
        'Panel_datos_menu
        '
        Me.Panel_datos_menu.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_datos_menu.Controls.Add(Me.List_zonas)
        Me.Panel_datos_menu.Controls.Add(Me.Button2)
        Me.Panel_datos_menu.Controls.Add(Me.chbasexmenu)
        Me.Panel_datos_menu.Controls.Add(Me.frPrecio)
        Me.Panel_datos_menu.Controls.Add(Me.btnAñadir)
        Me.Panel_datos_menu.Controls.Add(Me.Label5)
        Me.Panel_datos_menu.Controls.Add(Me.lb_tipofamilia_1)
        Me.Panel_datos_menu.Controls.Add(Me.picimagenfamiliamenu)
        Me.Panel_datos_menu.Controls.Add(Me.bt_colorfamilia_menu)
        Me.Panel_datos_menu.Controls.Add(Me.Label21)
        Me.Panel_datos_menu.Controls.Add(Me.Label22)
        Me.Panel_datos_menu.Controls.Add(Me.Check_mostrarencaja_si_menu)
        Me.Panel_datos_menu.Controls.Add(Me.txt_posicionpantalla_menu)
        Me.Panel_datos_menu.Controls.Add(Me.Label23)
        Me.Panel_datos_menu.Controls.Add(Me.Label24)
        Me.Panel_datos_menu.Controls.Add(Me.txt_descripcionnumerica_menu)
        Me.Panel_datos_menu.Controls.Add(Me.Label25)
        Me.Panel_datos_menu.Controls.Add(Me.txt_nombre_menu)
        Me.Panel_datos_menu.Controls.Add(Me.Label26)
        Me.Panel_datos_menu.Controls.Add(Me.cmdQuitarImagen)
        Me.Panel_datos_menu.Controls.Add(Me.Lbzona)
        Me.Panel_datos_menu.Location = New System.Drawing.Point(0, 1)
        Me.Panel_datos_menu.Name = "Panel_datos_menu"
        Me.Panel_datos_menu.Size = New System.Drawing.Size(423, 357)
        Me.Panel_datos_menu.TabIndex = 247
        '
        'List_zonas
        '
        Me.List_zonas.FormattingEnabled = True
        Me.List_zonas.Location = New System.Drawing.Point(81, 177)
        Me.List_zonas.Name = "List_zonas"
        Me.List_zonas.Size = New System.Drawing.Size(152, 21)
        Me.List_zonas.TabIndex = 381
        '
        'Button2
        '
        Me.Button2.BackColor = System.Drawing.Color.Yellow
        Me.Button2.FlatAppearance.BorderSize = 0
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(366, 150)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(25, 23)
        Me.Button2.TabIndex = 262
        Me.Button2.Tag = "2"
        Me.Button2.Text = "asas"
        Me.Button2.UseVisualStyleBackColor = False
        Me.Button2.Visible = False
        '
        'chbasexmenu
        '
        Me.chbasexmenu.AutoSize = True
        Me.chbasexmenu.BackColor = System.Drawing.Color.Transparent
        Me.chbasexmenu.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.chbasexmenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.chbasexmenu.Location = New System.Drawing.Point(23, 154)
        Me.chbasexmenu.Name = "chbasexmenu"
        Me.chbasexmenu.Size = New System.Drawing.Size(328, 17)
        Me.chbasexmenu.TabIndex = 261
        Me.chbasexmenu.Text = "Precio base por persona/comensal"
        Me.chbasexmenu.UseVisualStyleBackColor = False
        Me.chbasexmenu.Visible = False
        '
        'frPrecio
        '
        Me.frPrecio.BackColor = System.Drawing.Color.Transparent
        Me.frPrecio.Controls.Add(Me.txtCoste)
        Me.frPrecio.Controls.Add(Me.Label7)
        Me.frPrecio.Controls.Add(Me.txt_pvp)
        Me.frPrecio.Controls.Add(Me.Label27)
        Me.frPrecio.Controls.Add(Me.txt_impuesto)
        Me.frPrecio.Controls.Add(Me.Label17)
        Me.frPrecio.Location = New System.Drawing.Point(5, 99)
        Me.frPrecio.Name = "frPrecio"
        Me.frPrecio.Size = New System.Drawing.Size(411, 51)
        Me.frPrecio.TabIndex = 260
        Me.frPrecio.Tag = ""
        Me.frPrecio.Visible = False
        '
        'txtCoste
        '
        Me.txtCoste.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtCoste.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtCoste.ForeColor = System.Drawing.Color.Black
        Me.txtCoste.Location = New System.Drawing.Point(209, 5)
        Me.txtCoste.Name = "txtCoste"
        Me.txtCoste.Size = New System.Drawing.Size(75, 33)
        Me.txtCoste.TabIndex = 250
        Me.txtCoste.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(164, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(40, 13)
        Me.Label7.TabIndex = 251
        Me.Label7.Text = "Coste:"
        '
        'txt_pvp
        '
        Me.txt_pvp.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_pvp.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_pvp.ForeColor = System.Drawing.Color.Black
        Me.txt_pvp.Location = New System.Drawing.Point(86, 4)
        Me.txt_pvp.Name = "txt_pvp"
        Me.txt_pvp.Size = New System.Drawing.Size(75, 33)
        Me.txt_pvp.TabIndex = 14
        Me.txt_pvp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label27.ForeColor = System.Drawing.Color.Black
        Me.Label27.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label27.Location = New System.Drawing.Point(18, 3)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(62, 29)
        Me.Label27.TabIndex = 247
        Me.Label27.Text = "Precio de venta:"
        '
        'txt_impuesto
        '
        Me.txt_impuesto.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_impuesto.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_impuesto.ForeColor = System.Drawing.Color.Black
        Me.txt_impuesto.Location = New System.Drawing.Point(349, 5)
        Me.txt_impuesto.Name = "txt_impuesto"
        Me.txt_impuesto.Size = New System.Drawing.Size(59, 33)
        Me.txt_impuesto.TabIndex = 15
        Me.txt_impuesto.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label17.Location = New System.Drawing.Point(288, 16)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(61, 13)
        Me.Label17.TabIndex = 249
        Me.Label17.Text = "Impuesto:"
        '
        'btnAñadir
        '
        Me.btnAñadir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAñadir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAñadir.Location = New System.Drawing.Point(9, 303)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(407, 51)
        Me.btnAñadir.TabIndex = 259
        Me.btnAñadir.Text = "AÑADIR NUEVA FAMILIA"
        Me.btnAñadir.UseVisualStyleBackColor = True
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(25, 276)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(104, 14)
        Me.Label5.TabIndex = 245
        Me.Label5.Text = "Tipo de Familia"
        '
        'lb_tipofamilia_1
        '
        Me.lb_tipofamilia_1.AutoSize = True
        Me.lb_tipofamilia_1.BackColor = System.Drawing.Color.Transparent
        Me.lb_tipofamilia_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_tipofamilia_1.Location = New System.Drawing.Point(134, 269)
        Me.lb_tipofamilia_1.Name = "lb_tipofamilia_1"
        Me.lb_tipofamilia_1.Size = New System.Drawing.Size(65, 29)
        Me.lb_tipofamilia_1.TabIndex = 244
        Me.lb_tipofamilia_1.Text = "Plato"
        '
        'picimagenfamiliamenu
        '
        Me.picimagenfamiliamenu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picimagenfamiliamenu.Image = Global.App.AppResources.sin_imagen
        Me.picimagenfamiliamenu.Location = New System.Drawing.Point(219, 205)
        Me.picimagenfamiliamenu.Name = "picimagenfamiliamenu"
        Me.picimagenfamiliamenu.Size = New System.Drawing.Size(91, 55)
        Me.picimagenfamiliamenu.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picimagenfamiliamenu.TabIndex = 238
        Me.picimagenfamiliamenu.TabStop = False
        '
        'bt_colorfamilia_menu
        '
        Me.bt_colorfamilia_menu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_colorfamilia_menu.Location = New System.Drawing.Point(66, 205)
        Me.bt_colorfamilia_menu.Name = "bt_colorfamilia_menu"
        Me.bt_colorfamilia_menu.Size = New System.Drawing.Size(75, 56)
        Me.bt_colorfamilia_menu.TabIndex = 17
        Me.bt_colorfamilia_menu.UseVisualStyleBackColor = True
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label21.Location = New System.Drawing.Point(149, 217)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(51, 13)
        Me.Label21.TabIndex = 236
        Me.Label21.Text = "Imagen:"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.BackColor = System.Drawing.Color.Transparent
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label22.ForeColor = System.Drawing.Color.Black
        Me.Label22.Location = New System.Drawing.Point(65, 6)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(147, 18)
        Me.Label22.TabIndex = 218
        Me.Label22.Text = "Nombre Corto Tpv:"
        '
        'Check_mostrarencaja_si_menu
        '
        Me.Check_mostrarencaja_si_menu.AutoSize = True
        Me.Check_mostrarencaja_si_menu.BackColor = System.Drawing.Color.Transparent
        Me.Check_mostrarencaja_si_menu.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check_mostrarencaja_si_menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_mostrarencaja_si_menu.Location = New System.Drawing.Point(241, 32)
        Me.Check_mostrarencaja_si_menu.Name = "Check_mostrarencaja_si_menu"
        Me.Check_mostrarencaja_si_menu.Size = New System.Drawing.Size(173, 22)
        Me.Check_mostrarencaja_si_menu.TabIndex = 16
        Me.Check_mostrarencaja_si_menu.Text = "Favoritos Tpv"
        Me.Check_mostrarencaja_si_menu.UseVisualStyleBackColor = False
        '
        'txt_posicionpantalla_menu
        '
        Me.txt_posicionpantalla_menu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_posicionpantalla_menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_posicionpantalla_menu.ForeColor = System.Drawing.Color.Black
        Me.txt_posicionpantalla_menu.Location = New System.Drawing.Point(339, 61)
        Me.txt_posicionpantalla_menu.Name = "txt_posicionpantalla_menu"
        Me.txt_posicionpantalla_menu.Size = New System.Drawing.Size(75, 33)
        Me.txt_posicionpantalla_menu.TabIndex = 13
        Me.txt_posicionpantalla_menu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label23
        '
        Me.Label23.AutoSize = True
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label23.Location = New System.Drawing.Point(213, 77)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(120, 13)
        Me.Label23.TabIndex = 234
        Me.Label23.Text = "Posición en pantalla:"
        '
        'Label24
        '
        Me.Label24.AutoSize = True
        Me.Label24.BackColor = System.Drawing.Color.Transparent
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label24.Location = New System.Drawing.Point(23, 218)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(38, 13)
        Me.Label24.TabIndex = 232
        Me.Label24.Text = "Color:"
        '
        'txt_descripcionnumerica_menu
        '
        Me.txt_descripcionnumerica_menu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_descripcionnumerica_menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_descripcionnumerica_menu.ForeColor = System.Drawing.Color.Black
        Me.txt_descripcionnumerica_menu.Location = New System.Drawing.Point(133, 61)
        Me.txt_descripcionnumerica_menu.Name = "txt_descripcionnumerica_menu"
        Me.txt_descripcionnumerica_menu.Size = New System.Drawing.Size(74, 33)
        Me.txt_descripcionnumerica_menu.TabIndex = 12
        Me.txt_descripcionnumerica_menu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label25
        '
        Me.Label25.AutoSize = True
        Me.Label25.BackColor = System.Drawing.Color.Transparent
        Me.Label25.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label25.ForeColor = System.Drawing.Color.Black
        Me.Label25.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label25.Location = New System.Drawing.Point(20, 77)
        Me.Label25.Name = "Label25"
        Me.Label25.Size = New System.Drawing.Size(107, 13)
        Me.Label25.TabIndex = 231
        Me.Label25.Text = "Descripción numérica:"
        '
        'txt_nombre_menu
        '
        Me.txt_nombre_menu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_nombre_menu.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nombre_menu.ForeColor = System.Drawing.Color.Black
        Me.txt_nombre_menu.Location = New System.Drawing.Point(78, 28)
        Me.txt_nombre_menu.Name = "txt_nombre_menu"
        Me.txt_nombre_menu.Size = New System.Drawing.Size(157, 24)
        Me.txt_nombre_menu.TabIndex = 11
        Me.txt_nombre_menu.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label26
        '
        Me.Label26.AutoSize = True
        Me.Label26.BackColor = System.Drawing.Color.Transparent
        Me.Label26.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label26.ForeColor = System.Drawing.Color.Black
        Me.Label26.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label26.Location = New System.Drawing.Point(20, 36)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(52, 13)
        Me.Label26.TabIndex = 229
        Me.Label26.Text = "Nombre:"
        '
        'cmdQuitarImagen
        '
        Me.cmdQuitarImagen.BackColor = System.Drawing.Color.White
        Me.cmdQuitarImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuitarImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdQuitarImagen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdQuitarImagen.Location = New System.Drawing.Point(219, 261)
        Me.cmdQuitarImagen.Name = "cmdQuitarImagen"
        Me.cmdQuitarImagen.Size = New System.Drawing.Size(91, 23)
        Me.cmdQuitarImagen.TabIndex = 380
        Me.cmdQuitarImagen.Text = "Quitar imagen"
        Me.cmdQuitarImagen.UseVisualStyleBackColor = False
        '
        'Lbzona
        '
        Me.Lbzona.AutoSize = True
        Me.Lbzona.BackColor = System.Drawing.Color.Transparent
        Me.Lbzona.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbzona.ForeColor = System.Drawing.Color.Black
        Me.Lbzona.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Lbzona.Location = New System.Drawing.Point(21, 179)
        Me.Lbzona.Name = "Lbzona"
        Me.Lbzona.Size = New System.Drawing.Size(44, 14)
        Me.Lbzona.TabIndex = 382
        Me.Lbzona.Text = "Zona:"
        '
        'SeparacionInferior
        '
        Me.SeparacionInferior.BackColor = System.Drawing.Color.Transparent
        Me.SeparacionInferior.Controls.Add(Me.BotonAyuda2)
        Me.SeparacionInferior.Controls.Add(Me.cmdnuevo)
        Me.SeparacionInferior.Controls.Add(Me.cmdmodificar)
        Me.SeparacionInferior.Controls.Add(Me.bt_salir)
        Me.SeparacionInferior.Controls.Add(Me.cmdeliminar)
        Me.SeparacionInferior.Controls.Add(Me.bt_aceptar)
        Me.SeparacionInferior.Controls.Add(Me.bt_cancelar)
        Me.SeparacionInferior.Location = New System.Drawing.Point(0, 674)
        Me.SeparacionInferior.Name = "SeparacionInferior"
        Me.SeparacionInferior.Size = New System.Drawing.Size(1024, 70)
        Me.SeparacionInferior.TabIndex = 250
        '
        'cmdnuevo
        '
        Me.cmdnuevo.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdnuevo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdnuevo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdnuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdnuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdnuevo.Image = CType(resources.GetObject("cmdnuevo.Image"), System.Drawing.Image)
        Me.cmdnuevo.Location = New System.Drawing.Point(133, 3)
        Me.cmdnuevo.Name = "cmdnuevo"
        Me.cmdnuevo.Size = New System.Drawing.Size(220, 60)
        Me.cmdnuevo.TabIndex = 238
        Me.cmdnuevo.Text = "NUEVO"
        Me.cmdnuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdnuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdnuevo.UseVisualStyleBackColor = False
        '
        'cmdmodificar
        '
        Me.cmdmodificar.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdmodificar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdmodificar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdmodificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdmodificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdmodificar.ForeColor = System.Drawing.Color.Black
        Me.cmdmodificar.Image = CType(resources.GetObject("cmdmodificar.Image"), System.Drawing.Image)
        Me.cmdmodificar.Location = New System.Drawing.Point(350, 3)
        Me.cmdmodificar.Name = "cmdmodificar"
        Me.cmdmodificar.Size = New System.Drawing.Size(220, 60)
        Me.cmdmodificar.TabIndex = 239
        Me.cmdmodificar.Text = "MODIFICAR"
        Me.cmdmodificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdmodificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdmodificar.UseVisualStyleBackColor = False
        '
        'bt_cancelar
        '
        Me.bt_cancelar.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_cancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_cancelar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_cancelar.ForeColor = System.Drawing.Color.Black
        Me.bt_cancelar.Image = CType(resources.GetObject("bt_cancelar.Image"), System.Drawing.Image)
        Me.bt_cancelar.Location = New System.Drawing.Point(487, 3)
        Me.bt_cancelar.Name = "bt_cancelar"
        Me.bt_cancelar.Size = New System.Drawing.Size(255, 60)
        Me.bt_cancelar.TabIndex = 237
        Me.bt_cancelar.Text = "CANCELAR"
        Me.bt_cancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_cancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_cancelar.UseVisualStyleBackColor = False
        Me.bt_cancelar.Visible = False
        '
        'bt_aceptar
        '
        Me.bt_aceptar.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_aceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_aceptar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_aceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_aceptar.ForeColor = System.Drawing.Color.Black
        Me.bt_aceptar.Image = CType(resources.GetObject("bt_aceptar.Image"), System.Drawing.Image)
        Me.bt_aceptar.Location = New System.Drawing.Point(767, 3)
        Me.bt_aceptar.Name = "bt_aceptar"
        Me.bt_aceptar.Size = New System.Drawing.Size(255, 60)
        Me.bt_aceptar.TabIndex = 236
        Me.bt_aceptar.Text = "GUARDAR"
        Me.bt_aceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_aceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_aceptar.UseVisualStyleBackColor = False
        Me.bt_aceptar.Visible = False
        '
        'bt_salir
        '
        Me.bt_salir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_salir.ForeColor = System.Drawing.Color.Black
        Me.bt_salir.Image = CType(resources.GetObject("bt_salir.Image"), System.Drawing.Image)
        Me.bt_salir.Location = New System.Drawing.Point(789, 3)
        Me.bt_salir.Name = "bt_salir"
        Me.bt_salir.Size = New System.Drawing.Size(220, 60)
        Me.bt_salir.TabIndex = 235
        Me.bt_salir.Text = "SALIR"
        Me.bt_salir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_salir.UseVisualStyleBackColor = True
        '
        'cmdeliminar
        '
        Me.cmdeliminar.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdeliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdeliminar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdeliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdeliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdeliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdeliminar.Image = CType(resources.GetObject("cmdeliminar.Image"), System.Drawing.Image)
        Me.cmdeliminar.Location = New System.Drawing.Point(569, 3)
        Me.cmdeliminar.Name = "cmdeliminar"
        Me.cmdeliminar.Size = New System.Drawing.Size(220, 60)
        Me.cmdeliminar.TabIndex = 240
        Me.cmdeliminar.Text = "BORRAR"
        Me.cmdeliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdeliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdeliminar.UseVisualStyleBackColor = False
        '
        'lblCodFamilia
        '
        Me.lblCodFamilia.AutoSize = True
        Me.lblCodFamilia.Location = New System.Drawing.Point(428, 11)
        Me.lblCodFamilia.Name = "lblCodFamilia"
        Me.lblCodFamilia.Size = New System.Drawing.Size(72, 13)
        Me.lblCodFamilia.TabIndex = 248
        Me.lblCodFamilia.Text = "Cod.Familia"
        Me.lblCodFamilia.Visible = False
        '
        'SeparacionSuperior
        '
        Me.SeparacionSuperior.BackColor = System.Drawing.Color.Transparent
        Me.SeparacionSuperior.Controls.Add(Me.Label16)
        Me.SeparacionSuperior.Controls.Add(Me.LineaHorizontal1)
        Me.SeparacionSuperior.Controls.Add(Me.lblCodFamilia)
        Me.SeparacionSuperior.Controls.Add(Me.pic_icono)
        Me.SeparacionSuperior.Controls.Add(Me.Label10)
        Me.SeparacionSuperior.Controls.Add(Me.lb_proveedores)
        Me.SeparacionSuperior.Controls.Add(Me.PictureBox1)
        Me.SeparacionSuperior.Controls.Add(Me.Label3)
        Me.SeparacionSuperior.Controls.Add(Me.Label2)
        Me.SeparacionSuperior.Location = New System.Drawing.Point(0, 0)
        Me.SeparacionSuperior.Name = "SeparacionSuperior"
        Me.SeparacionSuperior.Size = New System.Drawing.Size(1024, 56)
        Me.SeparacionSuperior.TabIndex = 0
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.BackColor = System.Drawing.Color.Transparent
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label16.Location = New System.Drawing.Point(506, 27)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(468, 25)
        Me.Label16.TabIndex = 250
        Me.Label16.Text = "MENU EN PANTALLA DE MESAS O POS"
        '
        'LineaHorizontal1
        '
        Me.LineaHorizontal1.BackColor = System.Drawing.Color.Black
        Me.LineaHorizontal1.ColorLinea = System.Drawing.Color.DarkGray
        Me.LineaHorizontal1.Location = New System.Drawing.Point(0, 55)
        Me.LineaHorizontal1.Name = "LineaHorizontal1"
        Me.LineaHorizontal1.Size = New System.Drawing.Size(1024, 1)
        Me.LineaHorizontal1.TabIndex = 249
        '
        'pic_icono
        '
        Me.pic_icono.Image = CType(resources.GetObject("pic_icono.Image"), System.Drawing.Image)
        Me.pic_icono.Location = New System.Drawing.Point(1, 3)
        Me.pic_icono.Name = "pic_icono"
        Me.pic_icono.Size = New System.Drawing.Size(50, 51)
        Me.pic_icono.TabIndex = 247
        Me.pic_icono.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(743, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(249, 13)
        Me.Label10.TabIndex = 246
        Me.Label10.Text = "(Pulse el boton SALIR para volver a Familias)"
        '
        'lb_proveedores
        '
        Me.lb_proveedores.AutoSize = True
        Me.lb_proveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_proveedores.ForeColor = System.Drawing.Color.Black
        Me.lb_proveedores.Location = New System.Drawing.Point(535, 70)
        Me.lb_proveedores.Name = "lb_proveedores"
        Me.lb_proveedores.Size = New System.Drawing.Size(128, 18)
        Me.lb_proveedores.TabIndex = 196
        Me.lb_proveedores.Text = "PRODUCTOS_"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(1046, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(239, -67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(435, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Visual Control de Familias y Subfamilias de Productos en el TPV"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(47, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 29)
        Me.Label2.TabIndex = 91
        Me.Label2.Tag = ""
        Me.Label2.Text = "FAMILIAS PRODUCTOS"
        '
        'lblNuevaFamilia
        '
        Me.lblNuevaFamilia.Location = New System.Drawing.Point(5, 57)
        Me.lblNuevaFamilia.Name = "lblNuevaFamilia"
        Me.lblNuevaFamilia.Size = New System.Drawing.Size(89, 14)
        Me.lblNuevaFamilia.TabIndex = 257
        '
        'btnNuevaFamilia
        '
        Me.btnNuevaFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevaFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevaFamilia.Location = New System.Drawing.Point(3, 2)
        Me.btnNuevaFamilia.Name = "btnNuevaFamilia"
        Me.btnNuevaFamilia.Size = New System.Drawing.Size(91, 53)
        Me.btnNuevaFamilia.TabIndex = 256
        Me.btnNuevaFamilia.UseVisualStyleBackColor = True
        '
        'frFamiliaNueva
        '
        Me.frFamiliaNueva.Controls.Add(Me.lblNuevaFamilia)
        Me.frFamiliaNueva.Controls.Add(Me.btnNuevaFamilia)
        Me.frFamiliaNueva.Location = New System.Drawing.Point(255, -1)
        Me.frFamiliaNueva.Name = "frFamiliaNueva"
        Me.frFamiliaNueva.Size = New System.Drawing.Size(96, 79)
        Me.frFamiliaNueva.TabIndex = 258
        Me.frFamiliaNueva.Visible = False
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.Label6)
        Me.Panel1.Controls.Add(Me.frFamiliaNueva)
        Me.Panel1.Controls.Add(Me.PanelTactil_familias)
        Me.Panel1.Location = New System.Drawing.Point(1, 58)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 79)
        Me.Panel1.TabIndex = 195
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(428, 54)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(586, 21)
        Me.Label6.TabIndex = 262
        Me.Label6.Text = "PRODUCTOS"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PanelTactil_familias
        '
        Me.PanelTactil_familias.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactil_familias.ColorActivado = True
        Me.PanelTactil_familias.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactil_familias.ColorLabelAccionPanel = System.Drawing.Color.White
        Me.PanelTactil_familias.ColorVisible = False
        Me.PanelTactil_familias.FlechaDerVisible = True
        Me.PanelTactil_familias.FlechaIzqVisible = True
        Me.PanelTactil_familias.Location = New System.Drawing.Point(0, 0)
        Me.PanelTactil_familias.MovimientoActivado = True
        Me.PanelTactil_familias.MovimientoVisible = False
        Me.PanelTactil_familias.Name = "PanelTactil_familias"
        Me.PanelTactil_familias.NumColumnasPanelInterno = 4
        Me.PanelTactil_familias.NumFilasPanelInterno = 1
        Me.PanelTactil_familias.Size = New System.Drawing.Size(422, 79)
        Me.PanelTactil_familias.TabIndex = 255
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = 5000
        '
        'PanelFondo
        '
        Me.PanelFondo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelFondo.Controls.Add(Me.frDatos)
        Me.PanelFondo.Controls.Add(Me.SeparacionInferior)
        Me.PanelFondo.Controls.Add(Me.SeparacionSuperior)
        Me.PanelFondo.Controls.Add(Me.Panel1)
        Me.PanelFondo.Location = New System.Drawing.Point(0, 0)
        Me.PanelFondo.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelFondo.Name = "PanelFondo"
        Me.PanelFondo.Size = New System.Drawing.Size(1024, 767)
        Me.PanelFondo.TabIndex = 261
        '
        'frDatos
        '
        Me.frDatos.Controls.Add(Me.frInfo)
        Me.frDatos.Controls.Add(Me.PanelTeclado)
        Me.frDatos.Controls.Add(Me.Panel_lista_producto)
        Me.frDatos.Controls.Add(Me.Panelproductosmenu)
        Me.frDatos.Controls.Add(Me.Panel_datos_menu)
        Me.frDatos.Location = New System.Drawing.Point(0, 136)
        Me.frDatos.Name = "frDatos"
        Me.frDatos.Size = New System.Drawing.Size(1024, 539)
        Me.frDatos.TabIndex = 251
        '
        'frInfo
        '
        Me.frInfo.Controls.Add(Me.Button3)
        Me.frInfo.Controls.Add(Me.Label33)
        Me.frInfo.Controls.Add(Me.Label32)
        Me.frInfo.Controls.Add(Me.Label31)
        Me.frInfo.Controls.Add(Me.Label30)
        Me.frInfo.Controls.Add(Me.Label29)
        Me.frInfo.Controls.Add(Me.Label28)
        Me.frInfo.Controls.Add(Me.Label20)
        Me.frInfo.Controls.Add(Me.Label19)
        Me.frInfo.Controls.Add(Me.Label18)
        Me.frInfo.Controls.Add(Me.Label15)
        Me.frInfo.Controls.Add(Me.Label12)
        Me.frInfo.Controls.Add(Me.Label11)
        Me.frInfo.Controls.Add(Me.Label9)
        Me.frInfo.Controls.Add(Me.Label8)
        Me.frInfo.Location = New System.Drawing.Point(964, 2)
        Me.frInfo.Name = "frInfo"
        Me.frInfo.Size = New System.Drawing.Size(423, 506)
        Me.frInfo.TabIndex = 253
        Me.frInfo.Visible = False
        '
        'Button3
        '
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button3.Location = New System.Drawing.Point(385, 5)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(25, 23)
        Me.Button3.TabIndex = 263
        Me.Button3.Text = "8"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.Transparent
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.ForeColor = System.Drawing.Color.Black
        Me.Label33.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label33.Location = New System.Drawing.Point(23, 405)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(387, 54)
        Me.Label33.TabIndex = 243
        Me.Label33.Text = resources.GetString("Label33.Text")
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.Transparent
        Me.Label32.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label32.ForeColor = System.Drawing.Color.Black
        Me.Label32.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label32.Location = New System.Drawing.Point(23, 132)
        Me.Label32.Name = "Label32"
        Me.Label32.Size = New System.Drawing.Size(387, 30)
        Me.Label32.TabIndex = 242
        Me.Label32.Text = "Presionando con el dedo 2 segundos sobre ellas podremos cambiarlas de posicion"
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label31.ForeColor = System.Drawing.Color.Black
        Me.Label31.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label31.Location = New System.Drawing.Point(10, 164)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(410, 13)
        Me.Label31.TabIndex = 241
        Me.Label31.Text = "TRIANGULO - QUITARLO DE LA RESERVA"
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label30.Location = New System.Drawing.Point(23, 179)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(387, 61)
        Me.Label30.TabIndex = 240
        Me.Label30.Text = resources.GetString("Label30.Text")
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.Transparent
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label29.ForeColor = System.Drawing.Color.Black
        Me.Label29.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label29.Location = New System.Drawing.Point(23, 242)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(387, 17)
        Me.Label29.TabIndex = 239
        Me.Label29.Text = "CANDATO - ABRIR EL CAJON"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label28.Location = New System.Drawing.Point(23, 261)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(387, 13)
        Me.Label28.TabIndex = 238
        Me.Label28.Text = "Es para abrir el CAJON PORTAMONEDAS"
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label20.ForeColor = System.Drawing.Color.Black
        Me.Label20.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label20.Location = New System.Drawing.Point(23, 276)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(387, 28)
        Me.Label20.TabIndex = 237
        Me.Label20.Text = "Se pueden originar cambiar de monedas mas peque por otras mas grande, ideal para " & _
    "repartir las propinas"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.Transparent
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.Color.Black
        Me.Label19.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label19.Location = New System.Drawing.Point(10, 390)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(410, 13)
        Me.Label19.TabIndex = 236
        Me.Label19.Text = "MONEDA - NO TIENE FUNCION"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.Transparent
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.ForeColor = System.Drawing.Color.Black
        Me.Label18.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label18.Location = New System.Drawing.Point(23, 359)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(387, 29)
        Me.Label18.TabIndex = 235
        Me.Label18.Text = "Muestra las posibles formas de cobro y pagos, que se pueden utilizar en el negoci" & _
    "o."
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.Transparent
        Me.Label15.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label15.ForeColor = System.Drawing.Color.Black
        Me.Label15.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label15.Location = New System.Drawing.Point(23, 342)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(387, 15)
        Me.Label15.TabIndex = 234
        Me.Label15.Text = "ABRIR MAQUINA CAFE - ACTUALMENTE SIN FUNCION"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.Transparent
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label12.ForeColor = System.Drawing.Color.Black
        Me.Label12.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label12.Location = New System.Drawing.Point(23, 306)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(387, 34)
        Me.Label12.TabIndex = 233
        Me.Label12.Text = "EFECTIVO, VISA. MUESTRA LOS METODO DE PAGO CONFIGURADOS"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(23, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(387, 33)
        Me.Label11.TabIndex = 232
        Me.Label11.Text = "SE UTILIZA PARA LA GENERACION DE LOS SIGUIENTES DOCUMENTOS FACTURA - TICKET PERSO" & _
    "NALIZADO - TICKET COMANDA - ETC"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.Location = New System.Drawing.Point(3, 38)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(417, 40)
        Me.Label9.TabIndex = 231
        Me.Label9.Text = "ICONOS QUE APARECEN EN LA ZONA SUPERIOR"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(10, 82)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(410, 13)
        Me.Label8.TabIndex = 230
        Me.Label8.Text = "TRIANGULO CON EXCLAMACION"
        '
        'PanelTeclado
        '
        Me.PanelTeclado.Controls.Add(Me.bt_8)
        Me.PanelTeclado.Controls.Add(Me.Button24)
        Me.PanelTeclado.Controls.Add(Me.bt_9)
        Me.PanelTeclado.Controls.Add(Me.Button25)
        Me.PanelTeclado.Controls.Add(Me.bt_6)
        Me.PanelTeclado.Controls.Add(Me.Button26)
        Me.PanelTeclado.Controls.Add(Me.bt_5)
        Me.PanelTeclado.Controls.Add(Me.Button27)
        Me.PanelTeclado.Controls.Add(Me.bt_4)
        Me.PanelTeclado.Controls.Add(Me.Button28)
        Me.PanelTeclado.Controls.Add(Me.bt_2)
        Me.PanelTeclado.Controls.Add(Me.bt_3)
        Me.PanelTeclado.Controls.Add(Me.bt_7)
        Me.PanelTeclado.Controls.Add(Me.Button32)
        Me.PanelTeclado.Controls.Add(Me.bt_0)
        Me.PanelTeclado.Controls.Add(Me.Button33)
        Me.PanelTeclado.Controls.Add(Me.bt_ce)
        Me.PanelTeclado.Controls.Add(Me.Button11)
        Me.PanelTeclado.Controls.Add(Me.Button13)
        Me.PanelTeclado.Controls.Add(Me.Button10)
        Me.PanelTeclado.Controls.Add(Me.Button14)
        Me.PanelTeclado.Controls.Add(Me.Button9)
        Me.PanelTeclado.Controls.Add(Me.Button15)
        Me.PanelTeclado.Controls.Add(Me.Button16)
        Me.PanelTeclado.Controls.Add(Me.Button17)
        Me.PanelTeclado.Controls.Add(Me.Button5)
        Me.PanelTeclado.Controls.Add(Me.Button4)
        Me.PanelTeclado.Controls.Add(Me.Button21)
        Me.PanelTeclado.Controls.Add(Me.Button22)
        Me.PanelTeclado.Controls.Add(Me.Button34)
        Me.PanelTeclado.Controls.Add(Me.Button35)
        Me.PanelTeclado.Controls.Add(Me.Button36)
        Me.PanelTeclado.Controls.Add(Me.Button23)
        Me.PanelTeclado.Controls.Add(Me.Button29)
        Me.PanelTeclado.Controls.Add(Me.Button30)
        Me.PanelTeclado.Controls.Add(Me.Button31)
        Me.PanelTeclado.Controls.Add(Me.Button12)
        Me.PanelTeclado.Controls.Add(Me.Button8)
        Me.PanelTeclado.Controls.Add(Me.Button7)
        Me.PanelTeclado.Controls.Add(Me.Button6)
        Me.PanelTeclado.Controls.Add(Me.Button18)
        Me.PanelTeclado.Controls.Add(Me.Button19)
        Me.PanelTeclado.Controls.Add(Me.Button20)
        Me.PanelTeclado.Controls.Add(Me.bt_1)
        Me.PanelTeclado.Location = New System.Drawing.Point(0, 356)
        Me.PanelTeclado.Name = "PanelTeclado"
        Me.PanelTeclado.Size = New System.Drawing.Size(1024, 181)
        Me.PanelTeclado.TabIndex = 362
        '
        'bt_8
        '
        Me.bt_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_8.Image = CType(resources.GetObject("bt_8.Image"), System.Drawing.Image)
        Me.bt_8.Location = New System.Drawing.Point(822, 1)
        Me.bt_8.Name = "bt_8"
        Me.bt_8.Size = New System.Drawing.Size(60, 60)
        Me.bt_8.TabIndex = 263
        Me.bt_8.Tag = "8"
        Me.bt_8.UseVisualStyleBackColor = True
        '
        'Button24
        '
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(203, 119)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(60, 60)
        Me.Button24.TabIndex = 305
        Me.Button24.Tag = "."
        Me.Button24.Text = "."
        Me.Button24.UseVisualStyleBackColor = True
        '
        'bt_9
        '
        Me.bt_9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_9.Image = CType(resources.GetObject("bt_9.Image"), System.Drawing.Image)
        Me.bt_9.Location = New System.Drawing.Point(881, 1)
        Me.bt_9.Name = "bt_9"
        Me.bt_9.Size = New System.Drawing.Size(60, 60)
        Me.bt_9.TabIndex = 264
        Me.bt_9.Tag = "9"
        Me.bt_9.UseVisualStyleBackColor = True
        '
        'Button25
        '
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(22, 1)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(60, 60)
        Me.Button25.TabIndex = 304
        Me.Button25.Tag = "4"
        Me.Button25.Text = "4"
        Me.Button25.UseVisualStyleBackColor = True
        '
        'bt_6
        '
        Me.bt_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_6.Image = CType(resources.GetObject("bt_6.Image"), System.Drawing.Image)
        Me.bt_6.Location = New System.Drawing.Point(881, 60)
        Me.bt_6.Name = "bt_6"
        Me.bt_6.Size = New System.Drawing.Size(60, 60)
        Me.bt_6.TabIndex = 265
        Me.bt_6.Tag = "6"
        Me.bt_6.UseVisualStyleBackColor = True
        '
        'Button26
        '
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(144, 119)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(60, 60)
        Me.Button26.TabIndex = 303
        Me.Button26.Tag = "7"
        Me.Button26.Text = "7"
        Me.Button26.UseVisualStyleBackColor = True
        '
        'bt_5
        '
        Me.bt_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_5.Image = CType(resources.GetObject("bt_5.Image"), System.Drawing.Image)
        Me.bt_5.Location = New System.Drawing.Point(822, 60)
        Me.bt_5.Name = "bt_5"
        Me.bt_5.Size = New System.Drawing.Size(60, 60)
        Me.bt_5.TabIndex = 266
        Me.bt_5.Tag = "5"
        Me.bt_5.UseVisualStyleBackColor = True
        '
        'Button27
        '
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(85, 119)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(60, 60)
        Me.Button27.TabIndex = 302
        Me.Button27.Tag = "8"
        Me.Button27.Text = "8"
        Me.Button27.UseVisualStyleBackColor = True
        '
        'bt_4
        '
        Me.bt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_4.Image = CType(resources.GetObject("bt_4.Image"), System.Drawing.Image)
        Me.bt_4.Location = New System.Drawing.Point(763, 60)
        Me.bt_4.Name = "bt_4"
        Me.bt_4.Size = New System.Drawing.Size(60, 60)
        Me.bt_4.TabIndex = 267
        Me.bt_4.Tag = "4"
        Me.bt_4.UseVisualStyleBackColor = True
        '
        'Button28
        '
        Me.Button28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(27, 119)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(60, 60)
        Me.Button28.TabIndex = 301
        Me.Button28.Tag = "9"
        Me.Button28.Text = "9"
        Me.Button28.UseVisualStyleBackColor = True
        '
        'bt_1
        '
        Me.bt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_1.Image = CType(resources.GetObject("bt_1.Image"), System.Drawing.Image)
        Me.bt_1.Location = New System.Drawing.Point(763, 119)
        Me.bt_1.Name = "bt_1"
        Me.bt_1.Size = New System.Drawing.Size(60, 60)
        Me.bt_1.TabIndex = 268
        Me.bt_1.Tag = "1"
        Me.bt_1.UseVisualStyleBackColor = True
        '
        'bt_2
        '
        Me.bt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_2.Image = CType(resources.GetObject("bt_2.Image"), System.Drawing.Image)
        Me.bt_2.Location = New System.Drawing.Point(822, 119)
        Me.bt_2.Name = "bt_2"
        Me.bt_2.Size = New System.Drawing.Size(60, 60)
        Me.bt_2.TabIndex = 269
        Me.bt_2.Tag = "2"
        Me.bt_2.UseVisualStyleBackColor = True
        '
        'bt_3
        '
        Me.bt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_3.Image = CType(resources.GetObject("bt_3.Image"), System.Drawing.Image)
        Me.bt_3.Location = New System.Drawing.Point(881, 119)
        Me.bt_3.Name = "bt_3"
        Me.bt_3.Size = New System.Drawing.Size(60, 60)
        Me.bt_3.TabIndex = 270
        Me.bt_3.Tag = "3"
        Me.bt_3.UseVisualStyleBackColor = True
        '
        'bt_7
        '
        Me.bt_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_7.Image = CType(resources.GetObject("bt_7.Image"), System.Drawing.Image)
        Me.bt_7.Location = New System.Drawing.Point(763, 1)
        Me.bt_7.Name = "bt_7"
        Me.bt_7.Size = New System.Drawing.Size(60, 60)
        Me.bt_7.TabIndex = 271
        Me.bt_7.Tag = "7"
        Me.bt_7.UseVisualStyleBackColor = True
        '
        'Button32
        '
        Me.Button32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(140, 1)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(60, 60)
        Me.Button32.TabIndex = 297
        Me.Button32.Tag = "0"
        Me.Button32.Text = "0"
        Me.Button32.UseVisualStyleBackColor = True
        '
        'bt_0
        '
        Me.bt_0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_0.Image = CType(resources.GetObject("bt_0.Image"), System.Drawing.Image)
        Me.bt_0.Location = New System.Drawing.Point(940, 1)
        Me.bt_0.Name = "bt_0"
        Me.bt_0.Size = New System.Drawing.Size(60, 119)
        Me.bt_0.TabIndex = 272
        Me.bt_0.Tag = "0"
        Me.bt_0.UseVisualStyleBackColor = True
        '
        'Button33
        '
        Me.Button33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(81, 1)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(60, 60)
        Me.Button33.TabIndex = 296
        Me.Button33.Tag = "5"
        Me.Button33.Text = "5"
        Me.Button33.UseVisualStyleBackColor = True
        '
        'bt_ce
        '
        Me.bt_ce.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_ce.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_ce.Location = New System.Drawing.Point(940, 119)
        Me.bt_ce.Name = "bt_ce"
        Me.bt_ce.Size = New System.Drawing.Size(60, 60)
        Me.bt_ce.TabIndex = 273
        Me.bt_ce.Tag = "C"
        Me.bt_ce.Text = "C"
        Me.bt_ce.UseVisualStyleBackColor = True
        '
        'Button11
        '
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(435, 1)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(60, 60)
        Me.Button11.TabIndex = 274
        Me.Button11.Tag = "3"
        Me.Button11.Text = "3"
        Me.Button11.UseVisualStyleBackColor = True
        '
        'Button13
        '
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(439, 119)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(132, 60)
        Me.Button13.TabIndex = 294
        Me.Button13.Tag = "0"
        Me.Button13.Text = "0"
        Me.Button13.UseVisualStyleBackColor = True
        '
        'Button10
        '
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(494, 1)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(60, 60)
        Me.Button10.TabIndex = 275
        Me.Button10.Tag = "2"
        Me.Button10.Text = "2"
        Me.Button10.UseVisualStyleBackColor = True
        '
        'Button14
        '
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(199, 1)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(60, 60)
        Me.Button14.TabIndex = 293
        Me.Button14.Tag = "1"
        Me.Button14.Text = "1"
        Me.Button14.UseVisualStyleBackColor = True
        '
        'Button9
        '
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(612, 1)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(141, 60)
        Me.Button9.TabIndex = 276
        Me.Button9.Tag = "+"
        Me.Button9.Text = "+"
        Me.Button9.UseVisualStyleBackColor = True
        '
        'Button15
        '
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(380, 119)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(60, 60)
        Me.Button15.TabIndex = 292
        Me.Button15.Tag = "0"
        Me.Button15.Text = "0"
        Me.Button15.UseVisualStyleBackColor = True
        '
        'Button16
        '
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(321, 119)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(60, 60)
        Me.Button16.TabIndex = 291
        Me.Button16.Tag = "2"
        Me.Button16.Text = "2"
        Me.Button16.UseVisualStyleBackColor = True
        '
        'Button17
        '
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(262, 119)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(60, 60)
        Me.Button17.TabIndex = 290
        Me.Button17.Tag = "."
        Me.Button17.Text = "."
        Me.Button17.UseVisualStyleBackColor = True
        '
        'Button5
        '
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(570, 119)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 60)
        Me.Button5.TabIndex = 280
        Me.Button5.Tag = "-"
        Me.Button5.Text = "-"
        Me.Button5.UseVisualStyleBackColor = True
        '
        'Button4
        '
        Me.Button4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button4.Location = New System.Drawing.Point(629, 119)
        Me.Button4.Name = "Button4"
        Me.Button4.Size = New System.Drawing.Size(60, 60)
        Me.Button4.TabIndex = 281
        Me.Button4.Tag = "."
        Me.Button4.Text = "."
        Me.Button4.UseVisualStyleBackColor = True
        '
        'Button21
        '
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(376, 1)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(60, 60)
        Me.Button21.TabIndex = 282
        Me.Button21.Tag = "6"
        Me.Button21.Text = "6"
        Me.Button21.UseVisualStyleBackColor = True
        '
        'Button22
        '
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(317, 1)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(60, 60)
        Me.Button22.TabIndex = 286
        Me.Button22.Tag = "7"
        Me.Button22.Text = "7"
        Me.Button22.UseVisualStyleBackColor = True
        '
        'Button34
        '
        Me.Button34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(688, 60)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(65, 119)
        Me.Button34.TabIndex = 283
        Me.Button34.Tag = "="
        Me.Button34.Text = "="
        Me.Button34.UseVisualStyleBackColor = True
        '
        'Button35
        '
        Me.Button35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(258, 1)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(60, 60)
        Me.Button35.TabIndex = 285
        Me.Button35.Tag = "8"
        Me.Button35.Text = "8"
        Me.Button35.UseVisualStyleBackColor = True
        '
        'Button36
        '
        Me.Button36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Location = New System.Drawing.Point(553, 1)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(60, 60)
        Me.Button36.TabIndex = 284
        Me.Button36.Tag = "9"
        Me.Button36.Text = "9"
        Me.Button36.UseVisualStyleBackColor = True
        '
        'Button23
        '
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(216, 60)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(60, 60)
        Me.Button23.TabIndex = 306
        Me.Button23.Tag = ","
        Me.Button23.Text = ","
        Me.Button23.UseVisualStyleBackColor = True
        '
        'Button29
        '
        Me.Button29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(39, 60)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(60, 60)
        Me.Button29.TabIndex = 300
        Me.Button29.Tag = "Q"
        Me.Button29.Text = "Q"
        Me.Button29.UseVisualStyleBackColor = True
        '
        'Button30
        '
        Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(98, 60)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(60, 60)
        Me.Button30.TabIndex = 299
        Me.Button30.Tag = "W"
        Me.Button30.Text = "W"
        Me.Button30.UseVisualStyleBackColor = True
        '
        'Button31
        '
        Me.Button31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(157, 60)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(60, 60)
        Me.Button31.TabIndex = 298
        Me.Button31.Tag = "E"
        Me.Button31.Text = "E"
        Me.Button31.UseVisualStyleBackColor = True
        '
        'Button12
        '
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(452, 60)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(60, 60)
        Me.Button12.TabIndex = 295
        Me.Button12.Tag = "U"
        Me.Button12.Text = "U"
        Me.Button12.UseVisualStyleBackColor = True
        '
        'Button8
        '
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(570, 60)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(60, 60)
        Me.Button8.TabIndex = 277
        Me.Button8.Tag = "O"
        Me.Button8.Text = "O"
        Me.Button8.UseVisualStyleBackColor = True
        '
        'Button7
        '
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(511, 60)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 60)
        Me.Button7.TabIndex = 278
        Me.Button7.Tag = "I"
        Me.Button7.Text = "I"
        Me.Button7.UseVisualStyleBackColor = True
        '
        'Button6
        '
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(629, 60)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(60, 60)
        Me.Button6.TabIndex = 279
        Me.Button6.Tag = "P"
        Me.Button6.Text = "P"
        Me.Button6.UseVisualStyleBackColor = True
        '
        'Button18
        '
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(275, 60)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(60, 60)
        Me.Button18.TabIndex = 289
        Me.Button18.Tag = "T"
        Me.Button18.Text = "T"
        Me.Button18.UseVisualStyleBackColor = True
        '
        'Button19
        '
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(334, 60)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(60, 60)
        Me.Button19.TabIndex = 288
        Me.Button19.Tag = "R"
        Me.Button19.Text = "R"
        Me.Button19.UseVisualStyleBackColor = True
        '
        'Button20
        '
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(393, 60)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(60, 60)
        Me.Button20.TabIndex = 287
        Me.Button20.Tag = "Y"
        Me.Button20.Text = "Y"
        Me.Button20.UseVisualStyleBackColor = True
        '
        'Panel_lista_producto
        '
        Me.Panel_lista_producto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_lista_producto.Controls.Add(Me.ct_buscar_n)
        Me.Panel_lista_producto.Controls.Add(Me.Label4)
        Me.Panel_lista_producto.Controls.Add(Me.Label1)
        Me.Panel_lista_producto.Controls.Add(Me.Button1)
        Me.Panel_lista_producto.Controls.Add(Me.bt_salir1)
        Me.Panel_lista_producto.Controls.Add(Me.Label14)
        Me.Panel_lista_producto.Controls.Add(Me.Label13)
        Me.Panel_lista_producto.Controls.Add(Me.grid_productos)
        Me.Panel_lista_producto.Location = New System.Drawing.Point(477, 1)
        Me.Panel_lista_producto.Name = "Panel_lista_producto"
        Me.Panel_lista_producto.Size = New System.Drawing.Size(423, 357)
        Me.Panel_lista_producto.TabIndex = 252
        Me.Panel_lista_producto.Visible = False
        '
        'ct_buscar_n
        '
        Me.ct_buscar_n.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ct_buscar_n.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ct_buscar_n.Location = New System.Drawing.Point(131, 270)
        Me.ct_buscar_n.MaxLength = 50
        Me.ct_buscar_n.Name = "ct_buscar_n"
        Me.ct_buscar_n.Size = New System.Drawing.Size(211, 20)
        Me.ct_buscar_n.TabIndex = 211
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label4.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(4, 273)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(121, 14)
        Me.Label4.TabIndex = 210
        Me.Label4.Text = "Buscar por nombre:"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(85, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 12)
        Me.Label1.TabIndex = 203
        Me.Label1.Text = "Seleccionar uno para añadir"
        '
        'Button1
        '
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(6, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 14)
        Me.Button1.TabIndex = 202
        Me.Button1.Tag = "2"
        Me.Button1.UseVisualStyleBackColor = False
        '
        'bt_salir1
        '
        Me.bt_salir1.BackColor = System.Drawing.Color.Red
        Me.bt_salir1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_salir1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_salir1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_salir1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_salir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_salir1.ForeColor = System.Drawing.Color.Black
        Me.bt_salir1.Image = CType(resources.GetObject("bt_salir1.Image"), System.Drawing.Image)
        Me.bt_salir1.Location = New System.Drawing.Point(2, 299)
        Me.bt_salir1.Name = "bt_salir1"
        Me.bt_salir1.Size = New System.Drawing.Size(416, 55)
        Me.bt_salir1.TabIndex = 201
        Me.bt_salir1.Text = "IR A MESAS"
        Me.bt_salir1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_salir1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_salir1.UseVisualStyleBackColor = False
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 44)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(253, 12)
        Me.Label14.TabIndex = 199
        Me.Label14.Text = "(Pulse el boton SALIR para volver a Mesas)"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(3, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(417, 18)
        Me.Label13.TabIndex = 198
        Me.Label13.Text = "Lista de productos"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'grid_productos
        '
        Me.grid_productos.AllowUserToAddRows = False
        Me.grid_productos.AllowUserToDeleteRows = False
        Me.grid_productos.AllowUserToResizeColumns = False
        Me.grid_productos.AllowUserToResizeRows = False
        Me.grid_productos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle4.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle4.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_productos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle4
        Me.grid_productos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle5.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle5.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle5.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle5.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle5.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_productos.DefaultCellStyle = DataGridViewCellStyle5
        Me.grid_productos.EnableHeadersVisualStyles = False
        Me.grid_productos.Location = New System.Drawing.Point(2, 60)
        Me.grid_productos.Name = "grid_productos"
        Me.grid_productos.ReadOnly = True
        Me.grid_productos.RowHeadersVisible = False
        Me.grid_productos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_productos.Size = New System.Drawing.Size(416, 208)
        Me.grid_productos.TabIndex = 0
        '
        'BotonAyuda1
        '
        Me.BotonAyuda1.Location = New System.Drawing.Point(0, 0)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(50, 50)
        Me.BotonAyuda1.TabIndex = 0
        Me.BotonAyuda1.WebAyuda = ""
        '
        'BotonAyuda2
        '
        Me.BotonAyuda2.Location = New System.Drawing.Point(4, 3)
        Me.BotonAyuda2.Name = "BotonAyuda2"
        Me.BotonAyuda2.Size = New System.Drawing.Size(130, 60)
        Me.BotonAyuda2.TabIndex = 241
        Me.BotonAyuda2.WebAyuda = "Configuradcion/configurarFamilias"
        '
        'frmMenuFast
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.PanelFondo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmMenuFast"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Menu Fast"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panelproductosmenu.ResumeLayout(False)
        Me.Panelproductosmenu.PerformLayout()
        Me.Paneles_menu.ResumeLayout(False)
        Me.Paneles_menu.PerformLayout()
        Me.Panel_datos_menu.ResumeLayout(False)
        Me.Panel_datos_menu.PerformLayout()
        Me.frPrecio.ResumeLayout(False)
        Me.frPrecio.PerformLayout()
        CType(Me.picimagenfamiliamenu, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SeparacionInferior.ResumeLayout(False)
        Me.SeparacionSuperior.ResumeLayout(False)
        Me.SeparacionSuperior.PerformLayout()
        CType(Me.pic_icono, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.frFamiliaNueva.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.PanelFondo.ResumeLayout(False)
        Me.frDatos.ResumeLayout(False)
        Me.frInfo.ResumeLayout(False)
        Me.PanelTeclado.ResumeLayout(False)
        Me.Panel_lista_producto.ResumeLayout(False)
        Me.Panel_lista_producto.PerformLayout()
        CType(Me.grid_productos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
