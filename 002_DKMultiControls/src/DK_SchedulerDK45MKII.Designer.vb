<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_SchedulerDK45MKII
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
        Me.SuspendLayout()
        '
        'lbl_PrmName
        '
        Me.lbl_PrmName.AutoSize = True
        Me.lbl_PrmName.BackColor = System.Drawing.Color.White
        Me.lbl_PrmName.Location = New System.Drawing.Point(14, 3)
        Me.lbl_PrmName.Name = "lbl_PrmName"
        Me.lbl_PrmName.Size = New System.Drawing.Size(55, 13)
        Me.lbl_PrmName.Text = "Parameter"
        Me.lbl_PrmName.TabIndex = 0
        '
        'DK_SchedulerDK45MKII
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.lbl_PrmName)
        Me.Name = "DK_SchedulerDK45MKII"
        Me.Size = New System.Drawing.Size(440, 916)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_PrmName As System.Windows.Forms.Label

End Class
