Partial Class frmMain
#Region "Windows Form Designer generated code "
    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub
    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdMenu_0 = New System.Windows.Forms.Button
        Me.tmrRun = New System.Windows.Forms.Timer(Me.components)
        Me.fraX = New System.Windows.Forms.Panel
        Me.chkLine = New System.Windows.Forms.CheckBox
        Me.picDesconectado = New System.Windows.Forms.PictureBox
        Me.picConectado = New System.Windows.Forms.PictureBox
        Me.picSel = New System.Windows.Forms.PictureBox
        Me.fraBotones = New System.Windows.Forms.Panel
        Me.cmdMenu_9 = New System.Windows.Forms.Button
        Me.cmdMenu_8 = New System.Windows.Forms.Button
        Me.cmdMenu_4 = New System.Windows.Forms.Button
        Me.cmdMenu_3 = New System.Windows.Forms.Button
        Me.cmdMenu_7 = New System.Windows.Forms.Button
        Me.cmdMenu_6 = New System.Windows.Forms.Button
        Me.cmdMenu_5 = New System.Windows.Forms.Button
        Me.cmdMenu_2 = New System.Windows.Forms.Button
        Me.cmdMenu_1 = New System.Windows.Forms.Button
        Me._Line1_2 = New System.Windows.Forms.Label
        Me._Line1_1 = New System.Windows.Forms.Label
        Me._Line1_0 = New System.Windows.Forms.Label
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog
        Me.Splitter1 = New System.Windows.Forms.Splitter
        Me.Splitter2 = New System.Windows.Forms.Splitter
        Me.curva = New System.Windows.Forms.PictureBox
        Me.estado = New System.Windows.Forms.StatusBar
        Me.StatusBarPanel1 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel2 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel3 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel4 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel5 = New System.Windows.Forms.StatusBarPanel
        Me.StatusBarPanel6 = New System.Windows.Forms.StatusBarPanel
        Me.grd = New System.Windows.Forms.DataGridView
        Me.mnArchivo = New System.Windows.Forms.MenuItem
        Me.mnNuevo = New System.Windows.Forms.MenuItem
        Me.mnAbrir = New System.Windows.Forms.MenuItem
        Me.mnDir = New System.Windows.Forms.MenuItem
        Me.mnGuardarComo = New System.Windows.Forms.MenuItem
        Me.mnExport = New System.Windows.Forms.MenuItem
        Me.mnu0 = New System.Windows.Forms.MenuItem
        Me.mnPreview = New System.Windows.Forms.MenuItem
        Me.mnImprimir = New System.Windows.Forms.MenuItem
        Me.mnu1 = New System.Windows.Forms.MenuItem
        Me.mnSalir = New System.Windows.Forms.MenuItem
        Me.mnEnsayo = New System.Windows.Forms.MenuItem
        Me.mnRun = New System.Windows.Forms.MenuItem
        Me.mnQuitar = New System.Windows.Forms.MenuItem
        Me.mnBorrar = New System.Windows.Forms.MenuItem
        Me.mnOpciones = New System.Windows.Forms.MenuItem
        Me.mnAuto = New System.Windows.Forms.MenuItem
        Me.MenuItem4 = New System.Windows.Forms.MenuItem
        Me.mnConfiguracion = New System.Windows.Forms.MenuItem
        Me.mnAyuda = New System.Windows.Forms.MenuItem
        Me.mnAcerca = New System.Windows.Forms.MenuItem
        Me.MainMenu = New System.Windows.Forms.MainMenu(Me.components)
        Me.popup = New System.Windows.Forms.ContextMenu
        Me.pmEdit = New System.Windows.Forms.MenuItem
        Me.pmRemove = New System.Windows.Forms.MenuItem
        Me.pmDelete = New System.Windows.Forms.MenuItem
        Me.tmrReadCommPort = New System.Windows.Forms.Timer(Me.components)
        Me.tmrRedraw = New System.Windows.Forms.Timer(Me.components)
        Me.fraX.SuspendLayout()
        CType(Me.picDesconectado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picConectado, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.picSel, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.fraBotones.SuspendLayout()
        CType(Me.curva, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdMenu_0
        '
        Me.cmdMenu_0.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_0.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_0.Image = CType(resources.GetObject("cmdMenu_0.Image"), System.Drawing.Image)
        Me.cmdMenu_0.Location = New System.Drawing.Point(12, 8)
        Me.cmdMenu_0.Name = "cmdMenu_0"
        Me.cmdMenu_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_0.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_0.TabIndex = 2
        Me.cmdMenu_0.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.ToolTip1.SetToolTip(Me.cmdMenu_0, "Nuevo")
        Me.cmdMenu_0.UseVisualStyleBackColor = False
        '
        'tmrRun
        '
        Me.tmrRun.Enabled = True
        Me.tmrRun.Interval = 1000
        '
        'fraX
        '
        Me.fraX.BackColor = System.Drawing.SystemColors.Control
        Me.fraX.Controls.Add(Me.chkLine)
        Me.fraX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraX.Location = New System.Drawing.Point(365, 0)
        Me.fraX.Name = "fraX"
        Me.fraX.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraX.Size = New System.Drawing.Size(413, 48)
        Me.fraX.TabIndex = 14
        Me.fraX.Tag = "15"
        '
        'chkLine
        '
        Me.chkLine.Appearance = System.Windows.Forms.Appearance.Button
        Me.chkLine.CheckAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.chkLine.Image = CType(resources.GetObject("chkLine.Image"), System.Drawing.Image)
        Me.chkLine.Location = New System.Drawing.Point(40, 8)
        Me.chkLine.Name = "chkLine"
        Me.chkLine.Size = New System.Drawing.Size(32, 32)
        Me.chkLine.TabIndex = 23
        '
        'picDesconectado
        '
        Me.picDesconectado.BackColor = System.Drawing.SystemColors.Control
        Me.picDesconectado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picDesconectado.Cursor = System.Windows.Forms.Cursors.Default
        Me.picDesconectado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picDesconectado.Image = CType(resources.GetObject("picDesconectado.Image"), System.Drawing.Image)
        Me.picDesconectado.Location = New System.Drawing.Point(196, 144)
        Me.picDesconectado.Name = "picDesconectado"
        Me.picDesconectado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picDesconectado.Size = New System.Drawing.Size(22, 19)
        Me.picDesconectado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picDesconectado.TabIndex = 12
        Me.picDesconectado.TabStop = False
        Me.picDesconectado.Visible = False
        '
        'picConectado
        '
        Me.picConectado.BackColor = System.Drawing.SystemColors.Control
        Me.picConectado.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picConectado.Cursor = System.Windows.Forms.Cursors.Default
        Me.picConectado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picConectado.Image = CType(resources.GetObject("picConectado.Image"), System.Drawing.Image)
        Me.picConectado.Location = New System.Drawing.Point(192, 168)
        Me.picConectado.Name = "picConectado"
        Me.picConectado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picConectado.Size = New System.Drawing.Size(22, 20)
        Me.picConectado.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picConectado.TabIndex = 11
        Me.picConectado.TabStop = False
        Me.picConectado.Visible = False
        '
        'picSel
        '
        Me.picSel.BackColor = System.Drawing.SystemColors.Control
        Me.picSel.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picSel.Cursor = System.Windows.Forms.Cursors.Default
        Me.picSel.ForeColor = System.Drawing.SystemColors.ControlText
        Me.picSel.Image = CType(resources.GetObject("picSel.Image"), System.Drawing.Image)
        Me.picSel.Location = New System.Drawing.Point(188, 200)
        Me.picSel.Name = "picSel"
        Me.picSel.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.picSel.Size = New System.Drawing.Size(20, 20)
        Me.picSel.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picSel.TabIndex = 10
        Me.picSel.TabStop = False
        Me.picSel.Visible = False
        '
        'fraBotones
        '
        Me.fraBotones.BackColor = System.Drawing.SystemColors.Control
        Me.fraBotones.Controls.Add(Me.cmdMenu_9)
        Me.fraBotones.Controls.Add(Me.cmdMenu_8)
        Me.fraBotones.Controls.Add(Me.cmdMenu_4)
        Me.fraBotones.Controls.Add(Me.cmdMenu_3)
        Me.fraBotones.Controls.Add(Me.cmdMenu_7)
        Me.fraBotones.Controls.Add(Me.cmdMenu_6)
        Me.fraBotones.Controls.Add(Me.cmdMenu_5)
        Me.fraBotones.Controls.Add(Me.cmdMenu_2)
        Me.fraBotones.Controls.Add(Me.cmdMenu_1)
        Me.fraBotones.Controls.Add(Me.cmdMenu_0)
        Me.fraBotones.Controls.Add(Me._Line1_2)
        Me.fraBotones.Controls.Add(Me._Line1_1)
        Me.fraBotones.Controls.Add(Me._Line1_0)
        Me.fraBotones.Controls.Add(Me.fraX)
        Me.fraBotones.Dock = System.Windows.Forms.DockStyle.Top
        Me.fraBotones.ForeColor = System.Drawing.SystemColors.ControlText
        Me.fraBotones.Location = New System.Drawing.Point(0, 0)
        Me.fraBotones.Name = "fraBotones"
        Me.fraBotones.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.fraBotones.Size = New System.Drawing.Size(792, 48)
        Me.fraBotones.TabIndex = 1
        '
        'cmdMenu_9
        '
        Me.cmdMenu_9.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_9.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_9.Image = CType(resources.GetObject("cmdMenu_9.Image"), System.Drawing.Image)
        Me.cmdMenu_9.Location = New System.Drawing.Point(263, 8)
        Me.cmdMenu_9.Name = "cmdMenu_9"
        Me.cmdMenu_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_9.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_9.TabIndex = 23
        Me.cmdMenu_9.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_9.UseVisualStyleBackColor = False
        '
        'cmdMenu_8
        '
        Me.cmdMenu_8.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_8.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_8.Image = CType(resources.GetObject("cmdMenu_8.Image"), System.Drawing.Image)
        Me.cmdMenu_8.Location = New System.Drawing.Point(327, 8)
        Me.cmdMenu_8.Name = "cmdMenu_8"
        Me.cmdMenu_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_8.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_8.TabIndex = 19
        Me.cmdMenu_8.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_8.UseVisualStyleBackColor = False
        '
        'cmdMenu_4
        '
        Me.cmdMenu_4.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_4.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_4.Image = CType(resources.GetObject("cmdMenu_4.Image"), System.Drawing.Image)
        Me.cmdMenu_4.Location = New System.Drawing.Point(148, 8)
        Me.cmdMenu_4.Name = "cmdMenu_4"
        Me.cmdMenu_4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_4.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_4.TabIndex = 4
        Me.cmdMenu_4.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_4.UseVisualStyleBackColor = False
        '
        'cmdMenu_3
        '
        Me.cmdMenu_3.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_3.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_3.Image = CType(resources.GetObject("cmdMenu_3.Image"), System.Drawing.Image)
        Me.cmdMenu_3.Location = New System.Drawing.Point(108, 8)
        Me.cmdMenu_3.Name = "cmdMenu_3"
        Me.cmdMenu_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_3.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_3.TabIndex = 9
        Me.cmdMenu_3.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_3.UseVisualStyleBackColor = False
        '
        'cmdMenu_7
        '
        Me.cmdMenu_7.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_7.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_7.Image = CType(resources.GetObject("cmdMenu_7.Image"), System.Drawing.Image)
        Me.cmdMenu_7.Location = New System.Drawing.Point(295, 8)
        Me.cmdMenu_7.Name = "cmdMenu_7"
        Me.cmdMenu_7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_7.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_7.TabIndex = 8
        Me.cmdMenu_7.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_7.UseVisualStyleBackColor = False
        '
        'cmdMenu_6
        '
        Me.cmdMenu_6.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_6.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_6.Image = CType(resources.GetObject("cmdMenu_6.Image"), System.Drawing.Image)
        Me.cmdMenu_6.Location = New System.Drawing.Point(220, 8)
        Me.cmdMenu_6.Name = "cmdMenu_6"
        Me.cmdMenu_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_6.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_6.TabIndex = 7
        Me.cmdMenu_6.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_6.UseVisualStyleBackColor = False
        '
        'cmdMenu_5
        '
        Me.cmdMenu_5.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_5.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_5.Image = CType(resources.GetObject("cmdMenu_5.Image"), System.Drawing.Image)
        Me.cmdMenu_5.Location = New System.Drawing.Point(188, 8)
        Me.cmdMenu_5.Name = "cmdMenu_5"
        Me.cmdMenu_5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_5.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_5.TabIndex = 6
        Me.cmdMenu_5.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_5.UseVisualStyleBackColor = False
        '
        'cmdMenu_2
        '
        Me.cmdMenu_2.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_2.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_2.Image = CType(resources.GetObject("cmdMenu_2.Image"), System.Drawing.Image)
        Me.cmdMenu_2.Location = New System.Drawing.Point(76, 8)
        Me.cmdMenu_2.Name = "cmdMenu_2"
        Me.cmdMenu_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_2.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_2.TabIndex = 5
        Me.cmdMenu_2.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_2.UseVisualStyleBackColor = False
        '
        'cmdMenu_1
        '
        Me.cmdMenu_1.BackColor = System.Drawing.SystemColors.Control
        Me.cmdMenu_1.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdMenu_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdMenu_1.Image = CType(resources.GetObject("cmdMenu_1.Image"), System.Drawing.Image)
        Me.cmdMenu_1.Location = New System.Drawing.Point(44, 8)
        Me.cmdMenu_1.Name = "cmdMenu_1"
        Me.cmdMenu_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdMenu_1.Size = New System.Drawing.Size(32, 32)
        Me.cmdMenu_1.TabIndex = 3
        Me.cmdMenu_1.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdMenu_1.UseVisualStyleBackColor = False
        '
        '_Line1_2
        '
        Me._Line1_2.BackColor = System.Drawing.Color.Gray
        Me._Line1_2.Location = New System.Drawing.Point(256, 8)
        Me._Line1_2.Name = "_Line1_2"
        Me._Line1_2.Size = New System.Drawing.Size(1, 32)
        Me._Line1_2.TabIndex = 20
        '
        '_Line1_1
        '
        Me._Line1_1.BackColor = System.Drawing.Color.Gray
        Me._Line1_1.Location = New System.Drawing.Point(184, 8)
        Me._Line1_1.Name = "_Line1_1"
        Me._Line1_1.Size = New System.Drawing.Size(1, 32)
        Me._Line1_1.TabIndex = 21
        '
        '_Line1_0
        '
        Me._Line1_0.BackColor = System.Drawing.Color.Gray
        Me._Line1_0.Location = New System.Drawing.Point(144, 8)
        Me._Line1_0.Name = "_Line1_0"
        Me._Line1_0.Size = New System.Drawing.Size(1, 32)
        Me._Line1_0.TabIndex = 22
        '
        'Splitter1
        '
        Me.Splitter1.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Splitter1.Location = New System.Drawing.Point(0, 383)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(792, 8)
        Me.Splitter1.TabIndex = 23
        Me.Splitter1.TabStop = False
        '
        'Splitter2
        '
        Me.Splitter2.Dock = System.Windows.Forms.DockStyle.Right
        Me.Splitter2.Location = New System.Drawing.Point(784, 48)
        Me.Splitter2.Name = "Splitter2"
        Me.Splitter2.Size = New System.Drawing.Size(8, 335)
        Me.Splitter2.TabIndex = 26
        Me.Splitter2.TabStop = False
        '
        'curva
        '
        Me.curva.BackColor = System.Drawing.SystemColors.ControlText
        Me.curva.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.curva.Cursor = System.Windows.Forms.Cursors.Default
        Me.curva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.curva.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.curva.Location = New System.Drawing.Point(0, 48)
        Me.curva.Name = "curva"
        Me.curva.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.curva.Size = New System.Drawing.Size(792, 335)
        Me.curva.TabIndex = 25
        Me.curva.TabStop = False
        '
        'estado
        '
        Me.estado.Location = New System.Drawing.Point(0, 515)
        Me.estado.Name = "estado"
        Me.estado.Panels.AddRange(New System.Windows.Forms.StatusBarPanel() {Me.StatusBarPanel1, Me.StatusBarPanel2, Me.StatusBarPanel3, Me.StatusBarPanel4, Me.StatusBarPanel5, Me.StatusBarPanel6})
        Me.estado.ShowPanels = True
        Me.estado.Size = New System.Drawing.Size(792, 22)
        Me.estado.TabIndex = 27
        Me.estado.Text = "StatusBar1"
        '
        'StatusBarPanel1
        '
        Me.StatusBarPanel1.Name = "StatusBarPanel1"
        '
        'StatusBarPanel2
        '
        Me.StatusBarPanel2.Name = "StatusBarPanel2"
        '
        'StatusBarPanel3
        '
        Me.StatusBarPanel3.AutoSize = System.Windows.Forms.StatusBarPanelAutoSize.Spring
        Me.StatusBarPanel3.Name = "StatusBarPanel3"
        Me.StatusBarPanel3.Width = 375
        '
        'StatusBarPanel4
        '
        Me.StatusBarPanel4.Name = "StatusBarPanel4"
        Me.StatusBarPanel4.Width = 200
        '
        'StatusBarPanel5
        '
        Me.StatusBarPanel5.Icon = CType(resources.GetObject("StatusBarPanel5.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel5.MinWidth = 0
        Me.StatusBarPanel5.Name = "StatusBarPanel5"
        Me.StatusBarPanel5.Width = 0
        '
        'StatusBarPanel6
        '
        Me.StatusBarPanel6.Icon = CType(resources.GetObject("StatusBarPanel6.Icon"), System.Drawing.Icon)
        Me.StatusBarPanel6.MinWidth = 0
        Me.StatusBarPanel6.Name = "StatusBarPanel6"
        Me.StatusBarPanel6.Width = 0
        '
        'grd
        '
        Me.grd.AllowUserToAddRows = False
        Me.grd.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.grd.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.grd.Location = New System.Drawing.Point(0, 377)
        Me.grd.Name = "grd"
        Me.grd.ShowRowErrors = False
        Me.grd.Size = New System.Drawing.Size(954, 148)
        Me.grd.TabIndex = 0
        '
        'mnArchivo
        '
        Me.mnArchivo.Index = 0
        Me.mnArchivo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnNuevo, Me.mnAbrir, Me.mnDir, Me.mnGuardarComo, Me.mnExport, Me.mnu0, Me.mnPreview, Me.mnImprimir, Me.mnu1, Me.mnSalir})
        Me.mnArchivo.Text = "&Archivo"
        '
        'mnNuevo
        '
        Me.mnNuevo.Index = 0
        Me.mnNuevo.Shortcut = System.Windows.Forms.Shortcut.CtrlN
        Me.mnNuevo.Text = "Quitar todos"
        '
        'mnAbrir
        '
        Me.mnAbrir.Index = 1
        Me.mnAbrir.Shortcut = System.Windows.Forms.Shortcut.CtrlA
        Me.mnAbrir.Text = "&Abrir"
        '
        'mnDir
        '
        Me.mnDir.Index = 2
        Me.mnDir.Shortcut = System.Windows.Forms.Shortcut.CtrlC
        Me.mnDir.Text = "Cambiar directorio"
        '
        'mnGuardarComo
        '
        Me.mnGuardarComo.Index = 3
        Me.mnGuardarComo.Text = "Guardar como"
        '
        'mnExport
        '
        Me.mnExport.Index = 4
        Me.mnExport.Tag = "89"
        Me.mnExport.Text = "Exportar Datos"
        '
        'mnu0
        '
        Me.mnu0.Index = 5
        Me.mnu0.Text = "-"
        '
        'mnPreview
        '
        Me.mnPreview.Index = 6
        Me.mnPreview.Shortcut = System.Windows.Forms.Shortcut.F11
        Me.mnPreview.Text = "&Vista previa"
        '
        'mnImprimir
        '
        Me.mnImprimir.Index = 7
        Me.mnImprimir.Shortcut = System.Windows.Forms.Shortcut.F12
        Me.mnImprimir.Text = "&Imprimir"
        '
        'mnu1
        '
        Me.mnu1.Index = 8
        Me.mnu1.Text = "-"
        '
        'mnSalir
        '
        Me.mnSalir.Index = 9
        Me.mnSalir.Shortcut = System.Windows.Forms.Shortcut.CtrlQ
        Me.mnSalir.Text = "&Salir"
        '
        'mnEnsayo
        '
        Me.mnEnsayo.Index = 1
        Me.mnEnsayo.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnRun, Me.mnQuitar, Me.mnBorrar})
        Me.mnEnsayo.Text = "&Ensayo"
        '
        'mnRun
        '
        Me.mnRun.Index = 0
        Me.mnRun.Shortcut = System.Windows.Forms.Shortcut.F5
        Me.mnRun.Text = "&Comenzar"
        '
        'mnQuitar
        '
        Me.mnQuitar.Index = 1
        Me.mnQuitar.Text = "&Quitar"
        '
        'mnBorrar
        '
        Me.mnBorrar.Index = 2
        Me.mnBorrar.Text = "&Borrar"
        '
        'mnOpciones
        '
        Me.mnOpciones.Index = 2
        Me.mnOpciones.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnAuto, Me.MenuItem4, Me.mnConfiguracion})
        Me.mnOpciones.Text = "&Opciones"
        '
        'mnAuto
        '
        Me.mnAuto.Index = 0
        Me.mnAuto.Text = "COM Auto"
        '
        'MenuItem4
        '
        Me.MenuItem4.Index = 1
        Me.MenuItem4.Text = "-"
        '
        'mnConfiguracion
        '
        Me.mnConfiguracion.Index = 2
        Me.mnConfiguracion.Text = "Configuración"
        '
        'mnAyuda
        '
        Me.mnAyuda.Index = 3
        Me.mnAyuda.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnAcerca})
        Me.mnAyuda.Text = "&Ayuda"
        '
        'mnAcerca
        '
        Me.mnAcerca.Index = 0
        Me.mnAcerca.Shortcut = System.Windows.Forms.Shortcut.CtrlS
        Me.mnAcerca.Text = "A&cerca de..."
        '
        'MainMenu
        '
        Me.MainMenu.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnArchivo, Me.mnEnsayo, Me.mnOpciones, Me.mnAyuda})
        '
        'popup
        '
        Me.popup.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.pmEdit, Me.pmRemove, Me.pmDelete})
        '
        'pmEdit
        '
        Me.pmEdit.Index = 0
        Me.pmEdit.Text = "Edit"
        '
        'pmRemove
        '
        Me.pmRemove.Index = 1
        Me.pmRemove.Text = "Remove"
        '
        'pmDelete
        '
        Me.pmDelete.Index = 2
        Me.pmDelete.Text = "Delete"
        '
        'tmrRedraw
        '
        Me.tmrRedraw.Interval = 500
        '
        'frmMain
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(792, 537)
        Me.Controls.Add(Me.Splitter2)
        Me.Controls.Add(Me.curva)
        Me.Controls.Add(Me.picDesconectado)
        Me.Controls.Add(Me.picSel)
        Me.Controls.Add(Me.picConectado)
        Me.Controls.Add(Me.fraBotones)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.grd)
        Me.Controls.Add(Me.estado)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 3)
        Me.Menu = Me.MainMenu
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "SPRING ANALYZER V0.3"
        Me.fraX.ResumeLayout(False)
        CType(Me.picDesconectado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picConectado, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.picSel, System.ComponentModel.ISupportInitialize).EndInit()
        Me.fraBotones.ResumeLayout(False)
        CType(Me.curva, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.StatusBarPanel6, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

	End Sub
	Public ToolTip1 As System.Windows.Forms.ToolTip
	Public WithEvents tmrRun As System.Windows.Forms.Timer
	Public WithEvents fraX As System.Windows.Forms.Panel
    Public WithEvents picDesconectado As System.Windows.Forms.PictureBox
    Public WithEvents picConectado As System.Windows.Forms.PictureBox
    Public WithEvents picSel As System.Windows.Forms.PictureBox
    Public WithEvents cmdMenu_8 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_4 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_3 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_7 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_6 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_5 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_2 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_1 As System.Windows.Forms.Button
    Public WithEvents cmdMenu_0 As System.Windows.Forms.Button
    Public WithEvents _Line1_2 As System.Windows.Forms.Label
    Public WithEvents _Line1_1 As System.Windows.Forms.Label
    Public WithEvents _Line1_0 As System.Windows.Forms.Label
    Public WithEvents fraBotones As System.Windows.Forms.Panel
    Friend WithEvents PageSetupDialog1 As System.Windows.Forms.PageSetupDialog
    Friend WithEvents Splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents Splitter2 As System.Windows.Forms.Splitter
    Public WithEvents curva As System.Windows.Forms.PictureBox
    Friend WithEvents estado As System.Windows.Forms.StatusBar
    Friend WithEvents grd As System.Windows.Forms.DataGridView

    Public WithEvents mnArchivo As System.Windows.Forms.MenuItem
    Public WithEvents mnNuevo As System.Windows.Forms.MenuItem
    Public WithEvents mnAbrir As System.Windows.Forms.MenuItem
    Public WithEvents mnDir As System.Windows.Forms.MenuItem
    Public WithEvents mnGuardarComo As System.Windows.Forms.MenuItem
    Public WithEvents mnu0 As System.Windows.Forms.MenuItem
    Public WithEvents mnPreview As System.Windows.Forms.MenuItem
    Public WithEvents mnImprimir As System.Windows.Forms.MenuItem
    Public WithEvents mnu1 As System.Windows.Forms.MenuItem
    Public WithEvents mnSalir As System.Windows.Forms.MenuItem
    Public WithEvents mnEnsayo As System.Windows.Forms.MenuItem
    Public WithEvents mnRun As System.Windows.Forms.MenuItem
    Public WithEvents mnQuitar As System.Windows.Forms.MenuItem
    Public WithEvents mnBorrar As System.Windows.Forms.MenuItem
    Public WithEvents mnOpciones As System.Windows.Forms.MenuItem
    Public WithEvents mnConfiguracion As System.Windows.Forms.MenuItem
    Public WithEvents mnAyuda As System.Windows.Forms.MenuItem
    Public WithEvents mnAcerca As System.Windows.Forms.MenuItem
    Friend WithEvents StatusBarPanel1 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel2 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel3 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel5 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents MenuItem4 As System.Windows.Forms.MenuItem
    Friend WithEvents popup As System.Windows.Forms.ContextMenu
    Public WithEvents MainMenu As System.Windows.Forms.MainMenu
    Friend WithEvents pmEdit As System.Windows.Forms.MenuItem
    Friend WithEvents pmRemove As System.Windows.Forms.MenuItem
    Friend WithEvents pmDelete As System.Windows.Forms.MenuItem
    Friend WithEvents tmrReadCommPort As System.Windows.Forms.Timer
    Friend WithEvents tmrRedraw As System.Windows.Forms.Timer
    Friend WithEvents chkLine As System.Windows.Forms.CheckBox
    Friend WithEvents StatusBarPanel6 As System.Windows.Forms.StatusBarPanel
    Friend WithEvents StatusBarPanel4 As System.Windows.Forms.StatusBarPanel
    Public WithEvents cmdMenu_9 As System.Windows.Forms.Button
    Friend WithEvents mnExport As System.Windows.Forms.MenuItem
    Friend WithEvents mnAuto As System.Windows.Forms.MenuItem
#End Region 
End Class
