' Converts two 128-register configuration blocks between the shared register buffers and the
' CnfgSnd67Prm and CnfgCommPrm structures. The first block starts at offset 1024 and the second at
' 1152, directly after it. The InitSet functions unpack MBRdRegBuf into the structures, turning
' registers into signed limits and byte arrays. The InitGet functions pack the structures back
' into MBWrRegBuf and store a byte checksum in slot 9 or 10 of ChckSumBuf. Each block starts with
' a mark register that must hold &HAAAA, followed by a checksum register, and each function
' returns 1 on success or 0 when the mark is wrong or an exception is caught.
Imports DK_MultiControls, System.ComponentModel, Microsoft.VisualBasic.PowerPacks, System.Threading, System.Net, System.Net.NetworkInformation
Imports System.IO.Ports
Imports DT_Logo
Imports D9001D.ConfigStrctr

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Variable Declarations"

    ' Communication Parameter Current Value Variables
    '

    ' Check Sum variable array
    '

#End Region


#Region "Initialisation Subroutines"

    ''' <summary>
    ''' Fills CnfgSnd67Prm from registers 1024 to 1151 of MBRdRegBuf. Both channels share one
    ''' layout, with Sound 7 shifted 63 registers up: type at 2/65, four limits at 3-6/66-69, a
    ''' 32-entry table at 7/70, an 8-register name at 39/102, and two 9-register alarm texts at 47
    ''' and 56 / 110 and 119.
    ''' </summary>
    Private Function InitSetCnfgSnd67Prm() As Byte
        '-------------------------------------------------------------------------------------------------
        ' Description : Initialise the current value of Sound 6 and 7 Class configuration parameter 
        '               
        ' Parameters  : 
        ' Returns     : 1-Success or 0-Failure
        ' Date        : 2nd Mar, 2011
        '-------------------------------------------------------------------------------------------------
        Dim ii As Integer
        Dim AddrOffst As Integer
        Dim IoStatus As Byte = 0    ' Input/Output (I/P or O/P) Status; 0=fail or 1=success

        Try
            ' Compute the Start Address offset
            ' -------------------------------
            AddrOffst = 1024     ' Snd67PrmBlock

            ' The mark and the stored checksum are copied before the mark is validated, so even a
            ' call that returns 0 overwrites these two fields.
            CnfgSnd67Prm.BlockInitMark = MBVariable.MBRdRegBuf(AddrOffst + 0)
            CnfgSnd67Prm.BlockChckSum = MBVariable.MBRdRegBuf(AddrOffst + 1)

            ' Any value other than &HAAAA is treated as an uninitialised block; the function
            ' returns 0 and leaves all the remaining fields as they were.
            If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then
                Return IoStatus
            End If

            ' Copy the configuration parameter values into the variables
            ' ---------------------------------------------------------
            CnfgSnd67Prm.Snd6TypParam = MBVariable.MBRdRegBuf(AddrOffst + 2)
            ' Flipping bit 15 with Xor and then subtracting &H8000 reinterprets an unsigned 16-bit
            ' register as a signed value. &HFFFF becomes &H7FFF = 32767, minus 32768 gives -1,
            ' while 5 becomes &H8005 = 32773, minus 32768 gives 5 again. For register values from
            ' 0 to &HFFFF the result stays within the Short range.
            CnfgSnd67Prm.Snd6LowAlrmLim = CShort((MBVariable.MBRdRegBuf(AddrOffst + 3) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6LowWarnLim = CShort((MBVariable.MBRdRegBuf(AddrOffst + 4) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighAlrmLim = CShort((MBVariable.MBRdRegBuf(AddrOffst + 5) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd6HighWarnLim = CShort((MBVariable.MBRdRegBuf(AddrOffst + 6) Xor &H8000) - &H8000)

            ' Table entries get the same signed conversion, one register per entry, from register
            ' 7 to 38.
            For ii = 0 To 31 ' Number=32 registers
                CnfgSnd67Prm.Snd6Table(ii) = CShort((MBVariable.MBRdRegBuf(AddrOffst + 7 + ii) Xor &H8000) - &H8000)
            Next
            ' The name uses 8 registers, 39 to 46, which unpack into 16 bytes.
            For ii = 0 To 7  ' Number=16 bytes
                ' Each register carries two bytes, the low byte at the even index and the high
                ' byte at the odd index; a register holding &H4241 yields &H41 at 2*ii and &H42 at
                ' 2*ii+1.
                CnfgSnd67Prm.Snd6NameStr(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 39 + ii) And &HFF
                CnfgSnd67Prm.Snd6NameStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 39 + ii) >> 8) And &HFF
            Next
            ' The alarm texts take 9 registers each, giving 18 bytes, one register more than the
            ' name.
            For ii = 0 To 8  ' Number=18 bytes
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 47 + ii) And &HFF
                CnfgSnd67Prm.Snd6LowAlrmStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 47 + ii) >> 8) And &HFF
            Next
            For ii = 0 To 8  ' Number=18 bytes
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 56 + ii) And &HFF
                CnfgSnd67Prm.Snd6HighAlrmStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 56 + ii) >> 8) And &HFF
            Next
            ' Sound 7 repeats the Sound 6 layout starting 63 registers later, so its high alarm
            ' text ends at register 127, the last register of the block.
            CnfgSnd67Prm.Snd7TypParam = MBVariable.MBRdRegBuf(AddrOffst + 65)
            CnfgSnd67Prm.Snd7LowAlrmLim = CShort((MBVariable.MBRdRegBuf(AddrOffst + 66) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7LowWarnLim = CShort((MBVariable.MBRdRegBuf(AddrOffst + 67) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighAlrmLim = CShort((MBVariable.MBRdRegBuf(AddrOffst + 68) Xor &H8000) - &H8000)
            CnfgSnd67Prm.Snd7HighWarnLim = CShort((MBVariable.MBRdRegBuf(AddrOffst + 69) Xor &H8000) - &H8000)
            For ii = 0 To 31 ' Number=32 registers
                CnfgSnd67Prm.Snd7Table(ii) = CShort((MBVariable.MBRdRegBuf(AddrOffst + 70 + ii) Xor &H8000) - &H8000)
            Next
            For ii = 0 To 7  ' Number=16 bytes
                CnfgSnd67Prm.Snd7NameStr(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 102 + ii) And &HFF
                CnfgSnd67Prm.Snd7NameStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 102 + ii) >> 8) And &HFF
            Next
            For ii = 0 To 8  ' Number=18 bytes
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 110 + ii) And &HFF
                CnfgSnd67Prm.Snd7LowAlrmStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 110 + ii) >> 8) And &HFF
            Next
            For ii = 0 To 8  ' Number=18 bytes
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 119 + ii) And &HFF
                CnfgSnd67Prm.Snd7HighAlrmStr(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 119 + ii) >> 8) And &HFF
            Next

            '----------
            ' COMPLETE
            '----------
            IoStatus = 1
            Return (IoStatus)

        Catch ex As Exception
            If (0) Then MsgBox("InitSetCnfgSnd67Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            ' Any exception, such as an index past the end of a buffer or array, reaches the
            ' caller only as a 0 return.
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Mirror of InitSetCnfgSnd67Prm: writes CnfgSnd67Prm into registers 1024 to 1151 of MBWrRegBuf
    ''' at the same offsets, then sums the bytes of the data registers into ChckSumBuf(9).
    ''' </summary>
    Private Function InitGetCnfgSnd67Prm() As Byte
        '-------------------------------------------------------------------------------------------------
        ' Description : Copy the Sound 6 & 7 Class configuration parameter values into the write
        '               register buffer and compute the block check sum
        ' Parameters  : 
        ' Returns     : 1-Success or 0-Failure
        ' Date        : 2nd Mar, 2011
        '-------------------------------------------------------------------------------------------------
        Dim ii As Integer
        Dim AddrOffst As Integer
        ' The checksum is accumulated as a UShort, and the byte bound on the summed range keeps it
        ' below 65535.
        Dim ChkSum As UShort
        Dim IoStatus As Byte = 0    ' Input/Output (I/P or O/P) Status; 0=fail or 1=success

        Try
            ' Compute the Start Address offset
            ' -------------------------------
            AddrOffst = 1024     ' Snd67PrmBlock

            ' The mark is written and register 1 cleared before validation. With a bad mark, those
            ' two registers are still set, but the data registers and ChckSumBuf(9) are left
            ' untouched.
            MBVariable.MBWrRegBuf(AddrOffst + 0) = CnfgSnd67Prm.BlockInitMark
            ' Register 1 is not filled later in this function; the computed sum is kept only in
            ' ChckSumBuf.
            MBVariable.MBWrRegBuf(AddrOffst + 1) = 0

            If CnfgSnd67Prm.BlockInitMark <> &HAAAA Then
                Return (IoStatus)
            End If

            MBVariable.MBWrRegBuf(AddrOffst + 2) = CnfgSnd67Prm.Snd6TypParam
            ' Masking with &HFFFF yields the two's-complement bit pattern of the signed limit, so
            ' -1 is stored as 65535 and 5 as 5. The read side's Xor-and-subtract step turns both
            ' back into the same Short.
            MBVariable.MBWrRegBuf(AddrOffst + 3) = CUShort(CnfgSnd67Prm.Snd6LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(AddrOffst + 4) = CUShort(CnfgSnd67Prm.Snd6LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(AddrOffst + 5) = CUShort(CnfgSnd67Prm.Snd6HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(AddrOffst + 6) = CUShort(CnfgSnd67Prm.Snd6HighWarnLim And &HFFFF)
            ' Table entries use the same mask as the limits, filling registers 7 to 38.
            For ii = 0 To 31 ' Number=32 registers
                MBVariable.MBWrRegBuf(AddrOffst + 7 + ii) = CUShort(CnfgSnd67Prm.Snd6Table(ii) And &HFFFF)
            Next
            For ii = 0 To 7  ' Number=8 registers; Total 16 Bytes 
                ' The odd-indexed byte is shifted into the high half first, leaving the low half
                ' zero, so adding the even-indexed byte cannot carry. With &H41 at 2*ii and &H42
                ' at 2*ii+1 the register becomes &H4200 + &H41 = &H4241, matching the unpacking on
                ' the read side.
                MBVariable.MBWrRegBuf(AddrOffst + 39 + ii) = (CUShort(CnfgSnd67Prm.Snd6NameStr(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 39 + ii) += CnfgSnd67Prm.Snd6NameStr(2 * ii)
            Next
            For ii = 0 To 8  ' Number=9 registers; Total 18 Bytes
                MBVariable.MBWrRegBuf(AddrOffst + 47 + ii) = (CUShort(CnfgSnd67Prm.Snd6LowAlrmStr(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 47 + ii) += CnfgSnd67Prm.Snd6LowAlrmStr(2 * ii)
            Next
            For ii = 0 To 8  ' Number=9 registers; Total 18 Bytes 
                MBVariable.MBWrRegBuf(AddrOffst + 56 + ii) = (CUShort(CnfgSnd67Prm.Snd6HighAlrmStr(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 56 + ii) += CnfgSnd67Prm.Snd6HighAlrmStr(2 * ii)
            Next
            ' Sound 7 fields mirror the Sound 6 fields at offsets 63 registers higher.
            MBVariable.MBWrRegBuf(AddrOffst + 65) = CnfgSnd67Prm.Snd7TypParam
            MBVariable.MBWrRegBuf(AddrOffst + 66) = CUShort(CnfgSnd67Prm.Snd7LowAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(AddrOffst + 67) = CUShort(CnfgSnd67Prm.Snd7LowWarnLim And &HFFFF)
            MBVariable.MBWrRegBuf(AddrOffst + 68) = CUShort(CnfgSnd67Prm.Snd7HighAlrmLim And &HFFFF)
            MBVariable.MBWrRegBuf(AddrOffst + 69) = CUShort(CnfgSnd67Prm.Snd7HighWarnLim And &HFFFF)
            For ii = 0 To 31 ' Number=32 registers
                MBVariable.MBWrRegBuf(AddrOffst + 70 + ii) = CUShort(CnfgSnd67Prm.Snd7Table(ii) And &HFFFF)
            Next
            For ii = 0 To 7  ' Number=8 registers; Total 16 Bytes 
                MBVariable.MBWrRegBuf(AddrOffst + 102 + ii) = (CUShort(CnfgSnd67Prm.Snd7NameStr(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 102 + ii) += CnfgSnd67Prm.Snd7NameStr(2 * ii)
            Next
            For ii = 0 To 8  ' Number=9 registers; Total 18 Bytes
                MBVariable.MBWrRegBuf(AddrOffst + 110 + ii) = (CUShort(CnfgSnd67Prm.Snd7LowAlrmStr(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 110 + ii) += CnfgSnd67Prm.Snd7LowAlrmStr(2 * ii)
            Next
            For ii = 0 To 8  ' Number=9 registers; Total 18 Bytes 
                MBVariable.MBWrRegBuf(AddrOffst + 119 + ii) = (CUShort(CnfgSnd67Prm.Snd7HighAlrmStr(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 119 + ii) += CnfgSnd67Prm.Snd7HighAlrmStr(2 * ii)
            Next

            ' Check Sum calculation
            ' ---------------------
            ChkSum = 0
            ' The sum covers registers 2 to 127 and skips the mark and checksum registers. That is
            ' 126 registers or 252 bytes, so the largest possible sum, 252 × 255 = 64260, still
            ' fits the UShort.
            For ii = 2 To 127
                ChkSum += MBVariable.MBWrRegBuf(AddrOffst + ii) And &HFF
                ChkSum += (MBVariable.MBWrRegBuf(AddrOffst + ii) >> 8) And &HFF
            Next
            ' Slot 9 of ChckSumBuf holds this block's sum; the communication block uses slot 10.
            ChckSumBuf(9) = ChkSum

            '----------
            ' COMPLETE
            '----------
            IoStatus = 1
            Return (IoStatus)

        Catch ex As Exception
            If (0) Then MsgBox("InitGetCnfgSnd67Prm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

    ''' <summary>
    ''' Fills CnfgCommPrm from registers 1152 to 1279 of MBRdRegBuf. Text fields, phone numbers and
    ''' four-byte addresses are unpacked two bytes per register, low byte first. Fields of equal
    ''' length share one loop even where their registers are not adjacent.
    ''' </summary>
    Private Function InitSetCnfgCommPrm() As Byte
        '-------------------------------------------------------------------------------------------------
        ' Description : Initialise the current value of the General Communication & Network Configuration
        '               Parameter configuration parameter 
        ' Parameters  : 
        ' Returns     : 1-Success or 0-Failure
        ' Date        : 2nd Mar, 2011
        '-------------------------------------------------------------------------------------------------
        Dim ii As Integer
        Dim AddrOffst As Integer
        Dim IoStatus As Byte = 0    ' Input/Output (I/P or O/P) Status; 0=fail or 1=success

        Try
            ' Compute the Start Address offset
            ' -------------------------------
            AddrOffst = 1152     ' CommPrmBlock

            ' Read the Configuration Block Initialisation Mark
            ' ------------------------------------------------
            CnfgCommPrm.BlockInitMark = MBVariable.MBRdRegBuf(AddrOffst + 0)
            ' As in the Sound block, the mark and checksum fields are overwritten before the mark
            ' is checked.
            CnfgCommPrm.BlockChckSum = MBVariable.MBRdRegBuf(AddrOffst + 1)

            If CnfgCommPrm.BlockInitMark <> &HAAAA Then
                Return IoStatus
            End If

            ' Copy the configuration parameter values into the variables
            ' ----------------------------------------------------------
            For ii = 0 To 10    ' No. of Words=11; Total bytes=22
                CnfgCommPrm.EngineSiteID(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 2 + ii) And &HFF
                CnfgCommPrm.EngineSiteID(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 2 + ii) >> 8) And &HFF

                CnfgCommPrm.EngineSerialNo(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 13 + ii) And &HFF
                CnfgCommPrm.EngineSerialNo(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 13 + ii) >> 8) And &HFF

                CnfgCommPrm.PingAddress(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 24 + ii) And &HFF
                CnfgCommPrm.PingAddress(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 24 + ii) >> 8) And &HFF
            Next
            ' The eight 8-register fields sit at 35, 43, 51 and 59 for the phone numbers, and at
            ' 83, 91, 99 and 107 for the APN and SMS fields. The registers between 67 and 82 hold
            ' the DNS text and the annunciator address.
            For ii = 0 To 7    ' No. of Words=8; Total bytes=16
                CnfgCommPrm.PhoneNumber1(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 35 + ii) And &HFF
                CnfgCommPrm.PhoneNumber1(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 35 + ii) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber2(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 43 + ii) And &HFF
                CnfgCommPrm.PhoneNumber2(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 43 + ii) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber3(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 51 + ii) And &HFF
                CnfgCommPrm.PhoneNumber3(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 51 + ii) >> 8) And &HFF

                CnfgCommPrm.PhoneNumber4(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 59 + ii) And &HFF
                CnfgCommPrm.PhoneNumber4(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 59 + ii) >> 8) And &HFF

                CnfgCommPrm.APNUserName(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 83 + ii) And &HFF
                CnfgCommPrm.APNUserName(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 83 + ii) >> 8) And &HFF

                CnfgCommPrm.APNPassword(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 91 + ii) And &HFF
                CnfgCommPrm.APNPassword(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 91 + ii) >> 8) And &HFF

                CnfgCommPrm.APNName(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 99 + ii) And &HFF
                CnfgCommPrm.APNName(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 99 + ii) >> 8) And &HFF

                CnfgCommPrm.SMSServCenterNo(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 107 + ii) And &HFF
                CnfgCommPrm.SMSServCenterNo(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 107 + ii) >> 8) And &HFF
            Next
            ' The DNS text is 21 bytes: ten full registers from 67 to 76 give bytes 0 to 19, and
            ' byte 20 comes from the low half of register 77, whose high half is dropped.
            For ii = 0 To 9    ' No. of Words=10; Total bytes=21
                CnfgCommPrm.DNSDomainNameExtn(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 67 + ii) And &HFF
                CnfgCommPrm.DNSDomainNameExtn(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 67 + ii) >> 8) And &HFF
            Next
            CnfgCommPrm.DNSDomainNameExtn(20) = MBVariable.MBRdRegBuf(AddrOffst + 77) And &HFF
            ' Each address takes two registers, with the lower register holding bytes 0 and 1; a
            ' value of &H000A in register 115 gives NetworkIP(0) = &H0A and NetworkIP(1) = 0.
            For ii = 0 To 1   ' No. of Words=2; Total bytes=4
                CnfgCommPrm.NetworkIP(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 115 + ii) And &HFF
                CnfgCommPrm.NetworkIP(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 115 + ii) >> 8) And &HFF

                CnfgCommPrm.GatewayIP(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 117 + ii) And &HFF
                CnfgCommPrm.GatewayIP(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 117 + ii) >> 8) And &HFF

                CnfgCommPrm.SubnetMask(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 119 + ii) And &HFF
                CnfgCommPrm.SubnetMask(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 119 + ii) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber1(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 121 + ii) And &HFF
                CnfgCommPrm.UserIPNumber1(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 121 + ii) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber2(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 123 + ii) And &HFF
                CnfgCommPrm.UserIPNumber2(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 123 + ii) >> 8) And &HFF

                CnfgCommPrm.UserIPNumber3(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 125 + ii) And &HFF
                CnfgCommPrm.UserIPNumber3(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 125 + ii) >> 8) And &HFF

                ' AnnunciatorIP sits at registers 81 and 82, between the DNS text and APNUserName,
                ' not beside the other addresses at 115 to 126. Registers 78 to 80 are not read by
                ' this function.
                CnfgCommPrm.AnnunciatorIP(2 * ii) = MBVariable.MBRdRegBuf(AddrOffst + 81 + ii) And &HFF
                CnfgCommPrm.AnnunciatorIP(2 * ii + 1) = (MBVariable.MBRdRegBuf(AddrOffst + 81 + ii) >> 8) And &HFF
            Next
            '************** Note 2394_ChngREq 20110316.xls *************
            CnfgCommPrm.DummyByte1 = MBVariable.MBRdRegBuf(AddrOffst + 127) And &HFF
            ' Register 127, the last in the block, carries two single-byte fields: DummyByte1 in
            ' the low half and DummyByte2 in the high half.
            CnfgCommPrm.DummyByte2 = (MBVariable.MBRdRegBuf(AddrOffst + 127) >> 8) And &HFF

            '----------
            ' COMPLETE
            '----------
            IoStatus = 1
            Return (IoStatus)

        Catch ex As Exception
            If (0) Then MsgBox("InitSetCnfgCommPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function
    ''' <summary>
    ''' Mirror of InitSetCnfgCommPrm: packs CnfgCommPrm into registers 1152 to 1279 of MBWrRegBuf at
    ''' the same offsets, then stores the byte sum of registers 2 to 127 in ChckSumBuf(10).
    ''' </summary>
    Private Function InitGetCnfgCommPrm() As Byte
        '-------------------------------------------------------------------------------------------------
        ' Description : Copy the Communication Parameter configuration parameter values into the
        '               write register buffer and compute the block check sum
        ' Parameters  : 
        ' Returns     : 1-Success or 0-Failure
        ' Date        : 2nd Mar, 2011
        '-------------------------------------------------------------------------------------------------
        Dim ii As Integer
        Dim AddrOffst As Integer
        Dim ChkSum As UShort
        Dim IoStatus As Byte = 0    ' Input/Output (I/P or O/P) Status; 0=fail or 1=success

        Try

            ' Compute the Start Address offset
            ' -------------------------------
            AddrOffst = 1152     ' CommPrmBlock

            ' The order matches the Sound block: the mark is written and register 1 zeroed first,
            ' and a wrong mark then returns 0 without packing any data or updating ChckSumBuf(10).
            MBVariable.MBWrRegBuf(AddrOffst + 0) = CnfgCommPrm.BlockInitMark
            MBVariable.MBWrRegBuf(AddrOffst + 1) = 0
            If CnfgCommPrm.BlockInitMark <> &HAAAA Then
                Return (IoStatus)
            End If

            ' Each field is packed high byte first, then the low byte is added, as in the Sound
            ' block, so a register's bytes 2*ii and 2*ii+1 come back unchanged on a read.
            For ii = 0 To 10    ' No. of Words=11; Total bytes=22
                MBVariable.MBWrRegBuf(AddrOffst + 2 + ii) = (CUShort(CnfgCommPrm.EngineSiteID(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 2 + ii) += CnfgCommPrm.EngineSiteID(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 13 + ii) = (CUShort(CnfgCommPrm.EngineSerialNo(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 13 + ii) += CnfgCommPrm.EngineSerialNo(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 24 + ii) = (CUShort(CnfgCommPrm.PingAddress(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 24 + ii) += CnfgCommPrm.PingAddress(2 * ii)
            Next
            For ii = 0 To 7    ' No. of Words=8; Total bytes=16
                MBVariable.MBWrRegBuf(AddrOffst + 35 + ii) = (CUShort(CnfgCommPrm.PhoneNumber1(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 35 + ii) += CnfgCommPrm.PhoneNumber1(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 43 + ii) = (CUShort(CnfgCommPrm.PhoneNumber2(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 43 + ii) += CnfgCommPrm.PhoneNumber2(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 51 + ii) = (CUShort(CnfgCommPrm.PhoneNumber3(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 51 + ii) += CnfgCommPrm.PhoneNumber3(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 59 + ii) = (CUShort(CnfgCommPrm.PhoneNumber4(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 59 + ii) += CnfgCommPrm.PhoneNumber4(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 83 + ii) = (CUShort(CnfgCommPrm.APNUserName(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 83 + ii) += CnfgCommPrm.APNUserName(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 91 + ii) = (CUShort(CnfgCommPrm.APNPassword(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 91 + ii) += CnfgCommPrm.APNPassword(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 99 + ii) = (CUShort(CnfgCommPrm.APNName(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 99 + ii) += CnfgCommPrm.APNName(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 107 + ii) = (CUShort(CnfgCommPrm.SMSServCenterNo(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 107 + ii) += CnfgCommPrm.SMSServCenterNo(2 * ii)

            Next
            ' Ten full registers carry DNS bytes 0 to 19; the odd 21st byte is handled separately
            ' below.
            For ii = 0 To 9    ' No. of Words=10; Total bytes=21 
                MBVariable.MBWrRegBuf(AddrOffst + 67 + ii) = (CUShort(CnfgCommPrm.DNSDomainNameExtn(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 67 + ii) += CnfgCommPrm.DNSDomainNameExtn(2 * ii)
            Next
            ' Only byte 20 goes into register 77, so the high half of that register is 0 after
            ' this assignment.
            MBVariable.MBWrRegBuf(AddrOffst + 77) = CnfgCommPrm.DNSDomainNameExtn(20)

            ' The four-byte addresses occupy two registers each, with AnnunciatorIP placed apart
            ' at 81 and 82.
            For ii = 0 To 1   ' No. of Words=2; Total bytes=4
                MBVariable.MBWrRegBuf(AddrOffst + 115 + ii) = (CUShort(CnfgCommPrm.NetworkIP(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 115 + ii) += CnfgCommPrm.NetworkIP(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 117 + ii) = (CUShort(CnfgCommPrm.GatewayIP(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 117 + ii) += CnfgCommPrm.GatewayIP(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 119 + ii) = (CUShort(CnfgCommPrm.SubnetMask(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 119 + ii) += CnfgCommPrm.SubnetMask(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 121 + ii) = (CUShort(CnfgCommPrm.UserIPNumber1(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 121 + ii) += CnfgCommPrm.UserIPNumber1(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 123 + ii) = (CUShort(CnfgCommPrm.UserIPNumber2(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 123 + ii) += CnfgCommPrm.UserIPNumber2(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 125 + ii) = (CUShort(CnfgCommPrm.UserIPNumber3(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 125 + ii) += CnfgCommPrm.UserIPNumber3(2 * ii)

                MBVariable.MBWrRegBuf(AddrOffst + 81 + ii) = (CUShort(CnfgCommPrm.AnnunciatorIP(2 * ii + 1)) << 8) And &HFF00
                MBVariable.MBWrRegBuf(AddrOffst + 81 + ii) += CnfgCommPrm.AnnunciatorIP(2 * ii)
            Next
            '************** Note 2394_ChngREq 20110316.xls *************
            MBVariable.MBWrRegBuf(AddrOffst + 127) = (CUShort(CnfgCommPrm.DummyByte2) << 8) And &HFF00
            ' The high half comes from DummyByte2 and the low half from DummyByte1, mirroring the
            ' split done when reading register 127.
            MBVariable.MBWrRegBuf(AddrOffst + 127) += CnfgCommPrm.DummyByte1

            ' Check Sum calculation
            ' ---------------------
            ChkSum = 0
            ' Registers 78 to 80 are not written by this function but fall inside the summed
            ' range, so the checksum includes whatever MBWrRegBuf already holds there. The
            ' 252-byte bound still caps the sum at 64260.
            For ii = 2 To 127
                ChkSum += MBVariable.MBWrRegBuf(AddrOffst + ii) And &HFF
                ChkSum += (MBVariable.MBWrRegBuf(AddrOffst + ii) >> 8) And &HFF
            Next
            ChckSumBuf(10) = ChkSum

            '----------
            ' COMPLETE
            '----------
            IoStatus = 1
            Return (IoStatus)

        Catch ex As Exception
            If (0) Then MsgBox("InitGetCnfgCommPrm() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            Return 0
        End Try

    End Function

#End Region

End Class
End Namespace
