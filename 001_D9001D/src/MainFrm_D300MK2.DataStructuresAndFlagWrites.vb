' Keeps a local device list file in step with a Modbus flag write and provides two helpers for
' handling register data. writeFlagToFakeDevice looks for the form's _UniqId in the list file and
' calls writeFlag for it. Only when that write reports success does it drop the matching line and
' rewrite the file. Of the two helpers, one joins two 16-bit registers into a 32-bit value and the
' other zero-pads binary strings to 16 digits.
Imports System.IO

Namespace D9001D
Partial Public Class MainFrm_D300MK2
    Inherits System.Windows.Forms.Form

    Private _UniqId As String

    Private Structure INDataPars
        '                           **** Digital Inputs (1-4) DATA Setting vars******
        Dim InpFunc As Integer
        Dim LatchTyp As Integer
        Dim AlarmTyp As Integer
        Dim SmplTyp As Integer
        Dim ContcTyp As Integer
        Dim SwtchTyp As Integer
        Dim InpDly As Integer
    End Structure
    Private Structure SndTypDataPars
        ' DataGridViewSoundType        

        Dim SndTyp As Integer
        Dim UnUsed As Integer 'For future use
        Dim AlarmLvl As Integer
        Dim AlarmHnd As Integer
        Dim AlarmOpn As Integer
        Dim LoAlrm As Integer
        Dim LoWarn As Integer
        Dim HiAlrm As Integer
        Dim HiWarn As Integer
    End Structure

#Region "Methods and Functions "
    'in this function the if File (path_ListRawDriveDevicesOnlyLocal) is exist, it searching because _UniqId,
    'after it found it rewriting the same list without  _UniqId
    Public Sub writeFlagToFakeDevice()
        ' Any exception ends the method silently, and the caller gets no result either way.
        Try
            Dim IsFKDexist As Boolean = File.Exists(FilePaths.path_ListRawDriveDevicesOnlyLocal)
            If IsFKDexist Then
                Dim fakeDevicesLst As List(Of String) = File.ReadAllLines(FilePaths.path_ListRawDriveDevicesOnlyLocal, System.Text.Encoding.UTF8).ToList()
                If fakeDevicesLst.Count > 0 Then
                    For Each fakDevStr As String In fakeDevicesLst
                        ' Both sides are trimmed, so spaces around a line in the file do not block
                        ' a match. If writeFlag fails, the loop goes on, and any later duplicate
                        ' line triggers another write attempt.
                        If _UniqId.Trim = fakDevStr.Trim Then
                            Dim isWriteOK As Boolean = writeFlag()
                            If isWriteOK Then
                                fakeDevicesLst.Remove(fakDevStr)
                                'Remove existing file before rewrite it
                                File.WriteAllText(FilePaths.path_ListRawDriveDevicesOnlyLocal, String.Empty)
                                'write the parameters to file
                                Using writerTwo As New System.IO.StreamWriter(FilePaths.path_ListRawDriveDevicesOnlyLocal)
                                    For Each strPar As String In fakeDevicesLst
                                        writerTwo.WriteLine(strPar)
                                    Next
                                End Using 'System.IO.StreamWriter(FilePaths.path_ListRawDriveDevicesOnlyLocal)
                                ' Exit For is required because the list was changed inside For
                                ' Each, so the next step of the enumeration would throw.
                                Exit For
                            End If
                        End If
                    Next
                End If
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' writeFlag()
    ''' </summary>
    ''' <remarks>Function to writing flage to PLC D8227  "Profinet has writen new setting/scales to Register 8001-8036"</remarks>
    Public Function writeFlag() As Boolean

        Try
            Dim writeFlagOK As Byte = 0

            MBVariable.MBRegisterDataVar = 53137
            ' The data value set just above goes to register 8227 through a single-register write.
            MBVariable.SetMBVars(8227, 1, 1)
            writeFlagOK = MBVariable.Glb_WriteSingleRegister()

            ' Only a return code of 1 counts as success.
            If writeFlagOK = 1 Then Return True Else Return False

        Catch ex As Exception
            ' Exceptions from the Modbus calls are reported as a failed write instead of
            ' propagating.
            Return False
        End Try
    End Function

    Private Function Convert_MBUshortToUint32(ByRef rdReg() As UShort, ByVal indx As Integer) As UInt32
        Dim retUint32 As UInt32
        ' The element at indx+1 is the high word and the one at indx is the low word. For example,
        ' 0x0002 at indx and 0x0001 at indx+1 give 0x00010002, which is 65538. The caller must
        ' keep indx+1 inside the array.
        Dim HiBytRdReg As UInt32 = Convert.ToUInt32(rdReg(indx + 1)) << 16
        Dim LoBytRdReg As UInt32 = Convert.ToUInt32(rdReg(indx))
        retUint32 = HiBytRdReg Or LoBytRdReg

        Return retUint32
    End Function

    Public Function complate16BitBinaryStr(ByVal binStr As String) As String
        Dim retStr As String = ""
        ' Strings of 16 or more characters come back unchanged. Shorter ones are left-padded with
        ' zeros, so "101" gets 13 zeros.
        If binStr.Length < 16 Then
            For i As Byte = 1 To (16 - binStr.Length)
                retStr = retStr + "0"
            Next
        End If
        retStr = retStr + binStr

        Return retStr
    End Function

#End Region

End Class

End Namespace
