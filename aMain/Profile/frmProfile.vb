Imports Globals

Namespace Profile

    ''' <summary>
    ''' The sections of ProfListSteel: the chosen one becomes Prof and is drawn; its dimensions (for
    ''' rolled I/H sections also a size of ProfData101) are written back into ProfListSteel. frmMain
    ''' keeps Prof and ProfListSteel before the dialog and restores them on Cancel.
    ''' </summary>
    Public Class frmProfile

        Private iWeld As Integer

        Private Sub frmProfile_Load(sender As Object, e As EventArgs) Handles MyBase.Load
            For Each p As sProf In ProfListSteel
                lstProf.Items.Add(p.Name)
            Next
            cboRolled.Items.AddRange(ProfData101.Keys.ToArray())
            iWeld = ProfListSteel.FindIndex(Function(p) p.Name = ProfWeld.Name)
            lstProf.SelectedIndex = Math.Max(0, ProfListSteel.FindIndex(Function(p) p.Name = Prof.Name))
        End Sub

        Private Function Boxes() As TextBox()
            Return {txtH, txtB, txtTw, txtTf, txtR1, txtR2, txtT, txtD}
        End Function

        ''' <summary>
        ''' Makes the section Prof and shows its dimensions; only those its family reads can be edited.
        ''' </summary>
        Private Sub lstProf_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lstProf.SelectedIndexChanged
            Prof = ProfListSteel(lstProf.SelectedIndex)
            Dim used As String
            Select Case Prof.Id
                Case 101 To 105, 131 To 132 : used = " h b tw tf r1 "
                Case 141 To 144 : used = " h b t r1 r2 "
                Case 150 To 153 : used = " d t "
                Case 161 To 164 : used = " h b tw r1 "
                Case Else : used = " h b "
            End Select
            Dim v() As Single = {Prof.h, Prof.b, Prof.tw, Prof.tf1, Prof.r1, Prof.r2, Prof.t, Prof.d}
            For i As Integer = 0 To 7
                Boxes(i).Text = v(i)
                Boxes(i).Enabled = used.Contains(" " & Boxes(i).Tag & " ")
            Next
            cboRolled.Enabled = Prof.Id >= 101 And Prof.Id <= 105
            cboRolled.SelectedItem = If(cboRolled.Enabled, Prof.Name, Nothing)
            picProf.Invalidate()
        End Sub

        Private Sub cboRolled_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboRolled.SelectedIndexChanged
            If cboRolled.SelectedIndex < 0 OrElse cboRolled.Text = Prof.Name Then Exit Sub
            Dim r As sProf = ProfData101(cboRolled.Text)
            Dim i As Integer = lstProf.SelectedIndex
            Dim p As sProf = ProfListSteel(i)
            p.Name = r.Name
            p.Id = r.Id
            ProfListSteel(i) = p
            lstProf.Items(i) = r.Name
            txtH.Text = r.h
            txtB.Text = r.b1
            txtTw.Text = r.tw
            txtTf.Text = r.tf1
            txtR1.Text = r.r1
            Apply()
        End Sub

        ''' <summary>
        ''' Writes the dimensions into the chosen section of ProfListSteel; a box that is not a
        ''' number is named in a message and nothing is written.
        ''' </summary>
        Private Function Apply() As Boolean
            For Each tb As TextBox In Boxes()
                If Not IsNumeric(tb.Text) Then
                    MsgBox(tb.Tag & " is not a number.", MsgBoxStyle.Exclamation, Text)
                    tb.Focus()
                    Return False
                End If
            Next
            Dim i As Integer = lstProf.SelectedIndex
            Dim p As sProf = ProfListSteel(i)
            p.h = CSng(txtH.Text)
            p.b = CSng(txtB.Text)
            p.b1 = p.b
            p.tw = CSng(txtTw.Text)
            p.tf1 = CSng(txtTf.Text)
            p.r1 = CSng(txtR1.Text)
            p.r2 = CSng(txtR2.Text)
            p.t = CSng(txtT.Text)
            p.d = CSng(txtD.Text)
            CalcProfile(p)
            ProfListSteel(i) = p
            lstProf_SelectedIndexChanged(Nothing, Nothing)
            Return True
        End Function

        Private Sub btnApply_Click(sender As Object, e As EventArgs) Handles btnApply.Click
            Apply()
        End Sub

        Private Sub picProf_Paint(sender As Object, e As PaintEventArgs) Handles picProf.Paint
            Dim bmp As New Bitmap(picProf.ClientSize.Width, picProf.ClientSize.Height)
            Dim g As Graphics = Graphics.FromImage(bmp)
            g.Clear(Color.White)
            Helpers.mDrawProfile.DrawProfile(Prof, bmp, FontSize, g)
            e.Graphics.DrawImage(bmp, 0, 0)
            g.Dispose()
            bmp.Dispose()
        End Sub

        ''' <summary>
        ''' The joint module's section (ProfWeld) takes the edits of its entry, with its weld group
        ''' calculated, as a joint picture still shown repaints it.
        ''' </summary>
        Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
            If Not Apply() Then Exit Sub
            If iWeld >= 0 Then
                ProfWeld = ProfListSteel(iWeld)
                CalcWeldJoint()
            End If
            DialogResult = DialogResult.OK
        End Sub

    End Class

End Namespace
