Namespace aWeld

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmWeldFatigue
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
            Me.lblType = New System.Windows.Forms.Label()
            Me.cboType = New System.Windows.Forms.ComboBox()
            Me.lblt = New System.Windows.Forms.Label()
            Me.txtt = New System.Windows.Forms.TextBox()
            Me.lbls = New System.Windows.Forms.Label()
            Me.txts = New System.Windows.Forms.TextBox()
            Me.lblz = New System.Windows.Forms.Label()
            Me.txtz = New System.Windows.Forms.TextBox()
            Me.lblSig = New System.Windows.Forms.Label()
            Me.txtSig = New System.Windows.Forms.TextBox()
            Me.btnCalculate = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'lblType
            '
            Me.lblType.AutoSize = True
            Me.lblType.Location = New System.Drawing.Point(12, 15)
            Me.lblType.Name = "lblType"
            Me.lblType.Text = "Weld type"
            '
            'cboType
            '
            Me.cboType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboType.Items.AddRange(New Object() {"HV", "PP"})
            Me.cboType.Location = New System.Drawing.Point(110, 12)
            Me.cboType.Name = "cboType"
            Me.cboType.Size = New System.Drawing.Size(80, 21)
            Me.cboType.TabIndex = 0
            '
            'lblt
            '
            Me.lblt.AutoSize = True
            Me.lblt.Location = New System.Drawing.Point(12, 43)
            Me.lblt.Name = "lblt"
            Me.lblt.Text = "t (mm)"
            '
            'txtt
            '
            Me.txtt.Location = New System.Drawing.Point(110, 40)
            Me.txtt.Name = "txtt"
            Me.txtt.Size = New System.Drawing.Size(80, 20)
            Me.txtt.TabIndex = 1
            Me.txtt.Tag = "t"
            '
            'lbls
            '
            Me.lbls.AutoSize = True
            Me.lbls.Location = New System.Drawing.Point(12, 71)
            Me.lbls.Name = "lbls"
            Me.lbls.Text = "s (mm)"
            '
            'txts
            '
            Me.txts.Location = New System.Drawing.Point(110, 68)
            Me.txts.Name = "txts"
            Me.txts.Size = New System.Drawing.Size(80, 20)
            Me.txts.TabIndex = 2
            Me.txts.Tag = "s"
            '
            'lblz
            '
            Me.lblz.AutoSize = True
            Me.lblz.Location = New System.Drawing.Point(12, 99)
            Me.lblz.Name = "lblz"
            Me.lblz.Text = "z (mm)"
            '
            'txtz
            '
            Me.txtz.Location = New System.Drawing.Point(110, 96)
            Me.txtz.Name = "txtz"
            Me.txtz.Size = New System.Drawing.Size(80, 20)
            Me.txtz.TabIndex = 3
            Me.txtz.Tag = "z"
            '
            'lblSig
            '
            Me.lblSig.AutoSize = True
            Me.lblSig.Location = New System.Drawing.Point(12, 127)
            Me.lblSig.Name = "lblSig"
            Me.lblSig.Text = "Sig (MPa)"
            '
            'txtSig
            '
            Me.txtSig.Location = New System.Drawing.Point(110, 124)
            Me.txtSig.Name = "txtSig"
            Me.txtSig.Size = New System.Drawing.Size(80, 20)
            Me.txtSig.TabIndex = 4
            Me.txtSig.Tag = "Sig"
            '
            'btnCalculate
            '
            Me.btnCalculate.Location = New System.Drawing.Point(110, 156)
            Me.btnCalculate.Name = "btnCalculate"
            Me.btnCalculate.Size = New System.Drawing.Size(80, 23)
            Me.btnCalculate.TabIndex = 5
            Me.btnCalculate.Text = "Calculate"
            '
            'frmWeldFatigue
            '
            Me.AcceptButton = Me.btnCalculate
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.AutoScroll = True
            Me.ClientSize = New System.Drawing.Size(400, 300)
            Me.Controls.Add(Me.lblType)
            Me.Controls.Add(Me.cboType)
            Me.Controls.Add(Me.lblt)
            Me.Controls.Add(Me.txtt)
            Me.Controls.Add(Me.lbls)
            Me.Controls.Add(Me.txts)
            Me.Controls.Add(Me.lblz)
            Me.Controls.Add(Me.txtz)
            Me.Controls.Add(Me.lblSig)
            Me.Controls.Add(Me.txtSig)
            Me.Controls.Add(Me.btnCalculate)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Name = "frmWeldFatigue"
            Me.Text = "frmWeldFatigue"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents lblType As System.Windows.Forms.Label
        Friend WithEvents cboType As System.Windows.Forms.ComboBox
        Friend WithEvents lblt As System.Windows.Forms.Label
        Friend WithEvents txtt As System.Windows.Forms.TextBox
        Friend WithEvents lbls As System.Windows.Forms.Label
        Friend WithEvents txts As System.Windows.Forms.TextBox
        Friend WithEvents lblz As System.Windows.Forms.Label
        Friend WithEvents txtz As System.Windows.Forms.TextBox
        Friend WithEvents lblSig As System.Windows.Forms.Label
        Friend WithEvents txtSig As System.Windows.Forms.TextBox
        Friend WithEvents btnCalculate As System.Windows.Forms.Button
    End Class

End Namespace
