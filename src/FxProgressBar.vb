''' <summary>
''' The progress bar of the list forms, drawn like its siblings FxButton and FxPanel: a border of
''' BorderColor, rounded by BorderCurvature, optionally shadowed, filled in proportion to Value
''' between Minimum and Maximum.
''' </summary>
Public Class FxProgressBar
    Inherits Control

    ''' <summary>
    ''' Yes makes OnPaint draw a dark grey copy of the outline, offset 2 pixels right and down, and
    ''' shrinks the bar by those 2 pixels to make room for it.
    ''' </summary>
    Public Enum ShadowEnum
        Yes = 1
        No = 0
    End Enum

    Private _Minimum As Integer = 0
    Private _Maximum As Integer = 100
    Private _Value As Integer = 0
    Private _BorderColor As Color = Color.Black
    Private _BorderCurvature As Integer = 0
    Private _BorderShadow As ShadowEnum = ShadowEnum.No

    Public Sub New()
        ' OnPaint draws the whole surface itself, double-buffered, and a resize repaints it, so
        ' the fill width is recomputed at the new size.
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
    End Sub

    Public Property Minimum() As Integer
        Get
            Return _Minimum
        End Get
        Set(ByVal value As Integer)
            ' Changing the range doesn't re-clamp Value. OnPaint copes: a Value below Minimum
            ' draws no fill, and one above Maximum is cut off by the clip to the outline.
            _Minimum = value
            Invalidate()
        End Set
    End Property

    Public Property Maximum() As Integer
        Get
            Return _Maximum
        End Get
        Set(ByVal value As Integer)
            _Maximum = value
            Invalidate()
        End Set
    End Property

    ''' <summary>Kept within Minimum and Maximum.</summary>
    Public Property Value() As Integer
        Get
            Return _Value
        End Get
        Set(ByVal value As Integer)
            ' The upper bound is applied first, then the lower one. With range 0..100, 150 becomes
            ' 100 and -5 becomes 0. If Minimum exceeds Maximum (50 and 10), any value ends as 50.
            _Value = Math.Max(_Minimum, Math.Min(_Maximum, value))
            Invalidate()
        End Set
    End Property

    Public Property BorderColor() As Color
        Get
            Return _BorderColor
        End Get
        Set(ByVal value As Color)
            _BorderColor = value
            Invalidate()
        End Set
    End Property

    Public Property BorderCurvature() As Integer
        Get
            Return _BorderCurvature
        End Get
        Set(ByVal value As Integer)
            _BorderCurvature = value
            Invalidate()
        End Set
    End Property

    Public Property BorderShadow() As ShadowEnum
        Get
            Return _BorderShadow
        End Get
        Set(ByVal value As ShadowEnum)
            _BorderShadow = value
            Invalidate()
        End Set
    End Property

    Public Property TextAlign As ContentAlignment = ContentAlignment.MiddleCenter

    Private Function Contorno(ByVal r As Rectangle) As Drawing2D.GraphicsPath
        Dim p As New Drawing2D.GraphicsPath
        ' The corner diameter is twice the curvature, capped by the shorter side. Curvature 8 on a
        ' 100 by 10 rectangle gives 10, so both ends become half-circles; zero or less gives a
        ' plain rectangle.
        Dim d As Integer = Math.Min(_BorderCurvature * 2, Math.Min(r.Width, r.Height))
        If d <= 0 Then
            p.AddRectangle(r)
        Else
            p.AddArc(r.X, r.Y, d, d, 180, 90)
            p.AddArc(r.Right - d, r.Y, d, d, 270, 90)
            p.AddArc(r.Right - d, r.Bottom - d, d, d, 0, 90)
            p.AddArc(r.X, r.Bottom - d, d, d, 90, 90)
            p.CloseFigure()
        End If
        Return p
    End Function

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = Drawing2D.SmoothingMode.AntiAlias
        Dim ombra As Integer = If(_BorderShadow = ShadowEnum.Yes, 2, 0)
        ' The rectangle is one pixel smaller than the control so the border pen stays inside it; a
        ' control too small for this, or for the shadow, draws nothing.
        Dim r As New Rectangle(0, 0, Width - 1 - ombra, Height - 1 - ombra)
        If r.Width <= 0 OrElse r.Height <= 0 Then Exit Sub
        If ombra > 0 Then
            Using p As Drawing2D.GraphicsPath = Contorno(New Rectangle(ombra, ombra, r.Width, r.Height))
                g.FillPath(Brushes.DarkGray, p)
            End Using
        End If
        Using p As Drawing2D.GraphicsPath = Contorno(r)
            g.FillPath(New SolidBrush(BackColor), p)
            If _Maximum > _Minimum AndAlso _Value > _Minimum Then
                ' The fill is proportional to the range. Width 200, range 0..100 and Value 25 give
                ' CInt(200 * 25 / 100) = 50 pixels; the guard above avoids a zero or negative
                ' span.
                Dim w As Integer = CInt(r.Width * (_Value - _Minimum) / (_Maximum - _Minimum))
                If w > 0 Then
                    ' Clipping to the outline makes the fill follow the rounded corners. The brush
                    ' spans the whole bar, so the gradient looks the same at every fill width.
                    g.SetClip(p)
                    Using b As New Drawing2D.LinearGradientBrush(New Rectangle(0, 0, r.Width + 1, r.Height + 1), Color.SteelBlue, Color.LightSteelBlue, Drawing2D.LinearGradientMode.Vertical)
                        g.FillRectangle(b, 0, 0, w, r.Height + 1)
                    End Using
                    g.ResetClip()
                End If
            End If
            g.DrawPath(New Pen(_BorderColor), p)
        End Using
    End Sub
End Class
