' Holds the page geometry of a print in one shared A4 value, and one shared set of GDI+ fonts,
' pens and brushes. Because these are module fields, each caller reads and changes the same
' instances. Changing a pen's width or dash style, or disposing any of these objects, affects
' every later drawing that uses it.
Imports System.Drawing.Drawing2D

''' <summary>
''' Page geometry of a print, and the fonts, pens and brushes every drawer and print block shares.
''' </summary>
Public Module GlobalWritePrint

    ''' <summary>
    ''' A value type: copying A4 into a local copies the numbers, but Col4 and Col12 are array
    ''' references that are still shared with the global. Both arrays stay Nothing until they are
    ''' assigned.
    ''' </summary>
    Public Structure sA4
        Public width As Single
        Public height As Single
        Public LeftMargin As Single
        Public RightMargin As Single
        Public TopMargin As Single
        Public BottomMargin As Single
        Public Row As Single
        Public RowHeight As Single
        Public printHeight As Single
        Public nRow As Integer
        Public RowHeight_A8 As Single
        Public RowHeight_A10 As Single
        Public RowHeight_A14 As Single
        Public Col4() As Single
        Public Col12() As Single
        Public gy As Single
        Public Pic1Row As Single
        Public Pic1Col As Single
        Public Pic2Row As Single
        Public Pic1W As Integer
        Public Pic1H As Integer
    End Structure

    ''' <summary>
    ''' Fields must be written through A4 itself. Changing a copy held in a local variable leaves
    ''' the global unchanged.
    ''' </summary>
    Public A4 As sA4
    Public dx4 As Single
    Public dx12 As Single
    Public FontSize As Integer = 10

    Public Font_A8 As New Font("Arial", 8)
    Public Font_A8b As New Font("Arial", 8, FontStyle.Bold)
    Public Font_A10 As New Font("Arial", 10)
    Public Font_A10bu As New Font("Arial", 10, FontStyle.Bold Or FontStyle.Underline)
    Public Font_A12b As New Font("Arial", 12, FontStyle.Bold)
    Public Font_A14 As New Font("Arial", 14)
    Public Font_A14b As New Font("Arial", 14, FontStyle.Bold)
    Public Font_A14bu As New Font("Arial", 14, FontStyle.Bold Or FontStyle.Underline)
    Public Font_T8 As New Font("Times New Roman", 8)

    ''' <summary>
    ''' A width of 0 draws a line one pixel wide whatever the graphics transform is. The weld symbol
    ''' in cDrawUtility therefore keeps a thin baseline after its translation.
    ''' </summary>
    Public BlackPen0 As New Pen(Color.Black, 0)
    Public BlackPen1 As New Pen(Color.Black, 1)
    Public BlackPen2 As New Pen(Color.Black, 2)
    Public BluePen2 As New Pen(Color.Blue, 2)
    Public RedPen1 As New Pen(Color.Red, 1)
    Public RedPen2 As New Pen(Color.Red, 2)
    Public RedPen5 As New Pen(Color.Red, 5)
    Public GreenPen2 As New Pen(Color.Green, 2)
    Public GreenPen5 As New Pen(Color.Green, 5)
    Public YellowPen2 As New Pen(Color.Gold, 2)
    Public DashDotPen As New Pen(Color.Black, 1) With {.DashStyle = DashStyle.DashDot}
    Public DashDotPenRed2 As New Pen(Color.Red, 2) With {.DashStyle = DashStyle.DashDot}
    ''' <summary>
    ''' Only the end cap is an arrow, so the head appears at the second point passed to DrawLine.
    ''' </summary>
    Public stressPenEblack As New Pen(Color.Black, 2) With {.CustomEndCap = New AdjustableArrowCap(3, 3)}
    Public stressPenEred As New Pen(Color.Red, 2) With {.CustomEndCap = New AdjustableArrowCap(3, 3)}

    Public Blackbrush As New SolidBrush(Color.Black)
    Public Redbrush As New SolidBrush(Color.Red)
    Public Greenbrush As New SolidBrush(Color.Green)
    Public BlueBrush4 As New SolidBrush(Color.Navy)
    Public Whitebrush As New SolidBrush(Color.White)
    ''' <summary>
    ''' GreenHatch, RedHatch and WhiteHatch are solid fills; only the HatchBrush fields draw a
    ''' pattern.
    ''' </summary>
    Public GreenHatch As New SolidBrush(Color.LimeGreen)
    Public RedHatch As New SolidBrush(Color.Red)
    Public PlateHatch1 As New SolidBrush(Color.LightSteelBlue)
    Public PlateHatch2 As New SolidBrush(Color.LightGray)
    ''' <summary>
    ''' The five profile hatches look alike but are separate objects, so changing one leaves the
    ''' others unchanged.
    ''' </summary>
    Public Prof100Hatch As New HatchBrush(HatchStyle.BackwardDiagonal, Color.Blue, Color.AliceBlue)
    Public Prof200Hatch As New HatchBrush(HatchStyle.BackwardDiagonal, Color.Blue, Color.AliceBlue)
    Public Prof300Hatch As New HatchBrush(HatchStyle.BackwardDiagonal, Color.Blue, Color.AliceBlue)
    Public Prof500Hatch As New HatchBrush(HatchStyle.BackwardDiagonal, Color.Blue, Color.AliceBlue)
    Public Prof600Hatch As New HatchBrush(HatchStyle.BackwardDiagonal, Color.Blue, Color.AliceBlue)
    Public ProfWeldHatch As New HatchBrush(HatchStyle.BackwardDiagonal, Color.SteelBlue, Color.White)
    Public WeldHatch As New HatchBrush(HatchStyle.DiagonalCross, Color.DarkRed, Color.MistyRose)
    Public WhiteHatch As New SolidBrush(Color.White)
    Public BackDiagonal As New HatchBrush(HatchStyle.BackwardDiagonal, Color.Black, Color.White)
    Public Horizontal As New HatchBrush(HatchStyle.Horizontal, Color.DarkRed, Color.MistyRose)

End Module
