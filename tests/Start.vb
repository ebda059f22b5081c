Imports Globals.GlobalMain

''' <summary>
''' Loads the program's data the way frmMain's constructor does, behind its licence check.
''' </summary>
Public Module Start

    Public Sub LoadAsFrmMain()
        Main.StartProgram()
        ReadMaterialSteelData()
        StartMaterialSteel()
        ReadMaterialSteel()
        ReadSetupWeldData()
        ReadWeldDataFatigue()
        StartSetupWeld()
        ReadSetupWeld()
        ReadProfilesSteel()
        StartProfiles()
        StartProfSteel()
        StartProfListSteel()
        ReadProfListSteel()
        ProfWeld = ProfListSteel(0)
        Prof100 = ProfData101.Values(5)
        Prof = Prof100
        StartWeld()
    End Sub

End Module
