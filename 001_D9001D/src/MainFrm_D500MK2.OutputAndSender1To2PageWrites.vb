' Loads stored configuration into the setup page controls: output function combo boxes, LED combo
' boxes, and the full settings of senders 1 and 2. Each sender method unpacks a packed 16-bit type
' word with ParseSndData, copies the stored calibration table through ModBusRam.SndUsr_Define into
' its row of SndTable, then calls SetMaxValSndCntrl and CompareSender to choose the input type
' shown. Names and alarm texts come next, then the enable checkboxes, and only then the limits,
' because each limit is loaded only when its checkbox has just been checked. Any exception stops
' the rest of that sender's loading and leaves the remaining controls as they were.
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.XPath
Imports System.Net.Sockets
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.PowerPacks
Imports AquaControls.Aqua_Gauge
Imports DK_MultiControls
Imports System.Resources
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "'Page' - Main - Controls"

#Region "'Page' - 'Setup' - 'CnFg' - Controls"
    ' #########################################################################
    '       Page   -   Setup   --->   CnFg
    ' #########################################################################
#Region "Part Setup CnFg - Page - Setup CnFG - 'Alarm Relays'"

    ''' <summary>
    ''' Copies the stored functions of the first eight outputs into their combo boxes; DigOUTParam
    ''' element n-1 feeds control DigOUT0n, so index 0 goes to DigOUT01 and index 7 to DigOUT08.
    ''' </summary>
    Private Sub SetPageStdOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT01, CnfgIOPrm.DigOUTParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT02, CnfgIOPrm.DigOUTParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT03, CnfgIOPrm.DigOUTParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT04, CnfgIOPrm.DigOUTParam(3))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT05, CnfgIOPrm.DigOUTParam(4))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT06, CnfgIOPrm.DigOUTParam(5))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT07, CnfgIOPrm.DigOUTParam(6))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUT08, CnfgIOPrm.DigOUTParam(7))
    End Sub
    ''' <summary>
    ''' Continues the same mapping for DigOUT09 through DigOUT40 (DigOUTParam indices 8 to 39, 32
    ''' entries). Together with SetPageStdOutConfig it covers indices 0 to 39 with no gap or
    ''' overlap.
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
    ''' Fills the four LED function combo boxes from LEDParam indices 0 to 3, in the same order.
    ''' </summary>
    Private Sub SetPageLedOutConfig()
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed01, CnfgIOPrm.LEDParam(0))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed02, CnfgIOPrm.LEDParam(1))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed03, CnfgIOPrm.LEDParam(2))
        SetCmbBxIndex(CmbBx_Cnfg_Fnc_DigOUTLed04, CnfgIOPrm.LEDParam(3))
    End Sub

#End Region

#Region "'Page' - 'Setup' - 'Senders' - Controls"
    ' ---------------------------------------------------------------------
    '       Page  --->  Setup  --->  Senders 
    ' ---------------------------------------------------------------------
#Region "'Page' - 'Setup' - 'Senders' - Settings - Controls"
    '
    ' ---------------------------------------------------
    '       Page  --->  Setup  --->  Senders  --->  Settings
    ' ---------------------------------------------------
#Region "Part Setup - Senders - Settings - 'Behaviour'"


    ' ################################
    '       SENDER   -   S N D 1
    ' ################################

    ' --- Page Snd1 Config
    Private Sub SetPageSnd1Config()
        Dim i As Integer
        ' Holds the raw packed word; every type, alarm and enable field below is decoded from this
        ' single value.
        Dim WrkUSnd0TypParam As UInt16
        Dim WrkClsSndData As SndTypDataPars
        Dim WrkSndDspStr As String
        ' Reused for all four limits, not only the low alarm; it carries the clamped raw value as
        ' a Decimal so the division by 10 keeps the fraction.
        Dim WrkLowAlrmDecVal As Decimal
        ' Raw limit in tenths of the displayed unit; for example, 253 is shown as 25.3 in the
        ' numeric box.
        Dim WrkTrckVal As Short
        Try
            ' new version parsing of "known senders setup"
            ' Parse senders from value in Setup CnFg Data - 4 Varables
            ' 1) SndTyp          =  WrkClsSndData.SndTyp
            ' 2) AlarmLvl        =  WrkClsSndData.AlarmLvl
            ' 3) AlarmHnd        =  WrkClsSndData.AlarmHnd
            ' 4) AlarmOpn        =  WrkClsSndData.AlarmOpn
            WrkUSnd0TypParam = CnfgSnd01Prm.Snd0TypParam
            ' ParseSndData yields both the four combo indices used next and the LoAlrm, LoWarn,
            ' HiAlrm and HiWarn flags that decide below which limits are loaded.
            WrkClsSndData = ParseSndData(WrkUSnd0TypParam)
            ' --- Page  --->  Setup  --->  CnFg
            SetCmbBxIndex(CmbBx_SndTyp_Snd1, WrkClsSndData.SndTyp)
            ' Alarm level, handling and open-alarm option each select a combo entry by index
            ' through SetCmbBxIndex, in the same way as the sender type.
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd1, WrkClsSndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd1, WrkClsSndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd1, WrkClsSndData.AlarmOpn)
            ' --- Page  --->  Setup  --->  Senders --->  Settings
            For i = 0 To 15
                ' The stored table is interleaved: the value of row i is at element 2i and its
                ' text at 2i+1. For example, row 3 reads elements 6 and 7, and 16 rows use
                ' elements 0 to 31.
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd0Table(i * 2)          ' Value 
                ' SndUsr_Define is shared by both sender methods and is overwritten each time.
                ' After a call it holds the table of whichever sender was loaded last.
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd0Table(i * 2 + 1)          ' Text String
            Next i
            For i = 0 To 15
                ' The first index of SndTable selects the sender. Row 0 belongs to sender 1, and
                ' SetPageSnd2Config writes row 1.
                SndTable(0, i, 0) = ModBusRam.SndUsr_Define(i, 0)          ' Value 
                SndTable(0, i, 1) = ModBusRam.SndUsr_Define(i, 1)          ' Text String
            Next i
            ' Runs only after row 0 of SndTable is complete. The trackbar Minimum and Maximum used
            ' in the clamps below are whatever they are after this call.
            SetMaxValSndCntrl(0)
            ' --- Call Check sender ------------------------------------------------------------------------------------------  2012-09-20
            WrkSndDspStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 0, CmbBx_SndTyp_Snd1.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd1.SelectedItem = WrkSndDspStr
            ' ChrToStr turns the stored character data into the text for the masked boxes; name,
            ' low-alarm text and high-alarm text are handled the same way.
            MskdTxtBx_SndName_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0NameStr)
            MskdTxtBx_LowAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd1.Text = ChrToStr(CnfgSnd01Prm.Snd0HighAlrmStr)
            ' Only a flag value of exactly 1 checks the box. Any other decoded value unchecks it.
            ' The same rule applies to all four flags.
            If WrkClsSndData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd1.Checked = False
            End If
            If WrkClsSndData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd1.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd1.Checked = False
            End If
            If WrkClsSndData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd1.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd1.Checked = False
            End If
            If WrkClsSndData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd1.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd1.Checked = False
            End If
            ' Reset before the four limit blocks. A block whose checkbox is unchecked leaves its
            ' trackbar and numeric box with their earlier values, not zero.
            WrkLowAlrmDecVal = 0D
            WrkTrckVal = 0
            ' The checkbox state set just above decides whether this limit loads, so the checkbox
            ' assignments must stay before these blocks.
            If ChckBx_LowAlrmEnb_Snd1.Checked = True Then
                WrkTrckVal = CnfgSnd01Prm.Snd0LowAlrmLim  ' load Low Alarm limit from CSV Config value
                ' --- Page --->  Setup  --->  Senders --->  Settings
                If WrkTrckVal > TrckBr_LowAlrm_Snd1.Maximum Then
                    WrkTrckVal = CShort(TrckBr_LowAlrm_Snd1.Maximum)
                End If
                If WrkTrckVal < TrckBr_LowAlrm_Snd1.Minimum Then
                    WrkTrckVal = CShort(TrckBr_LowAlrm_Snd1.Minimum)
                End If
                TrckBr_LowAlrm_Snd1.Value = WrkTrckVal
                WrkLowAlrmDecVal = CDec(WrkTrckVal)
                ' Raw tenths become display units; with WrkTrckVal 253 the box gets 25.3.
                ' NumericUpDown.Value also throws when outside its own range, which would jump to
                ' the Catch and skip the remaining limits.
                NumUpDwn_LowAlrm_Snd1.Value = WrkLowAlrmDecVal / 10
            End If
            ' Low warning uses the same clamp and scaling as the low alarm, against its own
            ' trackbar's range.
            If ChckBx_LowWarnEnb_Snd1.Checked = True Then
                WrkTrckVal = CnfgSnd01Prm.Snd0LowWarnLim  ' load Low Warning limit from CSV Config value
                ' --- Page --->  Setup  --->  Senders --->  Settings
                If WrkTrckVal > TrckBr_LowWarn_Snd1.Maximum Then
                    WrkTrckVal = CShort(TrckBr_LowWarn_Snd1.Maximum)
                End If
                If WrkTrckVal < TrckBr_LowWarn_Snd1.Minimum Then
                    WrkTrckVal = CShort(TrckBr_LowWarn_Snd1.Minimum)
                End If
                TrckBr_LowWarn_Snd1.Value = WrkTrckVal
                WrkLowAlrmDecVal = CDec(WrkTrckVal)
                NumUpDwn_LowWarn_Snd1.Value = WrkLowAlrmDecVal / 10
            End If
            ' High alarm limit follows the same clamp, then a division by 10.
            If ChckBx_HighAlrmEnb_Snd1.Checked = True Then
                WrkTrckVal = CnfgSnd01Prm.Snd0HighAlrmLim  ' load High Alarm limit from CSV Config value
                ' --- Page --->  Setup  --->  Senders --->  Settings
                If WrkTrckVal > TrckBr_HighAlrm_Snd1.Maximum Then
                    WrkTrckVal = CShort(TrckBr_HighAlrm_Snd1.Maximum)
                End If
                If WrkTrckVal < TrckBr_HighAlrm_Snd1.Minimum Then
                    WrkTrckVal = CShort(TrckBr_HighAlrm_Snd1.Minimum)
                End If
                TrckBr_HighAlrm_Snd1.Value = WrkTrckVal
                WrkLowAlrmDecVal = CDec(WrkTrckVal)
                NumUpDwn_HighAlrm_Snd1.Value = WrkLowAlrmDecVal / 10
            End If
            ' High warning is the last step. A failure in any earlier block means this one never
            ' runs.
            If ChckBx_HighWarnEnb_Snd1.Checked = True Then
                WrkTrckVal = CnfgSnd01Prm.Snd0HighWarnLim  ' load High Warning limit from CSV Config value
                ' --- Page --->  Setup  --->  Senders --->  Settings
                If WrkTrckVal > TrckBr_HighWarn_Snd1.Maximum Then
                    WrkTrckVal = CShort(TrckBr_HighWarn_Snd1.Maximum)
                End If
                If WrkTrckVal < TrckBr_HighWarn_Snd1.Minimum Then
                    WrkTrckVal = CShort(TrckBr_HighWarn_Snd1.Minimum)
                End If
                TrckBr_HighWarn_Snd1.Value = WrkTrckVal
                WrkLowAlrmDecVal = CDec(WrkTrckVal)
                NumUpDwn_HighWarn_Snd1.Value = WrkLowAlrmDecVal / 10
            End If
        Catch ex As Exception
            ' Errors are swallowed. A message appears only when DebugPrintEna is True, otherwise
            ' the failure is silent and partly loaded controls stay as they are.
            If (DebugPrintEna = True) Then
                MsgBox("SetPageSnd1Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ' ################################
    '       SENDER   -   S N D 2
    ' ################################

    ' --- Page Snd2 Config
    Private Sub SetPageSnd2Config()
        ' Mirrors SetPageSnd1Config for sender 2. It reads the Snd1-prefixed fields of the same
        ' CnfgSnd01Prm and writes row 1 of SndTable.
        Dim i As Integer
        Dim WrkUSnd1TypParam As UInt16
        Dim WrkClsSndData As SndTypDataPars
        Dim WrkSndDspStr As String
        Dim WrkLowAlrmDecVal As Decimal
        Dim WrkTrckVal As Short
        Try
            ' Packed type word for sender 2, decoded by the same ParseSndData layout as sender 1.
            WrkUSnd1TypParam = CnfgSnd01Prm.Snd1TypParam
            WrkClsSndData = ParseSndData(WrkUSnd1TypParam)
            ' --- Page  --->  Setup  --->  CnFg
            SetCmbBxIndex(CmbBx_SndTyp_Snd2, WrkClsSndData.SndTyp)
            SetCmbBxIndex(CmbBx_AlrmTyp_Snd2, WrkClsSndData.AlarmLvl)
            SetCmbBxIndex(CmbBx_AlrmHndl_Snd2, WrkClsSndData.AlarmHnd)
            SetCmbBxIndex(CmbBx_OpnAlrm_Snd2, WrkClsSndData.AlarmOpn)
            ' --- Page  --->  Setup  --->  Senders --->  Settings
            For i = 0 To 15
                ' Same interleaving as sender 1, with value at 2i and text at 2i+1. This replaces
                ' whatever sender 1 left in SndUsr_Define.
                ModBusRam.SndUsr_Define(i, 0) = CnfgSnd01Prm.Snd1Table(i * 2)          ' Value 
                ModBusRam.SndUsr_Define(i, 1) = CnfgSnd01Prm.Snd1Table(i * 2 + 1)          ' Text String
            Next i
            For i = 0 To 15
                ' Row 1 of SndTable; sender 1's row 0 is left untouched.
                SndTable(1, i, 0) = ModBusRam.SndUsr_Define(i, 0)          ' Value 
                SndTable(1, i, 1) = ModBusRam.SndUsr_Define(i, 1)          ' Text String
            Next i
            ' Called with index 1, after row 1 is filled, before the trackbar ranges are used for
            ' clamping.
            SetMaxValSndCntrl(1)
            ' --- Call Check sender
            WrkSndDspStr = CompareSender(MainControlModule.listOfSenderValuesDict, 16, SndTable, 1, CmbBx_SndTyp_Snd2.SelectedIndex, MainControlModule.allSenderTypeDict, MainControlModule.allSenderDict)
            CmbBx_InpTyp_Snd2.SelectedItem = WrkSndDspStr
            MskdTxtBx_SndName_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1NameStr)
            MskdTxtBx_LowAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1LowAlrmStr)
            MskdTxtBx_HighAlrm_Snd2.Text = ChrToStr(CnfgSnd01Prm.Snd1HighAlrmStr)
            ' Only 1 checks each box; other values uncheck it.
            If WrkClsSndData.LoAlrm = 1 Then
                ChckBx_LowAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_LowAlrmEnb_Snd2.Checked = False
            End If
            If WrkClsSndData.LoWarn = 1 Then
                ChckBx_LowWarnEnb_Snd2.Checked = True
            Else
                ChckBx_LowWarnEnb_Snd2.Checked = False
            End If
            If WrkClsSndData.HiAlrm = 1 Then
                ChckBx_HighAlrmEnb_Snd2.Checked = True
            Else
                ChckBx_HighAlrmEnb_Snd2.Checked = False
            End If
            If WrkClsSndData.HiWarn = 1 Then
                ChckBx_HighWarnEnb_Snd2.Checked = True
            Else
                ChckBx_HighWarnEnb_Snd2.Checked = False
            End If
            WrkLowAlrmDecVal = 0D
            WrkTrckVal = 0
            ' Limits load only for checked boxes; unchecked ones keep their previous trackbar and
            ' numeric values.
            If ChckBx_LowAlrmEnb_Snd2.Checked = True Then
                WrkTrckVal = CnfgSnd01Prm.Snd1LowAlrmLim  ' load Low Alarm limit from CSV Config value
                ' --- Page --->  Setup  --->  Senders --->  Settings
                If WrkTrckVal > TrckBr_LowAlrm_Snd2.Maximum Then
                    WrkTrckVal = CShort(TrckBr_LowAlrm_Snd2.Maximum)
                End If
                If WrkTrckVal < TrckBr_LowAlrm_Snd2.Minimum Then
                    WrkTrckVal = CShort(TrckBr_LowAlrm_Snd2.Minimum)
                End If
                TrckBr_LowAlrm_Snd2.Value = WrkTrckVal
                WrkLowAlrmDecVal = CDec(WrkTrckVal)
                ' Raw tenths to display units, for example 75 becomes 7.5.
                NumUpDwn_LowAlrm_Snd2.Value = WrkLowAlrmDecVal / 10
            End If
            If ChckBx_LowWarnEnb_Snd2.Checked = True Then
                WrkTrckVal = CnfgSnd01Prm.Snd1LowWarnLim  ' load Low Warning limit from CSV Config value
                ' --- Page --->  Setup  --->  Senders --->  Settings
                If WrkTrckVal > TrckBr_LowWarn_Snd2.Maximum Then
                    WrkTrckVal = CShort(TrckBr_LowWarn_Snd2.Maximum)
                End If
                If WrkTrckVal < TrckBr_LowWarn_Snd2.Minimum Then
                    WrkTrckVal = CShort(TrckBr_LowWarn_Snd2.Minimum)
                End If
                TrckBr_LowWarn_Snd2.Value = WrkTrckVal
                WrkLowAlrmDecVal = CDec(WrkTrckVal)
                NumUpDwn_LowWarn_Snd2.Value = WrkLowAlrmDecVal / 10
            End If
            ' High alarm for sender 2, same clamp and scaling.
            If ChckBx_HighAlrmEnb_Snd2.Checked = True Then
                WrkTrckVal = CnfgSnd01Prm.Snd1HighAlrmLim  ' load High Alarm limit from CSV Config value
                ' --- Page --->  Setup  --->  Senders --->  Settings
                If WrkTrckVal > TrckBr_HighAlrm_Snd2.Maximum Then
                    WrkTrckVal = CShort(TrckBr_HighAlrm_Snd2.Maximum)
                End If
                If WrkTrckVal < TrckBr_HighAlrm_Snd2.Minimum Then
                    WrkTrckVal = CShort(TrckBr_HighAlrm_Snd2.Minimum)
                End If
                TrckBr_HighAlrm_Snd2.Value = WrkTrckVal
                WrkLowAlrmDecVal = CDec(WrkTrckVal)
                NumUpDwn_HighAlrm_Snd2.Value = WrkLowAlrmDecVal / 10
            End If
            ' High warning for sender 2, last of the four limits.
            If ChckBx_HighWarnEnb_Snd2.Checked = True Then
                WrkTrckVal = CnfgSnd01Prm.Snd1HighWarnLim  ' load High Warning limit from CSV Config value
                ' --- Page --->  Setup  --->  Senders --->  Settings
                If WrkTrckVal > TrckBr_HighWarn_Snd2.Maximum Then
                    WrkTrckVal = CShort(TrckBr_HighWarn_Snd2.Maximum)
                End If
                If WrkTrckVal < TrckBr_HighWarn_Snd2.Minimum Then
                    WrkTrckVal = CShort(TrckBr_HighWarn_Snd2.Minimum)
                End If
                TrckBr_HighWarn_Snd2.Value = WrkTrckVal
                WrkLowAlrmDecVal = CDec(WrkTrckVal)
                NumUpDwn_HighWarn_Snd2.Value = WrkLowAlrmDecVal / 10
            End If
        Catch ex As Exception
            ' As for sender 1, the error is shown only in debug mode and the remaining steps are
            ' skipped.
            If (DebugPrintEna = True) Then
                MsgBox("SetPageSnd2Config() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

#End Region

#End Region

#End Region

#End Region

End Class
End Namespace
