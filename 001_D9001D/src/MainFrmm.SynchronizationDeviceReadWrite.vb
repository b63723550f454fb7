' Moves synchronization settings between the form's controls, the shared
' SynchronizationGlobalArray and the device through Modbus register reads and writes. Both reads
' call UnLockDevCnfgRdPassWord first and touch the array only if it returns 1: the block read
' fills slots 0 to 87, and the bit read fills slot 89. Both writes call
' SetSynchronizationParamatersValuesFromGUIObject or SetSynchronizationBitParametersValues, then
' write to the device. The device functions return 1 on success and 255 on any failure or
' exception. GetPageSynPrm and SetPageSyncConfig carry values between the array, the configuration
' objects and the controls.
Imports Microsoft.VisualBasic.PowerPacks
Imports D9001D.D9001D_MDL
Imports DK_MultiControls

Namespace D9001D
Partial Public Class MainFrmm

    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' GetPageSynPrm reads indexes 0 to 97, so the array must hold at least 98 items before it
    ''' runs.
    ''' </summary>
    Public SynchronizationGlobalArray() As Integer

    Private Function WriteSynchronizationBitParametersValuesToDevice() As Integer

        ' Only buffer slot 0 is filled, matching the count of 1 register written at address 1528.
        Try
            '/////////////////////
            MBWrRegBuf(0) = Me.SetSynchronizationBitParametersValues
            '/////////////////////
            SetMBVars(1528, 1, 1)
            '/////////////////////
            If Glb_WriteMultiRegister() > 0 Then
                ' Any positive result from the write counts as success.
                Return 1
            End If
            '/////////////////////
            Return 255
            '/////////////////////

        Catch ex As Exception
            ' Exceptions are shown only when msgbox_en is set, and they return 255 either way.
            If msgbox_en = True Then
                MsgBox("WriteSynchronizationBitParametersValuesToDevice() : ---> " & ex.Message, _
                       MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If

            Return 255
        End Try

    End Function

    Private Sub GetPageSynPrm()

        Call SetSynchronizationParamatersValuesFromGUIObject()

        ' Copies 98 slots, but the reads fill only 0 to 87 and 89, so 88 and 90 to 97 keep
        ' whatever was stored there before.
        For i As Integer = 0 To 97 Step 1
            Me.CnfgSynPrm.SRegParam(i) = SynchronizationGlobalArray(i)
        Next

        ' The bit word comes from SetSynchronizationBitParametersValues, not from slot 89.
        Me.CnfgSynPrm.BitParam(0) = Me.SetSynchronizationBitParametersValues()

        ' These two timers go into the electrical configuration at 58 and 59.
        Me.CnfgElcPrm.SRegParam(58) = Me.GetSynchronizationParameters_NmUpDown_Value(Me.nmUpDown_BusbarFailureTimer)
        '//////////////
        Me.CnfgElcPrm.SRegParam(59) = Me.GetSynchronizationParameters_NmUpDown_Value(Me.NumUpDwn_Synch_BusbrRdy_Tmr)


    End Sub

    Private Function WriteSynchronizationParametersValuesToDevice() As Integer

        Try

            Call SetSynchronizationParamatersValuesFromGUIObject()


            ' 88 registers from 1426 match the 88 slots that the block read fills.
            SetMBVars(1426, 88, 1)
            '///////////////////
            If Glb_WriteMultiRegister() > 0 Then
                Return 1
            End If

            Return 255
        Catch ex As Exception
            If msgbox_en = True Then
                MsgBox("WriteSynchronizationParametersValuesToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 255
        End Try

    End Function

    Private Function ReadSynchronizationBitParametersFromDevice() As Integer

        Try

            Dim RetVal As Byte = 0
            ' The same address table is passed with 1 here and with 0 in the block read.
            Dim RdStartAddress(,) As Integer = ModBusRam.RDSynchronization

            RetVal = UnLockDevCnfgRdPassWord()

            If RetVal = 1 Then
                SetMBVars(RdStartAddress, 1)
                RetVal = Glb_ReadHoldingRegister()
                If RetVal = 1 Then
                    ' Slot 89 sits past the 88 block slots, so the block read never overwrites it.
                    SynchronizationGlobalArray(89) = MBRdRegBuf(0)
                    Return 1
                Else
                    Return 255
                End If
            Else
                Return 255
            End If

        Catch ex As Exception
            If msgbox_en = True Then
                MsgBox("ReadSynchronizationBitParametersFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 255
        End Try

    End Function


    Private Function ReadSynchronizationParametersFromDevice() As Integer
        Try
            Dim RetVal As Byte = 0
            Dim RdStartAddress(,) As Integer = ModBusRam.RDSynchronization

            RetVal = UnLockDevCnfgRdPassWord()

            If RetVal = 1 Then
                SetMBVars(RdStartAddress, 0)
                RetVal = Glb_ReadHoldingRegister()
                If RetVal = 1 Then
                    ' Assumes MBRdRegBuf holds at least 88 values after a successful read.
                    For i As Integer = 0 To 87 Step 1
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
            If msgbox_en = True Then
                MsgBox("ReadSynchronizationParametersFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 255
        End Try
    End Function


    ''' <summary>
    ''' Fills the controls with the general parameters first, then the bit parameters.
    ''' </summary>
    Private Sub SetPageSyncConfig()
        Call LoadSynchroniztionParametersToGUIObjects()
        Call LoadSynchronizationBitParametersToGUIObjects()
    End Sub

End Class
End Namespace
