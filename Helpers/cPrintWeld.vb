Imports System.Drawing.Printing
Imports Globals
Imports Globals.GlobalWritePrint
Imports Globals.GlobalMain
Imports Globals.GlobalWeld
Imports Globals.GlobalSetupSteelWeld
Imports Globals.GlobalProfile

''' <summary>
''' Draws the first page of a weld report onto the shared graphics object prgr, moving down the page
''' through the shared A4 layout state. PrintWeld runs PreparePrint, draws the heading and then
''' places the weld pictures and, under them, their tables; Main.respProgram selects stiffener, butt
''' weld, fatigue or profile weld content. Each picture or table is placed by resetting prgr's
''' transform and translating it to a column and a row, so every drawer then works from a local
''' origin of 0,0. PrintGeneralWeld and PrintWeldMaterial continue down from whatever A4.Row the
''' previous call left.
''' </summary>
Public Class cPrintWeld
    Inherits Helpers.PrintUtility

    Public Sub New()
        MyBase.New()
    End Sub


    Public Sub New(ByVal e As PrintPageEventArgs)
        MyBase.New(e)
    End Sub

    Public Sub PrintWeld()

        '######################################################

        PreparePrint()

        '######################################################

        PrintHeadingWeld()

        A4.Row = A4.Row + A4.RowHeight

        '######################################################

        A4.Pic1Row = A4.Row + A4.RowHeight_A10
        ' A picture frame is square, twice dx4 on each side; with dx4 = 100 it is 200 by 200.
        A4.Pic1W = 2 * dx4
        A4.Pic1H = 2 * dx4

        ' Every case draws the first frame in column 1 and any second frame in column 3 on the
        ' same Pic1Row, so the two frames sit side by side.
        Select Case Main.respProgram

            Case CInt(enumProgramNumbers.Weld50_1)  'Stiffener

                'Weld details 1

                prgr.ResetTransform()
                prgr.TranslateTransform(A4.Col4(1), A4.Pic1Row)
                prgr.DrawRectangle(BlackPen0, 0, 0, A4.Pic1W, A4.Pic1H)

                FontSize = 8

                ' The drawer gets both a bitmap the size of the frame and prgr, which still
                ' carries the frame's translation.
                Dim bmp As New Bitmap(A4.Pic1W, A4.Pic1H)
                Dim drvarwps As New cDrawWeld(bmp, FontSize, prgr)
                drvarwps.DrawWeldCapacity(weldC1)

                ' The second stiffener weld is drawn only when it is not marked inactive, so a
                ' single weld leaves column 3 empty.
                If Not weldC2.respInactive Then

                    'Weld details 2

                    prgr.ResetTransform()
                    prgr.TranslateTransform(A4.Col4(3), A4.Pic1Row)
                    prgr.DrawRectangle(BlackPen0, 0, 0, A4.Pic1W, A4.Pic1H)

                    Dim bmp2 As New Bitmap(A4.Pic1W, A4.Pic1H)
                    Dim drvarwps2 As New cDrawWeld(bmp2, FontSize, prgr)
                    drvarwps2.DrawWeldCapacity(weldC2)

                End If


            Case CInt(enumProgramNumbers.Weld50_2)  'Butt weld

                'Weld details 1

                prgr.ResetTransform()
                prgr.TranslateTransform(A4.Col4(1), A4.Pic1Row)
                prgr.DrawRectangle(BlackPen0, 0, 0, A4.Pic1W, A4.Pic1H)

                FontSize = 8

                Dim bmp As New Bitmap(A4.Pic1W, A4.Pic1H)
                Dim drvarwps As New cDrawWeld(bmp, FontSize, prgr)

                ' The butt weld detail takes the A gap from the setup, and the second detail takes
                ' the B gap.
                drvarwps.DrawWeldDetail(weldD1, SetupWeld.weldA_Gap)

                If Not weldD2.respInactive Then

                    'Weld details 2

                    prgr.ResetTransform()
                    prgr.TranslateTransform(A4.Col4(3), A4.Pic1Row)
                    prgr.DrawRectangle(BlackPen0, 0, 0, A4.Pic1W, A4.Pic1H)

                    Dim bmp2 As New Bitmap(A4.Pic1W, A4.Pic1H)
                    Dim drvarwps2 As New cDrawWeld(bmp2, FontSize, prgr)
                    drvarwps.DrawWeldDetail(weldD2, SetupWeld.weldB_Gap)

                End If


            Case CInt(enumProgramNumbers.Weld50_3)  'Fatigue


                'Weld details 1

                prgr.ResetTransform()
                prgr.TranslateTransform(A4.Col4(1), A4.Pic1Row)
                prgr.DrawRectangle(BlackPen0, 0, 0, A4.Pic1W, A4.Pic1H)

                FontSize = 8

                Dim bmp As New Bitmap(A4.Pic1W, A4.Pic1H)
                Dim drvarwps As New cDrawWeld(bmp, FontSize, prgr)

                ' Fatigue details are drawn with a gap of 0 instead of a setup gap.
                drvarwps.DrawWeldDetail(weldDF, 0)

                'Weld details 2

                prgr.ResetTransform()
                prgr.TranslateTransform(A4.Col4(3), A4.Pic1Row)
                prgr.DrawRectangle(BlackPen0, 0, 0, A4.Pic1W, A4.Pic1H)

                Dim bmp2 As New Bitmap(A4.Pic1W, A4.Pic1H)
                Dim drvarwps2 As New cDrawWeld(bmp2, FontSize, prgr)

                ' prgr is translated to column 3 at this point, so the fatigue drawing lands in
                ' the right-hand frame.
                drvarwps.DrawWeldFatigue(weldDF)
            Case CInt(enumProgramNumbers.Weld50_4)  'Profile weld

                ' The profile weld uses a single frame twice as wide as the others, for example
                ' 400 by 200 with dx4 = 100.
                A4.Pic1W = 4 * dx4
                A4.Pic1H = 2 * dx4

                'Weld details 1

                prgr.ResetTransform()
                prgr.TranslateTransform(A4.Col4(1), A4.Pic1Row)
                prgr.DrawRectangle(BlackPen0, 0, 0, A4.Pic1W, A4.Pic1H)

                FontSize = 8

                Dim bmp As New Bitmap(A4.Pic1W, A4.Pic1H)

                Dim drvarwps As New cDrawProfWeld(bmp, FontSize, prgr)
                drvarwps.DrawProfileWeld(ProfWeld, weldJ1, weldJ2)

        End Select

        ' A4.Row moves below the pictures by Pic1H, which is 2 * dx4 in every case. The table
        ' block below works from Pic2Row and does not move A4.Row further.
        A4.Row = A4.Pic1Row + A4.Pic1H

        '######################################################

        A4.Pic2Row = A4.Row + A4.RowHeight_A10

        ' The tables reuse the picture size and columns, so each table sits under its own picture.
        If Main.respProgram = CInt(enumProgramNumbers.Weld50_1) OrElse
       Main.respProgram = CInt(enumProgramNumbers.Weld50_2) OrElse
       Main.respProgram = CInt(enumProgramNumbers.Weld50_3) Then

            prgr.ResetTransform()
            prgr.TranslateTransform(A4.Col4(1), A4.Pic2Row)

            FontSize = 9

            Dim bmp As New Bitmap(A4.Pic1W, A4.Pic1H)

            Dim drvartab As New DrawWeldTables(bmp, FontSize, prgr)

            ' Stiffeners get a capacity table, butt welds get a detail table with the A gap, and
            ' fatigue gets a detail table with a gap of 0.
            If Main.respProgram = CInt(enumProgramNumbers.Weld50_1) Then
                drvartab.DrawCapacityTable(weldC1)
            ElseIf Main.respProgram = CInt(enumProgramNumbers.Weld50_2) Then
                drvartab.DrawDetailTable(weldD1, SetupWeld.weldA_Gap)
            ElseIf Main.respProgram = CInt(enumProgramNumbers.Weld50_3) Then 'Fatigue
                drvartab.DrawDetailTable(weldDF, 0)
            End If
            ' A second table appears only for stiffener or butt weld programs whose second weld is
            ' active, so fatigue always prints a single table.
            If Main.respProgram = CInt(enumProgramNumbers.Weld50_1) Then
                If Not weldC2.respInactive Then
                    prgr.ResetTransform()
                    prgr.TranslateTransform(A4.Col4(3), A4.Pic2Row)

                    FontSize = 9

                    Dim bmp2 As New Bitmap(A4.Pic1W, A4.Pic1H)

                    Dim drvartab2 As New DrawWeldTables(bmp2, FontSize, prgr)

                    drvartab2.DrawCapacityTable(weldC2)
                End If
            Else
                If Main.respProgram = CInt(enumProgramNumbers.Weld50_2) Then

                    If Not weldD2.respInactive Then
                        prgr.ResetTransform()
                        prgr.TranslateTransform(A4.Col4(3), A4.Pic2Row)

                        FontSize = 9

                        Dim bmp2 As New Bitmap(A4.Pic1W, A4.Pic1H)

                        Dim drvartab2 As New DrawWeldTables(bmp2, FontSize, prgr)

                        drvartab2.DrawDetailTable(weldD2, SetupWeld.weldB_Gap)
                    End If

                End If
            End If

        ElseIf Main.respProgram = CInt(enumProgramNumbers.Weld50_2) Then 'Butt weld
            Exit Sub

        ElseIf Main.respProgram = CInt(enumProgramNumbers.Weld50_4) Then 'Profile weld

            ' The joint table area is 4 by 3 times dx4, for example 400 by 300 with dx4 = 100. It
            ' is taller than the profile picture above it.
            A4.Pic1W = 4 * dx4
            A4.Pic1H = 3 * dx4

            prgr.ResetTransform()
            prgr.TranslateTransform(A4.Col4(1), A4.Pic2Row)

            FontSize = 9

            Dim bmp As New Bitmap(A4.Pic1W, A4.Pic1H)

            Dim drvartab As New DrawWeldTables(bmp, FontSize, prgr)
            ' The joint table is built from the profile, the joint data and both joint welds in
            ' one call.
            drvartab.DrawJointTable(False, ProfWeld, weldJoint, weldJ1, weldJ2)

        End If

        '######################################################
    End Sub

    Public Sub PrintGeneralWeld()

        '######################################################
        A4.Row = A4.Row + A4.RowHeight_A10

        ' Starts one A10 row below the current A4.Row and leaves one more A10 row after the
        ' profile name.
        Dim s As String = "Profile: " & Prof.Name

        prgr.DrawString(s, Font_T8, Blackbrush, A4.LeftMargin, A4.Row)
        A4.Row = A4.Row + A4.RowHeight_A10

    End Sub

    Public Sub PrintWeldMaterial()

        Dim s As String

        '######################################################

        A4.Row = A4.Row + A4.RowHeight_A8
        ' The title row is stored in A4.gy and Pic1Row, and column 3 in Pic1Col. This method does
        ' not read them back; they stay in the shared A4 state.
        A4.gy = A4.Row

        prgr.DrawString("Material:", Font_A8b, Blackbrush, A4.Col4(1), A4.Row)

        A4.Pic1Row = A4.Row

        A4.Pic1Col = A4.Col4(3)

        A4.Row = A4.Row + A4.RowHeight_A8

        s = "Material: " & Prof.MatName
        prgr.DrawString(s, Font_T8, Blackbrush, A4.Col4(1), A4.Row)

        A4.Row = A4.Row + A4.RowHeight_A8
        ' The "#0" format rounds to a whole number, so 355.4 prints as 355.
        s = "fyk = " & Format(Prof.fyk, "#0") & " MPa"
        prgr.DrawString(s, Font_T8, Blackbrush, A4.Col4(1), A4.Row)

        A4.Row = A4.Row + A4.RowHeight_A8
        ' The scientific format keeps three decimals, so 210000 prints as 2.100E+5.
        s = "Ek = " & Format(Prof.Mat.Ek, "0.000E+0") & " MPa"
        prgr.DrawString(s, Font_T8, Blackbrush, A4.Col4(1), A4.Row)

        A4.Row = A4.Row + A4.RowHeight_A8
        s = "g = " & Format(Prof.Mat.dens, "#0") & " kg/m3"
        prgr.DrawString(s, Font_T8, Blackbrush, A4.Col4(1), A4.Row)

        A4.Row = A4.Row + A4.RowHeight_A8

        '######################################################

    End Sub

    ''' <summary>
    ''' A4.Row is set to a fixed height rather than incremented, so the heading always starts at the
    ''' top of the page whatever earlier drawing left in A4.Row.
    ''' </summary>
    Public Sub PrintHeadingWeld()

        '######################################################

        A4.Row = A4.RowHeight_A10

        ' The date string is measured before anything is drawn, because its width fixes the
        ' right-hand column used for the page, date and time lines.
        Dim s As String = "Date: " & DateTime.Now.ToString("yyyy-MM-dd")

        '######################################################

        Dim w As Single
        ' The right-hand text is placed so that the date ends exactly at the right margin. With a
        ' right margin of 780 and a date 80 wide, w is 700. "Page: 1" and the time start at the
        ' same x.
        w = A4.RightMargin - prgr.MeasureString(s, Font_A10).Width
        prgr.DrawString(Main.ProgHeading1, Font_A14b, BlueBrush4, A4.LeftMargin, A4.Row)
        prgr.DrawString("Page: 1", Font_A10, Blackbrush, w, A4.Row)

        '######################################################

        A4.Row = A4.Row + 1.5 * A4.RowHeight_A10
        prgr.DrawString(Main.ProgHeading2, Font_A10, Blackbrush, A4.LeftMargin, A4.Row)
        prgr.DrawString(s, Font_A10, Blackbrush, w, A4.Row)

        '######################################################

        A4.Row = A4.Row + A4.RowHeight_A10

        prgr.DrawString(Main.ProgHeading3a, Font_A10, Blackbrush, A4.LeftMargin, A4.Row)
        ' "{0:T}" uses the long time pattern of the current culture, so the time's width can
        ' differ from the date's.
        s = "Time: " & String.Format("{0:T}", DateTime.Now)
        prgr.DrawString(s, Font_A10, Blackbrush, w, A4.Row)

        '######################################################

        A4.Row = A4.Row + A4.RowHeight_A10
        ' A rule between the margins closes the heading, and PrintWeld then adds one row height
        ' below it.
        prgr.DrawLine(BlackPen0, A4.LeftMargin, A4.Row, A4.RightMargin, A4.Row)

    End Sub

End Class
