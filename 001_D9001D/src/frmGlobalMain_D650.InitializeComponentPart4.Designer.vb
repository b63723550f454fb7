Namespace D9001D
Partial Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Nm_BattGroupParams_IBat As Label
    Friend WithEvents Lbl_Nm_BattGroupParams_RemainingBattAh As Label
    Friend WithEvents Lbl_Val_BattGroupParams_VBus As Label
    Friend WithEvents Lbl_Val_BattGroupParams_IBat As Label
    Friend WithEvents Lbl_Val_BattGroupParams_RemainingBattAh As Label
    Friend WithEvents Lbl_Val_BattGroupParams_Load As Label
    Friend WithEvents Lbl_BatteryGroupParameters As Label
    Friend WithEvents TblLytPnl_Scada_ChargeState As TableLayoutPanel
    Friend WithEvents Lbl_Nm_ChargeState_BatteryVolt As Label
    Friend WithEvents Lbl_Nm_ChargeState_BatSoc As Label
    Friend WithEvents Lbl_Nm_ChargeState_Load As Label
    Friend WithEvents Lbl_Nm_ChargeState_BatteryCurrent As Label
    Friend WithEvents Lbl_Val_ChargeState_BatSoc As Label
    Friend WithEvents Lbl_Val_ChargeState_Load As Label
    Friend WithEvents Lbl_Val_ChargeState_BatteryCurrent As Label
    Friend WithEvents Lbl_Val_ChargeState_BatteryVolt As Label
    Friend WithEvents Lbl_Mains_ChargeState As Label
    Friend WithEvents TableLayoutPanel4 As TableLayoutPanel
    Friend WithEvents Lbl_Nm_DcParams_I2 As Label
    Friend WithEvents Lbl_Nm_DcParams_I3 As Label
    Friend WithEvents Lbl_Val_DcParams_I2 As Label
    Friend WithEvents Lbl_Val_DcParams_I3 As Label
    Friend WithEvents Lbl_Nm_DcParams_I4 As Label
    Friend WithEvents Lbl_Val_DcParams_I4 As Label
    Friend WithEvents Lbl_OtherDcParamsCurrent As Label
    Friend WithEvents TableLayoutPanel2 As TableLayoutPanel
    Friend WithEvents Lbl_Nm_BattBankTemp As Label
    Friend WithEvents Lbl_Nm_AmbientTemp As Label
    Friend WithEvents Lbl_Val_BattBankTemp As Label
    Friend WithEvents Lbl_Val_AmbientTemp As Label
    Friend WithEvents Lbl_Temp_BattTempAmbientTemp As Label

    Friend WithEvents TabPg_DigitalIn As TabPage
    Friend WithEvents Panel_Input_1 As Panel
    Friend WithEvents Lbl_Input_stt_8 As Label
    Friend WithEvents Lbl_Input_stt_7 As Label
    Friend WithEvents Lbl_Input_fnc_8 As Label
    Friend WithEvents Lbl_Input_fnc_7 As Label
    Friend WithEvents Lbl_Input_No_8 As Label
    Friend WithEvents Lbl_Input_No_7 As Label
    Friend WithEvents Lbl_Input_stt_6 As Label
    Friend WithEvents Lbl_Input_stt_5 As Label
    Friend WithEvents Lbl_Input_fnc_6 As Label
    Friend WithEvents Lbl_Input_fnc_5 As Label
    Friend WithEvents Lbl_Input_No_6 As Label
    Friend WithEvents Lbl_Input_No_5 As Label
    Friend WithEvents Lbl_Input_stt_4 As Label
    Friend WithEvents Lbl_Input_stt_3 As Label
    Friend WithEvents Lbl_Input_fnc_4 As Label
    Friend WithEvents Lbl_Input_fnc_3 As Label
    Friend WithEvents Lbl_Input_No_4 As Label
    Friend WithEvents Lbl_Input_No_3 As Label
    Friend WithEvents Lbl_Input_stt_2 As Label
    Friend WithEvents Lbl_Input_stt_1 As Label
    Friend WithEvents Lbl_Input_fnc_2 As Label
    Friend WithEvents Lbl_Input_fnc_1 As Label
    Friend WithEvents Lbl_Input_No_2 As Label
    Friend WithEvents Lbl_Input_No_1 As Label
    Friend WithEvents Label79 As Label
    Friend WithEvents Label80 As Label
    Friend WithEvents Label81 As Label

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart4()
        Me.Lbl_Nm_BattGroupParams_IBat.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Nm_BattGroupParams_IBat.Name = "Lbl_Nm_BattGroupParams_IBat"
        Me.Lbl_Nm_BattGroupParams_IBat.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_BattGroupParams_IBat.TabIndex = 9
        Me.Lbl_Nm_BattGroupParams_IBat.Text = "IBat"
        Me.Lbl_Nm_BattGroupParams_IBat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_BattGroupParams_RemainingBattAh
        '
        Me.Lbl_Nm_BattGroupParams_RemainingBattAh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_BattGroupParams_RemainingBattAh.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Nm_BattGroupParams_RemainingBattAh.Name = "Lbl_Nm_BattGroupParams_RemainingBattAh"
        Me.Lbl_Nm_BattGroupParams_RemainingBattAh.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_BattGroupParams_RemainingBattAh.TabIndex = 4
        Me.Lbl_Nm_BattGroupParams_RemainingBattAh.Text = "Rem.Batt Ah"
        Me.Lbl_Nm_BattGroupParams_RemainingBattAh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattGroupParams_VBus
        '
        Me.Lbl_Val_BattGroupParams_VBus.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_BattGroupParams_VBus.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_BattGroupParams_VBus.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_BattGroupParams_VBus.Name = "Lbl_Val_BattGroupParams_VBus"
        Me.Lbl_Val_BattGroupParams_VBus.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_BattGroupParams_VBus.TabIndex = 5
        Me.Lbl_Val_BattGroupParams_VBus.Text = "0.0 V"
        Me.Lbl_Val_BattGroupParams_VBus.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattGroupParams_IBat
        '
        Me.Lbl_Val_BattGroupParams_IBat.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_BattGroupParams_IBat.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_BattGroupParams_IBat.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Val_BattGroupParams_IBat.Name = "Lbl_Val_BattGroupParams_IBat"
        Me.Lbl_Val_BattGroupParams_IBat.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_BattGroupParams_IBat.TabIndex = 6
        Me.Lbl_Val_BattGroupParams_IBat.Text = "0.0 A"
        Me.Lbl_Val_BattGroupParams_IBat.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattGroupParams_RemainingBattAh
        '
        Me.Lbl_Val_BattGroupParams_RemainingBattAh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_BattGroupParams_RemainingBattAh.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Val_BattGroupParams_RemainingBattAh.Name = "Lbl_Val_BattGroupParams_RemainingBattAh"
        Me.Lbl_Val_BattGroupParams_RemainingBattAh.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_BattGroupParams_RemainingBattAh.TabIndex = 8
        Me.Lbl_Val_BattGroupParams_RemainingBattAh.Text = "0.0 Ah"
        Me.Lbl_Val_BattGroupParams_RemainingBattAh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattGroupParams_Load
        '
        Me.Lbl_Val_BattGroupParams_Load.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_BattGroupParams_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_BattGroupParams_Load.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Val_BattGroupParams_Load.Name = "Lbl_Val_BattGroupParams_Load"
        Me.Lbl_Val_BattGroupParams_Load.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_BattGroupParams_Load.TabIndex = 7
        Me.Lbl_Val_BattGroupParams_Load.Text = "0.0 kW"
        Me.Lbl_Val_BattGroupParams_Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_BatteryGroupParameters
        '
        Me.Lbl_BatteryGroupParameters.BackColor = System.Drawing.Color.CadetBlue
        Me.Lbl_BatteryGroupParameters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_BatteryGroupParameters.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_BatteryGroupParameters.Location = New System.Drawing.Point(480, 22)
        Me.Lbl_BatteryGroupParameters.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_BatteryGroupParameters.Name = "Lbl_BatteryGroupParameters"
        Me.Lbl_BatteryGroupParameters.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_BatteryGroupParameters.TabIndex = 46
        Me.Lbl_BatteryGroupParameters.Text = "Battery Group"
        Me.Lbl_BatteryGroupParameters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Scada_ChargeState
        '
        Me.TblLytPnl_Scada_ChargeState.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Scada_ChargeState.ColumnCount = 4
        Me.TblLytPnl_Scada_ChargeState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Scada_ChargeState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Scada_ChargeState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Scada_ChargeState.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 470.0!))
        Me.TblLytPnl_Scada_ChargeState.Controls.Add(Me.Lbl_Nm_ChargeState_BatteryVolt, 2, 0)
        Me.TblLytPnl_Scada_ChargeState.Controls.Add(Me.Lbl_Nm_ChargeState_BatSoc, 0, 0)
        Me.TblLytPnl_Scada_ChargeState.Controls.Add(Me.Lbl_Nm_ChargeState_Load, 1, 0)
        Me.TblLytPnl_Scada_ChargeState.Controls.Add(Me.Lbl_Nm_ChargeState_BatteryCurrent, 3, 0)
        Me.TblLytPnl_Scada_ChargeState.Controls.Add(Me.Lbl_Val_ChargeState_BatSoc, 0, 1)
        Me.TblLytPnl_Scada_ChargeState.Controls.Add(Me.Lbl_Val_ChargeState_Load, 1, 1)
        Me.TblLytPnl_Scada_ChargeState.Controls.Add(Me.Lbl_Val_ChargeState_BatteryCurrent, 3, 1)
        Me.TblLytPnl_Scada_ChargeState.Controls.Add(Me.Lbl_Val_ChargeState_BatteryVolt, 2, 1)
        Me.TblLytPnl_Scada_ChargeState.Location = New System.Drawing.Point(19, 53)
        Me.TblLytPnl_Scada_ChargeState.Name = "TblLytPnl_Scada_ChargeState"
        Me.TblLytPnl_Scada_ChargeState.RowCount = 2
        Me.TblLytPnl_Scada_ChargeState.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Scada_ChargeState.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Scada_ChargeState.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Scada_ChargeState.TabIndex = 41
        '
        'Lbl_Nm_ChargeState_BatteryVolt
        '
        Me.Lbl_Nm_ChargeState_BatteryVolt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_ChargeState_BatteryVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_ChargeState_BatteryVolt.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Nm_ChargeState_BatteryVolt.Name = "Lbl_Nm_ChargeState_BatteryVolt"
        Me.Lbl_Nm_ChargeState_BatteryVolt.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_ChargeState_BatteryVolt.TabIndex = 11
        Me.Lbl_Nm_ChargeState_BatteryVolt.Text = "Batt Voltage"
        Me.Lbl_Nm_ChargeState_BatteryVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_ChargeState_BatSoc
        '
        Me.Lbl_Nm_ChargeState_BatSoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_ChargeState_BatSoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_ChargeState_BatSoc.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_ChargeState_BatSoc.Name = "Lbl_Nm_ChargeState_BatSoc"
        Me.Lbl_Nm_ChargeState_BatSoc.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_ChargeState_BatSoc.TabIndex = 8
        Me.Lbl_Nm_ChargeState_BatSoc.Text = "Bat SOC"
        Me.Lbl_Nm_ChargeState_BatSoc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_ChargeState_Load
        '
        Me.Lbl_Nm_ChargeState_Load.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_ChargeState_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_ChargeState_Load.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Nm_ChargeState_Load.Name = "Lbl_Nm_ChargeState_Load"
        Me.Lbl_Nm_ChargeState_Load.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_ChargeState_Load.TabIndex = 9
        Me.Lbl_Nm_ChargeState_Load.Text = "Load"
        Me.Lbl_Nm_ChargeState_Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_ChargeState_BatteryCurrent
        '
        Me.Lbl_Nm_ChargeState_BatteryCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Nm_ChargeState_BatteryCurrent.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Nm_ChargeState_BatteryCurrent.Name = "Lbl_Nm_ChargeState_BatteryCurrent"
        Me.Lbl_Nm_ChargeState_BatteryCurrent.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Nm_ChargeState_BatteryCurrent.TabIndex = 4
        Me.Lbl_Nm_ChargeState_BatteryCurrent.Text = "Batt Current"
        Me.Lbl_Nm_ChargeState_BatteryCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_ChargeState_BatSoc
        '
        Me.Lbl_Val_ChargeState_BatSoc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_ChargeState_BatSoc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_ChargeState_BatSoc.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_ChargeState_BatSoc.Name = "Lbl_Val_ChargeState_BatSoc"
        Me.Lbl_Val_ChargeState_BatSoc.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_ChargeState_BatSoc.TabIndex = 5
        Me.Lbl_Val_ChargeState_BatSoc.Text = "0 %"
        Me.Lbl_Val_ChargeState_BatSoc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_ChargeState_Load
        '
        Me.Lbl_Val_ChargeState_Load.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_ChargeState_Load.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_ChargeState_Load.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Val_ChargeState_Load.Name = "Lbl_Val_ChargeState_Load"
        Me.Lbl_Val_ChargeState_Load.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_ChargeState_Load.TabIndex = 6
        Me.Lbl_Val_ChargeState_Load.Text = "0.0 A"
        Me.Lbl_Val_ChargeState_Load.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_ChargeState_BatteryCurrent
        '
        Me.Lbl_Val_ChargeState_BatteryCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_ChargeState_BatteryCurrent.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Val_ChargeState_BatteryCurrent.Name = "Lbl_Val_ChargeState_BatteryCurrent"
        Me.Lbl_Val_ChargeState_BatteryCurrent.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_ChargeState_BatteryCurrent.TabIndex = 8
        Me.Lbl_Val_ChargeState_BatteryCurrent.Text = "0.0 A"
        Me.Lbl_Val_ChargeState_BatteryCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_ChargeState_BatteryVolt
        '
        Me.Lbl_Val_ChargeState_BatteryVolt.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_ChargeState_BatteryVolt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_ChargeState_BatteryVolt.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Val_ChargeState_BatteryVolt.Name = "Lbl_Val_ChargeState_BatteryVolt"
        Me.Lbl_Val_ChargeState_BatteryVolt.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Val_ChargeState_BatteryVolt.TabIndex = 7
        Me.Lbl_Val_ChargeState_BatteryVolt.Text = "0.0 V"
        Me.Lbl_Val_ChargeState_BatteryVolt.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_ChargeState
        '
        Me.Lbl_Mains_ChargeState.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Mains_ChargeState.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_ChargeState.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_ChargeState.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Mains_ChargeState.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_ChargeState.Name = "Lbl_Mains_ChargeState"
        Me.Lbl_Mains_ChargeState.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_ChargeState.TabIndex = 42
        Me.Lbl_Mains_ChargeState.Text = "Charge State"
        Me.Lbl_Mains_ChargeState.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 3
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Nm_DcParams_I2, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Nm_DcParams_I3, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Val_DcParams_I2, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Val_DcParams_I3, 1, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Nm_DcParams_I4, 2, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Val_DcParams_I4, 2, 1)
        Me.TableLayoutPanel4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(19, 266)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel4.TabIndex = 23
        '
        'Lbl_Nm_DcParams_I2
        '
        Me.Lbl_Nm_DcParams_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_DcParams_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nm_DcParams_I2.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_DcParams_I2.Name = "Lbl_Nm_DcParams_I2"
        Me.Lbl_Nm_DcParams_I2.Size = New System.Drawing.Size(134, 23)
        Me.Lbl_Nm_DcParams_I2.TabIndex = 2
        Me.Lbl_Nm_DcParams_I2.Text = "DC I2"
        Me.Lbl_Nm_DcParams_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_DcParams_I3
        '
        Me.Lbl_Nm_DcParams_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_DcParams_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nm_DcParams_I3.Location = New System.Drawing.Point(145, 1)
        Me.Lbl_Nm_DcParams_I3.Name = "Lbl_Nm_DcParams_I3"
        Me.Lbl_Nm_DcParams_I3.Size = New System.Drawing.Size(134, 23)
        Me.Lbl_Nm_DcParams_I3.TabIndex = 3
        Me.Lbl_Nm_DcParams_I3.Text = "DC I3"
        Me.Lbl_Nm_DcParams_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DcParams_I2
        '
        Me.Lbl_Val_DcParams_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_DcParams_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Val_DcParams_I2.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_DcParams_I2.Name = "Lbl_Val_DcParams_I2"
        Me.Lbl_Val_DcParams_I2.Size = New System.Drawing.Size(134, 24)
        Me.Lbl_Val_DcParams_I2.TabIndex = 9
        Me.Lbl_Val_DcParams_I2.Text = "0.0 A"
        Me.Lbl_Val_DcParams_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DcParams_I3
        '
        Me.Lbl_Val_DcParams_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_DcParams_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Val_DcParams_I3.Location = New System.Drawing.Point(145, 25)
        Me.Lbl_Val_DcParams_I3.Name = "Lbl_Val_DcParams_I3"
        Me.Lbl_Val_DcParams_I3.Size = New System.Drawing.Size(134, 24)
        Me.Lbl_Val_DcParams_I3.TabIndex = RqstEvntScd
        Me.Lbl_Val_DcParams_I3.Text = "0.0 A"
        Me.Lbl_Val_DcParams_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_DcParams_I4
        '
        Me.Lbl_Nm_DcParams_I4.AutoSize = True
        Me.Lbl_Nm_DcParams_I4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_DcParams_I4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Nm_DcParams_I4.Location = New System.Drawing.Point(286, 1)
        Me.Lbl_Nm_DcParams_I4.Name = "Lbl_Nm_DcParams_I4"
        Me.Lbl_Nm_DcParams_I4.Size = New System.Drawing.Size(135, 23)
        Me.Lbl_Nm_DcParams_I4.TabIndex = 11
        Me.Lbl_Nm_DcParams_I4.Text = "DC I4"
        Me.Lbl_Nm_DcParams_I4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_DcParams_I4
        '
        Me.Lbl_Val_DcParams_I4.AutoSize = True
        Me.Lbl_Val_DcParams_I4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_DcParams_I4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Val_DcParams_I4.Location = New System.Drawing.Point(286, 25)
        Me.Lbl_Val_DcParams_I4.Name = "Lbl_Val_DcParams_I4"
        Me.Lbl_Val_DcParams_I4.Size = New System.Drawing.Size(135, 24)
        Me.Lbl_Val_DcParams_I4.TabIndex = 12
        Me.Lbl_Val_DcParams_I4.Text = "0.0 A"
        Me.Lbl_Val_DcParams_I4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_OtherDcParamsCurrent
        '
        Me.Lbl_OtherDcParamsCurrent.BackColor = System.Drawing.SystemColors.InactiveCaption
        Me.Lbl_OtherDcParamsCurrent.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_OtherDcParamsCurrent.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_OtherDcParamsCurrent.Location = New System.Drawing.Point(19, 235)
        Me.Lbl_OtherDcParamsCurrent.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_OtherDcParamsCurrent.Name = "Lbl_OtherDcParamsCurrent"
        Me.Lbl_OtherDcParamsCurrent.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_OtherDcParamsCurrent.TabIndex = 24
        Me.Lbl_OtherDcParamsCurrent.Text = "DC Params Current"
        Me.Lbl_OtherDcParamsCurrent.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Nm_BattBankTemp, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Nm_AmbientTemp, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Val_BattBankTemp, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Val_AmbientTemp, 1, 1)
        Me.TableLayoutPanel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(19, 160)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(425, 50)
        Me.TableLayoutPanel2.TabIndex = 19
        '
        'Lbl_Nm_BattBankTemp
        '
        Me.Lbl_Nm_BattBankTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_BattBankTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nm_BattBankTemp.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Nm_BattBankTemp.Name = "Lbl_Nm_BattBankTemp"
        Me.Lbl_Nm_BattBankTemp.Size = New System.Drawing.Size(205, 23)
        Me.Lbl_Nm_BattBankTemp.TabIndex = 2
        Me.Lbl_Nm_BattBankTemp.Text = "Batt Bank Temp"
        Me.Lbl_Nm_BattBankTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Nm_AmbientTemp
        '
        Me.Lbl_Nm_AmbientTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Nm_AmbientTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Nm_AmbientTemp.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Nm_AmbientTemp.Name = "Lbl_Nm_AmbientTemp"
        Me.Lbl_Nm_AmbientTemp.Size = New System.Drawing.Size(205, 23)
        Me.Lbl_Nm_AmbientTemp.TabIndex = 3
        Me.Lbl_Nm_AmbientTemp.Text = "Ambient Temp"
        Me.Lbl_Nm_AmbientTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_BattBankTemp
        '
        Me.Lbl_Val_BattBankTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_BattBankTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Val_BattBankTemp.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_BattBankTemp.Name = "Lbl_Val_BattBankTemp"
        Me.Lbl_Val_BattBankTemp.Size = New System.Drawing.Size(205, 24)
        Me.Lbl_Val_BattBankTemp.TabIndex = 9
        Me.Lbl_Val_BattBankTemp.Text = "0 °C"
        Me.Lbl_Val_BattBankTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_AmbientTemp
        '
        Me.Lbl_Val_AmbientTemp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_AmbientTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Val_AmbientTemp.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Val_AmbientTemp.Name = "Lbl_Val_AmbientTemp"
        Me.Lbl_Val_AmbientTemp.Size = New System.Drawing.Size(205, 24)
        Me.Lbl_Val_AmbientTemp.TabIndex = RqstEvntScd
        Me.Lbl_Val_AmbientTemp.Text = "0 °C"
        Me.Lbl_Val_AmbientTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Temp_BattTempAmbientTemp
        '
        Me.Lbl_Temp_BattTempAmbientTemp.BackColor = System.Drawing.Color.Coral
        Me.Lbl_Temp_BattTempAmbientTemp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Temp_BattTempAmbientTemp.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Temp_BattTempAmbientTemp.Location = New System.Drawing.Point(19, 129)
        Me.Lbl_Temp_BattTempAmbientTemp.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Temp_BattTempAmbientTemp.Name = "Lbl_Temp_BattTempAmbientTemp"
        Me.Lbl_Temp_BattTempAmbientTemp.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Temp_BattTempAmbientTemp.TabIndex = 20
        Me.Lbl_Temp_BattTempAmbientTemp.Text = "Batt Bank Temp / Ambient Temp"
        Me.Lbl_Temp_BattTempAmbientTemp.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_DigitalIn
        '
        Me.TabPg_DigitalIn.Controls.Add(Me.Panel_Input_1)
        Me.TabPg_DigitalIn.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_DigitalIn.Name = "TabPg_DigitalIn"
        Me.TabPg_DigitalIn.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_DigitalIn.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_DigitalIn.TabIndex = 1
        Me.TabPg_DigitalIn.Text = "Digital Inputs"
        Me.TabPg_DigitalIn.UseVisualStyleBackColor = True
        '
        'Panel_Input_1
        '
        Me.Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_8)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_7)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_8)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_7)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_8)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_7)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_6)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_5)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_6)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_5)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_6)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_5)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_4)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_3)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_stt_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_fnc_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_1)
        Me.Panel_Input_1.Controls.Add(Me.Label79)
        Me.Panel_Input_1.Controls.Add(Me.Label80)
        Me.Panel_Input_1.Controls.Add(Me.Label81)
        Me.Panel_Input_1.Location = New System.Drawing.Point(19, 22)
        Me.Panel_Input_1.Name = "Panel_Input_1"
        Me.Panel_Input_1.Size = New System.Drawing.Size(643, 340)
        Me.Panel_Input_1.TabIndex = 45
        '
        'Lbl_Input_stt_8
        '
        Me.Lbl_Input_stt_8.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_8.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_8.Location = New System.Drawing.Point(481, 289)
        Me.Lbl_Input_stt_8.Name = "Lbl_Input_stt_8"
        Me.Lbl_Input_stt_8.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_8.TabIndex = 90
        Me.Lbl_Input_stt_8.Text = "N/A"
        Me.Lbl_Input_stt_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_7
        '
        Me.Lbl_Input_stt_7.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_7.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_7.Location = New System.Drawing.Point(481, 254)
        Me.Lbl_Input_stt_7.Name = "Lbl_Input_stt_7"
        Me.Lbl_Input_stt_7.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_7.TabIndex = 89
        Me.Lbl_Input_stt_7.Text = "N/A"
        Me.Lbl_Input_stt_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_8
        '
        Me.Lbl_Input_fnc_8.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_8.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_8.Location = New System.Drawing.Point(171, 289)
        Me.Lbl_Input_fnc_8.Name = "Lbl_Input_fnc_8"
        Me.Lbl_Input_fnc_8.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_8.TabIndex = 88
        Me.Lbl_Input_fnc_8.Text = "Digital Input"
        Me.Lbl_Input_fnc_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_7
        '
        Me.Lbl_Input_fnc_7.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_7.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_7.Location = New System.Drawing.Point(171, 254)
        Me.Lbl_Input_fnc_7.Name = "Lbl_Input_fnc_7"
        Me.Lbl_Input_fnc_7.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_7.TabIndex = 87
        Me.Lbl_Input_fnc_7.Text = "Digital Input"
        Me.Lbl_Input_fnc_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_8
        '
        Me.Lbl_Input_No_8.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_8.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_8.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_8.Location = New System.Drawing.Point(11, 289)
        Me.Lbl_Input_No_8.Name = "Lbl_Input_No_8"
        Me.Lbl_Input_No_8.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_8.TabIndex = 86
        Me.Lbl_Input_No_8.Text = "8"
        Me.Lbl_Input_No_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_7
        '
        Me.Lbl_Input_No_7.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_7.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_7.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_7.Location = New System.Drawing.Point(11, 254)
        Me.Lbl_Input_No_7.Name = "Lbl_Input_No_7"
        Me.Lbl_Input_No_7.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_7.TabIndex = 85
        Me.Lbl_Input_No_7.Text = "7"
        Me.Lbl_Input_No_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_6
        '
        Me.Lbl_Input_stt_6.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_6.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_6.Location = New System.Drawing.Point(480, 219)
        Me.Lbl_Input_stt_6.Name = "Lbl_Input_stt_6"
        Me.Lbl_Input_stt_6.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_6.TabIndex = 84
        Me.Lbl_Input_stt_6.Text = "N/A"
        Me.Lbl_Input_stt_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_5
        '
        Me.Lbl_Input_stt_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_5.Location = New System.Drawing.Point(480, 184)
        Me.Lbl_Input_stt_5.Name = "Lbl_Input_stt_5"
        Me.Lbl_Input_stt_5.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_5.TabIndex = 83
        Me.Lbl_Input_stt_5.Text = "N/A"
        Me.Lbl_Input_stt_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_6
        '
        Me.Lbl_Input_fnc_6.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_6.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_6.Location = New System.Drawing.Point(170, 219)
        Me.Lbl_Input_fnc_6.Name = "Lbl_Input_fnc_6"
        Me.Lbl_Input_fnc_6.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_6.TabIndex = 82
        Me.Lbl_Input_fnc_6.Text = "Digital Input"
        Me.Lbl_Input_fnc_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_5
        '
        Me.Lbl_Input_fnc_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_5.Location = New System.Drawing.Point(170, 184)
        Me.Lbl_Input_fnc_5.Name = "Lbl_Input_fnc_5"
        Me.Lbl_Input_fnc_5.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_5.TabIndex = 81
        Me.Lbl_Input_fnc_5.Text = "Digital Input"
        Me.Lbl_Input_fnc_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_6
        '
        Me.Lbl_Input_No_6.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_6.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_6.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_6.Location = New System.Drawing.Point(RqstEvntScd, 219)
        Me.Lbl_Input_No_6.Name = "Lbl_Input_No_6"
        Me.Lbl_Input_No_6.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_6.TabIndex = 80
        Me.Lbl_Input_No_6.Text = "6"
        Me.Lbl_Input_No_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_5
        '
        Me.Lbl_Input_No_5.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_5.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_5.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_5.Location = New System.Drawing.Point(RqstEvntScd, 184)
        Me.Lbl_Input_No_5.Name = "Lbl_Input_No_5"
        Me.Lbl_Input_No_5.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_5.TabIndex = 79
        Me.Lbl_Input_No_5.Text = "5"
        Me.Lbl_Input_No_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_4
        '
        Me.Lbl_Input_stt_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_4.Location = New System.Drawing.Point(480, 149)
        Me.Lbl_Input_stt_4.Name = "Lbl_Input_stt_4"
        Me.Lbl_Input_stt_4.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_4.TabIndex = 78
        Me.Lbl_Input_stt_4.Text = "N/A"
        Me.Lbl_Input_stt_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_3
        '
        Me.Lbl_Input_stt_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_3.Location = New System.Drawing.Point(480, 114)
        Me.Lbl_Input_stt_3.Name = "Lbl_Input_stt_3"
        Me.Lbl_Input_stt_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_3.TabIndex = 77
        Me.Lbl_Input_stt_3.Text = "N/A"
        Me.Lbl_Input_stt_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_4
        '
        Me.Lbl_Input_fnc_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_4.Location = New System.Drawing.Point(170, 149)
        Me.Lbl_Input_fnc_4.Name = "Lbl_Input_fnc_4"
        Me.Lbl_Input_fnc_4.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_4.TabIndex = 76
        Me.Lbl_Input_fnc_4.Text = "Digital Input"
        Me.Lbl_Input_fnc_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_3
        '
        Me.Lbl_Input_fnc_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_3.Location = New System.Drawing.Point(170, 114)
        Me.Lbl_Input_fnc_3.Name = "Lbl_Input_fnc_3"
        Me.Lbl_Input_fnc_3.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_3.TabIndex = 75
        Me.Lbl_Input_fnc_3.Text = "Digital Input"
        Me.Lbl_Input_fnc_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_4
        '
        Me.Lbl_Input_No_4.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_4.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_4.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_4.Location = New System.Drawing.Point(RqstEvntScd, 149)
        Me.Lbl_Input_No_4.Name = "Lbl_Input_No_4"
        Me.Lbl_Input_No_4.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_4.TabIndex = 74
        Me.Lbl_Input_No_4.Text = "4"
        Me.Lbl_Input_No_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_3
        '
        Me.Lbl_Input_No_3.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_3.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_3.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_3.Location = New System.Drawing.Point(RqstEvntScd, 114)
        Me.Lbl_Input_No_3.Name = "Lbl_Input_No_3"
        Me.Lbl_Input_No_3.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_3.TabIndex = 73
        Me.Lbl_Input_No_3.Text = "3"
        Me.Lbl_Input_No_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_2
        '
        Me.Lbl_Input_stt_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_2.Location = New System.Drawing.Point(479, 79)
        Me.Lbl_Input_stt_2.Name = "Lbl_Input_stt_2"
        Me.Lbl_Input_stt_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_2.TabIndex = 72
        Me.Lbl_Input_stt_2.Text = "N/A"
        Me.Lbl_Input_stt_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_stt_1
        '
        Me.Lbl_Input_stt_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_stt_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_stt_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_stt_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_stt_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_stt_1.Location = New System.Drawing.Point(479, 44)
        Me.Lbl_Input_stt_1.Name = "Lbl_Input_stt_1"
        Me.Lbl_Input_stt_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_stt_1.TabIndex = 71
        Me.Lbl_Input_stt_1.Text = "N/A"
        Me.Lbl_Input_stt_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_2
        '
        Me.Lbl_Input_fnc_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_fnc_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_fnc_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_fnc_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_fnc_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_fnc_2.Location = New System.Drawing.Point(169, 79)
        Me.Lbl_Input_fnc_2.Name = "Lbl_Input_fnc_2"
        Me.Lbl_Input_fnc_2.Size = New System.Drawing.Size(300, 30)
        Me.Lbl_Input_fnc_2.TabIndex = 60
        Me.Lbl_Input_fnc_2.Text = "Digital Input"
        Me.Lbl_Input_fnc_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_fnc_1
        '
        Me.Lbl_Input_fnc_1.BackColor = System.Drawing.Color.White
    End Sub

End Class
End Namespace
