' Loads every button and contactor picture from the project resources into arrays whose index
' encodes the visual state, so display code can pick an image by computing an index instead of
' naming a resource. In the four-image button arrays bit 0 chooses Rev over Nrm and bit 1 chooses
' LED on. For example, index 3 (1 + 2) is the Rev image with the LED on. Loading stops at the
' first exception, and its message is kept in ExcptnStr.
Namespace D9001D
Public Class DevBtnImg

    ''' <summary>
    ''' These arrays stay Nothing until New fills them. After a failed load, any array ReDim'd later
    ''' than the failure is still Nothing.
    ''' </summary>
    Public ManBtnImg() As Bitmap
    Public AutoBtnImg() As Bitmap
    Public RunBtnImg() As Bitmap
    Public TestBtnImg() As Bitmap
    Public StopBtnImg() As Bitmap
    Public UpBtnImg() As Bitmap
    Public DownBtnImg() As Bitmap
    Public MenuMnsBtnImg() As Bitmap
    Public MenuPlsBtnImg() As Bitmap
    Public MCBBtnImg() As Bitmap
    Public GCBBtnImg() As Bitmap
    Public MnsGnsCntImg() As Bitmap
    Public TestBtnImgD200() As Bitmap

    Public GnsCntImg() As Bitmap

    ''' <summary>
    ''' Empty after a complete load. Any other value means New stopped early and the later arrays
    ''' cannot be relied on.
    ''' </summary>
    Public ExcptnStr As String = ""


    Public Sub New()

        ExcptnStr = ""
        Try

            ReDim ManBtnImg(3)
            ManBtnImg(0) = My.Resources.ManNrmLedOff
            ManBtnImg(1) = My.Resources.ManRevLedOff
            ManBtnImg(2) = My.Resources.ManNrmLedOn
            ManBtnImg(3) = My.Resources.ManRevLedOn

            ReDim AutoBtnImg(3)
            AutoBtnImg(0) = My.Resources.AutoNrmLedOff
            AutoBtnImg(1) = My.Resources.AutoRevLedOff
            AutoBtnImg(2) = My.Resources.AutoNrmLedOn
            AutoBtnImg(3) = My.Resources.AutoRevLedOn

            ReDim RunBtnImg(3)
            RunBtnImg(0) = My.Resources.RunNrmLedOff
            RunBtnImg(1) = My.Resources.RunRevLedOff
            RunBtnImg(2) = My.Resources.RunNrmLedOn
            RunBtnImg(3) = My.Resources.RunRevLedOn

            ReDim TestBtnImg(3)
            TestBtnImg(0) = My.Resources.TestNrmLedOff
            TestBtnImg(1) = My.Resources.TestRevLedOff
            TestBtnImg(2) = My.Resources.TestNrmLedOn
            TestBtnImg(3) = My.Resources.TestRevLedOn

            ReDim TestBtnImgD200(3)
            TestBtnImgD200(0) = My.Resources.TestNrmLedOffD200
            TestBtnImgD200(1) = My.Resources.TestRevLedOffD200
            TestBtnImgD200(2) = My.Resources.TestNrmLedOnD200
            TestBtnImgD200(3) = My.Resources.TestRevLedOnD200

            ReDim StopBtnImg(3)
            StopBtnImg(0) = My.Resources.StopNrmLedOff
            StopBtnImg(1) = My.Resources.StopRevLedOff
            StopBtnImg(2) = My.Resources.StopNrmLedOn
            StopBtnImg(3) = My.Resources.StopRevLedOn

            ' Holds six images. Indices 0 to 3 follow the shared Nrm/Rev, off/on pattern, and
            ' indices 4 and 5 add red-LED Nrm and Rev images, keeping bit 0 as the Nrm/Rev choice.
            ReDim MCBBtnImg(5)
            MCBBtnImg(0) = My.Resources.MCBNrmLedOff
            MCBBtnImg(1) = My.Resources.MCBRevLedOff
            MCBBtnImg(2) = My.Resources.MCBNrmLedOn
            MCBBtnImg(3) = My.Resources.MCBRevLedOn
            MCBBtnImg(4) = My.Resources.MCBNrmRedLedOn
            MCBBtnImg(5) = My.Resources.MCBRevRedLedOn

            ReDim GCBBtnImg(3)
            GCBBtnImg(0) = My.Resources.GCBNrmLedOff
            GCBBtnImg(1) = My.Resources.GCBRevLedOff
            GCBBtnImg(2) = My.Resources.GCBNrmLedOn
            GCBBtnImg(3) = My.Resources.GCBRevLedOn

            ' Here bit 0 is the Mns state and bit 1 the Gns state, so index 2 means MnsOff with
            ' GnsOn.
            ReDim MnsGnsCntImg(3)
            MnsGnsCntImg(0) = My.Resources.MnsOffGnsOff
            MnsGnsCntImg(1) = My.Resources.MnsOnGnsOff
            MnsGnsCntImg(2) = My.Resources.MnsOffGnsOn
            MnsGnsCntImg(3) = My.Resources.MnsOnGnsOn

            ReDim GnsCntImg(1)
            GnsCntImg(0) = My.Resources.GnsOff
            GnsCntImg(1) = My.Resources.GnsOn

            ' The two-image arrays use index 0 for Nrm and 1 for Rev, while GnsCntImg above uses 0
            ' for off and 1 for on.
            ReDim UpBtnImg(1)
            UpBtnImg(0) = My.Resources.UpNrm
            UpBtnImg(1) = My.Resources.UpRev

            ReDim DownBtnImg(1)
            DownBtnImg(0) = My.Resources.DownNrm
            DownBtnImg(1) = My.Resources.DownRev

            ReDim MenuMnsBtnImg(1)
            MenuMnsBtnImg(0) = My.Resources.MenuMnsNrm
            MenuMnsBtnImg(1) = My.Resources.MenuMnsRev

            ReDim MenuPlsBtnImg(1)
            MenuPlsBtnImg(0) = My.Resources.MenuPlsNrm
            MenuPlsBtnImg(1) = My.Resources.MenuPlsRev


        Catch ex As Exception
            ExcptnStr = ex.Message
        End Try

    End Sub





End Class
End Namespace
