<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Node=0")
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.SplitContainerLR = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.treeMain = New System.Windows.Forms.TreeView()
        Me.SplitContainerUD = New System.Windows.Forms.SplitContainer()
        Me.TabTables = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.PicTable1 = New System.Windows.Forms.PictureBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PicTable2 = New System.Windows.Forms.PictureBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.NewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.OpenToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator = New System.Windows.Forms.ToolStripSeparator()
        Me.SaveToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.SaveAsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintPreviewToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuRec1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRec2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRec3 = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuRec4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintWeldMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintWeldPreview = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintWeld = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TheoryManualToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UpdateInfoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.toolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PrintPreviewDialog1 = New System.Windows.Forms.PrintPreviewDialog()
        Me.PrintDocument1 = New System.Drawing.Printing.PrintDocument()
        Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.PrintDialog1 = New System.Windows.Forms.PrintDialog()
        Me.PageSetupDialog1 = New System.Windows.Forms.PageSetupDialog()
        CType(Me.SplitContainerLR, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerLR.Panel1.SuspendLayout()
        Me.SplitContainerLR.Panel2.SuspendLayout()
        Me.SplitContainerLR.SuspendLayout()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainerUD, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainerUD.Panel2.SuspendLayout()
        Me.SplitContainerUD.SuspendLayout()
        Me.TabTables.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.Panel1.SuspendLayout()
        CType(Me.PicTable1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.Panel2.SuspendLayout()
        CType(Me.PicTable2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MenuStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainerLR
        '
        Me.SplitContainerLR.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainerLR.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerLR.ForeColor = System.Drawing.SystemColors.WindowText
        Me.SplitContainerLR.Location = New System.Drawing.Point(0, 33)
        Me.SplitContainerLR.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainerLR.Name = "SplitContainerLR"
        '
        'SplitContainerLR.Panel1
        '
        Me.SplitContainerLR.Panel1.Controls.Add(Me.SplitContainer1)
        '
        'SplitContainerLR.Panel2
        '
        Me.SplitContainerLR.Panel2.Controls.Add(Me.SplitContainerUD)
        Me.SplitContainerLR.Size = New System.Drawing.Size(1924, 1028)
        Me.SplitContainerLR.SplitterDistance = 634
        Me.SplitContainerLR.SplitterWidth = 7
        Me.SplitContainerLR.TabIndex = 0
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Margin = New System.Windows.Forms.Padding(2)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.treeMain)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.BackColor = System.Drawing.SystemColors.ButtonHighlight
        Me.SplitContainer1.Size = New System.Drawing.Size(634, 1028)
        Me.SplitContainer1.SplitterDistance = 395
        Me.SplitContainer1.TabIndex = 1
        '
        'treeMain
        '
        Me.treeMain.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.treeMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.treeMain.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.treeMain.Location = New System.Drawing.Point(0, 0)
        Me.treeMain.Margin = New System.Windows.Forms.Padding(4)
        Me.treeMain.Name = "treeMain"
        TreeNode1.Name = "Node0"
        TreeNode1.Text = "Node=0"
        Me.treeMain.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode1})
        Me.treeMain.Size = New System.Drawing.Size(630, 391)
        Me.treeMain.TabIndex = 0
        '
        'SplitContainerUD
        '
        Me.SplitContainerUD.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.SplitContainerUD.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainerUD.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainerUD.Margin = New System.Windows.Forms.Padding(4)
        Me.SplitContainerUD.Name = "SplitContainerUD"
        Me.SplitContainerUD.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainerUD.Panel1
        '
        Me.SplitContainerUD.Panel1.BackColor = System.Drawing.SystemColors.ButtonHighlight
        '
        'SplitContainerUD.Panel2
        '
        Me.SplitContainerUD.Panel2.BackColor = System.Drawing.SystemColors.ControlLightLight
        Me.SplitContainerUD.Panel2.Controls.Add(Me.TabTables)
        Me.SplitContainerUD.Size = New System.Drawing.Size(1283, 1028)
        Me.SplitContainerUD.SplitterDistance = 497
        Me.SplitContainerUD.SplitterWidth = 7
        Me.SplitContainerUD.TabIndex = 0
        '
        'TabTables
        '
        Me.TabTables.Controls.Add(Me.TabPage1)
        Me.TabTables.Controls.Add(Me.TabPage2)
        Me.TabTables.Location = New System.Drawing.Point(0, 0)
        Me.TabTables.Margin = New System.Windows.Forms.Padding(2)
        Me.TabTables.Name = "TabTables"
        Me.TabTables.SelectedIndex = 0
        Me.TabTables.Size = New System.Drawing.Size(1439, 648)
        Me.TabTables.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.Panel1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage1.Size = New System.Drawing.Size(1431, 619)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Tab1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'Panel1
        '
        Me.Panel1.AutoScroll = True
        Me.Panel1.AutoSize = True
        Me.Panel1.Controls.Add(Me.PicTable1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(2, 2)
        Me.Panel1.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1427, 615)
        Me.Panel1.TabIndex = 2
        '
        'PicTable1
        '
        Me.PicTable1.Location = New System.Drawing.Point(1, 6)
        Me.PicTable1.Name = "PicTable1"
        Me.PicTable1.Size = New System.Drawing.Size(775, 305)
        Me.PicTable1.TabIndex = 0
        Me.PicTable1.TabStop = False
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Panel2)
        Me.TabPage2.Location = New System.Drawing.Point(4, 22)
        Me.TabPage2.Margin = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(2)
        Me.TabPage2.Size = New System.Drawing.Size(1431, 622)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "Tab2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'Panel2
        '
        Me.Panel2.AutoScroll = True
        Me.Panel2.Controls.Add(Me.PicTable2)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(2, 2)
        Me.Panel2.Margin = New System.Windows.Forms.Padding(2)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1427, 618)
        Me.Panel2.TabIndex = 0
        '
        'PicTable2
        '
        Me.PicTable2.Location = New System.Drawing.Point(2, 1)
        Me.PicTable2.Name = "PicTable2"
        Me.PicTable2.Size = New System.Drawing.Size(807, 325)
        Me.PicTable2.TabIndex = 1
        Me.PicTable2.TabStop = False
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "settings-16.png")
        Me.ImageList1.Images.SetKeyName(1, "Folder 1.png")
        Me.ImageList1.Images.SetKeyName(2, "Folder Sheet.png")
        Me.ImageList1.Images.SetKeyName(3, "Folder Z_Beam.png")
        Me.ImageList1.Images.SetKeyName(4, "Folder Diaphragm.png")
        Me.ImageList1.Images.SetKeyName(5, "Folder_Sandwich.png")
        Me.ImageList1.Images.SetKeyName(6, "Weld.ico")
        '
        'MenuStrip1
        '
        Me.MenuStrip1.AutoSize = False
        Me.MenuStrip1.Font = New System.Drawing.Font("Arial", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.MenuStrip1.ImageScalingSize = New System.Drawing.Size(20, 20)
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem1, Me.PrintWeldMenuItem, Me.HelpMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Padding = New System.Windows.Forms.Padding(9, 2, 0, 2)
        Me.MenuStrip1.Size = New System.Drawing.Size(1924, 33)
        Me.MenuStrip1.Stretch = False
        Me.MenuStrip1.TabIndex = 1
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem1
        '
        Me.FileToolStripMenuItem1.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.NewToolStripMenuItem, Me.OpenToolStripMenuItem, Me.toolStripSeparator, Me.SaveToolStripMenuItem, Me.SaveAsToolStripMenuItem, Me.toolStripSeparator1, Me.PrintPreviewToolStripMenuItem, Me.PrintToolStripMenuItem2, Me.toolStripSeparator2, Me.mnuRec1, Me.mnuRec2, Me.mnuRec3, Me.mnuRec4, Me.ToolStripSeparator3, Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem1.Name = "FileToolStripMenuItem1"
        Me.FileToolStripMenuItem1.Size = New System.Drawing.Size(40, 29)
        Me.FileToolStripMenuItem1.Text = "&File"
        '
        'NewToolStripMenuItem
        '
        Me.NewToolStripMenuItem.Image = My.Resources.Resources.NewFile_16x
        Me.NewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.NewToolStripMenuItem.Name = "NewToolStripMenuItem"
        Me.NewToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.N), System.Windows.Forms.Keys)
        Me.NewToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.NewToolStripMenuItem.Text = "&New"
        '
        'OpenToolStripMenuItem
        '
        Me.OpenToolStripMenuItem.Image = My.Resources.Resources.OpenFile_16x
        Me.OpenToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.OpenToolStripMenuItem.Name = "OpenToolStripMenuItem"
        Me.OpenToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.O), System.Windows.Forms.Keys)
        Me.OpenToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.OpenToolStripMenuItem.Text = "&Open"
        '
        'toolStripSeparator
        '
        Me.toolStripSeparator.Name = "toolStripSeparator"
        Me.toolStripSeparator.Size = New System.Drawing.Size(189, 6)
        '
        'SaveToolStripMenuItem
        '
        Me.SaveToolStripMenuItem.Image = My.Resources.Resources.Save_16x
        Me.SaveToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.SaveToolStripMenuItem.Name = "SaveToolStripMenuItem"
        Me.SaveToolStripMenuItem.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.S), System.Windows.Forms.Keys)
        Me.SaveToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.SaveToolStripMenuItem.Text = "&Save"
        '
        'SaveAsToolStripMenuItem
        '
        Me.SaveAsToolStripMenuItem.Name = "SaveAsToolStripMenuItem"
        Me.SaveAsToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.SaveAsToolStripMenuItem.Text = "Save &As"
        '
        'toolStripSeparator1
        '
        Me.toolStripSeparator1.Name = "toolStripSeparator1"
        Me.toolStripSeparator1.Size = New System.Drawing.Size(189, 6)
        '
        'PrintPreviewToolStripMenuItem
        '
        Me.PrintPreviewToolStripMenuItem.Image = My.Resources.Resources.PrintPreview_16x
        Me.PrintPreviewToolStripMenuItem.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintPreviewToolStripMenuItem.Name = "PrintPreviewToolStripMenuItem"
        Me.PrintPreviewToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.PrintPreviewToolStripMenuItem.Text = "Print Pre&view"
        '
        'PrintToolStripMenuItem2
        '
        Me.PrintToolStripMenuItem2.Image = My.Resources.Resources.Print_16x
        Me.PrintToolStripMenuItem2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.PrintToolStripMenuItem2.Name = "PrintToolStripMenuItem2"
        Me.PrintToolStripMenuItem2.ShortcutKeys = CType((System.Windows.Forms.Keys.Control Or System.Windows.Forms.Keys.P), System.Windows.Forms.Keys)
        Me.PrintToolStripMenuItem2.Size = New System.Drawing.Size(192, 26)
        Me.PrintToolStripMenuItem2.Text = "&Print"
        '
        'toolStripSeparator2
        '
        Me.toolStripSeparator2.Name = "toolStripSeparator2"
        Me.toolStripSeparator2.Size = New System.Drawing.Size(189, 6)
        '
        'mnuRec1
        '
        Me.mnuRec1.Name = "mnuRec1"
        Me.mnuRec1.Size = New System.Drawing.Size(192, 26)
        Me.mnuRec1.Text = "ToolStripMenuItem5"
        '
        'mnuRec2
        '
        Me.mnuRec2.Name = "mnuRec2"
        Me.mnuRec2.Size = New System.Drawing.Size(192, 26)
        Me.mnuRec2.Text = "ToolStripMenuItem5"
        '
        'mnuRec3
        '
        Me.mnuRec3.Name = "mnuRec3"
        Me.mnuRec3.Size = New System.Drawing.Size(192, 26)
        Me.mnuRec3.Text = "ToolStripMenuItem5"
        '
        'mnuRec4
        '
        Me.mnuRec4.Name = "mnuRec4"
        Me.mnuRec4.Size = New System.Drawing.Size(192, 26)
        Me.mnuRec4.Text = "ToolStripMenuItem6"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(192, 26)
        Me.ExitToolStripMenuItem.Text = "E&xit"
        '
        'PrintWeldMenuItem
        '
        Me.PrintWeldMenuItem.BackColor = System.Drawing.SystemColors.Control
        Me.PrintWeldMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PrintWeldPreview, Me.PrintWeld, Me.ToolStripMenuItem4})
        Me.PrintWeldMenuItem.Name = "PrintWeldMenuItem"
        Me.PrintWeldMenuItem.Size = New System.Drawing.Size(76, 29)
        Me.PrintWeldMenuItem.Text = "PrintWeld"
        '
        'PrintWeldPreview
        '
        Me.PrintWeldPreview.Image = My.Resources.Resources.PrintPreview_16x
        Me.PrintWeldPreview.Name = "PrintWeldPreview"
        Me.PrintWeldPreview.Size = New System.Drawing.Size(149, 26)
        Me.PrintWeldPreview.Text = "PrintPreview"
        '
        'PrintWeld
        '
        Me.PrintWeld.Image = My.Resources.Resources.Print_16x
        Me.PrintWeld.Name = "PrintWeld"
        Me.PrintWeld.Size = New System.Drawing.Size(149, 26)
        Me.PrintWeld.Text = "Print"
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Image = My.Resources.Resources.ScreenClip_16
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(149, 26)
        Me.ToolStripMenuItem4.Text = "Screen capture"
        '
        'HelpMenuItem
        '
        Me.HelpMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TheoryManualToolStripMenuItem, Me.UpdateInfoToolStripMenuItem, Me.toolStripSeparator5, Me.AboutToolStripMenuItem})
        Me.HelpMenuItem.Name = "HelpMenuItem"
        Me.HelpMenuItem.Size = New System.Drawing.Size(45, 29)
        Me.HelpMenuItem.Text = "&Help"
        '
        'TheoryManualToolStripMenuItem
        '
        Me.TheoryManualToolStripMenuItem.Name = "TheoryManualToolStripMenuItem"
        Me.TheoryManualToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.TheoryManualToolStripMenuItem.Text = "&Theory manual"
        '
        'UpdateInfoToolStripMenuItem
        '
        Me.UpdateInfoToolStripMenuItem.Name = "UpdateInfoToolStripMenuItem"
        Me.UpdateInfoToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.UpdateInfoToolStripMenuItem.Text = "&Update Information"
        '
        'toolStripSeparator5
        '
        Me.toolStripSeparator5.Name = "toolStripSeparator5"
        Me.toolStripSeparator5.Size = New System.Drawing.Size(179, 6)
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(182, 22)
        Me.AboutToolStripMenuItem.Text = "&About..."
        '
        'PrintPreviewDialog1
        '
        Me.PrintPreviewDialog1.AutoScrollMargin = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.AutoScrollMinSize = New System.Drawing.Size(0, 0)
        Me.PrintPreviewDialog1.ClientSize = New System.Drawing.Size(505, 462)
        Me.PrintPreviewDialog1.Document = Me.PrintDocument1
        Me.PrintPreviewDialog1.Enabled = True
        Me.PrintPreviewDialog1.Icon = CType(resources.GetObject("PrintPreviewDialog1.Icon"), System.Drawing.Icon)
        Me.PrintPreviewDialog1.Name = "PrintPreviewDialog"
        Me.PrintPreviewDialog1.Visible = False
        '
        'OpenFileDialog1
        '
        Me.OpenFileDialog1.FileName = "OpenFileDialog1"
        '
        'PrintDialog1
        '
        Me.PrintDialog1.UseEXDialog = True
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 16.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1924, 1061)
        Me.Controls.Add(Me.SplitContainerLR)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("Arial", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Form1"
        Me.SplitContainerLR.Panel1.ResumeLayout(False)
        Me.SplitContainerLR.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerLR, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerLR.ResumeLayout(False)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainerUD.Panel2.ResumeLayout(False)
        CType(Me.SplitContainerUD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainerUD.ResumeLayout(False)
        Me.TabTables.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.Panel1.ResumeLayout(False)
        CType(Me.PicTable1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        CType(Me.PicTable2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainerLR As SplitContainer
    Friend WithEvents SplitContainerUD As SplitContainer
    Friend WithEvents treeMain As TreeView
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents PrintPreviewDialog1 As PrintPreviewDialog
    Friend WithEvents FileToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents NewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents OpenToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator As ToolStripSeparator
    Friend WithEvents SaveToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveAsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator1 As ToolStripSeparator
    Friend WithEvents PrintToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents PrintPreviewToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ExitToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents HelpMenuItem As ToolStripMenuItem
    Friend WithEvents TheoryManualToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents UpdateInfoToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents toolStripSeparator5 As ToolStripSeparator
    Friend WithEvents AboutToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents SaveFileDialog1 As SaveFileDialog
    Friend WithEvents OpenFileDialog1 As OpenFileDialog
    Friend WithEvents mnuRec2 As ToolStripMenuItem
    Friend WithEvents mnuRec3 As ToolStripMenuItem
    Friend WithEvents mnuRec4 As ToolStripMenuItem
    Friend WithEvents mnuRec1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents SplitContainer1 As SplitContainer
    Friend WithEvents TabTables As TabControl
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Panel1 As Panel
    Friend WithEvents Panel2 As Panel
    Friend WithEvents PrintWeldMenuItem As ToolStripMenuItem
    Friend WithEvents PicTable1 As PictureBox
    Friend WithEvents PicTable2 As PictureBox
    Friend WithEvents PrintWeldPreview As ToolStripMenuItem
    Friend WithEvents PrintWeld As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents PrintDocument1 As Printing.PrintDocument
    Friend WithEvents PrintDialog1 As PrintDialog
    Friend WithEvents PageSetupDialog1 As PageSetupDialog
End Class
