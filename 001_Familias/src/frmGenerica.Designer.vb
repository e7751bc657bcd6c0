Partial Class frmGenerica
    Inherits System.Windows.Forms.Form

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGenerica))
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.frFamiliaNueva = New System.Windows.Forms.Panel()
        Me.lblNuevaFamilia = New System.Windows.Forms.Label()
        Me.btnNuevaFamilia = New System.Windows.Forms.Button()
        Me.PanelTactil_familias = New PanelTactil2017.PanelTactil()
        Me.sto_alta = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lb_proveedores = New System.Windows.Forms.Label()
        Me.grid_productos = New System.Windows.Forms.DataGridView()
        Me.Panel_lista_producto = New System.Windows.Forms.Panel()
        Me.ct_buscar_n = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.bt_salir1 = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.lb_tipofamilia = New System.Windows.Forms.Label()
        Me.bt_colorfamiliagenerica = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.SeparacionSuperior = New System.Windows.Forms.Panel()
        Me.LineaHorizontal1 = New LineaHorizontal.LineaHorizontal()
        Me.lblCodFamilia = New System.Windows.Forms.Label()
        Me.pic_icono = New System.Windows.Forms.PictureBox()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me._components)
        Me.lb_sinproductos = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Panel_datos_generica = New System.Windows.Forms.Panel()
        Me.btnAñadir = New System.Windows.Forms.Button()
        Me.picimagenfamiliagen = New System.Windows.Forms.PictureBox()
        Me.Check_mostrarcaja_si = New System.Windows.Forms.CheckBox()
        Me.txt_posicionpantalla = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.txt_descripcionnumerica = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txt_nombrefamilia = New System.Windows.Forms.TextBox()
        Me.lb_nif = New System.Windows.Forms.Label()
        Me.cmdQuitarImagen = New System.Windows.Forms.Button()
        Me.PanelTactil_productos_1 = New PanelTactil2017.PanelTactil()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Panel_productosincluidos = New System.Windows.Forms.Panel()
        Me.PanelFondo = New System.Windows.Forms.Panel()
        Me.SeparacionInferior = New System.Windows.Forms.Panel()
        Me.cmdnuevo = New System.Windows.Forms.Button()
        Me.cmdmodificar = New System.Windows.Forms.Button()
        Me.cmdeliminar = New System.Windows.Forms.Button()
        Me.bt_cancelar = New System.Windows.Forms.Button()
        Me.bt_aceptar = New System.Windows.Forms.Button()
        Me.bt_salir = New System.Windows.Forms.Button()
        Me.Panel_datosfamiliagenerica = New System.Windows.Forms.Panel()
        Me.PanelTeclado = New System.Windows.Forms.Panel()
        Me.KeyDigit8 = New System.Windows.Forms.Button()
        Me.Button24 = New System.Windows.Forms.Button()
        Me.KeyDigit9 = New System.Windows.Forms.Button()
        Me.Button25 = New System.Windows.Forms.Button()
        Me.KeyDigit6 = New System.Windows.Forms.Button()
        Me.Button26 = New System.Windows.Forms.Button()
        Me.KeyDigit5 = New System.Windows.Forms.Button()
        Me.Button27 = New System.Windows.Forms.Button()
        Me.KeyDigit4 = New System.Windows.Forms.Button()
        Me.Button28 = New System.Windows.Forms.Button()
        Me.KeyDigit1 = New System.Windows.Forms.Button()
        Me.KeyDigit2 = New System.Windows.Forms.Button()
        Me.KeyDigit3 = New System.Windows.Forms.Button()
        Me.KeyDigit7 = New System.Windows.Forms.Button()
        Me.Button32 = New System.Windows.Forms.Button()
        Me.KeyDigit0 = New System.Windows.Forms.Button()
        Me.Button33 = New System.Windows.Forms.Button()
        Me.ButtonClearEntry = New System.Windows.Forms.Button()
        Me.Button11 = New System.Windows.Forms.Button()
        Me.Button13 = New System.Windows.Forms.Button()
        Me.Button10 = New System.Windows.Forms.Button()
        Me.Button14 = New System.Windows.Forms.Button()
        Me.Button9 = New System.Windows.Forms.Button()
        Me.Button15 = New System.Windows.Forms.Button()
        Me.Button16 = New System.Windows.Forms.Button()
        Me.Button17 = New System.Windows.Forms.Button()
        Me.Button5 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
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
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.Panel1.SuspendLayout()
        Me.frFamiliaNueva.SuspendLayout()
        CType(Me.grid_productos, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_lista_producto.SuspendLayout()
        Me.SeparacionSuperior.SuspendLayout()
        CType(Me.pic_icono, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_datos_generica.SuspendLayout()
        CType(Me.picimagenfamiliagen, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel_productosincluidos.SuspendLayout()
        Me.PanelFondo.SuspendLayout()
        Me.SeparacionInferior.SuspendLayout()
        Me.Panel_datosfamiliagenerica.SuspendLayout()
        Me.PanelTeclado.SuspendLayout()
        Me.SuspendLayout()
        'Panel1
        Me.Panel1.Controls.Add(Me.frFamiliaNueva)
        Me.Panel1.Controls.Add(Me.PanelTactil_familias)
        Me.Panel1.Location = New System.Drawing.Point(1, 57)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 105)
        Me.Panel1.TabIndex = 195
        'frFamiliaNueva
        Me.frFamiliaNueva.Controls.Add(Me.lblNuevaFamilia)
        Me.frFamiliaNueva.Controls.Add(Me.btnNuevaFamilia)
        Me.frFamiliaNueva.Location = New System.Drawing.Point(502, 7)
        Me.frFamiliaNueva.Name = "frFamiliaNueva"
        Me.frFamiliaNueva.Size = New System.Drawing.Size(147, 79)
        Me.frFamiliaNueva.TabIndex = 257
        Me.frFamiliaNueva.Visible = False
        'lblNuevaFamilia
        Me.lblNuevaFamilia.Location = New System.Drawing.Point(5, 58)
        Me.lblNuevaFamilia.Name = "lblNuevaFamilia"
        Me.lblNuevaFamilia.Size = New System.Drawing.Size(136, 14)
        Me.lblNuevaFamilia.TabIndex = 257
        Me.lblNuevaFamilia.TextAlign = System.Drawing.ContentAlignment.TopCenter
        'btnNuevaFamilia
        Me.btnNuevaFamilia.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnNuevaFamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnNuevaFamilia.Location = New System.Drawing.Point(3, 2)
        Me.btnNuevaFamilia.Name = "btnNuevaFamilia"
        Me.btnNuevaFamilia.Size = New System.Drawing.Size(140, 53)
        Me.btnNuevaFamilia.TabIndex = 256
        Me.btnNuevaFamilia.UseVisualStyleBackColor = True
        'PanelTactil_familias
        Me.PanelTactil_familias.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactil_familias.ColorActivado = False
        Me.PanelTactil_familias.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactil_familias.ColorLabelAccionPanel = System.Drawing.Color.White
        Me.PanelTactil_familias.ColorVisible = False
        Me.PanelTactil_familias.FlechaDerVisible = True
        Me.PanelTactil_familias.FlechaIzqVisible = True
        Me.PanelTactil_familias.Location = New System.Drawing.Point(0, 0)
        Me.PanelTactil_familias.MovimientoActivado = True
        Me.PanelTactil_familias.MovimientoVisible = False
        Me.PanelTactil_familias.Name = "PanelTactil_familias"
        Me.PanelTactil_familias.NumColumnasPanelInterno = 6
        Me.PanelTactil_familias.NumFilasPanelInterno = 1
        Me.PanelTactil_familias.Size = New System.Drawing.Size(1024, 87)
        Me.PanelTactil_familias.TabIndex = 255
        'sto_alta
        Me.sto_alta.AutoSize = True
        Me.sto_alta.Location = New System.Drawing.Point(3, 187)
        Me.sto_alta.Name = "sto_alta"
        Me.sto_alta.Size = New System.Drawing.Size(45, 13)
        Me.sto_alta.TabIndex = 252
        Me.sto_alta.Text = "sto_alta"
        Me.sto_alta.Visible = False
        'Label2
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(46, 19)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 29)
        Me.Label2.TabIndex = 91
        Me.Label2.Tag = ""
        Me.Label2.Text = "Gestión de Familias"
        'Label3
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(239, -67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(435, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "SELECCIONE EL ARTICULO QUE DESEA CAMBIAR EL ICONO O LA FOTO"
        'Label14
        Me.Label14.AutoSize = True
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label14.Location = New System.Drawing.Point(3, 43)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(253, 12)
        Me.Label14.TabIndex = 199
        Me.Label14.Text = "Ingrese una parte del nombre para obtener una lista."
        'Label13
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.Transparent
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.Black
        Me.Label13.Location = New System.Drawing.Point(77, 4)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(150, 18)
        Me.Label13.TabIndex = 198
        Me.Label13.Text = "Buscador de Articulos"
        'Label10
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(743, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(249, 13)
        Me.Label10.TabIndex = 246
        Me.Label10.Text = "Seleccione la familia a la que pertenece el articulo."
        'lb_proveedores
        Me.lb_proveedores.AutoSize = True
        Me.lb_proveedores.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_proveedores.ForeColor = System.Drawing.Color.Black
        Me.lb_proveedores.Location = New System.Drawing.Point(535, 70)
        Me.lb_proveedores.Name = "lb_proveedores"
        Me.lb_proveedores.Size = New System.Drawing.Size(128, 18)
        Me.lb_proveedores.TabIndex = 196
        Me.lb_proveedores.Text = "Resultado Búsqueda"
        'grid_productos
        Me.grid_productos.AllowUserToAddRows = False
        Me.grid_productos.AllowUserToDeleteRows = False
        Me.grid_productos.AllowUserToResizeColumns = False
        Me.grid_productos.AllowUserToResizeRows = False
        Me.grid_productos.BorderStyle = System.Windows.Forms.BorderStyle.None
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.grid_productos.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.grid_productos.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.grid_productos.DefaultCellStyle = DataGridViewCellStyle2
        Me.grid_productos.EnableHeadersVisualStyles = False
        Me.grid_productos.Location = New System.Drawing.Point(2, 58)
        Me.grid_productos.Name = "grid_productos"
        Me.grid_productos.ReadOnly = True
        Me.grid_productos.RowHeadersVisible = False
        Me.grid_productos.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.grid_productos.Size = New System.Drawing.Size(416, 168)
        Me.grid_productos.TabIndex = 0
        'Panel_lista_producto
        Me.Panel_lista_producto.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_lista_producto.Controls.Add(Me.ct_buscar_n)
        Me.Panel_lista_producto.Controls.Add(Me.Label5)
        Me.Panel_lista_producto.Controls.Add(Me.Label1)
        Me.Panel_lista_producto.Controls.Add(Me.Button1)
        Me.Panel_lista_producto.Controls.Add(Me.bt_salir1)
        Me.Panel_lista_producto.Controls.Add(Me.Label14)
        Me.Panel_lista_producto.Controls.Add(Me.Label13)
        Me.Panel_lista_producto.Controls.Add(Me.grid_productos)
        Me.Panel_lista_producto.Location = New System.Drawing.Point(504, 29)
        Me.Panel_lista_producto.Name = "Panel_lista_producto"
        Me.Panel_lista_producto.Size = New System.Drawing.Size(423, 336)
        Me.Panel_lista_producto.TabIndex = 240
        Me.Panel_lista_producto.Visible = False
        'ct_buscar_n
        Me.ct_buscar_n.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ct_buscar_n.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!)
        Me.ct_buscar_n.Location = New System.Drawing.Point(129, 231)
        Me.ct_buscar_n.MaxLength = 50
        Me.ct_buscar_n.Name = "ct_buscar_n"
        Me.ct_buscar_n.Size = New System.Drawing.Size(211, 20)
        Me.ct_buscar_n.TabIndex = 207
        'Label5
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.Label5.ForeColor = System.Drawing.Color.WhiteSmoke
        Me.Label5.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label5.Location = New System.Drawing.Point(2, 234)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(121, 14)
        Me.Label5.TabIndex = 206
        Me.Label5.Text = "Buscar por Nombre :"
        'Label1
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(83, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(166, 12)
        Me.Label1.TabIndex = 205
        Me.Label1.Text = "seleccione el articulo a incluir."
        'Button1
        Me.Button1.BackColor = System.Drawing.Color.Yellow
        Me.Button1.FlatAppearance.BorderSize = 0
        Me.Button1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button1.Location = New System.Drawing.Point(4, 26)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(73, 14)
        Me.Button1.TabIndex = 204
        Me.Button1.Tag = "-100"
        Me.Button1.UseVisualStyleBackColor = False
        'bt_salir1
        Me.bt_salir1.BackColor = System.Drawing.Color.Red
        Me.bt_salir1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.bt_salir1.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_salir1.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_salir1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_salir1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_salir1.ForeColor = System.Drawing.Color.Black
        Me.bt_salir1.Image = CType(resources.GetObject("bt_salir1.Image"), System.Drawing.Image)
        Me.bt_salir1.Location = New System.Drawing.Point(2, 257)
        Me.bt_salir1.Name = "bt_salir1"
        Me.bt_salir1.Size = New System.Drawing.Size(416, 55)
        Me.bt_salir1.TabIndex = 201
        Me.bt_salir1.Text = "SALIR"
        Me.bt_salir1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_salir1.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_salir1.UseVisualStyleBackColor = False
        'Label4
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Label4.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label4.Location = New System.Drawing.Point(1, 252)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(104, 14)
        Me.Label4.TabIndex = 245
        Me.Label4.Text = "Tipo de Familia :"
        'lb_tipofamilia
        Me.lb_tipofamilia.AutoSize = True
        Me.lb_tipofamilia.BackColor = System.Drawing.Color.Transparent
        Me.lb_tipofamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_tipofamilia.Location = New System.Drawing.Point(110, 243)
        Me.lb_tipofamilia.Name = "lb_tipofamilia"
        Me.lb_tipofamilia.Size = New System.Drawing.Size(102, 29)
        Me.lb_tipofamilia.TabIndex = 244
        Me.lb_tipofamilia.Text = "Label5"
        'bt_colorfamiliagenerica
        Me.bt_colorfamiliagenerica.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.bt_colorfamiliagenerica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_colorfamiliagenerica.Location = New System.Drawing.Point(166, 163)
        Me.bt_colorfamiliagenerica.Name = "bt_colorfamiliagenerica"
        Me.bt_colorfamiliagenerica.Size = New System.Drawing.Size(75, 63)
        Me.bt_colorfamiliagenerica.TabIndex = 5
        Me.bt_colorfamiliagenerica.UseVisualStyleBackColor = False
        'Label11
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label11.ForeColor = System.Drawing.Color.Black
        Me.Label11.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label11.Location = New System.Drawing.Point(255, 185)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(51, 13)
        Me.Label11.TabIndex = 236
        Me.Label11.Text = "Imagen :"
        'SeparacionSuperior
        Me.SeparacionSuperior.BackColor = System.Drawing.Color.Transparent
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
        Me.SeparacionSuperior.Size = New System.Drawing.Size(1024, 57)
        Me.SeparacionSuperior.TabIndex = 0
        'LineaHorizontal1
        Me.LineaHorizontal1.BackColor = System.Drawing.Color.Transparent
        Me.LineaHorizontal1.ColorLinea = System.Drawing.Color.WhiteSmoke
        Me.LineaHorizontal1.Location = New System.Drawing.Point(0, 55)
        Me.LineaHorizontal1.Name = "LineaHorizontal1"
        Me.LineaHorizontal1.Size = New System.Drawing.Size(1024, 1)
        Me.LineaHorizontal1.TabIndex = 258
        'lblCodFamilia
        Me.lblCodFamilia.AutoSize = True
        Me.lblCodFamilia.Location = New System.Drawing.Point(502, 14)
        Me.lblCodFamilia.Name = "lblCodFamilia"
        Me.lblCodFamilia.Size = New System.Drawing.Size(72, 13)
        Me.lblCodFamilia.TabIndex = 249
        Me.lblCodFamilia.Text = "Codigo Familia"
        Me.lblCodFamilia.Visible = False
        'pic_icono
        Me.pic_icono.Image = CType(resources.GetObject("pic_icono.Image"), System.Drawing.Image)
        Me.pic_icono.Location = New System.Drawing.Point(1, 4)
        Me.pic_icono.Name = "pic_icono"
        Me.pic_icono.Size = New System.Drawing.Size(50, 51)
        Me.pic_icono.TabIndex = 247
        Me.pic_icono.TabStop = False
        'PictureBox1
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(1046, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        'tmrIdiomas
        Me.tmrIdiomas.Interval = 5000
        'lb_sinproductos
        Me.lb_sinproductos.AutoSize = True
        Me.lb_sinproductos.BackColor = System.Drawing.Color.Transparent
        Me.lb_sinproductos.Font = New System.Drawing.Font("Microsoft Sans Serif", 27.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_sinproductos.Location = New System.Drawing.Point(48, 117)
        Me.lb_sinproductos.Name = "lb_sinproductos"
        Me.lb_sinproductos.Size = New System.Drawing.Size(505, 90)
        Me.lb_sinproductos.TabIndex = 264
        Me.lb_sinproductos.Tag = "-100"
        Me.lb_sinproductos.Text = "Sin Productos Asignados"
        'Label6
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Location = New System.Drawing.Point(65, 6)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(147, 18)
        Me.Label6.TabIndex = 218
        Me.Label6.Text = "DATOS GENERICA"
        'Panel_datos_generica
        Me.Panel_datos_generica.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Panel_datos_generica.Controls.Add(Me.btnAñadir)
        Me.Panel_datos_generica.Controls.Add(Me.Label4)
        Me.Panel_datos_generica.Controls.Add(Me.lb_tipofamilia)
        Me.Panel_datos_generica.Controls.Add(Me.picimagenfamiliagen)
        Me.Panel_datos_generica.Controls.Add(Me.bt_colorfamiliagenerica)
        Me.Panel_datos_generica.Controls.Add(Me.Label11)
        Me.Panel_datos_generica.Controls.Add(Me.Label6)
        Me.Panel_datos_generica.Controls.Add(Me.Check_mostrarcaja_si)
        Me.Panel_datos_generica.Controls.Add(Me.txt_posicionpantalla)
        Me.Panel_datos_generica.Controls.Add(Me.Label9)
        Me.Panel_datos_generica.Controls.Add(Me.Label8)
        Me.Panel_datos_generica.Controls.Add(Me.txt_descripcionnumerica)
        Me.Panel_datos_generica.Controls.Add(Me.Label7)
        Me.Panel_datos_generica.Controls.Add(Me.txt_nombrefamilia)
        Me.Panel_datos_generica.Controls.Add(Me.lb_nif)
        Me.Panel_datos_generica.Controls.Add(Me.cmdQuitarImagen)
        Me.Panel_datos_generica.Location = New System.Drawing.Point(0, 0)
        Me.Panel_datos_generica.Name = "Panel_datos_generica"
        Me.Panel_datos_generica.Size = New System.Drawing.Size(423, 336)
        Me.Panel_datos_generica.TabIndex = 229
        'btnAñadir
        Me.btnAñadir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.btnAñadir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnAñadir.Image = CType(resources.GetObject("btnAñadir.Image"), System.Drawing.Image)
        Me.btnAñadir.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btnAñadir.Location = New System.Drawing.Point(5, 275)
        Me.btnAñadir.Name = "btnAñadir"
        Me.btnAñadir.Size = New System.Drawing.Size(415, 51)
        Me.btnAñadir.TabIndex = 258
        Me.btnAñadir.Text = "Añadir Nueva Familia"
        Me.btnAñadir.UseVisualStyleBackColor = True
        'picimagenfamiliagen
        Me.picimagenfamiliagen.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.picimagenfamiliagen.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.picimagenfamiliagen.Image = Global.App.AppResources.sin_imagen
        Me.picimagenfamiliagen.Location = New System.Drawing.Point(313, 163)
        Me.picimagenfamiliagen.Name = "picimagenfamiliagen"
        Me.picimagenfamiliagen.Size = New System.Drawing.Size(75, 63)
        Me.picimagenfamiliagen.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picimagenfamiliagen.TabIndex = 238
        Me.picimagenfamiliagen.TabStop = False
        'Check_mostrarcaja_si
        Me.Check_mostrarcaja_si.AutoSize = True
        Me.Check_mostrarcaja_si.CheckAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Check_mostrarcaja_si.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Check_mostrarcaja_si.Location = New System.Drawing.Point(247, 83)
        Me.Check_mostrarcaja_si.Name = "Check_mostrarcaja_si"
        Me.Check_mostrarcaja_si.Size = New System.Drawing.Size(173, 22)
        Me.Check_mostrarcaja_si.TabIndex = 4
        Me.Check_mostrarcaja_si.Text = "Visible en pantalla si"
        Me.Check_mostrarcaja_si.UseVisualStyleBackColor = True
        'txt_posicionpantalla
        Me.txt_posicionpantalla.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_posicionpantalla.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_posicionpantalla.ForeColor = System.Drawing.Color.Black
        Me.txt_posicionpantalla.Location = New System.Drawing.Point(166, 125)
        Me.txt_posicionpantalla.Name = "txt_posicionpantalla"
        Me.txt_posicionpantalla.Size = New System.Drawing.Size(75, 33)
        Me.txt_posicionpantalla.TabIndex = 3
        Me.txt_posicionpantalla.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label9
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.Color.Transparent
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label9.ForeColor = System.Drawing.Color.Black
        Me.Label9.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label9.Location = New System.Drawing.Point(17, 133)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(120, 13)
        Me.Label9.TabIndex = 234
        Me.Label9.Text = "Posición en pantalla :"
        'Label8
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label8.ForeColor = System.Drawing.Color.Black
        Me.Label8.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label8.Location = New System.Drawing.Point(17, 185)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(38, 13)
        Me.Label8.TabIndex = 232
        Me.Label8.Text = "Color :"
        'txt_descripcionnumerica
        Me.txt_descripcionnumerica.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_descripcionnumerica.Font = New System.Drawing.Font("Microsoft Sans Serif", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_descripcionnumerica.ForeColor = System.Drawing.Color.Black
        Me.txt_descripcionnumerica.Location = New System.Drawing.Point(167, 75)
        Me.txt_descripcionnumerica.Name = "txt_descripcionnumerica"
        Me.txt_descripcionnumerica.Size = New System.Drawing.Size(74, 33)
        Me.txt_descripcionnumerica.TabIndex = 2
        Me.txt_descripcionnumerica.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'Label7
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label7.Location = New System.Drawing.Point(17, 83)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(131, 13)
        Me.Label7.TabIndex = 231
        Me.Label7.Text = "Descripción numérica :"
        'txt_nombrefamilia
        Me.txt_nombrefamilia.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txt_nombrefamilia.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txt_nombrefamilia.ForeColor = System.Drawing.Color.Black
        Me.txt_nombrefamilia.Location = New System.Drawing.Point(79, 31)
        Me.txt_nombrefamilia.Name = "txt_nombrefamilia"
        Me.txt_nombrefamilia.Size = New System.Drawing.Size(318, 24)
        Me.txt_nombrefamilia.TabIndex = 1
        Me.txt_nombrefamilia.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        'lb_nif
        Me.lb_nif.AutoSize = True
        Me.lb_nif.BackColor = System.Drawing.Color.Transparent
        Me.lb_nif.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!)
        Me.lb_nif.ForeColor = System.Drawing.Color.Black
        Me.lb_nif.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lb_nif.Location = New System.Drawing.Point(16, 42)
        Me.lb_nif.Name = "lb_nif"
        Me.lb_nif.Size = New System.Drawing.Size(52, 13)
        Me.lb_nif.TabIndex = 229
        Me.lb_nif.Text = "Nombre :"
        'cmdQuitarImagen
        Me.cmdQuitarImagen.BackColor = System.Drawing.Color.White
        Me.cmdQuitarImagen.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdQuitarImagen.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!)
        Me.cmdQuitarImagen.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdQuitarImagen.Location = New System.Drawing.Point(313, 227)
        Me.cmdQuitarImagen.Name = "cmdQuitarImagen"
        Me.cmdQuitarImagen.Size = New System.Drawing.Size(75, 23)
        Me.cmdQuitarImagen.TabIndex = 378
        Me.cmdQuitarImagen.Text = "Quitar imagen"
        Me.cmdQuitarImagen.UseVisualStyleBackColor = False
        'PanelTactil_productos_1
        Me.PanelTactil_productos_1.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactil_productos_1.ColorActivado = True
        Me.PanelTactil_productos_1.ColorFondoPanel = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelTactil_productos_1.ColorLabelAccionPanel = System.Drawing.Color.White
        Me.PanelTactil_productos_1.ColorVisible = True
        Me.PanelTactil_productos_1.FlechaDerVisible = True
        Me.PanelTactil_productos_1.FlechaIzqVisible = True
        Me.PanelTactil_productos_1.Location = New System.Drawing.Point(5, 29)
        Me.PanelTactil_productos_1.MovimientoActivado = True
        Me.PanelTactil_productos_1.MovimientoVisible = True
        Me.PanelTactil_productos_1.Name = "PanelTactil_productos_1"
        Me.PanelTactil_productos_1.NumColumnasPanelInterno = 5
        Me.PanelTactil_productos_1.NumFilasPanelInterno = 4
        Me.PanelTactil_productos_1.Size = New System.Drawing.Size(593, 303)
        Me.PanelTactil_productos_1.TabIndex = 256
        'Label33
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(5, 5)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(586, 21)
        Me.Label33.TabIndex = 261
        Me.Label33.Text = "PRODUCTOS INCLUIDOS"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        'Panel_productosincluidos
        Me.Panel_productosincluidos.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Panel_productosincluidos.Controls.Add(Me.lb_sinproductos)
        Me.Panel_productosincluidos.Controls.Add(Me.PanelTactil_productos_1)
        Me.Panel_productosincluidos.Controls.Add(Me.Label33)
        Me.Panel_productosincluidos.Location = New System.Drawing.Point(424, 0)
        Me.Panel_productosincluidos.Name = "Panel_productosincluidos"
        Me.Panel_productosincluidos.Size = New System.Drawing.Size(600, 336)
        Me.Panel_productosincluidos.TabIndex = 228
        'PanelFondo
        Me.PanelFondo.BackColor = System.Drawing.Color.FromArgb(CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer), CType(CType(250, Byte), Integer))
        Me.PanelFondo.Controls.Add(Me.SeparacionInferior)
        Me.PanelFondo.Controls.Add(Me.Panel_datosfamiliagenerica)
        Me.PanelFondo.Controls.Add(Me.SeparacionSuperior)
        Me.PanelFondo.Controls.Add(Me.Panel1)
        Me.PanelFondo.Controls.Add(Me.sto_alta)
        Me.PanelFondo.Location = New System.Drawing.Point(0, 0)
        Me.PanelFondo.Margin = New System.Windows.Forms.Padding(0)
        Me.PanelFondo.Name = "PanelFondo"
        Me.PanelFondo.Size = New System.Drawing.Size(1024, 767)
        Me.PanelFondo.TabIndex = 260
        'SeparacionInferior
        Me.SeparacionInferior.BackColor = System.Drawing.Color.Transparent
        Me.SeparacionInferior.Controls.Add(Me.BotonAyuda1)
        Me.SeparacionInferior.Controls.Add(Me.cmdnuevo)
        Me.SeparacionInferior.Controls.Add(Me.cmdmodificar)
        Me.SeparacionInferior.Controls.Add(Me.cmdeliminar)
        Me.SeparacionInferior.Controls.Add(Me.bt_cancelar)
        Me.SeparacionInferior.Controls.Add(Me.bt_salir)
        Me.SeparacionInferior.Controls.Add(Me.bt_aceptar)
        Me.SeparacionInferior.Location = New System.Drawing.Point(0, 665)
        Me.SeparacionInferior.Name = "SeparacionInferior"
        Me.SeparacionInferior.Size = New System.Drawing.Size(1024, 70)
        Me.SeparacionInferior.TabIndex = 250
        'cmdnuevo
        Me.cmdnuevo.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdnuevo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdnuevo.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdnuevo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdnuevo.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdnuevo.ForeColor = System.Drawing.Color.Black
        Me.cmdnuevo.Image = CType(resources.GetObject("cmdnuevo.Image"), System.Drawing.Image)
        Me.cmdnuevo.Location = New System.Drawing.Point(127, 5)
        Me.cmdnuevo.Name = "cmdnuevo"
        Me.cmdnuevo.Size = New System.Drawing.Size(220, 60)
        Me.cmdnuevo.TabIndex = 238
        Me.cmdnuevo.Text = " Nuevo Activo"
        Me.cmdnuevo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdnuevo.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdnuevo.UseVisualStyleBackColor = False
        'cmdmodificar
        Me.cmdmodificar.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdmodificar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdmodificar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdmodificar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdmodificar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdmodificar.ForeColor = System.Drawing.Color.Black
        Me.cmdmodificar.Image = CType(resources.GetObject("cmdmodificar.Image"), System.Drawing.Image)
        Me.cmdmodificar.Location = New System.Drawing.Point(345, 5)
        Me.cmdmodificar.Name = "cmdmodificar"
        Me.cmdmodificar.Size = New System.Drawing.Size(220, 60)
        Me.cmdmodificar.TabIndex = 239
        Me.cmdmodificar.Text = "Modificar Activo"
        Me.cmdmodificar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdmodificar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdmodificar.UseVisualStyleBackColor = False
        'cmdeliminar
        Me.cmdeliminar.BackColor = System.Drawing.Color.NavajoWhite
        Me.cmdeliminar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmdeliminar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.cmdeliminar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdeliminar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmdeliminar.ForeColor = System.Drawing.Color.Black
        Me.cmdeliminar.Image = CType(resources.GetObject("cmdeliminar.Image"), System.Drawing.Image)
        Me.cmdeliminar.Location = New System.Drawing.Point(562, 5)
        Me.cmdeliminar.Name = "cmdeliminar"
        Me.cmdeliminar.Size = New System.Drawing.Size(220, 60)
        Me.cmdeliminar.TabIndex = 240
        Me.cmdeliminar.Text = "Eliminar Activo"
        Me.cmdeliminar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdeliminar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmdeliminar.UseVisualStyleBackColor = False
        'bt_cancelar
        Me.bt_cancelar.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_cancelar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_cancelar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_cancelar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_cancelar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_cancelar.ForeColor = System.Drawing.Color.Black
        Me.bt_cancelar.Image = CType(resources.GetObject("bt_cancelar.Image"), System.Drawing.Image)
        Me.bt_cancelar.Location = New System.Drawing.Point(487, 6)
        Me.bt_cancelar.Name = "bt_cancelar"
        Me.bt_cancelar.Size = New System.Drawing.Size(255, 60)
        Me.bt_cancelar.TabIndex = 237
        Me.bt_cancelar.Text = "Cancelar Articulo"
        Me.bt_cancelar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_cancelar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_cancelar.UseVisualStyleBackColor = False
        Me.bt_cancelar.Visible = False
        'bt_aceptar
        Me.bt_aceptar.BackColor = System.Drawing.Color.NavajoWhite
        Me.bt_aceptar.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_aceptar.FlatAppearance.BorderColor = System.Drawing.Color.White
        Me.bt_aceptar.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_aceptar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_aceptar.ForeColor = System.Drawing.Color.Black
        Me.bt_aceptar.Image = CType(resources.GetObject("bt_aceptar.Image"), System.Drawing.Image)
        Me.bt_aceptar.Location = New System.Drawing.Point(762, 0)
        Me.bt_aceptar.Name = "bt_aceptar"
        Me.bt_aceptar.Size = New System.Drawing.Size(255, 60)
        Me.bt_aceptar.TabIndex = 236
        Me.bt_aceptar.Text = "Aceptar Articulo"
        Me.bt_aceptar.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_aceptar.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_aceptar.UseVisualStyleBackColor = False
        Me.bt_aceptar.Visible = False
        'bt_salir
        Me.bt_salir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.bt_salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.bt_salir.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.bt_salir.ForeColor = System.Drawing.Color.Black
        Me.bt_salir.Image = CType(resources.GetObject("bt_salir.Image"), System.Drawing.Image)
        Me.bt_salir.Location = New System.Drawing.Point(782, 5)
        Me.bt_salir.Name = "bt_salir"
        Me.bt_salir.Size = New System.Drawing.Size(220, 60)
        Me.bt_salir.TabIndex = 235
        Me.bt_salir.Text = "SALIR"
        Me.bt_salir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.bt_salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.bt_salir.UseVisualStyleBackColor = True
        'Panel_datosfamiliagenerica
        Me.Panel_datosfamiliagenerica.BackColor = System.Drawing.Color.LightGray
        Me.Panel_datosfamiliagenerica.Controls.Add(Me.PanelTeclado)
        Me.Panel_datosfamiliagenerica.Controls.Add(Me.Panel_lista_producto)
        Me.Panel_datosfamiliagenerica.Controls.Add(Me.Panel_datos_generica)
        Me.Panel_datosfamiliagenerica.Controls.Add(Me.Panel_productosincluidos)
        Me.Panel_datosfamiliagenerica.Location = New System.Drawing.Point(2, 148)
        Me.Panel_datosfamiliagenerica.Name = "Panel_datosfamiliagenerica"
        Me.Panel_datosfamiliagenerica.Size = New System.Drawing.Size(1024, 517)
        Me.Panel_datosfamiliagenerica.TabIndex = 196
        'PanelTeclado
        Me.PanelTeclado.Controls.Add(Me.KeyDigit8)
        Me.PanelTeclado.Controls.Add(Me.Button24)
        Me.PanelTeclado.Controls.Add(Me.KeyDigit9)
        Me.PanelTeclado.Controls.Add(Me.Button25)
        Me.PanelTeclado.Controls.Add(Me.KeyDigit6)
        Me.PanelTeclado.Controls.Add(Me.Button26)
        Me.PanelTeclado.Controls.Add(Me.KeyDigit5)
        Me.PanelTeclado.Controls.Add(Me.Button27)
        Me.PanelTeclado.Controls.Add(Me.KeyDigit4)
        Me.PanelTeclado.Controls.Add(Me.Button28)
        Me.PanelTeclado.Controls.Add(Me.KeyDigit2)
        Me.PanelTeclado.Controls.Add(Me.KeyDigit3)
        Me.PanelTeclado.Controls.Add(Me.KeyDigit7)
        Me.PanelTeclado.Controls.Add(Me.Button32)
        Me.PanelTeclado.Controls.Add(Me.KeyDigit0)
        Me.PanelTeclado.Controls.Add(Me.Button33)
        Me.PanelTeclado.Controls.Add(Me.ButtonClearEntry)
        Me.PanelTeclado.Controls.Add(Me.Button11)
        Me.PanelTeclado.Controls.Add(Me.Button13)
        Me.PanelTeclado.Controls.Add(Me.Button10)
        Me.PanelTeclado.Controls.Add(Me.Button14)
        Me.PanelTeclado.Controls.Add(Me.Button9)
        Me.PanelTeclado.Controls.Add(Me.Button15)
        Me.PanelTeclado.Controls.Add(Me.Button16)
        Me.PanelTeclado.Controls.Add(Me.Button17)
        Me.PanelTeclado.Controls.Add(Me.Button5)
        Me.PanelTeclado.Controls.Add(Me.Button2)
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
        Me.PanelTeclado.Controls.Add(Me.KeyDigit1)
        Me.PanelTeclado.Location = New System.Drawing.Point(0, 337)
        Me.PanelTeclado.Name = "PanelTeclado"
        Me.PanelTeclado.Size = New System.Drawing.Size(1020, 181)
        Me.PanelTeclado.TabIndex = 362
        'KeyDigit8
        Me.KeyDigit8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit8.Image = CType(resources.GetObject("bt_8.Image"), System.Drawing.Image)
        Me.KeyDigit8.Location = New System.Drawing.Point(822, 1)
        Me.KeyDigit8.Name = "bt_8"
        Me.KeyDigit8.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit8.TabIndex = 263
        Me.KeyDigit8.Tag = "8"
        Me.KeyDigit8.UseVisualStyleBackColor = True
        'Button24
        Me.Button24.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button24.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button24.Location = New System.Drawing.Point(203, 119)
        Me.Button24.Name = "Button24"
        Me.Button24.Size = New System.Drawing.Size(60, 60)
        Me.Button24.TabIndex = 305
        Me.Button24.Tag = "1"
        Me.Button24.Text = "1"
        Me.Button24.UseVisualStyleBackColor = True
        'KeyDigit9
        Me.KeyDigit9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit9.Image = CType(resources.GetObject("bt_9.Image"), System.Drawing.Image)
        Me.KeyDigit9.Location = New System.Drawing.Point(881, 1)
        Me.KeyDigit9.Name = "bt_9"
        Me.KeyDigit9.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit9.TabIndex = 264
        Me.KeyDigit9.Tag = "9"
        Me.KeyDigit9.UseVisualStyleBackColor = True
        'Button25
        Me.Button25.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button25.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button25.Location = New System.Drawing.Point(22, 1)
        Me.Button25.Name = "Button25"
        Me.Button25.Size = New System.Drawing.Size(60, 60)
        Me.Button25.TabIndex = 304
        Me.Button25.Tag = "4"
        Me.Button25.Text = "4"
        Me.Button25.UseVisualStyleBackColor = True
        'KeyDigit6
        Me.KeyDigit6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit6.Image = CType(resources.GetObject("bt_6.Image"), System.Drawing.Image)
        Me.KeyDigit6.Location = New System.Drawing.Point(881, 60)
        Me.KeyDigit6.Name = "bt_6"
        Me.KeyDigit6.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit6.TabIndex = 265
        Me.KeyDigit6.Tag = "6"
        Me.KeyDigit6.UseVisualStyleBackColor = True
        'Button26
        Me.Button26.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button26.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button26.Location = New System.Drawing.Point(144, 119)
        Me.Button26.Name = "Button26"
        Me.Button26.Size = New System.Drawing.Size(60, 60)
        Me.Button26.TabIndex = 303
        Me.Button26.Tag = "2"
        Me.Button26.Text = "2"
        Me.Button26.UseVisualStyleBackColor = True
        'KeyDigit5
        Me.KeyDigit5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit5.Image = CType(resources.GetObject("bt_5.Image"), System.Drawing.Image)
        Me.KeyDigit5.Location = New System.Drawing.Point(822, 60)
        Me.KeyDigit5.Name = "bt_5"
        Me.KeyDigit5.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit5.TabIndex = 266
        Me.KeyDigit5.Tag = "5"
        Me.KeyDigit5.UseVisualStyleBackColor = True
        'Button27
        Me.Button27.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button27.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button27.Location = New System.Drawing.Point(85, 119)
        Me.Button27.Name = "Button27"
        Me.Button27.Size = New System.Drawing.Size(60, 60)
        Me.Button27.TabIndex = 302
        Me.Button27.Tag = "3"
        Me.Button27.Text = "3"
        Me.Button27.UseVisualStyleBackColor = True
        'KeyDigit4
        Me.KeyDigit4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit4.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit4.Image = CType(resources.GetObject("bt_4.Image"), System.Drawing.Image)
        Me.KeyDigit4.Location = New System.Drawing.Point(763, 60)
        Me.KeyDigit4.Name = "bt_4"
        Me.KeyDigit4.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit4.TabIndex = 267
        Me.KeyDigit4.Tag = "4"
        Me.KeyDigit4.UseVisualStyleBackColor = True
        'Button28
        Me.Button28.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button28.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button28.Location = New System.Drawing.Point(27, 119)
        Me.Button28.Name = "Button28"
        Me.Button28.Size = New System.Drawing.Size(60, 60)
        Me.Button28.TabIndex = 301
        Me.Button28.Tag = "0"
        Me.Button28.Text = "0"
        Me.Button28.UseVisualStyleBackColor = True
        'KeyDigit1
        Me.KeyDigit1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit1.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit1.Image = CType(resources.GetObject("bt_1.Image"), System.Drawing.Image)
        Me.KeyDigit1.Location = New System.Drawing.Point(763, 119)
        Me.KeyDigit1.Name = "bt_1"
        Me.KeyDigit1.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit1.TabIndex = 268
        Me.KeyDigit1.Tag = "1"
        Me.KeyDigit1.UseVisualStyleBackColor = True
        'KeyDigit2
        Me.KeyDigit2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit2.Image = CType(resources.GetObject("bt_2.Image"), System.Drawing.Image)
        Me.KeyDigit2.Location = New System.Drawing.Point(822, 119)
        Me.KeyDigit2.Name = "bt_2"
        Me.KeyDigit2.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit2.TabIndex = 269
        Me.KeyDigit2.Tag = "2"
        Me.KeyDigit2.UseVisualStyleBackColor = True
        'KeyDigit3
        Me.KeyDigit3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit3.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit3.Image = CType(resources.GetObject("bt_3.Image"), System.Drawing.Image)
        Me.KeyDigit3.Location = New System.Drawing.Point(881, 119)
        Me.KeyDigit3.Name = "bt_3"
        Me.KeyDigit3.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit3.TabIndex = 270
        Me.KeyDigit3.Tag = "3"
        Me.KeyDigit3.UseVisualStyleBackColor = True
        'KeyDigit7
        Me.KeyDigit7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit7.Image = CType(resources.GetObject("bt_7.Image"), System.Drawing.Image)
        Me.KeyDigit7.Location = New System.Drawing.Point(763, 1)
        Me.KeyDigit7.Name = "bt_7"
        Me.KeyDigit7.Size = New System.Drawing.Size(60, 60)
        Me.KeyDigit7.TabIndex = 271
        Me.KeyDigit7.Tag = "7"
        Me.KeyDigit7.UseVisualStyleBackColor = True
        'Button32
        Me.Button32.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button32.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button32.Location = New System.Drawing.Point(140, 1)
        Me.Button32.Name = "Button32"
        Me.Button32.Size = New System.Drawing.Size(60, 60)
        Me.Button32.TabIndex = 297
        Me.Button32.Tag = "9"
        Me.Button32.Text = "9"
        Me.Button32.UseVisualStyleBackColor = True
        'KeyDigit0
        Me.KeyDigit0.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.KeyDigit0.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.KeyDigit0.Image = CType(resources.GetObject("bt_0.Image"), System.Drawing.Image)
        Me.KeyDigit0.Location = New System.Drawing.Point(940, 1)
        Me.KeyDigit0.Name = "bt_0"
        Me.KeyDigit0.Size = New System.Drawing.Size(60, 119)
        Me.KeyDigit0.TabIndex = 272
        Me.KeyDigit0.Tag = "0"
        Me.KeyDigit0.UseVisualStyleBackColor = True
        'Button33
        Me.Button33.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button33.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button33.Location = New System.Drawing.Point(81, 1)
        Me.Button33.Name = "Button33"
        Me.Button33.Size = New System.Drawing.Size(60, 60)
        Me.Button33.TabIndex = 296
        Me.Button33.Tag = "8"
        Me.Button33.Text = "8"
        Me.Button33.UseVisualStyleBackColor = True
        'ButtonClearEntry
        Me.ButtonClearEntry.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ButtonClearEntry.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.ButtonClearEntry.Location = New System.Drawing.Point(940, 119)
        Me.ButtonClearEntry.Name = "bt_ce"
        Me.ButtonClearEntry.Size = New System.Drawing.Size(60, 60)
        Me.ButtonClearEntry.TabIndex = 273
        Me.ButtonClearEntry.Tag = "."
        Me.ButtonClearEntry.Text = "."
        Me.ButtonClearEntry.UseVisualStyleBackColor = True
        'Button11
        Me.Button11.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button11.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button11.Location = New System.Drawing.Point(435, 1)
        Me.Button11.Name = "Button11"
        Me.Button11.Size = New System.Drawing.Size(60, 60)
        Me.Button11.TabIndex = 274
        Me.Button11.Tag = "C"
        Me.Button11.Text = "C"
        Me.Button11.UseVisualStyleBackColor = True
        'Button13
        Me.Button13.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button13.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button13.Location = New System.Drawing.Point(439, 119)
        Me.Button13.Name = "Button13"
        Me.Button13.Size = New System.Drawing.Size(132, 60)
        Me.Button13.TabIndex = 294
        Me.Button13.Tag = "w"
        Me.Button13.Text = "w"
        Me.Button13.UseVisualStyleBackColor = True
        'Button10
        Me.Button10.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button10.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button10.Location = New System.Drawing.Point(494, 1)
        Me.Button10.Name = "Button10"
        Me.Button10.Size = New System.Drawing.Size(60, 60)
        Me.Button10.TabIndex = 275
        Me.Button10.Tag = "D"
        Me.Button10.Text = "D"
        Me.Button10.UseVisualStyleBackColor = True
        'Button14
        Me.Button14.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button14.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button14.Location = New System.Drawing.Point(199, 1)
        Me.Button14.Name = "Button14"
        Me.Button14.Size = New System.Drawing.Size(60, 60)
        Me.Button14.TabIndex = 293
        Me.Button14.Tag = "s"
        Me.Button14.Text = "s"
        Me.Button14.UseVisualStyleBackColor = True
        'Button9
        Me.Button9.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button9.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button9.Location = New System.Drawing.Point(612, 1)
        Me.Button9.Name = "Button9"
        Me.Button9.Size = New System.Drawing.Size(141, 60)
        Me.Button9.TabIndex = 276
        Me.Button9.Tag = "Y"
        Me.Button9.Text = "Y"
        Me.Button9.UseVisualStyleBackColor = True
        'Button15
        Me.Button15.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button15.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button15.Location = New System.Drawing.Point(380, 119)
        Me.Button15.Name = "Button15"
        Me.Button15.Size = New System.Drawing.Size(60, 60)
        Me.Button15.TabIndex = 292
        Me.Button15.Tag = "a"
        Me.Button15.Text = "a"
        Me.Button15.UseVisualStyleBackColor = True
        'Button16
        Me.Button16.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button16.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button16.Location = New System.Drawing.Point(321, 119)
        Me.Button16.Name = "Button16"
        Me.Button16.Size = New System.Drawing.Size(60, 60)
        Me.Button16.TabIndex = 291
        Me.Button16.Tag = "e"
        Me.Button16.Text = "e"
        Me.Button16.UseVisualStyleBackColor = True
        'Button17
        Me.Button17.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button17.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button17.Location = New System.Drawing.Point(262, 119)
        Me.Button17.Name = "Button17"
        Me.Button17.Size = New System.Drawing.Size(60, 60)
        Me.Button17.TabIndex = 290
        Me.Button17.Tag = "d"
        Me.Button17.Text = "d"
        Me.Button17.UseVisualStyleBackColor = True
        'Button5
        Me.Button5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button5.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button5.Location = New System.Drawing.Point(570, 119)
        Me.Button5.Name = "Button5"
        Me.Button5.Size = New System.Drawing.Size(60, 60)
        Me.Button5.TabIndex = 280
        Me.Button5.Tag = "m"
        Me.Button5.Text = "m"
        Me.Button5.UseVisualStyleBackColor = True
        'Button2
        Me.Button2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button2.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button2.Location = New System.Drawing.Point(629, 119)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(60, 60)
        Me.Button2.TabIndex = 281
        Me.Button2.Tag = "n"
        Me.Button2.Text = "n"
        Me.Button2.UseVisualStyleBackColor = True
        'Button21
        Me.Button21.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button21.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button21.Location = New System.Drawing.Point(376, 1)
        Me.Button21.Name = "Button21"
        Me.Button21.Size = New System.Drawing.Size(60, 60)
        Me.Button21.TabIndex = 282
        Me.Button21.Tag = "F"
        Me.Button21.Text = "F"
        Me.Button21.UseVisualStyleBackColor = True
        'Button22
        Me.Button22.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button22.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button22.Location = New System.Drawing.Point(317, 1)
        Me.Button22.Name = "Button22"
        Me.Button22.Size = New System.Drawing.Size(60, 60)
        Me.Button22.TabIndex = 286
        Me.Button22.Tag = "G"
        Me.Button22.Text = "G"
        Me.Button22.UseVisualStyleBackColor = True
        'Button34
        Me.Button34.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button34.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button34.Location = New System.Drawing.Point(688, 60)
        Me.Button34.Name = "Button34"
        Me.Button34.Size = New System.Drawing.Size(65, 119)
        Me.Button34.TabIndex = 283
        Me.Button34.Tag = "p"
        Me.Button34.Text = "p"
        Me.Button34.UseVisualStyleBackColor = True
        'Button35
        Me.Button35.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button35.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button35.Location = New System.Drawing.Point(258, 1)
        Me.Button35.Name = "Button35"
        Me.Button35.Size = New System.Drawing.Size(60, 60)
        Me.Button35.TabIndex = 285
        Me.Button35.Tag = "u"
        Me.Button35.Text = "u"
        Me.Button35.UseVisualStyleBackColor = True
        'Button36
        Me.Button36.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button36.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button36.Location = New System.Drawing.Point(553, 1)
        Me.Button36.Name = "Button36"
        Me.Button36.Size = New System.Drawing.Size(60, 60)
        Me.Button36.TabIndex = 284
        Me.Button36.Tag = "H"
        Me.Button36.Text = "H"
        Me.Button36.UseVisualStyleBackColor = True
        'Button23
        Me.Button23.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button23.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button23.Location = New System.Drawing.Point(216, 60)
        Me.Button23.Name = "Button23"
        Me.Button23.Size = New System.Drawing.Size(60, 60)
        Me.Button23.TabIndex = 306
        Me.Button23.Tag = "r"
        Me.Button23.Text = "r"
        Me.Button23.UseVisualStyleBackColor = True
        'Button29
        Me.Button29.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button29.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button29.Location = New System.Drawing.Point(39, 60)
        Me.Button29.Name = "Button29"
        Me.Button29.Size = New System.Drawing.Size(60, 60)
        Me.Button29.TabIndex = 300
        Me.Button29.Tag = "x"
        Me.Button29.Text = "x"
        Me.Button29.UseVisualStyleBackColor = True
        'Button30
        Me.Button30.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button30.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button30.Location = New System.Drawing.Point(98, 60)
        Me.Button30.Name = "Button30"
        Me.Button30.Size = New System.Drawing.Size(60, 60)
        Me.Button30.TabIndex = 299
        Me.Button30.Tag = "z"
        Me.Button30.Text = "z"
        Me.Button30.UseVisualStyleBackColor = True
        'Button31
        Me.Button31.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button31.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button31.Location = New System.Drawing.Point(157, 60)
        Me.Button31.Name = "Button31"
        Me.Button31.Size = New System.Drawing.Size(60, 60)
        Me.Button31.TabIndex = 298
        Me.Button31.Tag = "."
        Me.Button31.Text = "."
        Me.Button31.UseVisualStyleBackColor = True
        'Button12
        Me.Button12.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button12.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button12.Location = New System.Drawing.Point(452, 60)
        Me.Button12.Name = "Button12"
        Me.Button12.Size = New System.Drawing.Size(60, 60)
        Me.Button12.TabIndex = 295
        Me.Button12.Tag = "q"
        Me.Button12.Text = "q"
        Me.Button12.UseVisualStyleBackColor = True
        'Button8
        Me.Button8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button8.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button8.Location = New System.Drawing.Point(570, 60)
        Me.Button8.Name = "Button8"
        Me.Button8.Size = New System.Drawing.Size(60, 60)
        Me.Button8.TabIndex = 277
        Me.Button8.Tag = "j"
        Me.Button8.Text = "j"
        Me.Button8.UseVisualStyleBackColor = True
        'Button7
        Me.Button7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button7.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button7.Location = New System.Drawing.Point(511, 60)
        Me.Button7.Name = "Button7"
        Me.Button7.Size = New System.Drawing.Size(60, 60)
        Me.Button7.TabIndex = 278
        Me.Button7.Tag = "k"
        Me.Button7.Text = "k"
        Me.Button7.UseVisualStyleBackColor = True
        'Button6
        Me.Button6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button6.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button6.Location = New System.Drawing.Point(629, 60)
        Me.Button6.Name = "Button6"
        Me.Button6.Size = New System.Drawing.Size(60, 60)
        Me.Button6.TabIndex = 279
        Me.Button6.Tag = "l"
        Me.Button6.Text = "l"
        Me.Button6.UseVisualStyleBackColor = True
        'Button18
        Me.Button18.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button18.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button18.Location = New System.Drawing.Point(275, 60)
        Me.Button18.Name = "Button18"
        Me.Button18.Size = New System.Drawing.Size(60, 60)
        Me.Button18.TabIndex = 289
        Me.Button18.Tag = "t"
        Me.Button18.Text = "t"
        Me.Button18.UseVisualStyleBackColor = True
        'Button19
        Me.Button19.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button19.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button19.Location = New System.Drawing.Point(334, 60)
        Me.Button19.Name = "Button19"
        Me.Button19.Size = New System.Drawing.Size(60, 60)
        Me.Button19.TabIndex = 288
        Me.Button19.Tag = "U"
        Me.Button19.Text = "U"
        Me.Button19.UseVisualStyleBackColor = True
        'Button20
        Me.Button20.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button20.Font = New System.Drawing.Font("Microsoft Sans Serif", 15.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Button20.Location = New System.Drawing.Point(393, 60)
        Me.Button20.Name = "Button20"
        Me.Button20.Size = New System.Drawing.Size(60, 60)
        Me.Button20.TabIndex = 287
        Me.Button20.Tag = "V"
        Me.Button20.Text = "V"
        Me.Button20.UseVisualStyleBackColor = True
        'BotonAyuda1
        Me.BotonAyuda1.Location = New System.Drawing.Point(3, 5)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(124, 60)
        Me.BotonAyuda1.TabIndex = 241
        Me.BotonAyuda1.WebAyuda = Nothing
        'frmGenerica
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.PanelFondo)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGenerica"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Gestión genérica"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.Panel1.ResumeLayout(False)
        Me.frFamiliaNueva.ResumeLayout(False)
        CType(Me.grid_productos, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_lista_producto.ResumeLayout(False)
        Me.Panel_lista_producto.PerformLayout()
        Me.SeparacionSuperior.ResumeLayout(False)
        Me.SeparacionSuperior.PerformLayout()
        CType(Me.pic_icono, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_datos_generica.ResumeLayout(False)
        Me.Panel_datos_generica.PerformLayout()
        CType(Me.picimagenfamiliagen, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel_productosincluidos.ResumeLayout(False)
        Me.Panel_productosincluidos.PerformLayout()
        Me.PanelFondo.ResumeLayout(False)
        Me.PanelFondo.PerformLayout()
        Me.SeparacionInferior.ResumeLayout(False)
        Me.Panel_datosfamiliagenerica.ResumeLayout(False)
        Me.PanelTeclado.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
