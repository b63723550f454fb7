Namespace D9001D
''' <summary>
''' Shared fields initialise in declaration order, so path_Execute_Folder must stay first or every
''' local path below is built from Nothing.
''' </summary>
Public Class FilePaths
    Public Shared path_Execute_Folder As String = System.IO.Path.GetDirectoryName(System.Reflection.Assembly.GetExecutingAssembly().Location)
    Public Shared path_ListAllDevices As String = path_Execute_Folder & "\FakeDeviceOps\ListAllDevices.csv"
    Public Shared path_ListUpdatedDevices As String = path_Execute_Folder & "\FakeDeviceOps\ListUpdatedDevices.csv"
    ''' <summary>
    ''' Server copies are FTP URLs with an explicit port, separate from the local folder. The
    ''' server part (scheme, host and port) is the UpgradeServer setting, read at each use, so a
    ''' changed setting serves the next synchronisation.
    ''' </summary>
    Public Shared ReadOnly Property path_ListAllDevicesServer As String
        Get
            Return My.Settings.UpgradeServer & "/LogFiles/ListAllDevices.csv"
        End Get
    End Property
    Public Shared ReadOnly Property path_ListUpdatedDevicesServer As String
        Get
            Return My.Settings.UpgradeServer & "/LogFiles/ListUpdatedDevices.csv"
        End Get
    End Property
    Public Shared path_ListRawDriveDevicesOnlyLocal As String = path_Execute_Folder & "\FakeDeviceOps\ListRawDriveDevicesOnlyLocal.csv"
    Public Shared path_VideoForManuelBootMode As String = path_Execute_Folder & "\FakeDeviceOps\ManuelBootMode.mp4"
    ''' <summary>
    ''' Ends with a backslash, so a firmware file name can be appended directly.
    ''' </summary>
    Public Shared path_Fw_Local_MainPath As String = path_Execute_Folder & "\FakeDeviceOps\Firmwares\"
    Public Shared path_TmpGeneralFile As String = path_Execute_Folder & "\FakeDeviceOps\TmpGeneralFile.csv"
    Public Shared path_downloadTmpUpdatedFile As String = path_Execute_Folder & "\FakeDeviceOps\TmpListUpdatedDevices.csv"
End Class
End Namespace
