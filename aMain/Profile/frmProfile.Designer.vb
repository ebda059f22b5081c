Namespace Profile

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmProfile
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
        <System.Diagnostics.DebuggerStepThrough()> _
        Private Sub InitializeComponent()
            Me.lstProf = New System.Windows.Forms.ListBox()
            Me.lblRolled = New System.Windows.Forms.Label()
            Me.cboRolled = New System.Windows.Forms.ComboBox()
            Me.lblH = New System.Windows.Forms.Label()
            Me.txtH = New System.Windows.Forms.TextBox()
            Me.lblB = New System.Windows.Forms.Label()
            Me.txtB = New System.Windows.Forms.TextBox()
            Me.lblTw = New System.Windows.Forms.Label()
            Me.txtTw = New System.Windows.Forms.TextBox()
            Me.lblTf = New System.Windows.Forms.Label()
            Me.txtTf = New System.Windows.Forms.TextBox()
            Me.lblR1 = New System.Windows.Forms.Label()
            Me.txtR1 = New System.Windows.Forms.TextBox()
            Me.lblR2 = New System.Windows.Forms.Label()
            Me.txtR2 = New System.Windows.Forms.TextBox()
            Me.lblT = New System.Windows.Forms.Label()
            Me.txtT = New System.Windows.Forms.TextBox()
            Me.lblD = New System.Windows.Forms.Label()
            Me.txtD = New System.Windows.Forms.TextBox()
            Me.btnApply = New System.Windows.Forms.Button()
            Me.picProf = New System.Windows.Forms.PictureBox()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.btnCancel = New System.Windows.Forms.Button()
            CType(Me.picProf, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'lstProf
            '
            Me.lstProf.Location = New System.Drawing.Point(12, 12)
            Me.lstProf.Name = "lstProf"
            Me.lstProf.Size = New System.Drawing.Size(180, 160)
            Me.lstProf.TabIndex = 0
            '
            'lblRolled
            '
            Me.lblRolled.AutoSize = True
            Me.lblRolled.Location = New System.Drawing.Point(12, 185)
            Me.lblRolled.Name = "lblRolled"
            Me.lblRolled.Text = "Rolled size"
            '
            'cboRolled
            '
            Me.cboRolled.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboRolled.Location = New System.Drawing.Point(12, 202)
            Me.cboRolled.Name = "cboRolled"
            Me.cboRolled.Size = New System.Drawing.Size(180, 21)
            Me.cboRolled.TabIndex = 1
            '
            'lblH
            '
            Me.lblH.AutoSize = True
            Me.lblH.Location = New System.Drawing.Point(12, 243)
            Me.lblH.Name = "lblH"
            Me.lblH.Text = "h"
            '
            'txtH
            '
            Me.txtH.Location = New System.Drawing.Point(42, 240)
            Me.txtH.Name = "txtH"
            Me.txtH.Size = New System.Drawing.Size(55, 20)
            Me.txtH.TabIndex = 2
            Me.txtH.Tag = "h"
            '
            'lblB
            '
            Me.lblB.AutoSize = True
            Me.lblB.Location = New System.Drawing.Point(107, 243)
            Me.lblB.Name = "lblB"
            Me.lblB.Text = "b"
            '
            'txtB
            '
            Me.txtB.Location = New System.Drawing.Point(137, 240)
            Me.txtB.Name = "txtB"
            Me.txtB.Size = New System.Drawing.Size(55, 20)
            Me.txtB.TabIndex = 3
            Me.txtB.Tag = "b"
            '
            'lblTw
            '
            Me.lblTw.AutoSize = True
            Me.lblTw.Location = New System.Drawing.Point(12, 269)
            Me.lblTw.Name = "lblTw"
            Me.lblTw.Text = "tw"
            '
            'txtTw
            '
            Me.txtTw.Location = New System.Drawing.Point(42, 266)
            Me.txtTw.Name = "txtTw"
            Me.txtTw.Size = New System.Drawing.Size(55, 20)
            Me.txtTw.TabIndex = 4
            Me.txtTw.Tag = "tw"
            '
            'lblTf
            '
            Me.lblTf.AutoSize = True
            Me.lblTf.Location = New System.Drawing.Point(107, 269)
            Me.lblTf.Name = "lblTf"
            Me.lblTf.Text = "tf"
            '
            'txtTf
            '
            Me.txtTf.Location = New System.Drawing.Point(137, 266)
            Me.txtTf.Name = "txtTf"
            Me.txtTf.Size = New System.Drawing.Size(55, 20)
            Me.txtTf.TabIndex = 5
            Me.txtTf.Tag = "tf"
            '
            'lblR1
            '
            Me.lblR1.AutoSize = True
            Me.lblR1.Location = New System.Drawing.Point(12, 295)
            Me.lblR1.Name = "lblR1"
            Me.lblR1.Text = "r1"
            '
            'txtR1
            '
            Me.txtR1.Location = New System.Drawing.Point(42, 292)
            Me.txtR1.Name = "txtR1"
            Me.txtR1.Size = New System.Drawing.Size(55, 20)
            Me.txtR1.TabIndex = 6
            Me.txtR1.Tag = "r1"
            '
            'lblR2
            '
            Me.lblR2.AutoSize = True
            Me.lblR2.Location = New System.Drawing.Point(107, 295)
            Me.lblR2.Name = "lblR2"
            Me.lblR2.Text = "r2"
            '
            'txtR2
            '
            Me.txtR2.Location = New System.Drawing.Point(137, 292)
            Me.txtR2.Name = "txtR2"
            Me.txtR2.Size = New System.Drawing.Size(55, 20)
            Me.txtR2.TabIndex = 7
            Me.txtR2.Tag = "r2"
            '
            'lblT
            '
            Me.lblT.AutoSize = True
            Me.lblT.Location = New System.Drawing.Point(12, 321)
            Me.lblT.Name = "lblT"
            Me.lblT.Text = "t"
            '
            'txtT
            '
            Me.txtT.Location = New System.Drawing.Point(42, 318)
            Me.txtT.Name = "txtT"
            Me.txtT.Size = New System.Drawing.Size(55, 20)
            Me.txtT.TabIndex = 8
            Me.txtT.Tag = "t"
            '
            'lblD
            '
            Me.lblD.AutoSize = True
            Me.lblD.Location = New System.Drawing.Point(107, 321)
            Me.lblD.Name = "lblD"
            Me.lblD.Text = "d"
            '
            'txtD
            '
            Me.txtD.Location = New System.Drawing.Point(137, 318)
            Me.txtD.Name = "txtD"
            Me.txtD.Size = New System.Drawing.Size(55, 20)
            Me.txtD.TabIndex = 9
            Me.txtD.Tag = "d"
            '
            'btnApply
            '
            Me.btnApply.Location = New System.Drawing.Point(117, 350)
            Me.btnApply.Name = "btnApply"
            Me.btnApply.Size = New System.Drawing.Size(75, 23)
            Me.btnApply.TabIndex = 10
            Me.btnApply.Text = "Apply"
            '
            'picProf
            '
            Me.picProf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.picProf.Location = New System.Drawing.Point(205, 12)
            Me.picProf.Name = "picProf"
            Me.picProf.Size = New System.Drawing.Size(500, 420)
            '
            'btnOK
            '
            Me.btnOK.Location = New System.Drawing.Point(549, 445)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Size = New System.Drawing.Size(75, 23)
            Me.btnOK.TabIndex = 11
            Me.btnOK.Text = "OK"
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(630, 445)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(75, 23)
            Me.btnCancel.TabIndex = 12
            Me.btnCancel.Text = "Cancel"
            '
            'frmProfile
            '
            Me.AcceptButton = Me.btnApply
            Me.CancelButton = Me.btnCancel
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(717, 480)
            Me.Controls.Add(Me.lstProf)
            Me.Controls.Add(Me.lblRolled)
            Me.Controls.Add(Me.cboRolled)
            Me.Controls.Add(Me.lblH)
            Me.Controls.Add(Me.txtH)
            Me.Controls.Add(Me.lblB)
            Me.Controls.Add(Me.txtB)
            Me.Controls.Add(Me.lblTw)
            Me.Controls.Add(Me.txtTw)
            Me.Controls.Add(Me.lblTf)
            Me.Controls.Add(Me.txtTf)
            Me.Controls.Add(Me.lblR1)
            Me.Controls.Add(Me.txtR1)
            Me.Controls.Add(Me.lblR2)
            Me.Controls.Add(Me.txtR2)
            Me.Controls.Add(Me.lblT)
            Me.Controls.Add(Me.txtT)
            Me.Controls.Add(Me.lblD)
            Me.Controls.Add(Me.txtD)
            Me.Controls.Add(Me.btnApply)
            Me.Controls.Add(Me.picProf)
            Me.Controls.Add(Me.btnOK)
            Me.Controls.Add(Me.btnCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmProfile"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Section Steel"
            CType(Me.picProf, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents lstProf As System.Windows.Forms.ListBox
        Friend WithEvents lblRolled As System.Windows.Forms.Label
        Friend WithEvents cboRolled As System.Windows.Forms.ComboBox
        Friend WithEvents lblH As System.Windows.Forms.Label
        Friend WithEvents txtH As System.Windows.Forms.TextBox
        Friend WithEvents lblB As System.Windows.Forms.Label
        Friend WithEvents txtB As System.Windows.Forms.TextBox
        Friend WithEvents lblTw As System.Windows.Forms.Label
        Friend WithEvents txtTw As System.Windows.Forms.TextBox
        Friend WithEvents lblTf As System.Windows.Forms.Label
        Friend WithEvents txtTf As System.Windows.Forms.TextBox
        Friend WithEvents lblR1 As System.Windows.Forms.Label
        Friend WithEvents txtR1 As System.Windows.Forms.TextBox
        Friend WithEvents lblR2 As System.Windows.Forms.Label
        Friend WithEvents txtR2 As System.Windows.Forms.TextBox
        Friend WithEvents lblT As System.Windows.Forms.Label
        Friend WithEvents txtT As System.Windows.Forms.TextBox
        Friend WithEvents lblD As System.Windows.Forms.Label
        Friend WithEvents txtD As System.Windows.Forms.TextBox
        Friend WithEvents btnApply As System.Windows.Forms.Button
        Friend WithEvents picProf As System.Windows.Forms.PictureBox
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class

End Namespace
