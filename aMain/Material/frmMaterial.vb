' Lets the user pick a steel grade from the keys of MatSteelData, shows that grade's properties,
' and on OK applies it; the grade name in cboGrade is the only state the handlers share, read both
' for the label and for the assignment.
Imports Globals

Namespace Material

    ''' <summary>
    ''' The steel grade with its properties. OK gives MatSteel, every profile and every weld that
    ''' grade; Cancel changes nothing.
    ''' </summary>
    Public Class frmMaterial

        Private Sub frmMaterial_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            cboGrade.Items.AddRange(MatSteelData.Keys.ToArray())
            ' Selecting the current grade raises SelectedIndexChanged, which fills lblProps before
            ' the form is first shown.
            cboGrade.SelectedItem = MatSteel.MatData.Name
        End Sub

        Private Sub cboGrade_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboGrade.SelectedIndexChanged
            Dim m As sMatData = MatSteelData(cboGrade.Text)
            lblProps.Text = "fyk = " & m.fyk & " MPa" & vbCrLf & "fuk = " & m.fuk & " MPa" & vbCrLf &
                "Ek = " & m.Ek & " MPa" & vbCrLf & "dens = " & m.dens & " kg/m3" & vbCrLf &
                "betaw = " & Format(m.betaw, "0.00")
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            MatSteel.MatData = MatSteelData(cboGrade.Text)
            StartProfSteel()
            SetWeldSteel(weldC1)
            SetWeldSteel(weldC2)
            SetWeldSteel(weldD1)
            SetWeldSteel(weldD2)
            SetWeldSteel(weldDF)
            SetWeldSteel(weldJ1)
            SetWeldSteel(weldJ2)
            ' Setting DialogResult closes the modal dialog and returns OK to the caller.
            DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
