' Moves configuration blocks between typed structures and two flat buffers of 16-bit registers,
' each block taking 128 words at base 384, 512, 640 or 768. The InitSet functions copy words from
' MBRdRegBuf into a structure, and the InitGet functions pack a structure into MBWrRegBuf. The
' InitGet functions also store a byte-sum checksum in ChckSumBuf rather than in the block. Word 0
' of each block must hold the marker &HAAAA; otherwise only the header is handled and the function
' returns 0. Every function returns 1 on success and 0 on a marker mismatch or any exception.
Imports System.Globalization.DateTimeFormatInfo
Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Math
Imports System.Diagnostics.Process
Imports AquaGauge
Imports ActUtlTypeLib
Imports DK_MultiControls.MCLib
Imports DK_MultiControls.MCLib.MCVals
Imports DK_MultiControls.MCLib.MCSub
Imports DK_MultiControls.MCLib.MCWdgProp
Imports D9001D.UsbLib.MDFrmVals
Imports D9001D.GenLib

Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------
    ' Configuration Paramters
    '------------------------------------------------------------------------------------------------------------------------------------------------------------------------

    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' These structures receive the blocks at 640 and 768 from InitSetCnfgSnd01Prm and
    ''' InitSetCnfgSnd23Prm, and CnfgSnd01Prm is also the source that InitGetCnfgSnd01Prm packs
    ''' back.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr

    ''' <summary>
    ''' Packs CnfgExtrPrm into MBWrRegBuf words 384..511 and records the block checksum in
    ''' ChckSumBuf(4); word 1 of the block is always written as 0.
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        Dim ChkSum As UInt16
        Dim Idx, BaseAdr As Integer
        Dim RetVal As Byte

        Try
            RetVal = 0
            BaseAdr = 384
            MBVariable.MBWrRegBuf(BaseAdr + 0) = CnfgExtrPrm.BlockInitMark
            MBVariable.MBWrRegBuf(BaseAdr + 1) = 0
            ' The header is written before this check, so an unmarked block still sends its marker
            ' and a zero word 1 but leaves words 2..127 as they were.
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            ' Each 32-bit DRegParam fills two words in words 2..17, high half first, e.g.
            ' &H12345678 gives &H1234 then &H5678.
            For Idx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAdr + 2 + Idx * 2) = CUShort((CnfgExtrPrm.DRegParam(Idx) >> 16) And &HFFFFUI)
                MBVariable.MBWrRegBuf(BaseAdr + 3 + Idx * 2) = CUShort(CnfgExtrPrm.DRegParam(Idx) And &HFFFFUI)
            Next

            ' The 60 SRegParam values are copied unchanged into words 18..77.
            For Idx = 0 To 59
                MBVariable.MBWrRegBuf(BaseAdr + 18 + Idx) = CnfgExtrPrm.SRegParam(Idx)
            Next

            ' Two 21-byte arrays share 21 words (78..98, and 99..119 for the 3a/3b pair), with the
            ' even byte index low: 2a(0)=&H41 and 2a(1)=&H42 give &H4241. The "a" array's bytes
            ' 0..19 fill the first ten words, and the "b" array's bytes 1..20 fill the ten words
            ' after the shared one.
            For Idx = 0 To 9
                MBVariable.MBWrRegBuf(BaseAdr + 78 + Idx) = CUShort(CnfgExtrPrm.EMailAddress2a(2 * Idx) And &HFFUI)
                MBVariable.MBWrRegBuf(BaseAdr + 78 + Idx) += (CUShort(CnfgExtrPrm.EMailAddress2a(2 * Idx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAdr + 89 + Idx) = CUShort(CnfgExtrPrm.EMailAddress2b(2 * Idx + 1) And &HFFUI)
                MBVariable.MBWrRegBuf(BaseAdr + 89 + Idx) += (CUShort(CnfgExtrPrm.EMailAddress2b(2 * Idx + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAdr + 99 + Idx) = CUShort(CnfgExtrPrm.EMailAddress3a(2 * Idx) And &HFFUI)
                MBVariable.MBWrRegBuf(BaseAdr + 99 + Idx) += (CUShort(CnfgExtrPrm.EMailAddress3a(2 * Idx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAdr + 110 + Idx) = CUShort(CnfgExtrPrm.EMailAddress3b(2 * Idx + 1) And &HFFUI)
                MBVariable.MBWrRegBuf(BaseAdr + 110 + Idx) += (CUShort(CnfgExtrPrm.EMailAddress3b(2 * Idx + 2)) << 8) And &HFF00
            Next
            ' The middle word of each pair (88 and 109) straddles the two arrays: low byte is the
            ' last "a" byte (index 20), high byte is the first "b" byte (index 0).
            MBVariable.MBWrRegBuf(BaseAdr + 88) = CUShort(CnfgExtrPrm.EMailAddress2a(20) And &HFFUI)
            MBVariable.MBWrRegBuf(BaseAdr + 88) += (CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(BaseAdr + 109) = CUShort(CnfgExtrPrm.EMailAddress3a(20) And &HFFUI)
            MBVariable.MBWrRegBuf(BaseAdr + 109) += (CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00

            ' Words 120..127 take the eight BitParam values, completing the 128-word block.
            For Idx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAdr + 120 + Idx) = CnfgExtrPrm.BitParam(Idx)
            Next

            ' Adds both bytes of every word from 2 to 127, leaving out the marker and word 1; the
            ' largest possible sum is 126 × 2 × 255 = 64260, so the UInt16 cannot overflow.
            ChkSum = 0
            For Idx = 2 To 127
                ChkSum = ChkSum + (MBVariable.MBWrRegBuf(BaseAdr + Idx) And &HFF) + (MBVariable.MBWrRegBuf(BaseAdr + Idx) >> 8)
            Next
            ' The checksum slot follows BaseAdr / 128 + 1: 384 gives slot 4, 512 gives 5 and 640
            ' gives 6.
            ChckSumBuf(4) = ChkSum

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' Any exception returns 0 with MBWrRegBuf possibly half written and ChckSumBuf(4)
            ' unchanged.
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks words 512..639 of MBRdRegBuf into CnfgIOPrm using the same layout that
    ''' InitGetCnfgIOPrm writes. The stored checksum word is copied but not verified.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        Dim Idx, BaseAdr As Integer
        Dim RetVal As Byte

        Try
            RetVal = 0
            BaseAdr = 512
            CnfgIOPrm.BlockInitMark = MBVariable.MBRdRegBuf(BaseAdr + 0)
            CnfgIOPrm.BlockChckSum = MBVariable.MBRdRegBuf(BaseAdr + 1)
            ' The marker and checksum fields are updated even when the marker is wrong, while
            ' every other field keeps its previous value.
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            ' Words 2..45 hold the 44 DigINParam values, words 46..85 the 40 DigOUTParam values
            ' and words 86..93 the 8 LEDParam values.
            For Idx = 0 To 43
                CnfgIOPrm.DigINParam(Idx) = MBVariable.MBRdRegBuf(BaseAdr + 2 + Idx)
            Next

            For Idx = 0 To 39
                CnfgIOPrm.DigOUTParam(Idx) = MBVariable.MBRdRegBuf(BaseAdr + 46 + Idx)
            Next

            For Idx = 0 To 7
                CnfgIOPrm.LEDParam(Idx) = MBVariable.MBRdRegBuf(BaseAdr + 86 + Idx)
            Next

            ' Splits words 94..114 into the two 21-byte address arrays, low byte to the even
            ' index; word 104 is the shared word handled after the loop.
            For Idx = 0 To 9
                CnfgIOPrm.EMailAddress1a(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 94 + Idx) And &HFF)
                CnfgIOPrm.EMailAddress1a(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 94 + Idx) >> 8) And &HFF)
                CnfgIOPrm.EMailAddress1b(2 * Idx + 1) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 105 + Idx) And &HFF)
                CnfgIOPrm.EMailAddress1b(2 * Idx + 2) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 105 + Idx) >> 8) And &HFF)
            Next
            ' Word 104 carries EMailAddress1a(20) in its low byte and EMailAddress1b(0) in its
            ' high byte.
            CnfgIOPrm.EMailAddress1a(20) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 104) And &HFF)
            CnfgIOPrm.EMailAddress1b(0) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 104) >> 8) And &HFF)

            ' APNNameExtn takes 16 bytes from words 115..122; words 123..127 are not read.
            For Idx = 0 To 7
                CnfgIOPrm.APNNameExtn(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 115 + Idx) And &HFF)
                CnfgIOPrm.APNNameExtn(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 115 + Idx) >> 8) And &HFF)
            Next

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inverse of InitSetCnfgIOPrm: packs CnfgIOPrm into MBWrRegBuf words 512..639 and stores the
    ''' block checksum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte
        Dim ChkSum As UInt16
        Dim Idx, BaseAdr As Integer
        Dim RetVal As Byte

        Try
            RetVal = 0
            BaseAdr = 512
            MBVariable.MBWrRegBuf(BaseAdr + 0) = CnfgIOPrm.BlockInitMark
            MBVariable.MBWrRegBuf(BaseAdr + 1) = 0
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            For Idx = 0 To 43
                MBVariable.MBWrRegBuf(BaseAdr + 2 + Idx) = CnfgIOPrm.DigINParam(Idx)
            Next

            For Idx = 0 To 39
                MBVariable.MBWrRegBuf(BaseAdr + 46 + Idx) = CnfgIOPrm.DigOUTParam(Idx)
            Next

            For Idx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAdr + 86 + Idx) = CnfgIOPrm.LEDParam(Idx)
            Next

            ' Packs the two 21-byte arrays into words 94..114 with the even index in the low byte,
            ' so InitSetCnfgIOPrm splits them back the same way.
            For Idx = 0 To 9
                MBVariable.MBWrRegBuf(BaseAdr + 94 + Idx) = CUShort(CnfgIOPrm.EMailAddress1a(2 * Idx) And &HFFUI)
                MBVariable.MBWrRegBuf(BaseAdr + 94 + Idx) += (CUShort(CnfgIOPrm.EMailAddress1a(2 * Idx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAdr + 105 + Idx) = CUShort(CnfgIOPrm.EMailAddress1b(2 * Idx + 1) And &HFFUI)
                MBVariable.MBWrRegBuf(BaseAdr + 105 + Idx) += (CUShort(CnfgIOPrm.EMailAddress1b(2 * Idx + 2)) << 8) And &HFF00
            Next
            MBVariable.MBWrRegBuf(BaseAdr + 104) = CUShort(CnfgIOPrm.EMailAddress1a(20) And &HFFUI)
            MBVariable.MBWrRegBuf(BaseAdr + 104) += (CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00

            ' Only words 115..122 are written; words 123..127 keep whatever MBWrRegBuf already
            ' holds, yet the checksum below still counts them.
            For Idx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAdr + 115 + Idx) = CUShort(CnfgIOPrm.APNNameExtn(2 * Idx) And &HFFUI)
                MBVariable.MBWrRegBuf(BaseAdr + 115 + Idx) += (CUShort(CnfgIOPrm.APNNameExtn(2 * Idx + 1)) << 8) And &HFF00
            Next

            ' Byte sum over words 2..127, as in InitGetCnfgExtrPrm; the result goes to slot 5.
            ChkSum = 0
            For Idx = 2 To 127
                ChkSum = ChkSum + (MBVariable.MBWrRegBuf(BaseAdr + Idx) And &HFF) + (MBVariable.MBWrRegBuf(BaseAdr + Idx) >> 8)
            Next
            ChckSumBuf(5) = ChkSum

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks words 640..767 into CnfgSnd01Prm. Two identical 63-word layouts start at offsets 2
    ''' and 65: type word, four limits, a 32-entry table, a 16-byte name and two 18-byte texts.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte
        Dim Idx, BaseAdr As Integer
        Dim RetVal As Byte

        Try
            RetVal = 0
            BaseAdr = 640
            CnfgSnd01Prm.BlockInitMark = MBVariable.MBRdRegBuf(BaseAdr + 0)
            CnfgSnd01Prm.BlockChckSum = MBVariable.MBRdRegBuf(BaseAdr + 1)
            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            CnfgSnd01Prm.Snd0TypParam = MBVariable.MBRdRegBuf(BaseAdr + 2)
            ' Reinterprets an unsigned word as a signed 16-bit value: &HFFFE becomes &H7FFE −
            ' &H8000 = −2, and &H0005 becomes &H8005 − &H8000 = 5, which always keeps the value in
            ' CShort's range.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 6) Xor &H8000) - &H8000)

            ' The 32 table entries come from words 7..38 with the same signed conversion.
            For Idx = 0 To 31
                CnfgSnd01Prm.Snd0Table(Idx) = CShort((MBVariable.MBRdRegBuf(BaseAdr + 7 + Idx) Xor &H8000) - &H8000)
            Next

            ' The 16-byte name comes from words 39..46, and the two 18-byte texts from words
            ' 47..55 and 56..64, with the low byte going to the even index.
            For Idx = 0 To 7
                CnfgSnd01Prm.Snd0NameStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 39 + Idx) And &HFF)
                CnfgSnd01Prm.Snd0NameStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 39 + Idx) >> 8) And &HFF)
            Next

            For Idx = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 47 + Idx) And &HFF)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 47 + Idx) >> 8) And &HFF)
            Next

            For Idx = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 56 + Idx) And &HFF)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 56 + Idx) >> 8) And &HFF)
            Next

            ' The second layout starts 63 words later at offset 65, so its last text ends exactly
            ' at word 127.
            CnfgSnd01Prm.Snd1TypParam = MBVariable.MBRdRegBuf(BaseAdr + 65)
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 69) Xor &H8000) - &H8000)

            For Idx = 0 To 31
                CnfgSnd01Prm.Snd1Table(Idx) = CShort((MBVariable.MBRdRegBuf(BaseAdr + 70 + Idx) Xor &H8000) - &H8000)
            Next

            For Idx = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 102 + Idx) And &HFF)
                CnfgSnd01Prm.Snd1NameStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 102 + Idx) >> 8) And &HFF)
            Next

            For Idx = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 110 + Idx) And &HFF)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 110 + Idx) >> 8) And &HFF)
            Next

            For Idx = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 119 + Idx) And &HFF)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 119 + Idx) >> 8) And &HFF)
            Next

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Inverse of InitSetCnfgSnd01Prm: packs CnfgSnd01Prm into MBWrRegBuf words 640..767 and stores
    ''' the checksum in ChckSumBuf(6).
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte
        Dim ChkSum As UInt16
        Dim Idx, BaseAdr As Integer
        Dim RetVal As Byte

        Try
            RetVal = 0
            BaseAdr = 640
            MBVariable.MBWrRegBuf(BaseAdr + 0) = CnfgSnd01Prm.BlockInitMark
            MBVariable.MBWrRegBuf(BaseAdr + 1) = 0
            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            MBVariable.MBWrRegBuf(BaseAdr + 2) = CnfgSnd01Prm.Snd0TypParam
            ' And &HFFFF widens the Short to Integer and drops its sign bits, so −2 becomes 65534
            ' (&HFFFE) and CUShort does not throw.
            MBVariable.MBWrRegBuf(BaseAdr + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(BaseAdr + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(BaseAdr + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(BaseAdr + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)

            For Idx = 0 To 31
                MBVariable.MBWrRegBuf(BaseAdr + 7 + Idx) = CUShort(CnfgSnd01Prm.Snd0Table(Idx) And &HFFFF)
            Next

            For Idx = 0 To 7
                ' The odd-index byte is shifted into the high half first, and the even-index byte
                ' is then added as the low half, matching the split in InitSetCnfgSnd01Prm.
                MBVariable.MBWrRegBuf(BaseAdr + 39 + Idx) = CUShort((CUShort(CnfgSnd01Prm.Snd0NameStr(2 * Idx + 1)) << 8) And &HFF00UI)
                MBVariable.MBWrRegBuf(BaseAdr + 39 + Idx) += CnfgSnd01Prm.Snd0NameStr(2 * Idx)
            Next

            For Idx = 0 To 8
                MBVariable.MBWrRegBuf(BaseAdr + 47 + Idx) = CUShort((CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * Idx + 1)) << 8) And &HFF00UI)
                MBVariable.MBWrRegBuf(BaseAdr + 47 + Idx) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * Idx)
            Next

            For Idx = 0 To 8
                MBVariable.MBWrRegBuf(BaseAdr + 56 + Idx) = CUShort((CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * Idx + 1)) << 8) And &HFF00UI)
                MBVariable.MBWrRegBuf(BaseAdr + 56 + Idx) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * Idx)
            Next

            ' The second layout repeats at offset 65 with Snd1 fields.
            MBVariable.MBWrRegBuf(BaseAdr + 65) = CnfgSnd01Prm.Snd1TypParam
            MBVariable.MBWrRegBuf(BaseAdr + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(BaseAdr + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(BaseAdr + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(BaseAdr + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)

            For Idx = 0 To 31
                MBVariable.MBWrRegBuf(BaseAdr + 70 + Idx) = CUShort(CnfgSnd01Prm.Snd1Table(Idx) And &HFFFF)
            Next

            For Idx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAdr + 102 + Idx) = CUShort((CUShort(CnfgSnd01Prm.Snd1NameStr(2 * Idx + 1)) << 8) And &HFF00UI)
                MBVariable.MBWrRegBuf(BaseAdr + 102 + Idx) += CnfgSnd01Prm.Snd1NameStr(2 * Idx)
            Next

            For Idx = 0 To 8
                MBVariable.MBWrRegBuf(BaseAdr + 110 + Idx) = CUShort((CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * Idx + 1)) << 8) And &HFF00UI)
                MBVariable.MBWrRegBuf(BaseAdr + 110 + Idx) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * Idx)
            Next

            For Idx = 0 To 8
                MBVariable.MBWrRegBuf(BaseAdr + 119 + Idx) = CUShort((CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * Idx + 1)) << 8) And &HFF00UI)
                MBVariable.MBWrRegBuf(BaseAdr + 119 + Idx) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * Idx)
            Next

            ' Byte sum over words 2..127; all 126 words are written above, so the value depends
            ' only on CnfgSnd01Prm.
            ChkSum = 0
            For Idx = 2 To 127
                ChkSum = ChkSum + (MBVariable.MBWrRegBuf(BaseAdr + Idx) And &HFF) + (MBVariable.MBWrRegBuf(BaseAdr + Idx) >> 8)
            Next
            ChckSumBuf(6) = ChkSum

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Unpacks words 768..895 into CnfgSnd23Prm with exactly the Snd01 layout, using Snd2 fields at
    ''' offset 2 and Snd3 fields at offset 65.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte
        Dim Idx, BaseAdr As Integer
        Dim RetVal As Byte

        Try
            RetVal = 0
            BaseAdr = 768
            CnfgSnd23Prm.BlockInitMark = MBVariable.MBRdRegBuf(BaseAdr + 0)
            CnfgSnd23Prm.BlockChckSum = MBVariable.MBRdRegBuf(BaseAdr + 1)
            ' On a wrong marker only the marker and checksum fields change, and the function
            ' returns 0.
            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If

            CnfgSnd23Prm.Snd2TypParam = MBVariable.MBRdRegBuf(BaseAdr + 2)
            ' Limits use the same sign conversion, e.g. &H8000 becomes 0 − &H8000 = −32768.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 6) Xor &H8000) - &H8000)

            For Idx = 0 To 31
                CnfgSnd23Prm.Snd2Table(Idx) = CShort((MBVariable.MBRdRegBuf(BaseAdr + 7 + Idx) Xor &H8000) - &H8000)
            Next

            For Idx = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 39 + Idx) And &HFF)
                CnfgSnd23Prm.Snd2NameStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 39 + Idx) >> 8) And &HFF)
            Next

            For Idx = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 47 + Idx) And &HFF)
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 47 + Idx) >> 8) And &HFF)
            Next

            For Idx = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 56 + Idx) And &HFF)
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 56 + Idx) >> 8) And &HFF)
            Next

            ' The Snd3 set starts at offset 65, 63 words after Snd2, so offsets 65..127 mirror
            ' 2..64.
            CnfgSnd23Prm.Snd3TypParam = MBVariable.MBRdRegBuf(BaseAdr + 65)
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 68) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBVariable.MBRdRegBuf(BaseAdr + 69) Xor &H8000) - &H8000)

            For Idx = 0 To 31
                CnfgSnd23Prm.Snd3Table(Idx) = CShort((MBVariable.MBRdRegBuf(BaseAdr + 70 + Idx) Xor &H8000) - &H8000)
            Next

            For Idx = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 102 + Idx) And &HFF)
                CnfgSnd23Prm.Snd3NameStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 102 + Idx) >> 8) And &HFF)
            Next

            For Idx = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 110 + Idx) And &HFF)
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 110 + Idx) >> 8) And &HFF)
            Next

            For Idx = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Idx) = CByte(MBVariable.MBRdRegBuf(BaseAdr + 119 + Idx) And &HFF)
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Idx + 1) = CByte((MBVariable.MBRdRegBuf(BaseAdr + 119 + Idx) >> 8) And &HFF)
            Next

            RetVal = 1
            Return RetVal
        Catch ex As Exception
            ' An exception leaves CnfgSnd23Prm partly updated and returns 0.
            Return 0
        End Try
    End Function

End Class

End Namespace
