Imports System.Drawing.Drawing2D
Imports Globals

''' <summary>
''' Base of every drawer: the target bitmap and graphics, the scale SCF and origin of a section,
''' the fonts, offsets and table layout, the outline paths and rectangles of the sections, and the
''' dimension, centre-of-gravity, text and weld-symbol helpers. Section coordinates are y across
''' from the centre line and z down from the top edge; PrepareDrawProfile puts (0, 0) at the top
''' centre of the section.
''' </summary>
Public MustInherit Class cDrawUtility

    Public bmpA As Bitmap
    Public gr As Graphics
    Public FontSz As Integer
    Public SCF As Single = 1
    Public OrigoX, OrigoY As Single
    Public lx, ly, ScX, ScY As Single

    Public Font, FontB, FontU, FontBU As Font
    Public FontHeight As Single
    Public Col As New List(Of Single)
    Public Row As Single
    Public RowHeight As Single
    Public stringSize As SizeF

    ''' <summary>
    ''' Fixed drawing offsets in pixels, growing with the font size; they are not scaled by SCF.
    ''' </summary>
    Public Ext05, Ext10, Ext15, Ext20, Ext30, Ext40 As Single
    Public Gap02, Gap03, Gap04, Gap05, Gap08, Gap10, Gap12, Gap13, Gap15, Gap20, Gap30 As Single

    Public path As New GraphicsPath
    Public path2 As New GraphicsPath
    Public Rect() As RectangleF
    Public Rect1, Rect2, Rect3, Rect4 As RectangleF
    Public Point() As PointF

    ''' <summary>
    ''' The profile of the last PrepareDrawProfile, named by DrawProfId.
    ''' </summary>
    Private profA As GlobalProfile.sProf

    ''' <summary>
    ''' Without a target: a 400 by 400 bitmap of its own, font size 10.
    ''' </summary>
    Public Sub New()
        Me.New(New Bitmap(400, 400), 10, Nothing)
    End Sub

    Public Sub New(bmA As Bitmap, FontSz As Integer, g As Graphics)
        bmpA = bmA
        Me.FontSz = FontSz
        If g Is Nothing Then g = Graphics.FromImage(bmA)
        gr = g
        PrepareDrawBasic()
    End Sub

    ''' <summary>
    ''' Fonts, row height and offsets from the font size; an empty Col, Row 0 and fresh paths.
    ''' </summary>
    Public Sub PrepareDrawBasic()
        Dim k As Single = FontSz / 10.0F
        Font = New Font("Arial", FontSz)
        FontB = New Font("Arial", FontSz, FontStyle.Bold)
        FontU = New Font("Arial", FontSz, FontStyle.Underline)
        FontBU = New Font("Arial", FontSz, FontStyle.Bold Or FontStyle.Underline)
        FontHeight = Font.GetHeight(gr)
        RowHeight = 1.1F * FontHeight
        Row = 0
        Col = New List(Of Single)
        path = New GraphicsPath
        path2 = New GraphicsPath
        Ext05 = 5 * k : Ext10 = 10 * k : Ext15 = 15 * k : Ext20 = 20 * k : Ext30 = 30 * k : Ext40 = 40 * k
        Gap02 = 2 * k : Gap03 = 3 * k : Gap04 = 4 * k : Gap05 = 5 * k : Gap08 = 8 * k : Gap10 = 10 * k
        Gap12 = 12 * k : Gap13 = 13 * k : Gap15 = 15 * k : Gap20 = 20 * k : Gap30 = 30 * k
        gr.SmoothingMode = SmoothingMode.AntiAlias
        gr.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias
    End Sub

    ''' <summary>
    ''' Width and height of a section's drawing box, and its left edge in section coordinates.
    ''' </summary>
    Private Sub ProfileBox(prof As GlobalProfile.sProf, ByRef W As Single, ByRef H As Single, ByRef y0 As Single)
        Select Case prof.Id
            Case 150 To 153, 303, 310, 612
                W = prof.d : H = prof.d
            Case 161 To 164
                W = prof.b : H = prof.h
            Case 411
                ' plate plb by plt over an I of flanges b1 and b2, h high
                W = Math.Max(prof.plb, Math.Max(prof.b1, prof.b2)) : H = prof.plt + prof.h
            Case 401 To 410
                ' plate plb by plt over a stiffener sth high, stb wide
                W = Math.Max(prof.plb, 2 * prof.stb) : H = prof.plt + prof.sth
            Case 501, 502
                ' The drawer centres the section on the middle of ymin..ymax, z up from zmin to
                ' zmax; it also marks the model origin and the shear centre, which may lie outside.
                Dim y1 As Single = Math.Min(prof.ymin, 0), y2 As Single = Math.Max(prof.ymax, 0)
                Dim z1 As Single = Math.Min(prof.zmin, 0)
                If prof.Id = 502 Then
                    y1 = Math.Min(y1, prof.eys) : y2 = Math.Max(y2, prof.eys) : z1 = Math.Min(z1, prof.ezs)
                End If
                W = y2 - y1 : H = prof.zmax - z1
                y0 = y1 - (prof.ymax + prof.ymin) / 2
                Return
            Case Else
                W = Math.Max(prof.b, Math.Max(prof.b1, prof.b2)) : H = prof.h
        End Select
        y0 = -W / 2
    End Sub

    ''' <summary>
    ''' Chooses SCF so the section fits its area with room for the dimensions, and moves the
    ''' origin to the top centre of the section. Mode 0 uses the whole bitmap; modes 1 and 3 the
    ''' right half, leaving the left half to the side view. OrigoX and OrigoY are in the units of the
    ''' untransformed graphics, so ResetTransform and a translation to them return here.
    ''' </summary>
    Public Sub PrepareDrawProfile(prof As GlobalProfile.sProf, mode As Integer)
        profA = prof
        Dim W, H, y0 As Single
        ProfileBox(prof, W, H, y0)
        If W <= 0 Then W = 1
        If H <= 0 Then H = 1
        Dim ax As Single = 0
        Dim aw As Single = bmpA.Width
        If mode = 1 Or mode = 3 Then
            ax = bmpA.Width / 2
            aw = bmpA.Width / 2
        End If
        ' room on every side for the dimension texts and, above, the profile name
        Dim mg As Single = Ext40 + FontHeight + Gap05
        SCF = Math.Max(0.01F, Math.Min((aw - 2 * mg) / W, (bmpA.Height - 2 * mg) / H))
        Dim localX As Single = ax + aw / 2 - SCF * (y0 + W / 2)
        Dim localY As Single = (bmpA.Height - SCF * H) / 2
        Dim m As Matrix = gr.Transform
        OrigoX = m.OffsetX + localX
        OrigoY = m.OffsetY + localY
        gr.TranslateTransform(localX, localY)
    End Sub

    ''' <summary>
    ''' Adds a root fillet of radius r (section units) centred at (cx, cy) to path, from the angle
    ''' start through sweep (degrees, clockwise on the screen).
    ''' </summary>
    Private Sub AddFillet(p As GraphicsPath, cx As Single, cy As Single, r As Single, start As Single, sweep As Single)
        If r > 0 Then
            p.AddArc(SCF * (cx - r), SCF * (cy - r), SCF * 2 * r, SCF * 2 * r, start, sweep)
        Else
            p.AddLine(SCF * cx, SCF * cy, SCF * cx, SCF * cy)
        End If
    End Sub

    Private Sub AddPoints(p As GraphicsPath, ParamArray xy() As Single)
        Dim pts(xy.Length \ 2 - 1) As PointF
        For i As Integer = 0 To pts.Length - 1
            pts(i) = New PointF(SCF * xy(2 * i), SCF * xy(2 * i + 1))
        Next
        p.AddLines(pts)
    End Sub

    ''' <summary>
    ''' Rolled I or H section: flanges b1 by tf1 (tf2 below), web tw, root radius r1.
    ''' </summary>
    Public Sub PrepareDrawHrolled(prof As GlobalProfile.sProf)
        Dim b As Single = prof.b1, h As Single = prof.h, tw As Single = prof.tw, r As Single = prof.r1
        Dim tf1 As Single = prof.tf1, tf2 As Single = If(prof.tf2 > 0, prof.tf2, prof.tf1)
        path = New GraphicsPath
        AddPoints(path, -b / 2, 0, b / 2, 0, b / 2, tf1)
        AddFillet(path, tw / 2 + r, tf1 + r, r, 270, -90)
        AddFillet(path, tw / 2 + r, h - tf2 - r, r, 180, -90)
        AddPoints(path, b / 2, h - tf2, b / 2, h, -b / 2, h, -b / 2, h - tf2)
        AddFillet(path, -tw / 2 - r, h - tf2 - r, r, 90, -90)
        AddFillet(path, -tw / 2 - r, tf1 + r, r, 0, -90)
        AddPoints(path, -b / 2, tf1)
        path.CloseFigure()
    End Sub

    ''' <summary>
    ''' IPN: as the rolled I, but with flanges sloping 14 % from the tip to the web.
    ''' </summary>
    Public Sub PrepareDrawIPNrolled(prof As GlobalProfile.sProf)
        Dim b As Single = prof.b1, h As Single = prof.h, tw As Single = prof.tw, r As Single = prof.r1
        Dim dt As Single = 0.14F * (b - tw) / 4
        Dim tt As Single = prof.tf1 - dt, tr As Single = prof.tf1 + dt
        path = New GraphicsPath
        AddPoints(path, -b / 2, 0, b / 2, 0, b / 2, tt, tw / 2 + r, tr)
        AddFillet(path, tw / 2 + r, tr + r, r, 270, -90)
        AddFillet(path, tw / 2 + r, h - tr - r, r, 180, -90)
        AddPoints(path, b / 2, h - tt, b / 2, h, -b / 2, h, -b / 2, h - tt, -tw / 2 - r, h - tr)
        AddFillet(path, -tw / 2 - r, h - tr - r, r, 90, -90)
        AddFillet(path, -tw / 2 - r, tr + r, r, 0, -90)
        AddPoints(path, -b / 2, tt)
        path.CloseFigure()
    End Sub

    ''' <summary>
    ''' Channel with its web at the left edge y = -b1/2; slope is the flange slope (0 for UPE).
    ''' </summary>
    Private Sub PrepareDrawChannel(prof As GlobalProfile.sProf, slope As Single)
        Dim b As Single = prof.b1, h As Single = prof.h, tw As Single = prof.tw, r As Single = prof.r1
        Dim dt As Single = slope * (b - tw) / 4
        Dim tt As Single = prof.tf1 - dt, tr As Single = prof.tf1 + dt
        Dim xw As Single = -b / 2 + tw
        path = New GraphicsPath
        AddPoints(path, -b / 2, 0, b / 2, 0, b / 2, tt, xw + r, tr)
        AddFillet(path, xw + r, tr + r, r, 270, -90)
        AddFillet(path, xw + r, h - tr - r, r, 180, -90)
        AddPoints(path, b / 2, h - tt, b / 2, h, -b / 2, h)
        path.CloseFigure()
    End Sub

    Public Sub PrepareDrawUPErolled(prof As GlobalProfile.sProf)
        PrepareDrawChannel(prof, 0)
    End Sub

    Public Sub PrepareDrawUPNrolled(prof As GlobalProfile.sProf)
        PrepareDrawChannel(prof, 0.08F)
    End Sub

    ''' <summary>
    ''' Adds a rectangle with rounded corners of radius r, from (x, z), w by h.
    ''' </summary>
    Private Sub AddRoundRect(p As GraphicsPath, x As Single, z As Single, w As Single, h As Single, r As Single)
        r = Math.Max(0, Math.Min(r, Math.Min(w, h) / 2))
        AddFillet(p, x + w - r, z + r, r, 270, 90)
        AddFillet(p, x + w - r, z + h - r, r, 0, 90)
        AddFillet(p, x + r, z + h - r, r, 90, 90)
        AddFillet(p, x + r, z + r, r, 180, 90)
        p.CloseFigure()
    End Sub

    ''' <summary>
    ''' Rectangular hollow section: the outer contour (radius r2) in path, the inner (r1) in path2.
    ''' </summary>
    Public Sub PrepareDrawRHS(prof As GlobalProfile.sProf)
        Dim b As Single = prof.b1, h As Single = prof.h, t As Single = prof.tw
        path = New GraphicsPath
        path2 = New GraphicsPath
        AddRoundRect(path, -b / 2, 0, b, h, prof.r2)
        AddRoundRect(path2, -b / 2 + t, t, b - 2 * t, h - 2 * t, prof.r1)
    End Sub

    ''' <summary>
    ''' Angle (161-164: legs h and b, thickness tw) or the stiffener of a plate (401-404: web sth by
    ''' sttw, flange stb by sttf): the web centred on y = 0 from the top, the flange along the bottom
    ''' from the web's back y = -tw/2 out to b, root radius r1.
    ''' </summary>
    Public Sub PrepareDrawLrolled(prof As GlobalProfile.sProf)
        Dim h As Single = prof.h, b As Single = prof.b, tw As Single = prof.tw, tf As Single = prof.tw, r As Single = prof.r1
        If prof.Id >= 401 AndAlso prof.Id <= 404 Then
            h = prof.sth : b = prof.stb : tw = prof.sttw : tf = prof.sttf : r = 0
        End If
        path = New GraphicsPath
        AddPoints(path, -tw / 2, 0, tw / 2, 0)
        AddFillet(path, tw / 2 + r, h - tf - r, r, 180, -90)
        AddPoints(path, b - tw / 2, h - tf, b - tw / 2, h, -tw / 2, h)
        path.CloseFigure()
    End Sub

    ''' <summary>
    ''' Bulb flat of Prof (405 under a plate: web sth by sttw): a flat bar with a bulb of width stb
    ''' on its right side at the bottom.
    ''' </summary>
    Public Sub PrepareDrawBF()
        Dim p As GlobalProfile.sProf = GlobalProfile.Prof
        Dim h As Single = If(p.sth > 0, p.sth, p.h)
        Dim tw As Single = If(p.sttw > 0, p.sttw, p.tw)
        Dim bb As Single = If(p.stb > 0, p.stb, p.b)
        Dim hb As Single = Math.Min(h / 2, 1.5F * Math.Max(bb - tw, tw))
        path = New GraphicsPath
        AddPoints(path, -tw / 2, 0, tw / 2, 0, tw / 2, h - hb, bb - tw / 2, h - hb / 3, bb - tw / 2, h, -tw / 2, h)
        path.CloseFigure()
    End Sub

    Private Sub AddRect(ByRef n As Integer, y As Single, z As Single, b As Single, h As Single)
        ReDim Preserve Rect(n)
        Rect(n) = New RectangleF(SCF * y, SCF * z, SCF * b, SCF * h)
        n += 1
    End Sub

    ''' <summary>
    ''' Plate-built sections as rectangles in Rect: welded I and T sections with flanges b1/tf1 and
    ''' b2/tf2 and web tw, end plates, side plates, bracing sections and plates.
    ''' </summary>
    Public Sub PrepareDrawRect(prof As GlobalProfile.sProf)
        Dim n As Integer = 0
        Rect = New RectangleF() {}
        Dim b1 As Single = If(prof.b1 > 0, prof.b1, prof.b)
        Dim b2 As Single = If(prof.b2 > 0, prof.b2, b1)
        Dim tf2 As Single = If(prof.tf2 > 0, prof.tf2, prof.tf1)
        Dim hw As Single = prof.h - prof.tf1 - tf2
        Select Case prof.Id
            Case 302, 601 To 611
                AddRect(n, -prof.b / 2, 0, prof.b, prof.h)
            Case 210
                AddRect(n, -b1 / 2, 0, b1, prof.tf1)
                AddRect(n, -b1 / 2, prof.tf1, prof.tw, hw)
                AddRect(n, -b1 / 2, prof.h - tf2, b2, tf2)
            Case 220, 221
                AddRect(n, -b1 / 2, 0, b1, prof.tf1)
                AddRect(n, -(b1 / 2 - prof.a), prof.tf1, prof.tw, hw)
                AddRect(n, b1 / 2 - prof.a - prof.tw, prof.tf1, prof.tw, hw)
                AddRect(n, -b2 / 2, prof.h - tf2, b2, tf2)
            Case 410
                ' a welded T under the plate: web sth by sttw, flange stb by sttf at its foot,
                ' reaching sta out past the web's left face
                AddRect(n, -prof.sttw / 2, 0, prof.sttw, prof.sth - prof.sttf)
                AddRect(n, -prof.sttw / 2 - prof.sta, prof.sth - prof.sttf, prof.stb, prof.sttf)
            Case Else
                AddRect(n, -b1 / 2, 0, b1, prof.tf1)
                AddRect(n, -prof.tw / 2, prof.tf1, prof.tw, hw)
                AddRect(n, -b2 / 2, prof.h - tf2, b2, tf2)
        End Select
    End Sub

    ''' <summary>
    ''' A thin black pen with arrow heads at both ends, for dimension lines.
    ''' </summary>
    Private Function DimPen(Optional startArrow As Boolean = True) As Pen
        Dim p As New Pen(Color.Black, 1)
        Dim cap As New AdjustableArrowCap(3, 4)
        p.CustomEndCap = cap
        If startArrow Then p.CustomStartCap = cap
        Return p
    End Function

    ''' <summary>
    ''' A dimension from (x, y) of length len (pixels; negative runs the other way) with text.
    ''' "H": horizontal to the right, text above the middle; "V": down, text beside the middle
    ''' (left of the line left of the centre line, else right); "VR": down, text right. "HR"/"HL":
    ''' a short horizontal measure with arrows from outside, text right/left; "VD"/"VU": a short
    ''' vertical measure with arrows from outside, text below/above. "R1", "R2", "R4": a radius
    ''' leader from (x, y) into quadrant 1, 2 or 4 (up-right, up-left, down-right). A number as text
    ''' is written with at most one decimal.
    ''' </summary>
    Public Sub DrawDim(x As Single, y As Single, len As Single, pos As String, value As Object)
        Dim text As String = If(TypeOf value Is String, CStr(value), Format(value, "0.#"))
        Dim ts As SizeF = gr.MeasureString(text, Font)
        Dim thin As New Pen(Color.Black, 1)
        Select Case pos
            Case "H"
                gr.DrawLine(DimPen(), x, y, x + len, y)
                gr.DrawLine(thin, x, y - Gap05, x, y + Gap05)
                gr.DrawLine(thin, x + len, y - Gap05, x + len, y + Gap05)
                gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, x + len / 2 - ts.Width / 2, y - ts.Height)
            Case "V", "VR"
                gr.DrawLine(DimPen(), x, y, x, y + len)
                gr.DrawLine(thin, x - Gap05, y, x + Gap05, y)
                gr.DrawLine(thin, x - Gap05, y + len, x + Gap05, y + len)
                If pos = "V" And x < 0 Then
                    gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, x - Gap02 - ts.Width, y + len / 2 - ts.Height / 2)
                Else
                    gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, x + Gap02, y + len / 2 - ts.Height / 2)
                End If
            Case "HR", "HL"
                gr.DrawLine(thin, x, y, x + len, y)
                gr.DrawLine(DimPen(False), x - Ext10, y, x, y)
                gr.DrawLine(DimPen(False), x + len + Ext10, y, x + len, y)
                If pos = "HR" Then
                    gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, x + len + Ext10 + Gap02, y - ts.Height / 2)
                Else
                    gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, x - Ext10 - Gap02 - ts.Width, y - ts.Height / 2)
                End If
            Case "VD", "VU"
                gr.DrawLine(thin, x, y, x, y + len)
                gr.DrawLine(DimPen(False), x, y - Ext10, x, y)
                gr.DrawLine(DimPen(False), x, y + len + Ext10, x, y + len)
                If pos = "VD" Then
                    gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, x - ts.Width / 2, y + len + Ext10)
                Else
                    gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, x - ts.Width / 2, y - Ext10 - ts.Height)
                End If
            Case "R1", "R2", "R4"
                Dim sx As Single = If(pos = "R2", -1, 1)
                Dim sy As Single = If(pos = "R4", 1, -1)
                Dim ex As Single = x + sx * Ext20
                Dim ey As Single = y + sy * Ext20
                gr.DrawLine(DimPen(False), ex, ey, x, y)
                gr.DrawLine(thin, ex, ey, ex + sx * Ext10, ey)
                If sx > 0 Then
                    gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, ex + Ext10, ey - ts.Height / 2)
                Else
                    gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, ex - Ext10 - ts.Width, ey - ts.Height / 2)
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The centre-of-gravity mark: a circle with two black quadrants.
    ''' </summary>
    Public Sub DrawCOG(x As Single, y As Single)
        Dim r As Single = Gap05
        gr.FillEllipse(Brushes.White, x - r, y - r, 2 * r, 2 * r)
        gr.FillPie(GlobalWritePrint.Blackbrush, x - r, y - r, 2 * r, 2 * r, 0, 90)
        gr.FillPie(GlobalWritePrint.Blackbrush, x - r, y - r, 2 * r, 2 * r, 180, 90)
        gr.DrawEllipse(Pens.Black, x - r, y - r, 2 * r, 2 * r)
    End Sub

    ''' <summary>
    ''' The centre of gravity at (x, SCF ez) with its height ez from the top.
    ''' </summary>
    Public Sub DrawCOGEZ(x As Single, ez As Single)
        DrawCOG(x, SCF * ez)
        DrawDim(x + Ext10, 0, SCF * ez, "VR", "ez")
    End Sub

    ''' <summary>
    ''' A label beside the point (x, y): "UR" up-right, "DR" down-right, "UL", "DL" to the left.
    ''' </summary>
    Public Sub DrawText(text As String, x As Single, y As Single, pos As String)
        Dim ts As SizeF = gr.MeasureString(text, Font)
        Dim tx As Single = If(pos.EndsWith("L"), x - Gap02 - ts.Width, x + Gap02)
        Dim ty As Single = If(pos.StartsWith("U"), y - ts.Height, y)
        gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, tx, ty)
    End Sub

    ''' <summary>
    ''' Text in a box: "R" with its top-left corner at (x, y), "YR" right of (x, y) and centred on
    ''' y. Style "W" lays a white box under the text, "B" a white box with a border.
    ''' </summary>
    Public Sub DrawTextBox(text As String, x As Single, y As Single, pos As String, style As String)
        Dim ts As SizeF = gr.MeasureString(text, Font)
        If pos = "YR" Then y -= ts.Height / 2
        Dim r As New RectangleF(x, y, ts.Width, ts.Height)
        gr.FillRectangle(Brushes.White, r)
        If style = "B" Then gr.DrawRectangle(Pens.Black, r.X, r.Y, r.Width, r.Height)
        gr.DrawString(text, Font, GlobalWritePrint.Blackbrush, x, y)
    End Sub

    ''' <summary>
    ''' A numbered point: a dot at (x, y), a leader Ext20 towards dir ("UR", "UL", "DR", "DL") and
    ''' the number n in a circle at its end.
    ''' </summary>
    Public Sub DrawLeaderPoint(n As Integer, f As Font, x As Single, y As Single, dir As String)
        Dim sx As Single = If(dir IsNot Nothing AndAlso dir.EndsWith("L"), -1, 1)
        Dim sy As Single = If(dir IsNot Nothing AndAlso dir.StartsWith("D"), 1, -1)
        Dim ts As SizeF = gr.MeasureString(CStr(n), f)
        Dim r As Single = Math.Max(ts.Width, ts.Height) / 2 + Gap02
        Dim cx As Single = x + sx * (Ext20 + r)
        Dim cy As Single = y + sy * (Ext20 + r)
        gr.FillEllipse(GlobalWritePrint.Redbrush, x - Gap03, y - Gap03, 2 * Gap03, 2 * Gap03)
        gr.DrawLine(Pens.Black, x, y, x + sx * Ext20, y + sy * Ext20)
        gr.FillEllipse(Brushes.White, cx - r, cy - r, 2 * r, 2 * r)
        gr.DrawEllipse(Pens.Black, cx - r, cy - r, 2 * r, 2 * r)
        gr.DrawString(CStr(n), f, GlobalWritePrint.Blackbrush, cx - ts.Width / 2, cy - ts.Height / 2)
    End Sub

    ''' <summary>
    ''' The name of the profile of PrepareDrawProfile, centred above the section at the origin.
    ''' </summary>
    Public Sub DrawProfId()
        Dim text As String = profA.Name
        If text Is Nothing Then Return
        Dim ts As SizeF = gr.MeasureString(text, FontB)
        gr.DrawString(text, FontB, GlobalWritePrint.Blackbrush, -ts.Width / 2, -Ext40 - ts.Height)
    End Sub

    ''' <summary>
    ''' The effective-section view: the section outline dashed in red, or the rectangles of a
    ''' plate-built section that has no outline path.
    ''' </summary>
    Public Sub DrawProfEff()
        Dim p As New Pen(Color.Red, 2)
        p.DashStyle = DashStyle.Dash
        If path.PointCount > 0 Then
            gr.DrawPath(p, path)
            If path2.PointCount > 0 Then gr.DrawPath(p, path2)
        ElseIf Rect IsNot Nothing AndAlso Rect.Length > 0 Then
            gr.DrawRectangles(p, Rect)
        End If
    End Sub

    ''' <summary>
    ''' Draws a weld symbol as a baseline 5 sz long through (X, Y), with a leader at one end and a
    ''' tail fork at the other, chosen by pos. The type glyph sits at X, and its size text is
    ''' measured so it ends at X. "UR" sends the leader down-left from the left end and puts the
    ''' fork on the right; "UL" mirrors this. "DL" is the "UL" figure mirrored about the baseline,
    ''' for a weld below its leader; "URL" is "UR" with a second leader, up-left from the left end.
    ''' A double weld (Fillet, HV) draws its glyph on both sides of the baseline; VHV draws the
    ''' fillet on the glyph's side and the partial penetration on the other.
    ''' </summary>
    Sub DrawWeldSymbol(weld As GlobalWeld.sWeld, X As Single, Y As Single, pos As String)
        Dim sz As Single = Gap10
        ' 1: the single glyph above the baseline, -1: below it
        Dim sy As Single = If(pos = "DL", -1, 1)

        gr.DrawLine(BlackPen0, X - 3 * sz, Y, X + 2 * sz, Y)  'base line
        Select Case pos
            Case "UR", "URL"
                gr.DrawLine(BlackPen0, X - 3 * sz, Y, X - 5 * sz, Y + 2 * sz)
                gr.DrawLine(BlackPen0, X + 2 * sz, Y, X + 3 * sz, Y - sz)
                gr.DrawLine(BlackPen0, X + 2 * sz, Y, X + 3 * sz, Y + sz)
            Case "UL", "DL"
                gr.DrawLine(BlackPen0, X + 2 * sz, Y, X + 4 * sz, Y + sy * 2 * sz)
                gr.DrawLine(BlackPen0, X - 3 * sz, Y, X - 4 * sz, Y - sz)
                gr.DrawLine(BlackPen0, X - 3 * sz, Y, X - 4 * sz, Y + sz)
        End Select
        If pos = "URL" Then gr.DrawLine(BlackPen0, X - 3 * sz, Y, X - 5 * sz, Y - 2 * sz)

        Select Case weld.type
            Case GlobalSetupSteelWeld.sWtype.Fillet
                DrawWeldGlyph(weld, True, X, Y, 1)
                DrawWeldGlyph(weld, True, X, Y, -1)
            Case GlobalSetupSteelWeld.sWtype.V
                DrawWeldGlyph(weld, True, X, Y, sy)
            Case GlobalSetupSteelWeld.sWtype.HV
                DrawWeldGlyph(weld, False, X, Y, 1)
                DrawWeldGlyph(weld, False, X, Y, -1)
            Case GlobalSetupSteelWeld.sWtype.PP
                DrawWeldGlyph(weld, False, X, Y, sy)
            Case GlobalSetupSteelWeld.sWtype.VHV
                DrawWeldGlyph(weld, True, X, Y, sy)
                DrawWeldGlyph(weld, False, X, Y, -sy)
        End Select
    End Sub

    ''' <summary>
    ''' One side (sy = 1 above the baseline, -1 below) of a weld glyph at X: a fillet triangle
    ''' with "a", or a partial penetration bevel with "s" and, when z is not zero, a triangle with
    ''' "z" Gap13 further out. Each text ends at X, level with its glyph.
    ''' </summary>
    Private Sub DrawWeldGlyph(weld As GlobalWeld.sWeld, fillet As Boolean, X As Single, Y As Single, sy As Single)
        Dim sz As Single = Gap10
        gr.DrawLine(BlackPen0, X, Y, X, Y - sy * sz)
        If fillet Then
            gr.DrawLine(BlackPen0, X + sz, Y, X, Y - sy * sz)
            DrawGlyphText("a" + Format(weld.aFW, "0.#"), X, Y, sy, Ext10)
        Else
            gr.DrawLine(BlackPen0, X, Y - sy * 0.4F * sz, X + 0.6F * sz, Y - sy * sz)
            DrawGlyphText("s" + Format(weld.s, "0.#"), X, Y, sy, Ext10)
            If Not weld.z = 0 Then
                Dim y1 As Single = Y - sy * Gap13
                gr.DrawLine(BlackPen0, X, y1, X, y1 - sy * sz)
                gr.DrawLine(BlackPen0, X, y1 - sy * sz, X + sz, y1)
                gr.DrawLine(BlackPen0, X, y1, X + sz, y1)
                DrawGlyphText("z" + Format(weld.z, "0.#"), X, Y, sy, Gap13 + Gap10)
            End If
        End If
    End Sub

    ''' <summary>
    ''' A glyph's text, ending at X: above the baseline its top is off + Gap03 above Y, below it its top
    ''' is off - Gap10 below Y, so the two texts of a double weld do not meet.
    ''' </summary>
    Private Sub DrawGlyphText(text As String, X As Single, Y As Single, sy As Single, off As Single)
        Dim w As Single = TextRenderer.MeasureText(text, Font).Width
        gr.DrawString(text, Font, Blackbrush, X - w, If(sy > 0, Y - off - Gap03, Y + off - Gap10))
    End Sub

End Class
