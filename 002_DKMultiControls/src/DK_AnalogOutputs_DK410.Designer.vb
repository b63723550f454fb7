<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_AnalogOutputs_DK410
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
        Me.CmbBx_Fnct_Analog = New System.Windows.Forms.ComboBox()
        Me.Lbl_No_Analog = New System.Windows.Forms.Label()
        Me.NumUpDwn_Min_Analog = New System.Windows.Forms.NumericUpDown()
        Me.NumUpDwn_Max_Analog = New System.Windows.Forms.NumericUpDown()
        Me.Lbl_UnitMin_Analog = New System.Windows.Forms.Label()
        Me.Lbl_UnitMax_Analog = New System.Windows.Forms.Label()
        CType(Me.NumUpDwn_Min_Analog, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Max_Analog, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'CmbBx_Fnct_Analog
        '
        Me.CmbBx_Fnct_Analog.FormattingEnabled = True
        Me.CmbBx_Fnct_Analog.Location = New System.Drawing.Point(53, 9)
        Me.CmbBx_Fnct_Analog.Name = "CmbBx_Fnct_Analog"
        Me.CmbBx_Fnct_Analog.Size = New System.Drawing.Size(130, 21)
        Me.CmbBx_Fnct_Analog.TabIndex = 0
        '
        'Lbl_No_Analog
        '
        Me.Lbl_No_Analog.AutoSize = True
        Me.Lbl_No_Analog.Location = New System.Drawing.Point(23, 12)
        Me.Lbl_No_Analog.Name = "Lbl_No_Analog"
        Me.Lbl_No_Analog.Size = New System.Drawing.Size(13, 13)
        Me.Lbl_No_Analog.TabIndex = 1
        Me.Lbl_No_Analog.Text = "1"
        '
        'NumUpDwn_Min_Analog
        '
        Me.NumUpDwn_Min_Analog.DecimalPlaces = 1
        Me.NumUpDwn_Min_Analog.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Min_Analog.Location = New System.Drawing.Point(217, 10)
        Me.NumUpDwn_Min_Analog.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumUpDwn_Min_Analog.Name = "NumUpDwn_Min_Analog"
        Me.NumUpDwn_Min_Analog.Size = New System.Drawing.Size(80, 20)
        Me.NumUpDwn_Min_Analog.TabIndex = 2
        '
        'NumUpDwn_Max_Analog
        '
        Me.NumUpDwn_Max_Analog.DecimalPlaces = 1
        Me.NumUpDwn_Max_Analog.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_Max_Analog.Location = New System.Drawing.Point(348, 10)
        Me.NumUpDwn_Max_Analog.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.NumUpDwn_Max_Analog.Name = "NumUpDwn_Max_Analog"
        Me.NumUpDwn_Max_Analog.Size = New System.Drawing.Size(80, 20)
        Me.NumUpDwn_Max_Analog.TabIndex = 3
        '
        'Lbl_UnitMin_Analog
        '
        Me.Lbl_UnitMin_Analog.AutoSize = True
        Me.Lbl_UnitMin_Analog.Location = New System.Drawing.Point(303, 12)
        Me.Lbl_UnitMin_Analog.Name = "Lbl_UnitMin_Analog"
        Me.Lbl_UnitMin_Analog.Size = New System.Drawing.Size(14, 13)
        Me.Lbl_UnitMin_Analog.TabIndex = 4
        Me.Lbl_UnitMin_Analog.Text = "V"
        '
        'Lbl_UnitMax_Analog
        '
        Me.Lbl_UnitMax_Analog.AutoSize = True
        Me.Lbl_UnitMax_Analog.Location = New System.Drawing.Point(434, 12)
        Me.Lbl_UnitMax_Analog.Name = "Lbl_UnitMax_Analog"
        Me.Lbl_UnitMax_Analog.Size = New System.Drawing.Size(14, 13)
        Me.Lbl_UnitMax_Analog.TabIndex = 5
        Me.Lbl_UnitMax_Analog.Text = "V"
        '
        'DK_AnalogOutputs_DK410
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Window
        Me.Controls.Add(Me.Lbl_UnitMax_Analog)
        Me.Controls.Add(Me.Lbl_UnitMin_Analog)
        Me.Controls.Add(Me.NumUpDwn_Max_Analog)
        Me.Controls.Add(Me.NumUpDwn_Min_Analog)
        Me.Controls.Add(Me.Lbl_No_Analog)
        Me.Controls.Add(Me.CmbBx_Fnct_Analog)
        Me.Name = "DK_AnalogOutputs_DK410"
        Me.Size = New System.Drawing.Size(487, 42)
        CType(Me.NumUpDwn_Min_Analog, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Max_Analog, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmbBx_Fnct_Analog As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_No_Analog As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Min_Analog As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Max_Analog As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_UnitMin_Analog As System.Windows.Forms.Label
    Friend WithEvents Lbl_UnitMax_Analog As System.Windows.Forms.Label

End Class
