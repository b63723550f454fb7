' Copies two 128-register blocks of byte strings between the register buffers and the structures
' CnfgInStr2Prm and CnfgInStr3Prm. The block at 1536 holds arrays 13 to 24 and the block at 1664
' holds arrays 25 to 36. The InitSet functions unpack MBRdRegBuf into the structures. The InitGet
' functions pack the structures back into MBWrRegBuf and store a byte checksum in ChckSumBuf. In
' each block, register 0 holds the marker &HAAAA and register 1 a checksum, and registers 2 to 127
' hold twelve 21-byte arrays packed two bytes per register, low byte first. An InitGet packs
' whatever the structure currently holds, so the structure must already be filled, for example by
' the matching InitSet.
Imports System.Drawing.Drawing2D


Namespace D9001D
Partial Public Class MainFrmm
    Inherits Form

    ' =========================================================================================================================================================
    ' Cnfg InStr 2-3 Prm Config and Init Param Section
    ' =========================================================================================================================================================

    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Working copies of the two blocks. Edits made to these fields reach MBWrRegBuf only when the
    ''' matching InitGet function runs, and they are overwritten whenever the matching InitSet
    ''' function succeeds past its marker check.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr

    ''' <summary>
    ''' Unpacks registers 1536 to 1663 of MBRdRegBuf into CnfgInStr2Prm and returns cONE, or cZERO
    ''' on a wrong marker or an exception. On a wrong marker only BlockInitMark and BlockChckSum
    ''' change, and the byte arrays keep their previous contents.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Dim i As Integer

        Dim trReg As Integer

        Try
            InitSetCnfgInStr2Prm = cZERO

            ' Base register of the block. InitGetCnfgInStr2Prm uses the same base, so reading and
            ' writing address the same 128 registers and every offset below is relative to it.
            trReg = 1536

            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(trReg + 0)
            ' The stored checksum is copied as read; nothing in this function recomputes or
            ' compares it.
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(trReg + 1)

            ' Any marker other than &HAAAA stops here with cZERO still set as the result, so an
            ' uninitialised block never overwrites the arrays.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then

                Exit Function

            End If

            ' Pairs of arrays share 21-register runs (2-22, 23-43, 44-64, 65-85, 86-106, 107-127).
            ' The first array of a pair takes bytes 0-19 from the run's first ten registers, and
            ' the second takes bytes 1-20 from its last ten. For example, with i = 3, register
            ' 1536+5 holding &H1234 gives DigIN13Str(6) = &H34 and DigIN13Str(7) = &H12.
            For i = 0 To 9

                CnfgInStr2Prm.DigIN13Str(2 * i) = CByte(MBRdRegBuf(trReg + 2 + i) And 255)
                CnfgInStr2Prm.DigIN13Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 2 + i) >> 8) And 255)
                ' Offset 13 skips the shared register 12. The index starts at 1 because index 0 of
                ' the second array comes from the high byte of register 12 after the loop.
                CnfgInStr2Prm.DigIN14Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 13 + i) And 255)
                CnfgInStr2Prm.DigIN14Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 13 + i) >> 8) And 255)

                CnfgInStr2Prm.DigIN15Str(2 * i) = CByte(MBRdRegBuf(trReg + 23 + i) And 255)
                CnfgInStr2Prm.DigIN15Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 23 + i) >> 8) And 255)
                CnfgInStr2Prm.DigIN16Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 34 + i) And 255)
                CnfgInStr2Prm.DigIN16Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 34 + i) >> 8) And 255)

                CnfgInStr2Prm.DigIN17Str(2 * i) = CByte(MBRdRegBuf(trReg + 44 + i) And 255)
                CnfgInStr2Prm.DigIN17Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 44 + i) >> 8) And 255)
                CnfgInStr2Prm.DigIN18Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 55 + i) And 255)
                CnfgInStr2Prm.DigIN18Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 55 + i) >> 8) And 255)

                CnfgInStr2Prm.DigIN19Str(2 * i) = CByte(MBRdRegBuf(trReg + 65 + i) And 255)
                CnfgInStr2Prm.DigIN19Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 65 + i) >> 8) And 255)
                CnfgInStr2Prm.DigIN20Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 76 + i) And 255)
                CnfgInStr2Prm.DigIN20Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 76 + i) >> 8) And 255)

                CnfgInStr2Prm.DigIN21Str(2 * i) = CByte(MBRdRegBuf(trReg + 86 + i) And 255)
                CnfgInStr2Prm.DigIN21Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 86 + i) >> 8) And 255)
                CnfgInStr2Prm.DigIN22Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 97 + i) And 255)
                CnfgInStr2Prm.DigIN22Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 97 + i) >> 8) And 255)

                CnfgInStr2Prm.DigIN23Str(2 * i) = CByte(MBRdRegBuf(trReg + 107 + i) And 255)
                CnfgInStr2Prm.DigIN23Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 107 + i) >> 8) And 255)
                CnfgInStr2Prm.DigIN24Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 118 + i) And 255)
                CnfgInStr2Prm.DigIN24Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 118 + i) >> 8) And 255)

            Next
            ' Middle register of each run (12, 33, 54, 75, 96, 117): its low byte ends the first
            ' array at index 20 and its high byte starts the second array at index 0. Every array
            ' therefore needs at least 21 elements, or the Catch path returns cZERO.
            CnfgInStr2Prm.DigIN13Str(20) = CByte(MBRdRegBuf(trReg + 12) And 255)
            CnfgInStr2Prm.DigIN14Str(0) = CByte((MBRdRegBuf(trReg + 12) >> 8) And 255)
            CnfgInStr2Prm.DigIN15Str(20) = CByte(MBRdRegBuf(trReg + 33) And 255)
            CnfgInStr2Prm.DigIN16Str(0) = CByte((MBRdRegBuf(trReg + 33) >> 8) And 255)
            CnfgInStr2Prm.DigIN17Str(20) = CByte(MBRdRegBuf(trReg + 54) And 255)
            CnfgInStr2Prm.DigIN18Str(0) = CByte((MBRdRegBuf(trReg + 54) >> 8) And 255)

            CnfgInStr2Prm.DigIN19Str(20) = CByte(MBRdRegBuf(trReg + 75) And 255)
            CnfgInStr2Prm.DigIN20Str(0) = CByte((MBRdRegBuf(trReg + 75) >> 8) And 255)
            CnfgInStr2Prm.DigIN21Str(20) = CByte(MBRdRegBuf(trReg + 96) And 255)
            CnfgInStr2Prm.DigIN22Str(0) = CByte((MBRdRegBuf(trReg + 96) >> 8) And 255)
            CnfgInStr2Prm.DigIN23Str(20) = CByte(MBRdRegBuf(trReg + 117) And 255)
            CnfgInStr2Prm.DigIN24Str(0) = CByte((MBRdRegBuf(trReg + 117) >> 8) And 255)

            ' Reached only after all 126 data registers are unpacked, so cONE means the whole
            ' structure reflects the read buffer.
            InitSetCnfgInStr2Prm = cONE


        Catch ex As Exception
            ' The message appears only when DebgLog is set; otherwise the caller sees just cZERO.
            ' Arrays filled before the exception keep their new values.
            If DebgLog Then MsgBox("InitSetCnfgInStr2Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr2Prm = cZERO
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgInStr2Prm into registers 1536 to 1663 of MBWrRegBuf with the layout
    ''' InitSetCnfgInStr2Prm reads, then sums the packed bytes into ChckSumBuf(13). Returns cONE on
    ''' success, and cZERO on a wrong marker or an exception.
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Dim i As Integer
        Dim ChckSum As UShort

        Dim trReg As Integer

        Try
            InitGetCnfgInStr2Prm = cZERO

            trReg = 1536

            ' These two registers are written before the marker check, so even a rejected block
            ' leaves its marker and a zero in register 1 of the write buffer.
            MBWrRegBuf(trReg + 0) = CnfgInStr2Prm.BlockInitMark
            MBWrRegBuf(trReg + 1) = cZERO

            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then

                Exit Function

            End If

            For i = 0 To 9

                ' Each register is built in two steps. The plain assignment puts the even byte in
                ' bits 0-7 and discards any earlier register value. The += then adds the odd byte
                ' shifted into bits 8-15, and the mask 65280 keeps only those bits. For example,
                ' bytes &H34 and &H12 give &H0034 + &H1200 = &H1234.
                MBWrRegBuf(trReg + 2 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN13Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 2 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN13Str(2 * i + 1)) << 8) And 65280)
                ' The second array of the pair starts at index 1 here; its index 0 is packed into
                ' the shared register 12 after the loop.
                MBWrRegBuf(trReg + 13 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN14Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 13 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN14Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 23 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN15Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 23 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN15Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 34 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN16Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 34 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN16Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 44 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN17Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 44 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN17Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 55 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN18Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 55 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN18Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 65 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN19Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 65 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN19Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 76 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN20Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 76 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN20Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 86 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN21Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 86 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN21Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 97 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN22Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 97 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN22Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 107 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN23Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 107 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN23Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 118 + i) = CUShort(CUInt(CnfgInStr2Prm.DigIN24Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 118 + i) += CUShort((CUShort(CnfgInStr2Prm.DigIN24Str(2 * i + 2)) << 8) And 65280)

            Next
            ' Builds the six shared middle registers, the reverse of the unpacking after the read
            ' loop: byte 20 of one array goes low and byte 0 of the next goes high.
            MBWrRegBuf(trReg + 12) = CUShort(CUInt(CnfgInStr2Prm.DigIN13Str(20)) And 255UI)
            MBWrRegBuf(trReg + 12) += CUShort((CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And 65280)
            MBWrRegBuf(trReg + 33) = CUShort(CUInt(CnfgInStr2Prm.DigIN15Str(20)) And 255UI)
            MBWrRegBuf(trReg + 33) += CUShort((CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And 65280)
            MBWrRegBuf(trReg + 54) = CUShort(CUInt(CnfgInStr2Prm.DigIN17Str(20)) And 255UI)
            MBWrRegBuf(trReg + 54) += CUShort((CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And 65280)

            MBWrRegBuf(trReg + 75) = CUShort(CUInt(CnfgInStr2Prm.DigIN19Str(20)) And 255UI)
            MBWrRegBuf(trReg + 75) += CUShort((CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And 65280)
            MBWrRegBuf(trReg + 96) = CUShort(CUInt(CnfgInStr2Prm.DigIN21Str(20)) And 255UI)
            MBWrRegBuf(trReg + 96) += CUShort((CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And 65280)
            MBWrRegBuf(trReg + 117) = CUShort(CUInt(CnfgInStr2Prm.DigIN23Str(20)) And 255UI)
            MBWrRegBuf(trReg + 117) += CUShort((CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And 65280)

            ' Adds both bytes of every data register from 2 to 127, leaving out the marker and
            ' register 1. The 252 bytes of at most 255 each can total no more than 64260, which
            ' fits in UShort, so the CUShort conversion cannot overflow.
            ChckSum = cZERO
            For i = 2 To 127
                ChckSum = CUShort(ChckSum + (MBWrRegBuf(trReg + i) And 255) + (MBWrRegBuf(trReg + i) >> 8))
            Next i

            ' The sum is kept in slot 13 of ChckSumBuf; register 1 of the block stays at cZERO as
            ' written above.
            ChckSumBuf(13) = ChckSum

            InitGetCnfgInStr2Prm = cONE

        Catch ex As Exception
            ' Shown only when DebgLog is set; registers written before the exception keep their
            ' new values.
            If DebgLog Then MsgBox("InitGetCnfgInStr2Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr2Prm = cZERO
        End Try
    End Function

    ''' <summary>
    ''' Same unpacking as InitSetCnfgInStr2Prm, applied to registers 1664 to 1791 and arrays 25 to
    ''' 36 of CnfgInStr3Prm. Returns cONE on success, and cZERO on a wrong marker or an exception.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte
        Dim i As Integer

        Dim trReg As Integer

        Try
            InitSetCnfgInStr3Prm = cZERO

            ' 1664 is 1536 + 128, so this block starts right after the 128 registers of the
            ' previous block.
            trReg = 1664

            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(trReg + 0)
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(trReg + 1)

            ' A wrong marker leaves arrays 25 to 36 unchanged and returns cZERO.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then

                Exit Function

            End If

            ' Uses the same 21-register runs as the previous block: ten registers per array inside
            ' the loop, plus one shared middle register per pair afterwards.
            For i = 0 To 9

                CnfgInStr3Prm.DigIN25Str(2 * i) = CByte(MBRdRegBuf(trReg + 2 + i) And 255)
                CnfgInStr3Prm.DigIN25Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 2 + i) >> 8) And 255)
                CnfgInStr3Prm.DigIN26Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 13 + i) And 255)
                CnfgInStr3Prm.DigIN26Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 13 + i) >> 8) And 255)

                CnfgInStr3Prm.DigIN27Str(2 * i) = CByte(MBRdRegBuf(trReg + 23 + i) And 255)
                CnfgInStr3Prm.DigIN27Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 23 + i) >> 8) And 255)
                CnfgInStr3Prm.DigIN28Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 34 + i) And 255)
                CnfgInStr3Prm.DigIN28Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 34 + i) >> 8) And 255)

                CnfgInStr3Prm.DigIN29Str(2 * i) = CByte(MBRdRegBuf(trReg + 44 + i) And 255)
                CnfgInStr3Prm.DigIN29Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 44 + i) >> 8) And 255)
                CnfgInStr3Prm.DigIN30Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 55 + i) And 255)
                CnfgInStr3Prm.DigIN30Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 55 + i) >> 8) And 255)

                CnfgInStr3Prm.DigIN31Str(2 * i) = CByte(MBRdRegBuf(trReg + 65 + i) And 255)
                CnfgInStr3Prm.DigIN31Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 65 + i) >> 8) And 255)
                CnfgInStr3Prm.DigIN32Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 76 + i) And 255)
                CnfgInStr3Prm.DigIN32Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 76 + i) >> 8) And 255)

                CnfgInStr3Prm.DigIN33Str(2 * i) = CByte(MBRdRegBuf(trReg + 86 + i) And 255)
                CnfgInStr3Prm.DigIN33Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 86 + i) >> 8) And 255)
                CnfgInStr3Prm.DigIN34Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 97 + i) And 255)
                CnfgInStr3Prm.DigIN34Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 97 + i) >> 8) And 255)

                CnfgInStr3Prm.DigIN35Str(2 * i) = CByte(MBRdRegBuf(trReg + 107 + i) And 255)
                CnfgInStr3Prm.DigIN35Str(2 * i + 1) = CByte((MBRdRegBuf(trReg + 107 + i) >> 8) And 255)
                CnfgInStr3Prm.DigIN36Str(2 * i + 1) = CByte(MBRdRegBuf(trReg + 118 + i) And 255)
                CnfgInStr3Prm.DigIN36Str(2 * i + 2) = CByte((MBRdRegBuf(trReg + 118 + i) >> 8) And 255)

            Next
            ' The shared middle registers supply index 20 of the first array and index 0 of the
            ' second, so these arrays also need 21 elements.
            CnfgInStr3Prm.DigIN25Str(20) = CByte(MBRdRegBuf(trReg + 12) And 255)
            CnfgInStr3Prm.DigIN26Str(0) = CByte((MBRdRegBuf(trReg + 12) >> 8) And 255)

            CnfgInStr3Prm.DigIN27Str(20) = CByte(MBRdRegBuf(trReg + 33) And 255)
            CnfgInStr3Prm.DigIN28Str(0) = CByte((MBRdRegBuf(trReg + 33) >> 8) And 255)
            CnfgInStr3Prm.DigIN29Str(20) = CByte(MBRdRegBuf(trReg + 54) And 255)
            CnfgInStr3Prm.DigIN30Str(0) = CByte((MBRdRegBuf(trReg + 54) >> 8) And 255)

            CnfgInStr3Prm.DigIN31Str(20) = CByte(MBRdRegBuf(trReg + 75) And 255)
            CnfgInStr3Prm.DigIN32Str(0) = CByte((MBRdRegBuf(trReg + 75) >> 8) And 255)
            CnfgInStr3Prm.DigIN33Str(20) = CByte(MBRdRegBuf(trReg + 96) And 255)
            CnfgInStr3Prm.DigIN34Str(0) = CByte((MBRdRegBuf(trReg + 96) >> 8) And 255)
            CnfgInStr3Prm.DigIN35Str(20) = CByte(MBRdRegBuf(trReg + 117) And 255)
            CnfgInStr3Prm.DigIN36Str(0) = CByte((MBRdRegBuf(trReg + 117) >> 8) And 255)

            ' Returned only after every data register of this block has been unpacked.
            InitSetCnfgInStr3Prm = cONE

        Catch ex As Exception
            ' Silent unless DebgLog is set; a partial update of CnfgInStr3Prm can remain.
            If DebgLog Then MsgBox("InitSetCnfgInStr3Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr3Prm = cZERO
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgInStr3Prm into registers 1664 to 1791 of MBWrRegBuf with the layout
    ''' InitSetCnfgInStr3Prm reads, and stores the byte sum in ChckSumBuf(14).
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Dim i As Integer
        Dim ChckSum As UShort

        Dim trReg As Integer

        Try
            InitGetCnfgInStr3Prm = cZERO

            trReg = 1664

            ' The marker and a zero in register 1 are written before the marker check, as in the
            ' previous block.
            MBWrRegBuf(trReg + 0) = CnfgInStr3Prm.BlockInitMark
            MBWrRegBuf(trReg + 1) = cZERO

            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then

                Exit Function

            End If

            ' The low byte is assigned first and the high byte added second; reversing the order
            ' would let the assignment erase the high byte.
            For i = 0 To 9


                MBWrRegBuf(trReg + 2 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN25Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 2 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN25Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 13 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN26Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 13 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN26Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 23 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN27Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 23 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN27Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 34 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN28Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 34 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN28Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 44 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN29Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 44 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN29Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 55 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN30Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 55 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN30Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 65 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN31Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 65 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN31Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 76 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN32Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 76 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN32Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 86 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN33Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 86 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN33Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 97 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN34Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 97 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN34Str(2 * i + 2)) << 8) And 65280)

                MBWrRegBuf(trReg + 107 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN35Str(2 * i)) And 255UI)
                MBWrRegBuf(trReg + 107 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN35Str(2 * i + 1)) << 8) And 65280)
                MBWrRegBuf(trReg + 118 + i) = CUShort(CUInt(CnfgInStr3Prm.DigIN36Str(2 * i + 1)) And 255UI)
                MBWrRegBuf(trReg + 118 + i) += CUShort((CUShort(CnfgInStr3Prm.DigIN36Str(2 * i + 2)) << 8) And 65280)

            Next
            ' The shared middle registers come last. Each joins byte 20 of one array with byte 0
            ' of the next, mirroring the unpacking in InitSetCnfgInStr3Prm.
            MBWrRegBuf(trReg + 12) = CUShort(CUInt(CnfgInStr3Prm.DigIN25Str(20)) And 255UI)
            MBWrRegBuf(trReg + 12) += CUShort((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And 65280)

            MBWrRegBuf(trReg + 33) = CUShort(CUInt(CnfgInStr3Prm.DigIN27Str(20)) And 255UI)
            MBWrRegBuf(trReg + 33) += CUShort((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And 65280)
            MBWrRegBuf(trReg + 54) = CUShort(CUInt(CnfgInStr3Prm.DigIN29Str(20)) And 255UI)
            MBWrRegBuf(trReg + 54) += CUShort((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And 65280)

            MBWrRegBuf(trReg + 75) = CUShort(CUInt(CnfgInStr3Prm.DigIN31Str(20)) And 255UI)
            MBWrRegBuf(trReg + 75) += CUShort((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And 65280)
            MBWrRegBuf(trReg + 96) = CUShort(CUInt(CnfgInStr3Prm.DigIN33Str(20)) And 255UI)
            MBWrRegBuf(trReg + 96) += CUShort((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And 65280)
            MBWrRegBuf(trReg + 117) = CUShort(CUInt(CnfgInStr3Prm.DigIN35Str(20)) And 255UI)
            MBWrRegBuf(trReg + 117) += CUShort((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And 65280)

            ' Same byte sum over registers 2 to 127 relative to 1664, bounded by 64260, so it
            ' stays within UShort.
            ChckSum = cZERO
            For i = 2 To 127
                ChckSum = CUShort(ChckSum + (MBWrRegBuf(trReg + i) And 255) + (MBWrRegBuf(trReg + i) >> 8))
            Next i

            ' Slot 14 of ChckSumBuf holds this block's sum, next to slot 13 for the previous
            ' block.
            ChckSumBuf(14) = ChckSum

            InitGetCnfgInStr3Prm = cONE

        Catch ex As Exception
            ' Shown only when DebgLog is set; the caller otherwise sees only cZERO.
            If DebgLog Then MsgBox("InitGetCnfgInStr3Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr3Prm = cZERO
        End Try
    End Function
    
End Class
End Namespace
