Option Explicit On

Public Class DK_InputControllerDK45MKII
    Inherits System.Windows.Forms.UserControl

    Private _InputStringsCharLength As Integer = 22                         'length of input strings that shoould be kept in interal string array - every new string should have 22 characters
    Private _InputStringsCount As Integer = 8                               'here are only 8 user strings
    ''' <summary>
    ''' 8 * 22 - 1 = 175.
    ''' </summary>
    Private _InputeStringsBufferLength As Integer = _InputStringsCount * _InputStringsCharLength - 1 'this value should be same as sum of the lenght of the input strings that should be kept in interal string array
    ''' <summary>
    ''' VB sizes by upper bound, so this holds 9 slots, 0 to 8.
    ''' </summary>
    Private _InputStrings(_InputStringsCount) As String                     'this is internal buffer of 8 input strings - used to keep changes when selected input function is changed in control
    ''' <summary>
    ''' 128 entries, indices 0 to 127, the range of the 7-bit function field.
    ''' </summary>
    Private _InputFunctionsList(127) As String                              'array will hold all input functions that should be displayed in combo boxes
    Private _ParameterValue As UShort                                       'input parameter is ushort
    Private _DelayUnit As UShort                                            'Variable is used to form input delay unit parameter - shuld be one bit only
    Private _InputDelay As UShort                                           'Variable is used to form input delay parameter - should be two bits only
    Private _ContactType As UShort                                          'Variable is used to form input digital contact type - should be only one bit
    Private _Sampling As UShort                                             'Variable used to form input sampling - should be only two bits
    Private _AlarmType As UShort                                            'Variable is used to form input alarm type - should be only two bits
    Private _Latching As UShort                                             'Variable is used to form input latching - should be only one bit
    Private _InputFunction As UShort                                        'Variable is used to form input function selection - should be only 7 bits

    Private _InputNoAsString As String = "1"

    ''' <summary>
    ''' Every field but the function starts at index 0, so a new control encodes those bits as zero;
    ''' no function is selected and the text box stays disabled until one is.
    ''' </summary>
    Public Sub New()

        InitializeComponent()

        Cmb_Alarm.SelectedIndex = 0
        Cmb_Contact.SelectedIndex = 0
        Cmb_DelayUnit.SelectedIndex = 0
        Cmb_InputDelay.SelectedIndex = 0
        Cmb_Latching.SelectedIndex = 0
        Cmb_Sampling.SelectedIndex = 0
    End Sub

    Public Property getInputFunction() As Integer
        Get
            Dim RetValue As Integer = -1

            RetValue = Cmb_Functions.SelectedIndex
            Return RetValue

        End Get
        Set(ByVal value As Integer)


        End Set
    End Property
    Public Property getInputFunctionText() As String
        Get
            Dim RetValue As String = ""

            RetValue = Cmb_Functions.Text
            Return RetValue

        End Get
        Set(ByVal value As String)


        End Set
    End Property
    Public Property IsInputStringSelected() As Integer
        'Property is used to check if users input string is selected
        'In this case 8 input functions - user text enabled and function disabled
        'Return index of selected function - -1 is returned if none of these functions have been selected
        Get
            Dim RetValue As Integer = -1

            ' Only the first 8 functions carry a user string; any other index, or no selection,
            ' returns -1.
            If ((Cmb_Functions.SelectedIndex > -1) And (Cmb_Functions.SelectedIndex < 8)) Then
                RetValue = Cmb_Functions.SelectedIndex
            End If

            Return RetValue

        End Get
        Set(ByVal value As Integer)


        End Set
    End Property
    Public Property ReadParamterConfigValue() As UShort
        Get

            PrepareParameterValue()
            Return _ParameterValue

        End Get
        Set(ByVal value As UShort)

            _ParameterValue = value
            SetParemeterValue()

        End Set
    End Property
    Public Property InputFunctions() As String()
        Get

            ' Returns the internal array itself; changing it does not refresh the combo box.
            Return _InputFunctionsList

        End Get
        Set(ByVal value As String())

            ' Old entries are cleared first, so a shorter list leaves Nothing after its end, where
            ' the combo box list stops. More than 128 entries makes Array.Copy throw.
            Array.Clear(_InputFunctionsList, 0, _InputFunctionsList.Length)
            Array.Copy(value, _InputFunctionsList, value.Length)
            UpdateInputFunctionList()

        End Set
    End Property
    Public Property SetInputNo() As String
        Get

            Return _InputNoAsString

        End Get
        Set(ByVal value As String)

            _InputNoAsString = value
            UpdateInputNoLabel()

        End Set
    End Property
    Public Property GetUserString() As Char()
        Get

            Dim RetValue() As Char
            Dim TempMsg As String

            ' 22 spaces, one per mask character, so a short entry comes back padded with spaces.
            TempMsg = "                      "
            RetValue = TempMsg.ToCharArray()

            If Not ((Me.Msk_String.Text = "")) Then

                Dim TempCharArray() As Char = Me.Msk_String.Text.ToCharArray()
                ' The 22-character mask keeps the text no longer than the padded array.
                For i = 0 To TempCharArray.Length - 1

                    RetValue(i) = TempCharArray(i)
                Next

            End If

            Return RetValue

        End Get
        Set(ByVal value As Char())

            If Not ((value Is Nothing)) Then

                Dim tmp As String = ""

                For i = 0 To value.Length - 1
                    tmp = tmp & value(i)
                Next

                Me.Msk_String.Text = tmp

            End If

        End Set
    End Property

    Private Function Get_UserStrings(ByRef ReceivedArray() As Byte) As Byte()
        'Function is use to update just one string on the Input string array according to selected Input function
        Dim StringNo As Integer
        Dim CharArray() As Char
        Dim RetArray() As Byte
        Dim SetInputStringBuffer() As Byte

        ' The result is written into a copy, so ReceivedArray itself is left unchanged.
        ReDim SetInputStringBuffer(ReceivedArray.Length - 1)
        RetArray = SetInputStringBuffer
        ReDim CharArray(_InputStringsCharLength - 1)

        If (Me.Cmb_Functions.SelectedIndex < _InputStringsCount) Then
            StringNo = Me.Cmb_Functions.SelectedIndex
            _InputStrings(StringNo) = Me.Cmb_Functions.Items.Item(StringNo)
        End If

        Array.Copy(ReceivedArray, SetInputStringBuffer, ReceivedArray.Length)
        CharArray = _InputStrings(StringNo).ToCharArray()

        For g = 0 To _InputStringsCharLength - 1

            ' String slot n occupies bytes 22 * n to 22 * n + 21; slot 3 is bytes 66 to 87.
            RetArray((_InputStringsCharLength * StringNo) + g) = CByte(AscW(CharArray(g)))
        Next

        Return RetArray
    End Function
    Private Sub UpdateInputFunctionList()

        'Function will check input function list array and will create object array of input functions which will be displayed on the Cmb_Functions control
        Dim ItemList As Object

        Me.Cmb_Functions.Items.Clear()

        For g = 0 To _InputFunctionsList.Length - 1

            If (_InputFunctionsList(g) Is Nothing) Then
                Exit For
            End If

            ItemList = _InputFunctionsList(g)
            Me.Cmb_Functions.Items.Add(ItemList)
        Next

    End Sub
    Private Sub PrepareParameterValue()
        'Function will check values of all comboboxes and assign correct numerical value to the internal mask variables in order to use
        'them in order to generate parameter value which should be exposed

        If (((Me.Cmb_DelayUnit.SelectedIndex < 0) Or (Me.Cmb_DelayUnit.SelectedIndex > 1))) Then
            _DelayUnit = 0
        Else
            _DelayUnit = Me.Cmb_DelayUnit.SelectedIndex
        End If

        If (((Me.Cmb_InputDelay.SelectedIndex < 0) Or (Me.Cmb_InputDelay.SelectedIndex > 3))) Then
            _InputDelay = 0
        Else
            _InputDelay = Me.Cmb_InputDelay.SelectedIndex
        End If

        If (((Me.Cmb_Contact.SelectedIndex < 0) Or (Me.Cmb_Contact.SelectedIndex > 1))) Then
            _ContactType = 0
        Else
            _ContactType = Me.Cmb_Contact.SelectedIndex
        End If

        If (((Me.Cmb_Sampling.SelectedIndex < 0) Or (Me.Cmb_Sampling.SelectedIndex > 3))) Then
            _Sampling = 0
        Else
            _Sampling = Me.Cmb_Sampling.SelectedIndex
        End If

        If (((Me.Cmb_Alarm.SelectedIndex < 0) Or (Me.Cmb_Alarm.SelectedIndex > 3))) Then
            _AlarmType = 0
        Else
            _AlarmType = Me.Cmb_Alarm.SelectedIndex
        End If

        If (((Me.Cmb_Latching.SelectedIndex < 0) Or (Me.Cmb_Latching.SelectedIndex > 1))) Then
            _Latching = 0
        Else
            _Latching = Me.Cmb_Latching.SelectedIndex
        End If

        ' An index outside 0 to 127, including -1 for no selection, is encoded as 0, so the 7-bit
        ' field never spills into the latching bit.
        If (((Me.Cmb_Functions.SelectedIndex < 0) Or (Me.Cmb_Functions.SelectedIndex > 127))) Then
            _InputFunction = 0
        Else
            _InputFunction = Me.Cmb_Functions.SelectedIndex
        End If

        _ParameterValue = 0
        ' Bit layout: 15-14 delay, 13 delay unit, 12 contact, 11-10 sampling, 9-8 alarm, 7
        ' latching, 6-0 function. Example: delay 1, unit 0, contact 1, sampling 0, alarm 2,
        ' latching 1, function 5 gives 0x4000 Or 0x1000 Or 0x0200 Or 0x0080 Or 5 = 0x5285.
        _ParameterValue = _ParameterValue Or MaskParameter(_InputDelay, 14, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_DelayUnit, 13, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_ContactType, 12, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_Sampling, 10, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_AlarmType, 8, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_Latching, 7, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_InputFunction, 0, 7)


    End Sub
    ''' <summary>
    ''' Each decoded field must be a valid index in its combo box, or setting SelectedIndex throws.
    ''' The function field can reach 127, so the function list must be loaded before a value is
    ''' assigned.
    ''' </summary>
    Private Sub SetParemeterValue()
        'This function will extract values for each combobox from ReadParamterConfigValue variable and will set new value for each combobox control.

        Me.Cmb_InputDelay.SelectedIndex = Get_MaskedParameter(_ParameterValue, 14, 2)
        Me.Cmb_DelayUnit.SelectedIndex = Get_MaskedParameter(_ParameterValue, 13, 1)
        Me.Cmb_Contact.SelectedIndex = Get_MaskedParameter(_ParameterValue, 12, 1)
        Me.Cmb_Sampling.SelectedIndex = Get_MaskedParameter(_ParameterValue, 10, 2)
        Me.Cmb_Alarm.SelectedIndex = Get_MaskedParameter(_ParameterValue, 8, 2)
        Me.Cmb_Latching.SelectedIndex = Get_MaskedParameter(_ParameterValue, 7, 1)
        ' The function is applied last; its SelectedIndexChanged handler enables or clears the
        ' user text box to match.
        Me.Cmb_Functions.SelectedIndex = Get_MaskedParameter(_ParameterValue, 0, 7)

    End Sub
    Private Function Get_MaskedParameter(ByVal Val As UShort, ByVal start As Integer, ByVal lenght As Integer) As Object
        'Function will extract value of indicated bits from the received integer
        Dim TempMask As UShort = 0
        Dim NewBit As UShort = 1

        For i As Integer = start To (start + lenght - 1)
            ' Mod 16 keeps each shift within the 16 bits of a UShort.
            TempMask = TempMask Or (NewBit << (i Mod 16))
        Next

        ' The result is a UShort in 0 to 2^length - 1, returned as Object and converted to Integer
        ' by the caller.
        Return (Val And TempMask) >> (start Mod 16)

    End Function
    Private Function MaskParameter(ByVal Val As UShort, ByVal start As Integer, ByVal lenght As Integer) As UShort
        'Function will create corresponding mask value for selected function, shift the value to the correct bit position and return shifted value

        Dim TempMask As UShort = 0
        Dim NewBit As UShort = 1

        For i As Integer = start To (start + lenght - 1)
            TempMask = TempMask Or (NewBit << (i Mod 16))
        Next

        ' Bits shifted beyond the field are masked off. Example: MaskParameter(5, 8, 2) builds
        ' mask 0x0300, and 0x0500 And 0x0300 = 0x0100, so only the low two bits of 5 survive.
        Return ((Val << (start Mod 16))) And (TempMask)

    End Function
    Private Sub UpdateInputNoLabel()

        Me.Lbl_InputNo1.Text = _InputNoAsString

    End Sub
    Private Sub DK_InputControllerDK45MKII_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.Lbl_InputNo1.Text = _InputNoAsString


    End Sub
    Private Sub Cmb_Functions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Functions.SelectedIndexChanged

        ' Leaving a user-string function clears the text, so switching back starts empty.
        If ((Me.Cmb_Functions.SelectedIndex > -1) And (Me.Cmb_Functions.SelectedIndex < _InputStringsCount)) Then

            Me.Msk_String.Enabled = True

        Else

            Me.Msk_String.Enabled = False
            Me.Msk_String.Clear()

        End If

    End Sub
End Class
