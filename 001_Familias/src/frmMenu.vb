' Builds and shows a menu window whose database connection, drive and processor values come either
' from the caller or, in the parameterless constructor, from a query on a separate connection in
' the application's folder. Both constructors set up the color and resize helpers and the report
' connection, derive an uppercase database name, and then call lanzarPrincipal. lanzarPrincipal
' creates the controls, colors them, scales the form, translates it when needed and copies the
' palette into public fields. The shared Instance property creates the form on its first call and
' later returns that same form, activated. The resize handlers keep the last known size so that
' controls are rescaled after each user resize.
Partial Public Class frmMenu

    Inherits System.Windows.Forms.Form
#Region " Código generado por el Diseñador de Windows Forms "

    ''' <summary>
    ''' The connection and both helpers must be set before lanzarPrincipal, which uses _colorizer
    ''' and _resizer, and before obtenerNombreBD, which reads _dbConnection.
    ''' </summary>
    Public Sub New(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String)
        MyBase.New()

        _dbConnection = conexion
        _connectionHelper = New UtilidadesNet.ConexionNet(_dbConnection)
        _disco = disco
        _procesador = proc

        ' The color helper gets a key built from the assembly name, a localized piece and this
        ' form's type name.
        _colorizer = New UtilidadesNet.ColorearNet(_dbConnection, _disco, _procesador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & App.LocalizedStrings.GetString(4614) & Me.GetType.ToString)
        _resizer = New UtilidadesNet.RedimensionarNet(_dbConnection, _disco, _procesador)
        _idiomaTrad = idiomaTrad
        ' Plain concatenation, so disco "C" and proc "P1" give "CP1".
        _diskProcessorKey = disco & proc
        ' This only creates the report connection; it is not opened here.
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()

        lanzarPrincipal()

    End Sub

    ''' <summary>
    ''' Drive and processor are read first because both helpers take them. _idiomaTrad is left unset
    ''' on this path.
    ''' </summary>
    Sub New()
        MyBase.New()

        ObtenerDisco_Procesador(_disco, _procesador)
        ' The connection is taken from the _conexion field of the helper that AbrirConexion
        ' returns.
        _connectionHelper = UtilidadesNet.ConexionNet.AbrirConexion
        _dbConnection = _connectionHelper._conexion
        _resizer = New UtilidadesNet.RedimensionarNet(_dbConnection, _disco, _procesador)
        _colorizer = New UtilidadesNet.ColorearNet(_dbConnection, _disco, _procesador, System.Reflection.Assembly.GetExecutingAssembly().GetName().Name & App.LocalizedStrings.GetString(4614) & Me.GetType.ToString)

        _diskProcessorKey = _disco & _procesador
        AbroConexionInformes()
        _databaseName = obtenerNombreBD()
        lanzarPrincipal()

    End Sub

    ''' <summary>
    ''' On later calls the arguments are ignored, and the stored form is activated and returned.
    ''' </summary>
    Public Shared ReadOnly Property Instance(ByVal conexion As OleDb.OleDbConnection, ByVal disco As String, ByVal proc As String, ByVal idiomaTrad As String) As frmMenu
        Get
            If _activeInstance Is Nothing Then
                _activeInstance = New frmMenu(conexion, disco, proc, idiomaTrad)
            Else
                _activeInstance.Activate()
            End If

            Return _activeInstance
        End Get
    End Property

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the components throws.
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private _components As System.ComponentModel.IContainer
#End Region

    Public Sub lanzarPrincipal()

        InitializeComponent()

        ' Coloring, resizing and translation all need the controls that InitializeComponent has
        ' just created.
        _colorizer.ColorearFormulario(Me)
        _resizer.ObtenerDimensiones(_formWidth, _formHeight)
        _resizer.CambiarTamaño(Me, Me.Width, Me.Height, _formWidth, _formHeight, True)
        ' The size after scaling becomes the baseline that HandleResizeEnd rescales from.
        _formWidth = Me.Width
        _formHeight = Me.Height

        ApplyTranslation()
        ' These public fields copy the helper's current colors, so code holding the form can read
        ' the palette after construction.
        _textColor = _colorizer.Obtenercolorletra
        color_padre = _colorizer.ObtenercolorHijo
        color_resalto = _colorizer.ObtenerColor_Resalto
        color_boton = _colorizer.ObtenercolorFondoBoton
        color_marcoboton = _colorizer.ObtenerColor_MarcoBoton
        color_hijo = _colorizer.ObtenercolorHijo
        color_letra = _colorizer.Obtenercolorletra
        color_cajatexto = _colorizer.ObtenercolorTextBox
        color_foco = _colorizer.ObtenerColor_Foco
        color_nieto = _colorizer.ObtenercolorNieto
        color_barra = _colorizer.ObtenerColor_Barras

    End Sub

    Private Sub ApplyTranslation()

        ' Translation through the current connection happens only when the language differs from
        ' one fixed localized value.
        If _idiomaTrad <> App.LocalizedStrings.GetString(513) Then

            _translator = New UtilidadesNet.IdiomasNet()
            _translator.TraducirFormulario(_dbConnection, Me)

        End If

    End Sub

    Public Sub AbroConexionInformes()
        Dim cadena As String
        ' This is the same connection string that ObtenerDisco_Procesador builds, both based on
        ' Application.StartupPath.
        cadena = App.LocalizedStrings.GetString(534) & Application.StartupPath & App.LocalizedStrings.GetString(627)
        _reportConnection = New OleDb.OleDbConnection(cadena)
    End Sub

    ''' <summary>
    ''' Abre la base de datos que se seleccione
    ''' </summary>
    Private Sub ChooseDatabaseFile()

        ' El diálogo que utilizamos para escoger la base de datos a cargar.
        Dim dialog As OpenFileDialog = New OpenFileDialog()

        ' Configuramos el diálogo
        dialog.Title = App.LocalizedStrings.GetString(658)
        dialog.InitialDirectory = App.LocalizedStrings.GetString(735)
        dialog.Filter = App.LocalizedStrings.GetString(776)
        ' FilterIndex is 1-based, so this preselects the second filter pair.
        dialog.FilterIndex = 2
        dialog.RestoreDirectory = True

        ' Si el usuario hace clic en "abrir"...
        If dialog.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try

                ' Obtenemos el archivo seleccionado, que es una base de datos.
                Dim archivo As String = dialog.FileName

                ' An empty file name leaves the current connection as it is.
                If archivo.Length > 0 Then
                    Dim cadenaDeConexion As String = App.LocalizedStrings.GetString(534) & archivo
                    ' The old connection is kept so it can be restored if the new one fails to
                    ' open.
                    Dim conexionAnterior As OleDb.OleDbConnection = _dbConnection

                    _dbConnection = New System.Data.OleDb.OleDbConnection(cadenaDeConexion)

                    Try

                        _dbConnection.Open()

                    Catch ex As Exception
                        ' The previous connection stays in use, and the handler below shows the error.
                        _dbConnection = conexionAnterior
                        Throw
                    End Try
                End If
            Catch ex As Exception
                MessageBox.Show(App.LocalizedStrings.GetString(837) & ex.Message)
            End Try
        Else
            ' Si el usuario hace clic en "cancelar", no hacemos nada.
        End If

    End Sub
    ''' <summary>
    ''' The text of the data source's file name before the first localized separator is kept, and
    ''' the result is always uppercased. For example, "ventas" followed by the separator and "x"
    ''' gives "VENTAS", and an empty DataSource gives "".
    ''' </summary>
    Public Function obtenerNombreBD() As String
        Dim nombreBD As String
        nombreBD = ""
        nombreBD = Split(System.IO.Path.GetFileName(_dbConnection.DataSource), App.LocalizedStrings.GetString(944))(0)
        ' Only the connection string is lowercased before the two localized markers are searched
        ' for. If either marker is found, the connection's Database property replaces the
        ' file-based name.
        If LCase(_dbConnection.ConnectionString).Contains(App.LocalizedStrings.GetString(947)) Or _
        LCase(_dbConnection.ConnectionString).Contains(App.LocalizedStrings.GetString(956)) Then
            nombreBD = _dbConnection.Database
        End If
        Return UCase(nombreBD)
    End Function
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)

        ' The outputs are cleared first, so they stay empty when the query returns no row.
        disco = ""
        procesador = ""
        Dim strConnect As String
        strConnect = App.LocalizedStrings.GetString(534) & Application.StartupPath & App.LocalizedStrings.GetString(627)
        Dim conexionBD As New OleDb.OleDbConnection(strConnect)
        conexionBD.Open()

        Dim conexion As New UtilidadesNet.ConexionNet(conexionBD)

        Dim reader As DataTableReader = conexion.ConsultaBD_DataTableReader(App.LocalizedStrings.GetString(969))
        ' Only the first row is read, and its two columns fill the ByRef outputs.
        If reader.Read Then
            disco = reader(App.LocalizedStrings.GetString(1030))
            procesador = reader(App.LocalizedStrings.GetString(1041))
        End If
        conexionBD.Close()

    End Sub

#Region " Redimensionar frmMenuPrincipal "
    Private Sub HandleResizeBegin(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeBegin

        ' The size from before the drag is stored for HandleResizeEnd.
        _formWidth = Me.Width
        _formHeight = Me.Height

    End Sub

    ''' <summary>
    ''' After a drag from 800x600 to 1000x700, the form is set back to 800x600. CambiarTamaño then
    ''' receives 800, 600, 1000, 700 and does the resizing, and the resulting size becomes the new
    ''' baseline.
    ''' </summary>
    Private Sub HandleResizeEnd(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.ResizeEnd
        Dim oldW As Double = Me.Width
        Dim oldH As Double = Me.Height

        ' CInt rounds the stored Double sizes to whole pixels.
        Me.Width = CInt(_formWidth)
        Me.Height = CInt(_formHeight)

        _resizer.CambiarTamaño(Me, _formWidth, _formHeight, oldW, oldH, True)

        _formWidth = Me.Width
        _formHeight = Me.Height
    End Sub
#End Region
#Region "VARIABLES GLOBALES"

    Public color_padre As Color
    Public color_resalto As Color
    Public color_boton As Color
    Public color_marcoboton As Color
    Public color_hijo As Color
    Public color_letra As Color
    Public color_cajatexto As Color
    Public color_foco As Color
    Public color_nieto As Color
    Public color_barra As Color

    Private _dbConnection As OleDb.OleDbConnection
    Private _reportConnection As OleDb.OleDbConnection
    Private _colorizer As UtilidadesNet.ColorearNet
    Private _disco As String
    Private _procesador As String
    Private _resizer As UtilidadesNet.RedimensionarNet
    Private _formWidth As Double
    Private _formHeight As Double
    Private _textColor As Color
    Private _idiomaTrad As String
    Private _translator As UtilidadesNet.IdiomasNet
    Private _diskProcessorKey As String
    Private _databaseName As String
    Private _isInitialized As Boolean = False
    ''' <summary>
    ''' The field is shared, so every call to Instance sees the same single form.
    ''' </summary>
    Private Shared _activeInstance As frmMenu
    Private _connectionHelper As UtilidadesNet.ConexionNet
#End Region
#Region "variables globales Empleados "
    Private _statusText As String = ""
    Private _familyCode As Long = -1

    Private _boxVisibility As Integer = 3
    Private _maxLevel As Integer = 2
    Private _editMode As String = App.LocalizedStrings.GetString(5112)
    Private _nombreImagen As String = ""
    Private _rutaImagen As String = ""
    Private _checks As New UtilidadesNet.ComprobacionesNet
    Private _bindingSource As New BindingSource
#End Region
End Class
