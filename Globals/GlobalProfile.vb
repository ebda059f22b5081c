''' <summary>
''' Sections: the section structure, the current profile, the rolled sizes of ProfilesSteel.txt
''' and the joint sections of ProfListSteel.txt.
''' </summary>
Public Module GlobalProfile

    ''' <summary>
    ''' A rectangle in section coordinates: y from the centre line, z down from the top edge.
    ''' </summary>
    Public Structure sRect
        Public y As Single
        Public z As Single
        Public b As Single
        Public h As Single
        Public Number As Integer
    End Structure

    ''' <summary>
    ''' A node of a tunnel profile; t is the thickness of the segment ending here.
    ''' </summary>
    Public Structure sTunn
        Public y As Single
        Public z As Single
        Public t As Single
    End Structure

    ''' <summary>
    ''' A labelled point of the joint picture; dir is the leader direction ("UR", "UL", "DR", "DL").
    ''' </summary>
    Public Structure sStressPoint
        Public yy As Single
        Public zz As Single
        Public dir As String
    End Structure

    ''' <summary>
    ''' The results of the joint welds at one point.
    ''' </summary>
    Public Structure sWeldPoint
        Public pos As String
        Public aa As Single
        Public Fwed As Single
        Public Fwrd As Single
        Public UF_EC42 As Single
        Public SigvM As Single
        Public UF_EC41a As Single
        Public UF_EC41b As Single
    End Structure

    Public Structure sRecord
        Public Symbol As String
        Public Value As String
    End Structure

    Public Structure sProf
        Public Id As Integer
        Public Name As String
        Public MatName As String
        Public Mat As sMatData
        Public fyk As Single
        Public fuk As Single
        Public betaweld As Single
        ' dimensions, mm
        Public h As Single
        Public b As Single
        Public b1 As Single
        Public b2 As Single
        Public tw As Single
        Public tf1 As Single
        Public tf2 As Single
        Public r As Single
        Public r1 As Single
        Public r2 As Single
        Public a As Single
        Public d As Single
        Public t As Single
        Public hmax As Single
        Public bmax As Single
        Public zmax As Single
        Public zmin As Single
        Public ymax As Single
        Public ymin As Single
        ' centre of gravity and shear centre
        Public eyel As Single
        Public ezel As Single
        Public ez As Single
        Public et As Single
        Public eys As Single
        Public ezs As Single
        Public cy As Single
        Public cz As Single
        Public alfa As Single
        ' plate with stiffener (400 series)
        Public plb As Single
        Public plt As Single
        Public sta As Single
        Public stb As Single
        Public sth As Single
        Public sttf As Single
        Public sttw As Single
        Public stez As Single
        ' weld rings of round sections
        Public rw1o As Single
        Public rw1i As Single
        Public rw2o As Single
        Public rw2i As Single
        Public respShow As Integer
        Public respTunnthick As Boolean
        Public respCopehole As Boolean
        ' section and weld group properties, mm2 and mm4
        Public Ax As Single
        Public Iy As Single
        Public Ax_Weld As Single
        Public Iy_Weld As Single
        Public Iz_Weld As Single
        Public weldlength1 As Single
        Public weldlength2 As Single
        Public Rect As List(Of sRect)
        Public RectWeld As List(Of sRect)
        Public Tunn As List(Of sTunn)
        Public stressPoint As List(Of sStressPoint)
        Public weldPoint As List(Of sWeldPoint)
        Public dimRecord As List(Of sRecord)
        Public propRecord As List(Of sRecord)
        Public capRecord As List(Of sRecord)
    End Structure

    Public Prof As sProf
    Public Prof100 As sProf
    Public ProfBu As sProf
    Public ProfWeld As sProf
    Public ProfData101 As New Dictionary(Of String, sProf)
    Public ProfListSteel As List(Of sProf)
    Public ProfListSteelbu As List(Of sProf)

    ''' <summary>
    ''' Gives a profile its own empty lists.
    ''' </summary>
    Public Sub StartProfLists(ByRef prof As sProf)
        prof.Rect = New List(Of sRect)
        prof.RectWeld = New List(Of sRect)
        prof.Tunn = New List(Of sTunn)
        prof.stressPoint = New List(Of sStressPoint)
        prof.weldPoint = New List(Of sWeldPoint)
        prof.dimRecord = New List(Of sRecord)
        prof.propRecord = New List(Of sRecord)
        prof.capRecord = New List(Of sRecord)
    End Sub

    ''' <summary>
    ''' Reads the rolled I/H sizes, Name;Id;h;b;tw;tf;r.
    ''' </summary>
    Public Sub ReadProfilesSteel()
        ProfData101.Clear()
        For Each f As String() In ReadDataFile("ProfilesSteel.txt")
            Dim p As New sProf
            StartProfLists(p)
            p.Name = f(0)
            p.Id = CInt(f(1))
            p.h = Val(f(2))
            p.b1 = Val(f(3))
            p.tw = Val(f(4))
            p.tf1 = Val(f(5))
            p.r1 = Val(f(6))
            CalcProfile(p)
            ProfData101(p.Name) = p
        Next
    End Sub

    Public Sub StartProfiles()
        Prof = New sProf
        StartProfLists(Prof)
        Prof.respShow = 10
    End Sub

    ''' <summary>
    ''' Gives one profile the current steel.
    ''' </summary>
    Public Sub SetProfSteel(ByRef prof As sProf)
        prof.Mat = MatSteel.MatData
        prof.MatName = MatSteel.MatData.Name
        prof.fyk = MatSteel.MatData.fyk
        prof.fuk = MatSteel.MatData.fuk
        prof.betaweld = MatSteel.MatData.betaw
    End Sub

    ''' <summary>
    ''' Gives every profile the current steel: Prof, ProfWeld, the rolled sizes and the joint sections.
    ''' </summary>
    Public Sub StartProfSteel()
        SetProfSteel(Prof)
        SetProfSteel(ProfWeld)
        For Each key As String In ProfData101.Keys.ToList()
            Dim p As sProf = ProfData101(key)
            SetProfSteel(p)
            ProfData101(key) = p
        Next
        If ProfListSteel IsNot Nothing Then
            For i As Integer = 0 To ProfListSteel.Count - 1
                Dim p As sProf = ProfListSteel(i)
                SetProfSteel(p)
                ProfListSteel(i) = p
            Next
        End If
    End Sub

    Public Sub StartProfListSteel()
        ProfListSteel = New List(Of sProf)
        ProfListSteelbu = New List(Of sProf)
    End Sub

    ''' <summary>
    ''' Reads the joint sections, Name;Id;h;b;tw;tf;r1;r2;t;d.
    ''' </summary>
    Public Sub ReadProfListSteel()
        ProfListSteel.Clear()
        For Each f As String() In ReadDataFile("ProfListSteel.txt")
            Dim p As New sProf
            StartProfLists(p)
            p.Name = f(0)
            p.Id = CInt(f(1))
            p.h = Val(f(2))
            p.b = Val(f(3))
            p.tw = Val(f(4))
            p.tf1 = Val(f(5))
            p.r1 = Val(f(6))
            p.r2 = Val(f(7))
            p.t = Val(f(8))
            p.d = Val(f(9))
            p.respShow = 10
            CalcProfile(p)
            SetProfSteel(p)
            ProfListSteel.Add(p)
        Next
    End Sub

    ''' <summary>
    ''' Completes a section from its main dimensions: the twin width and thickness fields, the
    ''' extents, the centre of gravity and Ax, Iy from its plates.
    ''' </summary>
    Public Sub CalcProfile(ByRef p As sProf)
        Select Case p.Id
            Case 101 To 105, 131 To 132
                If p.b1 = 0 Then p.b1 = p.b
                p.b = p.b1
                p.b2 = p.b1
                p.tf2 = p.tf1
                p.r = p.r1
                p.Ax = 2 * p.b1 * p.tf1 + (p.h - 2 * p.tf1) * p.tw
                p.Iy = (p.b1 * p.h ^ 3 - (p.b1 - p.tw) * (p.h - 2 * p.tf1) ^ 3) / 12
                If p.Id >= 131 Then
                    ' channel: the web at the left edge, et from the web's back
                    p.et = (2 * p.b1 * p.tf1 * p.b1 / 2 + (p.h - 2 * p.tf1) * p.tw * p.tw / 2) / p.Ax
                    p.eyel = -p.b1 / 2 + p.et
                Else
                    p.eyel = 0
                End If
            Case 141 To 144
                If p.b1 = 0 Then p.b1 = p.b
                p.b = p.b1
                If p.t = 0 Then p.t = p.tw
                p.tw = p.t
                p.tf1 = p.t
                p.tf2 = p.t
                p.Ax = 2 * p.t * (p.b + p.h - 2 * p.t)
                p.Iy = (p.b * p.h ^ 3 - (p.b - 2 * p.t) * (p.h - 2 * p.t) ^ 3) / 12
            Case 150 To 153, 303, 310
                p.h = p.d
                p.b = p.d
                p.b1 = p.d
                p.tw = p.t
                p.tf1 = p.t
                p.tf2 = p.t
                p.Ax = Math.PI / 4 * (p.d ^ 2 - (p.d - 2 * p.t) ^ 2)
                p.Iy = Math.PI / 64 * (p.d ^ 4 - (p.d - 2 * p.t) ^ 4)
            Case 161 To 164
                ' angle: the vertical leg's back at y = -tw/2, the other leg along the bottom
                If p.b1 = 0 Then p.b1 = p.b
                p.tf1 = p.tw
                p.tf2 = p.tw
                Dim A1 As Single = p.h * p.tw
                Dim A2 As Single = (p.b - p.tw) * p.tw
                p.Ax = A1 + A2
                p.cy = (A1 * p.tw / 2 + A2 * (p.tw + (p.b - p.tw) / 2)) / p.Ax
                p.cz = (A1 * p.h / 2 + A2 * p.tw / 2) / p.Ax
                p.ez = p.h - p.cz
                p.Iy = p.tw * p.h ^ 3 / 12 + A1 * (p.h / 2 - p.cz) ^ 2 + (p.b - p.tw) * p.tw ^ 3 / 12 + A2 * (p.cz - p.tw / 2) ^ 2
            Case Else
                ' plates
                If p.b = 0 Then p.b = p.b1
                p.tw = p.b
                p.Ax = p.b * p.h
                p.Iy = p.b * p.h ^ 3 / 12
        End Select
        p.hmax = p.h
        p.bmax = Math.Max(p.b, p.b1)
        p.zmin = 0
        p.zmax = p.h
        p.ymax = p.bmax / 2
        p.ymin = -p.bmax / 2
        If p.Id < 161 OrElse p.Id > 164 Then p.ez = p.h / 2
        p.ezel = p.ez
    End Sub

End Module
