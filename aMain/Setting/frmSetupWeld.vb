Imports Globals
Imports Globals.GlobalMain.Main

Namespace Setting

    ''' <summary>
    ''' The weld setting: design code (with its gm0 and gm2), gaps and groove angles of welds A and B
    ''' and the long-weld option. OK writes SetupWeld; Cancel leaves it (frmMain restores it too).
    ''' </summary>
    Public Class frmSetupWeld

        Private Sub frmSetupWeld_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            cboCode.Items.AddRange(SetupWeldData.Keys.ToArray())
            cboCode.SelectedItem = SetupWeld.CountryName
            txtGapA.Text = SetupWeld.weldA_Gap
            txtGapB.Text = SetupWeld.weldB_Gap
            txtAngleA.Text = SetupWeld.weldA_Grooveangle
            txtAngleB.Text = SetupWeld.weldB_Grooveangle
            chkLongWeld.Checked = SetupWeld.resplongweld
        End Sub

        ''' <summary>
        ''' The setting as edited; a box that is not a number keeps the value of SetupWeld.
        ''' </summary>
        Private Function Edited() As sSetupWeld
            Dim s As sSetupWeld = SetupWeldData(cboCode.Text)
            s.weldA_Gap = Num(txtGapA, SetupWeld.weldA_Gap)
            s.weldB_Gap = Num(txtGapB, SetupWeld.weldB_Gap)
            s.weldA_Grooveangle = Num(txtAngleA, SetupWeld.weldA_Grooveangle)
            s.weldB_Grooveangle = Num(txtAngleB, SetupWeld.weldB_Grooveangle)
            s.resplongweld = chkLongWeld.Checked
            Return s
        End Function

        Private Function Num(tb As TextBox, old As Single) As Single
            If IsNumeric(tb.Text) Then Return CSng(tb.Text)
            Return old
        End Function

        Private Sub Changed(sender As Object, e As EventArgs) Handles cboCode.SelectedIndexChanged, txtGapA.TextChanged, txtGapB.TextChanged, txtAngleA.TextChanged, txtAngleB.TextChanged
            Dim s As sSetupWeld = SetupWeldData(cboCode.Text)
            lblFactors.Text = "gm0 = " & Format(s.gm0, "0.00") & "    gm2 = " & Format(s.gm2, "0.00")
            picGroove.Invalidate()
            picGap.Invalidate()
        End Sub

        ''' <summary>
        ''' DrawWeldGroove and DrawWeldGap read SetupWeld, so it holds the edited values while they draw.
        ''' </summary>
        Private Sub pic_Paint(sender As Object, e As PaintEventArgs) Handles picGroove.Paint, picGap.Paint
            Dim pic As PictureBox = sender
            Dim bmp As New Bitmap(pic.ClientSize.Width, pic.ClientSize.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Dim keep As sSetupWeld = SetupWeld
            SetupWeld = Edited()
            Try
                Dim cls As New Helpers.cDrawWeld(bmp, FontSize, g)
                If pic Is picGroove Then cls.DrawWeldGroove() Else cls.DrawWeldGap()
            Finally
                SetupWeld = keep
            End Try
            e.Graphics.DrawImage(bmp, 0, 0)
            g.Dispose()
            bmp.Dispose()
        End Sub

        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            For Each tb As TextBox In {txtGapA, txtGapB, txtAngleA, txtAngleB}
                If Not IsNumeric(tb.Text) Then
                    MsgBox(tb.Tag & " is not a number.", MsgBoxStyle.Exclamation, Text)
                    tb.Focus()
                    Exit Sub
                End If
            Next
            SetupWeld = Edited()
            DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
