' refer to http://www.pinvoke.net/
Imports System.Runtime.InteropServices

Imports System.Drawing.Drawing2D


''' <summary>
''' Win32 wrappers that enumerate visible top-level windows and their child windows, and convert
''' their RECTs to GDI+ rectangles widened or narrowed by a border offset. Module-level lists hold
''' the enumeration results, so a returned list is reused by the next call of the same kind.
''' </summary>
Public Module basWinAPIStuff
    ''' <summary>
    ''' Shared by GetAllWindows and GetAllChildWindows. Each clears it and returns this same
    ''' instance, so a caller still holding it sees it emptied and refilled by the next call.
    ''' </summary>
    Private m_enumeratedWindows As New List(Of IntPtr)

    ''' <summary>
    ''' For each visible, non-minimized top-level window with a title, stores its DWM extended frame
    ''' bounds and each child's window rectangle. Both are widened by highlightRectWidt per side.
    ''' </summary>
    Public Function GetWindowRectangles(Optional boolVisibleOnly As Boolean = True, Optional highlightRectWidt As Integer = 1) As System.Collections.Generic.Dictionary(Of IntPtr, WindowData)
        Dim rects As New System.Collections.Generic.Dictionary(Of IntPtr, WindowData)

        ' instanciate a RECT struct to determine it's size
        Dim r As New RECT()
        ' Byte size of RECT, passed to DwmGetWindowAttribute as the size of the buffer it fills.
        Dim sizeRECT As Integer = Marshal.SizeOf(r)

        ' get all opened windows
        For Each hwnd As IntPtr In GetActiveWindows()
            ' get parent rect
            DwmGetWindowAttribute(hwnd, DWMWA_EXTENDED_FRAME_BOUNDS, r, sizeRECT)
            Dim parentRect As Rectangle = Nothing
            Dim parentText As String = GetWindowText(hwnd).TrimEnd(Chr(0))
            ' Windows whose trimmed title is empty are skipped, together with their children.
            If (parentText <> Nothing) Then
                ' Widening by the pen width lets the highlight frame be drawn outside the window.
                parentRect = basWinAPIStuff.MakeLooseRect(r, highlightRectWidt)
                ' The handle is the key, so each top-level window appears once. Its children start
                ' in the empty dictionary created by the WindowData constructor.
                rects.Add(hwnd, New WindowData(New WindowDataItem(hwnd, parentRect, parentText), Nothing))

                ' get all children rects
                For Each hwndChild As IntPtr In GetAllChildWindows(hwnd)
                    ' get child rect
                    GetWindowRect(hwndChild, r)

                    ' Child rectangles come from GetWindowRect rather than the DWM frame bounds,
                    ' and are widened the same way.
                    Dim childRect As Rectangle = basWinAPIStuff.MakeLooseRect(r, highlightRectWidt)

                    ' If the child rect is the same as the parent rect, we skip it
                    Dim addChild As Boolean = True
                    ' Compares only with children already added, so a child whose rectangle equals
                    ' a sibling's is dropped.
                    For Each item As WindowDataItem In rects(hwnd).Children.Values
                        If (item.Rect.Equals(childRect)) Then
                            addChild = False
                            Exit For
                        End If
                    Next

                    If (addChild) Then
                        ' add child rect
                        Dim childText As String = GetWindowText(hwndChild).TrimEnd(Chr(0))
                        ' rects(hwnd) returns a copy of the structure, but its Children field
                        ' refers to the same dictionary, so this Add reaches the stored entry.
                        rects(hwnd).Children.Add(hwndChild, New WindowDataItem(hwndChild, childRect, childText))
                    End If
                Next

            End If
        Next

        Return rects

        ' PRIVATES 
    End Function

    ' this collections contains the resulting rectangles and the size of the added border, because
    ' for some reasons Windows adds a white border of 2px around the windows in Windows 7
    Public Structure WindowDataItem
        Public Handle As IntPtr
        Public Rect As Rectangle
        Public Text As String

        Public Sub New(newHandle As IntPtr, newRect As Rectangle, newText As String)
            Handle = newHandle
            Rect = newRect
            Text = newText
        End Sub
    End Structure

    ''' <summary>
    ''' A top-level window plus its children keyed by handle. Children is never Nothing after the
    ''' constructor runs, though a default-initialized WindowData has Children = Nothing.
    ''' </summary>
    Public Structure WindowData
        Public Parent As WindowDataItem
        Public Children As Dictionary(Of IntPtr, WindowDataItem)

        Public Sub New(newParent As WindowDataItem, Optional newChildren As Dictionary(Of IntPtr, WindowDataItem) = Nothing)
            Parent = newParent
            If (newChildren IsNot Nothing) Then
                Children = newChildren
            Else
                Children = New Dictionary(Of IntPtr, WindowDataItem)
            End If
        End Sub
    End Structure

    ''' <summary>
    ''' Attribute index for the DWM extended frame bounds, the visible window frame.
    ''' </summary>
    Private Const DWMWA_EXTENDED_FRAME_BOUNDS As Integer = 9

    ''' <summary>
    ''' Converts Win32 edge coordinates to origin and size; for example, Left 10 and Right 110 give
    ''' Width 100.
    ''' </summary>
    Public Function MakeGDIRect(ByRef rAPI As RECT) As Rectangle
        Dim r As New Rectangle(rAPI.Left, rAPI.Top, rAPI.Right - rAPI.Left, rAPI.Bottom - rAPI.Top)
        Return r
    End Function

    ''' <summary>
    ''' Grows the rectangle by offset on each side, then subtracts one from width and height.
    ''' Example: Left 100, Right 500, offset 2 gives X 98, Width 403.
    ''' </summary>
    Public Function MakeLooseRect(ByRef rAPI As RECT, Optional offset As Integer = 0) As Rectangle
        Dim r As New Rectangle(rAPI.Left - offset, rAPI.Top - offset, rAPI.Right - rAPI.Left + 2 * offset - 1, rAPI.Bottom - rAPI.Top + 2 * offset - 1)
        Return r
    End Function

    ''' <summary>
    ''' Inverse of MakeLooseRect for the same offset: X 98, Width 403 with offset 2 returns X 100,
    ''' Width 400.
    ''' </summary>
    Public Function MakeTightRect(ByRef r As Rectangle, Optional offset As Integer = 0) As Rectangle
        Dim rTight As New Rectangle(r.Left + offset, r.Top + offset, r.Width - 2 * offset + 1, r.Height - 2 * offset + 1)
        Return rTight
    End Function

    <StructLayout(LayoutKind.Sequential)>
    Public Structure RECT
        Public Left As Integer
        Public Top As Integer
        Public Right As Integer
        Public Bottom As Integer
    End Structure

    <StructLayout(LayoutKind.Sequential)>
    Public Structure WINDOWINFO
        Public cbSize As Integer
        Public rcWindow As RECT
        Public rcClient As RECT
        Public dwStyle As Integer
        Public dwExStyle As Integer
        Public dwWindowStatus As UInt32
        Public cxWindowBorders As UInt32
        Public cyWindowBorders As UInt32
        Public atomWindowType As UInt16
        Public wCreatorVersion As Int16
    End Structure

    ''' <summary>
    ''' Reads into a 256-character buffer of spaces, so longer titles are cut short. Trim strips
    ''' spaces only, not null characters.
    ''' </summary>
    Public Function GetWindowText(hwnd As IntPtr) As String
        Dim strTemp As String = Space(256)
        GetWindowText(hwnd, strTemp, 256)
        Return Trim(strTemp)
    End Function

#Region "get all active (windowed) windows handles..." ' Windows XP style
    Private m_activeWindows As List(Of IntPtr)

    ' get all windows, which are visible and not iconified
    Private Function GetActiveWindows() As List(Of IntPtr)
        ' A fresh list is created on each call and filled by Enumerator; EnumWindows returns only
        ' after all callbacks have run.
        m_activeWindows = New List(Of IntPtr)
        EnumWindows(New CallBack(AddressOf Enumerator), IntPtr.Zero)
        Return m_activeWindows
    End Function

    ''' <summary>
    ''' Keeps visible, non-minimized windows. Returning True continues the enumeration.
    ''' </summary>
    Private Function Enumerator(hwnd As IntPtr, lParam As Integer) As Boolean
        If IsWindowVisible(hwnd) AndAlso IsIconic(hwnd) = 0 Then
            m_activeWindows.Add(hwnd)
        End If
        Return True
    End Function

    Private m_prevWindow As Integer
    Private m_curWindow As Integer
    Private className As String
    Private retValue As Integer
    Private mousePT As POINTAPI

    ' WINAPI
    Private Declare Function EnumWindows Lib "user32" (ByVal Adress As CallBack, ByVal y As IntPtr) As Integer
    Private Delegate Function CallBack(ByVal hwnd As IntPtr, ByVal lParam As Integer) As Boolean
    Private Declare Function EnumChildWindows Lib "user32.dll" (hwndParent As IntPtr, lpEnumFunc As EnumChildrenCallback, lParam As Integer) As Boolean
    Private Delegate Function EnumChildrenCallback(hwnd As IntPtr, lParam As IntPtr) As Boolean
    Private Delegate Function EnumThreadWindowsCallback(hWnd As IntPtr, lParam As IntPtr) As Boolean
    Private Declare Function GetWindowText Lib "user32" Alias "GetWindowTextA" (ByVal hwnd As IntPtr, ByVal lpWindowText As String, ByVal cch As Integer) As Integer
    Private Declare Function IsWindowVisible Lib "user32.dll" (ByVal hwnd As IntPtr) As Boolean
    Private Declare Function IsIconic Lib "user32" (ByVal hWnd As IntPtr) As Integer
    Private Declare Function GetWindowInfo Lib "user32" (ByVal hwnd As IntPtr, ByRef pwi As WINDOWINFO) As Boolean
    Private Declare Function GetWindowRect Lib "user32" (ByVal HWND As IntPtr, ByRef lpRect As RECT) As Integer
    Private Declare Function DwmGetWindowAttribute Lib "dwmapi.dll" (hwnd As IntPtr, dwAttribute As Integer, ByRef pvAttribute As RECT, cbAttribute As Integer) As Integer

    ' get all top-level windows
    Public Function GetAllWindows(handle As IntPtr) As List(Of IntPtr)
        ' clear vars
        m_enumeratedWindows.Clear()

        ' set callback function
        Dim enumCallback As New CallBack(AddressOf EnumWindowsCallback)
        ' handle is passed as the callback's lParam, which EnumWindowsCallback ignores; every
        ' top-level window is listed, visible or not.
        EnumWindows(enumCallback, handle)

        Return m_enumeratedWindows
    End Function

    Public Function GetAllChildWindows(handle As IntPtr) As List(Of IntPtr)
        ' clear vars
        m_enumeratedWindows.Clear()

        ' set callback function
        Dim childCallback As New EnumChildrenCallback(AddressOf EnumChildWindowsCallback)
        ' EnumChildWindows also visits grandchildren, so the list holds all descendants, not only
        ' direct children.
        EnumChildWindows(handle, childCallback, 0)

        Return m_enumeratedWindows
    End Function

    ''' <summary>
    ''' Returning True keeps EnumWindows going until every window has been visited.
    ''' </summary>
    Private Function EnumWindowsCallback(handle As IntPtr, lparam As Integer) As Boolean
        ' add window to vector
        m_enumeratedWindows.Add(handle)

        Return True
    End Function

    Private Function EnumChildWindowsCallback(handle As IntPtr, lparam As IntPtr) As Boolean
        ' add window to vector
        m_enumeratedWindows.Add(handle)

        Return True
    End Function

#End Region ' get all opened windows...

#Region " Structures "

    Private Structure POINTAPI
        Public X As Integer
        Public Y As Integer

        Public Sub New(ByVal p As Point)
            Me.X = p.X
            Me.Y = p.Y
        End Sub 'New
    End Structure 'POINTAPI

#End Region ' Structures

End Module
