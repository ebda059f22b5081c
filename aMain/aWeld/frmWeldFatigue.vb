Imports Globals
Imports Globals.GlobalMain.Main

Namespace aWeld

    ''' <summary>
    ''' Input of the fatigue weld weldDF: type HV or PP, plate thickness t, penetration s, leg z on
    ''' the base plate and plate stress Sig.
    ''' </summary>
    Public Class frmWeldFatigue

        Private Sub frmWeldFatigue_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            cboType.SelectedIndex = If(weldDF.type = sWtype.PP, 1, 0)
            txtt.Text = weldDF.t
            txts.Text = weldDF.s
            txtz.Text = weldDF.z
            txtSig.Text = weldDF.Sig
            ' Calculated on the current setting and material, which an editor may have changed
            ' (frmMain then clears ResultsOK and rebuilds the module's forms).
            CalcWeldFatigue()
            ResultsOK = True
        End Sub

        Private Sub btnCalculate_Click(sender As Object, e As EventArgs) Handles btnCalculate.Click
            Dim v() As Single = frmWeldDetail.ReadNumbers(txtt, txts, txtz, txtSig)
            If v Is Nothing Then Exit Sub
            weldDF.type = If(cboType.SelectedIndex = 1, sWtype.PP, sWtype.HV)
            weldDF.t = v(0)
            weldDF.s = v(1)
            weldDF.z = v(2)
            weldDF.Sig = v(3)
            CalcWeldFatigue()
            Me.TopLevelControl.Refresh()
            frmWeldTable.InvalidateAll(Me.TopLevelControl)
        End Sub

        ''' <summary>
        ''' CalcWeldDetail on weldDF, then DrawWeldFatigue over an off-screen bitmap: only that drawer
        ''' sets the toe/root verdict UF_DNV (weldDF by reference), which the table shows.
        ''' </summary>
        Sub CalcWeldFatigue()
            CalcWeldDetail(weldDF)
            Dim bmp As New Bitmap(400, 300)
            Dim drw As New Helpers.cDrawWeld(bmp, FontSize, Graphics.FromImage(bmp))
            drw.DrawWeldFatigue(weldDF)
        End Sub

    End Class

End Namespace
