' Copies three 128-register configuration blocks between the shared register buffers and the
' form's configuration structures. The InitSet functions read MBVariable.MBRdRegBuf into a
' structure, and the InitGet functions write a structure back into MBVariable.MBWrRegBuf. Both
' directions start the same way: register 0 holds the init mark &HAAAA and register 1 holds a
' checksum, and the body is decoded or encoded only when the mark matches. Text fields are packed
' two bytes per 16-bit register with the low byte first. Each InitGet also stores a byte-sum
' checksum into a fixed slot of ChckSumBuf. Every function returns 1 on success and 0 on a mark
' mismatch or an exception.
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the block at registers 1024 to 1151. InitSetCnfgSynPrm fills it and InitGetCnfgSynPrm
    ''' reads it.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr
    ''' <summary>
    ''' Holds the block at registers 1152 to 1279, which InitSetCnfgInStr1Prm fills with twelve
    ''' 21-byte strings.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr


    ''' <summary>
    ''' Unpacks the block at registers 896 to 1023 of the read buffer into CnfgCommPrm. It returns 1
    ''' only when the mark matches and every copy completes.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte
        Try
            Dim OffsetAdrs As Integer
            Dim I As Integer
            InitSetCnfgCommPrm = 0

            ' The block is 128 registers long, so it ends just before 1024, where the SynPrm block
            ' starts.
            OffsetAdrs = 896

            CnfgCommPrm.BlockInitMark = MBVariable.MBRdRegBuf(OffsetAdrs + 0)
            CnfgCommPrm.BlockChckSum = MBVariable.MBRdRegBuf(OffsetAdrs + 1)

            ' When the mark does not match, only the two header fields have been updated, the rest
            ' of CnfgCommPrm keeps its previous contents, and the function returns 0.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            ' Eleven registers give 22 bytes per field, low byte first. For example, a register of
            ' &H4241 gives byte &H41 at the even index and &H42 at the odd index.
            For I = 0 To 10
                CnfgCommPrm.EngineSiteID(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 2 + I) And &HFF)
                CnfgCommPrm.EngineSiteID((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 2 + I) >> 8) And &HFF)

                CnfgCommPrm.EngineSerialNo(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 13 + I) And &HFF)
                CnfgCommPrm.EngineSerialNo((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 13 + I) >> 8) And &HFF)

                CnfgCommPrm.PingAddress(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 24 + I) And &HFF)
                CnfgCommPrm.PingAddress((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 24 + I) >> 8) And &HFF)
            Next

            ' Eight registers give 16 bytes per field. The register ranges are not in field order:
            ' the phone numbers use 35 to 66, and the APN and SMS fields use 83 to 114.
            For I = 0 To 7
                CnfgCommPrm.PhoneNumber1(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 35 + I) And &HFF)
                CnfgCommPrm.PhoneNumber1((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 35 + I) >> 8) And &HFF)

                CnfgCommPrm.PhoneNumber2(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 43 + I) And &HFF)
                CnfgCommPrm.PhoneNumber2((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 43 + I) >> 8) And &HFF)

                CnfgCommPrm.PhoneNumber3(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 51 + I) And &HFF)
                CnfgCommPrm.PhoneNumber3((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 51 + I) >> 8) And &HFF)


                CnfgCommPrm.PhoneNumber4(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 59 + I) And &HFF)
                CnfgCommPrm.PhoneNumber4((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 59 + I) >> 8) And &HFF)

                CnfgCommPrm.APNUserName(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 83 + I) And &HFF)
                CnfgCommPrm.APNUserName((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 83 + I) >> 8) And &HFF)

                CnfgCommPrm.APNPassword(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 91 + I) And &HFF)
                CnfgCommPrm.APNPassword((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 91 + I) >> 8) And &HFF)


                CnfgCommPrm.APNName(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 99 + I) And &HFF)
                CnfgCommPrm.APNName((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 99 + I) >> 8) And &HFF)

                CnfgCommPrm.SMSServCenterNo(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 107 + I) And &HFF)
                CnfgCommPrm.SMSServCenterNo((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 107 + I) >> 8) And &HFF)
            Next

            ' Ten registers give bytes 0 to 19, which sit between the phone numbers and the APN
            ' fields in registers 67 to 76.
            For I = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 67 + I) And &HFF)
                CnfgCommPrm.DNSDomainNameExtn((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 67 + I) >> 8) And &HFF)
            Next
            ' The 21st byte comes from the low half of register 77. Its high half is not read into
            ' any field.
            CnfgCommPrm.DNSDomainNameExtn(20) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 77) And &HFF)

            ' Each address is four bytes taken from two registers. For example, registers 115 =
            ' &H0201 and 116 = &H0403 give NetworkIP bytes 1, 2, 3, 4 in that order.
            For I = 0 To 1
                CnfgCommPrm.NetworkIP(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 115 + I) And &HFF)
                CnfgCommPrm.NetworkIP((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 115 + I) >> 8) And &HFF)

                CnfgCommPrm.GatewayIP(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 117 + I) And &HFF)
                CnfgCommPrm.GatewayIP((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 117 + I) >> 8) And &HFF)

                CnfgCommPrm.SubnetMask(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 119 + I) And &HFF)
                CnfgCommPrm.SubnetMask((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 119 + I) >> 8) And &HFF)

                CnfgCommPrm.UserIPNumber1(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 121 + I) And &HFF)
                CnfgCommPrm.UserIPNumber1((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 121 + I) >> 8) And &HFF)
                CnfgCommPrm.UserIPNumber2(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 123 + I) And &HFF)
                CnfgCommPrm.UserIPNumber2((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 123 + I) >> 8) And &HFF)
                CnfgCommPrm.UserIPNumber3(I * 2) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 125 + I) And &HFF)
                CnfgCommPrm.UserIPNumber3((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 125 + I) >> 8) And &HFF)
            Next

            ' Register 127 is the last in the block and is split into two separate bytes rather
            ' than an array.
            CnfgCommPrm.DummyByte1 = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 127) And &HFF)
            CnfgCommPrm.DummyByte2 = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 127) >> 8) And &HFF)

            InitSetCnfgCommPrm = 1
        Catch ex As Exception
            ' An exception returns 0, but any fields already assigned before the failure keep
            ' their new values.
            InitSetCnfgCommPrm = 0
        End Try
    End Function


    ''' <summary>
    ''' Packs CnfgCommPrm into registers 896 to 1023 of the write buffer, using the same layout that
    ''' InitSetCnfgCommPrm reads. It then records the block's byte-sum in ChckSumBuf(10).
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        Try
            Dim OffsetAdrs As Integer
            Dim SumVal As UShort
            Dim I As Integer
            InitGetCnfgCommPrm = 0

            OffsetAdrs = 896

            MBVariable.MBWrRegBuf(OffsetAdrs + 0) = CnfgCommPrm.BlockInitMark
            ' Register 1 is always written as zero. The computed checksum goes into ChckSumBuf,
            ' not into this register.
            MBVariable.MBWrRegBuf(OffsetAdrs + 1) = 0

            ' With a bad mark, only the two header registers are written, ChckSumBuf(10) is left
            ' unchanged, and the function returns 0.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For I = 0 To 10
                ' The odd-index byte becomes the high half and the even-index byte is then added
                ' as the low half. For example, bytes &H41 and &H42 give &H4241, the inverse of
                ' the read side.
                MBVariable.MBWrRegBuf(OffsetAdrs + 2 + I) = CUShort((CUShort(CnfgCommPrm.EngineSiteID((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 2 + I) += CnfgCommPrm.EngineSiteID(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 13 + I) = CUShort((CUShort(CnfgCommPrm.EngineSerialNo((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 13 + I) += CnfgCommPrm.EngineSerialNo(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 24 + I) = CUShort((CUShort(CnfgCommPrm.PingAddress((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 24 + I) += CnfgCommPrm.PingAddress(I * 2)
            Next

            For I = 0 To 7
                MBVariable.MBWrRegBuf(OffsetAdrs + 35 + I) = CUShort((CUShort(CnfgCommPrm.PhoneNumber1((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 35 + I) += CnfgCommPrm.PhoneNumber1(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 43 + I) = CUShort((CUShort(CnfgCommPrm.PhoneNumber2((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 43 + I) += CnfgCommPrm.PhoneNumber2(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 51 + I) = CUShort((CUShort(CnfgCommPrm.PhoneNumber3((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 51 + I) += CnfgCommPrm.PhoneNumber3(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 59 + I) = CUShort((CUShort(CnfgCommPrm.PhoneNumber4((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 59 + I) += CnfgCommPrm.PhoneNumber4(I * 2)


                MBVariable.MBWrRegBuf(OffsetAdrs + 83 + I) = CUShort((CUShort(CnfgCommPrm.APNUserName((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 83 + I) += CnfgCommPrm.APNUserName(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 91 + I) = CUShort((CUShort(CnfgCommPrm.APNPassword((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 91 + I) += CnfgCommPrm.APNPassword(I * 2)


                MBVariable.MBWrRegBuf(OffsetAdrs + 99 + I) = CUShort((CUShort(CnfgCommPrm.APNName((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 99 + I) += CnfgCommPrm.APNName(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 107 + I) = CUShort((CUShort(CnfgCommPrm.SMSServCenterNo((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 107 + I) += CnfgCommPrm.SMSServCenterNo(I * 2)
            Next

            For I = 0 To 9
                MBVariable.MBWrRegBuf(OffsetAdrs + 67 + I) = CUShort((CUShort(CnfgCommPrm.DNSDomainNameExtn((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 67 + I) += CnfgCommPrm.DNSDomainNameExtn(I * 2)
            Next
            ' Only byte 20 is stored, so the high half of register 77 is written as zero.
            MBVariable.MBWrRegBuf(OffsetAdrs + 77) = CnfgCommPrm.DNSDomainNameExtn(20)


            For I = 0 To 1
                MBVariable.MBWrRegBuf(OffsetAdrs + 115 + I) = CUShort((CUShort(CnfgCommPrm.NetworkIP((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 115 + I) += CnfgCommPrm.NetworkIP(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 117 + I) = CUShort((CUShort(CnfgCommPrm.GatewayIP((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 117 + I) += CnfgCommPrm.GatewayIP(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 119 + I) = CUShort((CUShort(CnfgCommPrm.SubnetMask((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 119 + I) += CnfgCommPrm.SubnetMask(I * 2)

                MBVariable.MBWrRegBuf(OffsetAdrs + 121 + I) = CUShort((CUShort(CnfgCommPrm.UserIPNumber1((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 121 + I) += CnfgCommPrm.UserIPNumber1(I * 2)
                MBVariable.MBWrRegBuf(OffsetAdrs + 123 + I) = CUShort((CUShort(CnfgCommPrm.UserIPNumber2((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 123 + I) += CnfgCommPrm.UserIPNumber2(I * 2)
                MBVariable.MBWrRegBuf(OffsetAdrs + 125 + I) = CUShort((CUShort(CnfgCommPrm.UserIPNumber3((I * 2) + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(OffsetAdrs + 125 + I) += CnfgCommPrm.UserIPNumber3(I * 2)
            Next

            ' DummyByte2 fills the high half and DummyByte1 the low half, mirroring the read
            ' order.
            MBVariable.MBWrRegBuf(OffsetAdrs + 127) = CUShort((CUShort(CnfgCommPrm.DummyByte2) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(OffsetAdrs + 127) += CnfgCommPrm.DummyByte1

            ' The sum adds the low and high bytes of registers 2 to 127. The largest possible
            ' total is 126 × 2 × 255 = 64260, which fits in a UShort without overflow.
            SumVal = 0

            ' This range also covers registers 78 to 82, which this function does not write, so
            ' their current write-buffer contents count toward the sum.
            For I = 2 To 127
                SumVal += CUShort(MBVariable.MBWrRegBuf(OffsetAdrs + I) And &HFF) + CUShort((MBVariable.MBWrRegBuf(OffsetAdrs + I) >> 8) And &HFF)
            Next
            ' Slot 10 belongs to this block, and InitGetCnfgSynPrm uses slot 11.
            ChckSumBuf(10) = SumVal

            InitGetCnfgCommPrm = 1
        Catch ex As Exception
            InitGetCnfgCommPrm = 0
        End Try
    End Function


    ''' <summary>
    ''' Unpacks the block at registers 1024 to 1151 into CnfgSynPrm, in three parts: eight 32-bit
    ''' values, then 102 single registers, then eight bit registers.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte
        Try
            Dim OffsetAdrs As Integer
            Dim I As Integer
            InitSetCnfgSynPrm = 0

            OffsetAdrs = 1024

            CnfgSynPrm.BlockInitMark = MBVariable.MBRdRegBuf(OffsetAdrs + 0)
            CnfgSynPrm.BlockChckSum = MBVariable.MBRdRegBuf(OffsetAdrs + 1)

            ' A bad mark returns 0 and leaves every parameter array unchanged.
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For I = 0 To 7
                ' Each 32-bit value takes two registers with the high word first. For example,
                ' registers &H0001 and &H0002 give &H00010002, which is 65538. Multiplying by
                ' &H10000UI keeps the arithmetic unsigned 32-bit, and the largest result,
                ' &HFFFFFFFF, still fits.
                CnfgSynPrm.DRegParam(I) = (MBVariable.MBRdRegBuf(OffsetAdrs + 2 + (I * 2)) * &H10000UI) + MBVariable.MBRdRegBuf(OffsetAdrs + 3 + (I * 2))
            Next

            ' These 102 registers cover 18 to 119, directly after the sixteen registers used by
            ' the 32-bit values.
            For I = 0 To 101
                CnfgSynPrm.SRegParam(I) = MBVariable.MBRdRegBuf(OffsetAdrs + 18 + I)
            Next

            ' Registers 120 to 127 fill the rest of the block.
            For I = 0 To 7
                CnfgSynPrm.BitParam(I) = MBVariable.MBRdRegBuf(OffsetAdrs + 120 + I)
            Next

            InitSetCnfgSynPrm = 1
        Catch ex As Exception
            InitSetCnfgSynPrm = 0
        End Try
    End Function


    ''' <summary>
    ''' Writes CnfgSynPrm back into registers 1024 to 1151 of the write buffer and stores the
    ''' block's byte-sum in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte
        Try
            Dim OffsetAdrs As Integer
            Dim SumVal As UShort
            Dim I As Integer
            InitGetCnfgSynPrm = 0

            OffsetAdrs = 1024

            MBVariable.MBWrRegBuf(OffsetAdrs + 0) = CnfgSynPrm.BlockInitMark
            MBVariable.MBWrRegBuf(OffsetAdrs + 1) = 0

            ' A bad mark writes only the header registers and leaves ChckSumBuf(11) as it was.
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For I = 0 To 7
                ' The value is split high word first into the even-offset register, matching the
                ' order InitSetCnfgSynPrm reads. For example, 65538 gives &H0001 then &H0002.
                MBVariable.MBWrRegBuf(OffsetAdrs + 2 + (I * 2)) = CUShort((CnfgSynPrm.DRegParam(I) >> 16) And &HFFFFUI)
                MBVariable.MBWrRegBuf(OffsetAdrs + 3 + (I * 2)) = CUShort(CnfgSynPrm.DRegParam(I) And &HFFFFUI)
            Next

            For I = 0 To 101
                MBVariable.MBWrRegBuf(OffsetAdrs + 18 + I) = CnfgSynPrm.SRegParam(I)
            Next

            For I = 0 To 7
                MBVariable.MBWrRegBuf(OffsetAdrs + 120 + I) = CnfgSynPrm.BitParam(I)
            Next

            ' Every register from 2 to 127 is written above, so the sum depends only on
            ' CnfgSynPrm. Its maximum is 64260, which cannot overflow the UShort.
            SumVal = 0

            For I = 2 To 127
                SumVal += CUShort(MBVariable.MBWrRegBuf(OffsetAdrs + I) And &HFF) + CUShort((MBVariable.MBWrRegBuf(OffsetAdrs + I) >> 8) And &HFF)
            Next
            ChckSumBuf(11) = SumVal

            InitGetCnfgSynPrm = 1
        Catch ex As Exception
            InitGetCnfgSynPrm = 0
        End Try
    End Function


    ''' <summary>
    ''' Unpacks twelve 21-byte strings packed back to back in registers 1154 to 1279. Twelve strings
    ''' of 21 bytes make 252 bytes, which exactly fill registers 2 to 127 of the block. Each
    ''' destination array must allow index 20.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte
        Try
            Dim OffsetAdrs As Integer
            Dim I As Integer
            InitSetCnfgInStr1Prm = 0

            OffsetAdrs = 1152

            CnfgInStr1Prm.BlockInitMark = MBVariable.MBRdRegBuf(OffsetAdrs + 0)
            CnfgInStr1Prm.BlockChckSum = MBVariable.MBRdRegBuf(OffsetAdrs + 1)

            ' A bad mark returns 0 and leaves all twelve strings unchanged.
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            ' Each pair of strings shares 21 registers. For example, DigIN01Str bytes 0 to 19 come
            ' from registers 2 to 11, and DigIN02Str bytes 1 to 20 come from registers 13 to 22.
            ' The odd-numbered strings start on a low byte, and the even-numbered ones are offset
            ' by one byte.
            For I = 0 To 9
                CnfgInStr1Prm.DigIN01Str((I * 2) + 0) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 2 + I) And &HFF)
                CnfgInStr1Prm.DigIN01Str((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 2 + I) >> 8) And &HFF)

                ' Because DigIN02Str starts in the high half of the previous register, its loop
                ' fills indices 1 to 20. Index 0 is set after the loop.
                CnfgInStr1Prm.DigIN02Str((I * 2) + 1) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 13 + I) And &HFF)
                CnfgInStr1Prm.DigIN02Str((I * 2) + 2) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 13 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN03Str((I * 2) + 0) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 23 + I) And &HFF)
                CnfgInStr1Prm.DigIN03Str((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 23 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN04Str((I * 2) + 1) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 34 + I) And &HFF)
                CnfgInStr1Prm.DigIN04Str((I * 2) + 2) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 34 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN05Str((I * 2) + 0) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 44 + I) And &HFF)
                CnfgInStr1Prm.DigIN05Str((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 44 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN06Str((I * 2) + 1) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 55 + I) And &HFF)
                CnfgInStr1Prm.DigIN06Str((I * 2) + 2) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 55 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN07Str((I * 2) + 0) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 65 + I) And &HFF)
                CnfgInStr1Prm.DigIN07Str((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 65 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN08Str((I * 2) + 1) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 76 + I) And &HFF)
                CnfgInStr1Prm.DigIN08Str((I * 2) + 2) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 76 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN09Str((I * 2) + 0) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 86 + I) And &HFF)
                CnfgInStr1Prm.DigIN09Str((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 86 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN10Str((I * 2) + 1) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 97 + I) And &HFF)
                CnfgInStr1Prm.DigIN10Str((I * 2) + 2) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 97 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN11Str((I * 2) + 0) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 107 + I) And &HFF)
                CnfgInStr1Prm.DigIN11Str((I * 2) + 1) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 107 + I) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN12Str((I * 2) + 1) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 118 + I) And &HFF)
                CnfgInStr1Prm.DigIN12Str((I * 2) + 2) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 118 + I) >> 8) And &HFF)
            Next
            ' Register 12 straddles the boundary: its low byte ends DigIN01Str at index 20, and
            ' its high byte starts DigIN02Str at index 0. Registers 33, 54, 75, 96 and 117 split
            ' the same way for the later pairs.
            CnfgInStr1Prm.DigIN01Str(20) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 12) And &HFF)
            CnfgInStr1Prm.DigIN02Str(0) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 12) >> 8) And &HFF)

            CnfgInStr1Prm.DigIN03Str(20) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 33) And &HFF)
            CnfgInStr1Prm.DigIN04Str(0) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 33) >> 8) And &HFF)

            CnfgInStr1Prm.DigIN05Str(20) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 54) And &HFF)
            CnfgInStr1Prm.DigIN06Str(0) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 54) >> 8) And &HFF)

            CnfgInStr1Prm.DigIN07Str(20) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 75) And &HFF)
            CnfgInStr1Prm.DigIN08Str(0) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 75) >> 8) And &HFF)

            CnfgInStr1Prm.DigIN09Str(20) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 96) And &HFF)
            CnfgInStr1Prm.DigIN10Str(0) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 96) >> 8) And &HFF)

            CnfgInStr1Prm.DigIN11Str(20) = CByte(MBVariable.MBRdRegBuf(OffsetAdrs + 117) And &HFF)
            ' The last pair ends at register 127: DigIN12Str bytes 1 to 20 come from registers 118
            ' to 127.
            CnfgInStr1Prm.DigIN12Str(0) = CByte((MBVariable.MBRdRegBuf(OffsetAdrs + 117) >> 8) And &HFF)

            ' There is no checksum step here, because this function only reads the block.
            InitSetCnfgInStr1Prm = 1
        Catch ex As Exception
            InitSetCnfgInStr1Prm = 0
        End Try
    End Function

End Class
End Namespace
