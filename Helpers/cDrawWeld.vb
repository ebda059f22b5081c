Imports System.Drawing
Imports System.Windows.Forms
Imports Globals

Public Class cDrawWeld
    Inherits cDrawUtility
    ''' <summary>
    ''' These hold sizes in pixels: each is the millimetre value from the weld record times SCF.
    ''' DrawWeldDetail sets them, and DrawFilletLeft, DrawFilletRight, DrawPPLeft and DrawPPRight
    ''' read them, so those four draw at the right size only after DrawWeldDetail has run.
    ''' </summary>
    Public a, aa, app, h, t, s, z As Single
    ''' <summary>
    ''' DrawWeldDetail sets these from the bitmap and the Ext40 margin. For example, a 600 px high
    ''' bitmap gives PLT = 120.
    ''' </summary>
    Public PLT, PLL, PLH As Single
    ''' <summary>
    ''' One tenth of the bitmap width, the grid every weld view is laid out on. DrawWeldFatigue,
    ''' DrawWeldFatigue1, DrawFilletCapacity and DrawPPCapacity overwrite it, so a view drawn after
    ''' them must set it again.
    ''' </summary>
    Public dx As Single
    ''' <summary>
    ''' One tenth of the bitmap height, the vertical step of the same grid. It is shared and
    ''' overwritten in the same way as dx.
    ''' </summary>
    Public dy As Single
    Public dw As Single

    Public angle As Single
    Public alfa, alfaw, alfa1 As Single
    Public weld As GlobalWeld.sWeld

    Sub New()
    End Sub

    ''' <summary>
    ''' Hands the bitmap, font size and graphics to cDrawUtility; every drawing method here works
    ''' through its bmpA and gr.
    ''' </summary>
    Sub New(bmA As Bitmap, FontSz As Integer, g As Graphics)
        MyBase.New(bmA, FontSz, g)
    End Sub

    ''' <summary>
    ''' Draws the plates for weld A, B or number 3, prints the groove angle and the weld area, then
    ''' draws the weld itself through DrawWeldLeftRight.
    ''' </summary>
    Sub DrawWeldDetail(weld As GlobalWeld.sWeld, gap As Single)
        'Draws weld details - fillets and prepared details  
        Dim textnow As String

        PrepareDrawBasic()
        PLL = bmpA.Width - 4 * Ext40
        PLH = bmpA.Height - 2 * Ext40
        PLT = 0.2 * bmpA.Height
        dx = bmpA.Width / 10
        dy = bmpA.Height / 10
        ' SCF is chosen so the plate thickness t always spans 2*dx. With an 800 px wide bitmap, dx
        ' = 80; t = 20 mm then gives SCF = 8 px/mm, and a 5 mm throat becomes a = 40 px.
        SCF = 2 * dx / weld.t

        a = SCF * weld.aFW
        aa = SCF * weld.aa
        h = SCF * weld.h
        t = SCF * weld.t
        s = SCF * weld.s
        z = SCF * weld.z
        ' The gap is scaled here into pixels, the same unit DrawPlate and the fillet routines use
        ' when they lift the weld by it.
        gap = SCF * gap

        alfa = weld.beta
        alfa1 = weld.alfa1

        ' Only fillet and V welds show the gap under the standing plate. Other types draw the
        ' plates closed, yet DrawWeldLeftRight still receives the scaled gap.
        If weld.number = 1 Then
            gr.DrawString("Weld A", Font_A14bu, Blackbrush, Gap10, Gap10)
            If weld.type = GlobalSetupSteelWeld.sWtype.Fillet Or weld.type = GlobalSetupSteelWeld.sWtype.V Then
                DrawPlate(weld, gap)
            Else
                DrawPlate(weld, 0)
            End If
        ElseIf weld.number = 2 Then
            gr.DrawString("Weld B", Font_A14bu, Blackbrush, Gap10, Gap10)
            If weld.type = GlobalSetupSteelWeld.sWtype.Fillet Or weld.type = GlobalSetupSteelWeld.sWtype.V Then
                DrawPlate(weld, gap)
            Else
                DrawPlate(weld, 0)
            End If

        ElseIf weld.number = 3 Then
            DrawPlate(weld, 0)
        End If

        ' Moves the origin below the plates for the two text lines and moves it back afterwards.
        ' DrawWeldLeftRight places its parts from the untranslated origin.
        gr.TranslateTransform(2 * dx, 9.1 * dy)
        If weld.number = 1 Then
            ' For A and B, the groove angle is printed only for types at or after HV in the enum
            ' order. Weld number 3 prints it for every type.
            If weld.type >= GlobalSetupSteelWeld.sWtype.HV Then
                textnow = "Groove angle = " + Format(weld.grooveangle, "#0") + " deg"
                gr.DrawString(textnow, Font, Blackbrush, 0, 0)
            End If
        ElseIf weld.number = 2 Then
            If weld.type >= GlobalSetupSteelWeld.sWtype.HV Then
                textnow = "Groove angle = " + Format(weld.grooveangle, "#0") + " deg"
                gr.DrawString(textnow, Font, Blackbrush, 0, 0)
            End If
        ElseIf weld.number = 3 Then
            textnow = "Groove angle = " + Format(weld.grooveangle, "#0") + " deg"
            gr.DrawString(textnow, Font, Blackbrush, 0, 0)
        End If
        textnow = "Weldarea = " + Format(weld.Ax, "#0") + " mm2/mm"
        gr.DrawString(textnow, Font, Blackbrush, 0, Gap12)
        gr.TranslateTransform(-2 * dx, -9.1 * dy)

        ' Its translations pile up and are never undone, so it stays the last drawing step of this
        ' method.
        DrawWeldLeftRight(weld, gap)
    End Sub

    Sub DrawWeldFatigue(ByRef weld As GlobalWeld.sWeld)
        Dim textnow As String

        PrepareDrawBasic()
        textnow = " DNV-RP-C203, ch 2.8, "
        dx = Gap10
        dy = Gap10
        DrawTextBox(textnow, dx, dy, "R", "B")

        ' The chart origin is the lower-left corner inside an Ext30 margin. Chart y grows upward,
        ' so every plotted y is negated.
        OrigoX = Ext30
        OrigoY = bmpA.Height - Ext30

        ' With Append, this shift is applied after any transform already set on gr.
        gr.TranslateTransform(OrigoX, OrigoY, Drawing2D.MatrixOrder.Append)
        lx = bmpA.Width - 2 * Ext30
        ly = bmpA.Height - 2 * Ext30

        DrawWeldFatigueAxis()
        DrawWeldFatigue1(weld)

    End Sub

    Sub DrawWeldFatigue1(ByRef weld As GlobalWeld.sWeld)

        ' ScX spreads a ratio of 1.0 across lx and ScY spreads 1.2 across ly. This matches
        ' DrawWeldFatigueAxis, which labels each ly/6 step as 0.2.
        ScX = lx / 1.0
        ScY = ly / 1.2
        Dim tx, ty As Single
        Dim textnow As String
        Dim brush1 As SolidBrush
        Dim r, r1, r2 As Single
        Dim i, tCurve As Integer

        ' The 50 mm curve is drawn in full. The other curves draw only segments that start at x <
        ' 1, so they stop at the chart's right edge.
        For i = 0 To WeldFatList(50).Count - 2
            gr.DrawLine(GreenPen2, ScX * WeldFatList(50)(i).x, -ScY * WeldFatList(50)(i).y, ScX * WeldFatList(50)(i + 1).x, -ScY * WeldFatList(50)(i + 1).y)
        Next
        For i = 0 To WeldFatList(25).Count - 2
            If WeldFatList(25)(i).x < 1 Then
                gr.DrawLine(YellowPen2, ScX * WeldFatList(25)(i).x, -ScY * WeldFatList(25)(i).y, ScX * WeldFatList(25)(i + 1).x, -ScY * WeldFatList(25)(i + 1).y)
            End If
        Next
        For i = 0 To WeldFatList(12).Count - 2
            If WeldFatList(12)(i).x < 1 Then
                gr.DrawLine(RedPen2, ScX * WeldFatList(12)(i).x, -ScY * WeldFatList(12)(i).y, ScX * WeldFatList(12)(i + 1).x, -ScY * WeldFatList(12)(i + 1).y)
            End If
        Next
        For i = 0 To WeldFatList(6).Count - 2
            If WeldFatList(6)(i).x < 1 Then
                gr.DrawLine(BluePen2, ScX * WeldFatList(6)(i).x, -ScY * WeldFatList(6)(i).y, ScX * WeldFatList(6)(i + 1).x, -ScY * WeldFatList(6)(i + 1).y)
            End If
        Next

        ' The weld's own curve is picked by its thickness rounded by CInt; for example, 12.4 mm
        ' uses curve 12. It is drawn in black over the reference curves.
        tCurve = CInt(weld.t)
        For i = 0 To WeldFatList(tCurve).Count - 2
            If WeldFatList(tCurve)(i).x < 1 Then
                gr.DrawLine(BlackPen1, ScX * WeldFatList(tCurve)(i).x, -ScY * WeldFatList(tCurve)(i).y, ScX * WeldFatList(tCurve)(i + 1).x, -ScY * WeldFatList(tCurve)(i + 1).y)
            End If
        Next

        textnow = " t = " + Format(weld.t, "#0") + " mm"
        Dim tsize As SizeF = TextRenderer.MeasureText(textnow, Font)
        DrawTextBox(textnow, 0.3 * lx - tsize.Width - Gap03, -0.9 * ly, "R", "W")
        ' The leader runs from the label to point 12 of the weld's curve, so that curve needs at
        ' least 13 points.
        gr.DrawLine(BlackPen1, ScX * WeldFatList(tCurve)(12).x, -ScY * WeldFatList(tCurve)(12).y, 0.3F * lx, -0.9F * ly)

        ' The arrows turn 45° about (0.4lx, -0.4ly). With y pointing down on screen, the rotated
        ' +x points down-right, so the "R" arrow points toward the root failure label at lower
        ' right. The "L" arrow, with its tip 1.5 times farther out, points toward the toe label at
        ' upper left. The rotation and translation are undone in reverse order.
        gr.TranslateTransform(0.4 * lx, -0.4 * ly)
        gr.RotateTransform(45)
        dx = 0.2 * lx
        dy = 0
        DrawBigArrow(dx, dy, "R")
        DrawBigArrow(-1.5 * dx, dy, "L")
        gr.RotateTransform(-45)
        gr.TranslateTransform(-0.4 * lx, +0.4 * ly)

        DrawTextBox(" Weld Root Failure ", 0.4 * lx, -0.1 * ly, "R", "W")
        DrawTextBox(" Weld Toe Failure ", 0.1 * lx, -0.75 * ly, "R", "W")

        ' r is root/t, the weld's chart x. r1 and r2 are both z/t, its chart y.
        r = weld.root / weld.t
        r1 = weld.z / weld.t
        r2 = weld.z / weld.t
        i = 0
        Dim c As Integer = WeldFatList(weld.t).Count
        ' Walks along the thickness curve to the segment whose upper point first reaches z/t. Above
        ' the curve's top (z/t over 1.32) it stops at the last segment, which is extended.
        While i < c - 2 AndAlso WeldFatList(weld.t)(i + 1).y < r2
            i += 1
        End While
        ' Capping i at 43 keeps i + 1 at 44 or below.
        If i > 43 Then i = 43

        dy = WeldFatList(weld.t)(i + 1).y - WeldFatList(weld.t)(i).y
        dx = WeldFatList(weld.t)(i + 1).x - WeldFatList(weld.t)(i).x
        ' Linear interpolation gives the curve's x at height z/t. For example, with points (0.30,
        ' 0.40) and (0.40, 0.50) and z/t = 0.45: tx = 0.30 + 0.10 × 0.05 / 0.10 = 0.35.
        tx = WeldFatList(weld.t)(i).x + dx * (r1 - WeldFatList(weld.t)(i).y) / dy
        ' A weld left of the curve (root/t below tx) lies on the toe-failure side: green, with
        ' UF_DNV = 0.9. On or right of the curve it lies on the root side: red, with 1.1. Because
        ' weld is ByRef, the caller keeps UF_DNV, which DrawPPRight reads for weld number 3.
        If r < tx Then
            brush1 = GreenHatch
            weld.UF_DNV = 0.9
        Else
            brush1 = RedHatch
            weld.UF_DNV = 1.1
        End If

        ' The same variables now hold the marker's pixel centre and its radius Gap03.
        r = ScX * weld.root / weld.t
        r1 = -ScY * weld.z / weld.t
        r2 = Gap03
        Rect1 = New RectangleF(r - r2, r1 - r2, 2 * r2, 2 * r2)
        gr.FillEllipse(brush1, Rect1)
        gr.DrawEllipse(BlackPen1, Rect1)

        ' Builds the legend below the x axis. Each entry is a 15 px coloured line with its label
        ' 17 px to the right, raised half a font height so the line sits at mid-text. The next
        ' entry starts after the measured width of the previous label.
        tx = 0
        ty = Gap20
        gr.DrawLine(GreenPen2, tx, ty, tx + 15, ty)
        tx = tx + 17
        ty = ty - 0.5 * FontHeight
        gr.DrawString("t = 50 mm", Font, Blackbrush, tx, ty)

        tx += TextRenderer.MeasureText(" t = 50 mm", Font).Width
        ty = ty + 0.5 * FontHeight
        gr.DrawLine(YellowPen2, tx, ty, tx + 15, ty)
        tx = tx + 17
        ty = ty - 0.5 * FontHeight
        gr.DrawString("t =  25 mm", Font, Blackbrush, tx, ty)

        tx += TextRenderer.MeasureText(" t = 25 mm", Font).Width
        ty = ty + 0.5 * FontHeight
        gr.DrawLine(RedPen2, tx, ty, tx + 15, ty)
        tx = tx + 17
        ty = ty - 0.5 * FontHeight
        gr.DrawString("t =  12 mm", Font, Blackbrush, tx, ty)

        tx += TextRenderer.MeasureText(" t = 12 mm", Font).Width
        ty = ty + 0.5 * FontHeight
        gr.DrawLine(BluePen2, tx, ty, tx + 15, ty)
        tx = tx + 17
        ty = ty - 0.5 * FontHeight
        gr.DrawString("t =  6 mm", Font, Blackbrush, tx, ty)

    End Sub

    Sub DrawWeldFatigueAxis()

        ' Both axes run from the chart origin; the y axis goes to -ly because up on the chart is
        ' negative on screen.
        gr.DrawLine(BlackPen2, 0, 0, 0, -ly)
        gr.DrawLine(BlackPen2, 0, 0, lx, 0)
        Dim i As Integer
        Dim textnow As String
        Dim x, y As Single

        ' Six horizontal grid lines labelled 0.2 to 1.2 and ten vertical ones labelled 0.1 to 1.0,
        ' on the same scale that DrawWeldFatigue1 uses in ScX and ScY.
        For i = 1 To 6
            gr.DrawLine(BlackPen1, 0, -i * ly / 6, lx, -i * ly / 6)
            x = -Gap20
            y = -i * ly / 6 - Gap05
            gr.DrawString(Format(i * 0.2, "#0.0"), Font, Blackbrush, x, y)
        Next
        For i = 1 To 10
            gr.DrawLine(BlackPen1, i * lx / 10, 0, i * lx / 10, -ly)
            x = i * lx / 10 - Gap10
            y = Gap02
            gr.DrawString(Format(i * 0.1, "#0.0"), Font, Blackbrush, x, y)
        Next

        textnow = "2a / t"
        x = lx + Gap05
        y = 0.5 * FontHeight

        gr.DrawString(textnow, Font, Blackbrush, x, y)

        textnow = "z / t"
        x = 0
        y = -ly - FontHeight - Gap02
        gr.DrawString(textnow, Font, Blackbrush, x, y)
    End Sub
    Sub DrawWeldCapacity(weld As GlobalWeld.sWeld)
        'Draws weld details  

        PrepareDrawBasic()
        If weld.number = 1 Then
            gr.DrawString("Weld A", Font_A14bu, Blackbrush, Gap10, Gap10)
        Else
            gr.DrawString("Weld B", Font_A14bu, Blackbrush, Gap10, Gap10)
        End If
        ' The weld symbol is drawn only when nStep is False.
        If weld.nStep = False Then
            DrawWeldSymbol(weld, 9 * Gap10, 7.5 * Gap10, "UL")
        End If
        ' V welds get the fillet capacity view and PP welds the partial-penetration view. Other
        ' types show only the heading and the symbol.
        Select Case weld.type
            Case GlobalSetupSteelWeld.sWtype.V
                DrawFilletCapacity(weld)
            Case GlobalSetupSteelWeld.sWtype.PP
                DrawPPCapacity(weld)
        End Select

    End Sub
    Sub DrawWeldGroove()
        'Draws groove details - sideview  

        Dim dx, dy, rad As Single
        Dim ConvToDeg As Single = 180 / Math.PI
        PrepareDrawBasic()

        dx = bmpA.Width / 10
        dy = bmpA.Height / 10

        gr.DrawString("Weld A", Font_A10bu, Blackbrush, 0.5 * dx, 0.5 * dy)
        gr.DrawString("Weld B", Font_A10bu, Blackbrush, 7.5 * dx, 0.5 * dy)
        Dim rA1 As Rectangle = New Rectangle(0.5 * dx, 7 * dy, 9 * dx, 2 * dy)
        gr.FillRectangle(PlateHatch1, rA1)
        gr.DrawRectangle(BlackPen1, rA1)
        Dim rA2 As Rectangle = New Rectangle(3 * dx, 2 * dy, 4 * dx, 5 * dy)
        gr.FillRectangle(PlateHatch1, rA2)
        gr.DrawRectangle(BlackPen1, rA2)

        DrawDim(3 * dx, 2 * dy - Gap10, 4 * dx, "H", "t")

        ReDim Point(2)

        ' The bevel runs from (4.5dx, 7dy) up to x = 3dx, a horizontal run of 1.5dx, so it rises
        ' at the weld A groove angle. For example, 45° gives a rise of 1.5dx. Dividing degrees by
        ' ConvToDeg gives radians.
        Point(0).X = 4.5 * dx
        Point(0).Y = 7 * dy
        Point(1).X = 3 * dx
        Point(1).Y = 7 * dy - 1.5 * dx * Math.Tan(GlobalSetupSteelWeld.SetupWeld.weldA_Grooveangle / ConvToDeg)
        Point(2).X = 2.5 * dx
        Point(2).Y = 7 * dy
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        Dim arrowPen As New Pen(Color.Black, 1)
        Dim arrowHead As New System.Drawing.Drawing2D.AdjustableArrowCap(2, 2)
        'and Add the customCap to the pen….
        arrowPen.CustomEndCap = arrowHead
        arrowPen.CustomStartCap = arrowHead
        ' The arc is centred on the bevel's foot. Its radius is 1.1 times the bevel length
        ' 1.5dx/cos(angle), so it clears the weld corner. It starts at 180°, pointing left along
        ' the plate, and sweeps the groove angle clockwise on screen, up to the bevel.
        rad = 1.5 * dx / Math.Cos(GlobalSetupSteelWeld.SetupWeld.weldA_Grooveangle / ConvToDeg)
        rad = 1.1 * rad
        gr.DrawArc(arrowPen, 3 * dx + 1.5F * dx - rad, 7 * dy - rad, 2 * rad, 2 * rad, 180, GlobalSetupSteelWeld.SetupWeld.weldA_Grooveangle)

        DrawDim(3 * dx, 7 * dy + Ext15, 1.5 * dx, "H", "s")
        DrawDim(2.5 * dx, 7 * dy + Ext15, 0.5 * dx, "HL", "z")

        ' Weld B is the mirror image of weld A about the dash-dot line at x = 5dx.
        Point(0).X = 5.5 * dx
        Point(0).Y = 7 * dy
        Point(1).X = 7 * dx
        Point(1).Y = 7 * dy - 1.5 * dx * Math.Tan(GlobalSetupSteelWeld.SetupWeld.weldB_Grooveangle / ConvToDeg)
        Point(2).X = 7.5 * dx
        Point(2).Y = 7 * dy
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        gr.DrawLine(DashDotPen, 5 * dx, 2 * dy, 5 * dx, 9 * dy)
        rad = 1.5 * dx / Math.Cos(GlobalSetupSteelWeld.SetupWeld.weldB_Grooveangle / ConvToDeg)
        rad = 1.1 * rad
        ' Here the arc starts at 0° and sweeps a negative angle, counter-clockwise on screen, to
        ' mirror weld A's arc.
        gr.DrawArc(arrowPen, 7 * dx - 1.5F * dx - rad, 7 * dy - rad, 2 * rad, 2 * rad, 0, -GlobalSetupSteelWeld.SetupWeld.weldB_Grooveangle)
        arrowPen.Dispose() : arrowHead.Dispose()

    End Sub
    Sub DrawWeldGap()
        'Draws groove details - sideview  

        Dim dx, dy, gap As Single
        Dim ConvToDeg As Single = 180 / Math.PI
        PrepareDrawBasic()

        dx = bmpA.Width / 10
        dy = bmpA.Height / 10

        gr.DrawString("Weld A", Font_A10bu, Blackbrush, 0.5 * dx, 0.5 * dy)
        gr.DrawString("Weld B", Font_A10bu, Blackbrush, 7.5 * dx, 0.5 * dy)
        Dim rA1 As Rectangle = New Rectangle(0.5 * dx, 7 * dy, 9 * dx, 2 * dy)
        gr.FillRectangle(PlateHatch1, rA1)
        gr.DrawRectangle(BlackPen1, rA1)
        Dim rA2 As Rectangle = New Rectangle(3 * dx, 2 * dy, 4 * dx, 5 * dy)
        gr.FillRectangle(PlateHatch1, rA2)
        gr.DrawRectangle(BlackPen1, rA2)

        DrawDim(3 * dx, 2 * dy - Gap10, 4 * dx, "H", "t")
        ' Any non-zero gap setting is shown at a fixed 0.4dy, not to scale.
        If Not GlobalSetupSteelWeld.SetupWeld.weldA_Gap = 0 Then
            gap = 0.4 * dy
        Else
            gap = 0
        End If
        ' A white strip under the left half of the standing plate shows weld A's gap.
        Dim rAr As Rectangle = New Rectangle(3 * dx, 7 * dy - gap, 2 * dx, gap)
        gr.FillRectangle(Whitebrush, rAr)
        gr.DrawRectangle(BlackPen1, rAr)
        ReDim Point(2)

        ' Weld A's fillet is drawn with legs of 2dx against the standing plate's left face.
        Point(0).X = 3 * dx
        Point(0).Y = 7 * dy
        Point(1).X = 3 * dx
        Point(1).Y = 7 * dy - 2 * dx
        Point(2).X = dx
        Point(2).Y = 7 * dy
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)
        ' tan 45° = 1, so the dash-dot line rises dx over dx. It marks the 45° throat direction,
        ' starting at the plate corner raised by the gap.
        gr.DrawLine(DashDotPenRed2, 3 * dx, 7 * dy - gap, 2 * dx, 7 * dy - gap - dx * CSng(Math.Tan(45 / ConvToDeg)))
        If Not GlobalSetupSteelWeld.SetupWeld.weldA_Gap = 0 Then
            gr.DrawLine(stressPenEblack, 4 * dx, 5 * dy, 4 * dx, 7 * dy - gap)
        End If
        ' The origin moves to the top of the vertical leg and turns 45°. The dimension length
        ' 1.42dx is close to 2dx/√2, the throat of a fillet with 2dx legs.
        gr.TranslateTransform(3 * dx, 7 * dy - 2 * dx)
        gr.RotateTransform(45)
        DrawDim(0, -Gap04, 1.42 * dx, "H", "a")
        gr.RotateTransform(-45)
        gr.TranslateTransform(-3 * dx, -(7 * dy - 2 * dx))
        ' The gap is worked out again for weld B's setting, independent of weld A's.
        If Not GlobalSetupSteelWeld.SetupWeld.weldB_Gap = 0 Then
            gap = 0.4 * dy
        Else
            gap = 0
        End If
        Dim rBr As Rectangle = New Rectangle(5 * dx, 7 * dy - gap, 2 * dx, gap)
        gr.FillRectangle(Whitebrush, rBr)
        gr.DrawRectangle(BlackPen1, rBr)

        ReDim Point(2)

        Point(0).X = 7 * dx
        Point(0).Y = 7 * dy
        Point(1).X = 7 * dx
        Point(1).Y = 7 * dy - 2 * dx
        Point(2).X = 9 * dx
        Point(2).Y = 7 * dy
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        gr.DrawLine(DashDotPenRed2, 7 * dx, 7 * dy - gap, 8 * dx, 7 * dy - gap - dx * CSng(Math.Tan(45 / ConvToDeg)))
        gr.DrawLine(DashDotPen, 5 * dx, 2 * dy, 5 * dx, 9 * dy)
        If Not GlobalSetupSteelWeld.SetupWeld.weldB_Gap = 0 Then
            gr.DrawLine(stressPenEblack, 6 * dx, 5 * dy, 6 * dx, 7 * dy - gap)
        End If

    End Sub
    ''' <summary>
    ''' Each translation here is relative to the previous one. For a fillet, the origin goes to
    ''' (3dx, 7dy), the left face of DrawPlate's standing plate; then 2dx right to its right face,
    ''' since the plate is exactly the scaled t wide; then to (7.2dx, 4dy) for the symbol.
    ''' </summary>
    Sub DrawWeldLeftRight(weld As GlobalWeld.sWeld, gap As Single)
        'Draws left and right hand side  

        Select Case weld.type
            Case GlobalSetupSteelWeld.sWtype.Fillet 'fillet left right
                gr.TranslateTransform(3 * dx, 7 * dy)
                DrawFilletLeft(weld, gap)
                gr.TranslateTransform(2 * dx, 0)
                DrawFilletRight(weld, gap)
                gr.TranslateTransform(2.2 * dx, -3 * dy)
                DrawWeldSymbol(weld, 0, 0, "UR")

            Case GlobalSetupSteelWeld.sWtype.V 'fillet right
                gr.TranslateTransform(5 * dx, 7 * dy)
                DrawFilletRight(weld, gap)
                gr.TranslateTransform(2.2 * dx, -3 * dy)
                DrawWeldSymbol(weld, 0, 0, "UR")

            Case GlobalSetupSteelWeld.sWtype.HV   ' PP left, PP right
                ' The partial-penetration roots sit s inside each plate face: the left one at 3dx
                ' + s, the right one at 5dx - s. The symbol ends at (2.8dx, 5dy).
                gr.TranslateTransform(3 * dx + s, 7 * dy)
                DrawPPLeft(weld)
                gr.TranslateTransform(2 * dx - 2 * s, 0)
                DrawPPRight(weld)
                gr.TranslateTransform(-2.2 * dx + s, -2 * dy)
                DrawWeldSymbol(weld, 0, 0, "UL")

            Case GlobalSetupSteelWeld.sWtype.PP
                gr.TranslateTransform(3 * dx + s, 7 * dy)
                DrawPPLeft(weld)
                gr.TranslateTransform(-0.2 * dx - s, -2 * dy)
                DrawWeldSymbol(weld, 0, 0, "UL")

            Case GlobalSetupSteelWeld.sWtype.VHV  ' Fillet, PP
                gr.TranslateTransform(5 * dx, 7 * dy)
                weld.aa = weld.aaR
                aa = SCF * weld.aa ' DrawFilletRight draws its throat line from aa
                DrawFilletRight(weld, 0)
                gr.TranslateTransform(-2 * dx + s, 0)

                ' DrawPPLeft reads weld.aa for its throat line, so the left value aaL is put there
                ' first.
                weld.aa = weld.aaL
                DrawPPLeft(weld)
                gr.TranslateTransform(-0.2 * dx - s, -2 * dy)
                DrawWeldSymbol(weld, 0, 0, "UL")

        End Select
    End Sub

    ''' <summary>
    ''' Draws an oblique view. The base plate's front face runs from dx to 7dx between 7dy and 9dy.
    ''' Its top and end faces are pushed back by (2dx, -dy). The standing plate runs from 3dx to
    ''' 5dx, matching the thickness scaled by DrawWeldDetail's SCF.
    ''' </summary>
    Sub DrawPlate(weld As GlobalWeld.sWeld, Gap As Single)

        Dim R1 As Rectangle

        Dim B As SolidBrush

        ' Weld B uses PlateHatch2; weld A and weld number 3 share PlateHatch1.
        If weld.number = 1 Then
            B = PlateHatch1
        ElseIf weld.number = 2 Then
            B = PlateHatch2
        ElseIf weld.number = 3 Then
            B = PlateHatch1
        End If

        R1 = New Rectangle(dx, 7 * dy, 6 * dx, 2 * dy)

        gr.FillRectangle(B, R1)
        gr.DrawRectangle(BlackPen1, R1)
        ReDim Point(3)
        Point(0).X = dx
        Point(0).Y = 7 * dy
        Point(1).X = 7 * dx
        Point(1).Y = 7 * dy
        Point(2).X = 9 * dx
        Point(2).Y = 6 * dy
        Point(3).X = 3 * dx
        Point(3).Y = 6 * dy

        gr.FillPolygon(B, Point)
        gr.DrawPolygon(BlackPen0, Point)

        ReDim Point(3)

        Point(0).X = 7 * dx
        Point(0).Y = 7 * dy
        Point(1).X = 9 * dx
        Point(1).Y = 6 * dy
        Point(2).X = 9 * dx
        Point(2).Y = 8 * dy
        Point(3).X = 7 * dx
        Point(3).Y = 9 * dy
        gr.FillPolygon(B, Point)
        gr.DrawPolygon(BlackPen0, Point)

        Dim R2 As Rectangle = New Rectangle(3 * dx, 2 * dy, 2 * dx, 5 * dy)
        gr.FillRectangle(B, R2)
        gr.DrawRectangle(BlackPen1, R2)

        ' Gap is already in pixels here. The white strip shows the opening under the standing
        ' plate.
        If Not Gap = 0 Then
            Dim R3 As Rectangle = New Rectangle(3 * dx, 7 * dy - Gap, 2 * dx, Gap)
            gr.FillRectangle(Whitebrush, R3)
            gr.DrawRectangle(BlackPen1, R3)
        End If
        ReDim Point(3)
        Point(0).X = 5 * dx
        Point(0).Y = 2 * dy
        Point(1).X = 7 * dx
        Point(1).Y = 1 * dy
        Point(2).X = 7 * dx
        Point(2).Y = 6 * dy
        Point(3).X = 5 * dx
        Point(3).Y = 7 * dy

        gr.FillPolygon(B, Point)
        gr.DrawPolygon(BlackPen0, Point)

        Point(0).X = 3 * dx
        Point(0).Y = 2 * dy
        Point(1).X = 5 * dx
        Point(1).Y = 1 * dy
        Point(2).X = 7 * dx
        Point(2).Y = 1 * dy
        Point(3).X = 5 * dx
        Point(3).Y = 2 * dy

        gr.FillPolygon(B, Point)
        gr.DrawPolygon(BlackPen0, Point)
        Dim nR As Integer
        Dim dx1, xs As Single
        Dim i As Integer
        ' nR = 8 gives nine red stress ticks across the 2dx plate top, one every dx/4.
        nR = 8
        dx1 = 2 * dx / nR
        xs = 3 * dx
        For i = 0 To nR
            gr.DrawLine(stressPenEred, xs, 1.8F * dy, xs, 1.8F * dy - Gap15)
            xs += dx1
        Next

        gr.DrawString("Sig", Font, Blackbrush, 3 * dx - Ext20, 1.5 * dy - Ext10)
        ' The Tau arrow and label appear only for welds other than number 3.
        If Not weld.number = 3 Then
            gr.DrawLine(stressPenEred, 5 * dx, 1.4F * dy, 5.7F * dx, 1.05F * dy)
            gr.DrawString("Tau", Font, Blackbrush, 5.8 * dx, 0.5 * dy)

        End If

        DrawDim(3 * dx, 3 * dy, 2 * dx, "H", " t ")

    End Sub
    ''' <summary>
    ''' Builds a seven-point arrow with its tip at (posx, posy). The head is Gap10 deep and 2·Gap10
    ''' wide, and the shaft is Gap05 either side of centre, reaching back to Ext20. "R" points
    ''' toward +x and "L" toward -x.
    ''' </summary>
    Sub DrawBigArrow(posx As Single, posy As Single, Dir As String)
        Dim ty, tx As Single

        tx = posx
        ty = posy
        ReDim Point(6)
        If Dir = "R" Then
            Point(0).X = tx
            Point(0).Y = ty
            Point(1).X = tx - Gap10
            Point(1).Y = ty - Gap10
            Point(2).X = tx - Gap10
            Point(2).Y = ty - Gap05
            Point(3).X = tx - Ext20
            Point(3).Y = ty - Gap05
            Point(4).X = tx - Ext20
            Point(4).Y = ty + Gap05
            Point(5).X = tx - Gap10
            Point(5).Y = ty + Gap05
            Point(6).X = tx - Gap10
            Point(6).Y = ty + Gap10
        ElseIf Dir = "L" Then
            Point(0).X = tx
            Point(0).Y = ty
            Point(1).X = tx + Gap10
            Point(1).Y = ty - Gap10
            Point(2).X = tx + Gap10
            Point(2).Y = ty - Gap05
            Point(3).X = tx + Ext20
            Point(3).Y = ty - Gap05
            Point(4).X = tx + Ext20
            Point(4).Y = ty + Gap05
            Point(5).X = tx + Gap10
            Point(5).Y = ty + Gap05
            Point(6).X = tx + Gap10
            Point(6).Y = ty + Gap10
        End If

        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)
    End Sub
    Sub DrawFilletCapacity(weld As GlobalWeld.sWeld)
        'Draws fillet section
        dx = bmpA.Width / 10
        dy = bmpA.Height / 10
        Dim textnow As String
        Dim a1, a2, sz As Single

        ' sz is 5 times the smaller of dx and dy, which is half the bitmap's shorter side.
        If bmpA.Width > bmpA.Height Then
            sz = 5 * dy
        Else
            sz = 5 * dx
        End If
        ' This origin centres the sz-square triangle on the bitmap. For an 800 × 600 bitmap: dx =
        ' 80, dy = 60, sz = 300, the origin is (550, 450), and the triangle spans 250–550 by
        ' 150–450 around the centre (400, 300).
        a1 = 5 * dx + 0.5 * sz
        a2 = 5 * dy + 0.5 * sz

        gr.TranslateTransform(a1, a2)

        ReDim Point(2)
        Point(0).X = 0
        Point(0).Y = 0
        Point(1).X = -sz
        Point(1).Y = 0
        Point(2).X = 0
        Point(2).Y = -sz
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        ' The thin parallelogram is the weld's depth face, pushed back by (0.2sz, -0.1sz).
        ReDim Point(3)
        Point(0).X = 0
        Point(0).Y = 0
        Point(1).X = 0
        Point(1).Y = -sz
        Point(2).X = 0.2 * sz
        Point(2).Y = -sz - 0.1 * sz
        Point(3).X = 0.2 * sz
        Point(3).Y = -0.1 * sz
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        Dim arrowPen As New Pen(Color.Black, 3)
        Dim arrowHead As New System.Drawing.Drawing2D.AdjustableArrowCap(3, 3)
        'and Add the customCap to the pen….
        arrowPen.CustomEndCap = arrowHead
        gr.DrawLine(arrowPen, -0.5F * sz, -sz, -0.5F * sz, -sz - Ext30)
        gr.DrawString("F", Font_A12b, Blackbrush, -0.5 * sz + Gap05, -sz - 2 * Ext20)

        gr.DrawLine(arrowPen, -0.5F * sz, -sz, -0.5F * sz + 0.2F * sz, -sz - 0.1F * sz)
        gr.DrawString("V", Font_A12b, Blackbrush, -0.5 * sz + 0.2 * sz, -sz - 0.1 * sz - Ext10)
        arrowPen.Dispose() : arrowHead.Dispose()

        ' At 45° from the root corner, the throat line is sz/√2 long (212 px for sz = 300) and
        ' meets the hypotenuse; the Gap04 ticks form a right-angle mark there.
        gr.RotateTransform(45)
        gr.DrawLine(RedPen1, 0, 0, -sz / 1.4142F, 0)
        gr.DrawLine(RedPen1, -sz / 1.4142F + Gap04, 0, -sz / 1.4142F + Gap04, Gap04)
        gr.DrawLine(RedPen1, -sz / 1.4142F + Gap04, Gap04, -sz / 1.4142F, Gap04)
        DrawDim(-0.707 * sz, -dy, 0.707 * sz, "H", "a")
        gr.RotateTransform(-45)
        If Not weldC1.nStep Then
            textnow = "Weldarea = " + Format(weld.Ax, "#0") + " mm2/mm"
            gr.DrawString(textnow, Font, Blackbrush, -sz, Ext20)
        End If
    End Sub
    ''' <summary>
    ''' This local s hides the class field and holds the drawn bevel width in pixels.
    ''' </summary>
    Sub DrawPPCapacity(weld As GlobalWeld.sWeld)
        'Draws PP section
        dx = bmpA.Width / 10
        dy = bmpA.Height / 10
        Dim textnow As String
        Dim s, dz, dh As Single

        ' s is 4 times the smaller of dx and dy.
        If bmpA.Width > bmpA.Height Then
            s = 4 * dy
        Else
            s = 4 * dx
        End If
        ' z and h are scaled in proportion to s. For example, s = 10, z = 3 and h = 12 with s =
        ' 240 px give dz = 72 and dh = 288.
        dz = weld.z / weld.s * s
        dh = weld.h / weld.s * s
        OrigoX = 5 * dx + 0.8 * s
        OrigoY = 5 * dy + 0.6 * dh

        gr.TranslateTransform(OrigoX, OrigoY)
        ReDim Point(2)

        ' The root is at the origin, the toe end of z at (-dz - s, 0) and the bevel top at (-s,
        ' -dh).
        Point(0).X = -dz - s
        Point(0).Y = 0
        Point(1).X = 0
        Point(1).Y = 0
        Point(2).X = -s
        Point(2).Y = -dh

        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        ReDim Point(3)
        Point(0).X = 0
        Point(0).Y = 0
        Point(1).X = -s
        Point(1).Y = -dh
        Point(2).X = -s + 0.2 * s
        Point(2).Y = -dh - 0.1 * s
        Point(3).X = 0.2 * s
        Point(3).Y = -0.1 * s
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        Dim arrowPen As New Pen(Color.Black, 3)
        Dim arrowHead As New System.Drawing.Drawing2D.AdjustableArrowCap(3, 3)
        'and Add the customCap to the pen….
        arrowPen.CustomEndCap = arrowHead
        gr.DrawLine(arrowPen, -0.5F * s, -dh, -0.5F * s, -dh - Ext30)
        gr.DrawString("F", Font_A12b, Blackbrush, -0.5 * s + Gap05, -dh - 2 * Ext20)

        gr.DrawLine(arrowPen, -0.5F * s, -dh, -0.5F * s + 0.2F * s, -dh - 0.1F * s)
        gr.DrawString("V", Font_A12b, Blackbrush, -0.5 * s + 0.2 * s, -dh - 0.1 * s)
        arrowPen.Dispose() : arrowHead.Dispose()

        ' The throat line is turned by betaPP and drawn aa long on the same scale as s, then the
        ' rotation is undone.
        gr.RotateTransform(weld.betaPP)
        gr.DrawLine(RedPen1, 0, 0, -weld.aa / weld.s * s, 0)
        gr.DrawLine(RedPen1, -weld.aa / weld.s * s + Gap04, 0, -weld.aa / weld.s * s + Gap04, Gap04)
        gr.DrawLine(RedPen1, -weld.aa / weld.s * s + Gap04, Gap04, -weld.aa / weld.s * s, Gap04)

        gr.RotateTransform(-weld.betaPP)

        If Not weld.z = 0 Then
            DrawDim(-dz - s, Ext15, weld.z / weld.s * s, "H", "z")
        End If
        DrawDim(-s, Ext15, s, "H", "s")

        textnow = "Groove angle = " + Format(weld.grooveangle, "#0") + " deg"
        gr.DrawString(textnow, Font, Blackbrush, -s - dz, Ext30)
        textnow = "Weldarea = " + Format(weld.Ax, "#0") + " mm2/mm"
        gr.DrawString(textnow, Font, Blackbrush, -s - dz, Ext30 + Gap12)

    End Sub

    ''' <summary>
    ''' Puts the fillet's corner at the current origin. Legs of a√2 give a throat of exactly a; for
    ''' example, a = 40 px gives legs of about 56.6 px.
    ''' </summary>
    Sub DrawFilletLeft(weld As GlobalWeld.sWeld, gap As Single)
        ReDim Point(2)
        Point(0).X = 0
        Point(0).Y = 0
        Point(1).X = -a * Math.Sqrt(2)
        Point(1).Y = 0
        Point(2).X = 0
        Point(2).Y = -a * Math.Sqrt(2)
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)
        ' The throat line starts gap higher. After a +45° turn, -x points up-left toward the
        ' hypotenuse. Transforms are undone in reverse order, so the caller's origin is unchanged.
        gr.TranslateTransform(0, -gap)
        gr.RotateTransform(45)
        gr.DrawLine(RedPen1, 0, 0, -aa, 0)
        gr.DrawLine(RedPen1, -aa + Gap04, 0, -aa + Gap04, Gap04)
        gr.DrawLine(RedPen1, -aa + Gap04, Gap04, -aa, Gap04)
        gr.RotateTransform(-45)
        gr.TranslateTransform(0, gap)
    End Sub

    Sub DrawFilletRight(weld As GlobalWeld.sWeld, gap As Single)
        'Draws fillet section
        ReDim Point(2)
        Point(0).X = 0
        Point(0).Y = 0
        Point(1).X = a * Math.Sqrt(2)
        Point(1).Y = 0
        Point(2).X = 0
        Point(2).Y = -a * Math.Sqrt(2)
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        ' The depth face is offset by (2dx, -dy), the same oblique push-back DrawPlate uses.
        ReDim Point(3)
        Point(0).X = 0
        Point(0).Y = -a * Math.Sqrt(2)
        Point(1).X = a * Math.Sqrt(2)
        Point(1).Y = 0
        Point(2).X = Point(1).X + 2 * dx
        Point(2).Y = Point(1).Y - dy
        Point(3).X = Point(0).X + 2 * dx
        Point(3).Y = Point(0).Y - dy
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        gr.TranslateTransform(0, -gap)
        ' After a -45° turn, +x points up-right, mirroring DrawFilletLeft's throat line.
        gr.RotateTransform(-45)
        gr.DrawLine(RedPen1, 0, 0, aa, 0)
        gr.DrawLine(RedPen1, aa - Gap04, 0, aa - Gap04, Gap04)
        gr.DrawLine(RedPen1, aa - Gap04, Gap04, aa, Gap04)
        DrawDim(aa, -aa - Gap10, -SCF * weld.aFW, "H", "a")
        gr.RotateTransform(45)
        gr.TranslateTransform(0, gap)
    End Sub

    Sub DrawPPRight(weld As GlobalWeld.sWeld)
        'Draws PP section
        ReDim Point(2)
        Point(0).X = 0
        Point(0).Y = 0
        Point(1).X = s
        Point(1).Y = -h
        Point(2).X = s + z
        Point(2).Y = 0

        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)
        ReDim Point(3)
        Point(0).X = s
        Point(0).Y = -h
        Point(1).X = s + z
        Point(1).Y = 0
        Point(2).X = Point(1).X + 2 * dx
        Point(2).Y = Point(1).Y - dy
        Point(3).X = Point(0).X + 2 * dx
        Point(3).Y = Point(0).Y - dy
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        ' For weld number 3, the result stored in UF_DNV by DrawWeldFatigue1 is shown: above 1, a
        ' short red line at the root; otherwise a green mark beside the toe's depth face.
        If weld.number = 3 Then
            If weld.UF_DNV > 1 Then
                gr.DrawLine(RedPen5, -Gap04, 0, Gap04, 0)
            Else
                gr.DrawLine(GreenPen5, s + z + dx, -dy / 2, s + z + dx + Gap08, -dy / 2 - Gap04)
            End If

        End If

        ' Turning by -betaPP mirrors DrawPPLeft, so the throat line of length SCF·aa runs up-right
        ' into the groove.
        gr.RotateTransform(-weld.betaPP)
        gr.DrawLine(RedPen1, 0, 0, SCF * weld.aa, 0)
        gr.DrawLine(RedPen1, SCF * weld.aa - Gap04, 0, SCF * weld.aa - Gap04, Gap04)
        gr.DrawLine(RedPen1, SCF * weld.aa - Gap04, Gap04, SCF * weld.aa, Gap04)
        gr.RotateTransform(+weld.betaPP)
    End Sub
    Sub DrawPPLeft(weld As GlobalWeld.sWeld)
        ReDim Point(2)
        Point(0).X = 0
        Point(0).Y = 0
        Point(1).X = -s
        Point(1).Y = -h
        Point(2).X = -s - z
        Point(2).Y = 0
        gr.FillPolygon(WeldHatch, Point)
        gr.DrawPolygon(BlackPen0, Point)

        ' The s and z dimensions are placed Ext30 below the base line, under the toe.
        DrawDim(-s, Ext30, s, "H", "s")
        DrawDim(-z - s, Ext30, z, "HL", "z")

        If Not weld.betaPP = 0 Then
            gr.RotateTransform(weld.betaPP)
        End If
        gr.DrawLine(RedPen1, 0, 0, -SCF * weld.aa, 0)
        gr.DrawLine(RedPen1, -SCF * weld.aa + Gap04, 0, -SCF * weld.aa + Gap04, Gap04)
        gr.DrawLine(RedPen1, -SCF * weld.aa + Gap04, Gap04, -SCF * weld.aa, Gap04)
        ' Turning back by -betaPP is harmless even when betaPP = 0, since a zero rotation leaves
        ' gr unchanged.
        gr.RotateTransform(-weld.betaPP)

    End Sub


End Class
