<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_Cond_JUMP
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
        Me.lbl_CondIdx = New System.Windows.Forms.Label()
        Me.nmUpDw_CondIdx = New System.Windows.Forms.NumericUpDown()
        Me.lbl_CondName = New System.Windows.Forms.Label()
        Me.txt_CondName = New System.Windows.Forms.TextBox()
        Me.chk_RelNot = New System.Windows.Forms.CheckBox()
        Me.lbl_JumpAddr = New System.Windows.Forms.Label()
        Me.nmUpDw_JumpAddr = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Output = New System.Windows.Forms.Label()
        Me.txt_Output = New System.Windows.Forms.TextBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        CType(Me.nmUpDw_CondIdx, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmUpDw_JumpAddr, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_CondIdx
        '
        Me.lbl_CondIdx.AutoSize = True
        Me.lbl_CondIdx.Location = New System.Drawing.Point(12, 15)
        Me.lbl_CondIdx.Name = "lbl_CondIdx"
        Me.lbl_CondIdx.Size = New System.Drawing.Size(84, 13)
        Me.lbl_CondIdx.Text = "Condition index"
        Me.lbl_CondIdx.TabIndex = 0
        '
        'nmUpDw_CondIdx
        '
        Me.nmUpDw_CondIdx.Location = New System.Drawing.Point(120, 12)
        Me.nmUpDw_CondIdx.Name = "nmUpDw_CondIdx"
        Me.nmUpDw_CondIdx.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.nmUpDw_CondIdx.Minimum = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nmUpDw_CondIdx.Size = New System.Drawing.Size(60, 20)
        Me.nmUpDw_CondIdx.Value = New Decimal(New Integer() {1, 0, 0, -2147483648})
        Me.nmUpDw_CondIdx.TabIndex = 1
        '
        'lbl_CondName
        '
        Me.lbl_CondName.AutoSize = True
        Me.lbl_CondName.Location = New System.Drawing.Point(12, 45)
        Me.lbl_CondName.Name = "lbl_CondName"
        Me.lbl_CondName.Size = New System.Drawing.Size(51, 13)
        Me.lbl_CondName.Text = "Condition"
        Me.lbl_CondName.TabIndex = 2
        '
        'txt_CondName
        '
        Me.txt_CondName.Location = New System.Drawing.Point(120, 42)
        Me.txt_CondName.Name = "txt_CondName"
        Me.txt_CondName.Size = New System.Drawing.Size(160, 20)
        Me.txt_CondName.TabIndex = 3
        '
        'chk_RelNot
        '
        Me.chk_RelNot.AutoSize = True
        Me.chk_RelNot.Location = New System.Drawing.Point(290, 44)
        Me.chk_RelNot.Name = "chk_RelNot"
        Me.chk_RelNot.Size = New System.Drawing.Size(49, 17)
        Me.chk_RelNot.Text = "NOT"
        Me.chk_RelNot.UseVisualStyleBackColor = True
        Me.chk_RelNot.TabIndex = 4
        '
        'lbl_JumpAddr
        '
        Me.lbl_JumpAddr.AutoSize = True
        Me.lbl_JumpAddr.Location = New System.Drawing.Point(12, 71)
        Me.lbl_JumpAddr.Name = "lbl_JumpAddr"
        Me.lbl_JumpAddr.Size = New System.Drawing.Size(68, 13)
        Me.lbl_JumpAddr.Text = "Jump address"
        Me.lbl_JumpAddr.TabIndex = 5
        '
        'nmUpDw_JumpAddr
        '
        Me.nmUpDw_JumpAddr.Location = New System.Drawing.Point(120, 68)
        Me.nmUpDw_JumpAddr.Name = "nmUpDw_JumpAddr"
        Me.nmUpDw_JumpAddr.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nmUpDw_JumpAddr.Size = New System.Drawing.Size(60, 20)
        Me.nmUpDw_JumpAddr.TabIndex = 6
        '
        'lbl_Output
        '
        Me.lbl_Output.AutoSize = True
        Me.lbl_Output.Location = New System.Drawing.Point(12, 97)
        Me.lbl_Output.Name = "lbl_Output"
        Me.lbl_Output.Size = New System.Drawing.Size(33, 13)
        Me.lbl_Output.Text = "Label"
        Me.lbl_Output.TabIndex = 7
        '
        'txt_Output
        '
        Me.txt_Output.Location = New System.Drawing.Point(120, 94)
        Me.txt_Output.Name = "txt_Output"
        Me.txt_Output.Size = New System.Drawing.Size(160, 20)
        Me.txt_Output.TabIndex = 8
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(124, 130)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        Me.btn_OK.TabIndex = 9
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(205, 130)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        Me.btn_Cancel.TabIndex = 10
        '
        'Frm_Cond_JUMP
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(360, 165)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_Output)
        Me.Controls.Add(Me.lbl_Output)
        Me.Controls.Add(Me.nmUpDw_JumpAddr)
        Me.Controls.Add(Me.lbl_JumpAddr)
        Me.Controls.Add(Me.chk_RelNot)
        Me.Controls.Add(Me.txt_CondName)
        Me.Controls.Add(Me.lbl_CondName)
        Me.Controls.Add(Me.nmUpDw_CondIdx)
        Me.Controls.Add(Me.lbl_CondIdx)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_Cond_JUMP"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Jump"
        CType(Me.nmUpDw_CondIdx, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmUpDw_JumpAddr, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_CondIdx As System.Windows.Forms.Label
    Friend WithEvents nmUpDw_CondIdx As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_CondName As System.Windows.Forms.Label
    Friend WithEvents txt_CondName As System.Windows.Forms.TextBox
    Friend WithEvents chk_RelNot As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_JumpAddr As System.Windows.Forms.Label
    Friend WithEvents nmUpDw_JumpAddr As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Output As System.Windows.Forms.Label
    Friend WithEvents txt_Output As System.Windows.Forms.TextBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button

End Class
