Option Strict Off
Option Explicit On
Friend Class frmAbout

    Public Sub New()
        MyBase.New()
        ' The constructor stores itself as the shared instance only while DefInstance is creating
        ' one, so a form made directly with New leaves the shared field as it was.
        If m_vb6FormDefInstance Is Nothing Then
            If m_InitializingDefInstance Then
                m_vb6FormDefInstance = Me
            End If
        End If
        InitializeComponent()
    End Sub

#Region "Upgrade Support "
	Private Shared m_vb6FormDefInstance As frmAbout
	Private Shared m_InitializingDefInstance As Boolean
	Public Shared Property DefInstance() As frmAbout
		Get
			' A closed and disposed form is replaced by a new one, so DefInstance never hands back
			' a disposed form.
			If m_vb6FormDefInstance Is Nothing OrElse m_vb6FormDefInstance.IsDisposed Then
				m_InitializingDefInstance = True
				m_vb6FormDefInstance = New frmAbout()
				m_InitializingDefInstance = False
			End If
			DefInstance = m_vb6FormDefInstance
		End Get
		Set(ByVal value As frmAbout)
			m_vb6FormDefInstance = Value
		End Set
	End Property
#End Region

    Private Sub frmAbout_Load(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles MyBase.Load
        lblAplicacion.Text = app_name
        ' The label reads V, the version, two spaces, then the date; the About test compares this
        ' exact spacing.
        lblVersion.Text = "V" & version_software & "  " & fecha_software
    End Sub
End Class
