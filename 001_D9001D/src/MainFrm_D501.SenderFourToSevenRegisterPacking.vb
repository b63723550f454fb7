' Converts between in-memory configuration structures and 128-register blocks of 16-bit register
' buffers. The Get functions pack CnfgSnd45Prm or CnfgSnd67Prm into MBWrRegBuf and store a
' byte-sum checksum in ChckSumBuf. The Set functions unpack MBRdRegBuf into CnfgSnd67Prm or
' CnfgCommPrm, so MBRdRegBuf must hold the received registers before they run. The blocks start at
' &H380, &H400 and &H480, each &H80 apart, so offsets +0 to +127 of one block never reach the
' next. Register +0 of every block is an init mark that must equal &HAAAA before the data
' registers are used. Each function returns 1 on success and 0 on a bad mark or any exception.
Option Strict Off
Option Explicit On


Namespace D9001D
Partial Public Class MainFrm_D501
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the Snd6 and Snd7 settings that InitSetCnfgSnd67Prm fills and InitGetCnfgSnd67Prm
    ''' packs back. Its arrays must already exist with at least 32 table entries, 16 name bytes and
    ''' 18 bytes per alarm string. Otherwise the index error is caught and both functions return 0.
    ''' </summary>
    Public CnfgSnd67Prm As ConfigStrctr.Snd67PrmStrctr

    ''' <summary>
    ''' Writes the Snd4 block at +2..+64 and the Snd5 block at +65..+127, both with the same
    ''' 63-register layout. It then sums their bytes into ChckSumBuf(8).
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte

        Const CNFG_SND_45_STRT_REG As Integer = &H380

        Dim LpIntgr As Integer
        Dim RetByte As Byte
        Dim BaseAddr As Integer
        Dim ChckSum As UInt16

        Try

            RetByte = 0
            BaseAddr = CNFG_SND_45_STRT_REG

            ' The mark and a zero checksum register are written before the mark is tested. A
            ' rejected block therefore still overwrites +0 and +1, while +2..+127 and
            ' ChckSumBuf(8) keep their previous contents.
            MBWrRegBuf(BaseAddr + 0) = CnfgSnd45Prm.BlockInitMark
            MBWrRegBuf(BaseAddr + 1) = 0

            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgSnd45Prm = RetByte
                Exit Function
            End If

            MBWrRegBuf(BaseAddr + 2) = CnfgSnd45Prm.Snd4TypParam
            ' Masking to 16 bits keeps the two's complement pattern of a negative limit, so -5
            ' becomes &HFFFB (65531), which CUShort accepts. The Set functions undo this with the
            ' Xor/subtract step.
            MBWrRegBuf(BaseAddr + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)

            ' 32 table entries occupy +7..+38, one register each, masked the same way as the
            ' limits.
            For LpIntgr = 0 To 31
                MBWrRegBuf(BaseAddr + 7 + LpIntgr) = CUShort(CnfgSnd45Prm.Snd4Table(LpIntgr) And &HFFFF)
            Next LpIntgr

            For LpIntgr = 0 To 7
                ' Packs two bytes per register: the odd index goes to the high byte and the even
                ' index to the low byte. Bytes &H12 at index 0 and &H34 at index 1 give &H3412.
                ' The shift binds tighter than And, and the low byte is added afterwards into an
                ' empty low half, so it cannot carry. 16 name bytes fill +39..+46.
                MBWrRegBuf(BaseAddr + 39 + LpIntgr) = CType(CnfgSnd45Prm.Snd4NameStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 39 + LpIntgr) += CnfgSnd45Prm.Snd4NameStr(2 * LpIntgr)
            Next LpIntgr

            ' Nine registers carry 18 bytes, +47..+55, using the same byte order as the name.
            For LpIntgr = 0 To 8
                MBWrRegBuf(BaseAddr + 47 + LpIntgr) = CType(CnfgSnd45Prm.Snd4LowAlrmStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 47 + LpIntgr) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * LpIntgr)
            Next LpIntgr

            ' 18 bytes in +56..+64, which completes the 63-register Snd4 layout.
            For LpIntgr = 0 To 8
                MBWrRegBuf(BaseAddr + 56 + LpIntgr) = CType(CnfgSnd45Prm.Snd4HighAlrmStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 56 + LpIntgr) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * LpIntgr)
            Next LpIntgr

            ' Snd5 repeats the Snd4 layout shifted by 63 registers, ending exactly at +127.
            MBWrRegBuf(BaseAddr + 65) = CnfgSnd45Prm.Snd5TypParam
            MBWrRegBuf(BaseAddr + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)

            For LpIntgr = 0 To 31
                MBWrRegBuf(BaseAddr + 70 + LpIntgr) = CUShort(CnfgSnd45Prm.Snd5Table(LpIntgr) And &HFFFF)
            Next LpIntgr

            For LpIntgr = 0 To 7
                MBWrRegBuf(BaseAddr + 102 + LpIntgr) = CType(CnfgSnd45Prm.Snd5NameStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 102 + LpIntgr) += CnfgSnd45Prm.Snd5NameStr(2 * LpIntgr)
            Next LpIntgr

            For LpIntgr = 0 To 8
                MBWrRegBuf(BaseAddr + 110 + LpIntgr) = CType(CnfgSnd45Prm.Snd5LowAlrmStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 110 + LpIntgr) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * LpIntgr)
            Next LpIntgr

            For LpIntgr = 0 To 8
                MBWrRegBuf(BaseAddr + 119 + LpIntgr) = CType(CnfgSnd45Prm.Snd5HighAlrmStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 119 + LpIntgr) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * LpIntgr)
            Next LpIntgr

            ' Adds the low and high byte of every register from +2 to +127, skipping the mark and
            ' checksum registers. The worst case is 126 × 2 × 255 = 64260, which fits in UInt16,
            ' so the sum cannot overflow. A register holding &H3412 contributes &H12 + &H34 = 70.
            ChckSum = 0
            For LpIntgr = 2 To 127
                ChckSum += MBWrRegBuf(BaseAddr + LpIntgr) And &HFF
                ChckSum += CType(MBWrRegBuf(BaseAddr + LpIntgr) >> 8, UInt16)
            Next LpIntgr

            ' The sum goes to slot 8 of ChckSumBuf rather than to register +1, which stays 0. The
            ' Snd67 block uses slot 9.
            ChckSumBuf(8) = ChckSum
            RetByte = 1
            InitGetCnfgSnd45Prm = RetByte

        Catch ex As Exception
            ' The constant False keeps the message box from showing, so a failure is visible only
            ' as the 0 return. Registers written before the exception keep their new values.
            If (False) Then
                MsgBox("InitGetCnfgSnd45Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgSnd45Prm = 0
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Reverses the layout that InitGetCnfgSnd67Prm writes, reading the &amp;H400 block of
    ''' MBRdRegBuf into CnfgSnd67Prm at the same offsets.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte

        Const CNFG_SND_67_STRT_REG As Integer = &H400

        Dim LpIntgr As Integer
        Dim RetByte As Byte
        Dim BaseAddr As Integer

        Try

            RetByte = 0
            BaseAddr = CNFG_SND_67_STRT_REG

            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(BaseAddr + 0)
            ' The checksum word is copied as received; this method does not compare it against the
            ' data.
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(BaseAddr + 1)

            ' With a wrong mark, only BlockInitMark and BlockChckSum change, and every other field
            ' keeps its earlier value.
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgSnd67Prm = RetByte
                Exit Function
            End If

            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(BaseAddr + 2)
            ' Reinterprets the unsigned register as a signed 16-bit value. &HFFFB Xor &H8000 =
            ' &H7FFB (32763), and 32763 - 32768 = -5. A positive value such as 5 becomes &H8005
            ' (32773), and 32773 - 32768 = 5. Results always fall in -32768..32767, so CShort
            ' cannot overflow.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(BaseAddr + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(BaseAddr + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(BaseAddr + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(BaseAddr + 6) Xor &H8000) - &H8000)

            For LpIntgr = 0 To 31
                CnfgSnd67Prm.Snd6Table(LpIntgr) = CShort((MBRdRegBuf(BaseAddr + 7 + LpIntgr) Xor &H8000) - &H8000)
            Next LpIntgr

            For LpIntgr = 0 To 7
                ' Splits each register so the low byte goes to the even index and the high byte to
                ' the odd index. &H3412 yields bytes &H12 then &H34, matching the packing in the
                ' Get functions.
                CnfgSnd67Prm.Snd6NameStr(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 39 + LpIntgr) And &HFF), Byte)
                CnfgSnd67Prm.Snd6NameStr(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 39 + LpIntgr) >> 8) And &HFF), Byte)
            Next LpIntgr

            For LpIntgr = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 47 + LpIntgr) And &HFF), Byte)
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 47 + LpIntgr) >> 8) And &HFF), Byte)
            Next LpIntgr

            For LpIntgr = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 56 + LpIntgr) And &HFF), Byte)
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 56 + LpIntgr) >> 8) And &HFF), Byte)
            Next LpIntgr

            ' The Snd7 fields use the Snd6 offsets plus 63, the same as the Snd5 half of the &H380
            ' block.
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(BaseAddr + 65)
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(BaseAddr + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(BaseAddr + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(BaseAddr + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(BaseAddr + 69) Xor &H8000) - &H8000)

            For LpIntgr = 0 To 31
                CnfgSnd67Prm.Snd7Table(LpIntgr) = CShort((MBRdRegBuf(BaseAddr + 70 + LpIntgr) Xor &H8000) - &H8000)
            Next LpIntgr

            For LpIntgr = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 102 + LpIntgr) And &HFF), Byte)
                CnfgSnd67Prm.Snd7NameStr(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 102 + LpIntgr) >> 8) And &HFF), Byte)
            Next LpIntgr

            For LpIntgr = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 110 + LpIntgr) And &HFF), Byte)
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 110 + LpIntgr) >> 8) And &HFF), Byte)
            Next LpIntgr

            For LpIntgr = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 119 + LpIntgr) And &HFF), Byte)
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 119 + LpIntgr) >> 8) And &HFF), Byte)
            Next LpIntgr

            ' 1 is reached only after every field from +2 to +127 has been assigned.
            RetByte = 1
            InitSetCnfgSnd67Prm = RetByte

        Catch ex As Exception
            If (False) Then
                MsgBox("InitSetCnfgSnd67Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' Fields assigned before the exception keep their new values, so the structure can be
            ' partly updated when 0 is returned.
            InitSetCnfgSnd67Prm = 0
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Applies the InitGetCnfgSnd45Prm packing to CnfgSnd67Prm at &amp;H400, so InitSetCnfgSnd67Prm
    ''' can read the result back with identical offsets.
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte

        Const CNFG_SND_67_STRT_REG As Integer = &H400

        Dim LpIntgr As Integer
        Dim RetByte As Byte
        Dim BaseAddr As Integer
        Dim ChckSum As UInt16

        Try

            RetByte = 0
            BaseAddr = CNFG_SND_67_STRT_REG

            MBWrRegBuf(BaseAddr + 0) = CnfgSnd67Prm.BlockInitMark
            ' As in the Snd45 block, register +1 is zeroed even if the mark check below fails.
            MBWrRegBuf(BaseAddr + 1) = 0

            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgSnd67Prm = RetByte
                Exit Function
            End If

            MBWrRegBuf(BaseAddr + 2) = CnfgSnd67Prm.Snd6TypParam
            ' A negative Short such as -5 is stored as &HFFFB; InitSetCnfgSnd67Prm turns that back
            ' into -5.
            MBWrRegBuf(BaseAddr + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)

            For LpIntgr = 0 To 31
                MBWrRegBuf(BaseAddr + 7 + LpIntgr) = CUShort(CnfgSnd67Prm.Snd6Table(LpIntgr) And &HFFFF)
            Next LpIntgr

            For LpIntgr = 0 To 7
                MBWrRegBuf(BaseAddr + 39 + LpIntgr) = CType(CnfgSnd67Prm.Snd6NameStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 39 + LpIntgr) += CnfgSnd67Prm.Snd6NameStr(2 * LpIntgr)
            Next LpIntgr

            For LpIntgr = 0 To 8
                MBWrRegBuf(BaseAddr + 47 + LpIntgr) = CType(CnfgSnd67Prm.Snd6LowAlrmStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 47 + LpIntgr) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * LpIntgr)
            Next LpIntgr

            For LpIntgr = 0 To 8
                MBWrRegBuf(BaseAddr + 56 + LpIntgr) = CType(CnfgSnd67Prm.Snd6HighAlrmStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 56 + LpIntgr) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * LpIntgr)
            Next LpIntgr

            MBWrRegBuf(BaseAddr + 65) = CnfgSnd67Prm.Snd7TypParam
            MBWrRegBuf(BaseAddr + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddr + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)

            For LpIntgr = 0 To 31
                MBWrRegBuf(BaseAddr + 70 + LpIntgr) = CUShort(CnfgSnd67Prm.Snd7Table(LpIntgr) And &HFFFF)
            Next LpIntgr

            For LpIntgr = 0 To 7
                MBWrRegBuf(BaseAddr + 102 + LpIntgr) = CType(CnfgSnd67Prm.Snd7NameStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 102 + LpIntgr) += CnfgSnd67Prm.Snd7NameStr(2 * LpIntgr)
            Next LpIntgr

            For LpIntgr = 0 To 8
                MBWrRegBuf(BaseAddr + 110 + LpIntgr) = CType(CnfgSnd67Prm.Snd7LowAlrmStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 110 + LpIntgr) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * LpIntgr)
            Next LpIntgr

            For LpIntgr = 0 To 8
                MBWrRegBuf(BaseAddr + 119 + LpIntgr) = CType(CnfgSnd67Prm.Snd7HighAlrmStr(2 * LpIntgr + 1), UInt16) << 8 And &HFF00
                MBWrRegBuf(BaseAddr + 119 + LpIntgr) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * LpIntgr)
            Next LpIntgr

            ChckSum = 0
            ' Same per-byte sum over +2..+127 as the Snd45 block, bounded by 64260.
            For LpIntgr = 2 To 127
                ChckSum += MBWrRegBuf(BaseAddr + LpIntgr) And &HFF
                ChckSum += CType(MBWrRegBuf(BaseAddr + LpIntgr) >> 8, UInt16)
            Next LpIntgr

            ' Slot 9 of ChckSumBuf is set only when the mark is valid and packing finished without
            ' an exception.
            ChckSumBuf(9) = ChckSum
            RetByte = 1
            InitGetCnfgSnd67Prm = RetByte

        Catch ex As Exception
            If (False) Then
                MsgBox("InitGetCnfgSnd67Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgSnd67Prm = 0
        Finally

        End Try

    End Function

    ''' <summary>
    ''' Unpacks the &amp;H480 communication block into CnfgCommPrm byte arrays, two bytes per
    ''' register with the low byte first. The registers are read by field width, not in address
    ''' order.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte

        Const CNFG_COMM_STRT_REG As Integer = &H480

        Dim LpIntgr As Integer
        Dim RetByte As Byte
        Dim BaseAddr As Integer

        Try

            RetByte = 0
            BaseAddr = CNFG_COMM_STRT_REG

            CnfgCommPrm.BlockInitMark = MBRdRegBuf(BaseAddr + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(BaseAddr + 1)

            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgCommPrm = RetByte
                Exit Function
            End If

            ' One loop serves three 22-byte fields because each spans 11 registers: EngineSiteID
            ' at +2..+12, EngineSerialNo at +13..+23 and PingAddress at +24..+34.
            For LpIntgr = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 2 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.EngineSiteID(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 2 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.EngineSerialNo(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 13 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.EngineSerialNo(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 13 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.PingAddress(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 24 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.PingAddress(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 24 + LpIntgr) >> 8) And &HFF), Byte)
            Next

            ' Eight registers (16 bytes) per field. The phone numbers fill +35..+66, and the APN
            ' and SMS fields continue from +83 to +114. This leaves +67..+82 for the domain name
            ' read below.
            For LpIntgr = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 35 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber1(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 35 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.PhoneNumber2(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 43 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber2(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 43 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.PhoneNumber3(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 51 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber3(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 51 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.PhoneNumber4(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 59 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.PhoneNumber4(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 59 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.APNUserName(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 83 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.APNUserName(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 83 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.APNPassword(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 91 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.APNPassword(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 91 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.APNName(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 99 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.APNName(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 99 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.SMSServCenterNo(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 107 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.SMSServCenterNo(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 107 + LpIntgr) >> 8) And &HFF), Byte)
            Next

            ' Registers +67..+76 supply 20 bytes, and index 20 comes from the low byte of +77. The
            ' high byte of +77 and registers +78..+82 are not read here.
            For LpIntgr = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 67 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.DNSDomainNameExtn(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 67 + LpIntgr) >> 8) And &HFF), Byte)
            Next
            CnfgCommPrm.DNSDomainNameExtn(20) = CType((MBRdRegBuf(BaseAddr + 77) And &HFF), Byte)

            ' Two registers give four bytes per address field across +115..+126. A register &H0A0B
            ' at +115 yields NetworkIP(0) = &H0B and NetworkIP(1) = &H0A.
            For LpIntgr = 0 To 1
                CnfgCommPrm.NetworkIP(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 115 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.NetworkIP(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 115 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.GatewayIP(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 117 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.GatewayIP(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 117 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.SubnetMask(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 119 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.SubnetMask(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 119 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.UserIPNumber1(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 121 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber1(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 121 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.UserIPNumber2(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 123 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber2(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 123 + LpIntgr) >> 8) And &HFF), Byte)

                CnfgCommPrm.UserIPNumber3(2 * LpIntgr) = CType((MBRdRegBuf(BaseAddr + 125 + LpIntgr) And &HFF), Byte)
                CnfgCommPrm.UserIPNumber3(2 * LpIntgr + 1) = CType(((MBRdRegBuf(BaseAddr + 125 + LpIntgr) >> 8) And &HFF), Byte)
            Next

            ' Register +127 closes the 128-register block, and its low and high bytes go to the
            ' two dummy fields.
            CnfgCommPrm.DummyByte1 = CType((MBRdRegBuf(BaseAddr + 127) And &HFF), Byte)
            CnfgCommPrm.DummyByte2 = CType(((MBRdRegBuf(BaseAddr + 127) >> 8) And &HFF), Byte)

            RetByte = 1
            InitSetCnfgCommPrm = RetByte

        Catch ex As Exception
            ' Because the message box is disabled, an exception is reported only through the 0
            ' return. Fields already copied stay changed.
            If (False) Then
                MsgBox("InitSetCnfgCommPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgCommPrm = 0
        Finally

        End Try

    End Function

End Class
End Namespace
