<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_ComboBox_Std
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
        Me.cmBx_Parameters = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'lbl_PrmName
        '
        Me.lbl_PrmName.BackColor = System.Drawing.Color.White
        Me.lbl_PrmName.Location = New System.Drawing.Point(13, 7)
        Me.lbl_PrmName.Name = "lbl_PrmName"
        Me.lbl_PrmName.Size = New System.Drawing.Size(150, 20)
        Me.lbl_PrmName.TabIndex = 5
        Me.lbl_PrmName.Text = "Parameter"
        '
        'cmBx_Parameters
        '
        Me.cmBx_Parameters.FormattingEnabled = True
        Me.cmBx_Parameters.Location = New System.Drawing.Point(165, 7)
        Me.cmBx_Parameters.Name = "cmBx_Parameters"
        Me.cmBx_Parameters.Size = New System.Drawing.Size(181, 21)
        Me.cmBx_Parameters.TabIndex = 6
        '
        'DK_ComboBox_Std
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.cmBx_Parameters)
        Me.Controls.Add(Me.lbl_PrmName)
        Me.Name = "DK_ComboBox_Std"
        Me.Size = New System.Drawing.Size(360, 35)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_PrmName As System.Windows.Forms.Label
    Friend WithEvents cmBx_Parameters As System.Windows.Forms.ComboBox

End Class
