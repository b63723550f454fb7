' Moves synchronization settings between the form's controls, the shared
' SynchronizationGlobalArray, configuration structures and device holding registers. Device reads
' unlock configuration reading with a password first, stage a row of RDSynchronization with
' SetMBVars, and copy MBRdRegBuf into the array. Writes refresh the values from the GUI, stage a
' register range, then call Glb_WriteMultiRegister. Each device routine returns 1 on success and
' 255 on a failed step or an exception.
Option Strict Off
Option Explicit On

Imports System
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D545
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Indices 0 to 87 hold the main block read from the device and index 89 holds the bit word;
    ''' GetPageSynPrm reads indices 0 to 97, so the array needs at least 98 elements.
    ''' </summary>
    Public SynchronizationGlobalArray() As Integer

    Private Function GetSynchronizationParameter_CmbBox_Value(ByRef cmbBx As System.Windows.Forms.ComboBox) As Integer

        GetSynchronizationParameter_CmbBox_Value = cmbBx.SelectedIndex

        ' SelectedIndex is -1 when nothing is selected, so that case maps to 0, the first entry.
        If GetSynchronizationParameter_CmbBox_Value < 0 Then GetSynchronizationParameter_CmbBox_Value = 0

    End Function

    Private Function WriteSynchronizationBitParametersValuesToDevice() As Integer
        Try


            ' The bit parameters are packed into one register word; CUShort throws if the value is
            ' outside 0 to 65535, and the Catch turns that into 255.
            MBWrRegBuf(0) = CUShort(SetSynchronizationBitParametersValues())

            'SET THE VARIABLES AND PERFORM THE ACTION
            SetMBVars(1528, 1, 1)

            ' The write stages one register at 1528; any positive result counts as success, and
            ' zero or negative gives 255.
            Dim reslt As Short = Glb_WriteMultiRegister()

            If (reslt > 0) Then
                WriteSynchronizationBitParametersValuesToDevice = 1
            Else
                WriteSynchronizationBitParametersValuesToDevice = 255
            End If
        Catch ex As Exception

            ' The flag is fixed at False, so no message box appears and the failure shows only as
            ' the 255 return.
            Dim blnErrTrap As Boolean = False

            If (blnErrTrap) Then
                MsgBox("WriteSynchronizationBitParametersValuesToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            WriteSynchronizationBitParametersValuesToDevice = 255
            Exit Function
        End Try
    End Function

    Private Sub GetPageSynPrm()

        Dim i As Integer

        ' The array is refreshed from the controls first, so the copy below takes current GUI
        ' values.
        SetSynchronizationParamatersValuesFromGUIObject()

        For i = 0 To 97
            CnfgSynPrm.SRegParam(i) = CUShort(SynchronizationGlobalArray(i))
        Next


        CnfgSynPrm.BitParam(0) = CUShort(SetSynchronizationBitParametersValues())

        ' Both timers are stored in the electrical structure at slots 58 and 59, not in the
        ' synchronization structure.
        CnfgElcPrm.SRegParam(58) = CUShort(GetSynchronizationParameters_NmUpDown_Value(nmUpDown_BusbarFailureTimer))

        CnfgElcPrm.SRegParam(59) = CUShort(GetSynchronizationParameters_NmUpDown_Value(NumUpDwn_Synch_BusbrRdy_Tmr))

    End Sub

    Private Function WriteSynchronizationParametersValuesToDevice() As Integer
        Try


            ' This refresh must come before the write so the 88 registers staged from 1426 carry
            ' the current values.
            SetSynchronizationParamatersValuesFromGUIObject()

            'SET THE VARIABLES AND PERFORM THE ACTION
            SetMBVars(1426, 88, 1)

            Dim reslt As Short = Glb_WriteMultiRegister()

            If (reslt > 0) Then
                WriteSynchronizationParametersValuesToDevice = 1
            Else
                WriteSynchronizationParametersValuesToDevice = 255
            End If
        Catch ex As Exception

            Dim blnErrTrap As Boolean = False

            If (blnErrTrap) Then
                MsgBox("WriteSynchronizationParametersValuesToDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            WriteSynchronizationParametersValuesToDevice = 255
            Exit Function
        End Try
    End Function

    Private Function ReadSynchronizationBitParametersFromDevice() As Integer

        Try
            Dim reslt As Byte = 0

            Dim vMBVar(,) As Integer = RDSynchronization

            ' Reading is attempted only when the unlock returns 1; any other result gives 255.
            reslt = UnLockDevCnfgRdPassWord()

            If (reslt = 1) Then

                ' Row 1 of RDSynchronization is the bit-parameter register, while row 0 is the
                ' main block.
                SetMBVars(vMBVar, 1)

                reslt = Glb_ReadHoldingRegister()

                If (reslt = 1) Then
                    ' A single word is read, and it is kept apart from the main block at index 89.
                    SynchronizationGlobalArray(89) = MBRdRegBuf(0)
                    ReadSynchronizationBitParametersFromDevice = 1
                Else
                    ReadSynchronizationBitParametersFromDevice = 255
                End If

            Else
                ReadSynchronizationBitParametersFromDevice = 255
            End If


        Catch ex As Exception


            Dim blnErrTrap As Boolean = False

            If (blnErrTrap) Then
                MsgBox("ReadSynchronizationBitParametersFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ReadSynchronizationBitParametersFromDevice = 255
            Exit Function
        End Try

    End Function

    Private Function ReadSynchronizationParametersFromDevice() As Integer
        Try
            Dim reslt As Byte = 0

            Dim vMBVar(,) As Integer = RDSynchronization

            reslt = UnLockDevCnfgRdPassWord()

            If (reslt = 1) Then

                SetMBVars(vMBVar, 0)

                reslt = Glb_ReadHoldingRegister()

                If (reslt = 1) Then
                    Dim i As Integer
                    ' 88 registers map one-to-one onto array indices 0 to 87, matching the
                    ' 88-register write.
                    For i = 0 To 87
                        SynchronizationGlobalArray(i) = MBRdRegBuf(i)
                    Next i

                    ReadSynchronizationParametersFromDevice = 1
                Else
                    ReadSynchronizationParametersFromDevice = 255
                End If

            Else
                ReadSynchronizationParametersFromDevice = 255
            End If


        Catch ex As Exception


            Dim blnErrTrap As Boolean = False

            If (blnErrTrap) Then
                MsgBox("ReadSynchronizationParametersFromDevice() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            ReadSynchronizationParametersFromDevice = 255
            Exit Function
        End Try

    End Function

    Private Sub SetPageSyncConfig()
        ' The main values are loaded first, then the bit parameters.
        LoadSynchroniztionParametersToGUIObjects()
        LoadSynchronizationBitParametersToGUIObjects()
    End Sub


End Class
End Namespace
