Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart8()
        Dim ChartArea3 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel8 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel9 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel10 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel11 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel12 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel13 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel14 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel15 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel16 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel17 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel18 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel19 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel20 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Legend3 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Dim Series3 As System.Windows.Forms.DataVisualization.Charting.Series = New System.Windows.Forms.DataVisualization.Charting.Series()
        Dim DataPoint1 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint2 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint3 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint4 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint5 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint6 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint7 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint8 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint9 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint10 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint11 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint12 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint13 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint14 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint15 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint16 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint17 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint18 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint19 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint20 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint21 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint22 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint23 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint24 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint25 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint26 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint27 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint28 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint29 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint30 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint31 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint32 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint33 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint34 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint35 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint36 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint37 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint38 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint39 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint40 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint41 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint42 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint43 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint44 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint45 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint46 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint47 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint48 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint49 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint50 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint51 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint52 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint53 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint54 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint55 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint56 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint57 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint58 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint59 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint60 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint61 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint62 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint63 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint64 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint65 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint66 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint67 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint68 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint69 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint70 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint71 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint72 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint73 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint74 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint75 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint76 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint77 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint78 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint79 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint80 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint81 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint82 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint83 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint84 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint85 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint86 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint87 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint88 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint89 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint90 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint91 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint92 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint93 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint94 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint95 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint96 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint97 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint98 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint99 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim DataPoint100 As System.Windows.Forms.DataVisualization.Charting.DataPoint = New System.Windows.Forms.DataVisualization.Charting.DataPoint(0.0R, "0,0")
        Dim Title3 As System.Windows.Forms.DataVisualization.Charting.Title = New System.Windows.Forms.DataVisualization.Charting.Title()
        Dim ChartArea4 As System.Windows.Forms.DataVisualization.Charting.ChartArea = New System.Windows.Forms.DataVisualization.Charting.ChartArea()
        Dim CustomLabel1 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel2 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel3 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel4 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel5 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel6 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel7 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel21 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel22 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel23 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel24 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel25 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel26 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel27 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel28 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim CustomLabel29 As System.Windows.Forms.DataVisualization.Charting.CustomLabel = New System.Windows.Forms.DataVisualization.Charting.CustomLabel()
        Dim Legend4 As System.Windows.Forms.DataVisualization.Charting.Legend = New System.Windows.Forms.DataVisualization.Charting.Legend()
        Me.Lbl_AnIN_No_IN2.Location = New System.Drawing.Point(4, 63)
        Me.Lbl_AnIN_No_IN2.Name = "Lbl_AnIN_No_IN2"
        Me.Lbl_AnIN_No_IN2.Size = New System.Drawing.Size(69, 30)
        Me.Lbl_AnIN_No_IN2.TabIndex = 14
        Me.Lbl_AnIN_No_IN2.Text = "02"
        Me.Lbl_AnIN_No_IN2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_AnIN_No_IN1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_No_IN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_No_IN1.Location = New System.Drawing.Point(4, 32)
        Me.Lbl_AnIN_No_IN1.Name = "Lbl_AnIN_No_IN1"
        Me.Lbl_AnIN_No_IN1.Size = New System.Drawing.Size(69, 30)
        Me.Lbl_AnIN_No_IN1.TabIndex = 14
        Me.Lbl_AnIN_No_IN1.Text = "01"
        Me.Lbl_AnIN_No_IN1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_AnIN_Cap_Val.BackColor = System.Drawing.Color.SeaGreen
        Me.Lbl_AnIN_Cap_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Cap_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Cap_Val.Location = New System.Drawing.Point(471, 4)
        Me.Lbl_AnIN_Cap_Val.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_AnIN_Cap_Val.Name = "Lbl_AnIN_Cap_Val"
        Me.Lbl_AnIN_Cap_Val.Size = New System.Drawing.Size(144, 24)
        Me.Lbl_AnIN_Cap_Val.TabIndex = 12
        Me.Lbl_AnIN_Cap_Val.Text = "Value"
        Me.Lbl_AnIN_Cap_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_AnIN_Cap_Fnc.BackColor = System.Drawing.Color.SeaGreen
        Me.Lbl_AnIN_Cap_Fnc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Cap_Fnc.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Cap_Fnc.Location = New System.Drawing.Point(80, 4)
        Me.Lbl_AnIN_Cap_Fnc.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_AnIN_Cap_Fnc.Name = "Lbl_AnIN_Cap_Fnc"
        Me.Lbl_AnIN_Cap_Fnc.Size = New System.Drawing.Size(384, 24)
        Me.Lbl_AnIN_Cap_Fnc.TabIndex = 11
        Me.Lbl_AnIN_Cap_Fnc.Text = "Function"
        Me.Lbl_AnIN_Cap_Fnc.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_AnIN_Cap_No.BackColor = System.Drawing.Color.SeaGreen
        Me.Lbl_AnIN_Cap_No.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Cap_No.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Cap_No.Location = New System.Drawing.Point(4, 4)
        Me.Lbl_AnIN_Cap_No.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_AnIN_Cap_No.Name = "Lbl_AnIN_Cap_No"
        Me.Lbl_AnIN_Cap_No.Size = New System.Drawing.Size(69, 24)
        Me.Lbl_AnIN_Cap_No.TabIndex = 10
        Me.Lbl_AnIN_Cap_No.Text = "Input"
        Me.Lbl_AnIN_Cap_No.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Lbl_AnIN_Fnc_IN2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Fnc_IN2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Fnc_IN2.Location = New System.Drawing.Point(80, 63)
        Me.Lbl_AnIN_Fnc_IN2.Name = "Lbl_AnIN_Fnc_IN2"
        Me.Lbl_AnIN_Fnc_IN2.Size = New System.Drawing.Size(384, 30)
        Me.Lbl_AnIN_Fnc_IN2.TabIndex = 25
        Me.Lbl_AnIN_Fnc_IN2.Text = "Input Function"
        Me.Lbl_AnIN_Fnc_IN2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_AnIN_Fnc_IN3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Fnc_IN3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Fnc_IN3.Location = New System.Drawing.Point(80, 94)
        Me.Lbl_AnIN_Fnc_IN3.Name = "Lbl_AnIN_Fnc_IN3"
        Me.Lbl_AnIN_Fnc_IN3.Size = New System.Drawing.Size(384, 35)
        Me.Lbl_AnIN_Fnc_IN3.TabIndex = 26
        Me.Lbl_AnIN_Fnc_IN3.Text = "Input Function"
        Me.Lbl_AnIN_Fnc_IN3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_AnIN_Fnc_IN1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_AnIN_Fnc_IN1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AnIN_Fnc_IN1.Location = New System.Drawing.Point(80, 32)
        Me.Lbl_AnIN_Fnc_IN1.Name = "Lbl_AnIN_Fnc_IN1"
        Me.Lbl_AnIN_Fnc_IN1.Size = New System.Drawing.Size(384, 30)
        Me.Lbl_AnIN_Fnc_IN1.TabIndex = 36
        Me.Lbl_AnIN_Fnc_IN1.Text = "Input Function"
        Me.Lbl_AnIN_Fnc_IN1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TbPg_HarmScd.AutoScroll = True
        Me.TbPg_HarmScd.Controls.Add(Me.Lbl_ScdHarmChnSlct)
        Me.TbPg_HarmScd.Controls.Add(Me.CmbBx_HarmChnIx)
        Me.TbPg_HarmScd.Controls.Add(Me.Btn_Scope_Graph_Scl_Dwn)
        Me.TbPg_HarmScd.Controls.Add(Me.Btn_Scope_Graph_Scl_Up)
        Me.TbPg_HarmScd.Controls.Add(Me.ScopeChart)
        Me.TbPg_HarmScd.Controls.Add(Me.Btn_THD_Graph_Scl_Dwn)
        Me.TbPg_HarmScd.Controls.Add(Me.Btn_THD_Graph_Scl_Up)
        Me.TbPg_HarmScd.Controls.Add(Me.THDChart)
        Me.TbPg_HarmScd.Controls.Add(Me.Lbl_Harm_Cap_Chn)
        Me.TbPg_HarmScd.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_HarmScd.Name = "TbPg_HarmScd"
        Me.TbPg_HarmScd.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_HarmScd.Size = New System.Drawing.Size(908, 635)
        Me.TbPg_HarmScd.TabIndex = 6
        Me.TbPg_HarmScd.Tag = "6"
        Me.TbPg_HarmScd.Text = "Harmonics"
        Me.TbPg_HarmScd.UseVisualStyleBackColor = True
        Me.Lbl_ScdHarmChnSlct.AutoSize = True
        Me.Lbl_ScdHarmChnSlct.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_ScdHarmChnSlct.Location = New System.Drawing.Point(186, 353)
        Me.Lbl_ScdHarmChnSlct.Name = "Lbl_ScdHarmChnSlct"
        Me.Lbl_ScdHarmChnSlct.Size = New System.Drawing.Size(190, 15)
        Me.Lbl_ScdHarmChnSlct.TabIndex = 15
        Me.Lbl_ScdHarmChnSlct.Text = "Harmonic Channel Selection"
        Me.Lbl_ScdHarmChnSlct.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.CmbBx_HarmChnIx.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_HarmChnIx.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.CmbBx_HarmChnIx.FormattingEnabled = True
        Me.CmbBx_HarmChnIx.Location = New System.Drawing.Point(395, 350)
        Me.CmbBx_HarmChnIx.Name = "CmbBx_HarmChnIx"
        Me.CmbBx_HarmChnIx.Size = New System.Drawing.Size(250, 23)
        Me.CmbBx_HarmChnIx.TabIndex = 14
        Me.Btn_Scope_Graph_Scl_Dwn.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_Scope_Graph_Scl_Dwn.Location = New System.Drawing.Point(401, 290)
        Me.Btn_Scope_Graph_Scl_Dwn.Name = "Btn_Scope_Graph_Scl_Dwn"
        Me.Btn_Scope_Graph_Scl_Dwn.Size = New System.Drawing.Size(25, 25)
        Me.Btn_Scope_Graph_Scl_Dwn.TabIndex = 13
        Me.Btn_Scope_Graph_Scl_Dwn.Text = "q"
        Me.Btn_Scope_Graph_Scl_Dwn.UseVisualStyleBackColor = True
        Me.Btn_Scope_Graph_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Me.Btn_Scope_Graph_Scl_Up.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_Scope_Graph_Scl_Up.ForeColor = System.Drawing.Color.Black
        Me.Btn_Scope_Graph_Scl_Up.Location = New System.Drawing.Point(401, 260)
        Me.Btn_Scope_Graph_Scl_Up.Name = "Btn_Scope_Graph_Scl_Up"
        Me.Btn_Scope_Graph_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Me.Btn_Scope_Graph_Scl_Up.TabIndex = 12
        Me.Btn_Scope_Graph_Scl_Up.Text = "p"
        Me.Btn_Scope_Graph_Scl_Up.UseVisualStyleBackColor = False
        Me.ScopeChart.BackColor = System.Drawing.Color.LightSteelBlue
        Me.ScopeChart.BorderlineColor = System.Drawing.Color.Black
        Me.ScopeChart.BorderSkin.BackColor = System.Drawing.SystemColors.Control
        Me.ScopeChart.BorderSkin.BackImageTransparentColor = System.Drawing.Color.Transparent
        Me.ScopeChart.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
        Me.ScopeChart.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Me.ScopeChart.BorderSkin.PageColor = System.Drawing.SystemColors.ButtonHighlight
        CustomLabel8.FromPosition = 40.96R
        CustomLabel8.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel8.Text = "05"
        CustomLabel9.FromPosition = 81.92R
        CustomLabel9.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel9.Text = "10"
        CustomLabel10.FromPosition = 122.88R
        CustomLabel10.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel10.Text = "15"
        CustomLabel11.FromPosition = 163.84R
        CustomLabel11.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel11.Text = "20"
        ChartArea3.AxisX.CustomLabels.Add(CustomLabel8)
        ChartArea3.AxisX.CustomLabels.Add(CustomLabel9)
        ChartArea3.AxisX.CustomLabels.Add(CustomLabel10)
        ChartArea3.AxisX.CustomLabels.Add(CustomLabel11)
        ChartArea3.AxisX.Interval = 20.48R
        ChartArea3.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea3.AxisX.IsLabelAutoFit = False
        ChartArea3.AxisX.LabelAutoFitStyle = CType(((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea3.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        ChartArea3.AxisX.LabelStyle.Interval = 0.0R
        ChartArea3.AxisX.LabelStyle.IntervalOffset = 0.0R
        ChartArea3.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorGrid.Interval = 20.48R
        ChartArea3.AxisX.MajorGrid.IntervalOffset = 0.0R
        ChartArea3.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea3.AxisX.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dot
        ChartArea3.AxisX.MajorTickMark.Interval = 20.48R
        ChartArea3.AxisX.MajorTickMark.IntervalOffset = 0.0R
        ChartArea3.AxisX.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisX.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisX.Maximum = 100.0R
        ChartArea3.AxisX.Minimum = 0.0R
        ChartArea3.AxisX.ScaleBreakStyle.BreakLineStyle = System.Windows.Forms.DataVisualization.Charting.BreakLineStyle.None
        ChartArea3.AxisX.ScaleBreakStyle.Spacing = 1.0R
        ChartArea3.AxisX.Title = "millisecond"
        ChartArea3.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        CustomLabel12.FromPosition = 8192.0R
        CustomLabel12.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel12.Text = "100"
        CustomLabel13.FromPosition = 6144.0R
        CustomLabel13.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel13.Text = "75"
        CustomLabel14.FromPosition = 4096.0R
        CustomLabel14.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel14.Text = "50"
        CustomLabel15.FromPosition = 2048.0R
        CustomLabel15.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel15.Text = "25"
        CustomLabel16.FromPosition = 5.0R
        CustomLabel16.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel16.Text = "0"
        CustomLabel17.FromPosition = -2048.0R
        CustomLabel17.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel17.Text = "-25"
        CustomLabel18.FromPosition = -4096.0R
        CustomLabel18.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel18.Text = "-50"
        CustomLabel19.FromPosition = -6144.0R
        CustomLabel19.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel19.Text = "-75"
        CustomLabel20.FromPosition = -8192.0R
        CustomLabel20.GridTicks = System.Windows.Forms.DataVisualization.Charting.GridTickTypes.Gridline
        CustomLabel20.Text = "-100"
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel12)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel13)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel14)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel15)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel16)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel17)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel18)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel19)
        ChartArea3.AxisY.CustomLabels.Add(CustomLabel20)
        ChartArea3.AxisY.Interval = 1024.0R
        ChartArea3.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea3.AxisY.IsLabelAutoFit = False
        ChartArea3.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        ChartArea3.AxisY.LabelStyle.Interval = 0.0R
        ChartArea3.AxisY.LabelStyle.IntervalOffset = 0.0R
        ChartArea3.AxisY.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisY.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisY.MajorGrid.Interval = 1024.0R
        ChartArea3.AxisY.MajorGrid.IntervalOffset = 0.0R
        ChartArea3.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea3.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea3.AxisY.MajorTickMark.Interval = 1024.0R
        ChartArea3.AxisY.MajorTickMark.IntervalOffset = 0.0R
        ChartArea3.AxisY.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisY.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea3.AxisY.Maximum = 5120.0R
        ChartArea3.AxisY.Minimum = -5120.0R
        ChartArea3.AxisY.ScaleBreakStyle.Spacing = 1.0R
        ChartArea3.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        ChartArea3.AxisY.Title = "%"
        ChartArea3.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        ChartArea3.BackColor = System.Drawing.Color.Black
        ChartArea3.Name = "ChartArea1"
        Me.ScopeChart.ChartAreas.Add(ChartArea3)
        Legend3.Enabled = False
        Legend3.Name = "Legend1"
        Me.ScopeChart.Legends.Add(Legend3)
        Me.ScopeChart.Location = New System.Drawing.Point(395, 50)
        Me.ScopeChart.Margin = New System.Windows.Forms.Padding(0)
        Me.ScopeChart.Name = "ScopeChart"
        Series3.BorderWidth = 2
        Series3.ChartArea = "ChartArea1"
        Series3.ChartType = System.Windows.Forms.DataVisualization.Charting.SeriesChartType.Line
        Series3.Color = System.Drawing.Color.Red
        Series3.LabelForeColor = System.Drawing.Color.White
        Series3.LabelFormat = "0.0"
        Series3.Legend = "Legend1"
        Series3.MarkerSize = 4
        Series3.Name = "Series1"
        Series3.Points.Add(DataPoint1)
        Series3.Points.Add(DataPoint2)
        Series3.Points.Add(DataPoint3)
        Series3.Points.Add(DataPoint4)
        Series3.Points.Add(DataPoint5)
        Series3.Points.Add(DataPoint6)
        Series3.Points.Add(DataPoint7)
        Series3.Points.Add(DataPoint8)
        Series3.Points.Add(DataPoint9)
        Series3.Points.Add(DataPoint10)
        Series3.Points.Add(DataPoint11)
        Series3.Points.Add(DataPoint12)
        Series3.Points.Add(DataPoint13)
        Series3.Points.Add(DataPoint14)
        Series3.Points.Add(DataPoint15)
        Series3.Points.Add(DataPoint16)
        Series3.Points.Add(DataPoint17)
        Series3.Points.Add(DataPoint18)
        Series3.Points.Add(DataPoint19)
        Series3.Points.Add(DataPoint20)
        Series3.Points.Add(DataPoint21)
        Series3.Points.Add(DataPoint22)
        Series3.Points.Add(DataPoint23)
        Series3.Points.Add(DataPoint24)
        Series3.Points.Add(DataPoint25)
        Series3.Points.Add(DataPoint26)
        Series3.Points.Add(DataPoint27)
        Series3.Points.Add(DataPoint28)
        Series3.Points.Add(DataPoint29)
        Series3.Points.Add(DataPoint30)
        Series3.Points.Add(DataPoint31)
        Series3.Points.Add(DataPoint32)
        Series3.Points.Add(DataPoint33)
        Series3.Points.Add(DataPoint34)
        Series3.Points.Add(DataPoint35)
        Series3.Points.Add(DataPoint36)
        Series3.Points.Add(DataPoint37)
        Series3.Points.Add(DataPoint38)
        Series3.Points.Add(DataPoint39)
        Series3.Points.Add(DataPoint40)
        Series3.Points.Add(DataPoint41)
        Series3.Points.Add(DataPoint42)
        Series3.Points.Add(DataPoint43)
        Series3.Points.Add(DataPoint44)
        Series3.Points.Add(DataPoint45)
        Series3.Points.Add(DataPoint46)
        Series3.Points.Add(DataPoint47)
        Series3.Points.Add(DataPoint48)
        Series3.Points.Add(DataPoint49)
        Series3.Points.Add(DataPoint50)
        Series3.Points.Add(DataPoint51)
        Series3.Points.Add(DataPoint52)
        Series3.Points.Add(DataPoint53)
        Series3.Points.Add(DataPoint54)
        Series3.Points.Add(DataPoint55)
        Series3.Points.Add(DataPoint56)
        Series3.Points.Add(DataPoint57)
        Series3.Points.Add(DataPoint58)
        Series3.Points.Add(DataPoint59)
        Series3.Points.Add(DataPoint60)
        Series3.Points.Add(DataPoint61)
        Series3.Points.Add(DataPoint62)
        Series3.Points.Add(DataPoint63)
        Series3.Points.Add(DataPoint64)
        Series3.Points.Add(DataPoint65)
        Series3.Points.Add(DataPoint66)
        Series3.Points.Add(DataPoint67)
        Series3.Points.Add(DataPoint68)
        Series3.Points.Add(DataPoint69)
        Series3.Points.Add(DataPoint70)
        Series3.Points.Add(DataPoint71)
        Series3.Points.Add(DataPoint72)
        Series3.Points.Add(DataPoint73)
        Series3.Points.Add(DataPoint74)
        Series3.Points.Add(DataPoint75)
        Series3.Points.Add(DataPoint76)
        Series3.Points.Add(DataPoint77)
        Series3.Points.Add(DataPoint78)
        Series3.Points.Add(DataPoint79)
        Series3.Points.Add(DataPoint80)
        Series3.Points.Add(DataPoint81)
        Series3.Points.Add(DataPoint82)
        Series3.Points.Add(DataPoint83)
        Series3.Points.Add(DataPoint84)
        Series3.Points.Add(DataPoint85)
        Series3.Points.Add(DataPoint86)
        Series3.Points.Add(DataPoint87)
        Series3.Points.Add(DataPoint88)
        Series3.Points.Add(DataPoint89)
        Series3.Points.Add(DataPoint90)
        Series3.Points.Add(DataPoint91)
        Series3.Points.Add(DataPoint92)
        Series3.Points.Add(DataPoint93)
        Series3.Points.Add(DataPoint94)
        Series3.Points.Add(DataPoint95)
        Series3.Points.Add(DataPoint96)
        Series3.Points.Add(DataPoint97)
        Series3.Points.Add(DataPoint98)
        Series3.Points.Add(DataPoint99)
        Series3.Points.Add(DataPoint100)
        Series3.SmartLabelStyle.AllowOutsidePlotArea = System.Windows.Forms.DataVisualization.Charting.LabelOutsidePlotAreaStyle.No
        Series3.SmartLabelStyle.CalloutBackColor = System.Drawing.Color.Empty
        Series3.SmartLabelStyle.CalloutLineAnchorCapStyle = System.Windows.Forms.DataVisualization.Charting.LineAnchorCapStyle.None
        Series3.SmartLabelStyle.CalloutLineColor = System.Drawing.Color.Empty
        Series3.SmartLabelStyle.CalloutLineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.NotSet
        Series3.YValuesPerPoint = 2
        Me.ScopeChart.Series.Add(Series3)
        Me.ScopeChart.Size = New System.Drawing.Size(375, 275)
        Me.ScopeChart.TabIndex = 11
        Me.ScopeChart.Text = "Chart1"
        Title3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Title3.Name = "Ttl_Scope"
        Title3.Text = "Scopemeter"
        Me.ScopeChart.Titles.Add(Title3)
        Me.Btn_THD_Graph_Scl_Dwn.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_THD_Graph_Scl_Dwn.Location = New System.Drawing.Point(22, 290)
        Me.Btn_THD_Graph_Scl_Dwn.Name = "Btn_THD_Graph_Scl_Dwn"
        Me.Btn_THD_Graph_Scl_Dwn.Size = New System.Drawing.Size(25, 25)
        Me.Btn_THD_Graph_Scl_Dwn.TabIndex = 8
        Me.Btn_THD_Graph_Scl_Dwn.Text = "q"
        Me.Btn_THD_Graph_Scl_Dwn.UseVisualStyleBackColor = True
        Me.Btn_THD_Graph_Scl_Up.BackColor = System.Drawing.Color.Transparent
        Me.Btn_THD_Graph_Scl_Up.Font = New System.Drawing.Font("Wingdings 3", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(2, Byte))
        Me.Btn_THD_Graph_Scl_Up.ForeColor = System.Drawing.Color.Black
        Me.Btn_THD_Graph_Scl_Up.Location = New System.Drawing.Point(22, 260)
        Me.Btn_THD_Graph_Scl_Up.Name = "Btn_THD_Graph_Scl_Up"
        Me.Btn_THD_Graph_Scl_Up.Size = New System.Drawing.Size(25, 25)
        Me.Btn_THD_Graph_Scl_Up.TabIndex = 7
        Me.Btn_THD_Graph_Scl_Up.Text = "p"
        Me.Btn_THD_Graph_Scl_Up.UseVisualStyleBackColor = False
        Me.THDChart.BackColor = System.Drawing.Color.LightSteelBlue
        Me.THDChart.BorderlineColor = System.Drawing.Color.Black
        Me.THDChart.BorderSkin.BackColor = System.Drawing.SystemColors.Control
        Me.THDChart.BorderSkin.BackImageTransparentColor = System.Drawing.Color.Transparent
        Me.THDChart.BorderSkin.BackSecondaryColor = System.Drawing.Color.White
        Me.THDChart.BorderSkin.BorderColor = System.Drawing.Color.Empty
        Me.THDChart.BorderSkin.PageColor = System.Drawing.SystemColors.ButtonHighlight
        CustomLabel1.FromPosition = 2.0R
        CustomLabel1.Text = "Tot"
        CustomLabel2.FromPosition = 6.0R
        CustomLabel2.Text = "03"
        CustomLabel3.FromPosition = 10.0R
        CustomLabel3.Text = "05"
        CustomLabel4.FromPosition = 14.0R
        CustomLabel4.Text = "07"
        CustomLabel5.FromPosition = 18.0R
        CustomLabel5.Text = "09"
        CustomLabel6.FromPosition = 22.0R
        CustomLabel6.Text = "11"
        CustomLabel7.FromPosition = 26.0R
        CustomLabel7.Text = "13"
        CustomLabel21.FromPosition = 30.0R
        CustomLabel21.Text = "15"
        CustomLabel22.FromPosition = 34.0R
        CustomLabel22.Text = "17"
        CustomLabel23.FromPosition = 38.0R
        CustomLabel23.Text = "19"
        CustomLabel24.FromPosition = 42.0R
        CustomLabel24.Text = "21"
        CustomLabel25.FromPosition = 46.0R
        CustomLabel25.Text = "23"
        CustomLabel26.FromPosition = 50.0R
        CustomLabel26.Text = "25"
        CustomLabel27.FromPosition = 54.0R
        CustomLabel27.Text = "27"
        CustomLabel28.FromPosition = 58.0R
        CustomLabel28.Text = "29"
        CustomLabel29.FromPosition = 62.0R
        CustomLabel29.Text = "31"
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel1)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel2)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel3)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel4)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel5)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel6)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel7)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel21)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel22)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel23)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel24)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel25)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel26)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel27)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel28)
        ChartArea4.AxisX.CustomLabels.Add(CustomLabel29)
        ChartArea4.AxisX.Interval = 2.0R
        ChartArea4.AxisX.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea4.AxisX.IntervalOffset = 1.0R
        ChartArea4.AxisX.IsLabelAutoFit = False
        ChartArea4.AxisX.LabelAutoFitStyle = CType(((((System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.IncreaseFont Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.DecreaseFont) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep30) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.LabelsAngleStep45) _
                    Or System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles.WordWrap), System.Windows.Forms.DataVisualization.Charting.LabelAutoFitStyles)
        ChartArea4.AxisX.LabelStyle.Angle = -90
        ChartArea4.AxisX.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        ChartArea4.AxisX.LabelStyle.Interval = 2.0R
        ChartArea4.AxisX.LabelStyle.IntervalOffset = 3.0R
        ChartArea4.AxisX.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.MajorGrid.Enabled = False
        ChartArea4.AxisX.MajorGrid.Interval = 2.0R
        ChartArea4.AxisX.MajorGrid.IntervalOffset = 1.0R
        ChartArea4.AxisX.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.MajorTickMark.Interval = 2.0R
        ChartArea4.AxisX.MajorTickMark.IntervalOffset = 1.0R
        ChartArea4.AxisX.MajorTickMark.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.MajorTickMark.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisX.Maximum = 32.0R
        ChartArea4.AxisX.Minimum = 0.0R
        ChartArea4.AxisX.Title = "Harmonic Distortion"
        ChartArea4.AxisX.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        ChartArea4.AxisY.Interval = 10.0R
        ChartArea4.AxisY.IntervalAutoMode = System.Windows.Forms.DataVisualization.Charting.IntervalAutoMode.VariableCount
        ChartArea4.AxisY.IsLabelAutoFit = False
        ChartArea4.AxisY.LabelStyle.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        ChartArea4.AxisY.LabelStyle.Interval = 0.0R
        ChartArea4.AxisY.LabelStyle.IntervalOffset = 0.0R
        ChartArea4.AxisY.LabelStyle.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.LabelStyle.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.MajorGrid.Interval = 10.0R
        ChartArea4.AxisY.MajorGrid.IntervalOffset = 0.0R
        ChartArea4.AxisY.MajorGrid.IntervalOffsetType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.MajorGrid.IntervalType = System.Windows.Forms.DataVisualization.Charting.DateTimeIntervalType.Auto
        ChartArea4.AxisY.MajorGrid.LineColor = System.Drawing.Color.DimGray
        ChartArea4.AxisY.MajorGrid.LineDashStyle = System.Windows.Forms.DataVisualization.Charting.ChartDashStyle.Dash
        ChartArea4.AxisY.Maximum = 100.0R
        ChartArea4.AxisY.Minimum = 0.0R
        ChartArea4.AxisY.MinorTickMark.Enabled = True
        ChartArea4.AxisY.MinorTickMark.Interval = 10.0R
        ChartArea4.AxisY.MinorTickMark.IntervalOffset = 5.0R
        ChartArea4.AxisY.TextOrientation = System.Windows.Forms.DataVisualization.Charting.TextOrientation.Horizontal
        ChartArea4.AxisY.Title = "%"
        ChartArea4.AxisY.TitleFont = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        ChartArea4.BackColor = System.Drawing.Color.Black
        ChartArea4.Name = "ChartArea1"
        Me.THDChart.ChartAreas.Add(ChartArea4)
        Legend4.Enabled = False
        Legend4.Name = "Legend1"
        Me.THDChart.Legends.Add(Legend4)
        Me.THDChart.Location = New System.Drawing.Point(15, 50)
        Me.THDChart.Margin = New System.Windows.Forms.Padding(0)
        Me.THDChart.Name = "THDChart"
    End Sub

End Class
End Namespace
