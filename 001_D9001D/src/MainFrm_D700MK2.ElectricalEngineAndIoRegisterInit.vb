' Converts configuration records between in-memory structures and 128-word blocks of the register
' buffers: electrical at word 128, engine at 256, extra at 384 and IO at 512. The InitSet
' functions unpack a block from MBRdRegBuf into its structure, and the InitGet functions pack a
' structure into MBWrRegBuf and then store a byte-sum checksum of data words 2–127 in ChckSumBuf,
' using indexes 2 to 5. Each block starts with an init-mark word, which must be &HAAAA, followed
' by a checksum word. A function returns 0 when the mark differs or an exception is caught, and 1
' once the whole block has been processed. Byte arrays are stored two bytes per word, with the
' even index in the low byte.
Imports D9001D.LangResMngr
Imports LogFileMngr
Imports D9001D.FTPClientMngr.FTPclntMngr
Imports Microsoft.Win32

Imports System.Math
Imports System.Net.Sockets
Imports System.Management


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Packs CnfgElcPrm into words 128–255. Word 0 holds the mark and word 1 is cleared. DRegParam
    ''' fills words 2–17, SRegParam words 18–77, four 21-byte arrays words 78–119, and BitParam
    ''' words 120–127.
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        Try
            ' Get data for config of electrical device-parameters
            Dim Ind As Integer
            Dim ChckSum As UShort
            Dim BlkInd As Integer

            Dim TempByte As Byte
            TempByte = 0
            BlkInd = 128
            ' Block init mark
            MBWrRegBuf(BlkInd + 0) = CnfgElcPrm.BlockInitMark
            ' Block chksum
            MBWrRegBuf(BlkInd + 1) = 0

            ' The mark and the cleared checksum word have already been written at this point, but
            ' ChckSumBuf(2) keeps its previous value.
            If CnfgElcPrm.BlockInitMark <> &HAAAAUS Then
                Return TempByte
            End If

            For Ind = 0 To 15
                MBWrRegBuf(BlkInd + 2 + Ind) = CnfgElcPrm.DRegParam(Ind)
            Next

            For Ind = 0 To 59
                MBWrRegBuf(BlkInd + 18 + Ind) = CnfgElcPrm.SRegParam(Ind)
            Next

            ' Two 21-byte arrays share 21 words. Words 78–87 hold bytes 0–19 of EMailServerName1,
            ' word 88 is the seam, and words 89–98 hold bytes 1–20 of EMailServerName2, which is
            ' why that array is indexed 2*Ind+1. The same scheme applies to words 99–119.
            For Ind = 0 To 9
                MBWrRegBuf(BlkInd + 78 + Ind) = CnfgElcPrm.EMailServerName1(2 * Ind) And &HFFUS
                ' The byte is widened to UShort before the shift by 8 so that it lands in the high
                ' byte. For example, bytes &H41 and &H42 pack to &H4241.
                MBWrRegBuf(BlkInd + 78 + Ind) += (CUShort(CnfgElcPrm.EMailServerName1(2 * Ind + 1)) << 8) And &HFF00US

                MBWrRegBuf(BlkInd + 89 + Ind) = CnfgElcPrm.EMailServerName2(2 * Ind + 1) And &HFFUS
                MBWrRegBuf(BlkInd + 89 + Ind) += (CUShort(CnfgElcPrm.EMailServerName2(2 * Ind + 2)) << 8) And &HFF00US

                MBWrRegBuf(BlkInd + 99 + Ind) = CnfgElcPrm.EMailAccntName(2 * Ind) And &HFFUS
                MBWrRegBuf(BlkInd + 99 + Ind) += (CUShort(CnfgElcPrm.EMailAccntName(2 * Ind + 1)) << 8) And &HFF00US

                MBWrRegBuf(BlkInd + 110 + Ind) = CnfgElcPrm.EMailPswrd(2 * Ind + 1) And &HFFUS
                MBWrRegBuf(BlkInd + 110 + Ind) += (CUShort(CnfgElcPrm.EMailPswrd(2 * Ind + 2)) << 8) And &HFF00US
            Next

            ' The seam word holds byte 20 of the first array in its low half and byte 0 of the
            ' second array in its high half.
            MBWrRegBuf(BlkInd + 88) = CnfgElcPrm.EMailServerName1(20) And &HFFUS
            MBWrRegBuf(BlkInd + 88) += (CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00US

            MBWrRegBuf(BlkInd + 109) = CnfgElcPrm.EMailAccntName(20) And &HFFUS
            MBWrRegBuf(BlkInd + 109) += (CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00US

            For Ind = 0 To 7
                MBWrRegBuf(BlkInd + 120 + Ind) = CnfgElcPrm.BitParam(Ind)
            Next

            ' Each data word adds its low byte plus its high byte, so &H1234 contributes &H12 +
            ' &H34 = &H46. The maximum is 126 words × 510 = 64260, which stays within UShort, so
            ' the sum cannot overflow.
            ChckSum = 0
            For Ind = 2 To 127
                ChckSum += MBWrRegBuf(BlkInd + Ind) And &HFFUS
                ChckSum += MBWrRegBuf(BlkInd + Ind) >> 8
            Next
            ' Index 2 belongs to the electrical block. The engine, extra and IO blocks use indexes
            ' 3, 4 and 5.
            ChckSumBuf(2) = ChckSum

            TempByte = 1

            Return TempByte
        Catch Exc As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks words 256–383 of MBRdRegBuf into CnfgEngPrm, using the same layout that
    ''' InitGetCnfgEngPrm writes.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        Try
            ' Parse data for config of engine-parameters
            Dim Ind As Integer
            Dim BlkInd As Integer
            Dim TempByte As Byte

            TempByte = 0
            BlkInd = 256
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(BlkInd + 0)
            ' The checksum word is stored exactly as read, and this function does not compare it
            ' with anything.
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(BlkInd + 1)
            ' Returning here leaves DRegParam, SRegParam and BitParam holding their previous
            ' contents.
            If CnfgEngPrm.BlockInitMark <> &HAAAAUS Then Return TempByte

            For Ind = 0 To 15
                CnfgEngPrm.DRegParam(Ind) = MBRdRegBuf(BlkInd + 2 + Ind)
            Next

            ' The 102 SRegParam words occupy 18–119, which ends directly before BitParam at word
            ' 120.
            For Ind = 0 To 101
                CnfgEngPrm.SRegParam(Ind) = MBRdRegBuf(BlkInd + 18 + Ind)
            Next

            For Ind = 0 To 7
                CnfgEngPrm.BitParam(Ind) = MBRdRegBuf(BlkInd + 120 + Ind)
            Next

            TempByte = 1

            Return TempByte
        Catch exc As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgEngPrm into words 256–383 with the mark-first layout. Its checksum goes to
    ''' ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        Try
            ' Get data for config of engine-parameters
            Dim Ind As Integer
            Dim ChckSum As UShort
            Dim BlkInd As Integer

            Dim TempByte As Byte

            TempByte = 0
            BlkInd = 256
            ' Block init mark
            MBWrRegBuf(BlkInd + 0) = CnfgEngPrm.BlockInitMark
            ' Block chksum
            MBWrRegBuf(BlkInd + 1) = 0

            ' A bad mark still leaves the mark and a zero checksum word in the buffer.
            If CnfgEngPrm.BlockInitMark <> &HAAAAUS Then
                Return TempByte
            End If
            For Ind = 0 To 15
                MBWrRegBuf(BlkInd + 2 + Ind) = CnfgEngPrm.DRegParam(Ind)
            Next

            For Ind = 0 To 101
                MBWrRegBuf(BlkInd + 18 + Ind) = CnfgEngPrm.SRegParam(Ind)
            Next

            For Ind = 0 To 7
                MBWrRegBuf(BlkInd + 120 + Ind) = CnfgEngPrm.BitParam(Ind)
            Next

            ChckSum = 0
            For Ind = 2 To 127
                ChckSum += MBWrRegBuf(BlkInd + Ind) And &HFFUS
                ChckSum += MBWrRegBuf(BlkInd + Ind) >> 8
            Next
            ChckSumBuf(3) = ChckSum
            TempByte = 1

            Return TempByte
        Catch exc As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks words 384–511 into CnfgExtrPrm. Each DRegParam value spans two words, and the e-mail
    ''' arrays use the same 21-word seam scheme as the electrical block.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        Try
            ' Parse data for config of extra-parameters
            Dim Ind As Integer
            Dim BlkInd As Integer
            Dim TempByte As Byte

            TempByte = 0
            BlkInd = 384
            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(BlkInd + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(BlkInd + 1)
            If CnfgExtrPrm.BlockInitMark <> &HAAAAUS Then Return TempByte

            For Ind = 0 To 7
                ' The high word comes first. For example, words 1 and 2 give 1 × 65536 + 2 =
                ' 65538.
                CnfgExtrPrm.DRegParam(Ind) = MBRdRegBuf(BlkInd + 2 + Ind * 2) * (65536.0#) + MBRdRegBuf(BlkInd + 3 + Ind * 2)
            Next

            For Ind = 0 To 59
                CnfgExtrPrm.SRegParam(Ind) = MBRdRegBuf(BlkInd + 18 + Ind)
            Next

            For Ind = 0 To 9
                CnfgExtrPrm.EMailAddress2a(2 * Ind) = MBRdRegBuf(BlkInd + 78 + Ind) And &HFFUS
                CnfgExtrPrm.EMailAddress2a(2 * Ind + 1) = (MBRdRegBuf(BlkInd + 78 + Ind) >> 8) And &HFFUS

                CnfgExtrPrm.EMailAddress2b(2 * Ind + 1) = MBRdRegBuf(BlkInd + 89 + Ind) And &HFFUS
                CnfgExtrPrm.EMailAddress2b(2 * Ind + 2) = (MBRdRegBuf(BlkInd + 89 + Ind) >> 8) And &HFFUS

                CnfgExtrPrm.EMailAddress3a(2 * Ind) = MBRdRegBuf(BlkInd + 99 + Ind) And &HFFUS
                CnfgExtrPrm.EMailAddress3a(2 * Ind + 1) = (MBRdRegBuf(BlkInd + 99 + Ind) >> 8) And &HFFUS

                CnfgExtrPrm.EMailAddress3b(2 * Ind + 1) = MBRdRegBuf(BlkInd + 110 + Ind) And &HFFUS
                CnfgExtrPrm.EMailAddress3b(2 * Ind + 2) = (MBRdRegBuf(BlkInd + 110 + Ind) >> 8) And &HFFUS
            Next

            CnfgExtrPrm.EMailAddress2a(20) = MBRdRegBuf(BlkInd + 88) And &HFFUS
            ' This seam word carries the last byte of EMailAddress2a and the first byte of
            ' EMailAddress2b.
            CnfgExtrPrm.EMailAddress2b(0) = (MBRdRegBuf(BlkInd + 88) >> 8) And &HFFUS
            CnfgExtrPrm.EMailAddress3a(20) = MBRdRegBuf(BlkInd + 109) And &HFFUS
            CnfgExtrPrm.EMailAddress3b(0) = (MBRdRegBuf(BlkInd + 109) >> 8) And &HFFUS

            ' Words 2–17 are read a second time here as byte pairs: WifiSSID takes words 2–9 and
            ' WifiPassword takes words 10–17. Both these arrays and DRegParam are therefore
            ' derived from the same registers.
            For Ind = 0 To 7
                CnfgExtrPrm.WifiSSID(2 * Ind) = MBRdRegBuf(BlkInd + 2 + Ind) And &HFFUS
                CnfgExtrPrm.WifiSSID(2 * Ind + 1) = (MBRdRegBuf(BlkInd + 2 + Ind) >> 8) And &HFFUS
                CnfgExtrPrm.WifiPassword(2 * Ind) = MBRdRegBuf(BlkInd + 8 + 2 + Ind) And &HFFUS
                CnfgExtrPrm.WifiPassword(2 * Ind + 1) = (MBRdRegBuf(BlkInd + 8 + 2 + Ind) >> 8) And &HFFUS
            Next

            For Ind = 0 To 7
                CnfgExtrPrm.BitParam(Ind) = MBRdRegBuf(BlkInd + 120 + Ind)
            Next

            TempByte = 1

            Return TempByte
        Catch exc As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgExtrPrm into words 384–511. Its checksum goes to ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        Try
            ' Get data for config of extra-parameters
            Dim Ind As Integer
            Dim ChckSum As UShort
            Dim BlkInd As Integer

            Dim TempByte As Byte

            TempByte = 0
            BlkInd = 384
            ' Block init mark
            MBWrRegBuf(BlkInd + 0) = CnfgExtrPrm.BlockInitMark
            ' Block chksum
            MBWrRegBuf(BlkInd + 1) = 0

            If CnfgExtrPrm.BlockInitMark <> &HAAAAUS Then
                Return TempByte
            End If

            For Ind = 0 To 7
                ' Splits each value into a high word and a low word. For example, 65538 becomes 1
                ' then 2, which reverses the combination done in InitSetCnfgExtrPrm.
                MBWrRegBuf(BlkInd + 2 + Ind * 2) = (CnfgExtrPrm.DRegParam(Ind) >> 16) And &HFFFFUS
                MBWrRegBuf(BlkInd + 3 + Ind * 2) = CnfgExtrPrm.DRegParam(Ind) And &HFFFFUS
            Next

            For Ind = 0 To 59
                MBWrRegBuf(BlkInd + 18 + Ind) = CnfgExtrPrm.SRegParam(Ind)
            Next

            For Ind = 0 To 9
                MBWrRegBuf(BlkInd + 78 + Ind) = CnfgExtrPrm.EMailAddress2a(2 * Ind) And &HFFUS
                MBWrRegBuf(BlkInd + 78 + Ind) += (CUShort(CnfgExtrPrm.EMailAddress2a(2 * Ind + 1)) << 8) And &HFF00US

                MBWrRegBuf(BlkInd + 89 + Ind) = CnfgExtrPrm.EMailAddress2b(2 * Ind + 1) And &HFFUS
                MBWrRegBuf(BlkInd + 89 + Ind) += (CUShort(CnfgExtrPrm.EMailAddress2b(2 * Ind + 2)) << 8) And &HFF00US

                MBWrRegBuf(BlkInd + 99 + Ind) = CnfgExtrPrm.EMailAddress3a(2 * Ind) And &HFFUS
                MBWrRegBuf(BlkInd + 99 + Ind) += (CUShort(CnfgExtrPrm.EMailAddress3a(2 * Ind + 1)) << 8) And &HFF00US

                MBWrRegBuf(BlkInd + 110 + Ind) = CnfgExtrPrm.EMailAddress3b(2 * Ind + 1) And &HFFUS
                MBWrRegBuf(BlkInd + 110 + Ind) += (CUShort(CnfgExtrPrm.EMailAddress3b(2 * Ind + 2)) << 8) And &HFF00US
            Next

            MBWrRegBuf(BlkInd + 88) = CnfgExtrPrm.EMailAddress2a(20) And &HFFUS
            MBWrRegBuf(BlkInd + 88) += (CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00US

            MBWrRegBuf(BlkInd + 109) = CnfgExtrPrm.EMailAddress3a(20) And &HFFUS
            MBWrRegBuf(BlkInd + 109) += (CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00US

            For Ind = 0 To 7
                MBWrRegBuf(BlkInd + 120 + Ind) = CnfgExtrPrm.BitParam(Ind)
            Next

            ' This loop runs after the DRegParam loop and writes the same words 2–17, so those
            ' words end up holding the WifiSSID and WifiPassword bytes. The checksum is computed
            ' over those bytes, and moving this loop would change both the sent data and the
            ' checksum.
            For Ind = 0 To 7
                MBWrRegBuf(BlkInd + 2 + Ind) = CnfgExtrPrm.WifiSSID(2 * Ind) And &HFFUS
                MBWrRegBuf(BlkInd + 2 + Ind) += (CUShort(CnfgExtrPrm.WifiSSID(2 * Ind + 1)) << 8) And &HFF00US

                MBWrRegBuf(BlkInd + 8 + 2 + Ind) = CnfgExtrPrm.WifiPassword(2 * Ind) And &HFFUS
                MBWrRegBuf(BlkInd + 8 + 2 + Ind) += (CUShort(CnfgExtrPrm.WifiPassword(2 * Ind + 1)) << 8) And &HFF00US
            Next

            ChckSum = 0
            For Ind = 2 To 127
                ChckSum += MBWrRegBuf(BlkInd + Ind) And &HFFUS
                ChckSum += MBWrRegBuf(BlkInd + Ind) >> 8
            Next
            ChckSumBuf(4) = ChckSum
            TempByte = 1

            Return TempByte
        Catch exc As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks words 512–639 into CnfgIOPrm. DigINParam comes from words 2–45, DigOUTParam from
    ''' 46–85 and LEDParam from 86–93. Two seamed e-mail arrays come from 94–114, and APNNameExtn
    ''' from 115–122.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        Try
            ' Parse data for config of IO-parameters
            Dim Ind As Integer
            Dim BlkInd As Integer
            Dim TempByte As Byte

            TempByte = 0
            BlkInd = 512
            CnfgIOPrm.BlockInitMark = MBRdRegBuf(BlkInd + 0)
            ' The checksum word is stored as read and is not compared here.
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(BlkInd + 1)
            If CnfgIOPrm.BlockInitMark <> &HAAAAUS Then Return TempByte

            For Ind = 0 To 43
                CnfgIOPrm.DigINParam(Ind) = MBRdRegBuf(BlkInd + 2 + Ind)
            Next

            For Ind = 0 To 39
                CnfgIOPrm.DigOUTParam(Ind) = MBRdRegBuf(BlkInd + 46 + Ind)
            Next

            For Ind = 0 To 7
                CnfgIOPrm.LEDParam(Ind) = MBRdRegBuf(BlkInd + 86 + Ind)
            Next

            ' Word 104 is the seam between EMailAddress1a, whose bytes 0–19 are in words 94–103,
            ' and EMailAddress1b, whose bytes 1–20 are in words 105–114.
            For Ind = 0 To 9
                CnfgIOPrm.EMailAddress1a(2 * Ind) = MBRdRegBuf(BlkInd + 94 + Ind) And &HFFUS
                CnfgIOPrm.EMailAddress1a(2 * Ind + 1) = (MBRdRegBuf(BlkInd + 94 + Ind) >> 8) And &HFFUS

                CnfgIOPrm.EMailAddress1b(2 * Ind + 1) = MBRdRegBuf(BlkInd + 105 + Ind) And &HFFUS
                CnfgIOPrm.EMailAddress1b(2 * Ind + 2) = (MBRdRegBuf(BlkInd + 105 + Ind) >> 8) And &HFFUS
            Next

            CnfgIOPrm.EMailAddress1a(20) = MBRdRegBuf(BlkInd + 104) And &HFFUS
            CnfgIOPrm.EMailAddress1b(0) = (MBRdRegBuf(BlkInd + 104) >> 8) And &HFFUS

            ' Eight words yield 16 bytes, with the low byte going to the even index.
            For Ind = 0 To 7
                CnfgIOPrm.APNNameExtn(2 * Ind) = MBRdRegBuf(BlkInd + 115 + Ind) And &HFFUS
                CnfgIOPrm.APNNameExtn(2 * Ind + 1) = (MBRdRegBuf(BlkInd + 115 + Ind) >> 8) And &HFFUS
            Next

            TempByte = 1

            Return TempByte
        Catch exc As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Packs CnfgIOPrm into words 512–639 using the layout that InitSetCnfgIOPrm reads. Its
    ''' checksum goes to ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte
        Try
            ' Get data for config of IO-parameters
            Dim Ind As Integer
            Dim ChckSum As UShort
            Dim BlkInd As Integer

            Dim TempByte As Byte

            TempByte = 0
            BlkInd = 512
            ' Block init mark
            MBWrRegBuf(BlkInd + 0) = CnfgIOPrm.BlockInitMark
            ' Block chksum
            MBWrRegBuf(BlkInd + 1) = 0

            ' If the mark does not match, only words 0 and 1 of the block have been written.
            If CnfgIOPrm.BlockInitMark <> &HAAAAUS Then
                Return TempByte
            End If

            For Ind = 0 To 43
                MBWrRegBuf(BlkInd + 2 + Ind) = CnfgIOPrm.DigINParam(Ind)
            Next

            For Ind = 0 To 39
                MBWrRegBuf(BlkInd + 46 + Ind) = CnfgIOPrm.DigOUTParam(Ind)
            Next

            For Ind = 0 To 7
                MBWrRegBuf(BlkInd + 86 + Ind) = CnfgIOPrm.LEDParam(Ind)
            Next

            For Ind = 0 To 9
                MBWrRegBuf(BlkInd + 94 + Ind) = CnfgIOPrm.EMailAddress1a(2 * Ind) And &HFFUS
                MBWrRegBuf(BlkInd + 94 + Ind) += (CUShort(CnfgIOPrm.EMailAddress1a(2 * Ind + 1)) << 8) And &HFF00US

                MBWrRegBuf(BlkInd + 105 + Ind) = CnfgIOPrm.EMailAddress1b(2 * Ind + 1) And &HFFUS
                MBWrRegBuf(BlkInd + 105 + Ind) += (CUShort(CnfgIOPrm.EMailAddress1b(2 * Ind + 2)) << 8) And &HFF00US
            Next

            ' The seam word is assembled from byte 20 of EMailAddress1a and byte 0 of
            ' EMailAddress1b.
            MBWrRegBuf(BlkInd + 104) = CnfgIOPrm.EMailAddress1a(20) And &HFFUS
            MBWrRegBuf(BlkInd + 104) += (CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00US

            For Ind = 0 To 7
                MBWrRegBuf(BlkInd + 115 + Ind) = CnfgIOPrm.APNNameExtn(2 * Ind) And &HFFUS
                MBWrRegBuf(BlkInd + 115 + Ind) += (CUShort(CnfgIOPrm.APNNameExtn(2 * Ind + 1)) << 8) And &HFF00US
            Next

            ' This function does not write words 123–127. Their contribution to the checksum is
            ' whatever MBWrRegBuf already holds at those positions.
            ChckSum = 0
            For Ind = 2 To 127
                ChckSum += MBWrRegBuf(BlkInd + Ind) And &HFFUS
                ChckSum += MBWrRegBuf(BlkInd + Ind) >> 8
            Next
            ChckSumBuf(5) = ChckSum
            TempByte = 1

            Return TempByte
        Catch exc As Exception
            Return 0
        End Try
    End Function
End Class
End Namespace
