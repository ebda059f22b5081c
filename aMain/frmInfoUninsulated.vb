Public Class frmInfoUninsulated

    Private Sub PictureBox1_Click(ByVal sender As System.Object,
        ByVal e As System.EventArgs) Handles PictureBox1.Click
        ' The picture fills the form, so any click on it closes the window.
        Me.Close()
    End Sub
End Class
