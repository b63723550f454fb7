<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeeklyList
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.ChckdLBx_Cnfg_WklySch_Sun = New System.Windows.Forms.CheckedListBox()
        Me.ChckdLBx_Cnfg_WklySch_Sat = New System.Windows.Forms.CheckedListBox()
        Me.ChckdLBx_Cnfg_WklySch_Fri = New System.Windows.Forms.CheckedListBox()
        Me.ChckdLBx_Cnfg_WklySch_Thu = New System.Windows.Forms.CheckedListBox()
        Me.ChckdLBx_Cnfg_WklySch_Wed = New System.Windows.Forms.CheckedListBox()
        Me.ChckdLBx_Cnfg_WklySch_Tue = New System.Windows.Forms.CheckedListBox()
        Me.Lbl_Cnfg_WklySch_Mon = New System.Windows.Forms.Label()
        Me.ChckdLBx_Cnfg_WklySch_Mon = New System.Windows.Forms.CheckedListBox()
        Me.Lbl_Cnfg_WklySch_Sat = New System.Windows.Forms.Label()
        Me.Lbl_Cnfg_WklySch_Fri = New System.Windows.Forms.Label()
        Me.Lbl_Cnfg_WklySch_Sun = New System.Windows.Forms.Label()
        Me.Lbl_Cnfg_WklySch_Thu = New System.Windows.Forms.Label()
        Me.Lbl_Cnfg_WklySch_Wed = New System.Windows.Forms.Label()
        Me.Lbl_Cnfg_WklySch_Tue = New System.Windows.Forms.Label()
        Me.ChckBxWeeklyLstEn = New System.Windows.Forms.CheckBox()
        Me.Btn_Schdl_SunAllOff = New System.Windows.Forms.Button()
        Me.Btn_Schdl_SatAllOff = New System.Windows.Forms.Button()
        Me.Btn_Schdl_FriAllOff = New System.Windows.Forms.Button()
        Me.Btn_Schdl_ThuAllOff = New System.Windows.Forms.Button()
        Me.Btn_Schdl_WedAllOff = New System.Windows.Forms.Button()
        Me.Btn_Schdl_TueAllOff = New System.Windows.Forms.Button()
        Me.Btn_Schdl_SunAllOn = New System.Windows.Forms.Button()
        Me.Btn_Schdl_SatAllOn = New System.Windows.Forms.Button()
        Me.Btn_Schdl_FriAllOn = New System.Windows.Forms.Button()
        Me.Btn_Schdl_ThuAllOn = New System.Windows.Forms.Button()
        Me.Btn_Schdl_WedAllOn = New System.Windows.Forms.Button()
        Me.Btn_Schdl_TueAllOn = New System.Windows.Forms.Button()
        Me.Btn_Schdl_MonAllOff = New System.Windows.Forms.Button()
        Me.Btn_Schdl_MonAllOn = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'ChckdLBx_Cnfg_WklySch_Sun
        '
        Me.ChckdLBx_Cnfg_WklySch_Sun.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChckdLBx_Cnfg_WklySch_Sun.ColumnWidth = 80
        Me.ChckdLBx_Cnfg_WklySch_Sun.FormattingEnabled = True
        Me.ChckdLBx_Cnfg_WklySch_Sun.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.ChckdLBx_Cnfg_WklySch_Sun.Location = New System.Drawing.Point(497, 58)
        Me.ChckdLBx_Cnfg_WklySch_Sun.Name = "ChckdLBx_Cnfg_WklySch_Sun"
        Me.ChckdLBx_Cnfg_WklySch_Sun.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChckdLBx_Cnfg_WklySch_Sun.Size = New System.Drawing.Size(60, 360)
        Me.ChckdLBx_Cnfg_WklySch_Sun.TabIndex = 38
        Me.ChckdLBx_Cnfg_WklySch_Sun.ThreeDCheckBoxes = True
        '
        'ChckdLBx_Cnfg_WklySch_Sat
        '
        Me.ChckdLBx_Cnfg_WklySch_Sat.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChckdLBx_Cnfg_WklySch_Sat.ColumnWidth = 80
        Me.ChckdLBx_Cnfg_WklySch_Sat.FormattingEnabled = True
        Me.ChckdLBx_Cnfg_WklySch_Sat.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.ChckdLBx_Cnfg_WklySch_Sat.Location = New System.Drawing.Point(417, 58)
        Me.ChckdLBx_Cnfg_WklySch_Sat.Name = "ChckdLBx_Cnfg_WklySch_Sat"
        Me.ChckdLBx_Cnfg_WklySch_Sat.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChckdLBx_Cnfg_WklySch_Sat.Size = New System.Drawing.Size(60, 360)
        Me.ChckdLBx_Cnfg_WklySch_Sat.TabIndex = 37
        Me.ChckdLBx_Cnfg_WklySch_Sat.ThreeDCheckBoxes = True
        '
        'ChckdLBx_Cnfg_WklySch_Fri
        '
        Me.ChckdLBx_Cnfg_WklySch_Fri.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChckdLBx_Cnfg_WklySch_Fri.ColumnWidth = 80
        Me.ChckdLBx_Cnfg_WklySch_Fri.FormattingEnabled = True
        Me.ChckdLBx_Cnfg_WklySch_Fri.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.ChckdLBx_Cnfg_WklySch_Fri.Location = New System.Drawing.Point(337, 58)
        Me.ChckdLBx_Cnfg_WklySch_Fri.Name = "ChckdLBx_Cnfg_WklySch_Fri"
        Me.ChckdLBx_Cnfg_WklySch_Fri.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChckdLBx_Cnfg_WklySch_Fri.Size = New System.Drawing.Size(60, 360)
        Me.ChckdLBx_Cnfg_WklySch_Fri.TabIndex = 36
        Me.ChckdLBx_Cnfg_WklySch_Fri.ThreeDCheckBoxes = True
        '
        'ChckdLBx_Cnfg_WklySch_Thu
        '
        Me.ChckdLBx_Cnfg_WklySch_Thu.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChckdLBx_Cnfg_WklySch_Thu.ColumnWidth = 80
        Me.ChckdLBx_Cnfg_WklySch_Thu.FormattingEnabled = True
        Me.ChckdLBx_Cnfg_WklySch_Thu.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.ChckdLBx_Cnfg_WklySch_Thu.Location = New System.Drawing.Point(257, 58)
        Me.ChckdLBx_Cnfg_WklySch_Thu.Name = "ChckdLBx_Cnfg_WklySch_Thu"
        Me.ChckdLBx_Cnfg_WklySch_Thu.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChckdLBx_Cnfg_WklySch_Thu.Size = New System.Drawing.Size(60, 360)
        Me.ChckdLBx_Cnfg_WklySch_Thu.TabIndex = 35
        Me.ChckdLBx_Cnfg_WklySch_Thu.ThreeDCheckBoxes = True
        '
        'ChckdLBx_Cnfg_WklySch_Wed
        '
        Me.ChckdLBx_Cnfg_WklySch_Wed.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChckdLBx_Cnfg_WklySch_Wed.ColumnWidth = 80
        Me.ChckdLBx_Cnfg_WklySch_Wed.FormattingEnabled = True
        Me.ChckdLBx_Cnfg_WklySch_Wed.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.ChckdLBx_Cnfg_WklySch_Wed.Location = New System.Drawing.Point(177, 58)
        Me.ChckdLBx_Cnfg_WklySch_Wed.Name = "ChckdLBx_Cnfg_WklySch_Wed"
        Me.ChckdLBx_Cnfg_WklySch_Wed.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChckdLBx_Cnfg_WklySch_Wed.Size = New System.Drawing.Size(60, 360)
        Me.ChckdLBx_Cnfg_WklySch_Wed.TabIndex = 34
        Me.ChckdLBx_Cnfg_WklySch_Wed.ThreeDCheckBoxes = True
        '
        'ChckdLBx_Cnfg_WklySch_Tue
        '
        Me.ChckdLBx_Cnfg_WklySch_Tue.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChckdLBx_Cnfg_WklySch_Tue.ColumnWidth = 80
        Me.ChckdLBx_Cnfg_WklySch_Tue.FormattingEnabled = True
        Me.ChckdLBx_Cnfg_WklySch_Tue.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.ChckdLBx_Cnfg_WklySch_Tue.Location = New System.Drawing.Point(97, 58)
        Me.ChckdLBx_Cnfg_WklySch_Tue.Name = "ChckdLBx_Cnfg_WklySch_Tue"
        Me.ChckdLBx_Cnfg_WklySch_Tue.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChckdLBx_Cnfg_WklySch_Tue.Size = New System.Drawing.Size(60, 360)
        Me.ChckdLBx_Cnfg_WklySch_Tue.TabIndex = 33
        Me.ChckdLBx_Cnfg_WklySch_Tue.ThreeDCheckBoxes = True
        '
        'Lbl_Cnfg_WklySch_Mon
        '
        Me.Lbl_Cnfg_WklySch_Mon.AutoSize = True
        Me.Lbl_Cnfg_WklySch_Mon.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Cnfg_WklySch_Mon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_WklySch_Mon.Location = New System.Drawing.Point(17, 40)
        Me.Lbl_Cnfg_WklySch_Mon.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_WklySch_Mon.Name = "Lbl_Cnfg_WklySch_Mon"
        Me.Lbl_Cnfg_WklySch_Mon.Size = New System.Drawing.Size(45, 13)
        Me.Lbl_Cnfg_WklySch_Mon.TabIndex = 39
        Me.Lbl_Cnfg_WklySch_Mon.Text = "Monday"
        Me.Lbl_Cnfg_WklySch_Mon.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChckdLBx_Cnfg_WklySch_Mon
        '
        Me.ChckdLBx_Cnfg_WklySch_Mon.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.ChckdLBx_Cnfg_WklySch_Mon.ColumnWidth = 80
        Me.ChckdLBx_Cnfg_WklySch_Mon.FormattingEnabled = True
        Me.ChckdLBx_Cnfg_WklySch_Mon.Items.AddRange(New Object() {"00:00", "01:00", "02:00", "03:00", "04:00", "05:00", "06:00", "07:00", "08:00", "09:00", "10:00", "11:00", "12:00", "13:00", "14:00", "15:00", "16:00", "17:00", "18:00", "19:00", "20:00", "21:00", "22:00", "23:00"})
        Me.ChckdLBx_Cnfg_WklySch_Mon.Location = New System.Drawing.Point(17, 58)
        Me.ChckdLBx_Cnfg_WklySch_Mon.Name = "ChckdLBx_Cnfg_WklySch_Mon"
        Me.ChckdLBx_Cnfg_WklySch_Mon.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.ChckdLBx_Cnfg_WklySch_Mon.Size = New System.Drawing.Size(60, 360)
        Me.ChckdLBx_Cnfg_WklySch_Mon.TabIndex = 32
        Me.ChckdLBx_Cnfg_WklySch_Mon.ThreeDCheckBoxes = True
        '
        'Lbl_Cnfg_WklySch_Sat
        '
        Me.Lbl_Cnfg_WklySch_Sat.AutoSize = True
        Me.Lbl_Cnfg_WklySch_Sat.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Cnfg_WklySch_Sat.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_WklySch_Sat.Location = New System.Drawing.Point(417, 40)
        Me.Lbl_Cnfg_WklySch_Sat.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_WklySch_Sat.Name = "Lbl_Cnfg_WklySch_Sat"
        Me.Lbl_Cnfg_WklySch_Sat.Size = New System.Drawing.Size(49, 13)
        Me.Lbl_Cnfg_WklySch_Sat.TabIndex = 42
        Me.Lbl_Cnfg_WklySch_Sat.Text = "Saturday"
        Me.Lbl_Cnfg_WklySch_Sat.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Cnfg_WklySch_Fri
        '
        Me.Lbl_Cnfg_WklySch_Fri.AutoSize = True
        Me.Lbl_Cnfg_WklySch_Fri.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Cnfg_WklySch_Fri.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_WklySch_Fri.Location = New System.Drawing.Point(337, 40)
        Me.Lbl_Cnfg_WklySch_Fri.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_WklySch_Fri.Name = "Lbl_Cnfg_WklySch_Fri"
        Me.Lbl_Cnfg_WklySch_Fri.Size = New System.Drawing.Size(35, 13)
        Me.Lbl_Cnfg_WklySch_Fri.TabIndex = 43
        Me.Lbl_Cnfg_WklySch_Fri.Text = "Friday"
        Me.Lbl_Cnfg_WklySch_Fri.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Cnfg_WklySch_Sun
        '
        Me.Lbl_Cnfg_WklySch_Sun.AutoSize = True
        Me.Lbl_Cnfg_WklySch_Sun.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Cnfg_WklySch_Sun.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_WklySch_Sun.Location = New System.Drawing.Point(497, 40)
        Me.Lbl_Cnfg_WklySch_Sun.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_WklySch_Sun.Name = "Lbl_Cnfg_WklySch_Sun"
        Me.Lbl_Cnfg_WklySch_Sun.Size = New System.Drawing.Size(43, 13)
        Me.Lbl_Cnfg_WklySch_Sun.TabIndex = 41
        Me.Lbl_Cnfg_WklySch_Sun.Text = "Sunday"
        Me.Lbl_Cnfg_WklySch_Sun.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Cnfg_WklySch_Thu
        '
        Me.Lbl_Cnfg_WklySch_Thu.AutoSize = True
        Me.Lbl_Cnfg_WklySch_Thu.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Cnfg_WklySch_Thu.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_WklySch_Thu.Location = New System.Drawing.Point(257, 40)
        Me.Lbl_Cnfg_WklySch_Thu.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_WklySch_Thu.Name = "Lbl_Cnfg_WklySch_Thu"
        Me.Lbl_Cnfg_WklySch_Thu.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_Cnfg_WklySch_Thu.TabIndex = 44
        Me.Lbl_Cnfg_WklySch_Thu.Text = "Thursday"
        Me.Lbl_Cnfg_WklySch_Thu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Cnfg_WklySch_Wed
        '
        Me.Lbl_Cnfg_WklySch_Wed.AutoSize = True
        Me.Lbl_Cnfg_WklySch_Wed.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Cnfg_WklySch_Wed.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_WklySch_Wed.Location = New System.Drawing.Point(177, 40)
        Me.Lbl_Cnfg_WklySch_Wed.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_WklySch_Wed.Name = "Lbl_Cnfg_WklySch_Wed"
        Me.Lbl_Cnfg_WklySch_Wed.Size = New System.Drawing.Size(64, 13)
        Me.Lbl_Cnfg_WklySch_Wed.TabIndex = 45
        Me.Lbl_Cnfg_WklySch_Wed.Text = "Wednesday"
        Me.Lbl_Cnfg_WklySch_Wed.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Cnfg_WklySch_Tue
        '
        Me.Lbl_Cnfg_WklySch_Tue.AutoSize = True
        Me.Lbl_Cnfg_WklySch_Tue.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_Cnfg_WklySch_Tue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_Cnfg_WklySch_Tue.Location = New System.Drawing.Point(97, 40)
        Me.Lbl_Cnfg_WklySch_Tue.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Cnfg_WklySch_Tue.Name = "Lbl_Cnfg_WklySch_Tue"
        Me.Lbl_Cnfg_WklySch_Tue.Size = New System.Drawing.Size(48, 13)
        Me.Lbl_Cnfg_WklySch_Tue.TabIndex = 40
        Me.Lbl_Cnfg_WklySch_Tue.Text = "Tuesday"
        Me.Lbl_Cnfg_WklySch_Tue.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ChckBxWeeklyLstEn
        '
        Me.ChckBxWeeklyLstEn.AutoSize = True
        Me.ChckBxWeeklyLstEn.Location = New System.Drawing.Point(17, 12)
        Me.ChckBxWeeklyLstEn.Name = "ChckBxWeeklyLstEn"
        Me.ChckBxWeeklyLstEn.Size = New System.Drawing.Size(65, 17)
        Me.ChckBxWeeklyLstEn.TabIndex = 46
        Me.ChckBxWeeklyLstEn.Text = "Enabled"
        Me.ChckBxWeeklyLstEn.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_SunAllOff
        '
        Me.Btn_Schdl_SunAllOff.Location = New System.Drawing.Point(487, 454)
        Me.Btn_Schdl_SunAllOff.Name = "Btn_Schdl_SunAllOff"
        Me.Btn_Schdl_SunAllOff.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_SunAllOff.TabIndex = 60
        Me.Btn_Schdl_SunAllOff.Text = "All Off"
        Me.Btn_Schdl_SunAllOff.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_SatAllOff
        '
        Me.Btn_Schdl_SatAllOff.Location = New System.Drawing.Point(407, 454)
        Me.Btn_Schdl_SatAllOff.Name = "Btn_Schdl_SatAllOff"
        Me.Btn_Schdl_SatAllOff.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_SatAllOff.TabIndex = 58
        Me.Btn_Schdl_SatAllOff.Text = "All Off"
        Me.Btn_Schdl_SatAllOff.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_FriAllOff
        '
        Me.Btn_Schdl_FriAllOff.Location = New System.Drawing.Point(327, 454)
        Me.Btn_Schdl_FriAllOff.Name = "Btn_Schdl_FriAllOff"
        Me.Btn_Schdl_FriAllOff.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_FriAllOff.TabIndex = 56
        Me.Btn_Schdl_FriAllOff.Text = "All Off"
        Me.Btn_Schdl_FriAllOff.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_ThuAllOff
        '
        Me.Btn_Schdl_ThuAllOff.Location = New System.Drawing.Point(247, 454)
        Me.Btn_Schdl_ThuAllOff.Name = "Btn_Schdl_ThuAllOff"
        Me.Btn_Schdl_ThuAllOff.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_ThuAllOff.TabIndex = 54
        Me.Btn_Schdl_ThuAllOff.Text = "All Off"
        Me.Btn_Schdl_ThuAllOff.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_WedAllOff
        '
        Me.Btn_Schdl_WedAllOff.Location = New System.Drawing.Point(167, 454)
        Me.Btn_Schdl_WedAllOff.Name = "Btn_Schdl_WedAllOff"
        Me.Btn_Schdl_WedAllOff.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_WedAllOff.TabIndex = 52
        Me.Btn_Schdl_WedAllOff.Text = "All Off"
        Me.Btn_Schdl_WedAllOff.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_TueAllOff
        '
        Me.Btn_Schdl_TueAllOff.Location = New System.Drawing.Point(87, 454)
        Me.Btn_Schdl_TueAllOff.Name = "Btn_Schdl_TueAllOff"
        Me.Btn_Schdl_TueAllOff.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_TueAllOff.TabIndex = 50
        Me.Btn_Schdl_TueAllOff.Text = "All Off"
        Me.Btn_Schdl_TueAllOff.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_SunAllOn
        '
        Me.Btn_Schdl_SunAllOn.Location = New System.Drawing.Point(487, 429)
        Me.Btn_Schdl_SunAllOn.Name = "Btn_Schdl_SunAllOn"
        Me.Btn_Schdl_SunAllOn.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_SunAllOn.TabIndex = 59
        Me.Btn_Schdl_SunAllOn.Text = "All Auto"
        Me.Btn_Schdl_SunAllOn.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_SatAllOn
        '
        Me.Btn_Schdl_SatAllOn.Location = New System.Drawing.Point(407, 429)
        Me.Btn_Schdl_SatAllOn.Name = "Btn_Schdl_SatAllOn"
        Me.Btn_Schdl_SatAllOn.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_SatAllOn.TabIndex = 57
        Me.Btn_Schdl_SatAllOn.Text = "All Auto"
        Me.Btn_Schdl_SatAllOn.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_FriAllOn
        '
        Me.Btn_Schdl_FriAllOn.Location = New System.Drawing.Point(327, 429)
        Me.Btn_Schdl_FriAllOn.Name = "Btn_Schdl_FriAllOn"
        Me.Btn_Schdl_FriAllOn.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_FriAllOn.TabIndex = 55
        Me.Btn_Schdl_FriAllOn.Text = "All Auto"
        Me.Btn_Schdl_FriAllOn.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_ThuAllOn
        '
        Me.Btn_Schdl_ThuAllOn.Location = New System.Drawing.Point(247, 429)
        Me.Btn_Schdl_ThuAllOn.Name = "Btn_Schdl_ThuAllOn"
        Me.Btn_Schdl_ThuAllOn.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_ThuAllOn.TabIndex = 53
        Me.Btn_Schdl_ThuAllOn.Text = "All Auto"
        Me.Btn_Schdl_ThuAllOn.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_WedAllOn
        '
        Me.Btn_Schdl_WedAllOn.Location = New System.Drawing.Point(167, 429)
        Me.Btn_Schdl_WedAllOn.Name = "Btn_Schdl_WedAllOn"
        Me.Btn_Schdl_WedAllOn.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_WedAllOn.TabIndex = 51
        Me.Btn_Schdl_WedAllOn.Text = "All Auto"
        Me.Btn_Schdl_WedAllOn.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_TueAllOn
        '
        Me.Btn_Schdl_TueAllOn.Location = New System.Drawing.Point(87, 429)
        Me.Btn_Schdl_TueAllOn.Name = "Btn_Schdl_TueAllOn"
        Me.Btn_Schdl_TueAllOn.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_TueAllOn.TabIndex = 49
        Me.Btn_Schdl_TueAllOn.Text = "All Auto"
        Me.Btn_Schdl_TueAllOn.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_MonAllOff
        '
        Me.Btn_Schdl_MonAllOff.Location = New System.Drawing.Point(7, 454)
        Me.Btn_Schdl_MonAllOff.Name = "Btn_Schdl_MonAllOff"
        Me.Btn_Schdl_MonAllOff.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_MonAllOff.TabIndex = 48
        Me.Btn_Schdl_MonAllOff.Text = "All Off"
        Me.Btn_Schdl_MonAllOff.UseVisualStyleBackColor = True
        '
        'Btn_Schdl_MonAllOn
        '
        Me.Btn_Schdl_MonAllOn.Location = New System.Drawing.Point(7, 429)
        Me.Btn_Schdl_MonAllOn.Name = "Btn_Schdl_MonAllOn"
        Me.Btn_Schdl_MonAllOn.Size = New System.Drawing.Size(80, 23)
        Me.Btn_Schdl_MonAllOn.TabIndex = 47
        Me.Btn_Schdl_MonAllOn.Text = "All Auto"
        Me.Btn_Schdl_MonAllOn.UseVisualStyleBackColor = True
        '
        'WeeklyList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Btn_Schdl_SunAllOff)
        Me.Controls.Add(Me.Btn_Schdl_SatAllOff)
        Me.Controls.Add(Me.Btn_Schdl_FriAllOff)
        Me.Controls.Add(Me.Btn_Schdl_ThuAllOff)
        Me.Controls.Add(Me.Btn_Schdl_WedAllOff)
        Me.Controls.Add(Me.Btn_Schdl_TueAllOff)
        Me.Controls.Add(Me.Btn_Schdl_SunAllOn)
        Me.Controls.Add(Me.Btn_Schdl_SatAllOn)
        Me.Controls.Add(Me.Btn_Schdl_FriAllOn)
        Me.Controls.Add(Me.Btn_Schdl_ThuAllOn)
        Me.Controls.Add(Me.Btn_Schdl_WedAllOn)
        Me.Controls.Add(Me.Btn_Schdl_TueAllOn)
        Me.Controls.Add(Me.Btn_Schdl_MonAllOff)
        Me.Controls.Add(Me.Btn_Schdl_MonAllOn)
        Me.Controls.Add(Me.ChckBxWeeklyLstEn)
        Me.Controls.Add(Me.ChckdLBx_Cnfg_WklySch_Sun)
        Me.Controls.Add(Me.ChckdLBx_Cnfg_WklySch_Sat)
        Me.Controls.Add(Me.ChckdLBx_Cnfg_WklySch_Fri)
        Me.Controls.Add(Me.ChckdLBx_Cnfg_WklySch_Thu)
        Me.Controls.Add(Me.ChckdLBx_Cnfg_WklySch_Wed)
        Me.Controls.Add(Me.ChckdLBx_Cnfg_WklySch_Tue)
        Me.Controls.Add(Me.Lbl_Cnfg_WklySch_Mon)
        Me.Controls.Add(Me.ChckdLBx_Cnfg_WklySch_Mon)
        Me.Controls.Add(Me.Lbl_Cnfg_WklySch_Sat)
        Me.Controls.Add(Me.Lbl_Cnfg_WklySch_Fri)
        Me.Controls.Add(Me.Lbl_Cnfg_WklySch_Sun)
        Me.Controls.Add(Me.Lbl_Cnfg_WklySch_Thu)
        Me.Controls.Add(Me.Lbl_Cnfg_WklySch_Wed)
        Me.Controls.Add(Me.Lbl_Cnfg_WklySch_Tue)
        Me.Name = "WeeklyList"
        Me.Size = New System.Drawing.Size(574, 485)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Sun As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Sat As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Fri As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Thu As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Wed As System.Windows.Forms.CheckedListBox
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Tue As System.Windows.Forms.CheckedListBox
    Friend WithEvents Lbl_Cnfg_WklySch_Mon As System.Windows.Forms.Label
    Friend WithEvents ChckdLBx_Cnfg_WklySch_Mon As System.Windows.Forms.CheckedListBox
    Friend WithEvents Lbl_Cnfg_WklySch_Sat As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Fri As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Sun As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Thu As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Wed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Tue As System.Windows.Forms.Label
    Friend WithEvents ChckBxWeeklyLstEn As System.Windows.Forms.CheckBox
    Friend WithEvents Btn_Schdl_SunAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_SatAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_FriAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_ThuAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_WedAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_TueAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_SunAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_SatAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_FriAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_ThuAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_WedAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_TueAllOn As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_MonAllOff As System.Windows.Forms.Button
    Friend WithEvents Btn_Schdl_MonAllOn As System.Windows.Forms.Button

End Class
