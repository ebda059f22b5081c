Namespace aWeld

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmWeldCapacity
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
            Me.lblWeldA = New System.Windows.Forms.Label()
            Me.chkB = New System.Windows.Forms.CheckBox()
            Me.lblType = New System.Windows.Forms.Label()
            Me.cboTypeA = New System.Windows.Forms.ComboBox()
            Me.cboTypeB = New System.Windows.Forms.ComboBox()
            Me.lblA = New System.Windows.Forms.Label()
            Me.txtAA = New System.Windows.Forms.TextBox()
            Me.txtAB = New System.Windows.Forms.TextBox()
            Me.lblS = New System.Windows.Forms.Label()
            Me.txtSA = New System.Windows.Forms.TextBox()
            Me.txtSB = New System.Windows.Forms.TextBox()
            Me.lblZ = New System.Windows.Forms.Label()
            Me.txtZA = New System.Windows.Forms.TextBox()
            Me.txtZB = New System.Windows.Forms.TextBox()
            Me.lblL = New System.Windows.Forms.Label()
            Me.txtLA = New System.Windows.Forms.TextBox()
            Me.txtLB = New System.Windows.Forms.TextBox()
            Me.chkSimplified = New System.Windows.Forms.CheckBox()
            Me.btnCalculate = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'lblWeldA
            '
            Me.lblWeldA.AutoSize = True
            Me.lblWeldA.Location = New System.Drawing.Point(90, 12)
            Me.lblWeldA.Name = "lblWeldA"
            Me.lblWeldA.Text = "Weld A"
            '
            'chkB
            '
            Me.chkB.AutoSize = True
            Me.chkB.Location = New System.Drawing.Point(200, 10)
            Me.chkB.Name = "chkB"
            Me.chkB.Text = "Weld B active"
            Me.chkB.TabIndex = 1
            '
            'lblType
            '
            Me.lblType.AutoSize = True
            Me.lblType.Location = New System.Drawing.Point(10, 43)
            Me.lblType.Name = "lblType"
            Me.lblType.Text = "Type"
            '
            'cboTypeA
            '
            Me.cboTypeA.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboTypeA.Items.AddRange(New Object() {"V", "PP"})
            Me.cboTypeA.Location = New System.Drawing.Point(90, 40)
            Me.cboTypeA.Name = "cboTypeA"
            Me.cboTypeA.Size = New System.Drawing.Size(100, 21)
            Me.cboTypeA.TabIndex = 3
            '
            'cboTypeB
            '
            Me.cboTypeB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboTypeB.Items.AddRange(New Object() {"V", "PP"})
            Me.cboTypeB.Location = New System.Drawing.Point(200, 40)
            Me.cboTypeB.Name = "cboTypeB"
            Me.cboTypeB.Size = New System.Drawing.Size(100, 21)
            Me.cboTypeB.TabIndex = 4
            '
            'lblA
            '
            Me.lblA.AutoSize = True
            Me.lblA.Location = New System.Drawing.Point(10, 71)
            Me.lblA.Name = "lblA"
            Me.lblA.Text = "a (mm)"
            '
            'txtAA
            '
            Me.txtAA.Location = New System.Drawing.Point(90, 68)
            Me.txtAA.Name = "txtAA"
            Me.txtAA.Size = New System.Drawing.Size(100, 20)
            Me.txtAA.Tag = "Weld A: a"
            Me.txtAA.TabIndex = 6
            '
            'txtAB
            '
            Me.txtAB.Location = New System.Drawing.Point(200, 68)
            Me.txtAB.Name = "txtAB"
            Me.txtAB.Size = New System.Drawing.Size(100, 20)
            Me.txtAB.Tag = "Weld B: a"
            Me.txtAB.TabIndex = 7
            '
            'lblS
            '
            Me.lblS.AutoSize = True
            Me.lblS.Location = New System.Drawing.Point(10, 99)
            Me.lblS.Name = "lblS"
            Me.lblS.Text = "s (mm)"
            '
            'txtSA
            '
            Me.txtSA.Location = New System.Drawing.Point(90, 96)
            Me.txtSA.Name = "txtSA"
            Me.txtSA.Size = New System.Drawing.Size(100, 20)
            Me.txtSA.Tag = "Weld A: s"
            Me.txtSA.TabIndex = 9
            '
            'txtSB
            '
            Me.txtSB.Location = New System.Drawing.Point(200, 96)
            Me.txtSB.Name = "txtSB"
            Me.txtSB.Size = New System.Drawing.Size(100, 20)
            Me.txtSB.Tag = "Weld B: s"
            Me.txtSB.TabIndex = 10
            '
            'lblZ
            '
            Me.lblZ.AutoSize = True
            Me.lblZ.Location = New System.Drawing.Point(10, 127)
            Me.lblZ.Name = "lblZ"
            Me.lblZ.Text = "z (mm)"
            '
            'txtZA
            '
            Me.txtZA.Location = New System.Drawing.Point(90, 124)
            Me.txtZA.Name = "txtZA"
            Me.txtZA.Size = New System.Drawing.Size(100, 20)
            Me.txtZA.Tag = "Weld A: z"
            Me.txtZA.TabIndex = 12
            '
            'txtZB
            '
            Me.txtZB.Location = New System.Drawing.Point(200, 124)
            Me.txtZB.Name = "txtZB"
            Me.txtZB.Size = New System.Drawing.Size(100, 20)
            Me.txtZB.Tag = "Weld B: z"
            Me.txtZB.TabIndex = 13
            '
            'lblL
            '
            Me.lblL.AutoSize = True
            Me.lblL.Location = New System.Drawing.Point(10, 155)
            Me.lblL.Name = "lblL"
            Me.lblL.Text = "Length (mm)"
            '
            'txtLA
            '
            Me.txtLA.Location = New System.Drawing.Point(90, 152)
            Me.txtLA.Name = "txtLA"
            Me.txtLA.Size = New System.Drawing.Size(100, 20)
            Me.txtLA.Tag = "Weld A: length"
            Me.txtLA.TabIndex = 15
            '
            'txtLB
            '
            Me.txtLB.Location = New System.Drawing.Point(200, 152)
            Me.txtLB.Name = "txtLB"
            Me.txtLB.Size = New System.Drawing.Size(100, 20)
            Me.txtLB.Tag = "Weld B: length"
            Me.txtLB.TabIndex = 16
            '
            'chkSimplified
            '
            Me.chkSimplified.AutoSize = True
            Me.chkSimplified.Location = New System.Drawing.Point(10, 184)
            Me.chkSimplified.Name = "chkSimplified"
            Me.chkSimplified.Text = "Simplified method"
            Me.chkSimplified.TabIndex = 17
            '
            'btnCalculate
            '
            Me.btnCalculate.Location = New System.Drawing.Point(10, 212)
            Me.btnCalculate.Name = "btnCalculate"
            Me.btnCalculate.Size = New System.Drawing.Size(100, 25)
            Me.btnCalculate.Text = "Calculate"
            Me.btnCalculate.TabIndex = 18
            '
            'frmWeldCapacity
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(400, 300)
            Me.Controls.Add(Me.lblWeldA)
            Me.Controls.Add(Me.chkB)
            Me.Controls.Add(Me.lblType)
            Me.Controls.Add(Me.cboTypeA)
            Me.Controls.Add(Me.cboTypeB)
            Me.Controls.Add(Me.lblA)
            Me.Controls.Add(Me.txtAA)
            Me.Controls.Add(Me.txtAB)
            Me.Controls.Add(Me.lblS)
            Me.Controls.Add(Me.txtSA)
            Me.Controls.Add(Me.txtSB)
            Me.Controls.Add(Me.lblZ)
            Me.Controls.Add(Me.txtZA)
            Me.Controls.Add(Me.txtZB)
            Me.Controls.Add(Me.lblL)
            Me.Controls.Add(Me.txtLA)
            Me.Controls.Add(Me.txtLB)
            Me.Controls.Add(Me.chkSimplified)
            Me.Controls.Add(Me.btnCalculate)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Name = "frmWeldCapacity"
            Me.Text = "frmWeldCapacity"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents lblWeldA As System.Windows.Forms.Label
        Friend WithEvents chkB As System.Windows.Forms.CheckBox
        Friend WithEvents lblType As System.Windows.Forms.Label
        Friend WithEvents cboTypeA As System.Windows.Forms.ComboBox
        Friend WithEvents cboTypeB As System.Windows.Forms.ComboBox
        Friend WithEvents lblA As System.Windows.Forms.Label
        Friend WithEvents txtAA As System.Windows.Forms.TextBox
        Friend WithEvents txtAB As System.Windows.Forms.TextBox
        Friend WithEvents lblS As System.Windows.Forms.Label
        Friend WithEvents txtSA As System.Windows.Forms.TextBox
        Friend WithEvents txtSB As System.Windows.Forms.TextBox
        Friend WithEvents lblZ As System.Windows.Forms.Label
        Friend WithEvents txtZA As System.Windows.Forms.TextBox
        Friend WithEvents txtZB As System.Windows.Forms.TextBox
        Friend WithEvents lblL As System.Windows.Forms.Label
        Friend WithEvents txtLA As System.Windows.Forms.TextBox
        Friend WithEvents txtLB As System.Windows.Forms.TextBox
        Friend WithEvents chkSimplified As System.Windows.Forms.CheckBox
        Friend WithEvents btnCalculate As System.Windows.Forms.Button
    End Class

End Namespace
