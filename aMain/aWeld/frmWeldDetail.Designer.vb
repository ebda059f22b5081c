Namespace aWeld

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmWeldDetail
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
            Me.lblT = New System.Windows.Forms.Label()
            Me.txtTA = New System.Windows.Forms.TextBox()
            Me.txtTB = New System.Windows.Forms.TextBox()
            Me.lblA = New System.Windows.Forms.Label()
            Me.txtAA = New System.Windows.Forms.TextBox()
            Me.txtAB = New System.Windows.Forms.TextBox()
            Me.lblS = New System.Windows.Forms.Label()
            Me.txtSA = New System.Windows.Forms.TextBox()
            Me.txtSB = New System.Windows.Forms.TextBox()
            Me.lblZ = New System.Windows.Forms.Label()
            Me.txtZA = New System.Windows.Forms.TextBox()
            Me.txtZB = New System.Windows.Forms.TextBox()
            Me.lblSig = New System.Windows.Forms.Label()
            Me.txtSigA = New System.Windows.Forms.TextBox()
            Me.txtSigB = New System.Windows.Forms.TextBox()
            Me.lblTau = New System.Windows.Forms.Label()
            Me.txtTauA = New System.Windows.Forms.TextBox()
            Me.txtTauB = New System.Windows.Forms.TextBox()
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
            Me.cboTypeA.Items.AddRange(New Object() {"Fillet", "V", "HV", "PP", "VHV"})
            Me.cboTypeA.Location = New System.Drawing.Point(90, 40)
            Me.cboTypeA.Name = "cboTypeA"
            Me.cboTypeA.Size = New System.Drawing.Size(100, 21)
            Me.cboTypeA.TabIndex = 3
            '
            'cboTypeB
            '
            Me.cboTypeB.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboTypeB.Items.AddRange(New Object() {"Fillet", "V", "HV", "PP", "VHV"})
            Me.cboTypeB.Location = New System.Drawing.Point(200, 40)
            Me.cboTypeB.Name = "cboTypeB"
            Me.cboTypeB.Size = New System.Drawing.Size(100, 21)
            Me.cboTypeB.TabIndex = 4
            '
            'lblT
            '
            Me.lblT.AutoSize = True
            Me.lblT.Location = New System.Drawing.Point(10, 71)
            Me.lblT.Name = "lblT"
            Me.lblT.Text = "t (mm)"
            '
            'txtTA
            '
            Me.txtTA.Location = New System.Drawing.Point(90, 68)
            Me.txtTA.Name = "txtTA"
            Me.txtTA.Size = New System.Drawing.Size(100, 20)
            Me.txtTA.Tag = "Weld A: t"
            Me.txtTA.TabIndex = 6
            '
            'txtTB
            '
            Me.txtTB.Location = New System.Drawing.Point(200, 68)
            Me.txtTB.Name = "txtTB"
            Me.txtTB.Size = New System.Drawing.Size(100, 20)
            Me.txtTB.Tag = "Weld B: t"
            Me.txtTB.TabIndex = 7
            '
            'lblA
            '
            Me.lblA.AutoSize = True
            Me.lblA.Location = New System.Drawing.Point(10, 99)
            Me.lblA.Name = "lblA"
            Me.lblA.Text = "a (mm)"
            '
            'txtAA
            '
            Me.txtAA.Location = New System.Drawing.Point(90, 96)
            Me.txtAA.Name = "txtAA"
            Me.txtAA.Size = New System.Drawing.Size(100, 20)
            Me.txtAA.Tag = "Weld A: a"
            Me.txtAA.TabIndex = 9
            '
            'txtAB
            '
            Me.txtAB.Location = New System.Drawing.Point(200, 96)
            Me.txtAB.Name = "txtAB"
            Me.txtAB.Size = New System.Drawing.Size(100, 20)
            Me.txtAB.Tag = "Weld B: a"
            Me.txtAB.TabIndex = 10
            '
            'lblS
            '
            Me.lblS.AutoSize = True
            Me.lblS.Location = New System.Drawing.Point(10, 127)
            Me.lblS.Name = "lblS"
            Me.lblS.Text = "s (mm)"
            '
            'txtSA
            '
            Me.txtSA.Location = New System.Drawing.Point(90, 124)
            Me.txtSA.Name = "txtSA"
            Me.txtSA.Size = New System.Drawing.Size(100, 20)
            Me.txtSA.Tag = "Weld A: s"
            Me.txtSA.TabIndex = 12
            '
            'txtSB
            '
            Me.txtSB.Location = New System.Drawing.Point(200, 124)
            Me.txtSB.Name = "txtSB"
            Me.txtSB.Size = New System.Drawing.Size(100, 20)
            Me.txtSB.Tag = "Weld B: s"
            Me.txtSB.TabIndex = 13
            '
            'lblZ
            '
            Me.lblZ.AutoSize = True
            Me.lblZ.Location = New System.Drawing.Point(10, 155)
            Me.lblZ.Name = "lblZ"
            Me.lblZ.Text = "z (mm)"
            '
            'txtZA
            '
            Me.txtZA.Location = New System.Drawing.Point(90, 152)
            Me.txtZA.Name = "txtZA"
            Me.txtZA.Size = New System.Drawing.Size(100, 20)
            Me.txtZA.Tag = "Weld A: z"
            Me.txtZA.TabIndex = 15
            '
            'txtZB
            '
            Me.txtZB.Location = New System.Drawing.Point(200, 152)
            Me.txtZB.Name = "txtZB"
            Me.txtZB.Size = New System.Drawing.Size(100, 20)
            Me.txtZB.Tag = "Weld B: z"
            Me.txtZB.TabIndex = 16
            '
            'lblSig
            '
            Me.lblSig.AutoSize = True
            Me.lblSig.Location = New System.Drawing.Point(10, 183)
            Me.lblSig.Name = "lblSig"
            Me.lblSig.Text = "Sig (MPa)"
            '
            'txtSigA
            '
            Me.txtSigA.Location = New System.Drawing.Point(90, 180)
            Me.txtSigA.Name = "txtSigA"
            Me.txtSigA.Size = New System.Drawing.Size(100, 20)
            Me.txtSigA.Tag = "Weld A: Sig"
            Me.txtSigA.TabIndex = 18
            '
            'txtSigB
            '
            Me.txtSigB.Location = New System.Drawing.Point(200, 180)
            Me.txtSigB.Name = "txtSigB"
            Me.txtSigB.Size = New System.Drawing.Size(100, 20)
            Me.txtSigB.Tag = "Weld B: Sig"
            Me.txtSigB.TabIndex = 19
            '
            'lblTau
            '
            Me.lblTau.AutoSize = True
            Me.lblTau.Location = New System.Drawing.Point(10, 211)
            Me.lblTau.Name = "lblTau"
            Me.lblTau.Text = "Tau (MPa)"
            '
            'txtTauA
            '
            Me.txtTauA.Location = New System.Drawing.Point(90, 208)
            Me.txtTauA.Name = "txtTauA"
            Me.txtTauA.Size = New System.Drawing.Size(100, 20)
            Me.txtTauA.Tag = "Weld A: Tau"
            Me.txtTauA.TabIndex = 21
            '
            'txtTauB
            '
            Me.txtTauB.Location = New System.Drawing.Point(200, 208)
            Me.txtTauB.Name = "txtTauB"
            Me.txtTauB.Size = New System.Drawing.Size(100, 20)
            Me.txtTauB.Tag = "Weld B: Tau"
            Me.txtTauB.TabIndex = 22
            '
            'chkSimplified
            '
            Me.chkSimplified.AutoSize = True
            Me.chkSimplified.Location = New System.Drawing.Point(10, 240)
            Me.chkSimplified.Name = "chkSimplified"
            Me.chkSimplified.Text = "Simplified method"
            Me.chkSimplified.TabIndex = 23
            '
            'btnCalculate
            '
            Me.btnCalculate.Location = New System.Drawing.Point(10, 268)
            Me.btnCalculate.Name = "btnCalculate"
            Me.btnCalculate.Size = New System.Drawing.Size(100, 25)
            Me.btnCalculate.Text = "Calculate"
            Me.btnCalculate.TabIndex = 24
            '
            'frmWeldDetail
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(400, 300)
            Me.Controls.Add(Me.lblWeldA)
            Me.Controls.Add(Me.chkB)
            Me.Controls.Add(Me.lblType)
            Me.Controls.Add(Me.cboTypeA)
            Me.Controls.Add(Me.cboTypeB)
            Me.Controls.Add(Me.lblT)
            Me.Controls.Add(Me.txtTA)
            Me.Controls.Add(Me.txtTB)
            Me.Controls.Add(Me.lblA)
            Me.Controls.Add(Me.txtAA)
            Me.Controls.Add(Me.txtAB)
            Me.Controls.Add(Me.lblS)
            Me.Controls.Add(Me.txtSA)
            Me.Controls.Add(Me.txtSB)
            Me.Controls.Add(Me.lblZ)
            Me.Controls.Add(Me.txtZA)
            Me.Controls.Add(Me.txtZB)
            Me.Controls.Add(Me.lblSig)
            Me.Controls.Add(Me.txtSigA)
            Me.Controls.Add(Me.txtSigB)
            Me.Controls.Add(Me.lblTau)
            Me.Controls.Add(Me.txtTauA)
            Me.Controls.Add(Me.txtTauB)
            Me.Controls.Add(Me.chkSimplified)
            Me.Controls.Add(Me.btnCalculate)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Name = "frmWeldDetail"
            Me.Text = "frmWeldDetail"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents lblWeldA As System.Windows.Forms.Label
        Friend WithEvents chkB As System.Windows.Forms.CheckBox
        Friend WithEvents lblType As System.Windows.Forms.Label
        Friend WithEvents cboTypeA As System.Windows.Forms.ComboBox
        Friend WithEvents cboTypeB As System.Windows.Forms.ComboBox
        Friend WithEvents lblT As System.Windows.Forms.Label
        Friend WithEvents txtTA As System.Windows.Forms.TextBox
        Friend WithEvents txtTB As System.Windows.Forms.TextBox
        Friend WithEvents lblA As System.Windows.Forms.Label
        Friend WithEvents txtAA As System.Windows.Forms.TextBox
        Friend WithEvents txtAB As System.Windows.Forms.TextBox
        Friend WithEvents lblS As System.Windows.Forms.Label
        Friend WithEvents txtSA As System.Windows.Forms.TextBox
        Friend WithEvents txtSB As System.Windows.Forms.TextBox
        Friend WithEvents lblZ As System.Windows.Forms.Label
        Friend WithEvents txtZA As System.Windows.Forms.TextBox
        Friend WithEvents txtZB As System.Windows.Forms.TextBox
        Friend WithEvents lblSig As System.Windows.Forms.Label
        Friend WithEvents txtSigA As System.Windows.Forms.TextBox
        Friend WithEvents txtSigB As System.Windows.Forms.TextBox
        Friend WithEvents lblTau As System.Windows.Forms.Label
        Friend WithEvents txtTauA As System.Windows.Forms.TextBox
        Friend WithEvents txtTauB As System.Windows.Forms.TextBox
        Friend WithEvents chkSimplified As System.Windows.Forms.CheckBox
        Friend WithEvents btnCalculate As System.Windows.Forms.Button
    End Class

End Namespace
