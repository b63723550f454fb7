Namespace D9001D
Partial Class frmGlobalMain_411
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        '
        'Lbl_Time_Nm_Hour
        '
        Me.Lbl_Time_Nm_Hour.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Time_Nm_Hour.Name = "Lbl_Time_Nm_Hour"
        Me.Lbl_Time_Nm_Hour.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Time_Nm_Hour.TabIndex = 2
        Me.Lbl_Time_Nm_Hour.Text = "Hour"
        Me.Lbl_Time_Nm_Hour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time
        '
        Me.Lbl_Time.BackColor = System.Drawing.Color.Red
        Me.Lbl_Time.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time.Location = New System.Drawing.Point(19, 422)
        Me.Lbl_Time.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Time.Name = "Lbl_Time"
        Me.Lbl_Time.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Time.TabIndex = 35
        Me.Lbl_Time.Text = "Time"
        Me.Lbl_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_ConnStatus
        '
        Me.TblLytPnl_ConnStatus.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_ConnStatus.ColumnCount = 3
        Me.TblLytPnl_ConnStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TblLytPnl_ConnStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 34.0!))
        Me.TblLytPnl_ConnStatus.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.0!))
        Me.TblLytPnl_ConnStatus.Controls.Add(Me.Lbl_ConnSta_Cap_Ethernet, 0, 0)
        Me.TblLytPnl_ConnStatus.Controls.Add(Me.Lbl_ConnSta_Cap_GPRS, 1, 0)
        Me.TblLytPnl_ConnStatus.Controls.Add(Me.Lbl_ConnSta_Val_Ethernet, 0, 1)
        Me.TblLytPnl_ConnStatus.Controls.Add(Me.Lbl_ConnSta_Val_GPRS, 1, 1)
        Me.TblLytPnl_ConnStatus.Controls.Add(Me.Lbl_ConnSta_Cap_UsbHost, 2, 0)
        Me.TblLytPnl_ConnStatus.Controls.Add(Me.PctBx_ConnSta_Val_UsbHost, 2, 1)
        Me.TblLytPnl_ConnStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_ConnStatus.Location = New System.Drawing.Point(437, 452)
        Me.TblLytPnl_ConnStatus.Name = "TblLytPnl_ConnStatus"
        Me.TblLytPnl_ConnStatus.RowCount = 2
        Me.TblLytPnl_ConnStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_ConnStatus.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_ConnStatus.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_ConnStatus.TabIndex = 33
        '
        'Lbl_ConnSta_Cap_Ethernet
        '
        Me.Lbl_ConnSta_Cap_Ethernet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ConnSta_Cap_Ethernet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ConnSta_Cap_Ethernet.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_ConnSta_Cap_Ethernet.Name = "Lbl_ConnSta_Cap_Ethernet"
        Me.Lbl_ConnSta_Cap_Ethernet.Size = New System.Drawing.Size(165, 23)
        Me.Lbl_ConnSta_Cap_Ethernet.TabIndex = 2
        Me.Lbl_ConnSta_Cap_Ethernet.Text = "Ethernet Cable"
        Me.Lbl_ConnSta_Cap_Ethernet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_ConnSta_Cap_GPRS
        '
        Me.Lbl_ConnSta_Cap_GPRS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ConnSta_Cap_GPRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ConnSta_Cap_GPRS.Location = New System.Drawing.Point(176, 1)
        Me.Lbl_ConnSta_Cap_GPRS.Name = "Lbl_ConnSta_Cap_GPRS"
        Me.Lbl_ConnSta_Cap_GPRS.Size = New System.Drawing.Size(171, 23)
        Me.Lbl_ConnSta_Cap_GPRS.TabIndex = 3
        Me.Lbl_ConnSta_Cap_GPRS.Text = "GPRS Connection"
        Me.Lbl_ConnSta_Cap_GPRS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_ConnSta_Val_Ethernet
        '
        Me.Lbl_ConnSta_Val_Ethernet.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ConnSta_Val_Ethernet.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ConnSta_Val_Ethernet.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_ConnSta_Val_Ethernet.Name = "Lbl_ConnSta_Val_Ethernet"
        Me.Lbl_ConnSta_Val_Ethernet.Size = New System.Drawing.Size(165, 24)
        Me.Lbl_ConnSta_Val_Ethernet.TabIndex = 9
        Me.Lbl_ConnSta_Val_Ethernet.Text = "Unplug"
        Me.Lbl_ConnSta_Val_Ethernet.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_ConnSta_Val_GPRS
        '
        Me.Lbl_ConnSta_Val_GPRS.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ConnSta_Val_GPRS.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ConnSta_Val_GPRS.Location = New System.Drawing.Point(176, 25)
        Me.Lbl_ConnSta_Val_GPRS.Name = "Lbl_ConnSta_Val_GPRS"
        Me.Lbl_ConnSta_Val_GPRS.Size = New System.Drawing.Size(171, 24)
        Me.Lbl_ConnSta_Val_GPRS.TabIndex = 10
        Me.Lbl_ConnSta_Val_GPRS.Text = "Inactive"
        Me.Lbl_ConnSta_Val_GPRS.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_ConnSta_Cap_UsbHost
        '
        Me.Lbl_ConnSta_Cap_UsbHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ConnSta_Cap_UsbHost.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_ConnSta_Cap_UsbHost.Location = New System.Drawing.Point(354, 1)
        Me.Lbl_ConnSta_Cap_UsbHost.Name = "Lbl_ConnSta_Cap_UsbHost"
        Me.Lbl_ConnSta_Cap_UsbHost.Size = New System.Drawing.Size(167, 23)
        Me.Lbl_ConnSta_Cap_UsbHost.TabIndex = 11
        Me.Lbl_ConnSta_Cap_UsbHost.Text = "Usb Host"
        Me.Lbl_ConnSta_Cap_UsbHost.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PctBx_ConnSta_Val_UsbHost
        '
        Me.PctBx_ConnSta_Val_UsbHost.BackgroundImage = My.Resources.Resources.RedLedRedOn
        Me.PctBx_ConnSta_Val_UsbHost.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.PctBx_ConnSta_Val_UsbHost.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PctBx_ConnSta_Val_UsbHost.Location = New System.Drawing.Point(354, 28)
        Me.PctBx_ConnSta_Val_UsbHost.Name = "PctBx_ConnSta_Val_UsbHost"
        Me.PctBx_ConnSta_Val_UsbHost.Size = New System.Drawing.Size(167, 18)
        Me.PctBx_ConnSta_Val_UsbHost.TabIndex = 12
        Me.PctBx_ConnSta_Val_UsbHost.TabStop = False
        '
        'TextBox3
        '
        Me.TextBox3.Location = New System.Drawing.Point(599, 514)
        Me.TextBox3.Name = "TextBox3"
        Me.TextBox3.ReadOnly = True
        Me.TextBox3.Size = New System.Drawing.Size(30, 20)
        Me.TextBox3.TabIndex = 32
        '
        'TextBox4
        '
        Me.TextBox4.Location = New System.Drawing.Point(548, 514)
        Me.TextBox4.Name = "TextBox4"
        Me.TextBox4.ReadOnly = True
        Me.TextBox4.Size = New System.Drawing.Size(30, 20)
        Me.TextBox4.TabIndex = 30
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label8.Location = New System.Drawing.Point(583, 517)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(11, 13)
        Me.Label8.TabIndex = 29
        Me.Label8.Text = "-"
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(497, 514)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ReadOnly = True
        Me.TextBox2.Size = New System.Drawing.Size(30, 20)
        Me.TextBox2.TabIndex = 28
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label5.Location = New System.Drawing.Point(532, 517)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(11, 13)
        Me.Label5.TabIndex = 27
        Me.Label5.Text = "-"
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(446, 514)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ReadOnly = True
        Me.TextBox1.Size = New System.Drawing.Size(30, 20)
        Me.TextBox1.TabIndex = 26
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label6.Location = New System.Drawing.Point(481, 517)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(11, 13)
        Me.Label6.TabIndex = 23
        Me.Label6.Text = "-"
        '
        'Lbl_ConnSta_Cap
        '
        Me.Lbl_ConnSta_Cap.BackColor = System.Drawing.Color.Red
        Me.Lbl_ConnSta_Cap.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_ConnSta_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_ConnSta_Cap.Location = New System.Drawing.Point(437, 422)
        Me.Lbl_ConnSta_Cap.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_ConnSta_Cap.Name = "Lbl_ConnSta_Cap"
        Me.Lbl_ConnSta_Cap.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_ConnSta_Cap.TabIndex = 19
        Me.Lbl_ConnSta_Cap.Text = "Status"
        Me.Lbl_ConnSta_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_P
        '
        Me.TblLytPnl_Main_P.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_P.ColumnCount = 4
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_Tot, 3, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_Tot, 3, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_V3, 2, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_V2, 1, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_V1, 0, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_V3, 2, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_V2, 1, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_V1, 0, 0)
        Me.TblLytPnl_Main_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_P.Location = New System.Drawing.Point(437, 52)
        Me.TblLytPnl_Main_P.Name = "TblLytPnl_Main_P"
        Me.TblLytPnl_Main_P.RowCount = 2
        Me.TblLytPnl_Main_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_P.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_P.TabIndex = 10
        '
        'Lbl_Mains_Val_kW_Tot
        '
        Me.Lbl_Mains_Val_kW_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kW_Tot.Location = New System.Drawing.Point(397, 25)
        Me.Lbl_Mains_Val_kW_Tot.Name = "Lbl_Mains_Val_kW_Tot"
        Me.Lbl_Mains_Val_kW_Tot.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kW_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_kW_Tot.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_Tot
        '
        Me.Lbl_Mains_Nm_kW_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kW_Tot.Location = New System.Drawing.Point(397, 1)
        Me.Lbl_Mains_Nm_kW_Tot.Name = "Lbl_Mains_Nm_kW_Tot"
        Me.Lbl_Mains_Nm_kW_Tot.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kW_Tot.TabIndex = 5
        Me.Lbl_Mains_Nm_kW_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_V3
        '
        Me.Lbl_Mains_Val_kW_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kW_V3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_kW_V3.Name = "Lbl_Mains_Val_kW_V3"
        Me.Lbl_Mains_Val_kW_V3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kW_V3.TabIndex = 7
        Me.Lbl_Mains_Val_kW_V3.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_V2
        '
        Me.Lbl_Mains_Val_kW_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kW_V2.Location = New System.Drawing.Point(135, 25)
        Me.Lbl_Mains_Val_kW_V2.Name = "Lbl_Mains_Val_kW_V2"
        Me.Lbl_Mains_Val_kW_V2.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kW_V2.TabIndex = 6
        Me.Lbl_Mains_Val_kW_V2.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_V1
        '
        Me.Lbl_Mains_Val_kW_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kW_V1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kW_V1.Name = "Lbl_Mains_Val_kW_V1"
        Me.Lbl_Mains_Val_kW_V1.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kW_V1.TabIndex = 5
        Me.Lbl_Mains_Val_kW_V1.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_V3
        '
        Me.Lbl_Mains_Nm_kW_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kW_V3.Location = New System.Drawing.Point(266, 1)
        Me.Lbl_Mains_Nm_kW_V3.Name = "Lbl_Mains_Nm_kW_V3"
        Me.Lbl_Mains_Nm_kW_V3.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kW_V3.TabIndex = 4
        Me.Lbl_Mains_Nm_kW_V3.Text = "P3"
        Me.Lbl_Mains_Nm_kW_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_V2
        '
        Me.Lbl_Mains_Nm_kW_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kW_V2.Location = New System.Drawing.Point(135, 1)
        Me.Lbl_Mains_Nm_kW_V2.Name = "Lbl_Mains_Nm_kW_V2"
        Me.Lbl_Mains_Nm_kW_V2.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kW_V2.TabIndex = 3
        Me.Lbl_Mains_Nm_kW_V2.Text = "P2"
        Me.Lbl_Mains_Nm_kW_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_V1
        '
        Me.Lbl_Mains_Nm_kW_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kW_V1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kW_V1.Name = "Lbl_Mains_Nm_kW_V1"
        Me.Lbl_Mains_Nm_kW_V1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kW_V1.TabIndex = 2
        Me.Lbl_Mains_Nm_kW_V1.Text = "P1"
        Me.Lbl_Mains_Nm_kW_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_PhtN
        '
        Me.TblLytPnl_Main_PhtN.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_PhtN.ColumnCount = 3
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V3N, 2, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V2N, 1, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_V1N, 0, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V3N, 2, 0)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V2N, 1, 0)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_V1N, 0, 0)
        Me.TblLytPnl_Main_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_PhtN.Location = New System.Drawing.Point(19, 52)
        Me.TblLytPnl_Main_PhtN.Name = "TblLytPnl_Main_PhtN"
        Me.TblLytPnl_Main_PhtN.RowCount = 2
        Me.TblLytPnl_Main_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtN.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_PhtN.TabIndex = 8
        '
        'Lbl_Mains_Val_V_V3N
        '
        Me.Lbl_Mains_Val_V_V3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V3N.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_V_V3N.Name = "Lbl_Mains_Val_V_V3N"
        Me.Lbl_Mains_Val_V_V3N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V3N.TabIndex = 7
        Me.Lbl_Mains_Val_V_V3N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V2N
        '
        Me.Lbl_Mains_Val_V_V2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V2N.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_V_V2N.Name = "Lbl_Mains_Val_V_V2N"
        Me.Lbl_Mains_Val_V_V2N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V2N.TabIndex = 6
        Me.Lbl_Mains_Val_V_V2N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V1N
        '
        Me.Lbl_Mains_Val_V_V1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V1N.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_V_V1N.Name = "Lbl_Mains_Val_V_V1N"
        Me.Lbl_Mains_Val_V_V1N.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_V1N.TabIndex = 5
        Me.Lbl_Mains_Val_V_V1N.Tag = ""
        Me.Lbl_Mains_Val_V_V1N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V3N
        '
        Me.Lbl_Mains_Nm_V_V3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V3N.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_V_V3N.Name = "Lbl_Mains_Nm_V_V3N"
        Me.Lbl_Mains_Nm_V_V3N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V3N.TabIndex = 4
        Me.Lbl_Mains_Nm_V_V3N.Text = "V3-N"
        Me.Lbl_Mains_Nm_V_V3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V2N
        '
        Me.Lbl_Mains_Nm_V_V2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V2N.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_V_V2N.Name = "Lbl_Mains_Nm_V_V2N"
        Me.Lbl_Mains_Nm_V_V2N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V2N.TabIndex = 3
        Me.Lbl_Mains_Nm_V_V2N.Text = "V2-N"
        Me.Lbl_Mains_Nm_V_V2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V1N
        '
        Me.Lbl_Mains_Nm_V_V1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V1N.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_V_V1N.Name = "Lbl_Mains_Nm_V_V1N"
        Me.Lbl_Mains_Nm_V_V1N.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_V1N.TabIndex = 2
        Me.Lbl_Mains_Nm_V_V1N.Text = "V1-N"
        Me.Lbl_Mains_Nm_V_V1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_PhtPh
        '
        Me.TblLytPnl_Main_PhtPh.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_PhtPh.ColumnCount = 3
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U31, 2, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U23, 1, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_U12, 0, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U31, 2, 0)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U23, 1, 0)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_U12, 0, 0)
        Me.TblLytPnl_Main_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_PhtPh.Location = New System.Drawing.Point(19, 152)
        Me.TblLytPnl_Main_PhtPh.Name = "TblLytPnl_Main_PhtPh"
        Me.TblLytPnl_Main_PhtPh.RowCount = 2
        Me.TblLytPnl_Main_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtPh.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_PhtPh.TabIndex = 9
        '
        'Lbl_Mains_Val_V_U31
        '
        Me.Lbl_Mains_Val_V_U31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U31.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_V_U31.Name = "Lbl_Mains_Val_V_U31"
        Me.Lbl_Mains_Val_V_U31.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U31.TabIndex = 7
        Me.Lbl_Mains_Val_V_U31.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U23
        '
        Me.Lbl_Mains_Val_V_U23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U23.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_V_U23.Name = "Lbl_Mains_Val_V_U23"
        Me.Lbl_Mains_Val_V_U23.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U23.TabIndex = 6
        Me.Lbl_Mains_Val_V_U23.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U12
        '
        Me.Lbl_Mains_Val_V_U12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U12.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_V_U12.Name = "Lbl_Mains_Val_V_U12"
        Me.Lbl_Mains_Val_V_U12.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_V_U12.TabIndex = 5
        Me.Lbl_Mains_Val_V_U12.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U31
        '
        Me.Lbl_Mains_Nm_V_U31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U31.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Mains_Nm_V_U31.Name = "Lbl_Mains_Nm_V_U31"
        Me.Lbl_Mains_Nm_V_U31.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U31.TabIndex = 4
        Me.Lbl_Mains_Nm_V_U31.Text = "U3-1"
        Me.Lbl_Mains_Nm_V_U31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U23
        '
        Me.Lbl_Mains_Nm_V_U23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U23.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Mains_Nm_V_U23.Name = "Lbl_Mains_Nm_V_U23"
        Me.Lbl_Mains_Nm_V_U23.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U23.TabIndex = 3
        Me.Lbl_Mains_Nm_V_U23.Text = "U2-3"
        Me.Lbl_Mains_Nm_V_U23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U12
        '
        Me.Lbl_Mains_Nm_V_U12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U12.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_V_U12.Name = "Lbl_Mains_Nm_V_U12"
        Me.Lbl_Mains_Nm_V_U12.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Mains_Nm_V_U12.TabIndex = 2
        Me.Lbl_Mains_Nm_V_U12.Text = "U1-2"
        Me.Lbl_Mains_Nm_V_U12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtPh
        '
        Me.Lbl_Mains_Cap_PhtPh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtPh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtPh.Location = New System.Drawing.Point(19, 122)
        Me.Lbl_Mains_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtPh.Name = "Lbl_Mains_Cap_PhtPh"
        Me.Lbl_Mains_Cap_PhtPh.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_PhtPh.TabIndex = 16
        Me.Lbl_Mains_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Mains_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Q
        '
        Me.TblLytPnl_Main_Q.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Q.ColumnCount = 4
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_Tot, 3, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_Tot, 3, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_V3, 2, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_V2, 1, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_V1, 0, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_V3, 2, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_V2, 1, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_V1, 0, 0)
        Me.TblLytPnl_Main_Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_Q.Location = New System.Drawing.Point(437, 152)
        Me.TblLytPnl_Main_Q.Name = "TblLytPnl_Main_Q"
        Me.TblLytPnl_Main_Q.RowCount = 2
        Me.TblLytPnl_Main_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Q.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_Q.TabIndex = 7
        '
        'Lbl_Mains_Nm_kVAr_Tot
        '
        Me.Lbl_Mains_Nm_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVAr_Tot.Location = New System.Drawing.Point(397, 1)
        Me.Lbl_Mains_Nm_kVAr_Tot.Name = "Lbl_Mains_Nm_kVAr_Tot"
        Me.Lbl_Mains_Nm_kVAr_Tot.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVAr_Tot.TabIndex = 5
        Me.Lbl_Mains_Nm_kVAr_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_Tot
        '
        Me.Lbl_Mains_Val_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVAr_Tot.Location = New System.Drawing.Point(397, 25)
        Me.Lbl_Mains_Val_kVAr_Tot.Name = "Lbl_Mains_Val_kVAr_Tot"
        Me.Lbl_Mains_Val_kVAr_Tot.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVAr_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_kVAr_Tot.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_V3
        '
        Me.Lbl_Mains_Val_kVAr_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVAr_V3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_kVAr_V3.Name = "Lbl_Mains_Val_kVAr_V3"
        Me.Lbl_Mains_Val_kVAr_V3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVAr_V3.TabIndex = 7
        Me.Lbl_Mains_Val_kVAr_V3.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_V2
        '
        Me.Lbl_Mains_Val_kVAr_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVAr_V2.Location = New System.Drawing.Point(135, 25)
        Me.Lbl_Mains_Val_kVAr_V2.Name = "Lbl_Mains_Val_kVAr_V2"
        Me.Lbl_Mains_Val_kVAr_V2.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVAr_V2.TabIndex = 6
        Me.Lbl_Mains_Val_kVAr_V2.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_V1
        '
        Me.Lbl_Mains_Val_kVAr_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVAr_V1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kVAr_V1.Name = "Lbl_Mains_Val_kVAr_V1"
        Me.Lbl_Mains_Val_kVAr_V1.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVAr_V1.TabIndex = 5
        Me.Lbl_Mains_Val_kVAr_V1.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_V3
        '
        Me.Lbl_Mains_Nm_kVAr_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVAr_V3.Location = New System.Drawing.Point(266, 1)
        Me.Lbl_Mains_Nm_kVAr_V3.Name = "Lbl_Mains_Nm_kVAr_V3"
        Me.Lbl_Mains_Nm_kVAr_V3.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVAr_V3.TabIndex = 4
        Me.Lbl_Mains_Nm_kVAr_V3.Text = "Q3"
        Me.Lbl_Mains_Nm_kVAr_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_V2
        '
        Me.Lbl_Mains_Nm_kVAr_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVAr_V2.Location = New System.Drawing.Point(135, 1)
        Me.Lbl_Mains_Nm_kVAr_V2.Name = "Lbl_Mains_Nm_kVAr_V2"
        Me.Lbl_Mains_Nm_kVAr_V2.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVAr_V2.TabIndex = 3
        Me.Lbl_Mains_Nm_kVAr_V2.Text = "Q2"
        Me.Lbl_Mains_Nm_kVAr_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_V1
        '
        Me.Lbl_Mains_Nm_kVAr_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVAr_V1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kVAr_V1.Name = "Lbl_Mains_Nm_kVAr_V1"
        Me.Lbl_Mains_Nm_kVAr_V1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVAr_V1.TabIndex = 2
        Me.Lbl_Mains_Nm_kVAr_V1.Text = "Q1"
        Me.Lbl_Mains_Nm_kVAr_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_S
        '
        Me.TblLytPnl_Main_S.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_S.ColumnCount = 4
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_Tot, 3, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_Tot, 3, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_V3, 2, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_V2, 1, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_V1, 0, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_V3, 2, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_V2, 1, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_V1, 0, 0)
        Me.TblLytPnl_Main_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_S.Location = New System.Drawing.Point(437, 252)
        Me.TblLytPnl_Main_S.Name = "TblLytPnl_Main_S"
        Me.TblLytPnl_Main_S.RowCount = 2
        Me.TblLytPnl_Main_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_S.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_S.TabIndex = 4
        '
        'Lbl_Mains_Val_kVA_Tot
        '
        Me.Lbl_Mains_Val_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVA_Tot.Location = New System.Drawing.Point(397, 25)
        Me.Lbl_Mains_Val_kVA_Tot.Name = "Lbl_Mains_Val_kVA_Tot"
        Me.Lbl_Mains_Val_kVA_Tot.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVA_Tot.TabIndex = 6
        Me.Lbl_Mains_Val_kVA_Tot.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_Tot
        '
        Me.Lbl_Mains_Nm_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVA_Tot.Location = New System.Drawing.Point(397, 1)
        Me.Lbl_Mains_Nm_kVA_Tot.Name = "Lbl_Mains_Nm_kVA_Tot"
        Me.Lbl_Mains_Nm_kVA_Tot.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVA_Tot.TabIndex = 7
        Me.Lbl_Mains_Nm_kVA_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_V3
        '
        Me.Lbl_Mains_Val_kVA_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVA_V3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_kVA_V3.Name = "Lbl_Mains_Val_kVA_V3"
        Me.Lbl_Mains_Val_kVA_V3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVA_V3.TabIndex = 7
        Me.Lbl_Mains_Val_kVA_V3.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_V2
        '
        Me.Lbl_Mains_Val_kVA_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVA_V2.Location = New System.Drawing.Point(135, 25)
        Me.Lbl_Mains_Val_kVA_V2.Name = "Lbl_Mains_Val_kVA_V2"
        Me.Lbl_Mains_Val_kVA_V2.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVA_V2.TabIndex = 6
        Me.Lbl_Mains_Val_kVA_V2.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_V1
        '
        Me.Lbl_Mains_Val_kVA_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_kVA_V1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kVA_V1.Name = "Lbl_Mains_Val_kVA_V1"
        Me.Lbl_Mains_Val_kVA_V1.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_kVA_V1.TabIndex = 5
        Me.Lbl_Mains_Val_kVA_V1.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_V3
        '
        Me.Lbl_Mains_Nm_kVA_V3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_V3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVA_V3.Location = New System.Drawing.Point(266, 1)
        Me.Lbl_Mains_Nm_kVA_V3.Name = "Lbl_Mains_Nm_kVA_V3"
        Me.Lbl_Mains_Nm_kVA_V3.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVA_V3.TabIndex = 4
        Me.Lbl_Mains_Nm_kVA_V3.Text = "S3"
        Me.Lbl_Mains_Nm_kVA_V3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_V2
        '
        Me.Lbl_Mains_Nm_kVA_V2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_V2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVA_V2.Location = New System.Drawing.Point(135, 1)
        Me.Lbl_Mains_Nm_kVA_V2.Name = "Lbl_Mains_Nm_kVA_V2"
        Me.Lbl_Mains_Nm_kVA_V2.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVA_V2.TabIndex = 3
        Me.Lbl_Mains_Nm_kVA_V2.Text = "S2"
        Me.Lbl_Mains_Nm_kVA_V2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_V1
        '
        Me.Lbl_Mains_Nm_kVA_V1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_V1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_kVA_V1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kVA_V1.Name = "Lbl_Mains_Nm_kVA_V1"
        Me.Lbl_Mains_Nm_kVA_V1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_kVA_V1.TabIndex = 2
        Me.Lbl_Mains_Nm_kVA_V1.Text = "S1"
        Me.Lbl_Mains_Nm_kVA_V1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Cur
        '
        Me.TblLytPnl_Main_Cur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Cur.ColumnCount = 3
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I3, 2, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I2, 1, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I1, 0, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I3, 2, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I2, 1, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I1, 0, 0)
        Me.TblLytPnl_Main_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_Cur.Location = New System.Drawing.Point(19, 252)
        Me.TblLytPnl_Main_Cur.Name = "TblLytPnl_Main_Cur"
        Me.TblLytPnl_Main_Cur.RowCount = 2
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Main_Cur.TabIndex = 3
        '
        'Lbl_Mains_Val_A_I3
        '
        Me.Lbl_Mains_Val_A_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_I3.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_A_I3.Name = "Lbl_Mains_Val_A_I3"
        Me.Lbl_Mains_Val_A_I3.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_A_I3.TabIndex = 7
        Me.Lbl_Mains_Val_A_I3.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_I2
        '
        Me.Lbl_Mains_Val_A_I2.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub

End Class
End Namespace
