' Drives a spring tester and keeps its tests. A timer reads three-byte frames from a serial
' device. ProcesarDato turns the position and load-cell counts into millimetres and force, and
' while a test runs it stores samples in canal. Each test is a two-column array kept in the
' 1-based ensayos collection, and grid row num_ensayo describes item num_ensayo + 1. Drawing and
' reloading both replay a test in a fixed order: InicioProceso resets the counters and points
' canal at the test, proceso handles one sample, and FinProceso sets the peak and K cells. The
' cargando flag stops grid events, drawing and settings saves while the form changes rows or
' loads.
Option Strict Off
Option Explicit On

Imports System.Drawing.Drawing2D


Partial Public Class frmMain
	Inherits System.Windows.Forms.Form
''' <summary>
''' Position must rise by more than this many counts before ProcesarDato stores a sample. At 0, any
''' rise counts.
''' </summary>
Private Const inc_pos As Integer = 0


    ''' <summary>
    ''' Set by any edit of a grid cell and cleared on entering a cell outside the comment column.
    ''' grd_CellValidated marks the row with "*" when it is set.
    ''' </summary>
    Dim cambios As Boolean
	''' <summary>
	''' Set when a frame or a greeting string arrives. BotonPulsado asks the user to confirm a start
	''' while it is False.
	''' </summary>
	Dim conectado As Boolean
    ''' <summary>
    ''' Connection state last shown in the status bar, so tmrRun redraws the connected icon only
    ''' when the state changes.
    ''' </summary>
    Dim estado_conexion As Boolean

    ''' <summary>
    ''' Working folder, loaded from and saved to the settings. Cambiar_dir sets it.
    ''' </summary>
    Dim ruta As String
    ''' <summary>
    ''' Base name of a file that GuardarEnsayo deletes before writing. Every caller shown sets it to
    ''' "" first.
    ''' </summary>
    Dim nombre_antiguo As String
    ''' <summary>
    ''' Timer value, in seconds since midnight, of the last start or stop. BotonPulsado ignores
    ''' presses within 0.4 s of it, and Load sets it one second ahead so early presses are ignored
    ''' too.
    ''' </summary>
    Dim ultimo_ensayo As Single
    ''' <summary>
    ''' True at the start of a pass or after the position moves back. proceso then draws no line
    ''' from the previous point, so a return stroke leaves no trace.
    ''' </summary>
    Dim primero As Boolean
    Dim tipo As Short
    ''' <summary>
    ''' Set by every decoded frame or greeting and cleared on each tmrRun tick. A tick that follows
    ''' no traffic therefore shows the device as disconnected.
    ''' </summary>
    Dim eco As Boolean
	
	''' <summary>
	''' Peaks of the test being processed. InicioProceso resets them, proceso raises them, and
	''' FinProceso folds them into the chart-wide MAX_ values.
	''' </summary>
	Dim maxForce, maxpos, maxk As Single
    Dim averageK As Single
	''' <summary>
	''' Largest position, force and K over all drawn tests. CalcularEscalas sizes the axes from
	''' them, and the position and force values are saved in the settings.
	''' </summary>
	Public MAX_POS, MAX_FORCE, MAX_K As Single
	''' <summary>
	''' Left and right margin, in pixels, of the horizontal grid lines.
	''' </summary>
	Dim ml As Integer = 25
	''' <summary>
	''' ox is the pixel column of the force axis, and ax is the drawing width to its right.
	''' </summary>
	Dim ox, ax As Integer
	''' <summary>
	''' The salto values are grid spacings in data units. The escala values are pixels per data
	''' unit, set in CalcularEscalas.
	''' </summary>
	Dim saltoX As Single
    Dim salto_celula As Single
    Dim salto_K As Single
    Dim escalaX, escala_celula, escala_K As Single
	''' <summary>
	''' Pixel position of the previous sample, used to draw each segment of the curve.
	''' </summary>
	Dim antx, anty, antyk As Single
	''' <summary>
	''' Pixel row of the zero-force axis, set to 90% of the image height. Positive force is drawn
	''' above it.
	''' </summary>
	Dim ay, oy As Single
    ''' <summary>
    ''' Previous position and force, used by proceso to compute the slope between consecutive
    ''' samples.
    ''' </summary>
    Dim pos_a As Single
    Dim force_a As Single
	''' <summary>
	''' pos_ini and pos_fin are the percentages at which the curve first reached test_pct_start and
	''' test_pct_end, and the force fields hold the force at those points. FinProceso takes the
	''' average K from them.
	''' </summary>
	Dim pos_ini, force_ini, pos_fin, force_fin As Single
    ''' <summary>
    ''' Sample indices of those two crossings. FinProceso passes them to Regresion as the fitting
    ''' range.
    ''' </summary>
    Dim pos_c_ini, pos_c_fin As Long
    Dim grd_rowindex As Integer
    Dim columnas As ContextMenuStrip
	
	''' <summary>
	''' Curve and grid pens. InicioProceso replaces pr and pa with the colours of each test's
	''' channels.
	''' </summary>
	Dim pv As Pen = New Pen(Color.Green)
	Dim pa As Pen = New Pen(Color.Blue)
	Dim pr As Pen = New Pen(Color.Red)
	Dim py As Pen = New Pen(Color.Yellow)
    Dim fnt As Font = New Font("Times", 8.25!, FontStyle.Regular)

    ''' <summary>
    ''' Modal window shown while a test runs. FinalEnsayo closes it, which lets BotonPulsado
    ''' continue after its ShowDialog.
    ''' </summary>
    Dim frmrunning_ As frmRunning
    ''' <summary>
    ''' Set only while the automatic dialog is open, so ProcesaCadenas can pass it the device's
    ''' greeting text.
    ''' </summary>
    Dim fauto As frmAuto

    Dim ima As Image

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' A default instance created by DefInstance registers itself here. Otherwise, only an instance
    ''' of the start-up form type becomes the default, and a reflection failure is ignored.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            Else
                Try
                    'For the start-up form, the first instance created is the default instance.
                    If System.Reflection.Assembly.GetExecutingAssembly.EntryPoint.DeclaringType Is Me.GetType Then
                        m_vb6FormDefInstance = Me
                    End If
                Catch
                End Try
            End If
        End If
        'This call is required by the Windows Form Designer.
        InitializeComponent()
    End Sub
#End Region
#Region "Upgrade Support "
    Private Shared m_vb6FormDefInstance As frmMain
    Private Shared m_InitializingDefInstance As Boolean
    ''' <summary>
    ''' Creates a new form when there is none or the previous one was disposed. The initializing
    ''' flag lets the constructor know it was called from here.
    ''' </summary>
    Public Shared Property DefInstance() As frmMain
        Get
            If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
                m_InitializingDefInstance = True
                m_vb6FormDefInstance = New frmMain
                m_InitializingDefInstance = False
            End If
            DefInstance = m_vb6FormDefInstance
        End Get
        Set(ByVal Value As frmMain)
            m_vb6FormDefInstance = Value
        End Set
    End Property
#End Region


    Private Sub frmMain_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        ' The order matters. Settings load first because language, scales, folder and port all
        ' read them. The grid columns must exist before a test named on the command line can add
        ' its row.
        With Me
            ChDir(CurDir())
            appdir = CurDir()
            ultimo_ensayo = Microsoft.VisualBasic.Timer + 1
            cargando = True
            RegistraExtension()
            CargarINI()

            CargarIdioma()
            CambiarIdioma(Me)
            ConstantesEscalas()
            Cambiar_dir(ruta)
            IdiomaBotones()
            LoadWindow(Me)
            AbrirPuerto(puerto, False)
            CargarGrid()
            CargarValores()
            If Command() <> "" Then CargarEnsayo(Command)
            .DibujaCuadricula()
        End With
    End Sub
    ''' <summary>
    ''' Tooltips come from the message table. The method runs again after a language change.
    ''' </summary>
    Private Sub IdiomaBotones()
        ToolTip1.SetToolTip(Me.cmdMenu_0, msg(23))
        ToolTip1.SetToolTip(Me.cmdMenu_1, msg(24))
        ToolTip1.SetToolTip(Me.cmdMenu_2, msg(26))
        ToolTip1.SetToolTip(Me.cmdMenu_3, msg(25))
        ToolTip1.SetToolTip(Me.cmdMenu_4, msg(34))
        ToolTip1.SetToolTip(Me.cmdMenu_5, msg(44))
        ToolTip1.SetToolTip(Me.cmdMenu_6, msg(45))
        ToolTip1.SetToolTip(Me.cmdMenu_7, msg(47))
        ToolTip1.SetToolTip(Me.cmdMenu_8, msg(55))
    End Sub

    ''' <summary>
    ''' Adds a column, or only renames it when it already exists, so CargarGrid can run again after
    ''' a language change. The saved width decides visibility: a stored width of 10 or less hides
    ''' the column, and GuardarINI stores 0 for hidden columns. For example, "changed" defaults to 0
    ''' and stays hidden until a width above 10 is saved.
    ''' </summary>
    Private Sub añade_columna(ByVal nombre As String, ByVal texto As String, ByVal ancho As Integer,
        Optional ByVal left As Boolean = False, Optional ByVal noeditable As Boolean = False)
        If grd.Columns.Contains(nombre) Then
            grd.Columns(nombre).HeaderText = texto
        Else
            grd.Columns.Add(nombre, texto)
            With grd.Columns(nombre)
                ' Rows stay in the order of the tests' samples, so a header click does not sort them.
                .SortMode = DataGridViewColumnSortMode.NotSortable
                If noeditable Then
                    .ReadOnly = True
                    .CellTemplate.Style.BackColor = Color.LightGray
                End If
                If left Then
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleLeft
                Else
                    .CellTemplate.Style.Alignment = DataGridViewContentAlignment.MiddleRight
                End If
                ' Settings are looked up by column name, so renaming a column loses its saved
                ' width.
                Dim w As Integer = CInt(GetSetting("SpringAnalyzer", "columns", .Name, CStr(ancho)))
                If w > 10 Then
                    .Width = w
                Else
                    .Visible = False
                End If
            End With
        End If
    End Sub
    ''' <summary>
    ''' Sets the menu captions and builds the grid columns. The checkbox column "see" is added first
    ''' and chooses which tests are drawn.
    ''' </summary>
    Private Sub CargarGrid()
        With Me
            .mnArchivo.Text = msg(22)
            .mnNuevo.Text = msg(23)
            .mnAbrir.Text = msg(24)
            .mnDir.Text = msg(25)
            .mnGuardarComo.Text = msg(26)
            .mnExport.Text = msg(89)
            .mnPreview.Text = msg(28)
            .mnImprimir.Text = msg(29)
            .mnSalir.Text = msg(30)
            .mnEnsayo.Text = msg(11)
            .mnRun.Text = msg(34)
            .mnQuitar.Text = msg(2)
            .mnBorrar.Text = msg(41)
            .mnOpciones.Text = msg(42)
            .mnConfiguracion.Text = msg(47)
            .mnAyuda.Text = msg(54)
            .mnAcerca.Text = msg(55)

            If grd.Columns.Contains("see") Then
                grd.Columns("see").HeaderText = msg(46)
            Else
                grd.Columns.Add(New DataGridViewColumn(New DataGridViewCheckBoxCell()))
                With grd.Columns(0)
                    .Name = "see"
                    .HeaderText = msg(46)
                    .Width = 20
                    ' A new row shows an unchecked box until añadirEnsayo sets it to True.
                    .CellTemplate.Style.NullValue = New Boolean
                End With
            End If
            añade_columna("name", msg(14), 140, True)
            añade_columna("comment", msg(10), 200, True)
            añade_columna("maxforce", msg(20), 200, True)
            añade_columna("averageK", "K factor (" & str_K & ")", 60, True)
            añade_columna("spring_len", "Spring Len", 60, True)
            añade_columna("coil_count", "Coil Count", 60, True)
            añade_columna("wire_dia", "Wire Diameter", 60, True)
            añade_columna("date", msg(4), 60, True)
            añade_columna("pct_start", "Start Pct", 60, True)
            añade_columna("start_pos", "Start Pos", 60, True)
            añade_columna("pct_end", "End Pct", 60, True)
            añade_columna("end_pos", "End Pos", 60, True)
            añade_columna("preload", "Preload (mm)", 60, True)
            añade_columna("length", msg(32), 60, True)
            añade_columna("units", "Units", 60, True)
            añade_columna("changed", "Changed", 0, True, True)
        End With

    End Sub
    Private Sub frmMain_Closing(ByVal eventSender As System.Object, ByVal eventArgs As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' The window layout and settings are saved on every close that is not cancelled in
        ' FormClosing.
        SaveWindow(Me)
        GuardarINI()
    End Sub
    Private Sub frmMain_Closed(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Closed
        Try
            ' Sends the same "S" that FinalEnsayo sends at the end of a test. Errors are ignored
            ' because the port may never have opened.
            com.Write("S")
        Catch ex As Exception
        End Try
    End Sub
    Public Sub mnAcerca_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnAcerca.Click
        frmAbout.DefInstance.ShowDialog()
    End Sub

    ''' <summary>
    ''' The name comes from the dialog with its folder and any ".spr" removed. For example,
    ''' "C:/data/abc.spr" becomes "abc". That name goes into the current row, and GuardarEnsayo
    ''' writes it to the current directory rather than the folder picked in the dialog.
    ''' </summary>
    Public Sub mnGuardarComo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnGuardarComo.Click
        If ensayos.Count = 0 Then Exit Sub
        Dim pos As Short
        Dim dialogo As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Dim filen As String
        Dim row As System.Windows.Forms.DataGridViewRow
        With dialogo
            .FileName = grd.Text
            .DefaultExt = "*.spr"
            .Title = msg(26)
            .Filter = msg(40)
            On Error Resume Next
            .ShowDialog()
            If Err.Number Then Exit Sub
            If .FileName = "" Then Exit Sub
            On Error GoTo 0
            filen = Replace(.FileName, "/", "\")
            While InStr(filen, "\")
                pos = InStr(filen, "\")
                filen = Mid(filen, pos + 1)
            End While
            If LCase(Mid(filen, Len(filen) - 3, 4)) = ".spr" Then filen = Mid(filen, 1, Len(filen) - 4)
            row = grd.Rows(num_ensayo)
            row.Cells("name").Value = filen
            ' An empty old name makes GuardarEnsayo delete no earlier file.
            nombre_antiguo = ""
            GuardarEnsayo()
        End With
    End Sub
	
	
	''' <summary>
	''' The grid row and the collection item must be removed together, or row i and item i + 1 fall
	''' out of step. With a single test, the call goes to mnNuevo instead, which first asks about
	''' unsaved changes.
	''' </summary>
	Public Sub mnQuitar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnQuitar.Click
		
		If total_ensayos = 0 Then
			
			Exit Sub
		ElseIf total_ensayos = 1 Then 
			mnNuevo_Click(mnNuevo, New System.EventArgs())
		Else
            ' cargando keeps the grid's events from reacting while the row is removed.
            cargando = True
            grd.Rows.RemoveAt(num_ensayo)
            cargando = False
            ensayos.Remove(num_ensayo + 1)
			total_ensayos = total_ensayos - 1
			' Keeps num_ensayo on a valid row when the last test was removed.
			If num_ensayo >= total_ensayos Then num_ensayo = total_ensayos - 1
			
			DibujaCuadricula()
		End If
	End Sub
	
	''' <summary>
	''' After the dialog closes, the settings are saved and the language, scales, grid headers and
	''' drawing are rebuilt from them, so changes take effect at once.
	''' </summary>
	Public Sub mnConfiguracion_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnConfiguracion.Click
        Dim fm As New frmConfiguracion
        With fm
            .ShowDialog()
        End With
        GuardarINI()
        CargarIdioma()
        CambiarIdioma(Me)
        IdiomaBotones()
        ConstantesEscalas()
        CargarGrid()
        DibujaCuadricula()
        CargarValores()

    End Sub
	
    ''' <summary>
    ''' Opening the menu item acts the same as clicking it.
    ''' </summary>
    Public Sub mnDir_Popup(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnDir.Popup
        mnDir_Click(eventSender, eventArgs)
    End Sub
	Public Sub mnDir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnDir.Click
        Dim carpeta As New FolderBrowserDialog
        carpeta.SelectedPath = CurDir()
        If carpeta.ShowDialog() = DialogResult.OK Then Cambiar_dir(carpeta.SelectedPath)
	End Sub


    ''' <summary>
    ''' Ignored while cargando. F9 redraws, F5 starts or stops a test, Escape stops a running test
    ''' or else asks to quit, Enter moves on as Tab does, and Ctrl+Z toggles the sample dots.
    ''' </summary>
    Private Sub frmMain_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If cargando Then Exit Sub
        With Me
            Select Case eventArgs.KeyCode
                Case System.Windows.Forms.Keys.F9 'Dibujar
                    .DibujaCuadricula()
                Case System.Windows.Forms.Keys.F5
                    .mnRun_Click(.mnRun, New System.EventArgs())
                Case System.Windows.Forms.Keys.Escape
                    If running Then
                        FinalEnsayo()
                    Else
                        If MsgBox(msg(50),
                            MsgBoxStyle.Exclamation Or MsgBoxStyle.YesNo, app_name) = vbYes Then
                            Me.Close()
                            Exit Sub
                        End If
                    End If
                Case System.Windows.Forms.Keys.Return
                    SendKeys.Send(vbTab)
                Case System.Windows.Forms.Keys.Z
                    If eventArgs.Control Then
                        ver_puntos = Not (ver_puntos)
                        .DibujaCuadricula()
                    End If
            End Select
        End With

    End Sub

    Private Sub curva_MouseMove(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.MouseEventArgs) Handles curva.MouseMove
    End Sub

    Public Sub mnRun_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnRun.Click
        BotonPulsado()
    End Sub
    ''' <summary>
    ''' Starts a test, or stops the one running. The static m makes the not-connected warning appear
    ''' once per session. ProcesarDato also calls this to stop a test when the buffer is full or the
    ''' travel passes 99%.
    ''' </summary>
    Public Sub BotonPulsado()
        Static m As Boolean
        If Microsoft.VisualBasic.Timer < ultimo_ensayo + 0.4 Then Exit Sub
        ultimo_ensayo = Microsoft.VisualBasic.Timer

        If Not (conectado) And Not (m) Then
            m = True
            If MsgBox(msg(43), vbCritical + vbQuestion + vbYesNo) = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        If Not (running) Then
            Dim f As frmData = frmData.DefInstance
            ' -1 tells frmData to ask for a new test's parameters rather than edit a row.
            f.ensayo = -1 'nuevo
            f.ShowDialog()
            ' frmData ends by hiding itself, after which Mono leaves this window disabled.
            Me.Enabled = True
            If f.abortar Then Exit Sub
            f = Nothing

            running = True
            ' In single-test mode, earlier tests are removed from the collection and the grid in
            ' step, front first, before the new one is added.
            If single_test Then
                total_ensayos = 0
                Do While (ensayos.Count > 0)
                    ensayos.Remove(1)
                    grd.Rows.RemoveAt(0)
                Loop
                DibujaCuadricula()
            End If

            ' añadirEnsayo makes the new test the last row and sets num_ensayo to it.
            ' InicioProceso then points canal at the test's empty array.
            añadirEnsayo(new_Name)
            test_springlen = new_springlen
            test_pct_start = new_pct_start
            test_pct_end = new_pct_end
            InicioProceso(True)
            SiguienteNombre()
            ultimo_ensayo = Microsoft.VisualBasic.Timer
            estado.Panels(3).Text = msg(96) 'Test comenzado
            If serie Then
                Try
                    com.Write("Z")
                Catch ex As Exception
                End Try
            End If
            ' ShowDialog blocks until frmRunning closes, normally through FinalEnsayo. The call to
            ' FinalEnsayo that follows then finds running False and returns.
            frmrunning_ = New frmRunning
            frmrunning_.ShowDialog()
            FinalEnsayo()

        Else
            'Test running
            FinalEnsayo()
        End If



    End Sub
    ''' <summary>
    ''' Stops the device and the test, then stores it. FinProceso fixes the peaks, the length cell
    ''' takes the number of captured samples, ActualizaEnsayo puts canal back into the collection,
    ''' and GuardarEnsayo writes the file. The running guard makes a second call do nothing.
    ''' </summary>
    Private Sub FinalEnsayo()
        If Not (running) Then Exit Sub
        frmrunning_.Close()
        frmData.DefInstance.Close()
        If serie Then
            Try
                com.Write("S")
            Catch ex As Exception
            End Try
        End If

        running = False
        estado.Panels(3).Text = msg(51) 'Test finalizado

        FinProceso()
        'guarda el ensayo
        nombre_antiguo = ""
        ' A test being captured is always the last row, because añadirEnsayo appends it.
        num_ensayo = total_ensayos - 1
        Dim row As DataGridViewRow = grd.Rows(num_ensayo)
        row.Cells("length").Value = contador
        row = Nothing
        ActualizaEnsayo()
        GuardarEnsayo()
        CargarValores()
        DibujaCuadricula()
        DibujaCuadricula()
    End Sub

    Private Sub mnGuardar_Click()
        GuardarEnsayo()
    End Sub

    Public Sub mnImprimir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnImprimir.Click
        Dim frmprinter As New frmImpresora
        frmprinter.imprimir()
    End Sub

    Public Sub mnAbrir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnAbrir.Click
        ' Several files can be chosen at once. A cancelled dialog leaves FileName empty, and any
        ' dialog error jumps to the end.
        Dim dialogo As System.Windows.Forms.OpenFileDialog = New System.Windows.Forms.OpenFileDialog
        With dialogo
            .FileName = ""
            .DefaultExt = "*.spr"
            .Title = msg(56)
            .Filter = msg(40)
            .Multiselect = True
            On Error GoTo error_abrir

            .ShowDialog()
            On Error GoTo 0
            If .FileName <> "" Then
                CargarGrupo(.FileNames)
            End If
        End With
error_abrir:

    End Sub
	
    ''' <summary>
    ''' Clears every test once ComprobarCambios allows it. canal becomes a fresh array of maxLength
    ''' + 1 rows, and the row clearing runs under cargando so grid events stay quiet.
    ''' </summary>
    Public Sub mnNuevo_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnNuevo.Click
        If Not (ComprobarCambios()) Then Exit Sub

        Do While ensayos.Count > 0
            ensayos.Remove(1)
        Loop
        ReDim canal(maxLength, 2)
        total_ensayos = 0
        cargando = True
        grd.Rows.Clear()
        cargando = False
        redibujar()

    End Sub

    Public Sub mnPreview_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnPreview.Click
        Dim fm As New frmImpresora
        fm.ShowDialog()
    End Sub
	
	Public Sub mnSalir_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnSalir.Click
        Me.Close()
		Exit Sub
	End Sub
	
    ''' <summary>
    ''' Copies the connected or disconnected icon from panel 4 or 5 into panel 3. Disabling and
    ''' re-enabling tmrRun restarts its interval.
    ''' </summary>
    Private Sub ActualizaImgConexion(ByRef activado As Boolean)
        estado_conexion = activado
        If activado Then
        estado.Panels(3).Icon = estado.Panels(4).Icon
            estado.Panels(3).Text = msg(61) 'Conectado
            tmrRun.Enabled = False : tmrRun.Enabled = True
        Else
        estado.Panels(3).Icon = estado.Panels(5).Icon
            estado.Panels(3).Text = msg(62) 'Desconectado
		End If
	End Sub

	''' <summary>
	''' Floors keep the scales finite: 0.5 for position, 5 for force and 1 for K. The floors are
	''' written back into the MAX_ fields. Example: ax = 600 and MAX_POS = 50 give escalaX = 600 /
	''' 50 × 0.9 = 10.8 px per unit, which leaves 10% of the width free.
	''' </summary>
	Public Sub CalcularEscalas()
        If MAX_POS < 0.5 Then MAX_POS = 0.5
		escalaX = (ax) / MAX_POS
        saltoX = calcularSalto(MAX_POS)
        escalaX *= 0.9
        If MAX_FORCE < 5 Then MAX_FORCE = 5
        escala_celula = (ay / MAX_FORCE) * 0.9
        salto_celula = calcularSalto(MAX_FORCE)
        If MAX_K < 1 Then MAX_K = 1
        escala_K = (ay / MAX_K) * 0.9
        salto_K = calcularSalto(MAX_K)
	End Sub
	
	''' <summary>
	''' Draws twice. The first pass, with dibujar False, skips the scales and the grid and replays
	''' every visible test, which gathers the MAX_ values. The second pass sizes the scales from
	''' those values and draws.
	''' </summary>
	Private Sub redibujar()
		
		DibujaCuadricula(,False)
		DibujaCuadricula()
        cargando = False
	End Sub
	
    ''' <summary>
    ''' Draws into im when given, as for printing, or into a fresh bitmap the size of curva,
    ''' disposing the old one. It clears the image, draws the position and force grids, then the
    ''' axes, then every visible test through RedibujarGraficas. Nothing is drawn while cargando is
    ''' set.
    ''' </summary>
    Public Sub DibujaCuadricula(Optional ByRef im As Image = Nothing, Optional ByVal dibujar As Boolean = True)
        Dim g As Graphics
        With Me
            If curva.Width = 0 Or curva.Height = 0 Then Exit Sub
            If im Is Nothing Then
                If Not .curva.Image Is Nothing Then .curva.Image.Dispose()
                .curva.Image = New Bitmap(curva.Width, .curva.Height)
                im = curva.Image
            End If
            If im.Width = 0 Or im.Height = 0 Then Exit Sub

            Dim fnt As Font
            g = Graphics.FromImage(im)
            fnt = New Font("Times", 8.25!, FontStyle.Regular)
            If cargando Then g.Dispose() : fnt.Dispose() : Exit Sub
            Me.Cursor = Cursors.WaitCursor
            ' Drawing size comes from the target image, so a printed page is scaled to its own
            ' size.
            ax = (im.Width - ox)
            oy = (im.Height * 0.9)
            ay = (im.Height * 0.9)
            If imprimiendo Then g.Clear(Color.White) Else g.Clear(Color.Black)
            If dibujar Then
                CalcularEscalas()
            End If
            ' A zero escalaX would give the grid loops below a zero step, so drawing stops here.
            If escalaX = 0 Then g.Dispose() : fnt.Dispose() : Exit Sub

            Dim pas As Single
            pv.DashStyle = Drawing2D.DashStyle.Dot

            Dim pos_sig As Double = 0
            Dim pf As Brush
            If dibujar Then
                ' Vertical lines are escalaX × saltoX pixels apart, labelled in position units.
                ' For example, escalaX = 10.8 and saltoX = 5 put them 54 px apart, labelled 0, 5,
                ' 10 and so on.
                For pas = 0 To ax Step (escalaX * saltoX)
                    g.DrawLine(pv, pas + ox, 0, pas + ox, ay * 2)
                    g.DrawString(redondeo(pos_sig, dec_pos), fnt, Brushes.Green, pas + ox, ay)
                    pos_sig += saltoX
                Next
            End If

            If dibujar Then
                pos_sig = 0
                ' Force lines are mirrored above and below the axis, with negative labels
                ' underneath. The limit of ay - 10 keeps the top label inside the image.
                For pas = 0 To ay - 10 Step (escala_celula * salto_celula)
                    g.DrawLine(pv, ml, ay - pas, im.Width - ml, ay - pas)
                    g.DrawLine(pv, ml, ay + pas, im.Width - ml, ay + pas)
                    If pas > 0 Then
                        g.DrawString(redondeo(pos_sig, 1), fnt, Brushes.Red, 0,
                                           ay - pas - 7)
                        g.DrawString(redondeo(-pos_sig, 1), fnt, Brushes.Red, 0,
                                           ay + pas - 7)
                    End If
                    pos_sig += salto_celula
                Next pas
                g.DrawString(str_force, fnt, Brushes.Red, 0, ay - 7)
                If imprimiendo Then pf = Brushes.DarkOrange Else pf = Brushes.Yellow
            End If

            '-------------------------------------------------------
            'Ejes
            '-------------------------------------------------------
            pv.DashStyle = Drawing2D.DashStyle.Solid
            g.DrawLine(pv, ox, 0, ox, ay * 2)
            g.DrawLine(pv, ml, ay, im.Width - ml, ay)
            ' The tests are drawn with the same Graphics, so they sit on top of the grid.
            RedibujarGraficas(im, g, dibujar)
            g.Dispose() : fnt.Dispose()
            Me.Cursor = Cursors.Default
        End With
    End Sub
	
    ''' <summary>
    ''' Reads the device stream one byte at a time. The static n tracks the position inside a
    ''' three-byte frame: a tag byte 'P' or 'C', then the low byte, then the high byte. Because n and
    ''' the bytes read so far are static, a frame split across ticks carries on at the next tick. Any
    ''' exception ends the tick silently.
    ''' </summary>
    Private Sub tmrReadCommPort_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrReadCommPort.Tick
        ' The interval only ever settles at 500 ms. Each tick empties whatever input is waiting.
        tmrReadCommPort.Interval = 500
        Static n As Short
        Static static_ch As String
        Static static_count As Integer
        Static static_HL As Byte
        Dim buffer() As Byte
        Dim ch As String
        Dim hasta As Date
        Try
            With com
                ' A 1 ms timeout keeps each read short, so the tick ends soon after the input runs
                ' dry.
                .Timeout = 1
                Do
                    ' A -1 from Read is treated as no byte waiting, which ends the tick.
                    While Not (.Read(1) = -1)
                        ' The status bar shows the sample count every 20 samples.
                        If running And contador Mod 20 = 0 Then estado.Panels.Item(3).Text = msg(32) & "... " & contador 'Ensayo X
                        buffer = com.InputStream
                        If UBound(buffer) < 0 Then Exit Sub
                        conectado = True
                        Select Case n
                            Case 0
                                Select Case buffer(0)
                                    Case 80, 67
                                        static_ch = Chr(buffer(0))
                                    ' Byte 35 ("#") starts a text line that is read up to a
                                    ' carriage return (13) and passed to ProcesaCadenas. Setting n
                                    ' to -1 returns it to 0 at the end of the loop, so the next
                                    ' byte is read as a tag again.
                                    Case 35
                                        n = -1 'como si no hubiera entrado
                                        ch = Chr(buffer(0))
                                        ' A line cut before its enter is given up after a second.
                                        hasta = Now.AddSeconds(1)
                                        Do
                                            Do While .Read(1) = -1 'esperar hasta que haya chars hasta el enter
                                                If Now > hasta Then Exit Sub
                                            Loop
                                            If UBound(buffer) < 0 Then Exit Sub
                                            buffer = com.InputStream
                                            ch = ch & Chr(buffer(0))
                                        Loop Until buffer(0) = 13
                                        ProcesaCadenas(ch)
                                    ' A byte that is not a tag is skipped, which brings the reader
                                    ' back into step with the frames.
                                    Case Else
                                        n = -1
                                End Select
                            Case 1
                                'LSB
                                static_HL = buffer(0)
                            Case 2 'MSB
                                static_count = buffer(0)
                                ' The value is the high byte × 256 plus the low byte. For example,
                                ' a low byte of 16 and a high byte of 3 give 3 × 256 + 16 = 784.
                                Me.ProcesarDato(static_ch, static_count * 256 + static_HL)
                        End Select
                        n = n + 1
                        If n > 2 Then n = 0

                    End While
                    Exit Sub
                Loop
            End With
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Takes one decoded reading. "P" updates the position in millimetres. "C" updates the force
    ''' and, while a test runs, may store a sample, so a sample pairs the latest position with each
    ''' new load reading.
    ''' </summary>
    Private Sub ProcesarDato(ByRef ch As String, ByRef dato As Integer)
        Static k As Integer
        Dim i As Integer
        Select Case ch
            Case "P"
                eco = True
                ' A position reading of 1023 is dropped and the last position is kept.
                If dato = 1023 Then
                    Exit Sub
                End If
                position = dato
                ' scale_ch_pos is pot_len / 1023. With pot_len 150, zero 0 and a reading of 512,
                ' the position is 512 × 150 / 1023, about 75.07 mm.
                pos_mm = (position - position_zero) * scale_ch_pos
            Case "C"
                eco = True
                cell = dato
                load_cell_raw_filtered(0) = cell
                ' Chained smoothing: element 0 holds the raw count, and each later element moves
                ' one fifth of the way towards the element before it. Elements still at 0 are
                ' seeded with the raw count, so the filter starts without a ramp from zero.
                For i = 1 To load_cell_raw_filtered.GetLength(0) - 1
                    If load_cell_raw_filtered(i) = 0 Then
                        load_cell_raw_filtered(i) = cell
                    Else
                        load_cell_raw_filtered(i) = (load_cell_raw_filtered(i) * 4 + load_cell_raw_filtered(i - 1)) / 5
                    End If
                Next

                ' The count is measured from cell_zero with its sign reversed, and flipped again
                ' when invert_cell is set. With cell 31000, zero 32000 and a scale of 0.1, the
                ' force is -(-1000) × 0.1 = 100.
                cell_kg = (-(cell - cell_zero) * scale_ch_cell) * IIf(invert_cell, -1, 1)
                cell_kg_filtered = (-(load_cell_raw_filtered(load_cell_raw_filtered.GetLength(0) - 1) - cell_zero) * scale_ch_cell) * IIf(invert_cell, -1, 1)
                ' The travel as a percentage of test_maxdispl, which is spring length minus coils
                ' × wire diameter. A zero maximum leaves it at 0.
                If test_maxdispl <> 0 Then
                    pos_pct = (pos_mm / test_maxdispl) * 100
                Else
                    pos_pct = 0
                End If
                If running Then
                    ' The test ends when the next index would pass the end of canal or the travel
                    ' passes 99%.
                    If contador > UBound(canal) Or pos_pct > 99 Then
                        BotonPulsado()
                        ' Once the test has ended, canal holds a saved test and takes no sample.
                        If Not running Then Exit Sub
                    End If
                    ' Between passes, no sample is taken until the travel falls back to
                    ' test_pct_start. The first sample of the new pass is then flagged so it is
                    ' not joined to the old pass.
                    If Not (estado_vuelta) Then
                        velocidad = 0
                        If pos_pct > test_pct_start Then Exit Sub
                        primero = True
                        estado_vuelta = True
                        pos_ant = position
                    End If
                    ' Only rising positions store a sample, so a return stroke adds nothing. The
                    ' speed is the count change × 20.
                    If position > pos_ant + inc_pos Then
                        If primero Then
                            velocidad = 0
                        Else
                            velocidad = (position - pos_ant) * 20
                        End If

                        pos_ant = position
                        canal(contador, 0) = pos_mm
                        canal(contador, 1) = cell_kg
                        proceso()
                        ' Passing test_pct_end ends the pass. vuelta counts completed passes.
                        If pos_pct > test_pct_end Then
                            vuelta += 1
                            estado_vuelta = False
                        End If

                    End If
                End If
                ' The form is repainted every tenth load reading.
                k += 1
                If k >= 10 Then
                    k = 0
                    Me.Refresh()
                End If
        End Select

    End Sub
	
	Private Sub ProcesaCadenas(ByRef texto As String)
        ' A line starting with "#SHK" or "#SPR" is taken as the device's greeting and marks it
        ' connected.
        If Microsoft.VisualBasic.Left(texto, 4) = "#SHK" Or Microsoft.VisualBasic.Left(texto, 4) = "#SPR" Then
            eco = True
            conectado = True
            ActualizaImgConexion(True)
            If Not fauto Is Nothing Then fauto.version = texto
        End If

	End Sub
    ''' <summary>
    ''' Replays every test whose "see" box is ticked. The shared num_ensayo is the loop variable, so
    ''' InicioProceso and FinProceso work on the right row, and afterwards it is left on the last
    ''' row. total_ensayos is also reset to the grid's row count here.
    ''' </summary>
    Public Sub RedibujarGraficas(ByVal im As Image, ByVal gr As Graphics, Optional ByVal dibujar As Boolean = True)
        Inicializar(dibujar)
        total_ensayos = grd.Rows.Count
        If total_ensayos > 0 Then
            For num_ensayo = 0 To total_ensayos - 1
                If grd.Item("see", num_ensayo).Value Then
                    InicioProceso(dibujar)
                    ' proceso raises contador itself, so the loop stops once contador reaches
                    ' test_length - 1.
                    Do While (contador < (test_length - 1))
                        proceso(im, gr)
                    Loop
                    FinProceso(im, gr)
                End If
            Next
        End If
        num_ensayo = total_ensayos - 1
        estado.Panels(1).Text = total_ensayos & " " & msg(58) 'ensayos"
    End Sub

    ''' <summary>
    ''' Loads each chosen file in turn and draws once at the end.
    ''' </summary>
    Private Sub CargarGrupo(ByRef cadena() As String)
        If UBound(cadena) = -1 Then Exit Sub
        Dim i As Short
        For i = 0 To UBound(cadena)
            CargarEnsayo(cadena(i))
        Next
        DibujaCuadricula()
    End Sub
    ''' <summary>
    ''' The folder part of the name becomes the current directory. Later saves therefore go to this
    ''' folder. A "/" separator, as Mono's dialogs give, counts as "\".
    ''' </summary>
    Private Sub CargarEnsayo(ByRef filename As String)
        filename = Replace(filename, "/", "\")
        Dim ch1 As Integer
        Dim aux As String = filename
        Dim path As String
        ' Finds the last backslash. path becomes the folder and aux the bare file name.
        Do
            ch1 = InStr(ch1 + 1, filename, "\")
            If ch1 > 0 Then
                path = Microsoft.VisualBasic.Left(filename, ch1 - 1)
                aux = Mid(filename, ch1 + 1)
            End If
        Loop While ch1
        If path <> "" Then Cambiar_dir(path)
        ' A file that does not end in ".spr" only changes the directory.
        If LCase(Microsoft.VisualBasic.Right(filename, 4)) <> ".spr" Then Exit Sub
        Dim tmpl, valor As String
        Dim row As System.Windows.Forms.DataGridViewRow
        num_ensayo = total_ensayos

        ' File number 1 is also used by GuardarEnsayo, so the two must not overlap.
        FileOpen(1, filename, OpenMode.Input)
        If LCase(Microsoft.VisualBasic.Right(aux, 4)) = ".spr" Then aux = Microsoft.VisualBasic.Left(aux, Len(aux) - 4)
        ' The row is created with the upper-case file name and the default parameters. The header
        ' lines below overwrite the cells they name.
        row = añadirEnsayo(UCase(aux))
        row.Cells("date").Value = CStr(FileDateTime(filename))
        Dim coil_count, wire_dia As Single
        contador = 0
        ' The key and value of each header line come from parse, split on "=". Unknown keys are
        ' skipped, and the "#" line ends the header.
        Do While Not (EOF(1)) And Not (tmpl = "#")
            Input(1, tmpl)
            Call parse(tmpl, valor, "=")
            tmpl = LCase(tmpl)
            If tmpl <> "" Then
                Select Case tmpl
                    Case "max_force" : row.Cells("maxforce").Value = valor
                    Case "comments" : row.Cells("comment").Value = valor
                    Case "datetime" : row.Cells("date").Value = valor
                    Case "spring_len" : row.Cells("spring_len").Value = valor : test_springlen = Val(valor)
                    Case "coil_count" : row.Cells("coil_count").Value = valor : coil_count = Val(valor)
                    Case "wire_dia" : row.Cells("wire_dia").Value = valor : wire_dia = Val(valor)
                    Case "pct_start" : row.Cells("pct_start").Value = valor : test_pct_start = Val(valor)
                    Case "pct_end" : row.Cells("pct_end").Value = valor : test_pct_end = Val(valor)
                    Case "preload" : row.Cells("preload").Value = valor : test_preload = Val(valor)
                    Case "length" : test_length = Val(valor)
                    Case "units" : row.Cells("units").Value = valor : test_units = valor
                End Select
            End If
        Loop
        ' Example: spring_len 100, coil_count 5 and wire_dia 3 give 100 - 5 × 3 = 85.
        test_maxdispl = test_springlen - coil_count * wire_dia
        ' canal is resized to the stored length, and the samples are read as position and force
        ' pairs.
        ReDim canal(test_length, 2)
        Dim i As Short
        Dim pos As Single
        For contador = 0 To test_length - 1
            For i = 0 To 1
                Input(1, pos)
                canal(contador, i) = pos
            Next
        Next
        row.Cells("length").Value = test_length
        FileClose(1)
        ' Replaces the empty array that añadirEnsayo added with the data just read. The replay
        ' after it fills the peak-force and K cells.
        ActualizaEnsayo()
        InicioProceso(True)
        Do While (contador < (test_length - 1))
            proceso()
        Loop
        FinProceso()
        CargarValores()

    End Sub
    ''' <summary>
    ''' Builds the key=value header that CargarEnsayo reads back. CargarEnsayo has no case for
    ''' version, start_pos or end_pos, so those stay in the file only.
    ''' </summary>
    Private Function Cabecera() As String
        Dim row As DataGridViewRow = grd.Rows(num_ensayo)
        Dim s As String = app_name & " " & fecha_software & Chr(13) & Chr(10)
        s = s & "version=" & version_software & Chr(13) & Chr(10)
        s = s & "max_force=" & row.Cells("maxforce").Value & Chr(13) & Chr(10)
        s = s & "comments=" & row.Cells("comment").Value & Chr(13) & Chr(10)
        s = s & "datetime=" & row.Cells("date").Value & Chr(13) & Chr(10)
        s = s & "spring_len=" & row.Cells("spring_len").Value & Chr(13) & Chr(10)
        s = s & "coil_count=" & row.Cells("coil_count").Value & Chr(13) & Chr(10)
        s = s & "wire_dia=" & row.Cells("wire_dia").Value & Chr(13) & Chr(10)
        s = s & "pct_start=" & row.Cells("pct_start").Value & Chr(13) & Chr(10)
        s = s & "start_pos=" & row.Cells("start_pos").Value & Chr(13) & Chr(10)
        s = s & "pct_end=" & row.Cells("pct_end").Value & Chr(13) & Chr(10)
        s = s & "end_pos=" & row.Cells("end_pos").Value & Chr(13) & Chr(10)
        s = s & "preload=" & row.Cells("preload").Value & Chr(13) & Chr(10)
        s = s & "length=" & row.Cells("length").Value & Chr(13) & Chr(10)
        s = s & "units=" & row.Cells("units").Value & Chr(13) & Chr(10)
        Cabecera = s
    End Function
    ''' <summary>
    ''' Writes the test at num_ensayo to CurDir under its grid name, as ".spr" or as ";"-separated
    ''' ".csv". canal is reloaded from the collection first, so the data written belongs to that row
    ''' even when another test was replayed last.
    ''' </summary>
    Public Sub GuardarEnsayo(Optional ByVal excel_format As Boolean = False)
        ' Guarda los datos del ensayo actual
        If total_ensayos = 0 Then Exit Sub
        canal = ensayos.Item(num_ensayo + 1)
        Dim extension As String
        Dim atributos As Short
        Dim row As DataGridViewRow
        Dim fname As String
        Dim path As String
        path = CurDir()
        extension = IIf(excel_format, ".csv", ".spr")
        If Microsoft.VisualBasic.Right(path, 1) <> "\" Then path = path & "\"
        row = grd.Rows(num_ensayo)
        ' A file under the old name is removed before writing, after the user agrees to clear a
        ' read-only flag.
        If Dir(path & nombre_antiguo & extension) <> "" Then
            atributos = GetAttr(path & nombre_antiguo & extension)
            ' Bit 1 is the read-only attribute. It is cleared after the user agrees, and
            ' atributos And -2 keeps every other attribute.
            If atributos And 1 Then
                If MsgBox(msg(65), MsgBoxStyle.Information + MsgBoxStyle.YesNo) =
                    MsgBoxResult.No Then
                    Exit Sub
                Else
                    On Error GoTo cant_save
                    SetAttr(path & nombre_antiguo & extension, atributos And -2)
                    On Error GoTo 0
                End If
            End If
            Kill(path & nombre_antiguo & extension)
        End If

        fname = path & row.Cells("name").Value & extension
        FileOpen(1, fname, OpenMode.Output, OpenAccess.Write)

        If excel_format Then
            ' Replacing "=" with "=;" puts each header key and value in their own spreadsheet
            ' columns.
            Print(1, Replace(Cabecera, "=", "=;")) : Print(1, Chr(13) & Chr(10))
            Print(1, msg(21) & ";" & msg(57) & ";" & Chr(13) & Chr(10))
        Else
            Print(1, Cabecera) : Print(1, "#" & Chr(13) & Chr(10))
        End If
        ' The number of rows written comes from the row's length cell, not from the size of canal.
        test_length = Val(row.Cells("length").Value)
        Dim pos, pos2 As Short
        For pos = 0 To test_length - 1
            For pos2 = 0 To 1
                ' The ".spr" format uses Str, which always writes a "." decimal point, matching
                ' how Val reads the file back.
                Print(1, IIf(excel_format, canal(pos, pos2), Str(canal(pos, pos2))))
                If pos2 < 1 Then Print(1, IIf(excel_format, ";", ","))
            Next
            Print(1, Chr(13) & Chr(10))
        Next
        estado.Panels(3).Text = msg(80) 'Ensayo guardado
        FileClose(1)
        Exit Sub
' Only a failure to clear the read-only flag arrives here.
cant_save:
        MsgBox(msg(66), MsgBoxStyle.Exclamation)
    End Sub

    ''' <summary>
    ''' Appends a grid row and a matching empty array of maxLength + 1 samples. Row total_ensayos -
    ''' 1 and collection item total_ensayos stay paired, and the new row becomes num_ensayo. Cells
    ''' take the new_ values rounded to one decimal, with preload 0 and the current date.
    ''' </summary>
    Public Function añadirEnsayo(ByRef nombre As String) As DataGridViewRow
        ' añade un nuevo ensayo con el nombre dado
        Dim row As System.Windows.Forms.DataGridViewRow
        total_ensayos += 1
        num_ensayo = total_ensayos - 1
        ' cargando keeps the grid's events from acting on the half-filled row.
        cargando = True
        'Añadir registro en grd
        Try
            grd.Rows.Add()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, Nothing)
        End Try
        cargando = False
        row = grd.Rows(grd.Rows.Count - 1)
        ReDim canal(maxLength, 2)
        ensayos.Add(canal)
        row.Cells("see").Value = True
        row.Cells("name").Value = nombre
        row.Cells("comment").Value = new_comment
        row.Cells("averageK").Value = ""
        row.Cells("maxforce").Value = ""
        row.Cells("spring_len").Value = redondeo(new_springlen, 1)
        row.Cells("coil_count").Value = redondeo(new_coil_count, 1)
        row.Cells("wire_dia").Value = redondeo(new_wire_dia, 1)
        row.Cells("pct_start").Value = redondeo(new_pct_start, 1)
        row.Cells("start_pos").Value = redondeo(new_start_pos, 1)
        row.Cells("pct_end").Value = redondeo(new_pct_end, 1)
        row.Cells("end_pos").Value = redondeo(new_end_pos, 1)
        row.Cells("preload").Value = 0
        row.Cells("date").Value = Now
        row.Cells("units").Value = str_pos
        cargando = False
        estado.Panels(1).Text = total_ensayos & " ensayos"
        Return row
    End Function

    Private Sub CambiarColores()

    End Sub
    ''' <summary>
    ''' Reads every setting with a default. scale_ch_pos is always derived as pot_len / 1023, so
    ''' with the default 150 each count is about 0.147 mm. Running under cargando keeps GuardarINI
    ''' and drawing from acting on half-loaded values.
    ''' </summary>
    Private Sub CargarINI()
        ' Carga las opciones iniciales del programa
        With Me
            cargando = True
            ruta = GetSetting("SpringAnalyzer", "main", "path", "")
            puerto = Val(GetSetting("SpringAnalyzer", "main", "commport", "2"))
            idioma = GetSetting("SpringAnalyzer", "main", "language", "english")
            units = Val(GetSetting("SpringAnalyzer", "main", "units", "0"))
            single_test = Val(GetSetting("SpringAnalyzer", "main", "single_test", 1))
            logo = Val(GetSetting("SpringAnalyzer", "main", "logo", 1))
            apaisado = Val(GetSetting("SpringAnalyzer", "main", "landscape", "1"))
            tabla = Val(GetSetting("SpringAnalyzer", "main", "table", "0"))
            color_print = Val(GetSetting("SpringAnalyzer", "main", "color_print", "1"))
            invert_cell = Val(GetSetting("SpringAnalyzer", "main", "invert_cell", "0"))
            position_step = Val(GetSetting("SpringAnalyzer", "main", "position_step", "5"))
            maxLength = Val(GetSetting("SpringAnalyzer", "main", "maxlength", "3100"))

            new_Name = GetSetting("SpringAnalyzer", "test", "test_name", "TEST_001")
            ' A stored empty name falls back to the default, so new tests always have a name.
            If new_Name = "" Then new_Name = "TEST_001"
            new_comment = GetSetting("SpringAnalyzer", "test", "comment", "")
            new_springlen = Val(GetSetting("SpringAnalyzer", "test", "springlen", "100"))
            new_coil_count = Val(GetSetting("SpringAnalyzer", "test", "coilcount", "5"))
            new_wire_dia = Val(GetSetting("SpringAnalyzer", "test", "wirediameter", "3"))
            new_pct_start = Val(GetSetting("SpringAnalyzer", "test", "pct_start", "30"))
            new_pct_end = Val(GetSetting("SpringAnalyzer", "test", "pct_end", "70"))

            dyno_name = GetSetting("SpringAnalyzer", "dyno", "machine_name", "SpringAnalyzer-1")
            pot_len = Val(GetSetting("SpringAnalyzer", "dyno", "pot_len", "150"))
            scale_ch_pos = pot_len / 1023
            scale_ch_cell = Val(GetSetting("SpringAnalyzer", "dyno", "scale_ch_cell", "0.1"))
            cell_zero = Val(GetSetting("SpringAnalyzer", "dyno", "zero_cell", "32000"))
            position_zero = Val(GetSetting("SpringAnalyzer", "dyno", "zero_pot", "0"))
            With frmData.DefInstance
                .ensayo = -1
            End With
            MAX_POS = Val(GetSetting("SpringAnalyzer", "scale", "max_pos", 10))
            MAX_FORCE = Val(GetSetting("SpringAnalyzer", "scale", "max_force", 10))
            .chkLine.Checked = Val(GetSetting("SpringAnalyzer", "options", "regresion", 0)) = 1
            CargarColor()
            cargando = False
        End With
    End Sub
	


    ''' <summary>
    ''' scale_ch_pos is written, but CargarINI always recomputes it from pot_len. Column widths are
    ''' stored under the column's name, 0 for a hidden column.
    ''' </summary>
    Public Sub GuardarINI()
        With Me
            ' Nothing is saved while cargando is set.
            If cargando Then Exit Sub
            SaveSetting("SpringAnalyzer", "main", "path", ruta)
            SaveSetting("SpringAnalyzer", "main", "commport", Str(puerto))
            SaveSetting("SpringAnalyzer", "main", "language", idioma)
            SaveSetting("SpringAnalyzer", "main", "units", Str(units))
            SaveSetting("SpringAnalyzer", "main", "single_test", Str(single_test))
            SaveSetting("SpringAnalyzer", "main", "landscape", Str(apaisado))
            SaveSetting("SpringAnalyzer", "main", "table", Str(tabla))
            SaveSetting("SpringAnalyzer", "main", "color_print", Str(color_print))
            SaveSetting("SpringAnalyzer", "main", "invert_cell", Str(invert_cell))
            SaveSetting("SpringAnalyzer", "main", "position_step", Str(position_step))
            SaveSetting("SpringAnalyzer", "main", "maxlength", Str(maxLength))

            SaveSetting("SpringAnalyzer", "test", "test_name", new_Name)
            SaveSetting("SpringAnalyzer", "test", "comment", new_comment)
            SaveSetting("SpringAnalyzer", "test", "springlen", Str(new_springlen))
            SaveSetting("SpringAnalyzer", "test", "coilcount", Str(new_coil_count))
            SaveSetting("SpringAnalyzer", "test", "wirediameter", Str(new_wire_dia))
            SaveSetting("SpringAnalyzer", "test", "pct_start", Str(new_pct_start))
            SaveSetting("SpringAnalyzer", "test", "pct_end", Str(new_pct_end))

            SaveSetting("SpringAnalyzer", "dyno", "machine_name", dyno_name)
            SaveSetting("SpringAnalyzer", "dyno", "pot_len", Str(pot_len))
            SaveSetting("SpringAnalyzer", "dyno", "scale_ch_pos", Str(scale_ch_pos))
            SaveSetting("SpringAnalyzer", "dyno", "scale_ch_cell", Str(scale_ch_cell))
            SaveSetting("SpringAnalyzer", "dyno", "zero_cell", Str(cell_zero))
            SaveSetting("SpringAnalyzer", "dyno", "zero_pot", Str(position_zero))
            SaveSetting("SpringAnalyzer", "scale", "max_pos", Str(MAX_POS))
            SaveSetting("SpringAnalyzer", "scale", "max_force", Str(MAX_FORCE))
            SaveSetting("SpringAnalyzer", "options", "regresion", CStr(IIf(.chkLine.Checked, 1, 0)))
        End With
        Dim i As Short
        For i = 0 To grd.Columns.Count - 1
            SaveSetting("SpringAnalyzer", "columns", grd.Columns(i).Name, Str(IIf(grd.Columns(i).Visible, grd.Columns(i).Width, 0)))
        Next
    End Sub
    ''' <summary>
    ''' The chart maxima are reset only when tests exist, so an empty chart keeps its last scale.
    ''' </summary>
    Public Sub Inicializar(Optional ByVal dibujar As Boolean = True)
        'Inicializar variables
        If grd.Rows.Count > 0 Then
            MAX_POS = 0
            MAX_K = 0
            MAX_FORCE = 0
        End If

        pos_ant = 0
    End Sub
    ''' <summary>
    ''' Must run before proceso. It zeroes the per-test state and points canal at collection item
    ''' num_ensayo + 1. It then reads the parameters back from the grid row with Val, so an edited
    ''' cell changes the next replay. estado_vuelta starts True, so a capture begins with the first
    ''' rising sample.
    ''' </summary>
    Public Sub InicioProceso(Optional ByVal dibujar As Boolean = True)
        With Me
            contador = 0
            antx = ox : anty = 0 : antyk = 0
            maxpos = 0 : maxk = 0 : maxForce = 0
            averageK = 0
            pos_a = 0 'pos anterior
            force_a = 0 'fuerza anterior
            pos_ini = 0 : pos_fin = 0 : force_ini = 0 : force_fin = 0
            pos_pct = 0
            pos_c_ini = 0 : pos_c_fin = 0
            primero = True
            velocidad = 0
            vuelta = 0
            estado_vuelta = True
            canal = ensayos.Item(num_ensayo + 1)
            Dim row As DataGridViewRow = grd.Rows(num_ensayo)

            Dim coil_count, wire_dia As Single
            test_springlen = Val(row.Cells("spring_len").Value)
            coil_count = Val(row.Cells("coil_count").Value)
            wire_dia = Val(row.Cells("wire_dia").Value)
            test_maxdispl = test_springlen - coil_count * wire_dia
            test_pct_start = Val(row.Cells("pct_start").Value)
            test_pct_end = Val(row.Cells("pct_end").Value)
            test_length = Val(row.Cells("length").Value)
            test_preload = Val(row.Cells("preload").Value)

            ' Each test gets pens in its own colours from ColorCanal.
            pr = New Pen(ColorTranslator.FromOle(ColorCanal(num_ensayo, 0)), 1)
            pa = New Pen(ColorTranslator.FromOle(ColorCanal(num_ensayo, 1)), 1)
        End With
    End Sub
    ''' <summary>
    ''' Finishes a pass over one test. It fixes the end point, raises the chart maxima, computes K,
    ''' and writes the peak force, K and length into the row. Without a Graphics, as from
    ''' CargarValores, the regression line is not drawn.
    ''' </summary>
    Private Sub FinProceso(Optional ByVal im As Image = Nothing, Optional ByVal gr As Graphics = Nothing)
        'Final del ensayo
        Dim averageK_pr As Single
        If total_ensayos <= 0 Then Exit Sub   'no hay ensayos
        ' When the travel never reached test_pct_end, the peak position and force and the last
        ' index stand in for the end point.
        If pos_fin = 0 Then
            pos_fin = maxpos : force_fin = maxForce : pos_c_fin = contador
        End If

        If maxpos > MAX_POS Then MAX_POS = maxpos
        If maxForce > MAX_FORCE Then MAX_FORCE = maxForce
        If maxk > MAX_K Then MAX_K = maxk
        averageK = 0
        ' The K value is the change in force over the change between the start and end crossings.
        ' Equal crossings leave it at 0. Regresion is then given the sample range, and the line
        ' and K cell use the values as they stand after that call.
        If pos_fin - pos_ini <> 0 Then averageK = (force_fin - force_ini) / (pos_fin - pos_ini)
        Regresion(pos_c_ini, pos_c_fin, averageK, averageK_pr, test_preload)

        Dim pos_max, force_max As Single
        pos_max = test_maxdispl
        ' The line runs from the force axis at averageK_pr to the full travel. For example,
        ' test_maxdispl 85, averageK 2 and averageK_pr 10 give a force of 85 × 2 + 10 = 180.
        force_max = (test_maxdispl * averageK) + averageK_pr
        Dim p As Pen
        If chkLine.Checked And Not (gr Is Nothing) Then
            p = New Pen(Color.Violet)
            gr.DrawLine(p, 0, ay - (averageK_pr * escala_celula),
                pos_max * escalaX + ox,
                ay - force_max * escala_celula)
        End If
        ' Guards the cell update when the row index is out of range, as on an empty grid.
        If grd.Rows.Count = 0 Or num_ensayo > grd.Rows.Count - 1 Then Exit Sub
        With grd.Rows(num_ensayo)
            .Cells("maxforce").Value = redondeo(maxForce, 1)
            .Cells("averageK").Value = redondeo(averageK, 2)
            .Cells("length").Value = test_length
        End With
    End Sub

    ''' <summary>
    ''' Port 0 means no port. Any open port is closed first, the new one opens at 115200 baud, 8N1,
    ''' and the read timer starts before "E" is sent. Returns True on success. On failure it shows
    ''' the error unless nomsg is set and returns without setting a value.
    ''' </summary>
    Public Function AbrirPuerto(ByRef p As Short, Optional ByVal nomsg As Boolean = False)
        puerto = p
        If p = 0 Then
            puerto = 0 : Exit Function
        End If

        If com.IsOpen = True Then com.Close()

        On Error GoTo Errr
        com.Open(p, 115200, 8, Rs232.DataParity.Parity_None, Rs232.DataStopBit.StopBit_1, 32000)
        tmrReadCommPort.Enabled = True
        com.Write("E")
        puerto = p
        serie = com.IsOpen
        AbrirPuerto = True
        Exit Function
Errr:
        If Not (nomsg) Then MsgBox(Err.Description, MsgBoxStyle.Information, "COM" & puerto)
        On Error Resume Next
    End Function

    ''' <summary>
    ''' Makes two attempts. An empty or unusable folder falls back to C:\TMP\, which is created when
    ''' missing. The folder reached is written back through the ByRef argument and shown in the
    ''' title bar.
    ''' </summary>
    Private Sub Cambiar_dir(ByRef directorio As String)
        Dim intento As Short
        ' Cambia el directorio por el directorio por defecto
        For intento = 1 To 2
            If directorio = "" Then
                directorio = "C:\TMP\"
                On Error Resume Next
                MkDir(directorio)
                On Error GoTo 0
            End If
            On Error Resume Next
            ChDir(directorio)
            If Err.Number Then
                MsgBox(Err.Description, MsgBoxStyle.Information)
                directorio = ""
            Else
                Exit For
            End If
            On Error GoTo 0
        Next
        ruta = directorio
        Me.Text = app_name & ". V" & version_software & "  " & directorio
    End Sub
	

    Private Sub curva_DoubleClick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles curva.DoubleClick
        DibujaCuadricula()
    End Sub

  
    Private Sub cmdMenu_0_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_0.Click

        mnNuevo_Click(mnNuevo, New System.EventArgs())
    End Sub

    Private Sub cmdMenu_1_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_1.Click

        mnAbrir_Click(mnAbrir, New System.EventArgs())
    End Sub

   
    Private Sub cmdMenu_2_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_2.Click

        mnGuardarComo_Click(mnGuardarComo, New System.EventArgs())
    End Sub

    Private Sub cmdMenu_3_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_3.Click

        mnDir_Click(mnDir, New System.EventArgs())
    End Sub

    Private Sub cmdMenu_4_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_4.Click

        mnRun_Click(mnRun, New System.EventArgs())
    End Sub

    Private Sub cmdMenu_5_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_5.Click

        mnPreview_Click(mnPreview, New System.EventArgs())
    End Sub

    Private Sub cmdMenu_6_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_6.Click

        mnImprimir_Click(mnImprimir, New System.EventArgs())
    End Sub

    Private Sub cmdMenu_7_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_7.Click

        mnConfiguracion_Click(mnConfiguracion, New System.EventArgs())
    End Sub
    Private Sub cmdMenu_8_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdMenu_8.Click

        mnAcerca_Click(mnAcerca, New System.EventArgs())
    End Sub

    
    ''' <summary>
    ''' Replaces collection item num_ensayo + 1 with canal at the same position. When it is not the
    ''' last item, the array is inserted before the item that moved up after the removal. For
    ''' example, with 3 tests and num_ensayo 0, item 1 is removed and the new array goes back in
    ''' front of the new item 1.
    ''' </summary>
    Private Sub ActualizaEnsayo()
        ensayos.Remove(num_ensayo + 1)
        If num_ensayo < total_ensayos - 1 Then
            ensayos.Add(canal, , num_ensayo + 1)
        Else
            ensayos.Add(canal)
        End If
    End Sub

    Private Function EnsayoVacio() As Boolean
        Dim pos_sig As Integer
        Dim sum, maxa, maxf As Single
        For pos_sig = 1 To test_length
            sum += canal(pos_sig, 0)
            If canal(pos_sig, 0) > maxa Then maxa = canal(pos_sig, 0)

        Next
		
        If sum < maxa * maxf * 0.2 Then EnsayoVacio = True

    End Function
    ''' <summary>
    ''' Handles sample contador of canal. It scales it, tracks the peaks and the point-to-point
    ''' slope K, draws the segment from the previous point, marks the first crossings of the start
    ''' and end percentages, and advances contador. Without an image it draws straight onto curva's
    ''' bitmap, as during a live test, and disposes only the Graphics it created.
    ''' </summary>
    Public Sub proceso(Optional ByVal im As Image = Nothing, Optional ByVal gr As Graphics = Nothing)

        ' Dibuja los datos en el puntero gr
        Dim pos, force As Single
        ' Example: a stored position of 20 with coef_pos 1 and preload 0 maps to x = 20 × 10.8 +
        ' ox = 216 + ox when escalaX is 10.8.
        pos = (canal(contador, 0) * coef_pos) - test_preload
        force = canal(contador, 1) * coef_force

        Static pos_ante As Single

        If primero Then pos_ante = pos
        ' A position lower than the last one marks a return stroke, so no line is drawn to the
        ' next point.
        If pos_ante > pos Then primero = True
        pos_ante = pos
        If pos > maxpos Then maxpos = pos
        If force > maxForce Then maxForce = force

        Dim k As Single
        ' K is 0 unless the position rose, which avoids dividing by zero or by a negative step.
        If pos - pos_a > 0 Then
            k = (force - force_a) / (pos - pos_a)
        Else
            k = 0
        End If
        force_a = force : pos_a = pos

        If k > maxk Then maxk = k
        averageK += k

        Dim x, y, yk As Long
        x = ((pos * escalaX) + ox)
        y = (ay - force * escala_celula)
        yk = (ay - k * escala_K)
        Dim propio As Boolean = im Is Nothing
        If im Is Nothing Then im = curva.Image : gr = Graphics.FromImage(im)
        If Not (im Is Nothing) Then
            ' Segments starting more than 15 image widths out are skipped, which keeps oversized
            ' coordinates out of DrawLine.
            If antx <= im.Width * 15 And Not (primero) Then
                gr.DrawLine(pr, antx, anty, x, y)
                If ver_puntos Then gr.DrawEllipse(pr, x - 1, y - 1, 2, 2)
            End If
        End If
        antx = x
        anty = y
        antyk = yk
        ' Example: a position of 25.5 with test_maxdispl 85 is 25.5 / 85 × 100 = 30%.
        If Not test_maxdispl = 0 Then pos_pct = pos / test_maxdispl * 100
        ' The first crossing of each limit is recorded once per test, because only a zero value is
        ' replaced.
        If pos_ini = 0 And pos_pct >= test_pct_start Then
            pos_c_ini = contador
            pos_ini = pos_pct
            force_ini = force
            If (im Is Nothing) = False Then
                gr.DrawEllipse(pr, x - 2, y - 2, 4, 4)
                gr.DrawString(redondeo(pos_ini, 1) & "%", fnt, Brushes.Red, x - 10, y - 16)
            End If
        End If

        If pos_fin = 0 And pos_pct >= test_pct_end Then
            pos_c_fin = contador
            pos_fin = pos_pct : force_fin = force
            If (im Is Nothing) = False Then
                gr.DrawEllipse(pr, x - 2, y - 2, 4, 4)
                gr.DrawString(redondeo(pos_fin, 1) & "%", fnt, Brushes.Red, x - 10, y - 16)
            End If
        End If
        If propio Then gr.Dispose()
        primero = False
        contador = contador + 1
    End Sub
   

    ''' <summary>
    ''' Heartbeat, active only when the port opened. The connection shows as lost when no frame came
    ''' since the last tick, and "Z" is sent on each tick while a test runs.
    ''' </summary>
    Private Sub tmrRun_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRun.Tick
        If Not (serie) Then Exit Sub
		
        If eco Then
            conectado = True
            If Not (estado_conexion) Then
                ActualizaImgConexion(True)
            End If
        Else
            ActualizaImgConexion(False)
        End If
        If running Then
            Try
                com.Write("Z")
            Catch ex As Exception
            End Try
        End If
        eco = False
    End Sub

    
    ''' <summary>
    ''' Refreshes the peak-force and K cells of the current test without drawing.
    ''' </summary>
    Private Sub CargarValores()

        FinProceso()

    End Sub

    
    Private Sub grd_DoubleClick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles grd.DoubleClick
        redibujar()
    End Sub

    Private Sub grd_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles grd.KeyDown
        Select Case e.KeyCode
            Case System.Windows.Forms.Keys.Delete
                ' The selected row is the test to delete; a redraw leaves num_ensayo on the last.
                If Not grd.CurrentRow Is Nothing Then num_ensayo = grd.CurrentRow.Index
                mnBorrar_Click(mnBorrar, New System.EventArgs())

        End Select
    End Sub
    ''' <summary>
    ''' Opens frmData on the current row so its parameters can be edited.
    ''' </summary>
    Private Sub pmEdit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pmEdit.Click
        With frmData.DefInstance
            .ensayo = num_ensayo
            .ShowDialog()
        End With
        Me.Enabled = True
    End Sub
    ''' <summary>
    ''' One-shot: the timer turns itself off and redraws once.
    ''' </summary>
    Private Sub tmrRedraw_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrRedraw.Tick
        tmrRedraw.Enabled = False
        DibujaCuadricula()
    End Sub

    ''' <summary>
    ''' The redraw after toggling the regression line waits for tmrRedraw.
    ''' </summary>
    Private Sub chkLine_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkLine.Click
        tmrRedraw.Enabled = True
    End Sub
    ''' <summary>
    ''' After the user confirms, deletes the row's ".spr" file from the current directory, ignoring
    ''' errors such as a missing file, then removes the test from the list.
    ''' </summary>
    Public Sub mnBorrar_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles mnBorrar.Click
        If total_ensayos = 0 Then Exit Sub
        If MsgBox(msg(49), MsgBoxStyle.Question + MsgBoxStyle.YesNo) = vbNo Then Exit Sub
        On Error Resume Next
        Kill(grd.Rows(num_ensayo).Cells("name").Value & ".spr")
        On Error GoTo 0
        mnQuitar_Click(mnQuitar, New System.EventArgs())
    End Sub
    Private Sub pmRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pmRemove.Click
        mnQuitar_Click(mnQuitar, New System.EventArgs())
    End Sub
    Private Sub pmDelete_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pmDelete.Click
        mnBorrar_Click(mnBorrar, New System.EventArgs())
    End Sub

   
    ''' <summary>
    ''' fauto is set only while the dialog is open, so greetings reach it only then.
    ''' </summary>
    Private Sub mnAuto_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnAuto.Click
        fauto = New frmAuto
        fauto.ShowDialog()
        fauto = Nothing
    End Sub

    
    ''' <summary>
    ''' Nothing is drawn while the form is hidden or the picture has no area. The old bitmap is
    ''' discarded so DibujaCuadricula creates one of the new size.
    ''' </summary>
    Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize
        If Not (Me.Visible) Then Exit Sub
        If (curva.Width = 0) Or (curva.Height = 0) Then Exit Sub
        If Not curva.Image Is Nothing Then curva.Image.Dispose()
        curva.Image = Nothing
        DibujaCuadricula()
    End Sub
   
    Private Sub cmdMenu_9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdMenu_9.Click
        My.Forms.frmLoadCell.ShowDialog()
    End Sub
    
    ''' <summary>
    ''' Works like Save As, but writes a ".csv" copy named after the chosen file, without its folder
    ''' or extension.
    ''' </summary>
    Private Sub mnExport_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnExport.Click
        If ensayos.Count = 0 Then Exit Sub
        Dim pos As Short
        Dim dialogo As System.Windows.Forms.SaveFileDialog = New System.Windows.Forms.SaveFileDialog
        Dim filen As String
        Dim row As System.Windows.Forms.DataGridViewRow
        With dialogo
            row = grd.Rows(num_ensayo)
            .FileName = CStr(row.Cells("name").Value)
            .DefaultExt = "*.csv"
            .Title = msg(89)
            .Filter = msg(101)
            On Error Resume Next
            .ShowDialog()
            If Err.Number Then Exit Sub
            If .FileName = "" Then Exit Sub
            On Error GoTo 0
            filen = Replace(.FileName, "/", "\")
            While InStr(filen, "\")
                pos = InStr(filen, "\")
                filen = Mid(filen, pos + 1)
            End While
            If LCase(Mid(filen, Len(filen) - 3, 4)) = ".csv" Then filen = Mid(filen, 1, Len(filen) - 4)

            row.Cells("name").Value = filen
            nombre_antiguo = ""
            GuardarEnsayo(True)
        End With
    End Sub

   
    Private Sub grd_CellClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellClick
        If cargando Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub

    End Sub

    ''' <summary>
    ''' Entering a cell outside the comment column clears the edit flag. Entering the comment cell
    ''' keeps it.
    ''' </summary>
    Private Sub grd_CellEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellEnter
        If cargando Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub
        If grd.Columns(e.ColumnIndex).Name <> "comment" Then
            cambios = False
        End If
    End Sub

    ''' <summary>
    ''' Each validated cell redraws from the grid, because InicioProceso reads the test parameters
    ''' from the cells.
    ''' </summary>
    Private Sub grd_CellValidated(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValidated
        If cargando Then Exit Sub
        redibujar()
        If cambios Then grd.Item("changed", e.RowIndex).Value = "*"
    End Sub

    Private Sub grd_CellValueChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles grd.CellValueChanged
        If cargando Then Exit Sub
        cambios = True
    End Sub

    ''' <summary>
    ''' grd_rowindex is the row under the pointer, -1 on the column headers. It picks the test the
    ''' context menu acts on.
    ''' </summary>
    Private Sub grd_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles grd.MouseUp
        If e.Button = System.Windows.Forms.MouseButtons.Right Then
            grd_rowindex = grd.HitTest(e.X, e.Y).RowIndex
            If grd_rowindex >= 0 Then
                num_ensayo = grd_rowindex
                popup.Show(grd, e.Location)
            Else
                Dim col As DataGridViewColumn
                Dim mnu As ToolStripMenuItem
                columnas = New ContextMenuStrip
                For Each col In grd.Columns
                    If col.Width > 0 Then
                        mnu = New ToolStripMenuItem
                        mnu.Name = col.Name
                        mnu.Text = col.HeaderText
                        mnu.CheckOnClick = True
                        mnu.Checked = col.Visible
                        AddHandler mnu.CheckedChanged, AddressOf mnuColumna_CheckedChanged
                        columnas.Items.Add(mnu)
                    End If
                Next
                columnas.Show(grd, e.Location)
            End If
        End If
    End Sub

    Private Sub mnuColumna_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        ' sender is late-bound. Each menu item carries its column's name, which locates the
        ' column.
        grd.Columns(sender.Name).Visible = sender.Checked
    End Sub

    Private Sub grd_CellMouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewCellMouseEventArgs) Handles grd.CellMouseUp
        If cargando Then Exit Sub
        If e.ColumnIndex < 0 Then Exit Sub
        grd_rowindex = e.RowIndex

        ' EndEdit commits the checkbox before the redraw reads it, so the change shows at once.
        If grd.Columns(e.ColumnIndex).Name = "see" Then
            grd.EndEdit()
            redibujar()
        End If
    End Sub

    Private Sub grd_UserDeletedRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowEventArgs) Handles grd.UserDeletedRow
        total_ensayos = grd.Rows.Count
    End Sub

    ''' <summary>
    ''' The collection item goes before the row does. UserDeletedRow then resets the count from the
    ''' grid.
    ''' </summary>
    Private Sub grd_UserDeletingRow(ByVal sender As Object, ByVal e As System.Windows.Forms.DataGridViewRowCancelEventArgs) Handles grd.UserDeletingRow
        num_ensayo = e.Row.Index
        ensayos.Remove(num_ensayo + 1)
    End Sub

    ''' <summary>
    ''' Asks about each row marked "*". Cancel returns False and stops the caller, Yes saves that
    ''' row, and No moves on. A selected index above 0 limits the check to that row.
    ''' </summary>
    Private Function ComprobarCambios(Optional ByVal selected As Integer = -1) As Boolean
        Dim i As Integer
        If selected >= 0 Then i = selected Else i = 0
        For i = i To grd.Rows.Count - 1
            If grd.Item("changed", i).Value <> "" Then
                Select Case MsgBox(Replace(msg(119), "%", grd.Item("name", i).Value), MsgBoxStyle.Question + MsgBoxStyle.YesNoCancel)
                    Case MsgBoxResult.Cancel : Return False
                    Case MsgBoxResult.Yes : num_ensayo = i : GuardarEnsayo()
                End Select
            End If
            If selected > 0 Then Return True : Exit For
        Next
        Return True
    End Function
    ''' <summary>
    ''' A Cancel in ComprobarCambios keeps the form open.
    ''' </summary>
    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If Not (ComprobarCambios()) Then e.Cancel = True
    End Sub
End Class
