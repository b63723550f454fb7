' Copies configuration parameter blocks between flat register buffers and structures, one
' 128-register block per structure at offsets 128 (Elc), 256 (Eng), 384 (Extr) and 512 (IO). The
' InitSet functions unpack MBRdRegBuf into a structure, and the InitGet functions pack a structure
' into MBWrRegBuf and store a byte-sum checksum of that block in ChckSumBuf. Every block keeps the
' same frame: register 0 holds the init mark, register 1 the checksum slot, and registers 2 to 127
' hold the payload. A block is handled only when its mark equals &HAAAA. Each function returns 1
' on success and FALSE on a wrong mark or any exception.
Imports System.IO.Ports
Imports AxWMPLib
Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled from the read buffer by InitSetCnfgEngPrm and packed back into the write buffer by
    ''' InitGetCnfgEngPrm.
    ''' </summary>
    Public CnfgEngPrm As ConfigStrctr.EngPrmStrctr

#Region "CnfgEePrmInitSet"

    ''' <summary>
    ''' Only indexes 2 to 5 are written in this file, one per block; each index equals the block
    ''' offset divided by 128, plus one (128 gives 2, 512 gives 5).
    ''' </summary>
    Private ChckSumBuf() As UInt16

    ''' <summary>
    ''' Packs CnfgElcPrm into write registers 128 to 255: DRegParam into 2 to 17, SRegParam into 18
    ''' to 77, two 21-register text runs into 78 to 119, and BitParam into 120 to 127.
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte

        Dim i, tmpOffset As Integer
        Dim tmpCnfgCheckSum As UInt16

        Try

            InitGetCnfgElcPrm = FALSE
            tmpOffset = 128

            ' The mark is always copied and register 1 is always zeroed, even when the mark turns
            ' out to be wrong and the function stops at the next check.
            MBWrRegBuf(tmpOffset) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(tmpOffset + 1) = 0

            ' With a wrong mark the function returns FALSE; the payload registers are left as they
            ' were and no checksum is stored.
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then Exit Function

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 2 + i) = CnfgElcPrm.DRegParam(i)
                i = i + 1
            Loop While (i <= 15)
            i = 0
            Do
                MBWrRegBuf(tmpOffset + 18 + i) = CnfgElcPrm.SRegParam(i)
                i = i + 1
            Loop While (i <= 59)

            i = 0
            Do
                ' Each register takes two characters, the even byte in the low half and the odd
                ' byte in the high half; with i = 0, bytes 0 and 1 go into register 78. The second
                ' string in each pair starts at its byte 1, so that bytes 1 to 20 land in
                ' registers 89 to 98.
                MBWrRegBuf(tmpOffset + 78 + i) = (CnfgElcPrm.EMailServerName1(2 * i) And &HFF&) + ((CUShort(CnfgElcPrm.EMailServerName1(2 * i + 1)) << 8) And &HFF00&)
                MBWrRegBuf(tmpOffset + 89 + i) = (CnfgElcPrm.EMailServerName2(2 * i + 1) And &HFF&) + ((CUShort(CnfgElcPrm.EMailServerName2(2 * i + 2)) << 8) And &HFF00&)

                MBWrRegBuf(tmpOffset + 99 + i) = (CnfgElcPrm.EMailAccntName(2 * i) And &HFF&) + ((CUShort(CnfgElcPrm.EMailAccntName(2 * i + 1)) << 8) And &HFF00&)
                MBWrRegBuf(tmpOffset + 110 + i) = (CnfgElcPrm.EMailPswrd(2 * i + 1) And &HFF&) + ((CUShort(CnfgElcPrm.EMailPswrd(2 * i + 2)) << 8) And &HFF00&)
                i = i + 1
            Loop While (i <= 9)

            ' Register 88 joins the two server-name strings: byte 20 of the first goes in the low
            ' half and byte 0 of the second in the high half. Register 109 does the same for the
            ' account and password, so each pair of strings uses 21 registers in total.
            MBWrRegBuf(tmpOffset + 88) = (CnfgElcPrm.EMailServerName1(20) And &HFF&) + ((CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00&)
            MBWrRegBuf(tmpOffset + 109) = (CnfgElcPrm.EMailAccntName(20) And &HFF&) + ((CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00&)

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 120 + i) = CnfgElcPrm.BitParam(i)
                i = i + 1
            Loop While (i <= 7)

            tmpCnfgCheckSum = &H0
            ' Adds both bytes of every payload register, so &H1234 adds &H12 + &H34 = &H46. The
            ' largest possible sum is 126 × 510 = 64260, which fits in UInt16 and cannot overflow.
            For i = 2 To 127 ' Registers 0-1 are reserved for init mark and checksum
                tmpCnfgCheckSum = tmpCnfgCheckSum + CUShort(MBWrRegBuf(tmpOffset + i) And &HFF&) + (CUShort(MBWrRegBuf(tmpOffset + i) >> 8))
            Next

            ' The sum is kept in ChckSumBuf, not in register 1, which stays 0 in the write buffer.
            ChckSumBuf(2) = tmpCnfgCheckSum

            InitGetCnfgElcPrm = 1

        Catch ex As Exception

            InitGetCnfgElcPrm = FALSE
        End Try

    End Function

    ''' <summary>
    ''' Reverses InitGetCnfgEngPrm by reading registers 256 to 383 into CnfgEngPrm. The stored
    ''' checksum is copied into the structure but is not checked here.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte

        Dim i, tmpOffset As Integer

        Try


            InitSetCnfgEngPrm = FALSE

            tmpOffset = 256

            ' The mark and checksum are stored before the mark is tested, so a rejected block
            ' still updates these two fields.
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(tmpOffset) ' BlockInitMark
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(tmpOffset + 1) ' BlockChckSum

            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Exit Function

            i = 0
            Do
                CnfgEngPrm.DRegParam(i) = MBRdRegBuf(tmpOffset + 2 + i)
                i = i + 1
            Loop While (i <= 15)
            i = 0
            Do
                CnfgEngPrm.SRegParam(i) = MBRdRegBuf(tmpOffset + 18 + i)
                ' SRegParam takes 102 registers (18 to 119), which run right up to BitParam at
                ' 120. Changing this count would shift or overwrite the bit parameters.
                i = i + 1
            Loop While (i <= 101)

            i = 0
            Do
                CnfgEngPrm.BitParam(i) = MBRdRegBuf(tmpOffset + 120 + i)
                i = i + 1
            Loop While (i <= 7)

            InitSetCnfgEngPrm = 1

        Catch ex As Exception

            InitSetCnfgEngPrm = FALSE
        End Try


    End Function

    ''' <summary>
    ''' Builds the same layout as InitSetCnfgEngPrm, in the other direction, and stores its checksum
    ''' in ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte

        Dim i, tmpOffset As Integer
        Dim tmpCnfgCheckSum As UInt16

        Try

            InitGetCnfgEngPrm = FALSE
            tmpOffset = 256

            MBWrRegBuf(tmpOffset) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(tmpOffset + 1) = 0

            If CnfgEngPrm.BlockInitMark <> &HAAAA Then Exit Function

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 2 + i) = CnfgEngPrm.DRegParam(i)
                i = i + 1
            Loop While (i <= 15)
            i = 0
            Do
                MBWrRegBuf(tmpOffset + 18 + i) = CnfgEngPrm.SRegParam(i)
                i = i + 1
            Loop While (i <= 101)

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 120 + i) = CnfgEngPrm.BitParam(i)
                i = i + 1
            Loop While (i <= 7)

            tmpCnfgCheckSum = &H0
            For i = 2 To 127 ' Registers 0-1 are reserved for init mark and checksum
                tmpCnfgCheckSum = tmpCnfgCheckSum + CUShort(MBWrRegBuf(tmpOffset + i) And &HFF&) + (CUShort(MBWrRegBuf(tmpOffset + i) >> 8))
            Next

            ChckSumBuf(3) = tmpCnfgCheckSum

            InitGetCnfgEngPrm = 1


        Catch ex As Exception

            InitGetCnfgEngPrm = FALSE
        End Try

    End Function

    ''' <summary>
    ''' Unpacks block 384 into CnfgExtrPrm: 32-bit DRegParam values, SRegParam, two pairs of split
    ''' strings laid out like the Elc block, Wi-Fi strings, and BitParam.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte

        Dim i, tmpOffset As Integer

        Try

            InitSetCnfgExtrPrm = FALSE
            tmpOffset = 384

            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(tmpOffset) ' BlockInitMark
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(tmpOffset + 1) ' BlockChckSum

            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Exit Function

            i = 0
            Do
                ' Each 32-bit value uses two registers, high word first; a high word of 1 and a
                ' low word of 2 give 1 × 65536 + 2 = 65538.
                CnfgExtrPrm.DRegParam(i) = MBRdRegBuf(tmpOffset + 2 + (i * 2)) * &H10000UI + MBRdRegBuf(tmpOffset + 3 + (i * 2))
                i = i + 1
            Loop While (i <= 7)
            i = 0
            Do
                CnfgExtrPrm.SRegParam(i) = MBRdRegBuf(tmpOffset + 18 + i)
                i = i + 1
            Loop While (i <= 59)

            i = 0
            Do
                ' Each register is split back into two bytes, low byte first. The second string of
                ' each pair is filled from index 1, matching how InitGetCnfgExtrPrm packed it.
                CnfgExtrPrm.EMailAddress2a(2 * i) = (MBRdRegBuf(tmpOffset + 78 + i)) And &HFF&
                CnfgExtrPrm.EMailAddress2a(2 * i + 1) = ((MBRdRegBuf(tmpOffset + 78 + i)) And &HFF00&) >> 8
                CnfgExtrPrm.EMailAddress2b(2 * i + 1) = (MBRdRegBuf(tmpOffset + 89 + i)) And &HFF&
                CnfgExtrPrm.EMailAddress2b(2 * i + 2) = ((MBRdRegBuf(tmpOffset + 89 + i)) And &HFF00&) >> 8

                CnfgExtrPrm.EMailAddress3a(2 * i) = (MBRdRegBuf(tmpOffset + 99 + i)) And &HFF&
                CnfgExtrPrm.EMailAddress3a(2 * i + 1) = ((MBRdRegBuf(tmpOffset + 99 + i)) And &HFF00&) >> 8
                CnfgExtrPrm.EMailAddress3b(2 * i + 1) = (MBRdRegBuf(tmpOffset + 110 + i)) And &HFF&
                CnfgExtrPrm.EMailAddress3b(2 * i + 2) = ((MBRdRegBuf(tmpOffset + 110 + i)) And &HFF00&) >> 8
                i = i + 1
            Loop While (i <= 9)

            ' Register 88 holds the last byte of EMailAddress2a and the first byte of
            ' EMailAddress2b, and register 109 does the same for the 3a/3b pair.
            CnfgExtrPrm.EMailAddress2a(20) = (MBRdRegBuf(tmpOffset + 88)) And &HFF&
            CnfgExtrPrm.EMailAddress2b(0) = ((MBRdRegBuf(tmpOffset + 88)) And &HFF00&) >> 8
            CnfgExtrPrm.EMailAddress3a(20) = (MBRdRegBuf(tmpOffset + 109)) And &HFF&
            CnfgExtrPrm.EMailAddress3b(0) = ((MBRdRegBuf(tmpOffset + 109)) And &HFF00&) >> 8

            i = 0
            Do
                ' The SSID is read from registers 2 to 9 and the password from 10 to 17, which are
                ' the same registers the DRegParam loop reads. Both fields are therefore decoded
                ' from the same data.
                CnfgExtrPrm.WifiSSID(2 * i) = (MBRdRegBuf(tmpOffset + 2 + i)) And &HFF&
                CnfgExtrPrm.WifiSSID(2 * i + 1) = ((MBRdRegBuf(tmpOffset + 2 + i)) And &HFF00&) >> 8
                CnfgExtrPrm.WifiPassword(2 * i) = (MBRdRegBuf(tmpOffset + 8 + 2 + i)) And &HFF&
                CnfgExtrPrm.WifiPassword(2 * i + 1) = ((MBRdRegBuf(tmpOffset + 8 + 2 + i)) And &HFF00&) >> 8
                i = i + 1
            Loop While (i <= 7)

            i = 0
            Do
                CnfgExtrPrm.BitParam(i) = MBRdRegBuf(tmpOffset + 120 + i)
                i = i + 1
            Loop While (i <= 7)

            InitSetCnfgExtrPrm = 1

        Catch ex As Exception

            InitSetCnfgExtrPrm = FALSE
        End Try


    End Function

    ''' <summary>
    ''' Packs CnfgExtrPrm into write registers 384 to 511 and stores the byte-sum in ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte

        Dim i, tmpOffset As Integer
        Dim tmpCnfgCheckSum As UInt16

        Try

            InitGetCnfgExtrPrm = FALSE
            tmpOffset = 384

            MBWrRegBuf(tmpOffset) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(tmpOffset + 1) = 0

            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then Exit Function

            i = 0
            Do
                ' Splits each 32-bit value into a high word at the even register and a low word at
                ' the odd register; the value 65538 becomes 1 and 2.
                MBWrRegBuf(tmpOffset + 2 + (i * 2)) = (CnfgExtrPrm.DRegParam(i) >> 16) And &HFFFF&
                MBWrRegBuf(tmpOffset + 3 + (i * 2)) = (CnfgExtrPrm.DRegParam(i)) And &HFFFF&
                i = i + 1
            Loop While (i <= 7)
            i = 0
            Do
                MBWrRegBuf(tmpOffset + 18 + i) = CnfgExtrPrm.SRegParam(i)
                i = i + 1
            Loop While (i <= 59)

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 78 + i) = (CnfgExtrPrm.EMailAddress2a(2 * i) And &HFF&) + ((CUShort(CnfgExtrPrm.EMailAddress2a(2 * i + 1)) << 8) And &HFF00&)
                MBWrRegBuf(tmpOffset + 89 + i) = (CnfgExtrPrm.EMailAddress2b(2 * i + 1) And &HFF&) + ((CUShort(CnfgExtrPrm.EMailAddress2b(2 * i + 2)) << 8) And &HFF00&)

                MBWrRegBuf(tmpOffset + 99 + i) = (CnfgExtrPrm.EMailAddress3a(2 * i) And &HFF&) + ((CUShort(CnfgExtrPrm.EMailAddress3a(2 * i + 1)) << 8) And &HFF00&)
                MBWrRegBuf(tmpOffset + 110 + i) = (CnfgExtrPrm.EMailAddress3b(2 * i + 1) And &HFF&) + ((CUShort(CnfgExtrPrm.EMailAddress3b(2 * i + 2)) << 8) And &HFF00&)
                i = i + 1
            Loop While (i <= 9)

            MBWrRegBuf(tmpOffset + 88) = (CnfgExtrPrm.EMailAddress2a(20) And &HFF&) + ((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00&)
            MBWrRegBuf(tmpOffset + 109) = (CnfgExtrPrm.EMailAddress3a(20) And &HFF&) + ((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00&)

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 120 + i) = CnfgExtrPrm.BitParam(i)
                i = i + 1
            Loop While (i <= 7)

            i = 0
            Do
                ' This loop runs after the DRegParam loop and writes the same registers 2 to 17.
                ' The Wi-Fi bytes are therefore what remain there, and what the checksum below
                ' adds up.
                MBWrRegBuf(tmpOffset + 2 + i) = (CnfgExtrPrm.WifiSSID(2 * i) And &HFF&) + ((CUShort(CnfgExtrPrm.WifiSSID(2 * i + 1)) << 8) And &HFF00&)
                MBWrRegBuf(tmpOffset + 8 + 2 + i) = (CnfgExtrPrm.WifiPassword(2 * i) And &HFF&) + ((CUShort(CnfgExtrPrm.WifiPassword(2 * i + 1)) << 8) And &HFF00&)
                i = i + 1
            Loop While (i <= 7)

            tmpCnfgCheckSum = &H0
            For i = 2 To 127 ' Registers 0-1 are reserved for init mark and checksum
                tmpCnfgCheckSum = tmpCnfgCheckSum + CUShort(MBWrRegBuf(tmpOffset + i) And &HFF&) + (CUShort(MBWrRegBuf(tmpOffset + i) >> 8))
            Next

            ChckSumBuf(4) = tmpCnfgCheckSum

            InitGetCnfgExtrPrm = 1


        Catch ex As Exception

            InitGetCnfgExtrPrm = FALSE
        End Try

    End Function

    ''' <summary>
    ''' Unpacks block 512 into CnfgIOPrm: 44 digital-input registers (2 to 45), 40 digital-output
    ''' registers (46 to 85), 8 LED registers (86 to 93), a 21-register split string (94 to 114) and
    ''' 8 registers of APN text (115 to 122).
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte

        Dim i, tmpOffset As Integer

        Try

            InitSetCnfgIOPrm = FALSE
            tmpOffset = 512

            CnfgIOPrm.BlockInitMark = MBRdRegBuf(tmpOffset) ' BlockInitMark
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(tmpOffset + 1) ' BlockChckSum

            If CnfgIOPrm.BlockInitMark <> &HAAAA Then Exit Function

            i = 0
            Do
                CnfgIOPrm.DigINParam(i) = MBRdRegBuf(tmpOffset + 2 + i)
                i = i + 1
            Loop While (i <= 43)
            i = 0
            Do
                CnfgIOPrm.DigOUTParam(i) = MBRdRegBuf(tmpOffset + 46 + i)
                i = i + 1
            Loop While (i <= 39)

            i = 0
            Do
                CnfgIOPrm.LEDParam(i) = MBRdRegBuf(tmpOffset + 86 + i)
                i = i + 1
            Loop While (i <= 7)

            i = 0
            Do
                ' The first string gets bytes 0 to 19 from registers 94 to 103. The second gets
                ' bytes 1 to 20 from registers 105 to 114, and register 104 supplies the byte
                ' between them.
                CnfgIOPrm.EMailAddress1a(2 * i) = (MBRdRegBuf(tmpOffset + 94 + i)) And &HFF&
                CnfgIOPrm.EMailAddress1a(2 * i + 1) = ((MBRdRegBuf(tmpOffset + 94 + i)) And &HFF00&) >> 8
                CnfgIOPrm.EMailAddress1b(2 * i + 1) = (MBRdRegBuf(tmpOffset + 105 + i)) And &HFF&
                CnfgIOPrm.EMailAddress1b(2 * i + 2) = ((MBRdRegBuf(tmpOffset + 105 + i)) And &HFF00&) >> 8
                i = i + 1
            Loop While (i <= 9)
            CnfgIOPrm.EMailAddress1a(20) = (MBRdRegBuf(tmpOffset + 104)) And &HFF&
            CnfgIOPrm.EMailAddress1b(0) = ((MBRdRegBuf(tmpOffset + 104)) And &HFF00&) >> 8

            i = 0
            Do
                ' Eight registers give 16 characters. Registers 123 to 127 are not read by this
                ' function.
                CnfgIOPrm.APNNameExtn(2 * i) = (MBRdRegBuf(tmpOffset + 115 + i)) And &HFF&
                CnfgIOPrm.APNNameExtn(2 * i + 1) = ((MBRdRegBuf(tmpOffset + 115 + i)) And &HFF00&) >> 8
                i = i + 1
            Loop While (i <= 7)

            InitSetCnfgIOPrm = 1

        Catch ex As Exception

            InitSetCnfgIOPrm = FALSE
        End Try


    End Function

    ''' <summary>
    ''' Mirrors InitSetCnfgIOPrm, packing CnfgIOPrm into write registers 512 to 639 and storing the
    ''' checksum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte

        Dim i, tmpOffset As Integer
        Dim tmpCnfgCheckSum As UInt16

        Try

            InitGetCnfgIOPrm = FALSE
            tmpOffset = 512

            MBWrRegBuf(tmpOffset) = CnfgIOPrm.BlockInitMark
            MBWrRegBuf(tmpOffset + 1) = 0

            If CnfgIOPrm.BlockInitMark <> &HAAAA Then Exit Function

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 2 + i) = CnfgIOPrm.DigINParam(i)
                i = i + 1
            Loop While (i <= 43)
            i = 0
            Do
                MBWrRegBuf(tmpOffset + 46 + i) = CnfgIOPrm.DigOUTParam(i)
                i = i + 1
            Loop While (i <= 39)

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 86 + i) = CnfgIOPrm.LEDParam(i)
                i = i + 1
            Loop While (i <= 7)

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 94 + i) = (CnfgIOPrm.EMailAddress1a(2 * i) And &HFF&) + ((CUShort(CnfgIOPrm.EMailAddress1a(2 * i + 1)) << 8) And &HFF00&)
                MBWrRegBuf(tmpOffset + 105 + i) = (CnfgIOPrm.EMailAddress1b(2 * i + 1) And &HFF&) + ((CUShort(CnfgIOPrm.EMailAddress1b(2 * i + 2)) << 8) And &HFF00&)
                i = i + 1
            Loop While (i <= 9)
            ' Last byte of EMailAddress1a in the low half and first byte of EMailAddress1b in the
            ' high half.
            MBWrRegBuf(tmpOffset + 104) = (CnfgIOPrm.EMailAddress1a(20) And &HFF&) + ((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00&)

            i = 0
            Do
                MBWrRegBuf(tmpOffset + 115 + i) = (CnfgIOPrm.APNNameExtn(2 * i) And &HFF&) + ((CUShort(CnfgIOPrm.APNNameExtn(2 * i + 1)) << 8) And &HFF00&)
                i = i + 1
            Loop While (i <= 7)

            ' Registers 123 to 127 are not written by this function, but the loop still adds them,
            ' so whatever the write buffer already holds there changes the checksum.
            tmpCnfgCheckSum = &H0
            For i = 2 To 127 ' Registers 0-1 are reserved for init mark and checksum
                tmpCnfgCheckSum = tmpCnfgCheckSum + CUShort(MBWrRegBuf(tmpOffset + i) And &HFF&) + (CUShort(MBWrRegBuf(tmpOffset + i) >> 8))
            Next

            ChckSumBuf(5) = tmpCnfgCheckSum

            InitGetCnfgIOPrm = 1


        Catch ex As Exception

            InitGetCnfgIOPrm = FALSE
        End Try

    End Function

#End Region


End Class
End Namespace
