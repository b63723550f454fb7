Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class usrCounter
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
        Me.lbl_Text = New System.Windows.Forms.Label
        Me.lbl_value = New System.Windows.Forms.Label
        Me.Lbl_unit = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lbl_Text
        '
        Me.lbl_Text.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Text.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_Text.Location = New System.Drawing.Point(0, 0)
        Me.lbl_Text.Name = "lbl_Text"
        Me.lbl_Text.Size = New System.Drawing.Size(250, 30)
        Me.lbl_Text.TabIndex = 0
        Me.lbl_Text.Text = "kWh"
        Me.lbl_Text.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_value
        '
        Me.lbl_value.BackColor = System.Drawing.Color.Transparent
        Me.lbl_value.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_value.Location = New System.Drawing.Point(0, 32)
        Me.lbl_value.Name = "lbl_value"
        Me.lbl_value.Size = New System.Drawing.Size(200, 30)
        Me.lbl_value.TabIndex = 1
        Me.lbl_value.Text = "0.0"
        Me.lbl_value.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_unit
        '
        Me.Lbl_unit.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_unit.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_unit.Location = New System.Drawing.Point(198, 32)
        Me.Lbl_unit.Name = "Lbl_unit"
        Me.Lbl_unit.Size = New System.Drawing.Size(50, 30)
        Me.Lbl_unit.TabIndex = 2
        Me.Lbl_unit.Text = "kWh"
        Me.Lbl_unit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'usrCounter
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.AutoSize = True
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Lbl_unit)
        Me.Controls.Add(Me.lbl_value)
        Me.Controls.Add(Me.lbl_Text)
        Me.Name = "usrCounter"
        Me.Size = New System.Drawing.Size(253, 64)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lbl_Text As System.Windows.Forms.Label
    Friend WithEvents lbl_value As System.Windows.Forms.Label
    Friend WithEvents Lbl_unit As System.Windows.Forms.Label

End Class
End Namespace
