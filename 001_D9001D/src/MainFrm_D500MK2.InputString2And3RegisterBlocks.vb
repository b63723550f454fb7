' Moves the configuration text of two groups of digital-input strings between this form's
' structure fields and the Modbus register buffers in MBVariable. Each group uses one 128-register
' block. Register 0 is the init mark and register 1 the checksum. Registers 2 to 127 hold twelve
' 21-byte strings packed two bytes per register, so each pair of strings fills 21 registers and
' shares one of them. The InitSet routines unpack MBRdRegBuf into CnfgInStr2Prm and CnfgInStr3Prm,
' and the InitGet routines pack those fields back into MBWrRegBuf and leave a byte sum in
' ChckSumBuf. Both sides unpack or pack the strings only when the init mark equals &HAAAA, and
' they return 1 when done and 0 otherwise.
Imports System.Security.Permissions
Imports System.IO.Ports
Imports Microsoft.Win32

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Decoded content of the block at register 1536: the mark, the checksum and DigIN13Str to
    ''' DigIN24Str, each indexed 0 to 20, so every array needs at least 21 elements.
    ''' InitSetCnfgInStr2Prm fills it from the read buffer, and InitGetCnfgInStr2Prm packs whatever
    ''' it holds at that moment into the write buffer.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Same shape for the block at register 1664, carrying DigIN25Str to DigIN36Str; filled and
    ''' packed by the Str3 pair of routines below.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
#Region "Initialization Routine For The Input Strings Configuration Parameters"

    '=============================================================================
    'InitSetCnfgInStr2Prm() Routine 
    '=============================================================================
    Private Function InitSetCnfgInStr2Prm() As Byte
        Dim ByteIndex1 As Integer
        Dim RegBufIndx As Integer
        Dim RetVal1 As Byte

        Try
            RetVal1 = 0
            ' 1536 is the first register of this block; only offsets 0 to 127 from it are read.
            RegBufIndx = 512 * 3
            ' The mark is tested before any string byte is touched, so a block without &HAAAA
            ' leaves the string arrays as they were.
            CnfgInStr2Prm.BlockInitMark = MBVariable.MBRdRegBuf(RegBufIndx + 0)
            CnfgInStr2Prm.BlockChckSum = MBVariable.MBRdRegBuf(RegBufIndx + 1)
            'Block Init Value Is Found Only Then The Retrive
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then Return RetVal1 ' &HAAAA
            'Retrive The Block Prameters
            For ByteIndex1 = 0 To 9
                ' Register offset 2+k carries string bytes 2k (low half) and 2k+1 (high half), so
                ' k=0..9 covers DigIN13Str(0..19) in offsets 2 to 11. Example k=3: offset 5,
                ' register 1541, gives bytes 6 and 7. VB's shift binds tighter than And, so ">> 8
                ' And 255" isolates the high byte.
                CnfgInStr2Prm.DigIN13Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 2 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN13Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 2 + ByteIndex1) >> 8 And 255)
                ' The second string of a pair starts one byte late because its byte 0 sits in the
                ' shared register. Offset 13+k gives bytes 2k+1 and 2k+2, so k=9 reaches offset 22
                ' and byte 20, which ends this pair's 21 registers (offsets 2 to 22).
                CnfgInStr2Prm.DigIN14Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 13 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN14Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 13 + ByteIndex1) >> 8 And 255)

                ' Each later pair repeats the pattern shifted by 21 registers. First strings start
                ' at offsets 23, 44, 65, 86 and 107, shared registers sit at 33, 54, 75, 96 and
                ' 117, and second strings start at 34, 55, 76, 97 and 118, so the last pair ends
                ' exactly at offset 127.
                CnfgInStr2Prm.DigIN15Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 23 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN15Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 23 + ByteIndex1) >> 8 And 255)
                CnfgInStr2Prm.DigIN16Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 34 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN16Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 34 + ByteIndex1) >> 8 And 255)

                CnfgInStr2Prm.DigIN17Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 44 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN17Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 44 + ByteIndex1) >> 8 And 255)
                CnfgInStr2Prm.DigIN18Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 55 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN18Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 55 + ByteIndex1) >> 8 And 255)

                CnfgInStr2Prm.DigIN19Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 65 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN19Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 65 + ByteIndex1) >> 8 And 255)
                CnfgInStr2Prm.DigIN20Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 76 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN20Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 76 + ByteIndex1) >> 8 And 255)

                CnfgInStr2Prm.DigIN21Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 86 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN21Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 86 + ByteIndex1) >> 8 And 255)
                CnfgInStr2Prm.DigIN22Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 97 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN22Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 97 + ByteIndex1) >> 8 And 255)

                CnfgInStr2Prm.DigIN23Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 107 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN23Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 107 + ByteIndex1) >> 8 And 255)
                CnfgInStr2Prm.DigIN24Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 118 + ByteIndex1) And 255)
                CnfgInStr2Prm.DigIN24Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 118 + ByteIndex1) >> 8 And 255)

            Next
            'Get The Remained Parameter
            CnfgInStr2Prm.DigIN13Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 12) And 255)
            ' Offset 12 holds the last byte of DigIN13Str in its low half and the first byte of
            ' DigIN14Str in its high half. The six shared registers fit neither loop pattern, so
            ' they are handled after the loop.
            CnfgInStr2Prm.DigIN14Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 12) >> 8 And 255)

            CnfgInStr2Prm.DigIN15Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 33) And 255)
            CnfgInStr2Prm.DigIN16Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 33) >> 8 And 255)

            CnfgInStr2Prm.DigIN17Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 54) And 255)
            CnfgInStr2Prm.DigIN18Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 54) >> 8 And 255)

            CnfgInStr2Prm.DigIN19Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 75) And 255)
            CnfgInStr2Prm.DigIN20Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 75) >> 8 And 255)

            CnfgInStr2Prm.DigIN21Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 96) And 255)
            CnfgInStr2Prm.DigIN22Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 96) >> 8 And 255)

            CnfgInStr2Prm.DigIN23Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 117) And 255)
            CnfgInStr2Prm.DigIN24Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 117) >> 8 And 255)


            ' Reached only after all 126 data registers are unpacked. BlockChckSum was copied from
            ' offset 1 but is not compared with the data here.
            RetVal1 = 1
            Return RetVal1

        Catch ex As Exception
            ' Any exception, such as an array shorter than 21 elements or a buffer too short for
            ' offset 127, returns 0. Fields assigned before the failure keep their new values, so
            ' the structure can end up mixing old and new bytes.
            Return 0
        End Try
    End Function
    '=============================================================================
    'InitGetCnfgInStr2Prm() Routine 
    '=============================================================================
    Private Function InitGetCnfgInStr2Prm() As Byte
        Dim ByteIndex1 As Integer
        Dim RegBufIndx As Integer
        ' UInt16 is wide enough for the sum: 126 registers times 510 (two bytes of 255) is at most
        ' 64260, below 65535, so it cannot overflow.
        Dim ChckSumAcc As UInt16
        Dim RetVal1 As Byte

        Try
            RetVal1 = 0
            ' Same base as InitSetCnfgInStr2Prm, so the write buffer mirrors the layout that the
            ' read side decodes.
            RegBufIndx = 512 * 3

            'Init The Modbus Messsage Frame
            MBVariable.MBWrRegBuf(RegBufIndx + 0) = CnfgInStr2Prm.BlockInitMark
            ' The checksum register stays 0 here, and the computed sum goes only to ChckSumBuf.
            ' When the mark is not &HAAAA, only these two header registers are written before
            ' returning 0, and offsets 2 to 127 keep whatever they held.
            MBVariable.MBWrRegBuf(RegBufIndx + 1) = 0               'Init Check Sum Value
            'Block Init Value Is Found Only Then The Retrive
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then Return RetVal1 ' &HAAAA
            'Retrive The Block Prameters
            For ByteIndex1 = 0 To 9
                ' Inverse of the unpack in InitSetCnfgInStr2Prm: byte 2k becomes the low half and
                ' byte 2k+1 the high half, masked with 255 and 65280 (&HFF00). Example: bytes &H12
                ' and &H34 give &H3412. The + acts like Or because the two halves never overlap.
                MBVariable.MBWrRegBuf(RegBufIndx + 2 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN13Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN13Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                ' The second string is again offset by one byte, taking bytes 2k+1 and 2k+2, which
                ' matches offsets 13 to 22 on the read side.
                MBVariable.MBWrRegBuf(RegBufIndx + 13 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN14Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN14Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 23 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN15Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN15Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 34 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN16Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN16Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 44 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN17Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN17Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 55 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN18Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN18Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 65 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN19Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN19Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 76 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN20Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN20Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 86 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN21Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN21Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 97 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN22Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN22Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 107 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN23Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN23Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 118 + ByteIndex1) = CUShort((CUShort(CnfgInStr2Prm.DigIN24Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN24Str(2 * ByteIndex1 + 2)) << 8) And 65280))

            Next
            'Get The Remained Parameter
            MBVariable.MBWrRegBuf(RegBufIndx + 12) = CUShort((CUShort(CnfgInStr2Prm.DigIN13Str(20)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And 65280))
            ' Rebuilds the shared registers at offsets 33, 54, 75, 96 and 117 the same way as
            ' offset 12: the last byte of the first string goes in the low half and byte 0 of the
            ' second string in the high half.
            MBVariable.MBWrRegBuf(RegBufIndx + 33) = CUShort((CUShort(CnfgInStr2Prm.DigIN15Str(20)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And 65280))
            MBVariable.MBWrRegBuf(RegBufIndx + 54) = CUShort((CUShort(CnfgInStr2Prm.DigIN17Str(20)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And 65280))
            MBVariable.MBWrRegBuf(RegBufIndx + 75) = CUShort((CUShort(CnfgInStr2Prm.DigIN19Str(20)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And 65280))
            MBVariable.MBWrRegBuf(RegBufIndx + 96) = CUShort((CUShort(CnfgInStr2Prm.DigIN21Str(20)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And 65280))
            MBVariable.MBWrRegBuf(RegBufIndx + 117) = CUShort((CUShort(CnfgInStr2Prm.DigIN23Str(20)) And 255) + ((CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And 65280))
            'Calulate The Check Sum Value
            ChckSumAcc = 0 : For ByteIndex1 = 2 To 127 : ChckSumAcc += CUShort(MBVariable.MBWrRegBuf(RegBufIndx + ByteIndex1) And 255) + ((CUShort(MBVariable.MBWrRegBuf(RegBufIndx + ByteIndex1)) >> 8) And 255) : Next
            ' The summing line above adds both bytes of every data register at offsets 2 to 127,
            ' leaving out the mark and checksum registers. Example: a register holding &H3412 adds
            ' &H12 + &H34 = 70. Slot 13 holds this block's sum and slot 14 the next block's, and
            ' offset 1 is not updated with it here.
            ChckSumBuf(13) = ChckSumAcc
            RetVal1 = 1
            Return RetVal1

        Catch ex As Exception
            ' ChckSumBuf(13) is assigned only after the full pack, so an exception leaves it at
            ' its previous value while registers already written stay changed.
            Return 0
        End Try
    End Function
    '=============================================================================
    'InitSetCnfgInStr3Prm() Routine 
    '=============================================================================
    Private Function InitSetCnfgInStr3Prm() As Byte
        Dim ByteIndex1 As Integer
        Dim RegBufIndx As Integer
        Dim RetVal1 As Byte

        Try
            RetVal1 = 0
            ' 1664 = 1536 + 128, so this block starts right after the 128 registers of the Str2
            ' block and the two do not overlap.
            RegBufIndx = 512 * 3 + 128
            ' From here the routine matches InitSetCnfgInStr2Prm offset for offset, targeting
            ' DigIN25Str to DigIN36Str instead.
            CnfgInStr3Prm.BlockInitMark = MBVariable.MBRdRegBuf(RegBufIndx + 0)
            CnfgInStr3Prm.BlockChckSum = MBVariable.MBRdRegBuf(RegBufIndx + 1)
            'Block Init Value Is Found Only Then The Retrive
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then Return RetVal1 ' &HAAAA
            'Retrive The Block Prameters
            For ByteIndex1 = 0 To 9
                ' Same packing rule: offset 2+k holds DigIN25Str bytes 2k and 2k+1. With k=9,
                ' offset 11 gives bytes 18 and 19.
                CnfgInStr3Prm.DigIN25Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 2 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN25Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 2 + ByteIndex1) >> 8 And 255)
                CnfgInStr3Prm.DigIN26Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 13 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN26Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 13 + ByteIndex1) >> 8 And 255)

                CnfgInStr3Prm.DigIN27Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 23 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN27Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 23 + ByteIndex1) >> 8 And 255)
                CnfgInStr3Prm.DigIN28Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 34 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN28Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 34 + ByteIndex1) >> 8 And 255)

                CnfgInStr3Prm.DigIN29Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 44 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN29Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 44 + ByteIndex1) >> 8 And 255)
                CnfgInStr3Prm.DigIN30Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 55 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN30Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 55 + ByteIndex1) >> 8 And 255)

                CnfgInStr3Prm.DigIN31Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 65 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN31Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 65 + ByteIndex1) >> 8 And 255)
                CnfgInStr3Prm.DigIN32Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 76 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN32Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 76 + ByteIndex1) >> 8 And 255)

                CnfgInStr3Prm.DigIN33Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 86 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN33Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 86 + ByteIndex1) >> 8 And 255)
                CnfgInStr3Prm.DigIN34Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 97 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN34Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 97 + ByteIndex1) >> 8 And 255)

                CnfgInStr3Prm.DigIN35Str(2 * ByteIndex1 + 0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 107 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN35Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 107 + ByteIndex1) >> 8 And 255)
                CnfgInStr3Prm.DigIN36Str(2 * ByteIndex1 + 1) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 118 + ByteIndex1) And 255)
                CnfgInStr3Prm.DigIN36Str(2 * ByteIndex1 + 2) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 118 + ByteIndex1) >> 8 And 255)

            Next
            'Get The Remained Parameter
            CnfgInStr3Prm.DigIN25Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 12) And 255)
            ' Same six shared registers as the Str2 block, here splitting DigIN25/26, 27/28,
            ' 29/30, 31/32, 33/34 and 35/36.
            CnfgInStr3Prm.DigIN26Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 12) >> 8 And 255)

            CnfgInStr3Prm.DigIN27Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 33) And 255)
            CnfgInStr3Prm.DigIN28Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 33) >> 8 And 255)

            CnfgInStr3Prm.DigIN29Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 54) And 255)
            CnfgInStr3Prm.DigIN30Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 54) >> 8 And 255)

            CnfgInStr3Prm.DigIN31Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 75) And 255)
            CnfgInStr3Prm.DigIN32Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 75) >> 8 And 255)

            CnfgInStr3Prm.DigIN33Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 96) And 255)
            CnfgInStr3Prm.DigIN34Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 96) >> 8 And 255)

            CnfgInStr3Prm.DigIN35Str(20) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 117) And 255)
            CnfgInStr3Prm.DigIN36Str(0) = CByte(MBVariable.MBRdRegBuf(RegBufIndx + 117) >> 8 And 255)
            ' Returns 1 only after all 126 data registers are unpacked; BlockChckSum is stored but
            ' not checked, as in the Str2 block.
            RetVal1 = 1
            Return RetVal1

        Catch ex As Exception
            ' A partial unpack before an exception is not rolled back.
            Return 0
        End Try
    End Function
    '=============================================================================
    'InitGetCnfgInStr3Prm() Routine 
    '=============================================================================
    Private Function InitGetCnfgInStr3Prm() As Byte
        Dim ByteIndex1 As Integer
        Dim RegBufIndx As Integer
        Dim ChckSumAcc As UInt16
        Dim RetVal1 As Byte

        Try
            RetVal1 = 0
            ' Uses the same base as InitSetCnfgInStr3Prm, so a read followed by a write returns
            ' each byte to the register offset it came from.
            RegBufIndx = 512 * 3 + 128

            'Init The Modbus Messsage Frame
            MBVariable.MBWrRegBuf(RegBufIndx + 0) = CnfgInStr3Prm.BlockInitMark
            ' The mark copy and the zeroed checksum register are written before the mark check, so
            ' even a block without &HAAAA overwrites these two registers of the write buffer.
            MBVariable.MBWrRegBuf(RegBufIndx + 1) = 0           'Init Check Sum Value
            'Block Init Value Is Found Only Then The Retrive
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then Return RetVal1 ' &HAAAA
            'Retrive The Block Prameters
            For ByteIndex1 = 0 To 9
                ' Same packing as the Str2 block: bytes 2k and 2k+1 for DigIN25Str, and bytes 2k+1
                ' and 2k+2 for DigIN26Str. For example, k=9 writes DigIN26Str(19) and
                ' DigIN26Str(20) into offset 22.
                MBVariable.MBWrRegBuf(RegBufIndx + 2 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN25Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN25Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 13 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN26Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN26Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 23 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN27Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN27Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 34 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN28Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN28Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 44 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN29Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN29Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 55 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN30Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN30Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 65 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN31Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN31Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 76 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN32Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN32Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 86 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN33Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN33Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 97 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN34Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN34Str(2 * ByteIndex1 + 2)) << 8) And 65280))

                MBVariable.MBWrRegBuf(RegBufIndx + 107 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN35Str(2 * ByteIndex1 + 0)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN35Str(2 * ByteIndex1 + 1)) << 8) And 65280))
                MBVariable.MBWrRegBuf(RegBufIndx + 118 + ByteIndex1) = CUShort((CUShort(CnfgInStr3Prm.DigIN36Str(2 * ByteIndex1 + 1)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN36Str(2 * ByteIndex1 + 2)) << 8) And 65280))
            Next
            'Get The Remained Parameter
            MBVariable.MBWrRegBuf(RegBufIndx + 12) = CUShort((CUShort(CnfgInStr3Prm.DigIN25Str(20)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And 65280))
            ' Shared registers of the remaining pairs, with byte 20 of the first string low and
            ' byte 0 of the second high.
            MBVariable.MBWrRegBuf(RegBufIndx + 33) = CUShort((CUShort(CnfgInStr3Prm.DigIN27Str(20)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And 65280))
            MBVariable.MBWrRegBuf(RegBufIndx + 54) = CUShort((CUShort(CnfgInStr3Prm.DigIN29Str(20)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And 65280))
            MBVariable.MBWrRegBuf(RegBufIndx + 75) = CUShort((CUShort(CnfgInStr3Prm.DigIN31Str(20)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And 65280))
            MBVariable.MBWrRegBuf(RegBufIndx + 96) = CUShort((CUShort(CnfgInStr3Prm.DigIN33Str(20)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And 65280))
            MBVariable.MBWrRegBuf(RegBufIndx + 117) = CUShort((CUShort(CnfgInStr3Prm.DigIN35Str(20)) And 255) + ((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And 65280))
            'Calulate The Check Sum Value
            ChckSumAcc = 0 : For ByteIndex1 = 2 To 127 : ChckSumAcc += CUShort(MBVariable.MBWrRegBuf(RegBufIndx + ByteIndex1) And 255) + ((CUShort(MBVariable.MBWrRegBuf(RegBufIndx + ByteIndex1)) >> 8) And 255) : Next
            ' Same byte sum over offsets 2 to 127, bounded by 64260, stored in slot 14 next to
            ' slot 13 used by the Str2 block.
            ChckSumBuf(14) = ChckSumAcc
            RetVal1 = 1
            Return RetVal1

        Catch ex As Exception
            ' Returns 0 on any exception and leaves ChckSumBuf(14) unchanged, because it is
            ' assigned only after the full pack.
            Return 0
        End Try
    End Function

#End Region

End Class
End Namespace
