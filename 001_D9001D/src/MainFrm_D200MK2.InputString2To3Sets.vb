' Converts two banks of per-input configuration arrays to and from 16-bit register images. Each
' bank is a block of 128 registers: set 2 uses registers 1536 to 1663 and set 3 uses 1664 to 1791.
' The two InitGet functions pack a structure into MBWrRegBuf and store a byte-sum checksum of the
' packed data in ChckSumBuf, while InitSetCnfgInStr3Prm runs the same layout in reverse to fill
' CnfgInStr3Prm from MBRdRegBuf. Every block starts with an init mark in register 0 and a checksum
' slot in register 1, and each function rejects the block with 0 unless the mark equals 43690.
' Twelve arrays of 21 bytes are laid out two to a 21-register span, so one register per span
' carries the last byte of one array and the first byte of the next.
Option Explicit On
Imports Microsoft.VisualBasic.ControlChars
Imports Microsoft.Win32
Imports System.Management
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the third bank: BlockInitMark, BlockChckSum and the arrays DigIN25Str to DigIN36Str.
    ''' InitSetCnfgInStr3Prm fills it from MBRdRegBuf and InitGetCnfgInStr3Prm packs it back into
    ''' MBWrRegBuf, so any edits made between those two calls are what get written.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
    '###############################################################################################
    ' Calc data check summ
    '###############################################################################################

#Region "Initialisation + get Cnfg"
    ''' <summary>
    ''' Packs CnfgInStr2Prm into the write buffer at registers 1536 to 1663 and records its checksum
    ''' in ChckSumBuf(13). Returns 1 when packed and 0 when the init mark is wrong or an exception
    ''' occurs.
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte

        ' RegIdx is the block base and every offset below is relative to it. 128 registers from
        ' 1536 end exactly where the set 3 block at 1664 begins, so moving either base can make
        ' the two blocks overlap.
        Dim i, RegIdx As Integer

        ' Running sum of the 252 data bytes: at most 252 times 255 = 64260, which still fits a
        ' UInt16, so the conversion inside the sum loop cannot overflow.
        Dim ChckSum As UInt16

        Dim RetValue As Byte

        Try

            ' Starts at 0 so the early return on a bad mark reports failure.
            RetValue = 0
            '############################################################
            '############################################################
            '################# start digital inputs output ##############
            '############################################################
            '############################################################
            RegIdx = 1536
            '############################################################
            MBWrRegBuf(RegIdx + 0) = CnfgInStr2Prm.BlockInitMark
            ' Register 1 is only zeroed here; the computed checksum is kept in ChckSumBuf and is
            ' not written into the block.
            MBWrRegBuf(RegIdx + 1) = 0
            ' When the mark is wrong, registers 0 and 1 have already been written, registers 2 to
            ' 127 keep whatever the buffer held before, and ChckSumBuf(13) is left unchanged.
            If (CnfgInStr2Prm.BlockInitMark = 43690) = False Then
                Return RetValue 'error# descriptor table no init
            End If
            '############################################################
            '################# Digital Input #13..First..Last############
            '############################################################
            For i = 0 To 9 Step 1
                '############################################################
                MBWrRegBuf(RegIdx + 2 + i) = CType(CnfgInStr2Prm.DigIN13Str(2 * i + 0) And &HFF&, UInt16)
                ' The first array of a pair fills registers 2 to 11 with elements 0 to 19, the
                ' even element in the low byte and the following odd element in the high byte. For
                ' i = 0 with elements 0x12 and 0x34 the register becomes 0x3412. The masks keep
                ' the two halves apart, so the addition works like a bitwise OR.
                MBWrRegBuf(RegIdx + 2 + i) += CType((CUShort(CnfgInStr2Prm.DigIN13Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 13 + i) = CType(CnfgInStr2Prm.DigIN14Str(2 * i + 1) And &HFF&, UInt16)
                ' The second array of the pair is shifted by one element: registers 13 to 22 hold
                ' elements 1 to 20. For i = 0, register 13 gets element 1 low and element 2 high,
                ' which leaves element 0 for the shared register 12.
                MBWrRegBuf(RegIdx + 13 + i) += CType((CUShort(CnfgInStr2Prm.DigIN14Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 23 + i) = CType(CnfgInStr2Prm.DigIN15Str(2 * i + 0) And &HFF&, UInt16)
                ' Each later pair starts 21 registers after the previous one (2, 23, 44, 65, 86,
                ' 107) and repeats the same even/odd split, so the six pairs together cover
                ' registers 2 to 127.
                MBWrRegBuf(RegIdx + 23 + i) += CType((CUShort(CnfgInStr2Prm.DigIN15Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 34 + i) = CType(CnfgInStr2Prm.DigIN16Str(2 * i + 1) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 34 + i) += CType((CUShort(CnfgInStr2Prm.DigIN16Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 44 + i) = CType(CnfgInStr2Prm.DigIN17Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 44 + i) += CType((CUShort(CnfgInStr2Prm.DigIN17Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 55 + i) = CType(CnfgInStr2Prm.DigIN18Str(2 * i + 1) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 55 + i) += CType((CUShort(CnfgInStr2Prm.DigIN18Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 65 + i) = CType(CnfgInStr2Prm.DigIN19Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 65 + i) += CType((CUShort(CnfgInStr2Prm.DigIN19Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 76 + i) = CType(CnfgInStr2Prm.DigIN20Str(2 * i + 1) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 76 + i) += CType((CUShort(CnfgInStr2Prm.DigIN20Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 86 + i) = CType(CnfgInStr2Prm.DigIN21Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 86 + i) += CType((CUShort(CnfgInStr2Prm.DigIN21Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 97 + i) = CType(CnfgInStr2Prm.DigIN22Str(2 * i + 1) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 97 + i) += CType((CUShort(CnfgInStr2Prm.DigIN22Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 107 + i) = CType(CnfgInStr2Prm.DigIN23Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 107 + i) += CType((CUShort(CnfgInStr2Prm.DigIN23Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 118 + i) = CType(CnfgInStr2Prm.DigIN24Str(2 * i + 1) And &HFF&, UInt16)
                ' The last pair ends at register 118 + 9 = 127, the final register of the
                ' 128-register block; any further offset would write into the set 3 block.
                MBWrRegBuf(RegIdx + 118 + i) += CType((CUShort(CnfgInStr2Prm.DigIN24Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
            Next i
            '############################################################
            MBWrRegBuf(RegIdx + 12) = CType(CnfgInStr2Prm.DigIN13Str(20) And &HFF&, UInt16)
            ' Register 12 joins the two arrays of the first pair: element 20 of DigIN13Str goes in
            ' the low byte and element 0 of DigIN14Str in the high byte, completing 42 bytes in 21
            ' registers.
            MBWrRegBuf(RegIdx + 12) += CType((CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 33) = CType(CnfgInStr2Prm.DigIN15Str(20) And &HFF&, UInt16)
            ' Same joint for the second pair at register 23 + 10 = 33; the joints at 54, 75, 96
            ' and 117 follow the same rule.
            MBWrRegBuf(RegIdx + 33) += CType((CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 54) = CType(CnfgInStr2Prm.DigIN17Str(20) And &HFF&, UInt16)
            MBWrRegBuf(RegIdx + 54) += CType((CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 75) = CType(CnfgInStr2Prm.DigIN19Str(20) And &HFF&, UInt16)
            MBWrRegBuf(RegIdx + 75) += CType((CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 96) = CType(CnfgInStr2Prm.DigIN21Str(20) And &HFF&, UInt16)
            MBWrRegBuf(RegIdx + 96) += CType((CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 117) = CType(CnfgInStr2Prm.DigIN23Str(20) And &HFF&, UInt16)
            MBWrRegBuf(RegIdx + 117) += CType((CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            '############################################################
            ChckSum = 0
            '############################################################
            For i = 2 To 127 Step 1
                '############################################################
                ChckSum = CType(ChckSum + (MBWrRegBuf(RegIdx + i) And &HFF), UInt16)
                ' Adds the high byte after the low byte, so the sum covers every data byte of
                ' registers 2 to 127 but not the mark or register 1. A register holding 0x3412
                ' adds 0x12 + 0x34 = 70.
                ChckSum = CType(ChckSum + (MBWrRegBuf(RegIdx + i) >> 8), UInt16)
                '############################################################
            Next i
            '############################################################
            ChckSumBuf(13) = ChckSum
            '############################################################
            '############################################################
            RetValue = 1 'OK
            '############################################################
            Return RetValue
            '############################################################
        Catch ex As Exception
            '############################################################
            If False Then
                '############################################################
                MsgBox("InitGetCnfgInStr2Prm() : ---> " + ex.Message,
                       MsgBoxStyle.Information, MsgBxPrgTitleStr)
                '############################################################
            End If

            ' Any exception, for example an array with fewer than 21 elements, ends here with 0.
            ' Registers written before the failure stay changed and ChckSumBuf(13) is not updated.
            Return 0

        End Try


    End Function
    '###############################################################################################
    Private Function InitSetCnfgInStr3Prm() As Byte

        ' Unpacks registers 1664 to 1791 of MBRdRegBuf into CnfgInStr3Prm, the inverse of the
        ' layout InitGetCnfgInStr3Prm writes. Returns 1 when unpacked and 0 on a wrong mark or an
        ' exception.
        Dim i, RegIdx As Integer

        Dim RetValue As Byte

        Try

            ' 0 is the value returned by the mark check below.
            RetValue = 0
            '############################################################
            '############################################################
            RegIdx = 1664

            ' The mark and checksum fields are overwritten before the mark is tested, so a
            ' rejected block still replaces these two fields while every array keeps its old
            ' contents.
            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(RegIdx + 0)
            ' The checksum is copied as read and is not compared with the data here.
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(RegIdx + 1)

            ' A rejected block leaves BlockInitMark holding the wrong value, so a later
            ' InitGetCnfgInStr3Prm call also returns 0.
            If (CnfgInStr3Prm.BlockInitMark = 43690) = False Then
                Return RetValue 'error# descriptor table no init
            End If
            '############################################################
            For i = 0 To 9 Step 1
                '############################################################
                CnfgInStr3Prm.DigIN25Str(2 * i + 0) = CType(MBRdRegBuf(RegIdx + 2 + i) And &HFF&, Byte)
                ' The high byte goes to the odd element: a register value of 0x3412 gives element
                ' 0 = 0x12 and element 1 = 0x34. The shift and mask keep each part within the Byte
                ' range before conversion.
                CnfgInStr3Prm.DigIN25Str(2 * i + 1) = CType((MBRdRegBuf(RegIdx + 2 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN26Str(2 * i + 1) = CType(MBRdRegBuf(RegIdx + 13 + i) And &HFF&, Byte)
                ' The second array of each pair takes elements 1 to 20 from registers 13 to 22;
                ' its element 0 comes from the shared register 12 after the loop.
                CnfgInStr3Prm.DigIN26Str(2 * i + 2) = CType((MBRdRegBuf(RegIdx + 13 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN27Str(2 * i + 0) = CType(MBRdRegBuf(RegIdx + 23 + i) And &HFF&, Byte)
                ' The remaining pairs start at 23, 44, 65, 86 and 107, exactly as in the packing
                ' functions, so any offset changed here must be changed there too.
                CnfgInStr3Prm.DigIN27Str(2 * i + 1) = CType((MBRdRegBuf(RegIdx + 23 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN28Str(2 * i + 1) = CType(MBRdRegBuf(RegIdx + 34 + i) And &HFF&, Byte)
                CnfgInStr3Prm.DigIN28Str(2 * i + 2) = CType((MBRdRegBuf(RegIdx + 34 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN29Str(2 * i + 0) = CType(MBRdRegBuf(RegIdx + 44 + i) And &HFF&, Byte)
                CnfgInStr3Prm.DigIN29Str(2 * i + 1) = CType((MBRdRegBuf(RegIdx + 44 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN30Str(2 * i + 1) = CType(MBRdRegBuf(RegIdx + 55 + i) And &HFF&, Byte)
                CnfgInStr3Prm.DigIN30Str(2 * i + 2) = CType((MBRdRegBuf(RegIdx + 55 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN31Str(2 * i + 0) = CType(MBRdRegBuf(RegIdx + 65 + i) And &HFF&, Byte)
                CnfgInStr3Prm.DigIN31Str(2 * i + 1) = CType((MBRdRegBuf(RegIdx + 65 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN32Str(2 * i + 1) = CType(MBRdRegBuf(RegIdx + 76 + i) And &HFF&, Byte)
                CnfgInStr3Prm.DigIN32Str(2 * i + 2) = CType((MBRdRegBuf(RegIdx + 76 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN33Str(2 * i + 0) = CType(MBRdRegBuf(RegIdx + 86 + i) And &HFF&, Byte)
                CnfgInStr3Prm.DigIN33Str(2 * i + 1) = CType((MBRdRegBuf(RegIdx + 86 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN34Str(2 * i + 1) = CType(MBRdRegBuf(RegIdx + 97 + i) And &HFF&, Byte)
                CnfgInStr3Prm.DigIN34Str(2 * i + 2) = CType((MBRdRegBuf(RegIdx + 97 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN35Str(2 * i + 0) = CType(MBRdRegBuf(RegIdx + 107 + i) And &HFF&, Byte)
                CnfgInStr3Prm.DigIN35Str(2 * i + 1) = CType((MBRdRegBuf(RegIdx + 107 + i) >> 8) And &HFF&, Byte)
                '############################################################
                CnfgInStr3Prm.DigIN36Str(2 * i + 1) = CType(MBRdRegBuf(RegIdx + 118 + i) And &HFF&, Byte)
                ' The last pair reads registers 118 to 127. Each array is indexed up to element
                ' 20, so an array with fewer elements raises an exception and the function returns
                ' 0 with the earlier arrays already filled.
                CnfgInStr3Prm.DigIN36Str(2 * i + 2) = CType((MBRdRegBuf(RegIdx + 118 + i) >> 8) And &HFF&, Byte)
                '############################################################
            Next i
            '############################################################
            CnfgInStr3Prm.DigIN25Str(20) = CType(MBRdRegBuf(RegIdx + 12) And &HFF&, Byte)
            ' Register 12 splits back into element 20 of DigIN25Str (low byte) and element 0 of
            ' DigIN26Str (high byte), mirroring the packing.
            CnfgInStr3Prm.DigIN26Str(0) = CType((MBRdRegBuf(RegIdx + 12) >> 8) And &HFF&, Byte)
            '############################################################
            CnfgInStr3Prm.DigIN27Str(20) = CType(MBRdRegBuf(RegIdx + 33) And &HFF&, Byte)
            ' Same split at registers 33, 54, 75, 96 and 117 for the remaining pairs.
            CnfgInStr3Prm.DigIN28Str(0) = CType((MBRdRegBuf(RegIdx + 33) >> 8) And &HFF&, Byte)
            '############################################################
            CnfgInStr3Prm.DigIN29Str(20) = CType(MBRdRegBuf(RegIdx + 54) And &HFF&, Byte)
            CnfgInStr3Prm.DigIN30Str(0) = CType((MBRdRegBuf(RegIdx + 54) >> 8) And &HFF&, Byte)
            '############################################################
            CnfgInStr3Prm.DigIN31Str(20) = CType(MBRdRegBuf(RegIdx + 75) And &HFF&, Byte)
            CnfgInStr3Prm.DigIN32Str(0) = CType((MBRdRegBuf(RegIdx + 75) >> 8) And &HFF&, Byte)
            '############################################################
            CnfgInStr3Prm.DigIN33Str(20) = CType(MBRdRegBuf(RegIdx + 96) And &HFF&, Byte)
            CnfgInStr3Prm.DigIN34Str(0) = CType((MBRdRegBuf(RegIdx + 96) >> 8) And &HFF&, Byte)
            '############################################################
            CnfgInStr3Prm.DigIN35Str(20) = CType(MBRdRegBuf(RegIdx + 117) And &HFF&, Byte)
            CnfgInStr3Prm.DigIN36Str(0) = CType((MBRdRegBuf(RegIdx + 117) >> 8) And &HFF&, Byte)
            '############################################################
            '############################################################
            RetValue = 1 'OK
            '############################################################
            Return RetValue
            '############################################################
        Catch ex As Exception
            '############################################################
            If False Then
                '############################################################
                MsgBox("InitSetCnfgInStr3Prm() : ---> " + ex.Message,
                       MsgBoxStyle.Information, MsgBxPrgTitleStr)
                '############################################################
            End If

            ' Exceptions return 0, and any fields assigned before the failure keep their new
            ' values.
            Return 0

        End Try

    End Function
    '###############################################################################################
    Private Function InitGetCnfgInStr3Prm() As Byte

        ' Packs CnfgInStr3Prm into MBWrRegBuf at 1664 using the same offsets InitSetCnfgInStr3Prm
        ' reads, so unpacking and then packing an unchanged structure copies registers 2 to 127
        ' from the read image to the write image. The checksum goes to ChckSumBuf(14).
        Dim i, RegIdx As Integer

        ' Same bound as the set 2 sum: 252 bytes of at most 255 give at most 64260.
        Dim ChckSum As UInt16

        Dim RetValue As Byte

        Try

            ' Failure value for the mark check below.
            RetValue = 0
            '############################################################
            '############################################################
            '################# start digital inputs output ##############
            '############################################################
            '############################################################
            RegIdx = 1664
            '############################################################
            MBWrRegBuf(RegIdx + 0) = CnfgInStr3Prm.BlockInitMark
            ' Register 1 is zeroed, as for set 2; the checksum is not placed inside the block.
            MBWrRegBuf(RegIdx + 1) = 0
            ' Only registers 0 and 1 are written when the mark is wrong; the data registers and
            ' ChckSumBuf(14) keep their earlier values.
            If (CnfgInStr3Prm.BlockInitMark = 43690) = False Then
                Return RetValue 'error# descriptor table no init
            End If
            '############################################################
            '################# Digital Input #25..First..Last############
            '############################################################
            For i = 0 To 9 Step 1
                '############################################################
                MBWrRegBuf(RegIdx + 2 + i) = CType(CnfgInStr3Prm.DigIN25Str(2 * i + 0) And &HFF&, UInt16)
                ' Same pair layout as set 2: the even element goes in the low byte and the odd
                ' element in the high byte, filling registers 2 to 11 with DigIN25Str elements 0
                ' to 19.
                MBWrRegBuf(RegIdx + 2 + i) += CType((CUShort(CnfgInStr3Prm.DigIN25Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 13 + i) = CType(CnfgInStr3Prm.DigIN26Str(2 * i + 1) And &HFF&, UInt16)
                ' DigIN26Str is shifted by one element, so registers 13 to 22 hold its elements 1
                ' to 20.
                MBWrRegBuf(RegIdx + 13 + i) += CType((CUShort(CnfgInStr3Prm.DigIN26Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 23 + i) = CType(CnfgInStr3Prm.DigIN27Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 23 + i) += CType((CUShort(CnfgInStr3Prm.DigIN27Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 34 + i) = CType(CnfgInStr3Prm.DigIN28Str(2 * i + 1) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 34 + i) += CType((CUShort(CnfgInStr3Prm.DigIN28Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 44 + i) = CType(CnfgInStr3Prm.DigIN29Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 44 + i) += CType((CUShort(CnfgInStr3Prm.DigIN29Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 55 + i) = CType(CnfgInStr3Prm.DigIN30Str(2 * i + 1) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 55 + i) += CType((CUShort(CnfgInStr3Prm.DigIN30Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 65 + i) = CType(CnfgInStr3Prm.DigIN31Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 65 + i) += CType((CUShort(CnfgInStr3Prm.DigIN31Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 76 + i) = CType(CnfgInStr3Prm.DigIN32Str(2 * i + 1) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 76 + i) += CType((CUShort(CnfgInStr3Prm.DigIN32Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 86 + i) = CType(CnfgInStr3Prm.DigIN33Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 86 + i) += CType((CUShort(CnfgInStr3Prm.DigIN33Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 97 + i) = CType(CnfgInStr3Prm.DigIN34Str(2 * i + 1) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 97 + i) += CType((CUShort(CnfgInStr3Prm.DigIN34Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 107 + i) = CType(CnfgInStr3Prm.DigIN35Str(2 * i + 0) And &HFF&, UInt16)
                MBWrRegBuf(RegIdx + 107 + i) += CType((CUShort(CnfgInStr3Prm.DigIN35Str(2 * i + 1)) << 8) And &HFF00&, UInt16)
                '############################################################
                MBWrRegBuf(RegIdx + 118 + i) = CType(CnfgInStr3Prm.DigIN36Str(2 * i + 1) And &HFF&, UInt16)
                ' Registers 118 to 127 hold DigIN36Str elements 1 to 20, filling the block to its
                ' last register.
                MBWrRegBuf(RegIdx + 118 + i) += CType((CUShort(CnfgInStr3Prm.DigIN36Str(2 * i + 2)) << 8) And &HFF00&, UInt16)
            Next i
            '############################################################
            MBWrRegBuf(RegIdx + 12) = CType(CnfgInStr3Prm.DigIN25Str(20) And &HFF&, UInt16)
            ' Joint register 12: DigIN25Str element 20 in the low byte, DigIN26Str element 0 in
            ' the high byte.
            MBWrRegBuf(RegIdx + 12) += CType((CUShort(CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 33) = CType(CnfgInStr3Prm.DigIN27Str(20) And &HFF&, UInt16)
            ' Joints at 33, 54, 75, 96 and 117 pair each even-offset array's last element with the
            ' next array's first element.
            MBWrRegBuf(RegIdx + 33) += CType((CUShort(CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 54) = CType(CnfgInStr3Prm.DigIN29Str(20) And &HFF&, UInt16)
            MBWrRegBuf(RegIdx + 54) += CType((CUShort(CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 75) = CType(CnfgInStr3Prm.DigIN31Str(20) And &HFF&, UInt16)
            MBWrRegBuf(RegIdx + 75) += CType((CUShort(CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 96) = CType(CnfgInStr3Prm.DigIN33Str(20) And &HFF&, UInt16)
            MBWrRegBuf(RegIdx + 96) += CType((CUShort(CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            MBWrRegBuf(RegIdx + 117) = CType(CnfgInStr3Prm.DigIN35Str(20) And &HFF&, UInt16)
            MBWrRegBuf(RegIdx + 117) += CType((CUShort(CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00&, UInt16)
            '############################################################
            '############################################################
            ChckSum = 0
            '############################################################
            For i = 2 To 127 Step 1
                '############################################################
                ChckSum = CType(ChckSum + (MBWrRegBuf(RegIdx + i) And &HFF), UInt16)
                ' Byte sum over registers 1666 to 1791, stored in slot 14 rather than 13, so the
                ' two sets keep separate sums. If every data byte were 0xFF, the result would be
                ' 64260.
                ChckSum = CType(ChckSum + (MBWrRegBuf(RegIdx + i) >> 8), UInt16)
                '############################################################
            Next i
            '############################################################
            ChckSumBuf(14) = ChckSum
            '############################################################
            '############################################################
            RetValue = 1 'OK
            '############################################################
            Return RetValue
            '############################################################
        Catch ex As Exception
            '############################################################
            If False Then
                '############################################################
                MsgBox("InitGetCnfgInStr3Prm() : ---> " + ex.Message,
                       MsgBoxStyle.Information, MsgBxPrgTitleStr)
                '############################################################
            End If

            ' Exceptions return 0 and leave ChckSumBuf(14) unchanged, though registers written
            ' before the failure keep their new values.
            Return 0

        End Try
        '############################################################
    End Function
#End Region


End Class
End Namespace
