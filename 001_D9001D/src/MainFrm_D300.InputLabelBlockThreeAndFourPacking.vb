' Moves twelve text fields per block between the MBVariable register buffers and the CnfgInStr3Prm
' and CnfgInStr4Prm structures, for 128-register blocks starting at 1664 and 1792. The Set
' routines unpack the read buffer into a structure. InitGetCnfgInStr3Prm packs CnfgInStr3Prm back
' into the write buffer and stores a byte-sum checksum in ChckSumBuf(14). In each block, register
' 0 is a mark that must equal &HAAAA, register 1 is a checksum word, and registers 2 to 127 hold
' the fields two bytes per register, low byte first. Each routine returns 1 on success and 0 on a
' bad mark or any exception.
Imports DT_Support.DT_Support
Imports System.Net.Sockets

Namespace D9001D
Partial Public Class MainFrm_D300
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by InitSetCnfgInStr3Prm from register block 1664 and packed back by
    ''' InitGetCnfgInStr3Prm. Its twelve DigIN fields are indexed 0 to 20, and it also holds the
    ''' block mark and checksum word.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
    ''' <summary>
    ''' Filled by InitSetCnfgInStr4Prm from register block 1792. Its last four fields use the same
    ''' byte layout as the DigIN fields.
    ''' </summary>
    Public CnfgInStr4Prm As ConfigStrctr.InStrPrm4Strctr

    '*****************************************************************************************
    '                       Подпрограмма инициализации настроечных параметров 
    Private Function InitSetCnfgInStr3Prm() As Byte
        Dim BlckNum As Integer
        Dim ddi As Integer
        Dim RetVar As Byte
        ' Each block spans 128 registers, so block 13 starts at 1664. All offsets below are
        ' relative to that start.
        Const RgCnst As Integer = 1664 '13 * 128

        Try
            RetVar = 0
            '*********************** Чтение буфера обмена ******************************
            BlckNum = RgCnst

            ' Mark and checksum are stored before the mark test. A rejected block still overwrites
            ' these two members while the text fields keep their old contents.
            CnfgInStr3Prm.BlockInitMark = MBVariable.MBRdRegBuf(BlckNum + 0)
            CnfgInStr3Prm.BlockChckSum = MBVariable.MBRdRegBuf(BlckNum + 1)
            '********************** Проверка инициализации блока ***********************
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then
                ' Any mark other than &HAAAA means the block holds no configuration, so the
                ' routine returns 0 and leaves every text field unchanged.
                Return RetVar
            End If
            '*********************** Инициализация настроечных констант ****************
            For ddi = 0 To 9
                ' Fields come in pairs that share 21 registers. The first field of a pair takes
                ' bytes 0 to 19 from registers +2..+11, with the even index in the low byte. The
                ' second takes bytes 1 to 20 from +13..+22. For example, ddi=3 reads register +5
                ' into DigIN25Str(6) and (7), and register +16 into DigIN26Str(7) and (8).
                CnfgInStr3Prm.DigIN25Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 2 + ddi) And &HFF)
                ' Shifting right by 8 and masking with &HFF keeps the value within 0..255, so
                ' CByte cannot overflow.
                CnfgInStr3Prm.DigIN25Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 2 + ddi) >> 8) And &HFF))
                CnfgInStr3Prm.DigIN26Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 13 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN26Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 13 + ddi) >> 8)) And &HFF)
                ' The next pair starts 21 registers later. Pairs begin at +2, +23, +44, +65, +86
                ' and +107, which covers registers +2 through +127 exactly, so 6 pairs × 21
                ' registers = 126 registers.
                CnfgInStr3Prm.DigIN27Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 23 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN27Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 23 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN28Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 34 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN28Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 34 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN29Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 44 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN29Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 44 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN30Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 55 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN30Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 55 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN31Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 65 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN31Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 65 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN32Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 76 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN32Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 76 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN33Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 86 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN33Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 86 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN34Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 97 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN34Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 97 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN35Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 107 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN35Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 107 + ddi) >> 8)) And &HFF)
                CnfgInStr3Prm.DigIN36Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 118 + ddi) And &HFF)
                CnfgInStr3Prm.DigIN36Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 118 + ddi) >> 8)) And &HFF)
            Next

            ' The loop skips the seam register of each pair (+12, +33, +54, +75, +96, +117), so
            ' they are handled here. Each holds the last byte (index 20) of the first field in its
            ' low half and the first byte (index 0) of the second field in its high half.
            CnfgInStr3Prm.DigIN25Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 12) And &HFF)
            CnfgInStr3Prm.DigIN26Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 12) >> 8)) And &HFF)
            CnfgInStr3Prm.DigIN27Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 33) And &HFF)
            CnfgInStr3Prm.DigIN28Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 33) >> 8)) And &HFF)
            CnfgInStr3Prm.DigIN29Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 54) And &HFF)
            CnfgInStr3Prm.DigIN30Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 54) >> 8)) And &HFF)
            CnfgInStr3Prm.DigIN31Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 75) And &HFF)
            CnfgInStr3Prm.DigIN32Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 75) >> 8)) And &HFF)
            CnfgInStr3Prm.DigIN33Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 96) And &HFF)
            CnfgInStr3Prm.DigIN34Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 96) >> 8)) And &HFF)
            CnfgInStr3Prm.DigIN35Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 117) And &HFF)
            CnfgInStr3Prm.DigIN36Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 117) >> 8)) And &HFF)
            
            ' Reaching this point means all 252 bytes (126 registers × 2) were copied.
            RetVar = 1
            Return RetVar
        Catch ex As Exception
            ' Any exception is shown in a message box only when SendErrEnable is set. Either way
            ' the routine returns 0, and fields already copied keep their new values.
            If SendErrEnable Then
                MsgBox("InitSetCnfgInStr3Prm() : ---> " & ex.Message, _
                            MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    '*****************************************************************************************
    '                       Подпрограмма инициализации настроечных параметров 

    Private Function InitGetCnfgInStr3Prm() As Byte
        ' Reverse of InitSetCnfgInStr3Prm: packs CnfgInStr3Prm into block 1664 of the write buffer
        ' using the same offsets and byte indexes. A round trip through both routines therefore
        ' reproduces the same bytes.
        Dim ChckSum As UInt16
        Dim BlckNum As Integer
        Dim ddi As Integer
        Dim RetVar As Byte
        Const RgCnst As Integer = 1664 '13 * 128

        Try
            RetVar = 0

            BlckNum = RgCnst
            ' The mark is written even when it is invalid, and register +1 is cleared. The
            ' computed checksum goes to ChckSumBuf rather than into the block itself.
            MBVariable.MBWrRegBuf(BlckNum + 0) = CnfgInStr3Prm.BlockInitMark
            MBVariable.MBWrRegBuf(BlckNum + 1) = 0

            ' With a bad mark, the data registers keep whatever they held before, and
            ' ChckSumBuf(14) is not updated.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then
                Return RetVar
            End If

            For ddi = 0 To 9
                ' The low byte is assigned first and the high byte is then added. The low part is
                ' at most &HFF and the high part is masked to &HFF00, so the sum never exceeds
                ' &HFFFF. For example, bytes &H41 and &H42 give &H4241.
                MBVariable.MBWrRegBuf(BlckNum + 2 + ddi) = CUShort(CnfgInStr3Prm.DigIN25Str(2 * ddi) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 2 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN25Str(2 * ddi + 1)) << 8) And &HFF00)
                ' The second field of each pair starts at byte index 1, because its byte 0 lives
                ' in the seam register written below the loop.
                MBVariable.MBWrRegBuf(BlckNum + 13 + ddi) = CUShort(CnfgInStr3Prm.DigIN26Str(2 * ddi + 1) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 13 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN26Str(2 * ddi + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 23 + ddi) = CUShort(CnfgInStr3Prm.DigIN27Str(2 * ddi) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 23 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN27Str(2 * ddi + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 34 + ddi) = CUShort(CnfgInStr3Prm.DigIN28Str(2 * ddi + 1) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 34 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN28Str(2 * ddi + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 44 + ddi) = CUShort(CnfgInStr3Prm.DigIN29Str(2 * ddi) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 44 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN29Str(2 * ddi + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 55 + ddi) = CUShort(CnfgInStr3Prm.DigIN30Str(2 * ddi + 1) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 55 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN30Str(2 * ddi + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 65 + ddi) = CUShort(CnfgInStr3Prm.DigIN31Str(2 * ddi) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 65 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN31Str(2 * ddi + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 76 + ddi) = CUShort(CnfgInStr3Prm.DigIN32Str(2 * ddi + 1) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 76 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN32Str(2 * ddi + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 86 + ddi) = CUShort(CnfgInStr3Prm.DigIN33Str(2 * ddi) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 86 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN33Str(2 * ddi + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 97 + ddi) = CUShort(CnfgInStr3Prm.DigIN34Str(2 * ddi + 1) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 97 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN34Str(2 * ddi + 2)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 107 + ddi) = CUShort(CnfgInStr3Prm.DigIN35Str(2 * ddi) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 107 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN35Str(2 * ddi + 1)) << 8) And &HFF00)
                MBVariable.MBWrRegBuf(BlckNum + 118 + ddi) = CUShort(CnfgInStr3Prm.DigIN36Str(2 * ddi + 1) And &HFF)
                MBVariable.MBWrRegBuf(BlckNum + 118 + ddi) += CUShort((CUShort(CnfgInStr3Prm.DigIN36Str(2 * ddi + 2)) << 8) And &HFF00)
            Next
            ' Seam registers combine byte 20 of one field with byte 0 of the next, mirroring the
            ' Set routine. Without these lines the six seam registers would keep stale values.
            MBVariable.MBWrRegBuf(BlckNum + 12) = CUShort(CnfgInStr3Prm.DigIN25Str(20) And &HFF)
            MBVariable.MBWrRegBuf(BlckNum + 12) += CUShort((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(BlckNum + 33) = CUShort(CnfgInStr3Prm.DigIN27Str(20) And &HFF)
            MBVariable.MBWrRegBuf(BlckNum + 33) += CUShort((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(BlckNum + 54) = CUShort(CnfgInStr3Prm.DigIN29Str(20) And &HFF)
            MBVariable.MBWrRegBuf(BlckNum + 54) += CUShort((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(BlckNum + 75) = CUShort(CnfgInStr3Prm.DigIN31Str(20) And &HFF)
            MBVariable.MBWrRegBuf(BlckNum + 75) += CUShort((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(BlckNum + 96) = CUShort(CnfgInStr3Prm.DigIN33Str(20) And &HFF)
            MBVariable.MBWrRegBuf(BlckNum + 96) += CUShort((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00)
            MBVariable.MBWrRegBuf(BlckNum + 117) = CUShort(CnfgInStr3Prm.DigIN35Str(20) And &HFF)
            MBVariable.MBWrRegBuf(BlckNum + 117) += CUShort((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00)

            ' The checksum covers registers +2..+127 (&H7F) only, excluding the mark and the
            ' checksum word.
            ChckSum = 0
            ' Sums the 252 data bytes individually rather than the 16-bit registers. The maximum
            ' is 252 × 255 = 64260, which fits in UInt16, so the additions cannot overflow.
            For ddi = 2 To &H7F
                ChckSum += CUShort((MBVariable.MBWrRegBuf(BlckNum + ddi) And &HFF))
                ChckSum += CUShort((MBVariable.MBWrRegBuf(BlckNum + ddi) >> 8))
            Next

            ' The result goes to slot 14 of ChckSumBuf while register +1 stays 0. Code that uses
            ' the checksum must therefore read ChckSumBuf, not the block.
            ChckSumBuf(14) = ChckSum
            RetVar = 1
            ' Returns 1 only after the data, seams and checksum are all written.
            Return RetVar
        Catch ex As Exception
            ' On an exception the write buffer may be partly filled and ChckSumBuf(14) keeps its
            ' previous value.
            If SendErrEnable Then
                MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, _
                            MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    '*****************************************************************************************
    '                       Подпрограмма инициализации настроечных параметров 
    Private Function InitSetCnfgInStr4Prm() As Byte
        ' Applies the same unpacking as InitSetCnfgInStr3Prm to block 14 (register 1792) and fills
        ' CnfgInStr4Prm. Only the target fields differ.
        Dim BlckNum As Integer
        Dim ddi As Integer
        Dim RetVar As Byte
        Const RgCnst As Integer = 1792 '14 * 128

        Try
            RetVar = 0
            '*********************** Чтение буфера обмена ******************************
            BlckNum = RgCnst

            ' As in block 13, mark and checksum are copied before the mark is tested.
            CnfgInStr4Prm.BlockInitMark = MBVariable.MBRdRegBuf(BlckNum + 0)
            CnfgInStr4Prm.BlockChckSum = MBVariable.MBRdRegBuf(BlckNum + 1)
            '********************** Проверка инициализации блока ***********************
            If CnfgInStr4Prm.BlockInitMark <> &HAAAA Then
                ' A mark other than &HAAAA returns 0 and leaves all twelve fields as they were.
                Return RetVar
            End If
            '*********************** Инициализация настроечных констант ****************
            For ddi = 0 To 9
                ' Same pair layout as block 13: DigIN37/38, 39/40, 41/42 and 43/44 occupy the
                ' pairs starting at +2, +23, +44 and +65.
                CnfgInStr4Prm.DigIN37Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 2 + ddi) And &HFF)
                CnfgInStr4Prm.DigIN37Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 2 + ddi) >> 8) And &HFF))
                CnfgInStr4Prm.DigIN38Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 13 + ddi) And &HFF)
                CnfgInStr4Prm.DigIN38Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 13 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 23 + ddi) And &HFF)
                CnfgInStr4Prm.DigIN39Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 23 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DigIN40Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 34 + ddi) And &HFF)
                CnfgInStr4Prm.DigIN40Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 34 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DigIN41Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 44 + ddi) And &HFF)
                CnfgInStr4Prm.DigIN41Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 44 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DigIN42Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 55 + ddi) And &HFF)
                CnfgInStr4Prm.DigIN42Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 55 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DigIN43Str(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 65 + ddi) And &HFF)
                CnfgInStr4Prm.DigIN43Str(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 65 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DigIN44Str(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 76 + ddi) And &HFF)
                CnfgInStr4Prm.DigIN44Str(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 76 + ddi) >> 8)) And &HFF)
                ' The last two pairs use the same 21-register layout. DNSIpConfAddress and
                ' DNSMmbrshpAddress share +86..+106, and DNSDomainName and DNSUsrNmPassWord share
                ' +107..+127.
                CnfgInStr4Prm.DNSIpConfAddress(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 86 + ddi) And &HFF)
                CnfgInStr4Prm.DNSIpConfAddress(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 86 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 97 + ddi) And &HFF)
                CnfgInStr4Prm.DNSMmbrshpAddress(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 97 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DNSDomainName(2 * ddi) = CByte(MBVariable.MBRdRegBuf(BlckNum + 107 + ddi) And &HFF)
                CnfgInStr4Prm.DNSDomainName(2 * ddi + 1) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 107 + ddi) >> 8)) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * ddi + 1) = CByte(MBVariable.MBRdRegBuf(BlckNum + 118 + ddi) And &HFF)
                CnfgInStr4Prm.DNSUsrNmPassWord(2 * ddi + 2) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 118 + ddi) >> 8)) And &HFF)
            Next

            ' Seam registers for block 14. Registers +96 and +117 join the fields of the last two
            ' pairs.
            CnfgInStr4Prm.DigIN37Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 12) And &HFF)
            CnfgInStr4Prm.DigIN38Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 12) >> 8)) And &HFF)
            CnfgInStr4Prm.DigIN39Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 33) And &HFF)
            CnfgInStr4Prm.DigIN40Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 33) >> 8)) And &HFF)
            CnfgInStr4Prm.DigIN41Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 54) And &HFF)
            CnfgInStr4Prm.DigIN42Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 54) >> 8)) And &HFF)
            CnfgInStr4Prm.DigIN43Str(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 75) And &HFF)
            CnfgInStr4Prm.DigIN44Str(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 75) >> 8)) And &HFF)
            CnfgInStr4Prm.DNSIpConfAddress(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 96) And &HFF)
            CnfgInStr4Prm.DNSMmbrshpAddress(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 96) >> 8)) And &HFF)
            CnfgInStr4Prm.DNSDomainName(20) = CByte(MBVariable.MBRdRegBuf(BlckNum + 117) And &HFF)
            CnfgInStr4Prm.DNSUsrNmPassWord(0) = CByte((CInt(MBVariable.MBRdRegBuf(BlckNum + 117) >> 8)) And &HFF)

            ' Returns 1 once all 252 bytes of block 14 have been copied.
            RetVar = 1
            Return RetVar
        Catch ex As Exception
            ' Any exception is shown only when SendErrEnable is set, and 0 is returned with the
            ' fields partly updated.
            If SendErrEnable Then
                MsgBox("InitSetCnfgInStr4Prm() : ---> " & ex.Message, _
                            MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function


End Class
End Namespace
