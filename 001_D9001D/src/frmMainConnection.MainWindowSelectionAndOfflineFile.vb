' Lets the user open a saved .prm parameter file and work offline with it. The return button's
' handler has the file read, maps the device code in its header to a form number, and then opens
' the matching device window while hiding this connection form. PrmtrsLoadToPrm reads three 16-bit
' header words, checks the first against ModBusRam.dictOfAllDevice and passes the file name to
' WriteBufferFromFile. The fields _FormShowEnable and _FormSelection carry the choice from the
' click handler to CreateShowForms, so they must be set before it runs; deviceTypeWorkOffline is
' set alongside them for some device codes. The close button reads _FormShowEnable to decide
' whether to hide this form or end the application.
Imports System.IO

Namespace D9001D
    Partial Public Class frmMainConnection
        Inherits System.Windows.Forms.Form


#Region "Private Sub/Function"

        ''' <summary>
        ''' Opens the device window chosen by _FormSelection, but only when _FormShowEnable is True;
        ''' otherwise it does nothing. Each branch hides this form and creates a window only if none
        ''' of that type is already open, so calling it again never stacks duplicate windows.
        ''' </summary>
        Private Sub CreateShowForms()

            Try
                ' _FormShowEnable is set only after a parameter file has loaded successfully, so
                ' without it no device window is opened.
                If _FormShowEnable Then

                    ' The numbers match those assigned in btn_Return_Click. There is no branch for
                    ' 13, and any number outside the listed cases leaves this form visible and
                    ' opens nothing.
                    Select Case _FormSelection
                        Case 1

                            ' This form is hidden before the device window is shown. It is only
                            ' hidden, not closed, so btn_Close_Click can still run against it
                            ' later.
                            Me.Visible = False
                            ' Application.OpenForms is checked by type, so an existing MainFrmm
                            ' window is kept as it is. In that case this form is still hidden, but
                            ' no new window appears.
                            If Not Application.OpenForms.OfType(Of MainFrmm).Any Then
                                Dim frmMain_1 As New MainFrmm
                                frmMain_1.Show()
                            End If
                        Case 2

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_411).Any Then
                                Dim frmMain_411 As New frmGlobalMain_411
                                frmMain_411.Show()
                            End If
                        Case 3

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmDKM_210).Any Then
                                Dim frmMain_DKM210 As New frmDKM_210
                                frmMain_DKM210.Show()
                            End If
                        Case 4

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_124).Any Then
                                Dim frmMain_124 As New frmGlobalMain_124
                                frmMain_124.Show()
                            End If
                        Case 5

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_409Pro).Any Then
                                Dim frmMain_409Pro As New frmGlobalMain_409Pro
                                frmMain_409Pro.Show()
                            End If
                        Case 6

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_430).Any Then
                                Dim frmMain_430 As New frmGlobalMain_430
                                frmMain_430.Show()
                            End If
                        Case 7

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_410).Any Then
                                Dim frmMain_410 As New frmGlobalMain_410
                                frmMain_410.Show()
                            End If
                        Case 8

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_OG0201).Any Then
                                Dim frmMain_0201 As New frmGlobalMain_OG0201
                                frmMain_0201.Show()
                            End If
                        Case 9

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D500).Any Then
                                Dim frmMain_D500 As New MainFrm_D500
                                frmMain_D500.Show()
                            End If
                        Case 10

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D300).Any Then
                                Dim frmMain_D300 As New MainFrm_D300
                                frmMain_D300.Show()
                            End If
                        Case 11

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D200).Any Then
                                Dim frmMain_D200 As New MainFrm_D200
                                frmMain_D200.Show()
                            End If
                        Case 12

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D501).Any Then
                                Dim frmMain_D501 As New MainFrm_D501
                                frmMain_D501.Show()
                            End If
                        ' The numbering skips 13 and goes straight to 14.
                        Case 14

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D510).Any Then
                                Dim frmMain_D510 As New MainFrm_D510
                                frmMain_D510.Show()
                            End If

                        Case 15

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D710).Any Then
                                Dim frmMain_D710 As New MainFrm_D710
                                frmMain_D710.Show()
                            End If

                        Case 16

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_408).Any Then
                                Dim frmMain_408 As New frmGlobalMain_408
                                frmMain_408.Show()
                            End If

                        Case 17

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D102).Any Then
                                Dim frmMain_D102 As New MainFrm_D102
                                frmMain_D102.Show()
                            End If
                        Case 18

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D101).Any Then
                                Dim frmMain_D101 As New MainFrm_D101
                                frmMain_D101.Show()
                            End If

                        Case 19

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D300MK2).Any Then
                                Dim frmMain_D300MK2 As New MainFrm_D300MK2
                                frmMain_D300MK2.Show()
                            End If
                        Case 20

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D500MK2).Any Then
                                Dim frmMain_D500MK2 As New MainFrm_D500MK2
                                frmMain_D500MK2.Show()
                            End If
                        Case 21

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D470).Any Then
                                Dim frmMain_D470 As New MainFrm_D470
                                frmMain_D470.Show()
                            End If
                        Case 22

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D500LiteMK2).Any Then
                                Dim frmMain_D500LiteMK2 As New MainFrm_D500LiteMK2
                                frmMain_D500LiteMK2.Show()
                            End If

                        Case 23
                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_GB500).Any Then
                                Dim frmMain_GB500 As New MainFrm_GB500
                                frmMain_GB500.Show()
                            End If
                        Case 24

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D545).Any Then
                                Dim frmMain_D545 As New MainFrm_D545
                                frmMain_D545.Show()
                            End If

                        Case 25

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D200MK2).Any Then
                                Dim frmMain_D200MK2 As New MainFrm_D200MK2
                                frmMain_D200MK2.Show()
                            End If

                        Case 26
                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_DK45MKII).Any Then
                                Dim frmMain_DK45MKII As New frmGlobalMain_DK45MKII
                                frmMain_DK45MKII.Show()
                            End If
                        Case 27

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D135).Any Then
                                Dim frmMain_D135 As New MainFrm_D135
                                frmMain_D135.Show()
                            End If

                        Case 28

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D10).Any Then
                                Dim frmMain_D10 As New MainFrm_D10
                                frmMain_D10.Show()
                            End If
                        Case 29

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_DKG255).Any Then
                                Dim frmMain_DKG255 As New MainFrm_DKG255
                                frmMain_DKG255.Show()
                            End If
                        Case 30

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_DKM450).Any Then
                                Dim frmMain_DKM450 As New MainFrm_DKM450
                                frmMain_DKM450.Show()
                            End If

                        Case 31

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_DK70).Any Then
                                Dim frmMain_Dk70 As New frmGlobalMain_DK70
                                frmMain_Dk70.Show()
                            End If
                        Case 32

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of MainFrm_D700MK2).Any Then
                                Dim frmMain_D700MK2 As New MainFrm_D700MK2
                                frmMain_D700MK2.Show()
                            End If

                        Case 33

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_D650).Any Then
                                Dim frmMain_D650 As New frmGlobalMain_D650
                                frmMain_D650.Show()
                            End If

                        Case 34

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_DPR400).Any Then
                                Dim frmMain_DPR400 As New frmGlobalMain_DPR400
                                frmMain_DPR400.Show()
                            End If

                        Case 35

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_440).Any Then
                                Dim frmMain_440 As New frmGlobalMain_440
                                frmMain_440.Show()
                            End If
                        Case 36

                            Me.Visible = False
                            If Not Application.OpenForms.OfType(Of frmGlobalMain_D620).Any Then
                                Dim frmMain_D620 As New frmGlobalMain_D620
                                frmMain_D620.Show()
                            End If
                    End Select

                End If
            Catch ex As Exception
                ' Exceptions are swallowed silently unless gDebug is set. In that case the method
                ' name and the message are shown, so the user can tell which step failed.
                If gDebug Then
                    MessageBox.Show("frmMainConnection/CreateShowForms()" & vbNewLine & ex.Message, MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
                End If
            End Try

        End Sub


        ''' <summary>
        ''' Reads the header of a .prm file into byteArrayDevInfo and accepts the file only if its
        ''' first word is a device code known to ModBusRam.dictOfAllDevice. On success the file name
        ''' goes to WriteBufferFromFile and the function returns True. On an unknown code or any
        ''' exception, byteArrayDevInfo is zeroed, a message box is shown and it returns False, so
        ''' callers can rely on index 0 being either a known code or 0.
        ''' </summary>
        Private Function PrmtrsLoadToPrm(fileName As String, byteArrayDevInfo() As UInt16, Optional ByRef DataBuf As UInt16() = Nothing) As Boolean
            Dim isSucess As Boolean = False


            Dim fs As IO.FileStream = Nothing
            Try
                ' FileMode.Open throws if the file does not exist, and that lands in the Catch
                ' block below. Read access is enough because nothing is written here.
                fs = New IO.FileStream(fileName, IO.FileMode.Open, IO.FileAccess.Read)
                Dim br As IO.BinaryReader = New IO.BinaryReader(fs)


                Dim totalSize As Integer = 0
                Dim tempByte As UInt16 = 0
                Dim tempInt As Integer = 0
                ' BinaryReader reads each UInt16 as two little-endian bytes from the start of the
                ' file. For example, the bytes 00 D7 give 0xD700 = 55040, one of the codes
                ' btn_Return_Click handles. A file shorter than six bytes raises
                ' EndOfStreamException, and so does an array with fewer than three elements. Both
                ' are handled by the Catch block.
                For i = 0 To 2
                    tempByte = br.ReadUInt16
                    totalSize += tempByte
                    byteArrayDevInfo(i) = tempByte
                Next
                ' The reader and stream are closed here, before the file name is handed on to
                ' WriteBufferFromFile, so this method no longer holds the file.
                br.Close()
                fs.Close()

                ' Only the first header word decides validity. The other two words are stored for
                ' the caller but not checked.
                If ModBusRam.dictOfAllDevice.ContainsKey(byteArrayDevInfo(0)) Then
                    WriteBufferFromFile(byteArrayDevInfo(0), fileName)
                    isSucess = True
                Else
                    isSucess = False
                    ' Clearing the array means a rejected file leaves zeros for the caller rather
                    ' than the rejected header values.
                    Array.Clear(byteArrayDevInfo, 0, byteArrayDevInfo.Length)
                    MsgBox(languageDict("Fileiswrongorcorrupt!"), MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                End If

                Return (isSucess)

            Catch ex As Exception
                ' Any read error is shown to the user regardless of gDebug. The stream is then
                ' closed here because the normal close calls above were skipped.
                MsgBox(ex.Message, MsgBoxStyle.Exclamation, MsgBxPrgTitleStr)
                Array.Clear(byteArrayDevInfo, 0, byteArrayDevInfo.Length)
                If fs IsNot Nothing Then fs.Close()
                Return False
            End Try

        End Function

#End Region

#Region "Button Click"

        ''' <summary>
        ''' Starts offline work: the user picks a .prm file, its device code selects a device
        ''' window, and CreateShowForms opens it. The connection type is set to None first because
        ''' no device link is used in this mode.
        ''' </summary>
        Private Sub btn_Return_Click(sender As Object, e As EventArgs) Handles btn_Return.Click

            ConnectionDataPack.ConnectionType = ConnectionTypes.None

            ' The upper bound 3 gives four elements, indices 0 to 3. PrmtrsLoadToPrm fills only 0
            ' to 2, so index 3 stays 0.
            Dim byteArrayDevInfo(3) As UInt16
            Dim openFileDialog1 As New OpenFileDialog
            With openFileDialog1
                .Title = languageDict("SelectDevice")
                ' The filter offers only .prm files. The file content is still checked in
                ' PrmtrsLoadToPrm, because a file can be chosen by typing any name.
                .Filter = "Prm File (*.prm)|*.prm"
                .AddExtension = True
                .FilterIndex = 1
                .RestoreDirectory = True

                If .ShowDialog = Windows.Forms.DialogResult.OK Then
                    ' MBRdRegBuf is passed as the optional ByRef argument. The mapping below runs
                    ' only when the header's first word is a known device code.
                    If PrmtrsLoadToPrm(.FileName, byteArrayDevInfo, MBRdRegBuf) Then

                        ' _FormShowEnable is set before _FormSelection is assigned. A code that
                        ' passes the dictionary check but has no case below therefore keeps
                        ' whatever _FormSelection held before, and CreateShowForms acts on that
                        ' value.
                        _FormShowEnable = True
                        ' Several codes can lead to the same window: 54018, 54020 and 54532 all
                        ' select 19, and 54531 and 54533 both select 22. Only some cases set
                        ' deviceTypeWorkOffline (to 1, 2, 3 or 4). The others leave it at its
                        ' previous value.
                        Select Case byteArrayDevInfo(0)

                            ' For example, a file starting with 55040 or 55041 gives
                            ' _FormSelection 1, so CreateShowForms opens MainFrmm, and
                            ' deviceTypeWorkOffline becomes 1.
                            Case 55040, 55041
                                _FormSelection = 1
                                deviceTypeWorkOffline = 1

                            Case 54597
                                _FormSelection = 24
                                deviceTypeWorkOffline = 1


                            Case 54528
                                _FormSelection = 9
                                deviceTypeWorkOffline = 2

                            Case 54289
                                _FormSelection = 2

                            Case 53776
                                _FormSelection = 3

                            Case 53540, 53522
                                _FormSelection = 4

                            Case 54281, 54278
                                _FormSelection = 5

                            Case 54320
                                _FormSelection = 6

                            Case 54288
                                _FormSelection = 7

                            Case 54273
                                _FormSelection = 8

                            Case 53557
                                _FormSelection = 27
                            Case 54016
                                _FormSelection = 10
                                deviceTypeWorkOffline = 3
                            Case 54018, 54020
                                _FormSelection = 19
                                deviceTypeWorkOffline = 3
                            Case 53762
                                _FormSelection = 25
                                deviceTypeWorkOffline = 3


                            Case 54531
                                _FormSelection = 22
                                deviceTypeWorkOffline = 3

                            Case 54533
                                _FormSelection = 22
                                deviceTypeWorkOffline = 3

                            Case 54532
                                _FormSelection = 19
                                deviceTypeWorkOffline = 3

                            Case 53760
                                _FormSelection = 11
                                deviceTypeWorkOffline = 4

                            Case 54529
                                _FormSelection = 12
                                deviceTypeWorkOffline = 2

                            ' Code 2122 falls outside the 53000 to 57000 range most codes here
                            ' use, yet it opens the same window, 14, as the three codes beside it.
                            Case 54544, 54538, 54537, 2122
                                _FormSelection = 14
                                deviceTypeWorkOffline = 2

                            Case 55056, 55057
                                _FormSelection = 15
                                deviceTypeWorkOffline = 1

                            Case 54280, 54096
                                _FormSelection = 16

                            Case 53504
                                _FormSelection = 17
                                deviceTypeWorkOffline = 4
                            Case 53505
                                _FormSelection = 18
                                deviceTypeWorkOffline = 4


                            Case 54530, 54546

                                _FormSelection = 20
                                deviceTypeWorkOffline = 1

                            Case 56390
                                _FormSelection = 26

                            Case 53517
                                _FormSelection = 28
                            Case 53845
                                _FormSelection = 29

                            Case 54352
                                _FormSelection = 30

                            ' 3440 is grouped with 56432 and leads to form 31.
                            Case 3440, 56432
                                _FormSelection = 31
                            Case 55042, 55072
                                _FormSelection = 32
                                deviceTypeWorkOffline = 1
                            Case 54864
                                _FormSelection = 33
                                deviceTypeWorkOffline = 2

                            ' 513 is grouped with 54272 and leads to form 34.
                            Case 513, 54272
                                _FormSelection = 34

                            Case 54336
                                _FormSelection = 35

                            Case 54816
                                _FormSelection = 36
                                deviceTypeWorkOffline = 2


                        End Select
                    End If
                End If

            End With

            ' This call runs even if the dialog was cancelled or the file was rejected. In those
            ' cases it acts on the flags left from an earlier load, or does nothing if
            ' _FormShowEnable is still False.
            CreateShowForms()
        End Sub

        ''' <summary>
        ''' Once a device window has been opened from a file, closing this form only hides it, so
        ''' the device window and the application keep running. Before that, the button ends the
        ''' whole application.
        ''' </summary>
        Private Sub btn_Close_Click(sender As Object, e As EventArgs) Handles btn_Close.Click

            If _FormShowEnable Then
                Me.Visible = False
            Else
                ' Application.Exit asks all open forms to close. ExitThread then ends the message
                ' loop on this thread, and Me.Close closes this form as well.
                Application.Exit()
                Application.ExitThread()
                Me.Close()
            End If
        End Sub

#End Region

    End Class
End Namespace
