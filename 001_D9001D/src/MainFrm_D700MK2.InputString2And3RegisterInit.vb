' Moves two blocks of input-string configuration between holding-register images and the
' CnfgInStr2Prm and CnfgInStr3Prm structures; the first block starts at register &H600 and the
' second at &H680. Each block spans 128 registers: register 0 holds the init mark, register 1 the
' checksum, and registers 2 to 127 carry twelve 21-byte strings. The strings are packed two bytes
' per register, low byte first, and each pair of strings shares one middle register. The InitSet
' functions unpack MBRdRegBuf into the structures, and the InitGet functions pack the structures
' back into MBWrRegBuf and store a byte-sum checksum in ChckSumBuf. Each function returns 1 only
' when the block's mark equals &HAAAA and all copying succeeds, and returns 0 otherwise, including
' after any exception.
Option Explicit On
Option Strict On

Imports System.Math
Imports System.IO.Ports
Imports System.Management

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

#Region "Variables"
    ''' <summary>
    ''' Image of the &amp;H600 block, holding DigIN13Str to DigIN24Str. InitSetCnfgInStr2Prm fills
    ''' it and InitGetCnfgInStr2Prm reads it, so an edit made here reaches MBWrRegBuf only after the
    ''' Get function runs.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Image of the &amp;H680 block, holding DigIN25Str to DigIN36Str, with the same layout and the
    ''' same Set/Get pairing as CnfgInStr2Prm.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr

#End Region

#Region "Init Set Configuration Images"
    ''' <summary>
    ''' Unpacks the &amp;H600 block of MBRdRegBuf into CnfgInStr2Prm. The mark and the stored
    ''' checksum are copied before the mark test, so a block without &amp;HAAAA still overwrites
    ''' those two fields, leaves the strings unchanged and returns 0. The stored checksum is loaded
    ''' but not compared here. Every string must have an element at index 20. An array that is
    ''' shorter or missing raises an exception, which shows only as the 0 result, and the strings
    ''' may already be partly overwritten by then.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Try
            InitSetCnfgInStr2Prm = 0

            'start address of configuration holding register block 
            Dim Indx0 As Integer = &H600

            'load block init mark from register block
            Me.CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(Indx0 + 0)

            'load block chck sum from register block
            Me.CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(Indx0 + 1)

            'check for init mark of block
            If Not (Me.CnfgInStr2Prm.BlockInitMark = &HAAAAUS) Then Exit Function

            'load strucutre
            For Indx1 As Integer = 0 To 9
                ' The first string of each pair (DigIN13Str, 15, 17, 19, 21, 23) starts on a
                ' register boundary. Byte 2k comes from the low half and byte 2k+1 from the high
                ' half of offset base+k. For example, &H4142 at offset 5 (Indx1 = 3) gives
                ' DigIN13Str(6) = &H42 and DigIN13Str(7) = &H41. Masking with &HFF before CByte
                ' keeps each value within 0 to 255, so the conversion cannot overflow.
                Me.CnfgInStr2Prm.DigIN13Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 2 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN13Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 2 + Indx1) >> 8) And &HFFUS)

                ' The second string of each pair is shifted by one byte, because its byte 0 sits
                ' in the high half of the shared register. The loop therefore fills indices 1 to
                ' 20 from the next ten registers. At Indx1 = 3, offset 16 supplies DigIN14Str(7)
                ' from its low byte and DigIN14Str(8) from its high byte.
                Me.CnfgInStr2Prm.DigIN14Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 13 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN14Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 13 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN15Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 23 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN15Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 23 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN16Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 34 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN16Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 34 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN17Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 44 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN17Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 44 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN18Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 55 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN18Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 55 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN19Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 65 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN19Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 65 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN20Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 76 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN20Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 76 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN21Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 86 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN21Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 86 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN22Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 97 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN22Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 97 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN23Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 107 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN23Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 107 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr2Prm.DigIN24Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 118 + Indx1) And &HFFUS)
                Me.CnfgInStr2Prm.DigIN24Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 118 + Indx1) >> 8) And &HFFUS)
            Next Indx1
            ' The shared registers at offsets 12, 33, 54, 75, 96 and 117 are split here. The low
            ' byte ends the first string of the pair at index 20, and the high byte starts the
            ' second at index 0. Each pair therefore fills 21 registers, and six pairs cover
            ' offsets 2 to 127 exactly.
            Me.CnfgInStr2Prm.DigIN13Str(20) = CByte(MBRdRegBuf(Indx0 + 12) And &HFFUS)
            Me.CnfgInStr2Prm.DigIN14Str(0) = CByte((MBRdRegBuf(Indx0 + 12) >> 8) And &HFFUS)

            Me.CnfgInStr2Prm.DigIN15Str(20) = CByte(MBRdRegBuf(Indx0 + 33) And &HFFUS)
            Me.CnfgInStr2Prm.DigIN16Str(0) = CByte((MBRdRegBuf(Indx0 + 33) >> 8) And &HFFUS)

            Me.CnfgInStr2Prm.DigIN17Str(20) = CByte(MBRdRegBuf(Indx0 + 54) And &HFFUS)
            Me.CnfgInStr2Prm.DigIN18Str(0) = CByte((MBRdRegBuf(Indx0 + 54) >> 8) And &HFFUS)

            Me.CnfgInStr2Prm.DigIN19Str(20) = CByte(MBRdRegBuf(Indx0 + 75) And &HFFUS)
            Me.CnfgInStr2Prm.DigIN20Str(0) = CByte((MBRdRegBuf(Indx0 + 75) >> 8) And &HFFUS)

            Me.CnfgInStr2Prm.DigIN21Str(20) = CByte(MBRdRegBuf(Indx0 + 96) And &HFFUS)
            Me.CnfgInStr2Prm.DigIN22Str(0) = CByte((MBRdRegBuf(Indx0 + 96) >> 8) And &HFFUS)

            Me.CnfgInStr2Prm.DigIN23Str(20) = CByte(MBRdRegBuf(Indx0 + 117) And &HFFUS)
            Me.CnfgInStr2Prm.DigIN24Str(0) = CByte((MBRdRegBuf(Indx0 + 117) >> 8) And &HFFUS)

            'set init success marker
            InitSetCnfgInStr2Prm = 1
        Catch ex As Exception
            ' The message box sits behind a constant False, so a failure shows nothing and
            ' surfaces only as the 0 return value.
            If (False) Then MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr2Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgInStr2Prm into the &amp;H600 block of MBWrRegBuf, reversing InitSetCnfgInStr2Prm
    ''' with the same layout. The mark is written whatever its value, and register 1 is set to 0
    ''' before the mark test. A block without &amp;HAAAA therefore leaves only those two registers
    ''' written and returns 0. The checksum goes to ChckSumBuf(13), not to register 1.
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Try
            InitGetCnfgInStr2Prm = 0

            'start address of configuration holding register block 
            Dim Indx0 As Integer = &H600

            'store block init mark into register block
            MBWrRegBuf(Indx0 + 0) = Me.CnfgInStr2Prm.BlockInitMark

            'space for block chck sum
            MBWrRegBuf(Indx0 + 1) = 0

            'check for init mark of block
            If Not (Me.CnfgInStr2Prm.BlockInitMark = &HAAAAUS) Then Exit Function

            'unload strucutre
            For Indx1 As Integer = 0 To 9
                ' The low byte is assigned first, replacing any earlier content. The high byte is
                ' then added, shifted into bits 8 to 15. Because the two halves cannot overlap,
                ' the addition acts like a bitwise OR and stays within 65535; for example, &H42
                ' and &H41 give &H0042 + &H4100 = &H4142. Swapping the two statements would lose
                ' the high byte.
                MBWrRegBuf(Indx0 + 2 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN13Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 2 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN13Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                ' For the second string of a pair, only indices 1 to 20 are written in the loop,
                ' matching the one-byte shift used when unpacking; index 0 goes into the shared
                ' register below.
                MBWrRegBuf(Indx0 + 13 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN14Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 13 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN14Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 23 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN15Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 23 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN15Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 34 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN16Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 34 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN16Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 44 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN17Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 44 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN17Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 55 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN18Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 55 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN18Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 65 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN19Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 65 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN19Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 76 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN20Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 76 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN20Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 86 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN21Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 86 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN21Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 97 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN22Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 97 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN22Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 107 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN23Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 107 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN23Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 118 + Indx1) = CUShort(Me.CnfgInStr2Prm.DigIN24Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 118 + Indx1) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN24Str(2 * Indx1 + 2)) << 8) And &HFF00US)
            Next Indx1
            ' Each shared register puts index 20 of one string in the low half and index 0 of the
            ' next string in the high half, mirroring the split in InitSetCnfgInStr2Prm.
            MBWrRegBuf(Indx0 + 12) = CUShort(Me.CnfgInStr2Prm.DigIN13Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 12) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 33) = CUShort(Me.CnfgInStr2Prm.DigIN15Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 33) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 54) = CUShort(Me.CnfgInStr2Prm.DigIN17Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 54) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 75) = CUShort(Me.CnfgInStr2Prm.DigIN19Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 75) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 96) = CUShort(Me.CnfgInStr2Prm.DigIN21Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 96) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 117) = CUShort(Me.CnfgInStr2Prm.DigIN23Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 117) += CUShort((CUShort(Me.CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00US)

            'calculate check sum
            Dim CalcChckSum As UShort = &H0US

            ' The checksum adds the low and high bytes of every data register, offsets 2 to 127,
            ' and leaves out the mark and checksum registers. The largest possible sum is 126 × 2
            ' × 255 = 64260, which fits in a UShort, so the additions cannot overflow. For
            ' example, a single nonzero register holding &H4142 gives &H41 + &H42 = &H83.
            For Indx1 As Integer = 2 To 127
                CalcChckSum += CUShort(MBWrRegBuf(Indx0 + Indx1) And &HFFUS)
                CalcChckSum += CUShort((MBWrRegBuf(Indx0 + Indx1) >> 8) And &HFFUS)
            Next Indx1

            ' The sum is stored in slot 13 of ChckSumBuf, while register 1 of the block stays 0;
            ' InitGetCnfgInStr3Prm uses slot 14.
            ChckSumBuf(13) = CalcChckSum

            'set get success marker
            InitGetCnfgInStr2Prm = 1
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitGetCnfgInStr2Prm = 0
        End Try
    End Function

    ''' <summary>
    ''' Performs the same unpacking as InitSetCnfgInStr2Prm, but reads the block at &amp;H680 into
    ''' DigIN25Str through DigIN36Str of CnfgInStr3Prm. The offsets inside the block are identical,
    ''' so any layout change must be made in all four functions together.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte
        Try
            InitSetCnfgInStr3Prm = 0

            'start address of configuration holding register block 
            Dim Indx0 As Integer = &H680

            'load block init mark from register block
            Me.CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(Indx0 + 0)

            'load block chck sum from register block
            Me.CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(Indx0 + 1)

            'check for init mark of block
            If Not (Me.CnfgInStr3Prm.BlockInitMark = &HAAAAUS) Then Exit Function

            'load strucutre
            For Indx1 As Integer = 0 To 9
                ' Byte 2k comes from the low half and byte 2k+1 from the high half of offset 2+k;
                ' at Indx1 = 9 this reads indices 18 and 19 from offset 11.
                Me.CnfgInStr3Prm.DigIN25Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 2 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN25Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 2 + Indx1) >> 8) And &HFFUS)

                ' The second string of each pair starts at index 1 here; its index 0 comes from
                ' the high half of the shared register after the loop.
                Me.CnfgInStr3Prm.DigIN26Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 13 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN26Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 13 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN27Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 23 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN27Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 23 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN28Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 34 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN28Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 34 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN29Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 44 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN29Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 44 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN30Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 55 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN30Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 55 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN31Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 65 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN31Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 65 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN32Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 76 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN32Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 76 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN33Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 86 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN33Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 86 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN34Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 97 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN34Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 97 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN35Str(2 * Indx1 + 0) = CByte(MBRdRegBuf(Indx0 + 107 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN35Str(2 * Indx1 + 1) = CByte((MBRdRegBuf(Indx0 + 107 + Indx1) >> 8) And &HFFUS)

                Me.CnfgInStr3Prm.DigIN36Str(2 * Indx1 + 1) = CByte(MBRdRegBuf(Indx0 + 118 + Indx1) And &HFFUS)
                Me.CnfgInStr3Prm.DigIN36Str(2 * Indx1 + 2) = CByte((MBRdRegBuf(Indx0 + 118 + Indx1) >> 8) And &HFFUS)
            Next Indx1
            ' Splits the six shared registers: the low byte goes to index 20 of the first string
            ' of a pair and the high byte to index 0 of the second.
            Me.CnfgInStr3Prm.DigIN25Str(20) = CByte(MBRdRegBuf(Indx0 + 12) And &HFFUS)
            Me.CnfgInStr3Prm.DigIN26Str(0) = CByte((MBRdRegBuf(Indx0 + 12) >> 8) And &HFFUS)

            Me.CnfgInStr3Prm.DigIN27Str(20) = CByte(MBRdRegBuf(Indx0 + 33) And &HFFUS)
            Me.CnfgInStr3Prm.DigIN28Str(0) = CByte((MBRdRegBuf(Indx0 + 33) >> 8) And &HFFUS)

            Me.CnfgInStr3Prm.DigIN29Str(20) = CByte(MBRdRegBuf(Indx0 + 54) And &HFFUS)
            Me.CnfgInStr3Prm.DigIN30Str(0) = CByte((MBRdRegBuf(Indx0 + 54) >> 8) And &HFFUS)

            Me.CnfgInStr3Prm.DigIN31Str(20) = CByte(MBRdRegBuf(Indx0 + 75) And &HFFUS)
            Me.CnfgInStr3Prm.DigIN32Str(0) = CByte((MBRdRegBuf(Indx0 + 75) >> 8) And &HFFUS)

            Me.CnfgInStr3Prm.DigIN33Str(20) = CByte(MBRdRegBuf(Indx0 + 96) And &HFFUS)
            Me.CnfgInStr3Prm.DigIN34Str(0) = CByte((MBRdRegBuf(Indx0 + 96) >> 8) And &HFFUS)

            Me.CnfgInStr3Prm.DigIN35Str(20) = CByte(MBRdRegBuf(Indx0 + 117) And &HFFUS)
            Me.CnfgInStr3Prm.DigIN36Str(0) = CByte((MBRdRegBuf(Indx0 + 117) >> 8) And &HFFUS)

            'set init success marker
            InitSetCnfgInStr3Prm = 1
        Catch ex As Exception
            ' As in the other functions, the 0 return is the only sign that an exception occurred.
            If (False) Then MsgBox("InitSetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            InitSetCnfgInStr3Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgInStr3Prm into the &amp;H680 block of MBWrRegBuf, mirroring InitSetCnfgInStr3Prm.
    ''' The mark and a zero in register 1 are written before the mark test, and a mismatch returns 0
    ''' without touching the string registers.
    ''' </summary>
    Private Function InitGetCnfgInStr3Prm() As Byte
        Try
            InitGetCnfgInStr3Prm = 0

            'start address of configuration holding register block 
            Dim Indx0 As Integer = &H680

            'store block init mark into register block
            MBWrRegBuf(Indx0 + 0) = Me.CnfgInStr3Prm.BlockInitMark

            'space for block chck sum
            MBWrRegBuf(Indx0 + 1) = 0

            'check for init mark of block
            If Not (Me.CnfgInStr3Prm.BlockInitMark = &HAAAAUS) Then Exit Function

            'unload strucutre
            For Indx1 As Integer = 0 To 9
                ' The low byte is assigned first and the high byte is then added at bits 8 to 15;
                ' bytes &H41 and &H42 at indices 0 and 1 give &H4241.
                MBWrRegBuf(Indx0 + 2 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN25Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 2 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN25Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 13 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN26Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 13 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN26Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 23 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN27Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 23 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN27Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 34 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN28Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 34 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN28Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 44 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN29Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 44 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN29Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 55 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN30Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 55 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN30Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 65 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN31Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 65 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN31Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 76 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN32Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 76 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN32Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 86 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN33Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 86 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN33Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 97 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN34Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 97 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN34Str(2 * Indx1 + 2)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 107 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN35Str(2 * Indx1 + 0) And &HFFUS)
                MBWrRegBuf(Indx0 + 107 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN35Str(2 * Indx1 + 1)) << 8) And &HFF00US)

                MBWrRegBuf(Indx0 + 118 + Indx1) = CUShort(Me.CnfgInStr3Prm.DigIN36Str(2 * Indx1 + 1) And &HFFUS)
                MBWrRegBuf(Indx0 + 118 + Indx1) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN36Str(2 * Indx1 + 2)) << 8) And &HFF00US)
            Next Indx1
            ' Each shared register carries index 20 of one string in the low half and index 0 of
            ' the next string in the high half.
            MBWrRegBuf(Indx0 + 12) = CUShort(Me.CnfgInStr3Prm.DigIN25Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 12) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN26Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 33) = CUShort(Me.CnfgInStr3Prm.DigIN27Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 33) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN28Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 54) = CUShort(Me.CnfgInStr3Prm.DigIN29Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 54) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN30Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 75) = CUShort(Me.CnfgInStr3Prm.DigIN31Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 75) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN32Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 96) = CUShort(Me.CnfgInStr3Prm.DigIN33Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 96) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN34Str(0)) << 8) And &HFF00US)

            MBWrRegBuf(Indx0 + 117) = CUShort(Me.CnfgInStr3Prm.DigIN35Str(20) And &HFFUS)
            MBWrRegBuf(Indx0 + 117) += CUShort((CUShort(Me.CnfgInStr3Prm.DigIN36Str(0)) << 8) And &HFF00US)

            'calculate check sum
            Dim CalcChckSum As UShort = &H0US

            ' Sums the bytes of offsets 2 to 127 of this block. The 126 registers cap the total at
            ' 64260, so the UShort cannot overflow.
            For Indx1 As Integer = 2 To 127
                CalcChckSum += CUShort(MBWrRegBuf(Indx0 + Indx1) And &HFFUS)
                CalcChckSum += CUShort((MBWrRegBuf(Indx0 + Indx1) >> 8) And &HFFUS)
            Next Indx1

            ' Slot 14 of ChckSumBuf holds this block's sum; the block's own checksum register
            ' stays 0.
            ChckSumBuf(14) = CalcChckSum

            'set get success marker
            InitGetCnfgInStr3Prm = 1
        Catch ex As Exception
            If (False) Then MsgBox("InitGetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An exception can come after some registers are already written, so a 0 here may
            ' leave the block in MBWrRegBuf partly updated.
            InitGetCnfgInStr3Prm = 0
        End Try
    End Function
#End Region

End Class
End Namespace
