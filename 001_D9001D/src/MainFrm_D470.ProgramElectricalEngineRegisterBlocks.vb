' Converts between the configuration structures (CnfgCalibPrm, CnfgPrgPrm, CnfgElcPrm, CnfgEngPrm,
' CnfgExtrPrm) and 128-word register blocks held in MBWrRegBuf and MBRdRegBuf. The blocks sit at
' offsets 0, 128, 256 and 384. The InitGet functions pack a structure into MBWrRegBuf and record a
' byte-sum checksum of the block's words 2 to 127 in ChckSumBuf. The InitSet functions unpack
' MBRdRegBuf back into a structure. Each block begins with an init mark word that must equal
' &HAAAA, followed by a checksum word, and each function returns 1 on success or 0 when the mark
' differs or an exception is caught. Text is stored as two bytes per word, low byte first.
Imports System.IO.Ports
Imports DT_Logo
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Windows.Forms

Namespace D9001D
Partial Public Class MainFrm_D470
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Calibration block that InitGetCnfgCalibPrm packs into register words 0 to 127; this code
    ''' only reads its contents.
    ''' </summary>
    Public CnfgCalibPrm As ConfigStrctr.CalibCoeffsStrctr

    ''' <summary>
    ''' Slot 0 holds the calibration sum, 1 the program block, 2 the electrical block and 3 the
    ''' engine block, each filled by the matching InitGet function after packing.
    ''' </summary>
    Private ChckSumBuf() As System.UInt16  ' Buffer for holding checksum data read & those write by pc.

    ' ********************************************************************* '
    ' *  This function initializes elements of the block that holds . * '
    ' ********************************************************************* '
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Packs CnfgCalibPrm into MBWrRegBuf words 0 to 127 and returns 1, or 0 on a wrong mark or an
    ''' exception. Offset 0 is also the offset InitGetCnfgPrgPrm writes, so whichever of the two
    ''' runs later decides what those words hold.
    ''' </summary>
    Private Function InitGetCnfgCalibPrm() As Byte
        Try
            Dim Sta As UShort
            Dim Cntr As Integer
            Dim StrtAdd As Integer

            ' Preset failure result, which is what the early Exit Function below returns.
            InitGetCnfgCalibPrm = 0

            StrtAdd = 0
            MBWrRegBuf(StrtAdd) = CnfgCalibPrm.BlockInitMark
            ' Word 1 is the checksum slot; it is written as 0 and left out of the sum below, whose
            ' result goes to ChckSumBuf instead of into the block.
            MBWrRegBuf(StrtAdd + 1) = 0

            ' With any other mark the block holds only the mark and a zero checksum word, nothing
            ' else in it is rewritten, and the caller gets 0.
            If CnfgCalibPrm.BlockInitMark <> &HAAAA Then Exit Function

            ' Initialize all the short buffer to default values
            For Cntr = 0 To 7
                ' Each 32-bit value takes two words, high half first. For example, &H12345678
                ' becomes &H1234 at word 2+2n and &H5678 at word 3+2n, so eight values fill words
                ' 2 to 17.
                MBWrRegBuf(StrtAdd + 2 + (Cntr * 2)) = CUShort((CnfgCalibPrm.DRegParam(Cntr) >> 16) And &HFFFF)
                MBWrRegBuf(StrtAdd + 3 + (Cntr * 2)) = CUShort(CnfgCalibPrm.DRegParam(Cntr) And &HFFFF)
            Next Cntr

            For Cntr = 0 To 101
                ' 102 single-word values fill words 18 to 119, right up to the bit words.
                MBWrRegBuf(StrtAdd + 18 + Cntr) = CnfgCalibPrm.SRegParam(Cntr)
            Next Cntr

            For Cntr = 0 To 7
                ' Words 120 to 127 close the 128-word block.
                MBWrRegBuf(StrtAdd + 120 + Cntr) = CnfgCalibPrm.BitParam(Cntr)
            Next Cntr

            Sta = 0
            For Cntr = 2 To 127
                ' Adds the low and high byte of every word from 2 to 127; &H1234, for example,
                ' adds &H34 + &H12 = 70. The maximum is 126 × 2 × 255 = 64260, so the UShort sum
                ' cannot overflow.
                Sta = Sta + (MBWrRegBuf(StrtAdd + Cntr) And &HFF) + (MBWrRegBuf(StrtAdd + Cntr) >> 8)
            Next Cntr
            ChckSumBuf(0) = Sta

            InitGetCnfgCalibPrm = 1
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        Catch ex As Exception
            ' The message box appears only when DebugInfo is set; otherwise the caller learns of
            ' the failure only from the 0 result.
            If DebugInfo Then MsgBox("InitGetCnfgCalibPrm() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ' ***************************************************************************** '
    ' *  This function initializes the block holding the program parameters  * '
    ' ***************************************************************************** '
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Unpacks MBRdRegBuf words 0 to 127 into CnfgPrgPrm, using the layout InitGetCnfgPrgPrm
    ''' writes. Returns 1, or 0 on a wrong mark or an exception. The stored checksum is copied into
    ''' the structure, not compared here.
    ''' </summary>
    Private Function InitSetCnfgPrgPrm() As Byte
        Try
            Dim Cntr As Integer
            Dim StrtAdd As Integer

            InitSetCnfgPrgPrm = 0

            StrtAdd = 0
            CnfgPrgPrm.BlockInitMark = MBRdRegBuf(StrtAdd)     ' Retreive block init
            CnfgPrgPrm.BlockChckSum = MBRdRegBuf(StrtAdd + 1)  ' Retrieve stored ckecksum. 

            ' The mark and checksum have already been stored in CnfgPrgPrm when this check fails,
            ' but no other field is touched.
            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then Exit Function

            For Cntr = 0 To 2
                ' Rebuilds each 32-bit value as high word × 65536 + low word; &H1234 and &H5678
                ' give &H12345678. Three values use words 2 to 7.
                CnfgPrgPrm.DRegParam(Cntr) = MBRdRegBuf(StrtAdd + 2 + (Cntr * 2)) * 65536UI + MBRdRegBuf(StrtAdd + 3 + (Cntr * 2))
            Next Cntr

            For Cntr = 0 To 9
                ' Ten single-word values come from words 8 to 17.
                CnfgPrgPrm.WRegParam(Cntr) = MBRdRegBuf(StrtAdd + 8 + Cntr)
            Next Cntr

            For Cntr = 0 To 59
                CnfgPrgPrm.SRegParam(Cntr) = MBRdRegBuf(StrtAdd + 18 + Cntr)
            Next Cntr

            For Cntr = 0 To 9
                ' Two 21-byte arrays share 21 words. Word 78+n holds RbwSrvrAddr1 bytes 2n (low)
                ' and 2n+1 (high), and word 89+n holds RbwSrvrAddr2 bytes 2n+1 and 2n+2. For n = 9
                ' these are bytes 18,19 of the first and 19,20 of the second.
                CnfgPrgPrm.RbwSrvrAddr1(Cntr * 2) = MBRdRegBuf(StrtAdd + 78 + Cntr) And &HFF
                CnfgPrgPrm.RbwSrvrAddr1(Cntr * 2 + 1) = (MBRdRegBuf(StrtAdd + 78 + Cntr) >> 8) And &HFF

                CnfgPrgPrm.RbwSrvrAddr2(Cntr * 2 + 1) = MBRdRegBuf(StrtAdd + 89 + Cntr) And &HFF
                CnfgPrgPrm.RbwSrvrAddr2(Cntr * 2 + 2) = (MBRdRegBuf(StrtAdd + 89 + Cntr) >> 8) And &HFF
            Next Cntr

            ' Word 88 straddles the two arrays: its low byte ends the first and its high byte
            ' starts the second, completing 42 bytes in words 78 to 98.
            CnfgPrgPrm.RbwSrvrAddr1(20) = MBRdRegBuf(StrtAdd + 88) And &HFF
            CnfgPrgPrm.RbwSrvrAddr2(0) = (MBRdRegBuf(StrtAdd + 88) >> 8) And &HFF

            For Cntr = 0 To 9
                ' Same 21-word packing for the two SNTP byte arrays, on words 99 to 119, with word
                ' 109 as the shared word.
                CnfgPrgPrm.SNTPAddr1(Cntr * 2) = MBRdRegBuf(StrtAdd + 99 + Cntr) And &HFF
                CnfgPrgPrm.SNTPAddr1(Cntr * 2 + 1) = (MBRdRegBuf(StrtAdd + 99 + Cntr) >> 8) And &HFF

                CnfgPrgPrm.SNTPAddr2(Cntr * 2 + 1) = MBRdRegBuf(StrtAdd + 110 + Cntr) And &HFF
                CnfgPrgPrm.SNTPAddr2(Cntr * 2 + 2) = (MBRdRegBuf(StrtAdd + 110 + Cntr) >> 8) And &HFF
            Next Cntr

            CnfgPrgPrm.SNTPAddr1(20) = MBRdRegBuf(StrtAdd + 109) And &HFF
            CnfgPrgPrm.SNTPAddr2(0) = (MBRdRegBuf(StrtAdd + 109) >> 8) And &HFF

            For Cntr = 0 To 7
                ' Bit words 120 to 127, copied one per element.
                CnfgPrgPrm.BitParam(Cntr) = MBRdRegBuf(StrtAdd + 120 + Cntr)
            Next Cntr

            InitSetCnfgPrgPrm = 1
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        Catch ex As Exception
            If DebugInfo Then MsgBox("InitSetCnfgPrgPrm() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ' ***************************************************************************** '
    ' *  This function initializes the block holding the program parameters  * '
    ' ***************************************************************************** '
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Packs CnfgPrgPrm into MBWrRegBuf words 0 to 127, mirroring the layout InitSetCnfgPrgPrm
    ''' reads, and puts the block's byte-sum checksum in ChckSumBuf(1).
    ''' </summary>
    Private Function InitGetCnfgPrgPrm() As Byte
        Try
            Dim Sta As UShort
            Dim Cntr As Integer
            Dim StrtAdd As Integer

            InitGetCnfgPrgPrm = 0

            StrtAdd = 0
            MBWrRegBuf(StrtAdd) = CnfgPrgPrm.BlockInitMark
            MBWrRegBuf(StrtAdd + 1) = 0

            If CnfgPrgPrm.BlockInitMark <> &HAAAA Then Exit Function

            ' Initialize all the short buffer to default values
            For Cntr = 0 To 2
                ' Three 32-bit values, high word first, fill words 2 to 7; words 8 to 17 then take
                ' the ten WRegParam values.
                MBWrRegBuf(StrtAdd + 2 + (Cntr * 2)) = CUShort((CnfgPrgPrm.DRegParam(Cntr) >> 16) And &HFFFF)
                MBWrRegBuf(StrtAdd + 3 + (Cntr * 2)) = CUShort(CnfgPrgPrm.DRegParam(Cntr) And &HFFFF)
            Next Cntr

            For Cntr = 0 To 9
                MBWrRegBuf(StrtAdd + 8 + Cntr) = CnfgPrgPrm.WRegParam(Cntr)
            Next Cntr

            For Cntr = 0 To 59
                MBWrRegBuf(StrtAdd + 18 + Cntr) = CnfgPrgPrm.SRegParam(Cntr)
            Next Cntr

            For Cntr = 0 To 9
                MBWrRegBuf(StrtAdd + 78 + Cntr) = CnfgPrgPrm.RbwSrvrAddr1(2 * Cntr) And &HFFUS
                ' Each word is built as low byte + (high byte << 8); the &HFF00 mask keeps the
                ' shifted byte in the upper half. Bytes &H41 and &H42 give &H4241.
                MBWrRegBuf(StrtAdd + 78 + Cntr) = MBWrRegBuf(StrtAdd + 78 + Cntr) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr1(2 * Cntr + 1)) << 8) And &HFF00US)
                MBWrRegBuf(StrtAdd + 89 + Cntr) = CnfgPrgPrm.RbwSrvrAddr2(2 * Cntr + 1) And &HFFUS
                MBWrRegBuf(StrtAdd + 89 + Cntr) = MBWrRegBuf(StrtAdd + 89 + Cntr) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(2 * Cntr + 2)) << 8) And &HFF00US)
            Next Cntr

            MBWrRegBuf(StrtAdd + 88) = CnfgPrgPrm.RbwSrvrAddr1(20) And &HFFUS
            ' Word 88 joins the last byte of RbwSrvrAddr1 (low) with the first byte of
            ' RbwSrvrAddr2 (high), matching the unpacking order.
            MBWrRegBuf(StrtAdd + 88) = MBWrRegBuf(StrtAdd + 88) + ((CUShort(CnfgPrgPrm.RbwSrvrAddr2(0)) << 8) And &HFF00US)

            For Cntr = 0 To 9
                MBWrRegBuf(StrtAdd + 99 + Cntr) = CnfgPrgPrm.SNTPAddr1(2 * Cntr) And &HFFUS
                MBWrRegBuf(StrtAdd + 99 + Cntr) = MBWrRegBuf(StrtAdd + 99 + Cntr) + ((CUShort(CnfgPrgPrm.SNTPAddr1(2 * Cntr + 1)) << 8) And &HFF00US)
                MBWrRegBuf(StrtAdd + 110 + Cntr) = CnfgPrgPrm.SNTPAddr2(2 * Cntr + 1) And &HFFUS
                MBWrRegBuf(StrtAdd + 110 + Cntr) = MBWrRegBuf(StrtAdd + 110 + Cntr) + ((CUShort(CnfgPrgPrm.SNTPAddr2(2 * Cntr + 2)) << 8) And &HFF00US)
            Next Cntr

            MBWrRegBuf(StrtAdd + 109) = CnfgPrgPrm.SNTPAddr1(20) And &HFFUS
            ' Word 109 joins the last byte of SNTPAddr1 with the first byte of SNTPAddr2 in the
            ' same way.
            MBWrRegBuf(StrtAdd + 109) = MBWrRegBuf(StrtAdd + 109) + ((CUShort(CnfgPrgPrm.SNTPAddr2(0)) << 8) And &HFF00US)

            For Cntr = 0 To 7
                MBWrRegBuf(StrtAdd + 120 + Cntr) = CnfgPrgPrm.BitParam(Cntr)
            Next Cntr

            Sta = 0
            For Cntr = 2 To 127
                ' Same byte sum as the calibration block, over words 2 to 127, so word 1 stays 0
                ' and out of the total.
                Sta = Sta + (MBWrRegBuf(StrtAdd + Cntr) And &HFF) + (MBWrRegBuf(StrtAdd + Cntr) >> 8)
            Next Cntr
            ChckSumBuf(1) = Sta

            InitGetCnfgPrgPrm = 1
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        Catch ex As Exception
            If DebugInfo Then MsgBox("InitGetCnfgPrgPrm() : --->" & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ' ***************************************************************************** '
    ' *  This function initializes the block holding the program parameters  * '
    ' ***************************************************************************** '
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Unpacks the electrical block at MBRdRegBuf word 128 into CnfgElcPrm. Returns 1, or 0 on a
    ''' wrong mark or an exception.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte
        Try
            Dim Cntr As Integer
            Dim StrtAdd As Integer

            InitSetCnfgElcPrm = 0

            StrtAdd = 128
            CnfgElcPrm.BlockInitMark = MBRdRegBuf(StrtAdd)     ' Retreive block init
            CnfgElcPrm.BlockChckSum = MBRdRegBuf(StrtAdd + 1)  ' Retrieve stored ckecksum. 

            If CnfgElcPrm.BlockInitMark <> &HAAAA Then Exit Function

            For Cntr = 0 To 15
                ' Unlike the program block, the 16 DRegParam values here are single words, one per
                ' buffer word 130 to 145.
                CnfgElcPrm.DRegParam(Cntr) = MBRdRegBuf(StrtAdd + 2 + Cntr)
            Next Cntr

            For Cntr = 0 To 59
                CnfgElcPrm.SRegParam(Cntr) = MBRdRegBuf(StrtAdd + 18 + Cntr)
            Next Cntr

            For Cntr = 0 To 9
                ' Four 21-byte arrays in two 21-word groups. The server names use words 78 to 98,
                ' sharing word 88. The account name and password use words 99 to 119, sharing word
                ' 109. The byte order matches the program block.
                CnfgElcPrm.EMailServerName1(Cntr * 2) = MBRdRegBuf(StrtAdd + 78 + Cntr) And &HFF
                CnfgElcPrm.EMailServerName1(Cntr * 2 + 1) = (MBRdRegBuf(StrtAdd + 78 + Cntr) >> 8) And &HFF

                CnfgElcPrm.EMailServerName2(Cntr * 2 + 1) = MBRdRegBuf(StrtAdd + 89 + Cntr) And &HFF
                CnfgElcPrm.EMailServerName2(Cntr * 2 + 2) = (MBRdRegBuf(StrtAdd + 89 + Cntr) >> 8) And &HFF

                CnfgElcPrm.EMailAccntName(Cntr * 2) = MBRdRegBuf(StrtAdd + 99 + Cntr) And &HFF
                CnfgElcPrm.EMailAccntName(Cntr * 2 + 1) = (MBRdRegBuf(StrtAdd + 99 + Cntr) >> 8) And &HFF

                CnfgElcPrm.EMailPswrd(Cntr * 2 + 1) = MBRdRegBuf(StrtAdd + 110 + Cntr) And &HFF
                CnfgElcPrm.EMailPswrd(Cntr * 2 + 2) = (MBRdRegBuf(StrtAdd + 110 + Cntr) >> 8) And &HFF
            Next Cntr

            ' Shared word 88 ends server name 1 and starts server name 2.
            CnfgElcPrm.EMailServerName1(20) = MBRdRegBuf(StrtAdd + 88) And &HFF
            CnfgElcPrm.EMailServerName2(0) = (MBRdRegBuf(StrtAdd + 88) >> 8) And &HFF

            ' Shared word 109 ends the account name and starts the password.
            CnfgElcPrm.EMailAccntName(20) = MBRdRegBuf(StrtAdd + 109) And &HFF
            CnfgElcPrm.EMailPswrd(0) = (MBRdRegBuf(StrtAdd + 109) >> 8) And &HFF

            For Cntr = 0 To 7
                CnfgElcPrm.BitParam(Cntr) = MBRdRegBuf(StrtAdd + 120 + Cntr)
            Next Cntr

            InitSetCnfgElcPrm = 1
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        Catch ex As Exception
            If DebugInfo Then MsgBox("InitSetCnfgElcPrm() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ' ***************************************************************************** '
    ' *  This function initializes the block holding the program parameters  * '
    ' ***************************************************************************** '
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Packs CnfgElcPrm into MBWrRegBuf words 128 to 255, with in-block offsets matching those
    ''' InitSetCnfgElcPrm reads, and records the checksum in ChckSumBuf(2).
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        Try
            Dim Sta As UShort
            Dim Cntr As Integer
            Dim StrtAdd As Integer

            InitGetCnfgElcPrm = 0

            StrtAdd = 128
            ' Indexes below are relative to StrtAdd, so block word 2 is buffer word 130 and block
            ' word 127 is buffer word 255.
            MBWrRegBuf(StrtAdd) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(StrtAdd + 1) = 0

            If CnfgElcPrm.BlockInitMark <> &HAAAA Then Exit Function

            ' Initialize all the short buffer to default values
            For Cntr = 0 To 15
                ' One word per value, with no 32-bit split, so 16 values fill block words 2 to 17.
                MBWrRegBuf(StrtAdd + 2 + Cntr) = CnfgElcPrm.DRegParam(Cntr)
            Next Cntr

            For Cntr = 0 To 59
                MBWrRegBuf(StrtAdd + 18 + Cntr) = CnfgElcPrm.SRegParam(Cntr)
            Next Cntr

            For Cntr = 0 To 9
                ' Pairs of name bytes become one word, low byte first, in the same 21-word
                ' arrangement as the unpacking side.
                MBWrRegBuf(StrtAdd + 78 + Cntr) = CnfgElcPrm.EMailServerName1(2 * Cntr) And &HFFUS
                MBWrRegBuf(StrtAdd + 78 + Cntr) = MBWrRegBuf(StrtAdd + 78 + Cntr) + ((CUShort(CnfgElcPrm.EMailServerName1(2 * Cntr + 1)) << 8) And &HFF00US)
                MBWrRegBuf(StrtAdd + 89 + Cntr) = CnfgElcPrm.EMailServerName2(2 * Cntr + 1) And &HFFUS
                MBWrRegBuf(StrtAdd + 89 + Cntr) = MBWrRegBuf(StrtAdd + 89 + Cntr) + ((CUShort(CnfgElcPrm.EMailServerName2(2 * Cntr + 2)) << 8) And &HFF00US)

                MBWrRegBuf(StrtAdd + 99 + Cntr) = CnfgElcPrm.EMailAccntName(2 * Cntr) And &HFFUS
                MBWrRegBuf(StrtAdd + 99 + Cntr) = MBWrRegBuf(StrtAdd + 99 + Cntr) + ((CUShort(CnfgElcPrm.EMailAccntName(2 * Cntr + 1)) << 8) And &HFF00US)
                MBWrRegBuf(StrtAdd + 110 + Cntr) = CnfgElcPrm.EMailPswrd(2 * Cntr + 1) And &HFFUS
                MBWrRegBuf(StrtAdd + 110 + Cntr) = MBWrRegBuf(StrtAdd + 110 + Cntr) + ((CUShort(CnfgElcPrm.EMailPswrd(2 * Cntr + 2)) << 8) And &HFF00US)
            Next Cntr

            MBWrRegBuf(StrtAdd + 88) = CnfgElcPrm.EMailServerName1(20) And &HFFUS
            MBWrRegBuf(StrtAdd + 88) = MBWrRegBuf(StrtAdd + 88) + ((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00US)

            MBWrRegBuf(StrtAdd + 109) = CnfgElcPrm.EMailAccntName(20) And &HFFUS
            MBWrRegBuf(StrtAdd + 109) = MBWrRegBuf(StrtAdd + 109) + ((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00US)

            For Cntr = 0 To 7
                MBWrRegBuf(StrtAdd + 120 + Cntr) = CnfgElcPrm.BitParam(Cntr)
            Next Cntr

            Sta = 0
            For Cntr = 2 To 127
                ' The sum covers buffer words 130 to 255 and fits in a UShort, as the maximum is
                ' 64260.
                Sta = Sta + (MBWrRegBuf(StrtAdd + Cntr) And &HFF) + (MBWrRegBuf(StrtAdd + Cntr) >> 8)
            Next Cntr
            ChckSumBuf(2) = Sta

            InitGetCnfgElcPrm = 1
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        Catch ex As Exception
            If DebugInfo Then MsgBox("InitGetCnfgElcPrm() : --->" & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ' ***************************************************************************** '
    ' *  This function initializes the block holding the program parameters  * '
    ' ***************************************************************************** '
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Unpacks the engine block at MBRdRegBuf word 256 into CnfgEngPrm. The layout is 16
    ''' single-word DRegParam values at block words 2 to 17, 102 SRegParam words at 18 to 119, and
    ''' bit words at 120 to 127; there are no text fields.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        Try
            Dim Cntr As Integer
            Dim StrtAdd As Integer

            InitSetCnfgEngPrm = 0

            StrtAdd = 256
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(StrtAdd)     ' Retreive block init
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(StrtAdd + 1)  ' Retrieve stored ckecksum. 

            ' On a wrong mark only the mark and checksum fields have changed, and the result is 0.
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Exit Function

            For Cntr = 0 To 15
                CnfgEngPrm.DRegParam(Cntr) = MBRdRegBuf(StrtAdd + 2 + Cntr)
            Next Cntr

            For Cntr = 0 To 101
                CnfgEngPrm.SRegParam(Cntr) = MBRdRegBuf(StrtAdd + 18 + Cntr)
            Next Cntr

            For Cntr = 0 To 7
                CnfgEngPrm.BitParam(Cntr) = MBRdRegBuf(StrtAdd + 120 + Cntr)
            Next Cntr

            InitSetCnfgEngPrm = 1
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        Catch ex As Exception
            If DebugInfo Then MsgBox("InitSetCnfgEngPrm() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ' ***************************************************************************** '
    ' *  This function initializes the block holding the program parameters  * '
    ' ***************************************************************************** '
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Packs CnfgEngPrm into MBWrRegBuf words 256 to 383 with the same layout InitSetCnfgEngPrm
    ''' reads, and puts the checksum in ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        Try
            Dim Sta As UShort
            Dim Cntr As Integer
            Dim StrtAdd As Integer

            InitGetCnfgEngPrm = 0

            StrtAdd = 256
            MBWrRegBuf(StrtAdd) = CnfgEngPrm.BlockInitMark
            ' Checksum word stays 0 in the block; the computed sum goes only to ChckSumBuf(3).
            MBWrRegBuf(StrtAdd + 1) = 0

            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Exit Function

            ' Initialize all the short buffer to default values
            For Cntr = 0 To 15
                MBWrRegBuf(StrtAdd + 2 + Cntr) = CnfgEngPrm.DRegParam(Cntr)
            Next Cntr

            For Cntr = 0 To 101
                MBWrRegBuf(StrtAdd + 18 + Cntr) = CnfgEngPrm.SRegParam(Cntr)
            Next Cntr

            For Cntr = 0 To 7
                MBWrRegBuf(StrtAdd + 120 + Cntr) = CnfgEngPrm.BitParam(Cntr)
            Next Cntr

            Sta = 0
            For Cntr = 2 To 127
                ' Covers buffer words 258 to 383, low and high byte of each.
                Sta = Sta + (MBWrRegBuf(StrtAdd + Cntr) And &HFF) + (MBWrRegBuf(StrtAdd + Cntr) >> 8)
            Next Cntr
            ChckSumBuf(3) = Sta

            InitGetCnfgEngPrm = 1
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        Catch ex As Exception
            If DebugInfo Then MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths

    ' ***********************************************************************************  '
    ' *  This function initializes elements of the block that holds usewr name and pswrds  '
    ' ***********************************************************************************  '
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
    ''' <summary>
    ''' Unpacks the block at MBRdRegBuf word 384 into CnfgExtrPrm. Returns 1, or 0 on a wrong mark
    ''' or an exception.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        Try
            Dim Cntr As Integer
            Dim StrtAdd As Integer

            InitSetCnfgExtrPrm = 0

            StrtAdd = 384
            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(StrtAdd)     ' Retreive block init
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(StrtAdd + 1)  ' Retrieve stored ckecksum. 

            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Exit Function

            For Cntr = 0 To 7
                ' Eight 32-bit values, high word first, from block words 2 to 17.
                CnfgExtrPrm.DRegParam(Cntr) = MBRdRegBuf(StrtAdd + 2 + Cntr * 2) * 65536UI + MBRdRegBuf(StrtAdd + 3 + Cntr * 2)
            Next Cntr

            For Cntr = 0 To 59
                CnfgExtrPrm.SRegParam(Cntr) = MBRdRegBuf(StrtAdd + 18 + Cntr)
            Next Cntr

            For Cntr = 0 To 9
                ' The email address arrays use the 21-word packing. 2a/2b sit on words 78 to 98,
                ' sharing word 88, and 3a/3b sit on words 99 to 119, sharing word 109.
                CnfgExtrPrm.EMailAddress2a(Cntr * 2) = MBRdRegBuf(StrtAdd + 78 + Cntr) And &HFF
                CnfgExtrPrm.EMailAddress2a(Cntr * 2 + 1) = (MBRdRegBuf(StrtAdd + 78 + Cntr) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress2b(Cntr * 2 + 1) = MBRdRegBuf(StrtAdd + 89 + Cntr) And &HFF
                CnfgExtrPrm.EMailAddress2b(Cntr * 2 + 2) = (MBRdRegBuf(StrtAdd + 89 + Cntr) >> 8) And &HFF

                CnfgExtrPrm.EMailAddress3a(Cntr * 2) = MBRdRegBuf(StrtAdd + 99 + Cntr) And &HFF
                CnfgExtrPrm.EMailAddress3a(Cntr * 2 + 1) = (MBRdRegBuf(StrtAdd + 99 + Cntr) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress3b(Cntr * 2 + 1) = MBRdRegBuf(StrtAdd + 110 + Cntr) And &HFF
                CnfgExtrPrm.EMailAddress3b(Cntr * 2 + 2) = (MBRdRegBuf(StrtAdd + 110 + Cntr) >> 8) And &HFF
            Next Cntr

            ' Word 88 ends EMailAddress2a and starts EMailAddress2b.
            CnfgExtrPrm.EMailAddress2a(20) = MBRdRegBuf(StrtAdd + 88) And &HFF
            CnfgExtrPrm.EMailAddress2b(0) = (MBRdRegBuf(StrtAdd + 88) >> 8) And &HFF

            ' Word 109 ends EMailAddress3a and starts EMailAddress3b.
            CnfgExtrPrm.EMailAddress3a(20) = MBRdRegBuf(StrtAdd + 109) And &HFF
            CnfgExtrPrm.EMailAddress3b(0) = (MBRdRegBuf(StrtAdd + 109) >> 8) And &HFF

            For Cntr = 0 To 7
                ' SSID bytes come from block words 2 to 9 and password bytes from words 10 to 17,
                ' low byte first, giving 16 bytes each. These are the same words read into
                ' DRegParam above.
                CnfgExtrPrm.WifiSSID(Cntr * 2) = MBRdRegBuf(StrtAdd + 2 + Cntr) And &HFF
                CnfgExtrPrm.WifiSSID(Cntr * 2 + 1) = (MBRdRegBuf(StrtAdd + 2 + Cntr) >> 8) And &HFF
                CnfgExtrPrm.WifiPassword(Cntr * 2) = MBRdRegBuf(StrtAdd + 8 + 2 + Cntr) And &HFF
                CnfgExtrPrm.WifiPassword(Cntr * 2 + 1) = (MBRdRegBuf(StrtAdd + 8 + 2 + Cntr) >> 8) And &HFF
            Next Cntr

            For Cntr = 0 To 7
                ' Bit words 120 to 127 close the block, as in the other layouts.
                CnfgExtrPrm.BitParam(Cntr) = MBRdRegBuf(StrtAdd + 120 + Cntr)
            Next Cntr

            InitSetCnfgExtrPrm = 1
#Disable Warning BC42105 ' Function doesn't return a value on all code paths
        Catch ex As Exception
            If DebugInfo Then MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, vbInformation, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
#Enable Warning BC42105 ' Function doesn't return a value on all code paths


End Class
End Namespace
