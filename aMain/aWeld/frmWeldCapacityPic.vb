Imports Globals
Imports Globals.GlobalMain.Main

Namespace aWeld

    ''' <summary>
    ''' The picture of the capacity module: weld A, and weld B beside it when B is active.
    ''' </summary>
    Public Class frmWeldCapacityPic

        Private Sub frmWeldCapacityPic_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
            frmWeldTable.PaintWelds(Me, e, Not weldC2.respInactive,
                Sub(bmp, g, b) Call New Helpers.cDrawWeld(bmp, FontSize, g).DrawWeldCapacity(If(b, weldC2, weldC1)))
        End Sub

        Private Sub frmWeldCapacityPic_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
            Invalidate()
        End Sub

    End Class

End Namespace
