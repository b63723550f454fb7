' Converts the sender and input configuration between the form's controls, packed 16-bit words and
' byte buffers, and reads and writes parameter files. GetPageSnd3Config collects the third sender
' page into CnfgSnd23Prm. It does so through RevParseSndData, which builds the type word, and
' through FlushToChr and StrToChr, which fill the fixed-length text buffers.
' ParseInputData/RevParseInputData and ParseSndData/RevParseSndData are matching unpack/pack pairs
' over fixed bit layouts. SetMaxValSndCntrl and SetValLblUnitSndCntrl prepare a sender page's
' limit ranges and unit labels, and SetWrRegBufChckSum fills or clears checksum slots in
' MBWrRegBuf. Most methods swallow exceptions and show a message only in debug mode, while the two
' file handlers always report failures and return False.
Imports System.IO


Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Fills the Snd2* fields of CnfgSnd23Prm from the third sender page, whose zero-based index is
    ''' 2. A limit whose checkbox is cleared is stored as 0 with its flag bit off, so the stored
    ''' limit and the flag always agree.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Dim IXSnd As Integer
        Dim datapars As SndTypDataPars
        Dim SbDevReg As UShort
        Dim DpBuff() As Byte
        Dim xCount1, xCount2, xCount3 As Integer

        Try

            datapars.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex
            datapars.UnUsed = 0
            datapars.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex
            datapars.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex
            datapars.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex
            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                datapars.LoAlrm = 1
                ' Limits are kept as integer tenths: a display value of 12.5 is stored as 125, the
                ' same scale SetMaxValSndCntrl divides by 10.
                CnfgSnd23Prm.Snd2LowAlrmLim = NumUpDwn_LowAlrm_Snd3.Value * 10
            Else
                datapars.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If
            If ChckBx_LowWarnEnb_Snd3.Checked Then
                datapars.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = NumUpDwn_LowWarn_Snd3.Value * 10
            Else
                datapars.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If
            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                datapars.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = NumUpDwn_HighAlrm_Snd3.Value * 10
            Else
                datapars.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If
            If ChckBx_HighWarnEnb_Snd3.Checked Then
                datapars.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = NumUpDwn_HighWarn_Snd3.Value * 10
            Else
                datapars.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            ' Packs the page's selections into one word using the bit layout in RevParseSndData.
            ' The flags set above land in bits 12 to 15.
            SbDevReg = RevParseSndData(datapars)
            CnfgSnd23Prm.Snd2TypParam = SbDevReg

            ' SndTable row 2 holds 16 two-value entries, which are interleaved into the flat
            ' table: entry 5 goes to positions 10 and 11.
            For IXSnd = 0 To 15
                CnfgSnd23Prm.Snd2Table(2 * IXSnd) = SndTable(2, IXSnd, 0)
                CnfgSnd23Prm.Snd2Table(2 * IXSnd + 1) = SndTable(2, IXSnd, 1)
            Next

            ' Pads every text buffer with spaces first, so a shorter new text cannot leave
            ' characters from an earlier, longer value behind.
            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " ")
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " ")
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " ")

            ' Copies only as many bytes as the text has. A text longer than its buffer throws
            ' inside the loop, and the catch then ends the method with the remaining strings left
            ' as padded.
            DpBuff = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For xCount1 = 0 To DpBuff.Length - 1
                CnfgSnd23Prm.Snd2NameStr(xCount1) = DpBuff(xCount1)
            Next

            DpBuff = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For xCount2 = 0 To DpBuff.Length - 1
                CnfgSnd23Prm.Snd2LowAlrmStr(xCount2) = DpBuff(xCount2)
            Next

            DpBuff = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For xCount3 = 0 To DpBuff.Length - 1
                CnfgSnd23Prm.Snd2HighAlrmStr(xCount3) = DpBuff(xCount3)
            Next


        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Enables or disables the exercise-schedule controls together. The week combos follow a
    ''' separate rule from the day and time pickers.
    ''' </summary>
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)

        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl

        ' When enabling, the week combos are switched on only if a period other than index 0 is
        ' chosen, and otherwise they keep their current state. The Not Enbl branch makes disabling
        ' always reach them.
        If CBool(Enbl And CmbBx_Cnfg_MdExrPrd.SelectedIndex > 0) Or Not Enbl Then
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

    ''' <summary>
    ''' Unpacks an input word from least significant bit upward: InpFunc bits 0-6, LatchTyp bit 7,
    ''' AlarmTyp 8-9, SmplTyp 10-11, ContcTyp 12, SwtchTyp 13, InpDly 14-15. For example, &amp;H4085
    ''' gives InpFunc 5, LatchTyp 1, InpDly 1 and zero for the rest.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UShort) As INDataPars
        Dim WrkBuff As UShort
        Dim datapars As INDataPars

        Try

            WrkBuff = Val

            ' Each step masks the low field width (2^n - 1) and then shifts the consumed bits
            ' away, so the next field starts at bit 0.
            datapars.InpFunc = CUShort(WrkBuff And CUShort(2 ^ 7 - 1))
            WrkBuff = CUShort(WrkBuff >> 7)
            datapars.LatchTyp = CUShort(WrkBuff And CUShort(2 ^ 1 - 1))
            WrkBuff = CUShort(WrkBuff >> 1)
            datapars.AlarmTyp = CUShort(WrkBuff And CUShort(2 ^ 2 - 1))
            WrkBuff = CUShort(WrkBuff >> 2)
            datapars.SmplTyp = CUShort(WrkBuff And CUShort(2 ^ 2 - 1))
            WrkBuff = CUShort(WrkBuff >> 2)
            datapars.ContcTyp = CUShort(WrkBuff And CUShort(2 ^ 1 - 1))
            WrkBuff = CUShort(WrkBuff >> 1)
            datapars.SwtchTyp = CUShort(WrkBuff And CUShort(2 ^ 1 - 1))
            WrkBuff = CUShort(WrkBuff >> 1)
            datapars.InpDly = CUShort(WrkBuff And CUShort(2 ^ 2 - 1))


            Return datapars
        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' On any failure every field comes back as 0, which is indistinguishable from a
            ' genuine all-zero word.
            datapars.InpFunc = 0
            datapars.LatchTyp = 0
            datapars.AlarmTyp = 0
            datapars.SmplTyp = 0
            datapars.ContcTyp = 0
            datapars.SwtchTyp = 0
            datapars.InpDly = 0
            Return datapars
        End Try

    End Function

    ''' <summary>
    ''' Inverse of ParseInputData with the same layout. Each field is shifted to its position and
    ''' masked, so a field value too wide for its slot is truncated instead of spilling into the
    ''' neighbouring field.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort
        Dim WrkBuff As UShort
        Dim datapars As INDataPars

        Try
            WrkBuff = 0
            datapars = Strctr
            WrkBuff = CUShort(Strctr.InpFunc And CUShort(2 ^ 7 - 1))
            ' The mask (2^8-1)-(2^7-1) equals 128, which is bit 7 alone. The later masks are built
            ' the same way: (2^16-1)-(2^14-1) is &HC000 for bits 14-15.
            WrkBuff += CUShort(Strctr.LatchTyp << 7 And CUShort((2 ^ 8 - 1) - (2 ^ 7 - 1)))
            ' Because the masks never overlap, adding the fields gives the same result as OR-ing
            ' them.
            WrkBuff += CUShort(Strctr.AlarmTyp << 8 And CUShort((2 ^ 10 - 1) - (2 ^ 8 - 1)))
            WrkBuff += CUShort(Strctr.SmplTyp << 10 And CUShort((2 ^ 12 - 1) - (2 ^ 10 - 1)))
            WrkBuff += CUShort(Strctr.ContcTyp << 12 And CUShort((2 ^ 13 - 1) - (2 ^ 12 - 1)))
            WrkBuff += CUShort(Strctr.SwtchTyp << 13 And CUShort((2 ^ 14 - 1) - (2 ^ 13 - 1)))
            WrkBuff += CUShort(Strctr.InpDly << 14 And CUShort((2 ^ 16 - 1) - (2 ^ 14 - 1)))

            RevParseInputData = WrkBuff
        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            RevParseInputData = 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks a sender type word: SndTyp bits 0-3, UnUsed 4-6, AlarmLvl 7, AlarmHnd 8-9, AlarmOpn
    ''' 10-11, then LoAlrm, LoWarn, HiAlrm and HiWarn in bits 12 to 15. For example, &amp;HF203
    ''' gives SndTyp 3, AlarmHnd 2 and all four limit flags set.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars
        Dim WrkBuff As UShort
        Dim datapars As SndTypDataPars


        Try
            WrkBuff = Val

            datapars.SndTyp = CUShort(WrkBuff And CUShort(2 ^ 4 - 1))
            WrkBuff = CUShort(WrkBuff >> 4)
            datapars.UnUsed = CUShort(WrkBuff And CUShort(2 ^ 3 - 1))
            WrkBuff = CUShort(WrkBuff >> 3)
            datapars.AlarmLvl = CUShort(WrkBuff And CUShort(2 ^ 1 - 1))
            WrkBuff = CUShort(WrkBuff >> 1)
            datapars.AlarmHnd = CUShort(WrkBuff And CUShort(2 ^ 2 - 1))
            WrkBuff = CUShort(WrkBuff >> 2)
            datapars.AlarmOpn = CUShort(WrkBuff And CUShort(2 ^ 2 - 1))
            WrkBuff = CUShort(WrkBuff >> 2)
            datapars.LoAlrm = CUShort(WrkBuff And CUShort(2 ^ 1 - 1))
            WrkBuff = CUShort(WrkBuff >> 1)
            datapars.LoWarn = CUShort(WrkBuff And CUShort(2 ^ 1 - 1))
            WrkBuff = CUShort(WrkBuff >> 1)
            datapars.HiAlrm = CUShort(WrkBuff And CUShort(2 ^ 1 - 1))
            WrkBuff = CUShort(WrkBuff >> 1)
            datapars.HiWarn = CUShort(WrkBuff And CUShort(2 ^ 1 - 1))

            Return datapars
        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            datapars.SndTyp = 0
            datapars.UnUsed = 0
            datapars.AlarmLvl = 0
            datapars.AlarmHnd = 0
            datapars.AlarmOpn = 0
            datapars.LoAlrm = 0
            datapars.LoWarn = 0
            datapars.HiAlrm = 0
            datapars.HiWarn = 0
            Return datapars
        End Try
    End Function

    ''' <summary>
    ''' Packs a SndTypDataPars back into a word with the layout ParseSndData reads, so unpacking and
    ''' repacking a word reproduces it.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort
        Dim WrkBuff As UShort
        Dim datapars As SndTypDataPars


        Try
            WrkBuff = 0
            datapars = Strctr

            WrkBuff = CUShort(Strctr.SndTyp And CUShort(2 ^ 4 - 1))
            WrkBuff += CUShort(Strctr.UnUsed << 4 And CUShort((2 ^ 7 - 1) - (2 ^ 4 - 1)))
            WrkBuff += CUShort(Strctr.AlarmLvl << 7 And CUShort((2 ^ 8 - 1) - (2 ^ 7 - 1)))
            WrkBuff += CUShort(Strctr.AlarmHnd << 8 And CUShort((2 ^ 10 - 1) - (2 ^ 8 - 1)))
            WrkBuff += CUShort(Strctr.AlarmOpn << 10 And CUShort((2 ^ 12 - 1) - (2 ^ 10 - 1)))
            WrkBuff += CUShort(Strctr.LoAlrm << 12 And CUShort((2 ^ 13 - 1) - (2 ^ 12 - 1)))
            WrkBuff += CUShort(Strctr.LoWarn << 13 And CUShort((2 ^ 14 - 1) - (2 ^ 13 - 1)))
            WrkBuff += CUShort(Strctr.HiAlrm << 14 And CUShort((2 ^ 15 - 1) - (2 ^ 14 - 1)))
            ' The top mask is &H8000, so only bit 0 of HiWarn reaches bit 15.
            WrkBuff += CUShort(Strctr.HiWarn << 15 And CUShort((2 ^ 16 - 1) - (2 ^ 15 - 1)))

            RevParseSndData = WrkBuff
        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            RevParseSndData = 0
        End Try

    End Function

    ''' <summary>
    ''' Builds a string with one character per byte through Chr; an empty array gives "".
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Dim xWrDig As Integer
        Dim WrkStr As String

        Try
            WrkStr = ""
            For xWrDig = 0 To (ChrBuf.Length - 1)
                WrkStr = WrkStr & Chr(ChrBuf(xWrDig))
            Next xWrDig
            ChrToStr = WrkStr
        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ChrToStr = ""
        End Try

    End Function

    ''' <summary>
    ''' Returns one byte per character, taken from the character's Asc code. Mid is 1-based, so
    ''' character i is stored at index i - 1, and an empty string gives an empty array.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Dim xValIx As Integer
        Dim xChrVal As Byte
        Dim WrkBuff() As Byte

        Try
            ReDim WrkBuff(0 To LcdStr.Length - 1)
            For xValIx = 1 To LcdStr.Length
                ' An Asc code above 255 cannot be stored in a Byte and throws; the catch then
                ' returns a zero-filled array of the same length.
                xChrVal = Asc(Mid(LcdStr, xValIx, 1))
                WrkBuff(xValIx - 1) = xChrVal
            Next
            StrToChr = WrkBuff
        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ReDim WrkBuff(0 To LcdStr.Length - 1)
            StrToChr = WrkBuff
        End Try

    End Function

    ''' <summary>
    ''' Overwrites every element of the buffer with the character's code, leaving its length
    ''' unchanged.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Dim xLopIx As Integer
        Try
            For xLopIx = 0 To (ChrBuf.Length - 1)
                ChrBuf(xLopIx) = Asc(FlsChr)
            Next
        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Sets the four limit controls of one sender page from the table's minimum and maximum, which
    ''' are held as raw tenths. Raw values go to the track bars, values divided by 10 go to the
    ''' numeric boxes, and the raw values are also kept in SndMinValBuf and SndMaxValBuf.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        Dim xMaxValDis, xMinValDis As Decimal
        Dim xMaxVal, xMinVal As Integer
        Dim xMaxValBf, xMinValBf As Short

        Try

            xMinVal = 0
            xMinValDis = 0D
            xMinValBf = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = xMinValBf
            xMinVal = xMinValBf
            ' The division is not integer division: a raw 125 becomes 12.5.
            xMinValDis = xMinValBf / 10

            xMaxVal = 0
            xMaxValDis = 0
            xMaxValBf = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = xMaxValBf
            xMaxVal = xMaxValBf
            xMaxValDis = xMaxValBf / 10

            ' The ranges are staggered one raw step per limit. With a raw minimum of 0 and maximum
            ' of 1000, HighAlrm gets 0.3 to 100.0, HighWarn 0.2 to 99.9, LowWarn 0.1 to 99.8 and
            ' LowAlrm 0 to 99.7, and the track bars get 3-1000, 2-999, 1-998 and 0-997. This keeps
            ' room for the ordering LowAlrm, LowWarn, HighWarn, HighAlrm. Other indices change no
            ' controls.
            Select Case SndIx
                Case 0
                    ' Maximum is set before Minimum. The WinForms controls pull their current
                    ' Value into the new range, so calling this can change the displayed limits.
                    NumUpDwn_HighAlrm_Snd1.Maximum = xMaxValDis
                    NumUpDwn_HighWarn_Snd1.Maximum = xMaxValDis - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = xMaxValDis - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = xMaxValDis - 0.3D
                    TrckBr_HighAlrm_Snd1.Maximum = xMaxVal
                    TrckBr_HighWarn_Snd1.Maximum = xMaxVal - 1
                    TrckBr_LowWarn_Snd1.Maximum = xMaxVal - 2
                    TrckBr_LowAlrm_Snd1.Maximum = xMaxVal - 3

                    NumUpDwn_HighAlrm_Snd1.Minimum = xMinValDis + 0.3D
                    NumUpDwn_HighWarn_Snd1.Minimum = xMinValDis + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = xMinValDis + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = xMinValDis
                    TrckBr_HighAlrm_Snd1.Minimum = xMinVal + 3
                    TrckBr_HighWarn_Snd1.Minimum = xMinVal + 2
                    TrckBr_LowWarn_Snd1.Minimum = xMinVal + 1
                    TrckBr_LowAlrm_Snd1.Minimum = xMinVal
                Case 1
                    NumUpDwn_HighAlrm_Snd2.Maximum = xMaxValDis
                    NumUpDwn_HighWarn_Snd2.Maximum = xMaxValDis - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = xMaxValDis - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = xMaxValDis - 0.3D
                    TrckBr_HighAlrm_Snd2.Maximum = xMaxVal
                    TrckBr_HighWarn_Snd2.Maximum = xMaxVal - 1
                    TrckBr_LowWarn_Snd2.Maximum = xMaxVal - 2
                    TrckBr_LowAlrm_Snd2.Maximum = xMaxVal - 3

                    NumUpDwn_HighAlrm_Snd2.Minimum = xMinValDis + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = xMinValDis + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = xMinValDis + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = xMinValDis
                    TrckBr_HighAlrm_Snd2.Minimum = xMinVal + 3
                    TrckBr_HighWarn_Snd2.Minimum = xMinVal + 2
                    TrckBr_LowWarn_Snd2.Minimum = xMinVal + 1
                    TrckBr_LowAlrm_Snd2.Minimum = xMinVal

                Case 2
                    NumUpDwn_HighAlrm_Snd3.Maximum = xMaxValDis
                    NumUpDwn_HighWarn_Snd3.Maximum = xMaxValDis - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = xMaxValDis - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = xMaxValDis - 0.3D
                    TrckBr_HighAlrm_Snd3.Maximum = xMaxVal
                    TrckBr_HighWarn_Snd3.Maximum = xMaxVal - 1
                    TrckBr_LowWarn_Snd3.Maximum = xMaxVal - 2
                    TrckBr_LowAlrm_Snd3.Maximum = xMaxVal - 3

                    NumUpDwn_HighAlrm_Snd3.Minimum = xMinValDis + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = xMinValDis + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = xMinValDis + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = xMinValDis
                    TrckBr_HighAlrm_Snd3.Minimum = xMinVal + 3
                    TrckBr_HighWarn_Snd3.Minimum = xMinVal + 2
                    TrckBr_LowWarn_Snd3.Minimum = xMinVal + 1
                    TrckBr_LowAlrm_Snd3.Minimum = xMinVal

            End Select
        Catch ex As Exception
            If MainControlModule.DebugMode Then
                MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Chooses the unit labels by looking for the localized type names inside SndTyp, in this
    ''' order: pressure, temperature, then percentage or fuel level. The first match wins, and no
    ''' match shows "---".
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Dim LblValStr, LblUntStr As String
        Dim FlagSts As Boolean

        Try
            FlagSts = InStr(SndTyp, languageDict("Pressure")) <> 0
            If FlagSts Then
                ' Each SetUnitLblStr entry is a pair: element 0 goes to the value label and
                ' element 1 to the unit label.
                LblValStr = SetUnitLblStr(0)(0)
                LblUntStr = SetUnitLblStr(0)(1)
            Else
                FlagSts = InStr(SndTyp, languageDict("Temperature")) <> 0
                If FlagSts Then
                    LblValStr = SetUnitLblStr(1)(0)
                    LblUntStr = SetUnitLblStr(1)(1)
                Else
                    FlagSts = (InStr(SndTyp, languageDict("Percentage")) <> 0) Or (InStr(SndTyp, languageDict("FuelLevel")) <> 0)
                    If FlagSts Then
                        LblValStr = SetUnitLblStr(2)(0)
                        LblUntStr = SetUnitLblStr(2)(1)
                    Else
                        LblValStr = "---"
                        LblUntStr = "---"
                    End If
                End If
            End If
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = LblValStr
                    Lbl_AlrmUnit2_Snd1.Text = LblUntStr
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = LblValStr
                    Lbl_AlrmUnit2_Snd2.Text = LblUntStr
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = LblValStr
                    Lbl_AlrmUnit2_Snd3.Text = LblUntStr
            End Select


        Catch ex As Exception
            FlagSts = MainControlModule.DebugMode
            If FlagSts Then
                MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Writes to, or zeroes, the word at offset 1 of each of 15 consecutive 128-word blocks of
    ''' MBWrRegBuf. Block k (0 to 14) sits at index 1 + 128*k and takes ChckSumBuf(k + 1); for
    ''' example, index 257 is block 2 and takes ChckSumBuf(3).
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

                ' False writes 0 to the same 15 positions and leaves the rest of the buffer
                ' untouched.
                Case False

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
            If MainControlModule.DebugMode Then
                MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

    '''''''CONFIGURATION FILE HANDLER'''''
    Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean
        ' Expected file layout: three header words into PrmTypInfo, then the data words into
        ' DataBuf, then a UInt32 equal to the sum of every preceding 16-bit word.
        Dim FigPrm As Boolean = False
        Dim ChkDataBw As System.IO.FileStream
        Dim ChkDataBr As System.IO.BinaryReader
        Dim ChkSumAq, DataIx, datacountx, tempx As Integer
        Dim daux As UShort
        Dim filesize As Integer

        Try
            ChkDataBw = New System.IO.FileStream(filename, System.IO.FileMode.Open, System.IO.FileAccess.Read)
            ChkDataBr = New BinaryReader(ChkDataBw)

            ChkSumAq = 0
            daux = 0
            datacountx = 0

            ' The number of data bytes to read comes from getPrmFileLength, and the loop below
            ' reads half that many words.
            filesize = getPrmFileLength(CInt(ChkDataBw.Length))

            ' A file shorter than 3844 bytes is rejected before anything is read.
            If ChkDataBw.Length >= 3844L Then
                For tempx = 0 To 2
                    daux = ChkDataBr.ReadUInt16
                    ChkSumAq += daux
                    PrmTypInfo(tempx) = daux
                Next


                ' DataBuf is filled while reading, so it is already overwritten even when the
                ' checksum check below fails; only PrmTypInfo is cleared on failure.
                For DataIx = 0 To ((filesize / 2) - 1)
                    ' A file that ends before the expected words or checksum throws on read, and
                    ' the catch reports it and returns False.
                    daux = ChkDataBr.ReadUInt16
                    ChkSumAq += daux
                    DataBuf(DataIx) = daux
                Next
                ' At most 2051 words of up to 65535 each sum to roughly 134 million. That fits in
                ' an Integer and stays non-negative, so the UInt32 conversion does not fail.
                If ChkDataBr.ReadUInt32 = Convert.ToUInt32(ChkSumAq And &HFFFFFFFF) Then
                    FigPrm = True
                Else
                    FigPrm = False
                    Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If
            Else
                FigPrm = False
                Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
                MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            End If

            ChkDataBr.Close()
            ChkDataBw.Close()

        Catch ex As Exception
            ' Any exception clears the header info, closes whichever streams were opened and
            ' returns False.
            MsgBox(languageDict("ParametersLoadFromFile") & vbCrLf & ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            Array.Clear(PrmTypInfo, 0, PrmTypInfo.Length)
            If ChkDataBr IsNot Nothing Then ChkDataBr.Close()
            If ChkDataBw IsNot Nothing Then ChkDataBw.Close()
            Return False
        End Try

        Return FigPrm

    End Function
    ''' <summary>
    ''' Writes the layout PrmtrsLoadToPrm reads: the three PrmTypInfo words, exactly 2048 data
    ''' words, then their running sum as a UInt32. DataBuf must therefore hold at least 2048
    ''' entries.
    ''' </summary>
    Public Function PrmtrsSaveToPrm(ByVal filename As String, ByRef DataBuf() As UShort) As Boolean

        Dim ChkDataBrw As System.IO.BinaryWriter
        Dim ChkDataBrwFl As System.IO.FileStream
        Dim ChkSumAq, Dataix, Prmx As Integer

        Try
            ' FileMode.Create truncates an existing file, so a failure partway through leaves a
            ' partly written file behind.
            ChkDataBrwFl = New System.IO.FileStream(filename, System.IO.FileMode.Create, System.IO.FileAccess.Write)
            ChkDataBrw = New BinaryWriter(ChkDataBrwFl)
            ChkSumAq = 0
            For Prmx = 0 To 2
                ChkSumAq += PrmTypInfo(Prmx)
                ChkDataBrw.Write(PrmTypInfo(Prmx))
            Next

            For Dataix = 0 To 2047
                ChkSumAq += DataBuf(Dataix)
                ChkDataBrw.Write(DataBuf(Dataix))
            Next

            ' The sum covers the header words and the data words, matching the total the loader
            ' recomputes.
            ChkDataBrw.Write(Convert.ToUInt32(ChkSumAq And &HFFFFFFFF))
            ChkDataBrw.Close()
            ChkDataBrwFl.Close()
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
            If ChkDataBrw IsNot Nothing Then ChkDataBrw.Close()
            If ChkDataBrwFl IsNot Nothing Then ChkDataBrwFl.Close()
            Return False
        End Try
        Return True

    End Function


End Class
End Namespace
