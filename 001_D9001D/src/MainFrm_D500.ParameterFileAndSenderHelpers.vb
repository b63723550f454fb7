' Helpers for the main form that move device configuration between its controls, shared buffers
' and parameter files. A parameter file holds three header words, shared through PrmTypInfo, then
' the data words, then a 32-bit sum of every word before it; PrmtrsSaveToPrm writes that layout
' and PrmtrsLoadToPrm reads it back and checks the sum. Other helpers pack sensor settings into
' one 16-bit word, convert between byte buffers and strings, and size each sensor's threshold
' controls and unit labels. Further helpers copy checksums into the Modbus write buffer and gather
' page and network settings into shared state. Most helpers swallow their own exceptions and fall
' back to a default result.
Imports D9001D.MBVariable
Imports System.IO
Imports System.Data.SqlClient

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region "Declerations And Initialization"

    ''' <summary>
    ''' Packs the sensor settings into one 16-bit word: SndTyp in bits 0-3, UnUsed in bits 4-6,
    ''' AlarmLvl in bit 7, AlarmHnd in bits 8-9, AlarmOpn in bits 10-11, then LoAlrm, LoWarn, HiAlrm
    ''' and HiWarn in bits 12 to 15. Each field is shifted first and then masked, so bits above a
    ''' field's width are dropped. For example, SndTyp 3 with AlarmHnd 2 and all else 0 gives 3 Or
    ''' &amp;H200 = &amp;H203.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16
        Try
            Dim tmpData As UInt16
            tmpData = 0
            With Strctr
                tmpData = .SndTyp And &HF
                tmpData = tmpData Or (.UnUsed << 4 And &H70)
                tmpData = tmpData Or (.AlarmLvl << 7 And &H80)
                tmpData = tmpData Or (.AlarmHnd << 8 And &H300)
                tmpData = tmpData Or (.AlarmOpn << 10 And &HC00)
                tmpData = tmpData Or (.LoAlrm << 12 And &H1000)
                tmpData = tmpData Or (.LoWarn << 13 And &H2000)
                tmpData = tmpData Or (.HiAlrm << 14 And &H4000)
                tmpData = tmpData Or (.HiWarn << 15 And &H8000)
            End With
            Return tmpData
        Catch ex As Exception
            ' The message box sits under If False, so it never shows; any error returns 0
            ' silently, and the same pattern appears in the other helpers.
            If False Then
                MsgBox("RevParseSndData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Builds a string with one character per byte, using Chr, which maps bytes through the system
    ''' ANSI code page. An empty array gives "", and any exception also gives "".
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Try
            Dim tmpStr As String
            Dim xLop As Integer
            tmpStr = ""
            For xLop = 0 To ChrBuf.Length - 1
                tmpStr &= Chr(ChrBuf(xLop))
            Next
            Return tmpStr
        Catch ex As Exception
            If False Then
                MsgBox("ChrToStr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Reverses ChrToStr by taking the Asc code of each character into one byte, so the result has
    ''' exactly LcdStr.Length bytes. An empty string yields an empty array.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Try
            Dim tmpByte As Byte, tmpChrBuf() As Byte
            Dim xLop As Integer
            ReDim tmpChrBuf(LcdStr.Length - 1)
            For xLop = 1 To LcdStr.Length
                tmpByte = Asc(Mid(LcdStr, xLop, 1))
                tmpChrBuf(xLop - 1) = tmpByte
            Next
            Return tmpChrBuf
        Catch ex As Exception
            If False Then
                MsgBox("StrToChr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' If any character's code does not fit a byte, the conversion throws, and the function
            ' returns a zero-filled array of the same length instead.
            ReDim StrToChr(LcdStr.Length - 1)
        End Try
    End Function

    ''' <summary>
    ''' Fills every byte of the buffer in place with the code of FlsChr, keeping the length
    ''' unchanged, so the buffer is padded to a known character before text is copied in.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Try
            Dim xLop As Integer
            For xLop = 0 To ChrBuf.Length - 1
                ChrBuf(xLop) = Asc(FlsChr)
            Next
        Catch ex As Exception
            If False Then
                MsgBox("FlushToChr() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads the raw range for the sensor from SndTable and stores it in SndMinValBuf and
    ''' SndMaxValBuf. It then applies that range to the sensor's four threshold controls: the
    ''' trackbars take raw units and the up-down boxes take units divided by 10.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        Try
            Dim tmpMaxVal As Short, tmpMinVal As Short
            Dim tmpMaxValD As Decimal, tmpMinValD As Decimal
            tmpMinVal = 0
            tmpMinValD = 0D

            tmpMinVal = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = tmpMinVal
            ' Raw values are in tenths, so a raw minimum of 25 becomes 2.5 in the up-down boxes.
            tmpMinValD = tmpMinVal / 10
            tmpMaxVal = 0
            tmpMaxValD = 0D

            tmpMaxVal = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = tmpMaxVal
            tmpMaxValD = tmpMaxVal / 10
            ' Each threshold's range is offset by one step so that HighAlrm > HighWarn > LowWarn >
            ' LowAlrm can always fit. With a raw range of 0 to 1000, the HighAlrm trackbar runs 3
            ' to 1000, HighWarn 2 to 999, LowWarn 1 to 998 and LowAlrm 0 to 997, and the up-downs
            ' run the same ranges in tenths (0.3 to 100.0, and so on). An SndIx outside 0 to 3
            ' only updates the two buffers.
            Select Case SndIx
                Case 0
                    NumUpDwn_HighAlrm_Snd1.Maximum = tmpMaxValD
                    NumUpDwn_HighWarn_Snd1.Maximum = tmpMaxValD - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = tmpMaxValD - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = tmpMaxValD - 0.3D
                    TrckBr_HighAlrm_Snd1.Maximum = tmpMaxVal
                    TrckBr_HighWarn_Snd1.Maximum = tmpMaxVal - 1
                    TrckBr_LowWarn_Snd1.Maximum = tmpMaxVal - 2
                    TrckBr_LowAlrm_Snd1.Maximum = tmpMaxVal - 3
                    NumUpDwn_HighAlrm_Snd1.Minimum = tmpMinValD + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = tmpMinValD + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = tmpMinValD + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = tmpMinValD
                    TrckBr_HighAlrm_Snd1.Minimum = tmpMinVal + 3
                    TrckBr_HighWarn_Snd1.Minimum = tmpMinVal + 2
                    TrckBr_LowWarn_Snd1.Minimum = tmpMinVal + 1
                    TrckBr_LowAlrm_Snd1.Minimum = tmpMinVal
                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = tmpMaxValD
                    NumUpDwn_HighWarn_Snd2.Maximum = tmpMaxValD - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = tmpMaxValD - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = tmpMaxValD - 0.3D
                    TrckBr_HighAlrm_Snd2.Maximum = tmpMaxVal
                    TrckBr_HighWarn_Snd2.Maximum = tmpMaxVal - 1
                    TrckBr_LowWarn_Snd2.Maximum = tmpMaxVal - 2
                    TrckBr_LowAlrm_Snd2.Maximum = tmpMaxVal - 3
                    NumUpDwn_HighAlrm_Snd2.Minimum = tmpMinValD + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = tmpMinValD + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = tmpMinValD + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = tmpMinValD
                    TrckBr_HighAlrm_Snd2.Minimum = tmpMinVal + 3
                    TrckBr_HighWarn_Snd2.Minimum = tmpMinVal + 2
                    TrckBr_LowWarn_Snd2.Minimum = tmpMinVal + 1
                    TrckBr_LowAlrm_Snd2.Minimum = tmpMinVal
                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = tmpMaxValD
                    NumUpDwn_HighWarn_Snd3.Maximum = tmpMaxValD - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = tmpMaxValD - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = tmpMaxValD - 0.3D
                    TrckBr_HighAlrm_Snd3.Maximum = tmpMaxVal
                    TrckBr_HighWarn_Snd3.Maximum = tmpMaxVal - 1
                    TrckBr_LowWarn_Snd3.Maximum = tmpMaxVal - 2
                    TrckBr_LowAlrm_Snd3.Maximum = tmpMaxVal - 3
                    NumUpDwn_HighAlrm_Snd3.Minimum = tmpMinValD + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = tmpMinValD + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = tmpMinValD + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = tmpMinValD
                    TrckBr_HighAlrm_Snd3.Minimum = tmpMinVal + 3
                    TrckBr_HighWarn_Snd3.Minimum = tmpMinVal + 2
                    TrckBr_LowWarn_Snd3.Minimum = tmpMinVal + 1
                    TrckBr_LowAlrm_Snd3.Minimum = tmpMinVal
                Case 3
                    NumUpDwn_HighAlrm_Snd4.Maximum = tmpMaxValD
                    NumUpDwn_HighWarn_Snd4.Maximum = tmpMaxValD - 0.1D
                    NumUpDwn_LowWarn_Snd4.Maximum = tmpMaxValD - 0.2D
                    NumUpDwn_LowAlrm_Snd4.Maximum = tmpMaxValD - 0.3D
                    TrckBr_HighAlrm_Snd4.Maximum = tmpMaxVal
                    TrckBr_HighWarn_Snd4.Maximum = tmpMaxVal - 1
                    TrckBr_LowWarn_Snd4.Maximum = tmpMaxVal - 2
                    TrckBr_LowAlrm_Snd4.Maximum = tmpMaxVal - 3
                    NumUpDwn_HighAlrm_Snd4.Minimum = tmpMinValD + 0.3D
                    NumUpDwn_HighWarn_Snd4.Minimum = tmpMinValD + 0.2D
                    NumUpDwn_LowWarn_Snd4.Minimum = tmpMinValD + 0.1D
                    NumUpDwn_LowAlrm_Snd4.Minimum = tmpMinValD
                    TrckBr_HighAlrm_Snd4.Minimum = tmpMinVal + 3
                    TrckBr_HighWarn_Snd4.Minimum = tmpMinVal + 2
                    TrckBr_LowWarn_Snd4.Minimum = tmpMinVal + 1
                    TrckBr_LowAlrm_Snd4.Minimum = tmpMinVal
            End Select
        Catch ex As Exception
            If False Then
                MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Chooses the unit label pair by looking for the localized sensor type name inside SndTyp, so
    ''' it must run after languageDict is loaded. The checks run in order (pressure, then
    ''' temperature, then percentage or fuel level), so the first match wins. An unknown type shows
    ''' "---" in both labels.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Try
            Dim tmpStr As String = "", tmpStr2 As String = ""
            ' InStr returns the 1-based position of the match or 0, so any nonzero value counts as
            ' a match.
            If InStr(SndTyp, languageDict("Pressure")) Then
                tmpStr = SetUnitLblStr(0)(0)
                tmpStr2 = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict("Temperature")) Then
                tmpStr = SetUnitLblStr(1)(0)
                tmpStr2 = SetUnitLblStr(1)(1)
            ElseIf InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0 Then
                tmpStr = SetUnitLblStr(2)(0)
                tmpStr2 = SetUnitLblStr(2)(1)
            Else
                tmpStr = "---"
                tmpStr2 = "---"
            End If

            ' SndIx 0 to 3 picks the label pair of sensors 1 to 4; any other index leaves every
            ' label untouched.
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = tmpStr
                    Lbl_AlrmUnit2_Snd1.Text = tmpStr2
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = tmpStr
                    Lbl_AlrmUnit2_Snd2.Text = tmpStr2
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = tmpStr
                    Lbl_AlrmUnit2_Snd3.Text = tmpStr2
                Case 3
                    Lbl_AlrmUnit1_Snd4.Text = tmpStr
                    Lbl_AlrmUnit2_Snd4.Text = tmpStr2
            End Select
        Catch ex As Exception
            If False Then
                MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " + vbCrLf + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies ChckSumBuf(1) to ChckSumBuf(15) into MBWrRegBuf at index 1 + 128 * (k - 1), which is
    ''' the second word of each 128-register block. For example, k = 15 lands at 1 + 128 * 14 =
    ''' 1793. Passing False writes 0 to the same fifteen slots instead.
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
            If False Then
                MsgBox("SetWrRegBufChckSum() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Reads three header words into PrmTypInfo and DataLen / 2 data words into DataBuf, adding
    ''' every word into DataChkSum, then compares the trailing UInt32 with that sum. For example,
    ''' header 1, 2, 3 with data 10, 20 must end with 36. DataBuf must be large enough for DataLen /
    ''' 2 words. It is overwritten before the sum is checked, so a False result can still leave
    ''' loaded words in it.
    ''' </summary>
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim ReadStat As Boolean = False

        Dim BinDport As System.IO.FileStream = Nothing
        Try
            BinDport = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            Dim DataFromFile As New System.IO.BinaryReader(BinDport)
            Dim DataChkSum As Integer
            Dim InBuf16 As UInt16
            Dim InBuf32 As UInt32
            Dim DataLen As Integer
            Dim PrmLen As Integer

            DataChkSum = 0
            InBuf16 = 0
            InBuf32 = 0

            ' getPrmFileLength turns the file size into the number of data bytes to read; the
            ' header and checksum are read on either side of that count.
            DataLen = getPrmFileLength(BinDport.Length)

            ' Files shorter than 3844 bytes are rejected before any read, and PrmTypInfo is
            ' cleared so no stale header survives.
            If (BinDport.Length >= 3844) Then
                Dim txLop As Integer
                For txLop = 0 To 2
                    InBuf16 = DataFromFile.ReadUInt16
                    DataChkSum += InBuf16
                    PrmTypInfo(txLop) = InBuf16
                Next
                For txLop = 0 To DataLen / 2 - 1
                    InBuf16 = DataFromFile.ReadUInt16
                    DataChkSum += InBuf16
                    DataBuf(txLop) = InBuf16
                Next
                InBuf32 = DataFromFile.ReadUInt32
                ' The stored sum must equal the plain sum of the header and data words. On a
                ' mismatch the header is cleared and the user is told the file is wrong or
                ' corrupt.
                If (InBuf32 = Convert.ToUInt32(DataChkSum And &HFFFFFFFF)) Then
                    ReadStat = True
                Else
                    ReadStat = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                ReadStat = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If
            DataFromFile.Close()
            BinDport.Close()
        Catch ex As Exception
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If BinDport IsNot Nothing Then BinDport.Close()
            Return False
        End Try
        Return ReadStat
    End Function

    ''' <summary>
    ''' Writes the layout PrmtrsLoadToPrm expects: the three PrmTypInfo words, exactly 2048 words of
    ''' DataBuf and a UInt32 sum of all 2051 words. BinaryWriter writes these in little-endian
    ''' order, so the file is 6 + 4096 + 4 = 4106 bytes long. FileMode.Create replaces any existing
    ''' file, and DataBuf is only read.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
        Dim BinFport As System.IO.FileStream = Nothing
        Try
            BinFport = New System.IO.FileStream(filename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            Dim DataToFile As New System.IO.BinaryWriter(BinFport)
            Dim xLop As Integer
            Dim DataChkSum As Integer

            DataChkSum = 0
            For xLop = 0 To 2
                DataChkSum += PrmTypInfo(xLop)
                DataToFile.Write(PrmTypInfo(xLop))
            Next
            For xLop = 0 To 2048 - 1
                DataChkSum += DataBuf(xLop)
                DataToFile.Write(DataBuf(xLop))
            Next
            ' The sum is kept in an Integer; 2051 words of at most 65535 each stay well inside its
            ' range, so the value written is the exact total.
            DataToFile.Write(Convert.ToUInt32(DataChkSum And &HFFFFFFFF))
            DataToFile.Close()
            BinFport.Close()
        Catch ex As Exception
            ' The close is wrapped in its own Try so that a second failure while closing cannot
            ' hide the original error shown next.
            If BinFport IsNot Nothing Then
                Try
                    BinFport.Close()
                Catch
                End Try
            End If
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' Refreshes every configuration page and then every parameter group from the current form
    ''' state, in the order listed. All calls share one Try, so the first call that throws stops the
    ''' rest without any message.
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
            GetPageLedOutConfig()
            GetPageSnd1Config()
            GetPageSnd2Config()
            GetPageSnd3Config()
            GetPageSnd4Config()
            GetPageSynPrm()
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
            If False Then
                MsgBox("GetAllPageCnfgData() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Copies the Modbus address, TCP port, Ethernet and RS-485 settings and each address octet
    ''' from the form into DevConStatus. Convert.ToByte rounds the decimal value and throws if it
    ''' falls outside 0 to 255. The copy then stops part way, leaving fields already set updated and
    ''' the rest unchanged.
    ''' </summary>
    Public Sub GetDevConStatus()
        Try
            DevConStatus.SlvAddrs = Convert.ToByte(NumUpDwn_Cnfg_ModBusAdr.Value)
            DevConStatus.MbTcpPort = Convert.ToInt32(NumUpDwn_Cnfg_ModBusTcpPort.Value)
            DevConStatus.EthrntEnb = ChckBx_Cnfg_EthrntEnb.Checked
            DevConStatus.NetworkIp(0) = Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct1.Value)
            DevConStatus.NetworkIp(1) = Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct2.Value)
            DevConStatus.NetworkIp(2) = Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct3.Value)
            DevConStatus.NetworkIp(3) = Convert.ToByte(NumUpDwn_Cnfg_NtwIpOct4.Value)
            DevConStatus.GateWayIp(0) = Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct1.Value)
            DevConStatus.GateWayIp(1) = Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct2.Value)
            DevConStatus.GateWayIp(2) = Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct3.Value)
            DevConStatus.GateWayIp(3) = Convert.ToByte(NumUpDwn_Cnfg_GwyIpOct4.Value)
            DevConStatus.SubnetMask(0) = Convert.ToByte(NumUpDwn_Cnfg_SubMskOct1.Value)
            DevConStatus.SubnetMask(1) = Convert.ToByte(NumUpDwn_Cnfg_SubMskOct2.Value)
            DevConStatus.SubnetMask(2) = Convert.ToByte(NumUpDwn_Cnfg_SubMskOct3.Value)
            DevConStatus.SubnetMask(3) = Convert.ToByte(NumUpDwn_Cnfg_SubMskOct4.Value)
            DevConStatus.UserIPNumber1(0) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp1Oct1.Value)
            DevConStatus.UserIPNumber1(1) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp1Oct2.Value)
            DevConStatus.UserIPNumber1(2) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp1Oct3.Value)
            DevConStatus.UserIPNumber1(3) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp1Oct4.Value)
            DevConStatus.UserIPNumber2(0) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp2Oct1.Value)
            DevConStatus.UserIPNumber2(1) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp2Oct2.Value)
            DevConStatus.UserIPNumber2(2) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp2Oct3.Value)
            DevConStatus.UserIPNumber2(3) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp2Oct4.Value)
            DevConStatus.UserIPNumber3(0) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp3Oct1.Value)
            DevConStatus.UserIPNumber3(1) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp3Oct2.Value)
            DevConStatus.UserIPNumber3(2) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp3Oct3.Value)
            DevConStatus.UserIPNumber3(3) = Convert.ToByte(NumUpDwn_Cnfg_UsrIp3Oct4.Value)
            DevConStatus.Rs485Enb = ChckBx_Cnfg_Rs485Enb.Checked
            ' SelectedIndex is -1 when no baud rate is selected, and that value is stored as is.
            DevConStatus.Rs485BaudIx = CmbBx_Cnfg_Rs485_Baud.SelectedIndex
        Catch ex As Exception
            If False Then
                MsgBox("GetDevConStatus() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

End Class
End Namespace
