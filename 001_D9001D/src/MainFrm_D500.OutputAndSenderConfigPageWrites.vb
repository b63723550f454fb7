' Loads stored configuration into the settings form's controls: the digital-output and LED
' function combo boxes, and three sender pages. The output pages copy one array entry into each
' combo box. Each sender page decodes its packed type word with ParseSndData and copies 16
' user-definition pairs into ModBusRam.SndUsr_Define and then into its own slot of SndTable. It
' then asks CompareSender for a sender name and fills the name and alarm texts, the enable check
' boxes and the limit controls. The three sender methods differ only in their controls, source
' fields and SndTable slot (0, 1 or 2).
Option Explicit On
Option Infer Off

Imports System.Data.SqlClient
Imports System.IO.Ports
Imports D9001D.MainFrm_D500.SaveLogMsgData
Imports D9001D.MainFrm_D500.SetFileParam
Imports D9001D.MainControlModule
Imports Microsoft.VisualBasic.FileIO.FileSystem
Imports Microsoft.VisualBasic.Logging
Imports Microsoft.Win32


Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits Form


    ''' <summary>
    ''' Fills the standard output page: combo boxes DigOUT01 to DigOUT06 take DigOUTParam entries 0
    ''' to 5, so the combo number is always the array index plus one.
    ''' </summary>
    Private Sub SetPageStdOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT05, CnfgIOPrm.DigOUTParam(4))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT06, CnfgIOPrm.DigOUTParam(5))

    End Sub

    ''' <summary>
    ''' Fills the extended output page with DigOUTParam entries 8 to 39 for DigOUT09 to DigOUT40;
    ''' entries 6 and 7 are set by neither this method nor SetPageStdOutConfig.
    ''' </summary>
    Private Sub SetPageExtOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT09, CnfgIOPrm.DigOUTParam(8))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT10, CnfgIOPrm.DigOUTParam(9))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT11, CnfgIOPrm.DigOUTParam(10))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT12, CnfgIOPrm.DigOUTParam(11))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT13, CnfgIOPrm.DigOUTParam(12))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT14, CnfgIOPrm.DigOUTParam(13))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT15, CnfgIOPrm.DigOUTParam(14))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT16, CnfgIOPrm.DigOUTParam(15))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT17, CnfgIOPrm.DigOUTParam(16))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT18, CnfgIOPrm.DigOUTParam(17))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT19, CnfgIOPrm.DigOUTParam(18))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT20, CnfgIOPrm.DigOUTParam(19))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT21, CnfgIOPrm.DigOUTParam(20))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT22, CnfgIOPrm.DigOUTParam(21))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT23, CnfgIOPrm.DigOUTParam(22))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT24, CnfgIOPrm.DigOUTParam(23))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT25, CnfgIOPrm.DigOUTParam(24))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT26, CnfgIOPrm.DigOUTParam(25))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT27, CnfgIOPrm.DigOUTParam(26))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT28, CnfgIOPrm.DigOUTParam(27))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT29, CnfgIOPrm.DigOUTParam(28))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT30, CnfgIOPrm.DigOUTParam(29))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT31, CnfgIOPrm.DigOUTParam(30))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT32, CnfgIOPrm.DigOUTParam(31))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT33, CnfgIOPrm.DigOUTParam(32))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT34, CnfgIOPrm.DigOUTParam(33))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT35, CnfgIOPrm.DigOUTParam(34))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT36, CnfgIOPrm.DigOUTParam(35))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT37, CnfgIOPrm.DigOUTParam(36))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT38, CnfgIOPrm.DigOUTParam(37))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT39, CnfgIOPrm.DigOUTParam(38))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT40, CnfgIOPrm.DigOUTParam(39))

    End Sub

    ''' <summary>
    ''' Fills the LED page from the four LEDParam entries 0 to 3, each going to the combo box whose
    ''' number is the index plus one.
    ''' </summary>
    Private Sub SetPageLedOutConfig()

        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, CnfgIOPrm.LEDParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, CnfgIOPrm.LEDParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed03, CnfgIOPrm.LEDParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed04, CnfgIOPrm.LEDParam(3))

    End Sub

    ''' <summary>
    ''' Fills sender page 1 from the Snd0 fields of CnfgSnd01Prm and uses slot 0 of SndTable. Any
    ''' exception stops the remaining steps and is shown in a message box, so controls set before
    ''' the failure keep their new values and later ones keep their old values.
    ''' </summary>
    Private Sub SetPageSnd1Config()

        Dim SndTypPrm As UInt16
        Dim SndData As SndTypDataPars
        Dim SenderName As String
        Dim WrkTmpDec As Decimal
        Dim WrkTmpShrt As Int16
        Dim Index As Integer

        Try

            ' Load PrmSnd1TypM1 SndTyp, AlrmTyp, AlrmHnd, OpnAlrm parameter  !
            SndTypPrm = CnfgSnd01Prm.Snd0TypParam
            ' One 16-bit word carries the sender type, alarm level, alarm handling and open-alarm
            ' choice, plus the four limit enable flags used further down; ParseSndData splits it
            ' into SndData fields.
            SndData = ParseSndData(SndTypPrm)
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, SndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, SndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, SndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, SndData.AlarmOpn)

            ' Load user definition from Load Prm Snd1 Usr_Definition to temp set ModBus data base
            For Index = 0 To 15
                ' Snd0Table is flat, with two entries per definition row: row 3, for example,
                ' takes Snd0Table(6) into column 0 and Snd0Table(7) into column 1, so the 16 rows
                ' read entries 0 to 31.
                ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd01Prm.Snd0Table(2 * Index)
                ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd01Prm.Snd0Table(2 * Index + 1)
            Next Index

            ' Save to Menu Tablet Object LocSndTble
            For Index = 0 To 15
                ' ModBusRam.SndUsr_Define is shared scratch that every sender page overwrites, so
                ' the rows are copied into SndTable slot 0, where they stay apart from the other
                ' senders.
                SndTable(0, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                SndTable(0, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
            Next Index

            ' Runs after SndTable slot 0 is filled and before the trackbar clamping below, which
            ' reads the trackbars' Minimum and Maximum as they stand once this call has returned.
            SetMaxValSndCntrl(0)

            ' Find the Sender Name text from the list of sender values and asign values
            SenderName = CompareSender(listOfSenderValuesDict, 16, _
                    SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, _
                    allSenderTypeDict, allSenderDict)

            ' CompareSender has just matched slot 0 of SndTable, all 16 rows, against the known
            ' sender value lists, using the sender type already chosen in CmbBx_SndTyp_Snd1. That
            ' combo therefore has to be set before the call, and the returned name picks the input
            ' type entry.
            CmbBx_InpTyp_Snd1.SelectedItem = SenderName
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)

            ' A flag selects its check box only when it equals exactly 1; any other value clears
            ' it.
            If SndData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd1.Checked = True Else ChckBx_LowAlrmEnb_Snd1.Checked = False
            If SndData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd1.Checked = True Else ChckBx_LowWarnEnb_Snd1.Checked = False
            If SndData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd1.Checked = True Else ChckBx_HighAlrmEnb_Snd1.Checked = False
            If SndData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd1.Checked = True Else ChckBx_HighWarnEnb_Snd1.Checked = False

            WrkTmpDec = 0
            WrkTmpShrt = 0
            ' A limit control is loaded only when its enable box is checked; otherwise the
            ' trackbar and up-down box keep whatever value they already had.
            If ChckBx_LowAlrmEnb_Snd1.Checked Then
                WrkTmpShrt = CnfgSnd01Prm.Snd0LowAlrmLim
                ' Clamping to the trackbar range comes first because setting TrackBar.Value
                ' outside Minimum to Maximum throws. For example, a stored 500 with Maximum 300
                ' becomes 300.
                If WrkTmpShrt > TrckBr_LowAlrm_Snd1.Maximum Then WrkTmpShrt = TrckBr_LowAlrm_Snd1.Maximum
                If WrkTmpShrt < TrckBr_LowAlrm_Snd1.Minimum Then WrkTmpShrt = TrckBr_LowAlrm_Snd1.Minimum
                TrckBr_LowAlrm_Snd1.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                ' The trackbar holds tenths and the up-down box shows units, so a stored 253
                ' appears as 25.3 and -15 as -1.5. Decimal division keeps the tenth exact.
                NumUpDwn_LowAlrm_Snd1.Value = WrkTmpDec / 10
            End If

            If ChckBx_LowWarnEnb_Snd1.Checked Then
                WrkTmpShrt = CnfgSnd01Prm.Snd0LowWarnLim
                ' Same clamp-then-scale rule as the low alarm limit, applied to the low warning
                ' trackbar's own range.
                If WrkTmpShrt > TrckBr_LowWarn_Snd1.Maximum Then WrkTmpShrt = TrckBr_LowWarn_Snd1.Maximum
                If WrkTmpShrt < TrckBr_LowWarn_Snd1.Minimum Then WrkTmpShrt = TrckBr_LowWarn_Snd1.Minimum
                TrckBr_LowWarn_Snd1.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_LowWarn_Snd1.Value = WrkTmpDec / 10
            End If

            If ChckBx_HighAlrmEnb_Snd1.Checked Then
                WrkTmpShrt = CnfgSnd01Prm.Snd0HighAlrmLim
                ' Same clamp-then-scale rule, applied to the high alarm trackbar's own range.
                If WrkTmpShrt > TrckBr_HighAlrm_Snd1.Maximum Then WrkTmpShrt = TrckBr_HighAlrm_Snd1.Maximum
                If WrkTmpShrt < TrckBr_HighAlrm_Snd1.Minimum Then WrkTmpShrt = TrckBr_HighAlrm_Snd1.Minimum
                TrckBr_HighAlrm_Snd1.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_HighAlrm_Snd1.Value = WrkTmpDec / 10
            End If

            If ChckBx_HighWarnEnb_Snd1.Checked Then
                WrkTmpShrt = CnfgSnd01Prm.Snd0HighWarnLim
                ' Same clamp-then-scale rule, applied to the high warning trackbar's own range.
                If WrkTmpShrt > TrckBr_HighWarn_Snd1.Maximum Then WrkTmpShrt = TrckBr_HighWarn_Snd1.Maximum
                If WrkTmpShrt < TrckBr_HighWarn_Snd1.Minimum Then WrkTmpShrt = TrckBr_HighWarn_Snd1.Minimum
                TrckBr_HighWarn_Snd1.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_HighWarn_Snd1.Value = WrkTmpDec / 10
            End If

        Catch ex As Exception
            ' The method name prefixed to the message tells which sender page failed, since all
            ' three pages share this code shape.
            MsgBox("SetPageSnd1Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Fills sender page 2 the same way as page 1, but from the Snd1 fields. These still live in
    ''' CnfgSnd01Prm, so page numbers run one above the field numbers, and the page uses SndTable
    ''' slot 1.
    ''' </summary>
    Private Sub SetPageSnd2Config()
        Dim SndTypPrm As UInt16
        Dim SndData As SndTypDataPars
        Dim SenderName As String
        Dim WrkTmpDec As Decimal
        Dim WrkTmpShrt As Int16
        Dim Index As Integer

        Try

            ' Load PrmSnd2TypM1 SndTyp, AlrmTyp, AlrmHnd, OpnAlrm parameter  !
            SndTypPrm = CnfgSnd01Prm.Snd1TypParam
            ' The packed word is decoded by the same ParseSndData as page 1, so the field layout
            ' is the same for every sender.
            SndData = ParseSndData(SndTypPrm)
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, SndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, SndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, SndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, SndData.AlarmOpn)

            ' Load user definition from Load Prm Snd2 Usr_Definition to temp set ModBus data base
            For Index = 0 To 15
                ' Pairs come from Snd1Table entries 2*Index and 2*Index+1, giving entries 0 to 31
                ' for rows 0 to 15. Page 1's rows in ModBusRam.SndUsr_Define are overwritten here.
                ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd01Prm.Snd1Table(2 * Index)
                ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd01Prm.Snd1Table(2 * Index + 1)
            Next Index

            ' Save to Menu Tablet Object LocSndTble
            For Index = 0 To 15
                ' Slot 1 of SndTable keeps this sender's rows after ModBusRam.SndUsr_Define is
                ' reused by the next page.
                SndTable(1, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                SndTable(1, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
            Next Index

            ' Runs before the clamping below, which then reads the page 2 trackbars' Minimum and
            ' Maximum as they stand after this call.
            SetMaxValSndCntrl(1)

            ' Find the Sender Name text from the list of sender values and asign values
            SenderName = CompareSender(listOfSenderValuesDict, 16, _
                    SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, _
                    allSenderTypeDict, allSenderDict)

            ' CompareSender looked up slot 1 with the type index already set in CmbBx_SndTyp_Snd2;
            ' the returned name selects the input type entry.
            CmbBx_InpTyp_Snd2.SelectedItem = SenderName
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)

            If SndData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd2.Checked = True Else ChckBx_LowAlrmEnb_Snd2.Checked = False
            If SndData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd2.Checked = True Else ChckBx_LowWarnEnb_Snd2.Checked = False
            If SndData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd2.Checked = True Else ChckBx_HighAlrmEnb_Snd2.Checked = False
            If SndData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd2.Checked = True Else ChckBx_HighWarnEnb_Snd2.Checked = False

            WrkTmpDec = 0
            WrkTmpShrt = 0
            ' As on page 1, each limit is clamped to its trackbar range and divided by 10 for the
            ' up-down box, and only when its enable box is checked.
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                WrkTmpShrt = CnfgSnd01Prm.Snd1LowAlrmLim
                If WrkTmpShrt > TrckBr_LowAlrm_Snd2.Maximum Then WrkTmpShrt = TrckBr_LowAlrm_Snd2.Maximum
                If WrkTmpShrt < TrckBr_LowAlrm_Snd2.Minimum Then WrkTmpShrt = TrckBr_LowAlrm_Snd2.Minimum
                TrckBr_LowAlrm_Snd2.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_LowAlrm_Snd2.Value = WrkTmpDec / 10
            End If

            If ChckBx_LowWarnEnb_Snd2.Checked Then
                WrkTmpShrt = CnfgSnd01Prm.Snd1LowWarnLim
                If WrkTmpShrt > TrckBr_LowWarn_Snd2.Maximum Then WrkTmpShrt = TrckBr_LowWarn_Snd2.Maximum
                If WrkTmpShrt < TrckBr_LowWarn_Snd2.Minimum Then WrkTmpShrt = TrckBr_LowWarn_Snd2.Minimum
                TrckBr_LowWarn_Snd2.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_LowWarn_Snd2.Value = WrkTmpDec / 10
            End If

            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                WrkTmpShrt = CnfgSnd01Prm.Snd1HighAlrmLim
                If WrkTmpShrt > TrckBr_HighAlrm_Snd2.Maximum Then WrkTmpShrt = TrckBr_HighAlrm_Snd2.Maximum
                If WrkTmpShrt < TrckBr_HighAlrm_Snd2.Minimum Then WrkTmpShrt = TrckBr_HighAlrm_Snd2.Minimum
                TrckBr_HighAlrm_Snd2.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_HighAlrm_Snd2.Value = WrkTmpDec / 10
            End If

            If ChckBx_HighWarnEnb_Snd2.Checked Then
                WrkTmpShrt = CnfgSnd01Prm.Snd1HighWarnLim
                If WrkTmpShrt > TrckBr_HighWarn_Snd2.Maximum Then WrkTmpShrt = TrckBr_HighWarn_Snd2.Maximum
                If WrkTmpShrt < TrckBr_HighWarn_Snd2.Minimum Then WrkTmpShrt = TrckBr_HighWarn_Snd2.Minimum
                TrckBr_HighWarn_Snd2.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_HighWarn_Snd2.Value = WrkTmpDec / 10
            End If

        Catch ex As Exception
            ' The failure message names page 2 so it can be told apart from the other sender
            ' pages.
            MsgBox("SetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Fills sender page 3 from the Snd2 fields of CnfgSnd23Prm, the second parameter block, and
    ''' uses SndTable slot 2.
    ''' </summary>
    Private Sub SetPageSnd3Config()

        Dim SndTypPrm As UInt16
        Dim SndData As SndTypDataPars
        Dim SenderName As String
        Dim WrkTmpDec As Decimal
        Dim WrkTmpShrt As Int16
        Dim Index As Integer

        Try

            ' Load PrmSnd3TypM1 SndTyp, AlrmTyp, AlrmHnd, OpnAlrm parameter  !
            SndTypPrm = CnfgSnd23Prm.Snd2TypParam
            ' The same packed-word layout as the other senders gives the type, alarm and enable
            ' fields.
            SndData = ParseSndData(SndTypPrm)
            SetCmbBxIndex(CmbBx_SndTyp_Snd3, SndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd3, SndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd3, SndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd3, SndData.AlarmOpn)

            ' Load user definition from Load Prm Snd3 Usr_Definition to temp set ModBus data base
            For Index = 0 To 15
                ' Rows 0 to 15 take Snd2Table entries 0 to 31 in pairs. This is the last page to
                ' use ModBusRam.SndUsr_Define in this sequence, so after all three pages run it
                ' holds sender 3's rows.
                ModBusRam.SndUsr_Define(Index, 0) = CnfgSnd23Prm.Snd2Table(2 * Index)
                ModBusRam.SndUsr_Define(Index, 1) = CnfgSnd23Prm.Snd2Table(2 * Index + 1)
            Next Index

            ' Save to Menu Tablet Object LocSndTble
            For Index = 0 To 15
                ' Slot 2 of SndTable is the copy that this sender keeps for later use.
                SndTable(2, Index, 0) = ModBusRam.SndUsr_Define(Index, 0)
                SndTable(2, Index, 1) = ModBusRam.SndUsr_Define(Index, 1)
            Next Index

            ' Runs before the clamping below, which then reads the page 3 trackbars' range as it
            ' stands after this call.
            SetMaxValSndCntrl(2)

            ' Find the Sender Name text from the list of sender values and asign values
            SenderName = CompareSender(listOfSenderValuesDict, 16, _
                    SndTable, 2, CmbBx_SndTyp_Snd3.SelectedIndex, _
                    allSenderTypeDict, allSenderDict)

            ' The name comes from matching slot 2 of SndTable under the type index already
            ' selected in CmbBx_SndTyp_Snd3.
            CmbBx_InpTyp_Snd3.SelectedItem = SenderName
            MskdTxtBx_SndName_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2NameStr)
            MskdTxtBx_LowAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd3.Text = ChrToStr(CnfgSnd23Prm.Snd2HighAlrmStr)

            If SndData.LoAlrm = 1 Then ChckBx_LowAlrmEnb_Snd3.Checked = True Else ChckBx_LowAlrmEnb_Snd3.Checked = False
            If SndData.LoWarn = 1 Then ChckBx_LowWarnEnb_Snd3.Checked = True Else ChckBx_LowWarnEnb_Snd3.Checked = False
            If SndData.HiAlrm = 1 Then ChckBx_HighAlrmEnb_Snd3.Checked = True Else ChckBx_HighAlrmEnb_Snd3.Checked = False
            If SndData.HiWarn = 1 Then ChckBx_HighWarnEnb_Snd3.Checked = True Else ChckBx_HighWarnEnb_Snd3.Checked = False

            WrkTmpDec = 0
            WrkTmpShrt = 0
            ' Each limit is clamped to its trackbar range and scaled by one tenth for display, for
            ' example 120 shows as 12.0. Unchecked limits leave both controls untouched.
            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                WrkTmpShrt = CnfgSnd23Prm.Snd2LowAlrmLim
                If WrkTmpShrt > TrckBr_LowAlrm_Snd3.Maximum Then WrkTmpShrt = TrckBr_LowAlrm_Snd3.Maximum
                If WrkTmpShrt < TrckBr_LowAlrm_Snd3.Minimum Then WrkTmpShrt = TrckBr_LowAlrm_Snd3.Minimum
                TrckBr_LowAlrm_Snd3.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_LowAlrm_Snd3.Value = WrkTmpDec / 10
            End If

            If ChckBx_LowWarnEnb_Snd3.Checked Then
                WrkTmpShrt = CnfgSnd23Prm.Snd2LowWarnLim
                If WrkTmpShrt > TrckBr_LowWarn_Snd3.Maximum Then WrkTmpShrt = TrckBr_LowWarn_Snd3.Maximum
                If WrkTmpShrt < TrckBr_LowWarn_Snd3.Minimum Then WrkTmpShrt = TrckBr_LowWarn_Snd3.Minimum
                TrckBr_LowWarn_Snd3.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_LowWarn_Snd3.Value = WrkTmpDec / 10
            End If

            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                WrkTmpShrt = CnfgSnd23Prm.Snd2HighAlrmLim
                If WrkTmpShrt > TrckBr_HighAlrm_Snd3.Maximum Then WrkTmpShrt = TrckBr_HighAlrm_Snd3.Maximum
                If WrkTmpShrt < TrckBr_HighAlrm_Snd3.Minimum Then WrkTmpShrt = TrckBr_HighAlrm_Snd3.Minimum
                TrckBr_HighAlrm_Snd3.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_HighAlrm_Snd3.Value = WrkTmpDec / 10
            End If

            If ChckBx_HighWarnEnb_Snd3.Checked Then
                WrkTmpShrt = CnfgSnd23Prm.Snd2HighWarnLim
                If WrkTmpShrt > TrckBr_HighWarn_Snd3.Maximum Then WrkTmpShrt = TrckBr_HighWarn_Snd3.Maximum
                If WrkTmpShrt < TrckBr_HighWarn_Snd3.Minimum Then WrkTmpShrt = TrckBr_HighWarn_Snd3.Minimum
                TrckBr_HighWarn_Snd3.Value = WrkTmpShrt
                WrkTmpDec = CDec(WrkTmpShrt)
                NumUpDwn_HighWarn_Snd3.Value = WrkTmpDec / 10
            End If

        Catch ex As Exception
            ' The message names page 3, and any steps after the failing one are skipped.
            MsgBox("SetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub


End Class
End Namespace
