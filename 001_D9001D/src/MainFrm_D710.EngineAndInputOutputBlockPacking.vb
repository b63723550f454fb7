' Moves configuration blocks between the form's configuration structures and the shared register
' buffers, one 128-register block at a time: engine parameters from register 256, extra parameters
' from 384, I/O parameters from 512 and sensor 0/1 parameters from 640. Each InitSet method copies
' from MBVariable.MBRdRegBuf into a structure, and each InitGet method packs a structure into
' MBVariable.MBWrRegBuf and stores a byte-sum checksum in ChckSumBuf. Every block starts with a
' mark register and a checksum register; a block whose mark is not 43690 is left unread or
' unpacked past register 1, and the method returns 0. Text fields are packed two bytes per
' register, low byte first, and two byte arrays can share one register.
Option Strict Off
Option Explicit On

Imports AquaGauge
Imports System.Array
Imports System.Math
Imports System.Decimal


Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits Form

    ''' <summary>
    ''' Sensor 0 and sensor 1 settings, filled from register block 640 by InitSetCnfgSnd01Prm; no
    ''' method here packs it back into the write buffer.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr


    ''' <summary>
    ''' Returns 1 after filling CnfgEngPrm from registers 256–383, or 0 when the mark is wrong or
    ''' any read throws. Layout by offset: 0 mark, 1 checksum, 2–17 DRegParam, 18–119 SRegParam,
    ''' 120–127 BitParam, so the 128 registers are used exactly.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        Dim ii As Integer
        Dim MMBPtr As Integer

        Try
            InitSetCnfgEngPrm = 0
            MMBPtr = 256

            CnfgEngPrm.BlockInitMark = MBVariable.MBRdRegBuf(MMBPtr)
            ' The stored checksum is only copied into the structure; nothing here compares it with
            ' the register contents.
            CnfgEngPrm.BlockChckSum = MBVariable.MBRdRegBuf(MMBPtr + 1)

            ' The mark and checksum are already copied before this exit, so a rejected block still
            ' overwrites those two structure fields while leaving the parameter arrays untouched.
            If (CnfgEngPrm.BlockInitMark <> 43690) Then Exit Function

            For ii = 0 To 15
                CnfgEngPrm.DRegParam(ii) = MBVariable.MBRdRegBuf(MMBPtr + 2 + ii)
            Next

            For ii = 0 To 101
                CnfgEngPrm.SRegParam(ii) = MBVariable.MBRdRegBuf(MMBPtr + 18 + ii)
            Next

            For ii = 0 To 7
                CnfgEngPrm.BitParam(ii) = MBVariable.MBRdRegBuf(MMBPtr + 120 + ii)
            Next

            InitSetCnfgEngPrm = 1
        Catch ex As Exception
            InitSetCnfgEngPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Mirror of InitSetCnfgEngPrm: writes CnfgEngPrm into MBWrRegBuf at the same offsets, then
    ''' computes the block checksum. Register 1 is always written as 0; the computed sum goes to
    ''' ChckSumBuf(3) rather than into the block.
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        Dim ii As Integer
        Dim MMBPtr As Integer
        Dim TmpCheckSum As UShort

        Try
            InitGetCnfgEngPrm = 0
            MMBPtr = 256

            MBVariable.MBWrRegBuf(MMBPtr) = CnfgEngPrm.BlockInitMark
            MBVariable.MBWrRegBuf(MMBPtr + 1) = 0

            ' The mark is written first so a block with a wrong mark still goes out with its mark
            ' register, but nothing else after register 1 is touched.
            If (CnfgEngPrm.BlockInitMark <> 43690) Then Exit Function

            For ii = 0 To 15
                MBVariable.MBWrRegBuf(MMBPtr + 2 + ii) = CnfgEngPrm.DRegParam(ii)
            Next

            For ii = 0 To 101
                MBVariable.MBWrRegBuf(MMBPtr + 18 + ii) = CnfgEngPrm.SRegParam(ii)
            Next

            For ii = 0 To 7
                MBVariable.MBWrRegBuf(MMBPtr + 120 + ii) = CnfgEngPrm.BitParam(ii)
            Next

            ' Sums the low and high byte of each register from offset 2 to 127. The maximum is 126
            ' registers × (255 + 255) = 64260, which fits in a UShort, so the sum cannot overflow.
            TmpCheckSum = 0
            For ii = 2 To 127
                TmpCheckSum = TmpCheckSum + (MBVariable.MBWrRegBuf(MMBPtr + ii) And &HFF) + (MBVariable.MBWrRegBuf(MMBPtr + ii) >> 8)
            Next
            ChckSumBuf(3) = TmpCheckSum

            InitGetCnfgEngPrm = 1
        Catch ex As Exception
            InitGetCnfgEngPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Fills CnfgExtrPrm from registers 384–511. Layout: 2–17 eight 32-bit DRegParam values, 18–77
    ''' SRegParam, 78–119 four 21-byte text arrays, 120–127 BitParam.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        Dim ii As Integer
        Dim MMBPtr As Integer

        Try
            InitSetCnfgExtrPrm = 0
            MMBPtr = 384

            CnfgExtrPrm.BlockInitMark = MBVariable.MBRdRegBuf(MMBPtr)
            CnfgExtrPrm.BlockChckSum = MBVariable.MBRdRegBuf(MMBPtr + 1)

            If (CnfgExtrPrm.BlockInitMark <> 43690) Then Exit Function

            ' Each 32-bit value takes two registers, high word first: registers 0x0001 and 0x0002
            ' give 1 × 65536 + 2 = 65538.
            For ii = 0 To 7
                CnfgExtrPrm.DRegParam(ii) = (MBVariable.MBRdRegBuf(MMBPtr + 2 + ii * 2) * 65536UI) + MBVariable.MBRdRegBuf(MMBPtr + 3 + ii * 2)
            Next

            For ii = 0 To 59
                CnfgExtrPrm.SRegParam(ii) = MBVariable.MBRdRegBuf(MMBPtr + 18 + ii)
            Next

            ' Two 21-byte arrays (a and b) fill 21 registers per address: 78–87 hold 2a bytes
            ' 0–19, 88 holds 2a byte 20 in its low byte and 2b byte 0 in its high byte, and 89–98
            ' hold 2b bytes 1–20. Addresses 3a/3b follow the same pattern in 99–119, sharing
            ' register 109. This is why the b indices are offset by one.
            For ii = 0 To 9
                CnfgExtrPrm.EMailAddress2a(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 78 + ii) And &HFF)
                CnfgExtrPrm.EMailAddress2a(2 * ii + 1) = ((MBVariable.MBRdRegBuf(MMBPtr + 78 + ii) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress2b(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 89 + ii) And &HFF)
                CnfgExtrPrm.EMailAddress2b(2 * ii + 2) = ((MBVariable.MBRdRegBuf(MMBPtr + 89 + ii) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3a(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 99 + ii) And &HFF)
                CnfgExtrPrm.EMailAddress3a(2 * ii + 1) = ((MBVariable.MBRdRegBuf(MMBPtr + 99 + ii) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3b(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 110 + ii) And &HFF)
                CnfgExtrPrm.EMailAddress3b(2 * ii + 2) = ((MBVariable.MBRdRegBuf(MMBPtr + 110 + ii) >> 8) And &HFF)
            Next
            ' The shared registers are handled outside the loop because they straddle the end of
            ' the a array and the start of the b array.
            CnfgExtrPrm.EMailAddress2a(20) = (MBVariable.MBRdRegBuf(MMBPtr + 88) And &HFF)
            CnfgExtrPrm.EMailAddress2b(0) = ((MBVariable.MBRdRegBuf(MMBPtr + 88) >> 8) And &HFF)
            CnfgExtrPrm.EMailAddress3a(20) = (MBVariable.MBRdRegBuf(MMBPtr + 109) And &HFF)
            CnfgExtrPrm.EMailAddress3b(0) = ((MBVariable.MBRdRegBuf(MMBPtr + 109) >> 8) And &HFF)

            For ii = 0 To 7
                CnfgExtrPrm.BitParam(ii) = MBVariable.MBRdRegBuf(MMBPtr + 120 + ii)
            Next

            InitSetCnfgExtrPrm = 1
        Catch ex As Exception
            InitSetCnfgExtrPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgExtrPrm into MBWrRegBuf at register 384 with the layout InitSetCnfgExtrPrm reads,
    ''' and stores the byte-sum checksum of offsets 2–127 in ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        Dim ii As Integer
        Dim MMBPtr As Integer
        Dim TmpCheckSum As UShort

        Try
            InitGetCnfgExtrPrm = 0
            MMBPtr = 384

            MBVariable.MBWrRegBuf(MMBPtr) = CnfgExtrPrm.BlockInitMark
            MBVariable.MBWrRegBuf(MMBPtr + 1) = 0

            If (CnfgExtrPrm.BlockInitMark <> 43690) Then Exit Function

            For ii = 0 To 7
                ' Splits each 32-bit value back into a high-word register followed by a low-word
                ' register, matching the read side: 65538 becomes 0x0001 then 0x0002.
                MBVariable.MBWrRegBuf(MMBPtr + 2 + ii * 2) = CUShort((CnfgExtrPrm.DRegParam(ii) >> 16) And &HFFFF)
                MBVariable.MBWrRegBuf(MMBPtr + 3 + ii * 2) = CUShort(CnfgExtrPrm.DRegParam(ii) And &HFFFF)
            Next

            For ii = 0 To 59
                MBVariable.MBWrRegBuf(MMBPtr + 18 + ii) = CnfgExtrPrm.SRegParam(ii)
            Next

            For ii = 0 To 9
                ' Each register is built in two steps: the low byte is assigned, and then the high
                ' byte is shifted up by 8, masked to 0xFF00 and added. Because the low part is
                ' masked to 0xFF, adding the two parts cannot carry into each other.
                MBVariable.MBWrRegBuf(MMBPtr + 78 + ii) = (CnfgExtrPrm.EMailAddress2a(2 * ii) And &HFF)
                MBVariable.MBWrRegBuf(MMBPtr + 78 + ii) = MBVariable.MBWrRegBuf(MMBPtr + 78 + ii) + ((CUShort(CnfgExtrPrm.EMailAddress2a(2 * ii + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(MMBPtr + 89 + ii) = (CnfgExtrPrm.EMailAddress2b(2 * ii + 1) And &HFF)
                MBVariable.MBWrRegBuf(MMBPtr + 89 + ii) = MBVariable.MBWrRegBuf(MMBPtr + 89 + ii) + ((CUShort(CnfgExtrPrm.EMailAddress2b(2 * ii + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(MMBPtr + 99 + ii) = (CnfgExtrPrm.EMailAddress3a(2 * ii) And &HFF)
                MBVariable.MBWrRegBuf(MMBPtr + 99 + ii) = MBVariable.MBWrRegBuf(MMBPtr + 99 + ii) + ((CUShort(CnfgExtrPrm.EMailAddress3a(2 * ii + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(MMBPtr + 110 + ii) = (CnfgExtrPrm.EMailAddress3b(2 * ii + 1) And &HFF)
                MBVariable.MBWrRegBuf(MMBPtr + 110 + ii) = MBVariable.MBWrRegBuf(MMBPtr + 110 + ii) + ((CUShort(CnfgExtrPrm.EMailAddress3b(2 * ii + 2)) << 8) And &HFF00)
            Next
            ' The shared registers 88 and 109 pack the last byte of an a array with the first byte
            ' of the matching b array, as on the read side.
            MBVariable.MBWrRegBuf(MMBPtr + 88) = (CnfgExtrPrm.EMailAddress2a(20) And &HFF)
            MBVariable.MBWrRegBuf(MMBPtr + 88) = MBVariable.MBWrRegBuf(MMBPtr + 88) + ((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(MMBPtr + 109) = (CnfgExtrPrm.EMailAddress3a(20) And &HFF)
            MBVariable.MBWrRegBuf(MMBPtr + 109) = MBVariable.MBWrRegBuf(MMBPtr + 109) + ((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00)

            For ii = 0 To 7
                MBVariable.MBWrRegBuf(MMBPtr + 120 + ii) = CnfgExtrPrm.BitParam(ii)
            Next

            TmpCheckSum = 0
            For ii = 2 To 127
                TmpCheckSum = TmpCheckSum + (MBVariable.MBWrRegBuf(MMBPtr + ii) And &HFF) + (MBVariable.MBWrRegBuf(MMBPtr + ii) >> 8)
            Next
            ChckSumBuf(4) = TmpCheckSum

            InitGetCnfgExtrPrm = 1
        Catch ex As Exception
            InitGetCnfgExtrPrm = 0
        End Try
    End Function


    ''' <summary>
    ''' Fills CnfgIOPrm from registers 512–639. Layout: 2–45 DigINParam (44), 46–85 DigOUTParam
    ''' (40), 86–93 LEDParam (8), 94–114 two 21-byte address arrays sharing register 104, and
    ''' 115–122 sixteen APNNameExtn bytes. Offsets 123–127 are not read.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        Dim ii As Integer
        Dim MMBPtr As Integer

        Try
            InitSetCnfgIOPrm = 0
            MMBPtr = 512

            CnfgIOPrm.BlockInitMark = MBVariable.MBRdRegBuf(MMBPtr)
            CnfgIOPrm.BlockChckSum = MBVariable.MBRdRegBuf(MMBPtr + 1)

            If (CnfgIOPrm.BlockInitMark <> 43690) Then Exit Function

            For ii = 0 To 43
                CnfgIOPrm.DigINParam(ii) = MBVariable.MBRdRegBuf(MMBPtr + 2 + ii)
            Next

            For ii = 0 To 39
                CnfgIOPrm.DigOUTParam(ii) = MBVariable.MBRdRegBuf(MMBPtr + 46 + ii)
            Next

            For ii = 0 To 7
                CnfgIOPrm.LEDParam(ii) = MBVariable.MBRdRegBuf(MMBPtr + 86 + ii)
            Next

            For ii = 0 To 9
                CnfgIOPrm.EMailAddress1a(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 94 + ii) And &HFF)
                CnfgIOPrm.EMailAddress1a(2 * ii + 1) = ((MBVariable.MBRdRegBuf(MMBPtr + 94 + ii) >> 8) And &HFF)
                CnfgIOPrm.EMailAddress1b(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 105 + ii) And &HFF)
                ' The high byte is taken with a plain shift and no mask; for a 16-bit register
                ' value, the result is already 0–255.
                CnfgIOPrm.EMailAddress1b(2 * ii + 2) = (MBVariable.MBRdRegBuf(MMBPtr + 105 + ii) >> 8)
            Next
            ' Register 104 carries 1a byte 20 (low) and 1b byte 0 (high), so 1b bytes 1–20 sit in
            ' 105–114.
            CnfgIOPrm.EMailAddress1a(20) = ((MBVariable.MBRdRegBuf(MMBPtr + 104) And &HFF))
            CnfgIOPrm.EMailAddress1b(0) = (MBVariable.MBRdRegBuf(MMBPtr + 104) >> 8)

            For ii = 0 To 7
                CnfgIOPrm.APNNameExtn(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 115 + ii) And &HFF)
                CnfgIOPrm.APNNameExtn(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 115 + ii) >> 8)
            Next

            InitSetCnfgIOPrm = 1
        Catch ex As Exception
            InitSetCnfgIOPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgIOPrm into MBWrRegBuf with the layout read by InitSetCnfgIOPrm, and stores the
    ''' checksum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte
        Dim ii As Integer
        Dim MMBPtr As Integer
        Dim TmpCheckSum As UShort

        Try
            InitGetCnfgIOPrm = 0
            MMBPtr = 512

            MBVariable.MBWrRegBuf(MMBPtr) = CnfgIOPrm.BlockInitMark
            MBVariable.MBWrRegBuf(MMBPtr + 1) = 0

            If (CnfgIOPrm.BlockInitMark <> 43690) Then Exit Function

            For ii = 0 To 43
                MBVariable.MBWrRegBuf(MMBPtr + 2 + ii) = CnfgIOPrm.DigINParam(ii)
            Next

            For ii = 0 To 39
                MBVariable.MBWrRegBuf(MMBPtr + 46 + ii) = CnfgIOPrm.DigOUTParam(ii)
            Next

            For ii = 0 To 7
                MBVariable.MBWrRegBuf(MMBPtr + 86 + ii) = CnfgIOPrm.LEDParam(ii)
            Next

            For ii = 0 To 9
                MBVariable.MBWrRegBuf(MMBPtr + 94 + ii) = (CnfgIOPrm.EMailAddress1a(2 * ii) And &HFF)
                MBVariable.MBWrRegBuf(MMBPtr + 94 + ii) = MBVariable.MBWrRegBuf(MMBPtr + 94 + ii) + ((CUShort(CnfgIOPrm.EMailAddress1a(2 * ii + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(MMBPtr + 105 + ii) = (CnfgIOPrm.EMailAddress1b(2 * ii + 1) And &HFF)
                MBVariable.MBWrRegBuf(MMBPtr + 105 + ii) = MBVariable.MBWrRegBuf(MMBPtr + 105 + ii) + ((CUShort(CnfgIOPrm.EMailAddress1b(2 * ii + 2)) << 8) And &HFF00)
            Next
            MBVariable.MBWrRegBuf(MMBPtr + 104) = (CnfgIOPrm.EMailAddress1a(20) And &HFF)
            MBVariable.MBWrRegBuf(MMBPtr + 104) = MBVariable.MBWrRegBuf(MMBPtr + 104) + ((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00)

            For ii = 0 To 7
                MBVariable.MBWrRegBuf(MMBPtr + 115 + ii) = (CnfgIOPrm.APNNameExtn(2 * ii) And &HFF)
                MBVariable.MBWrRegBuf(MMBPtr + 115 + ii) = MBVariable.MBWrRegBuf(MMBPtr + 115 + ii) + ((CUShort(CnfgIOPrm.APNNameExtn(2 * ii + 1)) << 8) And &HFF00)
            Next

            ' The checksum still runs to offset 127, so offsets 123–127 count with whatever the
            ' write buffer already holds there.
            TmpCheckSum = 0
            For ii = 2 To 127
                TmpCheckSum = TmpCheckSum + (MBVariable.MBWrRegBuf(MMBPtr + ii) And &HFF) + (MBVariable.MBWrRegBuf(MMBPtr + ii) >> 8)
            Next
            ChckSumBuf(5) = TmpCheckSum

            InitGetCnfgIOPrm = 1
        Catch ex As Exception
            InitGetCnfgIOPrm = 0
        End Try
    End Function

    ''' <summary>
    ''' Fills CnfgSnd01Prm from registers 640–767 as two 63-register sensor records: sensor 0 at
    ''' offsets 2–64 and sensor 1 at 65–127. Each record holds a type, four limits, a 32-entry
    ''' table, a 16-byte name and two 18-byte alarm texts.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte
        Dim ii As Integer
        Dim MMBPtr As Integer

        Try
            InitSetCnfgSnd01Prm = 0
            MMBPtr = 640

            CnfgSnd01Prm.BlockInitMark = MBVariable.MBRdRegBuf(MMBPtr)
            CnfgSnd01Prm.BlockChckSum = MBVariable.MBRdRegBuf(MMBPtr + 1)

            If (CnfgSnd01Prm.BlockInitMark <> 43690) Then Exit Function

            CnfgSnd01Prm.Snd0TypParam = MBVariable.MBRdRegBuf(MMBPtr + 2)
            ' Reinterprets the unsigned register as a signed 16-bit value: 0x0005 gives 0x8005 −
            ' 0x8000 = 5, and 0xFFFF gives 0x7FFF − 0x8000 = −1.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBVariable.MBRdRegBuf(MMBPtr + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBVariable.MBRdRegBuf(MMBPtr + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBVariable.MBRdRegBuf(MMBPtr + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBVariable.MBRdRegBuf(MMBPtr + 6) Xor &H8000) - &H8000)

            ' The 32 signed table entries occupy offsets 7–38, and the same conversion is applied
            ' to each one.
            For ii = 0 To 31
                CnfgSnd01Prm.Snd0Table(ii) = CShort((MBVariable.MBRdRegBuf(MMBPtr + 7 + ii) Xor &H8000) - &H8000)
            Next

            ' The name uses 8 registers (39–46), unpacked low byte first, so 16 bytes in all.
            For ii = 0 To 7
                CnfgSnd01Prm.Snd0NameStr(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 39 + ii) And &HFF)
                CnfgSnd01Prm.Snd0NameStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 39 + ii) >> 8)
            Next

            ' The low and high alarm texts each take 9 registers (47–55 and 56–64), giving 18
            ' bytes apiece.
            For ii = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 47 + ii) And &HFF)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 47 + ii) >> 8)
            Next

            For ii = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 56 + ii) And &HFF)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 56 + ii) >> 8)
            Next

            ' The sensor 1 record repeats sensor 0's layout shifted by 63 registers: type at 65,
            ' limits 66–69, table 70–101, name 102–109, and alarm texts 110–118 and 119–127.
            CnfgSnd01Prm.Snd1TypParam = MBVariable.MBRdRegBuf(MMBPtr + 65)
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBVariable.MBRdRegBuf(MMBPtr + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBVariable.MBRdRegBuf(MMBPtr + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBVariable.MBRdRegBuf(MMBPtr + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBVariable.MBRdRegBuf(MMBPtr + 69) Xor &H8000) - &H8000)

            For ii = 0 To 31
                CnfgSnd01Prm.Snd1Table(ii) = CShort((MBVariable.MBRdRegBuf(MMBPtr + 70 + ii) Xor &H8000) - &H8000)
            Next

            For ii = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 102 + ii) And &HFF)
                CnfgSnd01Prm.Snd1NameStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 102 + ii) >> 8)
            Next

            For ii = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 110 + ii) And &HFF)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 110 + ii) >> 8)
            Next

            For ii = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * ii) = (MBVariable.MBRdRegBuf(MMBPtr + 119 + ii) And &HFF)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(MMBPtr + 119 + ii) >> 8)
            Next

            InitSetCnfgSnd01Prm = 1
        Catch ex As Exception
            InitSetCnfgSnd01Prm = 0
        End Try
    End Function

End Class
End Namespace
