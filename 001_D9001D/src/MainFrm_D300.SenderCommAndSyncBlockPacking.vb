' Converts three configuration structures to and from 128-register blocks in the register buffers,
' at bases 1024, 1152 and 1280. The InitGet methods pack a structure into MBWrRegBuf and store a
' byte checksum of the block in ChckSumBuf. The InitSet methods unpack MBRdRegBuf into the
' structure, using the same offsets the matching InitGet method writes. Each method fills the
' block only when its BlockInitMark equals &HAAAA, and returns 1 then, or 0 otherwise or on any
' exception. Text and byte arrays are carried two bytes per register, with the even index in the
' low byte and the odd index in the high byte.
Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Read by InitGetCnfgSnd67Prm, which packs it into MBWrRegBuf starting at register 1024; none
    ''' of the methods here fill it from MBRdRegBuf.
    ''' </summary>
    <CLSCompliant(False)> _
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr                           'Snd6/7 config structure
    ''' <summary>
    ''' Filled from MBRdRegBuf registers 1152..1279 by InitSetCnfgCommPrm and packed back into the
    ''' same range of MBWrRegBuf by InitGetCnfgCommPrm.
    ''' </summary>
    <CLSCompliant(False)> _
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr                             'Communication config structure
    ''' <summary>
    ''' Filled from and packed back to registers 1280..1407 by InitSetCnfgSynPrm and
    ''' InitGetCnfgSynPrm.
    ''' </summary>
    <CLSCompliant(False)> _
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr                               'Synchronizing config structure
    'MBComm Buffers

    Private Function InitGetCnfgSnd67Prm() As Byte
        Dim i, SlvRegIndx, WrBlkTpNo As Integer
        Dim WrByte As Byte
        Dim WrUShort As UShort

        Try
            WrByte = 0
            SlvRegIndx = 1024
            ' The mark is written even when it is not &HAAAA, so the receiving side can tell the
            ' block is unset. Register +1 is zeroed, and the checksum is kept only in ChckSumBuf.
            MBWrRegBuf(SlvRegIndx + 0) = CnfgSnd67Prm.BlockInitMark
            MBWrRegBuf(SlvRegIndx + 1) = 0
            'Block1 : SND6 Limit parameters & names + SND7 Limit parameters & names
            If CnfgSnd67Prm.BlockInitMark = &HAAAA Then                    'Read config parameters
                MBWrRegBuf(SlvRegIndx + 2) = CnfgSnd67Prm.Snd6TypParam
                ' GetBytes followed by ToUInt16 at index 0 keeps the first two bytes of the
                ' value's in-memory form as one register. For a 16-bit signed limit this sends its
                ' raw bit pattern, so -1 becomes 65535, instead of failing an unsigned conversion.
                MBWrRegBuf(SlvRegIndx + 3) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6LowAlrmLim), 0)
                MBWrRegBuf(SlvRegIndx + 4) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6LowWarnLim), 0)
                MBWrRegBuf(SlvRegIndx + 5) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6HighAlrmLim), 0)
                MBWrRegBuf(SlvRegIndx + 6) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6HighWarnLim), 0)
                ' 32 table entries fill +7..+38, each converted the same way as the limits.
                For i = 0 To 31
                    MBWrRegBuf(SlvRegIndx + 7 + i) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd6Table(i)), 0)
                Next
                ' Each register carries two characters, the even index in the low byte and the odd
                ' index in the high byte. For example, bytes 0x41 and 0x42 at indexes 0 and 1 give
                ' register 0x4241, and 8 registers hold 16 name bytes.
                For i = 0 To 7
                    ' Shift binds tighter than And, so this is (byte << 8) And &HFF00; the += on
                    ' the next line then adds the low byte.
                    MBWrRegBuf(SlvRegIndx + 39 + i) = CInt(CnfgSnd67Prm.Snd6NameStr(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 39 + i) += CnfgSnd67Prm.Snd6NameStr(2 * i)
                Next
                ' Each alarm string takes 9 registers (18 bytes): the low alarm text at +47..+55
                ' and the high alarm text at +56..+64.
                For i = 0 To 8
                    MBWrRegBuf(SlvRegIndx + 47 + i) = CInt(CnfgSnd67Prm.Snd6LowAlrmStr(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 47 + i) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * i)
                Next
                For i = 0 To 8
                    MBWrRegBuf(SlvRegIndx + 56 + i) = CInt(CnfgSnd67Prm.Snd6HighAlrmStr(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 56 + i) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * i)
                Next
                ' Snd7 fields start here, each at its Snd6 offset plus 63.
                MBWrRegBuf(SlvRegIndx + 65) = CnfgSnd67Prm.Snd7TypParam
                MBWrRegBuf(SlvRegIndx + 66) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7LowAlrmLim), 0)
                MBWrRegBuf(SlvRegIndx + 67) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7LowWarnLim), 0)
                MBWrRegBuf(SlvRegIndx + 68) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7HighAlrmLim), 0)
                MBWrRegBuf(SlvRegIndx + 69) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7HighWarnLim), 0)
                For i = 0 To 31
                    MBWrRegBuf(SlvRegIndx + 70 + i) = System.BitConverter.ToUInt16(System.BitConverter.GetBytes(CnfgSnd67Prm.Snd7Table(i)), 0)
                Next
                For i = 0 To 7
                    MBWrRegBuf(SlvRegIndx + 102 + i) = CInt(CnfgSnd67Prm.Snd7NameStr(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 102 + i) += CnfgSnd67Prm.Snd7NameStr(2 * i)
                Next
                For i = 0 To 8
                    MBWrRegBuf(SlvRegIndx + 110 + i) = CInt(CnfgSnd67Prm.Snd7LowAlrmStr(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 110 + i) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * i)
                Next
                For i = 0 To 8
                    MBWrRegBuf(SlvRegIndx + 119 + i) = CInt(CnfgSnd67Prm.Snd7HighAlrmStr(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 119 + i) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * i)
                Next

                ' The checksum adds the low and high byte of every register from +2 to +127. For
                ' 16-bit registers the sum is at most 126 × 2 × 255 = 64260, so the UShort cannot
                ' overflow. This method does not write register +127, so whatever it already holds
                ' is included in the sum.
                WrUShort = 0
                For i = 2 To 127
                    WrUShort += (MBWrRegBuf(SlvRegIndx + i) And &HFF) + (MBWrRegBuf(SlvRegIndx + i) >> 8)
                Next
                ChckSumBuf(9) = WrUShort
                WrByte = 1
            End If

            Return WrByte

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgSnd67Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Unpacks registers 1152..1279 of MBRdRegBuf into CnfgCommPrm, reversing InitGetCnfgCommPrm
    ''' with the same offsets.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte
        Dim i, SlvRegIndx As Integer
        Dim WrByte As Byte

        Try
            WrByte = 0
            SlvRegIndx = 1152
            ' The mark and the stored checksum are copied before the test. A block without &HAAAA
            ' therefore leaves its mark in CnfgCommPrm, and a later InitGetCnfgCommPrm then skips
            ' packing. The checksum is kept as read and is not compared here.
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(SlvRegIndx + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(SlvRegIndx + 1)
            'Block1
            If CnfgCommPrm.BlockInitMark = &HAAAA Then                              'Write config parameters
                ' One loop handles three fields of 11 registers (22 bytes) at +2, +13 and +24.
                ' Each register's low byte goes to the even index and its high byte to the odd
                ' index.
                For i = 0 To 10
                    CnfgCommPrm.EngineSiteID(2 * i) = MBRdRegBuf(SlvRegIndx + 2 + i) And &HFF
                    CnfgCommPrm.EngineSiteID(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 2 + i) >> 8) And &HFF
                    CnfgCommPrm.EngineSerialNo(2 * i) = MBRdRegBuf(SlvRegIndx + 13 + i) And &HFF
                    CnfgCommPrm.EngineSerialNo(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 13 + i) >> 8) And &HFF
                    CnfgCommPrm.PingAddress(2 * i) = MBRdRegBuf(SlvRegIndx + 24 + i) And &HFF
                    CnfgCommPrm.PingAddress(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 24 + i) >> 8) And &HFF
                Next
                ' These fields are 8 registers (16 bytes) each: phone numbers at +35, +43, +51 and
                ' +59, and the APN and SMS fields at +83, +91, +99 and +107. The DNS field lies
                ' between them at +67.
                For i = 0 To 7
                    CnfgCommPrm.PhoneNumber1(2 * i) = MBRdRegBuf(SlvRegIndx + 35 + i) And &HFF
                    CnfgCommPrm.PhoneNumber1(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 35 + i) >> 8) And &HFF
                    CnfgCommPrm.PhoneNumber2(2 * i) = MBRdRegBuf(SlvRegIndx + 43 + i) And &HFF
                    CnfgCommPrm.PhoneNumber2(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 43 + i) >> 8) And &HFF
                    CnfgCommPrm.PhoneNumber3(2 * i) = MBRdRegBuf(SlvRegIndx + 51 + i) And &HFF
                    CnfgCommPrm.PhoneNumber3(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 51 + i) >> 8) And &HFF
                    CnfgCommPrm.PhoneNumber4(2 * i) = MBRdRegBuf(SlvRegIndx + 59 + i) And &HFF
                    CnfgCommPrm.PhoneNumber4(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 59 + i) >> 8) And &HFF
                    CnfgCommPrm.APNUserName(2 * i) = MBRdRegBuf(SlvRegIndx + 83 + i) And &HFF
                    CnfgCommPrm.APNUserName(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 83 + i) >> 8) And &HFF
                    CnfgCommPrm.APNPassword(2 * i) = MBRdRegBuf(SlvRegIndx + 91 + i) And &HFF
                    CnfgCommPrm.APNPassword(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 91 + i) >> 8) And &HFF
                    CnfgCommPrm.APNName(2 * i) = MBRdRegBuf(SlvRegIndx + 99 + i) And &HFF
                    CnfgCommPrm.APNName(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 99 + i) >> 8) And &HFF
                    CnfgCommPrm.SMSServCenterNo(2 * i) = MBRdRegBuf(SlvRegIndx + 107 + i) And &HFF
                    CnfgCommPrm.SMSServCenterNo(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 107 + i) >> 8) And &HFF
                Next
                ' DNSDomainNameExtn takes 21 bytes: 20 from registers +67..+76 and byte 20 from
                ' the low byte of +77. The high byte of +77 and registers +78..+82 are not read.
                For i = 0 To 9
                    CnfgCommPrm.DNSDomainNameExtn(2 * i) = MBRdRegBuf(SlvRegIndx + 67 + i) And &HFF
                    CnfgCommPrm.DNSDomainNameExtn(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 67 + i) >> 8) And &HFF
                Next
                CnfgCommPrm.DNSDomainNameExtn(10 + 10) = MBRdRegBuf(SlvRegIndx + 67 + 10) And &HFF
                ' Each IP field is two registers (four bytes), and together they fill +115..+126.
                For i = 0 To 1
                    CnfgCommPrm.NetworkIP(2 * i) = MBRdRegBuf(SlvRegIndx + 115 + i) And &HFF
                    CnfgCommPrm.NetworkIP(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 115 + i) >> 8) And &HFF
                    CnfgCommPrm.GatewayIP(2 * i) = MBRdRegBuf(SlvRegIndx + 117 + i) And &HFF
                    CnfgCommPrm.GatewayIP(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 117 + i) >> 8) And &HFF
                    CnfgCommPrm.SubnetMask(2 * i) = MBRdRegBuf(SlvRegIndx + 119 + i) And &HFF
                    CnfgCommPrm.SubnetMask(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 119 + i) >> 8) And &HFF
                    CnfgCommPrm.UserIPNumber1(2 * i) = MBRdRegBuf(SlvRegIndx + 121 + i) And &HFF
                    CnfgCommPrm.UserIPNumber1(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 121 + i) >> 8) And &HFF
                    CnfgCommPrm.UserIPNumber2(2 * i) = MBRdRegBuf(SlvRegIndx + 123 + i) And &HFF
                    CnfgCommPrm.UserIPNumber2(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 123 + i) >> 8) And &HFF
                    CnfgCommPrm.UserIPNumber3(2 * i) = MBRdRegBuf(SlvRegIndx + 125 + i) And &HFF
                    CnfgCommPrm.UserIPNumber3(2 * i + 1) = (MBRdRegBuf(SlvRegIndx + 125 + i) >> 8) And &HFF
                Next
                ' The last register, +127, holds two padding bytes, low byte first.
                CnfgCommPrm.DummyByte1 = MBRdRegBuf(SlvRegIndx + 127) And &HFF
                CnfgCommPrm.DummyByte2 = (MBRdRegBuf(SlvRegIndx + 127) >> 8) And &HFF
                WrByte = 1
            End If

            Return WrByte

        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgCommPrm into registers 1152..1279 of MBWrRegBuf in the layout InitSetCnfgCommPrm
    ''' reads. It then stores the block's byte checksum in ChckSumBuf(10).
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        Dim i, SlvRegIndx, WrBlkTpNo As Integer
        Dim WrByte As Byte
        Dim WrUShort As UShort

        Try
            WrByte = 0
            SlvRegIndx = 1152
            ' As in the other pack methods, the mark is written whether or not it matches, and +1
            ' is zeroed.
            MBWrRegBuf(SlvRegIndx + 0) = CnfgCommPrm.BlockInitMark
            MBWrRegBuf(SlvRegIndx + 1) = 0
            'Block0 : Address Configuration + Phone Numbers + IP Numbers + APN Ids
            If CnfgCommPrm.BlockInitMark = &HAAAA Then                    'Read config parameters
                For i = 0 To 10
                    ' Converting to UShort before the shift matters for Byte elements. Visual
                    ' Basic masks a Byte shift count to 0..7, so Byte << 8 would leave the value
                    ' unshifted.
                    MBWrRegBuf(SlvRegIndx + 2 + i) = CUShort(CnfgCommPrm.EngineSiteID(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 2 + i) += CnfgCommPrm.EngineSiteID(2 * i)
                    MBWrRegBuf(SlvRegIndx + 13 + i) = CUShort(CnfgCommPrm.EngineSerialNo(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 13 + i) += CnfgCommPrm.EngineSerialNo(2 * i)
                    MBWrRegBuf(SlvRegIndx + 24 + i) = CUShort(CnfgCommPrm.PingAddress(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 24 + i) += CnfgCommPrm.PingAddress(2 * i)
                Next
                For i = 0 To 7
                    MBWrRegBuf(SlvRegIndx + 35 + i) = CUShort(CnfgCommPrm.PhoneNumber1(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 35 + i) += CnfgCommPrm.PhoneNumber1(2 * i)
                    MBWrRegBuf(SlvRegIndx + 43 + i) = CUShort(CnfgCommPrm.PhoneNumber2(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 43 + i) += CnfgCommPrm.PhoneNumber2(2 * i)
                    MBWrRegBuf(SlvRegIndx + 51 + i) = CUShort(CnfgCommPrm.PhoneNumber3(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 51 + i) += CnfgCommPrm.PhoneNumber3(2 * i)
                    MBWrRegBuf(SlvRegIndx + 59 + i) = CUShort(CnfgCommPrm.PhoneNumber4(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 59 + i) += CnfgCommPrm.PhoneNumber4(2 * i)
                    MBWrRegBuf(SlvRegIndx + 83 + i) = CUShort(CnfgCommPrm.APNUserName(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 83 + i) += CnfgCommPrm.APNUserName(2 * i)
                    MBWrRegBuf(SlvRegIndx + 91 + i) = CUShort(CnfgCommPrm.APNPassword(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 91 + i) += CnfgCommPrm.APNPassword(2 * i)
                    MBWrRegBuf(SlvRegIndx + 99 + i) = CUShort(CnfgCommPrm.APNName(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 99 + i) += CnfgCommPrm.APNName(2 * i)
                    MBWrRegBuf(SlvRegIndx + 107 + i) = CUShort(CnfgCommPrm.SMSServCenterNo(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 107 + i) += CnfgCommPrm.SMSServCenterNo(2 * i)
                Next
                For i = 0 To 9
                    MBWrRegBuf(SlvRegIndx + 67 + i) = CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 67 + i) += CnfgCommPrm.DNSDomainNameExtn(2 * i)
                Next
                ' Only byte 20 goes out, into the low byte of +77, with a zero high byte.
                ' Registers +78..+82 are not written but still count toward the checksum.
                MBWrRegBuf(SlvRegIndx + 67 + 10) = CnfgCommPrm.DNSDomainNameExtn(10 + 10)
                For i = 0 To 1
                    MBWrRegBuf(SlvRegIndx + 115 + i) = CUShort(CnfgCommPrm.NetworkIP(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 115 + i) += CnfgCommPrm.NetworkIP(2 * i)
                    MBWrRegBuf(SlvRegIndx + 117 + i) = CUShort(CnfgCommPrm.GatewayIP(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 117 + i) += CnfgCommPrm.GatewayIP(2 * i)
                    MBWrRegBuf(SlvRegIndx + 119 + i) = CUShort(CnfgCommPrm.SubnetMask(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 119 + i) += CnfgCommPrm.SubnetMask(2 * i)
                    MBWrRegBuf(SlvRegIndx + 121 + i) = CUShort(CnfgCommPrm.UserIPNumber1(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 121 + i) += CnfgCommPrm.UserIPNumber1(2 * i)
                    MBWrRegBuf(SlvRegIndx + 123 + i) = CUShort(CnfgCommPrm.UserIPNumber2(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 123 + i) += CnfgCommPrm.UserIPNumber2(2 * i)
                    MBWrRegBuf(SlvRegIndx + 125 + i) = CUShort(CnfgCommPrm.UserIPNumber3(2 * i + 1)) << 8 And &HFF00
                    MBWrRegBuf(SlvRegIndx + 125 + i) += CnfgCommPrm.UserIPNumber3(2 * i)
                Next
                ' Register +127 carries DummyByte2 high and DummyByte1 low, matching how
                ' InitSetCnfgCommPrm reads it.
                MBWrRegBuf(SlvRegIndx + 127) = CUShort(CnfgCommPrm.DummyByte2) << 8 And &HFF00
                MBWrRegBuf(SlvRegIndx + 127) += CnfgCommPrm.DummyByte1

                ' This is the same byte sum as the Snd67 block, bounded by 64260, so it fits in a
                ' UShort.
                WrUShort = 0
                For i = 2 To 127
                    WrUShort += (MBWrRegBuf(SlvRegIndx + i) And &HFF) + (MBWrRegBuf(SlvRegIndx + i) >> 8)
                Next
                ChckSumBuf(10) = WrUShort
                WrByte = 1
            End If

            Return WrByte

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Unpacks registers 1280..1407 of MBRdRegBuf into CnfgSynPrm. Eight two-register values, 102
    ''' single registers and 8 bit registers fill +2..+127 exactly.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte
        Dim i, SlvRegIndx As Integer
        Dim WrByte As Byte

        Try
            WrByte = 0
            SlvRegIndx = 1280
            ' The mark and checksum are copied unconditionally; the checksum is not verified here.
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(SlvRegIndx + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(SlvRegIndx + 1)
            'Block0 : Digital Register Params
            If CnfgSynPrm.BlockInitMark = &HAAAA Then                              'Write config parameters
                For i = 0 To 8 - 1
                    ' Each 32-bit value spans two registers, high word first. For example, 0x0001
                    ' at +2 and 0x0002 at +3 give 0x00010002 = 65538, since multiplying by
                    ' &H10000UI is a shift left by 16.
                    CnfgSynPrm.DRegParam(i) = CUInt(MBRdRegBuf(SlvRegIndx + 2 + i * 2)) * &H10000UI + CUInt(MBRdRegBuf(SlvRegIndx + 3 + i * 2))
                Next
                For i = 0 To 102 - 1
                    ' 102 registers at +18..+119 are copied one to one.
                    CnfgSynPrm.SRegParam(i) = MBRdRegBuf(SlvRegIndx + 18 + i)
                Next
                For i = 0 To 8 - 1
                    ' The last 8 registers, +120..+127, fill BitParam.
                    CnfgSynPrm.BitParam(i) = MBRdRegBuf(SlvRegIndx + 120 + i)
                Next
                WrByte = 1
            End If

            Return WrByte

        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSynPrm into registers 1280..1407 of MBWrRegBuf in the layout InitSetCnfgSynPrm
    ''' reads. It then stores the block's byte checksum in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte
        Dim i, SlvRegIndx, WrBlkTpNo As Integer
        Dim WrByte As Byte
        Dim WrUShort As UShort

        Try
            WrByte = 0
            SlvRegIndx = 1280
            MBWrRegBuf(SlvRegIndx + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(SlvRegIndx + 1) = 0
            'Block0 : Digital Register Params
            If CnfgSynPrm.BlockInitMark = &HAAAA Then                    'Read config parameters
                For i = 0 To 8 - 1
                    ' Splits each 32-bit value into its high word at the even register and its low
                    ' word at the odd one, so 65538 gives 0x0001 then 0x0002.
                    MBWrRegBuf(SlvRegIndx + 2 + i * 2) = (CnfgSynPrm.DRegParam(i) >> 16) And &HFFFFUI
                    MBWrRegBuf(SlvRegIndx + 3 + i * 2) = CnfgSynPrm.DRegParam(i) And &HFFFFUI
                Next
                For i = 0 To 102 - 1
                    MBWrRegBuf(SlvRegIndx + 18 + i) = CnfgSynPrm.SRegParam(i)
                Next
                For i = 0 To 8 - 1
                    MBWrRegBuf(SlvRegIndx + 120 + i) = CnfgSynPrm.BitParam(i)
                Next

                ' Every register from +2 to +127 is written above before this sum, so the checksum
                ' depends only on CnfgSynPrm.
                WrUShort = 0
                For i = 2 To 127
                    WrUShort += (MBWrRegBuf(SlvRegIndx + i) And &HFF) + (MBWrRegBuf(SlvRegIndx + i) >> 8)
                Next
                ChckSumBuf(11) = WrUShort
                WrByte = 1
            End If

            Return WrByte

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
End Class
End Namespace
