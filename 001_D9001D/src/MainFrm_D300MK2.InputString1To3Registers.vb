' Converts three input-string configuration structures to and from the shared register buffers,
' one block of 128 registers per structure at 1408, 1536 and 1664. The Get routines pack a
' structure's twelve 21-byte strings into MBWrRegBuf and record a byte-sum checksum in ChckSumBuf.
' The Set routines unpack MBRdRegBuf back into a structure. Every routine first handles a
' two-register header, and only goes on to the strings when the header register holds &HAAAA. Each
' routine returns 1 on success, or 0 when the mark does not match or an exception is caught.
Option Explicit On
#Region " Imports "
Imports System.IO.Ports
Imports System.Management
Imports System.Xml.XPath
Imports System.Drawing.Drawing2D
Imports System.Math
Imports System.Convert
#End Region
Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits Form
#Region " Variables Declarations "
    ''' <summary>
    ''' Filled from registers 1536 to 1663 by InitSetCnfgInStr2Prm and written back to them by
    ''' InitGetCnfgInStr2Prm; holds strings DigIN13Str to DigIN24Str.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Filled from registers 1664 to 1791 by InitSetCnfgInStr3Prm; holds strings DigIN25Str to
    ''' DigIN36Str.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr
#End Region

#Region "Declare Structures"
    ''' <summary>
    ''' Packs CnfgInStr1Prm into MBWrRegBuf(1408) to MBWrRegBuf(1535). Each string needs indices 0
    ''' to 20, which is 21 bytes. Two strings share 21 registers (42 bytes), low byte first. The
    ''' twelve strings therefore fill six 21-register groups starting at offsets 2, 23, 44, 65, 86
    ''' and 107, which ends exactly at offset 127.
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte
        Try
            Dim I As Int32

            ' The result is preset to 0 so that every early exit reports failure; only the last
            ' step of the Try sets 1.
            InitGetCnfgInStr1Prm = 0

            ' The header takes Indx and Indx+1, and string data takes Indx+2 to Indx+127.
            Dim Indx As Int32 = 1408
            MBWrRegBuf(Indx) = CnfgInStr1Prm.BlockInitMark
            ' The checksum register of the outgoing block is always written as zero; the computed
            ' sum goes to ChckSumBuf instead.
            MBWrRegBuf(Indx + 1) = 0

            ' When the mark is not &HAAAA, only the two header registers are written. The string
            ' registers keep whatever they held before, ChckSumBuf(12) is left unchanged, and the
            ' function returns 0.
            If (CnfgInStr1Prm.BlockInitMark = &HAAAA) = False Then
                Exit Function
            End If
            For I = 0 To 9
                ' Builds the low byte first with an assignment, so the += on the next line adds
                ' the high byte into a clean register.
                MBWrRegBuf(Indx + 2 + I) =
                           CUShort(CnfgInStr1Prm.DigIN01Str((2 * I)) And &HFF)
                ' The shift is applied before And, so the byte moves into bits 8 to 15. For
                ' example, bytes &H41 and &H42 give the register &H4241.
                MBWrRegBuf(Indx + 2 + I) += CUShort(CnfgInStr1Prm.DigIN01Str(((2 * I) + 1))) << 8 And &HFF00

                ' For I = 0 this writes Indx+13 from bytes 1 and 2 of DigIN02Str. The last pass, I
                ' = 9, writes Indx+22 from bytes 19 and 20, just before the next pair starts at
                ' Indx+23.
                MBWrRegBuf(Indx + 13 + I) =
                           CUShort(CnfgInStr1Prm.DigIN02Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 13 + I) += CUShort(CnfgInStr1Prm.DigIN02Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 23 + I) =
                           CUShort(CnfgInStr1Prm.DigIN03Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 23 + I) += CUShort(CnfgInStr1Prm.DigIN03Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 34 + I) =
                           CUShort(CnfgInStr1Prm.DigIN04Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 34 + I) += CUShort(CnfgInStr1Prm.DigIN04Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 44 + I) =
                           CUShort(CnfgInStr1Prm.DigIN05Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 44 + I) += CUShort(CnfgInStr1Prm.DigIN05Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 55 + I) =
                           CUShort(CnfgInStr1Prm.DigIN06Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 55 + I) += CUShort(CnfgInStr1Prm.DigIN06Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 65 + I) =
                           CUShort(CnfgInStr1Prm.DigIN07Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 65 + I) += CUShort(CnfgInStr1Prm.DigIN07Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 76 + I) =
                          CUShort(CnfgInStr1Prm.DigIN08Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 76 + I) += CUShort(CnfgInStr1Prm.DigIN08Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 86 + I) =
                           CUShort(CnfgInStr1Prm.DigIN09Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 86 + I) += CUShort(CnfgInStr1Prm.DigIN09Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 97 + I) =
                           CUShort(CnfgInStr1Prm.DigIN10Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 97 + I) += CUShort(CnfgInStr1Prm.DigIN10Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 107 + I) =
                           CUShort(CnfgInStr1Prm.DigIN11Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 107 + I) += CUShort(CnfgInStr1Prm.DigIN11Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 118 + I) =
                           CUShort(CnfgInStr1Prm.DigIN12Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 118 + I) += CUShort(CnfgInStr1Prm.DigIN12Str(((2 * I) + 2))) << 8 And &HFF00

            Next
            ' Each of the six shared registers joins byte 20 of one string (low byte) with byte 0
            ' of the next string (high byte). These six registers at offsets 12, 33, 54, 75, 96
            ' and 117 are the ones the loop skips.
            MBWrRegBuf(Indx + 12) =
                           CUShort(CnfgInStr1Prm.DigIN01Str(20) And &HFF)
            MBWrRegBuf(Indx + 12) += CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 33) =
                           CUShort(CnfgInStr1Prm.DigIN03Str(20) And &HFF)
            MBWrRegBuf(Indx + 33) += CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 54) =
                           CUShort(CnfgInStr1Prm.DigIN05Str(20) And &HFF)
            MBWrRegBuf(Indx + 54) += CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 75) =
                           CUShort(CnfgInStr1Prm.DigIN07Str(20) And &HFF)
            MBWrRegBuf(Indx + 75) += CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 96) =
                           CUShort(CnfgInStr1Prm.DigIN09Str(20) And &HFF)
            MBWrRegBuf(Indx + 96) += CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 117) =
                           CUShort(CnfgInStr1Prm.DigIN11Str(20) And &HFF)
            MBWrRegBuf(Indx + 117) += CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8 And &HFF00

            ' The sum cannot overflow a UShort. The 126 registers give 252 bytes, and the largest
            ' possible total is 252 * 255 = 64260, which is below 65535.
            Dim ChckSumRes As UShort = 0
            ' Covers only the string registers, offsets 2 to 127, so the mark and checksum
            ' registers are not part of the sum.
            For I = 2 To 127
                ChckSumRes += CUShort(MBWrRegBuf(Indx + I) And &HFF)
                ' Both bytes are added separately, not the 16-bit word. For example, the register
                ' &H4241 adds &H41 + &H42 = 131 to the sum.
                ChckSumRes += CUShort(((MBWrRegBuf(Indx + I)) >> 8) And &HFF)
            Next
            ' Slot 12 of ChckSumBuf belongs to this block; slot 13 is used by the block at 1536.
            ChckSumBuf(12) = ChckSumRes

            ' Returning 1 means the header, all 126 string registers and the checksum were all
            ' written.
            InitGetCnfgInStr1Prm = 1

        Catch ex As Exception
            ' The condition is the constant False, so no message box is shown and the exception is
            ' only reported through the return value.
            If False Then
                MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' A failure partway through, for example a string array shorter than 21 bytes or a
            ' buffer smaller than Indx+128, leaves MBWrRegBuf partly updated while returning 0.
            InitGetCnfgInStr1Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Reverses the packing of InitGetCnfgInStr2Prm. It reads MBRdRegBuf(1536) to MBRdRegBuf(1663)
    ''' into CnfgInStr2Prm, using the same offsets and the same low-byte-first order. MBRdRegBuf
    ''' must already hold the block before this is called.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte
        Try
            Dim I As Int32

            InitSetCnfgInStr2Prm = 0

            ' Uses the same block offset as InitGetCnfgInStr2Prm, so a structure read here and
            ' then packed there lands in the same register positions.
            Dim Indx As Int32 = 1536

            ' The mark and checksum are copied into the structure before the mark is tested. A
            ' block that fails the test still replaces these two fields, but leaves the string
            ' arrays unchanged.
            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(Indx)
            ' The checksum register is only copied into the structure here; no sum is computed
            ' while reading.
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(Indx + 1)

            ' Any mark other than &HAAAA ends the function with result 0 and no string bytes
            ' changed.
            If (CnfgInStr2Prm.BlockInitMark = &HAAAA) = False Then
                Exit Function
            End If

            ' Mirrors the write loop. The low byte of each register goes to the lower array index
            ' and the high byte to the next index. Odd-numbered strings (14, 16 and so on) are
            ' filled from index 1 upward.
            For I = 0 To 9

                CnfgInStr2Prm.DigIN13Str(2 * I) = CByte(MBRdRegBuf(Indx + 2 + I) And &HFF)
                CnfgInStr2Prm.DigIN13Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 2 + I) >> 8) And &HFF)

                ' For I = 0, register Indx+13 fills bytes 1 and 2 of DigIN14Str. Its byte 0 comes
                ' from the shared register Indx+12 after the loop.
                CnfgInStr2Prm.DigIN14Str((2 * I) + 1) = CByte(MBRdRegBuf(Indx + 13 + I) And &HFF)
                CnfgInStr2Prm.DigIN14Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 13 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN15Str((2 * I)) = CByte(MBRdRegBuf(Indx + 23 + I) And &HFF)
                CnfgInStr2Prm.DigIN15Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 23 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN16Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 34 + I) And &HFF)
                CnfgInStr2Prm.DigIN16Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 34 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN17Str((2 * I)) = CByte(MBRdRegBuf(Indx + 44 + I) And &HFF)
                CnfgInStr2Prm.DigIN17Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 44 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN18Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 55 + I) And &HFF)
                CnfgInStr2Prm.DigIN18Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 55 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN19Str(2 * I) = CByte(MBRdRegBuf(Indx + 65 + I) And &HFF)
                CnfgInStr2Prm.DigIN19Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 65 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN20Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 76 + I) And &HFF)
                CnfgInStr2Prm.DigIN20Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 76 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN21Str(2 * I) = CByte(MBRdRegBuf(Indx + 86 + I) And &HFF)
                CnfgInStr2Prm.DigIN21Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 86 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN22Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 97 + I) And &HFF)
                CnfgInStr2Prm.DigIN22Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 97 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN23Str((2 * I)) = CByte(MBRdRegBuf(Indx + 107 + I) And &HFF)
                CnfgInStr2Prm.DigIN23Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 107 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN24Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 118 + I) And &HFF)
                CnfgInStr2Prm.DigIN24Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 118 + I) >> 8) And &HFF)

            Next

            ' Splits each shared register. The low byte becomes byte 20 of the even-numbered
            ' string and the high byte becomes byte 0 of the following string. For example, &H4241
            ' gives &H41 and &H42.
            CnfgInStr2Prm.DigIN13Str(20) = CByte(MBRdRegBuf(Indx + 12) And &HFF)
            CnfgInStr2Prm.DigIN14Str(0) = CByte((MBRdRegBuf(Indx + 12) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN15Str(20) = CByte(MBRdRegBuf(Indx + 33) And &HFF)
            CnfgInStr2Prm.DigIN16Str(0) = CByte((MBRdRegBuf(Indx + 33) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN17Str(20) = CByte(MBRdRegBuf(Indx + 54) And &HFF)
            CnfgInStr2Prm.DigIN18Str(0) = CByte((MBRdRegBuf(Indx + 54) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN19Str(20) = CByte(MBRdRegBuf(Indx + 75) And &HFF)
            CnfgInStr2Prm.DigIN20Str(0) = CByte((MBRdRegBuf(Indx + 75) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN21Str(20) = CByte(MBRdRegBuf(Indx + 96) And &HFF)
            CnfgInStr2Prm.DigIN22Str(0) = CByte((MBRdRegBuf(Indx + 96) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN23Str(20) = CByte(MBRdRegBuf(Indx + 117) And &HFF)
            CnfgInStr2Prm.DigIN24Str(0) = CByte((MBRdRegBuf(Indx + 117) >> 8) And &HFF)

            ' Returning 1 means all 252 string bytes of the block were copied into CnfgInStr2Prm.
            InitSetCnfgInStr2Prm = 1

        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' If an exception occurs partway through, CnfgInStr2Prm may be left with some strings
            ' updated and others not.
            InitSetCnfgInStr2Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Same packing as InitGetCnfgInStr1Prm, but for CnfgInStr2Prm into registers 1536 to 1663,
    ''' with the checksum stored in ChckSumBuf(13).
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte
        Try
            Dim I As Int32

            InitGetCnfgInStr2Prm = 0

            ' This block follows the block at 1408 directly, since 1408 + 128 = 1536.
            Dim Indx As Int32 = 1536
            MBWrRegBuf(Indx) = CnfgInStr2Prm.BlockInitMark
            ' As in the first block, the checksum register is written as zero and the real sum is
            ' kept only in ChckSumBuf.
            MBWrRegBuf(Indx + 1) = 0

            If (CnfgInStr2Prm.BlockInitMark = &HAAAA) = False Then
                Exit Function
            End If

            ' Register offsets and byte indices match InitSetCnfgInStr2Prm, so unpacking and then
            ' repacking reproduces the same register contents.
            For I = 0 To 9
                MBWrRegBuf(Indx + 2 + I) =
                   CUShort(CnfgInStr2Prm.DigIN13Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 2 + I) += CUShort(CnfgInStr2Prm.DigIN13Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 13 + I) =
                   CUShort(CnfgInStr2Prm.DigIN14Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 13 + I) += CUShort(CnfgInStr2Prm.DigIN14Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 23 + I) =
                   CUShort(CnfgInStr2Prm.DigIN15Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 23 + I) += CUShort(CnfgInStr2Prm.DigIN15Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 34 + I) =
                   CUShort(CnfgInStr2Prm.DigIN16Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 34 + I) += CUShort(CnfgInStr2Prm.DigIN16Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 44 + I) =
                   CUShort(CnfgInStr2Prm.DigIN17Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 44 + I) += CUShort(CnfgInStr2Prm.DigIN17Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 55 + I) =
                   CUShort(CnfgInStr2Prm.DigIN18Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 55 + I) += CUShort(CnfgInStr2Prm.DigIN18Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 65 + I) =
                   CUShort(CnfgInStr2Prm.DigIN19Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 65 + I) += CUShort(CnfgInStr2Prm.DigIN19Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 76 + I) =
                   CUShort(CnfgInStr2Prm.DigIN20Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 76 + I) += CUShort(CnfgInStr2Prm.DigIN20Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 86 + I) =
                   CUShort(CnfgInStr2Prm.DigIN21Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 86 + I) += CUShort(CnfgInStr2Prm.DigIN21Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 97 + I) =
                   CUShort(CnfgInStr2Prm.DigIN22Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 97 + I) += CUShort(CnfgInStr2Prm.DigIN22Str(((2 * I) + 2))) << 8 And &HFF00

                MBWrRegBuf(Indx + 107 + I) =
                   CUShort(CnfgInStr2Prm.DigIN23Str((2 * I)) And &HFF)
                MBWrRegBuf(Indx + 107 + I) += CUShort(CnfgInStr2Prm.DigIN23Str(((2 * I) + 1))) << 8 And &HFF00

                MBWrRegBuf(Indx + 118 + I) =
                   CUShort(CnfgInStr2Prm.DigIN24Str(((2 * I) + 1)) And &HFF)
                MBWrRegBuf(Indx + 118 + I) += CUShort(CnfgInStr2Prm.DigIN24Str(((2 * I) + 2))) << 8 And &HFF00

            Next

            ' These fill the six shared registers that the loop leaves out. Without them, byte 20
            ' of DigIN13Str, 15, 17, 19, 21 and 23 and byte 0 of the strings after them would
            ' never be sent.
            MBWrRegBuf(Indx + 12) =
                   CUShort(CnfgInStr2Prm.DigIN13Str(20) And &HFF)
            MBWrRegBuf(Indx + 12) += CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 33) =
                   CUShort(CnfgInStr2Prm.DigIN15Str(20) And &HFF)
            MBWrRegBuf(Indx + 33) += CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 54) =
                   CUShort(CnfgInStr2Prm.DigIN17Str(20) And &HFF)
            MBWrRegBuf(Indx + 54) += CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 75) =
                   CUShort(CnfgInStr2Prm.DigIN19Str(20) And &HFF)
            MBWrRegBuf(Indx + 75) += CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 96) =
                   CUShort(CnfgInStr2Prm.DigIN21Str(20) And &HFF)
            MBWrRegBuf(Indx + 96) += CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8 And &HFF00

            MBWrRegBuf(Indx + 117) =
                   CUShort(CnfgInStr2Prm.DigIN23Str(20) And &HFF)
            MBWrRegBuf(Indx + 117) += CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8 And &HFF00

            ' Same byte sum as for the first block, over offsets 2 to 127. Its maximum of 64260
            ' still fits in a UShort.
            Dim ChckSumRes As UShort = 0
            For I = 2 To 127
                ChckSumRes += CUShort(MBWrRegBuf(Indx + I) And &HFF)
                ChckSumRes += CUShort(((MBWrRegBuf(Indx + I)) >> 8) And &HFF)
            Next
            ' This is written only when the mark matched and every register was packed. After an
            ' early exit, the previous value of ChckSumBuf(13) remains.
            ChckSumBuf(13) = ChckSumRes

            InitGetCnfgInStr2Prm = 1

        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgInStr2Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Unpacks MBRdRegBuf(1664) to MBRdRegBuf(1791) into CnfgInStr3Prm, with the same layout as the
    ''' other two blocks. Each DigIN25Str to DigIN36Str array must allow indices 0 to 20, or the
    ''' caught exception makes the function return 0.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte
        Try
            Dim I As Int32

            InitSetCnfgInStr3Prm = 0

            ' This is the third 128-register block: 1536 + 128 = 1664.
            Dim Indx As Int32 = 1664

            ' Like the block at 1536, the header fields are overwritten before the mark is
            ' checked.
            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(Indx)
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(Indx + 1)

            ' A mismatched mark returns 0 and leaves all twelve string arrays unchanged.
            If (CnfgInStr3Prm.BlockInitMark = &HAAAA) = False Then
                Exit Function
            End If

            For I = 0 To 9

                CnfgInStr3Prm.DigIN25Str(2 * I) = CByte(MBRdRegBuf(Indx + 2 + I) And &HFF)
                CnfgInStr3Prm.DigIN25Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 2 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN26Str((2 * I) + 1) = CByte(MBRdRegBuf(Indx + 13 + I) And &HFF)
                CnfgInStr3Prm.DigIN26Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 13 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN27Str((2 * I)) = CByte(MBRdRegBuf(Indx + 23 + I) And &HFF)
                CnfgInStr3Prm.DigIN27Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 23 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN28Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 34 + I) And &HFF)
                CnfgInStr3Prm.DigIN28Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 34 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN29Str((2 * I)) = CByte(MBRdRegBuf(Indx + 44 + I) And &HFF)
                CnfgInStr3Prm.DigIN29Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 44 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN30Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 55 + I) And &HFF)
                CnfgInStr3Prm.DigIN30Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 55 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN31Str(2 * I) = CByte(MBRdRegBuf(Indx + 65 + I) And &HFF)
                CnfgInStr3Prm.DigIN31Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 65 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN32Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 76 + I) And &HFF)
                CnfgInStr3Prm.DigIN32Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 76 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN33Str(2 * I) = CByte(MBRdRegBuf(Indx + 86 + I) And &HFF)
                CnfgInStr3Prm.DigIN33Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 86 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN34Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 97 + I) And &HFF)
                CnfgInStr3Prm.DigIN34Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 97 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN35Str((2 * I)) = CByte(MBRdRegBuf(Indx + 107 + I) And &HFF)
                CnfgInStr3Prm.DigIN35Str((2 * I) + 1) = CByte((MBRdRegBuf(Indx + 107 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN36Str(((2 * I) + 1)) = CByte(MBRdRegBuf(Indx + 118 + I) And &HFF)
                CnfgInStr3Prm.DigIN36Str((2 * I) + 2) = CByte((MBRdRegBuf(Indx + 118 + I) >> 8) And &HFF)

            Next

            ' Byte 20 of the even-numbered string and byte 0 of the next string both come from one
            ' register, so these two assignments must read the same register.
            CnfgInStr3Prm.DigIN25Str(20) = CByte(MBRdRegBuf(Indx + 12) And &HFF)
            CnfgInStr3Prm.DigIN26Str(0) = CByte((MBRdRegBuf(Indx + 12) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN27Str(20) = CByte(MBRdRegBuf(Indx + 33) And &HFF)
            CnfgInStr3Prm.DigIN28Str(0) = CByte((MBRdRegBuf(Indx + 33) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN29Str(20) = CByte(MBRdRegBuf(Indx + 54) And &HFF)
            CnfgInStr3Prm.DigIN30Str(0) = CByte((MBRdRegBuf(Indx + 54) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN31Str(20) = CByte(MBRdRegBuf(Indx + 75) And &HFF)
            CnfgInStr3Prm.DigIN32Str(0) = CByte((MBRdRegBuf(Indx + 75) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN33Str(20) = CByte(MBRdRegBuf(Indx + 96) And &HFF)
            CnfgInStr3Prm.DigIN34Str(0) = CByte((MBRdRegBuf(Indx + 96) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN35Str(20) = CByte(MBRdRegBuf(Indx + 117) And &HFF)
            CnfgInStr3Prm.DigIN36Str(0) = CByte((MBRdRegBuf(Indx + 117) >> 8) And &HFF)

            ' Returning 1 means that both the loop and all six shared registers were copied
            ' without an exception.
            InitSetCnfgInStr3Prm = 1

        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ' The exception is swallowed: the caller sees only 0, which is the same result as a
            ' mismatched mark.
            InitSetCnfgInStr3Prm = 0
        End Try
    End Function
#End Region

End Class
End Namespace
