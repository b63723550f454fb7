' Converts the digital-input name tables between in-memory structures and 128-register blocks of
' the register buffers. The InitSet functions read a block out of MBRdRegBuf into a structure:
' CnfgInStr2Prm at 1280 and CnfgInStr3Prm at 1408. The InitGet functions write a structure into
' MBWrRegBuf (CnfgInStr1Prm at 1152, CnfgInStr2Prm at 1280) and store a byte sum of the block in
' ChckSumBuf. Every block has the same layout: register 0 holds the &HAAAA init mark, register 1 a
' checksum slot, and registers 2 to 127 hold twelve 21-byte strings packed two bytes per register,
' low byte first. Reader and writer of a block must use identical offsets, or strings come back
' shifted by a byte.
Imports System.Management
Imports System.Security.Permissions
Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Name strings for inputs 13 to 24, filled from read registers 1280-1407 by
    ''' InitSetCnfgInStr2Prm and packed back into the same write registers by InitGetCnfgInStr2Prm.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Name strings for inputs 25 to 36, filled from read registers 1408-1535 by
    ''' InitSetCnfgInStr3Prm.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
    ''' <summary>
    ''' Packs CnfgInStr1Prm into write registers 1152-1279 and records their byte sum in
    ''' ChckSumBuf(12). Returns 1 on success, and 0 when the structure lacks the init mark or an
    ''' exception occurs.
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte
        Try
            Dim iTmp As Byte = 0
            Dim i1, ui, WrPtr, DevBufOffset As Integer
            ' Each block spans 128 registers (mark, checksum slot and 126 data registers), so the
            ' next block begins at 1280 and the one after at 1408.
            DevBufOffset = 1152  'Digital devices input prms part1
            ' The mark and a zero checksum slot are written even when the mark is wrong, so a
            ' structure without &HAAAA still overwrites registers 1152 and 1153 before the early
            ' return.
            WrPtr = 0 : MBWrRegBuf(DevBufOffset + WrPtr + 0) = CnfgInStr1Prm.BlockInitMark : MBWrRegBuf(DevBufOffset + WrPtr + 1) = 0
            ' Without the mark the strings are not packed, and ChckSumBuf(12) keeps whatever value
            ' it held.
            If (CnfgInStr1Prm.BlockInitMark = &HAAAA) = False Then
                Return iTmp
            End If
            ' Strings are handled in pairs that share 21 registers: the first string's bytes 0-19
            ' fill ten registers, its byte 20 and the second string's byte 0 share one register,
            ' and the second string's bytes 1-20 fill ten more. Pair starts are therefore 2, 23,
            ' 44, 65, 86 and 107, ending at 127.
            For i1 = 0 To 9
                ' The even-indexed character goes in the low byte and the next one in the high
                ' byte; for example DigIN01Str(0)=&H41 and DigIN01Str(1)=&H42 give register 1154 =
                ' &H4241. Masking keeps each part to eight bits, so the += cannot carry into the
                ' other byte.
                MBWrRegBuf(DevBufOffset + 2 + i1 + WrPtr) = CnfgInStr1Prm.DigIN01Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 2 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN01Str(2 * i1 + 1)) << 8) And &HFF00US
                ' The second string of a pair is shifted by one character. At i1=0, DigIN02Str(1)
                ' goes low and DigIN02Str(2) high in register 1165, because DigIN02Str(0) is
                ' placed in register 1164.
                MBWrRegBuf(DevBufOffset + 13 + i1 + WrPtr) = CnfgInStr1Prm.DigIN02Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 13 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN02Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 23 + i1 + WrPtr) = CnfgInStr1Prm.DigIN03Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 23 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN03Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 34 + i1 + WrPtr) = CnfgInStr1Prm.DigIN04Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 34 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN04Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 44 + i1 + WrPtr) = CnfgInStr1Prm.DigIN05Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 44 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN05Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 55 + i1 + WrPtr) = CnfgInStr1Prm.DigIN06Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 55 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN06Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 65 + i1 + WrPtr) = CnfgInStr1Prm.DigIN07Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 65 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN07Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 76 + i1 + WrPtr) = CnfgInStr1Prm.DigIN08Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 76 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN08Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 86 + i1 + WrPtr) = CnfgInStr1Prm.DigIN09Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 86 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN09Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 97 + i1 + WrPtr) = CnfgInStr1Prm.DigIN10Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 97 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN10Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 107 + i1 + WrPtr) = CnfgInStr1Prm.DigIN11Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 107 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN11Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 118 + i1 + WrPtr) = CnfgInStr1Prm.DigIN12Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 118 + i1 + WrPtr) += (CUShort(CnfgInStr1Prm.DigIN12Str(2 * i1 + 2)) << 8) And &HFF00US
            Next i1
            ' Fills the six shared registers after the loop; register 1164, for instance, carries
            ' DigIN01Str(20) low and DigIN02Str(0) high. These indices need each string array to
            ' have at least 21 elements, otherwise the exception path returns 0.
            MBWrRegBuf(DevBufOffset + 12) = CnfgInStr1Prm.DigIN01Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 12) += (CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 33) = CnfgInStr1Prm.DigIN03Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 33) += (CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 54) = CnfgInStr1Prm.DigIN05Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 54) += (CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 75) = CnfgInStr1Prm.DigIN07Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 75) += (CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 96) = CnfgInStr1Prm.DigIN09Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 96) += (CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 117) = CnfgInStr1Prm.DigIN11Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 117) += (CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00US
            ' Sum of all 252 data bytes, with each register counted as its low byte plus its high
            ' byte; register &H4241 contributes &H41+&H42 = 131. The largest possible total, 252 x
            ' 255 = 64260, still fits in a UShort.
            Dim ChckSum As UShort = 0
            ' Starting at 2 keeps the mark and checksum registers out of the sum.
            For i1 = 2 To 127
                ChckSum += (MBWrRegBuf(DevBufOffset + i1) And &HFFUS) + (MBWrRegBuf(DevBufOffset + i1) >> 8)
            Next i1
            ' Slot 12 of ChckSumBuf takes this block's sum, while register 1153 itself stays 0.
            ChckSumBuf(12) = ChckSum
            iTmp = 1
            Return iTmp
        Catch ex As Exception
            ' The message box is guarded by a constant False, so any failure reaches the caller
            ' only as the return value 0.
            If (False) Then MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Unpacks read registers 1280-1407 into CnfgInStr2Prm, reversing the packing layout. Returns 1
    ''' when the block carries the &amp;HAAAA mark, and 0 when it does not or when an exception
    ''' occurs.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Try
            Dim i1, RdPtr, DevBufOffset As Integer
            Dim iTmp As Byte = 0
            ' This is the same block that InitGetCnfgInStr2Prm writes, so reading and then packing
            ' reproduces data registers 1282-1407 when the mark is present.
            DevBufOffset = 1280  'Digital devices input prms part2
            ' Mark and checksum are copied into the structure before the mark test, so even a
            ' rejected block leaves its raw register values in BlockInitMark and BlockChckSum.
            RdPtr = 0 : CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(DevBufOffset + RdPtr + 0) : CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(DevBufOffset + RdPtr + 1)
            ' When the mark is missing, the name strings keep their previous contents.
            If (CnfgInStr2Prm.BlockInitMark = &HAAAA) = False Then
                Return iTmp
            End If
            For i1 = 0 To 9
                ' Splits each register back into two characters, with the low byte going to the
                ' even index; register 1282 = &H4241 yields DigIN13Str(0)=&H41 and
                ' DigIN13Str(1)=&H42.
                CnfgInStr2Prm.DigIN13Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 2 + i1) And &HFF : CnfgInStr2Prm.DigIN13Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 2 + i1) >> 8) And &HFF
                ' The second string of each pair is read with the same one-character shift used
                ' when packing, so its index runs from 1 to 20 here.
                CnfgInStr2Prm.DigIN14Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 13 + i1) And &HFF : CnfgInStr2Prm.DigIN14Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 13 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN15Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 23 + i1) And &HFF : CnfgInStr2Prm.DigIN15Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 23 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN16Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 34 + i1) And &HFF : CnfgInStr2Prm.DigIN16Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 34 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN17Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 44 + i1) And &HFF : CnfgInStr2Prm.DigIN17Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 44 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN18Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 55 + i1) And &HFF : CnfgInStr2Prm.DigIN18Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 55 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN19Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 65 + i1) And &HFF : CnfgInStr2Prm.DigIN19Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 65 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN20Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 76 + i1) And &HFF : CnfgInStr2Prm.DigIN20Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 76 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN21Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 86 + i1) And &HFF : CnfgInStr2Prm.DigIN21Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 86 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN22Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 97 + i1) And &HFF : CnfgInStr2Prm.DigIN22Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 97 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN23Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 107 + i1) And &HFF : CnfgInStr2Prm.DigIN23Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 107 + i1) >> 8) And &HFF
                CnfgInStr2Prm.DigIN24Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 118 + i1) And &HFF : CnfgInStr2Prm.DigIN24Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 118 + i1) >> 8) And &HFF
            Next i1
            ' Recovers the characters that straddle two strings from the shared registers 12, 33,
            ' 54, 75, 96 and 117 of the block.
            CnfgInStr2Prm.DigIN13Str(20) = MBRdRegBuf(DevBufOffset + 12) And &HFF : CnfgInStr2Prm.DigIN14Str(0) = (MBRdRegBuf(DevBufOffset + 12) >> 8) And &HFF
            CnfgInStr2Prm.DigIN15Str(20) = MBRdRegBuf(DevBufOffset + 33) And &HFF : CnfgInStr2Prm.DigIN16Str(0) = (MBRdRegBuf(DevBufOffset + 33) >> 8) And &HFF
            CnfgInStr2Prm.DigIN17Str(20) = MBRdRegBuf(DevBufOffset + 54) And &HFF : CnfgInStr2Prm.DigIN18Str(0) = (MBRdRegBuf(DevBufOffset + 54) >> 8) And &HFF
            CnfgInStr2Prm.DigIN19Str(20) = MBRdRegBuf(DevBufOffset + 75) And &HFF : CnfgInStr2Prm.DigIN20Str(0) = (MBRdRegBuf(DevBufOffset + 75) >> 8) And &HFF
            CnfgInStr2Prm.DigIN21Str(20) = MBRdRegBuf(DevBufOffset + 96) And &HFF : CnfgInStr2Prm.DigIN22Str(0) = (MBRdRegBuf(DevBufOffset + 96) >> 8) And &HFF
            CnfgInStr2Prm.DigIN23Str(20) = MBRdRegBuf(DevBufOffset + 117) And &HFF : CnfgInStr2Prm.DigIN24Str(0) = (MBRdRegBuf(DevBufOffset + 117) >> 8) And &HFF
            ' Reached only when the mark matched and every index was in range.
            iTmp = 1
            Return iTmp
        Catch ex As Exception
            ' The constant False suppresses the message, so a failed unpack can leave the
            ' structure partly updated while returning 0.
            If (False) Then MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Counterpart of InitSetCnfgInStr2Prm: packs CnfgInStr2Prm into write registers 1280-1407 with
    ''' the same layout as InitGetCnfgInStr1Prm, and stores the byte sum in ChckSumBuf(13).
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Try
            Dim iTmp As Byte = 0
            Dim i1, ui, WrPtr, DevBufOffset As Integer
            DevBufOffset = 1280  'Digital devices input prms part2
            ' As with the first block, registers 1280 and 1281 are written before the mark check.
            WrPtr = 0 : MBWrRegBuf(DevBufOffset + WrPtr + 0) = CnfgInStr2Prm.BlockInitMark : MBWrRegBuf(DevBufOffset + WrPtr + 1) = 0
            If (CnfgInStr2Prm.BlockInitMark = &HAAAA) = False Then
                Return iTmp
            End If
            For i1 = 0 To 9
                ' Uses the same per-pair offsets 2, 13, 23, 34 and so on as the first block; only
                ' the structure and the base register differ.
                MBWrRegBuf(DevBufOffset + 2 + i1 + WrPtr) = CnfgInStr2Prm.DigIN13Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 2 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN13Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 13 + i1 + WrPtr) = CnfgInStr2Prm.DigIN14Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 13 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN14Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 23 + i1 + WrPtr) = CnfgInStr2Prm.DigIN15Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 23 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN15Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 34 + i1 + WrPtr) = CnfgInStr2Prm.DigIN16Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 34 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN16Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 44 + i1 + WrPtr) = CnfgInStr2Prm.DigIN17Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 44 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN17Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 55 + i1 + WrPtr) = CnfgInStr2Prm.DigIN18Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 55 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN18Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 65 + i1 + WrPtr) = CnfgInStr2Prm.DigIN19Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 65 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN19Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 76 + i1 + WrPtr) = CnfgInStr2Prm.DigIN20Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 76 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN20Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 86 + i1 + WrPtr) = CnfgInStr2Prm.DigIN21Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 86 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN21Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 97 + i1 + WrPtr) = CnfgInStr2Prm.DigIN22Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 97 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN22Str(2 * i1 + 2)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 107 + i1 + WrPtr) = CnfgInStr2Prm.DigIN23Str(2 * i1 + 0) And &HFFUS : MBWrRegBuf(DevBufOffset + 107 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN23Str(2 * i1 + 1)) << 8) And &HFF00US
                MBWrRegBuf(DevBufOffset + 118 + i1 + WrPtr) = CnfgInStr2Prm.DigIN24Str(2 * i1 + 1) And &HFFUS : MBWrRegBuf(DevBufOffset + 118 + i1 + WrPtr) += (CUShort(CnfgInStr2Prm.DigIN24Str(2 * i1 + 2)) << 8) And &HFF00US
            Next i1
            ' In each shared register, the low byte is the last character of the odd-numbered
            ' string and the high byte is the first character of the even-numbered string.
            MBWrRegBuf(DevBufOffset + 12) = CnfgInStr2Prm.DigIN13Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 12) += (CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 33) = CnfgInStr2Prm.DigIN15Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 33) += (CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 54) = CnfgInStr2Prm.DigIN17Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 54) += (CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 75) = CnfgInStr2Prm.DigIN19Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 75) += (CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 96) = CnfgInStr2Prm.DigIN21Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 96) += (CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00US
            MBWrRegBuf(DevBufOffset + 117) = CnfgInStr2Prm.DigIN23Str(20) And &HFFUS : MBWrRegBuf(DevBufOffset + 117) += (CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00US
            Dim ChckSum As UShort = 0
            ' Same 252-byte sum as for the first block, covering registers 1282 to 1407.
            For i1 = 2 To 127
                ChckSum += (MBWrRegBuf(DevBufOffset + i1) And &HFFUS) + (MBWrRegBuf(DevBufOffset + i1) >> 8)
            Next i1
            ' Slot 13 holds this block's sum; a rejected block leaves the slot unchanged.
            ChckSumBuf(13) = ChckSum
            iTmp = 1
            Return iTmp
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Unpacks read registers 1408-1535 into CnfgInStr3Prm (inputs 25 to 36), with the same layout
    ''' and return codes as InitSetCnfgInStr2Prm.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte
        Try
            Dim i1, RdPtr, DevBufOffset As Integer
            Dim iTmp As Byte = 0
            DevBufOffset = 1408  'Digital devices input prms rd
            ' The third block's mark is at read register 1408 and its checksum at 1409.
            RdPtr = 0 : CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(DevBufOffset + RdPtr + 0) : CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(DevBufOffset + RdPtr + 1)
            If (CnfgInStr3Prm.BlockInitMark = &HAAAA) = False Then
                Return iTmp
            End If
            For i1 = 0 To 9
                ' When i1 is 0, register 1410 yields DigIN25Str(0) and DigIN25Str(1), and register
                ' 1421 yields DigIN26Str(1) and DigIN26Str(2).
                CnfgInStr3Prm.DigIN25Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 2 + i1) And &HFF : CnfgInStr3Prm.DigIN25Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 2 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN26Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 13 + i1) And &HFF : CnfgInStr3Prm.DigIN26Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 13 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN27Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 23 + i1) And &HFF : CnfgInStr3Prm.DigIN27Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 23 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN28Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 34 + i1) And &HFF : CnfgInStr3Prm.DigIN28Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 34 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN29Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 44 + i1) And &HFF : CnfgInStr3Prm.DigIN29Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 44 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN30Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 55 + i1) And &HFF : CnfgInStr3Prm.DigIN30Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 55 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN31Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 65 + i1) And &HFF : CnfgInStr3Prm.DigIN31Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 65 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN32Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 76 + i1) And &HFF : CnfgInStr3Prm.DigIN32Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 76 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN33Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 86 + i1) And &HFF : CnfgInStr3Prm.DigIN33Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 86 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN34Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 97 + i1) And &HFF : CnfgInStr3Prm.DigIN34Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 97 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN35Str(2 * i1 + 0) = MBRdRegBuf(DevBufOffset + 107 + i1) And &HFF : CnfgInStr3Prm.DigIN35Str(2 * i1 + 1) = (MBRdRegBuf(DevBufOffset + 107 + i1) >> 8) And &HFF
                CnfgInStr3Prm.DigIN36Str(2 * i1 + 1) = MBRdRegBuf(DevBufOffset + 118 + i1) And &HFF : CnfgInStr3Prm.DigIN36Str(2 * i1 + 2) = (MBRdRegBuf(DevBufOffset + 118 + i1) >> 8) And &HFF
            Next i1
            ' Shared register 1420 carries DigIN25Str(20) low and DigIN26Str(0) high; the other
            ' five shared registers follow at steps of 21.
            CnfgInStr3Prm.DigIN25Str(20) = MBRdRegBuf(DevBufOffset + 12) And &HFF : CnfgInStr3Prm.DigIN26Str(0) = (MBRdRegBuf(DevBufOffset + 12) >> 8) And &HFF
            CnfgInStr3Prm.DigIN27Str(20) = MBRdRegBuf(DevBufOffset + 33) And &HFF : CnfgInStr3Prm.DigIN28Str(0) = (MBRdRegBuf(DevBufOffset + 33) >> 8) And &HFF
            CnfgInStr3Prm.DigIN29Str(20) = MBRdRegBuf(DevBufOffset + 54) And &HFF : CnfgInStr3Prm.DigIN30Str(0) = (MBRdRegBuf(DevBufOffset + 54) >> 8) And &HFF
            CnfgInStr3Prm.DigIN31Str(20) = MBRdRegBuf(DevBufOffset + 75) And &HFF : CnfgInStr3Prm.DigIN32Str(0) = (MBRdRegBuf(DevBufOffset + 75) >> 8) And &HFF
            CnfgInStr3Prm.DigIN33Str(20) = MBRdRegBuf(DevBufOffset + 96) And &HFF : CnfgInStr3Prm.DigIN34Str(0) = (MBRdRegBuf(DevBufOffset + 96) >> 8) And &HFF
            CnfgInStr3Prm.DigIN35Str(20) = MBRdRegBuf(DevBufOffset + 117) And &HFF : CnfgInStr3Prm.DigIN36Str(0) = (MBRdRegBuf(DevBufOffset + 117) >> 8) And &HFF
            iTmp = 1
            Return iTmp
        Catch ex As Exception
            ' As in the other functions, the constant False hides the message, and the caller sees
            ' only 0.
            If (False) Then MsgBox("InitSetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
End Class
End Namespace
