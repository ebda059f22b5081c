Imports Globals
Imports Globals.GlobalMain.Main

Namespace aWeld

    ''' <summary>
    ''' Input of the weld joint (504): the section from ProfListSteel, the loads, the flange and web
    ''' welds with their faces, cope holes, end welds and the method.
    ''' </summary>
    Public Class frmWeldJoint

        Private Sub frmWeldJoint_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            Dim i As Integer = ProfListSteel.FindIndex(Function(p) p.Name = ProfWeld.Name)
            If i < 0 Then i = Math.Max(0, ProfListSteel.FindIndex(Function(p) p.Id = ProfWeld.Id))
            For Each p As sProf In ProfListSteel
                cboSection.Items.Add(p.Name)
            Next
            cboSection.SelectedIndex = i
            ' Calculated on the current setting and material, which an editor may have changed
            ' (frmMain then clears ResultsOK and rebuilds the module's forms).
            CalcWeldJoint()
            ResultsOK = True
            txtN.Text = WeldJoint.N
            txtMy.Text = WeldJoint.My
            txtMz.Text = WeldJoint.Mz
            txtVz.Text = WeldJoint.Vz
            txtVy.Text = WeldJoint.Vy
            txta1.Text = weldJ1.aFW
            txta2.Text = weldJ2.aFW
            cboSide1.SelectedIndex = If(weldJ1.type = sWtype.Fillet, 1, 0)
            cboSide2.SelectedIndex = If(weldJ2.type = sWtype.Fillet, 1, 0)
            chkCopehole.Checked = WeldJoint.respCopehole
            txtCopehole.Text = WeldJoint.Copehole
            chkEndweld.Checked = WeldJoint.respEndweld
            chkSimplified.Checked = WeldJoint.respSimplified
        End Sub

        ''' <summary>
        ''' Mz and Vy only for the sections whose joint takes them.
        ''' </summary>
        Private Sub cboSection_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSection.SelectedIndexChanged
            Dim takes As Boolean = JointTakesMz(ProfListSteel(cboSection.SelectedIndex).Id)
            txtMz.Enabled = takes
            txtVy.Enabled = takes
        End Sub

        ''' <summary>
        ''' A field that is not a number is named in a message and nothing changes; otherwise the
        ''' input becomes the joint, it is calculated and the main window redrawn.
        ''' </summary>
        Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
            Dim v() As Single = frmWeldDetail.ReadNumbers(txtN, txtMy, txtMz, txtVz, txtVy, txta1, txta2, txtCopehole)
            If v Is Nothing Then Exit Sub
            ProfWeld = ProfListSteel(cboSection.SelectedIndex)
            WeldJoint.N = v(0)
            WeldJoint.My = v(1)
            WeldJoint.Mz = v(2)
            WeldJoint.Vz = v(3)
            WeldJoint.Vy = v(4)
            weldJ1.aFW = v(5)
            weldJ2.aFW = v(6)
            weldJ1.type = If(cboSide1.SelectedIndex = 1, sWtype.Fillet, sWtype.V)
            weldJ2.type = If(cboSide2.SelectedIndex = 1, sWtype.Fillet, sWtype.V)
            WeldJoint.respCopehole = chkCopehole.Checked
            WeldJoint.Copehole = v(7)
            WeldJoint.respEndweld = chkEndweld.Checked
            WeldJoint.respSimplified = chkSimplified.Checked
            CalcWeldJoint()
            Me.TopLevelControl.Refresh()
            frmWeldTable.InvalidateAll(Me.TopLevelControl)
        End Sub

    End Class

End Namespace
