<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_ChannelConfigD430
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
        Me.lbl_Analyser = New System.Windows.Forms.Label()
        Me.nmUpDw_Analyser = New System.Windows.Forms.NumericUpDown()
        Me.lbl_VoltType = New System.Windows.Forms.Label()
        Me.cmb_VoltType = New System.Windows.Forms.ComboBox()
        Me.lbl_KLType = New System.Windows.Forms.Label()
        Me.cmb_KLType = New System.Windows.Forms.ComboBox()
        Me.lbl_Ratio = New System.Windows.Forms.Label()
        Me.nmUpDw_Ratio = New System.Windows.Forms.NumericUpDown()
        Me.lbl_ChnAlarm = New System.Windows.Forms.Label()
        Me.nmUpDw_ChnAlarm = New System.Windows.Forms.NumericUpDown()
        CType(Me.nmUpDw_Analyser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmUpDw_Ratio, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nmUpDw_ChnAlarm, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Analyser
        '
        Me.lbl_Analyser.AutoSize = True
        Me.lbl_Analyser.Location = New System.Drawing.Point(5, 5)
        Me.lbl_Analyser.Name = "lbl_Analyser"
        Me.lbl_Analyser.Size = New System.Drawing.Size(45, 13)
        Me.lbl_Analyser.Text = "Analyser"
        Me.lbl_Analyser.TabIndex = 0
        '
        'nmUpDw_Analyser
        '
        Me.nmUpDw_Analyser.Location = New System.Drawing.Point(5, 22)
        Me.nmUpDw_Analyser.Name = "nmUpDw_Analyser"
        Me.nmUpDw_Analyser.Maximum = New Decimal(New Integer() {15, 0, 0, 0})
        Me.nmUpDw_Analyser.Size = New System.Drawing.Size(60, 20)
        Me.nmUpDw_Analyser.TabIndex = 1
        '
        'lbl_VoltType
        '
        Me.lbl_VoltType.AutoSize = True
        Me.lbl_VoltType.Location = New System.Drawing.Point(70, 5)
        Me.lbl_VoltType.Name = "lbl_VoltType"
        Me.lbl_VoltType.Size = New System.Drawing.Size(45, 13)
        Me.lbl_VoltType.Text = "Voltage"
        Me.lbl_VoltType.TabIndex = 2
        '
        'cmb_VoltType
        '
        Me.cmb_VoltType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_VoltType.FormattingEnabled = True
        Me.cmb_VoltType.Location = New System.Drawing.Point(70, 22)
        Me.cmb_VoltType.Name = "cmb_VoltType"
        Me.cmb_VoltType.Size = New System.Drawing.Size(90, 21)
        Me.cmb_VoltType.TabIndex = 3
        '
        'lbl_KLType
        '
        Me.lbl_KLType.AutoSize = True
        Me.lbl_KLType.Location = New System.Drawing.Point(165, 5)
        Me.lbl_KLType.Name = "lbl_KLType"
        Me.lbl_KLType.Size = New System.Drawing.Size(45, 13)
        Me.lbl_KLType.Text = "Kl"
        Me.lbl_KLType.TabIndex = 4
        '
        'cmb_KLType
        '
        Me.cmb_KLType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmb_KLType.FormattingEnabled = True
        Me.cmb_KLType.Location = New System.Drawing.Point(165, 22)
        Me.cmb_KLType.Name = "cmb_KLType"
        Me.cmb_KLType.Size = New System.Drawing.Size(90, 21)
        Me.cmb_KLType.TabIndex = 5
        '
        'lbl_Ratio
        '
        Me.lbl_Ratio.AutoSize = True
        Me.lbl_Ratio.Location = New System.Drawing.Point(260, 5)
        Me.lbl_Ratio.Name = "lbl_Ratio"
        Me.lbl_Ratio.Size = New System.Drawing.Size(45, 13)
        Me.lbl_Ratio.Text = "Ratio"
        Me.lbl_Ratio.TabIndex = 6
        '
        'nmUpDw_Ratio
        '
        Me.nmUpDw_Ratio.Location = New System.Drawing.Point(260, 22)
        Me.nmUpDw_Ratio.Name = "nmUpDw_Ratio"
        Me.nmUpDw_Ratio.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nmUpDw_Ratio.Size = New System.Drawing.Size(80, 20)
        Me.nmUpDw_Ratio.TabIndex = 7
        '
        'lbl_ChnAlarm
        '
        Me.lbl_ChnAlarm.AutoSize = True
        Me.lbl_ChnAlarm.Location = New System.Drawing.Point(345, 5)
        Me.lbl_ChnAlarm.Name = "lbl_ChnAlarm"
        Me.lbl_ChnAlarm.Size = New System.Drawing.Size(45, 13)
        Me.lbl_ChnAlarm.Text = "Alarm"
        Me.lbl_ChnAlarm.TabIndex = 8
        '
        'nmUpDw_ChnAlarm
        '
        Me.nmUpDw_ChnAlarm.Location = New System.Drawing.Point(345, 22)
        Me.nmUpDw_ChnAlarm.Name = "nmUpDw_ChnAlarm"
        Me.nmUpDw_ChnAlarm.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.nmUpDw_ChnAlarm.Size = New System.Drawing.Size(80, 20)
        Me.nmUpDw_ChnAlarm.TabIndex = 9
        '
        'DK_ChannelConfigD430
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.nmUpDw_ChnAlarm)
        Me.Controls.Add(Me.lbl_ChnAlarm)
        Me.Controls.Add(Me.nmUpDw_Ratio)
        Me.Controls.Add(Me.lbl_Ratio)
        Me.Controls.Add(Me.cmb_KLType)
        Me.Controls.Add(Me.lbl_KLType)
        Me.Controls.Add(Me.cmb_VoltType)
        Me.Controls.Add(Me.lbl_VoltType)
        Me.Controls.Add(Me.nmUpDw_Analyser)
        Me.Controls.Add(Me.lbl_Analyser)
        Me.Name = "DK_ChannelConfigD430"
        Me.Size = New System.Drawing.Size(430, 50)
        CType(Me.nmUpDw_Analyser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmUpDw_Ratio, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nmUpDw_ChnAlarm, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Analyser As System.Windows.Forms.Label
    Friend WithEvents nmUpDw_Analyser As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_VoltType As System.Windows.Forms.Label
    Friend WithEvents cmb_VoltType As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_KLType As System.Windows.Forms.Label
    Friend WithEvents cmb_KLType As System.Windows.Forms.ComboBox
    Friend WithEvents lbl_Ratio As System.Windows.Forms.Label
    Friend WithEvents nmUpDw_Ratio As System.Windows.Forms.NumericUpDown
    Friend WithEvents lbl_ChnAlarm As System.Windows.Forms.Label
    Friend WithEvents nmUpDw_ChnAlarm As System.Windows.Forms.NumericUpDown

End Class
