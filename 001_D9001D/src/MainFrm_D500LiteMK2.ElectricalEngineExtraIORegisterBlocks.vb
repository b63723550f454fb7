' Copies four 128-register configuration blocks between the Modbus register buffers and the form's
' configuration structures: electrical at 128, engine at 256, extra at 384 and I/O at 512. Each
' block has a pair of functions. InitSet* reads MBRdRegBuf into a structure, and InitGet* writes
' the structure into MBWrRegBuf, then stores a byte sum of the block in ChckSumBuf. Every block
' starts with an &HAAAA mark register and a checksum register. Without the mark a function stops
' after those two registers and returns 0. Text is packed two bytes per register, low byte first,
' and paired 21-byte strings share a register between them.
Imports D9001D.Modbus
Imports System.IO.IsolatedStorage
Imports System.Management

Namespace D9001D
Partial Public Class MainFrm_D500LiteMK2
    Inherits Form

    '************************************************************************************
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

    ''' <summary>
    ''' Per-block byte sums filled by the InitGet* functions: slot 2 for the block at 128, 3 for
    ''' 256, 4 for 384 and 5 for 512, so the array needs at least six elements before any of them
    ''' runs.
    ''' </summary>
    Private ChckSumBuf() As UShort
    '************************************************************************************
    '   Function name: InitSetCnfgElcPrm.
    '************************************************************************************
    Private Function InitSetCnfgElcPrm() As Byte
        Dim TempByte, Index As Byte
        Dim LocReg As Integer

        Try
            TempByte = 0
            ' Electrical block layout from this base: 0 mark, 1 checksum, 2 to 17 DRegParam, 18 to
            ' 77 SRegParam, 78 to 119 four text fields, 120 to 127 BitParam.
            LocReg = 128

            ' Mark and checksum are stored before the mark is tested, so a rejected block still
            ' changes these two fields while every other field keeps its earlier value.
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(LocReg + 0)
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(LocReg + 1)

            ' Only &HAAAA counts as an initialised block; any other value returns 0 with nothing
            ' else copied.
            If (CnfgElcPrm.BlockInitMark <> &HAAAA) Then
                Return TempByte
            End If

            For Index = 0 To 15
                CnfgElcPrm.DRegParam(Index) = MBRdRegBuf(LocReg + 2 + Index)
            Next

            For Index = 0 To 59
                CnfgElcPrm.SRegParam(Index) = MBRdRegBuf(LocReg + 18 + Index)
            Next

            For Index = 0 To 9
                ' Each register carries two characters, low byte first: a register holding &H4241
                ' gives &H41 at byte 2*Index and &H42 at byte 2*Index+1, so registers 78 to 87
                ' fill bytes 0 to 19.
                CnfgElcPrm.EMailServerName1((2 * Index)) = MBRdRegBuf(LocReg + 78 + Index) And &HFF
                CnfgElcPrm.EMailServerName1((2 * Index) + 1) = ((MBRdRegBuf(LocReg + 78 + Index) >> 8) And &HFF)

                ' This name starts at byte 1 because its byte 0 sits in the high half of register
                ' 88; at Index 9, register 98 fills bytes 19 and 20.
                CnfgElcPrm.EMailServerName2((2 * Index) + 1) = MBRdRegBuf(LocReg + 89 + Index) And &HFF
                CnfgElcPrm.EMailServerName2((2 * Index) + 2) = ((MBRdRegBuf(LocReg + 89 + Index) >> 8) And &HFF)

                CnfgElcPrm.EMailAccntName((2 * Index)) = MBRdRegBuf(LocReg + 99 + Index) And &HFF
                CnfgElcPrm.EMailAccntName((2 * Index) + 1) = ((MBRdRegBuf(LocReg + 99 + Index) >> 8) And &HFF)

                CnfgElcPrm.EMailPswrd((2 * Index) + 1) = MBRdRegBuf(LocReg + 110 + Index) And &HFF
                CnfgElcPrm.EMailPswrd((2 * Index) + 2) = ((MBRdRegBuf(LocReg + 110 + Index) >> 8) And &HFF)
            Next

            ' Register 88 straddles the two names: its low byte ends EMailServerName1 at byte 20
            ' and its high byte begins EMailServerName2 at byte 0, so 42 bytes fit in the 21
            ' registers 78 to 98.
            CnfgElcPrm.EMailServerName1(20) = MBRdRegBuf(LocReg + 88) And &HFF
            CnfgElcPrm.EMailServerName2(0) = ((MBRdRegBuf(LocReg + 88) >> 8) And &HFF)

            ' Register 109 joins EMailAccntName and EMailPswrd the same way, covering registers 99
            ' to 119.
            CnfgElcPrm.EMailAccntName(20) = MBRdRegBuf(LocReg + 109) And &HFF
            CnfgElcPrm.EMailPswrd(0) = ((MBRdRegBuf(LocReg + 109) >> 8) And &HFF)

            For Index = 0 To 7
                CnfgElcPrm.BitParam(Index) = MBRdRegBuf(LocReg + 120 + Index)
            Next

            ' 1 is reached only after every copy completes without an exception.
            TempByte = 1

            Return TempByte

        Catch ex As Exception
            If 0 Then
                MsgBox("InitSetCnfgElcPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' An exception returns 0, the same value as a missing mark, and fields copied before
            ' the failure keep their new values.
            Return 0
        End Try
    End Function
    '************************************************************************************
    '   Function name: InitGetCnfgElcPrm.
    '************************************************************************************
    Private Function InitGetCnfgElcPrm() As Byte
        Dim TempWrd As UShort
        Dim TempByte, Index As Byte
        Dim LocReg As Integer

        Try
            TempByte = 0
            LocReg = 128

            MBWrRegBuf(LocReg + 0) = CnfgElcPrm.BlockInitMark
            ' The checksum register is always cleared here, and the computed sum goes to
            ' ChckSumBuf instead; the mark is written even when it is invalid.
            MBWrRegBuf(LocReg + 1) = 0

            If (CnfgElcPrm.BlockInitMark <> &HAAAA) Then
                Return TempByte
            End If

            For Index = 0 To 15
                MBWrRegBuf(LocReg + 2 + Index) = CnfgElcPrm.DRegParam(Index)
            Next

            For Index = 0 To 59
                MBWrRegBuf(LocReg + 18 + Index) = CnfgElcPrm.SRegParam(Index)
            Next

            For Index = 0 To 9
                ' Rebuilds a register from two bytes, low byte first: bytes &H41 and &H42 give
                ' &H4241, and the And &HFF00 keeps the shifted byte in the high half.
                MBWrRegBuf(LocReg + 78 + Index) = CnfgElcPrm.EMailServerName1((2 * Index)) And &HFF
                MBWrRegBuf(LocReg + 78 + Index) += (CUShort(CnfgElcPrm.EMailServerName1((2 * Index) + 1)) << 8) And &HFF00

                ' Mirrors the read side: bytes 1 and 2 of EMailServerName2 go into register 89,
                ' because byte 0 shares register 88.
                MBWrRegBuf(LocReg + 89 + Index) = CnfgElcPrm.EMailServerName2((2 * Index) + 1) And &HFF
                MBWrRegBuf(LocReg + 89 + Index) += (CUShort(CnfgElcPrm.EMailServerName2((2 * Index) + 2)) << 8) And &HFF00

                MBWrRegBuf(LocReg + 99 + Index) = CnfgElcPrm.EMailAccntName((2 * Index)) And &HFF
                MBWrRegBuf(LocReg + 99 + Index) += (CUShort(CnfgElcPrm.EMailAccntName((2 * Index) + 1)) << 8) And &HFF00

                MBWrRegBuf(LocReg + 110 + Index) = CnfgElcPrm.EMailPswrd((2 * Index) + 1) And &HFF
                MBWrRegBuf(LocReg + 110 + Index) += (CUShort(CnfgElcPrm.EMailPswrd((2 * Index) + 2)) << 8) And &HFF00
            Next

            ' Rebuilds the shared register: EMailServerName1 byte 20 in the low half,
            ' EMailServerName2 byte 0 in the high half.
            MBWrRegBuf(LocReg + 88) = CnfgElcPrm.EMailServerName1(20) And &HFF
            MBWrRegBuf(LocReg + 88) += (CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00

            MBWrRegBuf(LocReg + 109) = CnfgElcPrm.EMailAccntName(20) And &HFF
            MBWrRegBuf(LocReg + 109) += (CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00

            For Index = 0 To 7
                MBWrRegBuf(LocReg + 120 + Index) = CnfgElcPrm.BitParam(Index)
            Next

            TempWrd = 0

            ' Adds both bytes of registers 2 to 127, leaving out the mark and checksum. A register
            ' of &H4241 adds &H41 + &H42 = 131. With 16-bit registers the largest total is 126 × 2
            ' × 255 = 64260, which fits in a UShort.
            For Index = 2 To 127
                TempWrd += MBWrRegBuf(LocReg + Index) And &HFF
                TempWrd += MBWrRegBuf(LocReg + Index) >> 8
            Next

            ' Slot 2 belongs to the electrical block at register 128.
            ChckSumBuf(2) = TempWrd

            TempByte = 1

            Return TempByte

        Catch ex As Exception
            If 0 Then
                MsgBox("InitGetCnfgElcPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    '************************************************************************************
    '   Function name: InitSetCnfgEngPrm.
    '************************************************************************************
    Private Function InitSetCnfgEngPrm() As Byte
        Dim TempByte, Index As Byte
        Dim LocReg As Integer

        Try
            TempByte = 0
            ' Engine block layout from this base: 2 to 17 DRegParam, 18 to 119 SRegParam (102
            ' registers), 120 to 127 BitParam; it has no text fields.
            LocReg = 256

            CnfgEngPrm.BlockInitMark = MBRdRegBuf(LocReg + 0)
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(LocReg + 1)

            ' Same rule as the other blocks: without &HAAAA only the mark and checksum fields
            ' change.
            If (CnfgEngPrm.BlockInitMark <> &HAAAA) Then
                Return TempByte
            End If

            For Index = 0 To 15
                CnfgEngPrm.DRegParam(Index) = MBRdRegBuf(LocReg + 2 + Index)
            Next

            For Index = 0 To 101
                CnfgEngPrm.SRegParam(Index) = MBRdRegBuf(LocReg + 18 + Index)
            Next

            For Index = 0 To 7
                CnfgEngPrm.BitParam(Index) = MBRdRegBuf(LocReg + 120 + Index)
            Next

            TempByte = 1

            Return TempByte

        Catch ex As Exception
            If 0 Then
                MsgBox("InitSetCnfgEngPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    '************************************************************************************
    '   Function name: InitGetCnfgEngPrm.
    '************************************************************************************
    Private Function InitGetCnfgEngPrm() As Byte
        Dim TempWrd As UShort
        Dim TempByte, Index As Byte
        Dim LocReg As Integer

        Try
            TempByte = 0
            LocReg = 256

            MBWrRegBuf(LocReg + 0) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(LocReg + 1) = 0

            If (CnfgEngPrm.BlockInitMark <> &HAAAA) Then
                Return TempByte
            End If

            For Index = 0 To 15
                MBWrRegBuf(LocReg + 2 + Index) = CnfgEngPrm.DRegParam(Index)
            Next

            For Index = 0 To 101
                MBWrRegBuf(LocReg + 18 + Index) = CnfgEngPrm.SRegParam(Index)
            Next

            For Index = 0 To 7
                MBWrRegBuf(LocReg + 120 + Index) = CnfgEngPrm.BitParam(Index)
            Next

            TempWrd = 0

            ' Same byte sum over registers 2 to 127 as the electrical block; here SRegParam fills
            ' 18 to 119 directly.
            For Index = 2 To 127
                TempWrd += MBWrRegBuf(LocReg + Index) And &HFF
                TempWrd += MBWrRegBuf(LocReg + Index) >> 8
            Next

            ' Slot 3 belongs to the engine block at register 256.
            ChckSumBuf(3) = TempWrd

            TempByte = 1

            Return TempByte

        Catch ex As Exception
            If 0 Then
                MsgBox("InitGetCnfgEngPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    '************************************************************************************
    '   Function name: InitSetCnfgExtrPrm.
    '************************************************************************************
    Private Function InitSetCnfgExtrPrm() As Byte
        Dim TempByte, Index As Byte
        Dim LocReg As Integer

        Try
            TempByte = 0
            ' Extra block layout from this base: 2 to 17 DRegParam pairs, 18 to 77 SRegParam, 78
            ' to 119 four e-mail address fields, 120 to 127 BitParam.
            LocReg = 384

            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(LocReg + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(LocReg + 1)

            If (CnfgExtrPrm.BlockInitMark <> &HAAAA) Then
                Return TempByte
            End If

            For Index = 0 To 7
                ' Each 32-bit value takes two registers, high word first: registers &H0001 and
                ' &H0002 give &H00010002 = 65538, so eight values use registers 2 to 17.
                CnfgExtrPrm.DRegParam(Index) = MBRdRegBuf(LocReg + 2 + Index * 2) * (&H10000UI) + MBRdRegBuf(LocReg + 3 + Index * 2)
            Next

            For Index = 0 To 59
                CnfgExtrPrm.SRegParam(Index) = MBRdRegBuf(LocReg + 18 + Index)
            Next

            For Index = 0 To 9
                CnfgExtrPrm.EMailAddress2a((2 * Index)) = MBRdRegBuf(LocReg + 78 + Index) And &HFF
                CnfgExtrPrm.EMailAddress2a((2 * Index) + 1) = ((MBRdRegBuf(LocReg + 78 + Index) >> 8) And &HFF)

                ' The b address starts at byte 1 because its byte 0 comes from the high half of
                ' register 88.
                CnfgExtrPrm.EMailAddress2b((2 * Index) + 1) = MBRdRegBuf(LocReg + 89 + Index) And &HFF
                CnfgExtrPrm.EMailAddress2b((2 * Index) + 2) = ((MBRdRegBuf(LocReg + 89 + Index) >> 8) And &HFF)

                CnfgExtrPrm.EMailAddress3a((2 * Index)) = MBRdRegBuf(LocReg + 99 + Index) And &HFF
                CnfgExtrPrm.EMailAddress3a((2 * Index) + 1) = ((MBRdRegBuf(LocReg + 99 + Index) >> 8) And &HFF)

                CnfgExtrPrm.EMailAddress3b((2 * Index) + 1) = MBRdRegBuf(LocReg + 110 + Index) And &HFF
                CnfgExtrPrm.EMailAddress3b((2 * Index) + 2) = ((MBRdRegBuf(LocReg + 110 + Index) >> 8) And &HFF)
            Next

            ' Register 88 holds EMailAddress2a byte 20 low and EMailAddress2b byte 0 high;
            ' register 109 does the same for the 3a/3b pair.
            CnfgExtrPrm.EMailAddress2a(20) = MBRdRegBuf(LocReg + 88) And &HFF
            CnfgExtrPrm.EMailAddress2b(0) = ((MBRdRegBuf(LocReg + 88) >> 8) And &HFF)

            CnfgExtrPrm.EMailAddress3a(20) = MBRdRegBuf(LocReg + 109) And &HFF
            CnfgExtrPrm.EMailAddress3b(0) = ((MBRdRegBuf(LocReg + 109) >> 8) And &HFF)

            For Index = 0 To 7
                ' WifiSSID comes from registers 2 to 9 and WifiPassword from 10 to 17, 16 bytes
                ' each, low byte first; these are the same registers combined into DRegParam
                ' above.
                CnfgExtrPrm.WifiSSID((2 * Index)) = MBRdRegBuf(LocReg + 2 + Index) And &HFF
                CnfgExtrPrm.WifiSSID((2 * Index) + 1) = ((MBRdRegBuf(LocReg + 2 + Index) >> 8) And &HFF)
                CnfgExtrPrm.WifiPassword((2 * Index)) = MBRdRegBuf(LocReg + 8 + 2 + Index) And &HFF
                CnfgExtrPrm.WifiPassword((2 * Index) + 1) = ((MBRdRegBuf(LocReg + 8 + 2 + Index) >> 8) And &HFF)
            Next

            For Index = 0 To 7
                CnfgExtrPrm.BitParam(Index) = MBRdRegBuf(LocReg + 120 + Index)
            Next

            TempByte = 1

            Return TempByte

        Catch ex As Exception
            If 0 Then
                MsgBox("InitSetCnfgExtrPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Any exception returns 0, and fields copied before it keep their new values.
            Return 0
        End Try
    End Function
    '************************************************************************************
    '   Function name: InitGetCnfgExtrPrm.
    '************************************************************************************
    Private Function InitGetCnfgExtrPrm() As Byte
        Dim TempWrd As UShort
        Dim TempByte, Index As Byte
        Dim LocReg As Integer

        Try
            TempByte = 0
            LocReg = 384

            MBWrRegBuf(LocReg + 0) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(LocReg + 1) = 0

            If (CnfgExtrPrm.BlockInitMark <> &HAAAA) Then
                Return TempByte
            End If

            For Index = 0 To 7
                ' Splits each 32-bit value into high then low word: 65538 becomes &H0001 at
                ' register 2 and &H0002 at register 3.
                MBWrRegBuf(LocReg + 2 + Index * 2) = CUShort((CnfgExtrPrm.DRegParam(Index) >> 16) And &HFFFFUI)
                MBWrRegBuf(LocReg + 3 + Index * 2) = CUShort(CnfgExtrPrm.DRegParam(Index) And &HFFFFUI)
            Next

            For Index = 0 To 59
                MBWrRegBuf(LocReg + 18 + Index) = CnfgExtrPrm.SRegParam(Index)
            Next

            For Index = 0 To 9
                MBWrRegBuf(LocReg + 78 + Index) = CnfgExtrPrm.EMailAddress2a((2 * Index)) And &HFF
                MBWrRegBuf(LocReg + 78 + Index) += (CUShort(CnfgExtrPrm.EMailAddress2a((2 * Index) + 1)) << 8) And &HFF00

                ' Mirrors the read layout, with byte 0 of the b address packed into register 88
                ' below.
                MBWrRegBuf(LocReg + 89 + Index) = CnfgExtrPrm.EMailAddress2b((2 * Index) + 1) And &HFF
                MBWrRegBuf(LocReg + 89 + Index) += (CUShort(CnfgExtrPrm.EMailAddress2b((2 * Index) + 2)) << 8) And &HFF00

                MBWrRegBuf(LocReg + 99 + Index) = CnfgExtrPrm.EMailAddress3a((2 * Index)) And &HFF
                MBWrRegBuf(LocReg + 99 + Index) += (CUShort(CnfgExtrPrm.EMailAddress3a((2 * Index) + 1)) << 8) And &HFF00

                MBWrRegBuf(LocReg + 110 + Index) = CnfgExtrPrm.EMailAddress3b((2 * Index) + 1) And &HFF
                MBWrRegBuf(LocReg + 110 + Index) += (CUShort(CnfgExtrPrm.EMailAddress3b((2 * Index) + 2)) << 8) And &HFF00
            Next

            MBWrRegBuf(LocReg + 88) = CnfgExtrPrm.EMailAddress2a(20) And &HFF
            MBWrRegBuf(LocReg + 88) += (CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00

            MBWrRegBuf(LocReg + 109) = CnfgExtrPrm.EMailAddress3a(20) And &HFF
            MBWrRegBuf(LocReg + 109) += (CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00

            For Index = 0 To 7
                MBWrRegBuf(LocReg + 120 + Index) = CnfgExtrPrm.BitParam(Index)
            Next

            For Index = 0 To 7
                ' This loop runs after the DRegParam loop and covers the same registers 2 to 17,
                ' so the SSID and password bytes are what those registers hold when the sum below
                ' is taken.
                MBWrRegBuf(LocReg + 2 + Index) = CnfgExtrPrm.WifiSSID((2 * Index)) And &HFF
                MBWrRegBuf(LocReg + 2 + Index) += (CUShort(CnfgExtrPrm.WifiSSID((2 * Index) + 1)) << 8) And &HFF00
                MBWrRegBuf(LocReg + 8 + 2 + Index) = CnfgExtrPrm.WifiPassword((2 * Index)) And &HFF
                MBWrRegBuf(LocReg + 8 + 2 + Index) += (CUShort(CnfgExtrPrm.WifiPassword((2 * Index) + 1)) << 8) And &HFF00
            Next

            TempWrd = 0

            ' Byte sum over registers 2 to 127, taken after every field, including the Wifi bytes,
            ' has been written.
            For Index = 2 To 127
                TempWrd += MBWrRegBuf(LocReg + Index) And &HFF
                TempWrd += MBWrRegBuf(LocReg + Index) >> 8
            Next

            ' Slot 4 belongs to the extra block at register 384.
            ChckSumBuf(4) = TempWrd

            TempByte = 1

            Return TempByte

        Catch ex As Exception
            If 0 Then
                MsgBox("InitGetCnfgExtrPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    '************************************************************************************
    '   Function name: InitSetCnfgIOPrm.
    '************************************************************************************
    Private Function InitSetCnfgIOPrm() As Byte
        Dim TempByte, Index As Byte
        Dim LocReg As Integer

        Try
            TempByte = 0
            ' I/O block layout from this base: 2 to 45 DigINParam, 46 to 85 DigOUTParam, 86 to 93
            ' LEDParam, 94 to 114 two address fields, 115 to 122 APNNameExtn.
            LocReg = 512

            CnfgIOPrm.BlockInitMark = MBRdRegBuf(LocReg + 0)
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(LocReg + 1)

            If (CnfgIOPrm.BlockInitMark <> &HAAAA) Then
                Return TempByte
            End If

            For Index = 0 To 43
                CnfgIOPrm.DigINParam(Index) = MBRdRegBuf(LocReg + 2 + Index)
            Next

            For Index = 0 To 39
                CnfgIOPrm.DigOUTParam(Index) = MBRdRegBuf(LocReg + 46 + Index)
            Next

            For Index = 0 To 7
                CnfgIOPrm.LEDParam(Index) = MBRdRegBuf(LocReg + 86 + Index)
            Next

            For Index = 0 To 9
                CnfgIOPrm.EMailAddress1a((2 * Index)) = MBRdRegBuf(LocReg + 94 + Index) And &HFF
                CnfgIOPrm.EMailAddress1a((2 * Index) + 1) = ((MBRdRegBuf(LocReg + 94 + Index) >> 8) And &HFF)

                ' EMailAddress1b starts at byte 1; its byte 0 is the high half of register 104.
                CnfgIOPrm.EMailAddress1b((2 * Index) + 1) = MBRdRegBuf(LocReg + 105 + Index) And &HFF
                CnfgIOPrm.EMailAddress1b((2 * Index) + 2) = ((MBRdRegBuf(LocReg + 105 + Index) >> 8) And &HFF)
            Next

            ' Register 104 straddles the two address fields, ending EMailAddress1a at byte 20 and
            ' beginning EMailAddress1b at byte 0.
            CnfgIOPrm.EMailAddress1a(20) = MBRdRegBuf(LocReg + 104) And &HFF
            CnfgIOPrm.EMailAddress1b(0) = ((MBRdRegBuf(LocReg + 104) >> 8) And &HFF)

            For Index = 0 To 7
                ' Eight registers give 16 APN bytes, low byte first.
                CnfgIOPrm.APNNameExtn((2 * Index)) = MBRdRegBuf(LocReg + 115 + Index) And &HFF
                CnfgIOPrm.APNNameExtn((2 * Index) + 1) = ((MBRdRegBuf(LocReg + 115 + Index) >> 8) And &HFF)
            Next

            TempByte = 1

            Return TempByte

        Catch ex As Exception
            If 0 Then
                MsgBox("InitSetCnfgIOPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Any exception returns 0, and fields already copied keep their new values.
            Return 0
        End Try
    End Function
    '************************************************************************************
    '   Function name: InitGetCnfgIOPrm.
    '************************************************************************************
    Private Function InitGetCnfgIOPrm() As Byte
        Dim TempWrd As UShort
        Dim TempByte, Index As Byte
        Dim LocReg As Integer

        Try
            TempByte = 0
            LocReg = 512

            MBWrRegBuf(LocReg + 0) = CnfgIOPrm.BlockInitMark
            ' The checksum register is zeroed; the computed sum is kept in ChckSumBuf(5) instead.
            MBWrRegBuf(LocReg + 1) = 0

            If (CnfgIOPrm.BlockInitMark <> &HAAAA) Then
                Return TempByte
            End If

            For Index = 0 To 43
                MBWrRegBuf(LocReg + 2 + Index) = CnfgIOPrm.DigINParam(Index)
            Next

            For Index = 0 To 39
                MBWrRegBuf(LocReg + 46 + Index) = CnfgIOPrm.DigOUTParam(Index)
            Next

            For Index = 0 To 7
                MBWrRegBuf(LocReg + 86 + Index) = CnfgIOPrm.LEDParam(Index)
            Next

            For Index = 0 To 9
                MBWrRegBuf(LocReg + 94 + Index) = CnfgIOPrm.EMailAddress1a((2 * Index)) And &HFF
                MBWrRegBuf(LocReg + 94 + Index) += (CUShort(CnfgIOPrm.EMailAddress1a((2 * Index) + 1)) << 8) And &HFF00

                MBWrRegBuf(LocReg + 105 + Index) = CnfgIOPrm.EMailAddress1b((2 * Index) + 1) And &HFF
                MBWrRegBuf(LocReg + 105 + Index) += (CUShort(CnfgIOPrm.EMailAddress1b((2 * Index) + 2)) << 8) And &HFF00
            Next

            MBWrRegBuf(LocReg + 104) = CnfgIOPrm.EMailAddress1a(20) And &HFF
            ' Rebuilds shared register 104 from EMailAddress1a byte 20 and EMailAddress1b byte 0.
            MBWrRegBuf(LocReg + 104) += (CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00

            For Index = 0 To 7
                MBWrRegBuf(LocReg + 115 + Index) = CnfgIOPrm.APNNameExtn((2 * Index)) And &HFF
                MBWrRegBuf(LocReg + 115 + Index) += (CUShort(CnfgIOPrm.APNNameExtn((2 * Index) + 1)) << 8) And &HFF00
            Next

            TempWrd = 0

            ' Registers 123 to 127 are not written by this function, so their bytes enter the sum
            ' with whatever MBWrRegBuf already holds there.
            For Index = 2 To 127
                TempWrd += MBWrRegBuf(LocReg + Index) And &HFF
                TempWrd += MBWrRegBuf(LocReg + Index) >> 8
            Next

            ' Slot 5 belongs to the I/O block at register 512.
            ChckSumBuf(5) = TempWrd

            TempByte = 1

            Return TempByte

        Catch ex As Exception
            If 0 Then
                MsgBox("InitGetCnfgIOPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


End Class
End Namespace
