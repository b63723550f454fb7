' Implements a user control that edits one input's settings with combo boxes and converts them to
' and from a single 16-bit parameter word. Reading ReadParamterConfigValue runs
' PrepareParameterValue, which clamps each combo index and packs it with MaskParameter. Writing it
' runs SetParemeterValue, which unpacks the fields with Get_MaskedParameter and selects the
' matching combo items. The function combo is filled from InputFunctions, and its selection
' decides whether the masked text box, read and written as a 22-character array through
' GetUserString, is editable.
Imports System.ComponentModel
Public Class DK_InputControllerD650

    Private _InputStringsCharLength As Integer = 22
    Private _InputStringsCount As Integer = 8
    ''' <summary>
    ''' Field initializers run in order, so this is 8 * 22 - 1 = 175, the last index of a buffer
    ''' holding eight 22-character strings.
    ''' </summary>
    Private _InputeStringsBufferLength As Integer = _InputStringsCount * _InputStringsCharLength - 1
    Private _InputStrings(_InputStringsCount) As String
    ''' <summary>
    ''' 128 slots, matching the 7-bit function field that holds indexes 0 to 127.
    ''' </summary>
    Private _InputFunctionsList(127) As String
    Private _ParameterValue As UInt16
    ''' <summary>
    ''' Scratch copies of the clamped combo indexes, filled by PrepareParameterValue just before
    ''' packing.
    ''' </summary>
    Private _InputDelay, _ContactType, _Sampling, _AlarmType, _Latching, _Switch, _InputFunction As UInt16
    Private _InputNoAsString As String = ""

    Public Sub New()
        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        Cmb_Alarm.SelectedIndex = 0
        ' Starts each option combo on its first item, so packing without user input puts zero in
        ' those fields; the function combo stays unselected and is packed as 0 by the range check.
        Cmb_Contact.SelectedIndex = 0
        Cmb_InputDelay.SelectedIndex = 0
      
        Cmb_InputDelay.SelectedIndex = 0
        Cmb_Latching.SelectedIndex = 0
        Cmb_Sampling.SelectedIndex = 0
        Cmb_SwitchType.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Returns the raw selected index, which is -1 when nothing is selected; the setter ignores
    ''' assignments.
    ''' </summary>
    Public Property getInputFunction As Integer
        Get
            Dim idx As Integer = -1

            idx = Cmb_Functions.SelectedIndex

            Return idx
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    Public Property getInputFunctionText As String
        Get
            Dim idx As String = ""

            idx = Cmb_Functions.Text

            Return idx
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property IsInputStringSelected As Integer
        'Read:     return the actual selected function index
        'Write:   Nothing to do here

        Get
            Dim idx As Integer = -1

            ' Only indexes 0 through 6 are reported; no selection or any later entry gives -1.
            If (Cmb_Functions.SelectedIndex > -1 And Cmb_Functions.SelectedIndex < 7) Then
                idx = Cmb_Functions.SelectedIndex
            End If

            Return idx

        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Reading repacks the word from the current combo selections, so it reflects the UI rather
    ''' than the last value written. Writing selects items from the word's fields, and the ComboBox
    ''' rejects a function index beyond its loaded items, so InputFunctions should be assigned
    ''' first.
    ''' </summary>
    Public Property ReadParamterConfigValue As UInt16
        Get

            PrepareParameterValue()
            Return _ParameterValue
        End Get
        Set(ByVal value As UInt16)
            _ParameterValue = value
            SetParemeterValue()

        End Set
    End Property


    Public Property getSelectedInputFunctionText As String

        'Return the selected function from the Input Function Combobox
        Get
            Return Cmb_Functions.Text
        End Get

        'Nothing to do here
        Set(ByVal value As String)

        End Set
    End Property

    Public Property InputFunctions As String()

        'Get is not used
        Get
            Return _InputFunctionsList
        End Get

        Set(ByVal value As String())
            ' Clearing first leaves every slot after the copied entries as Nothing, which is where
            ' UpdateInputFunctionList stops.
            Array.Clear(_InputFunctionsList, 0, _InputFunctionsList.Length)
            Array.Copy(value, _InputFunctionsList, value.Length)
            UpdateInputFunctionList()
        End Set
    End Property

    Public Property SetInputNo As String

        'Get is not used
        Get
            Return _InputNoAsString
        End Get

        Set(ByVal value As String)
            _InputNoAsString = value
            UpdateInputNoLabel()
        End Set
    End Property

    Public Property GetUserString As Char()


        Get
            Dim CompText As String
            Dim Parameter(21) As Char

            ' Starts from 22 spaces and overlays the text box characters, so "AB" comes back as A,
            ' B and 20 spaces.
            CompText = "                      "
            Parameter = CompText.ToCharArray

            If Msk_String.Text <> "" Then
                Dim StrArray As Char()

                StrArray = Msk_String.Text.ToCharArray

                For i As Integer = 0 To (StrArray.Length - 1)
                    Parameter(i) = StrArray(i)
                Next

            End If

            Return Parameter
        End Get
        Set(ByVal value() As Char)

            ' Nothing leaves the text box unchanged; otherwise the characters are joined in order
            ' into one string.
            If value IsNot Nothing Then
                Dim Parameter As String
                Parameter = ""
                For i As Integer = 0 To (value.Length - 1)
                    Parameter = Parameter & value(i)
                Next
                Msk_String.Text = Parameter
            End If

        End Set
    End Property

    ''' <summary>
    ''' Copies the received buffer, then writes the selected function's item text into its 22-byte
    ''' slot starting at 22 * index, so index 2 fills bytes 44 through 65. Each character becomes
    ''' one byte taken from its code, and the item text needs at least 22 characters.
    ''' </summary>
    Private Function Get_UserStrings(ByRef ReceivedArray() As Byte) As Byte()
        Dim CompArray(ReceivedArray.Length - 1) As Byte
        Dim StrArray(_InputStringsCharLength - 1) As Char
        Dim idx As Integer

        If Cmb_Functions.SelectedIndex < _InputStringsCount Then
            idx = Cmb_Functions.SelectedIndex

            '----------------------------------------------------------------------
            'Renew Selected item on _inputStrings
            '----------------------------------------------------------------------

            _InputStrings(idx) = CStr(Cmb_Functions.Items(idx))
        End If


        '----------------------------------------------------------------------------
        'Create Byte Array
        '----------------------------------------------------------------------------
        Array.Copy(ReceivedArray, CompArray, ReceivedArray.Length)

        StrArray = _InputStrings(idx).ToCharArray

        For j As Integer = 0 To (_InputStringsCharLength - 1)
            CompArray(((_InputStringsCharLength * idx)) + j) = AscW(StrArray(j))
        Next

        Return CompArray

    End Function

    Private Sub UpdateInputFunctionList()
        Cmb_Functions.Items.Clear()

        For i As Integer = 0 To (_InputFunctionsList.Length - 1)

            ' Stops at the first empty slot, so entries after a gap never reach the combo.
            If _InputFunctionsList(i) Is Nothing Then
                Exit For
            End If
            Cmb_Functions.Items.Add(_InputFunctionsList(i))

        Next
    End Sub


    Private Sub PrepareParameterValue()

        ' Any index outside its field's range, including -1 for no selection, is packed as 0.
        If Cmb_InputDelay.SelectedIndex < 0 Or Cmb_InputDelay.SelectedIndex > 7 Then
            _InputDelay = 0
        Else
            _InputDelay = Cmb_InputDelay.SelectedIndex
        End If

        If Cmb_Contact.SelectedIndex < 0 Or Cmb_Contact.SelectedIndex > 1 Then
            _ContactType = 0
        Else
            _ContactType = Cmb_Contact.SelectedIndex
        End If

        If Cmb_Sampling.SelectedIndex < 0 Or Cmb_Sampling.SelectedIndex > 3 Then
            _Sampling = 0
        Else
            _Sampling = Cmb_Sampling.SelectedIndex
        End If

        If Cmb_Alarm.SelectedIndex < 0 Or Cmb_Alarm.SelectedIndex > 3 Then
            _AlarmType = 0
        Else
            _AlarmType = Cmb_Alarm.SelectedIndex
        End If

        If Cmb_Latching.SelectedIndex < 0 Or Cmb_Latching.SelectedIndex > 1 Then
            _Latching = 0
        Else
            _Latching = Cmb_Latching.SelectedIndex
        End If


        If Cmb_SwitchType.SelectedIndex < 0 Or Cmb_SwitchType.SelectedIndex > 1 Then
            _Switch = 0
        Else
            _Switch = Cmb_SwitchType.SelectedIndex
        End If

        If Cmb_Functions.SelectedIndex < 0 Or Cmb_Functions.SelectedIndex > 127 Then
            _InputFunction = 0
        Else
            _InputFunction = Cmb_Functions.SelectedIndex
        End If

        _ParameterValue = 0
        ' Fields run from the top bit down: delay in bits 14-15, switch 13, contact 12, sampling
        ' 10-11, alarm 8-9, latching 7 and function 0-6. For example, delay 1, switch 1, contact
        ' 0, sampling 2, alarm 1, latching 1 and function 5 give 0x4000 + 0x2000 + 0x0800 + 0x0100
        ' + 0x0080 + 0x0005 = 0x6985.
        _ParameterValue = _ParameterValue Or MaskParameter(_InputDelay, 14, 2)   '2 Bits
        _ParameterValue = _ParameterValue Or MaskParameter(_Switch, 13, 1)     '1 Bit
        _ParameterValue = _ParameterValue Or MaskParameter(_ContactType, 12, 1)      '1 Bit
        _ParameterValue = _ParameterValue Or MaskParameter(_Sampling, 10, 2)     '2 Bits
        _ParameterValue = _ParameterValue Or MaskParameter(_AlarmType, 8, 2)       '2 Bits
        _ParameterValue = _ParameterValue Or MaskParameter(_Latching, 7, 1)        '1 Bit
        _ParameterValue = _ParameterValue Or MaskParameter(_InputFunction, 0, 7)       '7 Bit

    End Sub

    Private Sub SetParemeterValue()
        ' Uses the same positions and widths as PrepareParameterValue. Setting
        ' Cmb_Functions.SelectedIndex also raises its SelectedIndexChanged handler, which enables
        ' or disables Msk_String.
        Cmb_InputDelay.SelectedIndex = Get_MaskedParameter(_ParameterValue, 14, 2)
        Cmb_SwitchType.SelectedIndex = Get_MaskedParameter(_ParameterValue, 13, 1)
        Cmb_Contact.SelectedIndex = Get_MaskedParameter(_ParameterValue, 12, 1)
        Cmb_Sampling.SelectedIndex = Get_MaskedParameter(_ParameterValue, 10, 2)
        Cmb_Alarm.SelectedIndex = Get_MaskedParameter(_ParameterValue, 8, 2)
        Cmb_Latching.SelectedIndex = Get_MaskedParameter(_ParameterValue, 7, 1)
        Cmb_Functions.SelectedIndex = Get_MaskedParameter(_ParameterValue, 0, 7)
    End Sub

    ''' <summary>
    ''' Builds a mask of lenght bits starting at bit start, keeps those bits of Val and shifts them
    ''' down to bit 0. For 0x0200 with start 8 and lenght 2, the mask is 0x0300 and the result is 2.
    ''' The And 15 keeps each shift count within 0 to 15.
    ''' </summary>
    Private Function Get_MaskedParameter(ByVal Val As UInt16, ByVal start As Integer, ByVal lenght As Integer)
        Dim Mask As UInt16 = 0
        Dim One As UInt16 = 1
        For i As Integer = start To ((start + lenght) - 1)
            Mask = Mask Or (One << (i And 15))
        Next

        Return (Val And Mask) >> (start And 15)
    End Function

    ''' <summary>
    ''' Shifts Val up to bit start and masks it to the field, so only its low lenght bits survive.
    ''' Alarm 2 at start 8 gives 0x0200, while a value of 5 in a 2-bit field at start 8 keeps only
    ''' 1.
    ''' </summary>
    Private Function MaskParameter(ByVal Val As UInt16, ByVal start As Integer, ByVal lenght As Integer) As UInt16
        Dim Mask As UInt16 = 0
        Dim One As UInt16 = 1
        For i As Integer = start To ((start + lenght) - 1)
            Mask = Mask Or (One << (i And 15))
        Next

        Return Val << (start And 15) And Mask
    End Function

    Private Sub UpdateInputNoLabel()
        Lbl_InputNo.Text = _InputNoAsString
    End Sub

    ''' <summary>
    ''' Sets the label from the stored number when the control loads; SetInputNo also updates it
    ''' directly whenever it is assigned.
    ''' </summary>
    Private Sub DK_InputController411_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        '------------------------------------------------------------------------------------------------
        'Notes: Render this Text after Prepare Item Enabeling condiftions (Enabled/disable)
        '------------------------------------------------------------------------------------------------

        Lbl_InputNo.Text = _InputNoAsString
    End Sub

    '-------------------------------------------------------------------------------------------------
    ' Disable Menu Items
    '-------------------------------------------------------------------------------------------------
    Private Sub Cmb_Functions_SelectedIndexChanged(sender As Object, e As EventArgs) Handles Cmb_Functions.SelectedIndexChanged
        ' The text box is editable only when the first function is selected or nothing is selected
        ' (-1); any later function locks it.
        If Cmb_Functions.SelectedIndex > 0 Then
            Msk_String.Enabled = False
        Else
            Msk_String.Enabled = True
        End If
    End Sub
End Class
