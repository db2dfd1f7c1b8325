''' <summary>
''' The header row of the station list: draws one cell per Column (text, width, alignment and
''' colours of Column.vb) and is HeaderHeight pixels high. The list rows (uc_postazione_list) read
''' the widths from Columns to lay out their labels.
''' </summary>
Public Class Uc_Colonne
    Inherits UserControl

    Public ReadOnly Columns As New ColumnCollection
    Public HeaderHeight As Integer = 20

    Public Sub New()
        SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw Or ControlStyles.UserPaint, True)
        AddHandler Columns.Changed, Sub(s, e) Invalidate()
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
        Dim x As Integer = 0
        For Each c As Column In Columns
            Dim r As New Rectangle(x, 0, c.Width - 1, HeaderHeight - 1)
            e.Graphics.FillRectangle(New SolidBrush(c.BackColor), r)
            e.Graphics.DrawRectangle(Pens.DarkGray, r)
            Dim f As New StringFormat With {.LineAlignment = StringAlignment.Center, .Trimming = StringTrimming.EllipsisCharacter, .FormatFlags = StringFormatFlags.NoWrap}
            Select Case c.TextAlign
                Case HorizontalAlignment.Center : f.Alignment = StringAlignment.Center
                Case HorizontalAlignment.Right : f.Alignment = StringAlignment.Far
            End Select
            e.Graphics.DrawString(c.Text, Font, New SolidBrush(c.ColumnForeColor), r, f)
            x += c.Width
        Next
    End Sub
End Class
