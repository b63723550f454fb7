Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmLogo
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
        Me.PicBx_Logo = New System.Windows.Forms.PictureBox()
        Me.Btn_Logo_Open = New System.Windows.Forms.Button()
        Me.Lbl_Logo_Threshold = New System.Windows.Forms.Label()
        Me.NumUpDwn_Logo_Threshold = New System.Windows.Forms.NumericUpDown()
        Me.Btn_Logo_OK = New System.Windows.Forms.Button()
        Me.Btn_Logo_Cancel = New System.Windows.Forms.Button()
        Me.OpnFlDlg_Logo = New System.Windows.Forms.OpenFileDialog()
        CType(Me.PicBx_Logo, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Logo_Threshold, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PicBx_Logo
        '
        Me.PicBx_Logo.BackColor = System.Drawing.Color.White
        Me.PicBx_Logo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.PicBx_Logo.Location = New System.Drawing.Point(12, 12)
        Me.PicBx_Logo.Name = "PicBx_Logo"
        Me.PicBx_Logo.Size = New System.Drawing.Size(258, 130)
        Me.PicBx_Logo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.PicBx_Logo.TabIndex = 0
        Me.PicBx_Logo.TabStop = False
        '
        'Btn_Logo_Open
        '
        Me.Btn_Logo_Open.Location = New System.Drawing.Point(12, 152)
        Me.Btn_Logo_Open.Name = "Btn_Logo_Open"
        Me.Btn_Logo_Open.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Logo_Open.TabIndex = 1
        Me.Btn_Logo_Open.Text = "Open"
        Me.Btn_Logo_Open.UseVisualStyleBackColor = True
        '
        'Lbl_Logo_Threshold
        '
        Me.Lbl_Logo_Threshold.AutoSize = True
        Me.Lbl_Logo_Threshold.Location = New System.Drawing.Point(100, 157)
        Me.Lbl_Logo_Threshold.Name = "Lbl_Logo_Threshold"
        Me.Lbl_Logo_Threshold.Size = New System.Drawing.Size(54, 13)
        Me.Lbl_Logo_Threshold.TabIndex = 2
        Me.Lbl_Logo_Threshold.Text = "Threshold"
        '
        'NumUpDwn_Logo_Threshold
        '
        Me.NumUpDwn_Logo_Threshold.Location = New System.Drawing.Point(200, 154)
        Me.NumUpDwn_Logo_Threshold.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_Logo_Threshold.Name = "NumUpDwn_Logo_Threshold"
        Me.NumUpDwn_Logo_Threshold.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Logo_Threshold.TabIndex = 3
        Me.NumUpDwn_Logo_Threshold.Value = New Decimal(New Integer() {128, 0, 0, 0})
        '
        'Btn_Logo_OK
        '
        Me.Btn_Logo_OK.Location = New System.Drawing.Point(114, 187)
        Me.Btn_Logo_OK.Name = "Btn_Logo_OK"
        Me.Btn_Logo_OK.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Logo_OK.TabIndex = 4
        Me.Btn_Logo_OK.Text = "OK"
        Me.Btn_Logo_OK.UseVisualStyleBackColor = True
        '
        'Btn_Logo_Cancel
        '
        Me.Btn_Logo_Cancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Btn_Logo_Cancel.Location = New System.Drawing.Point(195, 187)
        Me.Btn_Logo_Cancel.Name = "Btn_Logo_Cancel"
        Me.Btn_Logo_Cancel.Size = New System.Drawing.Size(75, 23)
        Me.Btn_Logo_Cancel.TabIndex = 5
        Me.Btn_Logo_Cancel.Text = "Cancel"
        Me.Btn_Logo_Cancel.UseVisualStyleBackColor = True
        '
        'OpnFlDlg_Logo
        '
        Me.OpnFlDlg_Logo.Filter = "Images|*.bmp;*.png;*.jpg;*.jpeg;*.gif"
        '
        'frmLogo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Btn_Logo_Cancel
        Me.ClientSize = New System.Drawing.Size(282, 222)
        Me.Controls.Add(Me.Btn_Logo_Cancel)
        Me.Controls.Add(Me.Btn_Logo_OK)
        Me.Controls.Add(Me.NumUpDwn_Logo_Threshold)
        Me.Controls.Add(Me.Lbl_Logo_Threshold)
        Me.Controls.Add(Me.Btn_Logo_Open)
        Me.Controls.Add(Me.PicBx_Logo)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmLogo"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Upload Logo"
        CType(Me.PicBx_Logo, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Logo_Threshold, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents PicBx_Logo As System.Windows.Forms.PictureBox
    Friend WithEvents Btn_Logo_Open As System.Windows.Forms.Button
    Friend WithEvents Lbl_Logo_Threshold As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Logo_Threshold As System.Windows.Forms.NumericUpDown
    Friend WithEvents Btn_Logo_OK As System.Windows.Forms.Button
    Friend WithEvents Btn_Logo_Cancel As System.Windows.Forms.Button
    Friend WithEvents OpnFlDlg_Logo As System.Windows.Forms.OpenFileDialog
End Class
End Namespace
