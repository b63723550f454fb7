Namespace D9001D
Partial Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

    Friend WithEvents Lbl_Output_No_1 As System.Windows.Forms.Label
    Friend WithEvents Label345 As System.Windows.Forms.Label
    Friend WithEvents Label347 As System.Windows.Forms.Label
    Friend WithEvents PctBx_DigInputs_1 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_DigInputs_2 As System.Windows.Forms.PictureBox
    Friend WithEvents PctBx_DigOutputs_1 As System.Windows.Forms.PictureBox

    Friend WithEvents GrpBx_Test_Modem As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Test_Modem2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Test_Modem2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Test_Modem1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Test_Modem1 As System.Windows.Forms.Label
    Friend WithEvents GrpBx_Test_RS485 As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Test_RS485_2 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Test_RS485_2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Test_RS485_1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Test_RS485_1 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Test_RS485_4 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Test_RS485_4 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Test_RS485_3 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Test_RS485_3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Test_Mode_Activation As System.Windows.Forms.Label
    Friend WithEvents EnableTestModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DisableTestModeToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator

    Friend WithEvents Panel_DigInpTestCntr As System.Windows.Forms.Panel
    Friend WithEvents TblLytPnl_Gen_FrqNCur As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Val_DigInpTestCntr1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigInpTestCntr1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigInpTestCntr2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_DigInpTestCntr2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_DigInputTestCounters As System.Windows.Forms.Label

    Friend WithEvents Panel_RS485TestCntr As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Val_RS485TestCntr1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_RS485TestCntr1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_RS485TestCntr2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_RS485TestCntr2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Test_RS485TestCntr As System.Windows.Forms.Label

    Friend WithEvents Panel_Modem2TestCntr As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel4 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Val_Modem2TxTestCntr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Modem2TxTestCntr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Modem2RxTestCntr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Modem2RxTestCntr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Modem2TestCounters As System.Windows.Forms.Label

    Friend WithEvents Panel_Modem1TestCntr As System.Windows.Forms.Panel
    Friend WithEvents TableLayoutPanel3 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Val_Modem1TxTestCntr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Modem1TxTestCntr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Modem1RxTestCntr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Val_Modem1RxTestCntr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Modem1TestCounters As System.Windows.Forms.Label

    Friend WithEvents Panel_ModemSendCntr As System.Windows.Forms.Panel
    Friend WithEvents Lbl_ModemSendCntr As System.Windows.Forms.Label
    Friend WithEvents TblLytPnl_Engine_BatV As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents Lbl_Val_ModemSendCntr As System.Windows.Forms.Label
    Friend WithEvents TbCntrl_Communication As System.Windows.Forms.TabControl
    Friend WithEvents TbPg_Comm_Server As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_Comm_SNTP As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_ServerIPAdr2 As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Comm_ServerIPAdr1 As System.Windows.Forms.GroupBox
    Friend WithEvents NumUpDwn_Cnfg_Srvr1Port2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Srvr1Port2 As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_Srvr1Port1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents Lbl_Cnfg_Srvr1Port1 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_Srvr1Adr As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_SrvrAdr1 As System.Windows.Forms.Label
    Friend WithEvents CmbBx_Comm_Server1_SendType As System.Windows.Forms.ComboBox
End Class
End Namespace
