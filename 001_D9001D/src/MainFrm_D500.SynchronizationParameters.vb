#Region " Imports "

Imports System.Threading
Imports System.IO.Ports
Imports System.Xml.XPath
Imports System.Xml.Serialization

#End Region ' Imports 


Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

#Region " Function determine if the contorl is NumUpDwn or TrackBar "

#End Region

#Region " Function to monitor difference between Gens Nom and Mains Nom Volt "

#End Region

#Region " Function to monitor difference between Gens Nom and Mains Nom Freq "

#End Region

#Region " Function to monitor difference between Gens & Mains Nom Voltage & Current & Power and Ovr C & P"

#End Region

#Region " Function to monitor Hz/RPM 50 and 60 Hz values "

#End Region

#Region " Sub Procedure that calculats Gen Nom Active Power from current and voltage "

#End Region

#Region " Sub Procedure that calculats Mains Nom Active Power from current and voltage "

#End Region

#Region " Sub Procedure that calculats kVAR_Nom "

#End Region

#Region " Sub Procedure that calculats kVA_Nom "

#End Region

#Region " Sub Procedure that calculats Power Factor cos phi "

#End Region

#Region " Sub Procedure that calculats Response Delay and Response Value "

#End Region

#Region " Function to monitor Differences between Gens and Mains V & F & Response Delay & RVlue "

#End Region


#Region " Set Controlbox_SynchronizationMinimumGensetFailAction "
    Private Sub SetControlBox_SynchronizationMinimumGensetFailAction()

    End Sub
#End Region ' Set Controlbox_ SynchronizationMinimumGensetFailAction
#Region " Set Multi-Genset Start Up Option "
    Private Sub SetControlBox_MutliGensetStartUpOption()

    End Sub
#End Region ' Set Multi-Genset Start Up Option
#Region " Set Controlbox_SynchronizationExcitationAction "
    Private Sub SetControlBox_SynchronizationExcitationAction()

    End Sub
#End Region 'Set Controlbox_ SynchronizationExcitationAction
#Region " Set Controlbox_Synchronization Load Managment Method "
    Private Sub SetControlBox_SynchronizationLoadManagmentMethod()


    End Sub

#End Region ' Set Controlbox_ Synchronization Load Managment Method

#Region " Set Synchronization Datalink Baud Rate "
    Private Sub SetControlBox_SynchronizationDatalinkBaudRate()

    End Sub
#End Region ' set Synchronization Datalink Baud Rate

#Region " Set slotrate value "

#End Region

#Region " Set number of no break transfer value "

#End Region

#Region " Set Synchronization Volt Diff Chck "
    Private Sub SetControlBox_SynchronizationVoltDiffChck()
        cmbBx_VoltDiffChck.Items.Clear()
        cmbBx_VoltDiffChck.Items.AddRange(ModBusRam.D700_VoltDiffCheckList)
    End Sub
#End Region ' Set Synchronization Volt Diff Chck 
#Region " Set Synchronization Bit Parameters Values "
    ''' <summary>
    ''' Packs the checkbox and combo states into one bit word. Bits not set here are always 0.
    ''' </summary>
    Private Function SetSynchronizationBitParametersValues() As Integer
        Dim Val As Integer = 0

        'no brake transfer enable 1st bit
        If chkBx_NoBrakeTransferEnable.Checked Then
            ' Bit 6 (value 64) is read back by LoadSynchronizationBitParametersToGUIObjects, so
            ' moving it here needs the same change there. With both options set, the word is 4160
            ' (64 + 4096).
            Val = Val Or 1 << 6
        End If
        'Volt diff chck 2nd bit
        If (cmbBx_VoltDiffChck.SelectedIndex = 1) Then
            ' Only index 1 sets bit 12 (value 4096). Any other selection, including none, leaves
            ' it clear. On load, index 1 is restored from the same bit.
            Val = Val Or 1 << 12
        End If


        Return Val
    End Function
#End Region ' Set Synchronization Bit Parameters Values

#Region " Sub Procedure that set the default parameters global variable to the parameters of user "
    ''' <summary>
    ''' Every slot is zeroed first, so only the six slots written below carry form values.
    ''' GetPageSynPrm then copies slots 0 to 97, which sends zero for every other slot, including
    ''' any value read earlier into the array.
    ''' </summary>
    Private Sub SetSynchronizationParamatersValuesFromGUIObject()
        'البدأ بتصفير كامل البار متر 
        For shvIndex As Integer = 0 To SynchronizationGlobalArray.Length - 1
            SynchronizationGlobalArray(shvIndex) = 0
        Next

        ' Each value is stored in register units set by the box's DecimalPlaces, as scaled in
        ' GetSynchronizationParameters_NmUpDown_Value.
        SynchronizationGlobalArray(17) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_SynchronizationTimer)
        SynchronizationGlobalArray(18) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_ContactorTimer)
        SynchronizationGlobalArray(HarmChnIxMax) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxFrequencyDifference)
        SynchronizationGlobalArray(20) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxVoltageDifference)
        SynchronizationGlobalArray(21) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_MaxAngleDifference)
        ' The phase offset is stored with 60 added, and LoadSynchroniztionParametersToGUIObjects
        ' subtracts the same 60 when reading it back, so both sides must change together. For
        ' example, an offset of -15 is stored as 45.
        SynchronizationGlobalArray(81) = GetSynchronizationParameters_NmUpDown_Value(nmUpDown_PhaseOfset) + 60

    End Sub
#End Region ' Sub Procedure that set the default parameters global variable to the parameters of user

#Region " function that get the parameters of the control boxes on the form "
    ''' <summary>
    ''' Turns the displayed decimal back into the integer register value by shifting out the decimal
    ''' places. For example, 12.35 with two places gives 1235, and 4.5 with one place gives 45.
    ''' Halves round away from zero. With three or more decimal places no case matches and 0 is
    ''' returned. An overflow in Convert.ToInt32 is caught and also returns 0.
    ''' </summary>
    Private Function GetSynchronizationParameters_NmUpDown_Value(ByRef nmUpDown As NumericUpDown) As Integer
        Dim Val As Integer

        Try
            Select Case nmUpDown.DecimalPlaces
                Case 0
                    Dim x0 As Decimal = Math.Round(nmUpDown.Value, 0, MidpointRounding.AwayFromZero)
                    Val = Convert.ToInt32(x0)
                Case 1
                    Dim x1 As Decimal = Math.Round(nmUpDown.Value * 10, 0, MidpointRounding.AwayFromZero)
                    Val = Convert.ToInt32(x1)

                Case 2
                    Dim x2 As Decimal = Math.Round(nmUpDown.Value * 100, 0, MidpointRounding.AwayFromZero)
                    Val = Convert.ToInt32(x2)

            End Select


        Catch ex As Exception
            If (MsgBoxOnOff) Then
                MessageBox.Show("MainFrm_D500/GetSynchronizationParameters_NmUpDown_Value()-->" & vbNewLine &
                                ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

        Return Val
    End Function
#End Region ' function that get the parameters of the control boxes on the form

#Region " get Page Tab Page "
    ''' <summary>
    ''' Gathers the form's values into CnfgSynPrm, with register values going to SRegParam and the
    ''' bit word to BitParam(0).
    ''' </summary>
    Private Sub GetPageSynPrm()

        SetSynchronizationParamatersValuesFromGUIObject() 'get synchronization parameters from form


        'باراميترات شاشة السينك
        For Arrindex = 0 To 97
            CnfgSynPrm.SRegParam(Arrindex) = SynchronizationGlobalArray(Arrindex)
        Next

        'bit parming parameters
        CnfgSynPrm.BitParam(0) = SetSynchronizationBitParametersValues()

    End Sub
#End Region ' get Page Tab Page

#Region " Set Page Synchronization COnfiguration Parameters "
    ''' <summary>
    ''' Does the reverse of GetPageSynPrm by filling the form from CnfgSynPrm.
    ''' </summary>
    Private Sub SetPageSyncConfig()
        LoadSynchroniztionParametersToGUIObjects() 'to display synchronization parameters on the gui
        LoadSynchronizationBitParametersToGUIObjects()
    End Sub
#End Region ' Set Page Synchronization COnfiguration Parameters 

#Region " Load Synchroniztion Parameters To GUIO bjects "
    Private Sub LoadSynchroniztionParametersToGUIObjects()
        'load synchronization parameters values to the display
        Try
            Dim SynArrayIndex As Integer
            For SynArrayIndex = 0 To 97
                SynchronizationGlobalArray(SynArrayIndex) = CnfgSynPrm.SRegParam(SynArrayIndex)
            Next

            ' Rows 33 to 38, column 4, of D700SynchronizationParametersLimit give the display type
            ' of each parameter in this order. Each row must stay paired with the array slot on
            ' the same line.
            Set_SynchPrmGUI_Obj_Val(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer, SynchronizationGlobalArray(17), CType(ModBusRam.D700SynchronizationParametersLimit(33, 4), ModBusRam.D700SynchronizationDisplayType), Label5.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_ContactorTimer, nmUpDown_ContactorTimer, SynchronizationGlobalArray(18), CType(ModBusRam.D700SynchronizationParametersLimit(34, 4), ModBusRam.D700SynchronizationDisplayType), Label7.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference, SynchronizationGlobalArray(HarmChnIxMax), CType(ModBusRam.D700SynchronizationParametersLimit(35, 4), ModBusRam.D700SynchronizationDisplayType), Label9.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference, SynchronizationGlobalArray(20), CType(ModBusRam.D700SynchronizationParametersLimit(36, 4), ModBusRam.D700SynchronizationDisplayType), Label11.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference, SynchronizationGlobalArray(21), CType(ModBusRam.D700SynchronizationParametersLimit(37, 4), ModBusRam.D700SynchronizationDisplayType), Label13.Text)
            Set_SynchPrmGUI_Obj_Val(trcBr_PhaseOfset, nmUpDown_PhaseOfset, SynchronizationGlobalArray(81) - 60, CType(ModBusRam.D700SynchronizationParametersLimit(38, 4), ModBusRam.D700SynchronizationDisplayType), Label15.Text)


        Catch ex As Exception
            If (MsgBoxOnOff) Then
                MessageBox.Show("LoadSynchroniztionParametersToGUIObjects() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region ' Load Synchroniztion Parameters To GUIO bjects 

#Region " Load Synchronization Parameters and Bit Parameters to the GUI Objects "
    Private Sub LoadSynchronizationBitParametersToGUIObjects()
        Try

            ' Clearing first means the checks below only switch controls on. A clear bit leaves
            ' its control in the cleared state, unchecked or at index 0.
            SynchronizationClearAllCheckBoxes() 'قبل تغيير الصفحة اعمل كلير للصفحة والشاشة 

            SynchronizationGlobalArray(89) = CnfgSynPrm.BitParam(0)


            If ((SynchronizationGlobalArray(89) And (1 << 6)) > 0) Then chkBx_NoBrakeTransferEnable.Checked = True

            If ((SynchronizationGlobalArray(89) And (1 << 10)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 2)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 0)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 1)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 5)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 3)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 4)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 7)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 8)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 9)) > 0) Then

            End If

            If ((SynchronizationGlobalArray(89) And (1 << 12)) > 0) Then
                cmbBx_VoltDiffChck.SelectedIndex = 1
            End If

            If ((SynchronizationGlobalArray(89) And (1 << 14)) > 0) Then

            End If


        Catch ex As Exception
            If (MsgBoxOnOff) Then
                MessageBox.Show("LoadSynchronizationBitParametersToGUIObjects() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region ' Load Synchronization Parameters and Bit Parameters to the GUI Objects

#Region " Clear All Synchronization CheckBoxes "
    Private Sub SynchronizationClearAllCheckBoxes()
        chkBx_NoBrakeTransferEnable.Checked = False
        ' Index 0 is the selection that leaves bit 12 clear when the word is packed.
        cmbBx_VoltDiffChck.SelectedIndex = 0

    End Sub
#End Region ' Clear All Synchronization CheckBoxes

#Region " Disable-Enable Synchronization Pages -Here Regarding to Device Type "
    ''' <summary>
    ''' An unlisted device type code leaves the frames as they were. For 54528 every frame is
    ''' disabled and only the no-break-transfer frame is enabled again, so any frame added to
    ''' SynchronizationParametersDisableAllFrames stays off for that type.
    ''' </summary>
    Private Sub SynchronizationPagesEnabledByDeviceType(ByVal devTypeInfo As UShort)
        Select Case devTypeInfo
            Case 54528
                SynchronizationParametersDisableAllFrames()
                GrBxCnt_NoBrakeTransfer_Frame.Enabled = True
            Case 55040
                SynchronizationParametersEnableAllFrames()
            Case 54597
                SynchronizationParametersEnableAllFrames()
            Case 54537
                SynchronizationParametersEnableAllFrames()

        End Select
    End Sub
#End Region ' Disable-Enable Synchronization Pages -Here Regarding to Device Type

#Region " Synchronization Parameters Enable All Frames "
    Private Sub SynchronizationParametersEnableAllFrames()
        GrBxCnt_NoBrakeTransfer_Frame.Enabled = True

    End Sub
#End Region ' Synchronization Parameters Enable All Frames

#Region " Synchronization Parameters Disable All Frames "
    Private Sub SynchronizationParametersDisableAllFrames()
        GrBxCnt_NoBrakeTransfer_Frame.Enabled = False

    End Sub
#End Region ' Synchronization Parameters Disable All Frames

#Region " Set SynchronizationParamatersGUI_Object_Value "
    ''' <summary>
    ''' Puts a raw register value on the track bar and its scaled form in the number box. The raw
    ''' value is first clamped to the track bar's range, not the number box's, and the warning then
    ''' shows the clamped value as displayed. For example, raw 125 with TwoDicimal shows 12.5.
    ''' </summary>
    Private Sub Set_SynchPrmGUI_Obj_Val(ByRef trcBar As TrackBar, ByRef nmUpDown As NumericUpDown, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType, Optional ByVal LblText As String = "")
        'this function set the value of the nm updown and track bar
        'default type deal with interger values
        Dim ParameterOutOfRange As Boolean
        Try
            ParameterOutOfRange = False
            Dim Val As Integer = defVal
            'set out of range value to max or to min, acording to the desire Paramter
            If Val < trcBar.Minimum Then
                Val = trcBar.Minimum
                ParameterOutOfRange = True
            ElseIf Val > trcBar.Maximum Then
                Val = trcBar.Maximum
                ParameterOutOfRange = True
            End If

            trcBar.Value = Val

            Select Case DisplayType

                Case ModBusRam.D700SynchronizationDisplayType.BX10
                    nmUpDown.Value = CDec(Val) * 10
                Case ModBusRam.D700SynchronizationDisplayType.BX1
                    nmUpDown.Value = Val
                Case ModBusRam.D700SynchronizationDisplayType.BX01
                    nmUpDown.Value = CDec(Val) / 10
                Case ModBusRam.D700SynchronizationDisplayType.BX001
                    nmUpDown.Value = CDec(Val) / 100
            End Select

            If ParameterOutOfRange Then
                Dim msg As String
                msg = LblText + " "
                msg = msg & languageDict("SetSynchPrmMsg1") & vbNewLine
                msg = msg & LblText + " "
                msg = msg & languageDict("SetSynchPrmMsg2") & " " & CStr(nmUpDown.Value)
                MessageBox.Show(msg, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If

        Catch ex As Exception
            ' This message is shown regardless of MsgBoxOnOff. It is reached, for example, when
            ' the scaled value falls outside the number box's Minimum and Maximum.
            MessageBox.Show("Set_SynchronizationParamatersGUI_Object_Value() --> " & vbNewLine & trcBar.Name & vbNewLine & nmUpDown.Name & vbNewLine & ex.Message)
        End Try

    End Sub
#End Region ' Set SynchronizationParamatersGUI_Object_Value

#Region " Set Synchronization Paramaters GUI Object NmUpDown Value "
    ''' <summary>
    ''' Same scaling as Set_SynchPrmGUI_Obj_Val, but with no track bar and no range check.
    ''' OneDicimal has no case here, so for that type the box keeps its current value.
    ''' </summary>
    Private Sub Set_SynchronizationParamatersGUI_Object_NmUpDown_Value(ByRef nmUpDown As NumericUpDown, ByVal defVal As Integer, ByVal DisplayType As ModBusRam.D700SynchronizationDisplayType)
        'this function set the value of the nm updown
        'default type deal with interger values
        Try
            Select Case DisplayType

                Case ModBusRam.D700SynchronizationDisplayType.BX1
                    nmUpDown.Value = defVal
                Case ModBusRam.D700SynchronizationDisplayType.BX01
                    nmUpDown.Value = CDec(defVal) / 10
                Case ModBusRam.D700SynchronizationDisplayType.BX001
                    nmUpDown.Value = CDec(defVal) / 100
            End Select

        Catch ex As Exception
            If (MsgBoxOnOff) Then
                MessageBox.Show("Set_SynchronizationParamatersGUI_Object_NmUpDown_Value() --> " & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try

    End Sub
#End Region ' Set Synchronization Paramaters GUI Object NmUpDown Value 

#Region " Sub Procedures that handel Track Bar Scroll for each Synchronization Track Bar "
    ''' <summary>
    ''' This handler and the ValueChanged handler below mirror each other without looping. Setting
    ''' TrackBar.Value from code does not raise Scroll, and NumericUpDown raises ValueChanged only
    ''' when the value actually changes. Both controls must share one range, or the assignment
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub TrckBr_Cnfg_Eng_FuelVolumePerInputPulses_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Scroll
        If AllEvntEnb Then nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value = TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub
#End Region ' Sub Procedures that handel Track Bar Scroll for each Synchronization Track Bar


#Region " Sub Procedures that handel Track Bar Value Change for each Synchronization Track Bar  "
    Private Sub nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.ValueChanged
        If AllEvntEnb Then TrckBr_Cnfg_Eng_FuelVolumePerInputPulses.Value = nmUpDown_Cnfg_Eng_FuelVolumePerInputPulses.Value
    End Sub
#End Region ' Sub Procedures that handel Track Bar Value Change for each Synchronization Track Bar 

#Region " Sub Procedures that handel Track Bar Sync Scroll for each Synchronization display "

    ''' <summary>
    ''' This handler and the synchronization handlers below have no Handles clause, so they run only
    ''' when attached with AddHandler.
    ''' </summary>
    Private Sub trcBr_SychronizationTimer_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)



        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_SynchronizationTimer, trcBr_SychronizationTimer.Value)

    End Sub

#End Region ' Sub Procedures that handel Track Bar Sync Scroll for each Synchronization display 

#Region " Sub Procedures that handel Track Bar Scroll for each Synchronization display "
    Private Sub trcBr_ContactorTimer_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)

        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_ContactorTimer, trcBr_ContactorTimer.Value)
    End Sub

#End Region ' Sub Procedures that handel Track Bar Scroll for each Synchronization display 

#Region " Sub Procedures that handel Track Bar Scroll for each Synchronization display "
    Private Sub trcBr_MaxFrequencyDifferenc_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_MaxFrequencyDifference, trcBr_MaxFrequencyDifferenc.Value)
    End Sub

#End Region ' Sub Procedures that handel Track Bar Scroll for each Synchronization display 

#Region " Sub Procedures that handel Track Bar Scroll for each Synchronization display "
    Private Sub trcBr_MaxVoltageDifference_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_MaxVoltageDifference, trcBr_MaxVoltageDifference.Value)
    End Sub

#End Region ' Sub Procedures that handel Track Bar Scroll for each Synchronization display 

#Region " Sub Procedures that handel Track Bar Scroll for each Synchronization display "
    Private Sub trcBr_MaxAngleDifference_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_MaxAngleDifference, trcBr_MaxAngleDifference.Value)
    End Sub

#End Region ' Sub Procedures that handel Track Bar Scroll for each Synchronization display 

#Region " Sub Procedures that handel Track Bar Scroll for each Synchronization display "
    Private Sub trcBr_PhaseOfset_Scroll(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetNumUpDown_SynchronizationValue(nmUpDown_PhaseOfset, trcBr_PhaseOfset.Value)
    End Sub

#End Region ' Sub Procedures that handel Track Bar Scroll for each Synchronization display 


#Region " Sub Procedures that handel NumUpDwn Value Change for each Synchronization display "
    Private Sub nmUpDown_SynchronizationTimer_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_SychronizationTimer, nmUpDown_SynchronizationTimer.Value, nmUpDown_SynchronizationTimer.DecimalPlaces)

    End Sub

#End Region ' Sub Procedures that handel NumUpDwn Value Change for each Synchronization display 


#Region " Sub Procedures that handel NumUpDwn Value Change for each Synchronization display "
    Private Sub nmUpDown_ContactorTimer_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_ContactorTimer, nmUpDown_ContactorTimer.Value, nmUpDown_ContactorTimer.DecimalPlaces)

    End Sub

#End Region ' Sub Procedures that handel NumUpDwn Value Change for each Synchronization display 


#Region " Sub Procedures that handel NumUpDwn Value Change for each Synchronization display "
    Private Sub nmUpDown_MaxFrequencyDifference_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxFrequencyDifferenc, nmUpDown_MaxFrequencyDifference.Value, nmUpDown_MaxFrequencyDifference.DecimalPlaces)

    End Sub

#End Region ' Sub Procedures that handel NumUpDwn Value Change for each Synchronization display 

#Region " Sub Procedures that handel NumUpDwn Value Change for each Synchronization display "
    Private Sub nmUpDown_MaxVoltageDifference_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxVoltageDifference, nmUpDown_MaxVoltageDifference.Value, nmUpDown_MaxVoltageDifference.DecimalPlaces)

    End Sub

#End Region ' Sub Procedures that handel NumUpDwn Value Change for each Synchronization display 


#Region " Sub Procedures that handel NumUpDwn Value Change for each Synchronization display "
    Private Sub nmUpDown_MaxAngleDifference_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_MaxAngleDifference, nmUpDown_MaxAngleDifference.Value, nmUpDown_MaxAngleDifference.DecimalPlaces)

    End Sub

#End Region ' Sub Procedures that handel NumUpDwn Value Change for each Synchronization display 


#Region " Sub Procedures that handel NumUpDwn Value Change for each Synchronization display "
    Private Sub nmUpDown_PhaseOfset_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)


        If AllEvntEnb Then SetTrackBar_SynchronizationValue(trcBr_PhaseOfset, nmUpDown_PhaseOfset.Value, nmUpDown_PhaseOfset.DecimalPlaces)

    End Sub

#End Region ' Sub Procedures that handel NumUpDwn Value Change for each Synchronization display 

#Region " Sub Procedures that handel Track Bar Scroll for each configuration scroll bar "
    Private Sub TrckBr_Cnfg_GnNomVlt3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVlt3.Scroll
        If AllEvntEnb = True Then

            'When you scroll on (GnNomVlt3) control (NumUpDwnValue)
            'will be calculated by dividing the NumUpDwn by 10 

            NumUpDwn_Cnfg_GnNomVlt3.Value = CDec(TrckBr_Cnfg_GnNomVlt3.Value) / 10


            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)

            RfrshDisplydVal()

        End If

    End Sub
#End Region ' Sub Procedures that handel Track Bar Scroll for each configuration scroll bar

#Region " Sub Procedures that handel NumUpDwn Value Change for each configuration control bar "
    Private Sub NumUpDwn_Cnfg_GnNomVlt3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomVlt3.ValueChanged
        If AllEvntEnb = True Then

            'When you change the value of the (NumUpDwn) control
            'will be calculated by multiply the value by 10 
            'and assgine the result to the tracbar (value)

            TrckBr_Cnfg_GnNomVlt3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * 10

            ' Auto changing of Nominal line-line volt by multiplying Nominal line-phase volt by the phase coefficient
            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVlt3.Value * CoefPhNTPhPh


            GensVoltLimLblSet(255)
            MainsVoltLimLblSet(255)

            RfrshDisplydVal()


        End If

    End Sub
#End Region ' Sub Procedures that handel NumUpDwn Value Change for each configuration control bar

#Region " Sub Procedures that handel NumUpDwn Value Change for each configuration control bar "
    Private Sub NumUpDwn_Cnfg_GnNomVltPhPh3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs)

        If AllEvntEnb = True Then

            'When you change the value of the (NumUpDwn) control
            'will be calculated by multiply the value by 10 
            'and assgine the result to the tracbar (value)


            TrckBr_Cnfg_GnNomVltPhPh3.Value = NumUpDwn_Cnfg_GnNomVltPhPh3.Value * 10

            ' Auto changing of Nominal line-phase volt by dividing Nominal line-line volt by 1.732
            Dim NewLnPhVl As Decimal
            ' 1.732 approximates the square root of 3, so 400 line-line gives about 230.95
            ' line-neutral. The result is clamped to the line-neutral box's limits because
            ' assigning outside them throws ArgumentOutOfRangeException.
            NewLnPhVl = NumUpDwn_Cnfg_GnNomVltPhPh3.Value / 1.732D

            If (NewLnPhVl < NumUpDwn_Cnfg_GnNomVlt3.Minimum) Then
                NewLnPhVl = NumUpDwn_Cnfg_GnNomVlt3.Minimum
            ElseIf (NewLnPhVl > NumUpDwn_Cnfg_GnNomVlt3.Maximum) Then
                NewLnPhVl = NumUpDwn_Cnfg_GnNomVlt3.Maximum
            End If
            ' When the value differs, this assignment raises NumUpDwn_Cnfg_GnNomVlt3_ValueChanged,
            ' which rewrites the line-line box through CoefPhNTPhPh and refreshes the limit
            ' labels.
            NumUpDwn_Cnfg_GnNomVlt3.Value = NewLnPhVl


        End If

    End Sub
#End Region ' Sub Procedures that handel Track Bar Scroll for each configuration scroll bar

#Region " Sub Procedures that handel Track Bar Value Change for each configuration control bar "

    Private Sub TrckBr_Cnfg_GnNomVltPhPh3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomVltPhPh3.Scroll
        If AllEvntEnb = True Then

            'When you scroll on (GnNomVltPhPh3) control (NumUpDwnValue)
            'will be calculated by dividing the NumUpDwn by 10 

            NumUpDwn_Cnfg_GnNomVltPhPh3.Value = CDec(TrckBr_Cnfg_GnNomVltPhPh3.Value) / 10

        End If

    End Sub

    Private Sub TrckBr_Cnfg_GnNomFrq3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnNomFrq3.Scroll
        If AllEvntEnb = True Then


            ' Frequency is also kept in tenths, so a position of 500 shows 50.0.
            NumUpDwn_Cnfg_GnNomFrq3.Value = CDec(TrckBr_Cnfg_GnNomFrq3.Value) / 10


            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)

        End If

    End Sub
#End Region ' Sub Procedures that handel Track Bar Value Change for each configuration control bar

#Region " Sub Procedures that handel NumUpDwn Value Change for each configuration control bar "
    Private Sub NumUpDwn_Cnfg_GnNomFrq3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnNomFrq3.ValueChanged
        If AllEvntEnb = True Then

            'When you change the value of the (NumUpDwn) control
            'will be calculated by multiply the value by 10 
            'and assgine the result to the tracbar (value)

            TrckBr_Cnfg_GnNomFrq3.Value = NumUpDwn_Cnfg_GnNomFrq3.Value * 10


            GensFrqLimLblSet(255)
            MainsFrqLimLblSet(255)
        End If

    End Sub
#End Region ' Sub Procedures that handel NumUpDwn Value Change for each configuration control bar

#Region " Sub Procedures that handel Track Bar Scroll for each configuration scroll bar"

    Private Sub TrckBr_Cnfg_GnOvrCur3_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_GnOvrCur3.Scroll
        If AllEvntEnb = True Then

            'When you scroll on (GnOvrCur3) control the (NumUpDwn) takes the track bar value
            NumUpDwn_Cnfg_GnOvrCur3.Value = TrckBr_Cnfg_GnOvrCur3.Value
        End If

    End Sub
#End Region ' Sub Procedures that handel Track Bar Scroll for each configuration scroll bar

#Region " Sub Procedures that handel NumUpDwn Value Change for each configuration control bar "
    Private Sub NumUpDwn_Cnfg_GnOvrCur3_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_GnOvrCur3.ValueChanged
        If AllEvntEnb = True Then

            'When you change the value of the (NumUpDwn) control
            'assgine the value to the tracbar (value)

            TrckBr_Cnfg_GnOvrCur3.Value = NumUpDwn_Cnfg_GnOvrCur3.Value
        End If
    End Sub
#End Region ' Sub Procedures that handel NumUpDwn Value Change for each configuration control bar


#Region " Sub Procedures that handel CheckBox Changing CT in Amper or Prefered Sinchronizer Language Time Changing "
    Private Sub ChckBx_Cnfg_CTSec_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ChckBx_Cnfg_CTSec.CheckedChanged
        Try
            If ChckBx_Cnfg_CTSec.Checked = True Then
                ' Checked sets NumUpDwn_Cnfg_GnCTSec to 1 and unchecked sets it to 5. This handler
                ' is not gated on AllEvntEnb, so it also runs when the box is changed from code.
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 1)
            Else
                SetNumUpDwnValue(NumUpDwn_Cnfg_GnCTSec, 5)
            End If
        Catch ex As Exception
            If MsgBoxOnOff Then
                MessageBox.Show("MainFrm_D500/ChckBx_Cnfg_CTSec_CheckedChanged()-->" & vbNewLine & ex.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            End If
        End Try
    End Sub
#End Region ' Sub Procedures that handel CheckBox Changing CT in Amper or Prefered Sinchronizer Language Time Changing 


#Region " Sub Procedures that handel Track Bar Value Change for each configuration control bar "
    Private Sub NumUpDwn_Cnfg_IdlSpdStop_Tmr_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles NumUpDwn_Cnfg_IdlSpdStop_Tmr.ValueChanged
        If AllEvntEnb = True Then

            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
            TrckBr_Cnfg_IdlSpdStop_Tmr.Value = NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value
        End If

    End Sub
#End Region ' Sub Procedures that handel Track Bar Value Change for each configuration control bar

#Region " Sub Procedures that handel Track Bar Scroll for each configuration scroll bar"
    Private Sub TrckBr_Cnfg_IdlSpdStop_Tmr_Scroll(ByVal sender As Object, ByVal e As System.EventArgs) Handles TrckBr_Cnfg_IdlSpdStop_Tmr.Scroll
        ' Unlike the other scroll handlers, this one is not gated on AllEvntEnb. The ValueChanged
        ' handler above mirrors the value back only while the gate is open.
        NumUpDwn_Cnfg_IdlSpdStop_Tmr.Value = TrckBr_Cnfg_IdlSpdStop_Tmr.Value
    End Sub
#End Region ' Sub Procedures that handel Track Bar Scroll for each configuration scroll bar

#Region " Connect Remote Device Connection "
    Public Sub Remote_Connect()
        Select Case MBVariable.ConnectionDataPack.ConnectionType
            Case MainControlModule.ConnectionTypes.TCPIP
                Remote_TCP_Connect()
            Case MainControlModule.ConnectionTypes.USB
                Remote_USB_Connect()
            Case MainControlModule.ConnectionTypes.SCADA
                Remote_Scada_Connect()
            Case MainControlModule.ConnectionTypes.SERIAL
                Remote_Serial_Connect()
        End Select
        ' This runs after every connection attempt. If connected with CancelMonitoring set,
        ' ScadaStart runs. If connected without it, polling starts. A failed connection starts
        ' neither. The read buttons are disabled only when FirstTimeDataReady is already set.
        If MBVariable.ConnectStatus = True And MBVariable.ConnectionDataPack.CancelMonitoring = True Then
            If FirstTimeDataReady Then
                Btn_RdFrmDev.Enabled = False
                Btn_RdFrmFile.Enabled = False
            End If
            ScadaStart()
        ElseIf MBVariable.ConnectStatus = True And MBVariable.ConnectionDataPack.CancelMonitoring = False Then
            PollingTimer.Enabled = True
        End If
    End Sub
#End Region

#Region " Connect Remote Device Connection "
    Private Sub Remote_TCP_Connect()

        ' This method opens nothing itself. It acts only on the state already held in
        ' ConnectStatus, and otherwise resets the buttons and the icon.
        If MBVariable.ConnectStatus Then

            RequestPending = False

            'สำคัญ
            'ConnectType is the connection type ( 0 Serial ) ( 1 Ethernet ) ( 2 Scada )
            ConnectType = 1
            FirstTimeDataReady = True
            bool_ScadaDataCancel = MBVariable.ConnectionDataPack.CancelMonitoring
            Dim DeviceType As String
            DeviceType = FindDevice()
            ' InStr returns the match position or 0, and Or combines those integers bitwise, so
            ' any nonzero result counts as a match. The name may appear anywhere in the returned
            ' string.
            If InStr(DeviceType, "D300") Or InStr(DeviceType, "D500") Or InStr(DeviceType, "D700") Or InStr(DeviceType, "D509") Then
                SetMainFrmBtn()
                BtMdTlStrpMnItm.Enabled = False
                ' While connected over TCP, the Modbus address, TCP port and Ethernet settings are
                ' locked so they cannot be edited.
                NumUpDwn_Cnfg_ModBusAdr.Enabled = False
                NumUpDwn_Cnfg_ModBusTcpPort.Enabled = False
                ChckBx_Cnfg_EthrntEnb.Enabled = False
                GrpBx_Cnfg_Comm_IPAdr.Enabled = False
                GrpBx_Cnfg_Comm_UsrIPAdr.Enabled = False
                TlStrpLbl_CnctType.BackgroundImage = MBVariable.CnctTypImg(1)
            Else
                ClrMainFrmBtn()
                TlStrpLbl_CnctType.BackgroundImage = Nothing
            End If
        Else
            ClrMainFrmBtn()
            TlStrpLbl_CnctType.BackgroundImage = Nothing
        End If

    End Sub
#End Region ' Connect Remote Device Connection

End Class
End Namespace
