' Converts the analog sender configuration between the register buffers and in-memory structures,
' with two senders in each 128-register block at bases &H280, &H300 and &H380. The InitSet
' functions decode MBRdRegBuf into a CnfgSnd structure: unsigned registers become signed limits
' and table points, and each text register is split into two bytes. The InitGet functions, shown
' for the &H280 and &H300 blocks, encode the structure back into MBWrRegBuf and store a byte-sum
' checksum in ChckSumBuf. Each function needs the mark &HAAAA in register 0 of its block and
' returns 1 on success, 0 otherwise.
Imports System.IO.Ports
Imports System.Math

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    '############################################   Analog Signal Parameters Tables (Type)    ############################################################################
    '
    'PrmNm               Parameter Number 
    '
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr '
    ''' <summary>
    ''' These structures hold the decoded blocks. The InitGet functions encode whatever they hold,
    ''' so they must be filled, by InitSet or by other form code, before an InitGet call.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr '
    '################################################################################################################################################################     
    '  
    '
    '################################################################################################################################################################
    '----------------------------------------------------------------------------------------------------------------------
    '
    Private Function InitSetCnfgSnd01Prm() As Byte
        '
        Dim PrmNm As Integer, PrmBse As Integer
        '
        Dim InitSetCnfgSnd01PrmOK As Byte
        '
        Try
            ' Block layout relative to PrmBse: 0 is the mark, 1 the checksum, 2 to 64 the first
            ' sender and 65 to 127 the second. Each sender has 63 registers: type, four limits, 32
            ' table points, 8 name registers, 9 low-alarm text registers and 9 high-alarm text
            ' registers.
            InitSetCnfgSnd01PrmOK = 0
            '
            PrmBse = &H280
            '
            '===============================================================================================================================================================
            '
            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(PrmBse + 0)
            ' The checksum is kept as read. Only the mark decides whether the rest of the block is
            ' decoded.
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(PrmBse + 1)
            '
            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                ' With no mark, only BlockInitMark and BlockChckSum have changed, and every other
                ' field keeps its earlier value.
                InitSetCnfgSnd01Prm = InitSetCnfgSnd01PrmOK
                Exit Function
            End If
            '
            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(PrmBse + 2)
            '
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(PrmBse + 3) Xor &H8000) - &H8000)
            ' The Xor/subtract pair sign-extends a 16-bit register. For example, 65534 (&HFFFE)
            ' Xor &H8000 gives 32766, minus 32768 gives -2. For 5, Xor gives 32773, minus 32768
            ' gives 5. The limits are stored in this order: low alarm at 3, low warning at 4, high
            ' alarm at 5, high warning at 6.
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(PrmBse + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(PrmBse + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(PrmBse + 6) Xor &H8000) - &H8000)
            '
            For PrmNm = 0 To 31
                ' The table uses 32 consecutive registers, offsets 7 to 38, each decoded the same
                ' signed way as the limits.
                CnfgSnd01Prm.Snd0Table(PrmNm) = CShort((MBRdRegBuf(PrmBse + 7 + PrmNm) Xor &H8000) - &H8000)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' Each register carries two bytes, low byte first. A register of &H4241 puts &H41
                ' at index 2*PrmNm and &H42 at 2*PrmNm+1, so 8 registers fill 16 name bytes.
                CnfgSnd01Prm.Snd0NameStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 39 + PrmNm) And &HFF)
                CnfgSnd01Prm.Snd0NameStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 39 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Nine registers, offsets 47 to 55, give 18 low-alarm text bytes, split the same
                ' low-byte-first way.
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 47 + PrmNm) And &HFF)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 47 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Nine registers, offsets 56 to 64, give 18 high-alarm text bytes. This ends the
                ' first sender at offset 64.
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 56 + PrmNm) And &HFF)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 56 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            '===============================================================================================================================================================
            ' 
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(PrmBse + 65)
            '
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(PrmBse + 66) Xor &H8000) - &H8000)
            ' The second sender repeats the first sender's layout shifted by 63: the type is at 65
            ' and the limits at 66 to 69.
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(PrmBse + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(PrmBse + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(PrmBse + 69) Xor &H8000) - &H8000)
            '
            For PrmNm = 0 To 31
                ' Table points for the second sender sit at offsets 70 to 101.
                CnfgSnd01Prm.Snd1Table(PrmNm) = CShort((MBRdRegBuf(PrmBse + 70 + PrmNm) Xor &H8000) - &H8000)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' The name occupies offsets 102 to 109, unpacked low byte first.
                CnfgSnd01Prm.Snd1NameStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 102 + PrmNm) And &HFF)
                CnfgSnd01Prm.Snd1NameStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 102 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Low-alarm text for the second sender, offsets 110 to 118.
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 110 + PrmNm) And &HFF)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 110 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' High-alarm text, offsets 119 to 127, reaches the last register of the
                ' 128-register block.
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 119 + PrmNm) And &HFF)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 119 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            InitSetCnfgSnd01PrmOK = 1
            '
            InitSetCnfgSnd01Prm = InitSetCnfgSnd01PrmOK
            '
            '===============================================================================================================================================================        
        Catch ex As Exception
            ' Any exception, such as an index outside a buffer or structure array, returns 0.
            ' Fields assigned before the throw keep their new values.
            InitSetCnfgSnd01Prm = 0
        End Try
        '
    End Function
    '----------------------------------------------------------------------------------------------------------------------
    '
    Private Function InitGetCnfgSnd01Prm() As Byte
        '
        Dim PrmNm As Integer, PrmBse As Integer
        '
        Dim InitGetCnfgSnd01PrmOK As Byte
        ' A UShort is enough here: at most 126 registers times 2 bytes times 255 gives 64260,
        ' below 65535, so the sum cannot overflow.
        Dim ChckSumVal As UShort
        '
        Try
            ' The result stays 0 unless every register is written.
            InitGetCnfgSnd01PrmOK = 0
            '
            PrmBse = &H280
            '
            '===============================================================================================================================================================
            ' 
            MBWrRegBuf(PrmBse + 0) = CnfgSnd01Prm.BlockInitMark
            ' The checksum register in the outgoing block is zeroed; the computed sum goes to
            ' ChckSumBuf instead.
            MBWrRegBuf(PrmBse + 1) = 0
            '
            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                ' Registers 0 and 1 are already written even when the mark is missing, so the
                ' caller sees the mark value in MBWrRegBuf alongside a 0 return.
                InitGetCnfgSnd01Prm = InitGetCnfgSnd01PrmOK
                Exit Function
            End If
            '
            MBWrRegBuf(PrmBse + 2) = CnfgSnd01Prm.Snd0TypParam
            '
            MBWrRegBuf(PrmBse + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            ' Encoding reverses the read-side sign extension. -2 as Short widens to Integer -2,
            ' And &HFFFF gives 65534, and CUShort stores &HFFFE. Positive values pass through
            ' unchanged.
            MBWrRegBuf(PrmBse + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBWrRegBuf(PrmBse + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBWrRegBuf(PrmBse + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
            '
            For PrmNm = 0 To 31
                ' The 32 table points are written to offsets 7 to 38, mirroring
                ' InitSetCnfgSnd01Prm.
                MBWrRegBuf(PrmBse + 7 + PrmNm) = CUShort(CnfgSnd01Prm.Snd0Table(PrmNm) And &HFFFF)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' The high byte comes from the odd index and the low byte from the even index.
                ' This matches the read side, so a round trip returns the same bytes.
                MBWrRegBuf(PrmBse + 39 + PrmNm) = ((CUShort(CnfgSnd01Prm.Snd0NameStr(2 * PrmNm + 1)) << 8) And &HFF00)
                ' The += relies on the assignment just above having replaced the old register
                ' value. Without it, stale buffer contents would be added in.
                MBWrRegBuf(PrmBse + 39 + PrmNm) += CnfgSnd01Prm.Snd0NameStr(2 * PrmNm)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Low-alarm text is packed into offsets 47 to 55 the same way as the name.
                MBWrRegBuf(PrmBse + 47 + PrmNm) = ((CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 47 + PrmNm) += CnfgSnd01Prm.Snd0LowAlrmStr(2 * PrmNm)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' High-alarm text is packed into offsets 56 to 64, completing the first sender.
                MBWrRegBuf(PrmBse + 56 + PrmNm) = ((CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 56 + PrmNm) += CnfgSnd01Prm.Snd0HighAlrmStr(2 * PrmNm)
            Next PrmNm
            '
            '===============================================================================================================================================================
            '
            MBWrRegBuf(PrmBse + 65) = CnfgSnd01Prm.Snd1TypParam
            '
            MBWrRegBuf(PrmBse + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            ' The second sender's limits go to offsets 66 to 69 with the same two's-complement
            ' masking.
            MBWrRegBuf(PrmBse + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBWrRegBuf(PrmBse + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBWrRegBuf(PrmBse + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
            '
            For PrmNm = 0 To 31
                ' Second sender table, offsets 70 to 101.
                MBWrRegBuf(PrmBse + 70 + PrmNm) = CUShort(CnfgSnd01Prm.Snd1Table(PrmNm) And &HFFFF)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' Second sender name, offsets 102 to 109, odd index in the high byte.
                MBWrRegBuf(PrmBse + 102 + PrmNm) = ((CUShort(CnfgSnd01Prm.Snd1NameStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 102 + PrmNm) += CnfgSnd01Prm.Snd1NameStr(2 * PrmNm)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Second sender low-alarm text, offsets 110 to 118.
                MBWrRegBuf(PrmBse + 110 + PrmNm) = ((CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 110 + PrmNm) += CnfgSnd01Prm.Snd1LowAlrmStr(2 * PrmNm)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Second sender high-alarm text, offsets 119 to 127. This must finish before the
                ' checksum loop reads these registers.
                MBWrRegBuf(PrmBse + 119 + PrmNm) = ((CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 119 + PrmNm) += CnfgSnd01Prm.Snd1HighAlrmStr(2 * PrmNm)
            Next PrmNm
            '
            ChckSumVal = 0
            '
            For PrmNm = 2 To 127
                ' The sum covers offsets 2 to 127, skipping the mark and checksum registers, and
                ' adds both bytes of each register. For example, a register of &H0102 adds 2 + 1 =
                ' 3.
                ChckSumVal += (MBWrRegBuf(PrmBse + PrmNm) And &HFF) + (MBWrRegBuf(PrmBse + PrmNm) >> 8)
            Next
            '
            ChckSumBuf(6) = ChckSumVal
            '
            '===============================================================================================================================================================
            '
            InitGetCnfgSnd01PrmOK = 1
            '
            InitGetCnfgSnd01Prm = InitGetCnfgSnd01PrmOK
            '
            '===============================================================================================================================================================
            '
        Catch ex As Exception
            ' On an exception the write buffer may be partly filled, and ChckSumBuf(6) is not
            ' updated.
            InitGetCnfgSnd01Prm = 0
        End Try
        '
    End Function
    '----------------------------------------------------------------------------------------------------------------------
    Private Function InitSetCnfgSnd23Prm() As Byte
        '
        Dim PrmNm As Integer, PrmBse As Integer
        '
        Dim InitSetCnfgSnd23PrmOK As Byte
        '
        Try
            ' Same layout and flow as InitSetCnfgSnd01Prm, for the block one 128-register step
            ' higher at &H300.
            InitSetCnfgSnd23PrmOK = 0
            '
            PrmBse = &H300
            '
            '===============================================================================================================================================================
            '
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(PrmBse + 0)
            ' As with the first block, the checksum is stored without affecting the result.
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(PrmBse + 1)
            '
            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then
                ' A missing mark leaves the previous sender 2 and 3 values in place.
                InitSetCnfgSnd23Prm = InitSetCnfgSnd23PrmOK
                Exit Function
            End If
            '
            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(PrmBse + 2)
            '
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(PrmBse + 3) Xor &H8000) - &H8000)
            ' Signed decoding as for the first block: &H8000 becomes -32768 and &H7FFF becomes
            ' 32767.
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(PrmBse + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(PrmBse + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(PrmBse + 6) Xor &H8000) - &H8000)
            '
            For PrmNm = 0 To 31
                ' Sender 2 table, offsets 7 to 38.
                CnfgSnd23Prm.Snd2Table(PrmNm) = CShort((MBRdRegBuf(PrmBse + 7 + PrmNm) Xor &H8000) - &H8000)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' Sender 2 name bytes, low byte of each register first.
                CnfgSnd23Prm.Snd2NameStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 39 + PrmNm) And &HFF)
                CnfgSnd23Prm.Snd2NameStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 39 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 47 + PrmNm) And &HFF)
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 47 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 56 + PrmNm) And &HFF)
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 56 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            '===============================================================================================================================================================
            ' 
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(PrmBse + 65)
            '
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(PrmBse + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(PrmBse + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(PrmBse + 68) Xor &H8000) - &H8000)
            ' Sender 3 begins at offset 65. Its four limits occupy 66 to 69.
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(PrmBse + 69) Xor &H8000) - &H8000)
            '
            For PrmNm = 0 To 31
                ' Sender 3 table, offsets 70 to 101.
                CnfgSnd23Prm.Snd3Table(PrmNm) = CShort((MBRdRegBuf(PrmBse + 70 + PrmNm) Xor &H8000) - &H8000)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' Sender 3 name, offsets 102 to 109.
                CnfgSnd23Prm.Snd3NameStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 102 + PrmNm) And &HFF)
                CnfgSnd23Prm.Snd3NameStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 102 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 110 + PrmNm) And &HFF)
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 110 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 119 + PrmNm) And &HFF)
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 119 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            InitSetCnfgSnd23PrmOK = 1
            '
            InitSetCnfgSnd23Prm = InitSetCnfgSnd23PrmOK
            '
            '===============================================================================================================================================================        
        Catch ex As Exception
            ' An exception yields 0 and may leave CnfgSnd23Prm partly updated.
            InitSetCnfgSnd23Prm = 0
        End Try
        '
    End Function
    '----------------------------------------------------------------------------------------------------------------------
    '
    Private Function InitGetCnfgSnd23Prm() As Byte
        '
        Dim PrmNm As Integer, PrmBse As Integer
        '
        Dim InitGetCnfgSnd23PrmOK As Byte
        ' The same bound applies as in the first block: 126 registers of two bytes each stay
        ' within UShort.
        Dim ChckSumVal As UShort
        '
        Try
            InitGetCnfgSnd23PrmOK = 0
            '
            PrmBse = &H300
            '
            '===============================================================================================================================================================
            ' 
            MBWrRegBuf(PrmBse + 0) = CnfgSnd23Prm.BlockInitMark
            ' The checksum slot in the outgoing block is zeroed, and the sum is kept in
            ' ChckSumBuf(7).
            MBWrRegBuf(PrmBse + 1) = 0
            '
            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then
                ' Only the mark and a zero checksum register are written when the mark is missing.
                InitGetCnfgSnd23Prm = InitGetCnfgSnd23PrmOK
                Exit Function
            End If
            '
            MBWrRegBuf(PrmBse + 2) = CnfgSnd23Prm.Snd2TypParam
            '
            MBWrRegBuf(PrmBse + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            ' Negative Short limits become their 16-bit two's-complement register values.
            MBWrRegBuf(PrmBse + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBWrRegBuf(PrmBse + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBWrRegBuf(PrmBse + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
            '
            For PrmNm = 0 To 31
                ' Sender 2 table points, offsets 7 to 38.
                MBWrRegBuf(PrmBse + 7 + PrmNm) = CUShort(CnfgSnd23Prm.Snd2Table(PrmNm) And &HFFFF)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' High byte from the odd index, then += adds the even-index byte.
                MBWrRegBuf(PrmBse + 39 + PrmNm) = ((CUShort(CnfgSnd23Prm.Snd2NameStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 39 + PrmNm) += CnfgSnd23Prm.Snd2NameStr(2 * PrmNm)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Sender 2 low-alarm text, offsets 47 to 55.
                MBWrRegBuf(PrmBse + 47 + PrmNm) = ((CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 47 + PrmNm) += CnfgSnd23Prm.Snd2LowAlrmStr(2 * PrmNm)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Sender 2 high-alarm text, offsets 56 to 64.
                MBWrRegBuf(PrmBse + 56 + PrmNm) = ((CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 56 + PrmNm) += CnfgSnd23Prm.Snd2HighAlrmStr(2 * PrmNm)
            Next PrmNm
            '
            '===============================================================================================================================================================
            '
            MBWrRegBuf(PrmBse + 65) = CnfgSnd23Prm.Snd3TypParam
            '
            MBWrRegBuf(PrmBse + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            ' Sender 3 limits, offsets 66 to 69.
            MBWrRegBuf(PrmBse + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBWrRegBuf(PrmBse + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBWrRegBuf(PrmBse + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
            '
            For PrmNm = 0 To 31
                ' Sender 3 table, offsets 70 to 101.
                MBWrRegBuf(PrmBse + 70 + PrmNm) = CUShort(CnfgSnd23Prm.Snd3Table(PrmNm) And &HFFFF)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' Sender 3 name, offsets 102 to 109.
                MBWrRegBuf(PrmBse + 102 + PrmNm) = ((CUShort(CnfgSnd23Prm.Snd3NameStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 102 + PrmNm) += CnfgSnd23Prm.Snd3NameStr(2 * PrmNm)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                MBWrRegBuf(PrmBse + 110 + PrmNm) = ((CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 110 + PrmNm) += CnfgSnd23Prm.Snd3LowAlrmStr(2 * PrmNm)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                MBWrRegBuf(PrmBse + 119 + PrmNm) = ((CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * PrmNm + 1)) << 8) And &HFF00)
                MBWrRegBuf(PrmBse + 119 + PrmNm) += CnfgSnd23Prm.Snd3HighAlrmStr(2 * PrmNm)
            Next PrmNm
            '
            ChckSumVal = 0
            '
            For PrmNm = 2 To 127
                ' This is the same byte-sum rule as for the &H280 block, so both checksums are
                ' computed identically over offsets 2 to 127.
                ChckSumVal += (MBWrRegBuf(PrmBse + PrmNm) And &HFF) + (MBWrRegBuf(PrmBse + PrmNm) >> 8)
            Next
            '
            ChckSumBuf(7) = ChckSumVal
            '
            '===============================================================================================================================================================
            '
            InitGetCnfgSnd23PrmOK = 1
            '
            InitGetCnfgSnd23Prm = InitGetCnfgSnd23PrmOK
            '
            '===============================================================================================================================================================
            '
        Catch ex As Exception
            ' On an exception ChckSumBuf(7) keeps its earlier value.
            InitGetCnfgSnd23Prm = 0
        End Try
        '
    End Function
    '----------------------------------------------------------------------------------------------------------------------
    Private Function InitSetCnfgSnd45Prm() As Byte
        '
        Dim PrmNm As Integer, PrmBse As Integer
        '
        Dim InitSetCnfgSnd45PrmOK As Byte
        '
        Try
            ' This block sits at &H380, the third 128-register step, with the same offsets as the
            ' two blocks below it.
            InitSetCnfgSnd45PrmOK = 0
            '
            PrmBse = &H380
            '
            '===============================================================================================================================================================
            '
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(PrmBse + 0)
            ' The checksum is kept as read, as in the other blocks.
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(PrmBse + 1)
            '
            If CnfgSnd45Prm.BlockInitMark <> &HAAAA Then
                ' Without the mark, CnfgSnd45Prm keeps its previous sender 4 and 5 data.
                InitSetCnfgSnd45Prm = InitSetCnfgSnd45PrmOK
                Exit Function
            End If
            '
            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(PrmBse + 2)
            '
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(PrmBse + 3) Xor &H8000) - &H8000)
            ' Sender 4 limits use the same signed decoding.
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(PrmBse + 4) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(PrmBse + 5) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(PrmBse + 6) Xor &H8000) - &H8000)
            '
            For PrmNm = 0 To 31
                ' Sender 4 table, offsets 7 to 38.
                CnfgSnd45Prm.Snd4Table(PrmNm) = CShort((MBRdRegBuf(PrmBse + 7 + PrmNm) Xor &H8000) - &H8000)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' Sender 4 name, 16 bytes from 8 registers.
                CnfgSnd45Prm.Snd4NameStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 39 + PrmNm) And &HFF)
                CnfgSnd45Prm.Snd4NameStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 39 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Sender 4 low-alarm text, offsets 47 to 55.
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 47 + PrmNm) And &HFF)
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 47 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Sender 4 high-alarm text, offsets 56 to 64.
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 56 + PrmNm) And &HFF)
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 56 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            '===============================================================================================================================================================
            ' 
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(PrmBse + 65)
            '
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(PrmBse + 66) Xor &H8000) - &H8000)
            ' Sender 5 starts at offset 65. Its limits are read from 66 to 69.
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(PrmBse + 67) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(PrmBse + 68) Xor &H8000) - &H8000)
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(PrmBse + 69) Xor &H8000) - &H8000)
            '
            For PrmNm = 0 To 31
                ' Sender 5 table, offsets 70 to 101.
                CnfgSnd45Prm.Snd5Table(PrmNm) = CShort((MBRdRegBuf(PrmBse + 70 + PrmNm) Xor &H8000) - &H8000)
            Next PrmNm
            '
            For PrmNm = 0 To 7
                ' Sender 5 name, offsets 102 to 109.
                CnfgSnd45Prm.Snd5NameStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 102 + PrmNm) And &HFF)
                CnfgSnd45Prm.Snd5NameStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 102 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Sender 5 low-alarm text, offsets 110 to 118.
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 110 + PrmNm) And &HFF)
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 110 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            For PrmNm = 0 To 8
                ' Sender 5 high-alarm text, offsets 119 to 127, the end of the block.
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * PrmNm) = (MBRdRegBuf(PrmBse + 119 + PrmNm) And &HFF)
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * PrmNm + 1) = ((MBRdRegBuf(PrmBse + 119 + PrmNm) >> 8) And &HFF)
            Next PrmNm
            '
            InitSetCnfgSnd45PrmOK = 1
            '
            InitSetCnfgSnd45Prm = InitSetCnfgSnd45PrmOK
            '
            '===============================================================================================================================================================        
        Catch ex As Exception
            ' Any exception returns 0, and fields set before it remain changed.
            InitSetCnfgSnd45Prm = 0
        End Try
        '
    End Function
    '----------------------------------------------------------------------------------------------------------------------
End Class
End Namespace
