' Takes the sender settings entered on pages 6, 7 and 8 and writes them into the sender
' configuration structures. Page 6 fills the Snd5 fields of CnfgSnd45Prm. Pages 7 and 8 fill the
' Snd6 and Snd7 fields of CnfgSnd67Prm. Each page method packs its combo-box and check-box choices
' into one 16-bit word through RevParseSndData. It then copies that sender's 16 point pairs out of
' SndTable and space-pads the name and alarm texts before copying them in. The other helpers turn
' bit fields and byte buffers back and forth. Errors in every method are caught and dropped
' without a message, since the MsgBox calls sit behind If False.
Imports System.IO.Ports
Imports AquaGauge_MKIII_MainFrm.MyIniFile
Imports DK_MultiControls.DK_MultiControls

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region " Declarations ...   "

    ''' <summary>
    ''' Indexed as (sender, point, column): the page methods read sender 5, 6 or 7, points 0 to 15
    ''' and columns 0 and 1, so it must be filled and at least that large before they run.
    ''' </summary>
    Public SndTable(,,) As Short

    ''' <summary>
    ''' Receives page 6's data in its Snd5 fields. Its arrays must already be allocated, or the
    ''' first write to them throws and the rest of the method is skipped.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
    ''' <summary>
    ''' Shared by pages 7 (Snd6 fields) and 8 (Snd7 fields); each page method writes only its own
    ''' set, so calling one leaves the other's data as it was.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

#End Region

#Region " Get Configuration Data ..."

    ''' <summary>
    ''' Maps page 6 onto the Snd5 fields and SndTable sender index 5.
    ''' </summary>
    Private Sub GetPageSnd6Config()

        Dim J As Integer
        Dim SndTypData As SndTypDataPars
        Dim SndTypParam As UInt16
        Dim ChrBuf() As Byte

        Try
            ' RevParseSndData keeps only the low bits of each field, so an index too wide for its
            ' field is truncated; for example, an AlarmLvl index of 2 packs as 0, because AlarmLvl
            ' has one bit.
            SndTypData.SndTyp = CmbBx_SndTyp_Snd6.SelectedIndex
            SndTypData.UnUsed = 0
            SndTypData.AlarmLvl = CmbBx_AlrmTyp_Snd6.SelectedIndex
            SndTypData.AlarmHnd = CmbBx_AlrmHndl_Snd6.SelectedIndex
            SndTypData.AlarmOpn = CmbBx_OpnAlrm_Snd6.SelectedIndex

            If ChckBx_LowAlrmEnb_Snd6.Checked = True Then
                SndTypData.LoAlrm = 1
                ' Limits are stored in tenths: 12.5 on the control becomes 125. Convert.ToInt16
                ' rounds halves to even and throws for results beyond the Int16 range, which ends
                ' the method early with the later fields unchanged.
                CnfgSnd45Prm.Snd5LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd6.Value * 10)

            Else
                SndTypData.LoAlrm = 0
                ' A disabled limit is stored as 0 with its enable bit cleared, so the bit, not the
                ' value, says whether the limit applies.
                CnfgSnd45Prm.Snd5LowAlrmLim = 0

            End If

            If ChckBx_LowWarnEnb_Snd6.Checked = True Then
                SndTypData.LoWarn = 1
                CnfgSnd45Prm.Snd5LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd6.Value * 10)

            Else
                SndTypData.LoWarn = 0
                CnfgSnd45Prm.Snd5LowWarnLim = 0

            End If

            If ChckBx_HighAlrmEnb_Snd6.Checked = True Then
                SndTypData.HiAlrm = 1
                CnfgSnd45Prm.Snd5HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd6.Value * 10)

            Else
                SndTypData.HiAlrm = 0
                CnfgSnd45Prm.Snd5HighAlrmLim = 0

            End If

            If ChckBx_HighWarnEnb_Snd6.Checked = True Then
                SndTypData.HiWarn = 1
                CnfgSnd45Prm.Snd5HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd6.Value * 10)

            Else
                SndTypData.HiWarn = 0
                CnfgSnd45Prm.Snd5HighWarnLim = 0

            End If


            ' For example, SndTyp 3, AlarmLvl 1, AlarmHnd 2, AlarmOpn 0, LoAlrm 1, HiAlrm 1 and
            ' the warnings off give 3 + &H80 + &H200 + &H1000 + &H4000 = &H5283.
            SndTypParam = RevParseSndData(SndTypData)
            CnfgSnd45Prm.Snd5TypParam = SndTypParam

            ' Flattens the point pairs by interleaving: column 0 of point J goes to index 2J and
            ' column 1 to 2J+1, so point 3 fills indexes 6 and 7. The target needs at least 32
            ' elements.
            For J = 0 To 15
                CnfgSnd45Prm.Snd5Table(2 * J) = SndTable(5, J, 0)
                CnfgSnd45Prm.Snd5Table((2 * J) + 1) = SndTable(5, J, 1)

            Next

            ' Blank-filling first means a text shorter than the field leaves trailing spaces
            ' rather than characters left over from an earlier value. The copy loops below write
            ' only as many bytes as the text has.
            FlushToChr(CnfgSnd45Prm.Snd5NameStr, CChar(" "))
            FlushToChr(CnfgSnd45Prm.Snd5LowAlrmStr, CChar(" "))
            FlushToChr(CnfgSnd45Prm.Snd5HighAlrmStr, CChar(" "))

            ' One byte per character; text longer than the target array throws inside the loop,
            ' and the method stops there.
            ChrBuf = StrToChr(MskdTxtBx_SndName_Snd6.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd45Prm.Snd5NameStr(J) = ChrBuf(J)

            Next

            ChrBuf = StrToChr(MskdTxtBx_LowAlrm_Snd6.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd45Prm.Snd5LowAlrmStr(J) = ChrBuf(J)

            Next

            ChrBuf = StrToChr(MskdTxtBx_HighAlrm_Snd6.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd45Prm.Snd5HighAlrmStr(J) = ChrBuf(J)

            Next

        Catch ex As Exception
            ' The condition is constant False, so the message never shows and the exception is
            ' discarded.
            If False Then MsgBox("GetPageSnd6Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Same steps as GetPageSnd6Config, mapped to the Snd6 fields of CnfgSnd67Prm and SndTable
    ''' sender index 6.
    ''' </summary>
    Private Sub GetPageSnd7Config()

        Dim J As Integer
        Dim SndTypData As SndTypDataPars
        Dim SndTypParam As UInt16
        Dim ChrBuf() As Byte

        Try
            SndTypData.SndTyp = CmbBx_SndTyp_Snd7.SelectedIndex
            SndTypData.UnUsed = 0
            SndTypData.AlarmLvl = CmbBx_AlrmTyp_Snd7.SelectedIndex
            SndTypData.AlarmHnd = CmbBx_AlrmHndl_Snd7.SelectedIndex
            SndTypData.AlarmOpn = CmbBx_OpnAlrm_Snd7.SelectedIndex

            If ChckBx_LowAlrmEnb_Snd7.Checked = True Then
                SndTypData.LoAlrm = 1
                CnfgSnd67Prm.Snd6LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd7.Value * 10)

            Else
                SndTypData.LoAlrm = 0
                CnfgSnd67Prm.Snd6LowAlrmLim = 0

            End If

            If ChckBx_LowWarnEnb_Snd7.Checked = True Then
                SndTypData.LoWarn = 1
                CnfgSnd67Prm.Snd6LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd7.Value * 10)

            Else
                SndTypData.LoWarn = 0
                CnfgSnd67Prm.Snd6LowWarnLim = 0

            End If

            If ChckBx_HighAlrmEnb_Snd7.Checked = True Then
                SndTypData.HiAlrm = 1
                CnfgSnd67Prm.Snd6HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd7.Value * 10)

            Else
                SndTypData.HiAlrm = 0
                CnfgSnd67Prm.Snd6HighAlrmLim = 0

            End If

            If ChckBx_HighWarnEnb_Snd7.Checked = True Then
                SndTypData.HiWarn = 1
                CnfgSnd67Prm.Snd6HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd7.Value * 10)

            Else
                SndTypData.HiWarn = 0
                CnfgSnd67Prm.Snd6HighWarnLim = 0

            End If


            SndTypParam = RevParseSndData(SndTypData)
            CnfgSnd67Prm.Snd6TypParam = SndTypParam

            For J = 0 To 15
                CnfgSnd67Prm.Snd6Table(2 * J) = SndTable(6, J, 0)
                CnfgSnd67Prm.Snd6Table((2 * J) + 1) = SndTable(6, J, 1)

            Next

            FlushToChr(CnfgSnd67Prm.Snd6NameStr, CChar(" "))
            FlushToChr(CnfgSnd67Prm.Snd6LowAlrmStr, CChar(" "))
            FlushToChr(CnfgSnd67Prm.Snd6HighAlrmStr, CChar(" "))

            ChrBuf = StrToChr(MskdTxtBx_SndName_Snd7.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd67Prm.Snd6NameStr(J) = ChrBuf(J)

            Next

            ChrBuf = StrToChr(MskdTxtBx_LowAlrm_Snd7.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd67Prm.Snd6LowAlrmStr(J) = ChrBuf(J)

            Next

            ChrBuf = StrToChr(MskdTxtBx_HighAlrm_Snd7.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd67Prm.Snd6HighAlrmStr(J) = ChrBuf(J)

            Next

        Catch ex As Exception
            If False Then MsgBox("GetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

    ''' <summary>
    ''' Same steps as GetPageSnd6Config, mapped to the Snd7 fields of CnfgSnd67Prm and SndTable
    ''' sender index 7.
    ''' </summary>
    Private Sub GetPageSnd8Config()

        Dim J As Integer
        Dim SndTypData As SndTypDataPars
        Dim SndTypParam As UInt16
        Dim ChrBuf() As Byte

        Try
            SndTypData.SndTyp = CmbBx_SndTyp_Snd8.SelectedIndex
            SndTypData.UnUsed = 0
            SndTypData.AlarmLvl = CmbBx_AlrmTyp_Snd8.SelectedIndex
            SndTypData.AlarmHnd = CmbBx_AlrmHndl_Snd8.SelectedIndex
            SndTypData.AlarmOpn = CmbBx_OpnAlrm_Snd8.SelectedIndex

            If ChckBx_LowAlrmEnb_Snd8.Checked = True Then
                SndTypData.LoAlrm = 1
                CnfgSnd67Prm.Snd7LowAlrmLim = Convert.ToInt16(NumUpDwn_LowAlrm_Snd8.Value * 10)

            Else
                SndTypData.LoAlrm = 0
                CnfgSnd67Prm.Snd7LowAlrmLim = 0

            End If

            If ChckBx_LowWarnEnb_Snd8.Checked = True Then
                SndTypData.LoWarn = 1
                CnfgSnd67Prm.Snd7LowWarnLim = Convert.ToInt16(NumUpDwn_LowWarn_Snd8.Value * 10)

            Else
                SndTypData.LoWarn = 0
                CnfgSnd67Prm.Snd7LowWarnLim = 0

            End If

            If ChckBx_HighAlrmEnb_Snd8.Checked = True Then
                SndTypData.HiAlrm = 1
                CnfgSnd67Prm.Snd7HighAlrmLim = Convert.ToInt16(NumUpDwn_HighAlrm_Snd8.Value * 10)

            Else
                SndTypData.HiAlrm = 0
                CnfgSnd67Prm.Snd7HighAlrmLim = 0

            End If

            If ChckBx_HighWarnEnb_Snd8.Checked = True Then
                SndTypData.HiWarn = 1
                CnfgSnd67Prm.Snd7HighWarnLim = Convert.ToInt16(NumUpDwn_HighWarn_Snd8.Value * 10)

            Else
                SndTypData.HiWarn = 0
                CnfgSnd67Prm.Snd7HighWarnLim = 0

            End If


            SndTypParam = RevParseSndData(SndTypData)
            CnfgSnd67Prm.Snd7TypParam = SndTypParam

            For J = 0 To 15
                CnfgSnd67Prm.Snd7Table(2 * J) = SndTable(7, J, 0)
                CnfgSnd67Prm.Snd7Table((2 * J) + 1) = SndTable(7, J, 1)

            Next

            FlushToChr(CnfgSnd67Prm.Snd7NameStr, CChar(" "))
            FlushToChr(CnfgSnd67Prm.Snd7LowAlrmStr, CChar(" "))
            FlushToChr(CnfgSnd67Prm.Snd7HighAlrmStr, CChar(" "))

            ChrBuf = StrToChr(MskdTxtBx_SndName_Snd8.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd67Prm.Snd7NameStr(J) = ChrBuf(J)

            Next

            ChrBuf = StrToChr(MskdTxtBx_LowAlrm_Snd8.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd67Prm.Snd7LowAlrmStr(J) = ChrBuf(J)

            Next

            ChrBuf = StrToChr(MskdTxtBx_HighAlrm_Snd8.Text)
            For J = 0 To ChrBuf.Length - 1
                CnfgSnd67Prm.Snd7HighAlrmStr(J) = ChrBuf(J)

            Next

        Catch ex As Exception
            If False Then MsgBox("GetPageSnd8Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

#End Region

#Region " Bit Field Parsing and Stuffing ..."

    ''' <summary>
    ''' Splits an input word from bit 0 upward: InpFunc bits 0-6, LatchTyp 7, AlarmTyp 8-9, SmplTyp
    ''' 10-11, ContcTyp 12, SwtchTyp 13, InpDly 14-15. Each field is masked, then the value is
    ''' shifted past it. For example, &amp;H4A85 gives InpFunc 5, LatchTyp 1, AlarmTyp 2, SmplTyp 2,
    ''' ContcTyp 0, SwtchTyp 0, InpDly 1.
    ''' </summary>
    Private Function ParseInputData(ByVal Val As UInt16) As INDataPars

        Dim tmpStrctr As INDataPars
        Dim tmpVal As UInt16

        Try
            tmpVal = Val

            tmpStrctr.InpFunc = tmpVal And &H7F         '&B0000000001111111
            tmpVal = tmpVal >> 7
            tmpStrctr.LatchTyp = tmpVal And &H1         '&B0000000000000001
            tmpVal = tmpVal >> 1
            tmpStrctr.AlarmTyp = tmpVal And &H3         '&B0000000000000011
            tmpVal = tmpVal >> 2
            tmpStrctr.SmplTyp = tmpVal And &H3          '&B0000000000000011
            tmpVal = tmpVal >> 2
            tmpStrctr.ContcTyp = tmpVal And &H1         '&B0000000000000001
            tmpVal = tmpVal >> 1
            tmpStrctr.SwtchTyp = tmpVal And &H1         '&B0000000000000001
            tmpVal = tmpVal >> 1
            tmpStrctr.InpDly = tmpVal And &H3           '&B0000000000000011

            ParseInputData = tmpStrctr

        Catch ex As Exception
            If False Then MsgBox("ParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            ' On failure the result is all zeros, the same as parsing a word of 0.
            tmpStrctr.InpFunc = 0
            tmpStrctr.LatchTyp = 0
            tmpStrctr.AlarmTyp = 0
            tmpStrctr.SmplTyp = 0
            tmpStrctr.ContcTyp = 0
            tmpStrctr.SwtchTyp = 0
            tmpStrctr.InpDly = 0
            ParseInputData = tmpStrctr

        End Try

    End Function

    ''' <summary>
    ''' Inverse of ParseInputData with the same bit positions, so &amp;H4A85 parsed and rebuilt
    ''' returns &amp;H4A85. Each field is masked before shifting, so the fields never overlap, and
    ''' adding them gives the same result as Or; the largest total is &amp;HFFFF, which fits UInt16.
    ''' </summary>
    Private Function RevParseInputData(ByVal Strctr As INDataPars) As UInt16

        Dim tmpVal As UInt16
        Dim tmpStrctr As INDataPars

        Try
            tmpVal = 0
            tmpStrctr = Strctr

            tmpVal = Strctr.InpFunc And &H7F
            tmpVal = tmpVal + ((Strctr.LatchTyp And &H1) << 7)
            tmpVal = tmpVal + ((Strctr.AlarmTyp And &H3) << 8)
            tmpVal = tmpVal + ((Strctr.SmplTyp And &H3) << 10)
            tmpVal = tmpVal + ((Strctr.ContcTyp And &H1) << 12)
            tmpVal = tmpVal + ((Strctr.SwtchTyp And &H1) << 13)
            tmpVal = tmpVal + ((Strctr.InpDly And &H3) << 14)

            RevParseInputData = tmpVal

        Catch ex As Exception
            If False Then MsgBox("RevParseInputData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            RevParseInputData = 0

        End Try

    End Function

    ''' <summary>
    ''' Splits a sender type word the same way: SndTyp bits 0-3, UnUsed 4-6, AlarmLvl 7, AlarmHnd
    ''' 8-9, AlarmOpn 10-11, LoAlrm 12, LoWarn 13, HiAlrm 14, HiWarn 15. For example, &amp;H5283
    ''' gives SndTyp 3, AlarmLvl 1, AlarmHnd 2, LoAlrm 1, HiAlrm 1 and the rest 0.
    ''' </summary>
    Private Function ParseSndData(ByVal Val As UInt16) As SndTypDataPars

        Dim tmpStrctr As SndTypDataPars
        Dim tmpVal As UInt16

        Try
            tmpVal = Val

            tmpStrctr.SndTyp = tmpVal And &HF           '&B0000000000001111
            tmpVal = tmpVal >> 4
            tmpStrctr.UnUsed = tmpVal And &H7           '&B0000000000000111
            tmpVal = tmpVal >> 3
            tmpStrctr.AlarmLvl = tmpVal And &H1         '&B0000000000000001
            tmpVal = tmpVal >> 1
            tmpStrctr.AlarmHnd = tmpVal And &H3         '&B0000000000000011
            tmpVal = tmpVal >> 2
            tmpStrctr.AlarmOpn = tmpVal And &H3         '&B0000000000000011
            tmpVal = tmpVal >> 2
            tmpStrctr.LoAlrm = tmpVal And &H1           '&B0000000000000001
            tmpVal = tmpVal >> 1
            tmpStrctr.LoWarn = tmpVal And &H1           '&B0000000000000001
            tmpVal = tmpVal >> 1
            tmpStrctr.HiAlrm = tmpVal And &H1           '&B0000000000000001
            tmpVal = tmpVal >> 1
            tmpStrctr.HiWarn = tmpVal And &H1           '&B0000000000000001

            ParseSndData = tmpStrctr

        Catch ex As Exception
            If False Then MsgBox("ParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            tmpStrctr.SndTyp = 0
            tmpStrctr.UnUsed = 0
            tmpStrctr.AlarmLvl = 0
            tmpStrctr.AlarmHnd = 0
            tmpStrctr.AlarmOpn = 0
            tmpStrctr.LoAlrm = 0
            tmpStrctr.LoWarn = 0
            tmpStrctr.HiAlrm = 0
            tmpStrctr.HiWarn = 0
            ParseSndData = tmpStrctr

        End Try

    End Function

    ''' <summary>
    ''' Builds the word that the page methods store as SndNTypParam. Its bit positions must stay
    ''' matched with ParseSndData, or stored settings will read back in the wrong fields.
    ''' </summary>
    Private Function RevParseSndData(ByVal Strctr As SndTypDataPars) As UInt16

        Dim tmpVal As UInt16
        Dim tmpStrctr As SndTypDataPars

        Try
            tmpVal = 0
            tmpStrctr = Strctr

            tmpVal = Strctr.SndTyp And &HF
            ' The page methods pass UnUsed as 0, so bits 4-6 come out clear from them.
            tmpVal = tmpVal + ((Strctr.UnUsed And &H7) << 4)
            tmpVal = tmpVal + ((Strctr.AlarmLvl And &H1) << 7)
            tmpVal = tmpVal + ((Strctr.AlarmHnd And &H3) << 8)
            tmpVal = tmpVal + ((Strctr.AlarmOpn And &H3) << 10)
            tmpVal = tmpVal + ((Strctr.LoAlrm And &H1) << 12)
            tmpVal = tmpVal + ((Strctr.LoWarn And &H1) << 13)
            tmpVal = tmpVal + ((Strctr.HiAlrm And &H1) << 14)
            tmpVal = tmpVal + ((Strctr.HiWarn And &H1) << 15)

            RevParseSndData = tmpVal

        Catch ex As Exception
            If False Then MsgBox("RevParseSndData() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

            RevParseSndData = 0

        End Try

    End Function

#End Region

#Region " Byte Array Filler/Stuffer ..."

    ''' <summary>
    ''' Turns each byte into one character with Chr, so bytes above 127 map through the current code
    ''' page. An empty array gives "", and any failure also returns "".
    ''' </summary>
    Private Function ChrToStr(ByVal ChrBuf() As Byte) As String

        Dim I As Integer
        Dim OutStr As String

        Try
            OutStr = ""

            For I = 0 To ChrBuf.Length - 1
                OutStr = OutStr & Chr(ChrBuf(I))

            Next I

            ChrToStr = OutStr

        Catch ex As Exception
            If False Then MsgBox("ChrToStr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ChrToStr = ""

        End Try

    End Function

    ''' <summary>
    ''' Makes one byte per character from Asc. An empty string gives a zero-length array, because
    ''' ReDim to -1 creates no elements. A character whose code does not fit a byte throws on the
    ''' assignment.
    ''' </summary>
    Private Function StrToChr(ByVal LcdStr As String) As Byte()

        Dim I As Integer
        Dim OutByte As Byte
        Dim OutChr() As Byte

        Try
            ReDim OutChr(LcdStr.Length - 1)

            For I = 1 To LcdStr.Length
                OutByte = CInt(Asc(Mid(LcdStr, I, 1)))
                OutChr(I - 1) = OutByte

            Next I

            StrToChr = OutChr

        Catch ex As Exception
            If False Then MsgBox("StrToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' On failure the result is a zeroed array of the text's length, so callers copy zero
            ' bytes over the space-filled field instead of characters.
            ReDim OutChr(LcdStr.Length - 1)
            StrToChr = OutChr

        End Try

    End Function

    ''' <summary>
    ''' Overwrites every element of the given array in place with the code of FlsChr; the page
    ''' methods use a space. A Nothing array is caught and nothing is written.
    ''' </summary>
    Private Sub FlushToChr(ByRef ChrBuf() As Byte, ByVal FlsChr As Char)

        Dim I As Integer

        Try
            For I = 0 To ChrBuf.Length - 1
                ChrBuf(I) = CInt(Asc(FlsChr))

            Next I

        Catch ex As Exception
            If False Then MsgBox("FlushToChr() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)

        End Try

    End Sub

#End Region


End Class
End Namespace
