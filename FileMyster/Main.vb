Option Strict On
Imports System.Runtime.InteropServices
Imports System.threading
Imports System.Diagnostics
Imports System.Net.Mail
Imports System.Security.Cryptography.MD5CryptoServiceProvider
Imports System.IO
Imports System.Xml
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Unless its SynchronizingObject is set to the form, this timer raises Elapsed on a
    ''' thread-pool thread, so any handler that touches controls has to marshal back with Invoke.
    ''' </summary>
    Friend WithEvents Timer1 As System.Timers.Timer
    ''' <summary>
    ''' Each WithEvents field re-attaches its Handles-clause handlers whenever it is assigned.
    ''' Swapping in a new control instance moves the handlers with it, and setting a field to
    ''' Nothing detaches them.
    ''' </summary>
    Friend WithEvents MenuBar As System.Windows.Forms.MenuStrip
    Friend WithEvents FileToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents NewItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents RemoveItemToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents EditToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SyncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ViewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ClearToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SaveChangesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ExitToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StopSyncToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolBar As System.Windows.Forms.ToolStrip
    Friend WithEvents addToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RemoveToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents stopToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents logToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents exportToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents clearToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents syncToolStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents RightClickMenu As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents removeRightClickItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents addRightClickItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents StatusBar As System.Windows.Forms.StatusStrip
    Friend WithEvents statusLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents fileNameLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents copiedLabel As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents totalProgress As System.Windows.Forms.ToolStripProgressBar
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents selectAllRightClickItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents deselectAllRightClickItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditSlotRightClickMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents EditToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SelectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DeselectAllToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents HelpToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DocumentationToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents CheckForUpdateToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportBugToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents AboutFileMysterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents lockPic As System.Windows.Forms.PictureBox
    Friend WithEvents lockLabel As System.Windows.Forms.Label
    Friend WithEvents BateelsBlogToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PreferencesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents OpenFileMysterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents QuitFileMysterToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents notifyRightClick As System.Windows.Forms.ContextMenuStrip
    ''' <summary>
    ''' If this icon is not hidden or disposed before the process ends, Windows can leave a stale
    ''' icon in the tray until the pointer passes over it.
    ''' </summary>
    Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
    Friend WithEvents headerRightClick As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents IdView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents SourceFolderView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DestinationFolderView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FileTypesView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DirectionView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents LastSyncView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ScheduleView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents nextSyncView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents backupDelFolderView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents backOverFolderView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents updateBtn As System.Windows.Forms.ToolStripButton
    Friend WithEvents ExportSlotsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ImportSlotsToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents srcFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dstFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents fileType As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents syncDirection As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents lastSync As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Schedule As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents nextSync As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents deleteFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents overwrittenFolder As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Unlike the other columns, this one holds images, so its cells take Image values rather than
    ''' text.
    ''' </summary>
    Friend WithEvents status As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents suser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents spass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents duser As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents dpass As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents previewStripButton As System.Windows.Forms.ToolStripButton
    Friend WithEvents PreviewToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

    'api's to be used to the copy process
    Private Declare Auto Function CopyFileEx Lib "kernel32.dll" (ByVal lpExistingFileName As String, ByVal lpNewFileName As String, ByVal lpProgressRoutine As CopyProgressRoutine, ByVal lpData As Integer, ByRef pbCancel As Long, ByVal dwCopyFlags As Integer) As Integer

    'variable declareations
    Public log As String

    'variable to store the log 
    Private dir1 As String
    Private dir2 As String
    Private syncCount As Integer
    'variable to store the number of files changed/added to destination folder
    Private deletedCount As Integer
    'variable to hold the number of files deleted from the destination folder
    Private syThread As Thread
    'thread declared for sync
    Private sizeThread As Thread
    'thread to get the size of the folder before each sync
    Private updateThread As Thread
    'thread to handle the online update
    Private srcSize As Double = 0
    'variable to hold the size of the source folder
    Private syncedSize As Double = 0
    'variable to store the number of bytes of each file copied to the destination directory
    Private fileName As String
    'declare the file name for each sync which will be displayed on the status bar
    Private srcReg As String
    'variable to store the source folder
    Private dstReg As String
    'variable to store the destination folder
    Private schReg As String
    'variable to store the sync schedule
    Private typeReg As String
    'variable to store the file types for syncing
    Private dirReg As String
    'variable to store the sync direction
    Private backupDelReg As String
    'variable to store the delete folder path
    Private backupOverReg As String
    'variable to store the overwritten folder path
    Private sourceUserReg As String
    'variable to store the source username
    Private sourcePassReg As String
    'variable to store the source password
    Private destinationUserReg As String
    'variable to store the destination username
    Private destinationPassReg As String
    'variable to store the destination password
    Private lastsyncInc As String = ""
    'variable to handle the incremental updates of the lastsync column
    Private nextsyncInc As String = ""
    'variable to hold the incremental update of the next sync column
    Public path As String
    'variable to read the file path of the XML file
    Private accessDenied As String = ""
    'variable to hold the access denied errors
    Private sizeArray As New ArrayList
    'arraylist to hold the files for size count
    Private dots As String = "."
    'variable to hold the dots for the copied label in status bar
    Friend xmlError As Integer = 0
    'variable to handle the error code for XML parsing error
    '==================================================================================

    'Settings Variables for the app - some of them will be repeated but will be used to do the 
    'settings changes without affecting the original values
    Private winWidth As String
    'variable to store the width of the window
    Private winHeight As String
    'variable to store the height of the window
    Private xLoc As String
    'variable to store the left corner x location
    Private yLoc As String
    'variable to store the left corner y location
    Public dateFormat As String
    'variable to store the date format selected by the user
    Public timeFormat As String
    'variable to store the time format selected by the user
    Public trayChecked As Integer
    'variable to hold the value of tray checked or not
    Public updateChecked As Integer
    'variable to store if the update is checked at startup or not
    Public toolbarStyle As Integer
    '==================================================================================

    'Preview local variables:
    Private counter As Integer
    'variable to keep a count of the number of files that have been changed during preview
    Private previewConstant As String
    'variable to choose between showing "(Source)" and "(Destination)" during preview
    '==================================================================================

    'local variable to store all the files to be backed up 
    Private backUpDeletedFiles As New ArrayList
    ''' <summary>
    ''' ArrayList stores items as Object, so with Option Strict On every item read back from this
    ''' list or from backUpDeletedFiles needs an explicit cast. A file added twice is kept twice.
    ''' </summary>
    Private backUpOverwrittenFiles As New ArrayList
    '==================================================================================

    'variable to hold the parent in the backup folder
    Private backDelParentDir As String
    Private backOverParentDir As String

    ''' <summary>
    ''' InitializeComponent has to run before anything reads a control field. Until then every
    ''' WithEvents field is Nothing, and no Handles-clause handler is attached.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Try/Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose. When the finalizer
            ' calls this with disposing False, those objects may already be finalized and must not
            ' be touched. The container is Nothing when the designer created none.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' This runs on both the disposing and finalizer paths, so the form's own window handle
            ' and child controls are always released here.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
