<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_DeviceControllerD210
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
        Me.Lbl_DeviceNo = New System.Windows.Forms.Label()
        Me.CmbBx_BaudRate = New System.Windows.Forms.ComboBox()
        Me.NumUpDwn_Node = New System.Windows.Forms.NumericUpDown()
        Me.CmbBx_Proto = New System.Windows.Forms.ComboBox()
        Me.TxtBx_Serial = New System.Windows.Forms.TextBox()
        Me.TxtBx_Password = New System.Windows.Forms.TextBox()
        Me.CmbBx_DevModel = New System.Windows.Forms.ComboBox()
        CType(Me.NumUpDwn_Node, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Lbl_DeviceNo
        '
        Me.Lbl_DeviceNo.AutoSize = True
        Me.Lbl_DeviceNo.Location = New System.Drawing.Point(12, 12)
        Me.Lbl_DeviceNo.Name = "Lbl_DeviceNo"
        Me.Lbl_DeviceNo.Size = New System.Drawing.Size(50, 13)
        Me.Lbl_DeviceNo.TabIndex = 0
        Me.Lbl_DeviceNo.Text = "Device 1"
        '
        'CmbBx_BaudRate
        '
        Me.CmbBx_BaudRate.FormattingEnabled = True
        Me.CmbBx_BaudRate.Items.AddRange(New Object() {"75", "150", "300", "600", "1200", "2400", "4800", "9600", "19200", "38400"})
        Me.CmbBx_BaudRate.Location = New System.Drawing.Point(261, 9)
        Me.CmbBx_BaudRate.Name = "CmbBx_BaudRate"
        Me.CmbBx_BaudRate.Size = New System.Drawing.Size(90, 21)
        Me.CmbBx_BaudRate.TabIndex = 2
        Me.CmbBx_BaudRate.Text = "BaudRate"
        '
        'NumUpDwn_Node
        '
        Me.NumUpDwn_Node.Location = New System.Drawing.Point(380, 10)
        Me.NumUpDwn_Node.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumUpDwn_Node.Name = "NumUpDwn_Node"
        Me.NumUpDwn_Node.Size = New System.Drawing.Size(62, 20)
        Me.NumUpDwn_Node.TabIndex = 3
        Me.NumUpDwn_Node.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'CmbBx_Proto
        '
        Me.CmbBx_Proto.FormattingEnabled = True
        Me.CmbBx_Proto.Items.AddRange(New Object() {"ModBus", "62056", "62056b"})
        Me.CmbBx_Proto.Location = New System.Drawing.Point(602, 9)
        Me.CmbBx_Proto.Name = "CmbBx_Proto"
        Me.CmbBx_Proto.Size = New System.Drawing.Size(86, 21)
        Me.CmbBx_Proto.TabIndex = 5
        Me.CmbBx_Proto.Text = "Protocol"
        '
        'TxtBx_Serial
        '
        Me.TxtBx_Serial.Location = New System.Drawing.Point(472, 9)
        Me.TxtBx_Serial.MaxLength = 16
        Me.TxtBx_Serial.Name = "TxtBx_Serial"
        Me.TxtBx_Serial.Size = New System.Drawing.Size(100, 20)
        Me.TxtBx_Serial.TabIndex = 7
        Me.TxtBx_Serial.Text = "Serial Number"
        '
        'TxtBx_Password
        '
        Me.TxtBx_Password.Location = New System.Drawing.Point(718, 9)
        Me.TxtBx_Password.Name = "TxtBx_Password"
        Me.TxtBx_Password.Size = New System.Drawing.Size(77, 20)
        Me.TxtBx_Password.TabIndex = 8
        Me.TxtBx_Password.Text = "Password"
        '
        'CmbBx_DevModel
        '
        Me.CmbBx_DevModel.FormattingEnabled = True
        Me.CmbBx_DevModel.Items.AddRange(New Object() {"", "DATAKOM DKG109", "DATAKOM DKG207", "DATAKOM DKG307", "DATAKOM DKG309", "DATAKOM DKG317", "DATAKOM DKG319", "DATAKOM DKG329", "DATAKOM D500", "DATAKOM D507", "DATAKOM DKG509", "DATAKOM TJ509", "DATAKOM D517", "DATAKOM DKG519", "DATAKOM D545", "DATAKOM D700", "DATAKOM DKG705", "DATAKOM DKG707", "DATAKOM DKG727", "DATAKOM JENERATOR 1", "DATAKOM JENERATOR 2", "DATAKOM JENERATOR 3", "DATAKOM JENERATOR 4", "DATAKOM D409", "DATAKOM D411", "DATAKOM D409PRO", "DATAKOM D406", "DATAKOM D430", "DATAKOM ÖLÇÜ 1", "DATAKOM ÖLÇÜ 2", "DATAKOM ÖLÇÜ 3", "DATAKOM ÖLÇÜ 4", "DATAKOM OG.1", "DATAKOM OG.2", "DATAKOM OG.3", "DATAKOM OG.4", "DATAKOM DK30", "DATAKOM DK40", "DATAKOM DK70", "DATAKOM KOMP.1", "DATAKOM KOMP.2", "DATAKOM KOMP.3", "DATAKOM KOMP.4", "DATAKOM D112", "DATAKOM D124", "DATAKOM PFC 1", "DATAKOM PFC 2", "DATAKOM PFC 3", "DATAKOM PFC 4", "DATAKOM YEDEK1", "DATAKOM YEDEK2", "DATAKOM YEDEK3", "DATAKOM YEDEK4", "DEEPSEA 5220", "DEEPSEA 5510", "DEEPSEA 6020", "DEEPSEA 6120", "DEEPSEA 7320", "DEEPSEA 8610", "DEEPSEA JEN.1", "DEEPSEA JEN.2", "DEEPSEA JEN.3", "DEEPSEA JEN.4", "COMAP JEN.1", "COMAP JEN.2", "DEIF GC1F", "DEIF JEN.1", "YENİ JEN.A1", "YENİ JEN.A2", "YENİ JEN.A3", "YENİ JEN.A4", "YENİ JEN.B1", "YENİ JEN.B2", "YENİ JEN.B3", "YENİ JEN.B4", "YENİ ÖLÇÜ.A1", "YENİ ÖLÇÜ.A2", "YENİ ÖLÇÜ.A3", "YENİ ÖLÇÜ.A4", "YENİ ÖLÇÜ.B1", "YENİ ÖLÇÜ.B2", "YENİ ÖLÇÜ.B3", "YENİ ÖLÇÜ.B4", "YENİ KOMP.A1", "YENİ KOMP.A2", "YENİ KOMP.A3", "YENİ KOMP.A4", "YENİ KOMP.B1", "YENİ KOMP.B2", "YENİ KOMP.B3", "YENİ KOMP.B4", "MICROELETTRICA MC30", "MICROELETTRICA OG 1", "MG SEPAM 40", "MG A2", "MG A3", "MG A4", "YENİ OG B1", "YENİ OG B2", "YENİ OG B3", "YENİ OG B4", "GENERIC E.SAYACI", "VIKO GENERIC E.SAYACI", "VIKO TRIFAZE E.SAYACI", "KOHLER GENERIC E.SAYACI", "KOHLER TRIFAZE E.SAYACI", "MAKEL GENERIC E.SAYACI", "MAKEL TRIFAZE E.SAYACI", "ELEKTROMED GENERIC E.SAYACI", "ELEKTROMED TRIFAZE E.SAYACI", "LANDIS GENERIC E.SAYACI", "LANDIS TRIFAZE E.SAYACI", "E.SAYACI  1 GENERIC", "E.SAYACI  1 TRIFAZE", "E.SAYACI  2 GENERIC", "E.SAYACI  2 TRIFAZE", "E.SAYACI  3 GENERIC", "E.SAYACI  3 TRIFAZE", "E.SAYACI  4 GENERIC", "E.SAYACI  4 TRIFAZE", "E.SAYACI  5 GENERIC", "E.SAYACI  5 TRIFAZE", "E.SAYACI  6 GENERIC", "E.SAYACI  6 TRIFAZE", "GENERIC SU SAYACI", "BAYLAN SU SAYACI", "SU SAYACI  1", "SU SAYACI  2", "SU SAYACI  3", "SU SAYACI  4", "DATAKOM DKM045", "YENI CİHAZ A2", "YENI CİHAZ A3", "YENI CİHAZ A4", "YENI CİHAZ B1", "YENI CİHAZ B2", "YENI CİHAZ B3", "YENI CİHAZ B4"})
        Me.CmbBx_DevModel.Location = New System.Drawing.Point(74, 8)
        Me.CmbBx_DevModel.Name = "CmbBx_DevModel"
        Me.CmbBx_DevModel.Size = New System.Drawing.Size(160, 21)
        Me.CmbBx_DevModel.TabIndex = 9
        Me.CmbBx_DevModel.Text = "Device Model"
        '
        'DK_DeviceControllerD210
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.CmbBx_DevModel)
        Me.Controls.Add(Me.TxtBx_Password)
        Me.Controls.Add(Me.TxtBx_Serial)
        Me.Controls.Add(Me.CmbBx_Proto)
        Me.Controls.Add(Me.NumUpDwn_Node)
        Me.Controls.Add(Me.CmbBx_BaudRate)
        Me.Controls.Add(Me.Lbl_DeviceNo)
        Me.Name = "DK_DeviceControllerD210"
        Me.Size = New System.Drawing.Size(823, 47)
        CType(Me.NumUpDwn_Node, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents Lbl_DeviceNo As System.Windows.Forms.Label
    Friend WithEvents CmbBx_BaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents NumUpDwn_Node As System.Windows.Forms.NumericUpDown
    Friend WithEvents CmbBx_Proto As System.Windows.Forms.ComboBox
    Friend WithEvents TxtBx_Serial As System.Windows.Forms.TextBox
    Friend WithEvents TxtBx_Password As System.Windows.Forms.TextBox
    Friend WithEvents CmbBx_DevModel As System.Windows.Forms.ComboBox
End Class
