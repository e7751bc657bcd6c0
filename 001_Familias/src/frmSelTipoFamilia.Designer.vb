<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSelTipoFamilia
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer

    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSelTipoFamilia))
        Me.panel_alta = New System.Windows.Forms.Panel()
        Me.cmdMenuComboPrecio = New System.Windows.Forms.Button()
        Me.LineaHorizontal1 = New LineaHorizontal.LineaHorizontal()
        Me.cmdMenuCombo = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cmd_salir = New System.Windows.Forms.Button()
        Me.cmdMenu = New System.Windows.Forms.Button()
        Me.cmdGenerica = New System.Windows.Forms.Button()
        Me.SeparacionSuperior = New System.Windows.Forms.Panel()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.pic_icono = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.lb_proveedores = New System.Windows.Forms.Label()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.tmrIdiomas = New System.Windows.Forms.Timer(Me.components)
        Me.BotonAyuda1 = New BotonAyuda.BotonAyuda()
        Me.panel_alta.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SeparacionSuperior.SuspendLayout()
        CType(Me.pic_icono, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'panel_alta
        '
        Me.panel_alta.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.panel_alta.Controls.Add(Me.cmdMenuComboPrecio)
        Me.panel_alta.Controls.Add(Me.LineaHorizontal1)
        Me.panel_alta.Controls.Add(Me.cmdMenuCombo)
        Me.panel_alta.Controls.Add(Me.Panel1)
        Me.panel_alta.Controls.Add(Me.cmdMenu)
        Me.panel_alta.Controls.Add(Me.cmdGenerica)
        Me.panel_alta.Controls.Add(Me.SeparacionSuperior)
        Me.panel_alta.Controls.Add(Me.Label19)
        Me.panel_alta.Font = New System.Drawing.Font("Verdana", 15.75!, System.Drawing.FontStyle.Bold)
        Me.panel_alta.Location = New System.Drawing.Point(0, 0)
        Me.panel_alta.Name = "panel_alta"
        Me.panel_alta.Size = New System.Drawing.Size(1024, 768)
        Me.panel_alta.TabIndex = 252
        '
        'cmdMenuComboPrecio
        '
        Me.cmdMenuComboPrecio.BackColor = System.Drawing.Color.White
        Me.cmdMenuComboPrecio.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMenuComboPrecio.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmdMenuComboPrecio.Image = CType(resources.GetObject("cmdMenuComboPrecio.Image"), System.Drawing.Image)
        Me.cmdMenuComboPrecio.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMenuComboPrecio.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdMenuComboPrecio.Location = New System.Drawing.Point(320, 494)
        Me.cmdMenuComboPrecio.Name = "cmdMenuComboPrecio"
        Me.cmdMenuComboPrecio.Size = New System.Drawing.Size(371, 60)
        Me.cmdMenuComboPrecio.TabIndex = 246
        Me.cmdMenuComboPrecio.Text = "Productos combo con precio total"
        Me.cmdMenuComboPrecio.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMenuComboPrecio.UseVisualStyleBackColor = False
        '
        'LineaHorizontal1
        '
        Me.LineaHorizontal1.BackColor = System.Drawing.Color.Transparent
        Me.LineaHorizontal1.ColorLinea = System.Drawing.Color.WhiteSmoke
        Me.LineaHorizontal1.Location = New System.Drawing.Point(0, 71)
        Me.LineaHorizontal1.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.LineaHorizontal1.Name = "LineaHorizontal1"
        Me.LineaHorizontal1.Size = New System.Drawing.Size(1024, 1)
        Me.LineaHorizontal1.TabIndex = 245
        '
        'cmdMenuCombo
        '
        Me.cmdMenuCombo.BackColor = System.Drawing.Color.White
        Me.cmdMenuCombo.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMenuCombo.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmdMenuCombo.Image = CType(resources.GetObject("cmdMenuCombo.Image"), System.Drawing.Image)
        Me.cmdMenuCombo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMenuCombo.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdMenuCombo.Location = New System.Drawing.Point(320, 419)
        Me.cmdMenuCombo.Name = "cmdMenuCombo"
        Me.cmdMenuCombo.Size = New System.Drawing.Size(371, 60)
        Me.cmdMenuCombo.TabIndex = 244
        Me.cmdMenuCombo.Text = "Productos combo"
        Me.cmdMenuCombo.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMenuCombo.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.Transparent
        Me.Panel1.Controls.Add(Me.BotonAyuda1)
        Me.Panel1.Controls.Add(Me.Label1)
        Me.Panel1.Controls.Add(Me.cmd_salir)
        Me.Panel1.Location = New System.Drawing.Point(-7, 641)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1024, 112)
        Me.Panel1.TabIndex = 243
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(832, 161)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(163, 13)
        Me.Label1.TabIndex = 25
        Me.Label1.Text = "Ayuda y colaboración"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cmd_salir
        '
        Me.cmd_salir.Cursor = System.Windows.Forms.Cursors.Hand
        Me.cmd_salir.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmd_salir.Font = New System.Drawing.Font("Verdana", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.cmd_salir.ForeColor = System.Drawing.Color.Black
        Me.cmd_salir.Image = CType(resources.GetObject("cmd_salir.Image"), System.Drawing.Image)
        Me.cmd_salir.Location = New System.Drawing.Point(133, 7)
        Me.cmd_salir.Margin = New System.Windows.Forms.Padding(0)
        Me.cmd_salir.Name = "cmd_salir"
        Me.cmd_salir.Size = New System.Drawing.Size(831, 72)
        Me.cmd_salir.TabIndex = 236
        Me.cmd_salir.Tag = ""
        Me.cmd_salir.Text = "SALIR"
        Me.cmd_salir.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmd_salir.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
        Me.cmd_salir.UseVisualStyleBackColor = True
        '
        'cmdMenu
        '
        Me.cmdMenu.BackColor = System.Drawing.Color.White
        Me.cmdMenu.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdMenu.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmdMenu.Image = CType(resources.GetObject("cmdMenu.Image"), System.Drawing.Image)
        Me.cmdMenu.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdMenu.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdMenu.Location = New System.Drawing.Point(320, 344)
        Me.cmdMenu.Name = "cmdMenu"
        Me.cmdMenu.Size = New System.Drawing.Size(371, 60)
        Me.cmdMenu.TabIndex = 24
        Me.cmdMenu.Text = "Menus"
        Me.cmdMenu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdMenu.UseVisualStyleBackColor = False
        '
        'cmdGenerica
        '
        Me.cmdGenerica.BackColor = System.Drawing.Color.White
        Me.cmdGenerica.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.cmdGenerica.Font = New System.Drawing.Font("Verdana", 9.75!)
        Me.cmdGenerica.Image = CType(resources.GetObject("cmdGenerica.Image"), System.Drawing.Image)
        Me.cmdGenerica.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdGenerica.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.cmdGenerica.Location = New System.Drawing.Point(320, 272)
        Me.cmdGenerica.Name = "cmdGenerica"
        Me.cmdGenerica.Size = New System.Drawing.Size(371, 60)
        Me.cmdGenerica.TabIndex = 23
        Me.cmdGenerica.Text = "Genérica"
        Me.cmdGenerica.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdGenerica.UseVisualStyleBackColor = False
        '
        'SeparacionSuperior
        '
        Me.SeparacionSuperior.BackColor = System.Drawing.Color.Transparent
        Me.SeparacionSuperior.Controls.Add(Me.Label2)
        Me.SeparacionSuperior.Controls.Add(Me.pic_icono)
        Me.SeparacionSuperior.Controls.Add(Me.Label10)
        Me.SeparacionSuperior.Controls.Add(Me.lb_proveedores)
        Me.SeparacionSuperior.Controls.Add(Me.PictureBox1)
        Me.SeparacionSuperior.Controls.Add(Me.Label3)
        Me.SeparacionSuperior.Location = New System.Drawing.Point(3, 3)
        Me.SeparacionSuperior.Name = "SeparacionSuperior"
        Me.SeparacionSuperior.Size = New System.Drawing.Size(1024, 70)
        Me.SeparacionSuperior.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Font = New System.Drawing.Font("Verdana", 18.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Location = New System.Drawing.Point(47, 29)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(244, 29)
        Me.Label2.TabIndex = 91
        Me.Label2.Tag = ""
        Me.Label2.Text = "Tipos de familias"
        '
        'pic_icono
        '
        Me.pic_icono.Image = CType(resources.GetObject("pic_icono.Image"), System.Drawing.Image)
        Me.pic_icono.Location = New System.Drawing.Point(1, 14)
        Me.pic_icono.Name = "pic_icono"
        Me.pic_icono.Size = New System.Drawing.Size(50, 51)
        Me.pic_icono.TabIndex = 247
        Me.pic_icono.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(743, 79)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(249, 13)
        Me.Label10.TabIndex = 246
        Me.Label10.Text = "Selecciona el tipo de familias que desees"
        '
        'lb_proveedores
        '
        Me.lb_proveedores.AutoSize = True
        Me.lb_proveedores.Font = New System.Drawing.Font("Verdana", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lb_proveedores.ForeColor = System.Drawing.Color.Black
        Me.lb_proveedores.Location = New System.Drawing.Point(535, 70)
        Me.lb_proveedores.Name = "lb_proveedores"
        Me.lb_proveedores.Size = New System.Drawing.Size(128, 18)
        Me.lb_proveedores.TabIndex = 196
        Me.lb_proveedores.Text = "! No hay registros !"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.PictureBox1.Location = New System.Drawing.Point(977, 5)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(24, 18)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PictureBox1.TabIndex = 20
        Me.PictureBox1.TabStop = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Verdana", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.Color.DimGray
        Me.Label3.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.Label3.Location = New System.Drawing.Point(239, -67)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(435, 13)
        Me.Label3.TabIndex = 55
        Me.Label3.Text = "Empresa Ejemplo,S.L. -  Nombre de Usuario"
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Verdana", 21.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label19.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label19.Location = New System.Drawing.Point(3, 95)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(1004, 35)
        Me.Label19.TabIndex = 0
        Me.Label19.Text = "Filtro para familias"
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'tmrIdiomas
        '
        Me.tmrIdiomas.Interval = 5000
        '
        'BotonAyuda1
        '
        Me.BotonAyuda1.Location = New System.Drawing.Point(10, 7)
        Me.BotonAyuda1.Margin = New System.Windows.Forms.Padding(8, 6, 8, 6)
        Me.BotonAyuda1.Name = "BotonAyuda1"
        Me.BotonAyuda1.Size = New System.Drawing.Size(123, 72)
        Me.BotonAyuda1.TabIndex = 237
        Me.BotonAyuda1.WebAyuda = ""
        '
        'frmSelTipoFamilia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.panel_alta)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmSelTipoFamilia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "Selecionar tipo de familia"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.panel_alta.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.SeparacionSuperior.ResumeLayout(False)
        Me.SeparacionSuperior.PerformLayout()
        CType(Me.pic_icono, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PictureBox1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents panel_alta As System.Windows.Forms.Panel
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents cmdMenu As System.Windows.Forms.Button
    Friend WithEvents cmdGenerica As System.Windows.Forms.Button
    Friend WithEvents SeparacionSuperior As System.Windows.Forms.Panel
    Friend WithEvents pic_icono As System.Windows.Forms.PictureBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents lb_proveedores As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmd_salir As System.Windows.Forms.Button
    Friend WithEvents tmrIdiomas As System.Windows.Forms.Timer
    Friend WithEvents cmdMenuCombo As System.Windows.Forms.Button
    Friend WithEvents LineaHorizontal1 As LineaHorizontal.LineaHorizontal
    Friend WithEvents cmdMenuComboPrecio As System.Windows.Forms.Button
    Friend WithEvents BotonAyuda1 As BotonAyuda.BotonAyuda
End Class
