Partial Class frmData
	Inherits System.Windows.Forms.Form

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
    Public WithEvents cmdEmpezar As System.Windows.Forms.Button
    Public WithEvents chkBorrar As System.Windows.Forms.CheckBox
    Public WithEvents txtTestName As System.Windows.Forms.TextBox
    Public WithEvents txtComment As System.Windows.Forms.TextBox
    Public WithEvents _lblEtiqueta_3 As System.Windows.Forms.Label
    Public WithEvents _lblEtiqueta_0 As System.Windows.Forms.Label
    Public WithEvents _lblEtiqueta_2 As System.Windows.Forms.Label
    Public WithEvents Frame2 As System.Windows.Forms.GroupBox
    Friend WithEvents relRPM As SpringAnalyzer.reloj
    Public WithEvents txtSpringLenght As System.Windows.Forms.TextBox
    Public WithEvents txtStart As System.Windows.Forms.TextBox
    Public WithEvents Label5 As System.Windows.Forms.Label
    Public WithEvents Label6 As System.Windows.Forms.Label
    Public WithEvents txtEnd As System.Windows.Forms.TextBox
    Public WithEvents cmdZero As System.Windows.Forms.Button
    Public WithEvents Label4 As System.Windows.Forms.Label
    Public WithEvents Label2 As System.Windows.Forms.Label
    Public WithEvents txtPercent As System.Windows.Forms.TextBox
    Public WithEvents lblForce As System.Windows.Forms.Label
    Public WithEvents txtForce As System.Windows.Forms.TextBox
    Public WithEvents Label3 As System.Windows.Forms.Label
    Public WithEvents txtPosition As System.Windows.Forms.TextBox
    Public WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Public WithEvents tmrRPM As System.Windows.Forms.Timer
    Public WithEvents Label7 As System.Windows.Forms.Label
    Public WithEvents Label8 As System.Windows.Forms.Label
    Public WithEvents Label9 As System.Windows.Forms.Label
    Public WithEvents Label10 As System.Windows.Forms.Label
    Public WithEvents txtWireDiameter As System.Windows.Forms.TextBox
    Public WithEvents txtEndPos As System.Windows.Forms.TextBox
    Public WithEvents txtStartPos As System.Windows.Forms.TextBox
    Public WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents txtCount As System.Windows.Forms.TextBox
    Public WithEvents txtMaxDispl As System.Windows.Forms.TextBox
    Public WithEvents lblUnidad5 As System.Windows.Forms.Label
    Public WithEvents lblUnidad1 As System.Windows.Forms.Label
    Public WithEvents lblUnidad2 As System.Windows.Forms.Label
    Public WithEvents lblUnidad3 As System.Windows.Forms.Label
    Public WithEvents lblUnidad4 As System.Windows.Forms.Label
    Public WithEvents lblUnidad0 As System.Windows.Forms.Label
    Public WithEvents Label17 As System.Windows.Forms.Label
    Public WithEvents Label18 As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmData))
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.cmdEmpezar = New System.Windows.Forms.Button
        Me.chkBorrar = New System.Windows.Forms.CheckBox
        Me.Frame2 = New System.Windows.Forms.GroupBox
        Me.Label18 = New System.Windows.Forms.Label
        Me.Label17 = New System.Windows.Forms.Label
        Me.lblUnidad0 = New System.Windows.Forms.Label
        Me.lblUnidad4 = New System.Windows.Forms.Label
        Me.lblUnidad3 = New System.Windows.Forms.Label
        Me.lblUnidad2 = New System.Windows.Forms.Label
        Me.lblUnidad1 = New System.Windows.Forms.Label
        Me.txtMaxDispl = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtEndPos = New System.Windows.Forms.TextBox
        Me.txtStartPos = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtWireDiameter = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtCount = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtEnd = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtStart = New System.Windows.Forms.TextBox
        Me.txtTestName = New System.Windows.Forms.TextBox
        Me.txtComment = New System.Windows.Forms.TextBox
        Me.txtSpringLenght = New System.Windows.Forms.TextBox
        Me._lblEtiqueta_3 = New System.Windows.Forms.Label
        Me._lblEtiqueta_0 = New System.Windows.Forms.Label
        Me._lblEtiqueta_2 = New System.Windows.Forms.Label
        Me.cmdZero = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPercent = New System.Windows.Forms.TextBox
        Me.lblForce = New System.Windows.Forms.Label
        Me.txtForce = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblUnidad5 = New System.Windows.Forms.Label
        Me.txtPosition = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.tmrRPM = New System.Windows.Forms.Timer(Me.components)
        Me.Frame2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'cmdEmpezar
        '
        Me.cmdEmpezar.BackColor = System.Drawing.Color.Green
        Me.cmdEmpezar.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdEmpezar.ForeColor = System.Drawing.Color.White
        Me.cmdEmpezar.Location = New System.Drawing.Point(491, 312)
        Me.cmdEmpezar.Name = "cmdEmpezar"
        Me.cmdEmpezar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdEmpezar.Size = New System.Drawing.Size(81, 33)
        Me.cmdEmpezar.TabIndex = 12
        Me.cmdEmpezar.Tag = "64"
        Me.cmdEmpezar.Text = "&Empezar"
        Me.cmdEmpezar.UseVisualStyleBackColor = False
        '
        'chkBorrar
        '
        Me.chkBorrar.BackColor = System.Drawing.SystemColors.Control
        Me.chkBorrar.Cursor = System.Windows.Forms.Cursors.Default
        Me.chkBorrar.ForeColor = System.Drawing.SystemColors.ControlText
        Me.chkBorrar.Location = New System.Drawing.Point(12, 308)
        Me.chkBorrar.Name = "chkBorrar"
        Me.chkBorrar.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.chkBorrar.Size = New System.Drawing.Size(176, 37)
        Me.chkBorrar.TabIndex = 11
        Me.chkBorrar.Tag = "59"
        Me.chkBorrar.Text = "Borrar ensayos anteriores"
        Me.chkBorrar.UseVisualStyleBackColor = False
        '
        'Frame2
        '
        Me.Frame2.BackColor = System.Drawing.SystemColors.Control
        Me.Frame2.Controls.Add(Me.Label18)
        Me.Frame2.Controls.Add(Me.Label17)
        Me.Frame2.Controls.Add(Me.lblUnidad0)
        Me.Frame2.Controls.Add(Me.lblUnidad4)
        Me.Frame2.Controls.Add(Me.lblUnidad3)
        Me.Frame2.Controls.Add(Me.lblUnidad2)
        Me.Frame2.Controls.Add(Me.lblUnidad1)
        Me.Frame2.Controls.Add(Me.txtMaxDispl)
        Me.Frame2.Controls.Add(Me.Label11)
        Me.Frame2.Controls.Add(Me.txtEndPos)
        Me.Frame2.Controls.Add(Me.txtStartPos)
        Me.Frame2.Controls.Add(Me.Label10)
        Me.Frame2.Controls.Add(Me.Label9)
        Me.Frame2.Controls.Add(Me.txtWireDiameter)
        Me.Frame2.Controls.Add(Me.Label8)
        Me.Frame2.Controls.Add(Me.txtCount)
        Me.Frame2.Controls.Add(Me.Label7)
        Me.Frame2.Controls.Add(Me.Label6)
        Me.Frame2.Controls.Add(Me.txtEnd)
        Me.Frame2.Controls.Add(Me.Label5)
        Me.Frame2.Controls.Add(Me.txtStart)
        Me.Frame2.Controls.Add(Me.txtTestName)
        Me.Frame2.Controls.Add(Me.txtComment)
        Me.Frame2.Controls.Add(Me.txtSpringLenght)
        Me.Frame2.Controls.Add(Me._lblEtiqueta_3)
        Me.Frame2.Controls.Add(Me._lblEtiqueta_0)
        Me.Frame2.Controls.Add(Me._lblEtiqueta_2)
        Me.Frame2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Frame2.Location = New System.Drawing.Point(6, 2)
        Me.Frame2.Name = "Frame2"
        Me.Frame2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Frame2.Size = New System.Drawing.Size(372, 300)
        Me.Frame2.TabIndex = 5
        Me.Frame2.TabStop = False
        Me.Frame2.Tag = "1"
        Me.Frame2.Text = "Test"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.BackColor = System.Drawing.SystemColors.Control
        Me.Label18.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label18.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label18.Location = New System.Drawing.Point(139, 132)
        Me.Label18.Name = "Label18"
        Me.Label18.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label18.Size = New System.Drawing.Size(15, 13)
        Me.Label18.TabIndex = 48
        Me.Label18.Tag = ""
        Me.Label18.Text = "%"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.BackColor = System.Drawing.SystemColors.Control
        Me.Label17.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label17.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label17.Location = New System.Drawing.Point(139, 102)
        Me.Label17.Name = "Label17"
        Me.Label17.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label17.Size = New System.Drawing.Size(15, 13)
        Me.Label17.TabIndex = 47
        Me.Label17.Tag = ""
        Me.Label17.Text = "%"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnidad0
        '
        Me.lblUnidad0.AutoSize = True
        Me.lblUnidad0.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidad0.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnidad0.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnidad0.Location = New System.Drawing.Point(139, 74)
        Me.lblUnidad0.Name = "lblUnidad0"
        Me.lblUnidad0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnidad0.Size = New System.Drawing.Size(23, 13)
        Me.lblUnidad0.TabIndex = 46
        Me.lblUnidad0.Tag = ""
        Me.lblUnidad0.Text = "mm"
        Me.lblUnidad0.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnidad4
        '
        Me.lblUnidad4.AutoSize = True
        Me.lblUnidad4.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidad4.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnidad4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnidad4.Location = New System.Drawing.Point(320, 128)
        Me.lblUnidad4.Name = "lblUnidad4"
        Me.lblUnidad4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnidad4.Size = New System.Drawing.Size(23, 13)
        Me.lblUnidad4.TabIndex = 45
        Me.lblUnidad4.Tag = ""
        Me.lblUnidad4.Text = "mm"
        Me.lblUnidad4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnidad3
        '
        Me.lblUnidad3.AutoSize = True
        Me.lblUnidad3.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidad3.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnidad3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnidad3.Location = New System.Drawing.Point(320, 100)
        Me.lblUnidad3.Name = "lblUnidad3"
        Me.lblUnidad3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnidad3.Size = New System.Drawing.Size(23, 13)
        Me.lblUnidad3.TabIndex = 44
        Me.lblUnidad3.Tag = ""
        Me.lblUnidad3.Text = "mm"
        Me.lblUnidad3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnidad2
        '
        Me.lblUnidad2.AutoSize = True
        Me.lblUnidad2.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidad2.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnidad2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnidad2.Location = New System.Drawing.Point(320, 76)
        Me.lblUnidad2.Name = "lblUnidad2"
        Me.lblUnidad2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnidad2.Size = New System.Drawing.Size(23, 13)
        Me.lblUnidad2.TabIndex = 43
        Me.lblUnidad2.Tag = ""
        Me.lblUnidad2.Text = "mm"
        Me.lblUnidad2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnidad1
        '
        Me.lblUnidad1.AutoSize = True
        Me.lblUnidad1.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidad1.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnidad1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnidad1.Location = New System.Drawing.Point(320, 48)
        Me.lblUnidad1.Name = "lblUnidad1"
        Me.lblUnidad1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnidad1.Size = New System.Drawing.Size(23, 13)
        Me.lblUnidad1.TabIndex = 42
        Me.lblUnidad1.Tag = ""
        Me.lblUnidad1.Text = "mm"
        Me.lblUnidad1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtMaxDispl
        '
        Me.txtMaxDispl.AcceptsReturn = True
        Me.txtMaxDispl.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtMaxDispl.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtMaxDispl.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtMaxDispl.Location = New System.Drawing.Point(276, 71)
        Me.txtMaxDispl.MaxLength = 0
        Me.txtMaxDispl.Name = "txtMaxDispl"
        Me.txtMaxDispl.ReadOnly = True
        Me.txtMaxDispl.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtMaxDispl.Size = New System.Drawing.Size(39, 20)
        Me.txtMaxDispl.TabIndex = 24
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.SystemColors.Control
        Me.Label11.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(177, 73)
        Me.Label11.Name = "Label11"
        Me.Label11.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label11.Size = New System.Drawing.Size(97, 13)
        Me.Label11.TabIndex = 23
        Me.Label11.Tag = ""
        Me.Label11.Text = "Max. Displacement"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEndPos
        '
        Me.txtEndPos.AcceptsReturn = True
        Me.txtEndPos.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtEndPos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEndPos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEndPos.Location = New System.Drawing.Point(275, 129)
        Me.txtEndPos.MaxLength = 0
        Me.txtEndPos.Name = "txtEndPos"
        Me.txtEndPos.ReadOnly = True
        Me.txtEndPos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtEndPos.Size = New System.Drawing.Size(39, 20)
        Me.txtEndPos.TabIndex = 22
        '
        'txtStartPos
        '
        Me.txtStartPos.AcceptsReturn = True
        Me.txtStartPos.BackColor = System.Drawing.SystemColors.ScrollBar
        Me.txtStartPos.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStartPos.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStartPos.Location = New System.Drawing.Point(275, 99)
        Me.txtStartPos.MaxLength = 0
        Me.txtStartPos.Name = "txtStartPos"
        Me.txtStartPos.ReadOnly = True
        Me.txtStartPos.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStartPos.Size = New System.Drawing.Size(39, 20)
        Me.txtStartPos.TabIndex = 21
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.BackColor = System.Drawing.SystemColors.Control
        Me.Label10.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(177, 130)
        Me.Label10.Name = "Label10"
        Me.Label10.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label10.Size = New System.Drawing.Size(66, 13)
        Me.Label10.TabIndex = 20
        Me.Label10.Tag = ""
        Me.Label10.Text = "End Position"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.BackColor = System.Drawing.SystemColors.Control
        Me.Label9.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(177, 100)
        Me.Label9.Name = "Label9"
        Me.Label9.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label9.Size = New System.Drawing.Size(69, 13)
        Me.Label9.TabIndex = 19
        Me.Label9.Tag = ""
        Me.Label9.Text = "Start Position"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtWireDiameter
        '
        Me.txtWireDiameter.AcceptsReturn = True
        Me.txtWireDiameter.BackColor = System.Drawing.SystemColors.Window
        Me.txtWireDiameter.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtWireDiameter.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtWireDiameter.Location = New System.Drawing.Point(276, 44)
        Me.txtWireDiameter.MaxLength = 0
        Me.txtWireDiameter.Name = "txtWireDiameter"
        Me.txtWireDiameter.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtWireDiameter.Size = New System.Drawing.Size(39, 20)
        Me.txtWireDiameter.TabIndex = 2
        Me.txtWireDiameter.Text = "1"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.BackColor = System.Drawing.SystemColors.Control
        Me.Label8.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label8.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label8.Location = New System.Drawing.Point(177, 47)
        Me.Label8.Name = "Label8"
        Me.Label8.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label8.Size = New System.Drawing.Size(74, 13)
        Me.Label8.TabIndex = 18
        Me.Label8.Tag = ""
        Me.Label8.Text = "Wire Diameter"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtCount
        '
        Me.txtCount.AcceptsReturn = True
        Me.txtCount.BackColor = System.Drawing.SystemColors.Window
        Me.txtCount.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtCount.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtCount.Location = New System.Drawing.Point(102, 42)
        Me.txtCount.MaxLength = 0
        Me.txtCount.Name = "txtCount"
        Me.txtCount.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtCount.Size = New System.Drawing.Size(39, 20)
        Me.txtCount.TabIndex = 1
        Me.txtCount.Text = "1"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.BackColor = System.Drawing.SystemColors.Control
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(14, 46)
        Me.Label7.Name = "Label7"
        Me.Label7.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label7.Size = New System.Drawing.Size(55, 13)
        Me.Label7.TabIndex = 16
        Me.Label7.Tag = ""
        Me.Label7.Text = "Coil Count"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(14, 132)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(80, 13)
        Me.Label6.TabIndex = 14
        Me.Label6.Tag = ""
        Me.Label6.Text = "End Percentaje"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtEnd
        '
        Me.txtEnd.AcceptsReturn = True
        Me.txtEnd.BackColor = System.Drawing.SystemColors.Window
        Me.txtEnd.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtEnd.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtEnd.Location = New System.Drawing.Point(102, 128)
        Me.txtEnd.MaxLength = 0
        Me.txtEnd.Name = "txtEnd"
        Me.txtEnd.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtEnd.Size = New System.Drawing.Size(39, 20)
        Me.txtEnd.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(14, 102)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(83, 13)
        Me.Label5.TabIndex = 12
        Me.Label5.Tag = ""
        Me.Label5.Text = "Start Percentaje"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'txtStart
        '
        Me.txtStart.AcceptsReturn = True
        Me.txtStart.BackColor = System.Drawing.SystemColors.Window
        Me.txtStart.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtStart.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtStart.Location = New System.Drawing.Point(102, 98)
        Me.txtStart.MaxLength = 0
        Me.txtStart.Name = "txtStart"
        Me.txtStart.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtStart.Size = New System.Drawing.Size(39, 20)
        Me.txtStart.TabIndex = 4
        '
        'txtTestName
        '
        Me.txtTestName.AcceptsReturn = True
        Me.txtTestName.BackColor = System.Drawing.SystemColors.Window
        Me.txtTestName.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtTestName.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtTestName.Location = New System.Drawing.Point(101, 14)
        Me.txtTestName.MaxLength = 0
        Me.txtTestName.Name = "txtTestName"
        Me.txtTestName.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtTestName.Size = New System.Drawing.Size(242, 20)
        Me.txtTestName.TabIndex = 0
        '
        'txtComment
        '
        Me.txtComment.AcceptsReturn = True
        Me.txtComment.BackColor = System.Drawing.SystemColors.Window
        Me.txtComment.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtComment.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtComment.Location = New System.Drawing.Point(12, 175)
        Me.txtComment.MaxLength = 0
        Me.txtComment.Multiline = True
        Me.txtComment.Name = "txtComment"
        Me.txtComment.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtComment.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtComment.Size = New System.Drawing.Size(331, 114)
        Me.txtComment.TabIndex = 6
        '
        'txtSpringLenght
        '
        Me.txtSpringLenght.AcceptsReturn = True
        Me.txtSpringLenght.BackColor = System.Drawing.SystemColors.Window
        Me.txtSpringLenght.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtSpringLenght.ForeColor = System.Drawing.SystemColors.WindowText
        Me.txtSpringLenght.Location = New System.Drawing.Point(102, 69)
        Me.txtSpringLenght.MaxLength = 0
        Me.txtSpringLenght.Name = "txtSpringLenght"
        Me.txtSpringLenght.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.txtSpringLenght.Size = New System.Drawing.Size(39, 20)
        Me.txtSpringLenght.TabIndex = 3
        '
        '_lblEtiqueta_3
        '
        Me._lblEtiqueta_3.AutoSize = True
        Me._lblEtiqueta_3.BackColor = System.Drawing.SystemColors.Control
        Me._lblEtiqueta_3.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEtiqueta_3.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblEtiqueta_3.Location = New System.Drawing.Point(12, 16)
        Me._lblEtiqueta_3.Name = "_lblEtiqueta_3"
        Me._lblEtiqueta_3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEtiqueta_3.Size = New System.Drawing.Size(35, 13)
        Me._lblEtiqueta_3.TabIndex = 10
        Me._lblEtiqueta_3.Tag = "14"
        Me._lblEtiqueta_3.Text = "Name"
        Me._lblEtiqueta_3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblEtiqueta_0
        '
        Me._lblEtiqueta_0.AutoSize = True
        Me._lblEtiqueta_0.BackColor = System.Drawing.SystemColors.Control
        Me._lblEtiqueta_0.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEtiqueta_0.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblEtiqueta_0.Location = New System.Drawing.Point(12, 131)
        Me._lblEtiqueta_0.Name = "_lblEtiqueta_0"
        Me._lblEtiqueta_0.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEtiqueta_0.Size = New System.Drawing.Size(56, 13)
        Me._lblEtiqueta_0.TabIndex = 9
        Me._lblEtiqueta_0.Tag = "10"
        Me._lblEtiqueta_0.Text = "Comments"
        Me._lblEtiqueta_0.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        '_lblEtiqueta_2
        '
        Me._lblEtiqueta_2.AutoSize = True
        Me._lblEtiqueta_2.BackColor = System.Drawing.SystemColors.Control
        Me._lblEtiqueta_2.Cursor = System.Windows.Forms.Cursors.Default
        Me._lblEtiqueta_2.ForeColor = System.Drawing.SystemColors.ControlText
        Me._lblEtiqueta_2.Location = New System.Drawing.Point(14, 73)
        Me._lblEtiqueta_2.Name = "_lblEtiqueta_2"
        Me._lblEtiqueta_2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me._lblEtiqueta_2.Size = New System.Drawing.Size(73, 13)
        Me._lblEtiqueta_2.TabIndex = 7
        Me._lblEtiqueta_2.Tag = "38"
        Me._lblEtiqueta_2.Text = "Spring Length"
        Me._lblEtiqueta_2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdZero
        '
        Me.cmdZero.BackColor = System.Drawing.Color.Olive
        Me.cmdZero.Cursor = System.Windows.Forms.Cursors.Default
        Me.cmdZero.ForeColor = System.Drawing.Color.White
        Me.cmdZero.Image = CType(resources.GetObject("cmdZero.Image"), System.Drawing.Image)
        Me.cmdZero.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.cmdZero.Location = New System.Drawing.Point(68, 170)
        Me.cmdZero.Name = "cmdZero"
        Me.cmdZero.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.cmdZero.Size = New System.Drawing.Size(81, 33)
        Me.cmdZero.TabIndex = 48
        Me.cmdZero.Tag = "6"
        Me.cmdZero.Text = "Zero"
        Me.cmdZero.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.cmdZero.UseVisualStyleBackColor = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(16, 83)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(58, 13)
        Me.Label4.TabIndex = 47
        Me.Label4.Tag = ""
        Me.Label4.Text = "Percentaje"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.BackColor = System.Drawing.SystemColors.Control
        Me.Label2.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(156, 82)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(15, 13)
        Me.Label2.TabIndex = 46
        Me.Label2.Tag = ""
        Me.Label2.Text = "%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPercent
        '
        Me.txtPercent.AcceptsReturn = True
        Me.txtPercent.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercent.ForeColor = System.Drawing.Color.Red
        Me.txtPercent.Location = New System.Drawing.Point(78, 76)
        Me.txtPercent.MaxLength = 0
        Me.txtPercent.Name = "txtPercent"
        Me.txtPercent.ReadOnly = True
        Me.txtPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent.Size = New System.Drawing.Size(69, 29)
        Me.txtPercent.TabIndex = 45
        Me.txtPercent.Text = "0"
        Me.txtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblForce
        '
        Me.lblForce.AutoSize = True
        Me.lblForce.BackColor = System.Drawing.SystemColors.Control
        Me.lblForce.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblForce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblForce.Location = New System.Drawing.Point(156, 130)
        Me.lblForce.Name = "lblForce"
        Me.lblForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblForce.Size = New System.Drawing.Size(20, 13)
        Me.lblForce.TabIndex = 44
        Me.lblForce.Tag = ""
        Me.lblForce.Text = "Kg"
        Me.lblForce.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtForce
        '
        Me.txtForce.AcceptsReturn = True
        Me.txtForce.BackColor = System.Drawing.SystemColors.Window
        Me.txtForce.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtForce.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForce.ForeColor = System.Drawing.Color.Red
        Me.txtForce.Location = New System.Drawing.Point(78, 124)
        Me.txtForce.MaxLength = 0
        Me.txtForce.Name = "txtForce"
        Me.txtForce.ReadOnly = True
        Me.txtForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtForce.Size = New System.Drawing.Size(69, 29)
        Me.txtForce.TabIndex = 43
        Me.txtForce.Text = "0"
        Me.txtForce.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(40, 131)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(34, 13)
        Me.Label3.TabIndex = 42
        Me.Label3.Tag = ""
        Me.Label3.Text = "Force"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnidad5
        '
        Me.lblUnidad5.AutoSize = True
        Me.lblUnidad5.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidad5.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnidad5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnidad5.Location = New System.Drawing.Point(156, 50)
        Me.lblUnidad5.Name = "lblUnidad5"
        Me.lblUnidad5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnidad5.Size = New System.Drawing.Size(23, 13)
        Me.lblUnidad5.TabIndex = 41
        Me.lblUnidad5.Tag = ""
        Me.lblUnidad5.Text = "mm"
        Me.lblUnidad5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPosition
        '
        Me.txtPosition.AcceptsReturn = True
        Me.txtPosition.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosition.ForeColor = System.Drawing.Color.Red
        Me.txtPosition.Location = New System.Drawing.Point(78, 44)
        Me.txtPosition.MaxLength = 0
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.ReadOnly = True
        Me.txtPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPosition.Size = New System.Drawing.Size(69, 29)
        Me.txtPosition.TabIndex = 40
        Me.txtPosition.Text = "0"
        Me.txtPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(30, 50)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(44, 13)
        Me.Label1.TabIndex = 39
        Me.Label1.Tag = ""
        Me.Label1.Text = "Position"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Controls.Add(Me.lblUnidad5)
        Me.GroupBox1.Controls.Add(Me.cmdZero)
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.txtPercent)
        Me.GroupBox1.Controls.Add(Me.lblForce)
        Me.GroupBox1.Controls.Add(Me.txtPosition)
        Me.GroupBox1.Controls.Add(Me.txtForce)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Location = New System.Drawing.Point(387, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(200, 299)
        Me.GroupBox1.TabIndex = 49
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "On line"
        '
        'tmrRPM
        '
        Me.tmrRPM.Enabled = True
        '
        'frmData
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(584, 351)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.cmdEmpezar)
        Me.Controls.Add(Me.chkBorrar)
        Me.Controls.Add(Me.Frame2)
        Me.Cursor = System.Windows.Forms.Cursors.Default
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Location = New System.Drawing.Point(4, 23)
        Me.MaximizeBox = False
        Me.Name = "frmData"
        Me.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "98"
        Me.Text = "Data"
        Me.Frame2.ResumeLayout(False)
        Me.Frame2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
End Class
