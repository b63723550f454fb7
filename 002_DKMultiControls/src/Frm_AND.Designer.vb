<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_AND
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
        Me.lbl_InputNo = New System.Windows.Forms.Label()
        Me.nmUpDw_InputNo = New System.Windows.Forms.NumericUpDown()
        Me.lbl_Input1 = New System.Windows.Forms.Label()
        Me.txt_Input1 = New System.Windows.Forms.TextBox()
        Me.chk_Not1 = New System.Windows.Forms.CheckBox()
        Me.lbl_Input2 = New System.Windows.Forms.Label()
        Me.txt_Input2 = New System.Windows.Forms.TextBox()
        Me.chk_Not2 = New System.Windows.Forms.CheckBox()
        Me.lbl_Input3 = New System.Windows.Forms.Label()
        Me.txt_Input3 = New System.Windows.Forms.TextBox()
        Me.chk_Not3 = New System.Windows.Forms.CheckBox()
        Me.lbl_Input4 = New System.Windows.Forms.Label()
        Me.txt_Input4 = New System.Windows.Forms.TextBox()
        Me.chk_Not4 = New System.Windows.Forms.CheckBox()
        Me.lbl_Input5 = New System.Windows.Forms.Label()
        Me.txt_Input5 = New System.Windows.Forms.TextBox()
        Me.chk_Not5 = New System.Windows.Forms.CheckBox()
        Me.lbl_Input6 = New System.Windows.Forms.Label()
        Me.txt_Input6 = New System.Windows.Forms.TextBox()
        Me.chk_Not6 = New System.Windows.Forms.CheckBox()
        Me.lbl_Input7 = New System.Windows.Forms.Label()
        Me.txt_Input7 = New System.Windows.Forms.TextBox()
        Me.chk_Not7 = New System.Windows.Forms.CheckBox()
        Me.lbl_Input8 = New System.Windows.Forms.Label()
        Me.txt_Input8 = New System.Windows.Forms.TextBox()
        Me.chk_Not8 = New System.Windows.Forms.CheckBox()
        Me.lbl_Output = New System.Windows.Forms.Label()
        Me.txt_Output = New System.Windows.Forms.TextBox()
        Me.chk_OutNot = New System.Windows.Forms.CheckBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        CType(Me.nmUpDw_InputNo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_InputNo
        '
        Me.lbl_InputNo.AutoSize = True
        Me.lbl_InputNo.Location = New System.Drawing.Point(12, 15)
        Me.lbl_InputNo.Name = "lbl_InputNo"
        Me.lbl_InputNo.Size = New System.Drawing.Size(36, 13)
        Me.lbl_InputNo.Text = "Inputs"
        Me.lbl_InputNo.TabIndex = 0
        '
        'nmUpDw_InputNo
        '
        Me.nmUpDw_InputNo.Location = New System.Drawing.Point(120, 12)
        Me.nmUpDw_InputNo.Name = "nmUpDw_InputNo"
        Me.nmUpDw_InputNo.Size = New System.Drawing.Size(60, 20)
        Me.nmUpDw_InputNo.TabIndex = 1
        '
        'lbl_Input1
        '
        Me.lbl_Input1.AutoSize = True
        Me.lbl_Input1.Location = New System.Drawing.Point(12, 45)
        Me.lbl_Input1.Name = "lbl_Input1"
        Me.lbl_Input1.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input1.Text = "Input 1"
        Me.lbl_Input1.TabIndex = 2
        '
        'txt_Input1
        '
        Me.txt_Input1.Location = New System.Drawing.Point(120, 42)
        Me.txt_Input1.Name = "txt_Input1"
        Me.txt_Input1.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input1.TabIndex = 3
        '
        'chk_Not1
        '
        Me.chk_Not1.AutoSize = True
        Me.chk_Not1.Location = New System.Drawing.Point(290, 44)
        Me.chk_Not1.Name = "chk_Not1"
        Me.chk_Not1.Size = New System.Drawing.Size(49, 17)
        Me.chk_Not1.Text = "NOT"
        Me.chk_Not1.UseVisualStyleBackColor = True
        Me.chk_Not1.TabIndex = 4
        '
        'lbl_Input2
        '
        Me.lbl_Input2.AutoSize = True
        Me.lbl_Input2.Location = New System.Drawing.Point(12, 71)
        Me.lbl_Input2.Name = "lbl_Input2"
        Me.lbl_Input2.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input2.Text = "Input 2"
        Me.lbl_Input2.TabIndex = 5
        '
        'txt_Input2
        '
        Me.txt_Input2.Location = New System.Drawing.Point(120, 68)
        Me.txt_Input2.Name = "txt_Input2"
        Me.txt_Input2.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input2.TabIndex = 6
        '
        'chk_Not2
        '
        Me.chk_Not2.AutoSize = True
        Me.chk_Not2.Location = New System.Drawing.Point(290, 70)
        Me.chk_Not2.Name = "chk_Not2"
        Me.chk_Not2.Size = New System.Drawing.Size(49, 17)
        Me.chk_Not2.Text = "NOT"
        Me.chk_Not2.UseVisualStyleBackColor = True
        Me.chk_Not2.TabIndex = 7
        '
        'lbl_Input3
        '
        Me.lbl_Input3.AutoSize = True
        Me.lbl_Input3.Location = New System.Drawing.Point(12, 97)
        Me.lbl_Input3.Name = "lbl_Input3"
        Me.lbl_Input3.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input3.Text = "Input 3"
        Me.lbl_Input3.TabIndex = 8
        '
        'txt_Input3
        '
        Me.txt_Input3.Location = New System.Drawing.Point(120, 94)
        Me.txt_Input3.Name = "txt_Input3"
        Me.txt_Input3.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input3.TabIndex = 9
        '
        'chk_Not3
        '
        Me.chk_Not3.AutoSize = True
        Me.chk_Not3.Location = New System.Drawing.Point(290, 96)
        Me.chk_Not3.Name = "chk_Not3"
        Me.chk_Not3.Size = New System.Drawing.Size(49, 17)
        Me.chk_Not3.Text = "NOT"
        Me.chk_Not3.UseVisualStyleBackColor = True
        Me.chk_Not3.TabIndex = 10
        '
        'lbl_Input4
        '
        Me.lbl_Input4.AutoSize = True
        Me.lbl_Input4.Location = New System.Drawing.Point(12, 123)
        Me.lbl_Input4.Name = "lbl_Input4"
        Me.lbl_Input4.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input4.Text = "Input 4"
        Me.lbl_Input4.TabIndex = 11
        '
        'txt_Input4
        '
        Me.txt_Input4.Location = New System.Drawing.Point(120, 120)
        Me.txt_Input4.Name = "txt_Input4"
        Me.txt_Input4.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input4.TabIndex = 12
        '
        'chk_Not4
        '
        Me.chk_Not4.AutoSize = True
        Me.chk_Not4.Location = New System.Drawing.Point(290, 122)
        Me.chk_Not4.Name = "chk_Not4"
        Me.chk_Not4.Size = New System.Drawing.Size(49, 17)
        Me.chk_Not4.Text = "NOT"
        Me.chk_Not4.UseVisualStyleBackColor = True
        Me.chk_Not4.TabIndex = 13
        '
        'lbl_Input5
        '
        Me.lbl_Input5.AutoSize = True
        Me.lbl_Input5.Location = New System.Drawing.Point(12, 149)
        Me.lbl_Input5.Name = "lbl_Input5"
        Me.lbl_Input5.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input5.Text = "Input 5"
        Me.lbl_Input5.TabIndex = 14
        '
        'txt_Input5
        '
        Me.txt_Input5.Location = New System.Drawing.Point(120, 146)
        Me.txt_Input5.Name = "txt_Input5"
        Me.txt_Input5.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input5.TabIndex = 15
        '
        'chk_Not5
        '
        Me.chk_Not5.AutoSize = True
        Me.chk_Not5.Location = New System.Drawing.Point(290, 148)
        Me.chk_Not5.Name = "chk_Not5"
        Me.chk_Not5.Size = New System.Drawing.Size(49, 17)
        Me.chk_Not5.Text = "NOT"
        Me.chk_Not5.UseVisualStyleBackColor = True
        Me.chk_Not5.TabIndex = 16
        '
        'lbl_Input6
        '
        Me.lbl_Input6.AutoSize = True
        Me.lbl_Input6.Location = New System.Drawing.Point(12, 175)
        Me.lbl_Input6.Name = "lbl_Input6"
        Me.lbl_Input6.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input6.Text = "Input 6"
        Me.lbl_Input6.TabIndex = 17
        '
        'txt_Input6
        '
        Me.txt_Input6.Location = New System.Drawing.Point(120, 172)
        Me.txt_Input6.Name = "txt_Input6"
        Me.txt_Input6.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input6.TabIndex = 18
        '
        'chk_Not6
        '
        Me.chk_Not6.AutoSize = True
        Me.chk_Not6.Location = New System.Drawing.Point(290, 174)
        Me.chk_Not6.Name = "chk_Not6"
        Me.chk_Not6.Size = New System.Drawing.Size(49, 17)
        Me.chk_Not6.Text = "NOT"
        Me.chk_Not6.UseVisualStyleBackColor = True
        Me.chk_Not6.TabIndex = 19
        '
        'lbl_Input7
        '
        Me.lbl_Input7.AutoSize = True
        Me.lbl_Input7.Location = New System.Drawing.Point(12, 201)
        Me.lbl_Input7.Name = "lbl_Input7"
        Me.lbl_Input7.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input7.Text = "Input 7"
        Me.lbl_Input7.TabIndex = 20
        '
        'txt_Input7
        '
        Me.txt_Input7.Location = New System.Drawing.Point(120, 198)
        Me.txt_Input7.Name = "txt_Input7"
        Me.txt_Input7.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input7.TabIndex = 21
        '
        'chk_Not7
        '
        Me.chk_Not7.AutoSize = True
        Me.chk_Not7.Location = New System.Drawing.Point(290, 200)
        Me.chk_Not7.Name = "chk_Not7"
        Me.chk_Not7.Size = New System.Drawing.Size(49, 17)
        Me.chk_Not7.Text = "NOT"
        Me.chk_Not7.UseVisualStyleBackColor = True
        Me.chk_Not7.TabIndex = 22
        '
        'lbl_Input8
        '
        Me.lbl_Input8.AutoSize = True
        Me.lbl_Input8.Location = New System.Drawing.Point(12, 227)
        Me.lbl_Input8.Name = "lbl_Input8"
        Me.lbl_Input8.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input8.Text = "Input 8"
        Me.lbl_Input8.TabIndex = 23
        '
        'txt_Input8
        '
        Me.txt_Input8.Location = New System.Drawing.Point(120, 224)
        Me.txt_Input8.Name = "txt_Input8"
        Me.txt_Input8.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input8.TabIndex = 24
        '
        'chk_Not8
        '
        Me.chk_Not8.AutoSize = True
        Me.chk_Not8.Location = New System.Drawing.Point(290, 226)
        Me.chk_Not8.Name = "chk_Not8"
        Me.chk_Not8.Size = New System.Drawing.Size(49, 17)
        Me.chk_Not8.Text = "NOT"
        Me.chk_Not8.UseVisualStyleBackColor = True
        Me.chk_Not8.TabIndex = 25
        '
        'lbl_Output
        '
        Me.lbl_Output.AutoSize = True
        Me.lbl_Output.Location = New System.Drawing.Point(12, 253)
        Me.lbl_Output.Name = "lbl_Output"
        Me.lbl_Output.Size = New System.Drawing.Size(39, 13)
        Me.lbl_Output.Text = "Output"
        Me.lbl_Output.TabIndex = 26
        '
        'txt_Output
        '
        Me.txt_Output.Location = New System.Drawing.Point(120, 250)
        Me.txt_Output.Name = "txt_Output"
        Me.txt_Output.Size = New System.Drawing.Size(160, 20)
        Me.txt_Output.TabIndex = 27
        '
        'chk_OutNot
        '
        Me.chk_OutNot.AutoSize = True
        Me.chk_OutNot.Location = New System.Drawing.Point(290, 252)
        Me.chk_OutNot.Name = "chk_OutNot"
        Me.chk_OutNot.Size = New System.Drawing.Size(49, 17)
        Me.chk_OutNot.Text = "NOT"
        Me.chk_OutNot.UseVisualStyleBackColor = True
        Me.chk_OutNot.TabIndex = 28
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(124, 288)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        Me.btn_OK.TabIndex = 29
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(205, 288)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        Me.btn_Cancel.TabIndex = 30
        '
        'Frm_AND
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(360, 322)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.chk_OutNot)
        Me.Controls.Add(Me.txt_Output)
        Me.Controls.Add(Me.lbl_Output)
        Me.Controls.Add(Me.chk_Not8)
        Me.Controls.Add(Me.txt_Input8)
        Me.Controls.Add(Me.lbl_Input8)
        Me.Controls.Add(Me.chk_Not7)
        Me.Controls.Add(Me.txt_Input7)
        Me.Controls.Add(Me.lbl_Input7)
        Me.Controls.Add(Me.chk_Not6)
        Me.Controls.Add(Me.txt_Input6)
        Me.Controls.Add(Me.lbl_Input6)
        Me.Controls.Add(Me.chk_Not5)
        Me.Controls.Add(Me.txt_Input5)
        Me.Controls.Add(Me.lbl_Input5)
        Me.Controls.Add(Me.chk_Not4)
        Me.Controls.Add(Me.txt_Input4)
        Me.Controls.Add(Me.lbl_Input4)
        Me.Controls.Add(Me.chk_Not3)
        Me.Controls.Add(Me.txt_Input3)
        Me.Controls.Add(Me.lbl_Input3)
        Me.Controls.Add(Me.chk_Not2)
        Me.Controls.Add(Me.txt_Input2)
        Me.Controls.Add(Me.lbl_Input2)
        Me.Controls.Add(Me.chk_Not1)
        Me.Controls.Add(Me.txt_Input1)
        Me.Controls.Add(Me.lbl_Input1)
        Me.Controls.Add(Me.nmUpDw_InputNo)
        Me.Controls.Add(Me.lbl_InputNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_AND"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Gate"
        CType(Me.nmUpDw_InputNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_InputNo As System.Windows.Forms.Label
    Friend WithEvents nmUpDw_InputNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Input1 As System.Windows.Forms.Label
    Friend WithEvents txt_Input1 As System.Windows.Forms.TextBox
    Friend WithEvents chk_Not1 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Input2 As System.Windows.Forms.Label
    Friend WithEvents txt_Input2 As System.Windows.Forms.TextBox
    Friend WithEvents chk_Not2 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Input3 As System.Windows.Forms.Label
    Friend WithEvents txt_Input3 As System.Windows.Forms.TextBox
    Friend WithEvents chk_Not3 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Input4 As System.Windows.Forms.Label
    Friend WithEvents txt_Input4 As System.Windows.Forms.TextBox
    Friend WithEvents chk_Not4 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Input5 As System.Windows.Forms.Label
    Friend WithEvents txt_Input5 As System.Windows.Forms.TextBox
    Friend WithEvents chk_Not5 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Input6 As System.Windows.Forms.Label
    Friend WithEvents txt_Input6 As System.Windows.Forms.TextBox
    Friend WithEvents chk_Not6 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Input7 As System.Windows.Forms.Label
    Friend WithEvents txt_Input7 As System.Windows.Forms.TextBox
    Friend WithEvents chk_Not7 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Input8 As System.Windows.Forms.Label
    Friend WithEvents txt_Input8 As System.Windows.Forms.TextBox
    Friend WithEvents chk_Not8 As System.Windows.Forms.CheckBox
    Friend WithEvents lbl_Output As System.Windows.Forms.Label
    Friend WithEvents txt_Output As System.Windows.Forms.TextBox
    Friend WithEvents chk_OutNot As System.Windows.Forms.CheckBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button

End Class
