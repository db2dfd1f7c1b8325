' FxButton is a self-painting button that draws its body with a two-colour linear gradient, either
' with rounded corners or square. It can also draw a coloured strip with an image on one side,
' word-wrapped text at 0, 90, 180 or 270 degrees, a border, an optional two-line shadow and a
' dotted focus outline. Mouse and focus events only change the private state fields `s` and
' `_Focus` and then call Invalidate. OnPaint reads that state through Draw_Colori to pick the
' colour pair for the current state. A timer toggles `_timerid` every second so the idle colours
' swap between the normal and the "Tick" colours.
Imports System.ComponentModel
Imports System.Drawing.Drawing2D

<System.ComponentModel.DefaultPropertyAttribute("Text"), System.ComponentModel.DefaultEventAttribute("Click")> _
Partial Public Class FxButton

    ''' <summary>
    ''' Runs the parameterless constructor first, so size and alignment defaults are in place, and
    ''' then registers the control with the given container as the designer requires.
    ''' </summary>
    Public Sub New(ByVal Container As IContainer)
        MyClass.New()

        'Richiesto per il supporto di Progettazione di Windows.Forms
        Container.Add(Me)
    End Sub

    ''' <summary>
    ''' Sets the default size of 100 by 20 and centred text before InitializeComponent runs, so the
    ''' component setup starts from these values.
    ''' </summary>
    Sub New()
        MyBase.New()
        Me.Width = 100
        Me.Height = 20
        Me.TextAlign = ContentAlignment.MiddleCenter
        InitializeComponent()
    End Sub
    Public ReadOnly Property _Company() As String
        Get
            Return "www.vendor.example"
        End Get
    End Property
    Public ReadOnly Property _Version() As String
        Get
            Return "1.1.0"
        End Get
    End Property
#Region " Proprietà "
#Region " Proprietà Borde"

#Region " Enumeratori "
    ''' <summary>
    ''' Gradient direction chosen by the user. Only Vertical and Horizontal are filled by
    ''' Disegna_Sfondo; each Mirror value maps to the same LinearGradientMode as its plain variant.
    ''' </summary>
    Public Enum GradientModeEnum
        Vertical
        Vertical_Mirror
        Horizontal
        Horizontal_Mirror
    End Enum
    ''' <summary>
    ''' Visual state stored in `s` and read by Draw_Colori. The mouse handlers move the control
    ''' between Enable, MouseOver and Click.
    ''' </summary>
    Public Enum StatoBtn
        Disable = 0
        Enable = 1
        MouseOver = 3
        Click = 4
    End Enum
    ''' <summary>
    ''' Explicit values: Yes = 1 turns on the shadow lines in Draw_Shadow and the shrunken corner
    ''' points in Draw_Point.
    ''' </summary>
    Public Enum ShadowEnum
        Yes = 1
        No = 0
    End Enum
    ''' <summary>
    ''' Text rotation used by Disegna_Testo. The leading underscore makes the angle a valid
    ''' identifier; the stored values are 1 to 4, not the angles.
    ''' </summary>
    Public Enum TextDegreeEnum
        _0 = 1
        _90 = 2
        _180 = 3
        _270 = 4
    End Enum
#End Region

#Region " Colore Bordi "
    ''' <summary>
    ''' Outline colour, used for both the solid border and the dotted focus rectangle in
    ''' Draw_Border. The DefaultValue must match the field initializer so the designer treats black
    ''' as unchanged and does not serialize it.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Drawing.Color), "Black"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property BorderColor() As System.Drawing.Color
        Get
            Return _BorderColor
        End Get

        Set(ByVal Value As System.Drawing.Color)
            _BorderColor = Value
            Me.Invalidate()
        End Set
    End Property
    Private _BorderColor As Color = Color.Black
#End Region

#Region " Colore Vicino"
    ''' <summary>
    ''' Base colour of the idle (Enable) state. Draw_Colori derives the second gradient stop from
    ''' it, and Disegna_Testo also uses it for the one-pixel text shadow.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Drawing.Color), "Silver"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Gradient_Color() As System.Drawing.Color
        Get
            Return Me._ColorA
        End Get

        Set(ByVal Value As System.Drawing.Color)
            Me._ColorA = Value
            Me.Invalidate()
        End Set
    End Property
    Private _ColorA As Color = Color.Silver
#End Region

#Region " Colore Lontano "

    ''' <summary>
    ''' Base colour for the MouseOver and Click states; in Click the two gradient stops swap roles.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Drawing.Color), "LightGray"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Gradient_OverColor() As System.Drawing.Color
        Get
            Return Me._ColorB
        End Get

        Set(ByVal Value As System.Drawing.Color)
            Me._ColorB = Value
            Me.Invalidate()
        End Set
    End Property
    Private _ColorB As Color = Color.LightGray
#End Region

#Region " Colore Sfumatura "
    ''' <summary>
    ''' Idle colour shown while blinking is on and `_timerid` is 1, alternating each second with
    ''' Gradient_Color.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Drawing.Color), "Orange"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Gradient_TickColor() As System.Drawing.Color
        Get
            Return Me._ColorC
        End Get

        Set(ByVal Value As System.Drawing.Color)
            Me._ColorC = Value
            Me.Invalidate()
        End Set
    End Property
    Private _ColorC As Color = Color.Orange
#End Region

#End Region

#Region " Proprietà Immagini "

#Region " Colore Vicino"
    ''' <summary>
    ''' Base colour of the image strip in the idle state. If it equals Color.Transparent by ARGB
    ''' value, the strip is not painted.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Drawing.Color), "Black"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Image_BackColor() As System.Drawing.Color
        Get
            Return Me._ImgColorA
        End Get

        Set(ByVal Value As System.Drawing.Color)
            Me._ImgColorA = Value
            Me.Invalidate()
        End Set
    End Property
    Private _ImgColorA As Color = Color.Black
#End Region

#Region " Colore Lontano "
    ''' <summary>
    ''' Strip colour for the MouseOver and Click states, handled the same way as Gradient_OverColor.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Drawing.Color), "DimGray"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Image_OverColor() As System.Drawing.Color
        Get
            Return Me._ImgColorB
        End Get

        Set(ByVal Value As System.Drawing.Color)
            Me._ImgColorB = Value
            Me.Invalidate()
        End Set
    End Property
    Private _ImgColorB As Color = Color.DimGray
#End Region

#Region " Colore Sfumatura "
    ''' <summary>
    ''' Strip colour used during the blinking phase, paired with Gradient_TickColor.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Drawing.Color), "Red"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Image_TickColor() As System.Drawing.Color
        Get
            Return Me._ImgColorC
        End Get

        Set(ByVal Value As System.Drawing.Color)
            Me._ImgColorC = Value
            Me.Invalidate()
        End Set
    End Property
    Private _ImgColorC As Color = Color.Red
#End Region

#Region " Immagine Disable "

    ''' <summary>
    ''' Optional image drawn in place of Image while the control is disabled; Draw_Image converts it
    ''' to grey like any disabled image.
    ''' </summary>
    Public Property Image_Disable() As Image
        Get
            Return Me._ImgDisable
        End Get

        Set(ByVal Value As Image)
            Me._ImgDisable = Value
            Me.Invalidate()
        End Set
    End Property
    Private _ImgDisable As Image
#End Region

#Region " Larghezza Immagine "
    ''' <summary>
    ''' Thickness in pixels of the image strip. It is a width for left and right alignments and a
    ''' height for TopCenter and BottomCenter, and Disegna_Testo subtracts it from the text area in
    ''' the same way.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Int32), "25"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Image_Width() As Integer
        Get
            Return Me._ImgWidth
        End Get

        Set(ByVal Value As Integer)
            Me._ImgWidth = Value
            Me.Invalidate()
        End Set
    End Property
    Private _ImgWidth As Integer = 25
#End Region

#End Region
#Region " Proprietà Generali "

#Region " Proprietà Luminosita "
    ''' <summary>
    ''' Percentage passed to TrasformaColore as Luminance / 100 to derive every second gradient
    ''' stop, for example 40 gives 0.4.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Int32), "40"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Gradient_Luminance() As Integer
        Get
            Return Me._Luminance
        End Get

        Set(ByVal Value As Integer)
            ' Clamps out-of-range values instead of rejecting them: 150 is stored as 100 and -5 as
            ' 0, and in both cases a message box is shown first. The repaint below runs in every
            ' case.
            Select Case Value
                Case Is < 0
                    Me._Luminance = 0
                    MsgBox("Il valore deve essere compreso tra 0 e 100")
                Case Is > 100
                    Me._Luminance = 100
                    MsgBox("Il valore deve essere compreso tra 0 e 100")
                Case Else
                    Me._Luminance = Value
            End Select

            Me.Invalidate()
        End Set
    End Property
    Private _Luminance As Integer = 40
#End Region

#Region " Proprietà Gradient Mode "
    <DefaultValueAttribute(GetType(FxButton.GradientModeEnum), "Vertical"), CategoryAttribute("Appearance"), DescriptionAttribute("The gradient direction used to paint the control.")> Public Property Gradient_Mode() As GradientModeEnum
        Get
            Return _GradientMode
        End Get
        Set(ByVal Value As GradientModeEnum)
            _GradientMode = Value

            ' Keeps the GDI+ direction in `_GradientLinearMode` in step with the enum, because the
            ' brushes in Disegna_Sfondo and Draw_BackImage read only the GDI+ value.
            Select Case Value
                Case GradientModeEnum.Vertical
                    _GradientLinearMode = LinearGradientMode.Vertical

                Case GradientModeEnum.Vertical_Mirror
                    _GradientLinearMode = LinearGradientMode.Vertical

                Case GradientModeEnum.Horizontal
                    _GradientLinearMode = LinearGradientMode.Horizontal

                Case GradientModeEnum.Horizontal_Mirror
                    _GradientLinearMode = LinearGradientMode.Horizontal

            End Select

            ' Repaints so the change shows at once.
            Me.Invalidate()
        End Set
    End Property
    Private _GradientMode As GradientModeEnum = GradientModeEnum.Vertical
    ''' <summary>
    ''' Cached GDI+ direction. It is only updated by the Gradient_Mode setter, so it starts at
    ''' Vertical to match `_GradientMode`.
    ''' </summary>
    Private _GradientLinearMode As LinearGradientMode = LinearGradientMode.Vertical
#End Region

#Region " Proprietà Shadow "

    ''' <summary>
    ''' Corner radius. Each corner arc is drawn in a square of 2 × BorderCurvature, and zero or
    ''' negative values switch every path to straight lines.
    ''' </summary>
    <DefaultValueAttribute(GetType(System.Int32), "3"), CategoryAttribute("Appearance"), DescriptionAttribute("The radius of the curve used to paint the corners of the control.")> Public Property BorderCurvature() As Integer
        Get
            Return Me._Curvature
        End Get

        Set(ByVal Value As Integer)
            Me._Curvature = Value

            ' Repaints so the change shows at once.
            Me.Invalidate()
        End Set
    End Property
    Private _Curvature As Integer = 3

#End Region

#Region " Proprieta TextDegree "
    ''' <summary>
    ''' Rotation applied to each text line in Disegna_Testo, which has a separate positioning table
    ''' for each angle.
    ''' </summary>
    <CategoryAttribute("Appearance"), DescriptionAttribute("Gets or Sets the Text Degree."), DefaultValueAttribute(GetType(FxButton.TextDegreeEnum), "_0")> Public Property TextDegree() As FxButton.TextDegreeEnum
        Get
            Return _TextDegree
        End Get
        Set(ByVal Value As FxButton.TextDegreeEnum)
            _TextDegree = Value
            Me.Invalidate()
        End Set
    End Property
    Private _TextDegree As TextDegreeEnum = TextDegreeEnum._0
#End Region

#Region " Proprieta Lampeggiante "

    ''' <summary>
    ''' Backing value of Lampeggiante; it is kept separately from whether a timer object exists.
    ''' </summary>
    Private _timer As Boolean
    ''' <summary>
    ''' Blink phase, 0 or 1, toggled by Lampeggiante_Tick. Draw_Colori uses the Tick colours only
    ''' when it is 1 and the control is in the Enable state.
    ''' </summary>
    Private _timerid As Integer = 0
    ''' <summary>
    ''' Timer that drives the blink; it is created lazily the first time Lampeggiante is set to
    ''' True.
    ''' </summary>
    Private _lampeggiante As Timer
    <CategoryAttribute("Appearance"), DescriptionAttribute("Gets or Sets the Text Degree."), DefaultValueAttribute(GetType(Boolean), "False")> Public Property Lampeggiante() As Boolean
        Get
            Return _timer
        End Get
        Set(ByVal Value As Boolean)
            _timer = Value
            ' Switching off only stops the timer and resets the phase to 0, so the next paint
            ' shows the normal idle colours. If no timer was ever created, nothing else happens.
            If Value = False Then
                If Not IsNothing(_lampeggiante) Then
                    _timerid = 0
                    _lampeggiante.Enabled = False
                    Me.Invalidate()
                End If
            ElseIf Value = True Then
                ' Switching on always starts from phase 0 with a fresh timer. Any previous timer
                ' is disposed first, so that two timers are not both toggling the phase.
                _timerid = 0
                If Not IsNothing(_lampeggiante) Then
                    _lampeggiante.Dispose()
                End If
                _lampeggiante = New Timer
                _lampeggiante.Interval = 1000
                _lampeggiante.Enabled = True
                ' With a 1000 ms interval, each colour phase lasts one second and a full blink
                ' cycle lasts two seconds.
                AddHandler _lampeggiante.Tick, AddressOf Lampeggiante_Tick
            End If
        End Set
    End Property
#End Region
#Region " Proprieta BorderShadow "
    ''' <summary>
    ''' Turns on the two offset shadow lines along the right and bottom edges. It also shrinks the
    ''' body by 2 px in width and 3 px in height in Draw_Point, to leave room for them.
    ''' </summary>
    <CategoryAttribute("Appearance"), DescriptionAttribute("Gets or Sets the Text Degree."), DefaultValueAttribute(GetType(FxButton.ShadowEnum), "No")> Public Property BorderShadow() As FxButton.ShadowEnum
        Get
            Return _Shadow
        End Get
        Set(ByVal Value As FxButton.ShadowEnum)
            _Shadow = Value
            Me.Invalidate()
        End Set
    End Property
    Private _Shadow As ShadowEnum = ShadowEnum.No
#End Region

#Region "Variabili Generali "
    ''' <summary>
    ''' Set and cleared by OnGotFocus and OnLostFocus; Draw_Border adds the dotted inner outline
    ''' only while it is True.
    ''' </summary>
    Dim _Focus As Boolean = False
    ''' <summary>
    ''' Current mouse state, written only by the mouse handlers and read by Draw_Colori during
    ''' paint.
    ''' </summary>
    Dim s As StatoBtn = StatoBtn.Enable
    ''' <summary>
    ''' Size of the text line being drawn, measured in Disegna_Testo; held at class level but used
    ''' only inside that method.
    ''' </summary>
    Dim tw, th As Single
    ''' <summary>
    ''' Single helper instance through which every derived colour is computed (TrasformaColore).
    ''' </summary>
    Dim xrgb As New HLSRGB
#End Region

#End Region
#End Region
#Region " Gestione Eventi Del Controllo "

    ''' <summary>
    ''' Leaving the control returns to the idle look whatever the button state was.
    ''' </summary>
    Private Sub Btn_MouseLeave(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseLeave
        s = StatoBtn.Enable
        Me.Invalidate()

    End Sub
    Private Sub Btn_MouseEnter(ByVal sender As Object, ByVal e As EventArgs) Handles Me.MouseEnter
        s = StatoBtn.MouseOver
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Pressing shows the Click colours until MouseUp decides between hover and idle.
    ''' </summary>
    Private Sub Btn_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseDown
        s = StatoBtn.Click
        Me.Invalidate()
    End Sub
    ''' <summary>
    ''' Checks where the cursor is on release, because the pointer may have been dragged outside
    ''' while the button was held down.
    ''' </summary>
    Private Sub Btn_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Me.MouseUp
        Try
            Dim p As Point
            p = Me.PointToClient(Cursor.Position)
            ' The bounds test is inclusive, so X = Width still counts as inside. For example, with
            ' Width 100, a release at client point (120, 5) goes back to Enable, while a release
            ' at (50, 5) gives MouseOver.
            If p.X < 0 Or p.X > Me.Width Then
                s = StatoBtn.Enable
            Else
                If p.Y < 0 Or p.Y > Me.Height Then
                    s = StatoBtn.Enable
                Else
                    s = StatoBtn.MouseOver
                End If
            End If
            Me.Invalidate()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' The focus flag changes only the dotted outline. The base handler is still called afterwards
    ''' so GotFocus subscribers run.
    ''' </summary>
    Protected Overrides Sub OnGotFocus(ByVal e As EventArgs)
        _Focus = True
        Me.Invalidate()

        MyBase.OnGotFocus(e)
    End Sub
    Protected Overrides Sub OnLostFocus(ByVal e As EventArgs)
        _Focus = False
        Me.Invalidate()

        MyBase.OnLostFocus(e)
    End Sub
    ''' <summary>
    ''' Move and resize both repaint, because the bitmap, the corner points and the text wrapping
    ''' all depend on the current size.
    ''' </summary>
    Protected Overrides Sub OnMove(ByVal e As EventArgs)
        Me.Invalidate()

        MyBase.OnMove(e)
    End Sub
    Protected Overrides Sub OnResize(ByVal e As EventArgs)
        Me.Invalidate()

        MyBase.OnResize(e)
    End Sub
    ''' <summary>
    ''' Repaints because the disabled look uses BackColor-based colours and a greyed image.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        Me.Invalidate()

        MyBase.OnEnabledChanged(e)
    End Sub
    Private Sub Button_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles Me.GotFocus
        Me.Invalidate()

    End Sub
#End Region
#Region " Override Metodi Specifici "
    ''' <summary>
    ''' Paint del pulsante
    ''' </summary>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Creo una bmp
        Dim buffer As Bitmap = New Bitmap(Me.Width, Me.Height, Imaging.PixelFormat.Format32bppArgb)
        ' Everything is painted into an off-screen 32-bit bitmap of the control's size and then
        ' copied in one call, so intermediate steps never reach the screen.
        Dim g As Graphics = Graphics.FromImage(buffer)

        ' Clearing to BackColor first leaves the corners outside the rounded body, and the shadow
        ' area, in the parent-facing colour.
        g.Clear(Me.BackColor)

        ' Drawing helpers get Width - 1 and Height - 1 so that lines on the last pixel row and
        ' column stay inside the bitmap. The background must come before the text because the text
        ' is drawn on top of it.
        Disegna_Sfondo(g, Me.Width - 1, Me.Height - 1)
        Disegna_Testo(g, Me.Width - 1, Me.Height - 1)

        ' Copies the whole buffer pixel for pixel at the origin of the real paint surface.
        e.Graphics.DrawImage(buffer, New Rectangle(0, 0, Me.Width, Me.Height), 0, 0, Me.Width, Me.Height, GraphicsUnit.Pixel)
        ' Both the Graphics and the bitmap are created on every paint, so both are disposed here.
        g.Dispose()
        buffer.Dispose()

    End Sub

#End Region
#Region " Metodi"

    ''' <summary>
    ''' Paints the body in a fixed order: corner points, colour choice, shadow, gradient fill, image
    ''' strip and image, border, then region. Later steps draw over earlier ones. One GraphicsPath
    ''' is shared, and each helper resets it before use.
    ''' </summary>
    Private Sub Disegna_Sfondo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        Dim graphPath As New GraphicsPath()
        Dim pts(3) As PointF

        ' Fills `pts` with the top-left corners of the four corner-arc squares; every path below
        ' is built from these points.
        Draw_Point(pts, 0, 0, w, h)
        ' Must run before the fill and before the Transparent test below, because they read c1, c2
        ' and i1, which this call sets.
        Draw_Colori()

        ' Disegno Shadow
        If _Shadow = ShadowEnum.Yes Then
            ' The shadow is drawn before the body so that the fill covers any part of it that
            ' overlaps.
            Draw_Shadow(g, pts, graphPath)
        End If

        Select Case _GradientMode
            Case GradientModeEnum.Vertical, GradientModeEnum.Horizontal
                ' linear mode
                graphPath.Reset()

                ' With no curvature, the four points are joined directly into a rectangle.
                If _Curvature <= 0 Then
                    ' Disegno senza curvature
                    graphPath.AddLine(pts(0).X, pts(0).Y, pts(1).X, pts(1).Y)
                    graphPath.AddLine(pts(1).X, pts(1).Y, pts(2).X, pts(2).Y)
                    graphPath.AddLine(pts(2).X, pts(2).Y, pts(3).X, pts(3).Y)
                    graphPath.AddLine(pts(3).X, pts(3).Y, pts(0).X, pts(0).Y)
                    graphPath.CloseFigure()
                Else
                    ' The four arcs go clockwise from top-right (start at 270°) to bottom-right,
                    ' bottom-left and top-left. GraphicsPath joins consecutive arcs with straight
                    ' segments, and those segments form the edges. With a radius of 3 each arc
                    ' sits in a 6 × 6 square, so pt(1) at (93, 0) gives a corner reaching x = 99.
                    graphPath.AddArc(pts(1).X, pts(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
                    graphPath.AddArc(pts(2).X, pts(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
                    graphPath.AddArc(pts(3).X, pts(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
                    graphPath.AddArc(pts(0).X, pts(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
                    graphPath.CloseFigure()
                End If

                ' creo il brush per il gradiente
                Dim rect As RectangleF = New RectangleF(0, 0, Me.Width, Me.Height)
                ' The brush covers the whole control rectangle rather than the path bounds. c2 is
                ' the starting colour and c1 the ending one in the chosen direction, so in the
                ' idle state the derived colour comes first and the base colour second.
                Dim gpBrush As LinearGradientBrush = New LinearGradientBrush(rect, c2, c1, _GradientLinearMode)

                ' immagine di sfondo
                g.FillPath(gpBrush, graphPath)
                gpBrush.Dispose()

                ' The strip and image are drawn only when an Image is set, so Image_Disable alone
                ' never shows on the gradient modes.
                If Not IsNothing(Me.Image) Then
                    ' Compares ARGB values, so any colour numerically equal to Color.Transparent
                    ' suppresses the strip even if it is not the named Transparent colour.
                    If i1.ToArgb <> Color.Transparent.ToArgb Then
                        Draw_BackImage(g, pts, graphPath)
                    End If

                    Draw_Image(g, w, h)
                End If

                Exit Select
            Case GradientModeEnum.Vertical_Mirror
                Exit Select
            Case GradientModeEnum.Horizontal_Mirror
                Exit Select
        End Select

        ' The border is drawn last so it sits on top of the fill and the strip.
        Draw_Border(g, pts, graphPath)
        Draw_Region(g, pts)
        graphPath.Dispose()

    End Sub
    ''' <summary>
    ''' Fills a band of thickness Image_Width along the side given by ImageAlign, using the i2 to i1
    ''' gradient. MiddleCenter adds no figure, so nothing is filled for it after the Reset.
    ''' </summary>
    Private Sub Draw_BackImage(ByVal g As Graphics, ByVal pt() As PointF, ByVal graphPath As GraphicsPath)
        graphPath.Reset()

        ' All three Left alignments share one strip, and all three Right alignments share another;
        ' only TopCenter and BottomCenter give horizontal bands.
        Select Case Me.ImageAlign
            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                ' The straight strip runs from x = 0 to x = Image_Width across the full body
                ' height, for example 0 to 25 with the default width.
                If _Curvature <= 0 Then
                    ' direzione
                    graphPath.AddLine(pt(0).X, pt(0).Y, pt(0).X + (Image_Width), pt(1).Y)
                    graphPath.AddLine(pt(0).X + (Image_Width), pt(1).Y, pt(0).X + (Image_Width), pt(2).Y)
                    ' bottom
                    graphPath.AddLine(pt(0).X + (Image_Width), pt(2).Y, pt(3).X, pt(3).Y)
                    ' sinistra
                    graphPath.AddLine(pt(3).X, pt(3).Y, pt(0).X, pt(0).Y)


                    graphPath.CloseFigure()
                Else
                    ' destra alto
                    graphPath.AddLine(pt(0).X + _Curvature, pt(0).Y, pt(0).X + (Image_Width), pt(1).Y)
                    ' destra basso
                    graphPath.AddLine(pt(0).X + (Image_Width), pt(1).Y, pt(0).X + (Image_Width), pt(2).Y + (_Curvature * 2))
                    ' bottom
                    graphPath.AddLine(pt(0).X + (Image_Width), pt(2).Y + (_Curvature * 2), pt(3).X + _Curvature, pt(3).Y + (_Curvature * 2))
                    ' sinistra basso
                    graphPath.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
                    ' sinistra alto
                    graphPath.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)

                    graphPath.CloseFigure()
                End If
            ' With curvature, a vertical line at x = pt(1).X - Image_Width + 2 × radius, which is
            ' w - Image_Width, is joined to the two right-hand corner arcs. For example, w = 99
            ' and a radius of 3 give x = 74.
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                If _Curvature <= 0 Then
                    ' direzione
                    graphPath.AddLine(pt(1).X - (Image_Width), pt(0).Y, pt(1).X, pt(1).Y)
                    ' destra
                    graphPath.AddLine(pt(1).X, pt(1).Y, pt(2).X, pt(2).Y)
                    ' bottom
                    graphPath.AddLine(pt(2).X, pt(2).Y, pt(1).X - (Image_Width), pt(3).Y)
                    ' sinistra
                    graphPath.AddLine(pt(1).X - (Image_Width), pt(3).Y, pt(1).X - (Image_Width), pt(0).Y)


                    graphPath.CloseFigure()
                Else
                    ' bottom
                    graphPath.AddLine(pt(1).X - (Image_Width) + (_Curvature * 2), pt(2).Y + (_Curvature * 2), pt(1).X - (Image_Width) + (_Curvature * 2), pt(0).Y)
                    ' destra alto
                    graphPath.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
                    ' destra basso
                    graphPath.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)


                    graphPath.CloseFigure()
                End If
            ' Top band of height Image_Width. With curvature it uses the two top arcs, then the
            ' sides go down to y = Image_Width and the figure is closed back along the band's
            ' lower edge.
            Case ContentAlignment.TopCenter
                If _Curvature <= 0 Then
                    ' destra alto
                    graphPath.AddLine(pt(0).X, pt(0).Y, pt(1).X, pt(1).Y)
                    ' destra basso
                    graphPath.AddLine(pt(1).X, pt(1).Y, pt(2).X, pt(1).Y + Image_Width)
                    ' bottom
                    graphPath.AddLine(pt(2).X, pt(1).Y + Image_Width, pt(3).X, pt(0).Y + Image_Width)
                    ' sinistra basso
                    graphPath.AddLine(pt(3).X, pt(0).Y + Image_Width, pt(0).X, pt(0).Y)


                    graphPath.CloseFigure()
                Else
                    ' destra alto
                    graphPath.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
                    graphPath.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
                    ' destra basso
                    graphPath.AddLine(pt(1).X + (_Curvature * 2), pt(1).Y, pt(2).X + (_Curvature * 2), pt(1).Y + Image_Width)

                    ' bottom
                    graphPath.AddLine(pt(2).X + (_Curvature * 2), pt(1).Y + Image_Width, pt(3).X, pt(0).Y + Image_Width)


                    graphPath.CloseFigure()
                End If
            ' Bottom band that starts Image_Width above the lower edge and uses the two bottom
            ' arcs when curved.
            Case ContentAlignment.BottomCenter
                If _Curvature <= 0 Then
                    ' destra alto
                    graphPath.AddLine(pt(3).X, pt(3).Y - Image_Width, pt(2).X, pt(2).Y - Image_Width)
                    ' destra basso
                    graphPath.AddLine(pt(2).X, pt(2).Y - Image_Width, pt(2).X, pt(2).Y)
                    ' bottom
                    graphPath.AddLine(pt(2).X, pt(2).Y, pt(3).X, pt(3).Y)
                    ' sinistra basso
                    graphPath.AddLine(pt(3).X, pt(3).Y, pt(0).X, pt(0).Y - Image_Width)


                    graphPath.CloseFigure()
                Else
                    ' sinistra alto
                    graphPath.AddLine(pt(3).X, pt(3).Y - (Image_Width) + (_Curvature * 2), pt(2).X + (_Curvature * 2), pt(2).Y - (Image_Width) + (_Curvature * 2))
                    ' destra basso
                    graphPath.AddLine(pt(2).X + (_Curvature * 2), pt(2).Y - (Image_Width) + (_Curvature * 2), pt(2).X + (_Curvature * 2), pt(2).Y)
                    ' bottom
                    graphPath.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
                    ' destra basso
                    graphPath.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)

                    graphPath.CloseFigure()
                End If
        End Select


        ' creo il brush per il gradiente
        Dim rect As RectangleF = New RectangleF(0, 0, Me.Width, Me.Height)
        ' Same direction as the body brush, but with the strip colours i2 and i1 from Draw_Colori.
        Dim gpBrush As LinearGradientBrush = New LinearGradientBrush(rect, i2, i1, _GradientLinearMode)

        ' immagine di sfondo
        g.FillPath(gpBrush, graphPath)
        gpBrush.Dispose()

    End Sub
    ''' <summary>
    ''' Chooses the bitmap for the current Enabled state, positions it for ImageAlign within the
    ''' area Image_Width sets aside, and draws it as is or greyed.
    ''' </summary>
    Private Sub Draw_Image(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        Dim b As System.Drawing.Image
        ' When disabled, Image_Disable is preferred and Image is the fallback; with neither set,
        ' nothing is drawn.
        If Me.Enabled = False Then
            If IsNothing(Me.Image) And IsNothing(Image_Disable) Then
                Exit Sub
            End If
            If Not IsNothing(Image_Disable) Then
                b = Image_Disable
            Else
                b = Me.Image
            End If
        ElseIf Me.Enabled = True Then
            If IsNothing(Me.Image) Then
                Exit Sub
            Else
                b = Me.Image
            End If
        End If
        ' Each of the nine ContentAlignment values has a case. Side alignments centre the image
        ' across the strip and centre it on the other axis.
        Dim ix, iy As Integer
        Select Case Me.ImageAlign
            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft
                ' Example: Image_Width 25 and an image 16 px wide give 4.5, which becomes 4
                ' because assignment to Integer rounds halves to even.
                ix = ((Image_Width) - b.Width) / 2
                ' Example: h = 19 and an image 16 px high give 1 + Int(1.5) = 2.
                iy = 1 + Int((h - b.Height) / 2)
            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight
                ix = Int(w - (Image_Width) + ((Image_Width) - b.Width) / 2)
                iy = 1 + Int((h - b.Height) / 2)
            Case ContentAlignment.TopCenter
                ix = 1 + Int((w - b.Width) / 2)
                iy = ((Image_Width) - b.Height) / 2
            Case ContentAlignment.BottomCenter
                ix = 1 + Int((w - b.Width) / 2)
                iy = Int(h - (Image_Width) + ((Image_Width) - b.Height) / 2)
            Case ContentAlignment.MiddleCenter
                ix = 1 + Int((w - b.Width) / 2)
                iy = 1 + Int((h - b.Height) / 2)
        End Select


        If Me.Enabled = True Then
            g.DrawImage(b, ix, iy, b.Width, b.Height)
        Else
            ' Works on a copy so that the caller's image is never changed.
            Dim bk As Bitmap = New Bitmap(b)
            Dim x, y As Integer
            For x = 0 To b.Width - 1
                For y = 0 To b.Height - 1
                    ' Fully transparent pixels are skipped, so the greyed image keeps its outline.
                    If bk.GetPixel(x, y).A > 0 Then
                        ' CInt widens the first byte so the sum is done in Integer, since three
                        ' channel bytes can total up to 765. For example, (200, 100, 30) gives 330
                        ' \ 3 = 110.
                        Dim cc As Integer = (CInt(bk.GetPixel(x, y).R) + bk.GetPixel(x, y).G + bk.GetPixel(x, y).B) \ 3

                        ' FromArgb with three arguments gives full alpha, so semi-transparent
                        ' pixels become opaque grey.
                        bk.SetPixel(x, y, Color.FromArgb(cc, cc, cc))
                    End If
                Next

            Next
            g.DrawImage(bk, ix, iy, b.Width, b.Height)
        End If
    End Sub
    ''' <summary>
    ''' Stores the top-left of each corner-arc square in `pt` so that an arc of size 2 × radius
    ''' placed there ends at the body edge. The two xx/yy parameters are passed by value, so values
    ''' assigned to them here do not reach the caller.
    ''' </summary>
    Private Sub Draw_Point(ByVal pt() As PointF, ByVal xx____2 As Integer, ByVal yy____2 As Integer, ByVal w As Integer, ByVal h As Integer)
        ' creo i quattro punti
        pt(0) = New PointF(0, 0)
        ' Example: w = 99, h = 19 and radius 3 give (0,0), (93,0), (93,13) and (0,13).
        pt(1) = New PointF((w) - (_Curvature * 2), 0)
        pt(2) = New PointF((w) - (_Curvature * 2), (h) - (_Curvature * 2))
        pt(3) = New PointF(0, (h) - (_Curvature * 2))

        ' With a shadow, the right side moves in by 2 px and the bottom up by 3 px, leaving room
        ' for the shadow lines drawn 1 and 2 px further out.
        If _Shadow = ShadowEnum.Yes Then
            pt(1).X -= 2
            pt(2).X -= 2
            pt(2).Y -= 3
            pt(3).Y -= 3
        End If

        ' in virtu' delle modalita' rendo il punto opportuno
        yy____2 = h - (_Curvature * 2)
        xx____2 = w - (_Curvature * 2)

        If _GradientMode = GradientModeEnum.Vertical_Mirror Then
            yy____2 = Int(h / 2 * 1)
        End If
        If _GradientMode = GradientModeEnum.Horizontal_Mirror Then
            xx____2 = Int(w / 2 * 1)
        End If
    End Sub
    ''' <summary>
    ''' Colours chosen by Draw_Colori for the current paint: c1 and c2 are the body gradient stops,
    ''' and i1 and i2 are the image strip stops.
    ''' </summary>
    Dim c1, c2, i1, i2 As Color
    ''' <summary>
    ''' Picks the colour pair for the current state. In each case one stop is a base property and
    ''' the other is derived from it through TrasformaColore with Luminance / 100.
    ''' </summary>
    Private Sub Draw_Colori()
        If Me.Enabled = True Then
            Select Case s
                Case StatoBtn.Enable
                    ' Only the idle state blinks. While the timer is in phase 1, the Tick colours
                    ' replace the normal ones, and hover or press ignore the blink.
                    If _timerid = 0 Then
                        c1 = _ColorA
                        c2 = xrgb.TrasformaColore(c1, 0, _Luminance / 100, 0)
                        i1 = _ImgColorA
                        i2 = xrgb.TrasformaColore(i1, 0, _Luminance / 100, 0)
                    Else
                        c1 = _ColorC
                        c2 = xrgb.TrasformaColore(c1, 0, _Luminance / 100, 0)
                        i1 = _ImgColorC
                        i2 = xrgb.TrasformaColore(i1, 0, _Luminance / 100, 0)
                    End If
                Case StatoBtn.MouseOver
                    c1 = _ColorB
                    c2 = xrgb.TrasformaColore(c1, 0, _Luminance / 100, 0)
                    i1 = _ImgColorB
                    i2 = xrgb.TrasformaColore(i1, 0, _Luminance / 100, 0)
                ' Press uses the same base colour as hover but swaps which stop is derived.
                ' Because the brushes start with c2, the gradient appears reversed while the
                ' button is held down.
                Case StatoBtn.Click
                    c2 = _ColorB
                    c1 = xrgb.TrasformaColore(c2, 0, _Luminance / 100, 0)
                    i2 = _ImgColorB
                    i1 = xrgb.TrasformaColore(i2, 0, _Luminance / 100, 0)
            End Select
        Else
            ' A disabled control ignores all colour properties and uses a pair derived from
            ' BackColor for both the body and the strip.
            c1 = Me.BackColor
            c2 = xrgb.TrasformaColore(c1, 0, _Luminance / 100, 0)
            i1 = Me.BackColor
            i2 = xrgb.TrasformaColore(i1, 0, _Luminance / 100, 0)
        End If
    End Sub
    ''' <summary>
    ''' Draws two open lines along the right and bottom edges, and around the curved corners when
    ''' there is curvature. They are offset 1 px and 2 px outwards, with pens derived from BackColor
    ''' using -0.4 and -0.2.
    ''' </summary>
    Private Sub Draw_Shadow(ByVal g As Graphics, ByVal pt() As PointF, ByVal graphPath As GraphicsPath)
        If _Shadow = ShadowEnum.Yes Then
            graphPath.Reset()

            ' Only the right and bottom sides are added, so the lines are not closed into a full
            ' outline.
            If _Curvature <= 0 Then
                ' Disegno senza curvature
                graphPath.AddLine(pt(1).X + 1, pt(1).Y + 1, pt(2).X + 1, pt(2).Y + 1)
                graphPath.AddLine(pt(2).X + 1, pt(2).Y + 1, pt(3).X + 1, pt(3).Y + 1)
            Else
                graphPath.AddArc(pt(1).X + 1, pt(1).Y + 1, _Curvature * 2, _Curvature * 2, 270, 90)
                graphPath.AddArc(pt(2).X + 1, pt(2).Y + 1, _Curvature * 2, _Curvature * 2, 0, 90)
                graphPath.AddArc(pt(3).X + 1, pt(3).Y + 1, _Curvature * 2, _Curvature * 2, 90, 90)
            End If

            Using pn As New Pen(xrgb.TrasformaColore(Me.BackColor, 0, -0.4, 0))
                g.DrawPath(pn, graphPath)
            End Using


            graphPath.Reset()

            ' The second line repeats the same shape 2 px out with the -0.2 colour.
            If _Curvature <= 0 Then
                ' Disegno senza curvature
                graphPath.AddLine(pt(1).X + 2, pt(1).Y + 2, pt(2).X + 2, pt(2).Y + 2)
                graphPath.AddLine(pt(2).X + 2, pt(2).Y + 2, pt(3).X + 2, pt(3).Y + 2)
            Else
                graphPath.AddArc(pt(1).X + 2, pt(1).Y + 2, _Curvature * 2, _Curvature * 2, 270, 90)
                graphPath.AddArc(pt(2).X + 2, pt(2).Y + 2, _Curvature * 2, _Curvature * 2, 0, 90)
                graphPath.AddArc(pt(3).X + 2, pt(3).Y + 2, _Curvature * 2, _Curvature * 2, 90, 90)
            End If

            Using pn As New Pen(xrgb.TrasformaColore(Me.BackColor, 0, -0.2, 0))
                g.DrawPath(pn, graphPath)
            End Using


        End If
    End Sub
    ''' <summary>
    ''' Strokes the body outline with a 1-px BorderColor pen and, while the control has focus, a
    ''' dotted rectangle inset by about 2 px.
    ''' </summary>
    Private Sub Draw_Border(ByVal g As Graphics, ByVal pt() As PointF, ByVal graphPath As GraphicsPath)
        ' Disegno bordo
        graphPath.Reset()

        ' Uses the same outline geometry as the fill in Disegna_Sfondo, so the border lies exactly
        ' on the filled shape's edge.
        If _Curvature <= 0 Then
            ' Disegno senza curvature
            graphPath.AddLine(pt(0).X, pt(0).Y, pt(1).X, pt(1).Y)
            graphPath.AddLine(pt(1).X, pt(1).Y, pt(2).X, pt(2).Y)
            graphPath.AddLine(pt(2).X, pt(2).Y, pt(3).X, pt(3).Y)
            graphPath.AddLine(pt(3).X, pt(3).Y, pt(0).X, pt(0).Y)
            graphPath.CloseFigure()
        Else
            graphPath.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
            graphPath.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
            graphPath.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
            graphPath.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
            graphPath.CloseFigure()
        End If

        Using bp As New Pen(_BorderColor, 1)
            g.DrawPath(bp, graphPath)
        End Using

        ' Disegno bordo TAB
        If _Focus = True Then

            graphPath.Reset()

            ' The focus outline stays straight until the radius exceeds 2. With a radius of 3 its
            ' arcs are 4 px, which is 2 × 3 - 2.
            If _Curvature <= 2 Then
                ' Disegno senza curvature
                graphPath.AddLine(pt(0).X + 2, pt(0).Y + 2, pt(1).X - 2, pt(1).Y + 2)
                graphPath.AddLine(pt(1).X - 2, pt(1).Y + 2, pt(2).X - 2, pt(2).Y - 2)
                graphPath.AddLine(pt(2).X - 2, pt(2).Y - 2, pt(3).X + 2, pt(3).Y - 2)
                graphPath.AddLine(pt(3).X + 2, pt(3).Y - 2, pt(0).X + 2, pt(0).Y + 2)
                graphPath.CloseFigure()
            Else
                graphPath.AddArc(pt(1).X - 0, pt(1).Y + 2, (_Curvature * 2) - 2, (_Curvature * 2) - 2, 270, 90)
                graphPath.AddArc(pt(2).X - 0, pt(2).Y - 0, (_Curvature * 2) - 2, (_Curvature * 2) - 2, 0, 90)

                graphPath.AddArc(pt(3).X + 2, pt(3).Y - 0, (_Curvature * 2) - 2, (_Curvature * 2) - 2, 90, 90)
                graphPath.AddArc(pt(0).X + 2, pt(0).Y + 2, (_Curvature * 2) - 2, (_Curvature * 2) - 2, 180, 90)
                graphPath.CloseFigure()
            End If

            ' The dotted pen uses the border colour, so the focus outline has no colour setting of
            ' its own.
            Dim pn As New Pen(_BorderColor)
            pn.DashStyle = Drawing2D.DashStyle.Dot

            g.DrawPath(pn, graphPath)
            pn.Dispose()
        End If
    End Sub
    ''' <summary>
    ''' Builds the body outline, one pixel larger on the right and bottom than the border path, and
    ''' assigns a newly created Region to the control on each paint.
    ''' </summary>
    Private Sub Draw_Region(ByVal g As Graphics, ByVal pt() As PointF)

        ' Disegno region
        Dim graphPath As New GraphicsPath()

        graphPath.Reset()
        If _Curvature <= 0 Then
            ' Disegno senza curvature
            graphPath.AddLine(pt(0).X, pt(0).Y, pt(1).X + 1, pt(1).Y)
            graphPath.AddLine(pt(1).X + 1, pt(1).Y, pt(2).X + 1, pt(2).Y + 1)
            graphPath.AddLine(pt(2).X + 1, pt(2).Y + 1, pt(3).X, pt(3).Y + 1)
            graphPath.AddLine(pt(3).X, pt(3).Y + 1, pt(0).X, pt(0).Y)
            graphPath.CloseFigure()
        Else
            graphPath.AddArc(pt(1).X, pt(1).Y, _Curvature * 2, _Curvature * 2, 270, 90)
            graphPath.AddArc(pt(2).X, pt(2).Y, _Curvature * 2, _Curvature * 2, 0, 90)
            graphPath.AddArc(pt(3).X, pt(3).Y, _Curvature * 2, _Curvature * 2, 90, 90)
            graphPath.AddArc(pt(0).X, pt(0).Y, _Curvature * 2, _Curvature * 2, 180, 90)
            graphPath.CloseFigure()
        End If

        Dim rg As Region = New Region()
        Me.Region = rg
        graphPath.Dispose()
    End Sub
#End Region

#Region " Testo e Testo e Immagine "

#Region " Disegna Testo"
    ''' <summary>
    ''' Splits Text into lines that fit the available extent, then draws each line twice: first
    ''' offset by one pixel in the Gradient_Color brush as a shadow, then in ForeColor, positioned
    ''' for TextAlign and TextDegree.
    ''' </summary>
    Private Sub Disegna_Testo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        Dim OffsetImg, xyOfset As Integer
        ' A separate screen Graphics is used only for measuring. It is disposed at the end,
        ' together with both brushes.
        Dim mg As Graphics = Me.CreateGraphics()
        ' Shadow colour for the text is always the idle base colour, whatever the button state is.
        Dim sb As New SolidBrush(_ColorA)
        Dim fb As New SolidBrush(Me.ForeColor)
#Region " Calcolo Offset Immagine "
        ' Reserves the image strip: side alignments shrink the usable width by Image_Width, and
        ' the centre-top or centre-bottom alignments shrink the height. The offsets move the text
        ' past the strip.
        Select Case Me.ImageAlign
            Case ContentAlignment.TopLeft, ContentAlignment.MiddleLeft, ContentAlignment.BottomLeft

                ' Left strip: the text area starts Image_Width px to the right of the body's left
                ' edge.
                w = w - Image_Width
                OffsetImg = Image_Width


            Case ContentAlignment.TopRight, ContentAlignment.MiddleRight, ContentAlignment.BottomRight

                w = w - Image_Width
                OffsetImg = 0

            ' Top band: the text area starts Image_Width px below the top edge.
            Case ContentAlignment.TopCenter


                h = h - Image_Width
                xyOfset = Image_Width


            Case ContentAlignment.BottomCenter

                h = h - Image_Width
                xyOfset = 0

            ' MiddleCenter reserves nothing, so text and image share the full area.
            Case ContentAlignment.MiddleCenter


        End Select
#End Region

#Region " Creo le parti"
        ' The appended space makes the last element an empty sentinel, so UBound(s) indexes it and
        ' the loop below stops before it. For example, "Save all files" gives {"Save", "all",
        ' "files", ""} with UBound 3.
        Dim s() = Split(Me.Text & " ", " ")
        Dim x As Integer = 1
        ' Greedy wrapping: `st` holds the line being built and `nt` holds the finished lines, each
        ' followed by the marker.
        Dim st As String = s(0)
        Dim nt As String = ""
        Dim sd As SizeF
        ' Horizontal text wraps against the width, and rotated text by 90 or 270 degrees wraps
        ' against the height, because the line then runs along the control's vertical side.
        Select Case _TextDegree
            Case TextDegreeEnum._0, TextDegreeEnum._180
                'Orizzontale

                While x < UBound(s)
                    ' If adding the next word would exceed the extent, the current line is
                    ' finished and the word starts a new one. A single word wider than the extent
                    ' still gets a line of its own and is not broken.
                    If mg.MeasureString(st & " " & s(x), Me.Font).Width > w Then
                        nt = nt & st & "[~[br]~]"
                        st = s(x)
                    Else
                        st = st & " " & s(x)
                    End If
                    x = x + 1
                End While
                ' The final marker again leaves an empty last element, so UBound(s) equals the
                ' number of lines. For example, "Save all[~[br]~]files[~[br]~]" splits into {"Save
                ' all", "files", ""}, giving 2.
                s = Split(nt & st & "[~[br]~]", "[~[br]~]")

            Case TextDegreeEnum._90, TextDegreeEnum._270
                'Verticale

                While x < UBound(s)
                    If mg.MeasureString(st & " " & s(x), Me.Font).Width > h Then
                        nt = nt & st & "[~[br]~]"
                        st = s(x)
                    Else
                        st = st & " " & s(x)
                    End If
                    x = x + 1
                End While
                s = Split(nt & st & "[~[br]~]", "[~[br]~]")

        End Select
#End Region

#Region " Disegno il testo "
        ' `x` is reused here as the line index; each line is measured separately for its own width
        ' and height.
        x = 0
        While x < UBound(s)

            tw = mg.MeasureString(s(x), Me.Font).Width

            th = mg.MeasureString(s(x), Me.Font).Height
            ' Each angle has its own table, where x1 and y1 are the coordinates to pass after
            ' rotation and UBound(s) serves as the line count.
            Select Case _TextDegree
                Case TextDegreeEnum._0
                    'Orizzontale

                    Dim x1, y1 As Integer
                    Select Case Me.TextAlign
                        Case ContentAlignment.TopLeft
                            x1 = 0
                            y1 = x * th
                        Case ContentAlignment.TopCenter
                            x1 = (w - tw) / 2
                            y1 = x * th
                        Case ContentAlignment.TopRight
                            x1 = w - tw
                            y1 = x * th

                        Case ContentAlignment.MiddleLeft
                            x1 = 0
                            ' Vertically centres the whole block and then steps down one line
                            ' height per line. Example: one line with th = 13 and h = 19 gives y1
                            ' = 1 + 3 = 4.
                            y1 = 1 + (h - (th * UBound(s))) / 2 + (th * x)
                        Case ContentAlignment.MiddleCenter
                            x1 = (w - tw) / 2
                            y1 = 1 + (h - (th * UBound(s))) / 2 + (th * x)
                        Case ContentAlignment.MiddleRight
                            x1 = w - tw
                            y1 = 1 + (h - (th * UBound(s))) / 2 + (th * x)

                        Case ContentAlignment.BottomLeft
                            x1 = 0
                            ' Bottom alignment stacks lines so that the last one ends at h; for
                            ' two lines of 13 px in h = 19, the first line starts at y = -7.
                            y1 = h - (th * UBound(s)) + (th * x)
                        Case ContentAlignment.BottomCenter
                            x1 = (w - tw) / 2
                            y1 = h - (th * UBound(s)) + (th * x)
                        Case ContentAlignment.BottomRight
                            x1 = w - tw
                            y1 = h - (th * UBound(s)) + (th * x)
                    End Select


                    ' The strip offsets are added after alignment, so alignment is measured within
                    ' the reduced text area.
                    x1 = x1 + OffsetImg
                    y1 = y1 + xyOfset
                    ' Disegno Ombra
                    g.DrawString(s(x), Me.Font, sb, x1 + 1, y1 + 1)
                    ' The ForeColor pass is drawn after the shadow so the real text covers it,
                    ' leaving the shadow visible only at the one-pixel offset.
                    g.DrawString(s(x), Me.Font, fb, x1, y1)

                ' After a 90° rotation, drawing at (x1, -y1) lands at device point (y1, x1) and
                ' the text runs downwards. x1 is therefore the vertical start, and y1 is the
                ' right-hand edge of the line, which extends left by th.
                Case TextDegreeEnum._90
                    ' Verticale 90

                    Dim x1, y1 As Integer
                    Select Case Me.TextAlign
                        Case ContentAlignment.TopLeft
                            x1 = 0
                            ' Example: two lines with th = 13 give y1 = 26 for the first line,
                            ' covering device x 13 to 26, and 13 for the second, covering 0 to 13.
                            ' The first line is on the right, which is the top when the text is
                            ' read rotated.
                            y1 = (UBound(s) * th) - (th * x)
                        Case ContentAlignment.TopCenter
                            x1 = 0
                            y1 = ((w - (UBound(s) * th)) / 2) - (th * x) + (UBound(s) * th)
                        Case ContentAlignment.TopRight
                            x1 = 0
                            y1 = w - (th * x)

                        Case ContentAlignment.MiddleLeft
                            ' Centres the line along the control's height, since that is the
                            ' direction this text runs in.
                            x1 = (h - (tw)) / 2
                            y1 = (UBound(s) * th) - (th * x)
                        Case ContentAlignment.MiddleCenter
                            x1 = (h - (tw)) / 2
                            y1 = ((w - (UBound(s) * th)) / 2) - (th * x) + (UBound(s) * th)
                        Case ContentAlignment.MiddleRight
                            x1 = (h - (tw)) / 2
                            y1 = w - (th * x)

                        Case ContentAlignment.BottomLeft
                            x1 = h - (tw)
                            y1 = (UBound(s) * th) - (th * x)
                        Case ContentAlignment.BottomCenter
                            x1 = h - (tw)
                            y1 = ((w - (UBound(s) * th)) / 2) - (th * x) + (UBound(s) * th)
                        Case ContentAlignment.BottomRight
                            x1 = h - (tw)
                            y1 = w - (th * x)
                    End Select

                    ' The rotation is applied around the bitmap origin and undone right after the
                    ' two draws, so the next line and the border start from an unrotated
                    ' transform.
                    g.RotateTransform(90)

                    ' Disegno Ombra
                    g.DrawString(s(x), Me.Font, sb, x1 + 1, (-1 * y1) - 1)
                    g.DrawString(s(x), Me.Font, fb, x1, -1 * y1)

                    g.RotateTransform(-90)

                ' After 180°, drawing at (-x1, -y1) lands at (x1, y1) and the text runs left and
                ' upwards from there. x1 and y1 are therefore the right and bottom edges of the
                ' line.
                Case TextDegreeEnum._180

                    ' Verticale 180

                    Dim x1, y1 As Integer
                    Select Case Me.TextAlign
                        Case ContentAlignment.TopLeft
                            ' x1 = tw puts the right edge at tw, so the line covers device x 0 to
                            ' tw.
                            x1 = tw
                            y1 = (UBound(s) * th) - (th * x)
                        Case ContentAlignment.TopCenter
                            x1 = tw + ((w - tw) / 2)
                            y1 = (UBound(s) * th) - (th * x)
                        Case ContentAlignment.TopRight
                            x1 = w
                            y1 = (UBound(s) * th) - (th * x)

                        Case ContentAlignment.MiddleLeft
                            x1 = tw
                            y1 = ((h - (th * UBound(s))) / 2) - (th * x) + (UBound(s) * th)
                        Case ContentAlignment.MiddleCenter
                            x1 = tw + ((w - tw) / 2)
                            y1 = ((h - (th * UBound(s))) / 2) - (th * x) + (UBound(s) * th)

                        Case ContentAlignment.MiddleRight
                            x1 = w
                            y1 = ((h - (th * UBound(s))) / 2) - (th * x) + (UBound(s) * th)

                        Case ContentAlignment.BottomLeft
                            x1 = tw
                            y1 = h - (th * x)
                        Case ContentAlignment.BottomCenter
                            x1 = tw + ((w - tw) / 2)
                            y1 = h - (th * x)
                        Case ContentAlignment.BottomRight
                            x1 = w
                            y1 = h - (th * x)

                    End Select

                    g.RotateTransform(180)

                    ' Disegno Ombra

                    g.DrawString(s(x), Me.Font, sb, (-1 * x1) - 1, (-1 * y1) - 1)
                    g.DrawString(s(x), Me.Font, fb, (-1 * x1), -1 * y1)

                    g.RotateTransform(-180)

                ' After -90°, drawing at (-x1, y1) lands at device (y1, x1) and the text runs
                ' upwards. x1 is therefore the line's lower end, and y1 its left edge.
                Case TextDegreeEnum._270

                    ' Verticale 270

                    Dim x1, y1 As Integer
                    Select Case Me.TextAlign
                        Case ContentAlignment.TopLeft
                            ' x1 = tw makes the line run from y = 0 to y = tw at the top, and each
                            ' further line moves th px to the right.
                            x1 = tw
                            y1 = x * th
                        Case ContentAlignment.TopCenter
                            x1 = tw
                            y1 = ((w - (th * UBound(s))) / 2) + (th * x)
                        Case ContentAlignment.TopRight
                            x1 = tw

                            y1 = w - (th * UBound(s)) + (th * x)

                        Case ContentAlignment.MiddleLeft
                            x1 = tw + ((h - tw) / 2)
                            y1 = x * th
                        Case ContentAlignment.MiddleCenter
                            x1 = tw + ((h - tw) / 2)
                            y1 = ((w - (th * UBound(s))) / 2) + (th * x)
                        Case ContentAlignment.MiddleRight
                            x1 = tw + ((h - tw) / 2)
                            y1 = w - (th * UBound(s)) + (th * x)

                        Case ContentAlignment.BottomLeft
                            x1 = h
                            y1 = x * th
                        Case ContentAlignment.BottomCenter
                            x1 = h
                            y1 = ((w - (th * UBound(s))) / 2) + (th * x)
                        Case ContentAlignment.BottomRight
                            x1 = h
                            y1 = w - (th * UBound(s)) + (th * x)

                    End Select

                    ' The rotation is reversed after the two draws, in the same way as in the 90°
                    ' branch.
                    g.RotateTransform(-90)

                    ' Disegno Ombra

                    g.DrawString(s(x), Me.Font, sb, (-1 * x1) - 1, y1 + 1)
                    g.DrawString(s(x), Me.Font, fb, -1 * x1, y1)

                    g.RotateTransform(90)

            End Select
            x = x + 1
        End While
        ' All three disposables created at the top are released here, after the last line is
        ' drawn.
        sb.Dispose()
        fb.Dispose()
        mg.Dispose()
#End Region

    End Sub
#End Region

#Region " Effetto Lampeggiante "
    ''' <summary>
    ''' Flips the blink phase between 0 and 1 on every tick and repaints. Draw_Colori then picks the
    ''' normal or Tick colours for the idle state.
    ''' </summary>
    Private Sub Lampeggiante_Tick(ByVal sender As Object, ByVal e As System.EventArgs)
        If _timerid = 0 Then
            _timerid = 1

            Me.Invalidate()
        Else
            _timerid = 0

            Me.Invalidate()
        End If
    End Sub

#End Region

#End Region

End Class
