Imports System.IO.Ports
Imports System.Management
Namespace D9001D
Partial Public Class frmGlobalMain_430
    Inherits System.Windows.Forms.Form

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart6()

        Me.TableLayoutPanel21.Controls.Add(Me.Label170, 4, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label171, 5, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Label172, 6, 0)
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_Q_Val, 3, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_S_Val, 4, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_PF_Val, 5, 1)
        Me.TableLayoutPanel21.Controls.Add(Me.Lbl_Chn8_Tn_Val, 6, 1)
        Me.TableLayoutPanel21.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel21.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel21.Name = "TableLayoutPanel21"
        Me.TableLayoutPanel21.RowCount = 2
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel21.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel21.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel21.TabIndex = 22
        '
        'Lbl_Chn8_P_Val
        '
        Me.Lbl_Chn8_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn8_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn8_P_Val.Name = "Lbl_Chn8_P_Val"
        Me.Lbl_Chn8_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn8_P_Val.TabIndex = 7
        Me.Lbl_Chn8_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn8_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_I_Val
        '
        Me.Lbl_Chn8_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn8_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn8_I_Val.Name = "Lbl_Chn8_I_Val"
        Me.Lbl_Chn8_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn8_I_Val.TabIndex = 6
        Me.Lbl_Chn8_I_Val.Text = "0.0 A"
        Me.Lbl_Chn8_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_V_Val
        '
        Me.Lbl_Chn8_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn8_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn8_V_Val.Name = "Lbl_Chn8_V_Val"
        Me.Lbl_Chn8_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn8_V_Val.TabIndex = 5
        Me.Lbl_Chn8_V_Val.Tag = ""
        Me.Lbl_Chn8_V_Val.Text = "0.0 V"
        Me.Lbl_Chn8_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label166
        '
        Me.Label166.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label166.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label166.Location = New System.Drawing.Point(260, 1)
        Me.Label166.Name = "Label166"
        Me.Label166.Size = New System.Drawing.Size(121, 33)
        Me.Label166.TabIndex = 4
        Me.Label166.Text = "Active Power (P)"
        Me.Label166.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_I_Cap
        '
        Me.Lbl_Chn8_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn8_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn8_I_Cap.Name = "Lbl_Chn8_I_Cap"
        Me.Lbl_Chn8_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn8_I_Cap.TabIndex = 3
        Me.Lbl_Chn8_I_Cap.Text = "I RMS"
        Me.Lbl_Chn8_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_V_Cap
        '
        Me.Lbl_Chn8_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn8_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn8_V_Cap.Name = "Lbl_Chn8_V_Cap"
        Me.Lbl_Chn8_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn8_V_Cap.TabIndex = 2
        Me.Lbl_Chn8_V_Cap.Text = "V-1"
        Me.Lbl_Chn8_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label169
        '
        Me.Label169.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label169.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label169.Location = New System.Drawing.Point(388, 1)
        Me.Label169.Name = "Label169"
        Me.Label169.Size = New System.Drawing.Size(121, 33)
        Me.Label169.TabIndex = 8
        Me.Label169.Text = "Reactive Power (Q)"
        Me.Label169.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label170
        '
        Me.Label170.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label170.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label170.Location = New System.Drawing.Point(516, 1)
        Me.Label170.Name = "Label170"
        Me.Label170.Size = New System.Drawing.Size(121, 33)
        Me.Label170.TabIndex = 9
        Me.Label170.Text = "Apparent Power (S)"
        Me.Label170.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label171
        '
        Me.Label171.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label171.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label171.Location = New System.Drawing.Point(644, 1)
        Me.Label171.Name = "Label171"
        Me.Label171.Size = New System.Drawing.Size(121, 33)
        Me.Label171.TabIndex = 10
        Me.Label171.Text = "Power Factor (PF)"
        Me.Label171.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label172
        '
        Me.Label172.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label172.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label172.Location = New System.Drawing.Point(772, 1)
        Me.Label172.Name = "Label172"
        Me.Label172.Size = New System.Drawing.Size(124, 33)
        Me.Label172.TabIndex = 11
        Me.Label172.Text = "Tangent (Tn)"
        Me.Label172.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_Q_Val
        '
        Me.Lbl_Chn8_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn8_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn8_Q_Val.Name = "Lbl_Chn8_Q_Val"
        Me.Lbl_Chn8_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn8_Q_Val.TabIndex = 12
        Me.Lbl_Chn8_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn8_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_S_Val
        '
        Me.Lbl_Chn8_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn8_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn8_S_Val.Name = "Lbl_Chn8_S_Val"
        Me.Lbl_Chn8_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn8_S_Val.TabIndex = 13
        Me.Lbl_Chn8_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn8_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_PF_Val
        '
        Me.Lbl_Chn8_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn8_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn8_PF_Val.Name = "Lbl_Chn8_PF_Val"
        Me.Lbl_Chn8_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn8_PF_Val.TabIndex = 14
        Me.Lbl_Chn8_PF_Val.Text = "0.000"
        Me.Lbl_Chn8_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn8_Tn_Val
        '
        Me.Lbl_Chn8_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn8_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn8_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn8_Tn_Val.Name = "Lbl_Chn8_Tn_Val"
        Me.Lbl_Chn8_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn8_Tn_Val.TabIndex = 15
        Me.Lbl_Chn8_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn8_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_8_1
        '
        Me.Lbl_Channel_8_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_8_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_8_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_8_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_8_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_8_1.Name = "Lbl_Channel_8_1"
        Me.Lbl_Channel_8_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_8_1.TabIndex = 23
        Me.Lbl_Channel_8_1.Text = "Channel 8"
        Me.Lbl_Channel_8_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel9
        '
        Me.TabPg_Channel9.Controls.Add(Me.TableLayoutPanel22)
        Me.TabPg_Channel9.Controls.Add(Me.Label186)
        Me.TabPg_Channel9.Controls.Add(Me.TableLayoutPanel23)
        Me.TabPg_Channel9.Controls.Add(Me.Lbl_Channel_9_1)
        Me.TabPg_Channel9.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel9.Name = "TabPg_Channel9"
        Me.TabPg_Channel9.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel9.TabIndex = 8
        Me.TabPg_Channel9.Text = "Channel 9"
        Me.TabPg_Channel9.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel22
        '
        Me.TableLayoutPanel22.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel22.ColumnCount = 4
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel22.Controls.Add(Me.Lbl_Chn9_Pi09_Val, 2, 1)
        Me.TableLayoutPanel22.Controls.Add(Me.Lbl_Chn9_dP_Val, 1, 1)
        Me.TableLayoutPanel22.Controls.Add(Me.Lbl_Chn9_dI_Val, 0, 1)
        Me.TableLayoutPanel22.Controls.Add(Me.Label181, 2, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.Label182, 1, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.Label183, 0, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.Label184, 3, 0)
        Me.TableLayoutPanel22.Controls.Add(Me.Lbl_Chn9_Qc09_Val, 3, 1)
        Me.TableLayoutPanel22.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel22.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel22.Name = "TableLayoutPanel22"
        Me.TableLayoutPanel22.RowCount = 2
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel22.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel22.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel22.TabIndex = 25
        '
        'Lbl_Chn9_Pi09_Val
        '
        Me.Lbl_Chn9_Pi09_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_Pi09_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn9_Pi09_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn9_Pi09_Val.Name = "Lbl_Chn9_Pi09_Val"
        Me.Lbl_Chn9_Pi09_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn9_Pi09_Val.TabIndex = 7
        Me.Lbl_Chn9_Pi09_Val.Text = "0.0 kWh"
        Me.Lbl_Chn9_Pi09_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_dP_Val
        '
        Me.Lbl_Chn9_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn9_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn9_dP_Val.Name = "Lbl_Chn9_dP_Val"
        Me.Lbl_Chn9_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn9_dP_Val.TabIndex = 6
        Me.Lbl_Chn9_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn9_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_dI_Val
        '
        Me.Lbl_Chn9_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn9_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn9_dI_Val.Name = "Lbl_Chn9_dI_Val"
        Me.Lbl_Chn9_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn9_dI_Val.TabIndex = 5
        Me.Lbl_Chn9_dI_Val.Tag = ""
        Me.Lbl_Chn9_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn9_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label181
        '
        Me.Label181.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label181.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label181.Location = New System.Drawing.Point(452, 1)
        Me.Label181.Name = "Label181"
        Me.Label181.Size = New System.Drawing.Size(217, 33)
        Me.Label181.TabIndex = 4
        Me.Label181.Text = "Pi09"
        Me.Label181.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label182
        '
        Me.Label182.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label182.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label182.Location = New System.Drawing.Point(228, 1)
        Me.Label182.Name = "Label182"
        Me.Label182.Size = New System.Drawing.Size(217, 33)
        Me.Label182.TabIndex = 3
        Me.Label182.Text = "dP"
        Me.Label182.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label183
        '
        Me.Label183.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label183.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label183.Location = New System.Drawing.Point(4, 1)
        Me.Label183.Name = "Label183"
        Me.Label183.Size = New System.Drawing.Size(217, 33)
        Me.Label183.TabIndex = 2
        Me.Label183.Text = "dI"
        Me.Label183.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label184
        '
        Me.Label184.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label184.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label184.Location = New System.Drawing.Point(676, 1)
        Me.Label184.Name = "Label184"
        Me.Label184.Size = New System.Drawing.Size(220, 33)
        Me.Label184.TabIndex = 8
        Me.Label184.Text = "Qc09"
        Me.Label184.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_Qc09_Val
        '
        Me.Lbl_Chn9_Qc09_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_Qc09_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn9_Qc09_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn9_Qc09_Val.Name = "Lbl_Chn9_Qc09_Val"
        Me.Lbl_Chn9_Qc09_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn9_Qc09_Val.TabIndex = 9
        Me.Lbl_Chn9_Qc09_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn9_Qc09_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label186
        '
        Me.Label186.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label186.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label186.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label186.Location = New System.Drawing.Point(19, 186)
        Me.Label186.Margin = New System.Windows.Forms.Padding(3)
        Me.Label186.Name = "Label186"
        Me.Label186.Size = New System.Drawing.Size(900, 25)
        Me.Label186.TabIndex = 24
        Me.Label186.Text = "Channel 9"
        Me.Label186.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel23
        '
        Me.TableLayoutPanel23.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel23.ColumnCount = 7
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel23.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_P_Val, 2, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_I_Val, 1, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_V_Val, 0, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Label190, 2, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_I_Cap, 1, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_V_Cap, 0, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label193, 3, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label194, 4, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label195, 5, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Label196, 6, 0)
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_Q_Val, 3, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_S_Val, 4, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_PF_Val, 5, 1)
        Me.TableLayoutPanel23.Controls.Add(Me.Lbl_Chn9_Tn_Val, 6, 1)
        Me.TableLayoutPanel23.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel23.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel23.Name = "TableLayoutPanel23"
        Me.TableLayoutPanel23.RowCount = 2
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel23.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel23.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel23.TabIndex = 22
        '
        'Lbl_Chn9_P_Val
        '
        Me.Lbl_Chn9_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn9_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn9_P_Val.Name = "Lbl_Chn9_P_Val"
        Me.Lbl_Chn9_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn9_P_Val.TabIndex = 7
        Me.Lbl_Chn9_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn9_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_I_Val
        '
        Me.Lbl_Chn9_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn9_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn9_I_Val.Name = "Lbl_Chn9_I_Val"
        Me.Lbl_Chn9_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn9_I_Val.TabIndex = 6
        Me.Lbl_Chn9_I_Val.Text = "0.0 A"
        Me.Lbl_Chn9_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_V_Val
        '
        Me.Lbl_Chn9_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn9_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn9_V_Val.Name = "Lbl_Chn9_V_Val"
        Me.Lbl_Chn9_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn9_V_Val.TabIndex = 5
        Me.Lbl_Chn9_V_Val.Tag = ""
        Me.Lbl_Chn9_V_Val.Text = "0.0 V"
        Me.Lbl_Chn9_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label190
        '
        Me.Label190.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label190.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label190.Location = New System.Drawing.Point(260, 1)
        Me.Label190.Name = "Label190"
        Me.Label190.Size = New System.Drawing.Size(121, 33)
        Me.Label190.TabIndex = 4
        Me.Label190.Text = "Active Power (P)"
        Me.Label190.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_I_Cap
        '
        Me.Lbl_Chn9_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn9_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn9_I_Cap.Name = "Lbl_Chn9_I_Cap"
        Me.Lbl_Chn9_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn9_I_Cap.TabIndex = 3
        Me.Lbl_Chn9_I_Cap.Text = "I RMS"
        Me.Lbl_Chn9_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_V_Cap
        '
        Me.Lbl_Chn9_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn9_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn9_V_Cap.Name = "Lbl_Chn9_V_Cap"
        Me.Lbl_Chn9_V_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn9_V_Cap.TabIndex = 2
        Me.Lbl_Chn9_V_Cap.Text = "V-1"
        Me.Lbl_Chn9_V_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label193
        '
        Me.Label193.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label193.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label193.Location = New System.Drawing.Point(388, 1)
        Me.Label193.Name = "Label193"
        Me.Label193.Size = New System.Drawing.Size(121, 33)
        Me.Label193.TabIndex = 8
        Me.Label193.Text = "Reactive Power (Q)"
        Me.Label193.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label194
        '
        Me.Label194.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label194.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label194.Location = New System.Drawing.Point(516, 1)
        Me.Label194.Name = "Label194"
        Me.Label194.Size = New System.Drawing.Size(121, 33)
        Me.Label194.TabIndex = 9
        Me.Label194.Text = "Apparent Power (S)"
        Me.Label194.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label195
        '
        Me.Label195.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label195.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label195.Location = New System.Drawing.Point(644, 1)
        Me.Label195.Name = "Label195"
        Me.Label195.Size = New System.Drawing.Size(121, 33)
        Me.Label195.TabIndex = 10
        Me.Label195.Text = "Power Factor (PF)"
        Me.Label195.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label196
        '
        Me.Label196.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label196.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label196.Location = New System.Drawing.Point(772, 1)
        Me.Label196.Name = "Label196"
        Me.Label196.Size = New System.Drawing.Size(124, 33)
        Me.Label196.TabIndex = 11
        Me.Label196.Text = "Tangent (Tn)"
        Me.Label196.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_Q_Val
        '
        Me.Lbl_Chn9_Q_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_Q_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn9_Q_Val.Location = New System.Drawing.Point(388, 35)
        Me.Lbl_Chn9_Q_Val.Name = "Lbl_Chn9_Q_Val"
        Me.Lbl_Chn9_Q_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn9_Q_Val.TabIndex = 12
        Me.Lbl_Chn9_Q_Val.Text = "0.0 kVAr"
        Me.Lbl_Chn9_Q_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_S_Val
        '
        Me.Lbl_Chn9_S_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_S_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn9_S_Val.Location = New System.Drawing.Point(516, 35)
        Me.Lbl_Chn9_S_Val.Name = "Lbl_Chn9_S_Val"
        Me.Lbl_Chn9_S_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn9_S_Val.TabIndex = 13
        Me.Lbl_Chn9_S_Val.Text = "0.0 kVA"
        Me.Lbl_Chn9_S_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_PF_Val
        '
        Me.Lbl_Chn9_PF_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_PF_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn9_PF_Val.Location = New System.Drawing.Point(644, 35)
        Me.Lbl_Chn9_PF_Val.Name = "Lbl_Chn9_PF_Val"
        Me.Lbl_Chn9_PF_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn9_PF_Val.TabIndex = 14
        Me.Lbl_Chn9_PF_Val.Text = "0.000"
        Me.Lbl_Chn9_PF_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn9_Tn_Val
        '
        Me.Lbl_Chn9_Tn_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn9_Tn_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn9_Tn_Val.Location = New System.Drawing.Point(772, 35)
        Me.Lbl_Chn9_Tn_Val.Name = "Lbl_Chn9_Tn_Val"
        Me.Lbl_Chn9_Tn_Val.Size = New System.Drawing.Size(124, 34)
        Me.Lbl_Chn9_Tn_Val.TabIndex = 15
        Me.Lbl_Chn9_Tn_Val.Text = "0.0 %"
        Me.Lbl_Chn9_Tn_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Channel_9_1
        '
        Me.Lbl_Channel_9_1.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Channel_9_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Channel_9_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Channel_9_1.Location = New System.Drawing.Point(19, 22)
        Me.Lbl_Channel_9_1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Channel_9_1.Name = "Lbl_Channel_9_1"
        Me.Lbl_Channel_9_1.Size = New System.Drawing.Size(900, 25)
        Me.Lbl_Channel_9_1.TabIndex = 23
        Me.Lbl_Channel_9_1.Text = "Channel 9"
        Me.Lbl_Channel_9_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TabPg_Channel10
        '
        Me.TabPg_Channel10.Controls.Add(Me.TableLayoutPanel24)
        Me.TabPg_Channel10.Controls.Add(Me.Label210)
        Me.TabPg_Channel10.Controls.Add(Me.TableLayoutPanel25)
        Me.TabPg_Channel10.Controls.Add(Me.Lbl_Channel_10_1)
        Me.TabPg_Channel10.Location = New System.Drawing.Point(4, 40)
        Me.TabPg_Channel10.Name = "TabPg_Channel10"
        Me.TabPg_Channel10.Size = New System.Drawing.Size(1220, 607)
        Me.TabPg_Channel10.TabIndex = 9
        Me.TabPg_Channel10.Text = "Channel 10"
        Me.TabPg_Channel10.UseVisualStyleBackColor = True
        '
        'TableLayoutPanel24
        '
        Me.TableLayoutPanel24.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel24.ColumnCount = 4
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Chn10_Pi10_Val, 2, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Chn10_dP_Val, 1, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Chn10_dI_Val, 0, 1)
        Me.TableLayoutPanel24.Controls.Add(Me.Label205, 2, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Label206, 1, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Label207, 0, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Label208, 3, 0)
        Me.TableLayoutPanel24.Controls.Add(Me.Lbl_Chn10_Qc10_Val, 3, 1)
        Me.TableLayoutPanel24.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel24.Location = New System.Drawing.Point(19, 217)
        Me.TableLayoutPanel24.Name = "TableLayoutPanel24"
        Me.TableLayoutPanel24.RowCount = 2
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel24.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel24.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel24.TabIndex = 25
        '
        'Lbl_Chn10_Pi10_Val
        '
        Me.Lbl_Chn10_Pi10_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_Pi10_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn10_Pi10_Val.Location = New System.Drawing.Point(452, 35)
        Me.Lbl_Chn10_Pi10_Val.Name = "Lbl_Chn10_Pi10_Val"
        Me.Lbl_Chn10_Pi10_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn10_Pi10_Val.TabIndex = 7
        Me.Lbl_Chn10_Pi10_Val.Text = "0.0 kWh"
        Me.Lbl_Chn10_Pi10_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_dP_Val
        '
        Me.Lbl_Chn10_dP_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_dP_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn10_dP_Val.Location = New System.Drawing.Point(228, 35)
        Me.Lbl_Chn10_dP_Val.Name = "Lbl_Chn10_dP_Val"
        Me.Lbl_Chn10_dP_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn10_dP_Val.TabIndex = 6
        Me.Lbl_Chn10_dP_Val.Text = "0.0 kW"
        Me.Lbl_Chn10_dP_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_dI_Val
        '
        Me.Lbl_Chn10_dI_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_dI_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn10_dI_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn10_dI_Val.Name = "Lbl_Chn10_dI_Val"
        Me.Lbl_Chn10_dI_Val.Size = New System.Drawing.Size(217, 34)
        Me.Lbl_Chn10_dI_Val.TabIndex = 5
        Me.Lbl_Chn10_dI_Val.Tag = ""
        Me.Lbl_Chn10_dI_Val.Text = "0.0 A"
        Me.Lbl_Chn10_dI_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label205
        '
        Me.Label205.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label205.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label205.Location = New System.Drawing.Point(452, 1)
        Me.Label205.Name = "Label205"
        Me.Label205.Size = New System.Drawing.Size(217, 33)
        Me.Label205.TabIndex = 4
        Me.Label205.Text = "Pi10"
        Me.Label205.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label206
        '
        Me.Label206.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label206.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label206.Location = New System.Drawing.Point(228, 1)
        Me.Label206.Name = "Label206"
        Me.Label206.Size = New System.Drawing.Size(217, 33)
        Me.Label206.TabIndex = 3
        Me.Label206.Text = "dP"
        Me.Label206.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label207
        '
        Me.Label207.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label207.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label207.Location = New System.Drawing.Point(4, 1)
        Me.Label207.Name = "Label207"
        Me.Label207.Size = New System.Drawing.Size(217, 33)
        Me.Label207.TabIndex = 2
        Me.Label207.Text = "dI"
        Me.Label207.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label208
        '
        Me.Label208.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label208.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Label208.Location = New System.Drawing.Point(676, 1)
        Me.Label208.Name = "Label208"
        Me.Label208.Size = New System.Drawing.Size(220, 33)
        Me.Label208.TabIndex = 8
        Me.Label208.Text = "Qc10"
        Me.Label208.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_Qc10_Val
        '
        Me.Lbl_Chn10_Qc10_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_Qc10_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Chn10_Qc10_Val.Location = New System.Drawing.Point(676, 35)
        Me.Lbl_Chn10_Qc10_Val.Name = "Lbl_Chn10_Qc10_Val"
        Me.Lbl_Chn10_Qc10_Val.Size = New System.Drawing.Size(220, 34)
        Me.Lbl_Chn10_Qc10_Val.TabIndex = 9
        Me.Lbl_Chn10_Qc10_Val.Text = "0.0 KVArh"
        Me.Lbl_Chn10_Qc10_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label210
        '
        Me.Label210.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Label210.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label210.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label210.Location = New System.Drawing.Point(19, 186)
        Me.Label210.Margin = New System.Windows.Forms.Padding(3)
        Me.Label210.Name = "Label210"
        Me.Label210.Size = New System.Drawing.Size(900, 25)
        Me.Label210.TabIndex = 24
        Me.Label210.Text = "Channel 10"
        Me.Label210.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TableLayoutPanel25
        '
        Me.TableLayoutPanel25.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel25.ColumnCount = 7
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 14.28571!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel25.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_P_Val, 2, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_I_Val, 1, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_V_Val, 0, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Label214, 2, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_I_Cap, 1, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_V_Cap, 0, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Label217, 3, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Label218, 4, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Label219, 5, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Label220, 6, 0)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_Q_Val, 3, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_S_Val, 4, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_PF_Val, 5, 1)
        Me.TableLayoutPanel25.Controls.Add(Me.Lbl_Chn10_Tn_Val, 6, 1)
        Me.TableLayoutPanel25.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TableLayoutPanel25.Location = New System.Drawing.Point(19, 52)
        Me.TableLayoutPanel25.Name = "TableLayoutPanel25"
        Me.TableLayoutPanel25.RowCount = 2
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel25.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel25.Size = New System.Drawing.Size(900, 70)
        Me.TableLayoutPanel25.TabIndex = 22
        '
        'Lbl_Chn10_P_Val
        '
        Me.Lbl_Chn10_P_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_P_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn10_P_Val.Location = New System.Drawing.Point(260, 35)
        Me.Lbl_Chn10_P_Val.Name = "Lbl_Chn10_P_Val"
        Me.Lbl_Chn10_P_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn10_P_Val.TabIndex = 7
        Me.Lbl_Chn10_P_Val.Text = "0.0 kW"
        Me.Lbl_Chn10_P_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_I_Val
        '
        Me.Lbl_Chn10_I_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_I_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn10_I_Val.Location = New System.Drawing.Point(132, 35)
        Me.Lbl_Chn10_I_Val.Name = "Lbl_Chn10_I_Val"
        Me.Lbl_Chn10_I_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn10_I_Val.TabIndex = 6
        Me.Lbl_Chn10_I_Val.Text = "0.0 A"
        Me.Lbl_Chn10_I_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_V_Val
        '
        Me.Lbl_Chn10_V_Val.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_V_Val.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn10_V_Val.Location = New System.Drawing.Point(4, 35)
        Me.Lbl_Chn10_V_Val.Name = "Lbl_Chn10_V_Val"
        Me.Lbl_Chn10_V_Val.Size = New System.Drawing.Size(121, 34)
        Me.Lbl_Chn10_V_Val.TabIndex = 5
        Me.Lbl_Chn10_V_Val.Tag = ""
        Me.Lbl_Chn10_V_Val.Text = "0.0 V"
        Me.Lbl_Chn10_V_Val.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label214
        '
        Me.Label214.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label214.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label214.Location = New System.Drawing.Point(260, 1)
        Me.Label214.Name = "Label214"
        Me.Label214.Size = New System.Drawing.Size(121, 33)
        Me.Label214.TabIndex = 4
        Me.Label214.Text = "Active Power (P)"
        Me.Label214.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_I_Cap
        '
        Me.Lbl_Chn10_I_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_I_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn10_I_Cap.Location = New System.Drawing.Point(132, 1)
        Me.Lbl_Chn10_I_Cap.Name = "Lbl_Chn10_I_Cap"
        Me.Lbl_Chn10_I_Cap.Size = New System.Drawing.Size(121, 33)
        Me.Lbl_Chn10_I_Cap.TabIndex = 3
        Me.Lbl_Chn10_I_Cap.Text = "I RMS"
        Me.Lbl_Chn10_I_Cap.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Chn10_V_Cap
        '
        Me.Lbl_Chn10_V_Cap.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Chn10_V_Cap.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Chn10_V_Cap.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Chn10_V_Cap.Name = "Lbl_Chn10_V_Cap"
        Me.Lbl_Chn10_V_Cap.Size = New System.Drawing.Size(121, 33)
    End Sub

End Class
End Namespace
