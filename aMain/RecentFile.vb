Option Strict Off
Option Explicit On 
Imports Globals

''' <summary>
''' Keeps up to four recent file names in the user's settings as RecentFile1 to RecentFile4, with
''' slot 1 the newest; the writers shift older names down one slot, and GetRecentFiles copies them
''' into GlobalMain.fileArr and the menu.
''' </summary>
Module RecentFile

    ' GetSetting returns the registry value that the application saved in
    ' the last session.  If the user selected a file the last time the
    ' application ran, that file name is returned.  Otherwise, the first
    ' time the application is run in a session, the default argument is
    ' returned.

    Public Const ThisApp As String = "Weld"
    ''' <summary>
    ''' Every read and write uses ThisApp as the application name and ThisKey as the section, so
    ''' changing either one makes the list already stored unreadable here.
    ''' </summary>
    Public Const ThisKey As String = "RecentFiles"

    ''' <summary>
    ''' i is how many entries the list holds after the insert. Slots shift from the bottom up, so
    ''' each value is copied before it is overwritten: with i = 3, slot 2 moves to 3, then slot 1
    ''' moves to 2. Any i outside 2 to 4 shifts nothing.
    ''' </summary>
    Public Sub WriteRecentFiles(ByVal OpenFileName As String, ByVal i As Integer)
        Dim SettingValue As String

        If i = 1 Then
        ElseIf i = 2 Then
            SettingValue = GetSetting(ThisApp, ThisKey, "RecentFile1", "")
            SaveSetting(ThisApp, ThisKey, "RecentFile2", SettingValue)
        ElseIf i = 3 Then
            SettingValue = GetSetting(ThisApp, ThisKey, "RecentFile2", "")
            SaveSetting(ThisApp, ThisKey, "RecentFile3", SettingValue)

            SettingValue = GetSetting(ThisApp, ThisKey, "RecentFile1", "")
            SaveSetting(ThisApp, ThisKey, "RecentFile2", SettingValue)

        ElseIf i = 4 Then

            SettingValue = GetSetting(ThisApp, ThisKey, "RecentFile3", "")
            SaveSetting(ThisApp, ThisKey, "RecentFile4", SettingValue)

            SettingValue = GetSetting(ThisApp, ThisKey, "RecentFile2", "")
            SaveSetting(ThisApp, ThisKey, "RecentFile3", SettingValue)

            SettingValue = GetSetting(ThisApp, ThisKey, "RecentFile1", "")
            SaveSetting(ThisApp, ThisKey, "RecentFile2", SettingValue)
        End If


        ' Written last, so the old first name has already been copied into slot 2.
        SaveSetting(ThisApp, ThisKey, "RecentFile1", OpenFileName)

    End Sub
    ''' <summary>
    ''' Moves OpenFileName to the front of GlobalMain.fileArr and keeps the order of the other
    ''' names; GetRecentFiles must have sized and filled the array first.
    ''' </summary>
    Public Sub WriteOpenfiles(ByVal OpenFileName)

        ' An empty first slot takes the name directly, so the first branch below then matches and
        ' nothing shifts.
        If (GlobalMain.fileArr(1).Length = 0) Then GlobalMain.fileArr(1) = OpenFileName

        ' If the name is already in slot k, only slots 1 to k-1 move down, so no duplicate
        ' appears: A,B,C,D with C reopened becomes C,A,B,D. A new name drops slot 4, so A,B,C,D
        ' plus E gives E,A,B,C.
        If (OpenFileName = GlobalMain.fileArr(1)) Then
        ElseIf (OpenFileName = GlobalMain.fileArr(2)) Then
            GlobalMain.fileArr(2) = GlobalMain.fileArr(1)
            GlobalMain.fileArr(1) = OpenFileName
        ElseIf (OpenFileName = GlobalMain.fileArr(3)) Then
            GlobalMain.fileArr(3) = GlobalMain.fileArr(2)
            GlobalMain.fileArr(2) = GlobalMain.fileArr(1)
            GlobalMain.fileArr(1) = OpenFileName
        ElseIf (OpenFileName = GlobalMain.fileArr(4)) Then
            GlobalMain.fileArr(4) = GlobalMain.fileArr(3)
            GlobalMain.fileArr(3) = GlobalMain.fileArr(2)
            GlobalMain.fileArr(2) = GlobalMain.fileArr(1)
            GlobalMain.fileArr(1) = OpenFileName
        Else
            GlobalMain.fileArr(4) = GlobalMain.fileArr(3)
            GlobalMain.fileArr(3) = GlobalMain.fileArr(2)
            GlobalMain.fileArr(2) = GlobalMain.fileArr(1)
            GlobalMain.fileArr(1) = OpenFileName
        End If

        ' All four slots are saved each time, so the stored list matches the array after this
        ' call.
        SaveSetting(ThisApp, ThisKey, "RecentFile1", GlobalMain.fileArr(1))
        SaveSetting(ThisApp, ThisKey, "RecentFile2", GlobalMain.fileArr(2))
        SaveSetting(ThisApp, ThisKey, "RecentFile3", GlobalMain.fileArr(3))
        SaveSetting(ThisApp, ThisKey, "RecentFile4", GlobalMain.fileArr(4))


    End Sub

    ''' <summary>
    ''' Pushes OpenFileName to the front of the stored list unless it is already first; it works
    ''' only on the settings and leaves GlobalMain.fileArr unchanged.
    ''' </summary>
    Public Sub WriteSaveFiles(ByVal OpenFileName)
        Dim SubKeyName As String
        Dim i As Integer
        Dim sCurrent As String

        If OpenFileName <> GetSetting(ThisApp, ThisKey, "RecentFile1", "") Then
            ' The loop walks from slot 3 up to 1, so each name is copied down before its own slot
            ' is overwritten, and the old slot 4 is lost. Empty slots are skipped, so the slot
            ' below them keeps its old value.
            For i = 3 To 1 Step -1
                SubKeyName = "RecentFile" & CStr(i)
                sCurrent = GetSetting(ThisApp, ThisKey, SubKeyName, "")
                If sCurrent <> "" Then
                    SubKeyName = "RecentFile" & CStr(i + 1)
                    SaveSetting(ThisApp, ThisKey, SubKeyName, sCurrent)
                End If
            Next i

            SaveSetting(ThisApp, ThisKey, "RecentFile1", OpenFileName)

        End If
    End Sub

    Public Sub GetRecentFiles()
        Dim SettingValue As String
        Dim SubKeyName As String
        Dim i As Integer


        ' ReDim gives indices 0 to 4; index 0 stays unused, so each slot number matches its
        ' setting name.
        ReDim GlobalMain.fileArr(4)

        For i = 1 To 4
            SubKeyName = "RecentFile" & CStr(i)
            SettingValue = GetSetting(ThisApp, ThisKey, SubKeyName, "")
            GlobalMain.fileArr(i) = SettingValue
        Next i

        ' Each slot drives one fixed menu item, and an empty name hides that item; a stored name
        ' C:\a.dat shows as "1. C:\a.dat".
        If GlobalMain.fileArr(1).Length > 0 Then
            frmMain.mnuRec1.Visible = True
            frmMain.mnuRec1.Text = "1. " & GlobalMain.fileArr(1)
        Else

            frmMain.mnuRec1.Visible = False
            GlobalMain.fileArr(1) = ""

        End If

        If GlobalMain.fileArr(2).Length > 0 Then
            frmMain.mnuRec2.Visible = True
            frmMain.mnuRec2.Text = "2. " & GlobalMain.fileArr(2)
        Else

            frmMain.mnuRec2.Visible = False
            GlobalMain.fileArr(2) = ""

        End If

        If GlobalMain.fileArr(3).Length > 0 Then
            frmMain.mnuRec3.Visible = True
            frmMain.mnuRec3.Text = "3. " & GlobalMain.fileArr(3)
        Else

            frmMain.mnuRec3.Visible = False
            GlobalMain.fileArr(3) = ""

        End If

        If GlobalMain.fileArr(4).Length > 0 Then
            frmMain.mnuRec4.Visible = True
            frmMain.mnuRec4.Text = "4. " & GlobalMain.fileArr(4)
        Else

            frmMain.mnuRec4.Visible = False
            GlobalMain.fileArr(4) = ""

        End If

    End Sub

End Module
