Imports System.Drawing.Drawing2D
Imports System.Drawing.Text

Imports Globals.GlobalWritePrint
Imports Globals.GlobalProfile
Imports Globals.GlobalWeld
Imports Globals.GlobalSetupSteelWeld

Public Class cDrawProfWeld
    Inherits cDrawUtility

    ''' <summary>
    ''' Parameterless constructor; it sets nothing itself, so the bitmap, font size and graphics
    ''' come only from whatever the base class does by default.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Hands the target bitmap, font size and graphics surface to the base class, which the drawing
    ''' methods below then use through bmpA, Font and gr.
    ''' </summary>
    Public Sub New(ByVal bmA As Bitmap, ByVal FontSz As Integer, ByVal g As Graphics)
        MyBase.New(bmA, FontSz, g)

    End Sub
    ''' <summary>
    ''' Dispatches on the profile id. The two id lists do not overlap, so at most one drawing method
    ''' runs; any other id draws nothing. Flat steel 310 takes the rolled/hollow path, not the 300
    ''' bracing path.
    ''' </summary>
    Public Sub DrawProfileWeld(ByVal prof As sProf, ByVal weld1 As sWeld, ByVal weld2 As sWeld)
        Select Case prof.Id
            Case 101 To 105, 131 To 132, 141 To 144, 151 To 152, 161 To 162,
                 201, 202, 210, 220, 221, 310

                DrawProf100Weld(prof, weld1, weld2)
        End Select

        Select Case prof.Id
            Case 301 To 303
                DrawProf300Weld(prof, weld1)
        End Select

    End Sub
    Public Sub DrawProf100Weld(ByVal prof As sProf, ByVal weld1 As sWeld, ByVal weld2 As sWeld)

        ' Both preparation steps run before any drawing. The 1 passed here selects the
        ' single-profile setup, where DrawProf300Weld passes 3.
        PrepareDrawBasic()
        PrepareDrawProfile(prof, 1)

        ' The section spans z from 0 at the top to h at the bottom. PrepareDrawWeldRect uses zmin
        ' as its vertical offset, so the weld rectangles line up with the profile drawn from y =
        ' 0.
        prof.zmax = prof.h
        prof.zmin = 0
        Select Case prof.Id

            Case 101 To 105, 131, 132

                ' Rolled H, UPE, UPN and L section
                Select Case prof.Id
                    Case 101 To 105
                        PrepareDrawHrolled(prof)
                    Case 131
                        PrepareDrawUPErolled(prof)
                    Case 132
                        PrepareDrawUPNrolled(prof)
                    Case 161 To 162
                        PrepareDrawLrolled(prof)
                End Select
                ' The outline path built by the preparation step above is hatched first and then
                ' outlined in blue, so the outline stays visible over the fill.
                gr.FillPath(ProfWeldHatch, path)
                gr.DrawPath(Pens.Blue, path)

                ' The weld rectangles are built from prof.RectWeld and drawn after the profile so
                ' they lie on top of it.
                PrepareDrawWeldRect(prof)
                gr.FillRectangles(WeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)

                'Draw weld #1, above profile
                DrawWeldSymbol(weld1, 0, -Gap05, "UL")
                ' Draw weld #1, below profile
                DrawWeldSymbol(weld1, 0, SCF * prof.h + Gap10, "DL")


                ' Ids above 130 in this branch are channels, whose web starts at the left edge
                ' -b1/2, so its right face is at -b1/2 + tw. For example, b1 = 100 and tw = 6 give
                ' x = SCF * -44 + Gap05. H sections have a centred web, whose right face is at
                ' tw/2.
                If prof.Id > 130 Then
                    ' Draw weld #2, at right side of the web
                    DrawWeldSymbol(weld2, SCF * (-prof.b1 / 2 + prof.tw) + Gap05, SCF * prof.h / 2, "UR")
                Else
                    ' Draw weld #2, at right side of the web
                    DrawWeldSymbol(weld2, SCF * prof.tw / 2 + Gap05, SCF * prof.h / 2, "UR")
                End If

                ' Stress point labels are numbered from 1 in list order at their scaled (yy, zz)
                ' positions. An empty list draws no labels.
                For ii = 0 To prof.stressPoint.Count - 1
                    DrawLeaderPoint(ii + 1, Font,
                    SCF * prof.stressPoint(ii).yy,
                    SCF * prof.stressPoint(ii).zz,
                    prof.stressPoint(ii).dir)
                Next

            Case 141 To 144 'RHS
                PrepareDrawRHS(prof)
                gr.FillPath(ProfWeldHatch, path)
                gr.DrawPath(Pens.Blue, path)

                ' The inner contour path2 is filled white after the outer path has been hatched,
                ' which leaves only the wall ring hatched. Reversing these two steps would hide
                ' the hollow.
                gr.FillPath(Brushes.White, path2)
                gr.DrawPath(Pens.Black, path2)

                PrepareDrawWeldRect(prof)
                gr.FillRectangles(WeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)

                DrawWeldSymbol(weld1, 0, -Gap05, "UL")
                DrawWeldSymbol(weld2, SCF * prof.b / 2 + Gap05, SCF * prof.h / 2, "URL")
                For ii = 0 To prof.stressPoint.Count - 1
                    DrawLeaderPoint(ii + 1, Font,
                    SCF * prof.stressPoint(ii).yy,
                    SCF * prof.stressPoint(ii).zz,
                    prof.stressPoint(ii).dir)
                Next


            ' For a circular section, each RectangleF is the bounding box of a circle: left edge
            ' -r, top edge as given, and width and height 2r, so every circle is centred on x = 0.
            Case 151 To 152, 310   'CHS, flat steel

                '  r    2 x aa
                '     ------
                Rect1 = New RectangleF(-SCF * prof.rw1o, SCF * (weld1.p - weld1.aa), SCF * 2 * prof.rw1o, SCF * 2 * prof.rw1o)
                ' The outer weld circle is drawn first and the profile circle Rect2 on top of it,
                ' so only the ring between radius rw1o and rw1i keeps the weld hatch.
                gr.FillEllipse(WeldHatch, Rect1)
                gr.DrawEllipse(BlackPen0, Rect1)

                Rect2 = New RectangleF(-SCF * prof.rw1i, SCF * weld1.p, SCF * 2 * prof.rw1i, SCF * 2 * prof.rw1i)
                gr.FillEllipse(ProfWeldHatch, Rect2)
                gr.DrawEllipse(BlackPen0, Rect2)

                ' Weld types 0 and 2 add a second weld ring at depth t - p with a white core.
                ' Types 1 and 3 draw only a white circle of radius r2 at depth t. Any other type
                ' adds nothing.
                Select Case weld1.type
                    Case sWtype.Fillet, sWtype.HV
                        '  r    2 x aa
                        '     ------
                        Rect3 = New RectangleF(-SCF * prof.rw2o, SCF * (prof.t - weld1.p), SCF * 2 * prof.rw2o, SCF * 2 * prof.rw2o)
                        gr.FillEllipse(WeldHatch, Rect3)
                        gr.DrawEllipse(BlackPen0, Rect3)

                        Rect4 = New RectangleF(-SCF * prof.rw2i, SCF * (prof.t - weld1.p + weld1.aa), SCF * 2 * prof.rw2i, SCF * 2 * prof.rw2i)
                        gr.FillEllipse(WhiteHatch, Rect4)
                        gr.DrawEllipse(BlackPen0, Rect4)
                    Case sWtype.V, sWtype.PP

                        Rect3 = New RectangleF(-SCF * prof.r2, SCF * prof.t, SCF * 2 * prof.r2, SCF * 2 * prof.r2)
                        gr.FillEllipse(WhiteHatch, Rect3)
                        gr.DrawEllipse(BlackPen0, Rect3)
                End Select


                ' weldo
                DrawWeldSymbol(weld1, 0.5 * SCF * prof.rw1o, 0.134 * SCF * prof.rw1o, "UR")

                For ii = 0 To prof.stressPoint.Count - 1
                    DrawLeaderPoint(ii + 1, Font,
                    SCF * prof.stressPoint(ii).yy,
                    SCF * prof.stressPoint(ii).zz,
                    prof.stressPoint(ii).dir)
                Next

            ' The rolled angle is drawn like the other rolled sections but shifted left by half
            ' its width b.
            Case 161 To 162 ' Profile as rolled L, hatched cross section

                PrepareDrawLrolled(prof)


                ' MatrixOrder.Append applies the shift after the existing transform, so it acts in
                ' device units. It stays in force for the weld symbols, the labels and the side
                ' view that follow, until the ResetTransform near the end.
                gr.TranslateTransform(-SCF * prof.b / 2, 0, MatrixOrder.Append)

                gr.FillPath(ProfWeldHatch, path)
                gr.DrawPath(Pens.Blue, path)

                PrepareDrawWeldRect(prof)
                gr.FillRectangles(WeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)

                'Draw weld #1, below profile
                DrawWeldSymbol(weld1, 0, SCF * prof.h + Gap05, "DL")
                ' Both symbols here use weld1; this branch never uses weld2.
                DrawWeldSymbol(weld1, SCF * prof.tw / 2 + Gap05, SCF * prof.h / 2, "UR")

                For ii = 0 To prof.stressPoint.Count - 1
                    DrawLeaderPoint(ii + 1, Font,
                    SCF * prof.stressPoint(ii).yy,
                    SCF * prof.stressPoint(ii).zz,
                    prof.stressPoint(ii).dir)
                Next
            ' End plates, stiffeners and side plates are drawn as plain rectangles from
            ' PrepareDrawRect, not as a path.
            Case 201, 202, 210, 220, 221 'Connection End Plate I- or H-section with cope hole

                PrepareDrawRect(prof)
                gr.FillRectangles(ProfWeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)

                PrepareDrawWeldRect(prof)
                gr.FillRectangles(WeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)

                'Draw weld #1, above and below profile
                DrawWeldSymbol(weld1, 0, -Gap05, "UL")
                DrawWeldSymbol(weld1, 0, SCF * prof.h + Gap05, "DL")

                Select Case prof.Id
                    Case 210        ' Connection End plate
                        DrawWeldSymbol(weld2, SCF * (-prof.b1 / 2 + prof.tw) + Gap05, SCF * prof.h / 2, "UR")
                    Case 201, 202  'Web stiffner
                        DrawWeldSymbol(weld2, SCF * prof.tw / 2 + Gap05, SCF * prof.h / 2, "UR")
                    Case 220, 221      ' Side plate for Slip joint
                        ' Side plates place the second symbol at the inner face b1/2 - a with the
                        ' smaller gap Gap03.
                        DrawWeldSymbol(weld2, SCF * (prof.b1 / 2 - prof.a) + Gap03, SCF * prof.h / 2, "URL")
                End Select

                For ii = 0 To prof.stressPoint.Count - 1
                    DrawLeaderPoint(ii + 1, Font,
                    SCF * prof.stressPoint(ii).yy,
                    SCF * prof.stressPoint(ii).zz,
                    prof.stressPoint(ii).dir)
                Next
            Case 210 ' Web cleat

        End Select

        ' This shifts the origin left by half the bitmap width, in the current transform's units,
        ' so the side view is drawn beside the cross section.
        gr.TranslateTransform(-bmpA.Width / 2, 0)
        DrawProfSideView(prof)

        If 1 = 1 Then
            ' The transform is reset and the origin put back at OrigoX, OrigoY, so the profile
            ' label lands in the same place whatever shifts the branches above applied.
            gr.ResetTransform()
            gr.TranslateTransform(OrigoX, OrigoY, MatrixOrder.Append)
            ' Draw profile id information 
            DrawProfId()

        End If

    End Sub

    ''' <summary>
    ''' weld1 is passed ByRef, so the type change made for the circular bracing stays in the
    ''' caller's weld after the call returns.
    ''' </summary>
    Public Sub DrawProf300Weld(ByVal prof As sProf, ByRef weld1 As sWeld)

        PrepareDrawBasic()
        ' The 3 passed here selects the bracing setup, where DrawProf100Weld passes 1.
        PrepareDrawProfile(prof, 3)

        prof.zmax = prof.h
        prof.zmin = 0
        Select Case prof.Id
            Case 301        ' Bracing, I-section

                ' Draw Section cross section
                PrepareDrawRect(prof)
                gr.FillRectangles(ProfWeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)

                PrepareDrawWeldRect(prof)
                gr.FillRectangles(WeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)


                ' Bracing sections carry a single weld symbol at the left edge, half way down the
                ' section.
                DrawWeldSymbol(weld1, -SCF * prof.b / 2 - Gap05, SCF * prof.h / 2, "UL")

                For ii = 0 To prof.stressPoint.Count - 1
                    DrawLeaderPoint(ii + 1, Font,
                    SCF * prof.stressPoint(ii).yy,
                    SCF * prof.stressPoint(ii).zz,
                    prof.stressPoint(ii).dir)
                Next


            Case 302        ' Bracing, plate

                ' Draw Section cross section
                PrepareDrawRect(prof)
                gr.FillRectangles(ProfWeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)

                PrepareDrawWeldRect(prof)
                gr.FillRectangles(WeldHatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)


                ' The plate uses a wider gap, Gap10, than the I-section's Gap05 before its weld
                ' symbol.
                DrawWeldSymbol(weld1, -SCF * prof.b / 2 - Gap10, SCF * prof.h / 2, "UL")

                For ii = 0 To prof.stressPoint.Count - 1
                    DrawLeaderPoint(ii + 1, Font,
                    SCF * prof.stressPoint(ii).yy,
                    SCF * prof.stressPoint(ii).zz,
                    prof.stressPoint(ii).dir)
                Next


            Case 303        ' Bracing, CHS

                Rect1 = New RectangleF(-SCF * prof.rw1o, SCF * (weld1.p - weld1.aa), SCF * 2 * prof.rw1o, SCF * 2 * prof.rw1o)
                gr.FillEllipse(WeldHatch, Rect1)
                gr.DrawEllipse(BlackPen0, Rect1)

                Rect2 = New RectangleF(-SCF * prof.rw1i, SCF * weld1.p, SCF * 2 * prof.rw1i, SCF * 2 * prof.rw1i)
                gr.FillEllipse(ProfWeldHatch, Rect2)
                gr.DrawEllipse(BlackPen0, Rect2)

                ' For a circular bracing, type 0 becomes 1 and type 2 becomes 3; other types are
                ' left as they are. The symbol drawn below therefore shows the remapped type.
                Select Case weld1.type
                    Case sWtype.Fillet
                        weld1.type = sWtype.V
                    Case sWtype.HV
                        weld1.type = sWtype.PP
                End Select

                ' The symbol offsets are fractions of the outer weld radius, so the symbol moves
                ' with the circle's size.
                DrawWeldSymbol(weld1, 0.72 * SCF * prof.rw1o, 0.3 * SCF * prof.rw1o, "UR")

                For ii = 0 To prof.stressPoint.Count - 1
                    DrawLeaderPoint(ii + 1, Font,
                    SCF * prof.stressPoint(ii).yy,
                    SCF * prof.stressPoint(ii).zz,
                    prof.stressPoint(ii).dir)
                Next

        End Select

        gr.TranslateTransform(-bmpA.Width / 2, 0)
        DrawProfSideView(prof)


        If 1 = 1 Then
            gr.ResetTransform()
            gr.TranslateTransform(OrigoX, OrigoY, MatrixOrder.Append)
            ' Draw profile id information 
            DrawProfId()

        End If

    End Sub

    ''' <summary>
    ''' Draws a side view of the profile end: a plate L wide and h deep with a break notch, a
    ''' hatched strip marking the support, arrows for My, Vz and N, optional cope holes, a hatched
    ''' web strip and small fillet triangles at the flange corners. All coordinates are relative to
    ''' the origin left by the caller.
    ''' </summary>
    Public Sub DrawProfSideView(ByRef prof As sProf)


        Dim i1 As Single



        'First Fag Flange

        'Length of dimension on profile end plane, that shall
        'grow together with chosen scale factor, SCF
        Dim L As Single = 6 * Ext10

        ' The eight points trace the plate clockwise from the top left. The right edge is broken
        ' by a zigzag that starts at 0.6·h.
        ReDim Point(7)

        'First dimension Scale Factor; start at origo
        Point(0).X = 0               ' Top left corner
        Point(0).Y = 0
        Point(1).X = L           ' Top right corner
        Point(1).Y = 0
        ' From start at origo, to L horizontally, this code start here, and a short notch
        Dim uc As Single = L
        ' The notch begins at 60 % of the scaled depth. For example, SCF·h = 200 gives he = 120,
        ' and the zigzag then runs down to 120 + 3·Gap04.
        Dim he As Single = 0.6 * SCF * prof.h
        Dim up As Single = Gap04
        Point(2).X = uc        ' First contact line to column flange
        Point(2).Y = he
        Point(3).X = uc - 2 * up        ' Second contact line to colum flange
        Point(3).Y = he + up
        Point(4).X = uc + 2 * up        ' Third contact line to column flange
        Point(4).Y = he + 2 * up
        Point(5).X = uc        ' Fourth contact linefrom beam flange
        Point(5).Y = he + 3 * up
        Point(6).X = L          ' Bottom right corner
        Point(6).Y = SCF * prof.h
        Point(7).X = 0     ' Bottom left corner
        Point(7).Y = SCF * prof.h

        gr.FillPolygon(PlateHatch1, Point)
        gr.DrawPolygon(BlackPen0, Point)


        ' Top flange thickness, with nice line style
        ' Last field defines line characteristic, factors to tickness 
        ' in the line style
        Select Case prof.Id
            ' The first matching case wins. Hollow, circular and flat sections get dash-dot lines
            ' at the wall thickness. Ids 301–303 match their empty case before the broad 100–320
            ' range, so bracings get no flange lines. All other ids from 100 to 320 get solid
            ' lines.
            Case 141 To 144, 151 To 152, 310
                Dim pen11 = New Pen(Color.Black, 1)
                pen11.DashStyle = DashStyle.DashDot
                gr.DrawLine(pen11, 0, SCF * prof.tf1, L, SCF * prof.tf1)
                gr.DrawLine(pen11, 0, SCF * (prof.h - prof.tf2), L, SCF * (prof.h - prof.tf2))
                pen11.Dispose()

            Case -1
                gr.DrawLine(BlackPen0, 0, SCF * (prof.h - prof.tf2), L, SCF * (prof.h - prof.tf2))

            Case 301 To 303

            Case 100 To 320

                gr.DrawLine(BlackPen0, 0, SCF * prof.tf1, L, SCF * prof.tf1)
                gr.DrawLine(BlackPen0, 0, SCF * (prof.h - prof.tf2), L, SCF * (prof.h - prof.tf2))

        End Select

        'Define part of the section seen here
        gr.DrawLine(BlackPen0, 0, -L / 2, 0, SCF * prof.h + L / 2)


        ' Draw Diagonal
        '       Rectangle 1
        Dim recth As Rectangle
        ' The diagonally hatched strip, Ext10 wide, lies just left of the end line and reaches L/2
        ' beyond the profile at the top and at the bottom.
        recth = New Rectangle(-Ext10, -L / 2, Ext10, SCF * prof.h + L)
        gr.FillRectangle(BackDiagonal, recth)


        ' Draw bending moment arrow MY in text style
        Dim pen1 = New Pen(Color.Black, 3 * 1)
        ' The 5×5 arrow cap sits at the end of each line drawn with pen1.
        Dim capArrow = New AdjustableArrowCap(5, 5)
        pen1.CustomEndCap = capArrow
        ' The arc spans −30° to +30° of an ellipse 2L wide and h high that starts at −0.3L. That
        ' is its right-hand part, and it ends with the arrowhead at the lower point.
        gr.DrawArc(pen1, -0.3F * L, 0, 2 * L, SCF * prof.h, -30, 60)
        gr.DrawString("My", Font_A12b, Blackbrush, 1.8 * L, 0.5 * SCF * prof.h)

        ' Draw shear force arrow VZ in cdText style
        gr.DrawLine(pen1, L + Ext10, SCF * prof.h / 2 - Ext15, L + Ext10, SCF * prof.h / 2 + Ext15)
        gr.DrawString("Vz", Font_A12b, Blackbrush, L + Ext15, 0.5 * SCF * prof.h)
        ' Draw Normal force arrow N in cdText style
        gr.DrawLine(pen1, Ext15, SCF * prof.h / 2, 3 * Ext15, SCF * prof.h / 2)
        gr.DrawString("N", Font_A12b, Blackbrush, Ext30, 0.35 * SCF * prof.h)
        pen1.Dispose() : capArrow.Dispose()


        'Draw cope holes only where both profile and joint have them

        If ProfWeld.respCopehole = True Then
            ' i1 starts at 0 and is set only when both the profile and the joint report cope
            ' holes, so when the holes are absent the web strip below is not shortened.
            If WeldJoint.respCopehole = True Then
                i1 = WeldJoint.Copehole
                ' A quarter circle of radius i1 sweeping 0° to 90° (clockwise in GDI+) sits below
                ' the top flange line. The bottom one sweeps 0° to −90° above the bottom flange
                ' line. The white fill is drawn before the outline.
                gr.FillPie(Whitebrush, -SCF * i1, SCF * prof.tf1 - SCF * i1, 2 * SCF * i1, 2 * SCF * i1, 0, 90)
                gr.DrawPie(BlackPen1, -SCF * i1, SCF * prof.tf1 - SCF * i1, 2 * SCF * i1, 2 * SCF * i1, 0, 90)


                gr.FillPie(Whitebrush, -SCF * i1, SCF * (prof.h - prof.tf2) - SCF * i1, 2 * SCF * i1, 2 * SCF * i1, 0, -90)
                gr.DrawPie(BlackPen1, -SCF * i1, SCF * (prof.h - prof.tf2) - SCF * i1, 2 * SCF * i1, 2 * SCF * i1, 0, -90)
            Else
                i1 = 0
            End If
        End If

        ' The web strip runs between the flanges, less a cope hole at each end. For example, h =
        ' 300, tf1 = tf2 = 10 and i1 = 20 give a height of SCF·(300 − 20 − 40) = SCF·240.
        recth = New Rectangle(0, SCF * (prof.tf1 + i1), Ext05, SCF * (prof.h - prof.tf1 - prof.tf2 - 2 * i1))
        gr.FillRectangle(Horizontal, recth)

        ReDim Point(2)

        Select Case prof.Id
            ' Fillet triangles with legs Gap08 sit at the outer top and bottom corners, pointing
            ' away from the section. Angles get only the bottom one.
            Case 101 To 105, 131 To 132, 141 To 144, 150 To 153, 201 To 202, 210, 220, 221, 301 To 303, 310

                Point(0).X = 0
                Point(0).Y = 0
                Point(1).X = 0
                Point(1).Y = -Gap08
                Point(2).X = Gap08
                Point(2).Y = 0
                gr.FillPolygon(WeldHatch, Point)
                gr.DrawPolygon(Pens.Black, Point)

                Point(0).X = 0
                Point(0).Y = SCF * prof.h
                Point(1).X = 0
                Point(1).Y = SCF * prof.h + Gap08
                Point(2).X = Gap08
                Point(2).Y = SCF * prof.h
                gr.FillPolygon(WeldHatch, Point)
                gr.DrawPolygon(Pens.Black, Point)
            Case 161 To 162
                Point(0).X = 0
                Point(0).Y = SCF * prof.h
                Point(1).X = 0
                Point(1).Y = SCF * prof.h + Gap08
                Point(2).X = Gap08
                Point(2).Y = SCF * prof.h
                gr.FillPolygon(WeldHatch, Point)
                gr.DrawPolygon(Pens.Black, Point)
        End Select


        Select Case prof.Id
            ' Sections with flanges also get fillet triangles on the inner faces of the flanges,
            ' pointing towards the web. Angles get only the bottom flange fillet.
            Case 101 To 105, 131 To 132, 201 To 202, 210, 220, 221

                ' Define first fillet side seen in the top flange cross section
                Point(0).X = 0
                Point(0).Y = SCF * prof.tf1
                Point(1).X = 0
                Point(1).Y = SCF * prof.tf1 + Gap08
                Point(2).X = Gap08
                Point(2).Y = SCF * prof.tf1
                gr.FillPolygon(WeldHatch, Point)
                gr.DrawPolygon(Pens.Black, Point)

                ' Define first fillet side seen in the bottom flange cross section
                Point(0).X = 0
                Point(0).Y = SCF * (prof.h - prof.tf2)
                Point(1).X = 0
                Point(1).Y = SCF * (prof.h - prof.tf2) - Gap08
                Point(2).X = Gap08
                Point(2).Y = SCF * (prof.h - prof.tf2)
                gr.FillPolygon(WeldHatch, Point)
                gr.DrawPolygon(Pens.Black, Point)
            Case 161 To 162

                Point(0).X = 0
                Point(0).Y = SCF * (prof.h - prof.tf2)
                Point(1).X = 0
                Point(1).Y = SCF * (prof.h - prof.tf2) - Gap08
                Point(2).X = Gap08
                Point(2).Y = SCF * (prof.h - prof.tf2)
                gr.FillPolygon(WeldHatch, Point)
                gr.DrawPolygon(Pens.Black, Point)
        End Select

    End Sub

    ''' <summary>
    ''' Draws a simpler side view for bracings only. It has a plain L × h plate, the support strip
    ''' and end line, the same My, Vz and N arrows, and a hatched strip at the end. Other ids draw
    ''' nothing.
    ''' </summary>
    Public Sub DrawProf300View(ByRef prof As sProf)



        'First Fag Flange

        'Length of dimension on profile end plane, that shall
        'grow together with chosen scale factor, SCF
        Dim L As Single = 6 * Ext10

        Select Case prof.Id
            Case 301 To 303
                ' Draw profile view
                Dim recth As Rectangle
                ' The plate is drawn without the break notch that DrawProfSideView adds.
                recth = New Rectangle(0, 0, L, SCF * prof.h)
                gr.FillRectangle(PlateHatch1, recth)
                gr.DrawRectangle(BlackPen0, recth)
                ' Draw Diagonal
                '       Rectangle 1
                recth = New Rectangle(-Ext10, -L / 2, Ext10, SCF * prof.h + L)
                gr.FillRectangle(BackDiagonal, recth)

                gr.DrawLine(BlackPen0, 0, -L / 2, 0, SCF * prof.h + L / 2)

                ' Draw bending moment arrow MY in text style
                Dim pen1 = New Pen(Color.Black, 3)
                Dim capArrow = New AdjustableArrowCap(5, 5)
                pen1.CustomEndCap = capArrow
                gr.DrawArc(pen1, -0.3F * L, 0, 2 * L, SCF * prof.h, -30, 60)
                gr.DrawString("My", Font_A12b, Blackbrush, 1.8 * L, 0.5 * SCF * prof.h)


                ' Draw shear force arrow VZ in cdText style
                gr.DrawLine(pen1, L + Ext10, SCF * prof.h / 2 - Ext15, L + Ext10, SCF * prof.h / 2 + Ext15)
                gr.DrawString("Vz", Font_A12b, Blackbrush, L + Ext15, 0.5 * SCF * prof.h)

                ' Draw Normal force arrow N in cdText style
                gr.DrawLine(pen1, Ext15, SCF * prof.h / 2, 3 * Ext15, SCF * prof.h / 2)
                gr.DrawString("N", Font_A12b, Blackbrush, Ext30, 0.35 * SCF * prof.h)
                pen1.Dispose() : capArrow.Dispose()

                recth = New Rectangle(0, 0, Gap08, SCF * prof.h)
                gr.FillRectangle(Horizontal, recth)

                ' Or evaluates both sides, so the plate id 302 always gets the end weld triangles.
                ' Ids 301 and 303 get them only when the joint reports end welds.
                If prof.Id = 302 Or WeldJoint.respEndweld = True Then
                    ReDim Point(2)
                    ' Define first fillet side seen in the top flange cross section
                    Point(0).X = 0
                    Point(0).Y = 0
                    Point(1).X = 0
                    Point(1).Y = -Gap08
                    Point(2).X = Gap08
                    Point(2).Y = 0
                    gr.FillPolygon(WeldHatch, Point)
                    gr.DrawPolygon(Pens.Black, Point)

                    ' Define first fillet side seen in the bottom flange cross section
                    Point(0).X = 0
                    Point(0).Y = SCF * prof.h
                    Point(1).X = 0
                    Point(1).Y = SCF * prof.h + Gap08
                    Point(2).X = Gap08
                    Point(2).Y = SCF * prof.h
                    gr.FillPolygon(WeldHatch, Point)
                    gr.DrawPolygon(Pens.Black, Point)
                End If

        End Select

    End Sub

    ''' <summary>
    ''' Fills the shared Rect array from prof.RectWeld, scaling each rectangle's y, z, width and
    ''' height by SCF. Z is measured from prof.zmin. Ids outside the list leave Rect as it was.
    ''' </summary>
    Public Sub PrepareDrawWeldRect(ByRef prof As sProf)
        ' This sub should be used also for the ProID
        ' with rolled or end welded section


        Select Case prof.Id
            Case 101 To 105, 131 To 132, 141 To 144, 161 To 162, 201 To 202, 210, 220, 221, 301 To 302, 320, 410 To 411, 700

                ' The horizontal offset is fixed at 0, so y is used as it is. For example, SCF =
                ' 2, zmin = 0 and a weld at y = −50, z = 0, b = 100, h = 5 give RectangleF(−100,
                ' 0, 200, 10).
                Dim y0 As Single = 0
                Dim z0 As Single = prof.zmin

                For ii = 0 To prof.RectWeld.Count - 1
                    ' Each pass resizes Rect to ii + 1 elements, so after the loop it holds
                    ' exactly one rectangle per weld. With an empty list the loop does not run and
                    ' Rect keeps whatever it held before.
                    ReDim Preserve Rect(ii)
                    Rect(ii) = New RectangleF(
                        SCF * (prof.RectWeld(ii).y - y0),
                        SCF * (prof.RectWeld(ii).z - z0),
                        SCF * (prof.RectWeld(ii).b),
                        SCF * (prof.RectWeld(ii).h))
                Next


        End Select


    End Sub

End Class
