Imports System.Threading
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ' Debug message switches of this window: off, so the Catch blocks that test them stay silent.
    Private Const MbgBl_MsgBoxHndlEnbDbl As Boolean = False
    Private Const MbgBl_MsgBoxHndlEnbWdg As Boolean = False
    Private Const ShowException As Boolean = False
    Private Const ShowExceptionMessage As Boolean = False
    Private Const do_hmi_debug_window As Boolean = False
    Private Const DEBUGGING_ENABLED As Boolean = False

    ' The language pages are written to flash pages 4 to 11 (page 0 to 7 plus this offset).
    Private Const IP_FLASH_PAGE As Integer = 4

    Public AlarmIxTbl(,) As Byte
    Public AlarmsStringForOutPuts As New List(Of String)
    Friend WithEvents ChckBx_Cnfg_EthrntGtwyEnb As System.Windows.Forms.CheckBox
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr
    Public CnfgModeEnable As Boolean    ' Configuration Model Enable or Disable
    Dim CnfgPrmPathStr As String
    Private Const CoefPhNTPhPh As Double = 1.732
    Private ComFunc As New CommonFunctions
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Public DelayCount As Integer
    Public WithEvents DelayTimer As New System.Windows.Forms.Timer
    Private DeviceTypNm() As String
    Public DigINNo As Byte
    Public DigINSts() As UInt16
    Public DigIN_ScadaData_Initialized_state As Boolean
    Public DigOUTNo As Byte
    Public DigOUTSts() As UInt16
    Public DigOut_ScadaData_Initialized_state As Boolean
    Dim EvntRcrdPathStr As String
    Private FileSaveTime As DateTime
    Friend WithEvents GrpBx_Cnfg_Comm_Ethr As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Comm_IPAdr As System.Windows.Forms.GroupBox
    Public HarmChnChck As Boolean
    Public HarmChnIx As Integer
    Public HarmChnIxOnDev As Integer
    Dim LangFilePathStr As String
    Friend WithEvents Lbl_Cnfg_GwyIpAdr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_IpSubMsk As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_NtwIpAdr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SNTPAdr1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SNTPAdr2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SNTPPort1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SNTPPort2 As System.Windows.Forms.Label
    Private LcdRdDataEnb As Boolean
    Private LngReadBufTmp() As UInt16
    Private LngWriteBufTmp() As UInt16
    Public MainTabIx As Integer
    Public Const MaxEventNum As Integer = 400      'Scheduled Event Row Number
    Private ModbusMasterActiveIx As Int32
    Friend WithEvents MskdTxtBx_Cnfg_SNTPAdr1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents MskdTxtBx_Cnfg_SNTPAdr2 As System.Windows.Forms.MaskedTextBox
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Friend WithEvents NumUpDwn_Cnfg_SNTPPort1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SNTPPort2 As System.Windows.Forms.NumericUpDown
    Public PassPrtctEnbl As Boolean     ' Not to Show Password form if Disabled by User
    Public PollCancel As Boolean
    Public PollStatus As Boolean
    Public ReadSequenceSuccesfullyDone As Boolean
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public ScanModeActive As Boolean
    Public ScdRdBuffer() As Int32
    Dim ScopeChrtSclIx As Integer
    Public ScopeData() As Int32
    Public ScopeDataEnable As Boolean
    Public SndMaxValBuf() As Short
    Public SndMinValBuf() As Short ' Minimum Allowed Value For The Each Send Index
    Public SndPgIx As Integer = 0
    Public SndTable(,,) As Short
    Dim THDChrtSclIx As Int32
    Private THDChrtTtlStr As String
    Friend WithEvents TrckBr_Cnfg_SNTP_RfrshRt As System.Windows.Forms.TrackBar
    Public UsrPgPrmIxBuf() As Int32
    Public UsrPgSdwLblIx() As Integer
    Dim objSenderChart_Glb As New SenderChart_Glb
    Dim passForm As New PassFrm

    Public InCnfgStrTbl(,) As String 'Digital Input Config String Table

    ' Controls the code names that no designer piece declares.
    Friend WithEvents CmbBx_Cnfg_MdmConnectionType As System.Windows.Forms.ComboBox
    Friend WithEvents Lbl_Cnfg_MdmConnectionType As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GwyIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_NtwIpOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct3 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SubMskOct4 As System.Windows.Forms.NumericUpDown
    Friend WithEvents TrckBr_Cnfg_GnOverCurTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdCapacitiveLimit As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdInductiveLimit As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdReactiveTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnUnbCurTmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnUnbVltTmr As System.Windows.Forms.TrackBar
    Friend WithEvents Lbl_Cnfg_GnOverCurTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOverCurTmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbVltTmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnUnbVltTmr_Unt As System.Windows.Forms.Label

    ' Requests HandleRequest serves for the language menu.
    Private Enum RqstTyp
        RdLng = 14
        WrLng2File = 15
        UldLng = 16
    End Enum

    ' DeviceType values FindDevice sets, as SetRelatedDataBind selects the unit function list.
    Private Enum DeviceSelectionIX
        A1 = 0
        D7 = 1
        D5M = 2
        D5E = 3
    End Enum

    ' DeviceType values, as ChangeUnitFunctPicture picks the unit function pictures.
    Private Enum GlblEnm_DevTyp
        pDvTypClss8152 = 1
        pDvTypClss8152T1 = 2
        pDvTypClss8152Amr = 3
    End Enum

    ' Input kinds FindSelectAnalogInputType returns.
    Private Enum RaPUS_InputType
        InTypeDi = 0
        InTypeAi2 = 1
        InTypeCnt = 2
    End Enum

    ' Row indexes of ModBusRam's input and sender setting lists.
    Private Class JTint
        Public Enum InputCnfgIx
            latch = 1
            alrm = 2
            NO = 3
            NC = 4
            tgl = 5
            dly = 6
        End Enum
        Public Enum SndCnfgIx
            AlrmType = 2
            AlrmHndl = 3
            OpnAlrm = 4
        End Enum
    End Class

    ' Register values scaled by a divisor arrive as Double; they are shown as Decimal.
    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    Sub GetDigINConfigType()
        Dim i, j As Byte
        Dim PtrCnt As UInt16

        Try

            For i = 0 To DigINNo - 1

                '-------------------Unit TYpe------------------------------------------
                PtrCnt = InCnfgPar(i) And InCnfgMask(0)
                ' And 15 keeps the shift within a 16-bit word. With mask &H00F0, shift 4 and shift
                ' mask &HF, a parameter of &H0035 gives 3.
                PtrCnt = (PtrCnt >> (InCnfgShft(0) And 15)) And InCnfgShftMask(0)
                ' Codes beyond the table fall back to the last entry of DigINDefStr.
                If PtrCnt > DigINDefStr.Length Then PtrCnt = DigINDefStr.Length - 1
                InCnfgStrTbl(i, 0) = DigINDefStr(PtrCnt).Trim

                For j = 1 To 6
                    PtrCnt = InCnfgPar(i) And InCnfgMask(j)
                    PtrCnt = (PtrCnt >> (InCnfgShft(j) And 15)) And InCnfgShftMask(j)

                    ' Fields 1 to 6 are not range checked. An index past the end of InCnfgStr(j)
                    ' ends the whole loop in the Catch, and later inputs keep their previous
                    ' strings.
                    InCnfgStrTbl(i, j) = InCnfgStr(j)(PtrCnt)
                Next

            Next

        Catch ex As Exception
            If False Then MsgBox("GetDigINConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Public Sub SetAnINLbl()
        Try
            For i As Integer = 0 To SndINNo - 1
                AnINFncShdLbl(i).Text = SndCnfgStrTbl(i, 0)
            Next
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetAnINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Adds each sender's unit to its reading; a reading out of range keeps its text alone.
    ''' </summary>
    Public Sub SetCalcAnLbl()
        Try
            For i As Integer = 0 To SndINNo - 1
                If IsNumeric(CalcShdLbl(&H45 + i).Text) Then CalcShdLbl(&H45 + i).Text &= " " & SndUntStrTbl(i)
            Next
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetCalcAnLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Shows each sender's reading in its second unit: pressure bar to psi, temperature Celsius to
    ''' Fahrenheit, any other kind unchanged. A reading out of range is copied as it is.
    ''' </summary>
    Public Sub SetCalcOtherUnit()
        Dim ValDbl As Double
        Try
            For i As Integer = 0 To SndINNo - 1
                ValDbl = Val(CalcShdLbl(&H45 + i).Text)
                If Not IsNumeric(Split(CalcShdLbl(&H45 + i).Text, " ")(0)) Then
                    AnINScndValShdLbl(i).Text = CalcShdLbl(&H45 + i).Text
                Else
                    If InStr(SndCnfgStrTbl(i, 0), languageDict("Pressure")) <> 0 Then
                        ValDbl = ValDbl * BarToPsiConst
                    ElseIf InStr(SndCnfgStrTbl(i, 0), languageDict("Temperature")) <> 0 Then
                        ValDbl = ValDbl * CntToFhrMulConst + CntToFhrAddConst
                    End If
                    AnINScndValShdLbl(i).Text = String.Format("{0:0.0} ", ValDbl) & SndScndUntStrTbl(i)
                End If
            Next
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetCalcOtherUnit() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the reading chosen in each of the twelve user page combo boxes (through
    ''' UsrPgSdwLblIx) to its value label; an index of -1 shows nothing.
    ''' </summary>
    Public Sub SetUsrPgLbl()
        Dim UsrPgLbl() As Label = {Lbl_UsrPg_Prm_Val1, Lbl_UsrPg_Prm_Val2, Lbl_UsrPg_Prm_Val3, Lbl_UsrPg_Prm_Val4, Lbl_UsrPg_Prm_Val5, Lbl_UsrPg_Prm_Val6,
                                   Lbl_UsrPg_Prm_Val7, Lbl_UsrPg_Prm_Val8, Lbl_UsrPg_Prm_Val9, Lbl_UsrPg_Prm_Val10, Lbl_UsrPg_Prm_Val11, Lbl_UsrPg_Prm_Val12}
        Try
            For i As Integer = 0 To 11
                If UsrPgSdwLblIx(i) >= 0 Then UsrPgLbl(i).Text = CalcShdLbl(UsrPgSdwLblIx(i)).Text Else UsrPgLbl(i).Text = ""
            Next
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetUsrPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the mains, genset, engine, counter and alarm readings of their own pages to the
    ''' general page.
    ''' </summary>
    Public Sub SetGnrlPgLbl()
        Dim SrcLbl() As Label = {Lbl_Mains_Val_V_L1N, Lbl_Mains_Val_V_L2N, Lbl_Mains_Val_V_L3N, Lbl_Mains_Val_V_L12, Lbl_Mains_Val_V_L21, Lbl_Mains_Val_V_L31,
                                 Lbl_Mains_Val_A_L1, Lbl_Mains_Val_A_L2, Lbl_Mains_Val_A_L3, Lbl_Mains_Val_Hz_NA, Lbl_Mains_Val_kW_Tot, Lbl_Mains_Val_kVAr_Tot, Lbl_Mains_Val_kVA_Tot, Lbl_Mains_Val_Pf_Tot,
                                 Lbl_Gen_Val_V_L1N, Lbl_Gen_Val_V_L2N, Lbl_Gen_Val_V_L3N, Lbl_Gen_Val_V_L12, Lbl_Gen_Val_V_L21, Lbl_Gen_Val_V_L31,
                                 Lbl_Gen_Val_A_L1, Lbl_Gen_Val_A_L2, Lbl_Gen_Val_A_L3, Lbl_Gen_Val_Hz_NA, Lbl_Gen_Val_kW_Tot, Lbl_Gen_Val_kVAr_Tot, Lbl_Gen_Val_kVA_Tot, Lbl_Gen_Val_Pf_Tot,
                                 Lbl_Engine_Val_V_BatV, Lbl_Engine_Val_Rpm_EngSpd, Lbl_Engine_Val_Bar_OilPrs, Lbl_Engine_Val_C_EngTemp, Lbl_Engine_Val_C_OilTemp, Lbl_Engine_Val_Prc_FlLvl,
                                 Lbl_Cntrs_EngRunHr_Val, Lbl_Cntrs_GenTotkW_Val, Lbl_Cntrs_EngSrvToHr1_Val, Lbl_Cntrs_EngSrvToDay1_Val, Lbl_Cntrs_EngSrvToHr2_Val, Lbl_Cntrs_EngSrvToDay2_Val,
                                 Lbl_Cntrs_EngSrvToHr3_Val, Lbl_Cntrs_EngSrvToDay3_Val}
        Dim DstLbl() As Label = {Lbl_GnrlMains_Val_V_L1N, Lbl_GnrlMains_Val_V_L2N, Lbl_GnrlMains_Val_V_L3N, Lbl_GnrlMains_Val_V_L1L2, Lbl_GnrlMains_Val_V_L2L3, Lbl_GnrlMains_Val_V_L3L1,
                                 Lbl_GnrlMains_Val_A_L1, Lbl_GnrlMains_Val_A_L2, Lbl_GnrlMains_Val_A_L3, Lbl_GnrlMains_Val_Hz_NA, Lbl_GnrlMains_Val_kW_Tot, Lbl_GnrlMains_Val_kVAr_Tot, Lbl_GnrlMains_Val_kVA_Tot, Lbl_GnrlMains_Val_Pf_Tot,
                                 Lbl_GnrlGens_Val_V_L1N, Lbl_GnrlGens_Val_V_L2N, Lbl_GnrlGens_Val_V_L3N, Lbl_GnrlGens_Val_V_L1L2, Lbl_GnrlGens_Val_V_L2L3, Lbl_GnrlGens_Val_V_L3L1,
                                 Lbl_GnrlGens_Val_A_L1, Lbl_GnrlGens_Val_A_L2, Lbl_GnrlGens_Val_A_L3, Lbl_GnrlGens_Val_Hz_NA, Lbl_GnrlGens_Val_kW_Tot, Lbl_GnrlGens_Val_kVAr_Tot, Lbl_GnrlGens_Val_kVA_Tot, Lbl_GnrlGens_Val_Pf_Tot,
                                 Lbl_GnrlEng_Val_V_BatV, Lbl_GnrlEng_Val_Rpm_EngSpd, Lbl_GnrlEng_Val_Bar_OilPrs, Lbl_GnrlEng_Val_C_EngTemp, Lbl_GnrlEng_Val_C_OilTemp, Lbl_GnrlEng_Val_Prc_FlLvl,
                                 Lbl_GnrlEng_Val_RunHrs, Lbl_GnrlGens_Val_TotkWh, Lbl_GnrlEng_Val_HrsSrv1, Lbl_GnrlEng_Val_DaySrv1, Lbl_GnrlEng_Val_HrsSrv2, Lbl_GnrlEng_Val_DaySrv2,
                                 Lbl_GnrlEng_Val_HrsSrv3, Lbl_GnrlEng_Val_DaySrv3}
        Try
            For i As Integer = 0 To DstLbl.Length - 1
                DstLbl(i).Text = SrcLbl(i).Text
            Next
            Lbl_Gnrl_Alarm_Val.Text = Lbl_Alarm_Val_ShtDwn.Text & Lbl_Alarm_Val_LdDmp.Text & Lbl_Alarm_Val_Wrn.Text
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("SetGnrlPgLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub


    Public Sub DrwScpChart()
        Try
            Dim i As Integer
            Dim SndVal As Integer
            Dim SrSndVal As System.Windows.Forms.DataVisualization.Charting.Series

            ' The series must already hold 100 points, edited in place. Samples are clamped to
            ' ±5120 and plotted at X = sample index.
            If ScopeChart.Series(0) IsNot Nothing Then

                SrSndVal = New System.Windows.Forms.DataVisualization.Charting.Series
                SrSndVal = ScopeChart.Series(0)
                ScopeChart.Series.Clear()
                SndVal = 0
                For i = 0 To 99
                    SndVal = ScopeData(i)
                    If SndVal < -5120 Then
                        SndVal = -5120
                    Else
                        If SndVal > 5120 Then
                            SndVal = 5120
                        End If
                    End If

                    SrSndVal.Points(i).YValues(0) = SndVal
                    SrSndVal.Points(i).XValue = i
                Next
                ScopeChart.Titles("Ttl_Scope").Text = languageDict.Item("ScopeMeter") & " : " & _
                                                        CalcShdLbl(0 + HarmChnIxOnDev).Text
                ScopeChart.Series.Add(SrSndVal)
                ScopeChart.ResetAutoValues()
            End If

        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500/DrwScpChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub
    Public Sub DrwThdChart()
        Try
            Dim i As Integer
            Dim SndVal As Double
            Dim SrSndVal As System.Windows.Forms.DataVisualization.Charting.Series

            ' The series must already hold at least 32 points (X 0 to 31), because existing points
            ' are edited and none are added.
            If THDChart.Series(0) IsNot Nothing Then

                SrSndVal = New System.Windows.Forms.DataVisualization.Charting.Series
                SrSndVal = THDChart.Series(0)
                ' The same series object is added back at the end, with ResetAutoValues, so the
                ' edited points are redrawn and axis auto-scaling is recomputed.
                THDChart.Series.Clear()

                ' Even harmonic positions are forced to 0, so only odd orders carry values. Point
                ' 1 comes from buffer 97, and orders 3 to 31 come from buffers 99 to 113.
                SrSndVal.Points(0).YValues(0) = 0.0
                SrSndVal.Points(0).XValue = 0.0
                ' Register values are tenths of a percent, so 123 becomes 12.3. Results are
                ' clamped to 0–100 before plotting.
                SndVal = ScdRdBuffer(97) / 10.0
                If SndVal < 0.0 Then
                    SndVal = 0.0
                Else
                    If SndVal > 100 Then
                        SndVal = 100
                    End If
                End If

                SrSndVal.Points(1).YValues(0) = SndVal
                SrSndVal.Points(1).XValue = 1.0
                For i = 1 To 15
                    SrSndVal.Points(2 * i).YValues(0) = 0.0
                    SrSndVal.Points(2 * i).XValue = 2 * i
                    SndVal = ScdRdBuffer(98 + (i)) / 10.0
                    If SndVal < 0.0 Then
                        SndVal = 0.0
                    Else
                        If SndVal > 100 Then
                            SndVal = 100
                        End If
                    End If
                    SrSndVal.Points(2 * i + 1).YValues(0) = SndVal
                    SrSndVal.Points(2 * i + 1).XValue = 2 * i + 1
                Next
                THDChart.Titles("Ttl_Harmonic").Text = languageDict.Item("Harmonics") & " : THD = " & _
                                                        CalcShdLbl(97).Text
                THDChart.Series.Add(SrSndVal)
                THDChart.ResetAutoValues()
            End If

        Catch ex As Exception
            ' The condition is constant False, so the message box never shows and failures pass
            ' silently.
            If False Then MsgBox("MainFrm_D501/DrwThdChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub

    Private Sub SetPageCommConfig()
        ' Fills the communications page from the loaded settings structures. Fields are set in
        ' order, so an exception stops the rest: controls before the failure show new values and
        ' later ones keep their old content.
        Try
            Dim BitPrm As UShort
            Dim DReg1, DReg2 As UInt32
            Dim LlRnhLa, LlRnhLo As Double

            ' Page 3 - Communications Configuration Page 

            Call SetCmbBxIndex(CmbBx_Cnfg_MdmSlct, CnfgPrgPrm.SRegParam(9)) '9001N - Modem Selection Index
            Call SetCmbBxIndex(CmbBx_Cnfg_MdmBaud, CnfgPrgPrm.SRegParam(10)) '9001N - Modem Baudrate Index
            MskdTxtBx_Cnfg_EngSrlNum.Text = ChrToStr(CnfgCommPrm.EngineSerialNo) ' Engine Serial Number
            MskdTxtBx_Cnfg_SiteId.Text = ChrToStr(CnfgCommPrm.EngineSiteID) ' Engine Site ID

            ' All three check boxes read their bits (6, 5 and 14) from the same word, BitParam(0).
            BitPrm = CnfgPrgPrm.BitParam(0)
            ChckBx_Cnfg_GprsEnb.Checked = ChckBitOnValue(BitPrm, 6) ' GPRS enabled
            ChckBx_Cnfg_SmsEnb.Checked = ChckBitOnValue(BitPrm, 5) ' SMS Enabled
            ChckBx_Cnfg_SmsOnMnChng.Checked = ChckBitOnValue(BitPrm, 14) ' Alert on Login, Password & Maintenance mode changes

            MskdTxtBx_Cnfg_MsgNum1.Text = ChrToStr(CnfgCommPrm.PhoneNumber1) ' Phone Number 1
            MskdTxtBx_Cnfg_MsgNum2.Text = ChrToStr(CnfgCommPrm.PhoneNumber2) ' Phone Number 2
            MskdTxtBx_Cnfg_MsgNum3.Text = ChrToStr(CnfgCommPrm.PhoneNumber3) ' Phone Number 3
            MskdTxtBx_Cnfg_MsgNum4.Text = ChrToStr(CnfgCommPrm.PhoneNumber4) ' Phone Number 4
            MskdTxtBx_Cnfg_MsgSrvcNum.Text = ChrToStr(CnfgCommPrm.SMSServCenterNo) ' SMS Center Number

            ' The APN name is split across two structures, the main part in CnfgCommPrm and the
            ' rest in CnfgIOPrm, so both are joined to show the full name.
            MskdTxtBx_Cnfg_ApnNm.Text = ChrToStr(CnfgCommPrm.APNName) & ChrToStr(CnfgIOPrm.APNNameExtn) ' APN Name
            MskdTxtBx_Cnfg_ApnUsrNm.Text = ChrToStr(CnfgCommPrm.APNUserName) ' APN User name
            MskdTxtBx_Cnfg_ApnUsrPsw.Text = ChrToStr(CnfgCommPrm.APNPassword) ' APN User Password

            ' SetNumUpDwnValue is passed an Integer here. The other SRegParam ports and counters
            ' are passed unconverted.
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusAdr, CInt(CnfgPrgPrm.SRegParam(13))) ' 9001N - Modbus address
            MskdTxtBx_Cnfg_EMailAdr1a.Text = ChrToStr(CnfgIOPrm.EMailAddress1a) '  Recepiant E-Mail address 1a
            MskdTxtBx_Cnfg_EMailAdr1b.Text = ChrToStr(CnfgIOPrm.EMailAddress1b) '  Recepiant E-Mail address 1b

            MskdTxtBx_Cnfg_EMailAdr2a.Text = ChrToStr(CnfgExtrPrm.EMailAddress2a) '  Recepiant E-Mail address 2a
            MskdTxtBx_Cnfg_EMailAdr2b.Text = ChrToStr(CnfgExtrPrm.EMailAddress2b) '  Recepiant E-Mail address 2b
            MskdTxtBx_Cnfg_EMailAdr3a.Text = ChrToStr(CnfgExtrPrm.EMailAddress3a) '  Recepiant E-Mail address 3a
            MskdTxtBx_Cnfg_EMailAdr3b.Text = ChrToStr(CnfgExtrPrm.EMailAddress3b) '  Recepiant E-Mail address 3b

            MskdTxtBx_Cnfg_RbwSrvrAdr1.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr1) '  Rainbow Server Address 1
            MskdTxtBx_Cnfg_RbwSrvrAdr2.Text = ChrToStr(CnfgPrgPrm.RbwSrvrAddr2) '  Rainbow Server Address 2

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort1, CnfgPrgPrm.SRegParam(45)) ' Rainbow Server Port 1
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RbwSrvrPort2, CnfgPrgPrm.SRegParam(46)) ' Rainbow Server Port 2

            Call SetNumUpDwnValue(NumUpDwn_Cnfg_RbwRfrsh, CnfgPrgPrm.SRegParam(51)) ' Rainbow Refresh
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_ModBusTcpPort, CnfgPrgPrm.SRegParam(53)) ' Modbus TCP Port
            Call SetNumUpDwnValue(NumUpDwn_Cnfg_SmtpPort, CnfgPrgPrm.SRegParam(54)) ' SMTP Port

            DReg1 = CnfgPrgPrm.DRegParam(0)

            ' DRegParam(0) holds the signed latitude in millionths of a degree inside an unsigned
            ' 32-bit register, so the top half of the range stands for southern values.
            If DReg1 > Int32.MaxValue Then
                ' Values above Int32.MaxValue are read as negative micro-degrees. For example,
                ' DReg1 = 4282621617 gives UInt32.MaxValue - DReg1 = 12345678, which shows as
                ' -12.345678.
                LlRnhLa = ((UInt32.MaxValue - DReg1) / 1000000) * -1 ' Latitude in Decimal Degrees
                Call SetNumUpDwnValue(NmUpDown_Latitude, LlRnhLa)
            Else
                ' "/" yields a Double in VB, so the fraction is kept. For example, 51500000 shows
                ' as 51.5.
                Call SetNumUpDwnValue(NmUpDown_Latitude, (DReg1 / 1000000)) ' Latitude in Decimal Degrees
            End If

            DReg2 = CnfgPrgPrm.DRegParam(1)

            ' The longitude uses the same signed micro-degree encoding as the latitude: values
            ' above Int32.MaxValue are negative, so western values sit in the top half.
            If DReg2 > Int32.MaxValue Then
                ' Subtracting from UInt32.MaxValue cannot underflow here, because DReg2 is at most
                ' UInt32.MaxValue.
                LlRnhLo = ((UInt32.MaxValue - DReg2) / 1000000) * -1  ' Longitude in Decimal Degrees
                Call SetNumUpDwnValue(NmUpDown_Longitude, LlRnhLo)
            Else
                Call SetNumUpDwnValue(NmUpDown_Longitude, (DReg2 / 1000000)) ' Longitude in Decimal Degrees
            End If

            MskdTxtBx_Cnfg_EMailServer1.Text = ChrToStr(CnfgElcPrm.EMailServerName1) ' Name of the senders email server 1 
            MskdTxtBx_Cnfg_EMailServer2.Text = ChrToStr(CnfgElcPrm.EMailServerName2) ' Name of the senders email server 2
            MskdTxtBx_Cnfg_EMailAccnt.Text = ChrToStr(CnfgElcPrm.EMailAccntName) ' Name of senders email account
            MskdTxtBx_Cnfg_EMailPswrd.Text = ChrToStr(CnfgElcPrm.EMailPswrd) ' Password for senders email account

        Catch ex As Exception
            ' ex.ToString includes the exception type and stack trace, not just the message.
            MessageBox.Show("SetPageCommConfig() ---> : " & ex.ToString, "Rainbow Plus", MessageBoxButtons.OK)
        End Try
    End Sub
End Class
End Namespace
