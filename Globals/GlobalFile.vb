' Saves and restores a session as XML: Savefile gathers the module number and the global settings,
' steel, welds, joint and section into one WeldFile and serializes it; Openfile deserializes it
' and writes every field back.
Imports System.IO
Imports System.Xml.Serialization

''' <summary>
''' The .weld file: the input of every module and the active module, as XML.
''' </summary>
Public Module GlobalFile

    ''' <summary>
    ''' XmlSerializer writes each public field under its own name, so a renamed field reads back as
    ''' its default from files saved before the rename.
    ''' </summary>
    Public Class WeldFile
        Public respProgram As Integer
        Public SetupWeld As sSetupWeld
        Public MatSteel As sMatSteel
        Public weldC1, weldC2, weldD1, weldD2, weldDF, weldJ1, weldJ2 As sWeld
        Public WeldJoint As sWeldJoint
        Public ProfWeld As sProf
    End Class

    Public Sub Savefile(path As String)
        Dim f As New WeldFile With {
            .respProgram = GlobalMain.Main.respProgram, .SetupWeld = SetupWeld, .MatSteel = MatSteel,
            .weldC1 = weldC1, .weldC2 = weldC2, .weldD1 = weldD1, .weldD2 = weldD2, .weldDF = weldDF,
            .weldJ1 = weldJ1, .weldJ2 = weldJ2, .WeldJoint = WeldJoint, .ProfWeld = ProfWeld}
        Using sw As New StreamWriter(path)
            Call New XmlSerializer(GetType(WeldFile)).Serialize(sw, f)
        End Using
    End Sub

    ''' <summary>
    ''' A missing file raises FileNotFoundException (error 53).
    ''' </summary>
    Public Sub Openfile(path As String)
        Dim f As WeldFile
        Using sr As New StreamReader(path)
            f = CType(New XmlSerializer(GetType(WeldFile)).Deserialize(sr), WeldFile)
        End Using
        ' Globals change only after deserializing succeeds, so a malformed file raises before any
        ' of them is overwritten.
        GlobalMain.Main.respProgram = f.respProgram
        SetupWeld = f.SetupWeld
        MatSteel = f.MatSteel
        weldC1 = f.weldC1 : weldC2 = f.weldC2
        weldD1 = f.weldD1 : weldD2 = f.weldD2
        weldDF = f.weldDF
        weldJ1 = f.weldJ1 : weldJ2 = f.weldJ2
        WeldJoint = f.WeldJoint
        ProfWeld = f.ProfWeld
    End Sub

End Module
