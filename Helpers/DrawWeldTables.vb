Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Globals

''' <summary>
''' Draws weld result tables onto the inherited bitmap through the inherited graphics. Text is
''' placed at x positions held in the inherited Col list, and the inherited Row moves down by
''' RowHeight for each line. Every table follows the same pattern: fill Col with evenly spaced x
''' positions, write label/value pairs row by row, and colour utilisation factors red above 1 and
''' green otherwise.
''' </summary>
Public Class DrawWeldTables
    Inherits cDrawUtility

    ''' <summary>
    ''' Leaves all drawing state to cDrawUtility's parameterless constructor; every drawing method
    ''' here reads bmpA, gr, the fonts and the layout values from the base class.
    ''' </summary>
    Public Sub New()

    End Sub
    ''' <summary>
    ''' Hands the target bitmap, font size and graphics straight to cDrawUtility; this class
    ''' declares no fields of its own, so all layout state lives in the base.
    ''' </summary>
    Public Sub New(ByVal bmA As Bitmap, ByVal Fontsz As Integer, ByVal g As Graphics)
        MyBase.New(bmA, Fontsz, g)
    End Sub

    ''' <summary>
    ''' Entry point for one weld's detail page. It resets Row to the top, writes the material and
    ''' plate-stress header, then hands over to DrawDetailTable3 for type 4 welds (separate left and
    ''' right values) or DrawDetailTable2 for all others. Both continue from the Row left here, and
    ''' gap is only passed through for their weld-control section.
    ''' </summary>
    Public Sub DrawDetailTable(ByVal weld As GlobalWeld.sWeld, ByVal gap As Single)


        Dim i As Integer


        ' Called here but not in DrawDetailTable2 or DrawDetailTable3, so those two rely on this
        ' method or their caller having done the basic drawing setup.
        PrepareDrawBasic()

        Dim BasePoint As Single
        Dim Col10 As Single
        ' Splits the bitmap width into four column widths; six positions are added, so Col(4) and
        ' Col(5) lie at or past the right edge. Example: an 800-pixel-wide bitmap with Ext10 of 10
        ' gives positions 10, 210, 410, 610, 810 and 1010.
        Col10 = bmpA.Width / 4

        BasePoint = Ext10

        ' Col is appended to, not replaced, and only Col(0) and Col(1) are read afterwards, so
        ' labels and values land at the first two positions in the list.
        For i = 0 To 5
            Col.Add(BasePoint)
            BasePoint += Col10
        Next
        ' header
        Row = 0
        ' Row starts from zero, so the first line is drawn one RowHeight down, leaving an empty
        ' strip at the top of the bitmap.
        Row += RowHeight
        gr.DrawString("Id:", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weld.id, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("Material", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weld.MatName, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("fuk =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.fuk, "#0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("gm2 =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        ' gm2 comes from the global weld setup, not from the weld, so every table shows the same
        ' partial factor whichever weld is drawn.
        gr.DrawString(Format(GlobalSetupSteelWeld.SetupWeld.gm2, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("betaw =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.betaweld, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += 2 * RowHeight
        gr.DrawString("Plate stress:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
        Row += RowHeight
        gr.DrawString("t =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.t, "#0.0") + " mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("Sig  =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.Sig, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        ' Weld number 3 has no Tau row; the line is skipped and everything below moves up by one
        ' RowHeight.
        If weld.number <> 3 Then
            Row += RowHeight
            gr.DrawString("Tau  =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.Tau, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        End If
        ' Leaves one empty line; the sub-table adds another RowHeight before its heading, so a
        ' blank row separates the plate stresses from the weld section.
        Row += 1 * RowHeight

        ' Only type 4 takes the left/right layout; every other type value, including ones not
        ' named anywhere here, takes the single-value layout.
        If weld.type = GlobalSetupSteelWeld.sWtype.VHV Then
            DrawDetailTable3(weld, gap)
        Else
            DrawDetailTable2(weld, gap)
        End If
    End Sub


    ''' <summary>
    ''' Draws the weld stresses or forces, the weld control with utilisation factors, an optional
    ''' fatigue line and the plate control, continuing from the current Row. It neither resets Row
    ''' nor calls PrepareDrawBasic, so the sections line up only when it runs after the header drawn
    ''' by DrawDetailTable.
    ''' </summary>
    Public Sub DrawDetailTable2(ByVal weld As GlobalWeld.sWeld, ByVal gap As Single)

        Dim i As Integer

        Dim BasePoint, Col10 As Single
        Dim sa As SizeF
        Col10 = bmpA.Width / 4
        BasePoint = Ext10
        ' Another six positions are appended after the ones DrawDetailTable added; indices 0 and 1
        ' still refer to the earliest entries, so when the list already holds values these new
        ' ones do not move any text.
        For i = 0 To 5
            Col.Add(BasePoint)
            BasePoint += Col10
        Next
        Dim s As String
        ' header
        Row += RowHeight

        ' respSimplified switches between the simplified method (force per unit length, FwEd
        ' against FwRd) and the directional method (component stresses). The same flag picks the
        ' matching UF rows further down, so the stress block and the UF rows always belong to the
        ' same method.
        If weld.respSimplified Then
            gr.DrawString("Weld forces:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
            Row += RowHeight
            gr.DrawString("FwEd =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.Fwed, "#0.0") + " kN/mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            Row += RowHeight
            gr.DrawString("FwRd =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.Fwrd, "#0.0") + " kN/mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Else
            gr.DrawString("Weld stresses:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
            Row += RowHeight
            gr.DrawString("Sigv =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.Sigv, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            Row += RowHeight
            gr.DrawString("Tauv =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.Tauv, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            ' As in the plate block, weld number 3 drops the Taup row.
            If weld.number <> 3 Then
                Row += RowHeight
                gr.DrawString("Taup =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
                gr.DrawString(Format(weld.Taup, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            End If
            s = "Sigvm = "

            Row += RowHeight
            gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.SigvM, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        End If

        Row += 2 * RowHeight
        gr.DrawString("Weld control:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
        Row += RowHeight

        ' gap is listed only for weld types 0 and 1 and only when it is nonzero; otherwise aeff
        ' takes that row.
        If weld.type = GlobalSetupSteelWeld.sWtype.Fillet Or weld.type = GlobalSetupSteelWeld.sWtype.V Then
            If gap <> 0 Then
                gr.DrawString("gap = ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
                gr.DrawString(Format(gap, "#0.0") + " mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
                Row += RowHeight
            End If
        End If
        gr.DrawString("aeff = ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.aa, "#0.0") + " mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight


        ' Each UF is bold and coloured by a fixed threshold: above 1 is red, 1 or below is green,
        ' so exactly 1 passes. Example: 1.004 prints as "1.00" in red, because the colour test
        ' uses the unrounded value.
        If weld.respSimplified Then
            gr.DrawString("UF = ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            If weld.UF_EC42 > 1 Then
                gr.DrawString(Format(weld.UF_EC42, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(1), Row)
            Else
                gr.DrawString(Format(weld.UF_EC42, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
            End If
            ' The reference is drawn at Col(1) like the value, and only its leading spaces push it
            ' past the number; the directional rows use a Gap30 offset instead.
            gr.DrawString("        (Eq 4.2 EC1993-1-8, simpl. method)", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Else
            gr.DrawString("UF =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            If weld.UF_EC41a > 1 Then
                gr.DrawString(Format(weld.UF_EC41a, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(1), Row)
            Else
                gr.DrawString(Format(weld.UF_EC41a, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
            End If
            gr.DrawString("(Eq 4.1a EC1993-1-8, dir. method)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)
            Row += RowHeight
            gr.DrawString("UF =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            If weld.UF_EC41b > 1 Then
                gr.DrawString(Format(weld.UF_EC41b, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(1), Row)
            Else
                gr.DrawString(Format(weld.UF_EC41b, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
            End If
            gr.DrawString("(Eq 4.1b EC1993-1-8, dir. method)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)
        End If

        ' The fatigue block appears only when GlobalMain.Main.respProgram is Weld50_3; for every other
        ' value the plate control follows the weld control directly.
        If GlobalMain.Main.respProgram = GlobalMain.enumProgramNumbers.Weld50_3 Then

            Row += 2 * RowHeight
            gr.DrawString("Fatigue control:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
            Row += RowHeight
            gr.DrawString("Weld failure:", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            ' UF_DNV below 1 is reported as toe failure in green, and 1 or more as root failure in
            ' red. The label's width is measured so the reference can start right after it, with a
            ' Gap10 margin.
            If weld.UF_DNV < 1 Then
                s = "Toe failure"
                sa = TextRenderer.MeasureText(s, Font)
                gr.DrawString(s, Font, GlobalWritePrint.Greenbrush, Col(1), Row)
                gr.DrawString("(DNV-RP-C203, ch 2.8)", Font, GlobalWritePrint.Blackbrush, Col(1) + sa.Width + Gap10, Row)
            Else
                s = "Root failure"
                sa = TextRenderer.MeasureText(s, Font)
                gr.DrawString(s, Font, GlobalWritePrint.Redbrush, Col(1), Row)
                gr.DrawString("(DNV-RP-C203, ch 2.8)", Font, GlobalWritePrint.Blackbrush, Col(1) + sa.Width + Gap10, Row)
            End If
        End If

        ' Plate design
        Row += 2 * RowHeight
        ' Widens the value column by half for the plate rows, because the label "UF =
        ' SigvM/fyk/gm0 = " is longer than the others. Example: Col(1) at 210 moves to 315. This
        ' changes the shared Col list, so any later drawing that reads Col(1) without refilling it
        ' sees the wider position.
        Col(1) = 1.5 * Col(1)
        gr.DrawString("Plate control:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
        Row += RowHeight
        gr.DrawString("UF =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        If weld.UF_EC61 > 1 Then
            gr.DrawString(Format(weld.UF_EC61, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(1), Row)
        Else
            gr.DrawString(Format(weld.UF_EC61, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
        End If
        gr.DrawString("(Eq 6.1 EC1993-1-1)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)

        Row += RowHeight

        ' The label names the von Mises check; the number printed is UF_EC62 as stored on the
        ' weld, and nothing is computed here.
        s = "UF = SigvM/fyk/gm0 = "
        gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(0), Row)

        If weld.UF_EC62 > 1 Then
            s = Format(weld.UF_EC62, "#0.00")
            gr.DrawString(s, FontB, GlobalWritePrint.Redbrush, Col(1), Row)
        Else
            s = Format(weld.UF_EC62, "#0.00")
            gr.DrawString(s, FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
        End If
        gr.DrawString("(von Mises)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)

    End Sub

    ''' <summary>
    ''' Draws the same sections as DrawDetailTable2, but each weld value is a left/right pair, and
    ''' there is no fatigue block. Like DrawDetailTable2, it continues from the current Row and
    ''' appends to Col without clearing it.
    ''' </summary>
    Public Sub DrawDetailTable3(ByVal weld As GlobalWeld.sWeld, ByVal gap As Single)

        Dim i As Integer

        Dim BasePoint, Col10 As Single
        Col10 = bmpA.Width / 4
        BasePoint = Ext10
        For i = 0 To 5
            Col.Add(BasePoint)
            BasePoint += Col10
        Next
        Dim s As String
        ' header
        ' Weld force design
        Row += RowHeight

        If weld.respSimplified Then
            gr.DrawString("Weld forces: (Left/Right)", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
            Row += RowHeight
            gr.DrawString("FwEd =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            ' Left and right values share one cell, separated by a slash, each with one decimal.
            gr.DrawString(Format(weld.FwedL, "#0.0") + "/" + Format(weld.FwedR, "#0.0") + " kN/mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            Row += RowHeight
            gr.DrawString("FwRd =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.FwrdL, "#0.0") + "/" + Format(weld.FwrdR, "#0.0") + " kN/mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Else
            gr.DrawString("Weld stresses: (Left/Right)", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
            Row += RowHeight
            gr.DrawString("Sigv =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.SigvL, "#0.0") + "/" + Format(weld.SigvR, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            Row += RowHeight
            gr.DrawString("Tauv =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.TauvL, "#0.0") + "/" + Format(weld.TauvR, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            If weld.number <> 3 Then
                Row += RowHeight
                gr.DrawString("Taup =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
                gr.DrawString(Format(weld.TaupL, "#0.0") + "/" + Format(weld.TaupR, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            End If
            s = "Sigvm = "

            Row += RowHeight
            gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString(Format(weld.SigvML, "#0.0") + "/" + Format(weld.SigvMR, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        End If

        Row += 2 * RowHeight
        gr.DrawString("Weld control: (Left/Right)", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
        Row += RowHeight

        If weld.type = GlobalSetupSteelWeld.sWtype.Fillet Or weld.type = GlobalSetupSteelWeld.sWtype.V Then
            If gap <> 0 Then
                gr.DrawString("gap = ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
                gr.DrawString(Format(gap, "#0.0") + " mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
                Row += RowHeight
            End If
        End If
        gr.DrawString("aeff = ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.aaL, "#0.0") + "/" + Format(weld.aaR, "#0.0") + " mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight


        If weld.respSimplified Then
            gr.DrawString("UF = ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            ' A pair is red when either side exceeds 1, and then both numbers are drawn red even
            ' if one side passes. Example: 0.85/1.10 is drawn entirely in red.
            If weld.UF_EC42L > 1 Or weld.UF_EC42R > 1 Then
                gr.DrawString(Format(weld.UF_EC42L, "#0.00") + "/" + Format(weld.UF_EC42R, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(1), Row)
            Else
                gr.DrawString(Format(weld.UF_EC42L, "#0.00") + "/" + Format(weld.UF_EC42R, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
            End If
            gr.DrawString("        (Eq 4.2 EC1993-1-8, simpl. method)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)
        Else
            gr.DrawString("UF =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            If weld.UF_EC41aL > 1 Or weld.UF_EC41aR > 1 Then
                gr.DrawString(Format(weld.UF_EC41aL, "#0.00") + "/" + Format(weld.UF_EC41aR, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(1), Row)
            Else
                gr.DrawString(Format(weld.UF_EC41aL, "#0.00") + "/" + Format(weld.UF_EC41aR, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
            End If
            gr.DrawString("        (Eq 4.1a EC1993-1-8, dir. method)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)
            Row += RowHeight
            gr.DrawString("UF =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            If weld.UF_EC41bL > 1 Or weld.UF_EC41bR > 1 Then
                gr.DrawString(Format(weld.UF_EC41bL, "#0.00") + "/" + Format(weld.UF_EC41bR, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(1), Row)
            Else
                gr.DrawString(Format(weld.UF_EC41bL, "#0.00") + "/" + Format(weld.UF_EC41bR, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
            End If
            gr.DrawString("        (Eq 4.1b EC1993-1-8, dir. method)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)
        End If

        ' Plate design
        Row += 2 * RowHeight
        ' Widens the value column the same way as DrawDetailTable2; the plate checks below are
        ' single values, not left/right pairs.
        Col(1) = 1.5 * Col(1)
        gr.DrawString("Plate control:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
        Row += RowHeight
        gr.DrawString("UF =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        If weld.UF_EC61 > 1 Then
            gr.DrawString(Format(weld.UF_EC61, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(1), Row)
        Else
            gr.DrawString(Format(weld.UF_EC61, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
        End If
        gr.DrawString("(Eq 6.1 EC1993-1-1)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)

        Row += RowHeight

        s = "UF = SigvM/fyk/gm0 = "
        gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(0), Row)

        If weld.UF_EC62 > 1 Then
            s = Format(weld.UF_EC62, "#0.00")
            gr.DrawString(s, FontB, GlobalWritePrint.Redbrush, Col(1), Row)
        Else
            s = Format(weld.UF_EC62, "#0.00")
            gr.DrawString(s, FontB, GlobalWritePrint.Greenbrush, Col(1), Row)
        End If
        gr.DrawString("(von Mises)", Font, GlobalWritePrint.Blackbrush, Col(1) + Gap30, Row)


    End Sub

    ''' <summary>
    ''' Draws the material header followed by a striped table with one row per entry of weldRes, in
    ''' list order. Type 1 shows a throat a column; the other types show s and z columns instead.
    ''' With an empty list, only the column headings, the rule and the closing method note appear.
    ''' </summary>
    Public Sub DrawCapacityTableDiff(ByVal weld As GlobalWeld.sWeld, ByVal weldRes As List(Of GlobalWeld.sWeldCap))

        PrepareDrawBasic()

        Dim i As Integer
        Dim r As RectangleF
        ' r spans the full bitmap width and one row height; its Y starts at 0 and is moved to the
        ' next row inside the loop, where it is used to shade alternate rows.
        r.Height = RowHeight
        r.Width = bmpA.Width

        Dim BasePoint, Col10 As Single
        Dim maxCol As Integer
        ' Type 1 needs four data columns and every other type five, as in the headings below;
        ' Col10 divides the bitmap width evenly among them.
        If weld.type = GlobalSetupSteelWeld.sWtype.V Then
            maxCol = 4
        Else
            maxCol = 5
        End If

        Col10 = bmpA.Width / maxCol

        BasePoint = Ext10

        ' calculate xpos values




        ' Adds maxCol+1 positions, so Col(maxCol) marks the right end of the last column and ends
        ' the header rule. Example: type 1 on a 1000-pixel bitmap gives Col10 = 250 and Col(4) =
        ' Ext10 + 1000.
        For i = 0 To maxCol
            Col.Add(BasePoint)
            BasePoint += Col10
        Next

        ' header
        Row = 0
        Row += RowHeight
        gr.DrawString("Id:", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weld.id, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("Material  =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weld.Mat.MatData.Name, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("fuk =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.fuk, "#0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("gm2 =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(GlobalSetupSteelWeld.SetupWeld.gm2, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("betaW =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.betaweld, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("L =  ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.l, "#0") + " mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        ' With the global long-weld option on, only a note is printed here; this table shows no
        ' reduction factor.
        If GlobalSetupSteelWeld.SetupWeld.resplongweld = True Then
            Row += RowHeight
            gr.DrawString("Shear reduction for long welds", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        End If


        Row += 2 * RowHeight


        If weld.type = GlobalSetupSteelWeld.sWtype.V Then

            gr.DrawString("Weld a (mm)", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString("A mm2/mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            gr.DrawString("F (kN) ", Font, GlobalWritePrint.Blackbrush, Col(2), Row)
            gr.DrawString("V (kN)  ", Font, GlobalWritePrint.Blackbrush, Col(3), Row)

        Else
            gr.DrawString("Weld s (mm)", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            gr.DrawString("Weld z (mm)", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            gr.DrawString("A mm2/mm", Font, GlobalWritePrint.Blackbrush, Col(2), Row)
            gr.DrawString("F (kN) ", Font, GlobalWritePrint.Blackbrush, Col(3), Row)
            gr.DrawString("V (kN)  ", Font, GlobalWritePrint.Blackbrush, Col(4), Row)
        End If

        Row += RowHeight
        ' Draws the rule under the column headings, from the bitmap's left edge to Col(maxCol).
        gr.DrawLine(GlobalWritePrint.BlackPen1, 0, Row, Col(maxCol), Row)


        For i = 0 To weldRes.Count - 1


            ' Odd rows get a light grey band drawn before their text, so the text sits on top of
            ' it. Row 0 is never shaded, so r.Y still being 0 on the first pass has no effect.
            If i Mod 2 = 0 Then
            Else
                gr.FillRectangle(Brushes.LightGray, r)
            End If
            If weld.type = GlobalSetupSteelWeld.sWtype.V Then
                gr.DrawString(Format(weldRes(i).a, "#0.0"), Font, GlobalWritePrint.Blackbrush, Col(0), Row)
                gr.DrawString(Format(weldRes(i).ax, "#0"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)
                ' Fz and Fx are divided by 1000 and rounded to whole numbers to match the kN
                ' headings; the area column ax is shown as stored.
                gr.DrawString(Format(weldRes(i).Fz / 1000, "#0"), Font, GlobalWritePrint.Blackbrush, Col(2), Row)
                gr.DrawString(Format(weldRes(i).Fx / 1000, "#0"), Font, GlobalWritePrint.Blackbrush, Col(3), Row)

            Else
                gr.DrawString(Format(weldRes(i).s, "#0.0"), Font, GlobalWritePrint.Blackbrush, Col(0), Row)
                gr.DrawString(Format(weldRes(i).z, "#0.0"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)
                gr.DrawString(Format(weldRes(i).ax, "#0"), Font, GlobalWritePrint.Blackbrush, Col(2), Row)
                gr.DrawString(Format(weldRes(i).Fz / 1000, "#0"), Font, GlobalWritePrint.Blackbrush, Col(3), Row)
                gr.DrawString(Format(weldRes(i).Fx / 1000, "#0"), Font, GlobalWritePrint.Blackbrush, Col(4), Row)

            End If


            ' Row moves first and r.Y follows, so the shading rectangle always sits on the row
            ' about to be drawn.
            Row += RowHeight
            r.Y = Row
        Next

        Row += RowHeight
        ' The closing note names the method chosen by respSimplified, the same flag the detail
        ' tables use.
        If weld.respSimplified Then
            gr.DrawString("Simplified method, ch 4.5.3.3 EN 1993-1-8", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        Else
            gr.DrawString("Directional method, ch 4.5.3.2 EN 1993-1-8", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        End If


    End Sub
    ''' <summary>
    ''' Draws the material header and one capacity summary for the weld: its length, the long-weld
    ''' factor when it applies, and F and V from weld.Fz and weld.Fx.
    ''' </summary>
    Public Sub DrawCapacityTable(ByVal weld As GlobalWeld.sWeld)

        PrepareDrawBasic()

        Dim i As Integer

        Dim BasePoint, Col10 As Single

        ' Four column widths and five positions, though only Col(0) and Col(1) are used for the
        ' label/value pairs.
        Col10 = bmpA.Width / 4

        BasePoint = Ext10

        ' calculate xpos values


        For i = 0 To 4
            Col.Add(BasePoint)
            BasePoint += Col10
        Next

        ' header
        Row = 0
        Row += RowHeight
        gr.DrawString("Id:", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weld.id, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("Material  =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weld.Mat.MatData.Name, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("fuk =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.fuk, "#0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("gm2 =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(GlobalSetupSteelWeld.SetupWeld.gm2, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("betaW =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.betaweld, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)


        Row += 2 * RowHeight
        gr.DrawString("Weld Capacity", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
        Row += RowHeight

        gr.DrawString("Weld length =  ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.l, "#0") + " mm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        ' betalongweld is listed only when the global long-weld option is on and the factor is
        ' below 1; a factor of 1 is left out.
        If GlobalSetupSteelWeld.SetupWeld.resplongweld = True Then
            If weld.betalongweld < 1 Then
                Row += RowHeight
                gr.DrawString("beta long weld =  ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
                gr.DrawString(Format(weld.betalongweld, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            End If
        End If

        ' F and V are the weld's Fz and Fx divided by 1000 and shown as whole kN; nothing here
        ' multiplies them by the length printed above.
        Row += RowHeight
        gr.DrawString("F =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.Fz / 1000, "#0") + " kN", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("V =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.Fx / 1000, "#0") + " kN", Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += 2 * RowHeight
        If weld.respSimplified Then
            gr.DrawString("Simplified method, ch 4.5.3.3 EN 1993-1-8", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        Else
            gr.DrawString("Directional method, ch 4.5.3.2 EN 1993-1-8", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        End If

    End Sub

    ''' <summary>
    ''' Draws a fixed ten-row table of forces for weld lengths from 50 to 500 mm in steps of 50,
    ''' scaling weld.Fz and weld.Fx in proportion to the length.
    ''' </summary>
    Public Sub DrawCapacityTable_old(ByVal weld As GlobalWeld.sWeld)

        PrepareDrawBasic()

        Dim i As Integer
        Dim r As RectangleF
        r.Height = RowHeight
        r.Width = bmpA.Width

        Dim BasePoint, Col10 As Single

        Col10 = bmpA.Width / 4

        BasePoint = Ext10

        ' calculate xpos values


        For i = 0 To 4
            Col.Add(BasePoint)
            BasePoint += Col10
        Next

        ' header
        Row = 0
        Row += RowHeight
        gr.DrawString("Id:", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weld.id, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("Material  =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weld.Mat.MatData.Name, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += RowHeight
        gr.DrawString("fuk =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weld.fuk, "#0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("gm2 =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(GlobalSetupSteelWeld.SetupWeld.gm2, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += 2 * RowHeight

        gr.DrawString("Weld length (mm)", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString("F (kN)", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        gr.DrawString("V (kN)", Font, GlobalWritePrint.Blackbrush, Col(2), Row)



        Row += RowHeight
        ' The rule runs to Col(4), the right end of the four equal columns, even though only three
        ' headings are drawn.
        gr.DrawLine(GlobalWritePrint.BlackPen1, 0, Row, Col(4), Row)

        ' dint is the weld length for the current row; it starts at 50 and grows by 50 after each
        ' row, so the last row (i = 9) shows 500.
        Dim dint As Single = 50
        For i = 0 To 9
            If i Mod 2 = 0 Then
            Else
                gr.FillRectangle(Brushes.LightGray, r)
            End If
            gr.DrawString(Format(dint, "#0"), Font, GlobalWritePrint.Blackbrush, Col(0), Row)
            ' Each force is the stored value times the row's length, divided by 1000 for the kN
            ' column. Example: Fz of 800 at dint 250 gives 800 × 250 / 1000 = 200.
            gr.DrawString(Format(weld.Fz * dint / 1000, "#0"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)
            gr.DrawString(Format(weld.Fx * dint / 1000, "#0"), Font, GlobalWritePrint.Blackbrush, Col(2), Row)
            Row += RowHeight
            r.Y = Row
            dint += 50
        Next
        Row += RowHeight
        If weld.respSimplified Then
            gr.DrawString("Simplified method, ch 4.5.3.3 EN 1993-1-8", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        Else
            gr.DrawString("Directional method, ch 4.5.3.2 EN 1993-1-8", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        End If


    End Sub

    ''' <summary>
    ''' Draws a joint summary for one profile: header and section loads on the left, weld details on
    ''' the right starting at the same height, then each weld point's results in two columns. screen
    ''' only decides the left margin.
    ''' </summary>
    Public Sub DrawJointTable(ByVal screen As Boolean, ByVal prof As GlobalProfile.sProf, ByVal weldJoint As GlobalWeld.sWeldJoint,
                              ByVal weld1 As GlobalWeld.sWeld, ByVal weld2 As GlobalWeld.sWeld)

        PrepareDrawBasic()

        Dim BasePoint, Col10 As Single
        ' Ten equal column widths with eleven positions. The left block uses Col(0) to Col(3), the
        ' weld details use Col(5) and Col(7), and the results use Col(0)/Col(1) or Col(5)/Col(6).
        Col10 = bmpA.Width / 10
        ' The Ext10 margin is kept only for screen output; for print, the columns start at the
        ' bitmap's left edge.
        If screen Then
            BasePoint = Ext10
        Else
            BasePoint = 0
        End If
        Dim i, j As Integer

        For i = 0 To 10
            Col.Add(BasePoint)
            BasePoint += Col10
        Next

        ' Joint
        Row = 0
        Row += RowHeight
        ' j keeps the y of the first header row, so the weld-details block on the right can start
        ' level with it while Row carries on down the left side. j is an Integer, so a fractional
        ' Row would be rounded when stored.
        j = Row
        gr.DrawString("Id:", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(weldJoint.id, Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("Material", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        ' Material, fuk, name and profile id come from GlobalProfile.ProfWeld, while betaweld and
        ' the weld points come from the prof argument. The header therefore matches the results
        ' only when both describe the same profile.
        gr.DrawString(GlobalProfile.ProfWeld.MatName, Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("fuk/beataw = ", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        Dim s As String
        s = Format(GlobalProfile.ProfWeld.fuk, "#0") + " MPa /"
        s += Format(prof.betaweld, "#0.00")
        gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("gm2 =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(GlobalSetupSteelWeld.SetupWeld.gm2, "#0.00"), Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("Profile", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(GlobalProfile.ProfWeld.Name, Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("Code", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(GlobalSetupSteelWeld.SetupWeld.CountryName, Font, GlobalWritePrint.Blackbrush, Col(1), Row)

        Row += 2 * RowHeight
        gr.DrawString("Section loading:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
        Row += RowHeight
        gr.DrawString("N =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weldJoint.N, "#0.0") + " kN", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        Row += RowHeight
        gr.DrawString("My =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weldJoint.My, "#0.0") + " kNm", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        ' Select Case takes the first matching branch, so the ids listed first get no Mz even
        ' though they fall inside 101 to 320. Every other id from 101 to 320 shows Mz in Col(2)
        ' and Col(3), and ids outside that range show none. Example: id 140 shows Mz, while ids
        ' 305 and 50 do not.
        Select Case GlobalProfile.ProfWeld.Id
            Case 131, 132, 161, 162, 210, 151, 152, 301 To 310

            Case 101 To 320
                gr.DrawString("Mz =", Font, GlobalWritePrint.Blackbrush, Col(2), Row)
                gr.DrawString(Format(weldJoint.Mz, "#0.0") + " kNm", Font, GlobalWritePrint.Blackbrush, Col(3), Row)
        End Select
        Row += RowHeight
        gr.DrawString("Vz =", Font, GlobalWritePrint.Blackbrush, Col(0), Row)
        gr.DrawString(Format(weldJoint.Vz, "#0.0") + " kN", Font, GlobalWritePrint.Blackbrush, Col(1), Row)
        ' The same id filter decides whether Vy appears beside Vz.
        Select Case GlobalProfile.ProfWeld.Id
            Case 131, 132, 161, 162, 210, 151, 152, 301 To 310

            Case 101 To 320
                gr.DrawString("Vy =", Font, GlobalWritePrint.Blackbrush, Col(2), Row)
                gr.DrawString(Format(weldJoint.Vy, "#0.0") + " kN", Font, GlobalWritePrint.Blackbrush, Col(3), Row)
        End Select


        ' Drawn at j, the saved first row, so this block starts beside the joint header rather
        ' than below the loads.
        gr.DrawString("Weld details", FontBU, GlobalWritePrint.Blackbrush, Col(5), j)
        j += RowHeight
        gr.DrawString("Ax(weld)/Ax(profile) =", Font, GlobalWritePrint.Blackbrush, Col(5), j)
        ' Both areas are printed in scientific notation with three decimals, then their ratio with
        ' two decimals; the second moments of area below follow the same pattern.
        s = Format(GlobalProfile.ProfWeld.Ax_Weld, "0.000E+0") + " / "
        s += Format(GlobalProfile.ProfWeld.Ax, "0.000E+0") + " = "
        s += Format(GlobalProfile.ProfWeld.Ax_Weld / GlobalProfile.ProfWeld.Ax, "#0.00")
        gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(7), j)
        j += RowHeight
        gr.DrawString("Iy(weld)/Iy(profile) =", Font, GlobalWritePrint.Blackbrush, Col(5), j)
        s = Format(GlobalProfile.ProfWeld.Iy_Weld, "0.000E+0") + " / "
        s += Format(GlobalProfile.ProfWeld.Iy, "0.000E+0") + " = "
        s += Format(GlobalProfile.ProfWeld.Iy_Weld / GlobalProfile.ProfWeld.Iy, "#0.00")
        gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(7), j)

        j += RowHeight
        gr.DrawString("Weld 1", FontU, GlobalWritePrint.Blackbrush, Col(5), j)
        j += RowHeight
        gr.DrawString("area =", Font, GlobalWritePrint.Blackbrush, Col(5), j)
        s = Format(weld1.Ax, "#0.0") + " mm2/mm"
        gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(7), j)
        j += RowHeight
        gr.DrawString("length =", Font, GlobalWritePrint.Blackbrush, Col(5), j)
        s = Format(GlobalProfile.ProfWeld.weldlength1, "#0") + " mm"
        gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(7), j)
        j += RowHeight
        gr.DrawString("volume =", Font, GlobalWritePrint.Blackbrush, Col(5), j)
        ' Length in mm times area in mm2/mm gives mm3, and dividing by 1000 gives cm3. Example:
        ' 400 mm × 5.0 mm2/mm = 2000 mm3, shown as 2.0.
        s = Format(GlobalProfile.ProfWeld.weldlength1 * weld1.Ax / 1000, "#0.0") + " cm3"
        gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(7), j)

        ' A Weld 2 block is drawn only for ids from 1 to 299 that are not caught by the two empty
        ' branches. Ids 151, 152, 161, 162 and anything outside 1 to 299 never show it, so weld2
        ' is not read for them.
        Select Case GlobalProfile.ProfWeld.Id

            Case 161, 162
            Case 151, 152, 301 To 310

            Case 1 To 299
                j += RowHeight
                gr.DrawString("Weld 2", FontU, GlobalWritePrint.Blackbrush, Col(5), j)
                j += RowHeight
                gr.DrawString("area =", Font, GlobalWritePrint.Blackbrush, Col(5), j)
                s = Format(weld2.Ax, "#0.0") + " mm2/mm"
                gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(7), j)
                j += RowHeight
                gr.DrawString("length =", Font, GlobalWritePrint.Blackbrush, Col(5), j)
                s = Format(GlobalProfile.ProfWeld.weldlength2, "#0") + " mm"
                gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(7), j)
                j += RowHeight
                gr.DrawString("volume =", Font, GlobalWritePrint.Blackbrush, Col(5), j)
                s = Format(GlobalProfile.ProfWeld.weldlength2 * weld2.Ax / 1000, "#0.0") + " cm3"
                gr.DrawString(s, Font, GlobalWritePrint.Blackbrush, Col(7), j)
        End Select

        ' Row only tracks the left block; the height of the weld-details block on the right does
        ' not move the start of the results.
        Row += 2 * RowHeight

        gr.DrawString("Results:", FontBU, GlobalWritePrint.Blackbrush, Col(0), Row)
        Row += RowHeight

        ' j now holds the top of the results, so the right column can restart there.
        j = Row

        Dim ctmp As Integer
        For i = 0 To prof.weldPoint.Count - 1
            ' The first two weld points stack in the left column at Col(0). At the third point,
            ' Row jumps back to j, and all later points stack in the right column at Col(5).
            ' Example: four points put 0 and 1 on the left and 2 and 3 on the right; with two
            ' points or fewer, the right column stays empty.
            If i < 2 Then
                ctmp = 0
            ElseIf i = 2 Then
                Row = j
                ctmp = 5
            Else
                ctmp = 5
            End If
            ' The point's pos value is appended directly to "Point " to label the block.
            gr.DrawString("Point " + prof.weldPoint(i).pos, FontU, GlobalWritePrint.Blackbrush, Col(ctmp), Row)
            Row += RowHeight
            gr.DrawString("Throat a = ", Font, GlobalWritePrint.Blackbrush, Col(ctmp), Row)
            gr.DrawString(Format(prof.weldPoint(i).aa, "#0.0") + " mm", Font, GlobalWritePrint.Blackbrush, Col(ctmp + 1), Row)

            ' Each point shows either the simplified force check or the directional stress check,
            ' chosen by weldJoint.respSimplified for all points alike.
            If weldJoint.respSimplified Then

                Row += RowHeight
                gr.DrawString("FwEd =", Font, GlobalWritePrint.Blackbrush, Col(ctmp), Row)
                gr.DrawString(Format(prof.weldPoint(i).Fwed, "#0.0") + " kN/mm", Font, GlobalWritePrint.Blackbrush, Col(ctmp + 1), Row)
                Row += RowHeight
                gr.DrawString("FwRd =", Font, GlobalWritePrint.Blackbrush, Col(ctmp), Row)
                gr.DrawString(Format(prof.weldPoint(i).Fwrd, "#0.0") + " kN/mm", Font, GlobalWritePrint.Blackbrush, Col(ctmp + 1), Row)

                Row += RowHeight

                gr.DrawString("UF = ", Font, GlobalWritePrint.Blackbrush, Col(ctmp), Row)

                If prof.weldPoint(i).UF_EC42 > 1 Then
                    gr.DrawString(Format(prof.weldPoint(i).UF_EC42, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(ctmp + 1), Row)
                Else
                    gr.DrawString(Format(prof.weldPoint(i).UF_EC42, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(ctmp + 1), Row)
                End If
                gr.DrawString("(Eq 4.2 EC1993-1-8, simpl. method)", Font, GlobalWritePrint.Blackbrush, Col(ctmp + 1) + Gap30, Row)

            Else
                Row += RowHeight
                gr.DrawString("Sigvm =", Font, GlobalWritePrint.Blackbrush, Col(ctmp), Row)
                gr.DrawString(Format(prof.weldPoint(i).SigvM, "#0.0") + " MPa", Font, GlobalWritePrint.Blackbrush, Col(ctmp + 1), Row)

                Row += RowHeight
                gr.DrawString("UF =", Font, GlobalWritePrint.Blackbrush, Col(ctmp), Row)

                If GlobalProfile.ProfWeld.weldPoint(i).UF_EC41a > 1 Then
                    gr.DrawString(Format(prof.weldPoint(i).UF_EC41a, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(ctmp + 1), Row)
                Else
                    gr.DrawString(Format(prof.weldPoint(i).UF_EC41a, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(ctmp + 1), Row)
                End If
                gr.DrawString("(Eq 4.1a EC1993-1-8, dir. method)", Font, GlobalWritePrint.Blackbrush, Col(ctmp + 1) + Gap30, Row)

                Row += RowHeight
                gr.DrawString("UF =", Font, GlobalWritePrint.Blackbrush, Col(ctmp), Row)
                If prof.weldPoint(i).UF_EC41b > 1 Then
                    gr.DrawString(Format(prof.weldPoint(i).UF_EC41b, "#0.00"), FontB, GlobalWritePrint.Redbrush, Col(ctmp + 1), Row)
                Else
                    gr.DrawString(Format(prof.weldPoint(i).UF_EC41b, "#0.00"), FontB, GlobalWritePrint.Greenbrush, Col(ctmp + 1), Row)
                End If
                gr.DrawString("(Eq 4.1b EC1993-1-8, dir. method)", Font, GlobalWritePrint.Blackbrush, Col(ctmp + 1) + Gap30, Row)

            End If

            ' Adds one blank row between consecutive points in the same column.
            Row += RowHeight
        Next

    End Sub

End Class
