' Paints a panel control with an optional two-color gradient background, a title strip with
' word-wrapped text, and a border on any chosen sides. Every appearance property setter stores its
' value and calls Invalidate. OnPaint then rebuilds the whole picture in an off-screen bitmap in a
' fixed order (background gradient, title strip, title text, border) and copies it to the screen
' in one DrawImage call. Gradient_Mode also sets the shared _GradientLinearMode field, which gives
' the gradient direction for both the background and the title strip. The second gradient color
' comes from the xrgb helper's TrasformaColore, driven by Gradient_Luminance.
<System.ComponentModel.DefaultPropertyAttribute("BorderStyle"), System.ComponentModel.DefaultEventAttribute("Click")> Partial Public Class FxPanel

#Region "Component Initialization code"

    ''' <summary>
    ''' Gradient_Mode maps the Vertical pair to a vertical LinearGradientMode and the Horizontal
    ''' pair to a horizontal one. The _Back members swap which end gets the derived color. None
    ''' turns the background gradient off.
    ''' </summary>
    Public Enum GradientModeEnum
        None = 0
        Vertical = 1
        Vertical_Back = 2
        Horizontal = 4
        Horizontal_Back = 5
    End Enum

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

#End Region

#Region "Property"

    ReadOnly Property _Company() As String
        Get
            Return "www.panelvendor.example"
        End Get
    End Property

    ReadOnly Property _Version() As String
        Get
            Return "1.05"
        End Get
    End Property

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "Black"), _
    System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    Public Property BorderColor() As System.Drawing.Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As System.Drawing.Color)
            _BorderColor = value
            Me.Invalidate()
        End Set
    End Property
    Dim _BorderColor As System.Drawing.Color = System.Drawing.Color.Black

    ''' <summary>
    ''' A width of 0 or less makes OnPaint skip Disegna_Bordo entirely. The title separator line in
    ''' Disegna_Titolo is also skipped.
    ''' </summary>
    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(Integer), "0"), _
    System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    Public Property BorderSize() As Integer
        Get
            Return _BorderSize
        End Get
        Set(ByVal value As Integer)
            _BorderSize = value
            Me.Invalidate()
        End Set
    End Property
    Dim _BorderSize As Integer = 0

    ''' <summary>
    ''' Uses the AnchorStyles flags as a side selector: Top=1, Bottom=2, Left=4, Right=8.
    ''' Disegna_Bordo draws one line per set flag.
    ''' </summary>
    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(System.Windows.Forms.AnchorStyles), "Top, Bottom, Left, Right"), _
    System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    Public Property BorderVisible() As System.Windows.Forms.AnchorStyles
        Get
            Return _BorderVisible
        End Get
        Set(ByVal value As System.Windows.Forms.AnchorStyles)
            _BorderVisible = value
            Me.Invalidate()
        End Set
    End Property
    Dim _BorderVisible As System.Windows.Forms.AnchorStyles = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(Integer), "40"), _
    System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    Property Gradient_Luminance() As Integer
        Get
            Return _Luminance
        End Get
        Set(ByVal Value As Integer)
            ' Clamps out-of-range values and tells the user with a message box. For example, -5 is
            ' stored as 0 and 150 as 100. In-range values are kept as given.
            Select Case Value
                Case Is < 0
                    _Luminance = 0
                    MsgBox("Il valore deve essere compreso tra 0 e 100")
                Case Is > 100
                    _Luminance = 100
                    MsgBox("Il valore deve essere compreso tra 0 e 100")
                Case Else
                    _Luminance = Value
            End Select
            Me.Invalidate()
        End Set
    End Property
    Dim _Luminance As Integer = 40

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(GradientModeEnum), "None"), _
    System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    Property Gradient_Mode() As GradientModeEnum
        Get
            Return _GradientMode
        End Get
        Set(ByVal Value As GradientModeEnum)
            _GradientMode = Value
            ' None matches no case, so _GradientLinearMode keeps whatever direction was last set.
            ' With None the background is not painted, but a title gradient still reads that
            ' field.
            Select Case Value
                Case GradientModeEnum.Vertical, GradientModeEnum.Vertical_Back
                    _GradientLinearMode = Drawing2D.LinearGradientMode.Vertical
                Case GradientModeEnum.Horizontal, GradientModeEnum.Horizontal_Back
                    _GradientLinearMode = Drawing2D.LinearGradientMode.Horizontal
            End Select
            ' Repaints so the change shows at once.
            Me.Invalidate()
        End Set
    End Property
    Dim _GradientMode As GradientModeEnum = GradientModeEnum.None
    Dim _GradientLinearMode As Drawing2D.LinearGradientMode = Drawing2D.LinearGradientMode.Vertical

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(String), ""), _
    System.ComponentModel.Description("")> _
    Public Property Titolo() As String
        Get
            Return _Titolo
        End Get
        Set(ByVal Value As String)
            _Titolo = Value
            Me.Invalidate()
        End Set
    End Property
    Dim _Titolo As String = ""

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(Integer), "20"), _
    System.ComponentModel.Description("")> _
    Public Property Titolo_Height() As String
        Get
            Return _Titolo_Height
        End Get
        Set(ByVal Value As String)
            ' A negative height resets to the default 20 and shows a message. A height of 0 is
            ' accepted, and OnPaint then skips the title strip and its text.
            Select Case Value
                Case Is < 0
                    _Titolo_Height = 20
                    MsgBox("Il valore deve essere maggiore di 0 ")
                Case Else
                    _Titolo_Height = Value
            End Select
            Me.Invalidate()
        End Set
    End Property
    Dim _Titolo_Height As Integer = 20

    Property Titolo_Font() As System.Drawing.Font
        Get
            Return _Titolo_Font
        End Get
        Set(ByVal Value As System.Drawing.Font)
            _Titolo_Font = Value
            Me.Invalidate()
        End Set
    End Property
    ''' <summary>
    ''' Takes the base Font once when the instance is created. Later changes to the control's Font
    ''' do not reach the title unless Titolo_Font is set.
    ''' </summary>
    Private _Titolo_Font As Font = MyBase.Font
    ''' <summary>
    ''' Shared color helper; both fill routines call its TrasformaColore to derive the second
    ''' gradient color from a base color.
    ''' </summary>
    Private xrgb As New HLSRGB
    ''' <summary>
    ''' Width and height of the title line currently being drawn. They are overwritten for each line
    ''' inside Disegna_Titolo_Testo.
    ''' </summary>
    Private tw As Single
    Private th As Single

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "ControlDarkDark"), _
    System.ComponentModel.Description("")> _
    Public Property Titolo_BackColor() As System.Drawing.Color
        Get
            Return _Titolo_BackColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _Titolo_BackColor = Value
            Me.Invalidate()
        End Set
    End Property
    Dim _Titolo_BackColor As System.Drawing.Color = System.Drawing.SystemColors.ControlDarkDark

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "White"), _
    System.ComponentModel.Description("")> _
    Public Property Titolo_ForeColor() As System.Drawing.Color
        Get
            Return _Titolo_ForeColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _Titolo_ForeColor = Value
            Me.Invalidate()
        End Set
    End Property
    Dim _Titolo_ForeColor As System.Drawing.Color = System.Drawing.Color.White

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(GradientModeEnum), "None"), _
    System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    Public Property Titolo_GradientMode() As GradientModeEnum
        Get
            Return _Titolo_GradientMode
        End Get
        Set(ByVal Value As GradientModeEnum)
            _Titolo_GradientMode = Value
            Me.Invalidate()
        End Set
    End Property
    Dim _Titolo_GradientMode As GradientModeEnum = GradientModeEnum.None

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(System.Drawing.ContentAlignment), "MiddleLeft"), _
    System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    Public Property Titolo_TextAlign() As System.Drawing.ContentAlignment
        Get
            Return _Titolo_TextAlign
        End Get
        Set(ByVal Value As System.Drawing.ContentAlignment)
            _Titolo_TextAlign = Value
            Me.Invalidate()
        End Set
    End Property
    Dim _Titolo_TextAlign As System.Drawing.ContentAlignment = ContentAlignment.MiddleLeft

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(Boolean), "False"), _
    System.ComponentModel.Description("Gets or Sets the Text Degree.")> _
    Public Property Titolo_Shadow() As Boolean
        Get
            Return _Titolo_Shadow
        End Get
        Set(ByVal Value As Boolean)
            _Titolo_Shadow = Value
            Me.Invalidate()
        End Set
    End Property
    Dim _Titolo_Shadow As Boolean = False

    <System.ComponentModel.Category("Appearance"), _
    System.ComponentModel.DefaultValue(GetType(System.Drawing.Color), "Black"), _
    System.ComponentModel.Description("The gradient direction used to paint the control.")> _
    Public Property Titolo_ShadowColor() As System.Drawing.Color
        Get
            Return _Titolo_ShadowColor
        End Get
        Set(ByVal Value As System.Drawing.Color)
            _Titolo_ShadowColor = Value
            Me.Invalidate()
        End Set
    End Property
    Dim _Titolo_ShadowColor As System.Drawing.Color = System.Drawing.Color.Black

#End Region

#Region "Sub"

    ''' <summary>
    ''' Repaints on move, resize, enable and visibility changes. The bitmap size and the title word
    ''' wrap both depend on the current Width and Height.
    ''' </summary>
    Protected Overrides Sub OnMove(ByVal e As System.EventArgs)
        Me.Invalidate()
        MyBase.OnMove(e)
    End Sub

    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Me.Invalidate()
        MyBase.OnResize(e)
    End Sub

    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        Me.Invalidate()
        MyBase.OnEnabledChanged(e)
    End Sub

    Protected Overrides Sub OnVisibleChanged(ByVal e As System.EventArgs)
        Me.Invalidate()
        MyBase.OnVisibleChanged(e)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' Everything is drawn into a 32-bit ARGB bitmap the size of the control first, so the
        ' screen receives one finished image per paint.
        Dim bmp As New Bitmap(Me.Width, Me.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(bmp)
        g.Clear(Me.BackColor)

        ' Order matters: the title strip is painted over the background, and the border is painted
        ' last so it sits on top of the title strip's edges.
        If _GradientMode <> GradientModeEnum.None Then
            Call Disegna_Sfondo(g, Me.Width, Me.Height)
        End If

        ' The title is drawn only when there is both text and a positive strip height. An empty
        ' Titolo leaves the top of the panel as background.
        If Not _Titolo = "" And _Titolo_Height > 0 Then
            Call Disegna_Titolo(g, Me.Width, Me.Height)
            Call Disegna_Titolo_Testo(g, Me.Width, Me.Height)
        End If

        If _BorderSize > 0 Then
            Call Disegna_Bordo(g, Me.Width, Me.Height)
        End If

        Dim tm As Double = DateAndTime.Timer
        ' Under Mono the image would also cover the child controls' windows: keep them out. A
        ' transparent child shows the image behind it (Mono paints it through this OnPaint).
        For Each c As Control In Me.Controls
            If c.Visible And c.BackColor.A = 255 Then e.Graphics.ExcludeClip(c.Bounds)
        Next
        ' Copies the bitmap at 1:1 pixel scale into the clipped screen Graphics. The temporary
        ' Graphics and bitmap are then disposed on every paint.
        e.Graphics.DrawImage(bmp, _
            New Rectangle(0, 0, Me.Width, Me.Height), 0, 0, Me.Width, Me.Height, GraphicsUnit.Pixel)
        g.Dispose()
        bmp.Dispose()
    End Sub

    Private Sub Disegna_Sfondo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        ' Corners of the full control rectangle, taken clockwise from the top-left. They form the
        ' closed path that the gradient fills.
        Dim gp(3) As PointF
        gp(0) = New PointF(0, 0)
        gp(1) = New PointF(w, 0)
        gp(2) = New PointF(w, h)
        gp(3) = New PointF(0, h)
        Dim hh As Integer = h
        Dim ww As Integer = w
        Dim _BackColorUp_Luminance As Color
        Dim _BackColorDown_Luminance As Color
        ' The end color is always BackColor. The start color is TrasformaColore applied to it with
        ' _Luminance scaled to a fraction, for example 40 becomes 0.4. The result is the same in
        ' either Enabled state.
        If Me.Enabled = True Then
            _BackColorDown_Luminance = Me.BackColor
            _BackColorUp_Luminance = xrgb.TrasformaColore(_BackColorDown_Luminance, 0, _Luminance / 100, 0)
        Else
            _BackColorDown_Luminance = Me.BackColor
            _BackColorUp_Luminance = xrgb.TrasformaColore(_BackColorDown_Luminance, 0, _Luminance / 100, 0)
        End If
        Dim p As New Drawing2D.GraphicsPath
        Select Case _GradientMode
            Case GradientModeEnum.None
            ' Forward modes start at the derived color and end at BackColor. With a vertical
            ' direction, the derived color is at the top and BackColor at the bottom.
            Case GradientModeEnum.Vertical, GradientModeEnum.Horizontal
                p.Reset()
                p.AddLine(gp(0).X, gp(0).Y, gp(1).X, gp(1).Y)
                p.AddLine(gp(1).X, gp(1).Y, gp(2).X, gp(2).Y)
                p.AddLine(gp(2).X, gp(2).Y, gp(3).X, gp(3).Y)
                p.AddLine(gp(3).X, gp(3).Y, gp(0).X, gp(0).Y)
                p.CloseFigure()
                Dim rg As New System.Drawing.RectangleF(0, 0, Me.Width, Me.Height)
                Dim a As New System.Drawing.Drawing2D.LinearGradientBrush(rg, _BackColorUp_Luminance, _BackColorDown_Luminance, Me._GradientLinearMode)
                g.FillPath(a, p)
                a.Dispose()
                ' With a fixed border style, the path outline is traced in BackColor over the edge
                ' of the gradient fill.
                If Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle Or Me.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
                    Using pn As New Pen(Me.BackColor)
                        g.DrawPath(pn, p)
                    End Using
                End If
            ' Same fill as the forward modes, but the brush colors are swapped. BackColor is at
            ' the start (top or left) and the derived color at the end.
            Case GradientModeEnum.Vertical_Back, GradientModeEnum.Horizontal_Back
                p.Reset()
                p.AddLine(gp(0).X, gp(0).Y, gp(1).X, gp(1).Y)
                p.AddLine(gp(1).X, gp(1).Y, gp(2).X, gp(2).Y)
                p.AddLine(gp(2).X, gp(2).Y, gp(3).X, gp(3).Y)
                p.AddLine(gp(3).X, gp(3).Y, gp(0).X, gp(0).Y)
                p.CloseFigure()
                Dim rg As New System.Drawing.RectangleF(0, 0, Me.Width, Me.Height)
                Dim b As New System.Drawing.Drawing2D.LinearGradientBrush(rg, _BackColorDown_Luminance, _BackColorUp_Luminance, Me._GradientLinearMode)
                g.FillPath(b, p)
                b.Dispose()
                If Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle Or Me.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
                    Using pn As New Pen(Me.BackColor)
                        g.DrawPath(pn, p)
                    End Using
                End If
        End Select

    End Sub

    Private Sub Disegna_Titolo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        ' Rectangle of the title strip: full control width, from y=0 down to _Titolo_Height.
        Dim gp(3) As PointF
        gp(0) = New PointF(0, 0)
        gp(1) = New PointF(w, 0)
        gp(2) = New PointF(w, _Titolo_Height)
        gp(3) = New PointF(0, _Titolo_Height)
        Dim hh As Single = _Titolo_Height
        Dim ww As Single = w
        Dim _BackColorUp_Luminance As Color
        Dim _BackColorDown_Luminance As Color
        If Me.Enabled = True Then
            _BackColorDown_Luminance = _Titolo_BackColor
            _BackColorUp_Luminance = xrgb.TrasformaColore(_BackColorDown_Luminance, 0, _Luminance / 100, 0)
        Else
            _BackColorDown_Luminance = _Titolo_BackColor
            _BackColorUp_Luminance = xrgb.TrasformaColore(_BackColorDown_Luminance, 0, _Luminance / 100, 0)
        End If
        Dim p As New Drawing2D.GraphicsPath
        ' None fills the strip with Titolo_BackColor as a solid color. Every other mode fills it
        ' with a two-color gradient between Titolo_BackColor and its derived color.
        Select Case _Titolo_GradientMode
            Case GradientModeEnum.None
                p.Reset()
                p.AddLine(gp(0).X, gp(0).Y, gp(1).X, gp(1).Y)
                p.AddLine(gp(1).X, gp(1).Y, gp(2).X, gp(2).Y)
                p.AddLine(gp(2).X, gp(2).Y, gp(3).X, gp(3).Y)
                p.AddLine(gp(3).X, gp(3).Y, gp(0).X, gp(0).Y)
                p.CloseFigure()
                Using sb As New SolidBrush(_BackColorDown_Luminance)
                    g.FillPath(sb, p)
                End Using
            Case GradientModeEnum.Vertical, GradientModeEnum.Horizontal, GradientModeEnum.Vertical_Back, GradientModeEnum.Horizontal_Back
                p.Reset()
                p.AddLine(gp(0).X, gp(0).Y, gp(1).X, gp(1).Y)
                p.AddLine(gp(1).X, gp(1).Y, gp(2).X, gp(2).Y)
                p.AddLine(gp(2).X, gp(2).Y, gp(3).X, gp(3).Y)
                p.AddLine(gp(3).X, gp(3).Y, gp(0).X, gp(0).Y)
                p.CloseFigure()
                ' The gradient direction here comes from _GradientLinearMode, which Gradient_Mode
                ' sets. The _Back values of Titolo_GradientMode paint the same as their forward
                ' ones.
                Dim rg As New System.Drawing.RectangleF(0, 0, Me.Width, Me._Titolo_Height)
                Dim a As New System.Drawing.Drawing2D.LinearGradientBrush(rg, _BackColorUp_Luminance, _BackColorDown_Luminance, Me._GradientLinearMode)
                g.FillPath(a, p)
                a.Dispose()
                If Me.BorderStyle = Windows.Forms.BorderStyle.FixedSingle Or Me.BorderStyle = Windows.Forms.BorderStyle.Fixed3D Then
                    Using pn As New Pen(Me.BackColor)
                        g.DrawPath(pn, p)
                    End Using
                End If
        End Select

        ' When a border is on, draws a border-colored line of the same width along the bottom edge
        ' of the title strip.
        If _BorderSize > 0 Then
            Using pn As New Pen(_BorderColor, _BorderSize)
                g.DrawLine(pn, 0, _Titolo_Height, w, _Titolo_Height)
            End Using
        End If
    End Sub

    Private Sub Disegna_Titolo_Testo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        Dim S As Array
        Dim i As Integer
        Dim riga As Integer
        Dim rigadisegno As Integer
        Dim s1 As String
        Dim h1 As String
        ' Appending a space makes Split produce a trailing empty element, so UBound(S) is one past
        ' the last word. For example, "Alpha Beta Gamma" gives {Alpha, Beta, Gamma, ""} with
        ' UBound 3, and the loop visits words 1 and 2.
        S = Split(_Titolo & " ", " ")
        i = 1
        s1 = S(0)
        h1 = ""
        While (i < UBound(S))
            ' Greedy wrap: a word joins the current line only if the line would still fit in w-10
            ' pixels. This leaves 5 pixels on each side, matching the 5-pixel insets used below.
            ' Otherwise the current line is closed with the marker and the word starts a new line.
            If (g.MeasureString(s1 & " " & S(i), _Titolo_Font).Width > (w - 10)) Then
                h1 = h1 & s1 & "[~[br]~]"
                s1 = S(i)
            Else
                s1 = (s1 & " " & S(i))
            End If
            i = i + 1
        End While
        ' The closing marker again yields a trailing empty element, so UBound(S) equals the number
        ' of wrapped lines. The loop below draws exactly those lines.
        S = Split(h1 & s1 & "[~[br]~]", "[~[br]~]")
        i = 0
        While (i < UBound(S))
            ' Each line is measured on its own. Left, center and right alignment therefore use
            ' that line's own width.
            tw = g.MeasureString(S(i), _Titolo_Font).Width
            th = g.MeasureString(S(i), _Titolo_Font).Height
            ' Top cases stack lines from y=0. Middle cases center the whole block: with a height
            ' of 20, a line height of 14 and one line, (20-14)/2 = 3. Bottom cases end the block
            ' at the strip's bottom edge. Any other alignment value keeps the previous line's
            ' positions.
            Select Case _Titolo_TextAlign
                Case ContentAlignment.TopLeft
                    riga = 5
                    rigadisegno = i * th
                Case ContentAlignment.TopCenter
                    riga = (w - tw) / 2
                    rigadisegno = i * th
                Case ContentAlignment.TopRight
                    riga = w - tw - 5
                    rigadisegno = i * th
                Case ContentAlignment.MiddleLeft
                    riga = 5
                    rigadisegno = (_Titolo_Height - th * UBound(S)) / 2 + th * i
                Case ContentAlignment.MiddleCenter
                    riga = (w - tw) / 2
                    rigadisegno = (_Titolo_Height - th * UBound(S)) / 2 + th * i
                Case ContentAlignment.MiddleRight
                    riga = w - tw - 5
                    rigadisegno = (_Titolo_Height - th * UBound(S)) / 2 + th * i
                Case ContentAlignment.BottomLeft
                    riga = 5
                    rigadisegno = _Titolo_Height - th * UBound(S) + th * i
                Case ContentAlignment.BottomCenter
                    riga = (w - tw) / 2
                    rigadisegno = _Titolo_Height - th * UBound(S) + th * i
                Case ContentAlignment.BottomRight
                    riga = w - tw - 5
                    rigadisegno = _Titolo_Height - th * UBound(S) + th * i
            End Select
            ' The shadow is drawn first, offset one pixel right and down, so the foreground text
            ' covers all but its lower-right edge.
            If _Titolo_Shadow = True Then
                Using sb As New SolidBrush(_Titolo_ShadowColor)
                    g.DrawString(S(i), _Titolo_Font, sb, riga + 1, rigadisegno + 1)
                End Using
            End If
            Using sb As New SolidBrush(_Titolo_ForeColor)
                g.DrawString(S(i), _Titolo_Font, sb, riga, rigadisegno)
            End Using
            i = i + 1
        End While
    End Sub

    Private Sub Disegna_Bordo(ByVal g As Graphics, ByVal w As Integer, ByVal h As Integer)
        ' Tests the AnchorStyles bits from the highest down by subtracting each value found. For
        ' example, Top Or Left (5) draws the left line, leaving 1, and then the top line.
        Dim bo As Integer = CInt(_BorderVisible)
        ' The pen is centered on its line, so the lines are moved inward by about half the width.
        ' For width 3, bb is 1 for the top and left lines, and bc rounds up to 2 for the right and
        ' bottom lines. For width 4, both are 2.
        Dim bb As Integer = Int(_BorderSize / 2)
        Dim bc As Integer = 0
        If Int(_BorderSize / 2) = (_BorderSize / 2) Then
            bc = Int(_BorderSize / 2)
        Else
            bc = Int(_BorderSize / 2) + 1
        End If

        Dim pn As New Pen(_BorderColor, _BorderSize)

        ' Right side: a vertical line at x = w - bc, running the full height.
        If bo >= 8 Then
            g.DrawLine(pn, w - bc, 0, w - bc, h)
            bo = bo - 8
        End If

        If bo >= 4 Then
            g.DrawLine(pn, bb, 0, bb, h)
            bo = bo - 4
        End If

        ' Bottom side: a horizontal line at y = h - bc, running the full width.
        If bo >= 2 Then
            g.DrawLine(pn, 0, h - bc, w, h - bc)
            bo = bo - 2
        End If

        If bo >= 1 Then
            g.DrawLine(pn, 0, bb, w, bb)
            bo = bo - 1
        End If
        pn.Dispose()

    End Sub

#End Region

End Class
