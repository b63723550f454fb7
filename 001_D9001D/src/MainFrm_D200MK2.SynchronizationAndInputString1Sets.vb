' Copies configuration blocks between the register buffers MBRdRegBuf and MBWrRegBuf and the
' form's configuration structures. Each structure has one 128-register block: CnfgSynPrm at 1280,
' CnfgInStr1Prm at 1408 and CnfgInStr2Prm at 1536, so the blocks sit back to back. In every block,
' register 0 carries the mark &HAAAA, register 1 is a checksum slot and registers 2 to 127 hold
' the payload. The InitGet methods pack a structure into MBWrRegBuf and leave a byte-sum checksum
' in ChckSumBuf, while the InitSet methods unpack MBRdRegBuf into a structure. Each returns 1 on
' success and 0 when the mark is absent or an exception occurs.
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ' Configuration Data

    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr
    ''' <summary>
    ''' Holds DigIN13Str to DigIN24Str with the same layout, read from the block at 1536.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr

    ' Initialization Parameters
    Private Function InitGetCnfgSynPrm() As Byte

        ' Serializes CnfgSynPrm into MBWrRegBuf registers 1280 to 1407. Eight 32-bit DRegParam
        ' values go in as word pairs, then 102 SRegParam words, then 8 BitParam words, which fills
        ' offsets 2 to 127 exactly (2 + 16 + 102 + 8 = 128).
        Try

            Dim RetVal As Byte = 0
            Dim ChckSum As UShort
            Dim Ind As Integer
            Dim StartAddr As Integer = 1280

            ' The mark and a zero checksum slot are written before the mark test. An unmarked
            ' structure therefore still overwrites registers 0 and 1, while the payload and
            ' ChckSumBuf(11) stay as they were.
            MBWrRegBuf(StartAddr + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(StartAddr + 1) = 0

            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Return RetVal
            End If

            For Ind = 0 To 8 - 1
                ' The high word goes first. For Ind = 0, a DRegParam of &H00012345 puts &H0001 in
                ' register 1282 and &H2345 in register 1283.
                MBWrRegBuf(StartAddr + 2 + Ind * 2) = CUShort((CnfgSynPrm.DRegParam(Ind) >> 16) And &HFFFF)
                MBWrRegBuf(StartAddr + 3 + Ind * 2) = CUShort(CnfgSynPrm.DRegParam(Ind) And &HFFFF)
            Next

            For Ind = 0 To 102 - 1
                ' SRegParam occupies offsets 18 to 119, straight after the sixteen DRegParam
                ' words.
                MBWrRegBuf(StartAddr + 18 + Ind) = CnfgSynPrm.SRegParam(Ind)
            Next

            For Ind = 0 To 8 - 1
                ' BitParam occupies offsets 120 to 127, ending on the last register of the block.
                MBWrRegBuf(StartAddr + 120 + Ind) = CnfgSynPrm.BitParam(Ind)
            Next

            ChckSum = 0
            ' Adds the low and high byte of every payload register, 126 registers or 252 bytes.
            ' With 16-bit registers the largest total is 252 × 255 = 64260, which fits in a
            ' UShort, so the sum cannot wrap.
            For Ind = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(StartAddr + Ind) And &HFF) + (MBWrRegBuf(StartAddr + Ind) >> 8)
            Next
            ' The sum is kept in ChckSumBuf slot 11, and register 1 of the block keeps the 0
            ' written above.
            ChckSumBuf(11) = ChckSum

            RetVal = 1

            Return RetVal

        Catch ex As Exception
            If (0) Then
                MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Any exception, such as an index beyond a buffer or array, yields 0, the same result
            ' as a missing mark.
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Decodes the block at 1408 in MBRdRegBuf into CnfgInStr1Prm. Twelve 21-byte strings take 252
    ''' bytes, exactly offsets 2 to 127, packed two bytes per register with the lower index in the
    ''' low byte. The strings go in pairs of 21 registers. The odd string fills ten registers with
    ''' bytes 0 to 19, and one shared register holds its byte 20 in the low half and the even
    ''' string's byte 0 in the high half. The even string then fills the next ten registers with
    ''' bytes 1 to 20.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte

        Try

            Dim RetVal As Byte = 0
            Dim Ind As Integer
            Dim StartAddr As Integer = 1280 + 128

            ' Mark and checksum are copied into the structure before the mark test, so a failed
            ' call still changes these two fields. The checksum is stored as read and is not
            ' compared with anything.
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(StartAddr + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(StartAddr + 1)

            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                Return RetVal
            End If

            For Ind = 0 To 10 - 1
                ' For Ind = 0, register 1410 gives DigIN01Str(0) from its low byte and
                ' DigIN01Str(1) from its high byte. Ind = 9 reaches register 1419 with bytes 18
                ' and 19.
                CnfgInStr1Prm.DigIN01Str(2 * Ind) = (MBRdRegBuf(StartAddr + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN01Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 2 + Ind) >> 8) And &HFF
                ' The even string is one byte behind because its byte 0 sits in the shared
                ' register, so DigIN02Str takes bytes 1 to 20 from offsets 13 to 22.
                CnfgInStr1Prm.DigIN02Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 11 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN02Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 11 + 2 + Ind) >> 8) And &HFF
                ' Later pairs repeat the pattern. Odd strings start at base offsets 21, 42, 63, 84
                ' and 105, and even strings at 32, 53, 74, 95 and 116, so the sixth pair ends at
                ' offset 127.
                CnfgInStr1Prm.DigIN03Str(2 * Ind) = (MBRdRegBuf(StartAddr + 21 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN03Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 21 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN04Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 32 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN04Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 32 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN05Str(2 * Ind) = (MBRdRegBuf(StartAddr + 42 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN05Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 42 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN06Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 53 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN06Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 53 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN07Str(2 * Ind) = (MBRdRegBuf(StartAddr + 63 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN07Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 63 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN08Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 74 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN08Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 74 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN09Str(2 * Ind) = (MBRdRegBuf(StartAddr + 84 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN09Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 84 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN10Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 95 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN10Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 95 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN11Str(2 * Ind) = (MBRdRegBuf(StartAddr + 105 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN11Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 105 + 2 + Ind) >> 8) And &HFF
                CnfgInStr1Prm.DigIN12Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 116 + 2 + Ind) And &HFF)
                CnfgInStr1Prm.DigIN12Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 116 + 2 + Ind) >> 8) And &HFF
            Next

            ' The shared registers are offsets 12, 33, 54, 75, 96 and 117, each lying right after
            ' the odd string's ten registers and before the even string's.
            CnfgInStr1Prm.DigIN01Str(20) = (MBRdRegBuf(StartAddr + 11 + 1) And &HFF)
            CnfgInStr1Prm.DigIN02Str(0) = (MBRdRegBuf(StartAddr + 11 + 1) >> 8) And &HFF
            CnfgInStr1Prm.DigIN03Str(20) = (MBRdRegBuf(StartAddr + 21 + 12) And &HFF)
            CnfgInStr1Prm.DigIN04Str(0) = (MBRdRegBuf(StartAddr + 21 + 12) >> 8) And &HFF
            CnfgInStr1Prm.DigIN05Str(20) = (MBRdRegBuf(StartAddr + 42 + 12) And &HFF)
            CnfgInStr1Prm.DigIN06Str(0) = (MBRdRegBuf(StartAddr + 42 + 12) >> 8) And &HFF
            CnfgInStr1Prm.DigIN07Str(20) = (MBRdRegBuf(StartAddr + 63 + 12) And &HFF)
            CnfgInStr1Prm.DigIN08Str(0) = (MBRdRegBuf(StartAddr + 63 + 12) >> 8) And &HFF
            CnfgInStr1Prm.DigIN09Str(20) = (MBRdRegBuf(StartAddr + 84 + 12) And &HFF)
            CnfgInStr1Prm.DigIN10Str(0) = (MBRdRegBuf(StartAddr + 84 + 12) >> 8) And &HFF
            CnfgInStr1Prm.DigIN11Str(20) = (MBRdRegBuf(StartAddr + 105 + 12) And &HFF)
            CnfgInStr1Prm.DigIN12Str(0) = (MBRdRegBuf(StartAddr + 105 + 12) >> 8) And &HFF

            RetVal = 1

            Return RetVal

        Catch ex As Exception
            If (0) Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Reverses InitSetCnfgInStr1Prm. It packs CnfgInStr1Prm back into MBWrRegBuf at 1408 using the
    ''' same pair layout and shared registers, then forms the checksum the same way as
    ''' InitGetCnfgSynPrm.
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte

        Try

            Dim RetVal As Byte = 0
            Dim ChckSum As UShort
            Dim Ind As Integer
            Dim StartAddr As Integer = 1280 + 128

            ' As in InitGetCnfgSynPrm, registers 0 and 1 are written even when the mark test then
            ' fails.
            MBWrRegBuf(StartAddr + 0) = CnfgInStr1Prm.BlockInitMark
            MBWrRegBuf(StartAddr + 1) = 0

            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                Return RetVal
            End If

            For Ind = 0 To 10 - 1
                ' The plain assignment must come first because it replaces whatever the register
                ' held before. Both halves are masked, so the += that follows never carries and
                ' acts like a bitwise Or; for example, bytes &H41 and &H42 give &H4241.
                MBWrRegBuf(StartAddr + 2 + Ind) = (CnfgInStr1Prm.DigIN01Str(2 * Ind) And &HFF)
                MBWrRegBuf(StartAddr + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN01Str(2 * Ind + 1)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 11 + 2 + Ind) = (CnfgInStr1Prm.DigIN02Str(2 * Ind + 1) And &HFF)
                MBWrRegBuf(StartAddr + 11 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN02Str(2 * Ind + 2)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 21 + 2 + Ind) = (CnfgInStr1Prm.DigIN03Str(2 * Ind) And &HFF)
                MBWrRegBuf(StartAddr + 21 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN03Str(2 * Ind + 1)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 32 + 2 + Ind) = (CnfgInStr1Prm.DigIN04Str(2 * Ind + 1) And &HFF)
                MBWrRegBuf(StartAddr + 32 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN04Str(2 * Ind + 2)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 42 + 2 + Ind) = (CnfgInStr1Prm.DigIN05Str(2 * Ind) And &HFF)
                MBWrRegBuf(StartAddr + 42 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN05Str(2 * Ind + 1)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 53 + 2 + Ind) = (CnfgInStr1Prm.DigIN06Str(2 * Ind + 1) And &HFF)
                MBWrRegBuf(StartAddr + 53 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN06Str(2 * Ind + 2)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 63 + 2 + Ind) = (CnfgInStr1Prm.DigIN07Str(2 * Ind) And &HFF)
                MBWrRegBuf(StartAddr + 63 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN07Str(2 * Ind + 1)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 74 + 2 + Ind) = (CnfgInStr1Prm.DigIN08Str(2 * Ind + 1) And &HFF)
                MBWrRegBuf(StartAddr + 74 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN08Str(2 * Ind + 2)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 84 + 2 + Ind) = (CnfgInStr1Prm.DigIN09Str(2 * Ind) And &HFF)
                MBWrRegBuf(StartAddr + 84 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN09Str(2 * Ind + 1)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 95 + 2 + Ind) = (CnfgInStr1Prm.DigIN10Str(2 * Ind + 1) And &HFF)
                MBWrRegBuf(StartAddr + 95 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN10Str(2 * Ind + 2)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 105 + 2 + Ind) = (CnfgInStr1Prm.DigIN11Str(2 * Ind) And &HFF)
                MBWrRegBuf(StartAddr + 105 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN11Str(2 * Ind + 1)) << 8) And &HFF00
                MBWrRegBuf(StartAddr + 116 + 2 + Ind) = (CnfgInStr1Prm.DigIN12Str(2 * Ind + 1) And &HFF)
                MBWrRegBuf(StartAddr + 116 + 2 + Ind) += (CUShort(CnfgInStr1Prm.DigIN12Str(2 * Ind + 2)) << 8) And &HFF00
            Next

            ' In each shared register, the low byte is the odd string's byte 20 and the high byte
            ' is the even string's byte 0, mirroring the read side.
            MBWrRegBuf(StartAddr + 11 + 1) = (CnfgInStr1Prm.DigIN01Str(20) And &HFF)
            MBWrRegBuf(StartAddr + 11 + 1) += (CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00
            MBWrRegBuf(StartAddr + 21 + 12) = (CnfgInStr1Prm.DigIN03Str(20) And &HFF)
            MBWrRegBuf(StartAddr + 21 + 12) += (CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00
            MBWrRegBuf(StartAddr + 42 + 12) = (CnfgInStr1Prm.DigIN05Str(20) And &HFF)
            MBWrRegBuf(StartAddr + 42 + 12) += (CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00
            MBWrRegBuf(StartAddr + 63 + 12) = (CnfgInStr1Prm.DigIN07Str(20) And &HFF)
            MBWrRegBuf(StartAddr + 63 + 12) += (CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00
            MBWrRegBuf(StartAddr + 84 + 12) = (CnfgInStr1Prm.DigIN09Str(20) And &HFF)
            MBWrRegBuf(StartAddr + 84 + 12) += (CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00
            MBWrRegBuf(StartAddr + 105 + 12) = (CnfgInStr1Prm.DigIN11Str(20) And &HFF)
            MBWrRegBuf(StartAddr + 105 + 12) += (CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00

            ChckSum = 0
            ' Uses the same byte sum over offsets 2 to 127 as the CnfgSynPrm block, with the same
            ' 64260 ceiling.
            For Ind = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(StartAddr + Ind) And &HFF) + (MBWrRegBuf(StartAddr + Ind) >> 8)
            Next
            ' The sum is kept in ChckSumBuf slot 12, and register 1 of this block stays 0.
            ChckSumBuf(12) = ChckSum

            RetVal = 1

            Return RetVal

        Catch ex As Exception
            If (0) Then
                MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Exceptions return 0, which cannot be told apart from a missing mark.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Decodes the block at 1536 into CnfgInStr2Prm with the same offsets as InitSetCnfgInStr1Prm.
    ''' DigIN13Str takes the place of DigIN01Str, and so on through DigIN24Str in place of
    ''' DigIN12Str.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte

        Try

            Dim RetVal As Byte = 0
            Dim Ind As Integer
            Dim StartAddr As Integer = 1536

            ' The mark and checksum fields change even when the mark test that follows fails.
            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(StartAddr + 0)
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(StartAddr + 1)

            If (CnfgInStr2Prm.BlockInitMark <> &HAAAA) Then
                Return RetVal
            End If

            For Ind = 0 To 10 - 1
                CnfgInStr2Prm.DigIN13Str(2 * Ind) = (MBRdRegBuf(StartAddr + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN13Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 2 + Ind) >> 8) And &HFF
                ' DigIN14Str bytes 1 to 20 come from offsets 13 to 22, and its byte 0 comes from
                ' the shared register at offset 12.
                CnfgInStr2Prm.DigIN14Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 11 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN14Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 11 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN15Str(2 * Ind) = (MBRdRegBuf(StartAddr + 21 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN15Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 21 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN16Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 32 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN16Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 32 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN17Str(2 * Ind) = (MBRdRegBuf(StartAddr + 42 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN17Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 42 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN18Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 53 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN18Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 53 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN19Str(2 * Ind) = (MBRdRegBuf(StartAddr + 63 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN19Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 63 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN20Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 74 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN20Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 74 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN21Str(2 * Ind) = (MBRdRegBuf(StartAddr + 84 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN21Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 84 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN22Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 95 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN22Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 95 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN23Str(2 * Ind) = (MBRdRegBuf(StartAddr + 105 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN23Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 105 + 2 + Ind) >> 8) And &HFF
                CnfgInStr2Prm.DigIN24Str(2 * Ind + 1) = (MBRdRegBuf(StartAddr + 116 + 2 + Ind) And &HFF)
                CnfgInStr2Prm.DigIN24Str(2 * Ind + 2) = (MBRdRegBuf(StartAddr + 116 + 2 + Ind) >> 8) And &HFF
            Next

            ' Shared registers at offsets 12, 33, 54, 75, 96 and 117 are split between the string
            ' pairs 13/14, 15/16 and so on up to 23/24.
            CnfgInStr2Prm.DigIN13Str(20) = (MBRdRegBuf(StartAddr + 11 + 1) And &HFF)
            CnfgInStr2Prm.DigIN14Str(0) = (MBRdRegBuf(StartAddr + 11 + 1) >> 8) And &HFF
            CnfgInStr2Prm.DigIN15Str(20) = (MBRdRegBuf(StartAddr + 21 + 12) And &HFF)
            CnfgInStr2Prm.DigIN16Str(0) = (MBRdRegBuf(StartAddr + 21 + 12) >> 8) And &HFF
            CnfgInStr2Prm.DigIN17Str(20) = (MBRdRegBuf(StartAddr + 42 + 12) And &HFF)
            CnfgInStr2Prm.DigIN18Str(0) = (MBRdRegBuf(StartAddr + 42 + 12) >> 8) And &HFF
            CnfgInStr2Prm.DigIN19Str(20) = (MBRdRegBuf(StartAddr + 63 + 12) And &HFF)
            CnfgInStr2Prm.DigIN20Str(0) = (MBRdRegBuf(StartAddr + 63 + 12) >> 8) And &HFF
            CnfgInStr2Prm.DigIN21Str(20) = (MBRdRegBuf(StartAddr + 84 + 12) And &HFF)
            CnfgInStr2Prm.DigIN22Str(0) = (MBRdRegBuf(StartAddr + 84 + 12) >> 8) And &HFF
            CnfgInStr2Prm.DigIN23Str(20) = (MBRdRegBuf(StartAddr + 105 + 12) And &HFF)
            CnfgInStr2Prm.DigIN24Str(0) = (MBRdRegBuf(StartAddr + 105 + 12) >> 8) And &HFF

            RetVal = 1

            Return RetVal

        Catch ex As Exception
            If (0) Then
                MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Any exception returns 0, and fields assigned before it keep their new values.
            Return 0
        End Try

    End Function


End Class
End Namespace
