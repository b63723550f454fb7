' Moves three 128-register configuration blocks between the MBVariable register buffers and the
' form's configuration structures: the I/O block at 512, the sensor 0/1 block at 640 and the
' sensor 2/3 block at 768. InitSet functions unpack the read buffer into CnfgSnd01Prm or
' CnfgSnd23Prm. InitGet functions pack CnfgIOPrm, CnfgSnd01Prm or CnfgSnd23Prm into the write
' buffer at the same offsets, so a Set followed by a Get reproduces a sensor block. Each function
' goes on only when register 0 of its block is &HAAAA, and returns 1 on success or 0 otherwise.
' Each InitGet also puts a byte sum of offsets 2 to 127 into its own ChckSumBuf slot.
Imports Microsoft.Win32
Imports System.IO.Ports
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits Form

#Region "Load/initialize/get/set configuration parameters"

    ''' <summary>
    ''' Filled by InitSetCnfgSnd01Prm from the read buffer and read back by InitGetCnfgSnd01Prm, so
    ''' edits made between those two calls are what reach the write buffer.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Same role for sensors 2 and 3 at block 768, shared between InitSetCnfgSnd23Prm and
    ''' InitGetCnfgSnd23Prm.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr

    Private Function InitGetCnfgIOPrm() As Byte

        Try
            Dim I01 As Integer
            Dim I02 As UInt16
            Dim RetVal As Byte = 0

            Dim BLck As Integer = 512

            ' The mark and a zero checksum register are written before the mark is tested, so even
            ' a rejected block leaves its mark value in register 512 and 0 in register 513.
            MBVariable.MBWrRegBuf(BLck + 0) = CnfgIOPrm.BlockInitMark
            MBVariable.MBWrRegBuf(BLck + 1) = 0

            ' Any value other than &HAAAA returns 0 and leaves the rest of the block untouched.
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            '................ DigINParam[44] ------------> WrReg[BLck + 2 - BLck + 45]

            For I01 = 0 To 43
                MBVariable.MBWrRegBuf(BLck + 2 + I01) = CnfgIOPrm.DigINParam(I01)
            Next

            '................ DigOUTParam[40] -----------> WrReg[BLck + 46 - BLck + 85]

            For I01 = 0 To 39
                MBVariable.MBWrRegBuf(BLck + 46 + I01) = CnfgIOPrm.DigOUTParam(I01)
            Next

            '................ LEDParam[8] ---------------> WrReg[BLck + 86 - BLck + 93]

            For I01 = 0 To 7
                MBVariable.MBWrRegBuf(BLck + 86 + I01) = CnfgIOPrm.LEDParam(I01)
            Next

            '................ EMailAddress ------> WrReg[BLck + 94 - BLck + 114]

            For I01 = 0 To 9
                ' Two 21-byte arrays are laid out as one continuous byte stream, two bytes per
                ' register with the even byte low. Registers 94 to 103 take EMailAddress1a bytes 0
                ' to 19, register 104 bridges the odd byte, and registers 105 to 114 take
                ' EMailAddress1b bytes 1 to 20. For I01 = 0, register 606 gets 1a(0) low and 1a(1)
                ' high, and register 617 gets 1b(1) low and 1b(2) high.
                MBVariable.MBWrRegBuf(BLck + 94 + I01) = CnfgIOPrm.EMailAddress1a(2 * I01) And &HFF
                ' CInt widens the byte before the shift so the high byte is not lost; the +=
                ' merges it with the low byte already stored.
                MBVariable.MBWrRegBuf(BLck + 94 + I01) += (CInt(CnfgIOPrm.EMailAddress1a(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 105 + I01) = CnfgIOPrm.EMailAddress1b(2 * I01 + 1) And &HFF
                MBVariable.MBWrRegBuf(BLck + 105 + I01) += (CInt(CnfgIOPrm.EMailAddress1b(2 * I01 + 2)) << 8) And &HFF00
            Next

            ' Register 616 holds the last byte of EMailAddress1a in its low half and the first
            ' byte of EMailAddress1b in its high half, which is why the loop above reads
            ' EMailAddress1b from index 1.
            MBVariable.MBWrRegBuf(BLck + 104) = CnfgIOPrm.EMailAddress1a(20) And &HFF
            MBVariable.MBWrRegBuf(BLck + 104) += (CInt(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00

            '.... APNNameExtn[2 * 8] -----------------------> WrReg[BLck + 115 - BLck + 122]

            For I01 = 0 To 7
                ' Sixteen APNNameExtn bytes fill registers 627 to 634 in the same low-then-high
                ' order. Offsets 123 to 127 are not written by this function, yet the checksum
                ' below includes whatever they already hold.
                MBVariable.MBWrRegBuf(BLck + 115 + I01) = CnfgIOPrm.APNNameExtn(2 * I01) And &HFF
                MBVariable.MBWrRegBuf(BLck + 115 + I01) += (CInt(CnfgIOPrm.APNNameExtn(2 * I01 + 1)) << 8) And &HFF00
            Next

            '................ Calculate & Assign Check Sum ---> WrReg[BLck + 1]

            I02 = 0

            ' Adds the low and high byte of each of the 126 registers from offset 2 to 127,
            ' leaving out the mark and checksum registers. With 16-bit register values the largest
            ' possible sum is 126 × 2 × 255 = 64260, which still fits the UInt16 accumulator.
            For I01 = 2 To 127
                I02 += (MBVariable.MBWrRegBuf(BLck + I01) And &HFF) + (MBVariable.MBWrRegBuf(BLck + I01) >> 8)
            Next

            ' The sum goes to slot 5 of ChckSumBuf, while register 513 keeps the 0 written above;
            ' slots 6 and 7 belong to the two sensor blocks.
            ChckSumBuf(5) = I02

            RetVal = 1

            Return RetVal

        Catch ex As Exception
            ' Any exception, for example a parameter array shorter than the loops expect, reports
            ' the same 0 as an unmarked block and leaves the write buffer partly filled.
            Return 0
        End Try

    End Function
    '********************************************************************************

    Private Function InitSetCnfgSnd01Prm() As Byte

        ' Unpacks read registers 640 to 767 into CnfgSnd01Prm. Each sensor takes 63 registers:
        ' type, four limits, a 32-entry table, 8 name registers and 9 registers for each alarm
        ' text (1 + 4 + 32 + 8 + 9 + 9 = 63). So sensor 1 starts at offset 65 and ends at exactly
        ' 127.
        Try
            Dim I01 As Integer
            Dim RetVal As Byte = 0

            Dim BLck As Integer = 640

            ' The mark and stored checksum are copied into the structure before the mark test, so
            ' they match the buffer even when 0 is returned; the checksum is copied but not
            ' compared here.
            CnfgSnd01Prm.BlockInitMark = MBVariable.MBRdRegBuf(BLck + 0)
            CnfgSnd01Prm.BlockChckSum = MBVariable.MBRdRegBuf(BLck + 1)
            '.................... SND[0]

            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            CnfgSnd01Prm.Snd0TypParam = MBVariable.MBRdRegBuf(BLck + 2)
            ' Limits and table entries are signed values carried in unsigned registers; ToSigned16
            ' turns &HFFFE into -2.
            CnfgSnd01Prm.Snd0LowAlrmLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 3))
            CnfgSnd01Prm.Snd0LowWarnLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 4))
            CnfgSnd01Prm.Snd0HighAlrmLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 5))
            CnfgSnd01Prm.Snd0HighWarnLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 6))

            For I01 = 0 To 31
                CnfgSnd01Prm.Snd0Table(I01) = ToSigned16(MBVariable.MBRdRegBuf(BLck + 7 + I01))
            Next

            For I01 = 0 To 7
                ' Each register yields two bytes, the low half at the even index and the high half
                ' at the odd index, the reverse of the packing in InitGetCnfgSnd01Prm. Register
                ' &H3412 gives bytes &H12 then &H34. Shift binds tighter than And, so the high
                ' byte is (value >> 8) And &HFF.
                CnfgSnd01Prm.Snd0NameStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 39 + I01) And &HFF, Byte)
                CnfgSnd01Prm.Snd0NameStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 39 + I01) >> 8 And &HFF, Byte)
            Next

            ' Each alarm text takes 9 registers (18 bytes), one more register than the name.
            For I01 = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 47 + I01) And &HFF, Byte)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 47 + I01) >> 8 And &HFF, Byte)
            Next

            For I01 = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 56 + I01) And &HFF, Byte)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 56 + I01) >> 8 And &HFF, Byte)
            Next

            '.................... SND[1]

            CnfgSnd01Prm.Snd1TypParam = MBVariable.MBRdRegBuf(BLck + 65)
            ' Sensor 1 repeats sensor 0's layout shifted by 63 registers: limits at 66 to 69,
            ' table at 70 to 101, name at 102 to 109, alarm texts at 110 to 118 and 119 to 127.
            CnfgSnd01Prm.Snd1LowAlrmLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 66))
            CnfgSnd01Prm.Snd1LowWarnLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 67))
            CnfgSnd01Prm.Snd1HighAlrmLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 68))
            CnfgSnd01Prm.Snd1HighWarnLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 69))

            For I01 = 0 To 31
                CnfgSnd01Prm.Snd1Table(I01) = ToSigned16(MBVariable.MBRdRegBuf(BLck + 70 + I01))
            Next

            For I01 = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 102 + I01) And &HFF, Byte)
                CnfgSnd01Prm.Snd1NameStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 102 + I01) >> 8 And &HFF, Byte)
            Next

            For I01 = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 110 + I01) And &HFF, Byte)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 110 + I01) >> 8 And &HFF, Byte)
            Next

            For I01 = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 119 + I01) And &HFF, Byte)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 119 + I01) >> 8 And &HFF, Byte)
            Next

            RetVal = 1
            Return RetVal

        Catch ex As Exception
            Return 0
        End Try

    End Function
    '********************************************************************************

    Private Function InitGetCnfgSnd01Prm() As Byte

        ' Inverse of InitSetCnfgSnd01Prm: packs CnfgSnd01Prm into write registers 640 to 767 at
        ' the same offsets, then records the byte sum of offsets 2 to 127 in ChckSumBuf(6).
        Try
            Dim I01 As Integer
            Dim I02 As UInt16

            Dim RetVal As Byte = 0
            Dim BLck As Integer = 640

            MBVariable.MBWrRegBuf(BLck + 0) = CnfgSnd01Prm.BlockInitMark
            MBVariable.MBWrRegBuf(BLck + 1) = 0

            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            '.................... SND[0]

            MBVariable.MBWrRegBuf(BLck + 2) = CnfgSnd01Prm.Snd0TypParam
            ' ToUnsigned16 keeps the low 16 bits, so -2 is written as &HFFFE and ToSigned16 reads
            ' it back as -2.
            MBVariable.MBWrRegBuf(BLck + 3) = ToUnsigned16(CnfgSnd01Prm.Snd0LowAlrmLim)
            MBVariable.MBWrRegBuf(BLck + 4) = ToUnsigned16(CnfgSnd01Prm.Snd0LowWarnLim)
            MBVariable.MBWrRegBuf(BLck + 5) = ToUnsigned16(CnfgSnd01Prm.Snd0HighAlrmLim)
            MBVariable.MBWrRegBuf(BLck + 6) = ToUnsigned16(CnfgSnd01Prm.Snd0HighWarnLim)

            For I01 = 0 To 31
                MBVariable.MBWrRegBuf(BLck + 7 + I01) = ToUnsigned16(CnfgSnd01Prm.Snd0Table(I01))
            Next

            For I01 = 0 To 7
                ' The odd-index byte is shifted into the high half first and the even-index byte
                ' is added as the low half. Because the low 8 bits of the high part are clear, the
                ' addition cannot carry. Bytes &H12 and &H34 at indexes 0 and 1 give &H3412.
                MBVariable.MBWrRegBuf(BLck + 39 + I01) = (CInt(CnfgSnd01Prm.Snd0NameStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 39 + I01) += CnfgSnd01Prm.Snd0NameStr(2 * I01)
            Next

            For I01 = 0 To 8
                MBVariable.MBWrRegBuf(BLck + 47 + I01) = (CInt(CnfgSnd01Prm.Snd0LowAlrmStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 47 + I01) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * I01)
            Next

            For I01 = 0 To 8
                MBVariable.MBWrRegBuf(BLck + 56 + I01) = (CInt(CnfgSnd01Prm.Snd0HighAlrmStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 56 + I01) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * I01)
            Next

            '.................... SND[1]

            MBVariable.MBWrRegBuf(BLck + 65) = CnfgSnd01Prm.Snd1TypParam
            MBVariable.MBWrRegBuf(BLck + 66) = ToUnsigned16(CnfgSnd01Prm.Snd1LowAlrmLim)
            MBVariable.MBWrRegBuf(BLck + 67) = ToUnsigned16(CnfgSnd01Prm.Snd1LowWarnLim)
            MBVariable.MBWrRegBuf(BLck + 68) = ToUnsigned16(CnfgSnd01Prm.Snd1HighAlrmLim)
            MBVariable.MBWrRegBuf(BLck + 69) = ToUnsigned16(CnfgSnd01Prm.Snd1HighWarnLim)

            For I01 = 0 To 31
                MBVariable.MBWrRegBuf(BLck + 70 + I01) = ToUnsigned16(CnfgSnd01Prm.Snd1Table(I01))
            Next

            For I01 = 0 To 7
                MBVariable.MBWrRegBuf(BLck + 102 + I01) = (CInt(CnfgSnd01Prm.Snd1NameStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 102 + I01) += CnfgSnd01Prm.Snd1NameStr(2 * I01)
            Next

            For I01 = 0 To 8
                MBVariable.MBWrRegBuf(BLck + 110 + I01) = (CInt(CnfgSnd01Prm.Snd1LowAlrmStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 110 + I01) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * I01)
            Next

            For I01 = 0 To 8
                MBVariable.MBWrRegBuf(BLck + 119 + I01) = (CInt(CnfgSnd01Prm.Snd1HighAlrmStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 119 + I01) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * I01)
            Next

            '................ Calculate & Assign Check Sum ---> WrReg[BLck + 1]

            I02 = 0

            For I01 = 2 To 127
                ' Every offset from 2 to 127 was written just above, so unlike the I/O block this
                ' sum depends only on CnfgSnd01Prm.
                I02 += (MBVariable.MBWrRegBuf(BLck + I01) And &HFF) + (MBVariable.MBWrRegBuf(BLck + I01) >> 8)
            Next

            ' Slot 6 pairs with the block at 640; register 641 stays 0, and an early 0 return
            ' leaves the slot's previous value.
            ChckSumBuf(6) = I02

            RetVal = 1
            Return RetVal

        Catch ex As Exception
            Return 0
        End Try

    End Function
    '********************************************************************************

    Private Function InitSetCnfgSnd23Prm() As Byte
        ' Applies the same layout as the block at 640 to sensors 2 and 3 at read registers 768 to
        ' 895, storing into CnfgSnd23Prm.
        Try
            Dim I01 As Integer
            Dim RetVal As Byte = 0
            Dim BLck As Integer = 768

            CnfgSnd23Prm.BlockInitMark = MBVariable.MBRdRegBuf(BLck + 0)
            ' As with the block at 640, mark and checksum are copied before the mark test, and the
            ' checksum is not compared with anything.
            CnfgSnd23Prm.BlockChckSum = MBVariable.MBRdRegBuf(BLck + 1)

            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            '.................... SND[2]

            CnfgSnd23Prm.Snd2TypParam = MBVariable.MBRdRegBuf(BLck + 2)
            CnfgSnd23Prm.Snd2LowAlrmLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 3))
            CnfgSnd23Prm.Snd2LowWarnLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 4))
            CnfgSnd23Prm.Snd2HighAlrmLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 5))
            CnfgSnd23Prm.Snd2HighWarnLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 6))

            For I01 = 0 To 31
                CnfgSnd23Prm.Snd2Table(I01) = ToSigned16(MBVariable.MBRdRegBuf(BLck + 7 + I01))
            Next

            For I01 = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 39 + I01) And &HFF, Byte)
                CnfgSnd23Prm.Snd2NameStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 39 + I01) >> 8 And &HFF, Byte)
            Next

            For I01 = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 47 + I01) And &HFF, Byte)
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 47 + I01) >> 8 And &HFF, Byte)
            Next

            For I01 = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 56 + I01) And &HFF, Byte)
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 56 + I01) >> 8 And &HFF, Byte)
            Next

            '.................... SND[3]

            CnfgSnd23Prm.Snd3TypParam = MBVariable.MBRdRegBuf(BLck + 65)
            CnfgSnd23Prm.Snd3LowAlrmLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 66))
            CnfgSnd23Prm.Snd3LowWarnLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 67))
            CnfgSnd23Prm.Snd3HighAlrmLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 68))
            CnfgSnd23Prm.Snd3HighWarnLim = ToSigned16(MBVariable.MBRdRegBuf(BLck + 69))

            For I01 = 0 To 31
                CnfgSnd23Prm.Snd3Table(I01) = ToSigned16(MBVariable.MBRdRegBuf(BLck + 70 + I01))
            Next

            For I01 = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 102 + I01) And &HFF, Byte)
                CnfgSnd23Prm.Snd3NameStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 102 + I01) >> 8 And &HFF, Byte)
            Next

            For I01 = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 110 + I01) And &HFF, Byte)
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 110 + I01) >> 8 And &HFF, Byte)
            Next

            For I01 = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * I01) = CType(MBVariable.MBRdRegBuf(BLck + 119 + I01) And &HFF, Byte)
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * I01 + 1) = CType(MBVariable.MBRdRegBuf(BLck + 119 + I01) >> 8 And &HFF, Byte)
            Next

            RetVal = 1
            Return RetVal

        Catch ex As Exception
            Return 0
        End Try
    End Function
    '********************************************************************************

    Private Function InitGetCnfgSnd23Prm() As Byte

        ' Packs CnfgSnd23Prm into write registers 768 to 895 in the layout used by
        ' InitGetCnfgSnd01Prm and puts the byte sum in ChckSumBuf(7).
        Try
            Dim I01 As Integer
            Dim I02 As UInt16
            Dim RetVal As Byte = 0
            Dim BLck As Integer = 768

            ' Written ahead of the mark test, so an unmarked structure still overwrites register
            ' 768 and clears 769.
            MBVariable.MBWrRegBuf(BLck + 0) = CnfgSnd23Prm.BlockInitMark
            MBVariable.MBWrRegBuf(BLck + 1) = 0

            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            '.................... SND[2]

            MBVariable.MBWrRegBuf(BLck + 2) = CnfgSnd23Prm.Snd2TypParam
            MBVariable.MBWrRegBuf(BLck + 3) = ToUnsigned16(CnfgSnd23Prm.Snd2LowAlrmLim)
            MBVariable.MBWrRegBuf(BLck + 4) = ToUnsigned16(CnfgSnd23Prm.Snd2LowWarnLim)
            MBVariable.MBWrRegBuf(BLck + 5) = ToUnsigned16(CnfgSnd23Prm.Snd2HighAlrmLim)
            MBVariable.MBWrRegBuf(BLck + 6) = ToUnsigned16(CnfgSnd23Prm.Snd2HighWarnLim)

            For I01 = 0 To 31
                MBVariable.MBWrRegBuf(BLck + 7 + I01) = ToUnsigned16(CnfgSnd23Prm.Snd2Table(I01))
            Next

            For I01 = 0 To 7
                MBVariable.MBWrRegBuf(BLck + 39 + I01) = (CInt(CnfgSnd23Prm.Snd2NameStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 39 + I01) += CnfgSnd23Prm.Snd2NameStr(2 * I01)
            Next

            For I01 = 0 To 8
                MBVariable.MBWrRegBuf(BLck + 47 + I01) = (CInt(CnfgSnd23Prm.Snd2LowAlrmStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 47 + I01) += CnfgSnd23Prm.Snd2LowAlrmStr(2 * I01)
            Next

            For I01 = 0 To 8
                MBVariable.MBWrRegBuf(BLck + 56 + I01) = (CInt(CnfgSnd23Prm.Snd2HighAlrmStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 56 + I01) += CnfgSnd23Prm.Snd2HighAlrmStr(2 * I01)
            Next

            '.................... SND[3]

            MBVariable.MBWrRegBuf(BLck + 65) = CnfgSnd23Prm.Snd3TypParam
            MBVariable.MBWrRegBuf(BLck + 66) = ToUnsigned16(CnfgSnd23Prm.Snd3LowAlrmLim)
            MBVariable.MBWrRegBuf(BLck + 67) = ToUnsigned16(CnfgSnd23Prm.Snd3LowWarnLim)
            MBVariable.MBWrRegBuf(BLck + 68) = ToUnsigned16(CnfgSnd23Prm.Snd3HighAlrmLim)
            MBVariable.MBWrRegBuf(BLck + 69) = ToUnsigned16(CnfgSnd23Prm.Snd3HighWarnLim)

            For I01 = 0 To 31
                MBVariable.MBWrRegBuf(BLck + 70 + I01) = ToUnsigned16(CnfgSnd23Prm.Snd3Table(I01))
            Next

            For I01 = 0 To 7
                MBVariable.MBWrRegBuf(BLck + 102 + I01) = (CInt(CnfgSnd23Prm.Snd3NameStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 102 + I01) += CnfgSnd23Prm.Snd3NameStr(2 * I01)
            Next

            For I01 = 0 To 8
                MBVariable.MBWrRegBuf(BLck + 110 + I01) = (CInt(CnfgSnd23Prm.Snd3LowAlrmStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 110 + I01) += CnfgSnd23Prm.Snd3LowAlrmStr(2 * I01)
            Next

            For I01 = 0 To 8
                MBVariable.MBWrRegBuf(BLck + 119 + I01) = (CInt(CnfgSnd23Prm.Snd3HighAlrmStr(2 * I01 + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BLck + 119 + I01) += CnfgSnd23Prm.Snd3HighAlrmStr(2 * I01)
            Next

            '................ Calculate & Assign Check Sum ---> WrReg[BLck + 1]

            I02 = 0

            For I01 = 2 To 127
                I02 += (MBVariable.MBWrRegBuf(BLck + I01) And &HFF) + (MBVariable.MBWrRegBuf(BLck + I01) >> 8)
            Next

            ' Slot 7 pairs with the block at 768; an earlier 0 return leaves the previous value in
            ' this slot.
            ChckSumBuf(7) = I02
            RetVal = 1

            Return RetVal

        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Maps &amp;H0000 to &amp;H7FFF unchanged and &amp;H8000 to &amp;HFFFF onto -32768 to -1. Bits
    ''' above 16 are dropped first, the Xor flips the sign bit, and subtracting &amp;H8000 restores
    ''' it as a negative offset. So &amp;H8000 becomes 0 - 32768 = -32768, and &amp;H0005 becomes
    ''' 32773 - 32768 = 5.
    ''' </summary>
    Private Shared Function ToSigned16(ByVal Value As Integer) As Int16
        ' Reads the register's 16 bits as a two's complement value.
        Return CShort(((Value And &HFFFF) Xor &H8000) - &H8000)
    End Function

    ''' <summary>
    ''' Inverse of ToSigned16 over -32768 to 32767: -1 And &amp;HFFFF is 65535, and
    ''' ToSigned16(65535) is -1 again.
    ''' </summary>
    Private Shared Function ToUnsigned16(ByVal Value As Integer) As UInt16
        ' Keeps the 16 bits of a signed value for a register.
        Return CUShort(Value And &HFFFF)
    End Function

#End Region

End Class
End Namespace
