Public Class frmAuto

    Dim i As Integer
    Dim s As String
    Dim p As Integer
    Dim salir As Boolean

    Public version As String

    Private Sub frmAuto_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        inicio()
    End Sub

    Private Sub frmAuto_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Escape Then
            Me.Close()
        End If
    End Sub


    Private Sub inicio()
        Dim puertos As String()
        puertos = IO.Ports.SerialPort.GetPortNames

        'limpiando
        Do While lst.Items.Count > 0
            lst.Items(0).Remove()
        Loop

        'cargando listview con los puertos
        For i = 0 To UBound(puertos)
            lst.Items.Add(puertos(i))
        Next

        'iniciando verificación
        lblStatus.Text = "Checking COM ports, please wait..."
        ' Undoes the bold font set after a success or a final failure.
        lblStatus.Font = Me.Font
        lblStatus.ForeColor = Color.Black
        modulo.running = False
        ' A detection just made must not close the form, nor slow the scan, when it starts over.
        salir = False
        Timer1.Interval = 1500
        ' i is also the loop counter above and ends at the port count, so it must be reset here.
        i = 0
        siguiente_puerto()

    End Sub


    Private Sub siguiente_puerto()

        btnAgain.Enabled = False

        'si ya revisé todos los puertos, termina
        If i >= lst.Items.Count Then
            ' With no ports listed, this is reached on the first call.
            lblStatus.Text = "NOT DETECTED. Close all programs and check again."
            lblStatus.ForeColor = Color.Red
            Timer1.Enabled = False
            btnAgain.Enabled = True
            Exit Sub
        End If

        'indica a cual puerto ir
        s = lst.Items(i).Text

        'extrae el numero de puerto a abrir (COM12 --> 12 para abrirlo)
        p = Val(Mid(s, 4))

        'actualiza el listview
        lst.Items(i).SubItems.Add("(opening)")

        'intenta abrir puerto
        version = ""

        If frmMain.DefInstance.AbrirPuerto(p, True) Then
            lst.Items(i).SubItems(1).Text = "(communicating)"
            com.Write("S")
        Else
            lst.Items(i).SubItems(1).Text = "(failed)"
            lst.Items(i).ForeColor = Color.Red
            p = 0
        End If

        ' Started in both branches, so a failed port also moves on at the next tick.
        Timer1.Enabled = True


    End Sub

    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick

        If salir Then
            Me.Close()
            Exit Sub
        End If

        ' Advanced before the checks, so i - 1 below is the port just probed and i is the next one
        ' to open.
        i = i + 1

        ' p was set to 0 when the port failed to open, so there is no reply to wait for.
        If p = 0 Then
            siguiente_puerto()

        ElseIf version = "" Then
            'si está vacio el version quiere decir que no hubo respuesta
            lst.Items(i - 1).SubItems(1).Text = "(no reply)"
            lst.Items(i - 1).ForeColor = Color.DarkGray

            siguiente_puerto()

        Else            'pero si sí hubo respuesta...
            lst.Items(i - 1).SubItems(1).Text = "CONNECTED"
            lst.Items(i - 1).ForeColor = Color.Green

            lblStatus.Text = "COMMUNICATION DONE IN COM" & p
            lblStatus.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            lblStatus.ForeColor = Color.Green
            ' The timer stays on, so the next tick, 4 s later, sees salir and closes the form.
            Timer1.Interval = 4000
            salir = True
            btnAgain.Enabled = True
            Exit Sub
        End If

        'si ya revisé todos los puertos, termina
        If i >= lst.Items.Count Then
            lblStatus.Text = "NOT DETECTED. Close all programs and check again."
            lblStatus.Font = New System.Drawing.Font("Arial", 10, FontStyle.Bold)
            lblStatus.ForeColor = Color.Red
            Timer1.Enabled = False
            btnAgain.Enabled = True
            Exit Sub
        End If


    End Sub


    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnAgain_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAgain.Click
        inicio()
    End Sub
End Class
