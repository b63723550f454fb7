' Converts two 128-register configuration blocks between the register buffers and the structures
' CnfgInStr2Prm and CnfgInStr3Prm, each holding twelve 21-byte strings. The InitSet methods unpack
' MBRdRegBuf into a structure. The InitGet methods pack a structure back into MBWrRegBuf using the
' same layout at base 1536 or 1664, so the two directions round-trip. Register 0 of each block
' carries the &HAAAA mark, and without it no string data moves. Packing also sums all payload
' bytes into ChckSumBuf slot 13 or 14, and every method returns 1 on success and 0 on a missing
' mark or any exception.
Imports System.IO.Ports
Imports Microsoft.Win32
Imports System.Runtime.InteropServices
Imports System.Xml.Serialization


Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the twelve strings DigIN13Str to DigIN24Str plus the block's mark and checksum word.
    ''' InitSetCnfgInStr2Prm fills it from register block 1536, and InitGetCnfgInStr2Prm packs it
    ''' back into that block. Each string array is indexed 0 to 20, so it needs at least 21
    ''' elements.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Plays the same role as CnfgInStr2Prm for DigIN25Str to DigIN36Str, mapped onto the block
    ''' starting at register 1664, directly after the 128 registers of block 1536.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr

    ''' <summary>
    ''' Unpacks register block 1536 of MBRdRegBuf into CnfgInStr2Prm. Returns 1 when the whole block
    ''' was copied, and 0 when the mark word is not &amp;HAAAA or an exception stops the copy. In
    ''' the exception case some strings may already be overwritten, because fields are written one
    ''' at a time.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Try

            Dim m7i As Integer                                                  'Loop
            Dim BlckStAdr As Integer
            Dim Ind As Byte

            Ind = 0
            ' The block spans registers 1536 to 1663: offset 0 is the mark, 1 the stored checksum,
            ' and 2 to 127 the packed strings. InitGetCnfgInStr2Prm uses the same base, so the two
            ' must change together.
            BlckStAdr = 1536

            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(BlckStAdr + 0)
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(BlckStAdr + 1)      'Holding

            ' Without the mark the mark and checksum have already been copied, but every string
            ' keeps its previous content and the caller gets 0.
            If Not (CnfgInStr2Prm.BlockInitMark = &HAAAA) Then
                Return Ind
            End If

            ' Each pass unpacks one register for each of the twelve strings, putting the low byte
            ' at the lower index and the high byte at the next one. The strings come in pairs that
            ' share 21 registers. The first string of a pair fills indices 0-19 from ten
            ' registers. The 21st register splits between index 20 of the first string and index 0
            ' of the second. The second string then takes indices 1-20 from the next ten
            ' registers.
            For m7i = 0 To 9
                ' Example: m7i = 3 reads register 1536+5 = 1541, whose low byte becomes
                ' DigIN13Str(6) and high byte DigIN13Str(7).
                CnfgInStr2Prm.DigIN13Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 2 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN13Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 2 + m7i)) >> 8) And &HFFUS, Byte)
                ' The second string of a pair is shifted by one byte, so its byte pairs start at
                ' odd indices. m7i = 0 reads register 1549 into DigIN14Str(1) and (2), and m7i = 9
                ' reaches index 20.
                CnfgInStr2Prm.DigIN14Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 13 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN14Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 13 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr2Prm.DigIN15Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 23 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN15Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 23 + m7i)) >> 8) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN16Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 34 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN16Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 34 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                ' Pairs repeat every 21 registers: offsets 2, 23, 44, 65, 86 and 107 start the
                ' first strings and 13, 34, 55, 76, 97 and 118 the second strings. The last pair
                ' ends at offset 127, the final register of the block.
                CnfgInStr2Prm.DigIN17Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 44 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN17Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 44 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr2Prm.DigIN18Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 55 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN18Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 55 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr2Prm.DigIN19Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 65 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN19Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 65 + m7i)) >> 8) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN20Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 76 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN20Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 76 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr2Prm.DigIN21Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 86 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN21Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 86 + m7i)) >> 8) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN22Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 97 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN22Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 97 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr2Prm.DigIN23Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 107 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN23Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 107 + m7i)) >> 8) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN24Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 118 + m7i) And &HFFUS, Byte)
                CnfgInStr2Prm.DigIN24Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 118 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
            Next

            ' The boundary registers at offsets 12, 33, 54, 75, 96 and 117 are handled outside the
            ' loop. Each one supplies the last byte (index 20) of one string from its low byte and
            ' the first byte (index 0) of the next string from its high byte.
            CnfgInStr2Prm.DigIN13Str(20) = CType(MBRdRegBuf(BlckStAdr + 12) And &HFFUS, Byte)
            CnfgInStr2Prm.DigIN14Str(0) = CType(((MBRdRegBuf(BlckStAdr + 12)) >> 8) And &HFFUS, Byte)          'Holding
            CnfgInStr2Prm.DigIN15Str(20) = CType(MBRdRegBuf(BlckStAdr + 33) And &HFFUS, Byte)
            CnfgInStr2Prm.DigIN16Str(0) = CType(((MBRdRegBuf(BlckStAdr + 33)) >> 8) And &HFFUS, Byte)         'Holding
            CnfgInStr2Prm.DigIN17Str(20) = CType(MBRdRegBuf(BlckStAdr + 54) And &HFFUS, Byte)
            CnfgInStr2Prm.DigIN18Str(0) = CType(((MBRdRegBuf(BlckStAdr + 54)) >> 8) And &HFFUS, Byte)         'Holding
            CnfgInStr2Prm.DigIN19Str(20) = CType(MBRdRegBuf(BlckStAdr + 75) And &HFFUS, Byte)
            CnfgInStr2Prm.DigIN20Str(0) = CType(((MBRdRegBuf(BlckStAdr + 75)) >> 8) And &HFFUS, Byte)         'Holding
            CnfgInStr2Prm.DigIN21Str(20) = CType(MBRdRegBuf(BlckStAdr + 96) And &HFFUS, Byte)
            CnfgInStr2Prm.DigIN22Str(0) = CType(((MBRdRegBuf(BlckStAdr + 96)) >> 8) And &HFFUS, Byte)         'Holding
            CnfgInStr2Prm.DigIN23Str(20) = CType(MBRdRegBuf(BlckStAdr + 117) And &HFFUS, Byte)
            CnfgInStr2Prm.DigIN24Str(0) = CType(((MBRdRegBuf(BlckStAdr + 117)) >> 8) And &HFFUS, Byte)         'Holding

            ' Reached only when all 126 payload registers have been unpacked.
            Ind = 1
            Return Ind

        Catch ex As Exception
            ' Any exception, such as an index beyond a string array's bound or beyond MBRdRegBuf,
            ' returns the same 0 as a missing mark, so callers cannot tell the two apart.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgInStr2Prm into registers 1536 to 1663 of MBWrRegBuf, exactly inverting
    ''' InitSetCnfgInStr2Prm's layout, and stores a byte-sum checksum in ChckSumBuf(13). Returns 1
    ''' on success and 0 when the mark is not &amp;HAAAA or an exception occurs.
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Try

            Dim i As Integer
            Dim ChckSumIndx As Integer
            Dim ChckSum As UShort
            Dim BlckStAdr As Integer

            Dim Ind As Byte
            Dim q As UShort

            Ind = 0
            BlckStAdr = 1536

            ' The mark is written before it is tested, so a structure without the mark still
            ' overwrites register 1536 with its current mark value.
            MBWrRegBuf(BlckStAdr + 0) = CnfgInStr2Prm.BlockInitMark
            ' Register 1 is always set to 0 here; the computed checksum goes to ChckSumBuf rather
            ' than into the block.
            MBWrRegBuf(BlckStAdr + 1) = 0            'Holding

            ' On a missing mark, offsets 2 to 127 keep whatever MBWrRegBuf held before, and no
            ' checksum is stored.
            If Not (CnfgInStr2Prm.BlockInitMark = &HAAAA) Then
                Return Ind
            End If

            ' Mirrors the unpacking loop. For each register, the even-index byte (odd-index for
            ' the second string of a pair) becomes the low byte and the following byte becomes the
            ' high byte.
            For i = 0 To 9
                MBWrRegBuf(BlckStAdr + 2 + i) = CType(CnfgInStr2Prm.DigIN13Str(i * 2) And &HFFUS, UShort)
                ' The low byte is below 256 and the shifted byte is a multiple of 256, so the
                ' addition never carries and acts as a bitwise combine. For example, bytes &H41
                ' and &H42 give &H4241. The &HFF00 mask leaves the shifted value unchanged.
                MBWrRegBuf(BlckStAdr + 2 + i) += CType((CType(CnfgInStr2Prm.DigIN13Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort)
                ' The second string of the pair starts at index 1 because its index 0 travels in
                ' the high byte of offset 12, which is written after the loop.
                MBWrRegBuf(BlckStAdr + 13 + i) = CType(CnfgInStr2Prm.DigIN14Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 13 + i) += CType((CType(CnfgInStr2Prm.DigIN14Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 23 + i) = CType(CnfgInStr2Prm.DigIN15Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 23 + i) += CType((CType(CnfgInStr2Prm.DigIN15Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort)
                MBWrRegBuf(BlckStAdr + 34 + i) = CType(CnfgInStr2Prm.DigIN16Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 34 + i) += CType((CType(CnfgInStr2Prm.DigIN16Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 44 + i) = CType(CnfgInStr2Prm.DigIN17Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 44 + i) += CType((CType(CnfgInStr2Prm.DigIN17Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 55 + i) = CType(CnfgInStr2Prm.DigIN18Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 55 + i) += CType((CType(CnfgInStr2Prm.DigIN18Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 65 + i) = CType(CnfgInStr2Prm.DigIN19Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 65 + i) += CType((CType(CnfgInStr2Prm.DigIN19Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort)
                MBWrRegBuf(BlckStAdr + 76 + i) = CType(CnfgInStr2Prm.DigIN20Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 76 + i) += CType((CType(CnfgInStr2Prm.DigIN20Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 86 + i) = CType(CnfgInStr2Prm.DigIN21Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 86 + i) += CType((CType(CnfgInStr2Prm.DigIN21Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 97 + i) = CType(CnfgInStr2Prm.DigIN22Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 97 + i) += CType((CType(CnfgInStr2Prm.DigIN22Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 107 + i) = CType(CnfgInStr2Prm.DigIN23Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 107 + i) += CType((CType(CnfgInStr2Prm.DigIN23Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort)
                MBWrRegBuf(BlckStAdr + 118 + i) = CType(CnfgInStr2Prm.DigIN24Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 118 + i) += CType((CType(CnfgInStr2Prm.DigIN24Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
            Next

            ' Each boundary register combines index 20 of one string (low byte) with index 0 of
            ' the next (high byte). The loop never touches offsets 12, 33, 54, 75, 96 or 117, so
            ' writing these after it does not conflict.
            MBWrRegBuf(BlckStAdr + 12) = CType(CnfgInStr2Prm.DigIN13Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 12) += CType((CType(CnfgInStr2Prm.DigIN14Str(0), UShort) << 8) And &HFF00US, UShort)          'Holding
            MBWrRegBuf(BlckStAdr + 33) = CType(CnfgInStr2Prm.DigIN15Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 33) += CType((CType(CnfgInStr2Prm.DigIN16Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding
            MBWrRegBuf(BlckStAdr + 54) = CType(CnfgInStr2Prm.DigIN17Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 54) += CType((CType(CnfgInStr2Prm.DigIN18Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding
            MBWrRegBuf(BlckStAdr + 75) = CType(CnfgInStr2Prm.DigIN19Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 75) += CType((CType(CnfgInStr2Prm.DigIN20Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding
            MBWrRegBuf(BlckStAdr + 96) = CType(CnfgInStr2Prm.DigIN21Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 96) += CType((CType(CnfgInStr2Prm.DigIN22Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding
            MBWrRegBuf(BlckStAdr + 117) = CType(CnfgInStr2Prm.DigIN23Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 117) += CType((CType(CnfgInStr2Prm.DigIN24Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding

            ' The checksum adds every payload byte separately rather than whole registers. Its
            ' maximum is 126 registers × 2 bytes × 255 = 64260, which fits in a UShort, so the
            ' additions cannot overflow.
            ChckSum = 0                                   '-- Check sum computation
            For ChckSumIndx = 2 To 127
                q = MBWrRegBuf(BlckStAdr + ChckSumIndx) And &HFFUS
                ChckSum += q
                ' Shifting an unsigned 16-bit value right by 8 already leaves only the high byte,
                ' so no mask is needed. Example: register &H4241 contributes &H41 + &H42 = 131.
                q = MBWrRegBuf(BlckStAdr + ChckSumIndx) >> 8
                ChckSum += q
            Next
            ' Slot 13 holds this block's sum and slot 14 the sum for block 1664. The sum reads the
            ' registers just written, so it must run after both the loop and the boundary writes.
            ChckSumBuf(13) = ChckSum 'Set check sum in transmit buffer             'Holding

            Ind = 1
            Return Ind

        Catch ex As Exception
            ' A failure partway through leaves MBWrRegBuf partly updated and ChckSumBuf(13) at its
            ' previous value.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks register block 1664 of MBRdRegBuf into CnfgInStr3Prm. It uses the same layout, mark
    ''' test and return values as InitSetCnfgInStr2Prm, with DigIN25Str to DigIN36Str in place of
    ''' DigIN13Str to DigIN24Str.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte

        Try

            Dim m7i As Integer                                                  'Loop
            Dim BlckStAdr As Integer
            Dim Ind As Byte

            Ind = 0
            ' 1664 = 1536 + 128, so this block starts right after the one handled by the InStr2
            ' methods and occupies registers 1664 to 1791.
            BlckStAdr = 1664

            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(BlckStAdr + 0)
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(BlckStAdr + 1)      'Holding

            ' As in the InStr2 method, a missing mark leaves the strings untouched and returns 0.
            If Not (CnfgInStr3Prm.BlockInitMark = &HAAAA) Then
                Return Ind
            End If

            ' Register offsets within the block match block 1536. For example, m7i = 0 puts the
            ' low byte of register 1666 into DigIN25Str(0) and its high byte into DigIN25Str(1).
            For m7i = 0 To 9
                CnfgInStr3Prm.DigIN25Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 2 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN25Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 2 + m7i)) >> 8) And &HFFUS, Byte)
                ' The second string of each pair again starts at index 1. For example, m7i = 9
                ' fills DigIN26Str(19) and (20) from register 1664+22 = 1686.
                CnfgInStr3Prm.DigIN26Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 13 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN26Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 13 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr3Prm.DigIN27Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 23 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN27Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 23 + m7i)) >> 8) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN28Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 34 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN28Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 34 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr3Prm.DigIN29Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 44 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN29Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 44 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr3Prm.DigIN30Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 55 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN30Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 55 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr3Prm.DigIN31Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 65 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN31Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 65 + m7i)) >> 8) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN32Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 76 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN32Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 76 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr3Prm.DigIN33Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 86 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN33Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 86 + m7i)) >> 8) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN34Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 97 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN34Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 97 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
                CnfgInStr3Prm.DigIN35Str(m7i * 2) = CType(MBRdRegBuf(BlckStAdr + 107 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN35Str(m7i * 2 + 1) = CType(((MBRdRegBuf(BlckStAdr + 107 + m7i)) >> 8) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN36Str(m7i * 2 + 1) = CType(MBRdRegBuf(BlckStAdr + 118 + m7i) And &HFFUS, Byte)
                CnfgInStr3Prm.DigIN36Str(m7i * 2 + 2) = CType(((MBRdRegBuf(BlckStAdr + 118 + m7i)) >> 8) And &HFFUS, Byte) 'Holding
            Next

            ' The boundary registers at absolute addresses 1676, 1697, 1718, 1739, 1760 and 1781
            ' each split between the last byte of one string and the first byte of the next.
            CnfgInStr3Prm.DigIN25Str(20) = CType(MBRdRegBuf(BlckStAdr + 12) And &HFFUS, Byte)
            CnfgInStr3Prm.DigIN26Str(0) = CType(((MBRdRegBuf(BlckStAdr + 12)) >> 8) And &HFFUS, Byte)          'Holding
            CnfgInStr3Prm.DigIN27Str(20) = CType(MBRdRegBuf(BlckStAdr + 33) And &HFFUS, Byte)
            CnfgInStr3Prm.DigIN28Str(0) = CType(((MBRdRegBuf(BlckStAdr + 33)) >> 8) And &HFFUS, Byte)         'Holding
            CnfgInStr3Prm.DigIN29Str(20) = CType(MBRdRegBuf(BlckStAdr + 54) And &HFFUS, Byte)
            CnfgInStr3Prm.DigIN30Str(0) = CType(((MBRdRegBuf(BlckStAdr + 54)) >> 8) And &HFFUS, Byte)         'Holding
            CnfgInStr3Prm.DigIN31Str(20) = CType(MBRdRegBuf(BlckStAdr + 75) And &HFFUS, Byte)
            CnfgInStr3Prm.DigIN32Str(0) = CType(((MBRdRegBuf(BlckStAdr + 75)) >> 8) And &HFFUS, Byte)         'Holding
            CnfgInStr3Prm.DigIN33Str(20) = CType(MBRdRegBuf(BlckStAdr + 96) And &HFFUS, Byte)
            CnfgInStr3Prm.DigIN34Str(0) = CType(((MBRdRegBuf(BlckStAdr + 96)) >> 8) And &HFFUS, Byte)         'Holding
            CnfgInStr3Prm.DigIN35Str(20) = CType(MBRdRegBuf(BlckStAdr + 117) And &HFFUS, Byte)
            CnfgInStr3Prm.DigIN36Str(0) = CType(((MBRdRegBuf(BlckStAdr + 117)) >> 8) And &HFFUS, Byte)         'Holding

            Ind = 1
            Return Ind

        Catch ex As Exception
            ' Exceptions are reported as 0, the same as an unmarked block.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgInStr3Prm into registers 1664 to 1791 of MBWrRegBuf, mirroring
    ''' InitSetCnfgInStr3Prm, and stores the byte-sum checksum in ChckSumBuf(14).
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Try

            Dim i As Integer

            Dim ChckSumIndx As Integer
            Dim ChckSum As UShort
            Dim BlckStAdr As Integer

            Dim Ind As Byte
            Dim q As UShort

            Ind = 0
            BlckStAdr = 1664

            ' As in the InStr2 packing, the mark is copied even when it is not &HAAAA, and
            ' register 1 is zeroed before the test.
            MBWrRegBuf(BlckStAdr + 0) = CnfgInStr3Prm.BlockInitMark
            MBWrRegBuf(BlckStAdr + 1) = 0            'Holding

            If Not (CnfgInStr3Prm.BlockInitMark = &HAAAA) Then
                Return Ind
            End If

            ' Any layout change here needs the same change in InitSetCnfgInStr3Prm; otherwise a
            ' round trip through the two buffers will put bytes in the wrong places.
            For i = 0 To 9
                MBWrRegBuf(BlckStAdr + 2 + i) = CType(CnfgInStr3Prm.DigIN25Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 2 + i) += CType((CType(CnfgInStr3Prm.DigIN25Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort)
                MBWrRegBuf(BlckStAdr + 13 + i) = CType(CnfgInStr3Prm.DigIN26Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 13 + i) += CType((CType(CnfgInStr3Prm.DigIN26Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 23 + i) = CType(CnfgInStr3Prm.DigIN27Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 23 + i) += CType((CType(CnfgInStr3Prm.DigIN27Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort)
                MBWrRegBuf(BlckStAdr + 34 + i) = CType(CnfgInStr3Prm.DigIN28Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 34 + i) += CType((CType(CnfgInStr3Prm.DigIN28Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 44 + i) = CType(CnfgInStr3Prm.DigIN29Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 44 + i) += CType((CType(CnfgInStr3Prm.DigIN29Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 55 + i) = CType(CnfgInStr3Prm.DigIN30Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 55 + i) += CType((CType(CnfgInStr3Prm.DigIN30Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 65 + i) = CType(CnfgInStr3Prm.DigIN31Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 65 + i) += CType((CType(CnfgInStr3Prm.DigIN31Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort)
                MBWrRegBuf(BlckStAdr + 76 + i) = CType(CnfgInStr3Prm.DigIN32Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 76 + i) += CType((CType(CnfgInStr3Prm.DigIN32Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 86 + i) = CType(CnfgInStr3Prm.DigIN33Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 86 + i) += CType((CType(CnfgInStr3Prm.DigIN33Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 97 + i) = CType(CnfgInStr3Prm.DigIN34Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 97 + i) += CType((CType(CnfgInStr3Prm.DigIN34Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
                MBWrRegBuf(BlckStAdr + 107 + i) = CType(CnfgInStr3Prm.DigIN35Str(i * 2) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 107 + i) += CType((CType(CnfgInStr3Prm.DigIN35Str(i * 2 + 1), UShort) << 8) And &HFF00US, UShort)
                MBWrRegBuf(BlckStAdr + 118 + i) = CType(CnfgInStr3Prm.DigIN36Str(i * 2 + 1) And &HFFUS, UShort)
                MBWrRegBuf(BlckStAdr + 118 + i) += CType((CType(CnfgInStr3Prm.DigIN36Str(i * 2 + 2), UShort) << 8) And &HFF00US, UShort) 'Holding
            Next

            ' These six writes complete the 21-register pairs. Without them, index 20 of the
            ' odd-numbered strings and index 0 of the even-numbered strings would not reach the
            ' buffer.
            MBWrRegBuf(BlckStAdr + 12) = CType(CnfgInStr3Prm.DigIN25Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 12) += CType((CType(CnfgInStr3Prm.DigIN26Str(0), UShort) << 8) And &HFF00US, UShort)          'Holding
            MBWrRegBuf(BlckStAdr + 33) = CType(CnfgInStr3Prm.DigIN27Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 33) += CType((CType(CnfgInStr3Prm.DigIN28Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding
            MBWrRegBuf(BlckStAdr + 54) = CType(CnfgInStr3Prm.DigIN29Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 54) += CType((CType(CnfgInStr3Prm.DigIN30Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding
            MBWrRegBuf(BlckStAdr + 75) = CType(CnfgInStr3Prm.DigIN31Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 75) += CType((CType(CnfgInStr3Prm.DigIN32Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding
            MBWrRegBuf(BlckStAdr + 96) = CType(CnfgInStr3Prm.DigIN33Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 96) += CType((CType(CnfgInStr3Prm.DigIN34Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding
            MBWrRegBuf(BlckStAdr + 117) = CType(CnfgInStr3Prm.DigIN35Str(20) And &HFFUS, UShort)
            MBWrRegBuf(BlckStAdr + 117) += CType((CType(CnfgInStr3Prm.DigIN36Str(0), UShort) << 8) And &HFF00US, UShort)         'Holding

            ' This is the same byte sum over offsets 2 to 127 as for the InStr2 block, bounded at
            ' 64260, so it fits in a UShort.
            ChckSum = 0                                   '-- Check sum computation
            For ChckSumIndx = 2 To 127
                q = MBWrRegBuf(BlckStAdr + ChckSumIndx) And &HFFUS
                ChckSum += q
                q = MBWrRegBuf(BlckStAdr + ChckSumIndx) >> 8
                ChckSum += q
            Next
            ' Slot 14 keeps this block's sum separate from block 1536's sum in slot 13.
            ChckSumBuf(14) = ChckSum 'Set check sum in transmit buffer             'Holding

            Ind = 1
            Return Ind

        Catch ex As Exception
            ' On failure the buffer may hold a partly packed block, and ChckSumBuf(14) keeps its
            ' old value.
            Return 0
        End Try
    End Function

End Class
End Namespace
