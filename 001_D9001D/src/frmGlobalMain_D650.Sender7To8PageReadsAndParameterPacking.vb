' Packs per-sender configuration into the shared configuration image. The two page readers copy
' one sender page's combo boxes, check boxes, limits, table and texts into the Snd6 or Snd7 fields
' of CnfgSnd67Prm. The InitGetCnfgSndNPrm routines turn one sender's fields from CnfgSnd01Prm,
' CnfgSnd23Prm, CnfgSnd45Prm or CnfgSnd67Prm into 64 sixteen-bit words and write them as 128 bytes
' into DK411_ConfigBuffer at a fixed offset. A page reader must run before the matching packer for
' the buffer to hold the values now shown on the page, so page 7 data reaches the buffer through
' InitGetCnfgSnd6Prm. Every routine swallows its exceptions without a message.
Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form




    ''' <summary>
    ''' Fills the Snd6 fields of CnfgSnd67Prm from the controls of cntrl; the page numbered 7 maps
    ''' to the zero-based sender 6, the one InitGetCnfgSnd6Prm later packs.
    ''' </summary>
    Private Sub GetPageSnd7Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)


        Dim y1 As Boolean
        Dim indx As Integer
        Dim tmpU16 As UInt16
        Dim tmpSndData As SndTypDataPars
        Dim tmpChrBfr() As Byte

        Try

            ' ---------------- send data Byte 1 ------------------

            tmpSndData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            ' The unused field is forced to zero so that it packs into the type word as zero bits.
            tmpSndData.UnUsed = 0
            tmpSndData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            tmpSndData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            tmpSndData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex

            ' An enabled limit is stored in tenths: a spinner value of 2.25 gives 22.5, which
            ' CShort rounds to even as 22, while 12.35 gives 124; a value above 3276.7 overflows
            ' Int16 and ends the method through the catch.
            y1 = cntrl.ChckBx_LowAlrmEnb_Snd.Checked
            If (y1 = True) Then
                tmpSndData.LoAlrm = 1
                CnfgSnd67Prm.Snd6LowAlrmLim = CShort(cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                ' A disabled limit clears both its flag bit and its stored limit, so the packed
                ' word and the limit field agree.
                tmpSndData.LoAlrm = 0
                CnfgSnd67Prm.Snd6LowAlrmLim = 0
            End If

            y1 = cntrl.ChckBx_LowWarnEnb_Snd.Checked
            If (y1 = True) Then
                tmpSndData.LoWarn = 1
                CnfgSnd67Prm.Snd6LowWarnLim = CShort(cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                tmpSndData.LoWarn = 0
                CnfgSnd67Prm.Snd6LowWarnLim = 0
            End If

            y1 = cntrl.ChckBx_HighAlrmEnb_Snd.Checked
            If (y1 = True) Then
                tmpSndData.HiAlrm = 1
                CnfgSnd67Prm.Snd6HighAlrmLim = CShort(cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                tmpSndData.HiAlrm = 0
                CnfgSnd67Prm.Snd6HighAlrmLim = 0
            End If

            y1 = cntrl.ChckBx_HighWarnEnb_Snd.Checked
            If (y1 = True) Then
                tmpSndData.HiWarn = 1
                CnfgSnd67Prm.Snd6HighWarnLim = CShort(cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                tmpSndData.HiWarn = 0
                CnfgSnd67Prm.Snd6HighWarnLim = 0
            End If

            ' The sender type, alarm handling choices and the four enable flags are combined by
            ' RevParseSndData into one UInt16 that becomes word 0 of the packed record.
            tmpU16 = RevParseSndData(tmpSndData)
            CnfgSnd67Prm.Snd6TypParam = tmpU16

            ' ---------------- send data Byte 2 ------------------


            For indx = 0 To 15
                ' The 16 two-column rows of SndTable with first index 3 are interleaved into 32
                ' entries: column 0 goes to the even slot and column 1 to the odd slot, so row 5
                ' fills slots 10 and 11.
                CnfgSnd67Prm.Snd6Table(2 * indx) = SndTable(3, indx, 0)
                CnfgSnd67Prm.Snd6Table((2 * indx) + 1) = SndTable(3, indx, 1)

            Next

            ' The three text arrays are reset before copying, because the copy loops below
            ' overwrite only as many bytes as the new text produces.
            FlushToChr(CnfgSnd67Prm.Snd6NameStr, " "c)
            FlushToChr(CnfgSnd67Prm.Snd6LowAlrmStr, " "c)
            FlushToChr(CnfgSnd67Prm.Snd6HighAlrmStr, " "c)


            ' Bytes past the end of a short text keep the value FlushToChr left; text whose byte
            ' array is longer than the destination array fails on the first index beyond it and
            ' skips the remaining copies.
            tmpChrBfr = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            For indx = 0 To (tmpChrBfr.Length - 1)
                CnfgSnd67Prm.Snd6NameStr(indx) = tmpChrBfr(indx)
            Next

            tmpChrBfr = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For indx = 0 To (tmpChrBfr.Length - 1)
                CnfgSnd67Prm.Snd6LowAlrmStr(indx) = tmpChrBfr(indx)
            Next

            tmpChrBfr = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For indx = 0 To (tmpChrBfr.Length - 1)
                CnfgSnd67Prm.Snd6HighAlrmStr(indx) = tmpChrBfr(indx)
            Next


        Catch ex As Exception
            ' With q1 fixed at False the message never appears; fields assigned before the failing
            ' step keep their new values and the rest keep their old ones.
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("GetPageSnd7Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub

    ''' <summary>
    ''' Fills the Snd7 fields of CnfgSnd67Prm from the same set of page controls that
    ''' GetPageSnd7Config reads, using the same scaling, flag and text rules.
    ''' </summary>
    Private Sub GetPageSnd8Config(ByVal cntrl As DK_MultiControls.DK_SenderD650)


        Dim y1 As Boolean
        Dim indx As Integer
        Dim tmpU16 As UInt16
        Dim tmpSndData As SndTypDataPars
        Dim tmpChrBfr() As Byte

        Try

            ' ---------------- send data Byte 1 ------------------

            tmpSndData.SndTyp = cntrl.CmbBx_SndTyp_Snd.SelectedIndex
            tmpSndData.UnUsed = 0
            tmpSndData.AlarmLvl = cntrl.CmbBx_AlrmTyp_Snd.SelectedIndex
            tmpSndData.AlarmHnd = cntrl.CmbBx_AlrmHndl_Snd.SelectedIndex
            tmpSndData.AlarmOpn = cntrl.CmbBx_OpnAlrm_Snd.SelectedIndex

            y1 = cntrl.ChckBx_LowAlrmEnb_Snd.Checked
            If (y1 = True) Then
                tmpSndData.LoAlrm = 1
                ' Limits are again stored in tenths through CShort, so a spinner value of 10.5 is
                ' stored as 105 and anything past the Int16 range aborts the rest of the method.
                CnfgSnd67Prm.Snd7LowAlrmLim = CShort(cntrl.NumUpDwn_LowAlrm_Snd.Value * 10)
            Else
                tmpSndData.LoAlrm = 0
                CnfgSnd67Prm.Snd7LowAlrmLim = 0
            End If

            y1 = cntrl.ChckBx_LowWarnEnb_Snd.Checked
            If (y1 = True) Then
                tmpSndData.LoWarn = 1
                CnfgSnd67Prm.Snd7LowWarnLim = CShort(cntrl.NumUpDwn_LowWarn_Snd.Value * 10)
            Else
                tmpSndData.LoWarn = 0
                CnfgSnd67Prm.Snd7LowWarnLim = 0
            End If

            y1 = cntrl.ChckBx_HighAlrmEnb_Snd.Checked
            If (y1 = True) Then
                tmpSndData.HiAlrm = 1
                CnfgSnd67Prm.Snd7HighAlrmLim = CShort(cntrl.NumUpDwn_HighAlrm_Snd.Value * 10)
            Else
                tmpSndData.HiAlrm = 0
                CnfgSnd67Prm.Snd7HighAlrmLim = 0
            End If

            y1 = cntrl.ChckBx_HighWarnEnb_Snd.Checked
            If (y1 = True) Then
                tmpSndData.HiWarn = 1
                CnfgSnd67Prm.Snd7HighWarnLim = CShort(cntrl.NumUpDwn_HighWarn_Snd.Value * 10)
            Else
                tmpSndData.HiWarn = 0
                CnfgSnd67Prm.Snd7HighWarnLim = 0
            End If

            tmpU16 = RevParseSndData(tmpSndData)
            ' The packed type word for sender 7 is built from the flags just set, so each limit's
            ' enable bit matches whether its limit field was zeroed.
            CnfgSnd67Prm.Snd7TypParam = tmpU16

            ' ---------------- send data Byte 2 ------------------


            For indx = 0 To 15
                ' The table is drawn from the SndTable row with first index 3, as in
                ' GetPageSnd7Config, interleaved as 32 entries.
                CnfgSnd67Prm.Snd7Table(2 * indx) = SndTable(3, indx, 0)
                CnfgSnd67Prm.Snd7Table((2 * indx) + 1) = SndTable(3, indx, 1)

            Next

            ' Resetting first means a name shorter than before leaves no trailing bytes of the
            ' previous name.
            FlushToChr(CnfgSnd67Prm.Snd7NameStr, " "c)
            FlushToChr(CnfgSnd67Prm.Snd7LowAlrmStr, " "c)
            FlushToChr(CnfgSnd67Prm.Snd7HighAlrmStr, " "c)


            ' Each loop copies the text's bytes from index 0; an empty text copies nothing and
            ' leaves the reset content.
            tmpChrBfr = StrToChr(cntrl.MskdTxtBx_SndName_Snd.Text)
            For indx = 0 To (tmpChrBfr.Length - 1)
                CnfgSnd67Prm.Snd7NameStr(indx) = tmpChrBfr(indx)
            Next

            tmpChrBfr = StrToChr(cntrl.MskdTxtBx_LowAlrm_Snd.Text)
            For indx = 0 To (tmpChrBfr.Length - 1)
                CnfgSnd67Prm.Snd7LowAlrmStr(indx) = tmpChrBfr(indx)
            Next

            tmpChrBfr = StrToChr(cntrl.MskdTxtBx_HighAlrm_Snd.Text)
            For indx = 0 To (tmpChrBfr.Length - 1)
                CnfgSnd67Prm.Snd7HighAlrmStr(indx) = tmpChrBfr(indx)
            Next


        Catch ex As Exception
            ' Failures end the method silently, leaving the Snd7 fields partly updated.
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("GetPageSnd8Config() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try


    End Sub


    ''' <summary>
    ''' Builds sender 0's 64-word record from CnfgSnd01Prm and writes it as 128 bytes into
    ''' DK411_ConfigBuffer, using the layout shared by all the InitGetCnfgSndNPrm routines: word 0
    ''' type, words 1 to 4 limits, 5 to 36 table, 37 to 44 name, 45 to 53 and 54 to 62 the two alarm
    ''' texts.
    ''' </summary>
    Private Sub InitGetCnfgSnd0Prm()

        Dim indx As Integer
        Dim tempBuffer() As Byte
        ' Word 63 is never assigned, so it stays at the array's default of zero in the written
        ' record.
        Dim tmpU16Bfr(63) As UInt16
        ' The record starts at byte 6 * 256 + 4 = 1540.
        Dim buffIndx As UInt16 = 6*256 + 4

        Try

            tmpU16Bfr(0) = CnfgSnd01Prm.Snd0TypParam

            ' Masking keeps the low 16 bits of the signed limit as two's complement: a limit of
            ' -25 widens to Integer, and And &HFFFF gives 65511 (&HFFE7), which CUShort accepts
            ' without overflow.
            tmpU16Bfr(1) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            tmpU16Bfr(2) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            tmpU16Bfr(3) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            tmpU16Bfr(4) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)


            ' The 32 table entries fill words 5 to 36 in their stored order.
            For indx = 0 To 31
                tmpU16Bfr(5 + indx) = CnfgSnd01Prm.Snd0Table(indx)
            Next


            ' Each name word holds two bytes, the odd byte high and the even byte low: bytes 65
            ' and 66 at indexes 0 and 1 give 66 * 256 + 65 = 16961 (&H4241). Eight words take 16
            ' name bytes.
            For indx = 0 To 7
                tmpU16Bfr(37 + indx) = (CUShort(CnfgSnd01Prm.Snd0NameStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(37 + indx) = tmpU16Bfr(37 + indx) + CnfgSnd01Prm.Snd0NameStr(2 * indx)
            Next

            ' Nine words carry 18 bytes of the low alarm text, filling words 45 to 53.
            For indx = 0 To 8
                tmpU16Bfr(45 + indx) = (CUShort(CnfgSnd01Prm.Snd0LowAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(45 + indx) = tmpU16Bfr(45 + indx) + CnfgSnd01Prm.Snd0LowAlrmStr(2 * indx)
            Next

            ' Nine more words carry 18 bytes of the high alarm text, filling words 54 to 62.
            For indx = 0 To 8
                tmpU16Bfr(54 + indx) = (CUShort(CnfgSnd01Prm.Snd0HighAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(54 + indx) = tmpU16Bfr(54 + indx) + CnfgSnd01Prm.Snd0HighAlrmStr(2 * indx)
            Next

            ' All 64 words become 128 consecutive bytes from buffIndx, in the byte order IntToByte
            ' returns. A failure while building the words leaves the buffer untouched, while a
            ' failure in this loop leaves it partly written.
            For indx = 0 To 63
                tempBuffer = IntToByte(tmpU16Bfr(indx))
                DK411_ConfigBuffer(buffIndx + (2 * indx)) = tempBuffer(0)
                DK411_ConfigBuffer(buffIndx + (2 * indx) + 1) = tempBuffer(1)
            Next


        Catch ex As Exception
            ' Exceptions are swallowed, so a source array too short for the indexes above simply
            ' stops the packing without notice.
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("InitGetCnfgSnd0Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Packs sender 1 from the Snd1 fields of CnfgSnd01Prm with the same 64-word layout as
    ''' InitGetCnfgSnd0Prm.
    ''' </summary>
    Private Sub InitGetCnfgSnd1Prm()

        Dim indx As Integer
        Dim tempBuffer() As Byte
        Dim tmpU16Bfr(63) As UInt16
        ' The record starts at byte 6 * 256 + 130 = 1666.
        Dim buffIndx As UInt16 = 6*256 + 130

        Try

            tmpU16Bfr(0) = CnfgSnd01Prm.Snd1TypParam

            ' Negative limits are stored as their two's complement low 16 bits, so -1 becomes
            ' 65535.
            tmpU16Bfr(1) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            tmpU16Bfr(2) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            tmpU16Bfr(3) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            tmpU16Bfr(4) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)


            For indx = 0 To 31
                tmpU16Bfr(5 + indx) = CnfgSnd01Prm.Snd1Table(indx)
            Next


            For indx = 0 To 7
                tmpU16Bfr(37 + indx) = (CUShort(CnfgSnd01Prm.Snd1NameStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(37 + indx) = tmpU16Bfr(37 + indx) + CnfgSnd01Prm.Snd1NameStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(45 + indx) = (CUShort(CnfgSnd01Prm.Snd1LowAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(45 + indx) = tmpU16Bfr(45 + indx) + CnfgSnd01Prm.Snd1LowAlrmStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(54 + indx) = (CUShort(CnfgSnd01Prm.Snd1HighAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(54 + indx) = tmpU16Bfr(54 + indx) + CnfgSnd01Prm.Snd1HighAlrmStr(2 * indx)
            Next

            ' The 128 bytes are written from buffIndx through buffIndx + 127, in IntToByte's byte
            ' order.
            For indx = 0 To 63
                tempBuffer = IntToByte(tmpU16Bfr(indx))
                DK411_ConfigBuffer(buffIndx + (2 * indx)) = tempBuffer(0)
                DK411_ConfigBuffer(buffIndx + (2 * indx) + 1) = tempBuffer(1)
            Next


        Catch ex As Exception
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("InitGetCnfgSnd1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Packs sender 2 from the Snd2 fields of CnfgSnd23Prm with the same 64-word layout.
    ''' </summary>
    Private Sub InitGetCnfgSnd2Prm()

        Dim indx As Integer
        Dim tempBuffer() As Byte
        Dim tmpU16Bfr(63) As UInt16
        ' The record starts at byte 7 * 256 + 4 = 1796.
        Dim buffIndx As UInt16 = 7*256 + 4

        Try

            tmpU16Bfr(0) = CnfgSnd23Prm.Snd2TypParam

            ' A disabled limit was stored as zero, so its word here is zero as well.
            tmpU16Bfr(1) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            tmpU16Bfr(2) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            tmpU16Bfr(3) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            tmpU16Bfr(4) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)


            For indx = 0 To 31
                tmpU16Bfr(5 + indx) = CnfgSnd23Prm.Snd2Table(indx)
            Next


            For indx = 0 To 7
                tmpU16Bfr(37 + indx) = (CUShort(CnfgSnd23Prm.Snd2NameStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(37 + indx) = tmpU16Bfr(37 + indx) + CnfgSnd23Prm.Snd2NameStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(45 + indx) = (CUShort(CnfgSnd23Prm.Snd2LowAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(45 + indx) = tmpU16Bfr(45 + indx) + CnfgSnd23Prm.Snd2LowAlrmStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(54 + indx) = (CUShort(CnfgSnd23Prm.Snd2HighAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(54 + indx) = tmpU16Bfr(54 + indx) + CnfgSnd23Prm.Snd2HighAlrmStr(2 * indx)
            Next

            ' The 64 words become 128 bytes in DK411_ConfigBuffer, and word 63 goes out as zero.
            For indx = 0 To 63
                tempBuffer = IntToByte(tmpU16Bfr(indx))
                DK411_ConfigBuffer(buffIndx + (2 * indx)) = tempBuffer(0)
                DK411_ConfigBuffer(buffIndx + (2 * indx) + 1) = tempBuffer(1)
            Next


        Catch ex As Exception
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("InitGetCnfgSnd2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Packs sender 3 from the Snd3 fields of CnfgSnd23Prm with the same 64-word layout.
    ''' </summary>
    Private Sub InitGetCnfgSnd3Prm()

        Dim indx As Integer
        Dim tempBuffer() As Byte
        Dim tmpU16Bfr(63) As UInt16
        ' The record starts at byte 7 * 256 + 130 = 1922.
        Dim buffIndx As UInt16 = 7*256 + 130

        Try

            tmpU16Bfr(0) = CnfgSnd23Prm.Snd3TypParam

            tmpU16Bfr(1) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            tmpU16Bfr(2) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            tmpU16Bfr(3) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            tmpU16Bfr(4) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)


            For indx = 0 To 31
                tmpU16Bfr(5 + indx) = CnfgSnd23Prm.Snd3Table(indx)
            Next


            ' Two text bytes share each word, odd byte high and even byte low, so text bytes 32
            ' and 65 give 65 * 256 + 32 = 16672.
            For indx = 0 To 7
                tmpU16Bfr(37 + indx) = (CUShort(CnfgSnd23Prm.Snd3NameStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(37 + indx) = tmpU16Bfr(37 + indx) + CnfgSnd23Prm.Snd3NameStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(45 + indx) = (CUShort(CnfgSnd23Prm.Snd3LowAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(45 + indx) = tmpU16Bfr(45 + indx) + CnfgSnd23Prm.Snd3LowAlrmStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(54 + indx) = (CUShort(CnfgSnd23Prm.Snd3HighAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(54 + indx) = tmpU16Bfr(54 + indx) + CnfgSnd23Prm.Snd3HighAlrmStr(2 * indx)
            Next

            For indx = 0 To 63
                tempBuffer = IntToByte(tmpU16Bfr(indx))
                DK411_ConfigBuffer(buffIndx + (2 * indx)) = tempBuffer(0)
                DK411_ConfigBuffer(buffIndx + (2 * indx) + 1) = tempBuffer(1)
            Next


        Catch ex As Exception
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("InitGetCnfgSnd3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Packs sender 4 from the Snd4 fields of CnfgSnd45Prm with the same 64-word layout.
    ''' </summary>
    Private Sub InitGetCnfgSnd4Prm()

        Dim indx As Integer
        Dim tempBuffer() As Byte
        Dim tmpU16Bfr(63) As UInt16
        ' The record starts at byte 8 * 256 + 4 = 2052.
        Dim buffIndx As UInt16 = 8*256 + 4

        Try

            tmpU16Bfr(0) = CnfgSnd45Prm.Snd4TypParam

            ' A limit of 150 tenths is already positive and passes through the mask unchanged as
            ' 150.
            tmpU16Bfr(1) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            tmpU16Bfr(2) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            tmpU16Bfr(3) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            tmpU16Bfr(4) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)


            For indx = 0 To 31
                tmpU16Bfr(5 + indx) = CnfgSnd45Prm.Snd4Table(indx)
            Next


            For indx = 0 To 7
                tmpU16Bfr(37 + indx) = (CUShort(CnfgSnd45Prm.Snd4NameStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(37 + indx) = tmpU16Bfr(37 + indx) + CnfgSnd45Prm.Snd4NameStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(45 + indx) = (CUShort(CnfgSnd45Prm.Snd4LowAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(45 + indx) = tmpU16Bfr(45 + indx) + CnfgSnd45Prm.Snd4LowAlrmStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(54 + indx) = (CUShort(CnfgSnd45Prm.Snd4HighAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(54 + indx) = tmpU16Bfr(54 + indx) + CnfgSnd45Prm.Snd4HighAlrmStr(2 * indx)
            Next

            ' The words are written as 128 bytes, so this record ends at byte 2052 + 127 = 2179.
            For indx = 0 To 63
                tempBuffer = IntToByte(tmpU16Bfr(indx))
                DK411_ConfigBuffer(buffIndx + (2 * indx)) = tempBuffer(0)
                DK411_ConfigBuffer(buffIndx + (2 * indx) + 1) = tempBuffer(1)
            Next


        Catch ex As Exception
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("InitGetCnfgSnd4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Packs sender 5 from the Snd5 fields of CnfgSnd45Prm with the same 64-word layout.
    ''' </summary>
    Private Sub InitGetCnfgSnd5Prm()

        Dim indx As Integer
        Dim tempBuffer() As Byte
        Dim tmpU16Bfr(63) As UInt16
        ' The record starts at byte 8 * 256 + 130 = 2178.
        Dim buffIndx As UInt16 = 8*256 + 130

        Try

            tmpU16Bfr(0) = CnfgSnd45Prm.Snd5TypParam

            tmpU16Bfr(1) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            tmpU16Bfr(2) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            tmpU16Bfr(3) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            tmpU16Bfr(4) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)


            For indx = 0 To 31
                tmpU16Bfr(5 + indx) = CnfgSnd45Prm.Snd5Table(indx)
            Next


            ' Sixteen name bytes become the eight words from 37 to 44.
            For indx = 0 To 7
                tmpU16Bfr(37 + indx) = (CUShort(CnfgSnd45Prm.Snd5NameStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(37 + indx) = tmpU16Bfr(37 + indx) + CnfgSnd45Prm.Snd5NameStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(45 + indx) = (CUShort(CnfgSnd45Prm.Snd5LowAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(45 + indx) = tmpU16Bfr(45 + indx) + CnfgSnd45Prm.Snd5LowAlrmStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(54 + indx) = (CUShort(CnfgSnd45Prm.Snd5HighAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(54 + indx) = tmpU16Bfr(54 + indx) + CnfgSnd45Prm.Snd5HighAlrmStr(2 * indx)
            Next

            ' The words are written as 128 bytes, so this record ends at byte 2178 + 127 = 2305.
            For indx = 0 To 63
                tempBuffer = IntToByte(tmpU16Bfr(indx))
                DK411_ConfigBuffer(buffIndx + (2 * indx)) = tempBuffer(0)
                DK411_ConfigBuffer(buffIndx + (2 * indx) + 1) = tempBuffer(1)
            Next


        Catch ex As Exception
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("InitGetCnfgSnd5Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

    ''' <summary>
    ''' Packs sender 6 from the Snd6 fields of CnfgSnd67Prm, the fields GetPageSnd7Config fills, so
    ''' the buffer shows page 7's values only if that reader ran first.
    ''' </summary>
    Private Sub InitGetCnfgSnd6Prm()

        Dim indx As Integer
        Dim tempBuffer() As Byte
        Dim tmpU16Bfr(63) As UInt16
        ' The record starts at byte 9 * 256 + 4 = 2308.
        Dim buffIndx As UInt16 = 9*256 + 4

        Try

            ' This word is the RevParseSndData result stored by GetPageSnd7Config.
            tmpU16Bfr(0) = CnfgSnd67Prm.Snd6TypParam

            tmpU16Bfr(1) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            tmpU16Bfr(2) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            tmpU16Bfr(3) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            tmpU16Bfr(4) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)


            ' The 32 entries are the interleaved SndTable columns, so words 5 and 6 hold row 0's
            ' columns 0 and 1.
            For indx = 0 To 31
                tmpU16Bfr(5 + indx) = CnfgSnd67Prm.Snd6Table(indx)
            Next


            For indx = 0 To 7
                tmpU16Bfr(37 + indx) = (CUShort(CnfgSnd67Prm.Snd6NameStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(37 + indx) = tmpU16Bfr(37 + indx) + CnfgSnd67Prm.Snd6NameStr(2 * indx)
            Next

            ' The low alarm text was reset and refilled from the page, so unused trailing bytes
            ' carry the reset content.
            For indx = 0 To 8
                tmpU16Bfr(45 + indx) = (CUShort(CnfgSnd67Prm.Snd6LowAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(45 + indx) = tmpU16Bfr(45 + indx) + CnfgSnd67Prm.Snd6LowAlrmStr(2 * indx)
            Next

            For indx = 0 To 8
                tmpU16Bfr(54 + indx) = (CUShort(CnfgSnd67Prm.Snd6HighAlrmStr((2 * indx) + 1)) << 8) And &HFF00US
                tmpU16Bfr(54 + indx) = tmpU16Bfr(54 + indx) + CnfgSnd67Prm.Snd6HighAlrmStr(2 * indx)
            Next

            ' The words go out as 128 bytes, so the record ends at byte 2308 + 127 = 2435.
            For indx = 0 To 63
                tempBuffer = IntToByte(tmpU16Bfr(indx))
                DK411_ConfigBuffer(buffIndx + (2 * indx)) = tempBuffer(0)
                DK411_ConfigBuffer(buffIndx + (2 * indx) + 1) = tempBuffer(1)
            Next


        Catch ex As Exception
            ' As in the other packers, errors end the routine with no message.
            Dim q1 As Boolean = False
            If q1 = True Then
                MsgBox("InitGetCnfgSnd6Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

End Class
End Namespace
