Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ConFrm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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
        Me.CmbBx_ComPort = New System.Windows.Forms.ComboBox
        Me.GrpBx_Serail = New System.Windows.Forms.GroupBox
        Me.Lbl_ms2_Ser = New System.Windows.Forms.Label
        Me.Lbl_ms1_Ser = New System.Windows.Forms.Label
        Me.NumUpDwn_TimeOut_Ser = New System.Windows.Forms.NumericUpDown
        Me.NumUpDwn_ScnInterval_Ser = New System.Windows.Forms.NumericUpDown
        Me.Lbl_Repeat_Ser = New System.Windows.Forms.Label
        Me.NumUpDwn_Repeat_Ser = New System.Windows.Forms.NumericUpDown
        Me.Lbl_TimeOut_Ser = New System.Windows.Forms.Label
        Me.Lbl_DevID_Ser = New System.Windows.Forms.Label
        Me.NumUpDwn_DevID_Ser = New System.Windows.Forms.NumericUpDown
        Me.Lbl_ScnInterval_Ser = New System.Windows.Forms.Label
        Me.ChckBx_RTS = New System.Windows.Forms.CheckBox
        Me.ChckBx_DTR = New System.Windows.Forms.CheckBox
        Me.Lbl_Parity = New System.Windows.Forms.Label
        Me.CmbBx_Parity = New System.Windows.Forms.ComboBox
        Me.Lbl_Baud = New System.Windows.Forms.Label
        Me.CmbBx_Baud = New System.Windows.Forms.ComboBox
        Me.Lbl_ComPort = New System.Windows.Forms.Label
        Me.GrpBx_Network = New System.Windows.Forms.GroupBox
        Me.Lbl_ms3_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_NetworkDly_Tcp = New System.Windows.Forms.NumericUpDown
        Me.Lbl_NetworkDly_Tcp = New System.Windows.Forms.Label
        Me.TxtBx_ConMngr_MbIpAdr = New System.Windows.Forms.TextBox
        Me.Lbl_ms2_Tcp = New System.Windows.Forms.Label
        Me.Lbl_ms1_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_TimeOut_Tcp = New System.Windows.Forms.NumericUpDown
        Me.NumUpDwn_ScnInterval_Tcp = New System.Windows.Forms.NumericUpDown
        Me.Lbl_Repeat_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_Repeat_Tcp = New System.Windows.Forms.NumericUpDown
        Me.Lbl_TimeOut_Tcp = New System.Windows.Forms.Label
        Me.Lbl_DevID_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_DevID_Tcp = New System.Windows.Forms.NumericUpDown
        Me.Lbl_ScnInterval_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_MBPort = New System.Windows.Forms.NumericUpDown
        Me.Lbl_IPAddr = New System.Windows.Forms.Label
        Me.Lbl_MBPort = New System.Windows.Forms.Label
        Me.GrpBx_Con = New System.Windows.Forms.GroupBox
        Me.Btn_Connect = New System.Windows.Forms.Button
        Me.RdBtn_Scada = New System.Windows.Forms.RadioButton
        Me.ChckBox_ScadaCancel = New System.Windows.Forms.CheckBox
        Me.Btn_Disconnect = New System.Windows.Forms.Button
        Me.RdBtn_Usb = New System.Windows.Forms.RadioButton
        Me.RdBtn_Network = New System.Windows.Forms.RadioButton
        Me.RdBtn_Serial = New System.Windows.Forms.RadioButton
        Me.GrpBx_Scada = New System.Windows.Forms.GroupBox
        Me.Lbl_ScadaScanUnit = New System.Windows.Forms.Label
        Me.Nm_ScadaScan = New System.Windows.Forms.NumericUpDown
        Me.Lbl_ScadaScan = New System.Windows.Forms.Label
        Me.TextBox1 = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumUpDwn_TimeOut_Scada = New System.Windows.Forms.NumericUpDown
        Me.Label5 = New System.Windows.Forms.Label
        Me.NumUpDwn_Repeat_Scada = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.NmUpDown_DevID_Scada = New System.Windows.Forms.NumericUpDown
        Me.GrpBx_Usb = New System.Windows.Forms.GroupBox
        Me.Lbl_ms3_Usb = New System.Windows.Forms.Label
        Me.NumUpDwn_PcktDly_Usb = New System.Windows.Forms.NumericUpDown
        Me.Lbl_PcktDly_Usb = New System.Windows.Forms.Label
        Me.Lbl_ms2_Usb = New System.Windows.Forms.Label
        Me.Lbl_ms1_Usb = New System.Windows.Forms.Label
        Me.NumUpDwn_TimeOut_Usb = New System.Windows.Forms.NumericUpDown
        Me.NumUpDwn_ScnInterval_Usb = New System.Windows.Forms.NumericUpDown
        Me.Lbl_Repeat_Usb = New System.Windows.Forms.Label
        Me.NumUpDwn_Repeat_Usb = New System.Windows.Forms.NumericUpDown
        Me.Lbl_TimeOut_Usb = New System.Windows.Forms.Label
        Me.Lbl_DevID_Usb = New System.Windows.Forms.Label
        Me.NumUpDwn_DevID_Usb = New System.Windows.Forms.NumericUpDown
        Me.Lbl_ScnInterval_Usb = New System.Windows.Forms.Label
        Me.StsStrp_ConFrm = New System.Windows.Forms.StatusStrip
        Me.TlStrpStsLbl_ConStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.GrpBx_Serail.SuspendLayout()
        CType(Me.NumUpDwn_TimeOut_Ser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ScnInterval_Ser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Repeat_Ser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DevID_Ser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Network.SuspendLayout()
        CType(Me.NumUpDwn_NetworkDly_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TimeOut_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ScnInterval_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Repeat_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DevID_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_MBPort, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Con.SuspendLayout()
        Me.GrpBx_Scada.SuspendLayout()
        CType(Me.Nm_ScadaScan, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TimeOut_Scada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Repeat_Scada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NmUpDown_DevID_Scada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Usb.SuspendLayout()
        CType(Me.NumUpDwn_PcktDly_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TimeOut_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ScnInterval_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Repeat_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DevID_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StsStrp_ConFrm.SuspendLayout()
        Me.SuspendLayout()
        '
        'CmbBx_ComPort
        '
        Me.CmbBx_ComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_ComPort.FormattingEnabled = True
        Me.CmbBx_ComPort.Location = New System.Drawing.Point(105, 40)
        Me.CmbBx_ComPort.Name = "CmbBx_ComPort"
        Me.CmbBx_ComPort.Size = New System.Drawing.Size(95, 21)
        Me.CmbBx_ComPort.TabIndex = 0
        '
        'GrpBx_Serail
        '
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_ms2_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_ms1_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.NumUpDwn_TimeOut_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.NumUpDwn_ScnInterval_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_Repeat_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.NumUpDwn_Repeat_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_TimeOut_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_DevID_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.NumUpDwn_DevID_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_ScnInterval_Ser)
        Me.GrpBx_Serail.Controls.Add(Me.ChckBx_RTS)
        Me.GrpBx_Serail.Controls.Add(Me.ChckBx_DTR)
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_Parity)
        Me.GrpBx_Serail.Controls.Add(Me.CmbBx_Parity)
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_Baud)
        Me.GrpBx_Serail.Controls.Add(Me.CmbBx_Baud)
        Me.GrpBx_Serail.Controls.Add(Me.Lbl_ComPort)
        Me.GrpBx_Serail.Controls.Add(Me.CmbBx_ComPort)
        Me.GrpBx_Serail.Location = New System.Drawing.Point(20, 100)
        Me.GrpBx_Serail.Name = "GrpBx_Serail"
        Me.GrpBx_Serail.Size = New System.Drawing.Size(505, 180)
        Me.GrpBx_Serail.TabIndex = 2
        Me.GrpBx_Serail.TabStop = False
        Me.GrpBx_Serail.Text = "Serial Port"
        '
        'Lbl_ms2_Ser
        '
        Me.Lbl_ms2_Ser.AutoSize = True
        Me.Lbl_ms2_Ser.Location = New System.Drawing.Point(473, 93)
        Me.Lbl_ms2_Ser.Name = "Lbl_ms2_Ser"
        Me.Lbl_ms2_Ser.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms2_Ser.TabIndex = 26
        Me.Lbl_ms2_Ser.Text = "ms"
        Me.Lbl_ms2_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_ms1_Ser
        '
        Me.Lbl_ms1_Ser.AutoSize = True
        Me.Lbl_ms1_Ser.Location = New System.Drawing.Point(473, 68)
        Me.Lbl_ms1_Ser.Name = "Lbl_ms1_Ser"
        Me.Lbl_ms1_Ser.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms1_Ser.TabIndex = 25
        Me.Lbl_ms1_Ser.Text = "ms"
        Me.Lbl_ms1_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumUpDwn_TimeOut_Ser
        '
        Me.NumUpDwn_TimeOut_Ser.Location = New System.Drawing.Point(388, 90)
        Me.NumUpDwn_TimeOut_Ser.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Ser.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Ser.Name = "NumUpDwn_TimeOut_Ser"
        Me.NumUpDwn_TimeOut_Ser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_TimeOut_Ser.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_TimeOut_Ser.TabIndex = 24
        Me.NumUpDwn_TimeOut_Ser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_TimeOut_Ser.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        '
        'NumUpDwn_ScnInterval_Ser
        '
        Me.NumUpDwn_ScnInterval_Ser.Location = New System.Drawing.Point(388, 65)
        Me.NumUpDwn_ScnInterval_Ser.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Ser.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Ser.Name = "NumUpDwn_ScnInterval_Ser"
        Me.NumUpDwn_ScnInterval_Ser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_ScnInterval_Ser.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ScnInterval_Ser.TabIndex = 23
        Me.NumUpDwn_ScnInterval_Ser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ScnInterval_Ser.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        '
        'Lbl_Repeat_Ser
        '
        Me.Lbl_Repeat_Ser.AutoSize = True
        Me.Lbl_Repeat_Ser.Location = New System.Drawing.Point(273, 118)
        Me.Lbl_Repeat_Ser.Name = "Lbl_Repeat_Ser"
        Me.Lbl_Repeat_Ser.Size = New System.Drawing.Size(100, 13)
        Me.Lbl_Repeat_Ser.TabIndex = 22
        Me.Lbl_Repeat_Ser.Text = "Number of Repeat :"
        Me.Lbl_Repeat_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Repeat_Ser
        '
        Me.NumUpDwn_Repeat_Ser.Location = New System.Drawing.Point(388, 115)
        Me.NumUpDwn_Repeat_Ser.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_Repeat_Ser.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_Repeat_Ser.Name = "NumUpDwn_Repeat_Ser"
        Me.NumUpDwn_Repeat_Ser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_Repeat_Ser.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Repeat_Ser.TabIndex = 21
        Me.NumUpDwn_Repeat_Ser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Repeat_Ser.Value = New Decimal(New Integer() {5, 0, 0, 0})
        '
        'Lbl_TimeOut_Ser
        '
        Me.Lbl_TimeOut_Ser.AutoSize = True
        Me.Lbl_TimeOut_Ser.Location = New System.Drawing.Point(322, 93)
        Me.Lbl_TimeOut_Ser.Name = "Lbl_TimeOut_Ser"
        Me.Lbl_TimeOut_Ser.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_TimeOut_Ser.TabIndex = 20
        Me.Lbl_TimeOut_Ser.Text = "Timeout :"
        Me.Lbl_TimeOut_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_DevID_Ser
        '
        Me.Lbl_DevID_Ser.AutoSize = True
        Me.Lbl_DevID_Ser.Location = New System.Drawing.Point(290, 44)
        Me.Lbl_DevID_Ser.Name = "Lbl_DevID_Ser"
        Me.Lbl_DevID_Ser.Size = New System.Drawing.Size(83, 13)
        Me.Lbl_DevID_Ser.TabIndex = 19
        Me.Lbl_DevID_Ser.Text = "Device Addres :"
        Me.Lbl_DevID_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_DevID_Ser
        '
        Me.NumUpDwn_DevID_Ser.Location = New System.Drawing.Point(388, 40)
        Me.NumUpDwn_DevID_Ser.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumUpDwn_DevID_Ser.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_DevID_Ser.Name = "NumUpDwn_DevID_Ser"
        Me.NumUpDwn_DevID_Ser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_DevID_Ser.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DevID_Ser.TabIndex = 18
        Me.NumUpDwn_DevID_Ser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DevID_Ser.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_ScnInterval_Ser
        '
        Me.Lbl_ScnInterval_Ser.AutoSize = True
        Me.Lbl_ScnInterval_Ser.Location = New System.Drawing.Point(297, 68)
        Me.Lbl_ScnInterval_Ser.Name = "Lbl_ScnInterval_Ser"
        Me.Lbl_ScnInterval_Ser.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_ScnInterval_Ser.TabIndex = 17
        Me.Lbl_ScnInterval_Ser.Text = "Scan Interval :"
        Me.Lbl_ScnInterval_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ChckBx_RTS
        '
        Me.ChckBx_RTS.AutoSize = True
        Me.ChckBx_RTS.Checked = My.MySettings.Default.RTS_Chck_UsrSet
        Me.ChckBx_RTS.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "RTS_Chck_UsrSet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ChckBx_RTS.Location = New System.Drawing.Point(160, 120)
        Me.ChckBx_RTS.Name = "ChckBx_RTS"
        Me.ChckBx_RTS.Size = New System.Drawing.Size(48, 17)
        Me.ChckBx_RTS.TabIndex = 7
        Me.ChckBx_RTS.Text = "RTS"
        Me.ChckBx_RTS.UseVisualStyleBackColor = True
        '
        'ChckBx_DTR
        '
        Me.ChckBx_DTR.AutoSize = True
        Me.ChckBx_DTR.Checked = My.MySettings.Default.DTR_Chck_UsrSet
        Me.ChckBx_DTR.CheckState = System.Windows.Forms.CheckState.Checked
        Me.ChckBx_DTR.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "DTR_Chck_UsrSet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ChckBx_DTR.Location = New System.Drawing.Point(105, 120)
        Me.ChckBx_DTR.Name = "ChckBx_DTR"
        Me.ChckBx_DTR.Size = New System.Drawing.Size(49, 17)
        Me.ChckBx_DTR.TabIndex = 6
        Me.ChckBx_DTR.Text = "DTR"
        Me.ChckBx_DTR.UseVisualStyleBackColor = True
        '
        'Lbl_Parity
        '
        Me.Lbl_Parity.AutoSize = True
        Me.Lbl_Parity.Location = New System.Drawing.Point(51, 93)
        Me.Lbl_Parity.Name = "Lbl_Parity"
        Me.Lbl_Parity.Size = New System.Drawing.Size(39, 13)
        Me.Lbl_Parity.TabIndex = 5
        Me.Lbl_Parity.Text = "Parity :"
        Me.Lbl_Parity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_Parity
        '
        Me.CmbBx_Parity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Parity.FormattingEnabled = True
        Me.CmbBx_Parity.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.CmbBx_Parity.Location = New System.Drawing.Point(105, 90)
        Me.CmbBx_Parity.Name = "CmbBx_Parity"
        Me.CmbBx_Parity.Size = New System.Drawing.Size(95, 21)
        Me.CmbBx_Parity.TabIndex = 4
        '
        'Lbl_Baud
        '
        Me.Lbl_Baud.AutoSize = True
        Me.Lbl_Baud.Location = New System.Drawing.Point(26, 68)
        Me.Lbl_Baud.Name = "Lbl_Baud"
        Me.Lbl_Baud.Size = New System.Drawing.Size(64, 13)
        Me.Lbl_Baud.TabIndex = 3
        Me.Lbl_Baud.Text = "Baud Rate :"
        Me.Lbl_Baud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_Baud
        '
        Me.CmbBx_Baud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Baud.FormattingEnabled = True
        Me.CmbBx_Baud.Items.AddRange(New Object() {"2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.CmbBx_Baud.Location = New System.Drawing.Point(105, 65)
        Me.CmbBx_Baud.Name = "CmbBx_Baud"
        Me.CmbBx_Baud.Size = New System.Drawing.Size(95, 21)
        Me.CmbBx_Baud.TabIndex = 2
        '
        'Lbl_ComPort
        '
        Me.Lbl_ComPort.AutoSize = True
        Me.Lbl_ComPort.Location = New System.Drawing.Point(34, 44)
        Me.Lbl_ComPort.Name = "Lbl_ComPort"
        Me.Lbl_ComPort.Size = New System.Drawing.Size(56, 13)
        Me.Lbl_ComPort.TabIndex = 1
        Me.Lbl_ComPort.Text = "Com Port :"
        Me.Lbl_ComPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Network
        '
        Me.GrpBx_Network.Controls.Add(Me.Lbl_ms3_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_NetworkDly_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_NetworkDly_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.TxtBx_ConMngr_MbIpAdr)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_ms2_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_ms1_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_TimeOut_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_ScnInterval_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_Repeat_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_Repeat_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_TimeOut_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_DevID_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_DevID_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_ScnInterval_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_MBPort)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_IPAddr)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_MBPort)
        Me.GrpBx_Network.Location = New System.Drawing.Point(20, 100)
        Me.GrpBx_Network.Name = "GrpBx_Network"
        Me.GrpBx_Network.Size = New System.Drawing.Size(505, 180)
        Me.GrpBx_Network.TabIndex = 10
        Me.GrpBx_Network.TabStop = False
        Me.GrpBx_Network.Text = "TCP/IP"
        '
        'Lbl_ms3_Tcp
        '
        Me.Lbl_ms3_Tcp.AutoSize = True
        Me.Lbl_ms3_Tcp.Location = New System.Drawing.Point(473, 143)
        Me.Lbl_ms3_Tcp.Name = "Lbl_ms3_Tcp"
        Me.Lbl_ms3_Tcp.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms3_Tcp.TabIndex = 74
        Me.Lbl_ms3_Tcp.Text = "ms"
        Me.Lbl_ms3_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_ms3_Tcp.Visible = False
        '
        'NumUpDwn_NetworkDly_Tcp
        '
        Me.NumUpDwn_NetworkDly_Tcp.Location = New System.Drawing.Point(388, 140)
        Me.NumUpDwn_NetworkDly_Tcp.Maximum = New Decimal(New Integer() {900000, 0, 0, 0})
        Me.NumUpDwn_NetworkDly_Tcp.Name = "NumUpDwn_NetworkDly_Tcp"
        Me.NumUpDwn_NetworkDly_Tcp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_NetworkDly_Tcp.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_NetworkDly_Tcp.TabIndex = 73
        Me.NumUpDwn_NetworkDly_Tcp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_NetworkDly_Tcp.Value = New Decimal(New Integer() {20, 0, 0, 0})
        Me.NumUpDwn_NetworkDly_Tcp.Visible = False
        '
        'Lbl_NetworkDly_Tcp
        '
        Me.Lbl_NetworkDly_Tcp.AutoSize = True
        Me.Lbl_NetworkDly_Tcp.Location = New System.Drawing.Point(253, 143)
        Me.Lbl_NetworkDly_Tcp.Name = "Lbl_NetworkDly_Tcp"
        Me.Lbl_NetworkDly_Tcp.Size = New System.Drawing.Size(120, 13)
        Me.Lbl_NetworkDly_Tcp.TabIndex = 72
        Me.Lbl_NetworkDly_Tcp.Text = "Network Packet Delay :"
        Me.Lbl_NetworkDly_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_NetworkDly_Tcp.Visible = False
        '
        'TxtBx_ConMngr_MbIpAdr
        '
        Me.TxtBx_ConMngr_MbIpAdr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBx_ConMngr_MbIpAdr.Location = New System.Drawing.Point(90, 40)
        Me.TxtBx_ConMngr_MbIpAdr.Name = "TxtBx_ConMngr_MbIpAdr"
        Me.TxtBx_ConMngr_MbIpAdr.Size = New System.Drawing.Size(180, 20)
        Me.TxtBx_ConMngr_MbIpAdr.TabIndex = 71
        '
        'Lbl_ms2_Tcp
        '
        Me.Lbl_ms2_Tcp.AutoSize = True
        Me.Lbl_ms2_Tcp.Location = New System.Drawing.Point(473, 93)
        Me.Lbl_ms2_Tcp.Name = "Lbl_ms2_Tcp"
        Me.Lbl_ms2_Tcp.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms2_Tcp.TabIndex = 70
        Me.Lbl_ms2_Tcp.Text = "ms"
        Me.Lbl_ms2_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_ms2_Tcp.Visible = False
        '
        'Lbl_ms1_Tcp
        '
        Me.Lbl_ms1_Tcp.AutoSize = True
        Me.Lbl_ms1_Tcp.Location = New System.Drawing.Point(473, 68)
        Me.Lbl_ms1_Tcp.Name = "Lbl_ms1_Tcp"
        Me.Lbl_ms1_Tcp.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms1_Tcp.TabIndex = 69
        Me.Lbl_ms1_Tcp.Text = "ms"
        Me.Lbl_ms1_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumUpDwn_TimeOut_Tcp
        '
        Me.NumUpDwn_TimeOut_Tcp.Location = New System.Drawing.Point(388, 90)
        Me.NumUpDwn_TimeOut_Tcp.Maximum = New Decimal(New Integer() {900000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Tcp.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Tcp.Name = "NumUpDwn_TimeOut_Tcp"
        Me.NumUpDwn_TimeOut_Tcp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_TimeOut_Tcp.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_TimeOut_Tcp.TabIndex = 68
        Me.NumUpDwn_TimeOut_Tcp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_TimeOut_Tcp.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Tcp.Visible = False
        '
        'NumUpDwn_ScnInterval_Tcp
        '
        Me.NumUpDwn_ScnInterval_Tcp.Location = New System.Drawing.Point(388, 65)
        Me.NumUpDwn_ScnInterval_Tcp.Maximum = New Decimal(New Integer() {900000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Tcp.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Tcp.Name = "NumUpDwn_ScnInterval_Tcp"
        Me.NumUpDwn_ScnInterval_Tcp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_ScnInterval_Tcp.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ScnInterval_Tcp.TabIndex = 67
        Me.NumUpDwn_ScnInterval_Tcp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ScnInterval_Tcp.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        '
        'Lbl_Repeat_Tcp
        '
        Me.Lbl_Repeat_Tcp.AutoSize = True
        Me.Lbl_Repeat_Tcp.Location = New System.Drawing.Point(273, 118)
        Me.Lbl_Repeat_Tcp.Name = "Lbl_Repeat_Tcp"
        Me.Lbl_Repeat_Tcp.Size = New System.Drawing.Size(100, 13)
        Me.Lbl_Repeat_Tcp.TabIndex = 66
        Me.Lbl_Repeat_Tcp.Text = "Number of Repeat :"
        Me.Lbl_Repeat_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Repeat_Tcp.Visible = False
        '
        'NumUpDwn_Repeat_Tcp
        '
        Me.NumUpDwn_Repeat_Tcp.Location = New System.Drawing.Point(388, 115)
        Me.NumUpDwn_Repeat_Tcp.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_Repeat_Tcp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_Repeat_Tcp.Name = "NumUpDwn_Repeat_Tcp"
        Me.NumUpDwn_Repeat_Tcp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_Repeat_Tcp.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Repeat_Tcp.TabIndex = 65
        Me.NumUpDwn_Repeat_Tcp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Repeat_Tcp.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumUpDwn_Repeat_Tcp.Visible = False
        '
        'Lbl_TimeOut_Tcp
        '
        Me.Lbl_TimeOut_Tcp.AutoSize = True
        Me.Lbl_TimeOut_Tcp.Location = New System.Drawing.Point(322, 93)
        Me.Lbl_TimeOut_Tcp.Name = "Lbl_TimeOut_Tcp"
        Me.Lbl_TimeOut_Tcp.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_TimeOut_Tcp.TabIndex = 64
        Me.Lbl_TimeOut_Tcp.Text = "Timeout :"
        Me.Lbl_TimeOut_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_TimeOut_Tcp.Visible = False
        '
        'Lbl_DevID_Tcp
        '
        Me.Lbl_DevID_Tcp.AutoSize = True
        Me.Lbl_DevID_Tcp.Location = New System.Drawing.Point(290, 44)
        Me.Lbl_DevID_Tcp.Name = "Lbl_DevID_Tcp"
        Me.Lbl_DevID_Tcp.Size = New System.Drawing.Size(83, 13)
        Me.Lbl_DevID_Tcp.TabIndex = 63
        Me.Lbl_DevID_Tcp.Text = "Device Addres :"
        Me.Lbl_DevID_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_DevID_Tcp
        '
        Me.NumUpDwn_DevID_Tcp.Location = New System.Drawing.Point(388, 40)
        Me.NumUpDwn_DevID_Tcp.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumUpDwn_DevID_Tcp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_DevID_Tcp.Name = "NumUpDwn_DevID_Tcp"
        Me.NumUpDwn_DevID_Tcp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_DevID_Tcp.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DevID_Tcp.TabIndex = 62
        Me.NumUpDwn_DevID_Tcp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DevID_Tcp.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_ScnInterval_Tcp
        '
        Me.Lbl_ScnInterval_Tcp.AutoSize = True
        Me.Lbl_ScnInterval_Tcp.Location = New System.Drawing.Point(297, 68)
        Me.Lbl_ScnInterval_Tcp.Name = "Lbl_ScnInterval_Tcp"
        Me.Lbl_ScnInterval_Tcp.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_ScnInterval_Tcp.TabIndex = 61
        Me.Lbl_ScnInterval_Tcp.Text = "Scan Interval :"
        Me.Lbl_ScnInterval_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_MBPort
        '
        Me.NumUpDwn_MBPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumUpDwn_MBPort.Location = New System.Drawing.Point(90, 65)
        Me.NumUpDwn_MBPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_MBPort.Name = "NumUpDwn_MBPort"
        Me.NumUpDwn_MBPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_MBPort.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_MBPort.TabIndex = 17
        Me.NumUpDwn_MBPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_MBPort.Value = New Decimal(New Integer() {502, 0, 0, 0})
        '
        'Lbl_IPAddr
        '
        Me.Lbl_IPAddr.AutoSize = True
        Me.Lbl_IPAddr.Location = New System.Drawing.Point(20, 44)
        Me.Lbl_IPAddr.Name = "Lbl_IPAddr"
        Me.Lbl_IPAddr.Size = New System.Drawing.Size(59, 13)
        Me.Lbl_IPAddr.TabIndex = 9
        Me.Lbl_IPAddr.Text = "IP Addres :"
        Me.Lbl_IPAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_MBPort
        '
        Me.Lbl_MBPort.AutoSize = True
        Me.Lbl_MBPort.Location = New System.Drawing.Point(6, 68)
        Me.Lbl_MBPort.Name = "Lbl_MBPort"
        Me.Lbl_MBPort.Size = New System.Drawing.Size(73, 13)
        Me.Lbl_MBPort.TabIndex = 6
        Me.Lbl_MBPort.Text = "Modbus Port :"
        Me.Lbl_MBPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'GrpBx_Con
        '
        Me.GrpBx_Con.Controls.Add(Me.Btn_Connect)
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_Scada)
        Me.GrpBx_Con.Controls.Add(Me.ChckBox_ScadaCancel)
        Me.GrpBx_Con.Controls.Add(Me.Btn_Disconnect)
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_Usb)
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_Network)
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_Serial)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_Usb)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_Scada)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_Network)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_Serail)
        Me.GrpBx_Con.Location = New System.Drawing.Point(12, 13)
        Me.GrpBx_Con.Name = "GrpBx_Con"
        Me.GrpBx_Con.Size = New System.Drawing.Size(547, 296)
        Me.GrpBx_Con.TabIndex = 11
        Me.GrpBx_Con.TabStop = False
        '
        'Btn_Connect
        '
        Me.Btn_Connect.Location = New System.Drawing.Point(425, 19)
        Me.Btn_Connect.Name = "Btn_Connect"
        Me.Btn_Connect.Size = New System.Drawing.Size(100, 30)
        Me.Btn_Connect.TabIndex = 11
        Me.Btn_Connect.Text = "Connect"
        Me.Btn_Connect.UseVisualStyleBackColor = True
        '
        'RdBtn_Scada
        '
        Me.RdBtn_Scada.Location = New System.Drawing.Point(276, 50)
        Me.RdBtn_Scada.Name = "RdBtn_Scada"
        Me.RdBtn_Scada.Size = New System.Drawing.Size(108, 20)
        Me.RdBtn_Scada.TabIndex = 14
        Me.RdBtn_Scada.Text = "Rainbow Scada"
        Me.RdBtn_Scada.UseVisualStyleBackColor = True
        '
        'ChckBox_ScadaCancel
        '
        Me.ChckBox_ScadaCancel.AutoSize = True
        Me.ChckBox_ScadaCancel.Location = New System.Drawing.Point(30, 19)
        Me.ChckBox_ScadaCancel.Name = "ChckBox_ScadaCancel"
        Me.ChckBox_ScadaCancel.Size = New System.Drawing.Size(119, 17)
        Me.ChckBox_ScadaCancel.TabIndex = 13
        Me.ChckBox_ScadaCancel.Text = "Cancel Scada Data"
        Me.ChckBox_ScadaCancel.UseVisualStyleBackColor = True
        '
        'Btn_Disconnect
        '
        Me.Btn_Disconnect.Location = New System.Drawing.Point(425, 64)
        Me.Btn_Disconnect.Name = "Btn_Disconnect"
        Me.Btn_Disconnect.Size = New System.Drawing.Size(100, 30)
        Me.Btn_Disconnect.TabIndex = 12
        Me.Btn_Disconnect.Text = "Disconnect"
        Me.Btn_Disconnect.UseVisualStyleBackColor = True
        '
        'RdBtn_Usb
        '
        Me.RdBtn_Usb.Location = New System.Drawing.Point(210, 50)
        Me.RdBtn_Usb.Name = "RdBtn_Usb"
        Me.RdBtn_Usb.Size = New System.Drawing.Size(80, 20)
        Me.RdBtn_Usb.TabIndex = 2
        Me.RdBtn_Usb.Text = "USB"
        Me.RdBtn_Usb.UseVisualStyleBackColor = True
        '
        'RdBtn_Network
        '
        Me.RdBtn_Network.Location = New System.Drawing.Point(120, 50)
        Me.RdBtn_Network.Name = "RdBtn_Network"
        Me.RdBtn_Network.Size = New System.Drawing.Size(80, 20)
        Me.RdBtn_Network.TabIndex = 1
        Me.RdBtn_Network.Text = "TCP/IP"
        Me.RdBtn_Network.UseVisualStyleBackColor = True
        '
        'RdBtn_Serial
        '
        Me.RdBtn_Serial.Location = New System.Drawing.Point(30, 50)
        Me.RdBtn_Serial.Name = "RdBtn_Serial"
        Me.RdBtn_Serial.Size = New System.Drawing.Size(80, 20)
        Me.RdBtn_Serial.TabIndex = 0
        Me.RdBtn_Serial.Text = "Serial Port"
        Me.RdBtn_Serial.UseVisualStyleBackColor = True
        '
        'GrpBx_Scada
        '
        Me.GrpBx_Scada.Controls.Add(Me.Lbl_ScadaScanUnit)
        Me.GrpBx_Scada.Controls.Add(Me.Nm_ScadaScan)
        Me.GrpBx_Scada.Controls.Add(Me.Lbl_ScadaScan)
        Me.GrpBx_Scada.Controls.Add(Me.TextBox1)
        Me.GrpBx_Scada.Controls.Add(Me.Label1)
        Me.GrpBx_Scada.Controls.Add(Me.Label3)
        Me.GrpBx_Scada.Controls.Add(Me.NumUpDwn_TimeOut_Scada)
        Me.GrpBx_Scada.Controls.Add(Me.Label5)
        Me.GrpBx_Scada.Controls.Add(Me.NumUpDwn_Repeat_Scada)
        Me.GrpBx_Scada.Controls.Add(Me.Label6)
        Me.GrpBx_Scada.Controls.Add(Me.Label7)
        Me.GrpBx_Scada.Controls.Add(Me.NmUpDown_DevID_Scada)
        Me.GrpBx_Scada.Location = New System.Drawing.Point(20, 100)
        Me.GrpBx_Scada.Name = "GrpBx_Scada"
        Me.GrpBx_Scada.Size = New System.Drawing.Size(505, 180)
        Me.GrpBx_Scada.TabIndex = 15
        Me.GrpBx_Scada.TabStop = False
        Me.GrpBx_Scada.Text = "Rainbow Scada"
        '
        'Lbl_ScadaScanUnit
        '
        Me.Lbl_ScadaScanUnit.AutoSize = True
        Me.Lbl_ScadaScanUnit.Location = New System.Drawing.Point(473, 71)
        Me.Lbl_ScadaScanUnit.Name = "Lbl_ScadaScanUnit"
        Me.Lbl_ScadaScanUnit.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ScadaScanUnit.TabIndex = 76
        Me.Lbl_ScadaScanUnit.Text = "ms"
        Me.Lbl_ScadaScanUnit.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Nm_ScadaScan
        '
        Me.Nm_ScadaScan.Location = New System.Drawing.Point(388, 68)
        Me.Nm_ScadaScan.Maximum = New Decimal(New Integer() {900000, 0, 0, 0})
        Me.Nm_ScadaScan.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.Nm_ScadaScan.Name = "Nm_ScadaScan"
        Me.Nm_ScadaScan.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.Nm_ScadaScan.Size = New System.Drawing.Size(70, 20)
        Me.Nm_ScadaScan.TabIndex = 75
        Me.Nm_ScadaScan.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.Nm_ScadaScan.Value = New Decimal(New Integer() {5000, 0, 0, 0})
        '
        'Lbl_ScadaScan
        '
        Me.Lbl_ScadaScan.AutoSize = True
        Me.Lbl_ScadaScan.Location = New System.Drawing.Point(297, 71)
        Me.Lbl_ScadaScan.Name = "Lbl_ScadaScan"
        Me.Lbl_ScadaScan.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_ScadaScan.TabIndex = 74
        Me.Lbl_ScadaScan.Text = "Scan Interval :"
        Me.Lbl_ScadaScan.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TextBox1
        '
        Me.TextBox1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox1.Location = New System.Drawing.Point(85, 40)
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.Size = New System.Drawing.Size(180, 20)
        Me.TextBox1.TabIndex = 73
        Me.TextBox1.Visible = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(15, 44)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 13)
        Me.Label1.TabIndex = 72
        Me.Label1.Text = "IP Addres :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label1.Visible = False
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(473, 114)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "ms"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Visible = False
        '
        'NumUpDwn_TimeOut_Scada
        '
        Me.NumUpDwn_TimeOut_Scada.Location = New System.Drawing.Point(388, 111)
        Me.NumUpDwn_TimeOut_Scada.Maximum = New Decimal(New Integer() {900000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Scada.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Scada.Name = "NumUpDwn_TimeOut_Scada"
        Me.NumUpDwn_TimeOut_Scada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_TimeOut_Scada.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_TimeOut_Scada.TabIndex = 68
        Me.NumUpDwn_TimeOut_Scada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_TimeOut_Scada.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Scada.Visible = False
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(273, 139)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 13)
        Me.Label5.TabIndex = 66
        Me.Label5.Text = "Number of Repeat :"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label5.Visible = False
        '
        'NumUpDwn_Repeat_Scada
        '
        Me.NumUpDwn_Repeat_Scada.Location = New System.Drawing.Point(388, 136)
        Me.NumUpDwn_Repeat_Scada.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_Repeat_Scada.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_Repeat_Scada.Name = "NumUpDwn_Repeat_Scada"
        Me.NumUpDwn_Repeat_Scada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_Repeat_Scada.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Repeat_Scada.TabIndex = 65
        Me.NumUpDwn_Repeat_Scada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Repeat_Scada.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumUpDwn_Repeat_Scada.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(322, 114)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(51, 13)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Timeout :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Visible = False
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(290, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(83, 13)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Device Addres :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NmUpDown_DevID_Scada
        '
        Me.NmUpDown_DevID_Scada.Location = New System.Drawing.Point(388, 40)
        Me.NmUpDown_DevID_Scada.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NmUpDown_DevID_Scada.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NmUpDown_DevID_Scada.Name = "NmUpDown_DevID_Scada"
        Me.NmUpDown_DevID_Scada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NmUpDown_DevID_Scada.Size = New System.Drawing.Size(70, 20)
        Me.NmUpDown_DevID_Scada.TabIndex = 62
        Me.NmUpDown_DevID_Scada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NmUpDown_DevID_Scada.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'GrpBx_Usb
        '
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_ms3_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.NumUpDwn_PcktDly_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_PcktDly_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_ms2_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_ms1_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.NumUpDwn_TimeOut_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.NumUpDwn_ScnInterval_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_Repeat_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.NumUpDwn_Repeat_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_TimeOut_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_DevID_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.NumUpDwn_DevID_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_ScnInterval_Usb)
        Me.GrpBx_Usb.Location = New System.Drawing.Point(20, 100)
        Me.GrpBx_Usb.Name = "GrpBx_Usb"
        Me.GrpBx_Usb.Size = New System.Drawing.Size(505, 180)
        Me.GrpBx_Usb.TabIndex = 8
        Me.GrpBx_Usb.TabStop = False
        Me.GrpBx_Usb.Text = "Usb"
        '
        'Lbl_ms3_Usb
        '
        Me.Lbl_ms3_Usb.AutoSize = True
        Me.Lbl_ms3_Usb.Location = New System.Drawing.Point(473, 143)
        Me.Lbl_ms3_Usb.Name = "Lbl_ms3_Usb"
        Me.Lbl_ms3_Usb.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms3_Usb.TabIndex = 77
        Me.Lbl_ms3_Usb.Text = "ms"
        Me.Lbl_ms3_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_ms3_Usb.Visible = False
        '
        'NumUpDwn_PcktDly_Usb
        '
        Me.NumUpDwn_PcktDly_Usb.Location = New System.Drawing.Point(388, 140)
        Me.NumUpDwn_PcktDly_Usb.Name = "NumUpDwn_PcktDly_Usb"
        Me.NumUpDwn_PcktDly_Usb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_PcktDly_Usb.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_PcktDly_Usb.TabIndex = 76
        Me.NumUpDwn_PcktDly_Usb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_PcktDly_Usb.Value = New Decimal(New Integer() {25, 0, 0, 0})
        Me.NumUpDwn_PcktDly_Usb.Visible = False
        '
        'Lbl_PcktDly_Usb
        '
        Me.Lbl_PcktDly_Usb.AutoSize = True
        Me.Lbl_PcktDly_Usb.Location = New System.Drawing.Point(273, 143)
        Me.Lbl_PcktDly_Usb.Name = "Lbl_PcktDly_Usb"
        Me.Lbl_PcktDly_Usb.Size = New System.Drawing.Size(99, 13)
        Me.Lbl_PcktDly_Usb.TabIndex = 75
        Me.Lbl_PcktDly_Usb.Text = "Usb Packet Delay :"
        Me.Lbl_PcktDly_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_PcktDly_Usb.Visible = False
        '
        'Lbl_ms2_Usb
        '
        Me.Lbl_ms2_Usb.AutoSize = True
        Me.Lbl_ms2_Usb.Location = New System.Drawing.Point(473, 93)
        Me.Lbl_ms2_Usb.Name = "Lbl_ms2_Usb"
        Me.Lbl_ms2_Usb.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms2_Usb.TabIndex = 36
        Me.Lbl_ms2_Usb.Text = "ms"
        Me.Lbl_ms2_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_ms2_Usb.Visible = False
        '
        'Lbl_ms1_Usb
        '
        Me.Lbl_ms1_Usb.AutoSize = True
        Me.Lbl_ms1_Usb.Location = New System.Drawing.Point(473, 68)
        Me.Lbl_ms1_Usb.Name = "Lbl_ms1_Usb"
        Me.Lbl_ms1_Usb.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms1_Usb.TabIndex = 35
        Me.Lbl_ms1_Usb.Text = "ms"
        Me.Lbl_ms1_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'NumUpDwn_TimeOut_Usb
        '
        Me.NumUpDwn_TimeOut_Usb.Location = New System.Drawing.Point(388, 90)
        Me.NumUpDwn_TimeOut_Usb.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Usb.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Usb.Name = "NumUpDwn_TimeOut_Usb"
        Me.NumUpDwn_TimeOut_Usb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_TimeOut_Usb.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_TimeOut_Usb.TabIndex = 34
        Me.NumUpDwn_TimeOut_Usb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_TimeOut_Usb.Value = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Usb.Visible = False
        '
        'NumUpDwn_ScnInterval_Usb
        '
        Me.NumUpDwn_ScnInterval_Usb.Location = New System.Drawing.Point(388, 65)
        Me.NumUpDwn_ScnInterval_Usb.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Usb.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Usb.Name = "NumUpDwn_ScnInterval_Usb"
        Me.NumUpDwn_ScnInterval_Usb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_ScnInterval_Usb.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ScnInterval_Usb.TabIndex = 33
        Me.NumUpDwn_ScnInterval_Usb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ScnInterval_Usb.Value = New Decimal(New Integer() {1500, 0, 0, 0})
        '
        'Lbl_Repeat_Usb
        '
        Me.Lbl_Repeat_Usb.AutoSize = True
        Me.Lbl_Repeat_Usb.Location = New System.Drawing.Point(273, 118)
        Me.Lbl_Repeat_Usb.Name = "Lbl_Repeat_Usb"
        Me.Lbl_Repeat_Usb.Size = New System.Drawing.Size(100, 13)
        Me.Lbl_Repeat_Usb.TabIndex = 32
        Me.Lbl_Repeat_Usb.Text = "Number of Repeat :"
        Me.Lbl_Repeat_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Repeat_Usb.Visible = False
        '
        'NumUpDwn_Repeat_Usb
        '
        Me.NumUpDwn_Repeat_Usb.Location = New System.Drawing.Point(388, 115)
        Me.NumUpDwn_Repeat_Usb.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_Repeat_Usb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_Repeat_Usb.Name = "NumUpDwn_Repeat_Usb"
        Me.NumUpDwn_Repeat_Usb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_Repeat_Usb.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_Repeat_Usb.TabIndex = 31
        Me.NumUpDwn_Repeat_Usb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Repeat_Usb.Value = New Decimal(New Integer() {5, 0, 0, 0})
        Me.NumUpDwn_Repeat_Usb.Visible = False
        '
        'Lbl_TimeOut_Usb
        '
        Me.Lbl_TimeOut_Usb.AutoSize = True
        Me.Lbl_TimeOut_Usb.Location = New System.Drawing.Point(322, 93)
        Me.Lbl_TimeOut_Usb.Name = "Lbl_TimeOut_Usb"
        Me.Lbl_TimeOut_Usb.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_TimeOut_Usb.TabIndex = 30
        Me.Lbl_TimeOut_Usb.Text = "Timeout :"
        Me.Lbl_TimeOut_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_TimeOut_Usb.Visible = False
        '
        'Lbl_DevID_Usb
        '
        Me.Lbl_DevID_Usb.AutoSize = True
        Me.Lbl_DevID_Usb.Location = New System.Drawing.Point(290, 44)
        Me.Lbl_DevID_Usb.Name = "Lbl_DevID_Usb"
        Me.Lbl_DevID_Usb.Size = New System.Drawing.Size(83, 13)
        Me.Lbl_DevID_Usb.TabIndex = 29
        Me.Lbl_DevID_Usb.Text = "Device Addres :"
        Me.Lbl_DevID_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_DevID_Usb
        '
        Me.NumUpDwn_DevID_Usb.Location = New System.Drawing.Point(388, 40)
        Me.NumUpDwn_DevID_Usb.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumUpDwn_DevID_Usb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_DevID_Usb.Name = "NumUpDwn_DevID_Usb"
        Me.NumUpDwn_DevID_Usb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_DevID_Usb.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DevID_Usb.TabIndex = 28
        Me.NumUpDwn_DevID_Usb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DevID_Usb.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Lbl_ScnInterval_Usb
        '
        Me.Lbl_ScnInterval_Usb.AutoSize = True
        Me.Lbl_ScnInterval_Usb.Location = New System.Drawing.Point(297, 68)
        Me.Lbl_ScnInterval_Usb.Name = "Lbl_ScnInterval_Usb"
        Me.Lbl_ScnInterval_Usb.Size = New System.Drawing.Size(76, 13)
        Me.Lbl_ScnInterval_Usb.TabIndex = 27
        Me.Lbl_ScnInterval_Usb.Text = "Scan Interval :"
        Me.Lbl_ScnInterval_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StsStrp_ConFrm
        '
        Me.StsStrp_ConFrm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlStrpStsLbl_ConStatus})
        Me.StsStrp_ConFrm.Location = New System.Drawing.Point(0, 326)
        Me.StsStrp_ConFrm.Name = "StsStrp_ConFrm"
        Me.StsStrp_ConFrm.Size = New System.Drawing.Size(573, 22)
        Me.StsStrp_ConFrm.TabIndex = 12
        Me.StsStrp_ConFrm.Text = "StsStrp_Con"
        '
        'TlStrpStsLbl_ConStatus
        '
        Me.TlStrpStsLbl_ConStatus.Name = "TlStrpStsLbl_ConStatus"
        Me.TlStrpStsLbl_ConStatus.Size = New System.Drawing.Size(88, 17)
        Me.TlStrpStsLbl_ConStatus.Text = "No Connection"
        '
        'ConFrm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(573, 348)
        Me.Controls.Add(Me.StsStrp_ConFrm)
        Me.Controls.Add(Me.GrpBx_Con)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "ConFrm"
        Me.ShowIcon = False
        Me.Text = "Connection Manager"
        Me.GrpBx_Serail.ResumeLayout(False)
        Me.GrpBx_Serail.PerformLayout()
        CType(Me.NumUpDwn_TimeOut_Ser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ScnInterval_Ser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Repeat_Ser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DevID_Ser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Network.ResumeLayout(False)
        Me.GrpBx_Network.PerformLayout()
        CType(Me.NumUpDwn_NetworkDly_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TimeOut_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ScnInterval_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Repeat_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DevID_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_MBPort, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Con.ResumeLayout(False)
        Me.GrpBx_Con.PerformLayout()
        Me.GrpBx_Scada.ResumeLayout(False)
        Me.GrpBx_Scada.PerformLayout()
        CType(Me.Nm_ScadaScan, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TimeOut_Scada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Repeat_Scada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NmUpDown_DevID_Scada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Usb.ResumeLayout(False)
        Me.GrpBx_Usb.PerformLayout()
        CType(Me.NumUpDwn_PcktDly_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TimeOut_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ScnInterval_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Repeat_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DevID_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StsStrp_ConFrm.ResumeLayout(False)
        Me.StsStrp_ConFrm.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CmbBx_ComPort As System.Windows.Forms.ComboBox
    Friend WithEvents GrpBx_Serail As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_Parity As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Parity As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Baud As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Baud As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_ComPort As System.Windows.Forms.Label
    Friend WithEvents ChckBx_RTS As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_DTR As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Network As System.Windows.Forms.GroupBox
    Friend WithEvents Lbl_IPAddr As System.Windows.Forms.Label
    Friend WithEvents Lbl_MBPort As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Con As System.Windows.Forms.GroupBox
    Friend WithEvents Btn_Disconnect As System.Windows.Forms.Button
    Friend WithEvents Btn_Connect As System.Windows.Forms.Button
    Friend WithEvents GrpBx_Usb As System.Windows.Forms.GroupBox
    Friend WithEvents StsStrp_ConFrm As System.Windows.Forms.StatusStrip
    Friend WithEvents TlStrpStsLbl_ConStatus As System.Windows.Forms.ToolStripStatusLabel
    Public WithEvents RdBtn_Usb As System.Windows.Forms.RadioButton
    Public WithEvents RdBtn_Network As System.Windows.Forms.RadioButton
    Public WithEvents RdBtn_Serial As System.Windows.Forms.RadioButton
    Friend WithEvents NumUpDwn_MBPort As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ms2_Ser As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms1_Ser As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_TimeOut_Ser As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_ScnInterval_Ser As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Repeat_Ser As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Repeat_Ser As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_TimeOut_Ser As System.Windows.Forms.Label
    Friend WithEvents Lbl_DevID_Ser As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_DevID_Ser As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ScnInterval_Ser As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms2_Tcp As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms1_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_TimeOut_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_ScnInterval_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Repeat_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Repeat_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_TimeOut_Tcp As System.Windows.Forms.Label
    Friend WithEvents Lbl_DevID_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_DevID_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ScnInterval_Tcp As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms2_Usb As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms1_Usb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_TimeOut_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_ScnInterval_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Repeat_Usb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Repeat_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_TimeOut_Usb As System.Windows.Forms.Label
    Friend WithEvents Lbl_DevID_Usb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_DevID_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ScnInterval_Usb As System.Windows.Forms.Label
    Friend WithEvents TxtBx_ConMngr_MbIpAdr As System.Windows.Forms.TextBox
    Friend WithEvents Lbl_ms3_Tcp As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_NetworkDly_Tcp As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_NetworkDly_Tcp As System.Windows.Forms.Label
    Friend WithEvents Lbl_ms3_Usb As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_PcktDly_Usb As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_PcktDly_Usb As System.Windows.Forms.Label
    Friend WithEvents ChckBox_ScadaCancel As System.Windows.Forms.CheckBox
    Public WithEvents RdBtn_Scada As System.Windows.Forms.RadioButton
    Friend WithEvents GrpBx_Scada As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_TimeOut_Scada As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Repeat_Scada As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents NmUpDown_DevID_Scada As System.Windows.Forms.NumericUpDown
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_ScadaScanUnit As System.Windows.Forms.Label
    Friend WithEvents Nm_ScadaScan As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_ScadaScan As System.Windows.Forms.Label

End Class
End Namespace
