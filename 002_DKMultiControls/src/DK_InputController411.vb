''' <summary>
''' Edits one input's configuration, held as a 16-bit parameter word, through a set of combo boxes.
''' Reading ReadParamterConfigValue clamps each combo selection and packs it into its bit field with
''' MaskParameter. Writing it unpacks the fields with Get_MaskedParameter and selects the matching
''' items. The function combo is filled from InputFunctions, and only its first eight entries enable
''' the masked text box; GetUserString returns that box's text as a fixed 22-character array. The
''' input number string is kept in a field and shown on a label, both when it is set and on load.
''' </summary>
Public Class DK_InputController411


#Region " --------------- Constructor ---------------- "
    Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
#End Region
#Region "--------Public Properties--------"
    Private _InputStringsCharLength As Integer = 22
    Private _InputStringsCount As Integer = 8
    ''' <summary>
    ''' Evaluates to 8 * 22 - 1 = 175, the last index of a buffer holding eight 22-character strings
    ''' back to back.
    ''' </summary>
    Private _InputeStringsBufferLength As Integer = _InputStringsCount * _InputStringsCharLength - 1
    ''' <summary>
    ''' VB array bounds are upper bounds, so this holds nine elements, indices 0 to 8.
    ''' </summary>
    Private _InputStrings(_InputStringsCount) As String
    ''' <summary>
    ''' 128 slots, the count of values the 7-bit function field (bits 0-6) can hold.
    ''' </summary>
    Private _InputFunctionsList(0 To 127) As String
    Private _ParameterValue As UInt16

    Private _InputDelay As UInt16
    Private _ContactType As UInt16
    Private _Sampling As UInt16
    Private _AlarmType As UInt16
    Private _Latching As UInt16
    Private _InputFunction As UInt16
    Private _InputNoAsString As String = ""

    Public Property IsInputStringSelected() As Integer
        Get
            Dim ind As Integer = -1
            ' Only indices 0 to 7 are reported; anything else returns -1.
            If ((Cmb_Functions.SelectedIndex > -1) And (Cmb_Functions.SelectedIndex < _InputStringsCount)) Then
                ind = Cmb_Functions.SelectedIndex
            End If

            IsInputStringSelected = ind
        End Get
        Set(ByVal value As Integer)

        End Set
    End Property

    ''' <summary>
    ''' The getter rebuilds the word from the current combo selections, so it never returns a stale
    ''' value. The setter stores the word, then decodes it into the combos.
    ''' </summary>
    Public Property ReadParamterConfigValue() As UInt16
        Get
            Me.PrepareParameterValue()
            ReadParamterConfigValue = _ParameterValue
        End Get
        Set(ByVal value As UInt16)
            _ParameterValue = value

            Me.SetParemeterValue()
        End Set
    End Property


    Public Property getSelectedInputFunctionText() As String
        Get
            getSelectedInputFunctionText = Cmb_Functions.Text
        End Get
        Set(ByVal value As String)

        End Set
    End Property

    Public Property InputFunctions() As String()
        Get
            InputFunctions = _InputFunctionsList
        End Get
        Set(ByVal value As String())
            ' Clearing first leaves every slot past the new list as Nothing, which
            ' UpdateInputFunctionList treats as the end of the list. A value longer than 128
            ' entries makes Array.Copy throw.
            Array.Clear(_InputFunctionsList, 0, _InputFunctionsList.Length)
            Array.Copy(value, _InputFunctionsList, value.Length)
            Me.UpdateInputFunctionList()
        End Set
    End Property

    Public Property SetInputNo() As String
        Get
            SetInputNo = _InputNoAsString
        End Get
        Set(ByVal value As String)
            _InputNoAsString = value
            UpdateInputNoLabel()
        End Set
    End Property

    Public Property GetUserString() As Char()
        Get
            ' A 22-space template, so the result is space padded when the text is shorter than
            ' _InputStringsCharLength.
            Dim Temp As String = "                      "
            Dim outputstring() As Char = Temp.ToCharArray
            If (Msk_String.Text <> "") Then
                Dim outputChar() As Char = Msk_String.Text.ToCharArray

                For i As Integer = 0 To outputChar.Length - 1
                    outputstring(i) = outputChar(i)
                Next

            End If
            GetUserString = outputstring
        End Get
        Set(ByVal value As Char())
            ' A Nothing array leaves the text box unchanged.
            If (value IsNot Nothing) Then
                Dim tempstring As String = ""
                For i As Integer = 0 To value.Length - 1
                    tempstring &= value(i)
                Next
                Msk_String.Text = tempstring
            End If

        End Set
    End Property
#End Region

#Region "--------Public Method and Functions-----------"
    ''' <summary>
    ''' Copies ReceivedArray and overwrites the 22-byte slot of the selected entry with that entry's
    ''' text, one byte per character. For example, index 2 fills bytes 44 to 65. The entry text must
    ''' have at least 22 characters.
    ''' </summary>
    Private Function Get_UserStrings(ByRef ReceivedArray() As Byte) As Byte()
        Dim ret(ReceivedArray.Length - 1) As Byte
        Dim inputindex As Integer
        Dim tempChar(_InputStringsCharLength - 1) As Char
        If (Cmb_Functions.SelectedIndex < _InputStringsCount) Then
            inputindex = Cmb_Functions.SelectedIndex
            _InputStrings(inputindex) = Cmb_Functions.Items(inputindex)
        End If

        Array.Copy(ReceivedArray, ret, ReceivedArray.Length)
        tempChar = _InputStrings(inputindex).ToCharArray
        For i As Integer = 0 To _InputStringsCharLength - 1
            ret((_InputStringsCharLength * inputindex) + i) = CByte(AscW(tempChar(i)))
        Next

        Get_UserStrings = ret
    End Function

    Private Sub UpdateInputFunctionList()
        Cmb_Functions.Items.Clear()
        For i As Integer = 0 To _InputFunctionsList.Length - 1
            ' Stops at the first empty slot, so entries after a gap are never listed.
            If (_InputFunctionsList(i) Is Nothing) Then Exit Sub
            Cmb_Functions.Items.Add(_InputFunctionsList(i))
        Next
    End Sub

    ''' <summary>
    ''' Any selection outside a field's range becomes 0, including -1 for no selection, so no value
    ''' spills into a neighbouring field. For example, delay 5, contact 1, sampling 2, alarm 3,
    ''' latching 1 and function 10 pack to &amp;HA000 Or &amp;H1000 Or &amp;H0800 Or &amp;H0300 Or
    ''' &amp;H0080 Or &amp;H000A = &amp;HBB8A.
    ''' </summary>
    Private Sub PrepareParameterValue()
        If (Cmb_InputDelay.SelectedIndex < 0 Or (Cmb_InputDelay.SelectedIndex > 7)) Then _InputDelay = 0 Else _InputDelay = Cmb_InputDelay.SelectedIndex

        If (Cmb_Contact.SelectedIndex < 0 Or (Cmb_Contact.SelectedIndex > 1)) Then _ContactType = 0 Else _ContactType = Cmb_Contact.SelectedIndex

        If (Cmb_Sampling.SelectedIndex < 0 Or (Cmb_Sampling.SelectedIndex > 3)) Then _Sampling = 0 Else _Sampling = Cmb_Sampling.SelectedIndex

        If (Cmb_Alarm.SelectedIndex < 0 Or (Cmb_Alarm.SelectedIndex > 3)) Then _AlarmType = 0 Else _AlarmType = Cmb_Alarm.SelectedIndex

        If (Cmb_Latching.SelectedIndex < 0 Or (Cmb_Latching.SelectedIndex > 1)) Then _Latching = 0 Else _Latching = Cmb_Latching.SelectedIndex

        If (Cmb_Functions.SelectedIndex < 0 Or (Cmb_Functions.SelectedIndex > 127)) Then _InputFunction = 0 Else _InputFunction = Cmb_Functions.SelectedIndex


        ' Reset before OR-ing, so bits from an earlier call cannot survive.
        _ParameterValue = 0
        _ParameterValue = _ParameterValue Or MaskParameter(_InputDelay, 13, 3)
        _ParameterValue = _ParameterValue Or MaskParameter(_ContactType, 12, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_Sampling, 10, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_AlarmType, 8, 2)
        _ParameterValue = _ParameterValue Or MaskParameter(_Latching, 7, 1)
        _ParameterValue = _ParameterValue Or MaskParameter(_InputFunction, 0, 7)
    End Sub

    Private Sub SetParemeterValue()
        ' Each decoded field must be below its combo's item count, since a larger SelectedIndex
        ' raises ArgumentOutOfRangeException; Cmb_Sampling lists all four values of bits 10-11.
        Cmb_InputDelay.SelectedIndex = Get_MaskedParameter(_ParameterValue, 13, 3)
        Cmb_Contact.SelectedIndex = Get_MaskedParameter(_ParameterValue, 12, 1)
        Cmb_Sampling.SelectedIndex = Get_MaskedParameter(_ParameterValue, 10, 2)
        Cmb_Alarm.SelectedIndex = Get_MaskedParameter(_ParameterValue, 8, 2)
        Cmb_Latching.SelectedIndex = Get_MaskedParameter(_ParameterValue, 7, 1)
        Cmb_Functions.SelectedIndex = Get_MaskedParameter(_ParameterValue, 0, 7)
    End Sub

    ''' <summary>
    ''' Builds a mask of lenght bits starting at bit start, keeps those bits and shifts them down to
    ''' bit 0. For example, &amp;HBB8A with start 10 and length 2 gives mask &amp;H0C00, so the
    ''' result is &amp;H0800 &gt;&gt; 10 = 2.
    ''' </summary>
    Private Function Get_MaskedParameter(ByVal Val As UInt16, ByVal start As Integer, ByVal lenght As Integer)
        ' generate mask
        Dim mask As UInt16 = 0
        Dim marker As UInt16 = 1

        For i As Integer = start To (start + lenght - 1)
            mask = mask Or marker << i
        Next

        Return ((Val And mask) >> start)
    End Function

    ''' <summary>
    ''' Shifts Val up to bit start and masks it to lenght bits, so any high bits of Val are dropped.
    ''' For example, 5 at start 13 with length 3 gives &amp;HA000.
    ''' </summary>
    Private Function MaskParameter(ByVal Val As UInt16, ByVal start As Integer, ByVal lenght As Integer) As UInt16
        ' generate mask
        Dim mask As UInt16 = 0
        Dim marker As UInt16 = 1

        For i As Integer = start To (start + lenght - 1)
            mask = mask Or marker << i
        Next

        Return ((Val << start) And mask)
    End Function

    Private Sub UpdateInputNoLabel()
        Lbl_InputNo.Text = _InputNoAsString
    End Sub


#End Region

    ''' <summary>
    ''' Selects the first item of five combos so that a fresh control packs all zeros in those
    ''' fields. Cmb_Functions is left unselected.
    ''' </summary>
    Private Sub DK_InputController411_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Lbl_InputNo.Text = _InputNoAsString
        Cmb_Alarm.SelectedIndex = 0
        Cmb_Contact.SelectedIndex = 0
        Cmb_InputDelay.SelectedIndex = 0
        Cmb_Latching.SelectedIndex = 0
        Cmb_Sampling.SelectedIndex = 0

    End Sub

    Private Sub Cmb_Functions_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Cmb_Functions.SelectedIndexChanged
        ' Only the first eight functions (indices 0 to 7) have a user string; for any other choice
        ' the box is disabled and emptied.
        If Cmb_Functions.SelectedIndex > -1 And Cmb_Functions.SelectedIndex < _InputStringsCount Then
            Msk_String.Enabled = True
        Else
            Msk_String.Enabled = False
            Msk_String.Clear()
        End If
    End Sub
End Class
