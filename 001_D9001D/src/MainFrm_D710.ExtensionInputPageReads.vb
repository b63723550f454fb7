' Reads the digital-input settings for inputs 13 to 44 from the configuration page and stores them
' in the shared configuration records. For each input, six combo-box choices and a fixed zero
' switch type go into one INDataPars value. RevParseInputData packs that value into a 16-bit word,
' which is written to CnfgIOPrm.DigINParam at the input number minus one. When an input's function
' combo is on its first item, the text of its masked box is also converted to bytes by StrToChr
' and fitted to the stored length. Those bytes go to CnfgInStr2Prm for inputs 13 to 24,
' CnfgInStr3Prm for 25 to 36, or CnfgInStr4Prm for 37 to 44. All inputs run in rising order inside
' one Try, so the first exception stops the rest and is reported in a message box.
Option Strict Off
Option Explicit On

Imports DT_Logo
Imports System.IO.Ports
Imports DK_MultiControls
Imports AquaGauge

Namespace D9001D
Partial Public Class MainFrm_D710
    Inherits System.Windows.Forms.Form

#Region "Get Data On Page"

    '######################################   I/O Boards Entrada   #############################################################

    '------------------------------------------------------------
    'click OK, Get data from Config Input Page 
    '------------------------------------------------------------
    Private Sub GetPageExtInConfig()
        ' Holds the packed word from RevParseInputData. Option Strict is Off, so the result is
        ' converted implicitly, and a returned value outside 0 to 65535 raises OverflowException,
        ' which ends the whole read in the Catch.
        Dim NewValue As UInt16
        ' One INDataPars value is reused for all 32 inputs. Each of the seven fields set below is
        ' reassigned before every RevParseInputData call, so none of those fields keeps the
        ' previous input's setting.
        Dim InData As INDataPars
        ' Scratch buffer for one input's text bytes. Each text block refills and resizes it, then
        ' hands it to the matching store member.
        Dim DataByte() As Byte
        Try
            '####### Port K Entry
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex
            ' Each field takes the combo's SelectedIndex directly, so the packed code is the
            ' position of the chosen item. Reordering a combo's items changes the stored value
            ' even when the visible text stays the same.
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN13.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN13.SelectedIndex
            ' SelectedIndex is -1 when no item is chosen. With Option Strict Off this is converted
            ' implicitly to the field's type, and a conversion that cannot hold -1 throws into the
            ' Catch.
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN13.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN13.SelectedIndex
            ' The switch type is set to 0 for every input handled here, because no control on this
            ' page supplies it.
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN13.SelectedIndex
            ' RevParseInputData reads the whole InData value, so it must run only after all seven
            ' fields for this input are set. Calling it earlier would pack a mix of this input's
            ' settings and the previous input's.
            NewValue = RevParseInputData(InData)
            ' Slots are zero-based while input numbers start at 13. Input 13 goes to
            ' DigINParam(12), and the last input, 44, goes to DigINParam(43); only slots 12 to 43
            ' are written by this method.
            CnfgIOPrm.DigINParam(12) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN13.SelectedIndex = 0) Then
                '--- Read input 13 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN13.Text)
                ' Resizes the bytes to exactly the length of the array already stored for this
                ' input, so that length fixes the saved size. With a stored length of 16, text
                ' giving 10 bytes becomes 16 bytes ending in six zeros, and text giving 20 bytes
                ' keeps only the first 16. If the stored array is Nothing, reading its Length
                ' throws and the Catch ends the read.
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN13Str.Length - 1)
                ' Reached only when the function combo is on its first item. For any other
                ' function choice, this input's stored text keeps its earlier bytes unchanged.
                CnfgInStr2Prm.DigIN13Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex
            ' Same steps as for input 13, moved up by one: input 14's combo choices are packed and
            ' the word lands in DigINParam(13).
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN14.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN14.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN14.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN14.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN14.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' The configuration word is written before the text block below. If the text step
            ' throws, this input's word is already updated, but its text and all later inputs are
            ' not.
            CnfgIOPrm.DigINParam(13) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN14.SelectedIndex = 0) Then
                '--- Read input 14 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN14.Text)
                ' Inputs 13 to 24 keep their text in CnfgInStr2Prm. In every block, the length
                ' used for the ReDim comes from the same member that the next line overwrites,
                ' here DigIN14Str.
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN14Str.Length - 1)
                ' The member is replaced by the resized buffer as a whole, so its length stays
                ' what it was before, because the ReDim just used that length.
                CnfgInStr2Prm.DigIN14Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex
            ' Input 15 takes its own latch, alarm, sampling, contact and delay choices; the packed
            ' word goes to DigINParam(14).
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN15.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN15.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN15.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN15.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN15.SelectedIndex
            NewValue = RevParseInputData(InData)
            CnfgIOPrm.DigINParam(14) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN15.SelectedIndex = 0) Then
                '--- Read input 15 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN15.Text)
                ' If StrToChr returns an empty array for an empty text box, this ReDim fills every
                ' stored position with zero bytes rather than shortening the entry.
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN15Str.Length - 1)
                CnfgInStr2Prm.DigIN15Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN16.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN16.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN16.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN16.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN16.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 16 maps to slot 15, following the same input-minus-one rule.
            CnfgIOPrm.DigINParam(15) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN16.SelectedIndex = 0) Then
                '--- Read input 16 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN16.Text)
                ' The size comes from DigIN16Str, so changing that member's length elsewhere
                ' changes how many bytes of input 16's text are kept here.
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN16Str.Length - 1)
                CnfgInStr2Prm.DigIN16Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN17.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN17.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN17.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN17.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN17.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 17 maps to slot 16. Each block writes its results as soon as they are
            ' computed, so a failure from input 18 onward still leaves inputs 13 to 17 saved.
            CnfgIOPrm.DigINParam(16) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN17.SelectedIndex = 0) Then
                '--- Read input 17 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN17.Text)
                ' The function combo decides whether text is read at all. Picking a non-first
                ' function for input 17 skips this block, even if the text box holds new text.
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN17Str.Length - 1)
                CnfgInStr2Prm.DigIN17Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN18.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN18.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN18.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN18.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN18.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 18 maps to slot 17 of DigINParam.
            CnfgIOPrm.DigINParam(17) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN18.SelectedIndex = 0) Then
                '--- Read input 18 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN18.Text)
                ' For input 18 the fitted length is taken from DigIN18Str in CnfgInStr2Prm.
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN18Str.Length - 1)
                CnfgInStr2Prm.DigIN18Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN19.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN19.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN19.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN19.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN19.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 19 maps to slot 18.
            CnfgIOPrm.DigINParam(18) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN19.SelectedIndex = 0) Then
                '--- Read input 19 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN19.Text)
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN19Str.Length - 1)
                CnfgInStr2Prm.DigIN19Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN20.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN20.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN20.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN20.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN20.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 20 maps to slot 19.
            CnfgIOPrm.DigINParam(19) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN20.SelectedIndex = 0) Then
                '--- Read input 20 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN20.Text)
                ' Text longer than DigIN20Str is cut at that length, and text shorter than it is
                ' padded with zero bytes up to it.
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN20Str.Length - 1)
                CnfgInStr2Prm.DigIN20Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN21.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN21.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN21.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN21.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN21.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 21 maps to slot 20.
            CnfgIOPrm.DigINParam(20) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN21.SelectedIndex = 0) Then
                '--- Read input 21 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN21.Text)
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN21Str.Length - 1)
                CnfgInStr2Prm.DigIN21Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN22.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN22.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN22.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN22.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN22.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 22 maps to slot 21.
            CnfgIOPrm.DigINParam(21) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN22.SelectedIndex = 0) Then
                '--- Read input 22 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN22.Text)
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN22Str.Length - 1)
                ' Storing happens only after the ReDim, so the member never holds an array of a
                ' different length than before.
                CnfgInStr2Prm.DigIN22Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN23.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN23.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN23.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN23.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN23.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 23 maps to slot 22.
            CnfgIOPrm.DigINParam(22) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN23.SelectedIndex = 0) Then
                '--- Read input 23 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN23.Text)
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN23Str.Length - 1)
                CnfgInStr2Prm.DigIN23Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN24.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN24.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN24.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN24.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN24.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 24 maps to slot 23 and is the last input whose text belongs to CnfgInStr2Prm.
            CnfgIOPrm.DigINParam(23) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN24.SelectedIndex = 0) Then
                '--- Read input 24 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN24.Text)
                ReDim Preserve DataByte(CnfgInStr2Prm.DigIN24Str.Length - 1)
                ' Closes the CnfgInStr2Prm range, which covers the twelve inputs 13 to 24.
                CnfgInStr2Prm.DigIN24Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN25.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN25.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN25.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN25.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN25.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 25 maps to slot 24. The word array is one continuous run, even though the text
            ' store changes from here on.
            CnfgIOPrm.DigINParam(24) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN25.SelectedIndex = 0) Then
                '--- Read input 25 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN25.Text)
                ' From input 25, text goes to CnfgInStr3Prm, which covers inputs 25 to 36. The
                ' size now comes from DigIN25Str there, so this record must already hold its
                ' arrays when the method runs.
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN25Str.Length - 1)
                CnfgInStr3Prm.DigIN25Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN26.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN26.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN26.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN26.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN26.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 26 maps to slot 25.
            CnfgIOPrm.DigINParam(25) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN26.SelectedIndex = 0) Then
                '--- Read input 26 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN26.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN26Str.Length - 1)
                ' Input 26's text replaces DigIN26Str in CnfgInStr3Prm only on this path; other
                ' function choices leave it as it was.
                CnfgInStr3Prm.DigIN26Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN27.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN27.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN27.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN27.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN27.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 27 maps to slot 26.
            CnfgIOPrm.DigINParam(26) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN27.SelectedIndex = 0) Then
                '--- Read input 27 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN27.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN27Str.Length - 1)
                CnfgInStr3Prm.DigIN27Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN28.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN28.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN28.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN28.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN28.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 28 maps to slot 27.
            CnfgIOPrm.DigINParam(27) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN28.SelectedIndex = 0) Then
                '--- Read input 28 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN28.Text)
                ' A DigIN28Str that is Nothing throws here, leaving inputs 13 to 27 and input 28's
                ' word already written.
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN28Str.Length - 1)
                CnfgInStr3Prm.DigIN28Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN29.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN29.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN29.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN29.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN29.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 29 maps to slot 28.
            CnfgIOPrm.DigINParam(28) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN29.SelectedIndex = 0) Then
                '--- Read input 29 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN29.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN29Str.Length - 1)
                CnfgInStr3Prm.DigIN29Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN30.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN30.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN30.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN30.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN30.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 30 maps to slot 29.
            CnfgIOPrm.DigINParam(29) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN30.SelectedIndex = 0) Then
                '--- Read input 30 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN30.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN30Str.Length - 1)
                CnfgInStr3Prm.DigIN30Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN31.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN31.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN31.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN31.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN31.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 31 maps to slot 30.
            CnfgIOPrm.DigINParam(30) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN31.SelectedIndex = 0) Then
                '--- Read input 31 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN31.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN31Str.Length - 1)
                CnfgInStr3Prm.DigIN31Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN32.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN32.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN32.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN32.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN32.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 32 maps to slot 31.
            CnfgIOPrm.DigINParam(31) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN32.SelectedIndex = 0) Then
                '--- Read input 32 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN32.Text)
                ' As in every block, the fitted length comes from the member written next, here
                ' DigIN32Str in CnfgInStr3Prm.
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN32Str.Length - 1)
                CnfgInStr3Prm.DigIN32Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN33.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN33.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN33.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN33.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN33.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 33 maps to slot 32.
            CnfgIOPrm.DigINParam(32) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN33.SelectedIndex = 0) Then
                '--- Read input 33 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN33.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN33Str.Length - 1)
                CnfgInStr3Prm.DigIN33Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN34.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN34.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN34.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN34.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN34.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 34 maps to slot 33.
            CnfgIOPrm.DigINParam(33) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN34.SelectedIndex = 0) Then
                '--- Read input 34 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN34.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN34Str.Length - 1)
                CnfgInStr3Prm.DigIN34Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN35.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN35.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN35.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN35.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN35.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 35 maps to slot 34.
            CnfgIOPrm.DigINParam(34) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN35.SelectedIndex = 0) Then
                '--- Read input 35 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN35.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN35Str.Length - 1)
                CnfgInStr3Prm.DigIN35Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN36.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN36.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN36.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN36.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN36.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 36 maps to slot 35 and is the last input whose text belongs to CnfgInStr3Prm.
            CnfgIOPrm.DigINParam(35) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN36.SelectedIndex = 0) Then
                '--- Read input 36 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN36.Text)
                ReDim Preserve DataByte(CnfgInStr3Prm.DigIN36Str.Length - 1)
                ' Closes the CnfgInStr3Prm range, which covers the twelve inputs 25 to 36.
                CnfgInStr3Prm.DigIN36Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN37.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN37.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN37.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN37.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN37.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 37 maps to slot 36.
            CnfgIOPrm.DigINParam(36) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN37.SelectedIndex = 0) Then
                '--- Read input 37 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN37.Text)
                ' From input 37, text goes to CnfgInStr4Prm, which holds the last eight inputs, 37
                ' to 44. Its arrays must exist before this method runs.
                ReDim Preserve DataByte(CnfgInStr4Prm.DigIN37Str.Length - 1)
                CnfgInStr4Prm.DigIN37Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN38.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN38.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN38.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN38.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN38.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 38 maps to slot 37.
            CnfgIOPrm.DigINParam(37) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN38.SelectedIndex = 0) Then
                '--- Read input 38 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN38.Text)
                ReDim Preserve DataByte(CnfgInStr4Prm.DigIN38Str.Length - 1)
                CnfgInStr4Prm.DigIN38Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN39.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN39.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN39.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN39.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN39.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 39 maps to slot 38.
            CnfgIOPrm.DigINParam(38) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN39.SelectedIndex = 0) Then
                '--- Read input 39 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN39.Text)
                ReDim Preserve DataByte(CnfgInStr4Prm.DigIN39Str.Length - 1)
                CnfgInStr4Prm.DigIN39Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN40.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN40.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN40.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN40.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN40.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 40 maps to slot 39.
            CnfgIOPrm.DigINParam(39) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN40.SelectedIndex = 0) Then
                '--- Read input 40 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN40.Text)
                ReDim Preserve DataByte(CnfgInStr4Prm.DigIN40Str.Length - 1)
                CnfgInStr4Prm.DigIN40Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN41.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN41.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN41.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN41.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN41.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 41 maps to slot 40.
            CnfgIOPrm.DigINParam(40) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN41.SelectedIndex = 0) Then
                '--- Read input 41 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN41.Text)
                ReDim Preserve DataByte(CnfgInStr4Prm.DigIN41Str.Length - 1)
                CnfgInStr4Prm.DigIN41Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN42.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN42.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN42.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN42.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN42.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 42 maps to slot 41.
            CnfgIOPrm.DigINParam(41) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN42.SelectedIndex = 0) Then
                '--- Read input 42 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN42.Text)
                ReDim Preserve DataByte(CnfgInStr4Prm.DigIN42Str.Length - 1)
                CnfgInStr4Prm.DigIN42Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN43.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN43.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN43.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN43.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN43.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 43 maps to slot 42.
            CnfgIOPrm.DigINParam(42) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN43.SelectedIndex = 0) Then
                '--- Read input 43 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN43.Text)
                ReDim Preserve DataByte(CnfgInStr4Prm.DigIN43Str.Length - 1)
                CnfgInStr4Prm.DigIN43Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
            InData.InpFunc = CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex
            InData.LatchTyp = CmbBx_Cnfg_Ltch_DigIN44.SelectedIndex
            InData.AlarmTyp = CmbBx_Cnfg_Alrm_DigIN44.SelectedIndex
            InData.SmplTyp = CmbBx_Cnfg_Smpl_DigIN44.SelectedIndex
            InData.ContcTyp = CmbBx_Cnfg_Cntc_DigIN44.SelectedIndex
            InData.SwtchTyp = 0
            InData.InpDly = CmbBx_Cnfg_IDly_DigIN44.SelectedIndex
            NewValue = RevParseInputData(InData)
            ' Input 44 is the last input handled here and maps to DigINParam(43), the highest slot
            ' this method writes.
            CnfgIOPrm.DigINParam(43) = NewValue
            '---------------------------------------------------------------------------------------------------
            If (CmbBx_Cnfg_Fnc_DigIN44.SelectedIndex = 0) Then
                '--- Read input 44 value ---
                DataByte = StrToChr(Mskd_TxtBx_Cnfg_DigIN44.Text)
                ' The last text entry is fitted to DigIN44Str in CnfgInStr4Prm. After this the
                ' method ends without further checks.
                ReDim Preserve DataByte(CnfgInStr4Prm.DigIN44Str.Length - 1)
                CnfgInStr4Prm.DigIN44Str = DataByte
            End If
            '---------------------------------------------------------------------------------------------------
        Catch ex As Exception
            ' The message box shows the exception text. Only the first failure is shown, because
            ' the Try ends at that point and the remaining inputs are skipped.
            If (True) Then
                ' The message is prefixed with the method name so the box shows which page read
                ' failed, and it is titled with MsgBxPrgTitleStr. The exception is not passed on,
                ' so the caller returns normally and cannot tell that the read stopped early.
                MsgBox("GetPageExtInConfig() : ---> " & ex.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try
    End Sub

#End Region

End Class
End Namespace
