' Reads one sender's tab-page controls into a configuration record, and converts between packed
' 16-bit control words and per-field records. It also converts between text and byte buffers, sets
' the alarm controls' ranges from a sender's calibration table, and puts checksums into the
' register write buffer. A page read takes each combo index and check box, packs them with
' RevParseSndData, copies the table row from SndTable, and fills each fixed-length text buffer
' with FlushToChr, StrToChr and a bounded copy. The methods share form-level state: CnfgSnd01Prm,
' CnfgSnd23Prm, SndTable, SndMinValBuf, SndMaxValBuf and MBVariable.MBWrRegBuf. Every method traps
' its own exceptions, so a failure returns zero or empty defaults or leaves a target partly
' written.
Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies the second sender page into the Snd1 fields of CnfgSnd01Prm. The order is: flags and
    ''' limits, then the packed type word, then the table, then the text buffers. An exception part
    ''' way through leaves the earlier fields updated and the later ones unchanged.
    ''' </summary>
    Private Sub GetPageSnd2Config()
        Try

            '***************************************************************************************************
            'Fills in the tab-page fields
            Dim SndTypDataStrctr As SndTypDataPars
            ' Each SelectedIndex is stored as the field code, so the order of items in each combo
            ' list sets the number that is packed into the control word.
            SndTypDataStrctr.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex()
            SndTypDataStrctr.UnUsed = 0
            SndTypDataStrctr.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex()
            SndTypDataStrctr.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex()
            SndTypDataStrctr.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex()

            ' Each check box sets a flag bit and its limit together, so the word and the limit
            ' stay consistent. The limit is stored in tenths (12.5 on screen becomes 125), and a
            ' disabled limit is written as 0.
            If ChckBx_LowAlrmEnb_Snd2.Checked Then
                SndTypDataStrctr.LoAlrm = 1
                CnfgSnd01Prm.Snd1LowAlrmLim = NumUpDwn_LowAlrm_Snd2.Value * 10
            Else
                SndTypDataStrctr.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If

            If ChckBx_LowWarnEnb_Snd2.Checked Then
                SndTypDataStrctr.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = NumUpDwn_LowWarn_Snd2.Value * 10
            Else
                SndTypDataStrctr.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If

            If ChckBx_HighAlrmEnb_Snd2.Checked Then
                SndTypDataStrctr.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = NumUpDwn_HighAlrm_Snd2.Value * 10
            Else
                SndTypDataStrctr.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If

            If ChckBx_HighWarnEnb_Snd2.Checked Then
                SndTypDataStrctr.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = NumUpDwn_HighWarn_Snd2.Value * 10
            Else
                SndTypDataStrctr.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            ' Must follow the four If blocks, because packing reads all four flags just set; the
            ' UnUsed bits go out as 0.
            CnfgSnd01Prm.Snd1TypParam = RevParseSndData(SndTypDataStrctr) 'Signal type

            ' Flattens the 16 point pairs of SndTable row 1 into a 32-entry array. Pair J takes
            ' entries 2J and 2J+1, so J = 3 fills entries 6 and 7.
            For J As Integer = 0 To 15
                CnfgSnd01Prm.Snd1Table(2 * J) = SndTable(1, J, 0)
                CnfgSnd01Prm.Snd1Table(2 * J + 1) = SndTable(1, J, 1)
            Next
            '--------------------------------------------------

            FlushToChr(CnfgSnd01Prm.Snd1NameStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, " "c)
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, " "c)

            ' The three buffers were filled with spaces first, so shorter text leaves trailing
            ' spaces instead of older characters. For an 8-byte buffer, "OIL" becomes "OIL"
            ' followed by five spaces.
            Dim TmpByte1() As Byte

            ' Copies only as many bytes as the text has, cut to the buffer's length.
            TmpByte1 = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            For j As Integer = 0 To Math.Min(TmpByte1.Length, CnfgSnd01Prm.Snd1NameStr.Length) - 1
                CnfgSnd01Prm.Snd1NameStr(j) = TmpByte1(j)
            Next

            TmpByte1 = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            For j As Integer = 0 To Math.Min(TmpByte1.Length, CnfgSnd01Prm.Snd1LowAlrmStr.Length) - 1
                CnfgSnd01Prm.Snd1LowAlrmStr(j) = TmpByte1(j)
            Next

            TmpByte1 = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            For j As Integer = 0 To Math.Min(TmpByte1.Length, CnfgSnd01Prm.Snd1HighAlrmStr.Length) - 1
                CnfgSnd01Prm.Snd1HighAlrmStr(j) = TmpByte1(j)
            Next
            '***************************************************************************************************

        Catch ex As Exception
            If False Then MsgBox("GetPageSnd2Config() : ---> " & ex.Message, _
                                 MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Same steps as the second page, but it fills the Snd2 fields of CnfgSnd23Prm and reads row 2
    ''' of SndTable.
    ''' </summary>
    Private Sub GetPageSnd3Config()
        Try
            '***************************************************************************************************
            'Fills in the tab-page fields
            Dim SndTypDataStrctr As SndTypDataPars

            SndTypDataStrctr.SndTyp = CmbBx_SndTyp_Snd3.SelectedIndex()
            SndTypDataStrctr.UnUsed = 0
            SndTypDataStrctr.AlarmLvl = CmbBx_AlrmTyp_Snd3.SelectedIndex()
            SndTypDataStrctr.AlarmHnd = CmbBx_AlrmHndl_Snd3.SelectedIndex()
            SndTypDataStrctr.AlarmOpn = CmbBx_OpnAlrm_Snd3.SelectedIndex()

            If ChckBx_LowAlrmEnb_Snd3.Checked Then
                SndTypDataStrctr.LoAlrm = 1
                CnfgSnd23Prm.Snd2LowAlrmLim = NumUpDwn_LowAlrm_Snd3.Value * 10
            Else
                SndTypDataStrctr.LoAlrm = 0
                CnfgSnd23Prm.Snd2LowAlrmLim = 0
            End If

            If ChckBx_LowWarnEnb_Snd3.Checked Then
                SndTypDataStrctr.LoWarn = 1
                CnfgSnd23Prm.Snd2LowWarnLim = NumUpDwn_LowWarn_Snd3.Value * 10
            Else
                SndTypDataStrctr.LoWarn = 0
                CnfgSnd23Prm.Snd2LowWarnLim = 0
            End If

            If ChckBx_HighAlrmEnb_Snd3.Checked Then
                SndTypDataStrctr.HiAlrm = 1
                CnfgSnd23Prm.Snd2HighAlrmLim = NumUpDwn_HighAlrm_Snd3.Value * 10
            Else
                SndTypDataStrctr.HiAlrm = 0
                CnfgSnd23Prm.Snd2HighAlrmLim = 0
            End If

            If ChckBx_HighWarnEnb_Snd3.Checked Then
                SndTypDataStrctr.HiWarn = 1
                CnfgSnd23Prm.Snd2HighWarnLim = NumUpDwn_HighWarn_Snd3.Value * 10
            Else
                SndTypDataStrctr.HiWarn = 0
                CnfgSnd23Prm.Snd2HighWarnLim = 0
            End If

            CnfgSnd23Prm.Snd2TypParam = RevParseSndData(SndTypDataStrctr) 'Signal type

            ' Same interleaving as the second page: pair J goes to entries 2J and 2J+1 of
            ' Snd2Table.
            For J As Integer = 0 To 15
                CnfgSnd23Prm.Snd2Table(2 * J) = SndTable(2, J, 0)
                CnfgSnd23Prm.Snd2Table(2 * J + 1) = SndTable(2, J, 1)
            Next
            '--------------------------------------------------

            FlushToChr(CnfgSnd23Prm.Snd2NameStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, " "c)
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, " "c)

            Dim TmpByte1() As Byte

            ' Copies are bounded by the shorter of text and buffer, so longer text is cut and
            ' shorter text keeps the space padding.
            TmpByte1 = StrToChr(MskdTxtBx_SndName_Snd3.Text)
            For j As Integer = 0 To Math.Min(TmpByte1.Length, CnfgSnd23Prm.Snd2NameStr.Length) - 1
                CnfgSnd23Prm.Snd2NameStr(j) = TmpByte1(j)
            Next

            TmpByte1 = StrToChr(MskdTxtBx_LowAlrm_Snd3.Text)
            For j As Integer = 0 To Math.Min(TmpByte1.Length, CnfgSnd23Prm.Snd2LowAlrmStr.Length) - 1
                CnfgSnd23Prm.Snd2LowAlrmStr(j) = TmpByte1(j)
            Next

            TmpByte1 = StrToChr(MskdTxtBx_HighAlrm_Snd3.Text)
            For j As Integer = 0 To Math.Min(TmpByte1.Length, CnfgSnd23Prm.Snd2HighAlrmStr.Length) - 1
                CnfgSnd23Prm.Snd2HighAlrmStr(j) = TmpByte1(j)
            Next
            '***************************************************************************************************

        Catch ex As Exception
            If False Then MsgBox("GetPageSnd3Config() : ---> " & ex.Message, _
                                 MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Unpacks an input control word from the low bit upward: bits 0-6 InpFunc, 7 LatchTyp, 8-9
    ''' AlarmTyp, 10-11 SmplTyp, 12 ContcTyp, 13 SwtchTyp, 14-15 InpDly. For example, &amp;H1285
    ''' gives InpFunc 5, LatchTyp 1, AlarmTyp 2, SmplTyp 0, ContcTyp 1, SwtchTyp 0 and InpDly 0.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UInt16) As INDataPars
        Try
            '****************************************************
            Dim INParseStrctr As INDataPars
            Dim TempVal As UInt16 = Val
            INParseStrctr.InpFunc = TempVal And &H7F
            ' Each field is masked and then shifted away, so every next mask starts at bit 0. The
            ' shift amounts must match the field widths exactly.
            TempVal = TempVal >> 7
            INParseStrctr.LatchTyp = TempVal And &H1
            TempVal = TempVal >> 1
            INParseStrctr.AlarmTyp = TempVal And &H3
            TempVal = TempVal >> 2
            INParseStrctr.SmplTyp = TempVal And &H3
            TempVal = TempVal >> 2
            INParseStrctr.ContcTyp = TempVal And &H1
            TempVal = TempVal >> 1
            INParseStrctr.SwtchTyp = TempVal And &H1
            TempVal = TempVal >> 1
            INParseStrctr.InpDly = TempVal And &H3
            Return INParseStrctr
            '****************************************************
        Catch ex As Exception
            If False Then MsgBox("ParseInputData() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' On an exception every field of the function result is set to 0, so the caller gets
            ' an all-zero record rather than a partial one.
            ParseInputData.InpFunc = 0
            ParseInputData.LatchTyp = 0
            ParseInputData.AlarmTyp = 0
            ParseInputData.SmplTyp = 0
            ParseInputData.ContcTyp = 0
            ParseInputData.SwtchTyp = 0
            ParseInputData.InpDly = 0
        End Try
    End Function 'ParseInputData

    ''' <summary>
    ''' Packs the fields back into the layout ParseInputData reads. Each shifted field is masked to
    ''' its own bits, so an oversized value cannot spill into a neighbour. Because the masks do not
    ''' overlap, the additions act like OR. Packing the record from &amp;H1285 gives &amp;H1285
    ''' again.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UInt16
        Try
            '****************************************************
            Dim RevVal As UInt16 = 0
            Dim Dnmy As INDataPars = Strctr
            RevVal = Strctr.InpFunc And &H7F
            RevVal = RevVal + ((Strctr.LatchTyp << 7) And &H80)
            RevVal = RevVal + ((Strctr.AlarmTyp << 8) And &H300)
            RevVal = RevVal + ((Strctr.SmplTyp << 10) And &HC00)
            RevVal = RevVal + ((Strctr.ContcTyp << 12) And &H1000)
            RevVal = RevVal + ((Strctr.SwtchTyp << 13) And &H2000)
            RevVal = RevVal + ((Strctr.InpDly << 14) And &HC000)

            Return RevVal
            '****************************************************
        Catch ex As Exception
            If False Then MsgBox("RevParseInputData() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function 'RevParseInputData

    'Parse the Sound-type control word
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars
        ' Unpacks a sound-type control word: bits 0-3 SndTyp, 4-6 UnUsed, 7 AlarmLvl, 8-9
        ' AlarmHnd, 10-11 AlarmOpn, 12 LoAlrm, 13 LoWarn, 14 HiAlrm, 15 HiWarn. For example,
        ' &H5283 gives SndTyp 3, AlarmLvl 1, AlarmHnd 2, AlarmOpn 0, LoAlrm 1, LoWarn 0, HiAlrm 1
        ' and HiWarn 0.
        Try
            '****************************************************
            Dim SNDParseStrctr As SndTypDataPars
            Dim TempVal As UInt16 = Val
            SNDParseStrctr.SndTyp = TempVal And &HF
            TempVal = TempVal >> 4
            ' Bits 4-6 are still extracted, so that a round trip through RevParseSndData keeps
            ' whatever the word held there.
            SNDParseStrctr.UnUsed = TempVal And &H7
            TempVal = TempVal >> 3
            SNDParseStrctr.AlarmLvl = TempVal And &H1
            TempVal = TempVal >> 1
            SNDParseStrctr.AlarmHnd = TempVal And &H3
            TempVal = TempVal >> 2
            SNDParseStrctr.AlarmOpn = TempVal And &H3
            TempVal = TempVal >> 2
            SNDParseStrctr.LoAlrm = TempVal And &H1
            TempVal = TempVal >> 1
            SNDParseStrctr.LoWarn = TempVal And &H1
            TempVal = TempVal >> 1
            SNDParseStrctr.HiAlrm = TempVal And &H1
            TempVal = TempVal >> 1
            SNDParseStrctr.HiWarn = TempVal And &H1
            Return SNDParseStrctr
            '****************************************************
        Catch ex As Exception
            If False Then MsgBox("ParseSndData() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Any exception yields an all-zero record, which repacks to 0.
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
    End Function 'ParseSndData

    'Reversed function of ParseSndData 
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16
        ' Inverse of ParseSndData, with the same bit positions. SndTyp 3, AlarmLvl 1, AlarmHnd 2,
        ' LoAlrm 1 and HiAlrm 1 give 3 + &H80 + &H200 + &H1000 + &H4000 = &H5283.
        Try
            '****************************************************
            Dim RevVal As UInt16 = 0
            Dim Dnmy As SndTypDataPars = Strctr
            ' SndTyp keeps only its low 4 bits, so a value of 17 packs as 1.
            RevVal = Strctr.SndTyp And &HF
            RevVal = RevVal + ((Strctr.UnUsed << 4) And &H70)
            RevVal = RevVal + ((Strctr.AlarmLvl << 7) And &H80)
            RevVal = RevVal + ((Strctr.AlarmHnd << 8) And &H300)
            RevVal = RevVal + ((Strctr.AlarmOpn << 10) And &HC00)
            RevVal = RevVal + ((Strctr.LoAlrm << 12) And &H1000)
            RevVal = RevVal + ((Strctr.LoWarn << 13) And &H2000)
            RevVal = RevVal + ((Strctr.HiAlrm << 14) And &H4000)
            RevVal = RevVal + ((Strctr.HiWarn << 15) And &H8000)

            Return RevVal
            '****************************************************
        Catch ex As Exception
            If False Then MsgBox("RevParseSndData() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function 'RevParseSndData

    ''' <summary>
    ''' Builds a string with one character per byte, using Chr in the current code page. An empty
    ''' buffer returns an empty string, and any exception also returns an empty string.
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Try
            '****************************************************
            Dim LcdStr As String = ""
            For J As Integer = 0 To ChrBuf.Length - 1
                LcdStr = LcdStr & Chr(ChrBuf(J))
            Next
            Return LcdStr
            '****************************************************
        Catch ex As Exception
            If False Then MsgBox("ChrToStr() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function 'ChrToStr

    ''' <summary>
    ''' Turns text into one byte per character with Asc, the counterpart of ChrToStr for single-byte
    ''' characters. The result always has the same length as the text.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Try
            '****************************************************
            Dim ASCbyte As Byte
            ' An empty string sizes the array as ChrBuf(-1), which is an empty array, and the loop
            ' below does not run.
            Dim ChrBuf(LcdStr.Length - 1) As Byte

            For J As Integer = 1 To LcdStr.Length
                ' Mid is 1-based, so character J goes to byte J-1. A code that does not fit in a
                ' Byte raises an overflow, and the Catch handles it.
                ASCbyte = Asc(Mid(LcdStr, J, 1))
                ChrBuf(J - 1) = ASCbyte
            Next

            Return ChrBuf
            '****************************************************
        Catch ex As Exception
            If False Then MsgBox("StrToChr() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' On failure the whole result is a zero-filled array of the text's length, so the
            ' callers' length-bounded copy loops still run normally.
            StrToChr = New Byte(LcdStr.Length - 1) {}
        End Try

    End Function 'StrToChr

    ''' <summary>
    ''' Overwrites every byte of the buffer in place with the code of FlsChr (32 for a space). An
    ''' empty buffer is left as it is.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Try
            '****************************************************
            Dim ASCbyte As Byte = Asc(FlsChr)
            For J As Integer = 0 To ChrBuf.Length - 1
                ChrBuf(J) = ASCbyte
            Next
            '****************************************************
        Catch ex As Exception
            If False Then MsgBox("FlushToChr() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub 'FlushToChr 

    ''' <summary>
    ''' Bounds the four limit controls of one page from the sender table's smallest and largest raw
    ''' values, in tenths. For example, with a minimum of 0 and a maximum of 1000: HighAlrm gets 0.3
    ''' to 100.0, HighWarn 0.2 to 99.9, LowWarn 0.1 to 99.8 and LowAlrm 0.0 to 99.7. The track bars
    ''' get the same ranges in raw units (3 to 1000 down to 0 to 997).
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        Try
            Dim LowLim As Integer = 0
            Dim LowDo As Decimal = 0
            Dim MinVal As Int16

            'Calculates the absolute minimum value
            MinVal = MinValFnc(SndTable, SndIx)
            ' The raw extremes are kept per sender in SndMinValBuf and SndMaxValBuf for use
            ' elsewhere.
            SndMinValBuf(SndIx) = MinVal
            LowLim = MinVal
            ' Dividing by 10 turns raw tenths into the display unit of the NumericUpDown controls,
            ' so a raw value of 255 becomes 25.5.
            LowDo = MinVal / 10

            Dim UpLim As Integer = 0
            Dim UpDo As Decimal = 0
            Dim MaxVal As Int16

            'Calculates the absolute maximum value
            MaxVal = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = MaxVal
            UpLim = MaxVal
            UpDo = MaxVal / 10

            ' Only indexes 0, 1 and 2 map to pages Snd1, Snd2 and Snd3. Any other index still
            ' stores the extremes but changes no controls.
            Select Case SndIx
                Case 0

                    'NumUpDwn_Snd Low Alarm
                    '------------------------
                    NumUpDwn_HighAlrm_Snd1.Maximum = UpDo
                    ' Each lower-ranked limit tops out one step (0.1) below the next, which leaves
                    ' room to keep LowAlrm below LowWarn, below HighWarn, below HighAlrm.
                    NumUpDwn_HighWarn_Snd1.Maximum = UpDo - 0.1D
                    NumUpDwn_LowWarn_Snd1.Maximum = UpDo - 0.2D
                    NumUpDwn_LowAlrm_Snd1.Maximum = UpDo - 0.3D


                    'TrckBr_Snd Low Alarm
                    '----------------------------
                    TrckBr_HighAlrm_Snd1.Maximum = UpLim
                    TrckBr_HighWarn_Snd1.Maximum = UpLim - 1
                    TrckBr_LowWarn_Snd1.Maximum = UpLim - 2
                    TrckBr_LowAlrm_Snd1.Maximum = UpLim - 3


                    'NumUpDwn_Snd Low Alarm
                    '---------------------------------------
                    NumUpDwn_HighAlrm_Snd1.Minimum = LowDo + 0.3D
                    ' The minimums are staggered upward by the same 0.1 step, mirroring the
                    ' maximums.
                    NumUpDwn_HighWarn_Snd1.Minimum = LowDo + 0.2D
                    NumUpDwn_LowWarn_Snd1.Minimum = LowDo + 0.1D
                    NumUpDwn_LowAlrm_Snd1.Minimum = LowDo


                    'TrckBr_Snd Low Alarm
                    '-------------------------------------------
                    TrckBr_HighAlrm_Snd1.Minimum = LowLim + 3
                    TrckBr_HighWarn_Snd1.Minimum = LowLim + 2
                    TrckBr_LowWarn_Snd1.Minimum = LowLim + 1
                    TrckBr_LowAlrm_Snd1.Minimum = LowLim

                ' Same bounds as page 1, applied to the Snd2 controls.
                Case 1
                    'NumUpDwn_Snd Low Alarm
                    '------------------------
                    NumUpDwn_HighAlrm_Snd2.Maximum = UpDo
                    NumUpDwn_HighWarn_Snd2.Maximum = UpDo - 0.1D
                    NumUpDwn_LowWarn_Snd2.Maximum = UpDo - 0.2D
                    NumUpDwn_LowAlrm_Snd2.Maximum = UpDo - 0.3D

                    'TrckBr_Snd Low Alarm
                    '----------------------------
                    TrckBr_HighAlrm_Snd2.Maximum = UpLim
                    TrckBr_HighWarn_Snd2.Maximum = UpLim - 1
                    TrckBr_LowWarn_Snd2.Maximum = UpLim - 2
                    TrckBr_LowAlrm_Snd2.Maximum = UpLim - 3

                    'NumUpDwn_Snd Low Alarm
                    '---------------------------------------
                    NumUpDwn_HighAlrm_Snd2.Minimum = LowDo + 0.3D
                    NumUpDwn_HighWarn_Snd2.Minimum = LowDo + 0.2D
                    NumUpDwn_LowWarn_Snd2.Minimum = LowDo + 0.1D
                    NumUpDwn_LowAlrm_Snd2.Minimum = LowDo

                    'TrckBr_Snd Low Alarm
                    '-------------------------------------------
                    TrckBr_HighAlrm_Snd2.Minimum = LowLim + 3
                    TrckBr_HighWarn_Snd2.Minimum = LowLim + 2
                    TrckBr_LowWarn_Snd2.Minimum = LowLim + 1
                    TrckBr_LowAlrm_Snd2.Minimum = LowLim

                ' Same bounds as page 1, applied to the Snd3 controls.
                Case 2
                    'NumUpDwn_Snd Low Alarm
                    '------------------------
                    NumUpDwn_HighAlrm_Snd3.Maximum = UpDo
                    NumUpDwn_HighWarn_Snd3.Maximum = UpDo - 0.1D
                    NumUpDwn_LowWarn_Snd3.Maximum = UpDo - 0.2D
                    NumUpDwn_LowAlrm_Snd3.Maximum = UpDo - 0.3D

                    'TrckBr_Snd Low Alarm
                    '----------------------------
                    TrckBr_HighAlrm_Snd3.Maximum = UpLim
                    TrckBr_HighWarn_Snd3.Maximum = UpLim - 1
                    TrckBr_LowWarn_Snd3.Maximum = UpLim - 2
                    TrckBr_LowAlrm_Snd3.Maximum = UpLim - 3

                    'NumUpDwn_Snd Low Alarm
                    '---------------------------------------
                    NumUpDwn_HighAlrm_Snd3.Minimum = LowDo + 0.3D
                    NumUpDwn_HighWarn_Snd3.Minimum = LowDo + 0.2D
                    NumUpDwn_LowWarn_Snd3.Minimum = LowDo + 0.1D
                    NumUpDwn_LowAlrm_Snd3.Minimum = LowDo

                    'TrckBr_Snd Low Alarm
                    '-------------------------------------------
                    TrckBr_HighAlrm_Snd3.Minimum = LowLim + 3
                    TrckBr_HighWarn_Snd3.Minimum = LowLim + 2
                    TrckBr_LowWarn_Snd3.Minimum = LowLim + 1
                    TrckBr_LowAlrm_Snd3.Minimum = LowLim

            End Select

        Catch ex As Exception
            If False Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

        End Try
    End Sub

    'Routine for setting labeld unit and the alarm units
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)
        Try
            Dim Str1 As String, Str2 As String

            ' Picks the unit label pair by searching SndTyp for localized words from languageDict.
            ' The first match wins, in this order: pressure, temperature, then percentage or fuel
            ' level. InStr returns a position, and any nonzero position counts as True.
            If InStr(SndTyp, languageDict("Pressure")) Then
                Str1 = SetUnitLblStr(0)(0)
                Str2 = SetUnitLblStr(0)(1)
            ElseIf InStr(SndTyp, languageDict("Temperature")) Then
                Str1 = SetUnitLblStr(1)(0)
                Str2 = SetUnitLblStr(1)(1)
            ElseIf InStr(SndTyp, languageDict("Percentage")) <> 0 Or InStr(SndTyp, languageDict("FuelLevel")) <> 0 Then
                Str1 = SetUnitLblStr(2)(0)
                Str2 = SetUnitLblStr(2)(1)
            Else
                ' An unrecognised sender type shows "---" in both unit labels.
                Str1 = "---"
                Str2 = "---"
            End If

            ' Only page indexes 0 to 2 are updated; any other index leaves every label unchanged.
            Select Case SndIx
                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = Str1
                    Lbl_AlrmUnit2_Snd1.Text = Str2
                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = Str1
                    Lbl_AlrmUnit2_Snd2.Text = Str2
                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = Str1
                    Lbl_AlrmUnit2_Snd3.Text = Str2
            End Select
        Catch ex As Exception
            If False Then MsgBox("MainFrm_D500/SetValLblUnitSndCntrl() : ---> " & vbCrLf _
                                 & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

    ''' <summary>
    ''' Places ChckSumBuf(1) to ChckSumBuf(15) at register 1 of consecutive 128-register blocks,
    ''' index 1 + 128 × (k − 1). For example, k = 2 goes to 129 and k = 15 goes to 1793.
    ''' </summary>
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)
        Try
            If Sts Then
                MBVariable.MBWrRegBuf(1) = ChckSumBuf(1)
                MBVariable.MBWrRegBuf(129) = ChckSumBuf(2)
                MBVariable.MBWrRegBuf(257) = ChckSumBuf(3)
                MBVariable.MBWrRegBuf(385) = ChckSumBuf(4)
                MBVariable.MBWrRegBuf(513) = ChckSumBuf(5)
                MBVariable.MBWrRegBuf(641) = ChckSumBuf(6)
                MBVariable.MBWrRegBuf(769) = ChckSumBuf(7)
                MBVariable.MBWrRegBuf(897) = ChckSumBuf(8)
                MBVariable.MBWrRegBuf(1025) = ChckSumBuf(9)
                MBVariable.MBWrRegBuf(1153) = ChckSumBuf(10)
                MBVariable.MBWrRegBuf(1281) = ChckSumBuf(11)
                MBVariable.MBWrRegBuf(1409) = ChckSumBuf(12)
                MBVariable.MBWrRegBuf(1537) = ChckSumBuf(13)
                MBVariable.MBWrRegBuf(1665) = ChckSumBuf(14)
                MBVariable.MBWrRegBuf(1793) = ChckSumBuf(15)
            Else
                ' When Sts is False, the same 15 slots are cleared to 0 instead.
                MBVariable.MBWrRegBuf(1) = 0
                MBVariable.MBWrRegBuf(129) = 0
                MBVariable.MBWrRegBuf(257) = 0
                MBVariable.MBWrRegBuf(385) = 0
                MBVariable.MBWrRegBuf(513) = 0
                MBVariable.MBWrRegBuf(641) = 0
                MBVariable.MBWrRegBuf(769) = 0
                MBVariable.MBWrRegBuf(897) = 0
                MBVariable.MBWrRegBuf(1025) = 0
                MBVariable.MBWrRegBuf(1153) = 0
                MBVariable.MBWrRegBuf(1281) = 0
                MBVariable.MBWrRegBuf(1409) = 0
                MBVariable.MBWrRegBuf(1537) = 0
                MBVariable.MBWrRegBuf(1665) = 0
                MBVariable.MBWrRegBuf(1793) = 0

            End If

        Catch ex As Exception
            If False Then MsgBox("SetWrRegBufChckSum() : ---> " & ex.Message, _
                     MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub


End Class
End Namespace
