' Shows a Base64-encoded image in a picture box, scaled down so its larger side fits 530 pixels,
' and lets the user enlarge or shrink it by the percentage typed in T_perc, restore the fitted
' size, or print it. The caller must set img_str before the form loads, and FrHome before
' printing, because printing uses that form's print dialog.
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing

Public Class Fr_Zoom_img

    ''' <summary>
    ''' Must hold valid Base64 image data; Convert.FromBase64String throws on anything else.
    ''' </summary>
    Public img_str As String
    Public zomm_default As Integer
    Public FrHome As Fr_Home

    ''' <summary>
    ''' w and h keep the fitted size, so the restore button can return to it.
    ''' </summary>
    Public w As Integer
    Public h As Integer

    Private Sub Fr_Zoom_img_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FxPanel1.Height = Me.Height - 20
        ripristina()
    End Sub
    Public Sub ripristina()

        Dim bm_dest As Image
        Dim image_stream As New System.IO.MemoryStream(Convert.FromBase64String(img_str))
        bm_dest = New Bitmap(image_stream)

        Dim perc As Double
        ' Example: a 1060x530 image gives ratios 2 and 1, so perc is 2 and the box becomes
        ' 530x265.
        Dim nPercentW As Double = CType((bm_dest.Width) / 530, Double)
        Dim nPercentH As Double = CType((bm_dest.Height) / 530, Double)
        If nPercentW > nPercentH Then
            perc = nPercentW
        Else
            perc = nPercentH
        End If
        ' Clamping at 1 keeps smaller images at their own size instead of enlarging them.
        If perc < 1 Then perc = 1

        pic_img.Image = bm_dest
        pic_img.Width = CInt(bm_dest.Width / perc)
        pic_img.Height = CInt(bm_dest.Height / perc)
        zomm_default = 10
        w = pic_img.Width
        h = pic_img.Height

    End Sub
    Private Sub Btn_ZoomPiu_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ZoomPiu.Click
        ' With T_perc 10 and width 530, the new width is 530 + 53 = 583; non-numeric text gives 0
        ' and no change.
        pic_img.Width = pic_img.Width + ((pic_img.Width * Int(Val(T_perc.Text))) / 100)
        pic_img.Height = pic_img.Height + ((pic_img.Height * Int(Val(T_perc.Text))) / 100)
    End Sub

    Private Sub Btn_ZoomMeno_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ZoomMeno.Click

        ' Shrinking stops once the width is 100 or less; the height is not checked.
        If pic_img.Width > 100 Then
            pic_img.Width = pic_img.Width - ((pic_img.Width * Int(Val(T_perc.Text))) / 100)
            pic_img.Height = pic_img.Height - ((pic_img.Height * Int(Val(T_perc.Text))) / 100)
        End If

    End Sub

    Private Sub FxPanel1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles FxPanel1.Click

    End Sub

    Private Sub FxButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Ripristina.Click

        pic_img.Width = w
        pic_img.Height = h

    End Sub
    Private Sub Btn_Annulla_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Annulla.Click
        Me.Close()
    End Sub
    Private Sub Btn_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_Print.Click
        FrHome.PrintDialog1.Document = Print_Doc
        FrHome.PrintDialog1.Document.DefaultPageSettings.Landscape = False
        FrHome.PrintDialog1.AllowPrintToFile = False
        If FrHome.PrintDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            Try
                FrHome.PrintDialog1.Document.Print()
            Catch ex As System.Exception
                MessageBox.Show(ex.Message)
            End Try
        End If
    End Sub
    Private Sub Print_Doc_PrintPage(ByVal sender As System.Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles Print_Doc.PrintPage
        ' Prints at the on-screen size, so the current zoom sets the printed size.
        e.Graphics.DrawImage(pic_img.Image, 10, 10, pic_img.Width, pic_img.Height)
    End Sub
End Class
