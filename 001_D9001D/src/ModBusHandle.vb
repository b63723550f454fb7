' Builds Modbus RTU request frames and checks replies one byte per call against a CRC-16. The
' request builders cover read holding registers, with function 3 or 35, write single register and
' write multiple registers. The receive handlers run a state machine held in this instance's
' fields, so one object should handle one reply stream at a time. Parsed fields land at fixed
' positions in the caller's buffer: slave at 0, function at 1, address at 2 and 3, value or count
' at 4 and 5, data from 6, and the received CRC at 254 and 255. Each finished frame is logged
' through MBVariable.CreateLogFile.
Imports System.Math

Namespace D9001D
Public Class ModBusHandle
    ''' <summary>
    ''' ModBus Part
    ''' </summary>
    '''  
    Public ModBusDataByteNum As Byte = 0
    ''' <summary>
    ''' Index in the receive buffer where state 6 stores the next data byte; set to 6 when a read
    ''' reply or exception frame reaches its data.
    ''' </summary>
    Public ModBusBufPtr As Integer = 0      'Buffer array pointer
    ''' <summary>
    ''' Data bytes still expected in state 6; it counts down, and reaching 0 moves the parser to the
    ''' checksum states.
    ''' </summary>
    Public ModBusDataLen As Integer = 0     ' Data length field
    ''' <summary>
    ''' Running CRC-16, seeded with &amp;HFFFF at each frame start. The frame builders and the
    ''' receive handlers share it, so building a request while a reply is half parsed changes the
    ''' value that reply's checksum is compared against.
    ''' </summary>
    Public ModBusCRC As Integer = &HFFFF    'CRC checksum


    ''' <summary>
    ''' Set to every function-code byte read in state 1, including the exception codes 131, 134 and
    ''' 144.
    ''' </summary>
    Public MBFuncErrValue As Byte = 0
    ''' <summary>
    ''' Set to each byte taken in state 6; for an exception reply this is the single exception byte.
    ''' </summary>
    Public MBFuncErrCode As Byte = 0

    ''' <summary>
    ''' Receive state: 0 waits for the slave ID, 1 reads the function code, 2 to 5 read address and
    ''' value or count fields, 6 collects data, 7 and 8 read the checksum low then high byte. It
    ''' persists between calls.
    ''' </summary>
    Public SRStatus As Byte = 0


    Public Property Get_TmpBlockCheckSum As Byte()
        Set(value As Byte())
            TmpBlockCheckSum = value
        End Set
        Get
            Return TmpBlockCheckSum
        End Get
    End Property

    ''' <summary>
    ''' Upper bound 251 gives 252 elements; Get_TmpBlockCheckSum returns and replaces this array
    ''' reference itself, not a copy.
    ''' </summary>
    Public TmpBlockCheckSum(251) As Byte


    ''' <summary>
    ''' Reply parser for functions 3, 6 and 16; call it once per received byte, in order, with a
    ''' buffer of at least 256 bytes. It returns 1 only on the call that completes a frame whose
    ''' checksum matches, otherwise 0. Example read reply 01 03 04, four data bytes and two CRC
    ''' bytes: state 5 sets ModBusDataLen to 4, the data fills buf(6) to buf(9), and the CRC goes to
    ''' buf(254) and buf(255).
    ''' </summary>
    Public Function ModBusReceiveDataHandle(ByVal SRKey As Byte, ByRef buf As Byte(), ByVal SlaveID As Byte) As Byte
        Dim DataHandleStatus As Byte = 0
        Select Case SRStatus
            Case 0          'search for Act Node Address, Slave ID
                ' Bytes before a matching slave ID are dropped, which lets the parser
                ' resynchronise after a bad frame.
                If SRKey = SlaveID Then
                    ModBusCRC = &HFFFF
                    buf(0) = SRKey
                    ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                    SRStatus = 1
                End If
            Case 1          'Function code
                buf(1) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                ' Cleared because a read reply or exception skips state 4, so buf(4) would
                ' otherwise keep a value from an earlier write echo.
                buf(4) = 0
                If SRKey = 3 Then
                    SRStatus = 5
                ElseIf (SRKey = 16 Or SRKey = 6) Then
                    SRStatus = 2
                ElseIf (SRKey = 131 Or SRKey = 134 Or SRKey = 144) Then
                    ModBusBufPtr = 6
                    ModBusDataLen = 1
                    SRStatus = 6
                Else
                    SRStatus = 0
                End If
                MBFuncErrValue = SRKey

            Case 2          'Address high byte
                buf(2) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                SRStatus = 3
            Case 3          'Address low byte
                buf(3) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                SRStatus = 4
            ' For 6 and 16 echoes, buf(4) and buf(5) get the value or register count; state 5 then
            ' sends these frames straight to the checksum states.
            Case 4
                buf(4) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                SRStatus = 5
            Case 5          'NumberOfHolding register/data length - function = 6 ; number of byte/data length - fuction code = 3
                buf(5) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                If buf(1) = 3 Then
                    ModBusBufPtr = 6
                    ' With connection type 3 the byte count must also equal
                    ' GlobalModbusRequestedLength; if it does not, or the count is above 246, no
                    ' data is collected and the next two bytes are read as the checksum.
                    If MBVariable.ConnectionDataPack.ConnectionType = 3 Then
                        If ((buf(5) <= 246) And (MBVariable.GlobalModbusRequestedLength = buf(5))) Then
                            ModBusDataLen = buf(5)
                            SRStatus = 6
                        Else
                            ModBusDataLen = 246
                            SRStatus = 7
                        End If
                    Else

                        ' Counts above 246 are clamped so data written from index 6 ends at 251,
                        ' below the checksum slots 254 and 255; a zero count skips straight to the
                        ' checksum.
                        If buf(5) <= 246 Then
                            ModBusDataLen = buf(5)
                        Else
                            ModBusDataLen = 246

                        End If

                        If ModBusDataLen = 0 Then
                            SRStatus = 7
                        Else
                            SRStatus = 6
                        End If
                    End If


                Else
                    SRStatus = 7
                End If
            Case 6          'storage register 
                MBFuncErrCode = SRKey
                buf(ModBusBufPtr) = SRKey
                ModBusBufPtr += 1
                ModBusDataLen -= 1
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                If ModBusDataLen = 0 Then SRStatus = 7
            Case 7
                ' Checksum bytes are stored but not fed into ModBusCRC; the low byte arrives
                ' first, matching the comparison in state 8.
                buf(254) = SRKey
                SRStatus = 8
            Case 8
                buf(255) = SRKey
                ' Compares the high byte of ModBusCRC with buf(255) and the low byte with
                ' buf(254). Either result logs MBVariable.MBRxBuf and resets the state to 0, but
                ' only a match returns 1.
                If (buf(255) = (ModBusCRC \ 256 And 255) And (buf(254) = (ModBusCRC And 255))) Then
                    SRStatus = 0
                    DataHandleStatus = 1

                    MBVariable.CreateLogFile(MBVariable.MBRxBuf, "CRC OK", DateTime.Now)
                Else
                    MBVariable.CreateLogFile(MBVariable.MBRxBuf, "CRC ERROR", DateTime.Now)

                End If
                SRStatus = 0
            ' In state 9 each byte is ignored and SRStatus stays 9, so parsing halts until it is
            ' reset from outside.
            Case 9

            Case Else
                SRStatus = 0
        End Select
        Return DataHandleStatus
    End Function

    ''' <summary>
    ''' Variant in which a read reply has function code 67. After the address, state 3 jumps to the
    ''' checksum, so a 6 or 16 echo stores only buf(2) and buf(3). A read reply's last two counted
    ''' bytes are placed in buf(2) and buf(3) rather than the data area.
    ''' </summary>
    Public Function ModBusReceiveDataHandleSerDaltero(ByVal SRKey As Byte, ByRef buf As Byte(), ByVal SlaveID As Byte) As Byte
        Dim DataHandleStatus As Byte = 0
        Select Case SRStatus
            Case 0          'search for Act Node Address, Slave ID
                If SRKey = SlaveID Then
                    ModBusCRC = &HFFFF
                    buf(0) = SRKey
                    ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                    SRStatus = 1
                End If
            Case 1          'Function code
                buf(1) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                buf(4) = 0
                If SRKey = 67 Then
                    SRStatus = 5
                ElseIf (SRKey = 16 Or SRKey = 6) Then
                    SRStatus = 2
                ElseIf (SRKey = 131 Or SRKey = 134 Or SRKey = 144) Then
                    ModBusBufPtr = 6
                    ModBusDataLen = 1
                    SRStatus = 6
                Else
                    SRStatus = 0
                End If
                MBFuncErrValue = SRKey

            Case 2          'Address high byte
                buf(2) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                SRStatus = 3
            Case 3          'Address low byte
                buf(3) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                ' Jumps straight to the checksum: buf(4) stays 0 from state 1, and buf(5) keeps
                ' whatever it held before.
                SRStatus = 7
            Case 4
                buf(4) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                SRStatus = 5
            Case 5          'NumberOfHolding register/data length - function = 6 ; number of byte/data length - fuction code = 3
                ' buf(5) gets the count minus two, but ModBusDataLen takes the full count.
                ' Example: a count of 6 gives buf(5) = 4; data bytes one to four fill buf(6) to
                ' buf(9), the fifth goes to buf(2) and the sixth to buf(3).
                buf(5) = SRKey - 2
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                If buf(1) = 67 Then
                    ModBusBufPtr = 6
                    If MBVariable.ConnectionDataPack.ConnectionType = 3 Then
                        ' The requested-length check compares against buf(5), the count minus two.
                        If ((SRKey <= 246) And (MBVariable.GlobalModbusRequestedLength = buf(5))) Then
                            ModBusDataLen = SRKey
                            SRStatus = 6
                        Else
                            ModBusDataLen = 246
                            SRStatus = 7
                        End If
                    Else

                        If buf(5) <= 246 Then
                            ModBusDataLen = SRKey
                        Else
                            ModBusDataLen = 246

                        End If

                        SRStatus = 6
                    End If


                Else
                    SRStatus = 7
                End If
            Case 6          'storage register 
                MBFuncErrCode = SRKey
                ' The test uses ModBusDataLen before this byte is subtracted, and ModBusBufPtr
                ' still advances for the two redirected bytes. An exception frame starts with
                ' ModBusDataLen 1, so its byte goes to buf(3), not buf(6).
                If ModBusDataLen - 2 > 0 Then
                    buf(ModBusBufPtr) = SRKey
                Else
                    If ModBusDataLen = 2 Then
                        buf(2) = SRKey
                    Else
                        If ModBusDataLen = 1 Then
                            buf(3) = SRKey
                        End If

                    End If
                End If
                ModBusBufPtr += 1
                ModBusDataLen -= 1
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                If ModBusDataLen = 0 Then SRStatus = 7
            Case 7
                buf(254) = SRKey
                SRStatus = 8
            Case 8
                buf(255) = SRKey
                If (buf(255) = (ModBusCRC \ 256 And 255) And (buf(254) = (ModBusCRC And 255))) Then
                    SRStatus = 0
                    DataHandleStatus = 1

                    MBVariable.CreateLogFile(MBVariable.MBRxBuf, "CRC OK", DateTime.Now)
                Else
                    MBVariable.CreateLogFile(MBVariable.MBRxBuf, "CRC ERROR", DateTime.Now)

                End If
                SRStatus = 0
            Case 9

            Case Else
                SRStatus = 0
        End Select
        Return DataHandleStatus
    End Function

    ''' <summary>
    ''' Like ModBusReceiveDataHandleSerDaltero, except write echoes pass through states 2 to 5. On a
    ''' read reply the last two counted bytes are checksummed but not stored.
    ''' </summary>
    Public Function ModBusReceiveDataHandleDaltero(ByVal SRKey As Byte, ByRef buf As Byte(), ByVal SlaveID As Byte, ByVal StartAdrHigh As Byte, ByVal StartAdrLow As Byte) As Byte
        ' Requires a buffer of at least 256 bytes; returns 1 only when a frame's checksum matches.
        Dim DataHandleStatus As Byte = 0
        Select Case SRStatus
            Case 0          'search for Act Node Address, Slave ID
                If SRKey = SlaveID Then
                    ModBusCRC = &HFFFF
                    buf(0) = SRKey
                    ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                    ' Fills buf(2) and buf(3) with the caller's start address; a read reply never
                    ' passes states 2 and 3, so it keeps that address there, while a write echo
                    ' overwrites it.
                    buf(2) = StartAdrHigh
                    buf(3) = StartAdrLow
                    SRStatus = 1
                End If
            Case 1          'Function code
                buf(1) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                buf(4) = 0
                If SRKey = 67 Then
                    SRStatus = 5
                ElseIf (SRKey = 16 Or SRKey = 6) Then
                    SRStatus = 2
                ElseIf (SRKey = 131 Or SRKey = 134 Or SRKey = 144) Then
                    ModBusBufPtr = 6
                    ModBusDataLen = 1
                    SRStatus = 6
                Else
                    SRStatus = 0
                End If
                MBFuncErrValue = SRKey

            Case 2          'Address high byte
                buf(2) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                SRStatus = 3
            Case 3          'Address low byte
                buf(3) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                SRStatus = 4
            Case 4
                buf(4) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                SRStatus = 5
            Case 5          'NumberOfHolding register/data length - function = 6 ; number of byte/data length - fuction code = 3
                ' Only a function 67 reply stores the count minus two; for 6 and 16 echoes buf(5)
                ' is the received byte.
                If buf(1) = 67 Then buf(5) = SRKey - 2 Else buf(5) = SRKey
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                If buf(1) = 67 Then
                    ModBusBufPtr = 6
                    If MBVariable.ConnectionDataPack.ConnectionType = 3 Then
                        If ((SRKey <= 246) And (MBVariable.GlobalModbusRequestedLength = buf(5))) Then
                            ModBusDataLen = SRKey
                            SRStatus = 6
                        Else
                            ModBusDataLen = 246
                            SRStatus = 7
                        End If
                    Else

                        If buf(5) <= 246 Then
                            ModBusDataLen = SRKey
                        Else
                            ModBusDataLen = 246

                        End If

                        SRStatus = 6
                    End If


                Else
                    SRStatus = 7
                End If
            Case 6          'storage register 
                MBFuncErrCode = SRKey
                ' Example: a count of 6 fills buf(6) to buf(9), and the fifth and sixth bytes only
                ' update the CRC. An exception frame has ModBusDataLen 1, so its byte is kept only
                ' in MBFuncErrCode, not in buf.
                If ModBusDataLen - 2 > 0 Then
                    buf(ModBusBufPtr) = SRKey
                End If
                ModBusBufPtr += 1
                ModBusDataLen -= 1
                ModBusCRC = CheckCRC(SRKey, ModBusCRC)
                If ModBusDataLen = 0 Then SRStatus = 7
            Case 7
                buf(254) = SRKey
                SRStatus = 8
            Case 8
                buf(255) = SRKey
                If (buf(255) = (ModBusCRC \ 256 And 255) And (buf(254) = (ModBusCRC And 255))) Then
                    SRStatus = 0
                    DataHandleStatus = 1

                    MBVariable.CreateLogFile(MBVariable.MBRxBuf, "CRC OK", DateTime.Now)
                Else
                    MBVariable.CreateLogFile(MBVariable.MBRxBuf, "CRC ERROR", DateTime.Now)

                End If
                SRStatus = 0
            Case 9

            Case Else
                SRStatus = 0
        End Select
        Return DataHandleStatus
    End Function

    ''' <summary>
    ''' Calculate the CRC
    ''' </summary>
    ''' <param name="Data"></param>
    ''' <param name="DataCRC"></param>
    ''' <returns></returns>
    Function CheckCRC(ByVal Data As Byte, ByVal DataCRC As Integer) As Integer
        ' Adds one byte to a Modbus CRC-16: the byte is XORed into the low bits, then eight right
        ' shifts follow, each XORing the reflected polynomial &HA001 when the bit shifted out was
        ' 1. Example: seed &HFFFF and byte &H01 give &H807E. Frame bytes must be fed in order,
        ' starting from &HFFFF.
        Dim j As Byte = 0
        Dim Flag As Byte
        DataCRC = (DataCRC Xor Data)
        For j = 0 To 7
            Flag = DataCRC And &H1
            ' The mask keeps the shifted value within 15 bits before the XOR, so the result stays
            ' in 0 to &HFFFF.
            DataCRC = (DataCRC \ 2) And &H7FFF
            If Flag = 1 Then DataCRC = DataCRC Xor &HA001
        Next j
        Return DataCRC

    End Function

    ''' <summary>
    ''' Outout : The ModBus Legth
    ''' 
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function MBReadHoldingRegister(ByVal SlvAddr As Byte, _
                                   ByVal DataAddr As Integer, _
                                   ByVal NumOfReg As Byte, _
                                   ByRef ModBusTxBuf As Byte()) As Byte
        ' Writes an 8-byte function 3 request into ModBusTxBuf and returns 8, its length. Example:
        ' slave 1, address &H0010 and 2 registers give 01 03 00 10 00 02, then CRC low and high.
        ' NumOfReg is a Byte, so the count's high byte is always 0 and at most 255 registers can
        ' be requested.
        Dim TmpData As Byte
        ModBusCRC = &HFFFF ' Initialise the CRC Check
        ModBusTxBuf(0) = SlvAddr
        ModBusCRC = CheckCRC(SlvAddr, ModBusCRC)
        ModBusTxBuf(1) = 3 ' command : Read holding registers
        ModBusCRC = CheckCRC(3, ModBusCRC)

        'Address High Byte            
        TmpData = (DataAddr \ 256) And &HFF : ModBusTxBuf(2) = TmpData
        ' The masks keep only the low 16 bits of DataAddr, high byte first.
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Address Low Byte
        TmpData = DataAddr And &HFF : ModBusTxBuf(3) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Number of Holding Register
        ModBusTxBuf(4) = 0
        ModBusCRC = CheckCRC(0, ModBusCRC)

        'Number of byte to read
        TmpData = NumOfReg And &HFF : ModBusTxBuf(5) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'CRC Low Byte
        TmpData = ModBusCRC And &HFF : ModBusTxBuf(6) = TmpData

        'CRC High Byte
        TmpData = (ModBusCRC \ 256) And &HFF : ModBusTxBuf(7) = TmpData

        Return (8) ' Length of the Modbus legth
    End Function
    ''' <summary>
    ''' Same 8-byte layout as MBReadHoldingRegister but with function code 35; the Daltero receive
    ''' handlers treat function 67 as the read reply.
    ''' </summary>
    Function MBReadHoldingRegisterDaltero(ByVal SlvAddr As Byte, _
                                   ByVal DataAddr As Integer, _
                                   ByVal NumOfReg As Byte, _
                                   ByRef ModBusTxBuf As Byte()) As Byte
        Dim TmpData As Byte
        ModBusCRC = &HFFFF ' Initialise the CRC Check
        ModBusTxBuf(0) = SlvAddr
        ModBusCRC = CheckCRC(SlvAddr, ModBusCRC)
        ModBusTxBuf(1) = 35 ' command : Read holding registers
        ModBusCRC = CheckCRC(35, ModBusCRC)

        'Address High Byte            
        TmpData = (DataAddr \ 256) And &HFF : ModBusTxBuf(2) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Address Low Byte
        TmpData = DataAddr And &HFF : ModBusTxBuf(3) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Number of Holding Register
        ModBusTxBuf(4) = 0
        ModBusCRC = CheckCRC(0, ModBusCRC)

        'Number of byte to read
        TmpData = NumOfReg And &HFF : ModBusTxBuf(5) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'CRC Low Byte
        TmpData = ModBusCRC And &HFF : ModBusTxBuf(6) = TmpData

        'CRC High Byte
        TmpData = (ModBusCRC \ 256) And &HFF : ModBusTxBuf(7) = TmpData

        Return (8) ' Length of the Modbus legth
    End Function


    ''' <summary>
    ''' Modbus Write Multiple Register Format.
    ''' </summary>
    ''' <param name="SlvAddr">Slave Address : the specific number of Slave</param>
    ''' <param name="DataAddr">Modbus Data Address</param>
    ''' <param name="NumOfReg">Data of length</param>
    ''' <param name="ModBusTxBuf">Mudbus Stack of data store</param>
    ''' <param name="DataBuf">Data Buffer : The buffer of the data stream(DeviceDataArray)</param>
    ''' <param name="DtBufRegOffset">Data Buffer Register of Offset</param>
    ''' <returns> The legth of the ModBus</returns>
    ''' <remarks></remarks>
    Function MBWriteMultipleRegister(ByVal SlvAddr As Byte, _
                                    ByVal DataAddr As Integer, _
                                    ByVal NumOfReg As Byte, _
                                    ByRef ModBusTxBuf As Byte(), _
                                    ByVal DataBuf As UInt16(), _
                                    ByVal DtBufRegOffset As UInt16) As Byte
        ' Builds a function 16 request: slave, 16, address high and low, 0, NumOfReg and a byte
        ' count of twice NumOfReg, then each register high byte first, then CRC low and high. For
        ' 2 registers that is 7 header bytes, 4 data bytes and 2 CRC bytes, 13 in all, so
        ' ModBusTxBuf must hold at least that many.
        Dim TmpData As Byte
        Dim i As Integer
        Dim RegData As UInt16 = 0
        ModBusCRC = &HFFFF ' Initialise the CRC Check
        ModBusTxBuf(0) = SlvAddr
        ModBusCRC = CheckCRC(SlvAddr, ModBusCRC)
        ModBusTxBuf(1) = 16   'Function Order : Modbus Message
        ModBusCRC = CheckCRC(16, ModBusCRC)

        'Address High Byte            
        TmpData = (DataAddr \ 256) And &HFF : ModBusTxBuf(2) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Address Low Byte
        TmpData = DataAddr And &HFF : ModBusTxBuf(3) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Number of Holding Register High Byte
        ModBusTxBuf(4) = 0
        ModBusCRC = CheckCRC(0, ModBusCRC)

        'Number of Holding Register Low Byte
        TmpData = NumOfReg And &HFF : ModBusTxBuf(5) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Number of byte to write : 
        'the total Number of register bytes is 2N : each register address has high and low byte
        'so every register addr should multiply by 2
        TmpData = (NumOfReg * 2) And &HFF : ModBusTxBuf(6) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Data Handle
        ' the total register Number is NumOfReg = N, the total Data length is 2*N

        For i = 0 To NumOfReg - 1
            ' Registers are read from DataBuf starting at DtBufRegOffset, and register i goes to
            ' indices 7 + 2i and 8 + 2i. NumOfReg - 1 is computed as an Integer, so a count of 0
            ' gives -1, the loop does not run, and the frame is just the 7-byte header and the
            ' CRC.
            RegData = (DataBuf(DtBufRegOffset + i))

            TmpData = (RegData \ 256) And &HFF : ModBusTxBuf(&H7 + 2 * i) = TmpData
            ModBusCRC = CheckCRC(TmpData, ModBusCRC)
            TmpData = RegData And &HFF : ModBusTxBuf(&H8 + 2 * i) = TmpData
            ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        Next i

        'CRC Low Byte
        TmpData = ModBusCRC And &HFF : ModBusTxBuf(&H7 + (NumOfReg * 2)) = TmpData

        'CRC High Byte
        TmpData = (ModBusCRC \ 256) And &HFF : ModBusTxBuf(&H8 + (NumOfReg * 2)) = TmpData
        ' The length is returned as a Byte, so it fits only up to 123 registers, since 9 + 246 =
        ' 255.
        Return (9 + (NumOfReg * 2))

    End Function

    ''' <summary>
    ''' Builds an 8-byte function 6 request, where bytes 4 and 5 carry RegData itself, high byte
    ''' first, not a register count. Example: slave 1, address 5 and value &amp;H1234 give 01 06 00
    ''' 05 12 34, then CRC low and high.
    ''' </summary>
    Function MBWriteSingleRegister(ByVal SlvAddr As Byte, _
                                ByVal DataAddr As Integer, _
                                ByVal RegData As UInt16, _
                                ByRef ModBusTxBuf As Byte() _
                                ) As Byte
        Dim TmpData As Byte

        Dim i As Integer
        Dim TmpRegData As UInt16 = 0
        ModBusCRC = &HFFFF ' Initialise the CRC Check
        ModBusTxBuf(0) = SlvAddr
        ModBusCRC = CheckCRC(SlvAddr, ModBusCRC)
        ModBusTxBuf(1) = 6   'Function Order : Modbus Message
        ModBusCRC = CheckCRC(6, ModBusCRC)

        'Address High Byte            
        TmpData = (DataAddr \ 256) And &HFF : ModBusTxBuf(2) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Address Low Byte
        TmpData = DataAddr And &HFF : ModBusTxBuf(3) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Number of Holding Register High Byte
        TmpData = (RegData \ 256) And &HFF : ModBusTxBuf(4) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'Number of Holding Register Low Byte
        TmpData = RegData And &HFF : ModBusTxBuf(5) = TmpData
        ModBusCRC = CheckCRC(TmpData, ModBusCRC)

        'CRC Low Byte
        TmpData = ModBusCRC And &HFF : ModBusTxBuf(6) = TmpData

        'CRC High Byte
        TmpData = (ModBusCRC \ 256) And &HFF : ModBusTxBuf(7) = TmpData

        Return 8

    End Function

End Class
End Namespace
