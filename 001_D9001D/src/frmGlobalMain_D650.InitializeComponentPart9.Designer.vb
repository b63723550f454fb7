Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla mediante l'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle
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
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Val_RecG_Ntc2, 1, 1)
        Me.TableLayoutPanel15.Controls.Add(Me.Lbl_Val_RecG_Ntc3, 2, 1)
        Me.TableLayoutPanel15.Location = New System.Drawing.Point(257, 46)
        Me.TableLayoutPanel15.Name = "TableLayoutPanel15"
        Me.TableLayoutPanel15.RowCount = 2
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel15.Size = New System.Drawing.Size(546, 50)
        Me.TableLayoutPanel15.TabIndex = 45
        '
        'Lbl_Nm_RecG_Ntc3
        '
        Me.Lbl_Nm_RecG_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_RecG_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_RecG_Ntc3.Location = New System.Drawing.Point(366, 1)
        Me.Lbl_Nm_RecG_Ntc3.Name = "Lbl_Nm_RecG_Ntc3"
        Me.Lbl_Nm_RecG_Ntc3.Size = New System.Drawing.Size(176, 23)
        Me.Lbl_Nm_RecG_Ntc3.TabIndex = 11
        Me.Lbl_Nm_RecG_Ntc3.Text = "NTC 3"
        Me.Lbl_Nm_RecG_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_RecG_Ntc1
        '
        Me.Lbl_Nm_RecG_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_RecG_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_RecG_Ntc1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_RecG_Ntc1.Name = "Lbl_Nm_RecG_Ntc1"
        Me.Lbl_Nm_RecG_Ntc1.Size = New System.Drawing.Size(174, 23)
        Me.Lbl_Nm_RecG_Ntc1.TabIndex = 8
        Me.Lbl_Nm_RecG_Ntc1.Text = "NTC 1"
        Me.Lbl_Nm_RecG_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_RecG_Ntc2
        '
        Me.Lbl_Nm_RecG_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_RecG_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_RecG_Ntc2.Location = New System.Drawing.Point(185, 1)
        Me.Lbl_Nm_RecG_Ntc2.Name = "Lbl_Nm_RecG_Ntc2"
        Me.Lbl_Nm_RecG_Ntc2.Size = New System.Drawing.Size(174, 23)
        Me.Lbl_Nm_RecG_Ntc2.TabIndex = 9
        Me.Lbl_Nm_RecG_Ntc2.Text = "NTC 2"
        Me.Lbl_Nm_RecG_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_RecG_Ntc1
        '
        Me.Lbl_Val_RecG_Ntc1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_RecG_Ntc1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_RecG_Ntc1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_RecG_Ntc1.Name = "Lbl_Val_RecG_Ntc1"
        Me.Lbl_Val_RecG_Ntc1.Size = New System.Drawing.Size(174, 24)
        Me.Lbl_Val_RecG_Ntc1.TabIndex = 5
        Me.Lbl_Val_RecG_Ntc1.Text = "0.0 °C"
        Me.Lbl_Val_RecG_Ntc1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_RecG_Ntc2
        '
        Me.Lbl_Val_RecG_Ntc2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_RecG_Ntc2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_RecG_Ntc2.Location = New System.Drawing.Point(185, 25)
        Me.Lbl_Val_RecG_Ntc2.Name = "Lbl_Val_RecG_Ntc2"
        Me.Lbl_Val_RecG_Ntc2.Size = New System.Drawing.Size(174, 24)
        Me.Lbl_Val_RecG_Ntc2.TabIndex = 6
        Me.Lbl_Val_RecG_Ntc2.Text = "0.0 °C"
        Me.Lbl_Val_RecG_Ntc2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_RecG_Ntc3
        '
        Me.Lbl_Val_RecG_Ntc3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_RecG_Ntc3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_RecG_Ntc3.Location = New System.Drawing.Point(366, 25)
        Me.Lbl_Val_RecG_Ntc3.Name = "Lbl_Val_RecG_Ntc3"
        Me.Lbl_Val_RecG_Ntc3.Size = New System.Drawing.Size(176, 24)
        Me.Lbl_Val_RecG_Ntc3.TabIndex = 7
        Me.Lbl_Val_RecG_Ntc3.Text = "0.0 °C"
        Me.Lbl_Val_RecG_Ntc3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_RecG_NTC
        '
        Me.Lbl_RecG_NTC.BackColor = System.Drawing.Color.DarkOrange
        Me.Lbl_RecG_NTC.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_RecG_NTC.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_RecG_NTC.Location = New System.Drawing.Point(257, 15)
        Me.Lbl_RecG_NTC.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_RecG_NTC.Name = "Lbl_RecG_NTC"
        Me.Lbl_RecG_NTC.Size = New System.Drawing.Size(546, 25)
        Me.Lbl_RecG_NTC.TabIndex = 46
        Me.Lbl_RecG_NTC.Text = "NTC"
        Me.Lbl_RecG_NTC.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(20, 15)
        Me.Label6.Margin = New System.Windows.Forms.Padding(3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(216, 25)
        Me.Label6.TabIndex = 26
        Me.Label6.Text = "Rectifier Avg"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.BackColor = System.Drawing.Color.Transparent
        Me.TableLayoutPanel8.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_Sva, 0, 12)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_CosCap, 1, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_CosCap, 0, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_Freq, 1, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_Freq, 0, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_I_Irms, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_I_Irms, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_V_Vrms, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_V_Vrms, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_Perc_Pout, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_Perc_Pout, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_V_Vpfc, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_V_Vpfc, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_I_Iout, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_I_Iout, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_V_Vout, 1, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_V_Vout, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_CosInd, 0, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_CosInd, 1, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_Pwatt, 0, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_Pwatt, 1, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_Qcap, 0, RqstEvntScd)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_Qcap, 1, RqstEvntScd)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Nm_Qind, 0, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_Qind, 1, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_RecG_Val_Sva, 1, 12)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(20, 46)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 13
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692307!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 7.692308!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(216, 325)
        Me.TableLayoutPanel8.TabIndex = 25
        '
        'Lbl_RecG_Nm_Sva
        '
        Me.Lbl_RecG_Nm_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_Sva.Location = New System.Drawing.Point(4, 289)
        Me.Lbl_RecG_Nm_Sva.Name = "Lbl_RecG_Nm_Sva"
        Me.Lbl_RecG_Nm_Sva.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_Sva.TabIndex = 29
        Me.Lbl_RecG_Nm_Sva.Text = "Sva"
        Me.Lbl_RecG_Nm_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_CosCap
        '
        Me.Lbl_RecG_Val_CosCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_CosCap.Location = New System.Drawing.Point(90, 169)
        Me.Lbl_RecG_Val_CosCap.Name = "Lbl_RecG_Val_CosCap"
        Me.Lbl_RecG_Val_CosCap.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_CosCap.TabIndex = 18
        Me.Lbl_RecG_Val_CosCap.Text = "0.0000"
        Me.Lbl_RecG_Val_CosCap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_CosCap
        '
        Me.Lbl_RecG_Nm_CosCap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_CosCap.Location = New System.Drawing.Point(4, 169)
        Me.Lbl_RecG_Nm_CosCap.Name = "Lbl_RecG_Nm_CosCap"
        Me.Lbl_RecG_Nm_CosCap.Size = New System.Drawing.Size(67, 23)
        Me.Lbl_RecG_Nm_CosCap.TabIndex = 17
        Me.Lbl_RecG_Nm_CosCap.Text = "Cos Cap"
        Me.Lbl_RecG_Nm_CosCap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_Freq
        '
        Me.Lbl_RecG_Val_Freq.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_RecG_Val_Freq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_Freq.Location = New System.Drawing.Point(90, 145)
        Me.Lbl_RecG_Val_Freq.Name = "Lbl_RecG_Val_Freq"
        Me.Lbl_RecG_Val_Freq.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_Freq.TabIndex = 16
        Me.Lbl_RecG_Val_Freq.Text = "0.00Hz"
        Me.Lbl_RecG_Val_Freq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_Freq
        '
        Me.Lbl_RecG_Nm_Freq.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_Freq.Location = New System.Drawing.Point(4, 145)
        Me.Lbl_RecG_Nm_Freq.Name = "Lbl_RecG_Nm_Freq"
        Me.Lbl_RecG_Nm_Freq.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_Freq.TabIndex = 15
        Me.Lbl_RecG_Nm_Freq.Text = "Freq"
        Me.Lbl_RecG_Nm_Freq.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_I_Irms
        '
        Me.Lbl_RecG_Val_I_Irms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_RecG_Val_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_I_Irms.Location = New System.Drawing.Point(90, 121)
        Me.Lbl_RecG_Val_I_Irms.Name = "Lbl_RecG_Val_I_Irms"
        Me.Lbl_RecG_Val_I_Irms.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_I_Irms.TabIndex = 14
        Me.Lbl_RecG_Val_I_Irms.Text = "0.00A"
        Me.Lbl_RecG_Val_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_I_Irms
        '
        Me.Lbl_RecG_Nm_I_Irms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_I_Irms.Location = New System.Drawing.Point(4, 121)
        Me.Lbl_RecG_Nm_I_Irms.Name = "Lbl_RecG_Nm_I_Irms"
        Me.Lbl_RecG_Nm_I_Irms.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_I_Irms.TabIndex = 13
        Me.Lbl_RecG_Nm_I_Irms.Text = "Irms"
        Me.Lbl_RecG_Nm_I_Irms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_V_Vrms
        '
        Me.Lbl_RecG_Val_V_Vrms.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_RecG_Val_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_V_Vrms.Location = New System.Drawing.Point(90, 97)
        Me.Lbl_RecG_Val_V_Vrms.Name = "Lbl_RecG_Val_V_Vrms"
        Me.Lbl_RecG_Val_V_Vrms.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_V_Vrms.TabIndex = 12
        Me.Lbl_RecG_Val_V_Vrms.Text = "0.00V"
        Me.Lbl_RecG_Val_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_V_Vrms
        '
        Me.Lbl_RecG_Nm_V_Vrms.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_V_Vrms.Location = New System.Drawing.Point(4, 97)
        Me.Lbl_RecG_Nm_V_Vrms.Name = "Lbl_RecG_Nm_V_Vrms"
        Me.Lbl_RecG_Nm_V_Vrms.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_V_Vrms.TabIndex = 11
        Me.Lbl_RecG_Nm_V_Vrms.Text = "Vrms"
        Me.Lbl_RecG_Nm_V_Vrms.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_Perc_Pout
        '
        Me.Lbl_RecG_Val_Perc_Pout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_RecG_Val_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_Perc_Pout.Location = New System.Drawing.Point(90, 73)
        Me.Lbl_RecG_Val_Perc_Pout.Name = "Lbl_RecG_Val_Perc_Pout"
        Me.Lbl_RecG_Val_Perc_Pout.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_Perc_Pout.TabIndex = RqstEvntScd
        Me.Lbl_RecG_Val_Perc_Pout.Text = "0.00%"
        Me.Lbl_RecG_Val_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_Perc_Pout
        '
        Me.Lbl_RecG_Nm_Perc_Pout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_Perc_Pout.Location = New System.Drawing.Point(4, 73)
        Me.Lbl_RecG_Nm_Perc_Pout.Name = "Lbl_RecG_Nm_Perc_Pout"
        Me.Lbl_RecG_Nm_Perc_Pout.Size = New System.Drawing.Size(65, 23)
        Me.Lbl_RecG_Nm_Perc_Pout.TabIndex = 9
        Me.Lbl_RecG_Nm_Perc_Pout.Text = "%Pout"
        Me.Lbl_RecG_Nm_Perc_Pout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_V_Vpfc
        '
        Me.Lbl_RecG_Val_V_Vpfc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_RecG_Val_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_V_Vpfc.Location = New System.Drawing.Point(90, 49)
        Me.Lbl_RecG_Val_V_Vpfc.Name = "Lbl_RecG_Val_V_Vpfc"
        Me.Lbl_RecG_Val_V_Vpfc.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_V_Vpfc.TabIndex = 8
        Me.Lbl_RecG_Val_V_Vpfc.Text = "0.00V"
        Me.Lbl_RecG_Val_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_V_Vpfc
        '
        Me.Lbl_RecG_Nm_V_Vpfc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_V_Vpfc.Location = New System.Drawing.Point(4, 49)
        Me.Lbl_RecG_Nm_V_Vpfc.Name = "Lbl_RecG_Nm_V_Vpfc"
        Me.Lbl_RecG_Nm_V_Vpfc.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_V_Vpfc.TabIndex = 7
        Me.Lbl_RecG_Nm_V_Vpfc.Text = "Vpfc"
        Me.Lbl_RecG_Nm_V_Vpfc.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_I_Iout
        '
        Me.Lbl_RecG_Val_I_Iout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_RecG_Val_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_I_Iout.Location = New System.Drawing.Point(90, 25)
        Me.Lbl_RecG_Val_I_Iout.Name = "Lbl_RecG_Val_I_Iout"
        Me.Lbl_RecG_Val_I_Iout.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_I_Iout.TabIndex = 6
        Me.Lbl_RecG_Val_I_Iout.Text = "0.00A"
        Me.Lbl_RecG_Val_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_I_Iout
        '
        Me.Lbl_RecG_Nm_I_Iout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_I_Iout.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_RecG_Nm_I_Iout.Name = "Lbl_RecG_Nm_I_Iout"
        Me.Lbl_RecG_Nm_I_Iout.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_I_Iout.TabIndex = 5
        Me.Lbl_RecG_Nm_I_Iout.Text = "Iout"
        Me.Lbl_RecG_Nm_I_Iout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_V_Vout
        '
        Me.Lbl_RecG_Val_V_Vout.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_RecG_Val_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_V_Vout.Location = New System.Drawing.Point(90, 1)
        Me.Lbl_RecG_Val_V_Vout.Name = "Lbl_RecG_Val_V_Vout"
        Me.Lbl_RecG_Val_V_Vout.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_V_Vout.TabIndex = 4
        Me.Lbl_RecG_Val_V_Vout.Text = "0.000V"
        Me.Lbl_RecG_Val_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_V_Vout
        '
        Me.Lbl_RecG_Nm_V_Vout.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_RecG_Nm_V_Vout.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_V_Vout.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_RecG_Nm_V_Vout.Name = "Lbl_RecG_Nm_V_Vout"
        Me.Lbl_RecG_Nm_V_Vout.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_V_Vout.TabIndex = 3
        Me.Lbl_RecG_Nm_V_Vout.Text = "Vout"
        Me.Lbl_RecG_Nm_V_Vout.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_CosInd
        '
        Me.Lbl_RecG_Nm_CosInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_CosInd.Location = New System.Drawing.Point(4, 193)
        Me.Lbl_RecG_Nm_CosInd.Name = "Lbl_RecG_Nm_CosInd"
        Me.Lbl_RecG_Nm_CosInd.Size = New System.Drawing.Size(65, 23)
        Me.Lbl_RecG_Nm_CosInd.TabIndex = 19
        Me.Lbl_RecG_Nm_CosInd.Text = "Cos Ind"
        Me.Lbl_RecG_Nm_CosInd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_CosInd
        '
        Me.Lbl_RecG_Val_CosInd.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_CosInd.Location = New System.Drawing.Point(90, 193)
        Me.Lbl_RecG_Val_CosInd.Name = "Lbl_RecG_Val_CosInd"
        Me.Lbl_RecG_Val_CosInd.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_CosInd.TabIndex = 20
        Me.Lbl_RecG_Val_CosInd.Text = "0.0000"
        Me.Lbl_RecG_Val_CosInd.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_Pwatt
        '
        Me.Lbl_RecG_Nm_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_Pwatt.Location = New System.Drawing.Point(4, 217)
        Me.Lbl_RecG_Nm_Pwatt.Name = "Lbl_RecG_Nm_Pwatt"
        Me.Lbl_RecG_Nm_Pwatt.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_Pwatt.TabIndex = 23
        Me.Lbl_RecG_Nm_Pwatt.Text = "Pwatt"
        Me.Lbl_RecG_Nm_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_Pwatt
        '
        Me.Lbl_RecG_Val_Pwatt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_Pwatt.Location = New System.Drawing.Point(90, 217)
        Me.Lbl_RecG_Val_Pwatt.Name = "Lbl_RecG_Val_Pwatt"
        Me.Lbl_RecG_Val_Pwatt.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_Pwatt.TabIndex = 24
        Me.Lbl_RecG_Val_Pwatt.Text = "0.00Watt"
        Me.Lbl_RecG_Val_Pwatt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_Qcap
        '
        Me.Lbl_RecG_Nm_Qcap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_Qcap.Location = New System.Drawing.Point(4, 241)
        Me.Lbl_RecG_Nm_Qcap.Name = "Lbl_RecG_Nm_Qcap"
        Me.Lbl_RecG_Nm_Qcap.Size = New System.Drawing.Size(67, 23)
        Me.Lbl_RecG_Nm_Qcap.TabIndex = 25
        Me.Lbl_RecG_Nm_Qcap.Text = "Q Cap"
        Me.Lbl_RecG_Nm_Qcap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_Qcap
        '
        Me.Lbl_RecG_Val_Qcap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_Qcap.Location = New System.Drawing.Point(90, 241)
        Me.Lbl_RecG_Val_Qcap.Name = "Lbl_RecG_Val_Qcap"
        Me.Lbl_RecG_Val_Qcap.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_Qcap.TabIndex = 26
        Me.Lbl_RecG_Val_Qcap.Text = "0.00VAr"
        Me.Lbl_RecG_Val_Qcap.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Nm_Qind
        '
        Me.Lbl_RecG_Nm_Qind.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Nm_Qind.Location = New System.Drawing.Point(4, 265)
        Me.Lbl_RecG_Nm_Qind.Name = "Lbl_RecG_Nm_Qind"
        Me.Lbl_RecG_Nm_Qind.Size = New System.Drawing.Size(49, 23)
        Me.Lbl_RecG_Nm_Qind.TabIndex = 27
        Me.Lbl_RecG_Nm_Qind.Text = "Q Ind"
        Me.Lbl_RecG_Nm_Qind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_Qind
        '
        Me.Lbl_RecG_Val_Qind.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_Qind.Location = New System.Drawing.Point(90, 265)
        Me.Lbl_RecG_Val_Qind.Name = "Lbl_RecG_Val_Qind"
        Me.Lbl_RecG_Val_Qind.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_Qind.TabIndex = 28
        Me.Lbl_RecG_Val_Qind.Text = "0.00VAr"
        Me.Lbl_RecG_Val_Qind.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_RecG_Val_Sva
        '
        Me.Lbl_RecG_Val_Sva.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_RecG_Val_Sva.Location = New System.Drawing.Point(90, 289)
        Me.Lbl_RecG_Val_Sva.Name = "Lbl_RecG_Val_Sva"
        Me.Lbl_RecG_Val_Sva.Size = New System.Drawing.Size(122, 23)
        Me.Lbl_RecG_Val_Sva.TabIndex = 30
        Me.Lbl_RecG_Val_Sva.Text = "0.00VA"
        Me.Lbl_RecG_Val_Sva.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TabPg_Eventlog
        '
        Me.TabPg_Eventlog.Controls.Add(Me.DtGrdVw_Event)
        Me.TabPg_Eventlog.Controls.Add(Me.Btn_WriteEventsToFile)
        Me.TabPg_Eventlog.Controls.Add(Me.Btn_ReadEventLogFromDevice)
        Me.TabPg_Eventlog.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Eventlog.Name = "TabPg_Eventlog"
        Me.TabPg_Eventlog.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Eventlog.TabIndex = 5
        Me.TabPg_Eventlog.Text = "Event Log"
        Me.TabPg_Eventlog.UseVisualStyleBackColor = True
        '
        'DtGrdVw_Event
        '
        Me.DtGrdVw_Event.AllowUserToAddRows = False
        Me.DtGrdVw_Event.AllowUserToDeleteRows = False
        Me.DtGrdVw_Event.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.DtGrdVw_Event.AutoSizeRowsMode = System.Windows.Forms.DataGridViewAutoSizeRowsMode.AllCells
        Me.DtGrdVw_Event.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle1.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle1.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle1.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrdVw_Event.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        Me.DtGrdVw_Event.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtGrdVw_Event.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.DtGrd_Col_EventNo, Me.DtGrd_Col_Event, Me.DtGrd_Col_Date, Me.DtGrd_Col_Battery_DOD, Me.DtGrd_Col_BattChargeStage, Me.DtGrd_Col_DCBusBarVolt, Me.DtGrd_Col_BattBankTemp, Me.DtGrd_Col_AmbientTemp, Me.DtGrd_Col_BattBankCurr, Me.DtGrd_Col_DCLoadCurr, Me.DtGrd_Col_AvBattCap, Me.DtGrd_Col_OnlineRectNumber, Me.DtGrd_Col_MainsVolt, Me.DtGrd_Col_MainsFreq, Me.DtGrd_Col_AvgDCOutVolt, Me.DtGrd_Col_TotDCOutCurr, Me.DtGrd_Col_AvgOutPowerPercentage, Me.DtGrd_Col_AvgACInpVolt, Me.DtGrd_Col_TotACInpCurr, Me.DtGrd_Col_TotCapPow, Me.DtGrd_Col_TotIndPow, Me.DtGrd_Col_AvgCapPowFactor, Me.DtGrd_Col_AvgIndPowerFactor, Me.DtGrd_Col_TotRealPow, Me.DtGrd_Col_TotAppPow, Me.DtGrd_Col_MainsOnHoursCounter})
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DtGrdVw_Event.DefaultCellStyle = DataGridViewCellStyle2
        Me.DtGrdVw_Event.Location = New System.Drawing.Point(20, 15)
        Me.DtGrdVw_Event.Name = "DtGrdVw_Event"
        DataGridViewCellStyle3.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrdVw_Event.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle4.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrdVw_Event.RowsDefaultCellStyle = DataGridViewCellStyle4
        Me.DtGrdVw_Event.RowTemplate.DefaultCellStyle.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DtGrdVw_Event.RowTemplate.DefaultCellStyle.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrdVw_Event.RowTemplate.Height = 50
        Me.DtGrdVw_Event.Size = New System.Drawing.Size(836, MaxEventNum)
        Me.DtGrdVw_Event.TabIndex = 3
        '
        'DtGrd_Col_EventNo
        '
        DataGridViewCellStyle5.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        Me.DtGrd_Col_EventNo.DefaultCellStyle = DataGridViewCellStyle5
        Me.DtGrd_Col_EventNo.HeaderText = "Event No"
        Me.DtGrd_Col_EventNo.Name = "DtGrd_Col_EventNo"
        Me.DtGrd_Col_EventNo.Width = 70
        '
        'DtGrd_Col_Event
        '
        DataGridViewCellStyle6.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle6.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_Event.DefaultCellStyle = DataGridViewCellStyle6
        Me.DtGrd_Col_Event.HeaderText = "Event"
        Me.DtGrd_Col_Event.Name = "DtGrd_Col_Event"
        Me.DtGrd_Col_Event.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_Event.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DtGrd_Col_Date
        '
        DataGridViewCellStyle7.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle7.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_Date.DefaultCellStyle = DataGridViewCellStyle7
        Me.DtGrd_Col_Date.HeaderText = "Date - Time"
        Me.DtGrd_Col_Date.Name = "DtGrd_Col_Date"
        '
        'DtGrd_Col_Battery_DOD
        '
        DataGridViewCellStyle8.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle8.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_Battery_DOD.DefaultCellStyle = DataGridViewCellStyle8
        Me.DtGrd_Col_Battery_DOD.HeaderText = "Batt DOD"
        Me.DtGrd_Col_Battery_DOD.Name = "DtGrd_Col_Battery_DOD"
        '
        'DtGrd_Col_BattChargeStage
        '
        DataGridViewCellStyle9.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle9.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_BattChargeStage.DefaultCellStyle = DataGridViewCellStyle9
        Me.DtGrd_Col_BattChargeStage.HeaderText = "Batt Charge Stage"
        Me.DtGrd_Col_BattChargeStage.Name = "DtGrd_Col_BattChargeStage"
        '
        'DtGrd_Col_DCBusBarVolt
        '
        DataGridViewCellStyle10.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle10.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_DCBusBarVolt.DefaultCellStyle = DataGridViewCellStyle10
        Me.DtGrd_Col_DCBusBarVolt.HeaderText = "DC BusBar Volt"
        Me.DtGrd_Col_DCBusBarVolt.Name = "DtGrd_Col_DCBusBarVolt"
        '
        'DtGrd_Col_BattBankTemp
        '
        Me.DtGrd_Col_BattBankTemp.HeaderText = "Batt Bank Temp"
        Me.DtGrd_Col_BattBankTemp.Name = "DtGrd_Col_BattBankTemp"
        '
        'DtGrd_Col_AmbientTemp
        '
        DataGridViewCellStyle11.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle11.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_AmbientTemp.DefaultCellStyle = DataGridViewCellStyle11
        Me.DtGrd_Col_AmbientTemp.HeaderText = "Amb Temp"
        Me.DtGrd_Col_AmbientTemp.Name = "DtGrd_Col_AmbientTemp"
        '
        'DtGrd_Col_BattBankCurr
        '
        DataGridViewCellStyle12.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_BattBankCurr.DefaultCellStyle = DataGridViewCellStyle12
        Me.DtGrd_Col_BattBankCurr.HeaderText = "Batt Bank Curr"
        Me.DtGrd_Col_BattBankCurr.Name = "DtGrd_Col_BattBankCurr"
        '
        'DtGrd_Col_DCLoadCurr
        '
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_DCLoadCurr.DefaultCellStyle = DataGridViewCellStyle13
        Me.DtGrd_Col_DCLoadCurr.HeaderText = "DC Load Curr"
        Me.DtGrd_Col_DCLoadCurr.Name = "DtGrd_Col_DCLoadCurr"
        '
        'DtGrd_Col_AvBattCap
        '
        DataGridViewCellStyle14.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_AvBattCap.DefaultCellStyle = DataGridViewCellStyle14
        Me.DtGrd_Col_AvBattCap.HeaderText = "Remaining Batt Capacity"
        Me.DtGrd_Col_AvBattCap.Name = "DtGrd_Col_AvBattCap"
        '
        'DtGrd_Col_OnlineRectNumber
        '
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle15.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DtGrd_Col_OnlineRectNumber.DefaultCellStyle = DataGridViewCellStyle15
        Me.DtGrd_Col_OnlineRectNumber.HeaderText = "Online Rect Num"
        Me.DtGrd_Col_OnlineRectNumber.Name = "DtGrd_Col_OnlineRectNumber"
        '
        'DtGrd_Col_MainsVolt
        '
        Me.DtGrd_Col_MainsVolt.HeaderText = "Mains Volt"
        Me.DtGrd_Col_MainsVolt.Name = "DtGrd_Col_MainsVolt"
        '
        'DtGrd_Col_MainsFreq
        '
        Me.DtGrd_Col_MainsFreq.HeaderText = "Mains Freq"
        Me.DtGrd_Col_MainsFreq.Name = "DtGrd_Col_MainsFreq"
        '
        'DtGrd_Col_AvgDCOutVolt
        '
        Me.DtGrd_Col_AvgDCOutVolt.HeaderText = "Avg DC Out Volt"
        Me.DtGrd_Col_AvgDCOutVolt.Name = "DtGrd_Col_AvgDCOutVolt"
        '
        'DtGrd_Col_TotDCOutCurr
        '
        Me.DtGrd_Col_TotDCOutCurr.HeaderText = "Tot DC Out  Curr"
        Me.DtGrd_Col_TotDCOutCurr.Name = "DtGrd_Col_TotDCOutCurr"
        '
        'DtGrd_Col_AvgOutPowerPercentage
        '
        Me.DtGrd_Col_AvgOutPowerPercentage.HeaderText = "Avg Out Power Perc"
        Me.DtGrd_Col_AvgOutPowerPercentage.Name = "DtGrd_Col_AvgOutPowerPercentage"
        '
        'DtGrd_Col_AvgACInpVolt
        '
        Me.DtGrd_Col_AvgACInpVolt.HeaderText = "Avg AC Inp Volt"
        Me.DtGrd_Col_AvgACInpVolt.Name = "DtGrd_Col_AvgACInpVolt"
    End Sub
End Class
End Namespace
