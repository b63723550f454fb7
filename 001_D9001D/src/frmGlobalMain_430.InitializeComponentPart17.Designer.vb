Namespace D9001D
Partial Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart17()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel65 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel66 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel67 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel68 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel69 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel70 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel71 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel72 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel73 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel74 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel75 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel76 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel77 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title8 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Me.Chk_Harmonics_I14.Location = New System.Drawing.Point(213, 46)
        Me.Chk_Harmonics_I14.Name = "Chk_Harmonics_I14"
        Me.Chk_Harmonics_I14.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I14.TabIndex = 40
        Me.Chk_Harmonics_I14.Text = "I14"
        Me.Chk_Harmonics_I14.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I13.AutoSize = True
        Me.Chk_Harmonics_I13.Location = New System.Drawing.Point(213, 23)
        Me.Chk_Harmonics_I13.Name = "Chk_Harmonics_I13"
        Me.Chk_Harmonics_I13.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I13.TabIndex = 38
        Me.Chk_Harmonics_I13.Text = "I13"
        Me.Chk_Harmonics_I13.UseVisualStyleBackColor = True
        Me.Btn_SelectColor17.Location = New System.Drawing.Point(103, 202)
        Me.Btn_SelectColor17.Name = "Btn_SelectColor17"
        Me.Btn_SelectColor17.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor17.TabIndex = 29
        Me.Btn_SelectColor17.UseVisualStyleBackColor = True
        Me.Btn_SelectColor16.Location = New System.Drawing.Point(103, 179)
        Me.Btn_SelectColor16.Name = "Btn_SelectColor16"
        Me.Btn_SelectColor16.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor16.TabIndex = 30
        Me.Btn_SelectColor16.UseVisualStyleBackColor = True
        Me.Btn_SelectColor14.Location = New System.Drawing.Point(103, 134)
        Me.Btn_SelectColor14.Name = "Btn_SelectColor14"
        Me.Btn_SelectColor14.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor14.TabIndex = 27
        Me.Btn_SelectColor14.UseVisualStyleBackColor = True
        Me.Btn_SelectColor13.Location = New System.Drawing.Point(103, 111)
        Me.Btn_SelectColor13.Name = "Btn_SelectColor13"
        Me.Btn_SelectColor13.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor13.TabIndex = 28
        Me.Btn_SelectColor13.UseVisualStyleBackColor = True
        Me.Btn_SelectColor15.Location = New System.Drawing.Point(103, 157)
        Me.Btn_SelectColor15.Name = "Btn_SelectColor15"
        Me.Btn_SelectColor15.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor15.TabIndex = 31
        Me.Btn_SelectColor15.UseVisualStyleBackColor = True
        Me.Btn_SelectColor11.Location = New System.Drawing.Point(103, 66)
        Me.Btn_SelectColor11.Name = "Btn_SelectColor11"
        Me.Btn_SelectColor11.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor11.TabIndex = 34
        Me.Btn_SelectColor11.UseVisualStyleBackColor = True
        Me.Btn_SelectColor12.Location = New System.Drawing.Point(103, 89)
        Me.Btn_SelectColor12.Name = "Btn_SelectColor12"
        Me.Btn_SelectColor12.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor12.TabIndex = 35
        Me.Btn_SelectColor12.UseVisualStyleBackColor = True
        Me.Btn_SelectColor10.Location = New System.Drawing.Point(103, 43)
        Me.Btn_SelectColor10.Name = "Btn_SelectColor10"
        Me.Btn_SelectColor10.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor10.TabIndex = 32
        Me.Btn_SelectColor10.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I12.AutoSize = True
        Me.Chk_Harmonics_I12.Location = New System.Drawing.Point(129, 205)
        Me.Chk_Harmonics_I12.Name = "Chk_Harmonics_I12"
        Me.Chk_Harmonics_I12.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I12.TabIndex = 26
        Me.Chk_Harmonics_I12.Text = "I12"
        Me.Chk_Harmonics_I12.UseVisualStyleBackColor = True
        Me.Btn_SelectColor9.Location = New System.Drawing.Point(103, 21)
        Me.Btn_SelectColor9.Name = "Btn_SelectColor9"
        Me.Btn_SelectColor9.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor9.TabIndex = 33
        Me.Btn_SelectColor9.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I9.AutoSize = True
        Me.Chk_Harmonics_I9.Location = New System.Drawing.Point(129, 137)
        Me.Chk_Harmonics_I9.Name = "Chk_Harmonics_I9"
        Me.Chk_Harmonics_I9.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I9.TabIndex = 24
        Me.Chk_Harmonics_I9.Text = "I9"
        Me.Chk_Harmonics_I9.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I11.AutoSize = True
        Me.Chk_Harmonics_I11.Location = New System.Drawing.Point(129, 182)
        Me.Chk_Harmonics_I11.Name = "Chk_Harmonics_I11"
        Me.Chk_Harmonics_I11.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I11.TabIndex = 23
        Me.Chk_Harmonics_I11.Text = "I11"
        Me.Chk_Harmonics_I11.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I8.AutoSize = True
        Me.Chk_Harmonics_I8.Location = New System.Drawing.Point(129, 114)
        Me.Chk_Harmonics_I8.Name = "Chk_Harmonics_I8"
        Me.Chk_Harmonics_I8.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I8.TabIndex = 21
        Me.Chk_Harmonics_I8.Text = "I8"
        Me.Chk_Harmonics_I8.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I10.AutoSize = True
        Me.Chk_Harmonics_I10.Location = New System.Drawing.Point(129, 159)
        Me.Chk_Harmonics_I10.Name = "Chk_Harmonics_I10"
        Me.Chk_Harmonics_I10.Size = New System.Drawing.Size(41, 17)
        Me.Chk_Harmonics_I10.TabIndex = 19
        Me.Chk_Harmonics_I10.Text = "I10"
        Me.Chk_Harmonics_I10.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I6.AutoSize = True
        Me.Chk_Harmonics_I6.Location = New System.Drawing.Point(129, 69)
        Me.Chk_Harmonics_I6.Name = "Chk_Harmonics_I6"
        Me.Chk_Harmonics_I6.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I6.TabIndex = 25
        Me.Chk_Harmonics_I6.Text = "I6"
        Me.Chk_Harmonics_I6.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I7.AutoSize = True
        Me.Chk_Harmonics_I7.Location = New System.Drawing.Point(129, 91)
        Me.Chk_Harmonics_I7.Name = "Chk_Harmonics_I7"
        Me.Chk_Harmonics_I7.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I7.TabIndex = 18
        Me.Chk_Harmonics_I7.Text = "I7"
        Me.Chk_Harmonics_I7.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I5.AutoSize = True
        Me.Chk_Harmonics_I5.Location = New System.Drawing.Point(129, 46)
        Me.Chk_Harmonics_I5.Name = "Chk_Harmonics_I5"
        Me.Chk_Harmonics_I5.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I5.TabIndex = 22
        Me.Chk_Harmonics_I5.Text = "I5"
        Me.Chk_Harmonics_I5.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I4.AutoSize = True
        Me.Chk_Harmonics_I4.Location = New System.Drawing.Point(129, 23)
        Me.Chk_Harmonics_I4.Name = "Chk_Harmonics_I4"
        Me.Chk_Harmonics_I4.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I4.TabIndex = 20
        Me.Chk_Harmonics_I4.Text = "I4"
        Me.Chk_Harmonics_I4.UseVisualStyleBackColor = True
        Me.Btn_Scope_Scl_Down.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_Scope_Scl_Down.Location = New System.Drawing.Point(6, 343)
        Me.Btn_Scope_Scl_Down.Name = "Btn_Scope_Scl_Down"
        Me.Btn_Scope_Scl_Down.Size = New System.Drawing.Size(25, 25)
        Me.Btn_Scope_Scl_Down.TabIndex = 17
        Me.Btn_Scope_Scl_Down.Text = "q"
        Me.Btn_Scope_Scl_Down.UseVisualStyleBackColor = True
        Me.Btn_Scope_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Scope_Scl_Up.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_Scope_Scl_Up.ForeColor = System.Drawing.Color.Black
        Me.Btn_Scope_Scl_Up.Location = New System.Drawing.Point(6, 313)
        Me.Btn_Scope_Scl_Up.Name = "Btn_Scope_Scl_Up"
        Me.Btn_Scope_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Me.Btn_Scope_Scl_Up.TabIndex = 16
        Me.Btn_Scope_Scl_Up.Text = "p"
        Me.Btn_Scope_Scl_Up.UseVisualStyleBackColor = False
        Me.Btn_SelectColor8.Location = New System.Drawing.Point(19, 202)
        Me.Btn_SelectColor8.Name = "Btn_SelectColor8"
        Me.Btn_SelectColor8.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor8.TabIndex = 4
        Me.Btn_SelectColor8.UseVisualStyleBackColor = True
        Me.Btn_SelectColor7.Location = New System.Drawing.Point(19, 179)
        Me.Btn_SelectColor7.Name = "Btn_SelectColor7"
        Me.Btn_SelectColor7.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor7.TabIndex = 4
        Me.Btn_SelectColor7.UseVisualStyleBackColor = True
        Me.Btn_SelectColor5.Location = New System.Drawing.Point(19, 134)
        Me.Btn_SelectColor5.Name = "Btn_SelectColor5"
        Me.Btn_SelectColor5.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor5.TabIndex = 4
        Me.Btn_SelectColor5.UseVisualStyleBackColor = True
        Me.Btn_SelectColor4.Location = New System.Drawing.Point(19, 111)
        Me.Btn_SelectColor4.Name = "Btn_SelectColor4"
        Me.Btn_SelectColor4.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor4.TabIndex = 4
        Me.Btn_SelectColor4.UseVisualStyleBackColor = True
        Me.Btn_SelectColor6.Location = New System.Drawing.Point(19, 157)
        Me.Btn_SelectColor6.Name = "Btn_SelectColor6"
        Me.Btn_SelectColor6.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor6.TabIndex = 4
        Me.Btn_SelectColor6.UseVisualStyleBackColor = True
        Me.Btn_SelectColor2.Location = New System.Drawing.Point(19, 66)
        Me.Btn_SelectColor2.Name = "Btn_SelectColor2"
        Me.Btn_SelectColor2.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor2.TabIndex = 4
        Me.Btn_SelectColor2.UseVisualStyleBackColor = True
        Me.Btn_SelectColor3.Location = New System.Drawing.Point(19, 89)
        Me.Btn_SelectColor3.Name = "Btn_SelectColor3"
        Me.Btn_SelectColor3.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor3.TabIndex = 4
        Me.Btn_SelectColor3.UseVisualStyleBackColor = True
        Me.Btn_SelectColor1.Location = New System.Drawing.Point(19, 43)
        Me.Btn_SelectColor1.Name = "Btn_SelectColor1"
        Me.Btn_SelectColor1.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor1.TabIndex = 4
        Me.Btn_SelectColor1.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I3.AutoSize = True
        Me.Chk_Harmonics_I3.Location = New System.Drawing.Point(45, 205)
        Me.Chk_Harmonics_I3.Name = "Chk_Harmonics_I3"
        Me.Chk_Harmonics_I3.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I3.TabIndex = 2
        Me.Chk_Harmonics_I3.Text = "I3"
        Me.Chk_Harmonics_I3.UseVisualStyleBackColor = True
        Me.Btn_SelectColor.Location = New System.Drawing.Point(19, 21)
        Me.Btn_SelectColor.Name = "Btn_SelectColor"
        Me.Btn_SelectColor.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectColor.TabIndex = 4
        Me.Btn_SelectColor.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_U31.AutoSize = True
        Me.Chk_Harmonics_U31.Location = New System.Drawing.Point(45, 137)
        Me.Chk_Harmonics_U31.Name = "Chk_Harmonics_U31"
        Me.Chk_Harmonics_U31.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U31.TabIndex = 2
        Me.Chk_Harmonics_U31.Text = "U31"
        Me.Chk_Harmonics_U31.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I2.AutoSize = True
        Me.Chk_Harmonics_I2.Location = New System.Drawing.Point(45, 182)
        Me.Chk_Harmonics_I2.Name = "Chk_Harmonics_I2"
        Me.Chk_Harmonics_I2.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I2.TabIndex = 1
        Me.Chk_Harmonics_I2.Text = "I2"
        Me.Chk_Harmonics_I2.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_U23.AutoSize = True
        Me.Chk_Harmonics_U23.Location = New System.Drawing.Point(45, 114)
        Me.Chk_Harmonics_U23.Name = "Chk_Harmonics_U23"
        Me.Chk_Harmonics_U23.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U23.TabIndex = 1
        Me.Chk_Harmonics_U23.Text = "U23"
        Me.Chk_Harmonics_U23.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_I1.AutoSize = True
        Me.Chk_Harmonics_I1.Location = New System.Drawing.Point(45, 159)
        Me.Chk_Harmonics_I1.Name = "Chk_Harmonics_I1"
        Me.Chk_Harmonics_I1.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I1.TabIndex = 0
        Me.Chk_Harmonics_I1.Text = "I1"
        Me.Chk_Harmonics_I1.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_L3.AutoSize = True
        Me.Chk_Harmonics_L3.Location = New System.Drawing.Point(45, 69)
        Me.Chk_Harmonics_L3.Name = "Chk_Harmonics_L3"
        Me.Chk_Harmonics_L3.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L3.TabIndex = 2
        Me.Chk_Harmonics_L3.Text = "V3"
        Me.Chk_Harmonics_L3.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_U12.AutoSize = True
        Me.Chk_Harmonics_U12.Location = New System.Drawing.Point(45, 91)
        Me.Chk_Harmonics_U12.Name = "Chk_Harmonics_U12"
        Me.Chk_Harmonics_U12.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U12.TabIndex = 0
        Me.Chk_Harmonics_U12.Text = "U12"
        Me.Chk_Harmonics_U12.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_L2.AutoSize = True
        Me.Chk_Harmonics_L2.Location = New System.Drawing.Point(45, 46)
        Me.Chk_Harmonics_L2.Name = "Chk_Harmonics_L2"
        Me.Chk_Harmonics_L2.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L2.TabIndex = 1
        Me.Chk_Harmonics_L2.Text = "V2"
        Me.Chk_Harmonics_L2.UseVisualStyleBackColor = True
        Me.Chk_Harmonics_L1.AutoSize = True
        Me.Chk_Harmonics_L1.Location = New System.Drawing.Point(45, 23)
        Me.Chk_Harmonics_L1.Name = "Chk_Harmonics_L1"
        Me.Chk_Harmonics_L1.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L1.TabIndex = 0
        Me.Chk_Harmonics_L1.Text = "V1"
        Me.Chk_Harmonics_L1.UseVisualStyleBackColor = True
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Chart1.BorderlineColor = System.Drawing.Color.DimGray
        Me.Chart1.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Me.Chart1.BorderSkin.PageColor = System.Drawing.Color.Empty
        CustomLabel65.FromPosition = 378.0R
        CustomLabel65.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel65.Text = "05"
        CustomLabel66.FromPosition = 762.0R
        CustomLabel66.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel66.Text = "10"
        CustomLabel67.FromPosition = 1152.0R
        CustomLabel67.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel67.Text = "15"
        CustomLabel68.FromPosition = 1530.0R
        CustomLabel68.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel68.Text = "20"
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel65)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel66)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel67)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel68)
        ChartArea4.AxisX.LabelAutoFitStyle = CType(((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea4.AxisX.Title = "Milliseconds"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CustomLabel69.FromPosition = 8192.0R
        CustomLabel69.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel69.Text = "100"
        CustomLabel70.FromPosition = 6144.0R
        CustomLabel70.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel70.Text = "75"
        CustomLabel71.FromPosition = 4096.0R
        CustomLabel71.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel71.Text = "50"
        CustomLabel72.FromPosition = 2048.0R
        CustomLabel72.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel72.Text = "25"
        CustomLabel73.FromPosition = 5.0R
        CustomLabel73.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel73.Text = "0"
        CustomLabel74.FromPosition = -2048.0R
        CustomLabel74.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel74.Text = "-25"
        CustomLabel75.FromPosition = -4096.0R
        CustomLabel75.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel75.Text = "-50"
        CustomLabel76.FromPosition = -6144.0R
        CustomLabel76.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel76.Text = "-75"
        CustomLabel77.FromPosition = -8192.0R
        CustomLabel77.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel77.Text = "-100"
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel69)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel70)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel71)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel72)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel73)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel74)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel75)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel76)
        ChartArea4.AxisY.CustomLabels.Add(CustomLabel77)
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea4.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea4)
        Legend4.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend4)
        Me.Chart1.Location = New System.Drawing.Point(29, 24)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(579, 371)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        Title8.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title8.Name = "Ttl_Scope"
        Title8.Text = "Scope Meter"
        Me.Chart1.Titles.Add(Title8)
        Me.Btn_ReadHarmonics.Location = New System.Drawing.Point(614, 404)
        Me.Btn_ReadHarmonics.Name = "Btn_ReadHarmonics"
        Me.Btn_ReadHarmonics.Size = New System.Drawing.Size(88, 54)
        Me.Btn_ReadHarmonics.TabIndex = 3
        Me.Btn_ReadHarmonics.Text = "Read Enable/Disable"
        Me.Btn_ReadHarmonics.UseVisualStyleBackColor = True
        Me.Btn_ReadHarmonics.Visible = False
        Me.TabPg_Harmonics.Controls.Add(Me.GroupBox1)
        Me.TabPg_Harmonics.Controls.Add(Me.Chart_THD)
        Me.TabPg_Harmonics.Controls.Add(Me.Btn_ReadHarmonics2)
        Me.TabPg_Harmonics.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Harmonics.Name = "TabPg_Harmonics"
        Me.TabPg_Harmonics.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Harmonics.TabIndex = 6
        Me.TabPg_Harmonics.Text = "Harmonics"
        Me.TabPg_Harmonics.UseVisualStyleBackColor = True
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor35)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor34)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor32)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor31)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor33)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor29)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor30)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor28)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I30)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor27)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I27)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I29)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I26)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I28)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I24)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I25)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I23)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I22)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor26)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor25)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor23)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor22)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor24)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor20)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor21)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor19)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I21)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor18)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I18)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I20)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I17)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I19)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I15)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I16)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I14)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I13)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor17)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor16)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor14)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor13)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor15)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor11)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor12)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor10)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I12)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor9)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I9)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I11)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I8)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I10)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I6)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I7)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I5)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I4)
        Me.GroupBox1.Controls.Add(Me.Btn_THD_Scl_Down)
        Me.GroupBox1.Controls.Add(Me.Btn_THD_Scl_Up)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor8)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor7)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor5)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor4)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor6)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor2)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor3)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor1)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I3)
        Me.GroupBox1.Controls.Add(Me.Btn_SelectTHDColor)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_U31)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I2)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_U23)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_I1)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_V3)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_U12)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_V2)
        Me.GroupBox1.Controls.Add(Me.Chk_THD_V1)
        Me.GroupBox1.Location = New System.Drawing.Point(614, 24)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(360, 374)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Channels"
        Me.Btn_SelectTHDColor35.Location = New System.Drawing.Point(271, 202)
        Me.Btn_SelectTHDColor35.Name = "Btn_SelectTHDColor35"
        Me.Btn_SelectTHDColor35.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor35.TabIndex = 63
        Me.Btn_SelectTHDColor35.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor34.Location = New System.Drawing.Point(271, 179)
        Me.Btn_SelectTHDColor34.Name = "Btn_SelectTHDColor34"
        Me.Btn_SelectTHDColor34.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor34.TabIndex = 64
        Me.Btn_SelectTHDColor34.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor32.Location = New System.Drawing.Point(271, 134)
        Me.Btn_SelectTHDColor32.Name = "Btn_SelectTHDColor32"
        Me.Btn_SelectTHDColor32.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor32.TabIndex = 61
        Me.Btn_SelectTHDColor32.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor31.Location = New System.Drawing.Point(271, 111)
        Me.Btn_SelectTHDColor31.Name = "Btn_SelectTHDColor31"
        Me.Btn_SelectTHDColor31.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor31.TabIndex = 62
        Me.Btn_SelectTHDColor31.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor33.Location = New System.Drawing.Point(271, 157)
        Me.Btn_SelectTHDColor33.Name = "Btn_SelectTHDColor33"
        Me.Btn_SelectTHDColor33.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor33.TabIndex = 65
        Me.Btn_SelectTHDColor33.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor29.Location = New System.Drawing.Point(271, 66)
        Me.Btn_SelectTHDColor29.Name = "Btn_SelectTHDColor29"
        Me.Btn_SelectTHDColor29.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor29.TabIndex = 68
        Me.Btn_SelectTHDColor29.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor30.Location = New System.Drawing.Point(271, 89)
        Me.Btn_SelectTHDColor30.Name = "Btn_SelectTHDColor30"
        Me.Btn_SelectTHDColor30.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor30.TabIndex = 69
        Me.Btn_SelectTHDColor30.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor28.Location = New System.Drawing.Point(271, 43)
        Me.Btn_SelectTHDColor28.Name = "Btn_SelectTHDColor28"
        Me.Btn_SelectTHDColor28.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor28.TabIndex = 66
        Me.Btn_SelectTHDColor28.UseVisualStyleBackColor = True
        Me.Chk_THD_I30.AutoSize = True
        Me.Chk_THD_I30.Location = New System.Drawing.Point(297, 205)
        Me.Chk_THD_I30.Name = "Chk_THD_I30"
        Me.Chk_THD_I30.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I30.TabIndex = 60
        Me.Chk_THD_I30.Text = "I30"
        Me.Chk_THD_I30.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor27.Location = New System.Drawing.Point(271, 21)
        Me.Btn_SelectTHDColor27.Name = "Btn_SelectTHDColor27"
        Me.Btn_SelectTHDColor27.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor27.TabIndex = 67
        Me.Btn_SelectTHDColor27.UseVisualStyleBackColor = True
        Me.Chk_THD_I27.AutoSize = True
        Me.Chk_THD_I27.Location = New System.Drawing.Point(297, 137)
        Me.Chk_THD_I27.Name = "Chk_THD_I27"
        Me.Chk_THD_I27.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I27.TabIndex = 58
        Me.Chk_THD_I27.Text = "I27"
        Me.Chk_THD_I27.UseVisualStyleBackColor = True
        Me.Chk_THD_I29.AutoSize = True
        Me.Chk_THD_I29.Location = New System.Drawing.Point(297, 182)
        Me.Chk_THD_I29.Name = "Chk_THD_I29"
        Me.Chk_THD_I29.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I29.TabIndex = 57
        Me.Chk_THD_I29.Text = "I29"
        Me.Chk_THD_I29.UseVisualStyleBackColor = True
        Me.Chk_THD_I26.AutoSize = True
        Me.Chk_THD_I26.Location = New System.Drawing.Point(297, 114)
        Me.Chk_THD_I26.Name = "Chk_THD_I26"
        Me.Chk_THD_I26.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I26.TabIndex = 55
        Me.Chk_THD_I26.Text = "I26"
        Me.Chk_THD_I26.UseVisualStyleBackColor = True
        Me.Chk_THD_I28.AutoSize = True
        Me.Chk_THD_I28.Location = New System.Drawing.Point(297, 159)
        Me.Chk_THD_I28.Name = "Chk_THD_I28"
        Me.Chk_THD_I28.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I28.TabIndex = 53
        Me.Chk_THD_I28.Text = "I28"
        Me.Chk_THD_I28.UseVisualStyleBackColor = True
        Me.Chk_THD_I24.AutoSize = True
        Me.Chk_THD_I24.Location = New System.Drawing.Point(297, 69)
        Me.Chk_THD_I24.Name = "Chk_THD_I24"
        Me.Chk_THD_I24.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I24.TabIndex = 59
        Me.Chk_THD_I24.Text = "I24"
        Me.Chk_THD_I24.UseVisualStyleBackColor = True
        Me.Chk_THD_I25.AutoSize = True
        Me.Chk_THD_I25.Location = New System.Drawing.Point(297, 91)
        Me.Chk_THD_I25.Name = "Chk_THD_I25"
        Me.Chk_THD_I25.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I25.TabIndex = 52
        Me.Chk_THD_I25.Text = "I25"
        Me.Chk_THD_I25.UseVisualStyleBackColor = True
        Me.Chk_THD_I23.AutoSize = True
        Me.Chk_THD_I23.Location = New System.Drawing.Point(297, 46)
        Me.Chk_THD_I23.Name = "Chk_THD_I23"
        Me.Chk_THD_I23.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I23.TabIndex = 56
        Me.Chk_THD_I23.Text = "I23"
        Me.Chk_THD_I23.UseVisualStyleBackColor = True
        Me.Chk_THD_I22.AutoSize = True
        Me.Chk_THD_I22.Location = New System.Drawing.Point(297, 23)
        Me.Chk_THD_I22.Name = "Chk_THD_I22"
        Me.Chk_THD_I22.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I22.TabIndex = 54
        Me.Chk_THD_I22.Text = "I22"
        Me.Chk_THD_I22.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor26.Location = New System.Drawing.Point(187, 202)
        Me.Btn_SelectTHDColor26.Name = "Btn_SelectTHDColor26"
        Me.Btn_SelectTHDColor26.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor26.TabIndex = 45
        Me.Btn_SelectTHDColor26.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor25.Location = New System.Drawing.Point(187, 179)
        Me.Btn_SelectTHDColor25.Name = "Btn_SelectTHDColor25"
        Me.Btn_SelectTHDColor25.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor25.TabIndex = 46
        Me.Btn_SelectTHDColor25.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor23.Location = New System.Drawing.Point(187, 134)
        Me.Btn_SelectTHDColor23.Name = "Btn_SelectTHDColor23"
        Me.Btn_SelectTHDColor23.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor23.TabIndex = 43
        Me.Btn_SelectTHDColor23.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor22.Location = New System.Drawing.Point(187, 111)
        Me.Btn_SelectTHDColor22.Name = "Btn_SelectTHDColor22"
        Me.Btn_SelectTHDColor22.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor22.TabIndex = 44
        Me.Btn_SelectTHDColor22.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor24.Location = New System.Drawing.Point(187, 157)
        Me.Btn_SelectTHDColor24.Name = "Btn_SelectTHDColor24"
        Me.Btn_SelectTHDColor24.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor24.TabIndex = 47
        Me.Btn_SelectTHDColor24.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor20.Location = New System.Drawing.Point(187, 66)
        Me.Btn_SelectTHDColor20.Name = "Btn_SelectTHDColor20"
        Me.Btn_SelectTHDColor20.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor20.TabIndex = 50
        Me.Btn_SelectTHDColor20.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor21.Location = New System.Drawing.Point(187, 89)
        Me.Btn_SelectTHDColor21.Name = "Btn_SelectTHDColor21"
        Me.Btn_SelectTHDColor21.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor21.TabIndex = 51
        Me.Btn_SelectTHDColor21.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor19.Location = New System.Drawing.Point(187, 43)
        Me.Btn_SelectTHDColor19.Name = "Btn_SelectTHDColor19"
        Me.Btn_SelectTHDColor19.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor19.TabIndex = 48
        Me.Btn_SelectTHDColor19.UseVisualStyleBackColor = True
        Me.Chk_THD_I21.AutoSize = True
        Me.Chk_THD_I21.Location = New System.Drawing.Point(213, 205)
        Me.Chk_THD_I21.Name = "Chk_THD_I21"
        Me.Chk_THD_I21.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I21.TabIndex = 42
        Me.Chk_THD_I21.Text = "I21"
        Me.Chk_THD_I21.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor18.Location = New System.Drawing.Point(187, 21)
        Me.Btn_SelectTHDColor18.Name = "Btn_SelectTHDColor18"
        Me.Btn_SelectTHDColor18.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor18.TabIndex = 49
        Me.Btn_SelectTHDColor18.UseVisualStyleBackColor = True
        Me.Chk_THD_I18.AutoSize = True
        Me.Chk_THD_I18.Location = New System.Drawing.Point(213, 137)
        Me.Chk_THD_I18.Name = "Chk_THD_I18"
        Me.Chk_THD_I18.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I18.TabIndex = 40
        Me.Chk_THD_I18.Text = "I18"
        Me.Chk_THD_I18.UseVisualStyleBackColor = True
        Me.Chk_THD_I20.AutoSize = True
        Me.Chk_THD_I20.Location = New System.Drawing.Point(213, 182)
        Me.Chk_THD_I20.Name = "Chk_THD_I20"
        Me.Chk_THD_I20.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I20.TabIndex = 39
        Me.Chk_THD_I20.Text = "I20"
        Me.Chk_THD_I20.UseVisualStyleBackColor = True
        Me.Chk_THD_I17.AutoSize = True
        Me.Chk_THD_I17.Location = New System.Drawing.Point(213, 114)
        Me.Chk_THD_I17.Name = "Chk_THD_I17"
        Me.Chk_THD_I17.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I17.TabIndex = 37
        Me.Chk_THD_I17.Text = "I17"
        Me.Chk_THD_I17.UseVisualStyleBackColor = True
        Me.Chk_THD_I19.AutoSize = True
        Me.Chk_THD_I19.Location = New System.Drawing.Point(213, 159)
        Me.Chk_THD_I19.Name = "Chk_THD_I19"
        Me.Chk_THD_I19.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I19.TabIndex = 35
        Me.Chk_THD_I19.Text = "I19"
        Me.Chk_THD_I19.UseVisualStyleBackColor = True
        Me.Chk_THD_I15.AutoSize = True
        Me.Chk_THD_I15.Location = New System.Drawing.Point(213, 69)
        Me.Chk_THD_I15.Name = "Chk_THD_I15"
        Me.Chk_THD_I15.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I15.TabIndex = 41
        Me.Chk_THD_I15.Text = "I15"
        Me.Chk_THD_I15.UseVisualStyleBackColor = True
        Me.Chk_THD_I16.AutoSize = True
        Me.Chk_THD_I16.Location = New System.Drawing.Point(213, 91)
        Me.Chk_THD_I16.Name = "Chk_THD_I16"
        Me.Chk_THD_I16.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I16.TabIndex = 34
        Me.Chk_THD_I16.Text = "I16"
        Me.Chk_THD_I16.UseVisualStyleBackColor = True
        Me.Chk_THD_I14.AutoSize = True
        Me.Chk_THD_I14.Location = New System.Drawing.Point(213, 46)
        Me.Chk_THD_I14.Name = "Chk_THD_I14"
        Me.Chk_THD_I14.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I14.TabIndex = 38
        Me.Chk_THD_I14.Text = "I14"
        Me.Chk_THD_I14.UseVisualStyleBackColor = True
        Me.Chk_THD_I13.AutoSize = True
        Me.Chk_THD_I13.Location = New System.Drawing.Point(213, 23)
        Me.Chk_THD_I13.Name = "Chk_THD_I13"
        Me.Chk_THD_I13.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I13.TabIndex = 36
        Me.Chk_THD_I13.Text = "I13"
        Me.Chk_THD_I13.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor17.Location = New System.Drawing.Point(103, 202)
        Me.Btn_SelectTHDColor17.Name = "Btn_SelectTHDColor17"
        Me.Btn_SelectTHDColor17.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor17.TabIndex = 27
        Me.Btn_SelectTHDColor17.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor16.Location = New System.Drawing.Point(103, 179)
        Me.Btn_SelectTHDColor16.Name = "Btn_SelectTHDColor16"
        Me.Btn_SelectTHDColor16.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor16.TabIndex = 28
        Me.Btn_SelectTHDColor16.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor14.Location = New System.Drawing.Point(103, 134)
        Me.Btn_SelectTHDColor14.Name = "Btn_SelectTHDColor14"
        Me.Btn_SelectTHDColor14.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor14.TabIndex = 25
        Me.Btn_SelectTHDColor14.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor13.Location = New System.Drawing.Point(103, 111)
        Me.Btn_SelectTHDColor13.Name = "Btn_SelectTHDColor13"
        Me.Btn_SelectTHDColor13.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor13.TabIndex = 26
        Me.Btn_SelectTHDColor13.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor15.Location = New System.Drawing.Point(103, 157)
        Me.Btn_SelectTHDColor15.Name = "Btn_SelectTHDColor15"
        Me.Btn_SelectTHDColor15.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor15.TabIndex = 29
        Me.Btn_SelectTHDColor15.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor11.Location = New System.Drawing.Point(103, 66)
        Me.Btn_SelectTHDColor11.Name = "Btn_SelectTHDColor11"
        Me.Btn_SelectTHDColor11.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor11.TabIndex = 32
        Me.Btn_SelectTHDColor11.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor12.Location = New System.Drawing.Point(103, 89)
        Me.Btn_SelectTHDColor12.Name = "Btn_SelectTHDColor12"
        Me.Btn_SelectTHDColor12.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor12.TabIndex = 33
        Me.Btn_SelectTHDColor12.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor10.Location = New System.Drawing.Point(103, 43)
        Me.Btn_SelectTHDColor10.Name = "Btn_SelectTHDColor10"
        Me.Btn_SelectTHDColor10.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor10.TabIndex = 30
        Me.Btn_SelectTHDColor10.UseVisualStyleBackColor = True
        Me.Chk_THD_I12.AutoSize = True
        Me.Chk_THD_I12.Location = New System.Drawing.Point(129, 205)
        Me.Chk_THD_I12.Name = "Chk_THD_I12"
        Me.Chk_THD_I12.Size = New System.Drawing.Size(41, 17)
        Me.Chk_THD_I12.TabIndex = 24
        Me.Chk_THD_I12.Text = "I12"
        Me.Chk_THD_I12.UseVisualStyleBackColor = True
        Me.Btn_SelectTHDColor9.Location = New System.Drawing.Point(103, 21)
        Me.Btn_SelectTHDColor9.Name = "Btn_SelectTHDColor9"
        Me.Btn_SelectTHDColor9.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor9.TabIndex = 31
    End Sub

End Class
End Namespace
