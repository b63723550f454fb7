' Saves connection settings to an XML file in the executable's folder and rebuilds them into
' MainControlModule.ConnectionParameters, then declares Modbus register address tables,
' configuration block layouts and display-type tables for several device families. Each ConnInfo
' record is a flat list of 41 child elements that is read and written by position, so
' SaveChildNodeWithValue, the SaveNodeList_* writers and the GetConnStructure_* readers must all
' agree on one index layout. Each public method that touches the file loads the whole document
' afresh and, when it writes, saves all of it back, so no XML state is kept between calls. The
' first child of CONNECTION serves as a last-connection slot: SaveLastConn overwrites it in place
' and LoadClickedConn reads it by default, while SaveSpecConn appends named records after it.
Imports System.IO
Imports System.Xml

Namespace D9001D
Module Module_DKM_411

#Region "Module_DKM_411 (Test) - Storing and Loading Last Connection Operations"
    '================================================================================================
    ' Program saves last Connection data to a XML configuration file at location "\\ConnConfig\ConnConfig.xml"
    ' Also program reads last Connection data from configuration file and applies it
    '================================================================================================

    ' Private constant values for Hardcoded ConnIdx and ConnType (Only for "ConnInfo" Node)
    Private ConnXmlFileBlockItems As IList(Of String) = New String() {"ConnIdx",
                                                                      "ConnType",
                                                                      "Name",
                                                                      "Conn_SCDorWebSCD"} '2_2_C Tag - (0 for TCPIP-Serial-USB connections : 1 for SCADA Only)


    ''' <summary>
    ''' Overwrites the first child of CONNECTION in place with the given connection. Every field is
    ''' first reset to "-", then the three header fields are set, and then only the section for the
    ''' connection type is filled, so values from an earlier type do not survive. The target record
    ''' must already hold the 41-field layout, because the SaveNodeList_* helpers write by fixed
    ''' index. An exception from loading, navigating or saving is caught here, and the call returns
    ''' without reporting it.
    ''' </summary>
    Public Sub SaveLastConn(ByVal connStructure As MainControlModule.ConnectionParameters,
                            ByVal isWebScdChecked As Boolean)
        Dim isSuccesfull As Boolean = True
        Dim resultCode As Integer
        Try
            Dim strConfigFilePath As String = ""
            Dim currentAppPath As String
            ' The path is built from the folder of the running assembly rather than the working
            ' directory, so the file is found the same way wherever the program is started from.
            currentAppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            strConfigFilePath = currentAppPath & "\ConnConfig\ConnConfig.xml"

            ' Load the XML File to xmlDoc object
            Dim xmlDoc As New XmlDocument
            ' Load throws if the file or its folder is missing or the XML is malformed. The Catch
            ' below absorbs that, and no file is created in its place.
            xmlDoc.Load(strConfigFilePath)

            ' Select mainParentNode
            Dim xmlParentNode As XmlNode = xmlDoc.SelectSingleNode("CONNECTION")

            ' When there is no CONNECTION root, nothing is changed, but the unchanged document is
            ' still saved back below.
            If (xmlParentNode IsNot Nothing) Then
                ' Item(0) is the first child node of any kind, so the last-connection slot must be
                ' the first node under CONNECTION; a leading comment would be taken instead. If
                ' CONNECTION has no children, Item(0) is Nothing and reading its ChildNodes throws
                ' into the Catch.
                Dim xmlDoc_ChildNodeList As XmlNodeList = xmlParentNode.ChildNodes.Item(0).ChildNodes
                ' Reset all items
                ClearAllNodeList(xmlDoc_ChildNodeList) 'Assigning to "-"

                ' Indices 0, 1 and 2 are ConnIdx, ConnType and Name in the 41-field layout. The
                ' name comes from the language dictionary, so the slot shows a localized label
                ' rather than a user-chosen name.
                If (xmlDoc_ChildNodeList IsNot Nothing) Then
                    ' Assigning ConnIdx node := "0"
                    xmlDoc_ChildNodeList.Item(0).InnerText = "0"
                    ' Assigning ConnType node := XXX
                    xmlDoc_ChildNodeList.Item(1).InnerText = connStructure.ConnectionType
                    ' Assigning ConnName node := "Son Bağlantı"
                    xmlDoc_ChildNodeList.Item(2).InnerText = MainControlModule.languageDict("lastConn")
                End If

                ' The connection type decides which block of positions is filled. A type not
                ' listed here leaves the record with only the header fields set and every other
                ' field "-".
                Select Case connStructure.ConnectionType
                    Case MainControlModule.ConnectionTypes.TCPIP
                        SaveNodeList_TCPIP(xmlDoc_ChildNodeList, connStructure)

                    Case MainControlModule.ConnectionTypes.SCADA
                        ' For SCADA, the checkbox chooses between the plain SCADA block 27-32 with
                        ' flag 0 and the web block 33-40 with flag 1. isSuccesfull is still True
                        ' at this point, so the ElseIf covers every checked case.
                        If (isWebScdChecked = False) Then
                            SaveNodeList_Scada(xmlDoc_ChildNodeList, connStructure)
                        ElseIf (isWebScdChecked = isSuccesfull) Then
                            SaveNodeList_WebScada(xmlDoc_ChildNodeList, connStructure)
                        End If

                    Case MainControlModule.ConnectionTypes.USB
                        SaveNodeList_USB(xmlDoc_ChildNodeList, connStructure)

                    Case MainControlModule.ConnectionTypes.SERIAL
                        SaveNodeList_Serial(xmlDoc_ChildNodeList, connStructure)
                End Select
            End If

            ' Save the document to a file
            xmlDoc.Save(strConfigFilePath)

            resultCode = 0

        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/SaveLastConn()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Appends a new ConnInfo record with all 41 fields at the end of CONNECTION.
    ''' SaveChildNodeWithValue builds the record from the structure's own ConnectionType, so the web
    ''' flag in the record depends on that type being WEBSCADA.
    ''' </summary>
    Public Sub SaveSpecConn(ByVal connStructure As MainControlModule.ConnectionParameters,
                            ByVal isWebScdChecked As Boolean,
                            ByVal connNameStr As String)

        '--| Bağlantı Bilgileri dosyasına istenen bağlantıyı ekler |--
        Try
            Dim strConfigFilePath As String = ""
            Dim currentAppPath As String
            currentAppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            ' This is the same path SaveLastConn builds. Each method rebuilds it on its own, so
            ' moving the file means changing it in every method.
            strConfigFilePath = currentAppPath & "\ConnConfig\ConnConfig.xml"

            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(strConfigFilePath)

            ' Select mainParentNode
            Dim xmlParentNode As XmlNode = xmlDoc.SelectSingleNode("CONNECTION")
            ' Without a CONNECTION root, nothing is appended and the file is not rewritten.
            If xmlParentNode IsNot Nothing Then
                ' CreateNode makes an element owned by xmlDoc but detached. Its 41 children are
                ' added first, and it becomes part of the file only through AppendChild.
                Dim newNode As XmlNode = xmlDoc.CreateNode(XmlNodeType.Element, "ConnInfo", "")

                SaveChildNodeWithValue(connStructure, xmlDoc, newNode, connNameStr)
                ' The record is appended last, so new records follow the last-connection slot, and
                ' the order GetConnNameList returns matches the order of insertion.
                xmlParentNode.AppendChild(newNode)
                xmlDoc.Save(strConfigFilePath)
            End If

        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/SaveSpecConn()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the selectedRowIndex-th ConnInfo element in place, keeping its position in the
    ''' file, by removing everything inside it and rebuilding the 41 fields. This method has no Try,
    ''' so a missing or malformed file throws to the caller. When no record matches the index, a
    ''' message box is shown and the file is not saved.
    ''' </summary>
    Public Sub UpdateSpecConn(ByVal connStructure As MainControlModule.ConnectionParameters,
                          ByVal selectedRowIndex As Integer,
                          ByVal newName As String)
        '--| Belirli bir ConnInfo düğümünü günceller |--
        Dim currentAppPath As String = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
        Dim strConfigFilePath As String = currentAppPath & "\ConnConfig\ConnConfig.xml"

        Dim xmlDoc As New XmlDocument
        xmlDoc.Load(strConfigFilePath)

        ' Seçilen satırı (rowIndex) kullanarak ilgili ConnInfo düğümünü bul
        Dim targetNode As XmlNode = GetConnInfoNodeByRowIndex(xmlDoc, selectedRowIndex)

        If targetNode Is Nothing Then
            ' Returning before Save leaves the file exactly as it was.
            MessageBox.Show("Güncellenecek ConnInfo bulunamadı. Yeni kayıt eklenmedi!")
            Exit Sub
        End If

        ' Aynı ConnInfo düğümüne yeni değerleri yaz (yeni bir node eklemeden)
        targetNode.RemoveAll()
        SaveChildNodeWithValue(connStructure, xmlDoc, targetNode, newName)

        ' Dosyayı kaydet
        xmlDoc.Save(strConfigFilePath)
    End Sub
    ''' <summary>
    ''' Returns the zero-based rowIndex-th ConnInfo element directly under CONNECTION, skipping
    ''' comments and elements with other names. It returns Nothing when the root is missing or the
    ''' index is negative or past the last record. Example: with children [comment, ConnInfo A,
    ''' ConnInfo B] and rowIndex 1, A raises the counter to 0 and B raises it to 1, so B is
    ''' returned.
    ''' </summary>
    Private Function GetConnInfoNodeByRowIndex(ByVal doc As XmlDocument, ByVal rowIndex As Integer) As XmlNode
        Dim parentNodeCONN As XmlNode = doc.SelectSingleNode("CONNECTION")
        If parentNodeCONN Is Nothing Then Return Nothing

        ' Starting at -1 makes the first counted record index 0 after its increment.
        Dim counter As Integer = -1
        For Each node As XmlNode In parentNodeCONN.ChildNodes
            If node.NodeType <> XmlNodeType.Element Then Continue For
            If node.Name <> "ConnInfo" Then Continue For

            counter += 1
            If counter = rowIndex Then
                Return node
            End If
        Next

        Return Nothing
    End Function

    ''' <summary>
    ''' Appends the 41 fields of a ConnInfo record to xmlNode in the fixed order the readers index
    ''' by: 0-3 header, 4-14 serial, 15-21 TCP/IP, 22-26 USB, 27-32 SCADA and 33-40 web SCADA. Only
    ''' the section for the structure's own type gets values; every other field, plus ConnIdx and
    ''' the two combobox index fields, is "-". An exception stops the appending partway and is
    ''' caught, leaving a record with fewer than 41 children, which GetConnNameList and
    ''' CheckConnNameExist then skip.
    ''' </summary>
    Private Sub SaveChildNodeWithValue(ByVal connStructure As MainControlModule.ConnectionParameters,
                                       ByVal xmlDoc As XmlDocument,
                                       ByVal xmlNode As XmlNode,
                                       ByVal connName As String)
        Try
            Dim newNode As XmlNode

            '=-General Situation Tags-=
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "ConnIdx", "") : newNode.InnerText = "-" : xmlNode.AppendChild(newNode) '1_1_1 Tag - (Connection Idx Value Index)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "ConnType", "")
            ' A WEBSCADA connection is stored under the SCADA type and is told apart only by
            ' Conn_SCDorWebSCD = 1 at index 3. Readers therefore branch on the SCADA type first
            ' and then on that flag.
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = ConnectionTypes.SCADA : Else : newNode.InnerText = connStructure.ConnectionType : End If
            xmlNode.AppendChild(newNode) '1_2_2 Tag - (Given Connection Type, only Except ScadaOnly Case is SCADA, else Given Case directly Applied)
            ' The name is written as given, with no check for empty or duplicate names;
            ' CheckConnNameExist is the separate test for both.
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "Name", "") : newNode.InnerText = connName : xmlNode.AppendChild(newNode) '2_2_C Tag - (Connection Name Given by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "Conn_SCDorWebSCD", "")
            ' The integers 1 and 0 are stored as the text "1" and "0". The readers test only for
            ' "0" to choose plain SCADA, so any other text in this field selects the web block.
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = 1 : Else : newNode.InnerText = 0 : End If
            xmlNode.AppendChild(newNode) '2_2_C Tag - (0 for TCPIP-Serial-USB connections : 1 for SCADA Only)

            ' Serial Port Tags
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_ComPortName", "")
            ' Every field below follows the same pattern: it takes the structure's value when
            ' ConnectionType matches its section, and "-" otherwise. Reordering or inserting a
            ' line shifts every later index the readers and SaveNodeList_* depend on.
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.ComPort : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_3_B Tag - ComPort Name
            ' The baud rate index always stays "-", and the value goes into index 6.
            ' SaveNodeList_Serial likewise writes only index 6, so index 5 remains "-".
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_BaudRateIdx", "") : newNode.InnerText = "-" : xmlNode.AppendChild(newNode) '3_4_1 Tag - (BaudRat Combobox selected Index)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_BaudRateValue", "")
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.BaudRate : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_4_1 Tag - (BaudRate Value = ComboboxSelectedItem, like 9600)
            ' Index 7 likewise always stays "-", and the parity text itself goes into index 8.
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_ParityIdx", "") : newNode.InnerText = "-" : xmlNode.AppendChild(newNode) '3_5_1 Tag - (Parity Comboboxed selected Index)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_ParityValue", "")
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.Parity : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_5_2 Tag - (Parity Comboboxed field such as N or O)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_DTR_Check", "")
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.DTR : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_6_C Tag - (DTR Checbox checked or Not!)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_RTS_Check", "")
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.RTS : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_7_C Tag - (RTS Checbox checked or Not!)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_DeviceAddr", "")
            ' ModBusAddr, ScanInterval, Timeout and MaxRepeat are shared structure members that
            ' land in whichever section matches the type: 11-14 for serial, 17-20 for TCP/IP,
            ' 22-25 for USB, 29-32 for SCADA and 35-38 for web SCADA.
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.ModBusAddr : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_9_B Tag - (Device Address Value entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_ScanInterval", "")
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.ScanInterval : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_A_B Tag - (Scan Interval Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_Timeout", "")
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.Timeout : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_B_B Tag - (TimeOut Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SP_MaxRepeat", "")
            If (connStructure.ConnectionType = ConnectionTypes.SERIAL) Then : newNode.InnerText = connStructure.MaxRepeat : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '3_C_B Tag - (Max.Repeat Value Entered by User)

            ' TCP/IP Tags
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "TCPIP_IPAddr", "")
            ' TCPIPAddr and ModBusPort feed the TCP/IP, SCADA and web SCADA sections alike, at
            ' 15-16, 27-28 and 33-34.
            If (connStructure.ConnectionType = ConnectionTypes.TCPIP) Then : newNode.InnerText = connStructure.TCPIPAddr : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '4_3_B Tag - (IP Address Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "TCPIP_ModbusPort", "")
            If (connStructure.ConnectionType = ConnectionTypes.TCPIP) Then : newNode.InnerText = connStructure.ModBusPort : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '4_4_B Tag - (Modus Port Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "TCPIP_DevAddr", "")
            If (connStructure.ConnectionType = ConnectionTypes.TCPIP) Then : newNode.InnerText = connStructure.ModBusAddr : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '4_5_B Tag - (Device Address Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "TCPIP_ScanInt", "")
            If (connStructure.ConnectionType = ConnectionTypes.TCPIP) Then : newNode.InnerText = connStructure.ScanInterval : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '4_6_B Tag - (Scan Interval Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "TCPIP_Timeout", "")
            If (connStructure.ConnectionType = ConnectionTypes.TCPIP) Then : newNode.InnerText = connStructure.Timeout : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '4_8_B Tag - (Timeout Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "TCPIP_MaxRepeat", "")
            If (connStructure.ConnectionType = ConnectionTypes.TCPIP) Then : newNode.InnerText = connStructure.MaxRepeat : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '4_9_B Tag - (Max.Repeat Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "TCPIP_NetPacketDly", "")
            If (connStructure.ConnectionType = ConnectionTypes.TCPIP) Then : newNode.InnerText = connStructure.PackageDelay : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '4_A_B Tag - (Network/Package Delay Value Entered by User)

            ' USB Tags
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "USB_DeviceAddr", "")
            If (connStructure.ConnectionType = ConnectionTypes.USB) Then : newNode.InnerText = connStructure.ModBusAddr : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '5_2_B Tag - (Device Address Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "USB_ScanInt", "")
            If (connStructure.ConnectionType = ConnectionTypes.USB) Then : newNode.InnerText = connStructure.ScanInterval : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '5_3_B Tag - (Scan Interval Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "USB_Timeout", "")
            If (connStructure.ConnectionType = ConnectionTypes.USB) Then : newNode.InnerText = connStructure.Timeout : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '5_5_B Tag - (Timeout Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "USB_MaxRepeat", "")
            If (connStructure.ConnectionType = ConnectionTypes.USB) Then : newNode.InnerText = connStructure.MaxRepeat : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '5_6_B Tag - (Max.Repeat Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "USB_PacketDly", "")
            ' For USB, PackageDelay goes to index 26, the last USB field before the SCADA block
            ' starts at 27.
            If (connStructure.ConnectionType = ConnectionTypes.USB) Then : newNode.InnerText = connStructure.PackageDelay : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '5_7_B Tag - (Network/Package Delay Value Entered by User)

            ' SCADA Tags
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SCADA_IPAddr", "")
            If (connStructure.ConnectionType = ConnectionTypes.SCADA) Then : newNode.InnerText = connStructure.TCPIPAddr : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '6_3_B Tag - (IP Address Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SCADA_ModbusPort", "")
            If (connStructure.ConnectionType = ConnectionTypes.SCADA) Then : newNode.InnerText = connStructure.ModBusPort : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '6_4_B Tag - (Modus Port Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SCADA_DevAddr", "")
            If (connStructure.ConnectionType = ConnectionTypes.SCADA) Then : newNode.InnerText = connStructure.ModBusAddr : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '6_5_B Tag - (Device Address Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SCADA_ScanInt", "")
            If (connStructure.ConnectionType = ConnectionTypes.SCADA) Then : newNode.InnerText = connStructure.ScanInterval : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '6_6_B Tag - (Scan Interval Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SCADA_Timeout", "")
            If (connStructure.ConnectionType = ConnectionTypes.SCADA) Then : newNode.InnerText = connStructure.Timeout : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '6_8_B Tag - (Timeout Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "SCADA_MaxRepeat", "")
            If (connStructure.ConnectionType = ConnectionTypes.SCADA) Then : newNode.InnerText = connStructure.MaxRepeat : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '6_9_B Tag - (Max.Repeat Value Entered by User)

            ' RbwCloud SCADA Tags
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "RBWSCADA_IPAddr", "")
            ' The web SCADA section, 33-40, is filled only for WEBSCADA. Besides the shared
            ' fields, it holds the unique ID at 39 and the IP or host name at 40.
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = connStructure.TCPIPAddr : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '9_3_B Tag - (IP Address Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "RBWSCADA_ModbusPort", "")
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = connStructure.ModBusPort : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '9_4_B Tag - (Modus Port Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "RBWSCADA_DevAddr", "")
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = connStructure.ModBusAddr : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '9_5_B Tag - (Device Address Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "RBWSCADA_ScanInt", "")
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = connStructure.ScanInterval : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '9_6_B Tag - (Scan Interval Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "RBWSCADA_Timeout", "")
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = connStructure.Timeout : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '9_8_B Tag - (Timeout Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "RBWSCADA_MaxRepeat", "")
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = connStructure.MaxRepeat : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '9_9_B Tag - (Max.Repeat Value Entered by User)

            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "RBWSCADA_UniqID", "")
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = connStructure.uniqIDText : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '9_A_B Tag - (Unique ID Text Value Entered by User)
            newNode = xmlDoc.CreateNode(XmlNodeType.Element, "RBWSCADA_URL", "")
            If (connStructure.ConnectionType = ConnectionTypes.WEBSCADA) Then : newNode.InnerText = connStructure.IPAdrrHostName : Else : newNode.InnerText = "-" : End If
            xmlNode.AppendChild(newNode) '9_B_B Tag - (IP or Host Name Address Value Entered by User)

        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/SaveChildNodeWithValue()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Reads the record at raw child position indxXmlNode under CONNECTION into
    ''' connConfigStructure; the default 0 is the last-connection slot. It returns True when the
    ''' record's type is recognized. The position counts every child node, including comments,
    ''' unlike the ConnInfo-only count in GetConnInfoNodeByRowIndex. On an unknown type, a missing
    ''' file or an out-of-range index, it returns False and leaves connConfigStructure as the caller
    ''' passed it.
    ''' </summary>
    Public Function LoadClickedConn(ByRef connConfigStructure As MainControlModule.ConnectionParameters, Optional ByVal indxXmlNode As Integer = 0) As Boolean
        Dim isGetStructureSuccesfull As Boolean = False

        Try
            Dim strConfigFilePath As String = ""
            Dim currentAppPath As String
            currentAppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            strConfigFilePath = currentAppPath & "\ConnConfig\ConnConfig.xml"

            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(strConfigFilePath)
            Dim xmlParentNode As XmlNode = xmlDoc.SelectSingleNode("CONNECTION")

            If (xmlParentNode IsNot Nothing) Then
                ' ChildNodes(indx) is Nothing for an index past the end. Reading its ChildNodes
                ' then throws into the Catch, which yields False.
                Dim xmlDoc_ChildNodeList As XmlNodeList = xmlParentNode.ChildNodes(indxXmlNode).ChildNodes
                If (xmlDoc_ChildNodeList IsNot Nothing) Then
                    ' Item(1) holds ConnType as text, and Select Case compares it with the enum
                    ' members. The file must therefore hold the same text SaveChildNodeWithValue
                    ' produced from those members.
                    Select Case xmlDoc_ChildNodeList.Item(1).InnerText
                        Case ConnectionTypes.TCPIP
                            connConfigStructure = GetConnStructure_TCPIP(xmlDoc_ChildNodeList)
                            isGetStructureSuccesfull = True

                        Case ConnectionTypes.SCADA ' The flag at 3 picks plain SCADA (0) or RbwCloud
                            If xmlDoc_ChildNodeList.Item(3).InnerText = "0" Then
                                connConfigStructure = GetConnStructure_Scada(xmlDoc_ChildNodeList)
                            Else
                                ' Any flag text other than "0", including "-", sends the record to
                                ' the web SCADA reader.
                                connConfigStructure = GetConnStructure_WebScada(xmlDoc_ChildNodeList)
                            End If
                            ' True covers both SCADA variants; which one was read shows in the
                            ' SCDorWEBSCD member.
                            isGetStructureSuccesfull = True

                        Case ConnectionTypes.USB
                            connConfigStructure = GetConnStructure_USB(xmlDoc_ChildNodeList)
                            isGetStructureSuccesfull = True

                        Case ConnectionTypes.SERIAL
                            connConfigStructure = GetConnStructure_Serial(xmlDoc_ChildNodeList)
                            isGetStructureSuccesfull = True

                        ' An unrecognized type text, including "-", returns False at once without
                        ' touching the structure.
                        Case Else
                            isGetStructureSuccesfull = False
                            Return isGetStructureSuccesfull
                    End Select
                End If
            End If
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/LoadLastConn()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            isGetStructureSuccesfull = False
        End Try
        Return isGetStructureSuccesfull
    End Function
    ''' <summary>
    ''' Lists the Name field (index 2) of each ConnInfo child that has exactly 41 children, in file
    ''' order, so records shorter or longer than the standard layout are left out. The
    ''' last-connection slot appears too, under its localized label, when it is a complete ConnInfo.
    ''' Returns an empty list when CONNECTION is missing and Nothing when loading fails, so callers
    ''' must handle both.
    ''' </summary>
    Public Function GetConnNameList() As List(Of String)
        Dim tempLstConnName As List(Of String) = New List(Of String)

        ' SET PREVIOUS CONNECTIONS
        '--| Bağlantı Bilgileri dosyasındaki tüm kayıtlı bağlantıları doldurur |--
        Try
            Dim strConfigFilePath As String = ""
            Dim currentAppPath As String
            currentAppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            strConfigFilePath = currentAppPath & "\ConnConfig\ConnConfig.xml"

            ' Load the XML File to xmlDoc object
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(strConfigFilePath)

            ' Select mainParentNode
            Dim xmlParentNode As XmlNode = xmlDoc.SelectSingleNode("CONNECTION")

            If xmlParentNode IsNot Nothing Then
                ' The loop walks raw child positions but filters by element name, so comments
                ' between records are skipped rather than listed.
                For nodeIndex As Integer = 0 To xmlParentNode.ChildNodes.Count - 1
                    If xmlParentNode.ChildNodes(nodeIndex).Name = "ConnInfo" Then
                        ' 41 is the field count SaveChildNodeWithValue produces. A change to that
                        ' layout must change this number here and in CheckConnNameExist.
                        If xmlParentNode.ChildNodes(nodeIndex).ChildNodes.Count() = 41 Then
                            Dim connName As String = xmlParentNode.ChildNodes(nodeIndex).ChildNodes.Item(2).InnerText
                            tempLstConnName.Add(connName)
                        End If
                    End If
                Next
            End If

            Return tempLstConnName
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/GetConnNameList()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return Nothing
        End Try
    End Function
    ''' <summary>
    ''' Finds the first child of CONNECTION whose index-2 text equals strConnName, converts it with
    ''' ReturnConnParam and returns True on a match. Unlike GetConnNameList, it checks neither the
    ''' element name nor the field count. A child with fewer than three children, or a comment node,
    ''' throws, and the whole call returns False. With duplicate names, only the earliest record is
    ''' returned.
    ''' </summary>
    Public Function GetSelectedConnStructure(ByRef connConfigStructure As MainControlModule.ConnectionParameters, ByVal strConnName As String) As Boolean
        Dim isGetStructureSuccesfull As Boolean = False
        Try
            Dim strConfigFilePath As String = ""
            Dim currentAppPath As String
            currentAppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            strConfigFilePath = currentAppPath & "\ConnConfig\ConnConfig.xml"

            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(strConfigFilePath)

            ' Select mainParentNode
            Dim xmlParentNode As XmlNode = xmlDoc.SelectSingleNode("CONNECTION")

            If xmlParentNode IsNot Nothing Then
                For indxXmlNode As Integer = 0 To xmlParentNode.ChildNodes.Count - 1
                    ' Any child whose third field matches can be selected here, including the
                    ' last-connection slot under its localized label.
                    If strConnName = xmlParentNode.ChildNodes(indxXmlNode).ChildNodes.Item(2).InnerText Then
                        connConfigStructure = ReturnConnParam(xmlParentNode.ChildNodes(indxXmlNode).ChildNodes)
                        ' True is returned even when ReturnConnParam met an unknown type and
                        ' returned a default structure.
                        isGetStructureSuccesfull = True
                        Return isGetStructureSuccesfull
                    End If
                Next
            End If
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/GetSelectedConnStructure()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            isGetStructureSuccesfull = False
        End Try
        Return isGetStructureSuccesfull
    End Function
    ''' <summary>
    ''' Uses the same positional dispatch as LoadClickedConn: type text at 1 and web flag at 3.
    ''' Instead of signalling failure, it returns a New ConnectionParameters with default members
    ''' when the type matches no case or reading fails, so a caller cannot tell an unknown record
    ''' from an empty one.
    ''' </summary>
    Private Function ReturnConnParam(ByVal argNodeList As XmlNodeList) As MainControlModule.ConnectionParameters
        Dim returnStructure As New MainControlModule.ConnectionParameters

        Try
            Select Case argNodeList.Item(1).InnerText
                Case ConnectionTypes.TCPIP
                    returnStructure = GetConnStructure_TCPIP(argNodeList)
                Case ConnectionTypes.SCADA ' The flag at 3 picks plain SCADA (0) or RbwCloud
                    If argNodeList.Item(3).InnerText = "0" Then
                        returnStructure = GetConnStructure_Scada(argNodeList)
                    Else
                        returnStructure = GetConnStructure_WebScada(argNodeList)
                    End If
                Case ConnectionTypes.USB
                    returnStructure = GetConnStructure_USB(argNodeList)
                Case ConnectionTypes.SERIAL
                    returnStructure = GetConnStructure_Serial(argNodeList)
            End Select
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/ReturnConnParam()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return returnStructure
    End Function

#Region "Private GetConnStructuire() and SaveNodeList() Functions"
    ''' <summary>
    ''' Overwrites fields of an existing 41-field record: the TCP/IP block 15-20, with index 3 set
    ''' to 0. SaveLastConn calls it after ClearAllNodeList, so every other field stays "-". If an
    ''' index lies past the end of the list, Item returns Nothing and that write throws. The writes
    ''' are stopped there, and the earlier writes stay.
    ''' </summary>
    Private Sub SaveNodeList_TCPIP(ByVal myXMLNodeList As XmlNodeList,
                                   ByVal conPrms As MainControlModule.ConnectionParameters)
        Try
            ' The integer 0 is stored as the text "0", which LoadClickedConn and ReturnConnParam
            ' read as a plain, non-web record.
            myXMLNodeList.Item(3).InnerText = 0  'Default Assignement is Not Web SCADA Connection
            myXMLNodeList.Item(15).InnerText = conPrms.TCPIPAddr
            myXMLNodeList.Item(16).InnerText = conPrms.ModBusPort
            myXMLNodeList.Item(17).InnerText = conPrms.ModBusAddr
            myXMLNodeList.Item(18).InnerText = conPrms.ScanInterval
            myXMLNodeList.Item(19).InnerText = conPrms.Timeout
            myXMLNodeList.Item(20).InnerText = conPrms.MaxRepeat
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/SaveNodeList_TCPIP()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Sets InnerText of each node in the list to "-", the placeholder the writers use for fields
    ''' that do not apply. Setting InnerText on an element replaces all its content, so anything
    ''' nested inside a field is removed as well.
    ''' </summary>
    Private Sub ClearAllNodeList(ByVal myXMLNodeList As XmlNodeList)
        Try
            ' Count() is read once when the loop starts. Setting InnerText changes each node's
            ' content, not the number of nodes in the list, so the range stays valid.
            For indexNode As Integer = 0 To myXMLNodeList.Count() - 1
                myXMLNodeList.Item(indexNode).InnerText = "-"
            Next
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/ClearAllNodeList()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the plain SCADA block 27-32 with flag 0 and leaves the web block 33-40 as cleared.
    ''' ConnType stays whatever SaveLastConn wrote at index 1.
    ''' </summary>
    Private Sub SaveNodeList_Scada(ByVal myXMLNodeList As XmlNodeList,
                                   ByVal conPrms As MainControlModule.ConnectionParameters)
        Try
            myXMLNodeList.Item(3).InnerText = 0  'Default Assignement is Not Web SCADA Connection
            myXMLNodeList.Item(27).InnerText = conPrms.TCPIPAddr
            myXMLNodeList.Item(28).InnerText = conPrms.ModBusPort
            myXMLNodeList.Item(29).InnerText = conPrms.ModBusAddr
            myXMLNodeList.Item(30).InnerText = conPrms.ScanInterval
            myXMLNodeList.Item(31).InnerText = conPrms.Timeout
            myXMLNodeList.Item(32).InnerText = conPrms.MaxRepeat
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/SaveNodeList_Scada()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the USB block 22-26, with PackageDelay at 26, and sets flag 0.
    ''' </summary>
    Private Sub SaveNodeList_USB(ByVal myXMLNodeList As XmlNodeList,
                                 ByVal conPrms As MainControlModule.ConnectionParameters)
        Try
            myXMLNodeList.Item(3).InnerText = 0  'Default Assignement is Not Web SCADA Connection
            myXMLNodeList.Item(22).InnerText = conPrms.ModBusAddr
            myXMLNodeList.Item(23).InnerText = conPrms.ScanInterval
            myXMLNodeList.Item(24).InnerText = conPrms.Timeout
            myXMLNodeList.Item(25).InnerText = conPrms.MaxRepeat
            myXMLNodeList.Item(26).InnerText = conPrms.PackageDelay
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/SaveNodeList_USB()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Writes the serial fields 4, 6 and 8-14. The combobox index fields 5 and 7 are skipped and
    ''' keep the "-" from ClearAllNodeList.
    ''' </summary>
    Private Sub SaveNodeList_Serial(ByVal myXMLNodeList As XmlNodeList,
                                    ByVal conPrms As MainControlModule.ConnectionParameters)
        Try
            myXMLNodeList.Item(3).InnerText = 0  'Default Assignement is Not Web SCADA Connection
            myXMLNodeList.Item(4).InnerText = conPrms.ComPort
            myXMLNodeList.Item(6).InnerText = conPrms.BaudRate
            myXMLNodeList.Item(8).InnerText = conPrms.Parity
            myXMLNodeList.Item(9).InnerText = conPrms.DTR
            myXMLNodeList.Item(10).InnerText = conPrms.RTS
            myXMLNodeList.Item(11).InnerText = conPrms.ModBusAddr
            myXMLNodeList.Item(12).InnerText = conPrms.ScanInterval
            myXMLNodeList.Item(13).InnerText = conPrms.Timeout
            myXMLNodeList.Item(14).InnerText = conPrms.MaxRepeat
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/SaveNodeList_Serial()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ' Web Connection has no limits (sonradan böyle yapılmış)
    Private Sub SaveNodeList_WebScada(ByVal myXMLNodeList As XmlNodeList,
                                      ByVal conPrms As MainControlModule.ConnectionParameters)
        Try
            ' Flag 1 at index 3 is what sends a SCADA-typed record to GetConnStructure_WebScada
            ' when LoadClickedConn or ReturnConnParam reads it back. The web fields follow at
            ' 33-40.
            myXMLNodeList.Item(3).InnerText = 1  'Web SCADA(1_2_0 Tag) Seleceted (SCD Tag)
            myXMLNodeList.Item(33).InnerText = conPrms.TCPIPAddr
            myXMLNodeList.Item(34).InnerText = conPrms.ModBusPort
            myXMLNodeList.Item(35).InnerText = conPrms.ModBusAddr
            myXMLNodeList.Item(36).InnerText = conPrms.ScanInterval
            myXMLNodeList.Item(37).InnerText = conPrms.Timeout
            myXMLNodeList.Item(38).InnerText = conPrms.MaxRepeat
            myXMLNodeList.Item(39).InnerText = conPrms.uniqIDText
            myXMLNodeList.Item(40).InnerText = conPrms.IPAdrrHostName
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/SaveNodeList_WebScada()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Builds a fresh structure from the header fields 1 and 3 and the TCP/IP fields 15-20; all
    ''' other members keep their defaults. If an assignment throws, the Catch returns the structure
    ''' filled only up to that field.
    ''' </summary>
    Private Function GetConnStructure_TCPIP(ByVal connXMLNodeList As XmlNodeList) As MainControlModule.ConnectionParameters
        Dim returnConfigFile As New MainControlModule.ConnectionParameters
        Try

            returnConfigFile.ConnectionType = connXMLNodeList.Item(1).InnerText '2 bit
            returnConfigFile.SCDorWEBSCD = connXMLNodeList.Item(3).InnerText '2 bit
            returnConfigFile.TCPIPAddr = connXMLNodeList.Item(15).InnerText '20 bit (0-16,19-3)
            returnConfigFile.ModBusPort = connXMLNodeList.Item(16).InnerText '2 bit 
            returnConfigFile.ModBusAddr = connXMLNodeList.Item(17).InnerText '4 bit
            returnConfigFile.ScanInterval = connXMLNodeList.Item(18).InnerText '3 bit
            returnConfigFile.Timeout = connXMLNodeList.Item(19).InnerText '3 bit
            returnConfigFile.MaxRepeat = connXMLNodeList.Item(20).InnerText '2 bit
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/GetConnStructure_TCPIP()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return returnConfigFile
    End Function
    ''' <summary>
    ''' Reads the header plus the USB fields 22-26, the reverse of SaveNodeList_USB.
    ''' </summary>
    Private Function GetConnStructure_USB(ByVal connXMLNodeList As XmlNodeList) As MainControlModule.ConnectionParameters
        Dim returnConfigFile As New MainControlModule.ConnectionParameters
        Try

            returnConfigFile.ConnectionType = connXMLNodeList.Item(1).InnerText '2 bit
            returnConfigFile.SCDorWEBSCD = connXMLNodeList.Item(3).InnerText '2 bit
            returnConfigFile.ModBusAddr = connXMLNodeList.Item(22).InnerText '4 bit
            returnConfigFile.ScanInterval = connXMLNodeList.Item(23).InnerText '3 bit
            returnConfigFile.Timeout = connXMLNodeList.Item(24).InnerText '3 bit
            returnConfigFile.MaxRepeat = connXMLNodeList.Item(25).InnerText
            ' This is the default indexer of XmlNodeList, the same as Item(26).
            returnConfigFile.PackageDelay = connXMLNodeList(26).InnerText
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/GetConnStructure_USB()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return returnConfigFile
    End Function
    ''' <summary>
    ''' Reads fields 4, 6 and 8-14, mirroring SaveNodeList_Serial. The index fields 5 and 7 are not
    ''' read.
    ''' </summary>
    Private Function GetConnStructure_Serial(ByVal connXMLNodeList As XmlNodeList) As MainControlModule.ConnectionParameters
        Dim returnConfigFile As New MainControlModule.ConnectionParameters
        Try

            returnConfigFile.ConnectionType = connXMLNodeList.Item(1).InnerText '2 bit
            returnConfigFile.SCDorWEBSCD = connXMLNodeList.Item(3).InnerText '2 bit
            returnConfigFile.ComPort = connXMLNodeList.Item(4).InnerText '1 bit
            returnConfigFile.BaudRate = connXMLNodeList.Item(6).InnerText ' 3 bit
            returnConfigFile.Parity = connXMLNodeList.Item(8).InnerText '1 bit
            returnConfigFile.DTR = connXMLNodeList.Item(9).InnerText '0/1 bit
            returnConfigFile.RTS = connXMLNodeList.Item(10).InnerText '0/1 bit
            returnConfigFile.ModBusAddr = connXMLNodeList.Item(11).InnerText '4 bit
            returnConfigFile.ScanInterval = connXMLNodeList.Item(12).InnerText '3 bit
            returnConfigFile.Timeout = connXMLNodeList.Item(13).InnerText '3 bit
            returnConfigFile.MaxRepeat = connXMLNodeList.Item(14).InnerText '2 bit
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/GetConnStructure_Serial()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return returnConfigFile
    End Function
    ''' <summary>
    ''' Reads the plain SCADA fields 27-32. ConnectionType comes back as SCADA, and SCDorWEBSCD
    ''' takes the text at index 3.
    ''' </summary>
    Private Function GetConnStructure_Scada(ByVal connXMLNodeList As XmlNodeList) As MainControlModule.ConnectionParameters
        Dim returnConfigFile As New MainControlModule.ConnectionParameters
        Try
            returnConfigFile.ConnectionType = connXMLNodeList.Item(1).InnerText '2 bit
            returnConfigFile.SCDorWEBSCD = connXMLNodeList.Item(3).InnerText '2 bit
            returnConfigFile.TCPIPAddr = connXMLNodeList.Item(27).InnerText '20 bit (0-16,19-3)
            returnConfigFile.ModBusPort = connXMLNodeList.Item(28).InnerText '2 bit 
            returnConfigFile.ModBusAddr = connXMLNodeList.Item(29).InnerText '4 bit
            returnConfigFile.ScanInterval = connXMLNodeList.Item(30).InnerText '3 bit
            returnConfigFile.Timeout = connXMLNodeList.Item(31).InnerText '3 bit
            returnConfigFile.MaxRepeat = connXMLNodeList.Item(32).InnerText '2 bit
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/GetConnStructure_Scada()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return returnConfigFile
    End Function
    ''' <summary>
    ''' Reads the web fields 33-40. Only a record whose type text matched SCADA reaches this reader,
    ''' so the returned ConnectionType is SCADA, not WEBSCADA. SCDorWEBSCD carries the flag text
    ''' that marks the record as web.
    ''' </summary>
    Private Function GetConnStructure_WebScada(ByVal connXMLNodeList As XmlNodeList) As MainControlModule.ConnectionParameters
        Dim returnConfigFile As New MainControlModule.ConnectionParameters
        Try
            returnConfigFile.ConnectionType = connXMLNodeList.Item(1).InnerText '2 bit
            returnConfigFile.SCDorWEBSCD = connXMLNodeList.Item(3).InnerText '2 bit
            returnConfigFile.TCPIPAddr = connXMLNodeList.Item(33).InnerText '20 bit (0-16,19-3)
            returnConfigFile.ModBusPort = connXMLNodeList.Item(34).InnerText '2 bit 
            returnConfigFile.ModBusAddr = connXMLNodeList.Item(35).InnerText '4 bit
            returnConfigFile.ScanInterval = connXMLNodeList.Item(36).InnerText '3 bit
            returnConfigFile.Timeout = connXMLNodeList.Item(37).InnerText '3 bit
            returnConfigFile.MaxRepeat = connXMLNodeList.Item(38).InnerText '2 bit
            returnConfigFile.uniqIDText = connXMLNodeList.Item(39).InnerText
            returnConfigFile.IPAdrrHostName = connXMLNodeList.Item(40).InnerText
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/GetConnStructure_WebScada()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return returnConfigFile
    End Function
#End Region

    ''' <summary>
    ''' Returns True when the name is empty or Nothing, is already used by a complete ConnInfo
    ''' record, or when the file cannot be read, so every doubtful case reports the name as taken.
    ''' Only ConnInfo children with exactly 41 fields are compared, the same set GetConnNameList
    ''' shows. Example: with "A" and "B" stored, "B" gives True and "C" gives False.
    ''' </summary>
    Public Function CheckConnNameExist(ByVal strTempConnName As String) As Boolean
        Dim isConnNameExist As Boolean = False
        ' SET PREVIOUS CONNECTIONS
        '--| Bağlantı Bilgileri dosyasındaki tüm kayıtlı bağlantıları doldurur |--
        Try
            ' In VB string comparison Nothing equals "", so the first test alone already catches
            ' both cases.
            If strTempConnName = "" Or strTempConnName = Nothing Then
                isConnNameExist = True
                Return isConnNameExist
            End If
            Dim strConfigFilePath As String = ""
            Dim currentAppPath As String
            currentAppPath = Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
            strConfigFilePath = currentAppPath & "\ConnConfig\ConnConfig.xml"

            ' Load the XML File to xmlDoc object
            Dim xmlDoc As New XmlDocument
            xmlDoc.Load(strConfigFilePath)

            ' Select mainParentNode
            Dim xmlParentNode As XmlNode = xmlDoc.SelectSingleNode("CONNECTION")

            If xmlParentNode IsNot Nothing Then
                For nodeIndex As Integer = 0 To xmlParentNode.ChildNodes.Count - 1
                    If xmlParentNode.ChildNodes(nodeIndex).Name = "ConnInfo" Then
                        If xmlParentNode.ChildNodes(nodeIndex).ChildNodes.Count() = 41 Then
                            Dim connName As String = xmlParentNode.ChildNodes(nodeIndex).ChildNodes.Item(2).InnerText
                            ' The loop does not stop at the first match. A later record cannot
                            ' clear the flag, so the result is the same.
                            If connName = strTempConnName Then isConnNameExist = True
                        End If
                    End If
                Next
            End If
        Catch exc As Exception
            If (False) Then MessageBox.Show("Module_DKM_411/CheckConnNameExist()" & ControlChars.CrLf & exc.Message, MBVariable.MsgBxPrgTitleStr, MessageBoxButtons.OK, MessageBoxIcon.Error)
            isConnNameExist = True
        End Try
        Return isConnNameExist
    End Function

#End Region

#Region "Definition of Module_DKM_411 (Reading and Writing of DKM 445 and Later Devices)"

    ''' <summary>
    ''' Start addresses of the configuration blocks. PGMB2S to PGMB16S equal the BlockStartAddr
    ''' values of the 15 entries in DKM_411_ConfigBlocksList, in the same order; PGMB1S at 0 has no
    ''' entry there.
    ''' </summary>
    Public Enum DKM_411_ConfigAddr
        PGMB1S = &H0
        PGMB2S = &H80
        PGMB3S = &HC0
        PGMB4S = &H140
        PGMB5S = &H180
        PGMB6S = &H1C0
        PGMB7S = &H200
        PGMB8S = &H340
        PGMB9S = &H4C0
        PGMB10S = &H540
        PGMB11S = &H700
        PGMB12S = &H740
        PGMB13S = &H780
        PGMB14S = &H7C0
        PGMB15S = &H800
        PGMB16S = &H8C0
    End Enum
    ''' <summary>
    ''' Every member except Calculations and CountersSection sits exactly &amp;H5A above the member
    ''' of the same name in MBRegAddr_430. For example, DeviceID &amp;H5546 = &amp;H54EC + &amp;H5A.
    ''' Calculations has no counterpart there.
    ''' </summary>
    Public Enum MBRegAddr_DKM430
        Calculations = &H5000
        ScopeChannel = &H54D9
        THDDataAddr = &H5251
        AlarmBits = &H574F
        WarningBits = &H574D
        SFM_InstantPage = &H5542
        DeviceID = &H5546
        SofwareID = &H5547
        HardwareID = &H5548
        CountersSection = &H3000
    End Enum
    ''' <summary>
    ''' CountersSection is the same &amp;H3000 here as in MBRegAddr_DKM430 and MBRegAddr_411.
    ''' </summary>
    Public Enum MBRegAddr_430
        ScopeChannel = &H547F
        THDDataAddr = &H51F7
        AlarmBits = &H56F5
        WarningBits = &H56F3
        SFM_InstantPage = &H54E8
        DeviceID = &H54EC
        SofwareID = &H54ED
        HardwareID = &H54EE
        CountersSection = &H3000
    End Enum
    ''' <summary>
    ''' DeviceID, HardwareID and SofwareID use the same &amp;H2971-&amp;H2973 as MBRegAddr_DK70, and
    ''' this DeviceID also equals MBRegAddr_DKM440.DeviceID.
    ''' </summary>
    Public Enum MBRegAddr_210
        DeviceID = &H2971
        HardwareID = &H2972
        SofwareID = &H2973
        BootModeAddr = &H2008
        UnlockCounter = &H2977
        PasswordRegister = &H2000
    End Enum
    ''' <summary>
    ''' DeviceHWVersion and DeviceSWVersion lie &amp;H14 and &amp;H16 past
    ''' DescriptionParametersStartAddress at &amp;H7100.
    ''' </summary>
    Public Enum MBRegAddr_DKM440
        DeviceID = &H2971 '8
        DeviceHWVersion = &H7114 '1
        DeviceSWVersion = &H7116 '1

        DescriptionParametersStartAddress = &H7100 ' 128 -- (Description Parameters Contains Name of the Device)

        CalibrationParametersStartAddress = &H7000 ' 896 -- (Calibration Parameters contain Calibration Quotients of the device)

        OffsetForModbusAddr = &HE200

        ActiveFiderCountAddr = &H3D '1
        PowerMeasurementsAddr = &H4224 '36
        MeasurementsAddr = &H64 '43
        THDAddr = &H8FC '32
        CurrentHarmonics = &H960
        VoltageHarmonics = &HA28

        MaxAvgVal = &H1F4 '1
        Energy = &H384

        AlarmBits = &H4214 '1
    End Enum
    ''' <summary>
    ''' ExchangeBuffer and the command registers from PasswordRegister &amp;H4000 through WR_Hours2
    ''' &amp;H4011 have the same addresses as in MBRegAddr_411. AdjustRTC at &amp;H2000 equals
    ''' MBRegAddr_411.RTC_Time.
    ''' </summary>
    Public Enum MBRegAddr_124
        ExchangeBuffer = &H1000
        PasswordRegister = &H4000
        ButtonSim = &H4001
        ReturnToFactorySetup = &H4002
        ResetCounter = &H4003
        WriteFlash = &H4004
        EventReadIndxAddr = &H4005
        BootModeAddr = &H4006
        RemoteOut = &H4007
        WR_kWh1Import = &H4008
        WR_kWh1Export = &H4009
        WR_kVArh1Inductive = &H400A
        WR_kVArh1Capacitive = &H400B
        WR_Hours1 = &H400C
        WR_kWh2Import = &H400D
        WR_kWh2Export = &H400E
        WR_kVArh2Inductive = &H400F
        WR_kVArh2Capacitive = &H4010
        WR_Hours2 = &H4011
        THDDataAddr = &H5072
        ScopeDataAddr = &H5083
        DeviceID = &H5B52
        ''' <summary>
        ''' Written in decimal, 23379 is &amp;H5B53, the register right after DeviceID at
        ''' &amp;H5B52.
        ''' </summary>
        DeviceIDDummy2ndReg = 23379
        HardwareID = &H5B54
        SofwareID = &H5B55
        EventRecordInx = &H5B1F
        AdjustRTC = &H2000
    End Enum
    ''' <summary>
    ''' MBRegAddr_409ProAt below holds exactly the same names and values as this enum.
    ''' </summary>
    Public Enum MBRegAddr_409Pro
        THDDataAddr = &H5043
        ScopeDataAddr = &H50F8
        ScopeChannel = &H50F7
        AlarmBits = &H5372
        WarningBits = &H5371
        EventRecordInx = &H5167
        EventReadIndxAddr = &H4005
        SFM_InstantPage = &H5166
        ReadSFMPage = &H4012
    End Enum
    Public Enum MBRegAddr_409ProAt
        THDDataAddr = &H5043
        ScopeDataAddr = &H50F8
        ScopeChannel = &H50F7
        AlarmBits = &H5372
        WarningBits = &H5371
        EventRecordInx = &H5167
        EventReadIndxAddr = &H4005
        SFM_InstantPage = &H5166
        ReadSFMPage = &H4012
    End Enum
    ''' <summary>
    ''' ScopeDataAddr directly follows ScopeChannel, at &amp;H5237 and &amp;H5238, as in
    ''' MBRegAddr_409Pro, where ScopeChannel &amp;H50F7 precedes ScopeDataAddr &amp;H50F8.
    ''' </summary>
    Public Enum MBRegAddr_410
        ScopeChannel = &H5237
        ScopeDataAddr = &H5238
        WarningBits = &H54B1
        AlarmBits = &H54B2
    End Enum
    ''' <summary>
    ''' The command registers run without a gap from PasswordRegister &amp;H4000 to WR_Hours2
    ''' &amp;H4011. ResetDemands and ResetMinMax follow at &amp;H4013 and &amp;H4014.
    ''' </summary>
    Public Enum MBRegAddr_411
        ExchangeBuffer = &H1000
        CountersSection = &H3000 '(12288)
        PasswordRegister = &H4000
        ButtonSim = &H4001
        ReturnToFactorySetup = &H4002
        ResetCounter = &H4003
        WriteFlash = &H4004
        EventReadIndxAddr = &H4005
        BootModeAddr = &H4006
        RemoteOut = &H4007
        WR_kWh1Import = &H4008
        WR_kWh1Export = &H4009
        WR_kVArh1Inductive = &H400A
        WR_kVArh1Capacitive = &H400B
        WR_Hours1 = &H400C
        WR_kWh2Import = &H400D
        WR_kWh2Export = &H400E
        WR_kVArh2Inductive = &H400F
        WR_kVArh2Capacitive = &H4010
        WR_Hours2 = &H4011
        ResetDemands = &H4013
        ResetMinMax = &H4014
        InputStates = &H5040
        OutputStates = &H5042
        THDDataAddr = &H5044
        ScopeDataAddr = &H5065
        AlarmBits = &H5B90
        WarningBits = &H5B94
        InputAlarmBits = &H5BA0
        EventRecordInx = &H5BA2
        DeviceID = &H5BC4
        HardwareID = &H677D
        SofwareID = &H5BC6
        UnlockCounter = &H5BCA
        NetworkIP = &H5BCE
        OutputFlags = &H5BD0
        RTC_Time = &H2000 '8192
    End Enum
    ''' <summary>
    ''' RTC_Time, Rpm, CntrServiceReset, CntCountersReset, WriteExchBuftoFlash and IAPStatus have
    ''' the same addresses in MBRegAddr_DK70. The ID, I/O, alarm, event and exchange-buffer
    ''' addresses differ between the two.
    ''' </summary>
    Public Enum MBRegAddr_DK45MKII
        DeviceID = &H288B
        HardwareID = &H288C
        SofwareID = &H288D
        RTC_Time = &H1400
        Rpm = &H2AAF
        InputStates = &H2811
        OutputStates = &H2812
        AlarmBits = &H2815
        WarningBits = &H281A
        CntrServiceReset = &H2005
        CntCountersReset = &H2004
        EventRecordInx = &H2898
        EventReadIndxAddr = &H2017
        ExchangeBuffer = &H800
        WriteExchBuftoFlash = &H2016
        IAPStatus = &H288F
    End Enum
    Public Enum MBRegAddr_DK70
        DeviceID = &H2971
        HardwareID = &H2972
        SofwareID = &H2973
        RTC_Time = &H1400
        Rpm = &H2AAF
        InputStates = &H28BB
        OutputStates = &H28BD
        AlarmBits = &H28C1
        WarningBits = &H28C5
        CntrServiceReset = &H2005
        CntCountersReset = &H2004
        EventRecordInx = &H2942
        EventReadIndxAddr = &H2026
        ExchangeBuffer = &HC00
        WriteExchBuftoFlash = &H2016
        IAPStatus = &H288F
    End Enum
    ''' <summary>
    ''' MatrixStartAddr, LatchMatrixStartAddr and MatrixEnableDisableTableStartAddr are spaced
    ''' &amp;H140 apart, at &amp;H1140, &amp;H1280 and &amp;H13C0. ExchangeBuffer lies &amp;H40
    ''' after the last of them.
    ''' </summary>
    Public Enum MBRegAddr_DPR400
        EventRecordInx = &H51A3
        EventReadIndxAddr = &H4005
        ExchangeBuffer = &H1400
        RestartAddr = &H400E
        MatrixStartAddr = &H1140
        LatchMatrixStartAddr = &H1280
        MatrixEnableDisableTableStartAddr = &H13C0
    End Enum
    Public Enum MBRegAddr_DPR400_OG0201
        AlarmBits = &H5060
        DeviceID = &H507B
    End Enum

    ''' <summary>
    ''' Describes one configuration block: a name, a start address and a buffer of UInt16 register
    ''' values. The constructor sizes I16SRegParam to exactly integer16 elements (0 to integer16-1),
    ''' sets I16RegCount to match and leaves BlockInitMark and BlockChckSum at 0. A value made with
    ''' the default parameterless form has I16SRegParam as Nothing and a count of 0.
    ''' </summary>
    Public Structure ConfigurationBlock
        Public BlockName As String
        Public BlockInitMark As UInt16
        Public BlockChckSum As UInt16
        Public I16SRegParam() As UInt16
        Public BlockStartAddr As Integer
        Public I16RegCount As Integer
        Public Sub New(ByVal name As String,
                       ByVal startAddr As Integer,
                       ByVal integer16 As Integer)
            ReDim I16SRegParam(0 To integer16 - 1)
            I16RegCount = integer16
            BlockName = name
            BlockStartAddr = startAddr
        End Sub
    End Structure

    ''' <summary>
    ''' Fifteen blocks in address order. Every register count is a multiple of &amp;H20 except the
    ''' reserved block's 625. In most consecutive pairs, the next block starts twice the register
    ''' count after the current one: Electrical at &amp;HC0 has 2 * &amp;H20 = 64 registers, and the
    ''' next block starts at &amp;H140 = &amp;HC0 + 128. The elements are structures, so a copy
    ''' taken from the array has its own scalar members but shares the same I16SRegParam array with
    ''' the list.
    ''' </summary>
    Public DKM_411_ConfigBlocksList As ConfigurationBlock() =
    {New ConfigurationBlock("Configuration Parameters", &H80, 1 * &H20),
     New ConfigurationBlock("Electrical Parameters", &HC0, 2 * &H20),
     New ConfigurationBlock("Counter Parameters", &H140, 1 * &H20),
     New ConfigurationBlock("Input Parameters", &H180, 1 * &H20),
     New ConfigurationBlock("Output Parametes", &H1C0, 1 * &H20),
     New ConfigurationBlock("InputString Parameters", &H200, 5 * &H20),
     New ConfigurationBlock("Extra Parameters", &H340, 6 * &H20),
     New ConfigurationBlock("Temperature Parameters", &H4C0, 2 * &H20),
     New ConfigurationBlock("Communication Parametes", &H540, 6 * &H20),
     New ConfigurationBlock("User Menu Parameters", &H700, 1 * &H20),
     New ConfigurationBlock("User Menu 2 Parameters", &H740, 1 * &H20),
     New ConfigurationBlock("User Menu 3 Parameters", &H780, 1 * &H20),
     New ConfigurationBlock("User Menu 4 Parameters", &H7C0, 1 * &H20),
     New ConfigurationBlock("Instant Value Parameters", &H800, 3 * &H20),
     New ConfigurationBlock("Reserved Parameters", &H8C0, 625)}

    ''' <summary>
    ''' Values 0-14 have the same names and numbers as in MB430_CalcTypes, but from 15 on the two
    ''' enums diverge: 15 is Press here and ChnkWht there, and 16 is VOLTt1 here and ChnkVArht
    ''' there. A raw integer must therefore be read with the enum of its own table. No member uses
    ''' 21 to 28.
    ''' </summary>
    Public Enum MB411_CalcTypes As Integer
        VOLTt = 0
        CURRNTt = 1
        kWt = 2
        kVArt = 3
        kVAt = 4
        COSt = 5
        FREQt = 6
        HOURt = 7
        ONEDOTt = 8
        ONEDWt = 9
        NONEt = 10
        TEMPt = 11
        kWht = 12
        kVArht = 13
        RATEt = 14
        Press = 15
        VOLTt1 = 16
        VOLTt2 = 17
        Pf = 18
        ChnkWht = 19
        ChnkVArht = 20
        MVolt = 29
        RMSVolt = 30
        kWin = 31
        kVAin = 32
        kVArin = 33
        kWA = 34
        kVAA = 35
        kVArA = 36
        kWhSgn = 37
        kVArSgn = 38
        LLVlt = 39
        Freq = 40
        Energy_Consumed_8Digit = 41
        ' frmGlobalMain_DPR400's display types that no other name serves.
        CnpyToffVolt = 42
        L1PE = 43
        L1GL = 44
        ufloat = 45
    End Enum
    ''' <summary>
    ''' Offsets step by 2 from 0 to 42, so each counter takes two consecutive positions. T3_kWh at
    ''' 24 comes before T2_kWh at 26, so offsets must be taken from the enum, not inferred from the
    ''' T number.
    ''' </summary>
    Public Enum MB411_CounterAddr As Integer
        kWh1_Import = 0
        kWh1_Export = 2
        kVArh1_Inductive = 4
        kVArh1_Capacitive = 6
        Hours_Mains = 8
        kWh2_Import = 10
        kWh2_Export = 12
        kVArh2_Inductive = 14
        kVArh2_Capacitive = 16
        Hours_Genset = 18
        Hours_Fan = 20
        T1_kWh = 22
        T3_kWh = 24
        T2_kWh = 26
        T4_kWh = 28
        T5_kWh = 30
        T6_kWh = 32
        T7_kWh = 34
        T8_kWh = 36
        Daily_kWh = 38
        Daily_kVArhI = 40
        Daily_kVArhC = 42
    End Enum

    Public Enum MB430_CalcTypes As Integer
        VOLTt = 0
        CURRNTt = 1
        kWt = 2
        kVArt = 3
        kVAt = 4
        COSt = 5
        FREQt = 6
        HOURt = 7
        ONEDOTt = 8
        ONEDWt = 9
        NONEt = 10
        TEMPt = 11
        kWht = 12
        kVArht = 13
        RATEt = 14
        ChnkWht = 15
        ChnkVArht = 16
    End Enum

    Public Enum ParameterReadWriteOperation
        Read = &H1
        Write = &H2
    End Enum
    ''' <summary>
    ''' Display type for each calculated value, indexed by position: 98 entries stored as plain
    ''' Integer MB430_CalcTypes values. The first 96 entries equal those of Calc_DisplayTypes.
    ''' Indices 96 and 97 hold the integers 15 and 16 here and in Calc_DisplayTypes, but these mean
    ''' ChnkWht and ChnkVArht here and Press and VOLTt1 there.
    ''' </summary>
    Public Calc_DisplayTypes_430() As Integer =
    {MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt,
     MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt,
     MB430_CalcTypes.kWt, MB430_CalcTypes.kWt, MB430_CalcTypes.kWt, MB430_CalcTypes.kWt,
     MB430_CalcTypes.kVArt, MB430_CalcTypes.kVArt, MB430_CalcTypes.kVArt, MB430_CalcTypes.kVArt,
     MB430_CalcTypes.kVAt, MB430_CalcTypes.kVAt, MB430_CalcTypes.kVAt, MB430_CalcTypes.kVAt,
     MB430_CalcTypes.COSt, MB430_CalcTypes.COSt, MB430_CalcTypes.COSt, MB430_CalcTypes.COSt,
     MB430_CalcTypes.FREQt, MB430_CalcTypes.TEMPt, MB430_CalcTypes.ONEDOTt,
     MB430_CalcTypes.kWht, MB430_CalcTypes.kWht, MB430_CalcTypes.kVArht, MB430_CalcTypes.kVArht, MB430_CalcTypes.HOURt,
     MB430_CalcTypes.kWht, MB430_CalcTypes.kWht, MB430_CalcTypes.kVArht, MB430_CalcTypes.kVArht, MB430_CalcTypes.HOURt,
     MB430_CalcTypes.ONEDOTt, MB430_CalcTypes.ONEDOTt, MB430_CalcTypes.ONEDOTt, MB430_CalcTypes.ONEDOTt, MB430_CalcTypes.ONEDOTt,
     MB430_CalcTypes.ONEDOTt, MB430_CalcTypes.ONEDOTt, MB430_CalcTypes.ONEDOTt, MB430_CalcTypes.ONEDOTt, MB430_CalcTypes.ONEDOTt,
     MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt,
     MB430_CalcTypes.kWt, MB430_CalcTypes.kVArt,
     MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt,
     MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt,
     MB430_CalcTypes.FREQt, MB430_CalcTypes.kWt, MB430_CalcTypes.kWt, MB430_CalcTypes.kVArt, MB430_CalcTypes.kVArt,
     MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt,
     MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt, MB430_CalcTypes.CURRNTt,
     MB430_CalcTypes.FREQt, MB430_CalcTypes.kWt, MB430_CalcTypes.kWt, MB430_CalcTypes.kVArt, MB430_CalcTypes.kVArt,
     MB430_CalcTypes.NONEt, MB430_CalcTypes.NONEt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.VOLTt, MB430_CalcTypes.CURRNTt,
     MB430_CalcTypes.RATEt, MB430_CalcTypes.RATEt, MB430_CalcTypes.RATEt, MB430_CalcTypes.RATEt, MB430_CalcTypes.RATEt, MB430_CalcTypes.RATEt,
     MB430_CalcTypes.ChnkWht, MB430_CalcTypes.ChnkVArht}
    ''' <summary>
    ''' Same layout for the 411 family, with 99 entries. It is identical to Calc_DisplayTypes_430
    ''' through index 95, then holds Press, VOLTt1 and VOLTt2 at 96-98. Index 98 is valid here but
    ''' lies one past the end of the 430 table.
    ''' </summary>
    Public Calc_DisplayTypes() As Integer =
    {MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt,
     MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt,
     MB411_CalcTypes.kWt, MB411_CalcTypes.kWt, MB411_CalcTypes.kWt, MB411_CalcTypes.kWt,
     MB411_CalcTypes.kVArt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVArt,
     MB411_CalcTypes.kVAt, MB411_CalcTypes.kVAt, MB411_CalcTypes.kVAt, MB411_CalcTypes.kVAt,
     MB411_CalcTypes.COSt, MB411_CalcTypes.COSt, MB411_CalcTypes.COSt, MB411_CalcTypes.COSt,
     MB411_CalcTypes.FREQt, MB411_CalcTypes.TEMPt, MB411_CalcTypes.ONEDOTt,
     MB411_CalcTypes.kWht, MB411_CalcTypes.kWht, MB411_CalcTypes.kVArht, MB411_CalcTypes.kVArht, MB411_CalcTypes.HOURt,
     MB411_CalcTypes.kWht, MB411_CalcTypes.kWht, MB411_CalcTypes.kVArht, MB411_CalcTypes.kVArht, MB411_CalcTypes.HOURt,
     MB411_CalcTypes.ONEDOTt, MB411_CalcTypes.ONEDOTt, MB411_CalcTypes.ONEDOTt, MB411_CalcTypes.ONEDOTt, MB411_CalcTypes.ONEDOTt,
     MB411_CalcTypes.ONEDOTt, MB411_CalcTypes.ONEDOTt, MB411_CalcTypes.ONEDOTt, MB411_CalcTypes.ONEDOTt, MB411_CalcTypes.ONEDOTt,
     MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt,
     MB411_CalcTypes.kWt, MB411_CalcTypes.kVArt,
     MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt,
     MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt,
     MB411_CalcTypes.FREQt, MB411_CalcTypes.kWt, MB411_CalcTypes.kWt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVArt,
     MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt,
     MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt, MB411_CalcTypes.CURRNTt,
     MB411_CalcTypes.FREQt, MB411_CalcTypes.kWt, MB411_CalcTypes.kWt, MB411_CalcTypes.kVArt, MB411_CalcTypes.kVArt,
     MB411_CalcTypes.NONEt, MB411_CalcTypes.NONEt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.VOLTt, MB411_CalcTypes.CURRNTt,
     MB411_CalcTypes.RATEt, MB411_CalcTypes.RATEt, MB411_CalcTypes.RATEt, MB411_CalcTypes.RATEt, MB411_CalcTypes.RATEt, MB411_CalcTypes.RATEt,
     MB411_CalcTypes.Press, MB411_CalcTypes.VOLTt1, MB411_CalcTypes.VOLTt2}

#End Region

End Module
End Namespace
