Imports System.ComponentModel
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging

''' <summary>
''' Full-screen capture overlay. LoadAndShow must run first, because it fills the hit-test
''' dictionary and the screen bitmaps that OnPaint and the mouse handlers read. The form then shows
''' the frozen snapshot and lets the user drag a rectangle or click a highlighted window. It copies
''' that area to the clipboard and closes itself.
''' </summary>
Public Class frmWinCap
    ' private member variables
    Private m_boolIncludeChildWindows As Boolean = False
    ''' <summary>
    ''' Captured area in screen coordinates. Its Left and Top are added to client positions when
    ''' copying from the screen, so client (0,0) maps to this rectangle's corner.
    ''' </summary>
    Private m_rScreen As Rectangle
    ''' <summary>
    ''' Same size as m_rScreen but anchored at (0,0). It is the area that gets darkened and the
    ''' horizontal extent of the crosshair lines.
    ''' </summary>
    Private m_rCapClient As Rectangle
    ''' <summary>
    ''' Frozen snapshot taken in LoadAndShow. Every paint draws it first, and highlighted or dragged
    ''' areas are redrawn from it undimmed. It is disposed in OnClosing.
    ''' </summary>
    Private m_bmScreen As Bitmap

    ''' <summary>
    ''' True between a left button press and its release; it selects the rubber-band branch in
    ''' OnPaint.
    ''' </summary>
    Private m_boolDrawRubberBand As Boolean
    Private m_posDown As Point ' mouse when down
    Private m_posNow As Point ' mouse position now
    ''' <summary>
    ''' Normalized selection in client coordinates, always with non-negative width and height. It is
    ''' rebuilt from m_posDown and m_posNow on each drag move.
    ''' </summary>
    Private m_rRubberBand As Rectangle

    ''' <summary>
    ''' Set by any mouse move without buttons and cleared just before a window capture, so the
    ''' crosshair and orange frame are not painted when that window is copied.
    ''' </summary>
    Private m_boolDrawCrossHair As Boolean
    ''' <summary>
    ''' A drag must exceed this many pixels in both width and height to count as a rectangle;
    ''' anything smaller is treated as a click on the highlighted window. Example: a 4x30 drag is a
    ''' click, a 5x5 drag is a rectangle.
    ''' </summary>
    Private Const m_DRAG_LIMIT As Integer = 4

    ''' <summary>
    ''' Top-level windows keyed by handle, each with its child windows. Rectangles are in screen
    ''' coordinates and already widened by m_highlightRectWidth on each side.
    ''' </summary>
    Private m_hitRects As System.Collections.Generic.Dictionary(Of IntPtr, basWinAPIStuff.WindowData)
    ''' <summary>
    ''' True when the last hit test found a window under the cursor. It gates both the orange frame
    ''' and the click capture.
    ''' </summary>
    Private m_boolHasHitRect As Boolean
    ''' <summary>
    ''' Loose (widened) rectangle of the window or child under the cursor. MakeTightRect with the
    ''' same width undoes the widening before capture.
    ''' </summary>
    Private m_highlightRect As Rectangle
    ''' <summary>
    ''' Pen width of the highlight frame, and also the amount each hit rectangle is widened per
    ''' side.
    ''' </summary>
    Private m_highlightRectWidth As Integer = 2
    ''' <summary>
    ''' Set only for the duration of one synchronous repaint in MouseMove, so that paint renders the
    ''' dimmed screen with the new highlight undimmed.
    ''' </summary>
    Private m_boolUpdateHitRectDrawing As Boolean
    ''' <summary>
    ''' Holds a live screen copy taken during that special repaint. Later crosshair paints draw this
    ''' bitmap as their background instead of dimming again.
    ''' </summary>
    Private m_bmHitRect As Bitmap

    ''' <summary>
    ''' Alpha, out of 255, of the black layer painted over the snapshot, so the unselected screen
    ''' appears dimmed.
    ''' </summary>
    Private Const m_TRANSPARENCY_SCREEN = 140


    ' public methods
    Public Sub LoadAndShow(owner As IWin32Window, Optional boolIncludeChildWindows As Boolean = False)
        ' set member variables
        m_boolIncludeChildWindows = boolIncludeChildWindows

        ' set flag for manual double buffering
        Me.DoubleBuffered = True

        ' fill hit-test window rectangle array
        m_hitRects = PrepareHitTestRects()

        ' get screen
        Dim rWorkingArea As Rectangle = Screen.GetWorkingArea(MousePosition)
        ' Left, top and width come from the working area of the screen under the mouse, while the
        ' height is that of the whole virtual screen.
        m_rScreen = New Rectangle(rWorkingArea.Left, rWorkingArea.Top, rWorkingArea.Width, SystemInformation.VirtualScreen.Height)

        m_rCapClient = New Rectangle(0, 0, m_rScreen.Width, m_rScreen.Height)

        ' copy screen into bitmap
        m_bmScreen = New Bitmap(m_rScreen.Width, m_rScreen.Height, System.Drawing.Imaging.PixelFormat.Format32bppArgb)
        ' Same size as the snapshot, so the whole-screen copy in OnPaint fits it exactly.
        m_bmHitRect = New Bitmap(m_rScreen.Width, m_rScreen.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim g As Graphics = Graphics.FromImage(m_bmScreen)
        g.SmoothingMode = SmoothingMode.HighQuality
        ' The screen is copied before the form is shown, so the snapshot never contains this
        ' overlay.
        g.CopyFromScreen(m_rScreen.Left, m_rScreen.Top, 0, 0, m_bmScreen.Size, CopyPixelOperation.SourceCopy)
        g.Dispose()

        ' maximize form
        Me.WindowState = FormWindowState.Maximized

        ' show form
        Me.Show(owner)
    End Sub

    ''' <summary>
    ''' Returns GetWindowRectangles' result with two kinds of entries removed: windows matching the
    ''' position test below, and windows whose title is in the list. Removals are collected first
    ''' and applied after the loop.
    ''' </summary>
    Public Function PrepareHitTestRects() As System.Collections.Generic.Dictionary(Of IntPtr, basWinAPIStuff.WindowData)
        ' fetch all window rects
        Dim blackList As New System.Collections.Generic.List(Of String) From {
            "Program Manager",
            "MainWindow"
        }

        ' Visible, non-minimized windows only; each rectangle is widened by m_highlightRectWidth
        ' per side.
        Dim rects As System.Collections.Generic.Dictionary(Of IntPtr, basWinAPIStuff.WindowData) = basWinAPIStuff.GetWindowRectangles(True, m_highlightRectWidth)

        Dim removeList As New System.Collections.Generic.List(Of IntPtr)
        For Each it As System.Collections.Generic.KeyValuePair(Of IntPtr, basWinAPIStuff.WindowData) In rects
            Dim hwnd As IntPtr = it.Key

            Dim r As Rectangle = it.Value.Parent.Rect
            ' Example: Left -200 with Width 200 gives a right edge at x = 0; with Top -300 and
            ' Height 300 the bottom edge is at y = 0 too, so the entry is removed.
            If (r.Left + r.Width) <= 0 AndAlso (r.Top + r.Height) <= 0 Then
                removeList.Add(it.Key)
            End If
            ' A window can be added to removeList twice if both tests match; the second Remove
            ' simply finds nothing.
            If blackList.Contains(it.Value.Parent.Text) Then
                removeList.Add(it.Key)
            End If
        Next
        ' Removal happens outside the first loop because changing a Dictionary while enumerating
        ' it throws.
        For Each it As IntPtr In removeList
            rects.Remove(it)
        Next
        Return rects
    End Function

    ''' <summary>
    ''' Three exclusive paint modes, checked in order: the one-shot highlight update, an active
    ''' drag, and plain hovering with the crosshair. The snapshot is always drawn first, so each
    ''' mode paints over it.
    ''' </summary>
    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        MyBase.OnPaint(e)

        ' set paint variables
        Dim g As Graphics = e.Graphics
        g.SmoothingMode = SmoothingMode.HighQuality

        ' draw screenshot in the background
        g.DrawImage(m_bmScreen, New Point(0, 0))

        ' This branch runs only inside the synchronous repaint in MouseMove, when the highlighted
        ' rectangle changed.
        If (m_boolUpdateHitRectDrawing) Then
            ' draw transparent screen
            Using fill As New SolidBrush(Color.FromArgb(m_TRANSPARENCY_SCREEN, Color.Black))
                g.FillRectangle(fill, m_rCapClient)
            End Using

            ' draw hit-test rectangle
            g.DrawImage(m_bmScreen, m_highlightRect, m_highlightRect, GraphicsUnit.Pixel)

            ' draw hit-test rectangle into bitmap
            Using gBm As Graphics = Graphics.FromImage(m_bmHitRect)
                ' Takes a live copy of the whole captured screen area into m_bmHitRect, which the
                ' crosshair branch later draws as its background.
                gBm.CopyFromScreen(m_rScreen.Left, m_rScreen.Top, 0, 0, m_bmScreen.Size, CopyPixelOperation.SourceCopy)
            End Using
        Else
            ' Drag mode: the screen is dimmed and only the selected rectangle is redrawn from the
            ' snapshot.
            If (m_boolDrawRubberBand) Then
                ' draw transparent screen
                Using fill As New SolidBrush(Color.FromArgb(m_TRANSPARENCY_SCREEN, Color.Black))
                    g.FillRectangle(fill, m_rCapClient)
                End Using

                ' draw rubber band
                g.DrawImage(m_bmScreen, m_rRubberBand, m_rRubberBand, GraphicsUnit.Pixel)

                ' draw size lines
                Using penDownLines As New Pen(Brushes.Orange, 0)
                    ' Two orange lines pass through the press point and two through the current
                    ' point, so the four lines frame the selection and run to the screen edges.
                    ' Pen width 0 draws one-pixel lines.
                    g.DrawLine(penDownLines, m_posDown.X, 0, m_posDown.X, m_rScreen.Height)
                    g.DrawLine(penDownLines, m_rCapClient.Left, m_posDown.Y, m_rCapClient.Width, m_posDown.Y)

                    g.DrawLine(penDownLines, m_posNow.X, 0, m_posNow.X, m_rScreen.Height)
                    g.DrawLine(penDownLines, m_rCapClient.Left, m_posNow.Y, m_rCapClient.Width, m_posNow.Y)
                End Using

                ' draw rect size
                Dim w As Integer = m_rRubberBand.Width
                Dim h As Integer = m_rRubberBand.Height
                Using fillText As New SolidBrush(Color.White)
                    Using sf As New StringFormat()
                        sf.Alignment = StringAlignment.Center
                        ' The "WxH" label is centered under the selection, its top at the
                        ' selection's bottom edge. Example: a selection at (100,50) sized 200x80
                        ' puts "200x80" centered at (200,130).
                        g.DrawString(w.ToString() & "x" & h.ToString(), Me.Font, fillText, New Point(m_rRubberBand.Left + (m_rRubberBand.Width \ 2), m_rRubberBand.Top + m_rRubberBand.Height), sf)
                    End Using
                End Using
            Else
                ' draw screen hit-test bitmap
                If (m_boolDrawCrossHair) Then
                    ' Hover background: the last m_bmHitRect copy, drawn over the snapshot.
                    g.DrawImage(m_bmHitRect, New Point(0, 0))

                    ' draw size lines
                    Using penDownLines As New Pen(Brushes.Orange, 0)
                        ' The cursor is read live rather than from an event, so the crosshair also
                        ' follows cursor moves made by the arrow keys.
                        Dim posNow As Point = PointToClient(MousePosition)

                        g.DrawLine(penDownLines, posNow.X, 0, posNow.X, m_rScreen.Height)
                        g.DrawLine(penDownLines, m_rCapClient.Left, posNow.Y, m_rCapClient.Width, posNow.Y)
                    End Using

                    ' draw hit-test rectangle
                    If (m_boolHasHitRect) Then
                        ' The frame follows the loose rectangle, which lies m_highlightRectWidth
                        ' outside the window's own bounds on each side.
                        Using penHitRect As New Pen(Brushes.DarkOrange, m_highlightRectWidth)
                            g.DrawRectangle(penHitRect, m_highlightRect)
                        End Using
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only the left button starts a selection. The press point is stored in client coordinates,
    ''' and drag mode begins at once, even before the mouse moves.
    ''' </summary>
    Private Sub frmWinCap_MouseDown(sender As Object, e As MouseEventArgs) Handles Me.MouseDown
        If (e.Button = MouseButtons.Left) Then
            m_posDown = PointToClient(MousePosition)
            m_boolDrawRubberBand = True
        End If
    End Sub

    ''' <summary>
    ''' With no button pressed it hit-tests and repaints for hovering; with the left button held it
    ''' rebuilds the selection rectangle.
    ''' </summary>
    Private Sub frmWinCap_MouseMove(sender As Object, e As MouseEventArgs) Handles Me.MouseMove
        If (e.Button = MouseButtons.None) Then
            m_boolDrawCrossHair = True
            ' The hit test runs only when child windows were requested in LoadAndShow; otherwise
            ' m_boolHasHitRect stays False and a click without a drag captures nothing.
            If (m_boolIncludeChildWindows) Then
                ' check for rect hit test
                Dim posScreen As Point = PointToScreen(e.Location)

                ' Reset on every move, so leaving all windows clears the highlight.
                m_boolHasHitRect = False
                Dim newHightlightRect As Rectangle
                ' The first top-level window in dictionary order whose rectangle contains the
                ' cursor wins. Within it, the first child containing the cursor replaces the
                ' parent rectangle; if none does, the parent's rectangle is used.
                For Each hit As basWinAPIStuff.WindowData In m_hitRects.Values
                    If (hit.Parent.Rect.Contains(posScreen)) Then
                        newHightlightRect = hit.Parent.Rect

                        m_boolHasHitRect = True

                        ' search for better match in child windows
                        For Each hitChild As basWinAPIStuff.WindowDataItem In hit.Children.Values
                            If (hitChild.Rect.Contains(posScreen)) Then
                                newHightlightRect = hitChild.Rect
                                Exit For
                            End If
                        Next

                        Exit For
                    End If
                Next

                ' check for change of hightlight rect
                If (Not newHightlightRect.Equals(m_highlightRect)) Then
                    ' If nothing is hit, newHightlightRect stays an empty Rectangle, so moving off
                    ' all windows also counts as a change.
                    m_highlightRect = newHightlightRect

                    ' force redraw
                    m_boolUpdateHitRectDrawing = True
                    ' Invalidate followed by DoEvents lets the paint run while the flag is still
                    ' True, so the one-shot branch of OnPaint renders the new highlight. The flag
                    ' is then cleared for all later paints.
                    Me.Invalidate()
                    Application.DoEvents()
                    m_boolUpdateHitRectDrawing = False
                End If
            End If

            ' trigger redraw
            Me.Invalidate()
        ElseIf (e.Button = MouseButtons.Left) Then
            ' The cursor is read live, in client coordinates like e.Location.
            m_posNow = PointToClient(MousePosition)

            ' The four cases take the top-left corner from the smaller point on each axis; the
            ' size is always the absolute difference. Example: down at (300,200) and now at
            ' (100,250) takes the second case, giving corner (100,200) and size 200x50.
            If (m_posNow.X < m_posDown.X AndAlso m_posNow.Y < m_posDown.Y) Then
                m_rRubberBand = New Rectangle(m_posNow, New Size(Math.Abs(m_posDown.X - m_posNow.X), Math.Abs(m_posDown.Y - m_posNow.Y)))
            Else
                If (m_posNow.X < m_posDown.X) Then
                    m_rRubberBand = New Rectangle(New Point(m_posNow.X, m_posDown.Y), New Size(Math.Abs(m_posDown.X - m_posNow.X), Math.Abs(m_posDown.Y - m_posNow.Y)))
                Else
                    If (m_posNow.Y < m_posDown.Y) Then
                        m_rRubberBand = New Rectangle(New Point(m_posDown.X, m_posNow.Y), New Size(Math.Abs(m_posDown.X - m_posNow.X), Math.Abs(m_posDown.Y - m_posNow.Y)))
                    Else
                        m_rRubberBand = New Rectangle(m_posDown, New Size(Math.Abs(m_posDown.X - m_posNow.X), Math.Abs(m_posDown.Y - m_posNow.Y)))
                    End If
                End If
            End If

            ' trigger redraw
            Me.Invalidate()
        End If
    End Sub

    Private Sub frmWinCap_MouseUp(sender As Object, e As MouseEventArgs) Handles Me.MouseUp
        If (e.Button = MouseButtons.Left) Then
            m_boolDrawRubberBand = False

            ' Both sides must be strictly greater than m_DRAG_LIMIT; otherwise the release is
            ' handled as a click on the highlighted window.
            If (m_rRubberBand.Width > m_DRAG_LIMIT AndAlso m_rRubberBand.Height > m_DRAG_LIMIT) Then
                ' As for a click below, the repaint shows only the plain snapshot.
                m_boolDrawCrossHair = False

                ' redraw screen
                Me.Refresh()

                ' create rect bitmap
                Dim bm As New Bitmap(m_rRubberBand.Width, m_rRubberBand.Height, Imaging.PixelFormat.Format32bppArgb)
                Dim gBm As Graphics = Graphics.FromImage(bm)
                ' Pixels are read from the live screen, not from m_bmScreen. The client-based
                ' selection is shifted by m_rScreen's origin into screen coordinates.
                gBm.CopyFromScreen(m_rScreen.Left + m_rRubberBand.Left, m_rScreen.Top + m_rRubberBand.Top, 0, 0, bm.Size, CopyPixelOperation.SourceCopy)

                ' draw a nice border around the image (not required, but nice)
                Dim r As New Rectangle(0, 0, m_rRubberBand.Width - 1, m_rRubberBand.Height - 1)
                ' Subtracting one from width and height keeps the one-pixel frame inside the
                ' bitmap, on its last row and column.
                gBm.DrawRectangle(Pens.LightGray, r)

                ' activate clipboard content
                Clipboard.Clear()
                Clipboard.SetImage(New Bitmap(bm)) ' a copy: Mono's clipboard keeps the object, and bm is disposed below

                ' clean up
                gBm.Dispose()
                bm.Dispose()

                ' provide feedback for successful screen capture
                Beep()
            Else
                If (m_boolHasHitRect) Then
                    ' Cleared before the synchronous Refresh, so that paint shows only the plain
                    ' snapshot when the window's pixels are read from the screen.
                    m_boolDrawCrossHair = False

                    ' redraw screen
                    Me.Refresh()

                    ' create rect bitmap
                    Dim rTight As Rectangle = basWinAPIStuff.MakeTightRect(m_highlightRect, m_highlightRectWidth)
                    ' rTight undoes the widening. Example with width 2: a window whose RECT runs
                    ' from Left 100 to Right 500 is stored loose as X 98, Width 403, and tight
                    ' gives X 100, Width 400 again.
                    Dim bm As New Bitmap(rTight.Width, rTight.Height, Imaging.PixelFormat.Format32bppArgb)
                    Dim gBm As Graphics = Graphics.FromImage(bm)
                    ' The window rectangles are already in screen coordinates.
                    gBm.CopyFromScreen(rTight.Left, rTight.Top, 0, 0, bm.Size, CopyPixelOperation.SourceCopy)

                    ' draw a nice border around the image (not required, but nice)
                    Dim r As New Rectangle(0, 0, rTight.Width - 1, rTight.Height - 1)
                    gBm.DrawRectangle(Pens.LightGray, r)

                    ' activate clipboard content
                    Clipboard.Clear()
                    Clipboard.SetImage(bm)

                    ' clean up
                    gBm.Dispose()
                    bm.Dispose()

                    ' provide feedback for successful screen capture
                    Beep()
                End If
            End If

            ' close form
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys move the press point, the current point, the selection and the cursor together by
    ''' one pixel, so the selection shifts without changing size. Escape closes without capturing.
    ''' </summary>
    Private Sub frmWinCap_KeyDown(sender As Object, e As KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Left
                m_posDown.X -= 1
                m_posNow.X -= 1
                Cursor.Position = New Point(Cursor.Position.X - 1, Cursor.Position.Y)

                ' The rubber band is shifted directly because it is only rebuilt on mouse moves
                ' with the left button held.
                m_rRubberBand.X -= 1

                Me.Invalidate()

                Exit Select
            Case Keys.Right
                m_posDown.X += 1
                m_posNow.X += 1
                Cursor.Position = New Point(Cursor.Position.X + 1, Cursor.Position.Y)

                m_rRubberBand.X += 1

                Me.Invalidate()

                Exit Select
            Case Keys.Down
                m_posDown.Y += 1
                m_posNow.Y += 1
                Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y + 1)

                m_rRubberBand.Y += 1

                Me.Invalidate()

                Exit Select
            Case Keys.Up
                m_posDown.Y -= 1
                m_posNow.Y -= 1
                Cursor.Position = New Point(Cursor.Position.X, Cursor.Position.Y - 1)

                m_rRubberBand.Y -= 1

                Me.Invalidate()

                Exit Select
            Case Keys.Escape
                Me.Close()

                Exit Select
        End Select
    End Sub

    ''' <summary>
    ''' The screen bitmaps are released however the form closes: by a capture, by a release with
    ''' nothing to capture, or by Escape.
    ''' </summary>
    Protected Overrides Sub OnClosing(e As CancelEventArgs)
        MyBase.OnClosing(e)

        If (m_bmScreen IsNot Nothing) Then
            m_bmScreen.Dispose()
        End If

        If (m_bmHitRect IsNot Nothing) Then
            m_bmHitRect.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Empty handler; all setup happens in LoadAndShow before Show.
    ''' </summary>
    Private Sub frmWinCap_Load(sender As Object, e As EventArgs) Handles MyBase.Load

    End Sub
End Class
