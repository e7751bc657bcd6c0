' Sets up a menu form over an OleDb database. Each constructor gathers a connection and disk and
' processor strings, builds the resizer and colorizer from them, prepares a report connection
' under the startup folder, derives an upper-case database name and then calls lanzarPrincipal.
' lanzarPrincipal builds the controls, colors and sizes them, may translate them, copies the theme
' colors into public fields and picks Label2's text by matching the database name. The shared
' Instance property hands out one form, creating it on first request. The resize handlers keep the
' pre-drag size so the resizer can scale controls from the old size to the new one.
Imports UtilidadesNet
Imports App

Partial Public Class frmMenuFast
    Inherits Form

    ''' <summary>
    ''' Main connection. obtenerNombreBD reads its DataSource and ConnectionString, so it must be
    ''' assigned before that call in both constructors.
    ''' </summary>
    Dim _dbConnection As System.Data.OleDb.OleDbConnection
    ''' <summary>
    ''' Built by AbroConexionInformes but not opened in this class.
    ''' </summary>
    Dim _reportConnection As System.Data.OleDb.OleDbConnection

    Dim _resizer As UtilidadesNet.RedimensionarNet
    Dim _colorizer As UtilidadesNet.ColorearNet
    Dim _disco As String
    Dim _procesador As String
    ''' <summary>
    ''' Width the resizer treats as the starting size. lanzarPrincipal fills it from the resizer,
    ''' and each resize cycle overwrites it with the current width.
    ''' </summary>
    Dim _originalWidth As Double
    Dim _originalHeight As Double
    Dim _idiomaTrad As String
    Dim _diskProcessorKey As String
    Dim _databaseName As String
    Dim _translator As UtilidadesNet.IdiomasNet
    Dim _cachedTextColor As Color
    ''' <summary>
    ''' The public color fields are filled at the end of lanzarPrincipal. color_padre receives the
    ''' same colorizer value as color_hijo.
    ''' </summary>
    Public color_padre As Color
    Public color_resalto As Color
    Public color_boton As Color
    Public color_marcoboton As Color
    Public color_hijo As Color
    Public color_letra As Color
    Public color_cajatexto As Color
    Public color_foco As Color
    Public color_nieto As Color
    Public color_linea As Color
    ''' <summary>
    ''' Copied from the _ConPrecio argument. It only switches Label2 to the alternate texts in
    ''' lanzarPrincipal.
    ''' </summary>
    Dim _baseMenuFlag As Boolean = False
    Private Shared _instance As frmMenuFast

    Private _components As System.ComponentModel.IContainer
    Dim _conexion As ConexionNet
    Dim _statusText As String = ""
    Dim _codigoFamilia As Long = -1
    Dim _mostrarCaja As Integer = 3
    Dim _decimales As Integer = 2
    Dim _modoEdicion As String = LocalizedStrings.ObtenerSimbolo(5112)
    Dim _nombreImagen As String = ""
    Dim _rutaImagen As String = ""
    Dim _checks As New ComprobacionesNet
    Dim _bindingSource As New BindingSource

    Friend WithEvents Label16 As Label

    ''' <summary>
    ''' Order matters here: _disco and _procesador are set before the colorizer and resizer receive
    ''' them, and lanzarPrincipal comes last because it needs both, plus _idiomaTrad and
    ''' _databaseName.
    ''' </summary>
    Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String, Optional ByVal _ConPrecio As Boolean = False)
        _dbConnection = conexion
        _conexion = New ConexionNet(_dbConnection)
        _disco = disco
        _procesador = proc
        _baseMenuFlag = _ConPrecio
        _colorizer = New ColorearNet(_dbConnection, _disco, _procesador, Reflection.Assembly.GetExecutingAssembly().GetName().Name & LocalizedStrings.ObtenerSimbolo(4614) & Me.GetType().ToString())
        _resizer = New RedimensionarNet(_dbConnection, _disco, _procesador)
        _idiomaTrad = idiomaTrad
        _diskProcessorKey = _disco & _procesador

        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        lanzarPrincipal()

    End Sub

    ''' <summary>
    ''' This constructor leaves _idiomaTrad unassigned and _baseMenuFlag False, so only the default
    ''' Label2 texts can be chosen.
    ''' </summary>
    Sub New()
        ' This fills _disco and _procesador by reference before the resizer and colorizer
        ' receive them. If the query returns no row, both stay empty.
        ObtenerDisco_Procesador(_disco, _procesador)
        ' _dbConnection is taken from the freshly opened ConexionNet, so the resizer and colorizer
        ' below share that connection.
        _conexion = ConexionNet.AbrirConexion()
        _dbConnection = _conexion._conexion
        _resizer = New RedimensionarNet(_dbConnection, _disco, _procesador)
        _colorizer = New ColorearNet(_dbConnection, _disco, _procesador, Reflection.Assembly.GetExecutingAssembly().GetName().Name & LocalizedStrings.ObtenerSimbolo(4614) & Me.GetType().ToString())
        _diskProcessorKey = _disco & _procesador
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        lanzarPrincipal()
    End Sub

    'Es el único sitio donde debe haber fuera de aquí "New FAC2_Tactil.frmMenuFast"
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String, Optional ByVal _ConPrecio As Boolean = False) As frmMenuFast
        Get
            ' Only the first call uses its arguments. For example, a second call with a different
            ' connection returns the existing form and just activates it.
            If _instance Is Nothing Then
                _instance = New frmMenuFast(conexion, disco, proc, idiomaTrad, _ConPrecio)
            Else
                _instance.Activate()
            End If
            Return _instance
        End Get
    End Property

    ''' <summary>
    ''' InitializeComponent must run first, because the colorizer, resizer and translator all work
    ''' on the controls it creates.
    ''' </summary>
    Public Sub lanzarPrincipal()
        InitializeComponent()

        _colorizer.ColorearFormulario(Me)
        _resizer.ObtenerDimensiones(_originalWidth, _originalHeight)
        ' The arguments are passed in the same order as in ApplyResizeEnd: the current designer
        ' size first and the stored dimensions second.
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _originalWidth, _originalHeight, True) 'redimensiono el form y los controles
        'Hasta aquí el redimensionado
        _originalWidth = Me.Width
        _originalHeight = Me.Height
        TranslateFormIfNeeded()

        _cachedTextColor = _colorizer.Obtenercolorletra
        color_padre = _colorizer.ObtenercolorHijo
        color_resalto = _colorizer.ObtenerColor_Resalto
        color_boton = _colorizer.ObtenercolorFondoBoton
        color_marcoboton = _colorizer.ObtenerColor_MarcoBoton
        color_hijo = _colorizer.ObtenercolorHijo
        color_letra = _colorizer.Obtenercolorletra
        color_cajatexto = _colorizer.ObtenercolorTextBox
        color_foco = _colorizer.ObtenerColor_Foco
        color_nieto = _colorizer.ObtenercolorNieto
        color_linea = _colorizer.ObtenerColor_Barras

        ' The first match hides Label16 and returns, so the second check runs only when the first
        ' fails. If neither matches, Label2 keeps its designer text. With _baseMenuFlag True, the
        ' alternate text overwrites the one set just above.
        If _databaseName.Contains(LocalizedStrings.ObtenerSimbolo(16659)) Then
            Label2.Text = LocalizedStrings.ObtenerSimbolo(16676)
            If _baseMenuFlag Then Label2.Text = LocalizedStrings.ObtenerSimbolo(16723)
            Me.Label16.Visible = False
            Exit Sub
        End If

        If _databaseName.Contains(LocalizedStrings.ObtenerSimbolo(16792)) Then
            Label2.Text = LocalizedStrings.ObtenerSimbolo(16803)
            If _baseMenuFlag Then Label2.Text = LocalizedStrings.ObtenerSimbolo(16850)
        End If

    End Sub

    Private Sub TranslateFormIfNeeded()
        ' The translator is created only when the language differs from this symbol, so
        ' _translator can remain Nothing.
        If _idiomaTrad <> LocalizedStrings.ObtenerSimbolo(513) Then
            _translator = New UtilidadesNet.IdiomasNet
            _translator.TraducirFormulario(_dbConnection, Me)
        End If
    End Sub
    Public Sub AbroConexionInformes()
        ' Built from the same prefix, startup path and suffix as in ObtenerDisco_Procesador, so
        ' both point at the same file.
        Dim strConnection = LocalizedStrings.ObtenerSimbolo(534) & Application.StartupPath & LocalizedStrings.ObtenerSimbolo(627)

        _reportConnection = New OleDb.OleDbConnection(strConnection)
    End Sub

    Private Sub ChooseDatabaseFile()
        Dim openFD As New OpenFileDialog()
        openFD.Title = LocalizedStrings.ObtenerSimbolo(658)
        openFD.InitialDirectory = LocalizedStrings.ObtenerSimbolo(735)
        openFD.Filter = LocalizedStrings.ObtenerSimbolo(776)
        ' FilterIndex is 1-based, so this preselects the second entry of the filter string.
        openFD.FilterIndex = 2
        openFD.RestoreDirectory = True

        Dim resultadoDialogo As DialogResult = openFD.ShowDialog

        If resultadoDialogo = Windows.Forms.DialogResult.OK Then
            Try
                Dim fichero As String = openFD.FileName 'pregunta dialogresult
                If fichero.Length > 0 Then
                    ' Replaces _dbConnection only. An exception from Open is caught by the inner
                    ' handler and leaves the new connection unopened. The outer handler shows any
                    ' other error.
                    Dim strConnection = LocalizedStrings.ObtenerSimbolo(534) & fichero
                    'Creo com para realizar consultas
                    _dbConnection = New OleDb.OleDbConnection(strConnection)
                    'Abro la conexión
                    Try
                        _dbConnection.Open()
                    Catch ex As Exception

                    End Try

                End If
            Catch ex As Exception
                MessageBox.Show(LocalizedStrings.ObtenerSimbolo(837) & ex.Message)
            End Try
        Else
            Exit Sub
        End If
    End Sub

    Public Function obtenerNombreBD() As String
        Dim nombreBD As String = ""
        ' Keeps the file-name part before the first separator symbol, or the whole name if the
        ' separator is absent. A connection string containing either of the two symbols uses the
        ' Database property instead.
        nombreBD = Split(System.IO.Path.GetFileName(_dbConnection.DataSource), LocalizedStrings.ObtenerSimbolo(944))(0)
        If LCase(_dbConnection.ConnectionString).Contains(LocalizedStrings.ObtenerSimbolo(947)) Or LCase(_dbConnection.ConnectionString).Contains(LocalizedStrings.ObtenerSimbolo(956)) Then

            nombreBD = _dbConnection.Database


        End If
        ' Upper-cased, so the Contains tests in lanzarPrincipal must use upper-case symbols to
        ' match.
        Return UCase(nombreBD)

    End Function

    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim strConnection As String = LocalizedStrings.ObtenerSimbolo(534) & Application.StartupPath & LocalizedStrings.ObtenerSimbolo(627)

        Dim conP As New OleDb.OleDbConnection(strConnection)
        conP.Open()
        Dim con As New ConexionNet(conP)
        ' Only the first row is read. CStr on a DBNull column would throw InvalidCastException.
        Dim dr As DataTableReader = con.ConsultaBD_DataTableReader(LocalizedStrings.ObtenerSimbolo(969))
        If dr.Read Then
            disco = CStr(dr.Item(LocalizedStrings.ObtenerSimbolo(1030)))
            procesador = CStr(dr.Item(LocalizedStrings.ObtenerSimbolo(1041)))
        End If
        conP.Close()
    End Sub


    ''' <summary>
    ''' Stores the size the form had when the drag started.
    ''' </summary>
    Private Sub RememberSizeOnResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin
        _originalWidth = Me.Width
        _originalHeight = Me.Height
    End Sub
    ''' <summary>
    ''' For example, a drag from 800x600 to 1000x750 snaps the form back to 800x600. CambiarTamaño
    ''' then scales from 800,600 to 1000,750, and the resulting size becomes the next baseline.
    ''' </summary>
    Private Sub ApplyResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Dim AncActualF As Double = Me.Width
        Dim AltActualF As Double = Me.Height

        ' Restoring the old size makes the form match the first size pair given to CambiarTamaño.
        Me.Width = CInt(_originalWidth)
        Me.Height = CInt(_originalHeight)

        _resizer.CambiarTamaño(Me, _originalWidth, _originalHeight, AncActualF, AltActualF, True) 'aquí redimensiono 
        _originalWidth = Me.Width
        _originalHeight = Me.Height
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer container is released only on explicit disposal. The Finally block runs
            ' the base Dispose even if that throws.
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
