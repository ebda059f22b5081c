' Tests that a licence is refused, and that LoadAsFrmMain fills the material, setup, fatigue and
' profile data.
Imports System.IO
Imports Globals.GlobalMain

Public Class StartupTests

    <Fact>
    Public Sub LicenceIsRefusedWithoutFileAndForEmptyOrWrongCode()
        Main.StartProgram()
        ' With no licence file, reading fails, and both an empty code and a made-up code are
        ' refused.
        File.Delete(Main.ProgramDatafolder & Main.LicenseFile)
        Assert.False(Helpers.License.readlicense())
        Assert.False(Helpers.License.checkLicense(""))
        Assert.False(Helpers.License.checkLicense("WLD-0000-0000-0000-0000"))
    End Sub

    <Fact>
    Public Sub StartUpLoadsDataInFrmMainOrder()
        LoadAsFrmMain()
        Assert.Equal(5, MatSteelData.Count)
        Assert.Equal("S355", MatSteel.MatData.Name)
        Assert.Equal(490.0F, MatSteel.MatData.fuk)
        Assert.Equal("EN 1993-1-8 (recommended)", SetupWeld.CountryName)
        Assert.Equal(1.25F, SetupWeld.gm2)
        Assert.Equal(45.0F, SetupWeld.weldA_Grooveangle)
        ' Every thickness from 1 to 100 holds 45 fatigue curve points.
        For t As Integer = 1 To 100
            Assert.Equal(45, WeldFatList(t).Count)
        Next
        ' Entry 5 of ProfData101 is the HEA 200 that LoadAsFrmMain uses for Prof.
        Assert.Equal("HEA 200", ProfData101.Values(5).Name)
        Assert.Equal("HEA 200", Prof.Name)
        Assert.Equal("HEA 200", ProfWeld.Name)
        Assert.Equal(6, ProfListSteel.Count)
        Assert.Equal("S355", weldD1.Mat.MatData.Name)
        Assert.True(weldD1.UF_EC41a > 0)
    End Sub

End Class
