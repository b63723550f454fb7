' Converts three 128-register configuration blocks between the form's configuration structures and
' the shared Modbus register buffers: communication parameters at register 1152, sync parameters
' at 1280 and the first input-string set at 1408. Each InitSet routine reads MBVariable.MBRdRegBuf
' into a structure. Each InitGet routine packs a structure into MBVariable.MBWrRegBuf and stores a
' byte-sum checksum of offsets 2 to 127 in ChckSumBuf slot 10, 11 or 12. A block is processed past
' its first two registers only when its marker holds &HAAAA; otherwise the routine returns 0.
' Every routine returns 1 on success and 0 on an exception, leaving earlier writes in place.
Imports System.IO.Ports
Imports System.Math
Imports System.Management
Imports System.Xml.Serialization
Imports System.Security.Cryptography

Imports DK_MultiControls.Util
Imports DK_MultiControls.ModbusMultiCntrl

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits Form

#Region "Variable Declarations"

#End Region

#Region "Configuration Parameter Initialize Routines"

#Region "D700MK2-CommuReg_CommPrm"

    ''' <summary>
    ''' Packs CnfgCommPrm into write registers 1152 to 1279. Byte arrays are stored two bytes per
    ''' register, the even-index byte low and the odd-index byte high, so bytes &amp;H41 and
    ''' &amp;H42 at positions 0 and 1 become register value &amp;H4241. Returns 1 after the checksum
    ''' is stored in ChckSumBuf(10), and 0 if the marker is missing or an exception occurs.
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte

        Dim RetValue As Byte                      ' Return Value
        Dim Index As Integer                      ' General Purpose Variable
        Dim TempBaseRegAddr As Integer
        Dim TempChckSum As UInt16

        Try
            RetValue = 0
            ' The block occupies 128 registers from here: offset 0 is the marker, offset 1 the
            ' checksum word, and offsets 2 to 127 the payload.
            TempBaseRegAddr = 1152

            MBVariable.MBWrRegBuf(TempBaseRegAddr + 0) = CnfgCommPrm.BlockInitMark

            ' Register 1153 is written as 0 here. The computed sum goes to ChckSumBuf(10) instead
            ' of into the register block.
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 1) = 0

            ' The marker is copied out before this test. A structure without &HAAAA therefore
            ' still writes its own value to register 1152 and 0 to register 1153, and nothing
            ' else.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgCommPrm = RetValue
                Exit Function
            End If

            ' Engine Site ID Numbers
            For Index = 0 To 10

                ' Three 22-byte arrays take 11 registers each: site ID at offsets 2 to 12, serial
                ' number at 13 to 23, and ping address at 24 to 34. The multiply-and-mask places
                ' the odd byte in the high half, and the following += adds the even byte into the
                ' empty low half.
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 2 + Index) = (CnfgCommPrm.EngineSiteID(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 2 + Index) += CnfgCommPrm.EngineSiteID(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 13 + Index) = (CnfgCommPrm.EngineSerialNo(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 13 + Index) += CnfgCommPrm.EngineSerialNo(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 24 + Index) = (CnfgCommPrm.PingAddress(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 24 + Index) += CnfgCommPrm.PingAddress(2 * Index)

            Next

            ' Phone Numbers
            For Index = 0 To 7

                ' Eight 16-byte arrays take 8 registers each, at offsets that are not contiguous.
                ' The phone numbers fill 35 to 66, and the APN and SMS fields resume at 83 to 114.
                ' That leaves 67 to 82 for the DNS name and the annunciator address.
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 35 + Index) = (CnfgCommPrm.PhoneNumber1(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 35 + Index) += CnfgCommPrm.PhoneNumber1(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 43 + Index) = (CnfgCommPrm.PhoneNumber2(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 43 + Index) += CnfgCommPrm.PhoneNumber2(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 51 + Index) = (CnfgCommPrm.PhoneNumber3(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 51 + Index) += CnfgCommPrm.PhoneNumber3(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 59 + Index) = (CnfgCommPrm.PhoneNumber4(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 59 + Index) += CnfgCommPrm.PhoneNumber4(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 83 + Index) = (CnfgCommPrm.APNUserName(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 83 + Index) += CnfgCommPrm.APNUserName(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 91 + Index) = (CnfgCommPrm.APNPassword(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 91 + Index) += CnfgCommPrm.APNPassword(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 99 + Index) = (CnfgCommPrm.APNName(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 99 + Index) += CnfgCommPrm.APNName(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 107 + Index) = (CnfgCommPrm.SMSServCenterNo(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 107 + Index) += CnfgCommPrm.SMSServCenterNo(2 * Index)

            Next

            ' DNS Domain Name
            For Index = 0 To 9

                ' Twenty bytes of the domain name go into offsets 67 to 76.
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 67 + Index) = (CnfgCommPrm.DNSDomainNameExtn(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 67 + Index) += CnfgCommPrm.DNSDomainNameExtn(2 * Index)

            Next

            ' Byte 20 has no partner, so offset 77 holds it in the low half with a zero high half.
            ' The array must therefore have at least 21 elements.
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 77) = CnfgCommPrm.DNSDomainNameExtn(20)


            ' Network IP, Gateway IP, Subnet Mask
            ' Annunciator IP and UserIPNumber2
            For Index = 0 To 1

                ' Each address is 4 bytes in two registers, with byte 0 in the low half of the
                ' first. For example, an array holding 192, 168, 1, 10 gives &HA8C0 and then
                ' &H0A01.
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 115 + Index) = (CnfgCommPrm.NetworkIP(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 115 + Index) += CnfgCommPrm.NetworkIP(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 117 + Index) = (CnfgCommPrm.GatewayIP(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 117 + Index) += CnfgCommPrm.GatewayIP(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 119 + Index) = (CnfgCommPrm.SubnetMask(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 119 + Index) += CnfgCommPrm.SubnetMask(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 121 + Index) = (CnfgCommPrm.UserIPNumber1(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 121 + Index) += CnfgCommPrm.UserIPNumber1(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 123 + Index) = (CnfgCommPrm.UserIPNumber2(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 123 + Index) += CnfgCommPrm.UserIPNumber2(2 * Index)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 125 + Index) = (CnfgCommPrm.UserIPNumber3(2 * Index + 1) * 256) And &HFF00US
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 125 + Index) += CnfgCommPrm.UserIPNumber3(2 * Index)

                ' Annunciator IP
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 81 + Index) = (CnfgCommPrm.AnnunciatorIP(2 * Index + 1) * 256) And &HFF00US
                ' The annunciator address fills offsets 81 and 82, in the gap between the DNS name
                ' and the APN fields.
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 81 + Index) += CnfgCommPrm.AnnunciatorIP(2 * Index)

            Next

            ' Offset 127, the last payload word, combines the two spare bytes, with DummyByte1 in
            ' the low half.
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 127) = (CnfgCommPrm.DummyByte2 * 256) And &HFF00US
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 127) += CnfgCommPrm.DummyByte1


            ' The checksum adds every payload byte, low and high, of offsets 2 to 127. Offsets 78
            ' to 80 are included even though this method does not write them, so whatever they
            ' already hold counts. The largest possible sum, 126 × 2 × 255 = 64260, fits in
            ' UInt16, so the checked addition cannot overflow.
            TempChckSum = 0
            For Index = 2 To 127

                TempChckSum += (MBVariable.MBWrRegBuf(TempBaseRegAddr + Index) And &HFF)
                TempChckSum += (MBVariable.MBWrRegBuf(TempBaseRegAddr + Index) >> 8)

            Next

            ' The sum is kept in slot 10 of ChckSumBuf rather than written back into register
            ' 1153.
            ChckSumBuf(10) = TempChckSum

            RetValue = 1

            InitGetCnfgCommPrm = RetValue

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Any exception, such as an index past an array's end, returns 0. Registers already
            ' written stay changed.
            InitGetCnfgCommPrm = 0
        End Try

    End Function

#End Region

#Region "D700MK2-CommuReg_SynPrm"

    ''' <summary>
    ''' Unpacks read registers 1280 to 1407 into CnfgSynPrm, using the layout that InitGetCnfgSynPrm
    ''' writes. The checksum word is copied into BlockChckSum as read and is not compared with
    ''' anything here. Returns 1 on success, and 0 when the marker is missing or an exception
    ''' occurs.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte

        Dim RetValue As Byte                      ' Return Value
        Dim Index As Integer                      ' General Purpose Variable
        Dim TempBaseRegAddr As Integer

        Try

            RetValue = 0
            TempBaseRegAddr = 1280

            ' Marker and checksum are stored before the marker test. A block without &HAAAA still
            ' updates these two fields and leaves the rest of CnfgSynPrm unchanged.
            CnfgSynPrm.BlockInitMark = MBVariable.MBRdRegBuf(TempBaseRegAddr + 0)

            CnfgSynPrm.BlockChckSum = MBVariable.MBRdRegBuf(TempBaseRegAddr + 1)

            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgSynPrm = RetValue
                Exit Function
            End If

            'HourMeter
            For Index = 0 To 7

                ' Each 32-bit value spans two registers, high word first at the even offset,
                ' covering offsets 2 to 17. For example, registers &H0001 and &H0002 give 1 ×
                ' 65536 + 2 = 65538.
                CnfgSynPrm.DRegParam(Index) = (MBVariable.MBRdRegBuf(TempBaseRegAddr + 2 + Index * 2) * &H10000UI) + (MBVariable.MBRdRegBuf(TempBaseRegAddr + 3 + Index * 2))

            Next

            'Group	- Maint1 & Maint2
            For Index = 0 To 3

                CnfgSynPrm.ExSRegParam(Index) = MBVariable.MBRdRegBuf(TempBaseRegAddr + 6 + Index)

            Next

            'Group - Bit1 thru Bit32
            For Index = 0 To 101

                ' 102 single-register values are copied unchanged from offsets 18 to 119.
                CnfgSynPrm.SRegParam(Index) = MBVariable.MBRdRegBuf(TempBaseRegAddr + 18 + Index)

            Next

            'Group - Byte1 Thru Byte16
            For Index = 0 To 7

                ' The last eight registers, offsets 120 to 127, complete the 128-register block.
                CnfgSynPrm.BitParam(Index) = MBVariable.MBRdRegBuf(TempBaseRegAddr + 120 + Index)

            Next


            RetValue = 1

            InitSetCnfgSynPrm = RetValue

        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' An exception returns 0. Fields already assigned keep their new values.
            InitSetCnfgSynPrm = 0
        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgSynPrm into write registers 1280 to 1407 at the same offsets InitSetCnfgSynPrm
    ''' reads, then stores the byte-sum checksum in ChckSumBuf(11). Returns 1 on success, and 0 when
    ''' the marker is missing or an exception occurs.
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte

        Dim RetValue As Byte                      ' Return Value
        Dim Index As Integer                      ' General Purpose Variable
        Dim TempBaseRegAddr As Integer
        Dim TempChckSum As UInt16

        Try

            RetValue = 0
            TempBaseRegAddr = 1280

            MBVariable.MBWrRegBuf(TempBaseRegAddr + 0) = CnfgSynPrm.BlockInitMark

            ' Register 1281 is cleared, because the checksum is kept in ChckSumBuf rather than in
            ' the block.
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 1) = 0

            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgSynPrm = RetValue
                Exit Function
            End If

            'HourMeter
            For Index = 0 To 7

                ' Each 32-bit value is split into two registers, high word first, so 65538 becomes
                ' &H0001 and then &H0002. The masks keep each half within UInt16 range for the
                ' conversion.
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 2 + Index * 2) = CType((CnfgSynPrm.DRegParam(Index) >> 16) And &HFFFFUI, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 3 + Index * 2) = CType(CnfgSynPrm.DRegParam(Index) And &HFFFFUI, UInt16)

            Next

            'Group	- Maint1 & Maint2
            For Index = 0 To 3

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 6 + Index) = CnfgSynPrm.ExSRegParam(Index)

            Next

            'Group - Bit1 thru Bit32
            For Index = 0 To 101

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 18 + Index) = CnfgSynPrm.SRegParam(Index)

            Next

            'Group - Byte1 Thru Byte16
            For Index = 0 To 7

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 120 + Index) = CnfgSynPrm.BitParam(Index)

            Next

            ' This is the same byte sum as in the other blocks, over offsets 2 to 127. It reaches
            ' at most 64260, so the UInt16 does not overflow.
            TempChckSum = 0
            For Index = 2 To 127

                TempChckSum += (MBVariable.MBWrRegBuf(TempBaseRegAddr + Index) And &HFF)
                TempChckSum += (MBVariable.MBWrRegBuf(TempBaseRegAddr + Index) >> 8)

            Next

            ' Slot 11 belongs to this block, while slots 10 and 12 hold the neighbouring blocks'
            ' sums.
            ChckSumBuf(11) = TempChckSum

            RetValue = 1

            InitGetCnfgSynPrm = RetValue

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            InitGetCnfgSynPrm = 0
        End Try

    End Function

#End Region

#Region "D700MK2-CommuReg_InStr1Prm"

    ''' <summary>
    ''' Unpacks read registers 1408 to 1535 into twelve 21-byte input strings. The strings are
    ''' handled in pairs that share 21 registers. The first string's bytes 0 to 19 fill ten
    ''' registers, its byte 20 shares one register with the second string's byte 0, and the second
    ''' string's bytes 1 to 20 fill the next ten. Six pairs of 21 registers use offsets 2 to 127
    ''' exactly.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte

        Dim RetValue As Byte                      ' Return Value
        Dim Index As Integer                      ' General Purpose Variable
        Dim TempBaseRegAddr As Integer

        Try

            RetValue = 0
            TempBaseRegAddr = 1408

            ' Marker and checksum fields are updated even when the marker test that follows fails.
            CnfgInStr1Prm.BlockInitMark = MBVariable.MBRdRegBuf(TempBaseRegAddr + 0)

            CnfgInStr1Prm.BlockChckSum = MBVariable.MBRdRegBuf(TempBaseRegAddr + 1)

            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgInStr1Prm = RetValue
                Exit Function
            End If

            ' Digital Input
            For Index = 0 To 9

                ' Within a register, the low byte goes to the lower string index. For DigIN01 with
                ' Index 3, offset 5 yields byte 6 (low) and byte 7 (high).
                CnfgInStr1Prm.DigIN01Str(2 * Index) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 2 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN01Str(2 * Index + 1) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 2 + Index) >> 8) And &HFF, Byte)
                ' The even-numbered string is filled from index 2*Index+1 because its byte 0 sits
                ' in the shared register. For example, Index 0 reads offset 13 into bytes 1 and 2.
                CnfgInStr1Prm.DigIN02Str(2 * Index + 1) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 13 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN02Str(2 * Index + 2) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 13 + Index) >> 8) And &HFF, Byte)

                ' The next pair starts at offset 23, right after the ten registers that end at
                ' offset 22.
                CnfgInStr1Prm.DigIN03Str(2 * Index) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 23 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN03Str(2 * Index + 1) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 23 + Index) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN04Str(2 * Index + 1) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 34 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN04Str(2 * Index + 2) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 34 + Index) >> 8) And &HFF, Byte)

                CnfgInStr1Prm.DigIN05Str(2 * Index) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 44 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN05Str(2 * Index + 1) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 44 + Index) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN06Str(2 * Index + 1) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 55 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN06Str(2 * Index + 2) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 55 + Index) >> 8) And &HFF, Byte)

                CnfgInStr1Prm.DigIN07Str(2 * Index) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 65 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN07Str(2 * Index + 1) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 65 + Index) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN08Str(2 * Index + 1) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 76 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN08Str(2 * Index + 2) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 76 + Index) >> 8) And &HFF, Byte)

                ' Pair start offsets follow the same 21-register stride: 2, 23, 44, 65, 86 and
                ' 107.
                CnfgInStr1Prm.DigIN09Str(2 * Index) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 86 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN09Str(2 * Index + 1) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 86 + Index) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN10Str(2 * Index + 1) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 97 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN10Str(2 * Index + 2) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 97 + Index) >> 8) And &HFF, Byte)

                CnfgInStr1Prm.DigIN11Str(2 * Index) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 107 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN11Str(2 * Index + 1) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 107 + Index) >> 8) And &HFF, Byte)
                CnfgInStr1Prm.DigIN12Str(2 * Index + 1) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 118 + Index) And &HFF, Byte)
                CnfgInStr1Prm.DigIN12Str(2 * Index + 2) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 118 + Index) >> 8) And &HFF, Byte)

            Next

            ' The shared registers sit between each pair's halves, at offsets 12, 33, 54, 75, 96
            ' and 117. In each one, the low byte is the odd string's byte 20 and the high byte is
            ' the even string's byte 0.
            CnfgInStr1Prm.DigIN01Str(20) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 12) And &HFF, Byte)
            CnfgInStr1Prm.DigIN02Str(0) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 12) >> 8) And &HFF, Byte)
            CnfgInStr1Prm.DigIN03Str(20) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 33) And &HFF, Byte)
            CnfgInStr1Prm.DigIN04Str(0) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 33) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN05Str(20) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 54) And &HFF, Byte)
            CnfgInStr1Prm.DigIN06Str(0) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 54) >> 8) And &HFF, Byte)

            CnfgInStr1Prm.DigIN07Str(20) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 75) And &HFF, Byte)
            CnfgInStr1Prm.DigIN08Str(0) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 75) >> 8) And &HFF, Byte)
            CnfgInStr1Prm.DigIN09Str(20) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 96) And &HFF, Byte)
            CnfgInStr1Prm.DigIN10Str(0) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 96) >> 8) And &HFF, Byte)
            CnfgInStr1Prm.DigIN11Str(20) = CType(MBVariable.MBRdRegBuf(TempBaseRegAddr + 117) And &HFF, Byte)
            CnfgInStr1Prm.DigIN12Str(0) = CType((MBVariable.MBRdRegBuf(TempBaseRegAddr + 117) >> 8) And &HFF, Byte)

            RetValue = 1

            InitSetCnfgInStr1Prm = RetValue

        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' An exception returns 0. Strings already filled keep their new bytes.
            InitSetCnfgInStr1Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' Packs the twelve input strings into write registers 1408 to 1535, using the pair layout that
    ''' InitSetCnfgInStr1Prm reads, then puts the byte-sum checksum in ChckSumBuf(12). Returns 1 on
    ''' success, and 0 when the marker is missing or an exception occurs.
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte

        Dim RetValue As Byte                      ' Return Value
        Dim Index As Integer                      ' General Purpose Variable
        Dim TempBaseRegAddr As Integer
        Dim TempChckSum As UInt16

        Try

            RetValue = 0
            TempBaseRegAddr = 1408

            MBVariable.MBWrRegBuf(TempBaseRegAddr + 0) = CnfgInStr1Prm.BlockInitMark

            MBVariable.MBWrRegBuf(TempBaseRegAddr + 1) = 0

            ' When the marker is not &HAAAA, only the marker and a zero checksum word are written.
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgInStr1Prm = RetValue
                Exit Function
            End If

            ' Digital Input
            For Index = 0 To 9

                ' The low byte takes the lower string index, and the shifted byte is masked into
                ' the high half. For example, bytes &H31 and &H32 at indices 0 and 1 give &H3231.
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 2 + Index) = CType(CnfgInStr1Prm.DigIN01Str(2 * Index) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 2 + Index) += ((CType(CnfgInStr1Prm.DigIN01Str(2 * Index + 1), UInt16) << 8) And &HFF00US)
                ' As in the read routine, even-numbered strings start at index 1 here. Their byte
                ' 0 goes into the shared register that is written after the loop.
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 13 + Index) = CType(CnfgInStr1Prm.DigIN02Str(2 * Index + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 13 + Index) += ((CType(CnfgInStr1Prm.DigIN02Str(2 * Index + 2), UInt16) << 8) And &HFF00US)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 23 + Index) = CType(CnfgInStr1Prm.DigIN03Str(2 * Index) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 23 + Index) += ((CType(CnfgInStr1Prm.DigIN03Str(2 * Index + 1), UInt16) << 8) And &HFF00US)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 34 + Index) = CType(CnfgInStr1Prm.DigIN04Str(2 * Index + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 34 + Index) += ((CType(CnfgInStr1Prm.DigIN04Str(2 * Index + 2), UInt16) << 8) And &HFF00US)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 44 + Index) = CType(CnfgInStr1Prm.DigIN05Str(2 * Index) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 44 + Index) += ((CType(CnfgInStr1Prm.DigIN05Str(2 * Index + 1), UInt16) << 8) And &HFF00US)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 55 + Index) = CType(CnfgInStr1Prm.DigIN06Str(2 * Index + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 55 + Index) += ((CType(CnfgInStr1Prm.DigIN06Str(2 * Index + 2), UInt16) << 8) And &HFF00US)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 65 + Index) = CType(CnfgInStr1Prm.DigIN07Str(2 * Index) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 65 + Index) += ((CType(CnfgInStr1Prm.DigIN07Str(2 * Index + 1), UInt16) << 8) And &HFF00US)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 76 + Index) = CType(CnfgInStr1Prm.DigIN08Str(2 * Index + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 76 + Index) += ((CType(CnfgInStr1Prm.DigIN08Str(2 * Index + 2), UInt16) << 8) And &HFF00US)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 86 + Index) = CType(CnfgInStr1Prm.DigIN09Str(2 * Index) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 86 + Index) += ((CType(CnfgInStr1Prm.DigIN09Str(2 * Index + 1), UInt16) << 8) And &HFF00US)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 97 + Index) = CType(CnfgInStr1Prm.DigIN10Str(2 * Index + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 97 + Index) += ((CType(CnfgInStr1Prm.DigIN10Str(2 * Index + 2), UInt16) << 8) And &HFF00US)

                MBVariable.MBWrRegBuf(TempBaseRegAddr + 107 + Index) = CType(CnfgInStr1Prm.DigIN11Str(2 * Index) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 107 + Index) += ((CType(CnfgInStr1Prm.DigIN11Str(2 * Index + 1), UInt16) << 8) And &HFF00US)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 118 + Index) = CType(CnfgInStr1Prm.DigIN12Str(2 * Index + 1) And &HFF, UInt16)
                MBVariable.MBWrRegBuf(TempBaseRegAddr + 118 + Index) += ((CType(CnfgInStr1Prm.DigIN12Str(2 * Index + 2), UInt16) << 8) And &HFF00US)

            Next

            ' The loop never touches offsets 12, 33, 54, 75, 96 and 117. These six registers join
            ' byte 20 of the odd string (low) with byte 0 of the even string (high).
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 12) = CType(CnfgInStr1Prm.DigIN01Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 12) += ((CType(CnfgInStr1Prm.DigIN02Str(0), UInt16) << 8) And &HFF00US)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 33) = CType(CnfgInStr1Prm.DigIN03Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 33) += ((CType(CnfgInStr1Prm.DigIN04Str(0), UInt16) << 8) And &HFF00US)

            MBVariable.MBWrRegBuf(TempBaseRegAddr + 54) = CType(CnfgInStr1Prm.DigIN05Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 54) += ((CType(CnfgInStr1Prm.DigIN06Str(0), UInt16) << 8) And &HFF00US)

            MBVariable.MBWrRegBuf(TempBaseRegAddr + 75) = CType(CnfgInStr1Prm.DigIN07Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 75) += ((CType(CnfgInStr1Prm.DigIN08Str(0), UInt16) << 8) And &HFF00US)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 96) = CType(CnfgInStr1Prm.DigIN09Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 96) += ((CType(CnfgInStr1Prm.DigIN10Str(0), UInt16) << 8) And &HFF00US)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 117) = CType(CnfgInStr1Prm.DigIN11Str(20) And &HFF, UInt16)
            MBVariable.MBWrRegBuf(TempBaseRegAddr + 117) += ((CType(CnfgInStr1Prm.DigIN12Str(0), UInt16) << 8) And &HFF00US)


            ' The layout has no gaps, so every summed byte comes from a string. That is 252 bytes
            ' of at most 255 each, so the sum is at most 64260.
            TempChckSum = 0
            For Index = 2 To 127

                TempChckSum += (MBVariable.MBWrRegBuf(TempBaseRegAddr + Index) And &HFF)
                TempChckSum += (MBVariable.MBWrRegBuf(TempBaseRegAddr + Index) >> 8)

            Next

            ChckSumBuf(12) = TempChckSum

            RetValue = 1

            InitGetCnfgInStr1Prm = RetValue

        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' An exception returns 0, and registers written so far are left in place.
            InitGetCnfgInStr1Prm = 0
        End Try

    End Function

#End Region

#End Region

End Class
End Namespace
