Imports Globals.GlobalProfile

''' <summary>
''' The section pictures of mDrawProfile.DrawProfile, drawn through cDrawUtility's scale, outlines
''' and dimensions.
''' </summary>
Public Class DrawingTests

    Private Shared Function Make(id As Integer, h As Single, b As Single, tw As Single, tf As Single) As sProf
        Dim p As New sProf
        StartProfLists(p)
        p.Id = id : p.Name = "Section " & id
        p.h = h : p.b = b : p.b1 = b : p.b2 = b : p.tw = tw : p.tf1 = tf : p.tf2 = tf
        p.ezel = h / 2 : p.stez = h / 2
        Return p
    End Function

    ''' <summary>
    ''' One section of every family the dispatcher knows: the joint sections of the data file and
    ''' the others built here with the fields their drawer reads.
    ''' </summary>
    Private Shared Function Sections() As List(Of sProf)
        LoadAsFrmMain()
        Dim list As New List(Of sProf)(ProfListSteel)
        For Each id In {105, 132, 164, 303, 310, 612}
            Dim p = Make(id, 200, 90, 8, 11)
            p.r1 = 10 : p.d = 100 : p.t = 8
            CalcProfile(p)
            list.Add(p)
        Next
        For Each id In {201, 202, 210, 220, 221, 301, 320, 401, 405, 410, 411, 601}
            Dim p = Make(id, 300, 200, 8, 12)
            p.b2 = 150 : p.a = 30
            p.plb = 600 : p.plt = 12 : p.sth = 150 : p.stb = 90 : p.sttw = 10 : p.sttf = 10 : p.sta = 30
            list.Add(p)
        Next
        Dim u = Make(501, 160, 200, 0, 0)
        For Each r In {New sRect With {.y = 0, .z = 150, .b = 200, .h = 10}, New sRect With {.y = 0, .z = 0, .b = 10, .h = 150, .Number = 1}}
            u.Rect.Add(r)
        Next
        u.ymax = 200 : u.zmax = 160
        list.Add(u)
        Dim t = Make(502, 200, 150, 0, 0)
        For Each n In {New sTunn With {.y = 0, .z = 200}, New sTunn With {.y = 0, .z = 0, .t = 10}, New sTunn With {.y = 150, .z = 0, .t = 8}}
            t.Tunn.Add(n)
        Next
        t.ymax = 150 : t.zmax = 200 : t.eys = 40 : t.ezs = -30
        list.Add(t)
        Return list
    End Function

    Private Shared Function Ink(c As Color) As Boolean
        Return c.R < 200 OrElse c.G < 200 OrElse c.B < 200
    End Function

    Private Shared Function Hatch(c As Color) As Boolean
        Return c.B > c.R + 80
    End Function

    <Fact>
    Public Sub DrawProfileDrawsEveryFamilyCentredInsideItsBitmap()
        Const W As Integer = 500, H As Integer = 360
        For Each p0 In Sections()
            For Each show In {10, 0}
                Dim p = p0
                p.respShow = show
                Prof = p
                ' the drawer gets a 500 x 360 bitmap; what it draws past its right or bottom edge
                ' lands on the larger canvas behind it
                Dim canvas As New Bitmap(W + 100, H + 100)
                Using g = Graphics.FromImage(canvas)
                    g.Clear(Color.White)
                    Helpers.mDrawProfile.DrawProfile(p, New Bitmap(W, H), 10, g)
                End Using
                Dim x0 = W, x1 = 0, y0 = H, y1 = 0, outside = 0
                For x = 0 To canvas.Width - 1
                    For y = 0 To canvas.Height - 1
                        Dim c = canvas.GetPixel(x, y)
                        If Ink(c) AndAlso (x = 0 OrElse y = 0 OrElse x >= W OrElse y >= H) Then outside += 1
                        If Hatch(c) Then x0 = Math.Min(x0, x) : x1 = Math.Max(x1, x) : y0 = Math.Min(y0, y) : y1 = Math.Max(y1, y)
                    Next
                Next
                Dim what = p.Id & " respShow " & show
                Assert.True(outside = 0, what & ": " & outside & " pixels at or past the bitmap's edge")
                Assert.True(x1 - x0 > W / 3 OrElse y1 - y0 > H / 3, what & ": section too small")
                Assert.True(Math.Abs((x0 + x1) / 2 - W / 2) < W / 10 AndAlso Math.Abs((y0 + y1) / 2 - H / 2) < H / 10,
                            what & ": section not centred, " & x0 & "-" & x1 & " x " & y0 & "-" & y1)
            Next
        Next
    End Sub

    ''' <summary>
    ''' The channel's width "H" dimension lies Ext30 below the section; its text, the bare Single
    ''' b1 = 80, stands centred between the section and the line.
    ''' </summary>
    <Fact>
    Public Sub WidthDimensionTextIsCentredAboveItsLine()
        LoadAsFrmMain()
        Prof = ProfListSteel(1)
        Prof.respShow = 0
        Dim bmp As New Bitmap(400, 300)
        Using g = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Helpers.mDrawProfile.DrawProfile(Prof, bmp, 10, g)
        End Using
        Dim x0 = bmp.Width, x1 = 0, bottom = 0
        For x = 0 To bmp.Width - 1
            For y = 0 To bmp.Height - 1
                If Hatch(bmp.GetPixel(x, y)) Then x0 = Math.Min(x0, x) : x1 = Math.Max(x1, x) : bottom = Math.Max(bottom, y)
            Next
        Next
        ' the dimension line: the first row below the section dark across its middle
        Dim line = bottom + 1
        While Not (Ink(bmp.GetPixel((x0 + x1) \ 2 - 10, line)) AndAlso Ink(bmp.GetPixel((x0 + x1) \ 2 + 10, line)))
            line += 1
        End While
        Assert.InRange(line - bottom, 25, 35)
        ' the text: the ink between the section and the line, away from the arrows at its ends
        Dim t0 = bmp.Width, t1 = 0
        For x = x0 + 12 To x1 - 12
            For y = bottom + 2 To line - 1
                If Ink(bmp.GetPixel(x, y)) Then t0 = Math.Min(t0, x) : t1 = Math.Max(t1, x)
            Next
        Next
        Assert.InRange(t1 - t0, 8, 25)
        Assert.InRange((t0 + t1) / 2 - (x0 + x1) / 2, -2, 2)
    End Sub

    ''' <summary>
    ''' The section page lists every property and capacity record, a row each under its heading.
    ''' </summary>
    <Fact>
    Public Sub SectionPageListsEveryPropertyAndCapacityRecord()
        LoadAsFrmMain()
        Prof.propRecord = New List(Of sRecord) From {New sRecord With {.Symbol = "A = ", .Value = "53.8 cm2"}}
        Prof.capRecord = New List(Of sRecord) From {New sRecord With {.Symbol = "N = ", .Value = "1"}, New sRecord With {.Symbol = "V = ", .Value = "2"}}
        Dim bmp As New Bitmap(827, 1169)
        Dim g = Graphics.FromImage(bmp)
        g.Clear(Color.White)
        Dim p As New Helpers.cPrintProfile(New Printing.PrintPageEventArgs(g, New Rectangle(50, 50, 727, 1069), New Rectangle(0, 0, 827, 1169), New Printing.PageSettings()))
        p.PreparePrint()
        p.PrintProfProperty()
        Dim row As Single = A4.Row
        p.PrintProfCapacity()
        Assert.Equal(3.0, Math.Round((A4.Row - row) / A4.RowHeight_A8))    ' "Capacity:" and both records
        Dim inked = 0
        For x = A4.Col4(1) To A4.Col4(1) + 60
            For y = row + A4.RowHeight_A8 To row + 2 * A4.RowHeight_A8 - 1
                If Ink(bmp.GetPixel(x, y)) Then inked += 1
            Next
        Next
        Assert.True(inked > 20)      ' the one property record
    End Sub

End Class
