' Converts three configuration structures, each holding twelve 21-byte input labels, to and from
' 128-register blocks of the shared word buffers. The InitSet functions unpack a block from
' MBRdRegBuf into the structure, and the InitGet functions pack the structure into MBWrRegBuf and
' record a byte-sum checksum in ChckSumBuf. Every block starts with an init-mark register that
' must equal &HAAAA, followed by a checksum register and then 126 registers (2 to 127) carrying
' the 252 label bytes, two per register with the lower index in the low byte. The blocks start at
' &H580, &H600 and &H680, 128 registers apart, and all use the same offsets, so a layout change
' has to be made in every function alike. Each function returns 1 on success and 0 when the mark
' is absent or an exception occurs.
#Region "Imports"

Imports System
Imports System.IO.Ports
Imports System.Drawing
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Xml.XPath
Imports System.Windows.Forms.DataVisualization.Charting
Imports Microsoft.VisualBasic.ApplicationServices

#End Region 'Imports

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

#Region "Define"



#End Region 'Define

#Region "Structure"



#End Region 'Structure

#Region "Variables"

    ''' <summary>
    ''' Structure for labels 13 to 24, filled by InitSetCnfgInStr2Prm from the block at &amp;H600
    ''' and packed back by InitGetCnfgInStr2Prm.
    ''' </summary>
    Public CnfgInStr2Prm As ConfigStrctr.InStrPrm2Strctr
    ''' <summary>
    ''' Structure for labels 25 to 36, filled by InitSetCnfgInStr3Prm from the block at &amp;H680.
    ''' </summary>
    Public CnfgInStr3Prm As ConfigStrctr.InStrPrm3Strctr


#End Region 'Variables

#Region "Functions"

    ''' <summary>
    ''' Packs the twelve labels of CnfgInStr1Prm into MBWrRegBuf from &amp;H580 onward and stores
    ''' their checksum in ChckSumBuf(12). Returns 1 when the block was written, and 0 if the init
    ''' mark is wrong or an exception occurs.
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte

        Dim I, J As Integer
        Dim RtnVal As Byte
        Dim ChkSum As UShort
        Const DbgMsg As Boolean = False

        Try

            RtnVal = 0

            ' Base register of this block. Offsets 0 to 127 stay inside the 128 registers before
            ' the next block at &H600.
            J = &H580
            ' The mark and a zero checksum register are written before the mark is checked. A
            ' block without &HAAAA therefore still gets its mark copied out, but the label
            ' registers keep whatever they held before.
            MBWrRegBuf(J + 0) = CUShort(CnfgInStr1Prm.BlockInitMark)
            MBWrRegBuf(J + 1) = 0

            ' No labels are packed and ChckSumBuf(12) is not updated for an uninitialised block.
            If CnfgInStr1Prm.BlockInitMark <> &HAAAA Then
                Return (RtnVal)
            End If

            ' Each label has 21 bytes, so two labels fill 21 registers. The even-numbered label
            ' takes bytes 0 to 19 in ten registers. A shared register holds its byte 20 and the
            ' next label's byte 0, and the next label's bytes 1 to 20 fill the following ten
            ' registers. The odd-numbered labels therefore start at offsets 13, 34, 55 and so on.
            For I = 0 To 9

                MBWrRegBuf(J + 2 + I) = CUShort(CnfgInStr1Prm.DigIN01Str(2 * I) And &HFF)
                MBWrRegBuf(J + 2 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN01Str(2 * I + 1)) << 8) And &HFF00)

                ' For the odd-numbered labels, index 0 is already in the shared register, so this
                ' loop reads indexes 2*I+1 and 2*I+2, which covers 1 to 20.
                MBWrRegBuf(J + 13 + I) = CUShort(CnfgInStr1Prm.DigIN02Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 13 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN02Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 23 + I) = CUShort(CnfgInStr1Prm.DigIN03Str(2 * I) And &HFF)
                MBWrRegBuf(J + 23 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN03Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 34 + I) = CUShort(CnfgInStr1Prm.DigIN04Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 34 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN04Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 44 + I) = CUShort(CnfgInStr1Prm.DigIN05Str(2 * I) And &HFF)
                MBWrRegBuf(J + 44 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN05Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 55 + I) = CUShort(CnfgInStr1Prm.DigIN06Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 55 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN06Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 65 + I) = CUShort(CnfgInStr1Prm.DigIN07Str(2 * I) And &HFF)
                MBWrRegBuf(J + 65 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN07Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 76 + I) = CUShort(CnfgInStr1Prm.DigIN08Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 76 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN08Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 86 + I) = CUShort(CnfgInStr1Prm.DigIN09Str(2 * I) And &HFF)
                MBWrRegBuf(J + 86 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN09Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 97 + I) = CUShort(CnfgInStr1Prm.DigIN10Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 97 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN10Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 107 + I) = CUShort(CnfgInStr1Prm.DigIN11Str(2 * I) And &HFF)
                MBWrRegBuf(J + 107 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN11Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 118 + I) = CUShort(CnfgInStr1Prm.DigIN12Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 118 + I) += CUShort((CUShort(CnfgInStr1Prm.DigIN12Str(2 * I + 2)) << 8) And &HFF00)

            Next I

            ' The six shared registers (12, 33, 54, 75, 96, 117) each join byte 20 of one label in
            ' the low half with byte 0 of the next label in the high half. The loop above does not
            ' write them.
            MBWrRegBuf(J + 12) = CUShort(CnfgInStr1Prm.DigIN01Str(20) And &HFF)
            MBWrRegBuf(J + 12) += CUShort((CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 33) = CUShort(CnfgInStr1Prm.DigIN03Str(20) And &HFF)
            MBWrRegBuf(J + 33) += CUShort((CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 54) = CUShort(CnfgInStr1Prm.DigIN05Str(20) And &HFF)
            MBWrRegBuf(J + 54) += CUShort((CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 75) = CUShort(CnfgInStr1Prm.DigIN07Str(20) And &HFF)
            MBWrRegBuf(J + 75) += CUShort((CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 96) = CUShort(CnfgInStr1Prm.DigIN09Str(20) And &HFF)
            MBWrRegBuf(J + 96) += CUShort((CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 117) = CUShort(CnfgInStr1Prm.DigIN11Str(20) And &HFF)
            MBWrRegBuf(J + 117) += CUShort((CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00)

            ' The checksum is the sum of every byte in registers 2 to 127, with each register
            ' split into its low and high byte. The mark and checksum registers are left out.
            ChkSum = 0
            For I = 2 To 127
                ' At most 252 bytes of 255 add up to 64260, which still fits in a UShort, so the
                ' sum cannot overflow. A register of &H4241 adds 65 + 66 = 131.
                ChkSum += MBWrRegBuf(J + I) And &HFF
                ChkSum += CUShort(MBWrRegBuf(J + I) >> 8)
            Next I

            ' The checksum goes to ChckSumBuf, and register J+1 stays at the zero written above.
            ChckSumBuf(12) = ChkSum

            RtnVal = 1

            Return RtnVal

        Catch ex As Exception
            ' DbgMsg is a False constant, so no message is shown. Any failure, such as a label
            ' array shorter than 21 bytes, returns 0, and registers already written keep their new
            ' values.
            If DbgMsg Then MsgBox("InitGetCnfgInStr1Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the block at &amp;H600 in MBRdRegBuf into CnfgInStr2Prm, the exact reverse of the
    ''' layout used by InitGetCnfgInStr2Prm. Returns 1 on success, and 0 for a missing mark or an
    ''' exception.
    ''' </summary>
    Private Function InitSetCnfgInStr2Prm() As Byte

        Dim I, J As Integer
        Dim RtnVal As Byte
        Const DbgMsg As Boolean = False

        Try

            RtnVal = 0

            J = &H600
            ' Mark and checksum are copied before the mark test, so an uninitialised block still
            ' overwrites these two fields while the labels keep their earlier contents. The
            ' checksum is stored as read and not verified here.
            CnfgInStr2Prm.BlockInitMark = MBRdRegBuf(J + 0)
            CnfgInStr2Prm.BlockChckSum = MBRdRegBuf(J + 1)

            ' Only a block carrying &HAAAA is trusted to contain label data.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then
                Return (RtnVal)
            End If

            ' The low byte of each register goes to the even index and the high byte to the next
            ' index, so &H4241 in J+2 gives DigIN13Str(0) = &H41 and DigIN13Str(1) = &H42.
            For I = 0 To 9

                CnfgInStr2Prm.DigIN13Str(2 * I) = CByte(MBRdRegBuf(J + 2 + I) And &HFF)
                CnfgInStr2Prm.DigIN13Str(2 * I + 1) = CByte((MBRdRegBuf(J + 2 + I) >> 8) And &HFF)

                ' The odd-numbered labels fill indexes 1 to 20 here, because their index 0 comes
                ' from a shared register below.
                CnfgInStr2Prm.DigIN14Str(2 * I + 1) = CByte(MBRdRegBuf(J + 13 + I) And &HFF)
                CnfgInStr2Prm.DigIN14Str(2 * I + 2) = CByte((MBRdRegBuf(J + 13 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN15Str(2 * I) = CByte(MBRdRegBuf(J + 23 + I) And &HFF)
                CnfgInStr2Prm.DigIN15Str(2 * I + 1) = CByte((MBRdRegBuf(J + 23 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN16Str(2 * I + 1) = CByte(MBRdRegBuf(J + 34 + I) And &HFF)
                CnfgInStr2Prm.DigIN16Str(2 * I + 2) = CByte((MBRdRegBuf(J + 34 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN17Str(2 * I) = CByte(MBRdRegBuf(J + 44 + I) And &HFF)
                CnfgInStr2Prm.DigIN17Str(2 * I + 1) = CByte((MBRdRegBuf(J + 44 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN18Str(2 * I + 1) = CByte(MBRdRegBuf(J + 55 + I) And &HFF)
                CnfgInStr2Prm.DigIN18Str(2 * I + 2) = CByte((MBRdRegBuf(J + 55 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN19Str(2 * I) = CByte(MBRdRegBuf(J + 65 + I) And &HFF)
                CnfgInStr2Prm.DigIN19Str(2 * I + 1) = CByte((MBRdRegBuf(J + 65 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN20Str(2 * I + 1) = CByte(MBRdRegBuf(J + 76 + I) And &HFF)
                CnfgInStr2Prm.DigIN20Str(2 * I + 2) = CByte((MBRdRegBuf(J + 76 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN21Str(2 * I) = CByte(MBRdRegBuf(J + 86 + I) And &HFF)
                CnfgInStr2Prm.DigIN21Str(2 * I + 1) = CByte((MBRdRegBuf(J + 86 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN22Str(2 * I + 1) = CByte(MBRdRegBuf(J + 97 + I) And &HFF)
                CnfgInStr2Prm.DigIN22Str(2 * I + 2) = CByte((MBRdRegBuf(J + 97 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN23Str(2 * I) = CByte(MBRdRegBuf(J + 107 + I) And &HFF)
                CnfgInStr2Prm.DigIN23Str(2 * I + 1) = CByte((MBRdRegBuf(J + 107 + I) >> 8) And &HFF)

                CnfgInStr2Prm.DigIN24Str(2 * I + 1) = CByte(MBRdRegBuf(J + 118 + I) And &HFF)
                CnfgInStr2Prm.DigIN24Str(2 * I + 2) = CByte((MBRdRegBuf(J + 118 + I) >> 8) And &HFF)
            Next I

            ' Splits the six shared registers: the low byte ends the previous label at index 20
            ' and the high byte starts the next label at index 0.
            CnfgInStr2Prm.DigIN13Str(20) = CByte(MBRdRegBuf(J + 12) And &HFF)
            CnfgInStr2Prm.DigIN14Str(0) = CByte((MBRdRegBuf(J + 12) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN15Str(20) = CByte(MBRdRegBuf(J + 33) And &HFF)
            CnfgInStr2Prm.DigIN16Str(0) = CByte((MBRdRegBuf(J + 33) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN17Str(20) = CByte(MBRdRegBuf(J + 54) And &HFF)
            CnfgInStr2Prm.DigIN18Str(0) = CByte((MBRdRegBuf(J + 54) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN19Str(20) = CByte(MBRdRegBuf(J + 75) And &HFF)
            CnfgInStr2Prm.DigIN20Str(0) = CByte((MBRdRegBuf(J + 75) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN21Str(20) = CByte(MBRdRegBuf(J + 96) And &HFF)
            CnfgInStr2Prm.DigIN22Str(0) = CByte((MBRdRegBuf(J + 96) >> 8) And &HFF)

            CnfgInStr2Prm.DigIN23Str(20) = CByte(MBRdRegBuf(J + 117) And &HFF)
            CnfgInStr2Prm.DigIN24Str(0) = CByte((MBRdRegBuf(J + 117) >> 8) And &HFF)

            ' Reached only when every register of the block has been unpacked.
            RtnVal = 1

            Return RtnVal

        Catch ex As Exception
            ' Errors are swallowed and reported only through the 0 return. Labels unpacked before
            ' the failure keep their new values.
            If DbgMsg Then MsgBox("InitSetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgInStr2Prm into MBWrRegBuf at &amp;H600 with the same layout as the first block and
    ''' stores the checksum in ChckSumBuf(13). This makes the round trip of InitSetCnfgInStr2Prm.
    ''' </summary>
    Private Function InitGetCnfgInStr2Prm() As Byte

        Dim I, J As Integer
        Dim RtnVal As Byte
        Dim ChkSum As UShort
        Const DbgMsg As Boolean = False

        Try

            RtnVal = 0

            ' The second block sits 128 registers after &H580.
            J = &H600
            MBWrRegBuf(J + 0) = CUShort(CnfgInStr2Prm.BlockInitMark)
            ' The checksum register is cleared whether or not the mark is valid.
            MBWrRegBuf(J + 1) = 0

            ' A missing mark stops here, so the label registers and ChckSumBuf(13) keep their
            ' previous values.
            If CnfgInStr2Prm.BlockInitMark <> &HAAAA Then
                Return (RtnVal)
            End If

            ' Same offsets as the first block: even-numbered labels at 2, 23, 44, 65, 86, 107 and
            ' odd-numbered labels at 13, 34, 55, 76, 97, 118.
            For I = 0 To 9

                MBWrRegBuf(J + 2 + I) = CUShort(CnfgInStr2Prm.DigIN13Str(2 * I) And &HFF)
                MBWrRegBuf(J + 2 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN13Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 13 + I) = CUShort(CnfgInStr2Prm.DigIN14Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 13 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN14Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 23 + I) = CUShort(CnfgInStr2Prm.DigIN15Str(2 * I) And &HFF)
                MBWrRegBuf(J + 23 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN15Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 34 + I) = CUShort(CnfgInStr2Prm.DigIN16Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 34 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN16Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 44 + I) = CUShort(CnfgInStr2Prm.DigIN17Str(2 * I) And &HFF)
                MBWrRegBuf(J + 44 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN17Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 55 + I) = CUShort(CnfgInStr2Prm.DigIN18Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 55 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN18Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 65 + I) = CUShort(CnfgInStr2Prm.DigIN19Str(2 * I) And &HFF)
                MBWrRegBuf(J + 65 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN19Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 76 + I) = CUShort(CnfgInStr2Prm.DigIN20Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 76 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN20Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 86 + I) = CUShort(CnfgInStr2Prm.DigIN21Str(2 * I) And &HFF)
                MBWrRegBuf(J + 86 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN21Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 97 + I) = CUShort(CnfgInStr2Prm.DigIN22Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 97 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN22Str(2 * I + 2)) << 8) And &HFF00)

                MBWrRegBuf(J + 107 + I) = CUShort(CnfgInStr2Prm.DigIN23Str(2 * I) And &HFF)
                MBWrRegBuf(J + 107 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN23Str(2 * I + 1)) << 8) And &HFF00)

                MBWrRegBuf(J + 118 + I) = CUShort(CnfgInStr2Prm.DigIN24Str(2 * I + 1) And &HFF)
                MBWrRegBuf(J + 118 + I) += CUShort((CUShort(CnfgInStr2Prm.DigIN24Str(2 * I + 2)) << 8) And &HFF00)

            Next I

            ' The shared registers join byte 20 of labels 13, 15, 17, 19, 21 and 23 with byte 0 of
            ' the label after each.
            MBWrRegBuf(J + 12) = CUShort(CnfgInStr2Prm.DigIN13Str(20) And &HFF)
            MBWrRegBuf(J + 12) += CUShort((CUShort(CnfgInStr2Prm.DigIN14Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 33) = CUShort(CnfgInStr2Prm.DigIN15Str(20) And &HFF)
            MBWrRegBuf(J + 33) += CUShort((CUShort(CnfgInStr2Prm.DigIN16Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 54) = CUShort(CnfgInStr2Prm.DigIN17Str(20) And &HFF)
            MBWrRegBuf(J + 54) += CUShort((CUShort(CnfgInStr2Prm.DigIN18Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 75) = CUShort(CnfgInStr2Prm.DigIN19Str(20) And &HFF)
            MBWrRegBuf(J + 75) += CUShort((CUShort(CnfgInStr2Prm.DigIN20Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 96) = CUShort(CnfgInStr2Prm.DigIN21Str(20) And &HFF)
            MBWrRegBuf(J + 96) += CUShort((CUShort(CnfgInStr2Prm.DigIN22Str(0)) << 8) And &HFF00)

            MBWrRegBuf(J + 117) = CUShort(CnfgInStr2Prm.DigIN23Str(20) And &HFF)
            MBWrRegBuf(J + 117) += CUShort((CUShort(CnfgInStr2Prm.DigIN24Str(0)) << 8) And &HFF00)

            ' Same byte sum over registers 2 to 127 as for the first block, bounded by 64260.
            ChkSum = 0
            For I = 2 To 127
                ChkSum += MBWrRegBuf(J + I) And &HFF
                ChkSum += CUShort(MBWrRegBuf(J + I) >> 8)
            Next I

            ' Index 13 belongs to this block, next to index 12 for the first block.
            ChckSumBuf(13) = ChkSum

            RtnVal = 1

            Return RtnVal

        Catch ex As Exception
            If DbgMsg Then MsgBox("InitGetCnfgInStr2Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the block at &amp;H680 in MBRdRegBuf into CnfgInStr3Prm for labels 25 to 36, with
    ''' the same layout and return values as InitSetCnfgInStr2Prm.
    ''' </summary>
    Private Function InitSetCnfgInStr3Prm() As Byte

        Dim I, J As Integer
        Dim RtnVal As Byte
        Const DbgMsg As Boolean = False

        Try

            RtnVal = 0

            ' Third block, 128 registers after &H600, so its registers run from &H680 to &H6FF.
            J = &H680
            CnfgInStr3Prm.BlockInitMark = MBRdRegBuf(J + 0)
            CnfgInStr3Prm.BlockChckSum = MBRdRegBuf(J + 1)

            ' Without &HAAAA only the mark and checksum fields change.
            If CnfgInStr3Prm.BlockInitMark <> &HAAAA Then
                Return (RtnVal)
            End If

            ' Even-numbered labels take bytes 0 to 19 and odd-numbered labels bytes 1 to 20. The
            ' missing ends come from the shared registers afterwards.
            For I = 0 To 9

                CnfgInStr3Prm.DigIN25Str(2 * I) = CByte(MBRdRegBuf(J + 2 + I) And &HFF)
                CnfgInStr3Prm.DigIN25Str(2 * I + 1) = CByte((MBRdRegBuf(J + 2 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN26Str(2 * I + 1) = CByte(MBRdRegBuf(J + 13 + I) And &HFF)
                CnfgInStr3Prm.DigIN26Str(2 * I + 2) = CByte((MBRdRegBuf(J + 13 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN27Str(2 * I) = CByte(MBRdRegBuf(J + 23 + I) And &HFF)
                CnfgInStr3Prm.DigIN27Str(2 * I + 1) = CByte((MBRdRegBuf(J + 23 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN28Str(2 * I + 1) = CByte(MBRdRegBuf(J + 34 + I) And &HFF)
                CnfgInStr3Prm.DigIN28Str(2 * I + 2) = CByte((MBRdRegBuf(J + 34 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN29Str(2 * I) = CByte(MBRdRegBuf(J + 44 + I) And &HFF)
                CnfgInStr3Prm.DigIN29Str(2 * I + 1) = CByte((MBRdRegBuf(J + 44 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN30Str(2 * I + 1) = CByte(MBRdRegBuf(J + 55 + I) And &HFF)
                CnfgInStr3Prm.DigIN30Str(2 * I + 2) = CByte((MBRdRegBuf(J + 55 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN31Str(2 * I) = CByte(MBRdRegBuf(J + 65 + I) And &HFF)
                CnfgInStr3Prm.DigIN31Str(2 * I + 1) = CByte((MBRdRegBuf(J + 65 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN32Str(2 * I + 1) = CByte(MBRdRegBuf(J + 76 + I) And &HFF)
                CnfgInStr3Prm.DigIN32Str(2 * I + 2) = CByte((MBRdRegBuf(J + 76 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN33Str(2 * I) = CByte(MBRdRegBuf(J + 86 + I) And &HFF)
                CnfgInStr3Prm.DigIN33Str(2 * I + 1) = CByte((MBRdRegBuf(J + 86 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN34Str(2 * I + 1) = CByte(MBRdRegBuf(J + 97 + I) And &HFF)
                CnfgInStr3Prm.DigIN34Str(2 * I + 2) = CByte((MBRdRegBuf(J + 97 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN35Str(2 * I) = CByte(MBRdRegBuf(J + 107 + I) And &HFF)
                CnfgInStr3Prm.DigIN35Str(2 * I + 1) = CByte((MBRdRegBuf(J + 107 + I) >> 8) And &HFF)

                CnfgInStr3Prm.DigIN36Str(2 * I + 1) = CByte(MBRdRegBuf(J + 118 + I) And &HFF)
                CnfgInStr3Prm.DigIN36Str(2 * I + 2) = CByte((MBRdRegBuf(J + 118 + I) >> 8) And &HFF)
            Next I

            ' Each shared register supplies byte 20 of labels 25, 27, 29, 31, 33 and 35 and byte 0
            ' of the label after each.
            CnfgInStr3Prm.DigIN25Str(20) = CByte(MBRdRegBuf(J + 12) And &HFF)
            CnfgInStr3Prm.DigIN26Str(0) = CByte((MBRdRegBuf(J + 12) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN27Str(20) = CByte(MBRdRegBuf(J + 33) And &HFF)
            CnfgInStr3Prm.DigIN28Str(0) = CByte((MBRdRegBuf(J + 33) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN29Str(20) = CByte(MBRdRegBuf(J + 54) And &HFF)
            CnfgInStr3Prm.DigIN30Str(0) = CByte((MBRdRegBuf(J + 54) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN31Str(20) = CByte(MBRdRegBuf(J + 75) And &HFF)
            CnfgInStr3Prm.DigIN32Str(0) = CByte((MBRdRegBuf(J + 75) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN33Str(20) = CByte(MBRdRegBuf(J + 96) And &HFF)
            CnfgInStr3Prm.DigIN34Str(0) = CByte((MBRdRegBuf(J + 96) >> 8) And &HFF)

            CnfgInStr3Prm.DigIN35Str(20) = CByte(MBRdRegBuf(J + 117) And &HFF)
            CnfgInStr3Prm.DigIN36Str(0) = CByte((MBRdRegBuf(J + 117) >> 8) And &HFF)

            RtnVal = 1

            Return RtnVal

        Catch ex As Exception
            ' As in the other functions, the constant DbgMsg keeps the message hidden and the
            ' caller sees only 0.
            If DbgMsg Then MsgBox("InitSetCnfgInStr3Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return (0)
        End Try

    End Function


#End Region 'Functions


#Region "Voids"



#End Region 'Voids

End Class
End Namespace
