' Moves two blocks of configuration strings between record structures and flat 16-bit register
' buffers, and sets input counts, label visibility and panel enablement for the selected device
' type. Each block covers 128 registers: an init mark, a checksum slot, then twelve 21-byte
' strings packed two bytes per register. The InitSet routine unpacks MBRdRegBuf into
' CnfgInStr4Prm. The InitGet routines pack CnfgInStr3Prm or CnfgInStr4Prm into MBWrRegBuf and
' store a byte checksum in ChckSumBuf. Every Catch guards its MsgBox with If (False), so
' exceptions are swallowed silently.
Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Set by IOScdSetForDevice to 8 for device type 1 and 4 for type 2; any other type leaves it
    ''' unchanged.
    ''' </summary>
    Public SndINNo As Byte
    ''' <summary>
    ''' IOScdSetForDevice makes entries 4 to 7 visible for device type 2, so this array must hold at
    ''' least eight labels before that call.
    ''' </summary>
    Public AnINFncShdLbl() As Label
    ''' <summary>
    ''' Indexed in step with AnINFncShdLbl, with the same length requirement for device type 2.
    ''' </summary>
    Public AnINScndValShdLbl() As Label
    ''' <summary>
    ''' Only the values 1 and 2 have an effect in IOScdSetForDevice, so it must be set before that
    ''' routine runs.
    ''' </summary>
    Public DeviceType As Integer
    ''' <summary>
    ''' Becomes 44 for device type 1 and 40 for type 2; for other types it keeps its previous value.
    ''' </summary>
    Public DigIN_Count_By_Device As Short

    ''' <summary>
    ''' Packs the CnfgInStr3Prm strings into MBWrRegBuf and records their byte sum in
    ''' ChckSumBuf(14). Returns 1 on success, or 0 if the block is not marked initialized or an
    ''' exception is caught.
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Dim Cnst1, ChkSumVal As UInt16
        Dim d, mystart As Integer
        Dim RtnVal As Byte
        Try
            RtnVal = 0
            ' The block spans registers 1664 to 1791, which ends exactly where the block handled
            ' at 1792 begins.
            mystart = 1664
            ' The mark is written even when it is not &HAAAA, so the buffer always reflects the
            ' record's initialization state; register 1 is cleared rather than filled with a
            ' checksum.
            MBVariable.MBWrRegBuf(mystart + 0) = CnfgInStr3Prm.BlockInitMark
            MBVariable.MBWrRegBuf(mystart + 1) = 0
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then ' Not Initialized yet
                ' Early return leaves registers 2 to 127 of this block and ChckSumBuf(14) holding
                ' whatever they held before.
                Return RtnVal
            End If
            ' Strings are packed in pairs of 21 bytes across 21 registers. The first string takes
            ' bytes 0 to 19 in ten registers, one shared register holds its byte 20 and the next
            ' string's byte 0, and the second string's bytes 1 to 20 fill the following ten. For
            ' example, d = 3 puts DigIN26Str(7) low and DigIN26Str(8) high in register 1664+13+3 =
            ' 1680.
            For d = 0 To 9
                MBVariable.MBWrRegBuf(mystart + 2 + d) = CnfgInStr3Prm.DigIN25Str(2 * d) And &HFF ' StrIN25[]
                ' The low byte was masked below 256 and the shifted value is a multiple of 256, so
                ' this addition sets the high byte without disturbing the low one.
                MBVariable.MBWrRegBuf(mystart + 2 + d) += (CUShort(CnfgInStr3Prm.DigIN25Str(2 * d + 1)) << 8) And &HFF00
                ' This string starts at index 1 because its byte 0 lives in the shared register
                ' 12, which is written after the loop.
                MBVariable.MBWrRegBuf(mystart + 13 + d) = CnfgInStr3Prm.DigIN26Str(2 * d + 1) And &HFF ' StrIN26[]
                MBVariable.MBWrRegBuf(mystart + 13 + d) += (CUShort(CnfgInStr3Prm.DigIN26Str(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 23 + d) = CnfgInStr3Prm.DigIN27Str(2 * d) And &HFF ' StrIN27[]
                MBVariable.MBWrRegBuf(mystart + 23 + d) += (CUShort(CnfgInStr3Prm.DigIN27Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 34 + d) = CnfgInStr3Prm.DigIN28Str(2 * d + 1) And &HFF ' StrIN28[]
                MBVariable.MBWrRegBuf(mystart + 34 + d) += (CUShort(CnfgInStr3Prm.DigIN28Str(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 44 + d) = CnfgInStr3Prm.DigIN29Str(2 * d) And &HFF ' StrIN29[]
                MBVariable.MBWrRegBuf(mystart + 44 + d) += (CUShort(CnfgInStr3Prm.DigIN29Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 55 + d) = CnfgInStr3Prm.DigIN30Str(2 * d + 1) And &HFF ' StrIN30[]
                MBVariable.MBWrRegBuf(mystart + 55 + d) += (CUShort(CnfgInStr3Prm.DigIN30Str(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 65 + d) = CnfgInStr3Prm.DigIN31Str(2 * d) And &HFF ' StrIN31[]
                MBVariable.MBWrRegBuf(mystart + 65 + d) += (CUShort(CnfgInStr3Prm.DigIN31Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 76 + d) = CnfgInStr3Prm.DigIN32Str(2 * d + 1) And &HFF ' StrIN32[]
                MBVariable.MBWrRegBuf(mystart + 76 + d) += (CUShort(CnfgInStr3Prm.DigIN32Str(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 86 + d) = CnfgInStr3Prm.DigIN33Str(2 * d) And &HFF ' StrIN33[]
                MBVariable.MBWrRegBuf(mystart + 86 + d) += (CUShort(CnfgInStr3Prm.DigIN33Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 97 + d) = CnfgInStr3Prm.DigIN34Str(2 * d + 1) And &HFF ' StrIN34[]
                MBVariable.MBWrRegBuf(mystart + 97 + d) += (CUShort(CnfgInStr3Prm.DigIN34Str(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 107 + d) = CnfgInStr3Prm.DigIN35Str(2 * d) And &HFF ' StrIN35[]
                MBVariable.MBWrRegBuf(mystart + 107 + d) += (CUShort(CnfgInStr3Prm.DigIN35Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 118 + d) = CnfgInStr3Prm.DigIN36Str(2 * d + 1) And &HFF ' StrIN36[]
                MBVariable.MBWrRegBuf(mystart + 118 + d) += (CUShort(CnfgInStr3Prm.DigIN36Str(2 * d + 2)) << 8) And &HFF00
            Next
            ' The shared registers 12, 33, 54, 75, 96 and 117 join each pair: byte 20 of the first
            ' string goes low, byte 0 of the second goes high.
            MBVariable.MBWrRegBuf(mystart + 12) = CnfgInStr3Prm.DigIN25Str(20) And &HFF ' StrIN25[20]
            MBVariable.MBWrRegBuf(mystart + 12) += (CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 33) = CnfgInStr3Prm.DigIN27Str(20) And &HFF ' StrIN27[20]
            MBVariable.MBWrRegBuf(mystart + 33) += (CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 54) = CnfgInStr3Prm.DigIN29Str(20) And &HFF ' StrIN29[20]
            MBVariable.MBWrRegBuf(mystart + 54) += (CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 75) = CnfgInStr3Prm.DigIN31Str(20) And &HFF ' StrIN31[20]
            MBVariable.MBWrRegBuf(mystart + 75) += (CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 96) = CnfgInStr3Prm.DigIN33Str(20) And &HFF ' StrIN33[20]
            MBVariable.MBWrRegBuf(mystart + 96) += (CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 117) = CnfgInStr3Prm.DigIN35Str(20) And &HFF ' StrIN35[20]
            MBVariable.MBWrRegBuf(mystart + 117) += (CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00

            ' The checksum adds the low and high bytes of registers 2 to 127. The mark and
            ' register 1 are left out, so the value does not depend on them.
            ChkSumVal = 0
            ' The largest possible total is 126 registers × 2 bytes × 255 = 64260, which still
            ' fits in UInt16.
            For d = 2 To 127
                ChkSumVal = ChkSumVal + (MBVariable.MBWrRegBuf(mystart + d) And &HFF) + (MBVariable.MBWrRegBuf(mystart + d) >> 8)
            Next
            ' Slot 14 belongs to the block at 1664; the block at 1792 uses slot 15.
            ChckSumBuf(14) = ChkSumVal
            RtnVal = 1
            Return RtnVal
        Catch ex As Exception
            ' The If (False) guard means the message never appears, so failures surface only
            ' through the return value.
            If (False) Then MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' False converts to 0 as a Byte, the same value as the not-initialized return.
            Return False
        End Try
    End Function
    ''' <summary>
    ''' Unpacks registers 1792 to 1919 of MBRdRegBuf into CnfgInStr4Prm, using the same register map
    ''' that InitGetCnfgInStr4Prm writes, so the string bytes survive a round trip unchanged.
    ''' Returns 1 on success, or 0 if the block is unmarked or an exception occurs.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte
        Dim AddrOffset, d As Integer
        Dim RtnVal As Byte
        Try
            RtnVal = 0
            AddrOffset = 1792
            ' The mark and the stored checksum are copied before the mark test, so the record
            ' receives them even when the rest of the block is not read.
            CnfgInStr4Prm.BlockInitMark = MBVariable.MBRdRegBuf(AddrOffset + 0)
            ' The stored checksum is kept as read; this routine does not recompute or compare it.
            CnfgInStr4Prm.BlockChckSum = MBVariable.MBRdRegBuf(AddrOffset + 1)
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then  ' Not Initialized yet
                ' Returning here leaves all string and DNS arrays of CnfgInStr4Prm with their
                ' earlier contents.
                Return RtnVal
            End If
            ' Each register splits back into a low byte at the even or odd index and a high byte
            ' at the next index, which reverses the packing in InitGetCnfgInStr4Prm. The string
            ' arrays need at least 21 elements, indices 0 to 20.
            For d = 0 To 9
                CnfgInStr4Prm.DigIN37Str(2 * d) = MBVariable.MBRdRegBuf(AddrOffset + 2 + d) And &HFF ' StrIN37[]
                CnfgInStr4Prm.DigIN37Str(2 * d + 1) = (MBVariable.MBRdRegBuf(AddrOffset + 2 + d) >> 8) And &HFF
                CnfgInStr4Prm.DigIN38Str(2 * d + 1) = MBVariable.MBRdRegBuf(AddrOffset + 13 + d) And &HFF ' StrIN38[]
                CnfgInStr4Prm.DigIN38Str(2 * d + 2) = (MBVariable.MBRdRegBuf(AddrOffset + 13 + d) >> 8) And &HFF
                CnfgInStr4Prm.DigIN39Str(2 * d) = MBVariable.MBRdRegBuf(AddrOffset + 23 + d) And &HFF ' StrIN39[]
                CnfgInStr4Prm.DigIN39Str(2 * d + 1) = (MBVariable.MBRdRegBuf(AddrOffset + 23 + d) >> 8) And &HFF
                CnfgInStr4Prm.DigIN40Str(2 * d + 1) = MBVariable.MBRdRegBuf(AddrOffset + 34 + d) And &HFF ' StrIN40[]
                CnfgInStr4Prm.DigIN40Str(2 * d + 2) = (MBVariable.MBRdRegBuf(AddrOffset + 34 + d) >> 8) And &HFF
                CnfgInStr4Prm.DigIN41Str(2 * d) = MBVariable.MBRdRegBuf(AddrOffset + 44 + d) And &HFF ' StrIN41[]
                CnfgInStr4Prm.DigIN41Str(2 * d + 1) = (MBVariable.MBRdRegBuf(AddrOffset + 44 + d) >> 8) And &HFF
                CnfgInStr4Prm.DigIN42Str(2 * d + 1) = MBVariable.MBRdRegBuf(AddrOffset + 55 + d) And &HFF ' StrIN42[]
                CnfgInStr4Prm.DigIN42Str(2 * d + 2) = (MBVariable.MBRdRegBuf(AddrOffset + 55 + d) >> 8) And &HFF
                CnfgInStr4Prm.DigIN43Str(2 * d) = MBVariable.MBRdRegBuf(AddrOffset + 65 + d) And &HFF ' StrIN43[]
                CnfgInStr4Prm.DigIN43Str(2 * d + 1) = (MBVariable.MBRdRegBuf(AddrOffset + 65 + d) >> 8) And &HFF
                CnfgInStr4Prm.DigIN44Str(2 * d + 1) = MBVariable.MBRdRegBuf(AddrOffset + 76 + d) And &HFF ' StrIN44[]
                CnfgInStr4Prm.DigIN44Str(2 * d + 2) = (MBVariable.MBRdRegBuf(AddrOffset + 76 + d) >> 8) And &HFF
                ' The four DNS fields use the same pairwise layout as the input strings: IP and
                ' membership share register 96, and domain and user share register 117.
                CnfgInStr4Prm.DNSIpConfAddress(2 * d) = MBVariable.MBRdRegBuf(AddrOffset + 86 + d) And &HFF ' StrIP[]
                CnfgInStr4Prm.DNSIpConfAddress(2 * d + 1) = (MBVariable.MBRdRegBuf(AddrOffset + 86 + d) >> 8) And &HFF
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * d + 1) = MBVariable.MBRdRegBuf(AddrOffset + 97 + d) And &HFF ' StrMs[]
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * d + 2) = (MBVariable.MBRdRegBuf(AddrOffset + 97 + d) >> 8) And &HFF
                CnfgInStr4Prm.DNSDomainName(2 * d) = MBVariable.MBRdRegBuf(AddrOffset + 107 + d) And &HFF ' StrDO[]
                CnfgInStr4Prm.DNSDomainName(2 * d + 1) = (MBVariable.MBRdRegBuf(AddrOffset + 107 + d) >> 8) And &HFF
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * d + 1) = MBVariable.MBRdRegBuf(AddrOffset + 118 + d) And &HFF ' StrUs[]
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * d + 2) = (MBVariable.MBRdRegBuf(AddrOffset + 118 + d) >> 8) And &HFF

            Next
            ' Shared registers are split after the loop: the low byte completes byte 20 of the
            ' first string of each pair, and the high byte becomes byte 0 of the second.
            CnfgInStr4Prm.DigIN37Str(20) = MBVariable.MBRdRegBuf(AddrOffset + 12) And &HFF ' StrIN37[20]
            CnfgInStr4Prm.DigIN38Str(0) = (MBVariable.MBRdRegBuf(AddrOffset + 12) >> 8) And &HFF
            CnfgInStr4Prm.DigIN39Str(20) = MBVariable.MBRdRegBuf(AddrOffset + 33) And &HFF ' StrIN39[20]
            CnfgInStr4Prm.DigIN40Str(0) = (MBVariable.MBRdRegBuf(AddrOffset + 33) >> 8) And &HFF
            CnfgInStr4Prm.DigIN41Str(20) = MBVariable.MBRdRegBuf(AddrOffset + 54) And &HFF ' StrIN41[20]
            CnfgInStr4Prm.DigIN42Str(0) = (MBVariable.MBRdRegBuf(AddrOffset + 54) >> 8) And &HFF
            CnfgInStr4Prm.DigIN43Str(20) = MBVariable.MBRdRegBuf(AddrOffset + 75) And &HFF ' StrIN43[20]
            CnfgInStr4Prm.DigIN44Str(0) = (MBVariable.MBRdRegBuf(AddrOffset + 75) >> 8) And &HFF
            CnfgInStr4Prm.DNSIpConfAddress(20) = MBVariable.MBRdRegBuf(AddrOffset + 96) And &HFF ' StrIP[20]
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBVariable.MBRdRegBuf(AddrOffset + 96) >> 8) And &HFF
            CnfgInStr4Prm.DNSDomainName(20) = MBVariable.MBRdRegBuf(AddrOffset + 117) And &HFF ' StrDO[20]
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBVariable.MBRdRegBuf(AddrOffset + 117) >> 8) And &HFF
            RtnVal = 1
            Return RtnVal

        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return False
        End Try

    End Function
    ''' <summary>
    ''' Mirror of InitSetCnfgInStr4Prm for writing. It packs CnfgInStr4Prm into registers 1792 to
    ''' 1919 of MBWrRegBuf and stores the byte sum of registers 2 to 127 in ChckSumBuf(15), using
    ''' the same pairing and bounds as InitGetCnfgInStr3Prm.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte
        Dim Cnst1, ChkSumVal As UInt16
        Dim d, mystart As Integer
        Dim RtnVal As Byte
        Try
            RtnVal = 0
            mystart = 1792
            ' As in the block at 1664, the mark is always written and the checksum register is
            ' cleared to 0.
            MBVariable.MBWrRegBuf(mystart + 0) = CnfgInStr4Prm.BlockInitMark
            MBVariable.MBWrRegBuf(mystart + 1) = 0
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then ' Not Initialized yet
                Return RtnVal
            End If
            For d = 0 To 9
                MBVariable.MBWrRegBuf(mystart + 2 + d) = CnfgInStr4Prm.DigIN37Str(2 * d) And &HFF ' StrIN37[]
                MBVariable.MBWrRegBuf(mystart + 2 + d) += (CUShort(CnfgInStr4Prm.DigIN37Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 13 + d) = CnfgInStr4Prm.DigIN38Str(2 * d + 1) And &HFF ' StrIN38[]
                MBVariable.MBWrRegBuf(mystart + 13 + d) += (CUShort(CnfgInStr4Prm.DigIN38Str(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 23 + d) = CnfgInStr4Prm.DigIN39Str(2 * d) And &HFF ' StrIN39[]
                MBVariable.MBWrRegBuf(mystart + 23 + d) += (CUShort(CnfgInStr4Prm.DigIN39Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 34 + d) = CnfgInStr4Prm.DigIN40Str(2 * d + 1) And &HFF ' StrIN40[]
                MBVariable.MBWrRegBuf(mystart + 34 + d) += (CUShort(CnfgInStr4Prm.DigIN40Str(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 44 + d) = CnfgInStr4Prm.DigIN41Str(2 * d) And &HFF ' StrIN41[]
                MBVariable.MBWrRegBuf(mystart + 44 + d) += (CUShort(CnfgInStr4Prm.DigIN41Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 55 + d) = CnfgInStr4Prm.DigIN42Str(2 * d + 1) And &HFF ' StrIN42[]
                MBVariable.MBWrRegBuf(mystart + 55 + d) += (CUShort(CnfgInStr4Prm.DigIN42Str(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 65 + d) = CnfgInStr4Prm.DigIN43Str(2 * d) And &HFF ' StrIN43[]
                MBVariable.MBWrRegBuf(mystart + 65 + d) += (CUShort(CnfgInStr4Prm.DigIN43Str(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 76 + d) = CnfgInStr4Prm.DigIN44Str(2 * d + 1) And &HFF ' StrIN44[]
                MBVariable.MBWrRegBuf(mystart + 76 + d) += (CUShort(CnfgInStr4Prm.DigIN44Str(2 * d + 2)) << 8) And &HFF00
                ' DNS fields are packed exactly as the input strings are, so a caller must fill
                ' all 21 bytes of each DNS array to get a complete block.
                MBVariable.MBWrRegBuf(mystart + 86 + d) = CnfgInStr4Prm.DNSIpConfAddress(2 * d) And &HFF ' StrIP[]
                MBVariable.MBWrRegBuf(mystart + 86 + d) += (CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 97 + d) = CnfgInStr4Prm.DNSMmbrshpAddress(2 * d + 1) And &HFF ' StrMs[]
                MBVariable.MBWrRegBuf(mystart + 97 + d) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * d + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 107 + d) = CnfgInStr4Prm.DNSDomainName(2 * d) And &HFF ' StrDO[]
                MBVariable.MBWrRegBuf(mystart + 107 + d) += (CUShort(CnfgInStr4Prm.DNSDomainName(2 * d + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(mystart + 118 + d) = CnfgInStr4Prm.DNSUsrNmPassWord(2 * d + 1) And &HFF ' StrUs[]
                MBVariable.MBWrRegBuf(mystart + 118 + d) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * d + 2)) << 8) And &HFF00
            Next
            MBVariable.MBWrRegBuf(mystart + 12) = CnfgInStr4Prm.DigIN37Str(20) And &HFF ' StrIN37[20]
            MBVariable.MBWrRegBuf(mystart + 12) += (CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 33) = CnfgInStr4Prm.DigIN39Str(20) And &HFF ' StrIN39[20]
            MBVariable.MBWrRegBuf(mystart + 33) += (CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 54) = CnfgInStr4Prm.DigIN41Str(20) And &HFF ' StrIN41[20]
            MBVariable.MBWrRegBuf(mystart + 54) += (CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 75) = CnfgInStr4Prm.DigIN43Str(20) And &HFF ' StrIN43[20]
            MBVariable.MBWrRegBuf(mystart + 75) += (CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 96) = CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF ' StrIP[20]
            MBVariable.MBWrRegBuf(mystart + 96) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(mystart + 117) = CnfgInStr4Prm.DNSDomainName(20) And &HFF ' StrDO[20]
            MBVariable.MBWrRegBuf(mystart + 117) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00

            ' The same 64260 upper bound applies, so the UInt16 sum cannot overflow.
            ChkSumVal = 0
            For d = 2 To 127
                ChkSumVal = ChkSumVal + (MBVariable.MBWrRegBuf(mystart + d) And &HFF) + (MBVariable.MBWrRegBuf(mystart + d) >> 8)
            Next
            ChckSumBuf(15) = ChkSumVal
            RtnVal = 1
            Return RtnVal
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return False
        End Try
    End Function
    ''' <summary>
    ''' The lblslct argument is not used; every call rebuilds all digital-input names the same way.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)
        Try
            InitDigitalInputScadaNames()
        Catch ex As Exception
            If (False) Then MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' The lblslct argument is ignored here as well; the call always goes to
    ''' InitDigitalOutputScadaNames.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)
        Try
            InitDigitalOutputScadaNames()
        Catch ex As Exception
            If (False) Then MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Public Sub CrtDigINLbl()
        Try

        Catch ex As Exception
            If (False) Then MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    Public Sub CrtDigOUTLbl()
        Try

        Catch ex As Exception
            If (False) Then MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Sets the digital-input count, the secondary count and the per-device total from DeviceType.
    ''' For type 2 it also shows the extra analog-input labels.
    ''' </summary>
    Private Sub IOScdSetForDevice()
        Dim idx As Integer
        Try
            ' Only cases 1 and 2 exist, and there is no Case Else, so any other DeviceType leaves
            ' the counts and labels untouched.
            Select Case DeviceType
                Case 1
                    ' Type 1 has 12 digital inputs and a total of 44. Type 2 drops to 8 and a
                    ' total of 40, and shows four more analog-input rows instead.
                    DigINNo = 12
                    SndINNo = 8
                    DigIN_Count_By_Device = 44

                Case 2
                    DigINNo = 8
                    SndINNo = 4
                    DigIN_Count_By_Device = 40

                    ' idx 0 to 3 reaches AnINFncShdLbl and AnINScndValShdLbl entries 4 to 7 and
                    ' CalcShdLbl entries 73 to 76. Case 1 sets no Visible flags, so these labels
                    ' keep whatever state they already had.
                    For idx = 0 To 3
                        AnINFncShdLbl(4 + idx).Visible = True
                        AnINScndValShdLbl(4 + idx).Visible = True
                        CalcShdLbl(73 + idx).Visible = True
                    Next

                    ' The four number labels for inputs 5 to 8 are shown together with the label
                    ' rows made visible in the loop above.
                    Lbl_AnIN_No_IN5.Visible = True
                    Lbl_AnIN_No_IN6.Visible = True
                    Lbl_AnIN_No_IN7.Visible = True
                    Lbl_AnIN_No_IN8.Visible = True

            End Select
        Catch ex As Exception
            If (False) Then MsgBox(" IOScdSetForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Applies one enabled state to all five input-configuration table panels, so they are always
    ''' switched together.
    ''' </summary>
    Private Sub DigINPageEnblForDevice(ByVal Sts As Boolean)
        Try
            TblLytPnl_DigINStd2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt3Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigINExt4Cnfg_Tbl.Enabled = Sts
        Catch ex As Exception
            If (False) Then MsgBox(" DigINPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Applies Sts to both extension-output panels and the LED-output panel at once.
    ''' </summary>
    Private Sub DigOUTPageEnblForDevice(ByVal Sts As Boolean)
        Try
            TblLytPnl_DigOUTExt1Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTExt2Cnfg_Tbl.Enabled = Sts
            TblLytPnl_DigOUTLedCnfg_Tbl.Enabled = Sts
        Catch ex As Exception
            If (False) Then MsgBox(" DigOUTPageEnblForDevice()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try
    End Sub
    ''' <summary>
    ''' Fills the configuration pages in a fixed order: standard and extension inputs, then
    ''' standard, extension and LED outputs, then pages 1 to 7. With no Try block here, an exception
    ''' from any of these calls stops the remaining ones and reaches the caller.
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
        SetPageSnd5Config()
        SetPageSnd6Config()
        SetPageSnd7Config()
    End Sub
End Class
End Namespace
