Imports Globals

''' <summary>
''' Draws the cross-section for profile Ids 401 to 405, 410 and 411: a hatched top plate, then
''' flanges or rectangles placed against it, then dimensions, the centre of gravity and the profile
''' name. Every routine reads GlobalProfile.Prof directly instead of taking the profile as an
''' argument.
''' </summary>
Public Class cDrawProf400
    Inherits cDrawUtility

    Public Sub New()

    End Sub


    ''' <summary>
    ''' Hands the bitmap, font size and Graphics to cDrawUtility, which supplies the scale SCF, the
    ''' offsets, gr, path, Rect and the DrawDim and DrawCOG helpers used below.
    ''' </summary>
    Public Sub New(ByVal bmA As Bitmap, ByVal FontSz As Integer, ByVal g As Graphics)
        MyBase.New(bmA, FontSz, g)
    End Sub


    ''' <summary>
    ''' Labels the 401 to 404 shapes. It runs after DrawProf400 has shifted gr by the scaled plate
    ''' thickness, so y = 0 here is the plate's far edge, not the plate origin.
    ''' </summary>
    Sub DrawProfDim401()

        ' Model sizes are multiplied by SCF, but the Ext and Gap offsets are added outside the
        ' product, so dimension lines stay a fixed drawing distance from the shape at any scale.
        DrawDim(SCF * GlobalProfile.Prof.stb + Ext20, 0, SCF * GlobalProfile.Prof.sth, "V", "h")
        ' The width line starts at -tw/2 because the web is centred on x = 0, so the flange runs
        ' from the web's left face out to b.
        DrawDim(-SCF * GlobalProfile.Prof.sttw / 2, SCF * GlobalProfile.Prof.sth + Ext30, SCF * GlobalProfile.Prof.stb, "H", "b")
        DrawDim(-SCF * GlobalProfile.Prof.sttw / 2, SCF * GlobalProfile.Prof.sth / 2, SCF * GlobalProfile.Prof.sttw, "HR", "tw ")
        ' The tf line is placed at sth - sttf so it spans only the flange thickness at the free
        ' end of the web.
        DrawDim(SCF * GlobalProfile.Prof.stb + Gap08, SCF * (GlobalProfile.Prof.sth - GlobalProfile.Prof.sttf), SCF * GlobalProfile.Prof.sttf, "VD", "tf")
        ' ezel is measured from the plate origin, so plt is subtracted to return to the shifted
        ' frame. With plt = 10 and ezel = 45, the marker lands at SCF*35, which is 45 from the
        ' plate origin.
        DrawCOG(0, SCF * (GlobalProfile.Prof.ezel - GlobalProfile.Prof.plt))
        ' Starts at -SCF*plt, back at the plate origin, so the ezel dimension covers the plate and
        ' the part of the web up to the centre of gravity.
        DrawDim(-Ext20, -SCF * GlobalProfile.Prof.plt, SCF * GlobalProfile.Prof.ezel, "V", Format(GlobalProfile.Prof.ezel, "#0.0"))

    End Sub

    ''' <summary>
    ''' Same as DrawProfDim401, but without the b and tf lines, which are not drawn for 405.
    ''' </summary>
    Sub DrawProfDim405()

        DrawDim(SCF * GlobalProfile.Prof.stb + Ext20, 0, SCF * GlobalProfile.Prof.sth, "V", "h")
        DrawDim(-SCF * GlobalProfile.Prof.sttw / 2, SCF * GlobalProfile.Prof.sth / 2, SCF * GlobalProfile.Prof.sttw, "HR", "tw ")
        DrawCOG(0, SCF * (GlobalProfile.Prof.ezel - GlobalProfile.Prof.plt))
        DrawDim(-Ext20, -SCF * GlobalProfile.Prof.plt, SCF * GlobalProfile.Prof.ezel, "V", Format(GlobalProfile.Prof.ezel, "#0.0"))

    End Sub

    ''' <summary>
    ''' Labels the rectangle-built profiles 410 and 411. An Id outside its cases draws nothing here.
    ''' </summary>
    Sub DrawProfDim400()

        Select Case GlobalProfile.Prof.Id

            Case 410 'Flat at top, straight sides
                ' For these Ids stez is used directly as the centre-of-gravity height in the
                ' shifted frame, with no plate correction.
                DrawCOG(0, SCF * GlobalProfile.Prof.stez)
                ' respShow = 10 labels dimensions with symbols. Any other value below 20 prints
                ' the numeric sizes instead.
                If GlobalProfile.Prof.respShow = 10 Then
                    DrawDim(-SCF * (GlobalProfile.Prof.sttw / 2 + GlobalProfile.Prof.sta), SCF * GlobalProfile.Prof.sth + Ext20, SCF * GlobalProfile.Prof.stb, "H", "b")
                    DrawDim(-SCF * GlobalProfile.Prof.sta - Ext20, 0, SCF * GlobalProfile.Prof.sth, "V", "h")
                    DrawDim(-SCF * GlobalProfile.Prof.sttw / 2, SCF * GlobalProfile.Prof.sth / 4, SCF * GlobalProfile.Prof.sttw, "HR", "tw")
                    DrawDim(SCF * (GlobalProfile.Prof.stb - GlobalProfile.Prof.sta) + Ext15, SCF * (GlobalProfile.Prof.sth - GlobalProfile.Prof.sttf), SCF * GlobalProfile.Prof.sttf, "VD", "tf")
                    ' The a dimension is skipped when sta is zero, because a zero-length dimension
                    ' would collapse onto the web face.
                    If GlobalProfile.Prof.sta <> 0 Then
                        DrawDim(-SCF * (GlobalProfile.Prof.sttw / 2 + GlobalProfile.Prof.sta), SCF * 3 * GlobalProfile.Prof.sth / 4, SCF * GlobalProfile.Prof.sta, "HL", "a")
                    End If

                Else
                    ' CStr prints the raw value with no fixed decimals, unlike the "#0.0" format
                    ' used for ezel.
                    DrawDim(-SCF * (GlobalProfile.Prof.sttw / 2 + GlobalProfile.Prof.sta), SCF * GlobalProfile.Prof.sth + Ext20, SCF * GlobalProfile.Prof.stb, "H", CStr(GlobalProfile.Prof.stb))
                    DrawDim(-SCF * GlobalProfile.Prof.sta - Ext20, 0, SCF * GlobalProfile.Prof.sth, "V", CStr(GlobalProfile.Prof.sth))
                    DrawDim(-SCF * GlobalProfile.Prof.sttw / 2, SCF * GlobalProfile.Prof.sth / 4, SCF * GlobalProfile.Prof.sttw, "HR", CStr(GlobalProfile.Prof.sttw))
                    DrawDim(SCF * (GlobalProfile.Prof.stb - GlobalProfile.Prof.sta) + Ext15, SCF * (GlobalProfile.Prof.sth - GlobalProfile.Prof.sttf), SCF * GlobalProfile.Prof.sttf, "VD", CStr(GlobalProfile.Prof.sttf))
                    If GlobalProfile.Prof.sta <> 0 Then
                        DrawDim(-SCF * (GlobalProfile.Prof.sttw / 2 + GlobalProfile.Prof.sta), SCF * 3 * GlobalProfile.Prof.sth / 4, SCF * GlobalProfile.Prof.sta, "HL", CStr(GlobalProfile.Prof.sta))
                    End If
                End If


            ' The red dots mark reference points 1 and 2 at the right-hand ends of flange 1 (at y
            ' = 0) and flange 2 (at y = h).
            Case 411 'Two symmetric ellipse

                DrawCOG(0, SCF * GlobalProfile.Prof.stez)
                gr.FillEllipse(GlobalWritePrint.Redbrush, SCF * GlobalProfile.Prof.b1 / 2 - Gap02, 0 - Gap02, 2 * Gap02, 2 * Gap02)
                DrawText("1", SCF * GlobalProfile.Prof.b1 / 2, 0, "UR")
                gr.FillEllipse(GlobalWritePrint.Redbrush, SCF * GlobalProfile.Prof.b2 / 2 - Gap02, SCF * GlobalProfile.Prof.h - Gap02, 2 * Gap02, 2 * Gap02)
                DrawText("2", SCF * GlobalProfile.Prof.b2 / 2, SCF * GlobalProfile.Prof.h, "DR")

                If GlobalProfile.Prof.respShow = 10 Then
                    DrawDim(-SCF * GlobalProfile.Prof.b2 / 2, SCF * GlobalProfile.Prof.h + Ext20, SCF * GlobalProfile.Prof.b2, "H", "b2")
                    DrawDim(-SCF * GlobalProfile.Prof.b1 / 2, -Ext20, SCF * GlobalProfile.Prof.b1, "H", "b1")
                    ' The h dimension clears whichever flange is wider. With b1 = 200 and b2 =
                    ' 300, it sits at SCF*150 + Ext20.
                    Dim bb As Single = Math.Max(GlobalProfile.Prof.b1, GlobalProfile.Prof.b2)
                    DrawDim(SCF * bb / 2 + Ext20, 0, SCF * GlobalProfile.Prof.h, "V", "h")
                    DrawDim(-SCF * GlobalProfile.Prof.tw / 2, SCF * GlobalProfile.Prof.h / 4, SCF * GlobalProfile.Prof.tw, "HR", "tw")
                    ' The tf1 and tf2 labels sit just outside the left tip of their own flange,
                    ' one at the top edge and one at the bottom edge.
                    DrawDim(-SCF * GlobalProfile.Prof.b1 / 2 - Ext15, 0, SCF * GlobalProfile.Prof.tf1, "VD", "tf1")
                    DrawDim(-SCF * GlobalProfile.Prof.b2 / 2 - Ext15, SCF * (GlobalProfile.Prof.h - GlobalProfile.Prof.tf2), SCF * GlobalProfile.Prof.tf2, "VU", "tf2")
                    ' The ez line is drawn at b1/4 to the right when the section is wider than it
                    ' is tall, and mirrored to the left otherwise.
                    If GlobalProfile.Prof.bmax > GlobalProfile.Prof.hmax Then
                        DrawDim(SCF * GlobalProfile.Prof.b1 / 4, 0, SCF * GlobalProfile.Prof.ezel, "V", "ez")
                    Else
                        DrawDim(-SCF * GlobalProfile.Prof.b1 / 4, 0, SCF * GlobalProfile.Prof.ezel, "V", "ez")
                    End If

                Else
                    ' Same layout as the symbolic branch, but widths and height are printed with
                    ' "#0" and thicknesses with "#0.0".
                    DrawDim(-SCF * GlobalProfile.Prof.b2 / 2, SCF * GlobalProfile.Prof.h + Ext20, SCF * GlobalProfile.Prof.b2, "H", Format(GlobalProfile.Prof.b2, "#0"))
                    DrawDim(-SCF * GlobalProfile.Prof.b1 / 2, -Ext20, SCF * GlobalProfile.Prof.b1, "H", Format(GlobalProfile.Prof.b1, "#0"))
                    Dim bb As Single = Math.Max(GlobalProfile.Prof.b1, GlobalProfile.Prof.b2)
                    DrawDim(SCF * bb / 2 + Ext20, 0, SCF * GlobalProfile.Prof.h, "V", Format(GlobalProfile.Prof.h, "#0"))
                    DrawDim(-SCF * GlobalProfile.Prof.tw / 2, SCF * GlobalProfile.Prof.h / 4, SCF * GlobalProfile.Prof.tw, "HR", Format(GlobalProfile.Prof.tw, "#0.0"))
                    DrawDim(-SCF * GlobalProfile.Prof.b1 / 2 - Ext15, 0, SCF * GlobalProfile.Prof.tf1, "VD", Format(GlobalProfile.Prof.tf1, "#0.0"))
                    DrawDim(-SCF * GlobalProfile.Prof.b2 / 2 - Ext15, SCF * (GlobalProfile.Prof.h - GlobalProfile.Prof.tf2), SCF * GlobalProfile.Prof.tf2, "VU", Format(GlobalProfile.Prof.tf2, "#0.0"))
                    If GlobalProfile.Prof.bmax > GlobalProfile.Prof.hmax Then
                        DrawDim(SCF * GlobalProfile.Prof.b1 / 4, 0, SCF * GlobalProfile.Prof.ezel, "V", Format(GlobalProfile.Prof.ezel, "#0.0"))
                    Else
                        DrawDim(-SCF * GlobalProfile.Prof.b1 / 4, 0, SCF * GlobalProfile.Prof.ezel, "V", Format(GlobalProfile.Prof.ezel, "#0.0"))
                    End If
                End If

            Case 412 'One symmetric ellipse

        End Select

    End Sub

    ''' <summary>
    ''' Draws from GlobalProfile.Prof alone, so the caller must have loaded that global with the
    ''' profile to be drawn.
    ''' </summary>
    Public Sub DrawProf400()

        PrepareDrawBasic()
        ' The basic setup must run before any gr, path or Rect use, because those are prepared by
        ' the base class.
        PrepareDrawProfile(GlobalProfile.Prof, 0)

        'Local Y and z are equal to GLOBAL y and z

        ' Rectangle takes integers, so the scaled plate size is converted and rounded. The plate
        ' is centred on x = 0 and starts at y = 0.
        Dim Rplate As New Rectangle(-SCF * GlobalProfile.Prof.plb / 2, 0, SCF * GlobalProfile.Prof.plb, SCF * GlobalProfile.Prof.plt)
        gr.FillRectangle(GlobalWritePrint.Prof200Hatch, Rplate)
        gr.DrawRectangle(GlobalWritePrint.BlackPen0, Rplate)

        'Read indim of profile
        If GlobalProfile.Prof.respShow = 10 Then
            ' In this branch the width line is offset by -Ext20 and the thickness line by +Ext20
            ' beyond the plate's right edge.
            DrawDim(-SCF * GlobalProfile.Prof.plb / 2, -Ext20, SCF * GlobalProfile.Prof.plb, "H", "b")
            DrawDim(SCF * GlobalProfile.Prof.plb / 2 + Ext20, 0, SCF * GlobalProfile.Prof.plt, "VD", "t")
        Else
            DrawDim(-SCF * GlobalProfile.Prof.plb / 2, -Ext20, SCF * GlobalProfile.Prof.plb, "H", CStr(GlobalProfile.Prof.plb))
            DrawDim(SCF * GlobalProfile.Prof.plb / 2 + Ext20, 0, SCF * GlobalProfile.Prof.plt, "VD", CStr(GlobalProfile.Prof.plt))
        End If

        ' Only 401 to 405 and 410/411 add geometry under the plate. Any other Id leaves just the
        ' plate.
        Select Case GlobalProfile.Prof.Id
            Case 401 To 405 'Two flanges
                ' MatrixOrder.Append applies the shift after the transform already set up, moving
                ' all following geometry by the scaled plate thickness so it abuts the plate
                ' instead of overlapping it.
                gr.TranslateTransform(0, SCF * GlobalProfile.Prof.plt, Drawing2D.MatrixOrder.Append)
                ' 405 builds its path with PrepareDrawBF. 401 to 404 share PrepareDrawLrolled.
                If GlobalProfile.Prof.Id = 405 Then
                    PrepareDrawBF()
                Else
                    PrepareDrawLrolled(GlobalProfile.Prof)
                End If
                gr.FillPath(GlobalWritePrint.Prof100Hatch, path)
                gr.DrawPath(Pens.Blue, path)

            ' Both Ids are drawn as the rectangle array filled by PrepareDrawRect, not as a path.
            Case 410, 411 'Arc with flat on top
                gr.TranslateTransform(0, SCF * GlobalProfile.Prof.plt, Drawing2D.MatrixOrder.Append)
                PrepareDrawRect(GlobalProfile.Prof)
                gr.FillRectangles(GlobalWritePrint.Prof100Hatch, Rect)
                gr.DrawRectangles(GlobalWritePrint.BlackPen0, Rect)
        End Select

        ' respShow below 20 gives the dimensioned drawing. From 20 upward, the effective-section
        ' view is drawn with the centre of gravity at the current origin.
        If GlobalProfile.Prof.respShow < 20 Then
            Select Case GlobalProfile.Prof.Id
                Case 401 To 404
                    DrawProfDim401()
                Case 405
                    DrawProfDim405()
                Case 410
                    DrawProfDim400()
                Case 411
                    DrawProfDim400()
            End Select
        Else

            DrawProfEff()
            DrawCOG(0, 0)
        End If

        Dim doDrawText As Boolean = True
        If doDrawText Then
            'Write text of profile
            gr.ResetTransform()

            ' Drawn after ResetTransform, so Gap05 is measured from the bitmap corner and is
            ' unaffected by the plate shift or scaling.
            DrawTextBox(GlobalProfile.Prof.Name, Gap05, Gap05, "R", "B")
        End If
    End Sub

End Class
