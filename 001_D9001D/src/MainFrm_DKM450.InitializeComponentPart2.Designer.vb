Namespace D9001D
Partial Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm_DKM450))
        '
        'Lbl_DigInputTestCounters
        '
        Me.Lbl_DigInputTestCounters.Location = New System.Drawing.Point(8, 11)
        Me.Lbl_DigInputTestCounters.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_DigInputTestCounters.Name = "Lbl_DigInputTestCounters"
        Me.Lbl_DigInputTestCounters.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_DigInputTestCounters.TabIndex = 49
        Me.Lbl_DigInputTestCounters.Text = "Digital Input Test Counters"
        Me.Lbl_DigInputTestCounters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Output_1
        '
        Me.Panel_Output_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Output_1.Controls.Add(Me.PctBx_DigOutputs_1)
        Me.Panel_Output_1.Controls.Add(Me.Lbl_Output_No_1)
        Me.Panel_Output_1.Controls.Add(Me.Label345)
        Me.Panel_Output_1.Controls.Add(Me.Label347)
        Me.Panel_Output_1.Location = New System.Drawing.Point(383, 15)
        Me.Panel_Output_1.Name = "Panel_Output_1"
        Me.Panel_Output_1.Size = New System.Drawing.Size(340, 122)
        Me.Panel_Output_1.TabIndex = 47
        '
        'PctBx_DigOutputs_1
        '
        Me.PctBx_DigOutputs_1.BackgroundImage = CType(resources.GetObject("PctBx_DigOutputs_1.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_DigOutputs_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_DigOutputs_1.Location = New System.Drawing.Point(230, 44)
        Me.PctBx_DigOutputs_1.Name = "PctBx_DigOutputs_1"
        Me.PctBx_DigOutputs_1.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_DigOutputs_1.TabIndex = 48
        Me.PctBx_DigOutputs_1.TabStop = False
        '
        'Lbl_Output_No_1
        '
        Me.Lbl_Output_No_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Output_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Output_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Output_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Output_No_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Output_No_1.Location = New System.Drawing.Point(9, 44)
        Me.Lbl_Output_No_1.Name = "Lbl_Output_No_1"
        Me.Lbl_Output_No_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Output_No_1.TabIndex = 47
        Me.Lbl_Output_No_1.Text = "1"
        Me.Lbl_Output_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label345
        '
        Me.Label345.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label345.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label345.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label345.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label345.ForeColor = System.Drawing.Color.Black
        Me.Label345.Location = New System.Drawing.Point(174, 9)
        Me.Label345.Name = "Label345"
        Me.Label345.Size = New System.Drawing.Size(150, 30)
        Me.Label345.TabIndex = 45
        Me.Label345.Text = "State"
        Me.Label345.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label347
        '
        Me.Label347.BackColor = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label347.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label347.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label347.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label347.ForeColor = System.Drawing.Color.Black
        Me.Label347.Location = New System.Drawing.Point(9, 9)
        Me.Label347.Name = "Label347"
        Me.Label347.Size = New System.Drawing.Size(150, 30)
        Me.Label347.TabIndex = 43
        Me.Label347.Text = "Output Number"
        Me.Label347.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Input_1
        '
        Me.Panel_Input_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Input_1.Controls.Add(Me.PctBx_DigInputs_2)
        Me.Panel_Input_1.Controls.Add(Me.PctBx_DigInputs_1)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_2)
        Me.Panel_Input_1.Controls.Add(Me.Lbl_Input_No_1)
        Me.Panel_Input_1.Controls.Add(Me.Label79)
        Me.Panel_Input_1.Controls.Add(Me.Label81)
        Me.Panel_Input_1.Location = New System.Drawing.Point(20, 15)
        Me.Panel_Input_1.Name = "Panel_Input_1"
        Me.Panel_Input_1.Size = New System.Drawing.Size(341, 122)
        Me.Panel_Input_1.TabIndex = 45
        '
        'PctBx_DigInputs_2
        '
        Me.PctBx_DigInputs_2.BackgroundImage = CType(resources.GetObject("PctBx_DigInputs_2.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_DigInputs_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_DigInputs_2.Location = New System.Drawing.Point(231, 78)
        Me.PctBx_DigInputs_2.Name = "PctBx_DigInputs_2"
        Me.PctBx_DigInputs_2.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_DigInputs_2.TabIndex = 74
        Me.PctBx_DigInputs_2.TabStop = False
        '
        'PctBx_DigInputs_1
        '
        Me.PctBx_DigInputs_1.BackgroundImage = CType(resources.GetObject("PctBx_DigInputs_1.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_DigInputs_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_DigInputs_1.Location = New System.Drawing.Point(231, 46)
        Me.PctBx_DigInputs_1.Name = "PctBx_DigInputs_1"
        Me.PctBx_DigInputs_1.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_DigInputs_1.TabIndex = 73
        Me.PctBx_DigInputs_1.TabStop = False
        '
        'Lbl_Input_No_2
        '
        Me.Lbl_Input_No_2.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_2.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_2.Location = New System.Drawing.Point(9, 79)
        Me.Lbl_Input_No_2.Name = "Lbl_Input_No_2"
        Me.Lbl_Input_No_2.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_2.TabIndex = 48
        Me.Lbl_Input_No_2.Text = "2"
        Me.Lbl_Input_No_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Input_No_1
        '
        Me.Lbl_Input_No_1.BackColor = System.Drawing.Color.White
        Me.Lbl_Input_No_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Input_No_1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Lbl_Input_No_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Lbl_Input_No_1.ForeColor = System.Drawing.Color.Black
        Me.Lbl_Input_No_1.Location = New System.Drawing.Point(9, 44)
        Me.Lbl_Input_No_1.Name = "Lbl_Input_No_1"
        Me.Lbl_Input_No_1.Size = New System.Drawing.Size(150, 30)
        Me.Lbl_Input_No_1.TabIndex = 47
        Me.Lbl_Input_No_1.Text = "1"
        Me.Lbl_Input_No_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label79
        '
        Me.Label79.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label79.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label79.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label79.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label79.ForeColor = System.Drawing.Color.Black
        Me.Label79.Location = New System.Drawing.Point(174, 9)
        Me.Label79.Name = "Label79"
        Me.Label79.Size = New System.Drawing.Size(150, 30)
        Me.Label79.TabIndex = 45
        Me.Label79.Text = "State"
        Me.Label79.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label81
        '
        Me.Label81.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label81.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label81.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Label81.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label81.ForeColor = System.Drawing.Color.Black
        Me.Label81.Location = New System.Drawing.Point(9, 9)
        Me.Label81.Name = "Label81"
        Me.Label81.Size = New System.Drawing.Size(150, 30)
        Me.Label81.TabIndex = 43
        Me.Label81.Text = "Input Number"
        Me.Label81.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbPg_Modem_Test
        '
        Me.TbPg_Modem_Test.Controls.Add(Me.Panel_ModemSendCntr)
        Me.TbPg_Modem_Test.Controls.Add(Me.Panel_Modem2TestCntr)
        Me.TbPg_Modem_Test.Controls.Add(Me.Panel_Modem1TestCntr)
        Me.TbPg_Modem_Test.Controls.Add(Me.GrpBx_Test_Modem)
        Me.TbPg_Modem_Test.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Modem_Test.Name = "TbPg_Modem_Test"
        Me.TbPg_Modem_Test.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_Modem_Test.Size = New System.Drawing.Size(779, 396)
        Me.TbPg_Modem_Test.TabIndex = 1
        Me.TbPg_Modem_Test.Text = "Modem"
        Me.TbPg_Modem_Test.UseVisualStyleBackColor = True
        '
        'Panel_ModemSendCntr
        '
        Me.Panel_ModemSendCntr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_ModemSendCntr.Controls.Add(Me.Lbl_ModemSendCntr)
        Me.Panel_ModemSendCntr.Controls.Add(Me.TblLytPnl_Engine_BatV)
        Me.Panel_ModemSendCntr.Location = New System.Drawing.Point(367, 129)
        Me.Panel_ModemSendCntr.Name = "Panel_ModemSendCntr"
        Me.Panel_ModemSendCntr.Size = New System.Drawing.Size(341, 122)
        Me.Panel_ModemSendCntr.TabIndex = 55
        '
        'Lbl_ModemSendCntr
        '
        Me.Lbl_ModemSendCntr.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_ModemSendCntr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_ModemSendCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_ModemSendCntr.Location = New System.Drawing.Point(8, 12)
        Me.Lbl_ModemSendCntr.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_ModemSendCntr.Name = "Lbl_ModemSendCntr"
        Me.Lbl_ModemSendCntr.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_ModemSendCntr.TabIndex = 54
        Me.Lbl_ModemSendCntr.Text = "Modem Send Counter"
        Me.Lbl_ModemSendCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TblLytPnl_Engine_BatV
        '
        Me.TblLytPnl_Engine_BatV.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TblLytPnl_Engine_BatV.ColumnCount = 1
        Me.TblLytPnl_Engine_BatV.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 532.0!))
        Me.TblLytPnl_Engine_BatV.Controls.Add(Me.Lbl_Val_ModemSendCntr, 0, 0)
        Me.TblLytPnl_Engine_BatV.Location = New System.Drawing.Point(8, 42)
        Me.TblLytPnl_Engine_BatV.Name = "TblLytPnl_Engine_BatV"
        Me.TblLytPnl_Engine_BatV.RowCount = 1
        Me.TblLytPnl_Engine_BatV.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TblLytPnl_Engine_BatV.Size = New System.Drawing.Size(319, 25)
        Me.TblLytPnl_Engine_BatV.TabIndex = 53
        '
        'Lbl_Val_ModemSendCntr
        '
        Me.Lbl_Val_ModemSendCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_ModemSendCntr.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Val_ModemSendCntr.Name = "Lbl_Val_ModemSendCntr"
        Me.Lbl_Val_ModemSendCntr.Size = New System.Drawing.Size(315, 23)
        Me.Lbl_Val_ModemSendCntr.TabIndex = 8
        Me.Lbl_Val_ModemSendCntr.Text = "0"
        Me.Lbl_Val_ModemSendCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Modem2TestCntr
        '
        Me.Panel_Modem2TestCntr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Modem2TestCntr.Controls.Add(Me.TableLayoutPanel4)
        Me.Panel_Modem2TestCntr.Controls.Add(Me.Lbl_Modem2TestCounters)
        Me.Panel_Modem2TestCntr.Location = New System.Drawing.Point(20, 257)
        Me.Panel_Modem2TestCntr.Name = "Panel_Modem2TestCntr"
        Me.Panel_Modem2TestCntr.Size = New System.Drawing.Size(341, 122)
        Me.Panel_Modem2TestCntr.TabIndex = 52
        Me.Panel_Modem2TestCntr.Visible = False
        '
        'TableLayoutPanel4
        '
        Me.TableLayoutPanel4.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel4.ColumnCount = 2
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TableLayoutPanel4.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 451.0!))
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Val_Modem2TxTestCntr, 0, 1)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Modem2TxTestCntr, 0, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Modem2RxTestCntr, 1, 0)
        Me.TableLayoutPanel4.Controls.Add(Me.Lbl_Val_Modem2RxTestCntr, 1, 1)
        Me.TableLayoutPanel4.Location = New System.Drawing.Point(8, 41)
        Me.TableLayoutPanel4.Name = "TableLayoutPanel4"
        Me.TableLayoutPanel4.RowCount = 2
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel4.Size = New System.Drawing.Size(319, 50)
        Me.TableLayoutPanel4.TabIndex = 48
        '
        'Lbl_Val_Modem2TxTestCntr
        '
        Me.Lbl_Val_Modem2TxTestCntr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Modem2TxTestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Modem2TxTestCntr.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_Modem2TxTestCntr.Name = "Lbl_Val_Modem2TxTestCntr"
        Me.Lbl_Val_Modem2TxTestCntr.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Val_Modem2TxTestCntr.TabIndex = 9
        Me.Lbl_Val_Modem2TxTestCntr.Text = "0"
        Me.Lbl_Val_Modem2TxTestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Modem2TxTestCntr
        '
        Me.Lbl_Modem2TxTestCntr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Modem2TxTestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Modem2TxTestCntr.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Modem2TxTestCntr.Name = "Lbl_Modem2TxTestCntr"
        Me.Lbl_Modem2TxTestCntr.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Modem2TxTestCntr.TabIndex = 2
        Me.Lbl_Modem2TxTestCntr.Text = "Tx"
        Me.Lbl_Modem2TxTestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Modem2RxTestCntr
        '
        Me.Lbl_Modem2RxTestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Modem2RxTestCntr.Location = New System.Drawing.Point(163, 1)
        Me.Lbl_Modem2RxTestCntr.Name = "Lbl_Modem2RxTestCntr"
        Me.Lbl_Modem2RxTestCntr.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Modem2RxTestCntr.TabIndex = 3
        Me.Lbl_Modem2RxTestCntr.Text = "Rx"
        Me.Lbl_Modem2RxTestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Modem2RxTestCntr
        '
        Me.Lbl_Val_Modem2RxTestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Modem2RxTestCntr.Location = New System.Drawing.Point(163, 25)
        Me.Lbl_Val_Modem2RxTestCntr.Name = "Lbl_Val_Modem2RxTestCntr"
        Me.Lbl_Val_Modem2RxTestCntr.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Val_Modem2RxTestCntr.TabIndex = 10
        Me.Lbl_Val_Modem2RxTestCntr.Text = "0"
        Me.Lbl_Val_Modem2RxTestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Modem2TestCounters
        '
        Me.Lbl_Modem2TestCounters.BackColor = System.Drawing.Color.LightSteelBlue
        Me.Lbl_Modem2TestCounters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Modem2TestCounters.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Modem2TestCounters.Location = New System.Drawing.Point(8, 11)
        Me.Lbl_Modem2TestCounters.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Modem2TestCounters.Name = "Lbl_Modem2TestCounters"
        Me.Lbl_Modem2TestCounters.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Modem2TestCounters.TabIndex = 49
        Me.Lbl_Modem2TestCounters.Text = "Modem-II Test Counters"
        Me.Lbl_Modem2TestCounters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Panel_Modem1TestCntr
        '
        Me.Panel_Modem1TestCntr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_Modem1TestCntr.Controls.Add(Me.TableLayoutPanel3)
        Me.Panel_Modem1TestCntr.Controls.Add(Me.Lbl_Modem1TestCounters)
        Me.Panel_Modem1TestCntr.Location = New System.Drawing.Point(20, 129)
        Me.Panel_Modem1TestCntr.Name = "Panel_Modem1TestCntr"
        Me.Panel_Modem1TestCntr.Size = New System.Drawing.Size(341, 122)
        Me.Panel_Modem1TestCntr.TabIndex = 51
        '
        'TableLayoutPanel3
        '
        Me.TableLayoutPanel3.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel3.ColumnCount = 2
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TableLayoutPanel3.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 451.0!))
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Val_Modem1TxTestCntr, 0, 1)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Modem1TxTestCntr, 0, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Modem1RxTestCntr, 1, 0)
        Me.TableLayoutPanel3.Controls.Add(Me.Lbl_Val_Modem1RxTestCntr, 1, 1)
        Me.TableLayoutPanel3.Location = New System.Drawing.Point(8, 41)
        Me.TableLayoutPanel3.Name = "TableLayoutPanel3"
        Me.TableLayoutPanel3.RowCount = 2
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel3.Size = New System.Drawing.Size(319, 50)
        Me.TableLayoutPanel3.TabIndex = 48
        '
        'Lbl_Val_Modem1TxTestCntr
        '
        Me.Lbl_Val_Modem1TxTestCntr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_Modem1TxTestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Modem1TxTestCntr.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_Modem1TxTestCntr.Name = "Lbl_Val_Modem1TxTestCntr"
        Me.Lbl_Val_Modem1TxTestCntr.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Val_Modem1TxTestCntr.TabIndex = 9
        Me.Lbl_Val_Modem1TxTestCntr.Text = "0"
        Me.Lbl_Val_Modem1TxTestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Modem1TxTestCntr
        '
        Me.Lbl_Modem1TxTestCntr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Modem1TxTestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Modem1TxTestCntr.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_Modem1TxTestCntr.Name = "Lbl_Modem1TxTestCntr"
        Me.Lbl_Modem1TxTestCntr.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Modem1TxTestCntr.TabIndex = 2
        Me.Lbl_Modem1TxTestCntr.Text = "Tx"
        Me.Lbl_Modem1TxTestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Modem1RxTestCntr
        '
        Me.Lbl_Modem1RxTestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Modem1RxTestCntr.Location = New System.Drawing.Point(163, 1)
        Me.Lbl_Modem1RxTestCntr.Name = "Lbl_Modem1RxTestCntr"
        Me.Lbl_Modem1RxTestCntr.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_Modem1RxTestCntr.TabIndex = 3
        Me.Lbl_Modem1RxTestCntr.Text = "Rx"
        Me.Lbl_Modem1RxTestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_Modem1RxTestCntr
        '
        Me.Lbl_Val_Modem1RxTestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_Modem1RxTestCntr.Location = New System.Drawing.Point(163, 25)
        Me.Lbl_Val_Modem1RxTestCntr.Name = "Lbl_Val_Modem1RxTestCntr"
        Me.Lbl_Val_Modem1RxTestCntr.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Val_Modem1RxTestCntr.TabIndex = 10
        Me.Lbl_Val_Modem1RxTestCntr.Text = "0"
        Me.Lbl_Val_Modem1RxTestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Modem1TestCounters
        '
        Me.Lbl_Modem1TestCounters.BackColor = System.Drawing.Color.SteelBlue
        Me.Lbl_Modem1TestCounters.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Modem1TestCounters.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Modem1TestCounters.Location = New System.Drawing.Point(8, 11)
        Me.Lbl_Modem1TestCounters.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Modem1TestCounters.Name = "Lbl_Modem1TestCounters"
        Me.Lbl_Modem1TestCounters.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Modem1TestCounters.TabIndex = 49
        Me.Lbl_Modem1TestCounters.Text = "Modem-I Test Counters"
        Me.Lbl_Modem1TestCounters.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpBx_Test_Modem
        '
        Me.GrpBx_Test_Modem.Controls.Add(Me.MskdTxtBx_Test_Modem2)
        Me.GrpBx_Test_Modem.Controls.Add(Me.Lbl_Test_Modem2)
        Me.GrpBx_Test_Modem.Controls.Add(Me.MskdTxtBx_Test_Modem1)
        Me.GrpBx_Test_Modem.Controls.Add(Me.Lbl_Test_Modem1)
        Me.GrpBx_Test_Modem.Location = New System.Drawing.Point(20, 15)
        Me.GrpBx_Test_Modem.Name = "GrpBx_Test_Modem"
        Me.GrpBx_Test_Modem.Size = New System.Drawing.Size(688, 108)
        Me.GrpBx_Test_Modem.TabIndex = 4
        Me.GrpBx_Test_Modem.TabStop = False
        Me.GrpBx_Test_Modem.Text = "Modem I-II"
        '
        'MskdTxtBx_Test_Modem2
        '
        Me.MskdTxtBx_Test_Modem2.AsciiOnly = True
        Me.MskdTxtBx_Test_Modem2.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Test_Modem2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Test_Modem2.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Test_Modem2.Location = New System.Drawing.Point(154, 64)
        Me.MskdTxtBx_Test_Modem2.Mask = "CCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Test_Modem2.Name = "MskdTxtBx_Test_Modem2"
        Me.MskdTxtBx_Test_Modem2.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Test_Modem2.Size = New System.Drawing.Size(162, 20)
        Me.MskdTxtBx_Test_Modem2.TabIndex = 75
        Me.MskdTxtBx_Test_Modem2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Test_Modem2.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Test_Modem2
        '
        Me.Lbl_Test_Modem2.AutoSize = True
        Me.Lbl_Test_Modem2.Location = New System.Drawing.Point(36, 66)
        Me.Lbl_Test_Modem2.Name = "Lbl_Test_Modem2"
        Me.Lbl_Test_Modem2.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_Test_Modem2.TabIndex = 76
        Me.Lbl_Test_Modem2.Text = "Modem-II"
        Me.Lbl_Test_Modem2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Test_Modem1
        '
        Me.MskdTxtBx_Test_Modem1.AsciiOnly = True
        Me.MskdTxtBx_Test_Modem1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Test_Modem1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Test_Modem1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Test_Modem1.Location = New System.Drawing.Point(154, 26)
        Me.MskdTxtBx_Test_Modem1.Mask = "CCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Test_Modem1.Name = "MskdTxtBx_Test_Modem1"
        Me.MskdTxtBx_Test_Modem1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Test_Modem1.Size = New System.Drawing.Size(162, 20)
        Me.MskdTxtBx_Test_Modem1.TabIndex = 0
        Me.MskdTxtBx_Test_Modem1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Test_Modem1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Test_Modem1
        '
        Me.Lbl_Test_Modem1.AutoSize = True
        Me.Lbl_Test_Modem1.Location = New System.Drawing.Point(36, 28)
        Me.Lbl_Test_Modem1.Name = "Lbl_Test_Modem1"
        Me.Lbl_Test_Modem1.Size = New System.Drawing.Size(48, 13)
        Me.Lbl_Test_Modem1.TabIndex = 74
        Me.Lbl_Test_Modem1.Text = "Modem-I"
        Me.Lbl_Test_Modem1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbPg_RS485_Test
        '
        Me.TbPg_RS485_Test.Controls.Add(Me.Panel_RS485TestCntr)
        Me.TbPg_RS485_Test.Controls.Add(Me.GrpBx_Test_RS485)
        Me.TbPg_RS485_Test.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_RS485_Test.Name = "TbPg_RS485_Test"
        Me.TbPg_RS485_Test.Size = New System.Drawing.Size(779, 396)
        Me.TbPg_RS485_Test.TabIndex = 3
        Me.TbPg_RS485_Test.Text = "RS485"
        Me.TbPg_RS485_Test.UseVisualStyleBackColor = True
        '
        'Panel_RS485TestCntr
        '
        Me.Panel_RS485TestCntr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel_RS485TestCntr.Controls.Add(Me.TableLayoutPanel2)
        Me.Panel_RS485TestCntr.Controls.Add(Me.Lbl_Test_RS485TestCntr)
        Me.Panel_RS485TestCntr.Location = New System.Drawing.Point(20, 15)
        Me.Panel_RS485TestCntr.Name = "Panel_RS485TestCntr"
        Me.Panel_RS485TestCntr.Size = New System.Drawing.Size(341, 122)
        Me.Panel_RS485TestCntr.TabIndex = 51
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.[Single]
        Me.TableLayoutPanel2.ColumnCount = 2
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 158.0!))
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 451.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Val_RS485TestCntr1, 0, 1)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_RS485TestCntr1, 0, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_RS485TestCntr2, 1, 0)
        Me.TableLayoutPanel2.Controls.Add(Me.Lbl_Val_RS485TestCntr2, 1, 1)
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(8, 41)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 2
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(319, 50)
        Me.TableLayoutPanel2.TabIndex = 48
        '
        'Lbl_Val_RS485TestCntr1
        '
        Me.Lbl_Val_RS485TestCntr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Val_RS485TestCntr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_RS485TestCntr1.Location = New System.Drawing.Point(4, 25)
        Me.Lbl_Val_RS485TestCntr1.Name = "Lbl_Val_RS485TestCntr1"
        Me.Lbl_Val_RS485TestCntr1.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Val_RS485TestCntr1.TabIndex = 9
        Me.Lbl_Val_RS485TestCntr1.Text = "0"
        Me.Lbl_Val_RS485TestCntr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_RS485TestCntr1
        '
        Me.Lbl_RS485TestCntr1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_RS485TestCntr1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_RS485TestCntr1.Location = New System.Drawing.Point(4, 1)
        Me.Lbl_RS485TestCntr1.Name = "Lbl_RS485TestCntr1"
        Me.Lbl_RS485TestCntr1.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_RS485TestCntr1.TabIndex = 2
        Me.Lbl_RS485TestCntr1.Text = "RS485-I"
        Me.Lbl_RS485TestCntr1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_RS485TestCntr2
        '
        Me.Lbl_RS485TestCntr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_RS485TestCntr2.Location = New System.Drawing.Point(163, 1)
        Me.Lbl_RS485TestCntr2.Name = "Lbl_RS485TestCntr2"
        Me.Lbl_RS485TestCntr2.Size = New System.Drawing.Size(152, 23)
        Me.Lbl_RS485TestCntr2.TabIndex = 3
        Me.Lbl_RS485TestCntr2.Text = "RS485-II"
        Me.Lbl_RS485TestCntr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_RS485TestCntr2
        '
        Me.Lbl_Val_RS485TestCntr2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Val_RS485TestCntr2.Location = New System.Drawing.Point(163, 25)
        Me.Lbl_Val_RS485TestCntr2.Name = "Lbl_Val_RS485TestCntr2"
        Me.Lbl_Val_RS485TestCntr2.Size = New System.Drawing.Size(152, 24)
        Me.Lbl_Val_RS485TestCntr2.TabIndex = 10
        Me.Lbl_Val_RS485TestCntr2.Text = "0"
        Me.Lbl_Val_RS485TestCntr2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Test_RS485TestCntr
        '
        Me.Lbl_Test_RS485TestCntr.BackColor = System.Drawing.Color.PowderBlue
        Me.Lbl_Test_RS485TestCntr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Lbl_Test_RS485TestCntr.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Test_RS485TestCntr.Location = New System.Drawing.Point(8, 11)
        Me.Lbl_Test_RS485TestCntr.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Test_RS485TestCntr.Name = "Lbl_Test_RS485TestCntr"
        Me.Lbl_Test_RS485TestCntr.Size = New System.Drawing.Size(319, 25)
        Me.Lbl_Test_RS485TestCntr.TabIndex = 49
        Me.Lbl_Test_RS485TestCntr.Text = "RS485 Test Counters"
        Me.Lbl_Test_RS485TestCntr.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpBx_Test_RS485
        '
        Me.GrpBx_Test_RS485.Controls.Add(Me.MskdTxtBx_Test_RS485_4)
        Me.GrpBx_Test_RS485.Controls.Add(Me.Lbl_Test_RS485_4)
        Me.GrpBx_Test_RS485.Controls.Add(Me.MskdTxtBx_Test_RS485_3)
        Me.GrpBx_Test_RS485.Controls.Add(Me.Lbl_Test_RS485_3)
        Me.GrpBx_Test_RS485.Controls.Add(Me.MskdTxtBx_Test_RS485_2)
        Me.GrpBx_Test_RS485.Controls.Add(Me.Lbl_Test_RS485_2)
        Me.GrpBx_Test_RS485.Controls.Add(Me.MskdTxtBx_Test_RS485_1)
        Me.GrpBx_Test_RS485.Controls.Add(Me.Lbl_Test_RS485_1)
        Me.GrpBx_Test_RS485.Location = New System.Drawing.Point(20, 156)
        Me.GrpBx_Test_RS485.Name = "GrpBx_Test_RS485"
        Me.GrpBx_Test_RS485.Size = New System.Drawing.Size(642, 183)
        Me.GrpBx_Test_RS485.TabIndex = 5
        Me.GrpBx_Test_RS485.TabStop = False
        Me.GrpBx_Test_RS485.Text = "RS-485"
        Me.GrpBx_Test_RS485.Visible = False
        '
        'MskdTxtBx_Test_RS485_4
        '
        Me.MskdTxtBx_Test_RS485_4.AsciiOnly = True
        Me.MskdTxtBx_Test_RS485_4.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Test_RS485_4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Test_RS485_4.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Test_RS485_4.Location = New System.Drawing.Point(154, 141)
        Me.MskdTxtBx_Test_RS485_4.Mask = "CCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Test_RS485_4.Name = "MskdTxtBx_Test_RS485_4"
        Me.MskdTxtBx_Test_RS485_4.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Test_RS485_4.Size = New System.Drawing.Size(162, 20)
        Me.MskdTxtBx_Test_RS485_4.TabIndex = 79
        Me.MskdTxtBx_Test_RS485_4.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Test_RS485_4.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Test_RS485_4
        '
        Me.Lbl_Test_RS485_4.AutoSize = True
        Me.Lbl_Test_RS485_4.Location = New System.Drawing.Point(36, 143)
        Me.Lbl_Test_RS485_4.Name = "Lbl_Test_RS485_4"
        Me.Lbl_Test_RS485_4.Size = New System.Drawing.Size(53, 13)
        Me.Lbl_Test_RS485_4.TabIndex = 80
        Me.Lbl_Test_RS485_4.Text = "RS485-IV"
        Me.Lbl_Test_RS485_4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Test_RS485_3
        '
        Me.MskdTxtBx_Test_RS485_3.AsciiOnly = True
        Me.MskdTxtBx_Test_RS485_3.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Test_RS485_3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Test_RS485_3.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Test_RS485_3.Location = New System.Drawing.Point(154, 103)
        Me.MskdTxtBx_Test_RS485_3.Mask = "CCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Test_RS485_3.Name = "MskdTxtBx_Test_RS485_3"
        Me.MskdTxtBx_Test_RS485_3.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Test_RS485_3.Size = New System.Drawing.Size(162, 20)
        Me.MskdTxtBx_Test_RS485_3.TabIndex = 77
        Me.MskdTxtBx_Test_RS485_3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Test_RS485_3.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Test_RS485_3
        '
        Me.Lbl_Test_RS485_3.AutoSize = True
        Me.Lbl_Test_RS485_3.Location = New System.Drawing.Point(36, 105)
        Me.Lbl_Test_RS485_3.Name = "Lbl_Test_RS485_3"
        Me.Lbl_Test_RS485_3.Size = New System.Drawing.Size(52, 13)
        Me.Lbl_Test_RS485_3.TabIndex = 78
        Me.Lbl_Test_RS485_3.Text = "RS485-III"
        Me.Lbl_Test_RS485_3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Test_RS485_2
        '
        Me.MskdTxtBx_Test_RS485_2.AsciiOnly = True
        Me.MskdTxtBx_Test_RS485_2.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Test_RS485_2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Test_RS485_2.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Test_RS485_2.Location = New System.Drawing.Point(154, 64)
        Me.MskdTxtBx_Test_RS485_2.Mask = "CCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Test_RS485_2.Name = "MskdTxtBx_Test_RS485_2"
        Me.MskdTxtBx_Test_RS485_2.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Test_RS485_2.Size = New System.Drawing.Size(162, 20)
        Me.MskdTxtBx_Test_RS485_2.TabIndex = 75
        Me.MskdTxtBx_Test_RS485_2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Test_RS485_2.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Test_RS485_2
        '
        Me.Lbl_Test_RS485_2.AutoSize = True
        Me.Lbl_Test_RS485_2.Location = New System.Drawing.Point(36, 66)
        Me.Lbl_Test_RS485_2.Name = "Lbl_Test_RS485_2"
        Me.Lbl_Test_RS485_2.Size = New System.Drawing.Size(49, 13)
        Me.Lbl_Test_RS485_2.TabIndex = 76
        Me.Lbl_Test_RS485_2.Text = "RS485-II"
        Me.Lbl_Test_RS485_2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Test_RS485_1
        '
        Me.MskdTxtBx_Test_RS485_1.AsciiOnly = True
        Me.MskdTxtBx_Test_RS485_1.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Test_RS485_1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Test_RS485_1.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Test_RS485_1.Location = New System.Drawing.Point(154, 26)
        Me.MskdTxtBx_Test_RS485_1.Mask = "CCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Test_RS485_1.Name = "MskdTxtBx_Test_RS485_1"
        Me.MskdTxtBx_Test_RS485_1.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Test_RS485_1.Size = New System.Drawing.Size(162, 20)
        Me.MskdTxtBx_Test_RS485_1.TabIndex = 0
        Me.MskdTxtBx_Test_RS485_1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Test_RS485_1.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Test_RS485_1
        '
        Me.Lbl_Test_RS485_1.AutoSize = True
        Me.Lbl_Test_RS485_1.Location = New System.Drawing.Point(36, 28)
        Me.Lbl_Test_RS485_1.Name = "Lbl_Test_RS485_1"
        Me.Lbl_Test_RS485_1.Size = New System.Drawing.Size(46, 13)
        Me.Lbl_Test_RS485_1.TabIndex = 74
        Me.Lbl_Test_RS485_1.Text = "RS485-I"
        Me.Lbl_Test_RS485_1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbPg_Communication
        '
        Me.TbPg_Communication.AutoScroll = True
        Me.TbPg_Communication.AutoScrollMargin = New System.Drawing.Size(20, 20)
        Me.TbPg_Communication.Controls.Add(Me.TbCntrl_Communication)
        Me.TbPg_Communication.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Communication.Name = "TbPg_Communication"
        Me.TbPg_Communication.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Communication.TabIndex = 42
        Me.TbPg_Communication.Text = "Communication"
        Me.TbPg_Communication.UseVisualStyleBackColor = True
        '
        'TbCntrl_Communication
        '
        Me.TbCntrl_Communication.Controls.Add(Me.TbPg_Comm_Server)
        Me.TbCntrl_Communication.Controls.Add(Me.TbPg_Comm_SNTP)
        Me.TbCntrl_Communication.Controls.Add(Me.TbPg_Comm_APN)
        Me.TbCntrl_Communication.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TbCntrl_Communication.Location = New System.Drawing.Point(0, 0)
        Me.TbCntrl_Communication.Name = "TbCntrl_Communication"
        Me.TbCntrl_Communication.SelectedIndex = 0
        Me.TbCntrl_Communication.Size = New System.Drawing.Size(793, 428)
        Me.TbCntrl_Communication.TabIndex = 87
        '
        'TbPg_Comm_Server
        '
        Me.TbPg_Comm_Server.AutoScroll = True
        Me.TbPg_Comm_Server.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.TbPg_Comm_Server.Controls.Add(Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr)
        Me.TbPg_Comm_Server.Controls.Add(Me.GrpBx_Cnfg_Comm_ServerIPAdr2)
        Me.TbPg_Comm_Server.Controls.Add(Me.GrpBx_Cnfg_Comm_ServerIPAdr1)
        Me.TbPg_Comm_Server.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Comm_Server.Name = "TbPg_Comm_Server"
        Me.TbPg_Comm_Server.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_Comm_Server.Size = New System.Drawing.Size(785, 402)
        Me.TbPg_Comm_Server.TabIndex = 0
        Me.TbPg_Comm_Server.Text = "Server"
        Me.TbPg_Comm_Server.UseVisualStyleBackColor = True
        '
        'GrpBx_Cnfg_Comm_NorbetecServerIPAdr
        '
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.Controls.Add(Me.NumUpDwn_Cnfg_NorbetecSrvrPort)
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.Controls.Add(Me.Lbl_Cnfg_NorbetecSrvrPort)
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.Controls.Add(Me.MskdTxtBx_Comm_NorbetecSrvrAdr)
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.Controls.Add(Me.Lbl_Cnfg_NorbetecSrvrAdr)
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.Location = New System.Drawing.Point(20, 395)
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.Name = "GrpBx_Cnfg_Comm_NorbetecServerIPAdr"
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.Size = New System.Drawing.Size(676, 62)
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.TabIndex = 89
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.TabStop = False
        Me.GrpBx_Cnfg_Comm_NorbetecServerIPAdr.Text = "Norbetec Server"
        '
        'NumUpDwn_Cnfg_NorbetecSrvrPort
        '
        Me.NumUpDwn_Cnfg_NorbetecSrvrPort.Location = New System.Drawing.Point(477, 24)
        Me.NumUpDwn_Cnfg_NorbetecSrvrPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Cnfg_NorbetecSrvrPort.Name = "NumUpDwn_Cnfg_NorbetecSrvrPort"
        Me.NumUpDwn_Cnfg_NorbetecSrvrPort.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_NorbetecSrvrPort.TabIndex = 116
        Me.NumUpDwn_Cnfg_NorbetecSrvrPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_NorbetecSrvrPort.Value = New Decimal(New Integer() {80, 0, 0, 0})
        '
        'Lbl_Cnfg_NorbetecSrvrPort
        '
        Me.Lbl_Cnfg_NorbetecSrvrPort.AutoSize = True
        Me.Lbl_Cnfg_NorbetecSrvrPort.Location = New System.Drawing.Point(358, 24)
        Me.Lbl_Cnfg_NorbetecSrvrPort.Name = "Lbl_Cnfg_NorbetecSrvrPort"
        Me.Lbl_Cnfg_NorbetecSrvrPort.Size = New System.Drawing.Size(26, 13)
        Me.Lbl_Cnfg_NorbetecSrvrPort.TabIndex = 76
        Me.Lbl_Cnfg_NorbetecSrvrPort.Text = "Port"
        Me.Lbl_Cnfg_NorbetecSrvrPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'MskdTxtBx_Comm_NorbetecSrvrAdr
        '
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.AsciiOnly = True
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.BackColor = System.Drawing.Color.White
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.Location = New System.Drawing.Point(157, 24)
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.Mask = "CCCCCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.Name = "MskdTxtBx_Comm_NorbetecSrvrAdr"
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.PromptChar = Global.Microsoft.VisualBasic.ChrW(45)
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.Size = New System.Drawing.Size(150, 20)
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.TabIndex = 0
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_Comm_NorbetecSrvrAdr.TextMaskFormat = System.Windows.Forms.MaskFormat.IncludePromptAndLiterals
        '
        'Lbl_Cnfg_NorbetecSrvrAdr
        '
        Me.Lbl_Cnfg_NorbetecSrvrAdr.AutoSize = True
        Me.Lbl_Cnfg_NorbetecSrvrAdr.Location = New System.Drawing.Point(31, 26)
        Me.Lbl_Cnfg_NorbetecSrvrAdr.Name = "Lbl_Cnfg_NorbetecSrvrAdr"
        Me.Lbl_Cnfg_NorbetecSrvrAdr.Size = New System.Drawing.Size(45, 13)
        Me.Lbl_Cnfg_NorbetecSrvrAdr.TabIndex = 74
        Me.Lbl_Cnfg_NorbetecSrvrAdr.Text = "Address"
        Me.Lbl_Cnfg_NorbetecSrvrAdr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Cnfg_Comm_ServerIPAdr2
        '
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.MskdTxtBx_Comm_Server2_Password)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.Lbl_Comm_Server2_Password)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.Lbl_Comm_Server2_UserName)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.MskdTxtBx_Comm_Server2_UserName)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.CmbBx_Comm_Server2_FileType)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.Lbl_Comm_Server2_DataFileType)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.CmbBx_Comm_Server2_SendDirection)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.Lbl_Comm_Server2_SendDirection)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.CmbBx_Comm_Server2_SendType)
        Me.GrpBx_Cnfg_Comm_ServerIPAdr2.Controls.Add(Me.Lbl_Comm_Server2_SendType)
    End Sub


End Class
End Namespace
