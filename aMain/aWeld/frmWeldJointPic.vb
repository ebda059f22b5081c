Imports Globals

Namespace aWeld

    ''' <summary>
    ''' The joint picture: ProfWeld with its weld rectangles and numbered points, and its side view.
    ''' </summary>
    Public Class frmWeldJointPic

        Private Sub frmWeldJointPic_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
            Dim bmp As New Bitmap(ClientSize.Width, ClientSize.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim dr As New Helpers.cDrawProfWeld(bmp, FontSize, g)
            dr.DrawProfileWeld(ProfWeld, weldJ1, weldJ2)
            e.Graphics.DrawImage(bmp, 0, 0)
            g.Dispose()
            bmp.Dispose()
        End Sub

        Private Sub frmWeldJointPic_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
            Invalidate()
        End Sub

    End Class

End Namespace
