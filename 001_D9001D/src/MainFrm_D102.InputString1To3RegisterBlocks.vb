' Converts the digital-input name strings between their configuration structures and flat 16-bit
' register buffers. Each block is 128 registers: register 0 holds the init mark, register 1 holds
' the checksum slot, and registers 2..127 carry twelve 21-byte strings packed two bytes per
' register. The Get methods pack a structure into MBWrRegBuf and record a byte checksum in
' ChckSumBuf. The Set methods unpack MBRdRegBuf back into a structure. Every method returns 1 on
' success, and returns 0 when the mark is not &HAAAA or when an exception is caught.
Option Strict Off
Option Explicit On
Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form
#Region " Global Data "
    '
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Holds the strings for inputs 25 to 36, which InitSetCnfgInStr3Prm fills from the
    ''' 128-register block at offset 1408.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
    '
#End Region
    '*************************************************************************************************************
    '*************************************************************************************************************
    ' INIT GET CNFG DIGITAL INPUT STRINGS 1 PRM
    Private Function InitGetCnfgInStr1Prm() As Byte
        ' Packs the twelve strings of CnfgInStr1Prm into the write buffer block at 1152, then sums
        ' the packed bytes into ChckSumBuf(12). The string registers are filled only when the
        ' structure carries the &HAAAA mark.
        Try
            Dim WrkBlockDatOffst As Integer
            Dim OprErrCoil As Byte = 0
            ' Blocks are 128 registers apart: 1152, 1280 and 1408 start the blocks for strings 1,
            ' 2 and 3. Each block uses registers +0 through +127.
            WrkBlockDatOffst = 1152   'Cnfg-Inputs1-prm block
            ' The mark is copied out even when it is invalid, so the header is always written
            ' before the check below.
            MBWrRegBuf(WrkBlockDatOffst + 0) = CnfgInStr1Prm.BlockInitMark
            ' Register 1 is left at zero in the buffer. The computed checksum goes only to
            ' ChckSumBuf, not into this register.
            MBWrRegBuf(WrkBlockDatOffst + 1) = 0
            '
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                ' An unmarked structure stops here with 0. The string registers and ChckSumBuf(12)
                ' keep whatever they held before.
                Return (OprErrCoil)
            End If
            '
            'Digital Input 1 to 12 STRING
            For WrkCntr As Integer = 0 To 9
                ' Odd-numbered strings start on a register boundary. String 1 byte 2k goes in the
                ' low byte of register 2+k, and byte 2k+1 goes in the high byte. For example,
                ' bytes &H41 and &H42 at k=0 give &H4241 in register 2.
                MBWrRegBuf(WrkBlockDatOffst + 2 + WrkCntr) = CType(CnfgInStr1Prm.DigIN01Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN01Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                ' Even-numbered strings are offset by one byte because their byte 0 shares a
                ' register with the previous string. Register 13+k holds bytes 2k+1 (low) and 2k+2
                ' (high). At k=9 that is bytes 19 and 20 in register 22.
                MBWrRegBuf(WrkBlockDatOffst + 13 + WrkCntr) = CType(CnfgInStr1Prm.DigIN02Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN02Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                ' Each pair of strings takes 42 bytes, or 21 registers, so pairs start at 2, 23,
                ' 44, 65, 86 and 107. The last pair ends at 118+9 = 127, the final register of the
                ' block.
                MBWrRegBuf(WrkBlockDatOffst + 23 + WrkCntr) = CType(CnfgInStr1Prm.DigIN03Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN03Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 34 + WrkCntr) = CType(CnfgInStr1Prm.DigIN04Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN04Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 44 + WrkCntr) = CType(CnfgInStr1Prm.DigIN05Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN05Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 55 + WrkCntr) = CType(CnfgInStr1Prm.DigIN06Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN06Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 65 + WrkCntr) = CType(CnfgInStr1Prm.DigIN07Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN07Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 76 + WrkCntr) = CType(CnfgInStr1Prm.DigIN08Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN08Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 86 + WrkCntr) = CType(CnfgInStr1Prm.DigIN09Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN09Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 97 + WrkCntr) = CType(CnfgInStr1Prm.DigIN10Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN10Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 107 + WrkCntr) = CType(CnfgInStr1Prm.DigIN11Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN11Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 118 + WrkCntr) = CType(CnfgInStr1Prm.DigIN12Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN12Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
            Next
            ' Each seam register joins the two strings of a pair. Byte 20 of the odd string is the
            ' low byte, and byte 0 of the even string is the high byte. This fills register 12,
            ' which the loop skips between 2..11 and 13..22.
            MBWrRegBuf(WrkBlockDatOffst + 12) = CType(CnfgInStr1Prm.DigIN01Str(20) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN02Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 33) = CType(CnfgInStr1Prm.DigIN03Str(20) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN04Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 54) = CType(CnfgInStr1Prm.DigIN05Str(20) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN06Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 75) = CType(CnfgInStr1Prm.DigIN07Str(20) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN08Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 96) = CType(CnfgInStr1Prm.DigIN09Str(20) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN10Str(0), UShort) << 8) And &HFF00, UShort)
            ' This is the last seam, at 117, between strings 11 and 12. The six seams are 21
            ' registers apart.
            MBWrRegBuf(WrkBlockDatOffst + 117) = CType(CnfgInStr1Prm.DigIN11Str(20) And &HFF, UShort) + CType((CType(CnfgInStr1Prm.DigIN12Str(0), UShort) << 8) And &HFF00, UShort)
            ' End Digital Input
            'calculate check sum
            Dim SumX As UShort = 0
            ' The sum covers only the 126 string registers, not the mark or checksum slot. The low
            ' byte and high byte are added separately, so it is a sum of 252 bytes. Even with
            ' every byte at 255 the total is 64260, which still fits in a UShort.
            For WrkCntr As Integer = 2 To 127
                SumX = SumX + (MBWrRegBuf(WrkBlockDatOffst + WrkCntr) And &HFF)    ' low byte
                SumX = SumX + (MBWrRegBuf(WrkBlockDatOffst + WrkCntr) >> 8)      ' high byte
            Next
            ' Slot 12 of ChckSumBuf belongs to this block, and slot 13 to the next one. The sum is
            ' only recorded after every string register has been written.
            ChckSumBuf(12) = SumX
            ' 1 signals that the block was fully packed and summed.
            OprErrCoil = 1
            Return (OprErrCoil)
        Catch Ex As Exception
            ' Any exception, such as a string array with fewer than 21 elements or one that was
            ' never allocated, lands here. The message is shown only when DebugEnb is 1, otherwise
            ' the failure is silent.
            Dim Msgstr As String = "InitGetCnfgInStr1Prm() : ---> " & Ex.Message
            If DebugEnb = 1 Then
                MsgBox(Msgstr, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            ' Registers written before the exception stay in MBWrRegBuf, and ChckSumBuf(12) is not
            ' updated.
            Return (0)
        End Try
    End Function
    '****************************************************************************************
    '****************************************************************************************
    ' INIT SET CNFG DIGITAL INPUT STRINGS 2 PRM
    Private Function InitSetCnfgInStr2Prm() As Byte
        ' Unpacks the read buffer block at 1280 into CnfgInStr2Prm. It uses the same
        ' 21-registers-per-pair layout that InitGetCnfgInStr2Prm uses to pack it. Running the two
        ' in turn reproduces the same registers 2..127.
        Try
            Dim WrkBlockDatOffst As Integer
            Dim OprErrCoil As Byte = 0
            WrkBlockDatOffst = 1280   'Cnfg-Inputs2-prm block
            ' The mark and the stored checksum are taken from the header before the mark is
            ' tested. So an unmarked block still overwrites these two fields.
            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(WrkBlockDatOffst + 0)
            ' The checksum is stored exactly as read from register 1. This method does not
            ' recompute it.
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(WrkBlockDatOffst + 1)
            '
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then
                ' When the mark is wrong the strings in CnfgInStr2Prm keep their previous
                ' contents, and 0 is returned.
                Return (OprErrCoil)
            End If
            'Digital Input  13 to 24   STRING
            For WrkCntr As Integer = 0 To 9
                ' The low byte goes to the even index and the high byte (>> 8) to the odd index.
                ' And &HFF keeps each value within Byte range for the CType conversion.
                CnfgInStr2Prm.DigIN13Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 2 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN13Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 2 + WrkCntr) >> 8) And &HFF, Byte)

                ' String 14 is one byte out of step. For example, register 1280+15 at k=2 yields
                ' its bytes 5 (low) and 6 (high). Byte 0 comes from the seam register at +12.
                CnfgInStr2Prm.DigIN14Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 13 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN14Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 13 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN15Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 23 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN15Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 23 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN16Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 34 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN16Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 34 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN17Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 44 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN17Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 44 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN18Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 55 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN18Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 55 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN19Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 65 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN19Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 65 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN20Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 76 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN20Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 76 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN21Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 86 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN21Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 86 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN22Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 97 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN22Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 97 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN23Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 107 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN23Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 107 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr2Prm.DigIN24Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 118 + WrkCntr) And &HFF, Byte)
                CnfgInStr2Prm.DigIN24Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 118 + WrkCntr) >> 8) And &HFF, Byte)
            Next
            ' Each seam register is split back into two strings. Here register 12 gives byte 20 of
            ' string 13 from its low half and byte 0 of string 14 from its high half.
            CnfgInStr2Prm.DigIN13Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 12) And &HFF, Byte)
            CnfgInStr2Prm.DigIN14Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 12) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN15Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 33) And &HFF, Byte)
            CnfgInStr2Prm.DigIN16Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 33) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN17Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 54) And &HFF, Byte)
            CnfgInStr2Prm.DigIN18Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 54) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN19Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 75) And &HFF, Byte)
            CnfgInStr2Prm.DigIN20Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 75) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN21Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 96) And &HFF, Byte)
            CnfgInStr2Prm.DigIN22Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 96) >> 8) And &HFF, Byte)

            CnfgInStr2Prm.DigIN23Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 117) And &HFF, Byte)
            ' This is the last seam, at 117, which completes string 23's final byte and string
            ' 24's first byte.
            CnfgInStr2Prm.DigIN24Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 117) >> 8) And &HFF, Byte)
            ' End Digital Input
            OprErrCoil = 1
            ' 1 is returned only after all 252 string bytes are written. An exception earlier
            ' leaves the structure partly updated.
            Return (OprErrCoil)
        Catch Ex As Exception
            Dim Msgstr As String = "InitSetCnfgInStr2Prm() : ---> " & Ex.Message
            If DebugEnb = 1 Then
                MsgBox(Msgstr, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            ' Returns 0 after an exception. Fields already assigned from the buffer are not rolled
            ' back.
            Return (0)
        End Try
    End Function
    '****************************************************************************************
    '****************************************************************************************
    ' INIT GET CNFG DIGITAL INPUT STRINGS 2 PRM
    Private Function InitGetCnfgInStr2Prm() As Byte
        ' Packs CnfgInStr2Prm into the write buffer at 1280 using exactly the layout of
        ' InitGetCnfgInStr1Prm. The sum goes to ChckSumBuf(13).
        Try
            Dim WrkBlockDatOffst As Integer
            Dim OprErrCoil As Byte = 0
            WrkBlockDatOffst = 1280    'Cnfg-Inputs2-prm block
            ' The header is written before the mark test, matching the block at 1152.
            MBWrRegBuf(WrkBlockDatOffst + 0) = CnfgInStr2Prm.BlockInitMark
            MBWrRegBuf(WrkBlockDatOffst + 1) = 0
            '
            If CnfgInStr2Prm.BlockInitMark <> CType(&HAAAA, UShort) Then
                ' An unmarked structure returns 0 with only registers 0 and 1 updated, and
                ' ChckSumBuf(13) unchanged.
                Return (OprErrCoil)
            End If
            'Digital Input  13 to 24   STRING
            For WrkCntr As Integer = 0 To 9
                ' String 13 bytes 2k and 2k+1 form register 2+k. For example, bytes at indexes 18
                ' and 19 form register 11.
                MBWrRegBuf(WrkBlockDatOffst + 2 + WrkCntr) = CType(CnfgInStr2Prm.DigIN13Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN13Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 13 + WrkCntr) = CType(CnfgInStr2Prm.DigIN14Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN14Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 23 + WrkCntr) = CType(CnfgInStr2Prm.DigIN15Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN15Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 34 + WrkCntr) = CType(CnfgInStr2Prm.DigIN16Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN16Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 44 + WrkCntr) = CType(CnfgInStr2Prm.DigIN17Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN17Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 55 + WrkCntr) = CType(CnfgInStr2Prm.DigIN18Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN18Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 65 + WrkCntr) = CType(CnfgInStr2Prm.DigIN19Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN19Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 76 + WrkCntr) = CType(CnfgInStr2Prm.DigIN20Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN20Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 86 + WrkCntr) = CType(CnfgInStr2Prm.DigIN21Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN21Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 97 + WrkCntr) = CType(CnfgInStr2Prm.DigIN22Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN22Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 107 + WrkCntr) = CType(CnfgInStr2Prm.DigIN23Str(2 * WrkCntr) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN23Str(2 * WrkCntr + 1), UShort) << 8) And &HFF00, UShort)
                MBWrRegBuf(WrkBlockDatOffst + 118 + WrkCntr) = CType(CnfgInStr2Prm.DigIN24Str(2 * WrkCntr + 1) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN24Str(2 * WrkCntr + 2), UShort) << 8) And &HFF00, UShort)
            Next
            ' This seam register is needed because the loop never touches offset 12. The other
            ' five seams (33, 54, 75, 96, 117) follow below.
            MBWrRegBuf(WrkBlockDatOffst + 12) = CType(CnfgInStr2Prm.DigIN13Str(20) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN14Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 33) = CType(CnfgInStr2Prm.DigIN15Str(20) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN16Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 54) = CType(CnfgInStr2Prm.DigIN17Str(20) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN18Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 75) = CType(CnfgInStr2Prm.DigIN19Str(20) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN20Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 96) = CType(CnfgInStr2Prm.DigIN21Str(20) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN22Str(0), UShort) << 8) And &HFF00, UShort)
            MBWrRegBuf(WrkBlockDatOffst + 117) = CType(CnfgInStr2Prm.DigIN23Str(20) And &HFF, UShort) + CType((CType(CnfgInStr2Prm.DigIN24Str(0), UShort) << 8) And &HFF00, UShort)
            'calculate check sum
            Dim SumX As UShort = 0
            ' This is the same 252-byte sum as block 1, bounded by 64260, so it cannot overflow
            ' the UShort.
            For WrkCntr As Integer = 2 To 127
                SumX = SumX + (MBWrRegBuf(WrkBlockDatOffst + WrkCntr) And &HFF)    ' low byte
                SumX = SumX + (MBWrRegBuf(WrkBlockDatOffst + WrkCntr) >> 8)      ' high byte
            Next
            ' The sum is stored in its own slot. Register 1 of the block is still zero.
            ChckSumBuf(13) = SumX
            ' End Digital Input
            OprErrCoil = 1
            Return (OprErrCoil)
        Catch Ex As Exception
            ' This is the same silent-unless-debugging handling as the other methods.
            Dim Msgstr As String = "InitGetCnfgInStr2Prm() : ---> " & Ex.Message
            If DebugEnb = 1 Then
                MsgBox(Msgstr, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            Return (0)
        End Try
    End Function
    '
    '*******************************************************************************************************
    '*******************************************************************************************************
    ' INIT SET CNFG DIGITAL INPUT STRINGS 3 PRM
    Private Function InitSetCnfgInStr3Prm() As Byte
        ' Unpacks the read buffer block at 1408 into CnfgInStr3Prm for inputs 25 to 36. It mirrors
        ' InitSetCnfgInStr2Prm with every offset shifted by 128.
        Try
            Dim WrkBlockDatOffst As Integer
            Dim OprErrCoil As Byte = 0
            ' Registers 1408..1535 make up this block.
            WrkBlockDatOffst = 1408   'Cnfg-Inputs3-prm block
            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(WrkBlockDatOffst + 0)
            ' The mark and checksum are overwritten even if the block turns out to be unmarked.
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(WrkBlockDatOffst + 1)
            '
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then
                ' Returns 0 without touching the string arrays.
                Return (OprErrCoil)
            End If
            'Digital Input  25 to 36   STRING
            For WrkCntr As Integer = 0 To 9
                ' String 25 fills indexes 0..19 from registers 2..11, and index 20 comes from the
                ' seam at +12.
                CnfgInStr3Prm.DigIN25Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 2 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN25Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 2 + WrkCntr) >> 8) And &HFF, Byte)

                ' String 26 fills indexes 1..20 from registers 13..22, and index 0 comes from the
                ' seam high byte.
                CnfgInStr3Prm.DigIN26Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 13 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN26Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 13 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN27Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 23 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN27Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 23 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN28Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 34 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN28Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 34 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN29Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 44 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN29Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 44 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN30Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 55 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN30Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 55 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN31Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 65 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN31Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 65 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN32Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 76 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN32Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 76 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN33Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 86 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN33Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 86 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN34Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 97 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN34Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 97 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN35Str(2 * WrkCntr) = CType(MBRdRegBuf(WrkBlockDatOffst + 107 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN35Str(2 * WrkCntr + 1) = CType((MBRdRegBuf(WrkBlockDatOffst + 107 + WrkCntr) >> 8) And &HFF, Byte)

                CnfgInStr3Prm.DigIN36Str(2 * WrkCntr + 1) = CType(MBRdRegBuf(WrkBlockDatOffst + 118 + WrkCntr) And &HFF, Byte)
                CnfgInStr3Prm.DigIN36Str(2 * WrkCntr + 2) = CType((MBRdRegBuf(WrkBlockDatOffst + 118 + WrkCntr) >> 8) And &HFF, Byte)
            Next
            ' The seam at +12 splits into string 25 byte 20 (low half) and string 26 byte 0 (high
            ' half).
            CnfgInStr3Prm.DigIN25Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 12) And &HFF, Byte)
            CnfgInStr3Prm.DigIN26Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 12) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN27Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 33) And &HFF, Byte)
            CnfgInStr3Prm.DigIN28Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 33) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN29Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 54) And &HFF, Byte)
            CnfgInStr3Prm.DigIN30Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 54) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN31Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 75) And &HFF, Byte)
            CnfgInStr3Prm.DigIN32Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 75) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN33Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 96) And &HFF, Byte)
            CnfgInStr3Prm.DigIN34Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 96) >> 8) And &HFF, Byte)

            CnfgInStr3Prm.DigIN35Str(20) = CType(MBRdRegBuf(WrkBlockDatOffst + 117) And &HFF, Byte)
            ' This is the last seam, at 117. After this line all twelve strings have their full 21
            ' bytes.
            CnfgInStr3Prm.DigIN36Str(0) = CType((MBRdRegBuf(WrkBlockDatOffst + 117) >> 8) And &HFF, Byte)
            ' End Digital Input
            OprErrCoil = 1
            ' 1 means every string byte was copied. This method computes no checksum.
            Return (OprErrCoil)
        Catch Ex As Exception
            Dim Msgstr As String = "InitSetCnfgInStr3Prm() : ---> " & Ex.Message
            If DebugEnb = 1 Then
                MsgBox(Msgstr, MsgBoxStyle.Information Or MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            End If
            ' Returns 0 after an exception, possibly with some strings already overwritten.
            Return (0)
        End Try
    End Function

End Class
End Namespace
