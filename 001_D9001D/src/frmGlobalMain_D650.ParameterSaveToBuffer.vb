' Moves parameter values between the form's custom input controls and the byte array
' DK411_ConfigBuffer. Each method takes one control and scans DT_ParameterControls for rows whose
' column 7 equals the control's name. Column 1 gives the byte offset and column 2 a type tag that
' picks bit, character or whole-value handling. Column 9 gives a string length and column 0 the
' parameter name. Most writers store a two-byte word, but bit-field writers read the word already
' in the buffer, change one bit and write it back, so they depend on the buffer's current
' contents.
Imports System.IO.Ports
Imports System.Runtime.InteropServices
''' <summary>
''' Read and Write Method ->
''' Add Control on READ or WRITE DT_ParameterControls.Add / Isset Condition.
''' Add Code into SaveParameterToBuffer Method
''' Add Code into LoadParameterFromBuffer Method
''' Add Code into SaveParameterFromBuffer Method
''' Add Code into LoadParametersToWriteBuffer Method 
''' Add Code into RefreshData Method
''' </summary>
Namespace D9001D
Partial Public Class frmGlobalMain_D650
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills a masked box from the buffers. A "_BX_CHAR" row reads column 9 characters starting at
    ''' column 1. A "_BYTE" row yields text only for the parameter "aUniqID"; every other "_BYTE"
    ''' row sets an empty string.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_MaskedBoxControl = control
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                Dim ADR2() As Byte
                ReDim ADR2(rw(9) - 1)

                ' StringLength is set before ReadValue, so the control takes the length from
                ' column 9 before it gets the text.
                If rw(2).ToString.Contains("_BX_CHAR") Then
                    tmpcntrl.StringLength = rw(9)
                    Dim VCHAR As String = ""
                    VCHAR = GetCharArrayFromBuffer(Me.DK411_ConfigBuffer, ADR, rw(9))
                    tmpcntrl.ReadValue = VCHAR

                ElseIf rw(2).ToString = "_BYTE" Then
                    Dim VSTR As String = ""
                    If rw(0) = "aUniqID" Then
                        For x = 0 To 12
                            ' This reads DK411_ConfigBuffer2, not the main buffer. Hex gives no
                            ' leading zero, so values below 16 get a "0" prefix: 10 becomes "0A".
                            ' The 13 bytes therefore always give 26 hex characters.
                            If DK411_ConfigBuffer2(x) < 16 Then VSTR = VSTR & "0"
                            VSTR = VSTR & String.Format("{0:x}", Hex(DK411_ConfigBuffer2(x)))
                        Next
                    End If
                    tmpcntrl.ReadValue = VSTR
                End If
            End If
        Next

    End Sub

#Region "CONTROL SAVE"
    ''' <summary>
    ''' Splits ReadParamterConfigValue into a low byte at the column 1 offset and a high byte after
    ''' it, so 0x1234 stores 0x34 then 0x12.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(ByVal control As Control)
        Dim tmpcntr1 As DK_MultiControls.DK_InputControllerD650 = control
        Dim rw As DataRow
        Dim ADR As Integer
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                ' Column 0 must hold a comma-separated pair. The second field names the parameter
                ' whose address receives the user string. Without a comma, SplString(1) throws.
                Dim SplString = rw(0).ToString.Split(",")
                ADR = rw(1)
                Dim ADR2 As Integer = Me.GetParameterAddress(SplString(1))
                Dim LBYTE, HBYTE As Byte
                Dim tmpvalue As UShort = tmpcntr1.ReadParamterConfigValue
                LBYTE = tmpvalue And &HFF
                HBYTE = (tmpvalue >> 8) And &HFF
                Me.DK411_ConfigBuffer(ADR) = LBYTE
                Me.DK411_ConfigBuffer(ADR + 1) = HBYTE
                ' ADR is reused here for SetInputNo, and -1 skips the string write. Each character
                ' goes in as one byte through AscW, so a code above 255 fails the Byte conversion.
                ADR = tmpcntr1.SetInputNo
                If ADR > -1 Then
                    Dim chararray() As Char = tmpcntr1.GetUserString()
                    For i = 0 To chararray.Length - 1
                        Me.DK411_ConfigBuffer(ADR2 + i) = AscW(chararray(i))
                    Next
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Same word write as the D650 input controller, but the string goes to one of several 22-byte
    ''' slots chosen by IsInputStringSelected.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ICDK45MKII(ByVal control As Control)
        Dim tmpcntr1 As DK_MultiControls.DK_InputControllerDK45MKII = control
        Dim rw As DataRow
        Dim ADR As Integer
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim SplString = rw(0).ToString.Split(",")
                ADR = rw(1)
                Dim ADR2 As Integer = Me.GetParameterAddress(SplString(1))
                Dim LBYTE, HBYTE As Byte
                Dim tmpvalue As UShort = tmpcntr1.ReadParamterConfigValue
                LBYTE = tmpvalue And &HFF
                HBYTE = (tmpvalue >> 8) And &HFF
                Me.DK411_ConfigBuffer(ADR) = LBYTE
                Me.DK411_ConfigBuffer(ADR + 1) = HBYTE
                ADR = tmpcntr1.IsInputStringSelected
                If ADR > -1 Then
                    ' Slot offset is base plus index times 22, so index 2 writes from base+44.
                    ' Index -1 skips the string entirely.
                    ADR2 += (ADR * 22)
                    Dim chararray() As Char = tmpcntr1.GetUserString()
                    For i = 0 To chararray.Length - 1
                        Me.DK411_ConfigBuffer(ADR2 + i) = AscW(chararray(i))
                    Next
                End If
            End If

        Next

    End Sub

    ''' <summary>
    ''' Dispatches on the control's name, so it acts only when that name is both in the table and
    ''' one of the eight listed senders. Each sender runs its page-config call and then its init
    ''' call. The init routines are numbered one lower than the page routines.
    ''' </summary>
    Private Sub SaveParameterToBuffer_SenderD650(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_SenderD650 = control
        Dim rw As DataRow

        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                Select Case control.Name
                    Case "BS_Cntrl_Sender01"
                        GetPageSnd1Config(tmpcntrl)
                        InitGetCnfgSnd0Prm()
                    Case "BS_Cntrl_Sender02"
                        GetPageSnd2Config(tmpcntrl)
                        InitGetCnfgSnd1Prm()
                    Case "BS_Cntrl_Sender03"
                        GetPageSnd3Config(tmpcntrl)
                        InitGetCnfgSnd2Prm()
                    Case "BS_Cntrl_Sender04"
                        GetPageSnd4Config(tmpcntrl)
                        InitGetCnfgSnd3Prm()
                    Case "BS_Cntrl_Sender05"
                        GetPageSnd5Config(tmpcntrl)
                        InitGetCnfgSnd4Prm()
                    Case "BS_Cntrl_Sender06"
                        GetPageSnd6Config(tmpcntrl)
                        InitGetCnfgSnd5Prm()
                    Case "BS_Cntrl_Sender07"
                        GetPageSnd7Config(tmpcntrl)
                        InitGetCnfgSnd6Prm()
                    Case "BS_Cntrl_Sender08"
                        GetPageSnd8Config(tmpcntrl)
                        InitGetCnfgSnd7Prm()
                End Select
            End If
        Next
    End Sub

    Private Sub SaveParameterToBuffer_USS(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_ScreenSelection = control
        Dim rw As DataRow

        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                Dim ADR1() As Integer = tmpcntrl.ReadParameterValue2
                ' Copies 48 values into offsets ADR+1 through ADR+48 and leaves the byte at ADR
                ' itself unchanged. The array from ReadParameterValue2 needs at least 48 elements,
                ' and each value must fit in a Byte.
                For x = 0 To 47
                    Me.DK411_ConfigBuffer(ADR + 1 + x) = ADR1(x)
                Next

            End If
        Next
    End Sub

    ''' <summary>
    ''' Whole-word write of the combo value, two bytes in the order IntToByte returns them.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_ComboControl3 = control
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                Dim rdBYTE() As Byte = IntToByte(tmpcntrl.ReadValue)
                Me.DK411_ConfigBuffer(ADR) = rdBYTE(0)
                Me.DK411_ConfigBuffer(ADR + 1) = rdBYTE(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Like SaveParameterToBuffer_CC, except that "aMAXPWRCFGrct" is stored divided by 10.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC3(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_ComboControl3 = control
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                Dim tmp As Integer
                If rw(0) = "aMAXPWRCFGrct" Then
                    ' Assigning the Double quotient to an Integer rounds half to even, so 125
                    ' stores 12 and 135 stores 14.
                    tmp = tmpcntrl.ReadValue / 10
                Else
                    tmp = tmpcntrl.ReadValue
                End If
                Dim rdBYTE() As Byte = IntToByte(tmp)
                Me.DK411_ConfigBuffer(ADR) = rdBYTE(0)
                Me.DK411_ConfigBuffer(ADR + 1) = rdBYTE(1)
            End If
        Next
    End Sub

    Private Sub SaveParameterToBuffer_ISC(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_IPSelectControl = control
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                ' The read-only network IP control is skipped even when the table lists it, so its
                ' four bytes stay as they were. Other IP controls write four bytes from ByteValue
                ' in order.
                If rw(7) <> "IPS_Cntrl_NetworkIP1_RO" Then
                    Dim ADR As Integer = rw(1)
                    Dim rdBYTE() As Byte = tmpcntrl.ByteValue
                    Me.DK411_ConfigBuffer(ADR) = rdBYTE(0)
                    Me.DK411_ConfigBuffer(ADR + 1) = rdBYTE(1)
                    Me.DK411_ConfigBuffer(ADR + 2) = rdBYTE(2)
                    Me.DK411_ConfigBuffer(ADR + 3) = rdBYTE(3)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Whole-word write of the numeric up-down value.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_NumericUpDown = control
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                Dim rdBYTE() As Byte = IntToByte(tmpcntrl.ReadValue)
                Me.DK411_ConfigBuffer(ADR) = rdBYTE(0)
                Me.DK411_ConfigBuffer(ADR + 1) = rdBYTE(1)
            End If
        Next
    End Sub

    Private Sub SaveParameterToBuffer_CK(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_CheckBox = control
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                ' A tag containing "BIT" means this checkbox owns a single bit of a shared word,
                ' with the bit position taken from GetBitValue. Any other tag writes
                ' ParameterValue as the whole word.
                If rw(2).ToString.Contains("BIT") Then
                    Dim BITVALUE As Integer = GetBitValue(rw(2))
                    Dim tmpv As Integer = tmpcntrl.ParameterValue
                    ' Reads the current word before changing one bit, so other bit controls mapped
                    ' to the same offset keep their values whatever order they are saved in.
                    Dim tmp As UShort = BytesToUshort(Me.DK411_ConfigBuffer(ADR), Me.DK411_ConfigBuffer(ADR + 1))
                    SetClearBIT(tmp, tmpv, BITVALUE)
                    Dim tempWW() As Byte = IntToByte(tmp)
                    Me.DK411_ConfigBuffer(ADR) = tempWW(0)
                    Me.DK411_ConfigBuffer(ADR + 1) = tempWW(1)
                Else
                    Dim rdBYTE() As Byte = IntToByte(tmpcntrl.ParameterValue)
                    Me.DK411_ConfigBuffer(ADR) = rdBYTE(0)
                    Me.DK411_ConfigBuffer(ADR + 1) = rdBYTE(1)
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes 16 scheduler entries of 12 bytes each, made of six two-byte fields. The fields are
    ''' start pressure, day, hour, minute, duration and stop pressure. Entry 3 starts at ADR+36, and
    ''' ParameterList must hold at least 16 entries.
    ''' </summary>
    Private Sub SaveParameterToBuffer_PS(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_SchedulerDK45MKII = control
        Dim rdBYTE() As Byte
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                Dim tmplst As List(Of DK_MultiControls.DK_SchedulerDK45MKII.StructScheduler) = tmpcntrl.ParameterList
                ReDim rdBYTE(1)
                For i As Byte = 0 To 15
                    With tmplst(i)
                        ' Pressures are stored times ten, so a start pressure of 2.5 is written as
                        ' 25.
                        rdBYTE = Me.IntToByte(.StrtPress * 10)
                        Me.DK411_ConfigBuffer(ADR + (i * 12)) = rdBYTE(0)
                        Me.DK411_ConfigBuffer(ADR + 1 + (i * 12)) = rdBYTE(1)
                        ' The day is stored as its position in Days. A day missing from Days gives
                        ' -1 from Array.IndexOf.
                        rdBYTE = Me.IntToByte(Array.IndexOf(Days, .SchDay))
                        Me.DK411_ConfigBuffer(ADR + 2 + (i * 12)) = rdBYTE(0)
                        Me.DK411_ConfigBuffer(ADR + 3 + (i * 12)) = rdBYTE(1)
                        rdBYTE = Me.IntToByte(.SchHour)
                        Me.DK411_ConfigBuffer(ADR + 4 + (i * 12)) = rdBYTE(0)
                        Me.DK411_ConfigBuffer(ADR + 5 + (i * 12)) = rdBYTE(1)
                        rdBYTE = Me.IntToByte(.SchMin)
                        Me.DK411_ConfigBuffer(ADR + 6 + (i * 12)) = rdBYTE(0)
                        Me.DK411_ConfigBuffer(ADR + 7 + (i * 12)) = rdBYTE(1)
                        rdBYTE = Me.IntToByte(.SchDur)
                        Me.DK411_ConfigBuffer(ADR + 8 + (i * 12)) = rdBYTE(0)
                        Me.DK411_ConfigBuffer(ADR + 9 + (i * 12)) = rdBYTE(1)
                        rdBYTE = Me.IntToByte(.StpPress * 10)
                        Me.DK411_ConfigBuffer(ADR + 10 + (i * 12)) = rdBYTE(0)
                        Me.DK411_ConfigBuffer(ADR + 11 + (i * 12)) = rdBYTE(1)
                    End With
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes seven four-byte day values from IntToByte1. Day 6 lands at ADR+24 through ADR+27.
    ''' </summary>
    Private Sub SaveParameterToBuffer_WL(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.WeeklyList = control
        Dim ADR As Integer
        Dim dayindex As Byte
        Dim rdBYTE() As Byte
        Dim rdInt As Integer
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                ADR = rw(1)
                For dayindex = 0 To 6
                    ' The day index must be set before ParameterValue is read, because the getter
                    ' returns the value for the currently selected day.
                    tmpcntrl.ParameterDayIndx = dayindex
                    rdInt = tmpcntrl.ParameterValue
                    rdBYTE = IntToByte1(rdInt)
                    Me.DK411_ConfigBuffer(ADR + (dayindex * 4)) = rdBYTE(0)
                    Me.DK411_ConfigBuffer(ADR + 1 + (dayindex * 4)) = rdBYTE(1)
                    Me.DK411_ConfigBuffer(ADR + 2 + (dayindex * 4)) = rdBYTE(2)
                    Me.DK411_ConfigBuffer(ADR + 3 + (dayindex * 4)) = rdBYTE(3)

                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Three cases. A "_BIT" tag changes one bit of the existing word. The tag "_LSDLNLd" replaces
    ''' only the low two bits. Any other tag writes ReadValue as the whole word.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CB(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_ComboBox = control
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim rdBYTE(2) As Byte
                Dim ADR As Integer = rw(1)
                If InStr(rw(2), "_BIT") Then
                    ' Rebuilds the word from the buffer with the byte at ADR as the low byte, so
                    ' the bit change keeps every other bit.
                    Dim tmp As Integer = (CInt(Me.DK411_ConfigBuffer(ADR + 1)) << 8) + Me.DK411_ConfigBuffer(ADR)
                    SetClearBIT(tmp, tmpcntrl.ReadValue, GetBitValue(rw(2)))
                    rdBYTE = IntToByte(tmp)
                ElseIf rw(2) = "_LSDLNLd" Then
                    Dim tmp As Integer = (CInt(Me.DK411_ConfigBuffer(ADR + 1)) << 8) + Me.DK411_ConfigBuffer(ADR)
                    ' Shifting right then left by 2 clears the two low bits before ReadValue is
                    ' ORed in. With 0x0107 and a value of 2, this gives 0x0104 and then 0x0106. A
                    ' value above 3 would also set higher bits.
                    tmp = tmp >> 2
                    tmp = tmp << 2
                    tmp = tmp Or tmpcntrl.ReadValue
                    rdBYTE = IntToByte(tmp)
                Else
                    rdBYTE = IntToByte(tmpcntrl.ReadValue)
                End If
                Me.DK411_ConfigBuffer(ADR) = rdBYTE(0)
                Me.DK411_ConfigBuffer(ADR + 1) = rdBYTE(1)
            End If
        Next
    End Sub
#End Region

    ''' <summary>
    ''' Stores masked-box text for "_BX_CHAR" rows as a fixed field of column 9 bytes. Spaces become
    ''' '-' and the unused tail is padded with '-', so "AB C" with length 8 stores "AB-C----". Text
    ''' longer than the field overruns tmpchar and throws.
    ''' </summary>
    Private Sub SaveParameterFromBuffer_MK(ByVal control As Control)
        Dim tmpcntrl As DK_MultiControls.DK_MaskedBoxControl = control
        Dim rw As DataRow
        For Each rw In DT_ParameterControls.Rows
            If rw(7) = control.Name Then
                Dim ADR As Integer = rw(1)
                Dim ADR2() As Byte
                ReDim ADR2(rw(9) - 1)
                If rw(2).ToString.Contains("_BX_CHAR") Then
                    Dim tmpstring As String = tmpcntrl.ReadValue
                    tmpstring = tmpstring.Replace(" ", "-")
                    Dim tmpchar(ADR2.Length - 1) As Char
                    Dim i As Integer
                    For i = 0 To tmpstring.Length - 1
                        tmpchar(i) = tmpstring(i)
                        Me.DK411_ConfigBuffer(ADR + i) = AscW(tmpchar(i))
                    Next
                    For i = tmpstring.Length To ADR2.Length - 1
                        tmpchar(i) = "-"c
                        Me.DK411_ConfigBuffer(ADR + i) = AscW(tmpchar(i))
                    Next
                End If

            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the combo's selected text to the output label whose number matches the control name.
    ''' </summary>
    Private Sub GetOutputTextFromControl(ByVal cntrl As Control)
        Dim tmpcntrl As DK_MultiControls.DK_ComboBox = cntrl
        ' Everything after the first 15 characters of the name is taken as the output number. A
        ' name shorter than 15 characters throws, and a suffix outside 1 to 12 changes no label.
        Dim Parameter As String = cntrl.Name.Substring(15, cntrl.Name.Length - 15)
        Select Case Parameter
            Case "1"
                Me.Lbl_Output_fnc_1.Text = tmpcntrl.GetComboBoxSelectedText
            Case "2"
                Me.Lbl_Output_fnc_2.Text = tmpcntrl.GetComboBoxSelectedText
            Case "3"
                Me.Lbl_Output_fnc_3.Text = tmpcntrl.GetComboBoxSelectedText
            Case "4"
                Me.Lbl_Output_fnc_4.Text = tmpcntrl.GetComboBoxSelectedText
            Case "5"
                Me.Lbl_Output_fnc_5.Text = tmpcntrl.GetComboBoxSelectedText
            Case "6"
                Me.Lbl_Output_fnc_6.Text = tmpcntrl.GetComboBoxSelectedText
            Case "7"
                Me.Lbl_Output_fnc_7.Text = tmpcntrl.GetComboBoxSelectedText
            Case "8"
                Me.Lbl_Output_fnc_8.Text = tmpcntrl.GetComboBoxSelectedText
            Case "9"
                Me.Lbl_Output_fnc_9.Text = tmpcntrl.GetComboBoxSelectedText
            Case "10"
                Me.Lbl_Output_fnc_10.Text = tmpcntrl.GetComboBoxSelectedText
            Case "11"
                Me.Lbl_Output_fnc_11.Text = tmpcntrl.GetComboBoxSelectedText
            Case "12"
                Me.Lbl_Output_fnc_12.Text = tmpcntrl.GetComboBoxSelectedText
        End Select
    End Sub
End Class
End Namespace
