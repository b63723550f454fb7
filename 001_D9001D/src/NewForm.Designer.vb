Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class NewForm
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
        Me.Btn_ReadDevice = New System.Windows.Forms.Button()
        Me.Btn_WriteDevice = New System.Windows.Forms.Button()
        Me.TxtBx_Adr = New System.Windows.Forms.TextBox()
        Me.TxtBx_Word = New System.Windows.Forms.TextBox()
        Me.TxtBx_Block = New System.Windows.Forms.TextBox()
        Me.Btn_Set_MB = New System.Windows.Forms.Button()
        Me.List_Element = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'Btn_ReadDevice
        '
        Me.Btn_ReadDevice.Location = New System.Drawing.Point(124, 42)
        Me.Btn_ReadDevice.Name = "Btn_ReadDevice"
        Me.Btn_ReadDevice.Size = New System.Drawing.Size(110, 23)
        Me.Btn_ReadDevice.TabIndex = 0
        Me.Btn_ReadDevice.Text = "ReadFormDevice"
        Me.Btn_ReadDevice.UseVisualStyleBackColor = True
        '
        'Btn_WriteDevice
        '
        Me.Btn_WriteDevice.Location = New System.Drawing.Point(124, 68)
        Me.Btn_WriteDevice.Name = "Btn_WriteDevice"
        Me.Btn_WriteDevice.Size = New System.Drawing.Size(110, 23)
        Me.Btn_WriteDevice.TabIndex = 1
        Me.Btn_WriteDevice.Text = "WriteToDevice"
        Me.Btn_WriteDevice.UseVisualStyleBackColor = True
        Me.Btn_WriteDevice.Visible = False
        '
        'TxtBx_Adr
        '
        Me.TxtBx_Adr.Location = New System.Drawing.Point(12, 18)
        Me.TxtBx_Adr.Name = "TxtBx_Adr"
        Me.TxtBx_Adr.Size = New System.Drawing.Size(100, 20)
        Me.TxtBx_Adr.TabIndex = 2
        '
        'TxtBx_Word
        '
        Me.TxtBx_Word.Location = New System.Drawing.Point(12, 44)
        Me.TxtBx_Word.Name = "TxtBx_Word"
        Me.TxtBx_Word.Size = New System.Drawing.Size(100, 20)
        Me.TxtBx_Word.TabIndex = 3
        '
        'TxtBx_Block
        '
        Me.TxtBx_Block.Location = New System.Drawing.Point(12, 70)
        Me.TxtBx_Block.Name = "TxtBx_Block"
        Me.TxtBx_Block.Size = New System.Drawing.Size(100, 20)
        Me.TxtBx_Block.TabIndex = 4
        '
        'Btn_Set_MB
        '
        Me.Btn_Set_MB.Location = New System.Drawing.Point(124, 16)
        Me.Btn_Set_MB.Name = "Btn_Set_MB"
        Me.Btn_Set_MB.Size = New System.Drawing.Size(110, 23)
        Me.Btn_Set_MB.TabIndex = 5
        Me.Btn_Set_MB.Text = "Set MB"
        Me.Btn_Set_MB.UseVisualStyleBackColor = True
        '
        'List_Element
        '
        Me.List_Element.FormattingEnabled = True
        Me.List_Element.Location = New System.Drawing.Point(255, 16)
        Me.List_Element.Name = "List_Element"
        Me.List_Element.Size = New System.Drawing.Size(262, 238)
        Me.List_Element.TabIndex = 6
        '
        'NewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(532, 262)
        Me.Controls.Add(Me.List_Element)
        Me.Controls.Add(Me.Btn_Set_MB)
        Me.Controls.Add(Me.TxtBx_Block)
        Me.Controls.Add(Me.TxtBx_Word)
        Me.Controls.Add(Me.TxtBx_Adr)
        Me.Controls.Add(Me.Btn_WriteDevice)
        Me.Controls.Add(Me.Btn_ReadDevice)
        Me.Name = "NewForm"
        Me.Text = "NewForm"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Btn_ReadDevice As System.Windows.Forms.Button
    Friend WithEvents Btn_WriteDevice As System.Windows.Forms.Button
    Friend WithEvents TxtBx_Adr As System.Windows.Forms.TextBox
    Friend WithEvents TxtBx_Word As System.Windows.Forms.TextBox
    Friend WithEvents TxtBx_Block As System.Windows.Forms.TextBox
    Friend WithEvents Btn_Set_MB As System.Windows.Forms.Button
    Friend WithEvents List_Element As System.Windows.Forms.ListBox
End Class
End Namespace
