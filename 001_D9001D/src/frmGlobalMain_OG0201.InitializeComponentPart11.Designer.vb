Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart11()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGlobalMain_OG0201))
        '
        'NumUpDwn_IEC104_CA1
        '
        Me.NumUpDwn_IEC104_CA1.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_IEC104_CA1.Name = "NumUpDwn_IEC104_CA1"
        Me.NumUpDwn_IEC104_CA1.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_IEC104_CA1.TabIndex = 35
        Me.NumUpDwn_IEC104_CA1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TrckBr_IEC104_CA2
        '
        Me.TrckBr_IEC104_CA2.AutoSize = False
        Me.TrckBr_IEC104_CA2.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_IEC104_CA2.Location = New System.Drawing.Point(144, 23)
        Me.TrckBr_IEC104_CA2.Maximum = 255
        Me.TrckBr_IEC104_CA2.Name = "TrckBr_IEC104_CA2"
        Me.TrckBr_IEC104_CA2.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_IEC104_CA2.TabIndex = 31
        Me.TrckBr_IEC104_CA2.TickFrequency = 5
        Me.TrckBr_IEC104_CA2.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'Lbl_IEC104_CA2
        '
        Me.Lbl_IEC104_CA2.AutoSize = True
        Me.Lbl_IEC104_CA2.Location = New System.Drawing.Point(24, 25)
        Me.Lbl_IEC104_CA2.Name = "Lbl_IEC104_CA2"
        Me.Lbl_IEC104_CA2.Size = New System.Drawing.Size(27, 13)
        Me.Lbl_IEC104_CA2.TabIndex = 33
        Me.Lbl_IEC104_CA2.Text = "CA2"
        Me.Lbl_IEC104_CA2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_IEC104_CA2
        '
        Me.NumUpDwn_IEC104_CA2.Location = New System.Drawing.Point(414, 23)
        Me.NumUpDwn_IEC104_CA2.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_IEC104_CA2.Name = "NumUpDwn_IEC104_CA2"
        Me.NumUpDwn_IEC104_CA2.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_IEC104_CA2.TabIndex = 32
        Me.NumUpDwn_IEC104_CA2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'TabPg_Measurement
        '
        Me.TabPg_Measurement.AutoScroll = True
        Me.TabPg_Measurement.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Measurement.Name = "TabPg_Measurement"
        Me.TabPg_Measurement.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Measurement.Size = New System.Drawing.Size(1134, 683)
        Me.TabPg_Measurement.TabIndex = 1
        Me.TabPg_Measurement.Text = "Measurement"
        Me.TabPg_Measurement.UseVisualStyleBackColor = True
        '
        'TabPg_Protection
        '
        Me.TabPg_Protection.AutoScroll = True
        Me.TabPg_Protection.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Protection.Name = "TabPg_Protection"
        Me.TabPg_Protection.Size = New System.Drawing.Size(1134, 683)
        Me.TabPg_Protection.TabIndex = 2
        Me.TabPg_Protection.Text = "Protection"
        Me.TabPg_Protection.UseVisualStyleBackColor = True
        '
        'TabPg_Extra
        '
        Me.TabPg_Extra.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Extra.Name = "TabPg_Extra"
        Me.TabPg_Extra.Size = New System.Drawing.Size(1134, 683)
        Me.TabPg_Extra.TabIndex = 3
        Me.TabPg_Extra.Text = "Extra"
        Me.TabPg_Extra.UseVisualStyleBackColor = True
        '
        'TabPg_Command
        '
        Me.TabPg_Command.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Command.Name = "TabPg_Command"
        Me.TabPg_Command.Size = New System.Drawing.Size(1134, 683)
        Me.TabPg_Command.TabIndex = 4
        Me.TabPg_Command.Text = "Command"
        Me.TabPg_Command.UseVisualStyleBackColor = True
        '
        'Label524
        '
        Me.Label524.AutoSize = True
        Me.Label524.Location = New System.Drawing.Point(23, 1339)
        Me.Label524.Name = "Label524"
        Me.Label524.Size = New System.Drawing.Size(41, 13)
        Me.Label524.TabIndex = 59
        Me.Label524.Text = "Rly3Err"
        '
        'Label574
        '
        Me.Label574.AutoSize = True
        Me.Label574.Location = New System.Drawing.Point(23, 1324)
        Me.Label574.Name = "Label574"
        Me.Label574.Size = New System.Drawing.Size(41, 13)
        Me.Label574.TabIndex = 58
        Me.Label574.Text = "Rly2Err"
        '
        'Label575
        '
        Me.Label575.AutoSize = True
        Me.Label575.Location = New System.Drawing.Point(23, 1309)
        Me.Label575.Name = "Label575"
        Me.Label575.Size = New System.Drawing.Size(44, 13)
        Me.Label575.TabIndex = 57
        Me.Label575.Text = "WD Rly"
        '
        'Label576
        '
        Me.Label576.AutoSize = True
        Me.Label576.Location = New System.Drawing.Point(23, 1294)
        Me.Label576.Name = "Label576"
        Me.Label576.Size = New System.Drawing.Size(27, 13)
        Me.Label576.TabIndex = 56
        Me.Label576.Text = "CLP"
        '
        'Label577
        '
        Me.Label577.AutoSize = True
        Me.Label577.Location = New System.Drawing.Point(23, 1279)
        Me.Label577.Name = "Label577"
        Me.Label577.Size = New System.Drawing.Size(43, 13)
        Me.Label577.TabIndex = 55
        Me.Label577.Text = "Succes"
        '
        'Label578
        '
        Me.Label578.AutoSize = True
        Me.Label578.Location = New System.Drawing.Point(23, 1264)
        Me.Label578.Name = "Label578"
        Me.Label578.Size = New System.Drawing.Size(47, 13)
        Me.Label578.TabIndex = 54
        Me.Label578.Text = "ReClose"
        '
        'Label564
        '
        Me.Label564.AutoSize = True
        Me.Label564.Location = New System.Drawing.Point(23, 1249)
        Me.Label564.Name = "Label564"
        Me.Label564.Size = New System.Drawing.Size(33, 13)
        Me.Label564.TabIndex = 53
        Me.Label564.Text = "F<< s"
        '
        'Label565
        '
        Me.Label565.AutoSize = True
        Me.Label565.Location = New System.Drawing.Point(23, 1234)
        Me.Label565.Name = "Label565"
        Me.Label565.Size = New System.Drawing.Size(27, 13)
        Me.Label565.TabIndex = 52
        Me.Label565.Text = "F< s"
        '
        'Label566
        '
        Me.Label566.AutoSize = True
        Me.Label566.Location = New System.Drawing.Point(23, 1219)
        Me.Label566.Name = "Label566"
        Me.Label566.Size = New System.Drawing.Size(30, 13)
        Me.Label566.TabIndex = 51
        Me.Label566.Text = "I1> s"
        '
        'Label567
        '
        Me.Label567.AutoSize = True
        Me.Label567.Location = New System.Drawing.Point(23, 1204)
        Me.Label567.Name = "Label567"
        Me.Label567.Size = New System.Drawing.Size(38, 13)
        Me.Label567.TabIndex = 50
        Me.Label567.Text = "VN'> s"
        '
        'Label568
        '
        Me.Label568.AutoSize = True
        Me.Label568.Location = New System.Drawing.Point(23, 1189)
        Me.Label568.Name = "Label568"
        Me.Label568.Size = New System.Drawing.Size(34, 13)
        Me.Label568.TabIndex = 49
        Me.Label568.Text = "V>> s"
        '
        'Label569
        '
        Me.Label569.AutoSize = True
        Me.Label569.Location = New System.Drawing.Point(23, 1174)
        Me.Label569.Name = "Label569"
        Me.Label569.Size = New System.Drawing.Size(28, 13)
        Me.Label569.TabIndex = 48
        Me.Label569.Text = "V> s"
        '
        'Label570
        '
        Me.Label570.AutoSize = True
        Me.Label570.Location = New System.Drawing.Point(23, 1159)
        Me.Label570.Name = "Label570"
        Me.Label570.Size = New System.Drawing.Size(34, 13)
        Me.Label570.TabIndex = 47
        Me.Label570.Text = "V<< s"
        '
        'Label571
        '
        Me.Label571.AutoSize = True
        Me.Label571.Location = New System.Drawing.Point(23, 1144)
        Me.Label571.Name = "Label571"
        Me.Label571.Size = New System.Drawing.Size(28, 13)
        Me.Label571.TabIndex = 46
        Me.Label571.Text = "V< s"
        '
        'Label572
        '
        Me.Label572.AutoSize = True
        Me.Label572.Location = New System.Drawing.Point(23, 1129)
        Me.Label572.Name = "Label572"
        Me.Label572.Size = New System.Drawing.Size(38, 13)
        Me.Label572.TabIndex = 45
        Me.Label572.Text = "I2/I1 s"
        '
        'Label573
        '
        Me.Label573.AutoSize = True
        Me.Label573.Location = New System.Drawing.Point(23, 1114)
        Me.Label573.Name = "Label573"
        Me.Label573.Size = New System.Drawing.Size(38, 13)
        Me.Label573.TabIndex = 44
        Me.Label573.Text = "IN>> s"
        '
        'Label544
        '
        Me.Label544.AutoSize = True
        Me.Label544.Location = New System.Drawing.Point(23, 1099)
        Me.Label544.Name = "Label544"
        Me.Label544.Size = New System.Drawing.Size(32, 13)
        Me.Label544.TabIndex = 43
        Me.Label544.Text = "IN> s"
        '
        'Label545
        '
        Me.Label545.AutoSize = True
        Me.Label545.Location = New System.Drawing.Point(23, 1084)
        Me.Label545.Name = "Label545"
        Me.Label545.Size = New System.Drawing.Size(32, 13)
        Me.Label545.TabIndex = 42
        Me.Label545.Text = "I'>> s"
        '
        'Label546
        '
        Me.Label546.AutoSize = True
        Me.Label546.Location = New System.Drawing.Point(23, 1069)
        Me.Label546.Name = "Label546"
        Me.Label546.Size = New System.Drawing.Size(26, 13)
        Me.Label546.TabIndex = 41
        Me.Label546.Text = "I'> s"
        '
        'Label547
        '
        Me.Label547.AutoSize = True
        Me.Label547.Location = New System.Drawing.Point(23, 1054)
        Me.Label547.Name = "Label547"
        Me.Label547.Size = New System.Drawing.Size(42, 13)
        Me.Label547.TabIndex = 40
        Me.Label547.Text = "I>>>> s"
        '
        'Label548
        '
        Me.Label548.AutoSize = True
        Me.Label548.Location = New System.Drawing.Point(23, 1039)
        Me.Label548.Name = "Label548"
        Me.Label548.Size = New System.Drawing.Size(36, 13)
        Me.Label548.TabIndex = 39
        Me.Label548.Text = "I>>> s"
        '
        'Tmr_Scada
        '
        Me.Tmr_Scada.Interval = 500
        '
        'UsrCnt_kWhExp_1
        '
        Me.UsrCnt_kWhExp_1.AutoSize = True
        Me.UsrCnt_kWhExp_1.BackColor = System.Drawing.Color.PowderBlue
        Me.UsrCnt_kWhExp_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhExp_1.CounterName = "kWh Exported "
        Me.UsrCnt_kWhExp_1.CounterValue = Nothing
        Me.UsrCnt_kWhExp_1.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_kWhExp_1.Name = "UsrCnt_kWhExp_1"
        Me.UsrCnt_kWhExp_1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhExp_1.TabIndex = 18
        Me.UsrCnt_kWhExp_1.UnitName = "kWh"
        '
        'UsrCnt_kWhImp_1
        '
        Me.UsrCnt_kWhImp_1.AutoSize = True
        Me.UsrCnt_kWhImp_1.BackColor = System.Drawing.Color.PowderBlue
        Me.UsrCnt_kWhImp_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhImp_1.CounterName = "kWh Imported "
        Me.UsrCnt_kWhImp_1.CounterValue = "0.0"
        Me.UsrCnt_kWhImp_1.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_kWhImp_1.Name = "UsrCnt_kWhImp_1"
        Me.UsrCnt_kWhImp_1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhImp_1.TabIndex = 0
        Me.UsrCnt_kWhImp_1.UnitName = "kWh"
        '
        'UsrCnt_kVArhInd_1
        '
        Me.UsrCnt_kVArhInd_1.AutoSize = True
        Me.UsrCnt_kVArhInd_1.BackColor = System.Drawing.Color.PowderBlue
        Me.UsrCnt_kVArhInd_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhInd_1.CounterName = "kVArh Inductive "
        Me.UsrCnt_kVArhInd_1.CounterValue = Nothing
        Me.UsrCnt_kVArhInd_1.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_kVArhInd_1.Name = "UsrCnt_kVArhInd_1"
        Me.UsrCnt_kVArhInd_1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhInd_1.TabIndex = 19
        Me.UsrCnt_kVArhInd_1.UnitName = "kVArh"
        '
        'UsrCnt_kVArhCap_1
        '
        Me.UsrCnt_kVArhCap_1.AutoSize = True
        Me.UsrCnt_kVArhCap_1.BackColor = System.Drawing.Color.PowderBlue
        Me.UsrCnt_kVArhCap_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhCap_1.CounterName = "kVArh Capative "
        Me.UsrCnt_kVArhCap_1.CounterValue = Nothing
        Me.UsrCnt_kVArhCap_1.Location = New System.Drawing.Point(3, 198)
        Me.UsrCnt_kVArhCap_1.Name = "UsrCnt_kVArhCap_1"
        Me.UsrCnt_kVArhCap_1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhCap_1.TabIndex = 20
        Me.UsrCnt_kVArhCap_1.UnitName = "kVArh"
        '
        'UsrCnt_InputCounter2
        '
        Me.UsrCnt_InputCounter2.AutoSize = True
        Me.UsrCnt_InputCounter2.BackColor = System.Drawing.Color.PowderBlue
        Me.UsrCnt_InputCounter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_InputCounter2.CounterName = "CB Service Cnt"
        Me.UsrCnt_InputCounter2.CounterValue = Nothing
        Me.UsrCnt_InputCounter2.Location = New System.Drawing.Point(3, 263)
        Me.UsrCnt_InputCounter2.Name = "UsrCnt_InputCounter2"
        Me.UsrCnt_InputCounter2.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_InputCounter2.TabIndex = 21
        Me.UsrCnt_InputCounter2.UnitName = " "
        '
        'frmGlobalMain_OG0201
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1449, 762)
        Me.Controls.Add(Me.PnlMain)
        Me.Controls.Add(Me.TlStrp_MainBot)
        Me.Controls.Add(Me.MnStrp_Main)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "frmGlobalMain_OG0201"
        Me.Text = "Rainbow Plus DPR-401"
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
        Me.TabPg_ProtectionFunc.ResumeLayout(False)
        Me.TabPg_IEC104.ResumeLayout(False)
        Me.TabPg_IEC103.ResumeLayout(False)
        Me.Pnl_ProtFunc.ResumeLayout(False)
        Me.Tab_ProtFunc.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabControl3.ResumeLayout(False)
        Me.TabPage11.ResumeLayout(False)
        Me.GroupBox74.ResumeLayout(False)
        Me.GroupBox74.PerformLayout()
        CType(Me.NumericUpDown252, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar252, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.NumericUpDown16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar16, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar17, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar7, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar8, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar9, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar10, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar11, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar12, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar13, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar14, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar15, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_PhO_CurrIN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_PhO_CurrIN, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl2.ResumeLayout(False)
        Me.TabPage8.ResumeLayout(False)
        Me.GroupBox14.ResumeLayout(False)
        Me.GroupBox14.PerformLayout()
        CType(Me.NumericUpDown56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar56, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown61, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar61, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox13.ResumeLayout(False)
        Me.GroupBox13.PerformLayout()
        CType(Me.NumericUpDown54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar54, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar55, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar57, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar58, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar59, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown60, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar60, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage3.ResumeLayout(False)
        Me.TabControl4.ResumeLayout(False)
        Me.TabPage14.ResumeLayout(False)
        Me.GroupBox19.ResumeLayout(False)
        Me.GroupBox19.PerformLayout()
        CType(Me.NumericUpDown78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar78, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown79, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar79, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.TabControl5.ResumeLayout(False)
        Me.TabPage17.ResumeLayout(False)
        Me.GroupBox23.ResumeLayout(False)
        Me.GroupBox23.PerformLayout()
        CType(Me.NumericUpDown93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar93, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown94, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar94, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox22.ResumeLayout(False)
        Me.GroupBox22.PerformLayout()
        CType(Me.NumericUpDown92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar92, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar91, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar84, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar85, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar86, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar87, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar88, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar89, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown90, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar90, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage5.ResumeLayout(False)
        Me.TabControl6.ResumeLayout(False)
        Me.TabPage20.ResumeLayout(False)
        Me.GroupBox28.ResumeLayout(False)
        Me.GroupBox28.PerformLayout()
        CType(Me.NumericUpDown117, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar117, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown118, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar118, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage6.ResumeLayout(False)
        Me.TabControl7.ResumeLayout(False)
        Me.TabPage23.ResumeLayout(False)
        Me.GroupBox31.ResumeLayout(False)
        Me.GroupBox31.PerformLayout()
        CType(Me.NumericUpDown124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar124, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar126, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar127, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar128, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar129, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown130, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar130, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage7.ResumeLayout(False)
        Me.TabControl8.ResumeLayout(False)
        Me.TabPage26.ResumeLayout(False)
        Me.GroupBox82.ResumeLayout(False)
        Me.GroupBox82.PerformLayout()
        CType(Me.NumericUpDown262, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar262, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown261, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar261, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox77.ResumeLayout(False)
        Me.GroupBox77.PerformLayout()
        CType(Me.NumericUpDown255, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar255, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown256, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar256, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox37.ResumeLayout(False)
        Me.GroupBox37.PerformLayout()
        CType(Me.NumericUpDown152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar152, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown153, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar153, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox36.ResumeLayout(False)
        Me.GroupBox36.PerformLayout()
        CType(Me.NumericUpDown142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar142, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown154, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar154, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox35.ResumeLayout(False)
        Me.GroupBox35.PerformLayout()
        CType(Me.NumericUpDown143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar143, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar144, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar150, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown151, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar151, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox34.ResumeLayout(False)
        Me.GroupBox34.PerformLayout()
        CType(Me.NumericUpDown145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar145, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar146, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar141, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar147, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar148, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar149, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown149, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage29.ResumeLayout(False)
        Me.TabControl10.ResumeLayout(False)
        Me.TabPage30.ResumeLayout(False)
        Me.GroupBox46.ResumeLayout(False)
        Me.GroupBox46.PerformLayout()
        CType(Me.NumericUpDown185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar185, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar183, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown184, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar184, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage33.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage34.ResumeLayout(False)
        Me.GroupBox84.ResumeLayout(False)
        Me.GroupBox84.PerformLayout()
        CType(Me.NumericUpDown271, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar270, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown272, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar272, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox83.ResumeLayout(False)
        Me.GroupBox83.PerformLayout()
        CType(Me.NumericUpDown267, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown268, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar267, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar268, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown269, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar269, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox50.ResumeLayout(False)
        Me.GroupBox50.PerformLayout()
        CType(Me.NumericUpDown193, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar193, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown195, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar195, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox49.ResumeLayout(False)
        Me.GroupBox49.PerformLayout()
        CType(Me.NumericUpDown196, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar192, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar196, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown197, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar197, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage37.ResumeLayout(False)
        Me.TabControl9.ResumeLayout(False)
        Me.TabPage38.ResumeLayout(False)
        Me.GroupBox55.ResumeLayout(False)
        Me.GroupBox55.PerformLayout()
        CType(Me.NumericUpDown207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar207, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown208, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar208, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown209, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar209, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage41.ResumeLayout(False)
        Me.TabControl11.ResumeLayout(False)
        Me.TabPage42.ResumeLayout(False)
        Me.GroupBox61.ResumeLayout(False)
        Me.GroupBox61.PerformLayout()
        CType(Me.NumericUpDown224, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar224, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown225, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar225, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox60.ResumeLayout(False)
        Me.GroupBox60.PerformLayout()
        CType(Me.NumericUpDown221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown222, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar221, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar222, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown223, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar223, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox59.ResumeLayout(False)
        Me.GroupBox59.PerformLayout()
        CType(Me.NumericUpDown219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar219, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown220, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar220, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox58.ResumeLayout(False)
        Me.GroupBox58.PerformLayout()
        CType(Me.NumericUpDown216, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown217, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar216, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar217, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown218, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar218, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage45.ResumeLayout(False)
        Me.TabControl12.ResumeLayout(False)
        Me.TabPage46.ResumeLayout(False)
        Me.GroupBox70.ResumeLayout(False)
        Me.GroupBox70.PerformLayout()
        CType(Me.NumericUpDown246, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar246, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown247, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar247, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage49.ResumeLayout(False)
        Me.TabControl13.ResumeLayout(False)
        Me.TabPage50.ResumeLayout(False)
        Me.GroupBox89.ResumeLayout(False)
        Me.GroupBox89.PerformLayout()
        CType(Me.NumericUpDown285, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar285, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar286, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown287, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar287, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage9.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.NumericUpDown22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar22, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar23, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar24, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown25, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar25, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.NumericUpDown21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar21, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar18, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar19, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrackBar20, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_Scada.ResumeLayout(False)
        Me.Tab_Scada.ResumeLayout(False)
        Me.TabPg_General.ResumeLayout(False)
        Me.TblLytPnl_Main_FrqNCur.ResumeLayout(False)
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtPh.ResumeLayout(False)
        Me.TblLytPnl_Main_Cur2.ResumeLayout(False)
        Me.TblLytPnl_Main_P.ResumeLayout(False)
        Me.TblLytPnl_Main_PhtN.ResumeLayout(False)
        Me.TblLytPnl_Main_Q.ResumeLayout(False)
        Me.TblLytPnl_Main_Cur.ResumeLayout(False)
        Me.TabPg_Alarms.ResumeLayout(False)
        Me.TabPg_Counters.ResumeLayout(False)
        Me.TableLayoutPanel4.ResumeLayout(False)
        Me.TableLayoutPanel4.PerformLayout()
        Me.TabPg_Eventlog.ResumeLayout(False)
        CType(Me.Dgv_Events, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPg_Matrix.ResumeLayout(False)
        Me.Pnl_Matrix.ResumeLayout(False)
        CType(Me.DataGrid_Matix, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox73.ResumeLayout(False)
        Me.GroupBox73.PerformLayout()
        Me.Pnl_IEC103.ResumeLayout(False)
        Me.Tab_IEC103.ResumeLayout(False)
        Me.TabPg_CommonSettings103.ResumeLayout(False)
        Me.GroupBox92.ResumeLayout(False)
        Me.GroupBox92.PerformLayout()
        CType(Me.TrckBr_IEC103_INF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC103_INF, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IEC103_FUN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC103_FUN, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IEC103_PER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC103_PER, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IEC103_CA, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC103_CA, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Pnl_IEC104.ResumeLayout(False)
        Me.Tab_IEC104.ResumeLayout(False)
        Me.TabPg_CommonSettings.ResumeLayout(False)
        Me.GrpBx_CommonSettings.ResumeLayout(False)
        Me.GrpBx_CommonSettings.PerformLayout()
        CType(Me.TrckBr_IEC104_SboTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC104_SboTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IEC104_DeadBand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC104_DeadBand, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IEC104_Period, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC104_Period, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IEC104_IOA3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC104_IOA3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IEC104_CA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC104_CA1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_IEC104_CA2, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_IEC104_CA2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

End Sub

End Class
End Namespace
