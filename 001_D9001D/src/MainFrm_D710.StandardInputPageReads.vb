' Reads the standard digital-input settings from the form back into the configuration structures.
' Each of the twelve inputs is handled the same way. The selected indexes of its seven combo boxes
' fill an INDataPars value, RevParseInputData packs that into a UShort, and the result goes into
' CnfgIOPrm.DigINParam at the input number minus one. When an input's function box is at index 0,
' its masked text box text is converted to bytes and sized to match the existing string field in
' CnfgInStr1Prm. Any exception stops the inputs not yet processed, while those already processed
' keep their new values.
Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Shared helper whose StrToChr turns each input's masked text into the byte array stored in
    ''' CnfgInStr1Prm.
    ''' </summary>
    Private ComFunc As New CommonFunctions
    ''' <summary>
    ''' Holds one byte array per digital input. The current length of each array sets the size that
    ''' new text is fitted to, so every DigINnnStr field must already hold an array before
    ''' GetPageStdInConfig runs.
    ''' </summary>
    Public CnfgInStr1Prm As ConfigStrctr.InStrPrm1Strctr


    ''' <summary>
    ''' Walks DigIN01 to DigIN12 in order, doing the same three steps for each: pack the combo
    ''' selections into one word, store the word, then copy the text only when the function
    ''' selection is index 0.
    ''' </summary>
    Private Sub GetPageStdInConfig()

        Try
            ' One INDataPars is reused for all twelve inputs. Each block sets the same seven
            ' fields before packing, so no field set here carries over from the previous input.
            Dim InParam As INDataPars
            Dim ParseInputData As UShort
            Dim Temp As Byte()

            ' The fields take list positions, not item text, so the item order in each combo box
            ' must match the encoding that RevParseInputData expects. Reordering items in the
            ' designer changes the packed value.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex

            ' Packs the seven selections into the single UShort word kept for this input.
            ParseInputData = RevParseInputData(InParam)

            ' Slot 0 belongs to DigIN01, and every later input uses its number minus one.
            CnfgIOPrm.DigINParam(0) = ParseInputData

            ' Only function index 0 takes the text box contents. For any other function, this
            ' input's string in CnfgInStr1Prm is left exactly as it was.
            If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' Fits the bytes to the fixed field size. For a 16-byte field, the text "PUMP"
                ' gives 4 bytes, which grow to 16 with bytes 4 to 15 set to zero. Text longer than
                ' 16 bytes is cut at 16. If the field holds no array, reading Length throws, and
                ' the Catch ends the whole pass.
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN01Str.Length - 1)
                ' Assigns the resized array itself, so the field now refers to Temp rather than to
                ' its previous array.
                CnfgInStr1Prm.DigIN01Str = Temp
            Else

            End If

            ' DigIN02 follows the same steps and writes to slot 1 and DigIN02Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(1) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = Temp
            Else

            End If

            ' DigIN03 writes to slot 2 and DigIN03Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(2) = ParseInputData

            ' As with the other inputs, the text is copied only when the function box is at index
            ' 0.
            If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = Temp
            Else

            End If

            ' DigIN04 writes to slot 3 and DigIN04Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(3) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = Temp
            Else

            End If

            ' DigIN05 writes to slot 4 and DigIN05Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(4) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = Temp
            Else

            End If

            ' DigIN06 writes to slot 5 and DigIN06Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(5) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = Temp
            Else

            End If

            ' DigIN07 writes to slot 6 and DigIN07Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(6) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN07Str.Length - 1)
                CnfgInStr1Prm.DigIN07Str = Temp
            Else

            End If

            ' DigIN08 writes to slot 7 and DigIN08Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(7) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN08Str.Length - 1)
                CnfgInStr1Prm.DigIN08Str = Temp
            Else

            End If

            ' DigIN09 writes to slot 8 and DigIN09Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN09.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN09.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN09.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN09.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN09.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN09.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(8) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN09.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN09Str.Length - 1)
                CnfgInStr1Prm.DigIN09Str = Temp
            Else

            End If

            ' DigIN10 writes to slot 9 and DigIN10Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN10.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN10.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN10.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN10.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN10.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN10.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(9) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN10.Text)
                ' The same resize rule applies. DigIN10Str's current length decides whether the
                ' text is padded with zeros or cut short.
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN10Str.Length - 1)
                CnfgInStr1Prm.DigIN10Str = Temp
            Else

            End If

            ' DigIN11 writes to slot 10 and DigIN11Str.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN11.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN11.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN11.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN11.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN11.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN11.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(10) = ParseInputData

            If CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN11.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN11Str.Length - 1)
                CnfgInStr1Prm.DigIN11Str = Temp
            Else

            End If

            ' DigIN12 is the last input and writes to slot 11, the highest index written here.
            InParam.InpFunc = CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex
            InParam.LatchTyp = CmbBx_Cnfg_Ltch_DigIN12.SelectedIndex
            InParam.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN12.SelectedIndex
            InParam.SmplTyp = CmbBx_Cnfg_Smpl_DigIN12.SelectedIndex
            InParam.ContcTyp = CmbBx_Cnfg_Cntc_DigIN12.SelectedIndex
            InParam.SwtchTyp = CmbBx_Cnfg_Swtc_DigIN12.SelectedIndex
            InParam.InpDly = CmbBx_Cnfg_IDly_DigIN12.SelectedIndex

            ParseInputData = RevParseInputData(InParam)

            CnfgIOPrm.DigINParam(11) = ParseInputData

            ' If this is false, DigIN12Str keeps its earlier bytes, as for every other input.
            If CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex = 0 Then
                Temp = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN12.Text)
                ReDim Preserve Temp(CnfgInStr1Prm.DigIN12Str.Length - 1)
                CnfgInStr1Prm.DigIN12Str = Temp
            Else

            End If


        Catch ex As Exception
            ' Errors are shown only when isShowMsg is set and are otherwise dropped silently.
            ' Either way, the caller gets no signal that some inputs were left unread.
            If isShowMsg Then MsgBox("GetPageStdInConfig() : ---> " & ex.Message, MsgBoxStyle.Information + MsgBoxStyle.OkOnly, MBVariable.MsgBxPrgTitleStr)
        End Try
    End Sub

End Class
End Namespace
