Imports Globals

''' <summary>
''' Draws solid bars, rectangular for Ids 601 to 611 and round for 612, each centred on x = 0 with
''' its top at y = 0, then adds dimensions and the centre of gravity.
''' </summary>
Public Class cDrawProf600
    Inherits cDrawUtility

    Public Sub New()

    End Sub


    Public Sub New(ByVal bmA As Bitmap, ByVal FontSz As Integer, ByVal g As Graphics)
        MyBase.New(bmA, FontSz, g)
    End Sub


    Public Sub DrawProf600(ByVal prof As GlobalProfile.sProf)

        PrepareDrawBasic()
        PrepareDrawProfile(prof, 0)

        ' Any other Id draws no shape, but its dimensions are still attempted.
        Select Case prof.Id
            Case 601 To 611
                ' ReDim Preserve to index 0 leaves exactly one rectangle, so the array fill and
                ' outline calls draw only this bar.
                ReDim Preserve Rect(0)
                Rect(0) = New RectangleF(SCF * -prof.b / 2, 0, SCF * prof.b, SCF * prof.h)
                gr.FillRectangles(GlobalWritePrint.Prof600Hatch, Rect)
                gr.DrawRectangles(GlobalWritePrint.BlackPen0, Rect)

            ' The circle's bounding square has side d and spans x from -d/2 to d/2.
            Case 612
                Rect1 = New RectangleF(-SCF * prof.d / 2, 0, SCF * prof.d, SCF * prof.d)
                gr.FillEllipse(GlobalWritePrint.Prof600Hatch, Rect1)
                gr.DrawEllipse(GlobalWritePrint.BlackPen0, Rect1)

        End Select

        DrawDimXYProf600()

    End Sub

    ''' <summary>
    ''' Reads GlobalProfile.Prof rather than the shape's argument, so the two must describe the same
    ''' profile.
    ''' </summary>
    Public Sub DrawDimXYProf600()

        Select Case GlobalProfile.Prof.Id
            Case 600 To 611
                DrawDim(-SCF * GlobalProfile.Prof.b / 2, SCF * GlobalProfile.Prof.h + Ext20, SCF * GlobalProfile.Prof.b, "H", "b")
                DrawDim(SCF * GlobalProfile.Prof.b / 2 + Ext20, 0, SCF * GlobalProfile.Prof.h, "V", "h")
                ' A solid symmetric section has its centre of gravity at mid-height. With h = 80,
                ' it is drawn at SCF*40.
                DrawCOG(0, SCF * GlobalProfile.Prof.h / 2)

            Case 612
                DrawDim(SCF * GlobalProfile.Prof.d / 2 + Ext20, 0, SCF * GlobalProfile.Prof.d, "V", "d")
                DrawCOG(0, SCF * GlobalProfile.Prof.d / 2)

        End Select

    End Sub


End Class
