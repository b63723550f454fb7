Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        '
        'Lbl_Rec2_Counter2
        '
        Me.Lbl_Rec2_Counter2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec2_Counter2.Name = "Lbl_Rec2_Counter2"
        Me.Lbl_Rec2_Counter2.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec2_Counter2.TabIndex = 59
        Me.Lbl_Rec2_Counter2.Text = "Counters 2"
        Me.Lbl_Rec2_Counter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel16
        '
        Me.TableLayoutPanel16.ColumnCount = 1
        Me.TableLayoutPanel16.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel16.Controls.Add(Me.UsrCnt_Rec2_PowOn, 0, 2)
        Me.TableLayoutPanel16.Controls.Add(Me.UsrCnt_Rec2_DCout, 0, 0)
        Me.TableLayoutPanel16.Controls.Add(Me.UsrCnt_Rec2_Opert, 0, 1)
        Me.TableLayoutPanel16.Location = New System.Drawing.Point(542, 171)
        Me.TableLayoutPanel16.Name = "TableLayoutPanel16"
        Me.TableLayoutPanel16.RowCount = 3
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel16.Size = New System.Drawing.Size(261, 200)
        Me.TableLayoutPanel16.TabIndex = 58
        '
        'Lbl_Rec2_Counter1
        '
        Me.Lbl_Rec2_Counter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec2_Counter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec2_Counter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec2_Counter1.Location = New System.Drawing.Point(257, 143)
        Me.Lbl_Rec2_Counter1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec2_Counter1.Name = "Lbl_Rec2_Counter1"
        Me.Lbl_Rec2_Counter1.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec2_Counter1.TabIndex = 57
        Me.Lbl_Rec2_Counter1.Text = "Counters 1"
        Me.Lbl_Rec2_Counter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel17
        '
        Me.TableLayoutPanel17.ColumnCount = 1
        Me.TableLayoutPanel17.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel17.Controls.Add(Me.UsrCnt_Rec2_Capc, 0, 2)
        Me.TableLayoutPanel17.Controls.Add(Me.UsrCnt_Rec2_ACinp, 0, 0)
        Me.TableLayoutPanel17.Controls.Add(Me.UsrCnt_Rec2_Indc, 0, 1)
        Me.TableLayoutPanel17.Location = New System.Drawing.Point(257, 171)
        Me.TableLayoutPanel17.Name = "TableLayoutPanel17"
        Me.TableLayoutPanel17.RowCount = 3
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel17.Size = New System.Drawing.Size(261, 200)
        Me.TableLayoutPanel17.TabIndex = 56
        '
        'TableLayoutPanel13
        '
        Me.TableLayoutPanel13.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel13.ColumnCount = 4
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Nm_Rec2_Ntc3, 2, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Nm_Rec2_Ntc1, 0, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Nm_Rec2_Ntc2, 1, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Nm_Rec2_Fan, 3, 0)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Val_Rec2_Ntc1, 0, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Val_Rec2_Ntc2, 1, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Val_Rec2_Fan, 3, 1)
        Me.TableLayoutPanel13.Controls.Add(Me.Lbl_Val_Rec2_Ntc3, 2, 1)
        Me.TableLayoutPanel13.Location = New System.Drawing.Point(257, 46)
        Me.TableLayoutPanel13.Name = "TableLayoutPanel13"
        Me.TableLayoutPanel13.RowCount = 2
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 51.02041!))
        Me.TableLayoutPanel13.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 48.97959!))
        Me.TableLayoutPanel13.Size = New System.Drawing.Size(546, 50)
        Me.TableLayoutPanel13.TabIndex = 45
        '
        'Lbl_Nm_Rec2_Ntc3
        '
        Me.Lbl_Nm_Rec2_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec2_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec2_Ntc3.Location = New System.Drawing.Point(276, 1)
        Me.Lbl_Nm_Rec2_Ntc3.Name = "Lbl_Nm_Rec2_Ntc3"
        Me.Lbl_Nm_Rec2_Ntc3.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec2_Ntc3.TabIndex = 11
        Me.Lbl_Nm_Rec2_Ntc3.Text = "NTC 3"
        Me.Lbl_Nm_Rec2_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec2_Ntc1
        '
        Me.Lbl_Nm_Rec2_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec2_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec2_Ntc1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_Rec2_Ntc1.Name = "Lbl_Nm_Rec2_Ntc1"
        Me.Lbl_Nm_Rec2_Ntc1.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec2_Ntc1.TabIndex = 8
        Me.Lbl_Nm_Rec2_Ntc1.Text = "NTC 1"
        Me.Lbl_Nm_Rec2_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec2_Ntc2
        '
        Me.Lbl_Nm_Rec2_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec2_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec2_Ntc2.Location = New System.Drawing.Point(140, 1)
        Me.Lbl_Nm_Rec2_Ntc2.Name = "Lbl_Nm_Rec2_Ntc2"
        Me.Lbl_Nm_Rec2_Ntc2.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec2_Ntc2.TabIndex = 9
        Me.Lbl_Nm_Rec2_Ntc2.Text = "NTC 2"
        Me.Lbl_Nm_Rec2_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec2_Fan
        '
        Me.Lbl_Nm_Rec2_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec2_Fan.Location = New System.Drawing.Point(412, 1)
        Me.Lbl_Nm_Rec2_Fan.Name = "Lbl_Nm_Rec2_Fan"
        Me.Lbl_Nm_Rec2_Fan.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_Rec2_Fan.TabIndex = 4
        Me.Lbl_Nm_Rec2_Fan.Text = "FAN"
        Me.Lbl_Nm_Rec2_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec2_Ntc1
        '
        Me.Lbl_Val_Rec2_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec2_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec2_Ntc1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_Rec2_Ntc1.Name = "Lbl_Val_Rec2_Ntc1"
        Me.Lbl_Val_Rec2_Ntc1.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec2_Ntc1.TabIndex = 5
        Me.Lbl_Val_Rec2_Ntc1.Text = "0.0 °C"
        Me.Lbl_Val_Rec2_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec2_Ntc2
        '
        Me.Lbl_Val_Rec2_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec2_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec2_Ntc2.Location = New System.Drawing.Point(140, 25)
        Me.Lbl_Val_Rec2_Ntc2.Name = "Lbl_Val_Rec2_Ntc2"
        Me.Lbl_Val_Rec2_Ntc2.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec2_Ntc2.TabIndex = 6
        Me.Lbl_Val_Rec2_Ntc2.Text = "0.0 °C"
        Me.Lbl_Val_Rec2_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec2_Fan
        '
        Me.Lbl_Val_Rec2_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec2_Fan.Location = New System.Drawing.Point(412, 25)
        Me.Lbl_Val_Rec2_Fan.Name = "Lbl_Val_Rec2_Fan"
        Me.Lbl_Val_Rec2_Fan.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_Rec2_Fan.TabIndex = 8
        Me.Lbl_Val_Rec2_Fan.Text = "0.0 %"
        Me.Lbl_Val_Rec2_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec2_Ntc3
        '
        Me.Lbl_Val_Rec2_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec2_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec2_Ntc3.Location = New System.Drawing.Point(276, 25)
        Me.Lbl_Val_Rec2_Ntc3.Name = "Lbl_Val_Rec2_Ntc3"
        Me.Lbl_Val_Rec2_Ntc3.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec2_Ntc3.TabIndex = 7
        Me.Lbl_Val_Rec2_Ntc3.Text = "0.0 °C"
        Me.Lbl_Val_Rec2_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec2_NTC
        '
        Me.Lbl_Rec2_NTC.BackColor = System.Drawing.Color.DarkOrange
        Me.Lbl_Rec2_NTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec2_NTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec2_NTC.Location = New System.Drawing.Point(257, 15)
        Me.Lbl_Rec2_NTC.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec2_NTC.Name = "Lbl_Rec2_NTC"
        Me.Lbl_Rec2_NTC.Size = New System.Drawing.Size(546, 25)
        Me.Lbl_Rec2_NTC.TabIndex = 46
        Me.Lbl_Rec2_NTC.Text = "NTC"
        Me.Lbl_Rec2_NTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(20, 15)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(216, 25)
        Me.Label4.TabIndex = 26
        Me.Label4.Text = "Rectifier-2"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Sva, 1, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Sva, 0, 9)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Qvar, 1, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Qvar, 0, 8)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Pwatt, 1, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Pwatt, 0, 7)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Cos, 1, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Cos, 0, 6)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_I_Irms, 1, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_I_Irms, 0, 5)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_V_Vrms, 1, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_V_Vrms, 0, 4)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_Perc_Pout, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_Perc_Pout, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_V_Vpfc, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_V_Vpfc, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_I_Iout, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_I_Iout, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Val_V_Vout, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Rec2_Nm_V_Vout, 0, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(20, 46)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 10
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(216, 325)
        Me.TableLayoutPanel1.TabIndex = 25
        '
        'Lbl_Rec2_Val_Sva
        '
        Me.Lbl_Rec2_Val_Sva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_Sva.Location = New System.Drawing.Point(77, 289)
        Me.Lbl_Rec2_Val_Sva.Name = "Lbl_Rec2_Val_Sva"
        Me.Lbl_Rec2_Val_Sva.Size = New System.Drawing.Size(135, 35)
        Me.Lbl_Rec2_Val_Sva.TabIndex = 22
        Me.Lbl_Rec2_Val_Sva.Text = "0.00VA"
        Me.Lbl_Rec2_Val_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_Sva
        '
        Me.Lbl_Rec2_Nm_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_Sva.Location = New System.Drawing.Point(4, 289)
        Me.Lbl_Rec2_Nm_Sva.Name = "Lbl_Rec2_Nm_Sva"
        Me.Lbl_Rec2_Nm_Sva.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_Sva.TabIndex = 21
        Me.Lbl_Rec2_Nm_Sva.Text = "Sva"
        Me.Lbl_Rec2_Nm_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_Qvar
        '
        Me.Lbl_Rec2_Val_Qvar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_Qvar.Location = New System.Drawing.Point(77, 257)
        Me.Lbl_Rec2_Val_Qvar.Name = "Lbl_Rec2_Val_Qvar"
        Me.Lbl_Rec2_Val_Qvar.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_Qvar.TabIndex = 20
        Me.Lbl_Rec2_Val_Qvar.Text = "0.00VAr"
        Me.Lbl_Rec2_Val_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_Qvar
        '
        Me.Lbl_Rec2_Nm_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_Qvar.Location = New System.Drawing.Point(4, 257)
        Me.Lbl_Rec2_Nm_Qvar.Name = "Lbl_Rec2_Nm_Qvar"
        Me.Lbl_Rec2_Nm_Qvar.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_Qvar.TabIndex = 19
        Me.Lbl_Rec2_Nm_Qvar.Text = "Qvar"
        Me.Lbl_Rec2_Nm_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_Pwatt
        '
        Me.Lbl_Rec2_Val_Pwatt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_Pwatt.Location = New System.Drawing.Point(77, 225)
        Me.Lbl_Rec2_Val_Pwatt.Name = "Lbl_Rec2_Val_Pwatt"
        Me.Lbl_Rec2_Val_Pwatt.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_Pwatt.TabIndex = 18
        Me.Lbl_Rec2_Val_Pwatt.Text = "0.00Watt"
        Me.Lbl_Rec2_Val_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_Pwatt
        '
        Me.Lbl_Rec2_Nm_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_Pwatt.Location = New System.Drawing.Point(4, 225)
        Me.Lbl_Rec2_Nm_Pwatt.Name = "Lbl_Rec2_Nm_Pwatt"
        Me.Lbl_Rec2_Nm_Pwatt.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_Pwatt.TabIndex = 17
        Me.Lbl_Rec2_Nm_Pwatt.Text = "Pwatt"
        Me.Lbl_Rec2_Nm_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_Cos
        '
        Me.Lbl_Rec2_Val_Cos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_Cos.Location = New System.Drawing.Point(77, 193)
        Me.Lbl_Rec2_Val_Cos.Name = "Lbl_Rec2_Val_Cos"
        Me.Lbl_Rec2_Val_Cos.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_Cos.TabIndex = 16
        Me.Lbl_Rec2_Val_Cos.Text = "0.0000Cap"
        Me.Lbl_Rec2_Val_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_Cos
        '
        Me.Lbl_Rec2_Nm_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_Cos.Location = New System.Drawing.Point(4, 193)
        Me.Lbl_Rec2_Nm_Cos.Name = "Lbl_Rec2_Nm_Cos"
        Me.Lbl_Rec2_Nm_Cos.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_Cos.TabIndex = 15
        Me.Lbl_Rec2_Nm_Cos.Text = "Cos"
        Me.Lbl_Rec2_Nm_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_I_Irms
        '
        Me.Lbl_Rec2_Val_I_Irms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_I_Irms.Location = New System.Drawing.Point(77, 161)
        Me.Lbl_Rec2_Val_I_Irms.Name = "Lbl_Rec2_Val_I_Irms"
        Me.Lbl_Rec2_Val_I_Irms.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_I_Irms.TabIndex = 14
        Me.Lbl_Rec2_Val_I_Irms.Text = "0.00A"
        Me.Lbl_Rec2_Val_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_I_Irms
        '
        Me.Lbl_Rec2_Nm_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_I_Irms.Location = New System.Drawing.Point(4, 161)
        Me.Lbl_Rec2_Nm_I_Irms.Name = "Lbl_Rec2_Nm_I_Irms"
        Me.Lbl_Rec2_Nm_I_Irms.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_I_Irms.TabIndex = 13
        Me.Lbl_Rec2_Nm_I_Irms.Text = "Irms"
        Me.Lbl_Rec2_Nm_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_V_Vrms
        '
        Me.Lbl_Rec2_Val_V_Vrms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_V_Vrms.Location = New System.Drawing.Point(77, 129)
        Me.Lbl_Rec2_Val_V_Vrms.Name = "Lbl_Rec2_Val_V_Vrms"
        Me.Lbl_Rec2_Val_V_Vrms.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_V_Vrms.TabIndex = 12
        Me.Lbl_Rec2_Val_V_Vrms.Text = "0.00V"
        Me.Lbl_Rec2_Val_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_V_Vrms
        '
        Me.Lbl_Rec2_Nm_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_V_Vrms.Location = New System.Drawing.Point(4, 129)
        Me.Lbl_Rec2_Nm_V_Vrms.Name = "Lbl_Rec2_Nm_V_Vrms"
        Me.Lbl_Rec2_Nm_V_Vrms.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_V_Vrms.TabIndex = 11
        Me.Lbl_Rec2_Nm_V_Vrms.Text = "Vrms"
        Me.Lbl_Rec2_Nm_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_Perc_Pout
        '
        Me.Lbl_Rec2_Val_Perc_Pout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_Perc_Pout.Location = New System.Drawing.Point(77, 97)
        Me.Lbl_Rec2_Val_Perc_Pout.Name = "Lbl_Rec2_Val_Perc_Pout"
        Me.Lbl_Rec2_Val_Perc_Pout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_Perc_Pout.TabIndex = 10
        Me.Lbl_Rec2_Val_Perc_Pout.Text = "0.00%"
        Me.Lbl_Rec2_Val_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_Perc_Pout
        '
        Me.Lbl_Rec2_Nm_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_Perc_Pout.Location = New System.Drawing.Point(4, 97)
        Me.Lbl_Rec2_Nm_Perc_Pout.Name = "Lbl_Rec2_Nm_Perc_Pout"
        Me.Lbl_Rec2_Nm_Perc_Pout.Size = New System.Drawing.Size(66, 23)
        Me.Lbl_Rec2_Nm_Perc_Pout.TabIndex = 9
        Me.Lbl_Rec2_Nm_Perc_Pout.Text = "%Pout"
        Me.Lbl_Rec2_Nm_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_V_Vpfc
        '
        Me.Lbl_Rec2_Val_V_Vpfc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_V_Vpfc.Location = New System.Drawing.Point(77, 65)
        Me.Lbl_Rec2_Val_V_Vpfc.Name = "Lbl_Rec2_Val_V_Vpfc"
        Me.Lbl_Rec2_Val_V_Vpfc.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_V_Vpfc.TabIndex = 8
        Me.Lbl_Rec2_Val_V_Vpfc.Text = "0.00V"
        Me.Lbl_Rec2_Val_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_V_Vpfc
        '
        Me.Lbl_Rec2_Nm_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_V_Vpfc.Location = New System.Drawing.Point(4, 65)
        Me.Lbl_Rec2_Nm_V_Vpfc.Name = "Lbl_Rec2_Nm_V_Vpfc"
        Me.Lbl_Rec2_Nm_V_Vpfc.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_V_Vpfc.TabIndex = 7
        Me.Lbl_Rec2_Nm_V_Vpfc.Text = "Vpfc"
        Me.Lbl_Rec2_Nm_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_I_Iout
        '
        Me.Lbl_Rec2_Val_I_Iout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_I_Iout.Location = New System.Drawing.Point(77, 33)
        Me.Lbl_Rec2_Val_I_Iout.Name = "Lbl_Rec2_Val_I_Iout"
        Me.Lbl_Rec2_Val_I_Iout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_I_Iout.TabIndex = 6
        Me.Lbl_Rec2_Val_I_Iout.Text = "0.00A"
        Me.Lbl_Rec2_Val_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_I_Iout
        '
        Me.Lbl_Rec2_Nm_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_I_Iout.Location = New System.Drawing.Point(4, 33)
        Me.Lbl_Rec2_Nm_I_Iout.Name = "Lbl_Rec2_Nm_I_Iout"
        Me.Lbl_Rec2_Nm_I_Iout.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_I_Iout.TabIndex = 5
        Me.Lbl_Rec2_Nm_I_Iout.Text = "Iout"
        Me.Lbl_Rec2_Nm_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Val_V_Vout
        '
        Me.Lbl_Rec2_Val_V_Vout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec2_Val_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Val_V_Vout.Location = New System.Drawing.Point(77, 1)
        Me.Lbl_Rec2_Val_V_Vout.Name = "Lbl_Rec2_Val_V_Vout"
        Me.Lbl_Rec2_Val_V_Vout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec2_Val_V_Vout.TabIndex = 4
        Me.Lbl_Rec2_Val_V_Vout.Text = "0.000V"
        Me.Lbl_Rec2_Val_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec2_Nm_V_Vout
        '
        Me.Lbl_Rec2_Nm_V_Vout.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rec2_Nm_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec2_Nm_V_Vout.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Rec2_Nm_V_Vout.Name = "Lbl_Rec2_Nm_V_Vout"
        Me.Lbl_Rec2_Nm_V_Vout.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec2_Nm_V_Vout.TabIndex = 3
        Me.Lbl_Rec2_Nm_V_Vout.Text = "Vout"
        Me.Lbl_Rec2_Nm_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPg_Rectifier3
        '
        Me.TabPg_Rectifier3.Controls.Add(Me.Lbl_Rec3_Cap_Alarm)
        Me.TabPg_Rectifier3.Controls.Add(Me.Lbl_Rec3_Val_Alarm)
        Me.TabPg_Rectifier3.Controls.Add(Me.Lbl_Rec3_State)
        Me.TabPg_Rectifier3.Controls.Add(Me.Lbl_Rec3_Counter2)
        Me.TabPg_Rectifier3.Controls.Add(Me.TableLayoutPanel18)
        Me.TabPg_Rectifier3.Controls.Add(Me.Lbl_Rec3_Counter1)
        Me.TabPg_Rectifier3.Controls.Add(Me.TableLayoutPanel19)
        Me.TabPg_Rectifier3.Controls.Add(Me.TableLayoutPanel14)
        Me.TabPg_Rectifier3.Controls.Add(Me.Lbl_Rec3_NTC)
        Me.TabPg_Rectifier3.Controls.Add(Me.Label5)
        Me.TabPg_Rectifier3.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPg_Rectifier3.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Rectifier3.Name = "TabPg_Rectifier3"
        Me.TabPg_Rectifier3.Size = New System.Drawing.Size(1050, 625)
        Me.TabPg_Rectifier3.TabIndex = 2
        Me.TabPg_Rectifier3.Text = "Rectifier 3"
        Me.TabPg_Rectifier3.UseVisualStyleBackColor = True
        '
        'Lbl_Rec3_Cap_Alarm
        '
        Me.Lbl_Rec3_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Rec3_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec3_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec3_Cap_Alarm.Location = New System.Drawing.Point(822, 15)
        Me.Lbl_Rec3_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec3_Cap_Alarm.Name = "Lbl_Rec3_Cap_Alarm"
        Me.Lbl_Rec3_Cap_Alarm.Size = New System.Drawing.Size(220, 25)
        Me.Lbl_Rec3_Cap_Alarm.TabIndex = 63
        Me.Lbl_Rec3_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Rec3_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec3_Val_Alarm
        '
        Me.Lbl_Rec3_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Rec3_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec3_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Rec3_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec3_Val_Alarm.Location = New System.Drawing.Point(822, 44)
        Me.Lbl_Rec3_Val_Alarm.Name = "Lbl_Rec3_Val_Alarm"
        Me.Lbl_Rec3_Val_Alarm.Size = New System.Drawing.Size(220, 326)
        Me.Lbl_Rec3_Val_Alarm.TabIndex = 62
        Me.Lbl_Rec3_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec3_State
        '
        Me.Lbl_Rec3_State.BackColor = System.Drawing.Color.MistyRose
        Me.Lbl_Rec3_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec3_State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec3_State.Location = New System.Drawing.Point(20, 377)
        Me.Lbl_Rec3_State.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec3_State.Name = "Lbl_Rec3_State"
        Me.Lbl_Rec3_State.Size = New System.Drawing.Size(216, 25)
        Me.Lbl_Rec3_State.TabIndex = 61
        Me.Lbl_Rec3_State.Text = "Rectifier-3 State"
        Me.Lbl_Rec3_State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec3_Counter2
        '
        Me.Lbl_Rec3_Counter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec3_Counter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec3_Counter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec3_Counter2.Location = New System.Drawing.Point(542, 143)
        Me.Lbl_Rec3_Counter2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec3_Counter2.Name = "Lbl_Rec3_Counter2"
        Me.Lbl_Rec3_Counter2.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec3_Counter2.TabIndex = 59
        Me.Lbl_Rec3_Counter2.Text = "Counters 2"
        Me.Lbl_Rec3_Counter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel18
        '
        Me.TableLayoutPanel18.ColumnCount = 1
        Me.TableLayoutPanel18.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel18.Controls.Add(Me.UsrCnt_Rec3_PowOn, 0, 2)
        Me.TableLayoutPanel18.Controls.Add(Me.UsrCnt_Rec3_DCout, 0, 0)
        Me.TableLayoutPanel18.Controls.Add(Me.UsrCnt_Rec3_Opert, 0, 1)
        Me.TableLayoutPanel18.Location = New System.Drawing.Point(542, 171)
        Me.TableLayoutPanel18.Name = "TableLayoutPanel18"
        Me.TableLayoutPanel18.RowCount = 3
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel18.Size = New System.Drawing.Size(261, 200)
        Me.TableLayoutPanel18.TabIndex = 58
        '
        'Lbl_Rec3_Counter1
        '
        Me.Lbl_Rec3_Counter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec3_Counter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec3_Counter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec3_Counter1.Location = New System.Drawing.Point(257, 143)
        Me.Lbl_Rec3_Counter1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec3_Counter1.Name = "Lbl_Rec3_Counter1"
        Me.Lbl_Rec3_Counter1.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec3_Counter1.TabIndex = 57
        Me.Lbl_Rec3_Counter1.Text = "Counters 1"
        Me.Lbl_Rec3_Counter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel19
        '
        Me.TableLayoutPanel19.ColumnCount = 1
        Me.TableLayoutPanel19.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel19.Controls.Add(Me.UsrCnt_Rec3_Capc, 0, 2)
        Me.TableLayoutPanel19.Controls.Add(Me.UsrCnt_Rec3_ACinp, 0, 0)
        Me.TableLayoutPanel19.Controls.Add(Me.UsrCnt_Rec3_Indc, 0, 1)
        Me.TableLayoutPanel19.Location = New System.Drawing.Point(257, 171)
        Me.TableLayoutPanel19.Name = "TableLayoutPanel19"
        Me.TableLayoutPanel19.RowCount = 3
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel19.Size = New System.Drawing.Size(261, 200)
        Me.TableLayoutPanel19.TabIndex = 56
        '
        'TableLayoutPanel14
        '
        Me.TableLayoutPanel14.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel14.ColumnCount = 4
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Nm_Rec3_Ntc3, 2, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Nm_Rec3_Ntc1, 0, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Nm_Rec3_Ntc2, 1, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Nm_Rec3_Fan, 3, 0)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Val_Rec3_Ntc1, 0, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Val_Rec3_Ntc2, 1, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Val_Rec3_Fan, 3, 1)
        Me.TableLayoutPanel14.Controls.Add(Me.Lbl_Val_Rec3_Ntc3, 2, 1)
        Me.TableLayoutPanel14.Location = New System.Drawing.Point(257, 46)
        Me.TableLayoutPanel14.Name = "TableLayoutPanel14"
        Me.TableLayoutPanel14.RowCount = 2
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel14.Size = New System.Drawing.Size(546, 50)
        Me.TableLayoutPanel14.TabIndex = 45
        '
        'Lbl_Nm_Rec3_Ntc3
        '
        Me.Lbl_Nm_Rec3_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec3_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec3_Ntc3.Location = New System.Drawing.Point(276, 1)
        Me.Lbl_Nm_Rec3_Ntc3.Name = "Lbl_Nm_Rec3_Ntc3"
        Me.Lbl_Nm_Rec3_Ntc3.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec3_Ntc3.TabIndex = 11
        Me.Lbl_Nm_Rec3_Ntc3.Text = "NTC 3"
        Me.Lbl_Nm_Rec3_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec3_Ntc1
        '
        Me.Lbl_Nm_Rec3_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec3_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec3_Ntc1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_Rec3_Ntc1.Name = "Lbl_Nm_Rec3_Ntc1"
        Me.Lbl_Nm_Rec3_Ntc1.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec3_Ntc1.TabIndex = 8
        Me.Lbl_Nm_Rec3_Ntc1.Text = "NTC 1"
        Me.Lbl_Nm_Rec3_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec3_Ntc2
        '
        Me.Lbl_Nm_Rec3_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec3_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec3_Ntc2.Location = New System.Drawing.Point(140, 1)
        Me.Lbl_Nm_Rec3_Ntc2.Name = "Lbl_Nm_Rec3_Ntc2"
        Me.Lbl_Nm_Rec3_Ntc2.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec3_Ntc2.TabIndex = 9
        Me.Lbl_Nm_Rec3_Ntc2.Text = "NTC 2"
        Me.Lbl_Nm_Rec3_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec3_Fan
        '
        Me.Lbl_Nm_Rec3_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec3_Fan.Location = New System.Drawing.Point(412, 1)
        Me.Lbl_Nm_Rec3_Fan.Name = "Lbl_Nm_Rec3_Fan"
        Me.Lbl_Nm_Rec3_Fan.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_Rec3_Fan.TabIndex = 4
        Me.Lbl_Nm_Rec3_Fan.Text = "FAN"
        Me.Lbl_Nm_Rec3_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec3_Ntc1
        '
        Me.Lbl_Val_Rec3_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec3_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec3_Ntc1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_Rec3_Ntc1.Name = "Lbl_Val_Rec3_Ntc1"
        Me.Lbl_Val_Rec3_Ntc1.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec3_Ntc1.TabIndex = 5
        Me.Lbl_Val_Rec3_Ntc1.Text = "0.0 °C"
        Me.Lbl_Val_Rec3_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec3_Ntc2
        '
        Me.Lbl_Val_Rec3_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec3_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec3_Ntc2.Location = New System.Drawing.Point(140, 25)
        Me.Lbl_Val_Rec3_Ntc2.Name = "Lbl_Val_Rec3_Ntc2"
        Me.Lbl_Val_Rec3_Ntc2.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec3_Ntc2.TabIndex = 6
        Me.Lbl_Val_Rec3_Ntc2.Text = "0.0 °C"
        Me.Lbl_Val_Rec3_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec3_Fan
        '
        Me.Lbl_Val_Rec3_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec3_Fan.Location = New System.Drawing.Point(412, 25)
        Me.Lbl_Val_Rec3_Fan.Name = "Lbl_Val_Rec3_Fan"
        Me.Lbl_Val_Rec3_Fan.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_Rec3_Fan.TabIndex = 8
        Me.Lbl_Val_Rec3_Fan.Text = "0.0 %"
        Me.Lbl_Val_Rec3_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec3_Ntc3
        '
        Me.Lbl_Val_Rec3_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec3_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec3_Ntc3.Location = New System.Drawing.Point(276, 25)
        Me.Lbl_Val_Rec3_Ntc3.Name = "Lbl_Val_Rec3_Ntc3"
        Me.Lbl_Val_Rec3_Ntc3.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec3_Ntc3.TabIndex = 7
        Me.Lbl_Val_Rec3_Ntc3.Text = "0.0 °C"
        Me.Lbl_Val_Rec3_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec3_NTC
        '
        Me.Lbl_Rec3_NTC.BackColor = System.Drawing.Color.DarkOrange
        Me.Lbl_Rec3_NTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec3_NTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec3_NTC.Location = New System.Drawing.Point(257, 15)
        Me.Lbl_Rec3_NTC.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec3_NTC.Name = "Lbl_Rec3_NTC"
        Me.Lbl_Rec3_NTC.Size = New System.Drawing.Size(546, 25)
        Me.Lbl_Rec3_NTC.TabIndex = 46
        Me.Lbl_Rec3_NTC.Text = "NTC"
        Me.Lbl_Rec3_NTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(20, 15)
        Me.Label5.Margin = New System.Windows.Forms.Padding(3)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(216, 25)
        Me.Label5.TabIndex = 26
        Me.Label5.Text = "Rectifier-3"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Rec3_Val_Sva, 1, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Rec3_Nm_Sva, 0, 9)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Rec3_Val_Qvar, 1, 8)
    End Sub

End Class
End Namespace
