' Converts three 128-register configuration blocks between the Modbus-style 16-bit register
' buffers and the form's configuration structures. The blocks start at &H480, &H500 and &H580,
' &H80 apart. Each begins with an init-mark register and a checksum register, and nothing else is
' processed unless the mark equals &HAAAA. The InitSet functions decode MBRdRegBuf into
' CnfgCommPrm, CnfgSynPrm and CnfgInStr1Prm. The InitGet functions encode the first two back into
' MBWrRegBuf and leave a byte-sum checksum in ChckSumBuf. Every function returns 1 on success and
' 0 when the mark is wrong or an exception occurs.
Imports System
Imports System.Drawing
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Imports System.Management
Imports System.Math
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Threading.Thread
Imports System.Net.Sockets

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Synchronisation parameter block. InitSetCnfgSynPrm fills it from MBRdRegBuf at &amp;H500,
    ''' and InitGetCnfgSynPrm serialises it to MBWrRegBuf at the same offsets.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr

#Region "Specifc Parameter & Other Form Functions"

    ''' <summary>
    ''' Decodes the communication block from MBRdRegBuf into CnfgCommPrm. Text and address fields
    ''' hold two bytes per register, low byte at the even array index and high byte at the next odd
    ''' index.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte

        Dim px As Integer
        Dim ri As Integer
        Dim ErrCd As Byte = 0

        Try

            ' Block base. All offsets below are relative to it and stay within ri+0 to ri+127.
            ri = &H480

            CnfgCommPrm.BlockInitMark = CType(MBRdRegBuf(ri + 0), UInt16)
            ' The checksum is stored exactly as read, and nothing in this function compares it
            ' with the data registers.
            CnfgCommPrm.BlockChckSum = CType(MBRdRegBuf(ri + 1), UInt16)

            ' A missing mark returns 0 after only the mark and checksum have been overwritten, so
            ' every other field keeps its previous value.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then Return (ErrCd)

            ' Each of these fields spans 11 registers, or 22 bytes. For example, register ri+2 =
            ' &H4241 gives EngineSiteID(0) = &H41 and EngineSiteID(1) = &H42.
            For px = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * px) = CType((MBRdRegBuf(ri + 2 + px) And &HFF), Byte)
                CnfgCommPrm.EngineSiteID(2 * px + 1) = CType(((MBRdRegBuf(ri + 2 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.EngineSerialNo(2 * px) = CType((MBRdRegBuf(ri + 13 + px) And &HFF), Byte)
                CnfgCommPrm.EngineSerialNo(2 * px + 1) = CType(((MBRdRegBuf(ri + 13 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.PingAddress(2 * px) = CType((MBRdRegBuf(ri + 24 + px) And &HFF), Byte)
                CnfgCommPrm.PingAddress(2 * px + 1) = CType(((MBRdRegBuf(ri + 24 + px) >> 8) And &HFF), Byte)
            Next px

            ' Eight registers give 16 bytes per field. The phone numbers occupy ri+35 to ri+66,
            ' but the APN and SMS fields sit at ri+83 to ri+114, after the DNS and annunciator
            ' registers, so field order does not follow register order.
            For px = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * px) = CType((MBRdRegBuf(ri + 35 + px) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber1(2 * px + 1) = CType(((MBRdRegBuf(ri + 35 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber2(2 * px) = CType((MBRdRegBuf(ri + 43 + px) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber2(2 * px + 1) = CType(((MBRdRegBuf(ri + 43 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber3(2 * px) = CType((MBRdRegBuf(ri + 51 + px) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber3(2 * px + 1) = CType(((MBRdRegBuf(ri + 51 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber4(2 * px) = CType((MBRdRegBuf(ri + 59 + px) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber4(2 * px + 1) = CType(((MBRdRegBuf(ri + 59 + px) >> 8) And &HFF), Byte)

                CnfgCommPrm.APNUserName(2 * px) = CType((MBRdRegBuf(ri + 83 + px) And &HFF), Byte)
                CnfgCommPrm.APNUserName(2 * px + 1) = CType(((MBRdRegBuf(ri + 83 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.APNPassword(2 * px) = CType((MBRdRegBuf(ri + 91 + px) And &HFF), Byte)
                CnfgCommPrm.APNPassword(2 * px + 1) = CType(((MBRdRegBuf(ri + 91 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.APNName(2 * px) = CType((MBRdRegBuf(ri + 99 + px) And &HFF), Byte)
                CnfgCommPrm.APNName(2 * px + 1) = CType(((MBRdRegBuf(ri + 99 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.SMSServCenterNo(2 * px) = CType((MBRdRegBuf(ri + 107 + px) And &HFF), Byte)
                CnfgCommPrm.SMSServCenterNo(2 * px + 1) = CType(((MBRdRegBuf(ri + 107 + px) >> 8) And &HFF), Byte)
            Next px

            ' The DNS extension is 21 bytes: ten full registers at ri+67 to ri+76, plus the low
            ' byte of ri+77. The high byte of ri+77 is not used.
            For px = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * px) = CType((MBRdRegBuf(ri + 67 + px) And &HFF), Byte)
                CnfgCommPrm.DNSDomainNameExtn(2 * px + 1) = CType(((MBRdRegBuf(ri + 67 + px) >> 8) And &HFF), Byte)
            Next px
            CnfgCommPrm.DNSDomainNameExtn(20) = CType((MBRdRegBuf(ri + 77) And &HFF), Byte)

            ' Each address is four bytes from two consecutive registers. AnnunciatorIP comes from
            ' ri+81 and ri+82, and registers ri+78 to ri+80 are not read by this function.
            For px = 0 To 1
                CnfgCommPrm.NetworkIP(2 * px) = CType((MBRdRegBuf(ri + 115 + px) And &HFF), Byte)
                CnfgCommPrm.NetworkIP(2 * px + 1) = CType(((MBRdRegBuf(ri + 115 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.GatewayIP(2 * px) = CType((MBRdRegBuf(ri + 117 + px) And &HFF), Byte)
                CnfgCommPrm.GatewayIP(2 * px + 1) = CType(((MBRdRegBuf(ri + 117 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.SubnetMask(2 * px) = CType((MBRdRegBuf(ri + 119 + px) And &HFF), Byte)
                CnfgCommPrm.SubnetMask(2 * px + 1) = CType(((MBRdRegBuf(ri + 119 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber1(2 * px) = CType((MBRdRegBuf(ri + 121 + px) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber1(2 * px + 1) = CType(((MBRdRegBuf(ri + 121 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber2(2 * px) = CType((MBRdRegBuf(ri + 123 + px) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber2(2 * px + 1) = CType(((MBRdRegBuf(ri + 123 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber3(2 * px) = CType((MBRdRegBuf(ri + 125 + px) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber3(2 * px + 1) = CType(((MBRdRegBuf(ri + 125 + px) >> 8) And &HFF), Byte)
                CnfgCommPrm.AnnunciatorIP(2 * px) = CType((MBRdRegBuf(ri + 81 + px) And &HFF), Byte)
                CnfgCommPrm.AnnunciatorIP(2 * px + 1) = CType(((MBRdRegBuf(ri + 81 + px) >> 8) And &HFF), Byte)
            Next px
            ' Register ri+127 is the last of the block. Its two halves go to the two dummy bytes.
            CnfgCommPrm.DummyByte1 = CType((MBRdRegBuf(ri + 127) And &HFF), Byte)
            CnfgCommPrm.DummyByte2 = CType(((MBRdRegBuf(ri + 127) >> 8) And &HFF), Byte)

            ErrCd = 1
            Return (ErrCd)

        Catch ex As Exception
            ' dbgflg is always False, so the message box is never shown. Any exception, such as an
            ' index past a structure array, returns 0, the same value as a missing mark.
            Dim dbgflg As Boolean = False
            If (dbgflg) Then
                MsgBox("InitSetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Encodes CnfgCommPrm into MBWrRegBuf with the same register map InitSetCnfgCommPrm reads,
    ''' then leaves the block's byte-sum checksum in ChckSumBuf(10).
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        Dim px As Integer
        Dim ri As Integer
        Dim ChckSumVal As UInt16
        Dim ErrCd As Byte = 0

        Try

            ri = &H480
            MBWrRegBuf(ri + 0) = CType(CnfgCommPrm.BlockInitMark, UInt16)
            ' The checksum register in the write buffer is set to 0. The computed sum goes only to
            ' ChckSumBuf(10).
            MBWrRegBuf(ri + 1) = 0

            ' The mark has already been copied out before this check, so a wrong mark still
            ' reaches MBWrRegBuf(ri) while the data registers are left untouched.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then Return (ErrCd)

            For px = 0 To 10
                ' Odd-index byte shifted into the high half, even-index byte added into the low
                ' half. For example, bytes &H41 and &H42 give &H4241.
                MBWrRegBuf(ri + 2 + px) = CType((CType(CnfgCommPrm.EngineSiteID(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 2 + px) += CType(CnfgCommPrm.EngineSiteID(2 * px), UInt16)
                MBWrRegBuf(ri + 13 + px) = CType((CType(CnfgCommPrm.EngineSerialNo(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 13 + px) += CType(CnfgCommPrm.EngineSerialNo(2 * px), UInt16)
                MBWrRegBuf(ri + 24 + px) = CType((CType(CnfgCommPrm.PingAddress(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 24 + px) += CType(CnfgCommPrm.PingAddress(2 * px), UInt16)
            Next px

            For px = 0 To 7
                MBWrRegBuf(ri + 35 + px) = CType((CType(CnfgCommPrm.PhoneNumber1(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 35 + px) += CType(CnfgCommPrm.PhoneNumber1(2 * px), UInt16)
                MBWrRegBuf(ri + 43 + px) = CType((CType(CnfgCommPrm.PhoneNumber2(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 43 + px) += CType(CnfgCommPrm.PhoneNumber2(2 * px), UInt16)
                MBWrRegBuf(ri + 51 + px) = CType((CType(CnfgCommPrm.PhoneNumber3(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 51 + px) += CType(CnfgCommPrm.PhoneNumber3(2 * px), UInt16)
                MBWrRegBuf(ri + 59 + px) = CType((CType(CnfgCommPrm.PhoneNumber4(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 59 + px) += CType(CnfgCommPrm.PhoneNumber4(2 * px), UInt16)

                MBWrRegBuf(ri + 83 + px) = CType((CType(CnfgCommPrm.APNUserName(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 83 + px) += CType(CnfgCommPrm.APNUserName(2 * px), UInt16)
                MBWrRegBuf(ri + 91 + px) = CType((CType(CnfgCommPrm.APNPassword(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 91 + px) += CType(CnfgCommPrm.APNPassword(2 * px), UInt16)
                MBWrRegBuf(ri + 99 + px) = CType((CType(CnfgCommPrm.APNName(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 99 + px) += CType(CnfgCommPrm.APNName(2 * px), UInt16)

                MBWrRegBuf(ri + 107 + px) = CType((CType(CnfgCommPrm.SMSServCenterNo(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 107 + px) += CType(CnfgCommPrm.SMSServCenterNo(2 * px), UInt16)
            Next px

            For px = 0 To 9
                MBWrRegBuf(ri + 67 + px) = CType((CType(CnfgCommPrm.DNSDomainNameExtn(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 67 + px) += CType(CnfgCommPrm.DNSDomainNameExtn(2 * px), UInt16)
            Next px
            ' Byte 20 of the DNS extension alone fills ri+77, so that register's high half is
            ' written as zero.
            MBWrRegBuf(ri + 77) = CType(CnfgCommPrm.DNSDomainNameExtn(20), UInt16)

            For px = 0 To 1
                MBWrRegBuf(ri + 115 + px) = CType((CType(CnfgCommPrm.NetworkIP(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 115 + px) += CType(CnfgCommPrm.NetworkIP(2 * px), UInt16)
                MBWrRegBuf(ri + 117 + px) = CType((CType(CnfgCommPrm.GatewayIP(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 117 + px) += CType(CnfgCommPrm.GatewayIP(2 * px), UInt16)
                MBWrRegBuf(ri + 119 + px) = CType((CType(CnfgCommPrm.SubnetMask(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 119 + px) += CType(CnfgCommPrm.SubnetMask(2 * px), UInt16)
                MBWrRegBuf(ri + 121 + px) = CType((CType(CnfgCommPrm.UserIPNumber1(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 121 + px) += CType(CnfgCommPrm.UserIPNumber1(2 * px), UInt16)
                MBWrRegBuf(ri + 123 + px) = CType((CType(CnfgCommPrm.UserIPNumber2(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 123 + px) += CType(CnfgCommPrm.UserIPNumber2(2 * px), UInt16)
                MBWrRegBuf(ri + 125 + px) = CType((CType(CnfgCommPrm.UserIPNumber3(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 125 + px) += CType(CnfgCommPrm.UserIPNumber3(2 * px), UInt16)
                MBWrRegBuf(ri + 81 + px) = CType((CType(CnfgCommPrm.AnnunciatorIP(2 * px + 1), UInt16) << 8) And &HFF00, UInt16)
                MBWrRegBuf(ri + 81 + px) += CType(CnfgCommPrm.AnnunciatorIP(2 * px), UInt16)
            Next px
            MBWrRegBuf(ri + 127) = CType((CType(CnfgCommPrm.DummyByte2, UInt16) << 8) And &HFF00, UInt16)
            MBWrRegBuf(ri + 127) += CType(CnfgCommPrm.DummyByte1, UInt16)

            ' Sums both bytes of every register from ri+2 to ri+127, skipping the mark and
            ' checksum. The maximum, 126 registers × 2 bytes × 255 = 64260, fits in UInt16, so the
            ' conversion never overflows. Registers ri+78 to ri+80 are not assigned above, so
            ' whatever they already hold is included.
            ChckSumVal = 0
            For px = 2 To 127
                ChckSumVal = CType(ChckSumVal + (MBWrRegBuf(ri + px) And &HFF) + ((MBWrRegBuf(ri + px) >> 8) And &HFF), UInt16)
            Next px
            ChckSumBuf(10) = ChckSumVal

            ErrCd = 1
            Return (ErrCd)

        Catch ex As Exception
            Dim dbgflg As Boolean = False
            If (dbgflg) Then
                MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Decodes the synchronisation block at &amp;H500 into CnfgSynPrm: eight 32-bit values, 102
    ''' single-register values and eight bit-parameter registers.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte

        Dim px As Integer
        Dim ri As Integer
        Dim ErrCd As Byte = 0

        Try

            ri = &H500

            CnfgSynPrm.BlockInitMark = CType(MBRdRegBuf(ri + 0), UInt16)
            CnfgSynPrm.BlockChckSum = CType(MBRdRegBuf(ri + 1), UInt16)

            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then Return (ErrCd)

            For px = 0 To 7
                ' Each 32-bit value takes two registers, high word first. For example, ri+2 =
                ' &H0001 and ri+3 = &H86A0 give 65536 + 34464 = 100000. The eight pairs fill ri+2
                ' to ri+17.
                CnfgSynPrm.DRegParam(px) = MBRdRegBuf(ri + 2 + px * 2) * 65536UI + MBRdRegBuf(ri + 3 + px * 2)
            Next px

            ' 102 registers, ri+18 to ri+119, copied one register per element.
            For px = 0 To 101
                CnfgSynPrm.SRegParam(px) = MBRdRegBuf(ri + 18 + px)
            Next px

            For px = 0 To 7
                ' The last eight registers, ri+120 to ri+127, one per element. Together with the
                ' fields above, this covers the whole block.
                CnfgSynPrm.BitParam(px) = MBRdRegBuf(ri + 120 + px)
            Next px

            ErrCd = 1
            Return (ErrCd)

        Catch ex As Exception
            Dim dbgflg As Boolean = False
            If (dbgflg) Then
                MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Encodes CnfgSynPrm into MBWrRegBuf using the mirror of InitSetCnfgSynPrm's layout, then
    ''' leaves the byte-sum checksum in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte

        Dim px As Integer
        Dim ri As Integer
        Dim ChckSumVal As UInt16
        Dim ErrCd As Byte = 0

        Try

            ri = &H500
            MBWrRegBuf(ri + 0) = CType(CnfgSynPrm.BlockInitMark, UInt16)
            MBWrRegBuf(ri + 1) = 0

            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then Return (ErrCd)

            For px = 0 To 7
                ' Splits each 32-bit value into high and low words in the same order the decoder
                ' reassembles them. For example, 100000 is written as &H0001 then &H86A0.
                MBWrRegBuf(ri + 2 + px * 2) = CType((CnfgSynPrm.DRegParam(px) >> 16) And &HFFFF, UInt16)
                MBWrRegBuf(ri + 3 + px * 2) = CType((CnfgSynPrm.DRegParam(px) >> 0) And &HFFFF, UInt16)
            Next px

            For px = 0 To 101
                MBWrRegBuf(ri + 18 + px) = CType((CnfgSynPrm.SRegParam(px)), UInt16)
            Next px

            For px = 0 To 7
                MBWrRegBuf(ri + 120 + px) = CType((CnfgSynPrm.BitParam(px)), UInt16)
            Next px

            ' Same byte sum as the communication block, with the same 64260 maximum. Every
            ' register from ri+2 to ri+127 is written above, so the result depends only on
            ' CnfgSynPrm.
            ChckSumVal = 0
            For px = 2 To 127
                ChckSumVal = CType(ChckSumVal + (MBWrRegBuf(ri + px) And &HFF) + ((MBWrRegBuf(ri + px) >> 8) And &HFF), UInt16)
            Next px
            ChckSumBuf(11) = ChckSumVal

            ErrCd = 1
            Return (ErrCd)

        Catch ex As Exception
            Dim dbgflg As Boolean = False
            If (dbgflg) Then
                MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Decodes twelve 21-byte digital-input strings from the block at &amp;H580 into CnfgInStr1Prm.
    ''' Consecutive strings are packed without padding, so a string can begin in the high byte of a
    ''' register.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte

        Dim px As Integer
        Dim ri As Integer
        Dim ErrCd As Byte = 0

        Try

            ri = &H580

            CnfgInStr1Prm.BlockInitMark = CType(MBRdRegBuf(ri + 0), UInt16)
            CnfgInStr1Prm.BlockChckSum = CType(MBRdRegBuf(ri + 1), UInt16)

            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then Return (ErrCd)

            ' Strings are laid out in pairs of 42 bytes, or 21 registers, with pair bases at ri+2,
            ' 23, 44, 65, 86 and 107. In the first pair, DigIN01 bytes 0 to 19 come from ri+2 to
            ' ri+11, and DigIN02 bytes 1 to 20 come from ri+13 to ri+22, hence the +1 and +2
            ' indexes.
            For px = 0 To 9
                CnfgInStr1Prm.DigIN01Str(2 * px) = CType((MBRdRegBuf(ri + 2 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN01Str(2 * px + 1) = CType(((MBRdRegBuf(ri + 2 + px) >> 8) And &HFF), Byte)
                CnfgInStr1Prm.DigIN02Str(2 * px + 1) = CType((MBRdRegBuf(ri + 13 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN02Str(2 * px + 2) = CType(((MBRdRegBuf(ri + 13 + px) >> 8) And &HFF), Byte)

                CnfgInStr1Prm.DigIN03Str(2 * px) = CType((MBRdRegBuf(ri + 23 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN03Str(2 * px + 1) = CType(((MBRdRegBuf(ri + 23 + px) >> 8) And &HFF), Byte)
                CnfgInStr1Prm.DigIN04Str(2 * px + 1) = CType((MBRdRegBuf(ri + 34 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN04Str(2 * px + 2) = CType(((MBRdRegBuf(ri + 34 + px) >> 8) And &HFF), Byte)

                CnfgInStr1Prm.DigIN05Str(2 * px) = CType((MBRdRegBuf(ri + 44 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN05Str(2 * px + 1) = CType(((MBRdRegBuf(ri + 44 + px) >> 8) And &HFF), Byte)
                CnfgInStr1Prm.DigIN06Str(2 * px + 1) = CType((MBRdRegBuf(ri + 55 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN06Str(2 * px + 2) = CType(((MBRdRegBuf(ri + 55 + px) >> 8) And &HFF), Byte)

                CnfgInStr1Prm.DigIN07Str(2 * px) = CType((MBRdRegBuf(ri + 65 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN07Str(2 * px + 1) = CType(((MBRdRegBuf(ri + 65 + px) >> 8) And &HFF), Byte)
                CnfgInStr1Prm.DigIN08Str(2 * px + 1) = CType((MBRdRegBuf(ri + 76 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN08Str(2 * px + 2) = CType(((MBRdRegBuf(ri + 76 + px) >> 8) And &HFF), Byte)

                CnfgInStr1Prm.DigIN09Str(2 * px) = CType((MBRdRegBuf(ri + 86 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN09Str(2 * px + 1) = CType(((MBRdRegBuf(ri + 86 + px) >> 8) And &HFF), Byte)
                CnfgInStr1Prm.DigIN10Str(2 * px + 1) = CType((MBRdRegBuf(ri + 97 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN10Str(2 * px + 2) = CType(((MBRdRegBuf(ri + 97 + px) >> 8) And &HFF), Byte)

                CnfgInStr1Prm.DigIN11Str(2 * px) = CType((MBRdRegBuf(ri + 107 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN11Str(2 * px + 1) = CType(((MBRdRegBuf(ri + 107 + px) >> 8) And &HFF), Byte)
                CnfgInStr1Prm.DigIN12Str(2 * px + 1) = CType((MBRdRegBuf(ri + 118 + px) And &HFF), Byte)
                CnfgInStr1Prm.DigIN12Str(2 * px + 2) = CType(((MBRdRegBuf(ri + 118 + px) >> 8) And &HFF), Byte)
            Next px
            ' The middle register of each pair is shared. Its low byte ends the odd-numbered
            ' string at index 20, and its high byte starts the even-numbered string at index 0.
            ' For example, ri+12 splits between DigIN01(20) and DigIN02(0).
            CnfgInStr1Prm.DigIN01Str(20) = CType((MBRdRegBuf(ri + 12) And &HFF), Byte)
            CnfgInStr1Prm.DigIN02Str(0) = CType(((MBRdRegBuf(ri + 12) >> 8) And &HFF), Byte)
            CnfgInStr1Prm.DigIN03Str(20) = CType((MBRdRegBuf(ri + 33) And &HFF), Byte)
            CnfgInStr1Prm.DigIN04Str(0) = CType(((MBRdRegBuf(ri + 33) >> 8) And &HFF), Byte)
            CnfgInStr1Prm.DigIN05Str(20) = CType((MBRdRegBuf(ri + 54) And &HFF), Byte)
            CnfgInStr1Prm.DigIN06Str(0) = CType(((MBRdRegBuf(ri + 54) >> 8) And &HFF), Byte)
            CnfgInStr1Prm.DigIN07Str(20) = CType((MBRdRegBuf(ri + 75) And &HFF), Byte)
            CnfgInStr1Prm.DigIN08Str(0) = CType(((MBRdRegBuf(ri + 75) >> 8) And &HFF), Byte)

            CnfgInStr1Prm.DigIN09Str(20) = CType((MBRdRegBuf(ri + 96) And &HFF), Byte)
            CnfgInStr1Prm.DigIN10Str(0) = CType(((MBRdRegBuf(ri + 96) >> 8) And &HFF), Byte)
            CnfgInStr1Prm.DigIN11Str(20) = CType((MBRdRegBuf(ri + 117) And &HFF), Byte)
            CnfgInStr1Prm.DigIN12Str(0) = CType(((MBRdRegBuf(ri + 117) >> 8) And &HFF), Byte)

            ErrCd = 1
            Return (ErrCd)

        Catch ex As Exception
            Dim dbgflg As Boolean = False
            If (dbgflg) Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try

    End Function

#End Region

End Class
End Namespace
