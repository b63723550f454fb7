' Moves parameter values between the form's custom controls and the DK124_ConfigBuffer byte array,
' in both directions. Each method gets a control, casts it to the control type it expects, and
' scans every row of DT_ParameterControls for rows whose column 7 holds the control's name. Column
' 1 of such a row gives the buffer offset, and other columns give a type string, a label and a
' length. Load methods decode the bytes at that offset into the control, and save methods encode
' the control's value back into the same bytes, so each load/save pair must agree on the layout.
' Most values take two bytes, bit-type parameters share a 16-bit word, and the bank configuration
' spreads one total over up to three word slots.
Namespace D9001D
Partial Public Class frmGlobalMain_124
    Inherits Form

#Region "Load Parameter"

    ''' <summary>
    ''' Reads the connection type word at the row offset, then rebuilds the bank's total by adding
    ''' the word slots that this type uses. The slots sit at base, base+2 and base+4, where the base
    ''' comes from the bank number.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_BankConfig(control As Control)
        ' This implicit conversion raises InvalidCastException if a control of another type is
        ' passed in. The same holds for every method here.
        Dim bankConfig As DK_MultiControls.BankConfiguration_124 = control
        Dim DT_Row As DataRow
        Dim bankByteLenght As Byte
        Dim addrPrm As Integer
        Dim valSplit As Integer
        Dim ConnType As Integer

        ' Every row is checked, so several rows bearing this control's name are each applied in
        ' turn, and the last one wins.
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = bankConfig.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                ConnType = bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1))
                ' Type codes above 6 are not stored as they are. They fall back to 0.
                If ConnType > 6 Then
                    bankConfig.ConnType = 0
                Else
                    bankConfig.ConnType = CByte(ConnType)
                End If
                ' The last two characters of column 4 are converted to the bank number, so the
                ' label must end in two digits. For example, a label ending in "03" gives bank 3.
                bankByteLenght = DT_Row(4).Substring(DT_Row(4).Length - 2)
                ' Slots start 48 bytes past the connection-type word, and each bank is 4 bytes
                ' further on. Bank 3 at row offset 100 gives a base of 100 + 48 + 2 * 4 = 156.
                addrPrm += 48 + (bankByteLenght - 1) * 4

                ' A connection type that matches no case leaves ValCap as it was.
                Select Case bankConfig.ConnType
                    Case DK_MultiControls.ConnectionType.AABAAC
                        ' Three consecutive slots are added together. The save routine writes the
                        ' rounded ValCap / 3 into each slot, so a saved 100 comes back as 33 * 3 =
                        ' 99.
                        valSplit = UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        addrPrm += 2
                        valSplit += UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        addrPrm += 2
                        valSplit += UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        bankConfig.ValCap = valSplit
                    Case DK_MultiControls.ConnectionType.A
                        valSplit = UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        bankConfig.ValCap = valSplit
                    ' Skips the first slot and reads only the middle one at base+2.
                    Case DK_MultiControls.ConnectionType.BB
                        addrPrm += 2
                        valSplit = UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        bankConfig.ValCap = valSplit
                    ' Reads only the third slot at base+4.
                    Case DK_MultiControls.ConnectionType.CCCC
                        addrPrm += 4
                        valSplit = UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        bankConfig.ValCap = valSplit
                    ' Adds the first two slots at base and base+2.
                    Case DK_MultiControls.ConnectionType.AB
                        valSplit = UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        addrPrm += 2
                        valSplit += UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        bankConfig.ValCap = (valSplit)
                    ' Adds the slots at base+2 and base+4. The skipped first slot must match the
                    ' save routine.
                    Case DK_MultiControls.ConnectionType.BC
                        addrPrm += 2
                        valSplit = UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        addrPrm += 2
                        valSplit += UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        bankConfig.ValCap = (valSplit)
                    ' Adds the slots at base and base+4, skipping the middle one.
                    Case DK_MultiControls.ConnectionType.AC
                        valSplit = UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        addrPrm += 4
                        valSplit += UShortToShort(bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1)))
                        bankConfig.ValCap = (valSplit)
                End Select
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies the row's two-byte word into the control. If the control rejects it, the error is
    ''' shown with column 4 as the label, and loading goes on with later rows.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CPhi(control As Control)
        Dim DT_Row As DataRow
        Dim CosPhiControl As DK_MultiControls.DK_CosPhi_124 = control
        Dim addrPrm As Integer
        Dim prmValue As Integer
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = CosPhiControl.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                prmValue = bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1))
                Try
                    CosPhiControl.ReadValue = prmValue
                Catch ex As Exception
                    MessageBox.Show(DT_Row(4) + ":  " + ex.Message)
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same two-byte load as the cos phi control, except that a rejected value silently resets the
    ''' control to 0.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_NC(control As Control)
        Dim DT_Row As DataRow
        Dim NumericControl As DK_MultiControls.DK_NumericUpDown = control
        Dim addrPrm As Integer
        Dim prmValue As Integer
        For Each DT_Row In DT_ParameterControls.Rows
            ' The row named NM_Cntrl_TestScreenCommandAddr is always skipped, so that control is
            ' never filled from the buffer here. The GoTo to the label just before Next works as a
            ' continue.
            If DT_Row(7) = "NM_Cntrl_TestScreenCommandAddr" Then
                GoTo NextDT_Row
            End If
            If DT_Row(7) = NumericControl.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                prmValue = bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1))
                Try
                    NumericControl.ReadValue = prmValue
                Catch ex As Exception
                    NumericControl.ReadValue = 0
                End Try
            End If
NextDT_Row:
        Next
    End Sub

    ''' <summary>
    ''' Sets the check box from either one bit of a shared word or a full word. The choice depends
    ''' on whether the type column (column 2) contains "BIT".
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CK(control As Control)
        Dim DT_Row As DataRow
        Dim CheckBox As DK_MultiControls.DK_CheckBox = control

        Dim addrPrm As Integer
        Dim prmValue As Integer
        Dim prmFullValue As UInt16
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = CheckBox.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                If DT_Row(2).ToString.Contains("BIT") = True Then
                    Dim iBit As Integer
                    ' GetBitValue takes the bit index from the type string. The whole 16-bit word
                    ' is read so that GetBitParameterValue can pick out that bit.
                    iBit = GetBitValue(DT_Row(2))
                    prmFullValue = BytesToUshort(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1))
                    prmValue = GetBitParameterValue(prmFullValue, iBit)
                    CheckBox.ParameterValue = prmValue
                Else
                    prmValue = bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1))
                    CheckBox.ParameterValue = prmValue
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Works like the check box load, but the result goes through ReadValue, with 0 as the fallback
    ''' when the control rejects it.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_CB(control As Control)
        Dim DT_Row As DataRow
        Dim ComboBox As DK_MultiControls.DK_ComboBox = control

        Dim addrPrm As Integer
        Dim prmValue As Integer
        Dim prmFullValue As UInt16
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = ComboBox.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                ' Reset for each matched row, so a value from a previous row cannot carry over.
                prmValue = 0
                If DT_Row(2).ToString.Contains("BIT") = True Then
                    Dim iBit As Integer
                    iBit = GetBitValue(DT_Row(2))
                    prmFullValue = BytesToUshort(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1))
                    prmValue = GetBitParameterValue(prmFullValue, iBit)
                Else
                    prmValue = bytesToInt(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1))
                End If
                Try
                    ComboBox.ReadValue = prmValue
                Catch ex As Exception
                    ComboBox.ReadValue = 0
                End Try
            End If
        Next
    End Sub

    ''' <summary>
    ''' Loads a text parameter from column 9 bytes of the buffer. Only rows whose type contains
    ''' "_BX_CHAR" are read, and other types leave the control untouched.
    ''' </summary>
    Private Sub LoadParameterFromBuffer_MK(control As Control)
        Dim DT_Row As DataRow
        Dim MaskControl As DK_MultiControls.DK_MaskedBoxControl = control
        Dim addrPrm As Integer
        Dim prmArray() As Byte
        Dim prmString As String
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = MaskControl.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                ReDim prmArray(CInt(DT_Row(9)) - 1)
                If DT_Row(2).ToString.Contains("_BX_CHAR") = True Then
                    prmString = ""
                    prmString = GetCharArrayFromBuffer(DK124_ConfigBuffer, CInt(addrPrm), CInt(DT_Row(9)))
                    MaskControl.ReadValue = prmString
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Fills SndTable(1, channel, 0..1) from 4-byte records that start at startIndex. The first
    ''' word of each record goes to column 0, and the word two bytes later goes to column 1.
    ''' </summary>
    Private Sub LoadPrmFromBuffer_TempResistor(ByVal startIndex As Integer)
        Dim addr As Integer
        Dim numCH As Integer
        Dim value As Integer
        Dim index As Integer
        Try
            addr = startIndex
            numCH = 0
            ' The bound 1698 fixes the last record. For example, startIndex 1662 yields (1698 -
            ' 1662) / 4 + 1 = 10 channels. The second loop starts 2 later and ends 2 later, so
            ' both loops cover the same number of records.
            For index = addr To 1698 Step 4
                value = bytesToInt(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                ' CShort raises an overflow for words above 32767. The Catch then ends the load,
                ' and channels already written stay in the table.
                SndTable(1, numCH, 0) = CShort(value)
                numCH += 1
            Next
            numCH = 0
            ' This second pass reads the other word of each record. numCH is reset so the channels
            ' line up with the first pass.
            For index = startIndex + 2 To 1700 Step 4
                value = bytesToInt(DK124_ConfigBuffer(index), DK124_ConfigBuffer(index + 1))
                SndTable(1, numCH, 1) = CShort(value)
                numCH += 1
            Next
        Catch ex As Exception
            ' Errors are shown only when EXCEPTION_MSG_PERMISSION is set; otherwise they are
            ' dropped.
            If EXCEPTION_MSG_PERMISSION Then MessageBox.Show("frmGlobalMain_124/LoadPrmFromBuffer_TempResistor()" + vbCrLf + ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

#End Region

#Region "Save Parameter"

    ''' <summary>
    ''' Writes the input controller's configuration word at the row offset. Then, if one of its
    ''' input strings is selected, it copies the user's text into a string area found from the
    ''' parameter number.
    ''' </summary>
    Private Sub SaveParameterToBuffer_IC(control As Control)
        Dim DT_Row As DataRow
        Dim InpControl As DK_MultiControls.DK_InputController411 = control

        Dim Par_Number() As String
        Dim inValue As Integer
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = control.Name Then
                ' Column 0 must hold at least one comma, because the part after the first comma is
                ' passed to GetParameterAddress. A value without a comma makes Par_Number(1) fail.
                Par_Number = DT_Row(0).ToString.Split(CChar(","))
                Dim DK124_ConfigBufferAddress As Integer
                DK124_ConfigBufferAddress = DT_Row(1)
                Dim paramAddr As Integer
                paramAddr = GetParameterAddress(Par_Number(1))
                Dim paraValue As UInt16
                Dim paraMSB As Byte
                Dim paraLSB As Byte
                paraValue = InpControl.ReadParamterConfigValue
                ' The word is split by masking and shifting. For example, 0x1234 puts LSB 0x34 at
                ' the offset and MSB 0x12 at offset+1.
                paraLSB = CByte(paraValue And &HFF)
                paraMSB = CByte((paraValue >> 8) And &HFF)
                DK124_ConfigBuffer(DK124_ConfigBufferAddress) = paraLSB
                DK124_ConfigBuffer(DK124_ConfigBufferAddress + 1) = paraMSB

                inValue = InpControl.IsInputStringSelected
                ' A negative result means no string is selected, and the string area is left
                ' alone.
                If inValue > -1 Then
                    ' Strings sit 22 bytes apart, so selection 2 writes from paramAddr + 44. The
                    ' text length is not limited here, so it must fit in 22 bytes to keep the next
                    ' string intact.
                    paramAddr += inValue * 22
                    Dim inputByte As Char()
                    inputByte = InpControl.GetUserString
                    For index As Integer = 0 To inputByte.Length - 1
                        ' Each character is stored as one byte, and CByte raises an overflow for
                        ' character codes above 255. No terminator is written, so shorter text
                        ' leaves the earlier trailing bytes in place.
                        DK124_ConfigBuffer(paramAddr + index) = CByte(AscW(inputByte(index)))
                    Next
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the first 48 entries of ReadParameterValue2 as single bytes from offset+1 onward. The
    ''' byte at the row offset itself is not changed.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS(control As Control)
        Dim DT_Row As DataRow
        Dim USS_Control As DK_MultiControls.DK_ScreenSelection = control
        Dim addrPrm As Integer
        Dim prmValue() As Integer

        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = control.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                prmValue = USS_Control.ReadParameterValue2
                For index As Integer = 0 To 48 - 1
                    ' The array must have at least 48 entries, and each entry must lie in 0..255
                    ' for CByte.
                    DK124_ConfigBuffer(addrPrm + 1 + index) = CByte(prmValue(index))
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Same 48-byte write as SaveParameterToBuffer_USS, here for the _124 screen selection control.
    ''' </summary>
    Private Sub SaveParameterToBuffer_USS_124(control As Control)
        Dim DT_Row As DataRow
        Dim USS_Control As DK_MultiControls.DK_ScreenSelection_124 = control
        Dim addrPrm As Integer
        Dim prmValue() As Integer

        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = control.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                prmValue = USS_Control.ReadParameterValue2
                For index As Integer = 0 To 48 - 1
                    DK124_ConfigBuffer(addrPrm + 1 + index) = CByte(prmValue(index))
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' Stores the combo control's value as two bytes. The two target-cos parameters are shifted
    ''' before they are stored.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CC(control As Control)
        Dim DT_Row As DataRow
        Dim CC_Control As DK_MultiControls.DK_ComboControl = control
        Dim addrPrm As Integer
        Dim prmArray() As Byte
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = CC_Control.Name Then
                addrPrm = CType(DT_Row(1), Integer)
                ReDim prmArray(2 - 1)
                ' For aTARGETCOS1/2, values of 800 or more are stored minus 600 (950 becomes 350),
                ' and values of -800 or less are stored plus 999 (-900 becomes 99). Any value in
                ' between keeps the two zero bytes from the ReDim, so 0 is written.
                If DT_Row(0) = "aTARGETCOS1" Or DT_Row(0) = "aTARGETCOS2" Then
                    If CC_Control.ReadValue >= 800 Then
                        prmArray = IntToByte(CC_Control.ReadValue - 600)
                    ElseIf CC_Control.ReadValue <= -800 Then
                        prmArray = IntToByte(CC_Control.ReadValue + 999)
                    End If
                Else
                    prmArray = IntToByte(CC_Control.ReadValue)
                End If
                DK124_ConfigBuffer(addrPrm) = prmArray(0)
                DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' The funktion convert from geometrical connection into byte array.
    ''' </summary>
    ''' <param name="control"></param>
    ''' <remarks></remarks>
    Private Sub SaveParameterToBuffer_BankConfig(control As Control)
        ' Writes the connection type word, then splits ValCap evenly over the slots that the type
        ' uses (three, two or one). It uses the same base offsets that the load routine reads.
        Dim bankConfig As DK_MultiControls.BankConfiguration_124 = control
        Dim DT_Row As DataRow
        Dim valueSplit As Short = 0
        Dim value124Conf As Double = 0
        Dim value124ConfString As String = ""
        Dim addrPrm As Integer
        Dim BankByte As Byte
        Dim prmArray(2 - 1) As Byte
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = bankConfig.Name Then
                addrPrm = CInt(DT_Row(1))
                prmArray = IntToByte(bankConfig.ConnType)
                DK124_ConfigBuffer(addrPrm) = prmArray(0)
                DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)

                ' Same bank base as the load: the bank number comes from the last two characters
                ' of column 4, and base = offset + 48 + (bank - 1) * 4.
                BankByte = DT_Row(4).Substring(DT_Row(4).Length - 2)
                addrPrm += 48 + (BankByte - 1) * 4
                Select Case bankConfig.ConnType
                    Case DK_MultiControls.ConnectionType.AABAAC
                        ' ValCap is divided by 10 and by the slot count, rounded to one decimal
                        ' through the "0.0" string, then multiplied by 10 again. For example,
                        ' ValCap 100 gives 3.333, then "3.3", then 33 in each of the three slots.
                        value124Conf = bankConfig.ValCap / 10 / 3
                        ' Both ToString and CDbl use the current culture, so the decimal separator
                        ' written here is the one parsed back.
                        value124ConfString = value124Conf.ToString("0.0")
                        value124Conf = CDbl(value124ConfString) * 10
                        valueSplit = CShort(value124Conf)
                        prmArray = IntToByte(CUShort(valueSplit))
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        addrPrm += 2
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        addrPrm += 2
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        ' Continue For moves on to the next row. The rest of the loop body holds
                        ' no code.
                        Continue For
                    Case DK_MultiControls.ConnectionType.A
                        ' Single-slot types write the whole rounded value. For example, 257
                        ' becomes 25.7 and then 257, written at base (A), base+2 (BB) or base+4
                        ' (CCCC).
                        value124Conf = bankConfig.ValCap / 10
                        value124ConfString = value124Conf.ToString("0.0")
                        value124Conf = CDbl(value124ConfString) * 10
                        valueSplit = CShort(value124Conf)
                        prmArray = IntToByte(CUShort(valueSplit))
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        Continue For
                    Case DK_MultiControls.ConnectionType.BB
                        value124Conf = bankConfig.ValCap / 10
                        value124ConfString = value124Conf.ToString("0.0")
                        value124Conf = CDbl(value124ConfString) * 10
                        valueSplit = CShort(value124Conf)
                        prmArray = IntToByte(CUShort(valueSplit))
                        addrPrm += 2
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        Continue For
                    Case DK_MultiControls.ConnectionType.CCCC
                        value124Conf = bankConfig.ValCap / 10
                        value124ConfString = value124Conf.ToString("0.0")
                        value124Conf = CDbl(value124ConfString) * 10
                        valueSplit = CShort(value124Conf)
                        prmArray = IntToByte(CUShort(valueSplit))
                        addrPrm += 4
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        Continue For
                    Case DK_MultiControls.ConnectionType.AB
                        ' Two-slot types write half the value into each slot. For example, 100
                        ' becomes 5.0 and then 50, written twice. AB uses base and base+2, BC uses
                        ' base+2 and base+4, and AC uses base and base+4.
                        value124Conf = bankConfig.ValCap / 10 / 2
                        value124ConfString = value124Conf.ToString("0.0")
                        value124Conf = CDbl(value124ConfString) * 10
                        valueSplit = CShort(value124Conf)
                        prmArray = IntToByte(CUShort(valueSplit))
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        addrPrm += 2
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        Continue For
                    Case DK_MultiControls.ConnectionType.BC
                        value124Conf = bankConfig.ValCap / 10 / 2
                        value124ConfString = value124Conf.ToString("0.0")
                        value124Conf = CDbl(value124ConfString) * 10
                        valueSplit = CShort(value124Conf)
                        prmArray = IntToByte(CUShort(valueSplit))
                        addrPrm += 2
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        addrPrm += 2
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        Continue For
                    Case DK_MultiControls.ConnectionType.AC
                        value124Conf = bankConfig.ValCap / 10 / 2
                        value124ConfString = value124Conf.ToString("0.0")
                        value124Conf = CDbl(value124ConfString) * 10
                        valueSplit = CShort(value124Conf)
                        prmArray = IntToByte(CUShort(valueSplit))
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        addrPrm += 4
                        DK124_ConfigBuffer(addrPrm) = prmArray(0)
                        DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                        Continue For
                End Select


            End If
        Next
    End Sub

    ''' <summary>
    ''' Writes the cos phi control's ReadValue as two bytes at the row offset through IntToByte.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CPhi(control As Control)
        Dim DT_Row As DataRow
        Dim CosPhiControl As DK_MultiControls.DK_CosPhi_124 = control
        Dim addrPrm As Integer
        Dim prmArray(2 - 1) As Byte
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = CosPhiControl.Name Then
                addrPrm = CInt(DT_Row(1))
                prmArray = IntToByte(CosPhiControl.ReadValue)
                DK124_ConfigBuffer(addrPrm) = prmArray(0)
                DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Copies four bytes from ByteValue to offset..offset+3 in array order. ByteValue must hold at
    ''' least four bytes.
    ''' </summary>
    Private Sub SaveParameterToBuffer_ISC(control As Control)
        Dim DT_Row As DataRow
        Dim IPSelControl As DK_MultiControls.DK_IPSelectControl = control

        Dim addrPrm As Integer
        Dim prmArray() As Byte
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = control.Name Then
                addrPrm = CInt(DT_Row(1))
                prmArray = IPSelControl.ByteValue
                DK124_ConfigBuffer(addrPrm) = prmArray(0)
                DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                DK124_ConfigBuffer(addrPrm + 2) = prmArray(2)
                DK124_ConfigBuffer(addrPrm + 3) = prmArray(3)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Two-byte save that mirrors LoadParameterFromBuffer_NC, including the skip of the
    ''' NM_Cntrl_TestScreenCommandAddr row.
    ''' </summary>
    Private Sub SaveParameterToBuffer_NC(control As Control)
        Dim DT_Row As DataRow
        Dim NumericControl As DK_MultiControls.DK_NumericUpDown = control

        Dim addrPrm As Integer
        Dim prmArray(2 - 1) As Byte
        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = "NM_Cntrl_TestScreenCommandAddr" Then
                GoTo NextDT_Row
            End If
            If DT_Row(7) = NumericControl.Name Then
                addrPrm = CInt(DT_Row(1))
                prmArray = IntToByte(NumericControl.ReadValue)
                DK124_ConfigBuffer(addrPrm) = prmArray(0)
                DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
            End If
NextDT_Row:
        Next
    End Sub

    ''' <summary>
    ''' Saves a check box either as a whole word or as one bit inside a word shared with other
    ''' parameters. The choice depends on "BIT" in column 2.
    ''' </summary>
    Private Sub SaveParameterToBuffer_CK(control As Control)
        Dim DT_Row As DataRow
        Dim CheckControl As DK_MultiControls.DK_CheckBox = control

        Dim addrPrm As Integer

        For Each DT_Row In DT_ParameterControls.Rows
            If DT_Row(7) = CheckControl.Name Then
                addrPrm = CInt(DT_Row(1))
                If DT_Row(2).ToString.Contains("BIT") = True Then
                    Dim iBit As Integer
                    Dim bitValue As Integer
                    iBit = GetBitValue(DT_Row(2))
                    bitValue = CheckControl.ParameterValue
                    ' The current word is read from the buffer first and then passed to
                    ' SetClearBIT with the bit index. So the other bits in the word come from
                    ' whatever the buffer already holds, and the buffer should be loaded before
                    ' saving.
                    Dim ushortValue As UInt16 = BytesToUshort(DK124_ConfigBuffer(addrPrm), DK124_ConfigBuffer(addrPrm + 1))
                    SetClearBIT(ushortValue, bitValue, iBit)
                    Dim prmArray() As Byte = IntToByte(ushortValue)
                    DK124_ConfigBuffer(addrPrm) = prmArray(0)
                    DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                Else
                    ' Without "BIT", ParameterValue fills the whole two-byte word.
                    Dim prmArray() As Byte = IntToByte(CheckControl.ParameterValue)
                    DK124_ConfigBuffer(addrPrm) = prmArray(0)
                    DK124_ConfigBuffer(addrPrm + 1) = prmArray(1)
                End If
            End If
        Next
    End Sub

#End Region

End Class
End Namespace
