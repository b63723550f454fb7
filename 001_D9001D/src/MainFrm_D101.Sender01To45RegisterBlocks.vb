' Moves configuration for six sender channels, two per block, between register buffers and three
' parameter records. Each block spans 128 registers starting at 640, 768 or 896. Register 0 must
' hold the mark &HAAAA and register 1 a checksum. Registers 2 to 64 and 65 to 127 each carry one
' channel: a type word, four signed limits, a 32-entry signed table, a 16-byte name and two
' 18-byte alarm texts. The InitSet functions decode MBRdRegBuf into the records, the InitGet
' functions encode a record into MBWrRegBuf and store a byte-sum checksum in ChckSumBuf, and each
' returns 1 on success and 0 on a missing mark or caught exception.
Imports System.Math
Imports System.IO.Ports

Imports DK_MultiControls.DKComm
Imports DK_MultiControls.DKMultiControls
Imports DK_MultiControls.DKUtils


Namespace D9001D
Partial Public Class MainFrm_D101
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the decoded block at register 640 (channels 0 and 1); InitSetCnfgSnd01Prm fills it and
    ''' InitGetCnfgSnd01Prm reads it back, so edits made here between the two calls are what get
    ''' written out.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Decoded block at register 768 (channels 2 and 3), filled by InitSetCnfgSnd23Prm and encoded
    ''' by InitGetCnfgSnd23Prm with the same register layout as the 640 block.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
    ''' <summary>
    ''' Decoded block at register 896 (channels 4 and 5), filled by InitSetCnfgSnd45Prm using the
    ''' same 128-register layout as the other two blocks.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr
#Region " INIT SETUP/SHOW CONFIG DATA "
    '
    ' InitSetting
    '
    Private Function InitSetCnfgSnd01Prm() As Byte
        Try
            ' Setting the function result to 0 first makes the early return below report failure
            ' without a separate literal.
            InitSetCnfgSnd01Prm = 0
            ' Base register of this block; every offset below is relative to it, so the block
            ' occupies registers 640 through 767.
            Dim RegInx As Integer = 640
            ' The mark and stored checksum are copied before the mark test, so even on a rejected
            ' block these two fields reflect the buffer while all other fields keep their previous
            ' values.
            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(RegInx + 0)
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(RegInx + 1)
            ' Only a block whose first register equals &HAAAA is decoded; any other value returns
            ' 0 and leaves the channel data untouched.
            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then
                Return InitSetCnfgSnd01Prm
            End If
            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(RegInx + 2) ' Channel0 - Off/On
            ' Reinterprets the 16-bit register as signed: 0xFFFE gives 0x7FFE minus 0x8000 = -2,
            ' while 0x0005 gives 0x8005 minus 0x8000 = 5, so the result always fits CShort.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(RegInx + 3) Xor &H8000) - &H8000) 'Channel 0 - Low Alrm Limit
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(RegInx + 4) Xor &H8000) - &H8000) 'Channel 0 - Low Warn Limit
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(RegInx + 5) Xor &H8000) - &H8000) 'Channel 0 - High Alrm Limit
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(RegInx + 6) Xor &H8000) - &H8000) 'Channel 0 - High Warn Limit
            ' Registers 7 to 38 hold the 32 table entries, each converted to signed the same way
            ' as the limits.
            For jj As Integer = 0 To 31
                CnfgSnd01Prm.Snd0Table(jj) = CShort((MBRdRegBuf(RegInx + 7 + jj) Xor &H8000) - &H8000)
            Next
            ' Each of the 8 name registers yields two bytes, low byte at the even index and high
            ' byte at the odd one, so register 39+kk fills bytes 2*kk and 2*kk+1 of a 16-byte
            ' name; masking with &HFF keeps CByte in range.
            For kk As Integer = 0 To 7
                CnfgSnd01Prm.Snd0NameStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 39 + kk) And &HFF)
                CnfgSnd01Prm.Snd0NameStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 39 + kk) >> 8) And &HFF)
            Next
            ' The low and high alarm texts use 9 registers each (47 to 55 and 56 to 64), giving 18
            ' bytes apiece with the same low-byte-first order as the name.
            For kk As Integer = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 47 + kk) And &HFF)
                CnfgSnd01Prm.Snd0LowAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 47 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 56 + kk) And &HFF)
                CnfgSnd01Prm.Snd0HighAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 56 + kk) >> 8) And &HFF)
            Next

            ' The second channel repeats the first channel's layout shifted by 63 registers: 65
            ' type, 66 to 69 limits, 70 to 101 table, 102 to 109 name, 110 to 127 alarm texts.
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(RegInx + 65) ' Channel1 - Off/On
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(RegInx + 66) Xor &H8000) - &H8000) 'Channel 1 - Low Alrm Limit
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(RegInx + 67) Xor &H8000) - &H8000) 'Channel 1 - Low Warn Limit
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(RegInx + 68) Xor &H8000) - &H8000) 'Channel 1 - High Alrm Limit
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(RegInx + 69) Xor &H8000) - &H8000) 'Channel 1 - High Warn Limit
            For jj As Integer = 0 To 31
                CnfgSnd01Prm.Snd1Table(jj) = CShort((MBRdRegBuf(RegInx + 70 + jj) Xor &H8000) - &H8000)
            Next
            For kk As Integer = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 102 + kk) And &HFF)
                CnfgSnd01Prm.Snd1NameStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 102 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 110 + kk) And &HFF)
                CnfgSnd01Prm.Snd1LowAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 110 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 119 + kk) And &HFF)
                CnfgSnd01Prm.Snd1HighAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 119 + kk) >> 8) And &HFF)
            Next
            ' Reached only after all 126 data registers were decoded.
            Return 1
        Catch ex As Exception
            ' Failures are shown to the user only when LogDebug is set; otherwise the exception is
            ' swallowed, and any fields assigned before it stay changed.
            If (LogDebug) Then : MsgBox("InitSetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
            Return 0
        End Try
    End Function
    '
    ' Init Get ConfigParam
    '
    Private Function InitGetCnfgSnd01Prm() As Byte
        Try
            InitGetCnfgSnd01Prm = 0
            ' Same 640 base as the decode, so a decode followed by this encode maps each field
            ' back to the register it came from.
            Dim RegInx As Integer = 640
            MBWrRegBuf(RegInx + 0) = CnfgSnd01Prm.BlockInitMark
            ' The checksum register is always written as 0 here; the computed sum goes to
            ' ChckSumBuf instead.
            MBWrRegBuf(RegInx + 1) = 0
            ' When the record lacks the mark, only registers 0 and 1 are written and the rest of
            ' the block in MBWrRegBuf keeps whatever it held.
            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then
                Return InitGetCnfgSnd01Prm
            End If
            MBWrRegBuf(RegInx + 2) = CnfgSnd01Prm.Snd0TypParam ' Channel0 - Off/On
            ' Widening a negative Short to Integer sign-extends it, and the &HFFFF mask keeps the
            ' low 16 bits: -2 becomes 65534 (0xFFFE), which CUShort accepts.
            MBWrRegBuf(RegInx + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBWrRegBuf(RegInx + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBWrRegBuf(RegInx + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBWrRegBuf(RegInx + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
            For jj As Integer = 0 To 31
                MBWrRegBuf(RegInx + 7 + jj) = CUShort(CnfgSnd01Prm.Snd0Table(jj) And &HFFFF)
            Next
            For kk As Integer = 0 To 7
                ' The odd-index byte goes to the high half; masking with &HFF00 clears the low
                ' half so the following addition inserts the even-index byte without carry,
                ' reversing the decode's split.
                MBWrRegBuf(RegInx + 39 + kk) = (CUShort(CnfgSnd01Prm.Snd0NameStr(kk * 2 + 1)) << 8) And &HFF00US
                ' For example, bytes 0x41 at the even index and 0x42 at the odd index pack to
                ' 0x4200 + 0x41 = 0x4241.
                MBWrRegBuf(RegInx + 39 + kk) += CnfgSnd01Prm.Snd0NameStr(kk * 2)
            Next
            For kk As Integer = 0 To 8
                MBWrRegBuf(RegInx + 47 + kk) = (CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 47 + kk) += CnfgSnd01Prm.Snd0LowAlrmStr(kk * 2)
            Next
            For kk As Integer = 0 To 8
                MBWrRegBuf(RegInx + 56 + kk) = (CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 56 + kk) += CnfgSnd01Prm.Snd0HighAlrmStr(kk * 2)
            Next
            ' Second channel of the block, written at the same offsets its decode reads from.
            MBWrRegBuf(RegInx + 65) = CnfgSnd01Prm.Snd1TypParam ' Channel1 - Off/On
            MBWrRegBuf(RegInx + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBWrRegBuf(RegInx + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBWrRegBuf(RegInx + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBWrRegBuf(RegInx + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
            For jj As Integer = 0 To 31
                MBWrRegBuf(RegInx + 70 + jj) = CUShort(CnfgSnd01Prm.Snd1Table(jj) And &HFFFF)
            Next
            For kk As Integer = 0 To 7
                MBWrRegBuf(RegInx + 102 + kk) = (CUShort(CnfgSnd01Prm.Snd1NameStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 102 + kk) += CnfgSnd01Prm.Snd1NameStr(kk * 2)
            Next
            For kk As Integer = 0 To 8
                MBWrRegBuf(RegInx + 110 + kk) = (CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 110 + kk) += CnfgSnd01Prm.Snd1LowAlrmStr(kk * 2)
            Next
            For kk As Integer = 0 To 8
                MBWrRegBuf(RegInx + 119 + kk) = (CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 119 + kk) += CnfgSnd01Prm.Snd1HighAlrmStr(kk * 2)
            Next
            ' The largest possible sum is 126 registers times 2 bytes times 255 = 64260, below the
            ' UShort limit, so the accumulation cannot overflow.
            Dim Cksum As UShort = 0
            ' Covers registers 2 to 127 only, excluding the mark and checksum words; each register
            ' adds its low and high byte separately, so 0x0102 contributes 1 + 2 = 3.
            For j As Integer = 2 To 127
                Cksum += (MBWrRegBuf(RegInx + j) And &HFF) + (MBWrRegBuf(RegInx + j) >> 8)
            Next
            ' Slot 6 of ChckSumBuf belongs to the 640 block; the 768 block uses slot 7.
            ChckSumBuf(6) = Cksum
            Return 1
        Catch ex As Exception
            If (LogDebug) Then : MsgBox("InitGetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Decodes the 768 block into CnfgSnd23Prm with the same offsets, mark test and signed
    ''' conversion as the 640 decoder; only the base register and target record differ.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte
        Try
            InitSetCnfgSnd23Prm = 0
            ' Block spans registers 768 through 895.
            Dim RegInx As Integer = 768
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(RegInx + 0)
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(RegInx + 1)
            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then
                Return InitSetCnfgSnd23Prm
            End If
            ' Channel 2 occupies offsets 2 to 64 and channel 3 offsets 65 to 127, matching the
            ' first and second channel of the 640 block.
            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(RegInx + 2) ' Channel0 - Off/On
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(RegInx + 3) Xor &H8000) - &H8000) 'Channel 0 - Low Alrm Limit
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(RegInx + 4) Xor &H8000) - &H8000) 'Channel 0 - Low Warn Limit
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(RegInx + 5) Xor &H8000) - &H8000) 'Channel 0 - High Alrm Limit
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(RegInx + 6) Xor &H8000) - &H8000) 'Channel 0 - High Warn Limit
            For jj As Integer = 0 To 31
                CnfgSnd23Prm.Snd2Table(jj) = CShort((MBRdRegBuf(RegInx + 7 + jj) Xor &H8000) - &H8000)
            Next
            For kk As Integer = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 39 + kk) And &HFF)
                CnfgSnd23Prm.Snd2NameStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 39 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 47 + kk) And &HFF)
                CnfgSnd23Prm.Snd2LowAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 47 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 56 + kk) And &HFF)
                CnfgSnd23Prm.Snd2HighAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 56 + kk) >> 8) And &HFF)
            Next

            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(RegInx + 65) ' Channel1 - Off/On
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(RegInx + 66) Xor &H8000) - &H8000) 'Channel 1 - Low Alrm Limit
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(RegInx + 67) Xor &H8000) - &H8000) 'Channel 1 - Low Warn Limit
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(RegInx + 68) Xor &H8000) - &H8000) 'Channel 1 - High Alrm Limit
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(RegInx + 69) Xor &H8000) - &H8000) 'Channel 1 - High Warn Limit
            For jj As Integer = 0 To 31
                CnfgSnd23Prm.Snd3Table(jj) = CShort((MBRdRegBuf(RegInx + 70 + jj) Xor &H8000) - &H8000)
            Next
            For kk As Integer = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 102 + kk) And &HFF)
                CnfgSnd23Prm.Snd3NameStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 102 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 110 + kk) And &HFF)
                CnfgSnd23Prm.Snd3LowAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 110 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 119 + kk) And &HFF)
                CnfgSnd23Prm.Snd3HighAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 119 + kk) >> 8) And &HFF)
            Next
            Return 1
        Catch ex As Exception
            If (LogDebug) Then : MsgBox("InitSetCnfgSnd23Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
            Return 0
        End Try
    End Function
    '
    ' Init Get ConfigParam
    '
    Private Function InitGetCnfgSnd23Prm() As Byte
        Try
            InitGetCnfgSnd23Prm = 0
            ' Encoder for the 768 block; must use the same base as InitSetCnfgSnd23Prm so fields
            ' return to their source registers.
            Dim RegInx As Integer = 768
            MBWrRegBuf(RegInx + 0) = CnfgSnd23Prm.BlockInitMark
            ' As in the 640 encoder, register 1 is zeroed and the mark alone decides whether the
            ' remaining 126 registers are written.
            MBWrRegBuf(RegInx + 1) = 0
            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then
                Return InitGetCnfgSnd23Prm
            End If
            MBWrRegBuf(RegInx + 2) = CnfgSnd23Prm.Snd2TypParam ' Channel0 - Off/On
            MBWrRegBuf(RegInx + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBWrRegBuf(RegInx + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBWrRegBuf(RegInx + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBWrRegBuf(RegInx + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
            For jj As Integer = 0 To 31
                MBWrRegBuf(RegInx + 7 + jj) = CUShort(CnfgSnd23Prm.Snd2Table(jj) And &HFFFF)
            Next
            For kk As Integer = 0 To 7
                MBWrRegBuf(RegInx + 39 + kk) = (CUShort(CnfgSnd23Prm.Snd2NameStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 39 + kk) += CnfgSnd23Prm.Snd2NameStr(kk * 2)
            Next
            For kk As Integer = 0 To 8
                MBWrRegBuf(RegInx + 47 + kk) = (CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 47 + kk) += CnfgSnd23Prm.Snd2LowAlrmStr(kk * 2)
            Next
            For kk As Integer = 0 To 8
                MBWrRegBuf(RegInx + 56 + kk) = (CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 56 + kk) += CnfgSnd23Prm.Snd2HighAlrmStr(kk * 2)
            Next
            MBWrRegBuf(RegInx + 65) = CnfgSnd23Prm.Snd3TypParam ' Channel1 - Off/On
            MBWrRegBuf(RegInx + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBWrRegBuf(RegInx + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBWrRegBuf(RegInx + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBWrRegBuf(RegInx + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
            For jj As Integer = 0 To 31
                MBWrRegBuf(RegInx + 70 + jj) = CUShort(CnfgSnd23Prm.Snd3Table(jj) And &HFFFF)
            Next
            For kk As Integer = 0 To 7
                MBWrRegBuf(RegInx + 102 + kk) = (CUShort(CnfgSnd23Prm.Snd3NameStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 102 + kk) += CnfgSnd23Prm.Snd3NameStr(kk * 2)
            Next
            For kk As Integer = 0 To 8
                MBWrRegBuf(RegInx + 110 + kk) = (CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 110 + kk) += CnfgSnd23Prm.Snd3LowAlrmStr(kk * 2)
            Next
            For kk As Integer = 0 To 8
                MBWrRegBuf(RegInx + 119 + kk) = (CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(kk * 2 + 1)) << 8) And &HFF00US
                MBWrRegBuf(RegInx + 119 + kk) += CnfgSnd23Prm.Snd3HighAlrmStr(kk * 2)
            Next
            ' Same byte-wise sum over registers 2 to 127 as the 640 encoder, bounded by 64260.
            Dim Cksum As UShort = 0
            For j As Integer = 2 To 127
                Cksum += (MBWrRegBuf(RegInx + j) And &HFF) + (MBWrRegBuf(RegInx + j) >> 8)
            Next
            ' Slot 7 records this block's sum, separate from slot 6 used by the 640 block.
            ChckSumBuf(7) = Cksum
            Return 1
        Catch ex As Exception
            If (LogDebug) Then : MsgBox("InitGetCnfgSnd23Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Decodes the 896 block into CnfgSnd45Prm using the layout shared by all three blocks.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte
        Try
            InitSetCnfgSnd45Prm = 0
            ' Block spans registers 896 through 1023.
            Dim RegInx As Integer = 896
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(RegInx + 0)
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(RegInx + 1)
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
                Return InitSetCnfgSnd45Prm
            End If
            ' Channel 4 fields, decoded from offsets 2 to 64 exactly as channel 0 is in the 640
            ' block.
            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(RegInx + 2) ' Channel0 - Off/On
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(RegInx + 3) Xor &H8000) - &H8000) 'Channel 0 - Low Alrm Limit
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(RegInx + 4) Xor &H8000) - &H8000) 'Channel 0 - Low Warn Limit
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(RegInx + 5) Xor &H8000) - &H8000) 'Channel 0 - High Alrm Limit
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(RegInx + 6) Xor &H8000) - &H8000) 'Channel 0 - High Warn Limit
            For jj As Integer = 0 To 31
                CnfgSnd45Prm.Snd4Table(jj) = CShort((MBRdRegBuf(RegInx + 7 + jj) Xor &H8000) - &H8000)
            Next
            For kk As Integer = 0 To 7
                CnfgSnd45Prm.Snd4NameStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 39 + kk) And &HFF)
                CnfgSnd45Prm.Snd4NameStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 39 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 47 + kk) And &HFF)
                CnfgSnd45Prm.Snd4LowAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 47 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 56 + kk) And &HFF)
                CnfgSnd45Prm.Snd4HighAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 56 + kk) >> 8) And &HFF)
            Next

            ' Channel 5 fields at offsets 65 to 127, the second-channel layout.
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(RegInx + 65) ' Channel1 - Off/On
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(RegInx + 66) Xor &H8000) - &H8000) 'Channel 1 - Low Alrm Limit
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(RegInx + 67) Xor &H8000) - &H8000) 'Channel 1 - Low Warn Limit
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(RegInx + 68) Xor &H8000) - &H8000) 'Channel 1 - High Alrm Limit
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(RegInx + 69) Xor &H8000) - &H8000) 'Channel 1 - High Warn Limit
            For jj As Integer = 0 To 31
                CnfgSnd45Prm.Snd5Table(jj) = CShort((MBRdRegBuf(RegInx + 70 + jj) Xor &H8000) - &H8000)
            Next
            For kk As Integer = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 102 + kk) And &HFF)
                CnfgSnd45Prm.Snd5NameStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 102 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 110 + kk) And &HFF)
                CnfgSnd45Prm.Snd5LowAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 110 + kk) >> 8) And &HFF)
            Next
            For kk As Integer = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(kk * 2) = CByte(MBRdRegBuf(RegInx + 119 + kk) And &HFF)
                CnfgSnd45Prm.Snd5HighAlrmStr(kk * 2 + 1) = CByte((MBRdRegBuf(RegInx + 119 + kk) >> 8) And &HFF)
            Next
            ' Success is reported only after every register of both channels has been decoded; a
            ' rejected mark or caught exception returns 0.
            Return 1
        Catch ex As Exception
            ' Shown only with LogDebug set; the record may be left partly updated when this path
            ' is taken.
            If (LogDebug) Then : MsgBox("InitSetCnfgSnd45Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr) : End If
            Return 0
        End Try
    End Function
#End Region
End Class
End Namespace
