Namespace Setting

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmSetupWeld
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
            Me.lblCode = New System.Windows.Forms.Label()
            Me.cboCode = New System.Windows.Forms.ComboBox()
            Me.lblFactors = New System.Windows.Forms.Label()
            Me.lblGapA = New System.Windows.Forms.Label()
            Me.txtGapA = New System.Windows.Forms.TextBox()
            Me.lblGapB = New System.Windows.Forms.Label()
            Me.txtGapB = New System.Windows.Forms.TextBox()
            Me.lblAngleA = New System.Windows.Forms.Label()
            Me.txtAngleA = New System.Windows.Forms.TextBox()
            Me.lblAngleB = New System.Windows.Forms.Label()
            Me.txtAngleB = New System.Windows.Forms.TextBox()
            Me.chkLongWeld = New System.Windows.Forms.CheckBox()
            Me.picGroove = New System.Windows.Forms.PictureBox()
            Me.picGap = New System.Windows.Forms.PictureBox()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.btnCancel = New System.Windows.Forms.Button()
            CType(Me.picGroove, System.ComponentModel.ISupportInitialize).BeginInit()
            CType(Me.picGap, System.ComponentModel.ISupportInitialize).BeginInit()
            Me.SuspendLayout()
            '
            'lblCode
            '
            Me.lblCode.AutoSize = True
            Me.lblCode.Location = New System.Drawing.Point(12, 15)
            Me.lblCode.Name = "lblCode"
            Me.lblCode.Text = "Design code"
            '
            'cboCode
            '
            Me.cboCode.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboCode.Location = New System.Drawing.Point(160, 12)
            Me.cboCode.Name = "cboCode"
            Me.cboCode.Size = New System.Drawing.Size(290, 21)
            Me.cboCode.TabIndex = 0
            '
            'lblFactors
            '
            Me.lblFactors.AutoSize = True
            Me.lblFactors.Location = New System.Drawing.Point(470, 15)
            Me.lblFactors.Name = "lblFactors"
            '
            'lblGapA
            '
            Me.lblGapA.AutoSize = True
            Me.lblGapA.Location = New System.Drawing.Point(12, 48)
            Me.lblGapA.Name = "lblGapA"
            Me.lblGapA.Text = "Gap weld A (mm)"
            '
            'txtGapA
            '
            Me.txtGapA.Location = New System.Drawing.Point(160, 45)
            Me.txtGapA.Name = "txtGapA"
            Me.txtGapA.Size = New System.Drawing.Size(60, 20)
            Me.txtGapA.TabIndex = 1
            Me.txtGapA.Tag = "Gap weld A"
            '
            'lblGapB
            '
            Me.lblGapB.AutoSize = True
            Me.lblGapB.Location = New System.Drawing.Point(362, 48)
            Me.lblGapB.Name = "lblGapB"
            Me.lblGapB.Text = "Gap weld B (mm)"
            '
            'txtGapB
            '
            Me.txtGapB.Location = New System.Drawing.Point(510, 45)
            Me.txtGapB.Name = "txtGapB"
            Me.txtGapB.Size = New System.Drawing.Size(60, 20)
            Me.txtGapB.TabIndex = 2
            Me.txtGapB.Tag = "Gap weld B"
            '
            'lblAngleA
            '
            Me.lblAngleA.AutoSize = True
            Me.lblAngleA.Location = New System.Drawing.Point(12, 78)
            Me.lblAngleA.Name = "lblAngleA"
            Me.lblAngleA.Text = "Groove angle weld A (deg)"
            '
            'txtAngleA
            '
            Me.txtAngleA.Location = New System.Drawing.Point(160, 75)
            Me.txtAngleA.Name = "txtAngleA"
            Me.txtAngleA.Size = New System.Drawing.Size(60, 20)
            Me.txtAngleA.TabIndex = 3
            Me.txtAngleA.Tag = "Groove angle weld A"
            '
            'lblAngleB
            '
            Me.lblAngleB.AutoSize = True
            Me.lblAngleB.Location = New System.Drawing.Point(362, 78)
            Me.lblAngleB.Name = "lblAngleB"
            Me.lblAngleB.Text = "Groove angle weld B (deg)"
            '
            'txtAngleB
            '
            Me.txtAngleB.Location = New System.Drawing.Point(510, 75)
            Me.txtAngleB.Name = "txtAngleB"
            Me.txtAngleB.Size = New System.Drawing.Size(60, 20)
            Me.txtAngleB.TabIndex = 4
            Me.txtAngleB.Tag = "Groove angle weld B"
            '
            'chkLongWeld
            '
            Me.chkLongWeld.AutoSize = True
            Me.chkLongWeld.Location = New System.Drawing.Point(12, 106)
            Me.chkLongWeld.Name = "chkLongWeld"
            Me.chkLongWeld.TabIndex = 5
            Me.chkLongWeld.Text = "Reduce the resistance of long welds (EN 1993-1-8 4.11)"
            '
            'picGroove
            '
            Me.picGroove.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.picGroove.Location = New System.Drawing.Point(12, 135)
            Me.picGroove.Name = "picGroove"
            Me.picGroove.Size = New System.Drawing.Size(340, 280)
            '
            'picGap
            '
            Me.picGap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Me.picGap.Location = New System.Drawing.Point(362, 135)
            Me.picGap.Name = "picGap"
            Me.picGap.Size = New System.Drawing.Size(340, 280)
            '
            'btnOK
            '
            Me.btnOK.Location = New System.Drawing.Point(546, 428)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Size = New System.Drawing.Size(75, 23)
            Me.btnOK.TabIndex = 6
            Me.btnOK.Text = "OK"
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(627, 428)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(75, 23)
            Me.btnCancel.TabIndex = 7
            Me.btnCancel.Text = "Cancel"
            '
            'frmSetupWeld
            '
            Me.AcceptButton = Me.btnOK
            Me.CancelButton = Me.btnCancel
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(714, 463)
            Me.Controls.Add(Me.lblCode)
            Me.Controls.Add(Me.cboCode)
            Me.Controls.Add(Me.lblFactors)
            Me.Controls.Add(Me.lblGapA)
            Me.Controls.Add(Me.txtGapA)
            Me.Controls.Add(Me.lblGapB)
            Me.Controls.Add(Me.txtGapB)
            Me.Controls.Add(Me.lblAngleA)
            Me.Controls.Add(Me.txtAngleA)
            Me.Controls.Add(Me.lblAngleB)
            Me.Controls.Add(Me.txtAngleB)
            Me.Controls.Add(Me.chkLongWeld)
            Me.Controls.Add(Me.picGroove)
            Me.Controls.Add(Me.picGap)
            Me.Controls.Add(Me.btnOK)
            Me.Controls.Add(Me.btnCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmSetupWeld"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Weld Setting"
            CType(Me.picGroove, System.ComponentModel.ISupportInitialize).EndInit()
            CType(Me.picGap, System.ComponentModel.ISupportInitialize).EndInit()
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents lblCode As System.Windows.Forms.Label
        Friend WithEvents cboCode As System.Windows.Forms.ComboBox
        Friend WithEvents lblFactors As System.Windows.Forms.Label
        Friend WithEvents lblGapA As System.Windows.Forms.Label
        Friend WithEvents txtGapA As System.Windows.Forms.TextBox
        Friend WithEvents lblGapB As System.Windows.Forms.Label
        Friend WithEvents txtGapB As System.Windows.Forms.TextBox
        Friend WithEvents lblAngleA As System.Windows.Forms.Label
        Friend WithEvents txtAngleA As System.Windows.Forms.TextBox
        Friend WithEvents lblAngleB As System.Windows.Forms.Label
        Friend WithEvents txtAngleB As System.Windows.Forms.TextBox
        Friend WithEvents chkLongWeld As System.Windows.Forms.CheckBox
        Friend WithEvents picGroove As System.Windows.Forms.PictureBox
        Friend WithEvents picGap As System.Windows.Forms.PictureBox
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class

End Namespace
