' Moves three 128-register configuration blocks between Modbus register buffers and structures in
' memory: the I/O block at register 512, sound cards 0 and 1 at 640, and sound cards 2 and 3 at
' 768. Each InitSet function unpacks MBRdRegBuf into CnfgIOPrm, CnfgSnd01Prm or CnfgSnd23Prm. The
' matching InitGet function packs the same structure back into MBWrRegBuf at the same offsets, so
' each pair must share one register layout. Every block starts with an init mark at offset 0 and a
' checksum slot at offset 1, and a block whose mark is not &HAAAA is not processed past its
' header. The InitGet functions also total the bytes of offsets 2 to 127 and store that sum in
' ChckSumBuf entries 5, 6 and 7.
Option Explicit On
Option Infer Off

Imports System.Math
Imports System.Data.SqlClient
Imports Microsoft.VisualBasic

Namespace D9001D
Partial Public Class MainFrm_D510
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sound card 0 and 1 settings, filled from registers 640–767 by InitSetCnfgSnd01Prm and packed
    ''' back by InitGetCnfgSnd01Prm.
    ''' </summary>
    Public CnfgSnd01Prm As ConfigStrctr.Snd01PrmStrctr
    ''' <summary>
    ''' Sound card 2 and 3 settings, with the same layout as the 0/1 block but at registers 768–895.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr

    ''' <summary>
    ''' Unpacks the I/O block at 512 into CnfgIOPrm. By offset, the layout is: 2–45 digital inputs
    ''' (44 words), 46–85 digital outputs (40), 86–93 LEDs (8), 94–114 the two e-mail byte arrays,
    ''' and 115–122 the APN name extension. Returns 1 when the whole block was copied, and 0 on a
    ''' missing mark or an exception.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        Dim k, MBBuf As Integer
        Dim RetVal As Byte
        Dim ex As Exception
        Const ProcNam As String = "InitSetCnfgIOPrm()"
        Dim ShowMsgBox As Boolean

        Try
            RetVal = 0

            ' Base register of the I/O block. InitGetCnfgIOPrm uses the same base, and the two
            ' sound blocks follow in 128-register steps.
            MBBuf = 512
            'Config Header
            CnfgIOPrm.BlockInitMark = MBRdRegBuf(MBBuf + 0)
            ' Both header words are stored before the mark is tested. A rejected block therefore
            ' still overwrites BlockInitMark and BlockChckSum, while all other fields keep their
            ' previous values.
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(MBBuf + 1)

            ' Any value other than &HAAAA returns 0 without reading the parameter registers.
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                InitSetCnfgIOPrm = RetVal
                Exit Function
            End If

            'Config Digital In/Out Parameters 
            For k = 0 To 43
                ' Digital and LED parameters are copied as whole words, with no conversion.
                CnfgIOPrm.DigINParam(k) = MBRdRegBuf(MBBuf + 2 + k)
            Next k
            For k = 0 To 39
                CnfgIOPrm.DigOUTParam(k) = MBRdRegBuf(MBBuf + 46 + k)
            Next k
            For k = 0 To 7
                CnfgIOPrm.LEDParam(k) = MBRdRegBuf(MBBuf + 86 + k)
            Next k
            ' Each register carries two characters, low byte first: a register of &H3412 gives
            ' &H12 at the even index and &H34 at the odd one. Masking with &HFF before CByte keeps
            ' each value within 0–255, so the conversion cannot overflow. EMailAddress1a takes
            ' indices 0–19 from registers 94–103, and EMailAddress1b takes indices 1–20 from
            ' 105–114.
            For k = 0 To 9
                CnfgIOPrm.EMailAddress1a(2 * k) = CByte(MBRdRegBuf(MBBuf + 94 + k) And &HFFS)
                CnfgIOPrm.EMailAddress1a(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 94 + k) >> 8) And &HFFS)
                CnfgIOPrm.EMailAddress1b(2 * k + 1) = CByte(MBRdRegBuf(MBBuf + 105 + k) And &HFFS)
                CnfgIOPrm.EMailAddress1b(2 * k + 2) = CByte((MBRdRegBuf(MBBuf + 105 + k) >> 8) And &HFFS)
            Next k
            ' Register 104 straddles the two arrays. Its low byte is index 20 of EMailAddress1a
            ' and its high byte is index 0 of EMailAddress1b, so the 42 bytes fill registers
            ' 94–114 with no gap.
            CnfgIOPrm.EMailAddress1a(20) = CByte(MBRdRegBuf(MBBuf + 104) And &HFFS)
            CnfgIOPrm.EMailAddress1b(0) = CByte((MBRdRegBuf(MBBuf + 104) >> 8) And &HFFS)
            'APN Config
            For k = 0 To 7
                ' Sixteen APN bytes are packed two per register, low byte at the even index, as in
                ' the e-mail fields.
                CnfgIOPrm.APNNameExtn(2 * k) = CByte(MBRdRegBuf(MBBuf + 115 + k) And &HFFS)
                CnfgIOPrm.APNNameExtn(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 115 + k) >> 8) And &HFFS)
            Next k
            RetVal = 1

            InitSetCnfgIOPrm = RetVal
            Exit Function
        Catch ex
            ' Any exception, such as an index outside MBRdRegBuf or a struct array, ends here and
            ' returns 0. Fields copied before the failure keep their new values.
            ShowMsgBox = False
            If ShowMsgBox = True Then
                MsgBox(ProcNam + " : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitSetCnfgIOPrm = 0
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgIOPrm into MBWrRegBuf at 512, using the offsets and byte order that
    ''' InitSetCnfgIOPrm reads, then records a byte-sum checksum in ChckSumBuf(5). Returns 1 on
    ''' success, and 0 on a missing mark or an exception.
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte
        Dim k, MBBuf As Integer
        Dim myRetVal As Byte
        Dim TmpChkSum As UInt16
        Dim ex As Exception
        Const ProcNam As String = "InitGetCnfgIOPrm()"
        Dim ShowMsgBox As Boolean

        Try
            myRetVal = 0

            MBBuf = 512
            'Config Header
            MBWrRegBuf(MBBuf + 0) = CnfgIOPrm.BlockInitMark
            ' The checksum slot inside the block is written as 0. The computed sum goes only to
            ' ChckSumBuf(5).
            MBWrRegBuf(MBBuf + 1) = 0

            ' With a bad mark only the two header registers are written. The rest of the block and
            ' ChckSumBuf(5) keep their previous values.
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                InitGetCnfgIOPrm = myRetVal
                Exit Function
            End If
            'Config Digital In/Out Parameters 
            For k = 0 To 43
                MBWrRegBuf(MBBuf + 2 + k) = CnfgIOPrm.DigINParam(k)
            Next k
            For k = 0 To 39
                MBWrRegBuf(MBBuf + 46 + k) = CnfgIOPrm.DigOUTParam(k)
            Next k
            For k = 0 To 7
                MBWrRegBuf(MBBuf + 86 + k) = CnfgIOPrm.LEDParam(k)
            Next k
            For k = 0 To 9
                ' Rebuilds each register from two bytes, with the even index in the low byte and
                ' the odd index shifted into the high byte. Example: bytes &H12 and &H34 give
                ' &H12, then &H12 + &H3400 = &H3412, which InitSetCnfgIOPrm splits back into the
                ' same two bytes.
                MBWrRegBuf(MBBuf + 94 + k) = (CInt(CnfgIOPrm.EMailAddress1a(2 * k)) And &HFFS) 'Save EMail 1 Address
                MBWrRegBuf(MBBuf + 94 + k) += (CInt(CnfgIOPrm.EMailAddress1a(2 * k + 1)) << 8) And &HFF00S
                MBWrRegBuf(MBBuf + 105 + k) = (CInt(CnfgIOPrm.EMailAddress1b(2 * k + 1)) And &HFFS)
                MBWrRegBuf(MBBuf + 105 + k) += (CInt(CnfgIOPrm.EMailAddress1b(2 * k + 2)) << 8) And &HFF00S
            Next k
            ' Register 104 again joins the last byte of EMailAddress1a (low) with the first byte
            ' of EMailAddress1b (high).
            MBWrRegBuf(MBBuf + 104) = (CInt(CnfgIOPrm.EMailAddress1a(20)) And &HFFS)
            MBWrRegBuf(MBBuf + 104) += (CInt(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00S
            'APN Config
            For k = 0 To 7
                MBWrRegBuf(MBBuf + 115 + k) = (CInt(CnfgIOPrm.APNNameExtn(2 * k)) And &HFFS)
                MBWrRegBuf(MBBuf + 115 + k) += (CInt(CnfgIOPrm.APNNameExtn(2 * k + 1)) << 8) And &HFF00S
            Next k

            ' Sums the low and high bytes of every register from offset 2 to 127. Offsets 123–127
            ' are not written by this function, so whatever MBWrRegBuf already holds there is
            ' included.
            TmpChkSum = &H0US
            For k = 2 To 127
                ' If each register holds 0–65535, the total is at most 126 × 510 = 64260, which
                ' stays within UInt16.
                TmpChkSum = CUInt(TmpChkSum) + CUInt(MBWrRegBuf(MBBuf + k) And &HFFS) + CUInt(MBWrRegBuf(MBBuf + k) >> 8)
            Next k
            ' Slot 5 belongs to the I/O block, and the sound blocks use slots 6 and 7.
            ChckSumBuf(5) = TmpChkSum

            myRetVal = 1

            InitGetCnfgIOPrm = myRetVal
            Exit Function
        Catch ex
            ShowMsgBox = False
            If ShowMsgBox = True Then
                MsgBox(ProcNam + " : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitGetCnfgIOPrm = 0
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Unpacks the sound card 0/1 block at 640 into CnfgSnd01Prm. Each card occupies 63 registers:
    ''' a type word, four signed limits, a 32-entry signed table, a 16-byte name and two 18-byte
    ''' alarm strings. Card 0 starts at offset 2 and card 1 at offset 65, so the block is filled
    ''' through offset 127. Returns 1 on success, and 0 on a missing mark or an exception.
    ''' </summary>
    Private Function InitSetCnfgSnd01Prm() As Byte
        Dim k, MBBuf As Integer
        Dim RetVal As Byte
        Dim ex As Exception
        Const ProcNam As String = "InitSetCnfgSnd01Prm()"
        Dim ShowMsgBox As Boolean

        Try
            RetVal = 0

            ' Base register of the sound 0/1 block, 128 above the I/O block.
            MBBuf = 640
            'Config Header
            CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(MBBuf + 0)
            ' As in the I/O block, the header is stored before the mark is tested.
            CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(MBBuf + 1)

            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                InitSetCnfgSnd01Prm = RetVal
                Exit Function
            End If
            'Config Parameters Soundcard 0
            CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(MBBuf + 2)
            ' Turns an unsigned 16-bit register into a signed Short. The XOR flips the sign bit,
            ' and subtracting &H8000 shifts the range to −32768..32767. Example: &HFFFF → &H7FFF −
            ' &H8000 = −1, and &H0005 → &H8005 − &H8000 = 5.
            CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(MBBuf + 3) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(MBBuf + 4) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(MBBuf + 5) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(MBBuf + 6) Xor &H8000) - &H8000)
            ' Thirty-two signed table entries at offsets 7–38, decoded the same way as the limits.
            For k = 0 To 31
                CnfgSnd01Prm.Snd0Table(k) = CShort((MBRdRegBuf(MBBuf + 7 + k) Xor &H8000) - &H8000)
            Next k
            For k = 0 To 7
                ' The name occupies offsets 39–46 (16 bytes). The low and high alarm strings take
                ' nine registers each, at 47–55 and 56–64, all low byte first.
                CnfgSnd01Prm.Snd0NameStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 39 + k) And &HFFS)
                CnfgSnd01Prm.Snd0NameStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 39 + k) >> 8) And &HFFS)
            Next k
            For k = 0 To 8
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 47 + k) And &HFFS)
                CnfgSnd01Prm.Snd0LowAlrmStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 47 + k) >> 8) And &HFFS)
            Next k
            For k = 0 To 8
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 56 + k) And &HFFS)
                CnfgSnd01Prm.Snd0HighAlrmStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 56 + k) >> 8) And &HFFS)
            Next k
            'Config Parameters Soundcard 1
            CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(MBBuf + 65)
            ' Card 1 repeats card 0's layout shifted by 63 registers: type at 65, limits at 66–69,
            ' table at 70–101, name at 102–109, and alarm strings at 110–118 and 119–127.
            CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(MBBuf + 66) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(MBBuf + 67) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(MBBuf + 68) Xor &H8000) - &H8000)
            CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(MBBuf + 69) Xor &H8000) - &H8000)
            For k = 0 To 31
                CnfgSnd01Prm.Snd1Table(k) = CShort((MBRdRegBuf(MBBuf + 70 + k) Xor &H8000) - &H8000)
            Next k
            For k = 0 To 7
                CnfgSnd01Prm.Snd1NameStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 102 + k) And &HFFS)
                CnfgSnd01Prm.Snd1NameStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 102 + k) >> 8) And &HFFS)
            Next k
            For k = 0 To 8
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 110 + k) And &HFFS)
                CnfgSnd01Prm.Snd1LowAlrmStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 110 + k) >> 8) And &HFFS)
            Next k
            For k = 0 To 8
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 119 + k) And &HFFS)
                CnfgSnd01Prm.Snd1HighAlrmStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 119 + k) >> 8) And &HFFS)
            Next k

            RetVal = 1

            InitSetCnfgSnd01Prm = RetVal
            Exit Function
        Catch ex
            ShowMsgBox = False
            If ShowMsgBox = True Then
                MsgBox(ProcNam + " : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' Any exception, such as an index outside a struct array, returns 0, and fields
            ' already copied keep their new values.
            InitSetCnfgSnd01Prm = 0
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSnd01Prm into MBWrRegBuf at 640 with the layout that InitSetCnfgSnd01Prm reads,
    ''' then stores the byte-sum checksum in ChckSumBuf(6). Returns 1 on success, and 0 on a missing
    ''' mark or an exception.
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte
        Dim k, MBBuf As Integer
        Dim RetVal As Byte
        Dim TmpChkSum As UInt16
        Dim ex As Exception
        Const ProcNam As String = "InitGetCnfgSnd01Prm()"
        Dim ShowMsgBox As Boolean

        Try
            RetVal = 0

            MBBuf = 640 'Modbus Register Offset 
            'Config Header
            MBWrRegBuf(MBBuf + 0) = CnfgSnd01Prm.BlockInitMark
            ' The checksum slot is written as 0, and the sum is kept in ChckSumBuf(6) instead.
            MBWrRegBuf(MBBuf + 1) = 0

            If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                InitGetCnfgSnd01Prm = RetVal
                Exit Function
            End If
            'Config Parameters Soundcard 0
            MBWrRegBuf(MBBuf + 2) = CnfgSnd01Prm.Snd0TypParam
            ' Masking the Short with &HFFFF gives its two's-complement bit pattern as a positive
            ' value: −1 becomes 65535 and 5 stays 5. CUShort therefore fits, and the sign decoding
            ' in InitSetCnfgSnd01Prm restores the original number.
            MBWrRegBuf(MBBuf + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
            MBWrRegBuf(MBBuf + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
            MBWrRegBuf(MBBuf + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
            MBWrRegBuf(MBBuf + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
            For k = 0 To 31
                MBWrRegBuf(MBBuf + 7 + k) = CUShort(CnfgSnd01Prm.Snd0Table(k) And &HFFFF)
            Next k
            For k = 0 To 7
                ' The high byte comes from the odd index and is placed first, then the even-index
                ' byte is added into the low half. Because the shifted part has a clear low byte,
                ' the addition cannot carry: bytes &H12 (even) and &H34 (odd) give &H3400 + &H12 =
                ' &H3412.
                MBWrRegBuf(MBBuf + 39 + k) = (CUShort(CnfgSnd01Prm.Snd0NameStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 39 + k) += CInt(CnfgSnd01Prm.Snd0NameStr(2 * k))
            Next k
            For k = 0 To 8
                MBWrRegBuf(MBBuf + 47 + k) = (CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 47 + k) += CInt(CnfgSnd01Prm.Snd0LowAlrmStr(2 * k))
            Next k
            For k = 0 To 8
                MBWrRegBuf(MBBuf + 56 + k) = (CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 56 + k) += CInt(CnfgSnd01Prm.Snd0HighAlrmStr(2 * k))
            Next k
            'Config Parameters Soundcard 1
            MBWrRegBuf(MBBuf + 65) = CnfgSnd01Prm.Snd1TypParam
            MBWrRegBuf(MBBuf + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
            MBWrRegBuf(MBBuf + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
            MBWrRegBuf(MBBuf + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
            MBWrRegBuf(MBBuf + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
            For k = 0 To 31
                MBWrRegBuf(MBBuf + 70 + k) = CUShort(CnfgSnd01Prm.Snd1Table(k) And &HFFFF)
            Next k
            For k = 0 To 7
                MBWrRegBuf(MBBuf + 102 + k) = (CUShort(CnfgSnd01Prm.Snd1NameStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 102 + k) += CInt(CnfgSnd01Prm.Snd1NameStr(2 * k))
            Next k
            For k = 0 To 8
                MBWrRegBuf(MBBuf + 110 + k) = (CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 110 + k) += CInt(CnfgSnd01Prm.Snd1LowAlrmStr(2 * k))
            Next k
            For k = 0 To 8
                MBWrRegBuf(MBBuf + 119 + k) = (CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 119 + k) += CInt(CnfgSnd01Prm.Snd1HighAlrmStr(2 * k))
            Next k

            ' Covers offsets 2–127, all of which are written above, with the same 64260 upper
            ' bound as the I/O block.
            TmpChkSum = &H0US
            For k = 2 To 127
                TmpChkSum = CUInt(TmpChkSum) + CUInt(MBWrRegBuf(MBBuf + k) And &HFFS) + CUInt(MBWrRegBuf(MBBuf + k) >> 8)
            Next k
            ' Slot 6 holds the checksum of the sound 0/1 block.
            ChckSumBuf(6) = TmpChkSum

            RetVal = 1

            InitGetCnfgSnd01Prm = RetVal
            Exit Function
        Catch ex
            ShowMsgBox = False
            If ShowMsgBox = True Then
                MsgBox(ProcNam + " : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitGetCnfgSnd01Prm = 0
            Exit Function
        End Try
    End Function

    ''' <summary>
    ''' Applies the same decoding as InitSetCnfgSnd01Prm to the block at 768 and CnfgSnd23Prm, with
    ''' card 2 at offset 2 and card 3 at offset 65. Returns 1 on success, and 0 on a missing mark or
    ''' an exception.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte
        Dim k, MBBuf As Integer
        Dim RetVal As Byte
        Dim ex As Exception
        Const ProcNam As String = "InitSetCnfgSnd23Prm()"
        Dim ShowMsgBox As Boolean

        Try
            RetVal = 0

            ' Base of the third block, 128 above the sound 0/1 block.
            MBBuf = 768
            'Config Header
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(MBBuf + 0)
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(MBBuf + 1)

            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then
                InitSetCnfgSnd23Prm = RetVal
                Exit Function
            End If
            'Config Parameters Soundcard 2
            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(MBBuf + 2)
            ' Signed decoding as for cards 0 and 1: &H8000 → 0 − &H8000 = −32768.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(MBBuf + 3) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(MBBuf + 4) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(MBBuf + 5) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(MBBuf + 6) Xor &H8000) - &H8000)
            For k = 0 To 31
                CnfgSnd23Prm.Snd2Table(k) = CShort((MBRdRegBuf(MBBuf + 7 + k) Xor &H8000) - &H8000)
            Next k
            For k = 0 To 7
                CnfgSnd23Prm.Snd2NameStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 39 + k) And &HFFS)
                CnfgSnd23Prm.Snd2NameStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 39 + k) >> 8) And &HFFS)
            Next k
            For k = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 47 + k) And &HFFS)
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 47 + k) >> 8) And &HFFS)
            Next k
            For k = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 56 + k) And &HFFS)
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 56 + k) >> 8) And &HFFS)
            Next k
            'Config Parameters Soundcard 3
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(MBBuf + 65)
            ' Card 3 limits sit at offsets 66–69, mirroring card 1 in the 0/1 block.
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(MBBuf + 66) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(MBBuf + 67) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(MBBuf + 68) Xor &H8000) - &H8000)
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(MBBuf + 69) Xor &H8000) - &H8000)
            For k = 0 To 31
                CnfgSnd23Prm.Snd3Table(k) = CShort((MBRdRegBuf(MBBuf + 70 + k) Xor &H8000) - &H8000)
            Next k
            For k = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 102 + k) And &HFFS)
                CnfgSnd23Prm.Snd3NameStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 102 + k) >> 8) And &HFFS)
            Next k
            For k = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 110 + k) And &HFFS)
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 110 + k) >> 8) And &HFFS)
            Next k
            For k = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * k) = CByte(MBRdRegBuf(MBBuf + 119 + k) And &HFFS)
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * k + 1) = CByte((MBRdRegBuf(MBBuf + 119 + k) >> 8) And &HFFS)
            Next k

            RetVal = 1

            InitSetCnfgSnd23Prm = RetVal
            Exit Function
        Catch ex
            ShowMsgBox = False
            If ShowMsgBox = True Then
                MsgBox(ProcNam + " : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            InitSetCnfgSnd23Prm = 0
            Exit Function
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSnd23Prm into MBWrRegBuf at 768 with the same layout as InitGetCnfgSnd01Prm, then
    ''' stores its checksum in ChckSumBuf(7). Returns 1 on success, and 0 on a missing mark or an
    ''' exception.
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte
        Dim k, MBBuf As Integer
        Dim RetVal As Byte
        Dim TmpChkSum As UInt16
        Dim ex As Exception
        Const ProcNam As String = "InitGetCnfgSnd23Prm()"
        Dim ShowMsgBox As Boolean

        Try
            RetVal = 0

            MBBuf = 768 'Modbus Register Offset 
            'Config Header
            MBWrRegBuf(MBBuf + 0) = CnfgSnd23Prm.BlockInitMark
            MBWrRegBuf(MBBuf + 1) = 0

            ' A bad mark leaves everything after the header, and ChckSumBuf(7), untouched.
            If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then
                InitGetCnfgSnd23Prm = RetVal
                Exit Function
            End If
            'Config Parameters Soundcard 2
            MBWrRegBuf(MBBuf + 2) = CnfgSnd23Prm.Snd2TypParam
            ' Same two's-complement packing: −32768 And &HFFFF gives 32768 (&H8000), which decodes
            ' back to −32768.
            MBWrRegBuf(MBBuf + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)
            MBWrRegBuf(MBBuf + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)
            MBWrRegBuf(MBBuf + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)
            MBWrRegBuf(MBBuf + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)
            For k = 0 To 31
                MBWrRegBuf(MBBuf + 7 + k) = CUShort(CnfgSnd23Prm.Snd2Table(k) And &HFFFF)
            Next k
            For k = 0 To 7
                MBWrRegBuf(MBBuf + 39 + k) = (CUShort(CnfgSnd23Prm.Snd2NameStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 39 + k) += CInt(CnfgSnd23Prm.Snd2NameStr(2 * k))
            Next k
            For k = 0 To 8
                MBWrRegBuf(MBBuf + 47 + k) = (CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 47 + k) += CInt(CnfgSnd23Prm.Snd2LowAlrmStr(2 * k))
            Next k
            For k = 0 To 8
                MBWrRegBuf(MBBuf + 56 + k) = (CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 56 + k) += CInt(CnfgSnd23Prm.Snd2HighAlrmStr(2 * k))
            Next k
            'Config Parameters Soundcard 3
            MBWrRegBuf(MBBuf + 65) = CnfgSnd23Prm.Snd3TypParam
            MBWrRegBuf(MBBuf + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)
            MBWrRegBuf(MBBuf + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)
            MBWrRegBuf(MBBuf + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)
            MBWrRegBuf(MBBuf + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)
            For k = 0 To 31
                MBWrRegBuf(MBBuf + 70 + k) = CUShort(CnfgSnd23Prm.Snd3Table(k) And &HFFFF)
            Next k
            For k = 0 To 7
                MBWrRegBuf(MBBuf + 102 + k) = (CUShort(CnfgSnd23Prm.Snd3NameStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 102 + k) += CInt(CnfgSnd23Prm.Snd3NameStr(2 * k))
            Next k
            For k = 0 To 8
                MBWrRegBuf(MBBuf + 110 + k) = (CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 110 + k) += CInt(CnfgSnd23Prm.Snd3LowAlrmStr(2 * k))
            Next k
            For k = 0 To 8
                MBWrRegBuf(MBBuf + 119 + k) = (CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * k + 1)) << 8) And &HFF00US
                MBWrRegBuf(MBBuf + 119 + k) += CInt(CnfgSnd23Prm.Snd3HighAlrmStr(2 * k))
            Next k

            ' Byte sum over offsets 2–127 of this block, bounded at 64260 like the others.
            TmpChkSum = &H0US
            For k = 2 To 127
                TmpChkSum = CUInt(TmpChkSum) + CUInt(MBWrRegBuf(MBBuf + k) And &HFFS) + CUInt(MBWrRegBuf(MBBuf + k) >> 8)
            Next k
            ' Slot 7 holds the checksum of the sound 2/3 block.
            ChckSumBuf(7) = TmpChkSum

            RetVal = 1

            InitGetCnfgSnd23Prm = RetVal
            Exit Function
        Catch ex
            ShowMsgBox = False
            If ShowMsgBox = True Then
                MsgBox(ProcNam + " : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            ' On an exception, registers already written stay written and ChckSumBuf(7) is not
            ' updated.
            InitGetCnfgSnd23Prm = 0
            Exit Function
        End Try
    End Function

End Class
End Namespace
