Imports Globals
Imports Globals.GlobalMain.Main

''' <summary>
''' Asks for the licence code when the program finds no valid licence file. A valid code is
''' written to the licence file and sets LicCheck; closing without one ends the program.
''' </summary>
Public Class frmLicense

    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        Dim code As String = txtCode.Text.Trim()
        If code = "" OrElse Not Helpers.License.checkLicense(code) Then
            MsgBox("The licence code is not valid.", MsgBoxStyle.Exclamation, "Licence")
            Exit Sub
        End If
        My.Computer.FileSystem.WriteAllText(ProgramDatafolder & LicenseFile, code, False)
        LicCheck = True
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closed without a valid code (Cancel or the window's close box): the program ends the way
    ''' frmMain's Exit does.
    ''' </summary>
    Private Sub frmLicense_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        If Not LicCheck Then
            ' The message boxes this dialog owns are disposed here: finalized during the exit, after
            ' GDI+ has shut down, they would end the process with an error.
            For Each f As Form In OwnedForms
                f.Dispose()
            Next
            Application.Exit()
            Environment.Exit(0)
        End If
    End Sub

End Class
