Imports Globals
Imports Globals.GlobalMain.Main

Namespace aWeld

    ''' <summary>
    ''' Input of the capacity module (501): welds A (weldC1) and B (weldC2), a single fillet (V, throat
    ''' a) or a single partial penetration weld (PP, s and z) of a given length.
    ''' </summary>
    Public Class frmWeldCapacity

        Private Sub frmWeldCapacity_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' Calculated on the current setting and material, which an editor may have changed
            ' (frmMain then clears ResultsOK and rebuilds the module's forms).
            CalcWeldCapacity(weldC1)
            CalcWeldCapacity(weldC2)
            ResultsOK = True
            ShowWeld(weldC1, cboTypeA, txtAA, txtSA, txtZA, txtLA)
            ShowWeld(weldC2, cboTypeB, txtAB, txtSB, txtZB, txtLB)
            chkB.Checked = Not weldC2.respInactive
            chkSimplified.Checked = weldC1.respSimplified
        End Sub

        Private Sub ShowWeld(w As sWeld, cbo As ComboBox, a As TextBox, s As TextBox, z As TextBox, l As TextBox)
            cbo.SelectedIndex = If(w.type = sWtype.PP, 1, 0)
            a.Text = w.aFW : s.Text = w.s : z.Text = w.z : l.Text = w.l
        End Sub

        Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
            Dim v() As Single = frmWeldDetail.ReadNumbers(txtAA, txtSA, txtZA, txtLA, txtAB, txtSB, txtZB, txtLB)
            If v Is Nothing Then Exit Sub
            SetWeld(weldC1, cboTypeA.SelectedIndex, v, 0)
            SetWeld(weldC2, cboTypeB.SelectedIndex, v, 4)
            weldC2.respInactive = Not chkB.Checked
            CalcWeldCapacity(weldC1)
            CalcWeldCapacity(weldC2)
            Me.TopLevelControl.Refresh()
            frmWeldTable.InvalidateAll(Me.TopLevelControl)
        End Sub

        Private Sub SetWeld(ByRef w As sWeld, index As Integer, v() As Single, k As Integer)
            w.type = If(index = 1, sWtype.PP, sWtype.V)
            w.aFW = v(k) : w.s = v(k + 1) : w.z = v(k + 2) : w.l = v(k + 3)
            w.respSimplified = chkSimplified.Checked
        End Sub

    End Class

End Namespace
