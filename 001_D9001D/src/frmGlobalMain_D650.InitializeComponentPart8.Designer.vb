Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        '
        'TableLayoutPanel3
        '
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_Qvar, 0, 8)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Val_Pwatt, 1, 7)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_Pwatt, 0, 7)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Val_Cos, 1, 6)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_Cos, 0, 6)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Val_I_Irms, 1, 5)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_I_Irms, 0, 5)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Val_V_Vrms, 1, 4)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_V_Vrms, 0, 4)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Val_Perc_Pout, 1, 3)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_Perc_Pout, 0, 3)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Val_V_Vpfc, 1, 2)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_V_Vpfc, 0, 2)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Val_I_Iout, 1, 1)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_I_Iout, 0, 1)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Val_V_Vout, 1, 0)
        TableLayoutPanel3.Controls.Add(Lbl_Rec3_Nm_V_Vout, 0, 0)
        TableLayoutPanel3.Location = New System.Drawing.Point(20, 46)
        TableLayoutPanel3.Name = "TableLayoutPanel3"
        TableLayoutPanel3.RowCount = RqstEvntScd
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel3.Size = New System.Drawing.Size(216, 325)
        TableLayoutPanel3.TabIndex = 25
        '
        'Lbl_Rec3_Val_Sva
        '
        Lbl_Rec3_Val_Sva.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_Sva.Location = New System.Drawing.Point(77, 289)
        Lbl_Rec3_Val_Sva.Name = "Lbl_Rec3_Val_Sva"
        Lbl_Rec3_Val_Sva.Size = New System.Drawing.Size(135, 35)
        Lbl_Rec3_Val_Sva.TabIndex = 22
        Lbl_Rec3_Val_Sva.Text = "0.00VA"
        Lbl_Rec3_Val_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_Sva
        '
        Lbl_Rec3_Nm_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_Sva.Location = New System.Drawing.Point(4, 289)
        Lbl_Rec3_Nm_Sva.Name = "Lbl_Rec3_Nm_Sva"
        Lbl_Rec3_Nm_Sva.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_Sva.TabIndex = 21
        Lbl_Rec3_Nm_Sva.Text = "Sva"
        Lbl_Rec3_Nm_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_Qvar
        '
        Lbl_Rec3_Val_Qvar.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_Qvar.Location = New System.Drawing.Point(77, 257)
        Lbl_Rec3_Val_Qvar.Name = "Lbl_Rec3_Val_Qvar"
        Lbl_Rec3_Val_Qvar.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_Qvar.TabIndex = 20
        Lbl_Rec3_Val_Qvar.Text = "0.00VAr"
        Lbl_Rec3_Val_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_Qvar
        '
        Lbl_Rec3_Nm_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_Qvar.Location = New System.Drawing.Point(4, 257)
        Lbl_Rec3_Nm_Qvar.Name = "Lbl_Rec3_Nm_Qvar"
        Lbl_Rec3_Nm_Qvar.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_Qvar.TabIndex = 19
        Lbl_Rec3_Nm_Qvar.Text = "Qvar"
        Lbl_Rec3_Nm_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_Pwatt
        '
        Lbl_Rec3_Val_Pwatt.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_Pwatt.Location = New System.Drawing.Point(77, 225)
        Lbl_Rec3_Val_Pwatt.Name = "Lbl_Rec3_Val_Pwatt"
        Lbl_Rec3_Val_Pwatt.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_Pwatt.TabIndex = 18
        Lbl_Rec3_Val_Pwatt.Text = "0.00Watt"
        Lbl_Rec3_Val_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_Pwatt
        '
        Lbl_Rec3_Nm_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_Pwatt.Location = New System.Drawing.Point(4, 225)
        Lbl_Rec3_Nm_Pwatt.Name = "Lbl_Rec3_Nm_Pwatt"
        Lbl_Rec3_Nm_Pwatt.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_Pwatt.TabIndex = 17
        Lbl_Rec3_Nm_Pwatt.Text = "Pwatt"
        Lbl_Rec3_Nm_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_Cos
        '
        Lbl_Rec3_Val_Cos.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_Cos.Location = New System.Drawing.Point(77, 193)
        Lbl_Rec3_Val_Cos.Name = "Lbl_Rec3_Val_Cos"
        Lbl_Rec3_Val_Cos.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_Cos.TabIndex = 16
        Lbl_Rec3_Val_Cos.Text = "0.0000Cap"
        Lbl_Rec3_Val_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_Cos
        '
        Lbl_Rec3_Nm_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_Cos.Location = New System.Drawing.Point(4, 193)
        Lbl_Rec3_Nm_Cos.Name = "Lbl_Rec3_Nm_Cos"
        Lbl_Rec3_Nm_Cos.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_Cos.TabIndex = 15
        Lbl_Rec3_Nm_Cos.Text = "Cos"
        Lbl_Rec3_Nm_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_I_Irms
        '
        Lbl_Rec3_Val_I_Irms.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_I_Irms.Location = New System.Drawing.Point(77, 161)
        Lbl_Rec3_Val_I_Irms.Name = "Lbl_Rec3_Val_I_Irms"
        Lbl_Rec3_Val_I_Irms.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_I_Irms.TabIndex = 14
        Lbl_Rec3_Val_I_Irms.Text = "0.00A"
        Lbl_Rec3_Val_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_I_Irms
        '
        Lbl_Rec3_Nm_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_I_Irms.Location = New System.Drawing.Point(4, 161)
        Lbl_Rec3_Nm_I_Irms.Name = "Lbl_Rec3_Nm_I_Irms"
        Lbl_Rec3_Nm_I_Irms.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_I_Irms.TabIndex = 13
        Lbl_Rec3_Nm_I_Irms.Text = "Irms"
        Lbl_Rec3_Nm_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_V_Vrms
        '
        Lbl_Rec3_Val_V_Vrms.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_V_Vrms.Location = New System.Drawing.Point(77, 129)
        Lbl_Rec3_Val_V_Vrms.Name = "Lbl_Rec3_Val_V_Vrms"
        Lbl_Rec3_Val_V_Vrms.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_V_Vrms.TabIndex = 12
        Lbl_Rec3_Val_V_Vrms.Text = "0.00V"
        Lbl_Rec3_Val_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_V_Vrms
        '
        Lbl_Rec3_Nm_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_V_Vrms.Location = New System.Drawing.Point(4, 129)
        Lbl_Rec3_Nm_V_Vrms.Name = "Lbl_Rec3_Nm_V_Vrms"
        Lbl_Rec3_Nm_V_Vrms.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_V_Vrms.TabIndex = 11
        Lbl_Rec3_Nm_V_Vrms.Text = "Vrms"
        Lbl_Rec3_Nm_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_Perc_Pout
        '
        Lbl_Rec3_Val_Perc_Pout.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_Perc_Pout.Location = New System.Drawing.Point(77, 97)
        Lbl_Rec3_Val_Perc_Pout.Name = "Lbl_Rec3_Val_Perc_Pout"
        Lbl_Rec3_Val_Perc_Pout.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_Perc_Pout.TabIndex = RqstEvntScd
        Lbl_Rec3_Val_Perc_Pout.Text = "0.00%"
        Lbl_Rec3_Val_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_Perc_Pout
        '
        Lbl_Rec3_Nm_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_Perc_Pout.Location = New System.Drawing.Point(4, 97)
        Lbl_Rec3_Nm_Perc_Pout.Name = "Lbl_Rec3_Nm_Perc_Pout"
        Lbl_Rec3_Nm_Perc_Pout.Size = New System.Drawing.Size(66, 23)
        Lbl_Rec3_Nm_Perc_Pout.TabIndex = 9
        Lbl_Rec3_Nm_Perc_Pout.Text = "%Pout"
        Lbl_Rec3_Nm_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_V_Vpfc
        '
        Lbl_Rec3_Val_V_Vpfc.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_V_Vpfc.Location = New System.Drawing.Point(77, 65)
        Lbl_Rec3_Val_V_Vpfc.Name = "Lbl_Rec3_Val_V_Vpfc"
        Lbl_Rec3_Val_V_Vpfc.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_V_Vpfc.TabIndex = 8
        Lbl_Rec3_Val_V_Vpfc.Text = "0.00V"
        Lbl_Rec3_Val_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_V_Vpfc
        '
        Lbl_Rec3_Nm_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_V_Vpfc.Location = New System.Drawing.Point(4, 65)
        Lbl_Rec3_Nm_V_Vpfc.Name = "Lbl_Rec3_Nm_V_Vpfc"
        Lbl_Rec3_Nm_V_Vpfc.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_V_Vpfc.TabIndex = 7
        Lbl_Rec3_Nm_V_Vpfc.Text = "Vpfc"
        Lbl_Rec3_Nm_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_I_Iout
        '
        Lbl_Rec3_Val_I_Iout.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_I_Iout.Location = New System.Drawing.Point(77, 33)
        Lbl_Rec3_Val_I_Iout.Name = "Lbl_Rec3_Val_I_Iout"
        Lbl_Rec3_Val_I_Iout.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_I_Iout.TabIndex = 6
        Lbl_Rec3_Val_I_Iout.Text = "0.00A"
        Lbl_Rec3_Val_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_I_Iout
        '
        Lbl_Rec3_Nm_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_I_Iout.Location = New System.Drawing.Point(4, 33)
        Lbl_Rec3_Nm_I_Iout.Name = "Lbl_Rec3_Nm_I_Iout"
        Lbl_Rec3_Nm_I_Iout.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_I_Iout.TabIndex = 5
        Lbl_Rec3_Nm_I_Iout.Text = "Iout"
        Lbl_Rec3_Nm_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Val_V_Vout
        '
        Lbl_Rec3_Val_V_Vout.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec3_Val_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Val_V_Vout.Location = New System.Drawing.Point(77, 1)
        Lbl_Rec3_Val_V_Vout.Name = "Lbl_Rec3_Val_V_Vout"
        Lbl_Rec3_Val_V_Vout.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec3_Val_V_Vout.TabIndex = 4
        Lbl_Rec3_Val_V_Vout.Text = "0.000V"
        Lbl_Rec3_Val_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec3_Nm_V_Vout
        '
        Lbl_Rec3_Nm_V_Vout.BackColor = System.Drawing.Color.Transparent
        Lbl_Rec3_Nm_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec3_Nm_V_Vout.Location = New System.Drawing.Point(4, 1)
        Lbl_Rec3_Nm_V_Vout.Name = "Lbl_Rec3_Nm_V_Vout"
        Lbl_Rec3_Nm_V_Vout.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec3_Nm_V_Vout.TabIndex = 3
        Lbl_Rec3_Nm_V_Vout.Text = "Vout"
        Lbl_Rec3_Nm_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPg_Rectifier4
        '
        TabPg_Rectifier4.Controls.Add(Lbl_Rec4_Cap_Alarm)
        TabPg_Rectifier4.Controls.Add(Lbl_Rec4_Val_Alarm)
        TabPg_Rectifier4.Controls.Add(Lbl_Rec4_State)
        TabPg_Rectifier4.Controls.Add(Lbl_Rec4_Counter2)
        TabPg_Rectifier4.Controls.Add(TableLayoutPanel22)
        TabPg_Rectifier4.Controls.Add(Lbl_Rec4_Counter1)
        TabPg_Rectifier4.Controls.Add(TableLayoutPanel23)
        TabPg_Rectifier4.Controls.Add(TableLayoutPanel24)
        TabPg_Rectifier4.Controls.Add(Lbl_Rec4_NTC)
        TabPg_Rectifier4.Controls.Add(Label22)
        TabPg_Rectifier4.Controls.Add(TableLayoutPanel25)
        TabPg_Rectifier4.Location = New System.Drawing.Point(4, 22)
        TabPg_Rectifier4.Name = "TabPg_Rectifier4"
        TabPg_Rectifier4.Size = New System.Drawing.Size(1050, 625)
        TabPg_Rectifier4.TabIndex = 4
        TabPg_Rectifier4.Text = "Rectifier 4"
        TabPg_Rectifier4.UseVisualStyleBackColor = True
        '
        'Lbl_Rec4_Cap_Alarm
        '
        Lbl_Rec4_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Lbl_Rec4_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec4_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec4_Cap_Alarm.Location = New System.Drawing.Point(822, 15)
        Lbl_Rec4_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec4_Cap_Alarm.Name = "Lbl_Rec4_Cap_Alarm"
        Lbl_Rec4_Cap_Alarm.Size = New System.Drawing.Size(220, 25)
        Lbl_Rec4_Cap_Alarm.TabIndex = 74
        Lbl_Rec4_Cap_Alarm.Text = "Alarm"
        Lbl_Rec4_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec4_Val_Alarm
        '
        Lbl_Rec4_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Lbl_Rec4_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec4_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Lbl_Rec4_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec4_Val_Alarm.Location = New System.Drawing.Point(822, 44)
        Lbl_Rec4_Val_Alarm.Name = "Lbl_Rec4_Val_Alarm"
        Lbl_Rec4_Val_Alarm.Size = New System.Drawing.Size(220, 326)
        Lbl_Rec4_Val_Alarm.TabIndex = 73
        Lbl_Rec4_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec4_State
        '
        Lbl_Rec4_State.BackColor = System.Drawing.Color.MistyRose
        Lbl_Rec4_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec4_State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec4_State.Location = New System.Drawing.Point(20, 377)
        Lbl_Rec4_State.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec4_State.Name = "Lbl_Rec4_State"
        Lbl_Rec4_State.Size = New System.Drawing.Size(216, 25)
        Lbl_Rec4_State.TabIndex = 72
        Lbl_Rec4_State.Text = "Rectifier-4 State"
        Lbl_Rec4_State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec4_Counter2
        '
        Lbl_Rec4_Counter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Lbl_Rec4_Counter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec4_Counter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec4_Counter2.Location = New System.Drawing.Point(542, 143)
        Lbl_Rec4_Counter2.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec4_Counter2.Name = "Lbl_Rec4_Counter2"
        Lbl_Rec4_Counter2.Size = New System.Drawing.Size(261, 25)
        Lbl_Rec4_Counter2.TabIndex = 71
        Lbl_Rec4_Counter2.Text = "Counters 2"
        Lbl_Rec4_Counter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel22
        '
        TableLayoutPanel22.ColumnCount = 1
        TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel22.Controls.Add(UsrCnt_Rec4_PowOn, 0, 2)
        TableLayoutPanel22.Controls.Add(UsrCnt_Rec4_DCout, 0, 0)
        TableLayoutPanel22.Controls.Add(UsrCnt_Rec4_Opert, 0, 1)
        TableLayoutPanel22.Location = New System.Drawing.Point(542, 171)
        TableLayoutPanel22.Name = "TableLayoutPanel22"
        TableLayoutPanel22.RowCount = 3
        TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel22.Size = New System.Drawing.Size(261, 200)
        TableLayoutPanel22.TabIndex = 70
        '
        'Lbl_Rec4_Counter1
        '
        Lbl_Rec4_Counter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Lbl_Rec4_Counter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec4_Counter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec4_Counter1.Location = New System.Drawing.Point(257, 143)
        Lbl_Rec4_Counter1.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec4_Counter1.Name = "Lbl_Rec4_Counter1"
        Lbl_Rec4_Counter1.Size = New System.Drawing.Size(261, 25)
        Lbl_Rec4_Counter1.TabIndex = 69
        Lbl_Rec4_Counter1.Text = "Counters 1"
        Lbl_Rec4_Counter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel23
        '
        TableLayoutPanel23.ColumnCount = 1
        TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        TableLayoutPanel23.Controls.Add(UsrCnt_Rec4_Capc, 0, 2)
        TableLayoutPanel23.Controls.Add(UsrCnt_Rec4_ACinp, 0, 0)
        TableLayoutPanel23.Controls.Add(UsrCnt_Rec4_Indc, 0, 1)
        TableLayoutPanel23.Location = New System.Drawing.Point(257, 171)
        TableLayoutPanel23.Name = "TableLayoutPanel23"
        TableLayoutPanel23.RowCount = 3
        TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        TableLayoutPanel23.Size = New System.Drawing.Size(261, 200)
        TableLayoutPanel23.TabIndex = 68
        '
        'TableLayoutPanel24
        '
        TableLayoutPanel24.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel24.ColumnCount = 4
        TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        TableLayoutPanel24.Controls.Add(Lbl_Nm_Rec4_Ntc3, 2, 0)
        TableLayoutPanel24.Controls.Add(Lbl_Nm_Rec4_Ntc1, 0, 0)
        TableLayoutPanel24.Controls.Add(Lbl_Nm_Rec4_Ntc2, 1, 0)
        TableLayoutPanel24.Controls.Add(Lbl_Nm_Rec4_Fan, 3, 0)
        TableLayoutPanel24.Controls.Add(Lbl_Val_Rec4_Ntc1, 0, 1)
        TableLayoutPanel24.Controls.Add(Lbl_Val_Rec4_Ntc2, 1, 1)
        TableLayoutPanel24.Controls.Add(Lbl_Val_Rec4_Fan, 3, 1)
        TableLayoutPanel24.Controls.Add(Lbl_Val_Rec4_Ntc3, 2, 1)
        TableLayoutPanel24.Location = New System.Drawing.Point(257, 46)
        TableLayoutPanel24.Name = "TableLayoutPanel24"
        TableLayoutPanel24.RowCount = 2
        TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        TableLayoutPanel24.Size = New System.Drawing.Size(546, 50)
        TableLayoutPanel24.TabIndex = 66
        '
        'Lbl_Nm_Rec4_Ntc3
        '
        Lbl_Nm_Rec4_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Rec4_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_Rec4_Ntc3.Location = New System.Drawing.Point(276, 1)
        Lbl_Nm_Rec4_Ntc3.Name = "Lbl_Nm_Rec4_Ntc3"
        Lbl_Nm_Rec4_Ntc3.Size = New System.Drawing.Size(129, 23)
        Lbl_Nm_Rec4_Ntc3.TabIndex = 11
        Lbl_Nm_Rec4_Ntc3.Text = "NTC 3"
        Lbl_Nm_Rec4_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec4_Ntc1
        '
        Lbl_Nm_Rec4_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Rec4_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_Rec4_Ntc1.Location = New System.Drawing.Point(4, 1)
        Lbl_Nm_Rec4_Ntc1.Name = "Lbl_Nm_Rec4_Ntc1"
        Lbl_Nm_Rec4_Ntc1.Size = New System.Drawing.Size(129, 23)
        Lbl_Nm_Rec4_Ntc1.TabIndex = 8
        Lbl_Nm_Rec4_Ntc1.Text = "NTC 1"
        Lbl_Nm_Rec4_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec4_Ntc2
        '
        Lbl_Nm_Rec4_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Rec4_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_Rec4_Ntc2.Location = New System.Drawing.Point(140, 1)
        Lbl_Nm_Rec4_Ntc2.Name = "Lbl_Nm_Rec4_Ntc2"
        Lbl_Nm_Rec4_Ntc2.Size = New System.Drawing.Size(129, 23)
        Lbl_Nm_Rec4_Ntc2.TabIndex = 9
        Lbl_Nm_Rec4_Ntc2.Text = "NTC 2"
        Lbl_Nm_Rec4_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec4_Fan
        '
        Lbl_Nm_Rec4_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Nm_Rec4_Fan.Location = New System.Drawing.Point(412, 1)
        Lbl_Nm_Rec4_Fan.Name = "Lbl_Nm_Rec4_Fan"
        Lbl_Nm_Rec4_Fan.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Rec4_Fan.TabIndex = 4
        Lbl_Nm_Rec4_Fan.Text = "FAN"
        Lbl_Nm_Rec4_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec4_Ntc1
        '
        Lbl_Val_Rec4_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Rec4_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec4_Ntc1.Location = New System.Drawing.Point(4, 25)
        Lbl_Val_Rec4_Ntc1.Name = "Lbl_Val_Rec4_Ntc1"
        Lbl_Val_Rec4_Ntc1.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec4_Ntc1.TabIndex = 5
        Lbl_Val_Rec4_Ntc1.Text = "0.0 °C"
        Lbl_Val_Rec4_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec4_Ntc2
        '
        Lbl_Val_Rec4_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Rec4_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec4_Ntc2.Location = New System.Drawing.Point(140, 25)
        Lbl_Val_Rec4_Ntc2.Name = "Lbl_Val_Rec4_Ntc2"
        Lbl_Val_Rec4_Ntc2.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec4_Ntc2.TabIndex = 6
        Lbl_Val_Rec4_Ntc2.Text = "0.0 °C"
        Lbl_Val_Rec4_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec4_Fan
        '
        Lbl_Val_Rec4_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec4_Fan.Location = New System.Drawing.Point(412, 25)
        Lbl_Val_Rec4_Fan.Name = "Lbl_Val_Rec4_Fan"
        Lbl_Val_Rec4_Fan.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Rec4_Fan.TabIndex = 8
        Lbl_Val_Rec4_Fan.Text = "0.0 %"
        Lbl_Val_Rec4_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec4_Ntc3
        '
        Lbl_Val_Rec4_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Rec4_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Val_Rec4_Ntc3.Location = New System.Drawing.Point(276, 25)
        Lbl_Val_Rec4_Ntc3.Name = "Lbl_Val_Rec4_Ntc3"
        Lbl_Val_Rec4_Ntc3.Size = New System.Drawing.Size(129, 24)
        Lbl_Val_Rec4_Ntc3.TabIndex = 7
        Lbl_Val_Rec4_Ntc3.Text = "0.0 °C"
        Lbl_Val_Rec4_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec4_NTC
        '
        Lbl_Rec4_NTC.BackColor = System.Drawing.Color.DarkOrange
        Lbl_Rec4_NTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Rec4_NTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Lbl_Rec4_NTC.Location = New System.Drawing.Point(257, 15)
        Lbl_Rec4_NTC.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Rec4_NTC.Name = "Lbl_Rec4_NTC"
        Lbl_Rec4_NTC.Size = New System.Drawing.Size(546, 25)
        Lbl_Rec4_NTC.TabIndex = 67
        Lbl_Rec4_NTC.Text = "NTC"
        Lbl_Rec4_NTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Label22.Location = New System.Drawing.Point(20, 15)
        Label22.Margin = New System.Windows.Forms.Padding(3)
        Label22.Name = "Label22"
        Label22.Size = New System.Drawing.Size(216, 25)
        Label22.TabIndex = 65
        Label22.Text = "Rectifier-4"
        Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel25
        '
        TableLayoutPanel25.BackColor = System.Drawing.Color.Transparent
        TableLayoutPanel25.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel25.ColumnCount = 2
        TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_Sva, 1, 9)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_Sva, 0, 9)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_Qvar, 1, 8)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_Qvar, 0, 8)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_Pwatt, 1, 7)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_Pwatt, 0, 7)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_Cos, 1, 6)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_Cos, 0, 6)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_I_Irms, 1, 5)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_I_Irms, 0, 5)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_V_Vrms, 1, 4)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_V_Vrms, 0, 4)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_Perc_Pout, 1, 3)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_Perc_Pout, 0, 3)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_V_Vpfc, 1, 2)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_V_Vpfc, 0, 2)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_I_Iout, 1, 1)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_I_Iout, 0, 1)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Val_V_Vout, 1, 0)
        TableLayoutPanel25.Controls.Add(Lbl_Rec4_Nm_V_Vout, 0, 0)
        TableLayoutPanel25.Location = New System.Drawing.Point(20, 46)
        TableLayoutPanel25.Name = "TableLayoutPanel25"
        TableLayoutPanel25.RowCount = RqstEvntScd
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        TableLayoutPanel25.Size = New System.Drawing.Size(216, 325)
        TableLayoutPanel25.TabIndex = 64
        '
        'Lbl_Rec4_Val_Sva
        '
        Lbl_Rec4_Val_Sva.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Val_Sva.Location = New System.Drawing.Point(77, 289)
        Lbl_Rec4_Val_Sva.Name = "Lbl_Rec4_Val_Sva"
        Lbl_Rec4_Val_Sva.Size = New System.Drawing.Size(135, 35)
        Lbl_Rec4_Val_Sva.TabIndex = 22
        Lbl_Rec4_Val_Sva.Text = "0.00VA"
        Lbl_Rec4_Val_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Sva
        '
        Lbl_Rec4_Nm_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Nm_Sva.Location = New System.Drawing.Point(4, 289)
        Lbl_Rec4_Nm_Sva.Name = "Lbl_Rec4_Nm_Sva"
        Lbl_Rec4_Nm_Sva.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec4_Nm_Sva.TabIndex = 21
        Lbl_Rec4_Nm_Sva.Text = "Sva"
        Lbl_Rec4_Nm_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_Qvar
        '
        Lbl_Rec4_Val_Qvar.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Val_Qvar.Location = New System.Drawing.Point(77, 257)
        Lbl_Rec4_Val_Qvar.Name = "Lbl_Rec4_Val_Qvar"
        Lbl_Rec4_Val_Qvar.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec4_Val_Qvar.TabIndex = 20
        Lbl_Rec4_Val_Qvar.Text = "0.00VAr"
        Lbl_Rec4_Val_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Qvar
        '
        Lbl_Rec4_Nm_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Nm_Qvar.Location = New System.Drawing.Point(4, 257)
        Lbl_Rec4_Nm_Qvar.Name = "Lbl_Rec4_Nm_Qvar"
        Lbl_Rec4_Nm_Qvar.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec4_Nm_Qvar.TabIndex = 19
        Lbl_Rec4_Nm_Qvar.Text = "Qvar"
        Lbl_Rec4_Nm_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_Pwatt
        '
        Lbl_Rec4_Val_Pwatt.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Val_Pwatt.Location = New System.Drawing.Point(77, 225)
        Lbl_Rec4_Val_Pwatt.Name = "Lbl_Rec4_Val_Pwatt"
        Lbl_Rec4_Val_Pwatt.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec4_Val_Pwatt.TabIndex = 18
        Lbl_Rec4_Val_Pwatt.Text = "0.00Watt"
        Lbl_Rec4_Val_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Pwatt
        '
        Lbl_Rec4_Nm_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Nm_Pwatt.Location = New System.Drawing.Point(4, 225)
        Lbl_Rec4_Nm_Pwatt.Name = "Lbl_Rec4_Nm_Pwatt"
        Lbl_Rec4_Nm_Pwatt.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec4_Nm_Pwatt.TabIndex = 17
        Lbl_Rec4_Nm_Pwatt.Text = "Pwatt"
        Lbl_Rec4_Nm_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_Cos
        '
        Lbl_Rec4_Val_Cos.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Val_Cos.Location = New System.Drawing.Point(77, 193)
        Lbl_Rec4_Val_Cos.Name = "Lbl_Rec4_Val_Cos"
        Lbl_Rec4_Val_Cos.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec4_Val_Cos.TabIndex = 16
        Lbl_Rec4_Val_Cos.Text = "0.0000Cap"
        Lbl_Rec4_Val_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Cos
        '
        Lbl_Rec4_Nm_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Nm_Cos.Location = New System.Drawing.Point(4, 193)
        Lbl_Rec4_Nm_Cos.Name = "Lbl_Rec4_Nm_Cos"
        Lbl_Rec4_Nm_Cos.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec4_Nm_Cos.TabIndex = 15
        Lbl_Rec4_Nm_Cos.Text = "Cos"
        Lbl_Rec4_Nm_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_I_Irms
        '
        Lbl_Rec4_Val_I_Irms.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Val_I_Irms.Location = New System.Drawing.Point(77, 161)
        Lbl_Rec4_Val_I_Irms.Name = "Lbl_Rec4_Val_I_Irms"
        Lbl_Rec4_Val_I_Irms.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec4_Val_I_Irms.TabIndex = 14
        Lbl_Rec4_Val_I_Irms.Text = "0.00A"
        Lbl_Rec4_Val_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_I_Irms
        '
        Lbl_Rec4_Nm_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Nm_I_Irms.Location = New System.Drawing.Point(4, 161)
        Lbl_Rec4_Nm_I_Irms.Name = "Lbl_Rec4_Nm_I_Irms"
        Lbl_Rec4_Nm_I_Irms.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec4_Nm_I_Irms.TabIndex = 13
        Lbl_Rec4_Nm_I_Irms.Text = "Irms"
        Lbl_Rec4_Nm_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_V_Vrms
        '
        Lbl_Rec4_Val_V_Vrms.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Val_V_Vrms.Location = New System.Drawing.Point(77, 129)
        Lbl_Rec4_Val_V_Vrms.Name = "Lbl_Rec4_Val_V_Vrms"
        Lbl_Rec4_Val_V_Vrms.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec4_Val_V_Vrms.TabIndex = 12
        Lbl_Rec4_Val_V_Vrms.Text = "0.00V"
        Lbl_Rec4_Val_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_V_Vrms
        '
        Lbl_Rec4_Nm_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Nm_V_Vrms.Location = New System.Drawing.Point(4, 129)
        Lbl_Rec4_Nm_V_Vrms.Name = "Lbl_Rec4_Nm_V_Vrms"
        Lbl_Rec4_Nm_V_Vrms.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec4_Nm_V_Vrms.TabIndex = 11
        Lbl_Rec4_Nm_V_Vrms.Text = "Vrms"
        Lbl_Rec4_Nm_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_Perc_Pout
        '
        Lbl_Rec4_Val_Perc_Pout.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Val_Perc_Pout.Location = New System.Drawing.Point(77, 97)
        Lbl_Rec4_Val_Perc_Pout.Name = "Lbl_Rec4_Val_Perc_Pout"
        Lbl_Rec4_Val_Perc_Pout.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec4_Val_Perc_Pout.TabIndex = RqstEvntScd
        Lbl_Rec4_Val_Perc_Pout.Text = "0.00%"
        Lbl_Rec4_Val_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Perc_Pout
        '
        Lbl_Rec4_Nm_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Nm_Perc_Pout.Location = New System.Drawing.Point(4, 97)
        Lbl_Rec4_Nm_Perc_Pout.Name = "Lbl_Rec4_Nm_Perc_Pout"
        Lbl_Rec4_Nm_Perc_Pout.Size = New System.Drawing.Size(66, 23)
        Lbl_Rec4_Nm_Perc_Pout.TabIndex = 9
        Lbl_Rec4_Nm_Perc_Pout.Text = "%Pout"
        Lbl_Rec4_Nm_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_V_Vpfc
        '
        Lbl_Rec4_Val_V_Vpfc.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Val_V_Vpfc.Location = New System.Drawing.Point(77, 65)
        Lbl_Rec4_Val_V_Vpfc.Name = "Lbl_Rec4_Val_V_Vpfc"
        Lbl_Rec4_Val_V_Vpfc.Size = New System.Drawing.Size(135, 31)
        Lbl_Rec4_Val_V_Vpfc.TabIndex = 8
        Lbl_Rec4_Val_V_Vpfc.Text = "0.00V"
        Lbl_Rec4_Val_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_V_Vpfc
        '
        Lbl_Rec4_Nm_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Lbl_Rec4_Nm_V_Vpfc.Location = New System.Drawing.Point(4, 65)
        Lbl_Rec4_Nm_V_Vpfc.Name = "Lbl_Rec4_Nm_V_Vpfc"
        Lbl_Rec4_Nm_V_Vpfc.Size = New System.Drawing.Size(49, 23)
        Lbl_Rec4_Nm_V_Vpfc.TabIndex = 7
        Lbl_Rec4_Nm_V_Vpfc.Text = "Vpfc"
        Lbl_Rec4_Nm_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_I_Iout
        '
        Lbl_Rec4_Val_I_Iout.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Rec4_Val_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))

    End Sub

End Class
End Namespace
