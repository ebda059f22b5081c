Imports System.Drawing
Imports Helpers.PrintUtility
Imports Globals
Public Class cPrintProfile
    Inherits PrintUtility

    Sub New()
    End Sub
    Sub New(e As System.Drawing.Printing.PrintPageEventArgs)
        MyBase.New(e)
    End Sub

    ''' <summary>
    ''' Fixed print order: PreparePrint must run first because it fills the margins, column starts
    ''' and row heights in GlobalWritePrint.A4 that every later block reads, and PrintProfMaterial
    ''' must run before the drawing because it stores the picture's top-left corner in Pic1Row and
    ''' Pic1Col.
    ''' </summary>
    Public Sub PrintSection()
        Call PreparePrint()    ' sets fonts and A4 margins and rowheight
        PrintHeadingSection()
        PrintGeneralSection()
        PrintProfMaterial()
        ' Ids 100 to 199 print the symbol/value dimension list and Id 502 prints the node table;
        ' Id 501 and any other Id print no dimension block, so the property block follows the
        ' material block directly.
        Select Case GlobalProfile.Prof.Id
            Case 100 To 199
                PrintProfDimension()
            Case 501
            Case 502
                PrintProfDimension502()
        End Select
        ' Property and capacity share the same starting Row and sit side by side in columns 1 and
        ' 2; only PrintProfCapacity advances Row afterwards.
        PrintProfProperty()
        PrintProfCapacity()

        Dim BmpA As Bitmap

        ' The picture is a square two quarter-columns wide, i.e. half the printable width, and
        ' Pic1Col is Col4(3) = LeftMargin + 2 * dx4, so it reaches exactly to the right margin.
        GlobalWritePrint.A4.Pic1W = 2 * GlobalWritePrint.dx4
        GlobalWritePrint.A4.Pic1H = 2 * GlobalWritePrint.dx4
        ' Any transform left on the page graphics would shift the picture, so it is cleared before
        ' the translation puts the origin at the picture's top-left corner.
        prgr.ResetTransform()

        prgr.TranslateTransform(GlobalWritePrint.A4.Pic1Col, GlobalWritePrint.A4.Pic1Row, Drawing2D.MatrixOrder.Append)
        ' The frame starts 0.05 * dx4 above and left of the picture origin and is 0.1 * dx4 wider
        ' and taller, leaving an equal gap of 0.05 * dx4 on every side.
        prgr.DrawRectangle(GlobalWritePrint.BlackPen0, -0.05F * GlobalWritePrint.dx4, -0.05F * GlobalWritePrint.dx4, GlobalWritePrint.A4.Pic1W + 0.1F * GlobalWritePrint.dx4, GlobalWritePrint.A4.Pic1H + 0.1F * GlobalWritePrint.dx4)
        ' PreparePrint has already built its fonts, so this size reaches only the DrawProfile call
        ' below.
        GlobalWritePrint.FontSize = 6
        BmpA = New Bitmap(GlobalWritePrint.A4.Pic1W, GlobalWritePrint.A4.Pic1H)
        mDrawProfile.DrawProfile(GlobalProfile.Prof, BmpA, GlobalWritePrint.FontSize, prgr)
        BmpA.Dispose()
        ' Clears the translation again so text printed afterwards on the same Graphics uses page
        ' coordinates.
        prgr.ResetTransform()

    End Sub
    Public Sub PrintHeadingSection()
        Dim tdate As String
        Dim xcol As Single

        ' Row is restarted at one A10 row height, which replaces the TopMargin start set by
        ' PreparePrint.
        GlobalWritePrint.A4.Row = GlobalWritePrint.A4.RowHeight_A10
        tdate = "Date: " & DateTime.Now.ToString("yyyy-MM-dd")
        ' xcol right-aligns the date text at the right margin; the page number and time use the
        ' same xcol, so all three are left-aligned at the date's start.
        xcol = GlobalWritePrint.A4.RightMargin - prgr.MeasureString(tdate, GlobalWritePrint.Font_A10).Width
        prgr.DrawString("SECTION ", GlobalWritePrint.Font_A14b, GlobalWritePrint.BlueBrush4, GlobalWritePrint.A4.LeftMargin, GlobalWritePrint.A4.Row)
        prgr.DrawString("Page: 1", GlobalWritePrint.Font_A10, GlobalWritePrint.Blackbrush, xcol, GlobalWritePrint.A4.Row)
        ' With row height h, the title sits at h, the program line at 2.5h, the version line at
        ' 3.5h and the rule at 4.5h.
        GlobalWritePrint.A4.Row += 1.5 * GlobalWritePrint.A4.RowHeight_A10
        prgr.DrawString("Section property program based on Eurocode", GlobalWritePrint.Font_A10, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.LeftMargin, GlobalWritePrint.A4.Row)
        prgr.DrawString(tdate, GlobalWritePrint.Font_A10, GlobalWritePrint.Blackbrush, xcol, GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A10
        prgr.DrawString("Version 2.0 ", GlobalWritePrint.Font_A10, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.LeftMargin, GlobalWritePrint.A4.Row)
        tdate = "Time: " & String.Format("{0:T}", DateTime.Now)
        prgr.DrawString(tdate, GlobalWritePrint.Font_A10, GlobalWritePrint.Blackbrush, xcol, GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A10

        prgr.DrawLine(GlobalWritePrint.BlackPen0, GlobalWritePrint.A4.LeftMargin, GlobalWritePrint.A4.Row, GlobalWritePrint.A4.RightMargin, GlobalWritePrint.A4.Row)
    End Sub
    Public Sub PrintGeneralSection()
        Dim tname As String
        ' Leaves one blank A10 row below the heading rule before the profile name.
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A10

        tname = "Profile: " & GlobalProfile.Prof.Name

        prgr.DrawString(tname, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.LeftMargin, GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A10
    End Sub
    Public Sub PrintProfMaterial()
        Dim tname As String

        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        ' gy records the top of this block.
        GlobalWritePrint.A4.gy = GlobalWritePrint.A4.Row
        prgr.DrawString("Material:", GlobalWritePrint.Font_A8b, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
        ' The picture's top edge is aligned with the "Material:" heading, in column 3, beside the
        ' text column.
        GlobalWritePrint.A4.Pic1Row = GlobalWritePrint.A4.Row ' top left of image
        GlobalWritePrint.A4.Pic1Col = GlobalWritePrint.A4.Col4(3)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8

        tname = "Material: " & GlobalProfile.Prof.MatName
        prgr.DrawString(tname, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8

        ' "#0" rounds fyk to a whole number with at least one digit, so 355.4 prints as "355".
        tname = "fyk = " & Format(GlobalProfile.Prof.fyk, "#0") & " MPa"

        prgr.DrawString(tname, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        ' Scientific format keeps the modulus short: 210000 prints as "2.100E+5".
        tname = "Ek = " & Format(GlobalProfile.Prof.Mat.Ek, "0.000E+0") & " MPa"
        prgr.DrawString(tname, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        ' g is the material density taken from Mat.dens and printed rounded to whole kg/m3.
        tname = "g = " & Format(GlobalProfile.Prof.Mat.dens, "#0") & " kg/m3"
        prgr.DrawString(tname, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8

    End Sub
    Public Sub PrintProfDimension()
        Dim j As Integer = 0
        Dim tname As String

        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        GlobalWritePrint.A4.gy = GlobalWritePrint.A4.Row
        prgr.DrawString("Dimensions:", GlobalWritePrint.Font_A8b, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8

        ' One line per dimension record, in list order; an empty list prints only the heading.
        For j = 0 To GlobalProfile.Prof.dimRecord.Count - 1
            tname = GlobalProfile.Prof.dimRecord(j).Symbol
            ' Symbol and value are joined without a separator, so any spacing or "=" must come
            ' from the record's own text.
            tname += GlobalProfile.Prof.dimRecord(j).Value
            prgr.DrawString(tname, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
            GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        Next
    End Sub
    Public Sub PrintProfDimension502()
        Dim j As Integer = 0

        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        GlobalWritePrint.A4.gy = GlobalWritePrint.A4.Row
        prgr.DrawString("Dimensions:", GlobalWritePrint.Font_A8b, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8

        ' The node table uses the first four twelfth-width columns, each dx12 wide, for node
        ' number, Y, Z and t.
        prgr.DrawString("Node", GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(1), GlobalWritePrint.A4.Row)
        prgr.DrawString("Y (mm)", GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(2), GlobalWritePrint.A4.Row)
        prgr.DrawString("Z (mm)", GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(3), GlobalWritePrint.A4.Row)
        prgr.DrawString("t (mm)", GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(4), GlobalWritePrint.A4.Row)

        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        prgr.DrawString(" ---------------------------------------------------------", GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(1), GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8

        ' Node 0 is printed apart from the loop with only its Y and Z coordinates and no
        ' thickness, so the t column stays blank on that row.
        prgr.DrawString(0, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(1), GlobalWritePrint.A4.Row)
        prgr.DrawString(GlobalProfile.Prof.Tunn(0).y, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(2), GlobalWritePrint.A4.Row)
        prgr.DrawString(GlobalProfile.Prof.Tunn(0).z, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(3), GlobalWritePrint.A4.Row)
        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        ' Later nodes are numbered by their list index and print Y, Z and t; with three nodes in
        ' Tunn the rows read 0, 1, 2.
        For j = 1 To GlobalProfile.Prof.Tunn.Count - 1
            prgr.DrawString(j, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(1), GlobalWritePrint.A4.Row)
            prgr.DrawString(GlobalProfile.Prof.Tunn(j).y, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(2), GlobalWritePrint.A4.Row)
            prgr.DrawString(GlobalProfile.Prof.Tunn(j).z, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(3), GlobalWritePrint.A4.Row)
            prgr.DrawString(GlobalProfile.Prof.Tunn(j).t, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col12(4), GlobalWritePrint.A4.Row)
            GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8
        Next
    End Sub
    Public Sub PrintProfProperty()
        Dim j As Integer
        Dim tname As String
        Dim y As Integer

        GlobalWritePrint.A4.Row += GlobalWritePrint.A4.RowHeight_A8

        prgr.DrawString("Property:", GlobalWritePrint.Font_A8b, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), GlobalWritePrint.A4.Row)
        ' A local row counter is used so A4.Row stays at the heading row, which PrintProfCapacity
        ' reuses to start its column level with this one.
        y = GlobalWritePrint.A4.Row
        y += GlobalWritePrint.A4.RowHeight_A8
        j = 0
        Do Until j >= GlobalProfile.Prof.propRecord.Count
            tname = GlobalProfile.Prof.propRecord(j).Symbol
            tname += GlobalProfile.Prof.propRecord(j).Value
            prgr.DrawString(tname, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(1), y)
            y += GlobalWritePrint.A4.RowHeight_A8
            j += 1
        Loop
    End Sub
    Public Sub PrintProfCapacity()
        Dim j As Integer
        Dim tname As String
        Dim y As Integer

        ' Starts at the unchanged Row left by PrintProfProperty, so "Capacity:" lines up with
        ' "Property:" one quarter-column to the right.
        prgr.DrawString("Capacity:", GlobalWritePrint.Font_A8b, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(2), GlobalWritePrint.A4.Row)
        y = GlobalWritePrint.A4.Row + GlobalWritePrint.A4.RowHeight_A8
        j = 0

        Do Until j >= GlobalProfile.Prof.capRecord.Count
            tname = GlobalProfile.Prof.capRecord(j).Symbol
            tname += GlobalProfile.Prof.capRecord(j).Value
            prgr.DrawString(tname, GlobalWritePrint.Font_T8, GlobalWritePrint.Blackbrush, GlobalWritePrint.A4.Col4(2), y)
            y += GlobalWritePrint.A4.RowHeight_A8
            j += 1
        Loop

        ' Row continues below the capacity column only; if the property column is longer, later
        ' output starts above its end.
        GlobalWritePrint.A4.Row = y
    End Sub

End Class
