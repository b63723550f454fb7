Imports System.Windows.Forms.DataVisualization.Charting
Imports System.IO.Ports
Imports Microsoft.VisualBasic
Imports Microsoft.VisualBasic.PowerPacks
Imports System.Runtime.CompilerServices

Namespace D9001D
Partial Public Class MainFrm_D500MK2
    Inherits System.Windows.Forms.Form

#Region "Data Members"
    Public SndINNo As Byte

    Public InCnfgPar() As UInt16
    Public OutCnfgPar() As UInt16
    Public SndCnfgPar() As UInt16
    Public CntrsEngSrvVisual() As Boolean
#End Region


#Region "Device Configuration"
    ''' <summary>
    ''' Get First Tab of Device Info, after reading it 
    ''' by Modbus.
    ''' </summary>
    ''' <returns>1 if Function has been done true, 0 otherwise</returns>
    ''' <remarks></remarks>
    Public Function GetDeviceCnfg() As Byte
        Try
            Dim ErrorCode As Byte = 0 '***** Error status on read by underline function
            Dim ReadFailed As Boolean = False '***** True once any read after unlock fails
            Dim RegArray(,) As Integer '***** Register numbers

            RegArray = RDCnfgSequnce
            ' Every read below depends on this unlock returning 1.
            ErrorCode = UnLockDevCnfgRdPassWord() 'Read Cnfig Pass

            If ErrorCode = 1 Then

                SetMBVars(RegArray, 0) ' Set Modbus Argument for HoldingRegister
                ErrorCode = Glb_ReadHoldingRegister() ' Read HoldingRegister
                If ErrorCode <> 1 Then ReadFailed = True

                If ErrorCode = 1 Then

                    ' InCnfgPar and OutCnfgPar need at least 45 entries, and MBRdRegBuf needs at
                    ' least 89 words, or the Catch returns 0.
                    For i As Integer = 0 To 44 'Read MBRegArray  InCnfgPar  
                        InCnfgPar(i) = MBRdRegBuf(i)
                    Next


                    Call GetDigINConfigType()

                    'Enable or Disable DigIn Lbl
                    SetDigINLbl(0)

                    ' OutCnfgPar(0) to (44) take buffer words 44 to 88, so word 44 is copied into
                    ' both InCnfgPar(44) and OutCnfgPar(0).
                    For i As Integer = 0 To 44 'Read MBRegArray OutCnfgPar
                        OutCnfgPar(i) = MBRdRegBuf(i + 44)
                    Next


                    Call GetOUTConfigType()

                    SetDigOUTLbl(0)  'Enable or Disable Remote OutPut Lbl

                End If


                ' This loop runs even if the block read above failed. Sensor i is read from row i
                ' + 1 of RegArray, one register each. If SndINNo is 0, ErrorCode keeps the block
                ' read's result.
                For i As Integer = 0 To SndINNo - 1 'Read MBRegArray SndCnfgPar

                    SetMBVars(RegArray, i + 1) ' Set Modbus Argument for HoldingRegister
                    ErrorCode = Glb_ReadHoldingRegister() ' Read HoldingRegister

                    If ErrorCode = 1 Then
                        SndCnfgPar(i) = MBRdRegBuf(0)
                    Else
                        ' The first failed read stops the loop, and later SndCnfgPar entries keep
                        ' their previous values.
                        Exit For
                    End If
                Next

                ' End of Process Cnfg 


                If ErrorCode <> 1 Then ReadFailed = True
                If ErrorCode = 1 Then
                    Call GetSndINConfigType()  'load to SndCnfgType array
                    Call SetAnINLbl()
                End If

                Call SetEngnSndLblVisible() 'Visibility Of EngineSnd Lbl According to Cnfg
                SetMBVars(RegArray, 10) ' Set Modbus Argument for HoldingRegister
                ErrorCode = Glb_ReadHoldingRegister() ' Read HoldingRegister
                If ErrorCode <> 1 Then ReadFailed = True

                ' Each counter is configured by a word pair, (0,1), (3,4) and (6,7). When both
                ' words are zero, that counter's labels are disabled. Words 2 and 5 are not
                ' tested.
                If ErrorCode = 1 Then

                    'Disable or enable Cntr1 lbls according to Cnfg
                    If (MBRdRegBuf(0) = 0 And MBRdRegBuf(1) = 0) Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True
                    End If

                    'Disable or enable Cntr2 lbls according to Cnfg
                    If (MBRdRegBuf(3) = 0 And MBRdRegBuf(4) = 0) Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True
                    End If

                    'Disable or enable Cntr3 lbls according to Cnfg
                    If (MBRdRegBuf(6) = 0 And MBRdRegBuf(7) = 0) Then
                        CntrsEngSrvVisual(2) = False
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = False
                    Else
                        CntrsEngSrvVisual(2) = True
                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = True
                    End If
                    SetClrCntrsRstBtn(True)

                End If

                SetMBVars(RDExternalIO, 0) ' Set Modbus Argument for ReadExternal IO
                ErrorCode = Glb_ReadHoldingRegister() ' Read HoldingRegister
                If ReadFailed Then ErrorCode = 0

            End If
            ' After a successful unlock, this returns 0 if any earlier read failed, otherwise the
            ' result of the external I/O read.
            Return ErrorCode

        Catch ex As Exception
            Dim DbgMsg As Boolean = False
            If DbgMsg = True Then MsgBox("GetDeviceCnfg() : ---> " & ex.Message,
                    MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MsgBxPrgTitleStr)
            ' Any exception gives 0, the same value as a failed read.
            Return 0
        End Try

    End Function

#End Region

End Class
End Namespace
