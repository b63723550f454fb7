<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Frm_ARITHMETIC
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
        Me.lbl_Input2 = New System.Windows.Forms.Label()
        Me.txt_Input2 = New System.Windows.Forms.TextBox()
        Me.lbl_Input3 = New System.Windows.Forms.Label()
        Me.txt_Input3 = New System.Windows.Forms.TextBox()
        Me.lbl_Input4 = New System.Windows.Forms.Label()
        Me.txt_Input4 = New System.Windows.Forms.TextBox()
        Me.lbl_Input5 = New System.Windows.Forms.Label()
        Me.txt_Input5 = New System.Windows.Forms.TextBox()
        Me.lbl_Input6 = New System.Windows.Forms.Label()
        Me.txt_Input6 = New System.Windows.Forms.TextBox()
        Me.lbl_Input7 = New System.Windows.Forms.Label()
        Me.txt_Input7 = New System.Windows.Forms.TextBox()
        Me.lbl_Input8 = New System.Windows.Forms.Label()
        Me.txt_Input8 = New System.Windows.Forms.TextBox()
        Me.lbl_Output = New System.Windows.Forms.Label()
        Me.txt_Output = New System.Windows.Forms.TextBox()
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
        'lbl_Input2
        '
        Me.lbl_Input2.AutoSize = True
        Me.lbl_Input2.Location = New System.Drawing.Point(12, 71)
        Me.lbl_Input2.Name = "lbl_Input2"
        Me.lbl_Input2.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input2.Text = "Input 2"
        Me.lbl_Input2.TabIndex = 4
        '
        'txt_Input2
        '
        Me.txt_Input2.Location = New System.Drawing.Point(120, 68)
        Me.txt_Input2.Name = "txt_Input2"
        Me.txt_Input2.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input2.TabIndex = 5
        '
        'lbl_Input3
        '
        Me.lbl_Input3.AutoSize = True
        Me.lbl_Input3.Location = New System.Drawing.Point(12, 97)
        Me.lbl_Input3.Name = "lbl_Input3"
        Me.lbl_Input3.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input3.Text = "Input 3"
        Me.lbl_Input3.TabIndex = 6
        '
        'txt_Input3
        '
        Me.txt_Input3.Location = New System.Drawing.Point(120, 94)
        Me.txt_Input3.Name = "txt_Input3"
        Me.txt_Input3.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input3.TabIndex = 7
        '
        'lbl_Input4
        '
        Me.lbl_Input4.AutoSize = True
        Me.lbl_Input4.Location = New System.Drawing.Point(12, 123)
        Me.lbl_Input4.Name = "lbl_Input4"
        Me.lbl_Input4.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input4.Text = "Input 4"
        Me.lbl_Input4.TabIndex = 8
        '
        'txt_Input4
        '
        Me.txt_Input4.Location = New System.Drawing.Point(120, 120)
        Me.txt_Input4.Name = "txt_Input4"
        Me.txt_Input4.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input4.TabIndex = 9
        '
        'lbl_Input5
        '
        Me.lbl_Input5.AutoSize = True
        Me.lbl_Input5.Location = New System.Drawing.Point(12, 149)
        Me.lbl_Input5.Name = "lbl_Input5"
        Me.lbl_Input5.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input5.Text = "Input 5"
        Me.lbl_Input5.TabIndex = 10
        '
        'txt_Input5
        '
        Me.txt_Input5.Location = New System.Drawing.Point(120, 146)
        Me.txt_Input5.Name = "txt_Input5"
        Me.txt_Input5.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input5.TabIndex = 11
        '
        'lbl_Input6
        '
        Me.lbl_Input6.AutoSize = True
        Me.lbl_Input6.Location = New System.Drawing.Point(12, 175)
        Me.lbl_Input6.Name = "lbl_Input6"
        Me.lbl_Input6.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input6.Text = "Input 6"
        Me.lbl_Input6.TabIndex = 12
        '
        'txt_Input6
        '
        Me.txt_Input6.Location = New System.Drawing.Point(120, 172)
        Me.txt_Input6.Name = "txt_Input6"
        Me.txt_Input6.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input6.TabIndex = 13
        '
        'lbl_Input7
        '
        Me.lbl_Input7.AutoSize = True
        Me.lbl_Input7.Location = New System.Drawing.Point(12, 201)
        Me.lbl_Input7.Name = "lbl_Input7"
        Me.lbl_Input7.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input7.Text = "Input 7"
        Me.lbl_Input7.TabIndex = 14
        '
        'txt_Input7
        '
        Me.txt_Input7.Location = New System.Drawing.Point(120, 198)
        Me.txt_Input7.Name = "txt_Input7"
        Me.txt_Input7.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input7.TabIndex = 15
        '
        'lbl_Input8
        '
        Me.lbl_Input8.AutoSize = True
        Me.lbl_Input8.Location = New System.Drawing.Point(12, 227)
        Me.lbl_Input8.Name = "lbl_Input8"
        Me.lbl_Input8.Size = New System.Drawing.Size(40, 13)
        Me.lbl_Input8.Text = "Input 8"
        Me.lbl_Input8.TabIndex = 16
        '
        'txt_Input8
        '
        Me.txt_Input8.Location = New System.Drawing.Point(120, 224)
        Me.txt_Input8.Name = "txt_Input8"
        Me.txt_Input8.Size = New System.Drawing.Size(160, 20)
        Me.txt_Input8.TabIndex = 17
        '
        'lbl_Output
        '
        Me.lbl_Output.AutoSize = True
        Me.lbl_Output.Location = New System.Drawing.Point(12, 253)
        Me.lbl_Output.Name = "lbl_Output"
        Me.lbl_Output.Size = New System.Drawing.Size(39, 13)
        Me.lbl_Output.Text = "Output"
        Me.lbl_Output.TabIndex = 18
        '
        'txt_Output
        '
        Me.txt_Output.Location = New System.Drawing.Point(120, 250)
        Me.txt_Output.Name = "txt_Output"
        Me.txt_Output.Size = New System.Drawing.Size(160, 20)
        Me.txt_Output.TabIndex = 19
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Location = New System.Drawing.Point(124, 288)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(75, 23)
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        Me.btn_OK.TabIndex = 20
        '
        'btn_Cancel
        '
        Me.btn_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_Cancel.Location = New System.Drawing.Point(205, 288)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.btn_Cancel.Text = "Cancel"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        Me.btn_Cancel.TabIndex = 21
        '
        'Frm_ARITHMETIC
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_Cancel
        Me.ClientSize = New System.Drawing.Size(360, 322)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.txt_Output)
        Me.Controls.Add(Me.lbl_Output)
        Me.Controls.Add(Me.txt_Input8)
        Me.Controls.Add(Me.lbl_Input8)
        Me.Controls.Add(Me.txt_Input7)
        Me.Controls.Add(Me.lbl_Input7)
        Me.Controls.Add(Me.txt_Input6)
        Me.Controls.Add(Me.lbl_Input6)
        Me.Controls.Add(Me.txt_Input5)
        Me.Controls.Add(Me.lbl_Input5)
        Me.Controls.Add(Me.txt_Input4)
        Me.Controls.Add(Me.lbl_Input4)
        Me.Controls.Add(Me.txt_Input3)
        Me.Controls.Add(Me.lbl_Input3)
        Me.Controls.Add(Me.txt_Input2)
        Me.Controls.Add(Me.lbl_Input2)
        Me.Controls.Add(Me.txt_Input1)
        Me.Controls.Add(Me.lbl_Input1)
        Me.Controls.Add(Me.nmUpDw_InputNo)
        Me.Controls.Add(Me.lbl_InputNo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "Frm_ARITHMETIC"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Arithmetic"
        CType(Me.nmUpDw_InputNo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_InputNo As System.Windows.Forms.Label
    Friend WithEvents nmUpDw_InputNo As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_Input1 As System.Windows.Forms.Label
    Friend WithEvents txt_Input1 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input2 As System.Windows.Forms.Label
    Friend WithEvents txt_Input2 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input3 As System.Windows.Forms.Label
    Friend WithEvents txt_Input3 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input4 As System.Windows.Forms.Label
    Friend WithEvents txt_Input4 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input5 As System.Windows.Forms.Label
    Friend WithEvents txt_Input5 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input6 As System.Windows.Forms.Label
    Friend WithEvents txt_Input6 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input7 As System.Windows.Forms.Label
    Friend WithEvents txt_Input7 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Input8 As System.Windows.Forms.Label
    Friend WithEvents txt_Input8 As System.Windows.Forms.TextBox
    Friend WithEvents lbl_Output As System.Windows.Forms.Label
    Friend WithEvents txt_Output As System.Windows.Forms.TextBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button

End Class
