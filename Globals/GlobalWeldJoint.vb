''' <summary>
''' The joint: ProfWeld welded all round to a plate, flange welds weldJ1 (throat a1) and web welds
''' weldJ2 (a2), type Fillet on both faces and V on one face, under the loads of WeldJoint.
''' </summary>
Partial Public Module GlobalWeld

    ''' <summary>
    ''' False for the sections whose joint table shows no Mz and Vy; their joint takes neither.
    ''' </summary>
    Public Function JointTakesMz(id As Integer) As Boolean
        Select Case id
            Case 131, 132, 161, 162, 210, 151, 152, 301 To 310
                Return False
        End Select
        Return True
    End Function

    ''' <summary>
    ''' The weld group of ProfWeld (RectWeld in section coordinates: y from the centre line, z down
    ''' from the top edge; weld rings of round sections), its Ax_Weld, Iy_Weld, Iz_Weld about its
    ''' centroid, the weld lengths, and at the extreme fibres of each weld a weldPoint with its
    ''' results and the stressPoint the picture labels.
    ''' </summary>
    Public Sub CalcWeldJoint()
        CalcWeldGeometry(weldJ1)
        CalcWeldGeometry(weldJ2)
        Dim p As sProf = ProfWeld
        CalcProfile(p)
        p.RectWeld = New List(Of sRect)
        p.stressPoint = New List(Of sStressPoint)
        p.weldPoint = New List(Of sWeldPoint)
        Dim rw As List(Of sRect) = p.RectWeld
        Dim a1 As Single = weldJ1.aa, a2 As Single = weldJ2.aa
        Dim both1 As Boolean = weldJ1.type = sWtype.Fillet, both2 As Boolean = weldJ2.type = sWtype.Fillet
        Dim add = Sub(num As Integer, y As Single, z As Single, b As Single, h As Single)
                      rw.Add(New sRect With {.Number = num, .y = y, .z = z, .b = b, .h = h})
                  End Sub
        p.respCopehole = False
        p.rw1o = 0 : p.rw1i = 0 : p.rw2o = 0 : p.rw2i = 0

        Select Case p.Id
            Case 101 To 105, 131 To 132
                ' I/H with the web centred, channels with the web at the left edge
                p.respCopehole = True
                Dim c As Single = If(WeldJoint.respCopehole, WeldJoint.Copehole, 0)
                Dim yw As Single = If(p.Id > 130, -p.b1 / 2, -p.tw / 2)
                add(1, -p.b1 / 2, -a1, p.b1, a1)
                add(1, -p.b1 / 2, p.h, p.b1, a1)
                If both1 Then
                    For Each z As Single In {p.tf1, p.h - p.tf2 - a1}
                        If p.Id < 131 Then add(1, -p.b1 / 2, z, (p.b1 - p.tw) / 2, a1)
                        add(1, yw + p.tw, z, p.b1 / 2 - yw - p.tw, a1)
                    Next
                End If
                add(2, yw + p.tw, p.tf1 + c, a2, p.h - p.tf1 - p.tf2 - 2 * c)
                If both2 Then add(2, yw - a2, p.tf1 + c, a2, p.h - p.tf1 - p.tf2 - 2 * c)
            Case 141 To 144
                add(1, -p.b / 2, -a1, p.b, a1)
                add(1, -p.b / 2, p.h, p.b, a1)
                add(2, -p.b / 2 - a2, 0, a2, p.h)
                add(2, p.b / 2, 0, a2, p.h)
                If both1 Then
                    add(1, -p.b / 2 + p.t, p.t, p.b - 2 * p.t, a1)
                    add(1, -p.b / 2 + p.t, p.h - p.t - a1, p.b - 2 * p.t, a1)
                End If
                If both2 Then
                    add(2, -p.b / 2 + p.t, p.t, a2, p.h - 2 * p.t)
                    add(2, p.b / 2 - p.t - a2, p.t, a2, p.h - 2 * p.t)
                End If
            Case 161 To 162
                ' as drawn: the vertical leg's back at y = -tw/2, the other leg along the bottom
                add(1, -p.tw / 2 - a1, 0, a1, p.h)
                add(1, -p.tw / 2, p.h, p.b, a1)
                If both1 Then
                    add(1, p.tw / 2, 0, a1, p.h - p.tw)
                    add(1, p.tw / 2, p.h - p.tw - a1, p.b - p.tw, a1)
                End If
            Case 302
                add(1, -p.b / 2 - a1, 0, a1, p.h)
                If both1 Then add(1, p.b / 2, 0, a1, p.h)
                If WeldJoint.respEndweld Then
                    add(1, -p.b / 2, -a1, p.b, a1)
                    add(1, -p.b / 2, p.h, p.b, a1)
                End If
        End Select

        ' weld rings of a round section, centred at (0, d / 2)
        Dim Aring, Iring As Double
        If p.Id = 151 OrElse p.Id = 152 Then
            p.r2 = p.d / 2 - p.t
            p.rw1i = p.d / 2
            p.rw1o = p.rw1i + a1
            If both1 Then
                p.rw2o = p.d / 2 - p.t
                p.rw2i = p.rw2o - a1
            End If
            Aring = Math.PI * (p.rw1o ^ 2 - p.rw1i ^ 2 + p.rw2o ^ 2 - p.rw2i ^ 2)
            Iring = Math.PI / 4 * (p.rw1o ^ 4 - p.rw1i ^ 4 + p.rw2o ^ 4 - p.rw2i ^ 4)
        End If

        Dim A As Double = Aring + rw.Sum(Function(r) r.b * r.h)
        Dim yc As Double = rw.Sum(Function(r) r.b * r.h * (r.y + r.b / 2)) / A
        Dim zc As Double = (Aring * p.d / 2 + rw.Sum(Function(r) r.b * r.h * (r.z + r.h / 2))) / A
        p.Ax_Weld = A
        p.Iy_Weld = Iring + rw.Sum(Function(r) r.b * r.h ^ 3 / 12 + r.b * r.h * (r.z + r.h / 2 - zc) ^ 2)
        p.Iz_Weld = Iring + rw.Sum(Function(r) r.h * r.b ^ 3 / 12 + r.b * r.h * (r.y + r.b / 2 - yc) ^ 2)
        ' the length of each weld line: its area over the throat of all its faces
        p.weldlength1 = (Aring + rw.Where(Function(r) r.Number = 1).Sum(Function(r) r.b * r.h)) / (a1 * If(both1, 2, 1))
        p.weldlength2 = rw.Where(Function(r) r.Number = 2).Sum(Function(r) r.b * r.h) / (a2 * If(both2, 2, 1))

        ' loads in N and Nmm; tau along the weld: Vz over the upright welds, Vy over the others
        Dim N As Double = WeldJoint.N * 1000, My As Double = WeldJoint.My * 1000000.0
        Dim Mz As Double = WeldJoint.Mz * 1000000.0, Vz As Double = WeldJoint.Vz * 1000, Vy As Double = WeldJoint.Vy * 1000
        If Not JointTakesMz(p.Id) Then Mz = 0 : Vy = 0
        Dim Avert As Double = rw.Where(Function(r) r.h > r.b).Sum(Function(r) r.b * r.h)
        Dim Ahor As Double = A - Aring - Avert

        Dim addPoint = Sub(w As sWeld, y As Single, z As Single, tau As Double, dir As String)
                           Dim sigma As Double = N / A + My * (z - zc) / p.Iy_Weld + Mz * (y - yc) / p.Iz_Weld
                           Dim wp As New sWeldPoint With {.pos = CStr(p.weldPoint.Count + 1), .aa = w.aa}
                           Dim sv, tv, tp As Single
                           CalcThroat(w, w.aa, 45, Math.Abs(sigma) * w.aa, tau * w.aa, sv, tv, tp, wp.SigvM,
                                      wp.UF_EC41a, wp.UF_EC41b, wp.Fwed, wp.Fwrd, wp.UF_EC42)
                           p.weldPoint.Add(wp)
                           p.stressPoint.Add(New sStressPoint With {.yy = y, .zz = z, .dir = dir})
                       End Sub
        If p.Id = 151 OrElse p.Id = 152 Then
            addPoint(weldJ1, 0, -a1, Vz / A, "UL")
            addPoint(weldJ1, 0, p.d + a1, Vz / A, "DL")
        End If
        ' each weld's top and bottom fibre, at the right end of its top and bottom rectangle
        For k As Integer = 1 To 2
            Dim kk As Integer = k
            Dim ws As List(Of sRect) = rw.Where(Function(r) r.Number = kk).ToList()
            If ws.Count = 0 Then Continue For
            Dim w As sWeld = If(k = 1, weldJ1, weldJ2)
            Dim t As sRect = ws.OrderBy(Function(r) r.z).ThenBy(Function(r) -r.y - r.b).First()
            Dim bt As sRect = ws.OrderBy(Function(r) -r.z - r.h).ThenBy(Function(r) -r.y - r.b).First()
            addPoint(w, t.y + t.b, t.z, If(t.h > t.b, Vz / Avert, Vy / Ahor), If(k = 1, "UL", "DR"))
            addPoint(w, bt.y + bt.b, bt.z + bt.h, If(bt.h > bt.b, Vz / Avert, Vy / Ahor), If(k = 1, "DL", "UR"))
        Next
        ProfWeld = p
    End Sub

End Module
