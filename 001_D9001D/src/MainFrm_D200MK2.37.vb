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

    Public AlarmIxTbl(,) As Integer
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
                If PtrCnt >= DigINDefStr.Length Then PtrCnt = DigINDefStr.Length - 1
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
            If False Then MsgBox("MainFrm_D200MK2/DrwScpChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            If False Then MsgBox("MainFrm_D200MK2/DrwThdChart() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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
            ' What this window's GetPageCommConfig stores beside them: the Ethernet, RS485 and annunciator
            ' bits (8, 7, 1), the RS485 rate, the modem connection type, the Wifi name and password, the IP addresses.
            ChckBx_Cnfg_EthrntEnb.Checked = ChckBitOnValue(BitPrm, 8)
            ChckBx_Cnfg_Rs485Enb.Checked = ChckBitOnValue(BitPrm, 7)
            ChckBx_Cnfg_AnctrMd.Checked = ChckBitOnValue(BitPrm, 1)
            Call SetCmbBxIndex(CmbBx_Cnfg_Rs485_Baud, CnfgPrgPrm.SRegParam(14))
            Call SetCmbBxIndex(CmbBx_Cnfg_MdmConnectionType, CnfgElcPrm.DRegParam(11))
            MskdTxtBx_Cnfg_SSID.Text = ChrToStr(CnfgExtrPrm.WifiSSID)
            MskdTxtBx_Cnfg_WifiPass.Text = ChrToStr(CnfgExtrPrm.WifiPassword)
            NumUpDwn_Cnfg_NtwIpOct1.Value = CType(CnfgCommPrm.NetworkIP(0), Decimal)
            NumUpDwn_Cnfg_NtwIpOct2.Value = CType(CnfgCommPrm.NetworkIP(1), Decimal)
            NumUpDwn_Cnfg_NtwIpOct3.Value = CType(CnfgCommPrm.NetworkIP(2), Decimal)
            NumUpDwn_Cnfg_NtwIpOct4.Value = CType(CnfgCommPrm.NetworkIP(3), Decimal)
            NumUpDwn_Cnfg_GwyIpOct1.Value = CType(CnfgCommPrm.GatewayIP(0), Decimal)
            NumUpDwn_Cnfg_GwyIpOct2.Value = CType(CnfgCommPrm.GatewayIP(1), Decimal)
            NumUpDwn_Cnfg_GwyIpOct3.Value = CType(CnfgCommPrm.GatewayIP(2), Decimal)
            NumUpDwn_Cnfg_GwyIpOct4.Value = CType(CnfgCommPrm.GatewayIP(3), Decimal)
            NumUpDwn_Cnfg_SubMskOct1.Value = CType(CnfgCommPrm.SubnetMask(0), Decimal)
            NumUpDwn_Cnfg_SubMskOct2.Value = CType(CnfgCommPrm.SubnetMask(1), Decimal)
            NumUpDwn_Cnfg_SubMskOct3.Value = CType(CnfgCommPrm.SubnetMask(2), Decimal)
            NumUpDwn_Cnfg_SubMskOct4.Value = CType(CnfgCommPrm.SubnetMask(3), Decimal)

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

    Public Sub New()
        MBVariable.AllEvntEnb = False   ' Main_Load enables the events once the pages are set up
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Hand the timer to the shared module first, so later setup and the connection code use this
    ''' form's timer.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(41), ScopeData(99), CounterData(19), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(3, 15, 1), SndMaxValBuf(3), SndMinValBuf(3)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        DeviceTypNm = {"", "D700", "D500", "D300"}
        ' The inputs, senders and outputs this window's pages and scada labels hold.
        DigINNo = 6 : SndINNo = 3 : DigOUTNo = 8
        ' Configuration records, holding their default parameters until a device or a file fills them.
        CnfgPrgPrm = New ConfigStrctr.CnfPrmStrctr(True) : CnfgElcPrm = New ConfigStrctr.ElcPrmStrctr(True) : CnfgEngPrm = New ConfigStrctr.EngPrmStrctr(True)
        CnfgExtrPrm = New ConfigStrctr.ExtraPrmStrctr(True) : CnfgIOPrm = New ConfigStrctr.DIOPrmStrctr(True) : CnfgCommPrm = New ConfigStrctr.CommPrmStrctr(True)
        CnfgSnd01Prm = New ConfigStrctr.Snd01PrmStrctr(True) : CnfgSnd23Prm = New ConfigStrctr.Snd23PrmStrctr(True) : CnfgSnd45Prm = New ConfigStrctr.Snd45PrmStrctr(True)
        CnfgSnd67Prm = New ConfigStrctr.Snd67PrmStrctr(True) : CnfgSynPrm = New ConfigStrctr.SynPrmStrctr(True) : CnfgCalibPrm = New ConfigStrctr.CalibCoeffsStrctr(True)
        CnfgInStr1Prm = New ConfigStrctr.InStrPrm1Strctr(True) : CnfgInStr2Prm = New ConfigStrctr.InStrPrm2Strctr(True) : CnfgInStr3Prm = New ConfigStrctr.InStrPrm3Strctr(True)
        CnfgInStr4Prm = New ConfigStrctr.InStrPrm4Strctr(True)
        ScadaInputControlArry = New List(Of Control)
        ScadaInputControlState = New List(Of Control)
        ScadaOutputControlArry = New List(Of Control)
        ScadaOutputControlState = New List(Of Control)
        MainControlModule.PollingTimer = PollingTimer
        ' Set before the setup calls below, so they already see the offline device type.
        If MBVariable.workOfflineD500 = True Then DeviceType = deviceTypeWorkOffline

        ChangeComponentLanguage()

        SetFrameSize()

        HideUnUsedObj()

        GetSwVersion()

        SetClrCntrsRstBtn(False)

        PollStatus = False

        CrtAllShdwLbl()

        DigInStrASCII()

        DataBndDigIN()

        DataBndDigOUT()

        DataBndAnIN()

        DataBndMisc()

        DataBndConfig()

        DataBindUsrPg()

        InitScndValLbl()

        InitUsrSettings()

        ' Called again because InitUsrSettings has just filled UsrPgPrmIxBuf; the first call runs
        ' before those saved indexes are loaded.
        DataBindUsrPg()
        InitPnlButton()



        MBVariable.AllEvntEnb = True

        'Variable flag to control polling request,
        'new feature of Version 1.1.2

        MBVariable.FastRqstRspns = False
        UserOutputsLabel_updateNames()
        ' The status bar items are handed over before Remote_Connect, so connection progress can
        ' be shown from the start.
        MBVariable.StateDataReady = TlStrpLbl6_ConSts
        MBVariable.StateLabel = TlStrpLbl1_DataSts
        MBVariable.StateLedRx = TlStrpLbl2_ConSts
        MBVariable.StateLedTx = TlStrpLbl4_ConSts
        MBVariable.StateProgress = TlStrpPrgrssBr

        If MBVariable.workOfflineD500 Then

            'Get Configuration parameter data from file
            GetDeviceCnfgAllFrmFile()


            InitCnfgDigIO()

            SetPageModuleConfig()

            SetPageGensConfig()

            SetPageMainsConfig()

            SetPageEngConfig()

            SetPageCommConfig()

            If Me.Btn_WrToFile.Enabled = False Then Me.Btn_WrToFile.Enabled = True
            ' The offline flag is used once: after the file is loaded it is cleared, so the next
            ' load of this form connects to the device.
            MBVariable.workOfflineD500 = False
        Else
            Remote_Connect()
        End If


    End Sub

    Private Sub SetFrameSize()
        Me.Width = Me.MinimumSize.Width
        Me.Height = Me.MinimumSize.Height
    End Sub

    Private Sub HideUnUsedObj()
    End Sub

    Private Sub InitUsrSettings()
        ' The Catch below reuses this local, so it needs no declaration of its own.
        Dim ex As Exception

        ' One Try covers every setting, so the first failure skips all the settings after it and
        ' they keep their defaults.
        Try

            'Pass Enable button
            If My.Settings.UsrSt_PassEnb = True Then
                EnableTlStrpMnItm.Checked = True
                DisableTlStrpMnItm.Checked = False
                CnfgModeEnable = False
            Else
                EnableTlStrpMnItm.Checked = False
                DisableTlStrpMnItm.Checked = True
                CnfgModeEnable = True
            End If

            'Connection Type
            If My.Settings.ConType_UsrSet > 2 Then My.Settings.ConType_UsrSet = 0

            ConnectType = My.Settings.ConType_UsrSet

            'Port Name
            PortName = My.Settings.PortName_UsrSet

            'Baud rate
            BaudSet = My.Settings.BaudRt_UsrSet

            ParitySet = My.Settings.Parity_UsrSet

            'Time Scale with Polling Time
            If My.Settings.THDSclIx_UsrSet < 10 Or My.Settings.THDSclIx_UsrSet > MBPollTimeMin Then
                My.Settings.THDSclIx_UsrSet = MBPollTimeMin
            End If

            THDChrtSclIx = My.Settings.THDSclIx_UsrSet

            SetScale_THD_Graph(THDChrtSclIx)

            'Scope Scale
            If My.Settings.ScopeSclIx_UsrSet < 1 Or My.Settings.ScopeSclIx_UsrSet > 5 Then
                My.Settings.ScopeSclIx_UsrSet = 5
            End If

            ScopeChrtSclIx = My.Settings.ScopeSclIx_UsrSet

            SetScale_Scope_Graph(ScopeChrtSclIx)

            'Event Record file path
            If My.Settings.EvntRcrdPath = "" Then
                EvntRcrdPathStr = My.Application.Info.DirectoryPath
                My.Settings.EvntRcrdPath = EvntRcrdPathStr
            Else
                EvntRcrdPathStr = My.Settings.EvntRcrdPath
            End If

            'Configuration Parameters backup file path
            If My.Settings.CnfgPrmPath = "" Then
                CnfgPrmPathStr = My.Application.Info.DirectoryPath
                My.Settings.CnfgPrmPath = CnfgPrmPathStr
            Else
                CnfgPrmPathStr = My.Settings.CnfgPrmPath
            End If

            If My.Settings.LangFilePathStr = "" Then
                LangFilePathStr = My.Application.Info.DirectoryPath & "\LangFilesForDevice"
                My.Settings.LangFilePathStr = LangFilePathStr
            Else
                LangFilePathStr = My.Settings.LangFilePathStr
            End If

            'User page settings
            If My.Settings.UsrPgPrmIx1 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx1 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(0) = My.Settings.UsrPgPrmIx1

            If My.Settings.UsrPgPrmIx2 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx2 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(1) = My.Settings.UsrPgPrmIx2

            If My.Settings.UsrPgPrmIx3 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx3 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(2) = My.Settings.UsrPgPrmIx3

            If My.Settings.UsrPgPrmIx4 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx4 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(3) = My.Settings.UsrPgPrmIx4

            If My.Settings.UsrPgPrmIx5 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx5 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(4) = My.Settings.UsrPgPrmIx5


            If My.Settings.UsrPgPrmIx6 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx6 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(5) = My.Settings.UsrPgPrmIx6

            If My.Settings.UsrPgPrmIx7 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx7 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(6) = My.Settings.UsrPgPrmIx7

            If My.Settings.UsrPgPrmIx8 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx8 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(7) = My.Settings.UsrPgPrmIx8

            If My.Settings.UsrPgPrmIx9 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx9 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(8) = My.Settings.UsrPgPrmIx9

            If My.Settings.UsrPgPrmIx10 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx10 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(9) = My.Settings.UsrPgPrmIx10

            If My.Settings.UsrPgPrmIx11 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx11 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(10) = My.Settings.UsrPgPrmIx11

            If My.Settings.UsrPgPrmIx12 > UsrPgPrmStr.Length - 1 Then My.Settings.UsrPgPrmIx12 = UsrPgPrmStr.Length - 1
            UsrPgPrmIxBuf(11) = My.Settings.UsrPgPrmIx12

        Catch ex

            ' Unlike the other handlers, errors here are always shown, not only when DEBUGGING_ENABLED is
            ' set.
            MessageBox.Show(ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try

    End Sub

    Private Sub GetSwVersion()

        Try
            ' The version is appended to the current title, so a second call would add it twice.
            ' If the format or lookup fails, the title stays unchanged.
            Me.Text = Me.Text + String.Format(languageDict("Version") + " {0}.{1}.{2}", My.Application.Info.Version.Major, _
                                      My.Application.Info.Version.Minor, My.Application.Info.Version.Build)
        Catch ex As Exception
            If DEBUGGING_ENABLED Then MsgBox("GetSwVersion() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try


    End Sub
    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        Dim NdNameStr As String

        NdNameStr = e.Node.Name

        RefreshTrVwScd(NdNameStr)

    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        Dim NdNameStr As String

        NdNameStr = e.Node.Name

        RefreshTrVwCnfg(NdNameStr)
    End Sub

    ''' <summary>
    ''' Root node k opens tab k, for k from 0 to 11. Cases are checked in order, so a name matching
    ''' no root node, such as a child node, reads all 12 root nodes and needs them all to exist.
    ''' When names repeat, the first match wins.
    ''' </summary>
    Private Sub RefreshTrVwScd(ByVal NdName As String)

        Select Case NdName

            Case TrVw_MainScd.Nodes(0).Name
                TbCntrl_AllViewScd.SelectTab(0)
            Case TrVw_MainScd.Nodes(1).Name
                TbCntrl_AllViewScd.SelectTab(1)
            Case TrVw_MainScd.Nodes(2).Name
                TbCntrl_AllViewScd.SelectTab(2)
            Case TrVw_MainScd.Nodes(3).Name
                TbCntrl_AllViewScd.SelectTab(3)
            Case TrVw_MainScd.Nodes(4).Name
                TbCntrl_AllViewScd.SelectTab(4)
            Case TrVw_MainScd.Nodes(5).Name
                TbCntrl_AllViewScd.SelectTab(5)
            Case TrVw_MainScd.Nodes(6).Name
                TbCntrl_AllViewScd.SelectTab(6)
            Case TrVw_MainScd.Nodes(7).Name
                TbCntrl_AllViewScd.SelectTab(7)
            Case TrVw_MainScd.Nodes(8).Name
                TbCntrl_AllViewScd.SelectTab(8)
            Case TrVw_MainScd.Nodes(9).Name
                TbCntrl_AllViewScd.SelectTab(9)
            Case TrVw_MainScd.Nodes(10).Name
                TbCntrl_AllViewScd.SelectTab(10)
            Case TrVw_MainScd.Nodes(11).Name
                TbCntrl_AllViewScd.SelectTab(11)
        End Select

        ' LCD data reading is on only while node 0 is selected; any other node, child nodes
        ' included, turns it off.
        If NdName = TrVw_MainScd.Nodes(0).Name Then
            LcdRdDataEnb = True
        Else
            LcdRdDataEnb = False
        End If

    End Sub

    ''' <summary>
    ''' Opens the configuration page for the tree node whose Name equals NdName. A name that matches
    ''' no case leaves every tab control as it was.
    ''' </summary>
    Private Sub RefreshTrVwCnfg(ByVal NdName As String)
        Try

            ' Cases are tested top to bottom and the first match wins, so if two nodes share a
            ' Name, only the earlier case is reached. Each Nodes(...) lookup runs only when its
            ' case is tested. If the tree lacks that node, the lookup throws and control jumps to
            ' Catch, ending the lookup.
            Select Case NdName

                ' A group node opens tab 0, the same page as its first child, so the heading and
                ' its first entry show the same page.
                Case TrVw_MainConfig.Nodes(0).Name
                    TbCntrl_DevCnfg.SelectedIndex = 0
                    ' The SlctMainTab code is (top node index + 1) * 10. For example, Nodes(0)
                    ' gives 10 and Nodes(3) gives 40. Adding a group means extending this
                    ' sequence.
                    SlctMainTab(10)

                ' Child j selects tab j, so child order in the tree must match tab order in
                ' TbCntrl_DevCnfg. Its nine children need at least nine tabs.
                Case TrVw_MainConfig.Nodes(0).Nodes(0).Name
                    TbCntrl_DevCnfg.SelectedIndex = 0
                    SlctMainTab(10)

                Case TrVw_MainConfig.Nodes(0).Nodes(1).Name
                    TbCntrl_DevCnfg.SelectedIndex = 1
                    SlctMainTab(10)

                Case TrVw_MainConfig.Nodes(0).Nodes(2).Name
                    TbCntrl_DevCnfg.SelectedIndex = 2
                    SlctMainTab(10)

                Case TrVw_MainConfig.Nodes(0).Nodes(3).Name
                    TbCntrl_DevCnfg.SelectedIndex = 3
                    SlctMainTab(10)

                Case TrVw_MainConfig.Nodes(0).Nodes(4).Name
                    TbCntrl_DevCnfg.SelectedIndex = 4
                    SlctMainTab(10)

                Case TrVw_MainConfig.Nodes(0).Nodes(5).Name
                    TbCntrl_DevCnfg.SelectedIndex = 5
                    SlctMainTab(10)

                Case TrVw_MainConfig.Nodes(0).Nodes(6).Name
                    TbCntrl_DevCnfg.SelectedIndex = 6
                    SlctMainTab(10)

                Case TrVw_MainConfig.Nodes(0).Nodes(7).Name
                    TbCntrl_DevCnfg.SelectedIndex = 7
                    SlctMainTab(10)

                Case TrVw_MainConfig.Nodes(0).Nodes(8).Name
                    TbCntrl_DevCnfg.SelectedIndex = 8
                    SlctMainTab(10)

                ' Generator group. Its ten children map to tabs 0 to 9 of TbCntrl_GensCnfg.
                Case TrVw_MainConfig.Nodes(1).Name
                    TbCntrl_GensCnfg.SelectedIndex = 0
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(0).Name
                    TbCntrl_GensCnfg.SelectedIndex = 0
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(1).Name
                    TbCntrl_GensCnfg.SelectedIndex = 1
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(2).Name
                    TbCntrl_GensCnfg.SelectedIndex = 2
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(3).Name
                    TbCntrl_GensCnfg.SelectedIndex = 3
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(4).Name
                    TbCntrl_GensCnfg.SelectedIndex = 4
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(5).Name
                    TbCntrl_GensCnfg.SelectedIndex = 5
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(6).Name
                    TbCntrl_GensCnfg.SelectedIndex = 6
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(7).Name
                    TbCntrl_GensCnfg.SelectedIndex = 7
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(8).Name
                    TbCntrl_GensCnfg.SelectedIndex = 8
                    SlctMainTab(20)

                Case TrVw_MainConfig.Nodes(1).Nodes(9).Name
                    TbCntrl_GensCnfg.SelectedIndex = 9
                    SlctMainTab(20)

                ' Mains group. Its five children map to tabs 0 to 4 of TbCntrl_MainsCnfg.
                Case TrVw_MainConfig.Nodes(2).Name
                    TbCntrl_MainsCnfg.SelectedIndex = 0
                    SlctMainTab(30)

                Case TrVw_MainConfig.Nodes(2).Nodes(0).Name
                    TbCntrl_MainsCnfg.SelectedIndex = 0
                    SlctMainTab(30)

                Case TrVw_MainConfig.Nodes(2).Nodes(1).Name
                    TbCntrl_MainsCnfg.SelectedIndex = 1
                    SlctMainTab(30)

                Case TrVw_MainConfig.Nodes(2).Nodes(2).Name
                    TbCntrl_MainsCnfg.SelectedIndex = 2
                    SlctMainTab(30)

                Case TrVw_MainConfig.Nodes(2).Nodes(3).Name
                    TbCntrl_MainsCnfg.SelectedIndex = 3
                    SlctMainTab(30)

                Case TrVw_MainConfig.Nodes(2).Nodes(4).Name
                    TbCntrl_MainsCnfg.SelectedIndex = 4
                    SlctMainTab(30)

                ' Engine group. Its twelve children map to tabs 0 to 11, so TbCntrl_EngineCnfg
                ' needs at least twelve tabs.
                Case TrVw_MainConfig.Nodes(3).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 0
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(0).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 0
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(1).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 1
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(2).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 2
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(3).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 3
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(4).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 4
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(5).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 5
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(6).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 6
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(7).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 7
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(8).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 8
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(9).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 9
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(10).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 10
                    SlctMainTab(40)

                Case TrVw_MainConfig.Nodes(3).Nodes(11).Name
                    TbCntrl_EngineCnfg.SelectedIndex = 11
                    SlctMainTab(40)

                ' Sound group. Its three children map to tabs 0 to 2 of TbCntrl_SndCnfg.
                Case TrVw_MainConfig.Nodes(4).Name
                    TbCntrl_SndCnfg.SelectedIndex = 0
                    SlctMainTab(50)

                Case TrVw_MainConfig.Nodes(4).Nodes(0).Name
                    TbCntrl_SndCnfg.SelectedIndex = 0
                    SlctMainTab(50)

                Case TrVw_MainConfig.Nodes(4).Nodes(1).Name
                    TbCntrl_SndCnfg.SelectedIndex = 1
                    SlctMainTab(50)

                Case TrVw_MainConfig.Nodes(4).Nodes(2).Name
                    TbCntrl_SndCnfg.SelectedIndex = 2
                    SlctMainTab(50)

                ' Digital input group. Its one child maps to tab 0 of TbCntrl_DigINCnfg.
                Case TrVw_MainConfig.Nodes(5).Name
                    TbCntrl_DigINCnfg.SelectedIndex = 0
                    SlctMainTab(60)

                Case TrVw_MainConfig.Nodes(5).Nodes(0).Name
                    TbCntrl_DigINCnfg.SelectedIndex = 0
                    SlctMainTab(60)





                ' Digital output group. Its one child maps to tab 0 of
                ' TbCntrl_DigOUTCnfg.
                Case TrVw_MainConfig.Nodes(6).Name
                    TbCntrl_DigOUTCnfg.SelectedIndex = 0
                    SlctMainTab(70)

                Case TrVw_MainConfig.Nodes(6).Nodes(0).Name
                    TbCntrl_DigOUTCnfg.SelectedIndex = 0
                    SlctMainTab(70)




                ' Communication is the last top node, Nodes(7). Its seven children map to tabs 0 to
                ' 6 of TbCntrl_CommCnfg.
                Case TrVw_MainConfig.Nodes(7).Name
                    TbCntrl_CommCnfg.SelectedIndex = 0
                    SlctMainTab(80)

                Case TrVw_MainConfig.Nodes(7).Nodes(0).Name
                    TbCntrl_CommCnfg.SelectedIndex = 0
                    SlctMainTab(80)

                Case TrVw_MainConfig.Nodes(7).Nodes(1).Name
                    TbCntrl_CommCnfg.SelectedIndex = 1
                    SlctMainTab(80)

                Case TrVw_MainConfig.Nodes(7).Nodes(2).Name
                    TbCntrl_CommCnfg.SelectedIndex = 2
                    SlctMainTab(80)

                Case TrVw_MainConfig.Nodes(7).Nodes(3).Name
                    TbCntrl_CommCnfg.SelectedIndex = 3
                    SlctMainTab(80)

                Case TrVw_MainConfig.Nodes(7).Nodes(4).Name
                    TbCntrl_CommCnfg.SelectedIndex = 4
                    SlctMainTab(80)

                Case TrVw_MainConfig.Nodes(7).Nodes(5).Name
                    TbCntrl_CommCnfg.SelectedIndex = 5
                    SlctMainTab(80)

                Case TrVw_MainConfig.Nodes(7).Nodes(6).Name
                    TbCntrl_CommCnfg.SelectedIndex = 6
                    SlctMainTab(80)

            End Select

        Catch ex As Exception
            If False Then
                MessageBox.Show("MainFrm_D200MK2/RefreshTrVwCnfg()" & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If

        End Try

    End Sub

    Public Sub CrtAllShdwLbl()

        ' There is no Try here, so an exception in any builder skips the builders after it and
        ' passes to the caller.
        Call CrtCalcLbl()

        Call CrtDigINLbl()

        Call CrtDigOUTLbl()

        Call CrtAnINLbl()

        Call CrtCntrLbl()

    End Sub

    ''' <summary>
    ''' Fills CalcShdLbl so that every index from 0 to 164 holds a Label, and those with an
    ''' on-screen reading hold the form's own label.
    ''' </summary>
    Public Sub CrtCalcLbl()

        Try
            Dim i As Integer = 0
            Dim MaxIx As Integer = 164

            'Calculated Values
            For i = 0 To MaxIx Step 1
                CalcShdLbl(i) = New Label
            Next

            'AC Bus 
            CalcShdLbl(0) = Lbl_Mains_Val_V_L1N              'Main ADC Volt Harm 1 L1
            CalcShdLbl(1) = Lbl_Mains_Val_V_L2N              'Main ADC Volt Harm 2 L1
            CalcShdLbl(2) = Lbl_Mains_Val_V_L3N              'Main ADC Volt Harm 3 L1
            CalcShdLbl(3) = Lbl_Gen_Val_V_L1N                'Gen ADC Volt Harm 1 L1
            CalcShdLbl(4) = Lbl_Gen_Val_V_L2N                'Gen ADC Volt Harm 2 L1
            CalcShdLbl(5) = Lbl_Gen_Val_V_L3N                'Gen ADC Volt Harm 3 L1
            CalcShdLbl(6) = Lbl_Mains_Val_V_L12              'Main ADC Volt Harm 1 L2
            CalcShdLbl(7) = Lbl_Mains_Val_V_L21              'Main ADC Volt Harm 2 L2
            CalcShdLbl(8) = Lbl_Mains_Val_V_L31              'Main ADC Volt Harm 3 L2
            CalcShdLbl(9) = Lbl_Gen_Val_V_L12                'Gen ADC Volt Harm 1 L2
            CalcShdLbl(10) = Lbl_Gen_Val_V_L21               'Gen ADC Volt Harm 2 L2
            CalcShdLbl(11) = Lbl_Gen_Val_V_L31               'Gen ADC Volt Harm 3 L2

            CalcShdLbl(12) = Lbl_Mains_Val_A_L1              'Main ADC Current Harm 1 L1
            CalcShdLbl(13) = Lbl_Mains_Val_A_L2              'Main ADC Current Harm 2 L1
            CalcShdLbl(14) = Lbl_Mains_Val_A_L3              'Main ADC Current Harm 3 L1
            CalcShdLbl(15) = Lbl_Gen_Val_A_L1                'Gen ADC Current Harm 1 L1
            CalcShdLbl(16) = Lbl_Gen_Val_A_L2                'Gen ADC Current Harm 2 L1
            CalcShdLbl(17) = Lbl_Gen_Val_A_L3                'Gen ADC Current Harm 3 L1
            CalcShdLbl(18) = Lbl_Mains_Val_A_NCur            'Main ADC Current Harm 1 N
            CalcShdLbl(HarmChnIxMax) = Lbl_Gen_Val_A_NCur    'Gen ADC Current Harm 1 N

            CalcShdLbl(20) = Lbl_Mains_Val_kW_L1             'Mains kW L1
            CalcShdLbl(21) = Lbl_Mains_Val_kW_L2             'Mains kW L2
            CalcShdLbl(22) = Lbl_Mains_Val_kW_L3             'Mains kW L3
            CalcShdLbl(23) = Lbl_Gen_Val_kW_L1               'Gen kW L1
            CalcShdLbl(24) = Lbl_Gen_Val_kW_L2               'Gen kW L2
            CalcShdLbl(25) = Lbl_Gen_Val_kW_L3               'Gen kW L3
            CalcShdLbl(26) = Lbl_Mains_Val_kW_Tot            'Mains kW Tot
            CalcShdLbl(27) = Lbl_Gen_Val_kW_Tot              'Gen kW Tot

            CalcShdLbl(28) = Lbl_Mains_Val_kVAr_L1           'Mains kVAr L1
            CalcShdLbl(29) = Lbl_Mains_Val_kVAr_L2           'Mains kVAr L2
            CalcShdLbl(30) = Lbl_Mains_Val_kVAr_L3           'Mains kVAr L3
            CalcShdLbl(31) = Lbl_Gen_Val_kVAr_L1             'Gen kVAr L1
            CalcShdLbl(32) = Lbl_Gen_Val_kVAr_L2             'Gen kVAr L2
            CalcShdLbl(33) = Lbl_Gen_Val_kVAr_L3             'Gen kVAr L3
            CalcShdLbl(34) = Lbl_Mains_Val_kVAr_Tot          'Mains kVAr Tot
            CalcShdLbl(35) = Lbl_Gen_Val_kVAr_Tot            'Gen kVAr Tot

            CalcShdLbl(36) = Lbl_Mains_Val_kVA_L1            'Mains kVA L1
            CalcShdLbl(37) = Lbl_Mains_Val_kVA_L2            'Mains kVA L2
            CalcShdLbl(38) = Lbl_Mains_Val_kVA_L3            'Mains kVA L3
            CalcShdLbl(39) = Lbl_Gen_Val_kVA_L1              'Gen kVA L1
            CalcShdLbl(40) = Lbl_Gen_Val_kVA_L2              'Gen kVA L2
            CalcShdLbl(41) = Lbl_Gen_Val_kVA_L3              'Gen kVA L3
            CalcShdLbl(42) = Lbl_Mains_Val_kVA_Tot           'Mains kVA Tot
            CalcShdLbl(43) = Lbl_Gen_Val_kVA_Tot             'Gen kVA Tot

            CalcShdLbl(44) = Lbl_Mains_Val_Pf_L1             'Mains Power Factor L1
            CalcShdLbl(45) = Lbl_Mains_Val_Pf_L2             'Mains Power Factor L2
            CalcShdLbl(46) = Lbl_Mains_Val_Pf_L3             'Mains Power Factor L3
            CalcShdLbl(47) = Lbl_Gen_Val_Pf_L1               'Gen Power Factor L1
            CalcShdLbl(48) = Lbl_Gen_Val_Pf_L2               'Gen Power Factor L2
            CalcShdLbl(49) = Lbl_Gen_Val_Pf_L3               'Gen Power Factor L3
            CalcShdLbl(50) = Lbl_Mains_Val_Pf_Tot            'Main Power Factor Ttl 
            CalcShdLbl(51) = Lbl_Gen_Val_Pf_Tot              'Gen Power Factor Ttl 

            CalcShdLbl(54) = Lbl_Mains_Val_Hz_NA             'Mains Freq
            CalcShdLbl(55) = Lbl_Gen_Val_Hz_NA               'Gen Freq

            CalcShdLbl(56) = Lbl_Engine_Val_V_ChrgV          'ENGINE CHARG V
            CalcShdLbl(57) = Lbl_Engine_Val_V_BatV           'ENGINE BAT V

            CalcShdLbl(69) = Lbl_AnIN_Val_IN1                'AnIN IN1 
            CalcShdLbl(70) = Lbl_AnIN_Val_IN2                'AnIN IN2 
            CalcShdLbl(71) = Lbl_AnIN_Val_IN3                'AnIN IN3 

            CalcShdLbl(77) = Lbl_Engine_Val_Bar_OilPrs       'OIL PRESSURE
            CalcShdLbl(78) = Lbl_Engine_Val_C_EngTemp        'ENG TEMP
            CalcShdLbl(79) = Lbl_Engine_Val_Prc_FlLvl        'FUEL LEVEL
            CalcShdLbl(80) = Lbl_Engine_Val_C_OilTemp        'OIL TEMP
            CalcShdLbl(81) = Lbl_Engine_Val_C_CnpTemp        'CNP TEMP

            CalcShdLbl(91) = Lbl_Engine_Val_Rpm_EngSpd       'ENG SPEED

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The three senders' function and second-unit labels on the analog input page.
    ''' </summary>
    Public Sub CrtAnINLbl()
        AnINFncShdLbl = {Lbl_AnIN_Fnc_IN1, Lbl_AnIN_Fnc_IN2, Lbl_AnIN_Fnc_IN3}
        AnINScndValShdLbl = {Lbl_AnIN_Val2_IN1, Lbl_AnIN_Val2_IN2, Lbl_AnIN_Val2_IN3}
    End Sub

    ''' <summary>
    ''' Fills CounterShdLbl from 0 to 21. Counters 0 to 14 stand in register order from
    ''' MBRegAddr.GenRuns (runs, cranks, on load, run hours, hours and days to service, the three
    ''' energies, then hours and days of services 1 to 3); 15 to 19 and 21 are the counters set at
    ''' &amp;H2013 to &amp;H2017 and &amp;H2019. Indexes with no label on the page keep a placeholder.
    ''' </summary>
    Public Sub CrtCntrLbl()
        For i As Integer = 0 To 21
            CounterShdLbl(i) = New Label
        Next
        CounterShdLbl(0) = Lbl_Cntrs_GensRun_Val
        CounterShdLbl(1) = Lbl_Cntrs_GensCrnk_Val
        CounterShdLbl(2) = Lbl_Cntrs_Genset_On_Load_Val
        CounterShdLbl(3) = Lbl_Cntrs_EngRunHr_Val
        CounterShdLbl(6) = Lbl_Cntrs_GenTotkW_Val
        CounterShdLbl(7) = Lbl_Cntrs_GenTotkVarI_Val
        CounterShdLbl(8) = Lbl_Cntrs_GenTotkVarC_Val
        CounterShdLbl(9) = Lbl_Cntrs_EngSrvToHr1_Val
        CounterShdLbl(10) = Lbl_Cntrs_EngSrvToDay1_Val
        CounterShdLbl(11) = Lbl_Cntrs_EngSrvToHr2_Val
        CounterShdLbl(12) = Lbl_Cntrs_EngSrvToDay2_Val
        CounterShdLbl(13) = Lbl_Cntrs_EngSrvToHr3_Val
        CounterShdLbl(14) = Lbl_Cntrs_EngSrvToDay3_Val
        CounterShdLbl(15) = Lbl_Cntrs_MainsTotalKWh_Val
        CounterShdLbl(16) = Lbl_Cntrs_MainsTotalKVArh_Ind_Val
        CounterShdLbl(17) = Lbl_Cntrs_MainsTotalKVArh_Cap_Val
        CounterShdLbl(18) = Lbl_Cntrs_ExportedTotalKWh_Val
        CounterShdLbl(19) = Lbl_Cntrs_FuelCounter_Val
        CounterShdLbl(21) = Lbl_Cntrs_FuelConsumption_Val
    End Sub

    ''' <summary>
    ''' Shows each sender's function, as GetSndINConfigType found it, on the analog input page.
    ''' </summary>

End Class
End Namespace
