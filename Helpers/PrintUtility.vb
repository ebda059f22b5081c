Imports System
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Windows.Forms
Imports System.Drawing.Text

Imports Globals
Public MustInherit Class PrintUtility
    ''' <summary>
    ''' Drawing surface and page data shared by derived print classes; prgr is the page Graphics
    ''' that all drawing goes to.
    ''' </summary>
    Public BmpA As Bitmap
    Public pr As PrintPageEventArgs
    Public prgr As Graphics
    Public Font As Font
    Public FontB As Font
    Public FontU As Font
    Public FontBU As Font
    Public FontHeight As Single
    Public FontWidth As Single
    Public RowHeight As Single
    Public RowLead As Single    ' distance above this line from previous which is line
    Public Descent As Single

    ''' <summary>
    ''' Leaves pr and prgr unset, so PreparePrint and all drawing require one of the constructors
    ''' that take the page event arguments.
    ''' </summary>
    Sub New()

    End Sub
    Sub New(e As PrintPageEventArgs)
        pr = e
        prgr = pr.Graphics
        ' Paints the whole page white before anything is drawn on it.
        prgr.Clear(Color.White)
    End Sub
    Sub New(e As PrintPageEventArgs, FontSz As Integer)
        pr = e
        ' The global font size is stored before PreparePrint runs, because PreparePrint builds its
        ' four fonts from it.
        GlobalWritePrint.FontSize = FontSz
        prgr = e.Graphics
        prgr.Clear(Color.White)
        prgr.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
    End Sub

    ''' <summary>
    ''' Fills GlobalWritePrint.A4 with the page geometry that all print blocks read; it must run
    ''' once per page, before any block draws.
    ''' </summary>
    Sub PreparePrint()
        prgr.CompositingQuality = Drawing2D.CompositingQuality.HighQuality
        prgr.SmoothingMode = SmoothingMode.AntiAlias
        prgr.TextRenderingHint = TextRenderingHint.ClearTypeGridFit
        prgr.TextContrast = 12

        ' All four Times New Roman fonts share the current global size and differ only in bold or
        ' underline style.
        Font = New Font("Times New Roman", GlobalWritePrint.FontSize, GraphicsUnit.Point)
        FontB = New Font("Times New Roman", GlobalWritePrint.FontSize, FontStyle.Bold, GraphicsUnit.Point)
        FontU = New Font("Times New Roman", GlobalWritePrint.FontSize, FontStyle.Underline, GraphicsUnit.Point)
        FontBU = New Font("Times New Roman", GlobalWritePrint.FontSize, FontStyle.Bold Or FontStyle.Underline, GraphicsUnit.Point)

        GlobalWritePrint.A4.width = pr.PageBounds.Width
        GlobalWritePrint.A4.height = pr.PageBounds.Height
        ' Margins are fractions of the page bounds. For a page 827 units wide: LeftMargin 66.16,
        ' RightMargin 785.65, dx4 about 179.87 and dx12 about 59.96.
        GlobalWritePrint.A4.LeftMargin = 0.08 * GlobalWritePrint.A4.width
        GlobalWritePrint.A4.RightMargin = 0.95 * GlobalWritePrint.A4.width
        GlobalWritePrint.A4.TopMargin = 0.03 * GlobalWritePrint.A4.height
        GlobalWritePrint.A4.BottomMargin = 0.03 * GlobalWritePrint.A4.height
        ' Printing starts at the top margin, 3% of the page height.
        GlobalWritePrint.A4.Row = GlobalWritePrint.A4.TopMargin
        GlobalWritePrint.dx4 = (GlobalWritePrint.A4.RightMargin - GlobalWritePrint.A4.LeftMargin) / 4
        GlobalWritePrint.dx12 = (GlobalWritePrint.A4.RightMargin - GlobalWritePrint.A4.LeftMargin) / 12
        ' Row heights come from the fonts measured on this Graphics, so they are in the same units
        ' as the margins.
        GlobalWritePrint.A4.RowHeight = Font.GetHeight(prgr)
        GlobalWritePrint.A4.printHeight = GlobalWritePrint.A4.height - GlobalWritePrint.A4.TopMargin - GlobalWritePrint.A4.BottomMargin
        ' nRow is how many rows of the base font fit between the top and bottom margins.
        GlobalWritePrint.A4.nRow = GlobalWritePrint.A4.printHeight / GlobalWritePrint.A4.RowHeight
        GlobalWritePrint.A4.RowHeight_A8 = GlobalWritePrint.Font_A8.GetHeight(prgr)   '------------------- Row Height for cells
        GlobalWritePrint.A4.RowHeight_A10 = GlobalWritePrint.Font_A10.GetHeight(prgr)
        GlobalWritePrint.A4.RowHeight_A14 = GlobalWritePrint.Font_A14.GetHeight(prgr)
        ' Col4(1) to Col4(4) are the left edges of four equal columns starting at the left margin;
        ' Col4(0) is zero and Col4(5) is left at zero.
        ReDim GlobalWritePrint.A4.Col4(5)  ' column start position
        GlobalWritePrint.A4.Col4(0) = 0
        GlobalWritePrint.A4.Col4(1) = GlobalWritePrint.A4.LeftMargin
        GlobalWritePrint.A4.Col4(2) = GlobalWritePrint.A4.Col4(1) + GlobalWritePrint.dx4
        GlobalWritePrint.A4.Col4(3) = GlobalWritePrint.A4.Col4(2) + GlobalWritePrint.dx4
        GlobalWritePrint.A4.Col4(4) = GlobalWritePrint.A4.Col4(3) + GlobalWritePrint.dx4


        ' Col12(1) to Col12(12) are the left edges of twelve equal columns dx12 wide; indices 0
        ' and 13 are left at zero.
        ReDim GlobalWritePrint.A4.Col12(13)
        GlobalWritePrint.A4.Col12(0) = 0
        GlobalWritePrint.A4.Col12(1) = GlobalWritePrint.A4.LeftMargin
        GlobalWritePrint.A4.Col12(2) = GlobalWritePrint.A4.Col12(1) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(3) = GlobalWritePrint.A4.Col12(2) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(4) = GlobalWritePrint.A4.Col12(3) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(5) = GlobalWritePrint.A4.Col12(4) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(6) = GlobalWritePrint.A4.Col12(5) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(7) = GlobalWritePrint.A4.Col12(6) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(8) = GlobalWritePrint.A4.Col12(7) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(9) = GlobalWritePrint.A4.Col12(8) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(10) = GlobalWritePrint.A4.Col12(9) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(11) = GlobalWritePrint.A4.Col12(10) + GlobalWritePrint.dx12
        GlobalWritePrint.A4.Col12(12) = GlobalWritePrint.A4.Col12(11) + GlobalWritePrint.dx12

    End Sub
    Sub PrintListview(frm As Form)
    End Sub
End Class
