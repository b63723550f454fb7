<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_MaskedBoxControl
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.lbl_PrmName = New System.Windows.Forms.Label
        Me.Msk_txtAddr = New System.Windows.Forms.MaskedTextBox
        Me.SuspendLayout()
        '
        'lbl_PrmName
        '
        Me.lbl_PrmName.BackColor = System.Drawing.Color.White
        Me.lbl_PrmName.Location = New System.Drawing.Point(12, 9)
        Me.lbl_PrmName.Name = "lbl_PrmName"
        Me.lbl_PrmName.Size = New System.Drawing.Size(150, 20)
        Me.lbl_PrmName.TabIndex = 5
        Me.lbl_PrmName.Text = "Parameter"
        '
        'Msk_txtAddr
        '
        Me.Msk_txtAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Msk_txtAddr.Location = New System.Drawing.Point(170, 9)
        Me.Msk_txtAddr.Name = "Msk_txtAddr"
        Me.Msk_txtAddr.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.Msk_txtAddr.Size = New System.Drawing.Size(224, 20)
        Me.Msk_txtAddr.TabIndex = 6
        Me.Msk_txtAddr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'DK_MaskedBoxControl
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Msk_txtAddr)
        Me.Controls.Add(Me.lbl_PrmName)
        Me.Name = "DK_MaskedBoxControl"
        Me.Size = New System.Drawing.Size(405, 39)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_PrmName As System.Windows.Forms.Label
    Friend WithEvents Msk_txtAddr As System.Windows.Forms.MaskedTextBox

End Class
