Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks

Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponentPart3()
        '
        'Lbl_Chn1_Tn_Cap
        '
        Me.Lbl_Chn1_Tn_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_Tn_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_Tn_Cap.Location = New System.Drawing.Point(772, 1)
        Me.Lbl_Chn1_Tn_Cap.Name = "Lbl_Chn1_Tn_Cap"
        Me.Lbl_Chn1_Tn_Cap.Size = New System.Drawing.Size(124, 33)
        Me.Lbl_Chn1_Tn_Cap.TabIndex = 11
        Me.Lbl_Chn1_Tn_Cap.Text = "Tangent (Tn)"
        Me.Lbl_Chn1_Tn_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_Q_Val
        '
        Me.Lbl_Chn1_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn1_Q_Val.Name = "Lbl_Chn1_Q_Val"
        Me.Lbl_Chn1_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn1_Q_Val.TabIndex = 12
        Me.Lbl_Chn1_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn1_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_S_Val
        '
        Me.Lbl_Chn1_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn1_S_Val.Name = "Lbl_Chn1_S_Val"
        Me.Lbl_Chn1_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn1_S_Val.TabIndex = 13
        Me.Lbl_Chn1_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn1_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_PF_Val
        '
        Me.Lbl_Chn1_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn1_PF_Val.Name = "Lbl_Chn1_PF_Val"
        Me.Lbl_Chn1_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn1_PF_Val.TabIndex = 14
        Me.Lbl_Chn1_PF_Val.Text = "0.000"
        Me.Lbl_Chn1_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn1_Tn_Val
        '
        Me.Lbl_Chn1_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn1_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn1_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn1_Tn_Val.Name = "Lbl_Chn1_Tn_Val"
        Me.Lbl_Chn1_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn1_Tn_Val.TabIndex = 15
        Me.Lbl_Chn1_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn1_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_1_1
        '
        Me.Lbl_Channel_1_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_1_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_1_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_1_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_1_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_1_1.Name = "Lbl_Channel_1_1"
        Me.Lbl_Channel_1_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_1_1.TabIndex = 15
        Me.Lbl_Channel_1_1.Text = "Channel 1"
        Me.Lbl_Channel_1_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel2
        '
        Me.TabPg_Channel2.Controls.Add(Me.TblLyoutPnl_Channel2_2)
        Me.TabPg_Channel2.Controls.Add(Me.Lbl_Channel_2_2)
        Me.TabPg_Channel2.Controls.Add(Me.TblLyoutPnl_Channel2_1)
        Me.TabPg_Channel2.Controls.Add(Me.Lbl_Channel_2_1)
        Me.TabPg_Channel2.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel2.Name = "TabPg_Channel2"
        Me.TabPg_Channel2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Channel2.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel2.TabIndex = 1
        Me.TabPg_Channel2.Text = "Channel 2"
        Me.TabPg_Channel2.UseVisualStyleBackColor = True
        '
        'TblLyoutPnl_Channel2_2
        '
        Me.TblLyoutPnl_Channel2_2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLyoutPnl_Channel2_2.ColumnCount = 4
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_2.Controls.Add(Me.Lbl_Chn2_Pi02_Val, 2, 1)
        Me.TblLyoutPnl_Channel2_2.Controls.Add(Me.Lbl_Chn2_dP_Val, 1, 1)
        Me.TblLyoutPnl_Channel2_2.Controls.Add(Me.Lbl_Chn2_dI_Val, 0, 1)
        Me.TblLyoutPnl_Channel2_2.Controls.Add(Me.Label8, 2, 0)
        Me.TblLyoutPnl_Channel2_2.Controls.Add(Me.Label9, 1, 0)
        Me.TblLyoutPnl_Channel2_2.Controls.Add(Me.Label10, 0, 0)
        Me.TblLyoutPnl_Channel2_2.Controls.Add(Me.Label12, 3, 0)
        Me.TblLyoutPnl_Channel2_2.Controls.Add(Me.Lbl_Chn2_Qc02_Val, 3, 1)
        Me.TblLyoutPnl_Channel2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLyoutPnl_Channel2_2.Location = New System.Drawing.Point(19, 217)
        Me.TblLyoutPnl_Channel2_2.Name = "TblLyoutPnl_Channel2_2"
        Me.TblLyoutPnl_Channel2_2.RowCount = 2
        Me.TblLyoutPnl_Channel2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLyoutPnl_Channel2_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLyoutPnl_Channel2_2.Size = New System.Drawing.Size(900, 70)
        Me.TblLyoutPnl_Channel2_2.TabIndex = 21
        '
        'Lbl_Chn2_Pi02_Val
        '
        Me.Lbl_Chn2_Pi02_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_Pi02_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn2_Pi02_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn2_Pi02_Val.Name = "Lbl_Chn2_Pi02_Val"
        Me.Lbl_Chn2_Pi02_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn2_Pi02_Val.TabIndex = 7
        Me.Lbl_Chn2_Pi02_Val.Text = "0.0 kWh"
        Me.Lbl_Chn2_Pi02_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_dP_Val
        '
        Me.Lbl_Chn2_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn2_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn2_dP_Val.Name = "Lbl_Chn2_dP_Val"
        Me.Lbl_Chn2_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn2_dP_Val.TabIndex = 6
        Me.Lbl_Chn2_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn2_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_dI_Val
        '
        Me.Lbl_Chn2_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn2_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn2_dI_Val.Name = "Lbl_Chn2_dI_Val"
        Me.Lbl_Chn2_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn2_dI_Val.TabIndex = 5
        Me.Lbl_Chn2_dI_Val.Tag = ""
        Me.Lbl_Chn2_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn2_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label8
        '
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label8.Location = New System.Drawing.Point(452, 1)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(217, 33)
        Me.Label8.TabIndex = 4
        Me.Label8.Text = "Pi02"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label9
        '
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label9.Location = New System.Drawing.Point(228, 1)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(217, 33)
        Me.Label9.TabIndex = 3
        Me.Label9.Text = "dP"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label10
        '
        Me.Label10.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label10.Location = New System.Drawing.Point(4, 1)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(217, 33)
        Me.Label10.TabIndex = 2
        Me.Label10.Text = "dI"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label12
        '
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label12.Location = New System.Drawing.Point(676, 1)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(220, 33)
        Me.Label12.TabIndex = 8
        Me.Label12.Text = "Qc02"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_Qc02_Val
        '
        Me.Lbl_Chn2_Qc02_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_Qc02_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn2_Qc02_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn2_Qc02_Val.Name = "Lbl_Chn2_Qc02_Val"
        Me.Lbl_Chn2_Qc02_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn2_Qc02_Val.TabIndex = 9
        Me.Lbl_Chn2_Qc02_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn2_Qc02_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_2_2
        '
        Me.Lbl_Channel_2_2.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_2_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_2_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_2_2.Location = New System.Drawing.Point(19, 186)
        Me.Lbl_Channel_2_2.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_2_2.Name = "Lbl_Channel_2_2"
        Me.Lbl_Channel_2_2.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_2_2.TabIndex = 20
        Me.Lbl_Channel_2_2.Text = "Channel 2"
        Me.Lbl_Channel_2_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLyoutPnl_Channel2_1
        '
        Me.TblLyoutPnl_Channel2_1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLyoutPnl_Channel2_1.ColumnCount = 7
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_P_Val, 2, 1)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_I_Val, 1, 1)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_V_Val, 0, 1)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Label18, 2, 0)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_I_Cap, 1, 0)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_V_Cap, 0, 0)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Label21, 3, 0)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Label22, 4, 0)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Label23, 5, 0)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Label24, 6, 0)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_Q_Val, 3, 1)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_S_Val, 4, 1)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_PF_Val, 5, 1)
        Me.TblLyoutPnl_Channel2_1.Controls.Add(Me.Lbl_Chn2_Tn_Val, 6, 1)
        Me.TblLyoutPnl_Channel2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TblLyoutPnl_Channel2_1.Location = New System.Drawing.Point(19, 52)
        Me.TblLyoutPnl_Channel2_1.Name = "TblLyoutPnl_Channel2_1"
        Me.TblLyoutPnl_Channel2_1.RowCount = 2
        Me.TblLyoutPnl_Channel2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLyoutPnl_Channel2_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLyoutPnl_Channel2_1.Size = New System.Drawing.Size(900, 70)
        Me.TblLyoutPnl_Channel2_1.TabIndex = 18
        '
        'Lbl_Chn2_P_Val
        '
        Me.Lbl_Chn2_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn2_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn2_P_Val.Name = "Lbl_Chn2_P_Val"
        Me.Lbl_Chn2_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn2_P_Val.TabIndex = 7
        Me.Lbl_Chn2_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn2_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_I_Val
        '
        Me.Lbl_Chn2_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn2_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn2_I_Val.Name = "Lbl_Chn2_I_Val"
        Me.Lbl_Chn2_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn2_I_Val.TabIndex = 6
        Me.Lbl_Chn2_I_Val.Text = "0.0 A"
        Me.Lbl_Chn2_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_V_Val
        '
        Me.Lbl_Chn2_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn2_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn2_V_Val.Name = "Lbl_Chn2_V_Val"
        Me.Lbl_Chn2_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn2_V_Val.TabIndex = 5
        Me.Lbl_Chn2_V_Val.Tag = ""
        Me.Lbl_Chn2_V_Val.Text = "0.0 V"
        Me.Lbl_Chn2_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label18
        '
        Me.Label18.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label18.Location = New System.Drawing.Point(260, 1)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(121, 33)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "Active Power (P)"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_I_Cap
        '
        Me.Lbl_Chn2_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn2_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn2_I_Cap.Name = "Lbl_Chn2_I_Cap"
        Me.Lbl_Chn2_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn2_I_Cap.TabIndex = 3
        Me.Lbl_Chn2_I_Cap.Text = "I RMS"
        Me.Lbl_Chn2_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_V_Cap
        '
        Me.Lbl_Chn2_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn2_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn2_V_Cap.Name = "Lbl_Chn2_V_Cap"
        Me.Lbl_Chn2_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn2_V_Cap.TabIndex = 2
        Me.Lbl_Chn2_V_Cap.Text = "V-1"
        Me.Lbl_Chn2_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label21
        '
        Me.Label21.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label21.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label21.Location = New System.Drawing.Point(388, 1)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(121, 33)
        Me.Label21.TabIndex = 8
        Me.Label21.Text = "Reactive Power (Q)"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label22
        '
        Me.Label22.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label22.Location = New System.Drawing.Point(516, 1)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(121, 33)
        Me.Label22.TabIndex = 9
        Me.Label22.Text = "Apparent Power (S)"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label23
        '
        Me.Label23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label23.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label23.Location = New System.Drawing.Point(644, 1)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(121, 33)
        Me.Label23.TabIndex = 10
        Me.Label23.Text = "Power Factor (PF)"
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label24
        '
        Me.Label24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label24.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label24.Location = New System.Drawing.Point(772, 1)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(124, 33)
        Me.Label24.TabIndex = 11
        Me.Label24.Text = "Tangent (Tn)"
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_Q_Val
        '
        Me.Lbl_Chn2_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn2_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn2_Q_Val.Name = "Lbl_Chn2_Q_Val"
        Me.Lbl_Chn2_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn2_Q_Val.TabIndex = 12
        Me.Lbl_Chn2_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn2_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_S_Val
        '
        Me.Lbl_Chn2_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn2_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn2_S_Val.Name = "Lbl_Chn2_S_Val"
        Me.Lbl_Chn2_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn2_S_Val.TabIndex = 13
        Me.Lbl_Chn2_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn2_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_PF_Val
        '
        Me.Lbl_Chn2_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn2_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn2_PF_Val.Name = "Lbl_Chn2_PF_Val"
        Me.Lbl_Chn2_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn2_PF_Val.TabIndex = 14
        Me.Lbl_Chn2_PF_Val.Text = "0.000"
        Me.Lbl_Chn2_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn2_Tn_Val
        '
        Me.Lbl_Chn2_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn2_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn2_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn2_Tn_Val.Name = "Lbl_Chn2_Tn_Val"
        Me.Lbl_Chn2_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn2_Tn_Val.TabIndex = 15
        Me.Lbl_Chn2_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn2_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_2_1
        '
        Me.Lbl_Channel_2_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_2_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_2_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_2_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_2_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_2_1.Name = "Lbl_Channel_2_1"
        Me.Lbl_Channel_2_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_2_1.TabIndex = 19
        Me.Lbl_Channel_2_1.Text = "Channel 2"
        Me.Lbl_Channel_2_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel3
        '
        Me.TabPg_Channel3.Controls.Add(Me.TableLayoutPanel10)
        Me.TabPg_Channel3.Controls.Add(Me.Label38)
        Me.TabPg_Channel3.Controls.Add(Me.TableLayoutPanel11)
        Me.TabPg_Channel3.Controls.Add(Me.Lbl_Channel_3_1)
        Me.TabPg_Channel3.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel3.Name = "TabPg_Channel3"
        Me.TabPg_Channel3.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel3.TabIndex = 2
        Me.TabPg_Channel3.Text = "Channel 3"
        Me.TabPg_Channel3.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel10
        '
        Me.TableLayoutPanel10.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel10.ColumnCount = 4
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Chn3_Pi03_Val, 2, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Chn3_dP_Val, 1, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Chn3_dI_Val, 0, 1)
        Me.TableLayoutPanel10.Controls.Add(Me.Label33, 2, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label34, 1, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label35, 0, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Label36, 3, 0)
        Me.TableLayoutPanel10.Controls.Add(Me.Lbl_Chn3_Qc03_Val, 3, 1)
        Me.TableLayoutPanel10.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel10.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel10.Name = "TableLayoutPanel10"
        Me.TableLayoutPanel10.RowCount = 2
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel10.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel10.TabIndex = 25
        '
        'Lbl_Chn3_Pi03_Val
        '
        Me.Lbl_Chn3_Pi03_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_Pi03_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn3_Pi03_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn3_Pi03_Val.Name = "Lbl_Chn3_Pi03_Val"
        Me.Lbl_Chn3_Pi03_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn3_Pi03_Val.TabIndex = 7
        Me.Lbl_Chn3_Pi03_Val.Text = "0.0 kWh"
        Me.Lbl_Chn3_Pi03_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_dP_Val
        '
        Me.Lbl_Chn3_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn3_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn3_dP_Val.Name = "Lbl_Chn3_dP_Val"
        Me.Lbl_Chn3_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn3_dP_Val.TabIndex = 6
        Me.Lbl_Chn3_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn3_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_dI_Val
        '
        Me.Lbl_Chn3_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn3_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn3_dI_Val.Name = "Lbl_Chn3_dI_Val"
        Me.Lbl_Chn3_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn3_dI_Val.TabIndex = 5
        Me.Lbl_Chn3_dI_Val.Tag = ""
        Me.Lbl_Chn3_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn3_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label33
        '
        Me.Label33.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label33.Location = New System.Drawing.Point(452, 1)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(217, 33)
        Me.Label33.TabIndex = 4
        Me.Label33.Text = "Pi03"
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label34
        '
        Me.Label34.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label34.Location = New System.Drawing.Point(228, 1)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(217, 33)
        Me.Label34.TabIndex = 3
        Me.Label34.Text = "dP"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label35
        '
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label35.Location = New System.Drawing.Point(4, 1)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(217, 33)
        Me.Label35.TabIndex = 2
        Me.Label35.Text = "dI"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label36
        '
        Me.Label36.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label36.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label36.Location = New System.Drawing.Point(676, 1)
        Me.Label36.Name = "Label36"
        Me.Label36.Size = New System.Drawing.Size(220, 33)
        Me.Label36.TabIndex = 8
        Me.Label36.Text = "Qc03"
        Me.Label36.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_Qc03_Val
        '
        Me.Lbl_Chn3_Qc03_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_Qc03_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn3_Qc03_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn3_Qc03_Val.Name = "Lbl_Chn3_Qc03_Val"
        Me.Lbl_Chn3_Qc03_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn3_Qc03_Val.TabIndex = 9
        Me.Lbl_Chn3_Qc03_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn3_Qc03_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label38.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label38.Location = New System.Drawing.Point(19, 186)
        Me.Label38.Margin = New System.Windows.Forms.Padding(3)
        Me.Label38.Name = "Label38"
        Me.Label38.Size = New System.Drawing.Size(900, 25)
        Me.Label38.TabIndex = 24
        Me.Label38.Text = "Channel 3"
        Me.Label38.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel11
        '
        Me.TableLayoutPanel11.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel11.ColumnCount = 7
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_P_Val, 2, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_I_Val, 1, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_V_Val, 0, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Label42, 2, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_I_Cap, 1, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_V_Cap, 0, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label45, 3, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label46, 4, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label47, 5, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Label48, 6, 0)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_Q_Val, 3, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_S_Val, 4, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_PF_Val, 5, 1)
        Me.TableLayoutPanel11.Controls.Add(Me.Lbl_Chn3_Tn_Val, 6, 1)
        Me.TableLayoutPanel11.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel11.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel11.Name = "TableLayoutPanel11"
        Me.TableLayoutPanel11.RowCount = 2
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel11.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel11.TabIndex = 22
        '
        'Lbl_Chn3_P_Val
        '
        Me.Lbl_Chn3_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn3_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn3_P_Val.Name = "Lbl_Chn3_P_Val"
        Me.Lbl_Chn3_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn3_P_Val.TabIndex = 7
        Me.Lbl_Chn3_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn3_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_I_Val
        '
        Me.Lbl_Chn3_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn3_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn3_I_Val.Name = "Lbl_Chn3_I_Val"
        Me.Lbl_Chn3_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn3_I_Val.TabIndex = 6
        Me.Lbl_Chn3_I_Val.Text = "0.0 A"
        Me.Lbl_Chn3_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_V_Val
        '
        Me.Lbl_Chn3_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn3_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn3_V_Val.Name = "Lbl_Chn3_V_Val"
        Me.Lbl_Chn3_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn3_V_Val.TabIndex = 5
        Me.Lbl_Chn3_V_Val.Tag = ""
        Me.Lbl_Chn3_V_Val.Text = "0.0 V"
        Me.Lbl_Chn3_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label42
        '
        Me.Label42.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label42.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label42.Location = New System.Drawing.Point(260, 1)
        Me.Label42.Name = "Label42"
        Me.Label42.Size = New System.Drawing.Size(121, 33)
        Me.Label42.TabIndex = 4
        Me.Label42.Text = "Active Power (P)"
        Me.Label42.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_I_Cap
        '
        Me.Lbl_Chn3_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn3_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn3_I_Cap.Name = "Lbl_Chn3_I_Cap"
        Me.Lbl_Chn3_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn3_I_Cap.TabIndex = 3
        Me.Lbl_Chn3_I_Cap.Text = "I RMS"
        Me.Lbl_Chn3_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_V_Cap
        '
        Me.Lbl_Chn3_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn3_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn3_V_Cap.Name = "Lbl_Chn3_V_Cap"
        Me.Lbl_Chn3_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn3_V_Cap.TabIndex = 2
        Me.Lbl_Chn3_V_Cap.Text = "V-1"
        Me.Lbl_Chn3_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label45
        '
        Me.Label45.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label45.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label45.Location = New System.Drawing.Point(388, 1)
        Me.Label45.Name = "Label45"
        Me.Label45.Size = New System.Drawing.Size(121, 33)
        Me.Label45.TabIndex = 8
        Me.Label45.Text = "Reactive Power (Q)"
        Me.Label45.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label46
        '
        Me.Label46.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label46.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label46.Location = New System.Drawing.Point(516, 1)
        Me.Label46.Name = "Label46"
        Me.Label46.Size = New System.Drawing.Size(121, 33)
        Me.Label46.TabIndex = 9
        Me.Label46.Text = "Apparent Power (S)"
        Me.Label46.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label47
        '
        Me.Label47.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label47.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label47.Location = New System.Drawing.Point(644, 1)
        Me.Label47.Name = "Label47"
        Me.Label47.Size = New System.Drawing.Size(121, 33)
        Me.Label47.TabIndex = 10
        Me.Label47.Text = "Power Factor (PF)"
        Me.Label47.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label48
        '
        Me.Label48.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label48.Location = New System.Drawing.Point(772, 1)
        Me.Label48.Name = "Label48"
        Me.Label48.Size = New System.Drawing.Size(124, 33)
        Me.Label48.TabIndex = 11
        Me.Label48.Text = "Tangent (Tn)"
        Me.Label48.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_Q_Val
        '
        Me.Lbl_Chn3_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn3_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn3_Q_Val.Name = "Lbl_Chn3_Q_Val"
        Me.Lbl_Chn3_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn3_Q_Val.TabIndex = 12
        Me.Lbl_Chn3_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn3_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_S_Val
        '
        Me.Lbl_Chn3_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn3_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn3_S_Val.Name = "Lbl_Chn3_S_Val"
        Me.Lbl_Chn3_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn3_S_Val.TabIndex = 13
        Me.Lbl_Chn3_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn3_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_PF_Val
        '
        Me.Lbl_Chn3_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn3_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn3_PF_Val.Name = "Lbl_Chn3_PF_Val"
        Me.Lbl_Chn3_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn3_PF_Val.TabIndex = 14
        Me.Lbl_Chn3_PF_Val.Text = "0.000"
        Me.Lbl_Chn3_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn3_Tn_Val
        '
        Me.Lbl_Chn3_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn3_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn3_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn3_Tn_Val.Name = "Lbl_Chn3_Tn_Val"
        Me.Lbl_Chn3_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn3_Tn_Val.TabIndex = 15
        Me.Lbl_Chn3_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn3_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_3_1
        '
        Me.Lbl_Channel_3_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_3_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_3_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_3_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_3_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_3_1.Name = "Lbl_Channel_3_1"
        Me.Lbl_Channel_3_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_3_1.TabIndex = 23
        Me.Lbl_Channel_3_1.Text = "Channel 3"
        Me.Lbl_Channel_3_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel4
        '
        Me.TabPg_Channel4.Controls.Add(Me.TableLayoutPanel12)
        Me.TabPg_Channel4.Controls.Add(Me.Label63)
        Me.TabPg_Channel4.Controls.Add(Me.TableLayoutPanel13)
        Me.TabPg_Channel4.Controls.Add(Me.Lbl_Channel_4_1)
        Me.TabPg_Channel4.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel4.Name = "TabPg_Channel4"
        Me.TabPg_Channel4.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel4.TabIndex = 3
        Me.TabPg_Channel4.Text = "Channel 4"
        Me.TabPg_Channel4.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
    End Sub

End Class
End Namespace
