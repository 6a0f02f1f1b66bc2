Imports System.Reflection
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts the program once for all tests, on one UI thread of its own, with a data folder in HOME.
''' The test command gives the test host a HOME of its own, where Mono keeps GetSetting/SaveSetting.
''' </summary>
Friend Module Programa
    Public ReadOnly Carpeta As String = IO.Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.Personal), "springanalyzer-tests-" & Guid.NewGuid().ToString("N"))
    Public ReadOnly Datos As String = IO.Path.Combine(Carpeta, "data")
    Private ui As Control
    Private fallo As Exception
    ''' <summary>The title of the main window as it opened.</summary>
    Public TituloAlAbrir As String
    Private principal As SpringAnalyzer.frmMain

    ''' <summary>Runs f on the program's UI thread and returns its result.</summary>
    Public Function EnUI(Of T)(ByVal f As Func(Of T)) As T
        Iniciar()
        Dim r As T
        Dim err As Exception = Nothing
        Dim hecho = ui.BeginInvoke(New MethodInvoker(Sub()
                                                         Try
                                                             r = f()
                                                         Catch ex As Exception
                                                             err = ex
                                                         End Try
                                                     End Sub))
        If Not hecho.AsyncWaitHandle.WaitOne(60000) Then
            ui.BeginInvoke(New MethodInvoker(AddressOf CerrarDialogos))
            hecho.AsyncWaitHandle.WaitOne(10000)
            Throw New TimeoutException("a dialog stayed open: " & abiertos)
        End If
        If err Is Nothing Then err = fallo
        fallo = Nothing
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
        Return r
    End Function

    Public Sub EnUI(ByVal a As Action)
        EnUI(Function()
                 a()
                 Return True
             End Function)
    End Sub

    ''' <summary>
    ''' Runs the steps in order from a UI timer while the code under test waits in a modal dialog. A
    ''' step returns False until its moment has come. Call it on the UI thread.
    ''' </summary>
    Public Sub Guion(ByVal ParamArray pasos() As Func(Of Boolean))
        Dim cola As New Queue(Of Func(Of Boolean))(pasos)
        Dim reloj As New System.Windows.Forms.Timer With {.Interval = 50}
        Dim ocupado As Boolean
        AddHandler reloj.Tick, Sub()
                                   If ocupado Then Exit Sub
                                   ocupado = True
                                   Try
                                       If cola.Peek()() Then cola.Dequeue()
                                   Catch ex As Exception
                                       ' Closes the dialogs so that the test ends, and fails it.
                                       fallo = ex
                                       cola.Clear()
                                       CerrarDialogos()
                                   End Try
                                   ocupado = False
                                   If cola.Count = 0 Then reloj.Dispose()
                               End Sub
        reloj.Start()
    End Sub

    Private abiertos As String

    Private Sub CerrarDialogos()
        abiertos = String.Join(", ", Application.OpenForms.Cast(Of Form).Select(Function(x) x.Name & If(x.Visible, "", " (hidden)")))
        For Each fm In Application.OpenForms.Cast(Of Form).Where(Function(x) x IsNot principal).ToList()
            fm.Close()
        Next
    End Sub

    ''' <summary>A step that acts on the open form of type F once it is shown and its Activated event has run.</summary>
    Public Function Con(Of F As Form)(ByVal accion As Action(Of F)) As Func(Of Boolean)
        Return Function()
                   Dim fm = Application.OpenForms.OfType(Of F).FirstOrDefault(Function(x) x.Visible AndAlso x Is Form.ActiveForm)
                   If fm Is Nothing Then Return False
                   accion(fm)
                   Return True
               End Function
    End Function

    ''' <summary>A step that answers the message box that is up, and records its text.</summary>
    Public Function Responder(ByVal respuesta As DialogResult, Optional ByVal textos As List(Of String) = Nothing) As Func(Of Boolean)
        Return Function()
                   Dim fm = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso x.GetType.Name.Contains("MessageBox"))
                   If fm Is Nothing Then Return False
                   If textos IsNot Nothing Then textos.Add(fm.GetType.GetField("msgbox_text", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(fm))
                   fm.DialogResult = respuesta
                   Return True
               End Function
    End Function

    ''' <summary>Calls a private member of the main window, as the program's own events do.</summary>
    Public Function Llamar(ByVal nombre As String, ByVal ParamArray args() As Object) As Object
        Return GetType(SpringAnalyzer.frmMain).GetMethod(nombre, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(Main, args)
    End Function

    ''' <summary>Reads or writes a private field of the main window.</summary>
    Public Property Campo(ByVal nombre As String) As Object
        Get
            Return GetType(SpringAnalyzer.frmMain).GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(Main)
        End Get
        Set(ByVal value As Object)
            GetType(SpringAnalyzer.frmMain).GetField(nombre, BindingFlags.Instance Or BindingFlags.NonPublic).SetValue(Main, value)
        End Set
    End Property

    ''' <summary>
    ''' Writes a .spr file as GuardarEnsayo does: a 100 mm spring of 5 coils of 3 mm wire pressed
    ''' from 0 to carrera mm, force = tasa kg/mm times the position. Returns its path.
    ''' </summary>
    Public Function EscribirSpr(ByVal nombre As String, ByVal tasa As Single, ByVal carrera As Single) As String
        Dim s As New Text.StringBuilder
        Dim n As Integer = CInt(carrera / 0.5) + 1
        s.Append("SpringAnalyzer OCT-28-2013" & vbCrLf & "max_force=" & tasa * carrera & vbCrLf & "comments=made by the tests" & vbCrLf)
        s.Append("spring_len=100.0" & vbCrLf & "coil_count=5.0" & vbCrLf & "wire_dia=3.0" & vbCrLf & "pct_start=30.0" & vbCrLf)
        s.Append("pct_end=70.0" & vbCrLf & "preload=0" & vbCrLf & "length=" & n & vbCrLf & "units=mm" & vbCrLf & "#" & vbCrLf)
        For k = 0 To n - 1
            s.Append(Str(k * 0.5) & "," & Str(tasa * k * 0.5) & vbCrLf)
        Next
        Dim ruta = IO.Path.Combine(Datos, nombre & ".spr")
        IO.File.WriteAllText(ruta, s.ToString())
        Return ruta
    End Function

    ''' <summary>Loads .spr files as File > Open does with the names chosen.</summary>
    Public Sub Abrir(ByVal ParamArray rutas() As String)
        EnUI(Sub() Llamar("CargarGrupo", New Object() {rutas}))
    End Sub

    ''' <summary>Empties the grid as File > New does, with no row marked changed, in the data folder.</summary>
    Public Sub Limpiar()
        EnUI(Sub()
                 For Each r As DataGridViewRow In Main.grd.Rows
                     r.Cells("changed").Value = ""
                 Next
                 Main.mnNuevo_Click(Nothing, EventArgs.Empty)
                 Llamar("Cambiar_dir", Datos)
             End Sub)
    End Sub

    ''' <summary>Counts the pixels of an image whose colour passes the test.</summary>
    Public Function Pixeles(ByVal im As Image, ByVal es As Func(Of Color, Boolean)) As Integer
        Pixeles = 0
        Dim b As New Bitmap(im)
        For x = 0 To b.Width - 1
            For y = 0 To b.Height - 1
                If es(b.GetPixel(x, y)) Then Pixeles += 1
            Next
        Next
    End Function

    ''' <summary>The main window, built as My.MyApplication builds it and shown.</summary>
    Public ReadOnly Property Main As SpringAnalyzer.frmMain
        Get
            Iniciar()
            Return principal
        End Get
    End Property

    Private Sub Iniciar()
        SyncLock Carpeta
            If ui IsNot Nothing Then Exit Sub
            IO.Directory.CreateDirectory(Datos)
            SaveSetting("SpringAnalyzer", "main", "path", Datos)
            SaveSetting("SpringAnalyzer", "main", "commport", "0")
            ' The program reads english.lan and logo.gif from the folder it starts in.
            ChDir(AppDomain.CurrentDomain.BaseDirectory)
            Dim listo As New ManualResetEvent(False)
            Dim hilo As New Thread(Sub()
                                       ui = New Control
                                       ui.CreateControl()
                                       Dim app As New SpringAnalyzer.My.MyApplication
                                       app.GetType.GetMethod("OnCreateMainForm", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(app, Nothing)
                                       principal = app.GetType.GetProperty("MainForm", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(app)
                                       principal.Show()
                                       TituloAlAbrir = principal.Text
                                       listo.Set()
                                       Application.Run()
                                   End Sub)
            hilo.SetApartmentState(ApartmentState.STA)
            hilo.IsBackground = True
            hilo.Start()
            listo.WaitOne()
        End SyncLock
    End Sub
End Module
