Namespace D9001D
Partial Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()


        '
        'Lbl_Mains_Nm_kVA_L1
        '
        Me.Lbl_Mains_Nm_kVA_L1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_Nm_kVA_L1.Name = "Lbl_Mains_Nm_kVA_L1"
        Me.Lbl_Mains_Nm_kVA_L1.Size = New System.Drawing.Size(99, 23)
        Me.Lbl_Mains_Nm_kVA_L1.TabIndex = 2
        Me.Lbl_Mains_Nm_kVA_L1.Text = "L1"
        Me.Lbl_Mains_Nm_kVA_L1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Main_Pf
        '
        Me.TblLytPnl_Main_Pf.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Main_Pf.ColumnCount = 4
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 105.0!))
        Me.TblLytPnl_Main_Pf.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 309.0!))
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_L3, 2, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_L1, 0, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_L2, 1, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Nm_Pf_Tot, 3, 0)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_L1, 0, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_L2, 1, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_Tot, 3, 1)
        Me.TblLytPnl_Main_Pf.Controls.Add(Me.Lbl_Mains_Val_Pf_L3, 2, 1)
        Me.TblLytPnl_Main_Pf.Location = New System.Drawing.Point(465, 352)
        Me.TblLytPnl_Main_Pf.Name = "TblLytPnl_Main_Pf"
        Me.TblLytPnl_Main_Pf.RowCount = 2
        Me.TblLytPnl_Main_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Pf.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Main_Pf.Size = New System.Drawing.Size(425, 50)
        Me.TblLytPnl_Main_Pf.TabIndex = 40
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
        Me.Lbl_Mains_Val_Pf_L3.Location = New System.Drawing.Point(216, 25)
        Me.Lbl_Mains_Val_Pf_L3.Name = "Lbl_Mains_Val_Pf_L3"
        Me.Lbl_Mains_Val_Pf_L3.Size = New System.Drawing.Size(99, 24)
        Me.Lbl_Mains_Val_Pf_L3.TabIndex = 7
        Me.Lbl_Mains_Val_Pf_L3.Text = "0.00"
        Me.Lbl_Mains_Val_Pf_L3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Pf
        '
        Me.Lbl_Mains_Cap_Pf.BackColor = System.Drawing.Color.CornflowerBlue
        Me.Lbl_Mains_Cap_Pf.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Pf.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_Pf.Location = New System.Drawing.Point(465, 322)
        Me.Lbl_Mains_Cap_Pf.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Pf.Name = "Lbl_Mains_Cap_Pf"
        Me.Lbl_Mains_Cap_Pf.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_Pf.TabIndex = 45
        Me.Lbl_Mains_Cap_Pf.Text = "Power Factor"
        Me.Lbl_Mains_Cap_Pf.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_S
        '
        Me.Lbl_Mains_Cap_S.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_S.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_S.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_S.Location = New System.Drawing.Point(465, 222)
        Me.Lbl_Mains_Cap_S.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_S.Name = "Lbl_Mains_Cap_S"
        Me.Lbl_Mains_Cap_S.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_S.TabIndex = 46
        Me.Lbl_Mains_Cap_S.Text = "Apparent  Power (S)"
        Me.Lbl_Mains_Cap_S.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_Q
        '
        Me.Lbl_Mains_Cap_Q.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_Q.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_Q.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_Q.Location = New System.Drawing.Point(465, 122)
        Me.Lbl_Mains_Cap_Q.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_Q.Name = "Lbl_Mains_Cap_Q"
        Me.Lbl_Mains_Cap_Q.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_Q.TabIndex = 43
        Me.Lbl_Mains_Cap_Q.Text = "Reactive Power (Q)"
        Me.Lbl_Mains_Cap_Q.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_P
        '
        Me.Lbl_Mains_Cap_P.BackColor = System.Drawing.Color.YellowGreen
        Me.Lbl_Mains_Cap_P.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_P.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Mains_Cap_P.Location = New System.Drawing.Point(465, 22)
        Me.Lbl_Mains_Cap_P.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_P.Name = "Lbl_Mains_Cap_P"
        Me.Lbl_Mains_Cap_P.Size = New System.Drawing.Size(425, 25)
        Me.Lbl_Mains_Cap_P.TabIndex = 44
        Me.Lbl_Mains_Cap_P.Text = "Active Power (P)"
        Me.Lbl_Mains_Cap_P.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_VoltIm, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_CurrImb, 1, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val_VoltImb, 0, 1)
        Me.TableLayoutPanel1.Controls.Add(Me.Lbl_Mains_Val_CurrImb, 1, 1)
        Me.TableLayoutPanel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(19, 449)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 2
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(400, 50)
        Me.TableLayoutPanel1.TabIndex = 37
        '
        'Lbl_Mains_VoltIm
        '
        Me.Lbl_Mains_VoltIm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_VoltIm.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_VoltIm.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Mains_VoltIm.Name = "Lbl_Mains_VoltIm"
        Me.Lbl_Mains_VoltIm.Size = New System.Drawing.Size(192, 23)
        Me.Lbl_Mains_VoltIm.TabIndex = 2
        Me.Lbl_Mains_VoltIm.Text = "Volt Imbalance"
        Me.Lbl_Mains_VoltIm.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_CurrImb
        '
        Me.Lbl_Mains_CurrImb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_CurrImb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_CurrImb.Location = New System.Drawing.Point(203, 1)
        Me.Lbl_Mains_CurrImb.Name = "Lbl_Mains_CurrImb"
        Me.Lbl_Mains_CurrImb.Size = New System.Drawing.Size(193, 23)
        Me.Lbl_Mains_CurrImb.TabIndex = 3
        Me.Lbl_Mains_CurrImb.Text = "Currrent Imbalance"
        Me.Lbl_Mains_CurrImb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_VoltImb
        '
        Me.Lbl_Mains_Val_VoltImb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_VoltImb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_VoltImb.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Mains_Val_VoltImb.Name = "Lbl_Mains_Val_VoltImb"
        Me.Lbl_Mains_Val_VoltImb.Size = New System.Drawing.Size(192, 24)
        Me.Lbl_Mains_Val_VoltImb.TabIndex = 9
        Me.Lbl_Mains_Val_VoltImb.Text = "0.0 %"
        Me.Lbl_Mains_Val_VoltImb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_CurrImb
        '
        Me.Lbl_Mains_Val_CurrImb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_CurrImb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_CurrImb.Location = New System.Drawing.Point(203, 25)
        Me.Lbl_Mains_Val_CurrImb.Name = "Lbl_Mains_Val_CurrImb"
        Me.Lbl_Mains_Val_CurrImb.Size = New System.Drawing.Size(193, 24)
        Me.Lbl_Mains_Val_CurrImb.TabIndex = 10
        Me.Lbl_Mains_Val_CurrImb.Text = "0.0 %"
        Me.Lbl_Mains_Val_CurrImb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_VoltImb_CurrImb
        '
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.BackColor = System.Drawing.Color.CadetBlue
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.Location = New System.Drawing.Point(19, 419)
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.Name = "Lbl_Mains_Cap_VoltImb_CurrImb"
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.TabIndex = 38
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.Text = "Voltage Imbalance / Current Imbalance"
        Me.Lbl_Mains_Cap_VoltImb_CurrImb.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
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
        Me.TblLytPnl_Main_PhtPh.Location = New System.Drawing.Point(19, 150)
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
        Me.Lbl_Mains_Cap_PhtPh.BackColor = System.Drawing.Color.SkyBlue
        Me.Lbl_Mains_Cap_PhtPh.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtPh.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtPh.Location = New System.Drawing.Point(19, 120)
        Me.Lbl_Mains_Cap_PhtPh.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtPh.Name = "Lbl_Mains_Cap_PhtPh"
        Me.Lbl_Mains_Cap_PhtPh.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_PhtPh.TabIndex = 16
        Me.Lbl_Mains_Cap_PhtPh.Text = "Phase To Phase Voltages"
        Me.Lbl_Mains_Cap_PhtPh.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Cap_PhtN
        '
        Me.Lbl_Mains_Cap_PhtN.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Mains_Cap_PhtN.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Mains_Cap_PhtN.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Cap_PhtN.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Mains_Cap_PhtN.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Mains_Cap_PhtN.Name = "Lbl_Mains_Cap_PhtN"
        Me.Lbl_Mains_Cap_PhtN.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Mains_Cap_PhtN.TabIndex = 13
        Me.Lbl_Mains_Cap_PhtN.Text = "Phase To Neutral Voltages"
        Me.Lbl_Mains_Cap_PhtN.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Time
        '
        Me.TabPg_Time.Controls.Add(Me.GrpBx_Cnfg_Mdl_TimeAdj)
        Me.TabPg_Time.Controls.Add(Me.TblLytPnl_Time)
        Me.TabPg_Time.Controls.Add(Me.Lbl_Time)
        Me.TabPg_Time.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Time.Name = "TabPg_Time"
        Me.TabPg_Time.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Time.TabIndex = 9
        Me.TabPg_Time.Text = "Time"
        Me.TabPg_Time.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Mdl_TimeAdj
        '
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Me.TblLytPnl_Cnfg_Gnrl_Time_1)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Controls.Add(Me.Btn_Cnfg_Mdl_TimeAdj)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(19, 118)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Name = "GrpBx_Cnfg_Mdl_TimeAdj"
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(400, 130)
        Me.GrpBx_Cnfg_Mdl_TimeAdj.TabIndex = 39
        Me.GrpBx_Cnfg_Mdl_TimeAdj.TabStop = False
        Me.GrpBx_Cnfg_Mdl_TimeAdj.Text = "Device Time Adjust"
        '
        'TblLytPnl_Cnfg_Gnrl_Time_1
        '
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnCount = 3
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.DtTmPckr_Cnfg_MdDate, 1, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.DtTmPckr_Cnfg_MdTime, 2, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.RdBtn_Cnfg_MdUsrTm, 0, 1)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Controls.Add(Me.RdBtn_Cnfg_MdPcTm, 0, 0)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Location = New System.Drawing.Point(10, 22)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Name = "TblLytPnl_Cnfg_Gnrl_Time_1"
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowCount = 2
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.Size = New System.Drawing.Size(300, 60)
        Me.TblLytPnl_Cnfg_Gnrl_Time_1.TabIndex = 1
        '
        'DtTmPckr_Cnfg_MdDate
        '
        Me.DtTmPckr_Cnfg_MdDate.CustomFormat = "dd.MM.yyyy"
        Me.DtTmPckr_Cnfg_MdDate.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_MdDate.Format = System.Windows.Forms.DateTimePickerFormat.Custom
        Me.DtTmPckr_Cnfg_MdDate.Location = New System.Drawing.Point(123, 33)
        Me.DtTmPckr_Cnfg_MdDate.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdDate.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdDate.Name = "DtTmPckr_Cnfg_MdDate"
        Me.DtTmPckr_Cnfg_MdDate.ShowUpDown = True
        Me.DtTmPckr_Cnfg_MdDate.Size = New System.Drawing.Size(84, 20)
        Me.DtTmPckr_Cnfg_MdDate.TabIndex = 3
        Me.DtTmPckr_Cnfg_MdDate.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'DtTmPckr_Cnfg_MdTime
        '
        Me.DtTmPckr_Cnfg_MdTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DtTmPckr_Cnfg_MdTime.Format = System.Windows.Forms.DateTimePickerFormat.Time
        Me.DtTmPckr_Cnfg_MdTime.Location = New System.Drawing.Point(213, 33)
        Me.DtTmPckr_Cnfg_MdTime.MaxDate = New Date(2128, 12, 31, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdTime.MinDate = New Date(2000, 1, 1, 0, 0, 0, 0)
        Me.DtTmPckr_Cnfg_MdTime.Name = "DtTmPckr_Cnfg_MdTime"
        Me.DtTmPckr_Cnfg_MdTime.ShowUpDown = True
        Me.DtTmPckr_Cnfg_MdTime.Size = New System.Drawing.Size(84, 20)
        Me.DtTmPckr_Cnfg_MdTime.TabIndex = 4
        Me.DtTmPckr_Cnfg_MdTime.Value = New Date(2000, 1, 1, 1, 0, 0, 0)
        '
        'RdBtn_Cnfg_MdUsrTm
        '
        Me.RdBtn_Cnfg_MdUsrTm.AutoSize = True
        Me.RdBtn_Cnfg_MdUsrTm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdBtn_Cnfg_MdUsrTm.Location = New System.Drawing.Point(3, 33)
        Me.RdBtn_Cnfg_MdUsrTm.Name = "RdBtn_Cnfg_MdUsrTm"
        Me.RdBtn_Cnfg_MdUsrTm.Size = New System.Drawing.Size(114, 24)
        Me.RdBtn_Cnfg_MdUsrTm.TabIndex = 2
        Me.RdBtn_Cnfg_MdUsrTm.Text = "User Time"
        Me.RdBtn_Cnfg_MdUsrTm.UseVisualStyleBackColor = True
        '
        'RdBtn_Cnfg_MdPcTm
        '
        Me.RdBtn_Cnfg_MdPcTm.AutoSize = True
        Me.RdBtn_Cnfg_MdPcTm.Checked = True
        Me.RdBtn_Cnfg_MdPcTm.Dock = System.Windows.Forms.DockStyle.Fill
        Me.RdBtn_Cnfg_MdPcTm.Location = New System.Drawing.Point(3, 3)
        Me.RdBtn_Cnfg_MdPcTm.Name = "RdBtn_Cnfg_MdPcTm"
        Me.RdBtn_Cnfg_MdPcTm.Size = New System.Drawing.Size(114, 24)
        Me.RdBtn_Cnfg_MdPcTm.TabIndex = 0
        Me.RdBtn_Cnfg_MdPcTm.TabStop = True
        Me.RdBtn_Cnfg_MdPcTm.Text = "PC Time"
        Me.RdBtn_Cnfg_MdPcTm.UseVisualStyleBackColor = True
        '
        'Btn_Cnfg_Mdl_TimeAdj
        '
        Me.Btn_Cnfg_Mdl_TimeAdj.Location = New System.Drawing.Point(129, 94)
        Me.Btn_Cnfg_Mdl_TimeAdj.Name = "Btn_Cnfg_Mdl_TimeAdj"
        Me.Btn_Cnfg_Mdl_TimeAdj.Size = New System.Drawing.Size(90, 24)
        Me.Btn_Cnfg_Mdl_TimeAdj.TabIndex = 1
        Me.Btn_Cnfg_Mdl_TimeAdj.Text = "Set"
        Me.Btn_Cnfg_Mdl_TimeAdj.UseVisualStyleBackColor = True
        '
        'TblLytPnl_Time
        '
        Me.TblLytPnl_Time.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Time.ColumnCount = 3
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Sec, 2, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Min, 1, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Val_Hour, 0, 1)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Sec, 2, 0)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Min, 1, 0)
        Me.TblLytPnl_Time.Controls.Add(Me.Lbl_Time_Nm_Hour, 0, 0)
        Me.TblLytPnl_Time.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLytPnl_Time.Location = New System.Drawing.Point(19, 53)
        Me.TblLytPnl_Time.Name = "TblLytPnl_Time"
        Me.TblLytPnl_Time.RowCount = 2
        Me.TblLytPnl_Time.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Time.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Time.Size = New System.Drawing.Size(400, 50)
        Me.TblLytPnl_Time.TabIndex = 38
        '
        'Lbl_Time_Val_Sec
        '
        Me.Lbl_Time_Val_Sec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Sec.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Time_Val_Sec.Name = "Lbl_Time_Val_Sec"
        Me.Lbl_Time_Val_Sec.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Sec.TabIndex = 7
        Me.Lbl_Time_Val_Sec.Text = "- -"
        Me.Lbl_Time_Val_Sec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Val_Min
        '
        Me.Lbl_Time_Val_Min.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Min.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Time_Val_Min.Name = "Lbl_Time_Val_Min"
        Me.Lbl_Time_Val_Min.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Min.TabIndex = 6
        Me.Lbl_Time_Val_Min.Text = "- -"
        Me.Lbl_Time_Val_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Val_Hour
        '
        Me.Lbl_Time_Val_Hour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Val_Hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Time_Val_Hour.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Time_Val_Hour.Name = "Lbl_Time_Val_Hour"
        Me.Lbl_Time_Val_Hour.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Time_Val_Hour.TabIndex = 5
        Me.Lbl_Time_Val_Hour.Text = "- -"
        Me.Lbl_Time_Val_Hour.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Sec
        '
        Me.Lbl_Time_Nm_Sec.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Sec.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Time_Nm_Sec.Location = New System.Drawing.Point(270, 1)
        Me.Lbl_Time_Nm_Sec.Name = "Lbl_Time_Nm_Sec"
        Me.Lbl_Time_Nm_Sec.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Time_Nm_Sec.TabIndex = 4
        Me.Lbl_Time_Nm_Sec.Text = "Second"
        Me.Lbl_Time_Nm_Sec.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Min
        '
        Me.Lbl_Time_Nm_Min.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Min.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold)
        Me.Lbl_Time_Nm_Min.Location = New System.Drawing.Point(137, 1)
        Me.Lbl_Time_Nm_Min.Name = "Lbl_Time_Nm_Min"
        Me.Lbl_Time_Nm_Min.Size = New System.Drawing.Size(126, 23)
        Me.Lbl_Time_Nm_Min.TabIndex = 3
        Me.Lbl_Time_Nm_Min.Text = "Minute"
        Me.Lbl_Time_Nm_Min.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Time_Nm_Hour
        '
        Me.Lbl_Time_Nm_Hour.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Time_Nm_Hour.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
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
        Me.Lbl_Time.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Time.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Time.Name = "Lbl_Time"
        Me.Lbl_Time.Size = New System.Drawing.Size(400, 25)
        Me.Lbl_Time.TabIndex = 37
        Me.Lbl_Time.Text = "Time"
        Me.Lbl_Time.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Engine
        '
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel3)
        Me.TabPg_Engine.Controls.Add(Me.Label10)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_p1p3)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel10)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_DiffT_24_34)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel2)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_DiffT_23_14)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel9)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_t1_t5)
        Me.TabPg_Engine.Controls.Add(Me.TableLayoutPanel4)
        Me.TabPg_Engine.Controls.Add(Me.Lbl_Mains_Cap_DiffT_12_13)
        Me.TabPg_Engine.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Engine.Name = "TabPg_Engine"
        Me.TabPg_Engine.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_Engine.TabIndex = 6
        Me.TabPg_Engine.Text = "Compressor"
        Me.TabPg_Engine.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 3
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Val_B_P2_P3, 2, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Val_B_P1_P3, 1, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Val_B_P1_P2, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Nm_B_P2_P3, 2, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Nm_B_P1_P3, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Mains_Nm_B_P1_P2, 0, 0)
        Me.TableLayoutPanel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(492, 149)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(400, 50)
        Me.TableLayoutPanel3.TabIndex = 53
        '
        'Lbl_Mains_Val_B_P2_P3
        '
        Me.Lbl_Mains_Val_B_P2_P3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P2_P3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P2_P3.Location = New System.Drawing.Point(270, 25)
        Me.Lbl_Mains_Val_B_P2_P3.Name = "Lbl_Mains_Val_B_P2_P3"
        Me.Lbl_Mains_Val_B_P2_P3.Size = New System.Drawing.Size(126, 24)
        Me.Lbl_Mains_Val_B_P2_P3.TabIndex = 7
        Me.Lbl_Mains_Val_B_P2_P3.Text = "0.0 Bar"
        Me.Lbl_Mains_Val_B_P2_P3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Mains_Val_B_P1_P3
        '
        Me.Lbl_Mains_Val_B_P1_P3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Mains_Val_B_P1_P3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Mains_Val_B_P1_P3.Location = New System.Drawing.Point(137, 25)
        Me.Lbl_Mains_Val_B_P1_P3.Name = "Lbl_Mains_Val_B_P1_P3"
    End Sub

End Class
End Namespace
