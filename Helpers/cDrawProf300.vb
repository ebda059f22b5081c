Imports Globals

''' <summary>
''' Renders one steel cross-section on the inherited graphics surface by scaling every size by SCF,
''' with x centred on zero and the section starting at y zero. DrawProf300 fills and outlines the
''' shape picked by the profile Id, then calls DrawProf300DimXY to add dimensions and the centre of
''' gravity. Shapes come from the passed profile, but annotation reads GlobalProfile.Prof, so both
''' must describe the same section.
''' </summary>
Public Class cDrawProf300
    Inherits cDrawUtility

    Sub New()
    End Sub
    Sub New(ByVal bmA As Bitmap, ByVal Fontsz As Integer, ByVal g As Graphics)
        MyBase.new(bmA, Fontsz, g)
    End Sub

    Public Sub DrawProf300(prof As GlobalProfile.sProf)

        PrepareDrawBasic()

        PrepareDrawProfile(prof, 0)

        ' An Id not listed here draws no shape, yet the dimension step below still runs.
        Select Case prof.Id
            Case 301, 302
                PrepareDrawRect(prof)
                gr.FillRectangles(Prof300Hatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)
            Case 303
                ' The bounding square of side d, with its left edge at -d/2, centres the circle on
                ' x zero. For example, d = 40 and SCF = 2 give the rectangle (-40, 0, 80, 80).
                Rect1 = New RectangleF(-SCF * prof.d / 2, 0, SCF * prof.d, SCF * prof.d)
                gr.FillEllipse(Prof300Hatch, Rect1)
                gr.DrawEllipse(BlackPen0, Rect1)
            Case 150, 151, 152, 310
                Rect1 = New RectangleF(-SCF * prof.d / 2, 0, SCF * prof.d, SCF * prof.d)
                gr.FillEllipse(Prof300Hatch, Rect1)
                gr.DrawEllipse(BlackPen0, Rect1)
                ' The inner circle is inset by the wall thickness t on every side. Its white fill
                ' over the outer fill leaves a ring. For example, d = 100 and t = 10 give x = -40,
                ' y = 10 and size 80, each times SCF.
                Rect2 = New RectangleF(-SCF * (prof.d / 2 - prof.t),
                                        SCF * prof.t,
                                        SCF * (prof.d - 2 * prof.t),
                                        SCF * (prof.d - 2 * prof.t))
                gr.FillEllipse(WhiteHatch, Rect2)
                gr.DrawEllipse(Blackpen0, Rect2)
            ' This draws the same rectangles as 301/302. Only the annotation differs.
            Case 320
                PrepareDrawRect(prof)
                gr.FillRectangles(Prof300Hatch, Rect)
                gr.DrawRectangles(BlackPen0, Rect)
        End Select

        DrawProf300DimXY()

    End Sub

    Sub DrawProf300DimXY()
        Select Case GlobalProfile.Prof.Id
            Case 301
                ' A value of 10 labels sides with the symbols b and h. Any other value prints
                ' measured sizes rounded to whole numbers by "#0".
                If GlobalProfile.Prof.respShow = 10 Then
                    DrawDim(-SCF * GlobalProfile.Prof.b / 2, SCF * GlobalProfile.Prof.h + Ext15, SCF * GlobalProfile.Prof.b, "H", "b")
                    DrawDim(SCF * GlobalProfile.Prof.b / 2 + Ext30, 0, SCF * GlobalProfile.Prof.h, "V", "h")
                    DrawCOG(0, SCF * GlobalProfile.Prof.h / 2)
                Else
                    DrawDim(-SCF * GlobalProfile.Prof.b / 2, SCF * GlobalProfile.Prof.h + Ext15, SCF * GlobalProfile.Prof.b, "H", Format(GlobalProfile.Prof.b, "#0"))
                    DrawDim(SCF * GlobalProfile.Prof.b / 2 + Ext30, 0, SCF * GlobalProfile.Prof.h, "V", Format(GlobalProfile.Prof.h, "#0"))
                    DrawCOG(0, SCF * GlobalProfile.Prof.h / 2)
                End If
            Case 302
                DrawDim(-SCF * GlobalProfile.Prof.b / 2, SCF * GlobalProfile.Prof.h + Ext15, SCF * GlobalProfile.Prof.b, "H", "b")
                DrawDim(SCF * GlobalProfile.Prof.b / 2 + Ext15, 0, SCF * GlobalProfile.Prof.h, "V", "h")
                DrawCOG(0, SCF * GlobalProfile.Prof.h / 2)
            Case 303
                DrawDim(-SCF * GlobalProfile.Prof.d / 2, SCF * GlobalProfile.Prof.d + Ext15, SCF * GlobalProfile.Prof.d, "H", "D")
                DrawCOG(0, SCF * GlobalProfile.Prof.d / 2)
            Case 150, 151, 152, 310
                DrawDim(-SCF * GlobalProfile.Prof.d / 2, SCF * GlobalProfile.Prof.d + Ext15, SCF * GlobalProfile.Prof.d, "H", "d")
                ' The "HR" dimension spans the wall from x = d/2 - t to d/2 at mid-height.
                DrawDim(SCF * (GlobalProfile.Prof.d / 2 - GlobalProfile.Prof.t), SCF * GlobalProfile.Prof.d / 2, SCF * GlobalProfile.Prof.t, "HR", "t")
                DrawCOG(0, SCF * GlobalProfile.Prof.d / 2)
            Case 320
                Dim t1 As String = "Note: The profile is calculated as a double symmetric welded I-profile"
                ' The note is measured so it can be centred on x zero, Ext05 past the section
                ' height.
                stringSize = gr.MeasureString(t1, Font)
                gr.DrawString(t1, Font, Blackbrush, -stringSize.Width / 2, SCF * GlobalProfile.Prof.h + Ext05)
                DrawCOG(0, SCF * GlobalProfile.Prof.h / 2)
        End Select

    End Sub

End Class
