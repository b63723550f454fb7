' Converts between 128-register blocks of a register image and the ConfigStrctr parameter
' structures, with two Snd parameter sets per block: block 5 holds Snd0/Snd1, block 6 holds
' Snd2/Snd3 and block 7 holds Snd4/Snd5. Each InitSet function decodes MBRdRegBuf into a
' structure, turning raw 16-bit words into signed limits and table points and splitting packed
' words into byte strings. Each InitGet function does the reverse into MBWrRegBuf and records a
' byte-sum checksum of the block in ChckSumBuf. Every block must start with the marker &HAAAA in
' register 0, and without it both directions stop early and return 0. The functions return 1 on
' success and 0 on any failure, catching every exception.
Option Strict Off
Option Explicit On

Imports System.IO.Ports
Imports System.Data.SqlClient
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decoded contents of register block 5 (registers 640 to 767). InitSetCnfgSnd01Prm fills it
    ''' from MBRdRegBuf and InitGetCnfgSnd01Prm serialises it back into MBWrRegBuf, so any edits
    ''' made between the two calls are what gets written.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Same role for block 6 (registers 768 to 895), filled by InitSetCnfgSnd23Prm and written back
    ''' by InitGetCnfgSnd23Prm.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr


    ''' <summary>
    ''' Decodes block 5 of MBRdRegBuf into CnfgSnd01Prm. Each half of the block is 63 registers: a
    ''' type, four limits, a 32-point table, an 8-register name and two 9-register strings. The Snd0
    ''' half starts at offset 2 and the Snd1 half at offset 65, so offsets 2 to 127 are consumed
    ''' exactly.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte 'Primary chamber
        Dim i As Integer
        Dim BscAdr As Integer
        Dim RetVal As Byte
        Try
            RetVal = 0
            ' Each block is 128 registers, so block 5 starts at 640. All offsets below are
            ' relative to this base and must stay below 128.
            BscAdr = 5 * 128
            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(BscAdr + 0)
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(BscAdr + 1)
            ' The marker and stored checksum are copied before this test, so on a missing marker
            ' those two fields are refreshed, every other field keeps its previous contents, and 0
            ' is returned. The stored checksum is only copied here and is never compared with
            ' anything.
            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then Return (RetVal)
            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(BscAdr + 2)
            ' Reinterprets the unsigned 16-bit register as two's complement. Flipping bit 15 and
            ' subtracting 32768 maps 65535 to 32767 - 32768 = -1 and leaves 5 as 32773 - 32768 =
            ' 5, so the result always fits in a Short.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(BscAdr + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(BscAdr + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(BscAdr + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(BscAdr + 6) Xor &H8000) - &H8000)
            ' Registers 7 to 38 hold the 32 table points, decoded with the same sign conversion.
            For i = 0 To 31
                CnfgSnd01Prm.Snd0Table(i) = CShort((MBRdRegBuf(BscAdr + 7 + i) Xor &H8000) - &H8000)
            Next
            ' Registers 39 to 46 unpack into 16 bytes, low byte first. For example, a register
            ' value of 16961 (66 * 256 + 65) gives byte 65 at the even index and 66 at the odd
            ' index. The name array must hold at least 16 bytes and the two string arrays at least
            ' 18, or the indexing throws.
            For i = 0 To 7
                CnfgSnd01Prm.Snd0NameStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 39 + i) And 255, Byte)
                CnfgSnd01Prm.Snd0NameStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 39 + i) >> 8) And 255, Byte)
            Next
            ' Nine registers, 47 to 55, give an 18-byte string, and the high-limit string follows
            ' at 56 to 64.
            For i = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 47 + i) And 255, Byte)
                CnfgSnd01Prm.Snd0LowAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 47 + i) >> 8) And 255, Byte)
            Next i
            For i = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 56 + i) And 255, Byte)
                CnfgSnd01Prm.Snd0HighAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 56 + i) >> 8) And 255, Byte)
            Next i
            ' The Snd1 half repeats the Snd0 layout shifted by 63 registers (65 = 2 + 63), ending
            ' at register 127, the last one in the block.
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(BscAdr + 65)
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(BscAdr + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(BscAdr + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(BscAdr + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(BscAdr + 69) Xor &H8000) - &H8000)
            For i = 0 To 31
                CnfgSnd01Prm.Snd1Table(i) = CShort((MBRdRegBuf(BscAdr + 70 + i) Xor &H8000) - &H8000)
            Next
            For i = 0 To 7
                CnfgSnd01Prm.Snd1NameStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 102 + i) And 255, Byte)
                CnfgSnd01Prm.Snd1NameStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 102 + i) >> 8) And 255, Byte)
            Next
            For i = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 110 + i) And 255, Byte)
                CnfgSnd01Prm.Snd1LowAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 110 + i) >> 8) And 255, Byte)
            Next
            For i = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 119 + i) And 255, Byte)
                CnfgSnd01Prm.Snd1HighAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 119 + i) >> 8) And 255, Byte)
            Next
            ' This is reached only when every field has been read; any earlier exit returns 0.
            RetVal = 1
            Return (RetVal)
        Catch ex As Exception
            ' Any exception lands here, such as an array inside the structure not being allocated
            ' or a buffer too short for the block. Fields assigned before the failure keep their
            ' new values, and the caller only sees 0.
            If (False) Then MsgBox("InitSetCnfgSnd01Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Serialises CnfgSnd01Prm into block 5 of MBWrRegBuf using the same register layout that
    ''' InitSetCnfgSnd01Prm reads, then stores a checksum of the written block in ChckSumBuf(6). A
    ''' structure decoded by InitSetCnfgSnd01Prm and passed back unchanged reproduces the original
    ''' registers from offset 2 onward.
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte 'Primary chamber

        Dim i As Integer
        Dim BscAdr As Integer
        Dim RetVal As Byte
        Dim tmpSum As UInt16

        Try
            RetVal = 0
            BscAdr = 5 * 128
            MBWrRegBuf(BscAdr + 0) = CnfgSnd01Prm.BlockInitMark
            ' Register 1 is always written as 0 here; the computed checksum goes to ChckSumBuf(6)
            ' rather than into the block itself.
            MBWrRegBuf(BscAdr + 1) = 0
            ' Without the marker, only registers 0 and 1 are written. The rest of the block keeps
            ' whatever MBWrRegBuf already held, and ChckSumBuf(6) is left unchanged.
            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then Return (RetVal)

            MBWrRegBuf(BscAdr + 2) = CnfgSnd01Prm.Snd0TypParam
            ' Masking the widened Short with &HFFFF gives its 16-bit two's-complement pattern,
            ' which undoes the read-side sign conversion: -1 becomes 65535 and 300 stays 300.
            MBWrRegBuf(BscAdr + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBWrRegBuf(BscAdr + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBWrRegBuf(BscAdr + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBWrRegBuf(BscAdr + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
            For i = 0 To 31
                MBWrRegBuf(BscAdr + 7 + i) = CUShort(CnfgSnd01Prm.Snd0Table(i) And &HFFFF)
            Next
            For i = 0 To 7
                ' Packs two bytes per register in two steps: the odd-index byte is shifted into
                ' the high byte, then the even-index byte is added as the low byte. For example,
                ' bytes 65 and 66 give 66 * 256 = 16896, then 16896 + 65 = 16961, the same value
                ' the read side splits apart. The addition cannot carry because the low byte is
                ' zero after the first step.
                MBWrRegBuf(BscAdr + 39 + i) = CType((CType(CnfgSnd01Prm.Snd0NameStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 39 + i) = CType(MBWrRegBuf(BscAdr + 39 + i) + CnfgSnd01Prm.Snd0NameStr((i * 2)), UInt16)
            Next
            For i = 0 To 8
                MBWrRegBuf(BscAdr + 47 + i) = CType((CType(CnfgSnd01Prm.Snd0LowAlrmStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 47 + i) = CType(MBWrRegBuf(BscAdr + 47 + i) + CnfgSnd01Prm.Snd0LowAlrmStr((i * 2)), UInt16)
            Next
            For i = 0 To 8
                MBWrRegBuf(BscAdr + 56 + i) = CType((CType(CnfgSnd01Prm.Snd0HighAlrmStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 56 + i) = CType(MBWrRegBuf(BscAdr + 56 + i) + CnfgSnd01Prm.Snd0HighAlrmStr((i * 2)), UInt16)
            Next
            ' The Snd1 half occupies offsets 65 to 127, mirroring the Snd0 half 63 registers
            ' earlier.
            MBWrRegBuf(BscAdr + 65) = CnfgSnd01Prm.Snd1TypParam
            MBWrRegBuf(BscAdr + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBWrRegBuf(BscAdr + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBWrRegBuf(BscAdr + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBWrRegBuf(BscAdr + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
            For i = 0 To 31
                MBWrRegBuf(BscAdr + 70 + i) = CUShort(CnfgSnd01Prm.Snd1Table(i) And &HFFFF)
            Next
            For i = 0 To 7
                MBWrRegBuf(BscAdr + 102 + i) = CType((CType(CnfgSnd01Prm.Snd1NameStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 102 + i) = CType(MBWrRegBuf(BscAdr + 102 + i) + CnfgSnd01Prm.Snd1NameStr((i * 2)), UInt16)
            Next
            For i = 0 To 8
                MBWrRegBuf(BscAdr + 110 + i) = CType((CType(CnfgSnd01Prm.Snd1LowAlrmStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 110 + i) = CType(MBWrRegBuf(BscAdr + 110 + i) + CnfgSnd01Prm.Snd1LowAlrmStr((i * 2)), UInt16)
            Next
            For i = 0 To 8
                MBWrRegBuf(BscAdr + 119 + i) = CType((CType(CnfgSnd01Prm.Snd1HighAlrmStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 119 + i) = CType(MBWrRegBuf(BscAdr + 119 + i) + CnfgSnd01Prm.Snd1HighAlrmStr((i * 2)), UInt16)
            Next
            ' The checksum is the sum of both bytes of every register from 2 to 127, leaving out
            ' the marker and the checksum register itself. It must run after all fields are
            ' written, because it reads its values back from MBWrRegBuf.
            tmpSum = 0
            For i = 2 To 127
                ' The largest possible sum is 126 registers * 510 = 64260, so the total fits in a
                ' UInt16 and the conversion cannot overflow.
                tmpSum = CType((tmpSum + (MBWrRegBuf(BscAdr + i) And 255) + CType(MBWrRegBuf(BscAdr + i) >> 8, UInt16)), UInt16)
            Next
            ' Slot 6 belongs to block 5, and InitGetCnfgSnd23Prm uses slot 7 for block 6, so the
            ' slot is the block index plus one.
            ChckSumBuf(6) = tmpSum
            RetVal = 1
            Return (RetVal)
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgSnd01Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Decodes block 6 into CnfgSnd23Prm with the same offsets as InitSetCnfgSnd01Prm: Snd2
    ''' occupies offsets 2 to 64 and Snd3 offsets 65 to 127. The same marker check, sign conversion
    ''' and byte unpacking apply, and it returns 1 only when every field was read.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte 'Actual chamber
        Dim i As Integer
        Dim BscAdr As Integer
        Dim RetVal As Byte
        Try
            RetVal = 0
            ' Block 6 base: 6 * 128 = 768.
            BscAdr = 6 * 128
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(BscAdr + 0)
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(BscAdr + 1)
            ' On a missing marker, only BlockInitMark and BlockChckSum are updated and 0 is
            ' returned.
            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then Return (RetVal)
            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(BscAdr + 2)
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(BscAdr + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(BscAdr + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(BscAdr + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(BscAdr + 6) Xor &H8000) - &H8000)
            For i = 0 To 31
                CnfgSnd23Prm.Snd2Table(i) = CShort((MBRdRegBuf(BscAdr + 7 + i) Xor &H8000) - &H8000)
            Next
            For i = 0 To 7
                CnfgSnd23Prm.Snd2NameStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 39 + i) And 255, Byte)
                CnfgSnd23Prm.Snd2NameStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 39 + i) >> 8) And 255, Byte)
            Next
            For i = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 47 + i) And 255, Byte)
                CnfgSnd23Prm.Snd2LowAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 47 + i) >> 8) And 255, Byte)
            Next i
            For i = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 56 + i) And 255, Byte)
                CnfgSnd23Prm.Snd2HighAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 56 + i) >> 8) And 255, Byte)
            Next i
            ' The Snd3 half starts at offset 65, 63 registers after Snd2's type register.
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(BscAdr + 65)
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(BscAdr + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(BscAdr + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(BscAdr + 68) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(BscAdr + 69) Xor &H8000) - &H8000)
            For i = 0 To 31
                CnfgSnd23Prm.Snd3Table(i) = CShort((MBRdRegBuf(BscAdr + 70 + i) Xor &H8000) - &H8000)
            Next
            For i = 0 To 7
                CnfgSnd23Prm.Snd3NameStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 102 + i) And 255, Byte)
                CnfgSnd23Prm.Snd3NameStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 102 + i) >> 8) And 255, Byte)
            Next
            For i = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 110 + i) And 255, Byte)
                CnfgSnd23Prm.Snd3LowAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 110 + i) >> 8) And 255, Byte)
            Next
            For i = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 119 + i) And 255, Byte)
                CnfgSnd23Prm.Snd3HighAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 119 + i) >> 8) And 255, Byte)
            Next
            RetVal = 1
            Return (RetVal)
        Catch ex As Exception
            ' Any exception during decoding returns 0, possibly after part of CnfgSnd23Prm has
            ' already been overwritten.
            If (False) Then MsgBox("InitSetCnfgSnd23Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Writes CnfgSnd23Prm into block 6 of MBWrRegBuf in the layout InitSetCnfgSnd23Prm reads, then
    ''' records the block checksum in ChckSumBuf(7).
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte 'Actual chamber
        Dim i As Integer
        Dim BscAdr As Integer
        Dim RetVal As Byte
        Dim tmpSum As UInt16

        Try
            RetVal = 0
            BscAdr = 6 * 128
            MBWrRegBuf(BscAdr + 0) = CnfgSnd23Prm.BlockInitMark
            MBWrRegBuf(BscAdr + 1) = 0
            ' A missing marker leaves offsets 2 to 127 and ChckSumBuf(7) untouched and returns 0.
            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then Return (RetVal)

            MBWrRegBuf(BscAdr + 2) = CnfgSnd23Prm.Snd2TypParam
            MBWrRegBuf(BscAdr + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBWrRegBuf(BscAdr + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBWrRegBuf(BscAdr + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBWrRegBuf(BscAdr + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
            For i = 0 To 31
                MBWrRegBuf(BscAdr + 7 + i) = CUShort(CnfgSnd23Prm.Snd2Table(i) And &HFFFF)
            Next
            For i = 0 To 7
                MBWrRegBuf(BscAdr + 39 + i) = CType((CType(CnfgSnd23Prm.Snd2NameStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 39 + i) = CType(MBWrRegBuf(BscAdr + 39 + i) + CnfgSnd23Prm.Snd2NameStr((i * 2)), UInt16)
            Next
            For i = 0 To 8
                MBWrRegBuf(BscAdr + 47 + i) = CType((CType(CnfgSnd23Prm.Snd2LowAlrmStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 47 + i) = CType(MBWrRegBuf(BscAdr + 47 + i) + CnfgSnd23Prm.Snd2LowAlrmStr((i * 2)), UInt16)
            Next
            For i = 0 To 8
                MBWrRegBuf(BscAdr + 56 + i) = CType((CType(CnfgSnd23Prm.Snd2HighAlrmStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 56 + i) = CType(MBWrRegBuf(BscAdr + 56 + i) + CnfgSnd23Prm.Snd2HighAlrmStr((i * 2)), UInt16)
            Next
            MBWrRegBuf(BscAdr + 65) = CnfgSnd23Prm.Snd3TypParam
            MBWrRegBuf(BscAdr + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBWrRegBuf(BscAdr + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBWrRegBuf(BscAdr + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBWrRegBuf(BscAdr + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
            For i = 0 To 31
                MBWrRegBuf(BscAdr + 70 + i) = CUShort(CnfgSnd23Prm.Snd3Table(i) And &HFFFF)
            Next
            For i = 0 To 7
                MBWrRegBuf(BscAdr + 102 + i) = CType((CType(CnfgSnd23Prm.Snd3NameStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 102 + i) = CType(MBWrRegBuf(BscAdr + 102 + i) + CnfgSnd23Prm.Snd3NameStr((i * 2)), UInt16)
            Next
            For i = 0 To 8
                MBWrRegBuf(BscAdr + 110 + i) = CType((CType(CnfgSnd23Prm.Snd3LowAlrmStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 110 + i) = CType(MBWrRegBuf(BscAdr + 110 + i) + CnfgSnd23Prm.Snd3LowAlrmStr((i * 2)), UInt16)
            Next
            For i = 0 To 8
                MBWrRegBuf(BscAdr + 119 + i) = CType((CType(CnfgSnd23Prm.Snd3HighAlrmStr((i * 2) + 1), UInt16) << 8) And 65280, UInt16)
                MBWrRegBuf(BscAdr + 119 + i) = CType(MBWrRegBuf(BscAdr + 119 + i) + CnfgSnd23Prm.Snd3HighAlrmStr((i * 2)), UInt16)
            Next
            tmpSum = 0
            ' Uses the same byte sum as block 5 over offsets 2 to 127; it is bounded by 64260, so
            ' it fits in the UInt16.
            For i = 2 To 127
                tmpSum = CType((tmpSum + (MBWrRegBuf(BscAdr + i) And 255) + CType(MBWrRegBuf(BscAdr + i) >> 8, UInt16)), UInt16)
            Next
            ChckSumBuf(7) = tmpSum
            RetVal = 1
            Return (RetVal)
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgSnd23Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Decodes block 7 (registers 896 to 1023) into CnfgSnd45Prm with the shared layout: Snd4 at
    ''' offsets 2 to 64 and Snd5 at offsets 65 to 127.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte 'Programmable
        Dim i As Integer
        Dim BscAdr As Integer
        Dim RetVal As Byte
        Try
            RetVal = 0
            ' Block 7 base: 7 * 128 = 896.
            BscAdr = 7 * 128
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(BscAdr + 0)
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(BscAdr + 1)
            ' Without the marker, the function returns 0 after refreshing only the marker and
            ' checksum fields.
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then Return (RetVal)
            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(BscAdr + 2)
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(BscAdr + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(BscAdr + 4) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(BscAdr + 5) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(BscAdr + 6) Xor &H8000) - &H8000)
            For i = 0 To 31
                CnfgSnd45Prm.Snd4Table(i) = CShort((MBRdRegBuf(BscAdr + 7 + i) Xor &H8000) - &H8000)
            Next
            For i = 0 To 7
                CnfgSnd45Prm.Snd4NameStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 39 + i) And 255, Byte)
                CnfgSnd45Prm.Snd4NameStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 39 + i) >> 8) And 255, Byte)
            Next
            For i = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 47 + i) And 255, Byte)
                CnfgSnd45Prm.Snd4LowAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 47 + i) >> 8) And 255, Byte)
            Next i
            For i = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 56 + i) And 255, Byte)
                CnfgSnd45Prm.Snd4HighAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 56 + i) >> 8) And 255, Byte)
            Next i
            ' The Snd5 parameters start at offset 65 and complete the block at offset 127.
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(BscAdr + 65)
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(BscAdr + 66) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(BscAdr + 67) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(BscAdr + 68) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(BscAdr + 69) Xor &H8000) - &H8000)
            For i = 0 To 31
                CnfgSnd45Prm.Snd5Table(i) = CShort((MBRdRegBuf(BscAdr + 70 + i) Xor &H8000) - &H8000)
            Next
            For i = 0 To 7
                CnfgSnd45Prm.Snd5NameStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 102 + i) And 255, Byte)
                CnfgSnd45Prm.Snd5NameStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 102 + i) >> 8) And 255, Byte)
            Next
            For i = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 110 + i) And 255, Byte)
                CnfgSnd45Prm.Snd5LowAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 110 + i) >> 8) And 255, Byte)
            Next
            For i = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr((i * 2)) = CType(MBRdRegBuf(BscAdr + 119 + i) And 255, Byte)
                CnfgSnd45Prm.Snd5HighAlrmStr((i * 2) + 1) = CType((MBRdRegBuf(BscAdr + 119 + i) >> 8) And 255, Byte)
            Next
            RetVal = 1
            Return (RetVal)
        Catch ex As Exception
            If (False) Then MsgBox("InitSetCnfgSnd45Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Failures of any kind return 0, and fields assigned before the exception keep their
            ' new values.
            Return (0)
        End Try
    End Function

End Class
End Namespace
