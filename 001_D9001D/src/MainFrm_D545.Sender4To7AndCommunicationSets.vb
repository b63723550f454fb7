' Copies configuration blocks between in-memory parameter structures and 128-register slices of
' the register buffers. Each block sits at its block number times 128. The InitGet functions pack
' a structure into MBWrRegBuf and store a byte-sum checksum in ChckSumBuf. The InitSet functions
' unpack a slice of MBRdRegBuf back into the structure. Offset 0 of every block holds the mark
' 43690 and offset 1 a checksum slot, and a block whose mark differs is left mostly unprocessed
' and the function returns 0. Text fields travel two bytes per register, low byte first.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits Form

#Region "Configuration Parameter Functions"

    ''' <summary>
    ''' Packs CnfgSnd45Prm into block 7 of MBWrRegBuf. Sender 4 uses offsets 2-64: type at 2, four
    ''' limits at 3-6, a 32-entry table at 7-38, name at 39-46, low-alarm text at 47-55 and
    ''' high-alarm text at 56-64. Sender 5 repeats that layout at 65-127. Returns 1 on success and 0
    ''' on a bad mark or any exception.
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte
        Dim BoolRet As Byte
        Dim IntI, StartIndx As Int32
        Dim TempUShrt, ChckSum As UInt16
        Try
            BoolRet = 0
            ' 7 * 128 = 896, so this block covers registers 896 to 1023.
            StartIndx = 7 * 128
            MBWrRegBuf(StartIndx + 0) = CnfgSnd45Prm.BlockInitMark
            ' The checksum register is written as 0; the computed sum is stored only in
            ' ChckSumBuf, never in this register.
            MBWrRegBuf(StartIndx + 1) = 0
            ' With a wrong mark only offsets 0 and 1 have been written, the rest of the block
            ' keeps whatever it held, and ChckSumBuf(8) is not updated.
            If CnfgSnd45Prm.BlockInitMark <> 43690 Then
                Return (BoolRet)
            End If
            MBWrRegBuf(StartIndx + 2) = CnfgSnd45Prm.Snd4TypParam
            ' Masking with &HFFFF keeps the low 16 bits of the signed limit as two's complement,
            ' e.g. -5 becomes 65531, which the InitSet routines turn back into -5.
            MBWrRegBuf(StartIndx + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndx + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            MBWrRegBuf(StartIndx + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndx + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)

            For IntI = 0 To 31
                MBWrRegBuf(StartIndx + 7 + IntI) = CUShort(CnfgSnd45Prm.Snd4Table(IntI) And &HFFFF)
            Next

            For IntI = 0 To 7
                ' Byte 2i+1 goes into the high byte and byte 2i is added as the low byte, e.g.
                ' bytes 65 and 66 give 66 * 256 + 65 = 16961; eight registers carry 16 name bytes.
                MBWrRegBuf(StartIndx + 39 + IntI) = ((CUShort(CnfgSnd45Prm.Snd4NameStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 39 + IntI) += CnfgSnd45Prm.Snd4NameStr(2 * IntI)
            Next
            For IntI = 0 To 8
                ' Nine registers here, so the alarm texts carry 18 bytes each, against 16 for the
                ' name.
                MBWrRegBuf(StartIndx + 47 + IntI) = ((CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 47 + IntI) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * IntI)
            Next
            For IntI = 0 To 8
                MBWrRegBuf(StartIndx + 56 + IntI) = ((CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 56 + IntI) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * IntI)
            Next

            ' Sender 5 mirrors sender 4 at a shift of 63 registers, so every offset below is the
            ' sender 4 offset plus 63.
            MBWrRegBuf(StartIndx + 65) = CnfgSnd45Prm.Snd5TypParam
            MBWrRegBuf(StartIndx + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndx + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            MBWrRegBuf(StartIndx + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndx + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)

            For IntI = 0 To 31
                MBWrRegBuf(StartIndx + 70 + IntI) = CUShort(CnfgSnd45Prm.Snd5Table(IntI) And &HFFFF)
            Next
            For IntI = 0 To 7
                MBWrRegBuf(StartIndx + 102 + IntI) = ((CUShort(CnfgSnd45Prm.Snd5NameStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 102 + IntI) += CnfgSnd45Prm.Snd5NameStr(2 * IntI)
            Next
            For IntI = 0 To 8
                MBWrRegBuf(StartIndx + 110 + IntI) = ((CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 110 + IntI) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * IntI)
            Next
            For IntI = 0 To 8
                MBWrRegBuf(StartIndx + 119 + IntI) = ((CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 119 + IntI) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * IntI)
            Next

            ' Sums both bytes of offsets 2 to 127, skipping the mark and checksum registers. 126
            ' registers give 252 bytes, so the largest possible sum is 252 * 255 = 64260, which
            ' still fits in UInt16.
            ChckSum = 0
            For IntI = 2 To 127
                TempUShrt = MBWrRegBuf(StartIndx + IntI)
                ChckSum += (TempUShrt And 255)
                TempUShrt = TempUShrt >> 8
                ChckSum += (TempUShrt And 255)
            Next
            ' The ChckSumBuf slot is the block number plus one: 8 for block 7 here, 9 for block 8
            ' in InitGetCnfgSnd67Prm.
            ChckSumBuf(8) = ChckSum 'Update the Check Sum

            'Return Success
            BoolRet = 1
            Return (BoolRet)
        Catch ex As Exception
            ' Error text is shown only when MBPrtErrMsg is set; either way the caller just sees 0.
            If MBPrtErrMsg Then
                MsgBox("InitGetCnfgSnd45Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Unpacks block 8 (registers 1024 to 1151) of MBRdRegBuf into CnfgSnd67Prm, using the same
    ''' offsets that InitGetCnfgSnd67Prm writes. The mark and stored checksum are copied before the
    ''' mark test, so they are updated even when the function returns 0. The checksum is copied but
    ''' not compared with anything here.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte
        Dim BoolRet As Byte
        Dim IntI, StartIndx As Int32
        Try
            BoolRet = 0
            StartIndx = 8 * 128
            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(StartIndx + 0)
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(StartIndx + 1)
            If CnfgSnd67Prm.BlockInitMark <> 43690 Then
                Return (BoolRet)
            End If

            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(StartIndx + 2)
            ' XOR with &H8000 and then subtracting &H8000 sign-extends the 16-bit register. For
            ' 65531: 65531 Xor 32768 = 32763, and 32763 - 32768 = -5. For 5: 32773 - 32768 = 5.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(StartIndx + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(StartIndx + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(StartIndx + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(StartIndx + 6) Xor &H8000) - &H8000)

            For IntI = 0 To 31
                CnfgSnd67Prm.Snd6Table(IntI) = CShort((MBRdRegBuf(StartIndx + 7 + IntI) Xor &H8000) - &H8000)
            Next
            For IntI = 0 To 7
                ' The low byte goes to the even index and the high byte to the odd index, the
                ' inverse of the packing in the InitGet routines.
                CnfgSnd67Prm.Snd6NameStr(2 * IntI) = MBRdRegBuf(StartIndx + 39 + IntI) And 255
                CnfgSnd67Prm.Snd6NameStr(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 39 + IntI) >> 8) And 255
            Next
            For IntI = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * IntI) = MBRdRegBuf(StartIndx + 47 + IntI) And 255
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 47 + IntI) >> 8) And 255
            Next
            For IntI = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * IntI) = MBRdRegBuf(StartIndx + 56 + IntI) And 255
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 56 + IntI) >> 8) And 255
            Next

            ' Sender 7 fields start at offset 65, matching where the packer writes the second
            ' sender.
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(StartIndx + 65)
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(StartIndx + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(StartIndx + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(StartIndx + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(StartIndx + 69) Xor &H8000) - &H8000)

            For IntI = 0 To 31
                CnfgSnd67Prm.Snd7Table(IntI) = CShort((MBRdRegBuf(StartIndx + 70 + IntI) Xor &H8000) - &H8000)
            Next
            For IntI = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * IntI) = MBRdRegBuf(StartIndx + 102 + IntI) And 255
                CnfgSnd67Prm.Snd7NameStr(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 102 + IntI) >> 8) And 255
            Next
            For IntI = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * IntI) = MBRdRegBuf(StartIndx + 110 + IntI) And 255
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 110 + IntI) >> 8) And 255
            Next
            For IntI = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * IntI) = MBRdRegBuf(StartIndx + 119 + IntI) And 255
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 119 + IntI) >> 8) And 255
            Next

            'Return Success
            BoolRet = 1
            Return (BoolRet)
        Catch ex As Exception
            If MBPrtErrMsg Then
                MsgBox("InitSetCnfgSnd67Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Same packing as InitGetCnfgSnd45Prm but from CnfgSnd67Prm into block 8, with the checksum
    ''' stored in ChckSumBuf(9).
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte
        Dim BoolRet As Byte
        Dim IntI, StartIndx As Int32
        Dim TempUShrt, ChckSum As UInt16
        Try
            BoolRet = 0
            StartIndx = 8 * 128
            MBWrRegBuf(StartIndx + 0) = CnfgSnd67Prm.BlockInitMark
            MBWrRegBuf(StartIndx + 1) = 0
            ' A wrong mark leaves the remainder of block 8 and ChckSumBuf(9) untouched and returns
            ' 0.
            If CnfgSnd67Prm.BlockInitMark <> 43690 Then
                Return (BoolRet)
            End If
            MBWrRegBuf(StartIndx + 2) = CnfgSnd67Prm.Snd6TypParam
            MBWrRegBuf(StartIndx + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndx + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBWrRegBuf(StartIndx + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndx + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)

            For IntI = 0 To 31
                MBWrRegBuf(StartIndx + 7 + IntI) = CUShort(CnfgSnd67Prm.Snd6Table(IntI) And &HFFFF)
            Next

            For IntI = 0 To 7
                MBWrRegBuf(StartIndx + 39 + IntI) = ((CUShort(CnfgSnd67Prm.Snd6NameStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 39 + IntI) += CnfgSnd67Prm.Snd6NameStr(2 * IntI)
            Next
            For IntI = 0 To 8
                MBWrRegBuf(StartIndx + 47 + IntI) = ((CUShort(CnfgSnd67Prm.Snd6LowAlrmStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 47 + IntI) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * IntI)
            Next
            For IntI = 0 To 8
                MBWrRegBuf(StartIndx + 56 + IntI) = ((CUShort(CnfgSnd67Prm.Snd6HighAlrmStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 56 + IntI) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * IntI)
            Next

            MBWrRegBuf(StartIndx + 65) = CnfgSnd67Prm.Snd7TypParam
            MBWrRegBuf(StartIndx + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndx + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBWrRegBuf(StartIndx + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBWrRegBuf(StartIndx + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)

            For IntI = 0 To 31
                MBWrRegBuf(StartIndx + 70 + IntI) = CUShort(CnfgSnd67Prm.Snd7Table(IntI) And &HFFFF)
            Next
            For IntI = 0 To 7
                MBWrRegBuf(StartIndx + 102 + IntI) = ((CUShort(CnfgSnd67Prm.Snd7NameStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 102 + IntI) += CnfgSnd67Prm.Snd7NameStr(2 * IntI)
            Next
            For IntI = 0 To 8
                MBWrRegBuf(StartIndx + 110 + IntI) = ((CUShort(CnfgSnd67Prm.Snd7LowAlrmStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 110 + IntI) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * IntI)
            Next
            For IntI = 0 To 8
                MBWrRegBuf(StartIndx + 119 + IntI) = ((CUShort(CnfgSnd67Prm.Snd7HighAlrmStr(2 * IntI + 1)) << 8) And 65280US)
                MBWrRegBuf(StartIndx + 119 + IntI) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * IntI)
            Next

            ' Same byte sum over offsets 2 to 127, bounded by 64260, so a full block cannot
            ' overflow UInt16.
            ChckSum = 0
            For IntI = 2 To 127
                TempUShrt = MBWrRegBuf(StartIndx + IntI)
                ChckSum += (TempUShrt And 255)
                TempUShrt = TempUShrt >> 8
                ChckSum += (TempUShrt And 255)
            Next
            ChckSumBuf(9) = ChckSum 'Update the Check Sum

            'Return Success
            BoolRet = 1
            Return (BoolRet)
        Catch ex As Exception
            If MBPrtErrMsg Then
                MsgBox("InitGetCnfgSnd67Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function
    ''' <summary>
    ''' Unpacks block 9 (registers 1152 to 1279) of MBRdRegBuf into CnfgCommPrm. Fields do not
    ''' appear in offset order, because each loop fills several same-sized fields at once. Mark and
    ''' checksum are copied before the mark test, as in InitSetCnfgSnd67Prm.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte
        Dim BoolRet As Byte
        Dim IntI, StartIndx As Int32
        Try
            BoolRet = 0
            StartIndx = 9 * 128
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(StartIndx + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(StartIndx + 1)
            If CnfgCommPrm.BlockInitMark <> 43690 Then
                Return (BoolRet)
            End If

            ' Eleven registers per field give 22 bytes each: site ID at offsets 2-12, serial
            ' number at 13-23 and ping address at 24-34.
            For IntI = 0 To 10

                CnfgCommPrm.EngineSiteID(2 * IntI) = MBRdRegBuf(StartIndx + 2 + IntI) And 255
                CnfgCommPrm.EngineSiteID(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 2 + IntI) >> 8) And 255

                CnfgCommPrm.EngineSerialNo(2 * IntI) = MBRdRegBuf(StartIndx + 13 + IntI) And 255
                CnfgCommPrm.EngineSerialNo(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 13 + IntI) >> 8) And 255

                CnfgCommPrm.PingAddress(2 * IntI) = MBRdRegBuf(StartIndx + 24 + IntI) And 255
                CnfgCommPrm.PingAddress(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 24 + IntI) >> 8) And 255

            Next

            ' Eight registers give 16 bytes per field. Phone numbers 1-4 sit at offsets 35, 43, 51
            ' and 59, the APN user name, password and name at 83, 91 and 99, and the SMS service
            ' centre number at 107-114.
            For IntI = 0 To 7

                CnfgCommPrm.PhoneNumber1(2 * IntI) = MBRdRegBuf(StartIndx + 35 + IntI) And 255
                CnfgCommPrm.PhoneNumber1(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 35 + IntI) >> 8) And 255

                CnfgCommPrm.PhoneNumber2(2 * IntI) = MBRdRegBuf(StartIndx + 43 + IntI) And 255
                CnfgCommPrm.PhoneNumber2(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 43 + IntI) >> 8) And 255

                CnfgCommPrm.PhoneNumber3(2 * IntI) = MBRdRegBuf(StartIndx + 51 + IntI) And 255
                CnfgCommPrm.PhoneNumber3(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 51 + IntI) >> 8) And 255

                CnfgCommPrm.PhoneNumber4(2 * IntI) = MBRdRegBuf(StartIndx + 59 + IntI) And 255
                CnfgCommPrm.PhoneNumber4(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 59 + IntI) >> 8) And 255

                CnfgCommPrm.APNUserName(2 * IntI) = MBRdRegBuf(StartIndx + 83 + IntI) And 255
                CnfgCommPrm.APNUserName(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 83 + IntI) >> 8) And 255

                CnfgCommPrm.APNPassword(2 * IntI) = MBRdRegBuf(StartIndx + 91 + IntI) And 255
                CnfgCommPrm.APNPassword(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 91 + IntI) >> 8) And 255

                CnfgCommPrm.APNName(2 * IntI) = MBRdRegBuf(StartIndx + 99 + IntI) And 255
                CnfgCommPrm.APNName(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 99 + IntI) >> 8) And 255

                CnfgCommPrm.SMSServCenterNo(2 * IntI) = MBRdRegBuf(StartIndx + 107 + IntI) And 255
                CnfgCommPrm.SMSServCenterNo(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 107 + IntI) >> 8) And 255
            Next

            ' Registers 67-76 supply bytes 0-19 of the domain extension.
            For IntI = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * IntI) = MBRdRegBuf(StartIndx + 67 + IntI) And 255
                CnfgCommPrm.DNSDomainNameExtn(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 67 + IntI) >> 8) And 255
            Next
            ' Byte 20 comes from only the low byte of register 77, so the field holds 21 bytes.
            CnfgCommPrm.DNSDomainNameExtn(20) = MBRdRegBuf(StartIndx + 77) And 255

            ' Each address field takes two registers, giving 4 bytes: network at 115, gateway at
            ' 117, subnet mask at 119 and user IPs at 121, 123 and 125.
            For IntI = 0 To 1
                CnfgCommPrm.NetworkIP(2 * IntI) = MBRdRegBuf(StartIndx + 115 + IntI) And 255
                CnfgCommPrm.NetworkIP(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 115 + IntI) >> 8) And 255

                CnfgCommPrm.GatewayIP(2 * IntI) = MBRdRegBuf(StartIndx + 117 + IntI) And 255
                CnfgCommPrm.GatewayIP(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 117 + IntI) >> 8) And 255

                CnfgCommPrm.SubnetMask(2 * IntI) = MBRdRegBuf(StartIndx + 119 + IntI) And 255
                CnfgCommPrm.SubnetMask(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 119 + IntI) >> 8) And 255

                CnfgCommPrm.UserIPNumber1(2 * IntI) = MBRdRegBuf(StartIndx + 121 + IntI) And 255
                CnfgCommPrm.UserIPNumber1(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 121 + IntI) >> 8) And 255

                CnfgCommPrm.UserIPNumber2(2 * IntI) = MBRdRegBuf(StartIndx + 123 + IntI) And 255
                CnfgCommPrm.UserIPNumber2(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 123 + IntI) >> 8) And 255

                CnfgCommPrm.UserIPNumber3(2 * IntI) = MBRdRegBuf(StartIndx + 125 + IntI) And 255
                CnfgCommPrm.UserIPNumber3(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 125 + IntI) >> 8) And 255

                ' The annunciator address breaks the ascending order and sits at offsets 81-82,
                ' between the domain extension and the APN fields.
                CnfgCommPrm.AnnunciatorIP(2 * IntI) = MBRdRegBuf(StartIndx + 81 + IntI) And 255
                CnfgCommPrm.AnnunciatorIP(2 * IntI + 1) = (MBRdRegBuf(StartIndx + 81 + IntI) >> 8) And 255
            Next

            ' The last register, offset 127, is split into two separate single-byte fields rather
            ' than a byte array.
            CnfgCommPrm.DummyByte1 = MBRdRegBuf(StartIndx + 127) And 255
            CnfgCommPrm.DummyByte2 = (MBRdRegBuf(StartIndx + 127) >> 8) And 255

            'Return Success
            BoolRet = 1
            Return (BoolRet)
        Catch ex As Exception
            ' As in the other routines, an exception returns 0 and shows a message only when
            ' MBPrtErrMsg is set. Any fields already copied keep their new values.
            If MBPrtErrMsg Then
                MsgBox("InitSetCnfgCommPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function

#End Region

End Class
End Namespace
