''' <summary>
''' Steel grades: the grades read from MaterialSteel.txt and the grade in use.
''' </summary>
Public Module GlobalMaterial

    Public Structure sMatData
        Public Name As String
        Public fyk As Single     ' MPa
        Public fuk As Single     ' MPa
        Public Ek As Single      ' MPa
        Public dens As Single    ' kg/m3
        Public betaw As Single   ' correlation factor, EN 1993-1-8 table 4.1
    End Structure

    Public Structure sMatSteel
        Public MatData As sMatData
    End Structure

    Public MatSteelData As New Dictionary(Of String, sMatData)
    Public MatSteel As sMatSteel
    Public MatSteelBu As sMatSteel

    ''' <summary>
    ''' Reads the grades file, Name;fyk;fuk;Ek;dens;betaw.
    ''' </summary>
    Public Sub ReadMaterialSteelData()
        MatSteelData.Clear()
        For Each f As String() In ReadDataFile("MaterialSteel.txt")
            Dim m As sMatData
            m.Name = f(0)
            m.fyk = Val(f(1))
            m.fuk = Val(f(2))
            m.Ek = Val(f(3))
            m.dens = Val(f(4))
            m.betaw = Val(f(5))
            MatSteelData(m.Name) = m
        Next
    End Sub

    Public Sub StartMaterialSteel()
        MatSteel = New sMatSteel
    End Sub

    ''' <summary>
    ''' The default grade is S355.
    ''' </summary>
    Public Sub ReadMaterialSteel()
        MatSteel.MatData = MatSteelData("S355")
    End Sub

End Module
