' Converts two blocks of configuration strings between the structures CnfgInStr2Prm and
' CnfgInStr3Prm and the register buffers MBRdRegBuf and MBWrRegBuf. Each block is 128 registers
' long, starting at 1536 or at 1664. A block begins with an initialization mark and a checksum
' register. Twelve 21-byte strings follow, packed two bytes per register with the low byte first,
' so each pair of strings fills 21 registers and shares one register at its boundary. The load
' routines copy registers into a structure, and the store routine copies a structure back into
' registers and keeps a byte checksum in ChckSumBuf. Each routine returns 1 when the block carries
' the &HAAAA mark and was converted, and 0 otherwise or on any exception.
Imports System
Imports System.Drawing.Drawing2D

Imports System.IO.Ports
Imports System.Windows.Forms.VisualStyles.VisualStyleElement

Imports System.Runtime.InteropServices
Imports System.Runtime.Remoting.Metadata.W3cXsd2001

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the second block as decoded strings DigIN13Str to DigIN24Str. InitSetCnfgInStr2Prm
    ''' fills it and InitGetCnfgInStr2Prm encodes it. Each string array needs at least 21 elements,
    ''' indices 0 to 20, or the conversion loops throw and return 0.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Holds the third block, strings DigIN25Str to DigIN36Str, with the same 21-element layout as
    ''' the second block. Only the load routine below fills it.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr

    ''' <summary>
    ''' Decodes registers 1536 to 1663 of MBRdRegBuf into CnfgInStr2Prm. Returns 1 on success and 0
    ''' on an unmarked block or an error.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Dim BaseAdr, cnt As Integer
        Dim DigCnt As Byte

        Try

            DigCnt = 0
            ' The block spans 128 registers, from 1536 to 1663. The third block starts right after
            ' it, at 1664.
            BaseAdr = 1536

            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(BaseAdr + 0)           ' Initialization mark
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(BaseAdr + 1)            ' Block check sum

            ' The mark and checksum are copied before this test. An unmarked block therefore
            ' updates those two fields but leaves the previous strings in place.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then Return DigCnt     ' Configuration block wasn't initialized

            ' Even-numbered strings take bytes 0 to 19 from ten registers, low byte then high
            ' byte. For example, with cnt = 3, register 1541 gives DigIN13Str(6) from its low byte
            ' and DigIN13Str(7) from its high byte.
            For cnt = 0 To 9
                CnfgInStr2Prm.DigIN13Str(2 * cnt) = MBRdRegBuf(BaseAdr + 2 + cnt) And &HFF
                CnfgInStr2Prm.DigIN13Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 2 + cnt) >> 8) And &HFF, Byte)
                ' Odd-numbered strings are shifted by one byte because their byte 0 sits in the
                ' shared register. With cnt = 3, register 1552 gives DigIN14Str(7) and
                ' DigIN14Str(8).
                CnfgInStr2Prm.DigIN14Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 13 + cnt) And &HFF
                CnfgInStr2Prm.DigIN14Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 13 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN15Str(2 * cnt) = MBRdRegBuf(BaseAdr + 23 + cnt) And &HFF
                CnfgInStr2Prm.DigIN15Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 23 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN16Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 34 + cnt) And &HFF
                CnfgInStr2Prm.DigIN16Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 34 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN17Str(2 * cnt) = MBRdRegBuf(BaseAdr + 44 + cnt) And &HFF
                CnfgInStr2Prm.DigIN17Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 44 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN18Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 55 + cnt) And &HFF
                CnfgInStr2Prm.DigIN18Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 55 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN19Str(2 * cnt) = MBRdRegBuf(BaseAdr + 65 + cnt) And &HFF
                CnfgInStr2Prm.DigIN19Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 65 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN20Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 76 + cnt) And &HFF
                CnfgInStr2Prm.DigIN20Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 76 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN21Str(2 * cnt) = MBRdRegBuf(BaseAdr + 86 + cnt) And &HFF
                CnfgInStr2Prm.DigIN21Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 86 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN22Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 97 + cnt) And &HFF
                CnfgInStr2Prm.DigIN22Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 97 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN23Str(2 * cnt) = MBRdRegBuf(BaseAdr + 107 + cnt) And &HFF
                CnfgInStr2Prm.DigIN23Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 107 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr2Prm.DigIN24Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 118 + cnt) And &HFF
                CnfgInStr2Prm.DigIN24Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 118 + cnt) >> 8) And &HFF, Byte)
            Next

            ' These six shared registers, at offsets 12, 33, 54, 75, 96 and 117, carry byte 20 of
            ' one string in the low half and byte 0 of the next string in the high half. Pairs
            ' therefore start 21 registers apart (2, 23, 44, 65, 86, 107), and the last pair ends
            ' exactly at offset 127.
            CnfgInStr2Prm.DigIN13Str(20) = MBRdRegBuf(BaseAdr + 12) And &HFF
            CnfgInStr2Prm.DigIN14Str(0) = CType((MBRdRegBuf(BaseAdr + 12) >> 8) And &HFF, Byte)
            CnfgInStr2Prm.DigIN15Str(20) = MBRdRegBuf(BaseAdr + 33) And &HFF
            CnfgInStr2Prm.DigIN16Str(0) = CType((MBRdRegBuf(BaseAdr + 33) >> 8) And &HFF, Byte)
            CnfgInStr2Prm.DigIN17Str(20) = MBRdRegBuf(BaseAdr + 54) And &HFF
            CnfgInStr2Prm.DigIN18Str(0) = CType((MBRdRegBuf(BaseAdr + 54) >> 8) And &HFF, Byte)
            CnfgInStr2Prm.DigIN19Str(20) = MBRdRegBuf(BaseAdr + 75) And &HFF
            CnfgInStr2Prm.DigIN20Str(0) = CType((MBRdRegBuf(BaseAdr + 75) >> 8) And &HFF, Byte)
            CnfgInStr2Prm.DigIN21Str(20) = MBRdRegBuf(BaseAdr + 96) And &HFF
            CnfgInStr2Prm.DigIN22Str(0) = CType((MBRdRegBuf(BaseAdr + 96) >> 8) And &HFF, Byte)
            CnfgInStr2Prm.DigIN23Str(20) = MBRdRegBuf(BaseAdr + 117) And &HFF
            CnfgInStr2Prm.DigIN24Str(0) = CType((MBRdRegBuf(BaseAdr + 117) >> 8) And &HFF, Byte)

            ' The returned 1 tells the caller that all twelve strings were refreshed from the
            ' registers.
            DigCnt = 1      ' Set configuration string

            Return DigCnt

        Catch ex As Exception
            ' Any exception, for example an array too short for the indices used, is reported only
            ' when MBDebug is set. It always yields 0, and the strings may be partly updated.
            If MBDebug = True Then MsgBox("InitSetCnfgInStr2Prm() : ---> " + ex.Message, _
                                          MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Encodes CnfgInStr2Prm into registers 1536 to 1663 of MBWrRegBuf using the same packing the
    ''' load routine decodes, so a load followed by a store reproduces the string bytes. It also
    ''' computes the block's byte checksum.
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte

        Dim DigCnt As Byte
        Dim BaseAdr, cnt As Integer
        Dim DiCheckSum As UInt16

        Try

            DigCnt = 0
            BaseAdr = 1536

            MBWrRegBuf(BaseAdr + 0) = CnfgInStr2Prm.BlockInitMark   ' Initialization mark
            ' The checksum register in the write buffer is always cleared. The computed sum is
            ' stored only in ChckSumBuf(13).
            MBWrRegBuf(BaseAdr + 1) = 0                             ' Block check sum

            ' When the structure is unmarked, only the mark and the zero checksum are written.
            ' Offsets 2 to 127 keep whatever they held before.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then           ' Configuration block wasn't initialized
                Return DigCnt
            End If

            For cnt = 0 To 9
                MBWrRegBuf(BaseAdr + 2 + cnt) = CnfgInStr2Prm.DigIN13Str(2 * cnt) And &HFF
                ' The low byte was just assigned with a zero high half, so adding the shifted byte
                ' here acts as a bitwise combine. For example, bytes &H41 and &H42 give &H4241.
                MBWrRegBuf(BaseAdr + 2 + cnt) += CType((CType(CnfgInStr2Prm.DigIN13Str(2 * cnt + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 13 + cnt) = CnfgInStr2Prm.DigIN14Str(2 * cnt + 1) And &HFF
                MBWrRegBuf(BaseAdr + 13 + cnt) += CType((CType(CnfgInStr2Prm.DigIN14Str(2 * cnt + 2), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 23 + cnt) = CnfgInStr2Prm.DigIN15Str(2 * cnt) And &HFF
                MBWrRegBuf(BaseAdr + 23 + cnt) += CType((CType(CnfgInStr2Prm.DigIN15Str(2 * cnt + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 34 + cnt) = CnfgInStr2Prm.DigIN16Str(2 * cnt + 1) And &HFF
                MBWrRegBuf(BaseAdr + 34 + cnt) += CType((CType(CnfgInStr2Prm.DigIN16Str(2 * cnt + 2), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 44 + cnt) = CnfgInStr2Prm.DigIN17Str(2 * cnt) And &HFF
                MBWrRegBuf(BaseAdr + 44 + cnt) += CType((CType(CnfgInStr2Prm.DigIN17Str(2 * cnt + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 55 + cnt) = CnfgInStr2Prm.DigIN18Str(2 * cnt + 1) And &HFF
                MBWrRegBuf(BaseAdr + 55 + cnt) += CType((CType(CnfgInStr2Prm.DigIN18Str(2 * cnt + 2), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 65 + cnt) = CnfgInStr2Prm.DigIN19Str(2 * cnt) And &HFF
                MBWrRegBuf(BaseAdr + 65 + cnt) += CType((CType(CnfgInStr2Prm.DigIN19Str(2 * cnt + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 76 + cnt) = CnfgInStr2Prm.DigIN20Str(2 * cnt + 1) And &HFF
                MBWrRegBuf(BaseAdr + 76 + cnt) += CType((CType(CnfgInStr2Prm.DigIN20Str(2 * cnt + 2), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 86 + cnt) = CnfgInStr2Prm.DigIN21Str(2 * cnt) And &HFF
                MBWrRegBuf(BaseAdr + 86 + cnt) += CType((CType(CnfgInStr2Prm.DigIN21Str(2 * cnt + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 97 + cnt) = CnfgInStr2Prm.DigIN22Str(2 * cnt + 1) And &HFF
                MBWrRegBuf(BaseAdr + 97 + cnt) += CType((CType(CnfgInStr2Prm.DigIN22Str(2 * cnt + 2), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 107 + cnt) = CnfgInStr2Prm.DigIN23Str(2 * cnt) And &HFF
                MBWrRegBuf(BaseAdr + 107 + cnt) += CType((CType(CnfgInStr2Prm.DigIN23Str(2 * cnt + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(BaseAdr + 118 + cnt) = CnfgInStr2Prm.DigIN24Str(2 * cnt + 1) And &HFF
                MBWrRegBuf(BaseAdr + 118 + cnt) += CType((CType(CnfgInStr2Prm.DigIN24Str(2 * cnt + 2), UInt16) << 8) And &HFF00, UInt16)
            Next

            ' Rebuilds the six shared registers, each from byte 20 of one string and byte 0 of the
            ' next. This mirrors the load routine.
            MBWrRegBuf(BaseAdr + 12) = CnfgInStr2Prm.DigIN13Str(20) And &HFF
            MBWrRegBuf(BaseAdr + 12) += CType((CType(CnfgInStr2Prm.DigIN14Str(0), UInt16) << 8) And &HFF00, UInt16)
            MBWrRegBuf(BaseAdr + 33) = CnfgInStr2Prm.DigIN15Str(20) And &HFF
            MBWrRegBuf(BaseAdr + 33) += CType((CType(CnfgInStr2Prm.DigIN16Str(0), UInt16) << 8) And &HFF00, UInt16)
            MBWrRegBuf(BaseAdr + 54) = CnfgInStr2Prm.DigIN17Str(20) And &HFF
            MBWrRegBuf(BaseAdr + 54) += CType((CType(CnfgInStr2Prm.DigIN18Str(0), UInt16) << 8) And &HFF00, UInt16)
            MBWrRegBuf(BaseAdr + 75) = CnfgInStr2Prm.DigIN19Str(20) And &HFF
            MBWrRegBuf(BaseAdr + 75) += CType((CType(CnfgInStr2Prm.DigIN20Str(0), UInt16) << 8) And &HFF00, UInt16)
            MBWrRegBuf(BaseAdr + 96) = CnfgInStr2Prm.DigIN21Str(20) And &HFF
            MBWrRegBuf(BaseAdr + 96) += CType((CType(CnfgInStr2Prm.DigIN22Str(0), UInt16) << 8) And &HFF00, UInt16)
            MBWrRegBuf(BaseAdr + 117) = CnfgInStr2Prm.DigIN23Str(20) And &HFF
            MBWrRegBuf(BaseAdr + 117) += CType((CType(CnfgInStr2Prm.DigIN24Str(0), UInt16) << 8) And &HFF00, UInt16)

            ' Sums both bytes of the 126 data registers, 252 bytes in total. The largest possible
            ' sum, 252 times 255, is 64260, so the UInt16 total cannot overflow. The mark and
            ' checksum registers are excluded.
            DiCheckSum = 0                          ' Get BlockCheckSum
            For cnt = 2 To 127
                DiCheckSum = DiCheckSum + (MBWrRegBuf(BaseAdr + cnt) And &HFF) + CType(MBWrRegBuf(BaseAdr + cnt) >> 8, UInt16)
            Next
            ' The checksum must be computed after every data register is written, because it reads
            ' back from MBWrRegBuf rather than from the structure.
            ChckSumBuf(13) = DiCheckSum

            DigCnt = 1      ' Set configuration string

            Return DigCnt

        Catch ex As Exception
            If MBDebug = True Then MsgBox("InitGetCnfgInStr2Prm() : ---> " + ex.Message, _
                                          MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Decodes registers 1664 to 1791 of MBRdRegBuf into CnfgInStr3Prm. It uses offsets and shared
    ''' registers identical to the second block.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte
        Dim BaseAdr, cnt As Integer
        Dim DigCnt As Byte

        Try

            DigCnt = 0
            ' The base is 1536 + 128, which places this block directly after the second one.
            BaseAdr = 1664

            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(BaseAdr + 0)           ' Initialization mark
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(BaseAdr + 1)            ' Block check sum

            ' As in the second block, an unmarked block copies only the mark and checksum fields,
            ' then returns 0.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then Return DigCnt     ' Configuration block wasn't initialized

            ' With cnt = 0, register 1666 fills DigIN25Str(0) and DigIN25Str(1), and register 1677
            ' fills DigIN26Str(1) and DigIN26Str(2).
            For cnt = 0 To 9
                CnfgInStr3Prm.DigIN25Str(2 * cnt) = MBRdRegBuf(BaseAdr + 2 + cnt) And &HFF
                CnfgInStr3Prm.DigIN25Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 2 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN26Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 13 + cnt) And &HFF
                CnfgInStr3Prm.DigIN26Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 13 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN27Str(2 * cnt) = MBRdRegBuf(BaseAdr + 23 + cnt) And &HFF
                CnfgInStr3Prm.DigIN27Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 23 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN28Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 34 + cnt) And &HFF
                CnfgInStr3Prm.DigIN28Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 34 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN29Str(2 * cnt) = MBRdRegBuf(BaseAdr + 44 + cnt) And &HFF
                CnfgInStr3Prm.DigIN29Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 44 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN30Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 55 + cnt) And &HFF
                CnfgInStr3Prm.DigIN30Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 55 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN31Str(2 * cnt) = MBRdRegBuf(BaseAdr + 65 + cnt) And &HFF
                CnfgInStr3Prm.DigIN31Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 65 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN32Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 76 + cnt) And &HFF
                CnfgInStr3Prm.DigIN32Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 76 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN33Str(2 * cnt) = MBRdRegBuf(BaseAdr + 86 + cnt) And &HFF
                CnfgInStr3Prm.DigIN33Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 86 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN34Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 97 + cnt) And &HFF
                CnfgInStr3Prm.DigIN34Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 97 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN35Str(2 * cnt) = MBRdRegBuf(BaseAdr + 107 + cnt) And &HFF
                CnfgInStr3Prm.DigIN35Str(2 * cnt + 1) = CType((MBRdRegBuf(BaseAdr + 107 + cnt) >> 8) And &HFF, Byte)
                CnfgInStr3Prm.DigIN36Str(2 * cnt + 1) = MBRdRegBuf(BaseAdr + 118 + cnt) And &HFF
                CnfgInStr3Prm.DigIN36Str(2 * cnt + 2) = CType((MBRdRegBuf(BaseAdr + 118 + cnt) >> 8) And &HFF, Byte)
            Next

            ' Register 1676 splits into DigIN25Str(20) in its low byte and DigIN26Str(0) in its
            ' high byte. The other five shared registers split the same way.
            CnfgInStr3Prm.DigIN25Str(20) = MBRdRegBuf(BaseAdr + 12) And &HFF
            CnfgInStr3Prm.DigIN26Str(0) = CType((MBRdRegBuf(BaseAdr + 12) >> 8) And &HFF, Byte)
            CnfgInStr3Prm.DigIN27Str(20) = MBRdRegBuf(BaseAdr + 33) And &HFF
            CnfgInStr3Prm.DigIN28Str(0) = CType((MBRdRegBuf(BaseAdr + 33) >> 8) And &HFF, Byte)
            CnfgInStr3Prm.DigIN29Str(20) = MBRdRegBuf(BaseAdr + 54) And &HFF
            CnfgInStr3Prm.DigIN30Str(0) = CType((MBRdRegBuf(BaseAdr + 54) >> 8) And &HFF, Byte)
            CnfgInStr3Prm.DigIN31Str(20) = MBRdRegBuf(BaseAdr + 75) And &HFF
            CnfgInStr3Prm.DigIN32Str(0) = CType((MBRdRegBuf(BaseAdr + 75) >> 8) And &HFF, Byte)
            CnfgInStr3Prm.DigIN33Str(20) = MBRdRegBuf(BaseAdr + 96) And &HFF
            CnfgInStr3Prm.DigIN34Str(0) = CType((MBRdRegBuf(BaseAdr + 96) >> 8) And &HFF, Byte)
            CnfgInStr3Prm.DigIN35Str(20) = MBRdRegBuf(BaseAdr + 117) And &HFF
            CnfgInStr3Prm.DigIN36Str(0) = CType((MBRdRegBuf(BaseAdr + 117) >> 8) And &HFF, Byte)

            DigCnt = 1      ' Set configuration string

            Return DigCnt

        Catch ex As Exception
            ' Errors are shown only in debug mode and always return 0. The structure may be left
            ' partly decoded.
            If MBDebug = True Then MsgBox("InitSetCnfgInStr3Prm() : ---> " + ex.Message, _
                                          MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

End Class
End Namespace
