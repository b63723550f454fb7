' Moves configuration for channels Snd0 to Snd5, grouped in pairs, between register buffers and
' three public configuration structures. Each pair occupies one 128-register block, starting at
' 640, 768 and 896. Every block has the same layout: an init mark, a checksum word, then for each
' channel a type word, four signed limits, a 32-entry signed table and three byte strings packed
' two bytes per register. The InitSet functions unpack MBVariable.MBRdRegBuf into the structures.
' The InitGet functions pack the structures back into MBWrRegBuf and store a byte-sum checksum in
' ChckSumBuf. Each function returns 1 on success and 0 when the block's init mark is not &HAAAA or
' an exception occurs.
Namespace D9001D
Partial Public Class MainFrm_D501
    Inherits System.Windows.Forms.Form

    '=============================================================================================
    'Declare config parameters
    '=============================================================================================
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Together with CnfgSnd01Prm and CnfgSnd45Prm, holds the decoded form of one 128-register
    ''' block: 640 for Snd0/Snd1, 768 for Snd2/Snd3, 896 for Snd4/Snd5. The InitSet functions fill
    ''' these fields and the InitGet functions read them, so they are the state shared between the
    ''' two directions.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr

    '*********************************************************************************************** 
    '-----------------------------------------------------------------------------------------------
    'Функция set cnfg несущая конструкция
    'The initializing the configurations variable main load
    'Ustawia config zmienne
    '-----------------------------------------------------------------------------------------------
    Private Function InitSetCnfgSnd01Prm() As Byte
        ' Unpacks registers 640 to 767 of MBVariable.MBRdRegBuf into CnfgSnd01Prm. Offsets 2 to 64
        ' describe Snd0, and offsets 65 to 127 describe Snd1 with an identical layout shifted by
        ' 63.
        Dim Cntr As Integer
        Dim RegCntr As Integer
        Dim ChckRetSts As Byte

        Try
            ChckRetSts = 0

            ' Block base: each field below is addressed as base plus a fixed offset, so the three
            ' blocks differ only in this value and the target structure.
            RegCntr = 640

            ' The mark and checksum are stored before the mark is tested. A rejected block
            ' therefore still updates these two fields, while every other field keeps its previous
            ' value.
            CnfgSnd01Prm.BlockInitMark = CType(MBVariable.MBRdRegBuf(RegCntr + 0), UInt16)
            CnfgSnd01Prm.BlockChckSum = CType(MBVariable.MBRdRegBuf(RegCntr + 1), UInt16)

            ' A block whose first register is not &HAAAA is treated as uninitialised, and the
            ' function returns 0 without touching the channel fields.
            If CnfgSnd01Prm.BlockInitMark <> CInt(&HAAAA) Then
                InitSetCnfgSnd01Prm = ChckRetSts
                Exit Function
            End If

            CnfgSnd01Prm.Snd0TypParam = CType(MBVariable.MBRdRegBuf(RegCntr + 2), UInt16)
            ' (raw Xor &H8000) - &H8000 reinterprets a 16-bit register as a signed value. Raw
            ' &HFFFF gives &H7FFF = 32767, minus 32768 = -1; raw 5 gives 32773 - 32768 = 5. The
            ' same conversion is used for the limits and table entries of every channel.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 6) Xor &H8000) - &H8000)
            ' 32 signed table entries fill offsets 7 to 38.
            For Cntr = 0 To 31
                CnfgSnd01Prm.Snd0Table(Cntr) = CShort((MBVariable.MBRdRegBuf(RegCntr + 7 + Cntr) Xor &H8000) - &H8000)
            Next
            ' Strings are stored two bytes per register, low byte first: register 39+n supplies
            ' byte 2n (low) and byte 2n+1 (high). Eight registers give the 16-byte name at offsets
            ' 39 to 46. Example: register &H4241 yields &H41 at index 2n and &H42 at 2n+1.
            For Cntr = 0 To 7
                CnfgSnd01Prm.Snd0NameStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 39 + Cntr) And &HFFUS, Byte)
                CnfgSnd01Prm.Snd0NameStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 39 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            ' Nine registers (offsets 47 to 55) give 18 bytes for the low-alarm string. The
            ' high-alarm string follows at 56 to 64, ending the Snd0 half.
            For Cntr = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 47 + Cntr) And &HFFUS, Byte)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 47 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 56 + Cntr) And &HFFUS, Byte)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 56 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next

            ' Snd1 starts at offset 65 and repeats the Snd0 layout with every offset raised by 63,
            ' ending exactly at 127, the last register of the block.
            CnfgSnd01Prm.Snd1TypParam = CType(MBVariable.MBRdRegBuf(RegCntr + 65), UInt16)
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 69) Xor &H8000) - &H8000)
            For Cntr = 0 To 31
                CnfgSnd01Prm.Snd1Table(Cntr) = CShort((MBVariable.MBRdRegBuf(RegCntr + 70 + Cntr) Xor &H8000) - &H8000)
            Next
            For Cntr = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 102 + Cntr) And &HFFUS, Byte)
                CnfgSnd01Prm.Snd1NameStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 102 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 110 + Cntr) And &HFFUS, Byte)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 110 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 119 + Cntr) And &HFFUS, Byte)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 119 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next

            ' Status 1 is reached only after all 126 data registers have been copied.
            ChckRetSts = 1
            InitSetCnfgSnd01Prm = ChckRetSts

        Catch ex As Exception
            ' Any exception returns 0. Fields assigned before the failure keep their new values,
            ' so the structure may be partly updated.
            InitSetCnfgSnd01Prm = 0
        End Try

    End Function
    '-----------------------------------------------------------------------------------------------
    Private Function InitGetCnfgSnd01Prm() As Byte
        ' Reverse of InitSetCnfgSnd01Prm: packs CnfgSnd01Prm into registers 640 to 767 of
        ' MBWrRegBuf using the same offsets, then sums the data bytes into ChckSumBuf(6).
        Dim Cntr As Integer
        Dim RegCntr As Integer
        Dim ChckSumTemp As UInt16
        Dim ChckRetSts As Byte

        Try
            ChckRetSts = 0

            '--------------------- Send parameters to the controller --------------------------
            RegCntr = 640

            ' The mark is copied and register 1 cleared before the mark test, so a rejected block
            ' still has these two registers written. The computed checksum goes to ChckSumBuf, not
            ' to register 1.
            MBWrRegBuf(RegCntr + 0) = CnfgSnd01Prm.BlockInitMark
            MBWrRegBuf(RegCntr + 1) = 0

            ' If the structure does not hold the &HAAAA mark, nothing beyond the two header
            ' registers is written and 0 is returned.
            If CnfgSnd01Prm.BlockInitMark <> CInt(&HAAAA) Then
                InitGetCnfgSnd01Prm = ChckRetSts
                Exit Function
            End If

            MBWrRegBuf(RegCntr + 2) = CnfgSnd01Prm.Snd0TypParam
            ' Masking the signed value with &HFFFF gives its 16-bit two's-complement pattern: -1
            ' And &HFFFF = 65535 (&HFFFF). This is the inverse of the Xor/subtract conversion on
            ' reading, so a read followed by a write reproduces the original register.
            MBWrRegBuf(RegCntr + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBWrRegBuf(RegCntr + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBWrRegBuf(RegCntr + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBWrRegBuf(RegCntr + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
            For Cntr = 0 To 31
                MBWrRegBuf(RegCntr + 7 + Cntr) = CUShort(CnfgSnd01Prm.Snd0Table(Cntr) And &HFFFF)
            Next
            For Cntr = 0 To 7
                ' Each register is rebuilt with string byte 2n+1 shifted into the high byte, plus
                ' byte 2n as the low byte. Example: bytes &H41 and &H42 give &H4200 + &H41 =
                ' &H4241. Adding instead of Or gives the same result because the shifted value's
                ' low byte is zero.
                MBWrRegBuf(RegCntr + 39 + Cntr) = CType((CType(CnfgSnd01Prm.Snd0NameStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 39 + Cntr) += CnfgSnd01Prm.Snd0NameStr(2 * Cntr)
            Next
            For Cntr = 0 To 8
                MBWrRegBuf(RegCntr + 47 + Cntr) = CType((CType(CnfgSnd01Prm.Snd0LowAlrmStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 47 + Cntr) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * Cntr)
            Next
            For Cntr = 0 To 8
                MBWrRegBuf(RegCntr + 56 + Cntr) = CType((CType(CnfgSnd01Prm.Snd0HighAlrmStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 56 + Cntr) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * Cntr)
            Next

            ' Snd1 fields go to offsets 65 to 127, mirroring the layout used when reading.
            MBWrRegBuf(RegCntr + 65) = CnfgSnd01Prm.Snd1TypParam
            MBWrRegBuf(RegCntr + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBWrRegBuf(RegCntr + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBWrRegBuf(RegCntr + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBWrRegBuf(RegCntr + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
            For Cntr = 0 To 31
                MBWrRegBuf(RegCntr + 70 + Cntr) = CUShort(CnfgSnd01Prm.Snd1Table(Cntr) And &HFFFF)
            Next
            For Cntr = 0 To 7
                MBWrRegBuf(RegCntr + 102 + Cntr) = CType((CType(CnfgSnd01Prm.Snd1NameStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 102 + Cntr) += CnfgSnd01Prm.Snd1NameStr(2 * Cntr)
            Next
            For Cntr = 0 To 8
                MBWrRegBuf(RegCntr + 110 + Cntr) = CType((CType(CnfgSnd01Prm.Snd1LowAlrmStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 110 + Cntr) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * Cntr)
            Next
            For Cntr = 0 To 8
                MBWrRegBuf(RegCntr + 119 + Cntr) = CType((CType(CnfgSnd01Prm.Snd1HighAlrmStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 119 + Cntr) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * Cntr)
            Next

            ' The checksum adds the low and high byte of registers 642 to 767 (offsets 2 to 127),
            ' skipping the mark and checksum words. The maximum is 126 registers × 2 bytes × 255 =
            ' 64260, below 65535, so the UInt16 sum cannot overflow. Example: register &H4241
            ' contributes &H41 + &H42 = 131.
            ChckSumTemp = 0
            For Cntr = 2 To 127
                ChckSumTemp = ChckSumTemp + CType(((MBWrRegBuf(RegCntr + Cntr) And &HFFUS)) + (CType(MBWrRegBuf(RegCntr + Cntr), UInt16) >> 8), UInt16)
            Next
            ' Slot 6 of ChckSumBuf belongs to the 640 block; the 768 block uses slot 7.
            ChckSumBuf(6) = ChckSumTemp

            ChckRetSts = 1
            InitGetCnfgSnd01Prm = ChckRetSts

        Catch ex As Exception
            ' Any exception returns 0, possibly after part of MBWrRegBuf has already been
            ' overwritten.
            InitGetCnfgSnd01Prm = 0
        End Try
    End Function
    '*********************************************************************************************** 
    '-----------------------------------------------------------------------------------------------
    'Функция set cnfg выдвижение стрелы 
    'The initializing the configurations variable main load
    '-----------------------------------------------------------------------------------------------
    Private Function InitSetCnfgSnd23Prm() As Byte
        ' Same unpacking as InitSetCnfgSnd01Prm, applied to registers 768 to 895: Snd2 takes
        ' offsets 2 to 64 and Snd3 takes offsets 65 to 127.
        Dim Cntr As Integer
        Dim RegCntr As Integer
        Dim ChckRetSts As Byte

        Try
            ChckRetSts = 0

            ' 768 = 640 + 128, so this block directly follows the Snd0/Snd1 block.
            RegCntr = 768

            CnfgSnd23Prm.BlockInitMark = CType(MBVariable.MBRdRegBuf(RegCntr + 0), UInt16)
            CnfgSnd23Prm.BlockChckSum = CType(MBVariable.MBRdRegBuf(RegCntr + 1), UInt16)

            ' As in the first block, a block without the &HAAAA mark leaves only the two header
            ' fields updated.
            If CnfgSnd23Prm.BlockInitMark <> CInt(&HAAAA) Then
                InitSetCnfgSnd23Prm = ChckRetSts
                Exit Function
            End If

            '************************************* S23 *******************************************
            CnfgSnd23Prm.Snd2TypParam = CType(MBVariable.MBRdRegBuf(RegCntr + 2), UInt16)
            ' Signed conversion identical to the first block: raw &H8000 becomes 0 - 32768 =
            ' -32768, and raw &H7FFF stays 32767.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 6) Xor &H8000) - &H8000)
            For Cntr = 0 To 31
                CnfgSnd23Prm.Snd2Table(Cntr) = CShort((MBVariable.MBRdRegBuf(RegCntr + 7 + Cntr) Xor &H8000) - &H8000)
            Next
            ' Name bytes unpack low byte first from offsets 39 to 46, as in the other blocks.
            For Cntr = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 39 + Cntr) And &HFFUS, Byte)
                CnfgSnd23Prm.Snd2NameStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 39 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 47 + Cntr) And &HFFUS, Byte)
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 47 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 56 + Cntr) And &HFFUS, Byte)
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 56 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next

            ' Snd3 mirrors Snd2 with offsets raised by 63.
            CnfgSnd23Prm.Snd3TypParam = CType(MBVariable.MBRdRegBuf(RegCntr + 65), UInt16)
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 68) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 69) Xor &H8000) - &H8000)
            For Cntr = 0 To 31
                CnfgSnd23Prm.Snd3Table(Cntr) = CShort((MBVariable.MBRdRegBuf(RegCntr + 70 + Cntr) Xor &H8000) - &H8000)
            Next
            For Cntr = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 102 + Cntr) And &HFFUS, Byte)
                CnfgSnd23Prm.Snd3NameStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 102 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 110 + Cntr) And &HFFUS, Byte)
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 110 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 119 + Cntr) And &HFFUS, Byte)
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 119 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next

            ChckRetSts = 1
            InitSetCnfgSnd23Prm = ChckRetSts

        Catch ex As Exception
            ' Any exception returns 0 and may leave CnfgSnd23Prm partly updated.
            InitSetCnfgSnd23Prm = 0
        End Try

    End Function
    ''' <summary>
    ''' Packs CnfgSnd23Prm into MBWrRegBuf registers 768 to 895 with the offsets used by
    ''' InitSetCnfgSnd23Prm and records the byte-sum checksum in ChckSumBuf(7). Returns 1 on
    ''' success, 0 for a bad mark or an exception.
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte
        Dim Cntr As Integer
        Dim RegCntr As Integer
        Dim ChckSumTemp As UInt16
        Dim ChckRetSts As Byte

        Try
            ChckRetSts = 0

            '--------------------- Send parameters to the controller --------------------------
            RegCntr = 768

            ' Header registers are written before the mark test, so a rejected structure still
            ' overwrites registers 768 and 769.
            MBWrRegBuf(RegCntr + 0) = CnfgSnd23Prm.BlockInitMark
            MBWrRegBuf(RegCntr + 1) = 0

            If CnfgSnd23Prm.BlockInitMark <> CInt(&HAAAA) Then
                InitGetCnfgSnd23Prm = ChckRetSts
                Exit Function
            End If

            '************************************* S23 *******************************************
            MBWrRegBuf(RegCntr + 2) = CnfgSnd23Prm.Snd2TypParam
            ' -32768 And &HFFFF = 32768 (&H8000), which reads back as -32768 through the
            ' Xor/subtract conversion.
            MBWrRegBuf(RegCntr + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBWrRegBuf(RegCntr + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBWrRegBuf(RegCntr + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBWrRegBuf(RegCntr + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
            For Cntr = 0 To 31
                MBWrRegBuf(RegCntr + 7 + Cntr) = CUShort(CnfgSnd23Prm.Snd2Table(Cntr) And &HFFFF)
            Next
            For Cntr = 0 To 7
                ' High byte from string byte 2n+1, low byte from byte 2n, matching the unpacking
                ' order.
                MBWrRegBuf(RegCntr + 39 + Cntr) = CType((CType(CnfgSnd23Prm.Snd2NameStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 39 + Cntr) += CnfgSnd23Prm.Snd2NameStr(2 * Cntr)
            Next
            For Cntr = 0 To 8
                MBWrRegBuf(RegCntr + 47 + Cntr) = CType((CType(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 47 + Cntr) += CnfgSnd23Prm.Snd2LowAlrmStr(2 * Cntr)
            Next
            For Cntr = 0 To 8
                MBWrRegBuf(RegCntr + 56 + Cntr) = CType((CType(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 56 + Cntr) += CnfgSnd23Prm.Snd2HighAlrmStr(2 * Cntr)
            Next

            ' Snd3 occupies offsets 65 to 127, mirroring Snd2.
            MBWrRegBuf(RegCntr + 65) = CnfgSnd23Prm.Snd3TypParam
            MBWrRegBuf(RegCntr + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBWrRegBuf(RegCntr + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBWrRegBuf(RegCntr + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBWrRegBuf(RegCntr + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
            For Cntr = 0 To 31
                MBWrRegBuf(RegCntr + 70 + Cntr) = CUShort(CnfgSnd23Prm.Snd3Table(Cntr) And &HFFFF)
            Next
            For Cntr = 0 To 7
                MBWrRegBuf(RegCntr + 102 + Cntr) = CType((CType(CnfgSnd23Prm.Snd3NameStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 102 + Cntr) += CnfgSnd23Prm.Snd3NameStr(2 * Cntr)
            Next
            For Cntr = 0 To 8
                MBWrRegBuf(RegCntr + 110 + Cntr) = CType((CType(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 110 + Cntr) += CnfgSnd23Prm.Snd3LowAlrmStr(2 * Cntr)
            Next
            For Cntr = 0 To 8
                MBWrRegBuf(RegCntr + 119 + Cntr) = CType((CType(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Cntr + 1), UInt16) << 8) And &HFF00US, UInt16)
                MBWrRegBuf(RegCntr + 119 + Cntr) += CnfgSnd23Prm.Snd3HighAlrmStr(2 * Cntr)
            Next

            ' Same byte sum as the 640 block over offsets 2 to 127, bounded by 64260.
            ChckSumTemp = 0
            For Cntr = 2 To 127
                ChckSumTemp = ChckSumTemp + CType(((MBWrRegBuf(RegCntr + Cntr) And &HFFUS)) + (CType(MBWrRegBuf(RegCntr + Cntr), UInt16) >> 8), UInt16)
            Next
            ' Slot 7 is this block's checksum.
            ChckSumBuf(7) = ChckSumTemp

            ChckRetSts = 1
            InitGetCnfgSnd23Prm = ChckRetSts

        Catch ex As Exception
            ' Any exception returns 0, possibly after part of MBWrRegBuf has been written.
            InitGetCnfgSnd23Prm = 0
        End Try
    End Function
    '*********************************************************************************************** 

    '-----------------------------------------------------------------------------------------------
    'Функция set cnfg стабилизация
    'The initializing the configurations variable main load
    '-----------------------------------------------------------------------------------------------
    Private Function InitSetCnfgSnd45Prm() As Byte
        ' Unpacks registers 896 to 1023 into CnfgSnd45Prm, with Snd4 at offsets 2 to 64 and Snd5
        ' at 65 to 127, using the same conversions as the other InitSet functions. Returns 1 on
        ' success, 0 for a bad mark or an exception.
        Dim Cntr As Integer
        Dim RegCntr As Integer
        Dim ChckRetSts As Byte

        Try
            ChckRetSts = 0

            ' 896 = 768 + 128, the third consecutive 128-register block.
            RegCntr = 896

            CnfgSnd45Prm.BlockInitMark = CType(MBVariable.MBRdRegBuf(RegCntr + 0), UInt16)
            CnfgSnd45Prm.BlockChckSum = CType(MBVariable.MBRdRegBuf(RegCntr + 1), UInt16)

            ' Without the &HAAAA mark, only the header fields are updated and 0 is returned.
            If CnfgSnd45Prm.BlockInitMark <> CInt(&HAAAA) Then
                InitSetCnfgSnd45Prm = ChckRetSts
                Exit Function
            End If

            '************************************* S45 *******************************************
            CnfgSnd45Prm.Snd4TypParam = CType(MBVariable.MBRdRegBuf(RegCntr + 2), UInt16)
            ' Example of the signed conversion: raw &HFF9C (65436) Xor &H8000 = 32668, and 32668 -
            ' 32768 = -100.
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 4) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 5) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 6) Xor &H8000) - &H8000)
            For Cntr = 0 To 31
                CnfgSnd45Prm.Snd4Table(Cntr) = CShort((MBVariable.MBRdRegBuf(RegCntr + 7 + Cntr) Xor &H8000) - &H8000)
            Next
            ' Sixteen name bytes come from offsets 39 to 46, low byte of each register first.
            For Cntr = 0 To 7
                CnfgSnd45Prm.Snd4NameStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 39 + Cntr) And &HFFUS, Byte)
                CnfgSnd45Prm.Snd4NameStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 39 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 47 + Cntr) And &HFFUS, Byte)
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 47 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 56 + Cntr) And &HFFUS, Byte)
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 56 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next

            ' Snd5 starts at offset 65 and ends at 127, which is register 1023.
            CnfgSnd45Prm.Snd5TypParam = CType(MBVariable.MBRdRegBuf(RegCntr + 65), UInt16)
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 66) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 67) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 68) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBVariable.MBRdRegBuf(RegCntr + 69) Xor &H8000) - &H8000)
            For Cntr = 0 To 31
                CnfgSnd45Prm.Snd5Table(Cntr) = CShort((MBVariable.MBRdRegBuf(RegCntr + 70 + Cntr) Xor &H8000) - &H8000)
            Next
            For Cntr = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 102 + Cntr) And &HFFUS, Byte)
                CnfgSnd45Prm.Snd5NameStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 102 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 110 + Cntr) And &HFFUS, Byte)
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 110 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next
            For Cntr = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Cntr) = CType(MBVariable.MBRdRegBuf(RegCntr + 119 + Cntr) And &HFFUS, Byte)
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Cntr + 1) = CType((CType(MBVariable.MBRdRegBuf(RegCntr + 119 + Cntr), UInt16) >> 8) And &HFFUS, Byte)
            Next

            ' Status 1 is reached only after every Snd4 and Snd5 field has been copied.
            ChckRetSts = 1
            InitSetCnfgSnd45Prm = ChckRetSts

        Catch ex As Exception
            ' Any exception returns 0 and may leave CnfgSnd45Prm partly updated.
            InitSetCnfgSnd45Prm = 0
        End Try

    End Function
    '-----------------------------------------------------------------------------------------------

End Class
End Namespace
