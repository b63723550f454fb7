Option Strict Off
Option Explicit On
Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form
#Region "Component Designer"

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart4()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(MainFrm_DKM450))
        Me.TblLayout_InputFlags.ColumnCount = 3
        Me.TblLayout_InputFlags.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLayout_InputFlags.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLayout_InputFlags.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLayout_InputFlags.Controls.Add(Me.lbl_InputFlag_8, 0, 8)
        Me.TblLayout_InputFlags.Controls.Add(Me.Btn_InputFlag_8, 0, 8)
        Me.TblLayout_InputFlags.Controls.Add(Me.PctBx_InputFlag_8, 0, 8)
        Me.TblLayout_InputFlags.Controls.Add(Me.lbl_InputFlag_1, 0, 1)
        Me.TblLayout_InputFlags.Controls.Add(Me.PctBx_InputFlag_2, 2, 2)
        Me.TblLayout_InputFlags.Controls.Add(Me.Label78, 2, 0)
        Me.TblLayout_InputFlags.Controls.Add(Me.Btn_InputFlag_7, 1, 7)
        Me.TblLayout_InputFlags.Controls.Add(Me.Btn_InputFlag_6, 1, 6)
        Me.TblLayout_InputFlags.Controls.Add(Me.Btn_InputFlag_5, 1, 5)
        Me.TblLayout_InputFlags.Controls.Add(Me.Btn_InputFlag_3, 1, 3)
        Me.TblLayout_InputFlags.Controls.Add(Me.Btn_InputFlag_4, 1, 4)
        Me.TblLayout_InputFlags.Controls.Add(Me.Btn_InputFlag_2, 1, 2)
        Me.TblLayout_InputFlags.Controls.Add(Me.Btn_InputFlag_1, 1, 1)
        Me.TblLayout_InputFlags.Controls.Add(Me.Label77, 1, 0)
        Me.TblLayout_InputFlags.Controls.Add(Me.Label76, 0, 0)
        Me.TblLayout_InputFlags.Controls.Add(Me.PctBx_InputFlag_1, 2, 1)
        Me.TblLayout_InputFlags.Controls.Add(Me.PctBx_InputFlag_3, 2, 3)
        Me.TblLayout_InputFlags.Controls.Add(Me.PctBx_InputFlag_4, 2, 4)
        Me.TblLayout_InputFlags.Controls.Add(Me.PctBx_InputFlag_5, 2, 5)
        Me.TblLayout_InputFlags.Controls.Add(Me.PctBx_InputFlag_6, 2, 6)
        Me.TblLayout_InputFlags.Controls.Add(Me.PctBx_InputFlag_7, 2, 7)
        Me.TblLayout_InputFlags.Controls.Add(Me.lbl_InputFlag_2, 0, 2)
        Me.TblLayout_InputFlags.Controls.Add(Me.lbl_InputFlag_3, 0, 3)
        Me.TblLayout_InputFlags.Controls.Add(Me.lbl_InputFlag_4, 0, 4)
        Me.TblLayout_InputFlags.Controls.Add(Me.lbl_InputFlag_5, 0, 5)
        Me.TblLayout_InputFlags.Controls.Add(Me.lbl_InputFlag_6, 0, 6)
        Me.TblLayout_InputFlags.Controls.Add(Me.lbl_InputFlag_7, 0, 7)
        Me.TblLayout_InputFlags.Location = New System.Drawing.Point(20, 15)
        Me.TblLayout_InputFlags.Name = "TblLayout_InputFlags"
        Me.TblLayout_InputFlags.RowCount = 9
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.TblLayout_InputFlags.Size = New System.Drawing.Size(527, 335)
        Me.TblLayout_InputFlags.TabIndex = 1
        '
        'lbl_InputFlag_8
        '
        Me.lbl_InputFlag_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_InputFlag_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_InputFlag_8.Location = New System.Drawing.Point(5, 298)
        Me.lbl_InputFlag_8.Name = "lbl_InputFlag_8"
        Me.lbl_InputFlag_8.Size = New System.Drawing.Size(253, 35)
        Me.lbl_InputFlag_8.TabIndex = 6
        Me.lbl_InputFlag_8.Text = "Input FLag  #8"
        Me.lbl_InputFlag_8.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_InputFlag_8
        '
        Me.Btn_InputFlag_8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_InputFlag_8.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_InputFlag_8.Location = New System.Drawing.Point(266, 301)
        Me.Btn_InputFlag_8.Name = "Btn_InputFlag_8"
        Me.Btn_InputFlag_8.Size = New System.Drawing.Size(123, 29)
        Me.Btn_InputFlag_8.TabIndex = 2
        Me.Btn_InputFlag_8.Text = "ON/OFF"
        Me.Btn_InputFlag_8.UseVisualStyleBackColor = True
        '
        'PctBx_InputFlag_8
        '
        Me.PctBx_InputFlag_8.BackgroundImage = CType(resources.GetObject("PctBx_InputFlag_8.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_InputFlag_8.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_InputFlag_8.Location = New System.Drawing.Point(397, 301)
        Me.PctBx_InputFlag_8.Name = "PctBx_InputFlag_8"
        Me.PctBx_InputFlag_8.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_InputFlag_8.TabIndex = 4
        Me.PctBx_InputFlag_8.TabStop = False
        '
        'lbl_InputFlag_1
        '
        Me.lbl_InputFlag_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_InputFlag_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_InputFlag_1.Location = New System.Drawing.Point(5, 39)
        Me.lbl_InputFlag_1.Name = "lbl_InputFlag_1"
        Me.lbl_InputFlag_1.Size = New System.Drawing.Size(253, 35)
        Me.lbl_InputFlag_1.TabIndex = 1
        Me.lbl_InputFlag_1.Text = "Input FLag  #1"
        Me.lbl_InputFlag_1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PctBx_InputFlag_2
        '
        Me.PctBx_InputFlag_2.BackgroundImage = CType(resources.GetObject("PctBx_InputFlag_2.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_InputFlag_2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_InputFlag_2.Location = New System.Drawing.Point(397, 79)
        Me.PctBx_InputFlag_2.Name = "PctBx_InputFlag_2"
        Me.PctBx_InputFlag_2.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_InputFlag_2.TabIndex = 1
        Me.PctBx_InputFlag_2.TabStop = False
        '
        'Label78
        '
        Me.Label78.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label78.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label78.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label78.Location = New System.Drawing.Point(397, 2)
        Me.Label78.Name = "Label78"
        Me.Label78.Size = New System.Drawing.Size(30, 35)
        Me.Label78.TabIndex = 3
        Me.Label78.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Btn_InputFlag_7
        '
        Me.Btn_InputFlag_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_InputFlag_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_InputFlag_7.Location = New System.Drawing.Point(266, 264)
        Me.Btn_InputFlag_7.Name = "Btn_InputFlag_7"
        Me.Btn_InputFlag_7.Size = New System.Drawing.Size(123, 29)
        Me.Btn_InputFlag_7.TabIndex = 2
        Me.Btn_InputFlag_7.Text = "ON/OFF"
        Me.Btn_InputFlag_7.UseVisualStyleBackColor = True
        '
        'Btn_InputFlag_6
        '
        Me.Btn_InputFlag_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_InputFlag_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_InputFlag_6.Location = New System.Drawing.Point(266, 227)
        Me.Btn_InputFlag_6.Name = "Btn_InputFlag_6"
        Me.Btn_InputFlag_6.Size = New System.Drawing.Size(123, 29)
        Me.Btn_InputFlag_6.TabIndex = 2
        Me.Btn_InputFlag_6.Text = "ON/OFF"
        Me.Btn_InputFlag_6.UseVisualStyleBackColor = True
        '
        'Btn_InputFlag_5
        '
        Me.Btn_InputFlag_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_InputFlag_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_InputFlag_5.Location = New System.Drawing.Point(266, 190)
        Me.Btn_InputFlag_5.Name = "Btn_InputFlag_5"
        Me.Btn_InputFlag_5.Size = New System.Drawing.Size(123, 29)
        Me.Btn_InputFlag_5.TabIndex = 2
        Me.Btn_InputFlag_5.Text = "ON/OFF"
        Me.Btn_InputFlag_5.UseVisualStyleBackColor = True
        '
        'Btn_InputFlag_3
        '
        Me.Btn_InputFlag_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_InputFlag_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_InputFlag_3.Location = New System.Drawing.Point(266, 116)
        Me.Btn_InputFlag_3.Name = "Btn_InputFlag_3"
        Me.Btn_InputFlag_3.Size = New System.Drawing.Size(123, 29)
        Me.Btn_InputFlag_3.TabIndex = 2
        Me.Btn_InputFlag_3.Text = "ON/OFF"
        Me.Btn_InputFlag_3.UseVisualStyleBackColor = True
        '
        'Btn_InputFlag_4
        '
        Me.Btn_InputFlag_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_InputFlag_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_InputFlag_4.Location = New System.Drawing.Point(266, 153)
        Me.Btn_InputFlag_4.Name = "Btn_InputFlag_4"
        Me.Btn_InputFlag_4.Size = New System.Drawing.Size(123, 29)
        Me.Btn_InputFlag_4.TabIndex = 2
        Me.Btn_InputFlag_4.Text = "ON/OFF"
        Me.Btn_InputFlag_4.UseVisualStyleBackColor = True
        '
        'Btn_InputFlag_2
        '
        Me.Btn_InputFlag_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_InputFlag_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_InputFlag_2.Location = New System.Drawing.Point(266, 79)
        Me.Btn_InputFlag_2.Name = "Btn_InputFlag_2"
        Me.Btn_InputFlag_2.Size = New System.Drawing.Size(123, 29)
        Me.Btn_InputFlag_2.TabIndex = 2
        Me.Btn_InputFlag_2.Text = "ON/OFF"
        Me.Btn_InputFlag_2.UseVisualStyleBackColor = True
        '
        'Btn_InputFlag_1
        '
        Me.Btn_InputFlag_1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Btn_InputFlag_1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Btn_InputFlag_1.Location = New System.Drawing.Point(266, 42)
        Me.Btn_InputFlag_1.Name = "Btn_InputFlag_1"
        Me.Btn_InputFlag_1.Size = New System.Drawing.Size(123, 29)
        Me.Btn_InputFlag_1.TabIndex = 1
        Me.Btn_InputFlag_1.Text = "ON/OFF"
        Me.Btn_InputFlag_1.UseVisualStyleBackColor = True
        '
        'Label77
        '
        Me.Label77.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label77.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label77.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label77.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label77.Location = New System.Drawing.Point(266, 2)
        Me.Label77.Name = "Label77"
        Me.Label77.Size = New System.Drawing.Size(123, 35)
        Me.Label77.TabIndex = 2
        Me.Label77.Text = "CONTROL"
        Me.Label77.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label76
        '
        Me.Label76.BackColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.Label76.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label76.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label76.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label76.Location = New System.Drawing.Point(5, 2)
        Me.Label76.Name = "Label76"
        Me.Label76.Size = New System.Drawing.Size(253, 35)
        Me.Label76.TabIndex = 1
        Me.Label76.Text = "INPUT NAME"
        Me.Label76.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'PctBx_InputFlag_1
        '
        Me.PctBx_InputFlag_1.BackgroundImage = CType(resources.GetObject("PctBx_InputFlag_1.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_InputFlag_1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_InputFlag_1.Location = New System.Drawing.Point(397, 42)
        Me.PctBx_InputFlag_1.Name = "PctBx_InputFlag_1"
        Me.PctBx_InputFlag_1.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_InputFlag_1.TabIndex = 1
        Me.PctBx_InputFlag_1.TabStop = False
        '
        'PctBx_InputFlag_3
        '
        Me.PctBx_InputFlag_3.BackgroundImage = CType(resources.GetObject("PctBx_InputFlag_3.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_InputFlag_3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_InputFlag_3.Location = New System.Drawing.Point(397, 116)
        Me.PctBx_InputFlag_3.Name = "PctBx_InputFlag_3"
        Me.PctBx_InputFlag_3.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_InputFlag_3.TabIndex = 1
        Me.PctBx_InputFlag_3.TabStop = False
        '
        'PctBx_InputFlag_4
        '
        Me.PctBx_InputFlag_4.BackgroundImage = CType(resources.GetObject("PctBx_InputFlag_4.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_InputFlag_4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_InputFlag_4.Location = New System.Drawing.Point(397, 153)
        Me.PctBx_InputFlag_4.Name = "PctBx_InputFlag_4"
        Me.PctBx_InputFlag_4.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_InputFlag_4.TabIndex = 1
        Me.PctBx_InputFlag_4.TabStop = False
        '
        'PctBx_InputFlag_5
        '
        Me.PctBx_InputFlag_5.BackgroundImage = CType(resources.GetObject("PctBx_InputFlag_5.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_InputFlag_5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_InputFlag_5.Location = New System.Drawing.Point(397, 190)
        Me.PctBx_InputFlag_5.Name = "PctBx_InputFlag_5"
        Me.PctBx_InputFlag_5.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_InputFlag_5.TabIndex = 1
        Me.PctBx_InputFlag_5.TabStop = False
        '
        'PctBx_InputFlag_6
        '
        Me.PctBx_InputFlag_6.BackgroundImage = CType(resources.GetObject("PctBx_InputFlag_6.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_InputFlag_6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_InputFlag_6.Location = New System.Drawing.Point(397, 227)
        Me.PctBx_InputFlag_6.Name = "PctBx_InputFlag_6"
        Me.PctBx_InputFlag_6.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_InputFlag_6.TabIndex = 1
        Me.PctBx_InputFlag_6.TabStop = False
        '
        'PctBx_InputFlag_7
        '
        Me.PctBx_InputFlag_7.BackgroundImage = CType(resources.GetObject("PctBx_InputFlag_7.BackgroundImage"), System.Drawing.Image)
        Me.PctBx_InputFlag_7.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.PctBx_InputFlag_7.Location = New System.Drawing.Point(397, 264)
        Me.PctBx_InputFlag_7.Name = "PctBx_InputFlag_7"
        Me.PctBx_InputFlag_7.Size = New System.Drawing.Size(30, 29)
        Me.PctBx_InputFlag_7.TabIndex = 1
        Me.PctBx_InputFlag_7.TabStop = False
        '
        'lbl_InputFlag_2
        '
        Me.lbl_InputFlag_2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_InputFlag_2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_InputFlag_2.Location = New System.Drawing.Point(5, 76)
        Me.lbl_InputFlag_2.Name = "lbl_InputFlag_2"
        Me.lbl_InputFlag_2.Size = New System.Drawing.Size(253, 35)
        Me.lbl_InputFlag_2.TabIndex = 1
        Me.lbl_InputFlag_2.Text = "Input FLag  #2"
        Me.lbl_InputFlag_2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_InputFlag_3
        '
        Me.lbl_InputFlag_3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_InputFlag_3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_InputFlag_3.Location = New System.Drawing.Point(5, 113)
        Me.lbl_InputFlag_3.Name = "lbl_InputFlag_3"
        Me.lbl_InputFlag_3.Size = New System.Drawing.Size(253, 35)
        Me.lbl_InputFlag_3.TabIndex = 1
        Me.lbl_InputFlag_3.Text = "Input FLag  #3"
        Me.lbl_InputFlag_3.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_InputFlag_4
        '
        Me.lbl_InputFlag_4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_InputFlag_4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_InputFlag_4.Location = New System.Drawing.Point(5, 150)
        Me.lbl_InputFlag_4.Name = "lbl_InputFlag_4"
        Me.lbl_InputFlag_4.Size = New System.Drawing.Size(253, 35)
        Me.lbl_InputFlag_4.TabIndex = 1
        Me.lbl_InputFlag_4.Text = "Input FLag  #4"
        Me.lbl_InputFlag_4.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_InputFlag_5
        '
        Me.lbl_InputFlag_5.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_InputFlag_5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_InputFlag_5.Location = New System.Drawing.Point(5, 187)
        Me.lbl_InputFlag_5.Name = "lbl_InputFlag_5"
        Me.lbl_InputFlag_5.Size = New System.Drawing.Size(253, 35)
        Me.lbl_InputFlag_5.TabIndex = 1
        Me.lbl_InputFlag_5.Text = "Input FLag  #5"
        Me.lbl_InputFlag_5.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_InputFlag_6
        '
        Me.lbl_InputFlag_6.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_InputFlag_6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_InputFlag_6.Location = New System.Drawing.Point(5, 224)
        Me.lbl_InputFlag_6.Name = "lbl_InputFlag_6"
        Me.lbl_InputFlag_6.Size = New System.Drawing.Size(253, 35)
        Me.lbl_InputFlag_6.TabIndex = 1
        Me.lbl_InputFlag_6.Text = "Input FLag  #6"
        Me.lbl_InputFlag_6.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lbl_InputFlag_7
        '
        Me.lbl_InputFlag_7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lbl_InputFlag_7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl_InputFlag_7.Location = New System.Drawing.Point(5, 261)
        Me.lbl_InputFlag_7.Name = "lbl_InputFlag_7"
        Me.lbl_InputFlag_7.Size = New System.Drawing.Size(253, 35)
        Me.lbl_InputFlag_7.TabIndex = 1
        Me.lbl_InputFlag_7.Text = "Input FLag  #7"
        Me.lbl_InputFlag_7.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'TbPg_Time
        '
        Me.TbPg_Time.Controls.Add(Me.GrpBx_Time_UnsuccessfulMessageSending)
        Me.TbPg_Time.Controls.Add(Me.GrpBx_Cnfg_Mdl_Time)
        Me.TbPg_Time.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Time.Name = "TbPg_Time"
        Me.TbPg_Time.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_Time.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Time.TabIndex = 45
        Me.TbPg_Time.Text = "Time"
        Me.TbPg_Time.UseVisualStyleBackColor = True
        '
        'GrpBx_Time_UnsuccessfulMessageSending
        '
        Me.GrpBx_Time_UnsuccessfulMessageSending.Controls.Add(Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt)
        Me.GrpBx_Time_UnsuccessfulMessageSending.Controls.Add(Me.NumUpDwn_Time_UnsuccessSendingTryPeriod)
        Me.GrpBx_Time_UnsuccessfulMessageSending.Controls.Add(Me.TrckBr_Time_UnsuccessSendingTryPeriod)
        Me.GrpBx_Time_UnsuccessfulMessageSending.Controls.Add(Me.Lbl_Time_UnsuccessSendingTryPeriod)
        Me.GrpBx_Time_UnsuccessfulMessageSending.Controls.Add(Me.NumUpDwn_Time_UnsuccessSendingNumber)
        Me.GrpBx_Time_UnsuccessfulMessageSending.Controls.Add(Me.TrckBr_Time_UnsuccessSendingNumber)
        Me.GrpBx_Time_UnsuccessfulMessageSending.Controls.Add(Me.Lbl_Time_UnsuccessSendingNumber)
        Me.GrpBx_Time_UnsuccessfulMessageSending.Location = New System.Drawing.Point(20, 277)
        Me.GrpBx_Time_UnsuccessfulMessageSending.Name = "GrpBx_Time_UnsuccessfulMessageSending"
        Me.GrpBx_Time_UnsuccessfulMessageSending.Size = New System.Drawing.Size(653, 101)
        Me.GrpBx_Time_UnsuccessfulMessageSending.TabIndex = 5
        Me.GrpBx_Time_UnsuccessfulMessageSending.TabStop = False
        Me.GrpBx_Time_UnsuccessfulMessageSending.Text = "Unsuccess Sending"
        '
        'Lbl_Time_UnsuccessSendingTryPeriod_Unt
        '
        Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt.AutoSize = True
        Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt.Location = New System.Drawing.Point(531, 70)
        Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt.Name = "Lbl_Time_UnsuccessSendingTryPeriod_Unt"
        Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt.Size = New System.Drawing.Size(23, 13)
        Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt.TabIndex = 89
        Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt.Text = "min"
        Me.Lbl_Time_UnsuccessSendingTryPeriod_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumUpDwn_Time_UnsuccessSendingTryPeriod
        '
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.Increment = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.Location = New System.Drawing.Point(450, 65)
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.Name = "NumUpDwn_Time_UnsuccessSendingTryPeriod"
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.TabIndex = 88
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Time_UnsuccessSendingTryPeriod.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'TrckBr_Time_UnsuccessSendingTryPeriod
        '
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.AutoSize = False
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.LargeChange = 10
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.Location = New System.Drawing.Point(180, 65)
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.Maximum = 256
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.Name = "TrckBr_Time_UnsuccessSendingTryPeriod"
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.TabIndex = 87
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.TickFrequency = 5
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_Time_UnsuccessSendingTryPeriod.Value = 3
        '
        'Lbl_Time_UnsuccessSendingTryPeriod
        '
        Me.Lbl_Time_UnsuccessSendingTryPeriod.AutoSize = True
        Me.Lbl_Time_UnsuccessSendingTryPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Time_UnsuccessSendingTryPeriod.Location = New System.Drawing.Point(31, 67)
        Me.Lbl_Time_UnsuccessSendingTryPeriod.Name = "Lbl_Time_UnsuccessSendingTryPeriod"
        Me.Lbl_Time_UnsuccessSendingTryPeriod.Size = New System.Drawing.Size(153, 13)
        Me.Lbl_Time_UnsuccessSendingTryPeriod.TabIndex = 90
        Me.Lbl_Time_UnsuccessSendingTryPeriod.Text = "Unsuccess Sending Try Period"
        Me.Lbl_Time_UnsuccessSendingTryPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Time_UnsuccessSendingNumber
        '
        Me.NumUpDwn_Time_UnsuccessSendingNumber.Location = New System.Drawing.Point(450, 28)
        Me.NumUpDwn_Time_UnsuccessSendingNumber.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Time_UnsuccessSendingNumber.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NumUpDwn_Time_UnsuccessSendingNumber.Name = "NumUpDwn_Time_UnsuccessSendingNumber"
        Me.NumUpDwn_Time_UnsuccessSendingNumber.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Time_UnsuccessSendingNumber.TabIndex = 60
        Me.NumUpDwn_Time_UnsuccessSendingNumber.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Time_UnsuccessSendingNumber.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'TrckBr_Time_UnsuccessSendingNumber
        '
        Me.TrckBr_Time_UnsuccessSendingNumber.AutoSize = False
        Me.TrckBr_Time_UnsuccessSendingNumber.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Time_UnsuccessSendingNumber.LargeChange = 10
        Me.TrckBr_Time_UnsuccessSendingNumber.Location = New System.Drawing.Point(180, 28)
        Me.TrckBr_Time_UnsuccessSendingNumber.Maximum = 256
        Me.TrckBr_Time_UnsuccessSendingNumber.Name = "TrckBr_Time_UnsuccessSendingNumber"
        Me.TrckBr_Time_UnsuccessSendingNumber.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Time_UnsuccessSendingNumber.TabIndex = 59
        Me.TrckBr_Time_UnsuccessSendingNumber.TickFrequency = 5
        Me.TrckBr_Time_UnsuccessSendingNumber.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_Time_UnsuccessSendingNumber.Value = 3
        '
        'Lbl_Time_UnsuccessSendingNumber
        '
        Me.Lbl_Time_UnsuccessSendingNumber.AutoSize = True
        Me.Lbl_Time_UnsuccessSendingNumber.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Time_UnsuccessSendingNumber.Location = New System.Drawing.Point(31, 30)
        Me.Lbl_Time_UnsuccessSendingNumber.Name = "Lbl_Time_UnsuccessSendingNumber"
        Me.Lbl_Time_UnsuccessSendingNumber.Size = New System.Drawing.Size(142, 13)
        Me.Lbl_Time_UnsuccessSendingNumber.TabIndex = 61
        Me.Lbl_Time_UnsuccessSendingNumber.Text = "Unsuccess Sending Number"
        Me.Lbl_Time_UnsuccessSendingNumber.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Cnfg_Mdl_Time
        '
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Time_ReadyStateSendingPeriod_Unt)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.NumUpDwn_Time_ReadyStateSendingPeriod)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.TrckBr_Time_ReadyStateSendingPeriod)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Time_ReadyStateSendingPeriod)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Time_MessageOverTimeAsync_Unt)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.TrckBr_Time_MessageOverTimeAsync)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.NumUpDwn_Time_MessageOverTimeAsync)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Time_MessageOverTimeAsync)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Time_MessageOverTimeSync_Unt)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.TrckBr_Time_MessageOverTimeSync)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.NumUpDwn_Time_MessageOverTimeSync)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Time_MessageOverTimeSync)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.NumUpDwn_Time_RTC_Calib)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.TrckBr_Time_RTC_Calib)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Time_RTC_Calib)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Cnfg_LclTmZn_Unt)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.TrckBr_Cnfg_LclTmZn)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.NumUpDwn_Cnfg_LclTmZn)
        Me.GrpBx_Cnfg_Mdl_Time.Controls.Add(Me.Lbl_Cnfg_Tm_LclTmZn)
        Me.GrpBx_Cnfg_Mdl_Time.Location = New System.Drawing.Point(20, 15)
        Me.GrpBx_Cnfg_Mdl_Time.Name = "GrpBx_Cnfg_Mdl_Time"
        Me.GrpBx_Cnfg_Mdl_Time.Size = New System.Drawing.Size(653, 248)
        Me.GrpBx_Cnfg_Mdl_Time.TabIndex = 4
        Me.GrpBx_Cnfg_Mdl_Time.TabStop = False
        Me.GrpBx_Cnfg_Mdl_Time.Text = "Time"
        '
        'Lbl_Time_ReadyStateSendingPeriod_Unt
        '
        Me.Lbl_Time_ReadyStateSendingPeriod_Unt.AutoSize = True
        Me.Lbl_Time_ReadyStateSendingPeriod_Unt.Location = New System.Drawing.Point(532, 196)
        Me.Lbl_Time_ReadyStateSendingPeriod_Unt.Name = "Lbl_Time_ReadyStateSendingPeriod_Unt"
        Me.Lbl_Time_ReadyStateSendingPeriod_Unt.Size = New System.Drawing.Size(23, 13)
        Me.Lbl_Time_ReadyStateSendingPeriod_Unt.TabIndex = 85
        Me.Lbl_Time_ReadyStateSendingPeriod_Unt.Text = "min"
        Me.Lbl_Time_ReadyStateSendingPeriod_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumUpDwn_Time_ReadyStateSendingPeriod
        '
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.Location = New System.Drawing.Point(451, 191)
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.Maximum = New Decimal(New Integer() {1200, 0, 0, 0})
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.Name = "NumUpDwn_Time_ReadyStateSendingPeriod"
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.TabIndex = 84
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Time_ReadyStateSendingPeriod.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'TrckBr_Time_ReadyStateSendingPeriod
        '
        Me.TrckBr_Time_ReadyStateSendingPeriod.AutoSize = False
        Me.TrckBr_Time_ReadyStateSendingPeriod.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Time_ReadyStateSendingPeriod.LargeChange = 10
        Me.TrckBr_Time_ReadyStateSendingPeriod.Location = New System.Drawing.Point(181, 191)
        Me.TrckBr_Time_ReadyStateSendingPeriod.Maximum = 1200
        Me.TrckBr_Time_ReadyStateSendingPeriod.Minimum = 1
        Me.TrckBr_Time_ReadyStateSendingPeriod.Name = "TrckBr_Time_ReadyStateSendingPeriod"
        Me.TrckBr_Time_ReadyStateSendingPeriod.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Time_ReadyStateSendingPeriod.TabIndex = 83
        Me.TrckBr_Time_ReadyStateSendingPeriod.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_Time_ReadyStateSendingPeriod.Value = 60
        '
        'Lbl_Time_ReadyStateSendingPeriod
        '
        Me.Lbl_Time_ReadyStateSendingPeriod.AutoSize = True
        Me.Lbl_Time_ReadyStateSendingPeriod.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Time_ReadyStateSendingPeriod.Location = New System.Drawing.Point(32, 193)
        Me.Lbl_Time_ReadyStateSendingPeriod.Name = "Lbl_Time_ReadyStateSendingPeriod"
        Me.Lbl_Time_ReadyStateSendingPeriod.Size = New System.Drawing.Size(141, 13)
        Me.Lbl_Time_ReadyStateSendingPeriod.TabIndex = 86
        Me.Lbl_Time_ReadyStateSendingPeriod.Text = "Ready State Sending Period"
        Me.Lbl_Time_ReadyStateSendingPeriod.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Time_MessageOverTimeAsync_Unt
        '
        Me.Lbl_Time_MessageOverTimeAsync_Unt.AutoSize = True
        Me.Lbl_Time_MessageOverTimeAsync_Unt.Location = New System.Drawing.Point(531, 155)
        Me.Lbl_Time_MessageOverTimeAsync_Unt.Name = "Lbl_Time_MessageOverTimeAsync_Unt"
        Me.Lbl_Time_MessageOverTimeAsync_Unt.Size = New System.Drawing.Size(24, 13)
        Me.Lbl_Time_MessageOverTimeAsync_Unt.TabIndex = 65
        Me.Lbl_Time_MessageOverTimeAsync_Unt.Text = "sec"
        Me.Lbl_Time_MessageOverTimeAsync_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrckBr_Time_MessageOverTimeAsync
        '
        Me.TrckBr_Time_MessageOverTimeAsync.AutoSize = False
        Me.TrckBr_Time_MessageOverTimeAsync.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Time_MessageOverTimeAsync.LargeChange = 10
        Me.TrckBr_Time_MessageOverTimeAsync.Location = New System.Drawing.Point(181, 153)
        Me.TrckBr_Time_MessageOverTimeAsync.Maximum = 65535
        Me.TrckBr_Time_MessageOverTimeAsync.Name = "TrckBr_Time_MessageOverTimeAsync"
        Me.TrckBr_Time_MessageOverTimeAsync.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Time_MessageOverTimeAsync.TabIndex = 63
        Me.TrckBr_Time_MessageOverTimeAsync.TickFrequency = 5
        Me.TrckBr_Time_MessageOverTimeAsync.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_Time_MessageOverTimeAsync.Value = 3000
        '
        'NumUpDwn_Time_MessageOverTimeAsync
        '
        Me.NumUpDwn_Time_MessageOverTimeAsync.Location = New System.Drawing.Point(451, 153)
        Me.NumUpDwn_Time_MessageOverTimeAsync.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Time_MessageOverTimeAsync.Name = "NumUpDwn_Time_MessageOverTimeAsync"
        Me.NumUpDwn_Time_MessageOverTimeAsync.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Time_MessageOverTimeAsync.TabIndex = 64
        Me.NumUpDwn_Time_MessageOverTimeAsync.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Time_MessageOverTimeAsync.Value = New Decimal(New Integer() {3000, 0, 0, 0})
        '
        'Lbl_Time_MessageOverTimeAsync
        '
        Me.Lbl_Time_MessageOverTimeAsync.AutoSize = True
        Me.Lbl_Time_MessageOverTimeAsync.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Time_MessageOverTimeAsync.Location = New System.Drawing.Point(31, 155)
        Me.Lbl_Time_MessageOverTimeAsync.Name = "Lbl_Time_MessageOverTimeAsync"
        Me.Lbl_Time_MessageOverTimeAsync.Size = New System.Drawing.Size(134, 13)
        Me.Lbl_Time_MessageOverTimeAsync.TabIndex = 66
        Me.Lbl_Time_MessageOverTimeAsync.Text = "Async Message Over Time"
        Me.Lbl_Time_MessageOverTimeAsync.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Time_MessageOverTimeSync_Unt
        '
        Me.Lbl_Time_MessageOverTimeSync_Unt.AutoSize = True
        Me.Lbl_Time_MessageOverTimeSync_Unt.Location = New System.Drawing.Point(531, 116)
        Me.Lbl_Time_MessageOverTimeSync_Unt.Name = "Lbl_Time_MessageOverTimeSync_Unt"
        Me.Lbl_Time_MessageOverTimeSync_Unt.Size = New System.Drawing.Size(24, 13)
        Me.Lbl_Time_MessageOverTimeSync_Unt.TabIndex = 61
        Me.Lbl_Time_MessageOverTimeSync_Unt.Text = "sec"
        Me.Lbl_Time_MessageOverTimeSync_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrckBr_Time_MessageOverTimeSync
        '
        Me.TrckBr_Time_MessageOverTimeSync.AutoSize = False
        Me.TrckBr_Time_MessageOverTimeSync.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Time_MessageOverTimeSync.LargeChange = 8
        Me.TrckBr_Time_MessageOverTimeSync.Location = New System.Drawing.Point(181, 114)
        Me.TrckBr_Time_MessageOverTimeSync.Maximum = 256
        Me.TrckBr_Time_MessageOverTimeSync.Name = "TrckBr_Time_MessageOverTimeSync"
        Me.TrckBr_Time_MessageOverTimeSync.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Time_MessageOverTimeSync.TabIndex = 59
        Me.TrckBr_Time_MessageOverTimeSync.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_Time_MessageOverTimeSync.Value = 256
        '
        'NumUpDwn_Time_MessageOverTimeSync
        '
        Me.NumUpDwn_Time_MessageOverTimeSync.Location = New System.Drawing.Point(451, 114)
        Me.NumUpDwn_Time_MessageOverTimeSync.Maximum = New Decimal(New Integer() {256, 0, 0, 0})
        Me.NumUpDwn_Time_MessageOverTimeSync.Name = "NumUpDwn_Time_MessageOverTimeSync"
        Me.NumUpDwn_Time_MessageOverTimeSync.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Time_MessageOverTimeSync.TabIndex = 60
        Me.NumUpDwn_Time_MessageOverTimeSync.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Time_MessageOverTimeSync.Value = New Decimal(New Integer() {256, 0, 0, 0})
        '
        'Lbl_Time_MessageOverTimeSync
        '
        Me.Lbl_Time_MessageOverTimeSync.AutoSize = True
        Me.Lbl_Time_MessageOverTimeSync.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Time_MessageOverTimeSync.Location = New System.Drawing.Point(31, 116)
        Me.Lbl_Time_MessageOverTimeSync.Name = "Lbl_Time_MessageOverTimeSync"
        Me.Lbl_Time_MessageOverTimeSync.Size = New System.Drawing.Size(129, 13)
        Me.Lbl_Time_MessageOverTimeSync.TabIndex = 62
        Me.Lbl_Time_MessageOverTimeSync.Text = "Sync Message Over Time"
        Me.Lbl_Time_MessageOverTimeSync.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Time_RTC_Calib
        '
        Me.NumUpDwn_Time_RTC_Calib.Location = New System.Drawing.Point(451, 72)
        Me.NumUpDwn_Time_RTC_Calib.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_Time_RTC_Calib.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_Time_RTC_Calib.Name = "NumUpDwn_Time_RTC_Calib"
        Me.NumUpDwn_Time_RTC_Calib.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Time_RTC_Calib.TabIndex = 57
        Me.NumUpDwn_Time_RTC_Calib.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Time_RTC_Calib.Value = New Decimal(New Integer() {2048, 0, 0, 0})
        '
        'TrckBr_Time_RTC_Calib
        '
        Me.TrckBr_Time_RTC_Calib.AutoSize = False
        Me.TrckBr_Time_RTC_Calib.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Time_RTC_Calib.LargeChange = 8
        Me.TrckBr_Time_RTC_Calib.Location = New System.Drawing.Point(181, 72)
        Me.TrckBr_Time_RTC_Calib.Maximum = 65535
        Me.TrckBr_Time_RTC_Calib.Name = "TrckBr_Time_RTC_Calib"
        Me.TrckBr_Time_RTC_Calib.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Time_RTC_Calib.TabIndex = 56
        Me.TrckBr_Time_RTC_Calib.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_Time_RTC_Calib.Value = 2048
        '
        'Lbl_Time_RTC_Calib
        '
        Me.Lbl_Time_RTC_Calib.AutoSize = True
        Me.Lbl_Time_RTC_Calib.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Time_RTC_Calib.Location = New System.Drawing.Point(32, 74)
        Me.Lbl_Time_RTC_Calib.Name = "Lbl_Time_RTC_Calib"
        Me.Lbl_Time_RTC_Calib.Size = New System.Drawing.Size(81, 13)
        Me.Lbl_Time_RTC_Calib.TabIndex = 58
        Me.Lbl_Time_RTC_Calib.Text = "RTC Calibration"
        Me.Lbl_Time_RTC_Calib.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Cnfg_LclTmZn_Unt
        '
        Me.Lbl_Cnfg_LclTmZn_Unt.AutoSize = True
        Me.Lbl_Cnfg_LclTmZn_Unt.Location = New System.Drawing.Point(531, 30)
        Me.Lbl_Cnfg_LclTmZn_Unt.Name = "Lbl_Cnfg_LclTmZn_Unt"
        Me.Lbl_Cnfg_LclTmZn_Unt.Size = New System.Drawing.Size(28, 13)
        Me.Lbl_Cnfg_LclTmZn_Unt.TabIndex = 41
        Me.Lbl_Cnfg_LclTmZn_Unt.Text = "hour"
        Me.Lbl_Cnfg_LclTmZn_Unt.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TrckBr_Cnfg_LclTmZn
        '
        Me.TrckBr_Cnfg_LclTmZn.AutoSize = False
        Me.TrckBr_Cnfg_LclTmZn.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_Cnfg_LclTmZn.LargeChange = 10
        Me.TrckBr_Cnfg_LclTmZn.Location = New System.Drawing.Point(181, 28)
        Me.TrckBr_Cnfg_LclTmZn.Maximum = 24
        Me.TrckBr_Cnfg_LclTmZn.Name = "TrckBr_Cnfg_LclTmZn"
        Me.TrckBr_Cnfg_LclTmZn.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_Cnfg_LclTmZn.TabIndex = 39
        Me.TrckBr_Cnfg_LclTmZn.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_Cnfg_LclTmZn.Value = 15
        '
        'NumUpDwn_Cnfg_LclTmZn
        '
        Me.NumUpDwn_Cnfg_LclTmZn.Location = New System.Drawing.Point(451, 28)
        Me.NumUpDwn_Cnfg_LclTmZn.Maximum = New Decimal(New Integer() {24, 0, 0, 0})
        Me.NumUpDwn_Cnfg_LclTmZn.Name = "NumUpDwn_Cnfg_LclTmZn"
        Me.NumUpDwn_Cnfg_LclTmZn.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Cnfg_LclTmZn.TabIndex = 40
        Me.NumUpDwn_Cnfg_LclTmZn.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Cnfg_LclTmZn.Value = New Decimal(New Integer() {15, 0, 0, 0})
        '
        'Lbl_Cnfg_Tm_LclTmZn
        '
        Me.Lbl_Cnfg_Tm_LclTmZn.AutoSize = True
        Me.Lbl_Cnfg_Tm_LclTmZn.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_Tm_LclTmZn.Location = New System.Drawing.Point(31, 30)
        Me.Lbl_Cnfg_Tm_LclTmZn.Name = "Lbl_Cnfg_Tm_LclTmZn"
        Me.Lbl_Cnfg_Tm_LclTmZn.Size = New System.Drawing.Size(87, 13)
        Me.Lbl_Cnfg_Tm_LclTmZn.TabIndex = 42
        Me.Lbl_Cnfg_Tm_LclTmZn.Text = "Local Time Zone"
        Me.Lbl_Cnfg_Tm_LclTmZn.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TbPg_Relays
        '
        Me.TbPg_Relays.AutoScroll = True
        Me.TbPg_Relays.AutoScrollMargin = New System.Drawing.Size(0, 10)
        Me.TbPg_Relays.Controls.Add(Me.GrpBx_Relay4)
        Me.TbPg_Relays.Controls.Add(Me.GrpBx_Relay3)
        Me.TbPg_Relays.Controls.Add(Me.GrpBx_Relay2)
        Me.TbPg_Relays.Controls.Add(Me.GrpBx_Relay1)
        Me.TbPg_Relays.Location = New System.Drawing.Point(4, 22)
        Me.TbPg_Relays.Name = "TbPg_Relays"
        Me.TbPg_Relays.Padding = New System.Windows.Forms.Padding(3)
        Me.TbPg_Relays.Size = New System.Drawing.Size(793, 428)
        Me.TbPg_Relays.TabIndex = 46
        Me.TbPg_Relays.Text = "Relays"
        Me.TbPg_Relays.UseVisualStyleBackColor = True
        '
        'GrpBx_Relay4
        '
        Me.GrpBx_Relay4.Controls.Add(Me.Lbl_Cnfg_Relay4_Address)
        Me.GrpBx_Relay4.Controls.Add(Me.MskdTxtBx_Relay4_Address)
        Me.GrpBx_Relay4.Controls.Add(Me.CmbBx_Relay4_Op)
        Me.GrpBx_Relay4.Controls.Add(Me.Lbl_Cnfg_Relay4_Op)
        Me.GrpBx_Relay4.Controls.Add(Me.MskdTxtBx_Relay4_IdentityCode)
        Me.GrpBx_Relay4.Controls.Add(Me.Lbl_Cnfg_Relay4_IdentityCode)
        Me.GrpBx_Relay4.Location = New System.Drawing.Point(20, 365)
    End Sub
#End Region

End Class
End Namespace
