Imports System.IO
Imports System.IO.Ports
Imports System.Windows.Forms.DataVisualization.Charting

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_DK70
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    '#Region "Variables"

    Private DT_Tables As DataTable
    Private DT_GroupBoxes As DataTable
    Private DT_ParameterControls As DataTable

#Region "Harmonics"
#End Region

    Private MyBtnImg As DevBtnImg
    ''' <summary>
    ''' A Bitmap holds a GDI+ resource until it is disposed. When this field is replaced, dispose
    ''' the previous bitmap once nothing else draws from it.
    ''' </summary>
    Private MyLcdBitmap As Bitmap

    ' Class variables 24.09.2014.

    ''' <summary>
    ''' This starts as DateTime.MinValue, so it holds the earliest possible date until a save time
    ''' is stored.
    ''' </summary>
    Private FileSaveTime As DateTime

End Class
End Namespace
