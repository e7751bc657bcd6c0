' Stand-in for the PanelTactil2017 touch panel library, which can't be had here.
' PanelTactil lays out a list of ObjetoPanel buttons in its rows and columns; ObjetoPanel is one such button with
' its label and picture, raising ClickBoton when pressed. Only the members the program uses are here.
Imports System.Drawing
Imports System.Windows.Forms

Namespace Global.PanelTactil2017

    Public Class PanelTactil
        Inherits Panel

        Public Property ColorActivado As Boolean
        Public Property ColorVisible As Boolean
        Public Property ColorFondoPanel As Color
        Public Property ColorLabelAccionPanel As Color
        Public Property FlechaDerVisible As Boolean
        Public Property FlechaIzqVisible As Boolean
        Public Property MovimientoActivado As Boolean
        Public Property MovimientoVisible As Boolean
        Public Property NumColumnasPanelInterno As Integer = 1
        Public Property NumFilasPanelInterno As Integer = 1

        ''' <summary>Shows the objects in rows and columns, row by row; the panel scrolls when they do not fit.</summary>
        Public Sub MostrarLista(lista As List(Of Object))
            Controls.Clear()
            AutoScroll = True
            BackColor = ColorFondoPanel
            Dim columnas As Integer = Math.Max(1, NumColumnasPanelInterno)
            Dim ancho As Integer = ClientSize.Width \ columnas
            Dim alto As Integer = ClientSize.Height \ Math.Max(1, NumFilasPanelInterno)
            For i As Integer = 0 To lista.Count - 1
                Dim objeto As ObjetoPanel = CType(lista(i), ObjetoPanel)
                objeto.Bounds = New Rectangle((i Mod columnas) * ancho, (i \ columnas) * alto, ancho, alto)
                Controls.Add(objeto)
            Next
        End Sub
    End Class

    Public Class ObjetoPanel
        Inherits Control

        Public Event ClickBoton(sender As Object, contenedor As ObjetoPanel)

        Private ReadOnly _boton As New Button With {.Dock = DockStyle.Fill, .FlatStyle = FlatStyle.Flat}
        Private ReadOnly _label As New Label With {.Dock = DockStyle.Bottom, .Height = 18}
        Private ReadOnly _imagen As New PictureBox With {.Dock = DockStyle.Fill, .Visible = False}

        Public Property Valor As Object

        Public Sub New()
            Controls.Add(_imagen)
            Controls.Add(_boton)
            Controls.Add(_label)
            AddHandler _boton.Click, Sub() RaiseEvent ClickBoton(Me, Me)
            AddHandler _imagen.Click, Sub() RaiseEvent ClickBoton(Me, Me)
        End Sub

        Public Property TextoBoton As String
            Get
                Return _boton.Text
            End Get
            Set(value As String)
                _boton.Text = value
            End Set
        End Property

        Public Property TextoLabel As String
            Get
                Return _label.Text
            End Get
            Set(value As String)
                _label.Text = value
            End Set
        End Property

        Public Property AlineacionTextoLabel As ContentAlignment
            Get
                Return _label.TextAlign
            End Get
            Set(value As ContentAlignment)
                _label.TextAlign = value
            End Set
        End Property

        Public Property FuenteLabel As Font
            Get
                Return _label.Font
            End Get
            Set(value As Font)
                _label.Font = value
            End Set
        End Property

        Public Property FuenteTextoBoton As Font
            Get
                Return _boton.Font
            End Get
            Set(value As Font)
                _boton.Font = value
            End Set
        End Property

        Public Property ColorBoton As Color
            Get
                Return _boton.BackColor
            End Get
            Set(value As Color)
                _boton.BackColor = value
            End Set
        End Property

        Public Property ColorLetraBoton As Color
            Get
                Return _boton.ForeColor
            End Get
            Set(value As Color)
                _boton.ForeColor = value
            End Set
        End Property

        Public Property ColorMarcoBoton As Color
            Get
                Return _boton.FlatAppearance.BorderColor
            End Get
            Set(value As Color)
                _boton.FlatAppearance.BorderColor = value
            End Set
        End Property

        Public Property ImagenPictureBox As Image
            Get
                Return _imagen.Image
            End Get
            Set(value As Image)
                _imagen.Image = value
            End Set
        End Property

        Public Property ModoTamañoImagenPictureBox As PictureBoxSizeMode
            Get
                Return _imagen.SizeMode
            End Get
            Set(value As PictureBoxSizeMode)
                _imagen.SizeMode = value
            End Set
        End Property

        ''' <summary>With an image the picture takes the button's place.</summary>
        Public Property MostrarImagen As Boolean
            Get
                Return _imagen.Visible
            End Get
            Set(value As Boolean)
                _imagen.Visible = value
                _boton.Visible = Not value
            End Set
        End Property
    End Class
End Namespace
