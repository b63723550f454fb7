' Reads and writes binary parameter files, copies device connection settings between the
' configuration controls and DevConStatus, and turns configuration values into converted-unit
' strings, padded bounds and limit labels. A parameter file is a three-word header held in the
' form-level PrmTypInfo, then a block of 16-bit data words, then a 32-bit sum of all those words.
' PrmtrsLoadToPrm checks that sum and PrmtrsSaveToPrm writes it, and both use PrmTypInfo, so a
' loaded header is saved back unchanged. GetDevConStatus snapshots the connection controls into
' DevConStatus and ResetDevConStatus writes that snapshot back, so a snapshot has to be taken
' before a restore means anything. NomValSet supplies the nominal voltage, frequency and rpm of
' three sets, from which EngRpmLimLblSet computes absolute limit labels; InitScndValLbl refreshes
' all of those labels at once.
Imports System.IO.Ports
Imports System.IO
Imports System
Imports System.Drawing.Drawing2D
Imports Microsoft.VisualBasic.ApplicationServices
Imports System.Management
Imports System.Security
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    '=================================================================================================================
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim IsLoadOk As Boolean = False
        Try

            ' The loader expects three 16-bit header words, then PrmtersLen bytes of 16-bit data
            ' words, then a 32-bit checksum equal to the sum of every word before it.
            ' FileMode.Open throws on a missing file, and the Catch below handles that.
            Using FileStrm As FileStream = New FileStream(filename, FileMode.Open, FileAccess.Read)    'ایجاد فایل استریم وخواندن انهادرهارد
            Dim BinRdr As BinaryReader = New BinaryReader(FileStrm) 'خواندن اطلاعات باینری ازفایل استریم قبلی
            Dim ChkSum As Integer = 0
            Dim Buf As UShort = 0
            Dim i As Integer = 0

            ' PrmtersLen is a byte count, which is why the data loop halves it. It is derived from
            ' the file's actual length, so the number of words read depends on getPrmFileLength.
            Dim PrmtersLen As Integer = getPrmFileLength(CInt(FileStrm.Length))
            ' Files shorter than 3844 bytes are rejected before anything is read, and the header
            ' is cleared.
            If FileStrm.Length >= 3844 Then

                ' The header words go into the form-level PrmTypInfo rather than DataBuf, and they
                ' count toward the checksum just like the data words.
                For i = 0 To 2
                    Buf = BinRdr.ReadUInt16
                    ChkSum += Buf
                    PrmTypInfo(i) = Buf
                Next i

                ' DataBuf is filled in place before the checksum is compared, so after a mismatch
                ' it already holds the file's words even though False is returned. If DataBuf has
                ' fewer than PrmtersLen/2 elements, or the file ends early, an exception is thrown
                ' and ends in the Catch. Example: PrmtersLen 4096 reads words 0 to 2047.
                For i = 0 To CInt((PrmtersLen / 2) - 1)
                    Buf = BinRdr.ReadUInt16
                    ChkSum += Buf
                    DataBuf(i) = Buf
                Next i

                ' Example: header words 1, 2, 3 and data words 10 and 20 give 36, so the trailing
                ' UInt32 must be 36. ChkSum is an Integer sum of unsigned words, each at most
                ' 65535.
                If BinRdr.ReadUInt32 = Convert.ToUInt32(ChkSum And &HFFFFFFFF) Then

                    IsLoadOk = True
                Else
                    IsLoadOk = False
                    ' Each failure path zeroes PrmTypInfo, so a later save writes a zeroed header
                    ' rather than the header of the rejected file.
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

                End If

            Else
                IsLoadOk = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)

            End If

            ' Closing the reader also closes FileStrm, so the next Close and the End Using act on
            ' a stream that is already closed.
            BinRdr.Close()
            FileStrm.Close()
            End Using

        Catch ex As Exception
            ' This path is reached by a missing or locked file, or by a read past the end of the
            ' stream. It prefixes the localized load message to the exception text and also clears
            ' the header.
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            Return False
        End Try
        Return IsLoadOk
    End Function
    '=================================================================================================================
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Try

            ' FileMode.Create replaces an existing file immediately, so an exception later in this
            ' method leaves a truncated or partial file behind.
            Using FileStrm As FileStream = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim BinWrtr As BinaryWriter = New BinaryWriter(FileStrm) 'نوشتن اطلاعات باینری ازفایل استریم قبلی
            Dim ChkSum As Integer = 0
            Dim i As Integer = 0

            ' The header is written first, in the order the loader reads it, and summed into the
            ' checksum the same way.
            For i = 0 To 2
                ChkSum += PrmTypInfo(i)
                BinWrtr.Write(PrmTypInfo(i))
            Next i

            '<<<<< For Version is Large then V3.43 File Length is changed Add End & Add Mod
            For i = 0 To 2047
                ' Exactly 2048 data words are written whatever DataBuf's length, so the data
                ' section is always 4096 bytes. A shorter DataBuf throws partway through the loop.
                ChkSum += DataBuf(i)
                BinWrtr.Write(DataBuf(i))
            Next i
            '<<<<< For Version is Large then V3.43 File Length is changed Add End & Add Mod

            BinWrtr.Write(Convert.ToUInt32(ChkSum And &HFFFFFFFF))

            ' Closing the writer flushes its buffered bytes into FileStrm before the stream is
            ' closed.
            BinWrtr.Close()
            FileStrm.Close()
            End Using

        Catch ex As Exception
            ' Unlike the loader, the error text shown here is only the exception message.
            MsgBox(ex.Message, MsgBoxStyle.ApplicationModal + MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function
    '=================================================================================================================
    Private Sub GetAllPageCnfgData()
        ' One exception stops every remaining step and is passed on to the caller, which then
        ' writes nothing.
        Try

            GetPageModuleConfig()
            GetPageGensConfig()
            GetPageMainsConfig()
            GetPageEngineConfig()
            GetPageCommConfig()
            GetPageStdInConfig()
            GetPageStdOutConfig()
            GetPageExtOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()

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
            ' Throw with no argument rethrows the same exception and keeps its original stack
            ' trace.
            Throw
        End Try
    End Sub
    '=================================================================================================================
    Public Sub GetDevConStatus()
        Try

            ' Fields are copied one by one, and the empty Catch swallows errors. A failure partway
            ' therefore leaves the earlier DevConStatus fields updated and the later ones as they
            ' were.
            DevConStatus.SlvAddrs = NumUpDwn_Cnfg_ModBusAdr.Value
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked

            DevConStatus.NetworkIp(0) = NumUpDwn_Cnfg_NtwIpOct1.Value
            DevConStatus.NetworkIp(1) = NumUpDwn_Cnfg_NtwIpOct2.Value
            DevConStatus.NetworkIp(2) = NumUpDwn_Cnfg_NtwIpOct3.Value
            DevConStatus.NetworkIp(3) = NumUpDwn_Cnfg_NtwIpOct4.Value

            DevConStatus.GateWayIp(0) = NumUpDwn_Cnfg_GwyIpOct1.Value
            DevConStatus.GateWayIp(1) = NumUpDwn_Cnfg_GwyIpOct2.Value
            DevConStatus.GateWayIp(2) = NumUpDwn_Cnfg_GwyIpOct3.Value
            DevConStatus.GateWayIp(3) = NumUpDwn_Cnfg_GwyIpOct4.Value

            DevConStatus.SubnetMask(0) = NumUpDwn_Cnfg_SubMskOct1.Value
            DevConStatus.SubnetMask(1) = NumUpDwn_Cnfg_SubMskOct2.Value
            DevConStatus.SubnetMask(2) = NumUpDwn_Cnfg_SubMskOct3.Value
            DevConStatus.SubnetMask(3) = NumUpDwn_Cnfg_SubMskOct4.Value
            DevConStatus.MbTcpPort = NumUpDwn_Cnfg_ModBusTcpPort.Value

            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            ' SelectedIndex is -1 when no baud rate is selected, and that value is stored as it
            ' is.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex

        Catch ex As Exception
        End Try
    End Sub
    '=================================================================================================================
    Public Sub ResetDevConStatus()
        Try

            ' Restores the controls from the DevConStatus snapshot, in a different order from
            ' GetDevConStatus. Setting these properties raises the controls' change events just as
            ' a user edit would. A value outside a NumericUpDown's Minimum/Maximum, or a baud
            ' index beyond the list, throws, and the empty Catch then leaves every later control
            ' unrestored.
            ChckBx_Cnfg_Rs485Enb.Checked = DevConStatus.Rs485Enb
            CmbBx_Cnfg_Rs485_Baud.SelectedIndex = DevConStatus.Rs485BaudIx

            NumUpDwn_Cnfg_NtwIpOct1.Value = CDec(DevConStatus.NetworkIp(0))
            NumUpDwn_Cnfg_NtwIpOct2.Value = CDec(DevConStatus.NetworkIp(1))
            NumUpDwn_Cnfg_NtwIpOct3.Value = CDec(DevConStatus.NetworkIp(2))
            NumUpDwn_Cnfg_NtwIpOct4.Value = CDec(DevConStatus.NetworkIp(3))

            NumUpDwn_Cnfg_GwyIpOct1.Value = CDec(DevConStatus.GateWayIp(0))
            NumUpDwn_Cnfg_GwyIpOct2.Value = CDec(DevConStatus.GateWayIp(1))
            NumUpDwn_Cnfg_GwyIpOct3.Value = CDec(DevConStatus.GateWayIp(2))
            NumUpDwn_Cnfg_GwyIpOct4.Value = CDec(DevConStatus.GateWayIp(3))

            NumUpDwn_Cnfg_SubMskOct1.Value = CDec(DevConStatus.SubnetMask(0))
            NumUpDwn_Cnfg_SubMskOct2.Value = CDec(DevConStatus.SubnetMask(1))
            NumUpDwn_Cnfg_SubMskOct3.Value = CDec(DevConStatus.SubnetMask(2))
            NumUpDwn_Cnfg_SubMskOct4.Value = CDec(DevConStatus.SubnetMask(3))

            NumUpDwn_Cnfg_ModBusAdr.Value = DevConStatus.SlvAddrs
            NumUpDwn_Cnfg_ModBusTcpPort.Value = DevConStatus.MbTcpPort

            ChckBx_Cnfg_EthrntEnb.Checked = DevConStatus.EthrntEnb

        Catch ex As Exception
        End Try
    End Sub
    '=================================================================================================================
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        ' All fifteen InitSetCnfg functions are called unconditionally and their Integer results
        ' are added. A non-zero result from one does not stop the rest, and a total of 0 means
        ' every call returned 0. Exceptions are not caught here and reach the caller.
        Dim ErrCnt As Integer = 0
        ErrCnt += InitSetCnfgPrgPrm()
        ErrCnt += InitSetCnfgElcPrm()
        ErrCnt += InitSetCnfgEngPrm()
        ErrCnt += InitSetCnfgExtrPrm()
        ErrCnt += InitSetCnfgIOPrm()

        ErrCnt += InitSetCnfgSnd01Prm()
        ErrCnt += InitSetCnfgSnd23Prm()
        ErrCnt += InitSetCnfgSnd45Prm()
        ErrCnt += InitSetCnfgSnd67Prm()

        ErrCnt += InitSetCnfgCommPrm()
        ErrCnt += InitSetCnfgSynPrm()

        ErrCnt += InitSetCnfgInStr1Prm()
        ErrCnt += InitSetCnfgInStr2Prm()
        ErrCnt += InitSetCnfgInStr3Prm()
        ErrCnt += InitSetCnfgInStr4Prm()

        Return ErrCnt
    End Function
    '=================================================================================================================
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double

        Try
            ' Example: 2 bar gives 29.00759 psi.
            Dim Rez As Double = Val * 14.503795
            Return Rez

        Catch ex As Exception
            Return 0
        End Try
    End Function
    '=================================================================================================================
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double

        Try
            ' Example: 100 gives 212, and -40 gives -40.
            Dim Rez As Double = Val * 1.8 + 32
            Return Rez

        Catch ex As Exception
            Return 0
        End Try
    End Function
    '=================================================================================================================
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String

        Try
            Dim sbuf As String = ""
            ' TypIx uses the same coding as SetUnitLblStr. Example: 1.0 with TypIx 0 gives "14.5",
            ' and 25 with TypIx 1 gives "77.0", using the current culture's decimal separator. Any
            ' other TypIx matches no case, so sbuf is returned as it was initialised.
            Select Case TypIx
                Case 0
                    sbuf = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1
                    sbuf = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2
                    sbuf = "---"
            End Select
            Return sbuf
        Catch ex As Exception
            Return "???"
        End Try
    End Function
    '=================================================================================================================
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        ' Returns two labels for one TypIx, first the unit of the stored value and then the unit
        ' of CnvrtUnitToUnitStr's output. Example: TypIx 1 gives "°C" and "°F". Percent has only a
        ' blank second label because case 2 converts nothing.
        Dim sArr(1) As String
        Try

            Select Case TypIx
                Case 0
                    sArr(0) = "Bar"
                    sArr(1) = "Psi"
                Case 1
                    sArr(0) = "°C"
                    sArr(1) = "°F"
                Case 2
                    sArr(0) = "%"
                    sArr(1) = " "
                Case Else
                    sArr(0) = "---"
                    sArr(1) = "---"
            End Select
            Return sArr
        Catch ex As Exception
            Dim sArray(1) As String

            sArray(0) = "???"
            sArray(1) = "???"
            Return sArray
        End Try
    End Function
    '=================================================================================================================
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Try
            Dim Max As Short = 0
            Dim i As Integer = 0

            ' Scans column 1 of the 16 rows for SndIx. Max starts at 0, so data that is all
            ' negative leaves it at 0.
            For i = 0 To 15
                If ValBuf(SndIx, i, 1) > Max Then Max = ValBuf(SndIx, i, 1)
            Next i

            ' The floor keeps Max at least 3 above SndMinValBuf(SndIx), or at least 3 when that
            ' minimum is not negative. Example: with a minimum of -2 and no positive data, Max is
            ' raised from 0 to 1, and the headroom step then gives 1.1, which rounds to 1. With a
            ' minimum of -10, min+3 is -7, below 0, so the floor has no effect.
            If SndMinValBuf(SndIx) < 0 Then
                If Max < SndMinValBuf(SndIx) + 3 Then Max = SndMinValBuf(SndIx) + 3
            Else
                If Max < 3 Then Max = 3
            End If

            ' Adds 10% headroom, e.g. 50 -> 55. CShort rounds, so 3 -> 3.3 -> 3. Values above
            ' 29788 are held at Short.MaxValue.
            Max = CShort(Math.Min(110 * Max / 100, Short.MaxValue))

            Return Max

        Catch ex As Exception
            ' Any exception, for example SndIx outside the bounds of ValBuf or SndMinValBuf,
            ' returns 3.
            Return 3
        End Try
    End Function
    '=================================================================================================================
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Try
            Dim Min As Short = 0
            Dim i As Integer = 0

            ' Uses the same 16 rows and column as MaxValFnc. Min starts at 0, so only negative
            ' values can lower it.
            For i = 0 To 15
                If ValBuf(SndIx, i, 1) < Min Then Min = ValBuf(SndIx, i, 1)
            Next i

            ' Data that is not negative pins the minimum at 0. Negative minima get 10% more room
            ' below, e.g. -50 becomes -55, and -5 becomes -5.5, which CShort rounds to the even
            ' value -6.
            If Min >= 0 Then
                Min = 0
            Else
                ' There is no clamp here: for minima below -29789 the 110% value passes
                ' Short.MinValue, CShort throws, and the Catch returns 0.
                Min = CShort(110 * Min / 100)
            End If

            Return Min

        Catch ex As Exception
            Return 0
        End Try
    End Function
    '=================================================================================================================
    Private Sub InitScndValLbl()

        ' The value 255 (&HFF) selects Case 255 in EngRpmLimLblSet, which refreshes all four rpm
        ' rows; the other four setters receive the same value.
        Dim AllState As Integer = &HFF
        EngRpmLimLblSet(AllState)
        GensVoltLimLblSet(AllState)
        GensFrqLimLblSet(AllState)
        MainsVoltLimLblSet(AllState)
        MainsFrqLimLblSet(AllState)
    End Sub
    '=================================================================================================================
    Private Sub EngRpmLimLblSet(ByVal RowIx As Integer)

        ' Element 2 of each nominal set is its rpm setting, so PrmVal0 to PrmVal2 are the rpm of
        ' sets 1 to 3. All three sets are built even when RowIx matches no case.
        Dim SetPnt0 As Decimal() = NomValSet(0)
        Dim SetPnt1 As Decimal() = NomValSet(1)
        Dim SetPnt2 As Decimal() = NomValSet(2)
        Dim PrmVal0 As Decimal = SetPnt0(2)
        Dim PrmVal1 As Decimal = SetPnt1(2)
        Dim PrmVal2 As Decimal = SetPnt2(2)
        Dim Limit As Decimal

        ' Each row turns one percentage control into an absolute rpm for each of the three nominal
        ' sets, as rpm × (1 + pct/100). Example: 1500 rpm at -10 gives 1350; at 2.5 it gives
        ' 1537.5, shown as "1538" because {0:0} rounds to a whole number. A RowIx other than 0–3
        ' or 255 changes nothing.
        Select Case RowIx

            Case 0
                Limit = PrmVal0 + (PrmVal0 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal1 + (PrmVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal2 + (PrmVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", Limit)

            Case 1
                Limit = PrmVal0 + (PrmVal0 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal1 + (PrmVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal2 + (PrmVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", Limit)

            Case 2
                Limit = PrmVal0 + (PrmVal0 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal1 + (PrmVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal2 + (PrmVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", Limit)

            Case 3
                Limit = PrmVal0 + (PrmVal0 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal1 + (PrmVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal2 + (PrmVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", Limit)

            ' Case 255 repeats the formulas of rows 0 to 3 rather than calling them, so a change
            ' to any row above has to be made here too.
            Case 255

                Limit = PrmVal0 + (PrmVal0 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal1 + (PrmVal1 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val1.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal2 + (PrmVal2 * NumUpDwn_Cnfg_ShtDwnLLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnLLim_Rpm_Val2.Text = String.Format("{0:0}", Limit)

                Limit = PrmVal0 + (PrmVal0 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal1 + (PrmVal1 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val1.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal2 + (PrmVal2 * NumUpDwn_Cnfg_WrnLLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnLLim_Rpm_Val2.Text = String.Format("{0:0}", Limit)

                Limit = PrmVal0 + (PrmVal0 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal1 + (PrmVal1 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val1.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal2 + (PrmVal2 * NumUpDwn_Cnfg_WrnHLim_Rpm.Value / 100)
                Lbl_Cnfg_WrnHLim_Rpm_Val2.Text = String.Format("{0:0}", Limit)

                Limit = PrmVal0 + (PrmVal0 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal1 + (PrmVal1 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val1.Text = String.Format("{0:0}", Limit)
                Limit = PrmVal2 + (PrmVal2 * NumUpDwn_Cnfg_ShtDwnHLim_Rpm.Value / 100)
                Lbl_Cnfg_ShtDwnHLim_Rpm_Val2.Text = String.Format("{0:0}", Limit)

        End Select

    End Sub
    '=================================================================================================================
    Private Sub RfrshDisplydVal()
        ' Copies five raw settings into labels, then shows four of them multiplied by GnVltTrns.
        ' Example: GnNomVlt1 230 with GnVltTrns 2 shows "460.0". The products are exact because
        ' they are computed in Decimal.
        Dim Prm As Decimal = 0

        Prm = NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltTrns_DspVal.Text = String.Format("{0:0.0}", Prm)

        Prm = NumUpDwn_Cnfg_GnNomVlt1.Value
        Lbl_Cnfg_GnNomVlt1_PrmVal.Text = String.Format("{0:0.0}", Prm)

        Prm = NumUpDwn_Cnfg_GnNomVlt2.Value
        Lbl_Cnfg_GnNomVlt2_PrmVal.Text = String.Format("{0:0.0}", Prm)

        Prm = NumUpDwn_Cnfg_GnVltHys.Value
        ' Hysteresis and crank values are shown as whole numbers, and voltages with one decimal
        ' place.
        Lbl_Cnfg_GnVltHys_PrmVal.Text = String.Format("{0:0}", Prm)

        Prm = NumUpDwn_Cnfg_Vlt_CrnkCt.Value
        Lbl_Cnfg_CrnkCVlt_PrmVal.Text = String.Format("{0:0}", Prm)

        Prm = NumUpDwn_Cnfg_GnNomVlt1.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt1_Dsp.Text = String.Format("{0:0.0}", Prm)

        Prm = NumUpDwn_Cnfg_GnNomVlt2.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnNomVlt2_Dsp.Text = String.Format("{0:0.0}", Prm)

        Prm = NumUpDwn_Cnfg_GnVltHys.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_GnVltHys_Dsp.Text = String.Format("{0:0}", Prm)

        Prm = NumUpDwn_Cnfg_Vlt_CrnkCt.Value * NumUpDwn_Cnfg_GnVltTrns.Value
        Lbl_Cnfg_CrnkCVlt_Dsp.Text = String.Format("{0:0}", Prm)
    End Sub
    '=================================================================================================================
    Private Function NomValSet(ByVal Slct As Integer) As Decimal()
        ' Each call returns a new array of three elements: 0 is the voltage, 1 the frequency and 2
        ' the rpm of set Slct (0 to 2). Any other Slct leaves all three at Decimal's default of
        ' zero, so rpm limits derived from it show 0.
        Dim nId(2) As Decimal
        Select Case Slct

            Case 0
                nId(0) = NumUpDwn_Cnfg_GnNomVlt1.Value
                nId(1) = NumUpDwn_Cnfg_GnNomFrq1.Value
                nId(2) = NumUpDwn_Cnfg_Rpm1.Value
            Case 1
                nId(0) = NumUpDwn_Cnfg_GnNomVlt2.Value
                nId(1) = NumUpDwn_Cnfg_GnNomFrq2.Value
                nId(2) = NumUpDwn_Cnfg_Rpm2.Value
            Case 2
                nId(0) = NumUpDwn_Cnfg_GnNomVlt3.Value
                nId(1) = NumUpDwn_Cnfg_GnNomFrq3.Value
                nId(2) = NumUpDwn_Cnfg_Rpm3.Value

        End Select

        Return nId

    End Function

End Class
End Namespace
