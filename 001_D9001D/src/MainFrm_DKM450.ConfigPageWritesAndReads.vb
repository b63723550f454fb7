' Moves the configuration between the form's controls and its configuration fields, in both
' directions. The SetPage methods write stored values into masked text boxes, numeric up-downs and
' combo boxes. The GetPage functions read the controls back into the fields, fitting each
' text-derived byte array to the length its field already has, so every array field must exist
' before a read. Each GetPage function traps its own exceptions and returns 1 or 0, and
' GetPageAllConfig combines the four results. InitGetCnfgAllPrm runs four Init routines in a fixed
' order and returns 0 only if one of them throws.
Imports System.Xml.Serialization

Namespace D9001D
Partial Public Class MainFrm_DKM450
    Inherits System.Windows.Forms.Form

#Region "Set Page"

    ''' <summary>
    ''' Fills the communication page from the stored fields: byte arrays go through ChrToStr into
    ''' masked text boxes, ports go through SetNumUpDwnValue, and coded values select combo items.
    ''' </summary>
    Private Sub SetPageCommPrm()
        '-Page Communication
        MskdTxtBx_Cnfg_SnmpAdr1.Text = ChrToStr(sntpIpAddr1)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Snmp1Port1, sntpPortNum1)
        ''---------------------------------------------------------
        MskdTxtBx_Cnfg_SnmpAdr2.Text = ChrToStr(sntpIpAddr2)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Snmp2Port1, sntpPortNum2)
        '----------------------------------------------------------
        MskdTxtBx_Cnfg_Srvr1Adr.Text = ChrToStr(server1IpAddr)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Srvr1Port1, server1PortNum1)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Srvr1Port2, server1PortNum2)
        MskdTxtBx_Comm_Server1_UserName.Text = ChrToStr(server1UserName)
        MskdTxtBx_Comm_Server1_Password.Text = ChrToStr(server1Password)
        ' The stored send type is mapped through dictserverSendType to a combo index, and that
        ' index is applied only when it is below 4. Any other mapped value leaves the combo's
        ' current selection as it is. GetPageCommConfig reverses the mapping with
        ' getKeyFromdictserverSendType.
        If (dictserverSendType(server1SendType) < &H4) Then CmbBx_Comm_Server1_SendType.SelectedIndex = dictserverSendType(server1SendType)
        ' Direction and file type are used directly as combo indices. Only values below 3 and
        ' below 5 respectively are applied; larger values leave the previous selection in place.
        If (server1SendDirection < &H3) Then CmbBx_Comm_Server1_SendDirection.SelectedIndex = server1SendDirection
        If (server1FileType < &H5) Then CmbBx_Comm_Server1_FileType.SelectedIndex = server1FileType
        ''---------------------------------------------------------
        MskdTxtBx_Cnfg_Srvr2Adr.Text = ChrToStr(server2IpAddr)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Srvr2Port1, server2PortNum1)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_Srvr2Port2, server2PortNum2)
        MskdTxtBx_Comm_Server2_UserName.Text = ChrToStr(server2UserName)
        MskdTxtBx_Comm_Server2_Password.Text = ChrToStr(server2Password)
        If (dictserverSendType(server2SendType) < &H4) Then CmbBx_Comm_Server2_SendType.SelectedIndex = dictserverSendType(server2SendType)
        If (server2SendDirection < &H3) Then CmbBx_Comm_Server2_SendDirection.SelectedIndex = server2SendDirection
        If (server2FileType < &H5) Then CmbBx_Comm_Server2_FileType.SelectedIndex = server2FileType
        ''---------------------------------------------------------
        MskdTxtBx_Comm_NorbetecSrvrAdr.Text = ChrToStr(norbetecIpAddr)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_NorbetecSrvrPort, norbetecPortNum)
        ''---------------------------------------------------------

        ''---------------------------------------------------------
        MskdTxtBx_Cnfg_Apn1Adr1.Text = ChrToStr(apnIpAddr1)
        MskdTxtBx_Cnfg_Apn1UserName1.Text = ChrToStr(apnUserName1)
        MskdTxtBx_Cnfg_Apn1Pass1.Text = ChrToStr(apnPassword1)
        MskdTxtBx_Cnfg_Apn2Adr1.Text = ChrToStr(apnIpAddr2)
        MskdTxtBx_Cnfg_Apn2UserName1.Text = ChrToStr(apnUserName2)
        MskdTxtBx_Cnfg_Apn2Pass1.Text = ChrToStr(apnPassword2)
        ''---------------------------------------------------------


    End Sub

    ''' <summary>
    ''' Every time value is passed through SetNumUpDwnValue, in the same order GetPageTimeConfig
    ''' later reads them back.
    ''' </summary>
    Private Sub SetPageTimePrm()
        '-Page Time
        SetNumUpDwnValue(Me.NumUpDwn_Time_RTC_Calib, rtcCalibration)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_LclTmZn, localTimeZone)
        SetNumUpDwnValue(Me.NumUpDwn_Time_MessageOverTimeSync, messageOverTimeSync)
        SetNumUpDwnValue(Me.NumUpDwn_Time_MessageOverTimeAsync, messageOverTimeAsync)
        SetNumUpDwnValue(Me.NumUpDwn_Time_ReadyStateSendingPeriod, readyStateSendingPeriod)
        SetNumUpDwnValue(Me.NumUpDwn_Time_UnsuccessSendingNumber, unsuccessSendingNumber)
        SetNumUpDwnValue(Me.NumUpDwn_Time_UnsuccessSendingTryPeriod, unsuccessSendingTryPeriod)
    End Sub

    Private Sub SetPageRelayPrm()
        '-Page Relay
        MskdTxtBx_Relay1_IdentityCode.Text = ByteToStr(relay1IdentityCode)
        MskdTxtBx_Relay1_Address.Text = ByteToStr(relay1Addr)
        ' An operation code is applied only when it is 0 or 1. This also skips the -1 that
        ' GetPageRelayConfig stores when no item was selected.
        If (relay1Op >= 0 And relay1Op < 2) Then CmbBx_Relay1_Op.SelectedIndex = relay1Op
        ''---------------------------------------------------------
        MskdTxtBx_Relay2_IdentityCode.Text = ByteToStr(relay2IdentityCode)
        MskdTxtBx_Relay2_Address.Text = ByteToStr(relay2Addr)
        If (relay2Op >= 0 And relay2Op < 2) Then CmbBx_Relay2_Op.SelectedIndex = relay2Op
        ''---------------------------------------------------------
        MskdTxtBx_Relay3_IdentityCode.Text = ByteToStr(relay3IdentityCode)
        MskdTxtBx_Relay3_Address.Text = ByteToStr(relay3Addr)
        If (relay3Op >= 0 And relay3Op < 2) Then CmbBx_Relay3_Op.SelectedIndex = relay3Op
        ''---------------------------------------------------------
        MskdTxtBx_Relay4_IdentityCode.Text = ByteToStr(relay4IdentityCode)
        MskdTxtBx_Relay4_Address.Text = ByteToStr(relay4Addr)
        If (relay4Op >= 0 And relay4Op < 2) Then CmbBx_Relay4_Op.SelectedIndex = relay4Op
    End Sub

    ''' <summary>
    ''' Fills the GBOX page: the plate code, symbol, location and serial number as text, and three
    ''' periods as numeric values.
    ''' </summary>
    Private Sub SetPageGBOXPrm()
        ' The city plate code is assigned straight to Value rather than through SetNumUpDwnValue.
        ' NumericUpDown raises ArgumentOutOfRangeException for a value outside its Minimum and
        ' Maximum, and nothing in this method catches it.
        NumUpDwn_Cnfg_GBox_CityPlate.Value = cityPlateCode
        MskdTxtBx_GBox_ConventionalSymbol.Text = ChrToStr(conventionalSymbol)
        MskdTxtBx_GBox_LocationCode.Text = ChrToStr(locationCode)

        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GBox_RestartPeriod, restartPeriod)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod, defaultCounterReadOutReadPeriod)
        SetNumUpDwnValue(Me.NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod, defaultCounterLoadProfileReadPeriod)

        MskdTxtBx_Cnfg_SerialNumber.Text = ChrToStr(serialNumber)

    End Sub

#End Region

#Region "Get Page"

    ''' <summary>
    ''' Each page reader traps its own exceptions and returns 0 or 1. All four are called, and this
    ''' returns 1 only when every one of them returns 1.
    ''' </summary>
    Private Function GetPageAllConfig() As Byte
        Try
            Dim result As Byte = 1

            ' All four readers are called even after one has failed, so a problem on one page does
            ' not stop the later pages from being read into their fields.
            If GetPageCommConfig() = 0 Then result = 0
            If GetPageTimeConfig() = 0 Then result = 0
            If GetPageRelayConfig() = 0 Then result = 0
            If GetPageGBOXConfig() = 0 Then result = 0

            Return (result)
        Catch exc As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Reads the communication page field by field in a fixed order. If an exception occurs, the
    ''' fields already assigned keep their new values and the rest keep their old ones, so a return
    ''' of 0 can mean a partial update.
    ''' </summary>
    Private Function GetPageCommConfig() As Byte
        Try
            Dim tempBytes As Byte()
            '-Page Communication--------------------------------------------------
            tempBytes = StrToChr(MskdTxtBx_Cnfg_SnmpAdr1.Text)
            ' ReDim Preserve sets the array's upper bound to the field's length minus one, so the
            ' result is exactly as long as the field. Shorter text is padded with zero bytes and
            ' longer text is cut off. For example, if the field holds 16 bytes and StrToChr
            ' returns 8, the last 8 bytes become zero. A field that is Nothing throws here, and
            ' the method returns 0.
            ReDim Preserve tempBytes(sntpIpAddr1.Length - 1)
            sntpIpAddr1 = tempBytes
            ' Convert.ToUInt16 rounds the Decimal value to the nearest whole number, with ties to
            ' even. A value outside 0–65535 raises OverflowException, which ends the read and
            ' returns 0.
            sntpPortNum1 = Convert.ToUInt16(NumUpDwn_Cnfg_Snmp1Port1.Value)
            ''---------------------------------------------------------
            tempBytes = StrToChr(MskdTxtBx_Cnfg_SnmpAdr2.Text)
            ReDim Preserve tempBytes(sntpIpAddr2.Length - 1)
            sntpIpAddr2 = tempBytes
            sntpPortNum2 = Convert.ToUInt16(NumUpDwn_Cnfg_Snmp2Port1.Value)
            ''--------------------------------------------------------
            tempBytes = StrToChr(MskdTxtBx_Cnfg_Srvr1Adr.Text)
            ReDim Preserve tempBytes(server1IpAddr.Length - 1)
            server1IpAddr = tempBytes
            server1PortNum1 = Convert.ToUInt16(NumUpDwn_Cnfg_Srvr1Port1.Value)
            server1PortNum2 = Convert.ToUInt16(NumUpDwn_Cnfg_Srvr1Port2.Value)
            tempBytes = StrToChr(MskdTxtBx_Comm_Server1_UserName.Text)
            ReDim Preserve tempBytes(server1UserName.Length - 1)
            server1UserName = tempBytes
            tempBytes = StrToChr(MskdTxtBx_Comm_Server1_Password.Text)
            ReDim Preserve tempBytes(server1Password.Length - 1)
            server1Password = tempBytes
            ' The combo's selected index is turned back into the stored send-type key by a reverse
            ' search of dictserverSendType.
            server1SendType = getKeyFromdictserverSendType(CmbBx_Comm_Server1_SendType.SelectedIndex, CmbBx_Comm_Server1_SendType)
            ' SelectedIndex is stored unchanged, so it is -1 when nothing is selected.
            ' SetPageCommPrm then applies it again only if it passes its upper-bound check.
            server1SendDirection = CmbBx_Comm_Server1_SendDirection.SelectedIndex
            server1FileType = CmbBx_Comm_Server1_FileType.SelectedIndex
            ''--------------------------------------------------------
            tempBytes = StrToChr(MskdTxtBx_Cnfg_Srvr2Adr.Text)
            ReDim Preserve tempBytes(server2IpAddr.Length - 1)
            server2IpAddr = tempBytes
            server2PortNum1 = Convert.ToUInt16(NumUpDwn_Cnfg_Srvr2Port1.Value)
            server2PortNum2 = Convert.ToUInt16(NumUpDwn_Cnfg_Srvr2Port2.Value)
            tempBytes = StrToChr(MskdTxtBx_Comm_Server2_UserName.Text)
            ReDim Preserve tempBytes(server2UserName.Length - 1)
            server2UserName = tempBytes
            tempBytes = StrToChr(MskdTxtBx_Comm_Server2_Password.Text)
            ReDim Preserve tempBytes(server2Password.Length - 1)
            server2Password = tempBytes
            server2SendType = getKeyFromdictserverSendType(CmbBx_Comm_Server2_SendType.SelectedIndex, CmbBx_Comm_Server2_SendType)
            server2SendDirection = CmbBx_Comm_Server2_SendDirection.SelectedIndex
            server2FileType = CmbBx_Comm_Server2_FileType.SelectedIndex
            ''--------------------------------------------------------
            tempBytes = StrToChr(MskdTxtBx_Comm_NorbetecSrvrAdr.Text)
            ReDim Preserve tempBytes(norbetecIpAddr.Length - 1)
            norbetecIpAddr = tempBytes
            norbetecPortNum = Convert.ToUInt16(NumUpDwn_Cnfg_NorbetecSrvrPort.Value)

            ''--------------------------------------------------------
            tempBytes = StrToChr(MskdTxtBx_Cnfg_Apn1Adr1.Text)
            ReDim Preserve tempBytes(apnIpAddr1.Length - 1)
            apnIpAddr1 = tempBytes
            tempBytes = StrToChr(MskdTxtBx_Cnfg_Apn1UserName1.Text)
            ReDim Preserve tempBytes(apnUserName1.Length - 1)
            apnUserName1 = tempBytes
            tempBytes = StrToChr(MskdTxtBx_Cnfg_Apn1Pass1.Text)
            ReDim Preserve tempBytes(apnPassword1.Length - 1)
            apnPassword1 = tempBytes
            tempBytes = StrToChr(MskdTxtBx_Cnfg_Apn2Adr1.Text)
            ReDim Preserve tempBytes(apnIpAddr2.Length - 1)
            apnIpAddr2 = tempBytes
            tempBytes = StrToChr(MskdTxtBx_Cnfg_Apn2UserName1.Text)
            ReDim Preserve tempBytes(apnUserName2.Length - 1)
            apnUserName2 = tempBytes
            tempBytes = StrToChr(MskdTxtBx_Cnfg_Apn2Pass1.Text)
            ReDim Preserve tempBytes(apnPassword2.Length - 1)
            apnPassword2 = tempBytes

            ''--------------------------------------------------------

            Return (1)
        Catch exc As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Walks dictserverSendType and returns the key of the first entry whose value equals
    ''' cmbBx.SelectedIndex. For example, if an entry maps key 5 to 2 and index 2 is selected, the
    ''' result is 5. When several entries share a value, enumeration order decides which wins. When
    ''' none match, including SelectedIndex -1, the result is 0.
    ''' </summary>
    Private Function getKeyFromdictserverSendType(ByVal val As Integer, ByRef cmbBx As ComboBox) As Integer
        For Each pair As KeyValuePair(Of Integer, Integer) In dictserverSendType
            If pair.Value = cmbBx.SelectedIndex Then
                Return pair.Key
            End If
        Next
        Return 0
    End Function

    ''' <summary>
    ''' Reads the time page into UInt16 fields. Any control value below 0 or above 65535 throws
    ''' OverflowException, so the method returns 0 and leaves the later fields unchanged.
    ''' </summary>
    Private Function GetPageTimeConfig() As Byte
        Try
            '-Page Time--------------------------------------------------------
            rtcCalibration = Convert.ToUInt16(NumUpDwn_Time_RTC_Calib.Value)
            localTimeZone = Convert.ToUInt16(NumUpDwn_Cnfg_LclTmZn.Value)
            messageOverTimeSync = Convert.ToUInt16(NumUpDwn_Time_MessageOverTimeSync.Value)
            messageOverTimeAsync = Convert.ToUInt16(NumUpDwn_Time_MessageOverTimeAsync.Value)
            readyStateSendingPeriod = Convert.ToUInt16(NumUpDwn_Time_ReadyStateSendingPeriod.Value)
            unsuccessSendingNumber = Convert.ToUInt16(NumUpDwn_Time_UnsuccessSendingNumber.Value)
            unsuccessSendingTryPeriod = Convert.ToUInt16(NumUpDwn_Time_UnsuccessSendingTryPeriod.Value)

            Return (1)
        Catch exc As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Uses the same fixed-length fitting as the communication page, but converts the text with
    ''' StrToByte instead of StrToChr. Each relay writes its identity code, then its address, then
    ''' its operation.
    ''' </summary>
    Private Function GetPageRelayConfig() As Byte
        Try
            '---Relay1---------
            Dim tempBytes As Byte()
            tempBytes = StrToByte(MskdTxtBx_Relay1_IdentityCode.Text)
            ' The identity code keeps the length of the existing field: shorter input is padded
            ' with zeros and longer input is cut off.
            ReDim Preserve tempBytes(relay1IdentityCode.Length - 1)
            relay1IdentityCode = tempBytes
            tempBytes = StrToByte(MskdTxtBx_Relay1_Address.Text)
            ReDim Preserve tempBytes(relay1Addr.Length - 1)
            relay1Addr = tempBytes
            ' A SelectedIndex of -1 (no selection) is stored as is. SetPageRelayPrm later ignores
            ' it because of its 0–1 check.
            relay1Op = CmbBx_Relay1_Op.SelectedIndex
            '---Relay2---------
            tempBytes = StrToByte(MskdTxtBx_Relay2_IdentityCode.Text)
            ReDim Preserve tempBytes(relay2IdentityCode.Length - 1)
            relay2IdentityCode = tempBytes
            tempBytes = StrToByte(MskdTxtBx_Relay2_Address.Text)
            ReDim Preserve tempBytes(relay2Addr.Length - 1)
            relay2Addr = tempBytes
            relay2Op = CmbBx_Relay2_Op.SelectedIndex
            '---Relay3---------
            tempBytes = StrToByte(MskdTxtBx_Relay3_IdentityCode.Text)
            ReDim Preserve tempBytes(relay3IdentityCode.Length - 1)
            relay3IdentityCode = tempBytes
            tempBytes = StrToByte(MskdTxtBx_Relay3_Address.Text)
            ReDim Preserve tempBytes(relay3Addr.Length - 1)
            relay3Addr = tempBytes
            relay3Op = CmbBx_Relay3_Op.SelectedIndex
            '---Relay4---------
            tempBytes = StrToByte(MskdTxtBx_Relay4_IdentityCode.Text)
            ReDim Preserve tempBytes(relay4IdentityCode.Length - 1)
            relay4IdentityCode = tempBytes
            tempBytes = StrToByte(MskdTxtBx_Relay4_Address.Text)
            ReDim Preserve tempBytes(relay4Addr.Length - 1)
            relay4Addr = tempBytes
            relay4Op = CmbBx_Relay4_Op.SelectedIndex

            Return (1)
        Catch exc As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Reads the GBOX page. The fields are assigned in order, so a failure part way through leaves
    ''' the earlier ones updated.
    ''' </summary>
    Private Function GetPageGBOXConfig() As Byte
        Try
            ' CByte rounds the control value and raises OverflowException outside 0–255, which
            ' makes this method return 0 before any other GBOX field changes.
            cityPlateCode = CByte(NumUpDwn_Cnfg_GBox_CityPlate.Value)
            Dim tempBytes As Byte()
            tempBytes = StrToChr(MskdTxtBx_GBox_ConventionalSymbol.Text)
            ReDim Preserve tempBytes(conventionalSymbol.Length - 1)
            conventionalSymbol = tempBytes
            tempBytes = StrToChr(MskdTxtBx_GBox_LocationCode.Text)
            ReDim Preserve tempBytes(locationCode.Length - 1)
            locationCode = tempBytes
            ' restartPeriod takes a signed 16-bit value, so its valid range is -32768 to 32767.
            ' The two read periods that follow take unsigned 16-bit values.
            restartPeriod = Convert.ToInt16(NumUpDwn_Cnfg_GBox_RestartPeriod.Value)
            defaultCounterReadOutReadPeriod = Convert.ToUInt16(NumUpDwn_Cnfg_GBox_DefaultCounterReadoutReadPeriod.Value)
            defaultCounterLoadProfileReadPeriod = Convert.ToUInt16(NumUpDwn_Cnfg_GBox_DefaultCounterLoadProfileReadPeriod.Value)

            tempBytes = StrToChr(MskdTxtBx_Cnfg_SerialNumber.Text)
            ' The serial number is fitted to the stored field's length, padded or cut in the same
            ' way as the other text fields.
            ReDim Preserve tempBytes(serialNumber.Length - 1)
            serialNumber = tempBytes

            Return (1)
        Catch exc As Exception
            Return (0)
        End Try
    End Function

    ''' <summary>
    ''' Only exceptions escaping the four Init calls produce 0.
    ''' </summary>
    Private Function InitGetCnfgAllPrm() As Byte
        ' The Init routines run in the order communication, time, relay, GBOX. An exception in one
        ' skips the routines after it.
        Try
            InitGetCnfgCommPrm()
            InitGetCnfgTimePrm()
            InitGetCnfgRelayPrm()
            InitGetCnfgGBOXPrm()

            Return (1)
        Catch exc As Exception
            Return (0)
        End Try
    End Function

#End Region

End Class
End Namespace
