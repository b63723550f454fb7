' Moves four 128-register configuration blocks, at register offsets 0, 128, 256 and 384, between
' the register buffers MBRdRegBuf and MBWrRegBuf and the structures CnfgPrgPrm, CnfgElcPrm,
' CnfgEngPrm and CnfgExtrPrm. Each InitSet function unpacks one block from MBRdRegBuf into its
' structure. Each InitGet function packs the structure back into MBWrRegBuf and stores a byte-sum
' checksum of that block in ChckSumBuf. Every block starts with a mark word that must equal &HAAAA
' and a checksum word, followed by parameter words at offsets 2 to 119 and eight BitParam words at
' offsets 120 to 127. Byte arrays are stored two bytes per register, low byte first. All eight
' functions return 1 on success and 0 when the mark does not match or an exception occurs.
Imports System
Imports System.IO.Ports
Imports System.Math
Imports System.Security
Imports DK_Library
Imports System.Threading.Thread
Imports System.Management
Imports System.Runtime.InteropServices

Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Engineer block, filled from registers 256..383 by InitSetCnfgEngPrm and packed back by
    ''' InitGetCnfgEngPrm.
    ''' </summary>
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

    ''' <summary>
    ''' Per-block checksums written by the InitGet functions: index 1 for CnfgPrgPrm, 2 for
    ''' CnfgElcPrm, 3 for CnfgEngPrm and 4 for CnfgExtrPrm; index 0 is not touched here.
    ''' </summary>
    Dim ChckSumBuf() As UInt16

#Region "INIT CONFIG SET AND GET FUNCTIONS"
    ''' <summary>
    ''' Copies registers 0..127 of MBRdRegBuf into CnfgPrgPrm. The layout is: mark at 0, checksum at
    ''' 1, three 32-bit DRegParam at 2..7, ten WRegParam at 8..17, sixty SRegParam at 18..77, the
    ''' byte arrays RbwSrvrAddr1 and RbwSrvrAddr2 at 78..98, and BitParam at 120..127. Registers
    ''' 99..119 are not read. The stored checksum is copied but not compared.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte

        Dim i As Integer
        Dim StartInd As Integer
        Dim ReadCmpltFlag As Byte

        Try
            ReadCmpltFlag = 0
            StartInd = 0

            ' Mark and checksum are stored before the test, so a rejected block still updates them
            ' while every other field keeps its previous value.
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(StartInd + 0)
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(StartInd + 1)

            If (CnfgPrgPrm.BlockInitMark <> &HAAAA&) Then
                Return (ReadCmpltFlag)
            End If

            For i = 0 To (3 - 1)
                ' High word first: registers &H0001 and &H86A0 give 1 * 65536 + 34464 = 100000.
                CnfgPrgPrm.DRegParam(i) = CUInt(MBRdRegBuf(StartInd + 2 + 2 * i) * 65536UI + MBRdRegBuf(StartInd + 3 + 2 * i))
            Next

            For i = 0 To (10 - 1)
                CnfgPrgPrm.WRegParam(i) = MBRdRegBuf(StartInd + 8 + i)
            Next

            For i = 0 To (60 - 1)
                CnfgPrgPrm.SRegParam(i) = MBRdRegBuf(StartInd + 18 + i)
            Next

            ' The two arrays are 21 bytes each (indices 0..20) and fill registers 78..98 back to
            ' back. For i = 0..9, registers 78..87 give RbwSrvrAddr1 bytes 0..19, and registers
            ' 89..98 give RbwSrvrAddr2 bytes 1..20.
            For i = 0 To (9)
                CnfgPrgPrm.RbwSrvrAddr1((2 * i)) = CByte(MBRdRegBuf(StartInd + 78 + i) And &HFF)
                CnfgPrgPrm.RbwSrvrAddr1((2 * i) + 1) = CByte((MBRdRegBuf(StartInd + 78 + i) >> 8) And &HFF)
                CnfgPrgPrm.RbwSrvrAddr2((2 * i) + 1) = CByte(MBRdRegBuf(StartInd + 89 + i) And &HFF)
                CnfgPrgPrm.RbwSrvrAddr2((2 * i) + 2) = CByte((MBRdRegBuf(StartInd + 89 + i) >> 8) And &HFF)
            Next

            ' Register 88 bridges the two arrays: its low byte is RbwSrvrAddr1(20) and its high
            ' byte is RbwSrvrAddr2(0). Here 40 / 2 is the Double 20, which is converted to the
            ' index.
            CnfgPrgPrm.RbwSrvrAddr1(40 / 2) = CByte(MBRdRegBuf(StartInd + 88) And &HFF)
            CnfgPrgPrm.RbwSrvrAddr2(0) = CByte((MBRdRegBuf(StartInd + 88) >> 8) And &HFF)

            For i = 0 To (8 - 1)
                CnfgPrgPrm.BitParam(i) = MBRdRegBuf(StartInd + 120 + i)
            Next

            ReadCmpltFlag = 1

            Return (ReadCmpltFlag)

        Catch ex As Exception

            ' Any exception raised while copying, such as an index outside a buffer or array, ends
            ' here and gives the caller 0.
            If (0) Then
                MsgBox("InitSetCnfgPrgPrm() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)

        End Try

    End Function

    ''' <summary>
    ''' Inverse of InitSetCnfgPrgPrm: packs CnfgPrgPrm into registers 0..127 of MBWrRegBuf with the
    ''' same layout, then sums the block into ChckSumBuf(1). Registers 99..119 are not written, so
    ''' they keep whatever MBWrRegBuf already held, and those values still enter the checksum.
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte

        Dim i As Integer
        Dim StartInd As Integer
        Dim WriteCmpltFlag As Byte
        Dim ChkSumTemp As UInt16
        Const LclStdFlg As Boolean = False

        Try
            WriteCmpltFlag = 0
            StartInd = 0

            MBWrRegBuf(StartInd + 0) = CnfgPrgPrm.BlockInitMark
            ' The checksum word is written as 0 and lies outside the summed range 2..127, so its
            ' own value never feeds into the sum.
            MBWrRegBuf(StartInd + 1) = 0

            ' The mark and the zero checksum are already in the buffer when this test rejects the
            ' block.
            If (CnfgPrgPrm.BlockInitMark <> &HAAAA&) Then
                Return (WriteCmpltFlag)
            End If

            For i = 0 To (3 - 1)
                ' Splits each 32-bit value high word first; for example, 100000 becomes &H0001 at
                ' offset 2 and &H86A0 at offset 3, which InitSetCnfgPrgPrm joins back.
                MBWrRegBuf(StartInd + 2 + 2 * i) = CUShort((CnfgPrgPrm.DRegParam(i) >> 16) And &HFFFF)
                MBWrRegBuf(StartInd + 3 + 2 * i) = CUShort(CnfgPrgPrm.DRegParam(i) And &HFFFF)
            Next

            For i = 0 To (10 - 1)
                MBWrRegBuf(StartInd + 8 + i) = CnfgPrgPrm.WRegParam(i)
            Next

            For i = 0 To (60 - 1)
                MBWrRegBuf(StartInd + 18 + i) = CnfgPrgPrm.SRegParam(i)
            Next

            ' Two array bytes per register, with the even index in the low half: bytes &H41 and
            ' &H42 give &H4241. The byte-to-register map mirrors the read side, so packing and
            ' then unpacking returns identical arrays.
            For i = 0 To (9)
                MBWrRegBuf(StartInd + 78 + i) = CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * i) And &HFF)
                MBWrRegBuf(StartInd + 78 + i) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr1((2 * i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(StartInd + 89 + i) = CUShort(CnfgPrgPrm.RbwSrvrAddr2((2 * i) + 1) And &HFF)
                MBWrRegBuf(StartInd + 89 + i) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr2((2 * i) + 2)) << 8) And &HFF00)
            Next

            ' Register 88 carries the last byte of RbwSrvrAddr1 in its low half and the first byte
            ' of RbwSrvrAddr2 in its high half.
            MBWrRegBuf(StartInd + 88) = CUShort(CnfgPrgPrm.RbwSrvrAddr1(40 / 2) And &HFF)
            MBWrRegBuf(StartInd + 88) += CUShort((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00)

            For i = 0 To (8 - 1)
                MBWrRegBuf(StartInd + 120 + i) = CnfgPrgPrm.BitParam(i)
            Next

            ' Sums both bytes of each of the 126 registers at offsets 2..127. The largest possible
            ' total is 126 * 2 * 255 = 64260, which fits in UInt16, so the additions cannot
            ' overflow.
            ChkSumTemp = 0
            For i = 2 To ((128) - 1)
                ChkSumTemp += CUShort(MBWrRegBuf(StartInd + i) And &HFF)
                ChkSumTemp += CUShort(MBWrRegBuf(StartInd + i) >> 8)
            Next
            ChckSumBuf(1) = ChkSumTemp

            WriteCmpltFlag = 1

            Return (WriteCmpltFlag)

        Catch ex As Exception

            If (LclStdFlg) Then
                MsgBox("InitGetCnfgPrgPrm() : --->" & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)

        End Try

    End Function

    ''' <summary>
    ''' Copies registers 128..255 into CnfgElcPrm. The layout is: sixteen single-word DRegParam at
    ''' 2..17, sixty SRegParam at 18..77, four 21-byte arrays packed in pairs at 78..98 and 99..119,
    ''' and BitParam at 120..127.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte

        Dim i As Integer
        Dim StartInd As Integer
        Dim ReadCmpltFlag As Byte

        Try
            ReadCmpltFlag = 0
            StartInd = 128 'C_RDLL_PRM_STRT_ADDR -- 0x0080 /* Relay and Logic module parameters. */

            CnfgElcPrm.BlockInitMark = MBRdRegBuf(StartInd + 0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(StartInd + 1)

            If (CnfgElcPrm.BlockInitMark <> &HAAAA&) Then
                Return (ReadCmpltFlag)
            End If

            For i = 0 To (16 - 1)
                ' Unlike CnfgPrgPrm, each DRegParam entry here is one register, not a 32-bit
                ' register pair.
                CnfgElcPrm.DRegParam(i) = MBRdRegBuf(StartInd + 2 + i)
            Next

            For i = 0 To (60 - 1) '60
                CnfgElcPrm.SRegParam(i) = MBRdRegBuf(StartInd + 18 + i)
            Next

            ' Uses the same pairing as the program block, applied twice: EMailServerName1/2 use
            ' registers 78..98 with register 88 split, and EMailAccntName/EMailPswrd use registers
            ' 99..119 with register 109 split.
            For i = 0 To (9)
                CnfgElcPrm.EMailServerName1(2 * i) = CByte(MBRdRegBuf(StartInd + 78 + i) And &HFF)
                CnfgElcPrm.EMailServerName1((2 * i) + 1) = CByte((MBRdRegBuf(StartInd + 78 + i) >> 8) And &HFF)
                CnfgElcPrm.EMailServerName2((2 * i) + 1) = CByte(MBRdRegBuf(StartInd + 89 + i) And &HFF)
                CnfgElcPrm.EMailServerName2((2 * i) + 2) = CByte((MBRdRegBuf(StartInd + 89 + i) >> 8) And &HFF)
                CnfgElcPrm.EMailAccntName((2 * i)) = CByte(MBRdRegBuf(StartInd + 99 + i) And &HFF)
                CnfgElcPrm.EMailAccntName((2 * i) + 1) = CByte((MBRdRegBuf(StartInd + 99 + i) >> 8) And &HFF)
                CnfgElcPrm.EMailPswrd((2 * i) + 1) = CByte(MBRdRegBuf(StartInd + 110 + i) And &HFF)
                CnfgElcPrm.EMailPswrd((2 * i) + 2) = CByte((MBRdRegBuf(StartInd + 110 + i) >> 8) And &HFF)
            Next

            CnfgElcPrm.EMailServerName1(40 / 2) = CByte(MBRdRegBuf(StartInd + 88) And &HFF)
            CnfgElcPrm.EMailServerName2(0) = CByte((MBRdRegBuf(StartInd + 88) >> 8) And &HFF)
            ' Register 109 holds the last byte of EMailAccntName in its low half and the first
            ' byte of EMailPswrd in its high half.
            CnfgElcPrm.EMailAccntName(40 / 2) = CByte(MBRdRegBuf(StartInd + 109) And &HFF)
            CnfgElcPrm.EMailPswrd(0) = CByte((MBRdRegBuf(StartInd + 109) >> 8) And &HFF)

            For i = 0 To (8 - 1) '8
                CnfgElcPrm.BitParam(i) = MBRdRegBuf(StartInd + 120 + i)
            Next

            ReadCmpltFlag = 1

            Return (ReadCmpltFlag)

        Catch ex As Exception

            If (0) Then
                MsgBox("InitSetCnfgElcPrm() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)

        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgElcPrm into registers 128..255 of MBWrRegBuf using the layout InitSetCnfgElcPrm
    ''' reads, then stores the byte sum of offsets 2..127 in ChckSumBuf(2). Every register of the
    ''' block is written before summing.
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte

        Dim i As Integer
        Dim StartInd As Integer
        Dim WriteCmpltFlag As Byte
        Dim ChkSumTemp As UInt16
        Const LclStdFlg As Boolean = False

        Try
            WriteCmpltFlag = 0
            StartInd = 128 'C_RDLL_PRM_STRT_ADDR -- 0x0080 /* Relay and Logic module parameters. */

            MBWrRegBuf(StartInd + 0) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(StartInd + 1) = 0

            If (CnfgElcPrm.BlockInitMark <> &HAAAA&) Then
                Return (WriteCmpltFlag)
            End If

            ' One register per DRegParam entry, matching InitSetCnfgElcPrm.
            For i = 0 To (16 - 1)
                MBWrRegBuf(StartInd + 2 + i) = CnfgElcPrm.DRegParam(i)
            Next

            For i = 0 To (60 - 1)  '60
                MBWrRegBuf(StartInd + 18 + i) = CnfgElcPrm.SRegParam(i)
            Next

            For i = 0 To (9)
                MBWrRegBuf(StartInd + 78 + i) = CUShort(CnfgElcPrm.EMailServerName1(2 * i) And &HFF)
                MBWrRegBuf(StartInd + 78 + i) += CUShort((CUShort(CnfgElcPrm.EMailServerName1((2 * i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(StartInd + 89 + i) = CUShort(CnfgElcPrm.EMailServerName2((2 * i) + 1) And &HFF)
                MBWrRegBuf(StartInd + 89 + i) += CUShort((CUShort(CnfgElcPrm.EMailServerName2((2 * i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(StartInd + 99 + i) = CUShort(CnfgElcPrm.EMailAccntName(2 * i) And &HFF)
                MBWrRegBuf(StartInd + 99 + i) += CUShort((CUShort(CnfgElcPrm.EMailAccntName((2 * i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(StartInd + 110 + i) = CUShort(CnfgElcPrm.EMailPswrd((2 * i) + 1) And &HFF)
                MBWrRegBuf(StartInd + 110 + i) += CUShort((CUShort(CnfgElcPrm.EMailPswrd((2 * i) + 2)) << 8) And &HFF00)
            Next

            MBWrRegBuf(StartInd + 88) = CUShort(CnfgElcPrm.EMailServerName1(40 / 2) And &HFF)
            MBWrRegBuf(StartInd + 88) += CUShort((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00)
            MBWrRegBuf(StartInd + 109) = CUShort(CnfgElcPrm.EMailAccntName(40 / 2) And &HFF)
            MBWrRegBuf(StartInd + 109) += CUShort((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00)

            For i = 0 To (8 - 1)
                MBWrRegBuf(StartInd + 120 + i) = CnfgElcPrm.BitParam(i)
            Next

            ' Same byte-sum checksum as the program block, with the same 64260 bound.
            ChkSumTemp = 0
            For i = 2 To ((128) - 1)
                ChkSumTemp += CUShort(MBWrRegBuf(StartInd + i) And &HFF)
                ChkSumTemp += CUShort(MBWrRegBuf(StartInd + i) >> 8)
            Next
            ChckSumBuf(2) = ChkSumTemp

            WriteCmpltFlag = 1

            Return (WriteCmpltFlag)

        Catch ex As Exception

            If (LclStdFlg) Then
                MsgBox("InitGetCnfgElcPrm() : --->" & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)

        End Try

    End Function

    ''' <summary>
    ''' Copies registers 256..383 into CnfgEngPrm. This block holds no byte arrays: sixteen
    ''' single-word DRegParam at 2..17, 102 SRegParam at 18..119 and BitParam at 120..127, which
    ''' together cover every offset.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte

        Dim i As Integer
        Dim StartInd As Integer
        Dim ReadCmpltFlag As Byte

        Try
            ReadCmpltFlag = 0
            StartInd = 256 'C_ENGG_MDL_PRM_STRT_ADDR -- 0x0100 /* Engineer module parameters. */

            CnfgEngPrm.BlockInitMark = MBRdRegBuf(StartInd + 0)
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(StartInd + 1)

            If (CnfgEngPrm.BlockInitMark <> &HAAAA&) Then
                Return (ReadCmpltFlag)
            End If

            For i = 0 To (16 - 1)
                CnfgEngPrm.DRegParam(i) = MBRdRegBuf(StartInd + 2 + i)
            Next

            ' 18 + 102 = 120, so SRegParam ends exactly where BitParam begins.
            For i = 0 To (102 - 1)
                CnfgEngPrm.SRegParam(i) = MBRdRegBuf(StartInd + 18 + i)
            Next

            For i = 0 To (8 - 1)
                CnfgEngPrm.BitParam(i) = MBRdRegBuf(StartInd + 120 + i)
            Next

            ReadCmpltFlag = 1

            Return (ReadCmpltFlag)

        Catch ex As Exception

            If (0) Then
                MsgBox("InitSetCnfgEngPrm() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)

        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgEngPrm into registers 256..383 with the same layout and stores the byte sum of
    ''' offsets 2..127 in ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte

        Dim i As Integer
        Dim StartInd As Integer
        Dim WriteCmpltFlag As Byte
        Dim ChkSumTemp As UInt16
        Const LclStdFlg As Boolean = False

        Try
            WriteCmpltFlag = 0
            StartInd = 256 'C_ENGG_MDL_PRM_STRT_ADDR -- 0x0100 /* Engineer module parameters. */

            MBWrRegBuf(StartInd + 0) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(StartInd + 1) = 0

            If (CnfgEngPrm.BlockInitMark <> &HAAAA&) Then
                Return (WriteCmpltFlag)
            End If

            For i = 0 To (16 - 1)
                MBWrRegBuf(StartInd + 2 + i) = CnfgEngPrm.DRegParam(i)
            Next

            For i = 0 To (102 - 1)
                MBWrRegBuf(StartInd + 18 + i) = CnfgEngPrm.SRegParam(i)
            Next

            For i = 0 To (8 - 1)
                MBWrRegBuf(StartInd + 120 + i) = CnfgEngPrm.BitParam(i)
            Next

            ChkSumTemp = 0
            For i = 2 To ((128) - 1)
                ChkSumTemp += CUShort(MBWrRegBuf(StartInd + i) And &HFF)
                ChkSumTemp += CUShort(MBWrRegBuf(StartInd + i) >> 8)
            Next
            ChckSumBuf(3) = ChkSumTemp

            WriteCmpltFlag = 1

            Return (WriteCmpltFlag)

        Catch ex As Exception

            If (LclStdFlg) Then
                MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)

        End Try

    End Function

    ''' <summary>
    ''' Copies registers 384..511 into CnfgExtrPrm. The layout is: eight 32-bit DRegParam at 2..17,
    ''' sixty SRegParam at 18..77, four 21-byte address arrays at 78..119, and BitParam at 120..127.
    ''' WifiSSID and WifiPassword are also taken from registers 2..17.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte

        Dim i As Integer
        Dim StartInd As Integer
        Dim ReadCmpltFlag As Byte

        Try
            ReadCmpltFlag = 0
            StartInd = 384

            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(StartInd + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(StartInd + 1)

            If (CnfgExtrPrm.BlockInitMark <> &HAAAA&) Then
                Return (ReadCmpltFlag)
            End If

            For i = 0 To (8 - 1)
                ' Eight register pairs, high word first, span offsets 2..17; for example, i = 7
                ' joins offsets 16 and 17.
                CnfgExtrPrm.DRegParam(i) = CUInt(MBRdRegBuf(StartInd + 2 + i * 2) * 65536UI + MBRdRegBuf(StartInd + 3 + i * 2))
            Next

            For i = 0 To (60 - 1) '60
                CnfgExtrPrm.SRegParam(i) = MBRdRegBuf(StartInd + 18 + i)
            Next

            For i = 0 To (9)
                ' Same layout as the electric block's byte arrays: EMailAddress2a/2b split at
                ' register 88, and EMailAddress3a/3b split at register 109.
                CnfgExtrPrm.EMailAddress2a(2 * i) = CByte(MBRdRegBuf(StartInd + 78 + i) And &HFF)
                CnfgExtrPrm.EMailAddress2a((2 * i) + 1) = CByte((MBRdRegBuf(StartInd + 78 + i) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress2b((2 * i) + 1) = CByte(MBRdRegBuf(StartInd + 89 + i) And &HFF)
                CnfgExtrPrm.EMailAddress2b((2 * i) + 2) = CByte((MBRdRegBuf(StartInd + 89 + i) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3a(2 * i) = CByte(MBRdRegBuf(StartInd + 99 + i) And &HFF)
                CnfgExtrPrm.EMailAddress3a((2 * i) + 1) = CByte((MBRdRegBuf(StartInd + 99 + i) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3b((2 * i) + 1) = CByte(MBRdRegBuf(StartInd + 110 + i) And &HFF)
                CnfgExtrPrm.EMailAddress3b((2 * i) + 2) = CByte((MBRdRegBuf(StartInd + 110 + i) >> 8) And &HFF)
            Next

            CnfgExtrPrm.EMailAddress2a(40 / 2) = CByte(MBRdRegBuf(StartInd + 88) And &HFF)
            CnfgExtrPrm.EMailAddress2b(0) = CByte((MBRdRegBuf(StartInd + 88) >> 8) And &HFF)
            CnfgExtrPrm.EMailAddress3a(40 / 2) = CByte(MBRdRegBuf(StartInd + 109) And &HFF)
            CnfgExtrPrm.EMailAddress3b(0) = CByte((MBRdRegBuf(StartInd + 109) >> 8) And &HFF)

            ' These registers were already decoded as DRegParam. Here each one is also split into
            ' two bytes, giving 16 WifiSSID bytes from offsets 2..9 and 16 WifiPassword bytes from
            ' offsets 10..17 (8 + 2 + i).
            For i = 0 To (8 - 1)
                CnfgExtrPrm.WifiSSID(2 * i) = CByte(MBRdRegBuf(StartInd + 2 + i) And &HFF)
                CnfgExtrPrm.WifiSSID((2 * i) + 1) = CByte((MBRdRegBuf(StartInd + 2 + i) >> 8) And &HFF)
                CnfgExtrPrm.WifiPassword(2 * i) = CByte(MBRdRegBuf(StartInd + 8 + 2 + i) And &HFF)
                CnfgExtrPrm.WifiPassword((2 * i) + 1) = CByte((MBRdRegBuf(StartInd + 8 + 2 + i) >> 8) And &HFF)
            Next

            For i = 0 To (8 - 1)
                CnfgExtrPrm.BitParam(i) = MBRdRegBuf(StartInd + 120 + i)
            Next

            ReadCmpltFlag = 1

            Return (ReadCmpltFlag)

        Catch ex As Exception

            If (0) Then
                MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)

        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgExtrPrm into registers 384..511 and stores the byte sum of offsets 2..127 in
    ''' ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte

        Dim i As Integer
        Dim StartInd As Integer
        Dim WriteCmpltFlag As Byte
        Dim ChkSumTemp As UInt16
        Const LclStdFlg As Boolean = False

        Try
            WriteCmpltFlag = 0
            StartInd = 384

            MBWrRegBuf(StartInd + 0) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(StartInd + 1) = 0

            If (CnfgExtrPrm.BlockInitMark <> &HAAAA&) Then
                Return (WriteCmpltFlag)
            End If

            For i = 0 To (8 - 1) '8 - 1
                ' Splits each 32-bit value high word first into offsets 2..17, the same registers
                ' the Wi-Fi loop below writes.
                MBWrRegBuf(StartInd + 2 + i * 2) = CUShort((CnfgExtrPrm.DRegParam(i) >> 16) And &HFFFF)
                MBWrRegBuf(StartInd + 3 + i * 2) = CUShort(CnfgExtrPrm.DRegParam(i) And &HFFFF)
            Next

            For i = 0 To (60 - 1)
                MBWrRegBuf(StartInd + 18 + i) = CnfgExtrPrm.SRegParam(i)
            Next

            For i = 0 To (9)
                MBWrRegBuf(StartInd + 78 + i) = CUShort(CnfgExtrPrm.EMailAddress2a(2 * i) And &HFF)
                MBWrRegBuf(StartInd + 78 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2a((2 * i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(StartInd + 89 + i) = CUShort(CnfgExtrPrm.EMailAddress2b((2 * i) + 1) And &HFF)
                MBWrRegBuf(StartInd + 89 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2b((2 * i) + 2)) << 8) And &HFF00)
                MBWrRegBuf(StartInd + 99 + i) = CUShort(CnfgExtrPrm.EMailAddress3a(2 * i) And &HFF)
                MBWrRegBuf(StartInd + 99 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3a((2 * i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(StartInd + 110 + i) = CUShort(CnfgExtrPrm.EMailAddress3b((2 * i) + 1) And &HFF)
                MBWrRegBuf(StartInd + 110 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3b((2 * i) + 2)) << 8) And &HFF00)
            Next

            MBWrRegBuf(StartInd + 88) = CUShort(CnfgExtrPrm.EMailAddress2a(40 / 2) And &HFF)
            MBWrRegBuf(StartInd + 88) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00)
            MBWrRegBuf(StartInd + 109) = CUShort(CnfgExtrPrm.EMailAddress3a(40 / 2) And &HFF)
            MBWrRegBuf(StartInd + 109) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00)

            For i = 0 To (8 - 1)
                MBWrRegBuf(StartInd + 120 + i) = CnfgExtrPrm.BitParam(i)
            Next

            ' This loop runs after the DRegParam loop and writes the same offsets 2..17, so the
            ' buffer ends up holding the WifiSSID and WifiPassword bytes there.
            For i = 0 To (8 - 1) '8 - 1
                MBWrRegBuf(StartInd + 2 + i) = CUShort(CnfgExtrPrm.WifiSSID(2 * i) And &HFF)
                MBWrRegBuf(StartInd + 2 + i) += CUShort((CUShort(CnfgExtrPrm.WifiSSID((2 * i) + 1)) << 8) And &HFF00)
                MBWrRegBuf(StartInd + 8 + 2 + i) = CUShort(CnfgExtrPrm.WifiPassword((2 * i)) And &HFF)
                MBWrRegBuf(StartInd + 8 + 2 + i) += CUShort((CUShort(CnfgExtrPrm.WifiPassword((2 * i) + 1)) << 8) And &HFF00)
            Next

            ' Summed after the Wi-Fi loop, so the checksum covers the bytes left in offsets 2..17
            ' by that loop.
            ChkSumTemp = 0
            For i = 2 To ((128) - 1)
                ChkSumTemp += CUShort(MBWrRegBuf(StartInd + i) And &HFF)
                ChkSumTemp += CUShort(MBWrRegBuf(StartInd + i) >> 8)
            Next
            ChckSumBuf(4) = ChkSumTemp

            WriteCmpltFlag = 1

            Return (WriteCmpltFlag)

        Catch ex As Exception

            If (LclStdFlg) Then
                MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, _
                    MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)

        End Try

    End Function

#End Region

End Class
End Namespace
