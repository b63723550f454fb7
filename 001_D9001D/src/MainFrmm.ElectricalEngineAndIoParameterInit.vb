' Converts four configuration structures to and from 128-register blocks of the register buffers
' MBWrRegBuf and MBRdRegBuf. Each InitGet function packs one structure into MBWrRegBuf and records
' a byte checksum of the block. Each InitSet function unpacks MBRdRegBuf into a structure. Blocks
' sit at fixed bases: 128 for CnfgElcPrm, 256 for CnfgEngPrm, 384 for CnfgExtrPrm and 512 for
' CnfgIOPrm. In each block, offset 0 holds an init mark, offset 1 a checksum word, and parameters
' start at offset 2. Each function returns 1 on success and 0 when the mark is not &HAAAA or an
' exception is caught.
Imports System.IO.Ports
Imports System
Imports System.Management
Imports DK_MultiControls
Imports AquaGauge
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks.Printing
Imports Microsoft.VisualBasic.PowerPacks.Printing.Compatibility.VB6
Imports System.Windows.Forms

Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

    ''' <summary>
    ''' Extra parameter block, read from registers 384..511 by InitSetCnfgExtrPrm and packed back by
    ''' InitGetCnfgExtrPrm.
    ''' </summary>
    Public CnfgExtrPrm As ConfigStrctr.ExtraPrmStrctr
    ''' <summary>
    ''' Digital I/O parameter block, mapped to registers 512..639 by InitSetCnfgIOPrm and
    ''' InitGetCnfgIOPrm.
    ''' </summary>
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    ''' <summary>
    ''' Block checksums computed by the InitGet functions, in slot 2 for base 128, 3 for base 256, 4
    ''' for base 384 and 5 for base 512. The array must already hold at least six entries, or the
    ''' store throws and the function returns 0.
    ''' </summary>
    Private ChckSumBuf As UInt16()

    ''' <summary>
    ''' Packs CnfgElcPrm into MBWrRegBuf registers 128..255 and leaves its checksum in
    ''' ChckSumBuf(2).
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        Dim CntrU16 As UInt16
        Dim CntrI32 As Int32
        Dim BasePtr As Int32
        Try
            InitGetCnfgElcPrm = 0
            BasePtr = 128
            ' The mark and a zero checksum word are written before the mark test, so even a
            ' rejected block shows its mark in the buffer.
            MBWrRegBuf(BasePtr + 0) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(BasePtr + 1) = 0
            ' Exiting here returns 0 after only offsets 0 and 1 have been written; no parameters
            ' are copied.
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then Exit Function
            For CntrI32 = 0 To 15
                MBWrRegBuf(BasePtr + 2 + CntrI32) = CnfgElcPrm.DRegParam(CntrI32)
            Next
            For CntrI32 = 0 To 59
                MBWrRegBuf(BasePtr + 18 + CntrI32) = CnfgElcPrm.SRegParam(CntrI32)
            Next
            ' Two pairs of text fields, 21 bytes each (indices 0..20), share offsets 78..119 at
            ' two characters per register, with the lower index in the low byte. EMailServerName1
            ' bytes 0..19 go to 78..87, its byte 20 to the low half of 88, EMailServerName2 byte 0
            ' to the high half of 88, and its bytes 1..20 to 89..98. The account and password pair
            ' fill 99..119 the same way. For example, with CntrI32 = 3, offset 81 holds byte 6 low
            ' and byte 7 high.
            For CntrI32 = 0 To 10 - 1
                MBWrRegBuf(BasePtr + 78 + CntrI32) = CnfgElcPrm.EMailServerName1(2 * CntrI32) And &HFF
                ' If the element is a Byte, VB masks its shift count to 0..7, so << 8 would not
                ' move it; CUShort widens it first, and the mask keeps bits 8..15.
                MBWrRegBuf(BasePtr + 78 + CntrI32) += (CUShort(CnfgElcPrm.EMailServerName1(2 * CntrI32 + 1)) << 8) And &HFF00
                MBWrRegBuf(BasePtr + 89 + CntrI32) = CnfgElcPrm.EMailServerName2(2 * CntrI32 + 1) And &HFF
                MBWrRegBuf(BasePtr + 89 + CntrI32) += (CUShort(CnfgElcPrm.EMailServerName2(2 * CntrI32 + 2)) << 8) And &HFF00
                MBWrRegBuf(BasePtr + 99 + CntrI32) = CnfgElcPrm.EMailAccntName(2 * CntrI32) And &HFF
                MBWrRegBuf(BasePtr + 99 + CntrI32) += (CUShort(CnfgElcPrm.EMailAccntName(2 * CntrI32 + 1)) << 8) And &HFF00
                MBWrRegBuf(BasePtr + 110 + CntrI32) = CnfgElcPrm.EMailPswrd(2 * CntrI32 + 1) And &HFF
                MBWrRegBuf(BasePtr + 110 + CntrI32) += (CUShort(CnfgElcPrm.EMailPswrd(2 * CntrI32 + 2)) << 8) And &HFF00
            Next
            MBWrRegBuf(BasePtr + 88) = CnfgElcPrm.EMailServerName1(20) And &HFF
            MBWrRegBuf(BasePtr + 88) += (CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00
            MBWrRegBuf(BasePtr + 109) = CnfgElcPrm.EMailAccntName(20) And &HFF
            MBWrRegBuf(BasePtr + 109) += (CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00
            For CntrI32 = 0 To 7
                MBWrRegBuf(BasePtr + 120 + CntrI32) = CnfgElcPrm.BitParam(CntrI32)
            Next
            ' The checksum adds both bytes of every register at offsets 2..127, skipping the mark
            ' and checksum words. With 16-bit registers, each one adds at most 510, so the 126
            ' registers total at most 64260 and the UInt16 sum cannot overflow. A register holding
            ' &H4142 adds &H41 + &H42 = 131.
            CntrU16 = 0
            For CntrI32 = 2 To 128 - 1
                CntrU16 += (MBWrRegBuf(BasePtr + CntrI32) And &HFF) + (MBWrRegBuf(BasePtr + CntrI32) >> 8)
            Next
            ' The sum is kept only in ChckSumBuf; offset 1 of the block stays 0 here.
            ChckSumBuf(2) = CntrU16
            InitGetCnfgElcPrm = 1
        Catch MsgPrcssng As Exception
            ' Any exception, such as an index outside a buffer or array, is reported only through
            ' this 0 return.
            InitGetCnfgElcPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks registers 256..383 of MBRdRegBuf into CnfgEngPrm; the stored checksum is copied into
    ''' BlockChckSum without being compared here.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        Dim CntrI32 As Int32
        Dim BasePtr As Int32
        Try
            InitSetCnfgEngPrm = 0
            BasePtr = 256
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(BasePtr + 0)
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(BasePtr + 1)
            ' Mark and checksum are copied before the test, so a rejected block still updates them
            ' while the parameter arrays keep their previous contents.
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Exit Function
            For CntrI32 = 0 To 15
                CnfgEngPrm.DRegParam(CntrI32) = MBRdRegBuf(BasePtr + 2 + CntrI32)
            Next
            ' The 102 single-register parameters fill offsets 18..119, so this block carries no
            ' text fields, and BitParam follows at 120..127.
            For CntrI32 = 0 To 101
                CnfgEngPrm.SRegParam(CntrI32) = MBRdRegBuf(BasePtr + 18 + CntrI32)
            Next
            For CntrI32 = 0 To 7
                CnfgEngPrm.BitParam(CntrI32) = MBRdRegBuf(BasePtr + 120 + CntrI32)
            Next
            InitSetCnfgEngPrm = 1
        Catch MsgPrcssng As Exception
            InitSetCnfgEngPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Mirror of InitSetCnfgEngPrm that packs CnfgEngPrm into the same offsets of MBWrRegBuf and
    ''' leaves its checksum in ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        Dim CntrU16 As UInt16
        Dim CntrI32 As Int32
        Dim BasePtr As Int32
        Try
            InitGetCnfgEngPrm = 0
            BasePtr = 256
            MBWrRegBuf(BasePtr + 0) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(BasePtr + 1) = 0
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Exit Function
            For CntrI32 = 0 To 15
                MBWrRegBuf(BasePtr + 2 + CntrI32) = CnfgEngPrm.DRegParam(CntrI32)
            Next
            For CntrI32 = 0 To 101
                MBWrRegBuf(BasePtr + 18 + CntrI32) = CnfgEngPrm.SRegParam(CntrI32)
            Next
            For CntrI32 = 0 To 7
                MBWrRegBuf(BasePtr + 120 + CntrI32) = CnfgEngPrm.BitParam(CntrI32)
            Next
            CntrU16 = 0
            For CntrI32 = 2 To 128 - 1
                CntrU16 += (MBWrRegBuf(BasePtr + CntrI32) And &HFF) + (MBWrRegBuf(BasePtr + CntrI32) >> 8)
            Next
            ChckSumBuf(3) = CntrU16
            InitGetCnfgEngPrm = 1
        Catch MsgPrcssng As Exception
            InitGetCnfgEngPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks registers 384..511 of MBRdRegBuf into CnfgExtrPrm.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        Dim CntrI32 As Int32
        Dim BasePtr As Int32
        Try
            InitSetCnfgExtrPrm = 0
            BasePtr = 384
            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(BasePtr + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(BasePtr + 1)
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Exit Function
            ' Each 32-bit DRegParam spans two registers, high word first: offset 2 = &H0001 and
            ' offset 3 = &H2345 give &H00012345. The UI suffix makes the multiplication UInteger.
            For CntrI32 = 0 To 7
                CnfgExtrPrm.DRegParam(CntrI32) = MBRdRegBuf(BasePtr + 2 + CntrI32 * 2) * 65536UI + MBRdRegBuf(BasePtr + 3 + CntrI32 * 2)
            Next
            For CntrI32 = 0 To 59
                CnfgExtrPrm.SRegParam(CntrI32) = MBRdRegBuf(BasePtr + 18 + CntrI32)
            Next
            ' Same 21-register layout as the text fields of the block at 128. EMailAddress2a/2b
            ' fill offsets 78..98 and EMailAddress3a/3b fill 99..119; index 20 of each "a" string
            ' and index 0 of each "b" string share offsets 88 and 109.
            For CntrI32 = 0 To 10 - 1
                CnfgExtrPrm.EMailAddress2a(2 * CntrI32) = MBRdRegBuf(BasePtr + 78 + CntrI32) And &HFF
                CnfgExtrPrm.EMailAddress2a(2 * CntrI32 + 1) = (MBRdRegBuf(BasePtr + 78 + CntrI32) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress2b(2 * CntrI32 + 1) = MBRdRegBuf(BasePtr + 89 + CntrI32) And &HFF
                CnfgExtrPrm.EMailAddress2b(2 * CntrI32 + 2) = (MBRdRegBuf(BasePtr + 89 + CntrI32) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress3a(2 * CntrI32) = MBRdRegBuf(BasePtr + 99 + CntrI32) And &HFF
                CnfgExtrPrm.EMailAddress3a(2 * CntrI32 + 1) = (MBRdRegBuf(BasePtr + 99 + CntrI32) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress3b(2 * CntrI32 + 1) = MBRdRegBuf(BasePtr + 110 + CntrI32) And &HFF
                CnfgExtrPrm.EMailAddress3b(2 * CntrI32 + 2) = (MBRdRegBuf(BasePtr + 110 + CntrI32) >> 8) And &HFF
            Next
            CnfgExtrPrm.EMailAddress2a(20) = MBRdRegBuf(BasePtr + 88) And &HFF
            CnfgExtrPrm.EMailAddress2b(0) = (MBRdRegBuf(BasePtr + 88) >> 8) And &HFF
            CnfgExtrPrm.EMailAddress3a(20) = MBRdRegBuf(BasePtr + 109) And &HFF
            CnfgExtrPrm.EMailAddress3b(0) = (MBRdRegBuf(BasePtr + 109) >> 8) And &HFF
            ' WifiSSID takes 16 bytes from offsets 2..9 and WifiPassword 16 bytes from 10..17, the
            ' same registers read above as DRegParam words.
            For CntrI32 = 0 To 8 - 1
                CnfgExtrPrm.WifiSSID(2 * CntrI32) = MBRdRegBuf(BasePtr + 2 + CntrI32) And &HFF
                CnfgExtrPrm.WifiSSID(2 * CntrI32 + 1) = (MBRdRegBuf(BasePtr + 2 + CntrI32) >> 8) And &HFF
                CnfgExtrPrm.WifiPassword(2 * CntrI32) = MBRdRegBuf(BasePtr + 8 + 2 + CntrI32) And &HFF
                CnfgExtrPrm.WifiPassword(2 * CntrI32 + 1) = (MBRdRegBuf(BasePtr + 8 + 2 + CntrI32) >> 8) And &HFF
            Next
            For CntrI32 = 0 To 7
                CnfgExtrPrm.BitParam(CntrI32) = MBRdRegBuf(BasePtr + 120 + CntrI32)
            Next
            InitSetCnfgExtrPrm = 1
        Catch MsgPrcssng As Exception
            InitSetCnfgExtrPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Mirror of InitSetCnfgExtrPrm that leaves its checksum in ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        Dim CntrU16 As UInt16
        Dim CntrI32 As Int32
        Dim BasePtr As Int32
        Try
            InitGetCnfgExtrPrm = 0
            BasePtr = 384
            MBWrRegBuf(BasePtr + 0) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(BasePtr + 1) = 0
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Exit Function
            For CntrI32 = 0 To 7
                ' Splits each 32-bit value into a high word at the even offset and a low word at
                ' the odd one, so &H00012345 becomes &H0001 then &H2345.
                MBWrRegBuf(BasePtr + 2 + CntrI32 * 2) = (CnfgExtrPrm.DRegParam(CntrI32) >> 16) And &HFFFF
                MBWrRegBuf(BasePtr + 3 + CntrI32 * 2) = CnfgExtrPrm.DRegParam(CntrI32) And &HFFFF
            Next
            For CntrI32 = 0 To 59
                MBWrRegBuf(BasePtr + 18 + CntrI32) = CnfgExtrPrm.SRegParam(CntrI32)
            Next
            For CntrI32 = 0 To 10 - 1
                MBWrRegBuf(BasePtr + 78 + CntrI32) = CnfgExtrPrm.EMailAddress2a(2 * CntrI32) And &HFF
                MBWrRegBuf(BasePtr + 78 + CntrI32) += (CUShort(CnfgExtrPrm.EMailAddress2a(2 * CntrI32 + 1)) << 8) And &HFF00
                MBWrRegBuf(BasePtr + 89 + CntrI32) = CnfgExtrPrm.EMailAddress2b(2 * CntrI32 + 1) And &HFF
                MBWrRegBuf(BasePtr + 89 + CntrI32) += (CUShort(CnfgExtrPrm.EMailAddress2b(2 * CntrI32 + 2)) << 8) And &HFF00
                MBWrRegBuf(BasePtr + 99 + CntrI32) = CnfgExtrPrm.EMailAddress3a(2 * CntrI32) And &HFF
                MBWrRegBuf(BasePtr + 99 + CntrI32) += (CUShort(CnfgExtrPrm.EMailAddress3a(2 * CntrI32 + 1)) << 8) And &HFF00
                MBWrRegBuf(BasePtr + 110 + CntrI32) = CnfgExtrPrm.EMailAddress3b(2 * CntrI32 + 1) And &HFF
                MBWrRegBuf(BasePtr + 110 + CntrI32) += (CUShort(CnfgExtrPrm.EMailAddress3b(2 * CntrI32 + 2)) << 8) And &HFF00
            Next
            MBWrRegBuf(BasePtr + 88) = CnfgExtrPrm.EMailAddress2a(20) And &HFF
            MBWrRegBuf(BasePtr + 88) += (CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00
            MBWrRegBuf(BasePtr + 109) = CnfgExtrPrm.EMailAddress3a(20) And &HFF
            MBWrRegBuf(BasePtr + 109) += (CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00
            For CntrI32 = 0 To 7
                MBWrRegBuf(BasePtr + 120 + CntrI32) = CnfgExtrPrm.BitParam(CntrI32)
            Next
            ' This loop runs after the DRegParam loop and rewrites offsets 2..17. The SSID and
            ' password bytes are therefore what remain in those registers and what the checksum
            ' below adds.
            For CntrI32 = 0 To 8 - 1
                MBWrRegBuf(BasePtr + 2 + CntrI32) = CnfgExtrPrm.WifiSSID(2 * CntrI32) And &HFF
                MBWrRegBuf(BasePtr + 2 + CntrI32) += (CUShort(CnfgExtrPrm.WifiSSID(2 * CntrI32 + 1)) << 8) And &HFF00
                MBWrRegBuf(BasePtr + 8 + 2 + CntrI32) = CnfgExtrPrm.WifiPassword(2 * CntrI32) And &HFF
                MBWrRegBuf(BasePtr + 8 + 2 + CntrI32) += (CUShort(CnfgExtrPrm.WifiPassword(2 * CntrI32 + 1)) << 8) And &HFF00
            Next
            CntrU16 = 0
            For CntrI32 = 2 To 128 - 1
                CntrU16 += (MBWrRegBuf(BasePtr + CntrI32) And &HFF) + (MBWrRegBuf(BasePtr + CntrI32) >> 8)
            Next
            ChckSumBuf(4) = CntrU16
            InitGetCnfgExtrPrm = 1
        Catch MsgPrcssng As Exception
            InitGetCnfgExtrPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks registers 512..639 into CnfgIOPrm: 44 digital input words at offsets 2..45, 40
    ''' digital output words at 46..85 and 8 LED words at 86..93.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        Dim CntrI32 As Int32
        Dim BasePtr As Int32
        Try
            InitSetCnfgIOPrm = 0
            BasePtr = 512
            CnfgIOPrm.BlockInitMark = MBRdRegBuf(BasePtr + 0)
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(BasePtr + 1)
            ' As in the other InitSet functions, a missing mark still updates BlockInitMark and
            ' BlockChckSum before returning 0.
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then Exit Function
            For CntrI32 = 0 To 43
                CnfgIOPrm.DigINParam(CntrI32) = MBRdRegBuf(BasePtr + 2 + CntrI32)
            Next
            For CntrI32 = 0 To 39
                CnfgIOPrm.DigOUTParam(CntrI32) = MBRdRegBuf(BasePtr + 46 + CntrI32)
            Next
            For CntrI32 = 0 To 7
                CnfgIOPrm.LEDParam(CntrI32) = MBRdRegBuf(BasePtr + 86 + CntrI32)
            Next
            ' EMailAddress1a indices 0..19 come from offsets 94..103 and index 20 from the low
            ' byte of 104. EMailAddress1b index 0 comes from the high byte of 104 and indices
            ' 1..20 from 105..114.
            For CntrI32 = 0 To 10 - 1
                CnfgIOPrm.EMailAddress1a(2 * CntrI32) = MBRdRegBuf(BasePtr + 94 + CntrI32) And &HFF
                CnfgIOPrm.EMailAddress1a(2 * CntrI32 + 1) = (MBRdRegBuf(BasePtr + 94 + CntrI32) >> 8) And &HFF
                CnfgIOPrm.EMailAddress1b(2 * CntrI32 + 1) = MBRdRegBuf(BasePtr + 105 + CntrI32) And &HFF
                CnfgIOPrm.EMailAddress1b(2 * CntrI32 + 2) = (MBRdRegBuf(BasePtr + 105 + CntrI32) >> 8) And &HFF
            Next
            CnfgIOPrm.EMailAddress1a(20) = MBRdRegBuf(BasePtr + 104) And &HFF
            CnfgIOPrm.EMailAddress1b(0) = (MBRdRegBuf(BasePtr + 104) >> 8) And &HFF
            ' APNNameExtn gets 16 bytes from offsets 115..122; offsets 123..127 are not read into
            ' the structure.
            For CntrI32 = 0 To 8 - 1
                CnfgIOPrm.APNNameExtn(2 * CntrI32) = MBRdRegBuf(BasePtr + 115 + CntrI32) And &HFF
                CnfgIOPrm.APNNameExtn(2 * CntrI32 + 1) = (MBRdRegBuf(BasePtr + 115 + CntrI32) >> 8) And &HFF
            Next
            InitSetCnfgIOPrm = 1
        Catch MsgPrcssng As Exception
            InitSetCnfgIOPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Mirror of InitSetCnfgIOPrm that leaves its checksum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte
        Dim CntrU16 As UInt16
        Dim CntrI32 As Int32
        Dim BasePtr As Int32
        Try
            InitGetCnfgIOPrm = 0
            BasePtr = 512
            MBWrRegBuf(BasePtr + 0) = CnfgIOPrm.BlockInitMark
            MBWrRegBuf(BasePtr + 1) = 0
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then Exit Function
            For CntrI32 = 0 To 43
                MBWrRegBuf(BasePtr + 2 + CntrI32) = CnfgIOPrm.DigINParam(CntrI32)
            Next
            For CntrI32 = 0 To 39
                MBWrRegBuf(BasePtr + 46 + CntrI32) = CnfgIOPrm.DigOUTParam(CntrI32)
            Next
            For CntrI32 = 0 To 7
                MBWrRegBuf(BasePtr + 86 + CntrI32) = CnfgIOPrm.LEDParam(CntrI32)
            Next
            For CntrI32 = 0 To 10 - 1
                MBWrRegBuf(BasePtr + 94 + CntrI32) = CnfgIOPrm.EMailAddress1a(2 * CntrI32) And &HFF
                MBWrRegBuf(BasePtr + 94 + CntrI32) += (CUShort(CnfgIOPrm.EMailAddress1a(2 * CntrI32 + 1)) << 8) And &HFF00
                MBWrRegBuf(BasePtr + 105 + CntrI32) = CnfgIOPrm.EMailAddress1b(2 * CntrI32 + 1) And &HFF
                MBWrRegBuf(BasePtr + 105 + CntrI32) += (CUShort(CnfgIOPrm.EMailAddress1b(2 * CntrI32 + 2)) << 8) And &HFF00
            Next
            MBWrRegBuf(BasePtr + 104) = CnfgIOPrm.EMailAddress1a(20) And &HFF
            MBWrRegBuf(BasePtr + 104) += (CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00
            For CntrI32 = 0 To 8 - 1
                MBWrRegBuf(BasePtr + 115 + CntrI32) = CnfgIOPrm.APNNameExtn(2 * CntrI32) And &HFF
                MBWrRegBuf(BasePtr + 115 + CntrI32) += (CUShort(CnfgIOPrm.APNNameExtn(2 * CntrI32 + 1)) << 8) And &HFF00
            Next
            ' This function does not write offsets 123..127, but they still enter the sum, so
            ' whatever MBWrRegBuf already holds there affects ChckSumBuf(5).
            CntrU16 = 0
            For CntrI32 = 2 To 128 - 1
                CntrU16 += (MBWrRegBuf(BasePtr + CntrI32) And &HFF) + (MBWrRegBuf(BasePtr + CntrI32) >> 8)
            Next
            ChckSumBuf(5) = CntrU16
            InitGetCnfgIOPrm = 1
        Catch MsgPrcssng As Exception
            InitGetCnfgIOPrm = 0
        End Try
    End Function

End Class
End Namespace
