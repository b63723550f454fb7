Namespace D9001D
Partial Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart2()
        Me.TabPg_General.Controls.Add(Me.GrpBx_Gnrl_KeyBrd)
        Me.TabPg_General.Controls.Add(Me.ShapeContainer1)
        Me.TabPg_General.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_General.Name = "TabPg_General"
        Me.TabPg_General.Size = New System.Drawing.Size(1058, 651)
        Me.TabPg_General.TabIndex = 2
        Me.TabPg_General.Text = "General"
        '
        'PctrBx_Lcd
        '
        Me.PctrBx_Lcd.BackColor = System.Drawing.Color.Gainsboro
        Me.PctrBx_Lcd.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Center
        Me.PctrBx_Lcd.Location = New System.Drawing.Point(33, 39)
        Me.PctrBx_Lcd.Name = "PctrBx_Lcd"
        Me.PctrBx_Lcd.Size = New System.Drawing.Size(256, 128)
        Me.PctrBx_Lcd.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.PctrBx_Lcd.TabIndex = 14
        Me.PctrBx_Lcd.TabStop = False
        '
        'GrpBx_Gnrl_Mains
        '
        Me.GrpBx_Gnrl_Mains.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel12)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.TableLayoutPanel8)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.Lbl_Gnrl_Alrms)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.Lbl_Gnrl_Alarm_Val)
        Me.GrpBx_Gnrl_Mains.Controls.Add(Me.PctrBx_AlrmIcn)
        Me.GrpBx_Gnrl_Mains.Location = New System.Drawing.Point(15, 196)
        Me.GrpBx_Gnrl_Mains.Name = "GrpBx_Gnrl_Mains"
        Me.GrpBx_Gnrl_Mains.Size = New System.Drawing.Size(733, 297)
        Me.GrpBx_Gnrl_Mains.TabIndex = 12
        Me.GrpBx_Gnrl_Mains.TabStop = False
        '
        'TableLayoutPanel12
        '
        Me.TableLayoutPanel12.ColumnCount = 2
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_C_T1, 0, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_C_T2, 0, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_C_T3, 0, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_C_T4, 0, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.Label35, 0, 0)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_C_T12, 0, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T1, 1, 1)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T2, 1, 2)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T3, 1, 3)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T4, 1, 4)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T12, 1, 5)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_C_T13, 0, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T13, 1, 6)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_C_T23, 0, 7)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T23, 1, 7)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_C_T14, 0, 8)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T14, 1, 8)
        Me.TableLayoutPanel12.Controls.Add(Me.Label48Lbl_GnrlInp_Nm_C_T24, 0, 9)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_C_T24, 1, 9)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_B_P1, 0, 10)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_B_P1, 1, 10)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_B_P2, 0, 11)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_B_P2, 1, 11)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_B_P3, 0, 12)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_B_P3, 1, 12)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_B_P12, 0, 13)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_B_P12, 1, 13)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_B_P13, 0, 14)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_B_P13, 1, 14)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Nm_B_P23, 0, 15)
        Me.TableLayoutPanel12.Controls.Add(Me.Lbl_GnrlInp_Val_B_P23, 1, 15)
        Me.TableLayoutPanel12.Location = New System.Drawing.Point(183, 18)
        Me.TableLayoutPanel12.Name = "TableLayoutPanel12"
        Me.TableLayoutPanel12.RowCount = 16
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel12.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.TableLayoutPanel12.Size = New System.Drawing.Size(150, 250)
        Me.TableLayoutPanel12.TabIndex = 76
        '
        'Lbl_GnrlInp_Nm_C_T1
        '
        Me.Lbl_GnrlInp_Nm_C_T1.AutoSize = True
        Me.Lbl_GnrlInp_Nm_C_T1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_C_T1.Location = New System.Drawing.Point(3, 15)
        Me.Lbl_GnrlInp_Nm_C_T1.Name = "Lbl_GnrlInp_Nm_C_T1"
        Me.Lbl_GnrlInp_Nm_C_T1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_C_T1.TabIndex = 1
        Me.Lbl_GnrlInp_Nm_C_T1.Text = "T1 :"
        Me.Lbl_GnrlInp_Nm_C_T1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Nm_C_T2
        '
        Me.Lbl_GnrlInp_Nm_C_T2.AutoSize = True
        Me.Lbl_GnrlInp_Nm_C_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_C_T2.Location = New System.Drawing.Point(3, 30)
        Me.Lbl_GnrlInp_Nm_C_T2.Name = "Lbl_GnrlInp_Nm_C_T2"
        Me.Lbl_GnrlInp_Nm_C_T2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_C_T2.TabIndex = 2
        Me.Lbl_GnrlInp_Nm_C_T2.Text = "T2 :"
        Me.Lbl_GnrlInp_Nm_C_T2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Nm_C_T3
        '
        Me.Lbl_GnrlInp_Nm_C_T3.AutoSize = True
        Me.Lbl_GnrlInp_Nm_C_T3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_C_T3.Location = New System.Drawing.Point(3, 45)
        Me.Lbl_GnrlInp_Nm_C_T3.Name = "Lbl_GnrlInp_Nm_C_T3"
        Me.Lbl_GnrlInp_Nm_C_T3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_C_T3.TabIndex = 3
        Me.Lbl_GnrlInp_Nm_C_T3.Text = "T3 :"
        Me.Lbl_GnrlInp_Nm_C_T3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Nm_C_T4
        '
        Me.Lbl_GnrlInp_Nm_C_T4.AutoSize = True
        Me.Lbl_GnrlInp_Nm_C_T4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_C_T4.Location = New System.Drawing.Point(3, 60)
        Me.Lbl_GnrlInp_Nm_C_T4.Name = "Lbl_GnrlInp_Nm_C_T4"
        Me.Lbl_GnrlInp_Nm_C_T4.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_C_T4.TabIndex = 7
        Me.Lbl_GnrlInp_Nm_C_T4.Text = "T4 :"
        Me.Lbl_GnrlInp_Nm_C_T4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label35
        '
        Me.Label35.AutoSize = True
        Me.Label35.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label35.Location = New System.Drawing.Point(3, 0)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(69, 15)
        Me.Label35.TabIndex = 67
        Me.Label35.Text = "Compressor"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Nm_C_T12
        '
        Me.Lbl_GnrlInp_Nm_C_T12.AutoSize = True
        Me.Lbl_GnrlInp_Nm_C_T12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_C_T12.Location = New System.Drawing.Point(3, 75)
        Me.Lbl_GnrlInp_Nm_C_T12.Name = "Lbl_GnrlInp_Nm_C_T12"
        Me.Lbl_GnrlInp_Nm_C_T12.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_C_T12.TabIndex = 8
        Me.Lbl_GnrlInp_Nm_C_T12.Text = "T 1-2 :"
        Me.Lbl_GnrlInp_Nm_C_T12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_C_T1
        '
        Me.Lbl_GnrlInp_Val_C_T1.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T1.Location = New System.Drawing.Point(78, 15)
        Me.Lbl_GnrlInp_Val_C_T1.Name = "Lbl_GnrlInp_Val_C_T1"
        Me.Lbl_GnrlInp_Val_C_T1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T1.TabIndex = 4
        Me.Lbl_GnrlInp_Val_C_T1.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Val_C_T2
        '
        Me.Lbl_GnrlInp_Val_C_T2.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T2.Location = New System.Drawing.Point(78, 30)
        Me.Lbl_GnrlInp_Val_C_T2.Name = "Lbl_GnrlInp_Val_C_T2"
        Me.Lbl_GnrlInp_Val_C_T2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T2.TabIndex = 5
        Me.Lbl_GnrlInp_Val_C_T2.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Val_C_T3
        '
        Me.Lbl_GnrlInp_Val_C_T3.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T3.Location = New System.Drawing.Point(78, 45)
        Me.Lbl_GnrlInp_Val_C_T3.Name = "Lbl_GnrlInp_Val_C_T3"
        Me.Lbl_GnrlInp_Val_C_T3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T3.TabIndex = 6
        Me.Lbl_GnrlInp_Val_C_T3.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Val_C_T4
        '
        Me.Lbl_GnrlInp_Val_C_T4.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T4.Location = New System.Drawing.Point(78, 60)
        Me.Lbl_GnrlInp_Val_C_T4.Name = "Lbl_GnrlInp_Val_C_T4"
        Me.Lbl_GnrlInp_Val_C_T4.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T4.TabIndex = 10
        Me.Lbl_GnrlInp_Val_C_T4.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T4.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Val_C_T12
        '
        Me.Lbl_GnrlInp_Val_C_T12.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T12.Location = New System.Drawing.Point(78, 75)
        Me.Lbl_GnrlInp_Val_C_T12.Name = "Lbl_GnrlInp_Val_C_T12"
        Me.Lbl_GnrlInp_Val_C_T12.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T12.TabIndex = 11
        Me.Lbl_GnrlInp_Val_C_T12.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_C_T13
        '
        Me.Lbl_GnrlInp_Nm_C_T13.AutoSize = True
        Me.Lbl_GnrlInp_Nm_C_T13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_C_T13.Location = New System.Drawing.Point(3, 90)
        Me.Lbl_GnrlInp_Nm_C_T13.Name = "Lbl_GnrlInp_Nm_C_T13"
        Me.Lbl_GnrlInp_Nm_C_T13.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_C_T13.TabIndex = 9
        Me.Lbl_GnrlInp_Nm_C_T13.Text = "T 1-3 :"
        Me.Lbl_GnrlInp_Nm_C_T13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_C_T13
        '
        Me.Lbl_GnrlInp_Val_C_T13.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T13.Location = New System.Drawing.Point(78, 90)
        Me.Lbl_GnrlInp_Val_C_T13.Name = "Lbl_GnrlInp_Val_C_T13"
        Me.Lbl_GnrlInp_Val_C_T13.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T13.TabIndex = 12
        Me.Lbl_GnrlInp_Val_C_T13.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_C_T23
        '
        Me.Lbl_GnrlInp_Nm_C_T23.AutoSize = True
        Me.Lbl_GnrlInp_Nm_C_T23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_C_T23.Location = New System.Drawing.Point(3, 105)
        Me.Lbl_GnrlInp_Nm_C_T23.Name = "Lbl_GnrlInp_Nm_C_T23"
        Me.Lbl_GnrlInp_Nm_C_T23.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_C_T23.TabIndex = 13
        Me.Lbl_GnrlInp_Nm_C_T23.Text = "T 2-3 :"
        Me.Lbl_GnrlInp_Nm_C_T23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_C_T23
        '
        Me.Lbl_GnrlInp_Val_C_T23.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T23.Location = New System.Drawing.Point(78, 105)
        Me.Lbl_GnrlInp_Val_C_T23.Name = "Lbl_GnrlInp_Val_C_T23"
        Me.Lbl_GnrlInp_Val_C_T23.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T23.TabIndex = 14
        Me.Lbl_GnrlInp_Val_C_T23.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_C_T14
        '
        Me.Lbl_GnrlInp_Nm_C_T14.AutoSize = True
        Me.Lbl_GnrlInp_Nm_C_T14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_C_T14.Location = New System.Drawing.Point(3, 120)
        Me.Lbl_GnrlInp_Nm_C_T14.Name = "Lbl_GnrlInp_Nm_C_T14"
        Me.Lbl_GnrlInp_Nm_C_T14.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_C_T14.TabIndex = 15
        Me.Lbl_GnrlInp_Nm_C_T14.Text = "T 1-4 :"
        Me.Lbl_GnrlInp_Nm_C_T14.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_C_T14
        '
        Me.Lbl_GnrlInp_Val_C_T14.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T14.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T14.Location = New System.Drawing.Point(78, 120)
        Me.Lbl_GnrlInp_Val_C_T14.Name = "Lbl_GnrlInp_Val_C_T14"
        Me.Lbl_GnrlInp_Val_C_T14.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T14.TabIndex = 16
        Me.Lbl_GnrlInp_Val_C_T14.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T14.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Label48Lbl_GnrlInp_Nm_C_T24
        '
        Me.Label48Lbl_GnrlInp_Nm_C_T24.AutoSize = True
        Me.Label48Lbl_GnrlInp_Nm_C_T24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label48Lbl_GnrlInp_Nm_C_T24.Location = New System.Drawing.Point(3, 135)
        Me.Label48Lbl_GnrlInp_Nm_C_T24.Name = "Label48Lbl_GnrlInp_Nm_C_T24"
        Me.Label48Lbl_GnrlInp_Nm_C_T24.Size = New System.Drawing.Size(69, 15)
        Me.Label48Lbl_GnrlInp_Nm_C_T24.TabIndex = 17
        Me.Label48Lbl_GnrlInp_Nm_C_T24.Text = "T 2-4 :"
        Me.Label48Lbl_GnrlInp_Nm_C_T24.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_C_T24
        '
        Me.Lbl_GnrlInp_Val_C_T24.AutoSize = True
        Me.Lbl_GnrlInp_Val_C_T24.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_C_T24.Location = New System.Drawing.Point(78, 135)
        Me.Lbl_GnrlInp_Val_C_T24.Name = "Lbl_GnrlInp_Val_C_T24"
        Me.Lbl_GnrlInp_Val_C_T24.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_C_T24.TabIndex = 18
        Me.Lbl_GnrlInp_Val_C_T24.Text = "----  °C"
        Me.Lbl_GnrlInp_Val_C_T24.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_B_P1
        '
        Me.Lbl_GnrlInp_Nm_B_P1.AutoSize = True
        Me.Lbl_GnrlInp_Nm_B_P1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_B_P1.Location = New System.Drawing.Point(3, 150)
        Me.Lbl_GnrlInp_Nm_B_P1.Name = "Lbl_GnrlInp_Nm_B_P1"
        Me.Lbl_GnrlInp_Nm_B_P1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_B_P1.TabIndex = 25
        Me.Lbl_GnrlInp_Nm_B_P1.Text = "P1 :"
        Me.Lbl_GnrlInp_Nm_B_P1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_B_P1
        '
        Me.Lbl_GnrlInp_Val_B_P1.AutoSize = True
        Me.Lbl_GnrlInp_Val_B_P1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_B_P1.Location = New System.Drawing.Point(78, 150)
        Me.Lbl_GnrlInp_Val_B_P1.Name = "Lbl_GnrlInp_Val_B_P1"
        Me.Lbl_GnrlInp_Val_B_P1.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_B_P1.TabIndex = 26
        Me.Lbl_GnrlInp_Val_B_P1.Text = "---- Bar"
        Me.Lbl_GnrlInp_Val_B_P1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_B_P2
        '
        Me.Lbl_GnrlInp_Nm_B_P2.AutoSize = True
        Me.Lbl_GnrlInp_Nm_B_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_B_P2.Location = New System.Drawing.Point(3, 165)
        Me.Lbl_GnrlInp_Nm_B_P2.Name = "Lbl_GnrlInp_Nm_B_P2"
        Me.Lbl_GnrlInp_Nm_B_P2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_B_P2.TabIndex = 19
        Me.Lbl_GnrlInp_Nm_B_P2.Text = "P2 :"
        Me.Lbl_GnrlInp_Nm_B_P2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_B_P2
        '
        Me.Lbl_GnrlInp_Val_B_P2.AutoSize = True
        Me.Lbl_GnrlInp_Val_B_P2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_B_P2.Location = New System.Drawing.Point(78, 165)
        Me.Lbl_GnrlInp_Val_B_P2.Name = "Lbl_GnrlInp_Val_B_P2"
        Me.Lbl_GnrlInp_Val_B_P2.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_B_P2.TabIndex = 20
        Me.Lbl_GnrlInp_Val_B_P2.Text = "---- Bar"
        Me.Lbl_GnrlInp_Val_B_P2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_B_P3
        '
        Me.Lbl_GnrlInp_Nm_B_P3.AutoSize = True
        Me.Lbl_GnrlInp_Nm_B_P3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_B_P3.Location = New System.Drawing.Point(3, 180)
        Me.Lbl_GnrlInp_Nm_B_P3.Name = "Lbl_GnrlInp_Nm_B_P3"
        Me.Lbl_GnrlInp_Nm_B_P3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_B_P3.TabIndex = 21
        Me.Lbl_GnrlInp_Nm_B_P3.Text = "P3 :"
        Me.Lbl_GnrlInp_Nm_B_P3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_B_P3
        '
        Me.Lbl_GnrlInp_Val_B_P3.AutoSize = True
        Me.Lbl_GnrlInp_Val_B_P3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_B_P3.Location = New System.Drawing.Point(78, 180)
        Me.Lbl_GnrlInp_Val_B_P3.Name = "Lbl_GnrlInp_Val_B_P3"
        Me.Lbl_GnrlInp_Val_B_P3.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_B_P3.TabIndex = 22
        Me.Lbl_GnrlInp_Val_B_P3.Text = "---- Bar"
        Me.Lbl_GnrlInp_Val_B_P3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_B_P12
        '
        Me.Lbl_GnrlInp_Nm_B_P12.AutoSize = True
        Me.Lbl_GnrlInp_Nm_B_P12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_B_P12.Location = New System.Drawing.Point(3, 195)
        Me.Lbl_GnrlInp_Nm_B_P12.Name = "Lbl_GnrlInp_Nm_B_P12"
        Me.Lbl_GnrlInp_Nm_B_P12.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_B_P12.TabIndex = 23
        Me.Lbl_GnrlInp_Nm_B_P12.Text = "P 1-2 :"
        Me.Lbl_GnrlInp_Nm_B_P12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_B_P12
        '
        Me.Lbl_GnrlInp_Val_B_P12.AutoSize = True
        Me.Lbl_GnrlInp_Val_B_P12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_B_P12.Location = New System.Drawing.Point(78, 195)
        Me.Lbl_GnrlInp_Val_B_P12.Name = "Lbl_GnrlInp_Val_B_P12"
        Me.Lbl_GnrlInp_Val_B_P12.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_B_P12.TabIndex = 24
        Me.Lbl_GnrlInp_Val_B_P12.Text = "---- Bar"
        Me.Lbl_GnrlInp_Val_B_P12.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_B_P13
        '
        Me.Lbl_GnrlInp_Nm_B_P13.AutoSize = True
        Me.Lbl_GnrlInp_Nm_B_P13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_B_P13.Location = New System.Drawing.Point(3, 210)
        Me.Lbl_GnrlInp_Nm_B_P13.Name = "Lbl_GnrlInp_Nm_B_P13"
        Me.Lbl_GnrlInp_Nm_B_P13.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Nm_B_P13.TabIndex = 27
        Me.Lbl_GnrlInp_Nm_B_P13.Text = "P 1-3 :"
        Me.Lbl_GnrlInp_Nm_B_P13.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_B_P13
        '
        Me.Lbl_GnrlInp_Val_B_P13.AutoSize = True
        Me.Lbl_GnrlInp_Val_B_P13.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_B_P13.Location = New System.Drawing.Point(78, 210)
        Me.Lbl_GnrlInp_Val_B_P13.Name = "Lbl_GnrlInp_Val_B_P13"
        Me.Lbl_GnrlInp_Val_B_P13.Size = New System.Drawing.Size(69, 15)
        Me.Lbl_GnrlInp_Val_B_P13.TabIndex = 28
        Me.Lbl_GnrlInp_Val_B_P13.Text = "---- Bar"
        Me.Lbl_GnrlInp_Val_B_P13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Nm_B_P23
        '
        Me.Lbl_GnrlInp_Nm_B_P23.AutoSize = True
        Me.Lbl_GnrlInp_Nm_B_P23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Nm_B_P23.Location = New System.Drawing.Point(3, 225)
        Me.Lbl_GnrlInp_Nm_B_P23.Name = "Lbl_GnrlInp_Nm_B_P23"
        Me.Lbl_GnrlInp_Nm_B_P23.Size = New System.Drawing.Size(69, 25)
        Me.Lbl_GnrlInp_Nm_B_P23.TabIndex = 68
        Me.Lbl_GnrlInp_Nm_B_P23.Text = "P 2-3 :"
        Me.Lbl_GnrlInp_Nm_B_P23.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_B_P23
        '
        Me.Lbl_GnrlInp_Val_B_P23.AutoSize = True
        Me.Lbl_GnrlInp_Val_B_P23.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_B_P23.Location = New System.Drawing.Point(78, 225)
        Me.Lbl_GnrlInp_Val_B_P23.Name = "Lbl_GnrlInp_Val_B_P23"
        Me.Lbl_GnrlInp_Val_B_P23.Size = New System.Drawing.Size(69, 25)
        Me.Lbl_GnrlInp_Val_B_P23.TabIndex = 69
        Me.Lbl_GnrlInp_Val_B_P23.Text = "---- Bar"
        Me.Lbl_GnrlInp_Val_B_P23.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TableLayoutPanel8
        '
        Me.TableLayoutPanel8.ColumnCount = 2
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L1N, 0, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L2N, 0, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L3N, 0, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L1L2, 0, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_Gnrl_Mains, 0, 0)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L2L3, 0, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_V_L1N, 1, 1)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_V_L2N, 1, 2)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_V_L3N, 1, 3)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_V_L1L2, 1, 4)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_V_L2L3, 1, 5)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_V_L3L1, 0, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_V_L3L1, 1, 6)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_A_L1, 0, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_A_L1, 1, 7)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_A_L2, 0, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_A_L2, 1, 8)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_A_L3, 0, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_A_L3, 1, 9)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_Hz_NA, 0, 10)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_Hz_NA, 1, 10)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_kW_Tot, 0, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_kW_Tot, 1, 11)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_kVAr_Tot, 0, 12)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_kVAr_Tot, 1, 12)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_kVA_Tot, 0, 13)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlInp_Val_kVA_Tot, 1, 13)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Nm_Pf_Tot, 0, 14)
        Me.TableLayoutPanel8.Controls.Add(Me.Lbl_GnrlMains_Val_Pf_Tot, 1, 14)
        Me.TableLayoutPanel8.Location = New System.Drawing.Point(6, 18)
        Me.TableLayoutPanel8.Name = "TableLayoutPanel8"
        Me.TableLayoutPanel8.RowCount = 15
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 6.666667!))
        Me.TableLayoutPanel8.Size = New System.Drawing.Size(150, 250)
        Me.TableLayoutPanel8.TabIndex = 74
        '
        'Lbl_GnrlMains_Nm_V_L1N
        '
        Me.Lbl_GnrlMains_Nm_V_L1N.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L1N.Location = New System.Drawing.Point(3, 16)
        Me.Lbl_GnrlMains_Nm_V_L1N.Name = "Lbl_GnrlMains_Nm_V_L1N"
        Me.Lbl_GnrlMains_Nm_V_L1N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_V_L1N.TabIndex = 1
        Me.Lbl_GnrlMains_Nm_V_L1N.Text = "V L1-N:"
        Me.Lbl_GnrlMains_Nm_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Nm_V_L2N
        '
        Me.Lbl_GnrlMains_Nm_V_L2N.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L2N.Location = New System.Drawing.Point(3, 32)
        Me.Lbl_GnrlMains_Nm_V_L2N.Name = "Lbl_GnrlMains_Nm_V_L2N"
        Me.Lbl_GnrlMains_Nm_V_L2N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_V_L2N.TabIndex = 2
        Me.Lbl_GnrlMains_Nm_V_L2N.Text = "V L2-N:"
        Me.Lbl_GnrlMains_Nm_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Nm_V_L3N
        '
        Me.Lbl_GnrlMains_Nm_V_L3N.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L3N.Location = New System.Drawing.Point(3, 48)
        Me.Lbl_GnrlMains_Nm_V_L3N.Name = "Lbl_GnrlMains_Nm_V_L3N"
        Me.Lbl_GnrlMains_Nm_V_L3N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_V_L3N.TabIndex = 3
        Me.Lbl_GnrlMains_Nm_V_L3N.Text = "V L3-N:"
        Me.Lbl_GnrlMains_Nm_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Nm_V_L1L2
        '
        Me.Lbl_GnrlMains_Nm_V_L1L2.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L1L2.Location = New System.Drawing.Point(3, 64)
        Me.Lbl_GnrlMains_Nm_V_L1L2.Name = "Lbl_GnrlMains_Nm_V_L1L2"
        Me.Lbl_GnrlMains_Nm_V_L1L2.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_V_L1L2.TabIndex = 7
        Me.Lbl_GnrlMains_Nm_V_L1L2.Text = "V L1-L2:"
        Me.Lbl_GnrlMains_Nm_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Gnrl_Mains
        '
        Me.Lbl_Gnrl_Mains.AutoSize = True
        Me.Lbl_Gnrl_Mains.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Gnrl_Mains.Location = New System.Drawing.Point(3, 0)
        Me.Lbl_Gnrl_Mains.Name = "Lbl_Gnrl_Mains"
        Me.Lbl_Gnrl_Mains.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_Gnrl_Mains.TabIndex = 67
        Me.Lbl_Gnrl_Mains.Text = "Mains"
        Me.Lbl_Gnrl_Mains.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Nm_V_L2L3
        '
        Me.Lbl_GnrlMains_Nm_V_L2L3.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L2L3.Location = New System.Drawing.Point(3, 80)
        Me.Lbl_GnrlMains_Nm_V_L2L3.Name = "Lbl_GnrlMains_Nm_V_L2L3"
        Me.Lbl_GnrlMains_Nm_V_L2L3.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_V_L2L3.TabIndex = 8
        Me.Lbl_GnrlMains_Nm_V_L2L3.Text = "V L2-L3:"
        Me.Lbl_GnrlMains_Nm_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L1N
        '
        Me.Lbl_GnrlInp_Val_V_L1N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L1N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L1N.Location = New System.Drawing.Point(78, 16)
        Me.Lbl_GnrlInp_Val_V_L1N.Name = "Lbl_GnrlInp_Val_V_L1N"
        Me.Lbl_GnrlInp_Val_V_L1N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L1N.TabIndex = 4
        Me.Lbl_GnrlInp_Val_V_L1N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L1N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Val_V_L2N
        '
        Me.Lbl_GnrlInp_Val_V_L2N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L2N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L2N.Location = New System.Drawing.Point(78, 32)
        Me.Lbl_GnrlInp_Val_V_L2N.Name = "Lbl_GnrlInp_Val_V_L2N"
        Me.Lbl_GnrlInp_Val_V_L2N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L2N.TabIndex = 5
        Me.Lbl_GnrlInp_Val_V_L2N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L2N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Val_V_L3N
        '
        Me.Lbl_GnrlInp_Val_V_L3N.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L3N.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L3N.Location = New System.Drawing.Point(78, 48)
        Me.Lbl_GnrlInp_Val_V_L3N.Name = "Lbl_GnrlInp_Val_V_L3N"
        Me.Lbl_GnrlInp_Val_V_L3N.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L3N.TabIndex = 6
        Me.Lbl_GnrlInp_Val_V_L3N.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L3N.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Val_V_L1L2
        '
        Me.Lbl_GnrlInp_Val_V_L1L2.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L1L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L1L2.Location = New System.Drawing.Point(78, 64)
        Me.Lbl_GnrlInp_Val_V_L1L2.Name = "Lbl_GnrlInp_Val_V_L1L2"
        Me.Lbl_GnrlInp_Val_V_L1L2.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L1L2.TabIndex = 10
        Me.Lbl_GnrlInp_Val_V_L1L2.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L1L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlInp_Val_V_L2L3
        '
        Me.Lbl_GnrlInp_Val_V_L2L3.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L2L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L2L3.Location = New System.Drawing.Point(78, 80)
        Me.Lbl_GnrlInp_Val_V_L2L3.Name = "Lbl_GnrlInp_Val_V_L2L3"
        Me.Lbl_GnrlInp_Val_V_L2L3.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L2L3.TabIndex = 11
        Me.Lbl_GnrlInp_Val_V_L2L3.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L2L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_V_L3L1
        '
        Me.Lbl_GnrlMains_Nm_V_L3L1.AutoSize = True
        Me.Lbl_GnrlMains_Nm_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_V_L3L1.Location = New System.Drawing.Point(3, 96)
        Me.Lbl_GnrlMains_Nm_V_L3L1.Name = "Lbl_GnrlMains_Nm_V_L3L1"
        Me.Lbl_GnrlMains_Nm_V_L3L1.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_V_L3L1.TabIndex = 9
        Me.Lbl_GnrlMains_Nm_V_L3L1.Text = "V L3-L1:"
        Me.Lbl_GnrlMains_Nm_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_V_L3L1
        '
        Me.Lbl_GnrlInp_Val_V_L3L1.AutoSize = True
        Me.Lbl_GnrlInp_Val_V_L3L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_V_L3L1.Location = New System.Drawing.Point(78, 96)
        Me.Lbl_GnrlInp_Val_V_L3L1.Name = "Lbl_GnrlInp_Val_V_L3L1"
        Me.Lbl_GnrlInp_Val_V_L3L1.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_V_L3L1.TabIndex = 12
        Me.Lbl_GnrlInp_Val_V_L3L1.Text = "---- V"
        Me.Lbl_GnrlInp_Val_V_L3L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_A_L1
        '
        Me.Lbl_GnrlMains_Nm_A_L1.AutoSize = True
        Me.Lbl_GnrlMains_Nm_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_A_L1.Location = New System.Drawing.Point(3, 112)
        Me.Lbl_GnrlMains_Nm_A_L1.Name = "Lbl_GnrlMains_Nm_A_L1"
        Me.Lbl_GnrlMains_Nm_A_L1.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_A_L1.TabIndex = 13
        Me.Lbl_GnrlMains_Nm_A_L1.Text = "I L1-N:"
        Me.Lbl_GnrlMains_Nm_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_A_L1
        '
        Me.Lbl_GnrlInp_Val_A_L1.AutoSize = True
        Me.Lbl_GnrlInp_Val_A_L1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_A_L1.Location = New System.Drawing.Point(78, 112)
        Me.Lbl_GnrlInp_Val_A_L1.Name = "Lbl_GnrlInp_Val_A_L1"
        Me.Lbl_GnrlInp_Val_A_L1.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_A_L1.TabIndex = 14
        Me.Lbl_GnrlInp_Val_A_L1.Text = "---- A"
        Me.Lbl_GnrlInp_Val_A_L1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_A_L2
        '
        Me.Lbl_GnrlMains_Nm_A_L2.AutoSize = True
        Me.Lbl_GnrlMains_Nm_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_A_L2.Location = New System.Drawing.Point(3, 128)
        Me.Lbl_GnrlMains_Nm_A_L2.Name = "Lbl_GnrlMains_Nm_A_L2"
        Me.Lbl_GnrlMains_Nm_A_L2.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_A_L2.TabIndex = 15
        Me.Lbl_GnrlMains_Nm_A_L2.Text = "I L2-N:"
        Me.Lbl_GnrlMains_Nm_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_A_L2
        '
        Me.Lbl_GnrlInp_Val_A_L2.AutoSize = True
        Me.Lbl_GnrlInp_Val_A_L2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_A_L2.Location = New System.Drawing.Point(78, 128)
        Me.Lbl_GnrlInp_Val_A_L2.Name = "Lbl_GnrlInp_Val_A_L2"
        Me.Lbl_GnrlInp_Val_A_L2.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_A_L2.TabIndex = 16
        Me.Lbl_GnrlInp_Val_A_L2.Text = "---- A"
        Me.Lbl_GnrlInp_Val_A_L2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_A_L3
        '
        Me.Lbl_GnrlMains_Nm_A_L3.AutoSize = True
        Me.Lbl_GnrlMains_Nm_A_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_A_L3.Location = New System.Drawing.Point(3, 144)
        Me.Lbl_GnrlMains_Nm_A_L3.Name = "Lbl_GnrlMains_Nm_A_L3"
        Me.Lbl_GnrlMains_Nm_A_L3.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_A_L3.TabIndex = 17
        Me.Lbl_GnrlMains_Nm_A_L3.Text = "I L3-N:"
        Me.Lbl_GnrlMains_Nm_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_A_L3
        '
        Me.Lbl_GnrlInp_Val_A_L3.AutoSize = True
        Me.Lbl_GnrlInp_Val_A_L3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_A_L3.Location = New System.Drawing.Point(78, 144)
        Me.Lbl_GnrlInp_Val_A_L3.Name = "Lbl_GnrlInp_Val_A_L3"
        Me.Lbl_GnrlInp_Val_A_L3.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_A_L3.TabIndex = 18
        Me.Lbl_GnrlInp_Val_A_L3.Text = "---- A"
        Me.Lbl_GnrlInp_Val_A_L3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_Hz_NA
        '
        Me.Lbl_GnrlMains_Nm_Hz_NA.AutoSize = True
        Me.Lbl_GnrlMains_Nm_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_Hz_NA.Location = New System.Drawing.Point(3, 160)
        Me.Lbl_GnrlMains_Nm_Hz_NA.Name = "Lbl_GnrlMains_Nm_Hz_NA"
        Me.Lbl_GnrlMains_Nm_Hz_NA.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_Hz_NA.TabIndex = 25
        Me.Lbl_GnrlMains_Nm_Hz_NA.Text = "Freq:"
        Me.Lbl_GnrlMains_Nm_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_Hz_NA
        '
        Me.Lbl_GnrlInp_Val_Hz_NA.AutoSize = True
        Me.Lbl_GnrlInp_Val_Hz_NA.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_Hz_NA.Location = New System.Drawing.Point(78, 160)
        Me.Lbl_GnrlInp_Val_Hz_NA.Name = "Lbl_GnrlInp_Val_Hz_NA"
        Me.Lbl_GnrlInp_Val_Hz_NA.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_Hz_NA.TabIndex = 26
        Me.Lbl_GnrlInp_Val_Hz_NA.Text = "---- Hz"
        Me.Lbl_GnrlInp_Val_Hz_NA.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_kW_Tot
        '
        Me.Lbl_GnrlMains_Nm_kW_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Nm_kW_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_kW_Tot.Location = New System.Drawing.Point(3, 176)
        Me.Lbl_GnrlMains_Nm_kW_Tot.Name = "Lbl_GnrlMains_Nm_kW_Tot"
        Me.Lbl_GnrlMains_Nm_kW_Tot.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_kW_Tot.TabIndex = 19
        Me.Lbl_GnrlMains_Nm_kW_Tot.Text = "P Tot:"
        Me.Lbl_GnrlMains_Nm_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_kW_Tot
        '
        Me.Lbl_GnrlInp_Val_kW_Tot.AutoSize = True
        Me.Lbl_GnrlInp_Val_kW_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_kW_Tot.Location = New System.Drawing.Point(78, 176)
        Me.Lbl_GnrlInp_Val_kW_Tot.Name = "Lbl_GnrlInp_Val_kW_Tot"
        Me.Lbl_GnrlInp_Val_kW_Tot.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_kW_Tot.TabIndex = 20
        Me.Lbl_GnrlInp_Val_kW_Tot.Text = "---- kW"
        Me.Lbl_GnrlInp_Val_kW_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_kVAr_Tot
        '
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Location = New System.Drawing.Point(3, 192)
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Name = "Lbl_GnrlMains_Nm_kVAr_Tot"
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.TabIndex = 21
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.Text = "Q Tot:"
        Me.Lbl_GnrlMains_Nm_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_kVAr_Tot
        '
        Me.Lbl_GnrlInp_Val_kVAr_Tot.AutoSize = True
        Me.Lbl_GnrlInp_Val_kVAr_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_kVAr_Tot.Location = New System.Drawing.Point(78, 192)
        Me.Lbl_GnrlInp_Val_kVAr_Tot.Name = "Lbl_GnrlInp_Val_kVAr_Tot"
        Me.Lbl_GnrlInp_Val_kVAr_Tot.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_kVAr_Tot.TabIndex = 22
        Me.Lbl_GnrlInp_Val_kVAr_Tot.Text = "---- kVAr"
        Me.Lbl_GnrlInp_Val_kVAr_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_kVA_Tot
        '
        Me.Lbl_GnrlMains_Nm_kVA_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Location = New System.Drawing.Point(3, 208)
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Name = "Lbl_GnrlMains_Nm_kVA_Tot"
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlMains_Nm_kVA_Tot.TabIndex = 23
        Me.Lbl_GnrlMains_Nm_kVA_Tot.Text = "S Tot:"
        Me.Lbl_GnrlMains_Nm_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlInp_Val_kVA_Tot
        '
        Me.Lbl_GnrlInp_Val_kVA_Tot.AutoSize = True
        Me.Lbl_GnrlInp_Val_kVA_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlInp_Val_kVA_Tot.Location = New System.Drawing.Point(78, 208)
        Me.Lbl_GnrlInp_Val_kVA_Tot.Name = "Lbl_GnrlInp_Val_kVA_Tot"
        Me.Lbl_GnrlInp_Val_kVA_Tot.Size = New System.Drawing.Size(69, 16)
        Me.Lbl_GnrlInp_Val_kVA_Tot.TabIndex = 24
        Me.Lbl_GnrlInp_Val_kVA_Tot.Text = "---- kVA"
        Me.Lbl_GnrlInp_Val_kVA_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_GnrlMains_Nm_Pf_Tot
        '
        Me.Lbl_GnrlMains_Nm_Pf_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Location = New System.Drawing.Point(3, 224)
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Name = "Lbl_GnrlMains_Nm_Pf_Tot"
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Size = New System.Drawing.Size(69, 26)
        Me.Lbl_GnrlMains_Nm_Pf_Tot.TabIndex = 27
        Me.Lbl_GnrlMains_Nm_Pf_Tot.Text = "PF Tot:"
        Me.Lbl_GnrlMains_Nm_Pf_Tot.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_GnrlMains_Val_Pf_Tot
        '
        Me.Lbl_GnrlMains_Val_Pf_Tot.AutoSize = True
        Me.Lbl_GnrlMains_Val_Pf_Tot.Dock = System.Windows.Forms.DockStyle.Fill
    End Sub
End Class
End Namespace
