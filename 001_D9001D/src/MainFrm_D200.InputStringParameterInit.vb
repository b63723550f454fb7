' Moves digital-input string blocks between two register buffers and the configuration structures,
' one 128-register block per structure: block 1 at 1408, block 2 at 1536 and block 3 at 1664. The
' InitSet methods read words from MBRdRegBuf into a structure's byte arrays. The InitGet methods
' pack those arrays into MBWrRegBuf and record a byte-sum checksum in ChckSumBuf. Each block holds
' a marker word that must equal &HAAAA, then a checksum word, then 126 words carrying bytes 0 to
' 20 of twelve arrays, two bytes per word. Every method returns 1 on success and 0 on a wrong
' marker or any exception, so an InitGet only produces data once the structure's marker has been
' set to &HAAAA, which the matching InitSet does when the read buffer carries it.
Namespace D9001D
Partial Public Class MainFrm_D200
    Inherits System.Windows.Forms.Form
    '------------------------------------------------------------------------------------------------------------
    ' Definitions of Configuration structures
    '------------------------------------------------------------------------------------------------------------
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Holds arrays DigIN25Str to DigIN36Str and is filled from read registers 1664 to 1791 by
    ''' InitSetCnfgInStr3Prm.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
    '------------------------------------------------------------------------------------------------------------
    Private Function InitGetCnfgInStr1Prm() As Byte
        ' Packs CnfgInStr1Prm into write registers 1408 to 1535 and stores its checksum in
        ' ChckSumBuf(12). It returns 1 when done, and 0 when the marker is not &HAAAA or anything
        ' throws.
        Dim RetVal As Byte
        Dim BaseRegAddr As Integer
        Dim ChckSum As UShort
        Try
            RetVal = 0
            ' Block 1 starts at 1408, and blocks are 128 registers apart, so block 2 starts at
            ' 1536 and block 3 at 1664.
            BaseRegAddr = 1408
            'create  Block initial marker
            MBWrRegBuf(BaseRegAddr + 0) = CnfgInStr1Prm.BlockInitMark
            ' The in-block checksum word is written as 0. The computed sum goes only to
            ' ChckSumBuf, never into this register.
            MBWrRegBuf(BaseRegAddr + 1) = 0
            '
            If CnfgInStr1Prm.BlockInitMark <> &HAAAAUS Then
                ' The marker and the zeroed checksum word are already written when this early
                ' return happens, while the data registers keep whatever they held before.
                Return RetVal
            End If
            ' Each group of 21 registers holds two strings. The first string's bytes 0 to 19 fill
            ' ten registers, its byte 20 shares the eleventh with the second string's byte 0, and
            ' the second string's bytes 1 to 20 fill the last ten. Groups start at offsets 2, 23,
            ' 44, 65, 86 and 107, so the six groups cover offsets 2 to 127 exactly.
            For x As Integer = 0 To 9
                ' The even index goes to the low byte. With DigIN01Str(0) = &H12 and DigIN01Str(1)
                ' = &H34, x = 0 gives register 1410 = &H3412.
                MBWrRegBuf(BaseRegAddr + (2 + x)) = CnfgInStr1Prm.DigIN01Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (2 + x)) += (CUShort(CnfgInStr1Prm.DigIN01Str((x * 2) + 1)) << 8) And &HFF00
                ' The second string of a pair is offset by one index because its byte 0 lives in
                ' the shared register. For x = 0, DigIN02Str(1) goes low and DigIN02Str(2) goes
                ' high in register 1421.
                MBWrRegBuf(BaseRegAddr + (13 + x)) = CnfgInStr1Prm.DigIN02Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (13 + x)) += (CUShort(CnfgInStr1Prm.DigIN02Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (23 + x)) = CnfgInStr1Prm.DigIN03Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (23 + x)) += (CUShort(CnfgInStr1Prm.DigIN03Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (34 + x)) = CnfgInStr1Prm.DigIN04Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (34 + x)) += (CUShort(CnfgInStr1Prm.DigIN04Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (44 + x)) = CnfgInStr1Prm.DigIN05Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (44 + x)) += (CUShort(CnfgInStr1Prm.DigIN05Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (55 + x)) = CnfgInStr1Prm.DigIN06Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (55 + x)) += (CUShort(CnfgInStr1Prm.DigIN06Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (65 + x)) = CnfgInStr1Prm.DigIN07Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (65 + x)) += (CUShort(CnfgInStr1Prm.DigIN07Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (76 + x)) = CnfgInStr1Prm.DigIN08Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (76 + x)) += (CUShort(CnfgInStr1Prm.DigIN08Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (86 + x)) = CnfgInStr1Prm.DigIN09Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (86 + x)) += (CUShort(CnfgInStr1Prm.DigIN09Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (97 + x)) = CnfgInStr1Prm.DigIN10Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (97 + x)) += (CUShort(CnfgInStr1Prm.DigIN10Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (107 + x)) = CnfgInStr1Prm.DigIN11Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (107 + x)) += (CUShort(CnfgInStr1Prm.DigIN11Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (118 + x)) = CnfgInStr1Prm.DigIN12Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (118 + x)) += (CUShort(CnfgInStr1Prm.DigIN12Str((x * 2) + 2)) << 8) And &HFF00
            Next
            ' The loop skips the shared registers at offsets 12, 33, 54, 75, 96 and 117, so they
            ' are filled here. The low byte is byte 20 of the first string and the high byte is
            ' byte 0 of the next.
            MBWrRegBuf(BaseRegAddr + 12) = CnfgInStr1Prm.DigIN01Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 12) += (CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 33) = CnfgInStr1Prm.DigIN03Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 33) += (CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 54) = CnfgInStr1Prm.DigIN05Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 54) += (CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 75) = CnfgInStr1Prm.DigIN07Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 75) += (CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 96) = CnfgInStr1Prm.DigIN09Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 96) += (CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 117) = CnfgInStr1Prm.DigIN11Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 117) += (CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00

            ' The checksum is the plain sum of every data byte at offsets 2 to 127, leaving out
            ' the marker and checksum words.
            ChckSum = &H0US
            For x As Integer = 2 To 127
                ' At most 252 bytes of 255 each gives 64260, so the UShort sum stays below 65535.
                ChckSum += (MBWrRegBuf(BaseRegAddr + x) And &HFFUS) + (MBWrRegBuf(BaseRegAddr + x) >> 8)
            Next
            ' Slot 12 of ChckSumBuf is used for block 1 and slot 13 for block 2.
            ChckSumBuf(12) = ChckSum
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' Any exception, such as an array shorter than 21 bytes, returns 0 and leaves the
            ' registers written so far in place.
            Return 0
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Function InitSetCnfgInStr2Prm() As Byte
        ' Reverses the packing of InitGetCnfgInStr2Prm, unpacking read registers 1536 to 1663 into
        ' CnfgInStr2Prm.
        Dim RetVal As Byte
        Dim BaseRegAddr As Integer
        Try
            RetVal = 0
            BaseRegAddr = 1536
            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(BaseRegAddr + 0)
            ' The checksum word is copied as read; this method does not compare it with a
            ' recomputed sum.
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(BaseRegAddr + 1)
            ' Marker and checksum are stored before this test. On a mismatch the structure keeps
            ' the bad marker and its old strings, so a later InitGetCnfgInStr2Prm also returns 0.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAAUS Then
                Return RetVal
            End If
            For x As Integer = 0 To 9
                ' Each register is split, with the low byte going to the even index and the high
                ' byte to the next. Masking with 255 keeps CByte in range. A value of &H3412 at
                ' 1538 gives DigIN13Str(0) = &H12 and DigIN13Str(1) = &H34.
                CnfgInStr2Prm.DigIN13Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (2 + x))) And 255)
                CnfgInStr2Prm.DigIN13Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (2 + x)) >> 8)) And 255)
                ' The second string of each pair uses indices shifted by one, matching the
                ' packing, so x = 9 writes DigIN14Str(19) and DigIN14Str(20).
                CnfgInStr2Prm.DigIN14Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (13 + x))) And 255)
                CnfgInStr2Prm.DigIN14Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (13 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN15Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (23 + x))) And 255)
                CnfgInStr2Prm.DigIN15Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (23 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN16Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (34 + x))) And 255)
                CnfgInStr2Prm.DigIN16Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (34 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN17Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (44 + x))) And 255)
                CnfgInStr2Prm.DigIN17Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (44 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN18Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (55 + x))) And 255)
                CnfgInStr2Prm.DigIN18Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (55 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN19Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (65 + x))) And 255)
                CnfgInStr2Prm.DigIN19Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (65 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN20Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (76 + x))) And 255)
                CnfgInStr2Prm.DigIN20Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (76 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN21Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (86 + x))) And 255)
                CnfgInStr2Prm.DigIN21Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (86 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN22Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (97 + x))) And 255)
                CnfgInStr2Prm.DigIN22Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (97 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN23Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (107 + x))) And 255)
                CnfgInStr2Prm.DigIN23Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (107 + x)) >> 8)) And 255)
                CnfgInStr2Prm.DigIN24Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (118 + x))) And 255)
                CnfgInStr2Prm.DigIN24Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (118 + x)) >> 8)) And 255)
            Next
            ' The shared registers skipped by the loop supply byte 20 of the first string and byte
            ' 0 of the second string of each pair.
            CnfgInStr2Prm.DigIN13Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (12))) And 255)
            CnfgInStr2Prm.DigIN14Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (12)) >> 8)) And 255)
            CnfgInStr2Prm.DigIN15Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (33))) And 255)
            CnfgInStr2Prm.DigIN16Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (33)) >> 8)) And 255)
            CnfgInStr2Prm.DigIN17Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (54))) And 255)
            CnfgInStr2Prm.DigIN18Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (54)) >> 8)) And 255)
            CnfgInStr2Prm.DigIN19Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (75))) And 255)
            CnfgInStr2Prm.DigIN20Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (75)) >> 8)) And 255)
            CnfgInStr2Prm.DigIN21Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (96))) And 255)
            CnfgInStr2Prm.DigIN22Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (96)) >> 8)) And 255)
            CnfgInStr2Prm.DigIN23Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (117))) And 255)
            CnfgInStr2Prm.DigIN24Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (117)) >> 8)) And 255)
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' On an exception the structure keeps whatever fields were copied before it.
            Return 0
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Function InitGetCnfgInStr2Prm() As Byte
        ' Applies the same packing as InitGetCnfgInStr1Prm to CnfgInStr2Prm at 1536, and stores
        ' the checksum in ChckSumBuf(13).
        Dim RetVal As Byte
        Dim BaseRegAddr As Integer
        Dim ChckSum As UShort
        Try
            RetVal = 0
            BaseRegAddr = 1536
            'create  Block initial marker
            MBWrRegBuf(BaseRegAddr + 0) = CnfgInStr2Prm.BlockInitMark
            ' As for block 1, the in-block checksum word is written as 0.
            MBWrRegBuf(BaseRegAddr + 1) = 0
            '
            If CnfgInStr2Prm.BlockInitMark <> &HAAAAUS Then
                Return RetVal
            End If
            ' These offsets must stay identical to those in InitSetCnfgInStr2Prm, so that
            ' unpacking then packing reproduces the same register values.
            For x As Integer = 0 To 9
                MBWrRegBuf(BaseRegAddr + (2 + x)) = CnfgInStr2Prm.DigIN13Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (2 + x)) += (CUShort(CnfgInStr2Prm.DigIN13Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (13 + x)) = CnfgInStr2Prm.DigIN14Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (13 + x)) += (CUShort(CnfgInStr2Prm.DigIN14Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (23 + x)) = CnfgInStr2Prm.DigIN15Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (23 + x)) += (CUShort(CnfgInStr2Prm.DigIN15Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (34 + x)) = CnfgInStr2Prm.DigIN16Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (34 + x)) += (CUShort(CnfgInStr2Prm.DigIN16Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (44 + x)) = CnfgInStr2Prm.DigIN17Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (44 + x)) += (CUShort(CnfgInStr2Prm.DigIN17Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (55 + x)) = CnfgInStr2Prm.DigIN18Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (55 + x)) += (CUShort(CnfgInStr2Prm.DigIN18Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (65 + x)) = CnfgInStr2Prm.DigIN19Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (65 + x)) += (CUShort(CnfgInStr2Prm.DigIN19Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (76 + x)) = CnfgInStr2Prm.DigIN20Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (76 + x)) += (CUShort(CnfgInStr2Prm.DigIN20Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (86 + x)) = CnfgInStr2Prm.DigIN21Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (86 + x)) += (CUShort(CnfgInStr2Prm.DigIN21Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (97 + x)) = CnfgInStr2Prm.DigIN22Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (97 + x)) += (CUShort(CnfgInStr2Prm.DigIN22Str((x * 2) + 2)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (107 + x)) = CnfgInStr2Prm.DigIN23Str((x * 2)) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (107 + x)) += (CUShort(CnfgInStr2Prm.DigIN23Str((x * 2) + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseRegAddr + (118 + x)) = CnfgInStr2Prm.DigIN24Str((x * 2) + 1) And &HFFUI
                MBWrRegBuf(BaseRegAddr + (118 + x)) += (CUShort(CnfgInStr2Prm.DigIN24Str((x * 2) + 2)) << 8) And &HFF00
            Next
            ' Fills the six shared registers with the same pairing as block 1.
            MBWrRegBuf(BaseRegAddr + 12) = CnfgInStr2Prm.DigIN13Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 12) += (CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 33) = CnfgInStr2Prm.DigIN15Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 33) += (CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 54) = CnfgInStr2Prm.DigIN17Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 54) += (CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 75) = CnfgInStr2Prm.DigIN19Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 75) += (CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 96) = CnfgInStr2Prm.DigIN21Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 96) += (CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00
            MBWrRegBuf(BaseRegAddr + 117) = CnfgInStr2Prm.DigIN23Str(20) And &HFFUI
            MBWrRegBuf(BaseRegAddr + 117) += (CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00

            ChckSum = &H0US
            ' This is the same byte sum as block 1, taken over registers 1538 to 1663.
            For x As Integer = 2 To 127
                ChckSum += (MBWrRegBuf(BaseRegAddr + x) And &HFFUS) + (MBWrRegBuf(BaseRegAddr + x) >> 8)
            Next
            ChckSumBuf(13) = ChckSum
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            Return 0
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
    Private Function InitSetCnfgInStr3Prm() As Byte
        ' Unpacks read registers 1664 to 1791 into CnfgInStr3Prm, using the same layout as blocks
        ' 1 and 2.
        Dim RetVal As Byte
        Dim BaseRegAddr As Integer
        Try
            RetVal = 0
            BaseRegAddr = 1664
            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(BaseRegAddr + 0)
            ' The stored checksum is copied unchecked, before the marker test, so a bad marker
            ' still overwrites both fields.
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(BaseRegAddr + 1)
            If CnfgInStr3Prm.BlockInitMark <> &HAAAAUS Then
                Return RetVal
            End If
            ' Arrays DigIN25Str to DigIN36Str sit at the same offsets that DigIN13Str to
            ' DigIN24Str use in block 2.
            For x As Integer = 0 To 9
                CnfgInStr3Prm.DigIN25Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (2 + x))) And 255)
                CnfgInStr3Prm.DigIN25Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (2 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN26Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (13 + x))) And 255)
                CnfgInStr3Prm.DigIN26Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (13 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN27Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (23 + x))) And 255)
                CnfgInStr3Prm.DigIN27Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (23 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN28Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (34 + x))) And 255)
                CnfgInStr3Prm.DigIN28Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (34 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN29Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (44 + x))) And 255)
                CnfgInStr3Prm.DigIN29Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (44 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN30Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (55 + x))) And 255)
                CnfgInStr3Prm.DigIN30Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (55 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN31Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (65 + x))) And 255)
                CnfgInStr3Prm.DigIN31Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (65 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN32Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (76 + x))) And 255)
                CnfgInStr3Prm.DigIN32Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (76 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN33Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (86 + x))) And 255)
                CnfgInStr3Prm.DigIN33Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (86 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN34Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (97 + x))) And 255)
                CnfgInStr3Prm.DigIN34Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (97 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN35Str(x * 2) = CByte((MBRdRegBuf(BaseRegAddr + (107 + x))) And 255)
                CnfgInStr3Prm.DigIN35Str((x * 2) + 1) = CByte(((MBRdRegBuf(BaseRegAddr + (107 + x)) >> 8)) And 255)
                CnfgInStr3Prm.DigIN36Str((x * 2) + 1) = CByte((MBRdRegBuf(BaseRegAddr + (118 + x))) And 255)
                CnfgInStr3Prm.DigIN36Str((x * 2) + 2) = CByte(((MBRdRegBuf(BaseRegAddr + (118 + x)) >> 8)) And 255)
            Next
            ' Byte 20 of each first string and byte 0 of each second string come from the shared
            ' registers at offsets 12, 33, 54, 75, 96 and 117.
            CnfgInStr3Prm.DigIN25Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (12))) And 255)
            CnfgInStr3Prm.DigIN26Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (12)) >> 8)) And 255)
            CnfgInStr3Prm.DigIN27Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (33))) And 255)
            CnfgInStr3Prm.DigIN28Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (33)) >> 8)) And 255)
            CnfgInStr3Prm.DigIN29Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (54))) And 255)
            CnfgInStr3Prm.DigIN30Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (54)) >> 8)) And 255)
            CnfgInStr3Prm.DigIN31Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (75))) And 255)
            CnfgInStr3Prm.DigIN32Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (75)) >> 8)) And 255)
            CnfgInStr3Prm.DigIN33Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (96))) And 255)
            CnfgInStr3Prm.DigIN34Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (96)) >> 8)) And 255)
            CnfgInStr3Prm.DigIN35Str(20) = CByte((MBRdRegBuf(BaseRegAddr + (117))) And 255)
            CnfgInStr3Prm.DigIN36Str(0) = CByte(((MBRdRegBuf(BaseRegAddr + (117)) >> 8)) And 255)
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' Any exception ends the copy with 0, leaving the fields already assigned in
            ' CnfgInStr3Prm changed.
            Return 0
        End Try
    End Function
    '------------------------------------------------------------------------------------------------------------
End Class
End Namespace
