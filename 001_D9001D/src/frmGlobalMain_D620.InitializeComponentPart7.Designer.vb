Namespace D9001D
Partial Class frmGlobalMain_D620
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue Ã¨ richiesta da Progettazione Windows Form
    'PuÃ² essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Lbl_Rec3_Nm_V_Vout.Text = "Vout"
        Lbl_Rec3_Nm_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPg_Rectifier4
        '
        Me.TabPg_Rectifier4.Controls.Add(Me.Lbl_Rec4_Cap_Alarm)
        Me.TabPg_Rectifier4.Controls.Add(Me.Lbl_Rec4_Val_Alarm)
        Me.TabPg_Rectifier4.Controls.Add(Me.Lbl_Rec4_State)
        Me.TabPg_Rectifier4.Controls.Add(Me.Lbl_Rec4_Counter2)
        Me.TabPg_Rectifier4.Controls.Add(Me.TableLayoutPanel22)
        Me.TabPg_Rectifier4.Controls.Add(Me.Lbl_Rec4_Counter1)
        Me.TabPg_Rectifier4.Controls.Add(Me.TableLayoutPanel23)
        Me.TabPg_Rectifier4.Controls.Add(Me.TableLayoutPanel24)
        Me.TabPg_Rectifier4.Controls.Add(Me.Lbl_Rec4_NTC)
        Me.TabPg_Rectifier4.Controls.Add(Me.Label22)
        Me.TabPg_Rectifier4.Controls.Add(Me.TableLayoutPanel25)
        Me.TabPg_Rectifier4.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Rectifier4.Name = "TabPg_Rectifier4"
        Me.TabPg_Rectifier4.Size = New System.Drawing.Size(1050, 625)
        Me.TabPg_Rectifier4.TabIndex = 4
        Me.TabPg_Rectifier4.Text = "Rectifier 4"
        Me.TabPg_Rectifier4.UseVisualStyleBackColor = True
        '
        'Lbl_Rec4_Cap_Alarm
        '
        Me.Lbl_Rec4_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Rec4_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec4_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec4_Cap_Alarm.Location = New System.Drawing.Point(822, 15)
        Me.Lbl_Rec4_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec4_Cap_Alarm.Name = "Lbl_Rec4_Cap_Alarm"
        Me.Lbl_Rec4_Cap_Alarm.Size = New System.Drawing.Size(220, 25)
        Me.Lbl_Rec4_Cap_Alarm.TabIndex = 74
        Me.Lbl_Rec4_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Rec4_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec4_Val_Alarm
        '
        Me.Lbl_Rec4_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Rec4_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec4_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Rec4_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec4_Val_Alarm.Location = New System.Drawing.Point(822, 44)
        Me.Lbl_Rec4_Val_Alarm.Name = "Lbl_Rec4_Val_Alarm"
        Me.Lbl_Rec4_Val_Alarm.Size = New System.Drawing.Size(220, 326)
        Me.Lbl_Rec4_Val_Alarm.TabIndex = 73
        Me.Lbl_Rec4_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec4_State
        '
        Me.Lbl_Rec4_State.BackColor = System.Drawing.Color.MistyRose
        Me.Lbl_Rec4_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec4_State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec4_State.Location = New System.Drawing.Point(20, 377)
        Me.Lbl_Rec4_State.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec4_State.Name = "Lbl_Rec4_State"
        Me.Lbl_Rec4_State.Size = New System.Drawing.Size(216, 25)
        Me.Lbl_Rec4_State.TabIndex = 72
        Me.Lbl_Rec4_State.Text = "Rectifier-4 State"
        Me.Lbl_Rec4_State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec4_Counter2
        '
        Me.Lbl_Rec4_Counter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec4_Counter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec4_Counter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec4_Counter2.Location = New System.Drawing.Point(542, 143)
        Me.Lbl_Rec4_Counter2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec4_Counter2.Name = "Lbl_Rec4_Counter2"
        Me.Lbl_Rec4_Counter2.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec4_Counter2.TabIndex = 71
        Me.Lbl_Rec4_Counter2.Text = "Counters 2"
        Me.Lbl_Rec4_Counter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.ColumnCount = 1
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel22.Controls.Add(Me.UsrCnt_Rec4_PowOn, 0, 2)
        Me.TableLayoutPanel22.Controls.Add(Me.UsrCnt_Rec4_DCout, 0, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.UsrCnt_Rec4_Opert, 0, 1)
        Me.TableLayoutPanel22.Location = New System.Drawing.Point(542, 171)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.RowCount = 3
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.Size = New System.Drawing.Size(261, 200)
        Me.TableLayoutPanel22.TabIndex = 70
        '
        'UsrCnt_Rec4_PowOn
        '
        Me.UsrCnt_Rec4_PowOn.AutoSize = True
        Me.UsrCnt_Rec4_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec4_PowOn.CounterName = "PowOn"
        Me.UsrCnt_Rec4_PowOn.CounterValue = "0"
        Me.UsrCnt_Rec4_PowOn.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_Rec4_PowOn.Name = "UsrCnt_Rec4_PowOn"
        Me.UsrCnt_Rec4_PowOn.Size = New System.Drawing.Size(255, 64)
        Me.UsrCnt_Rec4_PowOn.TabIndex = 5
        Me.UsrCnt_Rec4_PowOn.UnitName = "min"
        '
        'UsrCnt_Rec4_DCout
        '
        Me.UsrCnt_Rec4_DCout.AutoSize = True
        Me.UsrCnt_Rec4_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec4_DCout.CounterName = "DCout"
        Me.UsrCnt_Rec4_DCout.CounterValue = "0.0"
        Me.UsrCnt_Rec4_DCout.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_Rec4_DCout.Name = "UsrCnt_Rec4_DCout"
        Me.UsrCnt_Rec4_DCout.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_Rec4_DCout.TabIndex = 3
        Me.UsrCnt_Rec4_DCout.UnitName = "kWh"
        '
        'UsrCnt_Rec4_Opert
        '
        Me.UsrCnt_Rec4_Opert.AutoSize = True
        Me.UsrCnt_Rec4_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec4_Opert.CounterName = "Opert"
        Me.UsrCnt_Rec4_Opert.CounterValue = "0"
        Me.UsrCnt_Rec4_Opert.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_Rec4_Opert.Name = "UsrCnt_Rec4_Opert"
        Me.UsrCnt_Rec4_Opert.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_Rec4_Opert.TabIndex = 4
        Me.UsrCnt_Rec4_Opert.UnitName = "min"
        '
        'Lbl_Rec4_Counter1
        '
        Me.Lbl_Rec4_Counter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec4_Counter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec4_Counter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec4_Counter1.Location = New System.Drawing.Point(257, 143)
        Me.Lbl_Rec4_Counter1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec4_Counter1.Name = "Lbl_Rec4_Counter1"
        Me.Lbl_Rec4_Counter1.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec4_Counter1.TabIndex = 69
        Me.Lbl_Rec4_Counter1.Text = "Counters 1"
        Me.Lbl_Rec4_Counter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.ColumnCount = 1
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.UsrCnt_Rec4_Capc, 0, 2)
        Me.TableLayoutPanel23.Controls.Add(Me.UsrCnt_Rec4_ACinp, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.UsrCnt_Rec4_Indc, 0, 1)
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(257, 171)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.RowCount = 3
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(261, 200)
        Me.TableLayoutPanel23.TabIndex = 68
        '
        'UsrCnt_Rec4_Capc
        '
        Me.UsrCnt_Rec4_Capc.AutoSize = True
        Me.UsrCnt_Rec4_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec4_Capc.CounterName = "Capc"
        Me.UsrCnt_Rec4_Capc.CounterValue = "0.0"
        Me.UsrCnt_Rec4_Capc.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_Rec4_Capc.Name = "UsrCnt_Rec4_Capc"
        Me.UsrCnt_Rec4_Capc.Size = New System.Drawing.Size(255, 64)
        Me.UsrCnt_Rec4_Capc.TabIndex = 5
        Me.UsrCnt_Rec4_Capc.UnitName = "kVArh"
        '
        'UsrCnt_Rec4_ACinp
        '
        Me.UsrCnt_Rec4_ACinp.AutoSize = True
        Me.UsrCnt_Rec4_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec4_ACinp.CounterName = "ACinp"
        Me.UsrCnt_Rec4_ACinp.CounterValue = "0.0"
        Me.UsrCnt_Rec4_ACinp.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_Rec4_ACinp.Name = "UsrCnt_Rec4_ACinp"
        Me.UsrCnt_Rec4_ACinp.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_Rec4_ACinp.TabIndex = 3
        Me.UsrCnt_Rec4_ACinp.UnitName = "kWh"
        '
        'UsrCnt_Rec4_Indc
        '
        Me.UsrCnt_Rec4_Indc.AutoSize = True
        Me.UsrCnt_Rec4_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Rec4_Indc.CounterName = "Indc"
        Me.UsrCnt_Rec4_Indc.CounterValue = "0.0"
        Me.UsrCnt_Rec4_Indc.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_Rec4_Indc.Name = "UsrCnt_Rec4_Indc"
        Me.UsrCnt_Rec4_Indc.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_Rec4_Indc.TabIndex = 4
        Me.UsrCnt_Rec4_Indc.UnitName = "kVArh"
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel24.ColumnCount = 4
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Nm_Rec4_Ntc3, 2, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Nm_Rec4_Ntc1, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Nm_Rec4_Ntc2, 1, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Nm_Rec4_Fan, 3, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Val_Rec4_Ntc1, 0, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Val_Rec4_Ntc2, 1, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Val_Rec4_Fan, 3, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Val_Rec4_Ntc3, 2, 1)
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(257, 46)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 2
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(546, 50)
        Me.TableLayoutPanel24.TabIndex = 66
        '
        'Lbl_Nm_Rec4_Ntc3
        '
        Me.Lbl_Nm_Rec4_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec4_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec4_Ntc3.Location = New System.Drawing.Point(276, 1)
        Me.Lbl_Nm_Rec4_Ntc3.Name = "Lbl_Nm_Rec4_Ntc3"
        Me.Lbl_Nm_Rec4_Ntc3.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec4_Ntc3.TabIndex = 11
        Me.Lbl_Nm_Rec4_Ntc3.Text = "NTC 3"
        Me.Lbl_Nm_Rec4_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec4_Ntc1
        '
        Me.Lbl_Nm_Rec4_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec4_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec4_Ntc1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_Rec4_Ntc1.Name = "Lbl_Nm_Rec4_Ntc1"
        Me.Lbl_Nm_Rec4_Ntc1.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec4_Ntc1.TabIndex = 8
        Me.Lbl_Nm_Rec4_Ntc1.Text = "NTC 1"
        Me.Lbl_Nm_Rec4_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec4_Ntc2
        '
        Me.Lbl_Nm_Rec4_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec4_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec4_Ntc2.Location = New System.Drawing.Point(140, 1)
        Me.Lbl_Nm_Rec4_Ntc2.Name = "Lbl_Nm_Rec4_Ntc2"
        Me.Lbl_Nm_Rec4_Ntc2.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec4_Ntc2.TabIndex = 9
        Me.Lbl_Nm_Rec4_Ntc2.Text = "NTC 2"
        Me.Lbl_Nm_Rec4_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec4_Fan
        '
        Me.Lbl_Nm_Rec4_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec4_Fan.Location = New System.Drawing.Point(412, 1)
        Me.Lbl_Nm_Rec4_Fan.Name = "Lbl_Nm_Rec4_Fan"
        Me.Lbl_Nm_Rec4_Fan.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_Rec4_Fan.TabIndex = 4
        Me.Lbl_Nm_Rec4_Fan.Text = "FAN"
        Me.Lbl_Nm_Rec4_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec4_Ntc1
        '
        Me.Lbl_Val_Rec4_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec4_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec4_Ntc1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_Rec4_Ntc1.Name = "Lbl_Val_Rec4_Ntc1"
        Me.Lbl_Val_Rec4_Ntc1.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec4_Ntc1.TabIndex = 5
        Me.Lbl_Val_Rec4_Ntc1.Text = "0.0 °C"
        Me.Lbl_Val_Rec4_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec4_Ntc2
        '
        Me.Lbl_Val_Rec4_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec4_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec4_Ntc2.Location = New System.Drawing.Point(140, 25)
        Me.Lbl_Val_Rec4_Ntc2.Name = "Lbl_Val_Rec4_Ntc2"
        Me.Lbl_Val_Rec4_Ntc2.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec4_Ntc2.TabIndex = 6
        Me.Lbl_Val_Rec4_Ntc2.Text = "0.0 °C"
        Me.Lbl_Val_Rec4_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec4_Fan
        '
        Me.Lbl_Val_Rec4_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec4_Fan.Location = New System.Drawing.Point(412, 25)
        Me.Lbl_Val_Rec4_Fan.Name = "Lbl_Val_Rec4_Fan"
        Me.Lbl_Val_Rec4_Fan.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_Rec4_Fan.TabIndex = 8
        Me.Lbl_Val_Rec4_Fan.Text = "0.0 %"
        Me.Lbl_Val_Rec4_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec4_Ntc3
        '
        Me.Lbl_Val_Rec4_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec4_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec4_Ntc3.Location = New System.Drawing.Point(276, 25)
        Me.Lbl_Val_Rec4_Ntc3.Name = "Lbl_Val_Rec4_Ntc3"
        Me.Lbl_Val_Rec4_Ntc3.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec4_Ntc3.TabIndex = 7
        Me.Lbl_Val_Rec4_Ntc3.Text = "0.0 °C"
        Me.Lbl_Val_Rec4_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec4_NTC
        '
        Me.Lbl_Rec4_NTC.BackColor = System.Drawing.Color.DarkOrange
        Me.Lbl_Rec4_NTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec4_NTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec4_NTC.Location = New System.Drawing.Point(257, 15)
        Me.Lbl_Rec4_NTC.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec4_NTC.Name = "Lbl_Rec4_NTC"
        Me.Lbl_Rec4_NTC.Size = New System.Drawing.Size(546, 25)
        Me.Lbl_Rec4_NTC.TabIndex = 67
        Me.Lbl_Rec4_NTC.Text = "NTC"
        Me.Lbl_Rec4_NTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.Location = New System.Drawing.Point(20, 15)
        Me.Label22.Margin = New System.Windows.Forms.Padding(3)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(216, 25)
        Me.Label22.TabIndex = 65
        Me.Label22.Text = "Rectifier-4"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel25.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel25.ColumnCount = 2
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_Sva, 1, 9)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_Sva, 0, 9)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_Qvar, 1, 8)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_Qvar, 0, 8)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_Pwatt, 1, 7)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_Pwatt, 0, 7)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_Cos, 1, 6)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_Cos, 0, 6)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_I_Irms, 1, 5)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_I_Irms, 0, 5)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_V_Vrms, 1, 4)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_V_Vrms, 0, 4)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_Perc_Pout, 1, 3)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_Perc_Pout, 0, 3)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_V_Vpfc, 1, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_V_Vpfc, 0, 2)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_I_Iout, 1, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_I_Iout, 0, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Val_V_Vout, 1, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Rec4_Nm_V_Vout, 0, 0)
        Me.TableLayoutPanel25.Location = New System.Drawing.Point(20, 46)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.RowCount = 10
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(216, 325)
        Me.TableLayoutPanel25.TabIndex = 64
        '
        'Lbl_Rec4_Val_Sva
        '
        Me.Lbl_Rec4_Val_Sva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_Sva.Location = New System.Drawing.Point(77, 289)
        Me.Lbl_Rec4_Val_Sva.Name = "Lbl_Rec4_Val_Sva"
        Me.Lbl_Rec4_Val_Sva.Size = New System.Drawing.Size(135, 35)
        Me.Lbl_Rec4_Val_Sva.TabIndex = 22
        Me.Lbl_Rec4_Val_Sva.Text = "0.00VA"
        Me.Lbl_Rec4_Val_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Sva
        '
        Me.Lbl_Rec4_Nm_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_Sva.Location = New System.Drawing.Point(4, 289)
        Me.Lbl_Rec4_Nm_Sva.Name = "Lbl_Rec4_Nm_Sva"
        Me.Lbl_Rec4_Nm_Sva.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_Sva.TabIndex = 21
        Me.Lbl_Rec4_Nm_Sva.Text = "Sva"
        Me.Lbl_Rec4_Nm_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_Qvar
        '
        Me.Lbl_Rec4_Val_Qvar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_Qvar.Location = New System.Drawing.Point(77, 257)
        Me.Lbl_Rec4_Val_Qvar.Name = "Lbl_Rec4_Val_Qvar"
        Me.Lbl_Rec4_Val_Qvar.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_Qvar.TabIndex = 20
        Me.Lbl_Rec4_Val_Qvar.Text = "0.00VAr"
        Me.Lbl_Rec4_Val_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Qvar
        '
        Me.Lbl_Rec4_Nm_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_Qvar.Location = New System.Drawing.Point(4, 257)
        Me.Lbl_Rec4_Nm_Qvar.Name = "Lbl_Rec4_Nm_Qvar"
        Me.Lbl_Rec4_Nm_Qvar.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_Qvar.TabIndex = 19
        Me.Lbl_Rec4_Nm_Qvar.Text = "Qvar"
        Me.Lbl_Rec4_Nm_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_Pwatt
        '
        Me.Lbl_Rec4_Val_Pwatt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_Pwatt.Location = New System.Drawing.Point(77, 225)
        Me.Lbl_Rec4_Val_Pwatt.Name = "Lbl_Rec4_Val_Pwatt"
        Me.Lbl_Rec4_Val_Pwatt.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_Pwatt.TabIndex = 18
        Me.Lbl_Rec4_Val_Pwatt.Text = "0.00Watt"
        Me.Lbl_Rec4_Val_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Pwatt
        '
        Me.Lbl_Rec4_Nm_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_Pwatt.Location = New System.Drawing.Point(4, 225)
        Me.Lbl_Rec4_Nm_Pwatt.Name = "Lbl_Rec4_Nm_Pwatt"
        Me.Lbl_Rec4_Nm_Pwatt.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_Pwatt.TabIndex = 17
        Me.Lbl_Rec4_Nm_Pwatt.Text = "Pwatt"
        Me.Lbl_Rec4_Nm_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_Cos
        '
        Me.Lbl_Rec4_Val_Cos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_Cos.Location = New System.Drawing.Point(77, 193)
        Me.Lbl_Rec4_Val_Cos.Name = "Lbl_Rec4_Val_Cos"
        Me.Lbl_Rec4_Val_Cos.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_Cos.TabIndex = 16
        Me.Lbl_Rec4_Val_Cos.Text = "0.0000Cap"
        Me.Lbl_Rec4_Val_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Cos
        '
        Me.Lbl_Rec4_Nm_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_Cos.Location = New System.Drawing.Point(4, 193)
        Me.Lbl_Rec4_Nm_Cos.Name = "Lbl_Rec4_Nm_Cos"
        Me.Lbl_Rec4_Nm_Cos.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_Cos.TabIndex = 15
        Me.Lbl_Rec4_Nm_Cos.Text = "Cos"
        Me.Lbl_Rec4_Nm_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_I_Irms
        '
        Me.Lbl_Rec4_Val_I_Irms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_I_Irms.Location = New System.Drawing.Point(77, 161)
        Me.Lbl_Rec4_Val_I_Irms.Name = "Lbl_Rec4_Val_I_Irms"
        Me.Lbl_Rec4_Val_I_Irms.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_I_Irms.TabIndex = 14
        Me.Lbl_Rec4_Val_I_Irms.Text = "0.00A"
        Me.Lbl_Rec4_Val_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_I_Irms
        '
        Me.Lbl_Rec4_Nm_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_I_Irms.Location = New System.Drawing.Point(4, 161)
        Me.Lbl_Rec4_Nm_I_Irms.Name = "Lbl_Rec4_Nm_I_Irms"
        Me.Lbl_Rec4_Nm_I_Irms.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_I_Irms.TabIndex = 13
        Me.Lbl_Rec4_Nm_I_Irms.Text = "Irms"
        Me.Lbl_Rec4_Nm_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_V_Vrms
        '
        Me.Lbl_Rec4_Val_V_Vrms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_V_Vrms.Location = New System.Drawing.Point(77, 129)
        Me.Lbl_Rec4_Val_V_Vrms.Name = "Lbl_Rec4_Val_V_Vrms"
        Me.Lbl_Rec4_Val_V_Vrms.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_V_Vrms.TabIndex = 12
        Me.Lbl_Rec4_Val_V_Vrms.Text = "0.00V"
        Me.Lbl_Rec4_Val_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_V_Vrms
        '
        Me.Lbl_Rec4_Nm_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_V_Vrms.Location = New System.Drawing.Point(4, 129)
        Me.Lbl_Rec4_Nm_V_Vrms.Name = "Lbl_Rec4_Nm_V_Vrms"
        Me.Lbl_Rec4_Nm_V_Vrms.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_V_Vrms.TabIndex = 11
        Me.Lbl_Rec4_Nm_V_Vrms.Text = "Vrms"
        Me.Lbl_Rec4_Nm_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_Perc_Pout
        '
        Me.Lbl_Rec4_Val_Perc_Pout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_Perc_Pout.Location = New System.Drawing.Point(77, 97)
        Me.Lbl_Rec4_Val_Perc_Pout.Name = "Lbl_Rec4_Val_Perc_Pout"
        Me.Lbl_Rec4_Val_Perc_Pout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_Perc_Pout.TabIndex = 10
        Me.Lbl_Rec4_Val_Perc_Pout.Text = "0.00%"
        Me.Lbl_Rec4_Val_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_Perc_Pout
        '
        Me.Lbl_Rec4_Nm_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_Perc_Pout.Location = New System.Drawing.Point(4, 97)
        Me.Lbl_Rec4_Nm_Perc_Pout.Name = "Lbl_Rec4_Nm_Perc_Pout"
        Me.Lbl_Rec4_Nm_Perc_Pout.Size = New System.Drawing.Size(66, 23)
        Me.Lbl_Rec4_Nm_Perc_Pout.TabIndex = 9
        Me.Lbl_Rec4_Nm_Perc_Pout.Text = "%Pout"
        Me.Lbl_Rec4_Nm_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_V_Vpfc
        '
        Me.Lbl_Rec4_Val_V_Vpfc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_V_Vpfc.Location = New System.Drawing.Point(77, 65)
        Me.Lbl_Rec4_Val_V_Vpfc.Name = "Lbl_Rec4_Val_V_Vpfc"
        Me.Lbl_Rec4_Val_V_Vpfc.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_V_Vpfc.TabIndex = 8
        Me.Lbl_Rec4_Val_V_Vpfc.Text = "0.00V"
        Me.Lbl_Rec4_Val_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_V_Vpfc
        '
        Me.Lbl_Rec4_Nm_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_V_Vpfc.Location = New System.Drawing.Point(4, 65)
        Me.Lbl_Rec4_Nm_V_Vpfc.Name = "Lbl_Rec4_Nm_V_Vpfc"
        Me.Lbl_Rec4_Nm_V_Vpfc.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_V_Vpfc.TabIndex = 7
        Me.Lbl_Rec4_Nm_V_Vpfc.Text = "Vpfc"
        Me.Lbl_Rec4_Nm_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_I_Iout
        '
        Me.Lbl_Rec4_Val_I_Iout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_I_Iout.Location = New System.Drawing.Point(77, 33)
        Me.Lbl_Rec4_Val_I_Iout.Name = "Lbl_Rec4_Val_I_Iout"
        Me.Lbl_Rec4_Val_I_Iout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_I_Iout.TabIndex = 6
        Me.Lbl_Rec4_Val_I_Iout.Text = "0.00A"
        Me.Lbl_Rec4_Val_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_I_Iout
        '
        Me.Lbl_Rec4_Nm_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_I_Iout.Location = New System.Drawing.Point(4, 33)
        Me.Lbl_Rec4_Nm_I_Iout.Name = "Lbl_Rec4_Nm_I_Iout"
        Me.Lbl_Rec4_Nm_I_Iout.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_I_Iout.TabIndex = 5
        Me.Lbl_Rec4_Nm_I_Iout.Text = "Iout"
        Me.Lbl_Rec4_Nm_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Val_V_Vout
        '
        Me.Lbl_Rec4_Val_V_Vout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec4_Val_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Val_V_Vout.Location = New System.Drawing.Point(77, 1)
        Me.Lbl_Rec4_Val_V_Vout.Name = "Lbl_Rec4_Val_V_Vout"
        Me.Lbl_Rec4_Val_V_Vout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec4_Val_V_Vout.TabIndex = 4
        Me.Lbl_Rec4_Val_V_Vout.Text = "0.000V"
        Me.Lbl_Rec4_Val_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec4_Nm_V_Vout
        '
        Me.Lbl_Rec4_Nm_V_Vout.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rec4_Nm_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec4_Nm_V_Vout.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Rec4_Nm_V_Vout.Name = "Lbl_Rec4_Nm_V_Vout"
        Me.Lbl_Rec4_Nm_V_Vout.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec4_Nm_V_Vout.TabIndex = 3
        Me.Lbl_Rec4_Nm_V_Vout.Text = "Vout"
        Me.Lbl_Rec4_Nm_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPg_RectifierAvgTot
        '
        Me.TabPg_RectifierAvgTot.Controls.Add(Me.Lbl_RecG_Counter2)
        Me.TabPg_RectifierAvgTot.Controls.Add(Me.TableLayoutPanel20)
        Me.TabPg_RectifierAvgTot.Controls.Add(Me.Lbl_RecG_Counter1)
        Me.TabPg_RectifierAvgTot.Controls.Add(Me.TableLayoutPanel21)
        Me.TabPg_RectifierAvgTot.Controls.Add(Me.TableLayoutPanel15)
        Me.TabPg_RectifierAvgTot.Controls.Add(Me.Lbl_RecG_NTC)
        Me.TabPg_RectifierAvgTot.Controls.Add(Me.Label6)
        Me.TabPg_RectifierAvgTot.Controls.Add(Me.TableLayoutPanel8)
        Me.TabPg_RectifierAvgTot.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_RectifierAvgTot.Name = "TabPg_RectifierAvgTot"
        Me.TabPg_RectifierAvgTot.Size = New System.Drawing.Size(1050, 625)
        Me.TabPg_RectifierAvgTot.TabIndex = 3
        Me.TabPg_RectifierAvgTot.Text = "Rectifier Avg-Tot"
        Me.TabPg_RectifierAvgTot.UseVisualStyleBackColor = True
        '
        'Lbl_RecG_Counter2
        '
        Me.Lbl_RecG_Counter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_RecG_Counter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_RecG_Counter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_RecG_Counter2.Location = New System.Drawing.Point(542, 143)
        Me.Lbl_RecG_Counter2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_RecG_Counter2.Name = "Lbl_RecG_Counter2"
        Me.Lbl_RecG_Counter2.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_RecG_Counter2.TabIndex = 59
        Me.Lbl_RecG_Counter2.Text = "Counters 2"
        Me.Lbl_RecG_Counter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel20
        '
        Me.TableLayoutPanel20.ColumnCount = 1
        Me.TableLayoutPanel20.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel20.Controls.Add(Me.UsrCnt_RecG_PowOn, 0, 2)
        Me.TableLayoutPanel20.Controls.Add(Me.UsrCnt_RecG_DCout, 0, 0)
        Me.TableLayoutPanel20.Controls.Add(Me.UsrCnt_RecG_Opert, 0, 1)
        Me.TableLayoutPanel20.Location = New System.Drawing.Point(542, 171)
        Me.TableLayoutPanel20.Name = "TableLayoutPanel20"
        Me.TableLayoutPanel20.RowCount = 3
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel20.Size = New System.Drawing.Size(261, 200)
        Me.TableLayoutPanel20.TabIndex = 58
        '
        'UsrCnt_RecG_PowOn
        '
        Me.UsrCnt_RecG_PowOn.AutoSize = True
        Me.UsrCnt_RecG_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_RecG_PowOn.CounterName = "PowOn"
        Me.UsrCnt_RecG_PowOn.CounterValue = "0"
        Me.UsrCnt_RecG_PowOn.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_RecG_PowOn.Name = "UsrCnt_RecG_PowOn"
        Me.UsrCnt_RecG_PowOn.Size = New System.Drawing.Size(255, 64)
        Me.UsrCnt_RecG_PowOn.TabIndex = 5
        Me.UsrCnt_RecG_PowOn.UnitName = "min"
        '
        'UsrCnt_RecG_DCout
        '
        Me.UsrCnt_RecG_DCout.AutoSize = True
        Me.UsrCnt_RecG_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_RecG_DCout.CounterName = "DCout"
        Me.UsrCnt_RecG_DCout.CounterValue = "0.0"
        Me.UsrCnt_RecG_DCout.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_RecG_DCout.Name = "UsrCnt_RecG_DCout"
        Me.UsrCnt_RecG_DCout.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_RecG_DCout.TabIndex = 3
        Me.UsrCnt_RecG_DCout.UnitName = "kWh"
        '
        'UsrCnt_RecG_Opert
        '
        Me.UsrCnt_RecG_Opert.AutoSize = True
        Me.UsrCnt_RecG_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_RecG_Opert.CounterName = "Opert"
        Me.UsrCnt_RecG_Opert.CounterValue = "0"
        Me.UsrCnt_RecG_Opert.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_RecG_Opert.Name = "UsrCnt_RecG_Opert"
        Me.UsrCnt_RecG_Opert.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_RecG_Opert.TabIndex = 4
        Me.UsrCnt_RecG_Opert.UnitName = "min"
        '
        'Lbl_RecG_Counter1
        '
        Me.Lbl_RecG_Counter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_RecG_Counter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_RecG_Counter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_RecG_Counter1.Location = New System.Drawing.Point(257, 143)
        Me.Lbl_RecG_Counter1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_RecG_Counter1.Name = "Lbl_RecG_Counter1"
        Me.Lbl_RecG_Counter1.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_RecG_Counter1.TabIndex = 57
        Me.Lbl_RecG_Counter1.Text = "Counters 1"
        Me.Lbl_RecG_Counter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel21
        '
        Me.TableLayoutPanel21.ColumnCount = 1
        Me.TableLayoutPanel21.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel21.Controls.Add(Me.UsrCnt_RecG_Capc, 0, 2)
        Me.TableLayoutPanel21.Controls.Add(Me.UsrCnt_RecG_ACinp, 0, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.UsrCnt_RecG_Indc, 0, 1)
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(257, 171)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 3
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(261, 200)
        Me.TableLayoutPanel21.TabIndex = 56
        '
        'UsrCnt_RecG_Capc
        '
        Me.UsrCnt_RecG_Capc.AutoSize = True
        Me.UsrCnt_RecG_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_RecG_Capc.CounterName = "Capc"
        Me.UsrCnt_RecG_Capc.CounterValue = "0.0"
        Me.UsrCnt_RecG_Capc.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_RecG_Capc.Name = "UsrCnt_RecG_Capc"
        Me.UsrCnt_RecG_Capc.Size = New System.Drawing.Size(255, 64)
        Me.UsrCnt_RecG_Capc.TabIndex = 5
        Me.UsrCnt_RecG_Capc.UnitName = "kVArh"
        '
        'UsrCnt_RecG_ACinp
        '
        Me.UsrCnt_RecG_ACinp.AutoSize = True
        Me.UsrCnt_RecG_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_RecG_ACinp.CounterName = "ACinp"
        Me.UsrCnt_RecG_ACinp.CounterValue = "0.0"
        Me.UsrCnt_RecG_ACinp.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_RecG_ACinp.Name = "UsrCnt_RecG_ACinp"
        Me.UsrCnt_RecG_ACinp.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_RecG_ACinp.TabIndex = 3
        Me.UsrCnt_RecG_ACinp.UnitName = "kWh"
        '
        'UsrCnt_RecG_Indc
        '
        Me.UsrCnt_RecG_Indc.AutoSize = True
        Me.UsrCnt_RecG_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_RecG_Indc.CounterName = "Indc"
        Me.UsrCnt_RecG_Indc.CounterValue = "0.0"
        Me.UsrCnt_RecG_Indc.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_RecG_Indc.Name = "UsrCnt_RecG_Indc"
        Me.UsrCnt_RecG_Indc.Size = New System.Drawing.Size(255, 59)
        Me.UsrCnt_RecG_Indc.TabIndex = 4
        Me.UsrCnt_RecG_Indc.UnitName = "kVArh"
        '
        'TableLayoutPanel15
        '
        Me.TableLayoutPanel15.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel15.ColumnCount = 3
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel15.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Nm_RecG_Ntc3, 2, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Nm_RecG_Ntc1, 0, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Nm_RecG_Ntc2, 1, 0)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Val_RecG_Ntc1, 0, 1)
    End Sub

End Class
End Namespace
