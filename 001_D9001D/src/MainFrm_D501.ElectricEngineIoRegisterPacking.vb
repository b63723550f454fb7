' Moves four 128-register configuration blocks between the register buffers MBRdRegBuf and
' MBWrRegBuf and the structures CnfgElcPrm, CnfgEngPrm, CnfgExtrPrm and CnfgIOPrm, whose blocks
' start at registers 128, 256, 384 and 512. Each InitSet function unpacks MBRdRegBuf into its
' structure. Each InitGet function packs the structure into MBWrRegBuf and stores a byte-sum
' checksum of block registers 2 to 127 in ChckSumBuf(2) to ChckSumBuf(5). Register 0 of every
' block is an init mark, and unless it equals &HAAAA only the header is handled and 0 is returned.
' Text fields are byte arrays packed two bytes per register, low byte first; the functions return
' 1 on success and 0 on a bad mark or any exception.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports Microsoft.VisualBasic
Imports DTLogoUtl
Imports DK_MultiControls
Imports Microsoft.VisualBasic.PowerPacks
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form
#Region "варьируемые параметры контроллера"
    ''' <summary>
    ''' Structure that InitSetCnfgEngPrm fills from registers 256 to 383 and that InitGetCnfgEngPrm
    ''' writes back to the same registers.
    ''' </summary>
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr
#End Region
#Region "Инициализация считыванием конфигурации контроллера"

    ''' <summary>
    ''' Unpacks the block at register 128 into CnfgElcPrm. BlockChckSum is copied from register 1 as
    ''' it is; this function does not compare it with anything.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte
        Dim j, RegsOfst As Integer
        Dim RunRes As Byte = 0
        Try
            RegsOfst = 128
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(RegsOfst + 0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(RegsOfst + 1)
            ' Exit Try skips the assignment of 1, so a block without the &HAAAA mark returns 0.
            ' Only the two header fields change, and every other field keeps its previous value.
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then Exit Try
            For j = 0 To 15
                ' DRegParam takes registers 2 to 17 and SRegParam takes registers 18 to 77, one
                ' value per register.
                CnfgElcPrm.DRegParam(j) = MBRdRegBuf(RegsOfst + 2 + j)
            Next
            For j = 0 To 59
                CnfgElcPrm.SRegParam(j) = MBRdRegBuf(RegsOfst + 18 + j)
            Next
            ' Registers 78 to 87 hold EMailServerName1 bytes 0 to 19, and registers 89 to 98 hold
            ' EMailServerName2 bytes 1 to 20. Registers 99 to 108 and 110 to 119 hold the account
            ' name and the password in the same way. For example, at j = 3 register 209 (128 + 81)
            ' gives EMailServerName1(6) from its low byte and EMailServerName1(7) from its high
            ' byte.
            For j = 0 To 9
                CnfgElcPrm.EMailServerName1(2 * j) = CByte(MBRdRegBuf(RegsOfst + 78 + j) And &HFF)
                CnfgElcPrm.EMailServerName1(2 * j + 1) = CByte((MBRdRegBuf(RegsOfst + 78 + j) >> 8) And &HFF)
                CnfgElcPrm.EMailServerName2(2 * j + 1) = CByte(MBRdRegBuf(RegsOfst + 89 + j) And &HFF)
                CnfgElcPrm.EMailServerName2(2 * j + 2) = CByte((MBRdRegBuf(RegsOfst + 89 + j) >> 8) And &HFF)
                CnfgElcPrm.EMailAccntName(2 * j) = CByte(MBRdRegBuf(RegsOfst + 99 + j) And &HFF)
                CnfgElcPrm.EMailAccntName(2 * j + 1) = CByte((MBRdRegBuf(RegsOfst + 99 + j) >> 8) And &HFF)
                CnfgElcPrm.EMailPswrd(2 * j + 1) = CByte(MBRdRegBuf(RegsOfst + 110 + j) And &HFF)
                CnfgElcPrm.EMailPswrd(2 * j + 2) = CByte((MBRdRegBuf(RegsOfst + 110 + j) >> 8) And &HFF)
            Next
            ' Register 88 is split between two strings: its low byte ends EMailServerName1 and its
            ' high byte starts EMailServerName2. This lets two 21-byte strings fit in 21
            ' registers, and register 109 does the same for the account name and the password.
            CnfgElcPrm.EMailServerName1(20) = CByte(MBRdRegBuf(RegsOfst + 88) And &HFF)
            CnfgElcPrm.EMailServerName2(0) = CByte((MBRdRegBuf(RegsOfst + 88) >> 8) And &HFF)
            CnfgElcPrm.EMailAccntName(20) = CByte(MBRdRegBuf(RegsOfst + 109) And &HFF)
            CnfgElcPrm.EMailPswrd(0) = CByte((MBRdRegBuf(RegsOfst + 109) >> 8) And &HFF)

            ' BitParam fills registers 120 to 127, the last eight registers of the 128-register
            ' block.
            For j = 0 To 7
                CnfgElcPrm.BitParam(j) = MBRdRegBuf(RegsOfst + 120 + j)
            Next

            RunRes = &H1
        Catch ex As Exception
            RunRes = &H0
        End Try
        InitSetCnfgElcPrm = RunRes
    End Function

    ''' <summary>
    ''' Packs CnfgElcPrm into MBWrRegBuf with the same layout that InitSetCnfgElcPrm reads. It then
    ''' records the block checksum in ChckSumBuf(2).
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        Dim RunRes As Byte = 0
        Dim ChckSum As UShort
        Dim j, RegsOfst As Integer
        Try
            RegsOfst = 128
            MBWrRegBuf(RegsOfst + 0) = CnfgElcPrm.BlockInitMark
            ' The checksum register inside the block is written as 0. The sum computed below goes
            ' only to ChckSumBuf(2).
            MBWrRegBuf(RegsOfst + 1) = 0
            ' With a wrong mark only registers 128 and 129 are written. ChckSumBuf(2) keeps its
            ' previous value, and 0 is returned.
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then Exit Try

            For j = 0 To 15
                MBWrRegBuf(RegsOfst + 2 + j) = CnfgElcPrm.DRegParam(j)
            Next
            For j = 0 To 59
                MBWrRegBuf(RegsOfst + 18 + j) = CnfgElcPrm.SRegParam(j)
            Next

            For j = 0 To 9
                ' Each register is built from two bytes, low byte first, which is the reverse of
                ' the unpacking in InitSetCnfgElcPrm. For example, bytes &H41 and &H42 give the
                ' register value &H4241.
                MBWrRegBuf(RegsOfst + 78 + j) = CUShort(CnfgElcPrm.EMailServerName1(2 * j) And &HFF)
                MBWrRegBuf(RegsOfst + 78 + j) += CUShort(((CUShort(CnfgElcPrm.EMailServerName1(2 * j + 1)) << 8)) And &HFF00)

                MBWrRegBuf(RegsOfst + 89 + j) = CUShort(CnfgElcPrm.EMailServerName2(2 * j + 1) And &HFF)
                MBWrRegBuf(RegsOfst + 89 + j) += CUShort(((CUShort(CnfgElcPrm.EMailServerName2(2 * j + 2)) << 8)) And &HFF00)

                MBWrRegBuf(RegsOfst + 99 + j) = CUShort(CnfgElcPrm.EMailAccntName(2 * j) And &HFF)
                MBWrRegBuf(RegsOfst + 99 + j) += CUShort(((CUShort(CnfgElcPrm.EMailAccntName(2 * j + 1)) << 8)) And &HFF00)

                MBWrRegBuf(RegsOfst + 110 + j) = CUShort(CnfgElcPrm.EMailPswrd(2 * j + 1) And &HFF)
                MBWrRegBuf(RegsOfst + 110 + j) += CUShort(((CUShort(CnfgElcPrm.EMailPswrd(2 * j + 2)) << 8)) And &HFF00)
            Next
            ' These two statements rebuild the split registers 88 and 109 from the last byte of
            ' one string and the first byte of the next.
            MBWrRegBuf(RegsOfst + 88) = CUShort(CnfgElcPrm.EMailServerName1(20) And &HFF)
            MBWrRegBuf(RegsOfst + 88) += CUShort(((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8)) And &HFF00)
            MBWrRegBuf(RegsOfst + 109) = CUShort(CnfgElcPrm.EMailAccntName(20) And &HFF)
            MBWrRegBuf(RegsOfst + 109) += CUShort(((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8)) And &HFF00)

            For j = 0 To 7
                MBWrRegBuf(RegsOfst + 120 + j) = CnfgElcPrm.BitParam(j)
            Next

            ' Adds the low and high bytes of registers 2 to 127, which is 252 bytes. Even if every
            ' byte is &HFF the total is 64260, which still fits in a UShort, so the sum cannot
            ' overflow.
            ChckSum = 0
            For j = 2 To 127
                ChckSum += CUShort(MBWrRegBuf(RegsOfst + j) And &HFF) : ChckSum += CUShort((MBWrRegBuf(RegsOfst + j) >> 8) And &HFF)
            Next
            ChckSumBuf(2) = ChckSum
            RunRes = &H1
        Catch ex As Exception
            RunRes = &H0
        End Try
        InitGetCnfgElcPrm = RunRes
    End Function


    ''' <summary>
    ''' Unpacks the block at register 256 into CnfgEngPrm. DRegParam takes registers 2 to 17,
    ''' SRegParam takes 102 values in registers 18 to 119, and BitParam takes registers 120 to 127;
    ''' this block has no text fields.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        Dim j, RegsOfst As Integer
        Dim RunRes As Byte = 0
        Try
            RegsOfst = 256
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(RegsOfst + 0)
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(RegsOfst + 1)
            ' A block without the &HAAAA mark returns 0 and leaves every field except the header
            ' unchanged.
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Exit Try
            For j = 0 To 15
                CnfgEngPrm.DRegParam(j) = MBRdRegBuf(RegsOfst + 2 + j)
            Next
            For j = 0 To 101
                CnfgEngPrm.SRegParam(j) = MBRdRegBuf(RegsOfst + 18 + j)
            Next
            For j = 0 To 7
                CnfgEngPrm.BitParam(j) = MBRdRegBuf(RegsOfst + 120 + j)
            Next
            RunRes = &H1
        Catch ex As Exception
            RunRes = &H0
        End Try
        InitSetCnfgEngPrm = RunRes
    End Function

    ''' <summary>
    ''' Packs CnfgEngPrm into registers 256 to 383 with the same layout that InitSetCnfgEngPrm
    ''' reads. Register 257 is set to 0, and the byte sum is kept in ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        Dim RunRes As Byte = 0
        Dim ChckSum As UShort
        Dim j, RegsOfst As Integer
        Try
            RegsOfst = 256
            MBWrRegBuf(RegsOfst + 0) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(RegsOfst + 1) = 0
            ' With a wrong mark only the two header registers are written, and ChckSumBuf(3) is
            ' not updated.
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Exit Try
            For j = 0 To 15
                MBWrRegBuf(RegsOfst + 2 + j) = CnfgEngPrm.DRegParam(j)
            Next
            For j = 0 To 101
                MBWrRegBuf(RegsOfst + 18 + j) = CnfgEngPrm.SRegParam(j)
            Next
            For j = 0 To 7
                MBWrRegBuf(RegsOfst + 120 + j) = CnfgEngPrm.BitParam(j)
            Next

            ' Uses the same byte sum over registers 2 to 127 as the other blocks, so the 64260
            ' upper bound also applies here.
            ChckSum = 0
            For j = 2 To 127
                ChckSum += CUShort(MBWrRegBuf(RegsOfst + j) And &HFF) : ChckSum += CUShort((MBWrRegBuf(RegsOfst + j) >> 8) And &HFF)
            Next
            ChckSumBuf(3) = ChckSum
            RunRes = &H1
        Catch ex As Exception
            RunRes = &H0
        End Try
        InitGetCnfgEngPrm = RunRes
    End Function

    ''' <summary>
    ''' Unpacks the block at register 384 into CnfgExtrPrm. Its 32-bit DRegParam values come first,
    ''' then 60 SRegParam registers, four 21-byte address strings and BitParam.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        Dim j, RegsOfst As Integer
        Dim RunRes As Byte = 0
        Try
            RegsOfst = 384
            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(RegsOfst + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(RegsOfst + 1)
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Exit Try
            For j = 0 To 7
                ' Each DRegParam value spans two registers, high word first, and the 8 values use
                ' registers 2 to 17. Multiplying by &H10000UI keeps the arithmetic unsigned, so
                ' registers &H0001 and &H0002 give &H00010002, which is 65538.
                CnfgExtrPrm.DRegParam(j) = MBRdRegBuf(RegsOfst + 2 + j * 2) * &H10000UI + MBRdRegBuf(RegsOfst + 3 + j * 2)
            Next
            For j = 0 To 59
                CnfgExtrPrm.SRegParam(j) = MBRdRegBuf(RegsOfst + 18 + j)
            Next
            ' The address strings use the same register layout as the server, account and password
            ' fields of the block at 128. Registers 88 and 109 are again split between the end of
            ' one string and the start of the next.
            For j = 0 To 9
                CnfgExtrPrm.EMailAddress2a(2 * j) = CByte(MBRdRegBuf(RegsOfst + 78 + j) And &HFF)
                CnfgExtrPrm.EMailAddress2a(2 * j + 1) = CByte((MBRdRegBuf(RegsOfst + 78 + j) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress2b(2 * j + 1) = CByte(MBRdRegBuf(RegsOfst + 89 + j) And &HFF)
                CnfgExtrPrm.EMailAddress2b(2 * j + 2) = CByte((MBRdRegBuf(RegsOfst + 89 + j) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3a(2 * j) = CByte(MBRdRegBuf(RegsOfst + 99 + j) And &HFF)
                CnfgExtrPrm.EMailAddress3a(2 * j + 1) = CByte((MBRdRegBuf(RegsOfst + 99 + j) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3b(2 * j + 1) = CByte(MBRdRegBuf(RegsOfst + 110 + j) And &HFF)
                CnfgExtrPrm.EMailAddress3b(2 * j + 2) = CByte((MBRdRegBuf(RegsOfst + 110 + j) >> 8) And &HFF)
            Next
            CnfgExtrPrm.EMailAddress2a(20) = CByte(MBRdRegBuf(RegsOfst + 88) And &HFF)
            CnfgExtrPrm.EMailAddress2b(0) = CByte((MBRdRegBuf(RegsOfst + 88) >> 8) And &HFF)
            CnfgExtrPrm.EMailAddress3a(20) = CByte(MBRdRegBuf(RegsOfst + 109) And &HFF)
            CnfgExtrPrm.EMailAddress3b(0) = CByte((MBRdRegBuf(RegsOfst + 109) >> 8) And &HFF)

            For j = 0 To 7
                CnfgExtrPrm.BitParam(j) = MBRdRegBuf(RegsOfst + 120 + j)
            Next
            RunRes = &H1
        Catch ex As Exception
            RunRes = &H0
        End Try
        InitSetCnfgExtrPrm = RunRes
    End Function

    ''' <summary>
    ''' Packs CnfgExtrPrm into registers 384 to 511 and keeps the byte sum in ChckSumBuf(4). A wrong
    ''' mark writes only the header and returns 0.
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        Dim RunRes As Byte = 0
        Dim ChckSum As UShort
        Dim j, RegsOfst As Integer
        Try
            RegsOfst = 384
            MBWrRegBuf(RegsOfst + 0) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(RegsOfst + 1) = 0
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Exit Try
            For j = 0 To 7
                ' Splits each 32-bit value into its high and low 16-bit halves. This is the
                ' reverse of InitSetCnfgExtrPrm, so 65538 becomes &H0001 followed by &H0002.
                MBWrRegBuf(RegsOfst + 2 + j * 2) = CUShort((CnfgExtrPrm.DRegParam(j) >> 16) And &HFFFFUI)
                MBWrRegBuf(RegsOfst + 3 + j * 2) = CUShort((CnfgExtrPrm.DRegParam(j)) And &HFFFFUI)
            Next
            For j = 0 To 59
                MBWrRegBuf(RegsOfst + 18 + j) = CnfgExtrPrm.SRegParam(j)
            Next
            For j = 0 To 9
                MBWrRegBuf(RegsOfst + 78 + j) = CUShort(CnfgExtrPrm.EMailAddress2a(2 * j) And &HFF)
                MBWrRegBuf(RegsOfst + 78 + j) += CUShort(((CUShort(CnfgExtrPrm.EMailAddress2a(2 * j + 1)) << 8)) And &HFF00)

                MBWrRegBuf(RegsOfst + 89 + j) = CUShort(CnfgExtrPrm.EMailAddress2b(2 * j + 1) And &HFF)
                MBWrRegBuf(RegsOfst + 89 + j) += CUShort(((CUShort(CnfgExtrPrm.EMailAddress2b(2 * j + 2)) << 8)) And &HFF00)

                MBWrRegBuf(RegsOfst + 99 + j) = CUShort(CnfgExtrPrm.EMailAddress3a(2 * j) And &HFF)
                MBWrRegBuf(RegsOfst + 99 + j) += CUShort(((CUShort(CnfgExtrPrm.EMailAddress3a(2 * j + 1)) << 8)) And &HFF00)

                MBWrRegBuf(RegsOfst + 110 + j) = CUShort(CnfgExtrPrm.EMailAddress3b(2 * j + 1) And &HFF)
                MBWrRegBuf(RegsOfst + 110 + j) += CUShort(((CUShort(CnfgExtrPrm.EMailAddress3b(2 * j + 2)) << 8)) And &HFF00)
            Next
            ' These statements rebuild the split registers 88 and 109 from the neighbouring
            ' address strings.
            MBWrRegBuf(RegsOfst + 88) = CUShort(CnfgExtrPrm.EMailAddress2a(20) And &HFF)
            MBWrRegBuf(RegsOfst + 88) += CUShort(((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8)) And &HFF00)
            MBWrRegBuf(RegsOfst + 109) = CUShort(CnfgExtrPrm.EMailAddress3a(20) And &HFF)
            MBWrRegBuf(RegsOfst + 109) += CUShort(((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8)) And &HFF00)

            For j = 0 To 7
                MBWrRegBuf(RegsOfst + 120 + j) = CnfgExtrPrm.BitParam(j)
            Next

            ' The checksum covers the split 32-bit values as plain registers, so each one adds the
            ' four bytes of its two words.
            ChckSum = 0
            For j = 2 To 127
                ChckSum += CUShort(MBWrRegBuf(RegsOfst + j) And &HFF) : ChckSum += CUShort((MBWrRegBuf(RegsOfst + j) >> 8) And &HFF)
            Next
            ChckSumBuf(4) = ChckSum
            RunRes = &H1
        Catch ex As Exception
            RunRes = &H0
        End Try
        InitGetCnfgExtrPrm = RunRes
    End Function

    ''' <summary>
    ''' Unpacks the block at register 512 into CnfgIOPrm. DigINParam takes registers 2 to 45,
    ''' DigOUTParam takes 46 to 85 and LEDParam takes 86 to 93. Two 21-byte address strings follow
    ''' in registers 94 to 114, with register 104 split between them, and then APNNameExtn;
    ''' registers 123 to 127 are not read.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        Dim j, RegsOfst As Integer
        Dim RunRes As Byte = 0
        Try
            RegsOfst = 512
            CnfgIOPrm.BlockInitMark = MBRdRegBuf(RegsOfst + 0)
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(RegsOfst + 1)
            ' A block without the &HAAAA mark returns 0 and leaves every field except the header
            ' unchanged.
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then Exit Try
            For j = 0 To 43
                CnfgIOPrm.DigINParam(j) = MBRdRegBuf(RegsOfst + 2 + j)
            Next
            For j = 0 To 39
                CnfgIOPrm.DigOUTParam(j) = MBRdRegBuf(RegsOfst + 46 + j)
            Next
            For j = 0 To 7
                CnfgIOPrm.LEDParam(j) = MBRdRegBuf(RegsOfst + 86 + j)
            Next
            For j = 0 To 9
                CnfgIOPrm.EMailAddress1a(2 * j) = CByte(MBRdRegBuf(RegsOfst + 94 + j) And &HFF)
                CnfgIOPrm.EMailAddress1a(2 * j + 1) = CByte((MBRdRegBuf(RegsOfst + 94 + j) >> 8) And &HFF)
                CnfgIOPrm.EMailAddress1b(2 * j + 1) = CByte(MBRdRegBuf(RegsOfst + 105 + j) And &HFF)
                CnfgIOPrm.EMailAddress1b(2 * j + 2) = CByte((MBRdRegBuf(RegsOfst + 105 + j) >> 8) And &HFF)
            Next
            CnfgIOPrm.EMailAddress1a(20) = CByte(MBRdRegBuf(RegsOfst + 104) And &HFF)
            CnfgIOPrm.EMailAddress1b(0) = CByte((MBRdRegBuf(RegsOfst + 104) >> 8) And &HFF)

            ' APNNameExtn holds 16 bytes in registers 115 to 122, low byte first, and does not
            ' share any register.
            For j = 0 To 7
                CnfgIOPrm.APNNameExtn(2 * j) = CByte(MBRdRegBuf(RegsOfst + 115 + j) And &HFF)
                CnfgIOPrm.APNNameExtn(2 * j + 1) = CByte((MBRdRegBuf(RegsOfst + 115 + j) >> 8) And &HFF)
            Next

            RunRes = &H1
        Catch ex As Exception
            RunRes = &H0
        End Try
        InitSetCnfgIOPrm = RunRes
    End Function

    ''' <summary>
    ''' Packs CnfgIOPrm into registers 512 to 639 with the same layout that InitSetCnfgIOPrm reads.
    ''' The byte sum is kept in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte
        Dim RunRes As Byte = 0
        Dim ChckSum As UShort
        Dim j, RegsOfst As Integer
        Try
            RegsOfst = 512
            MBWrRegBuf(RegsOfst + 0) = CnfgIOPrm.BlockInitMark
            MBWrRegBuf(RegsOfst + 1) = 0
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then Exit Try
            For j = 0 To 43
                MBWrRegBuf(RegsOfst + 2 + j) = CnfgIOPrm.DigINParam(j)
            Next
            For j = 0 To 39
                MBWrRegBuf(RegsOfst + 46 + j) = CnfgIOPrm.DigOUTParam(j)
            Next
            For j = 0 To 7
                MBWrRegBuf(RegsOfst + 86 + j) = CnfgIOPrm.LEDParam(j)
            Next
            For j = 0 To 9
                MBWrRegBuf(RegsOfst + 94 + j) = CUShort(CnfgIOPrm.EMailAddress1a(2 * j) And &HFF)
                MBWrRegBuf(RegsOfst + 94 + j) += CUShort(((CUShort(CnfgIOPrm.EMailAddress1a(2 * j + 1)) << 8)) And &HFF00)

                MBWrRegBuf(RegsOfst + 105 + j) = CUShort(CnfgIOPrm.EMailAddress1b(2 * j + 1) And &HFF)
                MBWrRegBuf(RegsOfst + 105 + j) += CUShort(((CUShort(CnfgIOPrm.EMailAddress1b(2 * j + 2)) << 8)) And &HFF00)
            Next
            ' Register 104 gets the last byte of EMailAddress1a in its low half and the first byte
            ' of EMailAddress1b in its high half.
            MBWrRegBuf(RegsOfst + 104) = CUShort(CnfgIOPrm.EMailAddress1a(20) And &HFF)
            MBWrRegBuf(RegsOfst + 104) += CUShort(((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8)) And &HFF00)

            For j = 0 To 7
                MBWrRegBuf(RegsOfst + 115 + j) = CUShort(CnfgIOPrm.APNNameExtn(2 * j) And &HFF)
                MBWrRegBuf(RegsOfst + 115 + j) += CUShort(((CUShort(CnfgIOPrm.APNNameExtn(2 * j + 1)) << 8)) And &HFF00)
            Next

            ' This function does not write registers 123 to 127 of this block, so whatever
            ' MBWrRegBuf already holds there is included in ChckSumBuf(5).
            ChckSum = 0
            For j = 2 To 127
                ChckSum += CUShort(MBWrRegBuf(RegsOfst + j) And &HFF) : ChckSum += CUShort((MBWrRegBuf(RegsOfst + j) >> 8) And &HFF)
            Next
            ChckSumBuf(5) = ChckSum
            RunRes = &H1
        Catch ex As Exception
            RunRes = &H0
        End Try
        InitGetCnfgIOPrm = RunRes
    End Function

#End Region

End Class
End Namespace
