Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart10()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalMain_D650))
        DtGrd_Col_TotACInpCurr.HeaderText = "Tot AC Inp Curr"
        DtGrd_Col_TotACInpCurr.Name = "DtGrd_Col_TotACInpCurr"
        DtGrd_Col_TotCapPow.HeaderText = "Tot Cap Pow"
        DtGrd_Col_TotCapPow.Name = "DtGrd_Col_TotCapPow"
        DtGrd_Col_TotIndPow.HeaderText = "Tot Ind Pow"
        DtGrd_Col_TotIndPow.Name = "DtGrd_Col_TotIndPow"
        DtGrd_Col_AvgCapPowFactor.HeaderText = "Avg Cap Pow Factor"
        DtGrd_Col_AvgCapPowFactor.Name = "DtGrd_Col_AvgCapPowFactor"
        DtGrd_Col_AvgIndPowerFactor.HeaderText = "Avg Ind Pow Factor"
        DtGrd_Col_AvgIndPowerFactor.Name = "DtGrd_Col_AvgIndPowerFactor"
        DtGrd_Col_TotRealPow.HeaderText = "Tot Real Pow"
        DtGrd_Col_TotRealPow.Name = "DtGrd_Col_TotRealPow"
        DtGrd_Col_TotAppPow.HeaderText = "Tot App Pow"
        DtGrd_Col_TotAppPow.Name = "DtGrd_Col_TotAppPow"
        DtGrd_Col_MainsOnHoursCounter.HeaderText = "Mains On Hours Counter"
        DtGrd_Col_MainsOnHoursCounter.Name = "DtGrd_Col_MainsOnHoursCounter"
        Btn_WriteEventsToFile.Enabled = False
        Btn_WriteEventsToFile.Location = New System.Drawing.Point(186, 421)
        Btn_WriteEventsToFile.Name = "Btn_WriteEventsToFile"
        Btn_WriteEventsToFile.Size = New System.Drawing.Size(147, 23)
        Btn_WriteEventsToFile.TabIndex = 2
        Btn_WriteEventsToFile.Text = "Write Events To File"
        Btn_WriteEventsToFile.UseVisualStyleBackColor = True
        Btn_ReadEventLogFromDevice.Location = New System.Drawing.Point(20, 421)
        Btn_ReadEventLogFromDevice.Name = "Btn_ReadEventLogFromDevice"
        Btn_ReadEventLogFromDevice.Size = New System.Drawing.Size(147, 23)
        Btn_ReadEventLogFromDevice.TabIndex = 1
        Btn_ReadEventLogFromDevice.Text = "Read Events From Device"
        Btn_ReadEventLogFromDevice.UseVisualStyleBackColor = True
        Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Pnl_Main.Name = "Pnl_Main"
        Pnl_Main.Size = New System.Drawing.Size(1066, 677)
        Pnl_Main.TabIndex = 0
        Tmr_Scada.Interval = 500
        TableLayoutPanel27.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel27.ColumnCount = 4
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105F))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105F))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105F))
        TableLayoutPanel27.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 470F))
        TableLayoutPanel27.Controls.Add(Me.Lbl_Nm_Sens3Temp, 2, 0)
        TableLayoutPanel27.Controls.Add(Me.Lbl_Nm_Sens1Temp, 0, 0)
        TableLayoutPanel27.Controls.Add(Me.Lbl_Nm_Sens2Temp, 1, 0)
        TableLayoutPanel27.Controls.Add(Me.Lbl_Nm_Sens4Temp, 3, 0)
        TableLayoutPanel27.Controls.Add(Me.Lbl_Val_Sens1Temp, 0, 1)
        TableLayoutPanel27.Controls.Add(Me.Lbl_Val_Sens2Temp, 1, 1)
        TableLayoutPanel27.Controls.Add(Me.Lbl_Val_Sens4Temp, 3, 1)
        TableLayoutPanel27.Controls.Add(Me.Lbl_Val_Sens3Temp, 2, 1)
        TableLayoutPanel27.Location = New System.Drawing.Point(19, 368)
        TableLayoutPanel27.Name = "TableLayoutPanel27"
        TableLayoutPanel27.RowCount = 2
        TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F))
        TableLayoutPanel27.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F))
        TableLayoutPanel27.Size = New System.Drawing.Size(425, 50)
        TableLayoutPanel27.TabIndex = 51
        TableLayoutPanel27.Visible = False
        Lbl_Nm_Sens3Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Sens3Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Nm_Sens3Temp.Location = New System.Drawing.Point(216, 1)
        Lbl_Nm_Sens3Temp.Name = "Lbl_Nm_Sens3Temp"
        Lbl_Nm_Sens3Temp.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Sens3Temp.TabIndex = 11
        Lbl_Nm_Sens3Temp.Text = "Sensor3"
        Lbl_Nm_Sens3Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Nm_Sens1Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Sens1Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Nm_Sens1Temp.Location = New System.Drawing.Point(4, 1)
        Lbl_Nm_Sens1Temp.Name = "Lbl_Nm_Sens1Temp"
        Lbl_Nm_Sens1Temp.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Sens1Temp.TabIndex = 8
        Lbl_Nm_Sens1Temp.Text = "Sensor1"
        Lbl_Nm_Sens1Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Nm_Sens2Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Sens2Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Nm_Sens2Temp.Location = New System.Drawing.Point(110, 1)
        Lbl_Nm_Sens2Temp.Name = "Lbl_Nm_Sens2Temp"
        Lbl_Nm_Sens2Temp.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Sens2Temp.TabIndex = 9
        Lbl_Nm_Sens2Temp.Text = "Sensor2"
        Lbl_Nm_Sens2Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Nm_Sens4Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Nm_Sens4Temp.Location = New System.Drawing.Point(322, 1)
        Lbl_Nm_Sens4Temp.Name = "Lbl_Nm_Sens4Temp"
        Lbl_Nm_Sens4Temp.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Sens4Temp.TabIndex = 4
        Lbl_Nm_Sens4Temp.Text = "Sensor4"
        Lbl_Nm_Sens4Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Val_Sens1Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Sens1Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Val_Sens1Temp.Location = New System.Drawing.Point(4, 25)
        Lbl_Val_Sens1Temp.Name = "Lbl_Val_Sens1Temp"
        Lbl_Val_Sens1Temp.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Sens1Temp.TabIndex = 5
        Lbl_Val_Sens1Temp.Text = "0 °C"
        Lbl_Val_Sens1Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Val_Sens2Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Sens2Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Val_Sens2Temp.Location = New System.Drawing.Point(110, 25)
        Lbl_Val_Sens2Temp.Name = "Lbl_Val_Sens2Temp"
        Lbl_Val_Sens2Temp.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Sens2Temp.TabIndex = 6
        Lbl_Val_Sens2Temp.Text = "0 °C"
        Lbl_Val_Sens2Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Val_Sens4Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Val_Sens4Temp.Location = New System.Drawing.Point(322, 25)
        Lbl_Val_Sens4Temp.Name = "Lbl_Val_Sens4Temp"
        Lbl_Val_Sens4Temp.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Sens4Temp.TabIndex = 8
        Lbl_Val_Sens4Temp.Text = "0 °C"
        Lbl_Val_Sens4Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Val_Sens3Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Sens3Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Val_Sens3Temp.Location = New System.Drawing.Point(216, 25)
        Lbl_Val_Sens3Temp.Name = "Lbl_Val_Sens3Temp"
        Lbl_Val_Sens3Temp.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Sens3Temp.TabIndex = 7
        Lbl_Val_Sens3Temp.Text = "0 °C"
        Lbl_Val_Sens3Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Temp_SensorTemp1234.BackColor = System.Drawing.Color.Tomato
        Lbl_Temp_SensorTemp1234.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Temp_SensorTemp1234.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Temp_SensorTemp1234.Location = New System.Drawing.Point(19, 337)
        Lbl_Temp_SensorTemp1234.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Temp_SensorTemp1234.Name = "Lbl_Temp_SensorTemp1234"
        Lbl_Temp_SensorTemp1234.Size = New System.Drawing.Size(425, 25)
        Lbl_Temp_SensorTemp1234.TabIndex = 52
        Lbl_Temp_SensorTemp1234.Text = "Sensor Temp (1-2-3-4)"
        Lbl_Temp_SensorTemp1234.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Temp_SensorTemp1234.Visible = False
        TableLayoutPanel28.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        TableLayoutPanel28.ColumnCount = 4
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105F))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105F))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105F))
        TableLayoutPanel28.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 470F))
        TableLayoutPanel28.Controls.Add(Me.Lbl_Nm_Sens7Temp, 2, 0)
        TableLayoutPanel28.Controls.Add(Me.Lbl_Nm_Sens5Temp, 0, 0)
        TableLayoutPanel28.Controls.Add(Me.Lbl_Nm_Sens6Temp, 1, 0)
        TableLayoutPanel28.Controls.Add(Me.Lbl_Nm_Sens8Temp, 3, 0)
        TableLayoutPanel28.Controls.Add(Me.Lbl_Val_Sens5Temp, 0, 1)
        TableLayoutPanel28.Controls.Add(Me.Lbl_Val_Sens6Temp, 1, 1)
        TableLayoutPanel28.Controls.Add(Me.Lbl_Val_Sens8Temp, 3, 1)
        TableLayoutPanel28.Controls.Add(Me.Lbl_Val_Sens7Temp, 2, 1)
        TableLayoutPanel28.Location = New System.Drawing.Point(480, 368)
        TableLayoutPanel28.Name = "TableLayoutPanel28"
        TableLayoutPanel28.RowCount = 2
        TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F))
        TableLayoutPanel28.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50F))
        TableLayoutPanel28.Size = New System.Drawing.Size(425, 50)
        TableLayoutPanel28.TabIndex = 53
        TableLayoutPanel28.Visible = False
        Lbl_Nm_Sens7Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Sens7Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Nm_Sens7Temp.Location = New System.Drawing.Point(216, 1)
        Lbl_Nm_Sens7Temp.Name = "Lbl_Nm_Sens7Temp"
        Lbl_Nm_Sens7Temp.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Sens7Temp.TabIndex = 11
        Lbl_Nm_Sens7Temp.Text = "Sensor7"
        Lbl_Nm_Sens7Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Nm_Sens5Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Sens5Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Nm_Sens5Temp.Location = New System.Drawing.Point(4, 1)
        Lbl_Nm_Sens5Temp.Name = "Lbl_Nm_Sens5Temp"
        Lbl_Nm_Sens5Temp.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Sens5Temp.TabIndex = 8
        Lbl_Nm_Sens5Temp.Text = "Sensor5"
        Lbl_Nm_Sens5Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Nm_Sens6Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Nm_Sens6Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Nm_Sens6Temp.Location = New System.Drawing.Point(110, 1)
        Lbl_Nm_Sens6Temp.Name = "Lbl_Nm_Sens6Temp"
        Lbl_Nm_Sens6Temp.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Sens6Temp.TabIndex = 9
        Lbl_Nm_Sens6Temp.Text = "Sensor6"
        Lbl_Nm_Sens6Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Nm_Sens8Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Nm_Sens8Temp.Location = New System.Drawing.Point(322, 1)
        Lbl_Nm_Sens8Temp.Name = "Lbl_Nm_Sens8Temp"
        Lbl_Nm_Sens8Temp.Size = New System.Drawing.Size(99, 23)
        Lbl_Nm_Sens8Temp.TabIndex = 4
        Lbl_Nm_Sens8Temp.Text = "Sensor8"
        Lbl_Nm_Sens8Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Val_Sens5Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Sens5Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Val_Sens5Temp.Location = New System.Drawing.Point(4, 25)
        Lbl_Val_Sens5Temp.Name = "Lbl_Val_Sens5Temp"
        Lbl_Val_Sens5Temp.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Sens5Temp.TabIndex = 5
        Lbl_Val_Sens5Temp.Text = "0 °C"
        Lbl_Val_Sens5Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Val_Sens6Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Sens6Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Val_Sens6Temp.Location = New System.Drawing.Point(110, 25)
        Lbl_Val_Sens6Temp.Name = "Lbl_Val_Sens6Temp"
        Lbl_Val_Sens6Temp.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Sens6Temp.TabIndex = 6
        Lbl_Val_Sens6Temp.Text = "0 °C"
        Lbl_Val_Sens6Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Val_Sens8Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Val_Sens8Temp.Location = New System.Drawing.Point(322, 25)
        Lbl_Val_Sens8Temp.Name = "Lbl_Val_Sens8Temp"
        Lbl_Val_Sens8Temp.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Sens8Temp.TabIndex = 8
        Lbl_Val_Sens8Temp.Text = "0 °C"
        Lbl_Val_Sens8Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Val_Sens7Temp.Dock = System.Windows.Forms.DockStyle.Fill
        Lbl_Val_Sens7Temp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Val_Sens7Temp.Location = New System.Drawing.Point(216, 25)
        Lbl_Val_Sens7Temp.Name = "Lbl_Val_Sens7Temp"
        Lbl_Val_Sens7Temp.Size = New System.Drawing.Size(99, 24)
        Lbl_Val_Sens7Temp.TabIndex = 7
        Lbl_Val_Sens7Temp.Text = "0 °C"
        Lbl_Val_Sens7Temp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Temp_SensorTemp5678.BackColor = System.Drawing.Color.Tomato
        Lbl_Temp_SensorTemp5678.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Lbl_Temp_SensorTemp5678.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75F, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CByte(162))
        Lbl_Temp_SensorTemp5678.Location = New System.Drawing.Point(480, 337)
        Lbl_Temp_SensorTemp5678.Margin = New System.Windows.Forms.Padding(3)
        Lbl_Temp_SensorTemp5678.Name = "Lbl_Temp_SensorTemp5678"
        Lbl_Temp_SensorTemp5678.Size = New System.Drawing.Size(425, 25)
        Lbl_Temp_SensorTemp5678.TabIndex = 54
        Lbl_Temp_SensorTemp5678.Text = "Sensor Temp (5-6-7-8)"
        Lbl_Temp_SensorTemp5678.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Lbl_Temp_SensorTemp5678.Visible = False
        UsrCnt_DcLoadKwhCounter.AutoSize = True
        UsrCnt_DcLoadKwhCounter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_DcLoadKwhCounter.CounterName = "Dc Load Kwh Counter"
        UsrCnt_DcLoadKwhCounter.CounterValue = "0.0"
        UsrCnt_DcLoadKwhCounter.Location = New System.Drawing.Point(4, 4)
        UsrCnt_DcLoadKwhCounter.Name = "UsrCnt_DcLoadKwhCounter"
        UsrCnt_DcLoadKwhCounter.Size = New System.Drawing.Size(246, 59)
        UsrCnt_DcLoadKwhCounter.TabIndex = 9
        UsrCnt_DcLoadKwhCounter.UnitName = "kWh"
        UsrCnt_MnsOff.AutoSize = True
        UsrCnt_MnsOff.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_MnsOff.CounterName = "Mns Off"
        UsrCnt_MnsOff.CounterValue = "0.0"
        UsrCnt_MnsOff.Location = New System.Drawing.Point(4, 70)
        UsrCnt_MnsOff.Name = "UsrCnt_MnsOff"
        UsrCnt_MnsOff.Size = New System.Drawing.Size(246, 59)
        UsrCnt_MnsOff.TabIndex = RqstEvntScd
        UsrCnt_MnsOff.UnitName = "h"
        UsrCnt_MnsOn.AutoSize = True
        UsrCnt_MnsOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_MnsOn.CounterName = "Mns On"
        UsrCnt_MnsOn.CounterValue = "0.0"
        UsrCnt_MnsOn.Location = New System.Drawing.Point(4, 136)
        UsrCnt_MnsOn.Name = "UsrCnt_MnsOn"
        UsrCnt_MnsOn.Size = New System.Drawing.Size(246, 59)
        UsrCnt_MnsOn.TabIndex = 11
        UsrCnt_MnsOn.UnitName = "h"
        UsrCnt_AHload.AutoSize = True
        UsrCnt_AHload.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_AHload.CounterName = "AHload"
        UsrCnt_AHload.CounterValue = "0.0"
        UsrCnt_AHload.Location = New System.Drawing.Point(4, 4)
        UsrCnt_AHload.Name = "UsrCnt_AHload"
        UsrCnt_AHload.Size = New System.Drawing.Size(159, 59)
        UsrCnt_AHload.TabIndex = 9
        UsrCnt_AHload.UnitName = "Ah"
        UsrCnt_AHchg.AutoSize = True
        UsrCnt_AHchg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_AHchg.CounterName = "AHchg"
        UsrCnt_AHchg.CounterValue = "0.0"
        UsrCnt_AHchg.Location = New System.Drawing.Point(4, 70)
        UsrCnt_AHchg.Name = "UsrCnt_AHchg"
        UsrCnt_AHchg.Size = New System.Drawing.Size(159, 59)
        UsrCnt_AHchg.TabIndex = RqstEvntScd
        UsrCnt_AHchg.UnitName = "Ah"
        UsrCnt_AHdch.AutoSize = True
        UsrCnt_AHdch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_AHdch.CounterName = "AHdch"
        UsrCnt_AHdch.CounterValue = "0.0"
        UsrCnt_AHdch.Location = New System.Drawing.Point(4, 136)
        UsrCnt_AHdch.Name = "UsrCnt_AHdch"
        UsrCnt_AHdch.Size = New System.Drawing.Size(159, 59)
        UsrCnt_AHdch.TabIndex = 11
        UsrCnt_AHdch.UnitName = "Ah"
        UsrCnt_Rec1_DCout.AutoSize = True
        UsrCnt_Rec1_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec1_DCout.CounterName = "DCout"
        UsrCnt_Rec1_DCout.CounterValue = "0.0"
        UsrCnt_Rec1_DCout.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec1_DCout.Name = "UsrCnt_Rec1_DCout"
        UsrCnt_Rec1_DCout.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec1_DCout.TabIndex = 1
        UsrCnt_Rec1_DCout.UnitName = "kWh"
        UsrCnt_Rec1_Opert.AutoSize = True
        UsrCnt_Rec1_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec1_Opert.CounterName = "Opert"
        UsrCnt_Rec1_Opert.CounterValue = "0"
        UsrCnt_Rec1_Opert.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec1_Opert.Name = "UsrCnt_Rec1_Opert"
        UsrCnt_Rec1_Opert.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec1_Opert.TabIndex = 2
        UsrCnt_Rec1_Opert.UnitName = "min"
        UsrCnt_Rec1_PowOn.AutoSize = True
        UsrCnt_Rec1_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec1_PowOn.CounterName = "PowOn"
        UsrCnt_Rec1_PowOn.CounterValue = "0"
        UsrCnt_Rec1_PowOn.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec1_PowOn.Name = "UsrCnt_Rec1_PowOn"
        UsrCnt_Rec1_PowOn.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec1_PowOn.TabIndex = 3
        UsrCnt_Rec1_PowOn.UnitName = "min"
        UsrCnt_Rec1_Capc.AutoSize = True
        UsrCnt_Rec1_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec1_Capc.CounterName = "Capc"
        UsrCnt_Rec1_Capc.CounterValue = "0.0"
        UsrCnt_Rec1_Capc.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec1_Capc.Name = "UsrCnt_Rec1_Capc"
        UsrCnt_Rec1_Capc.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec1_Capc.TabIndex = 3
        UsrCnt_Rec1_Capc.UnitName = "kVArh"
        UsrCnt_Rec1_ACinp.AutoSize = True
        UsrCnt_Rec1_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec1_ACinp.CounterName = "ACinp"
        UsrCnt_Rec1_ACinp.CounterValue = "0.0"
        UsrCnt_Rec1_ACinp.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec1_ACinp.Name = "UsrCnt_Rec1_ACinp"
        UsrCnt_Rec1_ACinp.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec1_ACinp.TabIndex = 1
        UsrCnt_Rec1_ACinp.UnitName = "kWh"
        UsrCnt_Rec1_Indc.AutoSize = True
        UsrCnt_Rec1_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec1_Indc.CounterName = "Indc"
        UsrCnt_Rec1_Indc.CounterValue = "0.0"
        UsrCnt_Rec1_Indc.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec1_Indc.Name = "UsrCnt_Rec1_Indc"
        UsrCnt_Rec1_Indc.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec1_Indc.TabIndex = 2
        UsrCnt_Rec1_Indc.UnitName = "kVArh"
        UsrCnt_Rec2_PowOn.AutoSize = True
        UsrCnt_Rec2_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_PowOn.CounterName = "PowOn"
        UsrCnt_Rec2_PowOn.CounterValue = "0"
        UsrCnt_Rec2_PowOn.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec2_PowOn.Name = "UsrCnt_Rec2_PowOn"
        UsrCnt_Rec2_PowOn.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec2_PowOn.TabIndex = 4
        UsrCnt_Rec2_PowOn.UnitName = "min"
        UsrCnt_Rec2_DCout.AutoSize = True
        UsrCnt_Rec2_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_DCout.CounterName = "DCout"
        UsrCnt_Rec2_DCout.CounterValue = "0.0"
        UsrCnt_Rec2_DCout.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec2_DCout.Name = "UsrCnt_Rec2_DCout"
        UsrCnt_Rec2_DCout.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec2_DCout.TabIndex = 2
        UsrCnt_Rec2_DCout.UnitName = "kWh"
        UsrCnt_Rec2_Opert.AutoSize = True
        UsrCnt_Rec2_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_Opert.CounterName = "Opert"
        UsrCnt_Rec2_Opert.CounterValue = "0"
        UsrCnt_Rec2_Opert.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec2_Opert.Name = "UsrCnt_Rec2_Opert"
        UsrCnt_Rec2_Opert.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec2_Opert.TabIndex = 3
        UsrCnt_Rec2_Opert.UnitName = "min"
        UsrCnt_Rec2_Capc.AutoSize = True
        UsrCnt_Rec2_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_Capc.CounterName = "Capc"
        UsrCnt_Rec2_Capc.CounterValue = "0.0"
        UsrCnt_Rec2_Capc.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec2_Capc.Name = "UsrCnt_Rec2_Capc"
        UsrCnt_Rec2_Capc.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec2_Capc.TabIndex = 4
        UsrCnt_Rec2_Capc.UnitName = "kVArh"
        UsrCnt_Rec2_ACinp.AutoSize = True
        UsrCnt_Rec2_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_ACinp.CounterName = "ACinp"
        UsrCnt_Rec2_ACinp.CounterValue = "0.0"
        UsrCnt_Rec2_ACinp.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec2_ACinp.Name = "UsrCnt_Rec2_ACinp"
        UsrCnt_Rec2_ACinp.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec2_ACinp.TabIndex = 2
        UsrCnt_Rec2_ACinp.UnitName = "kWh"
        UsrCnt_Rec2_Indc.AutoSize = True
        UsrCnt_Rec2_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec2_Indc.CounterName = "Indc"
        UsrCnt_Rec2_Indc.CounterValue = "0.0"
        UsrCnt_Rec2_Indc.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec2_Indc.Name = "UsrCnt_Rec2_Indc"
        UsrCnt_Rec2_Indc.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec2_Indc.TabIndex = 3
        UsrCnt_Rec2_Indc.UnitName = "kVArh"
        UsrCnt_Rec3_PowOn.AutoSize = True
        UsrCnt_Rec3_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec3_PowOn.CounterName = "PowOn"
        UsrCnt_Rec3_PowOn.CounterValue = "0"
        UsrCnt_Rec3_PowOn.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec3_PowOn.Name = "UsrCnt_Rec3_PowOn"
        UsrCnt_Rec3_PowOn.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec3_PowOn.TabIndex = 5
        UsrCnt_Rec3_PowOn.UnitName = "min"
        UsrCnt_Rec3_DCout.AutoSize = True
        UsrCnt_Rec3_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec3_DCout.CounterName = "DCout"
        UsrCnt_Rec3_DCout.CounterValue = "0.0"
        UsrCnt_Rec3_DCout.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec3_DCout.Name = "UsrCnt_Rec3_DCout"
        UsrCnt_Rec3_DCout.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec3_DCout.TabIndex = 3
        UsrCnt_Rec3_DCout.UnitName = "kWh"
        UsrCnt_Rec3_Opert.AutoSize = True
        UsrCnt_Rec3_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec3_Opert.CounterName = "Opert"
        UsrCnt_Rec3_Opert.CounterValue = "0"
        UsrCnt_Rec3_Opert.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec3_Opert.Name = "UsrCnt_Rec3_Opert"
        UsrCnt_Rec3_Opert.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec3_Opert.TabIndex = 4
        UsrCnt_Rec3_Opert.UnitName = "min"
        UsrCnt_Rec3_Capc.AutoSize = True
        UsrCnt_Rec3_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec3_Capc.CounterName = "Capc"
        UsrCnt_Rec3_Capc.CounterValue = "0.0"
        UsrCnt_Rec3_Capc.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec3_Capc.Name = "UsrCnt_Rec3_Capc"
        UsrCnt_Rec3_Capc.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec3_Capc.TabIndex = 5
        UsrCnt_Rec3_Capc.UnitName = "kVArh"
        UsrCnt_Rec3_ACinp.AutoSize = True
        UsrCnt_Rec3_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec3_ACinp.CounterName = "ACinp"
        UsrCnt_Rec3_ACinp.CounterValue = "0.0"
        UsrCnt_Rec3_ACinp.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec3_ACinp.Name = "UsrCnt_Rec3_ACinp"
        UsrCnt_Rec3_ACinp.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec3_ACinp.TabIndex = 3
        UsrCnt_Rec3_ACinp.UnitName = "kWh"
        UsrCnt_Rec3_Indc.AutoSize = True
        UsrCnt_Rec3_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec3_Indc.CounterName = "Indc"
        UsrCnt_Rec3_Indc.CounterValue = "0.0"
        UsrCnt_Rec3_Indc.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec3_Indc.Name = "UsrCnt_Rec3_Indc"
        UsrCnt_Rec3_Indc.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec3_Indc.TabIndex = 4
        UsrCnt_Rec3_Indc.UnitName = "kVArh"
        UsrCnt_Rec4_PowOn.AutoSize = True
        UsrCnt_Rec4_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec4_PowOn.CounterName = "PowOn"
        UsrCnt_Rec4_PowOn.CounterValue = "0"
        UsrCnt_Rec4_PowOn.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec4_PowOn.Name = "UsrCnt_Rec4_PowOn"
        UsrCnt_Rec4_PowOn.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec4_PowOn.TabIndex = 5
        UsrCnt_Rec4_PowOn.UnitName = "min"
        UsrCnt_Rec4_DCout.AutoSize = True
        UsrCnt_Rec4_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec4_DCout.CounterName = "DCout"
        UsrCnt_Rec4_DCout.CounterValue = "0.0"
        UsrCnt_Rec4_DCout.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec4_DCout.Name = "UsrCnt_Rec4_DCout"
        UsrCnt_Rec4_DCout.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec4_DCout.TabIndex = 3
        UsrCnt_Rec4_DCout.UnitName = "kWh"
        UsrCnt_Rec4_Opert.AutoSize = True
        UsrCnt_Rec4_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec4_Opert.CounterName = "Opert"
        UsrCnt_Rec4_Opert.CounterValue = "0"
        UsrCnt_Rec4_Opert.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec4_Opert.Name = "UsrCnt_Rec4_Opert"
        UsrCnt_Rec4_Opert.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec4_Opert.TabIndex = 4
        UsrCnt_Rec4_Opert.UnitName = "min"
        UsrCnt_Rec4_Capc.AutoSize = True
        UsrCnt_Rec4_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec4_Capc.CounterName = "Capc"
        UsrCnt_Rec4_Capc.CounterValue = "0.0"
        UsrCnt_Rec4_Capc.Location = New System.Drawing.Point(3, 133)
        UsrCnt_Rec4_Capc.Name = "UsrCnt_Rec4_Capc"
        UsrCnt_Rec4_Capc.Size = New System.Drawing.Size(255, 64)
        UsrCnt_Rec4_Capc.TabIndex = 5
        UsrCnt_Rec4_Capc.UnitName = "kVArh"
        UsrCnt_Rec4_ACinp.AutoSize = True
        UsrCnt_Rec4_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec4_ACinp.CounterName = "ACinp"
        UsrCnt_Rec4_ACinp.CounterValue = "0.0"
        UsrCnt_Rec4_ACinp.Location = New System.Drawing.Point(3, 3)
        UsrCnt_Rec4_ACinp.Name = "UsrCnt_Rec4_ACinp"
        UsrCnt_Rec4_ACinp.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec4_ACinp.TabIndex = 3
        UsrCnt_Rec4_ACinp.UnitName = "kWh"
        UsrCnt_Rec4_Indc.AutoSize = True
        UsrCnt_Rec4_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_Rec4_Indc.CounterName = "Indc"
        UsrCnt_Rec4_Indc.CounterValue = "0.0"
        UsrCnt_Rec4_Indc.Location = New System.Drawing.Point(3, 68)
        UsrCnt_Rec4_Indc.Name = "UsrCnt_Rec4_Indc"
        UsrCnt_Rec4_Indc.Size = New System.Drawing.Size(255, 59)
        UsrCnt_Rec4_Indc.TabIndex = 4
        UsrCnt_Rec4_Indc.UnitName = "kVArh"
        UsrCnt_RecG_PowOn.AutoSize = True
        UsrCnt_RecG_PowOn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_RecG_PowOn.CounterName = "PowOn"
        UsrCnt_RecG_PowOn.CounterValue = "0"
        UsrCnt_RecG_PowOn.Location = New System.Drawing.Point(3, 133)
        UsrCnt_RecG_PowOn.Name = "UsrCnt_RecG_PowOn"
        UsrCnt_RecG_PowOn.Size = New System.Drawing.Size(255, 64)
        UsrCnt_RecG_PowOn.TabIndex = 5
        UsrCnt_RecG_PowOn.UnitName = "min"
        UsrCnt_RecG_DCout.AutoSize = True
        UsrCnt_RecG_DCout.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_RecG_DCout.CounterName = "DCout"
        UsrCnt_RecG_DCout.CounterValue = "0.0"
        UsrCnt_RecG_DCout.Location = New System.Drawing.Point(3, 3)
        UsrCnt_RecG_DCout.Name = "UsrCnt_RecG_DCout"
        UsrCnt_RecG_DCout.Size = New System.Drawing.Size(255, 59)
        UsrCnt_RecG_DCout.TabIndex = 3
        UsrCnt_RecG_DCout.UnitName = "kWh"
        UsrCnt_RecG_Opert.AutoSize = True
        UsrCnt_RecG_Opert.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_RecG_Opert.CounterName = "Opert"
        UsrCnt_RecG_Opert.CounterValue = "0"
        UsrCnt_RecG_Opert.Location = New System.Drawing.Point(3, 68)
        UsrCnt_RecG_Opert.Name = "UsrCnt_RecG_Opert"
        UsrCnt_RecG_Opert.Size = New System.Drawing.Size(255, 59)
        UsrCnt_RecG_Opert.TabIndex = 4
        UsrCnt_RecG_Opert.UnitName = "min"
        UsrCnt_RecG_Capc.AutoSize = True
        UsrCnt_RecG_Capc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_RecG_Capc.CounterName = "Capc"
        UsrCnt_RecG_Capc.CounterValue = "0.0"
        UsrCnt_RecG_Capc.Location = New System.Drawing.Point(3, 133)
        UsrCnt_RecG_Capc.Name = "UsrCnt_RecG_Capc"
        UsrCnt_RecG_Capc.Size = New System.Drawing.Size(255, 64)
        UsrCnt_RecG_Capc.TabIndex = 5
        UsrCnt_RecG_Capc.UnitName = "kVArh"
        UsrCnt_RecG_ACinp.AutoSize = True
        UsrCnt_RecG_ACinp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_RecG_ACinp.CounterName = "ACinp"
        UsrCnt_RecG_ACinp.CounterValue = "0.0"
        UsrCnt_RecG_ACinp.Location = New System.Drawing.Point(3, 3)
        UsrCnt_RecG_ACinp.Name = "UsrCnt_RecG_ACinp"
        UsrCnt_RecG_ACinp.Size = New System.Drawing.Size(255, 59)
        UsrCnt_RecG_ACinp.TabIndex = 3
        UsrCnt_RecG_ACinp.UnitName = "kWh"
        UsrCnt_RecG_Indc.AutoSize = True
        UsrCnt_RecG_Indc.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        UsrCnt_RecG_Indc.CounterName = "Indc"
        UsrCnt_RecG_Indc.CounterValue = "0.0"
        UsrCnt_RecG_Indc.Location = New System.Drawing.Point(3, 68)
        UsrCnt_RecG_Indc.Name = "UsrCnt_RecG_Indc"
        UsrCnt_RecG_Indc.Size = New System.Drawing.Size(255, 59)
        UsrCnt_RecG_Indc.TabIndex = 4
        UsrCnt_RecG_Indc.UnitName = "kVArh"
        ' 
        ' frmGlobalMain_D650
        ' 
        AutoScaleDimensions = New System.Drawing.SizeF(6F, 13F)
        AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        ClientSize = New System.Drawing.Size(1291, 730)
        Controls.Add(Me.PnlMain)
        Controls.Add(Me.TlStrp_MainBot)
        Controls.Add(Me.MnStrp_Main)
        Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Name = "frmGlobalMain_D650"
        Text = "Rainbow Plus D650"
        WindowState = System.Windows.Forms.FormWindowState.Maximized
        MnStrp_Main.ResumeLayout(False)
        MnStrp_Main.PerformLayout()
        TlStrp_MainBot.ResumeLayout(False)
        TlStrp_MainBot.PerformLayout()
        PnlMain.ResumeLayout(False)
        MainSplitContainer.Panel1.ResumeLayout(False)
        MainSplitContainer.Panel2.ResumeLayout(False)
        DirectCast((Me.MainSplitContainer), System.ComponentModel.ISupportInitialize).EndInit()
        MainSplitContainer.ResumeLayout(False)
        Main_TabLeft.ResumeLayout(False)
        TabPg_Scada.ResumeLayout(False)
        TabPg_Parameters.ResumeLayout(False)
        Pnl_MainConfig.ResumeLayout(False)
        Pnl_Scada.ResumeLayout(False)
        Tab_Scada.ResumeLayout(False)
        TabPg_General.ResumeLayout(False)
        GrpBx_Gnrl_Mains.ResumeLayout(False)
        GrpBx_Gnrl_Mains.PerformLayout()
        TableLayoutPanel7.ResumeLayout(False)
        TableLayoutPanel7.PerformLayout()
        TableLayoutPanel9.ResumeLayout(False)
        TableLayoutPanel9.PerformLayout()
        DirectCast((Me.PctrBx_AlrmIcn), System.ComponentModel.ISupportInitialize).EndInit()
        GrpBx_Gnrl_KeyBrd.ResumeLayout(False)
        TabPg_Mains.ResumeLayout(False)
        TblLytPnl_Main_PhtN.ResumeLayout(False)
        TblLytPnl_Main_PhtPh.ResumeLayout(False)
        TblLytPnl_Main_FrqNCur.ResumeLayout(False)
        TabPg_Time.ResumeLayout(False)
        GrpBx_Cnfg_Mdl_TimeAdj.ResumeLayout(False)
        TblLytPnl_Cnfg_Gnrl_Time_1.ResumeLayout(False)
        TblLytPnl_Cnfg_Gnrl_Time_1.PerformLayout()
        TblLytPnl_Time.ResumeLayout(False)
        TabPg_Engine.ResumeLayout(False)
        TableLayoutPanel26.ResumeLayout(False)
        TableLayoutPanel26.PerformLayout()
        TableLayoutPanel11.ResumeLayout(False)
        TableLayoutPanel11.PerformLayout()
        TableLayoutPanel10.ResumeLayout(False)
        TblLytPnl_Scada_ChargeState.ResumeLayout(False)
        TableLayoutPanel4.ResumeLayout(False)
        TableLayoutPanel4.PerformLayout()
        TableLayoutPanel2.ResumeLayout(False)
        TabPg_DigitalIn.ResumeLayout(False)
        Panel_Input_1.ResumeLayout(False)
        TabPg_DigitalOut.ResumeLayout(False)
        Panel_Output_1.ResumeLayout(False)
        TabPg_Alarms.ResumeLayout(False)
        TabPg_Counters.ResumeLayout(False)
        TableLayoutPanel6.ResumeLayout(False)
        TableLayoutPanel6.PerformLayout()
        TableLayoutPanel5.ResumeLayout(False)
        TableLayoutPanel5.PerformLayout()
        TabPg_Rectifiers.ResumeLayout(False)
        Tab_ScadaRectifiers.ResumeLayout(False)
        TabPg_Rectifier1.ResumeLayout(False)
        Tbl_Rec1_Counter2.ResumeLayout(False)
        Tbl_Rec1_Counter2.PerformLayout()
        Tbl_Rec1_Counter1.ResumeLayout(False)
        Tbl_Rec1_Counter1.PerformLayout()
        TableLayoutPanel12.ResumeLayout(False)
        Tbl_Rectifier1.ResumeLayout(False)
        TabPg_Rectifier2.ResumeLayout(False)
        TableLayoutPanel16.ResumeLayout(False)
        TableLayoutPanel16.PerformLayout()
        TableLayoutPanel17.ResumeLayout(False)
        TableLayoutPanel17.PerformLayout()
        TableLayoutPanel13.ResumeLayout(False)
        TableLayoutPanel1.ResumeLayout(False)
        TabPg_Rectifier3.ResumeLayout(False)
        TableLayoutPanel18.ResumeLayout(False)
        TableLayoutPanel18.PerformLayout()
        TableLayoutPanel19.ResumeLayout(False)
        TableLayoutPanel19.PerformLayout()
        TableLayoutPanel14.ResumeLayout(False)
        TableLayoutPanel3.ResumeLayout(False)
        TabPg_Rectifier4.ResumeLayout(False)
        TableLayoutPanel22.ResumeLayout(False)
        TableLayoutPanel22.PerformLayout()
        TableLayoutPanel23.ResumeLayout(False)
        TableLayoutPanel23.PerformLayout()
        TableLayoutPanel24.ResumeLayout(False)
        TableLayoutPanel25.ResumeLayout(False)
        TabPg_RectifierAvgTot.ResumeLayout(False)
        TableLayoutPanel20.ResumeLayout(False)
        TableLayoutPanel20.PerformLayout()
        TableLayoutPanel21.ResumeLayout(False)
        TableLayoutPanel21.PerformLayout()
        TableLayoutPanel15.ResumeLayout(False)
        TableLayoutPanel8.ResumeLayout(False)
        TabPg_Eventlog.ResumeLayout(False)
        DirectCast((Me.DtGrdVw_Event), System.ComponentModel.ISupportInitialize).EndInit()
        TableLayoutPanel27.ResumeLayout(False)
        TableLayoutPanel28.ResumeLayout(False)
        ResumeLayout(False)
        PerformLayout()
    End Sub 'InitializeComponentPart10

End Class
End Namespace
