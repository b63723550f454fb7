Imports System.IO
Imports System.Threading
Namespace D9001D
Partial Module MBVariable

#Region "Modbus Fucntion and Request "
    Public Const RqstTypRdHldReg As Byte = &H3

    Public Const RqstTypWrMulReg As Byte = &H10

    Public Const RqstTypWrSingReg As Byte = &H6


    ''' <summary>
    ''' Holding register number 40001 is protocol address 0, so register 40011 is address 10.
    ''' </summary>
    Public Const MBFirstRegister As Integer = 40001     ' Absolute Modbus addressing for 1'st register
    Public Const RqstTypRdHldRegDaltero As Byte = &H23

    ''' <summary>
    ''' Set to &amp;H23 only on that path of Glb_SendRequet and never cleared there. Inıt_Data tests
    ''' it.
    ''' </summary>
    Public RequestType As Byte = 0   ' FOR D500 ve D700 readreqtyp
#End Region

    'SendRequet ikiye bölündü
    Private Function Glb_SendRequet(ByVal RqstTyp As Byte) As Boolean
        ' Builds the request for RqstTyp in MBTxBuf, logs it and sends it over
        ' ConnectionDataPack.ConnectionType. Returns False for an unknown request type or a failed
        ' serial write. Otherwise it returns True even when no reply came, so callers judge the
        ' result from MBDataStatus and TimeOutFlag.
        Dim MBQrtnVal As Byte = 0
        Dim Tick As Integer = 0

        ' Creates the telegram to be sent
        If RqstTyp = RqstTypRdHldReg Then ' 0x03; BASE PROTOCOL
            ' FuncCode must be set before sending, because the serial receive handler picks the
            ' frame parser by it.
            FuncCode = "ModBus"
            MBQrtnVal = MBHandFunction.MBReadHoldingRegister(MBSlvAddrVar, MBDtAddrVar, MBWordOfBlckVar, MBTxBuf)
            CreateLogFile(MBTxBuf, "TxBuf", Date.Now)

        ElseIf RqstTyp = RqstTypWrMulReg Then ' 0x10; FOR 9006

            FuncCode = "ModBus"
            MBQrtnVal = MBHandFunction.MBWriteMultipleRegister(MBSlvAddrVar, MBDtAddrVar, MBWordOfBlckVar, MBTxBuf, MBWrRegBuf, MBWrRegOffset)
            ' Tick is set only for writes, so on USB a read returns without waiting here and the
            ' caller's own loop waits for the reply.
            Tick = MBUsbPcktDly
            CreateLogFile(MBTxBuf, "TxBuf", Date.Now)

        ElseIf RqstTyp = RqstTypWrSingReg Then ' 0x06
            FuncCode = "ModBus"
            MBQrtnVal = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)
            Tick = MBUsbPcktDly
            CreateLogFile(MBTxBuf, "TxBuf", Date.Now)


        ElseIf RqstTyp = RqstTypRdHldRegDaltero Then ' READ REQUEST OF D500-D700

            RequestType = &H23
            MBQrtnVal = MBHandFunction.MBReadHoldingRegisterDaltero(MBSlvAddrVar, MBDtAddrVar, MBWordOfBlckVar, MBTxBuf)
            FuncCode = "ModBusDaltero"

            CreateLogFile(MBTxBuf, "TxBuf", Date.Now)


        Else
            Return False
        End If
        'Sends the request.
        'Serial
        Select Case ConnectionDataPack.ConnectionType
            Case 4 'Serial
                MBRequestCnt += 1
                RxBytCntr = 0
                TxBytCntr = 0
                ' The 5 s write timeout applies only to this write and is reset to infinite
                ' afterwards.
                MBSerPort.WriteTimeout = WrTimeOut

                Try
                    ' Leftover bytes from an earlier reply would otherwise be parsed as the start
                    ' of this one.
                    MBSerPort.DiscardInBuffer()
                    MBSerPort.DiscardOutBuffer()
                    MBSerPort.Write(MBTxBuf, 0, MBQrtnVal)
                    TxBytCntr = MBQrtnVal
                Catch ex As Exception
                    StateLabel.Text = ex.Message
                    Return False
                End Try

                MBSerPort.WriteTimeout = InfinityTimeOut
                'For error control. 1 byte+ (Packed_data_word_number * 2 +1 Checksum + stopbits )
                AllRcvByteTime = OneByteTime * (MBWordOfBlckVar * 2 + 6)
                ' Adds a 10 ms margin over the computed transfer time.
                Tmr_TimeOut.Interval = AllRcvByteTime + 10
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True
                While (TimeOutFlag = False) And (AllLoopEnable = True)
                    Application.DoEvents()
                    Thread.Sleep(2)

                    If FastRqstRspns = True Then
                        Return True
                    End If
                End While

            Case 1  'TCP/IP
                If (RqstTyp = &H10) Or (RqstTyp = &H6) Then
                    Tmr_TimeOut.Interval = MBTimeOutVar * 5
                Else
                    Tmr_TimeOut.Interval = MBTimeOutVar
                End If

                Tmr_TimeOut.Interval = MBTimeOutVar
                TimeOutFlag = False
                RxBytCntr = 0
                TxBytCntr = 0
                MBHandFunction.MBFuncErrValue = 0
                MBDataStatus = 0

                ' The request type doubles as the transaction id, and TCPPackage_Recieved matches
                ' replies against it. WriteAsyncData2 blocks until the reply arrives or Select
                ' times out, so after a reply TimeOutFlag is already True and this loop ends at
                ' once.
                WriteAsyncData2(RqstTyp, CreateMbTcpHeader(RqstTyp, MBTxBuf, MBQrtnVal))
                Tmr_TimeOut.Enabled = True
                While (TimeOutFlag = False) And (AllLoopEnable = True)
                    Application.DoEvents()
                    Thread.Sleep(2)

                    If FastRqstRspns = True Then
                        Return True
                    End If
                End While

            ' Handled exactly like ConnectionType 1.
            Case 2  'TCP/IP server
                If (RqstTyp = &H10) Or (RqstTyp = &H6) Then
                    Tmr_TimeOut.Interval = MBTimeOutVar * 5
                Else
                    Tmr_TimeOut.Interval = MBTimeOutVar
                End If

                Tmr_TimeOut.Interval = MBTimeOutVar
                TimeOutFlag = False
                RxBytCntr = 0
                TxBytCntr = 0
                MBHandFunction.MBFuncErrValue = 0
                MBDataStatus = 0

                WriteAsyncData2(RqstTyp, CreateMbTcpHeader(RqstTyp, MBTxBuf, MBQrtnVal))
                Tmr_TimeOut.Enabled = True
                While (TimeOutFlag = False) And (AllLoopEnable = True)
                    Application.DoEvents()
                    Thread.Sleep(2)

                    If FastRqstRspns = True Then
                        Return True
                    End If
                End While

            Case 3  'USB
                ' Set the requested length so the read handler will now about the
                ' return value length
                GlobalModbusRequestedLength = MBWordOfBlckVar * 2

                ' Send command through port
                Try

                    ' The HID is searched again only after a failure has cleared myDeviceDetected.
                    If Not myDeviceDetected = True Then
                        myDeviceDetected = FindTheHid()
                    End If
                    RxBytCntr = 0
                    TxBytCntr = 0
                    If myDeviceDetected = True Then

                        ExchangeInputAndOutputReports(MBQrtnVal)

                    End If
                Catch ex As Exception

                    StateLabel.Text = ex.Message

                End Try

                ' Wait for reception
                If Tick > 0 Then

                    Tmr_TimeOut.Interval = Tick
                    TimeOutFlag = False
                    Tmr_TimeOut.Enabled = True

                    ' Unlike the other loops, this one also ends as soon as a reply has been
                    ' parsed.
                    While (TimeOutFlag = False) And (MBDataStatus = 0) And (AllLoopEnable = True)
                        Application.DoEvents()
                        Thread.Sleep(2)

                        If FastRqstRspns = True Then
                            Return True
                        End If
                    End While
                End If

        End Select

        Return True
    End Function

#Region "Modbus Global Set Led Function "
    ''' <summary>
    ''' PrgStsLedImg must hold at least its first two images before any request is made.
    ''' </summary>
    Private Sub Glb_SetTxRxLed(ByVal TxRxSts As Integer)

        Select Case TxRxSts
            Case TxRxLedSts.TxOff
                StateLedTx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
            Case TxRxLedSts.TxOn
                StateLedTx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)
            Case TxRxLedSts.RxOff
                StateLedRx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
            Case TxRxLedSts.RxOn
                StateLedRx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)
            Case TxRxLedSts.TxOffRxOff
                StateLedTx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
                StateLedRx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
            Case TxRxLedSts.TxOnRxOff
                StateLedTx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)
                StateLedRx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
            Case TxRxLedSts.TxOffRxOn
                StateLedTx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
                StateLedRx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)
            Case TxRxLedSts.TxOnRxOn
                StateLedTx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)
                StateLedRx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)
            Case Else
                StateLedTx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
                StateLedRx.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
        End Select

    End Sub
#End Region

#Region "Modbus Global ReadHoldingRegister Function"

#Region "Modbus Global ReadHoldingRegister Function"
    ''' <summary>
    ''' MBRdRegBuf() is a public array which the requested data will be written on
    ''' </summary>
    ''' <returns>MBQrtnVal  
    ''' 0:Device Not Connected
    ''' 1:Device Connected succesfully
    ''' 2:Modbus Error function Connected succesfully
    ''' 3:Device Not Responding
    ''' 7:CheckSum Error
    ''' 255:Connection Error
    ''' </returns>
    ''' <remarks></remarks>
    Public Function Glb_ReadHoldingRegister() As Byte
        ' Reads MBNumOfBlckVar blocks of MBWordOfBlckVar words from MBDtAddrVar into MBRdRegBuf,
        ' trying each block up to MBRqstRptVar times. It changes MBDtAddrVar, and on USB also
        ' MBWordOfBlckVar and MBNumOfBlckVar, so callers must set them again with SetMBVars before
        ' the next request. Any block that ends with a result other than 1 returns at once.
        Dim MBQrtnVal1 As Byte = 5
        Dim CurrentBlock As Integer = 0
        Dim MBDtAddrVarTmp As UInt16 = 0
        Dim TmpMBWordOfBlckVar As Byte
        Dim SendCtrl As Boolean
        Dim MBQrtnVal As Byte
        Dim TmpMbRqstRptVar As Byte = MBRqstRptVar
        Dim MBQrtnValTmp As Integer
        Dim StartTimeInMs As Double
        Dim EndTimeInMs As Double
        Dim ElapsedTimeInMs As Double
        Dim TotalElapsedTimeInMs As Integer

        MBQrtnVal = 0
        SendCtrl = True
        RxBytCntr = 0
        TxBytCntr = 0
        TmpMBWordOfBlckVar = MBWordOfBlckVar
        FailCount = 0

        'For USB Data Transmission
        If ConnectionDataPack.ConnectionType = 3 Then
            ' USB split: 64 words in one block is over the 28-word limit, so it becomes 64 \ 28 =
            ' 2 blocks plus one for the 8 words left over, and the last block reads 8 words.
            MBQrtnValTmp = MBWordOfBlckVar * MBNumOfBlckVar
            If MBQrtnValTmp > UsbMaxRdDataSize Then
                MBWordOfBlckVar = UsbMaxRdDataSize
                MBNumOfBlckVar = MBQrtnValTmp \ UsbMaxRdDataSize
                If (MBQrtnValTmp Mod UsbMaxRdDataSize) > 0 Then
                    TmpMBWordOfBlckVar = (MBQrtnValTmp Mod UsbMaxRdDataSize) And &HFF
                    MBNumOfBlckVar += 1
                End If
            End If
        End If

        MBRdRegBufIx = 0
        ' Words of blocks that are never read stay 0.
        Array.Clear(MBRdRegBuf, 0, MBRdRegBuf.Length)
        MBDtAddrVarTmp = MBDtAddrVar
        For CurrentBlock = 1 To MBNumOfBlckVar

            If FastRqstRspns = True Then Return FastRqstRspnsRtnVal

            ' Computed before the last-block size is swapped in below, so the stride stays the
            ' full block size. Starting at &H2800 with 28-word blocks gives &H2838 for block 3.
            ' The start address plus the total words must stay within 65535, or the UInt16
            ' conversion overflows.
            MBDtAddrVar = CType(MBDtAddrVarTmp + ((CurrentBlock - 1) * MBWordOfBlckVar), UInt16)

            TmpMbRqstRptVar = MBRqstRptVar
            'MBWordOfBlckVar = Absolute number of words in any read command
            SendCtrl = True
            RxBytCntr = 0
            TxBytCntr = 0

            StateLabel.Text = ""
            StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
            If (CurrentBlock = MBNumOfBlckVar) And (MBNumOfBlckVar > 1) And (ConnectionDataPack.ConnectionType = 3) Then  ' for USB
                MBWordOfBlckVar = TmpMBWordOfBlckVar
            End If
            If StateProgress.Visible = True Then
                PrgrsBarCnt += 1
                If (PrgrsBarCnt) < StateProgress.Maximum Then
                    StateProgress.Value = PrgrsBarCnt
                End If
            End If

            StartTimeInMs = Now.TimeOfDay.TotalMilliseconds

            While (TmpMbRqstRptVar <> 0) And (SendCtrl = True) And (AllLoopEnable = True)

                If FastRqstRspns = True Then Return FastRqstRspnsRtnVal

                MBQrtnVal = Glb_ReadHoldingRegOnce()
                Application.DoEvents()
                Thread.Sleep(2)

                TmpMbRqstRptVar -= 1

                ' Retries continue only after 3 (no reply), 4 (unknown), 7 (check error) or a
                ' Modbus exception with code 1. Results 0, 1 and 255, and other exception codes,
                ' stop at once.
                If (MBQrtnVal = 0) Or (MBQrtnVal = 1) Or (MBQrtnVal = 2 And MBHandFunction.MBFuncErrCode <> 1) Or (MBQrtnVal = 255) Then
                    SendCtrl = False
                End If

            End While

            EndTimeInMs = Now.TimeOfDay.TotalMilliseconds
            ElapsedTimeInMs = EndTimeInMs - StartTimeInMs
            TotalElapsedTimeInMs = CInt(ElapsedTimeInMs)

            ' The elapsed time covers all attempts of the block.
            If ConnectionDataPack.ConnectionType = 1 Or ConnectionDataPack.ConnectionType = 2 Then

                CalculateTCP_Delay(TotalElapsedTimeInMs)

            End If

            Select Case MBQrtnVal
                Case 0 ' Device NogtConnected.
                    StateLabel.Text = "Device Not Connected ! "
                    MBQrtnVal1 = 0
                    myDeviceDetected = False

                    Return MBQrtnVal1
                Case 1 ' Device Connected succesfully.
                    ' Runs once per successful block and appends MBWordOfBlckVar words at
                    ' MBRdRegBufIx.
                    Inıt_Data(MBRdRegBuf)
                    StateLabel.Text = ""
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)
                    MBQrtnVal1 = 1
                Case 2 ' Modbus Error
                    StateLabel.Text = "Modbus Error : " & MBErrCode(MBHandFunction.MBFuncErrCode)
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.YlwOn)
                    MBQrtnVal1 = 2
                    CreateLogFile(MBTxBuf, "Modbus Error", Date.Now)

                    Return MBQrtnVal1
                Case 3 ' Device Not Responding.
                    StateLabel.Text = "Device Not Responding ! "
                    MBQrtnVal1 = 3
                    myDeviceDetected = False
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.RedOn)

                    ' For ConnectionType 1 and 3 this also stops polling and clears ConnectStatus.
                    If ConnectionDataPack.ConnectionType = 1 Or ConnectionDataPack.ConnectionType = 3 Then
                        TCP_Perform_Connection_Close()
                    End If
                    Return MBQrtnVal1
                Case 7 ' RS232 protocol CheckSum Error.
                    StateLabel.Text = "CheckSum Error!"
                    MBQrtnVal1 = 7
                    myDeviceDetected = False
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.RedOn)
                    If ConnectionDataPack.ConnectionType = 1 Or ConnectionDataPack.ConnectionType = 3 Then
                        TCP_Perform_Connection_Close()
                    End If
                    Return MBQrtnVal1
                Case 255 ' Connection Error.
                    StateLabel.Text = "Connection Error ! "
                    MBQrtnVal1 = 255
                    myDeviceDetected = False
                    CreateLogFile(MBTxBuf, "Connection Error ! ", Date.Now)


                    Return MBQrtnVal1
                Case Else
                    StateLabel.Text = ""
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.YlwOn)
                    MBQrtnVal1 = 4

                    Return MBQrtnVal1
            End Select

        Next CurrentBlock
        ' Reached only when every block returned 1.
        Glb_SetTxRxLed(TxRxLedSts.TxOffRxOff)

        Return MBQrtnVal1

    End Function

    ''' <summary>
    ''' MBRdRegBuf() is a public array which the requested data will be written on
    ''' </summary>
    ''' <returns>MBQrtnVal  
    ''' 0:Device Not Connected
    ''' 1:Device Connected succesfully
    ''' 2:Modbus Error 
    ''' 3:Device Not Responding
    ''' 7:CheckSum Error
    ''' 255:Connection Error
    ''' </returns>
    ''' <remarks></remarks>
    Private Function Glb_ReadHoldingRegOnce() As Byte
        ' One request and wait. Glb_SendRequet may already have waited; this loop then waits up to
        ' MBTimeOutVar ms more unless a status is already set. Mapping: read reply 3 or &H43 gives
        ' 1, &H83 gives 2, &H41 gives 7, a timeout with no reply gives 3, and anything else,
        ' including a rejected frame, gives 4.
        Dim MBQrtnVal As Byte = 0

        ' Set TX / RX leds
        Glb_SetTxRxLed(TxRxLedSts.TxOffRxOff)

        ' Clear Modbus variables
        ClrMBVars()

        ' Send request to port
        If ConnectStatus = True Then
            Glb_SetTxRxLed(TxRxLedSts.TxOnRxOff)
            ' Send Command
            If Glb_SendRequet(GetReadType()) = False Then
                ' The write was not succesfull - error causes.
                Return 255
            End If

            ' Wait for a reply
            Tmr_TimeOut.Interval = MBTimeOutVar     ' Activate Tmr_TimeOut for \MBTimeOutVar\
            TimeOutFlag = False                     ' Disable TimeOutFlag 
            Tmr_TimeOut.Enabled = True              ' Start Tmr_TimeOut

            While (TimeOutFlag = False) And (MBDataStatus = 0) And (AllLoopEnable = True)
                Application.DoEvents()
                Thread.Sleep(2)
                If FastRqstRspns = True Then Return FastRqstRspnsRtnVal
            End While

            ' Set the return value
            If (MBHandFunction.MBFuncErrValue = 3) And (MBDataStatus = 1) Then
                ' This is a read reply
                MBQrtnVal = 1
                MBOkCnt += 1
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)
            ElseIf (MBHandFunction.MBFuncErrValue = &H43) And (MBDataStatus = 1) Then
                ' This is a read reply
                MBQrtnVal = 1
                MBOkCnt += 1
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)
            ElseIf (MBHandFunction.MBFuncErrValue = &H83) And (MBDataStatus = 1) Then
                ' This is a Modbus error
                MBQrtnVal = 2
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)


            ElseIf (MBHandFunction.MBFuncErrValue = &H41) And (MBDataStatus = 1) Then
                ' This is a  crc error in TCP/IP package
                MBQrtnVal = 7
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)
            ElseIf (TimeOutFlag = True) And (MBDataStatus = 0) Then
                ' Device not responding
                MBQrtnVal = 3
            Else
                ' Unknown
                MBQrtnVal = 4
            End If

        Else
            ' Device not connected
            MBQrtnVal = 0
        End If

        Glb_SetTxRxLed(TxRxLedSts.TxOff)
        ' Every result other than 1 or 2 counts in FailCount and is logged under the TimeOut
        ' label, whatever the cause.
        If MBQrtnVal <> 1 And MBQrtnVal <> 2 Then
            FailCount += 1
            CreateLogFile(MBTxBuf, "TimeOut", Date.Now)
        End If

        Return MBQrtnVal
    End Function
#End Region

#End Region

#Region "Modbus Global WriteMultipleRegister Function"

#Region "Modbus Global WriteMultipleRegister Function"
    ''' <summary>
    ''' 2D bir matris. 1'th kolon slave addresi, 2'th kolonu word sayısı, 3.kolon blok sayısını belirtiyor.
    ''' Orn. &H1000, 8, 4 ; ilk parametre registers veriso saveparam Değeri, 8 hexadecimal , Ve 4 blok yapılacak, birinci blokta 4 word yazılmak için ilk parametre registers de veriso saveparam Değeri, sonraki 2. Bloktadada iki word yazar
    ''' REMARKSBurada yazma fonksiyonu olan Mb_writeSingleRegister kullanılmadı. Çünkü tepkiki gelmesi gerkeiyordu. Oysa IFC BOARD bir Ackknowledge cevabı vermiyordu.
    ''' </summary>
    ''' <returns>
    ''' 0 Device Not Connected
    '''	1 Data Succesfully Transferred
    '''	2 MODBUS Error.
    '''	3 Device Not Responding
    '''	4 Unknown
    '''	9 TCP/IP CRC Error
    '''	255 Connection Error
    ''' </returns>
    ''' <remarks></remarks>
    Public Function Glb_WriteMultiRegister() As Byte
        ' Writes MBNumOfBlckVar blocks from MBWrRegBuf to consecutive addresses from MBDtAddrVar,
        ' trying each block up to MBRqstRptVar times. Unlike the read, a Modbus error (2) or an
        ' unknown result (4) does not stop the loop, so the return value is that of the last
        ' block. FailCount is not reset here, and the same shared variables change as in
        ' Glb_ReadHoldingRegister.
        Dim MBQrtnVal1 As Byte = 5
        Dim CurrentBlock As Integer = 0
        Dim MBDtAddrVarTmp As UInt16 = 0
        Dim TmpMBWordOfBlckVar As Byte
        Dim TmpDlyCtr As Byte
        Dim SendCtrl As Boolean
        Dim MBQrtnVal As Byte
        Dim TmpMbRqstRptVar As Byte = MBRqstRptVar
        Dim MBQrtnValTmp As Integer
        Dim StartTimeInMs As Double
        Dim EndTimeInMs As Double
        Dim ElapsedTimeInMs As Double
        Dim TotalElapsedTimeInMs As Integer

        MBQrtnVal = 0
        SendCtrl = True
        TmpDlyCtr = 0 'Delay couter for d9001
        RxBytCntr = 0
        TxBytCntr = 0
        TmpMBWordOfBlckVar = MBWordOfBlckVar

        If ConnectionDataPack.ConnectionType = 3 Then  ' USB
            ' USB split with 26 words, so 60 words become blocks of 26, 26 and 8.
            MBQrtnValTmp = MBWordOfBlckVar * MBNumOfBlckVar
            If MBQrtnValTmp > UsbMaxWrDataSize Then
                MBWordOfBlckVar = UsbMaxWrDataSize
                MBNumOfBlckVar = MBQrtnValTmp \ UsbMaxWrDataSize
                If (MBQrtnValTmp Mod UsbMaxWrDataSize) > 0 Then
                    TmpMBWordOfBlckVar = (MBQrtnValTmp Mod UsbMaxWrDataSize) And &HFF
                    MBNumOfBlckVar += 1
                End If

            End If
        End If

        MBDtAddrVarTmp = MBDtAddrVar
        For CurrentBlock = 1 To MBNumOfBlckVar

            ' Computed before the last-block size is swapped in, so 26-word blocks give offsets 0,
            ' 26 and 52 into MBWrRegBuf, and the address advances by the same amount.
            MBWrRegOffset = CType((CurrentBlock - 1) * MBWordOfBlckVar, UInt16)
            MBDtAddrVar = CType(MBDtAddrVarTmp + MBWrRegOffset, UInt16)
            TmpMbRqstRptVar = MBRqstRptVar
            SendCtrl = True
            TmpDlyCtr = 0
            StateLabel.Text = ""
            StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
            If (CurrentBlock = MBNumOfBlckVar) And (MBNumOfBlckVar > 1) And (ConnectionDataPack.ConnectionType = 3) Then  ' for USB
                MBWordOfBlckVar = TmpMBWordOfBlckVar
            End If
            If StateProgress.Visible = True Then
                PrgrsBarCnt += 1
                If (PrgrsBarCnt) < StateProgress.Maximum Then
                    StateProgress.Value = PrgrsBarCnt
                End If
            End If


            StartTimeInMs = Now.TimeOfDay.TotalMilliseconds


            While (TmpMbRqstRptVar <> 0) And (SendCtrl = True) And (AllLoopEnable = True)
                MBQrtnVal = Glb_WriteMultiRegOnce()
                Application.DoEvents()
                Thread.Sleep(2)
                TmpMbRqstRptVar -= 1

                TmpDlyCtr += 1

                If (MBQrtnVal = 0) Or (MBQrtnVal = 1) Or (MBQrtnVal = 2 And MBHandFunction.MBFuncErrCode <> 1) Or (MBQrtnVal = 255) Then
                    SendCtrl = False
                End If
            End While

            EndTimeInMs = Now.TimeOfDay.TotalMilliseconds
            ElapsedTimeInMs = EndTimeInMs - StartTimeInMs
            TotalElapsedTimeInMs = CInt(ElapsedTimeInMs)

            ' Only ConnectionType 1 feeds the timing window here.
            If ConnectionDataPack.ConnectionType = 1 Then

                CalculateTCP_Delay(TotalElapsedTimeInMs)

            End If

            Select Case MBQrtnVal
                Case 0 ' Device NogtConnected.
                    StateLabel.Text = "Device Not Connected ! "
                    MBQrtnVal1 = 0
                    myDeviceDetected = False

                    Return MBQrtnVal1
                Case 1 ' Device Connected succesfully.
                    StateLabel.Text = ""
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)
                    MBQrtnVal1 = 1
                Case 2 ' Modbus Error
                    StateLabel.Text = "Modbus Error : " & MBErrCode(MBHandFunction.MBFuncErrCode)
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.YlwOn)
                    CreateLogFile(MBTxBuf, "Modbus Error", Date.Now)
                    MBQrtnVal1 = 2
                Case 3 ' Device Not Responding.
                    StateLabel.Text = "Device Not Responding ! "
                    MBQrtnVal1 = 3
                    myDeviceDetected = False
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.RedOn)

                    If ConnectionDataPack.ConnectionType = 1 Or ConnectionDataPack.ConnectionType = 2 Then
                        TCP_Perform_Connection_Close()
                    End If

                    Return MBQrtnVal1
                ' 9 comes from a &H10 or &H90 reply with length 3, as decoded in
                ' TCPPackage_Recieved.
                Case 9 ' TCP/IP.
                    StateLabel.Text = "TCP/IP CRC Error"
                    MBQrtnVal1 = 9
                    myDeviceDetected = False
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.RedOn)
                    CreateLogFile(MBTxBuf, "TCP/IP CRC Error", Date.Now)
                    If ConnectionDataPack.ConnectionType = 1 Or ConnectionDataPack.ConnectionType = 2 Then
                        TCP_Perform_Connection_Close()
                    End If

                    Return MBQrtnVal1

                Case 255 ' Connection Error.
                    StateLabel.Text = "Connection Error ! "
                    MBQrtnVal1 = 255
                    myDeviceDetected = False
                    CreateLogFile(MBTxBuf, "Connection Error ! ", Date.Now)

                    Return MBQrtnVal1
                Case Else
                    StateLabel.Text = ""
                    StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.YlwOn)
                    MBQrtnVal1 = 4
            End Select

        Next CurrentBlock
        Glb_SetTxRxLed(TxRxLedSts.TxOffRxOff)

        Return MBQrtnVal1

    End Function
    ''' <summary>
    ''' 2D bir matris. 1'th kolon slave addresi, 2'th kolonu word sayısı, 3.kolon blok sayısını belirtiyor.
    ''' Orn. &H1000, 8, 4 ; ilk parametre registers veriso saveparam Değeri, 8 hexadecimal , Ve 4 blok yapılacak, birinci blokta 4 word yazılmak için ilk parametre registers de veriso saveparam Değeri, sonraki 2. Bloktadada iki word yazar
    ''' REMARKSBurada yazma fonksiyonu olan Mb_writeSingleRegister kullanılmadı. Çünkü tepkiki gelmesi gerkeiyordu. Oysa IFC BOARD bir Ackknowledge cevabı vermiyordu.
    ''' </summary>
    ''' <returns>
    ''' 0 Device Not Connected
    '''	1 Data Succesfully Transferred
    '''	2 MODBUS Error.
    '''	3 Device Not Responding
    '''	4 Unknown
    '''	9 TCP/IP CRC Error
    '''	255 Connection Error
    ''' </returns>
    ''' <remarks></remarks>
    Private Function Glb_WriteMultiRegOnce() As Byte
        ' One write-multiple request and wait. Mapping: &H10 gives 1, &H90 gives 2, MBFuncErrValue
        ' 5 gives 9, a timeout with no reply gives 3, and anything else gives 4.
        Dim MBQrtnVal As Byte = 0

        ' Set TX / RX leds
        Glb_SetTxRxLed(TxRxLedSts.TxOffRxOff)

        ' Clear Modbus variables
        ClrMBVars()

        ' Send request to port
        If ConnectStatus = True Then
            Glb_SetTxRxLed(TxRxLedSts.TxOnRxOff)
            ' Send Command
            If Glb_SendRequet(RqstTypWrMulReg) = False Then
                ' The write was not succesfull - error causes.
                Return 255
            End If
            ' Wait for a reply
            Tmr_TimeOut.Interval = MBTimeOutVar     ' Activate Tmr_TimeOut for \MBTimeOutVar\
            TimeOutFlag = False                     ' Disable TimeOutFlag
            Tmr_TimeOut.Enabled = True              ' Start Tmr_TimeOut

            While (TimeOutFlag = False) And (MBDataStatus = 0) And (AllLoopEnable = True)

                Application.DoEvents()
                Thread.Sleep(2)
            End While

            ' Set the return value
            If (MBHandFunction.MBFuncErrValue = &H10) And (MBDataStatus = 1) Then
                ' This is a write reply
                MBQrtnVal = 1
                MBOkCnt += 1
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)
            ElseIf (MBHandFunction.MBFuncErrValue = &H90) And (MBDataStatus = 1) Then
                ' This is a Modbus error
                MBQrtnVal = 2
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)

            ElseIf (MBHandFunction.MBFuncErrValue = 5) And (MBDataStatus = 1) Then
                ' This is a Modbus slave device error
                MBQrtnVal = 9
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)
            ElseIf (TimeOutFlag = True) And (MBDataStatus = 0) Then
                ' Device not responding
                MBQrtnVal = 3
            Else
                ' Unknown
                MBQrtnVal = 4
            End If
        Else
            ' Device not connected
            MBQrtnVal = 0
        End If

        Glb_SetTxRxLed(TxRxLedSts.TxOff)
        If MBQrtnVal <> 1 And MBQrtnVal <> 2 Then
            FailCount += 1
            CreateLogFile(MBTxBuf, "TimeOut", Date.Now)
        End If

        Return MBQrtnVal
    End Function

#End Region

#End Region

#Region "Modbus Global WriteSingleRegister Function"

#Region "Modbus Global WriteSingleRegister Function"
    ''' <summary>
    '''2D bir matris. 1'th kolon slave addresi, 2'th kolonu word sayısı, 3.kolon blok sayısını belirtiyor.
    ''' Orn. &H1000, 8, 4 ; ilk parametre registers veriso saveparam Değeri, 8 hexadecimal , Ve 4 blok yapılacak, birinci blokta 4 word yazılmak için ilk parametre registers de veriso saveparam Değeri, sonraki 2. Bloktadada iki word yazar
    ''' </summary>
    ''' <returns></returns>
    ''' 0 Device Not Connected
    '''	1 Data Succesfully Transferred
    '''	2 MODBUS Error.
    '''	3 Device Not Responding
    '''	4 Unknown
    '''	255 Connection Error
    ''' <remarks></remarks>
    Public Function Glb_WriteSingleRegister() As Byte
        ' Writes MBRegisterDataVar to MBDtAddrVar, repeating up to MBRqstRptVar times. Unlike the
        ' block functions, a Modbus error stops the retries whatever its exception code.
        Dim MBQrtnVal1 As Byte = 5
        Dim Sender As Byte
        Dim SendCtrl As Boolean
        Dim MBQrtnVal As Byte
        Dim TmpMbRqstRptVar As Byte = MBRqstRptVar

        MBQrtnVal = 0
        SendCtrl = True
        Sender = 0
        RxBytCntr = 0
        TxBytCntr = 0

        ' holds the status of the led
        StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOff)
        MBSnglWrRtnData = 0

        While (TmpMbRqstRptVar <> 0) And (SendCtrl = True) And (AllLoopEnable = True)

            MBQrtnVal = Glb_WriteSingleRegOnce()
            Application.DoEvents()
            Thread.Sleep(2)
            TmpMbRqstRptVar -= 1
            Sender += 1

            If (MBQrtnVal = 0) Or (MBQrtnVal = 1) Or (MBQrtnVal = 2) Or (MBQrtnVal = 255) Then
                SendCtrl = False
            End If

        End While

        Select Case MBQrtnVal
            Case 0 ' Device NogtConnected.
                StateLabel.Text = "Device Not Connected ! "
                MBQrtnVal1 = 0
                Return MBQrtnVal1
            Case 1 ' Device Connected succesfully.

                ' The echoed value is read from MBRxBuf(4) and (5), so &H01 and &HF4 give 500.
                MBSnglWrRtnData = (MBRxBuf(4) * &H100 And &HFF00) + (MBRxBuf(5) And &HFF)
                StateLabel.Text = ""
                StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.GrnOn)

                MBQrtnVal1 = 1

            Case 2 ' Modbus Error
                StateLabel.Text = "Modbus Error : " & MBErrCode(MBHandFunction.MBFuncErrCode)
                StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.YlwOn)
                MBQrtnVal1 = 2

            Case 3 ' Device Not Responding.
                StateLabel.Text = "Device Not Responding ! "
                MBQrtnVal1 = 3

                StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.RedOn)
                Return MBQrtnVal1

            Case 255 ' Connection Error.
                StateLabel.Text = "Connection Error ! "
                MBQrtnVal1 = 255
                Return MBQrtnVal1

            Case Else
                StateLabel.Text = ""

                StateDataReady.BackgroundImage = PrgStsLedImg(PrgLedSts.YlwOn)
                MBQrtnVal1 = 4
        End Select

        Glb_SetTxRxLed(TxRxLedSts.TxOffRxOff)

        Return MBQrtnVal1

    End Function

    ''' <summary>
    ''' Unlike the other Once functions, failures here are neither counted in FailCount nor logged.
    ''' </summary>
    Private Function Glb_WriteSingleRegOnce() As Byte
        Dim MBQrtnVal As Byte = 0

        ' Set TX / RX leds
        Glb_SetTxRxLed(TxRxLedSts.TxOffRxOff)

        ' Clear Modbus variables
        ClrMBVars()

        ' Send request to port
        If ConnectStatus Then
            Glb_SetTxRxLed(TxRxLedSts.TxOnRxOff)
            ' Send Command
            If Glb_SendRequet(RqstTypWrSingReg) = False Then
                ' The write was not succesfull - error causes.
                Return 255
            End If

            ' Wait for a reply
            Tmr_TimeOut.Interval = MBTimeOutVar     ' Activate Tmr_TimeOut for \MBTimeOutVar\
            TimeOutFlag = False                     ' Disable TimeOutFlag
            Tmr_TimeOut.Enabled = True              ' Start Tmr_TimeOut

            While (TimeOutFlag = False) And (MBDataStatus = 0) And (AllLoopEnable = True)
                Application.DoEvents()
                Thread.Sleep(2)
            End While

            ' Set the return value
            If (MBHandFunction.MBFuncErrValue = 6) And (MBDataStatus = 1) Then
                ' This is a write reply
                MBQrtnVal = 1
                MBOkCnt += 1
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)
            ElseIf (MBHandFunction.MBFuncErrValue = &H86) And (MBDataStatus = 1) Then
                ' This is a Modbus error
                MBQrtnVal = 2
                Glb_SetTxRxLed(TxRxLedSts.TxOffRxOn)
            ElseIf (TimeOutFlag = True) And (MBDataStatus = 0) Then
                ' Device not responding
                MBQrtnVal = 3

            Else
                ' Unknown
                MBQrtnVal = 4
            End If
        Else
            ' Device not connected
            MBQrtnVal = 0
        End If
        Glb_SetTxRxLed(TxRxLedSts.TxOff)
        Return MBQrtnVal
    End Function


#End Region

#End Region

#Region "Addide"
    ''' <summary>
    ''' SWVersion 15 is tested first because Hex(15) is "F", which cannot be divided as a number.
    ''' Otherwise the hex digits are read as a decimal: SWVersion 98 is "62", giving 6.2 and
    ''' selecting &amp;H23, while 97 is "61", giving 6.1 and selecting &amp;H03. A failed conversion
    ''' returns 0, which Glb_SendRequet rejects, so the attempt reports 255.
    ''' </summary>
    Function GetReadType() As Byte

        Try
            If SWVersion = 15 Then
                Return RqstTypRdHldReg
            End If
            Dim Tmp = (Hex(SWVersion) / 10)
            If Tmp >= 6.2 Then
                Return RqstTypRdHldRegDaltero
            End If
            Return RqstTypRdHldReg
        Catch ex As Exception
            MsgBox(" GetReadType() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return 0
        End Try
    End Function
    ''' <summary>
    ''' Same sequence as SendBootCommand: register &amp;H2008, USB HID only, and a fixed wait.
    ''' </summary>
    Public Function Glb_SendBootCommand() As Boolean
        Dim ret As Boolean = True
        Dim MBQrtnVal As Byte = 0

        ' Clear Modbus variables
        ClrMBVars()

        If ConnectStatus Then
            MBRegisterDataVar = 1
            SetMBVars(&H2008, 1, 1)
            MBQrtnVal = MBHandFunction.MBWriteSingleRegister(MBSlvAddrVar, MBDtAddrVar, MBRegisterDataVar, MBTxBuf)

            ' Send command through port
            Try

                If Not myDeviceDetected = True Then
                    myDeviceDetected = FindTheHid()
                End If
                If myDeviceDetected = True Then
                    ExchangeInputAndOutputReports(MBQrtnVal)
                End If
            Catch ex As Exception
                ret = False
                MsgBox(ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
                Throw
            End Try

            ' Wait for reception
            If MBUsbPcktDly > 0 Then
                Tmr_TimeOut.Interval = MBUsbPcktDly
                TimeOutFlag = False
                Tmr_TimeOut.Enabled = True

                While (TimeOutFlag = False) And (AllLoopEnable = True)
                    Application.DoEvents()
                    Thread.Sleep(2)
                End While
            End If
        Else
            ret = False
        End If
        Return ret
    End Function
#End Region

    ''' <summary>
    ''' Appends one entry to CommunicationLogFile.txt in the startup folder. The column header is
    ''' written only when the file does not exist yet. Each call opens and closes its own stream
    ''' with FileShare.ReadWrite, so the file is not held open between calls. An unknown Type writes
    ''' nothing.
    ''' </summary>
    Public Sub CreateLogFile(ByVal Buf() As Byte, ByVal Type As String, ByVal dt As DateTime)

        Dim FilePath As String = Application.StartupPath & "\CommunicationLogFile.txt"
        Dim ItrValue As UInt16 = 0

        Try

            If Not File.Exists(FilePath) Then
                Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                Dim SW1 As New StreamWriter(FS)
                SW1.Write(" FC  CHCK   TIME               PACKET")
                SW1.WriteLine()
                SW1.WriteLine()
                SW1.Close()
            End If
            Select Case Type
                Case "TxBuf"
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)

                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write("        " & dt.Hour & "." & dt.Minute & "." & dt.Second & "." & dt.Millisecond & " ")
                    SW1.Write(SpaceCount(dt))

                    SW1.Write("--►| ")
                    ' Always dumps 256 bytes, so Buf needs at least 256 elements.
                    For lp As Integer = 0 To 255
                        SW1.Write(Byte_To_HexStr(Buf(lp)) & " ")
                    Next
                    SW1.WriteLine()
                    SW1.WriteLine()

                    SW1.Close()

                Case "RxBuf"
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write("    " & dt.Hour & "." & dt.Minute & "." & dt.Second & "." & dt.Millisecond & " ")
                    SW1.Write(SpaceCount(dt))

                    SW1.Write("◄--| ")
                    For lp As Integer = 0 To 255
                        SW1.Write(Byte_To_HexStr(Buf(lp)) & " ")
                    Next
                    SW1.WriteLine()
                    SW1.WriteLine()
                    SW1.Close()

                ' No line break is written here, so the "RxBuf" entry that follows continues on
                ' the same line.
                Case "CRC OK"
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write(" OK ")
                    SW1.Close()

                Case "CRC ERROR"
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write(" ER ")
                    SW1.Close()

                Case "TimeOut"
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write("        " & dt.Hour & "." & dt.Minute & "." & dt.Second & "." & dt.Millisecond & " ")
                    SW1.Write(SpaceCount(dt))
                    SW1.Write("     TimeOut ! ")
                    SW1.WriteLine()
                    SW1.WriteLine()
                    SW1.Close()

                Case "Fail"
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write("        " & dt.Hour & "." & dt.Minute & "." & dt.Second & "." & dt.Millisecond & " ")
                    SW1.Write("     Fail ! ")
                    SW1.WriteLine()
                    SW1.WriteLine()
                    SW1.Close()

                Case "Connection Error ! "
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write("        " & dt.Hour & "." & dt.Minute & "." & dt.Second & "." & dt.Millisecond & " ")
                    SW1.Write(SpaceCount(dt))
                    SW1.Write("     Connection Error ! ")
                    SW1.WriteLine()
                    SW1.WriteLine()
                    SW1.Close()

                Case "Device Not Connected ! "
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write("        " & dt.Hour & "." & dt.Minute & "." & dt.Second & "." & dt.Millisecond & " ")
                    SW1.Write(SpaceCount(dt))
                    SW1.Write("     Device Not Connected ! ")
                    SW1.WriteLine()
                    SW1.WriteLine()
                    SW1.Close()


                ' Both spellings of the label are accepted.
                Case " Modbus Error", "Modbus Error"
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write("        " & dt.Hour & "." & dt.Minute & "." & dt.Second & "." & dt.Millisecond & " ")
                    SW1.Write(SpaceCount(dt))
                    SW1.Write("      Modbus Error ! ")
                    SW1.WriteLine()
                    SW1.WriteLine()
                    SW1.Close()

                Case "TCP/IP CRC Error"
                    Dim FS As New FileStream(FilePath, FileMode.Append, FileAccess.Write, FileShare.ReadWrite)
                    Dim SW1 As New StreamWriter(FS)
                    SW1.Write(" " & FailCount.ToString & "  ")
                    SW1.Write("        " & dt.Hour & "." & dt.Minute & "." & dt.Second & "." & dt.Millisecond & " ")
                    SW1.Write(SpaceCount(dt))
                    SW1.Write("      TCP/IP CRC Error ! ")
                    SW1.WriteLine()
                    SW1.WriteLine()
                    SW1.Close()

            End Select

        Catch ex As Exception
            MsgBox("CreateLogFile() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
        End Try

    End Sub

    ''' <summary>
    ''' Two upper-case hex digits per byte, so 10 becomes "0A".
    ''' </summary>
    Private Function Byte_To_HexStr(ByVal byte_Input As Byte) As String
        Dim s As System.Text.StringBuilder = New System.Text.StringBuilder(byte_Input * 2)
        s.Append(Hex(byte_Input))
        Byte_To_HexStr = s.ToString
        If Byte_To_HexStr.Length = 1 Then
            Byte_To_HexStr = "0" & Byte_To_HexStr
        End If
    End Function
    ''' <summary>
    ''' Pads so the "|" column lines up when the seconds have one digit or the milliseconds have
    ''' fewer than three. For example, 5 s and 7 ms give three spaces. Hour and minute widths are
    ''' not compensated.
    ''' </summary>
    Private Function SpaceCount(ByVal dt As DateTime) As String
        Dim SpaceStr As String = ""
        Dim Dc As Byte

        Try
            Dc = 0
            If dt.Second < 10 Then
                Dc += 1
            End If
            If dt.Millisecond < 10 Then
                Dc += 2
            End If
            If dt.Millisecond > 9 And dt.Millisecond < 100 Then
                Dc += 1
            End If
            Select Case Dc
                Case Is = 0
                    SpaceStr = "|"
                Case Is = 1
                    SpaceStr = " |"
                Case Is = 2
                    SpaceStr = "  |"
                Case Is = 3
                    SpaceStr = "   |"
            End Select

            SpaceCount = SpaceStr
        Catch ex As Exception
            MsgBox("SpaceCount() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            SpaceCount = SpaceStr
        End Try

    End Function

    ''' <summary>
    ''' nternet bağlantısı var mı, kontrol eder varsa True,yoksa False dönderir
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function checkInternetConnection() As Boolean
        ' Only an ICMP echo reply counts, so a network that blocks ping reads as offline. Any
        ' exception also returns False.
        Dim ConnectionStatus As Boolean = False


        ' 3000 ms ping timeout.
        Const timeout As Integer = &HBB8

        Dim MainWebSite As String = My.Settings.InternetCheckHost

        '  this function creates a ping to a well known IP or domain to see if he actually has access to the net  
        Dim MyPing As New Net.NetworkInformation.Ping()

        Try
            Dim MyReply As Net.NetworkInformation.PingReply = MyPing.Send(MainWebSite, timeout)

            'if we do reach the web wse know we have a proper internet connection so we can now check for updates  
            If MyReply.Status = Net.NetworkInformation.IPStatus.Success Then
                Return True
            Else
                Return ConnectionStatus
            End If
        Catch ex As Exception
            If False Then
                MsgBox(" checkInternetConnection()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return False
        End Try

    End Function


    ''' <summary>
    ''' Sychronize with server. This sub is used for the D500 DevMon to Check the server for the previouse dev modifications.May be some users cannot connect to 
    ''' the internet when adding the new devices used in a device monitor and exit the program. so the devices will be stay the client side and wont
    ''' be able get the server device table unless they re-add the same device. this sub will check the local devices whether has added to the
    ''' server or not and re-send the device to the server incase they are not added to the server-listalldevices
    ''' The work flow is to be as follwos. <br></br> 1 . take the all local devices from "listAllDevices.tx",compare with the takkend listAlldevices then upload the  file then delete the file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub syncLocalAllDevicesFileWithServer()
        ' Runs only when the local list has lines and the server file downloads. Local lines whose
        ' name, the text before the first ";", is not already on the server are appended to the
        ' downloaded copy, which is then uploaded back, and the local file is emptied. If the
        ' download or the upload fails, the local file keeps its lines for the next call. All
        ' exceptions are discarded.
        Try

            Dim localAllDevicesList As New List(Of String)
            Dim serverAllDevicesList As New List(Of String)

            Dim combinedLocalDeviceName As String = ""      ' temporar var for ListAlldeviecs.txt local files
            Dim combinedServerDeviceName As String = ""      'temporar var for listAllDevcies.txt server files
            Dim flagTheLocalDeviceIfExist As Boolean = False '  This var is to check the local devices whether is existing in the server file or not
            'load the local listAllDevice.txt files

            If File.Exists(FilePaths.path_ListAllDevices) Then
                localAllDevicesList = File.ReadAllLines(FilePaths.path_ListAllDevices, System.Text.Encoding.UTF8).ToList
            End If
            If localAllDevicesList.Count > 0 And FTPDownloadFile(FilePaths.path_TmpGeneralFile, FilePaths.path_ListAllDevicesServer, "FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER") Then ' download the files and save it into path_tmpListAlldevicesOnServer
                If File.Exists(FilePaths.path_TmpGeneralFile) Then ' load the serverListAllDevice.txt files
                    serverAllDevicesList = File.ReadAllLines(FilePaths.path_TmpGeneralFile, System.Text.Encoding.UTF8).ToList
                    If localAllDevicesList.Count > 0 Then
                        ' Opened in append mode so the server lines stay in front of the added
                        ' ones.
                        Dim fileWriter As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(FilePaths.path_TmpGeneralFile, True)
                        For Each localLine As String In localAllDevicesList
                            combinedLocalDeviceName = localLine.Split(";")(0)
                            If localLine IsNot Nothing AndAlso localLine <> "" Then '  if the line is not empty then proceed
                                ' An empty server list takes every local line.
                                If serverAllDevicesList.Count = 0 Then
                                    fileWriter.WriteLine(localLine) ' there is no new devices will mess up 
                                Else
                                    flagTheLocalDeviceIfExist = False '  if the device name from the local file exist in the server file then make it true nor there will be messeup with the contents 
                                    For Each serverLine As String In serverAllDevicesList
                                        combinedServerDeviceName = serverLine.Split(";")(0)
                                        ' Names are compared exactly, case included, so "GEN1;a"
                                        ' is not appended when the server has "GEN1;b". An empty
                                        ' name never matches.
                                        If combinedLocalDeviceName <> "" And combinedServerDeviceName <> "" Then
                                            If combinedLocalDeviceName = combinedServerDeviceName Then
                                                flagTheLocalDeviceIfExist = True
                                            End If

                                        End If
                                    Next
                                    If Not flagTheLocalDeviceIfExist Then
                                        If Not String.IsNullOrWhiteSpace(localLine) Then
                                            fileWriter.WriteLine(localLine)
                                        End If

                                    End If
                                End If
                            End If
                        Next
                        fileWriter.Close()
                    End If
                End If
                Dim client As New System.Net.WebClient
                client.Credentials = New System.Net.NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
                client.UploadFile(FilePaths.path_ListAllDevicesServer, FilePaths.path_TmpGeneralFile)
                If File.Exists(FilePaths.path_TmpGeneralFile) Then
                    File.Delete(FilePaths.path_TmpGeneralFile)
                End If
                ' Emptied only after UploadFile has returned; an exception skips this line.
                Call IO.File.WriteAllText(FilePaths.path_ListAllDevices, String.Empty)
            End If
        Catch ex As Exception
            If False Then
                MsgBox(" syncLocalAllDevicesFileWithServer()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub
    ''' <summary>
    ''' Syncronize witn Server For UpDate Devices. This sub is used for the D500 DevMon to Check the server for the previouse dev modifications.May be some users cannot connect to 
    ''' the internet when adding the new devices used in a device monitor and exit the program. so the devices will be stay the client side and wont
    ''' be able get the server device table unless they re-add the same device. this sub will check the local devices whether has added to the
    ''' server or not and re-send the device to the server incase they are not added to the server-listAllUpdatedDevices
    ''' RULE flow that i need to use to solve this problem
    ''' 1 . take the  local updated devices from "listUpDatedDevices.txt",compare with the takken listUpdatedDevieces then upload the updated device file then delete the file
    ''' </summary>
    ''' <remarks></remarks>
    Public Sub syncLocalUpdatedDevicesFileWithServer()
        ' Same steps as syncLocalAllDevicesFileWithServer, applied to the updated-devices files.
        Try

            Dim localUpdatedDevicesList As New List(Of String)
            Dim serverUpdatedDevicesList As New List(Of String)

            Dim combinedLocalDeviceName As String = ""      ' temporar var for ListUpDatedDevice.txt local files
            Dim combinedServerDeviceName As String = ""      'temporar var for listAllUpDatedDevcies.txt server files
            Dim flagTheLocalDeviceIfExist As Boolean = False '  This var is to check the local devices whether is existing in the server file or not
            'load the local listUpDatedDevice.txt files

            If File.Exists(FilePaths.path_ListUpdatedDevices) Then
                localUpdatedDevicesList = File.ReadAllLines(FilePaths.path_ListUpdatedDevices, System.Text.Encoding.UTF8).ToList
            End If
            If localUpdatedDevicesList.Count > 0 And FTPDownloadFile(FilePaths.path_TmpGeneralFile, FilePaths.path_ListUpdatedDevicesServer, "FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER") Then ' download the files and save it into path_tmpListUpdatedDevicesOnServer
                If File.Exists(FilePaths.path_TmpGeneralFile) Then ' load the serverListUpdatedDevice.txt files
                    serverUpdatedDevicesList = File.ReadAllLines(FilePaths.path_TmpGeneralFile, System.Text.Encoding.UTF8).ToList
                    If localUpdatedDevicesList.Count > 0 Then
                        Dim fileWriter As StreamWriter = My.Computer.FileSystem.OpenTextFileWriter(FilePaths.path_TmpGeneralFile, True)
                        For Each localLine As String In localUpdatedDevicesList
                            combinedLocalDeviceName = localLine.Split(";")(0)
                            If localLine IsNot Nothing AndAlso localLine <> "" Then '  if the line is not empty then proceed
                                If serverUpdatedDevicesList.Count = 0 Then
                                    fileWriter.WriteLine(localLine) ' there is no new devices will mess up 
                                Else
                                    flagTheLocalDeviceIfExist = False '  if the device name from the local file exist in the server file then make it true nor there will be messeup with the contents 
                                    For Each serverLine As String In serverUpdatedDevicesList
                                        combinedServerDeviceName = serverLine.Split(";")(0)
                                        If combinedLocalDeviceName <> "" And combinedServerDeviceName <> "" Then
                                            If combinedLocalDeviceName = combinedServerDeviceName Then
                                                flagTheLocalDeviceIfExist = True
                                            End If

                                        End If
                                    Next
                                    If Not flagTheLocalDeviceIfExist Then
                                        If Not String.IsNullOrWhiteSpace(localLine) Then
                                            fileWriter.WriteLine(localLine)
                                        End If

                                    End If
                                End If
                            End If
                        Next
                        fileWriter.Close()
                    End If
                End If
                Dim client As New System.Net.WebClient
                client.Credentials = New System.Net.NetworkCredential("FTP_USER_PLACEHOLDER", "FTP_PASSWORD_PLACEHOLDER")
                client.UploadFile(FilePaths.path_ListUpdatedDevicesServer, FilePaths.path_TmpGeneralFile)
                If File.Exists(FilePaths.path_TmpGeneralFile) Then
                    File.Delete(FilePaths.path_TmpGeneralFile)
                End If
                Call IO.File.WriteAllText(FilePaths.path_ListUpdatedDevices, String.Empty)
            End If
        Catch ex As Exception
            If False Then
                MsgBox(" syncLocalUpdatedDevicesFileWithServer()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

        End Try

    End Sub


    ''' <summary>
    ''' Downloads the whole file into memory, then replaces downloadpath. The download runs before
    ''' the delete, so a failed download leaves any existing local copy as it was. Returns False on
    ''' any exception.
    ''' </summary>
    Private Function FTPDownloadFile(ByVal downloadpath As String, ByVal ftpuri As String, ByVal ftpusername As String, ByVal ftppassword As String) As Boolean
        Try

            Dim filebytes As Byte() '  take the file and put the contents into filebytes var
            Dim webClient As New System.Net.WebClient()
            webClient.Credentials = New System.Net.NetworkCredential(ftpusername, ftppassword) ' the account that exist on the server and have the priveleges to update the file on the server

            filebytes = webClient.DownloadData(ftpuri) ' create filebytes variable with taking the file.
            If File.Exists(downloadpath) Then ' if there is an existing file then delete it
                File.Delete(downloadpath)
            End If

            Dim localfile As FileStream = File.Create(downloadpath) ' copy the file content to the local file

            localfile.Write(filebytes, 0, filebytes.Length)
            localfile.Close()
            Return True
        Catch ex As Exception
            If False Then
                MsgBox(" FTPDownloadFile()  : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return False
        End Try
    End Function

End Module
End Namespace
