' Packs the configuration of sound channels 0 through 5 between per-block structures and the
' form's flat Modbus holding-register buffers, with two channels in each block. The InitSet
' functions unpack a 128-register block from MBRdRegBuf into CnfgSnd23Prm or CnfgSnd45Prm. The
' InitGet functions pack CnfgSnd01Prm, CnfgSnd23Prm or CnfgSnd45Prm back into the same block
' position of MBWrRegBuf and store a byte-sum checksum in ChckSumBuf. Blocks start at buffer index
' 640, 768 and 896, and every block uses one layout: init mark, checksum, channel A in offsets 2
' to 64 and channel B in 65 to 127. Each function returns 1 after a full copy, and 0 for a block
' without the &HAAAA mark or on any exception.
Option Strict On

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds the unpacked block for channels 2 and 3. InitSetCnfgSnd23Prm fills it from MBRdRegBuf,
    ''' and InitGetCnfgSnd23Prm packs it back into MBWrRegBuf at the same buffer index, 768.
    ''' </summary>
    Public CnfgSnd23Prm As ConfigStrctr.Snd23PrmStrctr

#Region "InitConfig Functions"
    ''' <summary>
    ''' Packs channels 0 and 1 from CnfgSnd01Prm into MBWrRegBuf starting at index 640 and records
    ''' their checksum in ChckSumBuf(6). It returns 1 on success, and 0 when the block is unmarked
    ''' or a copy throws.
    ''' </summary>
    Private Function InitGetCnfgSnd01Prm() As Byte

        ' Copy Snd0Prm and Snd1Prm from the MainFrmConfig Struct to the Modbus Holding Register Array  

        Try
            ' Stays 0 on the early return, so an unmarked block reports failure.
            Dim RtnCode As Byte = 0

            Dim Indx As Integer
            ' Block base for channels 0 and 1. The block spans indices 640 to 767, and the next
            ' block begins at 768.
            Dim WrBfrIndx As Integer = 2 * 320
            ' The mark and a zero checksum register are written before the mark is tested. An
            ' unmarked block therefore gets these two registers refreshed while offsets 2 to 127
            ' keep their previous contents.
            MBWrRegBuf(WrBfrIndx) = CnfgSnd01Prm.BlockInitMark
            ' This register stays 0. The computed sum goes to ChckSumBuf(6) instead, and it
            ' excludes both this register and the mark because the sum starts at offset 2.
            MBWrRegBuf(WrBfrIndx + 1) = 0                    ' Checksum

            ' Only the exact value &HAAAA counts as initialized. Any other mark leaves offsets 2
            ' to 127 and ChckSumBuf(6) untouched and returns 0.
            If (CnfgSnd01Prm.BlockInitMark <> &HAAAA) Then Return RtnCode

            MBWrRegBuf(WrBfrIndx + 2) = CnfgSnd01Prm.Snd0TypParam                         ' Sound Id
            ' The And &HFFFF keeps the low 16 bits of the widened value, so a negative limit
            ' becomes its two's-complement register value. For example, -1 becomes 65535 (&HFFFF),
            ' -300 becomes 65236, and 100 stays 100.
            MBWrRegBuf(WrBfrIndx + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)              ' Sound Low Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)              ' Sound Low Warning Lim Value
            MBWrRegBuf(WrBfrIndx + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)             ' Sound High Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)             ' Sound High Warning Lim Value

            ' Offsets 7 to 38 hold the 32 table entries of channel 0, each converted the same way
            ' as the limits.
            For Indx = 0 To 31                                                ' Start Frq Table
                MBWrRegBuf(WrBfrIndx + 7 + Indx) = CUShort(CnfgSnd01Prm.Snd0Table(Indx) And &HFFFF)  ' Start Frq Table
            Next
            For Indx = 0 To 7
                ' Each register holds two name bytes: byte 2*Indx goes into the low half and byte
                ' 2*Indx+1 into the high half. So bytes &H41 then &H42 give register &H4241, and
                ' eight registers carry 16 bytes at offsets 39 to 46.
                MBWrRegBuf(WrBfrIndx + 39 + Indx) = CUShort((CUShort(CnfgSnd01Prm.Snd0NameStr(2 * Indx + 1)) << 8) And &HFF00)    ' Sound Identifier
                ' Adding the low byte cannot carry into the high half, because the shifted value
                ' has its low eight bits clear. The addition therefore acts as a bitwise OR.
                MBWrRegBuf(WrBfrIndx + 39 + Indx) += CUShort(CnfgSnd01Prm.Snd0NameStr(2 * Indx))
            Next

            ' Nine registers at offsets 47 to 55 carry the 18 bytes of the low alarm string. The
            ' high alarm string follows at 56 to 64 with the same byte order.
            For Indx = 0 To 8                                               ' Low Alarm String
                MBWrRegBuf(WrBfrIndx + 47 + Indx) = CUShort((CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 47 + Indx) += CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * Indx))
            Next

            For Indx = 0 To 8                                              ' High Alarm String
                MBWrRegBuf(WrBfrIndx + 56 + Indx) = CUShort((CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 56 + Indx) += CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * Indx))
            Next

            ' Channel 1 repeats channel 0's layout shifted by 63 registers: type at 65, limits 66
            ' to 69, table 70 to 101, name 102 to 109, and alarm strings 110 to 118 and 119 to
            ' 127. This ends exactly at the last register of the 128-register block.
            MBWrRegBuf(WrBfrIndx + 65) = CnfgSnd01Prm.Snd1TypParam                         ' Sound Id
            MBWrRegBuf(WrBfrIndx + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)              ' Sound Low Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)              ' Sound Low Warning Lim Value
            MBWrRegBuf(WrBfrIndx + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)             ' Sound High Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)             ' Sound High Warning Lim Value

            For Indx = 0 To 31                                                             ' Start Frq Table
                MBWrRegBuf(WrBfrIndx + 70 + Indx) = CUShort(CnfgSnd01Prm.Snd1Table(Indx) And &HFFFF)  ' Start Frq Table
            Next

            For Indx = 0 To 7                                                              ' Sound Identifier
                MBWrRegBuf(WrBfrIndx + 102 + Indx) = CUShort((CUShort(CnfgSnd01Prm.Snd1NameStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 102 + Indx) += CUShort(CnfgSnd01Prm.Snd1NameStr(2 * Indx))
            Next

            For Indx = 0 To 8                                                  ' Low Alarm String
                MBWrRegBuf(WrBfrIndx + 110 + Indx) = CUShort((CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 110 + Indx) += CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * Indx))
            Next

            For Indx = 0 To 8                                                  ' High Alarm String
                MBWrRegBuf(WrBfrIndx + 119 + Indx) = CUShort((CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 119 + Indx) += CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * Indx))
            Next

            ' The checksum adds the low and high byte of every register from offset 2 to 127, 126
            ' registers in all. Its largest possible value is 126 * 2 * 255 = 64260, which fits in
            ' a UShort, so the checked additions cannot overflow.
            Dim WrkChckSum As UShort = 0                                              ' Calculate Sum
            For Indx = 2 To 127
                WrkChckSum += CUShort(MBWrRegBuf(WrBfrIndx + Indx) And &H00FF)
                ' For example, a register holding &H4241 adds &H41 + &H42 = 131 to the sum.
                WrkChckSum += CUShort(MBWrRegBuf(WrBfrIndx + Indx) >> 8)
            Next
            ' Slot 6 belongs to the channel 0/1 block, slot 7 to channels 2/3 and slot 8 to
            ' channels 4/5. The sum is kept here, not in the block's checksum register.
            ChckSumBuf(6) = WrkChckSum

            RtnCode = 1

            Return RtnCode

        Catch ex As Exception
            ' Any exception, such as an index beyond the end of a buffer or of a structure array,
            ' ends the method with 0, the same code as an unmarked block. The message box appears
            ' only if logErr is set to True here.
            Dim logErr As Boolean = False
            If logErr Then
                MsgBox("InitGetCnfgSnd01Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Unpacks the channel 2 and 3 block from MBRdRegBuf, starting at index 768, into CnfgSnd23Prm
    ''' using the layout that InitGetCnfgSnd23Prm writes. On an exception the structure may hold a
    ''' partly updated copy.
    ''' </summary>
    Private Function InitSetCnfgSnd23Prm() As Byte
        ' Copy Snd2Prm and Snd3Prm from the MB Holding Registers to the CnfgSnd23Prm Struct   
        Try
            ' Stays 0 on the early return for an unmarked block.
            Dim RtnCode As Byte = 0

            ' Uses the same base as InitGetCnfgSnd23Prm, so a block read here is written back to
            ' the same position of MBWrRegBuf.
            Dim RdBfrIndx As Integer = 2 * 384
            ' The mark and the received checksum are stored even for an unmarked block. Afterwards
            ' the structure's mark tells InitGetCnfgSnd23Prm whether to pack the channel fields.
            CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(RdBfrIndx + 0)                                             ' Board Initialized
            CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(RdBfrIndx + 1)                                          ' Checksum

            ' When the mark is not &HAAAA, the channel fields keep their earlier values and the
            ' function returns 0.
            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then Return RtnCode

            CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(RdBfrIndx + 2)                                          ' Sound Id
            ' The limits are sent as raw 16-bit registers and are converted to Short here. Writing
            ' them back keeps their 16 bits.
            CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(RdBfrIndx + 3) Xor &H8000) - &H8000)                                ' Sound Low Alarm Value
            CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(RdBfrIndx + 4) Xor &H8000) - &H8000)                                ' Sound Low Warning Value
            CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(RdBfrIndx + 5) Xor &H8000) - &H8000)                               ' Sound High Alarm Value
            CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(RdBfrIndx + 6) Xor &H8000) - &H8000)                               ' Sound High Warning Value

            Dim Indx As Integer
            For Indx = 0 To 31
                ' Xor &H8000 followed by subtracting &H8000 sign-extends the 16-bit register. For
                ' example, 65535 gives 32767 - 32768 = -1 and 5 gives 32773 - 32768 = 5, so CShort
                ' receives a value in the Short range.
                CnfgSnd23Prm.Snd2Table(Indx) = CShort((MBRdRegBuf(RdBfrIndx + 7 + Indx) Xor &H8000) - &H8000)                   ' Start Frq Table
            Next
            For Indx = 0 To 7
                ' Reverses the packing: the low byte of each register becomes byte 2*Indx and the
                ' high byte becomes byte 2*Indx+1, so &H4241 yields &H41 then &H42.
                CnfgSnd23Prm.Snd2NameStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 39 + Indx) And &HFF)          ' Sound Identifier
                CnfgSnd23Prm.Snd2NameStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 39 + Indx) >> 8) And &HFF)
            Next

            ' Low alarm string bytes come from offsets 47 to 55 and high alarm bytes from 56 to
            ' 64, 18 bytes each.
            For Indx = 0 To 8
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 47 + Indx) And &HFF)       ' Low Alarm String
                CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 47 + Indx) >> 8) And &HFF)
            Next

            For Indx = 0 To 8
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 56 + Indx) And &HFF)      ' High Alarm String
                CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 56 + Indx) >> 8) And &HFF)
            Next

            ' Channel 3 is read from offsets 65 to 127 in the same field order as channel 2 at
            ' offsets 2 to 64.
            CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(RdBfrIndx + 65)                                         ' Sound Id
            CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(RdBfrIndx + 66) Xor &H8000) - &H8000)                               ' Sound Low Alarm Value
            CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(RdBfrIndx + 67) Xor &H8000) - &H8000)                               ' Sound Low Warning Value
            CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(RdBfrIndx + 68) Xor &H8000) - &H8000)                              ' Sound High Alarm Value
            CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(RdBfrIndx + 69) Xor &H8000) - &H8000)                              ' Sound High Warning Value

            For Indx = 0 To 31
                CnfgSnd23Prm.Snd3Table(Indx) = CShort((MBRdRegBuf(RdBfrIndx + 70 + Indx) Xor &H8000) - &H8000)                   ' Start Frq Table
            Next
            For Indx = 0 To 7
                CnfgSnd23Prm.Snd3NameStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 102 + Indx) And &HFF)         ' String Id
                CnfgSnd23Prm.Snd3NameStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 102 + Indx) >> 8) And &HFF)
            Next

            For Indx = 0 To 8
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 110 + Indx) And &HFF)      ' Low Alarm String
                CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 110 + Indx) >> 8) And &HFF)
            Next

            For Indx = 0 To 8
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 119 + Indx) And &HFF)      ' High Alarm String
                CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 119 + Indx) >> 8) And &HFF)
            Next

            ' Reached only after every field of both channels has been copied.
            RtnCode = 1
            Return RtnCode
        Catch ex As Exception
            ' An exception leaves CnfgSnd23Prm with whatever fields were copied before it, and the
            ' caller sees 0 just as for an unmarked block.
            Dim logErr As Boolean = False
            If logErr Then
                MsgBox("InitSetCnfgSnd23Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSnd23Prm into MBWrRegBuf starting at index 768, with the same layout as the
    ''' channel 0/1 block, and writes its byte sum to ChckSumBuf(7).
    ''' </summary>
    Private Function InitGetCnfgSnd23Prm() As Byte

        ' Copy Snd2Prm and Snd3Prm from the CnfgSnd23Prm Struct to the Modbus Holding Register Array  

        Try
            Dim RtnCode As Byte = 0

            Dim Indx As Integer
            ' Base 768 is 128 registers after the channel 0/1 base, matching the block length, so
            ' the blocks sit back to back without overlapping.
            Dim WrBfrIndx As Integer = 2 * 384
            MBWrRegBuf(WrBfrIndx) = CnfgSnd23Prm.BlockInitMark
            MBWrRegBuf(WrBfrIndx + 1) = 0                    ' Checksum

            ' The test reads the structure's mark, which InitSetCnfgSnd23Prm copied from
            ' MBRdRegBuf. An unmarked block gets only the mark and a zero checksum written.
            If (CnfgSnd23Prm.BlockInitMark <> &HAAAA) Then Return RtnCode

            MBWrRegBuf(WrBfrIndx + 2) = CnfgSnd23Prm.Snd2TypParam                         ' Sound Id
            MBWrRegBuf(WrBfrIndx + 3) = CUShort(CnfgSnd23Prm.Snd2LowAlrmLim And &HFFFF)              ' Sound Low Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 4) = CUShort(CnfgSnd23Prm.Snd2LowWarnLim And &HFFFF)              ' Sound Low Warning Lim Value
            MBWrRegBuf(WrBfrIndx + 5) = CUShort(CnfgSnd23Prm.Snd2HighAlrmLim And &HFFFF)             ' Sound High Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 6) = CUShort(CnfgSnd23Prm.Snd2HighWarnLim And &HFFFF)             ' Sound High Warning Lim Value

            For Indx = 0 To 31                                                ' Start Frq Table
                ' Table entries round-trip the same way as the limits. For example, an entry of -2
                ' is written as 65534, and InitSetCnfgSnd23Prm reads it back as -2.
                MBWrRegBuf(WrBfrIndx + 7 + Indx) = CUShort(CnfgSnd23Prm.Snd2Table(Indx) And &HFFFF)  ' Start Frq Table
            Next
            ' Name bytes are packed low byte first, matching the unpacking in InitSetCnfgSnd23Prm,
            ' so a name read from MBRdRegBuf returns to the same register values.
            For Indx = 0 To 7
                MBWrRegBuf(WrBfrIndx + 39 + Indx) = CUShort((CUShort(CnfgSnd23Prm.Snd2NameStr(2 * Indx + 1)) << 8) And &HFF00)    ' Sound Identifier
                MBWrRegBuf(WrBfrIndx + 39 + Indx) += CUShort(CnfgSnd23Prm.Snd2NameStr(2 * Indx))
            Next

            For Indx = 0 To 8                                               ' Low Alarm String
                MBWrRegBuf(WrBfrIndx + 47 + Indx) = CUShort((CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 47 + Indx) += CUShort(CnfgSnd23Prm.Snd2LowAlrmStr(2 * Indx))
            Next

            For Indx = 0 To 8                                              ' High Alarm String
                MBWrRegBuf(WrBfrIndx + 56 + Indx) = CUShort((CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 56 + Indx) += CUShort(CnfgSnd23Prm.Snd2HighAlrmStr(2 * Indx))
            Next

            ' Channel 3 starts at offset 65, directly after channel 2's high alarm string ends at
            ' 64.
            MBWrRegBuf(WrBfrIndx + 65) = CnfgSnd23Prm.Snd3TypParam                         ' Sound Id
            MBWrRegBuf(WrBfrIndx + 66) = CUShort(CnfgSnd23Prm.Snd3LowAlrmLim And &HFFFF)              ' Sound Low Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 67) = CUShort(CnfgSnd23Prm.Snd3LowWarnLim And &HFFFF)              ' Sound Low Warning Lim Value
            MBWrRegBuf(WrBfrIndx + 68) = CUShort(CnfgSnd23Prm.Snd3HighAlrmLim And &HFFFF)             ' Sound High Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 69) = CUShort(CnfgSnd23Prm.Snd3HighWarnLim And &HFFFF)             ' Sound High Warning Lim Value

            For Indx = 0 To 31                                                             ' Start Frq Table
                MBWrRegBuf(WrBfrIndx + 70 + Indx) = CUShort(CnfgSnd23Prm.Snd3Table(Indx) And &HFFFF)  ' Start Frq Table
            Next

            For Indx = 0 To 7                                                              ' Sound Identifier
                MBWrRegBuf(WrBfrIndx + 102 + Indx) = CUShort((CUShort(CnfgSnd23Prm.Snd3NameStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 102 + Indx) += CUShort(CnfgSnd23Prm.Snd3NameStr(2 * Indx))
            Next

            For Indx = 0 To 8                                                  ' Low Alarm String
                MBWrRegBuf(WrBfrIndx + 110 + Indx) = CUShort((CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 110 + Indx) += CUShort(CnfgSnd23Prm.Snd3LowAlrmStr(2 * Indx))
            Next

            For Indx = 0 To 8                                                  ' High Alarm String
                MBWrRegBuf(WrBfrIndx + 119 + Indx) = CUShort((CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 119 + Indx) += CUShort(CnfgSnd23Prm.Snd3HighAlrmStr(2 * Indx))
            Next

            ' Computes the same byte sum as InitGetCnfgSnd01Prm over offsets 2 to 127 of this
            ' block. The BlockChckSum value held in the structure plays no part in it.
            Dim WrkChckSum As UShort = 0                                              ' Calculate Sum
            For Indx = 2 To 127
                WrkChckSum += CUShort(MBWrRegBuf(WrBfrIndx + Indx) And &H00FF)
                WrkChckSum += CUShort(MBWrRegBuf(WrBfrIndx + Indx) >> 8)
            Next
            ' Stored in slot 7, while the register at offset 1 still holds 0.
            ChckSumBuf(7) = WrkChckSum

            RtnCode = 1

            Return RtnCode

        Catch ex As Exception
            ' On an exception the function returns 0, and ChckSumBuf(7) keeps its previous value
            ' because the store happens only after all registers are written.
            Dim logErr As Boolean = False
            If logErr Then
                MsgBox("InitGetCnfgSnd23Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function


    ''' <summary>
    ''' Unpacks the channel 4 and 5 block from MBRdRegBuf, starting at index 896, into CnfgSnd45Prm
    ''' with the same register layout and conversions as InitSetCnfgSnd23Prm.
    ''' </summary>
    Private Function InitSetCnfgSnd45Prm() As Byte
        ' Copy Snd4Prm and Snd5Prm from the MB Holding Registers to the CnfgSnd45Prm Struct   
        Try
            Dim RtnCode As Byte = 0

            ' 896 is 128 past the channel 2/3 base, so this is the third consecutive block.
            Dim RdBfrIndx As Integer = 2 * 448
            CnfgSnd45Prm.BlockInitMark = MBRdRegBuf(RdBfrIndx + 0)                                             ' Board Initialized
            CnfgSnd45Prm.BlockChckSum = MBRdRegBuf(RdBfrIndx + 1)                                          ' Checksum

            ' The mark and received checksum were already stored above, so an unmarked block still
            ' updates those two fields before returning 0.
            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then Return RtnCode

            CnfgSnd45Prm.Snd4TypParam = MBRdRegBuf(RdBfrIndx + 2)                                          ' Sound Id
            ' For example, a register of &H8000 (32768) gives 0 - 32768 = -32768, the smallest
            ' Short, and &H7FFF gives 65535 - 32768 = 32767.
            CnfgSnd45Prm.Snd4LowAlrmLim = CShort((MBRdRegBuf(RdBfrIndx + 3) Xor &H8000) - &H8000)                                ' Sound Low Alarm Value
            CnfgSnd45Prm.Snd4LowWarnLim = CShort((MBRdRegBuf(RdBfrIndx + 4) Xor &H8000) - &H8000)                                ' Sound Low Warning Value
            CnfgSnd45Prm.Snd4HighAlrmLim = CShort((MBRdRegBuf(RdBfrIndx + 5) Xor &H8000) - &H8000)                               ' Sound High Alarm Value
            CnfgSnd45Prm.Snd4HighWarnLim = CShort((MBRdRegBuf(RdBfrIndx + 6) Xor &H8000) - &H8000)                               ' Sound High Warning Value

            Dim Indx As Integer
            For Indx = 0 To 31
                CnfgSnd45Prm.Snd4Table(Indx) = CShort((MBRdRegBuf(RdBfrIndx + 7 + Indx) Xor &H8000) - &H8000)                   ' Start Frq Table
            Next
            For Indx = 0 To 7
                ' Both halves are masked with &HFF before CByte, so the byte conversion never sees
                ' a value above 255.
                CnfgSnd45Prm.Snd4NameStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 39 + Indx) And &HFF)          ' Sound Identifier
                CnfgSnd45Prm.Snd4NameStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 39 + Indx) >> 8) And &HFF)
            Next

            For Indx = 0 To 8
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 47 + Indx) And &HFF)       ' Low Alarm String
                CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 47 + Indx) >> 8) And &HFF)
            Next

            For Indx = 0 To 8
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 56 + Indx) And &HFF)      ' High Alarm String
                CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 56 + Indx) >> 8) And &HFF)
            Next

            ' Channel 5 fields start at offset 65, mirroring channel 4 at offset 2.
            CnfgSnd45Prm.Snd5TypParam = MBRdRegBuf(RdBfrIndx + 65)                                         ' Sound Id
            CnfgSnd45Prm.Snd5LowAlrmLim = CShort((MBRdRegBuf(RdBfrIndx + 66) Xor &H8000) - &H8000)                               ' Sound Low Alarm Value
            CnfgSnd45Prm.Snd5LowWarnLim = CShort((MBRdRegBuf(RdBfrIndx + 67) Xor &H8000) - &H8000)                               ' Sound Low Warning Value
            CnfgSnd45Prm.Snd5HighAlrmLim = CShort((MBRdRegBuf(RdBfrIndx + 68) Xor &H8000) - &H8000)                              ' Sound High Alarm Value
            CnfgSnd45Prm.Snd5HighWarnLim = CShort((MBRdRegBuf(RdBfrIndx + 69) Xor &H8000) - &H8000)                              ' Sound High Warning Value

            For Indx = 0 To 31
                CnfgSnd45Prm.Snd5Table(Indx) = CShort((MBRdRegBuf(RdBfrIndx + 70 + Indx) Xor &H8000) - &H8000)                   ' Start Frq Table
            Next
            For Indx = 0 To 7
                CnfgSnd45Prm.Snd5NameStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 102 + Indx) And &HFF)         ' String Id
                CnfgSnd45Prm.Snd5NameStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 102 + Indx) >> 8) And &HFF)
            Next

            For Indx = 0 To 8
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 110 + Indx) And &HFF)      ' Low Alarm String
                CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 110 + Indx) >> 8) And &HFF)
            Next

            For Indx = 0 To 8
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx) = CByte(MBRdRegBuf(RdBfrIndx + 119 + Indx) And &HFF)      ' High Alarm String
                CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx + 1) = CByte((MBRdRegBuf(RdBfrIndx + 119 + Indx) >> 8) And &HFF)
            Next

            RtnCode = 1
            Return RtnCode
        Catch ex As Exception
            ' On an exception CnfgSnd45Prm keeps any fields already copied, and the function
            ' returns 0.
            Dim logErr As Boolean = False
            If logErr Then
                MsgBox("InitSetCnfgSnd45Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Packs CnfgSnd45Prm into MBWrRegBuf at index 896 and stores the byte sum in ChckSumBuf(8).
    ''' When the structure's mark is not &amp;HAAAA, it returns 0 without touching offsets 2 to 127.
    ''' </summary>
    Private Function InitGetCnfgSnd45Prm() As Byte

        ' Copy Snd4Prm and Snd5Prm from the CnfgSnd45Prm Struct to the Modbus Holding Register Array  

        Try
            Dim RtnCode As Byte = 0

            Dim Indx As Integer
            Dim WrBfrIndx As Integer = 2 * 448
            MBWrRegBuf(WrBfrIndx) = CnfgSnd45Prm.BlockInitMark
            MBWrRegBuf(WrBfrIndx + 1) = 0                    ' Checksum

            If (CnfgSnd45Prm.BlockInitMark <> &HAAAA) Then Return RtnCode

            MBWrRegBuf(WrBfrIndx + 2) = CnfgSnd45Prm.Snd4TypParam                         ' Sound Id
            MBWrRegBuf(WrBfrIndx + 3) = CUShort(CnfgSnd45Prm.Snd4LowAlrmLim And &HFFFF)              ' Sound Low Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 4) = CUShort(CnfgSnd45Prm.Snd4LowWarnLim And &HFFFF)              ' Sound Low Warning Lim Value
            MBWrRegBuf(WrBfrIndx + 5) = CUShort(CnfgSnd45Prm.Snd4HighAlrmLim And &HFFFF)             ' Sound High Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 6) = CUShort(CnfgSnd45Prm.Snd4HighWarnLim And &HFFFF)             ' Sound High Warning Lim Value

            For Indx = 0 To 31                                                ' Start Frq Table
                ' The channel 4 table fills offsets 7 to 38, 32 registers.
                MBWrRegBuf(WrBfrIndx + 7 + Indx) = CUShort(CnfgSnd45Prm.Snd4Table(Indx) And &HFFFF)  ' Start Frq Table
            Next
            For Indx = 0 To 7
                MBWrRegBuf(WrBfrIndx + 39 + Indx) = CUShort((CUShort(CnfgSnd45Prm.Snd4NameStr(2 * Indx + 1)) << 8) And &HFF00)    ' Sound Identifier
                MBWrRegBuf(WrBfrIndx + 39 + Indx) += CUShort(CnfgSnd45Prm.Snd4NameStr(2 * Indx))
            Next

            For Indx = 0 To 8                                               ' Low Alarm String
                MBWrRegBuf(WrBfrIndx + 47 + Indx) = CUShort((CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 47 + Indx) += CUShort(CnfgSnd45Prm.Snd4LowAlrmStr(2 * Indx))
            Next

            For Indx = 0 To 8                                              ' High Alarm String
                MBWrRegBuf(WrBfrIndx + 56 + Indx) = CUShort((CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 56 + Indx) += CUShort(CnfgSnd45Prm.Snd4HighAlrmStr(2 * Indx))
            Next

            MBWrRegBuf(WrBfrIndx + 65) = CnfgSnd45Prm.Snd5TypParam                         ' Sound Id
            MBWrRegBuf(WrBfrIndx + 66) = CUShort(CnfgSnd45Prm.Snd5LowAlrmLim And &HFFFF)              ' Sound Low Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 67) = CUShort(CnfgSnd45Prm.Snd5LowWarnLim And &HFFFF)              ' Sound Low Warning Lim Value
            MBWrRegBuf(WrBfrIndx + 68) = CUShort(CnfgSnd45Prm.Snd5HighAlrmLim And &HFFFF)             ' Sound High Alrm Lim Value
            MBWrRegBuf(WrBfrIndx + 69) = CUShort(CnfgSnd45Prm.Snd5HighWarnLim And &HFFFF)             ' Sound High Warning Lim Value

            For Indx = 0 To 31                                                             ' Start Frq Table
                MBWrRegBuf(WrBfrIndx + 70 + Indx) = CUShort(CnfgSnd45Prm.Snd5Table(Indx) And &HFFFF)  ' Start Frq Table
            Next

            For Indx = 0 To 7                                                              ' Sound Identifier
                MBWrRegBuf(WrBfrIndx + 102 + Indx) = CUShort((CUShort(CnfgSnd45Prm.Snd5NameStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 102 + Indx) += CUShort(CnfgSnd45Prm.Snd5NameStr(2 * Indx))
            Next

            For Indx = 0 To 8                                                  ' Low Alarm String
                MBWrRegBuf(WrBfrIndx + 110 + Indx) = CUShort((CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 110 + Indx) += CUShort(CnfgSnd45Prm.Snd5LowAlrmStr(2 * Indx))
            Next

            For Indx = 0 To 8                                                  ' High Alarm String
                MBWrRegBuf(WrBfrIndx + 119 + Indx) = CUShort((CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx + 1)) << 8) And &HFF00)
                MBWrRegBuf(WrBfrIndx + 119 + Indx) += CUShort(CnfgSnd45Prm.Snd5HighAlrmStr(2 * Indx))
            Next

            ' Sums offsets 2 to 127 of this block. A block whose data registers are all zero gives
            ' 0, and the maximum is 64260.
            Dim WrkChckSum As UShort = 0                                              ' Calculate Sum
            For Indx = 2 To 127
                WrkChckSum += CUShort(MBWrRegBuf(WrBfrIndx + Indx) And &H00FF)
                WrkChckSum += CUShort(MBWrRegBuf(WrBfrIndx + Indx) >> 8)
            Next
            ' Slot 8 is the last of the three block checksums written by these functions.
            ChckSumBuf(8) = WrkChckSum

            RtnCode = 1

            Return RtnCode

        Catch ex As Exception
            ' On an exception the function returns 0, and ChckSumBuf(8) keeps its previous value.
            Dim logErr As Boolean = False
            If logErr Then
                MsgBox("InitGetCnfgSnd45Prm() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0
        End Try

    End Function


#End Region


End Class
End Namespace
