' Copies configuration blocks between parameter records and two register buffers, each block being
' 128 registers starting at 128 times its block number: block 3 at 384, block 4 at 512, block 5 at
' 640 and block 6 at 768. The InitSet functions read MBRdRegBuf into a record. The InitGet
' functions fill MBWrRegBuf from a record and store a byte checksum of registers 2 to 127 in
' ChckSumBuf at a per-block index (4, 5 or 6). Every block starts with register 0 holding the
' &HAAAA marker and register 1 holding a checksum, and without the marker a function stops after
' that header and returns 0. Text travels two bytes per register, low byte first, signed values as
' 16-bit two's complement, and each function returns 1 on success or 0 on a missing marker or any
' exception, whose message is shown only when DebugOutpLevel is 1 or more.
Imports System.Net.Sockets
Imports System.IO.Ports
Imports System.Xml.XPath


Namespace D9001D
    Partial Public Class MainFrm_D470
        Inherits System.Windows.Forms.Form

        ''' <summary>
        ''' Decoded block 4 (registers 512 to 639): InitSetCnfgIOPrm fills it from the read buffer
        ''' and InitGetCnfgIOPrm writes it back out, so both depend on the same offsets.
        ''' </summary>
        Public CnfgIOPrm As D9001D.ConfigStrctr.DIOPrmStrctr
        ''' <summary>
        ''' Block 5 (registers 640 to 767), loaded by InitSetCnfgSnd01Prm and written back by
        ''' InitGetCnfgSnd01Prm with identical offsets.
        ''' </summary>
        Public CnfgSnd01Prm As D9001D.ConfigStrctr.Snd01PrmStrctrDK470
        ''' <summary>
        ''' Block 6 (registers 768 to 895); in this file it is only loaded, by InitSetCnfgSnd23Prm.
        ''' </summary>
        Public CnfgSnd23Prm As D9001D.ConfigStrctr.Snd23PrmStrctr

        ''' <summary>
        ''' Serializes CnfgExtrPrm into block 3 of the write buffer and records its checksum in
        ''' ChckSumBuf(4).
        ''' </summary>
        Private Function InitGetCnfgExtrPrm() As Byte
            Dim ModAddr As Integer
            Dim LpCnt As Integer
            Dim RetVal As Byte
            Dim ChckSum As UShort

            Try
                RetVal = 0
                ModAddr = 128 * 3
                '*** Write Configuration Extra Parameters data to Write Register Bank ***
                MBWrRegBuf(ModAddr + 0) = CnfgExtrPrm.BlockInitMark
                ' Register 1 stays 0 in the buffer; the checksum computed below goes to ChckSumBuf
                ' instead.
                MBWrRegBuf(ModAddr + 1) = 0
                ' Without the marker nothing past the header is written and ChckSumBuf(4) keeps
                ' its previous value, so a 0 result means block 3 was not filled.
                If CnfgExtrPrm.BlockInitMark <> &HAAAA Then
                    InitGetCnfgExtrPrm = RetVal
                    Exit Function
                End If
                ' Eight 32-bit values take two registers each, high word first: 0x00012345 gives
                ' 0x0001 at offset 2 and 0x2345 at offset 3.
                For LpCnt = 0 To 2 * 4 - 1
                    MBWrRegBuf(ModAddr + 2 + LpCnt * 2) = (CnfgExtrPrm.DRegParam(LpCnt) >> 16) And 65535UI
                    MBWrRegBuf(ModAddr + 3 + LpCnt * 2) = CnfgExtrPrm.DRegParam(LpCnt) And 65535UI
                Next LpCnt
                ' Sixty 16-bit values copied one to one into offsets 18 to 77.
                For LpCnt = 0 To 59
                    MBWrRegBuf(ModAddr + 18 + LpCnt) = CnfgExtrPrm.SRegParam(LpCnt)
                Next LpCnt
                ' Each 21-byte address is packed two bytes per register, low byte first: 2a fills
                ' 78 to 87 from its bytes 0 to 19, 2b fills 89 to 98 from its bytes 1 to 20 (odd
                ' byte low, even byte high), and 3a and 3b use 99 to 108 and 110 to 119 the same
                ' way.
                For LpCnt = 0 To 10 - 1
                    MBWrRegBuf(ModAddr + 78 + LpCnt) = CInt(CnfgExtrPrm.EMailAddress2a(2 * LpCnt)) And 255
                    MBWrRegBuf(ModAddr + 78 + LpCnt) = MBWrRegBuf(ModAddr + 78 + LpCnt) + ((CUShort(CnfgExtrPrm.EMailAddress2a(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 89 + LpCnt) = CInt(CnfgExtrPrm.EMailAddress2b(2 * LpCnt + 1)) And 255
                    MBWrRegBuf(ModAddr + 89 + LpCnt) = MBWrRegBuf(ModAddr + 89 + LpCnt) + ((CUShort(CnfgExtrPrm.EMailAddress2b(2 * LpCnt + 2)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 99 + LpCnt) = CInt(CnfgExtrPrm.EMailAddress3a(2 * LpCnt)) And 255
                    MBWrRegBuf(ModAddr + 99 + LpCnt) = MBWrRegBuf(ModAddr + 99 + LpCnt) + ((CUShort(CnfgExtrPrm.EMailAddress3a(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 110 + LpCnt) = CInt(CnfgExtrPrm.EMailAddress3b(2 * LpCnt + 1)) And 255
                    MBWrRegBuf(ModAddr + 110 + LpCnt) = MBWrRegBuf(ModAddr + 110 + LpCnt) + ((CUShort(CnfgExtrPrm.EMailAddress3b(2 * LpCnt + 2)) << 8) And 65280)
                Next LpCnt
                ' Seam register 88 holds byte 20 of 2a in the low half and byte 0 of 2b in the
                ' high half, which is why the 2b loop starts at byte 1; register 109 does the same
                ' for 3a and 3b.
                MBWrRegBuf(ModAddr + 88) = CInt(CnfgExtrPrm.EMailAddress2a(2 * 10)) And 255
                MBWrRegBuf(ModAddr + 88) = MBWrRegBuf(ModAddr + 88) + ((CUShort(CnfgExtrPrm.EMailAddress2b(0)) << 8) And 65280)
                MBWrRegBuf(ModAddr + 109) = CInt(CnfgExtrPrm.EMailAddress3a(2 * 10)) And 255
                MBWrRegBuf(ModAddr + 109) = MBWrRegBuf(ModAddr + 109) + ((CUShort(CnfgExtrPrm.EMailAddress3b(0)) << 8) And 65280)
                ' Eight flag words fill offsets 120 to 127, the end of the block.
                For LpCnt = 0 To 7
                    MBWrRegBuf(ModAddr + 120 + LpCnt) = CnfgExtrPrm.BitParam(LpCnt)
                Next LpCnt
                For LpCnt = 0 To 8 - 1
                    MBWrRegBuf(ModAddr + 2 + LpCnt) = CInt(CnfgExtrPrm.WifiSSID(2 * LpCnt)) And 255
                    MBWrRegBuf(ModAddr + 2 + LpCnt) = MBWrRegBuf(ModAddr + 2 + LpCnt) + ((CUShort(CnfgExtrPrm.WifiSSID(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 10 + LpCnt) = CInt(CnfgExtrPrm.WifiPassword(2 * LpCnt)) And 255
                    MBWrRegBuf(ModAddr + 10 + LpCnt) = MBWrRegBuf(ModAddr + 10 + LpCnt) + ((CUShort(CnfgExtrPrm.WifiPassword(2 * LpCnt + 1)) << 8) And 65280)
                Next LpCnt
                '*** Generate Checksum ***
                ChckSum = 0
                ' Sums the low and high byte of every register from offset 2 to 127, skipping the
                ' marker and checksum registers. The largest possible total is 126 x 2 x 255 =
                ' 64260, so the UShort cannot overflow.
                For LpCnt = 2 To 127
                    ChckSum = ChckSum + (CInt(MBWrRegBuf(ModAddr + LpCnt)) And 255)
                    ChckSum = ChckSum + CInt(MBWrRegBuf(ModAddr + LpCnt) >> 8)
                Next LpCnt
                ChckSumBuf(4) = ChckSum
                RetVal = 1
                InitGetCnfgExtrPrm = RetVal
            Catch excpt As Exception
                If DebugOutpLevel >= 1 Then
                    MsgBox("InitGetCnfgExtrPrm() : ---> " & excpt.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
                End If
                InitGetCnfgExtrPrm = 0
            End Try
        End Function

        ''' <summary>
        ''' Loads block 4 of the read buffer into CnfgIOPrm, the inverse of InitGetCnfgIOPrm with
        ''' the same offsets.
        ''' </summary>
        Private Function InitSetCnfgIOPrm() As Byte
            Dim ModAddr As Integer
            Dim LpCnt As Integer
            Dim RetVal As Byte

            Try
                RetVal = 0
                ModAddr = 128 * 4
                '*** Read Configuration I/O Parameters data from Read Register Bank ***
                CnfgIOPrm.BlockInitMark = MBRdRegBuf(ModAddr + 0)
                CnfgIOPrm.BlockChckSum = MBRdRegBuf(ModAddr + 1)
                ' With no marker, only BlockInitMark and BlockChckSum change and every other field
                ' of CnfgIOPrm keeps its earlier value.
                If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                    InitSetCnfgIOPrm = RetVal
                    Exit Function
                End If
                ' Offsets 2 to 45 hold 44 digital input words, 46 to 85 hold 40 digital output
                ' words and 86 to 93 hold 8 LED words.
                For LpCnt = 0 To 43
                    CnfgIOPrm.DigINParam(LpCnt) = MBRdRegBuf(ModAddr + 2 + LpCnt)
                Next LpCnt
                For LpCnt = 0 To 39
                    CnfgIOPrm.DigOUTParam(LpCnt) = MBRdRegBuf(ModAddr + 46 + LpCnt)
                Next LpCnt
                For LpCnt = 0 To 7
                    CnfgIOPrm.LEDParam(LpCnt) = MBRdRegBuf(ModAddr + 86 + LpCnt)
                Next LpCnt
                ' Unpacks the 21-byte address pair from registers 94 to 114: low byte to the even
                ' index, high byte to the odd one, so register 0x4321 gives 0x21 then 0x43. The 1b
                ' part is shifted by one byte because its byte 0 lives in seam register 104.
                For LpCnt = 0 To 9
                    CnfgIOPrm.EMailAddress1a(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 94 + LpCnt) And 255)
                    CnfgIOPrm.EMailAddress1a(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 94 + LpCnt) >> 8 And 255)
                    CnfgIOPrm.EMailAddress1b(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 105 + LpCnt) And 255)
                    CnfgIOPrm.EMailAddress1b(2 * LpCnt + 2) = CByte(MBRdRegBuf(ModAddr + 105 + LpCnt) >> 8 And 255)
                Next LpCnt
                ' Seam register 104: its low byte ends 1a at index 20 and its high byte starts 1b
                ' at index 0.
                CnfgIOPrm.EMailAddress1a(20) = CByte(MBRdRegBuf(ModAddr + 104) And 255)
                CnfgIOPrm.EMailAddress1b(0) = CByte(MBRdRegBuf(ModAddr + 104) >> 8 And 255)
                ' Sixteen bytes come from registers 115 to 122; offsets 123 to 127 are not read.
                For LpCnt = 0 To 8 - 1
                    CnfgIOPrm.APNNameExtn(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 115 + LpCnt) And 255)
                    CnfgIOPrm.APNNameExtn(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 115 + LpCnt) >> 8 And 255)
                Next LpCnt
                RetVal = 1
                InitSetCnfgIOPrm = RetVal
            Catch excpt As Exception
                If DebugOutpLevel >= 1 Then
                    MsgBox("InitSetCnfgIOPrm() : ---> " & excpt.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
                End If
                InitSetCnfgIOPrm = 0
            End Try
        End Function

        ''' <summary>
        ''' Writes CnfgIOPrm into block 4 of the write buffer and stores its checksum in
        ''' ChckSumBuf(5).
        ''' </summary>
        Private Function InitGetCnfgIOPrm() As Byte
            Dim ModAddr As Integer
            Dim LpCnt As Integer
            Dim RetVal As Byte
            Dim ChckSum As UShort

            Try
                RetVal = 0
                ModAddr = 128 * 4
                '*** Write Configuration I/O Parameters data to Write Register Bank ***
                MBWrRegBuf(ModAddr + 0) = CnfgIOPrm.BlockInitMark
                MBWrRegBuf(ModAddr + 1) = 0
                If CnfgIOPrm.BlockInitMark <> &HAAAA Then
                    InitGetCnfgIOPrm = RetVal
                    Exit Function
                End If
                For LpCnt = 0 To 43
                    MBWrRegBuf(ModAddr + 2 + LpCnt) = CnfgIOPrm.DigINParam(LpCnt)
                Next LpCnt
                For LpCnt = 0 To 39
                    MBWrRegBuf(ModAddr + 46 + LpCnt) = CnfgIOPrm.DigOUTParam(LpCnt)
                Next LpCnt
                For LpCnt = 0 To 7
                    MBWrRegBuf(ModAddr + 86 + LpCnt) = CnfgIOPrm.LEDParam(LpCnt)
                Next LpCnt
                For LpCnt = 0 To 9
                    ' The low byte is set first and the high byte added after; the two halves
                    ' never overlap, so the sum equals a bitwise OR.
                    MBWrRegBuf(ModAddr + 94 + LpCnt) = CInt(CnfgIOPrm.EMailAddress1a(2 * LpCnt)) And 255
                    MBWrRegBuf(ModAddr + 94 + LpCnt) = MBWrRegBuf(ModAddr + 94 + LpCnt) + ((CUShort(CnfgIOPrm.EMailAddress1a(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 105 + LpCnt) = CInt(CnfgIOPrm.EMailAddress1b(2 * LpCnt + 1)) And 255
                    MBWrRegBuf(ModAddr + 105 + LpCnt) = MBWrRegBuf(ModAddr + 105 + LpCnt) + ((CUShort(CnfgIOPrm.EMailAddress1b(2 * LpCnt + 2)) << 8) And 65280)
                Next LpCnt
                MBWrRegBuf(ModAddr + 104) = CInt(CnfgIOPrm.EMailAddress1a(20)) And 255
                MBWrRegBuf(ModAddr + 104) = MBWrRegBuf(ModAddr + 104) + ((CUShort(CnfgIOPrm.EMailAddress1b(0)) << 8) And 65280)
                For LpCnt = 0 To 8 - 1
                    MBWrRegBuf(ModAddr + 115 + LpCnt) = CInt(CnfgIOPrm.APNNameExtn(2 * LpCnt)) And 255
                    MBWrRegBuf(ModAddr + 115 + LpCnt) = MBWrRegBuf(ModAddr + 115 + LpCnt) + ((CUShort(CnfgIOPrm.APNNameExtn(2 * LpCnt + 1)) << 8) And 65280)
                Next LpCnt
                '*** Generate Checksum ***
                ChckSum = 0
                ' Offsets 123 to 127 are not written above, so whatever MBWrRegBuf already holds
                ' there counts toward the checksum.
                For LpCnt = 2 To 127
                    ChckSum = ChckSum + (CInt(MBWrRegBuf(ModAddr + LpCnt)) And 255)
                    ChckSum = ChckSum + CInt(MBWrRegBuf(ModAddr + LpCnt) >> 8)
                Next LpCnt
                ChckSumBuf(5) = ChckSum
                RetVal = 1
                InitGetCnfgIOPrm = RetVal
            Catch excpt As Exception
                If DebugOutpLevel >= 1 Then
                    MsgBox("InitGetCnfgIOPrm() : --->" & excpt.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
                End If
                InitGetCnfgIOPrm = 0
            End Try
        End Function


        ''' <summary>
        ''' Loads block 5 into CnfgSnd01Prm. Each sounder takes 63 registers: type, four limits, a
        ''' 32-entry table, 8 name registers (16 bytes) and two 9-register alarm texts (18 bytes
        ''' each); sounder 0 starts at offset 2, sounder 1 at offset 65.
        ''' </summary>
        Private Function InitSetCnfgSnd01Prm() As Byte
            Dim ModAddr As Integer
            Dim LpCnt As Integer
            Dim RetVal As Byte

            Try
                RetVal = 0
                ModAddr = 128 * 5
                '*** Read Configuration Sounder 0 and 1 data from Read Register Bank ***
                CnfgSnd01Prm.BlockInitMark = MBRdRegBuf(ModAddr + 0)
                CnfgSnd01Prm.BlockChckSum = MBRdRegBuf(ModAddr + 1)
                ' A missing marker leaves every sounder 0 and 1 field unchanged and returns 0.
                If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                    InitSetCnfgSnd01Prm = RetVal
                    Exit Function
                End If
                CnfgSnd01Prm.Snd0TypParam = MBRdRegBuf(ModAddr + 2)
                ' Reinterprets a 16-bit register as signed: flipping the top bit and subtracting
                ' 32768 maps 0xFFFE (65534) to 32766 - 32768 = -2, while 5 becomes 32773 - 32768 =
                ' 5.
                CnfgSnd01Prm.Snd0LowAlrmLim = CShort((MBRdRegBuf(ModAddr + 3) Xor &H8000) - &H8000)
                CnfgSnd01Prm.Snd0LowWarnLim = CShort((MBRdRegBuf(ModAddr + 4) Xor &H8000) - &H8000)
                CnfgSnd01Prm.Snd0HighAlrmLim = CShort((MBRdRegBuf(ModAddr + 5) Xor &H8000) - &H8000)
                CnfgSnd01Prm.Snd0HighWarnLim = CShort((MBRdRegBuf(ModAddr + 6) Xor &H8000) - &H8000)
                ' The 32 table entries at offsets 7 to 38 use the same signed conversion.
                For LpCnt = 0 To 31
                    CnfgSnd01Prm.Snd0Table(LpCnt) = CShort((MBRdRegBuf(ModAddr + 7 + LpCnt) Xor &H8000) - &H8000)
                Next LpCnt
                For LpCnt = 0 To 8 - 1
                    ' Name text: 8 registers give 16 bytes, each register's low byte going to the
                    ' even index.
                    CnfgSnd01Prm.Snd0NameStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 39 + LpCnt) And 255)
                    CnfgSnd01Prm.Snd0NameStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 39 + LpCnt) >> 8 And 255)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    CnfgSnd01Prm.Snd0LowAlrmStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 47 + LpCnt) And 255)
                    CnfgSnd01Prm.Snd0LowAlrmStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 47 + LpCnt) >> 8 And 255)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    CnfgSnd01Prm.Snd0HighAlrmStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 56 + LpCnt) And 255)
                    CnfgSnd01Prm.Snd0HighAlrmStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 56 + LpCnt) >> 8 And 255)
                Next LpCnt

                ' Sounder 1 repeats sounder 0's layout 63 registers later.
                CnfgSnd01Prm.Snd1TypParam = MBRdRegBuf(ModAddr + 65)
                CnfgSnd01Prm.Snd1LowAlrmLim = CShort((MBRdRegBuf(ModAddr + 66) Xor &H8000) - &H8000)
                CnfgSnd01Prm.Snd1LowWarnLim = CShort((MBRdRegBuf(ModAddr + 67) Xor &H8000) - &H8000)
                CnfgSnd01Prm.Snd1HighAlrmLim = CShort((MBRdRegBuf(ModAddr + 68) Xor &H8000) - &H8000)
                CnfgSnd01Prm.Snd1HighWarnLim = CShort((MBRdRegBuf(ModAddr + 69) Xor &H8000) - &H8000)
                For LpCnt = 0 To 31
                    CnfgSnd01Prm.Snd1Table(LpCnt) = CShort((MBRdRegBuf(ModAddr + 70 + LpCnt) Xor &H8000) - &H8000)
                Next LpCnt
                For LpCnt = 0 To 8 - 1
                    CnfgSnd01Prm.Snd1NameStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 102 + LpCnt) And 255)
                    CnfgSnd01Prm.Snd1NameStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 102 + LpCnt) >> 8 And 255)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    CnfgSnd01Prm.Snd1LowAlrmStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 110 + LpCnt) And 255)
                    CnfgSnd01Prm.Snd1LowAlrmStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 110 + LpCnt) >> 8 And 255)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    CnfgSnd01Prm.Snd1HighAlrmStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 119 + LpCnt) And 255)
                    CnfgSnd01Prm.Snd1HighAlrmStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 119 + LpCnt) >> 8 And 255)
                Next LpCnt
                RetVal = 1
                InitSetCnfgSnd01Prm = RetVal
            Catch excpt As Exception
                If DebugOutpLevel >= 1 Then
                    MsgBox("InitSetCnfgSnd01Prm() : ---> " & excpt.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
                End If
                InitSetCnfgSnd01Prm = 0
            End Try
        End Function

        ''' <summary>
        ''' Writes CnfgSnd01Prm into block 5 of the write buffer using the offsets
        ''' InitSetCnfgSnd01Prm reads, and stores its checksum in ChckSumBuf(6).
        ''' </summary>
        Private Function InitGetCnfgSnd01Prm() As Byte
            Dim ModAddr As Integer
            Dim LpCnt As Integer
            Dim RetVal As Byte
            Dim ChckSum As UShort

            Try
                RetVal = 0
                ModAddr = 128 * 5

                '*** Write Configuration Sounder 0 and 1 parameters to Write Register Bank ***
                MBWrRegBuf(ModAddr + 0) = CnfgSnd01Prm.BlockInitMark
                MBWrRegBuf(ModAddr + 1) = 0
                If CnfgSnd01Prm.BlockInitMark <> &HAAAA Then
                    InitGetCnfgSnd01Prm = RetVal
                    Exit Function
                End If
                MBWrRegBuf(ModAddr + 2) = CnfgSnd01Prm.Snd0TypParam
                ' Masking the Short with &HFFFF widens it to Integer and keeps 16 bits, so -2
                ' becomes 65534, the inverse of the signed conversion on the read side.
                MBWrRegBuf(ModAddr + 3) = CUShort(CnfgSnd01Prm.Snd0LowAlrmLim And &HFFFF)
                MBWrRegBuf(ModAddr + 4) = CUShort(CnfgSnd01Prm.Snd0LowWarnLim And &HFFFF)
                MBWrRegBuf(ModAddr + 5) = CUShort(CnfgSnd01Prm.Snd0HighAlrmLim And &HFFFF)
                MBWrRegBuf(ModAddr + 6) = CUShort(CnfgSnd01Prm.Snd0HighWarnLim And &HFFFF)
                For LpCnt = 0 To 31
                    MBWrRegBuf(ModAddr + 7 + LpCnt) = CUShort(CnfgSnd01Prm.Snd0Table(LpCnt) And &HFFFF)
                Next LpCnt
                For LpCnt = 0 To 8 - 1
                    ' The odd-index byte is written first as the high half, then the even-index
                    ' byte is added as the low half, matching the low-byte-first order used when
                    ' reading.
                    MBWrRegBuf(ModAddr + 39 + LpCnt) = ((CUShort(CnfgSnd01Prm.Snd0NameStr(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 39 + LpCnt) = MBWrRegBuf(ModAddr + 39 + LpCnt) + CnfgSnd01Prm.Snd0NameStr(2 * LpCnt)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    MBWrRegBuf(ModAddr + 47 + LpCnt) = ((CUShort(CnfgSnd01Prm.Snd0LowAlrmStr(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 47 + LpCnt) = MBWrRegBuf(ModAddr + 47 + LpCnt) + CnfgSnd01Prm.Snd0LowAlrmStr(2 * LpCnt)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    MBWrRegBuf(ModAddr + 56 + LpCnt) = ((CUShort(CnfgSnd01Prm.Snd0HighAlrmStr(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 56 + LpCnt) = MBWrRegBuf(ModAddr + 56 + LpCnt) + CnfgSnd01Prm.Snd0HighAlrmStr(2 * LpCnt)
                Next LpCnt

                MBWrRegBuf(ModAddr + 65) = CnfgSnd01Prm.Snd1TypParam
                MBWrRegBuf(ModAddr + 66) = CUShort(CnfgSnd01Prm.Snd1LowAlrmLim And &HFFFF)
                MBWrRegBuf(ModAddr + 67) = CUShort(CnfgSnd01Prm.Snd1LowWarnLim And &HFFFF)
                MBWrRegBuf(ModAddr + 68) = CUShort(CnfgSnd01Prm.Snd1HighAlrmLim And &HFFFF)
                MBWrRegBuf(ModAddr + 69) = CUShort(CnfgSnd01Prm.Snd1HighWarnLim And &HFFFF)
                For LpCnt = 0 To 31
                    MBWrRegBuf(ModAddr + 70 + LpCnt) = CUShort(CnfgSnd01Prm.Snd1Table(LpCnt) And &HFFFF)
                Next LpCnt
                For LpCnt = 0 To 8 - 1
                    MBWrRegBuf(ModAddr + 102 + LpCnt) = ((CUShort(CnfgSnd01Prm.Snd1NameStr(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 102 + LpCnt) = MBWrRegBuf(ModAddr + 102 + LpCnt) + CnfgSnd01Prm.Snd1NameStr(2 * LpCnt)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    MBWrRegBuf(ModAddr + 110 + LpCnt) = ((CUShort(CnfgSnd01Prm.Snd1LowAlrmStr(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 110 + LpCnt) = MBWrRegBuf(ModAddr + 110 + LpCnt) + CnfgSnd01Prm.Snd1LowAlrmStr(2 * LpCnt)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    MBWrRegBuf(ModAddr + 119 + LpCnt) = ((CUShort(CnfgSnd01Prm.Snd1HighAlrmStr(2 * LpCnt + 1)) << 8) And 65280)
                    MBWrRegBuf(ModAddr + 119 + LpCnt) = MBWrRegBuf(ModAddr + 119 + LpCnt) + CnfgSnd01Prm.Snd1HighAlrmStr(2 * LpCnt)
                Next LpCnt
                ChckSum = 0 ' Calculate checksum for block
                ' Offsets 2 to 127 are all written above, so this checksum depends only on
                ' CnfgSnd01Prm and the marker check.
                For LpCnt = 2 To 127
                    ChckSum = ChckSum + (CInt(MBWrRegBuf(ModAddr + LpCnt)) And 255)
                    ChckSum = ChckSum + CInt(MBWrRegBuf(ModAddr + LpCnt) >> 8)
                Next LpCnt
                ChckSumBuf(6) = ChckSum

                RetVal = 1
                InitGetCnfgSnd01Prm = RetVal
            Catch excpt As Exception
                ' On an exception ChckSumBuf(6) is not updated and 0 is returned.
                If DebugOutpLevel >= 1 Then
                    MsgBox("InitGetCnfgSnd01Prm() : ---> " & excpt.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
                End If
                InitGetCnfgSnd01Prm = 0
            End Try
        End Function

        ''' <summary>
        ''' Loads block 6 into CnfgSnd23Prm with the same per-sounder layout as block 5: sounder 2
        ''' at offset 2, sounder 3 at offset 65.
        ''' </summary>
        Private Function InitSetCnfgSnd23Prm() As Byte
            Dim ModAddr As Integer
            Dim LpCnt As Integer
            Dim RetVal As Byte

            Try
                RetVal = 0
                ModAddr = 128 * 6
                '*** Read Configuration Sounder 2 and 3 data from Read Register Bank ***
                CnfgSnd23Prm.BlockInitMark = MBRdRegBuf(ModAddr + 0)
                CnfgSnd23Prm.BlockChckSum = MBRdRegBuf(ModAddr + 1)
                ' As with the other loaders, a missing marker leaves all sounder 2 and 3 fields
                ' unchanged and returns 0.
                If CnfgSnd23Prm.BlockInitMark <> &HAAAA Then
                    InitSetCnfgSnd23Prm = RetVal
                    Exit Function
                End If
                CnfgSnd23Prm.Snd2TypParam = MBRdRegBuf(ModAddr + 2)
                ' Same signed conversion as block 5: register 0x8000 becomes 0 - 32768 = -32768,
                ' the lowest Short.
                CnfgSnd23Prm.Snd2LowAlrmLim = CShort((MBRdRegBuf(ModAddr + 3) Xor &H8000) - &H8000)
                CnfgSnd23Prm.Snd2LowWarnLim = CShort((MBRdRegBuf(ModAddr + 4) Xor &H8000) - &H8000)
                CnfgSnd23Prm.Snd2HighAlrmLim = CShort((MBRdRegBuf(ModAddr + 5) Xor &H8000) - &H8000)
                CnfgSnd23Prm.Snd2HighWarnLim = CShort((MBRdRegBuf(ModAddr + 6) Xor &H8000) - &H8000)
                For LpCnt = 0 To 31
                    CnfgSnd23Prm.Snd2Table(LpCnt) = CShort((MBRdRegBuf(ModAddr + 7 + LpCnt) Xor &H8000) - &H8000)
                Next LpCnt
                ' Sixteen name bytes from registers 39 to 46, low byte first.
                For LpCnt = 0 To 8 - 1
                    CnfgSnd23Prm.Snd2NameStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 39 + LpCnt) And 255)
                    CnfgSnd23Prm.Snd2NameStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 39 + LpCnt) >> 8 And 255)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    CnfgSnd23Prm.Snd2LowAlrmStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 47 + LpCnt) And 255)
                    CnfgSnd23Prm.Snd2LowAlrmStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 47 + LpCnt) >> 8 And 255)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    CnfgSnd23Prm.Snd2HighAlrmStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 56 + LpCnt) And 255)
                    CnfgSnd23Prm.Snd2HighAlrmStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 56 + LpCnt) >> 8 And 255)
                Next LpCnt

                ' Sounder 3 fields start 63 registers after sounder 2's, ending at offset 127.
                CnfgSnd23Prm.Snd3TypParam = MBRdRegBuf(ModAddr + 65)
                CnfgSnd23Prm.Snd3LowAlrmLim = CShort((MBRdRegBuf(ModAddr + 66) Xor &H8000) - &H8000)
                CnfgSnd23Prm.Snd3LowWarnLim = CShort((MBRdRegBuf(ModAddr + 67) Xor &H8000) - &H8000)
                CnfgSnd23Prm.Snd3HighAlrmLim = CShort((MBRdRegBuf(ModAddr + 68) Xor &H8000) - &H8000)
                CnfgSnd23Prm.Snd3HighWarnLim = CShort((MBRdRegBuf(ModAddr + 69) Xor &H8000) - &H8000)
                For LpCnt = 0 To 31
                    CnfgSnd23Prm.Snd3Table(LpCnt) = CShort((MBRdRegBuf(ModAddr + 70 + LpCnt) Xor &H8000) - &H8000)
                Next LpCnt
                For LpCnt = 0 To 8 - 1
                    CnfgSnd23Prm.Snd3NameStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 102 + LpCnt) And 255)
                    CnfgSnd23Prm.Snd3NameStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 102 + LpCnt) >> 8 And 255)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    CnfgSnd23Prm.Snd3LowAlrmStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 110 + LpCnt) And 255)
                    CnfgSnd23Prm.Snd3LowAlrmStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 110 + LpCnt) >> 8 And 255)
                Next LpCnt
                For LpCnt = 0 To 9 - 1
                    CnfgSnd23Prm.Snd3HighAlrmStr(2 * LpCnt) = CByte(MBRdRegBuf(ModAddr + 119 + LpCnt) And 255)
                    CnfgSnd23Prm.Snd3HighAlrmStr(2 * LpCnt + 1) = CByte(MBRdRegBuf(ModAddr + 119 + LpCnt) >> 8 And 255)
                Next LpCnt
                RetVal = 1
                InitSetCnfgSnd23Prm = RetVal
            Catch excpt As Exception
                ' The message box appears only at debug level 1 or above; either way the caller
                ' just sees 0.
                If DebugOutpLevel >= 1 Then
                    MsgBox("InitSetCnfgSnd23Prm() : ---> " & excpt.Message, vbOKOnly + vbInformation, MsgBxPrgTitleStr)
                End If
                InitSetCnfgSnd23Prm = 0
            End Try
        End Function
    End Class
End Namespace
