Imports System.IO
Imports System.Threading.Thread

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    ' Controls the window's code names and no designer piece declares.
    Friend WithEvents Btn_Cnfg_Mdl_TimeAdj As System.Windows.Forms.Button
    Friend WithEvents Btn_SetExportedKWh As System.Windows.Forms.Button
    Friend WithEvents Btn_SetFuelConsumption As System.Windows.Forms.Button
    Friend WithEvents Btn_SetFuelCounter As System.Windows.Forms.Button
    Friend WithEvents Btn_SetMainsTotalKVArhCap As System.Windows.Forms.Button
    Friend WithEvents Btn_SetMainsTotalKVArhInd As System.Windows.Forms.Button
    Friend WithEvents Btn_SetMainsTotalKWh As System.Windows.Forms.Button
    Friend WithEvents ChckBx_CanDisECMSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_DisStopLoadDump As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_EvntPrdc As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_GSMLocActive As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Module_Tmrs_DualEqAging As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_RmtLckEn As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_SmsOnEngineRunStop As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Srvc1_Rst As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Srvc2_Rst As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_Srvc3_Rst As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Cnfg_StpStsScr As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_Eng_Srv_Opt_MntDone As System.Windows.Forms.CheckBox
    Friend WithEvents ChckBx_SpeedTggl_J1939 As System.Windows.Forms.CheckBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT04 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_Cnfg_Fnc_DigOUT05 As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_FuelCntType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_GensetCBAuxAlarmLevel As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBx_MainsCBAuxAlarmLevel As System.Windows.Forms.ComboBox
    Friend WithEvents DtTmPckr_ExrDrtTm1 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm2 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm3 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm4 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm5 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrDrtTm7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm6 As System.Windows.Forms.DateTimePicker
    Friend WithEvents DtTmPckr_ExrStrTm7 As System.Windows.Forms.DateTimePicker
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_CircuitBraket_Timers As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_DtLog_Period As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Eng_CrnkOilPump As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Eng_Srv_Opt As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Mdl_Exrc As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Mdl_LclTmZn As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Mdl_TimeAdj As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Cnfg_Module_Tmrs_Dual As System.Windows.Forms.GroupBox
    Friend WithEvents GrpBx_Mains_ContactorBlockOptions As System.Windows.Forms.GroupBox
    Friend WithEvents Label180 As System.Windows.Forms.Label
    Friend WithEvents Label187 As System.Windows.Forms.Label
    Friend WithEvents Label188 As System.Windows.Forms.Label
    Friend WithEvents Label189 As System.Windows.Forms.Label
    Friend WithEvents Label190 As System.Windows.Forms.Label
    Friend WithEvents Label191 As System.Windows.Forms.Label
    Friend WithEvents Label199 As System.Windows.Forms.Label
    Friend WithEvents Label206 As System.Windows.Forms.Label
    Friend WithEvents Label207 As System.Windows.Forms.Label
    Friend WithEvents Label209 As System.Windows.Forms.Label
    Friend WithEvents Label211 As System.Windows.Forms.Label
    Friend WithEvents Label218 As System.Windows.Forms.Label
    Friend WithEvents Label219 As System.Windows.Forms.Label
    Friend WithEvents Label222 As System.Windows.Forms.Label
    Friend WithEvents Label223 As System.Windows.Forms.Label
    Friend WithEvents Label224 As System.Windows.Forms.Label
    Friend WithEvents Label228 As System.Windows.Forms.Label
    Friend WithEvents Label229 As System.Windows.Forms.Label
    Friend WithEvents Label230 As System.Windows.Forms.Label
    Friend WithEvents Label231 As System.Windows.Forms.Label
    Friend WithEvents Label232 As System.Windows.Forms.Label
    Friend WithEvents Label233 As System.Windows.Forms.Label
    Friend WithEvents Label234 As System.Windows.Forms.Label
    Friend WithEvents Label236 As System.Windows.Forms.Label
    Friend WithEvents Label237 As System.Windows.Forms.Label
    Friend WithEvents Label238 As System.Windows.Forms.Label
    Friend WithEvents Label240 As System.Windows.Forms.Label
    Friend WithEvents Label241 As System.Windows.Forms.Label
    Friend WithEvents Label242 As System.Windows.Forms.Label
    Friend WithEvents Label243 As System.Windows.Forms.Label
    Friend WithEvents Label244 As System.Windows.Forms.Label
    Friend WithEvents Label245 As System.Windows.Forms.Label
    Friend WithEvents Label246 As System.Windows.Forms.Label
    Friend WithEvents Label247 As System.Windows.Forms.Label
    Friend WithEvents LanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DtLogPeriod As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_DtLogPeriod_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FMIMask_J1939 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqHLim_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_FrqLLim_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcClPls_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpClFl_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcOpPls_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcTrns_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnCntcUVCoil_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqShd_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnHFrqWrn_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqShd_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnLFrqWrn_Val2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_GnOvrLdWarnLimit As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_IdlSpdStop_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_IdlSpdStop_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_LclTmZn_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnHVltLim2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnLVltLim2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp1_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp1_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp2_ValLL As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MnVltDrp2_ValLN As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_MsgDly_J1939 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SPNMask_J1939 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_StrtReqTmOut_Tmr_Unt As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_Tm_LclTmZn As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Tue As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cnfg_WklySch_Wed As System.Windows.Forms.Label
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Str As System.Windows.Forms.Label
    Friend WithEvents Lbl_FuelCntType As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Nm_Pf_Tot As System.Windows.Forms.Label
    Friend WithEvents NumUpDwn_Cnfg_CntcClsPls_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_CntcOpnClsFl_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_CntcOpnPls_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_CntcTrns_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_CntcUVCoil_Tmr2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_FMIMask_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_GnOvrLdWarnLimit As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_MsgDly_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SPNMask_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.NumericUpDown
    Friend WithEvents NumUpDwn_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.NumericUpDown
    Friend WithEvents PicBx_UntFunct As System.Windows.Forms.PictureBox
    Friend WithEvents ReadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TbPg_DevCnfgDataLog As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DevCnfgExc As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DevCnfgSchdl As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_DevCnfgTime As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_GensetCnfgCircuitBraker As System.Windows.Forms.TabPage
    Friend WithEvents TbPg_MainsContactorBlock As System.Windows.Forms.TabPage
    Friend WithEvents TrckBr_Cnfg_CntcClsPls_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcOpnClsFl_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcOpnPls_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcTrns_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_CntcUVCoil_Tmr2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_Crnk_OilPumpStpPres As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_FMIMask_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcClPls_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcOpClFl_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcOpPls_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcTrns_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnCntcUVCoil_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh1 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnNomVltPhPh2 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_GnOvrLdWarnLimit As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_MsgDly_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_SPNMask_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_SpeedAbs_J1939 As System.Windows.Forms.TrackBar
    Friend WithEvents TrckBr_Cnfg_StrtReqTmOut_Tmr As System.Windows.Forms.TrackBar
    Friend WithEvents UploadLanguageToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents WriteLngToFileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Lbl_Cntrs_FuelConsumption_Val As System.Windows.Forms.Label
    Friend WithEvents Lbl_GnrlMains_Val_Pf_Tot As System.Windows.Forms.Label

    ' Members the sibling windows each hold for themselves (MainFrm_D101, MainFrm_D102).
    Public AlarmsStringForOutPuts As List(Of String)
    Private BCLR() As UShort
    Friend WithEvents ChckBx_Cnfg_EMailOnEngineRunStop As System.Windows.Forms.CheckBox
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr
    Dim CnfgPrmPathStr As String
    Private Const CoefPhNTPhPh As Double = 1.732
    Private ComFunc As New CommonFunctions
    Private CounterResetIndex As Integer  ' Index for reset conter, start from 1
    Dim CounterSetAddr As UShort, CounterSetVal As UInt32
    Dim LangFilePathStr As String
    Private LngReadBufTmp() As UInt16
    Private LngWriteBufTmp() As UInt16
    Private MyBtnImg As DevBtnImg
    Dim MyLcdBitmap As Bitmap
    Public ReadSequenceSuccesfullyDone As Boolean
    Public SndPgIx As Integer = 0
    Public SndTable(,,) As Short
    Dim THDChrtSclIx As Int32
    Public UsrPgPrmIxBuf() As Int32
    Public UsrPgSdwLblIx() As Integer
    Dim objSenderChart_Glb As New SenderChart_Glb
    Private Const DEBUGGING_ENABLED As Boolean = False
    Public GlobalUserOutputState As UShort
    Public InCnfgStrTbl(,) As String 'Digital Input Config String Table
    Public ScadaInputControlArry As IList(Of Control)
    Public ScadaOutputControlArry As IList(Of Control)
    Public SndMaxValBuf() As Short
    Public SndScndUntStrTbl() As String
    Public SndUntStrTbl() As String ' Senders Unit Table
    Dim btnClckUserOutputsIdx As Integer
    Private Const DEBUG_ENBL_D100 As Boolean = False
    Private Const DebugModeErrors As Boolean = False
    Private Const MsgBxFlg As Boolean = False
    Private Const STR_MESSAGES As Boolean = False
    Private Const ShowErrInt As Boolean = False
    Private Const blnMsgBxPrgOnRun As Boolean = False

    ' Request codes as HandleRequest dispatches them.
    Private Enum RqstType
        ReadLang = 14
        WriteLang = 15
        UploadLang = 16
    End Enum

    ' Sender types as SenderChart_Glb's caption table orders them.
    Private Enum TypeSenderEnum
        PresType = 0
        TempType = 1
        PercType = 2
    End Enum

    ' The panel-key images that MyBtnImg holds.
    Private ReadOnly Property AutoBtnImg As Bitmap()
        Get
            Return MyBtnImg.AutoBtnImg
        End Get
    End Property
    Private ReadOnly Property DownBtnImg As Bitmap()
        Get
            Return MyBtnImg.DownBtnImg
        End Get
    End Property
    Private ReadOnly Property GCBBtnImg As Bitmap()
        Get
            Return MyBtnImg.GCBBtnImg
        End Get
    End Property
    Private ReadOnly Property MCBBtnImg As Bitmap()
        Get
            Return MyBtnImg.MCBBtnImg
        End Get
    End Property
    Private ReadOnly Property RunBtnImg As Bitmap()
        Get
            Return MyBtnImg.RunBtnImg
        End Get
    End Property
    Private ReadOnly Property StopBtnImg As Bitmap()
        Get
            Return MyBtnImg.StopBtnImg
        End Get
    End Property
    Private ReadOnly Property TestBtnImg As Bitmap()
        Get
            Return MyBtnImg.TestBtnImg
        End Get
    End Property
    Private ReadOnly Property UpBtnImg As Bitmap()
        Get
            Return MyBtnImg.UpBtnImg
        End Get
    End Property
    Private Const FlashSector As UShort = &H2975US

    Private Sub SetNumUpDwnValue(ByRef NumUpDwn As NumericUpDown, ByVal val As Double)
        SetNumUpDwnValue(NumUpDwn, CDec(val))
    End Sub

    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String

        Try
            Dim i As Integer
            Dim Buf As String = ""
            For i = 0 To ChrBuf.Length - 1
                ' Chr maps bytes above 127 through the current code page, the reverse of Asc in
                ' StrToChr. A Nothing buffer returns "".
                Buf = Buf + Chr(ChrBuf(i))
            Next
            ChrToStr = Buf
        Catch ex As Exception
            If (False) Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ChrToStr = ""
        End Try

    End Function

    ''' <summary>
    ''' Points each counter slot that GetScadaData fills at its label on the counters page.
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
    ''' The twelve user page slots show nothing (-1) until their combo boxes pick a reading.
    ''' </summary>
    Public Sub CrtUsrPgLbl()
        For i As Integer = 0 To UsrPgSdwLblIx.Length - 1
            UsrPgSdwLblIx(i) = -1
        Next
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

    'Exercise Page()
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)

        ' The day boxes and the start and duration pickers below follow Enbl without any
        ' condition.
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
        ' This equals "Not Enbl Or period index > 0". When enabling with period index 0 or no
        ' selection (-1), the week boxes keep their previous state and are not disabled.
        If ((Enbl And (CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0)) Or (Not Enbl)) Then
            CmbBx_Cnfg_MdExrWk1.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk2.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk3.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk4.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk5.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk6.Enabled = Enbl
            CmbBx_Cnfg_MdExrWk7.Enabled = Enbl
        End If
        CmbBx_Cnfg_MdExrDay1.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay2.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay3.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay4.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay5.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay6.Enabled = Enbl
        CmbBx_Cnfg_MdExrDay7.Enabled = Enbl
        DtTmPckr_ExrStrTm1.Enabled = Enbl
        DtTmPckr_ExrStrTm2.Enabled = Enbl
        DtTmPckr_ExrStrTm3.Enabled = Enbl
        DtTmPckr_ExrStrTm4.Enabled = Enbl
        DtTmPckr_ExrStrTm5.Enabled = Enbl
        DtTmPckr_ExrStrTm6.Enabled = Enbl
        DtTmPckr_ExrStrTm7.Enabled = Enbl
        DtTmPckr_ExrDrtTm1.Enabled = Enbl
        DtTmPckr_ExrDrtTm2.Enabled = Enbl
        DtTmPckr_ExrDrtTm3.Enabled = Enbl
        DtTmPckr_ExrDrtTm4.Enabled = Enbl
        DtTmPckr_ExrDrtTm5.Enabled = Enbl
        DtTmPckr_ExrDrtTm6.Enabled = Enbl
        DtTmPckr_ExrDrtTm7.Enabled = Enbl

    End Sub

    Private Function FindScadaInputAlarm(ByVal tmpInputNo As Integer) As String
        Try


            Dim tmpStrFound As Boolean
            Dim tmpDataWord As UInt16
            Dim tmpDINDataPars As INDataPars
            Dim tmpInCntr As Integer
            Dim recordStr As String
            tmpStrFound = False
            tmpInCntr = 0
            recordStr = ""

            tmpDataWord = CnfgIOPrm.DigINParam(tmpInputNo)
            tmpDINDataPars = ParseInputData(tmpDataWord)

            If tmpDINDataPars.InpFunc = 0 Then
                recordStr += DigitalInputNames(tmpInputNo)
            Else
                recordStr += DigINDefStr(tmpDINDataPars.InpFunc).ToString.Trim
            End If

            Return recordStr
        Catch ex As Exception
        End Try
        ' Reached only when the lookup throws, for example on an input number outside the
        ' DigINParam range.
        Return Nothing
    End Function

    ''' <summary>
    ''' Fills the caller's array in place and keeps its length. A Nothing array is left unchanged.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)

        Try
            Dim i As Integer

            For i = 0 To ChrBuf.Length - 1
                ChrBuf(i) = Asc(FlsChr)
            Next

        Catch ex As Exception
            If (False) Then MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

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

    'GetPageSnd3Config()
    Private Sub GetPageSnd3Config()

        ' Page Snd3 is sensor index 2. It writes the Snd2 fields of CnfgSnd23Prm and reads
        ' SndTable(2, …), with the same steps as GetPageSnd2Config.
        Dim i As Integer
        Dim RegVal As UInt16
        Dim SndData As SndTypDataPars

        Try

            '========================================================
            'Alarm Config.
            '========================================================
            SndData.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            SndData.UnUsed = 0
            SndData.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            SndData.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            SndData.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex

            If (ChckBx_LowAlrmEnb_Snd3.Checked) Then
                SndData.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd3.Value * 10)
            Else
                SndData.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            If (ChckBx_LowWarnEnb_Snd3.Checked) Then
                SndData.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd3.Value * 10)
            Else
                SndData.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            If (ChckBx_HighAlrmEnb_Snd3.Checked) Then
                SndData.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd3.Value * 10)
            Else
                SndData.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            If (ChckBx_HighWarnEnb_Snd3.Checked) Then
                SndData.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd3.Value * 10)
            Else
                SndData.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            RegVal = RevParseSndData(SndData)
            CnfgSnd23Prm.Snd2TypParam = RegVal
            '========================================================

            '------------------------------------------------------------------
            'Copy the "New Data" To CnfgSnd23Prm Structure from SndTable.
            '------------------------------------------------------------------
            For i = 0 To 15

                CnfgSnd23Prm.Snd2Table((i * 2)) = SndTable(2, i, 0)
                CnfgSnd23Prm.Snd2Table((i * 2) + 1) = SndTable(2, i, 1)

            Next
            '-----------------------------------------------------------------
            'End.
            '-----------------------------------------------------------------

            FlushToChr(CnfgSnd23Prm.Snd2NameStr, Chr(&H20S))
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, Chr(&H20S))
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, Chr(&H20S))

            Dim ChrBuf() As Byte = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For i = 0 To ChrBuf.Length - 1
                CnfgSnd23Prm.Snd2NameStr(i) = ChrBuf(i)
            Next

            ChrBuf = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For i = 0 To ChrBuf.Length - 1
                CnfgSnd23Prm.Snd2LowAlrmStr(i) = ChrBuf(i)
            Next

            ChrBuf = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For i = 0 To ChrBuf.Length - 1
                CnfgSnd23Prm.Snd2HighAlrmStr(i) = ChrBuf(i)
            Next

        Catch ex As Exception
            If (False) Then MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Sub GetSndINConfigType()
        Dim i, j As Byte
        Dim PtrCnt As UInt16

        Try

            For i = 0 To SndINNo - 1

                '-------------------Unit TYpe------------------------------------------
                PtrCnt = SndCnfgPar(i) And SndCnfgMask(0)
                PtrCnt = (PtrCnt >> (SndCnfgShft(0) And 15)) And SndCnfgShftMask(0)
                ' Codes beyond the table fall back to the last sender name.
                If PtrCnt >= SenderNameStr.Length Then PtrCnt = SenderNameStr.Length - 1
                ' Sender type 0 means the channel has no sender. Its labels are hidden and its
                ' string table entries are left as they were.
                If PtrCnt > 0 Then
                    HideShwSnd(i, True) 'Set Sender Visible on Main form
                    SndCnfgStrTbl(i, 0) = SenderNameStr(PtrCnt).Trim
                    SndUntStrTbl(i) = SenderUnitStr(PtrCnt).Trim
                    '------sndscnd 3.40-----
                    SndScndUntStrTbl(i) = SenderScndUnitStr(PtrCnt).Trim
                    '-----------------------

                    For j = 1 To 8
                        PtrCnt = SndCnfgPar(i) And SndCnfgMask(j)
                        PtrCnt = (PtrCnt >> (SndCnfgShft(j) And 15)) And SndCnfgShftMask(j)

                        SndCnfgStrTbl(i, j) = SndCnfgStr(j)(PtrCnt)
                    Next
                Else
                    HideShwSnd(i, False) 'Set Sender invisible on Main form
                End If


            Next

        Catch ex As Exception
            If False Then MsgBox("GetSndINConfigType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Sub InitDigitalInputScadaNames()

        Dim counter As Integer = 0
        ' Padded to 45 slots (0..44) on the same scheme as the outputs.
        If ScadaInputControlArry.Count < 44 Then
            For c = 0 To 44
                Dim ScadaInputControl As New Control
                Dim ScadaInputState As New Control

                ScadaInputControlArry.Add(ScadaInputControl)
                ScadaInputControlState.Add(ScadaInputState)
            Next
        End If

        For Each ControlItem As Control In Panel_Input_1.Controls
            If ControlItem.Name.Contains("Lbl_Input_fnc_") Then
                ' Index 14 is the length of "Lbl_Input_fnc_". The suffix must be an integer no
                ' larger than 44.
                Dim strArr As String = ControlItem.Name.Substring(14, ControlItem.Name.Length - 14)
                ScadaInputControlArry.Item(CInt(strArr)) = ControlItem
            ElseIf ControlItem.Name.Contains("Lbl_Input_stt_") Then
                Dim strArr As String = ControlItem.Name.Substring(14, ControlItem.Name.Length - 14)
                ScadaInputControlState.Item(CInt(strArr)) = ControlItem
            End If
        Next

        For c = 0 To 43
            ScadaInputControlArry(c + 1).Text = CheckDigitalInputScadaName(c)

            If DeviceType = 1 Then
                If c < 12 Then
                    ScadaInputControlState(c + 1).Text = DigINStsStr(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = DigINStsColor(DigINSts(c))
                Else
                    ScadaInputControlState(c + 1).Text = ExtDigIn_State_String(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = ExtDigIn_State_Color(DigINSts(c))
                End If
            Else
                ' For devices other than type 1, the first 8 inputs map to labels 1..8 and
                ' expansion inputs map to label c+5, which leaves labels 9..12 unused. Input 8,
                ' for example, goes to label 13.
                If c < 8 Then
                    ScadaInputControlState(c + 1).Text = DigINStsStr(DigINSts(c))
                    ScadaInputControlState(c + 1).BackColor = DigINStsColor(DigINSts(c))
                ElseIf c < 40 Then
                    ScadaInputControlState(c + 1 + 4).Text = ExtDigIn_State_String(DigINSts(c))
                    ScadaInputControlState(c + 1 + 4).BackColor = ExtDigIn_State_Color(DigINSts(c))
                End If
            End If
        Next
    End Sub

    Private Sub InitDigitalOutputScadaNames()

        Dim counter As Integer = 0
        ' The list is padded to 41 slots (0..40) so label suffixes can be used directly as
        ' indexes. Slots with no matching label keep a blank Control, so setting Text later does
        ' not throw.
        If ScadaOutputControlArry.Count < 40 Then
            For c = 0 To 40
                Dim ScadaOutputControl As New Control
                Dim ScadaOutputState As New Control

                ScadaOutputControlArry.Add(ScadaOutputControl)
                ScadaOutputControlState.Add(ScadaOutputState)
            Next
        End If

        For Each ControlItem As Control In Panel_Output_1.Controls
            If ControlItem.Name.Contains("Lbl_Output_fnc_") Then
                ' Index 15 is the length of "Lbl_Output_fnc_". The rest of the name must be an
                ' integer from 0 to 40, or CInt or the indexer throws.
                Dim strArr As String = ControlItem.Name.Substring(15, ControlItem.Name.Length - 15)
                ScadaOutputControlArry.Item(CInt(strArr)) = ControlItem
            ElseIf ControlItem.Name.Contains("Lbl_Output_stt_") Then
                Dim strArr As String = ControlItem.Name.Substring(15, ControlItem.Name.Length - 15)
                ScadaOutputControlState.Item(CInt(strArr)) = ControlItem
            End If
        Next


        ' Output c (0-based) is shown on label c+1, so slot 0 is never written here.
        For c = 0 To 39
            ScadaOutputControlArry(c + 1).Text = AlarmsStringForOutPuts(OutCnfgPar(c))
            ScadaOutputControlState(c + 1).Text = ExtDigOut_State_String(DigOUTSts(c))
            ScadaOutputControlState(c + 1).BackColor = ExtDigOut_State_Color(DigOUTSts(c))
        Next

    End Sub

    ''' <summary>
    ''' ErrCode is never changed, so the result is always 1.
    ''' </summary>
    Public Function InitGSMPinNumber() As Byte
        Dim ErrCode As Byte = 1
        MskdTxtBx_Cnfg_SimCPin.Text = CnfgPrgPrm.SRegParam(11).ToString
        Return ErrCode
    End Function

    Private Sub LoadValuesToGUI_GensetMultiLoadParameters()
        ' TrackBar and NumericUpDown both throw ArgumentOutOfRangeException for values outside
        ' their Minimum..Maximum. Each parameter must fit the ranges of both controls it feeds.
        ' Only indexes 0, 1 and 7..10 are loaded here.
        trcBrCntrl_MultiLoadSubstraction.Value = GensetMultiLoadParameters(0)
        NumUpDwn_MultiLoadSubstract.Value = GensetMultiLoadParameters(0)
        trcBrCntrl_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        NumUpDwn_MultiLoadAdd.Value = GensetMultiLoadParameters(1)
        trcBrCntrl_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        NumUpDwn_MultiLoadSubstractionStart.Value = GensetMultiLoadParameters(7)
        trcBrCntrl_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        NumUpDwn_MultiLoadSubstractionWait.Value = GensetMultiLoadParameters(8)
        trcBrCntrl_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        NumUpDwn_MultiLoadAddStart.Value = GensetMultiLoadParameters(9)
        trcBrCntrl_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
        NumUpDwn_MultiLoadAddWait.Value = GensetMultiLoadParameters(10)
    End Sub

    Private Function ParseInputData(ByVal Val As UInt16) As INDataPars

        Try
            Dim Temp As UInt16
            Temp = Val

            ' Layout: bits 0-6 input function, 7 latch, 8-9 alarm, 10-11 sample, 12 contact, 13
            ' switch, 14-15 delay. Example: 0x4105 gives function 5, alarm 1 and delay 1, with all
            ' other fields 0.
            ParseInputData.InpFunc = Temp And &H7FS
            Temp = Temp >> 7

            ParseInputData.LatchTyp = Temp And &H1S
            Temp = Temp >> 1

            ParseInputData.AlarmTyp = Temp And &H3S
            Temp = Temp >> 2

            ParseInputData.SmplTyp = Temp And &H3S
            Temp = Temp >> 2

            ParseInputData.ContcTyp = Temp And &H1S
            Temp = Temp >> 1

            ParseInputData.SwtchTyp = Temp And &H1S
            Temp = Temp >> 1

            ParseInputData.InpDly = Temp And &H3S

        Catch ex As Exception
            If (False) Then MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            ParseInputData.InpFunc = 0
            ParseInputData.LatchTyp = 0
            ParseInputData.AlarmTyp = 0
            ParseInputData.SmplTyp = 0
            ParseInputData.ContcTyp = 0
            ParseInputData.SwtchTyp = 0
            ParseInputData.InpDly = 0

        End Try

    End Function

    'Sender Functions.
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars

        ' Reads the same layout RevParseSndData writes, lowest field first. Any failure returns
        ' every field as zero.
        Try
            Dim Temp As UInt16
            Temp = Val

            ParseSndData.SndTyp = Temp And &HFS
            Temp = Temp >> 4

            ParseSndData.UnUsed = Temp And &H7S
            Temp = Temp >> 3

            ParseSndData.AlarmLvl = Temp And &H1S
            Temp = Temp >> 1

            ParseSndData.AlarmHnd = Temp And &H3S
            Temp = Temp >> 2

            ParseSndData.AlarmOpn = Temp And &H3S
            Temp = Temp >> 2

            ParseSndData.LoAlrm = Temp And &H1S
            Temp = Temp >> 1

            ParseSndData.LoWarn = Temp And &H1S
            Temp = Temp >> 1

            ParseSndData.HiAlrm = Temp And &H1S
            Temp = Temp >> 1

            ParseSndData.HiWarn = Temp And &H1S
            Temp = Temp >> 1

        Catch ex As Exception
            If (False) Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            ParseSndData.SndTyp = 0
            ParseSndData.UnUsed = 0
            ParseSndData.AlarmLvl = 0
            ParseSndData.AlarmHnd = 0
            ParseSndData.AlarmOpn = 0
            ParseSndData.LoAlrm = 0
            ParseSndData.LoWarn = 0
            ParseSndData.HiAlrm = 0
            ParseSndData.HiWarn = 0

        End Try

    End Function

    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim flag As Boolean = False

        Dim fs As FileStream = Nothing
        Try
            ' File layout is three UInt16 header words, then the data words, then one UInt32
            ' checksum.
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim r As New BinaryReader(fs)
            Dim Chck32BitSum As Integer = 0
            Dim Chck16BitVal As UInt16 = 0
            Dim Chck32TypVal As Integer = 0
            Dim PrmSize As Integer = getPrmFileLength(CInt(fs.Length))

            ' Files shorter than 3844 bytes are rejected without reading anything. A file that
            ' passes this but ends early throws EndOfStreamException, and the Catch handles it.
            If (fs.Length >= 3844) Then
                For i = 0 To 2
                    Chck16BitVal = r.ReadUInt16
                    Chck32BitSum += Chck16BitVal
                    ' PrmTypInfo is filled as it is read and cleared again on every failure path,
                    ' so it is only left set after a good checksum.
                    PrmTypInfo(i) = Chck16BitVal
                Next
                ' PrmSize / 2 is a floating division and CInt rounds. A PrmSize of 4096 gives
                ' indices 0 to 2047, which is 2048 words and the same count that PrmtrsSaveToPrm
                ' writes. DataBuf must hold that many entries, or the exception path returns
                ' False.
                For i = 0 To CInt(PrmSize / 2 - 1)
                    Chck16BitVal = r.ReadUInt16
                    Chck32BitSum += Chck16BitVal
                    ' DataBuf is filled before the checksum is compared. On a mismatch it still
                    ' holds the file's words, so callers must not use it when the result is False.
                    DataBuf(i) = Chck16BitVal
                Next
                ' The checksum is the plain sum of every UInt16 word, the three header words
                ' included, kept in an Integer. With 2051 words the sum is at most 2051 × 65535 =
                ' 134,412,285, so it stays positive and fits, and Convert.ToUInt32 does not throw.
                If (r.ReadUInt32 = Convert.ToUInt32(Chck32BitSum And &HFFFFFFFF)) Then
                    flag = True
                Else
                    flag = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                flag = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            r.Close()
            fs.Close()

        Catch ex As Exception

            MsgBox(languageDict("ParametersLoadFromFile") & ControlChars.NewLine & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try

        Return flag

    End Function

    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean

        Dim flag As Boolean = False
        Dim fs As FileStream = Nothing
        Dim r As BinaryWriter
        Dim Chck32BitSum As Integer = 0

        Try

            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            r = New BinaryWriter(fs)

            Chck32BitSum = 0

            For i = 0 To 2
                Chck32BitSum += PrmTypInfo(i)
                r.Write(PrmTypInfo(i))
            Next
            ' This writes 6 + 4096 + 4 = 4106 bytes in the same order the loader reads them.
            ' DataBuf needs at least 2048 entries.
            For i = 0 To 2047
                Chck32BitSum += DataBuf(i)
                r.Write(DataBuf(i))
            Next
            r.Write(Convert.ToUInt32(Chck32BitSum And &HFFFFFFFF))

            r.Close()
            fs.Close()

        Catch ex As Exception
            If fs IsNot Nothing Then
                Try
                    fs.Close()
                Catch
                End Try
            End If

            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try

        Return True

    End Function

    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UInt16

        Try
            Dim Temp As UInt16 = 0


            ' Writes the layout ParseInputData reads. The fields cover all 16 bits, so packing a
            ' parsed word gives back the original word.
            Temp = Strctr.InpFunc And &H7FS
            Temp = Temp + ((Strctr.LatchTyp << 7) And &H80S)
            Temp = Temp + ((Strctr.AlarmTyp << 8) And &H300S)
            Temp = Temp + ((Strctr.SmplTyp << 10) And &HC00S)
            Temp = Temp + ((Strctr.ContcTyp << 12) And &H1000S)
            Temp = Temp + ((Strctr.SwtchTyp << 13) And &H2000S)
            Temp = Temp + ((Strctr.InpDly << 14) And &HC000S)
            RevParseInputData = Temp


        Catch ex As Exception
            If (False) Then MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RevParseInputData = 0
        End Try

    End Function

    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16

        Try
            Dim Temp As UInt16 = 0


            ' Register layout: bits 0-3 sensor type, 4-6 unused, 7 alarm level, 8-9 alarm
            ' handling, 10-11 open alarm, 12 low alarm, 13 low warning, 14 high alarm, 15 high
            ' warning. Each field is masked, so a value too wide for its field loses its high bits
            ' and does not spill into the next one. Because the masks do not overlap, + acts like
            ' Or. Example: type 2, level 1 and low alarm on give 0x0002 + 0x0080 + 0x1000 =
            ' 0x1082.
            Temp = Strctr.SndTyp And &HFS
            Temp = Temp + ((Strctr.UnUsed << 4) And &H70S)
            Temp = Temp + ((Strctr.AlarmLvl << 7) And &H80S)
            Temp = Temp + ((Strctr.AlarmHnd << 8) And &H300S)
            Temp = Temp + ((Strctr.AlarmOpn << 10) And &HC00S)
            Temp = Temp + ((Strctr.LoAlrm << 12) And &H1000S)
            Temp = Temp + ((Strctr.LoWarn << 13) And &H2000S)
            Temp = Temp + ((Strctr.HiAlrm << 14) And &H4000S)
            Temp = Temp + ((Strctr.HiWarn << 15) And &H8000S)
            RevParseSndData = Temp

        Catch ex As Exception
            If (False) Then MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RevParseSndData = 0
        End Try

    End Function

    ' <Summary>
    ' Select Event Page command return 0 if successful or error type.
    ' </Summary>
    Public Function SelectEvntPage(ByVal PageNum As Byte) As Byte
        ' Writes the page number to register &H2007. An exception also returns 0, the same value
        ' as success.
        Try
            Dim RetErr As Byte = 0

            SetMBVars(&H2007, 1, 1)

            MBRegisterDataVar = PageNum

            RetErr = Glb_WriteSingleRegister()

            Return RetErr

        Catch ex As Exception
            If False Then
                MsgBox("SelectEvntPage() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Decodes RdEvntNum records of 32 words from EvntReadBuf into grid rows starting at
    ''' EvntNumOffs. An exception not caught per cell ends the loop silently and leaves the later
    ''' rows as they were.
    ''' </summary>
    Public Sub SetAllEvntDataGrid(ByVal EvntNumOffs As Integer)
        Dim cnt2 As Integer
        Dim cnt3 As Integer
        Dim WrkIdx As Integer
        Dim strng As String
        Dim DqYr As Integer
        Dim Wrk_uint64_1 As Long
        Dim strng2 As String
        Dim strngTime As String
        Dim C As Double
        Dim StrtIdx2 As Integer

        Try

            strng = ""
            cnt2 = 0
            cnt3 = 0
            WrkIdx = 0
            DqYr = 0
            Dim SByt As SByte = 0

            For cnt2 = 0 To RdEvntNum - 1
                WrkIdx = cnt2 * 32
                strng = ""

                ' Each event is 32 words starting at cnt2 * 32. A record whose first or second
                ' word is &HFFFF counts as empty, so both must differ for it to be decoded.
                If (EvntReadBuf(WrkIdx) <> &HFFFF) And (EvntReadBuf(WrkIdx + 1) <> &HFFFF) Then
                    ' --------------------------------------------------------------------------
                    DqYr = EvntReadBuf(WrkIdx)

                    strng2 = Nothing
                    ' Bit 15 of word 0 only adds the EvntGensDevice(1) line under the event text.
                    ' The other 15 bits are the event code.
                    If (DqYr And &H8000) <> 0 Then
                        strng2 = EvntGensDevice(1)
                        DqYr = DqYr And &H7FFF
                    End If

                    ' Codes below &H300 are alarms: the high byte (0 to 2) picks the alarm group
                    ' and the full code goes to EventRecordsInputFunctionTest. A code that matches
                    ' no branch leaves the text empty apart from the device line.
                    If DqYr < &H300 Then
                        strng = EvntAlrmCode(DqYr \ 256) & vbCrLf
                        strng &= EventRecordsInputFunctionTest(DqYr)

                    ElseIf DqYr = &H800 Then
                        strng = EvntCode(0)

                    ElseIf DqYr = &H1000 Then
                        strng = EvntCode(1)

                    ElseIf DqYr >= &H1001 And DqYr <= &H1010 Then
                        ' &H1001 to &H1010 map to password level entries 0 to 15, so for codes in
                        ' this branch the clamp never changes the index.
                        StrtIdx2 = DqYr - &H1001
                        If (StrtIdx2 < 0 Or StrtIdx2 > &HF) Then
                            StrtIdx2 = &HF
                        End If
                        strng = EvntCode(2) & vbCrLf
                        strng &= EvntPGmPswLvlCode(StrtIdx2)


                    ElseIf DqYr = &H2000 Then
                        strng = EvntCode(3)

                    ElseIf DqYr = &H2001 Then
                        strng = EvntCode(4)

                    ElseIf DqYr = &H2002 Then
                        strng = EvntCode(5)

                    ElseIf DqYr = &H2003 Then
                        strng = EvntCode(6)

                    ElseIf DqYr = &H2004 Then
                        strng = EvntCode(7)

                    ElseIf DqYr = &H2005 Then
                        strng = EvntCode(8)

                    ElseIf DqYr = &H2006 Then
                        strng = EvntCode(9)

                    ElseIf DqYr = &H2007 Then
                        strng = EvntCode(10)

                    End If

                    If strng2 IsNot Nothing Then
                        strng &= vbCrLf & strng2
                    End If
                    Try
                        ' If setting the text fails, the cell gets the Error text. A row that does
                        ' not exist throws again, and the outer handler then stops the whole fill.
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = strng
                    Catch ex As Exception
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = languageDict("Error")
                    End Try


                    ' --------------------------------------------------------------------------
                    DqYr = EvntReadBuf(WrkIdx + 1)
                    ' Word 1 holds the time packed as hours in bits 15-11, minutes in bits 10-5
                    ' and seconds in 2-second units in bits 4-0, so &H8A6F shows as 17.19.30.
                    cnt3 = (DqYr >> 11) And &H1F
                    strng = String.Format("{0:00}.", cnt3)
                    cnt3 = (DqYr >> 5) And &H3F
                    strng &= String.Format("{0:00}.", cnt3)
                    cnt3 = ((DqYr And &H1F) << 1)
                    strngTime = strng & String.Format("{0:00}", cnt3)
                    DqYr = EvntReadBuf(WrkIdx + 2)

                    ' Word 2 holds the date as day in bits 4-0, month in bits 8-5 and years since
                    ' 2000 in bits 15-9. The cell shows day.month.year with the time on the next
                    ' line.
                    cnt3 = DqYr And &H1F
                    strng = String.Format("{0:00}.", cnt3)
                    cnt3 = (DqYr >> 5) And &HF
                    strng &= String.Format("{0:00}.", cnt3)
                    cnt3 = ((DqYr >> 9) And &H7F) + 2000
                    strng &= String.Format("{0:00}", cnt3)

                    strng &= vbCrLf & strngTime
                    ' Output strng  for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Date").Value = strng

                    ' --------------------------------------------------------------------------

                    DqYr = EvntReadBuf(WrkIdx + 3)
                    ' Mode
                    cnt3 = (DqYr And &HFF)
                    ' The low byte of the mode is a single flag of 1, 2, 4 or 8. Any other value,
                    ' including combined flags, shows UnknownMode.
                    If cnt3 = 1 Then
                        strng = ModeStringTbl(0)
                    ElseIf cnt3 = 2 Then
                        strng = ModeStringTbl(1)
                    ElseIf cnt3 = 4 Then
                        strng = ModeStringTbl(2)
                    ElseIf cnt3 = 8 Then
                        strng = ModeStringTbl(3)
                    Else
                        strng = languageDict("UnknownMode")
                    End If
                    ' Output Mode for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Mode").Value = strng

                    ' --------------------------------------------------------------------------

                    ' State
                    cnt3 = (DqYr >> 8) And &HFF
                    ' The high byte of word 3 indexes EventStatStringTbl, and out-of-range values
                    ' show the table's last entry.
                    If cnt3 >= EventStatStringTbl.Length Then
                        cnt3 = EventStatStringTbl.Length - 1
                    End If

                    strng = EventStatStringTbl(cnt3)
                    strng = strng.Trim
                    ' Output state for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_State").Value = strng

                    ' --------------------------------------------------------------------------

                    DqYr = EvntReadBuf(WrkIdx + 4)                                                      'GVolL1L2
                    strng = String.Format("L1 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 5)                                                      'GVolL2L3
                    strng &= String.Format("L2 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 6)                                                      'GVolL3L1
                    strng &= String.Format("L3 : {0:000} V", DqYr)
                    ' Output strng for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GVolt").Value = strng

                    ' -------------------------------------------------------------------------- 

                    DqYr = EvntReadBuf(WrkIdx + 7)                                                      'GCurL1
                    strng = String.Format("L1 : {0:0000} A", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 8)                                                      'GCurL2
                    strng &= String.Format("L2 : {0:0000} A", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 9)                                                      'GCurL3
                    strng &= String.Format("L3 : {0:0000} A", DqYr)
                    ' Output strng for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GCur").Value = strng

                    ' -------------------------------------------------------------------------- 

                    DqYr = EvntReadBuf(WrkIdx + 10)
                    ' The low byte of word 10 is the power factor in hundredths, read as a signed
                    ' byte: &HA0 is -96 and shows "-0.96". Positive values are capped at
                    ' MBPollTimeMin, and values below -100 show as -1.00. Any exception here shows
                    ' "0.00" and decoding goes on.
                    Try
                        cnt3 = Convert.ToByte(DqYr Mod 256)
                        If (cnt3 < &H80) Then
                            If cnt3 > MBPollTimeMin Then
                                cnt3 = MBPollTimeMin
                            End If
                            SByt = cnt3
                        Else
                            If cnt3 - &H100 < -100 Then
                                cnt3 = 156
                            End If
                            SByt = cnt3 - &H100
                        End If
                        ' Gpf
                        strng = String.Format("{0:0.00}", SByt / 100)
                        ' Output strng for Event #cnt2
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GPf").Value = strng
                    Catch ex As Exception
                        Dim xw As Boolean = False

                        If xw Then
                            MessageBox.Show(ex.ToString(), "RAINBOW", MessageBoxButtons.OK)
                        End If
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GPf").Value = "0.00"
                    End Try


                    '-------------------------------------------------------------------------

                    ' -----> Frequence
                    cnt3 = (DqYr >> 8) And &HFF
                    DqYr = EvntReadBuf(WrkIdx + 11)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    strng = String.Format("{0:00.0} Hz", (cnt3 \ 10) / 10)
                    ' Output frequence for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GFrq").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Hp
                    cnt3 = (DqYr >> 8) And &HFF
                    If cnt3 = 255 Then
                        strng = ".... Bar" & vbCrLf
                        strng &= ".... Psi"
                    Else
                        strng = String.Format("{0:00.0} Bar", (cnt3 / 10.0)) & vbCrLf
                        strng &= String.Format("{0:000.0} Psi", ((cnt3 * 14.503795) / 10.0))
                    End If
                    ' Output Hp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_OilPrs").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tmp 
                    DqYr = EvntReadBuf(WrkIdx + 12)
                    ' Each byte temperature counts 2 °C steps, and &H7F means no reading.
                    ' Fahrenheit uses integer math, cnt3 * 18 \ 10 + 32, so a raw 45 gives 90 °C
                    ' and 194 °F.
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> FlLvl

                    cnt3 = (DqYr >> 8) And &HFF
                    If cnt3 = 255 Then
                        strng = ".... %"
                    Else
                        strng = String.Format("{0:00} %", cnt3)
                    End If

                    ' Output Fuel Level for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_FlLvl").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tmh 
                    DqYr = EvntReadBuf(WrkIdx + 13)
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_OilTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> EngSpd
                    cnt3 = (DqYr >> 8) And &HFF
                    DqYr = EvntReadBuf(WrkIdx + 14)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    strng = String.Format("{0:0000} Rpm", cnt3)
                    ' Output Rpm for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngSpd").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> BatVolt
                    cnt3 = (DqYr >> 8) And &HFF
                    DqYr = EvntReadBuf(WrkIdx + 15)
                    cnt3 = cnt3 + ((DqYr << 8) And &HFF00)
                    strng = String.Format("{0:00.0} Vdc", (cnt3 \ 10) / 10)
                    ' Output BatVolt for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_BatVolt").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> ChrgVlt
                    cnt3 = (DqYr >> 8) And &HFF
                    strng = String.Format("{0:00.0} Vdc", CDbl(cnt3))
                    ' Output ChrgVlt for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_ChrgVlt").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> Tma 
                    DqYr = EvntReadBuf(WrkIdx + 16)
                    SByt = CSByte(((DqYr And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_CnpyTemp").Value = strng

                    ' The high byte of word 16 is ambient temperature, with the same encoding as
                    ' the canopy temperature in the low byte.
                    SByt = CSByte((((DqYr >> 8) And &HFF) Xor &H80) - &H80)
                    If SByt = &H7F Then
                        strng = ".... °C" & vbCrLf
                        strng &= ".... °F"
                    Else
                        cnt3 = SByt * 2
                        strng = String.Format("{0:000} °C", cnt3) & vbCrLf
                        strng &= String.Format("{0:000} °F", ((cnt3 * 18) \ 10) + 32)
                    End If

                    ' Output Temp for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AmbTemp").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> GPw
                    DqYr = EvntReadBuf(WrkIdx + 17)
                    ' Generator power is a signed 16-bit value, so &HFFF6 shows -0010 kW.
                    If (DqYr And &H8000) <> 0 Then
                        DqYr -= &H10000
                    End If
                    strng = String.Format("{0:0000} kW", DqYr)
                    ' Output GPw for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_GWatt").Value = strng

                    '-------------------------------------------------------------------------

                    ' -----> MainsVolt

                    DqYr = EvntReadBuf(WrkIdx + 20)                                                      'MVolL1L2
                    ' Words 18, 19 and 24 are not decoded. The mains line voltages are words 20 to
                    ' 22.
                    strng = String.Format("L1 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 21)                                                      'MVolL2L3
                    strng &= String.Format("L2 : {0:000} V", DqYr) & vbCrLf

                    DqYr = EvntReadBuf(WrkIdx + 22)                                                      'MVolL3L1
                    strng &= String.Format("L3 : {0:000} V", DqYr)

                    ' Output strng for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_MVolt").Value = strng
                    ' -------------------------------------------------------------------------- 

                    DqYr = EvntReadBuf(WrkIdx + 23)
                    ' Mains frequency uses the whole of word 23 in hundredths of a hertz,
                    ' truncated to tenths like the generator frequency.
                    strng = String.Format("{0:00.0} Hz", (DqYr \ 10) / 10)    'Mains Frequency
                    ' Output Mains Frequency for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_MFrq").Value = strng

                    ' SPN
                    DqYr = ((EvntReadBuf(WrkIdx + 26) And &HFF) << 8) + ((EvntReadBuf(WrkIdx + 25) >> 8) And &HFF)
                    ' The SPN is 16 bits: the low byte of word 26 is the high part and the high
                    ' byte of word 25 is the low part. The FMI that follows is the high byte of
                    ' word 26.
                    strng = String.Format("{0:00000}", DqYr)
                    ' Output SPN for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_SPN").Value = strng

                    ' ----------------
                    ' FMI 
                    DqYr = (EvntReadBuf(WrkIdx + 26) >> 8) And &HFF
                    strng = String.Format("{0:000}", DqYr)
                    ' Output FMI for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_FMI").Value = strng

                    ' -------------------------------------------------------------------------- 
                    DqYr = EvntReadBuf(WrkIdx + 27)
                    ' Word 27 is air differential pressure in tenths of a kPa. 253 shows 25.3 kPa,
                    ' 0.253 Bar and 3.669 Psi (1 kPa = 0.01 bar = 0.145 psi).
                    C = (DqYr / 10.0)
                    strng = String.Format("{0:0.000} Bar", C * 0.01) & vbCrLf
                    strng &= String.Format("{0:0.000} Psi", C * 0.145) & vbCrLf
                    strng &= String.Format("{0:0.0} kPa", C)

                    ' Output air differential pressure for Event #cnt2
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AirDifPrs").Value = strng


                    '--------------
                    ' Air Intake Temperature_AmbientAirTemp

                    DqYr = EvntReadBuf(WrkIdx + 28)

                    ' Words 28 and 29 are whole degrees Celsius, not the 2 °C steps used by the
                    ' byte temperatures.
                    strng = String.Format("{0:000} °C", DqYr) & vbCrLf
                    strng &= String.Format("{0:000} °F", ((DqYr * 18) \ 10) + 32)


                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_AmbAirTemp").Value = strng


                    '--------------
                    ' Exhaust Gas Temperature
                    DqYr = EvntReadBuf(WrkIdx + 29)

                    strng = String.Format("{0:000} °C", DqYr) & vbCrLf
                    strng &= String.Format("{0:000} °F", ((DqYr * 18) \ 10) + 32)


                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_ExGasTemp").Value = strng


                    ' ---------------------                                                                            Data[30 + 31]: RunHr
                    Wrk_uint64_1 = 0
                    ' Run hours are a 32-bit count in hundredths of an hour, with word 31 high and
                    ' word 30 low. For example, 1 and &H86A0 give 100000, shown as 01000.0 hr.
                    Wrk_uint64_1 = EvntReadBuf(WrkIdx + 31) * &H10000 + EvntReadBuf(WrkIdx + 30)
                    strng = String.Format("{0:00000.0} hr", (Wrk_uint64_1 / 100D))

                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_EngRunHours").Value = strng
                    ' -------------------------------------------------------------------------- 

                Else

                    ' Event's string is empty
                    strng = languageDict("EventRecordEmpty")
                    DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells("DtGrd_Col_Event").Value = strng

                    ' An empty record fills every column from index 2 on with "....", which
                    ' overwrites values left from an earlier fill.
                    For cnt3 = 2 To DtGrdVw_Event.ColumnCount - 1
                        DtGrdVw_Event.Rows(EvntNumOffs + cnt2).Cells(cnt3).Value = "...."
                    Next cnt3


                    If (cnt2 = &H2) Then
                        WrkIdx = 3
                    End If

                End If

            Next cnt2
        Catch ex As Exception
            Dim xw As Boolean = False

            If xw Then
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Shows each sender's function, as GetSndINConfigType found it, on the analog input page.
    ''' </summary>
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

    ''' <summary>
    ''' Table values are in tenths. For example, minimum 0 and maximum 1000 give HighAlrm 0.3-100.0,
    ''' HighWarn 0.2-99.9, LowWarn 0.1-99.8 and LowAlrm 0.0-99.7. The one-step stagger keeps each
    ''' limit one step clear of its neighbour at both ends of the range.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)

        Dim MinVal As Short
        Dim MinFValBound As Decimal = 0D
        Dim MinValBound As Integer = 0

        Dim MaxVal As Short
        Dim MaxFValBound As Decimal = 0D
        Dim MaxValBound As Integer = 0

        Try

            MinValBound = 0
            MinFValBound = 0D
            MinVal = MinValFnc(SndTable, SndIx)
            ' Raw tenths are kept per sensor index. An index other than 0-2 still updates these
            ' buffers but changes no controls.
            SndMinValBuf(SndIx) = MinVal
            MinValBound = MinVal
            ' "/" gives a Double, so -15 becomes -1.5 before CDec turns it into a Decimal.
            MinFValBound = CDec(MinVal / 10)

            MaxValBound = 0
            MaxFValBound = 0D
            MaxVal = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = MaxVal
            MaxValBound = MaxVal
            MaxFValBound = CDec(MaxVal / 10)

            Select Case (SndIx)

                Case 0
                    ' Maximum is set before Minimum. Windows Forms pulls Minimum and Value into
                    ' range when Maximum drops below them, and raises Maximum when a new Minimum
                    ' exceeds it. The final ranges therefore match the assignments only while
                    ' MaxVal - MinVal is at least 3.
                    NumUpDwn_HighAlrm_Snd1.Maximum = MaxFValBound
                    NumUpDwn_HighWarn_Snd1.Maximum = MaxFValBound - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = MaxFValBound - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = MaxFValBound - 0.3D

                    TrckBr_HighAlrm_Snd1.Maximum = MaxValBound
                    TrckBr_HighWarn_Snd1.Maximum = MaxValBound - 1
                    TrckBr_LowWarn_Snd1.Maximum = MaxValBound - 2
                    TrckBr_LowAlrm_Snd1.Maximum = MaxValBound - 3

                    NumUpDwn_HighAlrm_Snd1.Minimum = MinFValBound + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = MinFValBound + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = MinFValBound + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = MinFValBound

                    TrckBr_HighAlrm_Snd1.Minimum = MinValBound + 3
                    TrckBr_HighWarn_Snd1.Minimum = MinValBound + 2
                    TrckBr_LowWarn_Snd1.Minimum = MinValBound + 1
                    TrckBr_LowAlrm_Snd1.Minimum = MinValBound


                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = MaxFValBound
                    NumUpDwn_HighWarn_Snd2.Maximum = MaxFValBound - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = MaxFValBound - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = MaxFValBound - 0.3D

                    TrckBr_HighAlrm_Snd2.Maximum = MaxValBound
                    TrckBr_HighWarn_Snd2.Maximum = MaxValBound - 1
                    TrckBr_LowWarn_Snd2.Maximum = MaxValBound - 2
                    TrckBr_LowAlrm_Snd2.Maximum = MaxValBound - 3

                    NumUpDwn_HighAlrm_Snd2.Minimum = MinFValBound + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = MinFValBound + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = MinFValBound + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = MinFValBound

                    TrckBr_HighAlrm_Snd2.Minimum = MinValBound + 3
                    TrckBr_HighWarn_Snd2.Minimum = MinValBound + 2
                    TrckBr_LowWarn_Snd2.Minimum = MinValBound + 1
                    TrckBr_LowAlrm_Snd2.Minimum = MinValBound

                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = MaxFValBound
                    NumUpDwn_HighWarn_Snd3.Maximum = MaxFValBound - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = MaxFValBound - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = MaxFValBound - 0.3D

                    TrckBr_HighAlrm_Snd3.Maximum = MaxValBound
                    TrckBr_HighWarn_Snd3.Maximum = MaxValBound - 1
                    TrckBr_LowWarn_Snd3.Maximum = MaxValBound - 2
                    TrckBr_LowAlrm_Snd3.Maximum = MaxValBound - 3

                    NumUpDwn_HighAlrm_Snd3.Minimum = MinFValBound + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = MinFValBound + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = MinFValBound + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = MinFValBound

                    TrckBr_HighAlrm_Snd3.Minimum = MinValBound + 3
                    TrckBr_HighWarn_Snd3.Minimum = MinValBound + 2
                    TrckBr_LowWarn_Snd3.Minimum = MinValBound + 1
                    TrckBr_LowAlrm_Snd3.Minimum = MinValBound

            End Select

        Catch ex As Exception
            If (False) Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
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

    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)

        Try

            If (Sts) Then
                ' Each block is 128 registers and its checksum sits at offset 1. Block k (0-14)
                ' uses register 1 + 128k and ChckSumBuf(k + 1), so k = 3 gives register 385 and
                ' ChckSumBuf(4). MBWrRegBuf needs at least 1794 elements.
                MBWrRegBuf(1) = ChckSumBuf(1)           'Snd1-ChckSum
                MBWrRegBuf(129) = ChckSumBuf(2)         'Snd2-ChckSum
                MBWrRegBuf(257) = ChckSumBuf(3)         'Snd3-ChckSum
                MBWrRegBuf(385) = ChckSumBuf(4)         'Re01-ChckSum
                MBWrRegBuf(513) = ChckSumBuf(5)         'Re22-ChckSum
                MBWrRegBuf(641) = ChckSumBuf(6)         'Re33-ChckSum
                MBWrRegBuf(769) = ChckSumBuf(7)
                MBWrRegBuf(897) = ChckSumBuf(8)         'CMOD-ChckSum
                MBWrRegBuf(1025) = ChckSumBuf(9)        'ANTHA-ChckSum
                MBWrRegBuf(1153) = ChckSumBuf(10)       'ANTPAR-ChckSum
                MBWrRegBuf(1281) = ChckSumBuf(11)       'Acknowledgement-ChckSum
                MBWrRegBuf(1409) = ChckSumBuf(12)
                MBWrRegBuf(1537) = ChckSumBuf(13)       'Reset-ChckSum
                MBWrRegBuf(1665) = ChckSumBuf(14)       'Test-ChckSum
                MBWrRegBuf(1793) = ChckSumBuf(15)       'General-ChckSum
            Else
                ' Clears the same 15 registers, so both branches must list the same addresses.
                MBWrRegBuf(1) = 0           'Snd1-ChckSum
                MBWrRegBuf(129) = 0         'Snd2-ChckSum
                MBWrRegBuf(257) = 0         'Snd3-ChckSum
                MBWrRegBuf(385) = 0         'Re01-ChckSum
                MBWrRegBuf(513) = 0         'Re22-ChckSum
                MBWrRegBuf(641) = 0         'Re33-ChckSum
                MBWrRegBuf(769) = 0
                MBWrRegBuf(897) = 0         'CMOD-ChckSum
                MBWrRegBuf(1025) = 0        'ANTHA-ChckSum
                MBWrRegBuf(1153) = 0        'ANTPAR-ChckSum
                MBWrRegBuf(1281) = 0        'Acknowledgement-ChckSum
                MBWrRegBuf(1409) = 0
                MBWrRegBuf(1537) = 0        'Reset-ChckSum
                MBWrRegBuf(1665) = 0        'Test-ChckSum
                MBWrRegBuf(1793) = 0        'General-ChckSum
            End If

        Catch ex As Exception
            If (False) Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Private Function StrToChr(ByVal LcdStr As String) As Byte()

        Try
            Dim i As Integer
            Dim Temp As Byte
            ' For an empty string the bounds are 0 to -1, which gives an empty array. A character
            ' whose Asc code does not fit a Byte throws, and the catch then returns a zero-filled
            ' array of the same length. Nothing as input throws inside the catch as well, so
            ' callers must pass a string.
            Dim Buffer(LcdStr.Length - 1) As Byte

            For i = 1 To LcdStr.Length
                ' Asc uses the current ANSI code page, so the byte for a non-ASCII character
                ' depends on the system locale.
                Temp = Asc(Mid(LcdStr, i, 1))
                Buffer(i - 1) = Temp
            Next

            StrToChr = Buffer
        Catch ex As Exception
            If (False) Then MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Dim Buffer(LcdStr.Length - 1) As Byte
            StrToChr = Buffer
        End Try

    End Function

    Private Sub UploadUserOutputs()

        Try

            ' The write is skipped while not connected.
            If ConnectStatus Then
                SetUserOutputs(btnClckUserOutputsIdx)
            End If

        Catch ex As Exception
            If False Then
                MsgBox("UploadUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub UserOutputs_ReadFromDevice()

        Dim retErr As Short
        Dim bitstatus As UInt16
        Dim indx As Integer

        Try

            ' Register &H2BCC holds one bit per user output, bit n for output n+1. The value is
            ' also kept in GlobalUserOutputState, which SetUserOutputs reads when building its
            ' write.
            SetMBVars(&H2BCC, 1, 1)
            retErr = Glb_ReadHoldingRegister()

            If retErr > 0 Then
                bitstatus = MBRdRegBuf(0)
                GlobalUserOutputState = MBRdRegBuf(0)

                For indx = 0 To 15
                    If (((bitstatus >> (indx And &HF)) And &H1) > 0) Then

                        ' An output with no matching PctBx control is skipped, because
                        ' SelectUserOutputsControls finds nothing to set.
                        SelectUserOutputsControls("PctBx_UserOutputs_", indx + 1, 1)
                    Else
                        SelectUserOutputsControls("PctBx_UserOutputs_", indx + 1, 0)
                    End If
                Next indx

            End If

        Catch ex As Exception
            If False Then
                MsgBox("UserOutputs_ReadFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Sequence is unlock, then the 32-bit value into registers 3072-3073, then &amp;HAAAA to Addr.
    ''' Each step runs only if the previous one returned 1. With no Try here, exceptions reach the
    ''' caller, unlike the run-hours variant, which returns False.
    ''' </summary>
    Private Function WriteMainsCounters(ByVal Addr As UShort, ByVal value As UInt32) As Boolean
        '############################# Unlock device Config write access
        Dim retVal As Integer = UnLockDevCnfgWrPassWord()
        If retVal = 1 Then
            ' The low word goes in buffer slot 0 and the high word in slot 1. For 70000 (&H11170),
            ' slot 1 = 1 and slot 0 = &H1170 (4464).
            MBWrRegBuf(1) = CUShort((value >> 16) And &HFFFFL)
            MBWrRegBuf(0) = CUShort(value And &HFFFFL)
            SetMBVars(3072, 2, 1)
            retVal = Glb_WriteMultiRegister()
            If retVal = 1 Then
                MBRegisterDataVar = &HAAAA
                SetMBVars(Addr, 1, 1)
                retVal = Glb_WriteSingleRegister()
                If retVal = 1 Then
                    Return True
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' The DigINParam word for the input is decoded to find its function. Input numbers outside
    ''' 0..43 match no Case.
    ''' </summary>
    Private Function CheckDigitalInputScadaName(ByVal InputNumber As Int32) As String
        Dim DigInStr As String = ""
        Dim tmpDataWord As UInt16
        Dim tmpDINDataPars As INDataPars
        tmpDataWord = CnfgIOPrm.DigINParam(InputNumber)
        tmpDINDataPars = ParseInputData(tmpDataWord)
        ' A function code of 0 is the user-function case.
        If tmpDINDataPars.InpFunc = 0 Then
            Select Case InputNumber
                Case 0
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN01Str)
                Case 1
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN02Str)
                Case 2
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN03Str)
                Case 3
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN04Str)
                Case 4
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN05Str)
                Case 5
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN06Str)
                Case 6
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN07Str)
                Case 7
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN08Str)
                Case 8
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN09Str)
                Case 9
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN10Str)
                Case 10
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN11Str)
                Case 11
                    DigInStr = ChrToStr(CnfgInStr1Prm.DigIN12Str)
                Case 12
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN13Str)
                Case 13
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN14Str)
                Case 14
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN15Str)
                Case 15
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN16Str)
                Case 16
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN17Str)
                Case 17
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN18Str)
                Case 18
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN19Str)
                Case 19
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN20Str)
                Case 20
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN21Str)
                Case 21
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN22Str)
                Case 22
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN23Str)
                Case 23
                    DigInStr = ChrToStr(CnfgInStr2Prm.DigIN24Str)
                Case 24
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN25Str)
                Case 25
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN26Str)
                Case 26
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN27Str)
                Case 27
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN28Str)
                Case 28
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN29Str)
                Case 29
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN30Str)
                Case 30
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN31Str)
                Case 31
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN32Str)
                Case 32
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN33Str)
                Case 33
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN34Str)
                Case 34
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN35Str)
                Case 35
                    DigInStr = ChrToStr(CnfgInStr3Prm.DigIN36Str)
                Case 36
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN37Str)
                Case 37
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN38Str)
                Case 38
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN39Str)
                Case 39
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN40Str)
                Case 40
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN41Str)
                Case 41
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN42Str)
                Case 42
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN43Str)
                Case 43
                    DigInStr = ChrToStr(CnfgInStr4Prm.DigIN44Str)
            End Select
            If DigInStr.Trim = "" Then DigInStr = "User Function"
        Else
            ' For any other code, the default text for that function is used, trimmed of padding.
            DigInStr = DigINDefStr(tmpDINDataPars.InpFunc)
            DigInStr = DigInStr.Trim
        End If
        Return DigInStr
    End Function

    ''' <summary>
    ''' Names are stored in four blocks of 12: Str1 holds inputs 0..11, Str2 holds 12..23, Str3
    ''' holds 24..35 and Str4 holds 36..43. Any other number returns an empty string.
    ''' </summary>
    Private Function DigitalInputNames(ByVal InputNo As Integer) As String
        Dim EvRecTxt As String = ""

        Select Case InputNo
            Case 0
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN01Str)
            Case 1
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN02Str)
            Case 2
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN03Str)
            Case 3
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN04Str)
            Case 4
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN05Str)
            Case 5
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN06Str)
            Case 6
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN07Str)
            Case 7
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN08Str)
            Case 8
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN09Str)
            Case 9
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN10Str)
            Case 10
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN11Str)
            Case 11
                EvRecTxt = ChrToStr(CnfgInStr1Prm.DigIN12Str)
            Case 12
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN13Str)
            Case 13
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN14Str)
            Case 14
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN15Str)
            Case 15
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN16Str)
            Case 16
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN17Str)
            Case 17
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN18Str)
            Case 18
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN19Str)
            Case 19
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN20Str)
            Case 20
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN21Str)
            Case 21
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN22Str)
            Case 22
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN23Str)
            Case 23
                EvRecTxt = ChrToStr(CnfgInStr2Prm.DigIN24Str)
            Case 24
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN25Str)
            Case 25
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN26Str)
            Case 26
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN27Str)
            Case 27
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN28Str)
            Case 28
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN29Str)
            Case 29
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN30Str)
            Case 30
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN31Str)
            Case 31
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN32Str)
            Case 32
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN33Str)
            Case 33
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN34Str)
            Case 34
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN35Str)
            Case 35
                EvRecTxt = ChrToStr(CnfgInStr3Prm.DigIN36Str)
            Case 36
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN37Str)
            Case 37
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN38Str)
            Case 38
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN39Str)
            Case 39
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN40Str)
            Case 40
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN41Str)
            Case 41
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN42Str)
            Case 42
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN43Str)
            Case 43
                EvRecTxt = ChrToStr(CnfgInStr4Prm.DigIN44Str)
        End Select

        Return EvRecTxt
    End Function

    ''' <summary>
    ''' Maps an event-record code to a name. Codes 0..43 are input numbers. &amp;H101..&amp;H12B and
    ''' &amp;H201..&amp;H22B carry the input number in the low byte, so &amp;H105 gives input 5. Any
    ''' other code is alarm text chosen by its low byte, so &amp;H305 gives alarm 5.
    ''' </summary>
    Private Function EventRecordsInputFunctionTest(ByVal tmpRecordCode As Integer) As String
        Dim RetString As String
        Dim tmpStsFound As Boolean = False
        Dim tmpStsLine As Integer = 0
        Dim tmpDataWord As UInt16
        Dim tmpDINDataPars As INDataPars

        RetString = ""

        If tmpRecordCode < 44 Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode
        ElseIf tmpRecordCode > &H100 And tmpRecordCode < &H12C Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode - &H100
        ElseIf tmpRecordCode > &H200 And tmpRecordCode < &H22C Then
            tmpStsFound = True
            tmpStsLine = tmpRecordCode - &H200
        End If

        If tmpStsFound Then
            tmpDataWord = CnfgIOPrm.DigINParam(tmpStsLine)
            tmpDINDataPars = ParseInputData(tmpDataWord)
            ' Same naming rule as CheckDigitalInputScadaName: function 0 uses the configured input
            ' name, any other code uses the default function text.
            If tmpDINDataPars.InpFunc = 0 Then
                RetString += DigitalInputNames(tmpStsLine)
            Else
                RetString += DigINDefStr(tmpDINDataPars.InpFunc).ToString.Trim
            End If
        Else
            RetString += AlarmDefStr_D100(tmpRecordCode Mod &H100).Trim
        End If
        Return RetString
    End Function

    Public Sub SelectUserOutputsControls(ByVal type As String, ByVal index As Integer, ByVal state As Integer)
        Dim ctrl As Control
        Dim strngCollect As String
        Dim ctrlstr As String

        For Each ctrl In TblLayout_UserOutputs.Controls
            If (ctrl.Name.ToString.Contains(type)) Then
                strngCollect = type
                strngCollect += index.ToString
                ctrlstr = ctrl.Name.ToString
                ' The full-name comparison keeps PctBx_UserOutputs_1 from also matching
                ' PctBx_UserOutputs_10 through Contains.
                If (strngCollect = ctrlstr) Then
                    Set_UserOutputsState(state, ctrl)
                    Exit Sub
                End If
            End If
        Next

    End Sub

    Public Sub SetUserOutputs(ByVal index As Integer)
        Dim retErr As Integer
        Dim Wrk_UserOutputState As Integer
        Dim Wrk_index As UInt16
        Dim tmpInt As Integer

        Try
            ' The index is 1-based. Bit index-1 of the last state read from the device decides
            ' whether bit 15 is set in the value sent to &H2009, so output 2 with its bit on sends
            ' &H8002.
            Wrk_UserOutputState = GlobalUserOutputState And (1 << (index - 1))
            Wrk_index = Convert.ToUInt16(index)
            If Wrk_UserOutputState > 0 Then
                Wrk_index = Wrk_index Or &H8000
            Else
                Wrk_index = Wrk_index Or &H0
            End If

            retErr = 0

            MBRegisterDataVar = Wrk_index
            SetMBVars(&H2009, 1, 1)
            retErr = Glb_WriteSingleRegister()

            If retErr = 1 Then
                tmpInt = 0
            End If

        Catch ex As Exception
            If False Then
                MsgBox("SetUserOutputs() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Public Sub Set_UserOutputsState(ByVal State As Integer, ByRef cntrl As Control)
        Try

            If (State > 0) Then
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOn
            Else
                cntrl.BackgroundImage = My.Resources.YlwLedYlwOff
            End If

        Catch ex As Exception
            If False Then
                MsgBox("Set_UserOutputsState() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub Btn_UserOutputs_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Btn_UserOutputs_1.Click, Btn_UserOutputs_2.Click, Btn_UserOutputs_3.Click

        Try

            btnUserOutputClick(CType(sender, Button))

        Catch ex As Exception
            If False Then
                MessageBox.Show("Btn_UserOutputs_Click() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            ' Clearing the flags keeps a failed click from leaving a request queued.
            RequestPending = False
            FastRqstRspns = False
        End Try

    End Sub

    Private Sub btnUserOutputClick(ByVal btnClickedUserOutput As Button)
        Dim index As Integer
        Dim strinfindx As String

        Try

            ' The digits after the 16-character name prefix become btnClckUserOutputsIdx. A suffix
            ' that does not parse gives 0, and a shorter name keeps the previous index.
            If btnClickedUserOutput.Name.ToString.Length > 16 Then
                strinfindx = btnClickedUserOutput.Name.ToString.Substring(16, btnClickedUserOutput.Name.ToString.Length - 16)
                index = 0
                Integer.TryParse(strinfindx, index)
                btnClckUserOutputsIdx = index
            End If

            ' Nothing is written here. RequestType 17 with RequestPending queues the write, which
            ' UploadUserOutputs later sends using btnClckUserOutputsIdx.
            RequestType = 17
            RequestPending = True
            FastRqstRspns = True

        Catch ex As Exception
            If False Then
                MessageBox.Show("btnUserOutputClick() --> " & vbCrLf & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Stop)
            End If
            RequestPending = False
            FastRqstRspns = False
        End Try

    End Sub

    Public Sub Update_UserOutputsNames(ByVal sender As Object, ByVal e As System.EventArgs) Handles lbl_UserOutputs_1.Click, lbl_UserOutputs_2.Click, lbl_UserOutputs_3.Click
        Try

            UserOutputsLabel_updateNames()

        Catch ex As Exception
            If False Then
                MsgBox("Update_UserOutputsNames() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    Private Sub UserOutputs_SetLabelNames(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lbl_UserOutputs_1.MouseDoubleClick, lbl_UserOutputs_2.MouseDoubleClick, lbl_UserOutputs_3.MouseDoubleClick
        Dim ctrl As Control
        Dim index As Integer
        Dim strinfindx As String
        Dim strng As String


        Try

            ctrl = CType(sender, Control)
            ' The control names share a 16-character prefix, so the rest is the output number. A
            ' suffix that does not parse gives 0, and then no setting changes.
            If ctrl.Name.Length > 16 Then
                strinfindx = ctrl.Name.ToString.Substring(16, ctrl.Name.ToString.Length - 16)
                index = 0
                Integer.TryParse(strinfindx, index)

                ' Cancel in InputBox returns an empty string, and then nothing is stored.
                strng = InputBox(languageDict("UserOutputName"), "Rainbow Plus")
                If String.IsNullOrEmpty(strng) Then Exit Try

                Select Case index
                    Case 1
                        My.Settings.UserRelay1 = strng

                    Case 2
                        My.Settings.UserRelay2 = strng

                    Case 3
                        My.Settings.UserRelay3 = strng

                    Case 4
                        My.Settings.UserRelay4 = strng

                    Case 5
                        My.Settings.UserRelay5 = strng

                    Case 6
                        My.Settings.UserRelay6 = strng

                    Case 7
                        My.Settings.UserRelay7 = strng

                    Case 8
                        My.Settings.UserRelay8 = strng

                    Case 9
                        My.Settings.UserRelay9 = strng

                    Case 10
                        My.Settings.UserRelay10 = strng

                    Case 11
                        My.Settings.UserRelay11 = strng

                    Case 12
                        My.Settings.UserRelay12 = strng

                    Case 13
                        My.Settings.UserRelay13 = strng

                    Case 14
                        My.Settings.UserRelay14 = strng

                    Case 15
                        My.Settings.UserRelay15 = strng

                    Case 16
                        My.Settings.UserRelay16 = strng

                End Select
            End If
            UserOutputsLabel_updateNames()
        Catch ex As Exception
            If False Then
                MsgBox("UserOutputs_SetLabelNames() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Only the first three names are shown, though the settings hold sixteen.
    ''' </summary>
    Public Sub UserOutputsLabel_updateNames()
        lbl_UserOutputs_1.Text = My.Settings.UserRelay1
        lbl_UserOutputs_2.Text = My.Settings.UserRelay2
        lbl_UserOutputs_3.Text = My.Settings.UserRelay3
    End Sub

    Private Sub UploadLogoToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UploadLogoToolStripMenuItem.Click
        MBVariable.FrmLogo = New frmLogo()
        MBVariable.FrmLogo.ShowDialog()
    End Sub

    Private Sub btn_EngineRunHours_write_Click(sender As System.Object, e As System.EventArgs) Handles btn_EngineRunHours_write.Click
        Dim EgnRnhours As UInt32
        Dim strng As String

        Try
            EgnRnhours = 0

            strng = InputBox(languageDict("SetEngineRunHours") & " :", "Rainbow Plus")

            ' Non-numeric input gets message 4, and numbers outside the UInt32 range get message
            ' 3.
            If IsNumeric(strng) Then
                If IsUint32(strng) Then
                    UInt32.TryParse(strng, EgnRnhours)

                    If WriteEngineRunHoursUint32(EgnRnhours) Then
                        MsgBox(languageDict("CntrsSetClearMsg1"))
                    Else
                        MsgBox(languageDict("CntrsSetClearMsg2"))
                    End If
                Else
                    MsgBox(languageDict("CntrsSetClearMsg3"))
                End If
            Else
                MsgBox(languageDict("CntrsSetClearMsg4"))
            End If

        Catch ex As Exception

        End Try
    End Sub

    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(sender As System.Object, e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        ' TrackBar.Scroll is raised only by user input, not by setting Value in code, so these two
        ' handlers do not call each other endlessly.
        If AllEvntEnb Then nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(sender As System.Object, e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub

    Private Sub TrVw_MainScd_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainScd.AfterSelect
        ' Root node k stands for scada page k, as TbCntrl_AllViewScd_SelectedIndexChanged selects node k for page k.
        If e.Node.Parent Is Nothing AndAlso e.Node.Index < TbCntrl_AllViewScd.TabPages.Count Then TbCntrl_AllViewScd.SelectTab(e.Node.Index)
    End Sub

    Private Sub TrVw_MainConfig_AfterSelect(sender As Object, e As TreeViewEventArgs) Handles TrVw_MainConfig.AfterSelect
        RefreshTrVwCnfg(e.Node.Name)
    End Sub

    ''' <summary>
    ''' Same unlock, value and &amp;HAAAA sequence as WriteMainsCounters, with register 8216 as the
    ''' target. Every failure, including an exception, returns False.
    ''' </summary>
    Private Function WriteEngineRunHoursUint32(ByVal Hours As UInt32) As Boolean
        Try
            Dim retVal As Integer = UnLockDevCnfgWrPassWord()
            If retVal = 1 Then
                MBWrRegBuf(1) = CUShort((Hours >> 16) And &HFFFFL)
                MBWrRegBuf(0) = CUShort(Hours And &HFFFFL)
                SetMBVars(3072, 2, 1)
                retVal = Glb_WriteMultiRegister()
                If retVal = 1 Then
                    MBRegisterDataVar = &HAAAA
                    SetMBVars(8216, 1, 1)
                    If Glb_WriteSingleRegister() = 1 Then
                        Return True
                    Else
                        Return False
                    End If
                Else
                    Return False
                End If
            Else
                Return False
            End If
        Catch ex As Exception
            Return False
        End Try
    End Function

    Public Sub New()
        AllEvntEnb = False              'the designer sets values before their slider ranges; Main_Load enables the events
        ' This call is required by the designer.
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Sizes the window's buffers, creates its records and timers, builds its shadow labels and
    ''' either loads the file chosen offline or connects, as the sibling windows' Load does.
    ''' </summary>
    Private Sub Main_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Buffers, sized from the loops and register counts that index them.
        ReDim CalcShdLbl(164), CounterShdLbl(21), ScdRdBuffer(&HDC), UsrPgPrmIxBuf(11), UsrPgSdwLblIx(11), DevicePswrdBuf(2), ChckSumBuf(15)
        ReDim InCnfgPar(44), OutCnfgPar(44), SndCnfgPar(7), DigINSts(43), DigOUTSts(39), ScopeData(99), CounterData(21), CntrsEngSrvVisual(2), AlarmIxTbl(2, 255)
        ReDim InCnfgStrTbl(43, 6), OutCnfgStrTbl(39), SndCnfgStrTbl(7, 8), SndUntStrTbl(7), SndScndUntStrTbl(7), SndTable(3, 15, 1), SndMaxValBuf(3), SndMinValBuf(3)
        ReDim EvntReadBuf(MaxEventNum * 32 - 1), LngReadBufTmp(8 * 2048 - 1), LngWriteBufTmp(8 * 2048 - 1), BSET(15), BCLR(15)
        For n As Integer = 0 To 15
            BSET(n) = CUShort(1 << n)
            BCLR(n) = CUShort(&HFFFF Xor (1 << n))
        Next
        ' Named by the DeviceType numbers FindDevice gives.
        DeviceTypNm = {"", "D700", "D500", "D300", "D100"}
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
        AlarmsStringForOutPuts = New List(Of String)
        ' The poll and the wait of Delay100ms run on these timers; their handlers are in the window.
        PollingTimer = New System.Windows.Forms.Timer With {.Interval = MBPollTimeMin}
        DelayTimer = New System.Windows.Forms.Timer With {.Interval = MBPollTimeMin}
        AddHandler PollingTimer.Tick, AddressOf PollingTimer_Tick
        AddHandler DelayTimer.Tick, AddressOf DelayTimer_Tick
        MainControlModule.PollingTimer = PollingTimer
        If MBVariable.workOfflineD500 = True Then DeviceType = deviceTypeWorkOffline

        ChangeComponentLanguage()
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
        InitPnlButton()
        MBVariable.AllEvntEnb = True
        MBVariable.FastRqstRspns = False
        UserOutputsLabel_updateNames()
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
            MBVariable.workOfflineD500 = False
        Else
            Remote_Connect()
        End If
    End Sub


End Class
End Namespace
