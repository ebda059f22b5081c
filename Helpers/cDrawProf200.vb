Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Globals
''' <summary>
''' Draws plate sections as a set of rectangles rather than a path, then adds dimensions or the
''' DrawProfEff output.
''' </summary>
Public Class cDrawProf200
    Inherits cDrawUtility
#Region "Draw Profiles"
    Public Sub New()
        MyBase.New()
    End Sub

    Public Sub New(ByVal bmA As Bitmap, ByVal Fontsz As Integer, ByVal g As System.Drawing.Graphics)
        MyBase.New(bmA, Fontsz, g)
    End Sub

    Public Sub DrawProf200(prof As GlobalProfile.sProf)
        PrepareDrawBasic()
        PrepareDrawProfile(prof, 0)
        PrepareDrawRect(prof)
        ' Rect is drawn as prepared, so PrepareDrawRect must run before these two calls.
        gr.FillRectangles(GlobalWritePrint.Prof200Hatch, Rect)
        gr.DrawRectangles(GlobalWritePrint.BlackPen0, Rect)
        If (prof.respShow < 20) Then
            DrawProf200DimXY()
        Else
            DrawProfEff()
        End If
    End Sub
    ''' <summary>
    ''' respShow = 10 gives symbolic labels for Ids 201 and 202. Ids 210, 220 and 221 always use
    ''' symbols, and 203 draws nothing.
    ''' </summary>
    Public Sub DrawProf200DimXY()
        Select Case Prof.Id
            Case 201 ' plate
                If Prof.respShow = 10 Then
                    DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b1, "H", "b")
                    DrawDim(SCF * Prof.b1 / 2 + Ext20, 0, SCF * Prof.h, "V", "h")
                    DrawDim(-SCF * Prof.tw / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HR", "tw")
                    DrawDim(-SCF * Prof.b1 / 2 - [Ext15], 0, SCF * Prof.tf1, "VD", "tf")
                Else
                    DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b1, "H", Format(Prof.b1, "#0"))
                    DrawDim(SCF * Prof.b1 / 2 + Ext20, 0, SCF * Prof.h, "V", Format(Prof.h, "#0"))
                    DrawDim(-SCF * Prof.tw / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HR", Format(Prof.tw, "#0.0"))
                    DrawDim(-SCF * Prof.b1 / 2 - [Ext15], 0, SCF * Prof.tf1, "VD", Format(Prof.tf1, "#0.0"))
                End If
                DrawCOG(SCF * Prof.eyel, SCF * Prof.h / 2)
            Case 202 ' L
                ' Red dots mark two points: 1 at the right end of the bottom plate (b1/2, 0) and 2
                ' at the right end of the top plate (b2/2, h). Each number is written beside its
                ' dot.
                gr.FillEllipse(GlobalWritePrint.Redbrush, SCF * Prof.b1 / 2 - Gap02, 0 - Gap02, 2 * Gap02, 2 * Gap02)
                DrawText("1", SCF * Prof.b1 / 2, 0, "UR")
                gr.FillEllipse(GlobalWritePrint.Redbrush, SCF * Prof.b2 / 2 - Gap02, SCF * Prof.h - Gap02, 2 * Gap02, 2 * Gap02)
                DrawText("2", SCF * Prof.b2 / 2, SCF * Prof.h, "DR")
                DrawCOGEZ(SCF * Prof.eyel, Prof.ezel)
                If Prof.respShow = 10 Then
                    DrawDim(-SCF * Prof.b2 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b2, "H", "b2")
                    ' The two plates can differ in width, so b1 is dimensioned Ext20 below the
                    ' bottom edge and b2 above the top.
                    DrawDim(-SCF * Prof.b1 / 2, -Ext20, SCF * Prof.b1, "H", "b1")
                    Dim bb As Single
                    ' The height dimension goes outside the wider plate. With b1 = 300 and b2 =
                    ' 200, bb = 300, so it sits at SCF*150 + Ext20 and clears both plates.
                    bb = Math.Max(Prof.b1, Prof.b2)
                    DrawDim(SCF * bb / 2 + Ext20, 0, SCF * Prof.h, "V", "h")
                    DrawDim(-SCF * Prof.tw / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HR", "tw")
                    DrawDim(-SCF * Prof.b1 / 2 - [Ext15], 0, SCF * Prof.tf1, "VD", "tf1")
                    ' tf2 is measured from h - tf2 up to the top edge, matching tf1 measured up
                    ' from 0.
                    DrawDim(-SCF * Prof.b2 / 2 - [Ext15], SCF * (Prof.h - Prof.tf2), SCF * Prof.tf2, "VU", "tf2")
                Else
                    DrawDim(-SCF * Prof.b2 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b2, "H", Format(Prof.b2, "#0"))
                    DrawDim(-SCF * Prof.b1 / 2, -Ext20, SCF * Prof.b1, "H", Format(Prof.b1, "#0"))
                    Dim bb As Single
                    bb = Math.Max(Prof.b1, Prof.b2)
                    DrawDim(SCF * bb / 2 + Ext20, 0, SCF * Prof.h, "V", Format(Prof.h, "#0"))
                    DrawDim(-SCF * Prof.tw / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HR", Format(Prof.tw, "#0.0"))
                    DrawDim(-SCF * Prof.b1 / 2 - [Ext15], 0, SCF * Prof.tf1, "VD", Format(Prof.tf1, "#0.0"))
                    DrawDim(-SCF * Prof.b2 / 2 - [Ext15], SCF * (Prof.h - Prof.tf2), SCF * Prof.tf2, "VU", Format(Prof.tf2, "#0.0"))
                End If
            Case 203 ' T
            Case 210 ' U
                DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b1, "H", "b")
                DrawDim(SCF * Prof.b1 / 2 + Ext30, 0, SCF * Prof.h, "V", "h")
                DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HL", "tw")
                DrawDim(-SCF * Prof.b1 / 2 - [Ext15], 0, SCF * Prof.tf1, "VD", "tf")
                ' The ey dimension runs from the left edge to the centre of gravity. With b1 = 100
                ' and eyel = -20, it is 30 long and ends at x = -20, where DrawCOG marks the
                ' point.
                DrawDim(-SCF * Prof.b1 / 2, SCF * 3 * Prof.h / 4, SCF * (Prof.b1 / 2 + Prof.eyel), "HR", "ey")
                DrawCOG(SCF * Prof.eyel, SCF * Prof.h / 2)
            Case 220 ' IPE
                DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b1, "H", "b")
                DrawDim(SCF * Prof.b1 / 2 + Ext30, 0, SCF * Prof.h, "V", "h")
                DrawDim(SCF * (-Prof.b1 / 2 + Prof.a), SCF * Prof.h / 4, SCF * Prof.tw, "HR", "tw")
                DrawDim(-SCF * Prof.b1 / 2 - [Ext15], 0, SCF * Prof.tf1, "VD", "tf")
                DrawCOG(SCF * Prof.eyel, SCF * Prof.ezel)
            Case 221 ' L Rolled
                DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b1, "H", "b")
                DrawDim(SCF * Prof.b1 / 2 + Ext30, 0, SCF * Prof.h, "V", "h")
                ' The web sits a in from the left edge, so its thickness dimension starts at -b1/2
                ' + a. The matching distance a on the right is drawn only when a is not zero.
                DrawDim(SCF * (-Prof.b1 / 2 + Prof.a), SCF * Prof.h / 4, SCF * Prof.tw, "HR", "tw")
                DrawDim(-SCF * Prof.b1 / 2 - [Ext15], 0, SCF * Prof.tf1, "VD", "tf")
                If Prof.a <> 0 Then
                    DrawDim(SCF * (Prof.b1 / 2 - Prof.a), SCF * Prof.h / 4, SCF * Prof.a, "HR", "a")
                End If
                DrawCOG(SCF * Prof.eyel, SCF * Prof.ezel)
        End Select
    End Sub
#End Region
End Class
