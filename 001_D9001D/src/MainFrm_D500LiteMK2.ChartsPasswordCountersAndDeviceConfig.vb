' Shows a connected controller's live data and configuration on the form. It identifies the device
' over Modbus, unlocks and reads its configuration, counter and password registers, decodes packed
' configuration words into display strings, and draws scope and harmonic charts from buffers
' filled elsewhere. FindDevice sets DeviceType and the GSM-over-SCADA timeout. GetDeviceCnfg
' unlocks the device, fills InCnfgPar, OutCnfgPar and SndCnfgPar, then calls the decoders that
' build the string tables and set label visibility. The Enabled state it gives the service-counter
' labels decides which values RfrshCountersLbl prints. All reads share MBVariable's request state
' and MBRdRegBuf, so each result is copied out before the next SetMBVars.
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of digital inputs decoded by GetDigINConfigType; a value of 0 makes the loop bound
    ''' -1, so nothing is decoded.
    ''' </summary>
    Public DigINNo As Byte
    ''' <summary>
    ''' Number of sender (analog) inputs; it bounds the sender reads in GetDeviceCnfg,
    ''' GetSndINConfigType and SetEngnSndLblVisible.
    ''' </summary>
    Public SndINNo As Byte

    ''' <summary>
    ''' Raw input configuration words copied from the first register block of the configuration
    ''' read; each word packs several bit fields.
    ''' </summary>
    Public InCnfgPar() As UInt16 '[0-44]
    ''' <summary>
    ''' Decoded text per digital input: column 0 is the input function, and columns 1 to 6 are the
    ''' other fields of the same word.
    ''' </summary>
    Public InCnfgStrTbl(,) As String
    Public OutCnfgPar() As UInt16 '[0-44]
    Public OutCnfgStrTbl() As String
    Public SndCnfgPar() As UInt16
    ''' <summary>
    ''' Decoded text per sender input: column 0 is the sender name, and columns 1 to 8 are the other
    ''' packed fields.
    ''' </summary>
    Public SndCnfgStrTbl(,) As String
    Public SndUntStrTbl() As String
    Public SndScndUntStrTbl() As String
    ''' <summary>
    ''' Scope samples plotted by DrwScpChart; they are clamped to ±5120 at draw time, not on
    ''' storage.
    ''' </summary>
    Public ScopeData() As Integer '[0-99]
    ''' <summary>
    ''' Counter values, each assembled from two 16-bit registers by RfrshCountersLbl; indices 0 to
    ''' 14 come from one block and 15 to 19 from another.
    ''' </summary>
    Public CounterData() As Int64
    ''' <summary>
    ''' One flag per engine-service counter (0 to 2), set False by GetDeviceCnfg when both of that
    ''' counter's registers read zero.
    ''' </summary>
    Public CntrsEngSrvVisual() As Boolean
    Public AnINFncShdLbl() As Label
    Public AnINScndValShdLbl() As Label
    Public CalcShdLbl() As Label
    Public CounterShdLbl() As Label

    ''' <summary>
    ''' Register buffer read elsewhere; DrwThdChart takes the DC value from index 97 and harmonics 1
    ''' to 15 from indices 99 to 113, all in tenths of a percent.
    ''' </summary>
    Public ScdRdBuffer() As Int32
    ''' <summary>
    ''' Offset added to 0 to pick which CalcShdLbl text appears in the scope chart title.
    ''' </summary>
    Public HarmChnIxOnDev As Integer
    ''' <summary>
    ''' 1, 2 or 3 for the recognised device groups, and 0 when no device is found or identification
    ''' fails.
    ''' </summary>
    Public DeviceType As Integer
    ''' <summary>
    ''' Three words read by GetDevicePassWord; UnLockDevCnfgWrPassWord sends word 1, so it depends
    ''' on that read having succeeded.
    ''' </summary>
    Public DevicePswrdBuf() As UInt16
    ''' <summary>
    ''' Pause in milliseconds after each unlock write before the next request.
    ''' </summary>
    Public Const MBPollTimeMin As Integer = 100
    ''' <summary>
    ''' True when the GSM probe in FindDevice reads a non-zero value; the Modbus timeout is then
    ''' raised to 5000.
    ''' </summary>
    Public isGSMOverScada As Boolean

    '****************** Scope Chart Draw Function *************************************
    Public Sub DrwThdChart()
        ' Bar chart of harmonics built by editing the points of the chart's existing first series.
        ' The series is removed, its points rewritten, then re-added, and ResetAutoValues makes
        ' the axes rescale to the new values. The series must already hold at least 32 points (0
        ' to 31); a missing series or point throws, the empty Catch absorbs it, and the chart may
        ' be left without its series.
        Dim l_ChartCntr As Integer
        Dim l_THDSeries As Series
        Dim l_tmpDbl As Double
        Try
            If (THDChart.Series.Item(0) IsNot Nothing) Then
                l_THDSeries = New Series
                l_THDSeries = THDChart.Series.Item(0)
                THDChart.Series.Clear()
                'XZero
                l_THDSeries.Points(0).YValues(0) = 0.0
                l_THDSeries.Points(0).XValue = 0.0
                'DC
                l_tmpDbl = ScdRdBuffer(97) / 10
                If (l_tmpDbl < 0.0) Then
                    l_tmpDbl = 0.0
                ElseIf (l_tmpDbl > 100.0) Then
                    l_tmpDbl = 100.0
                End If
                l_THDSeries.Points(1).YValues(0) = l_tmpDbl
                l_THDSeries.Points(1).XValue = 1
                'harm
                For l_ChartCntr = 1 To 15 'mux 2 cause I need to make steps fase 0- xASSIX fase 100 - xASSIX + stepsize (100 Step Number of Samples)
                    ' Each harmonic k uses two points: a zero at x = 2k and the value at x = 2k +
                    ' 1. This makes each bar rise and fall on its own. For k = 1, point 2 is zero
                    ' at x = 2, and point 3 takes ScdRdBuffer(99)/10 at x = 3.
                    l_THDSeries.Points(2 * l_ChartCntr).YValues(0) = 0.0
                    l_THDSeries.Points(2 * l_ChartCntr).XValue = 2 * l_ChartCntr
                    l_tmpDbl = ScdRdBuffer(98 + l_ChartCntr) / 10
                    If (l_tmpDbl < 0.0) Then
                        l_tmpDbl = 0.0
                    ElseIf (l_tmpDbl > 100.0) Then
                        l_tmpDbl = 100.0
                    End If
                    l_THDSeries.Points(2 * l_ChartCntr + 1).YValues(0) = l_tmpDbl
                    l_THDSeries.Points(2 * l_ChartCntr + 1).XValue = 2 * l_ChartCntr + 1
                Next
                ' The title text uses CalcShdLbl(97), so it shows whatever THD value that label
                ' last displayed.
                THDChart.Titles.Item("Ttl_Harmonic").Text = MainControlModule.languageDict("Harmonics") + " : THD = " & CalcShdLbl(97).Text
                THDChart.Series.Add(l_THDSeries)
                THDChart.ResetAutoValues()
            End If
        Catch ex As Exception
        End Try
    End Sub

    '****************** Scope Chart Draw Function *************************************
    Public Sub DrwScpChart()
        ' Scope trace drawn the same way as the THD chart: the first series is detached, its 100
        ' points are rewritten, and it is re-added. Samples outside ±5120 are clipped, so a spike
        ' of 9000 draws at 5120. The series needs at least 100 points, or the Catch stops the
        ' update part way.
        Dim l_ChartCntr As Integer
        Dim l_ScpValue As Integer
        Dim l_ScopeSeries As Series
        Try
            If (ScopeChart.Series.Item(0) IsNot Nothing) Then
                l_ScopeSeries = New Series
                l_ScopeSeries = ScopeChart.Series.Item(0)
                ScopeChart.Series.Clear()
                l_ScpValue = 0

                For l_ChartCntr = 0 To 99
                    l_ScpValue = ScopeData(l_ChartCntr)
                    If (l_ScpValue < -5120) Then
                        l_ScpValue = -5120
                    ElseIf (l_ScpValue > 5120) Then
                        l_ScpValue = 5120
                    End If
                    l_ScopeSeries.Points(l_ChartCntr).YValues(0) = l_ScpValue
                    l_ScopeSeries.Points(l_ChartCntr).XValue = l_ChartCntr
                Next
                ' The title picks its value label by HarmChnIxOnDev, so it follows the channel
                ' that field selects.
                ScopeChart.Titles.Item("Ttl_Scope").Text = MainControlModule.languageDict("ScopeMeter") + " : " & CalcShdLbl(0 + HarmChnIxOnDev).Text
                ScopeChart.Series.Add(l_ScopeSeries)
                ScopeChart.ResetAutoValues()
            End If
        Catch ex As Exception
        End Try
    End Sub

    '****************** GetDigIN Config Type *************************************
    Public Sub GetDigINConfigType()
        ' Decodes each digital input word into text. A field is read in three steps: mask the
        ' word, shift it right, then mask again. For example, with mask &HF0, shift 4 and shift
        ' mask &HF, the word &H0035 gives &H30, then 3, then 3. The shift is taken Mod 16 so it
        ' stays within 0–15 for a 16-bit value.
        Dim l_InParTemp As UInt16
        Dim l_DigINCntr As Byte
        Dim l_InfoCntr As Byte
        Try
            For l_DigINCntr = 0 To (DigINNo - 1)
                l_InParTemp = InCnfgPar(l_DigINCntr) And ModBusRam.InCnfgMask(0)
                l_InParTemp = l_InParTemp >> (ModBusRam.InCnfgShft(0) Mod 16)
                l_InParTemp = l_InParTemp And ModBusRam.InCnfgShftMask(0)
                ' Out-of-range function codes are clamped to the last entry of DigINDefStr, so
                ' unknown codes show that entry's text.
                If (l_InParTemp >= ModBusRam.DigINDefStr.Length) Then l_InParTemp = (ModBusRam.DigINDefStr.Length - 1)
                InCnfgStrTbl(l_DigINCntr, 0) = ModBusRam.DigINDefStr(l_InParTemp).Trim
                For l_InfoCntr = 1 To 6
                    l_InParTemp = InCnfgPar(l_DigINCntr) And ModBusRam.InCnfgMask(l_InfoCntr)
                    l_InParTemp = l_InParTemp >> (ModBusRam.InCnfgShft(l_InfoCntr) Mod 16)
                    l_InParTemp = l_InParTemp And ModBusRam.InCnfgShftMask(l_InfoCntr)
                    ' Each info field i has its own text array ModBusRam.InCnfgStr(i), indexed by
                    ' the decoded value.
                    InCnfgStrTbl(l_DigINCntr, l_InfoCntr) = ModBusRam.InCnfgStr(l_InfoCntr)(l_InParTemp)
                Next
            Next

        Catch ex As Exception
        End Try
    End Sub

    '****************** GetSndIN Config Type *************************************
    Public Sub GetSndINConfigType()
        ' Decodes each sender word. Field 0 selects the sender type, and 0 means no sender: the
        ' row is hidden and its table entries are left unchanged. A non-zero type shows the row,
        ' fills the name and both unit strings from the same index, then decodes fields 1 to 8
        ' with the same mask, shift and mask steps as the digital inputs.
        Dim l_tmpInCnfg As UInt16
        Dim l_SndINCntr As Byte
        Dim l_InfoCntr As Byte

        Try
            For l_SndINCntr = 0 To (SndINNo - 1)
                l_tmpInCnfg = SndCnfgPar(l_SndINCntr) And ModBusRam.SndCnfgMask(0)
                l_tmpInCnfg = l_tmpInCnfg >> (ModBusRam.SndCnfgShft(0) Mod 16)
                l_tmpInCnfg = l_tmpInCnfg And ModBusRam.SndCnfgShftMask(0)
                ' The sender type is clamped to the last SenderNameStr entry. The same index is
                ' then used for SenderUnitStr and SenderScndUnitStr.
                If (l_tmpInCnfg >= ModBusRam.SenderNameStr.Length) Then l_tmpInCnfg = (ModBusRam.SenderNameStr.Length - 1)
                If (l_tmpInCnfg > 0) Then
                    HideShwSnd(l_SndINCntr, True)
                    SndCnfgStrTbl(l_SndINCntr, 0) = ModBusRam.SenderNameStr(l_tmpInCnfg).Trim
                    SndUntStrTbl(l_SndINCntr) = ModBusRam.SenderUnitStr(l_tmpInCnfg).Trim
                    SndScndUntStrTbl(l_SndINCntr) = ModBusRam.SenderScndUnitStr(l_tmpInCnfg).Trim
                    For l_InfoCntr = 1 To 8
                        l_tmpInCnfg = SndCnfgPar(l_SndINCntr) And ModBusRam.SndCnfgMask(l_InfoCntr)
                        l_tmpInCnfg = l_tmpInCnfg >> (ModBusRam.SndCnfgShft(l_InfoCntr) Mod 16)
                        l_tmpInCnfg = l_tmpInCnfg And ModBusRam.SndCnfgShftMask(l_InfoCntr)
                        SndCnfgStrTbl(l_SndINCntr, l_InfoCntr) = ModBusRam.SndCnfgStr(l_InfoCntr)(l_tmpInCnfg)
                    Next
                Else
                    HideShwSnd(l_SndINCntr, False)
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    '****************** GetOUT Config Type *************************************
    Public Sub GetOUTConfigType()
        ' Output configuration is not packed: each whole word for outputs 0 to 39 indexes
        ' DigOUTDefStr, and values past the end are clamped to the last entry.
        Dim l_tmpInCnfg As UInt16
        Dim l_tmpCntrs As Byte
        Try
            For l_tmpCntrs = 0 To 39
                l_tmpInCnfg = OutCnfgPar(l_tmpCntrs)
                If (l_tmpInCnfg >= ModBusRam.DigOUTDefStr.Length) Then l_tmpInCnfg = (ModBusRam.DigOUTDefStr.Length - 1)
                OutCnfgStrTbl(l_tmpCntrs) = ModBusRam.DigOUTDefStr(l_tmpInCnfg).Trim
            Next
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Shows an engine-panel row only when some sender's name contains the localised name of that
    ''' measurement. It matches with InStr, so a sender name that merely contains the phrase also
    ''' counts. It relies on SndCnfgStrTbl having been filled by GetSndINConfigType in the same
    ''' language.
    ''' </summary>
    Public Sub SetEngnSndLblVisible()
        Dim l_OilPresVis As Boolean
        Dim l_EngTmpVis As Boolean
        Dim l_FuelLvlVis As Boolean
        Dim l_OilTmpVis As Boolean
        Dim l_CanpTmpVis As Boolean
        Dim l_SndCntr As Integer

        l_OilPresVis = False
        l_EngTmpVis = False
        l_FuelLvlVis = False
        l_OilTmpVis = False
        l_CanpTmpVis = False

        For l_SndCntr = 0 To (SndINNo - 1)
            If (InStr(SndCnfgStrTbl(l_SndCntr, 0), MainControlModule.languageDict("OilPressure")) <> 0) Then l_OilPresVis = True
            If (InStr(SndCnfgStrTbl(l_SndCntr, 0), MainControlModule.languageDict("EngineTemperature")) <> 0) Then l_EngTmpVis = True
            If (InStr(SndCnfgStrTbl(l_SndCntr, 0), MainControlModule.languageDict("FuelLevel")) <> 0) Then l_FuelLvlVis = True
            If (InStr(SndCnfgStrTbl(l_SndCntr, 0), MainControlModule.languageDict("OilTemperature")) <> 0) Then l_OilTmpVis = True
            If (InStr(SndCnfgStrTbl(l_SndCntr, 0), MainControlModule.languageDict("CanopyTemperature")) <> 0) Then l_CanpTmpVis = True
        Next

        Lbl_Engine_Cap_OilPrs.Visible = l_OilPresVis
        TblLytPnl_Engine_OilPrs.Visible = l_OilPresVis
        Lbl_Engine_Cap_EngTemp.Visible = l_EngTmpVis
        TblLytPnl_Engine_EngTemp.Visible = l_EngTmpVis
        Lbl_Engine_Cap_FlLvl.Visible = l_FuelLvlVis
        TblLytPnl_Engine_FLvl.Visible = l_FuelLvlVis
        Lbl_Engine_Cap_OilTemp.Visible = l_OilTmpVis
        TblLytPnl_Engine_OilTemp.Visible = l_OilTmpVis
        Lbl_Engine_Cap_CnpTemp.Visible = l_CanpTmpVis
        TblLytPnl_Engine_CnpTemp.Visible = l_CanpTmpVis
    End Sub

    ''' <summary>
    ''' Shows or hides the labels of one sender row. Only channels 0, 1 and 2 have cases, so other
    ''' indices change nothing. Each channel is tied to a fixed CalcShdLbl value label, 69 to 71.
    ''' </summary>
    Private Sub HideShwSnd(ByVal ChnIx As Byte, ByVal Sts As Boolean)
        Select Case ChnIx
            Case 0
                Lbl_AnIN_No_IN1.Visible = Sts
                Lbl_AnIN_Fnc_IN1.Visible = Sts
                AnINFncShdLbl(0).Visible = Sts
                AnINScndValShdLbl(0).Visible = Sts
                CalcShdLbl(69).Visible = Sts
            Case 1
                Lbl_AnIN_No_IN2.Visible = Sts
                Lbl_AnIN_Fnc_IN2.Visible = Sts
                AnINFncShdLbl(1).Visible = Sts
                AnINScndValShdLbl(1).Visible = Sts
                CalcShdLbl(70).Visible = Sts
            Case 2
                Lbl_AnIN_No_IN3.Visible = Sts
                Lbl_AnIN_Fnc_IN3.Visible = Sts
                AnINFncShdLbl(2).Visible = Sts
                AnINScndValShdLbl(2).Visible = Sts
                CalcShdLbl(71).Visible = Sts
        End Select
    End Sub

    '****************** Find Device Function *************************************
    Public Function FindDevice() As String
        ' Identifies the connected device and then configures the form for it. On connection type
        ' 3 it first probes the GSM flag. It then reads three registers at 10609: device code,
        ' hardware version and software version. It builds the status-bar text, sets DeviceType
        ' and the TCP_Version_33 flag, and always calls the background, page and binding setup,
        ' even when no device matched. It returns the status text, or "" if an exception escapes.
        Dim DevFound As Boolean
        Dim l_PIDScadaStr As String
        Dim l_tmpDbl As Double
        Dim l_HWVersionStr As String
        Try
            If (My.Settings.ConType_UsrSet = 3) Then
                ' Probe read made only for connection type 3; a failed read leaves isGSMOverScada
                ' unchanged.
                MBVariable.SetMBVars(65535, 1, 1)
                If (MBVariable.Glb_ReadHoldingRegister() = 1) Then
                    If (CInt(MBVariable.MBRdRegBuf(0)) > 0) Then
                        isGSMOverScada = True
                        MBVariable.MBTimeOutVar = 5000
                    Else
                        isGSMOverScada = False
                    End If
                End If
            End If
            l_PIDScadaStr = ""
            MBVariable.SetMBVars(10609, 3, 1)
            If (MBVariable.Glb_ReadHoldingRegister() = 1) Then
                ' The device counts as found only if the code register equals one of the listed
                ' codes; any other value takes the "DeviceNotFound" branch.
                DevFound = (MBVariable.MBRdRegBuf(0) = &HD700US) Or
                            (MBVariable.MBRdRegBuf(0) = &HD500US) Or
                            (MBVariable.MBRdRegBuf(0) = &HD300US) Or
                            (MBVariable.MBRdRegBuf(0) = &HD302US) Or
                            (MBVariable.MBRdRegBuf(0) = &HD202US) Or
                            ((MBVariable.MBRdRegBuf(0) = &HD503US) Or (MBVariable.MBRdRegBuf(0) = &HD504US)) Or
                            (MBVariable.MBRdRegBuf(0) = &HD509US) Or
                            (MBVariable.MBRdRegBuf(0) = &HD545US) Or
                            (MBVariable.MBRdRegBuf(0) = &HD502US)
                If (DevFound) Then
                    Try
                        ' Code, hardware and software words are stored in MBVariable.DevTypInfo
                        ' for other code to use; the raw software word is also kept as SWVersion.
                        MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)
                        MBVariable.DevTypInfo(1) = MBVariable.MBRdRegBuf(1)
                        MBVariable.DevTypInfo(2) = MBVariable.MBRdRegBuf(2)
                        MBVariable.SWVersion = MBVariable.MBRdRegBuf(2)

                        If (MBVariable.MBRdRegBuf(0) = &HD302US) Then
                            l_PIDScadaStr = "Device ID: D300 MK2"
                        ElseIf (MBVariable.MBRdRegBuf(0) = &HD502US) Then
                            l_PIDScadaStr = "Device ID: D500 MK2"
                        ElseIf (MBVariable.MBRdRegBuf(0) = &HD202US) Then
                            l_PIDScadaStr = "Device ID: D200 MK2"
                        ElseIf (MBVariable.MBRdRegBuf(0) = &HD503US) Then
                            l_PIDScadaStr = "Device ID: D500 Lite MK2"
                        ElseIf (MBVariable.MBRdRegBuf(0) = &HD504US) Then
                            l_PIDScadaStr = "Device ID: D600"
                        Else
                            ' Codes without a named branch are shown as four hex digits.
                            l_PIDScadaStr = "Device ID: " & MBVariable.MBRdRegBuf(0).ToString("X4")
                        End If

                        ' The hardware word is formatted as a plain number with one decimal, so 2
                        ' shows as "2.0".
                        l_HWVersionStr = MBVariable.MBRdRegBuf(1).ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)
                        l_PIDScadaStr = l_PIDScadaStr & " - HW Ver: " & l_HWVersionStr

                        ' Hex turns the software word into its hex digit string, which is then
                        ' divided by 10, so each hex digit reads as a decimal digit. For example,
                        ' &H0123 gives "123", and 12.3 is shown.
                        l_tmpDbl = Hex(MBVariable.MBRdRegBuf(2)) / 10
                        l_PIDScadaStr = l_PIDScadaStr & " - SW Ver: " + l_tmpDbl.ToString("0.0", System.Globalization.CultureInfo.InvariantCulture)

                        If (MBVariable.MBRdRegBuf(0) = &HD700US Or MBVariable.MBRdRegBuf(0) = &HD509US Or MBVariable.MBRdRegBuf(0) = &HD502US) Then
                            DeviceType = 1
                        ElseIf (MBVariable.MBRdRegBuf(0) = &HD500US Or MBVariable.MBRdRegBuf(0) = &HD545US) Then
                            DeviceType = 2
                        ElseIf (MBVariable.MBRdRegBuf(0) = &HD300US Or MBVariable.MBRdRegBuf(0) = &HD302US Or MBVariable.MBRdRegBuf(0) = &HD202US Or MBVariable.MBRdRegBuf(0) = &HD503US Or MBVariable.MBRdRegBuf(0) = &HD504US) Then
                            DeviceType = 3
                        Else
                            DeviceType = 0
                        End If

                        ' This compares the raw register, not the hex-decoded value: &H0033 is 51,
                        ' which sets the flag, and &H0032 is 50, which clears it.
                        If (MBVariable.MBRdRegBuf(2) > 50) Then
                            MBVariable.TCP_Version_33 = True
                        Else
                            MBVariable.TCP_Version_33 = False
                        End If
                    Catch ex As Exception
                        l_PIDScadaStr = MainControlModule.languageDict("DeviceNotFound")
                        DeviceType = 0
                    End Try
                Else
                    l_PIDScadaStr = MainControlModule.languageDict("DeviceNotFound")
                    DeviceType = 0
                End If
            Else
                l_PIDScadaStr = MainControlModule.languageDict("DeviceNotFound")
                DeviceType = 0
            End If

            TlStrpLbl1_DeviceID.Text = l_PIDScadaStr

            LoadBckgrndPic()

            SetPageForDevice()

            SetRelatedDataBind()
            Return l_PIDScadaStr
        Catch ex As Exception
            Return ""
        End Try
    End Function

    '****************** UnLock DevCfg Read PassWord Function *************************************
    Public Function UnLockDevCnfgRdPassWord() As Byte
        Dim l_lastResult As Byte
        Try
            l_lastResult = 0
            MBVariable.SetMBVars(10615, 1, 1)
            l_lastResult = MBVariable.Glb_ReadHoldingRegister()
            If (l_lastResult = 1) Then
                MBVariable.MBRegisterDataVar = MBVariable.MBRdRegBuf(0)
                MBVariable.SetMBVars(8192, 1, 1)
                l_lastResult = MBVariable.Glb_WriteSingleRegister()
                ' Gives the device MBPollTimeMin milliseconds after the unlock write before the
                ' caller's next request.
                Threading.Thread.Sleep(MBPollTimeMin)
            End If
            Return l_lastResult
        Catch ex As Exception
            Return 0
        End Try
    End Function

    '****************** UnLock DevCfg Write PassWord Function *************************************
    Public Function UnLockDevCnfgWrPassWord() As Byte
        ' Sends DevicePswrdBuf(1) with the same 8192 write used for the read unlock.
        ' GetDevicePassWord must have filled the buffer first, or whatever value it holds is sent.
        Dim l_lastResult As Byte
        Try
            l_lastResult = 0
            MBVariable.MBRegisterDataVar = DevicePswrdBuf(1)
            MBVariable.SetMBVars(8192, 1, 1)
            l_lastResult = MBVariable.Glb_WriteSingleRegister()
            Threading.Thread.Sleep(MBPollTimeMin)
            Return l_lastResult
        Catch ex As Exception
            Return 0
        End Try
    End Function

    '****************** Get Device PassWord Function *************************************
    Public Function GetDevicePassWord() As Byte
        ' Unlocks reads, then reads three words with the 530 request into DevicePswrdBuf. If
        ' either step fails, the buffer keeps its old contents and the failing result code is
        ' returned.
        Dim l_lastResult As Byte
        Try
            l_lastResult = 0
            l_lastResult = UnLockDevCnfgRdPassWord()
            If (l_lastResult = 1) Then
                'Read Password Devices
                MBVariable.SetMBVars(530, 3, 1)
                l_lastResult = MBVariable.Glb_ReadHoldingRegister()
                If (l_lastResult = 1) Then
                    DevicePswrdBuf(0) = MBVariable.MBRdRegBuf(0)
                    DevicePswrdBuf(1) = MBVariable.MBRdRegBuf(1)
                    DevicePswrdBuf(2) = MBVariable.MBRdRegBuf(2)
                End If
            End If
            Return l_lastResult
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes CntrsIx with the 8196 request and reduces the result to 1 on success and 0 on any
    ''' other outcome or exception.
    ''' </summary>
    Public Function ResetDevCounters(ByVal CntrsIx As UInt16) As Byte
        Dim l_lastResult As Byte
        Try
            l_lastResult = 0
            MBVariable.MBRegisterDataVar = CntrsIx
            MBVariable.SetMBVars(8196, 1, 1)
            l_lastResult = MBVariable.Glb_WriteSingleRegister()
            If (l_lastResult = 1) Then
                Return 1
            Else
                Return 0
            End If

        Catch ex As Exception
            Return 0
        End Try
    End Function

    '****************** RfrshCountersLbl *************************************
    Public Function RfrshCountersLbl(ByVal DlyCnt As Integer) As Byte
        ' Optionally waits with Delay100ms(DlyCnt), then reads two counter blocks and refreshes
        ' their labels. Each counter is a 32-bit value with the low word first, divided by its own
        ' constant and formatted with its own format string. It returns the first failing read's
        ' code, 1 when both blocks succeed, or 0 on an exception.
        Dim l_lastResult As Byte
        Dim l_tmpDbl As Double
        Dim l_CntrCntr As Integer
        Dim l_ScndCntrCntr As Integer
        Try
            If (DlyCnt > 0) Then Delay100ms(DlyCnt)
            l_lastResult = 0
            l_tmpDbl = 0.0
            MBVariable.SetMBVars(ModBusRam.RDScdSequnce, 6)
            l_lastResult = MBVariable.Glb_ReadHoldingRegister()
            If (l_lastResult = 1) Then
                For l_CntrCntr = 0 To 14
                    ' The high word is widened to Int64 before the shift so it is not lost. With
                    ' words 5 (low) and 2 (high), the value is 2·65536 + 5 = 131077; with a
                    ' divisor of 10, 13107.7 is shown.
                    CounterData(l_CntrCntr) = (CLng(MBVariable.MBRdRegBuf(2 * l_CntrCntr + 1)) << 16) + MBVariable.MBRdRegBuf(2 * l_CntrCntr)
                    l_tmpDbl = CounterData(l_CntrCntr) / ModBusRam.DivConstCntrVars(l_CntrCntr)
                    ' Labels disabled by GetDeviceCnfg, such as unused service counters, show
                    ' dashes instead of a value.
                    If (CounterShdLbl(l_CntrCntr).Enabled) Then
                        CounterShdLbl(l_CntrCntr).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(l_CntrCntr), l_tmpDbl)
                    Else
                        CounterShdLbl(l_CntrCntr).Text = "-----"
                    End If
                Next
            Else
                Return l_lastResult
            End If
            ' The second block provides counters 15 to 19, read from the start of the buffer
            ' again.
            MBVariable.SetMBVars(ModBusRam.RDScdSequnce, 8)
            l_lastResult = MBVariable.Glb_ReadHoldingRegister()
            If (l_lastResult = 1) Then
                For l_ScndCntrCntr = 0 To 4
                    CounterData(l_ScndCntrCntr + 15) = (CLng(MBVariable.MBRdRegBuf(2 * l_ScndCntrCntr + 1)) << 16) + MBVariable.MBRdRegBuf(2 * l_ScndCntrCntr)
                    l_tmpDbl = CounterData(l_ScndCntrCntr + 15) / ModBusRam.DivConstCntrVars(l_ScndCntrCntr + 15)
                    If (CounterShdLbl(l_ScndCntrCntr + 15).Enabled) Then
                        CounterShdLbl(l_ScndCntrCntr + 15).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(l_ScndCntrCntr + 15), l_tmpDbl)
                    Else
                        CounterShdLbl(l_ScndCntrCntr + 15).Text = "-----"
                    End If
                Next
                Return 1
            Else
                Return l_lastResult
            End If
        Catch ex As Exception
            Return 0
        End Try
    End Function

    '****************** Get Device Configuration Function *************************************
    Public Function GetDeviceCnfg() As Byte
        ' Reads the whole device configuration in a fixed order, using the row numbers of
        ' RDCnfgSequnce as request selectors. After the read unlock it reads row 0 for inputs and
        ' outputs, rows 1 to SndINNo for one sender word each, row 10 for the service counters,
        ' and finally the external IO request. Each stage's decoder and label setter runs only
        ' when its read returned 1. The function returns the code of the last call made.
        Dim l_lastResult As Byte
        Dim l_ModBusVar(,) As Integer
        Dim l_DevDevCnfgReadCntr As Integer
        Try
            l_lastResult = 0
            l_ModBusVar = ModBusRam.RDCnfgSequnce

            l_lastResult = UnLockDevCnfgRdPassWord()
            If (l_lastResult = 1) Then
                MBVariable.SetMBVars(l_ModBusVar, 0)
                l_lastResult = MBVariable.Glb_ReadHoldingRegister()
                If (l_lastResult = 1) Then
                    For l_DevDevCnfgReadCntr = 0 To 44
                        ' Words 0 to 44 of the row-0 read are the input configuration;
                        ' GetDigINConfigType decodes them only after this copy is complete.
                        InCnfgPar(l_DevDevCnfgReadCntr) = MBVariable.MBRdRegBuf(l_DevDevCnfgReadCntr)
                    Next
                    GetDigINConfigType()
                    SetDigINLbl(0)
                    For l_DevDevCnfgReadCntr = 0 To 44
                        ' Output configuration words start at buffer offset 44 of the same read.
                        OutCnfgPar(l_DevDevCnfgReadCntr) = MBVariable.MBRdRegBuf(l_DevDevCnfgReadCntr + 44)
                    Next
                    GetOUTConfigType()
                    SetDigOUTLbl(0)
                End If
                ' The first failed sender read stops the loop, and l_lastResult then skips the
                ' sender decode. Senders already read keep their new words.
                For l_DevDevCnfgReadCntr = 0 To (SndINNo - 1)
                    MBVariable.SetMBVars(l_ModBusVar, l_DevDevCnfgReadCntr + 1)
                    l_lastResult = MBVariable.Glb_ReadHoldingRegister()
                    If (l_lastResult = 1) Then
                        SndCnfgPar(l_DevDevCnfgReadCntr) = MBVariable.MBRdRegBuf(0)
                    Else
                        Exit For
                    End If
                Next
                If (l_lastResult = 1) Then
                    GetSndINConfigType()
                    SetAnINLbl()
                End If
                ' Runs even when the sender reads fail, so the engine rows follow whatever names
                ' the table already holds.
                SetEngnSndLblVisible()
                MBVariable.SetMBVars(l_ModBusVar, 10)
                l_lastResult = MBVariable.Glb_ReadHoldingRegister()
                If (l_lastResult = 1) Then
                    ' Row 10 holds three service counters, each as a pair of words at 0–1, 3–4 and
                    ' 6–7. A pair that is all zero marks that counter unused. This disables its
                    ' hour and day labels, so RfrshCountersLbl prints dashes for them.
                    If (MBVariable.MBRdRegBuf(0) = 0 And MBVariable.MBRdRegBuf(1) = 0) Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If
                    If (MBVariable.MBRdRegBuf(3) = 0 And MBVariable.MBRdRegBuf(4) = 0) Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If
                    If (MBVariable.MBRdRegBuf(6) = 0 And MBVariable.MBRdRegBuf(7) = 0) Then
                        CntrsEngSrvVisual(2) = False
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(2) = True
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = True
                    End If
                    SetClrCntrsRstBtn(True)
                End If
                ' The external IO read's result becomes the return value, so GetDeviceCnfg reports
                ' success only if this last read succeeds.
                MBVariable.SetMBVars(ModBusRam.RDExternalIO, 0)
                l_lastResult = MBVariable.Glb_ReadHoldingRegister()
            End If
            Return l_lastResult
        Catch ex As Exception
            Return 0
        End Try
    End Function

End Class
End Namespace
