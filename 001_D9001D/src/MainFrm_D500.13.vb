' Copies the standard digital-input settings for inputs 1 to 8 from the form's controls into the
' shared configuration. For each input, seven combo-box selections are packed by RevParseInputData
' into one 16-bit word, stored in CnfgIOPrm.DigINParam at index input minus one. When that input's
' function combo is on index 0, the masked text box text is also turned into bytes and stored in
' the matching CnfgInStr1Prm.DigINxxStr array. The inputs are handled in order, so an exception
' part way leaves earlier inputs updated and later ones unchanged.
Imports D9001D.ConfigStrctr
Imports D9001D.MBVariable
Imports System.Math


Namespace D9001D
Partial Public Class MainFrm_D500
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Helper used only to turn masked text box text into a byte array.
    ''' </summary>
    Private ComFunc As New CommonFunctions
    ''' <summary>
    ''' Its per-input byte arrays must already exist before GetPageStdInConfig runs, because their
    ''' current lengths set the size of the text written back.
    ''' </summary>
    Public CnfgInStr1Prm As InStrPrm1Strctr

    ''' <summary>
    ''' Repeats one block per input with no loop, so adding or renumbering an input means editing
    ''' the controls, the DigINParam index and the DigINxxStr field together.
    ''' </summary>
    Private Sub GetPageStdInConfig()
        Dim Bool As Boolean
        Try
            Dim TmpUnsgnd16 As UInt16
            ' One instance is reused for all eight inputs; each block assigns all seven of these
            ' fields again before packing, so no selection carries over from the previous input.
            Dim LocInDat As New INDataPars
            Dim Chr() As Byte

            ' Each value is the raw SelectedIndex, so the order of a combo's items fixes the code
            ' that gets packed, and a combo with no selection passes -1.
            With LocInDat
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN01.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN01.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN01.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN01.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN01.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN01.SelectedIndex
            End With
            ' The packed word depends only on the seven fields just set, so the form's item order
            ' and RevParseInputData's field layout must agree.
            TmpUnsgnd16 = RevParseInputData(LocInDat)
            ' Index 0 here belongs to input 1; each later block writes the next index, up to 7 for
            ' input 8.
            CnfgIOPrm.DigINParam(0) = TmpUnsgnd16
            ' The text is stored only when the function combo is on its first item; for any other
            ' function the existing byte array is left untouched.
            Bool = (CmbBx_Cnfg_Fnc_DigIN01.SelectedIndex = 0)
            If Bool = True Then
                Chr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN01.Text)
                ' Sizes the text to the array already held, e.g. with a 16-byte array nn is 15, so
                ' 10 bytes of text get six zero bytes appended and 20 bytes are cut to 16.
                Dim nn As Integer = CnfgInStr1Prm.DigIN01Str.Length - 1
                ReDim Preserve Chr(nn)
                ' The resized array replaces the old one, so its length stays the same on every
                ' save.
                CnfgInStr1Prm.DigIN01Str = Chr
            End If

            ' Input 2 follows the same steps, writing DigINParam(1) and DigIN02Str.
            With LocInDat
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN02.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN02.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN02.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN02.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN02.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN02.SelectedIndex
            End With
            TmpUnsgnd16 = RevParseInputData(LocInDat)
            CnfgIOPrm.DigINParam(1) = TmpUnsgnd16
            Bool = (CmbBx_Cnfg_Fnc_DigIN02.SelectedIndex = 0)
            If Bool = True Then
                Chr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN02.Text)
                Dim nn As Integer = CnfgInStr1Prm.DigIN02Str.Length - 1
                ReDim Preserve Chr(nn)
                CnfgInStr1Prm.DigIN02Str = Chr
            End If

            ' Input 3 writes DigINParam(2) and, on function index 0, DigIN03Str.
            With LocInDat
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN03.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN03.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN03.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN03.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN03.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN03.SelectedIndex
            End With
            TmpUnsgnd16 = RevParseInputData(LocInDat)
            CnfgIOPrm.DigINParam(2) = TmpUnsgnd16
            Bool = (CmbBx_Cnfg_Fnc_DigIN03.SelectedIndex = 0)
            If Bool = True Then
                Chr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN03.Text)
                Dim nn As Integer = CnfgInStr1Prm.DigIN03Str.Length - 1
                ReDim Preserve Chr(nn)
                CnfgInStr1Prm.DigIN03Str = Chr
            End If

            With LocInDat
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN04.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN04.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN04.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN04.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN04.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN04.SelectedIndex
            End With
            TmpUnsgnd16 = RevParseInputData(LocInDat)
            CnfgIOPrm.DigINParam(3) = TmpUnsgnd16
            Bool = (CmbBx_Cnfg_Fnc_DigIN04.SelectedIndex = 0)
            If Bool = True Then
                Chr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN04.Text)
                Dim nn As Integer = CnfgInStr1Prm.DigIN04Str.Length - 1
                ReDim Preserve Chr(nn)
                CnfgInStr1Prm.DigIN04Str = Chr
            End If

            ' Input 5 writes DigINParam(4) and, on function index 0, DigIN05Str.
            With LocInDat
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN05.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN05.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN05.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN05.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN05.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN05.SelectedIndex
            End With
            TmpUnsgnd16 = RevParseInputData(LocInDat)
            CnfgIOPrm.DigINParam(4) = TmpUnsgnd16
            Bool = (CmbBx_Cnfg_Fnc_DigIN05.SelectedIndex = 0)
            If Bool = True Then
                Chr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN05.Text)
                Dim nn As Integer = CnfgInStr1Prm.DigIN05Str.Length - 1
                ReDim Preserve Chr(nn)
                CnfgInStr1Prm.DigIN05Str = Chr
            End If

            With LocInDat
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN06.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN06.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN06.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN06.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN06.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN06.SelectedIndex
            End With
            TmpUnsgnd16 = RevParseInputData(LocInDat)
            CnfgIOPrm.DigINParam(5) = TmpUnsgnd16
            Bool = (CmbBx_Cnfg_Fnc_DigIN06.SelectedIndex = 0)
            If Bool = True Then
                Chr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN06.Text)
                Dim nn As Integer = CnfgInStr1Prm.DigIN06Str.Length - 1
                ReDim Preserve Chr(nn)
                CnfgInStr1Prm.DigIN06Str = Chr
            End If

            ' Input 7 writes DigINParam(6) and, on function index 0, DigIN07Str.
            With LocInDat
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN07.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN07.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN07.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN07.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN07.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN07.SelectedIndex
            End With
            TmpUnsgnd16 = RevParseInputData(LocInDat)
            CnfgIOPrm.DigINParam(6) = TmpUnsgnd16
            Bool = (CmbBx_Cnfg_Fnc_DigIN07.SelectedIndex = 0)
            If Bool = True Then
                Chr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN07.Text)
                Dim nn As Integer = CnfgInStr1Prm.DigIN07Str.Length - 1
                ReDim Preserve Chr(nn)
                CnfgInStr1Prm.DigIN07Str = Chr
            End If

            ' Input 8 is the last block and writes DigINParam(7) and, on function index 0,
            ' DigIN08Str.
            With LocInDat
                .InpFunc = CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex
                .LatchTyp = CmbBx_Cnfg_Ltch_DigIN08.SelectedIndex
                .AlarmTyp = CmbBx_Cnfg_Alrm_DigIN08.SelectedIndex
                .SmplTyp = CmbBx_Cnfg_Smpl_DigIN08.SelectedIndex
                .ContcTyp = CmbBx_Cnfg_Cntc_DigIN08.SelectedIndex
                .SwtchTyp = CmbBx_Cnfg_Swtc_DigIN08.SelectedIndex
                .InpDly = CmbBx_Cnfg_IDly_DigIN08.SelectedIndex
            End With
            TmpUnsgnd16 = RevParseInputData(LocInDat)
            CnfgIOPrm.DigINParam(7) = TmpUnsgnd16
            Bool = (CmbBx_Cnfg_Fnc_DigIN08.SelectedIndex = 0)
            If Bool = True Then
                Chr = ComFunc.StrToChr(Mskd_TxtBx_Cnfg_DigIN08.Text)
                Dim nn As Integer = CnfgInStr1Prm.DigIN08Str.Length - 1
                ReDim Preserve Chr(nn)
                CnfgInStr1Prm.DigIN08Str = Chr
            End If

        Catch exp As Exception
            ' Bool is set False just before the test, so the message box branch does not run and
            ' the method returns without reporting the exception to the caller or the user.
            Bool = False
            If Bool = True Then
                MsgBox("MainFrm_D500/GetPageStdInConfig() : ---> " & vbCrLf & exp.Message, MsgBoxStyle.Information, MsgBxPrgTitleStr)
            End If
        End Try

    End Sub

End Class
End Namespace
