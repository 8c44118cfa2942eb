' Declares the Windows Forms main window for a cleaner: a checkbox and label for each cleanup
' category, Win32 imports for deferred file moves, emptying the Recycle Bin, writing INI entries
' and reading the Windows directory, and state for scheduling, the tray icon and a worker thread.
' The constructor builds the controls, then adds the tray icon to components, so Dispose releases
' it with the rest.
Imports System.Runtime.InteropServices
Imports System.Threading

Partial Public Class ASC
    Inherits System.Windows.Forms.Form

    Friend WithEvents CleanButton As System.Windows.Forms.Button
    Friend WithEvents ExitMenuItem As System.Windows.Forms.MenuItem
    Friend WithEvents ToolBar1 As System.Windows.Forms.ToolBar
    Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents CookiesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TempInternetFilesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DownloadedProgramsCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents OfflineWebPagesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents RecycleBinCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents TempFilesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents WindowsUpdateCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents GarbageFilesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents PrefetchFilesCheckBox As System.Windows.Forms.CheckBox
    Friend WithEvents DownloadedProgramsLabel As System.Windows.Forms.Label
    Friend WithEvents TempInternetFilesLabel As System.Windows.Forms.Label
    Friend WithEvents OfflineWebPagesLabel As System.Windows.Forms.Label
    Friend WithEvents RecycleBinLabel As System.Windows.Forms.Label
    Friend WithEvents TempFilesLabel As System.Windows.Forms.Label
    Friend WithEvents PrefetchFilesLabel As System.Windows.Forms.Label
    Friend WithEvents CookiesLabel As System.Windows.Forms.Label
    Friend WithEvents WindowsUpdateLabel As System.Windows.Forms.Label
    Friend WithEvents GarbageFilesLabel As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents DescriptionText As System.Windows.Forms.Label
    Friend WithEvents TempFilesPictureBox As System.Windows.Forms.PictureBox

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Shared, so this count is one value for every ASC instance rather than per form.
    ''' </summary>
    Public Shared threadCount As Integer = 0
    Public Shared isRegistered As Boolean = False
    ''' <summary>
    ''' Win32 flag for MoveFileEx's third argument that queues the move or delete to run at the next
    ''' restart instead of now.
    ''' </summary>
    Const MOVEFILE_DELAY_UNTIL_REBOOT = 4
    ''' <summary>
    ''' The "A" alias takes ANSI strings, matching how Declare marshals String; a nonzero result
    ''' means success.
    ''' </summary>
    Private Declare Function MoveFileEx Lib "kernel32" Alias "MoveFileExA" (ByVal OldFilename As String, ByVal NewFileName As String, ByVal nWord As Integer) As Integer
    ''' <summary>
    ''' Returns an HRESULT; a null root path empties the bins of all drives, and dwFlags selects
    ''' options such as suppressing confirmation.
    ''' </summary>
    <DllImport("shell32.dll")>
    Public Shared Function SHEmptyRecycleBin(ByVal hWnd As Int32, ByVal pszRootPath As String, ByVal dwFlags As Int32) As Integer
    End Function
    Private Declare Function WritePrivateProfileString Lib "kernel32" Alias "WritePrivateProfileStringA" (ByVal AppName As String, ByVal KeyName As String, ByVal keydefault As String, ByVal FileName As String) As Long
    ''' <summary>
    ''' Writes into the caller's String, so lpBuffer must already be padded to nSize characters; the
    ''' result is the number of characters copied.
    ''' </summary>
    Private Declare Function GetWindowsDirectory Lib "kernel32" Alias "GetWindowsDirectoryA" (ByVal lpBuffer As String, ByVal nSize As Integer) As Integer

    Private usersList As ArrayList
    Private images As New System.Windows.Forms.ImageList

    ' Cleaner thread.
    Private cleanerThread As Thread

    Private runMinimizedFlag As Boolean
    Private autoClean As Boolean
    Private scheduledDays As Integer
    Private dateLastRan As Date
    Private dateInstalled As Date
    ''' <summary>
    ''' Starts True, so code that reads it before it is set treats the trial as expired.
    ''' </summary>
    Private trialExpired As Boolean = True

    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless its SynchronizingObject is
    ''' set; automaticScheduler sets it to this form, so the tick runs on the form's thread.
    ''' </summary>
    Private aTimer As New Timers.Timer
    Private showTrayIcon As Boolean
    Private indexFileCounter As Integer = 0
    Private unlockMenu As New MenuItem()
    ''' <summary>
    ''' Windows sends this message when the session is ending.
    ''' </summary>
    Private Shared WM_QUERYENDSESSION As Integer = &H11
    Private Shared systemShutdown As Boolean = False

    ''' <summary>
    ''' Bound to this instance at construction, so showTrialMessage can be passed to Invoke or
    ''' BeginInvoke.
    ''' </summary>
    Private verifyLicenseDelegate As New MethodInvoker(AddressOf Me.showTrialMessage)

    ''' <summary>
    ''' components is assigned only outside this file, so InitializeComponent must run before
    ''' components.Add.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Mono's NotifyIcon(IContainer) leaves the container out, so Dispose would miss the tray
        ' icon; in .NET it is there already and this does nothing.
        components.Add(NotifyIcon1)
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

End Class
