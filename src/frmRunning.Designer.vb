Partial Public Class frmRunning
	Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	Protected Overrides Sub Dispose(ByVal disposing As Boolean)
		If disposing AndAlso components IsNot Nothing Then
			components.Dispose()
		End If
		MyBase.Dispose(disposing)
	End Sub

	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRunning))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblUnidad = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtPercent = New System.Windows.Forms.TextBox
        Me.lblForce = New System.Windows.Forms.Label
        Me.txtPosition = New System.Windows.Forms.TextBox
        Me.txtForce = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.tmrRPM = New System.Windows.Forms.Timer(Me.components)
        Me.txtVuelta = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblsemaforo = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblVelocidad = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.SystemColors.Control
        Me.Label1.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label1.Location = New System.Drawing.Point(19, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label1.Size = New System.Drawing.Size(45, 16)
        Me.Label1.TabIndex = 48
        Me.Label1.Tag = ""
        Me.Label1.Text = "Position"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblUnidad
        '
        Me.lblUnidad.AutoSize = True
        Me.lblUnidad.BackColor = System.Drawing.SystemColors.Control
        Me.lblUnidad.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblUnidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblUnidad.Location = New System.Drawing.Point(152, 24)
        Me.lblUnidad.Name = "lblUnidad"
        Me.lblUnidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblUnidad.Size = New System.Drawing.Size(23, 16)
        Me.lblUnidad.TabIndex = 50
        Me.lblUnidad.Tag = ""
        Me.lblUnidad.Text = "mm"
        Me.lblUnidad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.BackColor = System.Drawing.SystemColors.Control
        Me.Label4.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(6, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label4.Size = New System.Drawing.Size(58, 16)
        Me.Label4.TabIndex = 56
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
        Me.Label2.Location = New System.Drawing.Point(152, 56)
        Me.Label2.Name = "Label2"
        Me.Label2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label2.Size = New System.Drawing.Size(14, 16)
        Me.Label2.TabIndex = 55
        Me.Label2.Tag = ""
        Me.Label2.Text = "%"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPercent
        '
        Me.txtPercent.AcceptsReturn = True
        Me.txtPercent.AutoSize = False
        Me.txtPercent.BackColor = System.Drawing.SystemColors.Window
        Me.txtPercent.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPercent.ForeColor = System.Drawing.Color.Red
        Me.txtPercent.Location = New System.Drawing.Point(72, 56)
        Me.txtPercent.MaxLength = 0
        Me.txtPercent.Name = "txtPercent"
        Me.txtPercent.ReadOnly = True
        Me.txtPercent.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPercent.Size = New System.Drawing.Size(69, 26)
        Me.txtPercent.TabIndex = 54
        Me.txtPercent.Text = "0"
        Me.txtPercent.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'lblForce
        '
        Me.lblForce.AutoSize = True
        Me.lblForce.BackColor = System.Drawing.SystemColors.Control
        Me.lblForce.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblForce.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblForce.Location = New System.Drawing.Point(152, 100)
        Me.lblForce.Name = "lblForce"
        Me.lblForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblForce.Size = New System.Drawing.Size(18, 16)
        Me.lblForce.TabIndex = 53
        Me.lblForce.Tag = ""
        Me.lblForce.Text = "Kg"
        Me.lblForce.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPosition
        '
        Me.txtPosition.AcceptsReturn = True
        Me.txtPosition.AutoSize = False
        Me.txtPosition.BackColor = System.Drawing.SystemColors.Window
        Me.txtPosition.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtPosition.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtPosition.ForeColor = System.Drawing.Color.Red
        Me.txtPosition.Location = New System.Drawing.Point(72, 16)
        Me.txtPosition.MaxLength = 0
        Me.txtPosition.Name = "txtPosition"
        Me.txtPosition.ReadOnly = True
        Me.txtPosition.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtPosition.Size = New System.Drawing.Size(69, 26)
        Me.txtPosition.TabIndex = 49
        Me.txtPosition.Text = "0"
        Me.txtPosition.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txtForce
        '
        Me.txtForce.AcceptsReturn = True
        Me.txtForce.AutoSize = False
        Me.txtForce.BackColor = System.Drawing.SystemColors.Window
        Me.txtForce.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtForce.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtForce.ForeColor = System.Drawing.Color.Red
        Me.txtForce.Location = New System.Drawing.Point(72, 93)
        Me.txtForce.MaxLength = 0
        Me.txtForce.Name = "txtForce"
        Me.txtForce.ReadOnly = True
        Me.txtForce.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtForce.Size = New System.Drawing.Size(69, 26)
        Me.txtForce.TabIndex = 52
        Me.txtForce.Text = "0"
        Me.txtForce.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.BackColor = System.Drawing.SystemColors.Control
        Me.Label3.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label3.Location = New System.Drawing.Point(31, 100)
        Me.Label3.Name = "Label3"
        Me.Label3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label3.Size = New System.Drawing.Size(33, 16)
        Me.Label3.TabIndex = 51
        Me.Label3.Tag = ""
        Me.Label3.Text = "Force"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'tmrRPM
        '
        Me.tmrRPM.Enabled = True
        Me.tmrRPM.Interval = 20
        '
        'txtVuelta
        '
        Me.txtVuelta.AcceptsReturn = True
        Me.txtVuelta.AutoSize = False
        Me.txtVuelta.BackColor = System.Drawing.SystemColors.Window
        Me.txtVuelta.Cursor = System.Windows.Forms.Cursors.IBeam
        Me.txtVuelta.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtVuelta.ForeColor = System.Drawing.Color.Red
        Me.txtVuelta.Location = New System.Drawing.Point(72, 136)
        Me.txtVuelta.MaxLength = 0
        Me.txtVuelta.Name = "txtVuelta"
        Me.txtVuelta.ReadOnly = True
        Me.txtVuelta.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.txtVuelta.Size = New System.Drawing.Size(69, 26)
        Me.txtVuelta.TabIndex = 58
        Me.txtVuelta.Text = "0"
        Me.txtVuelta.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.BackColor = System.Drawing.SystemColors.Control
        Me.Label6.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(28, 144)
        Me.Label6.Name = "Label6"
        Me.Label6.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label6.Size = New System.Drawing.Size(36, 16)
        Me.Label6.TabIndex = 57
        Me.Label6.Tag = ""
        Me.Label6.Text = "Vuelta"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblsemaforo
        '
        Me.lblsemaforo.BackColor = System.Drawing.Color.Lime
        Me.lblsemaforo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblsemaforo.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblsemaforo.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblsemaforo.Location = New System.Drawing.Point(144, 136)
        Me.lblsemaforo.Name = "lblsemaforo"
        Me.lblsemaforo.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblsemaforo.Size = New System.Drawing.Size(32, 24)
        Me.lblsemaforo.TabIndex = 59
        Me.lblsemaforo.Tag = ""
        Me.lblsemaforo.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.BackColor = System.Drawing.SystemColors.Control
        Me.Label5.Cursor = System.Windows.Forms.Cursors.Default
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(10, 184)
        Me.Label5.Name = "Label5"
        Me.Label5.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Label5.Size = New System.Drawing.Size(54, 16)
        Me.Label5.TabIndex = 60
        Me.Label5.Tag = ""
        Me.Label5.Text = "Velocidad"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblVelocidad
        '
        Me.lblVelocidad.BackColor = System.Drawing.Color.Lime
        Me.lblVelocidad.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblVelocidad.Cursor = System.Windows.Forms.Cursors.Default
        Me.lblVelocidad.ForeColor = System.Drawing.SystemColors.ControlText
        Me.lblVelocidad.Location = New System.Drawing.Point(72, 178)
        Me.lblVelocidad.Name = "lblVelocidad"
        Me.lblVelocidad.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.lblVelocidad.Size = New System.Drawing.Size(8, 24)
        Me.lblVelocidad.TabIndex = 61
        Me.lblVelocidad.Tag = ""
        Me.lblVelocidad.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'frmRunning
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(202, 224)
        Me.Controls.Add(Me.lblVelocidad)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtVuelta)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblUnidad)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPercent)
        Me.Controls.Add(Me.lblForce)
        Me.Controls.Add(Me.txtPosition)
        Me.Controls.Add(Me.txtForce)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblsemaforo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = "frmRunning"
        Me.Tag = "99"
        Me.Text = "Running"
        Me.ResumeLayout(False)

    End Sub
	Private components As System.ComponentModel.IContainer
	Public WithEvents Label1 As System.Windows.Forms.Label
	Public WithEvents lblUnidad As System.Windows.Forms.Label
	Public WithEvents Label4 As System.Windows.Forms.Label
	Public WithEvents Label2 As System.Windows.Forms.Label
	Public WithEvents txtPercent As System.Windows.Forms.TextBox
	Public WithEvents lblForce As System.Windows.Forms.Label
	Public WithEvents txtPosition As System.Windows.Forms.TextBox
	Public WithEvents txtForce As System.Windows.Forms.TextBox
	Public WithEvents Label3 As System.Windows.Forms.Label
	Public WithEvents tmrRPM As System.Windows.Forms.Timer
	Public WithEvents Label6 As System.Windows.Forms.Label
	Public WithEvents txtVuelta As System.Windows.Forms.TextBox
	Public WithEvents lblsemaforo As System.Windows.Forms.Label
	Public WithEvents Label5 As System.Windows.Forms.Label
	Public WithEvents lblVelocidad As System.Windows.Forms.Label
#End Region
End Class
