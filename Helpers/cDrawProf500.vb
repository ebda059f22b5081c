Imports System.Drawing.Drawing2D
Imports Globals

''' <summary>
''' Draws two model-coordinate profiles: 501 as a set of numbered rectangles and 502 as a chain of
''' thick segments. Both are marked with the origin axes, centre-of-gravity axes and, for 502, the
''' shear centre.
''' </summary>
Public Class cDrawProf500
    Inherits cDrawUtility

    'constructor
    Public Sub New()

    End Sub


    'overload constructor
    Public Sub New(ByVal bmA As Bitmap, ByVal FontSz As Integer, ByVal g As Graphics)
        MyBase.New(bmA, FontSz, g)
    End Sub

    ''' <summary>
    ''' Numbers every tunnel node with its zero-based index, using the same mapping as DrawProf502.
    ''' It reads GlobalProfile.Prof.Tunn.
    ''' </summary>
    Sub Draw502ItemNo()

        Dim cx, cy As Single

        ' Horizontal centring about the midpoint of the y range. With ymin = -100 and ymax = 300,
        ' cy1 = 100, so a node at y = 100 is drawn at x = 0.
        Dim cy1 As Single = (GlobalProfile.Prof.ymax + GlobalProfile.Prof.ymin) / 2
        Dim bz As Single = GlobalProfile.Prof.zmax

        For i As Integer = 0 To GlobalProfile.Prof.Tunn.Count - 1
            cx = SCF * (GlobalProfile.Prof.Tunn(i).y - cy1)
            ' Screen y grows downward, so z is subtracted from zmax. The topmost node lands on y =
            ' 0 and larger z is drawn higher.
            cy = SCF * (bz - GlobalProfile.Prof.Tunn(i).z)
            gr.FillEllipse(GlobalWritePrint.Blackbrush, cx - Gap02, cy - Gap02, 2 * Gap02, 2 * Gap02)
            gr.DrawString(CStr(i), Font, GlobalWritePrint.Blackbrush, cx - Ext10, cy - Ext10)
        Next i

    End Sub



    ''' <summary>
    ''' Each prof.Rect entry is anchored at its model (y, z) corner and extends b to the right and h
    ''' upward in z.
    ''' </summary>
    Sub DrawProf501(ByVal prof As GlobalProfile.sProf)

        PrepareDrawBasic()
        PrepareDrawProfile(prof, 0)

        Dim cx, cy As Single

        Dim cy1 As Single = (prof.ymax + prof.ymin) / 2
        Dim bz As Single = prof.zmax

        ' Rect grows one slot per item with ReDim Preserve, so after the loop it holds exactly
        ' prof.Rect.Count rectangles for the single fill and outline calls.
        For i As Integer = 0 To prof.Rect.Count - 1
            ReDim Preserve Rect(i)
            cx = SCF * (prof.Rect(i).y - cy1)
            cy = SCF * (bz - prof.Rect(i).z)
            ' The RectangleF top is cy - SCF*h because the rectangle rises above its anchor on
            ' screen.
            Rect(i) = New RectangleF(cx, cy - SCF * prof.Rect(i).h, SCF * prof.Rect(i).b, SCF * prof.Rect(i).h)
            gr.FillEllipse(GlobalWritePrint.Blackbrush, cx - Gap02, cy - Gap02, 2 * Gap02, 2 * Gap02)
            ' Rectangle labels use Number + 1, so they are one-based, while the tunnel node labels
            ' in Draw502ItemNo are zero-based.
            gr.DrawString(CStr(prof.Rect(i).Number + 1), Font, GlobalWritePrint.Blackbrush, cx - Ext10, cy - Ext10)
        Next i
        gr.FillRectangles(GlobalWritePrint.Prof500Hatch, Rect)
        gr.DrawRectangles(GlobalWritePrint.BlackPen0, Rect)

        ' The model origin (0, 0) maps to (-SCF*cy1, SCF*bz) under the same centring and flip as
        ' the shapes.
        Draw500Origo(-SCF * cy1, SCF * bz)
        Draw500COG(SCF * (prof.eyel - cy1), SCF * (bz - prof.ezel))

    End Sub

    ''' <summary>
    ''' Each segment i to i+1 takes its thickness from node i+1. Fewer than two nodes draw no
    ''' segments.
    ''' </summary>
    Sub DrawProf502(ByVal prof As GlobalProfile.sProf)

        PrepareDrawBasic()
        PrepareDrawProfile(prof, 0)

        'Local Y and z are equal to GLOBAL y and z
        Dim cy As Single = (prof.ymax + prof.ymin) / 2
        Dim bz As Single = prof.zmax

        Dim i As Integer


        ' When respTunnthick is set, every segment is a 4-pixel black line whatever its t.
        If prof.respTunnthick Then 'Thickness should be ignored

            Dim pen4 As New Pen(Color.Black, 4)
            For i = 0 To prof.Tunn.Count - 2
                gr.DrawLine(pen4, SCF * (prof.Tunn(i).y - cy), SCF * (bz - prof.Tunn(i).z), SCF * (prof.Tunn(i + 1).y - cy), SCF * (bz - prof.Tunn(i + 1).z))
            Next
            pen4.Dispose()

        Else

            Dim x1, y1, x2, y2, t0 As Single
            For i = 0 To prof.Tunn.Count - 2
                x1 = SCF * (prof.Tunn(i).y - cy)
                y1 = SCF * (bz - prof.Tunn(i).z)
                x2 = SCF * (prof.Tunn(i + 1).y - cy)
                y2 = SCF * (bz - prof.Tunn(i + 1).z)
                ' A zero thickness skips the band for that segment, but its end nodes are still
                ' numbered afterwards.
                t0 = SCF * prof.Tunn(i + 1).t
                If t0 <> 0 Then
                    DrawTunn(x1, y1, x2, y2, t0)
                    gr.FillPath(GlobalWritePrint.Prof500Hatch, path)
                    gr.DrawPath(Pens.Blue, path)
                End If
            Next

        End If

        ' Node numbers are drawn after the bands so the fills do not cover them.
        Draw502ItemNo()

        Draw500Origo(-SCF * cy, SCF * bz)
        Draw500COG(SCF * (prof.eyel - cy), SCF * (bz - prof.ezel))
        Draw500SC(SCF * (prof.eys - cy), SCF * (bz - prof.ezs))

    End Sub

    ''' <summary>
    ''' Draws the model y and z axes at a fixed length of 10*Ext10. The z axis points up the screen
    ''' to match the flipped z.
    ''' </summary>
    Public Sub Draw500Origo(ByVal X As Single, ByVal Y As Single)

        ' pen1 refers to the shared RedPen2 object, so setting the dash style changes it for every
        ' later user of that pen.
        Dim pen1 As Pen = GlobalWritePrint.RedPen2
        pen1.DashStyle = Drawing2D.DashStyle.Solid

        gr.DrawLine(pen1, X, Y, X + 10 * Ext10, Y)
        DrawTextBox("y", X + 10 * Ext10, Y, "YR", "W")
        gr.DrawLine(pen1, X, Y, X, Y - 10 * Ext10)
        DrawTextBox("z", X + Gap05, Y - 10 * Ext10, "R", "W")
        ' The ezel dimension rises from the origin to the centre of gravity and is skipped when
        ' ezel is zero.
        If GlobalProfile.Prof.ezel <> 0 Then
            DrawDim(X + 2 * Ext10, Y - SCF * GlobalProfile.Prof.ezel, SCF * GlobalProfile.Prof.ezel, "VR", Format(GlobalProfile.Prof.ezel, "#0.0"))
        End If

    End Sub

    ''' <summary>
    ''' Marks the shear centre with a filled dot of radius Gap03 and an "SC" label to its right.
    ''' </summary>
    Public Sub Draw500SC(ByVal X As Single, ByVal Y As Single)

        gr.FillEllipse(GlobalWritePrint.Blackbrush, X - Gap03, Y - Gap03, 2 * Gap03, 2 * Gap03)
        DrawTextBox("SC", X + Gap04, Y, "R", "W")

    End Sub

    ''' <summary>
    ''' Draws short centroidal y/z axes at the centre of gravity. When alfa is non-zero, it also
    ''' draws the principal axes rotated by alfa radians.
    ''' </summary>
    Public Sub Draw500COG(ByVal X As Single, ByVal Y As Single)

        Dim cx, cy As Single
        Dim pen1 As Pen = GlobalWritePrint.BluePen2
        pen1.DashStyle = Drawing2D.DashStyle.Solid

        gr.DrawLine(pen1, X, Y, X + 3 * Ext10, Y)
        DrawTextBox("y", X + 3 * Ext10, Y, "YR", "W")
        gr.DrawLine(pen1, X, Y, X, Y - 3 * Ext10)
        DrawTextBox("z", X + Gap05, Y - 3 * Ext10, "R", "W")

        ' Screen y points down, so sin and cos are subtracted and a positive alfa turns the axes
        ' counter-clockwise on screen. With alfa = π/2, the principal y axis points straight up
        ' and the z axis points left.
        If GlobalProfile.Prof.alfa <> 0 Then
            'Draw income principal y-axis
            pen1 = GlobalWritePrint.BlackPen1
            cx = CSng(X + 2 * Ext10 * Math.Cos(GlobalProfile.Prof.alfa))
            cy = CSng(Y - 2 * Ext10 * Math.Sin(GlobalProfile.Prof.alfa))
            gr.DrawLine(pen1, X, Y, cx, cy)

            'Draw income principal z-axis
            cx = CSng(X - 2 * Ext10 * Math.Sin(GlobalProfile.Prof.alfa))
            ' The principal z axis is (-sin, -cos) from the centre, which is perpendicular to the
            ' principal y axis.
            cy = CSng(Y - 2 * Ext10 * Math.Cos(GlobalProfile.Prof.alfa))
            gr.DrawLine(pen1, X, Y, cx, cy)

        End If

    End Sub

    ''' <summary>
    ''' Appends a closed four-corner band of width t, centred on the screen segment (y1, z1)-(y2,
    ''' z2), to the shared path.
    ''' </summary>
    Sub DrawTunn(ByVal y1 As Single, ByVal z1 As Single, ByVal y2 As Single, ByVal z2 As Single, ByVal t As Single)

        ' Tet is the segment angle with its sign adjusted for screen y. The offset (sin Tet, cos
        ' Tet) is a unit normal to the segment, because its dot product with (y2-y1, z2-z1) is
        ' zero.
        Dim Tet As Single = Math.Atan((z1 - z2) / (y2 - y1))

        ' For a horizontal segment Tet = 0, so the corners sit t/2 above and below each end,
        ' giving a t-high rectangle.
        ReDim Point(3)
        Point(0).X = y1 - t / 2 * Math.Sin(Tet)
        Point(0).Y = z1 - t / 2 * Math.Cos(Tet)
        Point(1).X = y2 - t / 2 * Math.Sin(Tet)
        Point(1).Y = z2 - t / 2 * Math.Cos(Tet)
        Point(2).X = y2 + t / 2 * Math.Sin(Tet)
        Point(2).Y = z2 + t / 2 * Math.Cos(Tet)
        Point(3).X = y1 + t / 2 * Math.Sin(Tet)
        Point(3).Y = z1 + t / 2 * Math.Cos(Tet)
        ' The corners go one side then back along the other, so the figure closes without crossing
        ' itself.
        path.AddLines(Point)
        path.CloseFigure()

    End Sub
End Class
