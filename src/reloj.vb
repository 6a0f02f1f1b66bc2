''' <summary>
''' Draws a round gauge as the control's background image, in two layers. creabitmap paints a static
''' layer into bmp: the resource background, the caption, five scale labels at fifths of Max, and
''' the Texto0 and Texto1 labels. Dibuja copies that layer into a new frame, adds the Value and
''' Value1 readouts and a needle angled by Value over Max, then swaps the frame in. Setting Value
''' redraws at once, and setting Texto0 or Texto1 rebuilds the static layer, but Max, Caption and
''' Value1 only take effect on a later rebuild or redraw.
''' </summary>
Friend Class reloj

    Public Sub New()
        MyBase.New()

        'El Diseñador de Windows Forms requiere esta llamada.
        InitializeComponent()

        'Agregar cualquier inicialización después de la llamada a InitializeComponent()

    End Sub

    ''' <summary>
    ''' Horizontal pivot of the needle, also used to place the scale labels and readouts.
    ''' </summary>
    Dim ox As Integer = 126
    ''' <summary>
    ''' Shared with creabitmap, which leaves Alignment at Far, so the readouts in Dibuja end up
    ''' right-aligned at ox + 35.
    ''' </summary>
    Dim s As New System.Drawing.StringFormat
    Dim m_value As String
    Dim m_value1 As String
    Dim m_texto0 As String
    Dim m_texto1 As String
    Dim m_caption As String
    Dim m_max As Single
    Dim bmp As Image
    Dim bmp2 As Image
    Dim fnt As Font

    Public Property Value() As String
        Get
            Return m_value
        End Get
        Set(ByVal Value As String)
            m_value = Value
            Dibuja()
            Invalidate()
        End Set
    End Property
    Public Property Max() As Single
        Get
            Return m_max
        End Get
        Set(ByVal Value As Single)
            m_max = Value
        End Set
    End Property

    Public Property Texto0() As String
        Get
            Return m_texto0
        End Get
        Set(ByVal Value As String)
            m_texto0 = Value
            creabitmap()
        End Set
    End Property
    Public Property Texto1() As String
        Get
            Return m_texto1
        End Get
        Set(ByVal Value As String)
            m_texto1 = Value
            creabitmap()
        End Set
    End Property
    Public Property Value1() As String
        Get
            Return m_value1
        End Get
        Set(ByVal Value As String)
            m_value1 = Value
        End Set
    End Property
    Public Property Caption() As String
        Get
            Return m_caption
        End Get
        Set(ByVal Value As String)
            m_caption = Value
        End Set
    End Property
    Private Sub Dibuja()
        If bmp Is Nothing Then
            creabitmap()
        End If
        Dim bmpf As Bitmap = New Bitmap(Width, Height)
        Dim g As Graphics = Graphics.FromImage(bmpf)
        g.DrawImage(bmp, 0, 0)
        Dim grad As Single
        ' Writing through the property keeps Max at 1 or more from then on.
        If Max < 1 Then
            Max = 1
        End If
        ' For example, Value 2500 and Max 5000 give -0.5 / 0.19, about -2.63 radians, while Value
        ' 0 gives 0.
        grad = -CDbl(Value) / Max / 0.19

        Dim x As Single
        Dim y As Single
        y = Math.Sin(grad)
        x = Math.Cos(grad)

        'dibujar displays digitales

        If fnt Is Nothing Then
            fnt = New Font("Arial", 150 / 8, FontStyle.Bold)
        End If
        g.DrawString(m_value, fnt, Brushes.Red, ox + 35, 62, s)
        g.DrawString(m_value1, fnt, Brushes.Red, ox + 35, 112 + 22, s)
        Dim array(2) As Point
        ' sets the starting point. 
        Try
            ' The two base points sit 5 pixels either side of the pivot at (ox, 112), and the tip
            ' lies 87 pixels away. Value 0 puts the tip at (126, 199), straight down, and the 2500
            ' of 5000 example puts it near (83, 36).
            array(0).X = ox - x * 5
            array(0).Y = 112 + y * 5
            array(1).X = ox + y * 87
            array(1).Y = 112 + x * 87
            array(2).X = ox + x * 5
            array(2).Y = 112 - y * 5
            g.FillPolygon(Brushes.Green, array)
        Catch ex As Exception

        End Try
        g.Dispose()

        ' The frame drawn last time is released as this one replaces it.
        If Not BackgroundImage Is Nothing Then BackgroundImage.Dispose()
        BackgroundImage = bmpf


    End Sub
    Private Sub creabitmap()
        If bmp Is Nothing Then
            bmp = New Bitmap(Width, Height)
        End If
        Dim f As Font
        Dim g As Graphics = Graphics.FromImage(bmp)


        g.Clear(Color.LightGray)
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(reloj))
        Dim fondo As Bitmap = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Bitmap)
        g.DrawImage(fondo, 0, 0)
        fondo.Dispose()

        f = New Font("Microsoft Sans Serif", 8.25, FontStyle.Bold)

        g.DrawString(m_caption, f, Brushes.Black, 22, 8)
        s.Alignment = StringAlignment.Center
        ' With Max 5000 the labels read 3000 at the top, 1000 and 2000 on the left, and 4000 and
        ' 5000 on the right. They keep the Max in force at the last rebuild.
        g.DrawString(m_max / 5 * 3, f, Brushes.Black, ox, 6, s)
        s.Alignment = StringAlignment.Far
        g.DrawString(m_max / 5 * 1, f, Brushes.Black, ox - 80, 160, s)
        g.DrawString(m_max / 5 * 2, f, Brushes.Black, ox - 80, 56, s)
        g.DrawString(m_max / 5 * 4, f, Brushes.Black, ox + 80, 56)

        g.DrawString(m_max / 5 * 5, f, Brushes.Black, ox + 80, 160)

        g.DrawString(m_texto0, f, Brushes.Black, ox - 40, 46)
        g.DrawString(m_texto1, f, Brushes.Black, ox - 40, 118)
        f.Dispose()
        g.Dispose()
    End Sub


    Private Sub reloj_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Runs after property values set by the parent, so only those left unset get a default.
        If m_max = 0 Then m_max = 5000
        If m_value Is Nothing Then m_value = 0
        If m_texto0 Is Nothing Then m_texto0 = "RPM"
        If m_texto1 Is Nothing Then m_texto1 = "Force"

    End Sub
End Class
