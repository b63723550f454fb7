Namespace D9001D
Partial Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim TreeNode1 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("General")
        Dim TreeNode2 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Alarms")
        Dim TreeNode3 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Counters")
        Dim TreeNode4 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Event Log")
        Dim TreeNode5 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Matrix")
        Dim TreeNode33 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Scada", New System.Windows.Forms.TreeNode() {TreeNode1, TreeNode2, TreeNode3, TreeNode4, TreeNode5})
        Dim TreeNode7 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("None")
        Dim TreeNode8 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(50/51) Phase OverCurrent")
        Dim TreeNode9 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(46) Neg Seq OverCurrent")
        Dim TreeNode10 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(46BC) Broken Conductor")
        Dim TreeNode11 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(50N/51N) Earth Fault")
        Dim TreeNode12 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(50BF) Circuit Breaker Fail")
        Dim TreeNode13 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(79) Auto Reclose Func.")
        Dim TreeNode14 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Cold Load Pickup")
        Dim TreeNode15 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Current Trafo Supervision")
        Dim TreeNode16 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(81)Frequency")
        Dim TreeNode17 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(49)Thermal Overload")
        Dim TreeNode18 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(27/59)Voltage Protection")
        Dim TreeNode19 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("(47)Negative Sequence OverVoltage")
        Dim TreeNode20 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Protection Functions", New System.Windows.Forms.TreeNode() {TreeNode8, TreeNode9, TreeNode10, TreeNode11, TreeNode12, TreeNode13, TreeNode14, TreeNode15, TreeNode16, TreeNode17, TreeNode18, TreeNode19})
        Dim TreeNode21 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Common Settings")
        Dim TreeNode22 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Measurement")
        Dim TreeNode23 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Protection")
        Dim TreeNode1223 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Extra")
        Dim TreeNode2232 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Command")
        Dim TreeNode32 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IEC104", New System.Windows.Forms.TreeNode() {TreeNode21, TreeNode22, TreeNode23, TreeNode1223, TreeNode2232})
        Dim TreeNode26 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Common Settings")
        Dim TreeNode25 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Protection")
        Dim TreeNode31 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("Command")
        Dim TreeNode28 As System.Windows.Forms.TreeNode = New System.Windows.Forms.TreeNode("IEC103", New System.Windows.Forms.TreeNode() {TreeNode26, TreeNode25, TreeNode31})
        Me.MnStrp_Main = New System.Windows.Forms.MenuStrip()
        Me.FileToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ExitToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolsToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.PaswordProtectionTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.EnableTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.DisableTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtMdTlStrpMnItm = New System.Windows.Forms.ToolStripMenuItem()
        Me.RestartDeviceToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.UploadLogoToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.LanguageMangmentToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.HelpToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.AboutToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.TlStrp_MainBot = New System.Windows.Forms.ToolStrip()
        Me.TlStrpLbl5_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl6_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl3_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl4_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl1_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpLbl1_DeviceID = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpSprtr4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpPrgrssBr = New System.Windows.Forms.ToolStripProgressBar()
        Me.TlStrpLbl2_ConSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrpSprtr1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl_CnctType = New System.Windows.Forms.ToolStripLabel()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.TlStrpLbl1_DataSts = New System.Windows.Forms.ToolStripLabel()
        Me.TlStrp_ReadState = New System.Windows.Forms.ToolStripLabel()
        Me.PnlMain = New System.Windows.Forms.Panel()
        Me.MainSplitContainer = New System.Windows.Forms.SplitContainer()
        Me.Main_TabLeft = New System.Windows.Forms.TabControl()
        Me.TabPg_Scada = New System.Windows.Forms.TabPage()
        Me.TrVw_Scada = New System.Windows.Forms.TreeView()
        Me.TabPg_Parameters = New System.Windows.Forms.TabPage()
        Me.Pnl_MainConfig = New System.Windows.Forms.Panel()
        Me.Btn_WrToDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmDev = New System.Windows.Forms.Button()
        Me.Btn_RdFrmFile = New System.Windows.Forms.Button()
        Me.Btn_WrToFile = New System.Windows.Forms.Button()
        Me.TrVw_Configuration = New System.Windows.Forms.TreeView()
        Me.TabPg_ProtectionFunc = New System.Windows.Forms.TabPage()
        Me.TrVw_ProFunc = New System.Windows.Forms.TreeView()
        Me.TabPg_IEC104 = New System.Windows.Forms.TabPage()
        Me.TrVw_IEC104 = New System.Windows.Forms.TreeView()
        Me.TabPg_IEC103 = New System.Windows.Forms.TabPage()
        Me.TrVw_IEC103 = New System.Windows.Forms.TreeView()
        Me.Pnl_ProtFunc = New System.Windows.Forms.Panel()
        Me.Tab_ProtFunc = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl3 = New System.Windows.Forms.TabControl()
        Me.TabPage11 = New System.Windows.Forms.TabPage()
        Me.GroupBox74 = New System.Windows.Forms.GroupBox()
        Me.Label627 = New System.Windows.Forms.Label()
        Me.NumericUpDown252 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar252 = New System.Windows.Forms.TrackBar()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.NumericUpDown16 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar16 = New System.Windows.Forms.TrackBar()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.ComboBox5 = New System.Windows.Forms.ComboBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.ComboBox8 = New System.Windows.Forms.ComboBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.NumericUpDown17 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar17 = New System.Windows.Forms.TrackBar()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.NumericUpDown7 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar7 = New System.Windows.Forms.TrackBar()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown8 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar8 = New System.Windows.Forms.TrackBar()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.NumericUpDown9 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar9 = New System.Windows.Forms.TrackBar()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.NumericUpDown10 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar10 = New System.Windows.Forms.TrackBar()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.NumericUpDown11 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar11 = New System.Windows.Forms.TrackBar()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.NumericUpDown12 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar12 = New System.Windows.Forms.TrackBar()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.ComboBox3 = New System.Windows.Forms.ComboBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ComboBox4 = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.NumericUpDown13 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar13 = New System.Windows.Forms.TrackBar()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.NumericUpDown14 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar14 = New System.Windows.Forms.TrackBar()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.ComboBox6 = New System.Windows.Forms.ComboBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.ComboBox7 = New System.Windows.Forms.ComboBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.NumericUpDown15 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar15 = New System.Windows.Forms.TrackBar()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.NumericUpDown6 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar6 = New System.Windows.Forms.TrackBar()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.ComboBox2 = New System.Windows.Forms.ComboBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Lbl_PF_PhsOvCurr_DTAdder_A = New System.Windows.Forms.Label()
        Me.NumericUpDown5 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar5 = New System.Windows.Forms.TrackBar()
        Me.Lbl_PF_PhsOvCurr_KRI_A = New System.Windows.Forms.Label()
        Me.NumericUpDown4 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar4 = New System.Windows.Forms.TrackBar()
        Me.Lbl_PF_PhsOvCurr_TDial_A = New System.Windows.Forms.Label()
        Me.NumericUpDown3 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar3 = New System.Windows.Forms.TrackBar()
        Me.Lbl_PF_PhsOvCurr_TMS_A = New System.Windows.Forms.Label()
        Me.NumericUpDown2 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar2 = New System.Windows.Forms.TrackBar()
        Me.Lbl_PF_PhsOvCurr_TmDly_A = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar1 = New System.Windows.Forms.TrackBar()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbBx_PF_PhsOvCurr_Drct_A = New System.Windows.Forms.ComboBox()
        Me.Lbl_PF_PhsOvCurr_Drct_A = New System.Windows.Forms.Label()
        Me.CmbBx_PF_PhsOvCurr_Fnc_A = New System.Windows.Forms.ComboBox()
        Me.Lbl_PF_PhsOvCurr_Fnc_A = New System.Windows.Forms.Label()
        Me.Lbl_PF_PhsOvCurr_CurrIn_A = New System.Windows.Forms.Label()
        Me.NumUpDwn_PhO_CurrIN = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_PhO_CurrIN = New System.Windows.Forms.TrackBar()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabControl2 = New System.Windows.Forms.TabControl()
        Me.TabPage8 = New System.Windows.Forms.TabPage()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.Label113 = New System.Windows.Forms.Label()
        Me.NumericUpDown56 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar56 = New System.Windows.Forms.TrackBar()
        Me.Label114 = New System.Windows.Forms.Label()
        Me.ComboBox34 = New System.Windows.Forms.ComboBox()
        Me.Label115 = New System.Windows.Forms.Label()
        Me.ComboBox35 = New System.Windows.Forms.ComboBox()
        Me.Label116 = New System.Windows.Forms.Label()
        Me.Label117 = New System.Windows.Forms.Label()
        Me.NumericUpDown61 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar61 = New System.Windows.Forms.TrackBar()
        Me.GroupBox13 = New System.Windows.Forms.GroupBox()
        Me.Label101 = New System.Windows.Forms.Label()
        Me.NumericUpDown54 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar54 = New System.Windows.Forms.TrackBar()
        Me.Label102 = New System.Windows.Forms.Label()
        Me.ComboBox30 = New System.Windows.Forms.ComboBox()
        Me.Label103 = New System.Windows.Forms.Label()
        Me.Label104 = New System.Windows.Forms.Label()
        Me.NumericUpDown55 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar55 = New System.Windows.Forms.TrackBar()
        Me.Label106 = New System.Windows.Forms.Label()
        Me.NumericUpDown57 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar57 = New System.Windows.Forms.TrackBar()
        Me.Label107 = New System.Windows.Forms.Label()
        Me.NumericUpDown58 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar58 = New System.Windows.Forms.TrackBar()
        Me.Label108 = New System.Windows.Forms.Label()
        Me.NumericUpDown59 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar59 = New System.Windows.Forms.TrackBar()
        Me.Label109 = New System.Windows.Forms.Label()
        Me.ComboBox31 = New System.Windows.Forms.ComboBox()
        Me.Label110 = New System.Windows.Forms.Label()
        Me.ComboBox32 = New System.Windows.Forms.ComboBox()
        Me.Label111 = New System.Windows.Forms.Label()
        Me.Label112 = New System.Windows.Forms.Label()
        Me.NumericUpDown60 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar60 = New System.Windows.Forms.TrackBar()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.TabControl4 = New System.Windows.Forms.TabControl()
        Me.TabPage14 = New System.Windows.Forms.TabPage()
        Me.GroupBox19 = New System.Windows.Forms.GroupBox()
        Me.Label152 = New System.Windows.Forms.Label()
        Me.NumericUpDown78 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar78 = New System.Windows.Forms.TrackBar()
        Me.Label153 = New System.Windows.Forms.Label()
        Me.ComboBox49 = New System.Windows.Forms.ComboBox()
        Me.Label155 = New System.Windows.Forms.Label()
        Me.Label156 = New System.Windows.Forms.Label()
        Me.NumericUpDown79 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar79 = New System.Windows.Forms.TrackBar()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.TabControl5 = New System.Windows.Forms.TabControl()
        Me.TabPage17 = New System.Windows.Forms.TabPage()
        Me.GroupBox23 = New System.Windows.Forms.GroupBox()
        Me.Label178 = New System.Windows.Forms.Label()
        Me.NumericUpDown93 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar93 = New System.Windows.Forms.TrackBar()
        Me.Label179 = New System.Windows.Forms.Label()
        Me.ComboBox55 = New System.Windows.Forms.ComboBox()
        Me.Label181 = New System.Windows.Forms.Label()
        Me.Label182 = New System.Windows.Forms.Label()
        Me.NumericUpDown94 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar94 = New System.Windows.Forms.TrackBar()
        Me.GroupBox22 = New System.Windows.Forms.GroupBox()
        Me.Label177 = New System.Windows.Forms.Label()
        Me.NumericUpDown92 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar92 = New System.Windows.Forms.TrackBar()
        Me.Label176 = New System.Windows.Forms.Label()
        Me.NumericUpDown91 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar91 = New System.Windows.Forms.TrackBar()
        Me.Label164 = New System.Windows.Forms.Label()
        Me.NumericUpDown84 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar84 = New System.Windows.Forms.TrackBar()
        Me.Label165 = New System.Windows.Forms.Label()
        Me.ComboBox51 = New System.Windows.Forms.ComboBox()
        Me.Label166 = New System.Windows.Forms.Label()
        Me.Label167 = New System.Windows.Forms.Label()
        Me.NumericUpDown85 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar85 = New System.Windows.Forms.TrackBar()
        Me.Label168 = New System.Windows.Forms.Label()
        Me.NumericUpDown86 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar86 = New System.Windows.Forms.TrackBar()
        Me.Label169 = New System.Windows.Forms.Label()
        Me.NumericUpDown87 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar87 = New System.Windows.Forms.TrackBar()
        Me.Label170 = New System.Windows.Forms.Label()
        Me.NumericUpDown88 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar88 = New System.Windows.Forms.TrackBar()
        Me.Label171 = New System.Windows.Forms.Label()
        Me.NumericUpDown89 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar89 = New System.Windows.Forms.TrackBar()
        Me.Label172 = New System.Windows.Forms.Label()
        Me.ComboBox53 = New System.Windows.Forms.ComboBox()
        Me.Label174 = New System.Windows.Forms.Label()
        Me.Label175 = New System.Windows.Forms.Label()
        Me.NumericUpDown90 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar90 = New System.Windows.Forms.TrackBar()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabControl6 = New System.Windows.Forms.TabControl()
        Me.TabPage20 = New System.Windows.Forms.TabPage()
        Me.GroupBox28 = New System.Windows.Forms.GroupBox()
        Me.Label226 = New System.Windows.Forms.Label()
        Me.Label221 = New System.Windows.Forms.Label()
        Me.ComboBox66 = New System.Windows.Forms.ComboBox()
        Me.Label223 = New System.Windows.Forms.Label()
        Me.NumericUpDown117 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar117 = New System.Windows.Forms.TrackBar()
        Me.Label222 = New System.Windows.Forms.Label()
        Me.ComboBox67 = New System.Windows.Forms.ComboBox()
        Me.Label224 = New System.Windows.Forms.Label()
        Me.Label225 = New System.Windows.Forms.Label()
        Me.NumericUpDown118 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar118 = New System.Windows.Forms.TrackBar()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TabControl7 = New System.Windows.Forms.TabControl()
        Me.TabPage23 = New System.Windows.Forms.TabPage()
        Me.GroupBox31 = New System.Windows.Forms.GroupBox()
        Me.Label250 = New System.Windows.Forms.Label()
        Me.Label243 = New System.Windows.Forms.Label()
        Me.Label241 = New System.Windows.Forms.Label()
        Me.Label239 = New System.Windows.Forms.Label()
        Me.Label240 = New System.Windows.Forms.Label()
        Me.NumericUpDown124 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar124 = New System.Windows.Forms.TrackBar()
        Me.Label242 = New System.Windows.Forms.Label()
        Me.Label244 = New System.Windows.Forms.Label()
        Me.NumericUpDown126 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar126 = New System.Windows.Forms.TrackBar()
        Me.Label245 = New System.Windows.Forms.Label()
        Me.NumericUpDown127 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar127 = New System.Windows.Forms.TrackBar()
        Me.Label246 = New System.Windows.Forms.Label()
        Me.NumericUpDown128 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar128 = New System.Windows.Forms.TrackBar()
        Me.Label247 = New System.Windows.Forms.Label()
        Me.NumericUpDown129 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar129 = New System.Windows.Forms.TrackBar()
        Me.Label248 = New System.Windows.Forms.Label()
        Me.NumericUpDown130 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar130 = New System.Windows.Forms.TrackBar()
        Me.TabPage7 = New System.Windows.Forms.TabPage()
        Me.TabControl8 = New System.Windows.Forms.TabControl()
        Me.TabPage26 = New System.Windows.Forms.TabPage()
        Me.GroupBox82 = New System.Windows.Forms.GroupBox()
        Me.Label647 = New System.Windows.Forms.Label()
        Me.NumericUpDown262 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar262 = New System.Windows.Forms.TrackBar()
        Me.Label648 = New System.Windows.Forms.Label()
        Me.Label645 = New System.Windows.Forms.Label()
        Me.NumericUpDown261 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar261 = New System.Windows.Forms.TrackBar()
        Me.Label646 = New System.Windows.Forms.Label()
        Me.GroupBox77 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown255 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar255 = New System.Windows.Forms.TrackBar()
        Me.ComboBox129 = New System.Windows.Forms.ComboBox()
        Me.Label630 = New System.Windows.Forms.Label()
        Me.Label631 = New System.Windows.Forms.Label()
        Me.ComboBox137 = New System.Windows.Forms.ComboBox()
        Me.Label632 = New System.Windows.Forms.Label()
        Me.Label633 = New System.Windows.Forms.Label()
        Me.NumericUpDown256 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar256 = New System.Windows.Forms.TrackBar()
        Me.Label634 = New System.Windows.Forms.Label()
        Me.GroupBox37 = New System.Windows.Forms.GroupBox()
        Me.ComboBox92 = New System.Windows.Forms.ComboBox()
        Me.Label347 = New System.Windows.Forms.Label()
        Me.Label286 = New System.Windows.Forms.Label()
        Me.ComboBox75 = New System.Windows.Forms.ComboBox()
        Me.Label294 = New System.Windows.Forms.Label()
        Me.NumericUpDown152 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar152 = New System.Windows.Forms.TrackBar()
        Me.Label297 = New System.Windows.Forms.Label()
        Me.NumericUpDown153 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar153 = New System.Windows.Forms.TrackBar()
        Me.Label298 = New System.Windows.Forms.Label()
        Me.GroupBox36 = New System.Windows.Forms.GroupBox()
        Me.ComboBox89 = New System.Windows.Forms.ComboBox()
        Me.Label344 = New System.Windows.Forms.Label()
        Me.Label277 = New System.Windows.Forms.Label()
        Me.ComboBox73 = New System.Windows.Forms.ComboBox()
        Me.Label279 = New System.Windows.Forms.Label()
        Me.NumericUpDown142 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar142 = New System.Windows.Forms.TrackBar()
        Me.Label295 = New System.Windows.Forms.Label()
        Me.NumericUpDown154 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar154 = New System.Windows.Forms.TrackBar()
        Me.Label296 = New System.Windows.Forms.Label()
        Me.GroupBox35 = New System.Windows.Forms.GroupBox()
        Me.ComboBox86 = New System.Windows.Forms.ComboBox()
        Me.Label341 = New System.Windows.Forms.Label()
        Me.Label280 = New System.Windows.Forms.Label()
        Me.ComboBox72 = New System.Windows.Forms.ComboBox()
        Me.Label289 = New System.Windows.Forms.Label()
        Me.NumericUpDown143 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar143 = New System.Windows.Forms.TrackBar()
        Me.Label290 = New System.Windows.Forms.Label()
        Me.NumericUpDown144 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar144 = New System.Windows.Forms.TrackBar()
        Me.Label291 = New System.Windows.Forms.Label()
        Me.NumericUpDown150 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar150 = New System.Windows.Forms.TrackBar()
        Me.Label292 = New System.Windows.Forms.Label()
        Me.NumericUpDown151 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar151 = New System.Windows.Forms.TrackBar()
        Me.Label293 = New System.Windows.Forms.Label()
        Me.GroupBox34 = New System.Windows.Forms.GroupBox()
        Me.ComboBox83 = New System.Windows.Forms.ComboBox()
        Me.Label338 = New System.Windows.Forms.Label()
        Me.Label276 = New System.Windows.Forms.Label()
        Me.Label287 = New System.Windows.Forms.Label()
        Me.ComboBox74 = New System.Windows.Forms.ComboBox()
        Me.Label275 = New System.Windows.Forms.Label()
        Me.Label281 = New System.Windows.Forms.Label()
        Me.NumericUpDown145 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar145 = New System.Windows.Forms.TrackBar()
        Me.NumericUpDown141 = New System.Windows.Forms.NumericUpDown()
        Me.Label282 = New System.Windows.Forms.Label()
        Me.NumericUpDown146 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar146 = New System.Windows.Forms.TrackBar()
        Me.TrackBar141 = New System.Windows.Forms.TrackBar()
        Me.Label283 = New System.Windows.Forms.Label()
        Me.NumericUpDown147 = New System.Windows.Forms.NumericUpDown()
        Me.Label278 = New System.Windows.Forms.Label()
        Me.TrackBar147 = New System.Windows.Forms.TrackBar()
        Me.Label284 = New System.Windows.Forms.Label()
        Me.NumericUpDown148 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar148 = New System.Windows.Forms.TrackBar()
        Me.Label285 = New System.Windows.Forms.Label()
        Me.TrackBar149 = New System.Windows.Forms.TrackBar()
        Me.NumericUpDown149 = New System.Windows.Forms.NumericUpDown()
        Me.Label288 = New System.Windows.Forms.Label()
        Me.TabPage29 = New System.Windows.Forms.TabPage()
        Me.TabControl10 = New System.Windows.Forms.TabControl()
        Me.TabPage30 = New System.Windows.Forms.TabPage()
        Me.GroupBox46 = New System.Windows.Forms.GroupBox()
        Me.Label356 = New System.Windows.Forms.Label()
        Me.NumericUpDown185 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar185 = New System.Windows.Forms.TrackBar()
        Me.Label351 = New System.Windows.Forms.Label()
        Me.Label352 = New System.Windows.Forms.Label()
        Me.NumericUpDown183 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar183 = New System.Windows.Forms.TrackBar()
        Me.Label353 = New System.Windows.Forms.Label()
        Me.ComboBox96 = New System.Windows.Forms.ComboBox()
        Me.Label354 = New System.Windows.Forms.Label()
        Me.Label355 = New System.Windows.Forms.Label()
        Me.NumericUpDown184 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar184 = New System.Windows.Forms.TrackBar()
        Me.TabPage33 = New System.Windows.Forms.TabPage()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage34 = New System.Windows.Forms.TabPage()
        Me.GroupBox84 = New System.Windows.Forms.GroupBox()
        Me.Label663 = New System.Windows.Forms.Label()
        Me.Label668 = New System.Windows.Forms.Label()
        Me.Label669 = New System.Windows.Forms.Label()
        Me.NumericUpDown271 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar270 = New System.Windows.Forms.TrackBar()
        Me.Label671 = New System.Windows.Forms.Label()
        Me.NumericUpDown272 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar272 = New System.Windows.Forms.TrackBar()
        Me.ComboBox152 = New System.Windows.Forms.ComboBox()
        Me.Label672 = New System.Windows.Forms.Label()
        Me.GroupBox83 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown267 = New System.Windows.Forms.NumericUpDown()
        Me.Label657 = New System.Windows.Forms.Label()
        Me.Label658 = New System.Windows.Forms.Label()
        Me.Label659 = New System.Windows.Forms.Label()
        Me.NumericUpDown268 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar267 = New System.Windows.Forms.TrackBar()
        Me.Label664 = New System.Windows.Forms.Label()
        Me.TrackBar268 = New System.Windows.Forms.TrackBar()
        Me.Label666 = New System.Windows.Forms.Label()
        Me.NumericUpDown269 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar269 = New System.Windows.Forms.TrackBar()
        Me.ComboBox153 = New System.Windows.Forms.ComboBox()
        Me.Label667 = New System.Windows.Forms.Label()
        Me.GroupBox50 = New System.Windows.Forms.GroupBox()
        Me.Label380 = New System.Windows.Forms.Label()
        Me.Label369 = New System.Windows.Forms.Label()
        Me.NumericUpDown193 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar193 = New System.Windows.Forms.TrackBar()
        Me.ComboBox99 = New System.Windows.Forms.ComboBox()
        Me.Label371 = New System.Windows.Forms.Label()
        Me.Label373 = New System.Windows.Forms.Label()
        Me.NumericUpDown195 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar195 = New System.Windows.Forms.TrackBar()
        Me.Label377 = New System.Windows.Forms.Label()
        Me.ComboBox101 = New System.Windows.Forms.ComboBox()
        Me.Label379 = New System.Windows.Forms.Label()
        Me.GroupBox49 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown196 = New System.Windows.Forms.NumericUpDown()
        Me.Label376 = New System.Windows.Forms.Label()
        Me.Label372 = New System.Windows.Forms.Label()
        Me.Label368 = New System.Windows.Forms.Label()
        Me.NumericUpDown192 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar192 = New System.Windows.Forms.TrackBar()
        Me.ComboBox98 = New System.Windows.Forms.ComboBox()
        Me.Label370 = New System.Windows.Forms.Label()
        Me.Label374 = New System.Windows.Forms.Label()
        Me.TrackBar196 = New System.Windows.Forms.TrackBar()
        Me.Label375 = New System.Windows.Forms.Label()
        Me.NumericUpDown197 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar197 = New System.Windows.Forms.TrackBar()
        Me.ComboBox100 = New System.Windows.Forms.ComboBox()
        Me.Label378 = New System.Windows.Forms.Label()
        Me.TabPage37 = New System.Windows.Forms.TabPage()
        Me.TabControl9 = New System.Windows.Forms.TabControl()
        Me.TabPage38 = New System.Windows.Forms.TabPage()
        Me.GroupBox55 = New System.Windows.Forms.GroupBox()
        Me.Label410 = New System.Windows.Forms.Label()
        Me.Label407 = New System.Windows.Forms.Label()
        Me.NumericUpDown207 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar207 = New System.Windows.Forms.TrackBar()
        Me.Label408 = New System.Windows.Forms.Label()
        Me.Label409 = New System.Windows.Forms.Label()
        Me.NumericUpDown208 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar208 = New System.Windows.Forms.TrackBar()
        Me.ComboBox110 = New System.Windows.Forms.ComboBox()
        Me.Label411 = New System.Windows.Forms.Label()
        Me.Label412 = New System.Windows.Forms.Label()
        Me.NumericUpDown209 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar209 = New System.Windows.Forms.TrackBar()
        Me.TabPage41 = New System.Windows.Forms.TabPage()
        Me.TabControl11 = New System.Windows.Forms.TabControl()
        Me.TabPage42 = New System.Windows.Forms.TabPage()
        Me.GroupBox61 = New System.Windows.Forms.GroupBox()
        Me.Label445 = New System.Windows.Forms.Label()
        Me.Label446 = New System.Windows.Forms.Label()
        Me.NumericUpDown224 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar224 = New System.Windows.Forms.TrackBar()
        Me.Label448 = New System.Windows.Forms.Label()
        Me.NumericUpDown225 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar225 = New System.Windows.Forms.TrackBar()
        Me.Label449 = New System.Windows.Forms.Label()
        Me.ComboBox120 = New System.Windows.Forms.ComboBox()
        Me.Label450 = New System.Windows.Forms.Label()
        Me.GroupBox60 = New System.Windows.Forms.GroupBox()
        Me.NumericUpDown221 = New System.Windows.Forms.NumericUpDown()
        Me.Label438 = New System.Windows.Forms.Label()
        Me.Label439 = New System.Windows.Forms.Label()
        Me.NumericUpDown222 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar221 = New System.Windows.Forms.TrackBar()
        Me.TrackBar222 = New System.Windows.Forms.TrackBar()
        Me.NumericUpDown223 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar223 = New System.Windows.Forms.TrackBar()
        Me.ComboBox123 = New System.Windows.Forms.ComboBox()
        Me.Label453 = New System.Windows.Forms.Label()
        Me.ComboBox124 = New System.Windows.Forms.ComboBox()
        Me.Label454 = New System.Windows.Forms.Label()
        Me.Label440 = New System.Windows.Forms.Label()
        Me.Label442 = New System.Windows.Forms.Label()
        Me.Label443 = New System.Windows.Forms.Label()
        Me.ComboBox118 = New System.Windows.Forms.ComboBox()
        Me.Label444 = New System.Windows.Forms.Label()
        Me.GroupBox59 = New System.Windows.Forms.GroupBox()
        Me.Label432 = New System.Windows.Forms.Label()
        Me.Label433 = New System.Windows.Forms.Label()
        Me.NumericUpDown219 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar219 = New System.Windows.Forms.TrackBar()
        Me.ComboBox115 = New System.Windows.Forms.ComboBox()
        Me.Label434 = New System.Windows.Forms.Label()
        Me.Label435 = New System.Windows.Forms.Label()
        Me.NumericUpDown220 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar220 = New System.Windows.Forms.TrackBar()
        Me.Label436 = New System.Windows.Forms.Label()
        Me.ComboBox116 = New System.Windows.Forms.ComboBox()
        Me.Label437 = New System.Windows.Forms.Label()
        Me.GroupBox58 = New System.Windows.Forms.GroupBox()
        Me.ComboBox122 = New System.Windows.Forms.ComboBox()
        Me.Label452 = New System.Windows.Forms.Label()
        Me.ComboBox121 = New System.Windows.Forms.ComboBox()
        Me.Label451 = New System.Windows.Forms.Label()
        Me.NumericUpDown216 = New System.Windows.Forms.NumericUpDown()
        Me.Label425 = New System.Windows.Forms.Label()
        Me.Label426 = New System.Windows.Forms.Label()
        Me.Label427 = New System.Windows.Forms.Label()
        Me.NumericUpDown217 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar216 = New System.Windows.Forms.TrackBar()
        Me.ComboBox113 = New System.Windows.Forms.ComboBox()
        Me.Label428 = New System.Windows.Forms.Label()
        Me.Label429 = New System.Windows.Forms.Label()
        Me.TrackBar217 = New System.Windows.Forms.TrackBar()
        Me.Label430 = New System.Windows.Forms.Label()
        Me.NumericUpDown218 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar218 = New System.Windows.Forms.TrackBar()
        Me.ComboBox114 = New System.Windows.Forms.ComboBox()
        Me.Label431 = New System.Windows.Forms.Label()
        Me.TabPage45 = New System.Windows.Forms.TabPage()
        Me.TabControl12 = New System.Windows.Forms.TabControl()
        Me.TabPage46 = New System.Windows.Forms.TabPage()
        Me.GroupBox70 = New System.Windows.Forms.GroupBox()
        Me.Label441 = New System.Windows.Forms.Label()
        Me.Label447 = New System.Windows.Forms.Label()
        Me.NumericUpDown246 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar246 = New System.Windows.Forms.TrackBar()
        Me.Label457 = New System.Windows.Forms.Label()
        Me.NumericUpDown247 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar247 = New System.Windows.Forms.TrackBar()
        Me.Label466 = New System.Windows.Forms.Label()
        Me.ComboBox117 = New System.Windows.Forms.ComboBox()
        Me.Label487 = New System.Windows.Forms.Label()
        Me.TabPage49 = New System.Windows.Forms.TabPage()
        Me.TabControl13 = New System.Windows.Forms.TabControl()
        Me.TabPage50 = New System.Windows.Forms.TabPage()
        Me.GroupBox89 = New System.Windows.Forms.GroupBox()
        Me.Label100 = New System.Windows.Forms.Label()
        Me.Label525 = New System.Windows.Forms.Label()
        Me.Label527 = New System.Windows.Forms.Label()
        Me.Label530 = New System.Windows.Forms.Label()
        Me.NumericUpDown285 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar285 = New System.Windows.Forms.TrackBar()
        Me.Label531 = New System.Windows.Forms.Label()
        Me.NumericUpDown286 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar286 = New System.Windows.Forms.TrackBar()
        Me.Label532 = New System.Windows.Forms.Label()
        Me.NumericUpDown287 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar287 = New System.Windows.Forms.TrackBar()
        Me.TabPage9 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.NumericUpDown22 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar22 = New System.Windows.Forms.TrackBar()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.NumericUpDown23 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar23 = New System.Windows.Forms.TrackBar()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.NumericUpDown24 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar24 = New System.Windows.Forms.TrackBar()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.ComboBox10 = New System.Windows.Forms.ComboBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.NumericUpDown25 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar25 = New System.Windows.Forms.TrackBar()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.NumericUpDown21 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar21 = New System.Windows.Forms.TrackBar()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.NumericUpDown18 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar18 = New System.Windows.Forms.TrackBar()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.NumericUpDown19 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar19 = New System.Windows.Forms.TrackBar()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.ComboBox9 = New System.Windows.Forms.ComboBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.NumericUpDown20 = New System.Windows.Forms.NumericUpDown()
        Me.TrackBar20 = New System.Windows.Forms.TrackBar()
        Me.Pnl_Scada = New System.Windows.Forms.Panel()
        Me.Tab_Scada = New System.Windows.Forms.TabControl()
        Me.TabPg_General = New System.Windows.Forms.TabPage()
        Me.TblLytPnl_Main_FrqNCur = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_QT32 = New System.Windows.Forms.Label()
        Me.Label622 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_Hz_NA = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_NCur = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_Hz_NA = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A_NCur = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_ZSQ_VZ = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_PSQ_VP = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_NSQ_VN = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_NSQ_IN = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_PSQ_IP = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_ZSQ_IZ = New System.Windows.Forms.Label()
        Me.Label660 = New System.Windows.Forms.Label()
        Me.Label661 = New System.Windows.Forms.Label()
        Me.Label662 = New System.Windows.Forms.Label()
        Me.Label665 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_PhtPh = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_V_U31 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_U23 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_U12 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_U31 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_U23 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_U12 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_PhtPh = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_Cur2 = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_A2_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A2_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A2_I1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A2_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A2_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A2_I1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A2_IN = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A2_IN = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_Cur2 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_P = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_kW_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kW_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kW_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kW_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kW_V1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kW_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kW_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kW_V1 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_PhtN = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_V_V3N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_V2N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_V_V1N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_V3N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_V2N = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_V_V1N = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_Q = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Nm_kVAr_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_Tot = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_kVAr_V1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVAr_V3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVAr_V2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_kVAr_V1 = New System.Windows.Forms.Label()
        Me.TblLytPnl_Main_Cur = New System.Windows.Forms.TableLayoutPanel()
        Me.Lbl_Mains_Val_A_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A_I1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_I3 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_I2 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_I1 = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Nm_A_IN = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Val_A_IN = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_FrqNCur = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_Cur = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_Q = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_P = New System.Windows.Forms.Label()
        Me.Lbl_Mains_Cap_PhtN = New System.Windows.Forms.Label()
        Me.TabPg_Alarms = New System.Windows.Forms.TabPage()
        Me.Lbl_Alarm_Cap_Wrn = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Val_Wrn = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Cap_Alarm = New System.Windows.Forms.Label()
        Me.Lbl_Alarm_Val_Alarm = New System.Windows.Forms.Label()
        Me.TabPg_Counters = New System.Windows.Forms.TabPage()
        Me.Label696 = New System.Windows.Forms.Label()
        Me.TableLayoutPanel4 = New System.Windows.Forms.TableLayoutPanel()
        Me.TabPg_Eventlog = New System.Windows.Forms.TabPage()
        Me.Btn_WriteEventsToFile = New System.Windows.Forms.Button()
        Me.Btn_ReadEventLogFromDevice = New System.Windows.Forms.Button()
        Me.Dgv_Events = New System.Windows.Forms.DataGridView()
        Me.TabPg_Matrix = New System.Windows.Forms.TabPage()
        Me.Pnl_Matrix = New System.Windows.Forms.Panel()
        Me.BtnClearScreen = New System.Windows.Forms.Button()
        Me.DataGrid_Matix = New System.Windows.Forms.DataGridView()
        Me.GroupBox73 = New System.Windows.Forms.GroupBox()
        Me.Label626 = New System.Windows.Forms.Label()
        Me.Label625 = New System.Windows.Forms.Label()
        Me.Label624 = New System.Windows.Forms.Label()
        Me.Label623 = New System.Windows.Forms.Label()
        Me.BtnWriteMatrix = New System.Windows.Forms.Button()
        Me.BtnReadMatrix = New System.Windows.Forms.Button()
        Me.Pnl_Main = New System.Windows.Forms.Panel()
        Me.Pnl_IEC103 = New System.Windows.Forms.Panel()
        Me.Tab_IEC103 = New System.Windows.Forms.TabControl()
        Me.TabPg_CommonSettings103 = New System.Windows.Forms.TabPage()
        Me.GroupBox92 = New System.Windows.Forms.GroupBox()
        Me.Label549 = New System.Windows.Forms.Label()
        Me.TrckBr_IEC103_INF = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC103_INF = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC103_INF = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IEC103_FUN = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC103_FUN = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC103_FUN = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IEC103_PER = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC103_PER = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC103_PER = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IEC103_CA = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC103_CA = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC103_CA = New System.Windows.Forms.NumericUpDown()
        Me.TabPg_Protection103 = New System.Windows.Forms.TabPage()
        Me.TabPg_Command103 = New System.Windows.Forms.TabPage()
        Me.Pnl_IEC104 = New System.Windows.Forms.Panel()
        Me.Tab_IEC104 = New System.Windows.Forms.TabControl()
        Me.TabPg_CommonSettings = New System.Windows.Forms.TabPage()
        Me.GrpBx_CommonSettings = New System.Windows.Forms.GroupBox()
        Me.CmbBx_IEC104_TimeType = New System.Windows.Forms.ComboBox()
        Me.Lbl_IEC104_TimeType = New System.Windows.Forms.Label()
        Me.CmbBx_IEC104_TimeTag = New System.Windows.Forms.ComboBox()
        Me.Lbl_IEC104_TimeTag = New System.Windows.Forms.Label()
        Me.Lbl_IEC104_SboTimeout_Unt = New System.Windows.Forms.Label()
        Me.Lbl_IEC104_DeadBand_Unt = New System.Windows.Forms.Label()
        Me.Lbl_IEC104_Period_Unt = New System.Windows.Forms.Label()
        Me.TrckBr_IEC104_SboTimeout = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC104_SboTimeout = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC104_SboTimeout = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IEC104_DeadBand = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC104_DeadBand = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC104_DeadBand = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IEC104_Period = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC104_Period = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC104_Period = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IEC104_IOA3 = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC104_IOA3 = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC104_IOA3 = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IEC104_CA1 = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC104_CA1 = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC104_CA1 = New System.Windows.Forms.NumericUpDown()
        Me.TrckBr_IEC104_CA2 = New System.Windows.Forms.TrackBar()
        Me.Lbl_IEC104_CA2 = New System.Windows.Forms.Label()
        Me.NumUpDwn_IEC104_CA2 = New System.Windows.Forms.NumericUpDown()
        Me.TabPg_Measurement = New System.Windows.Forms.TabPage()
        Me.TabPg_Protection = New System.Windows.Forms.TabPage()
        Me.TabPg_Extra = New System.Windows.Forms.TabPage()
        Me.TabPg_Command = New System.Windows.Forms.TabPage()
        Me.Label524 = New System.Windows.Forms.Label()
        Me.Label574 = New System.Windows.Forms.Label()
        Me.Label575 = New System.Windows.Forms.Label()
        Me.Label576 = New System.Windows.Forms.Label()
        Me.Label577 = New System.Windows.Forms.Label()
        Me.Label578 = New System.Windows.Forms.Label()
        Me.Label564 = New System.Windows.Forms.Label()
        Me.Label565 = New System.Windows.Forms.Label()
        Me.Label566 = New System.Windows.Forms.Label()
        Me.Label567 = New System.Windows.Forms.Label()
        Me.Label568 = New System.Windows.Forms.Label()
        Me.Label569 = New System.Windows.Forms.Label()
        Me.Label570 = New System.Windows.Forms.Label()
        Me.Label571 = New System.Windows.Forms.Label()
        Me.Label572 = New System.Windows.Forms.Label()
        Me.Label573 = New System.Windows.Forms.Label()
        Me.Label544 = New System.Windows.Forms.Label()
        Me.Label545 = New System.Windows.Forms.Label()
        Me.Label546 = New System.Windows.Forms.Label()
        Me.Label547 = New System.Windows.Forms.Label()
        Me.Label548 = New System.Windows.Forms.Label()
        Me.Tmr_Scada = New System.Windows.Forms.Timer(Me.components)
        Me.Color_Dialog = New System.Windows.Forms.ColorDialog()
        Me.UsrCnt_kWhExp_1 = New D9001D.usrCounter()
        Me.UsrCnt_kWhImp_1 = New D9001D.usrCounter()
        Me.UsrCnt_kVArhInd_1 = New D9001D.usrCounter()
        Me.UsrCnt_kVArhCap_1 = New D9001D.usrCounter()
        Me.UsrCnt_InputCounter2 = New D9001D.usrCounter()
        Me.MnStrp_Main.SuspendLayout()
        Me.TlStrp_MainBot.SuspendLayout()
        Me.PnlMain.SuspendLayout()
        CType(Me.MainSplitContainer, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.MainSplitContainer.Panel1.SuspendLayout()
        Me.MainSplitContainer.Panel2.SuspendLayout()
        Me.MainSplitContainer.SuspendLayout()
        Me.Main_TabLeft.SuspendLayout()
        Me.TabPg_Scada.SuspendLayout()
        Me.TabPg_Parameters.SuspendLayout()
        Me.Pnl_MainConfig.SuspendLayout()
        Me.TabPg_ProtectionFunc.SuspendLayout()
        Me.TabPg_IEC104.SuspendLayout()
        Me.TabPg_IEC103.SuspendLayout()
        Me.Pnl_ProtFunc.SuspendLayout()
        Me.Tab_ProtFunc.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabControl3.SuspendLayout()
        Me.TabPage11.SuspendLayout()
        Me.GroupBox74.SuspendLayout()
        CType(Me.NumericUpDown252, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar252, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox4.SuspendLayout()
        CType(Me.NumericUpDown16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar16, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown17, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar17, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        CType(Me.NumericUpDown7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar7, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar8, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar9, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar10, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar11, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar12, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown13, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar13, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox3.SuspendLayout()
        CType(Me.NumericUpDown14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar14, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown15, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar15, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NumericUpDown6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar6, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar5, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar4, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_PhO_CurrIN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_PhO_CurrIN, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        Me.TabControl2.SuspendLayout()
        Me.TabPage8.SuspendLayout()
        Me.GroupBox14.SuspendLayout()
        CType(Me.NumericUpDown56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar56, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown61, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar61, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox13.SuspendLayout()
        CType(Me.NumericUpDown54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar54, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar55, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar57, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar58, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar59, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown60, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar60, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage3.SuspendLayout()
        Me.TabControl4.SuspendLayout()
        Me.TabPage14.SuspendLayout()
        Me.GroupBox19.SuspendLayout()
        CType(Me.NumericUpDown78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar78, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown79, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar79, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.TabControl5.SuspendLayout()
        Me.TabPage17.SuspendLayout()
        Me.GroupBox23.SuspendLayout()
        CType(Me.NumericUpDown93, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar93, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown94, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar94, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox22.SuspendLayout()
        CType(Me.NumericUpDown92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar92, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar91, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar84, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar85, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar86, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown87, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar87, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar88, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar89, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown90, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar90, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage5.SuspendLayout()
        Me.TabControl6.SuspendLayout()
        Me.TabPage20.SuspendLayout()
        Me.GroupBox28.SuspendLayout()
        CType(Me.NumericUpDown117, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar117, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown118, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar118, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage6.SuspendLayout()
        Me.TabControl7.SuspendLayout()
        Me.TabPage23.SuspendLayout()
        Me.GroupBox31.SuspendLayout()
        CType(Me.NumericUpDown124, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar124, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown126, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar126, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown127, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar127, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown128, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar128, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown129, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar129, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown130, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar130, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage7.SuspendLayout()
        Me.TabControl8.SuspendLayout()
        Me.TabPage26.SuspendLayout()
        Me.GroupBox82.SuspendLayout()
        CType(Me.NumericUpDown262, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar262, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown261, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar261, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox77.SuspendLayout()
        CType(Me.NumericUpDown255, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar255, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown256, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar256, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox37.SuspendLayout()
        CType(Me.NumericUpDown152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar152, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown153, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar153, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox36.SuspendLayout()
        CType(Me.NumericUpDown142, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar142, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown154, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar154, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox35.SuspendLayout()
        CType(Me.NumericUpDown143, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar143, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown144, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar144, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown150, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar150, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown151, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar151, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox34.SuspendLayout()
        CType(Me.NumericUpDown145, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar145, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown141, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown146, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar146, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar141, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown147, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar147, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown148, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar148, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar149, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown149, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage29.SuspendLayout()
        Me.TabControl10.SuspendLayout()
        Me.TabPage30.SuspendLayout()
        Me.GroupBox46.SuspendLayout()
        CType(Me.NumericUpDown185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar185, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown183, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar183, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown184, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar184, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage33.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage34.SuspendLayout()
        Me.GroupBox84.SuspendLayout()
        CType(Me.NumericUpDown271, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar270, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown272, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar272, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox83.SuspendLayout()
        CType(Me.NumericUpDown267, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown268, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar267, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar268, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown269, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar269, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox50.SuspendLayout()
        CType(Me.NumericUpDown193, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar193, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown195, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar195, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox49.SuspendLayout()
        CType(Me.NumericUpDown196, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown192, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar192, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar196, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown197, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar197, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage37.SuspendLayout()
        Me.TabControl9.SuspendLayout()
        Me.TabPage38.SuspendLayout()
        Me.GroupBox55.SuspendLayout()
        CType(Me.NumericUpDown207, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar207, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown208, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar208, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown209, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar209, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage41.SuspendLayout()
        Me.TabControl11.SuspendLayout()
        Me.TabPage42.SuspendLayout()
        Me.GroupBox61.SuspendLayout()
        CType(Me.NumericUpDown224, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar224, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown225, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar225, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox60.SuspendLayout()
        CType(Me.NumericUpDown221, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown222, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar221, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar222, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown223, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar223, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox59.SuspendLayout()
        CType(Me.NumericUpDown219, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar219, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown220, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar220, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox58.SuspendLayout()
        CType(Me.NumericUpDown216, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown217, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar216, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar217, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown218, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar218, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage45.SuspendLayout()
        Me.TabControl12.SuspendLayout()
        Me.TabPage46.SuspendLayout()
        Me.GroupBox70.SuspendLayout()
        CType(Me.NumericUpDown246, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar246, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown247, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar247, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage49.SuspendLayout()
        Me.TabControl13.SuspendLayout()
        Me.TabPage50.SuspendLayout()
        Me.GroupBox89.SuspendLayout()
        CType(Me.NumericUpDown285, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar285, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown286, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar286, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown287, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar287, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NumericUpDown22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar22, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar23, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar24, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown25, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar25, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NumericUpDown21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar21, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar18, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar19, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumericUpDown20, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrackBar20, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_Scada.SuspendLayout()
        Me.Tab_Scada.SuspendLayout()
        Me.TabPg_General.SuspendLayout()
        Me.TblLytPnl_Main_FrqNCur.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.TblLytPnl_Main_PhtPh.SuspendLayout()
        Me.TblLytPnl_Main_Cur2.SuspendLayout()
        Me.TblLytPnl_Main_P.SuspendLayout()
        Me.TblLytPnl_Main_PhtN.SuspendLayout()
        Me.TblLytPnl_Main_Q.SuspendLayout()
        Me.TblLytPnl_Main_Cur.SuspendLayout()
        Me.TabPg_Alarms.SuspendLayout()
        Me.TabPg_Counters.SuspendLayout()
        Me.TableLayoutPanel4.SuspendLayout()
        Me.TabPg_Eventlog.SuspendLayout()
        CType(Me.Dgv_Events, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPg_Matrix.SuspendLayout()
        Me.Pnl_Matrix.SuspendLayout()
        CType(Me.DataGrid_Matix, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox73.SuspendLayout()
        Me.Pnl_IEC103.SuspendLayout()
        Me.Tab_IEC103.SuspendLayout()
        Me.TabPg_CommonSettings103.SuspendLayout()
        Me.GroupBox92.SuspendLayout()
        CType(Me.TrckBr_IEC103_INF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC103_INF, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IEC103_FUN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC103_FUN, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IEC103_PER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC103_PER, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IEC103_CA, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC103_CA, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Pnl_IEC104.SuspendLayout()
        Me.Tab_IEC104.SuspendLayout()
        Me.TabPg_CommonSettings.SuspendLayout()
        Me.GrpBx_CommonSettings.SuspendLayout()
        CType(Me.TrckBr_IEC104_SboTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC104_SboTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IEC104_DeadBand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC104_DeadBand, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IEC104_Period, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC104_Period, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IEC104_IOA3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC104_IOA3, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IEC104_CA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC104_CA1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.TrckBr_IEC104_CA2, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.NumUpDwn_IEC104_CA2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'MnStrp_Main
        '
        Me.MnStrp_Main.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.FileToolStripMenuItem, Me.ToolsToolStripMenuItem, Me.HelpToolStripMenuItem})
        Me.MnStrp_Main.Location = New System.Drawing.Point(0, 0)
        Me.MnStrp_Main.Name = "MnStrp_Main"
        Me.MnStrp_Main.Size = New System.Drawing.Size(1449, 24)
        Me.MnStrp_Main.TabIndex = 5
        Me.MnStrp_Main.Text = "MenuStrip1"
        '
        'FileToolStripMenuItem
        '
        Me.FileToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ExitToolStripMenuItem})
        Me.FileToolStripMenuItem.Name = "FileToolStripMenuItem"
        Me.FileToolStripMenuItem.Size = New System.Drawing.Size(37, 20)
        Me.FileToolStripMenuItem.Text = "File"
        '
        'ExitToolStripMenuItem
        '
        Me.ExitToolStripMenuItem.Image = My.Resources.Resources.ExitIcon
        Me.ExitToolStripMenuItem.Name = "ExitToolStripMenuItem"
        Me.ExitToolStripMenuItem.Size = New System.Drawing.Size(92, 22)
        Me.ExitToolStripMenuItem.Text = "Exit"
        '
        'ToolsToolStripMenuItem
        '
        Me.ToolsToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.PaswordProtectionTlStrpMnItm, Me.BtMdTlStrpMnItm, Me.RestartDeviceToolStripMenuItem, Me.UploadLogoToolStripMenuItem, Me.LanguageMangmentToolStripMenuItem})
        Me.ToolsToolStripMenuItem.Name = "ToolsToolStripMenuItem"
        Me.ToolsToolStripMenuItem.Size = New System.Drawing.Size(47, 20)
        Me.ToolsToolStripMenuItem.Text = "Tools"
        '
        'PaswordProtectionTlStrpMnItm
        '
        Me.PaswordProtectionTlStrpMnItm.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.EnableTlStrpMnItm, Me.DisableTlStrpMnItm})
        Me.PaswordProtectionTlStrpMnItm.Name = "PaswordProtectionTlStrpMnItm"
        Me.PaswordProtectionTlStrpMnItm.Size = New System.Drawing.Size(194, 22)
        Me.PaswordProtectionTlStrpMnItm.Text = "Password Protection"
        '
        'EnableTlStrpMnItm
        '
        Me.EnableTlStrpMnItm.Checked = True
        Me.EnableTlStrpMnItm.CheckState = System.Windows.Forms.CheckState.Checked
        Me.EnableTlStrpMnItm.Name = "EnableTlStrpMnItm"
        Me.EnableTlStrpMnItm.Size = New System.Drawing.Size(112, 22)
        Me.EnableTlStrpMnItm.Text = "Enable"
        '
        'DisableTlStrpMnItm
        '
        Me.DisableTlStrpMnItm.Name = "DisableTlStrpMnItm"
        Me.DisableTlStrpMnItm.Size = New System.Drawing.Size(112, 22)
        Me.DisableTlStrpMnItm.Text = "Disable"
        '
        'BtMdTlStrpMnItm
        '
        Me.BtMdTlStrpMnItm.Name = "BtMdTlStrpMnItm"
        Me.BtMdTlStrpMnItm.Size = New System.Drawing.Size(194, 22)
        Me.BtMdTlStrpMnItm.Text = "Boot Mode"
        '
        'RestartDeviceToolStripMenuItem
        '
        Me.RestartDeviceToolStripMenuItem.Name = "RestartDeviceToolStripMenuItem"
        Me.RestartDeviceToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.RestartDeviceToolStripMenuItem.Text = "Restart Device"
        '
        'UploadLogoToolStripMenuItem
        '
        Me.UploadLogoToolStripMenuItem.Name = "UploadLogoToolStripMenuItem"
        Me.UploadLogoToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.UploadLogoToolStripMenuItem.Text = "Upload Logo"
        '
        'LanguageMangmentToolStripMenuItem
        '
        Me.LanguageMangmentToolStripMenuItem.Name = "LanguageMangmentToolStripMenuItem"
        Me.LanguageMangmentToolStripMenuItem.Size = New System.Drawing.Size(194, 22)
        Me.LanguageMangmentToolStripMenuItem.Text = "Language Managment"
        '
        'HelpToolStripMenuItem
        '
        Me.HelpToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.AboutToolStripMenuItem})
        Me.HelpToolStripMenuItem.Name = "HelpToolStripMenuItem"
        Me.HelpToolStripMenuItem.Size = New System.Drawing.Size(44, 20)
        Me.HelpToolStripMenuItem.Text = "Help"
        '
        'AboutToolStripMenuItem
        '
        Me.AboutToolStripMenuItem.Image = My.Resources.Resources.Information
        Me.AboutToolStripMenuItem.Name = "AboutToolStripMenuItem"
        Me.AboutToolStripMenuItem.Size = New System.Drawing.Size(107, 22)
        Me.AboutToolStripMenuItem.Text = "About"
        '
        'TlStrp_MainBot
        '
        Me.TlStrp_MainBot.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.TlStrp_MainBot.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TlStrpLbl5_ConSts, Me.TlStrpLbl6_ConSts, Me.ToolStripSeparator2, Me.TlStrpLbl3_ConSts, Me.TlStrpLbl4_ConSts, Me.ToolStripSeparator1, Me.TlStrpLbl1_ConSts, Me.TlStrpLbl1_DeviceID, Me.TlStrpSprtr4, Me.TlStrpPrgrssBr, Me.TlStrpLbl2_ConSts, Me.TlStrpSprtr1, Me.TlStrpLbl_CnctType, Me.ToolStripSeparator3, Me.TlStrpLbl1_DataSts, Me.TlStrp_ReadState})
        Me.TlStrp_MainBot.Location = New System.Drawing.Point(0, 737)
        Me.TlStrp_MainBot.Name = "TlStrp_MainBot"
        Me.TlStrp_MainBot.Size = New System.Drawing.Size(1449, 25)
        Me.TlStrp_MainBot.TabIndex = 7
        Me.TlStrp_MainBot.Text = "ToolStrip1"
        '
        'TlStrpLbl5_ConSts
        '
        Me.TlStrpLbl5_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl5_ConSts.Name = "TlStrpLbl5_ConSts"
        Me.TlStrpLbl5_ConSts.Size = New System.Drawing.Size(66, 22)
        Me.TlStrpLbl5_ConSts.Text = "Data Ready"
        '
        'TlStrpLbl6_ConSts
        '
        Me.TlStrpLbl6_ConSts.AutoSize = False
        Me.TlStrpLbl6_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl6_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl6_ConSts.Name = "TlStrpLbl6_ConSts"
        Me.TlStrpLbl6_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl3_ConSts
        '
        Me.TlStrpLbl3_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl3_ConSts.Name = "TlStrpLbl3_ConSts"
        Me.TlStrpLbl3_ConSts.Size = New System.Drawing.Size(18, 22)
        Me.TlStrpLbl3_ConSts.Text = "Tx"
        '
        'TlStrpLbl4_ConSts
        '
        Me.TlStrpLbl4_ConSts.AutoSize = False
        Me.TlStrpLbl4_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl4_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl4_ConSts.Name = "TlStrpLbl4_ConSts"
        Me.TlStrpLbl4_ConSts.Size = New System.Drawing.Size(12, 12)
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_ConSts
        '
        Me.TlStrpLbl1_ConSts.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl1_ConSts.Name = "TlStrpLbl1_ConSts"
        Me.TlStrpLbl1_ConSts.Size = New System.Drawing.Size(19, 22)
        Me.TlStrpLbl1_ConSts.Text = "Rx"
        Me.TlStrpLbl1_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpLbl1_DeviceID
        '
        Me.TlStrpLbl1_DeviceID.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpLbl1_DeviceID.AutoSize = False
        Me.TlStrpLbl1_DeviceID.Name = "TlStrpLbl1_DeviceID"
        Me.TlStrpLbl1_DeviceID.Size = New System.Drawing.Size(300, 22)
        Me.TlStrpLbl1_DeviceID.Text = "Device ID :"
        Me.TlStrpLbl1_DeviceID.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr4
        '
        Me.TlStrpSprtr4.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpSprtr4.Name = "TlStrpSprtr4"
        Me.TlStrpSprtr4.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpPrgrssBr
        '
        Me.TlStrpPrgrssBr.Alignment = System.Windows.Forms.ToolStripItemAlignment.Right
        Me.TlStrpPrgrssBr.AutoSize = False
        Me.TlStrpPrgrssBr.Name = "TlStrpPrgrssBr"
        Me.TlStrpPrgrssBr.Size = New System.Drawing.Size(100, 20)
        Me.TlStrpPrgrssBr.Step = 1
        Me.TlStrpPrgrssBr.Visible = False
        '
        'TlStrpLbl2_ConSts
        '
        Me.TlStrpLbl2_ConSts.AutoSize = False
        Me.TlStrpLbl2_ConSts.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl2_ConSts.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl2_ConSts.Margin = New System.Windows.Forms.Padding(2, 1, 0, 2)
        Me.TlStrpLbl2_ConSts.Name = "TlStrpLbl2_ConSts"
        Me.TlStrpLbl2_ConSts.Size = New System.Drawing.Size(12, 12)
        Me.TlStrpLbl2_ConSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrpSprtr1
        '
        Me.TlStrpSprtr1.Margin = New System.Windows.Forms.Padding(6, 0, 0, 0)
        Me.TlStrpSprtr1.Name = "TlStrpSprtr1"
        Me.TlStrpSprtr1.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl_CnctType
        '
        Me.TlStrpLbl_CnctType.AutoSize = False
        Me.TlStrpLbl_CnctType.BackColor = System.Drawing.Color.Transparent
        Me.TlStrpLbl_CnctType.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Zoom
        Me.TlStrpLbl_CnctType.Margin = New System.Windows.Forms.Padding(5, 1, 0, 2)
        Me.TlStrpLbl_CnctType.Name = "TlStrpLbl_CnctType"
        Me.TlStrpLbl_CnctType.Size = New System.Drawing.Size(25, 22)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Margin = New System.Windows.Forms.Padding(5, 0, 0, 0)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        'TlStrpLbl1_DataSts
        '
        Me.TlStrpLbl1_DataSts.AutoSize = False
        Me.TlStrpLbl1_DataSts.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.TlStrpLbl1_DataSts.Name = "TlStrpLbl1_DataSts"
        Me.TlStrpLbl1_DataSts.Size = New System.Drawing.Size(188, 22)
        Me.TlStrpLbl1_DataSts.Text = "No Connections             "
        Me.TlStrpLbl1_DataSts.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'TlStrp_ReadState
        '
        Me.TlStrp_ReadState.AutoSize = False
        Me.TlStrp_ReadState.Name = "TlStrp_ReadState"
        Me.TlStrp_ReadState.Size = New System.Drawing.Size(150, 22)
        '
        'PnlMain
        '
        Me.PnlMain.Controls.Add(Me.MainSplitContainer)
        Me.PnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.PnlMain.Location = New System.Drawing.Point(0, 24)
        Me.PnlMain.Name = "PnlMain"
        Me.PnlMain.Size = New System.Drawing.Size(1449, 713)
        Me.PnlMain.TabIndex = 8
        '
        'MainSplitContainer
        '
        Me.MainSplitContainer.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.MainSplitContainer.Dock = System.Windows.Forms.DockStyle.Fill
        Me.MainSplitContainer.Location = New System.Drawing.Point(0, 0)
        Me.MainSplitContainer.Name = "MainSplitContainer"
        '
        'MainSplitContainer.Panel1
        '
        Me.MainSplitContainer.Panel1.Controls.Add(Me.Main_TabLeft)
        '
        'MainSplitContainer.Panel2
        '
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_Scada)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_ProtFunc)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_Main)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_IEC103)
        Me.MainSplitContainer.Panel2.Controls.Add(Me.Pnl_IEC104)
        Me.MainSplitContainer.Size = New System.Drawing.Size(1449, 713)
        Me.MainSplitContainer.SplitterDistance = 299
        Me.MainSplitContainer.TabIndex = 7
        '
        'Main_TabLeft
        '
        Me.Main_TabLeft.Controls.Add(Me.TabPg_Scada)
        Me.Main_TabLeft.Controls.Add(Me.TabPg_Parameters)
        Me.Main_TabLeft.Controls.Add(Me.TabPg_ProtectionFunc)
        Me.Main_TabLeft.Controls.Add(Me.TabPg_IEC104)
        Me.Main_TabLeft.Controls.Add(Me.TabPg_IEC103)
        Me.Main_TabLeft.DataBindings.Add(New System.Windows.Forms.Binding("SelectedIndex", My.MySettings.Default, "D411_Selected_Page", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Main_TabLeft.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Main_TabLeft.Location = New System.Drawing.Point(0, 0)
        Me.Main_TabLeft.Name = "Main_TabLeft"
        Me.Main_TabLeft.SelectedIndex = My.MySettings.Default.D411_Selected_Page
        Me.Main_TabLeft.Size = New System.Drawing.Size(295, 709)
        Me.Main_TabLeft.TabIndex = 0
        '
        'TabPg_Scada
        '
        Me.TabPg_Scada.Controls.Add(Me.TrVw_Scada)
        Me.TabPg_Scada.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Scada.Name = "TabPg_Scada"
        Me.TabPg_Scada.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Scada.Size = New System.Drawing.Size(287, 683)
        Me.TabPg_Scada.TabIndex = 0
        Me.TabPg_Scada.Text = "Scada"
        Me.TabPg_Scada.UseVisualStyleBackColor = True
        '
        'TrVw_Scada
        '
        Me.TrVw_Scada.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Scada.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Scada.Name = "TrVw_Scada"
        TreeNode1.Name = "Node_General"
        TreeNode1.Text = "General"
        TreeNode2.Name = "Node_Alarms"
        TreeNode2.Text = "Alarms"
        TreeNode3.Name = "Node_Counters"
        TreeNode3.Text = "Counters"
        TreeNode4.Name = "Node_EventLog"
        TreeNode4.Text = "Event Log"
        TreeNode5.Name = "Node_Matrix"
        TreeNode5.Text = "Matrix"
        TreeNode33.Name = "Node_Scada"
        TreeNode33.Text = "Scada"
        Me.TrVw_Scada.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode33})
        Me.TrVw_Scada.Size = New System.Drawing.Size(281, 677)
        Me.TrVw_Scada.TabIndex = 0
        '
        'TabPg_Parameters
        '
        Me.TabPg_Parameters.Controls.Add(Me.Pnl_MainConfig)
        Me.TabPg_Parameters.Controls.Add(Me.TrVw_Configuration)
        Me.TabPg_Parameters.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_Parameters.Name = "TabPg_Parameters"
        Me.TabPg_Parameters.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_Parameters.Size = New System.Drawing.Size(287, 683)
        Me.TabPg_Parameters.TabIndex = 1
        Me.TabPg_Parameters.Text = "Configuration"
        Me.TabPg_Parameters.UseVisualStyleBackColor = True
        '
        'Pnl_MainConfig
        '
        Me.Pnl_MainConfig.BackColor = System.Drawing.SystemColors.Control
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmDev)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_RdFrmFile)
        Me.Pnl_MainConfig.Controls.Add(Me.Btn_WrToFile)
        Me.Pnl_MainConfig.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.Pnl_MainConfig.Location = New System.Drawing.Point(3, 500)
        Me.Pnl_MainConfig.Name = "Pnl_MainConfig"
        Me.Pnl_MainConfig.Size = New System.Drawing.Size(281, 180)
        Me.Pnl_MainConfig.TabIndex = 3
        '
        'Btn_WrToDev
        '
        Me.Btn_WrToDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToDev.Enabled = False
        Me.Btn_WrToDev.Location = New System.Drawing.Point(23, 96)
        Me.Btn_WrToDev.Name = "Btn_WrToDev"
        Me.Btn_WrToDev.Size = New System.Drawing.Size(237, 28)
        Me.Btn_WrToDev.TabIndex = 2
        Me.Btn_WrToDev.Text = "Write To Device"
        Me.Btn_WrToDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmDev
        '
        Me.Btn_RdFrmDev.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmDev.Enabled = False
        Me.Btn_RdFrmDev.Location = New System.Drawing.Point(23, 14)
        Me.Btn_RdFrmDev.Name = "Btn_RdFrmDev"
        Me.Btn_RdFrmDev.Size = New System.Drawing.Size(237, 28)
        Me.Btn_RdFrmDev.TabIndex = 0
        Me.Btn_RdFrmDev.Text = "Read From Device"
        Me.Btn_RdFrmDev.UseVisualStyleBackColor = True
        '
        'Btn_RdFrmFile
        '
        Me.Btn_RdFrmFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_RdFrmFile.Location = New System.Drawing.Point(22, 56)
        Me.Btn_RdFrmFile.Name = "Btn_RdFrmFile"
        Me.Btn_RdFrmFile.Size = New System.Drawing.Size(237, 28)
        Me.Btn_RdFrmFile.TabIndex = 1
        Me.Btn_RdFrmFile.Text = "Read From File"
        Me.Btn_RdFrmFile.UseVisualStyleBackColor = True
        '
        'Btn_WrToFile
        '
        Me.Btn_WrToFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Btn_WrToFile.Enabled = False
        Me.Btn_WrToFile.Location = New System.Drawing.Point(23, 136)
        Me.Btn_WrToFile.Name = "Btn_WrToFile"
        Me.Btn_WrToFile.Size = New System.Drawing.Size(237, 28)
        Me.Btn_WrToFile.TabIndex = 3
        Me.Btn_WrToFile.Text = "Write To File"
        Me.Btn_WrToFile.UseVisualStyleBackColor = True
        '
        'TrVw_Configuration
        '
        Me.TrVw_Configuration.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_Configuration.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_Configuration.Name = "TrVw_Configuration"
        TreeNode7.Name = "Node0"
        TreeNode7.Text = "None"
        Me.TrVw_Configuration.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode7})
        Me.TrVw_Configuration.Size = New System.Drawing.Size(281, 677)
        Me.TrVw_Configuration.TabIndex = 2
        '
        'TabPg_ProtectionFunc
        '
        Me.TabPg_ProtectionFunc.Controls.Add(Me.TrVw_ProFunc)
        Me.TabPg_ProtectionFunc.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_ProtectionFunc.Name = "TabPg_ProtectionFunc"
        Me.TabPg_ProtectionFunc.Size = New System.Drawing.Size(287, 683)
        Me.TabPg_ProtectionFunc.TabIndex = 2
        Me.TabPg_ProtectionFunc.Text = "Prot. Func"
        Me.TabPg_ProtectionFunc.UseVisualStyleBackColor = True
        '
        'TrVw_ProFunc
        '
        Me.TrVw_ProFunc.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_ProFunc.Location = New System.Drawing.Point(0, 0)
        Me.TrVw_ProFunc.Name = "TrVw_ProFunc"
        TreeNode8.Name = "Node1"
        TreeNode8.Text = "(50/51) Phase OverCurrent"
        TreeNode9.Name = "Node3"
        TreeNode9.Text = "(46) Neg Seq OverCurrent"
        TreeNode10.Name = "Node1"
        TreeNode10.Text = "(46BC) Broken Conductor"
        TreeNode11.Name = "Node3"
        TreeNode11.Text = "(50N/51N) Earth Fault"
        TreeNode12.Name = "Node5"
        TreeNode12.Text = "(50BF) Circuit Breaker Fail"
        TreeNode13.Name = "Node7"
        TreeNode13.Text = "(79) Auto Reclose Func."
        TreeNode14.Name = "Node8"
        TreeNode14.Text = "Cold Load Pickup"
        TreeNode15.Name = "Node2"
        TreeNode15.Text = "Current Trafo Supervision"
        TreeNode16.Name = "Node0"
        TreeNode16.Text = "(81)Frequency"
        TreeNode17.Name = "Node0"
        TreeNode17.Text = "(49)Thermal Overload"
        TreeNode18.Name = "Node0"
        TreeNode18.Text = "(27/59)Voltage Protection"
        TreeNode19.Name = "Node0"
        TreeNode19.Text = "(47)Negative Sequence OverVoltage"
        TreeNode20.Name = "Node0"
        TreeNode20.Text = "Protection Functions"
        Me.TrVw_ProFunc.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode20})
        Me.TrVw_ProFunc.Size = New System.Drawing.Size(287, 683)
        Me.TrVw_ProFunc.TabIndex = 1
        '
        'TabPg_IEC104
        '
        Me.TabPg_IEC104.Controls.Add(Me.TrVw_IEC104)
        Me.TabPg_IEC104.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_IEC104.Name = "TabPg_IEC104"
        Me.TabPg_IEC104.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_IEC104.Size = New System.Drawing.Size(287, 683)
        Me.TabPg_IEC104.TabIndex = 3
        Me.TabPg_IEC104.Text = "IEC104"
        Me.TabPg_IEC104.UseVisualStyleBackColor = True
        '
        'TrVw_IEC104
        '
        Me.TrVw_IEC104.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_IEC104.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_IEC104.Name = "TrVw_IEC104"
        TreeNode21.Name = "Node1"
        TreeNode21.Text = "Common Settings"
        TreeNode22.Name = "Node2"
        TreeNode22.Text = "Measurement"
        TreeNode23.Name = "Node3"
        TreeNode23.Text = "Protection"
        TreeNode1223.Name = "Node4"
        TreeNode1223.Text = "Extra"
        TreeNode2232.Name = "Node5"
        TreeNode2232.Text = "Command"
        TreeNode32.Name = "Node0"
        TreeNode32.Text = "IEC104"
        Me.TrVw_IEC104.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode32})
        Me.TrVw_IEC104.Size = New System.Drawing.Size(281, 677)
        Me.TrVw_IEC104.TabIndex = 2
        '
        'TabPg_IEC103
        '
        Me.TabPg_IEC103.Controls.Add(Me.TrVw_IEC103)
        Me.TabPg_IEC103.Location = New System.Drawing.Point(4, 22)
        Me.TabPg_IEC103.Name = "TabPg_IEC103"
        Me.TabPg_IEC103.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPg_IEC103.Size = New System.Drawing.Size(287, 683)
        Me.TabPg_IEC103.TabIndex = 4
        Me.TabPg_IEC103.Text = "IEC103"
        Me.TabPg_IEC103.UseVisualStyleBackColor = True
        '
        'TrVw_IEC103
        '
        Me.TrVw_IEC103.Dock = System.Windows.Forms.DockStyle.Fill
        Me.TrVw_IEC103.Location = New System.Drawing.Point(3, 3)
        Me.TrVw_IEC103.Name = "TrVw_IEC103"
        TreeNode26.Name = "Node1"
        TreeNode26.Text = "Common Settings"
        TreeNode25.Name = "Node2"
        TreeNode25.Text = "Protection"
        TreeNode31.Name = "Node3"
        TreeNode31.Text = "Command"
        TreeNode28.Name = "Node0"
        TreeNode28.Text = "IEC103"
        Me.TrVw_IEC103.Nodes.AddRange(New System.Windows.Forms.TreeNode() {TreeNode28})
        InitializeComponentPart2()
        InitializeComponentPart3()
        InitializeComponentPart4()
        InitializeComponentPart5()
        InitializeComponentPart6()
        InitializeComponentPart7()
        InitializeComponentPart8()
        InitializeComponentPart9()
        InitializeComponentPart10()
        InitializeComponentPart11()
    End Sub

End Class
End Namespace
