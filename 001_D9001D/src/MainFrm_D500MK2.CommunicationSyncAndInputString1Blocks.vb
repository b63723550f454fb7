' Converts three configuration blocks between structures held on the form and the shared register
' buffers in MBVariable. Each block is 128 sixteen-bit registers long and starts at offset 1152,
' 1280 or 1408. The InitSet functions fill a structure from MBRdRegBuf. The InitGet functions fill
' MBWrRegBuf from a structure and store a byte-sum checksum in ChckSumBuf slots 10, 11 and 12.
' Register 0 of every block holds an init mark and register 1 a checksum word; each function
' returns 1 only when the mark equals &HAAAA and copying completes, and returns 0 on a wrong mark
' or any exception.
Imports System.Convert
Imports System.Timers
Imports System.Drawing.Color

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits Form

    ''' <summary>
    ''' Synchronisation parameter block: InitSetCnfgSynPrm fills it from the read buffer and
    ''' InitGetCnfgSynPrm copies it back to the write buffer, so edits made between those two calls
    ''' are what gets written.
    ''' </summary>
    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr


    ''' <summary>
    ''' Packs CnfgCommPrm into write registers 1152 to 1279, two bytes per register, and stores the
    ''' block's byte checksum in ChckSumBuf(10). Returns 1 on success, and 0 if the init mark is
    ''' wrong or an exception occurs.
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        Dim LoopVar, LoopVar1 As Integer
        Dim RetVal As Byte
        Dim ChckSumByte As UShort, RefAddr As Integer

        Try
            RetVal = 0

            ' Register 0 receives the init mark and register 1 is cleared before the mark is
            ' checked, so both are written even when the function then returns 0.
            RefAddr = 1152
            MBVariable.MBWrRegBuf((RefAddr) + 0) = CnfgCommPrm.BlockInitMark
            MBVariable.MBWrRegBuf((RefAddr) + 1) = 0

            ' A block whose mark is not &HAAAA is treated as uninitialised: the data registers 2
            ' to 127 and ChckSumBuf(10) are left as they were.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgCommPrm = RetVal
                Exit Function
            End If

            ' The loop bound 9 + 1 gives eleven iterations (0 to 10), so each of these three
            ' fields takes eleven registers: 2 to 12, 13 to 23 and 24 to 34. Indices up to 21 are
            ' read, so each source array needs at least 22 elements.
            For LoopVar = 0 To (9 + 1)
                ' Element 2k goes to the high byte and element 2k is then added as the low byte;
                ' for example bytes &H12 and &H34 at indices 0 and 1 give register value &H3412.
                ' The mask keeps the shifted value inside the upper byte.
                MBVariable.MBWrRegBuf((RefAddr) + 2 + LoopVar) = ((CUShort(CnfgCommPrm.EngineSiteID((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 2 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 2 + LoopVar) + CnfgCommPrm.EngineSiteID((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 13 + LoopVar) = ((CUShort(CnfgCommPrm.EngineSerialNo((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 13 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 13 + LoopVar) + CnfgCommPrm.EngineSerialNo((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 24 + LoopVar) = ((CUShort(CnfgCommPrm.PingAddress((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 24 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 24 + LoopVar) + CnfgCommPrm.PingAddress((2 * LoopVar))
            Next LoopVar

            ' Eight iterations pack 16 bytes per field. Each field uses 8 consecutive registers:
            ' 35, 43, 51 and 59 for the four phone numbers, then 83, 91, 99 and 107 for the later
            ' fields, ending at register 114.
            For LoopVar = 0 To (7)
                MBVariable.MBWrRegBuf((RefAddr) + 35 + LoopVar) = ((CUShort(CnfgCommPrm.PhoneNumber1((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 35 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 35 + LoopVar) + CnfgCommPrm.PhoneNumber1((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 43 + LoopVar) = ((CUShort(CnfgCommPrm.PhoneNumber2((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 43 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 43 + LoopVar) + CnfgCommPrm.PhoneNumber2((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 51 + LoopVar) = ((CUShort(CnfgCommPrm.PhoneNumber3((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 51 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 51 + LoopVar) + CnfgCommPrm.PhoneNumber3((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 59 + LoopVar) = ((CUShort(CnfgCommPrm.PhoneNumber4((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 59 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 59 + LoopVar) + CnfgCommPrm.PhoneNumber4((2 * LoopVar))

                ' These four fields start at 83, after the domain-name and address registers 67 to
                ' 82 are filled by the later loops, so register order does not follow code order.
                MBVariable.MBWrRegBuf((RefAddr) + 83 + LoopVar) = ((CUShort(CnfgCommPrm.APNUserName((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 83 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 83 + LoopVar) + CnfgCommPrm.APNUserName((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 91 + LoopVar) = ((CUShort(CnfgCommPrm.APNPassword((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 91 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 91 + LoopVar) + CnfgCommPrm.APNPassword((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 99 + LoopVar) = ((CUShort(CnfgCommPrm.APNName((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 99 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 99 + LoopVar) + CnfgCommPrm.APNName((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 107 + LoopVar) = ((CUShort(CnfgCommPrm.SMSServCenterNo((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 107 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 107 + LoopVar) + CnfgCommPrm.SMSServCenterNo((2 * LoopVar))
            Next LoopVar

            ' The domain-name field has 21 bytes: ten full registers 67 to 76 hold bytes 0 to 19,
            ' and byte 20 goes alone into register 77.
            For LoopVar = 0 To (9)
                MBVariable.MBWrRegBuf((RefAddr) + 67 + LoopVar) = ((CUShort(CnfgCommPrm.DNSDomainNameExtn((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 67 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 67 + LoopVar) + CnfgCommPrm.DNSDomainNameExtn((2 * LoopVar))
            Next LoopVar
            ' Only the low byte of register 77 is used, so its high byte is zero. Register 78 is
            ' not written anywhere in this function, but it lies inside the checksum range below,
            ' so the sum includes whatever value it already holds.
            MBVariable.MBWrRegBuf((RefAddr) + 77) = CnfgCommPrm.DNSDomainNameExtn((2 * 10))

            ' Each address field is four bytes, so two iterations fill two registers per field.
            ' The pairs land at 115 to 126, with the DNS server and annunciator pairs at 79 to 82
            ' between the domain name and the APN fields.
            For LoopVar = 0 To (1)
                MBVariable.MBWrRegBuf((RefAddr) + 115 + LoopVar) = ((CUShort(CnfgCommPrm.NetworkIP((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 115 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 115 + LoopVar) + CnfgCommPrm.NetworkIP((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 117 + LoopVar) = ((CUShort(CnfgCommPrm.GatewayIP((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 117 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 117 + LoopVar) + CnfgCommPrm.GatewayIP((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 119 + LoopVar) = ((CUShort(CnfgCommPrm.SubnetMask((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 119 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 119 + LoopVar) + CnfgCommPrm.SubnetMask((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 121 + LoopVar) = ((CUShort(CnfgCommPrm.UserIPNumber1((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 121 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 121 + LoopVar) + CnfgCommPrm.UserIPNumber1((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 123 + LoopVar) = ((CUShort(CnfgCommPrm.UserIPNumber2((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 123 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 123 + LoopVar) + CnfgCommPrm.UserIPNumber2((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 125 + LoopVar) = ((CUShort(CnfgCommPrm.UserIPNumber3((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 125 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 125 + LoopVar) + CnfgCommPrm.UserIPNumber3((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 79 + LoopVar) = ((CUShort(CnfgCommPrm.DnsServerIp((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 79 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 79 + LoopVar) + CnfgCommPrm.DnsServerIp((2 * LoopVar))

                MBVariable.MBWrRegBuf((RefAddr) + 81 + LoopVar) = ((CUShort(CnfgCommPrm.AnnunciatorIP((2 * LoopVar) + 1)) << 8) And (&HFF00))
                MBVariable.MBWrRegBuf((RefAddr) + 81 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 81 + LoopVar) + CnfgCommPrm.AnnunciatorIP((2 * LoopVar))
            Next LoopVar
            ' Register 127 is the last one in the block and is filled from the two filler bytes,
            ' so the checksum loop always covers fully defined low and high bytes here.
            MBVariable.MBWrRegBuf((RefAddr) + 127) = ((CUShort(CnfgCommPrm.DummyByte2) << 8) And (&HFF00))
            MBVariable.MBWrRegBuf((RefAddr) + 127) = MBVariable.MBWrRegBuf((RefAddr) + 127) + CnfgCommPrm.DummyByte1

            ' The checksum adds the low and high byte of every data register 2 to 127; registers 0
            ' and 1 are excluded. The largest possible total is 126 registers × 2 bytes × 255 =
            ' 64260, which still fits in a UShort, so the sum cannot overflow.
            ChckSumByte = 0
            For LoopVar1 = 2 To (127)
                ChckSumByte = ChckSumByte + (MBVariable.MBWrRegBuf((RefAddr) + LoopVar1) And &HFF) + (MBVariable.MBWrRegBuf((RefAddr) + LoopVar1) >> 8)
            Next LoopVar1
            ' The checksum is kept in ChckSumBuf rather than in register 1, which stays 0 in the
            ' write buffer.
            ChckSumBuf(10) = ChckSumByte

            RetVal = 1
            InitGetCnfgCommPrm = RetVal

        Catch ex As Exception

            ' Exceptions such as an index past the end of a source array are shown only when
            ' tracing is on. Registers already written before the failure stay in the buffer.
            If (MBVariable.TraceOnFlag) Then
                MsgBox("InitGetCnfgCommPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            InitGetCnfgCommPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Reads block 1280 from the read buffer into CnfgSynPrm: 14 D registers, 102 S registers and 8
    ''' bit registers, copied as whole 16-bit values. Returns 1 on success, 0 on a wrong mark or
    ''' exception.
    ''' </summary>
    Private Function InitSetCnfgSynPrm() As Byte
        Dim LoopVar As Integer
        Dim RetVal As Byte = Nothing
        Dim RefAddr As Integer
        Try
            RetVal = 0

            RefAddr = 1280
            ' Mark and checksum are copied before the mark test, so a rejected block still
            ' overwrites these two fields of CnfgSynPrm. The checksum is stored only and is not
            ' compared with the data in this function.
            CnfgSynPrm.BlockInitMark = MBVariable.MBRdRegBuf((RefAddr) + 0)
            CnfgSynPrm.BlockChckSum = MBVariable.MBRdRegBuf((RefAddr) + 1)


            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgSynPrm = RetVal
                Exit Function
            End If

            ' Registers 2 to 15 map to DRegParam(0) to DRegParam(13). Registers 16 and 17 are
            ' skipped, and S parameters begin at 18.
            For LoopVar = 0 To (13)
                CnfgSynPrm.DRegParam(LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 2 + LoopVar)
            Next LoopVar

            ' 102 values fill registers 18 to 119, and the eight bit-parameter registers 120 to
            ' 127 complete the 128-register block.
            For LoopVar = 0 To (101)
                CnfgSynPrm.SRegParam(LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 18 + LoopVar)
            Next LoopVar

            For LoopVar = 0 To (7)
                CnfgSynPrm.BitParam(LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 120 + LoopVar)
            Next LoopVar

            RetVal = 1
            InitSetCnfgSynPrm = RetVal

        Catch ex As Exception

            If (MBVariable.TraceOnFlag) Then
                MsgBox("InitSetCnfgSynPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            InitSetCnfgSynPrm = 0
        End Try
    End Function
    ''' <summary>
    ''' Writes CnfgSynPrm back into write registers 1280 to 1407 using the same layout
    ''' InitSetCnfgSynPrm reads, then stores the block checksum in ChckSumBuf(11).
    ''' </summary>
    Private Function InitGetCnfgSynPrm() As Byte
        Dim LoopVar As Integer
        Dim RetVal As Byte
        Dim ChckSumByte As UShort, RefAddr As Integer
        Try
            RetVal = 0

            RefAddr = 1280
            MBVariable.MBWrRegBuf((RefAddr) + 0) = CnfgSynPrm.BlockInitMark
            MBVariable.MBWrRegBuf((RefAddr) + 1) = 0

            ' As in the other blocks, the mark and a zero checksum word are written first, and
            ' nothing else is touched when the mark is not &HAAAA.
            If (CnfgSynPrm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgSynPrm = RetVal
                Exit Function
            End If

            ' Registers 16 and 17 are not written here, but the checksum loop covers them, so
            ' their current contents count toward ChckSumBuf(11).
            For LoopVar = 0 To (13)
                MBVariable.MBWrRegBuf((RefAddr) + 2 + LoopVar) = CnfgSynPrm.DRegParam(LoopVar)
            Next LoopVar

            For LoopVar = 0 To (101)
                MBVariable.MBWrRegBuf((RefAddr) + 18 + LoopVar) = CnfgSynPrm.SRegParam(LoopVar)
            Next LoopVar

            For LoopVar = 0 To (7)
                MBVariable.MBWrRegBuf((RefAddr) + 120 + LoopVar) = CnfgSynPrm.BitParam(LoopVar)
            Next LoopVar

            ' Whole-register parameters are still summed byte by byte, matching the byte-sum used
            ' for the other blocks; for example a register holding &H0102 adds 1 + 2 = 3.
            ChckSumByte = 0
            For LoopVar = 2 To (127)
                ChckSumByte = ChckSumByte + (MBVariable.MBWrRegBuf((RefAddr) + LoopVar) And &HFF) + (MBVariable.MBWrRegBuf((RefAddr) + LoopVar) >> 8)
            Next LoopVar
            ChckSumBuf(11) = ChckSumByte

            RetVal = 1
            InitGetCnfgSynPrm = RetVal
        Catch ex As Exception

            If (MBVariable.TraceOnFlag) Then
                MsgBox("InitGetCnfgSynPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            InitGetCnfgSynPrm = 0
        End Try

    End Function
    ''' <summary>
    ''' Unpacks twelve 21-byte input strings from read registers 1408 to 1535 into CnfgInStr1Prm.
    ''' The strings are stored back to back as 252 bytes, exactly filling data registers 2 to 127.
    ''' </summary>
    Private Function InitSetCnfgInStr1Prm() As Byte
        Dim LoopVar As Integer
        Dim RetVal As Byte
        Dim RefAddr As Integer
        Try
            RetVal = 0

            RefAddr = 1408
            ' The mark and checksum fields are overwritten even when the mark check then rejects
            ' the block; the string arrays keep their previous contents in that case.
            CnfgInStr1Prm.BlockInitMark = MBVariable.MBRdRegBuf((RefAddr) + 0)
            CnfgInStr1Prm.BlockChckSum = MBVariable.MBRdRegBuf((RefAddr) + 1)


            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                InitSetCnfgInStr1Prm = RetVal
                Exit Function
            End If

            ' Strings are handled in pairs that each span 21 registers: 2 to 22, 23 to 43, 44 to
            ' 64, 65 to 85, 86 to 106 and 107 to 127. The first string of a pair starts on a low
            ' byte, filling bytes 0 to 19 from ten registers. The second string continues in the
            ' next ten registers using indices 2k+1 and 2k+2.
            For LoopVar = 0 To (9)
                CnfgInStr1Prm.DigIN01Str(2 * LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 2 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN01Str((2 * LoopVar) + 1) = (MBVariable.MBRdRegBuf((RefAddr) + 2 + LoopVar) >> 8) And (&HFF)

                ' For the second string of a pair, register 13 + k holds bytes 2k+1 (low) and 2k+2
                ' (high). With k = 9 that is bytes 19 and 20, the last byte; byte 0 comes from the
                ' shared register handled after the loop.
                CnfgInStr1Prm.DigIN02Str((2 * LoopVar) + 1) = MBVariable.MBRdRegBuf((RefAddr) + 13 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN02Str((2 * LoopVar) + 2) = (MBVariable.MBRdRegBuf((RefAddr) + 13 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN03Str(2 * LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 23 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN03Str((2 * LoopVar) + 1) = (MBVariable.MBRdRegBuf((RefAddr) + 23 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN04Str((2 * LoopVar) + 1) = MBVariable.MBRdRegBuf((RefAddr) + 34 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN04Str((2 * LoopVar) + 2) = (MBVariable.MBRdRegBuf((RefAddr) + 34 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN05Str(2 * LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 44 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN05Str((2 * LoopVar) + 1) = (MBVariable.MBRdRegBuf((RefAddr) + 44 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN06Str((2 * LoopVar) + 1) = MBVariable.MBRdRegBuf((RefAddr) + 55 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN06Str((2 * LoopVar) + 2) = (MBVariable.MBRdRegBuf((RefAddr) + 55 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN07Str(2 * LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 65 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN07Str((2 * LoopVar) + 1) = (MBVariable.MBRdRegBuf((RefAddr) + 65 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN08Str((2 * LoopVar) + 1) = MBVariable.MBRdRegBuf((RefAddr) + 76 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN08Str((2 * LoopVar) + 2) = (MBVariable.MBRdRegBuf((RefAddr) + 76 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN09Str(2 * LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 86 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN09Str((2 * LoopVar) + 1) = (MBVariable.MBRdRegBuf((RefAddr) + 86 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN10Str((2 * LoopVar) + 1) = MBVariable.MBRdRegBuf((RefAddr) + 97 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN10Str((2 * LoopVar) + 2) = (MBVariable.MBRdRegBuf((RefAddr) + 97 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN11Str(2 * LoopVar) = MBVariable.MBRdRegBuf((RefAddr) + 107 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN11Str((2 * LoopVar) + 1) = (MBVariable.MBRdRegBuf((RefAddr) + 107 + LoopVar) >> 8) And (&HFF)

                CnfgInStr1Prm.DigIN12Str((2 * LoopVar) + 1) = MBVariable.MBRdRegBuf((RefAddr) + 118 + LoopVar) And (&HFF)
                CnfgInStr1Prm.DigIN12Str((2 * LoopVar) + 2) = (MBVariable.MBRdRegBuf((RefAddr) + 118 + LoopVar) >> 8) And (&HFF)
            Next LoopVar

            ' Each pair shares one middle register: its low byte is the first string's byte 20 and
            ' its high byte the second string's byte 0. For example register 12 holding &H3412
            ' gives DigIN01Str(20) = &H12 and DigIN02Str(0) = &H34.
            CnfgInStr1Prm.DigIN01Str(20) = MBVariable.MBRdRegBuf((RefAddr) + 12) And (&HFF)
            CnfgInStr1Prm.DigIN02Str(0) = (MBVariable.MBRdRegBuf((RefAddr) + 12) >> 8) And (&HFF)

            ' Registers 33, 54, 75, 96 and 117 repeat the same split for the other five pairs,
            ' each 21 registers after the previous shared register.
            CnfgInStr1Prm.DigIN03Str(20) = MBVariable.MBRdRegBuf((RefAddr) + 33) And (&HFF)
            CnfgInStr1Prm.DigIN04Str(0) = (MBVariable.MBRdRegBuf((RefAddr) + 33) >> 8) And (&HFF)

            CnfgInStr1Prm.DigIN05Str(20) = MBVariable.MBRdRegBuf((RefAddr) + 54) And (&HFF)
            CnfgInStr1Prm.DigIN06Str(0) = (MBVariable.MBRdRegBuf((RefAddr) + 54) >> 8) And (&HFF)

            CnfgInStr1Prm.DigIN07Str(20) = MBVariable.MBRdRegBuf((RefAddr) + 75) And (&HFF)
            CnfgInStr1Prm.DigIN08Str(0) = (MBVariable.MBRdRegBuf((RefAddr) + 75) >> 8) And (&HFF)

            CnfgInStr1Prm.DigIN09Str(20) = MBVariable.MBRdRegBuf((RefAddr) + 96) And (&HFF)
            CnfgInStr1Prm.DigIN10Str(0) = (MBVariable.MBRdRegBuf((RefAddr) + 96) >> 8) And (&HFF)

            CnfgInStr1Prm.DigIN11Str(20) = MBVariable.MBRdRegBuf((RefAddr) + 117) And (&HFF)
            CnfgInStr1Prm.DigIN12Str(0) = (MBVariable.MBRdRegBuf((RefAddr) + 117) >> 8) And (&HFF)

            RetVal = 1
            InitSetCnfgInStr1Prm = RetVal
        Catch ex As Exception

            If (MBVariable.TraceOnFlag) Then
                MsgBox("InitSetCnfgInStr1Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            InitSetCnfgInStr1Prm = 0
        End Try
    End Function
    ''' <summary>
    ''' Repacks CnfgInStr1Prm into write registers 1408 to 1535 using the exact byte layout read by
    ''' InitSetCnfgInStr1Prm, then stores the block checksum in ChckSumBuf(12).
    ''' </summary>
    Private Function InitGetCnfgInStr1Prm() As Byte
        Dim LoopVar, LoopVar1 As Integer
        Dim RetVal As Byte
        Dim ChckSumByte As UShort, RefAddr As Integer

        Try
            RetVal = 0

            RefAddr = 1408
            MBVariable.MBWrRegBuf((RefAddr) + 0) = CnfgInStr1Prm.BlockInitMark
            MBVariable.MBWrRegBuf((RefAddr) + 1) = 0

            ' When the mark is not &HAAAA only registers 0 and 1 change, and ChckSumBuf(12) keeps
            ' its previous value.
            If (CnfgInStr1Prm.BlockInitMark <> &HAAAA) Then
                InitGetCnfgInStr1Prm = RetVal
                Exit Function
            End If

            For LoopVar = 0 To (9)
                ' Here the low byte is written first and the high byte added second. The &HFF mask
                ' on the low byte and the &HFF00 mask on the shifted byte keep the two halves from
                ' overlapping.
                MBVariable.MBWrRegBuf((RefAddr) + 2 + LoopVar) = (CnfgInStr1Prm.DigIN01Str((2 * LoopVar)) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 2 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 2 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN01Str((2 * LoopVar) + 1)) << 8) And &HFF00)

                ' The second string of each pair is offset by one byte, so register 13 + k takes
                ' bytes 2k+1 and 2k+2, mirroring the unpacking.
                MBVariable.MBWrRegBuf((RefAddr) + 13 + LoopVar) = (CnfgInStr1Prm.DigIN02Str((2 * LoopVar) + 1) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 13 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 13 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN02Str((2 * LoopVar) + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 23 + LoopVar) = (CnfgInStr1Prm.DigIN03Str((2 * LoopVar)) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 23 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 23 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN03Str((2 * LoopVar) + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 34 + LoopVar) = (CnfgInStr1Prm.DigIN04Str((2 * LoopVar) + 1) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 34 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 34 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN04Str((2 * LoopVar) + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 44 + LoopVar) = (CnfgInStr1Prm.DigIN05Str((2 * LoopVar)) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 44 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 44 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN05Str((2 * LoopVar) + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 55 + LoopVar) = (CnfgInStr1Prm.DigIN06Str((2 * LoopVar) + 1) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 55 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 55 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN06Str((2 * LoopVar) + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 65 + LoopVar) = (CnfgInStr1Prm.DigIN07Str((2 * LoopVar)) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 65 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 65 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN07Str((2 * LoopVar) + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 76 + LoopVar) = (CnfgInStr1Prm.DigIN08Str((2 * LoopVar) + 1) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 76 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 76 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN08Str((2 * LoopVar) + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 86 + LoopVar) = (CnfgInStr1Prm.DigIN09Str((2 * LoopVar)) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 86 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 86 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN09Str((2 * LoopVar) + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 97 + LoopVar) = (CnfgInStr1Prm.DigIN10Str((2 * LoopVar) + 1) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 97 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 97 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN10Str((2 * LoopVar) + 2)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 107 + LoopVar) = (CnfgInStr1Prm.DigIN11Str((2 * LoopVar)) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 107 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 107 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN11Str((2 * LoopVar) + 1)) << 8) And &HFF00)

                MBVariable.MBWrRegBuf((RefAddr) + 118 + LoopVar) = (CnfgInStr1Prm.DigIN12Str((2 * LoopVar) + 1) And &HFF)
                MBVariable.MBWrRegBuf((RefAddr) + 118 + LoopVar) = MBVariable.MBWrRegBuf((RefAddr) + 118 + LoopVar) + ((CUShort(CnfgInStr1Prm.DigIN12Str((2 * LoopVar) + 2)) << 8) And &HFF00)
            Next LoopVar

            ' The shared middle registers are filled after the loop because each combines the last
            ' byte of one string with the first byte of the next.
            MBVariable.MBWrRegBuf((RefAddr) + 12) = (CnfgInStr1Prm.DigIN01Str(20) And &HFF)
            MBVariable.MBWrRegBuf((RefAddr) + 12) = MBVariable.MBWrRegBuf((RefAddr) + 12) + ((CUShort(CnfgInStr1Prm.DigIN02Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf((RefAddr) + 33) = (CnfgInStr1Prm.DigIN03Str(20) And &HFF)
            MBVariable.MBWrRegBuf((RefAddr) + 33) = MBVariable.MBWrRegBuf((RefAddr) + 33) + ((CUShort(CnfgInStr1Prm.DigIN04Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf((RefAddr) + 54) = (CnfgInStr1Prm.DigIN05Str(20) And &HFF)
            MBVariable.MBWrRegBuf((RefAddr) + 54) = MBVariable.MBWrRegBuf((RefAddr) + 54) + ((CUShort(CnfgInStr1Prm.DigIN06Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf((RefAddr) + 75) = (CnfgInStr1Prm.DigIN07Str(20) And &HFF)
            MBVariable.MBWrRegBuf((RefAddr) + 75) = MBVariable.MBWrRegBuf((RefAddr) + 75) + ((CUShort(CnfgInStr1Prm.DigIN08Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf((RefAddr) + 96) = (CnfgInStr1Prm.DigIN09Str(20) And &HFF)
            MBVariable.MBWrRegBuf((RefAddr) + 96) = MBVariable.MBWrRegBuf((RefAddr) + 96) + ((CUShort(CnfgInStr1Prm.DigIN10Str(0)) << 8) And &HFF00)

            MBVariable.MBWrRegBuf((RefAddr) + 117) = (CnfgInStr1Prm.DigIN11Str(20) And &HFF)
            MBVariable.MBWrRegBuf((RefAddr) + 117) = MBVariable.MBWrRegBuf((RefAddr) + 117) + ((CUShort(CnfgInStr1Prm.DigIN12Str(0)) << 8) And &HFF00)

            ' All 126 data registers are written by this function, so this checksum depends only
            ' on the twelve strings; its maximum of 64260 fits in a UShort.
            ChckSumByte = 0
            For LoopVar1 = 2 To (127)
                ChckSumByte = ChckSumByte + (MBVariable.MBWrRegBuf((RefAddr) + LoopVar1) And &HFF) + (MBVariable.MBWrRegBuf((RefAddr) + LoopVar1) >> 8)
            Next LoopVar1
            ChckSumBuf(12) = ChckSumByte

            RetVal = 1
            InitGetCnfgInStr1Prm = RetVal

        Catch ex As Exception

            ' On an exception the partly written registers remain and ChckSumBuf(12) is not
            ' updated.
            If (MBVariable.TraceOnFlag) Then
                MsgBox("InitGetCnfgInStr1Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            InitGetCnfgInStr1Prm = 0
        End Try
    End Function
End Class
End Namespace
