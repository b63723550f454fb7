' Maps four fixed 128-register configuration blocks between the shared register buffers and the
' form's configuration structures: program parameters at offset 0, electrical at 128, engine at
' 256 and the extra block at 384. Each InitSet function copies one block out of MBRdRegBuf into
' its structure. Each InitGet function copies a structure back into MBWrRegBuf and stores a
' byte-sum checksum for that block in ChckSumBuf. Both directions stop after the two header
' registers unless the block's init mark equals &HAAAA, and they return 1 only when the whole
' block was transferred. MBRdRegBuf must be filled before an InitSet call, and a block of
' MBWrRegBuf holds current data only after its matching InitGet call.
Option Strict Off
Option Explicit On

Imports System.IO.Ports


Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits Form

    ''' <summary>
    ''' Engine parameter block, filled from registers 256 to 383 by InitSetCnfgEngPrm and written
    ''' back by InitGetCnfgEngPrm.
    ''' </summary>
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

    ''' <summary>
    ''' Per-block checksums set by the InitGet functions at indices 1 to 4 (program, electrical,
    ''' engine, extra). It must be allocated with at least five elements; otherwise the store
    ''' throws, the exception is caught, and that InitGet returns 0.
    ''' </summary>
    Private ChckSumBuf() As UShort


    ''' <summary>
    ''' Reads registers 0..127 into CnfgPrgPrm. Layout: 0 init mark, 1 checksum, 2..7 three 32-bit D
    ''' values, 8..17 ten W values, 18..77 sixty S values, 78..98 two 21-byte server address
    ''' strings, 99..119 two 21-byte SNTP address strings, and 120..127 eight bit words. Returns 1
    ''' after a full copy; returns 0 when the mark is not &amp;HAAAA, leaving every field after the
    ''' header as it was.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte
        Dim i, StartOffset As Integer
        Dim MBInitSts As Byte

        Try
            'Clear Init Status
            MBInitSts = 0

            StartOffset = 0

            'Read Program Parameters from MBRdRegBuf to local buffer
            '-------------------------------------------------------

            'Common Header
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(StartOffset + 0)
            ' The stored checksum is only copied here; nothing in this function compares it with
            ' the block contents.
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(StartOffset + 1)

            'If not initialized then exit function
            If (CnfgPrgPrm.BlockInitMark <> &HAAAA) Then Return MBInitSts

            'Type D
            For i = 0 To 2
                ' Each D value spans two registers, high word first: registers &H0001 and &H2345
                ' give 1 * 65536 + &H2345 = 74565. The UI suffix keeps the product in UInteger, so
                ' a high word up to &HFFFF still fits.
                CnfgPrgPrm.DRegParam(i) = MBRdRegBuf(StartOffset + 2 + i * 2) * 65536UI + MBRdRegBuf(StartOffset + 3 + i * 2)
            Next

            'Type W
            For i = 0 To 9
                ' W values take one register each, directly after the six D registers.
                CnfgPrgPrm.WRegParam(i) = MBRdRegBuf(StartOffset + 8 + i)
            Next

            'Type S
            For i = 0 To 59
                ' Sixty S values fill registers 18 to 77, and the string area starts at 78.
                CnfgPrgPrm.SRegParam(i) = MBRdRegBuf(StartOffset + 18 + i)
            Next

            'IP Addresses
            For i = 0 To 9
                ' Strings are packed two bytes per register, low byte first: register 78 + i
                ' carries bytes 2i and 2i+1, so registers 78..87 cover bytes 0..19 of the first
                ' address.
                CnfgPrgPrm.RbwSrvrAddr1(2 * i) = CByte(MBRdRegBuf(StartOffset + 78 + i) And &HFFS)
                CnfgPrgPrm.RbwSrvrAddr1(2 * i + 1) = CByte((MBRdRegBuf(StartOffset + 78 + i) >> 8) And &HFFS)

                ' The second address is shifted by one byte. Register 89 + i carries its bytes
                ' 2i+1 and 2i+2, because its byte 0 sits in the high half of register 88.
                CnfgPrgPrm.RbwSrvrAddr2(2 * i + 1) = CByte(MBRdRegBuf(StartOffset + 89 + i) And &HFFS)
                CnfgPrgPrm.RbwSrvrAddr2(2 * i + 2) = CByte((MBRdRegBuf(StartOffset + 89 + i) >> 8) And &HFFS)
            Next
            ' Register 88 straddles both strings: a value of &H1234 gives RbwSrvrAddr1(20) = &H34
            ' and RbwSrvrAddr2(0) = &H12. Each address therefore holds 21 bytes, and the pair
            ' fills 21 registers.
            CnfgPrgPrm.RbwSrvrAddr1(20) = CByte(MBRdRegBuf(StartOffset + 88) And &HFFS)
            CnfgPrgPrm.RbwSrvrAddr2(0) = CByte((MBRdRegBuf(StartOffset + 88) >> 8) And &HFFS)

            For i = 0 To 9
                ' The SNTP addresses use the same 21-byte split, in registers 99 to 119, with
                ' register 109 shared between them.
                CnfgPrgPrm.SNTPAddr1(2 * i) = CByte(MBRdRegBuf(StartOffset + 99 + i) And &HFFS)
                CnfgPrgPrm.SNTPAddr1(2 * i + 1) = CByte((MBRdRegBuf(StartOffset + 99 + i) >> 8) And &HFFS)

                CnfgPrgPrm.SNTPAddr2(2 * i + 1) = CByte(MBRdRegBuf(StartOffset + 110 + i) And &HFFS)
                CnfgPrgPrm.SNTPAddr2(2 * i + 2) = CByte((MBRdRegBuf(StartOffset + 110 + i) >> 8) And &HFFS)
            Next
            CnfgPrgPrm.SNTPAddr1(20) = CByte(MBRdRegBuf(StartOffset + 109) And &HFFS)
            CnfgPrgPrm.SNTPAddr2(0) = CByte((MBRdRegBuf(StartOffset + 109) >> 8) And &HFFS)

            'Type X
            For i = 0 To 7
                ' Eight bit-parameter words end the block at register 127.
                CnfgPrgPrm.BitParam(i) = MBRdRegBuf(StartOffset + 120 + i)
            Next

            'Success
            MBInitSts = 1

            'Status
            Return MBInitSts

        Catch ex As Exception
            ' Any exception, for example from a buffer or structure array shorter than the offsets
            ' used, yields 0. A caller cannot tell that result from an unset init mark.
            If False Then
                MsgBox("InitSetCnfgPrgPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Writes CnfgPrgPrm into registers 0..127 of MBWrRegBuf using the same layout that
    ''' InitSetCnfgPrgPrm reads, then stores the byte sum of registers 2..127 in ChckSumBuf(1). When
    ''' the mark is not &amp;HAAAA, only registers 0 and 1 are written: the rest of the block keeps
    ''' whatever MBWrRegBuf held, and ChckSumBuf(1) is left unchanged.
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Dim i, StartOffset As Integer
        Dim MBInitSts As Byte
        Dim ChckSum As UShort

        Try
            'Clear Init Status
            MBInitSts = 0

            StartOffset = 0

            'Write Program Parameters from local buffer to MBWrRegBuf
            '--------------------------------------------------------

            'Common Header
            MBWrRegBuf(StartOffset + 0) = CnfgPrgPrm.BlockInitMark
            ' The checksum register goes out as 0; the computed sum is kept in ChckSumBuf instead
            ' of being placed in the block.
            MBWrRegBuf(StartOffset + 1) = 0

            'If not initialized then exit function
            If (CnfgPrgPrm.BlockInitMark <> &HAAAA) Then Return MBInitSts

            'Type D
            For i = 0 To 2
                ' In Visual Basic, >> binds tighter than And, so this is (value >> 16) And &HFFFF.
                ' The value 74565 splits into 1 here and 9029 (&H2345) in the next register,
                ' reversing the combination on the read side.
                MBWrRegBuf(StartOffset + 2 + i * 2) = CnfgPrgPrm.DRegParam(i) >> 16 And UShort.MaxValue
                MBWrRegBuf(StartOffset + 3 + i * 2) = CnfgPrgPrm.DRegParam(i) And UShort.MaxValue
            Next

            'Type W
            For i = 0 To 9
                MBWrRegBuf(StartOffset + 8 + i) = CnfgPrgPrm.WRegParam(i)
            Next

            'Type S
            For i = 0 To 59
                MBWrRegBuf(StartOffset + 18 + i) = CnfgPrgPrm.SRegParam(i)
            Next

            'IP Addresses
            For i = 0 To 9
                ' The low byte is stored first and the high byte added. The masks &HFF and &HFF00
                ' do not overlap, so the addition acts like a bitwise Or.
                MBWrRegBuf(StartOffset + 78 + i) = CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * i) And &HFF)
                MBWrRegBuf(StartOffset + 78 + i) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(StartOffset + 89 + i) = CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * i + 1) And &HFF)
                MBWrRegBuf(StartOffset + 89 + i) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * i + 2)) << 8) And &HFF00)
            Next
            ' Register 88 again joins the last byte of the first address with the first byte of
            ' the second, mirroring the read side.
            MBWrRegBuf(StartOffset + 88) = CUShort(CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF)
            MBWrRegBuf(StartOffset + 88) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00)

            For i = 0 To 9
                MBWrRegBuf(StartOffset + 99 + i) = CUShort(CnfgPrgPrm.SNTPAddr1(2 * i) And &HFF)
                MBWrRegBuf(StartOffset + 99 + i) += CUShort((CUShort(CnfgPrgPrm.SNTPAddr1(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(StartOffset + 110 + i) = CUShort(CnfgPrgPrm.SNTPAddr2(2 * i + 1) And &HFF)
                MBWrRegBuf(StartOffset + 110 + i) += CUShort((CUShort(CnfgPrgPrm.SNTPAddr2(2 * i + 2)) << 8) And &HFF00)
            Next
            MBWrRegBuf(StartOffset + 109) = CUShort(CnfgPrgPrm.SNTPAddr1(20) And &HFF)
            MBWrRegBuf(StartOffset + 109) += CUShort((CUShort(CnfgPrgPrm.SNTPAddr2(0)) << 8) And &HFF00)

            'Type X
            For i = 0 To 7
                MBWrRegBuf(StartOffset + 120 + i) = CnfgPrgPrm.BitParam(i)
            Next

            'Calculate ChckSum
            ChckSum = 0
            ' The sum skips the init mark and the checksum register and runs over the 126 data
            ' registers.
            For i = 2 To 127
                ' Each register contributes its low and high byte separately, so a register
                ' holding &H0102 adds 2 + 1 = 3. The largest possible total is 126 * (255 + 255) =
                ' 64260, which is below 65535, so the UShort accumulator cannot overflow.
                ChckSum = ChckSum + (MBWrRegBuf(StartOffset + i) And &HFFS) + (MBWrRegBuf(StartOffset + i) >> 8)
            Next

            ' Index 1 belongs to the program block; the other InitGet functions use indices 2 to
            ' 4.
            ChckSumBuf(1) = ChckSum

            'Success
            MBInitSts = 1

            'Status
            Return MBInitSts

        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgPrgPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads registers 128..255 into CnfgElcPrm. Unlike the program block, the D values here are
    ''' sixteen single registers (2..17), and there is no W section. Registers 78..119 hold four
    ''' 21-byte strings (two email server names, the account name and the password), using the same
    ''' shifted packing as the address strings.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte
        Dim i, StartOffset As Integer
        Dim MBInitSts As Byte

        Try
            'Clear Init Status
            MBInitSts = 0

            StartOffset = 128

            'Read Program Parameters from MBRdRegBuf to local buffer
            '-------------------------------------------------------

            'Common Header
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(StartOffset + 0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(StartOffset + 1)

            'If not initialized then exit function
            If (CnfgElcPrm.BlockInitMark <> &HAAAA) Then Return MBInitSts

            'Type D
            For i = 0 To 15
                ' One register per D value, so buffer registers 130 to 145 map to DRegParam(0) to
                ' DRegParam(15).
                CnfgElcPrm.DRegParam(i) = MBRdRegBuf(StartOffset + 2 + i)
            Next

            'Type S
            For i = 0 To 59
                CnfgElcPrm.SRegParam(i) = MBRdRegBuf(StartOffset + 18 + i)
            Next

            'Email Address
            For i = 0 To 9
                ' Server name 1 and the account name start on a register boundary, with even bytes
                ' in the low half. Server name 2 and the password start in the high half of
                ' registers 88 and 109, so their indices are shifted by one.
                CnfgElcPrm.EMailServerName1(2 * i) = CByte(MBRdRegBuf(StartOffset + 78 + i) And &HFFS)
                CnfgElcPrm.EMailServerName1(2 * i + 1) = CByte((MBRdRegBuf(StartOffset + 78 + i) >> 8) And &HFFS)

                CnfgElcPrm.EMailServerName2(2 * i + 1) = CByte(MBRdRegBuf(StartOffset + 89 + i) And &HFFS)
                CnfgElcPrm.EMailServerName2(2 * i + 2) = CByte((MBRdRegBuf(StartOffset + 89 + i) >> 8) And &HFFS)

                CnfgElcPrm.EMailAccntName(2 * i) = CByte(MBRdRegBuf(StartOffset + 99 + i) And &HFFS)
                CnfgElcPrm.EMailAccntName(2 * i + 1) = CByte((MBRdRegBuf(StartOffset + 99 + i) >> 8) And &HFFS)

                CnfgElcPrm.EMailPswrd(2 * i + 1) = CByte(MBRdRegBuf(StartOffset + 110 + i) And &HFFS)
                CnfgElcPrm.EMailPswrd(2 * i + 2) = CByte((MBRdRegBuf(StartOffset + 110 + i) >> 8) And &HFFS)

            Next
            ' Registers 88 and 109 each hold the closing byte of one string in the low half and
            ' the opening byte of the next string in the high half.
            CnfgElcPrm.EMailServerName1(20) = CByte(MBRdRegBuf(StartOffset + 88) And &HFFS)
            CnfgElcPrm.EMailServerName2(0) = CByte((MBRdRegBuf(StartOffset + 88) >> 8) And &HFFS)

            CnfgElcPrm.EMailAccntName(20) = CByte(MBRdRegBuf(StartOffset + 109) And &HFFS)
            CnfgElcPrm.EMailPswrd(0) = CByte((MBRdRegBuf(StartOffset + 109) >> 8) And &HFFS)

            'Type X
            For i = 0 To 7
                CnfgElcPrm.BitParam(i) = MBRdRegBuf(StartOffset + 120 + i)
            Next

            'Success
            MBInitSts = 1

            'Status
            Return MBInitSts

        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgElcPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Writes CnfgElcPrm into registers 128..255 of MBWrRegBuf and stores the checksum in
    ''' ChckSumBuf(2). The loops index relative to StartOffset, so the checksum covers buffer
    ''' registers 130..255.
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        Dim i, StartOffset As Integer
        Dim MBInitSts As Byte
        Dim ChckSum As UShort

        Try
            'Clear Init Status
            MBInitSts = 0

            StartOffset = 128

            'Write Program Parameters from local buffer to MBWrRegBuf
            '--------------------------------------------------------

            'Common Header
            MBWrRegBuf(StartOffset + 0) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(StartOffset + 1) = 0

            'If not initialized then exit function
            If (CnfgElcPrm.BlockInitMark <> &HAAAA) Then Return MBInitSts

            'Type D
            For i = 0 To 15
                MBWrRegBuf(StartOffset + 2 + i) = CnfgElcPrm.DRegParam(i)
            Next

            'Type S
            For i = 0 To 59
                MBWrRegBuf(StartOffset + 18 + i) = CnfgElcPrm.SRegParam(i)
            Next

            'Email Address
            For i = 0 To 9
                ' This uses the same packing as the program block, with the low byte from the even
                ' index and the high byte from the odd one. For server name 2 and the password,
                ' the bytes written are 2i+1 and 2i+2.
                MBWrRegBuf(StartOffset + 78 + i) = CUShort(CnfgElcPrm.EMailServerName1(2 * i) And &HFF)
                MBWrRegBuf(StartOffset + 78 + i) += CUShort((CUShort(CnfgElcPrm.EMailServerName1(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(StartOffset + 89 + i) = CUShort(CnfgElcPrm.EMailServerName2(2 * i + 1) And &HFF)
                MBWrRegBuf(StartOffset + 89 + i) += CUShort((CUShort(CnfgElcPrm.EMailServerName2(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(StartOffset + 99 + i) = CUShort(CnfgElcPrm.EMailAccntName(2 * i) And &HFF)
                MBWrRegBuf(StartOffset + 99 + i) += CUShort((CUShort(CnfgElcPrm.EMailAccntName(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(StartOffset + 110 + i) = CUShort(CnfgElcPrm.EMailPswrd(2 * i + 1) And &HFF)
                MBWrRegBuf(StartOffset + 110 + i) += CUShort((CUShort(CnfgElcPrm.EMailPswrd(2 * i + 2)) << 8) And &HFF00)
            Next
            MBWrRegBuf(StartOffset + 88) = CUShort(CnfgElcPrm.EMailServerName1(20) And &HFF)
            MBWrRegBuf(StartOffset + 88) += CUShort((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00)

            MBWrRegBuf(StartOffset + 109) = CUShort(CnfgElcPrm.EMailAccntName(20) And &HFF)
            MBWrRegBuf(StartOffset + 109) += CUShort((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00)

            'Type X
            For i = 0 To 7
                MBWrRegBuf(StartOffset + 120 + i) = CnfgElcPrm.BitParam(i)
            Next

            'Calculate ChckSum
            ChckSum = 0
            ' This is the same 126-register byte sum as in the program block, so the same 64260
            ' maximum keeps it within UShort.
            For i = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(StartOffset + i) And &HFFS) + (MBWrRegBuf(StartOffset + i) >> 8)
            Next

            ChckSumBuf(2) = ChckSum

            'Success
            MBInitSts = 1

            'Status
            Return MBInitSts

        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgElcPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads registers 256..383 into CnfgEngPrm. This block has no strings: sixteen single-register
    ''' D values at 2..17, 102 S values filling 18..119, and the usual eight bit words at 120..127.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        Dim i, StartOffset As Integer
        Dim MBInitSts As Byte

        Try
            'Clear Init Status
            MBInitSts = 0

            StartOffset = 256

            'Read Program Parameters from MBRdRegBuf to local buffer
            '-------------------------------------------------------

            'Common Header
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(StartOffset + 0)
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(StartOffset + 1)

            'If not initialized then exit function
            If (CnfgEngPrm.BlockInitMark <> &HAAAA) Then Return MBInitSts

            'Type D
            For i = 0 To 15
                CnfgEngPrm.DRegParam(i) = MBRdRegBuf(StartOffset + 2 + i)
            Next

            'Type S
            For i = 0 To 101
                ' The 102 S values reach register 119 (18 + 101), ending directly where the bit
                ' words begin.
                CnfgEngPrm.SRegParam(i) = MBRdRegBuf(StartOffset + 18 + i)
            Next

            'Type X
            For i = 0 To 7
                CnfgEngPrm.BitParam(i) = MBRdRegBuf(StartOffset + 120 + i)
            Next

            'Success
            MBInitSts = 1

            'Status
            Return MBInitSts

        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


    ''' <summary>
    ''' Writes CnfgEngPrm into registers 256..383 of MBWrRegBuf and stores the block checksum in
    ''' ChckSumBuf(3). When the mark is unset, it returns 0 without computing the checksum.
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        Dim i, StartOffset As Integer
        Dim MBInitSts As Byte
        Dim ChckSum As UShort

        Try
            'Clear Init Status
            MBInitSts = 0

            StartOffset = 256

            'Write Program Parameters from local buffer to MBWrRegBuf
            '--------------------------------------------------------

            'Common Header
            MBWrRegBuf(StartOffset + 0) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(StartOffset + 1) = 0

            'If not initialized then exit function
            If (CnfgEngPrm.BlockInitMark <> &HAAAA) Then Return MBInitSts

            'Type D
            For i = 0 To 15
                MBWrRegBuf(StartOffset + 2 + i) = CnfgEngPrm.DRegParam(i)
            Next

            'Type S
            For i = 0 To 101
                ' The S values cover the same 18..119 range that the other blocks split between S
                ' values and strings.
                MBWrRegBuf(StartOffset + 18 + i) = CnfgEngPrm.SRegParam(i)
            Next

            'Type X
            For i = 0 To 7
                MBWrRegBuf(StartOffset + 120 + i) = CnfgEngPrm.BitParam(i)
            Next

            'Calculate ChckSum
            ChckSum = 0
            For i = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(StartOffset + i) And &HFFS) + (MBWrRegBuf(StartOffset + i) >> 8)
            Next

            ' Index 3 is the engine block's slot.
            ChckSumBuf(3) = ChckSum

            'Success
            MBInitSts = 1

            'Status
            Return MBInitSts

        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Reads registers 384..511 into CnfgExtrPrm. The D values are eight 32-bit pairs filling
    ''' 2..17, high word first as in the program block. Registers 78..119 carry four 21-byte email
    ''' address strings in the shifted packing, with registers 88 and 109 shared between the a and b
    ''' halves.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        Dim i, StartOffset As Integer
        Dim MBInitSts As Byte

        Try
            'Clear Init Status
            MBInitSts = 0

            StartOffset = 384

            'Read Program Parameters from MBRdRegBuf to local buffer
            '-------------------------------------------------------

            'Common Header
            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(StartOffset + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(StartOffset + 1)

            'If not initialized then exit function
            If (CnfgExtrPrm.BlockInitMark <> &HAAAA) Then Return MBInitSts

            'Type D
            For i = 0 To 7
                ' Pair i sits at registers 2+2i and 3+2i, so i = 7 uses registers 16 and 17, the
                ' last ones before the S section.
                CnfgExtrPrm.DRegParam(i) = MBRdRegBuf(StartOffset + 2 + i * 2) * 65536UI + MBRdRegBuf(StartOffset + 3 + i * 2)
            Next

            'Type S
            For i = 0 To 59
                CnfgExtrPrm.SRegParam(i) = MBRdRegBuf(StartOffset + 18 + i)
            Next

            'Email Address
            For i = 0 To 9
                CnfgExtrPrm.EMailAddress2a(2 * i) = CByte(MBRdRegBuf(StartOffset + 78 + i) And &HFFS)
                CnfgExtrPrm.EMailAddress2a(2 * i + 1) = CByte((MBRdRegBuf(StartOffset + 78 + i) >> 8) And &HFFS)

                CnfgExtrPrm.EMailAddress2b(2 * i + 1) = CByte(MBRdRegBuf(StartOffset + 89 + i) And &HFFS)
                CnfgExtrPrm.EMailAddress2b(2 * i + 2) = CByte((MBRdRegBuf(StartOffset + 89 + i) >> 8) And &HFFS)

                CnfgExtrPrm.EMailAddress3a(2 * i) = CByte(MBRdRegBuf(StartOffset + 99 + i) And &HFFS)
                CnfgExtrPrm.EMailAddress3a(2 * i + 1) = CByte((MBRdRegBuf(StartOffset + 99 + i) >> 8) And &HFFS)

                CnfgExtrPrm.EMailAddress3b(2 * i + 1) = CByte(MBRdRegBuf(StartOffset + 110 + i) And &HFFS)
                CnfgExtrPrm.EMailAddress3b(2 * i + 2) = CByte((MBRdRegBuf(StartOffset + 110 + i) >> 8) And &HFFS)

            Next
            CnfgExtrPrm.EMailAddress2a(20) = CByte(MBRdRegBuf(StartOffset + 88) And &HFFS)
            CnfgExtrPrm.EMailAddress2b(0) = CByte((MBRdRegBuf(StartOffset + 88) >> 8) And &HFFS)

            CnfgExtrPrm.EMailAddress3a(20) = CByte(MBRdRegBuf(StartOffset + 109) And &HFFS)
            CnfgExtrPrm.EMailAddress3b(0) = CByte((MBRdRegBuf(StartOffset + 109) >> 8) And &HFFS)

            'Type X
            For i = 0 To 7
                CnfgExtrPrm.BitParam(i) = MBRdRegBuf(StartOffset + 120 + i)
            Next

            'Success
            MBInitSts = 1

            'Status
            Return MBInitSts

        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Writes CnfgExtrPrm into registers 384..511 of MBWrRegBuf and stores the checksum in
    ''' ChckSumBuf(4). MBWrRegBuf therefore needs at least 512 entries for this call to return 1.
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        Dim i, StartOffset As Integer
        Dim MBInitSts As Byte
        Dim ChckSum As UShort

        Try
            'Clear Init Status
            MBInitSts = 0

            StartOffset = 384

            'Write Program Parameters from local buffer to MBWrRegBuf
            '--------------------------------------------------------

            'Common Header
            MBWrRegBuf(StartOffset + 0) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(StartOffset + 1) = 0

            'If not initialized then exit function
            If (CnfgExtrPrm.BlockInitMark <> &HAAAA) Then Return MBInitSts

            'Type D
            For i = 0 To 7
                ' Each 32-bit D value is split back into high and low words, the inverse of the
                ' read at the same offsets.
                MBWrRegBuf(StartOffset + 2 + i * 2) = CnfgExtrPrm.DRegParam(i) >> 16 And UShort.MaxValue
                MBWrRegBuf(StartOffset + 3 + i * 2) = CnfgExtrPrm.DRegParam(i) And UShort.MaxValue
            Next

            'Type S
            For i = 0 To 59
                MBWrRegBuf(StartOffset + 18 + i) = CnfgExtrPrm.SRegParam(i)
            Next

            'Email Address
            For i = 0 To 9
                MBWrRegBuf(StartOffset + 78 + i) = CUShort(CnfgExtrPrm.EMailAddress2a(2 * i) And &HFF)
                MBWrRegBuf(StartOffset + 78 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2a(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(StartOffset + 89 + i) = CUShort(CnfgExtrPrm.EMailAddress2b(2 * i + 1) And &HFF)
                MBWrRegBuf(StartOffset + 89 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2b(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(StartOffset + 99 + i) = CUShort(CnfgExtrPrm.EMailAddress3a(2 * i) And &HFF)
                MBWrRegBuf(StartOffset + 99 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3a(2 * i + 1)) << 8) And &HFF00)

                MBWrRegBuf(StartOffset + 110 + i) = CUShort(CnfgExtrPrm.EMailAddress3b(2 * i + 1) And &HFF)
                MBWrRegBuf(StartOffset + 110 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3b(2 * i + 2)) << 8) And &HFF00)
            Next
            MBWrRegBuf(StartOffset + 88) = CUShort(CnfgExtrPrm.EMailAddress2a(20) And &HFF)
            ' Registers 88 and 109 again take the last byte of an a string in the low half and the
            ' first byte of the matching b string in the high half.
            MBWrRegBuf(StartOffset + 88) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00)

            MBWrRegBuf(StartOffset + 109) = CUShort(CnfgExtrPrm.EMailAddress3a(20) And &HFF)
            MBWrRegBuf(StartOffset + 109) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00)

            'Type X
            For i = 0 To 7
                MBWrRegBuf(StartOffset + 120 + i) = CnfgExtrPrm.BitParam(i)
            Next

            'Calculate ChckSum
            ChckSum = 0
            For i = 2 To 127
                ChckSum = ChckSum + (MBWrRegBuf(StartOffset + i) And &HFFS) + (MBWrRegBuf(StartOffset + i) >> 8)
            Next

            ' Index 4 is the extra block's slot and the highest index this class writes in
            ' ChckSumBuf.
            ChckSumBuf(4) = ChckSum

            'Success
            MBInitSts = 1

            'Status
            Return MBInitSts

        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

End Class
End Namespace
