' Collects the digital-input settings the user chose on the configuration page and writes them
' into the shared configuration structures. For each of twelve inputs, the index of every option
' combo box is copied into one INDataPars value. RevParseInputData packs that value into one word,
' which goes into CnfgIOPrm.DigINParam. When an input's function box is at index 0, the text of
' its masked text box is also turned into bytes and stored in that input's label array in
' CnfgInStr1Prm. The inputs are handled strictly in order, 1 to 12.
Imports System.Deployment.Application
Imports D9001D.ConfigStrctr


Namespace D9001D
Partial Public Class MainFrm_D700MK2
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds one label byte array per digital input, DigIN01Str to DigIN12Str. GetPageStdInConfig
    ''' reads the current length of each array and keeps it, so each array must already be allocated
    ''' before that method runs.
    ''' </summary>
    Public CnfgInStr1Prm As InStrPrm1Strctr

#Region "PageStdInputsConfig"


    ''' <summary>
    ''' Copies the twelve digital-input rows of the page into CnfgIOPrm.DigINParam(0) to (11) and,
    ''' where needed, into the label arrays of CnfgInStr1Prm. It returns nothing and does not check
    ''' the combo box values. Any range rules are left to RevParseInputData or to the structures'
    ''' field types.
    ''' </summary>
    Private Sub GetPageStdInConfig()

        ' One working value, reused for every input. Each block below reassigns its seven fields
        ' before the value is packed, so no input's choices carry over to the next.
        Dim Deb_InFncDatPars As INDataPars
        ' Receives the packed word for the current input just before it is stored.
        Dim Dum_WrdByte As UInt16
        ' Receives the label bytes for the current input, then is resized to the length of that
        ' input's stored array.
        Dim Dum_StrByteArry() As Byte


        ' Any exception ends the whole method with a message. Inputs handled before the failing block
        ' are already written to CnfgIOPrm and CnfgInStr1Prm, and later inputs keep their previous
        ' values. A failure partway through can therefore leave a mix of new and old settings.
        Try
            ' Start with Digital Input 1
            ' ---------------------------

            With Deb_InFncDatPars
                ' Combo boxes give their SelectedIndex, so position in the list is the stored
                ' code. A box with no selection gives -1, and that value is passed on as is.
                ' Reordering the items in a box changes the codes sent.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            End With

            ' RevParseInputData builds the configuration word for this input from all seven
            ' fields.
            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            ' Input number n goes to slot n - 1, so DigIN01 fills slot 0.
            CnfgIOPrm.DigINParam(0) = Dum_WrdByte

            ' Only function index 0 stores a label. For any other function, the label array in
            ' CnfgInStr1Prm keeps whatever it held before.
            If CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' Forces the converted text to the fixed size of the stored array. Extra bytes are
                ' cut off, and a short result is padded with zero bytes. For example, if StrToChr
                ' returns 4 bytes and DigIN01Str holds 16, the result is those 4 bytes followed by
                ' 12 zeros. If DigIN01Str is Nothing, reading its Length throws and the Catch
                ' below ends the method.
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN01Str.Length - 1)
                ' Replaces the whole array rather than copying into it, so the stored length stays
                ' the same as before.
                CnfgInStr1Prm.DigIN01Str = Dum_StrByteArry
            End If


            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Same steps as input 1, reading the DigIN02 controls into slot 1.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(1) = Dum_WrdByte

            ' Same label rule as input 1: only function index 0 writes DigIN02Str.
            If CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN02Str.Length - 1)
                CnfgInStr1Prm.DigIN02Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 3 goes to slot 2, with the same packing and label handling.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(2) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN03Str.Length - 1)
                CnfgInStr1Prm.DigIN03Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------

            With Deb_InFncDatPars
                ' Input 4 goes to slot 3.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(3) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN04Str.Length - 1)
                CnfgInStr1Prm.DigIN04Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 5 goes to slot 4.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(4) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN05Str.Length - 1)
                CnfgInStr1Prm.DigIN05Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 6 goes to slot 5.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(5) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN06Str.Length - 1)
                CnfgInStr1Prm.DigIN06Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 7 goes to slot 6.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(6) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN07Str.Length - 1)
                CnfgInStr1Prm.DigIN07Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 8 goes to slot 7.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(7) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN08Str.Length - 1)
                CnfgInStr1Prm.DigIN08Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 9 goes to slot 8.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN09.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN09.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN09.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN09.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN09.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN09.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(8) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN09.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN09.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN09Str.Length - 1)
                CnfgInStr1Prm.DigIN09Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 10 goes to slot 9.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN10.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN10.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN10.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN10.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN10.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN10.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(9) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN10.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN10.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN10Str.Length - 1)
                CnfgInStr1Prm.DigIN10Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------
            With Deb_InFncDatPars
                ' Input 11 goes to slot 10.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN11.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN11.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN11.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN11.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN11.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN11.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            CnfgIOPrm.DigINParam(10) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN11.SelectedIndex = 0 Then
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN11.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN11Str.Length - 1)
                CnfgInStr1Prm.DigIN11Str = Dum_StrByteArry
            End If

            '----------------------------------------------------------

            With Deb_InFncDatPars
                ' Input 12 is the last one handled, and goes to slot 11. DigINParam therefore
                ' needs at least twelve elements, or the store below throws and the Catch ends the
                ' method.
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN12.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN12.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN12.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN12.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN12.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN12.SelectedIndex
            End With

            Dum_WrdByte = RevParseInputData(Deb_InFncDatPars)
            ' Slot 11 is the highest index written, so nothing past it in DigINParam is touched.
            CnfgIOPrm.DigINParam(11) = Dum_WrdByte

            If CmbBx_Cnfg_Fnc_DigIN12.SelectedIndex = 0 Then
                ' The text length is not checked before conversion. The ReDim on the next line
                ' alone keeps DigIN12Str at its fixed size.
                Dum_StrByteArry = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN12.Text)
                ReDim Preserve Dum_StrByteArry(CnfgInStr1Prm.DigIN12Str.Length - 1)
                CnfgInStr1Prm.DigIN12Str = Dum_StrByteArry
            End If
        Catch ex As Exception
            ' Shows the failure with the method name in front of the message, then returns
            ' normally. The caller gets no sign that the read failed and may go on to use the
            ' partly updated structures.
            MsgBox("GetPageStdInConfig() : ---> " + ex.Message, MsgBoxStyle.Information, MBVariable.MsgBxPrgTitleStr)
        End Try

    End Sub


#End Region

End Class
End Namespace
