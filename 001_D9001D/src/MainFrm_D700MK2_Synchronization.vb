' Moves synchronization settings between the form's controls, the shared
' SynchronizationGlobalArray and the device over register reads and writes. Each device routine
' returns 1 on success and 255 on any failure, including a caught exception. Reads run only after
' the configuration read password is unlocked, and they fill the shared array. Writes first gather
' the control values. GetPageSynPrm copies the same values into the configuration objects.
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Full reads fill indices 0 to 87 and the bit read fills index 89. GetPageSynPrm reads indices
    ''' 0 to 97, so the array needs at least 98 elements.
    ''' </summary>
    Public SynchronizationGlobalArray() As Integer

#Region " Generator Parameters 'File 4' "

    ''' <summary>
    ''' Scales the control's value to an integer by its decimal places, e.g. 2.35 with one decimal
    ''' place gives 23.5, which rounds away from zero to 24. With more than two decimal places, or
    ''' after an exception, the function returns 0.
    ''' </summary>
    Private Function GetSynchronizationParameters_NmUpDown_Value(ByRef nmUpDown As NumericUpDown) As Integer
        Dim lclValue As Decimal
        Try
            Select Case nmUpDown.DecimalPlaces
                Case 0
                    lclValue = Math.Round(nmUpDown.Value, 0, MidpointRounding.AwayFromZero)
                    Return (lclValue)
                Case 1
                    lclValue = Math.Round(nmUpDown.Value * 10, 0, MidpointRounding.AwayFromZero)
                    Return (lclValue)
                Case 2
                    lclValue = Math.Round(nmUpDown.Value * 100, 0, MidpointRounding.AwayFromZero)
                    Return (lclValue)
            End Select
        Catch ex As Exception
            If (False) Then MessageBox.Show("MainFrmm/GetSynchronizationParameters_NmUpDown_Value()-->" + Chr(13) + Chr(10) & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Function

    ''' <summary>
    ''' SelectedIndex is -1 when nothing is selected, so that case is sent as index 0.
    ''' </summary>
    Private Function GetSynchronizationParameter_CmbBox_Value(ByRef cmbBx As ComboBox) As Integer
        Dim lclValue As Integer
        lclValue = cmbBx.SelectedIndex
        If (lclValue < 0) Then lclValue = 0
        Return (lclValue)
    End Function

    Private Function WriteSynchronizationBitParametersValuesToDevice() As Integer
        Dim ErrorCodeArrayToCheck As Short
        Try
            ' The bit parameters are packed into a single value and placed in the first slot of
            ' the write buffer.
            MBWrRegBuf(0) = SetSynchronizationBitParametersValues()
            SetMBVars(&H5F8S, &H1S, &H1S)
            ErrorCodeArrayToCheck = Glb_WriteMultiRegister()
            ' A positive result from the write maps to 1. Zero or a negative result maps to 255.
            If (ErrorCodeArrayToCheck > 0) Then Return (1) Else Return (255)

        Catch ex As Exception
            If (False) Then MsgBox("WriteSynchronizationBitParametersValuesToDevice() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (255)
        End Try
    End Function

    Private Sub GetPageSynPrm()

        ' This refreshes the array from the controls first, so the copy below reflects the current
        ' screen.
        SetSynchronizationParamatersValuesFromGUIObject()

        For i = 0 To 97
            CnfgSynPrm.SRegParam(i) = SynchronizationGlobalArray(i)
        Next
        CnfgSynPrm.BitParam(0) = SetSynchronizationBitParametersValues()
        ' The two timer values go into the electrical configuration, scaled by their decimal
        ' places.
        CnfgElcPrm.SRegParam(58) = (GetSynchronizationParameters_NmUpDown_Value(nmUpDown_BusbarFailureTimer))
        CnfgElcPrm.SRegParam(59) = (GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_Synch_BusbrRdy_Tmr))

    End Sub

    Private Function WriteSynchronizationParametersValuesToDevice() As Integer
        Dim ErrorCodeArrayToCheck As Short
        Try
            ' Control values are gathered before the write is set up.
            SetSynchronizationParamatersValuesFromGUIObject()
            SetMBVars(&H592S, &H58S, &H1S)
            ErrorCodeArrayToCheck = Glb_WriteMultiRegister()
            If (ErrorCodeArrayToCheck > 0) Then Return (1) Else Return (255)

        Catch ex As Exception
            If (False) Then MsgBox("WriteSynchronizationParametersValuesToDevice() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (255)
        End Try
    End Function

    Private Function ReadSynchronizationBitParametersFromDevice() As Integer
        Dim ErrCodeArrayToCheck As Byte
        Dim StartAddress(,) As Integer
        Try
            ErrCodeArrayToCheck = 0
            StartAddress = RDSynchronization
            ' Nothing is read unless the unlock returns 1. Otherwise control falls to the 255
            ' return below.
            ErrCodeArrayToCheck = UnLockDevCnfgRdPassWord()
            If (ErrCodeArrayToCheck = 1) Then
                SetMBVars(StartAddress, &H1S)
                ErrCodeArrayToCheck = Glb_ReadHoldingRegister()
                If (ErrCodeArrayToCheck = 1) Then
                    ' The single register lands in index 89, which the full read's 0 to 87 range
                    ' never overwrites.
                    SynchronizationGlobalArray(89) = MBRdRegBuf(0)
                    Return (1)
                Else
                    Return (255)
                End If
            End If
            Return (255)

        Catch ex As Exception
            If (False) Then MsgBox("ReadSynchronizationBitParametersFromDevice() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (255)
        End Try
    End Function

    Private Function ReadSynchronizationParametersFromDevice() As Integer
        Dim ErrCodeArrayToCheck As Byte
        Dim StartAddress(,) As Integer
        Dim i As Integer
        Try
            ErrCodeArrayToCheck = 0
            StartAddress = RDSynchronization
            ErrCodeArrayToCheck = UnLockDevCnfgRdPassWord()
            If (ErrCodeArrayToCheck = 1) Then
                SetMBVars(StartAddress, &H0S)
                ErrCodeArrayToCheck = Glb_ReadHoldingRegister()
                If (ErrCodeArrayToCheck = 1) Then
                    ' Copies 88 registers from the read buffer into indices 0 to 87.
                    For i = 0 To 87
                        SynchronizationGlobalArray(i) = MBRdRegBuf(i)
                    Next
                    Return (1)
                Else
                    Return (255)
                End If
            End If
            Return (255)

        Catch ex As Exception
            If (False) Then MsgBox("ReadSynchronizationParametersFromDevice() : ---> " + ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Information, MsgBxPrgTitleStr)
            Return (255)
        End Try
    End Function

    Private Sub SetPageSyncConfig()
        ' Loads the values first, then the packed bit parameters.
        LoadSynchroniztionParametersToGUIObjects()
        LoadSynchronizationBitParametersToGUIObjects()
    End Sub

#End Region

End Class
End Namespace
