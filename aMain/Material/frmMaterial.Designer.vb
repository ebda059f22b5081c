Namespace Material

    <Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
    Partial Class frmMaterial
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
            Me.lblGrade = New System.Windows.Forms.Label()
            Me.cboGrade = New System.Windows.Forms.ComboBox()
            Me.lblProps = New System.Windows.Forms.Label()
            Me.btnOK = New System.Windows.Forms.Button()
            Me.btnCancel = New System.Windows.Forms.Button()
            Me.SuspendLayout()
            '
            'lblGrade
            '
            Me.lblGrade.AutoSize = True
            Me.lblGrade.Location = New System.Drawing.Point(12, 15)
            Me.lblGrade.Name = "lblGrade"
            Me.lblGrade.Text = "Steel grade"
            '
            'cboGrade
            '
            Me.cboGrade.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
            Me.cboGrade.Location = New System.Drawing.Point(100, 12)
            Me.cboGrade.Name = "cboGrade"
            Me.cboGrade.Size = New System.Drawing.Size(120, 21)
            Me.cboGrade.TabIndex = 0
            '
            'lblProps
            '
            Me.lblProps.Location = New System.Drawing.Point(12, 45)
            Me.lblProps.Name = "lblProps"
            Me.lblProps.Size = New System.Drawing.Size(306, 90)
            '
            'btnOK
            '
            Me.btnOK.Location = New System.Drawing.Point(162, 145)
            Me.btnOK.Name = "btnOK"
            Me.btnOK.Size = New System.Drawing.Size(75, 23)
            Me.btnOK.TabIndex = 1
            Me.btnOK.Text = "OK"
            '
            'btnCancel
            '
            Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.btnCancel.Location = New System.Drawing.Point(243, 145)
            Me.btnCancel.Name = "btnCancel"
            Me.btnCancel.Size = New System.Drawing.Size(75, 23)
            Me.btnCancel.TabIndex = 2
            Me.btnCancel.Text = "Cancel"
            '
            'frmMaterial
            '
            Me.AcceptButton = Me.btnOK
            Me.CancelButton = Me.btnCancel
            Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
            Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
            Me.ClientSize = New System.Drawing.Size(330, 180)
            Me.Controls.Add(Me.lblGrade)
            Me.Controls.Add(Me.cboGrade)
            Me.Controls.Add(Me.lblProps)
            Me.Controls.Add(Me.btnOK)
            Me.Controls.Add(Me.btnCancel)
            Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
            Me.MaximizeBox = False
            Me.MinimizeBox = False
            Me.Name = "frmMaterial"
            Me.ShowInTaskbar = False
            Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
            Me.Text = "Material Steel"
            Me.ResumeLayout(False)
            Me.PerformLayout()

        End Sub

        Friend WithEvents lblGrade As System.Windows.Forms.Label
        Friend WithEvents cboGrade As System.Windows.Forms.ComboBox
        Friend WithEvents lblProps As System.Windows.Forms.Label
        Friend WithEvents btnOK As System.Windows.Forms.Button
        Friend WithEvents btnCancel As System.Windows.Forms.Button
    End Class

End Namespace
