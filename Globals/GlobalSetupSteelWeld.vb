''' <summary>
''' The weld setting: design code with its partial factors, gaps and groove angles of welds A and
''' B, and the long-weld option.
''' </summary>
Public Module GlobalSetupSteelWeld

    Public Enum sWtype
        Fillet = 0  ' double fillet
        V = 1       ' single fillet
        HV = 2      ' double partial penetration
        PP = 3      ' single partial penetration
        VHV = 4     ' fillet one side, partial penetration the other
    End Enum

    Public Structure sSetupWeld
        Public CountryName As String
        Public gm0 As Single
        Public gm2 As Single
        Public weldA_Gap As Single          ' mm
        Public weldB_Gap As Single          ' mm
        Public weldA_Grooveangle As Single  ' degrees, from the base plate
        Public weldB_Grooveangle As Single
        Public resplongweld As Boolean
    End Structure

    Public SetupWeld As sSetupWeld
    Public SetupWeldBU As sSetupWeld
    Public SetupWeldData As New Dictionary(Of String, sSetupWeld)

    ''' <summary>
    ''' Reads the codes file, CountryName;gm0;gm2.
    ''' </summary>
    Public Sub ReadSetupWeldData()
        SetupWeldData.Clear()
        For Each f As String() In ReadDataFile("SetupWeld.txt")
            Dim c As sSetupWeld
            c.CountryName = f(0)
            c.gm0 = Val(f(1))
            c.gm2 = Val(f(2))
            SetupWeldData(c.CountryName) = c
        Next
    End Sub

    Public Sub StartSetupWeld()
        SetupWeld.weldA_Gap = 0
        SetupWeld.weldB_Gap = 0
        SetupWeld.weldA_Grooveangle = 45
        SetupWeld.weldB_Grooveangle = 45
        SetupWeld.resplongweld = False
    End Sub

    ''' <summary>
    ''' Takes the name and partial factors of the first code.
    ''' </summary>
    Public Sub ReadSetupWeld()
        Dim c As sSetupWeld = SetupWeldData.Values(0)
        SetupWeld.CountryName = c.CountryName
        SetupWeld.gm0 = c.gm0
        SetupWeld.gm2 = c.gm2
    End Sub

End Module
