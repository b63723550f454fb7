' Gathers the sixth and seventh sound settings from the form's controls into the shared records
' CnfgSnd45Prm and CnfgSnd67Prm, packing the combo and check box choices into one 16-bit word per
' sound. Pairs of parse and reverse-parse functions convert between such 16-bit words and their
' field records, one pair for input words and one for sound words; each pair uses a fixed bit
' layout that both directions must agree on. Byte helpers turn text into single-byte character
' buffers and back, and fill buffers with a padding character before text is copied in. The last
' routine derives per-sound limit ranges from the sound table and applies them to the threshold
' controls. Each routine catches any exception raised in its body, so a failure part way stops
' that routine and leaves its earlier writes in place.
Option Explicit On
Imports System.IO.Ports
Imports System.Management
Imports System.Data.SqlClient
Imports D9400D.ShrdPrcDB
Imports D9400D.ShrdPrcDta
Imports D9400D.ShrdPrc2DB

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Splitted Subs & Functions"

#Region "Set Sound"

    'Set Sound (Sound 6 @ Alarm Devices)
    'Sub To GetPage
    Private Sub GetPageSnd6Config()
        ' The sixth sound on the page maps to zero-based slot 5, so its values go into the Snd5
        ' fields of CnfgSnd45Prm and into row 5 of SndTable.
        Dim Ix As Integer
        Dim SndTypData As UShort
        Dim SndTypDataPars As SndTypDataPars
        Dim TmpChrBufNm() As Byte
        Dim TmpChrBufLw() As Byte
        Dim TmpChrBufHg() As Byte
        Try
            'Get Sound Parameters
            SndTypDataPars.SndTyp = CmbBx_SndTyp_Snd6.SelectedIndex
            SndTypDataPars.UnUsed = 0
            SndTypDataPars.AlarmLvl = CmbBx_AlrmTyp_Snd6.SelectedIndex
            SndTypDataPars.AlarmHnd = CmbBx_AlrmHndl_Snd6.SelectedIndex
            SndTypDataPars.AlarmOpn = CmbBx_OpnAlrm_Snd6.SelectedIndex
            ' Each enabled threshold sets its flag bit and stores the control value in tenths as a
            ' Short, so 12.3 becomes 123. A disabled threshold clears both the flag and the limit
            ' to 0. A scaled value outside the Short range raises an exception, which ends the
            ' method and leaves the remaining fields unchanged.
            If (ChckBx_LowAlrmEnb_Snd6.Checked = True) Then
                SndTypDataPars.LoAlrm = 1
                CnfgSnd45Prm.Snd5LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd6.Value * 10)
            Else
                SndTypDataPars.LoAlrm = 0
                CnfgSnd45Prm.Snd5LowAlrmLim = 0
            End If
            If (ChckBx_LowWarnEnb_Snd6.Checked = True) Then
                SndTypDataPars.LoWarn = 1
                CnfgSnd45Prm.Snd5LowWarnLim = CShort(NumUpDwn_LowWarn_Snd6.Value * 10)
            Else
                SndTypDataPars.LoWarn = 0
                CnfgSnd45Prm.Snd5LowWarnLim = 0
            End If
            If (ChckBx_HighAlrmEnb_Snd6.Checked = True) Then
                SndTypDataPars.HiAlrm = 1
                CnfgSnd45Prm.Snd5HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd6.Value * 10)
            Else
                SndTypDataPars.HiAlrm = 0
                CnfgSnd45Prm.Snd5HighAlrmLim = 0
            End If
            If (ChckBx_HighWarnEnb_Snd6.Checked = True) Then
                SndTypDataPars.HiWarn = 1
                CnfgSnd45Prm.Snd5HighWarnLim = CShort(NumUpDwn_HighWarn_Snd6.Value * 10)
            Else
                SndTypDataPars.HiWarn = 0
                CnfgSnd45Prm.Snd5HighWarnLim = 0
            End If
            ' Packs the nine fields into one word; RevParseSndData holds the bit positions.
            SndTypData = RevParseSndData(SndTypDataPars)
            'Get Configuration Param
            CnfgSnd45Prm.Snd5TypParam = SndTypData
            ' Flattens the 16 rows of SndTable slot 5 into the 32-entry array as pairs. Column 0
            ' of row Ix goes to entry 2*Ix and column 1 goes to entry 2*Ix+1, so row 3 fills
            ' entries 6 and 7.
            For Ix = 0 To 15 Step 1
                CnfgSnd45Prm.Snd5Table(2 * Ix) = SndTable(5, Ix, 0)
                CnfgSnd45Prm.Snd5Table((2 * Ix) + 1) = SndTable(5, Ix, 1)
            Next
            ' Fills the three fixed-size text buffers with spaces first, so shorter text is
            ' followed by space padding instead of bytes left over from earlier contents.
            FlushToChr(CnfgSnd45Prm.Snd5NameStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd5LowAlrmStr, " "c)
            FlushToChr(CnfgSnd45Prm.Snd5HighAlrmStr, " "c)
            ' Copies the text byte for byte from index 0. Text longer than the target buffer
            ' raises an index exception that ends the method, and the later buffers then stay all
            ' spaces.
            TmpChrBufNm = StrToChr(MskdTxtBx_SndName_Snd6.Text)
            For Ix = 0 To ((TmpChrBufNm.Length) - 1) Step 1
                CnfgSnd45Prm.Snd5NameStr(Ix) = TmpChrBufNm(Ix)
            Next Ix
            TmpChrBufLw = StrToChr(MskdTxtBx_LowAlrm_Snd6.Text)
            For Ix = 0 To ((TmpChrBufLw.Length) - 1) Step 1
                CnfgSnd45Prm.Snd5LowAlrmStr(Ix) = TmpChrBufLw(Ix)
            Next Ix
            TmpChrBufHg = StrToChr(MskdTxtBx_HighAlrm_Snd6.Text)
            For Ix = 0 To ((TmpChrBufHg.Length) - 1) Step 1
                CnfgSnd45Prm.Snd5HighAlrmStr(Ix) = TmpChrBufHg(Ix)
            Next Ix
        Catch ex As Exception
            If False Then MsgBox("GetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    'Sub To GetPage
    Private Sub GetPageSnd7Config()
        ' Same steps as GetPageSnd6Config, but for the seventh sound, which uses slot 6: the Snd6
        ' fields of CnfgSnd67Prm and row 6 of SndTable.
        Dim Ix As Integer
        Dim SndTypData As UShort
        Dim SndTypDataPars As SndTypDataPars
        Dim TmpChrBufNm() As Byte
        Dim TmpChrBufLw() As Byte
        Dim TmpChrBufHg() As Byte
        Try
            'Get Sound Parameters
            SndTypDataPars.SndTyp = CmbBx_SndTyp_Snd7.SelectedIndex
            SndTypDataPars.UnUsed = 0
            SndTypDataPars.AlarmLvl = CmbBx_AlrmTyp_Snd7.SelectedIndex
            SndTypDataPars.AlarmHnd = CmbBx_AlrmHndl_Snd7.SelectedIndex
            SndTypDataPars.AlarmOpn = CmbBx_OpnAlrm_Snd7.SelectedIndex
            If (ChckBx_LowAlrmEnb_Snd7.Checked = True) Then
                SndTypDataPars.LoAlrm = 1
                CnfgSnd67Prm.Snd6LowAlrmLim = CShort(NumUpDwn_LowAlrm_Snd7.Value * 10)
            Else
                SndTypDataPars.LoAlrm = 0
                CnfgSnd67Prm.Snd6LowAlrmLim = 0
            End If
            If (ChckBx_LowWarnEnb_Snd7.Checked = True) Then
                SndTypDataPars.LoWarn = 1
                CnfgSnd67Prm.Snd6LowWarnLim = CShort(NumUpDwn_LowWarn_Snd7.Value * 10)
            Else
                SndTypDataPars.LoWarn = 0
                CnfgSnd67Prm.Snd6LowWarnLim = 0
            End If
            If (ChckBx_HighAlrmEnb_Snd7.Checked = True) Then
                SndTypDataPars.HiAlrm = 1
                CnfgSnd67Prm.Snd6HighAlrmLim = CShort(NumUpDwn_HighAlrm_Snd7.Value * 10)
            Else
                SndTypDataPars.HiAlrm = 0
                CnfgSnd67Prm.Snd6HighAlrmLim = 0
            End If
            If (ChckBx_HighWarnEnb_Snd7.Checked = True) Then
                SndTypDataPars.HiWarn = 1
                CnfgSnd67Prm.Snd6HighWarnLim = CShort(NumUpDwn_HighWarn_Snd7.Value * 10)
            Else
                SndTypDataPars.HiWarn = 0
                CnfgSnd67Prm.Snd6HighWarnLim = 0
            End If
            SndTypData = RevParseSndData(SndTypDataPars)
            'Get Configuration Param
            CnfgSnd67Prm.Snd6TypParam = SndTypData
            ' Row 6 of SndTable is flattened the same way, with row Ix going to entries 2*Ix and
            ' 2*Ix+1.
            For Ix = 0 To 15 Step 1
                CnfgSnd67Prm.Snd6Table(2 * Ix) = SndTable(6, Ix, 0)
                CnfgSnd67Prm.Snd6Table((2 * Ix) + 1) = SndTable(6, Ix, 1)
            Next
            FlushToChr(CnfgSnd67Prm.Snd6NameStr, " "c)
            FlushToChr(CnfgSnd67Prm.Snd6LowAlrmStr, " "c)
            FlushToChr(CnfgSnd67Prm.Snd6HighAlrmStr, " "c)
            ' Same space-padded copy, this time into the Snd6 text buffers, with the same failure
            ' on text longer than a buffer.
            TmpChrBufNm = StrToChr(MskdTxtBx_SndName_Snd7.Text)
            For Ix = 0 To ((TmpChrBufNm.Length) - 1) Step 1
                CnfgSnd67Prm.Snd6NameStr(Ix) = TmpChrBufNm(Ix)
            Next Ix
            TmpChrBufLw = StrToChr(MskdTxtBx_LowAlrm_Snd7.Text)
            For Ix = 0 To ((TmpChrBufLw.Length) - 1) Step 1
                CnfgSnd67Prm.Snd6LowAlrmStr(Ix) = TmpChrBufLw(Ix)
            Next Ix
            TmpChrBufHg = StrToChr(MskdTxtBx_HighAlrm_Snd7.Text)
            For Ix = 0 To ((TmpChrBufHg.Length) - 1) Step 1
                CnfgSnd67Prm.Snd6HighAlrmStr(Ix) = TmpChrBufHg(Ix)
            Next Ix
        Catch ex As Exception
            If False Then MsgBox("GetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#Region "Shared Data Setup Areas"

#Region "Parse-RevParse Procedures"

    ''' <summary>
    ''' Unpacks an input word from the low bits upward: bits 0-6 InpFunc, bit 7 LatchTyp, bits 8-9
    ''' AlarmTyp, bits 10-11 SmplTyp, bit 12 ContcTyp, bit 13 SwtchTyp and bits 14-15 InpDly. Each
    ''' field is masked, then the word is shifted by that field's width. For example, &amp;H1485
    ''' gives InpFunc 5, LatchTyp 1, AlarmTyp 0, SmplTyp 1, ContcTyp 1, SwtchTyp 0 and InpDly 0. Any
    ''' exception returns a record with every field zero.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UShort) As INDataPars
        Dim TmpVal As UShort
        Dim TmpStru As INDataPars
        Try
            TmpVal = Val
            TmpStru.InpFunc = CUShort(TmpVal And &H7F)
            ' Each shift must equal the width of the mask just applied (7, 1, 2, 2, 1, 1), or
            ' later fields read the wrong bits. RevParseInputData relies on the same layout.
            TmpVal >>= 7
            TmpStru.LatchTyp = CUShort(TmpVal And &H1)
            TmpVal >>= 1
            TmpStru.AlarmTyp = CUShort(TmpVal And &H3)
            TmpVal >>= 2
            TmpStru.SmplTyp = CUShort(TmpVal And &H3)
            TmpVal >>= 2
            TmpStru.ContcTyp = CUShort(TmpVal And &H1)
            TmpVal >>= 1
            TmpStru.SwtchTyp = CUShort(TmpVal And &H1)
            TmpVal >>= 1
            TmpStru.InpDly = CUShort(TmpVal And &H3)
            Return TmpStru
        Catch ex As Exception
            If False Then MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            TmpStru.InpFunc = 0
            TmpStru.LatchTyp = 0
            TmpStru.AlarmTyp = 0
            TmpStru.SmplTyp = 0
            TmpStru.ContcTyp = 0
            TmpStru.SwtchTyp = 0
            TmpStru.InpDly = 0
            Return TmpStru
        End Try
    End Function
    ''' <summary>
    ''' Packs the fields back into the layout that ParseInputData reads. Each field is shifted to
    ''' its position and masked, so a value wider than its field loses its high bits instead of
    ''' spilling into the next field. Because the masks do not overlap, the additions act as a
    ''' bitwise OR. InpFunc 5, LatchTyp 1, SmplTyp 1 and ContcTyp 1 give 5 + &amp;H80 + &amp;H400 +
    ''' &amp;H1000 = &amp;H1485. Returns 0 on any exception.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UShort
        Dim TmpVal As UShort
        Dim TmpStru As INDataPars
        Try
            TmpVal = 0
            TmpStru = Strctr
            TmpVal = CUShort(Strctr.InpFunc And &H7F)
            TmpVal = CUShort(TmpVal + ((Strctr.LatchTyp << 7) And &H80))
            TmpVal = CUShort(TmpVal + ((Strctr.AlarmTyp << 8) And &H300))
            TmpVal = CUShort(TmpVal + ((Strctr.SmplTyp << 10) And &HC00))
            TmpVal = CUShort(TmpVal + ((Strctr.ContcTyp << 12) And &H1000))
            TmpVal = CUShort(TmpVal + ((Strctr.SwtchTyp << 13) And &H2000))
            TmpVal = CUShort(TmpVal + ((Strctr.InpDly << 14) And &HC000))
            Return TmpVal
        Catch ex As Exception
            If False Then MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Unpacks a sound word: bits 0-3 SndTyp, bits 4-6 UnUsed, bit 7 AlarmLvl, bits 8-9 AlarmHnd
    ''' and bits 10-11 AlarmOpn, then one bit each for LoAlrm, LoWarn, HiAlrm and HiWarn at bits 12
    ''' to 15. For example, &amp;H5182 gives SndTyp 2, AlarmLvl 1, AlarmHnd 1, AlarmOpn 0, LoAlrm 1,
    ''' LoWarn 0, HiAlrm 1 and HiWarn 0. Any exception yields an all-zero record.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UShort) As SndTypDataPars
        Dim TmpVal As UShort
        Dim TmpStru As SndTypDataPars
        Try
            TmpVal = Val
            TmpStru.SndTyp = CUShort(TmpVal And &HF)
            TmpVal >>= 4
            TmpStru.UnUsed = CUShort(TmpVal And &H7)
            TmpVal >>= 3
            TmpStru.AlarmLvl = CUShort(TmpVal And &H1)
            TmpVal >>= 1
            TmpStru.AlarmHnd = CUShort(TmpVal And &H3)
            TmpVal >>= 2
            TmpStru.AlarmOpn = CUShort(TmpVal And &H3)
            TmpVal >>= 2
            TmpStru.LoAlrm = CUShort(TmpVal And &H1)
            TmpVal >>= 1
            TmpStru.LoWarn = CUShort(TmpVal And &H1)
            TmpVal >>= 1
            TmpStru.HiAlrm = CUShort(TmpVal And &H1)
            TmpVal >>= 1
            TmpStru.HiWarn = CUShort(TmpVal And &H1)
            Return TmpStru
        Catch ex As Exception
            If False Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            TmpStru.SndTyp = 0
            TmpStru.UnUsed = 0
            TmpStru.AlarmLvl = 0
            TmpStru.AlarmHnd = 0
            TmpStru.AlarmOpn = 0
            TmpStru.LoAlrm = 0
            TmpStru.LoWarn = 0
            TmpStru.HiAlrm = 0
            TmpStru.HiWarn = 0
            Return TmpStru
        End Try
    End Function
    ''' <summary>
    ''' Inverse of ParseSndData, using the same positions and masks, so the two must change
    ''' together. The GetPage routines call it with UnUsed set to 0. SndTyp 2, AlarmLvl 1, AlarmHnd
    ''' 1, LoAlrm 1 and HiAlrm 1 give 2 + &amp;H80 + &amp;H100 + &amp;H1000 + &amp;H4000 =
    ''' &amp;H5182. Returns 0 on any exception.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UShort
        Dim TmpVal As UShort
        Dim TmpStru As SndTypDataPars
        Try
            TmpVal = 0
            TmpStru = Strctr
            TmpVal = CUShort(Strctr.SndTyp And &HF)
            TmpVal = CUShort(TmpVal + ((Strctr.UnUsed << 4) And &H70))
            TmpVal = CUShort(TmpVal + ((Strctr.AlarmLvl << 7) And &H80))
            TmpVal = CUShort(TmpVal + ((Strctr.AlarmHnd << 8) And &H300))
            TmpVal = CUShort(TmpVal + ((Strctr.AlarmOpn << 10) And &HC00))
            TmpVal = CUShort(TmpVal + ((Strctr.LoAlrm << 12) And &H1000))
            TmpVal = CUShort(TmpVal + ((Strctr.LoWarn << 13) And &H2000))
            TmpVal = CUShort(TmpVal + ((Strctr.HiAlrm << 14) And &H4000))
            ' HiWarn occupies the top bit, so &H8000 is the largest single term and the full sum
            ' still fits in a UShort.
            TmpVal = CUShort(TmpVal + ((Strctr.HiWarn << 15) And &H8000))
            Return TmpVal
        Catch ex As Exception
            If False Then MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

#End Region

#Region "Convertion Procedures"

    ''' <summary>
    ''' Builds a string with one character per byte through Chr, so the result is as long as the
    ''' buffer and keeps any padding spaces or zero bytes. A Nothing buffer raises inside the Try,
    ''' and the function then returns an empty string.
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String
        Dim ChrIx As Integer
        Dim TmpStr As String
        Try
            TmpStr = ""
            For ChrIx = 0 To (ChrBuf.Length - 1) Step 1
                TmpStr = TmpStr & CStr(Chr(CInt(ChrBuf(ChrIx))))
            Next ChrIx
            Return TmpStr
        Catch ex As Exception
            If False Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return ""
        End Try
    End Function
    ''' <summary>
    ''' Converts text to one byte per character. Mid is one-based, so character ChrIx goes to index
    ''' ChrIx - 1. An empty string gives a zero-length array, so the copy loops in the GetPage
    ''' routines do nothing. A character whose Asc code is above 255 makes CByte throw, and the
    ''' Catch then returns a new all-zero buffer of the string's length.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()
        Dim ChrIx As Integer
        Dim TmpChr As Byte
        Dim ChrBuf() As Byte
        Try
            ReDim ChrBuf(LcdStr.Length - 1)
            For ChrIx = 1 To LcdStr.Length Step 1
                TmpChr = CByte(Asc(Mid(LcdStr, ChrIx, 1)))
                ChrBuf(ChrIx - 1) = TmpChr
            Next ChrIx
            Return ChrBuf
        Catch ex As Exception
            If False Then MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ReDim ChrBuf(LcdStr.Length - 1)
            Return ChrBuf
        End Try
    End Function

#End Region

#Region "Miscellaneous Procedures"

    ''' <summary>
    ''' Overwrites every element with the fill character's code and keeps the array itself and its
    ''' length. The GetPage routines call it before copying shorter text in.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)
        Dim ChrIx As Integer
        Try
            For ChrIx = 0 To (ChrBuf.Length - 1) Step 1
                ChrBuf(ChrIx) = CByte(Asc(FlsChr))
            Next ChrIx
        Catch ex As Exception
            If False Then MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Reads the lowest and highest raw values for this sound from SndTable through MinValFnc and
    ''' MaxValFnc and records them in SndMinValBuf and SndMaxValBuf. It then divides them by 10 for
    ''' the numeric boxes, which show tenths, so 1234 shows as 123.4. SndIx is zero-based: 0 is Snd1
    ''' and 6 is Snd7, and any other index only updates the two buffers.
    ''' </summary>
    Private Sub SetMaxValSndCntrl(ByVal SndIx As Integer)
        Dim TmpMaxL As Integer
        Dim TmpMaxU As Decimal
        Dim TmpMinL As Integer
        Dim TmpMinU As Decimal
        Try
            'For Sound Index
            TmpMinL = 0 : TmpMinU = 0
            TmpMinL = MinValFnc(SndTable, SndIx)
            SndMinValBuf(SndIx) = TmpMinL
            TmpMinL = TmpMinL
            TmpMinU = CDec(TmpMinL / 10.0)
            TmpMaxL = 0 : TmpMaxU = 0
            TmpMaxL = MaxValFnc(SndTable, SndIx)
            SndMaxValBuf(SndIx) = TmpMaxL
            TmpMaxL = TmpMaxL
            TmpMaxU = CDec(TmpMaxL / 10.0)
            ' The four thresholds are staggered one raw step apart so they can stay ordered
            ' LowAlrm < LowWarn < HighWarn < HighAlrm. With raw min 0 and max 1000, HighAlrm gets
            ' 0.3 to 100.0 (track bar 3 to 1000), HighWarn 0.2 to 99.9, LowWarn 0.1 to 99.8 and
            ' LowAlrm 0.0 to 99.7 (track bar 0 to 997). If the raw span is under 3, a later
            ' Minimum assignment also raises that control's Maximum to match.
            Select Case (SndIx)
                Case 0 'Snd1
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd1.Maximum = TmpMaxU
                    NumUpDwn_HighWarn_Snd1.Maximum = CDec(TmpMaxU - 0.1D)
                    NumUpDwn_LowWarn_Snd1.Maximum = CDec(TmpMaxU - 0.2D)
                    NumUpDwn_LowAlrm_Snd1.Maximum = CDec(TmpMaxU - 0.3D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd1.Maximum = TmpMaxL
                    TrckBr_HighWarn_Snd1.Maximum = TmpMaxL - 1
                    TrckBr_LowWarn_Snd1.Maximum = TmpMaxL - 2
                    TrckBr_LowAlrm_Snd1.Maximum = TmpMaxL - 3
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd1.Minimum = CDec(TmpMinU + 0.3D)
                    NumUpDwn_HighWarn_Snd1.Minimum = CDec(TmpMinU + 0.2D)
                    NumUpDwn_LowWarn_Snd1.Minimum = CDec(TmpMinU + 0.1D)
                    NumUpDwn_LowAlrm_Snd1.Minimum = CDec(TmpMinU + 0.0D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd1.Minimum = TmpMinL + 3
                    TrckBr_HighWarn_Snd1.Minimum = TmpMinL + 2
                    TrckBr_LowWarn_Snd1.Minimum = TmpMinL + 1
                    TrckBr_LowAlrm_Snd1.Minimum = TmpMinL + 0

                Case 1 'Snd2
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd2.Maximum = TmpMaxU
                    NumUpDwn_HighWarn_Snd2.Maximum = CDec(TmpMaxU - 0.1D)
                    NumUpDwn_LowWarn_Snd2.Maximum = CDec(TmpMaxU - 0.2D)
                    NumUpDwn_LowAlrm_Snd2.Maximum = CDec(TmpMaxU - 0.3D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd2.Maximum = TmpMaxL
                    TrckBr_HighWarn_Snd2.Maximum = TmpMaxL - 1
                    TrckBr_LowWarn_Snd2.Maximum = TmpMaxL - 2
                    TrckBr_LowAlrm_Snd2.Maximum = TmpMaxL - 3
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd2.Minimum = CDec(TmpMinU + 0.3D)
                    NumUpDwn_HighWarn_Snd2.Minimum = CDec(TmpMinU + 0.2D)
                    NumUpDwn_LowWarn_Snd2.Minimum = CDec(TmpMinU + 0.1D)
                    NumUpDwn_LowAlrm_Snd2.Minimum = CDec(TmpMinU + 0.0D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd2.Minimum = TmpMinL + 3
                    TrckBr_HighWarn_Snd2.Minimum = TmpMinL + 2
                    TrckBr_LowWarn_Snd2.Minimum = TmpMinL + 1
                    TrckBr_LowAlrm_Snd2.Minimum = TmpMinL + 0

                Case 2 'Snd3
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd3.Maximum = TmpMaxU
                    NumUpDwn_HighWarn_Snd3.Maximum = CDec(TmpMaxU - 0.1D)
                    NumUpDwn_LowWarn_Snd3.Maximum = CDec(TmpMaxU - 0.2D)
                    NumUpDwn_LowAlrm_Snd3.Maximum = CDec(TmpMaxU - 0.3D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd3.Maximum = TmpMaxL
                    TrckBr_HighWarn_Snd3.Maximum = TmpMaxL - 1
                    TrckBr_LowWarn_Snd3.Maximum = TmpMaxL - 2
                    TrckBr_LowAlrm_Snd3.Maximum = TmpMaxL - 3
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd3.Minimum = CDec(TmpMinU + 0.3D)
                    NumUpDwn_HighWarn_Snd3.Minimum = CDec(TmpMinU + 0.2D)
                    NumUpDwn_LowWarn_Snd3.Minimum = CDec(TmpMinU + 0.1D)
                    NumUpDwn_LowAlrm_Snd3.Minimum = CDec(TmpMinU + 0.0D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd3.Minimum = TmpMinL + 3
                    TrckBr_HighWarn_Snd3.Minimum = TmpMinL + 2
                    TrckBr_LowWarn_Snd3.Minimum = TmpMinL + 1
                    TrckBr_LowAlrm_Snd3.Minimum = TmpMinL + 0

                Case 3 'Snd4
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd4.Maximum = TmpMaxU
                    NumUpDwn_HighWarn_Snd4.Maximum = CDec(TmpMaxU - 0.1D)
                    NumUpDwn_LowWarn_Snd4.Maximum = CDec(TmpMaxU - 0.2D)
                    NumUpDwn_LowAlrm_Snd4.Maximum = CDec(TmpMaxU - 0.3D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd4.Maximum = TmpMaxL
                    TrckBr_HighWarn_Snd4.Maximum = TmpMaxL - 1
                    TrckBr_LowWarn_Snd4.Maximum = TmpMaxL - 2
                    TrckBr_LowAlrm_Snd4.Maximum = TmpMaxL - 3
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd4.Minimum = CDec(TmpMinU + 0.3D)
                    NumUpDwn_HighWarn_Snd4.Minimum = CDec(TmpMinU + 0.2D)
                    NumUpDwn_LowWarn_Snd4.Minimum = CDec(TmpMinU + 0.1D)
                    NumUpDwn_LowAlrm_Snd4.Minimum = CDec(TmpMinU + 0.0D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd4.Minimum = TmpMinL + 3
                    TrckBr_HighWarn_Snd4.Minimum = TmpMinL + 2
                    TrckBr_LowWarn_Snd4.Minimum = TmpMinL + 1
                    TrckBr_LowAlrm_Snd4.Minimum = TmpMinL + 0

                Case 4 'Snd5
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd5.Maximum = TmpMaxU
                    NumUpDwn_HighWarn_Snd5.Maximum = CDec(TmpMaxU - 0.1D)
                    NumUpDwn_LowWarn_Snd5.Maximum = CDec(TmpMaxU - 0.2D)
                    NumUpDwn_LowAlrm_Snd5.Maximum = CDec(TmpMaxU - 0.3D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd5.Maximum = TmpMaxL
                    TrckBr_HighWarn_Snd5.Maximum = TmpMaxL - 1
                    TrckBr_LowWarn_Snd5.Maximum = TmpMaxL - 2
                    TrckBr_LowAlrm_Snd5.Maximum = TmpMaxL - 3
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd5.Minimum = CDec(TmpMinU + 0.3D)
                    NumUpDwn_HighWarn_Snd5.Minimum = CDec(TmpMinU + 0.2D)
                    NumUpDwn_LowWarn_Snd5.Minimum = CDec(TmpMinU + 0.1D)
                    NumUpDwn_LowAlrm_Snd5.Minimum = CDec(TmpMinU + 0.0D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd5.Minimum = TmpMinL + 3
                    TrckBr_HighWarn_Snd5.Minimum = TmpMinL + 2
                    TrckBr_LowWarn_Snd5.Minimum = TmpMinL + 1
                    TrckBr_LowAlrm_Snd5.Minimum = TmpMinL + 0

                ' The Snd6 and Snd7 numeric boxes are the ones that GetPageSnd6Config and
                ' GetPageSnd7Config multiply by 10. Their stored limits therefore come back in the
                ' same raw units that these ranges are derived from.
                Case 5 'Snd6
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd6.Maximum = TmpMaxU
                    NumUpDwn_HighWarn_Snd6.Maximum = CDec(TmpMaxU - 0.1D)
                    NumUpDwn_LowWarn_Snd6.Maximum = CDec(TmpMaxU - 0.2D)
                    NumUpDwn_LowAlrm_Snd6.Maximum = CDec(TmpMaxU - 0.3D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd6.Maximum = TmpMaxL
                    TrckBr_HighWarn_Snd6.Maximum = TmpMaxL - 1
                    TrckBr_LowWarn_Snd6.Maximum = TmpMaxL - 2
                    TrckBr_LowAlrm_Snd6.Maximum = TmpMaxL - 3
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd6.Minimum = CDec(TmpMinU + 0.3D)
                    NumUpDwn_HighWarn_Snd6.Minimum = CDec(TmpMinU + 0.2D)
                    NumUpDwn_LowWarn_Snd6.Minimum = CDec(TmpMinU + 0.1D)
                    NumUpDwn_LowAlrm_Snd6.Minimum = CDec(TmpMinU + 0.0D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd6.Minimum = TmpMinL + 3
                    TrckBr_HighWarn_Snd6.Minimum = TmpMinL + 2
                    TrckBr_LowWarn_Snd6.Minimum = TmpMinL + 1
                    TrckBr_LowAlrm_Snd6.Minimum = TmpMinL + 0

                ' Last case: an index above 6 matches no case, and only the two buffers set
                ' earlier are updated.
                Case 6 'Snd7
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd7.Maximum = TmpMaxU
                    NumUpDwn_HighWarn_Snd7.Maximum = CDec(TmpMaxU - 0.1D)
                    NumUpDwn_LowWarn_Snd7.Maximum = CDec(TmpMaxU - 0.2D)
                    NumUpDwn_LowAlrm_Snd7.Maximum = CDec(TmpMaxU - 0.3D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd7.Maximum = TmpMaxL
                    TrckBr_HighWarn_Snd7.Maximum = TmpMaxL - 1
                    TrckBr_LowWarn_Snd7.Maximum = TmpMaxL - 2
                    TrckBr_LowAlrm_Snd7.Maximum = TmpMaxL - 3
                    'Numeric Boxes
                    NumUpDwn_HighAlrm_Snd7.Minimum = CDec(TmpMinU + 0.3D)
                    NumUpDwn_HighWarn_Snd7.Minimum = CDec(TmpMinU + 0.2D)
                    NumUpDwn_LowWarn_Snd7.Minimum = CDec(TmpMinU + 0.1D)
                    NumUpDwn_LowAlrm_Snd7.Minimum = CDec(TmpMinU + 0.0D)
                    'TrackBars
                    TrckBr_HighAlrm_Snd7.Minimum = TmpMinL + 3
                    TrckBr_HighWarn_Snd7.Minimum = TmpMinL + 2
                    TrckBr_LowWarn_Snd7.Minimum = TmpMinL + 1
                    TrckBr_LowAlrm_Snd7.Minimum = TmpMinL + 0

            End Select
        Catch ex As Exception
            If False Then MsgBox("SetMaxValSndCntrl() : ---> " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub

#End Region

End Class
End Namespace
