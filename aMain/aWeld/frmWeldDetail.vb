Imports Globals
Imports Globals.GlobalMain.Main

Namespace aWeld

    ''' <summary>
    ''' Input of the detail module (502): welds A (weldD1) and B (weldD2) of a T-joint under the plate
    ''' stresses Sig and Tau. Calculate writes the welds, calculates them and redraws the main window.
    ''' </summary>
    Public Class frmWeldDetail

        Private Sub frmWeldDetail_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            ' Calculated on the current setting and material, which an editor may have changed
            ' (frmMain then clears ResultsOK and rebuilds the module's forms).
            CalcWeldDetail(weldD1)
            CalcWeldDetail(weldD2)
            ResultsOK = True
            ShowWeld(weldD1, cboTypeA, txtTA, txtAA, txtSA, txtZA, txtSigA, txtTauA)
            ShowWeld(weldD2, cboTypeB, txtTB, txtAB, txtSB, txtZB, txtSigB, txtTauB)
            chkB.Checked = Not weldD2.respInactive
            chkSimplified.Checked = weldD1.respSimplified
        End Sub

        Private Sub ShowWeld(w As sWeld, cbo As ComboBox, t As TextBox, a As TextBox, s As TextBox, z As TextBox,
                             sig As TextBox, tau As TextBox)
            cbo.SelectedIndex = w.type
            t.Text = w.t : a.Text = w.aFW : s.Text = w.s : z.Text = w.z : sig.Text = w.Sig : tau.Text = w.Tau
        End Sub

        Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
            Dim v() As Single = ReadNumbers(txtTA, txtAA, txtSA, txtZA, txtSigA, txtTauA,
                                            txtTB, txtAB, txtSB, txtZB, txtSigB, txtTauB)
            If v Is Nothing Then Exit Sub
            SetWeld(weldD1, cboTypeA.SelectedIndex, v, 0)
            SetWeld(weldD2, cboTypeB.SelectedIndex, v, 6)
            weldD2.respInactive = Not chkB.Checked
            CalcWeldDetail(weldD1)
            CalcWeldDetail(weldD2)
            Me.TopLevelControl.Refresh()
            frmWeldTable.InvalidateAll(Me.TopLevelControl)
        End Sub

        Private Sub SetWeld(ByRef w As sWeld, type As Integer, v() As Single, k As Integer)
            w.type = type
            w.t = v(k) : w.aFW = v(k + 1) : w.s = v(k + 2) : w.z = v(k + 3) : w.Sig = v(k + 4) : w.Tau = v(k + 5)
            w.respSimplified = chkSimplified.Checked
        End Sub

        ''' <summary>
        ''' The numbers in the boxes; Nothing, after a message naming the first box (its Tag) that
        ''' holds no number.
        ''' </summary>
        Friend Shared Function ReadNumbers(ParamArray boxes() As TextBox) As Single()
            Dim v(boxes.Length - 1) As Single
            For i As Integer = 0 To boxes.Length - 1
                If Not IsNumeric(boxes(i).Text) Then
                    MsgBox(boxes(i).Tag & " is not a number.", MsgBoxStyle.Exclamation, "Weld")
                    Return Nothing
                End If
                v(i) = CSng(boxes(i).Text)
            Next
            Return v
        End Function

    End Class

End Namespace
