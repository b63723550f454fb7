<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_ScreenSelection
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
        Me.Pnl_ScreenLook = New System.Windows.Forms.Panel()
        Me.Cmb_Item = New System.Windows.Forms.ComboBox()
        Me.BtnAdd = New System.Windows.Forms.Button()
        Me.Cmb_Size = New System.Windows.Forms.ComboBox()
        Me.Btn_Clear = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Pnl_ScreenLook
        '
        Me.Pnl_ScreenLook.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Pnl_ScreenLook.Location = New System.Drawing.Point(14, 15)
        Me.Pnl_ScreenLook.Name = "Pnl_ScreenLook"
        Me.Pnl_ScreenLook.Size = New System.Drawing.Size(360, 360)
        Me.Pnl_ScreenLook.TabIndex = 0
        '
        'Cmb_Item
        '
        Me.Cmb_Item.FormattingEnabled = True
        Me.Cmb_Item.Location = New System.Drawing.Point(13, 383)
        Me.Cmb_Item.Name = "Cmb_Item"
        Me.Cmb_Item.Size = New System.Drawing.Size(121, 21)
        Me.Cmb_Item.TabIndex = 2
        '
        'BtnAdd
        '
        Me.BtnAdd.Location = New System.Drawing.Point(206, 381)
        Me.BtnAdd.Name = "BtnAdd"
        Me.BtnAdd.Size = New System.Drawing.Size(117, 23)
        Me.BtnAdd.TabIndex = 3
        Me.BtnAdd.Text = "Add"
        Me.BtnAdd.UseVisualStyleBackColor = True
        '
        'Cmb_Size
        '
        Me.Cmb_Size.FormattingEnabled = True
        Me.Cmb_Size.Items.AddRange(New Object() {"1", "2", "4"})
        Me.Cmb_Size.Location = New System.Drawing.Point(140, 383)
        Me.Cmb_Size.Name = "Cmb_Size"
        Me.Cmb_Size.Size = New System.Drawing.Size(60, 21)
        Me.Cmb_Size.TabIndex = 4
        '
        'Btn_Clear
        '
        Me.Btn_Clear.Location = New System.Drawing.Point(329, 381)
        Me.Btn_Clear.Name = "Btn_Clear"
        Me.Btn_Clear.Size = New System.Drawing.Size(45, 23)
        Me.Btn_Clear.TabIndex = 5
        Me.Btn_Clear.Text = "Clear"
        Me.Btn_Clear.UseVisualStyleBackColor = True
        '
        'DK_ScreenSelection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Controls.Add(Me.Btn_Clear)
        Me.Controls.Add(Me.Cmb_Size)
        Me.Controls.Add(Me.BtnAdd)
        Me.Controls.Add(Me.Cmb_Item)
        Me.Controls.Add(Me.Pnl_ScreenLook)
        Me.Name = "DK_ScreenSelection"
        Me.Size = New System.Drawing.Size(388, 412)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Pnl_ScreenLook As System.Windows.Forms.Panel
    Friend WithEvents Cmb_Item As System.Windows.Forms.ComboBox
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents Cmb_Size As System.Windows.Forms.ComboBox
    Friend WithEvents Btn_Clear As System.Windows.Forms.Button

End Class
