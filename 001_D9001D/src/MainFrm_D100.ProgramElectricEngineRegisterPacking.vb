' Converts between flat 16-bit register buffers and the configuration structures, with one
' 128-register block per structure: program parameters at offset 0, electrical at 128, engine at
' 256, extra at 384 and IO at 512. Each InitSet function unpacks its block from MBRdRegBuf into
' the structure. Each InitGet function packs the structure back into the same offsets of
' MBWrRegBuf and stores a byte checksum of the packed payload in ChckSumBuf. Within a block,
' register 0 is the init mark, register 1 the checksum and registers 2 to 127 the payload; a block
' whose mark isn't &HAAAA is not unpacked or packed. Every function returns 1 on success and 0 on
' a rejected mark or any exception, so callers must check the result before relying on the
' structure or buffer.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Math
Imports System.Threading.Thread
Imports DK_SysLib
Imports DK_ErrorLib
Imports DK_Utils1
Imports DK_Utils2
Imports DK_AnlgIOSetups1
Imports DK_MultiControls
Imports DK_Constants
Imports D9001D.ConfigStrctr
Imports D9001D.ControllerParams
Imports D9001D.MBVariable
Imports System.Windows.Forms.DataVisualization.Charting
Imports DK_DB1

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits System.Windows.Forms.Form

    '====================================================Global definitions========================================
    Public CnfgEngPrm As EngPrmStrctr

    ''' <summary>
    ''' Holds the checksums computed by the InitGet functions at index 1 (program), 2 (electrical),
    ''' 3 (engine) and 4 (extra). It must be allocated with at least five elements before any
    ''' InitGet call. Otherwise the store throws, the exception is caught, and the function returns
    ''' 0 after MBWrRegBuf has already been filled.
    ''' </summary>
    Private ChckSumBuf() As UShort

    ''' <summary>
    ''' Unpacks the program block at register 0 of MBRdRegBuf into CnfgPrgPrm. MBRdRegBuf must
    ''' already hold the registers. The stored checksum is copied but not verified here.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte '-----------------------------------------------------------------

        Dim i As Int32
        Dim k As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0

            k = 0
            ' k is the block's base register; the other InitSet functions follow the same pattern
            ' with bases 128, 256, 384 and 512.
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(k + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(k + 1)

            ' The mark and checksum fields have already been overwritten at this point, so they
            ' change even when the block is rejected. The rest of the structure keeps its previous
            ' values.
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then
                Return ExtRet
            End If

            ' Reads three 32-bit values from registers 2 to 7, high word first: register 2 = 1 and
            ' register 3 = 2 give 1 * 65536 + 2 = 65538. Doing the arithmetic as UInteger keeps a
            ' high word above &H7FFF from overflowing.
            For i = 0 To 2
                CnfgPrgPrm.DRegParam(i) = (CUInt(MBRdRegBuf(k + 2 + (i * 2))) * 65536UI) + _
                                          CUInt(MBRdRegBuf(k + 3 + (i * 2)))
            Next i

            ' Registers 8 to 17 and 18 to 77 are copied one to one, so this layout must stay
            ' identical to the one used in InitGetCnfgPrgPrm.
            For i = 0 To 9
                CnfgPrgPrm.WRegParam(i) = MBRdRegBuf(k + 8 + i)
            Next i

            For i = 0 To 59
                CnfgPrgPrm.SRegParam(i) = MBRdRegBuf(k + 18 + i)
            Next i

            ' Two 21-byte arrays share the 21 registers 78 to 98, low byte first. Registers 78 to
            ' 87 hold RbwSrvrAddr1 bytes 0 to 19, and registers 89 to 98 hold RbwSrvrAddr2 bytes 1
            ' to 20. For i = 3, register 81 gives bytes 6 and 7 of the first array and register 92
            ' gives bytes 7 and 8 of the second.
            For i = 0 To (10 - 1)
                CnfgPrgPrm.RbwSrvrAddr1(2 * i) = CByte((MBRdRegBuf(k + 78 + i) And &HFF))
                CnfgPrgPrm.RbwSrvrAddr1((2 * i) + 1) = CByte(((MBRdRegBuf(k + 78 + i) >> 8) And &HFF))
                CnfgPrgPrm.RbwSrvrAddr2((2 * i) + 1) = CByte((MBRdRegBuf(k + 89 + i) And &HFF))
                CnfgPrgPrm.RbwSrvrAddr2((2 * i) + 2) = CByte(((MBRdRegBuf(k + 89 + i) >> 8) And &HFF))
            Next i
            ' Register 88 straddles the two arrays: its low half is the last byte of the first and
            ' its high half is the first byte of the second. That is why it is handled outside the
            ' loop.
            CnfgPrgPrm.RbwSrvrAddr1(20) = CByte((MBRdRegBuf(k + 88) And &HFF))
            CnfgPrgPrm.RbwSrvrAddr2(0) = CByte(((MBRdRegBuf(k + 88) >> 8) And &HFF))

            ' Registers 120 to 127 close the block; registers 99 to 119 aren't read by this
            ' method.
            For i = 0 To 7
                CnfgPrgPrm.BitParam(i) = MBRdRegBuf(k + 120 + i)
            Next i

            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgPrgPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgPrgPrm into registers 0 to 127 of MBWrRegBuf, using the layout InitSetCnfgPrgPrm
    ''' reads, then sums the payload into ChckSumBuf(1). Register 0 gets the mark and register 1
    ''' gets 0 before the mark test. A rejected block therefore still overwrites those two registers
    ''' while its payload registers keep their old contents.
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte '-----------------------------------------------------------------

        Dim i As Int32
        Dim kw As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0
            kw = 0

            MBWrRegBuf(kw + 0) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(kw + 1) = 0

            If CnfgPrgPrm.BlockInitMark <> &HAAAA _
            Then
                Return ExtRet
            End If

            For i = 0 To 2
                ' Splits each 32-bit value back into high word then low word, matching the read
                ' order: 65538 gives 1 in register 2 and 2 in register 3.
                MBWrRegBuf(kw + 2 + (i * 2)) = CUShort(((CnfgPrgPrm.DRegParam(i) >> 16) And &HFFFF))
                MBWrRegBuf(kw + 3 + (i * 2)) = CUShort((CnfgPrgPrm.DRegParam(i)) And &HFFFF)
            Next i

            For i = 0 To 9
                MBWrRegBuf(kw + 8 + i) = CnfgPrgPrm.WRegParam(i)
            Next i

            For i = 0 To 59
                MBWrRegBuf(kw + 18 + i) = CnfgPrgPrm.SRegParam(i)
            Next i

            For i = 0 To (10 - 1)
                ' Rebuilds each register as low byte plus high byte shifted left by 8, the reverse
                ' of the unpacking. The plain assignment discards the register's old contents
                ' before += adds the high byte.
                MBWrRegBuf(kw + 78 + i) = CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * i) And &HFF)
                MBWrRegBuf(kw + 78 + i) += (CUShort(CnfgPrgPrm.RbwSrvrAddr1((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(kw + 89 + i) = CUShort(CnfgPrgPrm.RbwSrvrAddr2((2 * i) + 1) And &HFF)
                MBWrRegBuf(kw + 89 + i) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2((2 * i) + 2)) << 8) And &HFF00
            Next i
            MBWrRegBuf(kw + 88) = CUShort(CnfgPrgPrm.RbwSrvrAddr1(20) And &HFF)
            MBWrRegBuf(kw + 88) += (CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00

            For i = 0 To 7
                MBWrRegBuf(kw + 120 + i) = CnfgPrgPrm.BitParam(i)
            Next i

            ' The checksum adds both bytes of every register from 2 to 127, so the mark and
            ' checksum registers are excluded. The total is at most 126 * 2 * 255 = 64260, so the
            ' UInt16 sum never overflows. A register holding &H0102 adds 2 + 1 = 3.
            Dim MBChkSum As System.UInt16
            MBChkSum = 0
            For i = 2 To 127
                MBChkSum = CUShort(MBChkSum + CUShort(MBWrRegBuf(kw + i) And &HFF) + CUShort((MBWrRegBuf(kw + i) >> 8) And &HFF))
            Next i

            ' This function leaves register 1 of the block at 0 and places the sum only in
            ' ChckSumBuf(1).
            ChckSumBuf(1) = MBChkSum

            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgPrgPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0

        End Try

    End Function


    ''' <summary>
    ''' Unpacks the electrical block at offset 128 into CnfgElcPrm. Unlike the program block, its 16
    ''' DRegParam entries take one register each, from 2 to 17. Registers 78 to 119 carry four
    ''' 21-byte arrays packed as two interlocked pairs.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte '-----------------------------------------------------------------

        Dim i As Int32
        Dim k As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0

            k = 128

            CnfgElcPrm.BlockInitMark = MBRdRegBuf(k + 0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(k + 1)

            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                Return ExtRet
            End If

            For i = 0 To 15
                CnfgElcPrm.DRegParam(i) = MBRdRegBuf(k + 2 + i)
            Next i

            For i = 0 To 59
                CnfgElcPrm.SRegParam(i) = MBRdRegBuf(k + 18 + i)
            Next i

            ' Uses the same pairing as the program block, applied twice. Registers 78 to 98 hold
            ' EMailServerName1 and EMailServerName2. Registers 99 to 108 hold EMailAccntName bytes
            ' 0 to 19, and registers 110 to 119 hold EMailPswrd bytes 1 to 20.
            For i = 0 To (10 - 1)
                CnfgElcPrm.EMailServerName1(2 * i) = CByte(MBRdRegBuf(k + 78 + i) And &HFF)
                CnfgElcPrm.EMailServerName1((2 * i) + 1) = CByte((MBRdRegBuf(k + 78 + i) >> 8) And &HFF)
                CnfgElcPrm.EMailServerName2((2 * i) + 1) = CByte(MBRdRegBuf(k + 89 + i) And &HFF)
                CnfgElcPrm.EMailServerName2((2 * i) + 2) = CByte((MBRdRegBuf(k + 89 + i) >> 8) And &HFF)
                CnfgElcPrm.EMailAccntName((2 * i)) = CByte(MBRdRegBuf(k + 99 + i) And &HFF)
                CnfgElcPrm.EMailAccntName((2 * i) + 1) = CByte((MBRdRegBuf(k + 99 + i) >> 8) And &HFF)
                CnfgElcPrm.EMailPswrd((2 * i) + 1) = CByte(MBRdRegBuf(k + 110 + i) And &HFF)
                CnfgElcPrm.EMailPswrd((2 * i) + 2) = CByte((MBRdRegBuf(k + 110 + i) >> 8) And &HFF)
            Next i
            CnfgElcPrm.EMailServerName1(20) = CByte(MBRdRegBuf(k + 88) And &HFF)
            CnfgElcPrm.EMailServerName2(0) = CByte((MBRdRegBuf(k + 88) >> 8) And &HFF)
            ' Register 109 straddles the second pair: its low half is the last account byte and
            ' its high half is the first password byte.
            CnfgElcPrm.EMailAccntName(20) = CByte(MBRdRegBuf(k + 109) And &HFF)
            CnfgElcPrm.EMailPswrd(0) = CByte((MBRdRegBuf(k + 109) >> 8) And &HFF)

            For i = 0 To 7
                CnfgElcPrm.BitParam(i) = MBRdRegBuf(k + 120 + i)
            Next i

            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgElcPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgElcPrm into offset 128 of MBWrRegBuf with the layout InitSetCnfgElcPrm reads, and
    ''' stores the payload checksum in ChckSumBuf(2). As with the program block, register 1 of the
    ''' block is set to 0.
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte '-----------------------------------------------------------------
        Dim i As Int32
        Dim kw As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0
            kw = 128

            MBWrRegBuf(kw + 0) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(kw + 1) = 0

            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                Return ExtRet
            End If

            For i = 0 To 15
                MBWrRegBuf(kw + 2 + i) = CnfgElcPrm.DRegParam(i)
            Next i

            For i = 0 To 59
                MBWrRegBuf(kw + 18 + i) = CnfgElcPrm.SRegParam(i)
            Next i

            ' Register 99 + i takes account bytes 2i and 2i + 1, while register 110 + i takes
            ' password bytes 2i + 1 and 2i + 2. For i = 0, register 110 holds password bytes 1 and
            ' 2.
            For i = 0 To (10 - 1)
                MBWrRegBuf(kw + 78 + i) = CUShort(CnfgElcPrm.EMailServerName1(2 * i) And &HFF)
                MBWrRegBuf(kw + 78 + i) += (CUShort(CnfgElcPrm.EMailServerName1((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(kw + 89 + i) = CUShort(CnfgElcPrm.EMailServerName2((2 * i) + 1) And &HFF)
                MBWrRegBuf(kw + 89 + i) += (CUShort(CnfgElcPrm.EMailServerName2((2 * i) + 2)) << 8) And &HFF00
                MBWrRegBuf(kw + 99 + i) = CUShort((CnfgElcPrm.EMailAccntName(2 * i)) And &HFF)
                MBWrRegBuf(kw + 99 + i) += (CUShort(CnfgElcPrm.EMailAccntName((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(kw + 110 + i) = CUShort((CnfgElcPrm.EMailPswrd((2 * i) + 1)) And &HFF)
                MBWrRegBuf(kw + 110 + i) += (CUShort(CnfgElcPrm.EMailPswrd((2 * i) + 2)) << 8) And &HFF00
            Next i
            MBWrRegBuf(kw + 88) = CUShort(CnfgElcPrm.EMailServerName1(20) And &HFF)
            MBWrRegBuf(kw + 88) += (CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00
            ' Rejoins the two halves split across register 109: the last account byte goes low and
            ' password byte 0 goes high.
            MBWrRegBuf(kw + 109) = CUShort((CnfgElcPrm.EMailAccntName(20)) And &HFF)
            MBWrRegBuf(kw + 109) += (CUShort(CnfgElcPrm.EMailPswrd((0))) << 8) And &HFF00

            For i = 0 To 7
                MBWrRegBuf(kw + 120 + i) = CnfgElcPrm.BitParam(i)
            Next i

            Dim MBChkSum As System.UInt16
            MBChkSum = 0
            ' Computes the same byte sum as the program block, here over buffer registers 130 to
            ' 255.
            For i = 2 To 127
                MBChkSum = CUShort(MBChkSum + CUShort(MBWrRegBuf(kw + i) And &HFF) + CUShort((MBWrRegBuf(kw + i) >> 8) And &HFF))
            Next i

            ChckSumBuf(2) = MBChkSum


            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgElcPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the engine block at offset 256 into CnfgEngPrm. It holds no packed text: 16
    ''' single-register DRegParam entries, 102 SRegParam registers from 18 to 119 and 8 BitParam
    ''' registers. Together these fill the whole payload from 2 to 127.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte '-----------------------------------------------------------------

        Dim i As Int32
        Dim k As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0

            k = 256
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(k + 0)
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(k + 1)

            If CnfgEngPrm.BlockInitMark <> &HAAAA Then
                Return ExtRet
            End If

            For i = 0 To 15
                CnfgEngPrm.DRegParam(i) = MBRdRegBuf(k + 2 + i)
            Next i

            For i = 0 To 101
                CnfgEngPrm.SRegParam(i) = MBRdRegBuf(k + 18 + i)
            Next i

            For i = 0 To 7
                CnfgEngPrm.BitParam(i) = MBRdRegBuf(k + 120 + i)
            Next i

            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgEngPrm into offset 256 of MBWrRegBuf and stores the payload checksum in
    ''' ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte '-----------------------------------------------------------------
        Dim i As Int32
        Dim kw As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0
            kw = 256

            MBWrRegBuf(kw + 0) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(kw + 1) = 0

            If CnfgEngPrm.BlockInitMark <> &HAAAA Then
                Return ExtRet
            End If

            For i = 0 To 15
                MBWrRegBuf(kw + 2 + i) = CnfgEngPrm.DRegParam(i)
            Next i

            For i = 0 To 101
                MBWrRegBuf(kw + 18 + i) = CnfgEngPrm.SRegParam(i)
            Next i

            For i = 0 To 7
                MBWrRegBuf(kw + 120 + i) = CnfgEngPrm.BitParam(i)
            Next i

            Dim MBChkSum As System.UInt16
            MBChkSum = 0
            ' Sums registers 258 to 383. Because this block uses every payload register, each byte
            ' summed comes from CnfgEngPrm.
            For i = 2 To 127
                MBChkSum = CUShort(MBChkSum + CUShort(MBWrRegBuf(kw + i) And &HFF) + CUShort((MBWrRegBuf(kw + i) >> 8) And &HFF))
            Next i

            ChckSumBuf(3) = MBChkSum

            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Unpacks the extra block at offset 384 into CnfgExtrPrm. Its eight DRegParam entries are
    ''' 32-bit values taking two registers each, high word first, from 2 to 17. Its four e-mail
    ''' arrays use the same paired byte layout as the electrical block's server, account and
    ''' password fields.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte '-----------------------------------------------------------------

        Dim i As Int32
        Dim k As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0

            k = 384

            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(k + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(k + 1)

            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
                Return ExtRet
            End If

            ' For i = 7 the words come from registers 16 and 17, the last two before SRegParam
            ' begins at 18.
            For i = 0 To 7
                CnfgExtrPrm.DRegParam(i) = (CUInt(MBRdRegBuf(k + 2 + (i * 2))) * 65536UI) + _
                                       CUInt(MBRdRegBuf(k + 3 + (i * 2)))
            Next i

            For i = 0 To 59
                CnfgExtrPrm.SRegParam(i) = MBRdRegBuf(k + 18 + i)
            Next i

            For i = 0 To (10 - 1)
                CnfgExtrPrm.EMailAddress2a(2 * i) = CByte(MBRdRegBuf(k + 78 + i) And &HFF)
                CnfgExtrPrm.EMailAddress2a((2 * i) + 1) = CByte((MBRdRegBuf(k + 78 + i) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress2b((2 * i) + 1) = CByte(MBRdRegBuf(k + 89 + i) And &HFF)
                CnfgExtrPrm.EMailAddress2b((2 * i) + 2) = CByte((MBRdRegBuf(k + 89 + i) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3a((2 * i)) = CByte(MBRdRegBuf(k + 99 + i) And &HFF)
                CnfgExtrPrm.EMailAddress3a((2 * i) + 1) = CByte((MBRdRegBuf(k + 99 + i) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3b((2 * i) + 1) = CByte(MBRdRegBuf(k + 110 + i) And &HFF)
                CnfgExtrPrm.EMailAddress3b((2 * i) + 2) = CByte((MBRdRegBuf(k + 110 + i) >> 8) And &HFF)
            Next i
            CnfgExtrPrm.EMailAddress2a(20) = CByte(MBRdRegBuf(k + 88) And &HFF)
            CnfgExtrPrm.EMailAddress2b(0) = CByte((MBRdRegBuf(k + 88) >> 8) And &HFF)
            ' Register 109 carries the last byte of EMailAddress3a in its low half and the first
            ' byte of EMailAddress3b in its high half.
            CnfgExtrPrm.EMailAddress3a(20) = CByte(MBRdRegBuf(k + 109) And &HFF)
            CnfgExtrPrm.EMailAddress3b(0) = CByte((MBRdRegBuf(k + 109) >> 8) And &HFF)

            For i = 0 To 7
                CnfgExtrPrm.BitParam(i) = MBRdRegBuf(k + 120 + i)
            Next i

            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgExtrPrm into offset 384 of MBWrRegBuf with the layout InitSetCnfgExtrPrm reads,
    ''' and stores the payload checksum in ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte '-----------------------------------------------------------------
        Dim i As Int32
        Dim kw As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0
            kw = 384

            MBWrRegBuf(kw + 0) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(kw + 1) = 0

            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
                Return ExtRet
            End If

            For i = 0 To 7
                ' Splits each value into high word then low word: 70000 (&H11170) gives 1 in
                ' register 2 + 2i and &H1170 in the register after it.
                MBWrRegBuf(kw + 2 + (i * 2)) = CUShort(((CnfgExtrPrm.DRegParam(i) >> 16) And &HFFFF))
                MBWrRegBuf(kw + 3 + (i * 2)) = CUShort((CnfgExtrPrm.DRegParam(i)) And &HFFFF)
            Next i

            For i = 0 To 59
                MBWrRegBuf(kw + 18 + i) = CnfgExtrPrm.SRegParam(i)
            Next i

            For i = 0 To (10 - 1)
                MBWrRegBuf(kw + 78 + i) = CUShort(CnfgExtrPrm.EMailAddress2a(2 * i) And &HFF)
                MBWrRegBuf(kw + 78 + i) += (CUShort(CnfgExtrPrm.EMailAddress2a((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(kw + 89 + i) = CUShort(CnfgExtrPrm.EMailAddress2b((2 * i) + 1) And &HFF)
                MBWrRegBuf(kw + 89 + i) += (CUShort(CnfgExtrPrm.EMailAddress2b((2 * i) + 2)) << 8) And &HFF00
                MBWrRegBuf(kw + 99 + i) = CUShort(CnfgExtrPrm.EMailAddress3a((2 * i)) And &HFF)
                MBWrRegBuf(kw + 99 + i) += (CUShort(CnfgExtrPrm.EMailAddress3a((2 * i) + 1)) << 8) And &HFF00
                MBWrRegBuf(kw + 110 + i) = CUShort(CnfgExtrPrm.EMailAddress3b((2 * i) + 1) And &HFF)
                MBWrRegBuf(kw + 110 + i) += (CUShort(CnfgExtrPrm.EMailAddress3b((2 * i) + 2)) << 8) And &HFF00
            Next i
            MBWrRegBuf(kw + 88) = CUShort(CnfgExtrPrm.EMailAddress2a(20) And &HFF)
            MBWrRegBuf(kw + 88) += (CUShort(CnfgExtrPrm.EMailAddress2b((0))) << 8) And &HFF00
            MBWrRegBuf(kw + 109) = CUShort((CnfgExtrPrm.EMailAddress3a(20)) And &HFF)
            MBWrRegBuf(kw + 109) += (CUShort(CnfgExtrPrm.EMailAddress3b((0))) << 8) And &HFF00

            For i = 0 To 7
                MBWrRegBuf(kw + 120 + i) = CnfgExtrPrm.BitParam(i)
            Next i

            Dim MBChkSum As System.UInt16
            MBChkSum = 0
            For i = 2 To 127
                MBChkSum = CUShort(MBChkSum + CUShort(MBWrRegBuf(kw + i) And &HFF) + CUShort((MBWrRegBuf(kw + i) >> 8) And &HFF))
            Next i

            ChckSumBuf(4) = MBChkSum

            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Unpacks the IO block at offset 512 into CnfgIOPrm, whose layout differs from the other
    ''' blocks. It has 44 digital-input registers from 2, 40 digital-output registers from 46, 8 LED
    ''' registers from 86, a pair of 21-byte address arrays in 94 to 114 and a 16-byte APNNameExtn
    ''' in 115 to 122. Registers 123 to 127 aren't read.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte '-----------------------------------------------------------------

        Dim i As Int32
        Dim k As Int32
        Dim ExtRet As Byte

        Try

            ExtRet = 0

            k = 512

            CnfgIOPrm.BlockInitMark = MBRdRegBuf(k + 0)
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(k + 1)

            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                Return ExtRet
            End If

            For i = 0 To 43
                CnfgIOPrm.DigINParam(i) = MBRdRegBuf(k + 2 + i)
            Next i

            For i = 0 To 39
                CnfgIOPrm.DigOUTParam(i) = MBRdRegBuf(k + 46 + i)
            Next i

            For i = 0 To 7
                CnfgIOPrm.LEDParam(i) = MBRdRegBuf(k + 86 + i)
            Next i

            ' Registers 94 to 103 hold EMailAddress1a bytes 0 to 19. Register 104 holds its byte
            ' 20 together with EMailAddress1b byte 0, and registers 105 to 114 hold EMailAddress1b
            ' bytes 1 to 20.
            For i = 0 To (10 - 1)
                CnfgIOPrm.EMailAddress1a(2 * i) = CByte(MBRdRegBuf(k + 94 + i) And &HFF)
                CnfgIOPrm.EMailAddress1a((2 * i) + 1) = CByte((MBRdRegBuf(k + 94 + i) >> 8) And &HFF)
                CnfgIOPrm.EMailAddress1b((2 * i) + 1) = CByte(MBRdRegBuf(k + 105 + i) And &HFF)
                CnfgIOPrm.EMailAddress1b((2 * i) + 2) = CByte((MBRdRegBuf(k + 105 + i) >> 8) And &HFF)
            Next i
            CnfgIOPrm.EMailAddress1a(20) = CByte(MBRdRegBuf(k + 104) And &HFF)
            CnfgIOPrm.EMailAddress1b(0) = CByte((MBRdRegBuf(k + 104) >> 8) And &HFF)

            ' Eight registers, each low byte first, give APNNameExtn bytes 0 to 15; register 115
            ' supplies bytes 0 and 1.
            For i = 0 To 7
                CnfgIOPrm.APNNameExtn((2 * i)) = CByte(MBRdRegBuf(k + 115 + i) And &HFF)
                CnfgIOPrm.APNNameExtn((2 * i) + 1) = CByte((MBRdRegBuf(k + 115 + i) >> 8) And &HFF)
            Next i

            ExtRet = 1
            Return ExtRet

        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgIOPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

End Class
End Namespace
