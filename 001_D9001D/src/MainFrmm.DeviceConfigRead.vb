' Reads the device configuration in a fixed order and loads it into the form's shared arrays and
' labels. After the password unlock succeeds, each step picks a row of RDCnfgSequnce with
' SetMBVars, calls Glb_ReadHoldingRegister, and copies what it needs out of MBRdRegBuf before the
' next read overwrites it. Input and output parameters come from one read, and each of the SndINNo
' inputs comes from a read of its own. The engineering-service counters and the external IO setup
' follow. The function returns the last read's status (1 counts as success), the unlock result if
' unlocking fails, or 0 on an exception.
Imports System.Windows.Forms.DataVisualization.Charting
Imports AquaGauge

Imports System.Timers




Namespace D9001D
Partial Public Class MainFrmm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Number of inputs read one request each; zero makes the loop bound -1, so no reads are made.
    ''' </summary>
    Public SndINNo As Byte
    ''' <summary>
    ''' Filled at indexes 0 to 44, so it must already be allocated with at least 45 entries.
    ''' </summary>
    Public InCnfgPar() As UInt16
    Public OutCnfgPar() As UInt16
    ''' <summary>
    ''' Needs at least SndINNo entries, one word per input.
    ''' </summary>
    Public SndCnfgPar() As UInt16
    Public CntrsEngSrvVisual() As Boolean

    Public Function GetDeviceCnfg() As Byte
        Dim rVal As Byte, DeviceCnfgRDSeq(,) As Integer
        Dim ndx As Integer
        Const ErrMessage As String = ""


        Try
            rVal = 0
            DeviceCnfgRDSeq = RDCnfgSequnce

            ' Any result other than 1 skips every read and is returned unchanged.
            rVal = UnLockDevCnfgRdPassWord()
            If (rVal) = 1 Then
                'Read Device Configuration

                SetMBVars(DeviceCnfgRDSeq, 0)
                rVal = Glb_ReadHoldingRegister()
                If rVal = 1 Then

                    For ndx = 0 To 44        ' Read Basic Device Configurtion
                        InCnfgPar(ndx) = MBRdRegBuf(ndx)
                    Next ndx

                    ' The type and label helpers run straight after the copy, so they work from
                    ' the freshly filled array.
                    GetDigINConfigType()
                    SetDigINLbl(0)

                    For ndx = 0 To 44       ' Read Device Outputs Configuration
                        OutCnfgPar(ndx) = MBRdRegBuf(ndx + 44)
                    Next ndx

                    GetOUTConfigType()
                    SetDigOUTLbl(0)

                End If

                ' Sequence row ndx+1 selects this input's read, and only its first word is kept. A
                ' failed read ends the loop with rVal not 1, which skips the type and label update
                ' below.
                For ndx = 0 To SndINNo - 1            ' Get Snd Config. Param.

                    SetMBVars(DeviceCnfgRDSeq, ndx + 1)
                    rVal = Glb_ReadHoldingRegister()
                    If rVal = 1 Then
                        SndCnfgPar(ndx) = MBRdRegBuf(0)
                    Else
                        Exit For
                    End If
                Next ndx

                If rVal = 1 Then

                    GetSndINConfigType()
                    SetAnINLbl()
                End If

                SetEngnSndLblVisible()

                ' Read Engeneering Services Counter Value.

                SetMBVars(DeviceCnfgRDSeq, 10)
                rVal = Glb_ReadHoldingRegister()
                If rVal = 1 Then

                    ' Each counter uses a word pair at offsets 0/1, 3/4 and 6/7. A pair where both
                    ' words are zero counts as unset and its labels are disabled, while words 0
                    ' and 5 still count as set.
                    If (MBRdRegBuf(0) = 0) And (MBRdRegBuf(1) = 0) Then
                        CntrsEngSrvVisual(0) = False
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False

                    Else
                        CntrsEngSrvVisual(0) = True
                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True

                    End If

                    If (MBRdRegBuf(3) = 0) And (MBRdRegBuf(4) = 0) Then
                        CntrsEngSrvVisual(1) = False
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False

                    Else
                        CntrsEngSrvVisual(1) = True
                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True

                    End If

                    If (MBRdRegBuf(6) = 0) And (MBRdRegBuf(7) = 0) Then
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

                ' Read External IO Cards Configuration...

                SetMBVars(RDExternalIO, 0)
                ' This read's status becomes the return value; nothing is copied from its buffer
                ' here.
                rVal = Glb_ReadHoldingRegister()

            End If

            Return rVal

        Catch ex As Exception
            If (ErrMessage <> "") Or (ErrMessage <> vbNullString) Then ' Display ErrMessage
                MsgBox("GetDeviceCnfg() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
            Return 0

        End Try
    End Function


End Class
End Namespace
