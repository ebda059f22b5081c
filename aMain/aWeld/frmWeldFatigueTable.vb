Imports Globals

Namespace aWeld

    ''' <summary>
    ''' The detail table of the fatigue weld with its "Fatigue control" verdict (respProgram 503);
    ''' the form scrolls when the table is taller than its panel.
    ''' </summary>
    Public Class frmWeldFatigueTable

        Private Sub frmWeldFatigueTable_Paint(sender As Object, e As PaintEventArgs) Handles Me.Paint
            Dim bmp As New Bitmap(ClientSize.Width, Math.Max(ClientSize.Height, AutoScrollMinSize.Height))
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim tab As New Helpers.DrawWeldTables(bmp, FontSize, g)
            tab.DrawDetailTable(weldDF, 0)
            e.Graphics.DrawImage(bmp, 0, AutoScrollPosition.Y)
            AutoScrollMinSize = New Size(0, tab.Row + 2 * tab.RowHeight)
        End Sub

    End Class

End Namespace
