' Tests for three settings editors (weld setup, material and profile) that show each form
' non-modally, fill its controls by name through late binding and click its buttons, then check
' the shared globals. Each test reloads the defaults with LoadAsFrmMain, runs Cancel first and
' then OK on a fresh form, so the OK checks start from default values. For the profile editor the
' test does the backup and restore of Prof and ProfListSteel itself.
Imports Globals.GlobalMain

''' <summary>
''' The three editors of the tree, shown non-modally and driven through their buttons: OK changes
''' the global each edits, Cancel does not (with frmMain's backup and restore where it does them).
''' </summary>
Public Class EditorTests

    ''' <summary>
    ''' Returns Object so that calls such as SelectedItem on f.Controls(...) are late bound and need
    ''' no cast to the concrete control type.
    ''' </summary>
    Private Function Open(f As Form) As Object
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub SetupWeldOkWritesTheSettingCancelLeavesIt()
        LoadAsFrmMain()
        Dim before As sSetupWeld = SetupWeld
        Dim f As Object = Open(New aMain.Setting.frmSetupWeld())
        f.Controls("cboCode").SelectedItem = "NS-EN 1993-1-8 (Norway)"
        f.Controls("txtGapA").Text = "2"
        Application.DoEvents()
        f.Controls("btnCancel").PerformClick()
        f.Dispose()
        Assert.Equal(before, SetupWeld)

        f = Open(New aMain.Setting.frmSetupWeld())
        f.Controls("cboCode").SelectedItem = "NS-EN 1993-1-8 (Norway)"
        f.Controls("txtGapA").Text = "2"
        f.Controls("btnOK").PerformClick()
        Assert.Equal(DialogResult.OK, f.DialogResult)
        f.Dispose()
        ' With the Norwegian code chosen, OK is expected to set gm0 to 1.05 and the gap to 2.
        Assert.Equal(1.05F, SetupWeld.gm0)
        Assert.Equal(2.0F, SetupWeld.weldA_Gap)
        ' Recalculating weldD1 must give a smaller aa than before, which shows that the saved
        ' setting reaches the weld calculation.
        Dim aa As Single = weldD1.aa
        CalcWeldDetail(weldD1)
        Assert.True(weldD1.aa < aa)
    End Sub

    <Fact>
    Public Sub MaterialOkGivesWeldsAndProfilesTheGradeCancelLeavesThem()
        LoadAsFrmMain()
        Dim f As Object = Open(New aMain.Material.frmMaterial())
        f.Controls("cboGrade").SelectedItem = "S235"
        f.Controls("btnCancel").PerformClick()
        f.Dispose()
        ' Cancel keeps the default grade S355 with fuk 490.
        Assert.Equal("S355", MatSteel.MatData.Name)
        Assert.Equal(490.0F, weldD1.fuk)

        f = Open(New aMain.Material.frmMaterial())
        f.Controls("cboGrade").SelectedItem = "S235"
        f.Controls("btnOK").PerformClick()
        f.Dispose()
        Assert.Equal("S235", MatSteel.MatData.Name)
        ' OK passes the grade to all seven welds, with fuk 360 and betaweld 0.8 for S235, and to
        ' ProfWeld and every listed profile.
        For Each w As sWeld In {weldC1, weldC2, weldD1, weldD2, weldDF, weldJ1, weldJ2}
            Assert.Equal("S235", w.Mat.MatData.Name)
            Assert.Equal(360.0F, w.fuk)
            Assert.Equal(0.8F, w.betaweld)
        Next
        Assert.Equal(235.0F, ProfWeld.fyk)
        Assert.True(ProfListSteel.TrueForAll(Function(p) p.MatName = "S235"))
    End Sub

    <Fact>
    Public Sub ProfileOkWritesTheEditedSectionCancelIsRestored()
        LoadAsFrmMain()
        ' frmMain's backup and restore around the dialog
        ProfBu = Prof
        ' The backup is a separate list filled with the same entries, so clearing or refilling
        ' ProfListSteel leaves it intact.
        ProfListSteelbu.Clear()
        ProfListSteelbu.AddRange(ProfListSteel)
        Dim f As Object = Open(New aMain.Profile.frmProfile())
        f.Controls("txtH").Text = "250"
        ' Apply already writes the new height into Prof before Cancel is clicked.
        f.Controls("btnApply").PerformClick()
        Assert.Equal(250.0F, Prof.h)
        f.Controls("btnCancel").PerformClick()
        f.Dispose()
        ' Restoring from the backups brings back the default height of 190.
        Prof = ProfBu
        ProfListSteel.Clear()
        ProfListSteel.AddRange(ProfListSteelbu)
        Assert.Equal(190.0F, ProfListSteel(0).h)
        Assert.Equal(190.0F, ProfWeld.h)

        f = Open(New aMain.Profile.frmProfile())
        f.Controls("txtH").Text = "250"
        f.Controls("btnOK").PerformClick()
        f.Dispose()
        Assert.Equal(250.0F, ProfListSteel(0).h)
        Assert.Equal(250.0F, Prof.h)
        Assert.Equal(250.0F, ProfWeld.h)
        ' With h = 250 the web is 250 - 2*10 = 230, so Ax = 2*200*10 + 230*6.5 = 5495.
        Assert.Equal(2 * 200 * 10 + 230 * 6.5F, ProfWeld.Ax)
        Assert.NotEmpty(ProfWeld.RectWeld)
        Assert.NotEmpty(ProfWeld.weldPoint)
    End Sub

End Class
