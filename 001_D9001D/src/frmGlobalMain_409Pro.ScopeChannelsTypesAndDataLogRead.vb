' Manages the harmonics channel check boxes and their colour buttons, defines record layouts for
' device events, measurements and counters, and reads the flash data log from the device over
' Modbus. A read starts when the button handler queues job 5 with AddJob.
' Read_FlashDataLogFromDevice then saves the enabled state of six buttons and reads a pointer
' register at 20838. For each record index it writes the index to register 16402 and reads 32
' registers from 4096. Each block is decoded into an EventLog and appended to Records, which
' LoadFlashData receives once the loop ends. MBVariable's shared read buffer, EventIndexPointer
' and Records carry the state between these steps.
Imports System.Threading
Namespace D9001D
Partial Public Class frmGlobalMain_409Pro
    Inherits System.Windows.Forms.Form

#Region "#1- Main Form Globals & Preperation"
    ''' <summary>
    ''' Unchecks and disables eight of the nine harmonics check boxes and their colour buttons,
    ''' leaving only U12 and Btn_SelectColor3 untouched. It does not enable them, so they keep
    ''' whatever state they already had.
    ''' </summary>
    Private Sub RemoveScopeCheckBox4()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern as RemoveScopeCheckBox4, but the channel left untouched is U23 with
    ''' Btn_SelectColor4.
    ''' </summary>
    Private Sub RemoveScopeCheckBox5()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern, but the channel left untouched is U31 with Btn_SelectColor5.
    ''' </summary>
    Private Sub RemoveScopeCheckBox6()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern, but the channel left untouched is I1 with Btn_SelectColor6.
    ''' </summary>
    Private Sub RemoveScopeCheckBox7()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern, but the channel left untouched is I2 with Btn_SelectColor7.
    ''' </summary>
    Private Sub RemoveScopeCheckBox8()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I3.Checked = False
        Me.Chk_Harmonics_I3.Enabled = False
        Me.Btn_SelectColor8.Enabled = False
    End Sub
    ''' <summary>
    ''' Same pattern, but the channel left untouched is I3 with Btn_SelectColor8.
    ''' </summary>
    Private Sub RemoveScopeCheckBox9()
        Me.Chk_Harmonics_L1.Checked = False
        Me.Chk_Harmonics_L1.Enabled = False
        Me.Btn_SelectColor.Enabled = False

        Me.Chk_Harmonics_L2.Checked = False
        Me.Chk_Harmonics_L2.Enabled = False
        Me.Btn_SelectColor1.Enabled = False

        Me.Chk_Harmonics_L3.Checked = False
        Me.Chk_Harmonics_L3.Enabled = False
        Me.Btn_SelectColor2.Enabled = False

        Me.Chk_Harmonics_U12.Checked = False
        Me.Chk_Harmonics_U12.Enabled = False
        Me.Btn_SelectColor3.Enabled = False

        Me.Chk_Harmonics_U23.Checked = False
        Me.Chk_Harmonics_U23.Enabled = False
        Me.Btn_SelectColor4.Enabled = False

        Me.Chk_Harmonics_U31.Checked = False
        Me.Chk_Harmonics_U31.Enabled = False
        Me.Btn_SelectColor5.Enabled = False

        Me.Chk_Harmonics_I1.Checked = False
        Me.Chk_Harmonics_I1.Enabled = False
        Me.Btn_SelectColor6.Enabled = False

        Me.Chk_Harmonics_I2.Checked = False
        Me.Chk_Harmonics_I2.Enabled = False
        Me.Btn_SelectColor7.Enabled = False
    End Sub

    ''' <summary>
    ''' Walks only the direct children of Grp_Harmonics_Channel_Selected, so a check box or button
    ''' placed inside a nested panel is not reached. Checked states are left as they are.
    ''' </summary>
    Private Sub AllScopeCheckBox_ColorButtonEnable()
        For Each chk As Control In Grp_Harmonics_Channel_Selected.Controls
            If TypeOf chk Is CheckBox Or TypeOf chk Is Button Then
                If Not chk.Enabled Then
                    chk.Enabled = True
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' Unlike the RemoveScopeCheckBox methods, this only disables and never unchecks, so a ticked
    ''' channel stays ticked while greyed out.
    ''' </summary>
    Private Sub AllScopeCheckBox_ColorButtonDisable()
        For Each chk As Control In Grp_Harmonics_Channel_Selected.Controls
            If TypeOf chk Is CheckBox Or TypeOf chk Is Button Then
                If chk.Enabled Then
                    chk.Enabled = False
                End If
            End If
        Next
    End Sub
    ''' <summary>
    ''' One decoded flash event record, filled by Resolve_EventLogRawData from a 32-register block.
    ''' A plain Dim leaves every array field as Nothing, so records must be created through New
    ''' EventLog(...) before decoding.
    ''' </summary>
    Private Structure EventLog 'Flash events bank is 20838.
        Public RecordTime As UInt32
        Public Evnt As Byte
        Public Arg As Byte
        Public InputStates() As Byte
        Public OutStates() As Byte
        Public AlarmBits As UInt32
        Public R_V1, R_V2, R_V3 As UInt16 'Phase to Neutral voltage
        Public R_U12, R_U23, R_U31 As UInt16 'Phase to Phase Voltage
        Public R_I1, R_I2, R_I3 As UInt16 'Phase currents, Neutral current is calculated by sum of phase currents.
        Public R_Freq As UInt16 'Mains frequency
        Public R_TotP, R_TotQ, R_TotS As UInt16 'Mains Active Power, Reactive Power And Apperance Power
        Public R_Cos As UInt16 'Mains Power Factor
        Public R_THD() As Byte 'Mains THD as Integer (not kept as %)
        Public R_State As Byte 'System State
        Public R_Status As Byte 'System current status Reserved for internal data
        Public R_Reserved() As Byte
        Public R_CRC As Byte
        ''' <summary>
        ''' InitState is not read. VB structures cannot declare a parameterless constructor, so a
        ''' parameter is needed to get the arrays allocated. ReDim bounds are upper indexes:
        ''' InputStates and OutStates get 3 bytes, R_THD gets 9 and R_Reserved gets 8.
        ''' </summary>
        Public Sub New(ByVal InitState As Integer)
            ReDim Me.InputStates(2)
            ReDim Me.OutStates(2)
            ReDim Me.R_THD(8)
            ReDim Me.R_Reserved(7)
        End Sub
    End Structure
    ''' <summary>
    ''' Power, reactive power and power factor fields are signed, so they can hold negative values.
    ''' The rms, apparent power and frequency fields are unsigned.
    ''' </summary>
    Private Structure Calculations
        Public V_R_rms As UInt32 'Phase Voltage R rms
        Public V_S_rms As UInt32 'Phase Voltage S rms
        Public V_T_rms As UInt32 'Phase Voltage T rms
        Public V_RS_rms As UInt32 'Line Voltage RS rms
        Public V_ST_rms As UInt32 'Line Voltage ST rms
        Public V_TR_rms As UInt32 'Line Voltage TR rms
        Public I_R_rms As UInt32 'Current R phase
        Public I_S_rms As UInt32 'Current S phase
        Public I_T_rms As UInt32 'Current T phase
        Public I_NM_rms As UInt32 'Neutral Current 
        Public P_R As Int32 'R phase active power
        Public P_S As Int32 'S phase active power
        Public P_T As Int32 'T phase active power
        Public MainTotalP As Int32 'Total active power
        Public Q_R As Int32 'R phase reactive power
        Public Q_S As Int32 'S phase reactive power
        Public Q_T As Int32 'T phase reactive power
        Public MainTotalQ As Int32 'Total reactive power
        Public S_R As UInt32 'R phase apperent power
        Public S_S As UInt32 'S phase apperent power
        Public S_T As UInt32 'T phase apperent power
        Public MainTotalS As UInt32 'Total apperent power

        Public CosR As Int16 'R phase Total P.F.
        Public CosS As Int16 'S phase Total P.F.
        Public CosT As Int16 'T phase Total P.F.
        Public MainTotalCos As Int16 'Total P.F.
        Public MainFreq As UInt16 ' Mains frequency
    End Structure
    ''' <summary>
    ''' A class rather than a structure, so every holder of a Counters instance shares the same
    ''' values.
    ''' </summary>
    Private Class Counters
        Public kWh1_Import As UInt32
        Public kWh1_Export As UInt32
        Public kVArh1_Inductive As UInt32
        Public kVArh1_Capacitive As UInt32
        Public Hours_Mains As UInt32

        Public kWh2_Import As UInt32
        Public kWh2_Export As UInt32
        Public kVArh2_Inductiv As UInt32
        Public kVArh2_Capacitive As UInt32
        Public Hours_Genset As UInt32

        Public Hours_Fan As UInt32
        Public T1_kWh As UInt32
        Public T2_kWh As UInt32
        Public T3_kWh As UInt32
        Public T4_kWh As UInt32
        Public T5_kWh As UInt32
        Public T6_kWh As UInt32
        Public T7_kWh As UInt32
        Public T8_kWh As UInt32

        Public Daily_kWh As UInt32
        Public Daily_kVArhI As UInt32
        Public Daily_kVArhC As UInt32

        Public InputCounters() As UInt32

        Public Demand_I As UInt32
        Public Demand_I2 As UInt32
        Public Demand_I3 As UInt32
        Public Demand_Io As UInt32
        Public Demand_kW As UInt32
        Public Demand_kVAr As UInt32

        Public Min_V1 As UInt32
        Public Min_V2 As UInt32
        Public Min_V3 As UInt32
        Public Min_U12 As UInt32
        Public Min_U23 As UInt32
        Public Min_U32 As UInt32
        Public Min_I1 As UInt32
        Public Min_I2 As UInt32
        Public Min_I3 As UInt32
        Public Min_Io As UInt32
        Public Min_Frq As UInt32
        Public Min_kW_Im As UInt32
        Public Min_kW_Ex As UInt32
        Public Min_kVAr_Ind As UInt32
        Public Min_kVAr_Cap As UInt32

        Public Max_V1 As UInt32
        Public Max_V2 As UInt32
        Public Max_V3 As UInt32
        Public Max_U12 As UInt32
        Public Max_U23 As UInt32
        Public Max_U32 As UInt32
        Public Max_I1 As UInt32
        Public Max_I2 As UInt32
        Public Max_I3 As UInt32
        Public Max_Io As UInt32
        Public Max_Frq As UInt32
        Public Max_kW_Im As UInt32
        Public Max_kW_Ex As UInt32
        Public Max_kVAr_Ind As UInt32
        Public Max_kVAr_Cap As UInt32
        ''' <summary>
        ''' ReDim with upper bound 1 gives InputCounters two elements, index 0 and 1.
        ''' </summary>
        Public Sub New()
            ReDim Me.InputCounters(1)
        End Sub
    End Class
#End Region
#Region "#2- Watch-Dog Timer Preperation"

    ''' <summary>
    ''' Values start at 1 and are fixed explicitly. Btn_ReadDataLogFromDevice_Click passes the
    ''' literal 5 rather than Jobs.ReadFlashDataLog, so renumbering this enum would silently change
    ''' which job that button queues.
    ''' </summary>
    Private Enum Jobs As Integer
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4
        ReadFlashDataLog = 5
        WriteEvent = 6
        WriteFlashDataLog = 7
    End Enum

    ''' <summary>
    ''' Only the first member is given a value; the rest count up from it, so AllDisable is 5.
    ''' </summary>
    Private Enum ReadWriteButtonsState As Integer
        ReadAvaible = 0
        WriteAvaible
        JustRead
        JustWrite
        AllAvaible
        AllDisable
    End Enum
#End Region
#Region "#?- Code Required...?"
    ''' <summary>
    ''' Public mutable fields: any code holding a JobToDo can change its ID, count and flags
    ''' directly.
    ''' </summary>
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean
    End Class

#End Region

#Region "#7- Form Related Code"
    Private Sub Btn_ReadDataLogFromDevice_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_ReadDataLogFromDevice.Click
        ' 5 equals Jobs.ReadFlashDataLog; the read itself runs later in
        ' Read_FlashDataLogFromDevice, not in this handler.
        AddJob(5, 1, False)
    End Sub

    ''' <summary>
    ''' Reads every record index from 1 to 16385, one write and one read per index. On full success
    ''' that makes 32770 Modbus transactions, so the buttons are locked and a progress bar runs for
    ''' the whole read.
    ''' </summary>
    Private Sub Read_FlashDataLogFromDevice()
        Dim ReadStatus As Int32
        Dim TempEventLog As EventLog
        Dim Reg_Adr As UInt16 = 20838
        Dim EventsListCount As Integer
        ' The buttons AllDisable turns off are put back as they were when the read ends.
        Dim tmpRdFrmFileBtnSts As Boolean = Btn_RdFrmFile.Enabled
        Dim tmpRdFrmDevBtnSts As Boolean = Btn_RdFrmDev.Enabled
        Dim tmpWrToDevBtnSts As Boolean = Btn_WrToDev.Enabled
        Dim tmpWrToFileBtnSts As Boolean = Btn_WrToFile.Enabled
        Dim tmpWrEvntBtnSts As Boolean = Btn_WriteEventsToFile.Enabled
        Dim tmpWrVLDBtnSts As Boolean = Btn_WriteDataLogToFile.Enabled

        Set_ReadWriteButtons(ReadWriteButtonsState.AllDisable)

        ' Clears the shared read buffer so a short or failed read cannot leave a previous
        ' transaction's words at index 0.
        Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
        ' Selects one register at address 20838; a ReadStatus of 1 is treated as success
        ' throughout this method.
        MBVariable.SetMBVars(Reg_Adr, 1, 1)
        ReadStatus = MBVariable.Glb_ReadHoldingRegister()
        ' Starts the progress bar before the pointer result is checked. Both exit paths stop it
        ' again with a False call.
        SetPrgrssBrVal(True, 1048640, 250, 419, 0)
        TlStrpPrgrssBr.Size = New Size(300, 20)

        ' When the pointer read fails, Records keeps whatever it held before.
        If ReadStatus = 1 Then
            ' Only the first register word is kept; the loop below uses fixed bounds and does not
            ' depend on this value.
            EventIndexPointer = MBVariable.MBRdRegBuf(0)

            ' Cleared only after the pointer read succeeds, so a failed start keeps the old list.
            Records.Clear()
            ' The range is inclusive, giving 16385 passes. A failed write or read only skips that
            ' index, so Records can end up shorter than 16385 and its positions need not match
            ' device indexes.
            For EventsListCount = 1 To 16385
                ' Writing the index to register 16402 selects which record the device then exposes
                ' at 4096; the write must come before the read.
                MBVariable.MBRegisterDataVar = EventsListCount
                MBVariable.SetMBVars(16402, 1, 1)
                ReadStatus = MBVariable.Glb_WriteSingleRegister()
                If ReadStatus = 1 Then
                    ' Cleared again per record so a partial read does not mix this record's bytes
                    ' with the previous one's.
                    Array.Clear(MBVariable.MBRdRegBuf, 0, MBVariable.MBRdRegBuf.Length)
                    ' 32 registers per record, read starting at 4096.
                    MBVariable.SetMBVars(4096, 32, 1)
                    ReadStatus = MBVariable.Glb_ReadHoldingRegister()
                    If ReadStatus = 1 Then
                        ' A fresh EventLog per record is required. The structure's arrays are
                        ' references, so reusing one value would make every entry in Records share
                        ' the same arrays and show the last record's data.
                        TempEventLog = New EventLog(1)
                        Resolve_EventLogRawData(TempEventLog, MBVariable.MBRdRegBuf)
                        Records.Add(TempEventLog)
                    End If
                End If
            Next
            ' The loop takes long enough for the form to be disposed meanwhile, for example by
            ' ExitToolStripMenuItem_Click. In that case the progress bar and LoadFlashData are
            ' skipped.
            If Not Me.IsDisposed Then
                SetPrgrssBrVal(False, 64, 32, 1, 0)
                LoadFlashData()
            End If
        Else
            ' Failure path: only the progress bar is stopped; EventIndexPointer and Records are
            ' not touched.
            SetPrgrssBrVal(False, 64, 32, 1, 0)
        End If
        ' Restored after both branches, so the buttons come back whether the pointer read
        ' succeeded or not.
        Btn_RdFrmFile.Enabled = tmpRdFrmFileBtnSts
        Btn_RdFrmDev.Enabled = tmpRdFrmDevBtnSts
        Btn_WrToDev.Enabled = tmpWrToDevBtnSts
        Btn_WrToFile.Enabled = tmpWrToFileBtnSts
        Btn_WriteEventsToFile.Enabled = tmpWrEvntBtnSts
        Btn_WriteDataLogToFile.Enabled = tmpWrVLDBtnSts
    End Sub

    Private Sub Btn_WriteDataLogToFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Btn_WriteDataLogToFile.Click
        ' Only queues the job; the writing is done by whichever code processes
        ' Jobs.WriteFlashDataLog.
        AddJob(Jobs.WriteFlashDataLog, 1, False)
    End Sub

    Private Sub AboutToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutToolStripMenuItem.Click
        ' ShowDialog is modal, so this handler returns only after the About window closes.
        AboutFrm.ShowDialog()
    End Sub
    Private Sub ExitToolStripMenuItem_Click(sender As Object, e As System.EventArgs) Handles ExitToolStripMenuItem.Click
        ' The MBVariable loop flag is cleared before the form is disposed and the application is
        ' told to exit.
        MBVariable.AllLoopEnable = False
        Me.Dispose()
        Application.Exit()
    End Sub

#End Region

End Class
End Namespace
