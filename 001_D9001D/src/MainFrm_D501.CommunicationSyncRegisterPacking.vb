' Converts three 128-register configuration blocks between form-level structures and the register
' buffers. The Set routines decode MBRdRegBuf into CnfgSynPrm or CnfgInStr1Prm, and the Get
' routines encode CnfgCommPrm, CnfgSynPrm or CnfgInStr1Prm into MBWrRegBuf. The blocks sit back to
' back at register offsets 1152, 1280 and 1408, each with the mark &HAAAA in its register 0, a
' checksum slot in register 1 and payload in registers 2 to 127. Each Get routine zeroes register
' 1 and instead stores the byte sum of registers 2 to 127 in ChckSumBuf at slot 10, 11 or 12. Each
' routine returns 1 on success, and 0 when the mark differs or an exception is caught.
#Region " Imports "

Imports System.IO.Ports
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports Microsoft.VisualBasic.ControlChars

#End Region ' Imports

Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

#Region " Variable & Structure Declaration - Part2 "

    '........................................................... Public Class Object Variable Declaration - part2
    '........................................................... Public Objects Of User Defined Class Structure Type
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Holds twelve byte strings, DigIN01Str to DigIN12Str, using indices 0 to 20 of each.
    ''' InitSetCnfgInStr1Prm fills it from the block at register 1408, and InitGetCnfgInStr1Prm
    ''' packs it back. CnfgSynPrm above is shared the same way by the strategy pair at register
    ''' 1280.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr
    '........................................................... Private Variables - Miscellaneous

#End Region ' Variable & Structure Declaration - Part2

#Region " MAIN FORM - INITIALIZATION ROUTINES (Part5) "

    '============================================================================================ InitGetCnfgCommPrm
    Private Function InitGetCnfgCommPrm() As Byte

        ' Packs CnfgCommPrm into registers 1152 to 1279 of MBWrRegBuf, two bytes per register with
        ' the even-index byte low and the odd-index byte high, so bytes 0x12 then 0x34 become
        ' 0x3412.
        Dim RetVal As Byte
        Dim ChckSum As UShort
        Dim n, Offset As Integer

        Try
            RetVal = 0
            ' 1024 + 128 = 1152, which places this block directly before the strategy block at
            ' 1280.
            Offset = 1024 + 128
            MBWrRegBuf(Offset + 0) = CnfgCommPrm.BlockInitMark                      '------> CONFIGURATION COMMUNICATION PARAMETERS - WRITE
            MBWrRegBuf(Offset + 1) = 0                                              '------> BLOCK CHECKSUM : Will be updated after the block WRITE
            ' The mark and a zero checksum are written even when the mark is wrong; in that case
            ' ChckSumBuf(10) keeps its previous value and 0 is returned.
            If CnfgCommPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            ' Eleven registers carry 22 bytes for each of the site ID, serial number and ping
            ' address, filling registers 2 to 34 back to back.
            For n = 0 To (11 - 1)
                MBWrRegBuf(Offset + 2 + n) = ((CUShort(CnfgCommPrm.EngineSiteID(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 2 + n) += CnfgCommPrm.EngineSiteID((2 * n))

                MBWrRegBuf(Offset + 13 + n) = ((CUShort(CnfgCommPrm.EngineSerialNo(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 13 + n) += CnfgCommPrm.EngineSerialNo((2 * n))

                MBWrRegBuf(Offset + 24 + n) = ((CUShort(CnfgCommPrm.PingAddress(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 24 + n) += CnfgCommPrm.PingAddress((2 * n))
            Next n
            ' Eight registers (16 bytes) per field: the four phone numbers take registers 35 to
            ' 66, and the APN user name, password, APN name and SMS service-centre number take 83
            ' to 114.
            For n = 0 To (8 - 1)
                MBWrRegBuf(Offset + 35 + n) = ((CUShort(CnfgCommPrm.PhoneNumber1(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 35 + n) += CnfgCommPrm.PhoneNumber1((2 * n))

                MBWrRegBuf(Offset + 43 + n) = ((CUShort(CnfgCommPrm.PhoneNumber2(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 43 + n) += CnfgCommPrm.PhoneNumber2((2 * n))

                MBWrRegBuf(Offset + 51 + n) = ((CUShort(CnfgCommPrm.PhoneNumber3(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 51 + n) += CnfgCommPrm.PhoneNumber3((2 * n))

                MBWrRegBuf(Offset + 59 + n) = ((CUShort(CnfgCommPrm.PhoneNumber4(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 59 + n) += CnfgCommPrm.PhoneNumber4((2 * n))

                MBWrRegBuf(Offset + 83 + n) = ((CUShort(CnfgCommPrm.APNUserName(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 83 + n) += CnfgCommPrm.APNUserName((2 * n))

                MBWrRegBuf(Offset + 91 + n) = ((CUShort(CnfgCommPrm.APNPassword(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 91 + n) += CnfgCommPrm.APNPassword((2 * n))

                MBWrRegBuf(Offset + 99 + n) = ((CUShort(CnfgCommPrm.APNName(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 99 + n) += CnfgCommPrm.APNName((2 * n))

                MBWrRegBuf(Offset + 107 + n) = ((CUShort(CnfgCommPrm.SMSServCenterNo(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 107 + n) += CnfgCommPrm.SMSServCenterNo((2 * n))
            Next n
            ' Ten registers hold bytes 0 to 19 of DNSDomainNameExtn in registers 67 to 76; byte 20
            ' goes alone into the low byte of register 77, with a zero high byte.
            For n = 0 To ((5 * 2) - 1)
                MBWrRegBuf(Offset + 67 + n) = ((CUShort(CnfgCommPrm.DNSDomainNameExtn(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 67 + n) += CnfgCommPrm.DNSDomainNameExtn((2 * n))
            Next n
            ' Registers 78 to 82 are not assigned by this routine, so the checksum below counts
            ' whatever they already hold.
            MBWrRegBuf(Offset + 77) = CnfgCommPrm.DNSDomainNameExtn(20)
            ' Each address takes two registers (four bytes), together filling registers 115 to
            ' 126.
            For n = 0 To 1
                MBWrRegBuf(Offset + 115 + n) = ((CUShort(CnfgCommPrm.NetworkIP(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 115 + n) += CnfgCommPrm.NetworkIP((2 * n))

                MBWrRegBuf(Offset + 117 + n) = ((CUShort(CnfgCommPrm.GatewayIP(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 117 + n) += CnfgCommPrm.GatewayIP((2 * n))

                MBWrRegBuf(Offset + 119 + n) = ((CUShort(CnfgCommPrm.SubnetMask(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 119 + n) += CnfgCommPrm.SubnetMask((2 * n))

                MBWrRegBuf(Offset + 121 + n) = ((CUShort(CnfgCommPrm.UserIPNumber1(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 121 + n) += CUShort(CnfgCommPrm.UserIPNumber1(((2 * n))))

                MBWrRegBuf(Offset + 123 + n) = ((CUShort(CnfgCommPrm.UserIPNumber2(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 123 + n) += CnfgCommPrm.UserIPNumber2((2 * n))

                MBWrRegBuf(Offset + 125 + n) = ((CUShort(CnfgCommPrm.UserIPNumber3(((2 * n) + 1))) << 8) And &HFF00)
                MBWrRegBuf(Offset + 125 + n) += CnfgCommPrm.UserIPNumber3((2 * n))
            Next n
            ' DummyByte1 and DummyByte2 fill the last payload register, 127, as its low and high
            ' byte.
            MBWrRegBuf(Offset + 127) = ((CUShort(CnfgCommPrm.DummyByte2) << 8) And &HFF00)
            MBWrRegBuf(Offset + 127) += CnfgCommPrm.DummyByte1
            ' Sums the low and high bytes of registers 2 to 127, skipping the mark and the
            ' checksum slot. For 16-bit register values each register adds at most 510, so 126
            ' registers give at most 64260, which fits a UShort. The loop reads MBWrRegBuf back,
            ' so it has to follow every payload write.
            ChckSum = 0
            For n = 2 To ((8 * 16) - 1)
                ChckSum = (ChckSum + (MBWrRegBuf(Offset + n) And &HFF) + (MBWrRegBuf(Offset + n) >> 8))
            Next n
            ChckSumBuf(10) = ChckSum
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        ' Reached only after a caught exception; the caller sees 0, the same result as a wrong
        ' mark.
        Return 0
    End Function

    '============================================================================================ InitSetCnfgSynPrm
    Private Function InitSetCnfgSynPrm() As Byte

        Dim RetVal As Byte
        Dim n, Offset As Integer

        ' Decodes the strategy block at registers 1280 to 1407 of MBRdRegBuf into CnfgSynPrm,
        ' using the same layout that InitGetCnfgSynPrm writes.
        Try
            RetVal = 0
            Offset = (5 * 16 * 16)
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(Offset + 0)                           '------> CONFIGURATION SRTATEGY PARAMETERS - READ
            ' The stored checksum is copied as read; this routine does not compare it with the
            ' payload.
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(Offset + 1)
            ' On a wrong mark only BlockInitMark and BlockChckSum change; the parameter arrays
            ' keep their previous contents.
            If CnfgSynPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            ' Each 32-bit DRegParam spans two registers, high word first: registers 0x0001 then
            ' 0x0002 give 0x00010002 (65538). The eight values occupy registers 2 to 17.
            For n = 0 To (8 - 1)
                CnfgSynPrm.DRegParam(n) = ((CUInt(MBRdRegBuf(Offset + 2 + (n * 2))) * &H10000UI) + CUInt(MBRdRegBuf(Offset + 3 + (n * 2))))
            Next n
            ' 102 single-register values fill registers 18 to 119, and the eight bit-parameter
            ' registers fill 120 to 127, so the layout uses all 128 registers with no gap.
            For n = 0 To (102 - 1)
                CnfgSynPrm.SRegParam(n) = MBRdRegBuf(Offset + 18 + n)
            Next n
            For n = 0 To (8 - 1)
                CnfgSynPrm.BitParam(n) = MBRdRegBuf(Offset + 120 + n)
            Next n
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

    '============================================================================================ InitGetCnfgSynPrm
    Private Function InitGetCnfgSynPrm() As Byte

        Dim RetVal As Byte
        Dim ChckSum As UShort
        Dim n, Offset As Integer

        ' Writes CnfgSynPrm into MBWrRegBuf with the same layout the reader uses and records the
        ' block's byte sum in ChckSumBuf(11).
        Try
            RetVal = 0
            Offset = (5 * 16 * 16)
            MBWrRegBuf(Offset + 0) = CnfgSynPrm.BlockInitMark                       '------> CONFIGURATION SRTATEGY PARAMETERS - WRITE
            MBWrRegBuf(Offset + 1) = 0                                              '------> BLOCK CHECKSUM : Will be updated after the block WRITE
            If CnfgSynPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            For n = 0 To (8 - 1)
                ' Splits each 32-bit value back into its high word and then its low word: 65538
                ' becomes 0x0001 in register 2+2n and 0x0002 in register 3+2n, matching the read
                ' order.
                MBWrRegBuf(Offset + 2 + (n * 2)) = CUShort((CnfgSynPrm.DRegParam(n) >> 16) And &HFFFFUI)
                MBWrRegBuf(Offset + 3 + (n * 2)) = CUShort(CnfgSynPrm.DRegParam(n) And &HFFFFUI)
            Next n
            For n = 0 To (102 - 1)
                MBWrRegBuf(Offset + 18 + n) = CnfgSynPrm.SRegParam(n)
            Next n
            For n = 0 To (8 - 1)
                MBWrRegBuf(Offset + 120 + n) = CnfgSynPrm.BitParam(n)
            Next n
            ' Same byte sum as the communication block, taken over registers 2 to 127 of this
            ' block after all of them are written.
            ChckSum = 0
            For n = 2 To ((8 * 16) - 1)
                ChckSum = (ChckSum + (MBWrRegBuf(Offset + n) And &HFF) + (MBWrRegBuf(Offset + n) >> 8))
            Next n
            ChckSumBuf(11) = ChckSum
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

    '============================================================================================ InitSetCnfgInStr1Prm
    Private Function InitSetCnfgInStr1Prm() As Byte

        Dim RetVal As Byte
        Dim n, Offset As Integer

        ' Unpacks twelve byte strings from registers 1408 to 1535 of MBRdRegBuf, sending each low
        ' byte to an even index and each high byte to the following index.
        Try
            RetVal = 0
            ' 11 × 16 × 8 = 1408, the block that follows the strategy block.
            Offset = (11 * 16 * 8)
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(Offset + 0)                        '------> CONFIGURATION STRING INPUT - READ
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(Offset + 1)
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            ' Strings are laid out in pairs that share one register. An odd-numbered string's
            ' bytes 0 to 19 take ten registers, its byte 20 and the next string's byte 0 share the
            ' following register, and the even string's bytes 1 to 20 take the next ten. Each pair
            ' uses 21 registers, and the six pairs start at 2, 23, 44, 65, 86 and 107, ending
            ' exactly at register 127.
            For n = 0 To (10 - 1)
                CnfgInStr1Prm.DigIN01Str((2 * n)) = MBRdRegBuf((Offset + 2 + n)) And &HFF
                CnfgInStr1Prm.DigIN01Str(((2 * n) + 1)) = (CUShort(MBRdRegBuf((Offset + 2 + n))) >> 8) And &HFF

                ' For even-numbered strings the indices are shifted by one, because byte 0 comes
                ' from the shared register; register 1408 + 13 gives bytes 1 and 2 of DigIN02Str.
                CnfgInStr1Prm.DigIN02Str(((2 * n) + 1)) = MBRdRegBuf((Offset + 13 + n)) And &HFF
                CnfgInStr1Prm.DigIN02Str(((2 * n) + 2)) = (CUShort(MBRdRegBuf((Offset + 13 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN03Str((2 * n)) = MBRdRegBuf((Offset + 23 + n)) And &HFF
                CnfgInStr1Prm.DigIN03Str(((2 * n) + 1)) = (CUShort(MBRdRegBuf((Offset + 23 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN04Str(((2 * n) + 1)) = MBRdRegBuf((Offset + 34 + n)) And &HFF
                CnfgInStr1Prm.DigIN04Str(((2 * n) + 2)) = (CUShort(MBRdRegBuf((Offset + 34 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN05Str((2 * n)) = MBRdRegBuf((Offset + 44 + n)) And &HFF
                CnfgInStr1Prm.DigIN05Str(((2 * n) + 1)) = (CUShort(MBRdRegBuf((Offset + 44 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN06Str(((2 * n) + 1)) = MBRdRegBuf((Offset + 55 + n)) And &HFF
                CnfgInStr1Prm.DigIN06Str(((2 * n) + 2)) = (CUShort(MBRdRegBuf((Offset + 55 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN07Str((2 * n)) = MBRdRegBuf((Offset + 65 + n)) And &HFF
                CnfgInStr1Prm.DigIN07Str(((2 * n) + 1)) = (CUShort(MBRdRegBuf((Offset + 65 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN08Str(((2 * n) + 1)) = MBRdRegBuf((Offset + 76 + n)) And &HFF
                CnfgInStr1Prm.DigIN08Str(((2 * n) + 2)) = (CUShort(MBRdRegBuf((Offset + 76 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN09Str((2 * n)) = MBRdRegBuf((Offset + 86 + n)) And &HFF
                CnfgInStr1Prm.DigIN09Str(((2 * n) + 1)) = (CUShort(MBRdRegBuf((Offset + 86 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN10Str(((2 * n) + 1)) = MBRdRegBuf((Offset + 97 + n)) And &HFF
                CnfgInStr1Prm.DigIN10Str(((2 * n) + 2)) = (CUShort(MBRdRegBuf((Offset + 97 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN11Str((2 * n)) = MBRdRegBuf((Offset + 107 + n)) And &HFF
                CnfgInStr1Prm.DigIN11Str(((2 * n) + 1)) = (CUShort(MBRdRegBuf((Offset + 107 + n))) >> 8) And &HFF

                CnfgInStr1Prm.DigIN12Str(((2 * n) + 1)) = MBRdRegBuf((Offset + 118 + n)) And &HFF
                CnfgInStr1Prm.DigIN12Str(((2 * n) + 2)) = (CUShort(MBRdRegBuf((Offset + 118 + n))) >> 8) And &HFF
            Next n
            ' Shared registers 12, 33, 54, 75, 96 and 117 hold byte 20 of the odd string in the
            ' low byte and byte 0 of the even string in the high byte.
            CnfgInStr1Prm.DigIN01Str(20) = MBRdRegBuf((Offset + 12)) And &HFF
            CnfgInStr1Prm.DigIN02Str(0) = (CUShort(MBRdRegBuf((Offset + 12))) >> 8) And &HFF

            CnfgInStr1Prm.DigIN03Str(20) = MBRdRegBuf((Offset + 33)) And &HFF
            CnfgInStr1Prm.DigIN04Str(0) = (CUShort(MBRdRegBuf((Offset + 33))) >> 8) And &HFF

            CnfgInStr1Prm.DigIN05Str(20) = MBRdRegBuf((Offset + 54)) And &HFF
            CnfgInStr1Prm.DigIN06Str(0) = (CUShort(MBRdRegBuf((Offset + 54))) >> 8) And &HFF

            CnfgInStr1Prm.DigIN07Str(20) = MBRdRegBuf((Offset + 75)) And &HFF
            CnfgInStr1Prm.DigIN08Str(0) = (CUShort(MBRdRegBuf((Offset + 75))) >> 8) And &HFF

            CnfgInStr1Prm.DigIN09Str(20) = MBRdRegBuf((Offset + 96)) And &HFF
            CnfgInStr1Prm.DigIN10Str(0) = (CUShort(MBRdRegBuf((Offset + 96))) >> 8) And &HFF

            CnfgInStr1Prm.DigIN11Str(20) = MBRdRegBuf((Offset + 117)) And &HFF
            CnfgInStr1Prm.DigIN12Str(0) = (CUShort(MBRdRegBuf((Offset + 117))) >> 8) And &HFF
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

    '============================================================================================ InitGetCnfgInStr1Prm
    Private Function InitGetCnfgInStr1Prm() As Byte

        Dim RetVal As Byte
        Dim ChckSum As UShort
        Dim n, Offset As Integer

        ' Packs the twelve strings back into MBWrRegBuf with the same paired layout and stores the
        ' byte sum in ChckSumBuf(12).
        Try
            RetVal = 0
            Offset = (11 * 16 * 8)
            MBWrRegBuf(Offset + 0) = CnfgInStr1Prm.BlockInitMark                        '------> CONFIGURATION STRING INPUT - WRITE
            MBWrRegBuf(Offset + 1) = 0
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            For n = 0 To (10 - 1)
                ' Each element is masked to eight bits before packing, so only its low byte
                ' reaches the register.
                MBWrRegBuf(Offset + 2 + n) = (CnfgInStr1Prm.DigIN01Str(2 * n) And &HFF)
                MBWrRegBuf(Offset + 2 + n) += ((CUShort(CnfgInStr1Prm.DigIN01Str(((2 * n) + 1))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 13 + n) = (CnfgInStr1Prm.DigIN02Str(((2 * n) + 1)) And &HFF)
                MBWrRegBuf(Offset + 13 + n) += ((CUShort(CnfgInStr1Prm.DigIN02Str(((2 * n) + 2))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 23 + n) = (CnfgInStr1Prm.DigIN03Str((2 * n)) And &HFF)
                MBWrRegBuf(Offset + 23 + n) += ((CUShort(CnfgInStr1Prm.DigIN03Str(((2 * n) + 1))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 34 + n) = (CnfgInStr1Prm.DigIN04Str(((2 * n) + 1)) And &HFF)
                MBWrRegBuf(Offset + 34 + n) += ((CUShort(CnfgInStr1Prm.DigIN04Str(((2 * n) + 2))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 44 + n) = (CnfgInStr1Prm.DigIN05Str((2 * n)) And &HFF)
                MBWrRegBuf(Offset + 44 + n) += ((CUShort(CnfgInStr1Prm.DigIN05Str(((2 * n) + 1))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 55 + n) = (CnfgInStr1Prm.DigIN06Str(((2 * n) + 1)) And &HFF)
                MBWrRegBuf(Offset + 55 + n) += ((CUShort(CnfgInStr1Prm.DigIN06Str(((2 * n) + 2))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 65 + n) = (CnfgInStr1Prm.DigIN07Str((2 * n)) And &HFF)
                MBWrRegBuf(Offset + 65 + n) += ((CUShort(CnfgInStr1Prm.DigIN07Str(((2 * n) + 1))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 76 + n) = (CnfgInStr1Prm.DigIN08Str(((2 * n) + 1)) And &HFF)
                MBWrRegBuf(Offset + 76 + n) += ((CUShort(CnfgInStr1Prm.DigIN08Str(((2 * n) + 2))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 86 + n) = (CnfgInStr1Prm.DigIN09Str((2 * n)) And &HFF)
                MBWrRegBuf(Offset + 86 + n) += ((CUShort(CnfgInStr1Prm.DigIN09Str(((2 * n) + 1))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 97 + n) = (CnfgInStr1Prm.DigIN10Str(((2 * n) + 1)) And &HFF)
                MBWrRegBuf(Offset + 97 + n) += ((CUShort(CnfgInStr1Prm.DigIN10Str(((2 * n) + 2))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 107 + n) = (CnfgInStr1Prm.DigIN11Str((2 * n)) And &HFF)
                MBWrRegBuf(Offset + 107 + n) += ((CUShort(CnfgInStr1Prm.DigIN11Str(((2 * n) + 1))) << 8) And &HFF00)

                MBWrRegBuf(Offset + 118 + n) = (CnfgInStr1Prm.DigIN12Str(((2 * n) + 1)) And &HFF)
                MBWrRegBuf(Offset + 118 + n) += ((CUShort(CnfgInStr1Prm.DigIN12Str(((2 * n) + 2))) << 8) And &HFF00)
            Next n
            ' The six shared registers are filled after the loop because each one joins two
            ' different strings.
            MBWrRegBuf(Offset + 12) = (CnfgInStr1Prm.DigIN01Str(20) And &HFF)
            MBWrRegBuf(Offset + 12) += ((CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00)

            MBWrRegBuf(Offset + 33) = (CnfgInStr1Prm.DigIN03Str(20) And &HFF)
            MBWrRegBuf(Offset + 33) += ((CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00)

            MBWrRegBuf(Offset + 54) = (CnfgInStr1Prm.DigIN05Str(20) And &HFF)
            MBWrRegBuf(Offset + 54) += ((CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00)

            MBWrRegBuf(Offset + 75) = (CnfgInStr1Prm.DigIN07Str(20) And &HFF)
            MBWrRegBuf(Offset + 75) += ((CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00)

            MBWrRegBuf(Offset + 96) = (CnfgInStr1Prm.DigIN09Str(20) And &HFF)
            MBWrRegBuf(Offset + 96) += ((CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00)

            MBWrRegBuf(Offset + 117) = (CnfgInStr1Prm.DigIN11Str(20) And &HFF)
            MBWrRegBuf(Offset + 117) += ((CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00)
            ' Sums all 126 payload registers, including the shared ones, which is why those must
            ' be written before this loop runs.
            ChckSum = 0
            For n = 2 To ((8 * 16) - 1)
                ChckSum = (ChckSum + (MBWrRegBuf(Offset + n) And &HFF) + (MBWrRegBuf(Offset + n) >> 8))
            Next n
            ChckSumBuf(12) = ChckSum
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

#End Region ' MAIN FORM - INITIALIZATION ROUTINES (Part5)

End Class
End Namespace
