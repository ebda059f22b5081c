Imports Globals

Namespace aWeld

    ''' <summary>
    ''' The fatigue weld: its detail in the left half, the DNV root/toe chart with its own curve and
    ''' point in the right half (laid out on a half-size bitmap, as cPrintWeld does).
    ''' </summary>
    Public Class frmWeldFatiguePic

        Private Sub frmWeldFatiguePic_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
            Dim bmp As New Bitmap(ClientSize.Width, ClientSize.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim drw As New Helpers.cDrawWeld(New Bitmap(bmp.Width \ 2, bmp.Height), FontSize, g)
            drw.DrawWeldDetail(weldDF, 0)
            g.ResetTransform()
            g.TranslateTransform(bmp.Width \ 2, 0)
            drw.DrawWeldFatigue(weldDF)
            e.Graphics.DrawImage(bmp, 0, 0)
        End Sub

    End Class

End Namespace
