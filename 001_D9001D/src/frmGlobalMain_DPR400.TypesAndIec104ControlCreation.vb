Namespace D9001D
Partial Public Class frmGlobalMain_DPR400
    Inherits System.Windows.Forms.Form

#Region "Variable Declaration"


#Region "Classes And Enums Declaration"
    ''' <summary>
    ''' Creates a class to save Jobs in a queue to do.
    ''' </summary>
    Private Class JobToDo
        Public ID As Integer
        Public RunCount As Integer
        Public RunAlways As Boolean
        Public RemoveFlag As Boolean

    End Class

    ''' <summary>
    ''' The Jobs that can be saved in the queue.
    ''' </summary>
    Private Enum Jobs As Integer
        ''' <summary>
        ''' Values are explicit, so a new job needs an integer not yet used here. 5 is currently
        ''' free.
        ''' </summary>
        ReadScadaValues = 1
        ReadScopeAndTHD = 2
        ReadEvents = 3
        ReadIONamesUpdate = 4

        WriteEvent = 6
    End Enum

    ''' <summary>
    ''' Controls the Events Form Colors (LEDS)
    ''' </summary>
    Private Enum EventLeds As Integer
        Input = 0
        Output = 1
        Led = 2
        Alarm = 3
    End Enum

    ''' <summary>
    ''' Controls the Buttons State
    ''' </summary>
    Private Enum ReadWriteButtonsState As Integer
        ReadAvaible = 0

        WriteAvaible = 1
        JustRead = 2
        JustWrite = 3
        AllAvaible = 4
        AllDisable = 5
    End Enum

#Region "PME_Calculations Class"
    Public Structure Calculations
        Public Tavr_RMS As Single
        Public Fmin_RMS As Single
        Public Fmax_RMS As Single
        Public Tmin_RMS As Single
        Public Tmax_RMS As Single
        Public V_R_Mean As Single
        Public V_S_Mean As Single
        Public V_T_Mean As Single
        Public I_R_Mean As Single
        Public I_S_Mean As Single
        Public I_T_Mean As Single
        Public P_R_Mean As Single
        Public P_S_Mean As Single
        Public P_T_Mean As Single
        Public P_Mean As Single
        Public Q_R_Mean As Single
        Public Q_S_Mean As Single
        Public Q_T_Mean As Single
        Public Q_Mean As Single
        Public S_R_Mean As Single
        Public S_S_Mean As Single
        Public S_T_Mean As Single
        Public S_Mean As Single
        'ADC RMS values
        Public V_R_rms As UInteger
        Public V_S_rms As UInteger
        Public V_T_rms As UInteger
        Public V_RS_rms As UInteger
        Public V_ST_rms As UInteger
        Public V_TR_rms As UInteger
        Public I_R_rms As UInteger
        Public I_S_rms As UInteger
        Public I_T_rms As UInteger
        Public I_NM_rms As UInteger

        Public P_R As Integer
        Public P_S As Integer
        Public P_T As Integer
        Public MainTotalP As UInteger
        Public Q_R As UInteger
        Public Q_S As UInteger
        Public Q_T As UInteger
        Public MainTotalQ As UInteger
        Public S_R As UInteger
        Public S_S As UInteger
        Public S_T As UInteger
        Public MainTotalS As UInteger
        Public CosR As Short
        Public CosS As Short
        Public CosT As Short
        Public MainTotalCos As Short
        Public MainFreq As UShort
        Public Is_R_rms As UInteger
        Public Is_S_rms As UInteger
        Public Is_T_rms As UInteger
        Public Is_NM_rms As UInteger
        Public T_32 As UInteger
        Public ZSQ_I As UInteger
        Public ZSQ_V As UInteger
        Public PSQ_I As UInteger
        Public PSQ_V As UInteger
        Public NSQ_I As UInteger
        Public NSQ_V As UInteger

    End Structure
#End Region

#End Region

#End Region

    Private Structure EventLog
        ''' <summary>
        ''' Held as a 32 bit unsigned count. Any conversion to a date happens elsewhere.
        ''' </summary>
        Public RecordTime As UInt32


        Public Evnt As Byte
        Public Arg As Byte
        Public InputStates() As Byte
        'Outputal statusok
        Public OutStates() As Byte
        'LED allapotok
        Public Led() As Byte

        'Matrix State
        Public Matrix() As Byte
        Public Out_Flgs() As Byte

        Public Protect_Flgs() As Byte


        Public AlarmBits As UInt32
        ''' <summary>
        ''' Stored as both a 32 bit value and a 4 byte array. Nothing here keeps the two in step.
        ''' </summary>
        Public alarm_bits() As Byte

        Public R_VR As UInt16
        Public R_VS As UInt16
        Public R_VT As UInt16
        Public R_IR As UInt16
        Public R_IS As UInt16
        Public R_IT As UInt16
        Public R_IN As UInt16
        Public R_INs As UInt16
        Public R_IRs As UInt16
        Public R_ISs As UInt16
        Public R_ITs As UInt16
        Public R_V2 As UInt16
        Public R_I2 As UInt16
        ''' <summary>
        ''' R_T32Q and the power and cos fields are signed 16 bit, while the voltage, current and
        ''' frequency fields are unsigned.
        ''' </summary>
        Public R_T32Q As Int16
        Public R_V1 As UInt16
        Public R_I1 As UInt16
        Public R_URS As UInt16
        Public R_UST As UInt16
        Public R_UTR As UInt16
        Public R_PR As Int16
        Public R_PS As Int16
        Public R_PT As Int16
        Public R_TOTP As Int16
        Public R_QR As Int16
        Public R_QS As Int16
        Public R_QT As Int16
        Public R_TOTQ As Int16
        Public R_SR As Int16
        Public R_SS As Int16
        Public R_ST As Int16
        Public R_TOTS As Int16
        Public R_COSR As Int16
        Public R_COSS As Int16
        Public R_COST As Int16
        Public R_COS As Int16
        Public R_FRQ As UInt16

        ''' <summary>
        ''' Could be A21 or A7
        ''' </summary>
        Public Arq2 As Byte

        ''' <summary>
        ''' Reserved 3 Byte
        ''' </summary>
        Public R_Reserved() As Byte

        ''' <summary>
        ''' A single byte. Which bytes it covers is not fixed in this structure.
        ''' </summary>
        Public R_CRC As Byte

        Public Sub New(ByVal InitState As Integer)
            ' Each ReDim bound is the top index, so the arrays hold 4 bytes for inputs, outputs,
            ' alarm bits, LEDs and protection flags, 16 for Matrix, 8 for Out_Flgs and 3 for
            ' R_Reserved. A Structure cannot have a parameterless constructor, so this overload
            ' exists to allocate them. An EventLog declared without New leaves every array
            ' Nothing.
            ReDim InputStates(3), OutStates(3), alarm_bits(3), R_Reserved(2), Led(3), Matrix(15), Out_Flgs(7), Protect_Flgs(3)
        End Sub

    End Structure

#Region "Counters Class"
    Private Class Counters
        Public Event_Recrd_Upld_Crcl As Integer
        Public Measurement_Upld_Crcl As Long
        Public LCD_Cnt As Integer
        ''' <summary>
        ''' INT 1 Energy Cnt kWH Import in kWAtoring
        ''' </summary>
        Public kWh1_Import As UInteger

        ''' <summary>
        ''' INT 2 Energy Cnt kWH Export in kWAtoring
        ''' </summary>
        Public kWh1_Export As UInteger

        ''' <summary>
        ''' INT 3 Energy Cnt kVarH Inductive in kVarAtoring
        ''' </summary>
        Public kVArh1_Inductive As UInteger

        ''' <summary>
        ''' INT 4 Energy Cnt kVarH Capacitive in kVarAtoring
        ''' </summary>
        Public kVArh1_Capacitive As UInteger

        ''' <summary>
        ''' INT 5 Circuit Breaker Operation Counter
        ''' </summary>
        Public CB_Counter As UInteger

        ''' <summary>
        ''' INT 6 Mains Operation Hours in [s]
        ''' </summary>
        Public Hours_Mains As UInteger


        ''' <summary>
        ''' INT 7 Energy Cnt kWH Import in kWAtoring
        ''' </summary>
        Public kWh2_Import As UInteger

        ''' <summary>
        ''' INT 8 Energy Cnt kWH Export in kWAtoring
        ''' </summary>
        Public kWh2_Export As UInteger

        ''' <summary>
        ''' INT 9 Energy Cnt kVarH Inductive in kVarAtoring
        ''' </summary>
        Public kVArh2_Inductiv As UInteger

        ''' <summary>
        ''' INT 10 Energy Cnt kVarH Capacitive in kVarAtoring
        ''' </summary>
        Public kVArh2_Capacitive As UInteger

        ''' <summary>
        ''' INT 11 Genset Operation Hours in [s]
        ''' </summary>
        Public Hours_Genset As UInteger

        ''' <summary>
        ''' INT 12 Fan Operation Hours in [s]
        ''' </summary>
        Public Hours_Fan As UInteger

        ''' <summary>
        ''' INT 13 Tariff 1 kWh Counter in kWAtoring
        ''' </summary>
        Public T1_kWh As UInteger

        ''' <summary>
        ''' INT 14 Tariff 2 kWh Counter in kWAtoring
        ''' </summary>
        Public T2_kWh As UInteger

        ''' <summary>
        ''' INT 15 Tariff 3 kWh Counter in kWAtoring
        ''' </summary>
        Public T3_kWh As UInteger

        ''' <summary>
        ''' INT 16 Tariff 4 kWh Counter in kWAtoring
        ''' </summary>
        Public T4_kWh As UInteger

        ''' <summary>
        ''' INT 17 Tariff 5 kWh Counter in kWAtoring
        ''' </summary>
        Public T5_kWh As UInteger

        ''' <summary>
        ''' INT 18 Tariff 6 kWh Counter in kWAtoring
        ''' </summary>
        Public T6_kWh As UInteger

        ''' <summary>
        ''' INT 19 Tariff 7 kWh Counter in kWAtoring
        ''' </summary>
        Public T7_kWh As UInteger

        ''' <summary>
        ''' INT 20 Tariff 8 kWh Counter in kWAtoring
        ''' </summary>
        Public T8_kWh As UInteger

        ''' <summary>
        ''' INT 21 Daily Active Energy in kWAtoring
        ''' </summary>
        Public Daily_kWh As UInteger

        ''' <summary>
        ''' INT 22 Daily Inductive Energy kVarAtoring
        ''' </summary>
        Public Daily_kVArhI As UInteger

        ''' <summary>
        ''' INT 23 Daily Capacitive Energy kVarAtoring
        ''' </summary>
        Public Daily_kVArhC As UInteger

        ''' <summary>
        ''' INT 24 Reset CB Service Counter
        ''' </summary>
        Public Reset_CB_Service_Cnt As UInteger

        ''' <summary>
        ''' INT 25 CB Service Counter Alarm
        ''' </summary>
        Public CB_Service_Alarm As UInteger

        ''' <summary>
        ''' INT 26,27 Input Counter Alarm
        ''' </summary>
        Public InputCounters(1) As UInteger

        'Demand values
        Public Demand_I As UInteger
        ''' <summary>
        ''' Each Counters value is a 32 bit unsigned field, so a counter cannot hold a value above
        ''' 4294967295.
        ''' </summary>
        Public Demand_I2 As UInteger
        Public Demand_I3 As UInteger
        Public Demand_Io As UInteger
        Public Demand_kW As UInteger
        Public Demand_kVAr As UInteger

        'measured values Minimums
        Public Min_V1 As UInteger
        Public Min_V2 As UInteger
        Public Min_V3 As UInteger
        Public Min_U12 As UInteger
        Public Min_U23 As UInteger
        Public Min_U32 As UInteger
        Public Min_I1 As UInteger
        Public Min_I2 As UInteger
        Public Min_I3 As UInteger
        Public Min_Io As UInteger
        Public Min_Frq As UInteger
        Public Min_kW_Im As UInteger
        Public Min_kW_Ex As UInteger
        Public Min_kVAr_Ind As UInteger
        Public Min_kVAr_Cap As UInteger

        'measured values Maximums
        Public Max_V1 As UInteger
        Public Max_V2 As UInteger
        Public Max_V3 As UInteger
        Public Max_U12 As UInteger
        Public Max_U23 As UInteger
        Public Max_U32 As UInteger
        Public Max_I1 As UInteger
        Public Max_I2 As UInteger
        Public Max_I3 As UInteger
        Public Max_Io As UInteger
        Public Max_Frq As UInteger
        Public Max_kW_Im As UInteger
        Public Max_kW_Ex As UInteger
        Public Max_kVAr_Ind As UInteger
        Public Max_kVAr_Cap As UInteger
    End Class
#End Region


#Region "Drawing Functions"

    ''' <summary>
    ''' Builds a header box, then one box per entry of arrIEC104CommandRows on TabPg_Command. Both
    ''' arrays must be filled first, and arrIEC104CommandCols needs at least three entries. Any
    ''' exception ends the build silently, and controls added before it stay on the tab.
    ''' </summary>
    Private Sub createIEC104CommandControls()
        Try
            Dim objGrpBox As GroupBox
            Dim po_Header As Point = New Point()
            Dim po_Row As Point = New Point()
            po_Row.X = 20
            po_Row.Y = 15
            po_Header.X = 85
            po_Header.Y = 15

            ' Added before either array is read, so a Nothing array still leaves this empty header
            ' box on the tab.
            objGrpBox = createGroupBox("grpBoxCommandHeader", 400, 40, po_Row)
            TabPg_Command.Controls.Add(objGrpBox)

            'Write Header for ComboBoxes
            For iCol As Integer = 0 To arrIEC104CommandCols.Length - 1
                ' The text is also part of the control name, so two equal column texts give two
                ' labels with the same Name.
                Dim Label As Label = createLabel("lblCommandHeader" & arrIEC104CommandCols(iCol), _
                                                arrIEC104CommandCols(iCol), 65, po_Header)
                objGrpBox.Controls.Add(Label)
                ' Header columns start at 85 + 66n, giving 85, 151 and 217. A 65 wide label leaves
                ' a 1 pixel gap.
                po_Header.X = po_Header.X + 66
            Next

            'Write Row Title and Combobos
            For iRow As Integer = 0 To arrIEC104CommandRows.Length - 1
                ' Incremented before the first row, so rows start at Y = 55, just under the 40
                ' high header box at 15, then 95, 135 and so on. The boxes touch with no gap.
                po_Row.Y = po_Row.Y + 40
                objGrpBox = createGroupBox("grpBoxCommandRow" & iRow.ToString(), 400, 40, po_Row)
                TabPg_Command.Controls.Add(objGrpBox)

                ' Point is a value type, and each control took its own copy as Location. Reusing
                ' and resetting po_Header does not move controls already placed.
                po_Header.X = 20
                po_Header.Y = 15
                Dim Label As Label = createLabel("lblCommandRowHeader" & arrIEC104CommandRows(iRow), _
                                                arrIEC104CommandRows(iRow), 65, po_Header)
                objGrpBox.Controls.Add(Label)
                ' The row label sits at 20. The three inputs then land at X = 86, 152 and 218, and
                ' the last one ends at 278, inside the 400 wide box.
                po_Header.X = po_Header.X + 66
                ' Control names follow "numUpDwnCommand" & column text & "Row" & row index. For
                ' example, column "A" in row 2 gives "numUpDwnCommandARow2". Any code that looks
                ' controls up by name must build the same string.
                objGrpBox.Controls.Add(createRowNumericUpDown("numUpDwnCommand" & arrIEC104CommandCols(0) & _
                                                                "Row" & iRow.ToString(), 0, 255, _
                                                                po_Header))
                po_Header.X = po_Header.X + 66
                objGrpBox.Controls.Add(createRowNumericUpDown("numUpDwnCommand" & arrIEC104CommandCols(1) & _
                                                                "Row" & iRow.ToString(), 0, 255, _
                                                                po_Header))
                po_Header.X = po_Header.X + 66
                ' Index 0 is "Disable" and 1 is "Enable", so SelectedIndex maps directly to 0 and
                ' 1. Each row gets a new list. Combos on one form bound to the same list instance
                ' share a position through the BindingContext and would change together.
                objGrpBox.Controls.Add(createRowComboBox("cmbBxCommand" & arrIEC104CommandCols(2) & _
                                                                "Row" & iRow.ToString(), _
                                                                New List(Of String) From {"Disable", "Enable"}, _
                                                                po_Header))
            Next


        Catch ex As Exception
            ' The condition is constant, so this message never shows and the exception is
            ' discarded.
            If False Then MsgBox("frmGlobalMain_OG0201/createIEC104CommandControls() : ---> " & vbCrLf & _
                                 "Register: " & MBRegisterDataVar & vbCrLf & _
                                 ex.Message, MsgBoxStyle.Critical, MsgBxPrgTitleStr)
        End Try

    End Sub


    ''' <summary>
    ''' Creates a GroupBox object from the Given data
    ''' </summary>
    ''' <param name="name">The Control Name</param>
    ''' <param name="point">The location in the Tabpage</param>
    Private Function createGroupBox(ByVal name As String, _
                                    ByVal width As Integer, _
                                    ByVal height As Integer, _
                                    ByVal point As System.Drawing.Point) As GroupBox
        Dim grpBox As New GroupBox()
        grpBox.Name = name
        grpBox.Width = width
        grpBox.Height = height
        grpBox.Location = point

        Return grpBox
    End Function

    ''' <summary>
    ''' Creates a Lable object from the Given data
    ''' </summary>
    ''' <param name="name">The Control Name</param>
    ''' <param name="text">The shown text of the Label</param>
    ''' <param name="width">Useful to center texts.</param>
    ''' <param name="point">The location in the Tabpage</param>
    Private Function createLabel(ByVal name As String, _
                                ByVal text As String, _
                                ByVal width As Integer, _
                                ByVal point As System.Drawing.Point) As Label
        Dim Label As New Label
        Label.Name = name
        Label.Text = text
        ' Each label gets its own bold Font built from the default control font.
        Label.Font = New System.Drawing.Font(System.Windows.Forms.Control.DefaultFont, FontStyle.Bold)
        Label.Width = width
        Label.Location = point
        Return Label
    End Function

    ''' <summary>
    ''' Creates a NumericUpDown object from the Given data
    ''' </summary>
    ''' <param name="name">The Control Name</param>
    ''' <param name="minVal">The min postive value of the control.</param>
    ''' <param name="maxVal">The max value of the control.</param>
    ''' <param name="point">The location in the Tabpage</param>
    Private Function createRowNumericUpDown(ByVal name As String, _
                                        ByVal minVal As Integer, _
                                        ByVal maxVal As Integer, _
                                        ByVal point As System.Drawing.Point) As NumericUpDown
        Dim numUpDwn As New NumericUpDown
        numUpDwn.Name = name
        ' 60 wide inside a 66 pixel column step leaves a 6 pixel gap to the next control.
        numUpDwn.Width = 60
        ' Minimum is set before Maximum. If Minimum is raised above the current Maximum, the
        ' control lifts Maximum to match, and the following line then sets the real value. Value
        ' starts at 0, which stays inside 0..255.
        numUpDwn.Minimum = minVal
        numUpDwn.Maximum = maxVal
        numUpDwn.Location = point
        Return numUpDwn
    End Function

    ''' <summary>
    ''' Creates a ComboBox object from the Given data
    ''' </summary>
    ''' <param name="name">The Control Name</param>
    ''' <param name="collection">The values available to choose in the comobo</param>
    ''' <param name="point">The location in the Tabpage</param>
    Private Function createRowComboBox(ByVal name As String, _
                                        ByVal collection As List(Of String), _
                                        ByVal point As System.Drawing.Point) As ComboBox
        Dim comboBox As New ComboBox
        comboBox.Name = name
        comboBox.Width = 60
        ' Items come only from the bound list. Changing the list afterwards does not refresh the
        ' combo.
        comboBox.DataSource = collection
        comboBox.Location = point
        Return comboBox
    End Function

#End Region

End Class
End Namespace
