Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'NOTA: La procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(362, 22)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(322, 25)
        Me.Label2.TabIndex = 24
        Me.Label2.Text = "Other Counters"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 79.12772!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 20.87227!))
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_DcLoadKwhCounter_Reset, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_MnsOn_Reset, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Btn_Counters_MnsOff_Reset, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_DcLoadKwhCounter, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_MnsOff, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.UsrCnt_MnsOn, 0, 2)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(362, 49)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 5
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(322, 338)
        Me.TableLayoutPanel6.TabIndex = 23
        '
        'Btn_Counters_DcLoadKwhCounter_Reset
        '
        Me.Btn_Counters_DcLoadKwhCounter_Reset.Location = New System.Drawing.Point(257, 4)
        Me.Btn_Counters_DcLoadKwhCounter_Reset.Name = "Btn_Counters_DcLoadKwhCounter_Reset"
        Me.Btn_Counters_DcLoadKwhCounter_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_DcLoadKwhCounter_Reset.TabIndex = 8
        Me.Btn_Counters_DcLoadKwhCounter_Reset.Text = "RESET"
        Me.Btn_Counters_DcLoadKwhCounter_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_MnsOn_Reset
        '
        Me.Btn_Counters_MnsOn_Reset.Location = New System.Drawing.Point(257, 136)
        Me.Btn_Counters_MnsOn_Reset.Name = "Btn_Counters_MnsOn_Reset"
        Me.Btn_Counters_MnsOn_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_MnsOn_Reset.TabIndex = 8
        Me.Btn_Counters_MnsOn_Reset.Text = "RESET"
        Me.Btn_Counters_MnsOn_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_MnsOff_Reset
        '
        Me.Btn_Counters_MnsOff_Reset.Location = New System.Drawing.Point(257, 70)
        Me.Btn_Counters_MnsOff_Reset.Name = "Btn_Counters_MnsOff_Reset"
        Me.Btn_Counters_MnsOff_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_MnsOff_Reset.TabIndex = 8
        Me.Btn_Counters_MnsOff_Reset.Text = "RESET"
        Me.Btn_Counters_MnsOff_Reset.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(19, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(318, 25)
        Me.Label1.TabIndex = 22
        Me.Label1.Text = "Ampere Hour Counters"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel5.ColumnCount = 2
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 150.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_AHload_Reset, 1, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_AHdch_Reset, 1, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.Btn_Counters_Ahchg_Reset, 1, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_AHload, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_AHchg, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_AHdch, 0, 2)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(19, 49)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 5
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(318, 338)
        Me.TableLayoutPanel5.TabIndex = 21
        '
        'Btn_Counters_AHload_Reset
        '
        Me.Btn_Counters_AHload_Reset.Location = New System.Drawing.Point(170, 4)
        Me.Btn_Counters_AHload_Reset.Name = "Btn_Counters_AHload_Reset"
        Me.Btn_Counters_AHload_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_AHload_Reset.TabIndex = 8
        Me.Btn_Counters_AHload_Reset.Text = "RESET"
        Me.Btn_Counters_AHload_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_AHdch_Reset
        '
        Me.Btn_Counters_AHdch_Reset.Location = New System.Drawing.Point(170, 136)
        Me.Btn_Counters_AHdch_Reset.Name = "Btn_Counters_AHdch_Reset"
        Me.Btn_Counters_AHdch_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_AHdch_Reset.TabIndex = 8
        Me.Btn_Counters_AHdch_Reset.Text = "RESET"
        Me.Btn_Counters_AHdch_Reset.UseVisualStyleBackColor = True
        '
        'Btn_Counters_Ahchg_Reset
        '
        Me.Btn_Counters_Ahchg_Reset.Location = New System.Drawing.Point(170, 70)
        Me.Btn_Counters_Ahchg_Reset.Name = "Btn_Counters_Ahchg_Reset"
        Me.Btn_Counters_Ahchg_Reset.Size = New System.Drawing.Size(54, 23)
        Me.Btn_Counters_Ahchg_Reset.TabIndex = 8
        Me.Btn_Counters_Ahchg_Reset.Text = "RESET"
        Me.Btn_Counters_Ahchg_Reset.UseVisualStyleBackColor = True
        '
        'TabPg_Rectifiers
        '
        Me.TabPg_Rectifiers.Controls.Add(Me.Tab_ScadaRectifiers)
        Me.TabPg_Rectifiers.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Rectifiers.Name = "TabPg_Rectifiers"
        Me.TabPg_Rectifiers.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Rectifiers.TabIndex = 10
        Me.TabPg_Rectifiers.Text = "Rectifiers"
        Me.TabPg_Rectifiers.UseVisualStyleBackColor = True
        '
        'Tab_ScadaRectifiers
        '
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_Rectifier1)
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_Rectifier2)
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_Rectifier3)
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_Rectifier4)
        Me.Tab_ScadaRectifiers.Controls.Add(Me.TabPg_RectifierAvgTot)
        Me.Tab_ScadaRectifiers.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Tab_ScadaRectifiers.Location = New System.Drawing.Point(0, 0)
        Me.Tab_ScadaRectifiers.Name = "Tab_ScadaRectifiers"
        Me.Tab_ScadaRectifiers.SelectedIndex = 0
        Me.Tab_ScadaRectifiers.Size = New System.Drawing.Size(1058, 651)
        Me.Tab_ScadaRectifiers.TabIndex = 0
        '
        'TabPg_Rectifier1
        '
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_Cap_Alarm)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Alarm)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_State)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_Counter2)
        Me.TabPg_Rectifier1.Controls.Add(Me.Tbl_Rec1_Counter2)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_Counter1)
        Me.TabPg_Rectifier1.Controls.Add(Me.Tbl_Rec1_Counter1)
        Me.TabPg_Rectifier1.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPg_Rectifier1.Controls.Add(Me.Lbl_Rec1_NTC)
        Me.TabPg_Rectifier1.Controls.Add(Me.Label3)
        Me.TabPg_Rectifier1.Controls.Add(Me.Tbl_Rectifier1)
        Me.TabPg_Rectifier1.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Rectifier1.Name = "TabPg_Rectifier1"
        Me.TabPg_Rectifier1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Rectifier1.Size = New System.Drawing.Size(1050, 625)
        Me.TabPg_Rectifier1.TabIndex = 0
        Me.TabPg_Rectifier1.Text = "Rectifier 1"
        Me.TabPg_Rectifier1.UseVisualStyleBackColor = True
        '
        'Lbl_Rec1_Cap_Alarm
        '
        Me.Lbl_Rec1_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Rec1_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_Cap_Alarm.Location = New System.Drawing.Point(822, 15)
        Me.Lbl_Rec1_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_Cap_Alarm.Name = "Lbl_Rec1_Cap_Alarm"
        Me.Lbl_Rec1_Cap_Alarm.Size = New System.Drawing.Size(220, 25)
        Me.Lbl_Rec1_Cap_Alarm.TabIndex = 54
        Me.Lbl_Rec1_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Rec1_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec1_Val_Alarm
        '
        Me.Lbl_Rec1_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Rec1_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Rec1_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_Val_Alarm.Location = New System.Drawing.Point(822, 44)
        Me.Lbl_Rec1_Val_Alarm.Name = "Lbl_Rec1_Val_Alarm"
        Me.Lbl_Rec1_Val_Alarm.Size = New System.Drawing.Size(220, 326)
        Me.Lbl_Rec1_Val_Alarm.TabIndex = 53
        Me.Lbl_Rec1_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec1_State
        '
        Me.Lbl_Rec1_State.BackColor = System.Drawing.Color.MistyRose
        Me.Lbl_Rec1_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_State.Location = New System.Drawing.Point(20, 377)
        Me.Lbl_Rec1_State.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_State.Name = "Lbl_Rec1_State"
        Me.Lbl_Rec1_State.Size = New System.Drawing.Size(216, 25)
        Me.Lbl_Rec1_State.TabIndex = 52
        Me.Lbl_Rec1_State.Text = "Rectifier-1 State"
        Me.Lbl_Rec1_State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec1_Counter2
        '
        Me.Lbl_Rec1_Counter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec1_Counter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_Counter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_Counter2.Location = New System.Drawing.Point(542, 143)
        Me.Lbl_Rec1_Counter2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_Counter2.Name = "Lbl_Rec1_Counter2"
        Me.Lbl_Rec1_Counter2.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec1_Counter2.TabIndex = 51
        Me.Lbl_Rec1_Counter2.Text = "Counters 2"
        Me.Lbl_Rec1_Counter2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tbl_Rec1_Counter2
        '
        Me.Tbl_Rec1_Counter2.ColumnCount = 1
        Me.Tbl_Rec1_Counter2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tbl_Rec1_Counter2.Controls.Add(Me.UsrCnt_Rec1_DCout, 0, 0)
        Me.Tbl_Rec1_Counter2.Controls.Add(Me.UsrCnt_Rec1_Opert, 0, 1)
        Me.Tbl_Rec1_Counter2.Controls.Add(Me.UsrCnt_Rec1_PowOn, 0, 2)
        Me.Tbl_Rec1_Counter2.Location = New System.Drawing.Point(542, 171)
        Me.Tbl_Rec1_Counter2.Name = "Tbl_Rec1_Counter2"
        Me.Tbl_Rec1_Counter2.RowCount = 3
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tbl_Rec1_Counter2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tbl_Rec1_Counter2.Size = New System.Drawing.Size(261, 200)
        Me.Tbl_Rec1_Counter2.TabIndex = 50
        '
        'Lbl_Rec1_Counter1
        '
        Me.Lbl_Rec1_Counter1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec1_Counter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_Counter1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_Counter1.Location = New System.Drawing.Point(257, 143)
        Me.Lbl_Rec1_Counter1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_Counter1.Name = "Lbl_Rec1_Counter1"
        Me.Lbl_Rec1_Counter1.Size = New System.Drawing.Size(261, 25)
        Me.Lbl_Rec1_Counter1.TabIndex = 49
        Me.Lbl_Rec1_Counter1.Text = "Counters 1"
        Me.Lbl_Rec1_Counter1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tbl_Rec1_Counter1
        '
        Me.Tbl_Rec1_Counter1.ColumnCount = 1
        Me.Tbl_Rec1_Counter1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.Tbl_Rec1_Counter1.Controls.Add(Me.UsrCnt_Rec1_Capc, 0, 2)
        Me.Tbl_Rec1_Counter1.Controls.Add(Me.UsrCnt_Rec1_ACinp, 0, 0)
        Me.Tbl_Rec1_Counter1.Controls.Add(Me.UsrCnt_Rec1_Indc, 0, 1)
        Me.Tbl_Rec1_Counter1.Location = New System.Drawing.Point(257, 171)
        Me.Tbl_Rec1_Counter1.Name = "Tbl_Rec1_Counter1"
        Me.Tbl_Rec1_Counter1.RowCount = 3
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tbl_Rec1_Counter1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.Tbl_Rec1_Counter1.Size = New System.Drawing.Size(261, 200)
        Me.Tbl_Rec1_Counter1.TabIndex = 47
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel12.ColumnCount = 4
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Nm_Rec1_Ntc3, 2, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Nm_Rec1_Ntc1, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Nm_Rec1_Ntc2, 1, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Nm_Rec1_Fan, 3, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Val_Rec1_Ntc1, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Val_Rec1_Ntc2, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Val_Rec1_Fan, 3, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_Val_Rec1_Ntc3, 2, 1)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(257, 46)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 2
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(546, 50)
        Me.TableLayoutPanel12.TabIndex = 45
        '
        'Lbl_Nm_Rec1_Ntc3
        '
        Me.Lbl_Nm_Rec1_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec1_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec1_Ntc3.Location = New System.Drawing.Point(276, 1)
        Me.Lbl_Nm_Rec1_Ntc3.Name = "Lbl_Nm_Rec1_Ntc3"
        Me.Lbl_Nm_Rec1_Ntc3.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec1_Ntc3.TabIndex = 11
        Me.Lbl_Nm_Rec1_Ntc3.Text = "NTC 3"
        Me.Lbl_Nm_Rec1_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec1_Ntc1
        '
        Me.Lbl_Nm_Rec1_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec1_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec1_Ntc1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_Rec1_Ntc1.Name = "Lbl_Nm_Rec1_Ntc1"
        Me.Lbl_Nm_Rec1_Ntc1.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec1_Ntc1.TabIndex = 8
        Me.Lbl_Nm_Rec1_Ntc1.Text = "NTC 1"
        Me.Lbl_Nm_Rec1_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec1_Ntc2
        '
        Me.Lbl_Nm_Rec1_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_Rec1_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec1_Ntc2.Location = New System.Drawing.Point(140, 1)
        Me.Lbl_Nm_Rec1_Ntc2.Name = "Lbl_Nm_Rec1_Ntc2"
        Me.Lbl_Nm_Rec1_Ntc2.Size = New System.Drawing.Size(129, 23)
        Me.Lbl_Nm_Rec1_Ntc2.TabIndex = 9
        Me.Lbl_Nm_Rec1_Ntc2.Text = "NTC 2"
        Me.Lbl_Nm_Rec1_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_Rec1_Fan
        '
        Me.Lbl_Nm_Rec1_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_Rec1_Fan.Location = New System.Drawing.Point(412, 1)
        Me.Lbl_Nm_Rec1_Fan.Name = "Lbl_Nm_Rec1_Fan"
        Me.Lbl_Nm_Rec1_Fan.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_Rec1_Fan.TabIndex = 4
        Me.Lbl_Nm_Rec1_Fan.Text = "FAN"
        Me.Lbl_Nm_Rec1_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec1_Ntc1
        '
        Me.Lbl_Val_Rec1_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec1_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec1_Ntc1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_Rec1_Ntc1.Name = "Lbl_Val_Rec1_Ntc1"
        Me.Lbl_Val_Rec1_Ntc1.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec1_Ntc1.TabIndex = 5
        Me.Lbl_Val_Rec1_Ntc1.Text = "0.0 °C"
        Me.Lbl_Val_Rec1_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec1_Ntc2
        '
        Me.Lbl_Val_Rec1_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec1_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec1_Ntc2.Location = New System.Drawing.Point(140, 25)
        Me.Lbl_Val_Rec1_Ntc2.Name = "Lbl_Val_Rec1_Ntc2"
        Me.Lbl_Val_Rec1_Ntc2.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec1_Ntc2.TabIndex = 6
        Me.Lbl_Val_Rec1_Ntc2.Text = "0.0 °C"
        Me.Lbl_Val_Rec1_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec1_Fan
        '
        Me.Lbl_Val_Rec1_Fan.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec1_Fan.Location = New System.Drawing.Point(412, 25)
        Me.Lbl_Val_Rec1_Fan.Name = "Lbl_Val_Rec1_Fan"
        Me.Lbl_Val_Rec1_Fan.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_Rec1_Fan.TabIndex = 8
        Me.Lbl_Val_Rec1_Fan.Text = "0.0 %"
        Me.Lbl_Val_Rec1_Fan.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Rec1_Ntc3
        '
        Me.Lbl_Val_Rec1_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Rec1_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Rec1_Ntc3.Location = New System.Drawing.Point(276, 25)
        Me.Lbl_Val_Rec1_Ntc3.Name = "Lbl_Val_Rec1_Ntc3"
        Me.Lbl_Val_Rec1_Ntc3.Size = New System.Drawing.Size(129, 24)
        Me.Lbl_Val_Rec1_Ntc3.TabIndex = 7
        Me.Lbl_Val_Rec1_Ntc3.Text = "0.0 °C"
        Me.Lbl_Val_Rec1_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec1_NTC
        '
        Me.Lbl_Rec1_NTC.BackColor = System.Drawing.Color.DarkOrange
        Me.Lbl_Rec1_NTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec1_NTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec1_NTC.Location = New System.Drawing.Point(257, 15)
        Me.Lbl_Rec1_NTC.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec1_NTC.Name = "Lbl_Rec1_NTC"
        Me.Lbl_Rec1_NTC.Size = New System.Drawing.Size(546, 25)
        Me.Lbl_Rec1_NTC.TabIndex = 46
        Me.Lbl_Rec1_NTC.Text = "NTC"
        Me.Lbl_Rec1_NTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(20, 15)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(216, 25)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "Rectifier-1"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Tbl_Rectifier1
        '
        Me.Tbl_Rectifier1.BackColor = System.Drawing.Color.Transparent
        Me.Tbl_Rectifier1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.Tbl_Rectifier1.ColumnCount = 2
        Me.Tbl_Rectifier1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.Tbl_Rectifier1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 66.0!))
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Sva, 1, 9)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Sva, 0, 9)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Qvar, 1, 8)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Qvar, 0, 8)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Pwatt, 1, 7)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Pwatt, 0, 7)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Cos, 1, 6)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Cos, 0, 6)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_I_Irms, 1, 5)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_I_Irms, 0, 5)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_V_Vrms, 1, 4)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_V_Vrms, 0, 4)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_Perc_Pout, 1, 3)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_Perc_Pout, 0, 3)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_V_Vpfc, 1, 2)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_V_Vpfc, 0, 2)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_I_Iout, 1, 1)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_I_Iout, 0, 1)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Val_V_Vout, 1, 0)
        Me.Tbl_Rectifier1.Controls.Add(Me.Lbl_Rec1_Nm_V_Vout, 0, 0)
        Me.Tbl_Rectifier1.Location = New System.Drawing.Point(20, 46)
        Me.Tbl_Rectifier1.Name = "Tbl_Rectifier1"
        Me.Tbl_Rectifier1.RowCount = 10
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 10.0!))
        Me.Tbl_Rectifier1.Size = New System.Drawing.Size(216, 325)
        Me.Tbl_Rectifier1.TabIndex = 25
        '
        'Lbl_Rec1_Val_Sva
        '
        Me.Lbl_Rec1_Val_Sva.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_Sva.Location = New System.Drawing.Point(77, 289)
        Me.Lbl_Rec1_Val_Sva.Name = "Lbl_Rec1_Val_Sva"
        Me.Lbl_Rec1_Val_Sva.Size = New System.Drawing.Size(135, 35)
        Me.Lbl_Rec1_Val_Sva.TabIndex = 22
        Me.Lbl_Rec1_Val_Sva.Text = "0.00VA"
        Me.Lbl_Rec1_Val_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Sva
        '
        Me.Lbl_Rec1_Nm_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_Sva.Location = New System.Drawing.Point(4, 289)
        Me.Lbl_Rec1_Nm_Sva.Name = "Lbl_Rec1_Nm_Sva"
        Me.Lbl_Rec1_Nm_Sva.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_Sva.TabIndex = 21
        Me.Lbl_Rec1_Nm_Sva.Text = "Sva"
        Me.Lbl_Rec1_Nm_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_Qvar
        '
        Me.Lbl_Rec1_Val_Qvar.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_Qvar.Location = New System.Drawing.Point(77, 257)
        Me.Lbl_Rec1_Val_Qvar.Name = "Lbl_Rec1_Val_Qvar"
        Me.Lbl_Rec1_Val_Qvar.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_Qvar.TabIndex = 20
        Me.Lbl_Rec1_Val_Qvar.Text = "0.00VAr"
        Me.Lbl_Rec1_Val_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Qvar
        '
        Me.Lbl_Rec1_Nm_Qvar.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_Qvar.Location = New System.Drawing.Point(4, 257)
        Me.Lbl_Rec1_Nm_Qvar.Name = "Lbl_Rec1_Nm_Qvar"
        Me.Lbl_Rec1_Nm_Qvar.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_Qvar.TabIndex = 19
        Me.Lbl_Rec1_Nm_Qvar.Text = "Qvar"
        Me.Lbl_Rec1_Nm_Qvar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_Pwatt
        '
        Me.Lbl_Rec1_Val_Pwatt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_Pwatt.Location = New System.Drawing.Point(77, 225)
        Me.Lbl_Rec1_Val_Pwatt.Name = "Lbl_Rec1_Val_Pwatt"
        Me.Lbl_Rec1_Val_Pwatt.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_Pwatt.TabIndex = 18
        Me.Lbl_Rec1_Val_Pwatt.Text = "0.00Watt"
        Me.Lbl_Rec1_Val_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Pwatt
        '
        Me.Lbl_Rec1_Nm_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_Pwatt.Location = New System.Drawing.Point(4, 225)
        Me.Lbl_Rec1_Nm_Pwatt.Name = "Lbl_Rec1_Nm_Pwatt"
        Me.Lbl_Rec1_Nm_Pwatt.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_Pwatt.TabIndex = 17
        Me.Lbl_Rec1_Nm_Pwatt.Text = "Pwatt"
        Me.Lbl_Rec1_Nm_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_Cos
        '
        Me.Lbl_Rec1_Val_Cos.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_Cos.Location = New System.Drawing.Point(77, 193)
        Me.Lbl_Rec1_Val_Cos.Name = "Lbl_Rec1_Val_Cos"
        Me.Lbl_Rec1_Val_Cos.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_Cos.TabIndex = 16
        Me.Lbl_Rec1_Val_Cos.Text = "0.0000Cap"
        Me.Lbl_Rec1_Val_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Cos
        '
        Me.Lbl_Rec1_Nm_Cos.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_Cos.Location = New System.Drawing.Point(4, 193)
        Me.Lbl_Rec1_Nm_Cos.Name = "Lbl_Rec1_Nm_Cos"
        Me.Lbl_Rec1_Nm_Cos.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_Cos.TabIndex = 15
        Me.Lbl_Rec1_Nm_Cos.Text = "Cos"
        Me.Lbl_Rec1_Nm_Cos.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_I_Irms
        '
        Me.Lbl_Rec1_Val_I_Irms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_I_Irms.Location = New System.Drawing.Point(77, 161)
        Me.Lbl_Rec1_Val_I_Irms.Name = "Lbl_Rec1_Val_I_Irms"
        Me.Lbl_Rec1_Val_I_Irms.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_I_Irms.TabIndex = 14
        Me.Lbl_Rec1_Val_I_Irms.Text = "0.00A"
        Me.Lbl_Rec1_Val_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_I_Irms
        '
        Me.Lbl_Rec1_Nm_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_I_Irms.Location = New System.Drawing.Point(4, 161)
        Me.Lbl_Rec1_Nm_I_Irms.Name = "Lbl_Rec1_Nm_I_Irms"
        Me.Lbl_Rec1_Nm_I_Irms.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_I_Irms.TabIndex = 13
        Me.Lbl_Rec1_Nm_I_Irms.Text = "Irms"
        Me.Lbl_Rec1_Nm_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_V_Vrms
        '
        Me.Lbl_Rec1_Val_V_Vrms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_V_Vrms.Location = New System.Drawing.Point(77, 129)
        Me.Lbl_Rec1_Val_V_Vrms.Name = "Lbl_Rec1_Val_V_Vrms"
        Me.Lbl_Rec1_Val_V_Vrms.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_V_Vrms.TabIndex = 12
        Me.Lbl_Rec1_Val_V_Vrms.Text = "0.00V"
        Me.Lbl_Rec1_Val_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_V_Vrms
        '
        Me.Lbl_Rec1_Nm_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_V_Vrms.Location = New System.Drawing.Point(4, 129)
        Me.Lbl_Rec1_Nm_V_Vrms.Name = "Lbl_Rec1_Nm_V_Vrms"
        Me.Lbl_Rec1_Nm_V_Vrms.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_V_Vrms.TabIndex = 11
        Me.Lbl_Rec1_Nm_V_Vrms.Text = "Vrms"
        Me.Lbl_Rec1_Nm_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_Perc_Pout
        '
        Me.Lbl_Rec1_Val_Perc_Pout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_Perc_Pout.Location = New System.Drawing.Point(77, 97)
        Me.Lbl_Rec1_Val_Perc_Pout.Name = "Lbl_Rec1_Val_Perc_Pout"
        Me.Lbl_Rec1_Val_Perc_Pout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_Perc_Pout.TabIndex = 10
        Me.Lbl_Rec1_Val_Perc_Pout.Text = "0.00%"
        Me.Lbl_Rec1_Val_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_Perc_Pout
        '
        Me.Lbl_Rec1_Nm_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_Perc_Pout.Location = New System.Drawing.Point(4, 97)
        Me.Lbl_Rec1_Nm_Perc_Pout.Name = "Lbl_Rec1_Nm_Perc_Pout"
        Me.Lbl_Rec1_Nm_Perc_Pout.Size = New System.Drawing.Size(66, 23)
        Me.Lbl_Rec1_Nm_Perc_Pout.TabIndex = 9
        Me.Lbl_Rec1_Nm_Perc_Pout.Text = "%Pout"
        Me.Lbl_Rec1_Nm_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_V_Vpfc
        '
        Me.Lbl_Rec1_Val_V_Vpfc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_V_Vpfc.Location = New System.Drawing.Point(77, 65)
        Me.Lbl_Rec1_Val_V_Vpfc.Name = "Lbl_Rec1_Val_V_Vpfc"
        Me.Lbl_Rec1_Val_V_Vpfc.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_V_Vpfc.TabIndex = 8
        Me.Lbl_Rec1_Val_V_Vpfc.Text = "0.00V"
        Me.Lbl_Rec1_Val_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_V_Vpfc
        '
        Me.Lbl_Rec1_Nm_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_V_Vpfc.Location = New System.Drawing.Point(4, 65)
        Me.Lbl_Rec1_Nm_V_Vpfc.Name = "Lbl_Rec1_Nm_V_Vpfc"
        Me.Lbl_Rec1_Nm_V_Vpfc.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_V_Vpfc.TabIndex = 7
        Me.Lbl_Rec1_Nm_V_Vpfc.Text = "Vpfc"
        Me.Lbl_Rec1_Nm_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_I_Iout
        '
        Me.Lbl_Rec1_Val_I_Iout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_I_Iout.Location = New System.Drawing.Point(77, 33)
        Me.Lbl_Rec1_Val_I_Iout.Name = "Lbl_Rec1_Val_I_Iout"
        Me.Lbl_Rec1_Val_I_Iout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_I_Iout.TabIndex = 6
        Me.Lbl_Rec1_Val_I_Iout.Text = "0.00A"
        Me.Lbl_Rec1_Val_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_I_Iout
        '
        Me.Lbl_Rec1_Nm_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_I_Iout.Location = New System.Drawing.Point(4, 33)
        Me.Lbl_Rec1_Nm_I_Iout.Name = "Lbl_Rec1_Nm_I_Iout"
        Me.Lbl_Rec1_Nm_I_Iout.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_I_Iout.TabIndex = 5
        Me.Lbl_Rec1_Nm_I_Iout.Text = "Iout"
        Me.Lbl_Rec1_Nm_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Val_V_Vout
        '
        Me.Lbl_Rec1_Val_V_Vout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Rec1_Val_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Val_V_Vout.Location = New System.Drawing.Point(77, 1)
        Me.Lbl_Rec1_Val_V_Vout.Name = "Lbl_Rec1_Val_V_Vout"
        Me.Lbl_Rec1_Val_V_Vout.Size = New System.Drawing.Size(135, 31)
        Me.Lbl_Rec1_Val_V_Vout.TabIndex = 4
        Me.Lbl_Rec1_Val_V_Vout.Text = "0.000V"
        Me.Lbl_Rec1_Val_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Rec1_Nm_V_Vout
        '
        Me.Lbl_Rec1_Nm_V_Vout.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Rec1_Nm_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Rec1_Nm_V_Vout.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Rec1_Nm_V_Vout.Name = "Lbl_Rec1_Nm_V_Vout"
        Me.Lbl_Rec1_Nm_V_Vout.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_Rec1_Nm_V_Vout.TabIndex = 3
        Me.Lbl_Rec1_Nm_V_Vout.Text = "Vout"
        Me.Lbl_Rec1_Nm_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPg_Rectifier2
        '
        Me.TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_Cap_Alarm)
        Me.TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_Val_Alarm)
        Me.TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_State)
        Me.TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_Counter2)
        Me.TabPg_Rectifier2.Controls.Add(Me.TableLayoutPanel16)
        Me.TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_Counter1)
        Me.TabPg_Rectifier2.Controls.Add(Me.TableLayoutPanel17)
        Me.TabPg_Rectifier2.Controls.Add(Me.TableLayoutPanel13)
        Me.TabPg_Rectifier2.Controls.Add(Me.Lbl_Rec2_NTC)
        Me.TabPg_Rectifier2.Controls.Add(Me.Label4)
        Me.TabPg_Rectifier2.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPg_Rectifier2.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Rectifier2.Name = "TabPg_Rectifier2"
        Me.TabPg_Rectifier2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Rectifier2.Size = New System.Drawing.Size(1050, 625)
        Me.TabPg_Rectifier2.TabIndex = 1
        Me.TabPg_Rectifier2.Text = "Rectifier 2"
        Me.TabPg_Rectifier2.UseVisualStyleBackColor = True
        '
        'Lbl_Rec2_Cap_Alarm
        '
        Me.Lbl_Rec2_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Rec2_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec2_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec2_Cap_Alarm.Location = New System.Drawing.Point(822, 15)
        Me.Lbl_Rec2_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec2_Cap_Alarm.Name = "Lbl_Rec2_Cap_Alarm"
        Me.Lbl_Rec2_Cap_Alarm.Size = New System.Drawing.Size(220, 25)
        Me.Lbl_Rec2_Cap_Alarm.TabIndex = 62
        Me.Lbl_Rec2_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Rec2_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec2_Val_Alarm
        '
        Me.Lbl_Rec2_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Rec2_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec2_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Rec2_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec2_Val_Alarm.Location = New System.Drawing.Point(822, 44)
        Me.Lbl_Rec2_Val_Alarm.Name = "Lbl_Rec2_Val_Alarm"
        Me.Lbl_Rec2_Val_Alarm.Size = New System.Drawing.Size(220, 326)
        Me.Lbl_Rec2_Val_Alarm.TabIndex = 61
        Me.Lbl_Rec2_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec2_State
        '
        Me.Lbl_Rec2_State.BackColor = System.Drawing.Color.MistyRose
        Me.Lbl_Rec2_State.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec2_State.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec2_State.Location = New System.Drawing.Point(20, 377)
        Me.Lbl_Rec2_State.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Rec2_State.Name = "Lbl_Rec2_State"
        Me.Lbl_Rec2_State.Size = New System.Drawing.Size(216, 25)
        Me.Lbl_Rec2_State.TabIndex = 60
        Me.Lbl_Rec2_State.Text = "Rectifier-2 State"
        Me.Lbl_Rec2_State.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Rec2_Counter2
        '
        Me.Lbl_Rec2_Counter2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Lbl_Rec2_Counter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Rec2_Counter2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Rec2_Counter2.Location = New System.Drawing.Point(542, 143)
    End Sub

End Class
End Namespace
