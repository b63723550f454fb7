' Moves three 128-register configuration blocks between the 16-bit register buffers and the form's
' configuration structures: communication settings at register 1152, sync parameters at 1280 and
' input strings at 1408. The InitSet functions decode registers from MBRdRegBuf into the
' structures. The InitGet functions encode the structures back into MBWrRegBuf and record a
' byte-sum checksum in ChckSumBuf. Every block begins with an init mark register that must equal
' &HAAAA, followed by a checksum register; a block without the mark is not processed past those
' two registers. Each function returns 1 on success and 0 when the mark is missing or an exception
' occurs, so callers must test the result.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.IO.Ports
Imports System.Management
Imports System.Runtime.InteropServices.Marshal


Imports DT_Logo
Imports DK_MultiControls

Imports System
Imports System.Windows.Forms
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form

#Region "InitRTVariables(Decl)"

    ''' <summary>
    ''' Decoded image of the block at register 1280. InitSetCnfgSynPrm fills it and
    ''' InitGetCnfgSynPrm writes it back, so both must keep the same register offsets.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Decoded image of the block at register 1408: twelve 21-byte strings packed two per 21
    ''' registers.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr

#End Region

#Region "InitRT"


    ''' <summary>
    ''' Decodes registers 1152 to 1279 of MBRdRegBuf into CnfgCommPrm. Each register carries two
    ''' bytes of a byte array, low byte first.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte
        Dim i As Integer, ndx As Integer

        Try
            ' The result is a Byte, so False becomes 0. The early exit and the Catch both return
            ' 0, and only reaching the end returns 1.
            InitSetCnfgCommPrm = False

            ndx = 1152
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(ndx + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(ndx + 1)

            ' The mark and checksum fields are overwritten before this test. On a mismatch every
            ' other CnfgCommPrm field keeps its previous value.
            If CnfgCommPrm.BlockInitMark <> &HAAAA Then
                Exit Function
            End If

            For i = 0 To 10
                ' The low byte goes to the even element and the high byte to the next one. For
                ' example, register &H4241 gives EngineSiteID(0) = &H41 and EngineSiteID(1) =
                ' &H42, so 11 registers fill 22 bytes.
                CnfgCommPrm.EngineSiteID(2 * i) = MBRdRegBuf(ndx + 2 + i) And &HFF

                CnfgCommPrm.EngineSiteID(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 2 + i) >> 8) And &HFF))

                CnfgCommPrm.EngineSerialNo(2 * i) = MBRdRegBuf(ndx + 13 + i) And &HFF
                CnfgCommPrm.EngineSerialNo(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 13 + i) >> 8) And &HFF))

                CnfgCommPrm.PingAddress(2 * i) = MBRdRegBuf(ndx + 24 + i) And &HFF
                CnfgCommPrm.PingAddress(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 24 + i) >> 8) And &HFF))
            Next

            ' Eight registers give 16 bytes per field. The APN fields start at offset 83, so
            ' offsets 78 to 82 are not read by this function.
            For i = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * i) = MBRdRegBuf(ndx + 35 + i) And &HFF
                CnfgCommPrm.PhoneNumber1(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 35 + i) >> 8) And &HFF))

                CnfgCommPrm.PhoneNumber2(2 * i) = MBRdRegBuf(ndx + 43 + i) And &HFF
                CnfgCommPrm.PhoneNumber2(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 43 + i) >> 8) And &HFF))

                CnfgCommPrm.PhoneNumber3(2 * i) = MBRdRegBuf(ndx + 51 + i) And &HFF
                CnfgCommPrm.PhoneNumber3(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 51 + i) >> 8) And &HFF))

                CnfgCommPrm.PhoneNumber4(2 * i) = MBRdRegBuf(ndx + 59 + i) And &HFF
                CnfgCommPrm.PhoneNumber4(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 59 + i) >> 8) And &HFF))

                CnfgCommPrm.APNUserName(2 * i) = MBRdRegBuf(ndx + 83 + i) And &HFF
                CnfgCommPrm.APNUserName(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 83 + i) >> 8) And &HFF))

                CnfgCommPrm.APNPassword(2 * i) = MBRdRegBuf(ndx + 91 + i) And &HFF
                CnfgCommPrm.APNPassword(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 91 + i) >> 8) And &HFF))

                CnfgCommPrm.APNName(2 * i) = MBRdRegBuf(ndx + 99 + i) And &HFF
                CnfgCommPrm.APNName(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 99 + i) >> 8) And &HFF))

                CnfgCommPrm.SMSServCenterNo(2 * i) = MBRdRegBuf(ndx + 107 + i) And &HFF
                CnfgCommPrm.SMSServCenterNo(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 107 + i) >> 8) And &HFF))
            Next

            ' This field is 21 bytes long: ten full registers at offsets 67 to 76 give 20 bytes,
            ' and the last byte comes from the low half of offset 77. The high half of offset 77
            ' is discarded.
            For i = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * i) = MBRdRegBuf(ndx + 67 + i) And &HFF
                CnfgCommPrm.DNSDomainNameExtn(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 67 + i) >> 8) And &HFF))
            Next
            CnfgCommPrm.DNSDomainNameExtn(20) = MBRdRegBuf(ndx + 77) And &HFF

            For i = 0 To 1
                ' Each address is 4 bytes in two registers. NetworkIP(0) = 192 and NetworkIP(1) =
                ' 168 correspond to register value &HA8C0.
                CnfgCommPrm.NetworkIP(2 * i) = MBRdRegBuf(ndx + 115 + i) And &HFF
                CnfgCommPrm.NetworkIP(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 115 + i) >> 8) And &HFF))

                CnfgCommPrm.GatewayIP(2 * i) = MBRdRegBuf(ndx + 117 + i) And &HFF
                CnfgCommPrm.GatewayIP(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 117 + i) >> 8) And &HFF))

                CnfgCommPrm.SubnetMask(2 * i) = MBRdRegBuf(ndx + 119 + i) And &HFF
                CnfgCommPrm.SubnetMask(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 119 + i) >> 8) And &HFF))

                CnfgCommPrm.UserIPNumber1(2 * i) = MBRdRegBuf(ndx + 121 + i) And &HFF
                CnfgCommPrm.UserIPNumber1(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 121 + i) >> 8) And &HFF))

                CnfgCommPrm.UserIPNumber2(2 * i) = MBRdRegBuf(ndx + 123 + i) And &HFF
                CnfgCommPrm.UserIPNumber2(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 123 + i) >> 8) And &HFF))

                CnfgCommPrm.UserIPNumber3(2 * i) = MBRdRegBuf(ndx + 125 + i) And &HFF
                CnfgCommPrm.UserIPNumber3(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 125 + i) >> 8) And &HFF))
            Next
            ' Offset 127 is the last register of the 128-register block; its two bytes are kept as
            ' separate fields.
            CnfgCommPrm.DummyByte1 = MBRdRegBuf(ndx + 127) And &HFF
            CnfgCommPrm.DummyByte2 = CByte((MBRdRegBuf(ndx + 127) >> 8) And &HFF)

            InitSetCnfgCommPrm = 1
        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgCommPrm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            InitSetCnfgCommPrm = False
        End Try
    End Function

    ''' <summary>
    ''' Encodes CnfgCommPrm into registers 1152 to 1279 of MBWrRegBuf with the same layout that
    ''' InitSetCnfgCommPrm reads, then computes the block checksum.
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        Dim ChckSumVal As UShort
        Dim i As Integer, ndx As Integer

        Try
            InitGetCnfgCommPrm = False

            ndx = 1152
            MBWrRegBuf(ndx + 0) = CnfgCommPrm.BlockInitMark
            ' The checksum register is written as 0. The computed sum is stored in ChckSumBuf(10)
            ' instead.
            MBWrRegBuf(ndx + 1) = 0

            ' Without the mark, only the first two registers are written, ChckSumBuf(10) is left
            ' unchanged and the function returns 0.
            If CnfgCommPrm.BlockInitMark <> &HAAAA Then
                Exit Function
            End If

            For i = 0 To 10
                ' The odd element is placed in the high byte and the even element is added as the
                ' low byte. EngineSiteID(0) = &H41 and EngineSiteID(1) = &H42 give &H4200 + &H41 =
                ' &H4241.
                MBWrRegBuf(ndx + 2 + i) = (CUShort(CnfgCommPrm.EngineSiteID(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 2 + i) += CnfgCommPrm.EngineSiteID(2 * i)

                MBWrRegBuf(ndx + 13 + i) = (CUShort(CnfgCommPrm.EngineSerialNo(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 13 + i) += CnfgCommPrm.EngineSerialNo(2 * i)

                MBWrRegBuf(ndx + 24 + i) = (CUShort(CnfgCommPrm.PingAddress(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 24 + i) += CnfgCommPrm.PingAddress(2 * i)
            Next

            For i = 0 To 7
                MBWrRegBuf(ndx + 35 + i) = (CUShort(CnfgCommPrm.PhoneNumber1(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 35 + i) += CnfgCommPrm.PhoneNumber1(2 * i)

                MBWrRegBuf(ndx + 43 + i) = (CUShort(CnfgCommPrm.PhoneNumber2(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 43 + i) += CnfgCommPrm.PhoneNumber2(2 * i)

                MBWrRegBuf(ndx + 51 + i) = (CUShort(CnfgCommPrm.PhoneNumber3(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 51 + i) += CnfgCommPrm.PhoneNumber3(2 * i)

                MBWrRegBuf(ndx + 59 + i) = (CUShort(CnfgCommPrm.PhoneNumber4(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 59 + i) += CnfgCommPrm.PhoneNumber4(2 * i)

                MBWrRegBuf(ndx + 83 + i) = (CUShort(CnfgCommPrm.APNUserName(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 83 + i) += CnfgCommPrm.APNUserName(2 * i)

                MBWrRegBuf(ndx + 91 + i) = (CUShort(CnfgCommPrm.APNPassword(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 91 + i) += CnfgCommPrm.APNPassword(2 * i)

                MBWrRegBuf(ndx + 99 + i) = (CUShort(CnfgCommPrm.APNName(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 99 + i) += CnfgCommPrm.APNName(2 * i)

                MBWrRegBuf(ndx + 107 + i) = (CUShort(CnfgCommPrm.SMSServCenterNo(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 107 + i) += CnfgCommPrm.SMSServCenterNo(2 * i)
            Next

            For i = 0 To 9
                MBWrRegBuf(ndx + 67 + i) = (CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 67 + i) += CnfgCommPrm.DNSDomainNameExtn(2 * i)
            Next
            ' The 21st byte is written alone, so the high byte of offset 77 is always zero.
            MBWrRegBuf(ndx + 77) = CnfgCommPrm.DNSDomainNameExtn(20)

            For i = 0 To 1
                MBWrRegBuf(ndx + 115 + i) = (CUShort(CnfgCommPrm.NetworkIP(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 115 + i) += CnfgCommPrm.NetworkIP(2 * i)

                MBWrRegBuf(ndx + 117 + i) = (CUShort(CnfgCommPrm.GatewayIP(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 117 + i) += CnfgCommPrm.GatewayIP(2 * i)

                MBWrRegBuf(ndx + 119 + i) = (CUShort(CnfgCommPrm.SubnetMask(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 119 + i) += CnfgCommPrm.SubnetMask(2 * i)

                MBWrRegBuf(ndx + 121 + i) = (CUShort(CnfgCommPrm.UserIPNumber1(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 121 + i) += CnfgCommPrm.UserIPNumber1(2 * i)

                MBWrRegBuf(ndx + 123 + i) = (CUShort(CnfgCommPrm.UserIPNumber2(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 123 + i) += CnfgCommPrm.UserIPNumber2(2 * i)

                MBWrRegBuf(ndx + 125 + i) = (CUShort(CnfgCommPrm.UserIPNumber3(2 * i + 1)) << 8 And &HFF00)
                MBWrRegBuf(ndx + 125 + i) += CnfgCommPrm.UserIPNumber3(2 * i)
            Next
            MBWrRegBuf(ndx + 127) = (CUShort(CnfgCommPrm.DummyByte2) << 8 And &HFF00)
            MBWrRegBuf(ndx + 127) += CnfgCommPrm.DummyByte1

            ' Sums both bytes of every register from offset 2 to 127 (126 registers). The maximum
            ' is 126 × 2 × 255 = 64260, which fits in a UShort. Offsets 78 to 82 are included with
            ' whatever MBWrRegBuf already holds there.
            ChckSumVal = 0
            For i = 2 To 128 - 1
                ChckSumVal += MBWrRegBuf(ndx + i) And &HFF
                ChckSumVal += (MBWrRegBuf(ndx + i) >> 8)
            Next
            ' Each block has its own slot: 10 for this block and 11 for the sync block.
            ChckSumBuf(10) = ChckSumVal

            InitGetCnfgCommPrm = 1
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgCommPrm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            InitGetCnfgCommPrm = False
        End Try
    End Function

    ''' <summary>
    ''' Decodes registers 1280 to 1407 into CnfgSynPrm: 8 two-register values, 102 single registers
    ''' and 8 bit registers. Together with the two header registers these fill all 128 registers (2
    ''' + 16 + 102 + 8).
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte
        Dim i As Integer, ndx As Integer

        Try
            InitSetCnfgSynPrm = False

            ndx = 1280
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(ndx + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(ndx + 1)

            If CnfgSynPrm.BlockInitMark <> &HAAAA Then
                Exit Function
            End If

            For i = 0 To 7
                ' The first register of each pair is the high word. Registers &H0001 and &H86A0
                ' give &H10000 + &H86A0 = &H186A0, which is 100000.
                CnfgSynPrm.DRegParam(i) = (CUInt(MBRdRegBuf(ndx + 2 + i * 2)) * CUInt(&H10000))
                CnfgSynPrm.DRegParam(i) += (CUInt(MBRdRegBuf(ndx + 3 + i * 2)) And &HFFFF)
            Next

            ' Offsets 18 to 119 follow directly after the eight pairs at offsets 2 to 17.
            For i = 0 To 101
                CnfgSynPrm.SRegParam(i) = MBRdRegBuf(ndx + 18 + i)
            Next

            For i = 0 To 7
                CnfgSynPrm.BitParam(i) = MBRdRegBuf(ndx + 120 + i)
            Next

            InitSetCnfgSynPrm = 1
        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgSynPrm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            InitSetCnfgSynPrm = False
        End Try
    End Function

    ''' <summary>
    ''' Encodes CnfgSynPrm into registers 1280 to 1407 of MBWrRegBuf with the layout read by
    ''' InitSetCnfgSynPrm, and stores the byte-sum checksum in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte
        Dim ChckSumVal As UShort
        Dim i As Integer, ndx As Integer

        Try
            InitGetCnfgSynPrm = False

            ndx = 1280
            MBWrRegBuf(ndx + 0) = CnfgSynPrm.BlockInitMark
            ' As in the communication block, the checksum register is written as 0 and the sum
            ' goes to ChckSumBuf.
            MBWrRegBuf(ndx + 1) = 0

            If CnfgSynPrm.BlockInitMark <> &HAAAA Then
                Exit Function
            End If

            For i = 0 To 7
                ' Splits each value high word first. 100000 (&H186A0) becomes &H0001 at the even
                ' offset and &H86A0 at the next one.
                MBWrRegBuf(ndx + 2 + i * 2) = CUShort((CnfgSynPrm.DRegParam(i) >> 16) And &HFFFF)
                MBWrRegBuf(ndx + 3 + i * 2) = CUShort(CnfgSynPrm.DRegParam(i) And &HFFFF)
            Next

            For i = 0 To 101
                MBWrRegBuf(ndx + 18 + i) = CnfgSynPrm.SRegParam(i)
            Next

            For i = 0 To 7
                MBWrRegBuf(ndx + 120 + i) = CnfgSynPrm.BitParam(i)
            Next

            ' Uses the same byte sum over offsets 2 to 127 as the communication block; the maximum
            ' of 64260 cannot overflow the UShort.
            ChckSumVal = 0
            For i = 2 To 128 - 1
                ChckSumVal += MBWrRegBuf(ndx + i) And &HFF
                ChckSumVal += (MBWrRegBuf(ndx + i) >> 8)
            Next
            ChckSumBuf(11) = ChckSumVal

            InitGetCnfgSynPrm = 1
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgSynPrm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            InitGetCnfgSynPrm = False
        End Try
    End Function

    ''' <summary>
    ''' Decodes registers 1408 to 1535 into twelve 21-byte strings. Each pair of strings shares 21
    ''' registers, so the second string of a pair begins in the high byte of a shared register.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte
        Dim i As Integer, ndx As Integer

        Try
            InitSetCnfgInStr1Prm = False

            ndx = 1408
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(ndx + 0)
            ' The checksum register is copied as read; this function computes no sum.
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(ndx + 1)

            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                Exit Function
            End If

            ' Each pass fills ten registers of every string at once, which is why the offsets step
            ' between pairs (2, 13, 23, 34 and so on). Odd-numbered strings take elements 0 to 19
            ' from their first ten registers.
            For i = 0 To 9
                CnfgInStr1Prm.DigIN01Str(2 * i) = MBRdRegBuf(ndx + 2 + i) And &HFF
                CnfgInStr1Prm.DigIN01Str(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 2 + i) >> 8) And &HFF))

                ' Even-numbered strings are shifted by one element. Elements 1 to 20 come from the
                ' ten registers after the shared one, because element 0 comes from that shared
                ' register's high byte.
                CnfgInStr1Prm.DigIN02Str(2 * i + 1) = MBRdRegBuf(ndx + 13 + i) And &HFF
                CnfgInStr1Prm.DigIN02Str(2 * i + 2) = CByte((CUShort(MBRdRegBuf(ndx + 13 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN03Str(2 * i) = MBRdRegBuf(ndx + 23 + i) And &HFF
                CnfgInStr1Prm.DigIN03Str(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 23 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN04Str(2 * i + 1) = MBRdRegBuf(ndx + 34 + i) And &HFF
                CnfgInStr1Prm.DigIN04Str(2 * i + 2) = CByte((CUShort(MBRdRegBuf(ndx + 34 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN05Str(2 * i) = MBRdRegBuf(ndx + 44 + i) And &HFF
                CnfgInStr1Prm.DigIN05Str(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 44 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN06Str(2 * i + 1) = MBRdRegBuf(ndx + 55 + i) And &HFF
                CnfgInStr1Prm.DigIN06Str(2 * i + 2) = CByte((CUShort(MBRdRegBuf(ndx + 55 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN07Str(2 * i) = MBRdRegBuf(ndx + 65 + i) And &HFF
                CnfgInStr1Prm.DigIN07Str(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 65 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN08Str(2 * i + 1) = MBRdRegBuf(ndx + 76 + i) And &HFF
                CnfgInStr1Prm.DigIN08Str(2 * i + 2) = CByte((CUShort(MBRdRegBuf(ndx + 76 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN09Str(2 * i) = MBRdRegBuf(ndx + 86 + i) And &HFF
                CnfgInStr1Prm.DigIN09Str(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 86 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN10Str(2 * i + 1) = MBRdRegBuf(ndx + 97 + i) And &HFF
                CnfgInStr1Prm.DigIN10Str(2 * i + 2) = CByte((CUShort(MBRdRegBuf(ndx + 97 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN11Str(2 * i) = MBRdRegBuf(ndx + 107 + i) And &HFF
                CnfgInStr1Prm.DigIN11Str(2 * i + 1) = CByte((CUShort(MBRdRegBuf(ndx + 107 + i) >> 8) And &HFF))

                CnfgInStr1Prm.DigIN12Str(2 * i + 1) = MBRdRegBuf(ndx + 118 + i) And &HFF
                CnfgInStr1Prm.DigIN12Str(2 * i + 2) = CByte((CUShort(MBRdRegBuf(ndx + 118 + i) >> 8) And &HFF))
            Next
            ' Offset 12 is shared: its low byte ends DigIN01Str as element 20 and its high byte
            ' starts DigIN02Str as element 0. The pairs repeat every 21 registers at offsets 12,
            ' 33, 54, 75, 96 and 117.
            CnfgInStr1Prm.DigIN01Str(20) = MBRdRegBuf(ndx + 12) And &HFF
            CnfgInStr1Prm.DigIN02Str(0) = CByte((CUShort(MBRdRegBuf(ndx + 12) >> 8) And &HFF))

            CnfgInStr1Prm.DigIN03Str(20) = MBRdRegBuf(ndx + 33) And &HFF
            CnfgInStr1Prm.DigIN04Str(0) = CByte((CUShort(MBRdRegBuf(ndx + 33) >> 8) And &HFF))

            CnfgInStr1Prm.DigIN05Str(20) = MBRdRegBuf(ndx + 54) And &HFF
            CnfgInStr1Prm.DigIN06Str(0) = CByte((CUShort(MBRdRegBuf(ndx + 54) >> 8) And &HFF))

            CnfgInStr1Prm.DigIN07Str(20) = MBRdRegBuf(ndx + 75) And &HFF
            CnfgInStr1Prm.DigIN08Str(0) = CByte((CUShort(MBRdRegBuf(ndx + 75) >> 8) And &HFF))

            CnfgInStr1Prm.DigIN09Str(20) = MBRdRegBuf(ndx + 96) And &HFF
            CnfgInStr1Prm.DigIN10Str(0) = CByte((CUShort(MBRdRegBuf(ndx + 96) >> 8) And &HFF))

            CnfgInStr1Prm.DigIN11Str(20) = MBRdRegBuf(ndx + 117) And &HFF
            ' The last pair ends at offset 127 (DigIN12Str reads offsets 118 to 127), so the
            ' twelve strings fill the block exactly.
            CnfgInStr1Prm.DigIN12Str(0) = CByte((CUShort(MBRdRegBuf(ndx + 117) >> 8) And &HFF))

            ' A success result only means the mark matched. No checksum is computed or compared
            ' here.
            InitSetCnfgInStr1Prm = 1
        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgInStr1Prm() : ---> " + ex.Message, vbInformation, MsgBxPrgTitleStr)
            InitSetCnfgInStr1Prm = False
        End Try
    End Function

#End Region

End Class
End Namespace
