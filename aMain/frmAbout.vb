' Fills three labels from the shared heading strings when the form loads, and closes the form when
' OK is clicked.
Imports Globals
Imports Globals.GlobalMain.Main

''' <summary>
''' The program's three heading lines.
''' </summary>
Public Class frmAbout

    Private Sub frmAbout_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        lblHeading1.Text = ProgHeading1
        lblHeading2.Text = ProgHeading2
        lblHeading3.Text = ProgHeading3a
    End Sub

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' Closing a form that was opened with Show also disposes it.
        Me.Close()
    End Sub

End Class
