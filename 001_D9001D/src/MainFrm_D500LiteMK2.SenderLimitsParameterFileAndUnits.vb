' Derives per-sensor alarm and warning ranges from a sensor value table, labels their units, and
' handles the binary parameter file and the device connection settings. SetMaxValSndCntrl calls
' MinValFnc first and caches its result in SndMinValBuf, because MaxValFnc reads that cache.
' SetUnitLblStr and CnvrtUnitToUnitStr share a unit index: 0 is Bar/Psi, 1 is °C/°F and 2 is
' percent. PrmtrsSaveToPrm writes PrmTypInfo and a data buffer in the word order that
' PrmtrsLoadToPrm reads back. GetDevConStatus copies the connection controls into DevConStatus,
' and ResetDevConStatus restores them from it.
Imports System.IO
Imports System.Math
Imports System.Convert
Imports ModbusTCP
Imports System.Management
Imports System.Security.Permissions
Imports System.Net.Sockets
Imports System.Xml.Serialization


Namespace D9001D

Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets the ranges of the four threshold spinners and four trackbars of sensor 0, 1 or 2 from
    ''' its table column. Any other index still updates SndMinValBuf and SndMaxValBuf, but no
    ''' control changes.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Int32)
        Try
            Dim MnVlTmp As Int32 = 0
            Dim MnVlTmpDp As Decimal = 0.0
            ' The minimum must be computed and stored in SndMinValBuf before MaxValFnc runs,
            ' because MaxValFnc raises its result relative to that cached minimum.
            Dim MnVl As Short = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = MnVl
            MnVlTmp = MnVl
            ' The spinners work in tenths of the raw table units, so a raw value of 550 becomes
            ' 55.0. The trackbars keep the raw integers.
            MnVlTmpDp = CDec(MnVl / 10)
            Dim MxVlTmp As Int32 = 0
            Dim MxVlTmpDp As Decimal = 0.0
            Dim MxVl As Short = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = MxVl
            MxVlTmp = MxVl
            MxVlTmpDp = CDec(MxVl / 10)
            Select Case SndIx
                Case 0
                    ' The four maximums step down by one unit so each threshold can stay below the
                    ' one above it. For a raw maximum of 550, the high alarm tops out at 55.0, the
                    ' high warning at 54.9, the low warning at 54.8 and the low alarm at 54.7.
                    NumUpDwn_HighAlrm_Snd1.Maximum = MxVlTmpDp
                    NumUpDwn_HighWarn_Snd1.Maximum = MxVlTmpDp - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = MxVlTmpDp - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = MxVlTmpDp - 0.3D
                    TrckBr_HighAlrm_Snd1.Maximum = MxVlTmp
                    TrckBr_HighWarn_Snd1.Maximum = MxVlTmp - 1
                    TrckBr_LowWarn_Snd1.Maximum = MxVlTmp - 2
                    TrckBr_LowAlrm_Snd1.Maximum = MxVlTmp - 3

                    ' The minimums mirror the maximums and step up from the low alarm. For a
                    ' minimum of 0, the low alarm starts at 0.0 and the high alarm at 0.3 (raw 3
                    ' on its trackbar).
                    NumUpDwn_HighAlrm_Snd1.Minimum = MnVlTmpDp + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = MnVlTmpDp + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = MnVlTmpDp + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = MnVlTmpDp

                    TrckBr_HighAlrm_Snd1.Minimum = MnVlTmp + 3
                    TrckBr_HighWarn_Snd1.Minimum = MnVlTmp + 2
                    TrckBr_LowWarn_Snd1.Minimum = MnVlTmp + 1
                    TrckBr_LowAlrm_Snd1.Minimum = MnVlTmp

                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = MxVlTmpDp
                    NumUpDwn_HighWarn_Snd2.Maximum = MxVlTmpDp - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = MxVlTmpDp - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = MxVlTmpDp - 0.3D
                    TrckBr_HighAlrm_Snd2.Maximum = MxVlTmp
                    TrckBr_HighWarn_Snd2.Maximum = MxVlTmp - 1
                    TrckBr_LowWarn_Snd2.Maximum = MxVlTmp - 2
                    TrckBr_LowAlrm_Snd2.Maximum = MxVlTmp - 3

                    NumUpDwn_HighAlrm_Snd2.Minimum = MnVlTmpDp + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = MnVlTmpDp + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = MnVlTmpDp + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = MnVlTmpDp

                    TrckBr_HighAlrm_Snd2.Minimum = MnVlTmp + 3
                    TrckBr_HighWarn_Snd2.Minimum = MnVlTmp + 2
                    TrckBr_LowWarn_Snd2.Minimum = MnVlTmp + 1
                    TrckBr_LowAlrm_Snd2.Minimum = MnVlTmp

                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = MxVlTmpDp
                    NumUpDwn_HighWarn_Snd3.Maximum = MxVlTmpDp - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = MxVlTmpDp - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = MxVlTmpDp - 0.3D
                    TrckBr_HighAlrm_Snd3.Maximum = MxVlTmp
                    TrckBr_HighWarn_Snd3.Maximum = MxVlTmp - 1
                    TrckBr_LowWarn_Snd3.Maximum = MxVlTmp - 2
                    TrckBr_LowAlrm_Snd3.Maximum = MxVlTmp - 3

                    NumUpDwn_HighAlrm_Snd3.Minimum = MnVlTmpDp + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = MnVlTmpDp + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = MnVlTmpDp + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = MnVlTmpDp

                    TrckBr_HighAlrm_Snd3.Minimum = MnVlTmp + 3
                    TrckBr_HighWarn_Snd3.Minimum = MnVlTmp + 2
                    TrckBr_LowWarn_Snd3.Minimum = MnVlTmp + 1
                    TrckBr_LowAlrm_Snd3.Minimum = MnVlTmp

            End Select

        Catch ex As Exception
            ' Any exception leaves the remaining controls unchanged, and it is reported only when
            ' dbgbl is set.
            If dbgbl Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Picks the primary and secondary unit captions for one sensor's alarm labels by matching the
    ''' sensor type text against localized type names.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Int32, ByVal SndTyp As String)
        Try
            Dim PrYniLbl1 As String
            Dim PrYniLbl2 As String


            ' InStr returns a position, and any nonzero position counts as a match. The tests run
            ' in order: pressure first, then temperature, then percentage or fuel level. A type
            ' text containing two of these names takes the earlier unit.
            If InStr(SndTyp, languageDict("Pressure")) Then
                PrYniLbl1 = SetUnitLblStr(0)(0)
                PrYniLbl2 = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict("Temperature")) Then
                PrYniLbl1 = SetUnitLblStr(1)(0)
                PrYniLbl2 = SetUnitLblStr(1)(1)
            ElseIf (InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0) Then
                PrYniLbl1 = SetUnitLblStr(2)(0)
                PrYniLbl2 = SetUnitLblStr(2)(1)
            Else
                ' When no localized name matches, both labels show dashes, the same text as
                ' SetUnitLblStr's fallback case.
                PrYniLbl1 = "---"
                PrYniLbl2 = "---"
            End If

            ' Only indices 0 to 2 have labels. Other indices compute the captions and discard
            ' them.
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = PrYniLbl1
                    Lbl_AlrmUnit2_Snd1.Text = PrYniLbl2


                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = PrYniLbl1
                    Lbl_AlrmUnit2_Snd2.Text = PrYniLbl2


                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = PrYniLbl1
                    Lbl_AlrmUnit2_Snd3.Text = PrYniLbl2

                Case Else

            End Select

        Catch ex As Exception
            Dim LclDbGbl As Boolean = False

            If LclDbGbl Then MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Fills or clears fifteen checksum slots in the Modbus write buffer. The slots sit 128
    ''' registers apart, starting at register 1. ChckSumBuf(k) goes to register 1 + 128 × (k − 1),
    ''' so ChckSumBuf(3) lands in register 257.
    ''' </summary>
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        Try
            Select Case Sts
                Case True
                    MBWrRegBuf(1) = ChckSumBuf(1)
                    MBWrRegBuf(129) = ChckSumBuf(2)
                    MBWrRegBuf(257) = ChckSumBuf(3)
                    MBWrRegBuf(385) = ChckSumBuf(4)
                    MBWrRegBuf(513) = ChckSumBuf(5)
                    MBWrRegBuf(641) = ChckSumBuf(6)
                    MBWrRegBuf(769) = ChckSumBuf(7)
                    MBWrRegBuf(897) = ChckSumBuf(8)
                    MBWrRegBuf(1025) = ChckSumBuf(9)
                    MBWrRegBuf(1153) = ChckSumBuf(10)
                    MBWrRegBuf(1281) = ChckSumBuf(11)
                    MBWrRegBuf(1409) = ChckSumBuf(12)
                    MBWrRegBuf(1537) = ChckSumBuf(13)
                    MBWrRegBuf(1665) = ChckSumBuf(14)
                    MBWrRegBuf(1793) = ChckSumBuf(15)

                Case Else
                    ' A False argument zeroes exactly the same fifteen slots and leaves all other
                    ' registers untouched.
                    MBWrRegBuf(1) = 0
                    MBWrRegBuf(129) = 0
                    MBWrRegBuf(257) = 0
                    MBWrRegBuf(385) = 0
                    MBWrRegBuf(513) = 0
                    MBWrRegBuf(641) = 0
                    MBWrRegBuf(769) = 0
                    MBWrRegBuf(897) = 0
                    MBWrRegBuf(1025) = 0
                    MBWrRegBuf(1153) = 0
                    MBWrRegBuf(1281) = 0
                    MBWrRegBuf(1409) = 0
                    MBWrRegBuf(1537) = 0
                    MBWrRegBuf(1665) = 0
                    MBWrRegBuf(1793) = 0

            End Select

        Catch ex As Exception
            Dim LclDbGbl As Boolean = False

            If LclDbGbl Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Reads a parameter file laid out as three UInt16 type words, then DtBffrLngth/2 UInt16 data
    ''' words, then a UInt32 checksum. The checksum is the sum of all the preceding words. It
    ''' returns True only when the stored checksum matches.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim SetPrmRslt As Boolean = False
        Dim LdPrmFl As FileStream = Nothing
        Try
            LdPrmFl = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim LdPrmFlRd As New BinaryReader(LdPrmFl)
            Dim ChckSum As Int32 = 0
            Dim PrmTypLd As UInt16 = 0
            Dim ValCntr As Int32 = 0
            ' The number of data bytes to read comes from getPrmFileLength, based on the file's
            ' byte length.
            Dim DtBffrLngth As Int32 = getPrmFileLength(CInt(LdPrmFl.Length))


            ' Files shorter than 3844 bytes are rejected before any reading. PrmTypInfo is cleared
            ' so that no type words from an earlier load remain.
            If LdPrmFl.Length >= 3844 Then
                For PrmVlCnt As Int32 = 0 To 2
                    PrmTypLd = LdPrmFlRd.ReadUInt16
                    ChckSum += PrmTypLd
                    PrmTypInfo(PrmVlCnt) = PrmTypLd
                Next
                ' The type words and data words are summed as they are read. Reading past the end
                ' of the file, or past the end of DataBuf, throws and is handled by the catch
                ' below.
                For RdVls As Int32 = 0 To DtBffrLngth / 2 - 1
                    PrmTypLd = LdPrmFlRd.ReadUInt16
                    ChckSum += PrmTypLd
                    DataBuf(RdVls) = PrmTypLd
                Next

                'ChckSum Control

                If LdPrmFlRd.ReadUInt32 = CUInt(ChckSum And &HFFFFFFFF) Then
                    SetPrmRslt = True
                Else
                    ' DataBuf has already been overwritten with the file's words by this point.
                    ' Only PrmTypInfo is cleared on a mismatch, so callers must rely on the False
                    ' result and not on the buffer contents.
                    SetPrmRslt = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If


            Else
                SetPrmRslt = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            LdPrmFlRd.Close()
            LdPrmFl.Close()

        Catch ex As Exception
            ' The catch closes the stream, clears PrmTypInfo and returns False, whichever step
            ' failed.
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If LdPrmFl IsNot Nothing Then LdPrmFl.Close()
            Return False
        Finally
        End Try

        Return SetPrmRslt

    End Function


    ''' <summary>
    ''' Writes PrmTypInfo(0..2) and DataBuf(0..2047), then the running sum as a UInt32. The result
    ''' is the layout PrmtrsLoadToPrm reads back.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim SvPrmFl As FileStream = Nothing
        Try
            ' FileMode.Create replaces any existing file of that name.
            SvPrmFl = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim SvPrmFlWr As New BinaryWriter(SvPrmFl)
            Dim ChckSum As Int32 = 0

            For PrmVlCnt As Int32 = 0 To 2
                ChckSum += PrmTypInfo(PrmVlCnt)
                SvPrmFlWr.Write(PrmTypInfo(PrmVlCnt))
            Next

            ' Exactly 2048 data words are always written, whatever DataBuf's length. A shorter
            ' buffer throws inside the loop, and the function returns False.
            For WrVls As Int32 = 0 To 2047
                ChckSum += DataBuf(WrVls)
                SvPrmFlWr.Write(DataBuf(WrVls))
            Next

            ' The sum of 2051 words of at most 65535 each is at most 134,412,285. That still fits
            ' in the Int32 accumulator.
            SvPrmFlWr.Write(CUInt(ChckSum And &HFFFFFFFF))

            SvPrmFlWr.Close()
            SvPrmFl.Close()

        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            If SvPrmFl IsNot Nothing Then SvPrmFl.Close()
            Return False
        Finally

        End Try

        Return True
    End Function

    ''' <summary>
    ''' Runs every page getter, then every InitGetCnfg step, in a fixed order. All the calls share
    ''' one Try block, so the first exception skips all calls after it.
    ''' </summary>
    Private Sub GetAllPageCnfgData()
        Try
            GetPageModuleConfig()
            GetPageGensConfig()
            GetPageMainsConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageExtInConfig()
            GetPageStdOutConfig()
            GetPageExtOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            '** Init Get Pages

            InitGetCnfgPrgPrm()
            InitGetCnfgElcPrm()
            InitGetCnfgEngPrm()
            InitGetCnfgExtrPrm()
            InitGetCnfgIOPrm()
            InitGetCnfgSnd01Prm()
            InitGetCnfgSnd23Prm()
            InitGetCnfgSnd45Prm()
            InitGetCnfgSnd67Prm()
            InitGetCnfgCommPrm()
            InitGetCnfgSynPrm()
            InitGetCnfgInStr1Prm()
            InitGetCnfgInStr2Prm()
            InitGetCnfgInStr3Prm()
            InitGetCnfgInStr4Prm()

        Catch ex As Exception
            If dbgbl Then MsgBox("GetAllPageCnfgData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        Finally

        End Try
    End Sub

    ''' <summary>
    ''' Copies the connection settings from the configuration controls into DevConStatus, field by
    ''' field.
    ''' </summary>
    Sub GetDevConStatus()
        Try
            'DevConStatus
            DevConStatus.SlvAddrs = CByte(NumUpDwn_Cnfg_ModBusAdr.Value)
            ' CByte rounds the spinner's Decimal value and throws outside 0 to 255. The catch then
            ' leaves this field and every later field with its previous value.
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
            DevConStatus.NetworkIp(0) = CByte(NumUpDwn_Cnfg_NtwIpOct1.Value)
            DevConStatus.NetworkIp(1) = CByte(NumUpDwn_Cnfg_NtwIpOct2.Value)
            DevConStatus.NetworkIp(2) = CByte(NumUpDwn_Cnfg_NtwIpOct3.Value)
            DevConStatus.NetworkIp(3) = CByte(NumUpDwn_Cnfg_NtwIpOct4.Value)
            DevConStatus.GateWayIp(0) = CByte(NumUpDwn_Cnfg_GwyIpOct1.Value)
            DevConStatus.GateWayIp(1) = CByte(NumUpDwn_Cnfg_GwyIpOct2.Value)
            DevConStatus.GateWayIp(2) = CByte(NumUpDwn_Cnfg_GwyIpOct3.Value)
            DevConStatus.GateWayIp(3) = CByte(NumUpDwn_Cnfg_GwyIpOct4.Value)
            DevConStatus.SubnetMask(0) = CByte(NumUpDwn_Cnfg_SubMskOct1.Value)
            DevConStatus.SubnetMask(1) = CByte(NumUpDwn_Cnfg_SubMskOct2.Value)
            DevConStatus.SubnetMask(2) = CByte(NumUpDwn_Cnfg_SubMskOct3.Value)
            DevConStatus.SubnetMask(3) = CByte(NumUpDwn_Cnfg_SubMskOct4.Value)
            DevConStatus.MbTcpPort = CInt(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

        Catch ex As Exception
            If dbgbl Then MsgBox("GetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Pushes DevConStatus back into the controls, which is the reverse of GetDevConStatus. Setting
    ''' a spinner Value outside its Minimum and Maximum, or a combo SelectedIndex past its items,
    ''' throws. That stops the remaining assignments.
    ''' </summary>
    Sub ResetDevConStatus()
        Try

            ' DevConStatus Recv Prm
            ChckBx_Cnfg_Rs485Enb.Checked = DevConStatus.Rs485Enb
            ' The RS-485 settings are restored first, then the IP octets, and the Modbus address,
            ' port and Ethernet flag last.
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = DevConStatus.Rs485BaudIx


            NumUpDwn_Cnfg_NtwIpOct1.Value = DevConStatus.NetworkIp(0)
            NumUpDwn_Cnfg_NtwIpOct2.Value = DevConStatus.NetworkIp(1)
            NumUpDwn_Cnfg_NtwIpOct3.Value = DevConStatus.NetworkIp(2)
            NumUpDwn_Cnfg_NtwIpOct4.Value = DevConStatus.NetworkIp(3)
            NumUpDwn_Cnfg_GwyIpOct1.Value = DevConStatus.GateWayIp(0)
            NumUpDwn_Cnfg_GwyIpOct2.Value = DevConStatus.GateWayIp(1)
            NumUpDwn_Cnfg_GwyIpOct3.Value = DevConStatus.GateWayIp(2)
            NumUpDwn_Cnfg_GwyIpOct4.Value = DevConStatus.GateWayIp(3)

            NumUpDwn_Cnfg_SubMskOct1.Value = DevConStatus.SubnetMask(0)
            NumUpDwn_Cnfg_SubMskOct2.Value = DevConStatus.SubnetMask(1)
            NumUpDwn_Cnfg_SubMskOct3.Value = DevConStatus.SubnetMask(2)
            NumUpDwn_Cnfg_SubMskOct4.Value = DevConStatus.SubnetMask(3)

            NumUpDwn_Cnfg_ModBusAdr.Value = DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = DevConStatus.MbTcpPort
            ChckBx_Cnfg_EthrntEnb.Checked = DevConStatus.EthrntEnb


        Catch ex As Exception
            If dbgbl Then MsgBox("ResetDevConStatus() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Runs all fifteen InitSetCnfg steps unconditionally and returns the sum of their results.
    ''' There is no local handler, so an exception from any step propagates to the caller.
    ''' </summary>
    Function GetDeviceCnfgAllFrmFile() As Int32
        Dim Rslt As Integer = 0

        Rslt += InitSetCnfgPrgPrm()
        Rslt += InitSetCnfgElcPrm()
        Rslt += InitSetCnfgEngPrm()
        Rslt += InitSetCnfgExtrPrm()
        Rslt += InitSetCnfgIOPrm()
        Rslt += InitSetCnfgSnd01Prm()
        Rslt += InitSetCnfgSnd23Prm()
        Rslt += InitSetCnfgSnd45Prm()
        Rslt += InitSetCnfgSnd67Prm()
        Rslt += InitSetCnfgCommPrm()
        Rslt += InitSetCnfgSynPrm()
        Rslt += InitSetCnfgInStr1Prm()
        Rslt += InitSetCnfgInStr2Prm()
        Rslt += InitSetCnfgInStr3Prm()
        Rslt += InitSetCnfgInStr4Prm()

        Return Rslt
    End Function

    ''' <summary>
    ''' Multiplies by 14.503795 psi per bar. For example, 2 bar gives 29.00759 psi.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            Dim Rslt As Double = CDbl(Val * 14.503795)

            Return Rslt

        Catch ex As Exception
            If dbgbl Then MsgBox("CnvrtBarToPsi() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0.0
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Applies °F = °C × 1.8 + 32. For example, 100 gives 212 and −40 gives −40.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            Dim Rslt As Double = CDbl(Val * 1.8) + 32
            Return Rslt
        Catch ex As Exception
            If dbgbl Then MsgBox("CnvrtCntToFhr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0.0
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Formats the value converted to the secondary unit with one decimal, so 2 bar gives "29.0".
    ''' Index 2 has no conversion and returns dashes. Any index outside 0 to 2 returns an empty
    ''' string.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Int32) As String
        Try
            Dim Rslt As String = ""
            Select Case TypIx
                Case 0 'Bar-Psi
                    Rslt = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1 ' Cnt-Fhr
                    Rslt = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2 '%
                    Rslt = "---"
            End Select
            Return Rslt

        Catch ex As Exception
            If dbgbl Then MsgBox(" CnvrtUnitToUnitStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return "???"
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Returns a two-element array, with the primary unit caption at index 0 and the secondary
    ''' caption at index 1. The indices match CnvrtUnitToUnitStr's.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Int32) As String()
        Try
            Dim Rslt(1) As String
            Select Case TypIx
                Case 0 'Bar-Psi
                    Rslt(0) = "Bar"
                    Rslt(1) = "Psi"
                Case 1 ' Cnt-Fhr
                    Rslt(0) = "°C"
                    Rslt(1) = "°F"
                Case 2 '%
                    Rslt(0) = "%"
                    Rslt(1) = " "
                Case Else
                    Rslt(0) = "---"
                    Rslt(1) = "---"
            End Select

            Return Rslt

        Catch ex As Exception
            If dbgbl Then MsgBox(" SetUnitLblStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Dim Rslt(1) As String
            Rslt(0) = "???"
            Rslt(1) = "???"
            Return Rslt
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Scans the 16 entries at column 1 of the sensor's table rows for the largest value. The scan
    ''' starts from 0, so a table whose entries are all negative yields 0 before the floor is
    ''' applied.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf As Short(,,), ByVal SndIx As Int32) As Short
        Try

            Dim MxMn As Short = 0
            Dim ValCnt As Int32 = 0

            For ValCnt = 0 To 15
                If ValBuf(SndIx, ValCnt, 1) > MxMn Then MxMn = ValBuf(SndIx, ValCnt, 1)
            Next

            ' Guarantees at least three units above the cached minimum, or at least 3 when that
            ' minimum is not negative. Without this, the four staggered trackbar ranges could
            ' invert.
            If SndMinValBuf(SndIx) < 0 Then
                If MxMn < SndMinValBuf(SndIx) + 3 Then MxMn = SndMinValBuf(SndIx) + 3
            Else
                If MxMn < 3 Then MxMn = 3
            End If

            ' Adds 10% headroom and caps the result at Short.MaxValue. CShort then rounds: a
            ' largest entry of 500 gives 550, and 32767 would give 36043.7, which the cap holds at
            ' 32767.
            MxMn = CShort(Math.Min(110 * MxMn / 100, Short.MaxValue))

            Return MxMn

        Catch ex As Exception
            If dbgbl Then MsgBox(" MaxValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 3
        Finally
        End Try
    End Function

    ''' <summary>
    ''' Finds the smallest entry in column 1 of the sensor's 16 rows, starting from 0. Any table
    ''' with no negative entries therefore yields 0.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf As Short(,,), ByVal SndIx As Int32) As Short
        Try

            Dim MxMn As Short = 0
            Dim ValCnt As Int32 = 0

            For ValCnt = 0 To 15
                If ValBuf(SndIx, ValCnt, 1) < MxMn Then MxMn = ValBuf(SndIx, ValCnt, 1)
            Next

            If MxMn >= 0 Then
                MxMn = 0
            Else
                ' Extends a negative minimum by 10%, so −200 becomes −220. When 110% of the
                ' minimum falls below Short.MinValue, CShort overflows and the catch returns 0.
                MxMn = CShort(110 * MxMn / 100)
            End If

            Return MxMn

        Catch ex As Exception
            If dbgbl Then MsgBox(" MinValFnc() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        Finally
        End Try
    End Function

    Private Sub InitScndValLbl()
        ' The same value, 255, is passed to each of the five engine, generator and mains limit
        ' label setters.
        Dim DfltVal As Int32 = &HFF
        EngRpmLimLblSet(DfltVal)
        GensVoltLimLblSet(DfltVal)
        GensFrqLimLblSet(DfltVal)
        MainsVoltLimLblSet(DfltVal)
        MainsFrqLimLblSet(DfltVal)
    End Sub


End Class

End Namespace
