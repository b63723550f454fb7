<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_CheckBox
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
        Me.lbl_PrmName = New System.Windows.Forms.Label()
        Me.chk_Prm = New System.Windows.Forms.CheckBox()
        Me.SuspendLayout()
        '
        'lbl_PrmName
        '
        Me.lbl_PrmName.BackColor = System.Drawing.Color.White
        Me.lbl_PrmName.Location = New System.Drawing.Point(13, 7)
        Me.lbl_PrmName.Name = "lbl_PrmName"
        Me.lbl_PrmName.Size = New System.Drawing.Size(150, 20)
        Me.lbl_PrmName.Text = "Parameter"
        Me.lbl_PrmName.TabIndex = 0
        '
        'chk_Prm
        '
        Me.chk_Prm.AutoSize = True
        Me.chk_Prm.Location = New System.Drawing.Point(165, 7)
        Me.chk_Prm.Name = "chk_Prm"
        Me.chk_Prm.Size = New System.Drawing.Size(15, 14)
        Me.chk_Prm.UseVisualStyleBackColor = True
        Me.chk_Prm.TabIndex = 1
        '
        'DK_CheckBox
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.chk_Prm)
        Me.Controls.Add(Me.lbl_PrmName)
        Me.Name = "DK_CheckBox"
        Me.Size = New System.Drawing.Size(200, 30)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_PrmName As System.Windows.Forms.Label
    Friend WithEvents chk_Prm As System.Windows.Forms.CheckBox

End Class
