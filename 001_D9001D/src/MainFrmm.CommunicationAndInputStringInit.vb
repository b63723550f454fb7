' Converts three 128-register configuration blocks between their structures and the register
' buffers: communication settings at 1152, system settings at 1280 and input texts at 1408. Each
' InitSet function reads MBRdRegBuf into a structure field. Each InitGet function packs a
' structure into MBWrRegBuf and then stores a byte-sum checksum of slots 2 to 127 in ChckSumBuf at
' index 10, 11 or 12. Every function acts only when slot 0 holds the mark &HAAAA, and returns 1 in
' that case, or 0 when the mark differs or any step throws. An InitGet function only reads its
' structure, so the structure must be filled before that function is called.
Namespace D9001D
Partial Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by InitSetCnfgSynPrm from MBRdRegBuf and read back by InitGetCnfgSynPrm when building
    ''' MBWrRegBuf, so it carries the system block between the two buffers.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr                     ' System Settings parameters
    ''' <summary>
    ''' Filled by InitSetCnfgInStr1Prm from MBRdRegBuf and read back by InitGetCnfgInStr1Prm,
    ''' carrying the twelve input texts between the read and write buffers.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr               ' Input settings parameters

    ''' <summary>
    ''' Packs CnfgCommPrm into MBWrRegBuf slots 1152 to 1279 and records the block checksum in
    ''' ChckSumBuf(10); returns 1 when the block mark is &amp;HAAAA, and 0 otherwise or on any
    ''' exception.
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        Dim LocalCntr1 As Integer                                      ' Use this counter for local initialization procedures
        Dim LocalChckSum As UShort
        Dim LocaBlkStrtAdd As Integer
        Dim LocalStatusFlag As Byte

        Try
            LocalStatusFlag = 0

            'Initialize the lowest level data in this configuration block.  Other parameters are not changed by this routine and are managed outside of this function.
            LocaBlkStrtAdd = 1152
            ' Slot 0 always receives the mark and slot 1 is zeroed, even when the mark is not
            ' &HAAAA and the rest of the block is left as it was.
            MBWrRegBuf(LocaBlkStrtAdd + 0) = CnfgCommPrm.BlockInitMark
            MBWrRegBuf(LocaBlkStrtAdd + 1) = 0                                             ' Initialize the next field to the structure (BlockCrc)
            ' Only a block carrying the &HAAAA mark has its fields packed and its checksum
            ' computed; any other mark returns 0 after writing just slots 0 and 1.
            If (CnfgCommPrm.BlockInitMark = &HAAAA) Then
                ' Each 22-byte field fills 11 registers, two bytes per register, with the
                ' even-indexed byte in the low half and the odd one in the high half; bytes &H41
                ' and &H42 at indexes 0 and 1 become register &H4241.
                For LocalCntr1 = 0 To 10
                    ' Shifting and then masking with &HFF00 leaves the low half zero, so the
                    ' following += adds the low byte into an empty half and cannot carry into the
                    ' high byte.
                    MBWrRegBuf(LocaBlkStrtAdd + 2 + LocalCntr1) = (CInt(CnfgCommPrm.EngineSiteID((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 2 + LocalCntr1) += CnfgCommPrm.EngineSiteID(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 13 + LocalCntr1) = (CInt(CnfgCommPrm.EngineSerialNo((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 13 + LocalCntr1) += CnfgCommPrm.EngineSerialNo(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 24 + LocalCntr1) = (CInt(CnfgCommPrm.PingAddress((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 24 + LocalCntr1) += CnfgCommPrm.PingAddress(2 * LocalCntr1)
                Next
                ' Eight registers per field here, so each of these arrays contributes 16 bytes at
                ' indexes 0 to 15; the slots start at 35, 43, 51 and 59, and then at 83, 91, 99
                ' and 107.
                For LocalCntr1 = 0 To 7
                    MBWrRegBuf(LocaBlkStrtAdd + 35 + LocalCntr1) = (CInt(CnfgCommPrm.PhoneNumber1((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 35 + LocalCntr1) += CnfgCommPrm.PhoneNumber1(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 43 + LocalCntr1) = (CInt(CnfgCommPrm.PhoneNumber2((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 43 + LocalCntr1) += CnfgCommPrm.PhoneNumber2(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 51 + LocalCntr1) = (CInt(CnfgCommPrm.PhoneNumber3((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 51 + LocalCntr1) += CnfgCommPrm.PhoneNumber3(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 59 + LocalCntr1) = (CInt(CnfgCommPrm.PhoneNumber4((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 59 + LocalCntr1) += CnfgCommPrm.PhoneNumber4(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 83 + LocalCntr1) = (CInt(CnfgCommPrm.APNUserName((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 83 + LocalCntr1) += CnfgCommPrm.APNUserName(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 91 + LocalCntr1) = (CInt(CnfgCommPrm.APNPassword((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 91 + LocalCntr1) += CnfgCommPrm.APNPassword(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 99 + LocalCntr1) = (CInt(CnfgCommPrm.APNName((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 99 + LocalCntr1) += CnfgCommPrm.APNName(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 107 + LocalCntr1) = (CInt(CnfgCommPrm.SMSServCenterNo((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 107 + LocalCntr1) += CnfgCommPrm.SMSServCenterNo(2 * LocalCntr1)
                Next
                ' The domain-name extension takes ten full registers, slots 67 to 76, for bytes 0
                ' to 19, and its byte 20 goes alone into slot 77.
                For LocalCntr1 = 0 To 9
                    MBWrRegBuf(LocaBlkStrtAdd + 67 + LocalCntr1) = (CInt(CnfgCommPrm.DNSDomainNameExtn((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 67 + LocalCntr1) += CnfgCommPrm.DNSDomainNameExtn(2 * LocalCntr1)
                Next
                ' The byte is assigned without a shift, so the high half of slot 77 is zero.
                MBWrRegBuf(LocaBlkStrtAdd + 77) = CnfgCommPrm.DNSDomainNameExtn(20)               ' Prepare the last byte of the domain name extension 

                ' Two registers per address field, so each field holds 4 bytes at indexes 0 to 3;
                ' slots 115 to 126 take six such fields and slots 81 and 82 take the seventh.
                For LocalCntr1 = 0 To 1
                    MBWrRegBuf(LocaBlkStrtAdd + 115 + LocalCntr1) = (CInt(CnfgCommPrm.NetworkIP((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 115 + LocalCntr1) += CnfgCommPrm.NetworkIP(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 117 + LocalCntr1) = (CInt(CnfgCommPrm.GatewayIP((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 117 + LocalCntr1) += CnfgCommPrm.GatewayIP(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 119 + LocalCntr1) = (CInt(CnfgCommPrm.SubnetMask((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 119 + LocalCntr1) += CnfgCommPrm.SubnetMask(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 121 + LocalCntr1) = (CInt(CnfgCommPrm.UserIPNumber1((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 121 + LocalCntr1) += CnfgCommPrm.UserIPNumber1(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 123 + LocalCntr1) = (CInt(CnfgCommPrm.UserIPNumber2((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 123 + LocalCntr1) += CnfgCommPrm.UserIPNumber2(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 125 + LocalCntr1) = (CInt(CnfgCommPrm.UserIPNumber3((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 125 + LocalCntr1) += CnfgCommPrm.UserIPNumber3(2 * LocalCntr1)

                    MBWrRegBuf(LocaBlkStrtAdd + 81 + LocalCntr1) = (CInt(CnfgCommPrm.AnnunciatorIP((2 * LocalCntr1) + 1)) << 8) And &HFF00
                    MBWrRegBuf(LocaBlkStrtAdd + 81 + LocalCntr1) += CnfgCommPrm.AnnunciatorIP(2 * LocalCntr1)
                Next
                ' Slot 127 ends the block, with DummyByte2 in the high half and DummyByte1 in the
                ' low half.
                MBWrRegBuf(LocaBlkStrtAdd + 127) = (CInt(CnfgCommPrm.DummyByte2) << 8) And &HFF00   ' Prepare the last field (dummy bytes) of the block 
                MBWrRegBuf(LocaBlkStrtAdd + 127) += CnfgCommPrm.DummyByte1

                ' The checksum adds the low and high byte of each register from slot 2 to 127,
                ' skipping the mark and checksum slots; register &H4241 adds &H41 + &H42 = 131.
                ' With 16-bit registers the largest sum is 126 x 2 x 255 = 64260, which fits a
                ' UShort.
                LocalChckSum = 0
                For LocalCntr1 = 2 To 127                                                                               ' Starts with getting the CheckSum value from the third parameter (BlockInitMark parameter is #1) to the last
                    LocalChckSum += (MBWrRegBuf(LocaBlkStrtAdd + LocalCntr1) And &HFF)
                    LocalChckSum += (MBWrRegBuf(LocaBlkStrtAdd + LocalCntr1) >> 8)
                Next

                ' Index 10 of ChckSumBuf belongs to the communication block; indexes 11 and 12 are
                ' used by the system and input-text blocks below.
                ChckSumBuf(10) = LocalChckSum
                LocalStatusFlag = 1
            End If

            ' A result of 1 means the block was packed and its checksum stored; a wrong mark and
            ' an exception both give 0, so the caller cannot tell them apart.
            Return (LocalStatusFlag)
        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Unpacks MBRdRegBuf slots 1280 to 1407 into CnfgSynPrm, using the same layout
    ''' InitGetCnfgSynPrm writes; returns 1 only when the mark read from slot 0 is &amp;HAAAA.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte
        Dim LocalCntr1 As Integer                                     ' Use this counter for local initialization procedures
        Dim LocaBlkStrtAdd As Integer
        Dim LocalStatusFlag As Byte

        Try
            LocalStatusFlag = 0

            'Initialize the lowest level data in this configuration block.  Other parameters are not changed by this routine and are managed outside of this function.
            LocaBlkStrtAdd = 1280
            ' The mark and the stored checksum are copied even when the mark is wrong, so these
            ' two fields always reflect slots 0 and 1; the checksum is not recomputed here.
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(LocaBlkStrtAdd + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(LocaBlkStrtAdd + 1)
            If (CnfgSynPrm.BlockInitMark = &HAAAA) Then
                ' Slots 2 to 17 hold eight 32-bit values as register pairs, high word first;
                ' registers &H1234 followed by &H5678 give &H12345678.
                For LocalCntr1 = 0 To 7
                    CnfgSynPrm.DRegParam(LocalCntr1) = (CUInt(MBRdRegBuf(LocaBlkStrtAdd + 2 + (LocalCntr1 * 2))) * &H10000UI) + (CUInt(MBRdRegBuf(LocaBlkStrtAdd + 3 + (LocalCntr1 * 2))))
                Next
                ' Slots 18 to 119 map one to one onto the 102 SRegParam entries.
                For LocalCntr1 = 0 To 101
                    CnfgSynPrm.SRegParam(LocalCntr1) = MBRdRegBuf(LocaBlkStrtAdd + 18 + (LocalCntr1))
                Next
                ' Slots 120 to 127 fill the eight BitParam entries, ending the 128-slot block.
                For LocalCntr1 = 0 To 7
                    CnfgSynPrm.BitParam(LocalCntr1) = MBRdRegBuf(LocaBlkStrtAdd + 120 + (LocalCntr1))
                Next

                LocalStatusFlag = 1
            End If

            Return (LocalStatusFlag)
        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Writes CnfgSynPrm into MBWrRegBuf with the layout InitSetCnfgSynPrm reads, then stores the
    ''' block checksum in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte
        Dim LocalCntr1 As Integer                                    ' Use this counter for local initialization procedures
        Dim LocalChckSum As UShort
        Dim LocaBlkStrtAdd As Integer
        Dim LocalStatusFlag As Byte

        Try
            LocalStatusFlag = 0

            'Initialize the lowest level data in this configuration block.  Other parameters are not changed by this routine and are managed outside of this function.
            LocaBlkStrtAdd = 1280
            MBWrRegBuf(LocaBlkStrtAdd + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(LocaBlkStrtAdd + 1) = 0                                             ' Initialize the next field to the structure (BlockCrc)
            If (CnfgSynPrm.BlockInitMark = &HAAAA) Then
                ' Each 32-bit value is split high word first, as on the read side: &H12345678
                ' becomes &H1234 in the even slot and &H5678 in the slot after it.
                For LocalCntr1 = 0 To 7
                    MBWrRegBuf(LocaBlkStrtAdd + 2 + (LocalCntr1 * 2)) = (CnfgSynPrm.DRegParam(LocalCntr1) >> 16) And &HFFFF
                    MBWrRegBuf(LocaBlkStrtAdd + 3 + (LocalCntr1 * 2)) = (CnfgSynPrm.DRegParam(LocalCntr1)) And &HFFFF
                Next
                ' CUShort throws on a value outside 0 to 65535; the catch then returns 0 and
                ' leaves the write buffer filled only up to that entry.
                For LocalCntr1 = 0 To 101
                    MBWrRegBuf(LocaBlkStrtAdd + 18 + (LocalCntr1)) = CUShort(CnfgSynPrm.SRegParam(LocalCntr1))
                Next

                For LocalCntr1 = 0 To 7
                    MBWrRegBuf(LocaBlkStrtAdd + 120 + LocalCntr1) = CnfgSynPrm.BitParam(LocalCntr1)
                Next

                ' This is the same byte sum over slots 2 to 127 as for the communication block; a
                ' DRegParam word of &H1234 adds &H12 + &H34 = 70.
                LocalChckSum = 0
                For LocalCntr1 = 2 To 127                                                                               ' Starts with getting the CheckSum value from the third parameter (BlockInitMark parameter is #1) to the last
                    LocalChckSum += (MBWrRegBuf(LocaBlkStrtAdd + LocalCntr1) And &HFF)
                    LocalChckSum += (MBWrRegBuf(LocaBlkStrtAdd + LocalCntr1) >> 8)
                Next

                ' ChckSumBuf(11) is set only on the &HAAAA path, so with any other mark it keeps
                ' its earlier value.
                ChckSumBuf(11) = LocalChckSum
                LocalStatusFlag = 1
            End If

            Return (LocalStatusFlag)
        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Unpacks MBRdRegBuf slots 1408 to 1535 into the twelve text arrays of CnfgInStr1Prm, using
    ''' indexes 0 to 20 of each; returns 1 only when the mark is &amp;HAAAA.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte
        Dim LocalCntr1 As Integer                                      ' Use this counter for local initialization procedures
        Dim LocaBlkStrtAdd As Integer
        Dim LocalStatusFlag As Byte

        Try
            LocalStatusFlag = 0

            'Initialize the lowest level data in this configuration block.  Other parameters are not changed by this routine and are managed outside of this function.
            LocaBlkStrtAdd = 1408
            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(LocaBlkStrtAdd + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(LocaBlkStrtAdd + 1)
            If (CnfgInStr1Prm.BlockInitMark = &HAAAA) Then
                ' Texts are stored in pairs over 21 registers (42 bytes). The odd-numbered text
                ' takes bytes 0 to 19 from ten registers, low byte first. A shared register
                ' carries its byte 20 and the next text's byte 0, and the even-numbered text takes
                ' bytes 1 to 20 from the following ten registers. Pairs start at slots 2, 23, 44,
                ' 65, 86 and 107, so the six pairs end exactly at slot 127.
                For LocalCntr1 = 0 To 9
                    ' Prepare all set of texts in this configuration block.
                    CnfgInStr1Prm.DigIN01Str(2 * LocalCntr1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 2 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN01Str(2 * LocalCntr1 + 1) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 2 + (LocalCntr1)) >> 8) And &HFF)

                    ' For the even-numbered texts the byte index is shifted up by one, because
                    ' byte 0 comes from the shared register handled after the loop.
                    CnfgInStr1Prm.DigIN02Str(2 * LocalCntr1 + 1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 13 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN02Str(2 * LocalCntr1 + 2) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 13 + (LocalCntr1)) >> 8) And &HFF)

                    ' Masking with &HFF before CByte keeps each value within 0 to 255, so the
                    ' conversion does not throw.
                    CnfgInStr1Prm.DigIN03Str(2 * LocalCntr1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 23 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN03Str(2 * LocalCntr1 + 1) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 23 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN04Str(2 * LocalCntr1 + 1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 34 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN04Str(2 * LocalCntr1 + 2) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 34 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN05Str(2 * LocalCntr1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 44 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN05Str(2 * LocalCntr1 + 1) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 44 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN06Str(2 * LocalCntr1 + 1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 55 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN06Str(2 * LocalCntr1 + 2) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 55 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN07Str(2 * LocalCntr1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 65 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN07Str(2 * LocalCntr1 + 1) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 65 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN08Str(2 * LocalCntr1 + 1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 76 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN08Str(2 * LocalCntr1 + 2) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 76 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN09Str(2 * LocalCntr1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 86 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN09Str(2 * LocalCntr1 + 1) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 86 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN10Str(2 * LocalCntr1 + 1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 97 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN10Str(2 * LocalCntr1 + 2) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 97 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN11Str(2 * LocalCntr1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 107 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN11Str(2 * LocalCntr1 + 1) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 107 + (LocalCntr1)) >> 8) And &HFF)

                    CnfgInStr1Prm.DigIN12Str(2 * LocalCntr1 + 1) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 118 + (LocalCntr1)) And &HFF)
                    CnfgInStr1Prm.DigIN12Str(2 * LocalCntr1 + 2) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 118 + (LocalCntr1)) >> 8) And &HFF)
                Next

                ' The shared registers at slots 12, 33, 54, 75, 96 and 117 join two texts: the low
                ' byte ends the odd-numbered text at index 20 and the high byte starts the
                ' even-numbered one at index 0.
                CnfgInStr1Prm.DigIN01Str(20) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 12) And &HFF)
                CnfgInStr1Prm.DigIN02Str(0) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 12) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN03Str(20) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 33) And &HFF)
                CnfgInStr1Prm.DigIN04Str(0) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 33) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN05Str(20) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 54) And &HFF)
                CnfgInStr1Prm.DigIN06Str(0) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 54) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN07Str(20) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 75) And &HFF)
                CnfgInStr1Prm.DigIN08Str(0) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 75) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN09Str(20) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 96) And &HFF)
                CnfgInStr1Prm.DigIN10Str(0) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 96) >> 8) And &HFF)

                CnfgInStr1Prm.DigIN11Str(20) = CByte(MBRdRegBuf(LocaBlkStrtAdd + 117) And &HFF)
                CnfgInStr1Prm.DigIN12Str(0) = CByte((MBRdRegBuf(LocaBlkStrtAdd + 117) >> 8) And &HFF)

                ' Success is reported only after all twelve texts, including their shared bytes,
                ' have been filled.
                LocalStatusFlag = 1
            End If

            Return (LocalStatusFlag)
        Catch ex As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Packs the twelve texts back into MBWrRegBuf with the pairing InitSetCnfgInStr1Prm reads,
    ''' then stores the block checksum in ChckSumBuf(12).
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte
        Dim LocalCntr1 As Integer                                      ' Use this counter for local initialization procedures
        Dim LocalChckSum As UInt16
        Dim LocaBlkStrtAdd As Integer
        Dim LocalStatusFlag As Byte

        Try
            LocalStatusFlag = 0

            'Initialize the lowest level data in this configuration block.  Other parameters are not changed by this routine and are managed outside of this function.
            LocaBlkStrtAdd = 1408
            MBWrRegBuf(LocaBlkStrtAdd + 0) = CnfgInStr1Prm.BlockInitMark
            MBWrRegBuf(LocaBlkStrtAdd + 1) = 0                                               ' Initialize the next field to the structure (BlockCrc)
            If (CnfgInStr1Prm.BlockInitMark = &HAAAA) Then
                ' The low byte comes from the even position of each byte pair and the high byte
                ' from the next position; even-numbered texts use positions shifted by one, as on
                ' the read side.
                For LocalCntr1 = 0 To 9                                                      ' Prepare all set of texts in this configuration block.
                    MBWrRegBuf(LocaBlkStrtAdd + 2 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN01Str(2 * LocalCntr1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 2 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN01Str(2 * LocalCntr1 + 1)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 13 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN02Str(2 * LocalCntr1 + 1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 13 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN02Str(2 * LocalCntr1 + 2)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 23 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN03Str(2 * LocalCntr1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 23 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN03Str(2 * LocalCntr1 + 1)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 34 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN04Str(2 * LocalCntr1 + 1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 34 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN04Str(2 * LocalCntr1 + 2)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 44 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN05Str(2 * LocalCntr1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 44 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN05Str(2 * LocalCntr1 + 1)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 55 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN06Str(2 * LocalCntr1 + 1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 55 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN06Str(2 * LocalCntr1 + 2)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 65 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN07Str(2 * LocalCntr1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 65 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN07Str(2 * LocalCntr1 + 1)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 76 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN08Str(2 * LocalCntr1 + 1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 76 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN08Str(2 * LocalCntr1 + 2)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 86 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN09Str(2 * LocalCntr1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 86 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN09Str(2 * LocalCntr1 + 1)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 97 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN10Str(2 * LocalCntr1 + 1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 97 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN10Str(2 * LocalCntr1 + 2)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 107 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN11Str(2 * LocalCntr1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 107 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN11Str(2 * LocalCntr1 + 1)) << 8) And &HFF00

                    MBWrRegBuf(LocaBlkStrtAdd + 118 + (LocalCntr1)) = CInt(CnfgInStr1Prm.DigIN12Str(2 * LocalCntr1 + 1) And &HFF)
                    MBWrRegBuf(LocaBlkStrtAdd + 118 + (LocalCntr1)) += (CInt(CnfgInStr1Prm.DigIN12Str(2 * LocalCntr1 + 2)) << 8) And &HFF00
                Next

                ' Each shared register gets byte 20 of one text in the low half and byte 0 of the
                ' next text in the high half; without these six writes the slots would keep their
                ' earlier buffer contents, and the checksum below would add them.
                MBWrRegBuf(LocaBlkStrtAdd + 12) = CInt(CnfgInStr1Prm.DigIN01Str(20) And &HFF)
                MBWrRegBuf(LocaBlkStrtAdd + 12) += (CInt(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00

                MBWrRegBuf(LocaBlkStrtAdd + 33) = CInt(CnfgInStr1Prm.DigIN03Str(20) And &HFF)
                MBWrRegBuf(LocaBlkStrtAdd + 33) += (CInt(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00

                MBWrRegBuf(LocaBlkStrtAdd + 54) = CInt(CnfgInStr1Prm.DigIN05Str(20) And &HFF)
                MBWrRegBuf(LocaBlkStrtAdd + 54) += (CInt(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00

                MBWrRegBuf(LocaBlkStrtAdd + 75) = CInt(CnfgInStr1Prm.DigIN07Str(20) And &HFF)
                MBWrRegBuf(LocaBlkStrtAdd + 75) += (CInt(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00

                MBWrRegBuf(LocaBlkStrtAdd + 96) = CInt(CnfgInStr1Prm.DigIN09Str(20) And &HFF)
                MBWrRegBuf(LocaBlkStrtAdd + 96) += (CInt(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00

                MBWrRegBuf(LocaBlkStrtAdd + 117) = CInt(CnfgInStr1Prm.DigIN11Str(20) And &HFF)
                MBWrRegBuf(LocaBlkStrtAdd + 117) += (CInt(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00

                ' Slots 2 to 127 are all written above, so the checksum covers only text bytes; if
                ' every text held spaces (&H20), the sum would be 6 x 42 x 32 = 8064.
                LocalChckSum = 0
                For LocalCntr1 = 2 To 127                                                               ' Starts with getting the CheckSum value from the third parameter (BlockInitMark parameter is #1) to the last
                    LocalChckSum += (MBWrRegBuf(LocaBlkStrtAdd + LocalCntr1) And &HFF)
                    LocalChckSum += (MBWrRegBuf(LocaBlkStrtAdd + LocalCntr1) >> 8)
                Next

                ' Index 12 holds this block's checksum, after 10 for communication settings and 11
                ' for system settings.
                ChckSumBuf(12) = LocalChckSum
                LocalStatusFlag = 1
            End If

            Return (LocalStatusFlag)
        Catch ex As Exception
            Return (0)
        End Try
    End Function

End Class
End Namespace
