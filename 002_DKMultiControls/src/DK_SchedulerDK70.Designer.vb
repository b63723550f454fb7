<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_SchedulerDK70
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
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbBx_Cnfg_MdExrDay1 = New System.Windows.Forms.ComboBox()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.DtTmPckr_ExrStrTm1 = New System.Windows.Forms.DateTimePicker()
        Me.DtTmPckr_ExrDrtTm1 = New System.Windows.Forms.DateTimePicker()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.DtTmPckr_StrtPrss1 = New System.Windows.Forms.NumericUpDown()
        Me.DtTmPckr_StpPrss1 = New System.Windows.Forms.NumericUpDown()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        CType(Me.DtTmPckr_StrtPrss1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.DtTmPckr_StpPrss1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer1.Location = New System.Drawing.Point(14, 19)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Label2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.CmbBx_Cnfg_MdExrDay1)
        Me.SplitContainer1.Size = New System.Drawing.Size(121, 29)
        Me.SplitContainer1.SplitterDistance = 25
        Me.SplitContainer1.TabIndex = 81
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(4, 7)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(13, 13)
        Me.Label2.TabIndex = 0
        Me.Label2.Text = "1"
        '
        'CmbBx_Cnfg_MdExrDay1
        '
        Me.CmbBx_Cnfg_MdExrDay1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Cnfg_MdExrDay1.FormattingEnabled = True
        Me.CmbBx_Cnfg_MdExrDay1.Items.AddRange(New Object() {"Monday", "Tuesday", "Wednesday", "Thursday", "Friday", "Saturday", "Sunday"})
        Me.CmbBx_Cnfg_MdExrDay1.Location = New System.Drawing.Point(5, 3)
        Me.CmbBx_Cnfg_MdExrDay1.Name = "CmbBx_Cnfg_MdExrDay1"
        Me.CmbBx_Cnfg_MdExrDay1.Size = New System.Drawing.Size(80, 21)
        Me.CmbBx_Cnfg_MdExrDay1.TabIndex = 5
        '
        'SplitContainer2
        '
        Me.SplitContainer2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer2.Location = New System.Drawing.Point(141, 19)
        Me.SplitContainer2.Name = "SplitContainer2"
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.DtTmPckr_ExrStrTm1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.DtTmPckr_ExrDrtTm1)
        Me.SplitContainer2.Size = New System.Drawing.Size(139, 29)
        Me.SplitContainer2.SplitterDistance = 67
        Me.SplitContainer2.TabIndex = 82
        '
        'DtTmPckr_ExrStrTm1
        '
        Me.DtTmPckr_ExrStrTm1.CustomFormat = "HH:mm"
        Me.DtTmPckr_ExrStrTm1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTmPckr_ExrStrTm1.Location = New System.Drawing.Point(3, 4)
        Me.DtTmPckr_ExrStrTm1.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_ExrStrTm1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_ExrStrTm1.Name = "DtTmPckr_ExrStrTm1"
        Me.DtTmPckr_ExrStrTm1.ShowUpDown = True
        Me.DtTmPckr_ExrStrTm1.Size = New System.Drawing.Size(59, 20)
        Me.DtTmPckr_ExrStrTm1.TabIndex = 84
        Me.DtTmPckr_ExrStrTm1.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'DtTmPckr_ExrDrtTm1
        '
        Me.DtTmPckr_ExrDrtTm1.CustomFormat = "HH:mm"
        Me.DtTmPckr_ExrDrtTm1.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTmPckr_ExrDrtTm1.Location = New System.Drawing.Point(4, 4)
        Me.DtTmPckr_ExrDrtTm1.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_ExrDrtTm1.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_ExrDrtTm1.Name = "DtTmPckr_ExrDrtTm1"
        Me.DtTmPckr_ExrDrtTm1.ShowUpDown = True
        Me.DtTmPckr_ExrDrtTm1.Size = New System.Drawing.Size(59, 20)
        Me.DtTmPckr_ExrDrtTm1.TabIndex = 7
        Me.DtTmPckr_ExrDrtTm1.Value = New Date(2000, 1, 1, 0, 0, 0, 0)
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(12, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(29, 13)
        Me.Label1.TabIndex = 83
        Me.Label1.Text = "Num"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(75, 3)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(26, 13)
        Me.Label18.TabIndex = 84
        Me.Label18.Text = "Day"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.Location = New System.Drawing.Point(147, 3)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(55, 13)
        Me.Label19.TabIndex = 85
        Me.Label19.Text = "Start Time"
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(221, 3)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(47, 13)
        Me.Label20.TabIndex = 86
        Me.Label20.Text = "Duration"
        '
        'SplitContainer3
        '
        Me.SplitContainer3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.SplitContainer3.Location = New System.Drawing.Point(286, 19)
        Me.SplitContainer3.Name = "SplitContainer3"
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.DtTmPckr_StrtPrss1)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.DtTmPckr_StpPrss1)
        Me.SplitContainer3.Size = New System.Drawing.Size(137, 29)
        Me.SplitContainer3.SplitterDistance = 64
        Me.SplitContainer3.TabIndex = 87
        '
        'DtTmPckr_StrtPrss1
        '
        Me.DtTmPckr_StrtPrss1.DecimalPlaces = 1
        Me.DtTmPckr_StrtPrss1.Location = New System.Drawing.Point(4, 4)
        Me.DtTmPckr_StrtPrss1.Name = "DtTmPckr_StrtPrss1"
        Me.DtTmPckr_StrtPrss1.Size = New System.Drawing.Size(56, 20)
        Me.DtTmPckr_StrtPrss1.TabIndex = 0
        '
        'DtTmPckr_StpPrss1
        '
        Me.DtTmPckr_StpPrss1.DecimalPlaces = 1
        Me.DtTmPckr_StpPrss1.Location = New System.Drawing.Point(6, 4)
        Me.DtTmPckr_StpPrss1.Name = "DtTmPckr_StpPrss1"
        Me.DtTmPckr_StpPrss1.Size = New System.Drawing.Size(56, 20)
        Me.DtTmPckr_StpPrss1.TabIndex = 16
        '
        'Label21
        '
        Me.Label21.AutoSize = True
        Me.Label21.Location = New System.Drawing.Point(289, 3)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(58, 13)
        Me.Label21.TabIndex = 88
        Me.Label21.Text = "Start Press"
        '
        'Label22
        '
        Me.Label22.AutoSize = True
        Me.Label22.Location = New System.Drawing.Point(357, 3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(58, 13)
        Me.Label22.TabIndex = 89
        Me.Label22.Text = "Stop Press"
        '
        'DK_SchedulerDK70
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.Controls.Add(Me.Label22)
        Me.Controls.Add(Me.Label21)
        Me.Controls.Add(Me.SplitContainer3)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.SplitContainer2)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "DK_SchedulerDK70"
        Me.Size = New System.Drawing.Size(436, 56)
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel1.PerformLayout()
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer2.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        CType(Me.SplitContainer3, System.ComponentModel.ISupportInitialize).EndInit()
        Me.SplitContainer3.ResumeLayout(False)
        CType(Me.DtTmPckr_StrtPrss1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.DtTmPckr_StpPrss1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Cnfg_MdExrDay1 As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrStrTm1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents Label21 As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents DtTmPckr_StrtPrss1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents DtTmPckr_StpPrss1 As System.Windows.Forms.NumericUpDown

End Class
