Imports System.IO
Imports System.IO.Directory
Imports System.IO.File

Namespace D9001D
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmGlobalMain_OG0201
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Global Variables"

    'Used fo reading xml config file and building configuration GUI
    ''' <summary>
    ''' The three tables stay Nothing until assigned, so any code that walks their rows has to run
    ''' after they are filled.
    ''' </summary>
    Private DT_Tables As DataTable
    Private DT_GroupBoxes As DataTable
    Private DT_ParameterControls As DataTable

    ' Used to declare the current events so that they can be subscribed and unsubscribed at will

    'Communication timer used to exchange data with the hardware interface,
    ' so that the GUI is kept as responsive as possible

#End Region


#Region "Variable declaration for Events and Counters display"

    'Collection that wil contain the Fault Records

    'Event Counter structure 
#Region "Event Counters"

#End Region

#End Region

#Region "Variables for Extra measurement trips and alarms"
    ''' <summary>
    ''' This is Nothing until created with New. Add with an existing key throws ArgumentException,
    ''' while assigning through the indexer overwrites the old value. Reading a missing key throws
    ''' KeyNotFoundException; TryGetValue avoids that.
    ''' </summary>
    Dim equal_dict As Dictionary(Of Integer, Integer)

#End Region


#Region "Events Definition enumerations"
#Region "411 Events definitions"

#End Region

#End Region

#Region "Matrix CoilMemToScrn row Labels"

#End Region

#Region "IEC104 Matrix CoilMemToScrn row Labels"

#End Region

#Region "IEC103 Matrix CoilMemToScrn row Labels"



#End Region


    ''' <summary>
    ''' Until assigned this holds the default DateTime value, not a real save time, so it should
    ''' only be read after a save has set it.
    ''' </summary>
    Private FileSaveTime As DateTime

#Region "Password Global Variables"
#End Region

#Region "PasswordProperties"
#End Region

End Class
End Namespace
