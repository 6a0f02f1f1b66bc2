' Shows live readings held in shared module variables (position, percent, force, lap, lap state,
' speed) and closes on Escape or Enter; on load it applies the language and sends "Z" over
' modulo.com.
Option Strict Off
Option Explicit On
Partial Public Class frmRunning

	Dim gr As System.Drawing.Graphics
	Dim im As System.Drawing.Image
	Dim x As Integer
	Dim antx As Integer
	Dim anty As Integer
	Dim pb As New System.Drawing.Pen(System.Drawing.Color.Black)
	Dim pr As New System.Drawing.Pen(System.Drawing.Color.Red)
	Dim pw As New System.Drawing.Pen(System.Drawing.Color.White)
	Dim vueltas_ok, vueltas_erroneas As Integer
	Dim primero As Boolean = True

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

    Private Sub frmRunning_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        modulo.CambiarIdioma(Me)
        Try
            ' A failed write is ignored so the form still opens.
            modulo.com.Write("Z")
        Catch ex As Exception
        End Try
    End Sub

	Private Sub tmrRPM_Tick(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles tmrRPM.Tick
		' The static counter persists across ticks, so the display refreshes only on every fifth
		' tick (5, 10, 15…).
		Static cnt As Integer
		cnt = cnt + 1
		If cnt < 5 Then Exit Sub
		cnt = 0

		txtPosition.Text = Format(pos_mm, "0.0")
		If test_springlen Then
			txtPercent.Text = Format(pos_pct, "0.0")
		Else
			txtPercent.Text = "---"
		End If
		txtForce.Text = cell_kg_filtered
        txtVuelta.Text = vuelta
        lblsemaforo.BackColor = IIf(estado_vuelta, Drawing.Color.LightGreen, Drawing.Color.Red)
        ' The label width is the speed bar, so clamping keeps it at most 100 pixels wide; above 50
        ' it turns red.
        If velocidad > 100 Then velocidad = 100
        lblVelocidad.Width = velocidad
        lblVelocidad.BackColor = IIf(velocidad > 50, Drawing.Color.Red, Drawing.Color.LightGreen)
        ' Lowering the value by one per refresh shrinks the bar while nothing raises velocidad.
        If velocidad > 0 Then velocidad = velocidad - 1

    End Sub

    Private Sub tmrRedraw_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Refresh()
    End Sub

    Private Sub frmRunning_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Escape Or e.KeyCode = Keys.Enter Then
            Me.Close()
        End If
    End Sub
End Class
