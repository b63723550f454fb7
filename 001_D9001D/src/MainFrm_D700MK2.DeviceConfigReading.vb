' Reads the device's configuration after unlocking read access, stores the input, output and
' sound-input parameters in the shared arrays, and updates the on-screen labels and
' service-counter controls from them. GetDeviceCnfg drives the whole sequence. Each read is set up
' by SetMBVars with a row of the RDCnfgSequnce table, run by Glb_ReadHoldingRegister, and its
' values are taken from MBRdRegBuf. The arrays declared here are filled in place, so they must
' already be sized before the call.
Imports System.Data.SqlClient
Imports System.DateTime

Imports System.Windows.Forms.DataVisualization.Charting
Imports System.Data.OleDb
Imports System.Math

Imports Microsoft.VisualBasic.PowerPacks
Imports System.IO.Ports

Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    '-----------------------------------------------------------------------------------------------------------------------------
    'Classes and relative Variables
    '-----------------------------------------------------------------------------------------------------------------------------

    Public SndINNo As Byte
    ''' <summary>
    ''' Filled from buffer entries 0 to 44, so it needs at least 45 elements.
    ''' </summary>
    Public InCnfgPar() As UInt16
    ''' <summary>
    ''' Filled from buffer entries 44 to 88, so it also needs at least 45 elements.
    ''' </summary>
    Public OutCnfgPar() As UInt16
    ''' <summary>
    ''' Holds one value per sound input, taken from the first register of each input's read, so it
    ''' needs at least SndINNo elements.
    ''' </summary>
    Public SndCnfgPar() As UInt16

    ''' <summary>
    ''' Indices 0 to 2 are set, one per engine-service counter; an entry is True when that counter's
    ''' register pair is not both zero.
    ''' </summary>
    Public CntrsEngSrvVisual() As Boolean

    '----------------------------------------------------------------------
    '     Read Device Configuration
    '----------------------------------------------------------------------
    Public Function GetDeviceCnfg() As Byte
        ' A value of 1 means success. The function returns the unlock code if unlocking fails, 0
        ' on an exception, and otherwise the result of the final external-IO read.
        Dim Locret As Byte
        Dim RamAdrPntr(,) As Integer
        Dim Cntr As Integer
        Dim HighCntr As Integer
        Dim ex As Exception

        Try
            Locret = 0

            ' Row 0 selects the main block, rows 1 to SndINNo select the per-input reads, and row
            ' 10 selects the service counters.
            RamAdrPntr = RDCnfgSequnce    ' Read Device configuration registers

            Locret = UnLockDevCnfgRdPassWord()        ' UnLock Read Device configuration registers password

            ' Every read below depends on the unlock; if it fails, its code is returned unchanged.
            If Locret = 1 Then
                Call SetMBVars(RamAdrPntr, 0)
                Locret = Glb_ReadHoldingRegister()
                If Locret = 1 Then

                    Cntr = 0
                    Do
                        InCnfgPar(Cntr) = MBRdRegBuf(Cntr)
                        Cntr = Cntr + 1
                    Loop While Cntr <= 44

                    'Set Logic Configuration options of Digital Inputs
                    GetDigINConfigType()
                    'Set Labels On Main Screen
                    SetDigINLbl(0)

                    Cntr = 0
                    Do
                        ' The offset of 44 means buffer entry 44 is copied to both InCnfgPar(44)
                        ' and OutCnfgPar(0).
                        OutCnfgPar(Cntr) = MBRdRegBuf(Cntr + 44)
                        Cntr = Cntr + 1
                    Loop While Cntr <= 44

                    'Set Logic Configuration options of Digital OUTPUTs
                    GetOUTConfigType()
                    'Set Labels

                    SetDigOUTLbl(0)
                End If

                ' With SndINNo = 3, rows 1 to 3 are read into SndCnfgPar(0) to (2). With SndINNo =
                ' 0, HighCntr is -1, the loop is skipped and Locret keeps the main read's result.
                HighCntr = SndINNo - 1
                Cntr = 0
                Do While Cntr <= HighCntr

                    Call SetMBVars(RamAdrPntr, Cntr + 1)

                    Locret = Glb_ReadHoldingRegister()
                    If Locret = 1 Then
                        SndCnfgPar(Cntr) = MBRdRegBuf(0)
                    Else
                        ' On the first failed read the loop stops, the remaining entries keep
                        ' their old values, and the analog labels are not refreshed.
                        Exit Do
                    End If
                    Cntr = Cntr + 1
                Loop

                If Locret = 1 Then
                    GetSndINConfigType()
                    SetAnINLbl()                ' Set Analog lables on Screen
                End If

                ' Runs whatever the sound-input reads returned.
                SetEngnSndLblVisible()

                'Engine Srv Lbls
                Call SetMBVars(RamAdrPntr, 10)

                Locret = Glb_ReadHoldingRegister()

                If Locret = 1 Then
                    ' Each counter uses two registers, spaced three apart: (0,1), (3,4) and (6,7).
                    ' When both are zero, the counter's hour and day labels are disabled.
                    If MBRdRegBuf(0) = 0 And MBRdRegBuf(1) = 0 Then

                        CntrsEngSrvVisual(0) = False

                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = False

                    Else
                        CntrsEngSrvVisual(0) = True

                        Lbl_Cntrs_EngSrvToHr1_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay1_Val.Enabled = True

                    End If

                    If MBRdRegBuf(3) = 0 And MBRdRegBuf(4) = 0 Then

                        CntrsEngSrvVisual(1) = False

                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = False

                    Else
                        CntrsEngSrvVisual(1) = True

                        Lbl_Cntrs_EngSrvToHr2_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay2_Val.Enabled = True

                    End If

                    If MBRdRegBuf(6) = 0 And MBRdRegBuf(7) = 0 Then

                        CntrsEngSrvVisual(2) = False

                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = False
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = False

                    Else
                        CntrsEngSrvVisual(2) = True

                        Lbl_Cntrs_EngSrvToHr3_Val.Enabled = True
                        Lbl_Cntrs_EngSrvToDay3_Val.Enabled = True

                    End If
                    ' Reached only after row 10 is read successfully.
                    SetClrCntrsRstBtn(True)
                End If

                ' The result of this read overrides all earlier codes and becomes the return
                ' value.
                Call SetMBVars(RDExternalIO, 0)
                Locret = Glb_ReadHoldingRegister()
            End If
            Return Locret
        Catch ex
            ' An exception is reported as 0, the same code as a failed read.
            Return 0
        End Try


    End Function


End Class
End Namespace
