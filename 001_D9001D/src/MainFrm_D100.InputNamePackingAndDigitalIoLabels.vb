' Packs the CnfgInStr3Prm and CnfgInStr4Prm blocks into the 16-bit write buffer MBWrRegBuf, and
' unpacks CnfgInStr4Prm from the read buffer MBRdRegBuf. Each block is 128 registers: an init
' mark, a checksum slot, and 126 registers holding six pairs of 21-byte arrays, two bytes per
' register with the low byte first. InitSetCnfgInStr4Prm fills the public CnfgInStr4Prm from
' MBRdRegBuf at 1536, and InitGetCnfgInStr4Prm writes that same structure back to MBWrRegBuf at
' 1536, so changes made between the two calls reach the outgoing buffer. InitGetCnfgInStr3Prm does
' the same packing for block 3 at 1408, and each Get method records a byte-sum checksum in
' ChckSumBuf. The remaining subs rebuild the digital input and output labels and apply the I/O
' configuration pages.
Imports System.IO.Ports
Imports System.Net.NetworkInformation
Imports System.Math
Imports DotNet_MBClient_TCPIP_Control
Imports AxWMPLib

Namespace D9001D
Partial Public Class MainFrm_D100
    Inherits Form

    ''' <summary>
    ''' Filled by InitSetCnfgInStr4Prm and packed back by InitGetCnfgInStr4Prm, so each of its
    ''' arrays must allow indices 0 to 20, the highest index both methods touch.
    ''' </summary>
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr
    ''' <summary>
    ''' Returns 1 after packing CnfgInStr3Prm into MBWrRegBuf(1408..1535) and storing its checksum,
    ''' or 0 on a mark mismatch or an exception. The block ends at 1408 + 127 = 1535, just before
    ''' block 4 starts at 1536.
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Dim TmpAdr As Integer
        Dim TmpCnt As Integer
        Dim TmpRtrnVl As Byte
        Dim TmpChckSum As UInt16


        Try
            TmpRtrnVl = 0
            TmpAdr = 1408
            ' The mark and a zero checksum slot are written before the mark test, so an unmarked
            ' structure still sets these two registers while the data registers keep their
            ' previous contents.
            MBWrRegBuf(TmpAdr + 0) = CnfgInStr3Prm.BlockInitMark
            MBWrRegBuf(TmpAdr + 1) = 0
            ' Any mark other than 43690 returns 0 before the data registers or ChckSumBuf(14)
            ' change.
            If CnfgInStr3Prm.BlockInitMark <> 43690 Then
                Return TmpRtrnVl
            End If
            ' Each pass fills one register in each of the twelve ranges. Arrays pair up to share
            ' 21 registers: the first array of a pair puts bytes 0–19 in 10 registers, and the
            ' second puts bytes 1–20 in the 10 registers after the shared one. For TmpCnt = 3,
            ' DigIN25Str(6) and (7) become the low and high byte of 1408+5 = 1413, and
            ' DigIN26Str(7) and (8) go to 1408+16 = 1424.
            For TmpCnt = 0 To 9
                MBWrRegBuf(TmpAdr + 2 + TmpCnt) = CnfgInStr3Prm.DigIN25Str(2 * TmpCnt) And 255
                ' CUShort widens the element before the shift so the byte lands in bits 8–15, and
                ' And 65280 keeps only those bits. Because the low byte is already in place, the
                ' += acts as a bitwise OR.
                MBWrRegBuf(TmpAdr + 2 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN25Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 13 + TmpCnt) = CnfgInStr3Prm.DigIN26Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 13 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN26Str(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 23 + TmpCnt) = CnfgInStr3Prm.DigIN27Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 23 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN27Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 34 + TmpCnt) = CnfgInStr3Prm.DigIN28Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 34 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN28Str(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 44 + TmpCnt) = CnfgInStr3Prm.DigIN29Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 44 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN29Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 55 + TmpCnt) = CnfgInStr3Prm.DigIN30Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 55 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN30Str(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 65 + TmpCnt) = CnfgInStr3Prm.DigIN31Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 65 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN31Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 76 + TmpCnt) = CnfgInStr3Prm.DigIN32Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 76 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN32Str(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 86 + TmpCnt) = CnfgInStr3Prm.DigIN33Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 86 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN33Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 97 + TmpCnt) = CnfgInStr3Prm.DigIN34Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 97 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN34Str(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 107 + TmpCnt) = CnfgInStr3Prm.DigIN35Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 107 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN35Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 118 + TmpCnt) = CnfgInStr3Prm.DigIN36Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 118 + TmpCnt) += (CUShort(CnfgInStr3Prm.DigIN36Str(2 * TmpCnt + 2)) << 8) And 65280
            Next
            ' The shared registers 12, 33, 54, 75, 96 and 117 each join byte 20 of the first array
            ' of a pair (low) with byte 0 of the second (high). This lets six pairs of 21-byte
            ' arrays fill exactly the 126 registers from offset 2 to 127.
            MBWrRegBuf(TmpAdr + 12) = CnfgInStr3Prm.DigIN25Str(20) And 255
            MBWrRegBuf(TmpAdr + 12) += (CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 33) = CnfgInStr3Prm.DigIN27Str(20) And 255
            MBWrRegBuf(TmpAdr + 33) += (CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 54) = CnfgInStr3Prm.DigIN29Str(20) And 255
            MBWrRegBuf(TmpAdr + 54) += (CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 75) = CnfgInStr3Prm.DigIN31Str(20) And 255
            MBWrRegBuf(TmpAdr + 75) += (CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 96) = CnfgInStr3Prm.DigIN33Str(20) And 255
            MBWrRegBuf(TmpAdr + 96) += (CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 117) = CnfgInStr3Prm.DigIN35Str(20) And 255
            MBWrRegBuf(TmpAdr + 117) += (CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And 65280
            ' Adds the low and high byte of every data register. The largest possible total is 126
            ' × 2 × 255 = 64260, which fits in UInt16, so the sum cannot overflow. Registers 0 and
            ' 1 are not included.
            TmpChckSum = 0
            For TmpCnt = 2 To 127
                TmpChckSum += (MBWrRegBuf(TmpAdr + TmpCnt) And 255) + (MBWrRegBuf(TmpAdr + TmpCnt) >> 8)
            Next
            ' The sum is kept in ChckSumBuf(14), while register 1 stays at the 0 written earlier.
            ChckSumBuf(14) = TmpChckSum
            TmpRtrnVl = 1
            Return TmpRtrnVl
        Catch e As Exception
#If ExcptnDbg Then
                ' The message box is compiled in only when ExcptnDbg is defined; otherwise the
                ' caller sees only the 0 result.
                MsgBox("InitGetCnfgInStr3Prm() : ---> " & e.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
#End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Decodes MBRdRegBuf(1536..1663) into CnfgInStr4Prm as the inverse of InitGetCnfgInStr4Prm.
    ''' Returns 1 on success, or 0 on a mark mismatch or an exception.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Dim TmpRtrnVl As Byte
        Dim TmpAdr As Integer
        Dim TmpCnt As Integer

        Try
            TmpRtrnVl = 0
            TmpAdr = 1536
            ' Mark and checksum are copied before the mark test, so after a mismatch the structure
            ' holds the new mark and checksum but its arrays keep their old contents. The checksum
            ' is stored here, not compared against the data.
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(TmpAdr + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(TmpAdr + 1)
            If CnfgInStr4Prm.BlockInitMark <> 43690 Then
                Return TmpRtrnVl
            End If

            ' Uses the same layout as the Get methods, with the low byte going to the lower index
            ' and the second array of each pair offset by one index. For example, register 1536+86
            ' fills DNSIpConfAddress(0) and (1), and 1536+97 fills DNSMmbrshpAddress(1) and (2).
            For TmpCnt = 0 To 9
                CnfgInStr4Prm.DigIN37Str(2 * TmpCnt) = MBRdRegBuf(TmpAdr + 2 + TmpCnt) And 255
                ' Shifting right by 8 and masking with 255 extracts bits 8–15 as the second byte.
                CnfgInStr4Prm.DigIN37Str(2 * TmpCnt + 1) = (MBRdRegBuf(TmpAdr + 2 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DigIN38Str(2 * TmpCnt + 1) = MBRdRegBuf(TmpAdr + 13 + TmpCnt) And 255
                CnfgInStr4Prm.DigIN38Str(2 * TmpCnt + 2) = (MBRdRegBuf(TmpAdr + 13 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DigIN39Str(2 * TmpCnt) = MBRdRegBuf(TmpAdr + 23 + TmpCnt) And 255
                CnfgInStr4Prm.DigIN39Str(2 * TmpCnt + 1) = (MBRdRegBuf(TmpAdr + 23 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DigIN40Str(2 * TmpCnt + 1) = MBRdRegBuf(TmpAdr + 34 + TmpCnt) And 255
                CnfgInStr4Prm.DigIN40Str(2 * TmpCnt + 2) = (MBRdRegBuf(TmpAdr + 34 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DigIN41Str(2 * TmpCnt) = MBRdRegBuf(TmpAdr + 44 + TmpCnt) And 255
                CnfgInStr4Prm.DigIN41Str(2 * TmpCnt + 1) = (MBRdRegBuf(TmpAdr + 44 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DigIN42Str(2 * TmpCnt + 1) = MBRdRegBuf(TmpAdr + 55 + TmpCnt) And 255
                CnfgInStr4Prm.DigIN42Str(2 * TmpCnt + 2) = (MBRdRegBuf(TmpAdr + 55 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DigIN43Str(2 * TmpCnt) = MBRdRegBuf(TmpAdr + 65 + TmpCnt) And 255
                CnfgInStr4Prm.DigIN43Str(2 * TmpCnt + 1) = (MBRdRegBuf(TmpAdr + 65 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DigIN44Str(2 * TmpCnt + 1) = MBRdRegBuf(TmpAdr + 76 + TmpCnt) And 255
                CnfgInStr4Prm.DigIN44Str(2 * TmpCnt + 2) = (MBRdRegBuf(TmpAdr + 76 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DNSIpConfAddress(2 * TmpCnt) = MBRdRegBuf(TmpAdr + 86 + TmpCnt) And 255
                CnfgInStr4Prm.DNSIpConfAddress(2 * TmpCnt + 1) = (MBRdRegBuf(TmpAdr + 86 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * TmpCnt + 1) = MBRdRegBuf(TmpAdr + 97 + TmpCnt) And 255
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * TmpCnt + 2) = (MBRdRegBuf(TmpAdr + 97 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DNSDomainName(2 * TmpCnt) = MBRdRegBuf(TmpAdr + 107 + TmpCnt) And 255
                CnfgInStr4Prm.DNSDomainName(2 * TmpCnt + 1) = (MBRdRegBuf(TmpAdr + 107 + TmpCnt) >> 8) And 255
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * TmpCnt + 1) = MBRdRegBuf(TmpAdr + 118 + TmpCnt) And 255
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * TmpCnt + 2) = (MBRdRegBuf(TmpAdr + 118 + TmpCnt) >> 8) And 255
            Next
            ' The six shared registers are split last: the low byte goes to element 20 of the
            ' first array of a pair, and the high byte to element 0 of the second, completing 21
            ' bytes per array.
            CnfgInStr4Prm.DigIN37Str(20) = MBRdRegBuf(TmpAdr + 12) And 255
            CnfgInStr4Prm.DigIN38Str(0) = (MBRdRegBuf(TmpAdr + 12) >> 8) And 255
            CnfgInStr4Prm.DigIN39Str(20) = MBRdRegBuf(TmpAdr + 33) And 255
            CnfgInStr4Prm.DigIN40Str(0) = (MBRdRegBuf(TmpAdr + 33) >> 8) And 255
            CnfgInStr4Prm.DigIN41Str(20) = MBRdRegBuf(TmpAdr + 54) And 255
            CnfgInStr4Prm.DigIN42Str(0) = (MBRdRegBuf(TmpAdr + 54) >> 8) And 255
            CnfgInStr4Prm.DigIN43Str(20) = MBRdRegBuf(TmpAdr + 75) And 255
            CnfgInStr4Prm.DigIN44Str(0) = (MBRdRegBuf(TmpAdr + 75) >> 8) And 255
            CnfgInStr4Prm.DNSIpConfAddress(20) = MBRdRegBuf(TmpAdr + 96) And 255
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBRdRegBuf(TmpAdr + 96) >> 8) And 255
            CnfgInStr4Prm.DNSDomainName(20) = MBRdRegBuf(TmpAdr + 117) And 255
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBRdRegBuf(TmpAdr + 117) >> 8) And 255

            TmpRtrnVl = 1
            Return TmpRtrnVl
        Catch e As Exception
#If ExcptnDbg Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " & e.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
#End If
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgInStr4Prm into MBWrRegBuf(1536..1663) with the same layout as
    ''' InitGetCnfgInStr3Prm. A block decoded by InitSetCnfgInStr4Prm and written back unchanged
    ''' therefore reproduces the same data registers. Returns 1 on success, or 0 on a mark mismatch
    ''' or an exception.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim TmpAdr As Integer
        Dim TmpCnt As Integer
        Dim TmpRtrnVl As Byte
        Dim TmpChckSum As UInt16


        Try
            TmpRtrnVl = 0
            TmpAdr = 1536
            MBWrRegBuf(TmpAdr + 0) = CnfgInStr4Prm.BlockInitMark
            MBWrRegBuf(TmpAdr + 1) = 0
            ' As in block 3, registers 1536 and 1537 are already written when an unmarked
            ' structure returns 0.
            If CnfgInStr4Prm.BlockInitMark <> 43690 Then
                Return TmpRtrnVl
            End If
            For TmpCnt = 0 To 9
                MBWrRegBuf(TmpAdr + 2 + TmpCnt) = CnfgInStr4Prm.DigIN37Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 2 + TmpCnt) += (CUShort(CnfgInStr4Prm.DigIN37Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 13 + TmpCnt) = CnfgInStr4Prm.DigIN38Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 13 + TmpCnt) += (CUShort(CnfgInStr4Prm.DigIN38Str(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 23 + TmpCnt) = CnfgInStr4Prm.DigIN39Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 23 + TmpCnt) += (CUShort(CnfgInStr4Prm.DigIN39Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 34 + TmpCnt) = CnfgInStr4Prm.DigIN40Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 34 + TmpCnt) += (CUShort(CnfgInStr4Prm.DigIN40Str(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 44 + TmpCnt) = CnfgInStr4Prm.DigIN41Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 44 + TmpCnt) += (CUShort(CnfgInStr4Prm.DigIN41Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 55 + TmpCnt) = CnfgInStr4Prm.DigIN42Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 55 + TmpCnt) += (CUShort(CnfgInStr4Prm.DigIN42Str(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 65 + TmpCnt) = CnfgInStr4Prm.DigIN43Str(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 65 + TmpCnt) += (CUShort(CnfgInStr4Prm.DigIN43Str(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 76 + TmpCnt) = CnfgInStr4Prm.DigIN44Str(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 76 + TmpCnt) += (CUShort(CnfgInStr4Prm.DigIN44Str(2 * TmpCnt + 2)) << 8) And 65280
                ' The four DNS arrays occupy offsets 86–127 in the same paired pattern as the
                ' DigIN arrays above them.
                MBWrRegBuf(TmpAdr + 86 + TmpCnt) = CnfgInStr4Prm.DNSIpConfAddress(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 86 + TmpCnt) += (CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 97 + TmpCnt) = CnfgInStr4Prm.DNSMmbrshpAddress(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 97 + TmpCnt) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * TmpCnt + 2)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 107 + TmpCnt) = CnfgInStr4Prm.DNSDomainName(2 * TmpCnt) And 255
                MBWrRegBuf(TmpAdr + 107 + TmpCnt) += (CUShort(CnfgInStr4Prm.DNSDomainName(2 * TmpCnt + 1)) << 8) And 65280
                MBWrRegBuf(TmpAdr + 118 + TmpCnt) = CnfgInStr4Prm.DNSUsrNmPassWord(2 * TmpCnt + 1) And 255
                MBWrRegBuf(TmpAdr + 118 + TmpCnt) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * TmpCnt + 2)) << 8) And 65280
            Next
            MBWrRegBuf(TmpAdr + 12) = CnfgInStr4Prm.DigIN37Str(20) And 255
            MBWrRegBuf(TmpAdr + 12) += (CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 33) = CnfgInStr4Prm.DigIN39Str(20) And 255
            MBWrRegBuf(TmpAdr + 33) += (CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 54) = CnfgInStr4Prm.DigIN41Str(20) And 255
            MBWrRegBuf(TmpAdr + 54) += (CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 75) = CnfgInStr4Prm.DigIN43Str(20) And 255
            MBWrRegBuf(TmpAdr + 75) += (CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 96) = CnfgInStr4Prm.DNSIpConfAddress(20) And 255
            MBWrRegBuf(TmpAdr + 96) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And 65280
            MBWrRegBuf(TmpAdr + 117) = CnfgInStr4Prm.DNSDomainName(20) And 255
            MBWrRegBuf(TmpAdr + 117) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And 65280

            ' Uses the same byte sum as block 3, bounded by 64260, and stores the result in
            ' ChckSumBuf(15).
            TmpChckSum = 0
            For TmpCnt = 2 To 127
                TmpChckSum += (MBWrRegBuf(TmpAdr + TmpCnt) And 255) + (MBWrRegBuf(TmpAdr + TmpCnt) >> 8)
            Next
            ChckSumBuf(15) = TmpChckSum

            TmpRtrnVl = 1
            Return TmpRtrnVl
        Catch e As Exception
#If ExcptnDbg Then
                MsgBox("InitGetCnfgInStr4Prm() : ---> " & e.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
#End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Delegates to InitDigitalInputScadaNames. Any exception it throws is caught here and reported
    ''' only in ExcptnDbg builds, so callers never see it.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            InitDigitalInputScadaNames()
        Catch ex As Exception
#If ExcptnDbg Then
            MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
#End If
        End Try

    End Sub
    ''' <summary>
    ''' Output counterpart of SetDigINLbl: it delegates to InitDigitalOutputScadaNames with the same
    ''' exception handling.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()
        Catch ex As Exception
#If ExcptnDbg Then
            MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
#End If
        End Try
    End Sub
    Public Sub CrtDigINLbl()
        Try
            Exit Sub
        Catch ex As Exception
#If ExcptnDbg Then
            MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
#End If
        End Try

    End Sub
    Public Sub CrtDigOUTLbl()
        Try
            Exit Sub
        Catch ex As Exception
#If ExcptnDbg Then
            MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
#End If
        End Try
    End Sub

    ''' <summary>
    ''' Runs the five page setup calls in a fixed order. There is no Try here, so an exception from
    ''' one call propagates to the caller and the pages after it are not configured.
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
