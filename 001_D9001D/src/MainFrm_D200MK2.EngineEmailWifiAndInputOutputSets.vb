' Copies configuration blocks between the register buffers MBRdRegBuf/MBWrRegBuf and the form's
' configuration structures. Each block is 128 registers starting at a multiple of 128, with word 0
' a marker that must equal &HAAAA and word 1 a checksum slot. The InitSet* functions unpack
' MBRdRegBuf into a structure, and the InitGet* functions pack a structure back into MBWrRegBuf
' and store a byte-sum checksum in ChckSumBuf. Text fields travel two bytes per register, low byte
' first. Each function returns 1 on success and 0 when the marker is wrong or an exception is
' raised.
Imports System.IO.Ports
Imports System.Threading.Thread

Namespace D9001D
Partial Public Class MainFrm_D200MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled from the block at register 512 by InitSetCnfgIOPrm and packed back to the same
    ''' offsets by InitGetCnfgIOPrm.
    ''' </summary>
    Public CnfgIOPrm As ConfigStrctr.DIOPrmStrctr
    ''' <summary>
    ''' Filled by InitSetCnfgSnd01Prm from the block at register 640, which holds two sensors with
    ''' identical layouts.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr

    ''' <summary>
    ''' Declared without a size; it must already hold at least six elements before an InitGet* call,
    ''' or the store at index 3, 4 or 5 throws and the function returns 0.
    ''' </summary>
    Private ChckSumBuf() As UInt16
#Region "Configuration Sets"
    ''' <summary>
    ''' Packs CnfgEngPrm into the 128-register block starting at 256: 16 DRegParam words, 102
    ''' SRegParam words and 8 BitParam words fill offsets 2..127 exactly.
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        Dim i, k As Integer
        Dim retval As Byte
        Dim ChckSumCalc As UInt16
        Try
            retval = 0
            k = 1 * 256

            'prepare hr buffer
            MBWrRegBuf(k + 0) = CnfgEngPrm.BlockInitMark
            ' The checksum word in the outgoing block is left at 0; the computed sum is kept in
            ' ChckSumBuf(3) instead.
            MBWrRegBuf(k + 1) = 0

            ' The marker is written before this test, so an uninitialised structure still puts its
            ' marker in the buffer but skips the payload and returns 0.
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then
                Return retval
            End If

            For i = 0 To 15
                MBWrRegBuf(k + 2 + i) = CnfgEngPrm.DRegParam(i)
            Next i
            For i = 0 To 101
                MBWrRegBuf(k + 18 + i) = CnfgEngPrm.SRegParam(i)
            Next i

            For i = 0 To 7
                MBWrRegBuf(k + 120 + i) = CnfgEngPrm.BitParam(i)
            Next i

            ' Adds the low and high byte of each register from offset 2 to 127, so 0x1234 adds
            ' 0x34 + 0x12 = 70; the largest total, 126 × 510 = 64260, still fits a UInt16.
            ChckSumCalc = 0
            For i = 2 To 127
                ChckSumCalc += (MBWrRegBuf(k + i) And &HFF) + CType(CType(MBWrRegBuf(k + i), UInt16) >> 8, UInt16)
            Next

            ChckSumBuf(3) = ChckSumCalc
            retval = 1
            Return retval

        Catch ex As Exception
            ' The constant condition keeps the message box from showing, so a failure is visible
            ' to callers only as the return value 0.
            If (0) Then MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the 128-register block at 384 into CnfgExtrPrm; InitGetCnfgExtrPrm writes the same
    ''' offsets in reverse.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        Dim i, k As Integer
        Dim retval As Byte
        Try
            retval = 0
            k = 3 * 128

            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(k + 0)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(k + 1)

            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
                Return retval
            End If

            For i = 0 To 7
                ' Each 32-bit value spans two registers, high word first: high 1 and low 2 give 1
                ' × 65536 + 2 = 65538, using offsets 2..17.
                CnfgExtrPrm.DRegParam(i) = (MBRdRegBuf(k + 2 + i * 2) * 65536UI + MBRdRegBuf(k + 3 + i * 2))
            Next i

            For i = 0 To 59
                CnfgExtrPrm.SRegParam(i) = MBRdRegBuf(k + 18 + i)
            Next i

            ' Each address pair occupies 21 registers (42 bytes): the "a" part takes bytes 0..20
            ' and the "b" part bytes 21..41, so the "b" array starts at index 1 here and index 0
            ' is filled from the shared boundary register afterwards.
            For i = 0 To 9
                CnfgExtrPrm.EMailAddress2a(2 * i) = CUShort((MBRdRegBuf(k + 78 + i)) And &HFF)
                CnfgExtrPrm.EMailAddress2a(2 * i + 1) = CUShort(((MBRdRegBuf(k + 78 + i)) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress2b(2 * i + 1) = CUShort((MBRdRegBuf(k + 89 + i)) And &HFF)
                CnfgExtrPrm.EMailAddress2b(2 * i + 2) = CUShort(((MBRdRegBuf(k + 89 + i)) >> 8) And &HFF)

                CnfgExtrPrm.EMailAddress3a(2 * i) = CUShort((MBRdRegBuf(k + 99 + i)) And &HFF)
                CnfgExtrPrm.EMailAddress3a(2 * i + 1) = CUShort(((MBRdRegBuf(k + 99 + i)) >> 8) And &HFF)
                CnfgExtrPrm.EMailAddress3b(2 * i + 1) = CUShort((MBRdRegBuf(k + 110 + i)) And &HFF)
                CnfgExtrPrm.EMailAddress3b(2 * i + 2) = CUShort(((MBRdRegBuf(k + 110 + i)) >> 8) And &HFF)
            Next

            ' Offset 88 (and 109 below) holds the last byte of the "a" part in its low half and
            ' the first byte of the "b" part in its high half.
            CnfgExtrPrm.EMailAddress2a(20) = CUShort((MBRdRegBuf(k + 88)) And &HFF)
            CnfgExtrPrm.EMailAddress2b(0) = CUShort(((MBRdRegBuf(k + 88)) >> 8) And &HFF)

            CnfgExtrPrm.EMailAddress3a(20) = CUShort((MBRdRegBuf(k + 109)) And &HFF)
            CnfgExtrPrm.EMailAddress3b(0) = CUShort(((MBRdRegBuf(k + 109)) >> 8) And &HFF)

            ' SSID bytes come from offsets 2..9 and password bytes from 10..17, the same registers
            ' already decoded into DRegParam above, so both views are filled from the same data.
            For i = 0 To 7
                CnfgExtrPrm.WifiSSID(2 * i) = CUShort((MBRdRegBuf(k + 2 + i)) And &HFF)
                CnfgExtrPrm.WifiSSID(2 * i + 1) = CUShort(((MBRdRegBuf(k + 2 + i)) >> 8) And &HFF)
                CnfgExtrPrm.WifiPassword(2 * i) = CUShort((MBRdRegBuf(k + 8 + 2 + i)) And &HFF)
                CnfgExtrPrm.WifiPassword(2 * i + 1) = CUShort(((MBRdRegBuf(k + 8 + 2 + i)) >> 8) And &HFF)
            Next

            For i = 0 To 7
                CnfgExtrPrm.BitParam(i) = MBRdRegBuf(k + 120 + i)
            Next i

            retval = 1
            Return retval

        Catch ex As Exception
            If (0) Then MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgExtrPrm into the block at 384 and stores its byte-sum checksum in ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        Dim i, k As Integer
        Dim retval As Byte
        Dim ChckSumCalc As UInt16
        Try
            retval = 0
            k = 3 * 128

            'prepare hr buffer
            MBWrRegBuf(k + 0) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(k + 1) = 0

            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
                Return retval
            End If

            For i = 0 To 7
                ' Splits each 32-bit value back into high and low words, e.g. 65538 becomes 1 at
                ' offset 2 + 2i and 2 at offset 3 + 2i.
                MBWrRegBuf(k + 2 + i * 2) = CUShort((CnfgExtrPrm.DRegParam(i) >> 16) And &HFFFF)
                MBWrRegBuf(k + 3 + i * 2) = CUShort(CnfgExtrPrm.DRegParam(i) And &HFFFF)
            Next i

            For i = 0 To 59
                MBWrRegBuf(k + 18 + i) = CnfgExtrPrm.SRegParam(i)
            Next i

            For i = 0 To 9
                MBWrRegBuf(k + 78 + i) = CUShort(CnfgExtrPrm.EMailAddress2a(2 * i) And &HFF)
                ' Even-index bytes go to the low half and odd-index bytes to the high half: bytes
                ' 0x41 and 0x42 pack to 0x4241.
                MBWrRegBuf(k + 78 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2a(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(k + 89 + i) = CUShort(CnfgExtrPrm.EMailAddress2b(2 * i + 1) And &HFF)
                MBWrRegBuf(k + 89 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2b(2 * i + 2)) << 8) And &HFF00)

                MBWrRegBuf(k + 99 + i) = CUShort(CnfgExtrPrm.EMailAddress3a(2 * i) And &HFF)
                MBWrRegBuf(k + 99 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3a(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(k + 110 + i) = CUShort(CnfgExtrPrm.EMailAddress3b(2 * i + 1) And &HFF)
                MBWrRegBuf(k + 110 + i) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3b(2 * i + 2)) << 8) And &HFF00)
            Next

            ' Joins the last "a" byte and the first "b" byte into the shared boundary registers,
            ' matching the split done in InitSetCnfgExtrPrm.
            MBWrRegBuf(k + 88) = CUShort(CnfgExtrPrm.EMailAddress2a(20) And &HFF)
            MBWrRegBuf(k + 88) += CUShort((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00)
            MBWrRegBuf(k + 109) = CUShort(CnfgExtrPrm.EMailAddress3a(20) And &HFF)
            MBWrRegBuf(k + 109) += CUShort((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00)

            For i = 0 To 7
                MBWrRegBuf(k + 120 + i) = CnfgExtrPrm.BitParam(i)
            Next i

            ' Runs after the DRegParam loop and writes the same offsets 2..17, so the SSID and
            ' password bytes are what remain in those registers and enter the checksum.
            For i = 0 To 7
                MBWrRegBuf(k + 2 + i) = CUShort(CnfgExtrPrm.WifiSSID(2 * i) And &HFF)
                MBWrRegBuf(k + 2 + i) += CUShort((CUShort(CnfgExtrPrm.WifiSSID(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(k + 8 + 2 + i) = CUShort(CnfgExtrPrm.WifiPassword(2 * i) And &HFF)
                MBWrRegBuf(k + 8 + 2 + i) += CUShort((CUShort(CnfgExtrPrm.WifiPassword(2 * i + 1)) << 8) And &HFF00)
            Next

            ChckSumCalc = 0
            For i = 2 To 127
                ChckSumCalc += (MBWrRegBuf(k + i) And &HFF) + CType(CType(MBWrRegBuf(k + i), UInt16) >> 8, UInt16)
            Next

            ChckSumBuf(4) = ChckSumCalc
            retval = 1
            Return retval

        Catch ex As Exception
            If (0) Then MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the block at 512: 44 input words at 2..45, 40 output words at 46..85, 8 LED words at
    ''' 86..93, a 42-byte address at 94..114 and 16 APN bytes at 115..122.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        Dim i, k As Integer
        Dim retval As Byte
        Try
            retval = 0
            k = 4 * 128

            CnfgIOPrm.BlockInitMark = MBRdRegBuf(k + 0)
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(k + 1)

            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                Return retval
            End If

            For i = 0 To 43
                CnfgIOPrm.DigINParam(i) = MBRdRegBuf(k + 2 + i)
            Next

            For i = 0 To 39
                CnfgIOPrm.DigOUTParam(i) = MBRdRegBuf(k + 46 + i)
            Next

            For i = 0 To 7
                CnfgIOPrm.LEDParam(i) = MBRdRegBuf(k + 86 + i)
            Next

            For i = 0 To 9
                CnfgIOPrm.EMailAddress1a(2 * i) = CUShort((MBRdRegBuf(k + 94 + i)) And &HFF)
                CnfgIOPrm.EMailAddress1a(2 * i + 1) = CUShort(((MBRdRegBuf(k + 94 + i)) >> 8) And &HFF)
                CnfgIOPrm.EMailAddress1b(2 * i + 1) = CUShort((MBRdRegBuf(k + 105 + i)) And &HFF)
                CnfgIOPrm.EMailAddress1b(2 * i + 2) = CUShort(((MBRdRegBuf(k + 105 + i)) >> 8) And &HFF)
            Next
            ' Offset 104 is the boundary register between the two address halves, split the same
            ' way as in the extra-parameter block.
            CnfgIOPrm.EMailAddress1a(20) = CUShort((MBRdRegBuf(k + 104)) And &HFF)
            CnfgIOPrm.EMailAddress1b(0) = CUShort(((MBRdRegBuf(k + 104)) >> 8) And &HFF)

            ' Eight registers give sixteen bytes; offsets 123..127 of this block are not read.
            For i = 0 To 7 '0..15
                CnfgIOPrm.APNNameExtn(2 * i) = CUShort((MBRdRegBuf(k + 115 + i)) And &HFF)
                CnfgIOPrm.APNNameExtn(2 * i + 1) = CUShort(((MBRdRegBuf(k + 115 + i)) >> 8) And &HFF)
            Next


            retval = 1
            Return retval

        Catch ex As Exception
            If (0) Then MsgBox("InitSetCnfgIOPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgIOPrm back into the block at 512 and stores the checksum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte

        Dim i, k As Integer
        Dim retval As Byte
        Dim ChckSumCalc As UInt16
        Try
            retval = 0
            k = 4 * 128

            'prepare hr buffer
            MBWrRegBuf(k + 0) = CnfgIOPrm.BlockInitMark
            MBWrRegBuf(k + 1) = 0

            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                Return retval
            End If

            For i = 0 To 43
                MBWrRegBuf(k + 2 + i) = CnfgIOPrm.DigINParam(i)
            Next

            For i = 0 To 39
                MBWrRegBuf(k + 46 + i) = CnfgIOPrm.DigOUTParam(i)
            Next

            For i = 0 To 7
                MBWrRegBuf(k + 86 + i) = CnfgIOPrm.LEDParam(i)
            Next

            For i = 0 To 9
                MBWrRegBuf(k + 94 + i) = CUShort(CnfgIOPrm.EMailAddress1a(2 * i) And &HFF)
                MBWrRegBuf(k + 94 + i) += CUShort((CUShort(CnfgIOPrm.EMailAddress1a(2 * i + 1)) << 8) And &HFF00)
                MBWrRegBuf(k + 105 + i) = CUShort(CnfgIOPrm.EMailAddress1b(2 * i + 1) And &HFF)
                MBWrRegBuf(k + 105 + i) += CUShort((CUShort(CnfgIOPrm.EMailAddress1b(2 * i + 2)) << 8) And &HFF00)
            Next
            MBWrRegBuf(k + 104) = CUShort(CnfgIOPrm.EMailAddress1a(20) And &HFF)
            MBWrRegBuf(k + 104) += CUShort((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00)

            For i = 0 To 7 '0..15
                MBWrRegBuf(k + 115 + i) = CUShort(CnfgIOPrm.APNNameExtn(2 * i) And &HFF)
                MBWrRegBuf(k + 115 + i) += CUShort((CUShort(CnfgIOPrm.APNNameExtn(2 * i + 1)) << 8) And &HFF00)
            Next

            ChckSumCalc = 0
            ' The sum also covers offsets 123..127, which this function does not write, so
            ' whatever MBWrRegBuf already holds there is included.
            For i = 2 To 127
                ChckSumCalc += (MBWrRegBuf(k + i) And &HFF) + CType(CType(MBWrRegBuf(k + i), UInt16) >> 8, UInt16)
            Next

            ChckSumBuf(5) = ChckSumCalc
            retval = 1
            Return retval

        Catch ex As Exception
            If (0) Then MsgBox("InitGetCnfgIOPrm() : --->" & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the block at 640 into two sensor descriptions of 63 registers each: type, four
    ''' limits, a 32-entry table, a 16-byte name and two 18-byte alarm texts.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte
        Dim i, k As Integer
        Dim retval As Byte
        Try
            retval = 0
            k = 5 * 128

            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(k + 0)
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(k + 1)

            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                Return retval
            End If

            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(k + 2)
            ' GetBytes followed by ToInt16 at index 0 reads the low two bytes as a signed value,
            ' so on a little-endian machine a register holding 65535 becomes -1.
            CnfgSnd01Prm.Snd0LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 3)), 0)
            CnfgSnd01Prm.Snd0LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 4)), 0)
            CnfgSnd01Prm.Snd0HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 5)), 0)
            CnfgSnd01Prm.Snd0HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 6)), 0)
            ' Table entries sit at offsets 7..38 and are converted to signed values in the same
            ' way as the limits.
            For i = 0 To 31
                CnfgSnd01Prm.Snd0Table(i) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 7 + i)), 0)
            Next
            For i = 0 To 7
                CnfgSnd01Prm.Snd0NameStr(2 * i) = CUShort((MBRdRegBuf(k + 39 + i)) And &HFF)
                CnfgSnd01Prm.Snd0NameStr(2 * i + 1) = CUShort(((MBRdRegBuf(k + 39 + i)) >> 8) And &HFF)
            Next
            For i = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * i) = CUShort((MBRdRegBuf(k + 47 + i)) And &HFF)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * i + 1) = CUShort(((MBRdRegBuf(k + 47 + i)) >> 8) And &HFF)
            Next
            For i = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * i) = CUShort((MBRdRegBuf(k + 56 + i)) And &HFF)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * i + 1) = CUShort(((MBRdRegBuf(k + 56 + i)) >> 8) And &HFF)
            Next

            ' The second sensor repeats the first layout shifted by 63 registers, starting at
            ' offset 65.
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(k + 65)
            CnfgSnd01Prm.Snd1LowAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 66)), 0)
            CnfgSnd01Prm.Snd1LowWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 67)), 0)
            CnfgSnd01Prm.Snd1HighAlrmLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 68)), 0)
            CnfgSnd01Prm.Snd1HighWarnLim = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 69)), 0)
            For i = 0 To 31
                CnfgSnd01Prm.Snd1Table(i) = System.BitConverter.ToInt16(System.BitConverter.GetBytes(MBRdRegBuf(k + 70 + i)), 0)
            Next
            For i = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * i) = CUShort((MBRdRegBuf(k + 102 + i)) And &HFF)
                CnfgSnd01Prm.Snd1NameStr(2 * i + 1) = CUShort(((MBRdRegBuf(k + 102 + i)) >> 8) And &HFF)
            Next
            For i = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * i) = CUShort((MBRdRegBuf(k + 110 + i)) And &HFF)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * i + 1) = CUShort(((MBRdRegBuf(k + 110 + i)) >> 8) And &HFF)
            Next
            ' The last alarm text covers offsets 119..127, so the two sensors fill offsets 2..127
            ' of the block with no gap.
            For i = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * i) = CUShort((MBRdRegBuf(k + 119 + i)) And &HFF)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * i + 1) = CUShort(((MBRdRegBuf(k + 119 + i)) >> 8) And &HFF)
            Next

            retval = 1
            Return retval

        Catch ex As Exception
            If (0) Then MsgBox("InitSetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

#End Region

End Class
End Namespace
