' Copies three configuration blocks between the Modbus register buffers and the form's
' configuration structures: communication settings at register 1152, synchronisation settings at
' 1280 and input strings at 1408, each 128 registers long. The InitSet functions read MBRdRegBuf
' into CnfgCommPrm, CnfgSynPrm or CnfgInStr1Prm, and the InitGet functions do the reverse into
' MBWrRegBuf and keep a byte-sum checksum in ChckSumBuf. Each block starts with a marker register
' that must equal &HAAAA, followed by a checksum register, and text fields are packed two bytes
' per register, low byte first. Each function returns 1 on success and 0 when the marker does not
' match or an exception occurs.
Imports D9001D.MBVariable

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form
#Region "Modbus Registers Interprestation & Initialisation"
    ''' <summary>
    ''' Communication settings decoded from, and encoded back to, the 128-register block starting at
    ''' register 1152.
    ''' </summary>
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    ''' <summary>
    ''' Synchronisation parameters for the block at register 1280, filled by InitSetCnfgSynPrm and
    ''' written out by InitGetCnfgSynPrm.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Twelve 21-byte input strings from the block at register 1408, filled by
    ''' InitSetCnfgInStr1Prm.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr
#Region "Variables Initialization"
    ''' <summary>
    ''' Decodes the block at 1152 from MBRdRegBuf into CnfgCommPrm. The marker and stored checksum
    ''' are copied before the marker test, so even a rejected block updates those two fields. The
    ''' stored checksum is not compared with anything here.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte
        Try
            Dim StartPrmAddPointer As Integer
            Dim fI As Integer
            InitSetCnfgCommPrm = 0
            ' Block base. All field offsets below are relative to it and stay within 0 to 127.
            StartPrmAddPointer = 1152
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(StartPrmAddPointer + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(StartPrmAddPointer + 1)
            ' An uninitialised block leaves the function with 0, and the remaining fields of
            ' CnfgCommPrm keep their previous values.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            ' Each register holds two characters: the low byte goes to the even index and the high
            ' byte to the odd index, so register 0x4241 yields bytes 0x41 then 0x42. Eleven
            ' registers give 22 bytes for each of the three fields at offsets 2, 13 and 24.
            For fI = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 2 + fI) And &HFF
                CnfgCommPrm.EngineSiteID(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 2 + fI) >> 8) And &HFF

                CnfgCommPrm.EngineSerialNo(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 13 + fI) And &HFF
                CnfgCommPrm.EngineSerialNo(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 13 + fI) >> 8) And &HFF

                CnfgCommPrm.PingAddress(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 24 + fI) And &HFF
                CnfgCommPrm.PingAddress(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 24 + fI) >> 8) And &HFF
            Next fI

            ' Eight registers (16 bytes) per field. The phone numbers take offsets 35 to 66 and
            ' the APN and SMS fields take offsets 83 to 114. Offsets 78 to 82 are not read by this
            ' function.
            For fI = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 35 + fI) And &HFF
                CnfgCommPrm.PhoneNumber1(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 35 + fI) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber2(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 43 + fI) And &HFF
                CnfgCommPrm.PhoneNumber2(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 43 + fI) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber3(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 51 + fI) And &HFF
                CnfgCommPrm.PhoneNumber3(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 51 + fI) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber4(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 59 + fI) And &HFF
                CnfgCommPrm.PhoneNumber4(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 59 + fI) >> 8) And &HFF

                CnfgCommPrm.APNUserName(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 83 + fI) And &HFF
                CnfgCommPrm.APNUserName(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 83 + fI) >> 8) And &HFF

                CnfgCommPrm.APNPassword(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 91 + fI) And &HFF
                CnfgCommPrm.APNPassword(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 91 + fI) >> 8) And &HFF

                CnfgCommPrm.APNName(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 99 + fI) And &HFF
                CnfgCommPrm.APNName(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 99 + fI) >> 8) And &HFF

                CnfgCommPrm.SMSServCenterNo(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 107 + fI) And &HFF
                CnfgCommPrm.SMSServCenterNo(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 107 + fI) >> 8) And &HFF
            Next fI

            ' DNSDomainNameExtn is 21 bytes: twenty come from offsets 67 to 76, and the next
            ' statement takes byte 20 from the low half of offset 77 and ignores its high half.
            For fI = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 67 + fI) And &HFF
                CnfgCommPrm.DNSDomainNameExtn(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 67 + fI) >> 8) And &HFF
            Next fI
            CnfgCommPrm.DNSDomainNameExtn(20) = MBRdRegBuf(StartPrmAddPointer + 77) And &HFF

            ' Two registers give four bytes per address, in the same low-byte-first order,
            ' covering offsets 115 to 126.
            For fI = 0 To 1
                CnfgCommPrm.NetworkIP(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 115 + fI) And &HFF
                CnfgCommPrm.NetworkIP(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 115 + fI) >> 8) And &HFF

                CnfgCommPrm.GatewayIP(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 117 + fI) And &HFF
                CnfgCommPrm.GatewayIP(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 117 + fI) >> 8) And &HFF

                CnfgCommPrm.SubnetMask(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 119 + fI) And &HFF
                CnfgCommPrm.SubnetMask(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 119 + fI) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber1(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 121 + fI) And &HFF
                CnfgCommPrm.UserIPNumber1(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 121 + fI) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber2(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 123 + fI) And &HFF
                CnfgCommPrm.UserIPNumber2(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 123 + fI) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber3(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 125 + fI) And &HFF
                CnfgCommPrm.UserIPNumber3(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 125 + fI) >> 8) And &HFF
            Next fI
            ' The last register, offset 127, is split into two padding bytes so the block is
            ' decoded to its end.
            CnfgCommPrm.DummyByte1 = MBRdRegBuf(StartPrmAddPointer + 127) And &HFF
            CnfgCommPrm.DummyByte2 = (MBRdRegBuf(StartPrmAddPointer + 127) >> 8) And &HFF
            ' Only reached when every copy succeeded. An exception part-way leaves the return
            ' value 0 but keeps the fields already copied.
            InitSetCnfgCommPrm = 1
        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgCommPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Encodes CnfgCommPrm into MBWrRegBuf at 1152 using the same layout InitSetCnfgCommPrm reads,
    ''' then computes the block checksum. The checksum register at offset 1 is written as 0, and the
    ''' computed sum is kept in ChckSumBuf(10) instead.
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        Dim CheckSumRd As UInt16
        Try
            Dim StartPrmAddPointer As Integer
            Dim fI As Integer
            InitGetCnfgCommPrm = 0
            StartPrmAddPointer = 1152
            MBWrRegBuf(StartPrmAddPointer + 0) = CnfgCommPrm.BlockInitMark
            MBWrRegBuf(StartPrmAddPointer + 1) = 0
            ' With a wrong marker nothing else is encoded, and ChckSumBuf(10) keeps its previous
            ' value.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For fI = 0 To 10
                ' The odd-index byte is shifted into the high half and masked, then the even-index
                ' byte is added. Because the low half is zero, the addition acts as a bitwise OR
                ' for byte values, so bytes 0x41 and 0x42 at indices 0 and 1 give 0x4241.
                MBWrRegBuf(StartPrmAddPointer + 2 + fI) = (CUShort(CnfgCommPrm.EngineSiteID(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 2 + fI) += CnfgCommPrm.EngineSiteID(2 * fI)

                MBWrRegBuf(StartPrmAddPointer + 13 + fI) = (CUShort(CnfgCommPrm.EngineSerialNo(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 13 + fI) += CnfgCommPrm.EngineSerialNo(2 * fI)

                MBWrRegBuf(StartPrmAddPointer + 24 + fI) = (CUShort(CnfgCommPrm.PingAddress(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 24 + fI) += CnfgCommPrm.PingAddress(2 * fI)
            Next fI

            For fI = 0 To 7
                MBWrRegBuf(StartPrmAddPointer + 35 + fI) = (CUShort(CnfgCommPrm.PhoneNumber1(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 35 + fI) += CnfgCommPrm.PhoneNumber1(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 43 + fI) = (CUShort(CnfgCommPrm.PhoneNumber2(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 43 + fI) += CnfgCommPrm.PhoneNumber2(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 51 + fI) = (CUShort(CnfgCommPrm.PhoneNumber3(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 51 + fI) += CnfgCommPrm.PhoneNumber3(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 59 + fI) = (CUShort(CnfgCommPrm.PhoneNumber4(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 59 + fI) += CnfgCommPrm.PhoneNumber4(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 83 + fI) = (CUShort(CnfgCommPrm.APNUserName(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 83 + fI) += CnfgCommPrm.APNUserName(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 91 + fI) = (CUShort(CnfgCommPrm.APNPassword(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 91 + fI) += CnfgCommPrm.APNPassword(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 99 + fI) = (CUShort(CnfgCommPrm.APNName(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 99 + fI) += CnfgCommPrm.APNName(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 107 + fI) = (CUShort(CnfgCommPrm.SMSServCenterNo(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 107 + fI) += CnfgCommPrm.SMSServCenterNo(2 * fI)
            Next fI

            For fI = 0 To 9
                MBWrRegBuf(StartPrmAddPointer + 67 + fI) = (CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 67 + fI) += CnfgCommPrm.DNSDomainNameExtn(2 * fI)
            Next fI

            ' Byte 20 of the domain extension fills only the low half of offset 77, and the high
            ' half is written as 0.
            MBWrRegBuf(StartPrmAddPointer + 77) = CnfgCommPrm.DNSDomainNameExtn(20)

            For fI = 0 To 1
                MBWrRegBuf(StartPrmAddPointer + 115 + fI) = (CUShort(CnfgCommPrm.NetworkIP(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 115 + fI) += CnfgCommPrm.NetworkIP(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 117 + fI) = (CUShort(CnfgCommPrm.GatewayIP(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 117 + fI) += CnfgCommPrm.GatewayIP(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 119 + fI) = (CUShort(CnfgCommPrm.SubnetMask(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 119 + fI) += CnfgCommPrm.SubnetMask(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 121 + fI) = (CUShort(CnfgCommPrm.UserIPNumber1(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 121 + fI) += CnfgCommPrm.UserIPNumber1(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 123 + fI) = (CUShort(CnfgCommPrm.UserIPNumber2(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 123 + fI) += CnfgCommPrm.UserIPNumber2(2 * fI)
                MBWrRegBuf(StartPrmAddPointer + 125 + fI) = (CUShort(CnfgCommPrm.UserIPNumber3(2 * fI + 1)) << 8) And &HFF00
                MBWrRegBuf(StartPrmAddPointer + 125 + fI) += CnfgCommPrm.UserIPNumber3(2 * fI)
            Next fI
            MBWrRegBuf(StartPrmAddPointer + 127) = (CUShort(CnfgCommPrm.DummyByte2) << 8) And &HFF00
            MBWrRegBuf(StartPrmAddPointer + 127) += CnfgCommPrm.DummyByte1

            CheckSumRd = 0
            ' Adds both bytes of each register at offsets 2 to 127, skipping the marker and
            ' checksum registers. Offsets 78 to 82 are not written by this function, so whatever
            ' MBWrRegBuf already holds there enters the sum. The largest possible total, 126
            ' registers × 2 bytes × 255 = 64260, fits in the UInt16.
            For fI = 2 To 127
                CheckSumRd += (MBWrRegBuf(StartPrmAddPointer + fI) And &HFF) + (MBWrRegBuf(StartPrmAddPointer + fI) >> 8)
            Next

            ChckSumBuf(10) = CheckSumRd
            InitGetCnfgCommPrm = 1
        Catch ex As Exception
            If (False) Then
                MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgCommPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Decodes the block at 1280 into CnfgSynPrm. Eight two-register values, 102 single-register
    ''' values and eight BitParam registers fill offsets 2 to 127 exactly (16 + 102 + 8 = 126
    ''' registers).
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte
        Try
            Dim StartPrmAddPointer As Integer
            Dim fI As Integer
            InitSetCnfgSynPrm = 0
            ' Block base, 128 registers after the communication block.
            StartPrmAddPointer = 1280
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(StartPrmAddPointer + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(StartPrmAddPointer + 1)
            ' A mismatched marker returns 0 with only the marker and checksum fields updated.
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For fI = 0 To 7
                ' Each value spans two registers, high word first, and multiplying by 65536 places
                ' the first register in the upper 16 bits. Registers 0x0001 and 0x0002 give 1 ×
                ' 65536 + 2 = 65538.
                CnfgSynPrm.DRegParam(fI) = MBRdRegBuf(StartPrmAddPointer + 2 + (fI * 2)) * 65536UI + MBRdRegBuf(StartPrmAddPointer + 3 + (fI * 2))
            Next fI
            For fI = 0 To 101
                CnfgSynPrm.SRegParam(fI) = MBRdRegBuf(StartPrmAddPointer + 18 + fI)
            Next fI
            For fI = 0 To 7
                CnfgSynPrm.BitParam(fI) = MBRdRegBuf(StartPrmAddPointer + 120 + fI)
            Next fI

            InitSetCnfgSynPrm = 1
        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgSynPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Encodes CnfgSynPrm into MBWrRegBuf at 1280 in the layout InitSetCnfgSynPrm reads and stores
    ''' the byte-sum checksum in ChckSumBuf(11). The checksum register itself is written as 0.
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte
        Dim CheckSumRd As UInt16
        Try
            Dim StartPrmAddPointer As Integer
            Dim fI As Integer
            InitGetCnfgSynPrm = 0
            StartPrmAddPointer = 1280
            MBWrRegBuf(StartPrmAddPointer + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(StartPrmAddPointer + 1) = 0
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For fI = 0 To 7
                ' Splits each 32-bit value into the high word at the even offset and the low word
                ' after it, so 65538 becomes 0x0001 then 0x0002.
                MBWrRegBuf(StartPrmAddPointer + 2 + (fI * 2)) = (CnfgSynPrm.DRegParam(fI) >> 16) And &HFFFFUI
                MBWrRegBuf(StartPrmAddPointer + 3 + (fI * 2)) = (CnfgSynPrm.DRegParam(fI)) And &HFFFFUI
            Next fI
            For fI = 0 To 101
                MBWrRegBuf(StartPrmAddPointer + 18 + fI) = CnfgSynPrm.SRegParam(fI)
            Next fI
            For fI = 0 To 7
                MBWrRegBuf(StartPrmAddPointer + 120 + fI) = CnfgSynPrm.BitParam(fI)
            Next fI
            CheckSumRd = 0
            ' Same byte sum as the communication block over offsets 2 to 127. All of those
            ' registers are written above, so the sum depends only on CnfgSynPrm.
            For fI = 2 To 127
                CheckSumRd += (MBWrRegBuf(StartPrmAddPointer + fI) And &HFF) + (MBWrRegBuf(StartPrmAddPointer + fI) >> 8)
            Next fI
            ChckSumBuf(11) = CheckSumRd
            InitGetCnfgSynPrm = 1
        Catch ex As Exception
            If (False) Then
                MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgSynPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Decodes the block at 1408 into twelve 21-byte strings. Two consecutive strings share 21
    ''' registers: the odd-numbered string takes bytes 0 to 19 from ten registers plus byte 20 from
    ''' the low half of the eleventh. The even-numbered string takes byte 0 from that register's
    ''' high half and bytes 1 to 20 from the next ten. The six pairs cover offsets 2 to 127.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte
        Try
            Dim StartPrmAddPointer As Integer
            Dim fI As Integer

            InitSetCnfgInStr1Prm = 0
            ' Block base, 128 registers after the synchronisation block.
            StartPrmAddPointer = 1408
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(StartPrmAddPointer + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(StartPrmAddPointer + 1)
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If
            ' Odd-numbered strings use indices 2*fI and 2*fI+1, while even-numbered ones use
            ' 2*fI+1 and 2*fI+2, shifted by one because their byte 0 comes from the shared
            ' register. For DigIN01 and DigIN02 the shared register is offset 12, between the
            ' ranges 2–11 and 13–22.
            For fI = 0 To 9
                CnfgInStr1Prm.DigIN01Str(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 2 + fI) And &HFF
                CnfgInStr1Prm.DigIN01Str(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 2 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN02Str(2 * fI + 1) = MBRdRegBuf(StartPrmAddPointer + 13 + fI) And &HFF
                CnfgInStr1Prm.DigIN02Str(2 * fI + 2) = (MBRdRegBuf(StartPrmAddPointer + 13 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN03Str(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 23 + fI) And &HFF
                CnfgInStr1Prm.DigIN03Str(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 23 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN04Str(2 * fI + 1) = MBRdRegBuf(StartPrmAddPointer + 34 + fI) And &HFF
                CnfgInStr1Prm.DigIN04Str(2 * fI + 2) = (MBRdRegBuf(StartPrmAddPointer + 34 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN05Str(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 44 + fI) And &HFF
                CnfgInStr1Prm.DigIN05Str(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 44 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN06Str(2 * fI + 1) = MBRdRegBuf(StartPrmAddPointer + 55 + fI) And &HFF
                CnfgInStr1Prm.DigIN06Str(2 * fI + 2) = (MBRdRegBuf(StartPrmAddPointer + 55 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN07Str(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 65 + fI) And &HFF
                CnfgInStr1Prm.DigIN07Str(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 65 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN08Str(2 * fI + 1) = MBRdRegBuf(StartPrmAddPointer + 76 + fI) And &HFF
                CnfgInStr1Prm.DigIN08Str(2 * fI + 2) = (MBRdRegBuf(StartPrmAddPointer + 76 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN09Str(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 86 + fI) And &HFF
                CnfgInStr1Prm.DigIN09Str(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 86 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN10Str(2 * fI + 1) = MBRdRegBuf(StartPrmAddPointer + 97 + fI) And &HFF
                CnfgInStr1Prm.DigIN10Str(2 * fI + 2) = (MBRdRegBuf(StartPrmAddPointer + 97 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN11Str(2 * fI) = MBRdRegBuf(StartPrmAddPointer + 107 + fI) And &HFF
                CnfgInStr1Prm.DigIN11Str(2 * fI + 1) = (MBRdRegBuf(StartPrmAddPointer + 107 + fI) >> 8) And &HFF

                CnfgInStr1Prm.DigIN12Str(2 * fI + 1) = MBRdRegBuf(StartPrmAddPointer + 118 + fI) And &HFF
                CnfgInStr1Prm.DigIN12Str(2 * fI + 2) = (MBRdRegBuf(StartPrmAddPointer + 118 + fI) >> 8) And &HFF
            Next fI
            ' Fills the shared bytes: index 20 of each odd-numbered string and index 0 of the
            ' following even-numbered one, from offsets 12, 33, 54, 75, 96 and 117.
            CnfgInStr1Prm.DigIN01Str(20) = MBRdRegBuf(StartPrmAddPointer + 12) And &HFF
            CnfgInStr1Prm.DigIN02Str(0) = (MBRdRegBuf(StartPrmAddPointer + 12) >> 8) And &HFF

            CnfgInStr1Prm.DigIN03Str(20) = MBRdRegBuf(StartPrmAddPointer + 33) And &HFF
            CnfgInStr1Prm.DigIN04Str(0) = (MBRdRegBuf(StartPrmAddPointer + 33) >> 8) And &HFF

            CnfgInStr1Prm.DigIN05Str(20) = MBRdRegBuf(StartPrmAddPointer + 54) And &HFF
            CnfgInStr1Prm.DigIN06Str(0) = (MBRdRegBuf(StartPrmAddPointer + 54) >> 8) And &HFF

            CnfgInStr1Prm.DigIN07Str(20) = MBRdRegBuf(StartPrmAddPointer + 75) And &HFF
            CnfgInStr1Prm.DigIN08Str(0) = (MBRdRegBuf(StartPrmAddPointer + 75) >> 8) And &HFF

            CnfgInStr1Prm.DigIN09Str(20) = MBRdRegBuf(StartPrmAddPointer + 96) And &HFF
            CnfgInStr1Prm.DigIN10Str(0) = (MBRdRegBuf(StartPrmAddPointer + 96) >> 8) And &HFF

            CnfgInStr1Prm.DigIN11Str(20) = MBRdRegBuf(StartPrmAddPointer + 117) And &HFF
            CnfgInStr1Prm.DigIN12Str(0) = (MBRdRegBuf(StartPrmAddPointer + 117) >> 8) And &HFF
            ' Set only after all twelve strings are filled. An exception or a marker mismatch
            ' returns 0 instead.
            InitSetCnfgInStr1Prm = 1
        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgInStr1Prm = 0
        End Try
    End Function
#End Region
#End Region


End Class
End Namespace
