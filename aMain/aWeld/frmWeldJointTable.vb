Imports Globals

Namespace aWeld

    ''' <summary>
    ''' The joint table: loads, weld group ratios, weld areas and lengths, and the points' results;
    ''' it scrolls where the area is lower than the table.
    ''' </summary>
    Public Class frmWeldJointTable

        Private Sub frmWeldJointTable_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
            Dim bmp As New Bitmap(ClientSize.Width, Math.Max(ClientSize.Height, AutoScrollMinSize.Height))
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim dr As New Helpers.DrawWeldTables(bmp, FontSize, g)
            dr.DrawJointTable(True, ProfWeld, WeldJoint, weldJ1, weldJ2)
            e.Graphics.DrawImage(bmp, AutoScrollPosition.X, AutoScrollPosition.Y)
            g.Dispose()
            bmp.Dispose()
        End Sub

        Private Sub frmWeldJointTable_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize
            Invalidate()
        End Sub

    End Class

End Namespace
