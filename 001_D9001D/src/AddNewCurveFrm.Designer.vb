Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class AddNewCurveFrm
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
        Me.Lbl_CurveName = New System.Windows.Forms.Label()
        Me.TxtBx_CurveName = New System.Windows.Forms.TextBox()
        Me.Btn_Curve_OK = New System.Windows.Forms.Button()
        Me.Btn_Curve_Cancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Lbl_CurveName
        '
        Me.Lbl_CurveName.AutoSize = True
        Me.Lbl_CurveName.Location = New System.Drawing.Point(12, 18)
        Me.Lbl_CurveName.Name = "Lbl_CurveName"
        Me.Lbl_CurveName.Size = New System.Drawing.Size(35, 13)
        Me.Lbl_CurveName.TabIndex = 0
        Me.Lbl_CurveName.Text = "Name"
        '
        'TxtBx_CurveName
        '
        Me.TxtBx_CurveName.Location = New System.Drawing.Point(100, 15)
        Me.TxtBx_CurveName.MaxLength = 32
        Me.TxtBx_CurveName.Name = "TxtBx_CurveName"
        Me.TxtBx_CurveName.Size = New System.Drawing.Size(200, 20)
        Me.TxtBx_CurveName.TabIndex = 1
        '
        'Btn_Curve_OK
        '
        Me.Btn_Curve_OK.Location = New System.Drawing.Point(144, 50)
        Me.Btn_Curve_OK.Name = "Btn_Curve_OK"
        Me.Btn_Curve_OK.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Curve_OK.TabIndex = 2
        Me.Btn_Curve_OK.Text = "OK"
        Me.Btn_Curve_OK.UseVisualStyleBackColor = True
        '
        'Btn_Curve_Cancel
        '
        Me.Btn_Curve_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Curve_Cancel.Location = New System.Drawing.Point(225, 50)
        Me.Btn_Curve_Cancel.Name = "Btn_Curve_Cancel"
        Me.Btn_Curve_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Curve_Cancel.TabIndex = 3
        Me.Btn_Curve_Cancel.Text = "Cancel"
        Me.Btn_Curve_Cancel.UseVisualStyleBackColor = True
        '
        'AddNewCurveFrm
        '
        Me.AcceptButton = Me.Btn_Curve_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Curve_Cancel
        Me.ClientSize = New System.Drawing.Size(314, 86)
        Me.Controls.Add(Me.Btn_Curve_Cancel)
        Me.Controls.Add(Me.Btn_Curve_OK)
        Me.Controls.Add(Me.TxtBx_CurveName)
        Me.Controls.Add(Me.Lbl_CurveName)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "AddNewCurveFrm"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Save As"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_CurveName As System.Windows.Forms.Label
    Friend WithEvents TxtBx_CurveName As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Curve_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Curve_Cancel As System.Windows.Forms.Button
End Class
End Namespace
