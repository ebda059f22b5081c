Imports System.Windows.Forms
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports Globals

Public Class cDrawProf100
    Inherits cDrawUtility

    Public Sub New()
        MyBase.New()
    End Sub

    ''' <summary>
    ''' Passes the target bitmap, font size and graphics object to the cDrawUtility constructor.
    ''' </summary>
    Public Sub New(ByVal bmA As Bitmap, ByVal FontSz As Integer, ByVal g As System.Drawing.Graphics)
        MyBase.New(bmA, FontSz, g)
    End Sub
    Public Sub DrawProf100(prof As GlobalProfile.sProf)
        PrepareDrawBasic()
        PrepareDrawProfile(prof, 0)
        ' zmax and zmin are set to h and 0 before PrepareDrawRect, so that call gets the section's
        ' full height from 0 to h.
        prof.zmax = prof.h
        prof.zmin = 0
        PrepareDrawRect(prof)

        Dim bDraw As Boolean
        ' Each Prepare call fills path, and path2 for hollow sections. That outline is then
        ' hatched with Prof100Hatch and stroked in blue. An Id outside these cases draws no
        ' outline.
        Select Case prof.Id
            Case 101 To 104 ' H rolled
                PrepareDrawHrolled(prof)
                gr.FillPath(GlobalWritePrint.Prof100Hatch, path)
                gr.DrawPath(Pens.Blue, path)
            Case 105 'IPN
                PrepareDrawIPNrolled(prof)
                gr.FillPath(GlobalWritePrint.Prof100Hatch, path)
                gr.DrawPath(Pens.Blue, path)
            Case 131 ' upe rolled
                PrepareDrawUPErolled(prof)
                gr.FillPath(GlobalWritePrint.Prof100Hatch, path)
                gr.DrawPath(Pens.Blue, path)
            Case 132 ' upn rolled
                PrepareDrawUPNrolled(prof)
                gr.FillPath(GlobalWritePrint.Prof100Hatch, path)
                gr.DrawPath(Pens.Blue, path)
            Case 141 To 144 ' RHS
                PrepareDrawRHS(prof)
                gr.FillPath(GlobalWritePrint.Prof100Hatch, path)
                gr.DrawPath(Pens.Blue, path)
                ' Filling the inner path2 with white after the hatch blanks out the hollow
                ' interior, so the hatch must come first.
                gr.FillPath(Brushes.White, path2) ' to put holes
                gr.DrawPath(Pens.Blue, path2)
            Case 161 To 164 ' L rolled
                PrepareDrawLrolled(prof)
                ' The appended shift moves the angle left by half its width b before it is filled.
                ' The angle dimensions below are drawn in this shifted frame, and the opposite
                ' shift follows them.
                gr.TranslateTransform(-SCF * prof.b / 2, 0, MatrixOrder.Append)
                gr.FillPath(GlobalWritePrint.Prof100Hatch, path)
                gr.DrawPath(Pens.Blue, path)
            Case 165
                PrepareDrawBF()
                gr.FillPath(GlobalWritePrint.Prof100Hatch, path)
                gr.DrawPath(Pens.Blue, path)
        End Select


        'dimensions
        If prof.respShow < 20 Then
            Select Case prof.Id
                Case 100 To 105 ' ' tee,ipn section
                    DrawProf100DimXY(prof)
                Case 131, 132
                    DrawProf130DimXY()
                Case 141 To 144 ' rhs section
                    DrawProf140DimXY()
                Case 161 To 164 'angles section
                    DrawProf160DimXY()

                    gr.TranslateTransform(SCF * prof.b / 2, 0, MatrixOrder.Append)
            End Select
        Else
            DrawProfEff()
            Select Case prof.respShow
                Case 20
                Case 21
                Case 22
                Case 23


            End Select
        End If

        bDraw = True
        If bDraw = True Then
            ' Resetting before translating to OrigoX, OrigoY drops the angle shift and any other
            ' offsets, so DrawProfId always works from the same origin.
            gr.ResetTransform()
            gr.TranslateTransform(OrigoX, OrigoY, System.Drawing.Drawing2D.MatrixOrder.Append)
            DrawProfId()
        End If
    End Sub
    ''' <summary>
    ''' These sections are centred on x = 0, so width dimensions start at -b1/2. With b1 = 200 and
    ''' SCF = 0.5, the dimension starts at -50, is 100 long and sits Ext20 above the top at SCF*h.
    ''' </summary>
    Public Sub DrawProf100DimXY(prof As GlobalProfile.sProf)
        Select Case prof.Id
            Case 100 To 105
                DrawCOG(SCF * prof.eyel, SCF * prof.h / 2)
                If prof.respShow = 10 Then
                    DrawDim(-SCF * prof.b1 / 2, SCF * prof.h + [Ext20], SCF * prof.b1, "H", "b")
                    DrawDim(SCF * prof.b1 / 2 + [Ext30], 0, SCF * prof.h, "V", "h")
                    DrawDim(-SCF * prof.tw / 2, SCF * prof.h / 4, SCF * prof.tw, "HR", "tw")
                    DrawDim(-SCF * prof.b1 / 2 - [Gap08], 0, SCF * prof.tf1, "VD", "tf")
                    ' The radius leader is anchored inside the web-to-flange fillet, 0.4 r1 past
                    ' both faces. With tw = 10, tf1 = 15 and r1 = 20, the anchor is (13, 23)
                    ' before scaling.
                    DrawDim(SCF * (prof.tw / 2 + 0.4 * prof.r1), SCF * (prof.tf1 + 0.4 * prof.r1), SCF * prof.r1, "R4", "r")
                Else
                    ' "#0" rounds widths and height to whole numbers, and "#0.0" keeps one decimal
                    ' for thicknesses.
                    DrawDim(-SCF * prof.b1 / 2, SCF * prof.h + [Ext20], SCF * prof.b1, "H", Format(prof.b1, "#0"))
                    DrawDim(SCF * prof.b1 / 2 + [Ext30], 0, SCF * prof.h, "V", Format(prof.h, "#0"))
                    DrawDim(-SCF * prof.tw / 2, SCF * prof.h / 4, SCF * prof.tw, "HR", Format(prof.tw, "#0.0"))
                    DrawDim(-SCF * prof.b1 / 2 - [Gap08], 0, SCF * prof.tf1, "VD", Format(prof.tf1, "#0.0"))
                    DrawDim(SCF * (prof.tw / 2 + 0.4 * prof.r1), SCF * (prof.tf1 + 0.4 * prof.r1), SCF * prof.r1, "R4", CStr(prof.r1))
                End If

        End Select
    End Sub

    ''' <summary>
    ''' Reads Prof rather than a parameter, so Prof must already describe the channel. The web lies
    ''' on the left edge at x = -b1/2, which is why the tw and ey dimensions start there.
    ''' </summary>
    Public Sub DrawProf130DimXY()
        Dim addr As Single
        ' The radius leader sits 0.4 r1 past the web for Id 131 and 0.5 r1 for Id 132. Any other
        ' Id leaves addr at 0.
        If Prof.Id = 131 Then
            addr = 0.4 * Prof.r1
        ElseIf Prof.Id = 132 Then
            addr = 0.5 * Prof.r1
        End If
        If Prof.respShow = 10 Then
            DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext30], SCF * Prof.b1, "H", "b")
            DrawDim(-SCF * Prof.b1 / 2 - [Ext30], 0, SCF * Prof.h, "V", "h")
            DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HR", "tw")
            DrawDim(SCF * Prof.b1 / 2 + [Ext15], 0, SCF * Prof.tf1, "VD", "tf")


            DrawDim(SCF * (-Prof.b1 / 2 + Prof.tw + addr), SCF * (Prof.tf1 + 0.5 * Prof.r1), SCF * Prof.r1, "R4", "r")
            DrawDim(-SCF * Prof.b1 / 2, SCF * 3 * Prof.h / 4, SCF * Prof.et, "HR", "ey")
            ' The centre of gravity lies et in from the web's outer face. With b1 = 100 and et =
            ' 25, it sits at x = -25 before scaling.
            DrawCOG(SCF * (-Prof.b1 / 2 + Prof.et), SCF * Prof.h / 2)
        Else
            DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext30], SCF * Prof.b1, "H", Prof.b1)
            DrawDim(-SCF * Prof.b1 / 2 - [Ext30], 0, SCF * Prof.h, "V", Prof.h)
            DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HR", Prof.tw)
            DrawDim(SCF * Prof.b1 / 2 + [Gap08], 0, SCF * Prof.tf1, "VD", Prof.tf1)

            DrawDim(SCF * (-Prof.b1 / 2 + Prof.tw + addr), SCF * (Prof.tf1 + 0.5 * Prof.r1), SCF * Prof.r1, "R4", Prof.r1)
            DrawDim(-SCF * Prof.b1 / 2, SCF * 3 * Prof.h / 4, SCF * Prof.et, "HR", Prof.et)
            DrawCOG(SCF * (-Prof.b1 / 2 + Prof.et), SCF * Prof.h / 2)
        End If
    End Sub
    Public Sub DrawProf140DimXY()
        If Prof.respShow = 10 Then
            DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b1, "H", "b")
            DrawDim(-SCF * Prof.b1 / 2 - [Ext20], 0, SCF * Prof.h, "V", "h")
            DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HR", "tw")

            ' The outer corner radius label is anchored 0.2 r2 in from the corner at (b1/2, 0).
            DrawDim(SCF * (Prof.b1 / 2 - 0.2 * Prof.r2), SCF * 0.2 * Prof.r2, SCF * Prof.r2, "R1", "ro")
        Else
            DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h + [Ext20], SCF * Prof.b1, "H", Prof.b1)
            DrawDim(-SCF * Prof.b1 / 2 - [Ext20], 0, SCF * Prof.h, "V", Prof.h)
            DrawDim(-SCF * Prof.b1 / 2, SCF * Prof.h / 4, SCF * Prof.tw, "HR", Prof.tw)
            DrawDim(SCF * (Prof.b1 / 2 - 0.2 * Prof.r2), SCF * 0.2 * Prof.r2, SCF * Prof.r2, "R1", Prof.r2)

            DrawCOG(0, SCF * Prof.h / 2)
        End If
    End Sub
    ''' <summary>
    ''' Always writes symbols, whatever respShow holds, and draws in the shifted frame set up by
    ''' DrawProf100. The vertical leg's back is at x = -tw/2, so cy and b are measured from there.
    ''' cz is measured down from the top edge h.
    ''' </summary>
    Public Sub DrawProf160DimXY()
        DrawCOG(SCF * (Prof.cy - Prof.tw / 2), SCF * Prof.ez)
        DrawDim(-SCF * Prof.tw / 2, SCF * Prof.h + [Ext20], SCF * Prof.cy, "H", "cy")
        DrawDim(-SCF * Prof.tw / 2 - [Ext10], SCF * (Prof.h - Prof.cz), SCF * Prof.cz, "V", "cz")
        DrawDim(SCF * Prof.b + [Ext10], 0, SCF * Prof.h, "V", "h")
        DrawDim(-SCF * Prof.tw / 2, SCF * Prof.h + Ext30, SCF * Prof.b, "H", "b")

        DrawDim(-SCF * Prof.tw / 2, SCF * Prof.h / 2, SCF * Prof.tw, "HR", "t ")
        DrawDim(SCF * (Prof.tw / 2 + 0.4 * Prof.r1), SCF * (Prof.h - Prof.tw - 0.4 * Prof.r1), SCF * Prof.r1, "R2", "r")
    End Sub
End Class
