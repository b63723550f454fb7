Namespace D9001D
Partial Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart5()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalMain_411))
        '
        'Btn_Reset_MaxCounters
        '
        Me.Btn_Reset_MaxCounters.UseVisualStyleBackColor = True
        Me.Btn_Reset_MaxCounters.Visible = False
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label4.Location = New System.Drawing.Point(279, 24)
        Me.Label4.Margin = New System.Windows.Forms.Padding(3)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(254, 25)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Maximum Values"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel6
        '
        Me.TableLayoutPanel6.ColumnCount = 2
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_V1, 0, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_V2, 0, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_V3, 0, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_IAvg, 0, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_I3, 0, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_I2, 0, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_I1, 0, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_U12, 0, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_U23, 0, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_U31, 0, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_Freq, 0, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_kWhImp, 0, 11)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_kWhExp, 0, 12)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_kVArInd, 0, 13)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Min_kVArCap, 0, 14)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_V1, 1, 0)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_V2, 1, 1)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_V3, 1, 2)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_U12, 1, 3)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_U23, 1, 4)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_U31, 1, 5)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_I1, 1, 6)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_I2, 1, 7)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_I3, 1, 8)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_IAvg, 1, 9)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_Freq, 1, 10)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_kWhImp, 1, 11)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_kWhExp, 1, 12)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_kVArInd, 1, 13)
        Me.TableLayoutPanel6.Controls.Add(Me.Usrcnt_Max_kVArCap, 1, 14)
        Me.TableLayoutPanel6.Location = New System.Drawing.Point(16, 55)
        Me.TableLayoutPanel6.Name = "TableLayoutPanel6"
        Me.TableLayoutPanel6.RowCount = 15
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel6.Size = New System.Drawing.Size(520, 975)
        Me.TableLayoutPanel6.TabIndex = 20
        '
        'Usrcnt_Min_V1
        '
        Me.Usrcnt_Min_V1.AutoSize = True
        Me.Usrcnt_Min_V1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_V1.CounterName = "V1"
        Me.Usrcnt_Min_V1.CounterValue = Nothing
        Me.Usrcnt_Min_V1.Location = New System.Drawing.Point(3, 3)
        Me.Usrcnt_Min_V1.Name = "Usrcnt_Min_V1"
        Me.Usrcnt_Min_V1.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_V1.TabIndex = 0
        Me.Usrcnt_Min_V1.UnitName = "V"
        '
        'Usrcnt_Min_V2
        '
        Me.Usrcnt_Min_V2.AutoSize = True
        Me.Usrcnt_Min_V2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_V2.CounterName = "V2"
        Me.Usrcnt_Min_V2.CounterValue = Nothing
        Me.Usrcnt_Min_V2.Location = New System.Drawing.Point(3, 68)
        Me.Usrcnt_Min_V2.Name = "Usrcnt_Min_V2"
        Me.Usrcnt_Min_V2.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_V2.TabIndex = 2
        Me.Usrcnt_Min_V2.UnitName = "V"
        '
        'Usrcnt_Min_V3
        '
        Me.Usrcnt_Min_V3.AutoSize = True
        Me.Usrcnt_Min_V3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_V3.CounterName = "V3"
        Me.Usrcnt_Min_V3.CounterValue = Nothing
        Me.Usrcnt_Min_V3.Location = New System.Drawing.Point(3, 133)
        Me.Usrcnt_Min_V3.Name = "Usrcnt_Min_V3"
        Me.Usrcnt_Min_V3.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_V3.TabIndex = 3
        Me.Usrcnt_Min_V3.UnitName = "V"
        '
        'Usrcnt_Min_IAvg
        '
        Me.Usrcnt_Min_IAvg.AutoSize = True
        Me.Usrcnt_Min_IAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_IAvg.CounterName = "I Average"
        Me.Usrcnt_Min_IAvg.CounterValue = Nothing
        Me.Usrcnt_Min_IAvg.Location = New System.Drawing.Point(3, 588)
        Me.Usrcnt_Min_IAvg.Name = "Usrcnt_Min_IAvg"
        Me.Usrcnt_Min_IAvg.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_IAvg.TabIndex = 11
        Me.Usrcnt_Min_IAvg.UnitName = "A"
        '
        'Usrcnt_Min_I3
        '
        Me.Usrcnt_Min_I3.AutoSize = True
        Me.Usrcnt_Min_I3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_I3.CounterName = "I3"
        Me.Usrcnt_Min_I3.CounterValue = Nothing
        Me.Usrcnt_Min_I3.Location = New System.Drawing.Point(3, 523)
        Me.Usrcnt_Min_I3.Name = "Usrcnt_Min_I3"
        Me.Usrcnt_Min_I3.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_I3.TabIndex = 12
        Me.Usrcnt_Min_I3.UnitName = "A"
        '
        'Usrcnt_Min_I2
        '
        Me.Usrcnt_Min_I2.AutoSize = True
        Me.Usrcnt_Min_I2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_I2.CounterName = "I2"
        Me.Usrcnt_Min_I2.CounterValue = Nothing
        Me.Usrcnt_Min_I2.Location = New System.Drawing.Point(3, 458)
        Me.Usrcnt_Min_I2.Name = "Usrcnt_Min_I2"
        Me.Usrcnt_Min_I2.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_I2.TabIndex = 5
        Me.Usrcnt_Min_I2.UnitName = "A"
        '
        'Usrcnt_Min_I1
        '
        Me.Usrcnt_Min_I1.AutoSize = True
        Me.Usrcnt_Min_I1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_I1.CounterName = "I1"
        Me.Usrcnt_Min_I1.CounterValue = Nothing
        Me.Usrcnt_Min_I1.Location = New System.Drawing.Point(3, 393)
        Me.Usrcnt_Min_I1.Name = "Usrcnt_Min_I1"
        Me.Usrcnt_Min_I1.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_I1.TabIndex = 4
        Me.Usrcnt_Min_I1.UnitName = "A"
        '
        'Usrcnt_Min_U12
        '
        Me.Usrcnt_Min_U12.AutoSize = True
        Me.Usrcnt_Min_U12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_U12.CounterName = "U12"
        Me.Usrcnt_Min_U12.CounterValue = Nothing
        Me.Usrcnt_Min_U12.Location = New System.Drawing.Point(3, 198)
        Me.Usrcnt_Min_U12.Name = "Usrcnt_Min_U12"
        Me.Usrcnt_Min_U12.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_U12.TabIndex = 1
        Me.Usrcnt_Min_U12.UnitName = "V"
        '
        'Usrcnt_Min_U23
        '
        Me.Usrcnt_Min_U23.AutoSize = True
        Me.Usrcnt_Min_U23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_U23.CounterName = "U23"
        Me.Usrcnt_Min_U23.CounterValue = Nothing
        Me.Usrcnt_Min_U23.Location = New System.Drawing.Point(3, 263)
        Me.Usrcnt_Min_U23.Name = "Usrcnt_Min_U23"
        Me.Usrcnt_Min_U23.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_U23.TabIndex = 14
        Me.Usrcnt_Min_U23.UnitName = "V"
        '
        'Usrcnt_Min_U31
        '
        Me.Usrcnt_Min_U31.AutoSize = True
        Me.Usrcnt_Min_U31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_U31.CounterName = "U31"
        Me.Usrcnt_Min_U31.CounterValue = Nothing
        Me.Usrcnt_Min_U31.Location = New System.Drawing.Point(3, 328)
        Me.Usrcnt_Min_U31.Name = "Usrcnt_Min_U31"
        Me.Usrcnt_Min_U31.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_U31.TabIndex = 13
        Me.Usrcnt_Min_U31.UnitName = "V"
        '
        'Usrcnt_Min_Freq
        '
        Me.Usrcnt_Min_Freq.AutoSize = True
        Me.Usrcnt_Min_Freq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_Freq.CounterName = "Frequency"
        Me.Usrcnt_Min_Freq.CounterValue = Nothing
        Me.Usrcnt_Min_Freq.Location = New System.Drawing.Point(3, 653)
        Me.Usrcnt_Min_Freq.Name = "Usrcnt_Min_Freq"
        Me.Usrcnt_Min_Freq.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_Freq.TabIndex = 15
        Me.Usrcnt_Min_Freq.UnitName = "Hz"
        '
        'Usrcnt_Min_kWhImp
        '
        Me.Usrcnt_Min_kWhImp.AutoSize = True
        Me.Usrcnt_Min_kWhImp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_kWhImp.CounterName = "kWh imported"
        Me.Usrcnt_Min_kWhImp.CounterValue = Nothing
        Me.Usrcnt_Min_kWhImp.Location = New System.Drawing.Point(3, 718)
        Me.Usrcnt_Min_kWhImp.Name = "Usrcnt_Min_kWhImp"
        Me.Usrcnt_Min_kWhImp.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_kWhImp.TabIndex = 16
        Me.Usrcnt_Min_kWhImp.UnitName = "kWh"
        '
        'Usrcnt_Min_kWhExp
        '
        Me.Usrcnt_Min_kWhExp.AutoSize = True
        Me.Usrcnt_Min_kWhExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_kWhExp.CounterName = "kWh Exported"
        Me.Usrcnt_Min_kWhExp.CounterValue = Nothing
        Me.Usrcnt_Min_kWhExp.Location = New System.Drawing.Point(3, 783)
        Me.Usrcnt_Min_kWhExp.Name = "Usrcnt_Min_kWhExp"
        Me.Usrcnt_Min_kWhExp.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_kWhExp.TabIndex = 17
        Me.Usrcnt_Min_kWhExp.UnitName = "kWh"
        '
        'Usrcnt_Min_kVArInd
        '
        Me.Usrcnt_Min_kVArInd.AutoSize = True
        Me.Usrcnt_Min_kVArInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_kVArInd.CounterName = "kVAr Inductive"
        Me.Usrcnt_Min_kVArInd.CounterValue = Nothing
        Me.Usrcnt_Min_kVArInd.Location = New System.Drawing.Point(3, 848)
        Me.Usrcnt_Min_kVArInd.Name = "Usrcnt_Min_kVArInd"
        Me.Usrcnt_Min_kVArInd.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_kVArInd.TabIndex = 18
        Me.Usrcnt_Min_kVArInd.UnitName = "kVArh"
        '
        'Usrcnt_Min_kVArCap
        '
        Me.Usrcnt_Min_kVArCap.AutoSize = True
        Me.Usrcnt_Min_kVArCap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Min_kVArCap.CounterName = "kVAr Capacitive"
        Me.Usrcnt_Min_kVArCap.CounterValue = Nothing
        Me.Usrcnt_Min_kVArCap.Location = New System.Drawing.Point(3, 913)
        Me.Usrcnt_Min_kVArCap.Name = "Usrcnt_Min_kVArCap"
        Me.Usrcnt_Min_kVArCap.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Min_kVArCap.TabIndex = 19
        Me.Usrcnt_Min_kVArCap.UnitName = "kVArh"
        '
        'Usrcnt_Max_V1
        '
        Me.Usrcnt_Max_V1.AutoSize = True
        Me.Usrcnt_Max_V1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_V1.CounterName = " "
        Me.Usrcnt_Max_V1.CounterValue = Nothing
        Me.Usrcnt_Max_V1.Location = New System.Drawing.Point(263, 3)
        Me.Usrcnt_Max_V1.Name = "Usrcnt_Max_V1"
        Me.Usrcnt_Max_V1.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_V1.TabIndex = 20
        Me.Usrcnt_Max_V1.UnitName = "V"
        '
        'Usrcnt_Max_V2
        '
        Me.Usrcnt_Max_V2.AutoSize = True
        Me.Usrcnt_Max_V2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_V2.CounterName = " "
        Me.Usrcnt_Max_V2.CounterValue = Nothing
        Me.Usrcnt_Max_V2.Location = New System.Drawing.Point(263, 68)
        Me.Usrcnt_Max_V2.Name = "Usrcnt_Max_V2"
        Me.Usrcnt_Max_V2.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_V2.TabIndex = 21
        Me.Usrcnt_Max_V2.UnitName = "V"
        '
        'Usrcnt_Max_V3
        '
        Me.Usrcnt_Max_V3.AutoSize = True
        Me.Usrcnt_Max_V3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_V3.CounterName = " "
        Me.Usrcnt_Max_V3.CounterValue = Nothing
        Me.Usrcnt_Max_V3.Location = New System.Drawing.Point(263, 133)
        Me.Usrcnt_Max_V3.Name = "Usrcnt_Max_V3"
        Me.Usrcnt_Max_V3.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_V3.TabIndex = 22
        Me.Usrcnt_Max_V3.UnitName = "V"
        '
        'Usrcnt_Max_U12
        '
        Me.Usrcnt_Max_U12.AutoSize = True
        Me.Usrcnt_Max_U12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_U12.CounterName = " "
        Me.Usrcnt_Max_U12.CounterValue = Nothing
        Me.Usrcnt_Max_U12.Location = New System.Drawing.Point(263, 198)
        Me.Usrcnt_Max_U12.Name = "Usrcnt_Max_U12"
        Me.Usrcnt_Max_U12.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_U12.TabIndex = 23
        Me.Usrcnt_Max_U12.UnitName = "V"
        '
        'Usrcnt_Max_U23
        '
        Me.Usrcnt_Max_U23.AutoSize = True
        Me.Usrcnt_Max_U23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_U23.CounterName = " "
        Me.Usrcnt_Max_U23.CounterValue = Nothing
        Me.Usrcnt_Max_U23.Location = New System.Drawing.Point(263, 263)
        Me.Usrcnt_Max_U23.Name = "Usrcnt_Max_U23"
        Me.Usrcnt_Max_U23.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_U23.TabIndex = 24
        Me.Usrcnt_Max_U23.UnitName = "V"
        '
        'Usrcnt_Max_U31
        '
        Me.Usrcnt_Max_U31.AutoSize = True
        Me.Usrcnt_Max_U31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_U31.CounterName = " "
        Me.Usrcnt_Max_U31.CounterValue = Nothing
        Me.Usrcnt_Max_U31.Location = New System.Drawing.Point(263, 328)
        Me.Usrcnt_Max_U31.Name = "Usrcnt_Max_U31"
        Me.Usrcnt_Max_U31.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_U31.TabIndex = 25
        Me.Usrcnt_Max_U31.UnitName = "V"
        '
        'Usrcnt_Max_I1
        '
        Me.Usrcnt_Max_I1.AutoSize = True
        Me.Usrcnt_Max_I1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_I1.CounterName = " "
        Me.Usrcnt_Max_I1.CounterValue = Nothing
        Me.Usrcnt_Max_I1.Location = New System.Drawing.Point(263, 393)
        Me.Usrcnt_Max_I1.Name = "Usrcnt_Max_I1"
        Me.Usrcnt_Max_I1.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_I1.TabIndex = 26
        Me.Usrcnt_Max_I1.UnitName = "A"
        '
        'Usrcnt_Max_I2
        '
        Me.Usrcnt_Max_I2.AutoSize = True
        Me.Usrcnt_Max_I2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_I2.CounterName = " "
        Me.Usrcnt_Max_I2.CounterValue = Nothing
        Me.Usrcnt_Max_I2.Location = New System.Drawing.Point(263, 458)
        Me.Usrcnt_Max_I2.Name = "Usrcnt_Max_I2"
        Me.Usrcnt_Max_I2.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_I2.TabIndex = 27
        Me.Usrcnt_Max_I2.UnitName = "A"
        '
        'Usrcnt_Max_I3
        '
        Me.Usrcnt_Max_I3.AutoSize = True
        Me.Usrcnt_Max_I3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_I3.CounterName = " "
        Me.Usrcnt_Max_I3.CounterValue = Nothing
        Me.Usrcnt_Max_I3.Location = New System.Drawing.Point(263, 523)
        Me.Usrcnt_Max_I3.Name = "Usrcnt_Max_I3"
        Me.Usrcnt_Max_I3.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_I3.TabIndex = 28
        Me.Usrcnt_Max_I3.UnitName = "A"
        '
        'Usrcnt_Max_IAvg
        '
        Me.Usrcnt_Max_IAvg.AutoSize = True
        Me.Usrcnt_Max_IAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_IAvg.CounterName = " "
        Me.Usrcnt_Max_IAvg.CounterValue = Nothing
        Me.Usrcnt_Max_IAvg.Location = New System.Drawing.Point(263, 588)
        Me.Usrcnt_Max_IAvg.Name = "Usrcnt_Max_IAvg"
        Me.Usrcnt_Max_IAvg.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_IAvg.TabIndex = 29
        Me.Usrcnt_Max_IAvg.UnitName = "A"
        '
        'Usrcnt_Max_Freq
        '
        Me.Usrcnt_Max_Freq.AutoSize = True
        Me.Usrcnt_Max_Freq.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_Freq.CounterName = " "
        Me.Usrcnt_Max_Freq.CounterValue = Nothing
        Me.Usrcnt_Max_Freq.Location = New System.Drawing.Point(263, 653)
        Me.Usrcnt_Max_Freq.Name = "Usrcnt_Max_Freq"
        Me.Usrcnt_Max_Freq.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_Freq.TabIndex = 30
        Me.Usrcnt_Max_Freq.UnitName = "Hz"
        '
        'Usrcnt_Max_kWhImp
        '
        Me.Usrcnt_Max_kWhImp.AutoSize = True
        Me.Usrcnt_Max_kWhImp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_kWhImp.CounterName = " "
        Me.Usrcnt_Max_kWhImp.CounterValue = Nothing
        Me.Usrcnt_Max_kWhImp.Location = New System.Drawing.Point(263, 718)
        Me.Usrcnt_Max_kWhImp.Name = "Usrcnt_Max_kWhImp"
        Me.Usrcnt_Max_kWhImp.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_kWhImp.TabIndex = 31
        Me.Usrcnt_Max_kWhImp.UnitName = "kWh"
        '
        'Usrcnt_Max_kWhExp
        '
        Me.Usrcnt_Max_kWhExp.AutoSize = True
        Me.Usrcnt_Max_kWhExp.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_kWhExp.CounterName = " "
        Me.Usrcnt_Max_kWhExp.CounterValue = Nothing
        Me.Usrcnt_Max_kWhExp.Location = New System.Drawing.Point(263, 783)
        Me.Usrcnt_Max_kWhExp.Name = "Usrcnt_Max_kWhExp"
        Me.Usrcnt_Max_kWhExp.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_kWhExp.TabIndex = 32
        Me.Usrcnt_Max_kWhExp.UnitName = "kWh"
        '
        'Usrcnt_Max_kVArInd
        '
        Me.Usrcnt_Max_kVArInd.AutoSize = True
        Me.Usrcnt_Max_kVArInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_kVArInd.CounterName = " "
        Me.Usrcnt_Max_kVArInd.CounterValue = Nothing
        Me.Usrcnt_Max_kVArInd.Location = New System.Drawing.Point(263, 848)
        Me.Usrcnt_Max_kVArInd.Name = "Usrcnt_Max_kVArInd"
        Me.Usrcnt_Max_kVArInd.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_kVArInd.TabIndex = 33
        Me.Usrcnt_Max_kVArInd.UnitName = "kVArh"
        '
        'Usrcnt_Max_kVArCap
        '
        Me.Usrcnt_Max_kVArCap.AutoSize = True
        Me.Usrcnt_Max_kVArCap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Usrcnt_Max_kVArCap.CounterName = " "
        Me.Usrcnt_Max_kVArCap.CounterValue = Nothing
        Me.Usrcnt_Max_kVArCap.Location = New System.Drawing.Point(263, 913)
        Me.Usrcnt_Max_kVArCap.Name = "Usrcnt_Max_kVArCap"
        Me.Usrcnt_Max_kVArCap.Size = New System.Drawing.Size(254, 59)
        Me.Usrcnt_Max_kVArCap.TabIndex = 34
        Me.Usrcnt_Max_kVArCap.UnitName = "kVArh"
        '
        'Btn_Reset_MinCounters
        '
        Me.Btn_Reset_MinCounters.Location = New System.Drawing.Point(17, 1064)
        Me.Btn_Reset_MinCounters.Name = "Btn_Reset_MinCounters"
        Me.Btn_Reset_MinCounters.Size = New System.Drawing.Size(257, 23)
        Me.Btn_Reset_MinCounters.TabIndex = 19
        Me.Btn_Reset_MinCounters.Text = "Reset Minimum Counters"
        Me.Btn_Reset_MinCounters.UseVisualStyleBackColor = True
        Me.Btn_Reset_MinCounters.Visible = False
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label11.Location = New System.Drawing.Point(19, 24)
        Me.Label11.Margin = New System.Windows.Forms.Padding(3)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(254, 25)
        Me.Label11.TabIndex = 18
        Me.Label11.Text = "Minimum Values"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Demand
        '
        Me.TabPg_Demand.Controls.Add(Me.Btn_ResetDemandsValues)
        Me.TabPg_Demand.Controls.Add(Me.Btn_ResetDemanValues)
        Me.TabPg_Demand.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPg_Demand.Controls.Add(Me.Label61)
        Me.TabPg_Demand.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Demand.Name = "TabPg_Demand"
        Me.TabPg_Demand.Size = New System.Drawing.Size(1220, 625)
        Me.TabPg_Demand.TabIndex = 3
        Me.TabPg_Demand.Text = "Demands"
        Me.TabPg_Demand.UseVisualStyleBackColor = True
        '
        'Btn_ResetDemandsValues
        '
        Me.Btn_ResetDemandsValues.Location = New System.Drawing.Point(26, 446)
        Me.Btn_ResetDemandsValues.Name = "Btn_ResetDemandsValues"
        Me.Btn_ResetDemandsValues.Size = New System.Drawing.Size(252, 23)
        Me.Btn_ResetDemandsValues.TabIndex = 29
        Me.Btn_ResetDemandsValues.Text = "Reset Demand Counters"
        Me.Btn_ResetDemandsValues.UseVisualStyleBackColor = True
        '
        'Btn_ResetDemanValues
        '
        Me.Btn_ResetDemanValues.Location = New System.Drawing.Point(26, 472)
        Me.Btn_ResetDemanValues.Name = "Btn_ResetDemanValues"
        Me.Btn_ResetDemanValues.Size = New System.Drawing.Size(255, 23)
        Me.Btn_ResetDemanValues.TabIndex = 28
        Me.Btn_ResetDemanValues.Text = "Reset Demand Counters"
        Me.Btn_ResetDemanValues.UseVisualStyleBackColor = True
        Me.Btn_ResetDemanValues.Visible = False
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_I2, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_I1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_I3, 0, 2)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_IAvg, 0, 3)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_kW, 0, 4)
        Me.TableLayoutPanel2.Controls.Add(Me.UsrCnt_Demand_kVAr, 0, 5)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(26, 55)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 6
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 64.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(255, 385)
        Me.TableLayoutPanel2.TabIndex = 27
        '
        'UsrCnt_Demand_I2
        '
        Me.UsrCnt_Demand_I2.AutoSize = True
        Me.UsrCnt_Demand_I2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_I2.CounterName = "I2 Demand"
        Me.UsrCnt_Demand_I2.CounterValue = Nothing
        Me.UsrCnt_Demand_I2.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_Demand_I2.Name = "UsrCnt_Demand_I2"
        Me.UsrCnt_Demand_I2.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Demand_I2.TabIndex = 18
        Me.UsrCnt_Demand_I2.UnitName = "A"
        '
        'UsrCnt_Demand_I1
        '
        Me.UsrCnt_Demand_I1.AutoSize = True
        Me.UsrCnt_Demand_I1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_I1.CounterName = "I1 Demand"
        Me.UsrCnt_Demand_I1.CounterValue = Nothing
        Me.UsrCnt_Demand_I1.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_Demand_I1.Name = "UsrCnt_Demand_I1"
        Me.UsrCnt_Demand_I1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Demand_I1.TabIndex = 0
        Me.UsrCnt_Demand_I1.UnitName = "A"
        '
        'UsrCnt_Demand_I3
        '
        Me.UsrCnt_Demand_I3.AutoSize = True
        Me.UsrCnt_Demand_I3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_I3.CounterName = "I3 Demand"
        Me.UsrCnt_Demand_I3.CounterValue = Nothing
        Me.UsrCnt_Demand_I3.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_Demand_I3.Name = "UsrCnt_Demand_I3"
        Me.UsrCnt_Demand_I3.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Demand_I3.TabIndex = 19
        Me.UsrCnt_Demand_I3.UnitName = "A"
        '
        'UsrCnt_Demand_IAvg
        '
        Me.UsrCnt_Demand_IAvg.AutoSize = True
        Me.UsrCnt_Demand_IAvg.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_IAvg.CounterName = "I Avrage Demand"
        Me.UsrCnt_Demand_IAvg.CounterValue = Nothing
        Me.UsrCnt_Demand_IAvg.Location = New System.Drawing.Point(3, 198)
        Me.UsrCnt_Demand_IAvg.Name = "UsrCnt_Demand_IAvg"
        Me.UsrCnt_Demand_IAvg.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Demand_IAvg.TabIndex = 19
        Me.UsrCnt_Demand_IAvg.UnitName = "A"
        '
        'UsrCnt_Demand_kW
        '
        Me.UsrCnt_Demand_kW.AutoSize = True
        Me.UsrCnt_Demand_kW.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_kW.CounterName = "kW Demand"
        Me.UsrCnt_Demand_kW.CounterValue = Nothing
        Me.UsrCnt_Demand_kW.Location = New System.Drawing.Point(3, 263)
        Me.UsrCnt_Demand_kW.Name = "UsrCnt_Demand_kW"
        Me.UsrCnt_Demand_kW.Size = New System.Drawing.Size(249, 58)
        Me.UsrCnt_Demand_kW.TabIndex = 19
        Me.UsrCnt_Demand_kW.UnitName = "kW"
        '
        'UsrCnt_Demand_kVAr
        '
        Me.UsrCnt_Demand_kVAr.AutoSize = True
        Me.UsrCnt_Demand_kVAr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Demand_kVAr.CounterName = "kVAr Demand"
        Me.UsrCnt_Demand_kVAr.CounterValue = Nothing
        Me.UsrCnt_Demand_kVAr.Location = New System.Drawing.Point(3, 327)
        Me.UsrCnt_Demand_kVAr.Name = "UsrCnt_Demand_kVAr"
        Me.UsrCnt_Demand_kVAr.Size = New System.Drawing.Size(249, 58)
        Me.UsrCnt_Demand_kVAr.TabIndex = 19
        Me.UsrCnt_Demand_kVAr.UnitName = "kVAr"
        '
        'Label61
        '
        Me.Label61.BackColor = System.Drawing.Color.Tomato
        Me.Label61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label61.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label61.Location = New System.Drawing.Point(26, 24)
        Me.Label61.Margin = New System.Windows.Forms.Padding(3)
        Me.Label61.Name = "Label61"
        Me.Label61.Size = New System.Drawing.Size(255, 25)
        Me.Label61.TabIndex = 26
        Me.Label61.Text = "Demands"
        Me.Label61.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Eventlog
        '
        Me.TabPg_Eventlog.Controls.Add(Me.Btn_WriteEventsToFile)
        Me.TabPg_Eventlog.Controls.Add(Me.Btn_ReadEventLogFromDevice)
        Me.TabPg_Eventlog.Controls.Add(Me.Dgv_Events)
        Me.TabPg_Eventlog.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Eventlog.Name = "TabPg_Eventlog"
        Me.TabPg_Eventlog.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Eventlog.TabIndex = 5
        Me.TabPg_Eventlog.Text = "Event Log"
        Me.TabPg_Eventlog.UseVisualStyleBackColor = True
        '
        'Btn_WriteEventsToFile
        '
        Me.Btn_WriteEventsToFile.Enabled = False
        Me.Btn_WriteEventsToFile.Location = New System.Drawing.Point(181, 521)
        Me.Btn_WriteEventsToFile.Name = "Btn_WriteEventsToFile"
        Me.Btn_WriteEventsToFile.Size = New System.Drawing.Size(147, 23)
        Me.Btn_WriteEventsToFile.TabIndex = 2
        Me.Btn_WriteEventsToFile.Text = "Write Events To File"
        Me.Btn_WriteEventsToFile.UseVisualStyleBackColor = True
        '
        'Btn_ReadEventLogFromDevice
        '
        Me.Btn_ReadEventLogFromDevice.Location = New System.Drawing.Point(15, 521)
        Me.Btn_ReadEventLogFromDevice.Name = "Btn_ReadEventLogFromDevice"
        Me.Btn_ReadEventLogFromDevice.Size = New System.Drawing.Size(147, 23)
        Me.Btn_ReadEventLogFromDevice.TabIndex = 1
        Me.Btn_ReadEventLogFromDevice.Text = "Read Events From Device"
        Me.Btn_ReadEventLogFromDevice.UseVisualStyleBackColor = True
        '
        'Dgv_Events
        '
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle44 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        DataGridViewCellStyle41.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle41.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle41.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle41.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle41.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle41.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle41.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle41
        Me.Dgv_Events.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        DataGridViewCellStyle42.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle42.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle42.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle42.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle42.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle42.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle42.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.Dgv_Events.DefaultCellStyle = DataGridViewCellStyle42
        Me.Dgv_Events.Location = New System.Drawing.Point(15, 14)
        Me.Dgv_Events.Name = "Dgv_Events"
        DataGridViewCellStyle43.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleLeft
        DataGridViewCellStyle43.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle43.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        DataGridViewCellStyle43.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle43.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle43.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle43.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.RowHeadersDefaultCellStyle = DataGridViewCellStyle43
        DataGridViewCellStyle44.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle44.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.RowsDefaultCellStyle = DataGridViewCellStyle44
        Me.Dgv_Events.RowTemplate.Height = 44
        Me.Dgv_Events.RowTemplate.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Dgv_Events.Size = New System.Drawing.Size(960, 484)
        Me.Dgv_Events.TabIndex = 0
        '
        'Pnl_Main
        '
        Me.Pnl_Main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Pnl_Main.Location = New System.Drawing.Point(0, 0)
        Me.Pnl_Main.Name = "Pnl_Main"
        Me.Pnl_Main.Size = New System.Drawing.Size(1236, 677)
        Me.Pnl_Main.TabIndex = 0
        '
        'Tmr_Scada
        '
        Me.Tmr_Scada.Interval = 500
        '
        'frmGlobalMain_411
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1496, 730)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlobalMain_411"
        Me.Text = "Rainbow Plus GALDEVIO-411"
        Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
        Me.MnStrp_Main.ResumeLayout(False)
        Me.MnStrp_Main.PerformLayout()
        Me.TlStrp_MainBot.ResumeLayout(False)
        Me.TlStrp_MainBot.PerformLayout()
        Me.PnlMain.ResumeLayout(False)
        Me.MainSplitContainer.Panel1.ResumeLayout(False)
        Me.MainSplitContainer.Panel2.ResumeLayout(False)
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).EndInit()
        Me.MainSplitContainer.ResumeLayout(False)
        Me.Main_TabLeft.ResumeLayout(False)
        Me.TabPg_Scada.ResumeLayout(False)
        Me.TabPg_Parameters.ResumeLayout(False)
        Me.Pnl_MainConfig.ResumeLayout(False)
        Me.Pnl_Scada.ResumeLayout(False)
        Me.Tab_Scada.ResumeLayout(False)
        Me.TabPg_General.ResumeLayout(False)
        Me.TabPg_General.PerformLayout()
        Me.TblLytPnl_Time.ResumeLayout(False)
        Me.TblLytPnl_ConnStatus.ResumeLayout(False)
        CType(Me.PctBx_ConnSta_Val_UsbHost, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TblLytPnl_Main_P.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtN.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtPh.ResumeLayout(False)
        Me.TblLytPnl_Main_Q.ResumeLayout(False)
        Me.TblLytPnl_Main_S.ResumeLayout(False)
        Me.TblLytPnl_Main_Cur.ResumeLayout(False)
        Me.TblLytPnl_Main_Pf.ResumeLayout(False)
        Me.TblLytPnl_Main_FrqNCur.ResumeLayout(False)
        Me.TabPg_DigitalIO.ResumeLayout(False)
        Me.Panel_Output_1.ResumeLayout(False)
        Me.Panel_Input_1.ResumeLayout(False)
        Me.TabPg_Scope.ResumeLayout(False)
        Me.Grp_Harmonics_Channel_Selected.ResumeLayout(False)
        Me.Grp_Harmonics_Channel_Selected.PerformLayout()
        CType(Me.Chart1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPg_Harmonics.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Chart_THD, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPg_Alarms.ResumeLayout(False)
        Me.TabPg_Counters.ResumeLayout(False)
        Me.TabCnt_Counters.ResumeLayout(False)
        Me.TabPg_Cnt.ResumeLayout(False)
        Me.TableLayoutPanel5.ResumeLayout(False)
        Me.TableLayoutPanel5.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPg_Mins.ResumeLayout(False)
        Me.TableLayoutPanel6.ResumeLayout(False)
        Me.TableLayoutPanel6.PerformLayout()
        Me.TabPg_Demand.ResumeLayout(False)
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.TableLayoutPanel2.PerformLayout()
        Me.TabPg_Eventlog.ResumeLayout(False)
        CType(Me.Dgv_Events, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub


End Class
End Namespace
