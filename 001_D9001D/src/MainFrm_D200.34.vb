' Keeps a generator controller's configuration form consistent and drives its connection setup.
' Paired trackbars and numeric up-downs copy values into each other, some scaled by ten or by the
' phase-to-phase factor, but only while MBVariable.AllEvntEnb is set. Display names for digital
' inputs and event records are built from the configured input strings and the ModBusRam text
' tables. Remote_Connect runs one per-link connect routine; each probes the device with
' FindDevice, then sets or clears the main buttons. Remote_Connect then starts either SCADA
' monitoring or PollingTimer, using ConnectType, FirstTimeDataReady, bool_ScadaDataCancel and
' RequestPending.
Imports System
Imports System.Math
Imports System.IO.Ports
Imports System.Globalization.CultureInfo
Imports System.Threading
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

#Region "Generic Variables"

    ''' <summary>
    ''' The connect routines set this to 0 for serial, 1 for TCP/IP and SCADA, 2 for USB and 5 for
    ''' web SCADA.
    ''' </summary>
    Public ConnectType As Integer
    ''' <summary>
    ''' PortName, BaudSet and ParitySet are copied from MBVariable.MBSerPort only by
    ''' Remote_Serial_Connect; ParitySet holds the Parity enum as its integer value.
    ''' </summary>
    Public PortName As String
    Public BaudSet As Integer
    Public ParitySet As Integer

    ''' <summary>
    ''' Square root of three to three decimals: the ratio between line-to-line and line-to-neutral
    ''' voltage in a three-phase system, so 230 V phase-neutral gives 230 × 1.732 = 398.36 V
    ''' phase-phase.
    ''' </summary>
    Private Const CoefPhNTPhPh As Double = 1.732

    ''' <summary>
    ''' Only read by SetMainFrmBtn, where it decides whether the write-to-device button is enabled.
    ''' </summary>
    Public DeviceIsWriteable As Boolean
    ''' <summary>
    ''' Every connect routine sets this to True once it runs; Remote_Connect checks it to disable
    ''' the read buttons before starting SCADA monitoring.
    ''' </summary>
    Public FirstTimeDataReady As Boolean
    ''' <summary>
    ''' Copy of ConnectionDataPack.CancelMonitoring taken at each connect.
    ''' </summary>
    Public bool_ScadaDataCancel As Boolean

#End Region 'Generic Variables

    Friend WithEvents nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_Eng_FuelVolumePerInputPulses As System.Windows.Forms.TrackBar
    Friend WithEvents NumUpDwn_Cnfg_GnOvrCur3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnOvrCur3 As System.Windows.Forms.TrackBar
    ''' <summary>
    ''' Enabled by Remote_Connect only when connected with monitoring not cancelled;
    ''' Form_StopPollTimer stops it.
    ''' </summary>
    Public WithEvents PollingTimer As System.Windows.Forms.Timer

    ''' <summary>
    ''' Copies elements 0, 1, 7, 8, 9 and 10 of GensetMultiLoadParameters into each trackbar and its
    ''' matching up-down. A value outside a control's Minimum..Maximum makes the assignment throw
    ''' ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        trcBrCntrl_MultiLoadSubstraction.Value = CType(MBVariable.GensetMultiLoadParameters(0), Integer)
        NumUpDwn_MultiLoadSubstract.Value = CType(MBVariable.GensetMultiLoadParameters(0), Integer)
        trcBrCntrl_MultiLoadAdd.Value = CType(MBVariable.GensetMultiLoadParameters(1), Integer)
        NumUpDwn_MultiLoadAdd.Value = CType(MBVariable.GensetMultiLoadParameters(1), Integer)
        trcBrCntrl_MultiLoadSubstractionStart.Value = CType(MBVariable.GensetMultiLoadParameters(7), Integer)
        NumUpDwn_MultiLoadSubstractionStart.Value = CType(MBVariable.GensetMultiLoadParameters(7), Integer)
        trcBrCntrl_MultiLoadSubstractionWait.Value = CType(MBVariable.GensetMultiLoadParameters(8), Integer)
        NumUpDwn_MultiLoadSubstractionWait.Value = CType(MBVariable.GensetMultiLoadParameters(8), Integer)
        trcBrCntrl_MultiLoadAddStart.Value = CType(MBVariable.GensetMultiLoadParameters(9), Integer)
        NumUpDwn_MultiLoadAddStart.Value = CType(MBVariable.GensetMultiLoadParameters(9), Integer)
        trcBrCntrl_MultiLoadAddWait.Value = CType(MBVariable.GensetMultiLoadParameters(10), Integer)
        NumUpDwn_MultiLoadAddWait.Value = CType(MBVariable.GensetMultiLoadParameters(10), Integer)
    End Sub

    ''' <summary>
    ''' Returns the display text for an event record code. Codes in an input band give the input's
    ''' function name or configured name; all other codes give an alarm string. Example: 260 falls
    ''' in the 256 band, so it selects input 4. If that input's InpFunc is 0, the result is the text
    ''' of DigIN05Str.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String

        Dim RESLT As String = ""
        Dim DigINParamRecord As UShort
        Dim InputDataRecord As INDataPars
        Dim AlarmExist As Boolean = False
        Dim aODT_InputNo As Integer = 0

        RESLT = ""
        ' Record codes map to input numbers in three bands: below 44 as they are, 256 to 299 minus
        ' 256, and 512 to 555 minus 512. For example, 259 and 515 both give input 3. Every other
        ' code, such as 300, is treated as an alarm and looked up by code Mod 256, so 300 reads
        ' AlarmDefStr(44).
        If (tmpRecordCode < 44) Then
            AlarmExist = True
            aODT_InputNo = tmpRecordCode
        ElseIf (tmpRecordCode >= 256) And (tmpRecordCode < 300) Then
            AlarmExist = True
            aODT_InputNo = tmpRecordCode - 256
        ElseIf (tmpRecordCode >= 512) And (tmpRecordCode < 556) Then
            AlarmExist = True
            aODT_InputNo = tmpRecordCode - 512
        End If
        ' The input parameter word is decoded by ParseInputData so its InpFunc field can pick
        ' between the user name and the function table.
        If AlarmExist Then
            DigINParamRecord = CnfgIOPrm.DigINParam(aODT_InputNo)
            InputDataRecord = ParseInputData(DigINParamRecord)
            ' InpFunc 0 uses the name typed for that input; any other value indexes
            ' ModBusRam.DigINDefStr, and the result is trimmed.
            If (InputDataRecord.InpFunc = 0) Then
                RESLT &= DigitalInputNames(aODT_InputNo)
            Else
                RESLT &= ModBusRam.DigINDefStr(InputDataRecord.InpFunc).ToString.Trim()
            End If
        Else
            ' For codes 44 to 255 the index equals the code. Codes from 556 upward wrap too, so
            ' 600 reads AlarmDefStr(88).
            RESLT &= ModBusRam.AlarmDefStr((tmpRecordCode Mod 256)).Trim()
        End If
        Return RESLT
    End Function

    ''' <summary>
    ''' Same name lookup as the input branch of EventRecordsInputFunctionTest, but takes the input
    ''' number directly. Any exception, such as an index outside DigINParam, makes the function
    ''' return Nothing instead of a string, so callers must allow for Nothing.
    ''' </summary>
    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Dim RESLT As String
        Dim DigINParamRecord As UShort
        Dim InputDataRecord As INDataPars
        Dim AlarmExist As Boolean
        Dim aODT_InputNo As Integer
        Dim AlarmPntrStr As String
        Try
            AlarmExist = False
            aODT_InputNo = 0
            AlarmPntrStr = ""

            DigINParamRecord = CnfgIOPrm.DigINParam(tmpInputNo)
            InputDataRecord = ParseInputData(DigINParamRecord)
            If (InputDataRecord.InpFunc = 0) Then
                AlarmPntrStr &= DigitalInputNames(tmpInputNo)
            Else
                AlarmPntrStr &= ModBusRam.DigINDefStr(InputDataRecord.InpFunc).ToString.Trim()
            End If
            RESLT = AlarmPntrStr
        Catch ex As Exception
            RESLT = Nothing
        End Try
        Return RESLT
    End Function

    ''' <summary>
    ''' Maps input numbers 0 to 43 onto 44 name fields held in four blocks. The first three blocks
    ''' hold twelve names each (0–11, 12–23, 24–35) and the fourth holds eight (36–43). Each field
    ''' is converted by ComFunc.ChrToStr. Any number outside 0–43 returns an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim tmpStrVal As String = ""
        Select Case (InputNo)
            Case 0
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                ' Input 12 onward reads from the second string block, CnfgInStr2Prm.
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                ' Input 24 onward reads from the third block, CnfgInStr3Prm.
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                ' Inputs 36 to 43 read from the fourth block, CnfgInStr4Prm.
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                tmpStrVal = ComFunc.ChrToStr(CnfgInStr4Prm.DigIN44Str)
        End Select
        Return tmpStrVal
    End Function

#Region "Numeric Up Down & TrackBar "

    ''' <summary>
    ''' TrackBar.Scroll fires only for mouse or keyboard moves, so setting the up-down here raises
    ''' its ValueChanged. That handler writes back the same number without raising Scroll, and the
    ''' pair does not loop. The AllEvntEnb guard keeps programmatic loads from echoing between
    ''' controls.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If (MBVariable.AllEvntEnb) Then
            nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
        End If
    End Sub

    ''' <summary>
    ''' The fuel volume pair mirrors one to one with no scaling.
    ''' </summary>
    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value
        End If
    End Sub

    ''' <summary>
    ''' The trackbar holds tenths of a volt, so position 2305 shows 230.5 V. The generator and mains
    ''' voltage limit labels are refreshed with argument 255, and the displayed values are refreshed
    ''' after them.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnNomVlt3.Value = CDec(TrckBr_Cnfg_GnNomVlt3.Value) / 10
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' The trackbar is set to ten times the volts, and the phase-phase up-down to volts × 1.732.
    ''' Setting the phase-phase value raises its own ValueChanged, which divides back and reassigns
    ''' this control; an equal value raises nothing further. The product must lie inside the
    ''' phase-phase control's range, or the assignment throws.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnNomVlt3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * 10
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh
            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)
            RfrshDisplydVal()
        End If
    End Sub

    ''' <summary>
    ''' Derives phase-neutral from phase-phase by dividing by 1.732, so 400 V gives about 230.9 V.
    ''' The result is clamped to GnNomVlt3's Minimum..Maximum before assigning, because an
    ''' out-of-range value would throw. A clamped value changes GnNomVlt3, and its handler then
    ''' rewrites this control to the clamped value × 1.732.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVltPhPh3.ValueChanged
        Dim DevVal As Decimal
        If MBVariable.AllEvntEnb Then
            TrckBr_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10
            DevVal = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D
            If DevVal < NumUpDwn_Cnfg_GnNomVlt3.Minimum Then
                DevVal = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            End If
            If DevVal > NumUpDwn_Cnfg_GnNomVlt3.Maximum Then
                DevVal = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If
            NumUpDwn_Cnfg_GnNomVlt3.Value = DevVal
        End If
    End Sub

    ''' <summary>
    ''' Trackbar in tenths of a volt, converted to Decimal before dividing so the fraction is kept.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh3.Value) / 10
        End If
    End Sub

    ''' <summary>
    ''' Frequency trackbar also in tenths: position 500 shows 50.0 Hz. Generator and mains frequency
    ''' limit labels are refreshed with argument 255.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnNomFrq3.Value = CDec(TrckBr_Cnfg_GnNomFrq3.Value) / 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Reverse of the scroll handler: 50.0 Hz sets the trackbar to 500.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnNomFrq3.Value = NumUpDwn_Cnfg_GnNomFrq3.Value * 10
            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If
    End Sub

    ''' <summary>
    ''' Overcurrent pair mirrors one to one.
    ''' </summary>
    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If (MBVariable.AllEvntEnb) Then
            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
        End If
    End Sub

    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_GnOvrCur3.Value = NumUpDwn_Cnfg_GnOvrCur3.Value
        End If
    End Sub

    ''' <summary>
    ''' Checked selects a CT secondary of 1, unchecked 5, set through SetNumUpDwnValue. This handler
    ''' is not gated by AllEvntEnb, and any exception is swallowed, leaving the up-down unchanged.
    ''' </summary>
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try
            If ChckBx_Cnfg_CTSec.Checked Then
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Idle speed stop timer mirrors one to one into its trackbar.
    ''' </summary>
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(sender As System.Object, e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If (MBVariable.AllEvntEnb) Then
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
        End If
    End Sub

    ''' <summary>
    ''' Not gated by AllEvntEnb; Scroll is raised only by user moves, so programmatic loads do not
    ''' reach it.
    ''' </summary>
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = CType(TrckBr_Cnfg_IdlSpdStop_Tmr.Value, Decimal)
    End Sub

#End Region 'Numeric Up Down & TrackBar

#Region "Connection Related Routines"

    ''' <summary>
    ''' Runs the connect routine for the chosen link type, then acts on the resulting ConnectStatus.
    ''' A type not listed in the Select Case runs no routine, but the status checks below still run.
    ''' </summary>
    Public Sub Remote_Connect()
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case ConnectionTypes.USB
                Remote_USB_Connect()
            Case ConnectionTypes.SCADA
                Remote_Scada_Connect()
            Case ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select
        ' Connected with monitoring cancelled starts SCADA mode, after disabling both read buttons
        ' once data is ready. Connected with monitoring on enables polling instead. When not
        ' connected, neither happens.
        If (MBVariable.ConnectStatus And MBVariable.ConnectionDataPack.CancelMonitoring) Then
            If (FirstTimeDataReady) Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf (MBVariable.ConnectStatus And (Not MBVariable.ConnectionDataPack.CancelMonitoring)) Then
            PollingTimer.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' TCP/IP accepts a device string containing D300, D500, D700 or D200. InStr returns the match
    ''' position or 0. The Or of these integers is non-zero on any match; for example, "D500…" gives
    ''' 0 Or 1 Or 0 Or 0 = 1, which If treats as True. No match, or no connection, clears the
    ''' buttons and the link icon.
    ''' </summary>
    Private Sub Remote_TCP_Connect()
        Dim tmpStr As String
        If (MBVariable.ConnectStatus) Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            tmpStr = FindDevice()
            If (InStr(tmpStr, "D300") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D200")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CType(MBVariable.CnctTypImg(1), Image)
                Exit Sub
            End If
        End If
        ClrMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Same steps as the TCP/IP routine, including ConnectType 1 and icon 1, but the accepted
    ''' models are D200, D500, D700 and D509.
    ''' </summary>
    Private Sub Remote_Scada_Connect()
        Dim tmpStr As String
        If (MBVariable.ConnectStatus) Then
            RequestPending = False
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            tmpStr = FindDevice()
            If (InStr(tmpStr, "D200") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CType(MBVariable.CnctTypImg(1), Image)
                Exit Sub
            End If
        End If
        ClrMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Matches the SCADA routine except that ConnectType is 5.
    ''' </summary>
    Private Sub Remote_WebScada_Connect()
        Dim tmpStr As String
        If (MBVariable.ConnectStatus) Then
            RequestPending = False
            ConnectType = 5
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            tmpStr = FindDevice()
            If (InStr(tmpStr, "D200") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CType(MBVariable.CnctTypImg(1), Image)
                Exit Sub
            End If
        End If
        ClrMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' The USB path enables BtMdTlStrpMnItm on a recognised device, unlike the TCP/IP, SCADA and
    ''' serial paths, and shows link icon 2.
    ''' </summary>
    Private Sub Remote_USB_Connect()
        Dim tmpStr As String
        If MBVariable.ConnectStatus Then
            RequestPending = False
            ConnectType = 2
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            tmpStr = FindDevice()
            If (InStr(tmpStr, "D200") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D509")) Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = True
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = CType(MBVariable.CnctTypImg(2), Image)
                Exit Sub
            End If
        End If
        ClrMainFrmBtn()
        TlStrpLbl_CnctType.BackgroundImage = Nothing
    End Sub

    ''' <summary>
    ''' Port name, baud rate and parity are captured before ConnectStatus is checked, so they
    ''' refresh even when the connection failed. A connected but unrecognised device re-enables the
    ''' ModBus address up-down so the address can be changed. A recognised device shows link icon 0.
    ''' </summary>
    Private Sub Remote_Serial_Connect()
        PortName = MBVariable.MBSerPort.PortName
        BaudSet = MBVariable.MBSerPort.BaudRate
        ParitySet = CInt(MBVariable.MBSerPort.Parity)
        RequestPending = False
        ConnectType = 0
        FirstTimeDataReady = True
        bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
        If MBVariable.ConnectStatus Then
            Dim tmpStr As String = FindDevice()
            If (InStr(tmpStr, "D200") Or InStr(tmpStr, "D500") Or InStr(tmpStr, "D700") Or InStr(tmpStr, "D509")) Then
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                BtMdTlStrpMnItm.Enabled = False
                SetMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = CType(MBVariable.CnctTypImg(0), Image)
                Exit Sub
            End If
            ClrMainFrmBtn()
            NumUpDwn_Cnfg_ModBusAdr.Enabled = True
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If
    End Sub

    ''' <summary>
    ''' Enables reading, event reading and counter reset. The write button is only switched on here,
    ''' never off, so it keeps whatever state it had when DeviceIsWriteable is False; ClrMainFrmBtn
    ''' is what disables it.
    ''' </summary>
    Private Sub SetMainFrmBtn()
        Btn_RdFrmDev.Enabled = True
        Btn_Scd_Evnt_Read.Enabled = True
        If DeviceIsWriteable Then
            Btn_WrToDev.Enabled = True
        End If
        SetClrCntrsRstBtn(True)
    End Sub

    ''' <summary>
    ''' Besides disabling the device buttons, this disables the keyboard group, clears SimButEnb and
    ''' sets all three status lamps to PrgStsLedImg(0).
    ''' </summary>
    Private Sub ClrMainFrmBtn()
        Btn_RdFrmDev.Enabled = False
        Btn_Scd_Evnt_Read.Enabled = False
        Btn_WrToDev.Enabled = False
        BtMdTlStrpMnItm.Enabled = False
        SetClrCntrsRstBtn(False)
        GrpBx_Gnrl_KeyBrd.Enabled = False
        MBVariable.SimButEnb = False
        TlStrpLbl2_ConSts.BackgroundImage = CType(MBVariable.PrgStsLedImg(0), Image)
        TlStrpLbl4_ConSts.BackgroundImage = CType(MBVariable.PrgStsLedImg(0), Image)
        TlStrpLbl6_ConSts.BackgroundImage = CType(MBVariable.PrgStsLedImg(0), Image)
    End Sub

    ''' <summary>
    ''' Stop and setting Enabled to False have the same effect on a WinForms Timer; the check makes
    ''' calling this while already stopped do nothing.
    ''' </summary>
    Public Sub Form_StopPollTimer()
        If (PollingTimer.Enabled) Then
            PollingTimer.Stop()
            PollingTimer.Enabled = False
        End If
    End Sub

#End Region 'Connection Related Routines

End Class
End Namespace
