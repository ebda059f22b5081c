Namespace aWeld

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmWeldJoint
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
            Me.lblSection = New System.Windows.Forms.Label()
            Me.cboSection = New System.Windows.Forms.ComboBox()
            Me.lblN = New System.Windows.Forms.Label()
            Me.txtN = New System.Windows.Forms.TextBox()
            Me.lblMy = New System.Windows.Forms.Label()
            Me.txtMy = New System.Windows.Forms.TextBox()
            Me.lblMz = New System.Windows.Forms.Label()
            Me.txtMz = New System.Windows.Forms.TextBox()
            Me.lblVz = New System.Windows.Forms.Label()
            Me.txtVz = New System.Windows.Forms.TextBox()
            Me.lblVy = New System.Windows.Forms.Label()
            Me.txtVy = New System.Windows.Forms.TextBox()
            Me.lbla1 = New System.Windows.Forms.Label()
            Me.txta1 = New System.Windows.Forms.TextBox()
            Me.cboSide1 = New System.Windows.Forms.ComboBox()
            Me.lbla2 = New System.Windows.Forms.Label()
            Me.txta2 = New System.Windows.Forms.TextBox()
            Me.cboSide2 = New System.Windows.Forms.ComboBox()
            Me.chkCopehole = New System.Windows.Forms.CheckBox()
            Me.txtCopehole = New System.Windows.Forms.TextBox()
            Me.chkEndweld = New System.Windows.Forms.CheckBox()
            Me.chkSimplified = New System.Windows.Forms.CheckBox()
            Me.btnCalculate = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'lblSection
            '
            Me.lblSection.AutoSize = True
            Me.lblSection.Location = New System.Drawing.Point(10, 13)
            Me.lblSection.Name = "lblSection"
            Me.lblSection.TabIndex = 0
            Me.lblSection.Text = "Section"
            '
            'cboSection
            '
            Me.cboSection.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboSection.Location = New System.Drawing.Point(110, 10)
            Me.cboSection.Name = "cboSection"
            Me.cboSection.Size = New System.Drawing.Size(200, 21)
            Me.cboSection.TabIndex = 1
            '
            'lblN
            '
            Me.lblN.AutoSize = True
            Me.lblN.Location = New System.Drawing.Point(10, 43)
            Me.lblN.Name = "lblN"
            Me.lblN.TabIndex = 2
            Me.lblN.Text = "N [kN]"
            '
            'txtN
            '
            Me.txtN.Location = New System.Drawing.Point(110, 40)
            Me.txtN.Name = "txtN"
            Me.txtN.Tag = "N [kN]"
            Me.txtN.Size = New System.Drawing.Size(60, 20)
            Me.txtN.TabIndex = 3
            '
            'lblMy
            '
            Me.lblMy.AutoSize = True
            Me.lblMy.Location = New System.Drawing.Point(10, 69)
            Me.lblMy.Name = "lblMy"
            Me.lblMy.TabIndex = 4
            Me.lblMy.Text = "My [kNm]"
            '
            'txtMy
            '
            Me.txtMy.Location = New System.Drawing.Point(110, 66)
            Me.txtMy.Name = "txtMy"
            Me.txtMy.Tag = "My [kNm]"
            Me.txtMy.Size = New System.Drawing.Size(60, 20)
            Me.txtMy.TabIndex = 5
            '
            'lblMz
            '
            Me.lblMz.AutoSize = True
            Me.lblMz.Location = New System.Drawing.Point(180, 69)
            Me.lblMz.Name = "lblMz"
            Me.lblMz.TabIndex = 6
            Me.lblMz.Text = "Mz [kNm]"
            '
            'txtMz
            '
            Me.txtMz.Location = New System.Drawing.Point(250, 66)
            Me.txtMz.Name = "txtMz"
            Me.txtMz.Tag = "Mz [kNm]"
            Me.txtMz.Size = New System.Drawing.Size(60, 20)
            Me.txtMz.TabIndex = 7
            '
            'lblVz
            '
            Me.lblVz.AutoSize = True
            Me.lblVz.Location = New System.Drawing.Point(10, 95)
            Me.lblVz.Name = "lblVz"
            Me.lblVz.TabIndex = 8
            Me.lblVz.Text = "Vz [kN]"
            '
            'txtVz
            '
            Me.txtVz.Location = New System.Drawing.Point(110, 92)
            Me.txtVz.Name = "txtVz"
            Me.txtVz.Tag = "Vz [kN]"
            Me.txtVz.Size = New System.Drawing.Size(60, 20)
            Me.txtVz.TabIndex = 9
            '
            'lblVy
            '
            Me.lblVy.AutoSize = True
            Me.lblVy.Location = New System.Drawing.Point(180, 95)
            Me.lblVy.Name = "lblVy"
            Me.lblVy.TabIndex = 10
            Me.lblVy.Text = "Vy [kN]"
            '
            'txtVy
            '
            Me.txtVy.Location = New System.Drawing.Point(250, 92)
            Me.txtVy.Name = "txtVy"
            Me.txtVy.Tag = "Vy [kN]"
            Me.txtVy.Size = New System.Drawing.Size(60, 20)
            Me.txtVy.TabIndex = 11
            '
            'lbla1
            '
            Me.lbla1.AutoSize = True
            Me.lbla1.Location = New System.Drawing.Point(10, 129)
            Me.lbla1.Name = "lbla1"
            Me.lbla1.TabIndex = 12
            Me.lbla1.Text = "a1 flange [mm]"
            '
            'txta1
            '
            Me.txta1.Location = New System.Drawing.Point(110, 126)
            Me.txta1.Name = "txta1"
            Me.txta1.Tag = "a1 flange [mm]"
            Me.txta1.Size = New System.Drawing.Size(60, 20)
            Me.txta1.TabIndex = 13
            '
            'cboSide1
            '
            Me.cboSide1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboSide1.Items.AddRange(New Object() {"One face (V)", "Both faces (Fillet)"})
            Me.cboSide1.Location = New System.Drawing.Point(180, 126)
            Me.cboSide1.Name = "cboSide1"
            Me.cboSide1.Size = New System.Drawing.Size(130, 21)
            Me.cboSide1.TabIndex = 14
            '
            'lbla2
            '
            Me.lbla2.AutoSize = True
            Me.lbla2.Location = New System.Drawing.Point(10, 155)
            Me.lbla2.Name = "lbla2"
            Me.lbla2.TabIndex = 15
            Me.lbla2.Text = "a2 web [mm]"
            '
            'txta2
            '
            Me.txta2.Location = New System.Drawing.Point(110, 152)
            Me.txta2.Name = "txta2"
            Me.txta2.Tag = "a2 web [mm]"
            Me.txta2.Size = New System.Drawing.Size(60, 20)
            Me.txta2.TabIndex = 16
            '
            'cboSide2
            '
            Me.cboSide2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboSide2.Items.AddRange(New Object() {"One face (V)", "Both faces (Fillet)"})
            Me.cboSide2.Location = New System.Drawing.Point(180, 152)
            Me.cboSide2.Name = "cboSide2"
            Me.cboSide2.Size = New System.Drawing.Size(130, 21)
            Me.cboSide2.TabIndex = 17
            '
            'chkCopehole
            '
            Me.chkCopehole.AutoSize = True
            Me.chkCopehole.Location = New System.Drawing.Point(10, 186)
            Me.chkCopehole.Name = "chkCopehole"
            Me.chkCopehole.TabIndex = 18
            Me.chkCopehole.Text = "Cope holes, r [mm]"
            '
            'txtCopehole
            '
            Me.txtCopehole.Location = New System.Drawing.Point(180, 184)
            Me.txtCopehole.Name = "txtCopehole"
            Me.txtCopehole.Tag = "Cope holes, r [mm]"
            Me.txtCopehole.Size = New System.Drawing.Size(60, 20)
            Me.txtCopehole.TabIndex = 19
            '
            'chkEndweld
            '
            Me.chkEndweld.AutoSize = True
            Me.chkEndweld.Location = New System.Drawing.Point(10, 212)
            Me.chkEndweld.Name = "chkEndweld"
            Me.chkEndweld.TabIndex = 20
            Me.chkEndweld.Text = "End welds (plate)"
            '
            'chkSimplified
            '
            Me.chkSimplified.AutoSize = True
            Me.chkSimplified.Location = New System.Drawing.Point(10, 238)
            Me.chkSimplified.Name = "chkSimplified"
            Me.chkSimplified.TabIndex = 21
            Me.chkSimplified.Text = "Simplified method (Eq 4.2)"
            '
            'btnCalculate
            '
            Me.btnCalculate.Location = New System.Drawing.Point(10, 272)
            Me.btnCalculate.Name = "btnCalculate"
            Me.btnCalculate.Size = New System.Drawing.Size(100, 23)
            Me.btnCalculate.TabIndex = 22
            Me.btnCalculate.Text = "Calculate"
            Me.btnCalculate.UseVisualStyleBackColor = True
            '
            'frmWeldJoint
            '
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(400, 300)
            Me.Controls.Add(Me.btnCalculate)
            Me.Controls.Add(Me.chkSimplified)
            Me.Controls.Add(Me.chkEndweld)
            Me.Controls.Add(Me.txtCopehole)
            Me.Controls.Add(Me.chkCopehole)
            Me.Controls.Add(Me.cboSide2)
            Me.Controls.Add(Me.txta2)
            Me.Controls.Add(Me.lbla2)
            Me.Controls.Add(Me.cboSide1)
            Me.Controls.Add(Me.txta1)
            Me.Controls.Add(Me.lbla1)
            Me.Controls.Add(Me.txtVy)
            Me.Controls.Add(Me.lblVy)
            Me.Controls.Add(Me.txtVz)
            Me.Controls.Add(Me.lblVz)
            Me.Controls.Add(Me.txtMz)
            Me.Controls.Add(Me.lblMz)
            Me.Controls.Add(Me.txtMy)
            Me.Controls.Add(Me.lblMy)
            Me.Controls.Add(Me.txtN)
            Me.Controls.Add(Me.lblN)
            Me.Controls.Add(Me.cboSection)
            Me.Controls.Add(Me.lblSection)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
            Me.Name = "frmWeldJoint"
            Me.Text = "frmWeldJoint"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents lblSection As System.Windows.Forms.Label
        Friend WithEvents cboSection As System.Windows.Forms.ComboBox
        Friend WithEvents lblN As System.Windows.Forms.Label
        Friend WithEvents txtN As System.Windows.Forms.TextBox
        Friend WithEvents lblMy As System.Windows.Forms.Label
        Friend WithEvents txtMy As System.Windows.Forms.TextBox
        Friend WithEvents lblMz As System.Windows.Forms.Label
        Friend WithEvents txtMz As System.Windows.Forms.TextBox
        Friend WithEvents lblVz As System.Windows.Forms.Label
        Friend WithEvents txtVz As System.Windows.Forms.TextBox
        Friend WithEvents lblVy As System.Windows.Forms.Label
        Friend WithEvents txtVy As System.Windows.Forms.TextBox
        Friend WithEvents lbla1 As System.Windows.Forms.Label
        Friend WithEvents txta1 As System.Windows.Forms.TextBox
        Friend WithEvents cboSide1 As System.Windows.Forms.ComboBox
        Friend WithEvents lbla2 As System.Windows.Forms.Label
        Friend WithEvents txta2 As System.Windows.Forms.TextBox
        Friend WithEvents cboSide2 As System.Windows.Forms.ComboBox
        Friend WithEvents chkCopehole As System.Windows.Forms.CheckBox
        Friend WithEvents txtCopehole As System.Windows.Forms.TextBox
        Friend WithEvents chkEndweld As System.Windows.Forms.CheckBox
        Friend WithEvents chkSimplified As System.Windows.Forms.CheckBox
        Friend WithEvents btnCalculate As System.Windows.Forms.Button
    End Class

End Namespace
