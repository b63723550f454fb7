' Copies three 128-register configuration blocks between the form's structure fields and the
' register buffers. The block at 1152 is unpacked from MBRdRegBuf into CnfgCommPrm and packed back
' into MBWrRegBuf, the block at 1280 is packed from CnfgSynPrm into MBWrRegBuf, and the block at
' 1408 is unpacked from MBRdRegBuf into CnfgInStr1Prm. Each block opens with a mark register that
' must equal &HAAAA, followed by a checksum register, and every method stops with 0 when the mark
' differs. Text and address fields travel two bytes per 16-bit register. The packing methods sum
' the bytes of registers 2 through 127 into ChckSumBuf and write 0 into the block's own checksum
' register.
Option Strict Off
Option Explicit On

Imports System.Data.Sql
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled from register block 1152 by InitSetCnfgCommPrm and written back to the same layout by
    ''' InitGetCnfgCommPrm; its byte arrays must already be sized (EngineSiteID, for example, is
    ''' indexed up to 21), otherwise the index error is caught and the method returns 0.
    ''' </summary>
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    ''' <summary>
    ''' Source for the 1280 block; it needs at least 8 DRegParam, 102 SRegParam and 8 BitParam
    ''' entries for InitGetCnfgSynPrm to finish.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Target of the 1408 block; each DigIN01Str to DigIN12Str array is written at indices 0
    ''' through 20, so each needs 21 entries.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr

    ''' <summary>
    ''' Unpacks register block 1152 of MBRdRegBuf into CnfgCommPrm and returns 1, or 0 on a bad mark
    ''' or an exception.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte

        Dim i As Int32
        Dim Idx As Int32
        Dim RetVal As Byte

        Try
            RetVal = 0
            ' The comms block spans registers 1152 to 1279, and every offset below is relative to
            ' this base.
            Idx = 1152
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(Idx + 0)
            ' The checksum is stored as read; this method does not compare it against the data.
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(Idx + 1)
            ' On a mark other than &HAAAA only the two header fields have changed; all other
            ' fields keep their earlier contents.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgCommPrm = RetVal
                Exit Function
            End If

            ' Eleven registers give 22 bytes per field: EngineSiteID at offsets 2 to 12,
            ' EngineSerialNo at 13 to 23, PingAddress at 24 to 34.
            For i = 0 To 10
                ' The low byte goes to the even index and the high byte to the odd one, e.g. a
                ' register holding &H1234 yields &H34 at index 0 and &H12 at index 1.
                CnfgCommPrm.EngineSiteID(2 * i + 0) = CType(MBRdRegBuf(Idx + 2 + i) And &HFF, Byte)                     '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.EngineSiteID(2 * i + 1) = CType((MBRdRegBuf(Idx + 2 + i) >> 8) And &HFF, Byte)              '0x#0

                CnfgCommPrm.EngineSerialNo(2 * i + 0) = CType(MBRdRegBuf(Idx + 13 + i) And &HFF, Byte)                  '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.EngineSerialNo(2 * i + 1) = CType((MBRdRegBuf(Idx + 13 + i) >> 8) And &HFF, Byte)           '0x#0

                CnfgCommPrm.PingAddress(2 * i + 0) = CType(MBRdRegBuf(Idx + 24 + i) And &HFF, Byte)                     '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.PingAddress(2 * i + 1) = CType((MBRdRegBuf(Idx + 24 + i) >> 8) And &HFF, Byte)              '0x#0
            Next

            ' Eight registers per field give 16 bytes each; the offsets are not contiguous, with
            ' the phone numbers at 35 to 66 and the APN and SMS fields at 83 to 114.
            For i = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * i + 0) = CType(MBRdRegBuf(Idx + 35 + i) And &HFF, Byte)                    '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.PhoneNumber1(2 * i + 1) = CType((MBRdRegBuf(Idx + 35 + i) >> 8) And &HFF, Byte)             '0x#0

                CnfgCommPrm.PhoneNumber2(2 * i + 0) = CType(MBRdRegBuf(Idx + 43 + i) And &HFF, Byte)                    '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.PhoneNumber2(2 * i + 1) = CType((MBRdRegBuf(Idx + 43 + i) >> 8) And &HFF, Byte)             '0x#0

                CnfgCommPrm.PhoneNumber3(2 * i + 0) = CType(MBRdRegBuf(Idx + 51 + i) And &HFF, Byte)                    '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.PhoneNumber3(2 * i + 1) = CType((MBRdRegBuf(Idx + 51 + i) >> 8) And &HFF, Byte)             '0x#0

                CnfgCommPrm.PhoneNumber4(2 * i + 0) = CType(MBRdRegBuf(Idx + 59 + i) And &HFF, Byte)                    '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.PhoneNumber4(2 * i + 1) = CType((MBRdRegBuf(Idx + 59 + i) >> 8) And &HFF, Byte)             '0x#0

                CnfgCommPrm.APNUserName(2 * i + 0) = CType(MBRdRegBuf(Idx + 83 + i) And &HFF, Byte)                     '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.APNUserName(2 * i + 1) = CType((MBRdRegBuf(Idx + 83 + i) >> 8) And &HFF, Byte)              '0x#0

                CnfgCommPrm.APNPassword(2 * i + 0) = CType(MBRdRegBuf(Idx + 91 + i) And &HFF, Byte)                     '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.APNPassword(2 * i + 1) = CType((MBRdRegBuf(Idx + 91 + i) >> 8) And &HFF, Byte)              '0x#0

                CnfgCommPrm.APNName(2 * i + 0) = CType(MBRdRegBuf(Idx + 99 + i) And &HFF, Byte)                         '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.APNName(2 * i + 1) = CType((MBRdRegBuf(Idx + 99 + i) >> 8) And &HFF, Byte)                  '0x#0

                CnfgCommPrm.SMSServCenterNo(2 * i + 0) = CType(MBRdRegBuf(Idx + 107 + i) And &HFF, Byte)                '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.SMSServCenterNo(2 * i + 1) = CType((MBRdRegBuf(Idx + 107 + i) >> 8) And &HFF, Byte)         '0x#0
            Next
            ' Ten registers give indices 0 to 19, and the low byte of offset 77 supplies index 20,
            ' so this field holds 21 bytes.
            For i = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * i + 0) = CType(MBRdRegBuf(Idx + 67 + i) And &HFF, Byte)               '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.DNSDomainNameExtn(2 * i + 1) = CType((MBRdRegBuf(Idx + 67 + i) >> 8) And &HFF, Byte)        '0x#0
            Next
            ' Only the low byte of offset 77 is used; its high byte is not copied anywhere.
            CnfgCommPrm.DNSDomainNameExtn(2 * 10 + 0) = CType(MBRdRegBuf(Idx + 77) And &HFF, Byte)                      '0x0#

            ' Each address field takes two registers, which is four bytes; AnnunciatorIP sits at
            ' offsets 81 and 82, apart from the others at 115 to 126.
            For i = 0 To 1
                CnfgCommPrm.NetworkIP(2 * i + 0) = CType(MBRdRegBuf(Idx + 115 + i) And &HFF, Byte)                      '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.NetworkIP(2 * i + 1) = CType((MBRdRegBuf(Idx + 115 + i) >> 8) And &HFF, Byte)               '0x#0

                CnfgCommPrm.GatewayIP(2 * i + 0) = CType(MBRdRegBuf(Idx + 117 + i) And &HFF, Byte)                      '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.GatewayIP(2 * i + 1) = CType((MBRdRegBuf(Idx + 117 + i) >> 8) And &HFF, Byte)               '0x#0

                CnfgCommPrm.SubnetMask(2 * i + 0) = CType(MBRdRegBuf(Idx + 119 + i) And &HFF, Byte)                     '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.SubnetMask(2 * i + 1) = CType((MBRdRegBuf(Idx + 119 + i) >> 8) And &HFF, Byte)              '0x#0

                CnfgCommPrm.UserIPNumber1(2 * i + 0) = CType(MBRdRegBuf(Idx + 121 + i) And &HFF, Byte)                  '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.UserIPNumber1(2 * i + 1) = CType((MBRdRegBuf(Idx + 121 + i) >> 8) And &HFF, Byte)           '0x#0

                CnfgCommPrm.UserIPNumber2(2 * i + 0) = CType(MBRdRegBuf(Idx + 123 + i) And &HFF, Byte)                  '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.UserIPNumber2(2 * i + 1) = CType((MBRdRegBuf(Idx + 123 + i) >> 8) And &HFF, Byte)           '0x#0

                CnfgCommPrm.UserIPNumber3(2 * i + 0) = CType(MBRdRegBuf(Idx + 125 + i) And &HFF, Byte)                  '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.UserIPNumber3(2 * i + 1) = CType((MBRdRegBuf(Idx + 125 + i) >> 8) And &HFF, Byte)           '0x#0

                CnfgCommPrm.AnnunciatorIP(2 * i + 0) = CType(MBRdRegBuf(Idx + 81 + i) And &HFF, Byte)                   '0x0# 0x#0 LSB/MSB
                CnfgCommPrm.AnnunciatorIP(2 * i + 1) = CType((MBRdRegBuf(Idx + 81 + i) >> 8) And &HFF, Byte)            '0x#0
            Next
            ' Offset 127 is the last register of the block, split into two single bytes.
            CnfgCommPrm.DummyByte1 = CType(MBRdRegBuf(Idx + 127) And &HFF, Byte)                                        '0x0#
            CnfgCommPrm.DummyByte2 = CType((MBRdRegBuf(Idx + 127) >> 8) And &HFF, Byte)                                 '0x#0
            ' 1 is returned only after every field has been copied.
            RetVal = 1
            InitSetCnfgCommPrm = RetVal
        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception, such as an undersized array, ends here with 0; fields copied before
            ' the failure keep their new values.
            Return (0)
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgCommPrm back into register block 1152 of MBWrRegBuf in the same layout that
    ''' InitSetCnfgCommPrm reads, then stores the block's byte checksum in ChckSumBuf(10).
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte

        Dim i As Int32
        Dim Idx As Int32
        Dim RetVal As Byte

        Dim TmpChcksum As UInt16

        Try
            RetVal = 0
            Idx = 1152

            MBWrRegBuf(Idx + 0) = CnfgCommPrm.BlockInitMark
            ' Register 1 is written as 0; the computed checksum goes to ChckSumBuf instead.
            MBWrRegBuf(Idx + 1) = 0
            ' The mark and the zero checksum register are written even when the mark is rejected,
            ' but the data registers are left untouched.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgCommPrm = RetVal
                Exit Function
            End If

            For i = 0 To 10
                ' The odd-index byte is shifted into the high half first, e.g. &H12 becomes
                ' &H1200; the mask keeps the value within 16 bits.
                MBWrRegBuf(Idx + 2 + i) = CType((CType(CnfgCommPrm.EngineSiteID(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)          '0x#0
                ' Adding the even-index byte fills the empty low half, so the sum equals a bitwise
                ' OR, e.g. &H1200 + &H34 = &H1234.
                MBWrRegBuf(Idx + 2 + i) += CnfgCommPrm.EngineSiteID(2 * i + 0)                                                          '0x0#

                MBWrRegBuf(Idx + 13 + i) = CType((CType(CnfgCommPrm.EngineSerialNo(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)       '0x#0
                MBWrRegBuf(Idx + 13 + i) += CnfgCommPrm.EngineSerialNo(2 * i + 0)                                                       '0x0#

                MBWrRegBuf(Idx + 24 + i) = CType((CType(CnfgCommPrm.PingAddress(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)          '0x#0
                MBWrRegBuf(Idx + 24 + i) += CnfgCommPrm.PingAddress(2 * i + 0)                                                          '0x0#
            Next

            For i = 0 To 7
                MBWrRegBuf(Idx + 35 + i) = CType((CType(CnfgCommPrm.PhoneNumber1(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)         '0x#0
                MBWrRegBuf(Idx + 35 + i) += CnfgCommPrm.PhoneNumber1(2 * i + 0)                                                         '0x0#

                MBWrRegBuf(Idx + 43 + i) = CType((CType(CnfgCommPrm.PhoneNumber2(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)         '0x#0
                MBWrRegBuf(Idx + 43 + i) += CnfgCommPrm.PhoneNumber2(2 * i + 0)                                                         '0x0#

                MBWrRegBuf(Idx + 51 + i) = CType((CType(CnfgCommPrm.PhoneNumber3(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)         '0x#0
                MBWrRegBuf(Idx + 51 + i) += CnfgCommPrm.PhoneNumber3(2 * i + 0)                                                         '0x0#

                MBWrRegBuf(Idx + 59 + i) = CType((CType(CnfgCommPrm.PhoneNumber4(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)         '0x#0
                MBWrRegBuf(Idx + 59 + i) += CnfgCommPrm.PhoneNumber4(2 * i + 0)                                                         '0x0#

                MBWrRegBuf(Idx + 83 + i) = CType((CType(CnfgCommPrm.APNUserName(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)          '0x#0
                MBWrRegBuf(Idx + 83 + i) += CnfgCommPrm.APNUserName(2 * i + 0)                                                          '0x0#

                MBWrRegBuf(Idx + 91 + i) = CType((CType(CnfgCommPrm.APNPassword(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)          '0x#0
                MBWrRegBuf(Idx + 91 + i) += CnfgCommPrm.APNPassword(2 * i + 0)                                                          '0x0#

                MBWrRegBuf(Idx + 99 + i) = CType((CType(CnfgCommPrm.APNName(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)              '0x#0
                MBWrRegBuf(Idx + 99 + i) += CnfgCommPrm.APNName(2 * i + 0)                                                              '0x0#

                MBWrRegBuf(Idx + 107 + i) = CType((CType(CnfgCommPrm.SMSServCenterNo(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)     '0x#0
                MBWrRegBuf(Idx + 107 + i) += CnfgCommPrm.SMSServCenterNo(2 * i + 0)                                                     '0x0#
            Next
            For i = 0 To 9
                MBWrRegBuf(Idx + 67 + i) = CType((CType(CnfgCommPrm.DNSDomainNameExtn(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)    '0x#0
                MBWrRegBuf(Idx + 67 + i) += CnfgCommPrm.DNSDomainNameExtn(2 * i + 0)                                                    '0x0#
            Next
            ' Offset 77 gets only byte 20 of DNSDomainNameExtn, so its high byte is 0.
            MBWrRegBuf(Idx + 77) = CnfgCommPrm.DNSDomainNameExtn(2 * 10 + 0)                                                            '0x0#

            For i = 0 To 1
                MBWrRegBuf(Idx + 115 + i) = CType((CType(CnfgCommPrm.NetworkIP(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)           '0x#0
                MBWrRegBuf(Idx + 115 + i) += CnfgCommPrm.NetworkIP(2 * i + 0)                                                           '0x0#

                MBWrRegBuf(Idx + 117 + i) = CType((CType(CnfgCommPrm.GatewayIP(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)           '0x#0
                MBWrRegBuf(Idx + 117 + i) += CnfgCommPrm.GatewayIP(2 * i + 0)                                                           '0x0#

                MBWrRegBuf(Idx + 119 + i) = CType((CType(CnfgCommPrm.SubnetMask(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)          '0x#0
                MBWrRegBuf(Idx + 119 + i) += CnfgCommPrm.SubnetMask(2 * i + 0)                                                          '0x0#

                MBWrRegBuf(Idx + 121 + i) = CType((CType(CnfgCommPrm.UserIPNumber1(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)       '0x#0
                MBWrRegBuf(Idx + 121 + i) += CnfgCommPrm.UserIPNumber1(2 * i + 0)                                                       '0x0#

                MBWrRegBuf(Idx + 123 + i) = CType((CType(CnfgCommPrm.UserIPNumber2(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)       '0x#0
                MBWrRegBuf(Idx + 123 + i) += CnfgCommPrm.UserIPNumber2(2 * i + 0)                                                       '0x0#

                MBWrRegBuf(Idx + 125 + i) = CType((CType(CnfgCommPrm.UserIPNumber3(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)       '0x#0
                MBWrRegBuf(Idx + 125 + i) += CnfgCommPrm.UserIPNumber3(2 * i + 0)                                                       '0x0#

                MBWrRegBuf(Idx + 81 + i) = CType((CType(CnfgCommPrm.AnnunciatorIP(2 * i + 1), UInt16) << 8) And &HFF00, UInt16)        '0x#0
                MBWrRegBuf(Idx + 81 + i) += CnfgCommPrm.AnnunciatorIP(2 * i + 0)                                                        '0x0#
            Next
            ' The high byte is built from DummyByte2 and the low byte from DummyByte1, mirroring
            ' the split in InitSetCnfgCommPrm.
            MBWrRegBuf(Idx + 127) = CType((CType(CnfgCommPrm.DummyByte2, UInt16) << 8) And &HFF00, UInt16)                             '0x#0
            MBWrRegBuf(Idx + 127) += CnfgCommPrm.DummyByte1                                                                             '0x0#

            ' The sum adds both bytes of each register, e.g. &H1234 contributes &H34 + &H12 = 70;
            ' with 16-bit registers the maximum is 126 × 2 × 255 = 64260, which fits in a UInt16.
            TmpChcksum = 0                                                                  'Checksum
            ' Offsets 78 to 80 are not written by this method, so whatever MBWrRegBuf already
            ' holds there is included in the sum.
            For i = 2 To 127
                TmpChcksum += (MBWrRegBuf(Idx + i) And &HFF)                                'Checksum LSB
                TmpChcksum += (MBWrRegBuf(Idx + i) >> 8)                                    'Checksum MSB
            Next
            ' Slot 10 of ChckSumBuf belongs to the comms block; the sync block uses slot 11.
            ChckSumBuf(10) = TmpChcksum

            RetVal = 1
            InitGetCnfgCommPrm = RetVal

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgSynPrm into register block 1280 of MBWrRegBuf and stores its byte checksum in
    ''' ChckSumBuf(11); it returns 1, or 0 on a bad mark or an exception.
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte

        Dim i As Int32
        Dim Idx As Int32
        Dim RetVal As Byte

        Dim TmpChcksum As UInt16

        Try
            RetVal = 0
            ' 1280 is 1152 + 128, so this block follows the comms block directly.
            Idx = 1280

            MBWrRegBuf(Idx + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(Idx + 1) = 0
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgSynPrm = RetVal
                Exit Function
            End If

            For i = 0 To 7
                ' Each 32-bit DRegParam takes two registers with the high half first, e.g.
                ' &H00012345 gives &H0001 at offset 2 and &H2345 at offset 3, so offsets 2 to 17
                ' are used; the masks keep each half within UInt16 range.
                MBWrRegBuf(Idx + 2 + (i * 2)) = CType((CnfgSynPrm.DRegParam(i) >> 16) And &HFFFF, UInt16)               'Scale factor
                MBWrRegBuf(Idx + 3 + (i * 2)) = CType(CnfgSynPrm.DRegParam(i) And &HFFFF, UInt16)               'Scale factor
            Next

            For i = 0 To 101
                ' SRegParam fills offsets 18 to 119, one register per entry; a value outside 0 to
                ' 65535 makes the conversion throw, and the method returns 0 with the block only
                ' partly written.
                MBWrRegBuf(Idx + 18 + (i * 1)) = CType(CnfgSynPrm.SRegParam(i), UInt16)               'Scale factor
            Next

            For i = 0 To 7
                ' BitParam occupies offsets 120 to 127, so the data fills the block exactly up to
                ' its last register.
                MBWrRegBuf(Idx + 120 + (i * 1)) = CType(CnfgSynPrm.BitParam(i), UInt16)               'Scale factor
            Next

            ' The sum uses the same byte-sum rule as the comms block, over offsets 2 to 127.
            TmpChcksum = 0                                                                  'Checksum
            For i = 2 To 127
                TmpChcksum += (MBWrRegBuf(Idx + i) And &HFF)                                'Checksum LSB
                TmpChcksum += (MBWrRegBuf(Idx + i) >> 8)                                    'Checksum MSB
            Next
            ChckSumBuf(11) = TmpChcksum

            RetVal = 1
            InitGetCnfgSynPrm = RetVal

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Unpacks register block 1408 of MBRdRegBuf into the twelve 21-byte strings of CnfgInStr1Prm
    ''' and returns 1, or 0 on a bad mark or an exception.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte
        Dim i As Int32
        Dim Idx As Int32
        Dim RetVal As Byte

        Try
            RetVal = 0
            ' 1408 is 1280 + 128, the next 128-register block.
            Idx = 1408
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(Idx + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(Idx + 1)
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgInStr1Prm = RetVal
                Exit Function
            End If

            ' Strings are stored in pairs that take 21 registers (42 bytes) each, starting at
            ' offsets 2, 23, 44, 65, 86 and 107; this loop copies the ten whole registers on each
            ' side of a pair.
            For i = 0 To 9
                ' Odd-numbered strings start on a register boundary: ten registers fill indices 0
                ' to 19, and index 20 comes from the shared register handled after the loop.
                CnfgInStr1Prm.DigIN01Str(2 * i + 0) = CType(MBRdRegBuf(Idx + 2 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN01Str(2 * i + 1) = CType((MBRdRegBuf(Idx + 2 + i) >> 8) And &HFF, Byte)
                ' Even-numbered strings are one byte out of step, so the low byte goes to odd
                ' index 2i+1 and the high byte to 2i+2, filling indices 1 to 20.
                CnfgInStr1Prm.DigIN02Str(2 * i + 1) = CType(MBRdRegBuf(Idx + 13 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN02Str(2 * i + 2) = CType((MBRdRegBuf(Idx + 13 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN03Str(2 * i + 0) = CType(MBRdRegBuf(Idx + 23 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN03Str(2 * i + 1) = CType((MBRdRegBuf(Idx + 23 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN04Str(2 * i + 1) = CType(MBRdRegBuf(Idx + 34 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN04Str(2 * i + 2) = CType((MBRdRegBuf(Idx + 34 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN05Str(2 * i + 0) = CType(MBRdRegBuf(Idx + 44 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN05Str(2 * i + 1) = CType((MBRdRegBuf(Idx + 44 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN06Str(2 * i + 1) = CType(MBRdRegBuf(Idx + 55 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN06Str(2 * i + 2) = CType((MBRdRegBuf(Idx + 55 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN07Str(2 * i + 0) = CType(MBRdRegBuf(Idx + 65 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN07Str(2 * i + 1) = CType((MBRdRegBuf(Idx + 65 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN08Str(2 * i + 1) = CType(MBRdRegBuf(Idx + 76 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN08Str(2 * i + 2) = CType((MBRdRegBuf(Idx + 76 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN09Str(2 * i + 0) = CType(MBRdRegBuf(Idx + 86 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN09Str(2 * i + 1) = CType((MBRdRegBuf(Idx + 86 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN10Str(2 * i + 1) = CType(MBRdRegBuf(Idx + 97 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN10Str(2 * i + 2) = CType((MBRdRegBuf(Idx + 97 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN11Str(2 * i + 0) = CType(MBRdRegBuf(Idx + 107 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN11Str(2 * i + 1) = CType((MBRdRegBuf(Idx + 107 + i) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN12Str(2 * i + 1) = CType(MBRdRegBuf(Idx + 118 + i) And &HFF, Byte)
                CnfgInStr1Prm.DigIN12Str(2 * i + 2) = CType((MBRdRegBuf(Idx + 118 + i) >> 8) And &HFF, Byte)
            Next

            ' The register between the two halves of a pair is shared: its low byte ends the first
            ' string, and its high byte starts the second, e.g. &H0102 at offset 12 gives
            ' DigIN01Str(20) = &H02 and DigIN02Str(0) = &H01.
            CnfgInStr1Prm.DigIN01Str(2 * 10 + 0) = CType(MBRdRegBuf(Idx + 12) And &HFF, Byte)
            CnfgInStr1Prm.DigIN02Str(2 * 0 + 0) = CType((MBRdRegBuf(Idx + 12) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN03Str(2 * 10 + 0) = CType(MBRdRegBuf(Idx + 33) And &HFF, Byte)
            CnfgInStr1Prm.DigIN04Str(2 * 0 + 0) = CType((MBRdRegBuf(Idx + 33) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN05Str(2 * 10 + 0) = CType(MBRdRegBuf(Idx + 54) And &HFF, Byte)
            CnfgInStr1Prm.DigIN06Str(2 * 0 + 0) = CType((MBRdRegBuf(Idx + 54) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN07Str(2 * 10 + 0) = CType(MBRdRegBuf(Idx + 75) And &HFF, Byte)
            CnfgInStr1Prm.DigIN08Str(2 * 0 + 0) = CType((MBRdRegBuf(Idx + 75) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN09Str(2 * 10 + 0) = CType(MBRdRegBuf(Idx + 96) And &HFF, Byte)
            CnfgInStr1Prm.DigIN10Str(2 * 0 + 0) = CType((MBRdRegBuf(Idx + 96) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN11Str(2 * 10 + 0) = CType(MBRdRegBuf(Idx + 117) And &HFF, Byte)
            ' The last shared register is offset 117, and DigIN12Str then runs through offset 127,
            ' so the six pairs use all of offsets 2 to 127.
            CnfgInStr1Prm.DigIN12Str(2 * 0 + 0) = CType((MBRdRegBuf(Idx + 117) >> 8) And &HFF, Byte)

            ' The checksum read into BlockChckSum is not checked before success is reported.
            RetVal = 1
            InitSetCnfgInStr1Prm = RetVal
        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try
    End Function


End Class
End Namespace
