Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart9()

        '
        'TabPg_General
        '
        TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_Cur)
        TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_Q)
        TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_P)
        TabPg_General.Controls.Add(Me.Lbl_Mains_Cap_PhtN)
        Me.TabPg_General.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_General.Name = "TabPg_General"
        Me.TabPg_General.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_General.Size = New System.Drawing.Size(1134, 683)
        Me.TabPg_General.TabIndex = 0
        Me.TabPg_General.Text = "General"
        Me.TabPg_General.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Main_FrqNCur
        '
        Me.TblLytPnl_Main_FrqNCur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_FrqNCur.ColumnCount = 3
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_FrqNCur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_QT32, 2, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Label622, 2, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_Hz_NA, 0, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Nm_A_NCur, 1, 0)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_Hz_NA, 0, 1)
        Me.TblLytPnl_Main_FrqNCur.Controls.Add(Me.Lbl_Mains_Val_A_NCur, 1, 1)
        Me.TblLytPnl_Main_FrqNCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_FrqNCur.Location = New System.Drawing.Point(18, 254)
        Me.TblLytPnl_Main_FrqNCur.Name = "TblLytPnl_Main_FrqNCur"
        Me.TblLytPnl_Main_FrqNCur.RowCount = 2
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_FrqNCur.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_FrqNCur.TabIndex = 26
        '
        'Lbl_Mains_Val_QT32
        '
        Me.Lbl_Mains_Val_QT32.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_QT32.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_QT32.Location = New System.Drawing.Point(352, 25)
        Me.Lbl_Mains_Val_QT32.Name = "Lbl_Mains_Val_QT32"
        Me.Lbl_Mains_Val_QT32.Size = New System.Drawing.Size(169, 24)
        Me.Lbl_Mains_Val_QT32.TabIndex = 12
        Me.Lbl_Mains_Val_QT32.Text = "0.0 A"
        Me.Lbl_Mains_Val_QT32.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label622
        '
        Me.Label622.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label622.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label622.Location = New System.Drawing.Point(352, 1)
        Me.Label622.Name = "Label622"
        Me.Label622.Size = New System.Drawing.Size(169, 23)
        Me.Label622.TabIndex = 11
        Me.Label622.Text = "T32Q"
        Me.Label622.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Hz_NA
        '
        Me.Lbl_Mains_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_Hz_NA.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Hz_NA.Name = "Lbl_Mains_Nm_Hz_NA"
        Me.Lbl_Mains_Nm_Hz_NA.Size = New System.Drawing.Size(167, 23)
        Me.Lbl_Mains_Nm_Hz_NA.TabIndex = 2
        Me.Lbl_Mains_Nm_Hz_NA.Text = "Frequency"
        Me.Lbl_Mains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_NCur
        '
        Me.Lbl_Mains_Nm_A_NCur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A_NCur.Location = New System.Drawing.Point(178, 1)
        Me.Lbl_Mains_Nm_A_NCur.Name = "Lbl_Mains_Nm_A_NCur"
        Me.Lbl_Mains_Nm_A_NCur.Size = New System.Drawing.Size(167, 23)
        Me.Lbl_Mains_Nm_A_NCur.TabIndex = 3
        Me.Lbl_Mains_Nm_A_NCur.Text = "Neutral Curr."
        Me.Lbl_Mains_Nm_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Hz_NA
        '
        Me.Lbl_Mains_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Hz_NA.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_Hz_NA.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Hz_NA.Name = "Lbl_Mains_Val_Hz_NA"
        Me.Lbl_Mains_Val_Hz_NA.Size = New System.Drawing.Size(167, 24)
        Me.Lbl_Mains_Val_Hz_NA.TabIndex = 9
        Me.Lbl_Mains_Val_Hz_NA.Text = "0.0 Hz"
        Me.Lbl_Mains_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_NCur
        '
        Me.Lbl_Mains_Val_A_NCur.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_NCur.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_NCur.Location = New System.Drawing.Point(178, 25)
        Me.Lbl_Mains_Val_A_NCur.Name = "Lbl_Mains_Val_A_NCur"
        Me.Lbl_Mains_Val_A_NCur.Size = New System.Drawing.Size(167, 24)
        Me.Lbl_Mains_Val_A_NCur.TabIndex = 10
        Me.Lbl_Mains_Val_A_NCur.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_NCur.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 3
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val_ZSQ_VZ, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val_PSQ_VP, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val_NSQ_VN, 0, 2)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val_NSQ_IN, 2, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val_PSQ_IP, 1, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val_ZSQ_IZ, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Label660, 2, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label661, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Label662, 0, 0)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(19, 352)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 3
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(525, 74)
        Me.TableLayoutPanel1.TabIndex = 24
        '
        'Lbl_Mains_Val_ZSQ_VZ
        '
        Me.Lbl_Mains_Val_ZSQ_VZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_ZSQ_VZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_ZSQ_VZ.Location = New System.Drawing.Point(4, 49)
        Me.Lbl_Mains_Val_ZSQ_VZ.Name = "Lbl_Mains_Val_ZSQ_VZ"
        Me.Lbl_Mains_Val_ZSQ_VZ.Size = New System.Drawing.Size(167, 24)
        Me.Lbl_Mains_Val_ZSQ_VZ.TabIndex = 10
        Me.Lbl_Mains_Val_ZSQ_VZ.Text = "0.0 V"
        Me.Lbl_Mains_Val_ZSQ_VZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_PSQ_VP
        '
        Me.Lbl_Mains_Val_PSQ_VP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_PSQ_VP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_PSQ_VP.Location = New System.Drawing.Point(178, 49)
        Me.Lbl_Mains_Val_PSQ_VP.Name = "Lbl_Mains_Val_PSQ_VP"
        Me.Lbl_Mains_Val_PSQ_VP.Size = New System.Drawing.Size(167, 24)
        Me.Lbl_Mains_Val_PSQ_VP.TabIndex = 9
        Me.Lbl_Mains_Val_PSQ_VP.Text = "0.0 V"
        Me.Lbl_Mains_Val_PSQ_VP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_NSQ_VN
        '
        Me.Lbl_Mains_Val_NSQ_VN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_NSQ_VN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_NSQ_VN.Location = New System.Drawing.Point(352, 49)
        Me.Lbl_Mains_Val_NSQ_VN.Name = "Lbl_Mains_Val_NSQ_VN"
        Me.Lbl_Mains_Val_NSQ_VN.Size = New System.Drawing.Size(169, 24)
        Me.Lbl_Mains_Val_NSQ_VN.TabIndex = 8
        Me.Lbl_Mains_Val_NSQ_VN.Text = "0.0 V"
        Me.Lbl_Mains_Val_NSQ_VN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_NSQ_IN
        '
        Me.Lbl_Mains_Val_NSQ_IN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_NSQ_IN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_NSQ_IN.Location = New System.Drawing.Point(352, 25)
        Me.Lbl_Mains_Val_NSQ_IN.Name = "Lbl_Mains_Val_NSQ_IN"
        Me.Lbl_Mains_Val_NSQ_IN.Size = New System.Drawing.Size(169, 23)
        Me.Lbl_Mains_Val_NSQ_IN.TabIndex = 7
        Me.Lbl_Mains_Val_NSQ_IN.Text = "0.0 A"
        Me.Lbl_Mains_Val_NSQ_IN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_PSQ_IP
        '
        Me.Lbl_Mains_Val_PSQ_IP.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_PSQ_IP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_PSQ_IP.Location = New System.Drawing.Point(178, 25)
        Me.Lbl_Mains_Val_PSQ_IP.Name = "Lbl_Mains_Val_PSQ_IP"
        Me.Lbl_Mains_Val_PSQ_IP.Size = New System.Drawing.Size(167, 23)
        Me.Lbl_Mains_Val_PSQ_IP.TabIndex = 6
        Me.Lbl_Mains_Val_PSQ_IP.Text = "0.0 A"
        Me.Lbl_Mains_Val_PSQ_IP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_ZSQ_IZ
        '
        Me.Lbl_Mains_Val_ZSQ_IZ.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_ZSQ_IZ.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_ZSQ_IZ.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_ZSQ_IZ.Name = "Lbl_Mains_Val_ZSQ_IZ"
        Me.Lbl_Mains_Val_ZSQ_IZ.Size = New System.Drawing.Size(167, 23)
        Me.Lbl_Mains_Val_ZSQ_IZ.TabIndex = 5
        Me.Lbl_Mains_Val_ZSQ_IZ.Text = "0.0 A"
        Me.Lbl_Mains_Val_ZSQ_IZ.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label660
        '
        Me.Label660.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label660.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label660.Location = New System.Drawing.Point(352, 1)
        Me.Label660.Name = "Label660"
        Me.Label660.Size = New System.Drawing.Size(169, 23)
        Me.Label660.TabIndex = 4
        Me.Label660.Text = "NSQ"
        Me.Label660.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label661
        '
        Me.Label661.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label661.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label661.Location = New System.Drawing.Point(178, 1)
        Me.Label661.Name = "Label661"
        Me.Label661.Size = New System.Drawing.Size(167, 23)
        Me.Label661.TabIndex = 3
        Me.Label661.Text = "ZSQ"
        Me.Label661.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label662
        '
        Me.Label662.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label662.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label662.Location = New System.Drawing.Point(4, 1)
        Me.Label662.Name = "Label662"
        Me.Label662.Size = New System.Drawing.Size(167, 23)
        Me.Label662.TabIndex = 2
        Me.Label662.Text = "PSQ"
        Me.Label662.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label665
        '
        Me.Label665.BackColor = System.Drawing.Color.Khaki
        Me.Label665.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label665.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label665.Location = New System.Drawing.Point(19, 322)
        Me.Label665.Margin = New System.Windows.Forms.Padding(3)
        Me.Label665.Name = "Label665"
        Me.Label665.Size = New System.Drawing.Size(525, 25)
        Me.Label665.TabIndex = 25
        Me.Label665.Text = "PSQ / ZSQ / NSQ"
        Me.Label665.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.TblLytPnl_Main_PhtPh.Size = New System.Drawing.Size(525, 49)
        Me.TblLytPnl_Main_PhtPh.TabIndex = 23
        '
        'Lbl_Mains_Val_V_U31
        '
        Me.Lbl_Mains_Val_V_U31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U31.Location = New System.Drawing.Point(352, 25)
        Me.Lbl_Mains_Val_V_U31.Name = "Lbl_Mains_Val_V_U31"
        Me.Lbl_Mains_Val_V_U31.Size = New System.Drawing.Size(169, 23)
        Me.Lbl_Mains_Val_V_U31.TabIndex = 7
        Me.Lbl_Mains_Val_V_U31.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_U23
        '
        Me.Lbl_Mains_Val_V_U23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_U23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_U23.Location = New System.Drawing.Point(178, 25)
        Me.Lbl_Mains_Val_V_U23.Name = "Lbl_Mains_Val_V_U23"
        Me.Lbl_Mains_Val_V_U23.Size = New System.Drawing.Size(167, 23)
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
        Me.Lbl_Mains_Val_V_U12.Size = New System.Drawing.Size(167, 23)
        Me.Lbl_Mains_Val_V_U12.TabIndex = 5
        Me.Lbl_Mains_Val_V_U12.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_U12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U31
        '
        Me.Lbl_Mains_Nm_V_U31.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U31.Location = New System.Drawing.Point(352, 1)
        Me.Lbl_Mains_Nm_V_U31.Name = "Lbl_Mains_Nm_V_U31"
        Me.Lbl_Mains_Nm_V_U31.Size = New System.Drawing.Size(169, 23)
        Me.Lbl_Mains_Nm_V_U31.TabIndex = 4
        Me.Lbl_Mains_Nm_V_U31.Text = "U3-1"
        Me.Lbl_Mains_Nm_V_U31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_U23
        '
        Me.Lbl_Mains_Nm_V_U23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_U23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_U23.Location = New System.Drawing.Point(178, 1)
        Me.Lbl_Mains_Nm_V_U23.Name = "Lbl_Mains_Nm_V_U23"
        Me.Lbl_Mains_Nm_V_U23.Size = New System.Drawing.Size(167, 23)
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
        Me.Lbl_Mains_Nm_V_U12.Size = New System.Drawing.Size(167, 23)
        Me.Lbl_Mains_Nm_V_U12.TabIndex = 2
        Me.Lbl_Mains_Nm_V_U12.Text = "U1-2"
        Me.Lbl_Mains_Nm_V_U12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtPh
        '
        Me.Lbl_Mains_Cap_PhtPh.BackColor = System.Drawing.Color.LightSlateGray
        Me.Lbl_Mains_Cap_PhtPh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtPh.Location = New System.Drawing.Point(19, 122)
        Me.Lbl_Mains_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtPh.Name = "Lbl_Mains_Cap_PhtPh"
        Me.Lbl_Mains_Cap_PhtPh.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_PhtPh.TabIndex = 22
        Me.Lbl_Mains_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Mains_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Cur2
        '
        Me.TblLytPnl_Main_Cur2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Cur2.ColumnCount = 4
        Me.TblLytPnl_Main_Cur2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Cur2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Cur2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Cur2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Cur2.Controls.Add(Me.Lbl_Mains_Val_A2_I3, 2, 1)
        Me.TblLytPnl_Main_Cur2.Controls.Add(Me.Lbl_Mains_Val_A2_I2, 1, 1)
        Me.TblLytPnl_Main_Cur2.Controls.Add(Me.Lbl_Mains_Val_A2_I1, 0, 1)
        Me.TblLytPnl_Main_Cur2.Controls.Add(Me.Lbl_Mains_Nm_A2_I3, 2, 0)
        Me.TblLytPnl_Main_Cur2.Controls.Add(Me.Lbl_Mains_Nm_A2_I2, 1, 0)
        Me.TblLytPnl_Main_Cur2.Controls.Add(Me.Lbl_Mains_Nm_A2_I1, 0, 0)
        Me.TblLytPnl_Main_Cur2.Controls.Add(Me.Lbl_Mains_Nm_A2_IN, 3, 0)
        Me.TblLytPnl_Main_Cur2.Controls.Add(Me.Lbl_Mains_Val_A2_IN, 3, 1)
        Me.TblLytPnl_Main_Cur2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_Cur2.Location = New System.Drawing.Point(562, 252)
        Me.TblLytPnl_Main_Cur2.Name = "TblLytPnl_Main_Cur2"
        Me.TblLytPnl_Main_Cur2.RowCount = 2
        Me.TblLytPnl_Main_Cur2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur2.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_Cur2.TabIndex = 19
        '
        'Lbl_Mains_Val_A2_I3
        '
        Me.Lbl_Mains_Val_A2_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A2_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A2_I3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_A2_I3.Name = "Lbl_Mains_Val_A2_I3"
        Me.Lbl_Mains_Val_A2_I3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_A2_I3.TabIndex = 7
        Me.Lbl_Mains_Val_A2_I3.Text = "0.0 A"
        Me.Lbl_Mains_Val_A2_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A2_I2
        '
        Me.Lbl_Mains_Val_A2_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A2_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A2_I2.Location = New System.Drawing.Point(135, 25)
        Me.Lbl_Mains_Val_A2_I2.Name = "Lbl_Mains_Val_A2_I2"
        Me.Lbl_Mains_Val_A2_I2.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_A2_I2.TabIndex = 6
        Me.Lbl_Mains_Val_A2_I2.Text = "0.0 A"
        Me.Lbl_Mains_Val_A2_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A2_I1
        '
        Me.Lbl_Mains_Val_A2_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A2_I1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A2_I1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_A2_I1.Name = "Lbl_Mains_Val_A2_I1"
        Me.Lbl_Mains_Val_A2_I1.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_A2_I1.TabIndex = 5
        Me.Lbl_Mains_Val_A2_I1.Text = "0.0 A"
        Me.Lbl_Mains_Val_A2_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A2_I3
        '
        Me.Lbl_Mains_Nm_A2_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A2_I3.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A2_I3.Location = New System.Drawing.Point(266, 1)
        Me.Lbl_Mains_Nm_A2_I3.Name = "Lbl_Mains_Nm_A2_I3"
        Me.Lbl_Mains_Nm_A2_I3.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_A2_I3.TabIndex = 4
        Me.Lbl_Mains_Nm_A2_I3.Text = "I3"
        Me.Lbl_Mains_Nm_A2_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A2_I2
        '
        Me.Lbl_Mains_Nm_A2_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A2_I2.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A2_I2.Location = New System.Drawing.Point(135, 1)
        Me.Lbl_Mains_Nm_A2_I2.Name = "Lbl_Mains_Nm_A2_I2"
        Me.Lbl_Mains_Nm_A2_I2.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_A2_I2.TabIndex = 3
        Me.Lbl_Mains_Nm_A2_I2.Text = "I2"
        Me.Lbl_Mains_Nm_A2_I2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A2_I1
        '
        Me.Lbl_Mains_Nm_A2_I1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A2_I1.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_A2_I1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_A2_I1.Name = "Lbl_Mains_Nm_A2_I1"
        Me.Lbl_Mains_Nm_A2_I1.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_A2_I1.TabIndex = 2
        Me.Lbl_Mains_Nm_A2_I1.Text = "I1"
        Me.Lbl_Mains_Nm_A2_I1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A2_IN
        '
        Me.Lbl_Mains_Nm_A2_IN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A2_IN.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_A2_IN.Location = New System.Drawing.Point(397, 1)
        Me.Lbl_Mains_Nm_A2_IN.Name = "Lbl_Mains_Nm_A2_IN"
        Me.Lbl_Mains_Nm_A2_IN.Size = New System.Drawing.Size(124, 23)
        Me.Lbl_Mains_Nm_A2_IN.TabIndex = 8
        Me.Lbl_Mains_Nm_A2_IN.Text = "Gs"
        Me.Lbl_Mains_Nm_A2_IN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A2_IN
        '
        Me.Lbl_Mains_Val_A2_IN.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A2_IN.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Mains_Val_A2_IN.Location = New System.Drawing.Point(397, 25)
        Me.Lbl_Mains_Val_A2_IN.Name = "Lbl_Mains_Val_A2_IN"
        Me.Lbl_Mains_Val_A2_IN.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_A2_IN.TabIndex = 9
        Me.Lbl_Mains_Val_A2_IN.Text = "0.0 A"
        Me.Lbl_Mains_Val_A2_IN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Cur2
        '
        Me.Lbl_Mains_Cap_Cur2.BackColor = System.Drawing.Color.DarkKhaki
        Me.Lbl_Mains_Cap_Cur2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Cur2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_Cur2.Location = New System.Drawing.Point(562, 222)
        Me.Lbl_Mains_Cap_Cur2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Cur2.Name = "Lbl_Mains_Cap_Cur2"
        Me.Lbl_Mains_Cap_Cur2.Size = New System.Drawing.Size(525, 25)
        Me.Lbl_Mains_Cap_Cur2.TabIndex = 20
        Me.Lbl_Mains_Cap_Cur2.Text = "Sensitive Currents"
        Me.Lbl_Mains_Cap_Cur2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.TblLytPnl_Main_P.Location = New System.Drawing.Point(562, 52)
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
        Me.TblLytPnl_Main_PhtN.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_PhtN.TabIndex = 8
        '
        'Lbl_Mains_Val_V_V3N
        '
        Me.Lbl_Mains_Val_V_V3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V3N.Location = New System.Drawing.Point(352, 25)
        Me.Lbl_Mains_Val_V_V3N.Name = "Lbl_Mains_Val_V_V3N"
        Me.Lbl_Mains_Val_V_V3N.Size = New System.Drawing.Size(169, 24)
        Me.Lbl_Mains_Val_V_V3N.TabIndex = 7
        Me.Lbl_Mains_Val_V_V3N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_V2N
        '
        Me.Lbl_Mains_Val_V_V2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_V2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_V_V2N.Location = New System.Drawing.Point(178, 25)
        Me.Lbl_Mains_Val_V_V2N.Name = "Lbl_Mains_Val_V_V2N"
        Me.Lbl_Mains_Val_V_V2N.Size = New System.Drawing.Size(167, 24)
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
        Me.Lbl_Mains_Val_V_V1N.Size = New System.Drawing.Size(167, 24)
        Me.Lbl_Mains_Val_V_V1N.TabIndex = 5
        Me.Lbl_Mains_Val_V_V1N.Tag = ""
        Me.Lbl_Mains_Val_V_V1N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_V1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V3N
        '
        Me.Lbl_Mains_Nm_V_V3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V3N.Location = New System.Drawing.Point(352, 1)
        Me.Lbl_Mains_Nm_V_V3N.Name = "Lbl_Mains_Nm_V_V3N"
        Me.Lbl_Mains_Nm_V_V3N.Size = New System.Drawing.Size(169, 23)
        Me.Lbl_Mains_Nm_V_V3N.TabIndex = 4
        Me.Lbl_Mains_Nm_V_V3N.Text = "V3-N"
        Me.Lbl_Mains_Nm_V_V3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_V2N
        '
        Me.Lbl_Mains_Nm_V_V2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_V2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Nm_V_V2N.Location = New System.Drawing.Point(178, 1)
        Me.Lbl_Mains_Nm_V_V2N.Name = "Lbl_Mains_Nm_V_V2N"
        Me.Lbl_Mains_Nm_V_V2N.Size = New System.Drawing.Size(167, 23)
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
        Me.Lbl_Mains_Nm_V_V1N.Size = New System.Drawing.Size(167, 23)
        Me.Lbl_Mains_Nm_V_V1N.TabIndex = 2
        Me.Lbl_Mains_Nm_V_V1N.Text = "V1-N"
        Me.Lbl_Mains_Nm_V_V1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.TblLytPnl_Main_Q.Location = New System.Drawing.Point(562, 152)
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
        'TblLytPnl_Main_Cur
        '
        Me.TblLytPnl_Main_Cur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Cur.ColumnCount = 4
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I3, 2, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I2, 1, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_I1, 0, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I3, 2, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I2, 1, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_I1, 0, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_IN, 3, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_IN, 3, 1)
        Me.TblLytPnl_Main_Cur.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Main_Cur.Location = New System.Drawing.Point(562, 350)
        Me.TblLytPnl_Main_Cur.Name = "TblLytPnl_Main_Cur"
        Me.TblLytPnl_Main_Cur.RowCount = 2
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.Size = New System.Drawing.Size(525, 50)
        Me.TblLytPnl_Main_Cur.TabIndex = 3
        '
        'Lbl_Mains_Val_A_I3
        '
        Me.Lbl_Mains_Val_A_I3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_I3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_A_I3.Location = New System.Drawing.Point(266, 25)
        Me.Lbl_Mains_Val_A_I3.Name = "Lbl_Mains_Val_A_I3"
        Me.Lbl_Mains_Val_A_I3.Size = New System.Drawing.Size(124, 24)
        Me.Lbl_Mains_Val_A_I3.TabIndex = 7
        Me.Lbl_Mains_Val_A_I3.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_I3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_I2
        '
        Me.Lbl_Mains_Val_A_I2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_I2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    End Sub

End Class
End Namespace
