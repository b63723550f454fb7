' Copies three fixed register blocks between configuration structures and the shared register
' buffers. The Get functions write a structure into MBWrRegBuf and compute a byte-sum checksum
' into ChckSumBuf. The Set functions parse MBRdRegBuf back into a structure. Every block starts
' with the marker &HAAAA at offset 0 and a checksum register at offset 1; if the marker is absent,
' the function stops early and returns 0. Strings are packed two bytes per register with the low
' byte first, and signed limits travel as 16-bit two's complement. Each function returns 1 on
' success and 0 on a marker mismatch or any exception.
Imports Microsoft.Win32
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Management


Namespace D9001D
Partial Public Class MainFrm_D700MK2


#Region " MBSlave(Scada) Packet Communication Init  "

    ''' <summary>
    ''' Source structure for InitGetCnfgSnd45Prm; its marker, limits, tables and byte arrays must
    ''' already be filled before the call.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr
    ''' <summary>
    ''' Per-block checksums, with index 8 for the block at 896 and index 9 for the block at 1024. It
    ''' must be allocated with at least 10 elements before a Get call; otherwise the assignment
    ''' throws, and the Catch returns 0 after the registers are already written.
    ''' </summary>
    Private ChckSumBuf() As UInt16

    ''' <summary>
    ''' Serialises CnfgSnd45Prm into registers 896..1023. Offsets 2..64 hold the first sensor and
    ''' 65..127 the second, so the layout exactly fills a 128-register block.
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte

        Dim i, blkadrs As Integer
        Dim dataRcvd As Byte
        Dim lval As UInt16

        Try

            dataRcvd = 0

            ' The blocks sit at 896, 1024 and 1152, which are 128 registers apart, matching the
            ' offsets 0..127 used here.
            blkadrs = 896

            MBVariable.MBWrRegBuf(blkadrs + 0) = CnfgSnd45Prm.BlockInitMark
            ' The checksum register is cleared here and not filled afterwards; the computed sum
            ' goes to ChckSumBuf(8) instead.
            MBVariable.MBWrRegBuf(blkadrs + 1) = 0

            ' With a wrong marker, only offsets 0 and 1 are written, and the rest of the block
            ' keeps whatever it held before.
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
                Return (dataRcvd)
            End If


            MBVariable.MBWrRegBuf(blkadrs + 2) = CnfgSnd45Prm.Snd4TypParam

            ' Masking with &HFFFF keeps the low 16 bits, so a signed value such as -5 becomes
            ' 65531. That is the form the Set functions' Xor/subtract step turns back into -5.
            MBVariable.MBWrRegBuf(blkadrs + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)       ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)       ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)      ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)      ' Format UInt16

            ' Thirty-two table entries occupy offsets 7..38.
            For i = 0 To 31
                MBVariable.MBWrRegBuf(blkadrs + 7 + i) = CUShort(CnfgSnd45Prm.Snd4Table(i) And &HFFFF)
            Next

            For i = 0 To 7
                ' Byte 2i+1 goes to the high byte and byte 2i to the low byte. For example, bytes
                ' 65 and 66 become 66*256 + 65 = 16961. The 65280 mask keeps only bits 8..15, so
                ' the += below can add the low byte without carry as long as it is at most 255.
                MBVariable.MBWrRegBuf(blkadrs + 39 + i) = CUInt(CUShort(CnfgSnd45Prm.Snd4NameStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 39 + i) += CnfgSnd45Prm.Snd4NameStr(2 * i)
            Next

            ' The two alarm strings are 18 bytes each, in nine registers: low at 47..55, high at
            ' 56..64.
            For i = 0 To 8
                MBVariable.MBWrRegBuf(blkadrs + 47 + i) = CUInt(CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 47 + i) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * i)
            Next

            For i = 0 To 8
                MBVariable.MBWrRegBuf(blkadrs + 56 + i) = CUInt(CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 56 + i) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * i)
            Next


            ' The second sensor repeats the first layout shifted by 63: type 65, limits 66..69,
            ' table 70..101, name 102..109, low alarm 110..118, high alarm 119..127.
            MBVariable.MBWrRegBuf(blkadrs + 65) = CnfgSnd45Prm.Snd5TypParam

            MBVariable.MBWrRegBuf(blkadrs + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)       ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)       ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)      ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)      ' Format UInt16

            For i = 0 To 31
                MBVariable.MBWrRegBuf(blkadrs + 70 + i) = CUShort(CnfgSnd45Prm.Snd5Table(i) And &HFFFF)
            Next

            For i = 0 To 7
                MBVariable.MBWrRegBuf(blkadrs + 102 + i) = CUInt(CUShort(CnfgSnd45Prm.Snd5NameStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 102 + i) += CnfgSnd45Prm.Snd5NameStr(2 * i)
            Next

            For i = 0 To 8
                MBVariable.MBWrRegBuf(blkadrs + 110 + i) = CUInt(CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 110 + i) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * i)
            Next

            For i = 0 To 8
                MBVariable.MBWrRegBuf(blkadrs + 119 + i) = CUInt(CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 119 + i) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * i)
            Next

            ' Sums the low and high bytes of offsets 2..127, leaving out the marker and checksum
            ' registers. For example, 16961 contributes 65 + 66 = 131. The maximum, 126 * (255 +
            ' 255) = 64260, still fits in UInt16, so the assignment cannot overflow.
            lval = 0
            For i = 2 To 127
                lval = lval + (MBVariable.MBWrRegBuf(blkadrs + i) And 255) + CUInt(MBVariable.MBWrRegBuf(blkadrs + i) >> 8)
            Next
            ChckSumBuf(8) = lval

            ' 1 is reached only after every register and the checksum have been written.
            dataRcvd = 1

            Return (dataRcvd)
        Catch ex As Exception
            ' Any exception returns 0, such as a byte array shorter than the indexes packed above.
            ' Registers written before the failure stay changed.
            InitGetCnfgSnd45Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' Inverse of InitGetCnfgSnd67Prm: it reads registers 1024..1151 from MBRdRegBuf into
    ''' CnfgSnd67Prm using the same offsets. The target arrays must already be sized for the indexes
    ''' written.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte

        Dim i, blkadrs As Integer
        Dim dataRcvd As Byte

        Try

            dataRcvd = 0

            blkadrs = 1024

            CnfgSnd67Prm.BlockInitMark = MBVariable.MBRdRegBuf(blkadrs + 0)
            ' The checksum is stored as read; no sum is computed in this function.
            CnfgSnd67Prm.BlockChckSum = MBVariable.MBRdRegBuf(blkadrs + 1)
            ' With a wrong marker, only BlockInitMark and BlockChckSum are updated; every other
            ' field keeps its previous value.
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                Return (dataRcvd)
            End If


            CnfgSnd67Prm.Snd6TypParam = MBVariable.MBRdRegBuf(blkadrs + 2)
            ' Converts an unsigned register to a signed value. For 65531 (&HFFFB), Xor gives
            ' 32763, and subtracting 32768 gives -5. For 5, Xor gives 32773, and subtracting gives
            ' 5 again. The result always lies within -32768..32767, so CShort cannot overflow.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBVariable.MBRdRegBuf(blkadrs + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBVariable.MBRdRegBuf(blkadrs + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBVariable.MBRdRegBuf(blkadrs + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBVariable.MBRdRegBuf(blkadrs + 6) Xor &H8000) - &H8000)

            For i = 0 To 31
                CnfgSnd67Prm.Snd6Table(i) = CShort((MBVariable.MBRdRegBuf(blkadrs + 7 + i) Xor &H8000) - &H8000)
            Next

            For i = 0 To 7
                ' Unpacks the low byte into the even index and the high byte into the odd index.
                ' For example, 16961 gives 65 and 66, the reverse of the Get packing.
                CnfgSnd67Prm.Snd6NameStr(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 39 + i) And 255
                CnfgSnd67Prm.Snd6NameStr(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 39 + i) >> 8) And 255
            Next

            For i = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 47 + i) And 255
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 47 + i) >> 8) And 255
            Next

            For i = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 56 + i) And 255
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 56 + i) >> 8) And 255
            Next

            ' The second sensor uses the same offsets as in the Get functions, 65..127.
            CnfgSnd67Prm.Snd7TypParam = MBVariable.MBRdRegBuf(blkadrs + 65)
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBVariable.MBRdRegBuf(blkadrs + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBVariable.MBRdRegBuf(blkadrs + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBVariable.MBRdRegBuf(blkadrs + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBVariable.MBRdRegBuf(blkadrs + 69) Xor &H8000) - &H8000)

            For i = 0 To 31
                CnfgSnd67Prm.Snd7Table(i) = CShort((MBVariable.MBRdRegBuf(blkadrs + 70 + i) Xor &H8000) - &H8000)
            Next

            For i = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 102 + i) And 255
                CnfgSnd67Prm.Snd7NameStr(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 102 + i) >> 8) And 255
            Next

            For i = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 110 + i) And 255
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 110 + i) >> 8) And 255
            Next

            For i = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 119 + i) And 255
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 119 + i) >> 8) And 255
            Next

            dataRcvd = 1

            Return (dataRcvd)
        Catch ex As Exception
            InitSetCnfgSnd67Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' Same layout and checksum rule as InitGetCnfgSnd45Prm, but at 1024 and stored in
    ''' ChckSumBuf(9). Values loaded by InitSetCnfgSnd67Prm come back out unchanged, since the
    ''' masking here reverses the sign conversion there.
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte

        Dim i, blkadrs As Integer
        Dim dataRcvd As Byte
        Dim lval As UInt16

        Try

            dataRcvd = 0

            blkadrs = 1024

            MBVariable.MBWrRegBuf(blkadrs + 0) = CnfgSnd67Prm.BlockInitMark
            MBVariable.MBWrRegBuf(blkadrs + 1) = 0

            ' With a wrong marker, only the marker and a zero checksum are written, and 0 is
            ' returned.
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                Return (dataRcvd)
            End If
            MBVariable.MBWrRegBuf(blkadrs + 2) = CnfgSnd67Prm.Snd6TypParam

            MBVariable.MBWrRegBuf(blkadrs + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)       ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)       ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)      ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)      ' Format UInt16

            For i = 0 To 31
                MBVariable.MBWrRegBuf(blkadrs + 7 + i) = CUShort(CnfgSnd67Prm.Snd6Table(i) And &HFFFF)
            Next

            For i = 0 To 7
                MBVariable.MBWrRegBuf(blkadrs + 39 + i) = CUInt(CUShort(CnfgSnd67Prm.Snd6NameStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 39 + i) += CnfgSnd67Prm.Snd6NameStr(2 * i)
            Next

            For i = 0 To 8
                MBVariable.MBWrRegBuf(blkadrs + 47 + i) = CUInt(CUShort(CnfgSnd67Prm.Snd6LowAlrmStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 47 + i) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * i)
            Next

            For i = 0 To 8
                MBVariable.MBWrRegBuf(blkadrs + 56 + i) = CUInt(CUShort(CnfgSnd67Prm.Snd6HighAlrmStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 56 + i) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * i)
            Next

            MBVariable.MBWrRegBuf(blkadrs + 65) = CnfgSnd67Prm.Snd7TypParam

            MBVariable.MBWrRegBuf(blkadrs + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)       ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)       ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)      ' Format UInt16
            MBVariable.MBWrRegBuf(blkadrs + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)      ' Format UInt16

            For i = 0 To 31
                MBVariable.MBWrRegBuf(blkadrs + 70 + i) = CUShort(CnfgSnd67Prm.Snd7Table(i) And &HFFFF)
            Next

            For i = 0 To 7
                MBVariable.MBWrRegBuf(blkadrs + 102 + i) = CUInt(CUShort(CnfgSnd67Prm.Snd7NameStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 102 + i) += CnfgSnd67Prm.Snd7NameStr(2 * i)
            Next

            For i = 0 To 8
                MBVariable.MBWrRegBuf(blkadrs + 110 + i) = CUInt(CUShort(CnfgSnd67Prm.Snd7LowAlrmStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 110 + i) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * i)
            Next

            For i = 0 To 8
                MBVariable.MBWrRegBuf(blkadrs + 119 + i) = CUInt(CUShort(CnfgSnd67Prm.Snd7HighAlrmStr(2 * i + 1)) << 8) And 65280
                MBVariable.MBWrRegBuf(blkadrs + 119 + i) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * i)
            Next

            lval = 0
            For i = 2 To 127
                ' Byte-sum over offsets 2..127; the 64260 ceiling shown for the 896 block applies
                ' here too.
                lval = lval + (MBVariable.MBWrRegBuf(blkadrs + i) And 255) + CUInt(MBVariable.MBWrRegBuf(blkadrs + i) >> 8)
            Next

            ' Index 9 belongs to this block; index 8 belongs to the 896 block.
            ChckSumBuf(9) = lval

            dataRcvd = 1

            Return (dataRcvd)
        Catch ex As Exception
            InitGetCnfgSnd67Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' Parses registers 1152..1279 into CnfgCommPrm. It reads no checksum of its own and writes
    ''' nothing to ChckSumBuf. Offsets 78..80 and the high byte of 77 are not read.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte

        Dim i, blkadrs As Integer
        Dim dataRcvd As Byte

        Try

            dataRcvd = 0

            blkadrs = 1152

            CnfgCommPrm.BlockInitMark = MBVariable.MBRdRegBuf(blkadrs + 0)          ' Generic Format Magic Number 
            CnfgCommPrm.BlockChckSum = MBVariable.MBRdRegBuf(blkadrs + 1)
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Return (dataRcvd)
            End If

            ' Site ID (2..12), serial number (13..23) and ping address (24..34) are each 11
            ' registers, or 22 bytes, so one loop fills all three.
            For i = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 2 + i) And 255
                CnfgCommPrm.EngineSiteID(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 2 + i) >> 8) And 255

                CnfgCommPrm.EngineSerialNo(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 13 + i) And 255
                CnfgCommPrm.EngineSerialNo(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 13 + i) >> 8) And 255

                CnfgCommPrm.PingAddress(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 24 + i) And 255
                CnfgCommPrm.PingAddress(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 24 + i) >> 8) And 255
            Next

            ' Eight 16-byte fields share this loop but are not contiguous. The phone numbers cover
            ' 35..66, while APN user, password, name and SMS centre cover 83..114.
            For i = 0 To 7

                CnfgCommPrm.PhoneNumber1(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 35 + i) And 255
                CnfgCommPrm.PhoneNumber1(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 35 + i) >> 8) And 255

                CnfgCommPrm.PhoneNumber2(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 43 + i) And 255
                CnfgCommPrm.PhoneNumber2(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 43 + i) >> 8) And 255

                CnfgCommPrm.PhoneNumber3(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 51 + i) And 255
                CnfgCommPrm.PhoneNumber3(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 51 + i) >> 8) And 255

                CnfgCommPrm.PhoneNumber4(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 59 + i) And 255
                CnfgCommPrm.PhoneNumber4(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 59 + i) >> 8) And 255

                CnfgCommPrm.APNUserName(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 83 + i) And 255
                CnfgCommPrm.APNUserName(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 83 + i) >> 8) And 255

                CnfgCommPrm.APNPassword(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 91 + i) And 255
                CnfgCommPrm.APNPassword(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 91 + i) >> 8) And 255

                CnfgCommPrm.APNName(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 99 + i) And 255
                CnfgCommPrm.APNName(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 99 + i) >> 8) And 255

                CnfgCommPrm.SMSServCenterNo(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 107 + i) And 255
                CnfgCommPrm.SMSServCenterNo(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 107 + i) >> 8) And 255

            Next

            For i = 0 To 9
                ' Ten full registers at 67..76 give bytes 0..19.
                CnfgCommPrm.DNSDomainNameExtn(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 67 + i) And 255
                CnfgCommPrm.DNSDomainNameExtn(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 67 + i) >> 8) And 255
            Next
            ' Byte 20 comes from the low byte of register 77 alone, making the field 21 bytes.
            CnfgCommPrm.DNSDomainNameExtn(20) = MBVariable.MBRdRegBuf(blkadrs + 77) And 255

            For i = 0 To 1

                ' Each four-byte address takes two registers, low byte first. For example,
                ' register value 2571 (&H0A0B) gives index 0 = 11 and index 1 = 10.
                CnfgCommPrm.NetworkIP(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 115 + i) And 255                ' Network IP
                CnfgCommPrm.NetworkIP(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 115 + i) >> 8) And 255

                CnfgCommPrm.GatewayIP(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 117 + i) And 255                ' Gateway IP
                CnfgCommPrm.GatewayIP(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 117 + i) >> 8) And 255

                CnfgCommPrm.SubnetMask(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 119 + i) And 255               ' Network Subnet Mask
                CnfgCommPrm.SubnetMask(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 119 + i) >> 8) And 255

                CnfgCommPrm.UserIPNumber1(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 121 + i) And 255
                CnfgCommPrm.UserIPNumber1(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 121 + i) >> 8) And 255

                CnfgCommPrm.UserIPNumber2(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 123 + i) And 255
                CnfgCommPrm.UserIPNumber2(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 123 + i) >> 8) And 255

                CnfgCommPrm.UserIPNumber3(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 125 + i) And 255
                CnfgCommPrm.UserIPNumber3(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 125 + i) >> 8) And 255

                ' The annunciator address is read from 81..82, between the domain and APN fields,
                ' although it shares this loop with the 115..126 addresses.
                CnfgCommPrm.AnnunciatorIP(2 * i) = MBVariable.MBRdRegBuf(blkadrs + 81 + i) And 255
                CnfgCommPrm.AnnunciatorIP(2 * i + 1) = (MBVariable.MBRdRegBuf(blkadrs + 81 + i) >> 8) And 255

            Next

            ' The final register, 127, is split into two single-byte fields.
            CnfgCommPrm.DummyByte1 = MBVariable.MBRdRegBuf(blkadrs + 127) And 255
            CnfgCommPrm.DummyByte2 = (MBVariable.MBRdRegBuf(blkadrs + 127) >> 8) And 255

            ' 1 is returned only after every field has been read; an exception instead returns 0
            ' and leaves the fields read so far updated.
            dataRcvd = 1

            Return (dataRcvd)
        Catch ex As Exception
            InitSetCnfgCommPrm = 0
        End Try

    End Function


#End Region

End Class
End Namespace
