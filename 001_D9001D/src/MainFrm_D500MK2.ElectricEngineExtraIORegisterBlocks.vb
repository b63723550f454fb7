' Moves four 128-register configuration blocks (electric at register 128, engine at 256, extra at
' 384, digital I/O at 512) between the Modbus register buffers and the CnfgElcPrm, CnfgEngPrm,
' CnfgExtrPrm and CnfgIOPrm objects. Each InitSet function copies MBRdRegBuf into its object. Each
' InitGet function copies its object back into MBWrRegBuf and stores a byte-sum checksum of the
' block in ChckSumBuf. Every block starts with an init mark in register 0, which must equal
' &HAAAA, and a checksum in register 1; without the mark nothing past register 1 is copied and the
' function returns 0. Text fields are packed two bytes per register, low byte first, and the
' InitSet and InitGet functions of a block use the same offsets, so a layout change must be made
' in both.
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form

    ''' <summary>
    ''' Per-block checksums filled by the InitGet functions: index 2 electric, 3 engine, 4 extra, 5
    ''' digital I/O; the computed value is kept here rather than in register 1 of the write buffer,
    ''' which those functions set to 0.
    ''' </summary>
    Dim ChckSumBuf() As UInt16

#Region "Get/Set Config from/to class"

#Region "Electric Parameters"
    ''' <summary>
    ''' Fills CnfgElcPrm from the read buffer block at register 128 and returns 1, or 0 when the
    ''' init mark is missing or any exception, such as an index past an array's end, is caught. With
    ''' a missing mark only BlockInitMark and BlockChckSum change, and every other field keeps its
    ''' previous value.
    ''' </summary>
    Private Function InitSetCnfgElcPrm() As Byte
        Try
            Dim RegIndx As Integer
            Dim BaseAddr As Integer
            Dim RetVal As Byte = 0
            BaseAddr = 128
            ' Mark and checksum are stored before the mark is tested, so these two fields are
            ' updated even when the rest of the block is rejected.
            CnfgElcPrm.BlockInitMark = MBVariable.MBRdRegBuf(BaseAddr + 0)
            CnfgElcPrm.BlockChckSum = MBVariable.MBRdRegBuf(BaseAddr + 1)
            ' Any value other than &HAAAA, including 0, stops decoding here.
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            ' Registers 2–17 hold 16 DRegParam words and registers 18–77 hold 60 SRegParam words,
            ' one register per element.
            For RegIndx = 0 To 15
                CnfgElcPrm.DRegParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 2 + RegIndx)
            Next
            For RegIndx = 0 To 59
                CnfgElcPrm.SRegParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 18 + RegIndx)
            Next
            ' Two 21-byte strings share registers 78–98. ServerName1 bytes 0–19 come from
            ' registers 78–87, low byte first, and byte 20 from the low half of register 88.
            ' ServerName2 byte 0 is the high half of 88, and bytes 1–20 come from 89–98. AccntName
            ' and Pswrd share 99–119 the same way. Example: register 78 = &H6261 gives
            ' ServerName1(0) = &H61 and ServerName1(1) = &H62.
            For RegIndx = 0 To 9
                CnfgElcPrm.EMailServerName1(2 * RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 78 + RegIndx) And &HFF
                CnfgElcPrm.EMailServerName1(2 * RegIndx + 1) = (MBVariable.MBRdRegBuf(BaseAddr + 78 + RegIndx) >> 8) And &HFF
                CnfgElcPrm.EMailServerName2(2 * RegIndx + 1) = MBVariable.MBRdRegBuf(BaseAddr + 89 + RegIndx) And &HFF
                CnfgElcPrm.EMailServerName2(2 * RegIndx + 2) = (MBVariable.MBRdRegBuf(BaseAddr + 89 + RegIndx) >> 8) And &HFF
                CnfgElcPrm.EMailAccntName(2 * RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 99 + RegIndx) And &HFF
                CnfgElcPrm.EMailAccntName(2 * RegIndx + 1) = (MBVariable.MBRdRegBuf(BaseAddr + 99 + RegIndx) >> 8) And &HFF
                CnfgElcPrm.EMailPswrd(2 * RegIndx + 1) = MBVariable.MBRdRegBuf(BaseAddr + 110 + RegIndx) And &HFF
                CnfgElcPrm.EMailPswrd(2 * RegIndx + 2) = (MBVariable.MBRdRegBuf(BaseAddr + 110 + RegIndx) >> 8) And &HFF
            Next
            ' The middle registers 88 and 109 are split outside the loop because each carries the
            ' last byte of one string and the first byte of the next.
            CnfgElcPrm.EMailServerName1(20) = MBVariable.MBRdRegBuf(BaseAddr + 88) And &HFF
            CnfgElcPrm.EMailServerName2(0) = (MBVariable.MBRdRegBuf(BaseAddr + 88) >> 8) And &HFF
            CnfgElcPrm.EMailAccntName(20) = MBVariable.MBRdRegBuf(BaseAddr + 109) And &HFF
            CnfgElcPrm.EMailPswrd(0) = (MBVariable.MBRdRegBuf(BaseAddr + 109) >> 8) And &HFF
            ' Registers 120–127 close the block with eight BitParam words, so registers 0–127 are
            ' all read.
            For RegIndx = 0 To 7
                CnfgElcPrm.BitParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 120 + RegIndx)
            Next
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgElcPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        ' Reached only after a caught exception, so the caller gets the same 0 as for a missing
        ' mark.
        Return 0
    End Function

    ''' <summary>
    ''' Writes CnfgElcPrm into the write buffer at register 128 using the same offsets as
    ''' InitSetCnfgElcPrm, then sums the block into ChckSumBuf(2). Returns 1 on success, or 0 on a
    ''' missing mark or a caught exception.
    ''' </summary>
    Private Function InitGetCnfgElcPrm() As Byte
        Try
            Dim RegIndx As Integer
            Dim BaseAddr As Integer
            Dim RetVal As Byte = 0
            Dim TmpU16 As UInt16
            BaseAddr = 128
            ' Register 0 is written even when the mark is wrong, and register 1 is always set to 0
            ' here.
            MBVariable.MBWrRegBuf(BaseAddr + 0) = CnfgElcPrm.BlockInitMark
            MBVariable.MBWrRegBuf(BaseAddr + 1) = 0
            ' With a bad mark the function returns before touching registers 2–127, so they keep
            ' whatever the write buffer already held, and ChckSumBuf(2) is left unchanged.
            If CnfgElcPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            For RegIndx = 0 To 15
                MBVariable.MBWrRegBuf(BaseAddr + 2 + RegIndx) = CnfgElcPrm.DRegParam(RegIndx)
            Next
            For RegIndx = 0 To 59
                MBVariable.MBWrRegBuf(BaseAddr + 18 + RegIndx) = CnfgElcPrm.SRegParam(RegIndx)
            Next
            ' Each register is packed low byte first: the low half is assigned, then the next
            ' byte, shifted into bits 8–15, is added. CUShort widens the byte before the shift so
            ' the shift happens in 16 bits. Example: ServerName1(0) = &H61 and (1) = &H62 give
            ' &H61 + &H6200 = &H6261.
            For RegIndx = 0 To 9
                MBVariable.MBWrRegBuf(BaseAddr + 78 + RegIndx) = CnfgElcPrm.EMailServerName1(2 * RegIndx) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 78 + RegIndx) += (CUShort(CnfgElcPrm.EMailServerName1(2 * RegIndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAddr + 89 + RegIndx) = CnfgElcPrm.EMailServerName2(2 * RegIndx + 1) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 89 + RegIndx) += (CUShort(CnfgElcPrm.EMailServerName2(2 * RegIndx + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAddr + 99 + RegIndx) = CnfgElcPrm.EMailAccntName(2 * RegIndx) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 99 + RegIndx) += (CUShort(CnfgElcPrm.EMailAccntName(2 * RegIndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAddr + 110 + RegIndx) = CnfgElcPrm.EMailPswrd(2 * RegIndx + 1) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 110 + RegIndx) += (CUShort(CnfgElcPrm.EMailPswrd(2 * RegIndx + 2)) << 8) And &HFF00
            Next
            ' Registers 88 and 109 join two strings, with the last byte of the first string as the
            ' low half and byte 0 of the second as the high half, the inverse of the split in
            ' InitSetCnfgElcPrm.
            MBVariable.MBWrRegBuf(BaseAddr + 88) = CnfgElcPrm.EMailServerName1(20) And &HFF
            MBVariable.MBWrRegBuf(BaseAddr + 88) += (CUShort(CnfgElcPrm.EMailServerName2(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(BaseAddr + 109) = CnfgElcPrm.EMailAccntName(20) And &HFF
            MBVariable.MBWrRegBuf(BaseAddr + 109) += (CUShort(CnfgElcPrm.EMailPswrd(0)) << 8) And &HFF00
            For RegIndx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAddr + 120 + RegIndx) = CnfgElcPrm.BitParam(RegIndx)
            Next
            ' The checksum covers registers 2–127 (126 registers) and adds each register's low and
            ' high bytes separately, so &H6261 adds &H61 + &H62 = 195. The largest possible sum,
            ' 126 × 2 × 255 = 64260, stays below 65535, so the UInt16 accumulator cannot overflow.
            TmpU16 = 0
            For RegIndx = 2 To 128 - 1 'CNFG_MB_REG_SIZE <- 128
                TmpU16 += (MBVariable.MBWrRegBuf(BaseAddr + RegIndx) And &HFF) + (MBVariable.MBWrRegBuf(BaseAddr + RegIndx) >> 8)
            Next
            ChckSumBuf(2) = TmpU16
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgElcPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

#End Region

#Region "Engine Parameters"

    ''' <summary>
    ''' Reads the engine block at register 256 into CnfgEngPrm, with the same mark check and return
    ''' values as InitSetCnfgElcPrm. The block has no text: 16 DRegParam words in registers 2–17,
    ''' 102 SRegParam words in 18–119 and eight BitParam words in 120–127.
    ''' </summary>
    Private Function InitSetCnfgEngPrm() As Byte
        Try
            Dim RegIndx As Integer
            Dim BaseAddr As Integer
            Dim RetVal As Byte = 0
            BaseAddr = 256
            CnfgEngPrm.BlockInitMark = MBVariable.MBRdRegBuf(BaseAddr + 0)
            CnfgEngPrm.BlockChckSum = MBVariable.MBRdRegBuf(BaseAddr + 1)
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            For RegIndx = 0 To 15
                CnfgEngPrm.DRegParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 2 + RegIndx)
            Next
            ' 102 words starting at offset 18 end at register 119, just before BitParam at 120, so
            ' registers 0–127 are all used.
            For RegIndx = 0 To 101
                CnfgEngPrm.SRegParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 18 + RegIndx)
            Next
            For RegIndx = 0 To 7
                CnfgEngPrm.BitParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 120 + RegIndx)
            Next
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Writes CnfgEngPrm into the write buffer at register 256 with the offsets of
    ''' InitSetCnfgEngPrm, then stores the byte sum of registers 2–127 in ChckSumBuf(3).
    ''' </summary>
    Private Function InitGetCnfgEngPrm() As Byte
        Try
            Dim RegIndx As Integer
            Dim BaseAddr As Integer
            Dim RetVal As Byte = 0
            Dim TmpU16 As UInt16
            BaseAddr = 256
            MBVariable.MBWrRegBuf(BaseAddr + 0) = CnfgEngPrm.BlockInitMark
            MBVariable.MBWrRegBuf(BaseAddr + 1) = 0
            If CnfgEngPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            For RegIndx = 0 To 15
                MBVariable.MBWrRegBuf(BaseAddr + 2 + RegIndx) = CnfgEngPrm.DRegParam(RegIndx)
            Next
            For RegIndx = 0 To 101
                MBVariable.MBWrRegBuf(BaseAddr + 18 + RegIndx) = CnfgEngPrm.SRegParam(RegIndx)
            Next
            For RegIndx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAddr + 120 + RegIndx) = CnfgEngPrm.BitParam(RegIndx)
            Next
            ' Same byte-sum rule as the electric block, applied here to buffer registers 258–383.
            TmpU16 = 0
            For RegIndx = 2 To 128 - 1 'CNFG_MB_REG_SIZE <- 128
                TmpU16 += (MBVariable.MBWrRegBuf(BaseAddr + RegIndx) And &HFF) + (MBVariable.MBWrRegBuf(BaseAddr + RegIndx) >> 8)
            Next
            ChckSumBuf(3) = TmpU16
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgEngPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

#End Region

#Region "Extra Parameters"

    ''' <summary>
    ''' Reads the extra block at register 384 into CnfgExtrPrm. Unlike the other blocks, each
    ''' DRegParam value spans two registers, and the block holds four email strings plus Wi-Fi SSID
    ''' and password bytes.
    ''' </summary>
    Private Function InitSetCnfgExtrPrm() As Byte
        Try
            Dim RegIndx As Integer
            Dim BaseAddr As Integer
            Dim RetVal As Byte = 0
            BaseAddr = 384
            CnfgExtrPrm.BlockInitMark = MBVariable.MBRdRegBuf(BaseAddr + 0)
            CnfgExtrPrm.BlockChckSum = MBVariable.MBRdRegBuf(BaseAddr + 1)
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            For RegIndx = 0 To 7
                ' Each DRegParam is a 32-bit value built from two registers, high word first:
                ' registers 2 and 3 give element 0, and registers 16 and 17 give element 7.
                ' Example: &H0001 and &H86A0 give 65536 + 34464 = 100000. CUInt is applied before
                ' the multiply so the product is computed in unsigned 32-bit.
                CnfgExtrPrm.DRegParam(RegIndx) = CUInt(MBVariable.MBRdRegBuf(BaseAddr + 2 + (RegIndx * 2))) * 65536UI + MBVariable.MBRdRegBuf(BaseAddr + 3 + (RegIndx * 2))
            Next
            For RegIndx = 0 To 59
                CnfgExtrPrm.SRegParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 18 + RegIndx)
            Next
            ' Uses the same 21-register string-pair packing as the electric block:
            ' EMailAddress2a/2b in registers 78–98 and EMailAddress3a/3b in 99–119.
            For RegIndx = 0 To 9
                CnfgExtrPrm.EMailAddress2a(2 * RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 78 + RegIndx) And &HFF
                CnfgExtrPrm.EMailAddress2a(2 * RegIndx + 1) = (MBVariable.MBRdRegBuf(BaseAddr + 78 + RegIndx) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress2b(2 * RegIndx + 1) = MBVariable.MBRdRegBuf(BaseAddr + 89 + RegIndx) And &HFF
                CnfgExtrPrm.EMailAddress2b(2 * RegIndx + 2) = (MBVariable.MBRdRegBuf(BaseAddr + 89 + RegIndx) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress3a(2 * RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 99 + RegIndx) And &HFF
                CnfgExtrPrm.EMailAddress3a(2 * RegIndx + 1) = (MBVariable.MBRdRegBuf(BaseAddr + 99 + RegIndx) >> 8) And &HFF
                CnfgExtrPrm.EMailAddress3b(2 * RegIndx + 1) = MBVariable.MBRdRegBuf(BaseAddr + 110 + RegIndx) And &HFF
                CnfgExtrPrm.EMailAddress3b(2 * RegIndx + 2) = (MBVariable.MBRdRegBuf(BaseAddr + 110 + RegIndx) >> 8) And &HFF
            Next
            CnfgExtrPrm.EMailAddress2a(20) = MBVariable.MBRdRegBuf(BaseAddr + 88) And &HFF
            CnfgExtrPrm.EMailAddress2b(0) = (MBVariable.MBRdRegBuf(BaseAddr + 88) >> 8) And &HFF
            CnfgExtrPrm.EMailAddress3a(20) = MBVariable.MBRdRegBuf(BaseAddr + 109) And &HFF
            CnfgExtrPrm.EMailAddress3b(0) = (MBVariable.MBRdRegBuf(BaseAddr + 109) >> 8) And &HFF
            ' SSID bytes 0–15 come from registers 2–9 and password bytes 0–15 from registers 10–17
            ' (8 + 2 + RegIndx), low byte first. These are the same registers decoded into
            ' DRegParam above, so both fields are filled from one set of words.
            For RegIndx = 0 To 7
                CnfgExtrPrm.WifiSSID(2 * RegIndx) = (MBVariable.MBRdRegBuf(BaseAddr + 2 + RegIndx)) And &HFF
                CnfgExtrPrm.WifiSSID(2 * RegIndx + 1) = ((MBVariable.MBRdRegBuf(BaseAddr + 2 + RegIndx)) >> 8) And &HFF
                CnfgExtrPrm.WifiPassword(2 * RegIndx) = (MBVariable.MBRdRegBuf(BaseAddr + 8 + 2 + RegIndx)) And &HFF
                CnfgExtrPrm.WifiPassword(2 * RegIndx + 1) = ((MBVariable.MBRdRegBuf(BaseAddr + 8 + 2 + RegIndx)) >> 8) And &HFF
            Next
            For RegIndx = 0 To 7
                CnfgExtrPrm.BitParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 120 + RegIndx)
            Next
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Writes CnfgExtrPrm into the write buffer at register 384, then stores the byte sum of
    ''' registers 2–127 in ChckSumBuf(4).
    ''' </summary>
    Private Function InitGetCnfgExtrPrm() As Byte
        Try
            Dim RegIndx As Integer
            Dim BaseAddr As Integer
            Dim RetVal As Byte = 0
            Dim TmpU16 As UInt16
            BaseAddr = 384
            MBVariable.MBWrRegBuf(BaseAddr + 0) = CnfgExtrPrm.BlockInitMark
            MBVariable.MBWrRegBuf(BaseAddr + 1) = 0
            If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            ' Splits each 32-bit DRegParam into its high word at the even offset and its low word
            ' at the next register, so 100000 becomes &H0001 in register 2 and &H86A0 in register
            ' 3.
            For RegIndx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAddr + 2 + (RegIndx * 2)) = (CnfgExtrPrm.DRegParam(RegIndx) >> 16) And &HFFFFUI
                MBVariable.MBWrRegBuf(BaseAddr + 3 + (RegIndx * 2)) = CnfgExtrPrm.DRegParam(RegIndx) And &HFFFFUI
            Next
            For RegIndx = 0 To 59
                MBVariable.MBWrRegBuf(BaseAddr + 18 + RegIndx) = CnfgExtrPrm.SRegParam(RegIndx)
            Next
            For RegIndx = 0 To 9
                MBVariable.MBWrRegBuf(BaseAddr + 78 + RegIndx) = CnfgExtrPrm.EMailAddress2a(2 * RegIndx) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 78 + RegIndx) += (CUShort(CnfgExtrPrm.EMailAddress2a(2 * RegIndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAddr + 89 + RegIndx) = CnfgExtrPrm.EMailAddress2b(2 * RegIndx + 1) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 89 + RegIndx) += (CUShort(CnfgExtrPrm.EMailAddress2b(2 * RegIndx + 2)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAddr + 99 + RegIndx) = CnfgExtrPrm.EMailAddress3a(2 * RegIndx) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 99 + RegIndx) += (CUShort(CnfgExtrPrm.EMailAddress3a(2 * RegIndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAddr + 110 + RegIndx) = CnfgExtrPrm.EMailAddress3b(2 * RegIndx + 1) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 110 + RegIndx) += (CUShort(CnfgExtrPrm.EMailAddress3b(2 * RegIndx + 2)) << 8) And &HFF00
            Next
            MBVariable.MBWrRegBuf(BaseAddr + 88) = CnfgExtrPrm.EMailAddress2a(20) And &HFF
            MBVariable.MBWrRegBuf(BaseAddr + 88) += (CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And &HFF00
            MBVariable.MBWrRegBuf(BaseAddr + 109) = CnfgExtrPrm.EMailAddress3a(20) And &HFF
            MBVariable.MBWrRegBuf(BaseAddr + 109) += (CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And &HFF00
            For RegIndx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAddr + 120 + RegIndx) = CnfgExtrPrm.BitParam(RegIndx)
            Next
            ' This loop runs after the DRegParam loop and rewrites registers 2–17, so the SSID and
            ' password bytes are the values left in those registers and the values summed by the
            ' checksum below.
            For RegIndx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAddr + 2 + RegIndx) = CnfgExtrPrm.WifiSSID(2 * RegIndx) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 2 + RegIndx) += (CUShort(CnfgExtrPrm.WifiSSID(2 * RegIndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAddr + 8 + 2 + RegIndx) = CnfgExtrPrm.WifiPassword(2 * RegIndx) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 8 + 2 + RegIndx) += (CUShort(CnfgExtrPrm.WifiPassword(2 * RegIndx + 1)) << 8) And &HFF00
            Next
            ' Same byte-sum rule as the other blocks, applied here to buffer registers 386–511.
            TmpU16 = 0
            For RegIndx = 2 To 128 - 1 'CNFG_MB_REG_SIZE <- 128
                TmpU16 += (MBVariable.MBWrRegBuf(BaseAddr + RegIndx) And &HFF) + (MBVariable.MBWrRegBuf(BaseAddr + RegIndx) >> 8)
            Next
            ChckSumBuf(4) = TmpU16
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgExtrPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

#End Region

#Region "DIO Parameters"
    ''' <summary>
    ''' Reads the digital I/O block at register 512 into CnfgIOPrm. The layout is 44 DigINParam
    ''' words in 2–45, 40 DigOUTParam words in 46–85, 8 LEDParam words in 86–93, an email string
    ''' pair in 94–114 and 16 APN extension bytes in 115–122. This block has no BitParam section.
    ''' </summary>
    Private Function InitSetCnfgIOPrm() As Byte
        Try
            Dim RegIndx As Integer
            Dim BaseAddr As Integer
            Dim RetVal As Byte = 0
            BaseAddr = 512
            CnfgIOPrm.BlockInitMark = MBVariable.MBRdRegBuf(BaseAddr + 0)
            CnfgIOPrm.BlockChckSum = MBVariable.MBRdRegBuf(BaseAddr + 1)
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            For RegIndx = 0 To 43
                CnfgIOPrm.DigINParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 2 + RegIndx)
            Next
            For RegIndx = 0 To 39
                CnfgIOPrm.DigOUTParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 46 + RegIndx)
            Next
            For RegIndx = 0 To 7
                CnfgIOPrm.LEDParam(RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 86 + RegIndx)
            Next
            ' EMailAddress1a bytes 0–19 come from registers 94–103 and byte 20 from the low half
            ' of register 104. EMailAddress1b byte 0 is the high half of 104, and bytes 1–20 come
            ' from 105–114.
            For RegIndx = 0 To 9
                CnfgIOPrm.EMailAddress1a(2 * RegIndx) = MBVariable.MBRdRegBuf(BaseAddr + 94 + RegIndx) And &HFF
                CnfgIOPrm.EMailAddress1a(2 * RegIndx + 1) = (MBVariable.MBRdRegBuf(BaseAddr + 94 + RegIndx) >> 8) And &HFF
                CnfgIOPrm.EMailAddress1b(2 * RegIndx + 1) = MBVariable.MBRdRegBuf(BaseAddr + 105 + RegIndx) And &HFF
                CnfgIOPrm.EMailAddress1b(2 * RegIndx + 2) = (MBVariable.MBRdRegBuf(BaseAddr + 105 + RegIndx) >> 8) And &HFF
            Next
            CnfgIOPrm.EMailAddress1a(20) = MBVariable.MBRdRegBuf(BaseAddr + 104) And &HFF
            CnfgIOPrm.EMailAddress1b(0) = (MBVariable.MBRdRegBuf(BaseAddr + 104) >> 8) And &HFF
            ' Registers 115–122 give 16 bytes, low byte first; registers 123–127 are not read into
            ' CnfgIOPrm.
            For RegIndx = 0 To 7
                CnfgIOPrm.APNNameExtn(2 * RegIndx) = (MBVariable.MBRdRegBuf(BaseAddr + 115 + RegIndx)) And &HFF
                CnfgIOPrm.APNNameExtn(2 * RegIndx + 1) = ((MBVariable.MBRdRegBuf(BaseAddr + 115 + RegIndx)) >> 8) And &HFF
            Next
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitSetCnfgIOPrm() : ---> " & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

    ''' <summary>
    ''' Writes CnfgIOPrm into the write buffer at register 512 with the offsets of InitSetCnfgIOPrm,
    ''' then stores the byte sum in ChckSumBuf(5).
    ''' </summary>
    Private Function InitGetCnfgIOPrm() As Byte
        Try
            Dim RegIndx As Integer
            Dim BaseAddr As Integer
            Dim RetVal As Byte = 0
            Dim TmpU16 As UInt16
            BaseAddr = 512
            MBVariable.MBWrRegBuf(BaseAddr + 0) = CnfgIOPrm.BlockInitMark
            MBVariable.MBWrRegBuf(BaseAddr + 1) = 0
            If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                Return RetVal
            End If
            For RegIndx = 0 To 43
                MBVariable.MBWrRegBuf(BaseAddr + 2 + RegIndx) = CnfgIOPrm.DigINParam(RegIndx)
            Next
            For RegIndx = 0 To 39
                MBVariable.MBWrRegBuf(BaseAddr + 46 + RegIndx) = CnfgIOPrm.DigOUTParam(RegIndx)
            Next
            For RegIndx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAddr + 86 + RegIndx) = CnfgIOPrm.LEDParam(RegIndx)
            Next
            For RegIndx = 0 To 9
                MBVariable.MBWrRegBuf(BaseAddr + 94 + RegIndx) = CnfgIOPrm.EMailAddress1a(2 * RegIndx) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 94 + RegIndx) += (CUShort(CnfgIOPrm.EMailAddress1a(2 * RegIndx + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(BaseAddr + 105 + RegIndx) = CnfgIOPrm.EMailAddress1b(2 * RegIndx + 1) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 105 + RegIndx) += (CUShort(CnfgIOPrm.EMailAddress1b(2 * RegIndx + 2)) << 8) And &HFF00
            Next
            MBVariable.MBWrRegBuf(BaseAddr + 104) = CnfgIOPrm.EMailAddress1a(20) And &HFF
            MBVariable.MBWrRegBuf(BaseAddr + 104) += (CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And &HFF00
            ' APN bytes are packed into registers 115–122. Registers 123–127 are not written by
            ' this function, so the checksum below includes whatever those five registers already
            ' hold.
            For RegIndx = 0 To 7
                MBVariable.MBWrRegBuf(BaseAddr + 115 + RegIndx) = CnfgIOPrm.APNNameExtn(2 * RegIndx) And &HFF
                MBVariable.MBWrRegBuf(BaseAddr + 115 + RegIndx) += (CUShort(CnfgIOPrm.APNNameExtn(2 * RegIndx + 1)) << 8) And &HFF00
            Next
            'modbus block chcksum:
            TmpU16 = 0
            ' Same byte-sum rule as the other blocks, applied here to buffer registers 514–639.
            For RegIndx = 2 To 128 - 1 'CNFG_MB_REG_SIZE <- 128
                TmpU16 += (MBVariable.MBWrRegBuf(BaseAddr + RegIndx) And &HFF) + (MBVariable.MBWrRegBuf(BaseAddr + RegIndx) >> 8)
            Next
            ChckSumBuf(5) = TmpU16
            RetVal = 1
            Return RetVal
        Catch ex As Exception
            If False Then
                MsgBox("InitGetCnfgIOPrm() : --->" & ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
        End Try
        Return 0
    End Function

#End Region

#End Region

End Class
End Namespace
