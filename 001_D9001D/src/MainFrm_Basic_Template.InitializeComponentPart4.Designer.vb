Namespace D9001D
Partial Class MainFrm_Basic_Template
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        '
        'TblLytPnl_Main_P
        '
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_P.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_Tot, 3, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_Tot, 3, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_L3, 2, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_L2, 1, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Val_kW_L1, 0, 1)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_L3, 2, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_L2, 1, 0)
        Me.TblLytPnl_Main_P.Controls.Add(Me.Lbl_Mains_Nm_kW_L1, 0, 0)
        Me.TblLytPnl_Main_P.Location = New System.Drawing.Point(350, 50)
        Me.TblLytPnl_Main_P.Name = "TblLytPnl_Main_P"
        Me.TblLytPnl_Main_P.RowCount = 2
        Me.TblLytPnl_Main_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_P.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_P.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_P.TabIndex = 0
        '
        'Lbl_Mains_Val_kW_Tot
        '
        Me.Lbl_Mains_Val_kW_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kW_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val_kW_Tot.Name = "Lbl_Mains_Val_kW_Tot"
        Me.Lbl_Mains_Val_kW_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kW_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_kW_Tot.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_Tot
        '
        Me.Lbl_Mains_Nm_kW_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kW_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_Nm_kW_Tot.Name = "Lbl_Mains_Nm_kW_Tot"
        Me.Lbl_Mains_Nm_kW_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kW_Tot.TabIndex = 5
        Me.Lbl_Mains_Nm_kW_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_L3
        '
        Me.Lbl_Mains_Val_kW_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kW_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_kW_L3.Name = "Lbl_Mains_Val_kW_L3"
        Me.Lbl_Mains_Val_kW_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kW_L3.TabIndex = 7
        Me.Lbl_Mains_Val_kW_L3.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_L2
        '
        Me.Lbl_Mains_Val_kW_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kW_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_kW_L2.Name = "Lbl_Mains_Val_kW_L2"
        Me.Lbl_Mains_Val_kW_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kW_L2.TabIndex = 6
        Me.Lbl_Mains_Val_kW_L2.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kW_L1
        '
        Me.Lbl_Mains_Val_kW_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kW_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kW_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kW_L1.Name = "Lbl_Mains_Val_kW_L1"
        Me.Lbl_Mains_Val_kW_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kW_L1.TabIndex = 5
        Me.Lbl_Mains_Val_kW_L1.Text = "0.0 kW"
        Me.Lbl_Mains_Val_kW_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_L3
        '
        Me.Lbl_Mains_Nm_kW_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kW_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_kW_L3.Name = "Lbl_Mains_Nm_kW_L3"
        Me.Lbl_Mains_Nm_kW_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kW_L3.TabIndex = 4
        Me.Lbl_Mains_Nm_kW_L3.Text = "L3"
        Me.Lbl_Mains_Nm_kW_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_L2
        '
        Me.Lbl_Mains_Nm_kW_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kW_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_kW_L2.Name = "Lbl_Mains_Nm_kW_L2"
        Me.Lbl_Mains_Nm_kW_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kW_L2.TabIndex = 3
        Me.Lbl_Mains_Nm_kW_L2.Text = "L2"
        Me.Lbl_Mains_Nm_kW_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kW_L1
        '
        Me.Lbl_Mains_Nm_kW_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kW_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kW_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kW_L1.Name = "Lbl_Mains_Nm_kW_L1"
        Me.Lbl_Mains_Nm_kW_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kW_L1.TabIndex = 2
        Me.Lbl_Mains_Nm_kW_L1.Text = "L1"
        Me.Lbl_Mains_Nm_kW_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_PhtN
        '
        Me.TblLytPnl_Main_PhtN.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_PhtN.ColumnCount = 3
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Main_PhtN.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_L3N, 2, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_L2N, 1, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Val_V_L1N, 0, 1)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_L3N, 2, 0)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_L2N, 1, 0)
        Me.TblLytPnl_Main_PhtN.Controls.Add(Me.Lbl_Mains_Nm_V_L1N, 0, 0)
        Me.TblLytPnl_Main_PhtN.Location = New System.Drawing.Point(15, 50)
        Me.TblLytPnl_Main_PhtN.Name = "TblLytPnl_Main_PhtN"
        Me.TblLytPnl_Main_PhtN.RowCount = 2
        Me.TblLytPnl_Main_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtN.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtN.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Main_PhtN.TabIndex = 0
        '
        'Lbl_Mains_Val_V_L3N
        '
        Me.Lbl_Mains_Val_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_L3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_V_L3N.Location = New System.Drawing.Point(214, 25)
        Me.Lbl_Mains_Val_V_L3N.Name = "Lbl_Mains_Val_V_L3N"
        Me.Lbl_Mains_Val_V_L3N.Size = New System.Drawing.Size(101, 24)
        Me.Lbl_Mains_Val_V_L3N.TabIndex = 7
        Me.Lbl_Mains_Val_V_L3N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_L2N
        '
        Me.Lbl_Mains_Val_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_L2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_V_L2N.Location = New System.Drawing.Point(109, 25)
        Me.Lbl_Mains_Val_V_L2N.Name = "Lbl_Mains_Val_V_L2N"
        Me.Lbl_Mains_Val_V_L2N.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Mains_Val_V_L2N.TabIndex = 6
        Me.Lbl_Mains_Val_V_L2N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_L1N
        '
        Me.Lbl_Mains_Val_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_L1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_V_L1N.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_V_L1N.Name = "Lbl_Mains_Val_V_L1N"
        Me.Lbl_Mains_Val_V_L1N.Size = New System.Drawing.Size(98, 24)
        Me.Lbl_Mains_Val_V_L1N.TabIndex = 5
        Me.Lbl_Mains_Val_V_L1N.Tag = ""
        Me.Lbl_Mains_Val_V_L1N.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_L3N
        '
        Me.Lbl_Mains_Nm_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_L3N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_V_L3N.Location = New System.Drawing.Point(214, 1)
        Me.Lbl_Mains_Nm_V_L3N.Name = "Lbl_Mains_Nm_V_L3N"
        Me.Lbl_Mains_Nm_V_L3N.Size = New System.Drawing.Size(101, 23)
        Me.Lbl_Mains_Nm_V_L3N.TabIndex = 4
        Me.Lbl_Mains_Nm_V_L3N.Text = "L3-N"
        Me.Lbl_Mains_Nm_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_L2N
        '
        Me.Lbl_Mains_Nm_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_L2N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_V_L2N.Location = New System.Drawing.Point(109, 1)
        Me.Lbl_Mains_Nm_V_L2N.Name = "Lbl_Mains_Nm_V_L2N"
        Me.Lbl_Mains_Nm_V_L2N.Size = New System.Drawing.Size(98, 23)
        Me.Lbl_Mains_Nm_V_L2N.TabIndex = 3
        Me.Lbl_Mains_Nm_V_L2N.Text = "L2-N"
        Me.Lbl_Mains_Nm_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_L1N
        '
        Me.Lbl_Mains_Nm_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_L1N.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_V_L1N.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_V_L1N.Name = "Lbl_Mains_Nm_V_L1N"
        Me.Lbl_Mains_Nm_V_L1N.Size = New System.Drawing.Size(98, 23)
        Me.Lbl_Mains_Nm_V_L1N.TabIndex = 2
        Me.Lbl_Mains_Nm_V_L1N.Text = "L1-N"
        Me.Lbl_Mains_Nm_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_PhtPh
        '
        Me.TblLytPnl_Main_PhtPh.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_PhtPh.ColumnCount = 3
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_PhtPh.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_L31, 2, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_L21, 1, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Val_V_L12, 0, 1)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_L31, 2, 0)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_L13, 1, 0)
        Me.TblLytPnl_Main_PhtPh.Controls.Add(Me.Lbl_Mains_Nm_V_L12, 0, 0)
        Me.TblLytPnl_Main_PhtPh.Location = New System.Drawing.Point(15, 150)
        Me.TblLytPnl_Main_PhtPh.Name = "TblLytPnl_Main_PhtPh"
        Me.TblLytPnl_Main_PhtPh.RowCount = 2
        Me.TblLytPnl_Main_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtPh.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_PhtPh.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Main_PhtPh.TabIndex = 0
        '
        'Lbl_Mains_Val_V_L31
        '
        Me.Lbl_Mains_Val_V_L31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_V_L31.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_V_L31.Name = "Lbl_Mains_Val_V_L31"
        Me.Lbl_Mains_Val_V_L31.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_V_L31.TabIndex = 7
        Me.Lbl_Mains_Val_V_L31.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_L31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_L21
        '
        Me.Lbl_Mains_Val_V_L21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_L21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_V_L21.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_V_L21.Name = "Lbl_Mains_Val_V_L21"
        Me.Lbl_Mains_Val_V_L21.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_V_L21.TabIndex = 6
        Me.Lbl_Mains_Val_V_L21.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_L21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_V_L12
        '
        Me.Lbl_Mains_Val_V_L12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_V_L12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_V_L12.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_V_L12.Name = "Lbl_Mains_Val_V_L12"
        Me.Lbl_Mains_Val_V_L12.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_V_L12.TabIndex = 5
        Me.Lbl_Mains_Val_V_L12.Text = "0.0 V"
        Me.Lbl_Mains_Val_V_L12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_L31
        '
        Me.Lbl_Mains_Nm_V_L31.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_V_L31.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_V_L31.Name = "Lbl_Mains_Nm_V_L31"
        Me.Lbl_Mains_Nm_V_L31.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_V_L31.TabIndex = 4
        Me.Lbl_Mains_Nm_V_L31.Text = "L3-1"
        Me.Lbl_Mains_Nm_V_L31.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_L13
        '
        Me.Lbl_Mains_Nm_V_L13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_L13.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_V_L13.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_V_L13.Name = "Lbl_Mains_Nm_V_L13"
        Me.Lbl_Mains_Nm_V_L13.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_V_L13.TabIndex = 3
        Me.Lbl_Mains_Nm_V_L13.Text = "L2-3"
        Me.Lbl_Mains_Nm_V_L13.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_V_L12
        '
        Me.Lbl_Mains_Nm_V_L12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_V_L12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_V_L12.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_V_L12.Name = "Lbl_Mains_Nm_V_L12"
        Me.Lbl_Mains_Nm_V_L12.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_V_L12.TabIndex = 2
        Me.Lbl_Mains_Nm_V_L12.Text = "L1-2"
        Me.Lbl_Mains_Nm_V_L12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtPh
        '
        Me.Lbl_Mains_Cap_PhtPh.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtPh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_PhtPh.Location = New System.Drawing.Point(15, 120)
        Me.Lbl_Mains_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtPh.Name = "Lbl_Mains_Cap_PhtPh"
        Me.Lbl_Mains_Cap_PhtPh.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Mains_Cap_PhtPh.TabIndex = 2
        Me.Lbl_Mains_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Mains_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Q
        '
        Me.TblLytPnl_Main_Q.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Q.ColumnCount = 4
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Q.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_Tot, 3, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_Tot, 3, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_L3, 2, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_L2, 1, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Val_kVAr_L1, 0, 1)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_L3, 2, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_L2, 1, 0)
        Me.TblLytPnl_Main_Q.Controls.Add(Me.Lbl_Mains_Nm_kVAr_L1, 0, 0)
        Me.TblLytPnl_Main_Q.Location = New System.Drawing.Point(350, 150)
        Me.TblLytPnl_Main_Q.Name = "TblLytPnl_Main_Q"
        Me.TblLytPnl_Main_Q.RowCount = 2
        Me.TblLytPnl_Main_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Q.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Q.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_Q.TabIndex = 0
        '
        'Lbl_Mains_Nm_kVAr_Tot
        '
        Me.Lbl_Mains_Nm_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVAr_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_Nm_kVAr_Tot.Name = "Lbl_Mains_Nm_kVAr_Tot"
        Me.Lbl_Mains_Nm_kVAr_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVAr_Tot.TabIndex = 5
        Me.Lbl_Mains_Nm_kVAr_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_Tot
        '
        Me.Lbl_Mains_Val_kVAr_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val_kVAr_Tot.Name = "Lbl_Mains_Val_kVAr_Tot"
        Me.Lbl_Mains_Val_kVAr_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_kVAr_Tot.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_L3
        '
        Me.Lbl_Mains_Val_kVAr_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_kVAr_L3.Name = "Lbl_Mains_Val_kVAr_L3"
        Me.Lbl_Mains_Val_kVAr_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_L3.TabIndex = 7
        Me.Lbl_Mains_Val_kVAr_L3.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_L2
        '
        Me.Lbl_Mains_Val_kVAr_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_kVAr_L2.Name = "Lbl_Mains_Val_kVAr_L2"
        Me.Lbl_Mains_Val_kVAr_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_L2.TabIndex = 6
        Me.Lbl_Mains_Val_kVAr_L2.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVAr_L1
        '
        Me.Lbl_Mains_Val_kVAr_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVAr_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVAr_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kVAr_L1.Name = "Lbl_Mains_Val_kVAr_L1"
        Me.Lbl_Mains_Val_kVAr_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVAr_L1.TabIndex = 5
        Me.Lbl_Mains_Val_kVAr_L1.Text = "0.0 kVAr"
        Me.Lbl_Mains_Val_kVAr_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_L3
        '
        Me.Lbl_Mains_Nm_kVAr_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVAr_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_kVAr_L3.Name = "Lbl_Mains_Nm_kVAr_L3"
        Me.Lbl_Mains_Nm_kVAr_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVAr_L3.TabIndex = 4
        Me.Lbl_Mains_Nm_kVAr_L3.Text = "L3"
        Me.Lbl_Mains_Nm_kVAr_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_L2
        '
        Me.Lbl_Mains_Nm_kVAr_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVAr_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_kVAr_L2.Name = "Lbl_Mains_Nm_kVAr_L2"
        Me.Lbl_Mains_Nm_kVAr_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVAr_L2.TabIndex = 3
        Me.Lbl_Mains_Nm_kVAr_L2.Text = "L2"
        Me.Lbl_Mains_Nm_kVAr_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVAr_L1
        '
        Me.Lbl_Mains_Nm_kVAr_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVAr_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVAr_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kVAr_L1.Name = "Lbl_Mains_Nm_kVAr_L1"
        Me.Lbl_Mains_Nm_kVAr_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVAr_L1.TabIndex = 2
        Me.Lbl_Mains_Nm_kVAr_L1.Text = "L1"
        Me.Lbl_Mains_Nm_kVAr_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_S
        '
        Me.TblLytPnl_Main_S.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_S.ColumnCount = 4
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_S.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_Tot, 3, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_Tot, 3, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_L3, 2, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_L2, 1, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Val_kVA_L1, 0, 1)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_L3, 2, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_L2, 1, 0)
        Me.TblLytPnl_Main_S.Controls.Add(Me.Lbl_Mains_Nm_kVA_L1, 0, 0)
        Me.TblLytPnl_Main_S.Location = New System.Drawing.Point(350, 250)
        Me.TblLytPnl_Main_S.Name = "TblLytPnl_Main_S"
        Me.TblLytPnl_Main_S.RowCount = 2
        Me.TblLytPnl_Main_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_S.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_S.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_S.TabIndex = 0
        '
        'Lbl_Mains_Val_kVA_Tot
        '
        Me.Lbl_Mains_Val_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val_kVA_Tot.Name = "Lbl_Mains_Val_kVA_Tot"
        Me.Lbl_Mains_Val_kVA_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_Tot.TabIndex = 6
        Me.Lbl_Mains_Val_kVA_Tot.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_Tot
        '
        Me.Lbl_Mains_Nm_kVA_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVA_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_Nm_kVA_Tot.Name = "Lbl_Mains_Nm_kVA_Tot"
        Me.Lbl_Mains_Nm_kVA_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVA_Tot.TabIndex = 7
        Me.Lbl_Mains_Nm_kVA_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_L3
        '
        Me.Lbl_Mains_Val_kVA_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_kVA_L3.Name = "Lbl_Mains_Val_kVA_L3"
        Me.Lbl_Mains_Val_kVA_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_L3.TabIndex = 7
        Me.Lbl_Mains_Val_kVA_L3.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_L2
        '
        Me.Lbl_Mains_Val_kVA_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_kVA_L2.Name = "Lbl_Mains_Val_kVA_L2"
        Me.Lbl_Mains_Val_kVA_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_L2.TabIndex = 6
        Me.Lbl_Mains_Val_kVA_L2.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_kVA_L1
        '
        Me.Lbl_Mains_Val_kVA_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_kVA_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_kVA_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_kVA_L1.Name = "Lbl_Mains_Val_kVA_L1"
        Me.Lbl_Mains_Val_kVA_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_kVA_L1.TabIndex = 5
        Me.Lbl_Mains_Val_kVA_L1.Text = "0.0 kVA"
        Me.Lbl_Mains_Val_kVA_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_L3
        '
        Me.Lbl_Mains_Nm_kVA_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVA_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_kVA_L3.Name = "Lbl_Mains_Nm_kVA_L3"
        Me.Lbl_Mains_Nm_kVA_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVA_L3.TabIndex = 4
        Me.Lbl_Mains_Nm_kVA_L3.Text = "L3"
        Me.Lbl_Mains_Nm_kVA_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_L2
        '
        Me.Lbl_Mains_Nm_kVA_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVA_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_kVA_L2.Name = "Lbl_Mains_Nm_kVA_L2"
        Me.Lbl_Mains_Nm_kVA_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVA_L2.TabIndex = 3
        Me.Lbl_Mains_Nm_kVA_L2.Text = "L2"
        Me.Lbl_Mains_Nm_kVA_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_kVA_L1
        '
        Me.Lbl_Mains_Nm_kVA_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_kVA_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_kVA_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kVA_L1.Name = "Lbl_Mains_Nm_kVA_L1"
        Me.Lbl_Mains_Nm_kVA_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVA_L1.TabIndex = 2
        Me.Lbl_Mains_Nm_kVA_L1.Text = "L1"
        Me.Lbl_Mains_Nm_kVA_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Cur
        '
        Me.TblLytPnl_Main_Cur.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Cur.ColumnCount = 3
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Cur.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_L3, 2, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_L2, 1, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Val_A_L1, 0, 1)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_L3, 2, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_L2, 1, 0)
        Me.TblLytPnl_Main_Cur.Controls.Add(Me.Lbl_Mains_Nm_A_L1, 0, 0)
        Me.TblLytPnl_Main_Cur.Location = New System.Drawing.Point(15, 250)
        Me.TblLytPnl_Main_Cur.Name = "TblLytPnl_Main_Cur"
        Me.TblLytPnl_Main_Cur.RowCount = 2
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Cur.Size = New System.Drawing.Size(319, 50)
        Me.TblLytPnl_Main_Cur.TabIndex = 0
        '
        'Lbl_Mains_Val_A_L3
        '
        Me.Lbl_Mains_Val_A_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_A_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_A_L3.Name = "Lbl_Mains_Val_A_L3"
        Me.Lbl_Mains_Val_A_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_A_L3.TabIndex = 7
        Me.Lbl_Mains_Val_A_L3.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_L2
        '
        Me.Lbl_Mains_Val_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_A_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_A_L2.Name = "Lbl_Mains_Val_A_L2"
        Me.Lbl_Mains_Val_A_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_A_L2.TabIndex = 6
        Me.Lbl_Mains_Val_A_L2.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_A_L1
        '
        Me.Lbl_Mains_Val_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_A_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_A_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_A_L1.Name = "Lbl_Mains_Val_A_L1"
        Me.Lbl_Mains_Val_A_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_A_L1.TabIndex = 5
        Me.Lbl_Mains_Val_A_L1.Text = "0.0 A"
        Me.Lbl_Mains_Val_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_L3
        '
        Me.Lbl_Mains_Nm_A_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_A_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_A_L3.Name = "Lbl_Mains_Nm_A_L3"
        Me.Lbl_Mains_Nm_A_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_A_L3.TabIndex = 4
        Me.Lbl_Mains_Nm_A_L3.Text = "L3"
        Me.Lbl_Mains_Nm_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_L2
        '
        Me.Lbl_Mains_Nm_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_A_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_A_L2.Name = "Lbl_Mains_Nm_A_L2"
        Me.Lbl_Mains_Nm_A_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_A_L2.TabIndex = 3
        Me.Lbl_Mains_Nm_A_L2.Text = "L2"
        Me.Lbl_Mains_Nm_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_A_L1
        '
        Me.Lbl_Mains_Nm_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_A_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_A_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_A_L1.Name = "Lbl_Mains_Nm_A_L1"
        Me.Lbl_Mains_Nm_A_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_A_L1.TabIndex = 2
        Me.Lbl_Mains_Nm_A_L1.Text = "L1"
        Me.Lbl_Mains_Nm_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Pf
        '
        Me.TblLytPnl_Main_Pf.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Pf.ColumnCount = 4
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 350.0!))
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_L3, 2, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_L1, 0, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_L2, 1, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_Tot, 3, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_L1, 0, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_L2, 1, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_Tot, 3, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_L3, 2, 1)
        Me.TblLytPnl_Main_Pf.Location = New System.Drawing.Point(350, 350)
        Me.TblLytPnl_Main_Pf.Name = "TblLytPnl_Main_Pf"
        Me.TblLytPnl_Main_Pf.RowCount = 2
        Me.TblLytPnl_Main_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Pf.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_Pf.TabIndex = 0
        '
        'Lbl_Mains_Nm_Pf_L3
        '
        Me.Lbl_Mains_Nm_Pf_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_Pf_L3.Location = New System.Drawing.Point(216, 1)
        Me.Lbl_Mains_Nm_Pf_L3.Name = "Lbl_Mains_Nm_Pf_L3"
        Me.Lbl_Mains_Nm_Pf_L3.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_Pf_L3.TabIndex = 11
        Me.Lbl_Mains_Nm_Pf_L3.Text = "L3"
        Me.Lbl_Mains_Nm_Pf_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_L1
        '
        Me.Lbl_Mains_Nm_Pf_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_Pf_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_Pf_L1.Name = "Lbl_Mains_Nm_Pf_L1"
        Me.Lbl_Mains_Nm_Pf_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_Pf_L1.TabIndex = 8
        Me.Lbl_Mains_Nm_Pf_L1.Text = "L1"
        Me.Lbl_Mains_Nm_Pf_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_L2
        '
        Me.Lbl_Mains_Nm_Pf_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Nm_Pf_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_Pf_L2.Location = New System.Drawing.Point(110, 1)
        Me.Lbl_Mains_Nm_Pf_L2.Name = "Lbl_Mains_Nm_Pf_L2"
        Me.Lbl_Mains_Nm_Pf_L2.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_Pf_L2.TabIndex = 9
        Me.Lbl_Mains_Nm_Pf_L2.Text = "L2"
        Me.Lbl_Mains_Nm_Pf_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Nm_Pf_Tot
        '
        Me.Lbl_Mains_Nm_Pf_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Nm_Pf_Tot.Location = New System.Drawing.Point(322, 1)
        Me.Lbl_Mains_Nm_Pf_Tot.Name = "Lbl_Mains_Nm_Pf_Tot"
        Me.Lbl_Mains_Nm_Pf_Tot.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_Pf_Tot.TabIndex = 4
        Me.Lbl_Mains_Nm_Pf_Tot.Text = "Total"
        Me.Lbl_Mains_Nm_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_L1
        '
        Me.Lbl_Mains_Val_Pf_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_L1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_Pf_L1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_Pf_L1.Name = "Lbl_Mains_Val_Pf_L1"
        Me.Lbl_Mains_Val_Pf_L1.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_Pf_L1.TabIndex = 5
        Me.Lbl_Mains_Val_Pf_L1.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_L2
        '
        Me.Lbl_Mains_Val_Pf_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_L2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_Pf_L2.Location = New System.Drawing.Point(110, 25)
        Me.Lbl_Mains_Val_Pf_L2.Name = "Lbl_Mains_Val_Pf_L2"
        Me.Lbl_Mains_Val_Pf_L2.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_Pf_L2.TabIndex = 6
        Me.Lbl_Mains_Val_Pf_L2.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_L2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_Tot
        '
        Me.Lbl_Mains_Val_Pf_Tot.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Val_Pf_Tot.Location = New System.Drawing.Point(322, 25)
        Me.Lbl_Mains_Val_Pf_Tot.Name = "Lbl_Mains_Val_Pf_Tot"
        Me.Lbl_Mains_Val_Pf_Tot.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_Pf_Tot.TabIndex = 8
        Me.Lbl_Mains_Val_Pf_Tot.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_Pf_L3
        '
        Me.Lbl_Mains_Val_Pf_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_Pf_L3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))

    End Sub

End Class
End Namespace
