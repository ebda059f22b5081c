Imports System.IO
Imports System.Reflection
Imports Globals.GlobalMain

''' <summary>
''' File menu (.weld file, recent list) and the screen capture, through the code frmMain's handlers call.
''' </summary>
Public Class FileTests

    <Fact>
    Public Sub SaveThenNewThenOpenRestoresWeldsLoadsSectionAndModule()
        LoadAsFrmMain()
        Main.respProgram = 504
        weldC1.l = 250 : weldD1.type = sWtype.VHV : weldD2.respInactive = False : weldDF.Sig = 80
        weldJ2.aFW = 6 : WeldJoint.Vz = 33 : ProfWeld = ProfListSteel(2)
        SetupWeld.weldA_Gap = 1 : MatSteel.MatData = MatSteelData("S460")
        Dim saved() As Object = {weldC1, weldC2, weldD1, weldD2, weldDF, weldJ1, weldJ2, WeldJoint, SetupWeld, MatSteel}
        Dim path As String = IO.Path.Combine(IO.Path.GetTempPath(), "FileTests.weld")
        GlobalFile.Savefile(path)

        LoadAsFrmMain()
        Main.respProgram = 502
        GlobalFile.Openfile(path)
        Assert.Equal(504, Main.respProgram)
        Assert.Equal(saved, New Object() {weldC1, weldC2, weldD1, weldD2, weldDF, weldJ1, weldJ2, WeldJoint, SetupWeld, MatSteel})
        Assert.Equal(ProfListSteel(2).Name, ProfWeld.Name)
        Assert.Equal(ProfListSteel(2).h, ProfWeld.h)

        ' A recent entry whose file was deleted: the handlers report error 53.
        File.Delete(path)
        Dim errNo As Integer
        Try
            GlobalFile.Openfile(path)
        Catch ex As Exception
            errNo = Err.Number
        End Try
        Assert.Equal(53, errNo)
    End Sub

    Private Shared Sub Recent(name As String, file As String)
        GetType(aMain.frmMain).Assembly.GetType("aMain.RecentFile").GetMethod(name).Invoke(Nothing, {file})
    End Sub

    ''' <summary>
    ''' The stored list as GetRecentFiles reads it into fileArr (GetRecentFiles itself also sets
    ''' frmMain's menu, which would construct frmMain).
    ''' </summary>
    Private Shared Function Stored() As String()
        ReDim fileArr(4)
        For i As Integer = 1 To 4
            fileArr(i) = GetSetting("Weld", "RecentFiles", "RecentFile" & i, "")
        Next
        Return fileArr.Skip(1).ToArray()
    End Function

    <Fact>
    Public Sub RecentListKeepsNewestFirstWithoutDuplicatesAndDropsTheFifth()
        Dim old() As String = Stored()
        Try
            For i As Integer = 1 To 4
                SaveSetting("Weld", "RecentFiles", "RecentFile" & i, "")
            Next
            For Each f As String In {"a", "b", "c", "d", "e"}
                Recent("WriteSaveFiles", f)
            Next
            Assert.Equal({"e", "d", "c", "b"}, Stored())
            Recent("WriteOpenfiles", "c")
            Assert.Equal({"c", "e", "d", "b"}, Stored())
            Recent("WriteOpenfiles", "f")
            Assert.Equal({"f", "c", "e", "d"}, Stored())
        Finally
            For i As Integer = 1 To 4
                SaveSetting("Weld", "RecentFiles", "RecentFile" & i, old(i - 1))
            Next
        End Try
    End Sub

    ''' <summary>
    ''' Lets the X server map and paint the windows shown so far.
    ''' </summary>
    Private Shared Sub Settle()
        For i As Integer = 1 To 10
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Next
    End Sub

    Private Class Cap
        Inherits Helpers.frmWinCap
        Public Sub Drag(a As Point, b As Point)
            Cursor.Position = PointToScreen(a)
            OnMouseDown(New MouseEventArgs(MouseButtons.Left, 1, a.X, a.Y, 0))
            Cursor.Position = PointToScreen(b)
            OnMouseMove(New MouseEventArgs(MouseButtons.Left, 0, b.X, b.Y, 0))
            OnMouseUp(New MouseEventArgs(MouseButtons.Left, 1, b.X, b.Y, 0))
        End Sub
    End Class

    ''' <summary>
    ''' Mono's X11 clipboard gives no image back (Clipboard.GetImage is Nothing), so under Mono the
    ''' image it holds is read from its store.
    ''' </summary>
    Private Shared Function ClipboardImage() As Bitmap
        Dim store = GetType(Form).Assembly.GetType("System.Windows.Forms.XplatUIX11").GetField("Clipboard", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing)
        Return If(Clipboard.GetImage(), store.GetType().GetField("image_source", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(store))
    End Function

    <Fact>
    Public Sub CaptureCopiesTheDraggedRectangleToTheClipboard()
        Dim host As New Form With {.BackColor = Color.Red, .StartPosition = FormStartPosition.Manual,
                                   .Bounds = New Rectangle(100, 100, 400, 300), .TopMost = True}
        host.Show()
        host.BringToFront()
        Settle()
        Dim cap As New Cap
        cap.LoadAndShow(host, False)
        ' Xvfb has no window manager to maximize the overlay over the screen.
        cap.Bounds = Screen.PrimaryScreen.Bounds
        Settle()
        Dim a As New Point(200, 200)
        cap.Drag(a, a + New Size(120, 60))
        Dim img As Bitmap = ClipboardImage()
        host.Close()
        Assert.Equal(New Size(120, 60), img.Size)
        Assert.Equal(Color.Red.ToArgb(), img.GetPixel(60, 30).ToArgb())
    End Sub

End Class
