Namespace D9001D
Partial Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim ChartArea1 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel1 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel7 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel8 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel9 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel14 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel15 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel16 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel17 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel18 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel2 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel3 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel4 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel5 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Legend5 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title2 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim Legend6 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        '
        'Chk_Harmonics_I1
        '
        Me.Chk_Harmonics_I1.Name = "Chk_Harmonics_I1"
        Me.Chk_Harmonics_I1.Size = New System.Drawing.Size(35, 17)
        Me.Chk_Harmonics_I1.TabIndex = 0
        Me.Chk_Harmonics_I1.Text = "I1"
        Me.Chk_Harmonics_I1.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L3
        '
        Me.Chk_Harmonics_L3.AutoSize = True
        Me.Chk_Harmonics_L3.Location = New System.Drawing.Point(45, 69)
        Me.Chk_Harmonics_L3.Name = "Chk_Harmonics_L3"
        Me.Chk_Harmonics_L3.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L3.TabIndex = 2
        Me.Chk_Harmonics_L3.Text = "V3"
        Me.Chk_Harmonics_L3.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_U12
        '
        Me.Chk_Harmonics_U12.AutoSize = True
        Me.Chk_Harmonics_U12.Location = New System.Drawing.Point(45, 91)
        Me.Chk_Harmonics_U12.Name = "Chk_Harmonics_U12"
        Me.Chk_Harmonics_U12.Size = New System.Drawing.Size(46, 17)
        Me.Chk_Harmonics_U12.TabIndex = 0
        Me.Chk_Harmonics_U12.Text = "U12"
        Me.Chk_Harmonics_U12.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L2
        '
        Me.Chk_Harmonics_L2.AutoSize = True
        Me.Chk_Harmonics_L2.Location = New System.Drawing.Point(45, 46)
        Me.Chk_Harmonics_L2.Name = "Chk_Harmonics_L2"
        Me.Chk_Harmonics_L2.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L2.TabIndex = 1
        Me.Chk_Harmonics_L2.Text = "V2"
        Me.Chk_Harmonics_L2.UseVisualStyleBackColor = True
        '
        'Chk_Harmonics_L1
        '
        Me.Chk_Harmonics_L1.AutoSize = True
        Me.Chk_Harmonics_L1.Location = New System.Drawing.Point(45, 23)
        Me.Chk_Harmonics_L1.Name = "Chk_Harmonics_L1"
        Me.Chk_Harmonics_L1.Size = New System.Drawing.Size(39, 17)
        Me.Chk_Harmonics_L1.TabIndex = 0
        Me.Chk_Harmonics_L1.Text = "V1"
        Me.Chk_Harmonics_L1.UseVisualStyleBackColor = True
        '
        'Chart1
        '
        Me.Chart1.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Chart1.BorderlineColor = System.Drawing.Color.DimGray
        Me.Chart1.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Me.Chart1.BorderSkin.PageColor = System.Drawing.Color.Empty
        CustomLabel1.FromPosition = 378.0R
        CustomLabel1.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel1.Text = "05"
        CustomLabel7.FromPosition = 762.0R
        CustomLabel7.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel7.Text = "10"
        CustomLabel8.FromPosition = 1152.0R
        CustomLabel8.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel8.Text = "15"
        CustomLabel9.FromPosition = 1530.0R
        CustomLabel9.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel9.Text = "20"
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel1)
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel7)
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel8)
        ChartArea1.AxisX.CustomLabels.Add(CustomLabel9)
        ChartArea1.AxisX.LabelAutoFitStyle = CType(((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
            Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea1.AxisX.Title = "Milliseconds"
        ChartArea1.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        CustomLabel14.FromPosition = 8192.0R
        CustomLabel14.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel14.Text = "100"
        CustomLabel15.FromPosition = 6144.0R
        CustomLabel15.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel15.Text = "75"
        CustomLabel16.FromPosition = 4096.0R
        CustomLabel16.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel16.Text = "50"
        CustomLabel17.FromPosition = 2048.0R
        CustomLabel17.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel17.Text = "25"
        CustomLabel18.FromPosition = 5.0R
        CustomLabel18.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel18.Text = "0"
        CustomLabel2.FromPosition = -2048.0R
        CustomLabel2.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel2.Text = "-25"
        CustomLabel3.FromPosition = -4096.0R
        CustomLabel3.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel3.Text = "-50"
        CustomLabel4.FromPosition = -6144.0R
        CustomLabel4.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel4.Text = "-75"
        CustomLabel5.FromPosition = -8192.0R
        CustomLabel5.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel5.Text = "-100"
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel14)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel15)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel16)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel17)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel18)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel2)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel3)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel4)
        ChartArea1.AxisY.CustomLabels.Add(CustomLabel5)
        ChartArea1.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        ChartArea1.Name = "ChartArea1"
        Me.Chart1.ChartAreas.Add(ChartArea1)
        Legend5.Name = "Legend1"
        Me.Chart1.Legends.Add(Legend5)
        Me.Chart1.Location = New System.Drawing.Point(29, 24)
        Me.Chart1.Name = "Chart1"
        Me.Chart1.Size = New System.Drawing.Size(579, 371)
        Me.Chart1.TabIndex = 0
        Me.Chart1.Text = "Chart1"
        Title2.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title2.Name = "Ttl_Scope"
        Title2.Text = "Scope Meter"
        Me.Chart1.Titles.Add(Title2)
        '
        'Btn_ReadHarmonics
        '
        Me.Btn_ReadHarmonics.Location = New System.Drawing.Point(614, 404)
        Me.Btn_ReadHarmonics.Name = "Btn_ReadHarmonics"
        Me.Btn_ReadHarmonics.Size = New System.Drawing.Size(88, 54)
        Me.Btn_ReadHarmonics.TabIndex = 3
        Me.Btn_ReadHarmonics.Text = "Read Enable/Disable"
        Me.Btn_ReadHarmonics.UseVisualStyleBackColor = True
        Me.Btn_ReadHarmonics.Visible = False
        '
        'TabPg_Harmonics
        '
        Me.TabPg_Harmonics.Controls.Add(Me.GroupBox1)
        Me.TabPg_Harmonics.Controls.Add(Me.Chart_THD)
        Me.TabPg_Harmonics.Controls.Add(Me.Btn_ReadHarmonics2)
        Me.TabPg_Harmonics.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Harmonics.Name = "TabPg_Harmonics"
        Me.TabPg_Harmonics.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Harmonics.TabIndex = 6
        Me.TabPg_Harmonics.Text = "Harmonics"
        Me.TabPg_Harmonics.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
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
        Me.GroupBox1.Size = New System.Drawing.Size(115, 374)
        Me.GroupBox1.TabIndex = 4
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Channels"
        '
        'Btn_THD_Scl_Down
        '
        Me.Btn_THD_Scl_Down.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_THD_Scl_Down.Location = New System.Drawing.Point(6, 343)
        Me.Btn_THD_Scl_Down.Name = "Btn_THD_Scl_Down"
        Me.Btn_THD_Scl_Down.Size = New System.Drawing.Size(25, 25)
        Me.Btn_THD_Scl_Down.TabIndex = 15
        Me.Btn_THD_Scl_Down.Text = "q"
        Me.Btn_THD_Scl_Down.UseVisualStyleBackColor = True
        '
        'Btn_THD_Scl_Up
        '
        Me.Btn_THD_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Me.Btn_THD_Scl_Up.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_THD_Scl_Up.ForeColor = System.Drawing.Color.Black
        Me.Btn_THD_Scl_Up.Location = New System.Drawing.Point(6, 313)
        Me.Btn_THD_Scl_Up.Name = "Btn_THD_Scl_Up"
        Me.Btn_THD_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Me.Btn_THD_Scl_Up.TabIndex = 14
        Me.Btn_THD_Scl_Up.Text = "p"
        Me.Btn_THD_Scl_Up.UseVisualStyleBackColor = False
        '
        'Btn_SelectTHDColor8
        '
        Me.Btn_SelectTHDColor8.Location = New System.Drawing.Point(19, 202)
        Me.Btn_SelectTHDColor8.Name = "Btn_SelectTHDColor8"
        Me.Btn_SelectTHDColor8.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor8.TabIndex = 4
        Me.Btn_SelectTHDColor8.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor7
        '
        Me.Btn_SelectTHDColor7.Location = New System.Drawing.Point(19, 179)
        Me.Btn_SelectTHDColor7.Name = "Btn_SelectTHDColor7"
        Me.Btn_SelectTHDColor7.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor7.TabIndex = 4
        Me.Btn_SelectTHDColor7.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor5
        '
        Me.Btn_SelectTHDColor5.Location = New System.Drawing.Point(19, 134)
        Me.Btn_SelectTHDColor5.Name = "Btn_SelectTHDColor5"
        Me.Btn_SelectTHDColor5.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor5.TabIndex = 4
        Me.Btn_SelectTHDColor5.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor4
        '
        Me.Btn_SelectTHDColor4.Location = New System.Drawing.Point(19, 111)
        Me.Btn_SelectTHDColor4.Name = "Btn_SelectTHDColor4"
        Me.Btn_SelectTHDColor4.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor4.TabIndex = 4
        Me.Btn_SelectTHDColor4.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor6
        '
        Me.Btn_SelectTHDColor6.Location = New System.Drawing.Point(19, 157)
        Me.Btn_SelectTHDColor6.Name = "Btn_SelectTHDColor6"
        Me.Btn_SelectTHDColor6.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor6.TabIndex = 4
        Me.Btn_SelectTHDColor6.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor2
        '
        Me.Btn_SelectTHDColor2.Location = New System.Drawing.Point(19, 66)
        Me.Btn_SelectTHDColor2.Name = "Btn_SelectTHDColor2"
        Me.Btn_SelectTHDColor2.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor2.TabIndex = 4
        Me.Btn_SelectTHDColor2.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor3
        '
        Me.Btn_SelectTHDColor3.Location = New System.Drawing.Point(19, 89)
        Me.Btn_SelectTHDColor3.Name = "Btn_SelectTHDColor3"
        Me.Btn_SelectTHDColor3.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor3.TabIndex = 4
        Me.Btn_SelectTHDColor3.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor1
        '
        Me.Btn_SelectTHDColor1.Location = New System.Drawing.Point(19, 43)
        Me.Btn_SelectTHDColor1.Name = "Btn_SelectTHDColor1"
        Me.Btn_SelectTHDColor1.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor1.TabIndex = 4
        Me.Btn_SelectTHDColor1.UseVisualStyleBackColor = True
        '
        'Chk_THD_I3
        '
        Me.Chk_THD_I3.AutoSize = True
        Me.Chk_THD_I3.Location = New System.Drawing.Point(45, 205)
        Me.Chk_THD_I3.Name = "Chk_THD_I3"
        Me.Chk_THD_I3.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I3.TabIndex = 2
        Me.Chk_THD_I3.Text = "I3"
        Me.Chk_THD_I3.UseVisualStyleBackColor = True
        '
        'Btn_SelectTHDColor
        '
        Me.Btn_SelectTHDColor.Location = New System.Drawing.Point(19, 21)
        Me.Btn_SelectTHDColor.Name = "Btn_SelectTHDColor"
        Me.Btn_SelectTHDColor.Size = New System.Drawing.Size(20, 20)
        Me.Btn_SelectTHDColor.TabIndex = 4
        Me.Btn_SelectTHDColor.UseVisualStyleBackColor = True
        '
        'Chk_THD_U31
        '
        Me.Chk_THD_U31.AutoSize = True
        Me.Chk_THD_U31.Location = New System.Drawing.Point(45, 137)
        Me.Chk_THD_U31.Name = "Chk_THD_U31"
        Me.Chk_THD_U31.Size = New System.Drawing.Size(46, 17)
        Me.Chk_THD_U31.TabIndex = 2
        Me.Chk_THD_U31.Text = "U31"
        Me.Chk_THD_U31.UseVisualStyleBackColor = True
        '
        'Chk_THD_I2
        '
        Me.Chk_THD_I2.AutoSize = True
        Me.Chk_THD_I2.Location = New System.Drawing.Point(45, 182)
        Me.Chk_THD_I2.Name = "Chk_THD_I2"
        Me.Chk_THD_I2.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I2.TabIndex = 1
        Me.Chk_THD_I2.Text = "I2"
        Me.Chk_THD_I2.UseVisualStyleBackColor = True
        '
        'Chk_THD_U23
        '
        Me.Chk_THD_U23.AutoSize = True
        Me.Chk_THD_U23.Location = New System.Drawing.Point(45, 114)
        Me.Chk_THD_U23.Name = "Chk_THD_U23"
        Me.Chk_THD_U23.Size = New System.Drawing.Size(46, 17)
        Me.Chk_THD_U23.TabIndex = 1
        Me.Chk_THD_U23.Text = "U23"
        Me.Chk_THD_U23.UseVisualStyleBackColor = True
        '
        'Chk_THD_I1
        '
        Me.Chk_THD_I1.AutoSize = True
        Me.Chk_THD_I1.Location = New System.Drawing.Point(45, 159)
        Me.Chk_THD_I1.Name = "Chk_THD_I1"
        Me.Chk_THD_I1.Size = New System.Drawing.Size(35, 17)
        Me.Chk_THD_I1.TabIndex = 0
        Me.Chk_THD_I1.Text = "I1"
        Me.Chk_THD_I1.UseVisualStyleBackColor = True
        '
        'Chk_THD_V3
        '
        Me.Chk_THD_V3.AutoSize = True
        Me.Chk_THD_V3.Location = New System.Drawing.Point(45, 69)
        Me.Chk_THD_V3.Name = "Chk_THD_V3"
        Me.Chk_THD_V3.Size = New System.Drawing.Size(39, 17)
        Me.Chk_THD_V3.TabIndex = 2
        Me.Chk_THD_V3.Text = "V3"
        Me.Chk_THD_V3.UseVisualStyleBackColor = True
        '
        'Chk_THD_U12
        '
        Me.Chk_THD_U12.AutoSize = True
        Me.Chk_THD_U12.Location = New System.Drawing.Point(45, 91)
        Me.Chk_THD_U12.Name = "Chk_THD_U12"
        Me.Chk_THD_U12.Size = New System.Drawing.Size(46, 17)
        Me.Chk_THD_U12.TabIndex = 0
        Me.Chk_THD_U12.Text = "U12"
        Me.Chk_THD_U12.UseVisualStyleBackColor = True
        '
        'Chk_THD_V2
        '
        Me.Chk_THD_V2.AutoSize = True
        Me.Chk_THD_V2.Location = New System.Drawing.Point(45, 46)
        Me.Chk_THD_V2.Name = "Chk_THD_V2"
        Me.Chk_THD_V2.Size = New System.Drawing.Size(39, 17)
        Me.Chk_THD_V2.TabIndex = 1
        Me.Chk_THD_V2.Text = "V2"
        Me.Chk_THD_V2.UseVisualStyleBackColor = True
        '
        'Chk_THD_V1
        '
        Me.Chk_THD_V1.AutoSize = True
        Me.Chk_THD_V1.Location = New System.Drawing.Point(45, 23)
        Me.Chk_THD_V1.Name = "Chk_THD_V1"
        Me.Chk_THD_V1.Size = New System.Drawing.Size(39, 17)
        Me.Chk_THD_V1.TabIndex = 0
        Me.Chk_THD_V1.Text = "V1"
        Me.Chk_THD_V1.UseVisualStyleBackColor = True
        '
        'Chart_THD
        '
        Me.Chart_THD.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Chart_THD.BorderlineColor = System.Drawing.Color.DimGray
        Me.Chart_THD.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Me.Chart_THD.BorderSkin.PageColor = System.Drawing.Color.Empty
        ChartArea3.Name = "ChartArea1"
        Me.Chart_THD.ChartAreas.Add(ChartArea3)
        Legend6.Name = "Legend1"
        Me.Chart_THD.Legends.Add(Legend6)
        Me.Chart_THD.Location = New System.Drawing.Point(29, 24)
        Me.Chart_THD.Name = "Chart_THD"
        Me.Chart_THD.Size = New System.Drawing.Size(579, 371)
        Me.Chart_THD.TabIndex = 3
        Me.Chart_THD.Text = "Chart2"
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Title3.Name = "Ttl_THD"
        Title3.Text = "Harmonics"
        Me.Chart_THD.Titles.Add(Title3)
        '
        'Btn_ReadHarmonics2
        '
        Me.Btn_ReadHarmonics2.Location = New System.Drawing.Point(614, 404)
        Me.Btn_ReadHarmonics2.Name = "Btn_ReadHarmonics2"
        Me.Btn_ReadHarmonics2.Size = New System.Drawing.Size(88, 54)
        Me.Btn_ReadHarmonics2.TabIndex = 3
        Me.Btn_ReadHarmonics2.Text = "Read Enable/Disable"
        Me.Btn_ReadHarmonics2.UseVisualStyleBackColor = True
        Me.Btn_ReadHarmonics2.Visible = False
        '
        'TabPg_Alarms
        '
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Cap_Wrn)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Val_Wrn)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Cap_Alarm)
        Me.TabPg_Alarms.Controls.Add(Me.Lbl_Alarm_Val_Alarm)
        Me.TabPg_Alarms.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Alarms.Name = "TabPg_Alarms"
        Me.TabPg_Alarms.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Alarms.TabIndex = 3
        Me.TabPg_Alarms.Text = "Alarms"
        Me.TabPg_Alarms.UseVisualStyleBackColor = True
        '
        'Lbl_Alarm_Cap_Wrn
        '
        Me.Lbl_Alarm_Cap_Wrn.BackColor = System.Drawing.Color.Yellow
        Me.Lbl_Alarm_Cap_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Wrn.Location = New System.Drawing.Point(25, 305)
        Me.Lbl_Alarm_Cap_Wrn.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_Wrn.Name = "Lbl_Alarm_Cap_Wrn"
        Me.Lbl_Alarm_Cap_Wrn.Size = New System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_Wrn.TabIndex = 17
        Me.Lbl_Alarm_Cap_Wrn.Text = "Warning"
        Me.Lbl_Alarm_Cap_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Wrn
        '
        Me.Lbl_Alarm_Val_Wrn.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Wrn.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Wrn.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Wrn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Wrn.Location = New System.Drawing.Point(25, 335)
        Me.Lbl_Alarm_Val_Wrn.Name = "Lbl_Alarm_Val_Wrn"
        Me.Lbl_Alarm_Val_Wrn.Size = New System.Drawing.Size(360, 243)
        Me.Lbl_Alarm_Val_Wrn.TabIndex = 16
        Me.Lbl_Alarm_Val_Wrn.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Cap_Alarm
        '
        Me.Lbl_Alarm_Cap_Alarm.BackColor = System.Drawing.Color.Red
        Me.Lbl_Alarm_Cap_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Cap_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Cap_Alarm.Location = New System.Drawing.Point(26, 29)
        Me.Lbl_Alarm_Cap_Alarm.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Alarm_Cap_Alarm.Name = "Lbl_Alarm_Cap_Alarm"
        Me.Lbl_Alarm_Cap_Alarm.Size = New System.Drawing.Size(360, 25)
        Me.Lbl_Alarm_Cap_Alarm.TabIndex = 13
        Me.Lbl_Alarm_Cap_Alarm.Text = "Alarm"
        Me.Lbl_Alarm_Cap_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Alarm_Val_Alarm
        '
        Me.Lbl_Alarm_Val_Alarm.BackColor = System.Drawing.Color.Gainsboro
        Me.Lbl_Alarm_Val_Alarm.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Alarm_Val_Alarm.Cursor = System.Windows.Forms.Cursors.Default
        Me.Lbl_Alarm_Val_Alarm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Alarm_Val_Alarm.Location = New System.Drawing.Point(25, 59)
        Me.Lbl_Alarm_Val_Alarm.Name = "Lbl_Alarm_Val_Alarm"
        Me.Lbl_Alarm_Val_Alarm.Size = New System.Drawing.Size(360, 243)
        Me.Lbl_Alarm_Val_Alarm.TabIndex = 12
        Me.Lbl_Alarm_Val_Alarm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Counters
        '
        Me.TabPg_Counters.Controls.Add(Me.TabCnt_Counters)
        Me.TabPg_Counters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Counters.Name = "TabPg_Counters"
        Me.TabPg_Counters.Size = New System.Drawing.Size(1228, 651)
        Me.TabPg_Counters.TabIndex = 4
        Me.TabPg_Counters.Text = "Counters"
        Me.TabPg_Counters.UseVisualStyleBackColor = True
        '
        'TabCnt_Counters
        '
        Me.TabCnt_Counters.Controls.Add(Me.TabPg_Cnt)
        Me.TabCnt_Counters.Controls.Add(Me.TabPg_Mins)
        Me.TabCnt_Counters.Controls.Add(Me.TabPg_Demand)
        Me.TabCnt_Counters.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TabCnt_Counters.Location = New System.Drawing.Point(0, 0)
        Me.TabCnt_Counters.Name = "TabCnt_Counters"
        Me.TabCnt_Counters.SelectedIndex = 0
        Me.TabCnt_Counters.Size = New System.Drawing.Size(1228, 651)
        Me.TabCnt_Counters.TabIndex = 0
        '
        'TabPg_Cnt
        '
        Me.TabPg_Cnt.AutoScroll = True
        Me.TabPg_Cnt.Controls.Add(Me.Label3)
        Me.TabPg_Cnt.Controls.Add(Me.Label2)
        Me.TabPg_Cnt.Controls.Add(Me.Label1)
        Me.TabPg_Cnt.Controls.Add(Me.TableLayoutPanel5)
        Me.TabPg_Cnt.Controls.Add(Me.TableLayoutPanel1)
        Me.TabPg_Cnt.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPg_Cnt.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Cnt.Name = "TabPg_Cnt"
        Me.TabPg_Cnt.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Cnt.Size = New System.Drawing.Size(1220, 625)
        Me.TabPg_Cnt.TabIndex = 0
        Me.TabPg_Cnt.Text = "Counters"
        Me.TabPg_Cnt.UseVisualStyleBackColor = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label3.Location = New System.Drawing.Point(632, 22)
        Me.Label3.Margin = New System.Windows.Forms.Padding(3)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(255, 25)
        Me.Label3.TabIndex = 22
        Me.Label3.Text = "Daily Counters"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label2.Location = New System.Drawing.Point(326, 22)
        Me.Label2.Margin = New System.Windows.Forms.Padding(3)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(300, 25)
        Me.Label2.TabIndex = 21
        Me.Label2.Text = "Counters 2"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label1.Location = New System.Drawing.Point(20, 22)
        Me.Label1.Margin = New System.Windows.Forms.Padding(3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(300, 25)
        Me.Label1.TabIndex = 20
        Me.Label1.Text = "Counters 1"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel5
        '
        Me.TableLayoutPanel5.ColumnCount = 1
        Me.TableLayoutPanel5.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_Daily_kVArInd, 0, 1)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_Daily_kWh, 0, 0)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_Daily_kVArCap, 0, 2)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_InputCounter2, 0, 3)
        Me.TableLayoutPanel5.Controls.Add(Me.UsrCnt_InputCounter1, 0, 4)
        Me.TableLayoutPanel5.Location = New System.Drawing.Point(632, 50)
        Me.TableLayoutPanel5.Name = "TableLayoutPanel5"
        Me.TableLayoutPanel5.RowCount = 6
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel5.Size = New System.Drawing.Size(255, 325)
        Me.TableLayoutPanel5.TabIndex = 19
        '
        'UsrCnt_Daily_kVArInd
        '
        Me.UsrCnt_Daily_kVArInd.AutoSize = True
        Me.UsrCnt_Daily_kVArInd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Daily_kVArInd.CounterName = "Daily kVArh Inductive"
        Me.UsrCnt_Daily_kVArInd.CounterValue = Nothing
        Me.UsrCnt_Daily_kVArInd.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_Daily_kVArInd.Name = "UsrCnt_Daily_kVArInd"
        Me.UsrCnt_Daily_kVArInd.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Daily_kVArInd.TabIndex = 18
        Me.UsrCnt_Daily_kVArInd.UnitName = "kVArh"
        '
        'UsrCnt_Daily_kWh
        '
        Me.UsrCnt_Daily_kWh.AutoSize = True
        Me.UsrCnt_Daily_kWh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Daily_kWh.CounterName = "Daily kWh"
        Me.UsrCnt_Daily_kWh.CounterValue = Nothing
        Me.UsrCnt_Daily_kWh.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_Daily_kWh.Name = "UsrCnt_Daily_kWh"
        Me.UsrCnt_Daily_kWh.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Daily_kWh.TabIndex = 0
        Me.UsrCnt_Daily_kWh.UnitName = Nothing
        '
        'UsrCnt_Daily_kVArCap
        '
        Me.UsrCnt_Daily_kVArCap.AutoSize = True
        Me.UsrCnt_Daily_kVArCap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_Daily_kVArCap.CounterName = "Daily kVArh Capacitive"
        Me.UsrCnt_Daily_kVArCap.CounterValue = Nothing
        Me.UsrCnt_Daily_kVArCap.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_Daily_kVArCap.Name = "UsrCnt_Daily_kVArCap"
        Me.UsrCnt_Daily_kVArCap.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_Daily_kVArCap.TabIndex = 19
        Me.UsrCnt_Daily_kVArCap.UnitName = "kVArh"
        '
        'UsrCnt_InputCounter2
        '
        Me.UsrCnt_InputCounter2.AutoSize = True
        Me.UsrCnt_InputCounter2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_InputCounter2.CounterName = "Input Counter 1"
        Me.UsrCnt_InputCounter2.CounterValue = Nothing
        Me.UsrCnt_InputCounter2.Location = New System.Drawing.Point(3, 198)
        Me.UsrCnt_InputCounter2.Name = "UsrCnt_InputCounter2"
        Me.UsrCnt_InputCounter2.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_InputCounter2.TabIndex = 20
        Me.UsrCnt_InputCounter2.UnitName = " "
        '
        'UsrCnt_InputCounter1
        '
        Me.UsrCnt_InputCounter1.AutoSize = True
        Me.UsrCnt_InputCounter1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_InputCounter1.CounterName = "Input Counter 2"
        Me.UsrCnt_InputCounter1.CounterValue = Nothing
        Me.UsrCnt_InputCounter1.Location = New System.Drawing.Point(3, 263)
        Me.UsrCnt_InputCounter1.Name = "UsrCnt_InputCounter1"
        Me.UsrCnt_InputCounter1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_InputCounter1.TabIndex = 20
        Me.UsrCnt_InputCounter1.UnitName = " "
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.UsrCnt_kWhExp_2, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.UsrCnt_kWhImp_2, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.UsrCnt_kVArhInd_2, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_Counters_kVArCap2_Set, 1, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.UsrCnt_kVArhCap_2, 0, 3)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_Counters_kVArInd2_Set, 1, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_Counters_kWImp2_Set, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Btn_Counters_kWExp2_Set, 1, 1)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(326, 50)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 5
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(300, 325)
        Me.TableLayoutPanel1.TabIndex = 18
        '
        'UsrCnt_kWhExp_2
        '
        Me.UsrCnt_kWhExp_2.AutoSize = True
        Me.UsrCnt_kWhExp_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhExp_2.CounterName = "kWh Exported 2"
        Me.UsrCnt_kWhExp_2.CounterValue = Nothing
        Me.UsrCnt_kWhExp_2.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_kWhExp_2.Name = "UsrCnt_kWhExp_2"
        Me.UsrCnt_kWhExp_2.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhExp_2.TabIndex = 18
        Me.UsrCnt_kWhExp_2.UnitName = "kWh"
        '
        'UsrCnt_kWhImp_2
        '
        Me.UsrCnt_kWhImp_2.AutoSize = True
        Me.UsrCnt_kWhImp_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhImp_2.CounterName = "kWh Imported 2"
        Me.UsrCnt_kWhImp_2.CounterValue = Nothing
        Me.UsrCnt_kWhImp_2.Location = New System.Drawing.Point(3, 3)
        Me.UsrCnt_kWhImp_2.Name = "UsrCnt_kWhImp_2"
        Me.UsrCnt_kWhImp_2.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhImp_2.TabIndex = 0
        Me.UsrCnt_kWhImp_2.UnitName = "kWh"
        '
        'UsrCnt_kVArhInd_2
        '
        Me.UsrCnt_kVArhInd_2.AutoSize = True
        Me.UsrCnt_kVArhInd_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhInd_2.CounterName = "kVArh Inductive 2"
        Me.UsrCnt_kVArhInd_2.CounterValue = Nothing
        Me.UsrCnt_kVArhInd_2.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_kVArhInd_2.Name = "UsrCnt_kVArhInd_2"
        Me.UsrCnt_kVArhInd_2.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhInd_2.TabIndex = 19
        Me.UsrCnt_kVArhInd_2.UnitName = "kVArh"
        '
        'Btn_Counters_kVArCap2_Set
        '
        Me.Btn_Counters_kVArCap2_Set.Location = New System.Drawing.Point(258, 198)
        Me.Btn_Counters_kVArCap2_Set.Name = "Btn_Counters_kVArCap2_Set"
        Me.Btn_Counters_kVArCap2_Set.Size = New System.Drawing.Size(39, 23)
        Me.Btn_Counters_kVArCap2_Set.TabIndex = 8
        Me.Btn_Counters_kVArCap2_Set.Text = "SET"
        Me.Btn_Counters_kVArCap2_Set.UseVisualStyleBackColor = True
        '
        'UsrCnt_kVArhCap_2
        '
        Me.UsrCnt_kVArhCap_2.AutoSize = True
        Me.UsrCnt_kVArhCap_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhCap_2.CounterName = "kVArh Capative 2"
        Me.UsrCnt_kVArhCap_2.CounterValue = Nothing
        Me.UsrCnt_kVArhCap_2.Location = New System.Drawing.Point(3, 198)
        Me.UsrCnt_kVArhCap_2.Name = "UsrCnt_kVArhCap_2"
        Me.UsrCnt_kVArhCap_2.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhCap_2.TabIndex = 20
        Me.UsrCnt_kVArhCap_2.UnitName = "kVArh"
        '
        'Btn_Counters_kVArInd2_Set
        '
        Me.Btn_Counters_kVArInd2_Set.Location = New System.Drawing.Point(258, 133)
        Me.Btn_Counters_kVArInd2_Set.Name = "Btn_Counters_kVArInd2_Set"
        Me.Btn_Counters_kVArInd2_Set.Size = New System.Drawing.Size(39, 23)
        Me.Btn_Counters_kVArInd2_Set.TabIndex = 8
        Me.Btn_Counters_kVArInd2_Set.Text = "SET"
        Me.Btn_Counters_kVArInd2_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWImp2_Set
        '
        Me.Btn_Counters_kWImp2_Set.Location = New System.Drawing.Point(258, 3)
        Me.Btn_Counters_kWImp2_Set.Name = "Btn_Counters_kWImp2_Set"
        Me.Btn_Counters_kWImp2_Set.Size = New System.Drawing.Size(39, 23)
        Me.Btn_Counters_kWImp2_Set.TabIndex = 8
        Me.Btn_Counters_kWImp2_Set.Text = "SET"
        Me.Btn_Counters_kWImp2_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWExp2_Set
        '
        Me.Btn_Counters_kWExp2_Set.Location = New System.Drawing.Point(258, 68)
        Me.Btn_Counters_kWExp2_Set.Name = "Btn_Counters_kWExp2_Set"
        Me.Btn_Counters_kWExp2_Set.Size = New System.Drawing.Size(39, 23)
        Me.Btn_Counters_kWExp2_Set.TabIndex = 8
        Me.Btn_Counters_kWExp2_Set.Text = "SET"
        Me.Btn_Counters_kWExp2_Set.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 45.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.UsrCnt_kWhExp_1, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.UsrCnt_kWhImp_1, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.UsrCnt_kVArhInd_1, 0, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Counters_kWImp1_Set, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Counters_kVArCap1_Set, 1, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.UsrCnt_kVArhCap_1, 0, 3)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Counters_kVArInd1_Set, 1, 2)
        Me.TableLayoutPanel4.Controls.Add(Me.Btn_Counters_kWExp1_Set, 1, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(20, 50)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 5
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 65.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(300, 325)
        Me.TableLayoutPanel4.TabIndex = 17
        '
        'UsrCnt_kWhExp_1
        '
        Me.UsrCnt_kWhExp_1.AutoSize = True
        Me.UsrCnt_kWhExp_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhExp_1.CounterName = "kWh Exported 1"
        Me.UsrCnt_kWhExp_1.CounterValue = Nothing
        Me.UsrCnt_kWhExp_1.Location = New System.Drawing.Point(3, 68)
        Me.UsrCnt_kWhExp_1.Name = "UsrCnt_kWhExp_1"
        Me.UsrCnt_kWhExp_1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kWhExp_1.TabIndex = 18
        Me.UsrCnt_kWhExp_1.UnitName = Nothing
        '
        'UsrCnt_kWhImp_1
        '
        Me.UsrCnt_kWhImp_1.AutoSize = True
        Me.UsrCnt_kWhImp_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kWhImp_1.CounterName = "kWh Imported 1"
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
        Me.UsrCnt_kVArhInd_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhInd_1.CounterName = "kVArh Inductive 1"
        Me.UsrCnt_kVArhInd_1.CounterValue = Nothing
        Me.UsrCnt_kVArhInd_1.Location = New System.Drawing.Point(3, 133)
        Me.UsrCnt_kVArhInd_1.Name = "UsrCnt_kVArhInd_1"
        Me.UsrCnt_kVArhInd_1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhInd_1.TabIndex = 19
        Me.UsrCnt_kVArhInd_1.UnitName = "kVArh"
        '
        'Btn_Counters_kWImp1_Set
        '
        Me.Btn_Counters_kWImp1_Set.Location = New System.Drawing.Point(258, 3)
        Me.Btn_Counters_kWImp1_Set.Name = "Btn_Counters_kWImp1_Set"
        Me.Btn_Counters_kWImp1_Set.Size = New System.Drawing.Size(39, 23)
        Me.Btn_Counters_kWImp1_Set.TabIndex = 8
        Me.Btn_Counters_kWImp1_Set.Text = "SET"
        Me.Btn_Counters_kWImp1_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kVArCap1_Set
        '
        Me.Btn_Counters_kVArCap1_Set.Location = New System.Drawing.Point(258, 198)
        Me.Btn_Counters_kVArCap1_Set.Name = "Btn_Counters_kVArCap1_Set"
        Me.Btn_Counters_kVArCap1_Set.Size = New System.Drawing.Size(39, 23)
        Me.Btn_Counters_kVArCap1_Set.TabIndex = 8
        Me.Btn_Counters_kVArCap1_Set.Text = "SET"
        Me.Btn_Counters_kVArCap1_Set.UseVisualStyleBackColor = True
        '
        'UsrCnt_kVArhCap_1
        '
        Me.UsrCnt_kVArhCap_1.AutoSize = True
        Me.UsrCnt_kVArhCap_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.UsrCnt_kVArhCap_1.CounterName = "kVArh Capative 1"
        Me.UsrCnt_kVArhCap_1.CounterValue = Nothing
        Me.UsrCnt_kVArhCap_1.Location = New System.Drawing.Point(3, 198)
        Me.UsrCnt_kVArhCap_1.Name = "UsrCnt_kVArhCap_1"
        Me.UsrCnt_kVArhCap_1.Size = New System.Drawing.Size(249, 59)
        Me.UsrCnt_kVArhCap_1.TabIndex = 20
        Me.UsrCnt_kVArhCap_1.UnitName = "kVArh"
        '
        'Btn_Counters_kVArInd1_Set
        '
        Me.Btn_Counters_kVArInd1_Set.Location = New System.Drawing.Point(258, 133)
        Me.Btn_Counters_kVArInd1_Set.Name = "Btn_Counters_kVArInd1_Set"
        Me.Btn_Counters_kVArInd1_Set.Size = New System.Drawing.Size(39, 23)
        Me.Btn_Counters_kVArInd1_Set.TabIndex = 8
        Me.Btn_Counters_kVArInd1_Set.Text = "SET"
        Me.Btn_Counters_kVArInd1_Set.UseVisualStyleBackColor = True
        '
        'Btn_Counters_kWExp1_Set
        '
        Me.Btn_Counters_kWExp1_Set.Location = New System.Drawing.Point(258, 68)
        Me.Btn_Counters_kWExp1_Set.Name = "Btn_Counters_kWExp1_Set"
        Me.Btn_Counters_kWExp1_Set.Size = New System.Drawing.Size(39, 23)
        Me.Btn_Counters_kWExp1_Set.TabIndex = 8
        Me.Btn_Counters_kWExp1_Set.Text = "SET"
        Me.Btn_Counters_kWExp1_Set.UseVisualStyleBackColor = True
        '
        'TabPg_Mins
        '
        Me.TabPg_Mins.AutoScroll = True
        Me.TabPg_Mins.Controls.Add(Me.Btn_ResetMinMax)
        Me.TabPg_Mins.Controls.Add(Me.Btn_Reset_MaxCounters)
        Me.TabPg_Mins.Controls.Add(Me.Label4)
        Me.TabPg_Mins.Controls.Add(Me.TableLayoutPanel6)
        Me.TabPg_Mins.Controls.Add(Me.Btn_Reset_MinCounters)
        Me.TabPg_Mins.Controls.Add(Me.Label11)
        Me.TabPg_Mins.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Mins.Name = "TabPg_Mins"
        Me.TabPg_Mins.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Mins.Size = New System.Drawing.Size(1220, 625)
        Me.TabPg_Mins.TabIndex = 1
        Me.TabPg_Mins.Text = "Minimums"
        Me.TabPg_Mins.UseVisualStyleBackColor = True
        '
        'Btn_ResetMinMax
        '
        Me.Btn_ResetMinMax.Location = New System.Drawing.Point(17, 1037)
        Me.Btn_ResetMinMax.Name = "Btn_ResetMinMax"
        Me.Btn_ResetMinMax.Size = New System.Drawing.Size(517, 23)
        Me.Btn_ResetMinMax.TabIndex = 23
        Me.Btn_ResetMinMax.Text = "Reset Min - Max Counters"
        Me.Btn_ResetMinMax.UseVisualStyleBackColor = True
        '
        'Btn_Reset_MaxCounters
        '
        Me.Btn_Reset_MaxCounters.Location = New System.Drawing.Point(277, 1064)
        Me.Btn_Reset_MaxCounters.Name = "Btn_Reset_MaxCounters"
        Me.Btn_Reset_MaxCounters.Size = New System.Drawing.Size(257, 23)
        Me.Btn_Reset_MaxCounters.TabIndex = 22
        Me.Btn_Reset_MaxCounters.Text = "Reset Maximum Counters"
    End Sub

End Class
End Namespace
