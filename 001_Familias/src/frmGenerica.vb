' A window that runs with one shared instance. It takes its OleDb connection from the caller, or
' opens one itself after reading disk and processor names from a database under the startup
' folder. Each constructor sets the connection and the disk and processor names first, because the
' colour, resize and query helpers are built from them. Each constructor then ends in
' lanzarPrincipal, which builds the controls and applies colours, saved size and translation. The
' ResizeBegin and ResizeEnd handlers share _savedWidth and _savedHeight to rescale the form after
' each drag.
Imports System.Data.OleDb
Imports UtilidadesNet
Imports System.Reflection
Imports System.IO
Imports App

Partial Public Class frmGenerica
    Inherits Form

    ''' <summary>
    ''' Used by every helper and by obtenerNombreBD; ChooseDatabaseFile can replace it with a
    ''' connection to another file.
    ''' </summary>
    Private _dataConnection As OleDbConnection
    ''' <summary>
    ''' Only built by AbroConexionInformes from the startup path; this class never opens it.
    ''' </summary>
    Private _reportConnection As OleDbConnection
    Private _formResizer As RedimensionarNet
    Private _colorizer As ColorearNet
    Private _diskName As String
    Private _processorName As String

    ''' <summary>
    ''' Baseline size: set in lanzarPrincipal and at ResizeBegin, read as the "before" size in
    ''' ApplySavedSize.
    ''' </summary>
    Private _savedWidth As Double
    Private _savedHeight As Double
    Private _idiomaTrad As String
    ''' <summary>
    ''' Plain concatenation of the two names, with no separator between them.
    ''' </summary>
    Private _diskProcessorKey As String

    Private _databaseName As String

    Private _translator As IdiomasNet

    Private _textColor As Color

    ''' <summary>
    ''' Copied from _colorizer at the end of lanzarPrincipal; color_padre and color_hijo both
    ''' receive the child colour.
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
    ''' Cache behind the Instance property; it is set only there, on the first call.
    ''' </summary>
    Private Shared _currentInstance As frmGenerica

    Private _components As System.ComponentModel.IContainer

    Private _connectionHelper As ConexionNet

    Dim _pendingText As String = ""
    Dim _codFamilia As Long = -1
    Dim _mostrarCaja As Integer = 3
    Dim _secondaryLevel As Integer = 2

    ''' <summary>
    ''' Field initializers run before the constructor body, so this text lookup happens before any
    ''' connection is assigned.
    ''' </summary>
    Dim _editMode As String = LocalizedStrings.ObtenerTexto(5112)

    Dim _nombreImagen As String = ""
    Dim _rutaImagen As String = ""

    Dim _firstFlag As Integer = 1
    Dim _secondFlag As Integer = 1
    Dim _thirdFlag As Integer = 1
    Private _bindingSource As New BindingSource


    ''' <summary>
    ''' Order matters: obtenerNombreBD reads _dataConnection, and lanzarPrincipal uses _colorizer
    ''' and _formResizer, so both must come after those assignments.
    ''' </summary>
    Sub New(conexion As OleDbConnection, disco As String, proc As String, idiomaTrad As String)

        _dataConnection = conexion
        'declaro un nuevo objeto conexión para poderla usar con la BD.
        'iniciar la variable global conexion con la que pasamos por parámetro
        'SIEMPRE ANTES DE INICIAR CUALQUIER OBJETO DE EXISTENCIA.
        _connectionHelper = New ConexionNet(_dataConnection)
        _diskName = disco 'disco
        _processorName = proc 'procesador
        ' The colour helper is identified by the assembly name, a localized separator and the
        ' form's full type name.
        _colorizer = New ColorearNet(_dataConnection, _diskName, _processorName, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & LocalizedStrings.ObtenerTexto(4614) & Me.GetType.ToString)
        _formResizer = New RedimensionarNet(_dataConnection, _diskName, _processorName)
        _idiomaTrad = idiomaTrad
        _diskProcessorKey = _diskName & _processorName
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        lanzarPrincipal()
    End Sub

    ''' <summary>
    ''' Disk and processor names are read first because the resizer and colorizer are built from
    ''' them; this overload never sets _idiomaTrad.
    ''' </summary>
    Sub New()

        ObtenerDisco_Procesador(_diskName, _processorName)
        _connectionHelper = ConexionNet.AbrirConexion()
        _dataConnection = _connectionHelper._conexion
        'declaro un nuevo objeto conexión para poderla usar con la BD.
        'iniciar la variable global conexion con la que pasamos por parámetro
        'SIEMPRE ANTES DE INICIAR CUALQUIER OBJETO DE EXISTENCIA.

        _formResizer = New RedimensionarNet(_dataConnection, _diskName, _processorName)
        _colorizer = New ColorearNet(_dataConnection, _diskName, _processorName, System.Reflection.Assembly.GetExecutingAssembly.GetName.Name & LocalizedStrings.ObtenerTexto(4614) & Me.GetType.ToString)

        _diskProcessorKey = _diskName & _processorName
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        lanzarPrincipal()
    End Sub


    ''' <summary>
    ''' Only the first call uses its arguments to build the form; later calls ignore them and just
    ''' activate the existing instance.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDbConnection,
                                                 ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String) As frmGenerica
        Get
            If _currentInstance Is Nothing Then
                _currentInstance = New frmGenerica(conexion, disco, proc, idiomaTrad)
            Else
                _currentInstance.Activate()
            End If

            Return _currentInstance
        End Get
    End Property

    ''' <summary>
    ''' InitializeComponent must run first so the controls exist before they are coloured, resized
    ''' and translated.
    ''' </summary>
    Sub lanzarPrincipal()
        InitializeComponent()
        _colorizer.ColorearFormulario(Me)
        ' The stored dimensions are passed to CambiarTamaño as the target, with the designer size
        ' as the source.
        _formResizer.ObtenerDimensiones(_savedWidth, _savedHeight)
        _formResizer.CambiarTamaño(Me, Me.Width, Me.Height, _savedWidth, _savedHeight, True)
        ' The size actually reached becomes the baseline for the next user resize.
        _savedWidth = Me.Width
        _savedHeight = Me.Height
        TranslateForm()

        _textColor = _colorizer.Obtenercolorletra
        color_padre = _colorizer.ObtenercolorHijo 'me creo una variable de color que me val para 
        'para todas ya que es el permanente en todas 
        color_resalto = _colorizer.ObtenerColor_Resalto
        color_boton = _colorizer.ObtenercolorFondoBoton
        color_marcoboton = _colorizer.ObtenerColor_MarcoBoton
        color_hijo = _colorizer.ObtenercolorHijo
        color_letra = _colorizer.Obtenercolorletra
        color_cajatexto = _colorizer.ObtenercolorTextBox
        color_foco = _colorizer.ObtenerColor_Foco
        color_nieto = _colorizer.ObtenercolorNieto
        color_linea = _colorizer.ObtenerColor_Barras
    End Sub


    Private Sub TranslateForm()
        'realizar el hobby de la carga de idiomas
        If _idiomaTrad <> LocalizedStrings.ObtenerTexto(513) Then
            _translator = New IdiomasNet
            _translator.TraducirFormulario(_dataConnection, Me)

        End If
    End Sub


    Sub AbroConexionInformes()
        'conexion del proyecto para acceder al numerador de Facturas
        Dim cadenaConexion As String = LocalizedStrings.ObtenerTexto(534) & Application.StartupPath() & LocalizedStrings.ObtenerTexto(627)
        ' The connection object is only created here; it is not opened.
        _reportConnection = New OleDb.OleDbConnection(cadenaConexion)

    End Sub

    Private Sub ChooseDatabaseFile()
        'abrimos un dialogo de conexion para la selección de la fuente de datos para emitir los informes

        Dim openFileDialog As New OpenFileDialog()
        openFileDialog.Title = LocalizedStrings.ObtenerTexto(658)
        openFileDialog.InitialDirectory = LocalizedStrings.ObtenerTexto(735)
        openFileDialog.Filter = LocalizedStrings.ObtenerTexto(776)
        ' Selects the second pattern in the filter string.
        openFileDialog.FilterIndex = 2
        openFileDialog.RestoreDirectory = True

        ' On Cancel the current connection is kept unchanged.
        If (openFileDialog.ShowDialog() = DialogResult.OK) Then
            Try
                Dim archivo As String = openFileDialog.FileName()

                If archivo.Length > 0 Then

                    Dim cadenaConexion As String = LocalizedStrings.ObtenerTexto(534) & archivo
                    _dataConnection = New OleDb.OleDbConnection(cadenaConexion)
                    ' A failed Open is ignored, so _dataConnection may stay closed; other errors
                    ' are shown in a message.
                    Try
                        _dataConnection.Open()
                    Catch ex As Exception

                    End Try


                End If
            Catch Ex As Exception
                MessageBox.Show(LocalizedStrings.ObtenerTexto(837) & Ex.Message)
            End Try
        Else
            'El usuario presiono Cancelar en el cuadro de diálogo.


        End If
    End Sub

    Function obtenerNombreBD() As String
        Dim _Base As String = ""
        ' Keeps the part of the data source file name before the first localized separator; e.g. a
        ' file name "abc" + separator + "x" gives "ABC".
        _Base = Split(System.IO.Path.GetFileName(_dataConnection.DataSource), LocalizedStrings.ObtenerTexto(944))(0)
        ' If the lowercased connection string contains either marker, the Database property
        ' replaces the file-based name.
        If LCase(_dataConnection.ConnectionString).Contains(LocalizedStrings.ObtenerTexto(947)) Or
           LCase(_dataConnection.ConnectionString).Contains(LocalizedStrings.ObtenerTexto(956)) Then
            _Base = _dataConnection.Database
        End If
        Return UCase(_Base)
    End Function

    Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        ' Outputs are cleared first so they stay empty when the query returns no row.
        disco = ""
        procesador = ""
        Dim cadena As String = LocalizedStrings.ObtenerTexto(534) & Application.StartupPath() & LocalizedStrings.ObtenerTexto(627)
        Dim _ConTemporal As New OleDb.OleDbConnection(cadena)
        _ConTemporal.Open()

        Dim consulta As New UtilidadesNet.ConexionNet(_ConTemporal)

        Dim lector As DataTableReader
        lector = consulta.ConsultaBD_DataTableReader(LocalizedStrings.ObtenerTexto(969))


        ' Only the first row is read.
        If lector.Read = True Then 'si es True es que existe el formulario ya grabado
            disco = lector(LocalizedStrings.ObtenerTexto(1030))
            procesador = lector(LocalizedStrings.ObtenerTexto(1041))
        End If
        ' The temporary connection lives only for this lookup.
        _ConTemporal.Close()
    End Sub

    ''' <summary>
    ''' Records the size before the user starts dragging.
    ''' </summary>
    Private Sub RecordFormSize(sender As Object, e As EventArgs) Handles MyBase.ResizeBegin
        'obtengo el ancho y el alto inicial
        _savedWidth = Me.Width
        _savedHeight = Me.Height

    End Sub

    ''' <summary>
    ''' The new size is captured and the form is set back to the old size, then the resizer scales
    ''' from old to new. E.g. a drag from 800x600 to 1000x750 calls CambiarTamaño(Me, 800, 600,
    ''' 1000, 750, True), and the resulting size is stored as the next baseline.
    ''' </summary>
    Private Sub ApplySavedSize(sender As Object, e As EventArgs) Handles MyBase.ResizeEnd


        Dim ancho As Double
        Dim largo As Double
        ancho = Me.Width
        largo = Me.Height
        Me.Width = _savedWidth
        Me.Height = _savedHeight
        _formResizer.CambiarTamaño(Me, _savedWidth, _savedHeight, ancho, largo, True)
        _savedWidth = Me.Width
        _savedHeight = Me.Height
    End Sub


#Region "Tratamiento de cierre o eliminacion del formulario"

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the container throws.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try

    End Sub
#End Region
End Class
