' Converts three 128-register configuration blocks between typed structures and the register
' buffers. The sensor-pair blocks at offsets 896 and 1024 are packed from CnfgSnd45Prm and
' CnfgSnd67Prm into MBWrRegBuf. The block at 1024 is also unpacked from MBRdRegBuf into
' CnfgSnd67Prm, and the communication block at 1152 is unpacked into CnfgCommPrm. Each block
' begins with an init mark that must equal &HAAAA and a checksum register, and each function stops
' after those two when the mark differs. Packing also leaves a byte-sum checksum over offsets 2 to
' 127 in ChckSumBuf, and every function returns 1 on success and 0 on a wrong mark or any
' exception.
Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Filled by InitSetCnfgCommPrm from the block at register 1152. After a rejected block only
    ''' BlockInitMark and BlockChckSum change, and every other field keeps its earlier value.
    ''' </summary>
    Public CnfgCommPrm As ConfigStrctr.CommPrmStrctr

#Region "COMMUNICATION ROUTINES - 11....."

#Region "INITIALIZE COMMUNICATION CONFIGURATION PARAMETERS - 5....."

#Region "SOUND NO.4 & SOUND NO.5 CONFIGURATION PARAMETERS ROUTINE - 45....."

    ''' <summary>
    ''' Packs CnfgSnd45Prm into registers 896 to 1023 of MBWrRegBuf and stores the block's checksum
    ''' in ChckSumBuf(8). Each half (sensor 4 at offset 2, sensor 5 at offset 65) holds a type, four
    ''' limits, a 32-entry table, an 8-register name and two 9-register alarm texts. That is 63
    ''' registers per half, so offsets 2 to 127 are filled exactly. MBWrRegBuf must reach index
    ''' 1023; an index past its end throws, and the Catch turns that into 0.
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte

        Try
            Dim loopCnt, BaseAddrs As Int32
            Dim ChckSum As UInt16
            ' False converts to 0, so the early return for a bad mark reports the same 0 as the
            ' Catch branch.
            Dim RtnStat As Byte = False

            BaseAddrs = 896
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

            MBWrRegBuf(BaseAddrs + 0) = CnfgSnd45Prm.BlockInitMark
            ' This function leaves the checksum register at zero, and the computed sum goes
            ' elsewhere. The mark and the zero are written before the mark test, so a rejected
            ' block still changes these two registers.
            MBWrRegBuf(BaseAddrs + 1) = 0

            ' With a wrong mark the function returns 0 before writing offsets 2 to 127 and without
            ' updating ChckSumBuf(8), so both keep whatever they held before.
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then
                Return RtnStat
            End If

            MBWrRegBuf(BaseAddrs + 2) = CnfgSnd45Prm.Snd4TypParam
            ' And &HFFFF keeps the low 16 bits, giving the two's-complement pattern of a signed
            ' limit. For example, -5 becomes 65531 (&HFFFB), which CUShort accepts, while 5 stays
            ' 5.
            MBWrRegBuf(BaseAddrs + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddrs + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddrs + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddrs + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)
            ' Table entries 0 to 31 map to offsets 7 to 38 and use the same 16-bit masking as the
            ' limits.
            For loopCnt = 0 To 31
                MBWrRegBuf(BaseAddrs + 7 + loopCnt) = CUShort(CnfgSnd45Prm.Snd4Table(loopCnt) And &HFFFF)
            Next
            For loopCnt = 0 To 7
                ' Two text bytes share each register: the odd-index byte is shifted into the high
                ' byte, then the even-index byte is added as the low byte. Bytes &H41 at index 0
                ' and &H42 at index 1 give &H4200 + &H41 = &H4241. Because the high part has its
                ' low byte cleared, the addition acts like OR while the even byte is below 256.
                MBWrRegBuf(BaseAddrs + 39 + loopCnt) = (CInt(CnfgSnd45Prm.Snd4NameStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseAddrs + 39 + loopCnt) += CnfgSnd45Prm.Snd4NameStr(2 * loopCnt)
            Next
            For loopCnt = 0 To 8
                ' Alarm texts are 18 bytes (indices 0 to 17) in 9 registers. The low text occupies
                ' offsets 47 to 55, and the high text that follows occupies 56 to 64.
                MBWrRegBuf(BaseAddrs + 47 + loopCnt) = (CInt(CnfgSnd45Prm.Snd4LowAlrmStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseAddrs + 47 + loopCnt) += CnfgSnd45Prm.Snd4LowAlrmStr(2 * loopCnt)
            Next
            For loopCnt = 0 To 8
                MBWrRegBuf(BaseAddrs + 56 + loopCnt) = (CInt(CnfgSnd45Prm.Snd4HighAlrmStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseAddrs + 56 + loopCnt) += CnfgSnd45Prm.Snd4HighAlrmStr(2 * loopCnt)
            Next

            ' Sensor 5 repeats sensor 4's layout 63 registers later: type at 65, limits 66 to 69,
            ' table 70 to 101, name 102 to 109, low text 110 to 118 and high text 119 to 127.
            MBWrRegBuf(BaseAddrs + 65) = CnfgSnd45Prm.Snd5TypParam
            MBWrRegBuf(BaseAddrs + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddrs + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)
            MBWrRegBuf(BaseAddrs + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)
            MBWrRegBuf(BaseAddrs + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)
            For loopCnt = 0 To 31
                MBWrRegBuf(BaseAddrs + 70 + loopCnt) = CUShort(CnfgSnd45Prm.Snd5Table(loopCnt) And &HFFFF)
            Next
            For loopCnt = 0 To 7
                MBWrRegBuf(BaseAddrs + 102 + loopCnt) = (CInt(CnfgSnd45Prm.Snd5NameStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseAddrs + 102 + loopCnt) += CnfgSnd45Prm.Snd5NameStr(2 * loopCnt)
            Next
            For loopCnt = 0 To 8
                MBWrRegBuf(BaseAddrs + 110 + loopCnt) = (CInt(CnfgSnd45Prm.Snd5LowAlrmStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseAddrs + 110 + loopCnt) += CnfgSnd45Prm.Snd5LowAlrmStr(2 * loopCnt)
            Next
            For loopCnt = 0 To 8
                MBWrRegBuf(BaseAddrs + 119 + loopCnt) = (CInt(CnfgSnd45Prm.Snd5HighAlrmStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(BaseAddrs + 119 + loopCnt) += CnfgSnd45Prm.Snd5HighAlrmStr(2 * loopCnt)
            Next

            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            ChckSum = 0
            ' The checksum adds the low and high byte of each register from offset 2 to 127,
            ' leaving out the mark and checksum registers. A register holding &H4241 contributes
            ' &H41 + &H42 = 131. The largest possible sum is 126 × 510 = 64260, which fits in
            ' UInt16.
            For loopCnt = 2 To 127
                ChckSum += (MBWrRegBuf(BaseAddrs + loopCnt) And &HFF) + (CInt(MBWrRegBuf(BaseAddrs + loopCnt)) >> 8)
            Next

            ' Slot 8 of ChckSumBuf goes with the block at 896; the block at 1024 uses slot 9.
            ChckSumBuf(8) = ChckSum

            RtnStat = 1
            InitGetCnfgSnd45Prm = RtnStat
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

        Catch ex As Exception
            ' Any exception returns 0, the same value as a wrong mark. Examples are an index past
            ' the end of MBWrRegBuf or a text array shorter than its loop expects. Registers
            ' written before the fault keep their new values.
            InitGetCnfgSnd45Prm = 0
        End Try

    End Function

#End Region

#Region "SOUND NO.6 & SOUND NO.7 CONFIGURATION PARAMETERS ROUTINE - 67....."

    ''' <summary>
    ''' Unpacks registers 1024 to 1151 of MBRdRegBuf into CnfgSnd67Prm using exactly the layout
    ''' InitGetCnfgSnd67Prm writes, so a block packed there and read back here restores the same
    ''' values. Limits and table entries are turned back into signed numbers, and each text register
    ''' is split into two bytes. The checksum register is copied into BlockChckSum as received.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte

        Try
            Dim loopCnt, PosBase As Int32
            Dim RtnStat As Byte = False


            PosBase = 1024
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

            CnfgSnd67Prm.BlockInitMark = MBRdRegBuf(PosBase + 0)
            ' Mark and checksum are copied before the test, so a rejected block still updates
            ' these two fields.
            CnfgSnd67Prm.BlockChckSum = MBRdRegBuf(PosBase + 1)

            ' A wrong mark returns 0, leaving every sensor field of CnfgSnd67Prm as it was.
            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                Return RtnStat
            End If

            CnfgSnd67Prm.Snd6TypParam = MBRdRegBuf(PosBase + 2)
            ' (x Xor &H8000) - &H8000 sign-extends a 16-bit word, so register values 0 to 65535
            ' always land in the Short range that CShort needs. For example, 65531 gives 32763 -
            ' 32768 = -5, and 5 gives 32773 - 32768 = 5.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBRdRegBuf(PosBase + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBRdRegBuf(PosBase + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBRdRegBuf(PosBase + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBRdRegBuf(PosBase + 6) Xor &H8000) - &H8000)
            For loopCnt = 0 To 31
                CnfgSnd67Prm.Snd6Table(loopCnt) = CShort((MBRdRegBuf(PosBase + 7 + loopCnt) Xor &H8000) - &H8000)
            Next
            For loopCnt = 0 To 7
                ' The low byte goes to the even index and the high byte to the following odd
                ' index, reversing the packing: &H4241 yields &H41 then &H42.
                CnfgSnd67Prm.Snd6NameStr(2 * loopCnt) = (MBRdRegBuf(PosBase + 39 + loopCnt) And &HFF)
                CnfgSnd67Prm.Snd6NameStr(2 * loopCnt + 1) = ((MBRdRegBuf(PosBase + 39 + loopCnt) >> 8) And &HFF)
            Next
            For loopCnt = 0 To 8
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * loopCnt) = (MBRdRegBuf(PosBase + 47 + loopCnt) And &HFF)
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * loopCnt + 1) = ((MBRdRegBuf(PosBase + 47 + loopCnt) >> 8) And &HFF)
            Next
            For loopCnt = 0 To 8
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * loopCnt) = (MBRdRegBuf(PosBase + 56 + loopCnt) And &HFF)
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * loopCnt + 1) = ((MBRdRegBuf(PosBase + 56 + loopCnt) >> 8) And &HFF)
            Next

            ' Sensor 7 is read from offsets 65 to 127 with sensor 6's layout shifted by 63
            ' registers.
            CnfgSnd67Prm.Snd7TypParam = MBRdRegBuf(PosBase + 65)
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBRdRegBuf(PosBase + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBRdRegBuf(PosBase + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBRdRegBuf(PosBase + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBRdRegBuf(PosBase + 69) Xor &H8000) - &H8000)
            For loopCnt = 0 To 31
                CnfgSnd67Prm.Snd7Table(loopCnt) = CShort((MBRdRegBuf(PosBase + 70 + loopCnt) Xor &H8000) - &H8000)
            Next
            For loopCnt = 0 To 7
                CnfgSnd67Prm.Snd7NameStr(2 * loopCnt) = (MBRdRegBuf(PosBase + 102 + loopCnt) And &HFF)
                CnfgSnd67Prm.Snd7NameStr(2 * loopCnt + 1) = ((MBRdRegBuf(PosBase + 102 + loopCnt) >> 8) And &HFF)
            Next
            For loopCnt = 0 To 8
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * loopCnt) = (MBRdRegBuf(PosBase + 110 + loopCnt) And &HFF)
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * loopCnt + 1) = ((MBRdRegBuf(PosBase + 110 + loopCnt) >> 8) And &HFF)
            Next
            For loopCnt = 0 To 8
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * loopCnt) = (MBRdRegBuf(PosBase + 119 + loopCnt) And &HFF)
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * loopCnt + 1) = ((MBRdRegBuf(PosBase + 119 + loopCnt) >> 8) And &HFF)
            Next
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            RtnStat = 1
            InitSetCnfgSnd67Prm = RtnStat
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

        Catch ex As Exception
            ' Any exception, for example MBRdRegBuf having fewer than 1152 entries, returns 0 and
            ' leaves CnfgSnd67Prm partly updated.
            InitSetCnfgSnd67Prm = 0
        End Try

    End Function

    ''' <summary>
    ''' Packs CnfgSnd67Prm with the same layout and checksum rule as InitGetCnfgSnd45Prm, but based
    ''' at register 1024 and storing the sum in ChckSumBuf(9). MBWrRegBuf must reach index 1151.
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte


        Try
            Dim loopCnt, PosBase As Int32
            Dim ChckSum As UInt16
            Dim RtnStat As Byte = False


            PosBase = 1024
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

            MBWrRegBuf(PosBase + 0) = CnfgSnd67Prm.BlockInitMark
            ' As in the block at 896, the mark and a zero checksum register are written even when
            ' the test below rejects the block.
            MBWrRegBuf(PosBase + 1) = 0

            If (CnfgSnd67Prm.BlockInitMark <> &HAAAA) Then
                Return RtnStat
            End If

            MBWrRegBuf(PosBase + 2) = CnfgSnd67Prm.Snd6TypParam
            ' Only the low 16 bits are kept, so the sign extension in InitSetCnfgSnd67Prm maps the
            ' word back to the original value: -5 becomes &HFFFB and &HFFFB becomes -5 again.
            MBWrRegBuf(PosBase + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBWrRegBuf(PosBase + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBWrRegBuf(PosBase + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBWrRegBuf(PosBase + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)
            For loopCnt = 0 To 31
                MBWrRegBuf(PosBase + 7 + loopCnt) = CUShort(CnfgSnd67Prm.Snd6Table(loopCnt) And &HFFFF)
            Next
            For loopCnt = 0 To 7
                ' The odd-index byte goes into the high byte and the even-index byte is added as
                ' the low byte; the name spans offsets 39 to 46.
                MBWrRegBuf(PosBase + 39 + loopCnt) = (CInt(CnfgSnd67Prm.Snd6NameStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(PosBase + 39 + loopCnt) += CnfgSnd67Prm.Snd6NameStr(2 * loopCnt)
            Next
            For loopCnt = 0 To 8
                MBWrRegBuf(PosBase + 47 + loopCnt) = (CInt(CnfgSnd67Prm.Snd6LowAlrmStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(PosBase + 47 + loopCnt) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * loopCnt)
            Next
            For loopCnt = 0 To 8
                MBWrRegBuf(PosBase + 56 + loopCnt) = (CInt(CnfgSnd67Prm.Snd6HighAlrmStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(PosBase + 56 + loopCnt) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * loopCnt)
            Next

            ' Sensor 7 starts at offset 65 so that its last high-alarm register lands on offset
            ' 127, the end of the 128-register block.
            MBWrRegBuf(PosBase + 65) = CnfgSnd67Prm.Snd7TypParam
            MBWrRegBuf(PosBase + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBWrRegBuf(PosBase + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBWrRegBuf(PosBase + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBWrRegBuf(PosBase + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)
            For loopCnt = 0 To 31
                MBWrRegBuf(PosBase + 70 + loopCnt) = CUShort(CnfgSnd67Prm.Snd7Table(loopCnt) And &HFFFF)
            Next
            For loopCnt = 0 To 7
                MBWrRegBuf(PosBase + 102 + loopCnt) = (CInt(CnfgSnd67Prm.Snd7NameStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(PosBase + 102 + loopCnt) += CnfgSnd67Prm.Snd7NameStr(2 * loopCnt)
            Next
            For loopCnt = 0 To 8
                MBWrRegBuf(PosBase + 110 + loopCnt) = (CInt(CnfgSnd67Prm.Snd7LowAlrmStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(PosBase + 110 + loopCnt) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * loopCnt)
            Next
            For loopCnt = 0 To 8
                MBWrRegBuf(PosBase + 119 + loopCnt) = (CInt(CnfgSnd67Prm.Snd7HighAlrmStr(2 * loopCnt + 1)) << 8) And &HFF00
                MBWrRegBuf(PosBase + 119 + loopCnt) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * loopCnt)
            Next

            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

            ChckSum = 0
            ' This is the same byte sum as for the block at 896, over offsets 2 to 127, with a
            ' maximum of 64260 that fits in UInt16.
            For loopCnt = 2 To 127
                ChckSum += (MBWrRegBuf(PosBase + loopCnt) And &HFF) + (CInt(MBWrRegBuf(PosBase + loopCnt)) >> 8)
            Next

            ChckSumBuf(9) = ChckSum

            RtnStat = 1
            InitGetCnfgSnd67Prm = RtnStat
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

        Catch ex As Exception
            ' Any exception returns 0, and registers already written keep their new values.
            InitGetCnfgSnd67Prm = 0
        End Try

    End Function

#End Region

#Region "COMMUNICATING CONFIGURATION PARAMETERS ROUTINE - 827....."

    ''' <summary>
    ''' Unpacks the communication block at registers 1152 to 1279 of MBRdRegBuf into CnfgCommPrm,
    ''' two bytes per register with the low byte at the even index. Fields are not read in address
    ''' order; each loop handles several fields of equal length at once. A field's registers
    ''' therefore run from its fixed offset up to that offset plus the loop's last count. MBRdRegBuf
    ''' must reach index 1279.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte

        Try
            Dim loopCnt, BaseAddr As Int32
            Dim RtnStat As Byte = False


            BaseAddr = 1152
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            CnfgCommPrm.BlockInitMark = MBRdRegBuf(BaseAddr + 0)
            CnfgCommPrm.BlockChckSum = MBRdRegBuf(BaseAddr + 1)

            ' A wrong mark returns 0 with only BlockInitMark and BlockChckSum updated.
            If (CnfgCommPrm.BlockInitMark <> &HAAAA) Then
                Return RtnStat
            End If

            ' Three 11-register fields of 22 bytes each: site ID at offsets 2 to 12, serial number
            ' at 13 to 23 and ping address at 24 to 34.
            For loopCnt = 0 To 10
                CnfgCommPrm.EngineSiteID(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 2 + loopCnt) And &HFF)
                CnfgCommPrm.EngineSiteID(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 2 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.EngineSerialNo(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 13 + loopCnt) And &HFF)
                CnfgCommPrm.EngineSerialNo(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 13 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.PingAddress(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 24 + loopCnt) And &HFF) 'Ping address IP Range Max upto 300 'An IP address - 4 bytes.
                CnfgCommPrm.PingAddress(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 24 + loopCnt) >> 8) And &HFF)
            Next
            ' Eight 8-register fields of 16 bytes each. Phone numbers 1 to 4 start at offsets 35,
            ' 43, 51 and 59. APN user name, APN password, APN name and SMS service center number
            ' start at 83, 91, 99 and 107.
            For loopCnt = 0 To 7
                CnfgCommPrm.PhoneNumber1(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 35 + loopCnt) And &HFF) 'registered phone number. 'A seven digit phone number includes two start bits, therefore total digit = 9. It must be in decimal numbers. No operator symbol (, . + - ).
                CnfgCommPrm.PhoneNumber1(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 35 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.PhoneNumber2(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 43 + loopCnt) And &HFF)
                CnfgCommPrm.PhoneNumber2(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 43 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.PhoneNumber3(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 51 + loopCnt) And &HFF)
                CnfgCommPrm.PhoneNumber3(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 51 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.PhoneNumber4(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 59 + loopCnt) And &HFF)
                CnfgCommPrm.PhoneNumber4(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 59 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.APNUserName(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 83 + loopCnt) And &HFF) 'username for login to access source and destination. 'the user name must be in alphabets, bytes digit. No operator symbol (, . + - ). No.of bytes - 16.
                CnfgCommPrm.APNUserName(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 83 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.APNPassword(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 91 + loopCnt) And &HFF) 'the password must be in digits, numerals, No operator symbol (, . + - ). No.of bytes - 16.
                CnfgCommPrm.APNPassword(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 91 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.APNName(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 99 + loopCnt) And &HFF)
                CnfgCommPrm.APNName(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 99 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.SMSServCenterNo(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 107 + loopCnt) And &HFF) 'SMS service center field is for storing Vodafone message center number. This is very must for any operator. If this number is incorrect, the user can't receive the message in MMC. Otherwise, we can store phone number of SMS service center in D902 model also without any effects.
                CnfgCommPrm.SMSServCenterNo(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 107 + loopCnt) >> 8) And &HFF)
            Next
            ' The domain name takes 21 bytes: indices 0 to 19 come from offsets 67 to 76, and
            ' index 20 comes from the low byte of offset 77 just after the loop.
            For loopCnt = 0 To 9
                CnfgCommPrm.DNSDomainNameExtn(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 67 + loopCnt) And &HFF) 'Domain Name and DNS address pair. It's necessary for resolving host path to numerical ethernetIP.  Domain Name is essential for outgoing mail service. Domain name (ex. abc.com) with mail forwarder name is internet address  monitoring. DNS address is IP address of your Domain Forwarder. This address is different company's wise. Mail server address may be same to DNS server address or not.  
                CnfgCommPrm.DNSDomainNameExtn(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 67 + loopCnt) >> 8) And &HFF)
            Next
            CnfgCommPrm.DNSDomainNameExtn(20) = (MBRdRegBuf(BaseAddr + 77) And &HFF)


            ' Each two-register field yields 4 bytes in the order low, high, low, high, so the
            ' pair &H0201, &H0403 gives bytes 1, 2, 3, 4. Network IP, gateway, subnet mask and the
            ' three user IP numbers occupy offsets 115 to 126 in pairs.
            For loopCnt = 0 To 1
                CnfgCommPrm.NetworkIP(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 115 + loopCnt) And &HFF)
                CnfgCommPrm.NetworkIP(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 115 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.GatewayIP(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 117 + loopCnt) And &HFF)
                CnfgCommPrm.GatewayIP(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 117 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.SubnetMask(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 119 + loopCnt) And &HFF)
                CnfgCommPrm.SubnetMask(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 119 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.UserIPNumber1(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 121 + loopCnt) And &HFF) 'limit of 3 numbers only 
                CnfgCommPrm.UserIPNumber1(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 121 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.UserIPNumber2(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 123 + loopCnt) And &HFF)
                CnfgCommPrm.UserIPNumber2(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 123 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.UserIPNumber3(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 125 + loopCnt) And &HFF)
                CnfgCommPrm.UserIPNumber3(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 125 + loopCnt) >> 8) And &HFF)

                ' DNS server and annunciator addresses come from offsets 79 to 80 and 81 to 82,
                ' below the other address fields read in this loop.
                CnfgCommPrm.DnsServerIp(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 79 + loopCnt) And &HFF) 'DNS server address is for Domain Name and DNS address pair. It's necessary for resolving host path to numerical ethernetIP.  Domain Name is essential for outgoing mail service. Domain name (ex. abc.com) with mail forwarder name is internet address  monitoring. DNS address is IP address of your Domain Forwarder. This address is different company's wise. Mail server address may be same to DNS server address or not.  
                CnfgCommPrm.DnsServerIp(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 79 + loopCnt) >> 8) And &HFF)
                CnfgCommPrm.AnnunciatorIP(2 * loopCnt) = (MBRdRegBuf(BaseAddr + 81 + loopCnt) And &HFF)
                CnfgCommPrm.AnnunciatorIP(2 * loopCnt + 1) = ((MBRdRegBuf(BaseAddr + 81 + loopCnt) >> 8) And &HFF)
            Next


            ' The final register, offset 127, is split into two separate byte fields.
            CnfgCommPrm.DummyByte1 = (MBRdRegBuf(BaseAddr + 127) And &HFF)
            CnfgCommPrm.DummyByte2 = ((MBRdRegBuf(BaseAddr + 127) >> 8) And &HFF)

            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>
            RtnStat = 1
            InitSetCnfgCommPrm = RtnStat
            '>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>>

        Catch ex As Exception
            ' Any exception, for example an array in CnfgCommPrm shorter than its loop needs,
            ' returns 0 with the fields read so far already changed.
            InitSetCnfgCommPrm = 0
        End Try

    End Function

#End Region

#End Region

#End Region

End Class
End Namespace
