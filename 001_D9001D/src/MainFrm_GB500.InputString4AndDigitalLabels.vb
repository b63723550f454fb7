' Copies a 128-register block, starting at Modbus register 1792, between the register buffers and
' the CnfgInStr4Prm structure, which holds twelve 21-byte strings for digital input names and DNS
' settings. Each 16-bit register packs two bytes, low byte first. Each pair of strings shares one
' register, where the first string's last byte is the low byte and the second string's first byte
' is the high byte. InitSetCnfgInStr4Prm unpacks MBRdRegBuf into the structure, and
' InitGetCnfgInStr4Prm packs the structure back into MBWrRegBuf and computes a byte checksum into
' ChckSumBuf(15). The remaining subs call into other label and page setup routines.
Option Strict Off
Option Explicit On
Imports System.Math
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits Form

    'Configuration Structure for Digital Input, Output and Net Info
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    ''' <summary>
    ''' Unpacks the read buffer into CnfgInStr4Prm. Returns 1 on success and 0 when the block's init
    ''' mark is not &amp;HAAAA or any exception occurs. On a mark mismatch only BlockInitMark and
    ''' BlockChckSum have been updated, and the strings keep their previous contents.
    ''' </summary>
    Private Function InitSetCnfgInStr4Prm() As Byte

        Dim I, BegAddr As Integer
        ' Marker value that register 0 of the block must hold before the block's contents are
        ' used.
        Const InitFlag As UInt16 = 43690 ' &HAAAA

        Try

            InitSetCnfgInStr4Prm = 0

            ' Register 0 holds the init mark, register 1 the checksum, and registers 2 to 127 the
            ' 252 string bytes (12 strings × 21 bytes).
            BegAddr = 1792
            CnfgInStr4Prm.BlockInitMark = MBRdRegBuf(BegAddr + 0)
            CnfgInStr4Prm.BlockChckSum = MBRdRegBuf(BegAddr + 1)

            If CnfgInStr4Prm.BlockInitMark <> InitFlag Then

                Exit Function

            End If

            ' Each pass fills 10 registers per string. Strings placed "even" in a pair (37, 39,
            ' 41, 43, IP, domain) take bytes 2I and 2I+1. Their partners start one byte later
            ' (2I+1, 2I+2) because their byte 0 sits in the shared register. For example,
            ' DigIN37Str uses registers 2 to 11, register 12 is shared, and DigIN38Str uses
            ' registers 13 to 22.
            For I = 0 To 9

                ' Digital Input Names
                CnfgInStr4Prm.DigIN37Str(2 * I) = MBRdRegBuf(BegAddr + 2 + I) And &HFF
                CnfgInStr4Prm.DigIN37Str(2 * I + 1) = (MBRdRegBuf(BegAddr + 2 + I) And &HFF00) >> 8
                ' Offset 13 = 2 + 10 registers of DigIN37Str + 1 shared register. The same +21
                ' stride gives 23, 34, 44, 55, 65, 76, 86, 97, 107 and 118.
                CnfgInStr4Prm.DigIN38Str(2 * I + 1) = MBRdRegBuf(BegAddr + 13 + I) And &HFF
                CnfgInStr4Prm.DigIN38Str(2 * I + 2) = (MBRdRegBuf(BegAddr + 13 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DigIN39Str(2 * I) = MBRdRegBuf(BegAddr + 23 + I) And &HFF
                CnfgInStr4Prm.DigIN39Str(2 * I + 1) = (MBRdRegBuf(BegAddr + 23 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DigIN40Str(2 * I + 1) = MBRdRegBuf(BegAddr + 34 + I) And &HFF
                CnfgInStr4Prm.DigIN40Str(2 * I + 2) = (MBRdRegBuf(BegAddr + 34 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DigIN41Str(2 * I) = MBRdRegBuf(BegAddr + 44 + I) And &HFF
                CnfgInStr4Prm.DigIN41Str(2 * I + 1) = (MBRdRegBuf(BegAddr + 44 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DigIN42Str(2 * I + 1) = MBRdRegBuf(BegAddr + 55 + I) And &HFF
                CnfgInStr4Prm.DigIN42Str(2 * I + 2) = (MBRdRegBuf(BegAddr + 55 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DigIN43Str(2 * I) = MBRdRegBuf(BegAddr + 65 + I) And &HFF
                CnfgInStr4Prm.DigIN43Str(2 * I + 1) = (MBRdRegBuf(BegAddr + 65 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DigIN44Str(2 * I + 1) = MBRdRegBuf(BegAddr + 76 + I) And &HFF
                CnfgInStr4Prm.DigIN44Str(2 * I + 2) = (MBRdRegBuf(BegAddr + 76 + I) And &HFF00) >> 8

                CnfgInStr4Prm.DNSIpConfAddress(2 * I) = MBRdRegBuf(BegAddr + 86 + I) And &HFF
                CnfgInStr4Prm.DNSIpConfAddress(2 * I + 1) = (MBRdRegBuf(BegAddr + 86 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * I + 1) = MBRdRegBuf(BegAddr + 97 + I) And &HFF
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * I + 2) = (MBRdRegBuf(BegAddr + 97 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DNSDomainName(2 * I) = MBRdRegBuf(BegAddr + 107 + I) And &HFF
                CnfgInStr4Prm.DNSDomainName(2 * I + 1) = (MBRdRegBuf(BegAddr + 107 + I) And &HFF00) >> 8
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * I + 1) = MBRdRegBuf(BegAddr + 118 + I) And &HFF
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * I + 2) = (MBRdRegBuf(BegAddr + 118 + I) And &HFF00) >> 8

            Next

            ' The loop only covers bytes 0 to 20 for one side of each pair, so the shared
            ' registers (12, 33, 54, 75, 96, 117) are split here. The low byte is the last byte of
            ' the first string, and the high byte is the first byte of the second string.
            CnfgInStr4Prm.DigIN37Str(20) = MBRdRegBuf(BegAddr + 12) And &HFF
            CnfgInStr4Prm.DigIN38Str(0) = (MBRdRegBuf(BegAddr + 12) And &HFF00) >> 8
            CnfgInStr4Prm.DigIN39Str(20) = MBRdRegBuf(BegAddr + 33) And &HFF
            CnfgInStr4Prm.DigIN40Str(0) = (MBRdRegBuf(BegAddr + 33) And &HFF00) >> 8
            CnfgInStr4Prm.DigIN41Str(20) = MBRdRegBuf(BegAddr + 54) And &HFF
            CnfgInStr4Prm.DigIN42Str(0) = (MBRdRegBuf(BegAddr + 54) And &HFF00) >> 8
            CnfgInStr4Prm.DigIN43Str(20) = MBRdRegBuf(BegAddr + 75) And &HFF
            CnfgInStr4Prm.DigIN44Str(0) = (MBRdRegBuf(BegAddr + 75) And &HFF00) >> 8
            CnfgInStr4Prm.DNSIpConfAddress(20) = MBRdRegBuf(BegAddr + 96) And &HFF
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = (MBRdRegBuf(BegAddr + 96) And &HFF00) >> 8
            CnfgInStr4Prm.DNSDomainName(20) = MBRdRegBuf(BegAddr + 117) And &HFF
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = (MBRdRegBuf(BegAddr + 117) And &HFF00) >> 8

            ' Success is reported only after every register has been unpacked.
            InitSetCnfgInStr4Prm = 1

        Catch ex As Exception
            If False Then MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Exceptions are absorbed, and callers see them only as a 0 return value.
            InitSetCnfgInStr4Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' Reverse of InitSetCnfgInStr4Prm, using the same register layout. It writes into MBWrRegBuf
    ''' and stores the computed checksum in ChckSumBuf(15) rather than in register 1.
    ''' </summary>
    Private Function InitGetCnfgInStr4Prm() As Byte

        Dim ChcSum As UInt16
        Dim I, BegAddr As Integer
        Const InitFlag As UInt16 = 43690 ' &HAAAA

        Try

            InitGetCnfgInStr4Prm = 0

            BegAddr = 1792

            ' The mark and a zero checksum slot are written even when the mark check below fails.
            ' In that case the string registers keep whatever MBWrRegBuf already held.
            MBWrRegBuf(BegAddr + 0) = CnfgInStr4Prm.BlockInitMark
            MBWrRegBuf(BegAddr + 1) = 0

            If CnfgInStr4Prm.BlockInitMark <> InitFlag Then

                Exit Function

            End If

            For I = 0 To 9

                'Digital Input Names
                MBWrRegBuf(BegAddr + 2 + I) = CnfgInStr4Prm.DigIN37Str(2 * I) And &HFF
                ' The byte is widened to UShort before shifting so the shift by 8 lands in the
                ' high byte instead of being lost. For example, bytes &H41 and &H42 at 2I and 2I+1
                ' give the register value &H4241.
                MBWrRegBuf(BegAddr + 2 + I) += (CUShort(CnfgInStr4Prm.DigIN37Str(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 13 + I) = CnfgInStr4Prm.DigIN38Str(2 * I + 1) And &HFF
                MBWrRegBuf(BegAddr + 13 + I) += (CUShort(CnfgInStr4Prm.DigIN38Str(2 * I + 2)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 23 + I) = CnfgInStr4Prm.DigIN39Str(2 * I) And &HFF
                MBWrRegBuf(BegAddr + 23 + I) += (CUShort(CnfgInStr4Prm.DigIN39Str(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 34 + I) = CnfgInStr4Prm.DigIN40Str(2 * I + 1) And &HFF
                MBWrRegBuf(BegAddr + 34 + I) += (CUShort(CnfgInStr4Prm.DigIN40Str(2 * I + 2)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 44 + I) = CnfgInStr4Prm.DigIN41Str(2 * I) And &HFF
                MBWrRegBuf(BegAddr + 44 + I) += (CUShort(CnfgInStr4Prm.DigIN41Str(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 55 + I) = CnfgInStr4Prm.DigIN42Str(2 * I + 1) And &HFF
                MBWrRegBuf(BegAddr + 55 + I) += (CUShort(CnfgInStr4Prm.DigIN42Str(2 * I + 2)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 65 + I) = CnfgInStr4Prm.DigIN43Str(2 * I) And &HFF
                MBWrRegBuf(BegAddr + 65 + I) += (CUShort(CnfgInStr4Prm.DigIN43Str(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 76 + I) = CnfgInStr4Prm.DigIN44Str(2 * I + 1) And &HFF
                MBWrRegBuf(BegAddr + 76 + I) += (CUShort(CnfgInStr4Prm.DigIN44Str(2 * I + 2)) << 8) And &HFF00

                MBWrRegBuf(BegAddr + 86 + I) = CnfgInStr4Prm.DNSIpConfAddress(2 * I) And &HFF
                MBWrRegBuf(BegAddr + 86 + I) += (CUShort(CnfgInStr4Prm.DNSIpConfAddress(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 97 + I) = CnfgInStr4Prm.DNSMmbrshpAddress(2 * I + 1) And &HFF
                MBWrRegBuf(BegAddr + 97 + I) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(2 * I + 2)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 107 + I) = CnfgInStr4Prm.DNSDomainName(2 * I) And &HFF
                MBWrRegBuf(BegAddr + 107 + I) += (CUShort(CnfgInStr4Prm.DNSDomainName(2 * I + 1)) << 8) And &HFF00
                MBWrRegBuf(BegAddr + 118 + I) = CnfgInStr4Prm.DNSUsrNmPassWord(2 * I + 1) And &HFF
                MBWrRegBuf(BegAddr + 118 + I) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(2 * I + 2)) << 8) And &HFF00

            Next

            ' Rebuilds the six shared registers that the loop skipped. It pairs each first
            ' string's byte 20 (low) with its partner's byte 0 (high), mirroring the unpacking
            ' order.
            MBWrRegBuf(BegAddr + 12) = CnfgInStr4Prm.DigIN37Str(20) And &HFF
            MBWrRegBuf(BegAddr + 12) += (CUShort(CnfgInStr4Prm.DigIN38Str(0)) << 8) And &HFF00
            MBWrRegBuf(BegAddr + 33) = CnfgInStr4Prm.DigIN39Str(20) And &HFF
            MBWrRegBuf(BegAddr + 33) += (CUShort(CnfgInStr4Prm.DigIN40Str(0)) << 8) And &HFF00
            MBWrRegBuf(BegAddr + 54) = CnfgInStr4Prm.DigIN41Str(20) And &HFF
            MBWrRegBuf(BegAddr + 54) += (CUShort(CnfgInStr4Prm.DigIN42Str(0)) << 8) And &HFF00
            MBWrRegBuf(BegAddr + 75) = CnfgInStr4Prm.DigIN43Str(20) And &HFF
            MBWrRegBuf(BegAddr + 75) += (CUShort(CnfgInStr4Prm.DigIN44Str(0)) << 8) And &HFF00
            MBWrRegBuf(BegAddr + 96) = CnfgInStr4Prm.DNSIpConfAddress(20) And &HFF
            MBWrRegBuf(BegAddr + 96) += (CUShort(CnfgInStr4Prm.DNSMmbrshpAddress(0)) << 8) And &HFF00
            MBWrRegBuf(BegAddr + 117) = CnfgInStr4Prm.DNSDomainName(20) And &HFF
            MBWrRegBuf(BegAddr + 117) += (CUShort(CnfgInStr4Prm.DNSUsrNmPassWord(0)) << 8) And &HFF00

            'Calculer Checksum
            ChcSum = 0
            ' Sums the low and high byte of every string register from 2 to 127, skipping the mark
            ' and checksum registers. The largest possible total is 126 × 2 × 255 = 64260, which
            ' fits in UInt16, so the addition cannot overflow.
            For I = 2 To 127

                ChcSum += (MBWrRegBuf(BegAddr + I) And &HFF) + (MBWrRegBuf(BegAddr + I) >> 8)

            Next
            ' Slot 15 of ChckSumBuf receives this block's checksum, and register 1 of the write
            ' buffer stays 0.
            ChckSumBuf(15) = ChcSum

            InitGetCnfgInStr4Prm = 1

        Catch ex As Exception
            If False Then MsgBox("InitGetCnfgInStr4Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr4Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' The lblslct argument is passed in, but label setup always goes through
    ''' InitDigitalInputScadaNames. Any exception from that call is absorbed.
    ''' </summary>
    Public Sub SetDigINLbl(ByVal lblslct As Byte)

        Try

            InitDigitalInputScadaNames()

        Catch ex As Exception
            If False Then MsgBox("SetDigINLbl : ---> excp: " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Same pattern as SetDigINLbl for outputs. It delegates to InitDigitalOutputScadaNames and
    ''' absorbs any exception.
    ''' </summary>
    Public Sub SetDigOUTLbl(ByVal lblslct As Byte)

        Try

            InitDigitalOutputScadaNames()

        Catch ex As Exception
            If False Then MsgBox("SetDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Public Sub CrtDigINLbl()

        Try

        Catch ex As Exception
            If False Then MsgBox("CrtDigINLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    Public Sub CrtDigOUTLbl()

        Try

        Catch ex As Exception
            If False Then MsgBox("CrtDigOUTLbl() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub
    ''' <summary>
    ''' Runs the standard and extended input page setups first, then the standard and extended
    ''' output pages, then the three Snd pages, in that order.
    ''' </summary>
    Private Sub InitCnfgDigIO()

        SetPageStdInConfig()

        SetPageExtInConfig()

        SetPageStdOutConfig()

        SetPageExtOutConfig()

        SetPageSnd1Config()
        SetPageSnd2Config()
        SetPageSnd3Config()

    End Sub

End Class
End Namespace
