<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmConfiguracion
    Inherits System.Windows.Forms.Form

    'Form reemplaza a Dispose para limpiar la lista de componentes.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal Disposing As Boolean)
        If Disposing Then
            If Not components Is Nothing Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(Disposing)
    End Sub

    'Requerido por el Diseñador de Windows Forms
    Private components As System.ComponentModel.IContainer
    Public ToolTip1 As System.Windows.Forms.ToolTip
    Public WithEvents cmdAceptar As System.Windows.Forms.Button
    Public WithEvents Image1 As System.Windows.Forms.PictureBox
    Public WithEvents Frame1 As System.Windows.Forms.GroupBox
    Public WithEvents Timer1 As System.Windows.Forms.Timer
    Public WithEvents txtDyno As System.Windows.Forms.TextBox
    Public WithEvents _lblEtiqueta_9 As System.Windows.Forms.Label
    Public WithEvents _lblEtiqueta_1 As System.Windows.Forms.Label
    Public WithEvents _frame_0 As System.Windows.Forms.GroupBox
    Public WithEvents _pestaña_TabPage0 As System.Windows.Forms.TabPage
    Public WithEvents cmbIdioma As System.Windows.Forms.ComboBox
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Public WithEvents chkApaisado As System.Windows.Forms.CheckBox
    Public WithEvents chkprint_colors As System.Windows.Forms.CheckBox
    Public WithEvents _frame_6 As System.Windows.Forms.GroupBox
    Public WithEvents _optUnidades_0 As System.Windows.Forms.RadioButton
    Public WithEvents Frame3 As System.Windows.Forms.GroupBox
    Public WithEvents _pestaña_TabPage1 As System.Windows.Forms.TabPage
    Public WithEvents grd As System.Windows.Forms.DataGridView
    Public WithEvents cmdGrabarColor As System.Windows.Forms.Button
    Public WithEvents _pestaña_TabPage2 As System.Windows.Forms.TabPage
    Public WithEvents pestaña As System.Windows.Forms.TabControl
    Public WithEvents chkTable As System.Windows.Forms.CheckBox
    Public WithEvents chkInvert As System.Windows.Forms.CheckBox
    Public WithEvents _lblEtiqueta_8 As System.Windows.Forms.Label
    Public WithEvents txtPotentiometer As System.Windows.Forms.TextBox
    Public WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Public WithEvents txtMaxLength As System.Windows.Forms.TextBox
    Public WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Public WithEvents cmbCOM As System.Windows.Forms.ComboBox
    Public WithEvents txtPosStep As System.Windows.Forms.TextBox
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents _optUnidades_1 As System.Windows.Forms.RadioButton
    'NOTA: el Diseñador de Windows Forms necesita el siguiente procedimiento
    'Se puede modificar usando el Diseñador de Windows Forms.  
    'No lo modifique con el editor de código.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmConfiguracion))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdAceptar = New System.Windows.Forms.Button
        Me.Frame1 = New System.Windows.Forms.GroupBox
        Me.Image1 = New System.Windows.Forms.PictureBox
        Me.pestaña = New System.Windows.Forms.TabControl
        Me._pestaña_TabPage0 = New System.Windows.Forms.TabPage
        Me.GroupBox3 = New System.Windows.Forms.GroupBox
        Me.cmbCOM = New System.Windows.Forms.ComboBox
        Me.GroupBox2 = New System.Windows.Forms.GroupBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtMaxLength = New System.Windows.Forms.TextBox
        Me._frame_0 = New System.Windows.Forms.GroupBox
        Me.txtPotentiometer = New System.Windows.Forms.TextBox
        Me.txtDyno = New System.Windows.Forms.TextBox
        Me._lblEtiqueta_9 = New System.Windows.Forms.Label
        Me._lblEtiqueta_8 = New System.Windows.Forms.Label
        Me._lblEtiqueta_1 = New System.Windows.Forms.Label
        Me._pestaña_TabPage1 = New System.Windows.Forms.TabPage
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.cmbIdioma = New System.Windows.Forms.ComboBox
        Me._frame_6 = New System.Windows.Forms.GroupBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPosStep = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.chkInvert = New System.Windows.Forms.CheckBox
        Me.chkTable = New System.Windows.Forms.CheckBox
        Me.chkApaisado = New System.Windows.Forms.CheckBox
        Me.chkprint_colors = New System.Windows.Forms.CheckBox
        Me.Frame3 = New System.Windows.Forms.GroupBox
        Me._optUnidades_0 = New System.Windows.Forms.RadioButton
        Me._optUnidades_1 = New System.Windows.Forms.RadioButton
        Me._pestaña_TabPage2 = New System.Windows.Forms.TabPage
        Me.grd = New System.Windows.Forms.DataGridView
        Me.cmdGrabarColor = New System.Windows.Forms.Button
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Frame1.SuspendLayout()
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pestaña.SuspendLayout()
        Me._pestaña_TabPage0.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me._frame_0.SuspendLayout()
        Me._pestaña_TabPage1.SuspendLayout()
        Me.Frame2.SuspendLayout()
        Me._frame_6.SuspendLayout()
        Me.Frame3.SuspendLayout()
        Me._pestaña_TabPage2.SuspendLayout()
        CType(Me.grd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cmdAceptar
        '
        Me.cmdAceptar.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.cmdAceptar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdAceptar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdAceptar.Image = CType(resources.GetObject("cmdAceptar.Image"), System.Drawing.Image)
        Me.cmdAceptar.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdAceptar.Location = New System.Drawing.Point(200, 410)
        Me.cmdAceptar.Name = "cmdAceptar"
        Me.cmdAceptar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdAceptar.Size = New System.Drawing.Size(57, 50)
        Me.cmdAceptar.TabIndex = 2
        Me.cmdAceptar.Tag = "79"
        Me.cmdAceptar.Text = "&Aceptar"
        Me.cmdAceptar.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdAceptar.UseVisualStyleBackColor = False
        '
        'Frame1
        '
        Me.Frame1.BackColor = System.Drawing.SystemColors.Control
        Me.Frame1.Controls.Add(Me.Image1)
        Me.Frame1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame1.Location = New System.Drawing.Point(14, 3)
        Me.Frame1.Name = "Frame1"
        Me.Frame1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame1.Size = New System.Drawing.Size(435, 92)
        Me.Frame1.TabIndex = 0
        Me.Frame1.TabStop = False
        Me.Frame1.Text = "SPRING ANALYZER V1.1"
        '
        'Image1
        '
        Me.Image1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Image1.Image = CType(resources.GetObject("Image1.Image"), System.Drawing.Image)
        Me.Image1.Location = New System.Drawing.Point(-2, 20)
        Me.Image1.Name = "Image1"
        Me.Image1.Size = New System.Drawing.Size(441, 75)
        Me.Image1.TabIndex = 0
        Me.Image1.TabStop = False
        '
        'pestaña
        '
        Me.pestaña.Controls.Add(Me._pestaña_TabPage0)
        Me.pestaña.Controls.Add(Me._pestaña_TabPage1)
        Me.pestaña.Controls.Add(Me._pestaña_TabPage2)
        Me.pestaña.ItemSize = New System.Drawing.Size(42, 18)
        Me.pestaña.Location = New System.Drawing.Point(8, 102)
        Me.pestaña.Name = "pestaña"
        Me.pestaña.SelectedIndex = 1
        Me.pestaña.Size = New System.Drawing.Size(439, 300)
        Me.pestaña.TabIndex = 1
        '
        '_pestaña_TabPage0
        '
        Me._pestaña_TabPage0.Controls.Add(Me.GroupBox3)
        Me._pestaña_TabPage0.Controls.Add(Me.GroupBox2)
        Me._pestaña_TabPage0.Controls.Add(Me._frame_0)
        Me._pestaña_TabPage0.Location = New System.Drawing.Point(4, 22)
        Me._pestaña_TabPage0.Name = "_pestaña_TabPage0"
        Me._pestaña_TabPage0.Size = New System.Drawing.Size(431, 274)
        Me._pestaña_TabPage0.TabIndex = 0
        Me._pestaña_TabPage0.Text = "Machine"
        '
        'GroupBox3
        '
        Me.GroupBox3.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox3.Controls.Add(Me.cmbCOM)
        Me.GroupBox3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox3.Location = New System.Drawing.Point(226, 114)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox3.Size = New System.Drawing.Size(195, 83)
        Me.GroupBox3.TabIndex = 27
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Tag = ""
        Me.GroupBox3.Text = "COM Port"
        '
        'cmbCOM
        '
        Me.cmbCOM.BackColor = System.Drawing.SystemColors.Window
        Me.cmbCOM.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbCOM.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCOM.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbCOM.Location = New System.Drawing.Point(37, 31)
        Me.cmbCOM.Name = "cmbCOM"
        Me.cmbCOM.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbCOM.Size = New System.Drawing.Size(121, 21)
        Me.cmbCOM.TabIndex = 25
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.SystemColors.Control
        Me.GroupBox2.Controls.Add(Me.Label1)
        Me.GroupBox2.Controls.Add(Me.txtMaxLength)
        Me.GroupBox2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox2.Location = New System.Drawing.Point(11, 114)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.GroupBox2.Size = New System.Drawing.Size(209, 83)
        Me.GroupBox2.TabIndex = 26
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Tag = ""
        Me.GroupBox2.Text = "Test Length"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(28, 34)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(87, 13)
        Me.Label1.TabIndex = 28
        Me.Label1.Tag = ""
        Me.Label1.Text = "Max Test Length"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtMaxLength
        '
        Me.txtMaxLength.AcceptsReturn = True
        Me.txtMaxLength.BackColor = System.Drawing.SystemColors.Window
        Me.txtMaxLength.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxLength.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxLength.Location = New System.Drawing.Point(121, 31)
        Me.txtMaxLength.MaxLength = 0
        Me.txtMaxLength.Name = "txtMaxLength"
        Me.txtMaxLength.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtMaxLength.Size = New System.Drawing.Size(43, 20)
        Me.txtMaxLength.TabIndex = 25
        Me.txtMaxLength.Text = "1024"
        Me.txtMaxLength.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        '_frame_0
        '
        Me._frame_0.BackColor = System.Drawing.SystemColors.Control
        Me._frame_0.Controls.Add(Me.txtPotentiometer)
        Me._frame_0.Controls.Add(Me.txtDyno)
        Me._frame_0.Controls.Add(Me._lblEtiqueta_9)
        Me._frame_0.Controls.Add(Me._lblEtiqueta_8)
        Me._frame_0.Controls.Add(Me._lblEtiqueta_1)
        Me._frame_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frame_0.Location = New System.Drawing.Point(10, 7)
        Me._frame_0.Name = "_frame_0"
        Me._frame_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frame_0.Size = New System.Drawing.Size(411, 101)
        Me._frame_0.TabIndex = 6
        Me._frame_0.TabStop = False
        Me._frame_0.Tag = "71"
        Me._frame_0.Text = "Dyno"
        '
        'txtPotentiometer
        '
        Me.txtPotentiometer.AcceptsReturn = True
        Me.txtPotentiometer.BackColor = System.Drawing.SystemColors.Window
        Me.txtPotentiometer.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPotentiometer.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPotentiometer.Location = New System.Drawing.Point(122, 51)
        Me.txtPotentiometer.MaxLength = 0
        Me.txtPotentiometer.Name = "txtPotentiometer"
        Me.txtPotentiometer.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPotentiometer.Size = New System.Drawing.Size(43, 20)
        Me.txtPotentiometer.TabIndex = 9
        Me.txtPotentiometer.Text = "0"
        Me.txtPotentiometer.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtDyno
        '
        Me.txtDyno.AcceptsReturn = True
        Me.txtDyno.BackColor = System.Drawing.SystemColors.Window
        Me.txtDyno.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtDyno.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtDyno.Location = New System.Drawing.Point(106, 20)
        Me.txtDyno.MaxLength = 0
        Me.txtDyno.Name = "txtDyno"
        Me.txtDyno.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtDyno.Size = New System.Drawing.Size(299, 20)
        Me.txtDyno.TabIndex = 8
        '
        '_lblEtiqueta_9
        '
        Me._lblEtiqueta_9.AutoSize = True
        Me._lblEtiqueta_9.BackColor = System.Drawing.SystemColors.Control
        Me._lblEtiqueta_9.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEtiqueta_9.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblEtiqueta_9.Location = New System.Drawing.Point(169, 54)
        Me._lblEtiqueta_9.Name = "_lblEtiqueta_9"
        Me._lblEtiqueta_9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEtiqueta_9.Size = New System.Drawing.Size(23, 13)
        Me._lblEtiqueta_9.TabIndex = 12
        Me._lblEtiqueta_9.Text = "mm"
        '
        '_lblEtiqueta_8
        '
        Me._lblEtiqueta_8.AutoSize = True
        Me._lblEtiqueta_8.BackColor = System.Drawing.SystemColors.Control
        Me._lblEtiqueta_8.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEtiqueta_8.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblEtiqueta_8.Location = New System.Drawing.Point(11, 54)
        Me._lblEtiqueta_8.Name = "_lblEtiqueta_8"
        Me._lblEtiqueta_8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEtiqueta_8.Size = New System.Drawing.Size(108, 13)
        Me._lblEtiqueta_8.TabIndex = 11
        Me._lblEtiqueta_8.Tag = "13"
        Me._lblEtiqueta_8.Text = "Potentiometer Lenght"
        Me._lblEtiqueta_8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblEtiqueta_1
        '
        Me._lblEtiqueta_1.BackColor = System.Drawing.SystemColors.Control
        Me._lblEtiqueta_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEtiqueta_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblEtiqueta_1.Location = New System.Drawing.Point(12, 22)
        Me._lblEtiqueta_1.Name = "_lblEtiqueta_1"
        Me._lblEtiqueta_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEtiqueta_1.Size = New System.Drawing.Size(94, 13)
        Me._lblEtiqueta_1.TabIndex = 7
        Me._lblEtiqueta_1.Tag = "37"
        Me._lblEtiqueta_1.Text = "Machine name"
        Me._lblEtiqueta_1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_pestaña_TabPage1
        '
        Me._pestaña_TabPage1.Controls.Add(Me.Frame2)
        Me._pestaña_TabPage1.Controls.Add(Me._frame_6)
        Me._pestaña_TabPage1.Controls.Add(Me.Frame3)
        Me._pestaña_TabPage1.Location = New System.Drawing.Point(4, 22)
        Me._pestaña_TabPage1.Name = "_pestaña_TabPage1"
        Me._pestaña_TabPage1.Size = New System.Drawing.Size(431, 274)
        Me._pestaña_TabPage1.TabIndex = 1
        Me._pestaña_TabPage1.Text = "Options"
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.cmbIdioma)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(226, 11)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(195, 148)
        Me.Frame2.TabIndex = 23
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = "73"
        Me.Frame2.Text = "Language"
        '
        'cmbIdioma
        '
        Me.cmbIdioma.BackColor = System.Drawing.SystemColors.Window
        Me.cmbIdioma.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmbIdioma.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbIdioma.ForeColor = System.Drawing.SystemColors.WindowText
        Me.cmbIdioma.Location = New System.Drawing.Point(40, 40)
        Me.cmbIdioma.Name = "cmbIdioma"
        Me.cmbIdioma.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmbIdioma.Size = New System.Drawing.Size(121, 21)
        Me.cmbIdioma.TabIndex = 24
        '
        '_frame_6
        '
        Me._frame_6.BackColor = System.Drawing.SystemColors.Control
        Me._frame_6.Controls.Add(Me.Label3)
        Me._frame_6.Controls.Add(Me.txtPosStep)
        Me._frame_6.Controls.Add(Me.Label2)
        Me._frame_6.Controls.Add(Me.chkInvert)
        Me._frame_6.Controls.Add(Me.chkTable)
        Me._frame_6.Controls.Add(Me.chkApaisado)
        Me._frame_6.Controls.Add(Me.chkprint_colors)
        Me._frame_6.ForeColor = System.Drawing.SystemColors.ControlText
        Me._frame_6.Location = New System.Drawing.Point(10, 11)
        Me._frame_6.Name = "_frame_6"
        Me._frame_6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._frame_6.Size = New System.Drawing.Size(208, 148)
        Me._frame_6.TabIndex = 28
        Me._frame_6.TabStop = False
        Me._frame_6.Tag = "29"
        Me._frame_6.Text = "Print"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(131, 105)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(23, 13)
        Me.Label3.TabIndex = 35
        Me.Label3.Text = "mm"
        '
        'txtPosStep
        '
        Me.txtPosStep.AcceptsReturn = True
        Me.txtPosStep.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosStep.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosStep.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtPosStep.Location = New System.Drawing.Point(82, 102)
        Me.txtPosStep.MaxLength = 0
        Me.txtPosStep.Name = "txtPosStep"
        Me.txtPosStep.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPosStep.Size = New System.Drawing.Size(43, 20)
        Me.txtPosStep.TabIndex = 33
        Me.txtPosStep.Text = "0"
        Me.txtPosStep.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(7, 105)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(69, 13)
        Me.Label2.TabIndex = 34
        Me.Label2.Tag = "102"
        Me.Label2.Text = "Position Step"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'chkInvert
        '
        Me.chkInvert.BackColor = System.Drawing.SystemColors.Control
        Me.chkInvert.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkInvert.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkInvert.Location = New System.Drawing.Point(36, 80)
        Me.chkInvert.Name = "chkInvert"
        Me.chkInvert.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkInvert.Size = New System.Drawing.Size(116, 16)
        Me.chkInvert.TabIndex = 32
        Me.chkInvert.Tag = ""
        Me.chkInvert.Text = "Invert Load Cell"
        Me.chkInvert.UseVisualStyleBackColor = False
        '
        'chkTable
        '
        Me.chkTable.BackColor = System.Drawing.SystemColors.Control
        Me.chkTable.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkTable.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkTable.Location = New System.Drawing.Point(36, 57)
        Me.chkTable.Name = "chkTable"
        Me.chkTable.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkTable.Size = New System.Drawing.Size(149, 16)
        Me.chkTable.TabIndex = 31
        Me.chkTable.Tag = "84"
        Me.chkTable.Text = "Numeric table"
        Me.chkTable.UseVisualStyleBackColor = False
        '
        'chkApaisado
        '
        Me.chkApaisado.BackColor = System.Drawing.SystemColors.Control
        Me.chkApaisado.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkApaisado.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkApaisado.Location = New System.Drawing.Point(36, 37)
        Me.chkApaisado.Name = "chkApaisado"
        Me.chkApaisado.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkApaisado.Size = New System.Drawing.Size(112, 16)
        Me.chkApaisado.TabIndex = 30
        Me.chkApaisado.Tag = "36"
        Me.chkApaisado.Text = "Landscape"
        Me.chkApaisado.UseVisualStyleBackColor = False
        '
        'chkprint_colors
        '
        Me.chkprint_colors.BackColor = System.Drawing.SystemColors.Control
        Me.chkprint_colors.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkprint_colors.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkprint_colors.Location = New System.Drawing.Point(36, 17)
        Me.chkprint_colors.Name = "chkprint_colors"
        Me.chkprint_colors.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkprint_colors.Size = New System.Drawing.Size(142, 16)
        Me.chkprint_colors.TabIndex = 29
        Me.chkprint_colors.Tag = "35"
        Me.chkprint_colors.Text = "Colour printer"
        Me.chkprint_colors.UseVisualStyleBackColor = False
        '
        'Frame3
        '
        Me.Frame3.BackColor = System.Drawing.SystemColors.Control
        Me.Frame3.Controls.Add(Me._optUnidades_0)
        Me.Frame3.Controls.Add(Me._optUnidades_1)
        Me.Frame3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame3.Location = New System.Drawing.Point(10, 165)
        Me.Frame3.Name = "Frame3"
        Me.Frame3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame3.Size = New System.Drawing.Size(411, 106)
        Me.Frame3.TabIndex = 31
        Me.Frame3.TabStop = False
        Me.Frame3.Tag = "3"
        Me.Frame3.Text = "Units"
        '
        '_optUnidades_0
        '
        Me._optUnidades_0.BackColor = System.Drawing.SystemColors.Control
        Me._optUnidades_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._optUnidades_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optUnidades_0.Location = New System.Drawing.Point(21, 27)
        Me._optUnidades_0.Name = "_optUnidades_0"
        Me._optUnidades_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optUnidades_0.Size = New System.Drawing.Size(373, 17)
        Me._optUnidades_0.TabIndex = 34
        Me._optUnidades_0.Tag = "77"
        Me._optUnidades_0.Text = "INTERNACIONAL: Fuerza: Kg, Velocidad: m/s"
        Me._optUnidades_0.UseVisualStyleBackColor = False
        '
        '_optUnidades_1
        '
        Me._optUnidades_1.BackColor = System.Drawing.SystemColors.Control
        Me._optUnidades_1.Cursor = System.Windows.Forms.Cursors.Default
        Me._optUnidades_1.ForeColor = System.Drawing.SystemColors.ControlText
        Me._optUnidades_1.Location = New System.Drawing.Point(21, 62)
        Me._optUnidades_1.Name = "_optUnidades_1"
        Me._optUnidades_1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._optUnidades_1.Size = New System.Drawing.Size(373, 17)
        Me._optUnidades_1.TabIndex = 32
        Me._optUnidades_1.Tag = "78"
        Me._optUnidades_1.Text = "IMPERIAL: Fuerza: Libras, Velocidad: pulgadas/s"
        Me._optUnidades_1.UseVisualStyleBackColor = False
        '
        '_pestaña_TabPage2
        '
        Me._pestaña_TabPage2.Controls.Add(Me.grd)
        Me._pestaña_TabPage2.Controls.Add(Me.cmdGrabarColor)
        Me._pestaña_TabPage2.Location = New System.Drawing.Point(4, 22)
        Me._pestaña_TabPage2.Name = "_pestaña_TabPage2"
        Me._pestaña_TabPage2.Size = New System.Drawing.Size(431, 274)
        Me._pestaña_TabPage2.TabIndex = 2
        Me._pestaña_TabPage2.Text = "Colours"
        '
        'grd
        '
        Me.grd.Location = New System.Drawing.Point(6, 11)
        Me.grd.Name = "grd"
        Me.grd.Size = New System.Drawing.Size(422, 199)
        Me.grd.TabIndex = 22
        '
        'cmdGrabarColor
        '
        Me.cmdGrabarColor.BackColor = System.Drawing.SystemColors.Control
        Me.cmdGrabarColor.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdGrabarColor.Enabled = False
        Me.cmdGrabarColor.ForeColor = System.Drawing.SystemColors.ControlText
        Me.cmdGrabarColor.Image = CType(resources.GetObject("cmdGrabarColor.Image"), System.Drawing.Image)
        Me.cmdGrabarColor.ImageAlign = System.Drawing.ContentAlignment.TopCenter
        Me.cmdGrabarColor.Location = New System.Drawing.Point(362, 216)
        Me.cmdGrabarColor.Name = "cmdGrabarColor"
        Me.cmdGrabarColor.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdGrabarColor.Size = New System.Drawing.Size(55, 39)
        Me.cmdGrabarColor.TabIndex = 21
        Me.cmdGrabarColor.TabStop = False
        Me.cmdGrabarColor.Tag = "97"
        Me.cmdGrabarColor.Text = "&Grabar"
        Me.cmdGrabarColor.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.cmdGrabarColor.UseVisualStyleBackColor = False
        '
        'Timer1
        '
        Me.Timer1.Interval = 50
        '
        'frmConfiguracion
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(456, 470)
        Me.Controls.Add(Me.cmdAceptar)
        Me.Controls.Add(Me.Frame1)
        Me.Controls.Add(Me.pestaña)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(3, 22)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmConfiguracion"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "47"
        Me.Text = "Configuration"
        Me.Frame1.ResumeLayout(False)
        CType(Me.Image1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pestaña.ResumeLayout(False)
        Me._pestaña_TabPage0.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me._frame_0.ResumeLayout(False)
        Me._frame_0.PerformLayout()
        Me._pestaña_TabPage1.ResumeLayout(False)
        Me.Frame2.ResumeLayout(False)
        Me._frame_6.ResumeLayout(False)
        Me._frame_6.PerformLayout()
        Me.Frame3.ResumeLayout(False)
        Me._pestaña_TabPage2.ResumeLayout(False)
        CType(Me.grd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
End Class
