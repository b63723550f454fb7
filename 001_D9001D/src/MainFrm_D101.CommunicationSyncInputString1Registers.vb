' Converts three 128-word configuration blocks of the D9001D between typed structures and Modbus
' holding-register images: communication parameters at word 896, synchronization parameters at
' 1024 and input-source-1 strings at 1152. The InitSet functions copy a block from MBRdRegBuf into
' CnfgSynPrm or CnfgInStr1Prm. The InitGet functions write a structure back into MBWrRegBuf and
' store a byte-sum checksum of words 2 to 127 in ChckSumBuf. Each block must carry 0xAAAA in word
' 0; otherwise only words 0 and 1 are transferred and the function returns 0. Each function
' returns 1 on success and 0 on a missing mark or an exception.
Imports System
Imports System.IO.Ports
Imports System.Runtime.Serialization.Formatters.Binary
Imports System.Math


Namespace D9001D
#Region "Garnedex-D9001D"

Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Public field that InitSetCnfgSynPrm fills from the read buffer and InitGetCnfgSynPrm
    ''' serializes into the write buffer, so both directions work on this one instance.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr   'D9001D Configuration Synchronization-Parameters Structure
    ''' <summary>
    ''' Public field shared the same way by InitSetCnfgInStr1Prm and InitGetCnfgInStr1Prm.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr   'D9001D Configuration Input Source-1 Parameters Structure

    '------------------------------------------------------------------------------
    'CnfgComm Data Block Related Code

    '------------------------------------------------------------------------------
    Private Function InitGetCnfgCommPrm() As Byte         'Initialize the D9001D Config-Comm Parameters data buffer

        Try
            ' The result starts at 0, so the early Exit Function on a bad mark reports failure
            ' without further code.
            InitGetCnfgCommPrm = 0
            Dim DtPt1 As Integer
            Dim TmpVal As UInt16

            ' 56 * 16 = 896, so the block spans words 896 to 1023 and ends just before the
            ' synchronization block at 64 * 16.
            DtPt1 = 56 * 16   'CnfgComm Data Block Start Address in Holding_Register_Data_Memory

            MBWrRegBuf(DtPt1 + 0) = CnfgCommPrm.BlockInitMark
            ' Word 1 is written as zero; the checksum computed below goes to ChckSumBuf(10), not
            ' into this word.
            MBWrRegBuf(DtPt1 + 1) = 0
            ' Without the 0xAAAA mark only words 0 and 1 have been written, the function returns 0
            ' and ChckSumBuf(10) keeps its previous value.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            ' Strings are packed little-endian, two bytes per register: byte 2k goes to the low
            ' byte and byte 2k+1 to the high byte, so bytes 0x31 and 0x32 give 0x3231. Each
            ' eleven-word field holds 22 bytes: EngineSiteID uses words 2 to 12, EngineSerialNo 13
            ' to 23 and PingAddress 24 to 34.
            For AdrCntr As Integer = 0 To 10
                ' The shifted, masked value sets the high byte with a zero low byte, so the
                ' following += adds the low byte without any carry.
                MBWrRegBuf(DtPt1 + 2 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.EngineSiteID(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 2 + AdrCntr) += CnfgCommPrm.EngineSiteID(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 13 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.EngineSerialNo(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 13 + AdrCntr) += CnfgCommPrm.EngineSerialNo(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 24 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.PingAddress(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 24 + AdrCntr) += CnfgCommPrm.PingAddress(2 * AdrCntr)
            Next

            ' Eight-word fields of 16 bytes each: the four phone numbers occupy words 35 to 66,
            ' and the APN user name, APN password, APN name and SMS service-centre number occupy
            ' words 83 to 114.
            For AdrCntr As Integer = 0 To 7
                MBWrRegBuf(DtPt1 + 35 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.PhoneNumber1(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 35 + AdrCntr) += CnfgCommPrm.PhoneNumber1(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 43 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.PhoneNumber2(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 43 + AdrCntr) += CnfgCommPrm.PhoneNumber2(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 51 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.PhoneNumber3(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 51 + AdrCntr) += CnfgCommPrm.PhoneNumber3(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 59 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.PhoneNumber4(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 59 + AdrCntr) += CnfgCommPrm.PhoneNumber4(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 83 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.APNUserName(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 83 + AdrCntr) += CnfgCommPrm.APNUserName(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 91 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.APNPassword(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 91 + AdrCntr) += CnfgCommPrm.APNPassword(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 99 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.APNName(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 99 + AdrCntr) += CnfgCommPrm.APNName(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 107 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.SMSServCenterNo(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 107 + AdrCntr) += CnfgCommPrm.SMSServCenterNo(2 * AdrCntr)
            Next

            ' Bytes 0 to 19 of DNSDomainNameExtn fill words 67 to 76; byte 20 goes into word 77 on
            ' its own, as the low byte with a zero high byte.
            For AdrCntr As Integer = 0 To 9
                MBWrRegBuf(DtPt1 + 67 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 67 + AdrCntr) += CnfgCommPrm.DNSDomainNameExtn(2 * AdrCntr)
            Next
            MBWrRegBuf(DtPt1 + 77) = CnfgCommPrm.DNSDomainNameExtn(20)

            ' Each IP-style field is four bytes in two words, in the same low-byte-first order,
            ' filling words 115 to 126.
            For AdrCntr As Integer = 0 To 1
                MBWrRegBuf(DtPt1 + 115 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.NetworkIP(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 115 + AdrCntr) += CnfgCommPrm.NetworkIP(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 117 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.GatewayIP(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 117 + AdrCntr) += CnfgCommPrm.GatewayIP(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 119 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.SubnetMask(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 119 + AdrCntr) += CnfgCommPrm.SubnetMask(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 121 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.UserIPNumber1(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 121 + AdrCntr) += CnfgCommPrm.UserIPNumber1(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 123 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.UserIPNumber2(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 123 + AdrCntr) += CnfgCommPrm.UserIPNumber2(2 * AdrCntr)

                MBWrRegBuf(DtPt1 + 125 + AdrCntr) = CUShort((CUShort(CnfgCommPrm.UserIPNumber3(2 * AdrCntr + 1)) << 8) And &HFF00)
                MBWrRegBuf(DtPt1 + 125 + AdrCntr) += CnfgCommPrm.UserIPNumber3(2 * AdrCntr)
            Next

            ' Word 127 is the last word of the block, so the two bytes placed here are included in
            ' the checksum.
            MBWrRegBuf(DtPt1 + 127) = CUShort((CUShort(CnfgCommPrm.DummyByte2) << 8) And &HFF00)
            MBWrRegBuf(DtPt1 + 127) += CnfgCommPrm.DummyByte1

            ' The checksum is the plain sum of both bytes of words 2 to 127. At most 126 × 2 × 255
            ' = 64260, so the UInt16 accumulator cannot overflow. For example, a word 0x3231 adds
            ' 0x31 + 0x32 = 0x63.
            TmpVal = 0
            For AdrCntr As Integer = 2 To 127
                TmpVal += (MBWrRegBuf(DtPt1 + AdrCntr) And &HFF) + ((MBWrRegBuf(DtPt1 + AdrCntr) >> 8) And &HFF)
            Next

            ' Slot 10 holds the communication block's checksum; the synchronization and
            ' input-source-1 blocks use slots 11 and 12.
            ChckSumBuf(10) = TmpVal
            InitGetCnfgCommPrm = 1

        Catch ex As Exception
            If (1 = 0) Then MsgBox("InitGetCnfgCommPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception, for example a structure array shorter than the indexes used above,
            ' returns 0, and the words already written stay in MBWrRegBuf.
            InitGetCnfgCommPrm = 0
        End Try

    End Function

    'CnfgComm Data Block Related Code
    '------------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    'CnfgSyn Data Block Related Code
    Private Function InitSetCnfgSynPrm() As Byte  'Initialize the D9001D Setup parameters data buffer

        Try
            InitSetCnfgSynPrm = 0
            Dim DtPt1 As Integer

            ' 64 * 16 = 1024, so this block spans words 1024 to 1151.
            DtPt1 = 64 * 16  'CnfgSyn Data Block Start Address in Holding_Register_Data_Memory

            ' The mark and the stored checksum are copied before the test, so a rejected block
            ' still updates these two fields while the rest of CnfgSynPrm keeps its old values.
            CnfgSynPrm.BlockInitMark = MBRdRegBuf(DtPt1 + 0)
            CnfgSynPrm.BlockChckSum = MBRdRegBuf(DtPt1 + 1)
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            ' Eight 32-bit parameters come from word pairs, high word first: words 0x0001 and
            ' 0x2345 give 0x00012345.
            For AdrCntr As Integer = 0 To 7                             '16 Wrds
                ' Multiplying by 0x10000 moves the first word into the upper 16 bits; the next
                ' line adds the lower word.
                CnfgSynPrm.DRegParam(AdrCntr) = (MBRdRegBuf(DtPt1 + 2 + AdrCntr * 2)) * &H10000UI
                CnfgSynPrm.DRegParam(AdrCntr) += MBRdRegBuf(DtPt1 + 3 + AdrCntr * 2)
            Next

            ' 102 single-word parameters at words 18 to 119, followed by eight bit parameters at
            ' words 120 to 127, which complete the 128-word block.
            For AdrCntr As Integer = 0 To 101
                CnfgSynPrm.SRegParam(AdrCntr) = MBRdRegBuf(DtPt1 + 18 + AdrCntr)
            Next

            For AdrCntr As Integer = 0 To 7
                CnfgSynPrm.BitParam(AdrCntr) = MBRdRegBuf(DtPt1 + 120 + AdrCntr)
            Next

            InitSetCnfgSynPrm = 1

        Catch ex As Exception
            If (1 = 0) Then MsgBox("InitSetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgSynPrm = 0

        End Try

    End Function

    ''' <summary>
    ''' Writes the synchronization block with the same layout that InitSetCnfgSynPrm reads, so a
    ''' read followed by this call reproduces words 2 to 127.
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte  'Initialize the D9001D Setup parameters data buffer

        Try
            InitGetCnfgSynPrm = 0
            Dim DtPt1 As Integer
            Dim TmpVal As UInt16

            DtPt1 = 64 * 16  'CnfgSyn Data Block Start Address in Holding_Register_Data_Memory

            MBWrRegBuf(DtPt1 + 0) = CnfgSynPrm.BlockInitMark
            MBWrRegBuf(DtPt1 + 1) = 0
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For AdrCntr As Integer = 0 To 7       '16 Wrds
                ' Splits each 32-bit value into high word then low word, the reverse of the read:
                ' 0x00012345 becomes 0x0001 and 0x2345.
                MBWrRegBuf(DtPt1 + 2 + AdrCntr * 2) = CUShort((CnfgSynPrm.DRegParam(AdrCntr) >> 16) And &HFFFF)
                MBWrRegBuf(DtPt1 + 3 + AdrCntr * 2) = CUShort(CnfgSynPrm.DRegParam(AdrCntr) And &HFFFF)
            Next

            For AdrCntr As Integer = 0 To 101
                MBWrRegBuf(DtPt1 + 18 + AdrCntr) = CnfgSynPrm.SRegParam(AdrCntr)
            Next

            For AdrCntr As Integer = 0 To 7
                MBWrRegBuf(DtPt1 + 120 + AdrCntr) = CnfgSynPrm.BitParam(AdrCntr)
            Next

            TmpVal = 0
            ' Same byte-sum checksum as the communication block, over the same 126 words, so it
            ' also cannot overflow.
            For AdrCntr As Integer = 2 To 127
                TmpVal += (MBWrRegBuf(DtPt1 + AdrCntr) And &HFF) + ((MBWrRegBuf(DtPt1 + AdrCntr) >> 8) And &HFF)
            Next
            ' Slot 11 is the synchronization block's checksum.
            ChckSumBuf(11) = TmpVal

            InitGetCnfgSynPrm = 1

        Catch ex As Exception
            If (1 = 0) Then MsgBox("InitGetCnfgSynPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgSynPrm = 0
        End Try

    End Function

    'CnfgSyn Data Block Related Code
    '------------------------------------------------------------------------------

    '------------------------------------------------------------------------------
    'CnfgInStr1Prm Data Block Related Code

    Private Function InitSetCnfgInStr1Prm() As Byte         'Initialize the D9001D Config-InStr1 Parameters data buffer

        Try
            InitSetCnfgInStr1Prm = 0
            Dim DtPt1 As Integer

            ' 72 * 16 = 1152, so this block spans words 1152 to 1279.
            DtPt1 = 72 * 16   'CnfgInStr1 Data Block Start Address in Holding_Register_Data_Memory

            CnfgInStr1Prm.BlockInitMark = MBRdRegBuf(DtPt1 + 0)
            CnfgInStr1Prm.BlockChckSum = MBRdRegBuf(DtPt1 + 1)
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            ' Twelve 21-byte strings are packed in pairs into 21 words (42 bytes). The first
            ' string of a pair takes bytes 0 to 19 from ten words and byte 20 from the low byte of
            ' the eleventh word. Its partner starts in that word's high byte and takes bytes 1 to
            ' 20 from the next ten words. The pairs start at words 2, 23, 44, 65, 86 and 107, and
            ' the last ends at word 127.
            For AdrCntr As Integer = 0 To 9
                CnfgInStr1Prm.DigIN01Str(2 * AdrCntr) = CByte(MBRdRegBuf(DtPt1 + 2 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN01Str(2 * AdrCntr + 1) = CByte((MBRdRegBuf(DtPt1 + 2 + AdrCntr) >> 8) And &HFF)
                ' For the second string of a pair the indexes are shifted by one: DigIN02Str byte
                ' 1 is the low byte of word 13 and byte 2 is its high byte.
                CnfgInStr1Prm.DigIN02Str(2 * AdrCntr + 1) = CByte(MBRdRegBuf(DtPt1 + 13 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN02Str(2 * AdrCntr + 2) = CByte((MBRdRegBuf(DtPt1 + 13 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN03Str(2 * AdrCntr) = CByte(MBRdRegBuf(DtPt1 + 23 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN03Str(2 * AdrCntr + 1) = CByte((MBRdRegBuf(DtPt1 + 23 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN04Str(2 * AdrCntr + 1) = CByte(MBRdRegBuf(DtPt1 + 34 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN04Str(2 * AdrCntr + 2) = CByte((MBRdRegBuf(DtPt1 + 34 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN05Str(2 * AdrCntr) = CByte(MBRdRegBuf(DtPt1 + 44 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN05Str(2 * AdrCntr + 1) = CByte((MBRdRegBuf(DtPt1 + 44 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN06Str(2 * AdrCntr + 1) = CByte(MBRdRegBuf(DtPt1 + 55 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN06Str(2 * AdrCntr + 2) = CByte((MBRdRegBuf(DtPt1 + 55 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN07Str(2 * AdrCntr) = CByte(MBRdRegBuf(DtPt1 + 65 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN07Str(2 * AdrCntr + 1) = CByte((MBRdRegBuf(DtPt1 + 65 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN08Str(2 * AdrCntr + 1) = CByte(MBRdRegBuf(DtPt1 + 76 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN08Str(2 * AdrCntr + 2) = CByte((MBRdRegBuf(DtPt1 + 76 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN09Str(2 * AdrCntr) = CByte(MBRdRegBuf(DtPt1 + 86 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN09Str(2 * AdrCntr + 1) = CByte((MBRdRegBuf(DtPt1 + 86 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN10Str(2 * AdrCntr + 1) = CByte(MBRdRegBuf(DtPt1 + 97 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN10Str(2 * AdrCntr + 2) = CByte((MBRdRegBuf(DtPt1 + 97 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN11Str(2 * AdrCntr) = CByte(MBRdRegBuf(DtPt1 + 107 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN11Str(2 * AdrCntr + 1) = CByte((MBRdRegBuf(DtPt1 + 107 + AdrCntr) >> 8) And &HFF)
                CnfgInStr1Prm.DigIN12Str(2 * AdrCntr + 1) = CByte(MBRdRegBuf(DtPt1 + 118 + AdrCntr) And &HFF)
                CnfgInStr1Prm.DigIN12Str(2 * AdrCntr + 2) = CByte((MBRdRegBuf(DtPt1 + 118 + AdrCntr) >> 8) And &HFF)
            Next
            ' The shared words 12, 33, 54, 75, 96 and 117 are handled after the loop: each low
            ' byte ends one string and each high byte begins the next.
            CnfgInStr1Prm.DigIN01Str(20) = CByte(MBRdRegBuf(DtPt1 + 12) And &HFF)
            CnfgInStr1Prm.DigIN02Str(0) = CByte((MBRdRegBuf(DtPt1 + 12) >> 8) And &HFF)
            CnfgInStr1Prm.DigIN03Str(20) = CByte(MBRdRegBuf(DtPt1 + 33) And &HFF)
            CnfgInStr1Prm.DigIN04Str(0) = CByte((MBRdRegBuf(DtPt1 + 33) >> 8) And &HFF)
            CnfgInStr1Prm.DigIN05Str(20) = CByte(MBRdRegBuf(DtPt1 + 54) And &HFF)
            CnfgInStr1Prm.DigIN06Str(0) = CByte((MBRdRegBuf(DtPt1 + 54) >> 8) And &HFF)
            CnfgInStr1Prm.DigIN07Str(20) = CByte(MBRdRegBuf(DtPt1 + 75) And &HFF)
            CnfgInStr1Prm.DigIN08Str(0) = CByte((MBRdRegBuf(DtPt1 + 75) >> 8) And &HFF)
            CnfgInStr1Prm.DigIN09Str(20) = CByte(MBRdRegBuf(DtPt1 + 96) And &HFF)
            CnfgInStr1Prm.DigIN10Str(0) = CByte((MBRdRegBuf(DtPt1 + 96) >> 8) And &HFF)
            CnfgInStr1Prm.DigIN11Str(20) = CByte(MBRdRegBuf(DtPt1 + 117) And &HFF)
            CnfgInStr1Prm.DigIN12Str(0) = CByte((MBRdRegBuf(DtPt1 + 117) >> 8) And &HFF)
            InitSetCnfgInStr1Prm = 1

        Catch ex As Exception
            If (1 = 0) Then MsgBox("InitSetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr1Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' Writes the input-source-1 block with the same paired 21-byte layout that
    ''' InitSetCnfgInStr1Prm reads.
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte         'Initialize the D9001D Config-InStr1 Parameters data buffer

        Try
            InitGetCnfgInStr1Prm = 0
            Dim DtPt1 As Integer
            Dim TmpVal As UInt16

            DtPt1 = 72 * 16   'CnfgInStr1 Data Block Start Address in Holding_Register_Data_Memory

            MBWrRegBuf(DtPt1 + 0) = CnfgInStr1Prm.BlockInitMark
            MBWrRegBuf(DtPt1 + 1) = 0
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                Exit Function
            End If

            For AdrCntr As Integer = 0 To 9
                ' Here the low byte is stored first and the shifted high byte is added; the two
                ' parts do not overlap, so the sum equals an OR.
                MBWrRegBuf(DtPt1 + 2 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN01Str(2 * AdrCntr) And &HFF)
                MBWrRegBuf(DtPt1 + 2 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN01Str(2 * AdrCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 13 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN02Str(2 * AdrCntr + 1) And &HFF)
                MBWrRegBuf(DtPt1 + 13 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN02Str(2 * AdrCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 23 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN03Str(2 * AdrCntr) And &HFF)
                MBWrRegBuf(DtPt1 + 23 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN03Str(2 * AdrCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 34 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN04Str(2 * AdrCntr + 1) And &HFF)
                MBWrRegBuf(DtPt1 + 34 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN04Str(2 * AdrCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 44 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN05Str(2 * AdrCntr) And &HFF)
                MBWrRegBuf(DtPt1 + 44 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN05Str(2 * AdrCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 55 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN06Str(2 * AdrCntr + 1) And &HFF)
                MBWrRegBuf(DtPt1 + 55 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN06Str(2 * AdrCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 65 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN07Str(2 * AdrCntr) And &HFF)
                MBWrRegBuf(DtPt1 + 65 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN07Str(2 * AdrCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 76 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN08Str(2 * AdrCntr + 1) And &HFF)
                MBWrRegBuf(DtPt1 + 76 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN08Str(2 * AdrCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 86 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN09Str(2 * AdrCntr) And &HFF)
                MBWrRegBuf(DtPt1 + 86 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN09Str(2 * AdrCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 97 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN10Str(2 * AdrCntr + 1) And &HFF)
                MBWrRegBuf(DtPt1 + 97 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN10Str(2 * AdrCntr + 2)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 107 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN11Str(2 * AdrCntr) And &HFF)
                MBWrRegBuf(DtPt1 + 107 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN11Str(2 * AdrCntr + 1)) << 8) And &HFF00)

                MBWrRegBuf(DtPt1 + 118 + AdrCntr) = CUShort(CnfgInStr1Prm.DigIN12Str(2 * AdrCntr + 1) And &HFF)
                MBWrRegBuf(DtPt1 + 118 + AdrCntr) += CUShort((CUShort(CnfgInStr1Prm.DigIN12Str(2 * AdrCntr + 2)) << 8) And &HFF00)
            Next

            ' The loop never writes words 12, 33, 54, 75, 96 or 117, so filling the shared words
            ' here cannot be overwritten by it.
            MBWrRegBuf(DtPt1 + 12) = CUShort(CnfgInStr1Prm.DigIN01Str(20) And &HFF)
            MBWrRegBuf(DtPt1 + 12) += CUShort((CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00)

            MBWrRegBuf(DtPt1 + 33) = CUShort(CnfgInStr1Prm.DigIN03Str(20) And &HFF)
            MBWrRegBuf(DtPt1 + 33) += CUShort((CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00)

            MBWrRegBuf(DtPt1 + 54) = CUShort(CnfgInStr1Prm.DigIN05Str(20) And &HFF)
            MBWrRegBuf(DtPt1 + 54) += CUShort((CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00)

            MBWrRegBuf(DtPt1 + 75) = CUShort(CnfgInStr1Prm.DigIN07Str(20) And &HFF)
            MBWrRegBuf(DtPt1 + 75) += CUShort((CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00)

            MBWrRegBuf(DtPt1 + 96) = CUShort(CnfgInStr1Prm.DigIN09Str(20) And &HFF)
            MBWrRegBuf(DtPt1 + 96) += CUShort((CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00)

            MBWrRegBuf(DtPt1 + 117) = CUShort(CnfgInStr1Prm.DigIN11Str(20) And &HFF)
            MBWrRegBuf(DtPt1 + 117) += CUShort((CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00)

            TmpVal = 0
            ' Every word from 2 to 127 is covered by the paired strings, so the checksum spans the
            ' whole string area and still fits in UInt16.
            For AdrCntr As Integer = 2 To 127
                TmpVal += (MBWrRegBuf(DtPt1 + AdrCntr) And &HFF) + ((MBWrRegBuf(DtPt1 + AdrCntr) >> 8) And &HFF)
            Next
            ' Slot 12 is the input-source-1 block's checksum.
            ChckSumBuf(12) = TmpVal

            InitGetCnfgInStr1Prm = 1

        Catch ex As Exception
            If (1 = 0) Then MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr1Prm = 0
        End Try

    End Function

    'CnfgInstr Data Block Related Code
    '------------------------------------------------------------------------------

End Class

#End Region

End Namespace
