Imports Globals
Imports Globals.GlobalMain.Main

Namespace aWeld

    ''' <summary>
    ''' The picture of the detail module: weld A, and weld B beside it when B is active.
    ''' </summary>
    Public Class frmWeldDetailPic

        Private Sub frmWeldDetailPic_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
            frmWeldTable.PaintWelds(Me, e, Not weldD2.respInactive,
                Sub(bmp, g, b) Call New Helpers.cDrawWeld(bmp, FontSize, g).DrawWeldDetail(If(b, weldD2, weldD1),
                    If(b, SetupWeld.weldB_Gap, SetupWeld.weldA_Gap)))
        End Sub

        Private Sub frmWeldDetailPic_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
            Invalidate()
        End Sub

    End Class

End Namespace
