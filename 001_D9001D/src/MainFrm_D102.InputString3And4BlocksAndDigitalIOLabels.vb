' Converts two 128-register configuration blocks between structures on the form and the shared
' register buffers, and triggers the digital I/O label and page setup. Block 3 starts at register
' 1408 and block 4 at 1536, so the two blocks sit back to back. Each block holds an init mark, a
' checksum slot and 126 registers that pack twelve 21-byte arrays two bytes per register, low byte
' first. InitSetCnfgInStr4Prm unpacks MBVariable.MBRdRegBuf into CnfgInStr4Prm, while the InitGet
' functions pack the structures into MBVariable.MBWrRegBuf and store a byte-sum checksum in
' ChckSumBuf. Each conversion returns 1 on success, and 0 when the init mark is not &HAAAA or an
' exception occurs.
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the fourth input-string block; InitSetCnfgInStr4Prm fills it from the read buffer and
    ''' InitGetCnfgInStr4Prm packs it into the write buffer, so edits made between those two calls
    ''' reach the write buffer.
    ''' </summary>
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr


    '<<<<---- Initialization of the parameters --- SECTION --- START ---- Vars
    '================================================================================
    Private Function InitGetCnfgInStr3Prm() As Byte
        '--------------------------------------------------------------------------------
        Dim ix As Integer

        Dim ixBase As Integer

        Dim BCVAL As UShort

        Try

            ' The default of 0 is the result for an unmarked block and, through the Catch, for any
            ' exception.
            InitGetCnfgInStr3Prm = 0

            ixBase = 1408

            ' The mark and a zero checksum slot are written before the mark is tested, so even a
            ' rejected block updates these two registers in the write buffer.
            MBVariable.MBWrRegBuf(ixBase + 0) = CnfgInStr3Prm.BlockInitMark
            MBVariable.MBWrRegBuf(ixBase + 1) = 0

            ' Only a block carrying &HAAAA is packed; otherwise registers 2..127 keep what they
            ' held and ChckSumBuf(14) is not touched.
            If (CnfgInStr3Prm.BlockInitMark <> &HAAAA) Then

                Exit Function

            End If

            For ix = 0 To 9
                ' The even index goes to the low byte and the following odd index to the high
                ' byte; bytes &H12 and &H34 at indexes 0 and 1 give register 1410 the value
                ' &H3412.
                MBVariable.MBWrRegBuf(ixBase + 2 + ix) = CnfgInStr3Prm.DigIN25Str(ix * 2) And &HFF

                ' CUShort before the shift keeps the value 16-bit and the mask keeps only the
                ' upper byte; since the low byte was just set alone, adding here acts like OR-ing
                ' the two halves.
                MBVariable.MBWrRegBuf(ixBase + 2 + ix) += ((CUShort(CnfgInStr3Prm.DigIN25Str(ix * 2 + 1)) << 8) And &HFF00)


                ' The second array of each pair is read from index 1 upward because its index 0
                ' sits in the high byte of the shared boundary register; at ix = 9 this reads
                ' indexes 19 and 20, its last bytes.
                MBVariable.MBWrRegBuf(ixBase + 13 + ix) = CnfgInStr3Prm.DigIN26Str(ix * 2 + 1) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 13 + ix) += ((CUShort(CnfgInStr3Prm.DigIN26Str(ix * 2 + 2)) << 8) And &HFF00)


                ' Pairs start every 21 registers (offsets 2, 23, 44, 65, 86, 107), and each second
                ' array starts 11 registers after its pair begins (13, 34, 55, 76, 97, 118).
                MBVariable.MBWrRegBuf(ixBase + 23 + ix) = CnfgInStr3Prm.DigIN27Str(ix * 2) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 23 + ix) += ((CUShort(CnfgInStr3Prm.DigIN27Str(ix * 2 + 1)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 34 + ix) = CnfgInStr3Prm.DigIN28Str(ix * 2 + 1) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 34 + ix) += ((CUShort(CnfgInStr3Prm.DigIN28Str(ix * 2 + 2)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 44 + ix) = CnfgInStr3Prm.DigIN29Str(ix * 2) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 44 + ix) += ((CUShort(CnfgInStr3Prm.DigIN29Str(ix * 2 + 1)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 55 + ix) = CnfgInStr3Prm.DigIN30Str(ix * 2 + 1) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 55 + ix) += ((CUShort(CnfgInStr3Prm.DigIN30Str(ix * 2 + 2)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 65 + ix) = CnfgInStr3Prm.DigIN31Str(ix * 2) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 65 + ix) += ((CUShort(CnfgInStr3Prm.DigIN31Str(ix * 2 + 1)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 76 + ix) = CnfgInStr3Prm.DigIN32Str(ix * 2 + 1) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 76 + ix) += ((CUShort(CnfgInStr3Prm.DigIN32Str(ix * 2 + 2)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 86 + ix) = CnfgInStr3Prm.DigIN33Str(ix * 2) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 86 + ix) += ((CUShort(CnfgInStr3Prm.DigIN33Str(ix * 2 + 1)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 97 + ix) = CnfgInStr3Prm.DigIN34Str(ix * 2 + 1) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 97 + ix) += ((CUShort(CnfgInStr3Prm.DigIN34Str(ix * 2 + 2)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 107 + ix) = CnfgInStr3Prm.DigIN35Str(ix * 2) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 107 + ix) += ((CUShort(CnfgInStr3Prm.DigIN35Str(ix * 2 + 1)) << 8) And &HFF00)


                MBVariable.MBWrRegBuf(ixBase + 118 + ix) = CnfgInStr3Prm.DigIN36Str(ix * 2 + 1) And &HFF

                MBVariable.MBWrRegBuf(ixBase + 118 + ix) += ((CUShort(CnfgInStr3Prm.DigIN36Str(ix * 2 + 2)) << 8) And &HFF00)

            Next

            ' Boundary registers 12, 33, 54, 75, 96 and 117 join byte 20 of a pair's first array
            ' with byte 0 of its second, filling the gaps the loop leaves so each pair uses
            ' exactly 21 registers for its 42 bytes.
            MBVariable.MBWrRegBuf(ixBase + 12) = CnfgInStr3Prm.DigIN25Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 12) += ((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(ixBase + 33) = CnfgInStr3Prm.DigIN27Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 33) += ((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(ixBase + 54) = CnfgInStr3Prm.DigIN29Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 54) += ((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(ixBase + 75) = CnfgInStr3Prm.DigIN31Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 75) += ((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(ixBase + 96) = CnfgInStr3Prm.DigIN33Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 96) += ((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf(ixBase + 117) = CnfgInStr3Prm.DigIN35Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 117) += ((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00)

            BCVAL = 0
            '===============================================================================
            ' Calculate and save checksum
            '===============================================================================
            For ix = 2 To 127
                ' The sum covers every byte of registers 2..127, leaving out the mark and register
                ' 1; 252 bytes of at most 255 each total at most 64260, so the UShort cannot
                ' overflow.
                BCVAL += MBVariable.MBWrRegBuf(ixBase + ix) And &HFF
                BCVAL += MBVariable.MBWrRegBuf(ixBase + ix) >> 8
            Next
            ' The sum is kept in ChckSumBuf(14), while register 1 of the write buffer stays 0.
            ChckSumBuf(14) = BCVAL
            '--------------------------------------------------------------------------------
            InitGetCnfgInStr3Prm = 1

            Exit Function

        Catch ex As Exception

            If False Then
                MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            ' Any exception, such as an index past the end of an array shorter than 21 elements,
            ' yields 0; registers written before it keep their new values.
            InitGetCnfgInStr3Prm = 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks read registers 1536..1663 into CnfgInStr4Prm with the same pair layout the InitGet
    ''' functions use, so unpacking and then repacking an unchanged block reproduces registers
    ''' 2..127.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Try

            Dim ix As Integer
            Dim ixBase As Integer

            InitSetCnfgInStr4Prm = 0

            ixBase = 1536

            ' The mark and checksum are copied into the structure before the mark is tested; the
            ' stored checksum is not compared against the data here.
            CnfgInStr4Prm.BlockInitMark = MBVariable.MBRdRegBuf(ixBase + 0)
            CnfgInStr4Prm.BlockChckSum = MBVariable.MBRdRegBuf(ixBase + 1)

            ' Without the &HAAAA mark the arrays keep their previous contents and the result is 0.
            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then

                Exit Function

            End If

            For ix = 0 To 9

                ' The low byte goes to the even index and the high byte to the next odd one:
                ' register 1538 holding &H3412 gives DigIN37Str(0) = &H12 and DigIN37Str(1) =
                ' &H34.
                CnfgInStr4Prm.DigIN37Str(ix * 2) = MBVariable.MBRdRegBuf(ixBase + 2 + ix) And &HFF
                CnfgInStr4Prm.DigIN37Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 2 + ix) >> 8) And &HFF

                ' The loop fills indexes 1..20 of each pair's second array; its index 0 comes from
                ' the boundary register after the loop.
                CnfgInStr4Prm.DigIN38Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 13 + ix)) And &HFF
                CnfgInStr4Prm.DigIN38Str(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 13 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN39Str(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 23 + ix)) And &HFF
                CnfgInStr4Prm.DigIN39Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 23 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN40Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 34 + ix)) And &HFF
                CnfgInStr4Prm.DigIN40Str(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 34 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN41Str(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 44 + ix)) And &HFF
                CnfgInStr4Prm.DigIN41Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 44 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN42Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 55 + ix)) And &HFF
                CnfgInStr4Prm.DigIN42Str(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 55 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN43Str(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 65 + ix)) And &HFF
                CnfgInStr4Prm.DigIN43Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 65 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DigIN44Str(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 76 + ix)) And &HFF
                CnfgInStr4Prm.DigIN44Str(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 76 + ix) >> 8) And &HFF

                ' The DNS arrays follow the same pairing as the input strings: DNSIpConfAddress
                ' with DNSMmbrshpAddress, and DNSDomainName with DNSUsrNmPassWord.
                CnfgInStr4Prm.DNSIpConfAddress(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 86 + ix)) And &HFF
                CnfgInStr4Prm.DNSIpConfAddress(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 86 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DNSMmbrshpAddress(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 97 + ix)) And &HFF
                CnfgInStr4Prm.DNSMmbrshpAddress(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 97 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DNSDomainName(ix * 2) = (MBVariable.MBRdRegBuf(ixBase + 107 + ix)) And &HFF
                CnfgInStr4Prm.DNSDomainName(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 107 + ix) >> 8) And &HFF

                CnfgInStr4Prm.DNSUsrNmPassWord(ix * 2 + 1) = (MBVariable.MBRdRegBuf(ixBase + 118 + ix)) And &HFF
                CnfgInStr4Prm.DNSUsrNmPassWord(ix * 2 + 2) = (MBVariable.MBRdRegBuf(ixBase + 118 + ix) >> 8) And &HFF

            Next

            ' Each boundary register splits back into byte 20 of the first array and byte 0 of the
            ' second, completing all 21 bytes of every array.
            CnfgInStr4Prm.DigIN37Str(20) = (MBVariable.MBRdRegBuf(ixBase + 12)) And &HFF
            CnfgInStr4Prm.DigIN38Str(0) = (MBVariable.MBRdRegBuf(ixBase + 12) >> 8) And &HFF

            CnfgInStr4Prm.DigIN39Str(20) = (MBVariable.MBRdRegBuf(ixBase + 33)) And &HFF
            CnfgInStr4Prm.DigIN40Str(0) = (MBVariable.MBRdRegBuf(ixBase + 33) >> 8) And &HFF

            CnfgInStr4Prm.DigIN41Str(20) = (MBVariable.MBRdRegBuf(ixBase + 54)) And &HFF
            CnfgInStr4Prm.DigIN42Str(0) = (MBVariable.MBRdRegBuf(ixBase + 54) >> 8) And &HFF

            CnfgInStr4Prm.DigIN43Str(20) = (MBVariable.MBRdRegBuf(ixBase + 75)) And &HFF
            CnfgInStr4Prm.DigIN44Str(0) = (MBVariable.MBRdRegBuf(ixBase + 75) >> 8) And &HFF

            CnfgInStr4Prm.DNSIpConfAddress(20) = (MBVariable.MBRdRegBuf(ixBase + 96)) And &HFF
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBVariable.MBRdRegBuf(ixBase + 96) >> 8) And &HFF

            CnfgInStr4Prm.DNSDomainName(20) = (MBVariable.MBRdRegBuf(ixBase + 117)) And &HFF
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBVariable.MBRdRegBuf(ixBase + 117) >> 8) And &HFF

            InitSetCnfgInStr4Prm = 1

            Exit Function

        Catch ex As Exception

            If False Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            ' An exception returns 0 and leaves any fields already assigned in place.
            InitSetCnfgInStr4Prm = 0

        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgInStr4Prm into write registers 1536..1663 the same way block 3 is packed,
    ''' mirroring InitSetCnfgInStr4Prm register for register, and stores the checksum in
    ''' ChckSumBuf(15).
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Try

            Dim ix As Integer
            Dim ixBase As Integer
            Dim BCVAL As UShort

            InitGetCnfgInStr4Prm = 0

            ixBase = 1536

            ' As in block 3, the mark and a zeroed slot are written before the test, so a rejected
            ' block still updates registers 1536 and 1537.
            MBVariable.MBWrRegBuf(ixBase + 0) = CnfgInStr4Prm.BlockInitMark
            MBVariable.MBWrRegBuf(ixBase + 1) = 0

            If (CnfgInStr4Prm.BlockInitMark <> &HAAAA) Then

                Exit Function

            End If
            For ix = 0 To 9
                MBVariable.MBWrRegBuf(ixBase + 2 + ix) = CnfgInStr4Prm.DigIN37Str(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 2 + ix) += (CUShort(CnfgInStr4Prm.DigIN37Str(ix * 2 + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(ixBase + 13 + ix) = CnfgInStr4Prm.DigIN38Str(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 13 + ix) += (CUShort(CnfgInStr4Prm.DigIN38Str(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 23 + ix) = CnfgInStr4Prm.DigIN39Str(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 23 + ix) += (CUShort(CnfgInStr4Prm.DigIN39Str(ix * 2 + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(ixBase + 34 + ix) = CnfgInStr4Prm.DigIN40Str(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 34 + ix) += (CUShort(CnfgInStr4Prm.DigIN40Str(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 44 + ix) = CnfgInStr4Prm.DigIN41Str(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 44 + ix) += (CUShort(CnfgInStr4Prm.DigIN41Str(ix * 2 + 1)) << 8) And &HFF00


                MBVariable.MBWrRegBuf(ixBase + 55 + ix) = CnfgInStr4Prm.DigIN42Str(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 55 + ix) += (CUShort(CnfgInStr4Prm.DigIN42Str(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 65 + ix) = CnfgInStr4Prm.DigIN43Str(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 65 + ix) += (CUShort(CnfgInStr4Prm.DigIN43Str(ix * 2 + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 76 + ix) = CnfgInStr4Prm.DigIN44Str(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 76 + ix) += (CUShort(CnfgInStr4Prm.DigIN44Str(ix * 2 + 2)) << 8) And &HFF00

                ' The four DNS arrays take the last two pairs, registers 86..127 of the block.
                MBVariable.MBWrRegBuf(ixBase + 86 + ix) = CnfgInStr4Prm.DNSIpConfAddress(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 86 + ix) += (CUShort(CnfgInStr4Prm.DNSIpConfAddress(ix * 2 + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 97 + ix) = CnfgInStr4Prm.DNSMmbrshpAddress(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 97 + ix) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(ix * 2 + 2)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 107 + ix) = CnfgInStr4Prm.DNSDomainName(ix * 2) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 107 + ix) += (CUShort(CnfgInStr4Prm.DNSDomainName(ix * 2 + 1)) << 8) And &HFF00

                MBVariable.MBWrRegBuf(ixBase + 118 + ix) = CnfgInStr4Prm.DNSUsrNmPassWord(ix * 2 + 1) And &HFF
                MBVariable.MBWrRegBuf(ixBase + 118 + ix) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(ix * 2 + 2)) << 8) And &HFF00

            Next

            MBVariable.MBWrRegBuf(ixBase + 12) = CnfgInStr4Prm.DigIN37Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 12) += (CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 33) = CnfgInStr4Prm.DigIN39Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 33) += (CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 54) = CnfgInStr4Prm.DigIN41Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 54) += (CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 75) = CnfgInStr4Prm.DigIN43Str(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 75) += (CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00

            ' Register 96 links DNSIpConfAddress(20) with DNSMmbrshpAddress(0), and register 117
            ' links DNSDomainName(20) with DNSUsrNmPassWord(0).
            MBVariable.MBWrRegBuf(ixBase + 96) = CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 96) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00

            MBVariable.MBWrRegBuf(ixBase + 117) = CnfgInStr4Prm.DNSDomainName(20) And &HFF
            MBVariable.MBWrRegBuf(ixBase + 117) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00

            BCVAL = 0

            '===============================================================================
            ' Calculate and save checksum
            '===============================================================================
            For ix = 2 To 127
                ' The byte sum over registers 2..127 is the same as for block 3; a register
                ' holding &H3412 adds &H12 + &H34 = &H46.
                BCVAL += MBVariable.MBWrRegBuf(ixBase + ix) And &HFF
                BCVAL += MBVariable.MBWrRegBuf(ixBase + ix) >> 8
            Next
            ' Index 15 keeps this block's sum apart from block 3's sum in ChckSumBuf(14).
            ChckSumBuf(15) = BCVAL
            '--------------------------------------------------------------------------------
            InitGetCnfgInStr4Prm = 1

            Exit Function

        Catch ex As Exception

            If False Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If

            InitGetCnfgInStr4Prm = 0

        End Try

    End Function

    ''' <summary>
    ''' Rebuilds the digital-input names through InitDigitalInputScadaNames; exceptions are caught
    ''' here and not passed to the caller.
    ''' </summary>
    Public Sub SetDigINLbl(lblslct As Byte)
        Try

            InitDigitalInputScadaNames()

            Exit Sub

        Catch ex As Exception
            If False Then

                MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds the digital-output names through InitDigitalOutputScadaNames, with exceptions
    ''' caught here as well.
    ''' </summary>
    Public Sub SetDigOUTLbl(lblslct As Byte)

        Try
            InitDigitalOutputScadaNames()
            Exit Sub

        Catch ex As Exception

            If False Then

                MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub
    Public Sub CrtDigINLbl()
        Try

            Exit Sub

        Catch ex As Exception
            If False Then

                MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub
    Public Sub CrtDigOUTLbl()

        Try

            Exit Sub

        Catch ex As Exception

            If False Then

                MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)

            End If

        End Try

    End Sub


    ''' <summary>
    ''' Runs the five page setup routines in a fixed order without a Try block, so an exception in
    ''' one of them skips the later ones and reaches the caller.
    ''' </summary>
    Private Sub InitCnfgDigIO()

        SetPageStdInConfig()
        SetPageStdOutConfig()
        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()

    End Sub

End Class
End Namespace
