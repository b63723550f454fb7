' Reads a binary parameter file in a fixed little-endian layout. Its header goes into shared
' MBVariable fields and its body into a caller-supplied word buffer, and the data is accepted only
' when a trailing 32-bit sum matches. The rest of this form partial serves the settings screens:
' it enables one named button found by walking a tab control, tab page and group box, finds a
' control's grandparent group box, and moves tab controls to the page named by a selected tree
' node. Many spin box and track bar pairs are kept in step, each storing its decimal setting on
' the track bar as an integer scaled by 1, 10, 100 or 1000. The spin-box-to-track-bar direction
' runs only while AllEvntEnb is True.
Imports System.IO
Imports System.Runtime.InteropServices
Namespace D9001D
Partial Public Class frmGlobalMain_OG0201
   Inherits Form

   ''' <summary>
   ''' The file must hold, in this order, three UInt16 type words, three UInt16 counts, four UInt32
   ''' table words, DataBuf.Length UInt16 values and one UInt32 sum. A buffer of n words therefore
   ''' needs a file of 32 + 2n bytes. DataBuf's length alone decides how many body words are read,
   ''' and its elements are overwritten in place. The result is True only when the stored sum
   ''' matches.
   ''' </summary>
   Public Function PrmtrsLoadToPrm(ByVal filename As String, ByRef DataBuf() As UInt16) As Boolean
      Dim PrmtrsLoadToPrmRet As Boolean = False
      Dim ostrm As FileStream = Nothing
      Try
         Dim reader As BinaryReader
         ' FileMode.Open throws when the file does not exist, which lands in the Catch below with
         ' a message box and a False result.
         ostrm = New FileStream(filename, FileMode.Open, FileAccess.Read)
         reader = New BinaryReader(ostrm)
         ' Running sum of every UInt16 read from the file: the three type words, the three counts
         ' and all body words. The four UInt32 table words are not added to it.
         Dim cS As Integer = 0
         Dim ReadValue As UInt16 = 0
         '**************************************************************
         If ostrm.Length >= DataBuf.Length + 4 Then
            ' These shared fields are written as soon as they are read, before the sum is checked,
            ' so a file that later fails still leaves its header values in MBVariable.
            For k As Integer = 0 To 2
               ReadValue = reader.ReadUInt16()
               cS += ReadValue
               MBVariable.DevTypInfo(k) = ReadValue
            Next
            MBVariable.inputCount = reader.ReadUInt16()
            cS += MBVariable.inputCount
            MBVariable.outputCount = reader.ReadUInt16()
            cS += MBVariable.outputCount
            MBVariable.ledCount = reader.ReadUInt16()
            cS += MBVariable.ledCount
            '*********************************************************************************************
            Dim invalue As String = ""
            Dim revalue As String = ""
            ' Rebuilt from empty on every load, so the four words always give a string of exactly
            ' 128 characters, each '0' or '1'.
            MBVariable.IEC104ProtectionRowsEnableDisableTable = ""
            For k As Byte = 0 To 3
               MBVariable.Uint32ArrMatrixEnableDisableTable(k) = reader.ReadUInt32()
               ' CLng widens the UInt32 to Long so the base-2 overload of Convert.ToString can
               ' take it. PadLeft brings the result to 32 digits, most significant bit first.
               invalue = Convert.ToString(CLng(MBVariable.Uint32ArrMatrixEnableDisableTable(k)), 2).PadLeft(32, "0"c)
               Dim chArr As Char() = invalue.ToCharArray()
               ' Reversing puts bit 0 first, so character i of the final string is bit (i Mod 32)
               ' of table word i \ 32. Example: word 0 = 5 gives "00...0101", reversed to
               ' "1010...0", so characters 0 and 2 are '1'.
               Array.Reverse(chArr)
               revalue = New String(chArr)
               MBVariable.IEC104ProtectionRowsEnableDisableTable += revalue
            Next
            '*********************************************************************************************
            For k As Integer = 0 To DataBuf.Length - 1
               ReadValue = reader.ReadUInt16()
               cS += ReadValue
               DataBuf(k) = ReadValue
            Next
            ' The stored UInt32 must equal the plain sum. Example: type words 1, 2, 3, counts 4,
            ' 5, 6 and body words 10 and 20 give cS = 51, so the file must end with the UInt32
            ' value 51.
            If reader.ReadUInt32() = Convert.ToUInt32(cS And -1) Then
               PrmtrsLoadToPrmRet = True
            Else
               PrmtrsLoadToPrmRet = False
               ' On a sum mismatch this clears PrmTypInfo and shows the translated corrupt-file
               ' text. The caller learns of the failure only through the False result and the
               ' message box.
               Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
               MsgBox(MainControlModule.languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
            End If
         Else
            ' The too-short path behaves like a sum mismatch: False, PrmTypInfo cleared, same
            ' warning, and nothing read past the file header.
            PrmtrsLoadToPrmRet = False
            Array.Clear(MBVariable.PrmTypInfo, 0, MBVariable.PrmTypInfo.Length)
            MsgBox(MainControlModule.languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
         End If
         '**************************************************************
         reader.Close()
         ostrm.Close()
      Catch ex As Exception
         ' Any exception, including a missing file or an early end of data, shows its own message,
         ' clears DevTypInfo rather than PrmTypInfo and returns False.
         MsgBox(ex.Message, MsgBoxStyle.Exclamation, MBVariable.MsgBxPrgTitleStr)
         Array.Clear(MBVariable.DevTypInfo, 0, MBVariable.DevTypInfo.Length)
         If ostrm IsNot Nothing Then ostrm.Close()
         Return False
      End Try
      Return PrmtrsLoadToPrmRet
   End Function


   Private Sub AboutToolStripMenuItem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles AboutToolStripMenuItem.Click
      ' Shows the about form modally, so this handler returns only after that form is closed.
      My.Forms.AboutFrm.ShowDialog()
   End Sub

'*********************************************************************************************
#Region "FindCompSetEnable"
   ''' <summary>
   ''' Searches four levels down, each time only among direct children. It looks for a TabControl
   ''' named strTabCntrlName on Pnl_Main, then a TabPage whose TabIndex property (not its position
   ''' in TabPages) equals strTabPageIndex. Next comes a GroupBox named strGrpBxName on that page,
   ''' then a Button named strComponentName in that group box. Controls nested any deeper are not
   ''' reached. Every match gets the enabled state, no match changes nothing, and errors are
   ''' swallowed.
   ''' </summary>
   Private Sub FindCompSetEnable(ByVal strComponentName As String, ByVal boolComponentEnable As Boolean,
                                 ByVal strTabCntrlName As String, ByVal strTabPageIndex As Integer, ByVal strGrpBxName As String)
      Try
         For Each CntrlOne As Control In Pnl_Main.Controls
            ' VB's And evaluates both sides; that is harmless here since Name exists on every
            ' Control.
            If TypeOf CntrlOne Is TabControl And CntrlOne.Name = strTabCntrlName Then
               For Each TabCntrlOne As Control In CntrlOne.Controls
                  If TypeOf TabCntrlOne Is TabPage And TabCntrlOne.TabIndex = strTabPageIndex Then
                     For Each CntrlTwo As Control In TabCntrlOne.Controls
                        If TypeOf CntrlTwo Is GroupBox And CntrlTwo.Name = strGrpBxName Then
                           For Each GrpBxOne As Control In CntrlTwo.Controls
                              If TypeOf GrpBxOne Is Button And GrpBxOne.Name = strComponentName Then
                                 GrpBxOne.Enabled = boolComponentEnable
                              End If
                           Next
                        End If
                     Next
                  End If
               Next
            End If
         Next
      Catch ex As Exception
      End Try
   End Sub

#End Region

#Region "ReturnParentGrpBx"
   ''' <summary>
   ''' Returns the control's grandparent when that is a GroupBox, for example a button on a panel
   ''' inside a group box. A missing parent raises NullReferenceException, and a grandparent of
   ''' another type makes CType throw InvalidCastException. Both are caught and give Nothing.
   ''' </summary>
   Private Function ReturnParentGrpBx(ByVal argControl As Control) As GroupBox
      Dim RetValue As GroupBox = Nothing
      Try
         If argControl.Parent.Parent IsNot Nothing Then
            RetValue = CType(argControl.Parent.Parent, GroupBox)
         End If
      Catch ex As Exception
         Return Nothing
      End Try
      Return RetValue
   End Function
#End Region

   ''' <summary>
   ''' Root nodes have no Parent and are ignored; a child node selects the tab page whose caption
   ''' equals the node text exactly. The loop does not stop at the first match, so if two pages
   ''' share a caption the later one ends up selected. Errors, such as having no selected node, are
   ''' swallowed.
   ''' </summary>
   Private Sub TrVw_ProFunc_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TrVw_ProFunc.AfterSelect
      Try
         If TrVw_ProFunc.SelectedNode.Parent IsNot Nothing Then
            For Each TbPgOne As TabPage In Tab_ProtFunc.TabPages
               If TrVw_ProFunc.SelectedNode.Text = TbPgOne.Text Then
                  Tab_ProtFunc.SelectedTab = TbPgOne
               End If
            Next
         End If
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Same node-text-to-page lookup as the protection tree, applied to the IEC 104 tree and its
   ''' tabs.
   ''' </summary>
   Private Sub TrVw_IEC104_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TrVw_IEC104.AfterSelect
      Try
         If TrVw_IEC104.SelectedNode.Parent IsNot Nothing Then
            For Each TbPgOne As TabPage In Tab_IEC104.TabPages
               If TrVw_IEC104.SelectedNode.Text = TbPgOne.Text Then
                  Tab_IEC104.SelectedTab = TbPgOne
               End If
            Next
         End If
      Catch ex As Exception
      End Try
   End Sub

   ''' <summary>
   ''' Same lookup again for the IEC 103 tree and its tabs.
   ''' </summary>
   Private Sub TrVw_IEC103_AfterSelect(ByVal sender As Object, ByVal e As TreeViewEventArgs) Handles TrVw_IEC103.AfterSelect
      Try
         If TrVw_IEC103.SelectedNode.Parent IsNot Nothing Then
            For Each TbPgOne As TabPage In Tab_IEC103.TabPages
               If TrVw_IEC103.SelectedNode.Text = TbPgOne.Text Then
                  Tab_IEC103.SelectedTab = TbPgOne
               End If
            Next
         End If
      Catch ex As Exception
      End Try
   End Sub

#Region "PHASE OVERCURRENT PROTECTION 1"

   ''' <summary>
   ''' Spin box to track bar: the decimal value is scaled by 100 so the track bar holds hundredths,
   ''' e.g. 1.25 becomes 125. Nothing moves while AllEvntEnb is False. Convert.ToInt32 rounds halves
   ''' to even, so 1.245 becomes 124, not 125. A result outside the track bar's Minimum to Maximum
   ''' throws ArgumentOutOfRangeException, which this handler does not catch.
   ''' </summary>
   Private Sub NumUpDwn_PhO_CurrIN_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumUpDwn_PhO_CurrIN.ValueChanged
      If AllEvntEnb Then TrckBr_PhO_CurrIN.Value = Convert.ToInt32(NumUpDwn_PhO_CurrIN.Value * 100)
   End Sub

   ''' <summary>
   ''' Track bar to spin box: dividing a Decimal by 100 is exact, so 125 gives 1.25. Setting Value
   ''' raises the spin box's ValueChanged, which may write 125 back. Changing TrackBar.Value in code
   ''' does not raise Scroll, so the pair does not loop.
   ''' </summary>
   Private Sub TrckBr_PhO_CurrIN_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrckBr_PhO_CurrIN.Scroll
      NumUpDwn_PhO_CurrIN.Value = CDec(TrckBr_PhO_CurrIN.Value) / 100
   End Sub

   ''' <summary>
   ''' Same pairing at a scale of 100. Every following pair repeats this pattern and differs only in
   ''' its scale factor.
   ''' </summary>
   Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
      If AllEvntEnb Then TrackBar1.Value = Convert.ToInt32(NumericUpDown1.Value * 100)
   End Sub

   Private Sub TrackBar1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar1.Scroll
      NumericUpDown1.Value = CDec(TrackBar1.Value) / 100
   End Sub

   ''' <summary>
   ''' A scale of 1000 keeps three decimals, e.g. 0.035 maps to 35 on the track bar and back again.
   ''' </summary>
   Private Sub NumericUpDown2_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown2.ValueChanged
      If AllEvntEnb Then TrackBar2.Value = Convert.ToInt32(NumericUpDown2.Value * 1000)
   End Sub

   Private Sub TrackBar2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar2.Scroll
      ' Dividing by 1000 restores the three-decimal value, so position 35 shows 0.035.
      NumericUpDown2.Value = CDec(TrackBar2.Value) / 1000
   End Sub

   Private Sub NumericUpDown3_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown3.ValueChanged
      If AllEvntEnb Then TrackBar3.Value = Convert.ToInt32(NumericUpDown3.Value * 100)
   End Sub

   Private Sub TrackBar3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar3.Scroll
      NumericUpDown3.Value = CDec(TrackBar3.Value) / 100
   End Sub

   Private Sub NumericUpDown4_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown4.ValueChanged
      If AllEvntEnb Then TrackBar4.Value = Convert.ToInt32(NumericUpDown4.Value * 100)
   End Sub

   Private Sub TrackBar4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar4.Scroll
      NumericUpDown4.Value = CDec(TrackBar4.Value) / 100
   End Sub

   Private Sub NumericUpDown5_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown5.ValueChanged
      If AllEvntEnb Then TrackBar5.Value = Convert.ToInt32(NumericUpDown5.Value * 100)
   End Sub

   Private Sub TrackBar5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar5.Scroll
      NumericUpDown5.Value = CDec(TrackBar5.Value) / 100
   End Sub

   Private Sub NumericUpDown6_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown6.ValueChanged
      If AllEvntEnb Then TrackBar6.Value = Convert.ToInt32(NumericUpDown6.Value * 100)
   End Sub

   Private Sub TrackBar6_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar6.Scroll
      NumericUpDown6.Value = CDec(TrackBar6.Value) / 100
   End Sub

   Private Sub NumericUpDown13_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown13.ValueChanged
      If AllEvntEnb Then TrackBar13.Value = Convert.ToInt32(NumericUpDown13.Value * 100)
   End Sub

   Private Sub TrackBar13_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar13.Scroll
      NumericUpDown13.Value = CDec(TrackBar13.Value) / 100
   End Sub

   Private Sub NumericUpDown12_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown12.ValueChanged
      If AllEvntEnb Then TrackBar12.Value = Convert.ToInt32(NumericUpDown12.Value * 100)
   End Sub

   Private Sub TrackBar12_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar12.Scroll
      NumericUpDown12.Value = CDec(TrackBar12.Value) / 100
   End Sub

   ''' <summary>
   ''' Thousandths again for this pair: 1.500 becomes 1500.
   ''' </summary>
   Private Sub NumericUpDown11_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown11.ValueChanged
      If AllEvntEnb Then TrackBar11.Value = Convert.ToInt32(NumericUpDown11.Value * 1000)
   End Sub

   Private Sub TrackBar11_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar11.Scroll
      NumericUpDown11.Value = CDec(TrackBar11.Value) / 1000
   End Sub

   Private Sub NumericUpDown10_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown10.ValueChanged
      If AllEvntEnb Then TrackBar10.Value = Convert.ToInt32(NumericUpDown10.Value * 100)
   End Sub

   Private Sub TrackBar10_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar10.Scroll
      NumericUpDown10.Value = CDec(TrackBar10.Value) / 100
   End Sub

   Private Sub NumericUpDown9_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown9.ValueChanged
      If AllEvntEnb Then TrackBar9.Value = Convert.ToInt32(NumericUpDown9.Value * 100)
   End Sub

   Private Sub TrackBar9_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar9.Scroll
      NumericUpDown9.Value = CDec(TrackBar9.Value) / 100
   End Sub

   Private Sub NumericUpDown8_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown8.ValueChanged
      If AllEvntEnb Then TrackBar8.Value = Convert.ToInt32(NumericUpDown8.Value * 100)
   End Sub

   Private Sub TrackBar8_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar8.Scroll
      NumericUpDown8.Value = CDec(TrackBar8.Value) / 100
   End Sub

   Private Sub NumericUpDown7_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown7.ValueChanged
      If AllEvntEnb Then TrackBar7.Value = Convert.ToInt32(NumericUpDown7.Value * 100)
   End Sub

   Private Sub TrackBar7_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar7.Scroll
      NumericUpDown7.Value = CDec(TrackBar7.Value) / 100
   End Sub

   Private Sub NumericUpDown15_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown15.ValueChanged
      If AllEvntEnb Then TrackBar15.Value = Convert.ToInt32(NumericUpDown15.Value * 100)
   End Sub

   Private Sub TrackBar15_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar15.Scroll
      NumericUpDown15.Value = CDec(TrackBar15.Value) / 100
   End Sub

   Private Sub NumericUpDown14_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown14.ValueChanged
      If AllEvntEnb Then TrackBar14.Value = Convert.ToInt32(NumericUpDown14.Value * 100)
   End Sub

   Private Sub TrackBar14_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar14.Scroll
      NumericUpDown14.Value = CDec(TrackBar14.Value) / 100
   End Sub

   Private Sub NumericUpDown17_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown17.ValueChanged
      If AllEvntEnb Then TrackBar17.Value = Convert.ToInt32(NumericUpDown17.Value * 100)
   End Sub

   Private Sub TrackBar17_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar17.Scroll
      NumericUpDown17.Value = CDec(TrackBar17.Value) / 100
   End Sub

   Private Sub NumericUpDown16_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown16.ValueChanged
      If AllEvntEnb Then TrackBar16.Value = Convert.ToInt32(NumericUpDown16.Value * 100)
   End Sub

   Private Sub TrackBar16_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar16.Scroll
      NumericUpDown16.Value = CDec(TrackBar16.Value) / 100
   End Sub

#End Region

   ' TrackBar-NumericUpDown
   Private Sub TrackBar252_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar252.Scroll
      ' No scaling for this pair: the track bar position is the spin box value itself, e.g. 40 and
      ' 40.
      NumericUpDown252.Value = Convert.ToDecimal(TrackBar252.Value)
   End Sub

   Private Sub NumericUpDown252_ValueChanged(ByVal sende As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown252.ValueChanged
      ' Convert.ToInt32 rounds any fractional spin box value to an integer, with halves going to
      ' even, so 2.5 becomes 2.
      If AllEvntEnb Then TrackBar252.Value = Convert.ToInt32(NumericUpDown252.Value)
   End Sub

#Region "EARTH FAULT OVERCURRENT PROTECTION 1"
   ''' <summary>
   ''' Hundredths, as in the phase overcurrent pairs: 0.10 in the spin box is 10 on the track bar.
   ''' </summary>
   Private Sub NumericUpDown60_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown60.ValueChanged
      If AllEvntEnb Then TrackBar60.Value = Convert.ToInt32(NumericUpDown60.Value * 100)
   End Sub

   Private Sub TrackBar60_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar60.Scroll
      NumericUpDown60.Value = CDec(TrackBar60.Value) / 100
   End Sub

   Private Sub NumericUpDown59_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown59.ValueChanged
      If AllEvntEnb Then TrackBar59.Value = Convert.ToInt32(NumericUpDown59.Value * 100)
   End Sub

   Private Sub TrackBar59_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar59.Scroll
      NumericUpDown59.Value = CDec(TrackBar59.Value) / 100
   End Sub

   Private Sub NumericUpDown58_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown58.ValueChanged
      ' Thousandths: 0.125 becomes 125, and the Scroll handler divides by 1000 to restore it.
      If AllEvntEnb Then TrackBar58.Value = Convert.ToInt32(NumericUpDown58.Value * 1000)
   End Sub
   Private Sub TrackBar58_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar58.Scroll
      NumericUpDown58.Value = CDec(TrackBar58.Value) / 1000
   End Sub

   Private Sub NumericUpDown57_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown57.ValueChanged
      If AllEvntEnb Then TrackBar57.Value = Convert.ToInt32(NumericUpDown57.Value * 100)
   End Sub

   Private Sub TrackBar57_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar57.Scroll
      NumericUpDown57.Value = CDec(TrackBar57.Value) / 100
   End Sub

   Private Sub NumericUpDown55_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown55.ValueChanged
      If AllEvntEnb Then TrackBar55.Value = Convert.ToInt32(NumericUpDown55.Value * 100)
   End Sub

   Private Sub TrackBar55_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar55.Scroll
      NumericUpDown55.Value = CDec(TrackBar55.Value) / 100
   End Sub

   Private Sub NumericUpDown54_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown54.ValueChanged
      If AllEvntEnb Then TrackBar54.Value = Convert.ToInt32(NumericUpDown54.Value * 100)
   End Sub

   Private Sub TrackBar54_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar54.Scroll
      NumericUpDown54.Value = CDec(TrackBar54.Value) / 100
   End Sub

   Private Sub NumericUpDown61_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown61.ValueChanged
      If AllEvntEnb Then TrackBar61.Value = Convert.ToInt32(NumericUpDown61.Value * 100)
   End Sub

   Private Sub TrackBar61_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar61.Scroll
      NumericUpDown61.Value = CDec(TrackBar61.Value) / 100
   End Sub

   Private Sub NumericUpDown56_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown56.ValueChanged
      If AllEvntEnb Then TrackBar56.Value = Convert.ToInt32(NumericUpDown56.Value * 100)
   End Sub

   Private Sub TrackBar56_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar56.Scroll
      NumericUpDown56.Value = CDec(TrackBar56.Value) / 100
   End Sub

#End Region


#Region "NEGATIVE SEQUENCE OVERCURRENT PROTECTION"

   ''' <summary>
   ''' Hundredths pair opening the negative sequence group: 0.50 becomes 50.
   ''' </summary>
   Private Sub NumericUpDown79_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown79.ValueChanged
      If AllEvntEnb Then TrackBar79.Value = Convert.ToInt32(NumericUpDown79.Value * 100)
   End Sub

   Private Sub TrackBar79_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar79.Scroll
      NumericUpDown79.Value = CDec(TrackBar79.Value) / 100
   End Sub

   Private Sub NumericUpDown78_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown78.ValueChanged
      ' Whole-number pair with no scale factor; the value is copied across unchanged apart from
      ' rounding.
      If AllEvntEnb Then TrackBar78.Value = Convert.ToInt32(NumericUpDown78.Value)
   End Sub

   Private Sub TrackBar78_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar78.Scroll
      NumericUpDown78.Value = Convert.ToDecimal(TrackBar78.Value)
   End Sub

   Private Sub NumericUpDown90_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown90.ValueChanged
      If AllEvntEnb Then TrackBar90.Value = Convert.ToInt32(NumericUpDown90.Value * 100)
   End Sub

   Private Sub TrackBar90_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar90.Scroll
      NumericUpDown90.Value = CDec(TrackBar90.Value) / 100
   End Sub

   Private Sub NumericUpDown92_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown92.ValueChanged
      ' A scale of 10 keeps one decimal: 2.5 becomes 25, and TrackBar92_Scroll divides by 10 to
      ' restore it.
      If AllEvntEnb Then TrackBar92.Value = Convert.ToInt32(NumericUpDown92.Value * 10)
   End Sub

   Private Sub TrackBar92_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar92.Scroll
      NumericUpDown92.Value = CDec(TrackBar92.Value) / 10
   End Sub

   Private Sub NumericUpDown89_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown89.ValueChanged
      If AllEvntEnb Then TrackBar89.Value = Convert.ToInt32(NumericUpDown89.Value * 100)
   End Sub

   Private Sub TrackBar89_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar89.Scroll
      NumericUpDown89.Value = CDec(TrackBar89.Value) / 100
   End Sub

   Private Sub NumericUpDown88_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown88.ValueChanged
      ' Thousandths pair: 0.040 maps to 40.
      If AllEvntEnb Then TrackBar88.Value = Convert.ToInt32(NumericUpDown88.Value * 1000)
   End Sub

   Private Sub TrackBar88_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar88.Scroll
      NumericUpDown88.Value = CDec(TrackBar88.Value) / 1000
   End Sub

   Private Sub NumericUpDown87_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown87.ValueChanged
      If AllEvntEnb Then TrackBar87.Value = Convert.ToInt32(NumericUpDown87.Value * 100)
   End Sub

   Private Sub TrackBar87_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar87.Scroll
      NumericUpDown87.Value = CDec(TrackBar87.Value) / 100
   End Sub

   Private Sub NumericUpDown86_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown86.ValueChanged
      If AllEvntEnb Then TrackBar86.Value = Convert.ToInt32(NumericUpDown86.Value * 100)
   End Sub

   Private Sub TrackBar86_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar86.Scroll
      NumericUpDown86.Value = CDec(TrackBar86.Value) / 100
   End Sub

   Private Sub NumericUpDown91_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown91.ValueChanged
      If AllEvntEnb Then TrackBar91.Value = Convert.ToInt32(NumericUpDown91.Value * 100)
   End Sub

   Private Sub TrackBar91_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar91.Scroll
      NumericUpDown91.Value = CDec(TrackBar91.Value) / 100
   End Sub

   Private Sub NumericUpDown85_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown85.ValueChanged
      If AllEvntEnb Then TrackBar85.Value = Convert.ToInt32(NumericUpDown85.Value * 100)
   End Sub

   Private Sub TrackBar85_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar85.Scroll
      NumericUpDown85.Value = CDec(TrackBar85.Value) / 100
   End Sub

   Private Sub NumericUpDown84_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown84.ValueChanged
      If AllEvntEnb Then TrackBar84.Value = Convert.ToInt32(NumericUpDown84.Value * 100)
   End Sub

   Private Sub TrackBar84_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar84.Scroll
      NumericUpDown84.Value = CDec(TrackBar84.Value) / 100
   End Sub

#End Region


#Region "UNDERVOLTAGE PROTECTION 1"
   ''' <summary>
   ''' Hundredths pair for the undervoltage group: 0.80 becomes 80.
   ''' </summary>
   Private Sub NumericUpDown94_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown94.ValueChanged
      If AllEvntEnb Then TrackBar94.Value = Convert.ToInt32(NumericUpDown94.Value * 100)
   End Sub

   Private Sub TrackBar94_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar94.Scroll
      NumericUpDown94.Value = CDec(TrackBar94.Value) / 100
   End Sub

   Private Sub NumericUpDown93_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown93.ValueChanged
      If AllEvntEnb Then TrackBar93.Value = Convert.ToInt32(NumericUpDown93.Value * 100)
   End Sub

   Private Sub TrackBar93_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar93.Scroll
      NumericUpDown93.Value = CDec(TrackBar93.Value) / 100
   End Sub
#End Region

   '*********************************************************************************************
#Region "Max/Min Overcurrent Protection"

   ''' <summary>
   ''' Hundredths pair; this group also holds two unscaled pairs further down.
   ''' </summary>
   Private Sub NumericUpDown118_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown118.ValueChanged
      If AllEvntEnb Then TrackBar118.Value = Convert.ToInt32(NumericUpDown118.Value * 100)
   End Sub

   Private Sub TrackBar118_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar118.Scroll
      NumericUpDown118.Value = CDec(TrackBar118.Value) / 100
   End Sub

   Private Sub NumericUpDown117_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown117.ValueChanged
      If AllEvntEnb Then TrackBar117.Value = Convert.ToInt32(NumericUpDown117.Value * 100)
   End Sub

   Private Sub TrackBar117_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar117.Scroll
      NumericUpDown117.Value = CDec(TrackBar117.Value) / 100
   End Sub
   Private Sub NumericUpDown130_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown130.ValueChanged
      ' Unscaled pair: the track bar and spin box hold the same whole number.
      If AllEvntEnb Then TrackBar130.Value = Convert.ToInt32(NumericUpDown130.Value)
   End Sub

   Private Sub TrackBar130_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar130.Scroll
      NumericUpDown130.Value = Convert.ToDecimal(TrackBar130.Value)
   End Sub

   Private Sub NumericUpDown129_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown129.ValueChanged
      If AllEvntEnb Then TrackBar129.Value = Convert.ToInt32(NumericUpDown129.Value * 100)
   End Sub

   Private Sub TrackBar129_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar129.Scroll
      NumericUpDown129.Value = CDec(TrackBar129.Value) / 100
   End Sub

   Private Sub NumericUpDown128_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown128.ValueChanged
      ' Also unscaled, so 3 in the spin box is 3 on the track bar.
      If AllEvntEnb Then TrackBar128.Value = Convert.ToInt32(NumericUpDown128.Value)
   End Sub

   Private Sub TrackBar128_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar128.Scroll
      NumericUpDown128.Value = Convert.ToDecimal(TrackBar128.Value)
   End Sub

#End Region

   '*********************************************************************************************
   Private Sub NumericUpDown127_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown127.ValueChanged
      ' Unscaled pair outside the regions; AllEvntEnb still gates this direction.
      If AllEvntEnb Then TrackBar127.Value = Convert.ToInt32(NumericUpDown127.Value)
   End Sub

   Private Sub TrackBar127_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar127.Scroll
      NumericUpDown127.Value = Convert.ToDecimal(TrackBar127.Value)
   End Sub

   '*********************************************************************************************
   Private Sub NumericUpDown124_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown124.ValueChanged
      ' Unscaled pair: 7 in the spin box is 7 on the track bar.
      If AllEvntEnb Then TrackBar124.Value = Convert.ToInt32(NumericUpDown124.Value)
   End Sub

   Private Sub TrackBar124_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TrackBar124.Scroll
      ' Convert.ToDecimal makes the integer position the spin box value directly. The spin box's
      ' ValueChanged then runs the handler above.
      NumericUpDown124.Value = Convert.ToDecimal(TrackBar124.Value)
   End Sub

End Class
End Namespace
