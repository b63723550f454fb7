' Edits one input's configuration as seven combo-box fields packed into a 16-bit parameter word,
' plus an optional 22-character user string. Reading ReadParamterConfigValue packs the current
' selections through PrepareParameterValue and MaskParameter. Writing it unpacks the word with
' Get_MaskedParameter and sets each combo's SelectedIndex. InputFunctions must fill the function
' combo before a word is written whose function field exceeds its item count. The first eight
' function indexes carry user strings: selecting one enables Msk_String, whose text GetUserString
' returns space-padded, and Get_UserStrings writes the selected item's text into a 22-byte slot of
' a byte buffer.
Imports System.Windows.Forms

Public Class DK_InputControllerDK70

    ''' <summary>
    ''' Each user string occupies exactly 22 characters, both in GetUserString's array and in each
    ''' byte slot written by Get_UserStrings.
    ''' </summary>
    Private _InputStringsCharLength As Integer = 22
    Private _InputStringsCount As Integer = 8
    ''' <summary>
    ''' 8 × 22 − 1 = 175, the highest index of a 176-byte block holding all eight strings back to
    ''' back.
    ''' </summary>
    Private _InputeStringsBufferLength As Integer = _InputStringsCount * _InputStringsCharLength - 1
    Private _InputStrings(_InputStringsCount) As String

    ''' <summary>
    ''' The 128 slots match the 7-bit function field (0 to 127); the first Nothing slot ends the
    ''' list shown in the combo.
    ''' </summary>
    Private _InputFunctionsList(127) As String
    Private _ParameterValue As UInt16
    Private _DelayUnit As UInt16
    Private _InputDelay As UInt16
    Private _ContactType As UInt16
    Private _Sampling As UInt16
    Private _AlarmType As UInt16
    Private _Latching As UInt16
    Private _InputFunction As UInt16
    Private _InputNoAsString As String = "1"


    ''' <summary>Check wich value the input string
    ''' selection equal 0 -(n-1) 
    ''' else return -1</summary>
    ''' <value></value>
    ''' <returns>integer</returns>
    ''' <remarks></remarks>
    Public Property IsInputStringSelected() As Integer
        Get
            Dim result As Integer = -1
            ' This is the same 0 to 7 range that enables Msk_String when the function selection
            ' changes; assigning this property stores nothing.
            If (Cmb_Functions.SelectedIndex > -1) And (Cmb_Functions.SelectedIndex < 8) Then
                result = Cmb_Functions.SelectedIndex
            End If
            Return result
        End Get
        Set(ByVal value As Integer)
        End Set

    End Property

    ''' <summary>
    ''' get or set parameter value
    ''' </summary>
    ''' <value></value>
    ''' <returns>unsee short value</returns>
    ''' <remarks></remarks>
    Public Property ReadParamterConfigValue() As UInt16
        Get
            ' The word is rebuilt from the combos on every read, so it reflects the current
            ' selections rather than the last value written.
            PrepareParameterValue()
            Return _ParameterValue
        End Get
        Set(ByVal value As UInt16)
            ' The field must be stored first because SetParemeterValue reads the field, not the
            ' argument.
            _ParameterValue = value
            SetParemeterValue()
        End Set
    End Property

    ''' <summary>
    ''' get set pupolate input function list
    ''' </summary>
    ''' <value></value>
    ''' <returns>String array </returns>
    ''' <remarks></remarks>
    Public Property InputFunctions() As String()
        Get
            ' The internal array itself is returned, so edits through it change the field but not
            ' the combo until the setter runs.
            Return _InputFunctionsList
        End Get
        Set(ByVal value As String())
            ' Clearing removes entries left from a longer earlier list, which would otherwise
            ' follow the new ones since the combo fills up to the first Nothing; Array.Copy throws
            ' if value is Nothing or longer than 128.
            Array.Clear(_InputFunctionsList, 0, _InputFunctionsList.Length)
            Array.Copy(value, _InputFunctionsList, value.Length)
            UpdateInputFunctionList()
        End Set
    End Property

    ''' <summary>
    ''' get or set input number
    ''' </summary>
    ''' <value></value>
    ''' <returns>String </returns>
    ''' <remarks></remarks>
    Public Property SetInputNo() As String
        Get
            Return _InputNoAsString
        End Get
        Set(ByVal value As String)
            _InputNoAsString = value
            UpdateInputNoLabel()
        End Set
    End Property

    ''' <summary>
    ''' get or set parameter input string
    ''' </summary>
    ''' <value></value>
    ''' <returns>char array</returns>
    ''' <remarks></remarks>
    Public Property GetUserString() As Char()
        Get
            ' The result always holds 22 characters, e.g. text "PUMP" gives "PUMP" plus 18 spaces;
            ' the text must not exceed 22 characters or the copy runs past the array.
            Dim result As Char() = ("                      ").ToCharArray
            If Not (Msk_String.Text = "") Then 'if masked text box has strings
                'get the text to subStrings
                Dim localSourceString() As Char = Msk_String.Text.ToCharArray()
                Dim i As Integer = 0
                For i = 0 To localSourceString.Length - 1
                    result(i) = localSourceString(i)
                Next
            End If
            Return result
        End Get
        Set(ByVal value As Char())
            If Not (value Is Nothing) Then
                ' Nothing leaves the current text unchanged, while an empty array clears it.
                Dim myStr As String = ""

                For i As Integer = 0 To value.Length - 1
                    myStr = myStr & value(i)
                Next
                Msk_String.Text = myStr
            End If

        End Set
    End Property

    ''' <summary>
    ''' get/set parameter Input Strings , Users Strings
    ''' </summary>
    ''' <param name="ReceivedArray">byte array to read the input strings</param>
    ''' <returns>byte array</returns>
    ''' <remarks></remarks>
    Private Function Get_UserStrings(ByRef ReceivedArray() As Byte) As Byte()
        ' The received data is copied, so the caller's array is not changed even though it is
        ' passed ByRef.
        Dim localbuffer(ReceivedArray.Length - 1) As Byte
        Dim localsubString(_InputStringsCharLength - 1) As Char
        ' Stays 0 when the selection is 8 or higher, so slot 0's stored string is written instead.
        Dim stringIndex As Integer

        If Cmb_Functions.SelectedIndex < _InputStringsCount Then 'update
            stringIndex = Cmb_Functions.SelectedIndex
            ' The item text must have at least 22 characters for the copy loop below.
            _InputStrings(stringIndex) = Cmb_Functions.Items(stringIndex)
        End If

        Array.Copy(ReceivedArray, localbuffer, ReceivedArray.Length)
        localsubString = _InputStrings(stringIndex).ToCharArray
        For i As Integer = 0 To _InputStringsCharLength - 1
            ' Slot n starts at byte 22 × n, e.g. selection 3 fills bytes 66 to 87; the array must
            ' reach that far and every character code must be 255 or less, or CByte throws.
            localbuffer((_InputStringsCharLength * stringIndex) + i) = CByte(AscW(localsubString(i)))
        Next i
        Return localbuffer
    End Function

    ''' <summary>
    ''' udate the input conteol function list
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateInputFunctionList()
        Dim cmb_index As Integer
        Cmb_Functions.Items.Clear()
        For cmb_index = 0 To _InputFunctionsList.Length - 1
            ' Stopping at the first Nothing keeps each combo index equal to its array index.
            If _InputFunctionsList(cmb_index) Is Nothing Then
                Exit For
            End If
            Cmb_Functions.Items.Add(_InputFunctionsList(cmb_index))
        Next
    End Sub

    ''' <summary>
    ''' prepared the paramter to be sent to the controller
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub PrepareParameterValue()
        ' Any index outside its field's range, including -1 for no selection, is encoded as 0.
        If (Cmb_DelayUnit.SelectedIndex < 0) Or (Cmb_DelayUnit.SelectedIndex > 1) Then
            _DelayUnit = 0
        Else
            _DelayUnit = CType(Cmb_DelayUnit.SelectedIndex, UInt16)
        End If
        If (Cmb_InputDelay.SelectedIndex < 0) Or (Cmb_InputDelay.SelectedIndex > 3) Then
            _InputDelay = 0
        Else
            _InputDelay = CType(Cmb_InputDelay.SelectedIndex, UInt16)
        End If

        If (Cmb_Contact.SelectedIndex < 0) Or (Cmb_Contact.SelectedIndex > 1) Then
            _ContactType = 0
        Else
            _ContactType = CType(Cmb_Contact.SelectedIndex, UInt16)
        End If

        If (Cmb_Sampling.SelectedIndex < 0) Or (Cmb_Sampling.SelectedIndex > 3) Then
            _Sampling = 0
        Else
            _Sampling = CType(Cmb_Sampling.SelectedIndex, UInt16)
        End If
        If (Cmb_Alarm.SelectedIndex < 0) Or (Cmb_Alarm.SelectedIndex > 3) Then
            _AlarmType = 0
        Else
            _AlarmType = CType(Cmb_Alarm.SelectedIndex, UInt16)
        End If
        If (Cmb_Latching.SelectedIndex < 0) Or (Cmb_Latching.SelectedIndex > 1) Then
            _Latching = 0
        Else
            _Latching = CType(Cmb_Latching.SelectedIndex, UInt16)
        End If
        If (Cmb_Functions.SelectedIndex < 0) Or (Cmb_Functions.SelectedIndex > 127) Then
            _InputFunction = 0
        Else
            _InputFunction = CType(Cmb_Functions.SelectedIndex, UInt16)
        End If
        _ParameterValue = 0
        ' Bits 15–14 delay, 13 unit, 12 contact, 11–10 sampling, 9–8 alarm, 7 latching, 6–0
        ' function; e.g. indexes 2, 1, 0, 1, 3, 1, 5 give 0x8000 Or 0x2000 Or 0x0400 Or 0x0300 Or
        ' 0x0080 Or 0x0005 = 0xA785.
        _ParameterValue = _ParameterValue Or MaskParameter(_InputDelay, 14, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_DelayUnit, 13, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_ContactType, 12, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_Sampling, 10, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_AlarmType, 8, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_Latching, 7, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_InputFunction, 0, 7)

    End Sub

    ''' <summary>
    ''' set parameter value
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetParemeterValue()
        ' Each unpacked value becomes a SelectedIndex directly, so each combo must hold more items
        ' than its value or the assignment throws ArgumentOutOfRangeException; functions go last,
        ' so their change handler then enables or clears Msk_String.
        Cmb_InputDelay.SelectedIndex = Get_MaskedParameter(_ParameterValue, 14, 2)
        Cmb_DelayUnit.SelectedIndex = Get_MaskedParameter(_ParameterValue, 13, 1)
        Cmb_Contact.SelectedIndex = Get_MaskedParameter(_ParameterValue, 12, 1)
        Cmb_Sampling.SelectedIndex = Get_MaskedParameter(_ParameterValue, 10, 2)
        Cmb_Alarm.SelectedIndex = Get_MaskedParameter(_ParameterValue, 8, 2)
        Cmb_Latching.SelectedIndex = Get_MaskedParameter(_ParameterValue, 7, 1)
        Cmb_Functions.SelectedIndex = Get_MaskedParameter(_ParameterValue, 0, 7)
    End Sub

    ''' <summary>
    ''' get masked paramter value
    ''' </summary>
    ''' <param name="Val"></param>
    ''' <param name="start"></param>
    ''' <param name="lenght"></param>
    ''' <returns>manuplility value </returns>
    ''' <remarks></remarks>
    Private Function Get_MaskedParameter(ByVal Val As UInt16, ByVal start As Integer, ByVal lenght As Integer)
        Dim result As UInt16 = 0
        Dim tmp As UInt16 = 1
        ' Sets bits start through start + lenght − 1, e.g. start 10, lenght 2 gives 0x0C00.
        For i As Integer = start To start + lenght - 1
            result = result Or (tmp << i)
        Next
        ' With no declared return type the UInt16 is returned as Object; e.g. 0xA785 And 0x0C00 =
        ' 0x0400, shifted right by 10 gives 1.
        Return (Val And result) >> start
    End Function

    ''' <summary>
    ''' set mask parameter
    ''' </summary>
    ''' <param name="Val"></param>
    ''' <param name="start"></param>
    ''' <param name="lenght"></param>
    ''' <returns>unsigned value</returns>
    ''' <remarks></remarks>
    Private Function MaskParameter(ByVal Val As UInt16, ByVal start As Integer, ByVal lenght As Integer) As UInt16
        Dim result As UInt16 = 0
        Dim tmp As UInt16 = 1
        For i As Integer = start To start + lenght - 1
            result = result Or (tmp << i)
        Next
        ' Shifting before masking drops any bits of Val wider than the field, e.g. Val 5, start 7,
        ' lenght 1 gives 0x0280 And 0x0080 = 0x0080.
        Return (Val << start) And result
    End Function

    ''' <summary>
    ''' update input number 
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub UpdateInputNoLabel()
        Lbl_InputNo1.Text = _InputNoAsString
    End Sub

    ''' <summary>
    ''' Cmb_Functions keeps no selection, so a read before a function is chosen encodes the function
    ''' field as 0.
    ''' </summary>
    Private Sub DK_InputControllerDK45MKII_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ''set default values
        Lbl_InputNo1.Text = _InputNoAsString
        Me.Cmb_Alarm.SelectedIndex = 0
        Me.Cmb_Contact.SelectedIndex = 0
        Me.Cmb_DelayUnit.SelectedIndex = 0
        Me.Cmb_InputDelay.SelectedIndex = 0
        Me.Cmb_Latching.SelectedIndex = 0
        Me.Cmb_Sampling.SelectedIndex = 0
    End Sub

    Private Sub Cmb_Functions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Functions.SelectedIndexChanged
        ' Indexes 0 to 7 enable the label box. Any other function, or no selection, disables it
        ' and clears its text.
        If (Cmb_Functions.SelectedIndex > -1) And (Cmb_Functions.SelectedIndex < _InputStringsCount) Then
            Me.Msk_String.Enabled = True
        Else
            Me.Msk_String.Enabled = False
            Me.Msk_String.Clear()
        End If
    End Sub
End Class
