' Derives the value ranges of the alarm and warning controls of three senders from the table of
' each sender, sets their unit labels and converts pressure and temperature values to a second
' unit. It also reads and writes binary parameter files and copies stored checksums into the write
' register buffer. It takes snapshots of the connection settings on the form and puts them back.
' SetMaxValSndCntrl must store the minimum of a sender in SndMinValBuf before it calls MaxValFnc,
' because MaxValFnc reads that entry. PrmTypInfo is shared by the load and save routines: a load
' fills it and a later save writes it back as the file header.
Imports System.IO
Imports System.IO.Ports
Imports System.IO.MemoryMappedFiles

Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

    ''' <summary>
    ''' Sets the Minimum and Maximum of the four numeric boxes and four track bars of one sender
    ''' (SndIx 0 to 2). The limits come from SndTable, which holds raw values in tenths of a unit.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        Try
            Dim MinVal As Integer
            Dim MinValShrt As Short
            Dim MinValDecml As Decimal
            Dim MaxVal As Integer
            Dim MaxValShrt As Short
            Dim MaxValDecml As Decimal

            MinVal = 0
            MinValDecml = 0
            ' The minimum is stored in SndMinValBuf before MaxValFnc runs, because MaxValFnc reads
            ' that entry to set the lowest allowed maximum.
            MinValShrt = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = MinValShrt
            MinVal = MinValShrt
            ' `/` gives a floating result, so raw -55 becomes -5.5 on the numeric boxes, while the
            ' track bars keep the raw integers.
            MinValDecml = MinValShrt / 10
            MaxVal = 0
            MaxValDecml = 0
            MaxValShrt = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = MaxValShrt
            MaxVal = MaxValShrt
            MaxValDecml = MaxValShrt / 10
            ' The four controls are staggered by one raw step (0.1 on the boxes) so that low
            ' alarm, low warning, high warning and high alarm can stay in strict order. For
            ' example, with min -55 and max 220, high alarm spans -52..220 and low alarm spans
            ' -55..217 on the track bars. Any other SndIx changes no control, but both buffers are
            ' still written.
            Select Case SndIx
                Case 0
                    NumUpDwn_HighAlrm_Snd1.Maximum = MaxValDecml
                    NumUpDwn_HighWarn_Snd1.Maximum = MaxValDecml - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = MaxValDecml - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = MaxValDecml - 0.3D

                    TrckBr_HighAlrm_Snd1.Maximum = MaxVal
                    TrckBr_HighWarn_Snd1.Maximum = MaxVal - 1
                    TrckBr_LowWarn_Snd1.Maximum = MaxVal - 2
                    TrckBr_LowAlrm_Snd1.Maximum = MaxVal - 3
                    NumUpDwn_HighAlrm_Snd1.Minimum = MinValDecml + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = MinValDecml + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = MinValDecml + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = MinValDecml
                    TrckBr_HighAlrm_Snd1.Minimum = MinVal + 3
                    TrckBr_HighWarn_Snd1.Minimum = MinVal + 2
                    TrckBr_LowWarn_Snd1.Minimum = MinVal + 1
                    TrckBr_LowAlrm_Snd1.Minimum = MinVal

                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = MaxValDecml
                    NumUpDwn_HighWarn_Snd2.Maximum = MaxValDecml - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = MaxValDecml - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = MaxValDecml - 0.3D

                    TrckBr_HighAlrm_Snd2.Maximum = MaxVal
                    TrckBr_HighWarn_Snd2.Maximum = MaxVal - 1
                    TrckBr_LowWarn_Snd2.Maximum = MaxVal - 2
                    TrckBr_LowAlrm_Snd2.Maximum = MaxVal - 3
                    NumUpDwn_HighAlrm_Snd2.Minimum = MinValDecml + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = MinValDecml + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = MinValDecml + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = MinValDecml
                    TrckBr_HighAlrm_Snd2.Minimum = MinVal + 3
                    TrckBr_HighWarn_Snd2.Minimum = MinVal + 2
                    TrckBr_LowWarn_Snd2.Minimum = MinVal + 1
                    TrckBr_LowAlrm_Snd2.Minimum = MinVal
                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = MaxValDecml
                    NumUpDwn_HighWarn_Snd3.Maximum = MaxValDecml - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = MaxValDecml - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = MaxValDecml - 0.3D

                    TrckBr_HighAlrm_Snd3.Maximum = MaxVal
                    TrckBr_HighWarn_Snd3.Maximum = MaxVal - 1
                    TrckBr_LowWarn_Snd3.Maximum = MaxVal - 2
                    TrckBr_LowAlrm_Snd3.Maximum = MaxVal - 3
                    NumUpDwn_HighAlrm_Snd3.Minimum = MinValDecml + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = MinValDecml + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = MinValDecml + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = MinValDecml
                    TrckBr_HighAlrm_Snd3.Minimum = MinVal + 3
                    TrckBr_HighWarn_Snd3.Minimum = MinVal + 2
                    TrckBr_LowWarn_Snd3.Minimum = MinVal + 1
                    TrckBr_LowAlrm_Snd3.Minimum = MinVal
            End Select

        Catch ex As Exception
            If AppDebug = True Then MsgBox("SetMaxValSndCntrl() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Picks the unit label texts for one sender from its type string and writes them to the two
    ''' unit labels of that sender.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Try
            Dim Txt1 As String
            Dim Txt2 As String

            ' InStr returns the 1-based position of the localized type name, or 0 if it is absent,
            ' so any match counts as True. The tests run in order, so a type string that contains
            ' several names takes the first branch that matches.
            If InStr(SndTyp, languageDict.Item("Pressure")) Then
                Txt1 = SetUnitLblStr(0)(0)
                Txt2 = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict.Item("Temperature")) Then
                Txt1 = SetUnitLblStr(1)(0)
                Txt2 = SetUnitLblStr(1)(1)
            ElseIf InStr(SndTyp, languageDict.Item("Percentage")) Or InStr(SndTyp, languageDict.Item("FuelLevel")) Then
                Txt1 = SetUnitLblStr(2)(0)
                Txt2 = SetUnitLblStr(2)(1)
            Else
                Txt1 = "---"
                Txt2 = "---"
            End If

            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = Txt1
                    Lbl_AlrmUnit2_Snd1.Text = Txt2
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = Txt1
                    Lbl_AlrmUnit2_Snd2.Text = Txt2
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = Txt1
                    Lbl_AlrmUnit2_Snd3.Text = Txt2
            End Select

        Catch ex As Exception
            If (AppDebug = True) Then MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " + vbCrLf + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies ChckSumBuf(1..15) into word 1 of each 128-word block of MBWrRegBuf, or zeroes those
    ''' words when Sts is False. The index is 1 + 128 * (n - 1), so ChckSumBuf(3) goes to 257. The
    ''' block that starts at 1920 is never touched.
    ''' </summary>
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        Try
            If (Sts = True) Then
                MBWrRegBuf(1) = ChckSumBuf(1)
                MBWrRegBuf(129) = (ChckSumBuf(2))
                MBWrRegBuf(257) = (ChckSumBuf(3))
                MBWrRegBuf(385) = (ChckSumBuf(4))
                MBWrRegBuf(513) = (ChckSumBuf(5))
                MBWrRegBuf(641) = (ChckSumBuf(6))
                MBWrRegBuf(769) = (ChckSumBuf(7))
                MBWrRegBuf(897) = (ChckSumBuf(8))
                MBWrRegBuf(1025) = (ChckSumBuf(9))
                MBWrRegBuf(1153) = (ChckSumBuf(10))
                MBWrRegBuf(1281) = (ChckSumBuf(11))
                MBWrRegBuf(1409) = (ChckSumBuf(12))
                MBWrRegBuf(1537) = (ChckSumBuf(13))
                MBWrRegBuf(1665) = (ChckSumBuf(14))
                MBWrRegBuf(1793) = (ChckSumBuf(15))
            Else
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
            End If
        Catch ex As Exception
            If AppDebug = True Then MsgBox("SetWrRegBufChckSum() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Reads a parameter file: three 16-bit header words into PrmTypInfo, then the data words into
    ''' DataBuf, then a 32-bit sum of all those words. It returns True only when that stored sum
    ''' matches the sum it computes.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean

        Dim IsOk As Boolean = False

        Dim fs As FileStream = Nothing
        Try
            fs = New FileStream(filename, FileMode.Open, FileAccess.Read)
            Dim br As New BinaryReader(fs)

            Dim prmChckSum As Int32 = 0
            Dim DataTmp As UInt16 = 0
            Dim DataLng As UInt32 = 0

            ' The number of data bytes to read comes from getPrmFileLength, and the loop below
            ' reads Len / 2 words. DataBuf must hold that many entries, or the index error falls
            ' into the Catch.
            Dim Len As Integer = getPrmFileLength(fs.Length)

            ' Files shorter than 3844 bytes are rejected before anything is read, and PrmTypInfo
            ' is cleared.
            If fs.Length >= 3844 Then

                For idx As Integer = 0 To 2
                    DataTmp = br.ReadUInt16()
                    prmChckSum += DataTmp
                    PrmTypInfo(idx) = DataTmp
                Next

                For idx As Integer = 0 To (Len / 2) - 1
                    DataTmp = br.ReadUInt16()
                    prmChckSum += DataTmp
                    DataBuf(idx) = DataTmp
                Next
                ' &HFFFFFFFF is the Integer -1 in VB, so the And leaves the sum unchanged. With at
                ' most a few thousand 16-bit words the sum stays positive and converts to UInt32.
                ' For example, header 1,2,3 and data 10 must be followed by the stored value 16. A
                ' file that ends early throws EndOfStreamException here, which the Catch turns
                ' into False.
                If br.ReadUInt32() = Convert.ToUInt32(prmChckSum And &HFFFFFFFF) Then
                    IsOk = True
                Else
                    ' DataBuf has already been overwritten by this point. After a False result it
                    ' holds the file data that failed the check, not its earlier content.
                    IsOk = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                IsOk = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            br.Close()
            fs.Close()
        Catch ex As Exception
            ' Any read, open or index error also clears PrmTypInfo, so a failed load never leaves
            ' a stale header for a later save.
            MsgBox(languageDict("ParametersLoadFromFile") + vbCrLf + ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If fs IsNot Nothing Then fs.Close()
            Return False
        End Try

        Return IsOk
    End Function

    ''' <summary>
    ''' Writes the same layout that PrmtrsLoadToPrm reads: the three PrmTypInfo words, exactly 2048
    ''' words from DataBuf and the 32-bit sum of all of them. DataBuf must have at least 2048
    ''' entries.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        Dim fs As FileStream = Nothing

        Try
            ' FileMode.Create truncates an existing file at once, so an error later in the Try
            ' leaves only what was written up to that point.
            fs = New FileStream(filename, FileMode.Create, FileAccess.Write)
            Dim bw As New BinaryWriter(fs)
            Dim prmChckSum As Int32 = 0

            For idx As Integer = 0 To 2
                prmChckSum += PrmTypInfo(idx)
                bw.Write(PrmTypInfo(idx))
            Next

            For idx As Integer = 0 To 2047
                prmChckSum += DataBuf(idx)
                bw.Write(DataBuf(idx))
            Next
            ' The same positive sum the loader checks. For example, three header words of 0 and
            ' DataBuf words that add up to 5000 store 5000.
            bw.Write(Convert.ToUInt32(prmChckSum And &HFFFFFFFF))
            bw.Close()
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

    ''' <summary>
    ''' Fills every configuration page and then the groups of parameters. All the calls share one
    ''' Try, so an exception in any call skips every call after it.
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
            If AppDebug = True Then MsgBox("GetAllPageCnfgData() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Copies the connection settings now on the form (slave address, Ethernet, IP, gateway, mask,
    ''' TCP port, RS485 and baud index) into DevConStatus, to be restored later by
    ''' ResetDevConStatus.
    ''' </summary>
    Public Sub GetDevConStatus()
        Try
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
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
        Catch ex As Exception
            If AppDebug = True Then MsgBox("GetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Writes the snapshot in DevConStatus back to the controls. Setting a NumericUpDown.Value
    ''' outside its range throws, and the Catch then leaves the rest of the controls unchanged.
    ''' </summary>
    Public Sub ResetDevConStatus()
        Try
            ChckBx_Cnfg_Rs485Enb.Checked = DevConStatus.Rs485Enb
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
            If AppDebug = True Then MsgBox("ResetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Calls the fifteen InitSetCnfg routines in a fixed order and returns the sum of their
    ''' results. There is no Try here, so an exception from any routine reaches the caller and the
    ''' later routines do not run.
    ''' </summary>
    Public Function GetDeviceCnfgAllFrmFile() As Integer
        Dim retCnt As Integer = 0

        retCnt += InitSetCnfgPrgPrm()
        retCnt += InitSetCnfgElcPrm()
        retCnt += InitSetCnfgEngPrm()
        retCnt += InitSetCnfgExtrPrm()
        retCnt += InitSetCnfgIOPrm()
        retCnt += InitSetCnfgSnd01Prm()
        retCnt += InitSetCnfgSnd23Prm()
        retCnt += InitSetCnfgSnd45Prm()
        retCnt += InitSetCnfgSnd67Prm()
        retCnt += InitSetCnfgCommPrm()
        retCnt += InitSetCnfgSynPrm()
        retCnt += InitSetCnfgInStr1Prm()
        retCnt += InitSetCnfgInStr2Prm()
        retCnt += InitSetCnfgInStr3Prm()
        retCnt += InitSetCnfgInStr4Prm()

        Return retCnt
    End Function

    ''' <summary>
    ''' Multiplies by 14.503795 psi per bar; for example, 2 bar gives 29.00759 psi.
    ''' </summary>
    Private Function CnvrtBarToPsi(ByVal Val As Double) As Double
        Try
            Dim PsiVal As Double
            PsiVal = Val * 14.503795
            Return PsiVal
        Catch ex As Exception
            If AppDebug = True Then MsgBox("CnvrtBarToPsi() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Applies F = C * 1.8 + 32; for example, 25 gives 77 and 100 gives 212.
    ''' </summary>
    Private Function CnvrtCntToFhr(ByVal Val As Double) As Double
        Try
            Dim FahrVal As Double
            FahrVal = (Val * 1.8) + 32
            Return FahrVal
        Catch ex As Exception
            If AppDebug = True Then MsgBox("CnvrtCntToFhr() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' TypIx uses the same indexes as SetUnitLblStr: 0 gives psi and 1 gives Fahrenheit, each with
    ''' one decimal in the current culture (2 bar gives "29.0"). 2 gives "---", and any other index
    ''' returns an empty string.
    ''' </summary>
    Private Function CnvrtUnitToUnitStr(ByVal Val As Double, ByVal TypIx As Integer) As String
        Try
            Dim Txt As String
            Txt = ""
            Select Case TypIx
                Case 0 'Pressure Bar to Psi
                    Txt = String.Format("{0:0.0}", CnvrtBarToPsi(Val))
                Case 1 ' Temperature
                    Txt = String.Format("{0:0.0}", CnvrtCntToFhr(Val))
                Case 2  ' Fuel level
                    Txt = "---"
            End Select
            Return Txt
        Catch ex As Exception
            If AppDebug = True Then MsgBox(" CnvrtUnitToUnitStr() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return "???"
        End Try
    End Function

    ''' <summary>
    ''' Returns a two-element array: index 0 is the first unit label and index 1 is the second unit
    ''' label. Percentage has no second unit, so its second text is a single space.
    ''' </summary>
    Private Function SetUnitLblStr(ByVal TypIx As Integer) As String()
        Dim LblTxt(1) As String
        Try
            Select Case TypIx
                Case 0
                    LblTxt(0) = "Bar"
                    LblTxt(1) = "Psi"
                Case 1
                    LblTxt(0) = "°C"
                    LblTxt(1) = "°F"
                Case 2
                    LblTxt(0) = "%"
                    LblTxt(1) = " "
                Case Else
                    LblTxt(0) = "---"
                    LblTxt(1) = "---"
            End Select
            Return LblTxt
        Catch ex As Exception
            If AppDebug = True Then MsgBox(" SetUnitLblStr() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return {"???", "???"}
        End Try
    End Function

    ''' <summary>
    ''' Returns the largest value in column 1 of the 16 rows that SndTable holds for one sender,
    ''' raised by 10%. Because the scan starts at 0, negative entries never raise the result.
    ''' </summary>
    Private Function MaxValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Try
            Dim MaxRsValShrt As Short
            Dim MaxIx As Integer

            MaxRsValShrt = 0
            For MaxIx = 0 To 15
                If (ValBuf(SndIx, MaxIx, 1) > MaxRsValShrt) Then
                    MaxRsValShrt = ValBuf(SndIx, MaxIx, 1)
                End If
            Next
            ' The maximum is kept at least 3 raw steps above the stored minimum, or at least 3
            ' when that minimum is not negative. This keeps the four staggered ranges in
            ' SetMaxValSndCntrl from crossing. It relies on SetMaxValSndCntrl having already
            ' written SndMinValBuf for this sender.
            If SndMinValBuf(SndIx) < 0 Then
                If MaxRsValShrt < SndMinValBuf(SndIx) + 3 Then MaxRsValShrt = SndMinValBuf(SndIx) + 3
            Else
                If MaxRsValShrt < 3 Then MaxRsValShrt = 3
            End If
            ' This adds 10% headroom, and the result is rounded back to Short. For example, 200
            ' becomes 220. Entries above 29788 are held at Short.MaxValue.
            MaxRsValShrt = Math.Min(110 * MaxRsValShrt / 100, Short.MaxValue)
            Return MaxRsValShrt

        Catch ex As Exception
            If (1 = 0) Then MsgBox(" MaxValFnc() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            ' An index error, for example an SndIx outside the table, yields the floor value 3.
            Return 3
        End Try
    End Function

    ''' <summary>
    ''' Returns the lowest negative value in column 1 of the sender's 16 rows, pushed 10% further
    ''' down. It returns 0 when no entry is below zero.
    ''' </summary>
    Private Function MinValFnc(ByVal ValBuf(,,) As Short, ByVal SndIx As Integer) As Short
        Try
            Dim MinRsValShrt As Short
            Dim MinIx As Integer

            MinRsValShrt = 0
            For MinIx = 0 To 15
                If (ValBuf(SndIx, MinIx, 1) < MinRsValShrt) Then MinRsValShrt = ValBuf(SndIx, MinIx, 1)
            Next
            If (MinRsValShrt >= 0) Then
                MinRsValShrt = 0
            Else
                ' The product becomes a Double and is rounded back to Short: -50 becomes -55 and
                ' -7 becomes -8 (from -7.7). Entries below -29789 exceed the Short range here, so
                ' the Catch returns 0.
                MinRsValShrt = 110 * MinRsValShrt / 100
            End If
            Return MinRsValShrt

        Catch ex As Exception
            If (1 = 0) Then MsgBox(" MinValFnc() : ---> " + ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Passes the same value, 255, to each of the five limit label setters: engine speed, generator
    ''' voltage and frequency, and mains voltage and frequency.
    ''' </summary>
    Private Sub InitScndValLbl()
        Dim scndVal As Integer = 255

        EngRpmLimLblSet(scndVal)

        GensVoltLimLblSet(scndVal)

        GensFrqLimLblSet(scndVal)

        MainsVoltLimLblSet(scndVal)

        MainsFrqLimLblSet(scndVal)

    End Sub

End Class
End Namespace
