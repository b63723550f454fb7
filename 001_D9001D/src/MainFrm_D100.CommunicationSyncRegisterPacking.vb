' Moves three 128-register configuration blocks between the register buffers and the form's
' configuration structures. The InitSet functions read MBRdRegBuf into a structure. The InitGet
' functions pack a structure back into MBWrRegBuf and store a byte-sum checksum in ChckSumBuf.
' Each block starts with a mark register that must equal &HAAAA and a checksum register, followed
' by 126 data registers. Text and address fields hold two bytes per register, low byte first, and
' each function returns 1 on success and 0 on a wrong mark or a caught exception.
Imports System.IO.Ports
Imports System.Runtime.Interopservices
Imports System.Net.Sockets
Imports System.Math
Imports Microsoft.Win32


Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form


    ''' <summary>
    ''' Filled from registers 1024 to 1151 by InitSetCnfgSynPrm and packed back into the same range
    ''' by InitGetCnfgSynPrm.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Filled from registers 1152 to 1279 by InitSetCnfgInStr1Prm, where twelve 21-byte strings are
    ''' packed back to back with no padding.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr



    ''' <summary>
    ''' Unpacks registers 896 to 1023 of MBRdRegBuf into CnfgCommPrm. Each register splits into two
    ''' consecutive bytes with the low byte at the even index, so a register holding &amp;H4241
    ''' yields &amp;H41 followed by &amp;H42.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte

        Dim i, Ptr2Reg As Integer

        Try
            ' The return type is Byte, so False is stored as 0 until the whole block has been
            ' read.
            InitSetCnfgCommPrm = False

            ' The block spans 128 registers, 896 to 1023, and the block read by InitSetCnfgSynPrm
            ' follows directly at 1024.
            Ptr2Reg = 896 ' Start address (Register) of this

            CnfgCommPrm.BlockInitMark = MBRdRegBuf(Ptr2Reg + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(Ptr2Reg + 1)

            ' When the mark is not &HAAAA the function returns 0. Only the mark and checksum
            ' fields have been updated at that point, and every other field keeps its earlier
            ' value.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            ' Registers 2 to 12, 13 to 23 and 24 to 34 each fill one 22-byte field, eleven
            ' registers apiece.
            For i = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 2 + i) And 255)
                CnfgCommPrm.EngineSiteID(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 2 + i) >> 8) And 255)
                CnfgCommPrm.EngineSerialNo(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 13 + i) And 255)
                CnfgCommPrm.EngineSerialNo(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 13 + i) >> 8) And 255)
                CnfgCommPrm.PingAddress(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 24 + i) And 255)
                CnfgCommPrm.PingAddress(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 24 + i) >> 8) And 255)
            Next i

            ' Each field takes eight registers (16 bytes). The phone numbers fill registers 35 to
            ' 66 and the APN and SMS fields fill 83 to 114, so this one loop covers two separate
            ' ranges.
            For i = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 35 + i) And 255)
                CnfgCommPrm.PhoneNumber1(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 35 + i) >> 8) And 255)
                CnfgCommPrm.PhoneNumber2(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 43 + i) And 255)
                CnfgCommPrm.PhoneNumber2(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 43 + i) >> 8) And 255)
                CnfgCommPrm.PhoneNumber3(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 51 + i) And 255)
                CnfgCommPrm.PhoneNumber3(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 51 + i) >> 8) And 255)
                CnfgCommPrm.PhoneNumber4(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 59 + i) And 255)
                CnfgCommPrm.PhoneNumber4(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 59 + i) >> 8) And 255)

                CnfgCommPrm.APNUserName(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 83 + i) And 255)
                CnfgCommPrm.APNUserName(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 83 + i) >> 8) And 255)
                CnfgCommPrm.APNPassword(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 91 + i) And 255)
                CnfgCommPrm.APNPassword(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 91 + i) >> 8) And 255)
                CnfgCommPrm.APNName(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 99 + i) And 255)
                CnfgCommPrm.APNName(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 99 + i) >> 8) And 255)
                CnfgCommPrm.SMSServCenterNo(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 107 + i) And 255)
                CnfgCommPrm.SMSServCenterNo(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 107 + i) >> 8) And 255)
            Next i

            ' Registers 67 to 76 supply bytes 0 to 19, and the 21st byte comes from the low byte
            ' of register 77 alone.
            For i = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 67 + i) And 255)
                CnfgCommPrm.DNSDomainNameExtn(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 67 + i) >> 8) And 255)
            Next i
            CnfgCommPrm.DNSDomainNameExtn(20) = CByte(MBRdRegBuf(Ptr2Reg + 77) And 255)

            ' Each address field takes two registers (four bytes), laid out in registers 115 to
            ' 126 in the order of the assignments below.
            For i = 0 To 1
                CnfgCommPrm.NetworkIP(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 115 + i) And 255)
                CnfgCommPrm.NetworkIP(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 115 + i) >> 8) And 255)
                CnfgCommPrm.GatewayIP(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 117 + i) And 255)
                CnfgCommPrm.GatewayIP(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 117 + i) >> 8) And 255)
                CnfgCommPrm.SubnetMask(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 119 + i) And 255)
                CnfgCommPrm.SubnetMask(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 119 + i) >> 8) And 255)
                CnfgCommPrm.UserIPNumber1(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 121 + i) And 255)
                CnfgCommPrm.UserIPNumber1(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 121 + i) >> 8) And 255)
                CnfgCommPrm.UserIPNumber2(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 123 + i) And 255)
                CnfgCommPrm.UserIPNumber2(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 123 + i) >> 8) And 255)
                CnfgCommPrm.UserIPNumber3(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 125 + i) And 255)
                CnfgCommPrm.UserIPNumber3(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 125 + i) >> 8) And 255)
            Next i

            ' Register 127, the last of the block, is split into the two filler bytes, low byte to
            ' DummyByte1.
            CnfgCommPrm.DummyByte1 = CByte(MBRdRegBuf(Ptr2Reg + 127) And 255)
            CnfgCommPrm.DummyByte2 = CByte((MBRdRegBuf(Ptr2Reg + 127) >> 8) And 255)

            ' 1 signals that every field was copied.
            InitSetCnfgCommPrm = 1

        Catch ex As Exception
            ' The message box is shown only when STR_MESSAGES is set. In either case the caller
            ' receives 0, and any fields copied before the exception keep their new values.
            If STR_MESSAGES Then MsgBox("InitSetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgCommPrm = False
        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgCommPrm into registers 896 to 1023 of MBWrRegBuf with the same offsets
    ''' InitSetCnfgCommPrm reads, then sums the data registers into ChckSumBuf(10). For example,
    ''' EngineSiteID(0) = &amp;H41 and EngineSiteID(1) = &amp;H42 give register 898 = &amp;H4241.
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte

        Dim i, Ptr2Reg As Integer
        Dim tmpVar As UInt16

        Try
            InitGetCnfgCommPrm = 0

            Ptr2Reg = 896 ' Start address (Register) of this

            MBWrRegBuf(Ptr2Reg + 0) = CnfgCommPrm.BlockInitMark
            ' The checksum register is written as 0, and the computed sum goes to ChckSumBuf(10)
            ' rather than to this register.
            MBWrRegBuf(Ptr2Reg + 1) = 0
            ' With a wrong mark only registers 896 and 897 are written, and ChckSumBuf(10) keeps
            ' its previous value.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For i = 0 To 10
                ' The shifted odd-index byte is stored first and the even-index byte is then
                ' added. Because that byte never exceeds 255, the addition cannot carry into the
                ' high byte.
                MBWrRegBuf(Ptr2Reg + 2 + i) = ((CUShort(CnfgCommPrm.EngineSiteID(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 2 + i) += CnfgCommPrm.EngineSiteID(2 * i)
                MBWrRegBuf(Ptr2Reg + 13 + i) = ((CUShort(CnfgCommPrm.EngineSerialNo(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 13 + i) += CnfgCommPrm.EngineSerialNo(2 * i)
                MBWrRegBuf(Ptr2Reg + 24 + i) = ((CUShort(CnfgCommPrm.PingAddress(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 24 + i) += CnfgCommPrm.PingAddress(2 * i)
            Next i

            For i = 0 To 7
                MBWrRegBuf(Ptr2Reg + 35 + i) = ((CUShort(CnfgCommPrm.PhoneNumber1(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 35 + i) += CnfgCommPrm.PhoneNumber1(2 * i)
                MBWrRegBuf(Ptr2Reg + 43 + i) = ((CUShort(CnfgCommPrm.PhoneNumber2(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 43 + i) += CnfgCommPrm.PhoneNumber2(2 * i)
                MBWrRegBuf(Ptr2Reg + 51 + i) = ((CUShort(CnfgCommPrm.PhoneNumber3(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 51 + i) += CnfgCommPrm.PhoneNumber3(2 * i)
                MBWrRegBuf(Ptr2Reg + 59 + i) = ((CUShort(CnfgCommPrm.PhoneNumber4(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 59 + i) += CnfgCommPrm.PhoneNumber4(2 * i)

                MBWrRegBuf(Ptr2Reg + 83 + i) = ((CUShort(CnfgCommPrm.APNUserName(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 83 + i) += CnfgCommPrm.APNUserName(2 * i)
                MBWrRegBuf(Ptr2Reg + 91 + i) = ((CUShort(CnfgCommPrm.APNPassword(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 91 + i) += CnfgCommPrm.APNPassword(2 * i)
                MBWrRegBuf(Ptr2Reg + 99 + i) = ((CUShort(CnfgCommPrm.APNName(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 99 + i) += CnfgCommPrm.APNName(2 * i)
                MBWrRegBuf(Ptr2Reg + 107 + i) = ((CUShort(CnfgCommPrm.SMSServCenterNo(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 107 + i) += CnfgCommPrm.SMSServCenterNo(2 * i)
            Next i

            For i = 0 To 9
                MBWrRegBuf(Ptr2Reg + 67 + i) = ((CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 67 + i) += CnfgCommPrm.DNSDomainNameExtn(2 * i)
            Next i
            ' Register 77 carries only the 21st byte, so its high byte is always zero.
            MBWrRegBuf(Ptr2Reg + 77) = CnfgCommPrm.DNSDomainNameExtn(20)

            For i = 0 To 1
                MBWrRegBuf(Ptr2Reg + 115 + i) = ((CUShort(CnfgCommPrm.NetworkIP(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 115 + i) += CnfgCommPrm.NetworkIP(2 * i)
                MBWrRegBuf(Ptr2Reg + 117 + i) = ((CUShort(CnfgCommPrm.GatewayIP(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 117 + i) += CnfgCommPrm.GatewayIP(2 * i)
                MBWrRegBuf(Ptr2Reg + 119 + i) = ((CUShort(CnfgCommPrm.SubnetMask(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 119 + i) += CnfgCommPrm.SubnetMask(2 * i)
                MBWrRegBuf(Ptr2Reg + 121 + i) = ((CUShort(CnfgCommPrm.UserIPNumber1(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 121 + i) += CnfgCommPrm.UserIPNumber1(2 * i)
                MBWrRegBuf(Ptr2Reg + 123 + i) = ((CUShort(CnfgCommPrm.UserIPNumber2(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 123 + i) += CnfgCommPrm.UserIPNumber2(2 * i)
                MBWrRegBuf(Ptr2Reg + 125 + i) = ((CUShort(CnfgCommPrm.UserIPNumber3(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(Ptr2Reg + 125 + i) += CnfgCommPrm.UserIPNumber3(2 * i)
            Next i

            ' DummyByte2 becomes the high byte and DummyByte1 the low byte, mirroring the
            ' unpacking of register 127.
            MBWrRegBuf(Ptr2Reg + 127) = ((CUShort(CnfgCommPrm.DummyByte2) << 8) And &HFF00)
            MBWrRegBuf(Ptr2Reg + 127) += CnfgCommPrm.DummyByte1

            ' The checksum adds both bytes of every register from 2 to 127 and skips the mark and
            ' checksum registers. For example, &H4241 contributes &H41 + &H42 = 131. The largest
            ' possible total is 126 registers times 510, which is 64260, so the conversion to
            ' UInt16 cannot overflow.
            tmpVar = 0
            For i = 2 To 127
                tmpVar = CType(tmpVar + (MBWrRegBuf(Ptr2Reg + i) And 255) + CType(MBWrRegBuf(Ptr2Reg + i) >> 8, UInt16), UInt16)
            Next i
            ' Slot 10 holds this block's sum, and the synchronisation block uses slot 11.
            ChckSumBuf(10) = tmpVar

            InitGetCnfgCommPrm = 1

        Catch ex As Exception
            If STR_MESSAGES Then MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgCommPrm = False
        End Try

    End Function


    ''' <summary>
    ''' Unpacks registers 1024 to 1151 into CnfgSynPrm. The layout is eight 32-bit values from
    ''' register pairs (2 to 17), then 102 single-register values (18 to 119), then eight
    ''' bit-parameter registers (120 to 127).
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte

        Dim i, Ptr2Reg As Integer

        Try
            InitSetCnfgSynPrm = False

            Ptr2Reg = 1024 ' Start address (Register) of this

            CnfgSynPrm.BlockInitMark = MBRdRegBuf(Ptr2Reg + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(Ptr2Reg + 1)

            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For i = 0 To 7
                ' The first register of each pair is the high word. For example, registers &H0001
                ' and &H86A0 give 1 * 65536 + 34464 = 100000.
                CnfgSynPrm.DRegParam(i) = (MBRdRegBuf(Ptr2Reg + 2 + (i * 2)) * (CUInt(&HFFFF) + 1UI) + MBRdRegBuf(Ptr2Reg + 3 + (i * 2)))
            Next i

            ' Registers 18 to 119 are copied one to one with no byte splitting.
            For i = 0 To 101
                CnfgSynPrm.SRegParam(i) = MBRdRegBuf(Ptr2Reg + 18 + i)
            Next i

            ' These last eight registers complete the 128-register block.
            For i = 0 To 7
                CnfgSynPrm.BitParam(i) = MBRdRegBuf(Ptr2Reg + 120 + i)
            Next i

            InitSetCnfgSynPrm = 1

        Catch ex As Exception
            If STR_MESSAGES Then MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgSynPrm = False
        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgSynPrm into registers 1024 to 1151 of MBWrRegBuf in the layout InitSetCnfgSynPrm
    ''' reads. With a wrong mark it stops after the first two registers. Otherwise it stores the
    ''' byte sum of registers 2 to 127 in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte

        Dim i, Ptr2Reg As Integer
        Dim tmpVar As UInt16

        Try
            InitGetCnfgSynPrm = 0

            Ptr2Reg = 1024 ' Start address (Register) of this

            MBWrRegBuf(Ptr2Reg + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(Ptr2Reg + 1) = 0
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For i = 0 To 7
                ' Splits each 32-bit value high word first, so 100000 becomes &H0001 in register 2
                ' + 2i and &H86A0 in register 3 + 2i.
                MBWrRegBuf(Ptr2Reg + 2 + i * 2) = CType((CnfgSynPrm.DRegParam(i) >> 16) And &HFFFF, UInt16)
                MBWrRegBuf(Ptr2Reg + 3 + i * 2) = CType((CnfgSynPrm.DRegParam(i) And &HFFFF), UInt16)
            Next i

            For i = 0 To 101
                MBWrRegBuf(Ptr2Reg + 18 + i) = CnfgSynPrm.SRegParam(i)
            Next i

            For i = 0 To 7
                MBWrRegBuf(Ptr2Reg + 120 + i) = CnfgSynPrm.BitParam(i)
            Next i

            tmpVar = 0
            ' This uses the same byte sum as the communication block, bounded by 64260, so it fits
            ' in UInt16.
            For i = 2 To 127
                tmpVar = CType(tmpVar + (MBWrRegBuf(Ptr2Reg + i) And 255) + CType(MBWrRegBuf(Ptr2Reg + i) >> 8, UInt16), UInt16)
            Next i
            ' Each block keeps its own slot in ChckSumBuf, so this value does not overwrite the
            ' communication block's sum in slot 10.
            ChckSumBuf(11) = tmpVar

            InitGetCnfgSynPrm = 1

        Catch ex As Exception
            If STR_MESSAGES Then MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgSynPrm = False
        End Try

    End Function


    ''' <summary>
    ''' Unpacks registers 1152 to 1279 into twelve 21-byte strings. Two strings take 42 bytes,
    ''' exactly 21 registers, so the pairs start at registers 2, 23, 44, 65, 86 and 107, and the
    ''' last pair ends at 127. Because 21 is odd, odd-numbered strings begin on a low byte and
    ''' even-numbered strings begin on the high byte of the register they share with their partner.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte

        Dim i, Ptr2Reg As Integer

        Try
            InitSetCnfgInStr1Prm = False

            Ptr2Reg = 1152 ' Start address (Register) of this

            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(Ptr2Reg + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(Ptr2Reg + 1)

            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            ' Each pass handles one full register of every string. For the second string of a pair
            ' the indices are shifted by one because its index 0 comes from the shared register.
            ' For i = 0, register 1165 gives DigIN02Str(1) and DigIN02Str(2).
            For i = 0 To 9
                CnfgInStr1Prm.DigIN01Str(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 2 + i) And 255)
                CnfgInStr1Prm.DigIN01Str(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 2 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN02Str(2 * i + 1) = CByte(MBRdRegBuf(Ptr2Reg + 13 + i) And 255)
                CnfgInStr1Prm.DigIN02Str(2 * i + 2) = CByte((MBRdRegBuf(Ptr2Reg + 13 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN03Str(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 23 + i) And 255)
                CnfgInStr1Prm.DigIN03Str(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 23 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN04Str(2 * i + 1) = CByte(MBRdRegBuf(Ptr2Reg + 34 + i) And 255)
                CnfgInStr1Prm.DigIN04Str(2 * i + 2) = CByte((MBRdRegBuf(Ptr2Reg + 34 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN05Str(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 44 + i) And 255)
                CnfgInStr1Prm.DigIN05Str(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 44 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN06Str(2 * i + 1) = CByte(MBRdRegBuf(Ptr2Reg + 55 + i) And 255)
                CnfgInStr1Prm.DigIN06Str(2 * i + 2) = CByte((MBRdRegBuf(Ptr2Reg + 55 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN07Str(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 65 + i) And 255)
                CnfgInStr1Prm.DigIN07Str(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 65 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN08Str(2 * i + 1) = CByte(MBRdRegBuf(Ptr2Reg + 76 + i) And 255)
                CnfgInStr1Prm.DigIN08Str(2 * i + 2) = CByte((MBRdRegBuf(Ptr2Reg + 76 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN09Str(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 86 + i) And 255)
                CnfgInStr1Prm.DigIN09Str(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 86 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN10Str(2 * i + 1) = CByte(MBRdRegBuf(Ptr2Reg + 97 + i) And 255)
                CnfgInStr1Prm.DigIN10Str(2 * i + 2) = CByte((MBRdRegBuf(Ptr2Reg + 97 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN11Str(2 * i) = CByte(MBRdRegBuf(Ptr2Reg + 107 + i) And 255)
                CnfgInStr1Prm.DigIN11Str(2 * i + 1) = CByte((MBRdRegBuf(Ptr2Reg + 107 + i) >> 8) And 255)
                CnfgInStr1Prm.DigIN12Str(2 * i + 1) = CByte(MBRdRegBuf(Ptr2Reg + 118 + i) And 255)
                CnfgInStr1Prm.DigIN12Str(2 * i + 2) = CByte((MBRdRegBuf(Ptr2Reg + 118 + i) >> 8) And 255)
            Next i
            ' Each pair shares one register: 12, 33, 54, 75, 96 or 117. Its low byte is index 20
            ' of the first string, and its high byte is index 0 of the second.
            CnfgInStr1Prm.DigIN01Str(20) = CByte(MBRdRegBuf(Ptr2Reg + 12) And 255)
            CnfgInStr1Prm.DigIN02Str(0) = CByte((MBRdRegBuf(Ptr2Reg + 12) >> 8) And 255)
            CnfgInStr1Prm.DigIN03Str(20) = CByte(MBRdRegBuf(Ptr2Reg + 33) And 255)
            CnfgInStr1Prm.DigIN04Str(0) = CByte((MBRdRegBuf(Ptr2Reg + 33) >> 8) And 255)
            CnfgInStr1Prm.DigIN05Str(20) = CByte(MBRdRegBuf(Ptr2Reg + 54) And 255)
            CnfgInStr1Prm.DigIN06Str(0) = CByte((MBRdRegBuf(Ptr2Reg + 54) >> 8) And 255)
            CnfgInStr1Prm.DigIN07Str(20) = CByte(MBRdRegBuf(Ptr2Reg + 75) And 255)
            CnfgInStr1Prm.DigIN08Str(0) = CByte((MBRdRegBuf(Ptr2Reg + 75) >> 8) And 255)
            CnfgInStr1Prm.DigIN09Str(20) = CByte(MBRdRegBuf(Ptr2Reg + 96) And 255)
            CnfgInStr1Prm.DigIN10Str(0) = CByte((MBRdRegBuf(Ptr2Reg + 96) >> 8) And 255)
            CnfgInStr1Prm.DigIN11Str(20) = CByte(MBRdRegBuf(Ptr2Reg + 117) And 255)
            CnfgInStr1Prm.DigIN12Str(0) = CByte((MBRdRegBuf(Ptr2Reg + 117) >> 8) And 255)

            ' 1 is returned only after all twelve strings, including the shared bytes, have been
            ' filled.
            InitSetCnfgInStr1Prm = 1

        Catch ex As Exception
            If STR_MESSAGES Then MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr1Prm = False
        End Try

    End Function


End Class
End Namespace
