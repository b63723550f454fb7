<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_InputControllerD650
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
        Me.Cmb_Latching = New System.Windows.Forms.ComboBox()
        Me.Cmb_Alarm = New System.Windows.Forms.ComboBox()
        Me.Cmb_Sampling = New System.Windows.Forms.ComboBox()
        Me.Cmb_Contact = New System.Windows.Forms.ComboBox()
        Me.Msk_String = New System.Windows.Forms.MaskedTextBox()
        Me.Cmb_Functions = New System.Windows.Forms.ComboBox()
        Me.Cmb_InputDelay = New System.Windows.Forms.ComboBox()
        Me.Lbl_InputNo = New System.Windows.Forms.Label()
        Me.Cmb_SwitchType = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'Cmb_Latching
        '
        Me.Cmb_Latching.FormattingEnabled = True
        Me.Cmb_Latching.Items.AddRange(New Object() {"Non-Latching", "Latching"})
        Me.Cmb_Latching.Location = New System.Drawing.Point(444, 8)
        Me.Cmb_Latching.Name = "Cmb_Latching"
        Me.Cmb_Latching.Size = New System.Drawing.Size(89, 21)
        Me.Cmb_Latching.TabIndex = 2
        '
        'Cmb_Alarm
        '
        Me.Cmb_Alarm.FormattingEnabled = True
        Me.Cmb_Alarm.Items.AddRange(New Object() {"Shutdown", "Load-Dump", "Warning", "Not Used"})
        Me.Cmb_Alarm.Location = New System.Drawing.Point(539, 8)
        Me.Cmb_Alarm.Name = "Cmb_Alarm"
        Me.Cmb_Alarm.Size = New System.Drawing.Size(73, 21)
        Me.Cmb_Alarm.TabIndex = 3
        '
        'Cmb_Sampling
        '
        Me.Cmb_Sampling.Enabled = False
        Me.Cmb_Sampling.FormattingEnabled = True
        Me.Cmb_Sampling.Items.AddRange(New Object() {"Always", "On Engine Running", "Loaded", "Unloaded"})
        Me.Cmb_Sampling.Location = New System.Drawing.Point(618, 8)
        Me.Cmb_Sampling.Name = "Cmb_Sampling"
        Me.Cmb_Sampling.Size = New System.Drawing.Size(96, 21)
        Me.Cmb_Sampling.TabIndex = 4
        '
        'Cmb_Contact
        '
        Me.Cmb_Contact.FormattingEnabled = True
        Me.Cmb_Contact.Items.AddRange(New Object() {"Normally Open", "Normally Close"})
        Me.Cmb_Contact.Location = New System.Drawing.Point(720, 8)
        Me.Cmb_Contact.Name = "Cmb_Contact"
        Me.Cmb_Contact.Size = New System.Drawing.Size(96, 21)
        Me.Cmb_Contact.TabIndex = 5
        '
        'Msk_String
        '
        Me.Msk_String.Enabled = False
        Me.Msk_String.Location = New System.Drawing.Point(249, 9)
        Me.Msk_String.Mask = "CCCCCCCCCCCCCCCCCCCCCC"
        Me.Msk_String.Name = "Msk_String"
        Me.Msk_String.Size = New System.Drawing.Size(189, 20)
        Me.Msk_String.TabIndex = 6
        '
        'Cmb_Functions
        '
        Me.Cmb_Functions.FormattingEnabled = True
        Me.Cmb_Functions.Items.AddRange(New Object() {"a", "b", "c", "d"})
        Me.Cmb_Functions.Location = New System.Drawing.Point(68, 9)
        Me.Cmb_Functions.Name = "Cmb_Functions"
        Me.Cmb_Functions.Size = New System.Drawing.Size(175, 21)
        Me.Cmb_Functions.TabIndex = 7
        '
        'Cmb_InputDelay
        '
        Me.Cmb_InputDelay.FormattingEnabled = True
        Me.Cmb_InputDelay.Items.AddRange(New Object() {"No Delay", "1 Seconds", "10 Seconds", "30 Seconds"})
        Me.Cmb_InputDelay.Location = New System.Drawing.Point(898, 8)
        Me.Cmb_InputDelay.Name = "Cmb_InputDelay"
        Me.Cmb_InputDelay.Size = New System.Drawing.Size(96, 21)
        Me.Cmb_InputDelay.TabIndex = 8
        '
        'Lbl_InputNo
        '
        Me.Lbl_InputNo.BackColor = System.Drawing.Color.White
        Me.Lbl_InputNo.Location = New System.Drawing.Point(3, 10)
        Me.Lbl_InputNo.Name = "Lbl_InputNo"
        Me.Lbl_InputNo.Size = New System.Drawing.Size(59, 19)
        Me.Lbl_InputNo.TabIndex = 9
        Me.Lbl_InputNo.Text = "1"
        Me.Lbl_InputNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Cmb_SwitchType
        '
        Me.Cmb_SwitchType.FormattingEnabled = True
        Me.Cmb_SwitchType.Items.AddRange(New Object() {"Batt (-)", "Batt (+)"})
        Me.Cmb_SwitchType.Location = New System.Drawing.Point(823, 8)
        Me.Cmb_SwitchType.Name = "Cmb_SwitchType"
        Me.Cmb_SwitchType.Size = New System.Drawing.Size(68, 21)
        Me.Cmb_SwitchType.TabIndex = 10
        '
        'DK_InputControllerD650
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.White
        Me.Controls.Add(Me.Cmb_SwitchType)
        Me.Controls.Add(Me.Lbl_InputNo)
        Me.Controls.Add(Me.Cmb_InputDelay)
        Me.Controls.Add(Me.Cmb_Functions)
        Me.Controls.Add(Me.Msk_String)
        Me.Controls.Add(Me.Cmb_Contact)
        Me.Controls.Add(Me.Cmb_Sampling)
        Me.Controls.Add(Me.Cmb_Alarm)
        Me.Controls.Add(Me.Cmb_Latching)
        Me.Name = "DK_InputControllerD650"
        Me.Size = New System.Drawing.Size(1006, 39)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Cmb_Latching As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Alarm As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Sampling As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_Contact As System.Windows.Forms.ComboBox
    Friend WithEvents Msk_String As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Cmb_Functions As System.Windows.Forms.ComboBox
    Friend WithEvents Cmb_InputDelay As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_InputNo As System.Windows.Forms.Label
    Friend WithEvents Cmb_SwitchType As System.Windows.Forms.ComboBox

End Class
