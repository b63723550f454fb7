Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PassFrm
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
        Me.Lbl_Pass = New System.Windows.Forms.Label()
        Me.TxtBx_Pass = New System.Windows.Forms.TextBox()
        Me.Btn_Pass_OK = New System.Windows.Forms.Button()
        Me.Btn_Pass_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_Pass
        '
        Me.Lbl_Pass.AutoSize = True
        Me.Lbl_Pass.Location = New System.Drawing.Point(12, 18)
        Me.Lbl_Pass.Name = "Lbl_Pass"
        Me.Lbl_Pass.Size = New System.Drawing.Size(53, 13)
        Me.Lbl_Pass.TabIndex = 0
        Me.Lbl_Pass.Text = "Password"
        '
        'TxtBx_Pass
        '
        Me.TxtBx_Pass.Location = New System.Drawing.Point(100, 15)
        Me.TxtBx_Pass.MaxLength = 16
        Me.TxtBx_Pass.Name = "TxtBx_Pass"
        Me.TxtBx_Pass.Size = New System.Drawing.Size(160, 20)
        Me.TxtBx_Pass.TabIndex = 1
        Me.TxtBx_Pass.UseSystemPasswordChar = True
        '
        'Btn_Pass_OK
        '
        Me.Btn_Pass_OK.Location = New System.Drawing.Point(100, 50)
        Me.Btn_Pass_OK.Name = "Btn_Pass_OK"
        Me.Btn_Pass_OK.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Pass_OK.TabIndex = 2
        Me.Btn_Pass_OK.Text = "OK"
        Me.Btn_Pass_OK.UseVisualStyleBackColor = True
        '
        'Btn_Pass_Cancel
        '
        Me.Btn_Pass_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Pass_Cancel.Location = New System.Drawing.Point(185, 50)
        Me.Btn_Pass_Cancel.Name = "Btn_Pass_Cancel"
        Me.Btn_Pass_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Pass_Cancel.TabIndex = 3
        Me.Btn_Pass_Cancel.Text = "Cancel"
        Me.Btn_Pass_Cancel.UseVisualStyleBackColor = True
        '
        'PassFrm
        '
        Me.AcceptButton = Me.Btn_Pass_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Pass_Cancel
        Me.ClientSize = New System.Drawing.Size(274, 86)
        Me.Controls.Add(Me.Btn_Pass_Cancel)
        Me.Controls.Add(Me.Btn_Pass_OK)
        Me.Controls.Add(Me.TxtBx_Pass)
        Me.Controls.Add(Me.Lbl_Pass)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "PassFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Password"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_Pass As System.Windows.Forms.Label
    Friend WithEvents TxtBx_Pass As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Pass_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Pass_Cancel As System.Windows.Forms.Button
End Class
End Namespace
