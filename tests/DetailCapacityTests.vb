Imports System.Drawing.Printing
Imports Globals.GlobalMain

''' <summary>
''' The detail (502) and capacity (501) modules: their Calculate buttons, the rules of DESIGN.md
''' 4.1 to 4.3 and their print. S355: fu 490, betaw 0.9; gm2 1.25, gm0 1.0.
''' </summary>
Public Class DetailCapacityTests

    ''' <summary>
    ''' The module's input form docked in a shown window, as frmMain docks it (its controls are
    ''' Friend: the tests reach them by name).
    ''' </summary>
    Private Function Docked(Of T As {Form, New})() As T
        Dim host As New Form
        Dim f As New T
        f.TopLevel = False
        f.Dock = DockStyle.Fill
        host.Controls.Add(f)
        host.Show()
        f.Show()
        Return f
    End Function

    ''' <summary>
    ''' Prints the active module onto an A4 bitmap; the count of dark pixels in x0..x1 below the heading.
    ''' </summary>
    Private Function PrintDark(x0 As Integer, x1 As Integer) As Integer
        Dim bmp As New Bitmap(827, 1169)
        Dim g = Graphics.FromImage(bmp)
        Dim e As New PrintPageEventArgs(g, New Rectangle(50, 50, 727, 1069), New Rectangle(0, 0, 827, 1169), New PageSettings())
        Dim p As New Helpers.cPrintWeld(e)
        p.PrintWeld()
        Dim n As Integer = 0
        For x As Integer = x0 To x1 Step 2
            For y As Integer = 150 To 800 Step 2
                If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub DetailCalculateFillet()
        LoadAsFrmMain()
        Main.respProgram = 502
        Dim f = Docked(Of aMain.aWeld.frmWeldDetail)()
        f.Controls("txtAA").Text = "3"   ' t = 10, Sig = 150, Tau = 0 from StartWeld
        CType(f.Controls("btnCalculate"), Button).PerformClick()
        ' F1 = 150 * 10 / 2 = 750 N/mm; Sigv = Tauv = 750 cos45 / 3 = 176.78; SigvM = 2 Sigv = 353.55
        Assert.Equal(3.0F, weldD1.aa)
        Assert.Equal(176.78F, weldD1.Sigv, 2)
        Assert.Equal(0.8117F, weldD1.UF_EC41a, 3)   ' 353.55 / (490 / (0.9 * 1.25))
        Assert.Equal(0.5011F, weldD1.UF_EC41b, 3)   ' 176.78 / (0.9 * 490 / 1.25)
        Assert.Equal(0.4225F, weldD1.UF_EC62, 3)    ' 150 / 355
        Assert.True(weldD2.respInactive)
    End Sub

    <Fact>
    Public Sub PartialPenetrationAndVHVGeometry()
        LoadAsFrmMain()
        SetupWeld.weldA_Gap = 1
        SetupWeld.weldA_Grooveangle = 60
        ' B: single partial penetration, s 4, z 2, groove angle 45: h = 4, aa = 4 * 6 / sqrt(20)
        weldD2.type = sWtype.PP
        CalcWeldDetail(weldD2)
        Assert.Equal(5.3666F, weldD2.aa, 3)
        Assert.Equal(26.565F, weldD2.betaPP, 2)      ' atan(2 / 4)
        Assert.Equal(6.0F, weldD2.root, 3)           ' t - s
        Assert.Equal(0.7086F, weldD2.UF_EC41b, 3)    ' Sigv = 1500 cos(26.565) / aa = 250.0; / 352.8
        ' A: fillet a 5 right (gap 1), partial penetration left at 60 deg: h = 4 tan60 = 6.928
        weldD1.type = sWtype.VHV
        CalcWeldDetail(weldD1)
        Assert.Equal(5.7649F, weldD1.aaL, 3)         ' 6.928 * 6 / sqrt(4 + 48)
        Assert.Equal(16.102F, weldD1.betaPP, 2)      ' atan(2 / 6.928)
        Assert.Equal(4.2929F, weldD1.aaR, 3)         ' 5 - 1 / sqrt(2)
        Assert.Equal(125.0F, weldD1.SigvL, 1)        ' 750 cos(16.102) / 5.7649 = 750 / (s + z)
        Assert.Equal(123.5F, weldD1.SigvR, 1)        ' 750 cos45 / 4.2929
        Assert.Equal(0.567F, weldD1.UF_EC41aR, 3)    ' 2 SigvR / 435.56
    End Sub

    <Fact>
    Public Sub Print502()
        LoadAsFrmMain()
        Main.respProgram = 502
        Dim onlyA As Integer = PrintDark(440, 780)
        weldD2.respInactive = False
        Assert.True(PrintDark(70, 420) > 1000)
        Assert.True(PrintDark(440, 780) > onlyA + 1000)
    End Sub

    <Fact>
    Public Sub CapacityCalculateFillet()
        LoadAsFrmMain()
        Main.respProgram = 501
        weldC1.l = 200                     ' an editor's OK: frmMain clears ResultsOK, the forms calculate on Load
        Main.ResultsOK = False
        Dim f = Docked(Of aMain.aWeld.frmWeldCapacity)()
        Assert.True(Main.ResultsOK)
        Assert.Equal(201.17, weldC1.Fx / 1000, 1)
        Assert.Equal("200", f.Controls("txtLA").Text)
        f.Controls("txtLA").Text = "100"   ' type V, a 4 from StartWeld
        CType(f.Controls("btnCalculate"), Button).PerformClick()
        ' F = 490 / (0.9 * 1.25) / sqrt(cos²45 + 3 sin²45) * 4 * 100; V = 490 / (sqrt(3) * 0.9 * 1.25) * 4 * 100
        Assert.Equal(123.19, weldC1.Fz / 1000, 1)    ' kN
        Assert.Equal(100.59, weldC1.Fx / 1000, 1)
    End Sub

    <Fact>
    Public Sub LongWeldFactor()
        LoadAsFrmMain()
        weldC1.l = 2000                              ' a 4, 150 a = 600
        CalcWeldCapacity(weldC1)
        Assert.Equal(1.0F, weldC1.betalongweld)      ' option off
        SetupWeld.resplongweld = True
        CalcWeldCapacity(weldC1)
        Assert.Equal(0.5333F, weldC1.betalongweld, 3) ' 1.2 - 0.2 * 2000 / 600
        Assert.Equal(1072.9, weldC1.Fx / 1000, 0)     ' 0.5333 * 251.47 * 4 * 2000 / 1000 kN
        weldC1.l = 500
        CalcWeldCapacity(weldC1)
        Assert.Equal(1.0F, weldC1.betalongweld)      ' short weld
        SetupWeld.resplongweld = False
    End Sub

    <Fact>
    Public Sub Print501()
        LoadAsFrmMain()
        Main.respProgram = 501
        Dim onlyA As Integer = PrintDark(440, 780)
        weldC2.respInactive = False
        Assert.True(PrintDark(70, 420) > 1000)
        Assert.True(PrintDark(440, 780) > onlyA + 1000)
        Using bmp As New Bitmap(400, 300), g = Graphics.FromImage(bmp)    ' the per-size table of a double fillet
            Call New Helpers.DrawWeldTables(bmp, 9, g).DrawCapacityTableDiff(weldD1, New List(Of sWeldCap))
        End Using
    End Sub

End Class
