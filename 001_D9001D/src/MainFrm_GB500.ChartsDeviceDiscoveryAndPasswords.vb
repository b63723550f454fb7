Option Explicit On

Imports System.IO.Ports
Imports System.Threading
Imports System.Globalization
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting


Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

#Region "Private void DrwThdChart()"
    ''' <summary>
    ''' Needs a first series that already holds at least 32 points (indices 0-31). Existing points
    ''' are overwritten, never added.
    ''' </summary>
    Public Sub DrwThdChart()

        ' =========================================================================================================
        ' DrwThdChart()
        '
        ' This routine is an own class task, called to display a Harmonic Chart data.
        ' =========================================================================================================
        Try
            ' ------------------------------
            ' Plot chart details...
            ' Check some Charting Data ????
            ' ------------------------------
            If THDChart.Series(0) IsNot Nothing Then
                ' ------------------------------
                ' Create a clone of the default
                ' chart series
                ' ------------------------------
                Dim clnHarmChrtSeries As New Series
                ' This makes the variable refer to the chart's own first series. The writes below
                ' change that series' existing points, so it must already hold at least 32 of
                ' them.
                clnHarmChrtSeries = THDChart.Series(0)
                ' The series is taken off the chart while its points are rewritten, then added
                ' back once all values are set.
                THDChart.Series.Clear()
                Dim TmpHarmVal As Double
                '------------------------
                ' First Zero Value
                ' ------------------------
                clnHarmChrtSeries.Points(0).YValues(0) = 0
                clnHarmChrtSeries.Points(0).XValue = 0
                '------------------------
                ' First Harm.(1) Value
                ' ------------------------
                TmpHarmVal = ScdRdBuffer(97)
                ' The register holds tenths: 253 plots as 25.3. The result is kept within 0 to
                ' 100, so 1500 plots as 100.
                TmpHarmVal /= 10.0
                If TmpHarmVal < 0 Then TmpHarmVal = 0
                If TmpHarmVal > 100 Then TmpHarmVal = 100
                clnHarmChrtSeries.Points(1).YValues(0) = TmpHarmVal
                clnHarmChrtSeries.Points(1).XValue = 1
                '------------------------
                ' Next Harm.(2-15) Values
                ' ------------------------
                For i As Integer = 1 To 15
                    ' Even harmonics are always plotted as zero; only odd orders come from the
                    ' device. Order 2i+1 is read from ScdRdBuffer(98 + i), so harmonic 3 uses
                    ' index 99 and harmonic 31 uses index 113.
                    clnHarmChrtSeries.Points(2 * i).YValues(0) = 0
                    clnHarmChrtSeries.Points(2 * i).XValue = 2 * i
                    '------------------------
                    ' Harm.(3-31)
                    ' ------------------------
                    TmpHarmVal = ScdRdBuffer(98 + i)
                    TmpHarmVal /= 10.0
                    If TmpHarmVal < 0 Then TmpHarmVal = 0
                    If TmpHarmVal > 100 Then TmpHarmVal = 100
                    clnHarmChrtSeries.Points(2 * i + 1).YValues(0) = TmpHarmVal
                    clnHarmChrtSeries.Points(2 * i + 1).XValue = 2 * i + 1
                Next
                ' ----------------------------------------
                ' Additional Chart Title Definition...
                ' ----------------------------------------
                THDChart.Titles("Ttl_Harmonic").Text = MainControlModule.languageDict("Harmonics") & " : " & "THD = " & CalcShdLbl(97).Text
                THDChart.Series.Add(clnHarmChrtSeries)
                '----------------------------------
                ' Collect and Rescale of Y Axes
                ' (SERIES AUTO RESCALE)
                '----------------------------------
                THDChart.ResetAutoValues()
            End If

        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500/DrwThdChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
            MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "Private void DrwScpChart()"
    ''' <summary>
    ''' Needs a first series with at least 100 points. As in DrwThdChart, that series is edited in
    ''' place, detached and added back.
    ''' </summary>
    Public Sub DrwScpChart()

        ' =========================================================================================================
        ' "DrwScpChart()"
        ' This routine is an own class task, called to display a Scope Chart data.
        '
        ' =========================================================================================================
        Try
            ' ------------------------------
            ' Plot chart details...
            ' Check some Charting Data ????
            ' ------------------------------
            If ScopeChart.Series(0) IsNot Nothing Then
                ' ------------------------------
                ' Create a clone of the default
                ' chart series
                ' ------------------------------
                Dim clnCtrlChrtSeries As New Series
                clnCtrlChrtSeries = ScopeChart.Series(0)
                ScopeChart.Series.Clear()
                Dim ScpVal As Integer = 0

                ' Exactly 100 samples are plotted, so ScopeData and the series must each hold at
                ' least 100 entries.
                For i As Integer = 0 To 99
                    ScpVal = ScopeData(i)
                    ' Samples are limited to ±5120 before plotting; 6000 is drawn as 5120.
                    If ScpVal < -5120 Then ScpVal = -5120
                    If ScpVal > 5120 Then ScpVal = 5120
                    clnCtrlChrtSeries.Points(i).YValues(0) = ScpVal
                    clnCtrlChrtSeries.Points(i).XValue = i
                Next
                ' ----------------------------------------
                ' Additional Chart Title Definition...
                ' ----------------------------------------
                ScopeChart.Titles("Ttl_Scope").Text = MainControlModule.languageDict("ScopeMeter") & " : " & CalcShdLbl(0 + HarmChnIxOnDev).Text
                ScopeChart.Series.Add(clnCtrlChrtSeries)
                '----------------------------------
                ' Collect and Rescale of Y Axes
                ' (SERIES AUTO RESCALE)
                '----------------------------------
                ScopeChart.ResetAutoValues()
            End If

        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500/DrwScpChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
            MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "Private Sub GetDigINConfigType()"
    Public Sub GetDigINConfigType()

        ' ==========================================================================================================================
        '
        ' "GetCnfgDigINType()"     
        ' The private device CommThread is calling this routine to get all 14 definitions
        ' for each read Digital Input channel. (Access number is 1-14)
        '
        ' Here Device Read data will stored in a local configuration
        ' read variable spaces.
        ' Here some of the string parameters will be modified because of comparison possibilities.
        ' in the case of writing.
        '
        ' The string components will get values from the related arrays defined in "ModBusRam" module.
        '
        '
        ' ==========================================================================================================================
        Dim VarIx As Byte
        Try
            ' ---------------------------------------------------------------------------------------
            ' Cleanup Device Output Configuration Parameter(s) Structure
            ' Two dimentional string array InCnfgStrTbl(44,6). [0-55, 0-6]
            ' ---------------------------------------------------------------------------------------
            ' ---------------------------------------------------------------------------------------
            ' One dimentional array are readed from device settings, so the values are numbers.
            ' These numbers needs to convert to string info-s. (string 2°dim is number 1°dim)
            ' ----------------------------------------------------------------------
            Dim TmpVal As UShort
            ' Runs over DigINNo channels, so InCnfgPar and InCnfgStrTbl need at least that many
            ' rows, and InCnfgStrTbl needs columns 0-6.
            For ChnIx As Byte = 0 To (DigINNo - 1)
                ' =============================================
                '  Extract PIN-NO from the incoming 16 bit data
                ' =============================================
                TmpVal = CUShort(InCnfgPar(ChnIx) And ModBusRam.InCnfgMask(0))
                ' Each field is cut out with a mask, a shift and a second mask. The shift count
                ' keeps only its low 4 bits, so it stays within 0-15 for a 16-bit word. For mask
                ' &H0F00, shift 8 and shift mask &H000F, the word &H0345 yields 3.
                TmpVal = CUShort(CUInt(TmpVal) >> (ModBusRam.InCnfgShft(0) And &HF))
                TmpVal = CUShort(CUInt(TmpVal) And CUInt(ModBusRam.InCnfgShftMask(0)))
                ' A field value at or above the table length is replaced by the index of the last
                ' entry. Such codes then show the last DigINDefStr text.
                If TmpVal >= ModBusRam.DigINDefStr.Length Then TmpVal = CUShort(ModBusRam.DigINDefStr.Length - 1)
                InCnfgStrTbl(ChnIx, 0) = ModBusRam.DigINDefStr(CInt(TmpVal)).Trim
                ' ====================================================== 
                ' Extract other settings
                ' ======================================================
                For VarIx = 1 To 6
                    TmpVal = CUShort(InCnfgPar(ChnIx) And ModBusRam.InCnfgMask(CInt(VarIx)))
                    TmpVal = CUShort(CUInt(TmpVal) >> (ModBusRam.InCnfgShft(CInt(VarIx)) And &HF))
                    TmpVal = CUShort(CUInt(TmpVal) And CUInt(ModBusRam.InCnfgShftMask(CInt(VarIx))))
                    ' This index is not limited, so each InCnfgStr(VarIx) table needs an entry for
                    ' every value its shift mask allows. The Try covers the whole loop, so one
                    ' failing lookup leaves all later channels undecoded.
                    InCnfgStrTbl(ChnIx, VarIx) = ModBusRam.InCnfgStr(CInt(VarIx))(CInt(TmpVal))
                Next
            Next

        Catch ex As Exception
            If False Then MsgBox("GetDigINConfigType() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
              MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "Private Sub GetSndINConfigType()"
    Public Sub GetSndINConfigType()

        ' ===========================================================================************======================================
        '
        ' "GetSndCnfgType()"     
        '  The private device CommThread is calling this routine to get all 16 definitions
        '  for each read Digital Input channel. (Access number is 1-11)
        '
        '  Here Device Read data will stored in a local configuration read
        '  variable spaces.
        '  Here some of the string parameters will be modified because of comparison possibilities.
        '  in the case of writing.
        '
        '  The string components will get values from the related arrays defined in "ModBusRam" module.
        '
        '
        ' ===========================================================================************======================================

        Dim VarIx, BlkIx As Byte
        Try
            ' ---------------------------------------------------------------------------------------
            ' Cleanup Device Output Configuration Parameter(s) Structure
            ' Two dimentional string array SndCnfgStrTbl(11,9).[0-10, 0-8]
            ' ---------------------------------------------------------------------------------------
            ' ---------------------------------------------------------------------------------------
            ' One dimentional array are readed from device settings, so the values are numbers.
            ' These numbers needs to convert to string info-s. (string 2°dim is number 1°dim)
            ' ---------------------------------------------------------------------------------------
            Dim TmpVal As UShort
            For ChnIx As Byte = 0 To (SndINNo - 1)
                ' ============================================
                '  Extract SENDER NO from the incoming 16 bit data
                ' ============================================
                TmpVal = CUShort(SndCnfgPar(ChnIx) And ModBusRam.SndCnfgMask(0))
                TmpVal = CUShort(CUInt(TmpVal) >> (ModBusRam.SndCnfgShft(0) And &HF))
                TmpVal = CUShort(CUInt(TmpVal) And CUInt(ModBusRam.SndCnfgShftMask(0)))
                ' As with digital inputs, a sender code at or above the table length uses the
                ' last SenderNameStr entry.
                If TmpVal >= ModBusRam.SenderNameStr.Length Then TmpVal = CUShort(ModBusRam.SenderNameStr.Length - 1)
                '== Only if Anolog Inputs are existed in device ==  
                If TmpVal > 0 Then
                    ' Only a non-zero sender code shows the channel. A hidden channel keeps
                    ' whatever strings its rows held from an earlier read. Name, unit and second
                    ' unit share one index, so SenderUnitStr and SenderScndUnitStr must be at
                    ' least as long as SenderNameStr.
                    HideShwSnd(ChnIx, True)
                    SndCnfgStrTbl(ChnIx, 0) = ModBusRam.SenderNameStr(CInt(TmpVal)).Trim
                    SndUntStrTbl(ChnIx) = ModBusRam.SenderUnitStr(CInt(TmpVal)).Trim
                    SndScndUntStrTbl(ChnIx) = ModBusRam.SenderScndUnitStr(CInt(TmpVal)).Trim

                    ' -----------------------------------
                    ' Extract other settings
                    ' ----------------------------------
                    For VarIx = 1 To 8
                        ' Fields 1 to 8 fill columns 1-8 of SndCnfgStrTbl, so its second dimension
                        ' needs indices 0-8.
                        TmpVal = CUShort(SndCnfgPar(ChnIx) And ModBusRam.SndCnfgMask(CInt(VarIx)))
                        TmpVal = CUShort(CUInt(TmpVal) >> (ModBusRam.SndCnfgShft(CInt(VarIx)) And &HF))
                        TmpVal = CUShort(CUInt(TmpVal) And CUInt(ModBusRam.SndCnfgShftMask(CInt(VarIx))))
                        SndCnfgStrTbl(ChnIx, VarIx) = ModBusRam.SndCnfgStr(CInt(VarIx))(CInt(TmpVal))
                    Next VarIx
                Else
                    ' =================================================================
                    ' Hide unused inputs on device (SndSrc-0= Disbl. or SndSrc-1= Wrong)
                    ' This used for attached  DK_AnalogInBlk - objects..
                    ' =================================================================
                    HideShwSnd(ChnIx, False)
                End If
            Next

        Catch ex As Exception
            If False Then MsgBox("GetSndINConfigType() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
               MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "Private Sub GetOUTConfigType()"
    Public Sub GetOUTConfigType()
        ' ------------------------------------------------------------------------------------
        ' Protected Overridable Sub GetOUTConfigType()
        ' This routine is called to get all six definitions for each Read Output
        ' And each Digital Output has one deffinition to get information about "Simulating".
        '
        ' ------------------------------------------------------------------------------------
        Try

            Dim UsedIx As UShort
            ' Entries 0-39 are decoded. Each raw OutCnfgPar value is itself the DigOUTDefStr
            ' index, and values at or above the table length map to the last entry.
            For i As Byte = 0 To 39
                UsedIx = OutCnfgPar(i)
                If UsedIx >= ModBusRam.DigOUTDefStr.Length Then UsedIx = CUShort(ModBusRam.DigOUTDefStr.Length - 1)
                OutCnfgStrTbl(i) = ModBusRam.DigOUTDefStr(CInt(UsedIx)).Trim
            Next i

        Catch ex As Exception
            If False Then MsgBox("GetOUTConfigType() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
               MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub
#End Region

#Region "Private Sub SetEngnSndLblVisible()"
    Public Sub SetEngnSndLblVisible()
        Dim TmpMemSts1, TmpMemSts2, TmpMemSts3 As Boolean
        Dim TmpMemSts4, TmpMemSts5 As Boolean

        TmpMemSts1 = False : TmpMemSts2 = False : TmpMemSts3 = False
        TmpMemSts4 = False : TmpMemSts5 = False

        ' A panel is shown when any sender name contains the localized text for that quantity, so
        ' SenderNameStr and languageDict must use matching wording. Rows of hidden senders still
        ' take part. SndINNo must be at least 1: CByte(-1) throws OverflowException, and this
        ' method has no handler.
        For i As Integer = 0 To CByte(SndINNo - 1)
            If InStr(SndCnfgStrTbl(i, 0), MainControlModule.languageDict("OilPressure")) <> 0 Then TmpMemSts1 = True ' Oil-Press
            If InStr(SndCnfgStrTbl(i, 0), MainControlModule.languageDict("EngineTemperature")) <> 0 Then TmpMemSts2 = True  ' Temp-Engn
            If InStr(SndCnfgStrTbl(i, 0), MainControlModule.languageDict("FuelLevel")) <> 0 Then TmpMemSts3 = True  ' Fuel-Level
            If InStr(SndCnfgStrTbl(i, 0), MainControlModule.languageDict("OilTemperature")) <> 0 Then TmpMemSts4 = True ' Oil-TempBF
            If InStr(SndCnfgStrTbl(i, 0), MainControlModule.languageDict("CanopyTemperature")) <> 0 Then TmpMemSts5 = True ' Canopy-Temp
        Next

        ' Each caption and its panel share one flag. All five stay hidden when no sender name
        ' matches.
        Lbl_Engine_Cap_OilPrs.Visible = TmpMemSts1
        TblLytPnl_Engine_OilPrs.Visible = TmpMemSts1
        Lbl_Engine_Cap_EngTemp.Visible = TmpMemSts2
        TblLytPnl_Engine_EngTemp.Visible = TmpMemSts2
        Lbl_Engine_Cap_FlLvl.Visible = TmpMemSts3
        TblLytPnl_Engine_FLvl.Visible = TmpMemSts3
        Lbl_Engine_Cap_OilTemp.Visible = TmpMemSts4
        TblLytPnl_Engine_OilTemp.Visible = TmpMemSts4
        Lbl_Engine_Cap_CnpTemp.Visible = TmpMemSts5
        TblLytPnl_Engine_CnpTemp.Visible = TmpMemSts5
    End Sub
#End Region

#Region "Private Sub HideShwSnd(ByVal ChnIx As Byte, ByVal Sts As Boolean)"
    ''' <summary>
    ''' Only channels 0-2 have controls here; any other ChnIx changes nothing. Channel n also
    ''' toggles CalcShdLbl(69 + n).
    ''' </summary>
    Private Sub HideShwSnd(ByVal ChnIx As Byte, ByVal Sts As Boolean)
        ' =============================================================
        ' Call from Private Sub GetSndINConfigType()
        '	Here we set same Measurement Objects visibility.
        '	If Current & Voltage are not used/measured.
        '
        '	(BUT the VIRTUAL CHANNELs are need to show/Hide too !)
        '	(NOT USING NOW THIS VIRTUAL CHANNELs !!!)
        ' =============================================================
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
#End Region

#Region "Public Sub FindDevice()"
    Public Function FindDevice() As String

        ' ==================================================================================================================
        ' Function FindDevice() As String
        ' ------------------------------------------------------------------------------------------------------------------
        '
        ' Called from Initialize Routine. (only once !)
        ' ------------------------------------------------------------------------------------------------------------------
        ' 
        ' This routine is created to recognize a device, get the "DevTypInfo()" array, "SWVersion" info from the device, 
        ' set the "DeviceType" for program minimum/maximum resource needs.
        '      DeviceType = 1 ----> Will be GBGEN Mainframe
        '      DeviceType = 2 ----> Will be Sngl Xt Mainframe
        '      DeviceType = 3 ----> Will be D500TC Mainframe
        '      DeviceType = 4 ----> Will be D2000 Mainframe
        '      DeviceType = 5 ----> Will be GBI0 Mainframe
        '      DeviceType = 0 ----> Will be NONE compatible DEVICE
        ' ------------------------------------------------------------------------------------------------------------------
        ' ==================================================================================================================
        Dim MessageString As String
        Try

            ' Connection type 3 reads register &HFFFF first. A non-zero value selects
            ' GSM-over-SCADA and raises MBTimeOutVar to 5000. If this read fails, isGSMOverScada
            ' keeps its previous value.
            If My.Settings.ConType_UsrSet = 3 Then
                MBVariable.SetMBVars(&HFFFF, 1, 1)
                If MBVariable.Glb_ReadHoldingRegister = 1 Then
                    If (MBVariable.MBRdRegBuf(0) > 0) Then
                        isGSMOverScada = True
                        MBVariable.MBTimeOutVar = 5000
                    Else
                        isGSMOverScada = False
                    End If

                End If

            End If

            MessageString = ""
            ' Reads three registers from &H2971: device ID, hardware version and software version,
            ' used below as MBRdRegBuf(0-2).
            MBVariable.SetMBVars(&H2971, 3, 1)
            ' ----------------------------------------
            If MBVariable.Glb_ReadHoldingRegister = 1 Then
                ' -----------------------------------------------------------------------
                ' Just Check: MARK66= Table starts at 1, 33= TblLen inc. ver & crc info
                ' -----------------------------------------------------------------------

                If (MBVariable.MBRdRegBuf(0) = &HD700) Or (MBVariable.MBRdRegBuf(0) = &HD500) Or (MBVariable.MBRdRegBuf(0) = &HD300) _
                    Or (MBVariable.MBRdRegBuf(0) = &HD302) Or (MBVariable.MBRdRegBuf(0) = &HD202) Or ((MBVariable.MBRdRegBuf(0) = &HD503) Or (MBVariable.MBRdRegBuf(0) = &HD505) Or (MBVariable.MBRdRegBuf(0) = &HD504)) _
                    Or (MBVariable.MBRdRegBuf(0) = &HD509) Or (MBVariable.MBRdRegBuf(0) = &HD545) _
                    Or (MBVariable.MBRdRegBuf(0) = &HD502) Then
                    Try

                        ' DevTypInfo and SWVersion are stored before the version text is built.
                        ' They keep the read values even if formatting then fails and DeviceType
                        ' is set to 0.
                        MBVariable.DevTypInfo(0) = MBVariable.MBRdRegBuf(0)
                        MBVariable.DevTypInfo(1) = MBVariable.MBRdRegBuf(1)
                        MBVariable.DevTypInfo(2) = MBVariable.MBRdRegBuf(2)
                        MBVariable.SWVersion = MBVariable.MBRdRegBuf(2)

                        ' Only these six IDs get a fixed name. The other accepted IDs are shown as
                        ' four hex digits, e.g. &HD700 as "D700".
                        If MBVariable.MBRdRegBuf(0) = &HD302 Then
                            MessageString = "Device ID: D300 MK2"

                        ElseIf MBVariable.MBRdRegBuf(0) = &HD502 Then
                            MessageString = "Device ID: D500 MK2"

                        ElseIf MBVariable.MBRdRegBuf(0) = &HD202 Then
                            MessageString = "Device ID: D200 MK2"

                        ElseIf MBVariable.MBRdRegBuf(0) = &HD503 Then
                            ' ------------------------------------------------
                            MessageString = "Device ID: D500 Lite MK2"

                        ElseIf MBVariable.MBRdRegBuf(0) = &HD504 Then

                            MessageString = "Device ID: D600"

                        ElseIf MBVariable.MBRdRegBuf(0) = &HD505 Then

                            MessageString = "Device ID: GB500"

                        Else
                            ' -----------------------------------------------
                            MessageString = "Device ID: " & MBVariable.MBRdRegBuf(0).ToString("X4")
                        End If

                        ' The SW register's hex digits are read as a decimal number and divided by
                        ' 10: &H0123 gives "123", then 12.3. A digit A-F makes CDbl throw, and the
                        ' inner handler then reports the device as not found. HW is the raw
                        ' register, e.g. 2 shows as 2.0.
                        MessageString &= " - HW Ver: " & MBVariable.MBRdRegBuf(1).ToString("0.0", CultureInfo.InvariantCulture) & _
                                         " - SW Ver: " & ((CDbl(Hex(MBVariable.MBRdRegBuf(2))) / 10).ToString("0.0", CultureInfo.InvariantCulture))
                        ' -------------------------------------------------------
                        ' The '|' is a bitwise OR <---------->> for DEVICE CODE.
                        ' --------------------------------------------------------
                        If (MBVariable.MBRdRegBuf(0) = &HD700) Or (MBVariable.MBRdRegBuf(0) = &HD509) Or (MBVariable.MBRdRegBuf(0) = &HD502) Then
                            ' ----------------------------------------------
                            ' Label Text Allocation for D500TC GAS ENGIN.
                            ' ---------------------------------------------
                            DeviceType = 1
                            ' --------------------------------------------

                        ElseIf (MBVariable.MBRdRegBuf(0) = &HD500) Or (MBVariable.MBRdRegBuf(0) = &HD545) Then

                            DeviceType = 2

                        ElseIf (MBVariable.MBRdRegBuf(0) = &HD300) Or (MBVariable.MBRdRegBuf(0) = &HD302) Or (MBVariable.MBRdRegBuf(0) = &HD202) _
                            Or (MBVariable.MBRdRegBuf(0) = &HD503) Or (MBVariable.MBRdRegBuf(0) = &HD505) Or (MBVariable.MBRdRegBuf(0) = &HD504) Then
                            DeviceType = 3
                        Else
                            DeviceType = 0
                        End If

                        ' The raw register is compared, not the decoded version: &H0033 (51, shown
                        ' as 3.3) sets TCP_Version_33, while &H0032 (50, shown as 3.2) clears it.
                        If MBVariable.MBRdRegBuf(2) > 50 Then
                            MBVariable.TCP_Version_33 = True
                        Else
                            MBVariable.TCP_Version_33 = False
                        End If

                    Catch ex As Exception
                        MessageString = MainControlModule.languageDict("DeviceNotFound")
                        DeviceType = CByte(0)
                    End Try
                Else
                    MessageString = MainControlModule.languageDict("DeviceNotFound")
                    DeviceType = CByte(0)
                End If
            Else
                MessageString = MainControlModule.languageDict("DeviceNotFound")
                DeviceType = CByte(0)
            End If

            ' These run on every path that gets here, including the not-found case with DeviceType
            ' 0. An empty string is returned only when an exception escapes.
            TlStrpLbl1_DeviceID.Text = MessageString
            LoadBckgrndPic()
            SetPageForDevice()
            SetRelatedDataBind()

            Return MessageString
        Catch ex As Exception
            If False Then MsgBox(" FindDevice()  : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
            MBVariable.MsgBxPrgTitleStr)
            Return ""

        End Try
    End Function
#End Region

#Region "Private Sub UnLockDevCnfgRdPassWord() as Boolean"
    Public Function UnLockDevCnfgRdPassWord() As Byte
        ' ================================================================================================
        ' Private Function UnLockDevCnfgRdPassWord() As Byte
        ' D500 TC Program issue end user device password for reading and writing device configuration.
        ' This function will unlock the device configuration write by sending the password back to the
        ' device.
        '
        ' RETURN:
        ' 0 ----->  No return data from device
        ' 1 ----->  Device return data is OK.
        '
        ' ================================================================================================
        Try
            UnLockDevCnfgRdPassWord = CByte(0)
            ' =======================================================================
            ' Adjust first the device access password code for Configuration READ MODE
            ' =======================================================================
            MBVariable.SetMBVars(&H2977, 1, 1)
            ' One register is read at &H2977 and the same value is written back to &H2000 to open
            ' configuration reading. On a failed read, nothing is written and the read result is
            ' returned.
            UnLockDevCnfgRdPassWord = MBVariable.Glb_ReadHoldingRegister()
            If UnLockDevCnfgRdPassWord = 1 Then
                MBVariable.MBRegisterDataVar = MBVariable.MBRdRegBuf(0)
                MBVariable.SetMBVars(&H2000, 1, 1)
                UnLockDevCnfgRdPassWord = MBVariable.Glb_WriteSingleRegister()
                ' Waits MBPollTimeMin after the unlock write, before any following request.
                Thread.Sleep(MBPollTimeMin)
            End If


        Catch ex As Exception
            If False Then MsgBox("UnLockDevCnfgRdPassWord() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
               MBVariable.MsgBxPrgTitleStr)
            Return CByte(0)
        End Try

    End Function
#End Region

#Region "Private Function UnLockDevCnfgWrPassWord() as Boolean"
    Public Function UnLockDevCnfgWrPassWord() As Byte
        ' ================================================================================================
        ' Private Function UnLockDevCnfgWrPassWord() As Byte
        ' D500 TC Program issue generated device password for writing to device configuration.
        ' This function will unlock the device configuration write by sending the password back to the
        ' device.
        '
        ' RETURN:
        ' 0 ----->  No return data from device
        ' 1 ----->  Device return data is OK.
        '
        ' ================================================================================================
        Try
            UnLockDevCnfgWrPassWord = CByte(0)
            ' Sends DevicePswrdBuf(1), so GetDevicePassWord must have filled the buffer first.
            ' Otherwise the buffer's current content is written.
            MBVariable.MBRegisterDataVar = DevicePswrdBuf(1)
            MBVariable.SetMBVars(&H2000, 1, 1)
            UnLockDevCnfgWrPassWord = MBVariable.Glb_WriteSingleRegister()
            Thread.Sleep(MBPollTimeMin)

        Catch ex As Exception
            If False Then MsgBox("UnLockDevCnfgWrPassWord() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
               MBVariable.MsgBxPrgTitleStr)
            Return CByte(0)
        End Try

    End Function
#End Region

#Region "Private Function GetDevicePassWord() As Byte"
    Public Function GetDevicePassWord() As Byte
        ' ==========================================================================================
        ' Private Function GetDevicePassWord() As Boolean
        ' D500 TC Program issue end user device password for reading and writing
        ' device configuration. These routines are protecting against frequently device write.
        '
        ' RETURN:
        ' 0 ----->  No return data from device
        ' 1 ----->  Device return data is OK.
        '
        ' ==========================================================================================
        Try
            GetDevicePassWord = CByte(0)
            ' ===========================================================================
            ' Adjust the device access password code for Configuration READ and WRITE MODE
            ' ===========================================================================
            GetDevicePassWord = UnLockDevCnfgRdPassWord()
            If GetDevicePassWord = 1 Then
                ' Three registers at &H212 are read only after the read unlock succeeds. On any
                ' failure DevicePswrdBuf keeps its previous values.
                MBVariable.SetMBVars(&H212, 3, 1)
                GetDevicePassWord = MBVariable.Glb_ReadHoldingRegister()
                If GetDevicePassWord = 1 Then
                    DevicePswrdBuf(0) = MBVariable.MBRdRegBuf(0)
                    DevicePswrdBuf(1) = MBVariable.MBRdRegBuf(1)
                    DevicePswrdBuf(2) = MBVariable.MBRdRegBuf(2)
                End If
            End If

        Catch ex As Exception
            If False Then MsgBox(" GetDevicePassWord() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
               MBVariable.MsgBxPrgTitleStr)
            Return CByte(0)
        End Try

    End Function
#End Region

#Region "Private Function ResetDevCounters(ByVal CntrsIx As Byte) as Boolean"
    Public Function ResetDevCounters(ByVal CntrsIx As UShort) As Byte


        Try
            ResetDevCounters = CByte(0)
            MBVariable.MBRegisterDataVar = CntrsIx
            MBVariable.SetMBVars(&H2004, 1, 1)
            ' Any write result other than 1 is returned as 0.
            ResetDevCounters = MBVariable.Glb_WriteSingleRegister()
            If ResetDevCounters = 1 Then
                Return CByte(1)
            Else
                Return CByte(0)
            End If


        Catch ex As Exception
            If False Then MsgBox(" ResetDevCounters() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
             MBVariable.MsgBxPrgTitleStr)
            Return CByte(0)
        End Try

    End Function
#End Region

#Region "Private Function RfrshCountersLbl(ByVal DlyCnt As Integer) As Byte"
    Public Function RfrshCountersLbl(ByVal DlyCnt As Integer) As Byte
        ' ================================================================================================
        ' Private Function RfrshCountersLbl() As Boolean
        ' Refresh counter indicator labels with the actual counter values. 6-Byte long.
        '
        ' RETURN:
        ' 0 ----->  No return data from device
        ' 1 ----->  Device return data is OK.
        '
        ' ================================================================================================
        Dim CalcVal As Double
        Dim IDX, IDY As Integer
        Try
            ' The wait happens only for a positive DlyCnt; zero or a negative value reads at once.
            If DlyCnt > 0 Then Delay100ms(DlyCnt)
            RfrshCountersLbl = 0
            CalcVal = 0
            ' -----------------------------------------------------
            ' Read Device memory Data 
            ' -----------------------------------------------------
            MBVariable.SetMBVars(ModBusRam.RDScdSequnce, 6)
            RfrshCountersLbl = MBVariable.Glb_ReadHoldingRegister()
            If RfrshCountersLbl = 1 Then
                ' -----------------------------------------------------
                ' Correct Return Adjust Counters Label Indicators
                ' -----------------------------------------------------
                For IDX = 0 To 14
                    ' ------------------------------------------------------------------
                    ' The '<<' is a bitwise left shift  for NEG/POS 32-Bit INT value 
                    ' ------------------------------------------------------------------
                    CounterData(IDX) = (CLng(MBVariable.MBRdRegBuf(2 * IDX + 1)) << 16) + MBVariable.MBRdRegBuf(2 * IDX)
                    ' CounterData(IDX) joins the low word at index 2*IDX with the high word at
                    ' 2*IDX+1: words 1 and 2 give 2*65536 + 1 = 131073. Dividing by
                    ' DivConstCntrVars(IDX) scales it, e.g. by 10 to 13107.3. A zero divisor gives
                    ' Infinity or NaN in Double rather than an exception.
                    CalcVal = CDbl(CounterData(IDX)) / CDbl(ModBusRam.DivConstCntrVars(IDX))
                    ' A disabled label shows dashes, but CounterData still holds the newly read
                    ' value.
                    If CounterShdLbl(IDX).Enabled Then
                        CounterShdLbl(IDX).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(IDX), CalcVal)
                    Else
                        CounterShdLbl(IDX).Text = "-----"
                    End If
                Next
                ' -----------------------------------------------------
                ' Read Device memory Data 
                ' -----------------------------------------------------
                MBVariable.SetMBVars(ModBusRam.RDScdSequnce, 8)
                ' Row 8 must cover 10 registers for counters 15-19, so CounterData and
                ' CounterShdLbl need 20 entries.
                RfrshCountersLbl = MBVariable.Glb_ReadHoldingRegister()
                If RfrshCountersLbl = 1 Then
                    ' -----------------------------------------------------
                    ' Correct Return Adjust Counters Label Indicators
                    ' -----------------------------------------------------
                    For IDY = 0 To 4
                        ' ------------------------------------------------------------------
                        ' The '<<' is a bitwise left shift  for NEG/POS 32-Bit INT value 
                        ' ------------------------------------------------------------------
                        CounterData(IDY + 15) = (CLng(MBVariable.MBRdRegBuf(2 * IDY + 1)) << 16) + MBVariable.MBRdRegBuf(2 * IDY)
                        CalcVal = CDbl(CounterData(IDY + 15)) / CDbl(ModBusRam.DivConstCntrVars(IDY + 15))
                        If CounterShdLbl(IDY + 15).Enabled Then
                            CounterShdLbl(IDY + 15).Text = String.Format(ModBusRam.ScdCntrValCalcFormat(IDY + 15), CalcVal)
                        Else
                            CounterShdLbl(IDY + 15).Text = "-----"
                        End If
                    Next
                    Return CByte(1)
                Else
                    ' If this second read fails, counters 0-14 are already updated and only 15-19
                    ' keep their old text.
                    Return RfrshCountersLbl
                End If
            Else
                Return RfrshCountersLbl
            End If

        Catch ex As Exception
            If False Then MsgBox(" RfrshCountersLbl() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
             MBVariable.MsgBxPrgTitleStr)
            Return CByte(0)
        End Try

    End Function
#End Region

#Region "Private Function GetDeviceCnfg() as Boolean"
    Public Function GetDeviceCnfg() As Byte

        ' ===========================================================================
        ' Private Function GetDeviceCnfg() As Byte
        ' "Dynamic Configuration" data refresh function for MB-RTU communication
        '
        ' Call from Private Sub ProcessThreadTask().
        ' -------------------------------------------------------------------------
        ' RETURN:
        ' 0 ----->  No return data from device
        ' 1 ----->  Device return data is OK.
        '
        ' ===========================================================================
        Try
            Dim ConfigSeq(,) As Integer
            GetDeviceCnfg = CByte(0)
            ' ============================================================================================
            ' At the first step we need to SELECT device Configuration MODE  depends on device type passing
            'to this function to execute the decision
            ' ============================================================================================
            ConfigSeq = ModBusRam.RDCnfgSequnce
            ' ---------------------------------------------------------
            GetDeviceCnfg = UnLockDevCnfgRdPassWord()
            ' Nothing is read unless the read unlock succeeds; the unlock result is then returned
            ' as is.
            If GetDeviceCnfg = 1 Then
                ' -----------------------------------------------------
                ' Read Digital Data In Config Block from Device Memory. 
                ' -----------------------------------------------------
                MBVariable.SetMBVars(ConfigSeq, 0)
                ' InCnfgPar must be filled before GetDigINConfigType runs, because it decodes from
                ' that array.
                GetDeviceCnfg = MBVariable.Glb_ReadHoldingRegister()
                If GetDeviceCnfg = 1 Then
                    For Id_x As Integer = 0 To 44
                        InCnfgPar(Id_x) = MBVariable.MBRdRegBuf(Id_x)
                    Next
                    ' ---------------------------------
                    ' Start digital input Import here 
                    ' ---------------------------------
                    GetDigINConfigType()
                    SetDigINLbl(0)
                    ' -----------------------------------------------------
                    ' Completing the remaning 48 bytes from the datablock
                    ' -----------------------------------------------------
                    For Id_x As Integer = 0 To 44
                        ' OutCnfgPar(k) takes register k + 44, so the row-0 block must hold at
                        ' least 89 registers.
                        OutCnfgPar(Id_x) = MBVariable.MBRdRegBuf(Id_x + 44)
                    Next
                    GetOUTConfigType()
                    SetDigOUTLbl(0)
                End If

                ' -------------------------------------------------------
                ' Download available analogue sender parameter from here
                ' -------------------------------------------------------
                For i As Integer = 0 To (SndINNo - 1)
                    ' Each sender uses its own sequence row, 1 to SndINNo, and reads one register.
                    ' This loop runs even if the block read above failed. It stops at the first
                    ' failed read; entries already stored stay in SndCnfgPar but are not decoded.
                    MBVariable.SetMBVars(ConfigSeq, i + 1)
                    GetDeviceCnfg = MBVariable.Glb_ReadHoldingRegister()
                    If GetDeviceCnfg = 1 Then
                        SndCnfgPar(i) = MBVariable.MBRdRegBuf(0)
                    Else
                        ' --------------------------
                        Exit For
                    End If
                Next
                ' ----------------------------------------------------
                ' Send down available analogue sender parameter here
                ' ----------------------------------------------------
                If GetDeviceCnfg = 1 Then
                    ' Decoding runs only when the last result is 1, which after the loop means
                    ' every sender read succeeded.
                    GetSndINConfigType()
                    SetAnINLbl()
                End If
                ' -------------------------------------------
                ' Executing Condition check for Engine Label
                ' -------------------------------------------
                SetEngnSndLblVisible()
                '
                ' ==============================================
                ' Counters Service Setting/Limit Val Updating
                ' ==============================================
                MBVariable.SetMBVars(ConfigSeq, 10)
                GetDeviceCnfg = MBVariable.Glb_ReadHoldingRegister()
                If GetDeviceCnfg = 1 Then

                    ' Row 10 holds three service settings in register pairs 0-1, 3-4 and 6-7. A
                    ' pair that is all zero marks that service slot unused and disables its hour
                    ' and day labels. Registers 2 and 5 are not examined here.
                    Dim TmpMemSts1 As Boolean = (MBVariable.MBRdRegBuf(0) = 0) And (MBVariable.MBRdRegBuf(1) = 0)
                    ' - Reset Service To Hour #1- Label Visibility. If data  not used.
                    If TmpMemSts1 = True Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If

                    Dim TmpMemSts2 As Boolean = (MBVariable.MBRdRegBuf(3) = 0) And (MBVariable.MBRdRegBuf(4) = 0)
                    ' - Reset Service To Hour #2- Label Visibility. If data  not used.

                    If TmpMemSts2 = True Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If

                    Dim TmpMemSts3 As Boolean = (MBVariable.MBRdRegBuf(6) = 0) And (MBVariable.MBRdRegBuf(7) = 0)
                    ' - Reset Service To Hour #3- Label Visibility. If data  not used.

                    If TmpMemSts3 = True Then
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

                ' =============================================================================================
                ' At the DeSelect device Configuration MODE(	-> SERIOUS ISSUE !!! WITHOUT DE-SELECT VALUES ARE
                ' NOT CHANGED IN THE MASTER DEVICE.
                ' =============================================================================================
                MBVariable.SetMBVars(ModBusRam.RDExternalIO, 0)
                ' The function returns the result of this last read, so an earlier failed sender
                ' or counter read is not reported when this read succeeds.
                GetDeviceCnfg = MBVariable.Glb_ReadHoldingRegister()

            End If


        Catch ex As Exception
            If False Then MsgBox("GetDeviceCnfg() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, _
                                  MBVariable.MsgBxPrgTitleStr)
            Return CByte(0)
        End Try

    End Function
#End Region
End Class
End Namespace
