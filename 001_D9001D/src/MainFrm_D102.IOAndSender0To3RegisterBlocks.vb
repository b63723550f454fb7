' Converts three 128-register configuration blocks between a flat register image and typed
' structures: the I/O block at register 512, soundings 0 and 1 at 640, and soundings 2 and 3 at
' 768. Each InitSet function unpacks MBVariable.MBRdRegBuf into its structure, and the matching
' InitGet packs that structure back into MBVariable.MBWrRegBuf at the same offsets, so both halves
' of a pair must change together when the layout changes. Both halves stop early unless the
' structure's block mark equals 43690. After packing, each InitGet stores a byte-sum of the
' block's offsets 2 to 127 in ChckSumBuf. Every function returns 1 on success and 0 on an unmarked
' block or on any exception.
Imports System.Math
Imports System.Drawing.Drawing2D
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports System.Drawing
Imports System.Security.AccessControl
Imports System.Management
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Xml.XPath


Namespace D9001D
Partial Public Class MainFrm_D102
    Inherits System.Windows.Forms.Form

#Region "Declaration"
    ''' <summary>
    ''' Decoded copy of the register block at 640 holding soundings 0 and 1; InitSetCnfgSnd01Prm
    ''' fills it and InitGetCnfgSnd01Prm writes it back.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Decoded copy of the register block at 768 holding soundings 2 and 3; InitSetCnfgSnd23Prm
    ''' fills it and InitGetCnfgSnd23Prm writes it back.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
#End Region

    ''' <summary>
    ''' Unpacks the I/O block at register 512 from the read buffer into CnfgIOPrm. Returns 1 when
    ''' the whole block is decoded, and 0 when the mark is missing or a read throws.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte

        Dim j As Integer
        Dim i As Integer

        Try
            ' Set to 0 first so that an early Exit Function reports failure.
            InitSetCnfgIOPrm = 0

            ' Block Initialisation Mark
            i = 512
            ' The mark and checksum are copied before the check, so CnfgIOPrm keeps them even when
            ' the rest of the block is skipped.
            CnfgIOPrm.BlockInitMark = MBVariable.MBRdRegBuf(i + 0)

            ' Block Check Sum
            CnfgIOPrm.BlockChckSum = MBVariable.MBRdRegBuf(i + 1)

            ' Verify if Initialisation is already done
            If Not (CnfgIOPrm.BlockInitMark = 43690) Then
                ' With a missing mark, the remaining fields keep whatever values they held before,
                ' and the result stays 0.
                Exit Function
            End If

            ' Configure Digital-In -                         Relative Address    -----
            For j = 0 To 43
                ' Offsets 2 to 45 map one to one onto the 44 digital-in parameters.
                CnfgIOPrm.DigINParam(j) = MBVariable.MBRdRegBuf(i + 2 + j)
            Next

            ' Configure Digital-Out -                        Relative Address    -----
            For j = 0 To 39
                ' Offsets 46 to 85, directly after the digital-in range.
                CnfgIOPrm.DigOUTParam(j) = MBVariable.MBRdRegBuf(i + 46 + j)
            Next

            ' Configure LED -                                Relative Address    -----
            For j = 0 To 7
                ' Offsets 86 to 93, directly after the digital-out range.
                CnfgIOPrm.LEDParam(j) = MBVariable.MBRdRegBuf(i + 86 + j)
            Next

            ' E-Mail Address-1a -                            Relative Address    -----
            For j = 0 To 9
                ' Each register carries two characters, low byte first: a register of 16961 (66 *
                ' 256 + 65) gives 65 at index 2j and 66 at index 2j + 1. Offsets 94 to 103 fill
                ' bytes 0 to 19 of the first address.
                CnfgIOPrm.EMailAddress1a(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 94 + j) And &HFF)
                CnfgIOPrm.EMailAddress1a(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 94 + j) >> 8))

                ' The second address is filled from index 1, because its byte 0 shares register
                ' 104 with the last byte of the first address. Offsets 105 to 114 fill its bytes 1
                ' to 20.
                CnfgIOPrm.EMailAddress1b(2 * j + 1) = CByte(MBVariable.MBRdRegBuf(i + 105 + j) And &HFF)
                CnfgIOPrm.EMailAddress1b(2 * j + 2) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 105 + j) >> 8))
            Next
            ' Offset 104 straddles both fields: its low byte ends the first address at index 20,
            ' and its high byte begins the second at index 0. This packs the two 21-byte fields
            ' into 21 registers without a gap.
            CnfgIOPrm.EMailAddress1a(20) = CByte(MBVariable.MBRdRegBuf(i + 104) And &HFF)
            CnfgIOPrm.EMailAddress1b(0) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 104) >> 8))

            ' APN Name Extension-1 -                         Relative Address    -----
            For j = 0 To 7
                ' Eight registers at offsets 115 to 122 give 16 bytes; offsets 123 to 127 of the
                ' block are not read.
                CnfgIOPrm.APNNameExtn(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 115 + j) And &HFF)
                CnfgIOPrm.APNNameExtn(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 115 + j) >> 8))
            Next


            ' Reached only after every field has been filled.
            InitSetCnfgIOPrm = 1
        Catch ex As Exception
            Dim BlnDummyLocal As Boolean = False
            If BlnDummyLocal = True Then MsgBox("InitSetCnfgIOPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception, such as an index past the end of a buffer or array, ends the function
            ' with 0.
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgIOPrm into the write buffer at the same offsets InitSetCnfgIOPrm reads, then
    ''' records the block's byte-sum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte

        Dim ChckSumName As UInt16
        Dim j As Integer
        Dim i As Integer

        Try
            InitGetCnfgIOPrm = 0

            ' Block Initialisation Mark
            i = 512
            ' The mark is written even when it is wrong, and register 513 is cleared, before the
            ' check decides whether the rest is written.
            MBVariable.MBWrRegBuf(i + 0) = CnfgIOPrm.BlockInitMark

            ' Block Check Sum
            MBVariable.MBWrRegBuf(i + 1) = 0

            ' Verify if Initialisation is already done
            If Not (CnfgIOPrm.BlockInitMark = 43690) Then
                ' An unmarked structure leaves the data registers and ChckSumBuf(5) untouched and
                ' returns 0.
                Exit Function
            End If

            ' Configure Digital-In -                         Relative Address     -----  
            For j = 0 To 43
                MBVariable.MBWrRegBuf(i + 2 + j) = CnfgIOPrm.DigINParam(j)
            Next

            ' Configure Digital-Out -                        Relative Address     -----
            For j = 0 To 39
                MBVariable.MBWrRegBuf(i + 46 + j) = CnfgIOPrm.DigOUTParam(j)
            Next

            ' Configure LED -                                Relative Address     -----
            For j = 0 To 7
                MBVariable.MBWrRegBuf(i + 86 + j) = CnfgIOPrm.LEDParam(j)
            Next

            ' E-Mail Address-1a -                            Relative Address     -----
            For j = 0 To 9
                ' Low byte from the even index, high byte from the odd one, the reverse of the
                ' split on the read side: bytes 65 and 66 give 65 + 16896 = 16961.
                MBVariable.MBWrRegBuf(i + 94 + j) = CUInt(CnfgIOPrm.EMailAddress1a(2 * j) And &HFF)
                MBVariable.MBWrRegBuf(i + 94 + j) += CUInt((CUShort(CnfgIOPrm.EMailAddress1a(2 * j + 1)) << 8) And &HFF00)

                ' Uses indices 1 to 20 of the second address, matching the one-byte shift used
                ' when reading.
                MBVariable.MBWrRegBuf(i + 105 + j) = CUInt(CnfgIOPrm.EMailAddress1b(2 * j + 1) And &HFF)
                MBVariable.MBWrRegBuf(i + 105 + j) += CUInt((CUShort(CnfgIOPrm.EMailAddress1b(2 * j + 2)) << 8) And &HFF00)
            Next
            ' Rebuilds the shared register from the last byte of the first address and the first
            ' byte of the second.
            MBVariable.MBWrRegBuf(i + 104) = CUInt(CnfgIOPrm.EMailAddress1a(20) And &HFF)
            MBVariable.MBWrRegBuf(i + 104) += CUInt((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00)

            ' APN Name Extension-1 -                         Relative Address     -----
            For j = 0 To 7
                ' The sixteen APN bytes go to offsets 115 to 122, two per register.
                MBVariable.MBWrRegBuf(i + 115 + j) = CUInt(CnfgIOPrm.APNNameExtn(2 * j) And &HFF)
                MBVariable.MBWrRegBuf(i + 115 + j) += CUInt((CUShort(CnfgIOPrm.APNNameExtn(2 * j + 1)) << 8) And &HFF00)
            Next

            ' Block Check Sum
            ChckSumName = 0
            ' Sums the low and high byte of each of the 126 registers at offsets 2 to 127, leaving
            ' out the mark and the checksum slot. Offsets 123 to 127 are not written in this
            ' function, so their current buffer contents count toward the sum. If each register
            ' holds a 16-bit value, the largest sum is 126 * 2 * 255 = 64260, which fits in
            ' UInt16.
            For j = 2 To 127
                ChckSumName += MBVariable.MBWrRegBuf(i + j) And &HFF
                ChckSumName += (MBVariable.MBWrRegBuf(i + j) >> 8)
            Next
            ' The sum goes to ChckSumBuf rather than to register 513, which stays 0 here.
            ChckSumBuf(5) = ChckSumName

            InitGetCnfgIOPrm = 1
        Catch ex As Exception
            Dim BlnDummyLocal As Boolean = False
            If BlnDummyLocal = True Then MsgBox("InitGetCnfgIOPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' Any exception returns 0, but registers already written before it keep their new
            ' values.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks the block at register 640 into CnfgSnd01Prm. Sounding 0 occupies offsets 2 to 64,
    ''' and sounding 1 uses the same layout shifted by 63, at offsets 65 to 127.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte

        Dim j As Integer
        Dim i As Integer

        Try
            InitSetCnfgSnd01Prm = 0

            ' Block Initialisation Mark
            i = 640
            ' Mark and checksum are stored before the check, as in the I/O block.
            CnfgSnd01Prm.BlockInitMark = MBVariable.MBRdRegBuf(i + 0)

            ' Block Check Sum
            CnfgSnd01Prm.BlockChckSum = MBVariable.MBRdRegBuf(i + 1)

            ' Verify if Initialisation is already done
            If Not (CnfgSnd01Prm.BlockInitMark = 43690) Then
                ' Without the mark, the sounding fields are left as they were and 0 is returned.
                Exit Function
            End If

            ' Configure Soundings -                        Relative Address    -----
            ' Sounding-0
            CnfgSnd01Prm.Snd0TypParam = MBVariable.MBRdRegBuf(i + 2)
            ' The limits and the table are signed: a register above 32767 reads as a negative value.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBVariable.MBRdRegBuf(i + 3) Xor &H8000) - &H8000)
            ' Traced: a register of 65535 gives 65535 Xor 32768 = 32767, and 32767 - 32768 = -1. A
            ' register of 100 gives 32868 - 32768 = 100.
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBVariable.MBRdRegBuf(i + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBVariable.MBRdRegBuf(i + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBVariable.MBRdRegBuf(i + 6) Xor &H8000) - &H8000)
            For j = 0 To 31
                ' Thirty-two signed table entries at offsets 7 to 38.
                CnfgSnd01Prm.Snd0Table(j) = CShort((MBVariable.MBRdRegBuf(i + 7 + j) Xor &H8000) - &H8000)
            Next
            For j = 0 To 7
                ' The name takes eight registers (16 characters), low byte first, at offsets 39 to
                ' 46.
                CnfgSnd01Prm.Snd0NameStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 39 + j) And &HFF)
                CnfgSnd01Prm.Snd0NameStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 39 + j) >> 8))
            Next
            For j = 0 To 8
                ' Each alarm text takes nine registers (18 characters): the low alarm at offsets
                ' 47 to 55 and the high alarm at 56 to 64.
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 47 + j) And &HFF)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 47 + j) >> 8))
            Next
            For j = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 56 + j) And &HFF)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 56 + j) >> 8))
            Next

            ' Sounding-1
            CnfgSnd01Prm.Snd1TypParam = MBVariable.MBRdRegBuf(i + 65)
            ' Sounding 1 repeats sounding 0's layout with every offset raised by 63, ending at
            ' offset 127, the last register of the block.
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBVariable.MBRdRegBuf(i + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBVariable.MBRdRegBuf(i + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBVariable.MBRdRegBuf(i + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBVariable.MBRdRegBuf(i + 69) Xor &H8000) - &H8000)
            For j = 0 To 31
                CnfgSnd01Prm.Snd1Table(j) = CShort((MBVariable.MBRdRegBuf(i + 70 + j) Xor &H8000) - &H8000)
            Next
            For j = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 102 + j) And &HFF)
                CnfgSnd01Prm.Snd1NameStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 102 + j) >> 8))
            Next
            For j = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 110 + j) And &HFF)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 110 + j) >> 8))
            Next
            For j = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 119 + j) And &HFF)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 119 + j) >> 8))
            Next

            ' Reached only after both soundings are filled.
            InitSetCnfgSnd01Prm = 1
        Catch ex As Exception
            Dim BlnDummyLocal As Boolean = False
            If BlnDummyLocal = True Then MsgBox("InitSetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSnd01Prm into the write buffer at the offsets InitSetCnfgSnd01Prm reads, then
    ''' stores the block's byte-sum in ChckSumBuf(6).
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte

        Dim ChckSumName As UInt16
        Dim j As Integer
        Dim i As Integer

        Try
            InitGetCnfgSnd01Prm = 0

            ' Block Initialisation Mark
            i = 640
            ' As in the I/O block, the mark and a zero checksum register are written before the
            ' mark check.
            MBVariable.MBWrRegBuf(i + 0) = CnfgSnd01Prm.BlockInitMark

            ' Block Check Sum
            MBVariable.MBWrRegBuf(i + 1) = 0

            ' Verify if Initialisation is already done
            If Not (CnfgSnd01Prm.BlockInitMark = 43690) Then
                ' Returns 0 with the data registers and ChckSumBuf(6) left unchanged.
                Exit Function
            End If

            ' Configure Soundings -                        Relative Address     -----
            ' Sounding-0
            MBVariable.MBWrRegBuf(i + 2) = CnfgSnd01Prm.Snd0TypParam
            ' Widening the Short to Integer keeps its sign, and And &HFFFF then keeps the low 16
            ' bits. So -1 is written as 65535, which InitSetCnfgSnd01Prm turns back into -1.
            MBVariable.MBWrRegBuf(i + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
            For j = 0 To 31
                MBVariable.MBWrRegBuf(i + 7 + j) = CUShort(CnfgSnd01Prm.Snd0Table(j) And &HFFFF)
            Next
            For j = 0 To 7
                ' The odd-index byte goes in the high byte, then the even-index byte is added as
                ' the low byte. With 66 at 2j + 1 and 65 at 2j, the register becomes 16896 + 65 =
                ' 16961.
                MBVariable.MBWrRegBuf(i + 39 + j) = (CInt(CnfgSnd01Prm.Snd0NameStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 39 + j) += CnfgSnd01Prm.Snd0NameStr(2 * j)
            Next
            For j = 0 To 8
                MBVariable.MBWrRegBuf(i + 47 + j) = (CInt(CnfgSnd01Prm.Snd0LowAlrmStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 47 + j) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * j)
            Next
            For j = 0 To 8
                MBVariable.MBWrRegBuf(i + 56 + j) = (CInt(CnfgSnd01Prm.Snd0HighAlrmStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 56 + j) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * j)
            Next

            ' Sounding-1
            MBVariable.MBWrRegBuf(i + 65) = CnfgSnd01Prm.Snd1TypParam
            ' Sounding 1 at offsets 65 to 127, mirroring the read side.
            MBVariable.MBWrRegBuf(i + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
            For j = 0 To 31
                MBVariable.MBWrRegBuf(i + 70 + j) = CUShort(CnfgSnd01Prm.Snd1Table(j) And &HFFFF)
            Next
            For j = 0 To 7
                MBVariable.MBWrRegBuf(i + 102 + j) = (CInt(CnfgSnd01Prm.Snd1NameStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 102 + j) += CnfgSnd01Prm.Snd1NameStr(2 * j)
            Next
            For j = 0 To 8
                MBVariable.MBWrRegBuf(i + 110 + j) = (CInt(CnfgSnd01Prm.Snd1LowAlrmStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 110 + j) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * j)
            Next
            For j = 0 To 8
                MBVariable.MBWrRegBuf(i + 119 + j) = (CInt(CnfgSnd01Prm.Snd1HighAlrmStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 119 + j) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * j)
            Next

            ' Block Check Sum
            ChckSumName = 0
            ' Every register from offset 2 to 127 is written above, so the sum covers only this
            ' structure's data. If each register holds a 16-bit value, two bytes per register over
            ' 126 registers give at most 64260, within UInt16.
            For j = 2 To 127
                ChckSumName += MBVariable.MBWrRegBuf(i + j) And &HFF
                ChckSumName += (MBVariable.MBWrRegBuf(i + j) >> 8)
            Next
            ' Slot 6 belongs to this block; the I/O block uses slot 5, and soundings 2 and 3 use
            ' slot 7.
            ChckSumBuf(6) = ChckSumName

            InitGetCnfgSnd01Prm = 1
        Catch ex As Exception
            Dim BlnDummyLocal As Boolean = False
            If BlnDummyLocal = True Then MsgBox("InitGetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Applies the decoding of InitSetCnfgSnd01Prm to the block at register 768 for soundings 2 and
    ''' 3, storing the result in CnfgSnd23Prm. The two functions must keep identical offsets.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte

        Dim j As Integer
        Dim i As Integer

        Try
            InitSetCnfgSnd23Prm = 0

            ' Block Initialisation Mark
            i = 768
            CnfgSnd23Prm.BlockInitMark = MBVariable.MBRdRegBuf(i + 0)

            ' Block Check Sum
            CnfgSnd23Prm.BlockChckSum = MBVariable.MBRdRegBuf(i + 1)

            ' Verify if Initialisation is already done
            If Not (CnfgSnd23Prm.BlockInitMark = 43690) Then
                ' For an unmarked block, the fields stay unchanged and the result is 0.
                Exit Function
            End If

            ' Configure Soundings -                        Relative Address    -----
            ' Sounding-2
            CnfgSnd23Prm.Snd2TypParam = MBVariable.MBRdRegBuf(i + 2)
            ' Signed conversion as for soundings 0 and 1: a register of 32768 becomes 0 - 32768 =
            ' -32768, the lowest possible limit.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBVariable.MBRdRegBuf(i + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBVariable.MBRdRegBuf(i + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBVariable.MBRdRegBuf(i + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBVariable.MBRdRegBuf(i + 6) Xor &H8000) - &H8000)
            For j = 0 To 31
                CnfgSnd23Prm.Snd2Table(j) = CShort((MBVariable.MBRdRegBuf(i + 7 + j) Xor &H8000) - &H8000)
            Next
            For j = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 39 + j) And &HFF)
                CnfgSnd23Prm.Snd2NameStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 39 + j) >> 8))
            Next
            For j = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 47 + j) And &HFF)
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 47 + j) >> 8))
            Next
            For j = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 56 + j) And &HFF)
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 56 + j) >> 8))
            Next

            ' Sounding-3
            CnfgSnd23Prm.Snd3TypParam = MBVariable.MBRdRegBuf(i + 65)
            ' Sounding 3 sits at offsets 65 to 127, 63 above sounding 2.
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBVariable.MBRdRegBuf(i + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBVariable.MBRdRegBuf(i + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBVariable.MBRdRegBuf(i + 68) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBVariable.MBRdRegBuf(i + 69) Xor &H8000) - &H8000)
            For j = 0 To 31
                CnfgSnd23Prm.Snd3Table(j) = CShort((MBVariable.MBRdRegBuf(i + 70 + j) Xor &H8000) - &H8000)
            Next
            For j = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 102 + j) And &HFF)
                CnfgSnd23Prm.Snd3NameStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 102 + j) >> 8))
            Next
            For j = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 110 + j) And &HFF)
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 110 + j) >> 8))
            Next
            For j = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * j) = CByte(MBVariable.MBRdRegBuf(i + 119 + j) And &HFF)
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * j + 1) = CByte(&HFF And (MBVariable.MBRdRegBuf(i + 119 + j) >> 8))
            Next

            ' Reached only when both soundings are decoded.
            InitSetCnfgSnd23Prm = 1
        Catch ex As Exception
            Dim BlnDummyLocal As Boolean = False
            If BlnDummyLocal = True Then MsgBox("InitSetCnfgSnd23Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Writes CnfgSnd23Prm to registers 768 to 895 with the layout used for soundings 0 and 1,
    ''' putting the byte-sum in ChckSumBuf(7).
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte

        Dim ChckSumName As UInt16
        Dim j As Integer
        Dim i As Integer

        Try
            InitGetCnfgSnd23Prm = 0

            ' Block Initialisation Mark
            i = 768
            ' The mark and a zeroed checksum register are written even for an unmarked structure.
            MBVariable.MBWrRegBuf(i + 0) = CnfgSnd23Prm.BlockInitMark

            ' Block Check Sum
            MBVariable.MBWrRegBuf(i + 1) = 0

            ' Verify if Initialisation is already done
            If Not (CnfgSnd23Prm.BlockInitMark = 43690) Then
                Exit Function
            End If

            ' Configure Soundings -                        Relative Address     -----
            ' Sounding-2
            MBVariable.MBWrRegBuf(i + 2) = CnfgSnd23Prm.Snd2TypParam
            ' The signed limits are written as their 16-bit two's-complement form, so -32768
            ' becomes 32768.
            MBVariable.MBWrRegBuf(i + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
            For j = 0 To 31
                MBVariable.MBWrRegBuf(i + 7 + j) = CUShort(CnfgSnd23Prm.Snd2Table(j) And &HFFFF)
            Next
            For j = 0 To 7
                ' Characters are packed two per register, with the odd index in the high byte.
                MBVariable.MBWrRegBuf(i + 39 + j) = (CInt(CnfgSnd23Prm.Snd2NameStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 39 + j) += CnfgSnd23Prm.Snd2NameStr(2 * j)
            Next
            For j = 0 To 8
                MBVariable.MBWrRegBuf(i + 47 + j) = (CInt(CnfgSnd23Prm.Snd2LowAlrmStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 47 + j) += CnfgSnd23Prm.Snd2LowAlrmStr(2 * j)
            Next
            For j = 0 To 8
                MBVariable.MBWrRegBuf(i + 56 + j) = (CInt(CnfgSnd23Prm.Snd2HighAlrmStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 56 + j) += CnfgSnd23Prm.Snd2HighAlrmStr(2 * j)
            Next

            ' Sounding-3
            MBVariable.MBWrRegBuf(i + 65) = CnfgSnd23Prm.Snd3TypParam
            MBVariable.MBWrRegBuf(i + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(i + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
            For j = 0 To 31
                MBVariable.MBWrRegBuf(i + 70 + j) = CUShort(CnfgSnd23Prm.Snd3Table(j) And &HFFFF)
            Next
            For j = 0 To 7
                MBVariable.MBWrRegBuf(i + 102 + j) = (CInt(CnfgSnd23Prm.Snd3NameStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 102 + j) += CnfgSnd23Prm.Snd3NameStr(2 * j)
            Next
            For j = 0 To 8
                MBVariable.MBWrRegBuf(i + 110 + j) = (CInt(CnfgSnd23Prm.Snd3LowAlrmStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 110 + j) += CnfgSnd23Prm.Snd3LowAlrmStr(2 * j)
            Next
            For j = 0 To 8
                MBVariable.MBWrRegBuf(i + 119 + j) = (CInt(CnfgSnd23Prm.Snd3HighAlrmStr(2 * j + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(i + 119 + j) += CnfgSnd23Prm.Snd3HighAlrmStr(2 * j)
            Next

            ' Block Check Sum
            ChckSumName = 0
            ' Byte-sum over offsets 2 to 127 of this block, all of which are written above.
            For j = 2 To 127
                ChckSumName += MBVariable.MBWrRegBuf(i + j) And &HFF
                ChckSumName += (MBVariable.MBWrRegBuf(i + j) >> 8)
            Next
            ' Stored in slot 7; register 769 itself stays 0.
            ChckSumBuf(7) = ChckSumName

            InitGetCnfgSnd23Prm = 1
        Catch ex As Exception
            Dim BlnDummyLocal As Boolean = False
            If BlnDummyLocal = True Then MsgBox("InitGetCnfgSnd23Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            ' An exception returns 0 and leaves any registers already written in place.
            Return 0
        End Try
    End Function

End Class
End Namespace
