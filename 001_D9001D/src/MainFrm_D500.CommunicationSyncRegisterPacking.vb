' Moves configuration structures in and out of flat register buffers, each structure owning a
' 128-register block: CnfgCommPrm at &H480, CnfgSynPrm at &H500 and CnfgInStr1Prm at &H580. The
' InitSet functions copy a block from MBRdRegBuf into its structure. The InitGet functions pack a
' structure into MBWrRegBuf and then store a byte-sum of registers 2 to 127 in a ChckSumBuf slot.
' Every block needs &HAAAA in register 0; without it a function stops after handling registers 0
' and 1 and returns 0. Byte arrays are packed two bytes per register with the even index in the
' low half, and each function returns 1 on success or 0 on a missing marker or any exception.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unpacked copy of the 128-register block at &amp;H500: InitSetCnfgSynPrm fills it from
    ''' MBRdRegBuf and InitGetCnfgSynPrm packs it back into MBWrRegBuf, so its BlockInitMark must be
    ''' &amp;HAAAA before packing or nothing past register 1 is written.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr

    'NEW PARAMETER SET CODE

    Private Function InitSetCnfgCommPrm() As Byte
        ' Unpacks the communication block from MBRdRegBuf into CnfgCommPrm. Every byte-array field
        ' is stored two bytes per register, the even-index byte in the low half and the odd-index
        ' byte in the high half; the fields follow the register ranges in the Offset arithmetic
        ' below, not the order of the loops.
        Try
            Dim Indx As Integer
            Dim Offset As Integer
            Dim Result As Byte = 0
            ' &H480 is register 1152; the block spans 128 registers, up to 1279, just below the
            ' sync block at &H500.
            Offset = &H480
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(Offset + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(Offset + 1)
            ' Without the marker the function returns 0 after copying only the mark and checksum,
            ' leaving every other field of CnfgCommPrm as it was.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Return Result
            End If
            ' Registers 2-12, 13-23 and 24-34 each hold one 22-byte field. For example, a register
            ' value of &H4241 at Offset + 2 gives EngineSiteID(0) = &H41 and EngineSiteID(1) =
            ' &H42.
            For Indx = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * Indx) = CType((MBRdRegBuf(Offset + 2 + Indx) And &HFFS), Byte)
                CnfgCommPrm.EngineSiteID(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 2 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.EngineSerialNo(2 * Indx) = CType((MBRdRegBuf(Offset + 13 + Indx) And &HFFS), Byte)
                CnfgCommPrm.EngineSerialNo(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 13 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.PingAddress(2 * Indx) = CType((MBRdRegBuf(Offset + 24 + Indx) And &HFFS), Byte)
                CnfgCommPrm.PingAddress(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 24 + Indx) >> 8) And &HFFS), Byte)
            Next
            ' One loop fills two separate ranges of eight-register, 16-byte fields: registers
            ' 35-66 for the four phone numbers and 83-114 for the APN and SMS fields, with the DNS
            ' and annunciator registers lying between them.
            For Indx = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * Indx) = CType((MBRdRegBuf(Offset + 35 + Indx) And &HFFS), Byte)
                CnfgCommPrm.PhoneNumber1(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 35 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.PhoneNumber2(2 * Indx) = CType((MBRdRegBuf(Offset + 43 + Indx) And &HFFS), Byte)
                CnfgCommPrm.PhoneNumber2(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 43 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.PhoneNumber3(2 * Indx) = CType((MBRdRegBuf(Offset + 51 + Indx) And &HFFS), Byte)
                CnfgCommPrm.PhoneNumber3(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 51 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.PhoneNumber4(2 * Indx) = CType((MBRdRegBuf(Offset + 59 + Indx) And &HFFS), Byte)
                CnfgCommPrm.PhoneNumber4(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 59 + Indx) >> 8) And &HFFS), Byte)

                CnfgCommPrm.APNUserName(2 * Indx) = CType((MBRdRegBuf(Offset + 83 + Indx) And &HFFS), Byte)
                CnfgCommPrm.APNUserName(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 83 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.APNPassword(2 * Indx) = CType((MBRdRegBuf(Offset + 91 + Indx) And &HFFS), Byte)
                CnfgCommPrm.APNPassword(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 91 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.APNName(2 * Indx) = CType((MBRdRegBuf(Offset + 99 + Indx) And &HFFS), Byte)
                CnfgCommPrm.APNName(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 99 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.SMSServCenterNo(2 * Indx) = CType((MBRdRegBuf(Offset + 107 + Indx) And &HFFS), Byte)
                CnfgCommPrm.SMSServCenterNo(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 107 + Indx) >> 8) And &HFFS), Byte)
            Next
            ' Registers 67-76 supply DNSDomainNameExtn bytes 0 to 19.
            For Indx = 0 To 10 - 1
                CnfgCommPrm.DNSDomainNameExtn(2 * Indx) = CType((MBRdRegBuf(Offset + 67 + Indx) And &HFFS), Byte)
                CnfgCommPrm.DNSDomainNameExtn(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 67 + Indx) >> 8) And &HFFS), Byte)
            Next
            ' The 21st byte comes from the low half of register 77 alone; its high half and
            ' registers 78-80 are not read.
            CnfgCommPrm.DNSDomainNameExtn(20) = CType((MBRdRegBuf(Offset + 77) And &HFFS), Byte)
            ' Two-register, 4-byte fields: NetworkIP through UserIPNumber3 occupy registers
            ' 115-126 consecutively, while AnnunciatorIP sits apart at 81-82.
            For Indx = 0 To 2 - 1
                CnfgCommPrm.NetworkIP(2 * Indx) = CType((MBRdRegBuf(Offset + 115 + Indx) And &HFFS), Byte)
                CnfgCommPrm.NetworkIP(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 115 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.GatewayIP(2 * Indx) = CType((MBRdRegBuf(Offset + 117 + Indx) And &HFFS), Byte)
                CnfgCommPrm.GatewayIP(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 117 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.SubnetMask(2 * Indx) = CType((MBRdRegBuf(Offset + 119 + Indx) And &HFFS), Byte)
                CnfgCommPrm.SubnetMask(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 119 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.UserIPNumber1(2 * Indx) = CType((MBRdRegBuf(Offset + 121 + Indx) And &HFFS), Byte)
                CnfgCommPrm.UserIPNumber1(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 121 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.UserIPNumber2(2 * Indx) = CType((MBRdRegBuf(Offset + 123 + Indx) And &HFFS), Byte)
                CnfgCommPrm.UserIPNumber2(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 123 + Indx) >> 8) And &HFFS), Byte)
                CnfgCommPrm.UserIPNumber3(2 * Indx) = CType((MBRdRegBuf(Offset + 125 + Indx) And &HFFS), Byte)
                CnfgCommPrm.UserIPNumber3(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 125 + Indx) >> 8) And &HFFS), Byte)

                CnfgCommPrm.AnnunciatorIP(2 * Indx) = CType((MBRdRegBuf(Offset + 81 + Indx) And &HFFS), Byte)
                CnfgCommPrm.AnnunciatorIP(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 81 + Indx) >> 8) And &HFFS), Byte)
            Next
            ' Register 127, the last in the block, splits into DummyByte1 from the low half and
            ' DummyByte2 from the high half.
            CnfgCommPrm.DummyByte1 = CType((MBRdRegBuf(Offset + 127) And &HFFS), Byte)
            CnfgCommPrm.DummyByte2 = CType(((MBRdRegBuf(Offset + 127) >> 8) And &HFFS), Byte)
            Result = 1
            Return Result
        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgCommPrm() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    Private Function InitGetCnfgCommPrm() As Byte
        ' Reverse of InitSetCnfgCommPrm: packs CnfgCommPrm into MBWrRegBuf with the same register
        ' map and byte order, then records a checksum of the packed block in ChckSumBuf(10).
        Try
            Dim Indx As Integer
            Dim Offset As Integer
            Dim ChckSum As UInt16
            Dim Result As Byte = 0
            Offset = &H480
            ' The mark is written before it is tested, so register 0 mirrors the structure even
            ' when packing is refused; register 1 is always cleared to 0 here, the checksum going
            ' to ChckSumBuf instead.
            MBWrRegBuf(Offset + 0) = CnfgCommPrm.BlockInitMark
            MBWrRegBuf(Offset + 1) = 0
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Return Result
            End If
            For Indx = 0 To 10
                ' Each register is built in two steps: the odd-index byte is shifted into the high
                ' half and masked, then the even-index byte is added into the empty low half. With
                ' bytes &H41 and &H42 this gives &H4200 + &H41 = &H4241, the value
                ' InitSetCnfgCommPrm splits back apart.
                MBWrRegBuf(Offset + 2 + Indx) = CType(((CType(CnfgCommPrm.EngineSiteID(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 2 + Indx) += CnfgCommPrm.EngineSiteID(2 * Indx)
                MBWrRegBuf(Offset + 13 + Indx) = CType(((CType(CnfgCommPrm.EngineSerialNo(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 13 + Indx) += CnfgCommPrm.EngineSerialNo(2 * Indx)
                MBWrRegBuf(Offset + 24 + Indx) = CType(((CType(CnfgCommPrm.PingAddress(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 24 + Indx) += CnfgCommPrm.PingAddress(2 * Indx)
            Next
            For Indx = 0 To 7
                MBWrRegBuf(Offset + 35 + Indx) = CType(((CType(CnfgCommPrm.PhoneNumber1(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 35 + Indx) += CnfgCommPrm.PhoneNumber1(2 * Indx)
                MBWrRegBuf(Offset + 43 + Indx) = CType(((CType(CnfgCommPrm.PhoneNumber2(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 43 + Indx) += CnfgCommPrm.PhoneNumber2(2 * Indx)
                MBWrRegBuf(Offset + 51 + Indx) = CType(((CType(CnfgCommPrm.PhoneNumber3(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 51 + Indx) += CnfgCommPrm.PhoneNumber3(2 * Indx)
                MBWrRegBuf(Offset + 59 + Indx) = CType(((CType(CnfgCommPrm.PhoneNumber4(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 59 + Indx) += CnfgCommPrm.PhoneNumber4(2 * Indx)
                MBWrRegBuf(Offset + 83 + Indx) = CType(((CType(CnfgCommPrm.APNUserName(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 83 + Indx) += CnfgCommPrm.APNUserName(2 * Indx)
                MBWrRegBuf(Offset + 91 + Indx) = CType(((CType(CnfgCommPrm.APNPassword(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 91 + Indx) += CnfgCommPrm.APNPassword(2 * Indx)
                MBWrRegBuf(Offset + 99 + Indx) = CType(((CType(CnfgCommPrm.APNName(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 99 + Indx) += CnfgCommPrm.APNName(2 * Indx)
                MBWrRegBuf(Offset + 107 + Indx) = CType(((CType(CnfgCommPrm.SMSServCenterNo(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 107 + Indx) += CnfgCommPrm.SMSServCenterNo(2 * Indx)
            Next
            For Indx = 0 To 10 - 1
                MBWrRegBuf(Offset + 67 + Indx) = CType(((CType(CnfgCommPrm.DNSDomainNameExtn(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 67 + Indx) += CnfgCommPrm.DNSDomainNameExtn(2 * Indx)
            Next
            ' Only one byte remains for register 77, so it goes in the low half and the high half
            ' is 0.
            MBWrRegBuf(Offset + 77) = CnfgCommPrm.DNSDomainNameExtn(20)
            For Indx = 0 To 2 - 1
                MBWrRegBuf(Offset + 115 + Indx) = CType(((CType(CnfgCommPrm.NetworkIP(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 115 + Indx) += CnfgCommPrm.NetworkIP(2 * Indx)
                MBWrRegBuf(Offset + 117 + Indx) = CType(((CType(CnfgCommPrm.GatewayIP(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 117 + Indx) += CnfgCommPrm.GatewayIP(2 * Indx)
                MBWrRegBuf(Offset + 119 + Indx) = CType(((CType(CnfgCommPrm.SubnetMask(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 119 + Indx) += CnfgCommPrm.SubnetMask(2 * Indx)
                MBWrRegBuf(Offset + 121 + Indx) = CType(((CType(CnfgCommPrm.UserIPNumber1(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 121 + Indx) += CnfgCommPrm.UserIPNumber1(2 * Indx)
                MBWrRegBuf(Offset + 123 + Indx) = CType(((CType(CnfgCommPrm.UserIPNumber2(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 123 + Indx) += CnfgCommPrm.UserIPNumber2(2 * Indx)
                MBWrRegBuf(Offset + 125 + Indx) = CType(((CType(CnfgCommPrm.UserIPNumber3(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 125 + Indx) += CnfgCommPrm.UserIPNumber3(2 * Indx)

                MBWrRegBuf(Offset + 81 + Indx) = CType(((CType(CnfgCommPrm.AnnunciatorIP(2 * Indx + 1), UInt16) << 8) And &HFF00US), UInt16)
                MBWrRegBuf(Offset + 81 + Indx) += CnfgCommPrm.AnnunciatorIP(2 * Indx)
            Next

            MBWrRegBuf(Offset + 127) = CType(((CType(CnfgCommPrm.DummyByte2, UInt16) << 8) And &HFF00US), UInt16)
            MBWrRegBuf(Offset + 127) += CnfgCommPrm.DummyByte1
            ' The checksum adds the low and high byte of each of registers 2 to 127, 126 registers
            ' in all. Its largest possible value is 126 × 2 × 255 = 64260, which fits in UInt16,
            ' so the sum cannot overflow.
            ChckSum = 0
            ' Registers 78 to 80 are not written by this function, so the sum includes whatever
            ' MBWrRegBuf already holds there.
            For Indx = 2 To 127
                ChckSum += CType((MBWrRegBuf(Offset + Indx) And &HFFS), UInt16)
                ChckSum += CType(((MBWrRegBuf(Offset + Indx) >> 8) And &HFFS), UInt16)
            Next
            ' Slot 10 belongs to the communication block; InitGetCnfgSynPrm uses slot 11.
            ChckSumBuf(10) = ChckSum
            Result = 1
            Return Result
        Catch ex As Exception
            If (False) Then
                MsgBox("InitGetCnfgCommPrm() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    Private Function InitSetCnfgSynPrm() As Byte
        ' Unpacks the sync block at &H500 from MBRdRegBuf into CnfgSynPrm. Its 128 registers are
        ' fully used: marker and checksum, eight 32-bit values in registers 2-17, 102 single
        ' registers in 18-119 and eight bit-parameter registers in 120-127.
        Try
            Dim Indx As Integer
            Dim Offset As Integer
            Dim Result As Byte = 0
            Offset = &H500
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(Offset + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(Offset + 1)
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Return Result
            End If
            ' Each 32-bit value takes its high word from the even register and its low word from
            ' the next one. Registers &H0001 and &H0002 at Offset + 2 and Offset + 3 give
            ' DRegParam(0) = &H0001 × &H10000 + &H0002 = &H00010002, or 65538.
            For Indx = 0 To 8 - 1
                CnfgSynPrm.DRegParam(Indx) = MBRdRegBuf(Offset + 2 + Indx * 2) * &H10000UI + _
                    MBRdRegBuf(Offset + 3 + Indx * 2)
            Next
            ' SRegParam(Indx) maps straight to register 18 + Indx, so index 101 lands on register
            ' 119, just before the bit parameters.
            For Indx = 0 To 102 - 1
                CnfgSynPrm.SRegParam(Indx) = MBRdRegBuf(Offset + 18 + Indx)
            Next
            For Indx = 0 To 8 - 1
                CnfgSynPrm.BitParam(Indx) = MBRdRegBuf(Offset + 120 + Indx)
            Next
            Result = 1
            Return Result
        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgSynPrm() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    Private Function InitGetCnfgSynPrm() As Byte
        ' Packs CnfgSynPrm into MBWrRegBuf with the layout InitSetCnfgSynPrm reads, then stores
        ' the block's byte-sum checksum in ChckSumBuf(11).
        Try
            Dim Indx As Integer
            Dim Offset As Integer
            Dim ChckSum As UInt16
            Dim Result As Byte = 0
            Offset = &H500
            MBWrRegBuf(Offset + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(Offset + 1) = 0
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Return Result
            End If
            For Indx = 0 To 8 - 1
                ' The shift binds tighter than And, so this is the top 16 bits; the next line
                ' keeps the bottom 16, high word first to match the reader. &H00010002 becomes
                ' &H0001 and &H0002.
                MBWrRegBuf(Offset + 2 + Indx * 2) = CnfgSynPrm.DRegParam(Indx) >> 16 And &HFFFFUI
                MBWrRegBuf(Offset + 3 + Indx * 2) = CnfgSynPrm.DRegParam(Indx) And &HFFFFUI
            Next
            For Indx = 0 To 102 - 1
                MBWrRegBuf(Offset + 18 + Indx) = CnfgSynPrm.SRegParam(Indx)
            Next
            For Indx = 0 To 8 - 1
                MBWrRegBuf(Offset + 120 + Indx) = CnfgSynPrm.BitParam(Indx)
            Next
            ' Same byte-sum over registers 2 to 127 as the communication block, bounded by 64260;
            ' since this block writes every one of those registers, the sum depends only on
            ' DRegParam, SRegParam and BitParam.
            ChckSum = 0
            For Indx = 2 To 127
                ChckSum += CType((MBWrRegBuf(Offset + Indx) And &HFFS), UInt16)
                ChckSum += CType(((MBWrRegBuf(Offset + Indx) >> 8) And &HFFS), UInt16)
            Next
            ChckSumBuf(11) = ChckSum
            Result = 1
            Return Result
        Catch ex As Exception
            If (False) Then
                MsgBox("InitGetCnfgSynPrm() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function

    Private Function InitSetCnfgInStr1Prm() As Byte
        ' Unpacks the input-string block at &H580 into CnfgInStr1Prm. Twelve 21-byte strings fill
        ' registers 2 to 127 as six pairs of 21 registers each, starting at registers 2, 23, 44,
        ' 65, 86 and 107.
        Try
            Dim Indx As Integer
            Dim Offset As Integer
            Dim Result As Byte = 0
            Offset = &H580
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(Offset + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(Offset + 1)
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                Return Result
            End If
            ' Within each pair the odd-numbered string starts on a register boundary and takes
            ' bytes 0-19 from ten registers, while the even-numbered string starts one byte late,
            ' taking bytes 1-20 from the ten registers after the shared one.
            For Indx = 0 To 10 - 1
                CnfgInStr1Prm.DigIN01Str(2 * Indx) = CType((MBRdRegBuf(Offset + 2 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN01Str(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 2 + Indx) >> 8) And &HFFS), Byte)
                ' For Indx = 0, register 13 feeds DigIN02Str(1) and (2); for Indx = 9, register 22
                ' feeds (19) and (20), the last byte.
                CnfgInStr1Prm.DigIN02Str(2 * Indx + 1) = CType((MBRdRegBuf(Offset + 13 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN02Str(2 * Indx + 2) = CType(((MBRdRegBuf(Offset + 13 + Indx) >> 8) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN03Str(2 * Indx) = CType((MBRdRegBuf(Offset + 23 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN03Str(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 23 + Indx) >> 8) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN04Str(2 * Indx + 1) = CType((MBRdRegBuf(Offset + 34 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN04Str(2 * Indx + 2) = CType(((MBRdRegBuf(Offset + 34 + Indx) >> 8) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN05Str(2 * Indx) = CType((MBRdRegBuf(Offset + 44 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN05Str(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 44 + Indx) >> 8) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN06Str(2 * Indx + 1) = CType((MBRdRegBuf(Offset + 55 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN06Str(2 * Indx + 2) = CType(((MBRdRegBuf(Offset + 55 + Indx) >> 8) And &HFFS), Byte)

                CnfgInStr1Prm.DigIN07Str(2 * Indx) = CType((MBRdRegBuf(Offset + 65 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN07Str(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 65 + Indx) >> 8) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN08Str(2 * Indx + 1) = CType((MBRdRegBuf(Offset + 76 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN08Str(2 * Indx + 2) = CType(((MBRdRegBuf(Offset + 76 + Indx) >> 8) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN09Str(2 * Indx) = CType((MBRdRegBuf(Offset + 86 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN09Str(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 86 + Indx) >> 8) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN10Str(2 * Indx + 1) = CType((MBRdRegBuf(Offset + 97 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN10Str(2 * Indx + 2) = CType(((MBRdRegBuf(Offset + 97 + Indx) >> 8) And &HFFS), Byte)

                CnfgInStr1Prm.DigIN11Str(2 * Indx) = CType((MBRdRegBuf(Offset + 107 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN11Str(2 * Indx + 1) = CType(((MBRdRegBuf(Offset + 107 + Indx) >> 8) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN12Str(2 * Indx + 1) = CType((MBRdRegBuf(Offset + 118 + Indx) And &HFFS), Byte)
                CnfgInStr1Prm.DigIN12Str(2 * Indx + 2) = CType(((MBRdRegBuf(Offset + 118 + Indx) >> 8) And &HFFS), Byte)
            Next

            ' The middle register of each pair is shared: its low half is byte 20 of the aligned
            ' string and its high half is byte 0 of the shifted one. For the first pair this is
            ' register 12, between registers 2-11 and 13-22.
            CnfgInStr1Prm.DigIN01Str(20) = CType((MBRdRegBuf(Offset + 12) And &HFFS), Byte)
            CnfgInStr1Prm.DigIN02Str(0) = CType(((MBRdRegBuf(Offset + 12) >> 8) And &HFFS), Byte)

            CnfgInStr1Prm.DigIN03Str(20) = CType((MBRdRegBuf(Offset + 33) And &HFFS), Byte)
            CnfgInStr1Prm.DigIN04Str(0) = CType(((MBRdRegBuf(Offset + 33) >> 8) And &HFFS), Byte)

            CnfgInStr1Prm.DigIN05Str(20) = CType((MBRdRegBuf(Offset + 54) And &HFFS), Byte)
            CnfgInStr1Prm.DigIN06Str(0) = CType(((MBRdRegBuf(Offset + 54) >> 8) And &HFFS), Byte)

            CnfgInStr1Prm.DigIN07Str(20) = CType((MBRdRegBuf(Offset + 75) And &HFFS), Byte)
            CnfgInStr1Prm.DigIN08Str(0) = CType(((MBRdRegBuf(Offset + 75) >> 8) And &HFFS), Byte)

            CnfgInStr1Prm.DigIN09Str(20) = CType((MBRdRegBuf(Offset + 96) And &HFFS), Byte)
            CnfgInStr1Prm.DigIN10Str(0) = CType(((MBRdRegBuf(Offset + 96) >> 8) And &HFFS), Byte)

            CnfgInStr1Prm.DigIN11Str(20) = CType((MBRdRegBuf(Offset + 117) And &HFFS), Byte)
            CnfgInStr1Prm.DigIN12Str(0) = CType(((MBRdRegBuf(Offset + 117) >> 8) And &HFFS), Byte)
            Result = 1
            Return Result
        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


End Class
End Namespace
