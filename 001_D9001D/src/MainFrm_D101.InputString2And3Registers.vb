' Moves two blocks of configuration text between the form's Modbus register buffers and two public
' structures, each block holding twelve 21-byte strings. The InitSet methods unpack 128 holding
' registers from MBVariable.MBRdRegBuf into the structures. The InitGet methods pack the
' structures back into MBVariable.MBWrRegBuf and record a byte sum of the packed data in
' ChckSumBuf. Block 2 occupies registers 1280 to 1407 and block 3 registers 1408 to 1535, and both
' use the same layout. Every method returns 1 only when the block's init mark equals &HAAAA and
' the copy finishes, and 0 otherwise.
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the strings DigIN13Str to DigIN24Str plus the block's init mark and checksum;
    ''' InitSetCnfgInStr2Prm fills it and InitGetCnfgInStr2Prm reads it back. Each string array is
    ''' indexed 0 to 20 here, so it must hold at least 21 bytes.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Same shape as CnfgInStr2Prm, for the strings DigIN25Str to DigIN36Str and the register block
    ''' at 1408.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr

    ''' <summary>
    ''' Unpacks registers 1280..1407 from the read buffer into CnfgInStr2Prm. The mark and checksum
    ''' fields are overwritten even when the mark check then fails, but in that case the strings
    ''' keep their earlier contents.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Dim i As Int32                      ' Cycle sádr˘cle
        Dim sAddr As Int32
        Dim RtrnVal As Byte
        Try
            RtrnVal = 0                                           ' ZaloéÝm, ťo sa nepodarilo vykonaù po ZAHĂJENÍ

            ' The block is 128 registers long (offsets 0 to 127), so it ends at 1407 and the next
            ' block starts at 1408.
            sAddr = 1280                                          ' Start Address of Config Holding Registers

            CnfgInStr2Prm.BlockInitMark = MBVariable.MBRdRegBuf(sAddr + 0)       ' Block Init. Mark
            CnfgInStr2Prm.BlockChckSum = MBVariable.MBRdRegBuf(sAddr + 1)        ' Block Check Sum

            ' &HAAAA marks an initialised block; any other value returns 0 before any string is
            ' touched.
            If (CnfgInStr2Prm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgInStr2Prm = RtrnVal
                Exit Function
            End If

            ' Strings are packed in pairs, two bytes per register with the even index in the low
            ' byte, so each pair of 21-byte strings fills 21 registers. For DigIN13/DigIN14,
            ' offsets 2..11 carry DigIN13Str(0..19), offset 12 carries DigIN13Str(20) and
            ' DigIN14Str(0), and offsets 13..22 carry DigIN14Str(1..20). Example i = 3: register
            ' 1285 gives DigIN13Str(6) from its low byte and DigIN13Str(7) from its high byte.
            For i = 0 To (10 - 1)
                CnfgInStr2Prm.DigIN13Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 2 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN13Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 2 + i) >> 8) And &HFF, Byte)

                ' The second string of a pair is shifted by one index because its byte 0 sits in
                ' the shared register, so with i = 3 register 1296 fills DigIN14Str(7) and
                ' DigIN14Str(8).
                CnfgInStr2Prm.DigIN14Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 13 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN14Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 13 + i) >> 8) And &HFF, Byte)

                ' Each later pair starts 21 registers after the previous one, at offsets 23, 44,
                ' 65, 86 and 107, and the second string of each pair begins 11 registers after the
                ' pair's start.
                CnfgInStr2Prm.DigIN15Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 23 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN15Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 23 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN16Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 34 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN16Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 34 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN17Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 44 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN17Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 44 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN18Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 55 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN18Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 55 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN19Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 65 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN19Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 65 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN20Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 76 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN20Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 76 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN21Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 86 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN21Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 86 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN22Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 97 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN22Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 97 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN23Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 107 + i) And &HFF, Byte)
                CnfgInStr2Prm.DigIN23Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 107 + i) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN24Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 118 + i) And &HFF, Byte)
                ' The last pair ends at offset 118 + 9 = 127, the final register of the block, so
                ' the twelve strings use offsets 2..127 with no gaps.
                CnfgInStr2Prm.DigIN24Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 118 + i) >> 8) And &HFF, Byte)
            Next

            ' Redundant Words

            CnfgInStr2Prm.DigIN13Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 12) And &HFF, Byte)
            ' The high byte of each shared register is byte 0 of the pair's second string, an
            ' index the loop above never writes.
            CnfgInStr2Prm.DigIN14Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 12) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN15Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 33) And &HFF, Byte)
            CnfgInStr2Prm.DigIN16Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 33) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN17Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 54) And &HFF, Byte)
            CnfgInStr2Prm.DigIN18Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 54) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN19Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 75) And &HFF, Byte)
            CnfgInStr2Prm.DigIN20Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 75) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN21Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 96) And &HFF, Byte)
            CnfgInStr2Prm.DigIN22Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 96) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN23Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 117) And &HFF, Byte)
            CnfgInStr2Prm.DigIN24Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 117) >> 8) And &HFF, Byte)

            RtrnVal = 1

            InitSetCnfgInStr2Prm = RtrnVal

        Catch ex As Exception
            ' Any exception returns 0, for example a string array that is Nothing or shorter than
            ' 21 bytes, or a buffer index out of range. Fields assigned before the failure keep
            ' their new values.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgInStr2Prm into write-buffer registers 1280..1407 as the exact inverse of the
    ''' InitSetCnfgInStr2Prm layout. An unchanged structure therefore reproduces the same words at
    ''' offsets 2..127. The byte sum of the block goes to ChckSumBuf(13).
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Dim i As Int32                      ' Cycle sádr˘cle
        Dim sAddr As Int32
        Dim Crc16 As UInt16 = 0

        Dim RtrnVal As Byte

        Try
            RtrnVal = 0                                           ' ZaloéÝm, ťo sa nepodarilo vykonaù po ZAHĂJENÍ

            sAddr = 1280                                          ' Start Address of Config Holding Registers

            MBVariable.MBWrRegBuf(sAddr + 0) = CnfgInStr2Prm.BlockInitMark           ' Block Init. Mark
            ' The checksum register is written as 0 here; the computed sum goes only to
            ' ChckSumBuf(13), never into this register.
            MBVariable.MBWrRegBuf(sAddr + 1) = 0       ' Block Check Sum

            ' Without the mark only offsets 0 and 1 are written; the string registers and
            ' ChckSumBuf(13) keep whatever they held before.
            If (CnfgInStr2Prm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgInStr2Prm = RtrnVal
                Exit Function
            End If

            For i = 0 To (10 - 1)
                ' Each register is built in two steps: the low byte is assigned, then the high
                ' byte shifted left by 8 is added. The low part is below 256 and the high part is
                ' a multiple of 256, so the addition never carries; for example, bytes 65 and 66
                ' give 65 + 16896 = 16961.
                MBVariable.MBWrRegBuf(sAddr + 2 + i) = CType(CnfgInStr2Prm.DigIN13Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 2 + i) += CType((CType(CnfgInStr2Prm.DigIN13Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                ' Mirrors the read side: the second string starts at index 1 because its index 0
                ' goes into the shared register at offset 12.
                MBVariable.MBWrRegBuf(sAddr + 13 + i) = CType(CnfgInStr2Prm.DigIN14Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 13 + i) += CType((CType(CnfgInStr2Prm.DigIN14Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 23 + i) = CType(CnfgInStr2Prm.DigIN15Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 23 + i) += CType((CType(CnfgInStr2Prm.DigIN15Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 34 + i) = CType(CnfgInStr2Prm.DigIN16Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 34 + i) += CType((CType(CnfgInStr2Prm.DigIN16Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 44 + i) = CType(CnfgInStr2Prm.DigIN17Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 44 + i) += CType((CType(CnfgInStr2Prm.DigIN17Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 55 + i) = CType(CnfgInStr2Prm.DigIN18Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 55 + i) += CType((CType(CnfgInStr2Prm.DigIN18Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 65 + i) = CType(CnfgInStr2Prm.DigIN19Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 65 + i) += CType((CType(CnfgInStr2Prm.DigIN19Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 76 + i) = CType(CnfgInStr2Prm.DigIN20Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 76 + i) += CType((CType(CnfgInStr2Prm.DigIN20Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 86 + i) = CType(CnfgInStr2Prm.DigIN21Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 86 + i) += CType((CType(CnfgInStr2Prm.DigIN21Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 97 + i) = CType(CnfgInStr2Prm.DigIN22Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 97 + i) += CType((CType(CnfgInStr2Prm.DigIN22Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 107 + i) = CType(CnfgInStr2Prm.DigIN23Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 107 + i) += CType((CType(CnfgInStr2Prm.DigIN23Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 118 + i) = CType(CnfgInStr2Prm.DigIN24Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 118 + i) += CType((CType(CnfgInStr2Prm.DigIN24Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)
            Next

            ' Redundant Words

            MBVariable.MBWrRegBuf(sAddr + 12) = CType(CnfgInStr2Prm.DigIN13Str(20) And &HFF, UInt16)
            ' The shared register takes its low byte from the first string's index 20 and its high
            ' byte from the second string's index 0, matching the read side.
            MBVariable.MBWrRegBuf(sAddr + 12) += CType((CType(CnfgInStr2Prm.DigIN14Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 33) = CType(CnfgInStr2Prm.DigIN15Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 33) += CType((CType(CnfgInStr2Prm.DigIN16Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 54) = CType(CnfgInStr2Prm.DigIN17Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 54) += CType((CType(CnfgInStr2Prm.DigIN18Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 75) = CType(CnfgInStr2Prm.DigIN19Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 75) += CType((CType(CnfgInStr2Prm.DigIN20Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 96) = CType(CnfgInStr2Prm.DigIN21Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 96) += CType((CType(CnfgInStr2Prm.DigIN22Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 117) = CType(CnfgInStr2Prm.DigIN23Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 117) += CType((CType(CnfgInStr2Prm.DigIN24Str(0), UInt16) << 8) And &HFF00, UInt16)

            ' Calculate CRC16

            Crc16 = 0
            ' The value is a plain sum of the low and high bytes of offsets 2..127 (252 bytes),
            ' not a polynomial CRC. The largest possible total is 252 × 255 = 64260, which fits in
            ' UInt16, so the conversions cannot overflow. Offsets 0 and 1 are excluded, so the
            ' mark and checksum registers never affect it.
            For i = 2 To (128 - 1) Step 1
                Crc16 = CType(Crc16 + CType((MBVariable.MBWrRegBuf(sAddr + i) And &HFF), UInt16), UInt16)
                Crc16 = CType(Crc16 + CType(((MBVariable.MBWrRegBuf(sAddr + i) >> 8) And &HFF), UInt16), UInt16)
            Next

            ' Slot 13 of ChckSumBuf belongs to this block and block 3 uses slot 14; it is set only
            ' after every register has been packed.
            ChckSumBuf(13) = Crc16

            RtrnVal = 1
            InitGetCnfgInStr2Prm = RtrnVal

        Catch ex As Exception
            ' On an exception ChckSumBuf(13) is not updated, but any registers already written
            ' stay in the write buffer.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Uses the same unpacking as InitSetCnfgInStr2Prm, applied to registers 1408..1535 and the
    ''' strings DigIN25Str to DigIN36Str.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte
        Dim i As Int32                      ' Cycle sádr˘cle
        Dim sAddr As Int32
        Dim RtrnVal As Byte
        Try
            RtrnVal = 0                                           ' ZaloéÝm, ťo sa nepodarilo vykonaù po ZAHĂJENÍ

            ' This start is 128 registers after block 2's, so offsets 0..127 cover 1408..1535.
            sAddr = 1408                                          ' Start Address of Config Holding Registers

            CnfgInStr3Prm.BlockInitMark = MBVariable.MBRdRegBuf(sAddr + 0)       ' Block Init. Mark
            CnfgInStr3Prm.BlockChckSum = MBVariable.MBRdRegBuf(sAddr + 1)        ' Block Check Sum

            ' Without &HAAAA the strings keep their previous values and 0 is returned, although
            ' the mark and checksum fields have already been overwritten.
            If (CnfgInStr3Prm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgInStr3Prm = RtrnVal
                Exit Function
            End If

            ' Pairs start at offsets 2, 23, 44, 65, 86 and 107 as in block 2; for example, i = 0
            ' reads register 1410 into DigIN25Str(0) and DigIN25Str(1).
            For i = 0 To (10 - 1)
                CnfgInStr3Prm.DigIN25Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 2 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN25Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 2 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN26Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 13 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN26Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 13 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN27Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 23 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN27Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 23 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN28Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 34 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN28Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 34 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN29Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 44 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN29Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 44 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN30Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 55 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN30Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 55 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN31Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 65 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN31Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 65 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN32Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 76 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN32Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 76 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN33Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 86 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN33Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 86 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN34Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 97 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN34Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 97 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN35Str(2 * i) = CType(MBVariable.MBRdRegBuf(sAddr + 107 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN35Str((2 * i) + 1) = CType((MBVariable.MBRdRegBuf(sAddr + 107 + i) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN36Str((2 * i) + 1) = CType(MBVariable.MBRdRegBuf(sAddr + 118 + i) And &HFF, Byte)
                CnfgInStr3Prm.DigIN36Str((2 * i) + 2) = CType((MBVariable.MBRdRegBuf(sAddr + 118 + i) >> 8) And &HFF, Byte)
            Next

            ' Redundant Words

            CnfgInStr3Prm.DigIN25Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 12) And &HFF, Byte)
            ' Offset 12 (register 1420) supplies DigIN25Str(20) in its low byte and DigIN26Str(0)
            ' in this high byte.
            CnfgInStr3Prm.DigIN26Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 12) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN27Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 33) And &HFF, Byte)
            CnfgInStr3Prm.DigIN28Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 33) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN29Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 54) And &HFF, Byte)
            CnfgInStr3Prm.DigIN30Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 54) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN31Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 75) And &HFF, Byte)
            CnfgInStr3Prm.DigIN32Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 75) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN33Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 96) And &HFF, Byte)
            CnfgInStr3Prm.DigIN34Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 96) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN35Str(20) = CType(MBVariable.MBRdRegBuf(sAddr + 117) And &HFF, Byte)
            CnfgInStr3Prm.DigIN36Str(0) = CType((MBVariable.MBRdRegBuf(sAddr + 117) >> 8) And &HFF, Byte)

            RtrnVal = 1

            InitSetCnfgInStr3Prm = RtrnVal

        Catch ex As Exception
            ' Any exception returns 0 and leaves earlier assignments in place.
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' The inverse of InitSetCnfgInStr3Prm for the block at 1408..1535; its byte sum goes to
    ''' ChckSumBuf(14).
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Dim i As Int32                      ' Cycle sádr˘cle
        Dim sAddr As Int32
        Dim Crc16 As UInt16 = 0

        Dim RtrnVal As Byte

        Try
            RtrnVal = 0                                           ' ZaloéÝm, ťo sa nepodarilo vykonaù po ZAHĂJENÍ

            sAddr = 1408                                          ' Start Address of Config Holding Registers

            MBVariable.MBWrRegBuf(sAddr + 0) = CnfgInStr3Prm.BlockInitMark           ' Block Init. Mark
            ' As in block 2, this is written as 0; the sum is kept in ChckSumBuf(14) instead.
            MBVariable.MBWrRegBuf(sAddr + 1) = 0       ' Block Check Sum

            ' A missing mark stops here with only offsets 0 and 1 written and ChckSumBuf(14)
            ' unchanged.
            If (CnfgInStr3Prm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgInStr3Prm = RtrnVal
                Exit Function
            End If

            ' Uses the same pair packing as block 2; for instance, with i = 0 register 1421
            ' (offset 13) gets DigIN26Str(1) low and DigIN26Str(2) high.
            For i = 0 To (10 - 1)
                MBVariable.MBWrRegBuf(sAddr + 2 + i) = CType(CnfgInStr3Prm.DigIN25Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 2 + i) += CType((CType(CnfgInStr3Prm.DigIN25Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 13 + i) = CType(CnfgInStr3Prm.DigIN26Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 13 + i) += CType((CType(CnfgInStr3Prm.DigIN26Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 23 + i) = CType(CnfgInStr3Prm.DigIN27Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 23 + i) += CType((CType(CnfgInStr3Prm.DigIN27Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 34 + i) = CType(CnfgInStr3Prm.DigIN28Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 34 + i) += CType((CType(CnfgInStr3Prm.DigIN28Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 44 + i) = CType(CnfgInStr3Prm.DigIN29Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 44 + i) += CType((CType(CnfgInStr3Prm.DigIN29Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 55 + i) = CType(CnfgInStr3Prm.DigIN30Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 55 + i) += CType((CType(CnfgInStr3Prm.DigIN30Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 65 + i) = CType(CnfgInStr3Prm.DigIN31Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 65 + i) += CType((CType(CnfgInStr3Prm.DigIN31Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 76 + i) = CType(CnfgInStr3Prm.DigIN32Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 76 + i) += CType((CType(CnfgInStr3Prm.DigIN32Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 86 + i) = CType(CnfgInStr3Prm.DigIN33Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 86 + i) += CType((CType(CnfgInStr3Prm.DigIN33Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 97 + i) = CType(CnfgInStr3Prm.DigIN34Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 97 + i) += CType((CType(CnfgInStr3Prm.DigIN34Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 107 + i) = CType(CnfgInStr3Prm.DigIN35Str(2 * i) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 107 + i) += CType((CType(CnfgInStr3Prm.DigIN35Str((2 * i) + 1), UInt16) << 8) And &HFF00, UInt16)

                MBVariable.MBWrRegBuf(sAddr + 118 + i) = CType(CnfgInStr3Prm.DigIN36Str((2 * i) + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(sAddr + 118 + i) += CType((CType(CnfgInStr3Prm.DigIN36Str((2 * i) + 2), UInt16) << 8) And &HFF00, UInt16)
            Next

            ' Redundant Words

            MBVariable.MBWrRegBuf(sAddr + 12) = CType(CnfgInStr3Prm.DigIN25Str(20) And &HFF, UInt16)
            ' Rebuilds register 1420 from DigIN25Str(20) in the low byte and DigIN26Str(0) in the
            ' high byte.
            MBVariable.MBWrRegBuf(sAddr + 12) += CType((CType(CnfgInStr3Prm.DigIN26Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 33) = CType(CnfgInStr3Prm.DigIN27Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 33) += CType((CType(CnfgInStr3Prm.DigIN28Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 54) = CType(CnfgInStr3Prm.DigIN29Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 54) += CType((CType(CnfgInStr3Prm.DigIN30Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 75) = CType(CnfgInStr3Prm.DigIN31Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 75) += CType((CType(CnfgInStr3Prm.DigIN32Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 96) = CType(CnfgInStr3Prm.DigIN33Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 96) += CType((CType(CnfgInStr3Prm.DigIN34Str(0), UInt16) << 8) And &HFF00, UInt16)

            MBVariable.MBWrRegBuf(sAddr + 117) = CType(CnfgInStr3Prm.DigIN35Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(sAddr + 117) += CType((CType(CnfgInStr3Prm.DigIN36Str(0), UInt16) << 8) And &HFF00, UInt16)

            ' Calculate CRC16

            Crc16 = 0
            ' This is the same 252-byte sum as block 2, bounded by 64260, taken over registers
            ' 1410..1535.
            For i = 2 To (128 - 1) Step 1
                Crc16 = CType(Crc16 + CType((MBVariable.MBWrRegBuf(sAddr + i) And &HFF), UInt16), UInt16)
                Crc16 = CType(Crc16 + CType(((MBVariable.MBWrRegBuf(sAddr + i) >> 8) And &HFF), UInt16), UInt16)
            Next

            ' ChckSumBuf(14) is set only after every register of the block has been packed.
            ChckSumBuf(14) = Crc16

            RtrnVal = 1
            InitGetCnfgInStr3Prm = RtrnVal

        Catch ex As Exception
            ' An exception anywhere above returns 0 and skips the ChckSumBuf(14) update.
            Return 0
        End Try

    End Function

End Class
End Namespace
