Imports System.Drawing.Printing
Imports Globals.GlobalMain

Public Class FatigueTests

    Private Shared Sub Calculate(frm As Form, field As String, value As String)
        frm.Controls(field).Text = value
        DirectCast(frm.Controls("btnCalculate"), Button).PerformClick()
    End Sub

    Private Shared Function Inked(bmp As Bitmap, x0 As Single, y0 As Single, w As Integer) As Integer
        Dim n As Integer = 0
        For x As Integer = x0 + 5 To x0 + w - 5
            For y As Integer = y0 + 5 To y0 + w - 5
                If bmp.GetPixel(x, y).ToArgb() <> Color.White.ToArgb() Then n += 1
            Next
        Next
        Return n
    End Function

    <Fact>
    Public Sub CalculateGivesRootOrToeVerdict()
        LoadAsFrmMain()
        Dim frm As New aMain.aWeld.frmWeldFatigue
        frm.Show()
        Assert.True(Main.ResultsOK)         ' Load calculated the default weld: toe
        Assert.Equal(0.9F, weldDF.UF_DNV)
        Calculate(frm, "txts", "1")       ' t 12, z 6, HV: 2a/t = 10/12 right of the curve
        Assert.Equal(10.0F, weldDF.root)
        Assert.True(weldDF.UF_DNV > 1)
        Calculate(frm, "txts", "5")       ' 2a/t = 2/12 left of it
        Assert.True(weldDF.UF_DNV < 1)
        Calculate(frm, "txtz", "20")      ' z/t = 1.67 above the curves' top (1.32)
        Assert.True(weldDF.UF_DNV < 1)
        WeldFatList(12)(12) = New PointF(1, 0.36F)  ' a kink above the segment that z/t = 0.315 lies on
        frm.Controls("txts").Text = "4.8"           ' 2a/t = 0.2, left of that segment's x 0.315
        Calculate(frm, "txtz", "3.78")
        Assert.True(weldDF.UF_DNV < 1)
        frm.Close()
    End Sub

    <Fact>
    Public Sub CurvesAreInterpolatedBetweenTabulatedThicknesses()
        LoadAsFrmMain()
        ' row 20: y = 0.6, x12 = 0.6, x25 = 0.51; t = 20 lies 8/13 of the way from 12 to 25
        Assert.Equal(0.6F, WeldFatList(20)(20).Y, 3)
        Assert.Equal(0.6F - 8 / 13.0F * 0.09F, WeldFatList(20)(20).X, 4)
        Assert.Equal(WeldFatList(6)(20).X, WeldFatList(3)(20).X)
        Assert.Equal(WeldFatList(50)(20).X, WeldFatList(80)(20).X)
        Assert.Equal(WeldFatList(50)(20).X, WeldFatList(300)(20).X)
    End Sub

    <Fact>
    Public Sub PrintWeld503DrawsDetailChartAndTable()
        LoadAsFrmMain()
        Main.respProgram = 503
        weldDF.s = 1
        CalcWeldDetail(weldDF)
        Dim bmp As New Bitmap(827, 1169)
        Dim g = Graphics.FromImage(bmp)
        Dim e As New PrintPageEventArgs(g, New Rectangle(50, 50, 727, 1069), New Rectangle(0, 0, 827, 1169), New PageSettings())
        Dim p As New Helpers.cPrintWeld(e) : p.PrintWeld()
        Assert.True(weldDF.UF_DNV > 1)    ' the chart's verdict, printed in the table below it
        Assert.True(Inked(bmp, A4.Col4(1), A4.Pic1Row, A4.Pic1W) > 500)     ' the weld detail
        Assert.True(Inked(bmp, A4.Col4(3), A4.Pic1Row, A4.Pic1W) > 500)     ' the chart
        Assert.True(Inked(bmp, A4.Col4(1), A4.Pic2Row, A4.Pic1W) > 500)     ' the table
    End Sub

End Class
