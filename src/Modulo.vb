''' <summary>
''' Holds the program's shared state and helpers: settings, unit scales, test parameters, acquired
''' channel data and flags are public fields that other code reads and writes. The helpers load the
''' message table from a language file and apply it to forms by control Tag, load per-channel
''' colours from the settings store, save and restore window bounds, and register a file association
''' in the registry. CargarIdioma must fill msg before CambiarIdioma can translate a form.
''' ConstantesEscalas must run after units changes so that the scale fields match before Regresion
''' fits a line to the samples in canal.
''' </summary>
Module modulo
    Public Const app_name As String = "SpringAnalyzer"
    Public Const version_software As String = "0.5"
    Public Const fecha_software As String = "OCT-28-2013"

    Public Const HKEY_CLASSES_ROOT As Integer = &H80000000
    Public Const REG_SZ As Integer = 1
    Public WithEvents com As New Rs232
    Public valorX As Long
    Public idioma As String
    Public pot_len As Long
    ''' <summary>
    ''' Message table filled by CargarIdioma from index 1 in file line order; control and form Tags
    ''' hold indexes into it.
    ''' </summary>
    Public msg(150) As String
    Public dyno_name As String
    Public apaisado As Short
    Public tabla As Short
    Public ver_puntos As Short
    Public logo As Short
    Public color_print As Short
    Public invert_cell As Short
    Public position_step As Single
    Public ensayos As New Collection
    ''' <summary>
    ''' Indexed (sample, channel): Regresion reads channel 0 as position and channel 1 as force.
    ''' </summary>
    Public canal(,) As Single
    Public num_ensayo As Short
    Public total_ensayos As Short
    ''' <summary>
    ''' 0 selects kg and mm, 1 selects lb and in; ConstantesEscalas turns it into the coef_ and str_
    ''' fields.
    ''' </summary>
    Public units As Short
    Public coef_force As Single
    Public str_force As String
    Public coef_pos As Single
    Public str_pos As String
    Public dec_pos As Integer
    Public str_K As String
    Public position As Long
    Public cell As Long
    Public pos_ant As Long
    Public velocidad As Single
    Public pos_mm As Single
    Public pos_pct As Single
    Public cell_kg As Single
    Public vuelta As Integer
    Public estado_vuelta As Boolean
    Public position_zero As Long
    Public cell_zero As Long
    Public load_cell_raw_filtered(5) As Single
    Public cell_kg_filtered As Single
    Public scale_ch_pos As Single
    Public scale_ch_cell As Single
    'Nuevos
    Public Const ch_count As Short = 2
    Public imprimiendo As Boolean
    Public maxLength As Integer
    Public Const pi As Double = 3.14159265358979
    Public Const maxCanales As Short = 2
    'Creacion nuevo ensayo
    Public new_Name As String
    Public new_comment As String
    Public new_springlen As Single
    Public new_coil_count As Single
    Public new_wire_dia As Single
    Public new_pct_start As Single
    Public new_pct_end As Single
    Public new_start_pos As Single
    Public new_end_pos As Single
    Public new_units As String
    Public potlen As Long
    'ensayo
    Public test_springlen As Single
    Public test_maxdispl As Single
    Public test_pct_start As Single
    Public test_pct_end As Single
    Public test_length As Long
    Public test_preload As Single
    Public contador As Long
    Public test_units As String
    Public single_test As Short
    Public puerto As Short
    ''' <summary>
    ''' Row is the test number masked to 0..7 by ColorCanal; column 0 is the "OFF" colour and column
    ''' 1 the "ON" colour.
    ''' </summary>
    Public colores(8, 2) As Integer
    'FLAGS
    Public cargando As Boolean
    Public serie As Boolean
    Public running As Boolean
    Public test As Boolean
    Public semaforo As Boolean
    Public appdir As String
    Private i As Short
    Declare Function RegCreateKey Lib "advapi32.dll" Alias "RegCreateKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByRef phkResult As Integer) As Integer
    Declare Function RegSetValue Lib "advapi32.dll" Alias "RegSetValueA" (ByVal hKey As Integer, ByVal lpSubKey As String, ByVal dwType As Integer, ByVal lpData As String, ByVal cbData As Integer) As Integer
    Declare Function RegDeleteKey Lib "advapi32.dll" Alias "RegDeleteKeyA" (ByVal hKey As Integer, ByVal lpSubKey As String) As Integer

    ''' <summary>
    ''' Associates the .shk extension with an executable in the current directory at call time; "%1"
    ''' makes the shell pass the opened file's path as the argument.
    ''' </summary>
    Public Sub RegistraExtension()
        RegSetValue(HKEY_CLASSES_ROOT, ".shk", REG_SZ, "shk", 0)
        RegSetValue(HKEY_CLASSES_ROOT, "shk", REG_SZ, "Ensayo de amortiguadores", 0)
        RegSetValue(HKEY_CLASSES_ROOT, "shk\DefaultIcon", REG_SZ, CurDir() & "\prilavik.ico", 0)
        RegSetValue(HKEY_CLASSES_ROOT, "shk\shell\open\command", REG_SZ, CurDir() & "\ShockAnalizer.exe %1", 0)
    End Sub

    Public Sub DesRegistraExtension()
        RegDeleteKey(HKEY_CLASSES_ROOT, ".shk")
        ' A key that still has subkeys is not deleted, so the subkeys go first.
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk\shell\open\command")
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk\shell\open")
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk\shell")
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk\DefaultIcon")
        RegDeleteKey(HKEY_CLASSES_ROOT, "shk")
    End Sub

    Public Sub CargarColor()
        'OFF
        colores(0, 0) = RGB(255, 50, 0)
        colores(1, 0) = RGB(255, 255, 0)
        colores(2, 0) = RGB(140, 140, 0)
        colores(3, 0) = RGB(0, 255, 0)
        colores(4, 0) = RGB(0, 140, 0)
        colores(5, 0) = RGB(255, 140, 0)
        colores(6, 0) = RGB(140, 0, 0)
        colores(7, 0) = RGB(140, 80, 0)
        'ON
        colores(0, 1) = RGB(0, 0, 255)
        colores(1, 1) = RGB(0, 255, 255)
        colores(2, 1) = RGB(140, 255, 255)
        colores(3, 1) = RGB(140, 255, 140)
        colores(4, 1) = RGB(190, 190, 190)
        colores(5, 1) = RGB(0, 0, 255)
        colores(6, 1) = RGB(0, 0, 255)
        colores(7, 1) = RGB(0, 0, 255)
        Dim s As String
        ' Stored values, keyed "colorNN" and "1colorNN", override the defaults set above; the
        ' defaults are used when no setting exists.
        For i = 0 To UBound(colores, 1) - 1
            s = "color" & Format(i, "00")
            colores(i, 0) = Val(GetSetting(app_name, "color", s, colores(i, 0)))
            colores(i, 1) = Val(GetSetting(app_name, "color", "1" & s, colores(i, 1)))
        Next
    End Sub

    Public Function ColorCanal(ByRef ensayo As Short, ByVal i As Integer) As Long
        If imprimiendo Then
            ' Halving dims each RGB byte, and the mask clears the bit that spills from one byte
            ' into the top of the byte below. Example: RGB(0,255,255) is &HFFFF00, half is
            ' &H7FFF80, and the mask gives &H7F7F00.
            ColorCanal = (Int(colores(ensayo And 7, i) / 2)) And &H7F7F7F
        Else
            ColorCanal = colores(ensayo And 7, i)
        End If
    End Function

    ''' <summary>
    ''' Builds a format of "0" plus one "0" per decimal after a point. It then turns a locale
    ''' decimal comma into a dot, so redondeo(3.14159, 2) gives "3.14" under either locale; zero or
    ''' negative decimales gives a whole number.
    ''' </summary>
    Public Function redondeo(ByVal numero As Object, ByVal decimales As Integer) As String
        Dim formato As String
        formato = "0"
        If decimales > 0 Then
            formato = "0."
        End If
        While decimales > 0
            formato = formato + "0"
            decimales = decimales - 1
        End While
        redondeo = Replace(Format(numero, formato), ",", ".")
    End Function

    Public Function calcularSalto(ByRef numero As Object) As Single
        ' Determina el salto entre marcas de los ejes
        Dim salto As Single
        ' Each later test overrides the earlier ones, so the smallest threshold not below numero
        ' wins. Example: 300 passes the 500 test (50) but fails the 220 test, giving 50; anything
        ' above 40000 keeps 5000.
        salto = 5000
        If numero <= 40000 Then salto = 3000
        If numero <= 15000 Then salto = 2000
        If numero <= 10000 Then salto = 1000
        If numero <= 5000 Then salto = 500
        If numero <= 2000 Then salto = 250
        If numero <= 1200 Then salto = 100
        If numero <= 500 Then salto = 50
        If numero <= 220 Then salto = 20
        If numero <= 150 Then salto = 15
        If numero <= 100 Then salto = 10
        If numero <= 50 Then salto = 5
        If numero <= 20 Then salto = 2
        If numero <= 10 Then salto = 1
        If numero <= 1 Then salto = 0.1
        If numero <= 0.5 Then salto = 0.05
        If numero <= 0.2 Then salto = 0.02
        If numero <= 0.1 Then salto = 0.01
        If numero <= 0.05 Then salto = 0.005
        If numero <= 0.02 Then salto = 0.002
        If numero <= 0.01 Then salto = 0.001
        calcularSalto = salto
    End Function

    Public Sub parse(ByRef s0 As String, ByRef s1 As String, ByRef c As String)
        'devuelve los 2 valores separados por el caracter c
        'ej s0="1;2" c=";" despues de la llamada s0="1" y s1="2"
        Dim pos As Short
        s1 = ""
        ' When c is absent, s0 is left whole and s1 stays empty.
        pos = InStr(s0, c)
        If pos > 0 Then
            s1 = Mid(s0, pos + 1)
            s0 = Left(s0, pos - 1)
        End If
    End Sub

    Public Sub ConstantesEscalas()
        ' For any other value the previous coefficients stay, but str_K is still rebuilt below,
        ' e.g. "Kg/mm" or "Lbs/in".
        Select Case units
            Case 0
                coef_force = 1
                str_force = "Kg"
                coef_pos = 1
                str_pos = "mm"
                dec_pos = 1
            Case 1 ' lb - in
                coef_force = 2.20462262
                str_force = "Lbs"
                coef_pos = 0.03937008
                str_pos = "in"
                dec_pos = 2
        End Select
        str_K = str_force & "/" & str_pos
    End Sub

    Public Sub CambiarIdioma(ByRef f As Form)
        Dim ctl As Control
        Dim col As Collection
        Dim texto As String
        Dim tooltip As String
        ' col works as a queue: each pass handles the first container's children, queues any child
        ' that has its own controls, then drops that container. The result is a breadth-first walk
        ' of the whole form.
        col = New Collection
        If f.Tag <> "" Then f.Text = msg(Val(f.Tag))
        col.Add(f)
        While col.Count > 0
            Dim padre As Control
            padre = col.Item(1)
            For Each ctl In padre.Controls
                texto = ctl.Tag
                If texto <> "" Then
                    texto = msg(Val(texto))
                    ' A message may hold "text~tooltip", e.g. "Save~Store test" sets Text to
                    ' "Save" and the tooltip to "Store test". An empty text part leaves the
                    ' caption unchanged.
                    parse(texto, tooltip, "~")
                    ' Si el botón soporta ToolTip, no saldrá este error
                    If texto <> "" Then ctl.Text = texto
                    If tooltip <> "" Then
                        On Error Resume Next
                        ' Late-bound call on a ToolTip member of the form; forms without one raise
                        ' an error that is ignored here.
                        CObj(f).ToolTip.SetToolTip(ctl, tooltip)
                        On Error GoTo 0
                    End If
                End If
                If Not ctl.Controls Is Nothing Then
                    If ctl.Controls.Count > 0 Then
                        col.Add(ctl)
                    End If
                End If
            Next
            col.Remove(1)
        End While
    End Sub

    Public Sub enter(ByRef KeyAscii As Short)
        ' A comma keystroke becomes a period. Enter is turned into Tab to move focus, and zeroing
        ' KeyAscii swallows the original key.
        If KeyAscii = 44 Then KeyAscii = 46
        If KeyAscii = 13 Then
            SendKeys.Send(Chr(Keys.Tab))
            KeyAscii = 0
        End If
    End Sub

    Private Sub DirIdiomas(ByRef path As String)
        Dim archivo As String
        archivo = Dir(path)
        While (archivo <> "")
            archivo = Dir()
        End While
    End Sub

    Public Sub CargarIdioma()
        Dim s As String
        Dim s1 As String
        Dim i As Short
        Dim n As Integer
        On Error GoTo salir
        ' The file name is the language name; any error, such as a missing file, jumps to salir
        ' and leaves msg as it was.
        If idioma = "" Then idioma = "English"
        FileOpen(1, appdir & "\" & idioma & ".lan", OpenMode.Input)
        s1 = InputString(1, LOF(1))
        FileClose(1)
        n = InStr(s1, Chr(13) + Chr(10))
        While n > 0
            s = Left(s1, n - 1)
            ' Skips both characters of the CR LF pair.
            s1 = Mid(s1, n + 1 + 1)
            n = InStr(s, ";")
            i = i + 1
            msg(i) = Mid(s, n + 1)
            n = InStr(s1, Chr(13) + Chr(10))
        End While
salir:
    End Sub

    Public Sub foco(ByRef ctl As Control)
        If Not TypeOf ctl Is TextBox Then Exit Sub
        ' Selects the whole text of a TextBox; other controls are ignored.
        CType(ctl, TextBox).SelectionStart = 0
        CType(ctl, TextBox).SelectionLength = Len(ctl.Text)
    End Sub

    Public Sub SiguienteNombre()
        Dim s As String
        ' Pads short names with "0" so that the last three characters always exist. If they are
        ' numeric they are incremented, otherwise "001" is appended. Examples: "Test005" gives
        ' "Test006", "X999" gives "X1000", "AB" gives "AB0001", and "" gives "001".
        While Len(new_Name) < 3
            new_Name = new_Name & "0"
        End While
        s = Right(new_Name, 3)
        If IsNumeric(s) Then
            s = Format(Val(s) + 1, "000")
            new_Name = Left(new_Name, Len(new_Name) - 3)
        Else
            s = "001"
        End If
        new_Name = new_Name & s
    End Sub

    ''' <summary>
    ''' Returns the text before the first c and removes it and the separator from cadena. Example:
    ''' "10,20,30" returns "10" and leaves "20,30". The last field returns the rest and empties
    ''' cadena.
    ''' </summary>
    Public Function parse(ByRef cadena As String, ByVal c As String)
        Dim n As Integer
        n = InStr(cadena, c)
        If n > 0 Then
            parse = Left(cadena, n - 1)
            cadena = Mid(cadena, n + 1)
        Else
            parse = cadena
            cadena = ""
        End If
    End Function

    Public Function LoadWindow(ByVal f As Form) As Boolean
        Dim valores As String
        ' Reads the first four fields written by SaveWindow; the fifth, WindowState, is not
        ' applied. The function returns True only when a stored value exists, otherwise False.
        valores = GetSetting("ShockAnalyzer", f.Name, "window", "")
        If valores <> "" Then
            f.Left = Val(parse(valores, ","))
            f.Top = Val(parse(valores, ","))
            f.Width = Val(parse(valores, ","))
            f.Height = Val(parse(valores, ","))
            LoadWindow = True
        End If
    End Function

    Public Sub SaveWindow(ByVal f As Form)
        ' Format is "Left,Top,Width,Height,WindowState". A minimized window stands off screen, so
        ' the place it is restored to is stored.
        Dim r As Rectangle = f.Bounds
        If f.WindowState = FormWindowState.Minimized Then r = f.RestoreBounds
        SaveSetting("ShockAnalyzer", f.Name, "window", _
                    r.Left & "," & r.Top & "," & r.Width & "," & r.Height & "," & f.WindowState)
    End Sub

    Public Sub Regresion(ByVal inicio As Integer, ByVal final As Integer, ByRef a As Single, ByRef b As Single, ByVal preload As Single)
        Dim n As Integer
        Dim x As Single
        Dim y As Single
        Dim Sx As Double
        Dim Sy As Double
        Dim Sxy As Double
        Dim Sxx As Double
        Dim Syy As Double

        ' Least squares fit of force (y) against position minus preload (x) over samples inicio to
        ' final-1. On an empty range a and b are left untouched.
        n = final - inicio
        If n <= 0 Then Exit Sub
        Dim i As Integer
        For i = inicio To final - 1
            x = canal(i, 0) * coef_pos - preload
            y = canal(i, 1) * coef_force
            Sx = Sx + x
            Sy = Sy + y
            Sxx = Sxx + x * x
            Syy = Syy + y * y
            Sxy = Sxy + x * y
        Next
        ' If every x is equal the slope is 0 and b becomes the mean force. Example: points
        ' (1,2),(2,4),(3,6) give Sx=6, Sy=12, Sxx=14, Sxy=28, so a=(84-72)/(42-36)=2 and
        ' b=(12-2*6)/3=0.
        If n * Sxx - Sx * Sx <> 0 Then
            a = (n * Sxy - Sx * Sy) / (n * Sxx - Sx * Sx)
        Else
            a = 0
        End If
        b = (Sy - a * Sx) / n
    End Sub

    Public Sub comprueba_comas(ByVal o As Object)
        'si el objeto tiene una cadena y esta tiene una coma, cambiarla por un punto
        If TypeOf o Is TextBox Then
            If InStr(o.text, ",") > 0 Then
                o.text = Replace(o.text, ",", ".")
                ' Setting Text moves the caret, so it is put back at the end to let typing
                ' continue.
                o.SelectionStart = Len(o.text)
            End If
        End If
    End Sub
End Module
