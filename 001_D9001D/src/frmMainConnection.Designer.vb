Namespace D9001D
Partial Class frmMainConnection
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Me.Lbl_ms3_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_NetworkDly_Tcp = New System.Windows.Forms.NumericUpDown
        Me.Lbl_NetworkDly_Tcp = New System.Windows.Forms.Label
        Me.Lbl_ms2_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_TimeOut_Tcp = New System.Windows.Forms.NumericUpDown
        Me.GrpBx_Con = New System.Windows.Forms.GroupBox
        Me.RdBtn_WebScada = New System.Windows.Forms.RadioButton
        Me.Btn_Connect = New System.Windows.Forms.Button
        Me.btn_Return = New System.Windows.Forms.Button
        Me.RdBtn_Scada = New System.Windows.Forms.RadioButton
        Me.ChckBox_ScadaCancel = New System.Windows.Forms.CheckBox
        Me.RdBtn_Usb = New System.Windows.Forms.RadioButton
        Me.RdBtn_Network = New System.Windows.Forms.RadioButton
        Me.Btn_Disconnect = New System.Windows.Forms.Button
        Me.RdBtn_Serial = New System.Windows.Forms.RadioButton
        Me.GrpBx_Serail = New System.Windows.Forms.GroupBox
        Me.TblLytPnl_Serial_2 = New System.Windows.Forms.TableLayoutPanel
        Me.Lbl_DevID_Ser = New System.Windows.Forms.Label
        Me.Lbl_ScnInterval_Ser = New System.Windows.Forms.Label
        Me.Lbl_ms2_Ser = New System.Windows.Forms.Label
        Me.Lbl_TimeOut_Ser = New System.Windows.Forms.Label
        Me.Lbl_ms1_Ser = New System.Windows.Forms.Label
        Me.Lbl_Repeat_Ser = New System.Windows.Forms.Label
        Me.NumUpDwn_Repeat_Ser = New System.Windows.Forms.NumericUpDown
        Me.NumUpDwn_TimeOut_Ser = New System.Windows.Forms.NumericUpDown
        Me.NumUpDwn_DevID_Ser = New System.Windows.Forms.NumericUpDown
        Me.NumUpDwn_ScnInterval_Ser = New System.Windows.Forms.NumericUpDown
        Me.TblLytPnl_Serial_1 = New System.Windows.Forms.TableLayoutPanel
        Me.Lbl_ComPort = New System.Windows.Forms.Label
        Me.Lbl_Baud = New System.Windows.Forms.Label
        Me.Lbl_Parity = New System.Windows.Forms.Label
        Me.CmbBx_ComPort = New System.Windows.Forms.ComboBox
        Me.CmbBx_Baud = New System.Windows.Forms.ComboBox
        Me.CmbBx_Parity = New System.Windows.Forms.ComboBox
        Me.ChckBx_RTS = New System.Windows.Forms.CheckBox
        Me.ChckBx_DTR = New System.Windows.Forms.CheckBox
        Me.GrpBx_ScadaWeb = New System.Windows.Forms.GroupBox
        Me.TblLytPnl_WebScada_2 = New System.Windows.Forms.TableLayoutPanel
        Me.Label1 = New System.Windows.Forms.Label
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown
        Me.Label12 = New System.Windows.Forms.Label
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown
        Me.TblLytPnl_WebScada_1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label8 = New System.Windows.Forms.Label
        Me.Txt_ScadaIPAddr = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.Txt_ScadaUniqID = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown
        Me.Label11 = New System.Windows.Forms.Label
        Me.GrpBx_Network = New System.Windows.Forms.GroupBox
        Me.TblLytPnl_TCPIP_2 = New System.Windows.Forms.TableLayoutPanel
        Me.Lbl_DevID_Tcp = New System.Windows.Forms.Label
        Me.Lbl_ScnInterval_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_DevID_Tcp = New System.Windows.Forms.NumericUpDown
        Me.NumUpDwn_ScnInterval_Tcp = New System.Windows.Forms.NumericUpDown
        Me.Lbl_ms1_Tcp = New System.Windows.Forms.Label
        Me.TblLytPnl_TCPIP_1 = New System.Windows.Forms.TableLayoutPanel
        Me.Lbl_IPAddr = New System.Windows.Forms.Label
        Me.Lbl_MBPort = New System.Windows.Forms.Label
        Me.NumUpDwn_MBPort = New System.Windows.Forms.NumericUpDown
        Me.TxtBx_ConMngr_MbIpAdr = New System.Windows.Forms.TextBox
        Me.Lbl_Repeat_Tcp = New System.Windows.Forms.Label
        Me.NumUpDwn_Repeat_Tcp = New System.Windows.Forms.NumericUpDown
        Me.Lbl_TimeOut_Tcp = New System.Windows.Forms.Label
        Me.GrpBx_Scada = New System.Windows.Forms.GroupBox
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel
        Me.Label7 = New System.Windows.Forms.Label
        Me.NmUpDown_DevID_Scada = New System.Windows.Forms.NumericUpDown
        Me.Label3 = New System.Windows.Forms.Label
        Me.NumUpDwn_ScanInterval_Scada = New System.Windows.Forms.NumericUpDown
        Me.Label6 = New System.Windows.Forms.Label
        Me.GrpBx_Usb = New System.Windows.Forms.GroupBox
        Me.TblLytPnl_Usb_1 = New System.Windows.Forms.TableLayoutPanel
        Me.Lbl_DevID_Usb = New System.Windows.Forms.Label
        Me.Lbl_ScnInterval_Usb = New System.Windows.Forms.Label
        Me.NumUpDwn_DevID_Usb = New System.Windows.Forms.NumericUpDown
        Me.NumUpDwn_ScnInterval_Usb = New System.Windows.Forms.NumericUpDown
        Me.Lbl_ms1_Usb = New System.Windows.Forms.Label
        Me.Lbl_ms3_Usb = New System.Windows.Forms.Label
        Me.NumUpDwn_PcktDly_Usb = New System.Windows.Forms.NumericUpDown
        Me.Lbl_PcktDly_Usb = New System.Windows.Forms.Label
        Me.Lbl_ms2_Usb = New System.Windows.Forms.Label
        Me.NumUpDwn_TimeOut_Usb = New System.Windows.Forms.NumericUpDown
        Me.Lbl_Repeat_Usb = New System.Windows.Forms.Label
        Me.NumUpDwn_Repeat_Usb = New System.Windows.Forms.NumericUpDown
        Me.Lbl_TimeOut_Usb = New System.Windows.Forms.Label
        Me.StsStrp_ConFrm = New System.Windows.Forms.StatusStrip
        Me.TlStrpStsLbl_ConStatus = New System.Windows.Forms.ToolStripStatusLabel
        Me.TlStrp_Status = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TlStrp_DataState = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TlStrp_TX = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel4 = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TlStrp_RX = New System.Windows.Forms.ToolStripStatusLabel
        Me.TlStrp_Progress = New System.Windows.Forms.ToolStripProgressBar
        Me.btn_Close = New System.Windows.Forms.Button
        Me.GrpBx_Con_List = New System.Windows.Forms.GroupBox
        Me.DtGridVw_ConnList = New System.Windows.Forms.DataGridView
        Me.Col_ConnName = New System.Windows.Forms.DataGridViewTextBoxColumn
        Me.Btn_SaveConnInfo = New System.Windows.Forms.Button
        Me.ContextMenuStripConnEdit = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItemDelete = New System.Windows.Forms.ToolStripMenuItem
        CType(Me.NumUpDwn_NetworkDly_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TimeOut_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Con.SuspendLayout()
        Me.GrpBx_Serail.SuspendLayout()
        Me.TblLytPnl_Serial_2.SuspendLayout()
        CType(Me.NumUpDwn_Repeat_Ser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TimeOut_Ser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_DevID_Ser, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ScnInterval_Ser, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TblLytPnl_Serial_1.SuspendLayout()
        Me.GrpBx_ScadaWeb.SuspendLayout()
        Me.TblLytPnl_WebScada_2.SuspendLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TblLytPnl_WebScada_1.SuspendLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Network.SuspendLayout()
        Me.TblLytPnl_TCPIP_2.SuspendLayout()
        CType(Me.NumUpDwn_DevID_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ScnInterval_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TblLytPnl_TCPIP_1.SuspendLayout()
        CType(Me.NumUpDwn_MBPort, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Repeat_Tcp, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Scada.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        CType(Me.NmUpDown_DevID_Scada, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ScanInterval_Scada, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Usb.SuspendLayout()
        Me.TblLytPnl_Usb_1.SuspendLayout()
        CType(Me.NumUpDwn_DevID_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_ScnInterval_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_PcktDly_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_TimeOut_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_Repeat_Usb, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.StsStrp_ConFrm.SuspendLayout()
        Me.GrpBx_Con_List.SuspendLayout()
        CType(Me.DtGridVw_ConnList, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ContextMenuStripConnEdit.SuspendLayout()
        Me.SuspendLayout()
        '
        'Lbl_ms3_Tcp
        '
        Me.Lbl_ms3_Tcp.AutoSize = True
        Me.Lbl_ms3_Tcp.Location = New System.Drawing.Point(473, 155)
        Me.Lbl_ms3_Tcp.Name = "Lbl_ms3_Tcp"
        Me.Lbl_ms3_Tcp.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms3_Tcp.TabIndex = 74
        Me.Lbl_ms3_Tcp.Text = "ms"
        Me.Lbl_ms3_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_ms3_Tcp.Visible = False
        '
        'NumUpDwn_NetworkDly_Tcp
        '
        Me.NumUpDwn_NetworkDly_Tcp.Location = New System.Drawing.Point(388, 152)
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
        Me.Lbl_NetworkDly_Tcp.Location = New System.Drawing.Point(253, 155)
        Me.Lbl_NetworkDly_Tcp.Name = "Lbl_NetworkDly_Tcp"
        Me.Lbl_NetworkDly_Tcp.Size = New System.Drawing.Size(120, 13)
        Me.Lbl_NetworkDly_Tcp.TabIndex = 72
        Me.Lbl_NetworkDly_Tcp.Text = "Network Packet Delay :"
        Me.Lbl_NetworkDly_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_NetworkDly_Tcp.Visible = False
        '
        'Lbl_ms2_Tcp
        '
        Me.Lbl_ms2_Tcp.AutoSize = True
        Me.Lbl_ms2_Tcp.Location = New System.Drawing.Point(202, 130)
        Me.Lbl_ms2_Tcp.Name = "Lbl_ms2_Tcp"
        Me.Lbl_ms2_Tcp.Size = New System.Drawing.Size(20, 13)
        Me.Lbl_ms2_Tcp.TabIndex = 70
        Me.Lbl_ms2_Tcp.Text = "ms"
        Me.Lbl_ms2_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Lbl_ms2_Tcp.Visible = False
        '
        'NumUpDwn_TimeOut_Tcp
        '
        Me.NumUpDwn_TimeOut_Tcp.Location = New System.Drawing.Point(117, 127)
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
        'GrpBx_Con
        '
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_WebScada)
        Me.GrpBx_Con.Controls.Add(Me.Btn_Connect)
        Me.GrpBx_Con.Controls.Add(Me.btn_Return)
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_Scada)
        Me.GrpBx_Con.Controls.Add(Me.ChckBox_ScadaCancel)
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_Usb)
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_Network)
        Me.GrpBx_Con.Controls.Add(Me.Btn_Disconnect)
        Me.GrpBx_Con.Controls.Add(Me.RdBtn_Serial)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_Serail)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_ScadaWeb)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_Network)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_Scada)
        Me.GrpBx_Con.Controls.Add(Me.GrpBx_Usb)
        Me.GrpBx_Con.Location = New System.Drawing.Point(12, 39)
        Me.GrpBx_Con.Name = "GrpBx_Con"
        Me.GrpBx_Con.Size = New System.Drawing.Size(654, 322)
        Me.GrpBx_Con.TabIndex = 13
        Me.GrpBx_Con.TabStop = False
        '
        'RdBtn_WebScada
        '
        Me.RdBtn_WebScada.Location = New System.Drawing.Point(387, 50)
        Me.RdBtn_WebScada.Name = "RdBtn_WebScada"
        Me.RdBtn_WebScada.Size = New System.Drawing.Size(108, 20)
        Me.RdBtn_WebScada.TabIndex = 16
        Me.RdBtn_WebScada.Text = "Rainbow Scada"
        Me.RdBtn_WebScada.UseVisualStyleBackColor = True
        '
        'Btn_Connect
        '
        Me.Btn_Connect.Location = New System.Drawing.Point(520, 19)
        Me.Btn_Connect.Name = "Btn_Connect"
        Me.Btn_Connect.Size = New System.Drawing.Size(100, 30)
        Me.Btn_Connect.TabIndex = 11
        Me.Btn_Connect.Text = "Connect"
        Me.Btn_Connect.UseVisualStyleBackColor = True
        '
        'btn_Return
        '
        Me.btn_Return.Location = New System.Drawing.Point(520, 91)
        Me.btn_Return.Name = "btn_Return"
        Me.btn_Return.Size = New System.Drawing.Size(100, 30)
        Me.btn_Return.TabIndex = 15
        Me.btn_Return.Text = "Work Offline"
        Me.btn_Return.UseVisualStyleBackColor = True
        '
        'RdBtn_Scada
        '
        Me.RdBtn_Scada.Location = New System.Drawing.Point(276, 50)
        Me.RdBtn_Scada.Name = "RdBtn_Scada"
        Me.RdBtn_Scada.Size = New System.Drawing.Size(108, 20)
        Me.RdBtn_Scada.TabIndex = 14
        Me.RdBtn_Scada.Text = "Static Scada"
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
        'Btn_Disconnect
        '
        Me.Btn_Disconnect.Location = New System.Drawing.Point(520, 55)
        Me.Btn_Disconnect.Name = "Btn_Disconnect"
        Me.Btn_Disconnect.Size = New System.Drawing.Size(100, 30)
        Me.Btn_Disconnect.TabIndex = 12
        Me.Btn_Disconnect.Text = "Disconnect"
        Me.Btn_Disconnect.UseVisualStyleBackColor = True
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
        'GrpBx_Serail
        '
        Me.GrpBx_Serail.Controls.Add(Me.TblLytPnl_Serial_2)
        Me.GrpBx_Serail.Controls.Add(Me.TblLytPnl_Serial_1)
        Me.GrpBx_Serail.Controls.Add(Me.ChckBx_RTS)
        Me.GrpBx_Serail.Controls.Add(Me.ChckBx_DTR)
        Me.GrpBx_Serail.Location = New System.Drawing.Point(20, 127)
        Me.GrpBx_Serail.Name = "GrpBx_Serail"
        Me.GrpBx_Serail.Size = New System.Drawing.Size(600, 180)
        Me.GrpBx_Serail.TabIndex = 2
        Me.GrpBx_Serail.TabStop = False
        Me.GrpBx_Serail.Text = "Serial Port"
        '
        'TblLytPnl_Serial_2
        '
        Me.TblLytPnl_Serial_2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TblLytPnl_Serial_2.ColumnCount = 3
        Me.TblLytPnl_Serial_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 55.0!))
        Me.TblLytPnl_Serial_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 30.0!))
        Me.TblLytPnl_Serial_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TblLytPnl_Serial_2.Controls.Add(Me.Lbl_DevID_Ser, 0, 0)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.Lbl_ScnInterval_Ser, 0, 1)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.Lbl_ms2_Ser, 2, 2)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.Lbl_TimeOut_Ser, 0, 2)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.Lbl_ms1_Ser, 2, 1)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.Lbl_Repeat_Ser, 0, 3)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.NumUpDwn_Repeat_Ser, 1, 3)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.NumUpDwn_TimeOut_Ser, 1, 2)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.NumUpDwn_DevID_Ser, 1, 0)
        Me.TblLytPnl_Serial_2.Controls.Add(Me.NumUpDwn_ScnInterval_Ser, 1, 1)
        Me.TblLytPnl_Serial_2.Location = New System.Drawing.Point(320, 40)
        Me.TblLytPnl_Serial_2.Name = "TblLytPnl_Serial_2"
        Me.TblLytPnl_Serial_2.RowCount = 4
        Me.TblLytPnl_Serial_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Serial_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Serial_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Serial_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_Serial_2.Size = New System.Drawing.Size(250, 120)
        Me.TblLytPnl_Serial_2.TabIndex = 28
        '
        'Lbl_DevID_Ser
        '
        Me.Lbl_DevID_Ser.AutoSize = True
        Me.Lbl_DevID_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_DevID_Ser.Location = New System.Drawing.Point(6, 3)
        Me.Lbl_DevID_Ser.Name = "Lbl_DevID_Ser"
        Me.Lbl_DevID_Ser.Size = New System.Drawing.Size(124, 26)
        Me.Lbl_DevID_Ser.TabIndex = 19
        Me.Lbl_DevID_Ser.Text = "Device Addres :"
        Me.Lbl_DevID_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_ScnInterval_Ser
        '
        Me.Lbl_ScnInterval_Ser.AutoSize = True
        Me.Lbl_ScnInterval_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ScnInterval_Ser.Location = New System.Drawing.Point(6, 32)
        Me.Lbl_ScnInterval_Ser.Name = "Lbl_ScnInterval_Ser"
        Me.Lbl_ScnInterval_Ser.Size = New System.Drawing.Size(124, 26)
        Me.Lbl_ScnInterval_Ser.TabIndex = 17
        Me.Lbl_ScnInterval_Ser.Text = "Scan Interval :"
        Me.Lbl_ScnInterval_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_ms2_Ser
        '
        Me.Lbl_ms2_Ser.AutoSize = True
        Me.Lbl_ms2_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ms2_Ser.Location = New System.Drawing.Point(213, 61)
        Me.Lbl_ms2_Ser.Name = "Lbl_ms2_Ser"
        Me.Lbl_ms2_Ser.Size = New System.Drawing.Size(31, 26)
        Me.Lbl_ms2_Ser.TabIndex = 26
        Me.Lbl_ms2_Ser.Text = "ms"
        Me.Lbl_ms2_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_TimeOut_Ser
        '
        Me.Lbl_TimeOut_Ser.AutoSize = True
        Me.Lbl_TimeOut_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_TimeOut_Ser.Location = New System.Drawing.Point(6, 61)
        Me.Lbl_TimeOut_Ser.Name = "Lbl_TimeOut_Ser"
        Me.Lbl_TimeOut_Ser.Size = New System.Drawing.Size(124, 26)
        Me.Lbl_TimeOut_Ser.TabIndex = 20
        Me.Lbl_TimeOut_Ser.Text = "Timeout :"
        Me.Lbl_TimeOut_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_ms1_Ser
        '
        Me.Lbl_ms1_Ser.AutoSize = True
        Me.Lbl_ms1_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ms1_Ser.Location = New System.Drawing.Point(213, 32)
        Me.Lbl_ms1_Ser.Name = "Lbl_ms1_Ser"
        Me.Lbl_ms1_Ser.Size = New System.Drawing.Size(31, 26)
        Me.Lbl_ms1_Ser.TabIndex = 25
        Me.Lbl_ms1_Ser.Text = "ms"
        Me.Lbl_ms1_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'Lbl_Repeat_Ser
        '
        Me.Lbl_Repeat_Ser.AutoSize = True
        Me.Lbl_Repeat_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Repeat_Ser.Location = New System.Drawing.Point(6, 90)
        Me.Lbl_Repeat_Ser.Name = "Lbl_Repeat_Ser"
        Me.Lbl_Repeat_Ser.Size = New System.Drawing.Size(124, 27)
        Me.Lbl_Repeat_Ser.TabIndex = 22
        Me.Lbl_Repeat_Ser.Text = "Number of Repeat :"
        Me.Lbl_Repeat_Ser.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_Repeat_Ser
        '
        Me.NumUpDwn_Repeat_Ser.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_Serial_Repeats", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_Repeat_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumUpDwn_Repeat_Ser.Location = New System.Drawing.Point(139, 93)
        Me.NumUpDwn_Repeat_Ser.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_Repeat_Ser.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_Repeat_Ser.Name = "NumUpDwn_Repeat_Ser"
        Me.NumUpDwn_Repeat_Ser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_Repeat_Ser.Size = New System.Drawing.Size(65, 20)
        Me.NumUpDwn_Repeat_Ser.TabIndex = 21
        Me.NumUpDwn_Repeat_Ser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_Repeat_Ser.Value = My.MySettings.Default.ConMngr_Serial_Repeats
        '
        'NumUpDwn_TimeOut_Ser
        '
        Me.NumUpDwn_TimeOut_Ser.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_Serial_Timeout", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_TimeOut_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumUpDwn_TimeOut_Ser.Location = New System.Drawing.Point(139, 64)
        Me.NumUpDwn_TimeOut_Ser.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Ser.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_TimeOut_Ser.Name = "NumUpDwn_TimeOut_Ser"
        Me.NumUpDwn_TimeOut_Ser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_TimeOut_Ser.Size = New System.Drawing.Size(65, 20)
        Me.NumUpDwn_TimeOut_Ser.TabIndex = 24
        Me.NumUpDwn_TimeOut_Ser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_TimeOut_Ser.Value = My.MySettings.Default.ConMngr_Serial_Timeout
        '
        'NumUpDwn_DevID_Ser
        '
        Me.NumUpDwn_DevID_Ser.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_DevAddr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_DevID_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumUpDwn_DevID_Ser.Location = New System.Drawing.Point(139, 6)
        Me.NumUpDwn_DevID_Ser.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumUpDwn_DevID_Ser.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_DevID_Ser.Name = "NumUpDwn_DevID_Ser"
        Me.NumUpDwn_DevID_Ser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_DevID_Ser.Size = New System.Drawing.Size(65, 20)
        Me.NumUpDwn_DevID_Ser.TabIndex = 18
        Me.NumUpDwn_DevID_Ser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DevID_Ser.Value = My.MySettings.Default.ConMngr_USB_DevAddr
        '
        'NumUpDwn_ScnInterval_Ser
        '
        Me.NumUpDwn_ScnInterval_Ser.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_ScanInterval", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_ScnInterval_Ser.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumUpDwn_ScnInterval_Ser.Location = New System.Drawing.Point(139, 35)
        Me.NumUpDwn_ScnInterval_Ser.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Ser.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Ser.Name = "NumUpDwn_ScnInterval_Ser"
        Me.NumUpDwn_ScnInterval_Ser.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_ScnInterval_Ser.Size = New System.Drawing.Size(65, 20)
        Me.NumUpDwn_ScnInterval_Ser.TabIndex = 23
        Me.NumUpDwn_ScnInterval_Ser.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ScnInterval_Ser.Value = My.MySettings.Default.ConMngr_USB_ScanInterval
        '
        'TblLytPnl_Serial_1
        '
        Me.TblLytPnl_Serial_1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TblLytPnl_Serial_1.ColumnCount = 2
        Me.TblLytPnl_Serial_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Serial_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Serial_1.Controls.Add(Me.Lbl_ComPort, 0, 0)
        Me.TblLytPnl_Serial_1.Controls.Add(Me.Lbl_Baud, 0, 1)
        Me.TblLytPnl_Serial_1.Controls.Add(Me.Lbl_Parity, 0, 2)
        Me.TblLytPnl_Serial_1.Controls.Add(Me.CmbBx_ComPort, 1, 0)
        Me.TblLytPnl_Serial_1.Controls.Add(Me.CmbBx_Baud, 1, 1)
        Me.TblLytPnl_Serial_1.Controls.Add(Me.CmbBx_Parity, 1, 2)
        Me.TblLytPnl_Serial_1.Location = New System.Drawing.Point(25, 40)
        Me.TblLytPnl_Serial_1.Name = "TblLytPnl_Serial_1"
        Me.TblLytPnl_Serial_1.RowCount = 3
        Me.TblLytPnl_Serial_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Serial_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33!))
        Me.TblLytPnl_Serial_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.34!))
        Me.TblLytPnl_Serial_1.Size = New System.Drawing.Size(210, 90)
        Me.TblLytPnl_Serial_1.TabIndex = 27
        '
        'Lbl_ComPort
        '
        Me.Lbl_ComPort.AutoSize = True
        Me.Lbl_ComPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ComPort.Location = New System.Drawing.Point(6, 3)
        Me.Lbl_ComPort.Name = "Lbl_ComPort"
        Me.Lbl_ComPort.Size = New System.Drawing.Size(94, 25)
        Me.Lbl_ComPort.TabIndex = 1
        Me.Lbl_ComPort.Text = "Com Port :"
        Me.Lbl_ComPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Baud
        '
        Me.Lbl_Baud.AutoSize = True
        Me.Lbl_Baud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Baud.Location = New System.Drawing.Point(6, 31)
        Me.Lbl_Baud.Name = "Lbl_Baud"
        Me.Lbl_Baud.Size = New System.Drawing.Size(94, 25)
        Me.Lbl_Baud.TabIndex = 3
        Me.Lbl_Baud.Text = "Baud Rate :"
        Me.Lbl_Baud.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_Parity
        '
        Me.Lbl_Parity.AutoSize = True
        Me.Lbl_Parity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_Parity.Location = New System.Drawing.Point(6, 59)
        Me.Lbl_Parity.Name = "Lbl_Parity"
        Me.Lbl_Parity.Size = New System.Drawing.Size(94, 28)
        Me.Lbl_Parity.TabIndex = 5
        Me.Lbl_Parity.Text = "Parity :"
        Me.Lbl_Parity.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'CmbBx_ComPort
        '
        Me.CmbBx_ComPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbBx_ComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_ComPort.FormattingEnabled = True
        Me.CmbBx_ComPort.Location = New System.Drawing.Point(109, 6)
        Me.CmbBx_ComPort.Name = "CmbBx_ComPort"
        Me.CmbBx_ComPort.Size = New System.Drawing.Size(95, 21)
        Me.CmbBx_ComPort.TabIndex = 0
        '
        'CmbBx_Baud
        '
        Me.CmbBx_Baud.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbBx_Baud.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Baud.FormattingEnabled = True
        Me.CmbBx_Baud.Items.AddRange(New Object() {"2400", "4800", "9600", "19200", "38400", "57600", "115200"})
        Me.CmbBx_Baud.Location = New System.Drawing.Point(109, 34)
        Me.CmbBx_Baud.Name = "CmbBx_Baud"
        Me.CmbBx_Baud.Size = New System.Drawing.Size(95, 21)
        Me.CmbBx_Baud.TabIndex = 2
        '
        'CmbBx_Parity
        '
        Me.CmbBx_Parity.Dock = System.Windows.Forms.DockStyle.Fill
        Me.CmbBx_Parity.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_Parity.FormattingEnabled = True
        Me.CmbBx_Parity.Items.AddRange(New Object() {"None", "Odd", "Even"})
        Me.CmbBx_Parity.Location = New System.Drawing.Point(109, 62)
        Me.CmbBx_Parity.Name = "CmbBx_Parity"
        Me.CmbBx_Parity.Size = New System.Drawing.Size(95, 21)
        Me.CmbBx_Parity.TabIndex = 4
        '
        'ChckBx_RTS
        '
        Me.ChckBx_RTS.AutoSize = True
        Me.ChckBx_RTS.Checked = My.MySettings.Default.RTS_Chck_UsrSet
        Me.ChckBx_RTS.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "RTS_Chck_UsrSet", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.ChckBx_RTS.Location = New System.Drawing.Point(181, 138)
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
        Me.ChckBx_DTR.Location = New System.Drawing.Point(126, 138)
        Me.ChckBx_DTR.Name = "ChckBx_DTR"
        Me.ChckBx_DTR.Size = New System.Drawing.Size(49, 17)
        Me.ChckBx_DTR.TabIndex = 6
        Me.ChckBx_DTR.Text = "DTR"
        Me.ChckBx_DTR.UseVisualStyleBackColor = True
        '
        'GrpBx_ScadaWeb
        '
        Me.GrpBx_ScadaWeb.Controls.Add(Me.TblLytPnl_WebScada_2)
        Me.GrpBx_ScadaWeb.Controls.Add(Me.TblLytPnl_WebScada_1)
        Me.GrpBx_ScadaWeb.Controls.Add(Me.Label10)
        Me.GrpBx_ScadaWeb.Controls.Add(Me.NumericUpDown1)
        Me.GrpBx_ScadaWeb.Controls.Add(Me.Label11)
        Me.GrpBx_ScadaWeb.Location = New System.Drawing.Point(20, 127)
        Me.GrpBx_ScadaWeb.Name = "GrpBx_ScadaWeb"
        Me.GrpBx_ScadaWeb.Size = New System.Drawing.Size(600, 180)
        Me.GrpBx_ScadaWeb.TabIndex = 17
        Me.GrpBx_ScadaWeb.TabStop = False
        Me.GrpBx_ScadaWeb.Text = "Rainbow Scada"
        '
        'TblLytPnl_WebScada_2
        '
        Me.TblLytPnl_WebScada_2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TblLytPnl_WebScada_2.ColumnCount = 2
        Me.TblLytPnl_WebScada_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TblLytPnl_WebScada_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TblLytPnl_WebScada_2.Controls.Add(Me.Label1, 0, 1)
        Me.TblLytPnl_WebScada_2.Controls.Add(Me.NumericUpDown3, 0, 1)
        Me.TblLytPnl_WebScada_2.Controls.Add(Me.Label12, 0, 0)
        Me.TblLytPnl_WebScada_2.Controls.Add(Me.NumericUpDown2, 1, 0)
        Me.TblLytPnl_WebScada_2.Location = New System.Drawing.Point(370, 40)
        Me.TblLytPnl_WebScada_2.Name = "TblLytPnl_WebScada_2"
        Me.TblLytPnl_WebScada_2.RowCount = 2
        Me.TblLytPnl_WebScada_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_WebScada_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_WebScada_2.Size = New System.Drawing.Size(200, 60)
        Me.TblLytPnl_WebScada_2.TabIndex = 81
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label1.Location = New System.Drawing.Point(6, 31)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(108, 26)
        Me.Label1.TabIndex = 65
        Me.Label1.Text = "Modbus Port :"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown3
        '
        Me.NumericUpDown3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown3.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_TCP_Port", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown3.Location = New System.Drawing.Point(123, 34)
        Me.NumericUpDown3.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumericUpDown3.Name = "NumericUpDown3"
        Me.NumericUpDown3.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumericUpDown3.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown3.TabIndex = 64
        Me.NumericUpDown3.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown3.Value = My.MySettings.Default.ConMngr_TCP_Port
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label12.Location = New System.Drawing.Point(6, 3)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(108, 25)
        Me.Label12.TabIndex = 63
        Me.Label12.Text = "Device Addres :"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumericUpDown2
        '
        Me.NumericUpDown2.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_DevAddr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumericUpDown2.Location = New System.Drawing.Point(123, 6)
        Me.NumericUpDown2.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumericUpDown2.Name = "NumericUpDown2"
        Me.NumericUpDown2.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumericUpDown2.Size = New System.Drawing.Size(71, 20)
        Me.NumericUpDown2.TabIndex = 62
        Me.NumericUpDown2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown2.Value = My.MySettings.Default.ConMngr_USB_DevAddr
        '
        'TblLytPnl_WebScada_1
        '
        Me.TblLytPnl_WebScada_1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TblLytPnl_WebScada_1.ColumnCount = 3
        Me.TblLytPnl_WebScada_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.TblLytPnl_WebScada_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 15.0!))
        Me.TblLytPnl_WebScada_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TblLytPnl_WebScada_1.Controls.Add(Me.Label4, 1, 1)
        Me.TblLytPnl_WebScada_1.Controls.Add(Me.Label8, 0, 0)
        Me.TblLytPnl_WebScada_1.Controls.Add(Me.Txt_ScadaIPAddr, 2, 1)
        Me.TblLytPnl_WebScada_1.Controls.Add(Me.Label9, 0, 1)
        Me.TblLytPnl_WebScada_1.Controls.Add(Me.Txt_ScadaUniqID, 1, 0)
        Me.TblLytPnl_WebScada_1.Location = New System.Drawing.Point(25, 40)
        Me.TblLytPnl_WebScada_1.Name = "TblLytPnl_WebScada_1"
        Me.TblLytPnl_WebScada_1.RowCount = 2
        Me.TblLytPnl_WebScada_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_WebScada_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_WebScada_1.Size = New System.Drawing.Size(320, 60)
        Me.TblLytPnl_WebScada_1.TabIndex = 80
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label4.Location = New System.Drawing.Point(86, 31)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 26)
        Me.Label4.TabIndex = 79
        Me.Label4.Text = "http://"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label8.Location = New System.Drawing.Point(6, 3)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(71, 25)
        Me.Label8.TabIndex = 74
        Me.Label8.Text = "Unique ID :"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_ScadaIPAddr
        '
        Me.Txt_ScadaIPAddr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_ScadaIPAddr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txt_ScadaIPAddr.Location = New System.Drawing.Point(135, 34)
        Me.Txt_ScadaIPAddr.Name = "Txt_ScadaIPAddr"
        Me.Txt_ScadaIPAddr.Size = New System.Drawing.Size(179, 20)
        Me.Txt_ScadaIPAddr.TabIndex = 77
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label9.Location = New System.Drawing.Point(6, 31)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(71, 26)
        Me.Label9.TabIndex = 72
        Me.Label9.Text = "URL :"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Txt_ScadaUniqID
        '
        Me.Txt_ScadaUniqID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Txt_ScadaUniqID.CharacterCasing = System.Windows.Forms.CharacterCasing.Upper
        Me.TblLytPnl_WebScada_1.SetColumnSpan(Me.Txt_ScadaUniqID, 2)
        Me.Txt_ScadaUniqID.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Txt_ScadaUniqID.Location = New System.Drawing.Point(86, 6)
        Me.Txt_ScadaUniqID.MaxLength = 24
        Me.Txt_ScadaUniqID.Name = "Txt_ScadaUniqID"
        Me.Txt_ScadaUniqID.Size = New System.Drawing.Size(228, 20)
        Me.Txt_ScadaUniqID.TabIndex = 78
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(473, 142)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(20, 13)
        Me.Label10.TabIndex = 70
        Me.Label10.Text = "ms"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label10.Visible = False
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_ScanInterval", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown1.Location = New System.Drawing.Point(388, 139)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {900000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown1.Name = "NumericUpDown1"
        Me.NumericUpDown1.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumericUpDown1.Size = New System.Drawing.Size(70, 20)
        Me.NumericUpDown1.TabIndex = 68
        Me.NumericUpDown1.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumericUpDown1.Value = My.MySettings.Default.ConMngr_USB_ScanInterval
        Me.NumericUpDown1.Visible = False
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(297, 142)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(76, 13)
        Me.Label11.TabIndex = 64
        Me.Label11.Text = "Scan Interval :"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label11.Visible = False
        '
        'GrpBx_Network
        '
        Me.GrpBx_Network.Controls.Add(Me.TblLytPnl_TCPIP_2)
        Me.GrpBx_Network.Controls.Add(Me.TblLytPnl_TCPIP_1)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_ms3_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_NetworkDly_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_NetworkDly_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_ms2_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_TimeOut_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_Repeat_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.NumUpDwn_Repeat_Tcp)
        Me.GrpBx_Network.Controls.Add(Me.Lbl_TimeOut_Tcp)
        Me.GrpBx_Network.Location = New System.Drawing.Point(20, 127)
        Me.GrpBx_Network.Name = "GrpBx_Network"
        Me.GrpBx_Network.Size = New System.Drawing.Size(600, 180)
        Me.GrpBx_Network.TabIndex = 10
        Me.GrpBx_Network.TabStop = False
        Me.GrpBx_Network.Text = "TCP/IP"
        '
        'TblLytPnl_TCPIP_2
        '
        Me.TblLytPnl_TCPIP_2.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TblLytPnl_TCPIP_2.ColumnCount = 3
        Me.TblLytPnl_TCPIP_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 47.0!))
        Me.TblLytPnl_TCPIP_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TblLytPnl_TCPIP_2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 13.0!))
        Me.TblLytPnl_TCPIP_2.Controls.Add(Me.Lbl_DevID_Tcp, 0, 0)
        Me.TblLytPnl_TCPIP_2.Controls.Add(Me.Lbl_ScnInterval_Tcp, 0, 1)
        Me.TblLytPnl_TCPIP_2.Controls.Add(Me.NumUpDwn_DevID_Tcp, 1, 0)
        Me.TblLytPnl_TCPIP_2.Controls.Add(Me.NumUpDwn_ScnInterval_Tcp, 1, 1)
        Me.TblLytPnl_TCPIP_2.Controls.Add(Me.Lbl_ms1_Tcp, 2, 1)
        Me.TblLytPnl_TCPIP_2.Location = New System.Drawing.Point(320, 40)
        Me.TblLytPnl_TCPIP_2.Name = "TblLytPnl_TCPIP_2"
        Me.TblLytPnl_TCPIP_2.RowCount = 2
        Me.TblLytPnl_TCPIP_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_TCPIP_2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_TCPIP_2.Size = New System.Drawing.Size(220, 60)
        Me.TblLytPnl_TCPIP_2.TabIndex = 76
        '
        'Lbl_DevID_Tcp
        '
        Me.Lbl_DevID_Tcp.AutoSize = True
        Me.Lbl_DevID_Tcp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_DevID_Tcp.Location = New System.Drawing.Point(6, 3)
        Me.Lbl_DevID_Tcp.Name = "Lbl_DevID_Tcp"
        Me.Lbl_DevID_Tcp.Size = New System.Drawing.Size(91, 25)
        Me.Lbl_DevID_Tcp.TabIndex = 63
        Me.Lbl_DevID_Tcp.Text = "Device Addres :"
        Me.Lbl_DevID_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_ScnInterval_Tcp
        '
        Me.Lbl_ScnInterval_Tcp.AutoSize = True
        Me.Lbl_ScnInterval_Tcp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ScnInterval_Tcp.Location = New System.Drawing.Point(6, 31)
        Me.Lbl_ScnInterval_Tcp.Name = "Lbl_ScnInterval_Tcp"
        Me.Lbl_ScnInterval_Tcp.Size = New System.Drawing.Size(91, 26)
        Me.Lbl_ScnInterval_Tcp.TabIndex = 61
        Me.Lbl_ScnInterval_Tcp.Text = "Scan Interval :"
        Me.Lbl_ScnInterval_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_DevID_Tcp
        '
        Me.NumUpDwn_DevID_Tcp.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_DevAddr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_DevID_Tcp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumUpDwn_DevID_Tcp.Location = New System.Drawing.Point(106, 6)
        Me.NumUpDwn_DevID_Tcp.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumUpDwn_DevID_Tcp.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_DevID_Tcp.Name = "NumUpDwn_DevID_Tcp"
        Me.NumUpDwn_DevID_Tcp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_DevID_Tcp.Size = New System.Drawing.Size(77, 20)
        Me.NumUpDwn_DevID_Tcp.TabIndex = 62
        Me.NumUpDwn_DevID_Tcp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DevID_Tcp.Value = My.MySettings.Default.ConMngr_USB_DevAddr
        '
        'NumUpDwn_ScnInterval_Tcp
        '
        Me.NumUpDwn_ScnInterval_Tcp.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_ScanInterval", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_ScnInterval_Tcp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumUpDwn_ScnInterval_Tcp.Location = New System.Drawing.Point(106, 34)
        Me.NumUpDwn_ScnInterval_Tcp.Maximum = New Decimal(New Integer() {900000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Tcp.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Tcp.Name = "NumUpDwn_ScnInterval_Tcp"
        Me.NumUpDwn_ScnInterval_Tcp.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_ScnInterval_Tcp.Size = New System.Drawing.Size(77, 20)
        Me.NumUpDwn_ScnInterval_Tcp.TabIndex = 67
        Me.NumUpDwn_ScnInterval_Tcp.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ScnInterval_Tcp.Value = My.MySettings.Default.ConMngr_USB_ScanInterval
        '
        'Lbl_ms1_Tcp
        '
        Me.Lbl_ms1_Tcp.AutoSize = True
        Me.Lbl_ms1_Tcp.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ms1_Tcp.Location = New System.Drawing.Point(192, 31)
        Me.Lbl_ms1_Tcp.Name = "Lbl_ms1_Tcp"
        Me.Lbl_ms1_Tcp.Size = New System.Drawing.Size(22, 26)
        Me.Lbl_ms1_Tcp.TabIndex = 69
        Me.Lbl_ms1_Tcp.Text = "ms"
        Me.Lbl_ms1_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TblLytPnl_TCPIP_1
        '
        Me.TblLytPnl_TCPIP_1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TblLytPnl_TCPIP_1.ColumnCount = 2
        Me.TblLytPnl_TCPIP_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TblLytPnl_TCPIP_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TblLytPnl_TCPIP_1.Controls.Add(Me.Lbl_IPAddr, 0, 0)
        Me.TblLytPnl_TCPIP_1.Controls.Add(Me.Lbl_MBPort, 0, 1)
        Me.TblLytPnl_TCPIP_1.Controls.Add(Me.NumUpDwn_MBPort, 1, 1)
        Me.TblLytPnl_TCPIP_1.Controls.Add(Me.TxtBx_ConMngr_MbIpAdr, 1, 0)
        Me.TblLytPnl_TCPIP_1.Location = New System.Drawing.Point(25, 40)
        Me.TblLytPnl_TCPIP_1.Name = "TblLytPnl_TCPIP_1"
        Me.TblLytPnl_TCPIP_1.RowCount = 2
        Me.TblLytPnl_TCPIP_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_TCPIP_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_TCPIP_1.Size = New System.Drawing.Size(250, 60)
        Me.TblLytPnl_TCPIP_1.TabIndex = 75
        '
        'Lbl_IPAddr
        '
        Me.Lbl_IPAddr.AutoSize = True
        Me.Lbl_IPAddr.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_IPAddr.Location = New System.Drawing.Point(6, 3)
        Me.Lbl_IPAddr.Name = "Lbl_IPAddr"
        Me.Lbl_IPAddr.Size = New System.Drawing.Size(90, 25)
        Me.Lbl_IPAddr.TabIndex = 9
        Me.Lbl_IPAddr.Text = "IP Addres :"
        Me.Lbl_IPAddr.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_MBPort
        '
        Me.Lbl_MBPort.AutoSize = True
        Me.Lbl_MBPort.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_MBPort.Location = New System.Drawing.Point(6, 31)
        Me.Lbl_MBPort.Name = "Lbl_MBPort"
        Me.Lbl_MBPort.Size = New System.Drawing.Size(90, 26)
        Me.Lbl_MBPort.TabIndex = 6
        Me.Lbl_MBPort.Text = "Modbus Port :"
        Me.Lbl_MBPort.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_MBPort
        '
        Me.NumUpDwn_MBPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumUpDwn_MBPort.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_TCP_Port", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_MBPort.Location = New System.Drawing.Point(105, 34)
        Me.NumUpDwn_MBPort.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.NumUpDwn_MBPort.Name = "NumUpDwn_MBPort"
        Me.NumUpDwn_MBPort.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_MBPort.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_MBPort.TabIndex = 17
        Me.NumUpDwn_MBPort.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_MBPort.Value = My.MySettings.Default.ConMngr_TCP_Port
        '
        'TxtBx_ConMngr_MbIpAdr
        '
        Me.TxtBx_ConMngr_MbIpAdr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtBx_ConMngr_MbIpAdr.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "ConMngr_TCP_IPAddr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TxtBx_ConMngr_MbIpAdr.Location = New System.Drawing.Point(105, 6)
        Me.TxtBx_ConMngr_MbIpAdr.Name = "TxtBx_ConMngr_MbIpAdr"
        Me.TxtBx_ConMngr_MbIpAdr.Size = New System.Drawing.Size(139, 20)
        Me.TxtBx_ConMngr_MbIpAdr.TabIndex = 71
        Me.TxtBx_ConMngr_MbIpAdr.Text = My.MySettings.Default.ConMngr_TCP_IPAddr
        '
        'Lbl_Repeat_Tcp
        '
        Me.Lbl_Repeat_Tcp.AutoSize = True
        Me.Lbl_Repeat_Tcp.Location = New System.Drawing.Point(273, 130)
        Me.Lbl_Repeat_Tcp.Name = "Lbl_Repeat_Tcp"
        Me.Lbl_Repeat_Tcp.Size = New System.Drawing.Size(100, 13)
        Me.Lbl_Repeat_Tcp.TabIndex = 66
        Me.Lbl_Repeat_Tcp.Text = "Number of Repeat :"
        Me.Lbl_Repeat_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_Repeat_Tcp.Visible = False
        '
        'NumUpDwn_Repeat_Tcp
        '
        Me.NumUpDwn_Repeat_Tcp.Location = New System.Drawing.Point(388, 127)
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
        Me.Lbl_TimeOut_Tcp.Location = New System.Drawing.Point(51, 130)
        Me.Lbl_TimeOut_Tcp.Name = "Lbl_TimeOut_Tcp"
        Me.Lbl_TimeOut_Tcp.Size = New System.Drawing.Size(51, 13)
        Me.Lbl_TimeOut_Tcp.TabIndex = 64
        Me.Lbl_TimeOut_Tcp.Text = "Timeout :"
        Me.Lbl_TimeOut_Tcp.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Lbl_TimeOut_Tcp.Visible = False
        '
        'GrpBx_Scada
        '
        Me.GrpBx_Scada.Controls.Add(Me.TableLayoutPanel1)
        Me.GrpBx_Scada.Controls.Add(Me.Label3)
        Me.GrpBx_Scada.Controls.Add(Me.NumUpDwn_ScanInterval_Scada)
        Me.GrpBx_Scada.Controls.Add(Me.Label6)
        Me.GrpBx_Scada.Location = New System.Drawing.Point(20, 127)
        Me.GrpBx_Scada.Name = "GrpBx_Scada"
        Me.GrpBx_Scada.Size = New System.Drawing.Size(600, 180)
        Me.GrpBx_Scada.TabIndex = 15
        Me.GrpBx_Scada.TabStop = False
        Me.GrpBx_Scada.Text = "Static Scada"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 60.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 40.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.Label7, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.NmUpDown_DevID_Scada, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(25, 40)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(210, 30)
        Me.TableLayoutPanel1.TabIndex = 71
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Label7.Location = New System.Drawing.Point(6, 3)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(114, 24)
        Me.Label7.TabIndex = 63
        Me.Label7.Text = "Device Addres :"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NmUpDown_DevID_Scada
        '
        Me.NmUpDown_DevID_Scada.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_DevAddr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NmUpDown_DevID_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NmUpDown_DevID_Scada.Location = New System.Drawing.Point(129, 6)
        Me.NmUpDown_DevID_Scada.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NmUpDown_DevID_Scada.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NmUpDown_DevID_Scada.Name = "NmUpDown_DevID_Scada"
        Me.NmUpDown_DevID_Scada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NmUpDown_DevID_Scada.Size = New System.Drawing.Size(75, 20)
        Me.NmUpDown_DevID_Scada.TabIndex = 62
        Me.NmUpDown_DevID_Scada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NmUpDown_DevID_Scada.Value = My.MySettings.Default.ConMngr_USB_DevAddr
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(473, 142)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(20, 13)
        Me.Label3.TabIndex = 70
        Me.Label3.Text = "ms"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label3.Visible = False
        '
        'NumUpDwn_ScanInterval_Scada
        '
        Me.NumUpDwn_ScanInterval_Scada.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_ScanInterval", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_ScanInterval_Scada.Location = New System.Drawing.Point(388, 139)
        Me.NumUpDwn_ScanInterval_Scada.Maximum = New Decimal(New Integer() {900000, 0, 0, 0})
        Me.NumUpDwn_ScanInterval_Scada.Minimum = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumUpDwn_ScanInterval_Scada.Name = "NumUpDwn_ScanInterval_Scada"
        Me.NumUpDwn_ScanInterval_Scada.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_ScanInterval_Scada.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ScanInterval_Scada.TabIndex = 68
        Me.NumUpDwn_ScanInterval_Scada.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ScanInterval_Scada.Value = My.MySettings.Default.ConMngr_USB_ScanInterval
        Me.NumUpDwn_ScanInterval_Scada.Visible = False
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(297, 142)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(76, 13)
        Me.Label6.TabIndex = 64
        Me.Label6.Text = "Scan Interval :"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.Label6.Visible = False
        '
        'GrpBx_Usb
        '
        Me.GrpBx_Usb.Controls.Add(Me.TblLytPnl_Usb_1)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_ms3_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.NumUpDwn_PcktDly_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_PcktDly_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_ms2_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.NumUpDwn_TimeOut_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_Repeat_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.NumUpDwn_Repeat_Usb)
        Me.GrpBx_Usb.Controls.Add(Me.Lbl_TimeOut_Usb)
        Me.GrpBx_Usb.Location = New System.Drawing.Point(20, 127)
        Me.GrpBx_Usb.Name = "GrpBx_Usb"
        Me.GrpBx_Usb.Size = New System.Drawing.Size(600, 180)
        Me.GrpBx_Usb.TabIndex = 8
        Me.GrpBx_Usb.TabStop = False
        Me.GrpBx_Usb.Text = "Usb"
        '
        'TblLytPnl_Usb_1
        '
        Me.TblLytPnl_Usb_1.CellBorderStyle = System.Windows.Forms.TableLayoutPanelCellBorderStyle.OutsetPartial
        Me.TblLytPnl_Usb_1.ColumnCount = 3
        Me.TblLytPnl_Usb_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 49.0!))
        Me.TblLytPnl_Usb_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 35.0!))
        Me.TblLytPnl_Usb_1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 16.0!))
        Me.TblLytPnl_Usb_1.Controls.Add(Me.Lbl_DevID_Usb, 0, 0)
        Me.TblLytPnl_Usb_1.Controls.Add(Me.Lbl_ScnInterval_Usb, 0, 1)
        Me.TblLytPnl_Usb_1.Controls.Add(Me.NumUpDwn_DevID_Usb, 1, 0)
        Me.TblLytPnl_Usb_1.Controls.Add(Me.NumUpDwn_ScnInterval_Usb, 1, 1)
        Me.TblLytPnl_Usb_1.Controls.Add(Me.Lbl_ms1_Usb, 2, 1)
        Me.TblLytPnl_Usb_1.Location = New System.Drawing.Point(25, 40)
        Me.TblLytPnl_Usb_1.Name = "TblLytPnl_Usb_1"
        Me.TblLytPnl_Usb_1.RowCount = 2
        Me.TblLytPnl_Usb_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Usb_1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TblLytPnl_Usb_1.Size = New System.Drawing.Size(250, 60)
        Me.TblLytPnl_Usb_1.TabIndex = 78
        '
        'Lbl_DevID_Usb
        '
        Me.Lbl_DevID_Usb.AutoSize = True
        Me.Lbl_DevID_Usb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_DevID_Usb.Location = New System.Drawing.Point(6, 3)
        Me.Lbl_DevID_Usb.Name = "Lbl_DevID_Usb"
        Me.Lbl_DevID_Usb.Size = New System.Drawing.Size(110, 25)
        Me.Lbl_DevID_Usb.TabIndex = 29
        Me.Lbl_DevID_Usb.Text = "Device Addres :"
        Me.Lbl_DevID_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'Lbl_ScnInterval_Usb
        '
        Me.Lbl_ScnInterval_Usb.AutoSize = True
        Me.Lbl_ScnInterval_Usb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ScnInterval_Usb.Location = New System.Drawing.Point(6, 31)
        Me.Lbl_ScnInterval_Usb.Name = "Lbl_ScnInterval_Usb"
        Me.Lbl_ScnInterval_Usb.Size = New System.Drawing.Size(110, 26)
        Me.Lbl_ScnInterval_Usb.TabIndex = 27
        Me.Lbl_ScnInterval_Usb.Text = "Scan Interval :"
        Me.Lbl_ScnInterval_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'NumUpDwn_DevID_Usb
        '
        Me.NumUpDwn_DevID_Usb.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_DevAddr", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_DevID_Usb.Location = New System.Drawing.Point(125, 6)
        Me.NumUpDwn_DevID_Usb.Maximum = New Decimal(New Integer() {247, 0, 0, 0})
        Me.NumUpDwn_DevID_Usb.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.NumUpDwn_DevID_Usb.Name = "NumUpDwn_DevID_Usb"
        Me.NumUpDwn_DevID_Usb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_DevID_Usb.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_DevID_Usb.TabIndex = 28
        Me.NumUpDwn_DevID_Usb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_DevID_Usb.Value = My.MySettings.Default.ConMngr_USB_DevAddr
        '
        'NumUpDwn_ScnInterval_Usb
        '
        Me.NumUpDwn_ScnInterval_Usb.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "ConMngr_USB_ScanInterval", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumUpDwn_ScnInterval_Usb.Location = New System.Drawing.Point(125, 34)
        Me.NumUpDwn_ScnInterval_Usb.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Usb.Minimum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.NumUpDwn_ScnInterval_Usb.Name = "NumUpDwn_ScnInterval_Usb"
        Me.NumUpDwn_ScnInterval_Usb.RightToLeft = System.Windows.Forms.RightToLeft.No
        Me.NumUpDwn_ScnInterval_Usb.Size = New System.Drawing.Size(70, 20)
        Me.NumUpDwn_ScnInterval_Usb.TabIndex = 33
        Me.NumUpDwn_ScnInterval_Usb.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_ScnInterval_Usb.Value = My.MySettings.Default.ConMngr_USB_ScanInterval
        '
        'Lbl_ms1_Usb
        '
        Me.Lbl_ms1_Usb.AutoSize = True
        Me.Lbl_ms1_Usb.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lbl_ms1_Usb.Location = New System.Drawing.Point(211, 31)
        Me.Lbl_ms1_Usb.Name = "Lbl_ms1_Usb"
        Me.Lbl_ms1_Usb.Size = New System.Drawing.Size(33, 26)
        Me.Lbl_ms1_Usb.TabIndex = 35
        Me.Lbl_ms1_Usb.Text = "ms"
        Me.Lbl_ms1_Usb.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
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
        'StsStrp_ConFrm
        '
        Me.StsStrp_ConFrm.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlStrpStsLbl_ConStatus, Me.TlStrp_Status, Me.ToolStripStatusLabel1, Me.TlStrp_DataState, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel3, Me.TlStrp_TX, Me.ToolStripStatusLabel4, Me.ToolStripStatusLabel5, Me.TlStrp_RX, Me.TlStrp_Progress})
        Me.StsStrp_ConFrm.Location = New System.Drawing.Point(0, 373)
        Me.StsStrp_ConFrm.Name = "StsStrp_ConFrm"
        Me.StsStrp_ConFrm.Size = New System.Drawing.Size(844, 22)
        Me.StsStrp_ConFrm.TabIndex = 14
        Me.StsStrp_ConFrm.Text = "StsStrp_Con"
        '
        'TlStrpStsLbl_ConStatus
        '
        Me.TlStrpStsLbl_ConStatus.Name = "TlStrpStsLbl_ConStatus"
        Me.TlStrpStsLbl_ConStatus.Size = New System.Drawing.Size(88, 17)
        Me.TlStrpStsLbl_ConStatus.Text = "No Connection"
        '
        'TlStrp_Status
        '
        Me.TlStrp_Status.AutoSize = False
        Me.TlStrp_Status.Name = "TlStrp_Status"
        Me.TlStrp_Status.Size = New System.Drawing.Size(150, 17)
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(33, 17)
        Me.ToolStripStatusLabel1.Text = "State"
        '
        'TlStrp_DataState
        '
        Me.TlStrp_DataState.AutoSize = False
        Me.TlStrp_DataState.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TlStrp_DataState.Name = "TlStrp_DataState"
        Me.TlStrp_DataState.Size = New System.Drawing.Size(17, 17)
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel2.Text = "|"
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(21, 17)
        Me.ToolStripStatusLabel3.Text = "TX"
        '
        'TlStrp_TX
        '
        Me.TlStrp_TX.AutoSize = False
        Me.TlStrp_TX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TlStrp_TX.Name = "TlStrp_TX"
        Me.TlStrp_TX.Size = New System.Drawing.Size(17, 17)
        '
        'ToolStripStatusLabel4
        '
        Me.ToolStripStatusLabel4.Name = "ToolStripStatusLabel4"
        Me.ToolStripStatusLabel4.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel4.Text = "|"
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(21, 17)
        Me.ToolStripStatusLabel5.Text = "RX"
        '
        'TlStrp_RX
        '
        Me.TlStrp_RX.AutoSize = False
        Me.TlStrp_RX.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.TlStrp_RX.Name = "TlStrp_RX"
        Me.TlStrp_RX.Size = New System.Drawing.Size(17, 17)
        '
        'TlStrp_Progress
        '
        Me.TlStrp_Progress.Name = "TlStrp_Progress"
        Me.TlStrp_Progress.Size = New System.Drawing.Size(100, 16)
        Me.TlStrp_Progress.Visible = False
        '
        'btn_Close
        '
        Me.btn_Close.BackColor = System.Drawing.Color.OrangeRed
        Me.btn_Close.Location = New System.Drawing.Point(805, 5)
        Me.btn_Close.Name = "btn_Close"
        Me.btn_Close.Size = New System.Drawing.Size(30, 30)
        Me.btn_Close.TabIndex = 16
        Me.btn_Close.Text = "X"
        Me.btn_Close.UseVisualStyleBackColor = False
        '
        'GrpBx_Con_List
        '
        Me.GrpBx_Con_List.Controls.Add(Me.DtGridVw_ConnList)
        Me.GrpBx_Con_List.Controls.Add(Me.Btn_SaveConnInfo)
        Me.GrpBx_Con_List.Location = New System.Drawing.Point(672, 39)
        Me.GrpBx_Con_List.Name = "GrpBx_Con_List"
        Me.GrpBx_Con_List.Size = New System.Drawing.Size(166, 322)
        Me.GrpBx_Con_List.TabIndex = 17
        Me.GrpBx_Con_List.TabStop = False
        '
        'DtGridVw_ConnList
        '
        Me.DtGridVw_ConnList.AllowUserToAddRows = False
        Me.DtGridVw_ConnList.AllowUserToDeleteRows = False
        Me.DtGridVw_ConnList.AutoSizeColumnsMode = System.Windows.Forms.DataGridViewAutoSizeColumnsMode.Fill
        Me.DtGridVw_ConnList.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DtGridVw_ConnList.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Col_ConnName})
        Me.DtGridVw_ConnList.Location = New System.Drawing.Point(6, 55)
        Me.DtGridVw_ConnList.MultiSelect = False
        Me.DtGridVw_ConnList.Name = "DtGridVw_ConnList"
        Me.DtGridVw_ConnList.ReadOnly = True
        Me.DtGridVw_ConnList.Size = New System.Drawing.Size(153, 261)
        Me.DtGridVw_ConnList.TabIndex = 13
        '
        'Col_ConnName
        '
        Me.Col_ConnName.HeaderText = "Connection Name"
        Me.Col_ConnName.Name = "Col_ConnName"
        Me.Col_ConnName.ReadOnly = True
        Me.Col_ConnName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Btn_SaveConnInfo
        '
        Me.Btn_SaveConnInfo.Location = New System.Drawing.Point(6, 19)
        Me.Btn_SaveConnInfo.Name = "Btn_SaveConnInfo"
        Me.Btn_SaveConnInfo.Size = New System.Drawing.Size(153, 30)
        Me.Btn_SaveConnInfo.TabIndex = 12
        Me.Btn_SaveConnInfo.Text = "Save Connection"
        Me.Btn_SaveConnInfo.UseVisualStyleBackColor = True
        '
        'ContextMenuStripConnEdit
        '
        Me.ContextMenuStripConnEdit.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItemDelete})
        Me.ContextMenuStripConnEdit.Name = "ContextMenuStripConnEdit"
        Me.ContextMenuStripConnEdit.Size = New System.Drawing.Size(153, 48)
        '
        'ToolStripMenuItemDelete
        '
        Me.ToolStripMenuItemDelete.Name = "ToolStripMenuItemDelete"
        Me.ToolStripMenuItemDelete.Size = New System.Drawing.Size(107, 22)
        Me.ToolStripMenuItemDelete.Text = "Delete"
        '
        'frmMainConnection
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(844, 395)
        Me.ControlBox = False
        Me.Controls.Add(Me.GrpBx_Con_List)
        Me.Controls.Add(Me.btn_Close)
        Me.Controls.Add(Me.GrpBx_Con)
        Me.Controls.Add(Me.StsStrp_ConFrm)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmMainConnection"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rainbow Plus"
        CType(Me.NumUpDwn_NetworkDly_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TimeOut_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Con.ResumeLayout(False)
        Me.GrpBx_Con.PerformLayout()
        Me.GrpBx_Serail.ResumeLayout(False)
        Me.GrpBx_Serail.PerformLayout()
        Me.TblLytPnl_Serial_2.ResumeLayout(False)
        Me.TblLytPnl_Serial_2.PerformLayout()
        CType(Me.NumUpDwn_Repeat_Ser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TimeOut_Ser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_DevID_Ser, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ScnInterval_Ser, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TblLytPnl_Serial_1.ResumeLayout(False)
        Me.TblLytPnl_Serial_1.PerformLayout()
        Me.GrpBx_ScadaWeb.ResumeLayout(False)
        Me.GrpBx_ScadaWeb.PerformLayout()
        Me.TblLytPnl_WebScada_2.ResumeLayout(False)
        Me.TblLytPnl_WebScada_2.PerformLayout()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TblLytPnl_WebScada_1.ResumeLayout(False)
        Me.TblLytPnl_WebScada_1.PerformLayout()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Network.ResumeLayout(False)
        Me.GrpBx_Network.PerformLayout()
        Me.TblLytPnl_TCPIP_2.ResumeLayout(False)
        Me.TblLytPnl_TCPIP_2.PerformLayout()
        CType(Me.NumUpDwn_DevID_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ScnInterval_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TblLytPnl_TCPIP_1.ResumeLayout(False)
        Me.TblLytPnl_TCPIP_1.PerformLayout()
        CType(Me.NumUpDwn_MBPort, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Repeat_Tcp, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Scada.ResumeLayout(False)
        Me.GrpBx_Scada.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.TableLayoutPanel1.PerformLayout()
        CType(Me.NmUpDown_DevID_Scada, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ScanInterval_Scada, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Usb.ResumeLayout(False)
        Me.GrpBx_Usb.PerformLayout()
        Me.TblLytPnl_Usb_1.ResumeLayout(False)
        Me.TblLytPnl_Usb_1.PerformLayout()
        CType(Me.NumUpDwn_DevID_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_ScnInterval_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_PcktDly_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_TimeOut_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_Repeat_Usb, System.ComponentModel.ISupportInitialize).EndInit()
        Me.StsStrp_ConFrm.ResumeLayout(False)
        Me.StsStrp_ConFrm.PerformLayout()
        Me.GrpBx_Con_List.ResumeLayout(False)
        CType(Me.DtGridVw_ConnList, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ContextMenuStripConnEdit.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
End Namespace
