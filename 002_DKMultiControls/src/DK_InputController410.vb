''' <summary>
''' Edits one input's settings through combo boxes, packs them into one 16-bit parameter word, and
''' unpacks such a word back into the combo selections. The ReadParamterConfigValue getter rebuilds
''' the word from the current selections through PrepareParameterValue and MaskParameter. Its setter
''' stores the word, and SetParemeterValue decodes each field with Get_MaskedParameter. The function
''' list comes from InputFunctions, and the first eight functions are text functions whose text is
''' edited in Msk_String, which the function selection handler enables or clears. The input number
''' is kept as text and shown on a label when the control loads and on every set.
''' </summary>
Public Class DK_InputController410

    ''Input related variables
    Private _InputStringsCharLength As Integer = 22
    Private _InputStringsCount As Integer = 8
    ''' <summary>
    ''' 8 slots of 22 characters give 176 bytes, so 175 is the last index of the combined buffer.
    ''' </summary>
    Private _InputeStringsBufferLength As Integer = _InputStringsCount * _InputStringsCharLength - 1
    ''' <summary>
    ''' Declared with upper bound 8, so the array holds 9 entries, indexes 0 to 8.
    ''' </summary>
    Private _InputStrings(_InputStringsCount) As String
    ''' <summary>
    ''' Holds up to 128 function names, matching the 0-127 range of the 7-bit function field.
    ''' </summary>
    Private _InputFunctionsList(127) As String
    Private _ParameterValue As UInt16
    Private _InputDelay As UInt16
    Private _ContactType As UInt16
    Private _Sampling As UInt16
    Private _AlarmType As UInt16
    Private _Latching As UInt16
    Private _InputFunction As UInt16
    Private _InputNoAsString As String = ""

    'Programmer Read Only
    Public Property IsInputStringSelected As Integer
        Get
            Dim result As Integer = -1
            ' Only function indexes 0-7 count as string functions. Any other index, or no
            ' selection, gives -1.
            If Cmb_Functions.SelectedIndex > -1 And Cmb_Functions.SelectedIndex < _InputStringsCount Then result = Cmb_Functions.SelectedIndex

            Return result
        End Get

        Set(value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' Reading always rebuilds the word from the current combo selections rather than returning the
    ''' last value set.
    ''' </summary>
    Public Property ReadParamterConfigValue() As UInt16
        Get
            PrepareParameterValue()
            Return _ParameterValue
        End Get

        Set(value As UInt16)
            _ParameterValue = value
            SetParemeterValue()

        End Set
    End Property

    'Programmer Property
    Public Property InputFunctions As String()
        Get
            Return _InputFunctionsList
        End Get

        Set(value As String())

            Array.Clear(_InputFunctionsList, 0, _InputFunctionsList.Length)
            ' Clearing first makes entries past the end of value Nothing, which ends the combo
            ' list there; value must have at most 128 entries for the copy to fit.
            Array.Copy(value, _InputFunctionsList, value.Length)

            UpdateInputFunctionList()
        End Set
    End Property

    Public Property SetInputNo As String

        Get
            Return _InputNoAsString
        End Get

        Set(value As String)
            _InputNoAsString = value
            UpdateInputNoLabel()
        End Set
    End Property

    Public Property GetUserString() As Char()

        Get
            ' The result is space padded, so text shorter than the buffer ends in trailing spaces.
            Dim result() As Char
            Dim Buffer As String = "                      "
            result = Buffer.ToCharArray

            Dim temp As String
            Dim array() As Char

            If Msk_String.Text <> "" Then
                temp = Msk_String.Text
                array = temp.ToCharArray

                For i As Integer = 0 To array.Length - 1
                    result(i) = array(i)
                Next

            End If

            Return result
        End Get
        Set(ByVal Input() As Char)

            ' A Nothing input leaves the current text unchanged.
            If Not Input Is Nothing Then
                Dim InputString As String = ""
                For i As Integer = 0 To Input.Length - 1
                    InputString = InputString & Input(i)

                Next

                Msk_String.Text = InputString
            End If

        End Set
    End Property

    ''' <summary>
    ''' Returns a copy of ReceivedArray with the selected function's name written into that
    ''' function's 22-byte slot at offset 22 times the index, so index 3 fills bytes 66 to 87;
    ''' ReceivedArray itself is left as it was.
    ''' </summary>
    Private Function Get_UserStrings(ByRef ReceivedArray() As Byte) As Byte()
        Dim Index As Integer
        Dim TempArray(ReceivedArray.Length - 1) As Byte
        Dim ArrayToFill(_InputStringsCharLength - 1) As Char
        If Cmb_Functions.SelectedIndex < _InputStringsCount Then
            Index = Cmb_Functions.SelectedIndex
            _InputStrings(Index) = Cmb_Functions.Items(Index)
        End If


        System.Array.Copy(ReceivedArray, TempArray, ReceivedArray.Length)
        ArrayToFill = _InputStrings(Index).ToCharArray

        For i As Integer = 0 To _InputStringsCharLength - 1
            TempArray(_InputStringsCharLength * Index + i) = CByte(AscW(ArrayToFill(i)))

        Next

        Return TempArray

    End Function

    Private Sub UpdateInputFunctionList()
        Cmb_Functions.Items.Clear()

        For x As Integer = 0 To _InputFunctionsList.Length - 1

            ' Listing stops at the first Nothing entry, so only the leading run of set names
            ' appears.
            If _InputFunctionsList(x) Is Nothing Then
                Return
            End If

            Cmb_Functions.Items.Add(_InputFunctionsList(x))
        Next

    End Sub

    Private Sub PrepareParameterValue()

        ' Each field comes from its combo's index, and any index outside the field's range,
        ' including no selection (-1), is read as 0.
        If (Cmb_InputDelay.SelectedIndex < 0) Or (Cmb_InputDelay.SelectedIndex > 7) Then
            _InputDelay = 0
        Else
            _InputDelay = CUShort(Cmb_InputDelay.SelectedIndex)
        End If

        If (Cmb_Contact.SelectedIndex < 0) Or (Cmb_Contact.SelectedIndex > 1) Then
            _ContactType = 0
        Else
            _ContactType = CUShort(Cmb_Contact.SelectedIndex)
        End If

        If (Cmb_Sampling.SelectedIndex < 0) Or (Cmb_Sampling.SelectedIndex > 3) Then
            _Sampling = 0
        Else
            _Sampling = CUShort(Cmb_Sampling.SelectedIndex)
        End If

        If (Cmb_Alarm.SelectedIndex < 0) Or (Cmb_Alarm.SelectedIndex > 3) Then
            _AlarmType = 0
        Else
            _AlarmType = CUShort(Cmb_Alarm.SelectedIndex)
        End If
        If (Cmb_Latching.SelectedIndex < 0) Or (Cmb_Latching.SelectedIndex > 1) Then
            _Latching = 0
        Else
            _Latching = CUShort(Cmb_Latching.SelectedIndex)
        End If
        If (Cmb_Functions.SelectedIndex < 0) Or (Cmb_Functions.SelectedIndex > 127) Then
            _InputFunction = 0
        Else
            _InputFunction = CUShort(Cmb_Functions.SelectedIndex)
        End If


        ' Layout from high bit to low: delay 13-15, contact 12, sampling 10-11, alarm 8-9,
        ' latching 7, function 0-6. For example delay 2, contact 1, sampling 3, alarm 1, latching
        ' 1 and function 5 give 16384+4096+3072+256+128+5 = 23941.
        _ParameterValue = 0
        _ParameterValue = _ParameterValue Or MaskParameter(_InputDelay, 13, 3)
        _ParameterValue = _ParameterValue Or MaskParameter(_ContactType, 12, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_Sampling, 10, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_AlarmType, 8, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_Latching, 7, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_InputFunction, 0, 7)


    End Sub

    Private Sub SetParemeterValue()
        Cmb_InputDelay.SelectedIndex = CInt(Get_MaskedParameter(_ParameterValue, 13, 3))
        Cmb_Contact.SelectedIndex = CInt(Get_MaskedParameter(_ParameterValue, 12, 1))
        Cmb_Sampling.SelectedIndex = CInt(Get_MaskedParameter(_ParameterValue, 10, 2))
        Cmb_Latching.SelectedIndex = CInt(Get_MaskedParameter(_ParameterValue, 7, 1))
        ' Setting this index raises the function change handler, which enables or clears the text
        ' box to match the decoded function.
        Cmb_Functions.SelectedIndex = CInt(Get_MaskedParameter(_ParameterValue, 0, 7))

    End Sub

    ''' <summary>
    ''' Builds a mask of lenght bits from bit start, keeps those bits of Val and shifts them down to
    ''' bit 0; for start 10 and length 2 the mask is &amp;H0C00, so 23941 (&amp;H5D85) gives 3.
    ''' </summary>
    Private Function Get_MaskedParameter(ByVal Val As UInt16, ByVal start As Integer, ByVal lenght As Integer)
        Dim Mask As UInt16 = 0

        For i As Integer = start To start + lenght - 1
            ' And &HF keeps each shift count in 0-15, inside the 16-bit width.
            Mask = Mask Or (CUShort(1) << (i And &HF))

        Next

        Get_MaskedParameter = CType(Val And Mask, UInt16) >> (start And &HF)

    End Function

    Private Function MaskParameter(ByVal Val As UInt16, ByVal start As Integer, ByVal lenght As Integer) As UInt16
        Dim Mask As UInt16 = 0
        For i As Integer = start To start + lenght - 1
            Mask = Mask Or (CUShort(1) << (i And &HF))

        Next

        ' Shifting before masking drops any bits of Val wider than the field, so they cannot spill
        ' into the next field; a delay of 9 (binary 1001) in the 3-bit field is stored as 1.
        MaskParameter = CType(((Val << (start And &HF)) And Mask), UInt16)

    End Function

    Private Sub UpdateInputNoLabel()
        Lbl_InputNo.Text = _InputNoAsString
    End Sub

    Private Sub DK_InputController410_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
        Lbl_InputNo.Text = _InputNoAsString

        ' Starts each setting combo at its first entry; the function combo is not touched here.
        Cmb_Alarm.SelectedIndex = 0
        Cmb_Contact.SelectedIndex = 0
        Cmb_InputDelay.SelectedIndex = 0
        Cmb_Latching.SelectedIndex = 0
        Cmb_Sampling.SelectedIndex = 0



    End Sub

    Private Sub Cmb_Functions_SelectedIndexChanged(sender As System.Object, e As System.EventArgs) Handles Cmb_Functions.SelectedIndexChanged
        ' Only text functions (indexes 0-7) allow text entry; any other selection disables the box
        ' and clears it, so GetUserString then returns only spaces.
        If Cmb_Functions.SelectedIndex > -1 And Cmb_Functions.SelectedIndex < _InputStringsCount Then

            Msk_String.Enabled = True

        Else
            Msk_String.Enabled = False
            Msk_String.Clear()


        End If
    End Sub
End Class
