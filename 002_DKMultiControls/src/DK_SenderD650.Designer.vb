<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DK_SenderD650
    Inherits System.Windows.Forms.UserControl

    'UserControl esegue l'override del metodo Dispose per pulire l'elenco dei componenti.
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

    'Richiesto da Progettazione Windows Form
    Public components As System.ComponentModel.IContainer

    'NOTA: la procedura che segue è richiesta da Progettazione Windows Form
    'Può essere modificata in Progettazione Windows Form.  
    'Non modificarla nell'editor del codice.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.GrpBx_AlrmLvl_Snd = New System.Windows.Forms.GroupBox()
        Me.NumUpDwn_HighAlrm_Snd = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_HighAlrm_Snd = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_HighWarn_Snd = New System.Windows.Forms.NumericUpDown()
        Me.ChckBx_HighAlrmEnb_Snd = New System.Windows.Forms.CheckBox()
        Me.NumUpDwn_LowWarn_Snd = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_HighWarn_Snd = New System.Windows.Forms.TrackBar()
        Me.NumUpDwn_LowAlrm_Snd = New System.Windows.Forms.NumericUpDown()
        Me.ChckBx_LowAlrmEnb_Snd = New System.Windows.Forms.CheckBox()
        Me.TrckBr_LowWarn_Snd = New System.Windows.Forms.TrackBar()
        Me.ChckBx_HighWarnEnb_Snd = New System.Windows.Forms.CheckBox()
        Me.TrckBr_LowAlrm_Snd = New System.Windows.Forms.TrackBar()
        Me.ChckBx_LowWarnEnb_Snd = New System.Windows.Forms.CheckBox()
        Me.Lbl_AlrmUnit2_Snd = New System.Windows.Forms.Label()
        Me.Lbl_AlrmUnit1_Snd = New System.Windows.Forms.Label()
        Me.Lbl_Val_HighAlrm_Snd = New System.Windows.Forms.Label()
        Me.Lbl_Val_HighWarn_Snd = New System.Windows.Forms.Label()
        Me.Lbl_Val_LowWarn_Snd = New System.Windows.Forms.Label()
        Me.Lbl_Val_LowAlrm_Snd = New System.Windows.Forms.Label()
        Me.GrpBx_Str_Snd = New System.Windows.Forms.GroupBox()
        Me.MskdTxtBx_HighAlrm_Snd = New System.Windows.Forms.MaskedTextBox()
        Me.MskdTxtBx_LowAlrm_Snd = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_StrName_Snd1 = New System.Windows.Forms.Label()
        Me.MskdTxtBx_SndName_Snd = New System.Windows.Forms.MaskedTextBox()
        Me.Lbl_StrLoAlrm_Snd1 = New System.Windows.Forms.Label()
        Me.Lbl_StrHiAlrm_Snd1 = New System.Windows.Forms.Label()
        Me.GrpBx_Alrm_Snd = New System.Windows.Forms.GroupBox()
        Me.CmbBx_AlrmTyp_Snd = New System.Windows.Forms.ComboBox()
        Me.CmbBx_OpnAlrm_Snd = New System.Windows.Forms.ComboBox()
        Me.CmbBx_AlrmHndl_Snd = New System.Windows.Forms.ComboBox()
        Me.Lbl_AlrmTyp_Snd1 = New System.Windows.Forms.Label()
        Me.Lbl_AlrmHndl_Snd1 = New System.Windows.Forms.Label()
        Me.Lbl_OpnSndAlrm_Snd1 = New System.Windows.Forms.Label()
        Me.GrpBx_Typ_Snd = New System.Windows.Forms.GroupBox()
        Me.Lbl_SndTyp_Snd1 = New System.Windows.Forms.Label()
        Me.Lbl_InpTyp_Snd1 = New System.Windows.Forms.Label()
        Me.Lbl_GrpEdit_Snd1 = New System.Windows.Forms.Label()
        Me.CmbBx_SndTyp_Snd = New System.Windows.Forms.ComboBox()
        Me.CmbBx_InpTyp_Snd = New System.Windows.Forms.ComboBox()
        Me.Btn_GrphEdit_Snd = New System.Windows.Forms.Button()
        Me.GrpBx_AlrmLvl_Snd.SuspendLayout()
        CType(Me.NumUpDwn_HighAlrm_Snd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_HighAlrm_Snd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_HighWarn_Snd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_LowWarn_Snd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_HighWarn_Snd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_LowAlrm_Snd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_LowWarn_Snd, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_LowAlrm_Snd, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GrpBx_Str_Snd.SuspendLayout()
        Me.GrpBx_Alrm_Snd.SuspendLayout()
        Me.GrpBx_Typ_Snd.SuspendLayout()
        Me.SuspendLayout()
        '
        'GrpBx_AlrmLvl_Snd
        '
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.NumUpDwn_HighAlrm_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.TrckBr_HighAlrm_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.NumUpDwn_HighWarn_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.ChckBx_HighAlrmEnb_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.NumUpDwn_LowWarn_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.TrckBr_HighWarn_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.NumUpDwn_LowAlrm_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.ChckBx_LowAlrmEnb_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.TrckBr_LowWarn_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.ChckBx_HighWarnEnb_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.TrckBr_LowAlrm_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.ChckBx_LowWarnEnb_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.Lbl_AlrmUnit2_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.Lbl_AlrmUnit1_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.Lbl_Val_HighAlrm_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.Lbl_Val_HighWarn_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.Lbl_Val_LowWarn_Snd)
        Me.GrpBx_AlrmLvl_Snd.Controls.Add(Me.Lbl_Val_LowAlrm_Snd)
        Me.GrpBx_AlrmLvl_Snd.Location = New System.Drawing.Point(15, 293)
        Me.GrpBx_AlrmLvl_Snd.Name = "GrpBx_AlrmLvl_Snd"
        Me.GrpBx_AlrmLvl_Snd.Size = New System.Drawing.Size(608, 180)
        Me.GrpBx_AlrmLvl_Snd.TabIndex = 7
        Me.GrpBx_AlrmLvl_Snd.TabStop = False
        Me.GrpBx_AlrmLvl_Snd.Text = "Alarm - Warning Level"
        '
        'NumUpDwn_HighAlrm_Snd
        '
        Me.NumUpDwn_HighAlrm_Snd.DecimalPlaces = 1
        Me.NumUpDwn_HighAlrm_Snd.Enabled = False
        Me.NumUpDwn_HighAlrm_Snd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_HighAlrm_Snd.Location = New System.Drawing.Point(425, 135)
        Me.NumUpDwn_HighAlrm_Snd.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_HighAlrm_Snd.Maximum = New Decimal(New Integer() {3000, 0, 0, 0})
        Me.NumUpDwn_HighAlrm_Snd.Minimum = New Decimal(New Integer() {3, 0, 0, 65536})
        Me.NumUpDwn_HighAlrm_Snd.Name = "NumUpDwn_HighAlrm_Snd"
        Me.NumUpDwn_HighAlrm_Snd.Size = New System.Drawing.Size(85, 20)
        Me.NumUpDwn_HighAlrm_Snd.TabIndex = 14
        Me.NumUpDwn_HighAlrm_Snd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_HighAlrm_Snd.Value = New Decimal(New Integer() {3, 0, 0, 65536})
        '
        'TrckBr_HighAlrm_Snd
        '
        Me.TrckBr_HighAlrm_Snd.AutoSize = False
        Me.TrckBr_HighAlrm_Snd.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_HighAlrm_Snd.Enabled = False
        Me.TrckBr_HighAlrm_Snd.LargeChange = 10
        Me.TrckBr_HighAlrm_Snd.Location = New System.Drawing.Point(160, 135)
        Me.TrckBr_HighAlrm_Snd.Maximum = 30000
        Me.TrckBr_HighAlrm_Snd.Minimum = 3
        Me.TrckBr_HighAlrm_Snd.Name = "TrckBr_HighAlrm_Snd"
        Me.TrckBr_HighAlrm_Snd.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_HighAlrm_Snd.TabIndex = 13
        Me.TrckBr_HighAlrm_Snd.TickFrequency = 5
        Me.TrckBr_HighAlrm_Snd.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_HighAlrm_Snd.Value = 3
        '
        'NumUpDwn_HighWarn_Snd
        '
        Me.NumUpDwn_HighWarn_Snd.DecimalPlaces = 1
        Me.NumUpDwn_HighWarn_Snd.Enabled = False
        Me.NumUpDwn_HighWarn_Snd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_HighWarn_Snd.Location = New System.Drawing.Point(425, 105)
        Me.NumUpDwn_HighWarn_Snd.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_HighWarn_Snd.Maximum = New Decimal(New Integer() {2999, 0, 0, 0})
        Me.NumUpDwn_HighWarn_Snd.Minimum = New Decimal(New Integer() {2, 0, 0, 65536})
        Me.NumUpDwn_HighWarn_Snd.Name = "NumUpDwn_HighWarn_Snd"
        Me.NumUpDwn_HighWarn_Snd.Size = New System.Drawing.Size(85, 20)
        Me.NumUpDwn_HighWarn_Snd.TabIndex = 10
        Me.NumUpDwn_HighWarn_Snd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_HighWarn_Snd.Value = New Decimal(New Integer() {2, 0, 0, 65536})
        '
        'ChckBx_HighAlrmEnb_Snd
        '
        Me.ChckBx_HighAlrmEnb_Snd.AutoSize = True
        Me.ChckBx_HighAlrmEnb_Snd.Location = New System.Drawing.Point(28, 137)
        Me.ChckBx_HighAlrmEnb_Snd.Name = "ChckBx_HighAlrmEnb_Snd"
        Me.ChckBx_HighAlrmEnb_Snd.Size = New System.Drawing.Size(113, 17)
        Me.ChckBx_HighAlrmEnb_Snd.TabIndex = 12
        Me.ChckBx_HighAlrmEnb_Snd.Text = "High Alarm Enable"
        Me.ChckBx_HighAlrmEnb_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChckBx_HighAlrmEnb_Snd.UseVisualStyleBackColor = True
        '
        'NumUpDwn_LowWarn_Snd
        '
        Me.NumUpDwn_LowWarn_Snd.DecimalPlaces = 1
        Me.NumUpDwn_LowWarn_Snd.Enabled = False
        Me.NumUpDwn_LowWarn_Snd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_LowWarn_Snd.Location = New System.Drawing.Point(425, 75)
        Me.NumUpDwn_LowWarn_Snd.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_LowWarn_Snd.Maximum = New Decimal(New Integer() {2998, 0, 0, 0})
        Me.NumUpDwn_LowWarn_Snd.Minimum = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_LowWarn_Snd.Name = "NumUpDwn_LowWarn_Snd"
        Me.NumUpDwn_LowWarn_Snd.Size = New System.Drawing.Size(85, 20)
        Me.NumUpDwn_LowWarn_Snd.TabIndex = 6
        Me.NumUpDwn_LowWarn_Snd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.NumUpDwn_LowWarn_Snd.Value = New Decimal(New Integer() {1, 0, 0, 65536})
        '
        'TrckBr_HighWarn_Snd
        '
        Me.TrckBr_HighWarn_Snd.AutoSize = False
        Me.TrckBr_HighWarn_Snd.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_HighWarn_Snd.Enabled = False
        Me.TrckBr_HighWarn_Snd.LargeChange = 10
        Me.TrckBr_HighWarn_Snd.Location = New System.Drawing.Point(160, 105)
        Me.TrckBr_HighWarn_Snd.Maximum = 29990
        Me.TrckBr_HighWarn_Snd.Minimum = 2
        Me.TrckBr_HighWarn_Snd.Name = "TrckBr_HighWarn_Snd"
        Me.TrckBr_HighWarn_Snd.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_HighWarn_Snd.TabIndex = 9
        Me.TrckBr_HighWarn_Snd.TickFrequency = 5
        Me.TrckBr_HighWarn_Snd.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_HighWarn_Snd.Value = 2
        '
        'NumUpDwn_LowAlrm_Snd
        '
        Me.NumUpDwn_LowAlrm_Snd.DecimalPlaces = 1
        Me.NumUpDwn_LowAlrm_Snd.Enabled = False
        Me.NumUpDwn_LowAlrm_Snd.Increment = New Decimal(New Integer() {1, 0, 0, 65536})
        Me.NumUpDwn_LowAlrm_Snd.Location = New System.Drawing.Point(425, 45)
        Me.NumUpDwn_LowAlrm_Snd.Margin = New System.Windows.Forms.Padding(3, 5, 3, 5)
        Me.NumUpDwn_LowAlrm_Snd.Maximum = New Decimal(New Integer() {2997, 0, 0, 0})
        Me.NumUpDwn_LowAlrm_Snd.Name = "NumUpDwn_LowAlrm_Snd"
        Me.NumUpDwn_LowAlrm_Snd.Size = New System.Drawing.Size(85, 20)
        Me.NumUpDwn_LowAlrm_Snd.TabIndex = 2
        Me.NumUpDwn_LowAlrm_Snd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'ChckBx_LowAlrmEnb_Snd
        '
        Me.ChckBx_LowAlrmEnb_Snd.AutoSize = True
        Me.ChckBx_LowAlrmEnb_Snd.Location = New System.Drawing.Point(28, 47)
        Me.ChckBx_LowAlrmEnb_Snd.Name = "ChckBx_LowAlrmEnb_Snd"
        Me.ChckBx_LowAlrmEnb_Snd.Size = New System.Drawing.Size(111, 17)
        Me.ChckBx_LowAlrmEnb_Snd.TabIndex = 0
        Me.ChckBx_LowAlrmEnb_Snd.Text = "Low Alarm Enable"
        Me.ChckBx_LowAlrmEnb_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChckBx_LowAlrmEnb_Snd.UseVisualStyleBackColor = True
        '
        'TrckBr_LowWarn_Snd
        '
        Me.TrckBr_LowWarn_Snd.AutoSize = False
        Me.TrckBr_LowWarn_Snd.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_LowWarn_Snd.Enabled = False
        Me.TrckBr_LowWarn_Snd.LargeChange = 10
        Me.TrckBr_LowWarn_Snd.Location = New System.Drawing.Point(160, 75)
        Me.TrckBr_LowWarn_Snd.Maximum = 29980
        Me.TrckBr_LowWarn_Snd.Minimum = 1
        Me.TrckBr_LowWarn_Snd.Name = "TrckBr_LowWarn_Snd"
        Me.TrckBr_LowWarn_Snd.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_LowWarn_Snd.TabIndex = 5
        Me.TrckBr_LowWarn_Snd.TickFrequency = 5
        Me.TrckBr_LowWarn_Snd.TickStyle = System.Windows.Forms.TickStyle.None
        Me.TrckBr_LowWarn_Snd.Value = 1
        '
        'ChckBx_HighWarnEnb_Snd
        '
        Me.ChckBx_HighWarnEnb_Snd.AutoSize = True
        Me.ChckBx_HighWarnEnb_Snd.Location = New System.Drawing.Point(28, 107)
        Me.ChckBx_HighWarnEnb_Snd.Name = "ChckBx_HighWarnEnb_Snd"
        Me.ChckBx_HighWarnEnb_Snd.Size = New System.Drawing.Size(127, 17)
        Me.ChckBx_HighWarnEnb_Snd.TabIndex = 8
        Me.ChckBx_HighWarnEnb_Snd.Text = "High Warning Enable"
        Me.ChckBx_HighWarnEnb_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChckBx_HighWarnEnb_Snd.UseVisualStyleBackColor = True
        '
        'TrckBr_LowAlrm_Snd
        '
        Me.TrckBr_LowAlrm_Snd.AutoSize = False
        Me.TrckBr_LowAlrm_Snd.BackColor = System.Drawing.SystemColors.Window
        Me.TrckBr_LowAlrm_Snd.Enabled = False
        Me.TrckBr_LowAlrm_Snd.LargeChange = 10
        Me.TrckBr_LowAlrm_Snd.Location = New System.Drawing.Point(160, 45)
        Me.TrckBr_LowAlrm_Snd.Maximum = 29970
        Me.TrckBr_LowAlrm_Snd.Name = "TrckBr_LowAlrm_Snd"
        Me.TrckBr_LowAlrm_Snd.Size = New System.Drawing.Size(260, 25)
        Me.TrckBr_LowAlrm_Snd.TabIndex = 1
        Me.TrckBr_LowAlrm_Snd.TickFrequency = 5
        Me.TrckBr_LowAlrm_Snd.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'ChckBx_LowWarnEnb_Snd
        '
        Me.ChckBx_LowWarnEnb_Snd.AutoSize = True
        Me.ChckBx_LowWarnEnb_Snd.Location = New System.Drawing.Point(28, 77)
        Me.ChckBx_LowWarnEnb_Snd.Name = "ChckBx_LowWarnEnb_Snd"
        Me.ChckBx_LowWarnEnb_Snd.Size = New System.Drawing.Size(125, 17)
        Me.ChckBx_LowWarnEnb_Snd.TabIndex = 4
        Me.ChckBx_LowWarnEnb_Snd.Text = "Low Warning Enable"
        Me.ChckBx_LowWarnEnb_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.ChckBx_LowWarnEnb_Snd.UseVisualStyleBackColor = True
        '
        'Lbl_AlrmUnit2_Snd
        '
        Me.Lbl_AlrmUnit2_Snd.Location = New System.Drawing.Point(525, 20)
        Me.Lbl_AlrmUnit2_Snd.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_AlrmUnit2_Snd.Name = "Lbl_AlrmUnit2_Snd"
        Me.Lbl_AlrmUnit2_Snd.Size = New System.Drawing.Size(70, 20)
        Me.Lbl_AlrmUnit2_Snd.TabIndex = 64
        Me.Lbl_AlrmUnit2_Snd.Text = "---"
        Me.Lbl_AlrmUnit2_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AlrmUnit1_Snd
        '
        Me.Lbl_AlrmUnit1_Snd.Location = New System.Drawing.Point(425, 20)
        Me.Lbl_AlrmUnit1_Snd.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_AlrmUnit1_Snd.Name = "Lbl_AlrmUnit1_Snd"
        Me.Lbl_AlrmUnit1_Snd.Size = New System.Drawing.Size(70, 20)
        Me.Lbl_AlrmUnit1_Snd.TabIndex = 57
        Me.Lbl_AlrmUnit1_Snd.Text = "---"
        Me.Lbl_AlrmUnit1_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_HighAlrm_Snd
        '
        Me.Lbl_Val_HighAlrm_Snd.Enabled = False
        Me.Lbl_Val_HighAlrm_Snd.Location = New System.Drawing.Point(520, 135)
        Me.Lbl_Val_HighAlrm_Snd.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Val_HighAlrm_Snd.Name = "Lbl_Val_HighAlrm_Snd"
        Me.Lbl_Val_HighAlrm_Snd.Size = New System.Drawing.Size(80, 20)
        Me.Lbl_Val_HighAlrm_Snd.TabIndex = 15
        Me.Lbl_Val_HighAlrm_Snd.Text = "0,3"
        Me.Lbl_Val_HighAlrm_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_HighWarn_Snd
        '
        Me.Lbl_Val_HighWarn_Snd.Enabled = False
        Me.Lbl_Val_HighWarn_Snd.Location = New System.Drawing.Point(520, 105)
        Me.Lbl_Val_HighWarn_Snd.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Val_HighWarn_Snd.Name = "Lbl_Val_HighWarn_Snd"
        Me.Lbl_Val_HighWarn_Snd.Size = New System.Drawing.Size(80, 20)
        Me.Lbl_Val_HighWarn_Snd.TabIndex = 11
        Me.Lbl_Val_HighWarn_Snd.Text = "0,2"
        Me.Lbl_Val_HighWarn_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_LowWarn_Snd
        '
        Me.Lbl_Val_LowWarn_Snd.Enabled = False
        Me.Lbl_Val_LowWarn_Snd.Location = New System.Drawing.Point(520, 75)
        Me.Lbl_Val_LowWarn_Snd.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Val_LowWarn_Snd.Name = "Lbl_Val_LowWarn_Snd"
        Me.Lbl_Val_LowWarn_Snd.Size = New System.Drawing.Size(80, 20)
        Me.Lbl_Val_LowWarn_Snd.TabIndex = 7
        Me.Lbl_Val_LowWarn_Snd.Text = "0,1"
        Me.Lbl_Val_LowWarn_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_Val_LowAlrm_Snd
        '
        Me.Lbl_Val_LowAlrm_Snd.Enabled = False
        Me.Lbl_Val_LowAlrm_Snd.Location = New System.Drawing.Point(520, 45)
        Me.Lbl_Val_LowAlrm_Snd.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_Val_LowAlrm_Snd.Name = "Lbl_Val_LowAlrm_Snd"
        Me.Lbl_Val_LowAlrm_Snd.Size = New System.Drawing.Size(80, 20)
        Me.Lbl_Val_LowAlrm_Snd.TabIndex = 3
        Me.Lbl_Val_LowAlrm_Snd.Text = "0,0"
        Me.Lbl_Val_LowAlrm_Snd.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpBx_Str_Snd
        '
        Me.GrpBx_Str_Snd.Controls.Add(Me.MskdTxtBx_HighAlrm_Snd)
        Me.GrpBx_Str_Snd.Controls.Add(Me.MskdTxtBx_LowAlrm_Snd)
        Me.GrpBx_Str_Snd.Controls.Add(Me.Lbl_StrName_Snd1)
        Me.GrpBx_Str_Snd.Controls.Add(Me.MskdTxtBx_SndName_Snd)
        Me.GrpBx_Str_Snd.Controls.Add(Me.Lbl_StrLoAlrm_Snd1)
        Me.GrpBx_Str_Snd.Controls.Add(Me.Lbl_StrHiAlrm_Snd1)
        Me.GrpBx_Str_Snd.Location = New System.Drawing.Point(15, 200)
        Me.GrpBx_Str_Snd.Name = "GrpBx_Str_Snd"
        Me.GrpBx_Str_Snd.Size = New System.Drawing.Size(608, 80)
        Me.GrpBx_Str_Snd.TabIndex = 6
        Me.GrpBx_Str_Snd.TabStop = False
        Me.GrpBx_Str_Snd.Text = "String"
        '
        'MskdTxtBx_HighAlrm_Snd
        '
        Me.MskdTxtBx_HighAlrm_Snd.AsciiOnly = True
        Me.MskdTxtBx_HighAlrm_Snd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_HighAlrm_Snd.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_HighAlrm_Snd.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_HighAlrm_Snd.Enabled = False
        Me.MskdTxtBx_HighAlrm_Snd.Location = New System.Drawing.Point(405, 40)
        Me.MskdTxtBx_HighAlrm_Snd.Mask = "CCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_HighAlrm_Snd.Name = "MskdTxtBx_HighAlrm_Snd"
        Me.MskdTxtBx_HighAlrm_Snd.ResetOnSpace = False
        Me.MskdTxtBx_HighAlrm_Snd.Size = New System.Drawing.Size(170, 20)
        Me.MskdTxtBx_HighAlrm_Snd.SkipLiterals = False
        Me.MskdTxtBx_HighAlrm_Snd.TabIndex = 2
        Me.MskdTxtBx_HighAlrm_Snd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_HighAlrm_Snd.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'MskdTxtBx_LowAlrm_Snd
        '
        Me.MskdTxtBx_LowAlrm_Snd.AsciiOnly = True
        Me.MskdTxtBx_LowAlrm_Snd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_LowAlrm_Snd.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_LowAlrm_Snd.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_LowAlrm_Snd.Enabled = False
        Me.MskdTxtBx_LowAlrm_Snd.Location = New System.Drawing.Point(215, 40)
        Me.MskdTxtBx_LowAlrm_Snd.Mask = "CCCCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_LowAlrm_Snd.Name = "MskdTxtBx_LowAlrm_Snd"
        Me.MskdTxtBx_LowAlrm_Snd.Size = New System.Drawing.Size(170, 20)
        Me.MskdTxtBx_LowAlrm_Snd.TabIndex = 1
        Me.MskdTxtBx_LowAlrm_Snd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_LowAlrm_Snd.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Lbl_StrName_Snd1
        '
        Me.Lbl_StrName_Snd1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_StrName_Snd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_StrName_Snd1.Location = New System.Drawing.Point(25, 15)
        Me.Lbl_StrName_Snd1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_StrName_Snd1.Name = "Lbl_StrName_Snd1"
        Me.Lbl_StrName_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_StrName_Snd1.TabIndex = 42
        Me.Lbl_StrName_Snd1.Text = "Sender Name"
        Me.Lbl_StrName_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'MskdTxtBx_SndName_Snd
        '
        Me.MskdTxtBx_SndName_Snd.AsciiOnly = True
        Me.MskdTxtBx_SndName_Snd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.MskdTxtBx_SndName_Snd.Culture = New System.Globalization.CultureInfo("")
        Me.MskdTxtBx_SndName_Snd.CutCopyMaskFormat = System.Windows.Forms.MaskFormat.IncludePrompt
        Me.MskdTxtBx_SndName_Snd.Location = New System.Drawing.Point(25, 40)
        Me.MskdTxtBx_SndName_Snd.Mask = "CCCCCCCCCCCCCCCC"
        Me.MskdTxtBx_SndName_Snd.Name = "MskdTxtBx_SndName_Snd"
        Me.MskdTxtBx_SndName_Snd.Size = New System.Drawing.Size(170, 20)
        Me.MskdTxtBx_SndName_Snd.TabIndex = 0
        Me.MskdTxtBx_SndName_Snd.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.MskdTxtBx_SndName_Snd.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'Lbl_StrLoAlrm_Snd1
        '
        Me.Lbl_StrLoAlrm_Snd1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_StrLoAlrm_Snd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_StrLoAlrm_Snd1.Location = New System.Drawing.Point(215, 15)
        Me.Lbl_StrLoAlrm_Snd1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_StrLoAlrm_Snd1.Name = "Lbl_StrLoAlrm_Snd1"
        Me.Lbl_StrLoAlrm_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_StrLoAlrm_Snd1.TabIndex = 43
        Me.Lbl_StrLoAlrm_Snd1.Text = "Low Alarm"
        Me.Lbl_StrLoAlrm_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_StrHiAlrm_Snd1
        '
        Me.Lbl_StrHiAlrm_Snd1.Location = New System.Drawing.Point(405, 15)
        Me.Lbl_StrHiAlrm_Snd1.Name = "Lbl_StrHiAlrm_Snd1"
        Me.Lbl_StrHiAlrm_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_StrHiAlrm_Snd1.TabIndex = 46
        Me.Lbl_StrHiAlrm_Snd1.Text = "High Alarm"
        Me.Lbl_StrHiAlrm_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpBx_Alrm_Snd
        '
        Me.GrpBx_Alrm_Snd.Controls.Add(Me.CmbBx_AlrmTyp_Snd)
        Me.GrpBx_Alrm_Snd.Controls.Add(Me.CmbBx_OpnAlrm_Snd)
        Me.GrpBx_Alrm_Snd.Controls.Add(Me.CmbBx_AlrmHndl_Snd)
        Me.GrpBx_Alrm_Snd.Controls.Add(Me.Lbl_AlrmTyp_Snd1)
        Me.GrpBx_Alrm_Snd.Controls.Add(Me.Lbl_AlrmHndl_Snd1)
        Me.GrpBx_Alrm_Snd.Controls.Add(Me.Lbl_OpnSndAlrm_Snd1)
        Me.GrpBx_Alrm_Snd.Location = New System.Drawing.Point(15, 112)
        Me.GrpBx_Alrm_Snd.Name = "GrpBx_Alrm_Snd"
        Me.GrpBx_Alrm_Snd.Size = New System.Drawing.Size(608, 80)
        Me.GrpBx_Alrm_Snd.TabIndex = 5
        Me.GrpBx_Alrm_Snd.TabStop = False
        Me.GrpBx_Alrm_Snd.Text = "Alarm"
        '
        'CmbBx_AlrmTyp_Snd
        '
        Me.CmbBx_AlrmTyp_Snd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_AlrmTyp_Snd.FormattingEnabled = True
        Me.CmbBx_AlrmTyp_Snd.Location = New System.Drawing.Point(25, 40)
        Me.CmbBx_AlrmTyp_Snd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbBx_AlrmTyp_Snd.Name = "CmbBx_AlrmTyp_Snd"
        Me.CmbBx_AlrmTyp_Snd.Size = New System.Drawing.Size(170, 21)
        Me.CmbBx_AlrmTyp_Snd.TabIndex = 0
        '
        'CmbBx_OpnAlrm_Snd
        '
        Me.CmbBx_OpnAlrm_Snd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_OpnAlrm_Snd.FormattingEnabled = True
        Me.CmbBx_OpnAlrm_Snd.Location = New System.Drawing.Point(405, 40)
        Me.CmbBx_OpnAlrm_Snd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbBx_OpnAlrm_Snd.Name = "CmbBx_OpnAlrm_Snd"
        Me.CmbBx_OpnAlrm_Snd.Size = New System.Drawing.Size(170, 21)
        Me.CmbBx_OpnAlrm_Snd.TabIndex = 2
        '
        'CmbBx_AlrmHndl_Snd
        '
        Me.CmbBx_AlrmHndl_Snd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_AlrmHndl_Snd.FormattingEnabled = True
        Me.CmbBx_AlrmHndl_Snd.Location = New System.Drawing.Point(215, 40)
        Me.CmbBx_AlrmHndl_Snd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbBx_AlrmHndl_Snd.Name = "CmbBx_AlrmHndl_Snd"
        Me.CmbBx_AlrmHndl_Snd.Size = New System.Drawing.Size(170, 21)
        Me.CmbBx_AlrmHndl_Snd.TabIndex = 1
        '
        'Lbl_AlrmTyp_Snd1
        '
        Me.Lbl_AlrmTyp_Snd1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_AlrmTyp_Snd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AlrmTyp_Snd1.Location = New System.Drawing.Point(25, 15)
        Me.Lbl_AlrmTyp_Snd1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_AlrmTyp_Snd1.Name = "Lbl_AlrmTyp_Snd1"
        Me.Lbl_AlrmTyp_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_AlrmTyp_Snd1.TabIndex = 30
        Me.Lbl_AlrmTyp_Snd1.Text = "Type"
        Me.Lbl_AlrmTyp_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_AlrmHndl_Snd1
        '
        Me.Lbl_AlrmHndl_Snd1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_AlrmHndl_Snd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_AlrmHndl_Snd1.Location = New System.Drawing.Point(215, 15)
        Me.Lbl_AlrmHndl_Snd1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_AlrmHndl_Snd1.Name = "Lbl_AlrmHndl_Snd1"
        Me.Lbl_AlrmHndl_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_AlrmHndl_Snd1.TabIndex = 31
        Me.Lbl_AlrmHndl_Snd1.Text = "Handling"
        Me.Lbl_AlrmHndl_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_OpnSndAlrm_Snd1
        '
        Me.Lbl_OpnSndAlrm_Snd1.Location = New System.Drawing.Point(405, 15)
        Me.Lbl_OpnSndAlrm_Snd1.Name = "Lbl_OpnSndAlrm_Snd1"
        Me.Lbl_OpnSndAlrm_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_OpnSndAlrm_Snd1.TabIndex = 32
        Me.Lbl_OpnSndAlrm_Snd1.Text = "Open Sender"
        Me.Lbl_OpnSndAlrm_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GrpBx_Typ_Snd
        '
        Me.GrpBx_Typ_Snd.Controls.Add(Me.Lbl_SndTyp_Snd1)
        Me.GrpBx_Typ_Snd.Controls.Add(Me.Lbl_InpTyp_Snd1)
        Me.GrpBx_Typ_Snd.Controls.Add(Me.Lbl_GrpEdit_Snd1)
        Me.GrpBx_Typ_Snd.Controls.Add(Me.CmbBx_SndTyp_Snd)
        Me.GrpBx_Typ_Snd.Controls.Add(Me.CmbBx_InpTyp_Snd)
        Me.GrpBx_Typ_Snd.Controls.Add(Me.Btn_GrphEdit_Snd)
        Me.GrpBx_Typ_Snd.Location = New System.Drawing.Point(15, 20)
        Me.GrpBx_Typ_Snd.Name = "GrpBx_Typ_Snd"
        Me.GrpBx_Typ_Snd.Size = New System.Drawing.Size(608, 80)
        Me.GrpBx_Typ_Snd.TabIndex = 4
        Me.GrpBx_Typ_Snd.TabStop = False
        Me.GrpBx_Typ_Snd.Text = "Type"
        '
        'Lbl_SndTyp_Snd1
        '
        Me.Lbl_SndTyp_Snd1.BackColor = System.Drawing.Color.Transparent
        Me.Lbl_SndTyp_Snd1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(162, Byte))
        Me.Lbl_SndTyp_Snd1.Location = New System.Drawing.Point(25, 15)
        Me.Lbl_SndTyp_Snd1.Margin = New System.Windows.Forms.Padding(3)
        Me.Lbl_SndTyp_Snd1.Name = "Lbl_SndTyp_Snd1"
        Me.Lbl_SndTyp_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_SndTyp_Snd1.TabIndex = 36
        Me.Lbl_SndTyp_Snd1.Text = "Sender"
        Me.Lbl_SndTyp_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_InpTyp_Snd1
        '
        Me.Lbl_InpTyp_Snd1.Location = New System.Drawing.Point(215, 15)
        Me.Lbl_InpTyp_Snd1.Name = "Lbl_InpTyp_Snd1"
        Me.Lbl_InpTyp_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_InpTyp_Snd1.TabIndex = 37
        Me.Lbl_InpTyp_Snd1.Text = "Input"
        Me.Lbl_InpTyp_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Lbl_GrpEdit_Snd1
        '
        Me.Lbl_GrpEdit_Snd1.Location = New System.Drawing.Point(405, 15)
        Me.Lbl_GrpEdit_Snd1.Name = "Lbl_GrpEdit_Snd1"
        Me.Lbl_GrpEdit_Snd1.Size = New System.Drawing.Size(170, 21)
        Me.Lbl_GrpEdit_Snd1.TabIndex = 38
        Me.Lbl_GrpEdit_Snd1.Text = "Sender Graph"
        Me.Lbl_GrpEdit_Snd1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbBx_SndTyp_Snd
        '
        Me.CmbBx_SndTyp_Snd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_SndTyp_Snd.FormattingEnabled = True
        Me.CmbBx_SndTyp_Snd.Location = New System.Drawing.Point(25, 40)
        Me.CmbBx_SndTyp_Snd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbBx_SndTyp_Snd.Name = "CmbBx_SndTyp_Snd"
        Me.CmbBx_SndTyp_Snd.Size = New System.Drawing.Size(170, 21)
        Me.CmbBx_SndTyp_Snd.TabIndex = 0
        '
        'CmbBx_InpTyp_Snd
        '
        Me.CmbBx_InpTyp_Snd.DropDownHeight = 125
        Me.CmbBx_InpTyp_Snd.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBx_InpTyp_Snd.DropDownWidth = 106
        Me.CmbBx_InpTyp_Snd.FormattingEnabled = True
        Me.CmbBx_InpTyp_Snd.IntegralHeight = False
        Me.CmbBx_InpTyp_Snd.ItemHeight = 13
        Me.CmbBx_InpTyp_Snd.Location = New System.Drawing.Point(215, 40)
        Me.CmbBx_InpTyp_Snd.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.CmbBx_InpTyp_Snd.Name = "CmbBx_InpTyp_Snd"
        Me.CmbBx_InpTyp_Snd.Size = New System.Drawing.Size(170, 21)
        Me.CmbBx_InpTyp_Snd.TabIndex = 1
        '
        'Btn_GrphEdit_Snd
        '
        Me.Btn_GrphEdit_Snd.Location = New System.Drawing.Point(405, 40)
        Me.Btn_GrphEdit_Snd.Name = "Btn_GrphEdit_Snd"
        Me.Btn_GrphEdit_Snd.Size = New System.Drawing.Size(170, 24)
        Me.Btn_GrphEdit_Snd.TabIndex = 2
        Me.Btn_GrphEdit_Snd.Text = "Edit"
        Me.Btn_GrphEdit_Snd.UseVisualStyleBackColor = True
        '
        'DK_SenderD650
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.GrpBx_AlrmLvl_Snd)
        Me.Controls.Add(Me.GrpBx_Str_Snd)
        Me.Controls.Add(Me.GrpBx_Alrm_Snd)
        Me.Controls.Add(Me.GrpBx_Typ_Snd)
        Me.Name = "DK_SenderD650"
        Me.Size = New System.Drawing.Size(716, 505)
        Me.GrpBx_AlrmLvl_Snd.ResumeLayout(False)
        Me.GrpBx_AlrmLvl_Snd.PerformLayout()
        CType(Me.NumUpDwn_HighAlrm_Snd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_HighAlrm_Snd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_HighWarn_Snd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_LowWarn_Snd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_HighWarn_Snd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.NumUpDwn_LowAlrm_Snd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_LowWarn_Snd, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.TrckBr_LowAlrm_Snd, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GrpBx_Str_Snd.ResumeLayout(False)
        Me.GrpBx_Str_Snd.PerformLayout()
        Me.GrpBx_Alrm_Snd.ResumeLayout(False)
        Me.GrpBx_Typ_Snd.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Public GrpBx_AlrmLvl_Snd As System.Windows.Forms.GroupBox
    Public NumUpDwn_HighAlrm_Snd As System.Windows.Forms.NumericUpDown
    Public TrckBr_HighAlrm_Snd As System.Windows.Forms.TrackBar
    Public NumUpDwn_HighWarn_Snd As System.Windows.Forms.NumericUpDown
    Public WithEvents ChckBx_HighAlrmEnb_Snd As System.Windows.Forms.CheckBox
    Public NumUpDwn_LowWarn_Snd As System.Windows.Forms.NumericUpDown
    Public TrckBr_HighWarn_Snd As System.Windows.Forms.TrackBar
    Public NumUpDwn_LowAlrm_Snd As System.Windows.Forms.NumericUpDown
    Public WithEvents ChckBx_LowAlrmEnb_Snd As System.Windows.Forms.CheckBox
    Public TrckBr_LowWarn_Snd As System.Windows.Forms.TrackBar
    Public WithEvents ChckBx_HighWarnEnb_Snd As System.Windows.Forms.CheckBox
    Public TrckBr_LowAlrm_Snd As System.Windows.Forms.TrackBar
    Public WithEvents ChckBx_LowWarnEnb_Snd As System.Windows.Forms.CheckBox
    Public Lbl_AlrmUnit2_Snd As System.Windows.Forms.Label
    Public Lbl_AlrmUnit1_Snd As System.Windows.Forms.Label
    Public Lbl_Val_HighAlrm_Snd As System.Windows.Forms.Label
    Public Lbl_Val_HighWarn_Snd As System.Windows.Forms.Label
    Public Lbl_Val_LowWarn_Snd As System.Windows.Forms.Label
    Public Lbl_Val_LowAlrm_Snd As System.Windows.Forms.Label
    Public GrpBx_Str_Snd As System.Windows.Forms.GroupBox
    Public MskdTxtBx_HighAlrm_Snd As System.Windows.Forms.MaskedTextBox
    Public MskdTxtBx_LowAlrm_Snd As System.Windows.Forms.MaskedTextBox
    Public Lbl_StrName_Snd1 As System.Windows.Forms.Label
    Public MskdTxtBx_SndName_Snd As System.Windows.Forms.MaskedTextBox
    Public Lbl_StrLoAlrm_Snd1 As System.Windows.Forms.Label
    Public Lbl_StrHiAlrm_Snd1 As System.Windows.Forms.Label
    Public GrpBx_Alrm_Snd As System.Windows.Forms.GroupBox
    Public CmbBx_AlrmTyp_Snd As System.Windows.Forms.ComboBox
    Public CmbBx_OpnAlrm_Snd As System.Windows.Forms.ComboBox
    Public CmbBx_AlrmHndl_Snd As System.Windows.Forms.ComboBox
    Public Lbl_AlrmTyp_Snd1 As System.Windows.Forms.Label
    Public Lbl_AlrmHndl_Snd1 As System.Windows.Forms.Label
    Public Lbl_OpnSndAlrm_Snd1 As System.Windows.Forms.Label
    Public GrpBx_Typ_Snd As System.Windows.Forms.GroupBox
    Public Lbl_SndTyp_Snd1 As System.Windows.Forms.Label
    Public Lbl_InpTyp_Snd1 As System.Windows.Forms.Label
    Public Lbl_GrpEdit_Snd1 As System.Windows.Forms.Label
    Public CmbBx_SndTyp_Snd As System.Windows.Forms.ComboBox
    Public CmbBx_InpTyp_Snd As System.Windows.Forms.ComboBox
    Public Btn_GrphEdit_Snd As System.Windows.Forms.Button

End Class
