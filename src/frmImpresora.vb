' Shows a print preview of a page drawn in doc_PrintPage and prints it on request. The page gets
' an optional logo, then a bitmap rendered by frmMain's DibujaCuadricula, then a column of text
' and tables that TablaValores draws at the right edge. TablaValores works through the fields gr,
' PrinterWidth and PrinterHeight, so it must run after doc_PrintPage has set them for the current
' page. Orientation comes from the shared apaisado value, which is applied on load, before
' printing and when the landscape button is pressed. ActualizaZoom keeps the preview zoom between
' 10% and 1000%, whether the change comes from buttons, keys or double clicks.
Option Strict Off
Option Explicit On

Imports System.Drawing.Printing
Imports vb = Microsoft.VisualBasic
Partial Friend Class frmImpresora
	Inherits System.Windows.Forms.Form
	
	Dim antx, anty As Single
	
	#Region "Declarar impresión"
	
	'on imprimir (mdi, 2 pases)
	Dim gr As Graphics
	Dim currentY As Integer ' Variables to keep track of the actual printing position (Y).
	''' <summary>
	''' incY is the height of one text line: TablaValores sets it to 14 and adds it to currentY
	''' after each line it draws.
	''' </summary>
	Dim incY As Integer ' Variable to set the printing font, font spacing, and print letter spacing
	Dim picTMP As Bitmap
	''' <summary>
	''' Set on every mouse button press in the preview, so a double click with the right button
	''' zooms out and any other button zooms in.
	''' </summary>
	Dim derecho As Boolean
	
	''' <summary>
	''' Taken from the paper size (hundredths of an inch) on each page and swapped in landscape, so
	''' width is always the horizontal extent as printed.
	''' </summary>
	Dim PrinterHeight As Integer, PrinterWidth As Integer
	#End Region

	Public Sub New()
		MyBase.New()
		InitializeComponent()
	End Sub

	Private Sub frmImpresora_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
		
		CambiarIdioma(Me)
		
		ToolTip1.SetToolTip(cmdImprimir, msg(29))
		ToolTip1.SetToolTip(cmdLandscape, msg(36))
		
		' imprime horizontal?
		On Error Resume Next
		' apaisado is numeric and Option Strict is off, so any nonzero value means landscape; an
		' error here is only reported, and the form still opens.
		doc.DefaultPageSettings.Landscape = apaisado
		If Err.Number Then MsgBox(Err.Description, MsgBoxStyle.Critical)
		
	End Sub
	
	Private Sub frmImpresora_KeyDown(ByVal eventSender As System.Object, ByVal eventArgs As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
		Teclas(eventArgs.KeyCode)
	End Sub
	
	#Region "Impresión"
	
	Private Sub doc_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles doc.PrintPage
		' The PrintPage event is raised for each page to be printed.
		Dim img As Image
		gr = e.Graphics
		' *** Here is the code that gets the size of the printer ****
		' *** needed for setting the locations for printing ***
		If doc.DefaultPageSettings.Landscape Then
			' For example, 850 x 1100 paper in landscape gives PrinterWidth 1100 and PrinterHeight
			' 850.
			PrinterHeight = doc.DefaultPageSettings.PaperSize.Width
			PrinterWidth = doc.DefaultPageSettings.PaperSize.Height
		Else
			PrinterWidth = doc.DefaultPageSettings.PaperSize.Width
			PrinterHeight = doc.DefaultPageSettings.PaperSize.Height
		End If
		' Logo
		If logo Then
			' Under Resume Next, a failure to load the logo shows one message and the drawing
			' steps that follow are skipped; GoTo 0 restores normal error handling for the rest of
			' the page.
			On Error Resume Next
			Dim Img2 As Image = Image.FromFile(IO.Path.Combine(appdir, "logo.gif"))
			If Err.Number Then MsgBox(Err.Description, MsgBoxStyle.Exclamation)
			gr.DrawImage(Img2, 0, 0)
			Img2.Dispose()
			On Error GoTo 0
		End If
		' The bitmap is narrower when tabla is nonzero, to leave room for the table column: 850 x
		' 1100 portrait gives 595 x 770 with tabla, or 765 x 770 without it.
		img = New Bitmap(CInt(PrinterWidth * IIf(tabla, 0.7, 0.9)), CInt(PrinterHeight * 0.7))
		
		' imprimiendo is True only while DibujaCuadricula draws into the print bitmap.
		imprimiendo = True
		Call frmMain.DefInstance.DibujaCuadricula(img, True)
		imprimiendo = False
		' The bitmap sits 5% in from the left and 12% down from the top, below any logo.
		gr.DrawImage(img, CSng(PrinterWidth * 0.05), CSng(PrinterHeight * 0.12))
		img.Dispose()
		
		'print all the values
		TablaValores()
	End Sub
	
	
	''' <summary>
	''' Draws the right-hand column from b_left (79% of page width): a header, and then, only if
	''' tabla is nonzero, the K factor table, the conditions text and the sampled values of test
	''' num_ensayo.
	''' </summary>
	Private Sub TablaValores()
		
		Dim fuente As Font, fuente_bold As Font
		
		Dim pos_next As Single
		Dim anterior As Integer
		Dim b_left As Integer
		Dim pen As New Pen(Color.Black)
		Dim format As New StringFormat
		Dim grid As DataGridView
		Dim t As Short
		Dim s_cond As String
		Dim row As DataGridViewRow
		
		format.Alignment = StringAlignment.Far
		
		fuente = New Font("Times", 8.25, FontStyle.Regular)
		fuente_bold = New Font("Times", 8.25, FontStyle.Bold)
		
		grid = frmMain.DefInstance.grd
		
		' Example: 850 x 1100 portrait starts text at y 66 and x 671.
		currentY = PrinterHeight * 0.06
		incY = 14
		b_left = PrinterWidth * 0.79
		
		' Cabecera
		gr.DrawString(msg(37), fuente_bold, Brushes.Black, b_left, currentY)
		currentY = currentY + incY
		gr.DrawString(dyno_name, fuente, Brushes.Black, b_left, currentY)
		gr.DrawRectangle(pen, b_left, currentY, 230, incY)
		currentY = currentY + incY
		currentY = currentY + incY
		
		' When there is no table, the column ends after the header and the drawing objects are
		' released.
		If tabla = 0 Then fuente.Dispose() : fuente_bold.Dispose() : pen.Dispose() : Exit Sub
		
		' anterior keeps the table's top edge, so the vertical borders can be drawn once the row
		' count has set the bottom.
		anterior = currentY
		gr.DrawLine(pen, b_left, currentY, b_left + 230, currentY)
		gr.DrawString(msg(60), fuente_bold, Brushes.Black, b_left, currentY)
		gr.DrawString("K factor", fuente_bold, Brushes.Black, b_left + 230, currentY, format)
		
		currentY = currentY + incY
		gr.DrawString("(" & str_K & ")", fuente_bold, Brushes.Black, b_left + 230, currentY, format)
		currentY = currentY + incY
		
		'******************
		' primero dibujar líneas
		gr.DrawLine(pen, b_left, currentY, b_left + 230, currentY)
		If total_ensayos = 0 Then
			gr.DrawString(msg(82), fuente, Brushes.Black, b_left, currentY)
			fuente.Dispose() : fuente_bold.Dispose() : pen.Dispose()
			Exit Sub
		End If
		
		For i As Short = 0 To grid.Rows.Count - 1
			row = grid.Rows(i)
			gr.DrawString(row.Cells("name").Value, fuente, Brushes.Black, b_left, currentY)
			' With format aligned Far, the text ends at b_left + 230 and forms a right-aligned
			' column.
			gr.DrawString(row.Cells("averageK").Value, fuente, Brushes.Black, b_left + 230, currentY, format)
			currentY = currentY + incY
		Next 
		' Borders at offsets 0, 160 and 230 split the table into a name column and a K column.
		gr.DrawLine(pen, b_left, anterior, b_left, currentY)
		gr.DrawLine(pen, b_left + 160, anterior, b_left + 160, currentY)
		gr.DrawLine(pen, b_left + 230, anterior, b_left + 230, currentY)
		gr.DrawLine(pen, b_left, currentY, b_left + 230, currentY)
		currentY = currentY + incY
		currentY = currentY + incY
		
		' conditions (s_cond)
		s_cond = grid.Text
		If s_cond <> "" Then
			gr.DrawString(msg(10), fuente_bold, Brushes.Black, b_left, currentY)
			currentY = currentY + incY
			' Each "|" ends one printed line: "a|b|c" prints "a" and "b" here and "c" after the
			' loop.
			While InStr(s_cond, "|") ' <> 0
				t = InStr(s_cond, "|")
				gr.DrawString(Mid(s_cond, 1, t - 1), fuente, Brushes.Black, b_left + 15, currentY)
				currentY = currentY + incY
				s_cond = Mid(s_cond, t + 1)
			End While 
			gr.DrawString(s_cond, fuente, Brushes.Black, b_left + 15, currentY)
			currentY = currentY + incY
			currentY = currentY + incY
		End If
		
		' ensayo
		gr.DrawLine(pen, b_left, currentY, b_left + 190, currentY)
		anterior = currentY
		'title
		gr.DrawString(grid.Rows(num_ensayo).Cells("name").Value, fuente_bold, Brushes.Black, b_left, currentY)
		currentY = currentY + incY
		gr.DrawLine(pen, b_left, currentY, b_left + 190, currentY)
		' print the header
		gr.DrawString(msg(21), fuente_bold, Brushes.Black, b_left + 95, currentY, format)
		gr.DrawString(msg(57), fuente_bold, Brushes.Black, b_left + 190, currentY, format)
		currentY = currentY + incY
		
		gr.DrawString("(" & str_pos & ")", fuente_bold, Brushes.Black, b_left + 190, currentY, format)
		currentY = currentY + incY
		gr.DrawLine(pen, b_left, currentY, b_left + 190, currentY)
		
		' Get the first point in order to plot
		pos_next = canal(0, 0)
		With frmMain.DefInstance
			.InicioProceso(True) '  loads the dynamometric file & graphic
			' Val returns 0 for text that is not numeric, which gives a loop bound of -2.
			test_length = Val(.grd.Rows(num_ensayo).Cells("length").Value)
			
			While contador < (test_length - 2)
				' while loop plotting graph lines
				position = canal(contador, 0)
				' A row is printed only once the position has advanced by position_step: with a
				' step of 0.5 and a last print at 1.0, the next row is the first sample at 1.5 or
				' above.
				If position >= pos_next Then
					
					'print position
					gr.DrawString(redondeo(position, dec_pos), fuente, Brushes.Black, b_left + 95, currentY, format)
					
					' The second column shows channel 1 divided by coef_force, rounded to 2
					' decimals.
					gr.DrawString(redondeo(canal(contador, 1) / coef_force, 2), fuente, Brushes.Black, b_left + 190, currentY, format)
					currentY = currentY + incY
					
					pos_next = position + position_step
					
					' stop printing values
					If currentY > PrinterHeight * 0.93 Then
						Exit While
					End If
				End If
				
				contador = contador + 1
				
			End While
			
		End With
		
		gr.DrawLine(pen, b_left, anterior, b_left, currentY)
		' The middle border starts one row below anterior, so the test name row spans both
		' columns.
		gr.DrawLine(pen, b_left + 95, anterior + incY, b_left + 95, currentY)
		gr.DrawLine(pen, b_left + 190, anterior, b_left + 190, currentY)
		gr.DrawLine(pen, b_left, currentY, b_left + 190, currentY)
		fuente.Dispose() : fuente_bold.Dispose() : pen.Dispose()
		
	End Sub
	
	Private Sub ppv_DoubleClick(ByVal sender As Object, ByVal eventArgs As System.EventArgs) Handles ppv.DoubleClick
		If derecho Then
			ActualizaZoom(0.5)
		Else
			ActualizaZoom(2)
		End If
	End Sub

	Private Sub ppv_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ppv.MouseDown
		If e.Button = Windows.Forms.MouseButtons.Right Then
			derecho = True
		Else
			derecho = False
		End If
	End Sub
	#End Region
	
	Private Sub ppv_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles ppv.KeyDown
	End Sub
	
	Private Sub cmdImprimir_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdImprimir.Click
		
		' Printing goes ahead only if the print dialog is confirmed with OK.
		If dialog.ShowDialog <> Windows.Forms.DialogResult.OK Then Exit Sub
		imprimir()
		
	End Sub
	
	'function for printing
	Public Sub imprimir()
		
		On Error Resume Next
		doc.DefaultPageSettings.Landscape = apaisado
		If Err.Number Then
			MsgBox(Err.Description, MsgBoxStyle.Critical)
			Exit Sub
		End If
		
		' doc is the document that Print runs, so orientation and content match the preview.
		ppv.Document = doc
		' The preview may leave its own controller on the document; this one prints.
		doc.PrintController = New StandardPrintController
		ppv.Document.Print()
		
	End Sub
	
	Private Sub cmdZoomMenos_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZoomMenos.Click
		ActualizaZoom(0.5)
	End Sub
	
	Private Sub cmdZoomMas_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdZoomMas.Click
		ActualizaZoom(2)
	End Sub
	
	Private Sub ActualizaZoom(ByVal factor As Single)
		' The zoom is clamped after scaling: 8 x 2 = 16 becomes 10, and the label shows 1000%.
		ppv.Zoom = ppv.Zoom * factor
		If ppv.Zoom < 0.1 Then ppv.Zoom = 0.1
		If ppv.Zoom > 10 Then ppv.Zoom = 10
		lblZoom.Text = redondeo(ppv.Zoom * 100, 1) & "%"
		
	End Sub
	
	Private Sub ppv_MouseMove(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ppv.MouseMove
	End Sub
	
	Private Sub ppv_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ppv.KeyPress
		
		' This passes a character code, not a key code, so a character acts only if its code
		' equals one of the Keys values tested in Teclas.
		Teclas(Asc(e.KeyChar))
		
	End Sub
	
	Private Sub Teclas(ByVal keycode As Integer)
		
		Select Case (keycode)
			Case System.Windows.Forms.Keys.Add
				ActualizaZoom(2)
			Case System.Windows.Forms.Keys.Subtract
				ActualizaZoom(0.5)
			Case System.Windows.Forms.Keys.Escape: Me.Close()
		End Select
		
		Exit Sub
		
	End Sub
	
	Private Sub cmdLandscape_Click(ByVal sender As System.Object, ByVal eventArgs As System.EventArgs) Handles cmdLandscape.Click
		
		'invert portrait/landscape and print
		'rerun document
		On Error Resume Next
		' Switches between 0 and 1 when it starts as either of them.
		apaisado = 1 - apaisado
		doc.DefaultPageSettings.Landscape = apaisado
		If Err.Number Then
			MsgBox(Err.Description, MsgBoxStyle.Critical)
			Exit Sub
		End If
		
		'sustituir preview por una versión nueva
		ppv.Document = Nothing 'la pone a null, si no...error
		ppv.Document = doc
		' InvalidatePreview makes the preview run PrintPage again with the new orientation.
		ppv.InvalidatePreview()
		
		
	End Sub

	Private Sub frmImpresora_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
		' The static flag limits this set-up to the first activation; ActualizaZoom(1) only clamps
		' the zoom and fills in the zoom label.
		Static ya_activado As Boolean
		If ya_activado Then Exit Sub
		ya_activado = True
		
		'sustituir preview por una versión nueva
		ppv.Document = doc

		ActualizaZoom(1)
	End Sub
End Class
