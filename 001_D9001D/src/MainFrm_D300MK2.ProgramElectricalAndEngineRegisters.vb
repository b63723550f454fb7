' Converts configuration structures to and from the word register buffers. Each Get function packs
' a structure into MBWrRegBuf, and each Set function unpacks MBRdRegBuf into a structure. Every
' block spans 128 words, at offset 0 (shared by the calibration and program layouts), &H80, &H100
' or &H180. Word 0 holds the init mark, word 1 the checksum, and the registers start at word 2,
' with single-word values from &H12 and eight bit words at &H78..&H7F. Each Get function stores a
' byte-sum checksum of block words 2..127 in its own ChckSumBuf slot, so ChckSumBuf needs at least
' four entries. Every function returns 1 on success and 0 on a wrong mark or any exception.
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits Form

    ' ----------------------------------------------------------
    ' defs for config params

    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr

    ' config blocks check sums
    Private ChckSumBuf() As UInt16

    ' ------------------------------------------------------------------
    ' init config params structs

    ' get calib params struct to reg buf wr
    Private Function InitGetCnfgCalibPrm() As Byte
        ' Packs CnfgCalibPrm into buffer words 0..127: eight 32-bit values fill words 2..17, 102
        ' single words fill &H12..&H77 and the bit words fill &H78..&H7F, so the whole block is
        ' used. It shares offset 0 with InitGetCnfgPrgPrm, so whichever of the two runs later
        ' overwrites the words the other wrote.
        Try
            Dim rslt As Byte = 0
            Dim offst As Integer = 0

            ' Word 0 is written even when the mark is wrong, so the buffer carries that mark. Word
            ' 1 is left as 0 because the checksum is kept in ChckSumBuf instead.
            MBWrRegBuf(offst + &H0) = CnfgCalibPrm.BlockInitMark
            MBWrRegBuf(offst + &H1) = 0

            ' check if there are config params
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then
                ' With no valid mark, the remaining words and ChckSumBuf(0) keep their previous
                ' contents.
                Return rslt
            End If

            ' double -> (2 * 8 * 16)
            For idx As Integer = 0 To 7
                ' Each 32-bit value is split high word first: &H12345678 puts &H1234 in word 2 and
                ' &H5678 in word 3, and index 7 ends at word 17 (&H11).
                MBWrRegBuf(offst + &H2 + idx * 2) = (CnfgCalibPrm.DRegParam(idx) >> 16) And &HFFFFUI
                MBWrRegBuf(offst + &H3 + idx * 2) = (CnfgCalibPrm.DRegParam(idx)) And &HFFFFUI
            Next

            ' single
            For idx As Integer = 0 To 101
                MBWrRegBuf(offst + &H12 + idx) = CnfgCalibPrm.SRegParam(idx)
            Next

            ' bit regs
            For idx As Integer = 0 To 7
                MBWrRegBuf(offst + &H78 + idx) = CnfgCalibPrm.BitParam(idx)
            Next

            Dim pswrd As UInt16 = &H0

            ' block params checksum (without the init mark and check sum words)
            For idx As Integer = 2 To 127
                ' Adds the low and high byte of each of the 126 words. With 16-bit words the
                ' largest sum is 126 × 2 × 255 = 64260, which still fits in UInt16.
                pswrd += (MBWrRegBuf(offst + idx) And &HFF) + (MBWrRegBuf(offst + idx) >> 8)
            Next
            ' Slot 0 belongs to this block; slots 1..3 hold the CnfgPrgPrm, CnfgElcPrm and
            ' CnfgEngPrm checksums computed below.
            ChckSumBuf(0) = pswrd

            rslt = 1

            ' return result
            Return rslt

        Catch excep As Exception
            ' The message sits behind If False, so any exception, such as an unallocated
            ' ChckSumBuf, quietly yields 0, possibly after part of the block was written.
            If False Then MsgBox("InitGetCnfgCalibPrm() : ---> " & excep.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function


    ' set config params prog params struct from reg buf rd
    Private Function InitSetCnfgPrgPrm() As Byte
        ' Unpacks buffer words 0..127 into CnfgPrgPrm. This layout reads nothing from words
        ' &H63..&H77, and the checksum word is copied into BlockChckSum as it is.
        Try
            Dim rslt As Byte = 0
            Dim offst As Integer = 0

            ' Both fields are stored before the mark test, so a block without the valid mark still
            ' updates them while the rest of the structure stays unchanged.
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(offst + &H0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(offst + &H1)

            ' check if there are config params
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then Return rslt

            ' double -> (2 * 3 * 16)
            For idx As Integer = 0 To 2
                ' Rebuilds each 32-bit value as high word × &H10000 plus low word: words &H1234
                ' and &H5678 give &H12345678.
                CnfgPrgPrm.DRegParam(idx) = CType(MBRdRegBuf(offst + &H2 + idx * 2) * &H10000UI + MBRdRegBuf(offst + &H3 + idx * 2), UInt32)
            Next

            ' wifi block
            For idx As Integer = 0 To 9
                ' These ten words, &H8..&H11, follow the three 32-bit values held in words 2..7.
                CnfgPrgPrm.WRegParam(idx) = CType(MBRdRegBuf(offst + &H8 + idx), UInt16)
            Next

            ' single -> 60 words
            For idx As Integer = 0 To 59
                CnfgPrgPrm.SRegParam(idx) = CType(MBRdRegBuf(offst + &H12 + idx), UInt16)
            Next


            ' Two 21-byte strings share 21 words, low byte first. RbwSrvrAddr1 bytes 0..19 come
            ' from &H4E..&H57 and byte 20 from the low half of &H58. RbwSrvrAddr2 byte 0 is the
            ' high half of &H58, and bytes 1..20 come from &H59..&H62. For example, a word &H4241
            ' yields byte &H41, then &H42.
            For idx As Integer = 0 To 9
                CnfgPrgPrm.RbwSrvrAddr1(2 * idx) = (MBRdRegBuf(offst + &H4E + idx) And &HFF)
                CnfgPrgPrm.RbwSrvrAddr1(2 * idx + 1) = (MBRdRegBuf(offst + &H4E + idx) >> 8) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2(2 * idx + 1) = (MBRdRegBuf(offst + &H59 + idx) And &HFF)
                CnfgPrgPrm.RbwSrvrAddr2(2 * idx + 2) = (MBRdRegBuf(offst + &H59 + idx) >> 8) And &HFF
            Next
            CnfgPrgPrm.RbwSrvrAddr1(20) = (MBRdRegBuf(offst + &H58) And &HFF)
            CnfgPrgPrm.RbwSrvrAddr2(0) = (MBRdRegBuf(offst + &H58) >> 8) And &HFF


            '' bit reg
            For idx As Integer = 0 To 7
                CnfgPrgPrm.BitParam(idx) = MBRdRegBuf(offst + &H78 + idx)
            Next

            rslt = 1

            ' return result
            Return rslt
        Catch excep As Exception
            If False Then MsgBox("InitSetCnfgPrgPrm() : ---> " & excep.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ' get config params prog params struct to reg buf wr
    Private Function InitGetCnfgPrgPrm() As Byte
        ' Writes the same word positions that InitSetCnfgPrgPrm reads, from buffer offset 0.
        Try
            Dim rslt As Byte = 0
            Dim offst As Integer = 0

            MBWrRegBuf(offst + &H0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(offst + &H1) = 0

            ' check if there are config params
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
                Return rslt
            End If

            ' double -> (2 * 3 * 16)
            For idx As Integer = 0 To 2
                MBWrRegBuf(offst + &H2 + idx * 2) = (CnfgPrgPrm.DRegParam(idx) >> 16) And &HFFFFUI
                MBWrRegBuf(offst + &H3 + idx * 2) = (CnfgPrgPrm.DRegParam(idx)) And &HFFFFUI
            Next

            ' wifi block
            For idx As Integer = 0 To 9
                MBWrRegBuf(offst + &H8 + idx) = CnfgPrgPrm.WRegParam(idx)
            Next

            ' single -> 60 words
            For idx As Integer = 0 To 59
                MBWrRegBuf(offst + &H12 + idx) = CnfgPrgPrm.SRegParam(idx)
            Next


            For idx As Integer = 0 To 9
                ' Rebuilds each word as the low byte plus the next byte shifted 8, so bytes &H41
                ' and &H42 give &H4241. The += must follow the plain assignment so the high byte
                ' lands in the freshly set word.
                MBWrRegBuf(offst + &H4E + idx) = (CnfgPrgPrm.RbwSrvrAddr1(2 * idx) And &HFFUI)
                MBWrRegBuf(offst + &H4E + idx) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * idx + 1)) << 8) And &HFF00)
                MBWrRegBuf(offst + &H59 + idx) = (CnfgPrgPrm.RbwSrvrAddr2(2 * idx + 1) And &HFFUI)
                MBWrRegBuf(offst + &H59 + idx) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * idx + 2)) << 8) And &HFF00)
            Next
            ' The shared middle word takes the last RbwSrvrAddr1 byte in its low half and the
            ' first RbwSrvrAddr2 byte in its high half, matching the read side.
            MBWrRegBuf(offst + &H58) = (CnfgPrgPrm.RbwSrvrAddr1(20) And &HFFUI)
            MBWrRegBuf(offst + &H58) += ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00)


            '' bit reg
            For idx As Integer = 0 To 7
                MBWrRegBuf(offst + &H78 + idx) = CnfgPrgPrm.BitParam(idx)
            Next

            Dim pswrd As UInt16 = &H0

            ' block params checksum (without the init mark and check sum words)
            For idx As Integer = 2 To 127
                ' Words &H63..&H77 enter this sum although this layout never writes them, so they
                ' count whatever an earlier call left there; the result goes to slot 1.
                pswrd += (MBWrRegBuf(offst + idx) And &HFF) + (MBWrRegBuf(offst + idx) >> 8)
            Next
            ChckSumBuf(1) = pswrd

            rslt = 1

            ' return result
            Return rslt
        Catch excep As Exception
            If False Then MsgBox("InitGetCnfgPrgPrm() : --->" & excep.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ' set config params EML prog params struct from reg buf rd
    Private Function InitSetCnfgElcPrm() As Byte
        ' Unpacks the block based at &H80 into CnfgElcPrm. All offsets are relative to that base,
        ' so block word &H4E is buffer word &HCE.
        Try
            Dim rslt As Byte = 0
            Dim offst As Integer = &H80

            CnfgElcPrm.BlockInitMark = MBRdRegBuf(offst + &H0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(offst + &H1)

            ' check if there are config params
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then Return rslt

            ' double regs
            For idx As Integer = 0 To 15
                ' Unlike the 32-bit pairs of the program block, these sixteen registers take one
                ' word each, filling &H2..&H11.
                CnfgElcPrm.DRegParam(idx) = CType(MBRdRegBuf(offst + &H2 + idx), UInt16)
            Next

            ' single -> 60 words
            For idx As Integer = 0 To 59
                CnfgElcPrm.SRegParam(idx) = CType(MBRdRegBuf(offst + &H12 + idx), UInt16)
            Next

            ' Four 21-byte strings use the same shared-word packing as the program block. The
            ' server names span &H4E..&H62 and split &H58; the account name and password span
            ' &H63..&H77 and split &H6D.
            For idx As Integer = 0 To 9
                CnfgElcPrm.EMailServerName1(2 * idx) = (MBRdRegBuf(offst + &H4E + idx) And &HFF)
                CnfgElcPrm.EMailServerName1(2 * idx + 1) = (MBRdRegBuf(offst + &H4E + idx) >> 8) And &HFF
                CnfgElcPrm.EMailServerName2(2 * idx + 1) = (MBRdRegBuf(offst + &H59 + idx) And &HFF)
                CnfgElcPrm.EMailServerName2(2 * idx + 2) = (MBRdRegBuf(offst + &H59 + idx) >> 8) And &HFF

                CnfgElcPrm.EMailAccntName(2 * idx) = (MBRdRegBuf(offst + &H63 + idx) And &HFF)
                CnfgElcPrm.EMailAccntName(2 * idx + 1) = (MBRdRegBuf(offst + &H63 + idx) >> 8) And &HFF
                CnfgElcPrm.EMailPswrd(2 * idx + 1) = (MBRdRegBuf(offst + &H6E + idx) And &HFF)
                CnfgElcPrm.EMailPswrd(2 * idx + 2) = (MBRdRegBuf(offst + &H6E + idx) >> 8) And &HFF
            Next
            CnfgElcPrm.EMailServerName1(20) = (MBRdRegBuf(offst + &H58) And &HFF)
            CnfgElcPrm.EMailServerName2(0) = (MBRdRegBuf(offst + &H58) >> 8) And &HFF

            ' The low half of &H6D ends EMailAccntName at byte 20, and the high half starts
            ' EMailPswrd at byte 0.
            CnfgElcPrm.EMailAccntName(20) = (MBRdRegBuf(offst + &H6D) And &HFF)
            CnfgElcPrm.EMailPswrd(0) = (MBRdRegBuf(offst + &H6D) >> 8) And &HFF

            '' bit reg
            For idx As Integer = 0 To 7
                CnfgElcPrm.BitParam(idx) = MBRdRegBuf(offst + &H78 + idx)
            Next

            rslt = 1

            ' return result
            Return rslt
        Catch excep As Exception
            If False Then MsgBox("InitSetCnfgElcPrm() : ---> " & excep.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ' get config params EML prog params struct to reg buf wr
    Private Function InitGetCnfgElcPrm() As Byte
        ' Writes buffer words &H80..&HFF, so it leaves the offset-0 block built by the calibration
        ' or program functions alone.
        Try
            Dim rslt As Byte = 0
            Dim offst As Integer = &H80

            MBWrRegBuf(offst + &H0) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(offst + &H1) = 0

            ' check if there are config params
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                Return rslt
            End If

            ' double regs
            For idx As Integer = 0 To 15
                ' Each register occupies one word, matching the one-word reads in
                ' InitSetCnfgElcPrm.
                MBWrRegBuf(offst + &H2 + idx) = CType(CnfgElcPrm.DRegParam(idx), UInt16)
            Next

            ' single -> 60 words
            For idx As Integer = 0 To 59
                MBWrRegBuf(offst + &H12 + idx) = CType(CnfgElcPrm.SRegParam(idx), UInt16)
            Next

            For idx As Integer = 0 To 9
                ' Same low-byte-first packing as the program block, with the += adding each high
                ' byte into the word set on the line before.
                MBWrRegBuf(offst + &H4E + idx) = (CnfgElcPrm.EMailServerName1(2 * idx) And &HFFUI)
                MBWrRegBuf(offst + &H4E + idx) += ((CUShort(CnfgElcPrm.EMailServerName1(2 * idx + 1)) << 8) And &HFF00)
                MBWrRegBuf(offst + &H59 + idx) = (CnfgElcPrm.EMailServerName2(2 * idx + 1) And &HFFUI)
                MBWrRegBuf(offst + &H59 + idx) += ((CUShort(CnfgElcPrm.EMailServerName2(2 * idx + 2)) << 8) And &HFF00)

                MBWrRegBuf(offst + &H63 + idx) = (CnfgElcPrm.EMailAccntName(2 * idx) And &HFFUI)
                MBWrRegBuf(offst + &H63 + idx) += ((CUShort(CnfgElcPrm.EMailAccntName(2 * idx + 1)) << 8) And &HFF00)
                MBWrRegBuf(offst + &H6E + idx) = (CnfgElcPrm.EMailPswrd(2 * idx + 1) And &HFFUI)
                MBWrRegBuf(offst + &H6E + idx) += ((CUShort(CnfgElcPrm.EMailPswrd(2 * idx + 2)) << 8) And &HFF00)

            Next
            ' The split words &H58 and &H6D are filled after the loop, joining the tail of one
            ' string to the head of the next.
            MBWrRegBuf(offst + &H58) = (CnfgElcPrm.EMailServerName1(20) And &HFFUI)
            MBWrRegBuf(offst + &H58) += ((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00)

            MBWrRegBuf(offst + &H6D) = (CnfgElcPrm.EMailAccntName(20) And &HFFUI)
            MBWrRegBuf(offst + &H6D) += ((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00)

            '' bit reg
            For idx As Integer = 0 To 7
                MBWrRegBuf(offst + &H78 + idx) = CnfgElcPrm.BitParam(idx)
            Next

            Dim pswrd As UInt16 = &H0

            ' block params checksum (without the init mark and check sum words)
            For idx As Integer = 2 To 127
                ' Covers buffer words &H82..&HFF; the sum goes to slot 2.
                pswrd += (MBWrRegBuf(offst + idx) And &HFF) + (MBWrRegBuf(offst + idx) >> 8)
            Next
            ChckSumBuf(2) = pswrd

            rslt = 1

            ' return result
            Return rslt
        Catch excep As Exception
            If False Then MsgBox("InitGetCnfgElcPrm() : --->" & excep.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ' set config params eng prog params struct from reg buf rd
    Private Function InitSetCnfgEngPrm() As Byte
        ' The engine block, at base &H100, holds sixteen one-word registers, 102 single words and
        ' the bit words, with no string fields.
        Try
            Dim rslt As Byte = 0
            Dim offst As Integer = &H100

            CnfgEngPrm.BlockInitMark = MBRdRegBuf(offst + &H0)
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(offst + &H1)

            ' check if there are config params
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Return rslt

            ' double regs
            For idx As Integer = 0 To 15
                CnfgEngPrm.DRegParam(idx) = CType(MBRdRegBuf(offst + &H2 + idx), UInt16)
            Next

            ' single -> 102 words
            For idx As Integer = 0 To 101
                ' 102 words starting at &H12 end exactly at &H77, just below the bit words.
                CnfgEngPrm.SRegParam(idx) = CType(MBRdRegBuf(offst + &H12 + idx), UInt16)
            Next


            '' bit reg
            For idx As Integer = 0 To 7
                CnfgEngPrm.BitParam(idx) = MBRdRegBuf(offst + &H78 + idx)
            Next

            rslt = 1

            ' return result
            Return rslt
        Catch excep As Exception
            If False Then MsgBox("InitSetCnfgEngPrm() : ---> " & excep.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ' get config params eng prog params struct to reg buf wr
    Private Function InitGetCnfgEngPrm() As Byte
        ' Inverse of InitSetCnfgEngPrm over buffer words &H100..&H17F. Its checksum of words
        ' &H102..&H17F goes to ChckSumBuf(3), bounded by the same 64260.
        Try
            Dim rslt As Byte = 0
            Dim offst As Integer = &H100

            MBWrRegBuf(offst + &H0) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(offst + &H1) = 0

            ' check if there are config params
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then
                Return rslt
            End If

            ' double regs
            For idx As Integer = 0 To 15
                MBWrRegBuf(offst + &H2 + idx) = CType(CnfgEngPrm.DRegParam(idx), UInt16)
            Next

            ' single -> 102 words
            For idx As Integer = 0 To 101
                MBWrRegBuf(offst + &H12 + idx) = CType(CnfgEngPrm.SRegParam(idx), UInt16)
            Next

            '' bit reg
            For idx As Integer = 0 To 7
                MBWrRegBuf(offst + &H78 + idx) = CnfgEngPrm.BitParam(idx)
            Next

            Dim pswrd As UInt16 = &H0

            ' block params checksum (without the init mark and check sum words)
            For idx As Integer = 2 To 127
                pswrd += (MBWrRegBuf(offst + idx) And &HFF) + (MBWrRegBuf(offst + idx) >> 8)
            Next
            ChckSumBuf(3) = pswrd

            rslt = 1

            ' return result
            Return rslt
        Catch excep As Exception
            If False Then MsgBox("InitGetCnfgEngPrm() : ---> " & excep.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function


    ' set config params extr prog params struct from reg buf rd
    Private Function InitSetCnfgExtrPrm() As Byte
        ' Reads the block at base &H180: eight 32-bit values as in the calibration block, then 60
        ' single words, four 21-byte address strings packed like the electrical block, and two
        ' 16-byte wifi fields.
        Try
            Dim rslt As Byte = 0
            Dim offst As Integer = &H180

            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(offst + &H0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(offst + &H1)

            ' check if there are config params
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Return rslt

            ' double -> (2 * 8 * 16)
            For idx As Integer = 0 To 7
                ' Same high-word-first rebuild as the program block; indices 0..7 read block words
                ' 2..17.
                CnfgExtrPrm.DRegParam(idx) = CType(MBRdRegBuf(offst + &H2 + idx * 2) * &H10000UI + MBRdRegBuf(offst + &H3 + idx * 2), UInt32)
            Next

            ' single -> 60 words
            For idx As Integer = 0 To 59
                CnfgExtrPrm.SRegParam(idx) = CType(MBRdRegBuf(offst + &H12 + idx), UInt16)
            Next

            ' EMailAddress2a/2b use &H4E..&H62 and EMailAddress3a/3b use &H63..&H77. Each pair
            ' splits one middle word, &H58 or &H6D, between the last byte of the first string and
            ' the first byte of the second.
            For idx As Integer = 0 To 9
                CnfgExtrPrm.EMailAddress2a(2 * idx) = (MBRdRegBuf(offst + &H4E + idx) And &HFF)
                CnfgExtrPrm.EMailAddress2a(2 * idx + 1) = (MBRdRegBuf(offst + &H4E + idx) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress2b(2 * idx + 1) = (MBRdRegBuf(offst + &H59 + idx) And &HFF)
                CnfgExtrPrm.EMailAddress2b(2 * idx + 2) = (MBRdRegBuf(offst + &H59 + idx) >> 8) And &HFF

                CnfgExtrPrm.EMailAddress3a(2 * idx) = (MBRdRegBuf(offst + &H63 + idx) And &HFF)
                CnfgExtrPrm.EMailAddress3a(2 * idx + 1) = (MBRdRegBuf(offst + &H63 + idx) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress3b(2 * idx + 1) = (MBRdRegBuf(offst + &H6E + idx) And &HFF)
                CnfgExtrPrm.EMailAddress3b(2 * idx + 2) = (MBRdRegBuf(offst + &H6E + idx) >> 8) And &HFF
            Next
            CnfgExtrPrm.EMailAddress2a(20) = (MBRdRegBuf(offst + &H58) And &HFF)
            CnfgExtrPrm.EMailAddress2b(0) = (MBRdRegBuf(offst + &H58) >> 8) And &HFF

            CnfgExtrPrm.EMailAddress3a(20) = (MBRdRegBuf(offst + &H6D) And &HFF)
            CnfgExtrPrm.EMailAddress3b(0) = (MBRdRegBuf(offst + &H6D) >> 8) And &HFF

            ' wifi
            For idx As Integer = 0 To 7
                ' SSID bytes come from block words 2..9 and password bytes from words 10..17, two
                ' per word, low byte first, giving 16 bytes each. These are the same words decoded
                ' into DRegParam above.
                CnfgExtrPrm.WifiSSID(2 * idx) = (MBRdRegBuf(offst + 2 + idx) And &HFF)
                CnfgExtrPrm.WifiSSID(2 * idx + 1) = (MBRdRegBuf(offst + 2 + idx) >> 8) And &HFF
                CnfgExtrPrm.WifiPassword(2 * idx) = (MBRdRegBuf(offst + 8 + 2 + idx) And &HFF)
                CnfgExtrPrm.WifiPassword(2 * idx + 1) = (MBRdRegBuf(offst + 8 + 2 + idx) >> 8) And &HFF
            Next

            '' bit reg
            For idx As Integer = 0 To 7
                CnfgExtrPrm.BitParam(idx) = MBRdRegBuf(offst + &H78 + idx)
            Next

            rslt = 1

            ' return result
            Return rslt
        Catch excep As Exception
            If False Then MsgBox("InitSetCnfgExtrPrm() : ---> " & excep.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

End Class
End Namespace
