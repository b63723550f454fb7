Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
    ''' <summary>
    ''' Holds one computed checksum per register block. It must reach index 13 before
    ''' InitGetCnfgInStr2Prm runs. Otherwise the write throws, the error is caught and the function
    ''' returns 0.
    ''' </summary>
    Dim ChckSumBuf() As UShort


    ''' <summary>
    ''' Packs the names of inputs 01 to 12 into the write buffer block at 1408 and stores the
    ''' block's byte sum in ChckSumBuf(12). Returns 1 on success. Returns 0 when the block is not
    ''' marked or when any step throws.
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte
        Dim RetVal As Byte
        Dim K As Integer
        Dim Base As Integer
        Dim RegVal As UShort

        Try
            RetVal = 0
            ' Blocks are 128 registers apart: 1408 = 11 x 128, then 1536 and 1664. Offsets 0 to
            ' 127 from Base stay inside one block.
            Base = 1408

            MBVariable.MBWrRegBuf(Base + 0) = CnfgInStr1Prm.BlockInitMark
            ' The checksum register is always written as 0. The computed sum goes only to
            ' ChckSumBuf.
            MBVariable.MBWrRegBuf(Base + 1) = 0 ' Block Checksum

            ' An unmarked block still has its mark and a zero checksum written. Its name registers
            ' keep their old contents and ChckSumBuf(12) is not updated.
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                Return (RetVal)
            End If

            ' Each pair of 21-character names takes 42 bytes, which is 21 registers. The pairs
            ' start at offsets 2, 23, 44, 65, 86 and 107, so the six pairs fill offsets 2 to 127
            ' exactly. Each name array must accept indexes 0 to 20.
            For K = 0 To 9
                ' Each register is set with = before the high byte is added with +=. This clears
                ' what the buffer held before, so the order of the two lines matters.
                MBVariable.MBWrRegBuf(Base + 2 + K) = CnfgInStr1Prm.DigIN01Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 2 + K) += (CUShort(CnfgInStr1Prm.DigIN01Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                ' The second name of a pair starts in the high byte of the shared register. So its
                ' registers hold characters (1,2), (3,4) and so on up to (19,20), ten registers in
                ' all.
                MBVariable.MBWrRegBuf(Base + 13 + K) = CnfgInStr1Prm.DigIN02Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 13 + K) += (CUShort(CnfgInStr1Prm.DigIN02Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 23 + K) = CnfgInStr1Prm.DigIN03Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 23 + K) += (CUShort(CnfgInStr1Prm.DigIN03Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 34 + K) = CnfgInStr1Prm.DigIN04Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 34 + K) += (CUShort(CnfgInStr1Prm.DigIN04Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 44 + K) = CnfgInStr1Prm.DigIN05Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 44 + K) += (CUShort(CnfgInStr1Prm.DigIN05Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 55 + K) = CnfgInStr1Prm.DigIN06Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 55 + K) += (CUShort(CnfgInStr1Prm.DigIN06Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 65 + K) = CnfgInStr1Prm.DigIN07Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 65 + K) += (CUShort(CnfgInStr1Prm.DigIN07Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 76 + K) = CnfgInStr1Prm.DigIN08Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 76 + K) += (CUShort(CnfgInStr1Prm.DigIN08Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 86 + K) = CnfgInStr1Prm.DigIN09Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 86 + K) += (CUShort(CnfgInStr1Prm.DigIN09Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 97 + K) = CnfgInStr1Prm.DigIN10Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 97 + K) += (CUShort(CnfgInStr1Prm.DigIN10Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 107 + K) = CnfgInStr1Prm.DigIN11Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 107 + K) += (CUShort(CnfgInStr1Prm.DigIN11Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 118 + K) = CnfgInStr1Prm.DigIN12Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 118 + K) += (CUShort(CnfgInStr1Prm.DigIN12Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..
            Next
            ' The loop never writes offsets 12, 33, 54, 75, 96 and 117, so each shared register is
            ' set here. The low byte holds the last character of the first name and the high byte
            ' holds the first character of the next name.
            MBVariable.MBWrRegBuf(Base + 12) = CnfgInStr1Prm.DigIN01Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 12) += (CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 33) = CnfgInStr1Prm.DigIN03Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 33) += (CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 54) = CnfgInStr1Prm.DigIN05Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 54) += (CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 75) = CnfgInStr1Prm.DigIN07Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 75) += (CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 96) = CnfgInStr1Prm.DigIN09Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 96) += (CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 117) = CnfgInStr1Prm.DigIN11Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 117) += (CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            ' Calculate Checksum
            RegVal = 0
            ' Sums every byte of offsets 2 to 127, so the mark and checksum registers are left
            ' out. That is 126 registers, or 252 bytes, so the sum is at most 252 x 255 = 64260.
            ' This fits in a UShort, so the += cannot overflow.
            For K = 2 To 127
                RegVal += (MBVariable.MBWrRegBuf(Base + K) And &HFF)
                RegVal += (MBVariable.MBWrRegBuf(Base + K) >> 8)
            Next

            ' Must stay after all the name registers are written, or the sum would cover stale
            ' bytes.
            ChckSumBuf(12) = RegVal

            RetVal = &H1

            Return (RetVal)
        Catch ex As Exception
#If (MbDebugBuild <> 0) Then
            MsgBox("InitGetCnfgInStr1Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
#End If
            ' Any exception returns 0 with the buffer possibly part written. The message box shows
            ' only in builds where MbDebugBuild is not 0.
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the names of inputs 13 to 24 from the read buffer block at 1536. It uses the same
    ''' register layout as the packing methods. Returns 1 on success and 0 when the block is
    ''' unmarked or a step throws.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Dim RetVal As Byte
        Dim K As Integer
        Dim Base As Integer


        Try
            RetVal = 0
            Base = 1536

            ' The mark and the stored checksum are copied even when the block turns out to be
            ' unmarked.
            CnfgInStr2Prm.BlockInitMark = MBVariable.MBRdRegBuf(Base + 0)
            CnfgInStr2Prm.BlockChckSum = MBVariable.MBRdRegBuf(Base + 1) ' Block Checksum

            ' On an unmarked block the names are left as they were, so the settings keep their
            ' earlier text.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then
                Return (RetVal)
            End If

            ' The layout mirrors InitGetCnfgInStr2Prm. Any change to offsets or character order
            ' must be made in both, or the names will come back shifted by one character.
            For K = 0 To 9

                CnfgInStr2Prm.DigIN13Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 2 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr2Prm.DigIN13Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 2 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                ' For the second name of a pair, the low byte is the odd character and the high
                ' byte is the even character that follows it.
                CnfgInStr2Prm.DigIN14Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 13 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr2Prm.DigIN14Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 13 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr2Prm.DigIN15Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 23 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr2Prm.DigIN15Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 23 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr2Prm.DigIN16Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 34 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr2Prm.DigIN16Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 34 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr2Prm.DigIN17Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 44 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr2Prm.DigIN17Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 44 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr2Prm.DigIN18Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 55 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr2Prm.DigIN18Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 55 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr2Prm.DigIN19Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 65 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr2Prm.DigIN19Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 65 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr2Prm.DigIN20Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 76 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr2Prm.DigIN20Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 76 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr2Prm.DigIN21Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 86 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr2Prm.DigIN21Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 86 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr2Prm.DigIN22Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 97 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr2Prm.DigIN22Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 97 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr2Prm.DigIN23Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 107 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr2Prm.DigIN23Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 107 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr2Prm.DigIN24Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 118 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr2Prm.DigIN24Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 118 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

            Next
            ' Offset 12 splits across two names. Its low byte closes DigIN13Str and its high byte
            ' opens DigIN14Str.
            CnfgInStr2Prm.DigIN13Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 12) And &HFF) ' Low Byte ' Character 20
            CnfgInStr2Prm.DigIN14Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 12) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr2Prm.DigIN15Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 33) And &HFF) ' Low Byte ' Character 20
            CnfgInStr2Prm.DigIN16Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 33) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr2Prm.DigIN17Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 54) And &HFF) ' Low Byte ' Character 20
            CnfgInStr2Prm.DigIN18Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 54) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr2Prm.DigIN19Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 75) And &HFF) ' Low Byte ' Character 20
            CnfgInStr2Prm.DigIN20Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 75) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr2Prm.DigIN21Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 96) And &HFF) ' Low Byte ' Character 20
            CnfgInStr2Prm.DigIN22Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 96) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr2Prm.DigIN23Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 117) And &HFF) ' Low Byte ' Character 20
            CnfgInStr2Prm.DigIN24Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 117) >> 8) And &HFF) ' High Byte ' Character 0

            RetVal = &H1

            Return (RetVal)
        Catch ex As Exception
#If (MbDebugBuild <> 0) Then
            MsgBox("InitSetCnfgInStr2Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
#End If
            ' As with packing, a failure here can leave some names updated and others not.
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Packs the names of inputs 13 to 24 into the write buffer block at 1536 and stores the byte
    ''' sum in ChckSumBuf(13). It uses the same layout, checksum range and return values as
    ''' InitGetCnfgInStr1Prm.
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Dim RetVal As Byte
        Dim K As Integer
        Dim Base As Integer
        Dim RegVal As UShort

        Try
            RetVal = 0
            Base = 1536

            ' Written before the mark check, so an unmarked block still has its mark and a zero
            ' checksum in the buffer.
            MBVariable.MBWrRegBuf(Base + 0) = CnfgInStr2Prm.BlockInitMark
            MBVariable.MBWrRegBuf(Base + 1) = 0 ' Block Checksum

            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then
                Return (RetVal)
            End If

            For K = 0 To 9
                MBVariable.MBWrRegBuf(Base + 2 + K) = CnfgInStr2Prm.DigIN13Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 2 + K) += (CUShort(CnfgInStr2Prm.DigIN13Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 13 + K) = CnfgInStr2Prm.DigIN14Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 13 + K) += (CUShort(CnfgInStr2Prm.DigIN14Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 23 + K) = CnfgInStr2Prm.DigIN15Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 23 + K) += (CUShort(CnfgInStr2Prm.DigIN15Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 34 + K) = CnfgInStr2Prm.DigIN16Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 34 + K) += (CUShort(CnfgInStr2Prm.DigIN16Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 44 + K) = CnfgInStr2Prm.DigIN17Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 44 + K) += (CUShort(CnfgInStr2Prm.DigIN17Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 55 + K) = CnfgInStr2Prm.DigIN18Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 55 + K) += (CUShort(CnfgInStr2Prm.DigIN18Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 65 + K) = CnfgInStr2Prm.DigIN19Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 65 + K) += (CUShort(CnfgInStr2Prm.DigIN19Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 76 + K) = CnfgInStr2Prm.DigIN20Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 76 + K) += (CUShort(CnfgInStr2Prm.DigIN20Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 86 + K) = CnfgInStr2Prm.DigIN21Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 86 + K) += (CUShort(CnfgInStr2Prm.DigIN21Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 97 + K) = CnfgInStr2Prm.DigIN22Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 97 + K) += (CUShort(CnfgInStr2Prm.DigIN22Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..

                MBVariable.MBWrRegBuf(Base + 107 + K) = CnfgInStr2Prm.DigIN23Str(2 * K + 0) And &HFF ' Low Byte ' Characters 0,2,4,..
                MBVariable.MBWrRegBuf(Base + 107 + K) += (CUShort(CnfgInStr2Prm.DigIN23Str(2 * K + 1)) << 8) And &HFF00 ' High Byte ' Characters 1,3,5,..

                MBVariable.MBWrRegBuf(Base + 118 + K) = CnfgInStr2Prm.DigIN24Str(2 * K + 1) And &HFF ' Low Byte ' Characters 1,3,5,..
                MBVariable.MBWrRegBuf(Base + 118 + K) += (CUShort(CnfgInStr2Prm.DigIN24Str(2 * K + 2)) << 8) And &HFF00 ' High Byte ' Characters 2,4,6,..
            Next
            MBVariable.MBWrRegBuf(Base + 12) = CnfgInStr2Prm.DigIN13Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 12) += (CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 33) = CnfgInStr2Prm.DigIN15Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 33) += (CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 54) = CnfgInStr2Prm.DigIN17Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 54) += (CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 75) = CnfgInStr2Prm.DigIN19Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 75) += (CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 96) = CnfgInStr2Prm.DigIN21Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 96) += (CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            MBVariable.MBWrRegBuf(Base + 117) = CnfgInStr2Prm.DigIN23Str(20) And &HFF ' Low Byte ' Character 20
            MBVariable.MBWrRegBuf(Base + 117) += (CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00 ' High Byte ' Character 0

            ' Calculate Checksum
            RegVal = 0
            For K = 2 To 127
                RegVal += (MBVariable.MBWrRegBuf(Base + K) And &HFF)
                RegVal += (MBVariable.MBWrRegBuf(Base + K) >> 8)
            Next

            ' Index 13 belongs to the block at 1536, and index 12 belongs to the block at 1408.
            ChckSumBuf(13) = RegVal

            RetVal = &H1

            Return (RetVal)
        Catch ex As Exception
#If (MbDebugBuild <> 0) Then
            MsgBox("InitGetCnfgInStr2Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
#End If
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the names of inputs 25 to 36 from the read buffer block at 1664. It has the same
    ''' layout and return values as InitSetCnfgInStr2Prm.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte
        Dim RetVal As Byte
        Dim K As Integer
        Dim Base As Integer


        Try
            RetVal = 0
            Base = 1664

            CnfgInStr3Prm.BlockInitMark = MBVariable.MBRdRegBuf(Base + 0)
            CnfgInStr3Prm.BlockChckSum = MBVariable.MBRdRegBuf(Base + 1) ' Block Checksum

            ' Only &HAAAA marks a filled block. Any other value leaves the names unchanged and
            ' returns 0.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then
                Return (RetVal)
            End If

            For K = 0 To 9

                CnfgInStr3Prm.DigIN25Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 2 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr3Prm.DigIN25Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 2 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr3Prm.DigIN26Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 13 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr3Prm.DigIN26Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 13 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr3Prm.DigIN27Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 23 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr3Prm.DigIN27Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 23 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr3Prm.DigIN28Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 34 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr3Prm.DigIN28Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 34 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr3Prm.DigIN29Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 44 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr3Prm.DigIN29Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 44 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr3Prm.DigIN30Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 55 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr3Prm.DigIN30Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 55 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr3Prm.DigIN31Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 65 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr3Prm.DigIN31Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 65 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr3Prm.DigIN32Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 76 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr3Prm.DigIN32Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 76 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr3Prm.DigIN33Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 86 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr3Prm.DigIN33Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 86 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr3Prm.DigIN34Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 97 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr3Prm.DigIN34Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 97 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

                CnfgInStr3Prm.DigIN35Str(2 * K + 0) = CByte(MBVariable.MBRdRegBuf(Base + 107 + K) And &HFF) ' Low Byte ' Characters 0,2,4,..
                CnfgInStr3Prm.DigIN35Str(2 * K + 1) = CByte((MBVariable.MBRdRegBuf(Base + 107 + K) >> 8) And &HFF) ' High Byte ' Characters 1,3,5,..

                CnfgInStr3Prm.DigIN36Str(2 * K + 1) = CByte(MBVariable.MBRdRegBuf(Base + 118 + K) And &HFF) ' Low Byte ' Characters 1,3,5,..
                CnfgInStr3Prm.DigIN36Str(2 * K + 2) = CByte((MBVariable.MBRdRegBuf(Base + 118 + K) >> 8) And &HFF) ' High Byte ' Characters 2,4,6,..

            Next
            ' These six shared registers sit at offsets 12, 33, 54, 75, 96 and 117, one for each
            ' pair of names.
            CnfgInStr3Prm.DigIN25Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 12) And &HFF) ' Low Byte ' Character 20
            CnfgInStr3Prm.DigIN26Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 12) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr3Prm.DigIN27Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 33) And &HFF) ' Low Byte ' Character 20
            CnfgInStr3Prm.DigIN28Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 33) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr3Prm.DigIN29Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 54) And &HFF) ' Low Byte ' Character 20
            CnfgInStr3Prm.DigIN30Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 54) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr3Prm.DigIN31Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 75) And &HFF) ' Low Byte ' Character 20
            CnfgInStr3Prm.DigIN32Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 75) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr3Prm.DigIN33Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 96) And &HFF) ' Low Byte ' Character 20
            CnfgInStr3Prm.DigIN34Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 96) >> 8) And &HFF) ' High Byte ' Character 0

            CnfgInStr3Prm.DigIN35Str(20) = CByte(MBVariable.MBRdRegBuf(Base + 117) And &HFF) ' Low Byte ' Character 20
            CnfgInStr3Prm.DigIN36Str(0) = CByte((MBVariable.MBRdRegBuf(Base + 117) >> 8) And &HFF) ' High Byte ' Character 0

            RetVal = &H1

            Return (RetVal)
        Catch ex As Exception
#If (MbDebugBuild <> 0) Then
            MsgBox("InitSetCnfgInStr3Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
#End If
            Return (0)
        End Try

    End Function

End Class
End Namespace
