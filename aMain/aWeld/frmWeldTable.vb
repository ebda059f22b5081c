Imports Globals
Imports Globals.GlobalMain.Main

Namespace aWeld

    ''' <summary>
    ''' The result table of the capacity (501) and detail (502) modules: weld A's table, and weld B's
    ''' beside it when B is active. The form scrolls when the table is higher than its panel.
    ''' </summary>
    Public Class frmWeldTable

        Private Sub frmWeldTable_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' The capacity table fits its panel; only the detail table scrolls.
            If respProgram = enumProgramNumbers.Weld50_1 Then AutoScrollMinSize = Size.Empty
        End Sub

        Private Sub frmWeldTable_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint
            If respProgram = enumProgramNumbers.Weld50_1 Then
                PaintWelds(Me, e, Not weldC2.respInactive,
                           Sub(bmp, g, b) Call New Helpers.DrawWeldTables(bmp, FontSize, g).DrawCapacityTable(If(b, weldC2, weldC1)))
            Else
                PaintWelds(Me, e, Not weldD2.respInactive,
                           Sub(bmp, g, b) Call New Helpers.DrawWeldTables(bmp, FontSize, g).DrawDetailTable(If(b, weldD2, weldD1),
                               If(b, SetupWeld.weldB_Gap, SetupWeld.weldA_Gap)))
            End If
        End Sub

        Private Sub frmWeldTable_Resize(sender As Object, e As EventArgs) Handles MyBase.Resize, MyBase.Scroll
            Invalidate()
        End Sub

        ''' <summary>
        ''' Draws on a bitmap the size of the form's display area (its client area, or the scrolled
        ''' area of a scrolling form), then onto the form: weld A's part (draw with b False) in the
        ''' left half and, with weld B, B's part (b True) in the right half. draw gets a bitmap of the
        ''' part's size, on which the drawers lay out, and the graphics moved to the part.
        ''' </summary>
        Friend Shared Sub PaintWelds(f As Form, e As PaintEventArgs, withB As Boolean, draw As Action(Of Bitmap, Graphics, Boolean))
            Dim r As Rectangle = f.DisplayRectangle
            Dim bmp As New Bitmap(r.Width, r.Height)
            Dim part As New Bitmap(r.Width \ 2, r.Height)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(Color.White)
                g.SetClip(New Rectangle(0, 0, part.Width, part.Height))
                draw(part, g, False)
                If withB Then
                    g.ResetTransform()
                    g.ResetClip()
                    g.TranslateTransform(part.Width, 0)
                    draw(part, g, True)
                End If
            End Using
            e.Graphics.DrawImage(bmp, r.X, r.Y)
            bmp.Dispose()
            part.Dispose()
        End Sub

        ''' <summary>
        ''' Invalidates the control and every control inside it: Mono's Refresh of the main window
        ''' reaches its direct children only, not the module forms docked in its panels.
        ''' </summary>
        Friend Shared Sub InvalidateAll(c As Control)
            c.Invalidate()
            For Each child As Control In c.Controls
                InvalidateAll(child)
            Next
        End Sub

    End Class

End Namespace
