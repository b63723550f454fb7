' Builds the sender configuration records for sender pages 2 and 3 from the form's controls. It
' also supplies the helpers that pack and unpack the 16-bit register words behind the input and
' sender settings. Each page method packs its combo and check box choices into one word through
' RevParseSndData, stores enabled limits in tenths, copies the sender's 16 table rows, and
' space-pads three text fields via FlushToChr and StrToChr. ParseSndData and ParseInputData mirror
' their RevParse counterparts bit for bit, so unpacking a word and packing it back yields the same
' 16 bits. Other helpers set limit control ranges from SndTable extremes, pick unit labels by
' sender type text, and place or clear checksum words in MBWrRegBuf at a stride of 128.
Imports System.IO.Ports
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits Form


#Region "Private Functions"

    'GetPageSnd2Config()
    Private Sub GetPageSnd2Config()

        ' Reads sender page 2 into CnfgSnd01Prm, the structure with Snd1-prefixed fields, and uses
        ' row 1 of SndTable. Any exception stops the copy at that point and is reported in a
        ' message box, and fields already written keep their new values.
        Dim i As Integer
        Dim RegVal As UInt16
        Dim SndData As SndTypDataPars

        Try

            '========================================================
            'Alarm Config.
            '========================================================
            SndData.SndTyp = CmbBx_SndTyp_Snd2.SelectedIndex
            ' UnUsed is forced to 0, so bits 4 to 6 of the packed word are always clear for this
            ' page.
            SndData.UnUsed = 0
            SndData.AlarmLvl = CmbBx_AlrmTyp_Snd2.SelectedIndex
            SndData.AlarmHnd = CmbBx_AlrmHndl_Snd2.SelectedIndex
            SndData.AlarmOpn = CmbBx_OpnAlrm_Snd2.SelectedIndex

            ' Each enable box sets one flag bit and stores either its limit or 0. A limit shown as
            ' 12.3 is stored as 123. Convert.ToInt16 rounds the Decimal product and throws
            ' OverflowException beyond the Int16 range, which lands in the catch below.
            If (ChckBx_LowAlrmEnb_Snd2.Checked) Then
                SndData.LoAlrm = 1
                CnfgSnd01Prm.Snd1LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd2.Value * 10)
            Else
                SndData.LoAlrm = 0
                CnfgSnd01Prm.Snd1LowAlrmLim = 0
            End If
            If (ChckBx_LowWarnEnb_Snd2.Checked) Then
                SndData.LoWarn = 1
                CnfgSnd01Prm.Snd1LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd2.Value * 10)
            Else
                SndData.LoWarn = 0
                CnfgSnd01Prm.Snd1LowWarnLim = 0
            End If
            If (ChckBx_HighAlrmEnb_Snd2.Checked) Then
                SndData.HiAlrm = 1
                CnfgSnd01Prm.Snd1HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd2.Value * 10)
            Else
                SndData.HiAlrm = 0
                CnfgSnd01Prm.Snd1HighAlrmLim = 0
            End If
            If (ChckBx_HighWarnEnb_Snd2.Checked) Then
                SndData.HiWarn = 1
                CnfgSnd01Prm.Snd1HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd2.Value * 10)
            Else
                SndData.HiWarn = 0
                CnfgSnd01Prm.Snd1HighWarnLim = 0
            End If

            ' The flags and combo indexes are packed in the layout given in RevParseSndData. For
            ' example, type 2, AlarmLvl 1, AlarmHnd 1 and only the low alarm enabled give 2 + &H80
            ' + &H100 + &H1000 = &H1182.
            RegVal = RevParseSndData(SndData)
            CnfgSnd01Prm.Snd1TypParam = RegVal
            '========================================================

            '------------------------------------------------------------------
            'Copy the "New Data" To CnfgSnd01Prm Structure from SndTable.
            '------------------------------------------------------------------

            For i = 0 To 15

                ' Row i of the table becomes the pair at positions 2i and 2i+1, so row 3 fills
                ' entries 6 and 7, and the 16 rows fill entries 0 to 31.
                CnfgSnd01Prm.Snd1Table((i * 2)) = SndTable(1, i, 0)
                CnfgSnd01Prm.Snd1Table((i * 2) + 1) = SndTable(1, i, 1)

            Next
            '-----------------------------------------------------------------
            'End.
            '-----------------------------------------------------------------

            '------------------------------------------------------------------
            FlushToChr(CnfgSnd01Prm.Snd1NameStr, Chr(&H20S))
            FlushToChr(CnfgSnd01Prm.Snd1LowAlrmStr, Chr(&H20S))
            FlushToChr(CnfgSnd01Prm.Snd1HighAlrmStr, Chr(&H20S))

            ' The three text buffers were filled with spaces just above, so a shorter text leaves
            ' trailing spaces as padding. Text with more characters than the buffer raises
            ' IndexOutOfRangeException, which the catch reports after the earlier fields are
            ' already updated.
            Dim ChrBuf() As Byte = StrToChr(MskdTxtBx_SndName_Snd2.Text)
            For i = 0 To ChrBuf.Length - 1
                CnfgSnd01Prm.Snd1NameStr(i) = ChrBuf(i)
            Next

            ChrBuf = StrToChr(MskdTxtBx_LowAlrm_Snd2.Text)
            For i = 0 To ChrBuf.Length - 1
                CnfgSnd01Prm.Snd1LowAlrmStr(i) = ChrBuf(i)
            Next

            ChrBuf = StrToChr(MskdTxtBx_HighAlrm_Snd2.Text)
            For i = 0 To ChrBuf.Length - 1
                CnfgSnd01Prm.Snd1HighAlrmStr(i) = ChrBuf(i)
            Next
            '-----------------------------------------------------------------

        Catch ex As Exception
            MsgBox("GetPageSnd2Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    'GetPageSnd3Config()
    Private Sub GetPageSnd3Config()

        ' Same steps as GetPageSnd2Config, but for page 3: it writes the Snd2-prefixed fields of
        ' CnfgSnd23Prm and reads row 2 of SndTable. Keep the two methods in step when editing
        ' either one.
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
                ' As on page 2, a checked box stores the spin value times ten (4.5 becomes 45),
                ' and an unchecked box stores 0 along with a clear flag bit.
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

            ' Packs everything into one UInt16 whose layout is given in RevParseSndData; the word
            ' goes to Snd2TypParam.
            RegVal = RevParseSndData(SndData)
            CnfgSnd23Prm.Snd2TypParam = RegVal
            '========================================================

            '------------------------------------------------------------------
            'Copy the "New Data" To CnfgSnd23Prm Structure from SndTable.
            '------------------------------------------------------------------
            For i = 0 To 15

                ' Same interleaving as page 2: row i, columns 0 and 1, lands at positions 2i and
                ' 2i+1.
                CnfgSnd23Prm.Snd2Table((i * 2)) = SndTable(2, i, 0)
                CnfgSnd23Prm.Snd2Table((i * 2) + 1) = SndTable(2, i, 1)

            Next
            '-----------------------------------------------------------------
            'End.
            '-----------------------------------------------------------------

            FlushToChr(CnfgSnd23Prm.Snd2NameStr, Chr(&H20S))
            FlushToChr(CnfgSnd23Prm.Snd2LowAlrmStr, Chr(&H20S))
            FlushToChr(CnfgSnd23Prm.Snd2HighAlrmStr, Chr(&H20S))

            ' Relies on the space fill of the three buffers just above. Without it, bytes from a
            ' longer earlier name would remain after a shorter new one.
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
            MsgBox("GetPageSnd3Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

#End Region

#Region ""
    'Exercise Page()
    Private Sub ExrcsPageGrpBxEnable(ByVal Enbl As Boolean)

        ' When disabling, every control here is turned off. When enabling, the seven week combos
        ' are turned on only if the period combo has an index above 0; otherwise they keep
        ' whatever Enabled state they already had.
        ChckBx_Cnfg_MdExrOnLd.Enabled = Enbl
        CmbBx_Cnfg_MdExrPrd.Enabled = Enbl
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

    ''' <summary>
    ''' Unpacks an input word, lowest bits first: 0-6 InpFunc, 7 LatchTyp, 8-9 AlarmTyp, 10-11
    ''' SmplTyp, 12 ContcTyp, 13 SwtchTyp, 14-15 InpDly. For example, &amp;H285 gives InpFunc 5,
    ''' LatchTyp 1 and AlarmTyp 2, with the rest 0.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UInt16) As INDataPars

        Try
            Dim Temp As UInt16
            Temp = Val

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
            ' The message box is suppressed by the constant False test. On any exception the
            ' caller receives an all-zero record instead.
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

    ''' <summary>
    ''' Packs the record back in the same layout. Each field is shifted to its position and masked,
    ''' so an oversized value cannot spill into a neighbouring field. For example, InpFunc 5,
    ''' LatchTyp 1 and AlarmTyp 2 give 5 + &amp;H80 + &amp;H200 = &amp;H285.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UInt16

        Try
            Dim Temp As UInt16 = 0


            Temp = Strctr.InpFunc And &H7FS
            Temp = Temp + ((Strctr.LatchTyp << 7) And &H80S)
            Temp = Temp + ((Strctr.AlarmTyp << 8) And &H300S)
            Temp = Temp + ((Strctr.SmplTyp << 10) And &HC00S)
            Temp = Temp + ((Strctr.ContcTyp << 12) And &H1000S)
            Temp = Temp + ((Strctr.SwtchTyp << 13) And &H2000S)
            Temp = Temp + ((Strctr.InpDly << 14) And &HC000S)
            RevParseInputData = Temp


        Catch ex As Exception
            ' On failure the word is 0, which unpacks to all fields 0.
            If (False) Then MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            RevParseInputData = 0
        End Try

    End Function

#End Region

    'Sender Functions.
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars

        ' Sender word layout, lowest bits first: 0-3 SndTyp, 4-6 UnUsed, 7 AlarmLvl, 8-9 AlarmHnd,
        ' 10-11 AlarmOpn, then one flag each for LoAlrm (12), LoWarn (13), HiAlrm (14) and HiWarn
        ' (15). &H1182 unpacks to SndTyp 2, AlarmLvl 1, AlarmHnd 1 and LoAlrm 1.
        Try
            Dim Temp As UInt16
            Temp = Val

            ' Each step masks the current lowest field and then shifts it away, so the mask width
            ' must match the shift that follows. Changing one without the other misreads every
            ' later field.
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
            ' Any exception yields an all-zero record, including fields already set before the
            ' failure.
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

    ''' <summary>
    ''' Inverse of ParseSndData; the page methods above feed it combo indexes and 0/1 flags. Masking
    ''' after each shift keeps an out-of-range index from overwriting the next field; for example,
    ''' an AlarmHnd of 5 contributes only &amp;H100.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16

        Try
            Dim Temp As UInt16 = 0


            Temp = Strctr.SndTyp And &HFS
            ' UnUsed is kept in bits 4-6, so a word unpacked by ParseSndData packs back unchanged.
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

    ''' <summary>
    ''' Turns each byte into one character with Chr, so the result has one character per byte,
    ''' padding spaces included. A Nothing buffer ends in the catch and returns an empty string.
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String

        Try
            Dim i As Integer
            Dim Buf As String = ""
            For i = 0 To ChrBuf.Length - 1
                Buf = Buf + Chr(ChrBuf(i))
            Next
            ChrToStr = Buf
        Catch ex As Exception
            If (False) Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ChrToStr = ""
        End Try

    End Function

    ''' <summary>
    ''' Reverse of ChrToStr: Asc gives each character's code, and Mid is 1-based, hence the i - 1
    ''' index. An empty string gives an empty array, which copies nothing into the callers' buffers.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()

        Try
            Dim i As Integer
            Dim Temp As Byte
            Dim Buffer(LcdStr.Length - 1) As Byte

            For i = 1 To LcdStr.Length
                ' If a code does not fit in a Byte, the conversion throws, and the catch returns a
                ' zero-filled array of the same length. The caller then writes zero bytes instead
                ' of the text.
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

    ''' <summary>
    ''' Overwrites every element of the existing array in place, which lets the page methods pad
    ''' text fields with spaces. A Nothing array is caught silently and left as is.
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

    ''' <summary>
    ''' SndIx 0 to 2 selects the sender page. The MinValFnc and MaxValFnc results on SndTable are
    ''' cached in SndMinValBuf and SndMaxValBuf, then applied to the spin boxes in tenths and to the
    ''' track bars in raw units.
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
            SndMinValBuf(SndIx) = MinVal
            MinValBound = MinVal
            ' Dividing by ten turns raw tenths into display units; a raw 250 becomes 25.0.
            MinFValBound = CDec(MinVal / 10)

            MaxValBound = 0
            MaxFValBound = 0D
            MaxVal = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = MaxVal
            MaxValBound = MaxVal
            MaxFValBound = CDec(MaxVal / 10)

            ' The four limits get ranges staggered by one step, leaving one step between
            ' neighbouring limits at each end. With MinVal 0 and MaxVal 100, the spin maxima are
            ' 10.0, 9.9, 9.8 and 9.7 from HighAlrm down, and the minima are 0.3, 0.2, 0.1 and 0.0.
            ' The track bars get 100 to 97 and 3 to 0. Any other SndIx only updates the two
            ' buffers.
            Select Case (SndIx)

                Case 0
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
    ''' Matches the sender type text against translated words from languageDict. InStr returns the
    ''' match position, so any nonzero result counts as found, and the first matching test wins:
    ''' pressure, then temperature, then percentage or fuel level. Unmatched text shows "---" in
    ''' both unit labels.
    ''' </summary>
    Private Sub SetValLblUnitSndCntrl(ByVal SndIx As Integer, ByVal SndTyp As String)

        Dim Unit1 As String
        Dim Unit2 As String

        Try

            If (InStr(SndTyp, languageDict("Pressure"))) Then
                Unit1 = SetUnitLblStr(0)(0)
                Unit2 = SetUnitLblStr(0)(1)
            ElseIf (InStr(SndTyp, languageDict("Temperature"))) Then
                Unit1 = SetUnitLblStr(1)(0)
                Unit2 = SetUnitLblStr(1)(1)
            ElseIf (InStr(SndTyp, languageDict("Percentage")) Or InStr(SndTyp, languageDict("FuelLevel"))) Then
                Unit1 = SetUnitLblStr(2)(0)
                Unit2 = SetUnitLblStr(2)(1)
            Else
                Unit1 = "---"
                Unit2 = "---"
            End If

            Select Case (SndIx)

                Case 0
                    Lbl_AlrmUnit1_Snd1.Text = Unit1
                    Lbl_AlrmUnit2_Snd1.Text = Unit2

                Case 1
                    Lbl_AlrmUnit1_Snd2.Text = Unit1
                    Lbl_AlrmUnit2_Snd2.Text = Unit2

                Case 2
                    Lbl_AlrmUnit1_Snd3.Text = Unit1
                    Lbl_AlrmUnit2_Snd3.Text = Unit2

            End Select

        Catch ex As Exception
            If (False) Then MsgBox("MainFrm_D500/" & "SetValLblUnitSndCntrl() : ---> " & vbNewLine & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Checksum words sit at MBWrRegBuf index 1 + 128 * (n - 1) for ChckSumBuf(n), with n from 1 to
    ''' 15; for example, n = 5 gives 513. True copies them in, and False zeroes the same 15 slots.
    ''' </summary>
    Private Sub SetWrRegBufChckSum(ByVal Sts As Boolean)

        Try

            If (Sts) Then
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

End Class
End Namespace
