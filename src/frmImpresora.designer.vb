Partial Class frmImpresora
#Region "Windows Form Designer generated code "
	Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub

	Private components As System.ComponentModel.IContainer
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Friend WithEvents ppv As System.Windows.Forms.PrintPreviewControl
	Friend WithEvents doc As System.Drawing.Printing.PrintDocument
	Friend WithEvents Panel1 As System.Windows.Forms.Panel
	Friend WithEvents cmdImprimir As System.Windows.Forms.Button
	Friend WithEvents dialog As System.Windows.Forms.PrintDialog
	Friend WithEvents lblZoom As System.Windows.Forms.Label
	Friend WithEvents cmdZoomMas As System.Windows.Forms.Button
	Friend WithEvents cmdZoomMenos As System.Windows.Forms.Button
	Friend WithEvents cmdLandscape As System.Windows.Forms.Button

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.components = New System.ComponentModel.Container
		Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmImpresora))
		Me.ToolTip1 = New System.Windows.Forms.ToolTip(components)
		Me.ppv = New System.Windows.Forms.PrintPreviewControl
		Me.doc = New System.Drawing.Printing.PrintDocument
		Me.Panel1 = New System.Windows.Forms.Panel
		Me.lblZoom = New System.Windows.Forms.Label
		Me.cmdZoomMas = New System.Windows.Forms.Button
		Me.cmdImprimir = New System.Windows.Forms.Button
		Me.cmdZoomMenos = New System.Windows.Forms.Button
		Me.cmdLandscape = New System.Windows.Forms.Button
		Me.dialog = New System.Windows.Forms.PrintDialog
		Me.Panel1.SuspendLayout()
		Me.SuspendLayout()
		Me.ppv.AutoZoom = False
		Me.ppv.Cursor = System.Windows.Forms.Cursors.Hand
		Me.ppv.Dock = System.Windows.Forms.DockStyle.Fill
		Me.ppv.Location = New System.Drawing.Point(0, 36)
		Me.ppv.Name = "ppv"
		Me.ppv.Size = New System.Drawing.Size(498, 348)
		Me.ppv.TabIndex = 1
		Me.ppv.Zoom = 0.9
		Me.Panel1.Controls.Add(lblZoom)
		Me.Panel1.Controls.Add(cmdZoomMas)
		Me.Panel1.Controls.Add(cmdImprimir)
		Me.Panel1.Controls.Add(cmdZoomMenos)
		Me.Panel1.Controls.Add(cmdLandscape)
		Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
		Me.Panel1.Location = New System.Drawing.Point(0, 0)
		Me.Panel1.Name = "Panel1"
		Me.Panel1.Size = New System.Drawing.Size(498, 36)
		Me.Panel1.TabIndex = 2
		Me.lblZoom.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
		Me.lblZoom.Location = New System.Drawing.Point(166, 6)
		Me.lblZoom.Name = "lblZoom"
		Me.lblZoom.Size = New System.Drawing.Size(46, 16)
		Me.lblZoom.TabIndex = 5
		Me.lblZoom.Text = "0"
		Me.lblZoom.TextAlign = System.Drawing.ContentAlignment.MiddleRight
		Me.cmdZoomMas.Location = New System.Drawing.Point(216, 3)
		Me.cmdZoomMas.Name = "cmdZoomMas"
		Me.cmdZoomMas.Size = New System.Drawing.Size(22, 22)
		Me.cmdZoomMas.TabIndex = 4
		Me.cmdZoomMas.Text = "+"
		Me.cmdImprimir.Image = CType(resources.GetObject("cmdImprimir.Image"), System.Drawing.Image)
		Me.cmdImprimir.Location = New System.Drawing.Point(16, 0)
		Me.cmdImprimir.Name = "cmdImprimir"
		Me.cmdImprimir.Size = New System.Drawing.Size(34, 34)
		Me.cmdImprimir.TabIndex = 0
		Me.cmdImprimir.Tag = ""
		Me.cmdZoomMenos.Location = New System.Drawing.Point(140, 4)
		Me.cmdZoomMenos.Name = "cmdZoomMenos"
		Me.cmdZoomMenos.Size = New System.Drawing.Size(22, 22)
		Me.cmdZoomMenos.TabIndex = 3
		Me.cmdZoomMenos.Text = "-"
		Me.cmdLandscape.Image = CType(resources.GetObject("cmdLandscape.Image"), System.Drawing.Image)
		Me.cmdLandscape.Location = New System.Drawing.Point(68, 0)
		Me.cmdLandscape.Name = "cmdLandscape"
		Me.cmdLandscape.Size = New System.Drawing.Size(34, 34)
		Me.cmdLandscape.TabIndex = 3
		Me.cmdLandscape.Tag = ""
		Me.dialog.Document = Me.doc
		Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
		Me.BackColor = System.Drawing.SystemColors.Menu
		Me.ClientSize = New System.Drawing.Size(498, 384)
		Me.Controls.Add(ppv)
		Me.Controls.Add(Panel1)
		Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
		Me.KeyPreview = True
		Me.Location = New System.Drawing.Point(4, 23)
		Me.Name = "frmImpresora"
		Me.Tag = "28"
		Me.Text = "Vista previa"
		Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
		Me.Panel1.ResumeLayout(False)
		Me.ResumeLayout(False)
	End Sub
#End Region 
End Class
