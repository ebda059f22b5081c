Imports System.IO

''' <summary>
''' Program-wide state: the recent-file array, the module numbers, the tree helpers and, in the
''' nested class Main, the shared settings of the running program.
''' </summary>
Public Module GlobalMain

    ''' <summary>
    ''' Recent files; slots 1 to 4 are used, slot 0 stays empty.
    ''' </summary>
    Public fileArr() As String

    ''' <summary>
    ''' The weld modules, as kept in Main.respProgram.
    ''' </summary>
    Public Enum enumProgramNumbers
        Weld50_1 = 501  ' capacity
        Weld50_2 = 502  ' detail
        Weld50_3 = 503  ' fatigue
        Weld50_4 = 504  ' joint
    End Enum

    ''' <summary>
    ''' Finds the node with this key at any depth of the tree, or Nothing.
    ''' </summary>
    Public Function SearchTheTreeView(tv As TreeView, key As String) As TreeNode
        Dim found() As TreeNode = tv.Nodes.Find(key, True)
        If found.Length > 0 Then Return found(0)
        Return Nothing
    End Function

    ''' <summary>
    ''' The right edge of the widest visible node.
    ''' </summary>
    Public Function GetTreeViewMaxExpandedWidth(tv As TreeView) As Integer
        Dim w As Integer = 0
        Dim node As TreeNode = tv.TopNode
        While node IsNot Nothing
            If node.IsVisible Then w = Math.Max(w, node.Bounds.Right)
            node = node.NextVisibleNode
        End While
        Return w
    End Function

    ''' <summary>
    ''' The fields of each data line of a file in ProgramDatafolder; lines starting with ' are comments.
    ''' </summary>
    Public Function ReadDataFile(name As String) As List(Of String())
        Dim rows As New List(Of String())
        For Each line As String In File.ReadAllLines(Main.ProgramDatafolder & name)
            If line.Trim() <> "" AndAlso Not line.TrimStart().StartsWith("'") Then
                rows.Add(Array.ConvertAll(line.Split(";"c), Function(f) f.Trim()))
            End If
        Next
        Return rows
    End Function

    Public Class Main
        Public Shared ProgramDatafolder As String
        Public Shared LicenseFile As String
        Public Shared LicenseCode As String
        Public Shared LicenseCodeDemo As String
        Public Shared respProgram As Integer
        Public Shared ProgName As String
        Public Shared ProgHeading As String
        Public Shared ProgHeading1 As String
        Public Shared ProgHeading2 As String
        Public Shared ProgHeading3a As String
        Public Shared FileName As String
        Public Shared FilePath As String
        Public Shared FileNamePath As String
        Public Shared fileextension1 As String
        Public Shared fileextension2 As String
        Public Shared TheoryManual As String
        Public Shared UpdateInfo As String
        Public Shared respCalc As Boolean
        Public Shared InitializeDrawing As Boolean
        Public Shared Demo As Boolean
        Public Shared LicCheck As Boolean
        Public Shared ResultsOK As Boolean

        ''' <summary>
        ''' Sets the starting values; the data files lie in the Data folder beside the program.
        ''' </summary>
        Public Shared Sub StartProgram()
            ProgramDatafolder = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "Data") & Path.DirectorySeparatorChar
            LicenseFile = "Weld.lic"
            ' The maker's licence codes are not part of this source: values nobody knows, new at each start.
            LicenseCode = Guid.NewGuid().ToString()
            LicenseCodeDemo = Guid.NewGuid().ToString()
            ProgName = "Weld"
            ProgHeading1 = "Weld"
            ProgHeading2 = "Weld design program based on Eurocode"
            ProgHeading3a = "Version 1.0"
            ProgHeading = ProgName
            FileName = ""
            FilePath = ""
            FileNamePath = ""
            fileextension1 = "weld"
            fileextension2 = "All files (*.*)|*.*|Weld files (*.weld)|*.weld"
            TheoryManual = "TheoryManual.pdf"
            UpdateInfo = "UpdateInfo.txt"
            respCalc = False
            ResultsOK = False
        End Sub
    End Class

End Module
