Imports Globals
Public Module License

    ''' <summary>
    ''' Reads the whole license file from the program data folder and returns checkLicense's
    ''' verdict. Any read error, such as a missing file, yields False.
    ''' </summary>
    Public Function readlicense() As Boolean
        Dim licfile As String = GlobalMain.Main.ProgramDatafolder & GlobalMain.Main.LicenseFile
        Try
            Dim aktlic As String = My.Computer.FileSystem.ReadAllText(licfile)
            Return checkLicense(aktlic)
        Catch ex As Exception

        End Try
        Return False
    End Function

    ''' <summary>
    ''' Returns True only when the text exactly equals the full code or the demo code.
    ''' </summary>
    Function checkLicense(lic As String) As Boolean
        If lic = GlobalMain.Main.LicenseCode Then
            Return True
        ElseIf lic = GlobalMain.Main.LicenseCodeDemo Then
            Return True
        End If
        Return False
    End Function

End Module
