' A Windows Forms selector that lets the user choose which family setup to open (menu, generic,
' fast menu or fast menu with price) and opens the matching form modally after setting a global
' installation type. Both constructors gather a connection and the disk and processor identifiers,
' build the colouring and resizing helpers, prepare a report connection and read the database
' name. They then call lanzarPrincipal, which creates the controls and applies colours, scaling
' and translation. On load the database name decides which buttons show and how they are labelled.
' A shared field keeps one open instance, which Instance reuses and which is cleared on exit or
' close.
Imports System.Data.OleDb
Imports App


Public Class frmSelTipoFamilia

    Private Conexion As OleDbConnection
    Private ConexionInformes As OleDbConnection
    Dim objRedimensionar As UtilidadesNet.RedimensionarNet
    Dim objColorear As UtilidadesNet.ColorearNet
    Private discoLocal As String
    Private procesador As String
    ''' <summary>
    ''' Width and height at the last stable size, used as the starting point whenever the form is
    ''' rescaled.
    ''' </summary>
    Dim AltoForm As Double
    Dim AnchoForm As Double
    Private identificadorTPV As String
    Private idiomaTrad As String
    Private NombreBaseDatos As String
    Private objidioma As UtilidadesNet.IdiomasNet
    Private colorAuxiliar As Color
    Private colorLetra As Color

    Public color_padre, color_resalto, color_boton, color_marcoboton, color_hijo, color_letra, color_cajatexto, color_foco, color_nieto, color_barra As Color

    ''' <summary>
    ''' Holds the single open form; it is set back to Nothing on exit and on closing so the next
    ''' Instance call builds a new form.
    ''' </summary>
    Private Shared m_vb6FormDefInstance As frmSelTipoFamilia
    Private LocalDatabase As UtilidadesNet.ConexionNet

    Public Sub New(conexion As OleDbConnection, disco As String, proc As String, idiomaTrad As String)
        MyBase.New()

        Me.Conexion = conexion
        LocalDatabase = New UtilidadesNet.ConexionNet(Me.Conexion)
        Me.discoLocal = disco
        Me.procesador = proc
        objColorear = New UtilidadesNet.ColorearNet(Me.Conexion, disco, proc, System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & Me.GetType().ToString())
        objRedimensionar = New UtilidadesNet.RedimensionarNet(Me.Conexion, disco, proc)
        Me.idiomaTrad = idiomaTrad
        ' Joins the two identifiers, so disk "D1" and processor "P2" give "D1P2".
        Me.identificadorTPV = disco & proc
        AbroConexionInformes()
        ' Must follow the assignment of Conexion because it reads its DataSource; the Load handler
        ' later relies on NombreBaseDatos.
        NombreBaseDatos = obtenerNombreBD()

        ' Controls only exist after this call, since lanzarPrincipal runs InitializeComponent.
        lanzarPrincipal()

    End Sub

    ''' <summary>
    ''' Reads disk and processor from the local gestfact.accdb first, then takes the connection from
    ''' ConexionNet.AbrirConexion. idiomaTrad is never set here, and a Nothing string compares as
    ''' empty in VB, so translation always runs for this constructor.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        ObtenerDisco_Procesador(discoLocal, procesador)
        LocalDatabase = UtilidadesNet.ConexionNet.AbrirConexion
        Conexion = LocalDatabase._conexion
        objRedimensionar = New UtilidadesNet.RedimensionarNet(Me.Conexion, discoLocal, procesador)
        objColorear = New UtilidadesNet.ColorearNet(Conexion, discoLocal, procesador, System.Reflection.Assembly.GetExecutingAssembly.GetName().Name & "." & Me.GetType().ToString())
        Me.identificadorTPV = discoLocal & procesador
        AbroConexionInformes()
        NombreBaseDatos = obtenerNombreBD()
        lanzarPrincipal()

    End Sub

    ''' <summary>
    ''' The arguments are used only when no instance exists; otherwise the existing form is
    ''' activated and returned unchanged.
    ''' </summary>
    Public Shared ReadOnly Property Instance(conexion As OleDbConnection, disco As String, proc As String, idiomaTrad As String) As frmSelTipoFamilia
        Get

            If m_vb6FormDefInstance Is Nothing Then
                m_vb6FormDefInstance = New frmSelTipoFamilia(conexion, disco, proc, idiomaTrad)
            Else

                m_vb6FormDefInstance.Activate()
            End If

            Return m_vb6FormDefInstance
        End Get

    End Property

    Public Sub lanzarPrincipal()
        InitializeComponent()
        objColorear.ColorearFormulario(Me)
        ' Loads the stored dimensions and scales from the designer size to them; the result then
        ' becomes the baseline for later resizes.
        objRedimensionar.ObtenerDimensiones(AnchoForm, AltoForm)
        objRedimensionar.CambiarTamaño(Me, Me.Width, Me.Height, AnchoForm, AltoForm)
        AnchoForm = Me.Width
        AltoForm = Me.Height
        TraducirFormulario()
        colorLetra = objColorear.Obtenercolorletra() 'color letra
        color_padre = objColorear.ObtenercolorHijo()

        color_resalto = objColorear.ObtenerColor_Resalto
        color_boton = objColorear.ObtenercolorFondoBoton()
        color_marcoboton = objColorear.ObtenerColor_MarcoBoton

        color_hijo = objColorear.ObtenercolorHijo()
        color_letra = objColorear.Obtenercolorletra()
        color_cajatexto = objColorear.ObtenercolorTextBox()

        color_foco = objColorear.ObtenerColor_Foco
        color_nieto = objColorear.ObtenercolorNieto()
        color_barra = objColorear.ObtenerColor_Barras

    End Sub

    Private Sub TraducirFormulario()
        If Me.idiomaTrad <> "ES" Then
            objidioma = New UtilidadesNet.IdiomasNet()
            objidioma.TraducirFormulario(Me.Conexion, Me)
        End If

    End Sub

    Public Sub AbroConexionInformes()
        Dim cadenaConexion As String
        ' Only builds the report connection; it is not opened here.
        cadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Persist Security Info=False;Data Source=" & Application.StartupPath & "\gestfact.accdb"
        ConexionInformes = New OleDbConnection(cadenaConexion)
    End Sub

    ''' <summary>
    ''' Replaces Conexion with a user-chosen Access file. Cancelling leaves the current connection
    ''' untouched, and an error on Open is caught by the inner handler, so the message box shows
    ''' only for errors raised outside that call.
    ''' </summary>
    Private Sub AbrirBaseDatosExterna()
        Dim openFileDialog1 As New OpenFileDialog()
        openFileDialog1.Title = "Selecciona la base de datos"
        openFileDialog1.InitialDirectory = "c:\FACTUG\"
        openFileDialog1.Filter = "MDB  Files access (*.mdb)|*.accdb|MDB Files access 2000 (*.mdb)|*.accdb|All files (*.*)|*.*"
        openFileDialog1.FilterIndex = 2
        openFileDialog1.RestoreDirectory = True
        If openFileDialog1.ShowDialog() = DialogResult.OK Then
            Try
                Dim ruta As String = openFileDialog1.FileName
                If ruta.Length > 0 Then
                    Dim cadenaConexion As String
                    cadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Persist Security Info=False;Data Source=" & ruta
                    Conexion = New OleDbConnection(cadenaConexion)
                    Try
                        Conexion.Open()
                    Catch ex As Exception
                    End Try
                End If
            Catch Ex As Exception
                MessageBox.Show("Ha habido un error al cargar la base de datos" & Ex.Message)
            End Try
        Else
        End If
    End Sub

    Public Function obtenerNombreBD() As String
        Dim resultado As String = ""
        ' Takes the file name up to its first dot, so "C:\Datos\Tienda1.accdb" becomes "Tienda1"
        ' and then "TIENDA1"; for SQL Server providers the catalog name replaces it.
        resultado = Split(System.IO.Path.GetFileName(Conexion.DataSource), ".")(0)
        If LCase(Conexion.ConnectionString).Contains("provider=sqloledb") Or LCase(Conexion.ConnectionString).Contains("provider=sqlncli") Then
            resultado = Conexion.Database
        End If
        Return UCase(resultado)
    End Function


    ''' <summary>
    ''' Fills the two ByRef values from the first row of datosTPV; if the table has no rows both
    ''' stay as empty strings.
    ''' </summary>
    Public Sub ObtenerDisco_Procesador(ByRef disco As String, ByRef procesador As String)
        disco = ""
        procesador = ""
        Dim cadenaConexion As String
        cadenaConexion = "Provider=Microsoft.ACE.OLEDB.12.0;Persist Security Info=False;Data Source=" & Application.StartupPath & "\gestfact.accdb"
        Dim conexion As OleDbConnection = New OleDbConnection(cadenaConexion)
        conexion.Open()

        Dim consulta As UtilidadesNet.ConexionNet = New UtilidadesNet.ConexionNet(conexion)
        Dim lector As DataTableReader = consulta.ConsultaBD_DataTableReader("select * from datosTPV")
        If lector.Read Then
            disco = CStr(lector("disco"))
            procesador = CStr(lector("procesador"))
        End If
        conexion.Close()
    End Sub


    Private Sub frmSelTipoFamilia_ResizeBegin(sender As Object, e As EventArgs) Handles Me.ResizeBegin
        AnchoForm = Me.Width
        AltoForm = Me.Height
    End Sub

    ''' <summary>
    ''' Captures the size the user dragged to, puts the form back to the size recorded at
    ''' ResizeBegin, and has the helper scale from the old size to the new one. For example,
    ''' dragging 800x600 to 1000x750 resets to 800x600 and scales to 1000x750; the final size
    ''' becomes the new baseline.
    ''' </summary>
    Private Sub frmSelTipoFamilia_ResizeEnd(sender As Object, e As EventArgs) Handles Me.ResizeEnd
        Dim AltoFormulario, AnchoFormulario As Double
        AnchoFormulario = Me.Width
        AltoFormulario = Me.Height
        Me.Width = AnchoForm
        Me.Height = AltoForm
        objRedimensionar.CambiarTamaño(Me, AnchoForm, AltoForm, AnchoFormulario, AltoFormulario)
        AnchoForm = Me.Width
        AltoForm = Me.Height
    End Sub

    Private Sub frmSelTipoFamilia_Resize(sender As Object, e As EventArgs) Handles Me.Resize

    End Sub

    Private Sub tmrIdiomas_Tick(sender As Object, e As EventArgs) Handles tmrIdiomas.Tick

    End Sub

    Private Sub cmd_salir_Click(sender As Object, e As EventArgs) Handles cmd_salir.Click
        ' Clears the shared instance before closing so Instance creates a new form next time.
        m_vb6FormDefInstance = Nothing
        Me.Close()
    End Sub

    Public Sub RestriccionesXPrograma()

        ' TIENDA1 is tested first, so a name containing both words gets only this layout. The
        ' price button takes the combo button's location before the combo button moves into the
        ' menu button's place, so this order keeps the two from overlapping.
        If NombreBaseDatos.Contains("TIENDA1") Then
            cmdMenuCombo.Visible = True
            cmdMenuComboPrecio.Visible = True
            cmdMenuComboPrecio.Location = cmdMenuCombo.Location
            cmdMenuCombo.Location = cmdMenu.Location
            cmdMenu.Visible = False


        ElseIf NombreBaseDatos.Contains("SAT") Then
            cmdMenuCombo.Text = "Serie de origen"
            cmdMenuComboPrecio.Text = "Serie de destino"

        End If

    End Sub

    Private Sub frmSelTipoFamilia_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        m_vb6FormDefInstance = Nothing

    End Sub


    ''' <summary>
    ''' Each button sets the global installation type before opening its form; ShowDialog keeps this
    ''' selector blocked until that form closes.
    ''' </summary>
    Private Sub cmdMenu_Click(sender As Object, e As EventArgs) Handles cmdMenu.Click
        GLOBALTIPO_INSTALACION_FAMILIA = GLOBALTIPO_INSTALACION_MENU
        Dim frm As New frmMenu(Me.Conexion, Me.discoLocal, Me.procesador, Me.idiomaTrad)
        frm.ShowDialog()

    End Sub

    Private Sub cmdGenerica_Click(sender As Object, e As EventArgs) Handles cmdGenerica.Click
        GLOBALTIPO_INSTALACION_FAMILIA = GLOBALTIPO_INSTALACION_FAMILIAGENERICA
        Dim frm As New frmGenerica(Me.Conexion, Me.discoLocal, Me.procesador, Me.idiomaTrad)
        frm.ShowDialog()
    End Sub



    Private Sub cmdMenuCombo_Click(sender As Object, e As EventArgs) Handles cmdMenuCombo.Click
        GLOBALTIPO_INSTALACION_FAMILIA = GLOBALTIPO_INSTALACION_MENU
        ' Same as the price button except for the last argument, False here and True there.
        Dim frm As New frmMenuFast(Me.Conexion, Me.discoLocal, Me.procesador, Me.idiomaTrad, False)
        frm.ShowDialog()

    End Sub

    Private Sub frmSelTipoFamilia_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        RestriccionesXPrograma()
        ' Runs after the constructor has called lanzarPrincipal, so color_barra is already filled.
        LineaHorizontal1.ColorLinea = color_barra

    End Sub

    Private Sub cmdMenuComboPrecio_Click(sender As Object, e As EventArgs) Handles cmdMenuComboPrecio.Click
        GLOBALTIPO_INSTALACION_FAMILIA = GLOBALTIPO_INSTALACION_MENU
        Dim frm As New frmMenuFast(Me.Conexion, Me.discoLocal, Me.procesador, Me.idiomaTrad, True)
        frm.ShowDialog()

    End Sub
End Class
