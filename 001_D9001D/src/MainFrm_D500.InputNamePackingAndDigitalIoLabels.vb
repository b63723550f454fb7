' Moves digital-input name strings and related text fields between in-memory configuration records
' and flat 16-bit register buffers, and sets up digital I/O counts, labels and panels for the
' chosen device type. The two packing routines copy a record into MBWrRegBuf two bytes per
' register, low byte first, then put a byte-sum checksum into ChckSumBuf. The unpacking routine
' reverses the same layout from MBRdRegBuf. Each block starts with a marker register that must
' equal 43690 before any string data moves, and the blocks sit at 1664 and 1792, which are 128
' registers apart. IOScdSetForDevice reads DeviceType to set the input counts, while the remaining
' routines forward to name initializers, toggle configuration tables, or run every page setup in a
' fixed order.
Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Read only by IOScdSetForDevice, where just the values 1 and 2 change anything; any other
    ''' value leaves counts and labels as they were.
    ''' </summary>
    Public DeviceType As Integer
    ''' <summary>
    ''' Set to 44 for device type 1 and 40 for type 2; for any other type it keeps its previous
    ''' value, which is zero if it was never set.
    ''' </summary>
    Public DigIN_Count_By_Device As Int16
    ''' <summary>
    ''' Packs CnfgInStr3Prm into MBWrRegBuf at register 1664 (0680h) and returns 1 on success, or 0
    ''' on a wrong marker or any exception. The twelve 21-byte strings are stored in pairs, each
    ''' pair filling 21 registers: bytes 0..19 of the first string take ten registers, a shared
    ''' register holds its byte 20 low and the next string's byte 0 high, and bytes 1..20 of the
    ''' second string take the next ten.
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Dim ChckSum As UInt16
        Dim i, mbstartadd As Integer
        Dim GetCnfgInStr3Prm As Byte
        Try
            GetCnfgInStr3Prm = 0
            mbstartadd = 1664
            ' The marker is written before it is checked, so an invalid marker still reaches the
            ' buffer while the string registers keep whatever they held before; register +1 stays
            ' zero because the checksum goes to ChckSumBuf instead.
            MBWrRegBuf(mbstartadd + 0) = CnfgInStr3Prm.BlockInitMark
            MBWrRegBuf(mbstartadd + 1) = 0
            If (CnfgInStr3Prm.BlockInitMark <> 43690) Then Return GetCnfgInStr3Prm
            ' Each pass fills one register of every ten-register run, so all string arrays need at
            ' least 21 elements: the index 2*i+2 reaches 20 at i = 9.
            For i = 0 To 9
                ' Low byte first: bytes 65 and 66 at indexes 0 and 1 give 65 + 66*256 = 16961 in
                ' register 1666.
                MBWrRegBuf(mbstartadd + 2 + i) = CInt(CnfgInStr3Prm.DigIN25Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 2 + i) += (CInt(CnfgInStr3Prm.DigIN25Str(2 * i + 1)) << 8) And &HFF00
                ' The second string of each pair starts at index 1, because its byte 0 goes into
                ' the shared register at +12.
                MBWrRegBuf(mbstartadd + 13 + i) = CInt(CnfgInStr3Prm.DigIN26Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 13 + i) += (CInt(CnfgInStr3Prm.DigIN26Str(2 * i + 2)) << 8) And &HFF00
                MBWrRegBuf(mbstartadd + 23 + i) = CInt(CnfgInStr3Prm.DigIN27Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 23 + i) += (CInt(CnfgInStr3Prm.DigIN27Str(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 34 + i) = CInt(CnfgInStr3Prm.DigIN28Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 34 + i) += (CInt(CnfgInStr3Prm.DigIN28Str(2 * i + 2)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 44 + i) = CInt(CnfgInStr3Prm.DigIN29Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 44 + i) += (CInt(CnfgInStr3Prm.DigIN29Str(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 55 + i) = CInt(CnfgInStr3Prm.DigIN30Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 55 + i) += (CInt(CnfgInStr3Prm.DigIN30Str(2 * i + 2)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 65 + i) = CInt(CnfgInStr3Prm.DigIN31Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 65 + i) += (CInt(CnfgInStr3Prm.DigIN31Str(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 76 + i) = CInt(CnfgInStr3Prm.DigIN32Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 76 + i) += (CInt(CnfgInStr3Prm.DigIN32Str(2 * i + 2)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 86 + i) = CInt(CnfgInStr3Prm.DigIN33Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 86 + i) += (CInt(CnfgInStr3Prm.DigIN33Str(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 97 + i) = CInt(CnfgInStr3Prm.DigIN34Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 97 + i) += (CInt(CnfgInStr3Prm.DigIN34Str(2 * i + 2)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 107 + i) = CInt(CnfgInStr3Prm.DigIN35Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 107 + i) += (CInt(CnfgInStr3Prm.DigIN35Str(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 118 + i) = CInt(CnfgInStr3Prm.DigIN36Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 118 + i) += (CInt(CnfgInStr3Prm.DigIN36Str(2 * i + 2)) << 8) And &HFF00


            Next
            ' The shared registers +12, +33, +54, +75, +96 and +117 each join the last byte of one
            ' string to the first byte of the next, closing the spans 2-22, 23-43, 44-64, 65-85,
            ' 86-106 and 107-127 so the block ends exactly at register 127.
            MBWrRegBuf(mbstartadd + 12) = CInt(CnfgInStr3Prm.DigIN25Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 12) += (CInt(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00
            MBWrRegBuf(mbstartadd + 33) = CInt(CnfgInStr3Prm.DigIN27Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 33) += (CInt(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00

            MBWrRegBuf(mbstartadd + 54) = CInt(CnfgInStr3Prm.DigIN29Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 54) += (CInt(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00

            MBWrRegBuf(mbstartadd + 75) = CInt(CnfgInStr3Prm.DigIN31Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 75) += (CInt(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00
            MBWrRegBuf(mbstartadd + 96) = CInt(CnfgInStr3Prm.DigIN33Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 96) += (CInt(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00

            MBWrRegBuf(mbstartadd + 117) = CInt(CnfgInStr3Prm.DigIN35Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 117) += (CInt(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00


            ' Plain sum of both bytes of registers 2..127, which is 252 bytes; even at 255 each
            ' the total is 64260, so the UInt16 cannot overflow.
            ChckSum = 0
            For i = 2 To 127
                ChckSum += (MBWrRegBuf(mbstartadd + i)) And &HFF
                ChckSum += (MBWrRegBuf(mbstartadd + i) >> 8)
            Next
            ' Slot 14 holds this block's checksum; the block at 1792 uses slot 15.
            ChckSumBuf(14) = ChckSum
            GetCnfgInStr3Prm = 1
            Return GetCnfgInStr3Prm
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception, such as a string array shorter than 21 elements, ends here with
            ' result 0, and the buffer may be left partly written.
            InitGetCnfgInStr3Prm = 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks the 128-register block at 1792 of MBRdRegBuf into CnfgInStr4Prm: eight 21-byte input
    ''' strings and four DNS fields, using the same pair-and-shared-register layout as the packers.
    ''' Returns 1 when done, or 0 on a wrong marker or an exception. The stored checksum is copied
    ''' into the record but is not compared with the data here.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Dim i, mbstartadd As Integer
        Dim SetCnfgInStr4Prm As Byte
        Try
            SetCnfgInStr4Prm = 0
            mbstartadd = 1792
            ' Application DataBlock Engine 0700h
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(mbstartadd + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(mbstartadd + 1)
            ' On a wrong marker, the record's marker and checksum have already been overwritten,
            ' but every string keeps its old contents.
            If (CnfgInStr4Prm.BlockInitMark <> 43690) Then Return SetCnfgInStr4Prm
            For i = 0 To 9
                ' The low byte goes to the even index and the high byte to the odd one, so a
                ' register holding 16961 yields 65 and then 66.
                CnfgInStr4Prm.DigIN37Str(2 * i) = CByte(MBRdRegBuf(mbstartadd + 2 + i) And &HFF)
                CnfgInStr4Prm.DigIN37Str(2 * i + 1) = CByte((MBRdRegBuf(mbstartadd + 2 + i) >> 8) And &HFF)
                ' The second string of each pair is filled from index 1; its index 0 comes from
                ' the shared register after the loop.
                CnfgInStr4Prm.DigIN38Str(2 * i + 1) = CByte((MBRdRegBuf(mbstartadd + 13 + i)) And &HFF)
                CnfgInStr4Prm.DigIN38Str(2 * i + 2) = CByte(((MBRdRegBuf(mbstartadd + 13 + i)) >> 8) And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * i) = CByte((MBRdRegBuf(mbstartadd + 23 + i)) And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * i + 1) = CByte(((MBRdRegBuf(mbstartadd + 23 + i)) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN40Str(2 * i + 1) = CByte((MBRdRegBuf(mbstartadd + 34 + i)) And &HFF)
                CnfgInStr4Prm.DigIN40Str(2 * i + 2) = CByte(((MBRdRegBuf(mbstartadd + 34 + i)) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN41Str(2 * i) = CByte((MBRdRegBuf(mbstartadd + 44 + i)) And &HFF)
                CnfgInStr4Prm.DigIN41Str(2 * i + 1) = CByte(((MBRdRegBuf(mbstartadd + 44 + i)) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN42Str(2 * i + 1) = CByte((MBRdRegBuf(mbstartadd + 55 + i)) And &HFF)
                CnfgInStr4Prm.DigIN42Str(2 * i + 2) = CByte(((MBRdRegBuf(mbstartadd + 55 + i)) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN43Str(2 * i) = CByte((MBRdRegBuf(mbstartadd + 65 + i)) And &HFF)
                CnfgInStr4Prm.DigIN43Str(2 * i + 1) = CByte(((MBRdRegBuf(mbstartadd + 65 + i)) >> 8) And &HFF)

                CnfgInStr4Prm.DigIN44Str(2 * i + 1) = CByte((MBRdRegBuf(mbstartadd + 76 + i)) And &HFF)
                CnfgInStr4Prm.DigIN44Str(2 * i + 2) = CByte(((MBRdRegBuf(mbstartadd + 76 + i)) >> 8) And &HFF)

                ' The DNS fields follow the input strings in the same layout, forming the last two
                ' pairs: DNSIpConfAddress with DNSMmbrshpAddress, and DNSDomainName with
                ' DNSUsrNmPassWord.
                CnfgInStr4Prm.DNSIpConfAddress(2 * i) = CByte((MBRdRegBuf(mbstartadd + 86 + i)) And &HFF)
                CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1) = CByte(((MBRdRegBuf(mbstartadd + 86 + i)) >> 8) And &HFF)

                CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 1) = CByte((MBRdRegBuf(mbstartadd + 97 + i)) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 2) = CByte(((MBRdRegBuf(mbstartadd + 97 + i)) >> 8) And &HFF)

                CnfgInStr4Prm.DNSDomainName(2 * i) = CByte((MBRdRegBuf(mbstartadd + 107 + i)) And &HFF)
                CnfgInStr4Prm.DNSDomainName(2 * i + 1) = CByte(((MBRdRegBuf(mbstartadd + 107 + i)) >> 8) And &HFF)

                CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 1) = CByte((MBRdRegBuf(mbstartadd + 118 + i)) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 2) = CByte(((MBRdRegBuf(mbstartadd + 118 + i)) >> 8) And &HFF)


            Next
            ' Splits each shared register: the low byte ends the earlier string at index 20, and
            ' the high byte starts the later one at index 0.
            CnfgInStr4Prm.DigIN37Str(20) = CByte((MBRdRegBuf(mbstartadd + 12)) And &HFF)
            CnfgInStr4Prm.DigIN38Str(0) = CByte(((MBRdRegBuf(mbstartadd + 12)) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN39Str(20) = CByte((MBRdRegBuf(mbstartadd + 33)) And &HFF)
            CnfgInStr4Prm.DigIN40Str(0) = CByte(((MBRdRegBuf(mbstartadd + 33)) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN41Str(20) = CByte((MBRdRegBuf(mbstartadd + 54)) And &HFF)
            CnfgInStr4Prm.DigIN42Str(0) = CByte(((MBRdRegBuf(mbstartadd + 54)) >> 8) And &HFF)

            CnfgInStr4Prm.DigIN43Str(20) = CByte((MBRdRegBuf(mbstartadd + 75)) And &HFF)
            CnfgInStr4Prm.DigIN44Str(0) = CByte(((MBRdRegBuf(mbstartadd + 75)) >> 8) And &HFF)

            CnfgInStr4Prm.DNSIpConfAddress(20) = CByte((MBRdRegBuf(mbstartadd + 96)) And &HFF)
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = CByte(((MBRdRegBuf(mbstartadd + 96)) >> 8) And &HFF)

            CnfgInStr4Prm.DNSDomainName(20) = CByte((MBRdRegBuf(mbstartadd + 117)) And &HFF)
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = CByte(((MBRdRegBuf(mbstartadd + 117)) >> 8) And &HFF)


            SetCnfgInStr4Prm = 1
            Return SetCnfgInStr4Prm
        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Exceptions are caught here and reported only as 0; fields unpacked before the
            ' failure keep their new values.
            InitSetCnfgInStr4Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgInStr4Prm into MBWrRegBuf at 1792, straight after the block at 1664, as the exact
    ''' mirror of InitSetCnfgInStr4Prm. A record unpacked with a valid marker and then packed again
    ''' gives back the same registers 2..127. Returns 1 on success, or 0 on a wrong marker or an
    ''' exception.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim ChckSum As UInt16
        Dim i, mbstartadd As Integer
        Dim GetCnfgInStr4Prm As Byte
        Try
            GetCnfgInStr4Prm = 0
            mbstartadd = 1792
            ' Application DataBlock 0700h 
            MBWrRegBuf(mbstartadd + 0) = CnfgInStr4Prm.BlockInitMark
            MBWrRegBuf(mbstartadd + 1) = 0
            ' As in the other packer, the marker has already been written, and the string
            ' registers stay untouched when it is not 43690.
            If (CnfgInStr4Prm.BlockInitMark <> 43690) Then Return GetCnfgInStr4Prm
            For i = 0 To 9

                MBWrRegBuf(mbstartadd + 2 + i) = CInt(CnfgInStr4Prm.DigIN37Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 2 + i) += (CInt(CnfgInStr4Prm.DigIN37Str(2 * i + 1)) << 8) And &HFF00
                MBWrRegBuf(mbstartadd + 13 + i) = CInt(CnfgInStr4Prm.DigIN38Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 13 + i) += (CInt(CnfgInStr4Prm.DigIN38Str(2 * i + 2)) << 8) And &HFF00
                MBWrRegBuf(mbstartadd + 23 + i) = CInt(CnfgInStr4Prm.DigIN39Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 23 + i) += (CInt(CnfgInStr4Prm.DigIN39Str(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 34 + i) = CInt(CnfgInStr4Prm.DigIN40Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 34 + i) += (CInt(CnfgInStr4Prm.DigIN40Str(2 * i + 2)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 44 + i) = CInt(CnfgInStr4Prm.DigIN41Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 44 + i) += (CInt(CnfgInStr4Prm.DigIN41Str(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 55 + i) = CInt(CnfgInStr4Prm.DigIN42Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 55 + i) += (CInt(CnfgInStr4Prm.DigIN42Str(2 * i + 2)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 65 + i) = CInt(CnfgInStr4Prm.DigIN43Str(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 65 + i) += (CInt(CnfgInStr4Prm.DigIN43Str(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 76 + i) = CInt(CnfgInStr4Prm.DigIN44Str(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 76 + i) += (CInt(CnfgInStr4Prm.DigIN44Str(2 * i + 2)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 86 + i) = CInt(CnfgInStr4Prm.DNSIpConfAddress(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 86 + i) += (CInt(CnfgInStr4Prm.DNSIpConfAddress(2 * i + 1)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 97 + i) = CInt(CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 97 + i) += (CInt(CnfgInStr4Prm.DNSMmbrshpAddress(2 * i + 2)) << 8) And &HFF00

                MBWrRegBuf(mbstartadd + 107 + i) = CInt(CnfgInStr4Prm.DNSDomainName(2 * i)) And &HFF
                MBWrRegBuf(mbstartadd + 107 + i) += (CInt(CnfgInStr4Prm.DNSDomainName(2 * i + 1)) << 8) And &HFF00


                ' DNSUsrNmPassWord is the second string of the last pair, so it starts at index 1
                ' and its index 0 shares register +117.
                MBWrRegBuf(mbstartadd + 118 + i) = CInt(CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 1)) And &HFF
                MBWrRegBuf(mbstartadd + 118 + i) += (CInt(CnfgInStr4Prm.DNSUsrNmPassWord(2 * i + 2)) << 8) And &HFF00


            Next
            ' Same shared-register closing as the 1664 block, with DNSDomainName byte 20 and
            ' DNSUsrNmPassWord byte 0 finishing at +117.
            MBWrRegBuf(mbstartadd + 12) = CInt(CnfgInStr4Prm.DigIN37Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 12) += (CInt(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00
            MBWrRegBuf(mbstartadd + 33) = CInt(CnfgInStr4Prm.DigIN39Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 33) += (CInt(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00

            MBWrRegBuf(mbstartadd + 54) = CInt(CnfgInStr4Prm.DigIN41Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 54) += (CInt(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00

            MBWrRegBuf(mbstartadd + 75) = CInt(CnfgInStr4Prm.DigIN43Str(20)) And &HFF
            MBWrRegBuf(mbstartadd + 75) += (CInt(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00


            MBWrRegBuf(mbstartadd + 96) = CInt(CnfgInStr4Prm.DNSIpConfAddress(20)) And &HFF
            MBWrRegBuf(mbstartadd + 96) += (CInt(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00

            MBWrRegBuf(mbstartadd + 117) = CInt(CnfgInStr4Prm.DNSDomainName(20)) And &HFF
            MBWrRegBuf(mbstartadd + 117) += (CInt(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00


            ChckSum = 0
            ' Same 252-byte sum, which tops out at 64260 and so fits in UInt16; the result goes to
            ' slot 15.
            For i = 2 To 127
                ChckSum += (MBWrRegBuf(mbstartadd + i)) And &HFF
                ChckSum += (MBWrRegBuf(mbstartadd + i) >> 8)
            Next
            ChckSumBuf(15) = ChckSum
            GetCnfgInStr4Prm = 1
            Return GetCnfgInStr4Prm
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr4Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' lblslct is not used; every call rebuilds all input names through InitDigitalInputScadaNames.
    ''' </summary>
    Public Sub SetDigINLbl(lblslct As Byte)
        Try
            InitDigitalInputScadaNames()

            Exit Sub
        Catch ex As Exception
            If (False) Then MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' lblslct is not used here either; each call runs InitDigitalOutputScadaNames.
    ''' </summary>
    Public Sub SetDigOUTLbl(lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()

            Exit Sub
        Catch ex As Exception
            If (False) Then MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Public Sub CrtDigINLbl()
        Try
            Exit Sub
        Catch ex As Exception
            If (False) Then MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Public Sub CrtDigOUTLbl()
        Try

            Exit Sub
        Catch ex As Exception
            If (False) Then MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Sets DigINNo, SndINNo and DigIN_Count_By_Device together for device types 1 and 2. Type 2
    ''' also shows CalcShdLbl(73) through CalcShdLbl(76), while type 1 does not change their
    ''' visibility, so they stay shown if type 2 ran earlier.
    ''' </summary>
    Private Sub IOScdSetForDevice()
        Dim i As Integer
        Try
            Select Case DeviceType
                Case 1
                    'R500 Controller
                    DigINNo = 12
                    SndINNo = 8
                    DigIN_Count_By_Device = 44
                Case 2
                    'D500 Recorder
                    DigINNo = 8
                    SndINNo = 4
                    DigIN_Count_By_Device = 40
                    ' Four labels for indexes 73..76, matching the four SndINNo inputs this branch
                    ' sets.
                    For i = 0 To 3
                        CalcShdLbl(73 + i).Visible = True
                    Next

            End Select

        Catch ex As Exception
            If (False) Then MsgBox(" IOScdSetForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Applies Sts to all four extension input tables at once; a disabled container also disables
    ''' its child controls in Windows Forms.
    ''' </summary>
    Private Sub DigINPageEnblForDevice(Sts As Boolean)
        Try

            TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = Sts

        Catch ex As Exception
            If (False) Then MsgBox("MainFrm_D500/DigINPageEnblForDevice()  : ---> " & vbCrLf & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Applies Sts to both extension output tables and the LED table together.
    ''' </summary>
    Private Sub DigOUTPageEnblForDevice(Sts As Boolean)
        Try

            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts


        Catch ex As Exception
            If (False) Then MsgBox(" DigOUTPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Runs the standard, extension and LED page setups, then the four Snd pages. With no exception
    ''' handling here, a throw in any step stops the sequence and reaches the caller, leaving the
    ''' later pages unset.
    ''' </summary>
    Private Sub InitCnfgDigIO()
        SetPageStdInConfig()
        SetPageExtInConfig()
        SetPageStdOutConfig()
        SetPageExtOutConfig()
        SetPageLedOutConfig()
        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()
        SetPageSnd4Config()
    End Sub

End Class
End Namespace
