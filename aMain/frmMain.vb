Imports System.Drawing.Printing
Imports System.IO
Imports System.Drawing
Imports System.Threading
Imports System.Security.Permissions
Imports Globals
Imports Globals.GlobalMain.Main
Imports Helpers



''' <summary>
''' Main window of the weld program. The constructor loads material, weld-setup, fatigue and section
''' data in a fixed order, checks the licence, builds a navigation tree and opens the starting
''' module. Selecting a tree node does one of two things. It either opens a modal editor for
''' settings, material or section, backing up shared global state first and restoring it on Cancel,
''' or it docks child forms for one of four weld modules into the split panels. The active module is
''' kept in the shared respProgram code (501 capacity, 502 detail, 503 fatigue, 504 joint), which
''' UpdateGui and the tree handler use to reselect the right node after a file opens or an editor
''' closes. File handlers keep FileName, FilePath, FileNamePath and the title in step, and printing
''' runs PrintDocument1 through cPrintWeld.
''' </summary>
Public Class frmMain
    ''' <summary>
    ''' Set True at the start of the constructor and cleared only as its last step, so the guarded
    ''' paint and mouse handlers return early while controls and shared data are still being built;
    ''' both print commands set it True again, and only the constructor ever sets it back to False.
    ''' </summary>
    Private Initializing As Boolean = True
    Const WM_SETREDRAW = 11
    Dim MAX_PAGE_COUNT As Integer = 3
    Dim grA As System.Drawing.Graphics
    Dim pageNumber As Integer
    ''' <summary>
    ''' Pan state: the left-button press point, the total offset applied so far (PanDistX/Y) and the
    ''' offset of the drag in progress (DeltaX/Y), which is folded into the totals on release.
    ''' </summary>
    Dim PanStartPoint As New Point
    Dim PanDistX As Single = 0
    Dim PanDistY As Single = 0
    Dim DeltaX As Single
    Dim DeltaY As Single
    Dim ScaleL As Single = 1
    Dim ScaleDelta As Single = 0.0005

    Declare Function SetProcessDPIAware Lib "user32.dll" () As Boolean
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageW" (ByVal hWnd As Long, ByVal wMsg As Long, ByVal wParam As Long, ByVal lParam As Long) As Long

    ''' <summary>
    ''' Order matters in this constructor: later steps use what earlier ones load, e.g. the heading
    ''' needs SetupWeld read, ProfWeld needs ProfListSteel filled, and UpdateGui can only select a
    ''' node after SetupGUI has built the tree.
    ''' </summary>
    Public Sub New()
        Initializing = True
        ' Shared flag that the pan MouseMove handler checks; drags are ignored while it is True.
        InitializeDrawing = True

        InitializeComponent()

        respCalc = False

        ' The window is fixed at 800 high with a 16:9 width and centred on the primary screen;
        ' e.g. 1.7777… × 800 gives 1422, and on a 1920×1080 screen Left = (1920 − 1422) / 2 = 249
        ' and Top = (1080 − 800) / 2 = 140.
        Dim screenWidth As Integer = Screen.PrimaryScreen.Bounds.Width
        Dim screenHeight As Integer = Screen.PrimaryScreen.Bounds.Height

        Me.Height = 800
        Me.Width = CInt(1.7777777777777777 * Me.Height)
        Me.Left = CInt((screenWidth - Me.Width) / 2)
        Me.Top = CInt((screenHeight - Me.Height) / 2)

        ' The left pane gets 30% of the width (427 for a 1422 window), the right pane is split
        ' half and half, and the tree gets 28% of the height above the module input panel; the 0.3
        ' factor is applied again whenever a weld module is chosen.
        SplitContainerLR.SplitterDistance = CInt(0.3 * Me.Width)
        SplitContainerUD.SplitterDistance = CInt(0.5 * SplitContainerLR.Height)
        SplitContainer1.SplitterDistance = CInt(0.28 * SplitContainerLR.Height)

        ' The input and picture panels are emptied here and afterwards hold only the child forms
        ' that treeMain_AfterSelect docks into them; SplitContainerUD.Panel2 keeps the designer
        ' TabTables until a module replaces it.
        SplitContainer1.Panel2.Controls.Clear()
        SplitContainerUD.Panel1.Controls.Clear()

        ' The program starts in the Weld-Detail module: UpdateGui at the end of the constructor
        ' selects the node that matches this code.
        respProgram = enumProgramNumbers.Weld50_2
        Demo = True
        Demo = False

        StartProgram()

        Icon = My.Resources.Weld

        ' The readlicense result goes into the shared LicCheck; when it is False the licence
        ' dialog is shown modally and LicCheck is tested again afterwards, so the dialog is
        ' expected to update the same flag. Close is only requested here; the rest of the
        ' constructor still runs.
        LicCheck = Helpers.License.readlicense()
        If Not LicCheck Then
            My.Forms.frmLicense.ShowDialog()
            If Not LicCheck Then Me.Close()
        End If

        ' Steel material: the raw data is read first, then the working MatSteel is started and
        ' read; in Demo mode MatSteel.MatData is replaced by the first entry of MatSteelData.
        ReadMaterialSteelData()
        StartMaterialSteel()
        ReadMaterialSteel()
        If Demo Then
            MatSteel.MatData = MatSteelData.Values(0)
        Else
        End If

        ' Weld setup and fatigue data are read before StartSetupWeld and ReadSetupWeld, which
        ' follow in this order, as with the material steps above.
        ReadSetupWeldData()
        ReadWeldDataFatigue()
        StartSetupWeld()
        ReadSetupWeld()

        ' With ProgName P, CountryName C and FileName f.weld the title reads "P +C:  f.weld"; the
        ' same format is rebuilt after every open, save-as and settings change.
        ProgHeading = ProgName + " +" + SetupWeld.CountryName + ":  " + FileName
        Me.Text = ProgHeading

        ReadProfilesSteel()
        StartProfiles()
        StartProfSteel()
        StartProfListSteel()
        ReadProfListSteel()
        ' ProfListSteel must hold at least one entry and ProfData101 at least six, or these
        ' indexes fail; Prof starts as the sixth entry of ProfData101.
        ProfWeld = ProfListSteel(0)
        Prof100 = ProfData101.Values(5)
        Prof = Prof100

        StartWeld()

        ' SetupGUI rebuilds the tree that UpdateGui then searches, so these two calls must stay in
        ' this order.
        SetupGUI()
        UpdateGui(respProgram)

        ' Only from here on do the Initializing-guarded handlers act.
        Initializing = False
    End Sub

    Private Sub frmMain_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' GetRecentFiles runs here and again after each open and save-as, each time after the call
        ' that records the file.
        GetRecentFiles()

    End Sub

    Private Sub drawdnvP1()
        If Initializing Then

            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Reselects the tree node for a module code (501 capacity, 502 detail, 503 fatigue, 504
    ''' joint); any other code leaves nothing selected.
    ''' </summary>
    Sub UpdateGui(prog As Integer)

        treeMain.CollapseAll()
        ' Clearing the selection first turns the next assignment into a real change, so
        ' AfterSelect fires and rebuilds the module panels even when the same node was selected
        ' before.
        treeMain.SelectedNode = Nothing

        Select Case prog
            Case enumProgramNumbers.Weld50_1
                treeMain.SelectedNode = SearchTheTreeView(treeMain, "Weld-Capacity")

            Case enumProgramNumbers.Weld50_2
                treeMain.SelectedNode = SearchTheTreeView(treeMain, "Weld-Detail")
            Case enumProgramNumbers.Weld50_3
                treeMain.SelectedNode = SearchTheTreeView(treeMain, "Weld-Fatigue")
            Case enumProgramNumbers.Weld50_4
                treeMain.SelectedNode = SearchTheTreeView(treeMain, "Weld-Joint")

        End Select

        ' Focus moves to the tree so keyboard navigation and Enter in treeMain_KeyDown act on it
        ' at once.
        Me.ActiveControl = treeMain
    End Sub

    ''' <summary>
    ''' Builds the navigation tree from scratch, replacing the designer's placeholder node and image
    ''' list.
    ''' </summary>
    Private Sub SetupGUI()
        Dim grg As Graphics = Me.CreateGraphics

        Me.TabTables.TabPages(0).Text = "Moment"
        Me.TabTables.TabPages(1).Text = "Overlap and deflection"


        Dim ImageList1 = New ImageList
        ImageList1.ImageSize = New Size(16, 16)
        ImageList1.ColorDepth = ColorDepth.Depth16Bit
        ' The nodes below use image indexes 0 for settings, 1 for material, 2 for section and 4
        ' for weld.
        ImageList1.Images.Add(My.Resources.settings)
        ImageList1.Images.Add(My.Resources.Material_M)
        ImageList1.Images.Add(My.Resources.Section1_rev01)
        ImageList1.Images.Add(My.Resources.Folder_Diaphragm)
        ImageList1.Images.Add(My.Resources.Weld)

        With Me.treeMain
            .ImageList = ImageList1
            ' Each node's key equals its text. Nodes("Weld") and SearchTheTreeView find nodes by
            ' key, and treeMain_AfterSelect dispatches on text. "Weld" must stay the fourth root
            ' node with its children in this order, because the editor cases reach them as
            ' Nodes(3).Nodes(0…3).
            .Nodes.Clear()
            .Nodes.Add("Weld Setting", "Weld Setting", 0, 0)
            .Nodes.Add("Material Steel", "Material Steel", 1, 1)
            .Nodes.Add("Section Steel", "Section Steel", 2, 2)
            .Nodes.Add("Weld", "Weld", 4, 4)
            .Nodes("Weld").Nodes.Add("Weld-Capacity", "Weld-Capacity", 4, 4)
            .Nodes("Weld").Nodes.Add("Weld-Detail", "Weld-Detail", 4, 4)
            .Nodes("Weld").Nodes.Add("Weld-Fatigue", "Weld-Fatigue", 4, 4)
            .Nodes("Weld").Nodes.Add("Weld-Joint", "Weld-Joint", 4, 4)


        End With

        ' The tree is measured while fully expanded and then collapsed again.
        treeMain.ExpandAll()
        Dim TreewidthExpand As Integer = GetTreeViewMaxExpandedWidth(Me.treeMain) * 1.2F


        treeMain.CollapseAll()
        grg.Dispose()

    End Sub

    ''' <summary>
    ''' The dialog is preset with the current file name and folder; FilterIndex 2 picks the second
    ''' entry of the fileextension2 filter string.
    ''' </summary>
    Private Sub SaveAsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveAsToolStripMenuItem.Click

        Me.SaveFileDialog1.Title = "Save as file"
        Me.SaveFileDialog1.CheckPathExists = True
        Me.SaveFileDialog1.DefaultExt = fileextension1
        Me.SaveFileDialog1.Filter = fileextension2
        Me.SaveFileDialog1.FilterIndex = 2
        Me.SaveFileDialog1.RestoreDirectory = True
        Me.SaveFileDialog1.FileName = FileName
        Me.SaveFileDialog1.InitialDirectory = FilePath

        ' All of the following happens only on OK: save to the chosen full path, record it with
        ' WriteSaveFiles, refresh the recent list, and update the title.
        If Me.SaveFileDialog1.ShowDialog = Windows.Forms.DialogResult.OK Then
            FileNamePath = Me.SaveFileDialog1.FileName
            GlobalFile.Savefile(FileNamePath)

            WriteSaveFiles(FileNamePath)
            GetRecentFiles()

            ' FilePath and FileName are derived from FileNamePath here. This keeps all three
            ' consistent for the next Save, which uses FileNamePath, and the next Save As, which
            ' presets FileName and FilePath.
            FilePath = System.IO.Path.GetDirectoryName(FileNamePath)
            FileName = System.IO.Path.GetFileName(FileNamePath)

            ProgHeading = ProgName + " +" + SetupWeld.CountryName + ":  " + FileName
            Me.Text = ProgHeading

        End If

    End Sub

    ''' <summary>
    ''' FileName briefly holds the full path chosen in the dialog; it is passed whole to Openfile
    ''' and WriteOpenfiles and only then cut down to the bare name, with the full path kept in
    ''' FileNamePath.
    ''' </summary>
    Private Sub OpenToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles OpenToolStripMenuItem.Click
        Me.OpenFileDialog1.Title = "Open Files"
        Me.OpenFileDialog1.CheckPathExists = True
        Me.OpenFileDialog1.DefaultExt = ("weld")
        Me.OpenFileDialog1.Filter = fileextension2
        Me.OpenFileDialog1.FilterIndex = 2
        Me.OpenFileDialog1.RestoreDirectory = True
        Me.OpenFileDialog1.InitialDirectory = (System.Environment.GetFolderPath(Environment.SpecialFolder.MyComputer))
        Me.OpenFileDialog1.FileName = FileName

        If Me.OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            FileName = Me.OpenFileDialog1.FileName

            GlobalFile.Openfile(FileName)
            WriteOpenfiles(FileName)
            GetRecentFiles()
            FileNamePath = FileName
            FilePath = System.IO.Path.GetDirectoryName(FileNamePath)
            FileName = System.IO.Path.GetFileName(FileNamePath)

            ' This title is replaced a few lines below by the format with the country name, so
            ' only the later one is shown.
            ProgHeading = ProgName + ": " + FileName
            Me.Text = ProgHeading
        End If

        ' This runs whether or not the dialog was confirmed, so every Open attempt reselects the
        ' current module node and rebuilds its panels, and the title uses the country of whatever
        ' setup is loaded.
        UpdateGui(respProgram)

        ProgHeading = ProgName + " +" + SetupWeld.CountryName + ":  " + FileName
        Me.Text = ProgHeading


    End Sub

    Private Sub SaveFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles SaveFileDialog1.FileOk

    End Sub

    Private Sub SaveToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles SaveToolStripMenuItem.Click
        ' FileNamePath is set only by Save As, Open and the recent-file entries; while it is empty
        ' there is no target, and the user is sent to Save As.
        If FileNamePath <> "" Then

            GlobalFile.Savefile(FileNamePath)
        Else
            MsgBox(" Use Save as for new file ")
        End If

    End Sub


    Private Sub SplitContainerLR_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainerLR.SplitterMoved

    End Sub

    Private Sub SheetingToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub SplitContainerUD_Panel1_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainerUD.Panel1.Paint

    End Sub


    Private Sub ToolStripMenuItem4_Click(sender As Object, e As EventArgs) Handles ToolStripMenuItem4.Click
        Dim winCap As New frmWinCap

        winCap.LoadAndShow(Me, False)

    End Sub

    Private Sub treeMain_Click(sender As Object, e As EventArgs) Handles treeMain.Click

    End Sub

    ''' <summary>
    ''' Recent-file entry: the menu text is taken to carry a three-character prefix before the full
    ''' path, which Substring(3) strips. Text shorter than three characters raises an error that is
    ''' handled at ErrH.
    ''' </summary>
    Private Sub mnuRec2_Click(sender As Object, e As EventArgs) Handles mnuRec2.Click


        ' With On Error GoTo, any failure in Substring, Openfile or the heading jumps to ErrH; a
        ' successful run also falls into ErrH with Err.Number 0, which matches no branch.
        On Error GoTo ErrH

        FileNamePath = Me.mnuRec2.Text.Substring(3)

        GlobalFile.Openfile(FileNamePath)
        FilePath = System.IO.Path.GetDirectoryName(FileNamePath)
        FileName = System.IO.Path.GetFileName(FileNamePath)

        UpdateGui(respProgram)

        ' FilePath and FileName follow the opened file, as after Open, for the title and Save As.
        ProgHeading = ProgName + " +" + SetupWeld.CountryName + ":  " + FileName

        Me.Text = ProgHeading

ErrH:
        ' Error 53 shows a message; 32755, 62 and every other number end the handler without one.
        If Err.Number = 32755 Then 'clicked cancel

        ElseIf Err.Number = 53 Then
            MsgBox("can't find file - ")
        ElseIf Err.Number = 62 Then  'catch the error
        End If

    End Sub


    Private Sub mnuRec1_Click(sender As Object, e As EventArgs) Handles mnuRec1.Click


        On Error GoTo ErrH

        ' Same flow as mnuRec2_Click, for the first recent entry.
        FileNamePath = Me.mnuRec1.Text.Substring(3)

        GlobalFile.Openfile(FileNamePath)
        FilePath = System.IO.Path.GetDirectoryName(FileNamePath)
        FileName = System.IO.Path.GetFileName(FileNamePath)

        UpdateGui(respProgram)

        ProgHeading = ProgName + " +" + SetupWeld.CountryName + ":  " + FileName

        Me.Text = ProgHeading

ErrH:
        If Err.Number = 32755 Then 'clicked cancel

        ElseIf Err.Number = 53 Then
            MsgBox("can't find file - ")
        ElseIf Err.Number = 62 Then  'catch the error
        End If

    End Sub

    Private Sub OpenFileDialog1_FileOk(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles OpenFileDialog1.FileOk

    End Sub
    Private Sub ZProfileToolStripMenuItem_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub GroupBox1_Enter(sender As Object, e As EventArgs)

    End Sub
    Private Sub lvwResult_SelectedIndexChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub frmMain_Leave(sender As Object, e As EventArgs) Handles MyBase.Leave

    End Sub

    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs)


    End Sub


    ''' <summary>
    ''' Each page event builds a fresh cPrintWeld around the event args, whose Graphics and bounds
    ''' belong to this page only, and draws the report into them.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(sender As Object, e As PrintPageEventArgs) Handles PrintDocument1.PrintPage

        ' Mono's printer graphics places text in 1/72 inch but lines in the page unit of 1/100 inch:
        ' there the page is drawn on a bitmap, as the preview draws it, and the bitmap is printed.
        Dim printer As PrintPageEventArgs = e
        Dim page As Bitmap = Nothing
        If Type.GetType("Mono.Runtime") IsNot Nothing AndAlso e.Graphics.DpiX > 96 Then
            page = New Bitmap(e.PageBounds.Width, e.PageBounds.Height)
            e = New PrintPageEventArgs(Graphics.FromImage(page), e.MarginBounds, e.PageBounds, e.PageSettings)
        End If

        Dim cPrintWeldClass As New cPrintWeld(e)

        cPrintWeldClass.PrintWeld()
        If page IsNot Nothing Then printer.Graphics.DrawImage(page, printer.PageBounds)

        ' Always a single page: printing and preview stop after this one call.
        e.HasMorePages = False


    End Sub

    Private Sub TabPage2_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub MnuLoadComb_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub Panel1_Paint_1(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub picTable1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub picTable2_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PicTable3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub ContentsToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles TheoryManualToolStripMenuItem.Click
        Dim path As String


        ' Plain concatenation, so ProgramDatafolder must end with a path separator; Process.Start
        ' opens the file with the program associated with its type.
        path = ProgramDatafolder & TheoryManual

        If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & path & """") Else System.Diagnostics.Process.Start(path) ' Mono's shell execute does not reach xdg-open

    End Sub

    Private Sub AboutToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AboutToolStripMenuItem.Click
        frmAbout.Show()
    End Sub

    Private Sub IndexToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdateInfoToolStripMenuItem.Click
        Dim path As String

        ' Same as the theory manual command, for the UpdateInfo file.
        path = ProgramDatafolder & UpdateInfo

        If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & path & """") Else System.Diagnostics.Process.Start(path) ' Mono's shell execute does not reach xdg-open


    End Sub

    Private Sub PrintToolStripMenuItem2_Click(sender As Object, e As EventArgs) Handles PrintToolStripMenuItem2.Click
        ' Raising the flag makes the Initializing-guarded handlers return early from now on.
        Initializing = True

        'If You really have a PrintDocument object, tell the dialog to know which print document to be set
        With Me.PrintDialog1
            ' The dialog is bound to PrintDocument1, so OK prints with the printer chosen there
            ' and raises PrintDocument1_PrintPage.
            .Document = Me.PrintDocument1
            'Show the dialog
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                .Document.Print()


            End If

        End With
    End Sub

    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExitToolStripMenuItem.Click
        ' Environment.Exit ends the process at once with exit code 0 after Application.Exit has
        ' asked all forms to close.
        Application.Exit()
        Environment.Exit(0)
        End
    End Sub

    Private Sub mnuRec4_Click(sender As Object, e As EventArgs) Handles mnuRec4.Click


        On Error GoTo ErrH

        FileNamePath = Me.mnuRec4.Text.Substring(3)

        GlobalFile.Openfile(FileNamePath)
        FilePath = System.IO.Path.GetDirectoryName(FileNamePath)
        FileName = System.IO.Path.GetFileName(FileNamePath)

        UpdateGui(respProgram)

        ProgHeading = ProgName + " +" + SetupWeld.CountryName + ":  " + FileName

        Me.Text = ProgHeading

ErrH:
        If Err.Number = 32755 Then 'clicked cancel

        ElseIf Err.Number = 53 Then
            MsgBox("can't find file - ")
        ElseIf Err.Number = 62 Then  'catch the error
        End If

    End Sub

    Private Sub mnuRec3_Click(sender As Object, e As EventArgs) Handles mnuRec3.Click

        On Error GoTo ErrH

        FileNamePath = Me.mnuRec3.Text.Substring(3)

        GlobalFile.Openfile(FileNamePath)
        FilePath = System.IO.Path.GetDirectoryName(FileNamePath)
        FileName = System.IO.Path.GetFileName(FileNamePath)

        UpdateGui(respProgram)

        ProgHeading = ProgName + " +" + SetupWeld.CountryName + ":  " + FileName

        Me.Text = ProgHeading

ErrH:
        If Err.Number = 32755 Then 'clicked cancel

        ElseIf Err.Number = 53 Then
            MsgBox("can't find file - ")
        ElseIf Err.Number = 62 Then  'catch the error
        End If

    End Sub

    Private Sub NewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles NewToolStripMenuItem.Click
        StartWeld()
        UpdateGui(respProgram)
    End Sub

    Private Sub MnuLoadComb_RightToLeftChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub MnuLoadComb_OwnerChanged(sender As Object, e As EventArgs)


    End Sub

    Private Sub SplitContainerUD_Panel2_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainerUD.Panel2.Paint

    End Sub

    Private Sub pb1_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub Pic1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub pic1_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Panel3_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub Pic1_Click_2(sender As Object, e As EventArgs)

    End Sub

    Private Sub HelpMenuItem_Click(sender As Object, e As EventArgs) Handles HelpMenuItem.Click

    End Sub

    Private Sub Pictable1_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub TabTables_Click(sender As Object, e As EventArgs) Handles TabTables.Click


    End Sub

    Private Sub Panel1_Paint_2(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    Private Sub Pictable2_Click_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Panel1_Scroll(sender As Object, e As ScrollEventArgs) Handles Panel1.Scroll

    End Sub

    ''' <summary>
    ''' Marks the drawing for re-initialisation and repaints the whole tab control.
    ''' </summary>
    Private Sub Pictable1_MouseWheel(sender As Object, e As MouseEventArgs)

        InitializeDrawing = True
        TabTables.Refresh()
    End Sub

    Private Sub Panel2_Paint(sender As Object, e As PaintEventArgs) Handles Panel2.Paint

    End Sub
    Private Sub Pictable1_Paint(sender As Object, e As PaintEventArgs)


    End Sub
    Private Sub frmMain_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs) Handles MyBase.PreviewKeyDown

    End Sub

    Private Sub RadioButton1_CheckedChanged(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Runs from the custom button placed in the preview toolbar. The new thread lets this click
    ''' return at once, and ShowPrintDialog moves back to the UI thread before touching any control.
    ''' </summary>
    Private Sub printPreview_Click(sender As Object, e As EventArgs)
        Dim thread1 As New Thread(AddressOf ShowPrintDialog)
        thread1.Start()
    End Sub

    Private Sub txt1_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt101_Validated(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt2_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub txt102_Validated(sender As Object, e As EventArgs)

    End Sub


    Private Sub PictureBox1_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub TabPage3_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub SplitContainer1_Panel1_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer1.Panel1.Paint

    End Sub
    Private Sub MaterialMenuItem_Click(sender As Object, e As EventArgs)

        MatSteelBu = MatSteel

        Dim result As DialogResult
        Dim frm As New Material.frmMaterial()
        result = frm.ShowDialog(Me)

        If result = DialogResult.OK Then
            ResultsOK = False

        ElseIf result = DialogResult.Cancel Then
            MatSteel = MatSteelBu
        End If


    End Sub

    Private Sub txt101_TextChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub grpPartPen_Enter(sender As Object, e As EventArgs)

    End Sub

    Private Sub TabPage3_Click_1(sender As Object, e As EventArgs)
    End Sub


    Private Sub PicTable3_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub SplitContainer1_Panel2_Paint(sender As Object, e As PaintEventArgs) Handles SplitContainer1.Panel2.Paint

    End Sub
    Private Sub frmMain_Paint(sender As Object, e As PaintEventArgs) Handles MyBase.Paint

    End Sub
    Private Sub frmMain_Click(sender As Object, e As EventArgs) Handles MyBase.Click

    End Sub

    Private Sub SplitContainer1_Panel2_Click(sender As Object, e As EventArgs) Handles SplitContainer1.Panel2.Click


    End Sub
    Private Sub frmMain_MouseClick(sender As Object, e As MouseEventArgs) Handles MyBase.MouseClick

    End Sub
    Private Sub Pic1_Paint(sender As Object, e As PaintEventArgs)
        If Initializing Then
            Exit Sub
        End If
    End Sub
    Private Sub Pictable1_StyleChanged(sender As Object, e As EventArgs)

    End Sub


    Private Sub Pictable1_SizeChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub PicTable3_LostFocus(sender As Object, e As EventArgs)

    End Sub

    Private Sub PicTable3_KeyUp(sender As Object, e As KeyEventArgs)

    End Sub

    Private Sub PicSheet1_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub PicSheet1_Paint(sender As Object, e As PaintEventArgs)
        If Initializing Then

            Exit Sub
        End If
        If InitializeDrawing Then

        End If

    End Sub
    Private Sub PicSheet1_SizeChanged(sender As Object, e As EventArgs)

    End Sub
    Private Sub PicSheet1_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)

    End Sub
    Private Sub SandwichToolStripMenuItem_Click(sender As Object, e As EventArgs)

    End Sub
    ''' <summary>
    ''' A left press stores the pan start point; other buttons leave it unchanged.
    ''' </summary>
    Private Sub PicSheet1_MouseDown(sender As Object, e As MouseEventArgs)
        If Initializing Then

            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            PanStartPoint = New Point(e.X, e.Y)

        End If
    End Sub
    Private Sub PicSheet1_MouseMove(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If Initializing Then

            Exit Sub
        End If
        ' Drags are ignored while the shared InitializeDrawing flag is True.
        If InitializeDrawing Then
            Exit Sub
        End If

        If e.Button = Windows.Forms.MouseButtons.Left Then
            ' Delta is measured from the press point, not from the previous move, so it covers the
            ' whole drag: a press at (100, 50) and a move to (130, 40) give DeltaX 30 and DeltaY
            ' −10.
            DeltaX = e.X - PanStartPoint.X
            DeltaY = e.Y - PanStartPoint.Y

        End If
    End Sub
    Private Sub PicSheet1_MouseUp(sender As Object, e As System.Windows.Forms.MouseEventArgs)
        If Initializing Then

            Exit Sub
        End If
        If e.Button = Windows.Forms.MouseButtons.Left Then
            'Apply the pan amount, keeping track of the total amount
            'as PanDist
            PanDistX += DeltaX
            ' On release the drag offset is added to the running total, e.g. PanDist (0, 0)
            ' becomes (30, −10) for the drag above; clearing Delta afterwards keeps a later
            ' release without movement from adding it twice.
            PanDistY += DeltaY

            DeltaX = 0
            DeltaY = 0

        End If
    End Sub

    Private Sub calcCodeCheckComb()

    End Sub
    Private Sub calcCodeCheck()

    End Sub


    Private Sub Pictable1_EnabledChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub frmMain_TabStopChanged(sender As Object, e As EventArgs) Handles MyBase.TabStopChanged

    End Sub

    Private Sub Pictable1_KeyPress(sender As Object, e As KeyPressEventArgs)

    End Sub

    Private Sub frmMain_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged

    End Sub

    Private Sub Pictable2_Paint(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub PicTable2_Click_2(sender As Object, e As EventArgs)

    End Sub


    Private Sub Pictable1_Enter(sender As Object, e As EventArgs)


    End Sub

    Private Sub MenuStrip1_ItemClicked(sender As Object, e As ToolStripItemClickedEventArgs) Handles MenuStrip1.ItemClicked

    End Sub

    Private Sub frmMain_ContextMenuStripChanged(sender As Object, e As EventArgs) Handles MyBase.ContextMenuStripChanged

    End Sub

    Private Sub MnuLoadComb_MouseMove(sender As Object, e As MouseEventArgs)

    End Sub

    Private Sub MnuLoadComb_GotFocus(sender As Object, e As EventArgs)

    End Sub

    Private Sub GroupBox1_Enter_1(sender As Object, e As EventArgs)

    End Sub

    Private Sub Panel3_Paint_1(sender As Object, e As PaintEventArgs)

    End Sub

    Private Sub Setup_Click(sender As Object, e As EventArgs)


    End Sub

    Private Sub SplitContainerUD_SplitterMoved(sender As Object, e As SplitterEventArgs) Handles SplitContainerUD.SplitterMoved

    End Sub

    Private Sub PicTable1_Click_2(sender As Object, e As EventArgs) Handles PicTable1.Click

    End Sub

    Private Sub PicSummary_Click(sender As Object, e As EventArgs)

    End Sub


    Private Sub PrintWeldPreview_Click(sender As Object, e As EventArgs) Handles PrintWeldPreview.Click
        ' Controls(1) of the preview dialog is taken to be its toolbar. Its first item is removed
        ' and a print button wired to printPreview_Click is put in its place, so printing from the
        ' preview goes through the printer dialog. Each opening swaps out the button added the
        ' time before, so the item count stays the same.
        Dim printButton = New ToolStripButton()

        printButton.Image = My.Resources.Print_16x
        printButton.DisplayStyle = ToolStripItemDisplayStyle.Image

        AddHandler printButton.Click, AddressOf printPreview_Click
        If TypeOf Me.PrintPreviewDialog1.Controls(1) Is ToolStrip Then ' under Mono Controls(1) is the preview itself
        DirectCast(Me.PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
        DirectCast(Me.PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, printButton)
        End If

        ' PrintDocument1 renders through PrintDocument1_PrintPage, both for the preview pages and
        ' for real printing.
        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen
        ' Mono's preview prints through a status-dialog controller that it finds (one the printer
        ' dialog set) and leaves its own on the document: it gets a plain one, and the old comes back.
        Dim controller As PrintController = PrintDocument1.PrintController
        If Type.GetType("Mono.Runtime") IsNot Nothing Then PrintDocument1.PrintController = New StandardPrintController
        PrintPreviewDialog1.ShowDialog(Me)
        PrintDocument1.PrintController = controller
    End Sub
    Delegate Sub ShowPrintDialogDelegate()
    ''' <summary>
    ''' Called from the worker thread started by printPreview_Click. Invoke runs this same method
    ''' again on the UI thread and blocks the worker until it returns, so the dialog and the print
    ''' happen on the thread that owns the controls.
    ''' </summary>
    Private Sub ShowPrintDialog()
        If Me.InvokeRequired Then
            Dim d As New ShowPrintDialogDelegate(AddressOf ShowPrintDialog)
            Me.Invoke(d)
        Else
            ' The dialog starts from the document's current printer settings, and on OK they are
            ' copied back before printing, so a choice made here carries over to the next print.
            Me.PrintDialog1.PrinterSettings = Me.PrintDocument1.PrinterSettings
            ' Lets the user enter a page range in the dialog.
            Me.PrintDialog1.AllowSomePages = True

            If PrintDialog1.ShowDialog() = DialogResult.OK Then
                Me.PrintDocument1.PrinterSettings = Me.PrintDialog1.PrinterSettings
                ' Colour is forced on for every print started this way.
                Me.PrintDocument1.DefaultPageSettings.Color = True
                Me.PrintDocument1.Print()
            End If

        End If
    End Sub

    Private Sub picWeldJoint_Click(sender As Object, e As EventArgs)

    End Sub
    Private Sub picWeldJoint_Paint(sender As Object, e As PaintEventArgs)
    End Sub

    Private Sub picWeldJoint_PreviewKeyDown(sender As Object, e As PreviewKeyDownEventArgs)

    End Sub

    Private Sub picWeldJoint_Leave(sender As Object, e As EventArgs)

    End Sub

    Private Sub picWeldJoint_LocationChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub PrintWeld_Click(sender As Object, e As EventArgs) Handles PrintWeld.Click
        ' Same steps as the File menu Print command, including raising Initializing.
        Initializing = True

        'If You really have a PrintDocument object, tell the dialog to know which print document to be set
        With Me.PrintDialog1
            .Document = Me.PrintDocument1
            'Show the dialog
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                .Document.Print()

            End If

        End With
    End Sub


    ''' <summary>
    ''' Same preview setup as PrintWeldPreview_Click; both share PrintPreviewDialog1, so either one
    ''' swaps out the button the other added.
    ''' </summary>
    Private Sub PrintPreviewToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PrintPreviewToolStripMenuItem.Click
        Dim printButton = New ToolStripButton()

        printButton.Image = My.Resources.Print_16x
        printButton.DisplayStyle = ToolStripItemDisplayStyle.Image

        AddHandler printButton.Click, AddressOf printPreview_Click
        If TypeOf Me.PrintPreviewDialog1.Controls(1) Is ToolStrip Then ' under Mono Controls(1) is the preview itself
        DirectCast(Me.PrintPreviewDialog1.Controls(1), ToolStrip).Items.RemoveAt(0)
        DirectCast(Me.PrintPreviewDialog1.Controls(1), ToolStrip).Items.Insert(0, printButton)
        End If

        PrintPreviewDialog1.Document = PrintDocument1
        PrintPreviewDialog1.StartPosition = FormStartPosition.CenterScreen
        Dim controller As PrintController = PrintDocument1.PrintController
        If Type.GetType("Mono.Runtime") IsNot Nothing Then PrintDocument1.PrintController = New StandardPrintController
        PrintPreviewDialog1.ShowDialog(Me)
        PrintDocument1.PrintController = controller
    End Sub

    Private Sub CodeCheckMenuItem_Click(sender As Object, e As EventArgs)

    End Sub

    Private Sub PrintWeldMenuItem_Click(sender As Object, e As EventArgs) Handles PrintWeldMenuItem.Click

    End Sub

    Private Sub FileToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles FileToolStripMenuItem1.Click

    End Sub

    Private Sub frmMain_ImeModeChanged(sender As Object, e As EventArgs) Handles MyBase.ImeModeChanged

    End Sub

    Private Sub frmMain_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        Application.Exit()
        Environment.Exit(0)
    End Sub


    Private Sub frmMain_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing

    End Sub
    Private Sub frmMain_Load_1(sender As Object, e As EventArgs) Handles MyBase.Load


    End Sub
    ''' <summary>
    ''' Dispatches on the node text. The three editor nodes open a modal dialog over shared global
    ''' data; the four Weld- nodes set respProgram and replace the child forms in the three panels.
    ''' </summary>
    Private Sub treeMain_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles treeMain.AfterSelect
        Dim result As DialogResult

        Select Case e.Node.Text

            Case "Weld Setting"


                ' SetupWeld is kept in SetupWeldBU before the dialog, and Cancel assigns it back.
                ' OK marks results stale by clearing ResultsOK and refreshes the title, since the
                ' country may have changed. Any other dialog result keeps the edits without
                ' clearing ResultsOK.
                SetupWeldBU = SetupWeld
                Dim frm As New Setting.frmSetupWeld()
                result = frm.ShowDialog

                If result = DialogResult.OK Then
                    ResultsOK = False

                    ProgHeading = ProgName + " +" + SetupWeld.CountryName + ":  " + FileName
                    Me.Text = ProgHeading

                ElseIf result = DialogResult.Cancel Then
                    SetupWeld = SetupWeldBU
                End If

                ' Selecting the active module's Weld child moves the selection away from this
                ' node, which raises AfterSelect again and rebuilds that module's panels; e.g.
                ' respProgram 503 selects Nodes(3).Nodes(2), Weld-Fatigue.
                Select Case respProgram
                    Case enumProgramNumbers.Weld50_1
                        treeMain.SelectedNode = treeMain.Nodes(3).Nodes(0)

                    Case enumProgramNumbers.Weld50_2
                        treeMain.SelectedNode = treeMain.Nodes(3).Nodes(1)
                    Case enumProgramNumbers.Weld50_3
                        treeMain.SelectedNode = treeMain.Nodes(3).Nodes(2)
                    Case enumProgramNumbers.Weld50_4
                        treeMain.SelectedNode = treeMain.Nodes(3).Nodes(3)

                End Select
            Case "Material Steel"
                ' Same backup, Cancel and reselect pattern as Weld Setting, applied to MatSteel.
                MatSteelBu = MatSteel
                Dim frm As New Material.frmMaterial()
                result = frm.ShowDialog(Me)

                If result = DialogResult.OK Then
                    ResultsOK = False
                ElseIf result = DialogResult.Cancel Then
                    MatSteel = MatSteelBu
                End If

                Select Case respProgram
                    Case enumProgramNumbers.Weld50_1
                        treeMain.SelectedNode = treeMain.Nodes(3).Nodes(0)
                    Case enumProgramNumbers.Weld50_2
                        treeMain.SelectedNode = treeMain.Nodes(3).Nodes(1)
                    Case enumProgramNumbers.Weld50_3
                        treeMain.SelectedNode = treeMain.Nodes(3).Nodes(2)
                    Case enumProgramNumbers.Weld50_4
                        treeMain.SelectedNode = treeMain.Nodes(3).Nodes(3)

                End Select

            Case "Section Steel"


                ' The profile list is backed up by content: Clear and AddRange refill the existing
                ' ProfListSteelbu, and Cancel refills ProfListSteel the same way, so the list
                ' objects themselves stay the same.
                ProfBu = Prof
                ProfListSteelbu.Clear()
                ProfListSteelbu.AddRange(ProfListSteel)

                Dim frmProfile = New Profile.frmProfile()

                result = frmProfile.ShowDialog(Me)


                If result = DialogResult.OK Then
                    ResultsOK = False
                    ' Only the joint module is reselected and rebuilt after a section change; for
                    ' the other modules the selection stays on Section Steel.
                    If respProgram = enumProgramNumbers.Weld50_4 Then
                        treeMain.SelectedNode = SearchTheTreeView(treeMain, "Weld-Joint")
                    End If

                ElseIf result = DialogResult.Cancel Then
                    Prof = ProfBu
                    ProfListSteel.Clear()
                    ProfListSteel.AddRange(ProfListSteelbu)
                End If


            Case "Weld"

            Case "Weld-Capacity"
                ' Each module case follows the same steps: it records its code, resets the left
                ' pane to 30% of the width, and then clears the input, picture and table panels
                ' and docks a new child form into each.
                respProgram = enumProgramNumbers.Weld50_1

                ' 0.3 * Me.Width is a Double narrowed to the Integer SplitterDistance, e.g. 426.6
                ' becomes 427 for a width of 1422.
                SplitContainerLR.SplitterDistance = 0.3 * Me.Width
                Me.SplitContainer1.Panel2.Controls.Clear()

                Dim mySplitContainerPage As New aWeld.frmWeldCapacity
                ' A Form must have TopLevel False before it can be added to another control's
                ' Controls collection; Dock Fill then makes it follow the panel's size.
                mySplitContainerPage.TopLevel = False
                mySplitContainerPage.Dock = DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(mySplitContainerPage)
                mySplitContainerPage.Show()

                Me.SplitContainerUD.Panel1.Controls.Clear()

                Dim SplitContainerUDPage1 As New aWeld.frmWeldCapacityPic
                SplitContainerUDPage1.TopLevel = False
                SplitContainerUDPage1.Dock = DockStyle.Fill
                Me.SplitContainerUD.Panel1.Controls.Add(SplitContainerUDPage1)
                SplitContainerUDPage1.Show()

                Me.SplitContainerUD.Panel2.Controls.Clear()

                ' Capacity and detail both use frmWeldTable in this panel; fatigue and joint have
                ' their own table forms.
                Dim SplitContainerUDPage2 = New aWeld.frmWeldTable
                SplitContainerUDPage2.TopLevel = False
                SplitContainerUDPage2.Dock = DockStyle.Fill
                Me.SplitContainerUD.Panel2.Controls.Add(SplitContainerUDPage2)
                SplitContainerUDPage2.Show()

            Case "Weld-Detail"
                respProgram = enumProgramNumbers.Weld50_2

                SplitContainerLR.SplitterDistance = 0.3 * Me.Width
                Me.SplitContainer1.Panel2.Controls.Clear()

                Dim mySplitContainerPage As New aWeld.frmWeldDetail
                mySplitContainerPage.TopLevel = False
                mySplitContainerPage.Dock = DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(mySplitContainerPage)
                mySplitContainerPage.Show()

                Me.SplitContainerUD.Panel1.Controls.Clear()

                Dim SplitContainerUDPage1 As New aWeld.frmWeldDetailPic
                SplitContainerUDPage1.TopLevel = False
                SplitContainerUDPage1.Dock = DockStyle.Fill
                Me.SplitContainerUD.Panel1.Controls.Add(SplitContainerUDPage1)
                SplitContainerUDPage1.Show()

                Me.SplitContainerUD.Panel2.Controls.Clear()

                Dim SplitContainerUDPage2 = New aWeld.frmWeldTable
                SplitContainerUDPage2.TopLevel = False
                SplitContainerUDPage2.Dock = DockStyle.Fill
                Me.SplitContainerUD.Panel2.Controls.Add(SplitContainerUDPage2)
                SplitContainerUDPage2.Show()
            Case "Weld-Fatigue"
                respProgram = enumProgramNumbers.Weld50_3

                SplitContainerLR.SplitterDistance = 0.3 * Me.Width
                Me.SplitContainer1.Panel2.Controls.Clear()

                Dim mySplitContainerPage As New aWeld.frmWeldFatigue
                mySplitContainerPage.TopLevel = False
                mySplitContainerPage.Dock = DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(mySplitContainerPage)
                mySplitContainerPage.Show()

                Me.SplitContainerUD.Panel1.Controls.Clear()

                Dim SplitContainerUDPage1 As New aWeld.frmWeldFatiguePic
                SplitContainerUDPage1.TopLevel = False
                SplitContainerUDPage1.Dock = DockStyle.Fill
                Me.SplitContainerUD.Panel1.Controls.Add(SplitContainerUDPage1)
                SplitContainerUDPage1.Show()

                Me.SplitContainerUD.Panel2.Controls.Clear()

                Dim SplitContainerUDPage2 = New aWeld.frmWeldFatigueTable
                SplitContainerUDPage2.TopLevel = False
                SplitContainerUDPage2.Dock = DockStyle.Fill
                Me.SplitContainerUD.Panel2.Controls.Add(SplitContainerUDPage2)
                SplitContainerUDPage2.Show()

            Case "Weld-Joint"
                respProgram = enumProgramNumbers.Weld50_4

                SplitContainerLR.SplitterDistance = 0.3 * Me.Width
                Me.SplitContainer1.Panel2.Controls.Clear()

                Dim mySplitContainerPage As New aWeld.frmWeldJoint
                mySplitContainerPage.TopLevel = False
                mySplitContainerPage.Dock = DockStyle.Fill
                Me.SplitContainer1.Panel2.Controls.Add(mySplitContainerPage)
                mySplitContainerPage.Show()

                Me.SplitContainerUD.Panel1.Controls.Clear()

                Dim SplitContainerUDPage1 As New aWeld.frmWeldJointPic
                SplitContainerUDPage1.TopLevel = False
                SplitContainerUDPage1.Dock = DockStyle.Fill
                Me.SplitContainerUD.Panel1.Controls.Add(SplitContainerUDPage1)
                SplitContainerUDPage1.Show()

                Me.SplitContainerUD.Panel2.Controls.Clear()

                Dim SplitContainerUDPage2 = New aWeld.frmWeldJointTable
                SplitContainerUDPage2.Dock = DockStyle.Fill
                SplitContainerUDPage2.TopLevel = False
                Me.SplitContainerUD.Panel2.Controls.Add(SplitContainerUDPage2)
                SplitContainerUDPage2.Show()


        End Select


    End Sub


    Private Sub treeMain_Leave(sender As Object, e As EventArgs) Handles treeMain.Leave

    End Sub
    Private Sub treeMain_Move(sender As Object, e As EventArgs) Handles treeMain.Move


    End Sub
    Private Sub treeMain_MouseHover(sender As Object, e As EventArgs) Handles treeMain.MouseHover


    End Sub
    Private Sub treeMain_CursorChanged(sender As Object, e As EventArgs) Handles treeMain.CursorChanged


    End Sub
    Private Sub treeMain_MouseUp(sender As Object, e As MouseEventArgs) Handles treeMain.MouseUp


    End Sub
    Private Sub treeMain_Enter(sender As Object, e As EventArgs) Handles treeMain.Enter

    End Sub

    Private Sub treeMain_GotFocus(sender As Object, e As EventArgs) Handles treeMain.GotFocus

    End Sub
    Private Sub treeMain_HelpRequested(sender As Object, hlpevent As HelpEventArgs) Handles treeMain.HelpRequested

    End Sub

    Private Sub frmMain_CausesValidationChanged(sender As Object, e As EventArgs) Handles MyBase.CausesValidationChanged

    End Sub

    Private Sub treeMain_NodeMouseClick(sender As Object, e As TreeNodeMouseClickEventArgs) Handles treeMain.NodeMouseClick

    End Sub

    Private Sub treeMain_KeyDown(sender As Object, e As KeyEventArgs) Handles treeMain.KeyDown

        ' Enter is passed to treeMain_NodeMouseClick as a single left click at the selected node's
        ' top-left corner; a node must be selected, since its Bounds are read.
        If e.KeyCode = Keys.Enter Then

            Dim selNode As TreeNode = treeMain.SelectedNode
            Dim treeXOrigin As Integer = selNode.Bounds.X
            Dim treeYOrigin As Integer = selNode.Bounds.Y

            Dim nodeEventArgs As TreeNodeMouseClickEventArgs = New TreeNodeMouseClickEventArgs(selNode, MouseButtons.Left, 1, treeXOrigin, treeYOrigin)

            treeMain_NodeMouseClick(treeMain.SelectedNode, nodeEventArgs)

        End If

    End Sub

    Private Sub frmMain_Activated(sender As Object, e As EventArgs) Handles MyBase.Activated


    End Sub
End Class
