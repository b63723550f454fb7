' Moves synchronization configuration between the form's controls, the shared
' SynchronizationGlobalArray, the CnfgSynPrm structure and the device over Modbus registers.
' Device reads first unlock the configuration password, then fill the array from the read buffer,
' with the bulk parameters and the bit word kept in separate slots. Writes stage values in the
' write buffer through SetMBVars before calling Glb_WriteMultiRegister. Every device routine
' returns 1 on success and 255 on failure or any exception.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Globlas Variables for Physical Val of Config Param."

    Public CnfgSynPrm As ConfigStrctr.SynPrmStrctr

#End Region

#Region "Synchronization Global Array"

    Public SynchronizationGlobalArray() As Integer

#End Region

#Region "Get_Set"

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, so it is clamped to 0 and callers never get a
    ''' negative index.
    ''' </summary>
    Private Function GetSynchronizationParameter_CmbBox_Value(ByRef cmbBx As ComboBox) As Integer
        Dim tmp As Integer
        tmp = cmbBx.SelectedIndex
        If tmp < 0 Then tmp = 0
        Return tmp
    End Function

#End Region

#Region "WriteUsedParamToDvc"

    ''' <summary>
    ''' The bit parameters fit in one word placed at MBWrRegBuf(0), so this write covers a single
    ''' register, separate from the bulk write.
    ''' </summary>
    Private Function WriteSynchronizationBitParametersValuesToDevice() As Integer
        Try
            Dim Stts As Short
            MBWrRegBuf(0) = SetSynchronizationBitParametersValues()
            SetMBVars(1528, 1, 1)
            Stts = Glb_WriteMultiRegister()
            If Stts > 0 Then Return 1
            Return 255
        Catch ex As Exception
            Return 255
        End Try
    End Function

#End Region

#Region "Config Page"

    Private Sub GetPageSynPrm()

        SetSynchronizationParamatersValuesFromGUIObject()

        ' Copies slots 0 to 97, so SynchronizationGlobalArray must have at least 98 elements or
        ' the loop throws.
        For i As Integer = 0 To 97
            CnfgSynPrm.SRegParam(i) = SynchronizationGlobalArray(i)
        Next

        CnfgSynPrm.BitParam(0) = SetSynchronizationBitParametersValues()

        ' Both timer values go into CnfgElcPrm slots 58 and 59, not into CnfgSynPrm.
        CnfgElcPrm.SRegParam(58) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_BusbarFailureTimer)
        CnfgElcPrm.SRegParam(59) = GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_Synch_BusbrRdy_Tmr)

    End Sub

#End Region

#Region "Write Param to Device"

    Private Function WriteSynchronizationParametersValuesToDevice() As Integer
        Try
            Dim Stts As Short
            SetSynchronizationParamatersValuesFromGUIObject()
            SetMBVars(1426, 88, 1)
            Stts = Glb_WriteMultiRegister()
            If Stts > 0 Then Return 1
            Return 255
        Catch ex As Exception
            Return 255
        End Try
    End Function

#End Region

#Region "Read Param From Device"

    Private Function ReadSynchronizationBitParametersFromDevice() As Integer
        Try
            Dim Stts As Byte = 0
            Dim TABReadElcPrm As Integer(,) = ModBusRam.RDSynchronization
            ' Any unlock status other than 1 returns 255 before the read is set up or run.
            Stts = UnLockDevCnfgRdPassWord()
            If Stts = 1 Then
                SetMBVars(TABReadElcPrm, 1)
                Stts = Glb_ReadHoldingRegister()
                If Stts = 1 Then
                    ' The bit word goes to slot 89, outside the 0 to 87 range the bulk read fills,
                    ' so the two reads don't overwrite each other.
                    SynchronizationGlobalArray(89) = MBRdRegBuf(0)
                    Return 1
                Else
                    Return 255
                End If
            Else
                Return 255
            End If
        Catch ex As Exception
            Return 255

        End Try
    End Function


    Private Function ReadSynchronizationParametersFromDevice() As Integer
        Try
            Dim Stts As Byte = 0
            Dim TABReadElcPrm As Integer(,) = ModBusRam.RDSynchronization
            Stts = UnLockDevCnfgRdPassWord()
            If Stts = 1 Then
                SetMBVars(TABReadElcPrm, 0)
                Stts = Glb_ReadHoldingRegister()
                If Stts = 1 Then
                    ' Only the first 88 words of the read buffer are copied; slots 88 and above
                    ' keep their earlier values.
                    For i As Integer = 0 To 87
                        SynchronizationGlobalArray(i) = MBRdRegBuf(i)
                    Next
                    Return 1
                Else
                    Return 255
                End If
            Else
                Return 255
            End If
        Catch ex As Exception
            Return 255
        End Try
    End Function

#End Region

#Region "Setup_GUI"

    ''' <summary>
    ''' The bulk parameters load before the bit parameters.
    ''' </summary>
    Private Sub SetPageSyncConfig()

        LoadSynchroniztionParametersToGUIObjects()

        LoadSynchronizationBitParametersToGUIObjects()

    End Sub

#End Region

End Class
End Namespace
