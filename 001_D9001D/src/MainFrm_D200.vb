' Declares the configuration controls of a Windows Forms main form, as one part of a partial
' class. The controls are check boxes, tab pages, group boxes, labels, numeric up-down boxes,
' track bars and masked text boxes. Every field is Friend WithEvents, so any part of the class can
' attach handlers to it with Handles clauses, and the rest of the assembly can reach it. Each
' field is Nothing until a control is assigned to it, and Handles bindings attach only at that
' assignment. The event regions further down hold no code.
Imports System.IO.Ports
Imports DT_Logo.DK_UCs_Graphic
Imports AquaGauge
Imports Microsoft.Win32
Imports System
Imports System.Windows.Forms.DataVisualization
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Check boxes declared singly like this keep only a Boolean Checked state each. Any meaning
    ''' for the wider program comes from whichever code reads them.
    ''' </summary>
    Friend WithEvents ChckBx_Cnfg_EvntMnFail As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntShtDwn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntMnRstr As System.Windows.Forms.CheckBox
    Friend WithEvents GrpBx_Cnfg_Mdl_Misc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_WrnBfrStrt As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_OilPrsSwPr As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_LtchAllWrn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_DlydSimMain As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' This tab page and the group box below it host the timer settings.
    ''' </summary>
    Friend WithEvents TbPg_DevCnfgTmr As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Mdl_AlrmTmr As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' From here the timer settings repeat one pattern: a unit label, a NumericUpDown, a TrackBar
    ''' and a caption label. Nothing in this part ties the Value of the NumericUpDown to that of the
    ''' TrackBar, so any code that keeps them in step must set both.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_FlshRlyOff_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOff As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlshRlyOff As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOff As System.Windows.Forms.Label
    ''' <summary>
    ''' This check box sits among the timer quartets but carries no numeric value of its own.
    ''' </summary>
    Friend WithEvents ChckBx_Cnfg_IntAlrmRly As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_FlshRlyOn_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_AlrmRly_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FlshRlyOn As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FlshRlyOn As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FlshRlyOn As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_AlrmRly As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_AlrmRly As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_AlrmRly As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FltHldOf_Unt As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_FltHldOf As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_FltHldOf As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_FltHldOf As System.Windows.Forms.Label
    ''' <summary>
    ''' This group box holds a second set of option check boxes, separate from GrpBx_Cnfg_Mdl_Misc.
    ''' </summary>
    Friend WithEvents GrpBx_Cnfg_Mdl_FnctMisc As System.Windows.Forms.GroupBox
    Friend WithEvents ChckBx_Cnfg_RvrsCTDir As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EmrBckUp As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_RemConEn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EngCntOnly As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_GprsGtWyEnb As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' The e-mail tab page splits its entries into two groups, one for recipient addresses and one
    ''' for SMTP details.
    ''' </summary>
    Friend WithEvents TbPg_ComCnfgEmail As System.Windows.Forms.TabPage
    Friend WithEvents GrpBx_Cnfg_Comm_EMail As System.Windows.Forms.GroupBox
    ''' <summary>
    ''' Each address is entered in two MaskedTextBox fields, an "a" part and a "b" part, with an
    ''' EMailAtA label declared for each. Code that builds a full address has to read both parts.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_EMailAtA3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAtA2 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr3a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr2a As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailAdrs3 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs2 As System.Windows.Forms.Label
    ''' <summary>
    ''' This single check box stands apart from the address rows and holds only a Checked state.
    ''' </summary>
    Friend WithEvents ChckBx_Cnfg_EMailOnIPChng As System.Windows.Forms.CheckBox
    Friend WithEvents Lbl_Cnfg_EMailAtA1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAdrs1 As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1b As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailAdr1a As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' The SMTP group uses MaskedTextBox for the server, account and password. Whether input is
    ''' hidden or restricted depends on the Mask and PasswordChar settings assigned to these
    ''' controls.
    ''' </summary>
    Friend WithEvents GrpBx_Cnfg_Comm_Smtp As System.Windows.Forms.GroupBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailServer1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_EMailPswrd As System.Windows.Forms.MaskedTextBox
    Friend WithEvents Lbl_Cnfg_EMailServer As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailPswrd As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_EMailAccnt As System.Windows.Forms.Label
    Friend WithEvents MskdTxtBx_Cnfg_EMailAccnt As System.Windows.Forms.MaskedTextBox
    ''' <summary>
    ''' The port has a caption label here, but no input control is declared for it among these
    ''' fields.
    ''' </summary>
    Friend WithEvents Lbl_Cnfg_EMailPort As System.Windows.Forms.Label

#Region " --- form events --- "

#Region " --- form --- "

#End Region ' /// form

#End Region ' /// form events

#Region " --- user controls events --- "

#Region " --- user controls (global list) --- "

#Region " --- label --- "


#End Region ' /// label

#Region " --- numeric updown --- "

#End Region ' /// numeric updown

#Region " --- trackbar --- "

#End Region ' /// trackbar

#Region " --- dropdown list --- "

#End Region ' /// dropdown list

#Region " --- checkbox --- "

#End Region ' /// checkbox


#End Region ' /// user controls

#End Region ' /// user controls events

End Class
End Namespace
