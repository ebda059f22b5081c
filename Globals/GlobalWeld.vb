Imports System.IO

''' <summary>
''' The welds of the four modules, the fatigue curves and the weld calculations of EN 1993-1-8
''' 4.5.3 (units N, mm, MPa).
''' </summary>
Public Module GlobalWeld

    Public Structure sWeld
        Public id As String
        Public number As Integer        ' 1 weld A, 2 weld B, 3 fatigue weld
        Public type As sWtype
        Public MatName As String
        Public Mat As sMatSteel
        Public fuk As Single
        Public betaweld As Single
        Public betalongweld As Single
        Public l As Single              ' weld length, mm
        Public t As Single              ' plate thickness, mm
        Public Sig As Single            ' plate stresses, MPa
        Public Tau As Single
        Public aFW As Single            ' fillet throat
        Public aa As Single             ' effective throat
        Public aaL As Single
        Public aaR As Single
        Public h As Single              ' bevel height
        Public s As Single              ' penetration depth
        Public z As Single              ' leg on the base plate
        Public p As Single
        Public root As Single           ' unwelded length 2a
        Public beta As Single           ' throat angle, degrees
        Public alfa1 As Single
        Public betaPP As Single         ' throat angle of a partial penetration weld, degrees
        Public grooveangle As Single    ' degrees
        Public Ax As Single             ' weld area, mm2/mm
        Public Fwed As Single
        Public Fwrd As Single
        Public FwedL As Single
        Public FwedR As Single
        Public FwrdL As Single
        Public FwrdR As Single
        Public Fx As Single             ' N
        Public Fz As Single             ' N
        Public Sigv As Single
        Public Tauv As Single
        Public Taup As Single
        Public SigvM As Single
        Public SigvL As Single
        Public SigvR As Single
        Public TauvL As Single
        Public TauvR As Single
        Public TaupL As Single
        Public TaupR As Single
        Public SigvML As Single
        Public SigvMR As Single
        Public UF_EC42 As Single
        Public UF_EC41a As Single
        Public UF_EC41b As Single
        Public UF_EC61 As Single
        Public UF_EC62 As Single
        Public UF_DNV As Single
        Public UF_EC42L As Single
        Public UF_EC42R As Single
        Public UF_EC41aL As Single
        Public UF_EC41aR As Single
        Public UF_EC41bL As Single
        Public UF_EC41bR As Single
        Public respSimplified As Boolean
        Public respInactive As Boolean
        Public nStep As Boolean
    End Structure

    Public Structure sWeldCap
        Public a As Single
        Public s As Single
        Public z As Single
        Public ax As Single
        Public Fz As Single
        Public Fx As Single
    End Structure

    Public Structure sWeldJoint
        Public id As String
        Public N As Single          ' kN
        Public My As Single         ' kNm
        Public Mz As Single         ' kNm
        Public Vz As Single         ' kN
        Public Vy As Single         ' kN
        Public respSimplified As Boolean
        Public respCopehole As Boolean
        Public respEndweld As Boolean
        Public Copehole As Single   ' mm
    End Structure

    Public weldC1, weldC2 As sWeld      ' capacity, A and B
    Public weldD1, weldD2 As sWeld      ' detail, A and B
    Public weldDF As sWeld              ' fatigue
    Public weldJ1, weldJ2 As sWeld      ' joint, flange and web welds
    Public WeldJoint As sWeldJoint

    ''' <summary>
    ''' The DNV root-failure limit curve (x = 2a/t, y = z/t) for every whole thickness 1 to 500 mm,
    ''' as far as plate thicknesses go in this program.
    ''' </summary>
    Public WeldFatList As New Dictionary(Of Integer, List(Of PointF))

    ''' <summary>
    ''' Reads the curves of t = 6, 12, 25 and 50 mm (rows y;x6;x12;x25;x50) and fills every
    ''' thickness: linear in t between the tabulated ones, the 6 curve below 6 and the 50 curve above.
    ''' </summary>
    Public Sub ReadWeldDataFatigue()
        Dim tt() As Integer = {6, 12, 25, 50}
        Dim rows As List(Of String()) = ReadDataFile("WeldDataFatigue.txt")
        WeldFatList.Clear()
        For t As Integer = 1 To 500
            Dim k As Integer = 0
            While k < 2 AndAlso t > tt(k + 1)
                k += 1
            End While
            Dim w As Single = (Math.Min(Math.Max(t, tt(k)), tt(k + 1)) - tt(k)) / (tt(k + 1) - tt(k))
            Dim curve As New List(Of PointF)
            For Each f As String() In rows
                curve.Add(New PointF((1 - w) * Val(f(k + 1)) + w * Val(f(k + 2)), Val(f(0))))
            Next
            WeldFatList(t) = curve
        Next
    End Sub

    ''' <summary>
    ''' A weld of the current steel.
    ''' </summary>
    Function NewWeld(id As String, number As Integer, type As sWtype) As sWeld
        Dim w As New sWeld
        w.id = id
        w.number = number
        w.type = type
        SetWeldSteel(w)
        w.betalongweld = 1
        Return w
    End Function

    ''' <summary>
    ''' Gives one weld the current steel.
    ''' </summary>
    Public Sub SetWeldSteel(ByRef w As sWeld)
        w.Mat = MatSteel
        w.MatName = MatSteel.MatData.Name
        w.fuk = MatSteel.MatData.fuk
        w.betaweld = MatSteel.MatData.betaw
    End Sub

    ''' <summary>
    ''' File > New: the default welds and loads in the current steel, each module calculated once.
    ''' </summary>
    Public Sub StartWeld()
        weldC1 = NewWeld("Weld A", 1, sWtype.V)
        weldC1.t = 10 : weldC1.aFW = 4 : weldC1.s = 5 : weldC1.z = 2 : weldC1.l = 100
        weldC2 = NewWeld("Weld B", 2, sWtype.PP)
        weldC2.t = 10 : weldC2.aFW = 4 : weldC2.s = 5 : weldC2.z = 2 : weldC2.l = 100
        weldC2.respInactive = True

        weldD1 = NewWeld("Weld A", 1, sWtype.Fillet)
        weldD1.t = 10 : weldD1.aFW = 5 : weldD1.s = 4 : weldD1.z = 2 : weldD1.Sig = 150
        weldD2 = NewWeld("Weld B", 2, sWtype.HV)
        weldD2.t = 10 : weldD2.aFW = 5 : weldD2.s = 4 : weldD2.z = 2 : weldD2.Sig = 150
        weldD2.respInactive = True

        weldDF = NewWeld("Fatigue weld", 3, sWtype.HV)
        weldDF.t = 12 : weldDF.s = 5 : weldDF.z = 6 : weldDF.Sig = 100

        weldJ1 = NewWeld("Flange weld", 1, sWtype.Fillet)
        weldJ1.aFW = 5
        weldJ2 = NewWeld("Web weld", 2, sWtype.Fillet)
        weldJ2.aFW = 4

        WeldJoint = New sWeldJoint
        WeldJoint.id = "Joint 1"
        WeldJoint.N = 100
        WeldJoint.My = 20
        WeldJoint.Copehole = 20

        CalcWeldCapacity(weldC1)
        CalcWeldCapacity(weldC2)
        CalcWeldDetail(weldD1)
        CalcWeldDetail(weldD2)
        CalcWeldDetail(weldDF)
        CalcWeldJoint()
    End Sub

    ''' <summary>
    ''' The gap under weld A or B from the weld setting; the fatigue weld has none.
    ''' </summary>
    Public Function WeldGap(weld As sWeld) As Single
        If weld.number = 1 Then Return SetupWeld.weldA_Gap
        If weld.number = 2 Then Return SetupWeld.weldB_Gap
        Return 0
    End Function

    ''' <summary>
    ''' Throat, throat angle, bevel height, weld area and root of the weld.
    ''' </summary>
    Public Sub CalcWeldGeometry(ByRef weld As sWeld)
        Dim gap As Single = WeldGap(weld)
        If weld.number = 2 Then
            weld.grooveangle = SetupWeld.weldB_Grooveangle
        Else
            weld.grooveangle = SetupWeld.weldA_Grooveangle
        End If
        weld.alfa1 = weld.grooveangle
        ' partial penetration part
        weld.h = weld.s * Math.Tan(weld.grooveangle * Math.PI / 180)
        Dim aPP As Single = 0
        If weld.h > 0 OrElse weld.z > 0 Then
            aPP = weld.h * (weld.s + weld.z) / Math.Sqrt(weld.z ^ 2 + weld.h ^ 2)
        End If
        Dim bPP As Single = Math.Atan2(weld.z, weld.h) * 180 / Math.PI
        Dim aFillet As Single = weld.aFW - gap / Math.Sqrt(2)
        Select Case weld.type
            Case sWtype.Fillet, sWtype.V
                weld.aa = aFillet
                weld.beta = 45
                weld.betaPP = 0
                weld.h = weld.aFW * Math.Sqrt(2)
                weld.Ax = If(weld.type = sWtype.Fillet, 2, 1) * weld.aFW ^ 2
                weld.root = weld.t
            Case sWtype.HV, sWtype.PP
                weld.aa = aPP
                weld.betaPP = bPP
                weld.beta = bPP
                weld.Ax = If(weld.type = sWtype.HV, 2, 1) * weld.h * (weld.s + weld.z) / 2
                weld.root = weld.t - If(weld.type = sWtype.HV, 2, 1) * weld.s
            Case sWtype.VHV
                weld.aaR = aFillet
                weld.aaL = aPP
                weld.aa = aPP
                weld.betaPP = bPP
                weld.beta = bPP
                weld.Ax = weld.aFW ^ 2 + weld.h * (weld.s + weld.z) / 2
                weld.root = weld.t - weld.s
        End Select
    End Sub

    ''' <summary>
    ''' The stresses in one weld side of throat aa and throat angle b (degrees) under the forces
    ''' F1 (perpendicular) and F2 (along the weld), N/mm, with their utilisation factors.
    ''' </summary>
    Sub CalcThroat(weld As sWeld, aa As Single, b As Single, F1 As Single, F2 As Single,
                   ByRef Sigv As Single, ByRef Tauv As Single, ByRef Taup As Single, ByRef SigvM As Single,
                   ByRef UF41a As Single, ByRef UF41b As Single, ByRef Fwed As Single, ByRef Fwrd As Single, ByRef UF42 As Single)
        Dim fu As Single = weld.fuk
        Dim gM2 As Single = SetupWeld.gm2
        Dim rad As Double = b * Math.PI / 180
        Sigv = F1 * Math.Cos(rad) / aa
        Tauv = F1 * Math.Sin(rad) / aa
        Taup = F2 / aa
        SigvM = Math.Sqrt(Sigv ^ 2 + 3 * (Tauv ^ 2 + Taup ^ 2))
        UF41a = SigvM / (fu / (weld.betaweld * gM2))
        UF41b = Sigv / (0.9 * fu / gM2)
        Fwed = Math.Sqrt(F1 ^ 2 + F2 ^ 2) / 1000
        Fwrd = fu / (Math.Sqrt(3) * weld.betaweld * gM2) * aa / 1000
        UF42 = Fwed / Fwrd
    End Sub

    ''' <summary>
    ''' The detail weld (and the fatigue weld) under the plate stresses Sig and Tau.
    ''' </summary>
    Public Sub CalcWeldDetail(ByRef weld As sWeld)
        CalcWeldGeometry(weld)
        If weld.number = 3 Then weld.Tau = 0
        Dim n As Integer = 2
        If weld.type = sWtype.V OrElse weld.type = sWtype.PP Then n = 1
        Dim F1 As Single = weld.Sig * weld.t / n
        Dim F2 As Single = weld.Tau * weld.t / n
        If weld.type = sWtype.VHV Then
            CalcThroat(weld, weld.aaL, weld.betaPP, F1, F2, weld.SigvL, weld.TauvL, weld.TaupL, weld.SigvML,
                       weld.UF_EC41aL, weld.UF_EC41bL, weld.FwedL, weld.FwrdL, weld.UF_EC42L)
            CalcThroat(weld, weld.aaR, 45, F1, F2, weld.SigvR, weld.TauvR, weld.TaupR, weld.SigvMR,
                       weld.UF_EC41aR, weld.UF_EC41bR, weld.FwedR, weld.FwrdR, weld.UF_EC42R)
        Else
            CalcThroat(weld, weld.aa, weld.beta, F1, F2, weld.Sigv, weld.Tauv, weld.Taup, weld.SigvM,
                       weld.UF_EC41a, weld.UF_EC41b, weld.Fwed, weld.Fwrd, weld.UF_EC42)
        End If
        Dim fyd As Single = weld.Mat.MatData.fyk / SetupWeld.gm0
        weld.UF_EC61 = (weld.Sig ^ 2 + 3 * weld.Tau ^ 2) / fyd ^ 2
        weld.UF_EC62 = Math.Sqrt(weld.Sig ^ 2 + 3 * weld.Tau ^ 2) / fyd
    End Sub

    ''' <summary>
    ''' The forces a weld of length l carries, perpendicular (Fz) and along it (Fx), N.
    ''' </summary>
    Public Sub CalcWeldCapacity(ByRef weld As sWeld)
        CalcWeldGeometry(weld)
        Dim fu As Single = weld.fuk
        Dim gM2 As Single = SetupWeld.gm2
        Dim fvwd As Single = fu / (Math.Sqrt(3) * weld.betaweld * gM2)
        weld.betalongweld = 1
        If SetupWeld.resplongweld AndAlso weld.l > 150 * weld.aa Then
            weld.betalongweld = Math.Min(1, 1.2 - 0.2 * weld.l / (150 * weld.aa))
        End If
        Dim rad As Double = weld.beta * Math.PI / 180
        Dim fz As Single
        If weld.respSimplified Then
            fz = fvwd
        Else
            fz = Math.Min(fu / (weld.betaweld * gM2) / Math.Sqrt(Math.Cos(rad) ^ 2 + 3 * Math.Sin(rad) ^ 2),
                          0.9 * fu / gM2 / Math.Cos(rad))
        End If
        weld.Fz = fz * weld.aa * weld.l * weld.betalongweld
        weld.Fx = fvwd * weld.aa * weld.l * weld.betalongweld
    End Sub

End Module
