' Moves synchronization settings between the form's controls, the shared
' SynchronizationGlobalArray, the configuration buffers and the device over Modbus. Device reads
' first unlock the configuration read password and then read holding registers. The main block
' fills indices 0 to 87, and the bit word goes to index 89. Writes send 88 registers from address
' 1426, or one bit word to address 1528. Every device routine returns 1 on success and 255 on any
' failure or exception. GetPageSynPrm copies the array into CnfgSynPrm, and SetPageSyncConfig
' loads values back into the controls.
Imports System
Imports System.Math
Imports System.IO.Ports
Imports System.Windows.Forms
Imports System.Net.Mail
Imports System.Security.Cryptography
Imports Microsoft.VisualBasic.DateAndTime

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declared without a size, so it must already be allocated with at least 98 elements before
    ''' GetPageSynPrm, which indexes up to 97, or the read routines run.
    ''' </summary>
    Public SynchronizationGlobalArray() As Integer

    '**********************************************************************************************************
    Private Function GetSynchronizationParameters_NmUpDown_Value _
            (ByRef nmUpDown As NumericUpDown) As Integer
        '**********************************************************************************************************
        Dim iRetVal As Integer
        ' Scales the control value by 10 to the power of DecimalPlaces so the device gets a whole
        ' number; for example 2.35 with one decimal place becomes 23.5, which rounds away from
        ' zero to 24.
        Dim dVal As Decimal
        ' A DecimalPlaces of 3 or more matches no case, and a failed Integer conversion is caught,
        ' so both return the default of 0.
        Try
            Select Case nmUpDown.DecimalPlaces
                Case 0
                    dVal = Math.Round(nmUpDown.Value, 0, MidpointRounding.AwayFromZero)
                    iRetVal = CType(dVal, Integer)
                Case 1
                    dVal = Math.Round((nmUpDown.Value * 10D), 0, MidpointRounding.AwayFromZero)
                    iRetVal = CType(dVal, Integer)
                Case 2
                    dVal = Math.Round((nmUpDown.Value * 100D), 0, MidpointRounding.AwayFromZero)
                    iRetVal = CType(dVal, Integer)
            End Select
        Catch ex As Exception
            If (CommonConst.DebugON) Then
                MessageBox.Show("MainFrmm/GetSynchronizationParameters_NmUpDown_Value()-->" _
                                & vbCrLf & ex.Message, MBVariable.MsgBxPrgTitleStr, _
                                MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
        Return iRetVal
    End Function

    '**********************************************************************************************************
    Private Function GetSynchronizationParameter_CmbBox_Value(ByRef cmbBx As ComboBox) As Integer
        '**********************************************************************************************************
        Dim iIndex As Integer
        ' SelectedIndex is -1 when nothing is selected, so an empty selection is sent as index 0.
        iIndex = cmbBx.SelectedIndex : If iIndex < 0 Then iIndex = 0
        Return iIndex
    End Function

    '**********************************************************************************************************
    Private Function WriteSynchronizationBitParametersValuesToDevice() As Integer
        '**********************************************************************************************************

        Try
            ' The Integer bit word is narrowed to UInt16; a value outside 0 to 65535 throws, which
            ' the Catch turns into 255.
            MBVariable.MBWrRegBuf(0) = CType(SetSynchronizationBitParametersValues(), UInt16)
            MBVariable.SetMBVars(1528, 1, 1)
            Dim iNumRead As Int16 = MBVariable.Glb_WriteMultiRegister

            ' A positive count from Glb_WriteMultiRegister counts as success; zero or less is
            ' reported as 255, the same code used for exceptions.
            If (iNumRead > 0) Then
                WriteSynchronizationBitParametersValuesToDevice = 1 ' write Halt 
            Else
                Return 255 ' MBVariable.ModBusErrTimeOut
            End If
        Catch ex As Exception
            If (CommonConst.DebugON) Then
                MsgBox("WriteSynchronizationBitParametersValuesToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 255
        End Try


    End Function

    '***************************************************************************************
    Private Sub GetPageSynPrm()
        Dim i As Integer

        ' Refreshes the array from the controls first, so the 98 copied entries reflect the
        ' current page rather than the last device read.
        SetSynchronizationParamatersValuesFromGUIObject()

        For i = 0 To 97
            ' Each entry must fit in UInt16, otherwise the conversion throws and, since there is
            ' no Try here, the exception reaches the caller.
            CnfgSynPrm.SRegParam(i) = CType(SynchronizationGlobalArray(i), UInt16)

        Next
        CnfgSynPrm.BitParam(0) = CType(SetSynchronizationBitParametersValues(), UInt16)

        ' ____________________________________ Synchronization ___________________________________________
        CnfgElcPrm.SRegParam(58) = CType(GetSynchronizationParameters_NmUpDown_Value(nmUpDown_BusbarFailureTimer), UInt16)
        ' The two timers go into the electrical parameter block at indices 58 and 59, not into
        ' CnfgSynPrm.
        CnfgElcPrm.SRegParam(59) = CType(GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_Synch_BusbrRdy_Tmr), UInt16)

    End Sub

    '**********************************************************************************************************
    Private Function WriteSynchronizationParametersValuesToDevice() As Integer
        '**********************************************************************************************************

        Try
            ' This method puts nothing into MBWrRegBuf itself, so the 88 registers sent are
            ' whatever this call leaves in the write buffer.
            SetSynchronizationParamatersValuesFromGUIObject()

            MBVariable.SetMBVars(1426, 88, 1)
            Dim iNumRead As Int16 = MBVariable.Glb_WriteMultiRegister

            If (iNumRead > 0) Then
                WriteSynchronizationParametersValuesToDevice = 1 ' write Halt 
            Else
                Return 255 ' MBVariable.ModBusErrTimeOut
            End If
        Catch ex As Exception
            If (CommonConst.DebugON) Then
                MsgBox("WriteSynchronizationParametersValuesToDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 255
        End Try


    End Function

    '_____________________________________________________________________________
    Private Function ReadSynchronizationBitParametersFromDevice() As Integer
        '_____________________________________________________________________________
        Dim iAddrs(,) As Integer
        Dim bRdStatus As Byte = 0

        Try

            iAddrs = ModBusRam.RDSynchronization

            ' The holding register read is attempted only after the password unlock reports 1; any
            ' other result skips the read entirely.
            bRdStatus = UnLockDevCnfgRdPassWord()
            If (bRdStatus = 1) Then ' it is means succesful
                ' Row 1 of the RDSynchronization address table selects the single bit-parameter
                ' register, while the main read uses row 0 of the same table.
                MBVariable.SetMBVars(iAddrs, 1)
                bRdStatus = MBVariable.Glb_ReadHoldingRegister
                If (bRdStatus = 1) Then
                    ' Stores the bit word at index 89, after the 0 to 87 block, so a main read
                    ' never overwrites it; index 88 is not set by either read.
                    SynchronizationGlobalArray(89) = MBVariable.MBRdRegBuf(0)
                    Return 1
                Else
                    Return 255
                End If

            Else
                Return 255
            End If

        Catch ex As Exception
            If (CommonConst.DebugON) Then
                MsgBox("ReadSynchronizationBitParametersFromDevice() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 255
        End Try

    End Function

    '_____________________________________________________________________________
    Private Function ReadSynchronizationParametersFromDevice() As Integer
        '_____________________________________________________________________________
        Dim iAddrs(,) As Integer
        Dim bRdStatus As Byte = 0
        Dim ii As Integer
        Try

            iAddrs = ModBusRam.RDSynchronization

            bRdStatus = UnLockDevCnfgRdPassWord()
            If (bRdStatus = 1) Then ' it is means succesful
                MBVariable.SetMBVars(iAddrs, 0)
                bRdStatus = MBVariable.Glb_ReadHoldingRegister
                If (bRdStatus = 1) Then

                    For ii = 0 To 87
                        ' Overwrites only indices 0 to 87; entries 88 to 97, which GetPageSynPrm
                        ' also copies, keep their previous values.
                        SynchronizationGlobalArray(ii) = MBVariable.MBRdRegBuf(ii)
                    Next ii
                    Return 1
                Else
                    Return 255
                End If

            Else
                Return 255
            End If

        Catch ex As Exception
            If (CommonConst.DebugON) Then
                MsgBox("ReadSynchronizationParametersFromDevice() : ---> " + ex.Message, _
                        MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
            End If
            Return 255
        End Try

    End Function
    '**********************************************************************************************************
    Private Sub SetPageSyncConfig()
        '**********************************************************************************************************

        LoadSynchroniztionParametersToGUIObjects()
        ' Plain values are loaded into the controls before the bit parameters.
        LoadSynchronizationBitParametersToGUIObjects()

    End Sub

End Class
End Namespace
