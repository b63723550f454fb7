' Copies the configuration of channels Snd0 to Snd5 between the register buffers in MBVariable and
' three public structures, with two channels in each structure. Each structure maps onto a block
' of 128 consecutive 16-bit registers: register 0 holds an init mark, register 1 a checksum slot,
' and each channel then takes 63 registers. The InitSet functions read MBVariable.MBRdRegBuf into
' a structure, turning registers into signed values and splitting text registers into bytes. The
' InitGet functions write a structure back into MBVariable.MBWrRegBuf the same way, and also store
' a byte checksum in ChckSumBuf. Every function goes past the first two registers only when the
' init mark equals &HAAAA, and returns 1 on success and 0 otherwise.
Imports System.Data.OleDb
Imports System.IO.Ports
Imports System.Data.SqlClient
Namespace D9001D
Partial Public Class MainFrm_GB500
    Inherits System.Windows.Forms.Form
#Region "Public Structures"
    ''' <summary>
    ''' Holds Snd0 and Snd1, the block starting at register 640. It is filled by InitSetCnfgSnd01Prm
    ''' and written out by InitGetCnfgSnd01Prm, so edits made between those two calls reach the
    ''' write buffer.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Holds Snd2 and Snd3, the block starting at register 768, which is the same layout shifted by
    ''' 128 registers.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr
    ''' <summary>
    ''' Holds Snd4 and Snd5, the block starting at register 896. Only the read direction appears
    ''' here.
    ''' </summary>
    Public CnfgSnd45Prm As ConfigStrctr.Snd45PrmStrctr

#End Region
#Region "InitSound"
    ''' <summary>
    ''' Fills CnfgSnd01Prm from the read buffer. A field is assigned only when the code reaches its
    ''' line, so any field not reached keeps its earlier contents.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte

        Dim ctr As Integer
        Dim RgBuf As Integer
        Dim ExTatus As Byte

        Try
            ExTatus = CLng(0)

            ' Layout relative to RgBuf: 2 type, 3..6 limits, 7..38 table, 39..46 name, 47..55 low
            ' text, 56..64 high text. The second channel repeats this from 65 to 127.
            RgBuf = 640

            CnfgSnd01Prm.BlockInitMark = MBVariable.MBRdRegBuf(RgBuf + 0)
            CnfgSnd01Prm.BlockChckSum = MBVariable.MBRdRegBuf(RgBuf + 1)

            ' When the mark is wrong, only the mark and checksum fields change and the function
            ' returns 0. Everything else in the structure stays as it was.
            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then
                Return ExTatus
            End If

            CnfgSnd01Prm.Snd0TypParam = MBVariable.MBRdRegBuf(RgBuf + 2)
            ' XOR with &H8000 and subtracting &H8000 reads the 16-bit register as two's
            ' complement. For example, &HFFFF becomes &H7FFF - &H8000 = -1, and &H0005 becomes
            ' &H8005 - &H8000 = 5. This keeps CShort from overflowing on values above 32767.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 6) Xor &H8000) - &H8000)

            ' Table 
            For ctr = 0 To 31
                ' 32 registers at offsets 7 to 38, each converted to a signed value in the same
                ' way as the limits.
                CnfgSnd01Prm.Snd0Table(ctr) = CShort((MBVariable.MBRdRegBuf(RgBuf + 7 + ctr) Xor &H8000) - &H8000)
            Next ctr

            'Name
            For ctr = 0 To 7
                ' Each register carries two characters, low byte first. So the 8 registers at
                ' offsets 39 to 46 fill bytes 0 to 15 of the name. For example, &H4241 gives &H41
                ' at index 0 and &H42 at index 1.
                CnfgSnd01Prm.Snd0NameStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 39 + ctr) And &HFF ' D7..D0
                CnfgSnd01Prm.Snd0NameStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 39 + ctr) >> 8) And &HFF ' D15..D8
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                ' Nine registers here (offsets 47 to 55) give 18 bytes, two more than the name.
                ' The loop bound therefore differs from the name loop.
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 47 + ctr) And &HFF ' D7..D0
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 47 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 56 + ctr) And &HFF ' D7..D0
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 56 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            '------------------
            CnfgSnd01Prm.Snd1TypParam = MBVariable.MBRdRegBuf(RgBuf + 65)
            ' The second channel's fields sit exactly 63 registers after the first channel's
            ' (3+63=66, 7+63=70, 39+63=102). A change to one half's offsets must be mirrored in
            ' the other, and in InitGetCnfgSnd01Prm.
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 69) Xor &H8000) - &H8000)

            ' Table 
            For ctr = 0 To 31
                CnfgSnd01Prm.Snd1Table(ctr) = CShort((MBVariable.MBRdRegBuf(RgBuf + 70 + ctr) Xor &H8000) - &H8000)
            Next ctr

            'Name
            For ctr = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 102 + ctr) And &HFF ' D7..D0
                CnfgSnd01Prm.Snd1NameStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 102 + ctr) >> 8) And &HFF ' D15..D8
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 110 + ctr) And &HFF ' D7..D0
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 110 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 119 + ctr) And &HFF ' D7..D0
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 119 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr
            ' The value 1 is reached only after all 126 data registers have been copied.
            ExTatus = CLng(1)
            Return ExTatus
        Catch ex As Exception
            ' An exception, for example an index beyond the buffer or structure arrays, gives 0.
            ' Fields copied before the exception keep their new values.
            Return CLng(0)
        End Try

    End Function

    ''' <summary>
    ''' Does the reverse of InitSetCnfgSnd01Prm. It packs CnfgSnd01Prm into the write buffer at the
    ''' same offsets, then totals the written data bytes into ChckSumBuf(6).
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte
        Dim ChckSum As UInt16
        Dim ctr As Integer
        Dim StartInitGB500Rg As Integer
        Dim ExTatus As Byte
        Try
            ExTatus = CLng(0)

            StartInitGB500Rg = 640

            ' The mark is written even when it is invalid, and register +1 is set to zero here.
            ' This function never puts the computed checksum into that register.
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 0) = CnfgSnd01Prm.BlockInitMark
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 1) = CLng(0)

            ' An early return leaves registers 2 to 127 of the write buffer unchanged and does not
            ' update ChckSumBuf(6).
            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then
                Return ExTatus
            End If

            MBVariable.MBWrRegBuf(StartInitGB500Rg + 2) = CnfgSnd01Prm.Snd0TypParam
            ' The And with the Integer &HFFFF widens the Short with sign extension, then keeps the
            ' low 16 bits. So -1 becomes 65535 and 300 stays 300, which InitSet turns back into
            ' the same signed values.
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)

            ' Table 
            For ctr = 0 To 31
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 7 + ctr) = CUShort(CnfgSnd01Prm.Snd0Table(ctr) And &HFFFF)
            Next ctr

            'Name
            For ctr = 0 To 7
                ' The odd-index byte goes into bits 15 to 8 first. The next line adds the
                ' even-index byte into bits 7 to 0. For example, bytes &H41 and &H42 pack to
                ' &H4241.
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 39 + ctr) = (CUShort(CnfgSnd01Prm.Snd0NameStr(2 * ctr + 1)) << 8) And &HFF00
                ' Because the line above leaves the low byte zero, this addition acts like an OR
                ' as long as the byte is at most 255. It rebuilds exactly the register that
                ' InitSet split.
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 39 + ctr) += CnfgSnd01Prm.Snd0NameStr(2 * ctr) ' D7..D0
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 47 + ctr) = (CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 47 + ctr) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * ctr) ' D7..D0
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 56 + ctr) = (CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 56 + ctr) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * ctr) ' D7..D0
            Next ctr
            '-----------------------------------------------------------
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 65) = CnfgSnd01Prm.Snd1TypParam
            ' The second channel is written at the same 63-register shift used when reading, so
            ' both functions must change together.
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)

            ' Table 
            For ctr = 0 To 31
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 70 + ctr) = CUShort(CnfgSnd01Prm.Snd1Table(ctr) And &HFFFF)
            Next ctr

            'Name
            For ctr = 0 To 7
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 102 + ctr) = (CUShort(CnfgSnd01Prm.Snd1NameStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 102 + ctr) += CnfgSnd01Prm.Snd1NameStr(2 * ctr) ' D7..D0
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 110 + ctr) = (CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 110 + ctr) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * ctr) ' D7..D0
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 119 + ctr) = (CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 119 + ctr) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * ctr) ' D7..D0
            Next ctr

            ' The checksum covers only the data registers 2 to 127. The mark and checksum slot are
            ' excluded.
            ChckSum = CLng(0)
            For ctr = 2 To 127
                ' Each register adds its low byte plus its high byte. For example, &H4241 adds
                ' &H41+&H42 = 131. The largest possible total is 126 registers × 2 bytes × 255 =
                ' 64260, which fits in UInt16 without overflow.
                ChckSum += (MBVariable.MBWrRegBuf(StartInitGB500Rg + ctr) And &HFF) + ((MBVariable.MBWrRegBuf(StartInitGB500Rg + ctr) >> 8) And &HFF)
            Next ctr

            ' Slot 6 of ChckSumBuf belongs to the block at 640 and slot 7 to the block at 768, so
            ' each block's total is kept apart.
            ChckSumBuf(6) = ChckSum
            ExTatus = CLng(1)
            Return ExTatus

        Catch ex As Exception
            Return CLng(0)
        End Try
    End Function

    ''' <summary>
    ''' Same as InitSetCnfgSnd01Prm, but reads the block at 768 into CnfgSnd23Prm, with Snd2 at
    ''' offsets 2 to 64 and Snd3 at 65 to 127.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte

        Dim ctr As Integer
        Dim RgBuf As Integer
        Dim ExTatus As Byte

        Try
            ExTatus = CLng(0)

            ' 768 = 640 + 128, so this block follows the previous 128-register block with no gap.
            RgBuf = 768

            CnfgSnd23Prm.BlockInitMark = MBVariable.MBRdRegBuf(RgBuf + 0)
            CnfgSnd23Prm.BlockChckSum = MBVariable.MBRdRegBuf(RgBuf + 1)

            ' As in the first block, a wrong mark leaves the Snd2 and Snd3 fields unchanged and
            ' returns 0.
            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then
                Return ExTatus
            End If

            CnfgSnd23Prm.Snd2TypParam = MBVariable.MBRdRegBuf(RgBuf + 2)
            ' This uses the same two's-complement trick, so &H8000 reads as -32768 and &H7FFF as
            ' 32767.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 6) Xor &H8000) - &H8000)

            ' Table 
            For ctr = 0 To 31
                CnfgSnd23Prm.Snd2Table(ctr) = CShort((MBVariable.MBRdRegBuf(RgBuf + 7 + ctr) Xor &H8000) - &H8000)
            Next ctr

            'Name
            For ctr = 0 To 7
                ' Low byte first, 8 registers giving 16 name bytes. This must match the packing in
                ' InitGetCnfgSnd23Prm.
                CnfgSnd23Prm.Snd2NameStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 39 + ctr) And &HFF ' D7..D0
                CnfgSnd23Prm.Snd2NameStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 39 + ctr) >> 8) And &HFF ' D15..D8
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 47 + ctr) And &HFF ' D7..D0
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 47 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 56 + ctr) And &HFF ' D7..D0
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 56 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            '------------------
            CnfgSnd23Prm.Snd3TypParam = MBVariable.MBRdRegBuf(RgBuf + 65)
            ' Snd3 uses the first channel's offsets plus 63.
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 68) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 69) Xor &H8000) - &H8000)

            ' Table 
            For ctr = 0 To 31
                CnfgSnd23Prm.Snd3Table(ctr) = CShort((MBVariable.MBRdRegBuf(RgBuf + 70 + ctr) Xor &H8000) - &H8000)
            Next ctr

            'Name
            For ctr = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 102 + ctr) And &HFF ' D7..D0
                CnfgSnd23Prm.Snd3NameStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 102 + ctr) >> 8) And &HFF ' D15..D8
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 110 + ctr) And &HFF ' D7..D0
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 110 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 119 + ctr) And &HFF ' D7..D0
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 119 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            ' Like the first block, the stored checksum field is copied but not compared with the
            ' data here.
            ExTatus = CLng(1)

            Return ExTatus
        Catch ex As Exception
            ' If an exception occurs, part of CnfgSnd23Prm may already hold new values when 0 is
            ' returned.
            Return CLng(0)
        End Try

    End Function

    ''' <summary>
    ''' Writes CnfgSnd23Prm back into the write buffer at 768 and stores its byte checksum in
    ''' ChckSumBuf(7). It follows the same steps as InitGetCnfgSnd01Prm.
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte
        Dim ChckSum As UInt16
        Dim ctr As Integer
        Dim StartInitGB500Rg As Integer
        Dim ExTatus As Byte

        Try
            ExTatus = CLng(0)

            StartInitGB500Rg = 768

            ' Mark and a zero checksum register are written before the validity test, so a
            ' rejected block still changes these two registers.
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 0) = CnfgSnd23Prm.BlockInitMark
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 1) = CLng(0)

            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then
                Return ExTatus
            End If

            MBVariable.MBWrRegBuf(StartInitGB500Rg + 2) = CnfgSnd23Prm.Snd2TypParam
            ' Negative limits come out as values from 32768 to 65535. For example, -100 is written
            ' as 65436.
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)

            ' Table 
            For ctr = 0 To 31
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 7 + ctr) = CUShort(CnfgSnd23Prm.Snd2Table(ctr) And &HFFFF)
            Next ctr

            'Name
            For ctr = 0 To 7
                ' High byte from the odd index, then the low byte added on the next line. This
                ' gives the inverse of the split in InitSetCnfgSnd23Prm.
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 39 + ctr) = (CUShort(CnfgSnd23Prm.Snd2NameStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 39 + ctr) += CnfgSnd23Prm.Snd2NameStr(2 * ctr) ' D7..D0
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 47 + ctr) = (CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 47 + ctr) += CnfgSnd23Prm.Snd2LowAlrmStr(2 * ctr) ' D7..D0
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 56 + ctr) = (CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 56 + ctr) += CnfgSnd23Prm.Snd2HighAlrmStr(2 * ctr) ' D7..D0
            Next ctr
            '--------------------------------------------------------
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 65) = CnfgSnd23Prm.Snd3TypParam
            ' Snd3 limits go to offsets 66 to 69, which is 63 after Snd2's 3 to 6.
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(StartInitGB500Rg + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)

            ' Table 
            For ctr = 0 To 31
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 70 + ctr) = CUShort(CnfgSnd23Prm.Snd3Table(ctr) And &HFFFF)
            Next ctr

            'Name
            For ctr = 0 To 7
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 102 + ctr) = (CUShort(CnfgSnd23Prm.Snd3NameStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 102 + ctr) += CnfgSnd23Prm.Snd3NameStr(2 * ctr) ' D7..D0
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 110 + ctr) = (CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 110 + ctr) += CnfgSnd23Prm.Snd3LowAlrmStr(2 * ctr) ' D7..D0
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 119 + ctr) = (CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * ctr + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(StartInitGB500Rg + 119 + ctr) += CnfgSnd23Prm.Snd3HighAlrmStr(2 * ctr) ' D7..D0
            Next ctr

            ' The sum starts from zero on each call, so a stale ChckSumBuf(7) is replaced rather
            ' than added to.
            ChckSum = CLng(0)
            For ctr = 2 To 127
                ' This is a byte-wise sum over registers 770 to 895, bounded by 64260 as in the
                ' first block.
                ChckSum += (MBVariable.MBWrRegBuf(StartInitGB500Rg + ctr) And &HFF) + ((MBVariable.MBWrRegBuf(StartInitGB500Rg + ctr) >> 8) And &HFF)
            Next ctr

            ' Index 7 pairs with this block. Putting it in index 6 would overwrite the total for
            ' the block at 640.
            ChckSumBuf(7) = ChckSum
            ExTatus = CLng(1)
            Return ExTatus
        Catch ex As Exception
            Return CLng(0)
        End Try
    End Function

    ''' <summary>
    ''' Reads the block at 896 into CnfgSnd45Prm. It has the same layout and return rules as the
    ''' other InitSet functions.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte

        Dim ctr As Integer
        Dim RgBuf As Integer
        Dim ExTatus As Byte

        Try
            ExTatus = CLng(0)

            ' 896 = 768 + 128, which makes this the third consecutive 128-register block, ending
            ' at register 1023.
            RgBuf = 896

            CnfgSnd45Prm.BlockInitMark = MBVariable.MBRdRegBuf(RgBuf + 0)
            CnfgSnd45Prm.BlockChckSum = MBVariable.MBRdRegBuf(RgBuf + 1)

            ' A wrong mark returns 0 after only the mark and checksum fields are updated.
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
                Return ExTatus
            End If

            CnfgSnd45Prm.Snd4TypParam = MBVariable.MBRdRegBuf(RgBuf + 2)
            ' This is the same signed conversion as the other blocks, so a limit stored as &HFF9C
            ' reads as -100.
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 3) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 4) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 5) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 6) Xor &H8000) - &H8000)

            ' Table 
            For ctr = 0 To 31
                CnfgSnd45Prm.Snd4Table(ctr) = CShort((MBVariable.MBRdRegBuf(RgBuf + 7 + ctr) Xor &H8000) - &H8000)
            Next ctr

            'Name
            For ctr = 0 To 7
                ' 16 name bytes come from registers 935 to 942, low byte first.
                CnfgSnd45Prm.Snd4NameStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 39 + ctr) And &HFF ' D7..D0
                CnfgSnd45Prm.Snd4NameStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 39 + ctr) >> 8) And &HFF ' D15..D8
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 47 + ctr) And &HFF ' D7..D0
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 47 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 56 + ctr) And &HFF ' D7..D0
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 56 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            '------------------
            CnfgSnd45Prm.Snd5TypParam = MBVariable.MBRdRegBuf(RgBuf + 65)
            ' Snd5 fields are at the Snd4 offsets plus 63, for example limits at 962 to 965.
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 66) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 67) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 68) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBVariable.MBRdRegBuf(RgBuf + 69) Xor &H8000) - &H8000)

            ' Table 
            For ctr = 0 To 31
                CnfgSnd45Prm.Snd5Table(ctr) = CShort((MBVariable.MBRdRegBuf(RgBuf + 70 + ctr) Xor &H8000) - &H8000)
            Next ctr

            'Name
            For ctr = 0 To 7
                ' 16 name bytes for Snd5 come from registers 998 to 1005.
                CnfgSnd45Prm.Snd5NameStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 102 + ctr) And &HFF ' D7..D0
                CnfgSnd45Prm.Snd5NameStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 102 + ctr) >> 8) And &HFF ' D15..D8
            Next ctr

            ' LowAlrmStr
            For ctr = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 110 + ctr) And &HFF ' D7..D0
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 110 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            ' HighAlrmStr
            For ctr = 0 To 8
                ' Registers 1015 to 1023 fill the 18 high-text bytes, which uses up the block's
                ' last register.
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * ctr) = MBVariable.MBRdRegBuf(RgBuf + 119 + ctr) And &HFF ' D7..D0
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * ctr + 1) = (MBVariable.MBRdRegBuf(RgBuf + 119 + ctr) >> 8) And &HFF  ' D15..D8
            Next ctr

            ' Reaching this line means all 126 data registers, 898 through 1023, were copied.
            ExTatus = CLng(1)

            Return ExTatus
        Catch ex As Exception
            ' An exception returns 0, and CnfgSnd45Prm may be left partly updated.
            Return CLng(0)
        End Try

    End Function
#End Region
End Class
End Namespace
