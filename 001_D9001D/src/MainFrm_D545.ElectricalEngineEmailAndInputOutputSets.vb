' Copies four configuration blocks (electrical, engine, extra and I/O) between the register
' buffers and their parameter structures. The InitSet functions decode a block from MBRdRegBuf
' into CnfgEngPrm, CnfgExtrPrm or CnfgIOPrm, and the InitGet functions encode a structure into
' MBWrRegBuf and store a byte-sum checksum of the encoded block in ChckSumBuf. Each function reads
' or writes relative to the block's start offset and checks the block's init mark against
' BlockInitMark_Code before touching payload registers. Text fields are packed two bytes per
' 16-bit register, low byte first. Every function returns Rslt_OK on success and Rslt_NOK on a
' mark mismatch or any exception; the electrical block has only an encoding function here.
Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Per-block checksums filled by the InitGet functions: index 2 electrical, 3 engine, 4 extra,
    ''' 5 I/O. The array is not allocated in these functions, so it must hold at least six elements
    ''' before they run; otherwise the store throws and the function returns Rslt_NOK.
    ''' </summary>
    Dim ChckSumBuf() As UShort

    ''' <summary>
    ''' Encodes CnfgElcPrm into MBWrRegBuf starting at Ofst_CnfgElc_Regs, then sums the block's
    ''' bytes into ChckSumBuf(2).
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        'Get the ConfigElc Param structure
        Dim StrtAddr As Integer
        Dim ChckSumData As UShort
        Dim j, i As Integer
        Dim RetVal As Byte
        Dim ChckSumError As Boolean
        Try
            RetVal = Rslt_NOK
            StrtAddr = Ofst_CnfgElc_Regs

            ' The mark and a zero checksum are written before the mark is tested, so even a
            ' rejected block leaves its mark in the write buffer.
            MBWrRegBuf(StrtAddr + Ofst_CnfgBlck_InitMrk) = CnfgElcPrm.BlockInitMark
            MBWrRegBuf(StrtAddr + Ofst_CnfgBlck_ChckSum) = 0

            ' On a mismatch the payload registers keep whatever they held before and no checksum
            ' is stored.
            If CnfgElcPrm.BlockInitMark <> BlockInitMark_Code Then
                InitGetCnfgElcPrm = RetVal
                Exit Function
            End If
            i = 0
            For j = Ofst_CnfgElc_DReg1 To Ofst_CnfgElc_DReg16
                MBWrRegBuf(StrtAddr + j) = CnfgElcPrm.DRegParam(i)
                i = i + 1
            Next j
            i = 0
            ' Exactly 60 single-register parameters, copied one value per register.
            For j = Ofst_CnfgElc_SReg1 To Ofst_CnfgElc_SReg1 + 59
                MBWrRegBuf(StrtAddr + j) = CnfgElcPrm.SRegParam(i)
                i = i + 1
            Next j
            i = 0
            ' Four 21-byte strings fill 42 registers: each of the 10 passes packs two bytes into
            ' each of four registers. The first string of each pair takes bytes 0..19 in registers
            ' +0..+9, and the second takes bytes 1..20 in registers +11..+20, so it starts at an
            ' odd byte index. For example, bytes 65 and 66 at EMailServerName1(0) and (1) give
            ' register value 65 + 66*256 = 16961.
            For j = Ofst_CnfgElc_EMl1A To Ofst_CnfgElc_EMl1A + 9 'for E-Address
                MBWrRegBuf(StrtAddr + j) = CnfgElcPrm.EMailServerName1(2 * i) And 255
                MBWrRegBuf(StrtAddr + j) += (CUInt(CnfgElcPrm.EMailServerName1(2 * i + 1)) << 8) And &HFF00
                MBWrRegBuf(StrtAddr + j + 11) = CnfgElcPrm.EMailServerName2(2 * i + 1) And 255
                MBWrRegBuf(StrtAddr + j + 11) += (CUInt(CnfgElcPrm.EMailServerName2(2 * i + 2)) << 8) And &HFF00
                MBWrRegBuf(StrtAddr + j + 21) = CnfgElcPrm.EMailAccntName(2 * i) And 255
                MBWrRegBuf(StrtAddr + j + 21) += (CUInt(CnfgElcPrm.EMailAccntName(2 * i + 1)) << 8) And &HFF00
                MBWrRegBuf(StrtAddr + j + 32) = CnfgElcPrm.EMailPswrd(2 * i + 1) And 255
                MBWrRegBuf(StrtAddr + j + 32) += (CUInt(CnfgElcPrm.EMailPswrd(2 * i + 2)) << 8) And &HFF00
                i = i + 1
            Next j
            ' The middle register of each pair holds the last byte of the first string (index 20)
            ' low and the first byte of the second string (index 0) high. This joins the two
            ' 21-byte strings into one continuous 42-byte run.
            MBWrRegBuf(StrtAddr + Ofst_CnfgElc_EMl1A + 10) = CnfgElcPrm.EMailServerName1(20) And 255
            MBWrRegBuf(StrtAddr + Ofst_CnfgElc_EMl1A + 10) += (CUInt(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00
            ' Same join for the account and password strings at offset +31, between their register
            ' runs +21..+30 and +32..+41.
            MBWrRegBuf(StrtAddr + Ofst_CnfgElc_EMl1A + 31) = CnfgElcPrm.EMailAccntName(20) And 255
            MBWrRegBuf(StrtAddr + Ofst_CnfgElc_EMl1A + 31) += (CUInt(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00

            i = 0
            For j = Ofst_CnfgElc_Bit1 To Ofst_CnfgElc_Bit8
                MBWrRegBuf(StrtAddr + j) = CnfgElcPrm.BitParam(i)
                i = i + 1
            Next j

            ' The checksum adds the low and high byte of every register from block index 2 to
            ' ConfigBlock_NRegs - 1, so the first two registers of the block are left out. Each
            ' register adds at most 255 + 255 = 510.
            ChckSumData = 0
            For j = 2 To (ConfigBlock_NRegs - 1)
                ChckSumData += CUInt(MBWrRegBuf(StrtAddr + j) And 255)
                ChckSumData += CUInt(MBWrRegBuf(StrtAddr + j) >> 8)
            Next
            ' The sum is kept in ChckSumBuf, not in the block's checksum register, which stays 0
            ' in the write buffer.
            ChckSumBuf(2) = ChckSumData
            RetVal = Rslt_OK

            InitGetCnfgElcPrm = RetVal
        Catch ex As Exception
            If (ChckSumError) Then
                MsgBox("InitGetCnfgElcPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgElcPrm = Rslt_NOK
        End Try
    End Function

    ''' <summary>
    ''' Decodes the engine block from MBRdRegBuf into CnfgEngPrm, one register per array element. No
    ''' checksum is computed or compared.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        'Set the Engine param structure
        Dim StrtAddr As Integer
        Dim j, i As Integer
        Dim RetVal As Byte
        Dim ChckSumError As Boolean

        Try
            RetVal = Rslt_NOK
            StrtAddr = Ofst_CnfgEng_Regs
            ' The mark and the stored checksum are copied into the structure before the mark test,
            ' so they reflect the buffer even when decoding is refused.
            CnfgEngPrm.BlockInitMark = MBRdRegBuf(StrtAddr + Ofst_CnfgBlck_InitMrk)
            CnfgEngPrm.BlockChckSum = MBRdRegBuf(StrtAddr + Ofst_CnfgBlck_ChckSum)

            If CnfgEngPrm.BlockInitMark <> BlockInitMark_Code Then
                InitSetCnfgEngPrm = RetVal
                Exit Function
            End If
            i = 0
            For j = Ofst_CnfgEng_DReg1 To Ofst_CnfgEng_DReg16
                CnfgEngPrm.DRegParam(i) = MBRdRegBuf(StrtAddr + j)
                i = i + 1
            Next j
            i = 0
            ' The Ofst_CnfgEng_SReg1..SReg102 span of registers must not exceed the length of
            ' SRegParam, or the index throws and the result is Rslt_NOK.
            For j = Ofst_CnfgEng_SReg1 To Ofst_CnfgEng_SReg102
                CnfgEngPrm.SRegParam(i) = MBRdRegBuf(StrtAddr + j)
                i = i + 1
            Next j
            i = 0
            For j = Ofst_CnfgEng_Bit1 To Ofst_CnfgEng_Bit8
                CnfgEngPrm.BitParam(i) = MBRdRegBuf(StrtAddr + j)
                i = i + 1
            Next j

            RetVal = Rslt_OK

            InitSetCnfgEngPrm = RetVal
        Catch ex As Exception
            If (ChckSumError) Then
                MsgBox("InitSetCnfgEngPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgEngPrm = Rslt_NOK
        End Try
    End Function

    ''' <summary>
    ''' Mirror of InitSetCnfgEngPrm: writes CnfgEngPrm into MBWrRegBuf in the same register order
    ''' and stores the block's byte sum in ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        'Get the Engine param structure
        Dim StrtAddr As Integer
        Dim ChckSumData As UShort
        Dim j, i As Integer
        Dim RetVal As Byte
        Dim ChckSumError As Boolean
        Try
            RetVal = Rslt_NOK
            StrtAddr = Ofst_CnfgEng_Regs

            MBWrRegBuf(StrtAddr + Ofst_CnfgBlck_InitMrk) = CnfgEngPrm.BlockInitMark
            MBWrRegBuf(StrtAddr + Ofst_CnfgBlck_ChckSum) = 0

            If CnfgEngPrm.BlockInitMark <> BlockInitMark_Code Then
                InitGetCnfgEngPrm = RetVal
                Exit Function
            End If
            i = 0
            For j = Ofst_CnfgEng_DReg1 To Ofst_CnfgEng_DReg16
                MBWrRegBuf(StrtAddr + j) = CnfgEngPrm.DRegParam(i)
                i = i + 1
            Next j
            i = 0
            For j = Ofst_CnfgEng_SReg1 To Ofst_CnfgEng_SReg102
                MBWrRegBuf(StrtAddr + j) = CnfgEngPrm.SRegParam(i)
                i = i + 1
            Next j
            i = 0
            For j = Ofst_CnfgEng_Bit1 To Ofst_CnfgEng_Bit8
                MBWrRegBuf(StrtAddr + j) = CnfgEngPrm.BitParam(i)
                i = i + 1
            Next j

            ' Same byte-sum rule as the electrical block, so both sides must cover the same index
            ' range for sums to match.
            ChckSumData = 0
            For j = 2 To (ConfigBlock_NRegs - 1)
                ChckSumData += CUInt(MBWrRegBuf(StrtAddr + j) And 255)
                ChckSumData += CUInt(MBWrRegBuf(StrtAddr + j) >> 8)
            Next
            ChckSumBuf(3) = ChckSumData
            RetVal = Rslt_OK
            InitGetCnfgEngPrm = RetVal
        Catch ex As Exception
            If (ChckSumError) Then
                MsgBox("InitGetCnfgEngPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgEngPrm = Rslt_NOK
        End Try
    End Function

    ''' <summary>
    ''' Decodes the extra block from MBRdRegBuf into CnfgExtrPrm. It combines register pairs into
    ''' 32-bit values, unpacks four 21-byte strings and a Wi-Fi name and password, and copies the
    ''' single-register parameters.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        'Set the Extra param structure
        Dim StrtAddr As Integer
        Dim j, i As Integer
        Dim RetVal As Byte
        Dim ChckSumError As Boolean

        Try
            RetVal = Rslt_NOK
            StrtAddr = Ofst_CnfgExtr_Regs
            CnfgExtrPrm.BlockInitMark = MBRdRegBuf(StrtAddr + Ofst_CnfgBlck_InitMrk)
            CnfgExtrPrm.BlockChckSum = MBRdRegBuf(StrtAddr + Ofst_CnfgBlck_ChckSum)

            If CnfgExtrPrm.BlockInitMark <> BlockInitMark_Code Then
                InitSetCnfgExtrPrm = RetVal
                Exit Function
            End If

            ' Eight 32-bit values come from fixed register pairs at block indices 2..17, high word
            ' first. For example, registers &H0001 and &H2345 give &H00012345.
            For i = 0 To 7
                CnfgExtrPrm.DRegParam(i) = MBRdRegBuf(StrtAddr + 2 + i * 2) * 65536UI + MBRdRegBuf(StrtAddr + 3 + i * 2)
            Next i
            i = 0
            For j = Ofst_CnfgExtr_SReg1 To Ofst_CnfgExtr_SReg1 + 59
                CnfgExtrPrm.SRegParam(i) = MBRdRegBuf(StrtAddr + j)
                i = i + 1
            Next j
            i = 0
            ' Same two-pairs-of-21-byte-strings layout as the electrical block's server and
            ' account names, with the middle registers at +10 and +31.
            For j = Ofst_CnfgExtr_EMl2A To Ofst_CnfgExtr_EMl2A + 9 'for E-Address
                CnfgExtrPrm.EMailAddress2a(2 * i) = MBRdRegBuf(StrtAddr + j) And 255
                CnfgExtrPrm.EMailAddress2a(2 * i + 1) = ((MBRdRegBuf(StrtAddr + j)) >> 8) And 255
                CnfgExtrPrm.EMailAddress2b(2 * i + 1) = MBRdRegBuf(StrtAddr + j + 11) And 255
                CnfgExtrPrm.EMailAddress2b(2 * i + 2) = ((MBRdRegBuf(StrtAddr + j + 11)) >> 8) And 255
                CnfgExtrPrm.EMailAddress3a(2 * i) = MBRdRegBuf(StrtAddr + j + 21) And 255
                CnfgExtrPrm.EMailAddress3a(2 * i + 1) = ((MBRdRegBuf(StrtAddr + j + 21)) >> 8) And 255
                CnfgExtrPrm.EMailAddress3b(2 * i + 1) = MBRdRegBuf(StrtAddr + j + 32) And 255
                CnfgExtrPrm.EMailAddress3b(2 * i + 2) = ((MBRdRegBuf(StrtAddr + j + 32)) >> 8) And 255
                i = i + 1
            Next j
            CnfgExtrPrm.EMailAddress2a(20) = MBRdRegBuf(StrtAddr + Ofst_CnfgExtr_EMl2A + 10) And 255
            CnfgExtrPrm.EMailAddress2b(0) = ((MBRdRegBuf(StrtAddr + Ofst_CnfgExtr_EMl2A + 10)) >> 8) And 255
            CnfgExtrPrm.EMailAddress3a(20) = MBRdRegBuf(StrtAddr + Ofst_CnfgExtr_EMl2A + 31) And 255
            CnfgExtrPrm.EMailAddress3b(0) = ((MBRdRegBuf(StrtAddr + Ofst_CnfgExtr_EMl2A + 31)) >> 8) And 255

            ' The SSID bytes 0..15 come from block registers 2..9 and the password bytes 0..15
            ' come from registers 10..17, both low byte first.
            For i = 0 To 7
                CnfgExtrPrm.WifiSSID(2 * i) = MBRdRegBuf(StrtAddr + 2 + i) And 255
                CnfgExtrPrm.WifiSSID(2 * i + 1) = ((MBRdRegBuf(StrtAddr + 2 + i)) >> 8) And 255
                CnfgExtrPrm.WifiPassword(2 * i) = MBRdRegBuf(StrtAddr + 8 + 2 + i) And 255
                CnfgExtrPrm.WifiPassword(2 * i + 1) = ((MBRdRegBuf(StrtAddr + 8 + 2 + i)) >> 8) And 255
            Next

            i = 0
            For j = Ofst_CnfgExtr_Bit1 To Ofst_CnfgExtr_Bit8
                CnfgExtrPrm.BitParam(i) = MBRdRegBuf(StrtAddr + j)
                i = i + 1
            Next j

            RetVal = Rslt_OK

            InitSetCnfgExtrPrm = RetVal
        Catch ex As Exception
            If (ChckSumError) Then
                MsgBox("InitSetCnfgExtrPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgExtrPrm = Rslt_NOK
        End Try
    End Function

    ''' <summary>
    ''' Encodes CnfgExtrPrm into MBWrRegBuf and stores the byte sum in ChckSumBuf(4). Field order
    ''' matches InitSetCnfgExtrPrm except that the Wi-Fi registers are written last.
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        'Get the Extra param structure
        Dim StrtAddr As Integer
        Dim ChckSumData As UShort
        Dim j, i As Integer
        Dim RetVal As Byte
        Dim ChckSumError As Boolean
        Try
            RetVal = Rslt_NOK
            StrtAddr = Ofst_CnfgExtr_Regs

            MBWrRegBuf(StrtAddr + Ofst_CnfgBlck_InitMrk) = CnfgExtrPrm.BlockInitMark
            MBWrRegBuf(StrtAddr + Ofst_CnfgBlck_ChckSum) = 0

            If CnfgExtrPrm.BlockInitMark <> BlockInitMark_Code Then
                InitGetCnfgExtrPrm = RetVal
                Exit Function
            End If
            ' Each 32-bit value is split high word first: &H00012345 becomes &H0001 at index 2+2i
            ' and &H2345 at index 3+2i. The 65535 mask keeps each half within a register.
            For i = 0 To 7
                MBWrRegBuf(StrtAddr + 2 + i * 2) = (CnfgExtrPrm.DRegParam(i) >> 16) And 65535
                MBWrRegBuf(StrtAddr + 3 + i * 2) = (CnfgExtrPrm.DRegParam(i)) And 65535
            Next i
            i = 0
            For j = Ofst_CnfgExtr_SReg1 To Ofst_CnfgExtr_SReg1 + 59
                MBWrRegBuf(StrtAddr + j) = CnfgExtrPrm.SRegParam(i)
                i = i + 1
            Next j
            i = 0
            ' Byte placement mirrors the decoder exactly, so a round trip through both functions
            ' restores each string byte at its original index.
            For j = Ofst_CnfgExtr_EMl2A To Ofst_CnfgExtr_EMl2A + 9 'for E-Address
                MBWrRegBuf(StrtAddr + j) = CnfgExtrPrm.EMailAddress2a(2 * i) And 255
                MBWrRegBuf(StrtAddr + j) += (CUInt(CnfgExtrPrm.EMailAddress2a(2 * i + 1)) << 8) And &HFF00
                MBWrRegBuf(StrtAddr + j + 11) = CnfgExtrPrm.EMailAddress2b(2 * i + 1) And 255
                MBWrRegBuf(StrtAddr + j + 11) += (CUInt(CnfgExtrPrm.EMailAddress2b(2 * i + 2)) << 8) And &HFF00
                MBWrRegBuf(StrtAddr + j + 21) = CnfgExtrPrm.EMailAddress3a(2 * i) And 255
                MBWrRegBuf(StrtAddr + j + 21) += (CUInt(CnfgExtrPrm.EMailAddress3a(2 * i + 1)) << 8) And &HFF00
                MBWrRegBuf(StrtAddr + j + 32) = CnfgExtrPrm.EMailAddress3b(2 * i + 1) And 255
                MBWrRegBuf(StrtAddr + j + 32) += (CUInt(CnfgExtrPrm.EMailAddress3b(2 * i + 2)) << 8) And &HFF00
                i = i + 1
            Next j
            ' The joining registers carry the last byte of EMailAddress2a/3a low and the first
            ' byte of EMailAddress2b/3b high.
            MBWrRegBuf(StrtAddr + Ofst_CnfgExtr_EMl2A + 10) = CnfgExtrPrm.EMailAddress2a(20) And 255
            MBWrRegBuf(StrtAddr + Ofst_CnfgExtr_EMl2A + 10) += (CUInt(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00
            MBWrRegBuf(StrtAddr + Ofst_CnfgExtr_EMl2A + 31) = CnfgExtrPrm.EMailAddress3a(20) And 255
            MBWrRegBuf(StrtAddr + Ofst_CnfgExtr_EMl2A + 31) += (CUInt(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00
            i = 0
            For j = Ofst_CnfgExtr_Bit1 To Ofst_CnfgExtr_Bit8
                MBWrRegBuf(StrtAddr + j) = CnfgExtrPrm.BitParam(i)
                i = i + 1
            Next j

            ' The Wi-Fi bytes are written after the 32-bit values and bit parameters, so any
            ' register they share with those fields ends up holding the Wi-Fi bytes, and those
            ' bytes enter the checksum.
            For i = 0 To 7
                MBWrRegBuf(StrtAddr + 2 + i) = CnfgExtrPrm.WifiSSID(2 * i) And 255
                MBWrRegBuf(StrtAddr + 2 + i) += (CUInt(CnfgExtrPrm.WifiSSID(2 * i + 1)) << 8) And &HFF00
                MBWrRegBuf(StrtAddr + 8 + 2 + i) = CnfgExtrPrm.WifiPassword(2 * i) And 255
                MBWrRegBuf(StrtAddr + 8 + 2 + i) += (CUInt(CnfgExtrPrm.WifiPassword(2 * i + 1)) << 8) And &HFF00
            Next


            ChckSumData = 0
            For j = 2 To (ConfigBlock_NRegs - 1)
                ChckSumData += CUInt(MBWrRegBuf(StrtAddr + j) And 255)
                ChckSumData += CUInt(MBWrRegBuf(StrtAddr + j) >> 8)
            Next
            ' The sum is taken after every field is written, so it covers the final register
            ' contents.
            ChckSumBuf(4) = ChckSumData
            RetVal = Rslt_OK
            InitGetCnfgExtrPrm = RetVal
        Catch ex As Exception
            If (ChckSumError) Then
                MsgBox("InitGetCnfgExtrPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgExtrPrm = Rslt_NOK
        End Try
    End Function

    ''' <summary>
    ''' Decodes the I/O block from MBRdRegBuf into CnfgIOPrm: digital input, digital output and LED
    ''' parameters one per register, then one e-mail address pair and the APN name extension as
    ''' packed bytes.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        'Set the IO param structure
        Dim StrtAddr As Integer
        Dim j, i As Integer
        Dim RetVal As Byte
        Dim ChckSumError As Boolean

        Try
            RetVal = Rslt_NOK
            StrtAddr = Ofst_CnfgIO_Regs
            CnfgIOPrm.BlockInitMark = MBRdRegBuf(StrtAddr + Ofst_CnfgBlck_InitMrk)
            CnfgIOPrm.BlockChckSum = MBRdRegBuf(StrtAddr + Ofst_CnfgBlck_ChckSum)

            If CnfgIOPrm.BlockInitMark <> BlockInitMark_Code Then
                InitSetCnfgIOPrm = RetVal
                Exit Function
            End If
            i = 0
            ' One array element per register across the DgtINPrm1..DgtINPrm44 offsets; DigINParam
            ' must be at least that long.
            For j = Ofst_CnfgIO_DgtINPrm1 To Ofst_CnfgIO_DgtINPrm44
                CnfgIOPrm.DigINParam(i) = MBRdRegBuf(StrtAddr + j)
                i = i + 1
            Next j
            i = 0
            For j = Ofst_CnfgIO_DgtOUTPrm1 To Ofst_CnfgIO_DgtOUTPrm40
                CnfgIOPrm.DigOUTParam(i) = MBRdRegBuf(StrtAddr + j)
                i = i + 1
            Next j
            i = 0
            For j = Ofst_CnfgIO_LEDPrm1 To Ofst_CnfgIO_LEDPrm8
                CnfgIOPrm.LEDParam(i) = MBRdRegBuf(StrtAddr + j)
                i = i + 1
            Next j
            i = 0
            ' Only one 21-byte pair here: EMailAddress1a bytes 0..19 from registers +0..+9 and
            ' EMailAddress1b bytes 1..20 from +11..+20.
            For j = Ofst_CnfgIO_EMl1A To Ofst_CnfgIO_EMl1A + 9 'for E-Address
                CnfgIOPrm.EMailAddress1a(2 * i) = MBRdRegBuf(StrtAddr + j) And 255
                CnfgIOPrm.EMailAddress1a(2 * i + 1) = ((MBRdRegBuf(StrtAddr + j)) >> 8) And 255
                CnfgIOPrm.EMailAddress1b(2 * i + 1) = MBRdRegBuf(StrtAddr + j + 11) And 255
                CnfgIOPrm.EMailAddress1b(2 * i + 2) = ((MBRdRegBuf(StrtAddr + j + 11)) >> 8) And 255
                i = i + 1
            Next j
            ' Register +10 supplies EMailAddress1a(20) from its low byte and EMailAddress1b(0)
            ' from its high byte.
            CnfgIOPrm.EMailAddress1a(20) = MBRdRegBuf(StrtAddr + Ofst_CnfgIO_EMl1A + 10) And 255
            CnfgIOPrm.EMailAddress1b(0) = ((MBRdRegBuf(StrtAddr + Ofst_CnfgIO_EMl1A + 10)) >> 8) And 255
            i = 0
            ' Each register yields two APNNameExtn bytes, so the span APNNmXtn1..APNNmXtn8 fills
            ' twice as many bytes as registers.
            For j = Ofst_CnfgIO_APNNmXtn1 To Ofst_CnfgIO_APNNmXtn8
                CnfgIOPrm.APNNameExtn(2 * i) = MBRdRegBuf(StrtAddr + j) And 255
                CnfgIOPrm.APNNameExtn(2 * i + 1) = ((MBRdRegBuf(StrtAddr + j)) >> 8) And 255
                i = i + 1
            Next j

            RetVal = Rslt_OK

            InitSetCnfgIOPrm = RetVal
        Catch ex As Exception
            If (ChckSumError) Then
                MsgBox("InitSetCnfgIOPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitSetCnfgIOPrm = Rslt_NOK
        End Try
    End Function

    ''' <summary>
    ''' Mirror of InitSetCnfgIOPrm: encodes CnfgIOPrm into MBWrRegBuf in the same layout and stores
    ''' the byte sum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte
        'Get the IO param structure
        Dim StrtAddr As Integer
        Dim ChckSumData As UShort
        Dim j, i As Integer
        Dim RetVal As Byte
        Dim ChckSumError As Boolean
        Try
            RetVal = Rslt_NOK
            StrtAddr = Ofst_CnfgIO_Regs

            MBWrRegBuf(StrtAddr + Ofst_CnfgBlck_InitMrk) = CnfgIOPrm.BlockInitMark
            MBWrRegBuf(StrtAddr + Ofst_CnfgBlck_ChckSum) = 0

            If CnfgIOPrm.BlockInitMark <> BlockInitMark_Code Then
                InitGetCnfgIOPrm = RetVal
                Exit Function
            End If
            i = 0
            For j = Ofst_CnfgIO_DgtINPrm1 To Ofst_CnfgIO_DgtINPrm44
                MBWrRegBuf(StrtAddr + j) = CnfgIOPrm.DigINParam(i)
                i = i + 1
            Next j
            i = 0
            For j = Ofst_CnfgIO_DgtOUTPrm1 To Ofst_CnfgIO_DgtOUTPrm40
                MBWrRegBuf(StrtAddr + j) = CnfgIOPrm.DigOUTParam(i)
                i = i + 1
            Next j
            i = 0
            For j = Ofst_CnfgIO_LEDPrm1 To Ofst_CnfgIO_LEDPrm8
                MBWrRegBuf(StrtAddr + j) = CnfgIOPrm.LEDParam(i)
                i = i + 1
            Next j
            i = 0
            ' Packing matches the decoder: even byte index in the low half and the following byte
            ' in the high half, with EMailAddress1b shifted by one index.
            For j = Ofst_CnfgIO_EMl1A To Ofst_CnfgIO_EMl1A + 9 'for E-Address
                MBWrRegBuf(StrtAddr + j) = CnfgIOPrm.EMailAddress1a(2 * i) And 255
                MBWrRegBuf(StrtAddr + j) += (CUInt(CnfgIOPrm.EMailAddress1a(2 * i + 1)) << 8) And &HFF00
                MBWrRegBuf(StrtAddr + j + 11) = CnfgIOPrm.EMailAddress1b(2 * i + 1) And 255
                MBWrRegBuf(StrtAddr + j + 11) += (CUInt(CnfgIOPrm.EMailAddress1b(2 * i + 2)) << 8) And &HFF00
                i = i + 1
            Next j
            MBWrRegBuf(StrtAddr + Ofst_CnfgIO_EMl1A + 10) = CnfgIOPrm.EMailAddress1a(20) And 255
            MBWrRegBuf(StrtAddr + Ofst_CnfgIO_EMl1A + 10) += (CUInt(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00
            i = 0
            ' APNNameExtn bytes 2i and 2i+1 form one register, for example bytes 97 and 98 give 97
            ' + 98*256 = 25185.
            For j = Ofst_CnfgIO_APNNmXtn1 To Ofst_CnfgIO_APNNmXtn8
                MBWrRegBuf(StrtAddr + j) = CnfgIOPrm.APNNameExtn(2 * i) And 255
                MBWrRegBuf(StrtAddr + j) += (CUInt(CnfgIOPrm.APNNameExtn(2 * i + 1)) << 8) And &HFF00
                i = i + 1
            Next j


            ' The checksum covers block indices 2..ConfigBlock_NRegs-1, including registers no
            ' field here writes, which keep their earlier contents.
            ChckSumData = 0
            For j = 2 To (ConfigBlock_NRegs - 1)
                ChckSumData += CUInt(MBWrRegBuf(StrtAddr + j) And 255)
                ChckSumData += CUInt(MBWrRegBuf(StrtAddr + j) >> 8)
            Next
            ChckSumBuf(5) = ChckSumData
            RetVal = Rslt_OK
            InitGetCnfgIOPrm = RetVal
        Catch ex As Exception
            If (ChckSumError) Then
                MsgBox("InitGetCnfgIOPrm() : --->" + ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            InitGetCnfgIOPrm = Rslt_NOK
        End Try
    End Function

End Class

End Namespace
