Imports System.Drawing.Printing
Imports Globals.GlobalMain

''' <summary>
''' The weld joint (504) through its input form: HEA 200, a1 = 5 and a2 = 4 on both faces.
''' </summary>
Public Class JointTests

    Private Function ShowJoint() As aMain.aWeld.frmWeldJoint
        LoadAsFrmMain()
        Main.ResultsOK = False
        Dim f As New aMain.aWeld.frmWeldJoint
        f.Show()
        Return f
    End Function

    Private Sub Calculate(f As Form)
        DirectCast(f.Controls("btnCalculate"), Button).PerformClick()
    End Sub

    ''' <summary>
    ''' The number of dark pixels (every third) right of x0 and below y0.
    ''' </summary>
    Private Function Dark(bmp As Bitmap, x0 As Integer, y0 As Integer) As Integer
        For y As Integer = y0 To bmp.Height - 1 Step 3
            For x As Integer = x0 To bmp.Width - 1 Step 3
                If bmp.GetPixel(x, y).GetBrightness() < 0.5 Then Dark += 1
            Next
        Next
    End Function

    <Fact>
    Public Sub HEA200WeldGroupAndTopFlangePointMatchHandCalculation()
        Dim f = ShowJoint()
        f.Controls("txtN").Text = "100"
        f.Controls("txtMy").Text = "20"
        Calculate(f)
        ' flanges: outer 200 x 5 at z = -2.5 and 192.5, inner 4 x 96.75 x 5 at z = 12.5 and 177.5;
        ' web: 2 x 4 x 170 at z = 95, the centroid
        Dim A As Double = 2 * 200 * 5 + 4 * 96.75 * 5 + 2 * 4 * 170
        Dim Iy As Double = 2 * (200 * 5 ^ 3 / 12 + 1000 * 97.5 ^ 2) + 4 * (96.75 * 5 ^ 3 / 12 + 483.75 * 82.5 ^ 2) + 2 * 4 * 170 ^ 3 / 12
        Assert.InRange(ProfWeld.Ax_Weld / A, 0.9999, 1.0001)
        Assert.InRange(ProfWeld.Iy_Weld / Iy, 0.9999, 1.0001)
        ' point 1 at the top flange's tip (100, -5): sigma = N / A + My (z - 95) / Iy, a fillet
        ' SigvM = sqrt(2) |sigma|, fu / (betaw gM2) = 490 / (0.9 * 1.25)
        Dim sigma As Double = 100000.0 / A - 20000000.0 * 100 / Iy
        Assert.Equal("1", ProfWeld.weldPoint(0).pos)
        Assert.Equal(100.0F, ProfWeld.stressPoint(0).yy)
        Assert.Equal(-5.0F, ProfWeld.stressPoint(0).zz)
        Assert.InRange(ProfWeld.weldPoint(0).UF_EC41a / (Math.Sqrt(2) * Math.Abs(sigma) / (490 / (0.9 * 1.25))), 0.9999, 1.0001)
        Assert.InRange(ProfWeld.weldPoint(0).UF_EC41b / (Math.Abs(sigma) / Math.Sqrt(2) / (0.9 * 490 / 1.25)), 0.9999, 1.0001)
        ' cope holes of 20 shorten the web welds at both ends
        Assert.Equal(170.0F, ProfWeld.weldlength2)
        DirectCast(f.Controls("chkCopehole"), CheckBox).Checked = True
        Calculate(f)
        Assert.Equal(130.0F, ProfWeld.weldlength2)
        Assert.Equal(10.0F + 20, ProfWeld.RectWeld.Where(Function(r) r.Number = 2).Min(Function(r) r.z))
        f.Close()
    End Sub

    <Fact>
    Public Sub EverySectionFamilyCalculatesAndDraws()
        Dim f = ShowJoint()
        Dim cbo = DirectCast(f.Controls("cboSection"), ComboBox)
        For i As Integer = 0 To ProfListSteel.Count - 1
            cbo.SelectedIndex = i
            Calculate(f)
            Assert.Equal(ProfListSteel(i).Name, ProfWeld.Name)
            Assert.True(ProfWeld.Ax_Weld > 0 AndAlso ProfWeld.Iy_Weld > 0 AndAlso ProfWeld.Iy_Weld < Single.MaxValue, ProfWeld.Name)
            Assert.True(ProfWeld.weldPoint.Count >= 2 AndAlso ProfWeld.weldPoint.Count = ProfWeld.stressPoint.Count, ProfWeld.Name)
            Assert.All(ProfWeld.weldPoint, Sub(p) Assert.True(p.UF_EC41a > 0 AndAlso p.UF_EC41a < Single.MaxValue, ProfWeld.Name))
            Dim bmp As New Bitmap(600, 300)
            Dim g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Call New Helpers.cDrawProfWeld(bmp, 10, g).DrawProfileWeld(ProfWeld, weldJ1, weldJ2)
            Assert.True(Dark(bmp, 300, 0) > 100, ProfWeld.Name)
        Next
        f.Close()
    End Sub

    <Fact>
    Public Sub PrintWeldDrawsTheJointPage()
        LoadAsFrmMain()
        Main.respProgram = 504
        Dim bmp As New Bitmap(827, 1169)
        Dim g = Graphics.FromImage(bmp)
        Dim e As New PrintPageEventArgs(g, New Rectangle(50, 50, 727, 1069), New Rectangle(0, 0, 827, 1169), New PageSettings())
        Dim pw As New Helpers.cPrintWeld(e)
        pw.PrintWeld()
        Assert.True(Dark(bmp, 0, 300) > 500)
    End Sub

End Class
