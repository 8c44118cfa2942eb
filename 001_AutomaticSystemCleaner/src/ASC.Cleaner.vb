' Runs a Windows form that deletes temporary, cache, history and junk files and some registry
' entries, either when the user presses the button or on a timer schedule. One background thread
' runs cleaner, which works through each section whose check box is ticked and sends every picture
' change back to the form's thread through showSection and BeginInvoke; pressing Stop aborts that
' thread. The Load handler has to run first: it builds the image list that cleaner reads as
' Complete (index 0) and Failure (index 1), loads the settings, connects the timer's Elapsed event
' to startCleanerThread and checks the trial period. The form thread, the timer ticks and the
' cleaner thread all share cleanerThread, dateLastRan, isRegistered and trialExpired.
Imports Microsoft.Win32
Imports System.Reflection
Imports System.Threading
Imports System.IO
Imports System.Timers

Partial Public Class ASC
    Inherits System.Windows.Forms.Form

#Region " Properties "

    ''' <summary>
    ''' Stores runMinimizedFlag. Load reads it only once, in the verifyRunParameters call it posts,
    ''' so set it before the form loads if it is to have any effect.
    ''' </summary>
    Public Property runMinimized() As Boolean
        Get
            runMinimized = runMinimizedFlag
        End Get
        Set(ByVal Value As Boolean)
            runMinimizedFlag = Value
        End Set
    End Property

#End Region

#Region " Form Subs "

    ' Verifies if the form should be run minimized on startup
    Private Sub verifyRunParameters()
        If runMinimizedFlag Then
            ' startCleanerThread also requires the minimized state before it will start a
            ' scheduled run.
            WindowState = FormWindowState.Minimized
            ShowInTaskbar = False
        End If
    End Sub ' verifyRunParameters

    ''' <summary>
    ''' Deletes the top-level files in tempDir under the startup folder, which is where
    ''' deleteIndexDatFile moves files at reboot, or creates the folder if it does not exist.
    ''' Subfolders are left alone. If one delete throws, for example because a file is in use, the
    ''' loop stops, a message box appears, and the remaining files stay.
    ''' </summary>
    Private Sub maintenanceTempDir()
        Try
            Dim tempDir As New DirectoryInfo(Application.StartupPath & "\tempDir\")
            Dim fileTempDir As String
            If tempDir.Exists Then
                For Each fileTempDir In Directory.GetFiles(Application.StartupPath & "\tempDir\")
                    File.Delete(fileTempDir)
                Next
            Else
                tempDir.Create()
            End If
        Catch ex As Exception
            MsgBox("maintenanceTempDir " & ex.Message.ToString, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Passes a 255-character buffer to the Windows API GetWindowsDirectory, which writes the path
    ''' into it and returns the number of characters written; Left keeps only that many. Example: if
    ''' the API writes a 10-character path and returns 10, the result is those 10 characters and the
    ''' padding is dropped. If the call throws, the function returns Nothing.
    ''' </summary>
    Private Function GetWindowsDir() As String
        Try
            Dim s As String
            Dim n As Integer
            s = New String("0"c, 255)
            n = GetWindowsDirectory(s, 255)
            GetWindowsDir = Strings.Left(s, n)
        Catch ex As Exception

        End Try
    End Function

    ''' <summary>
    ''' Copies wininit.ini to wininit.asc in the Windows folder, overwriting any earlier copy, and
    ''' then searches the profile folders for index.dat. If the copy throws, the shared Catch also
    ''' skips the search.
    ''' </summary>
    Private Sub findIndexDatFiles()
        Try
            Dim OldFileName As String = (GetWindowsDir() & "\wininit.ini")
            Dim NewFileName As String = (GetWindowsDir() & "\wininit.asc")
            File.Copy(OldFileName, NewFileName, True)
            findGarbageFiles("C:\Documents and Settings\", "index.dat")

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Queues the file at path to be moved at the next reboot into tempDir under a numbered name.
    ''' maintenanceTempDir deletes it on a later start.
    ''' </summary>
    Private Sub deleteIndexDatFile(ByVal path As String)
        Try
            Dim di As New DirectoryInfo(Application.StartupPath & "\tempDir\")

            If Not di.Exists Then
                di.Create()
            End If

            ' The counter goes up before it is used and is never reset here, so each call in a run
            ' gets a new number.
            indexFileCounter = indexFileCounter + 1
            ' The folder path ends with a backslash, so FullName keeps the separator and the
            ' number becomes a file name inside tempDir.
            Dim destination As String = di.FullName & indexFileCounter
            ' MOVEFILE_DELAY_UNTIL_REBOOT only queues the move, which happens at the next restart.
            ' Files held open by Windows can still be moved this way. Example: the third file
            ' queued in a run goes to "<startup>\tempDir\3".
            Dim result As Integer = MoveFileEx(path, destination, MOVEFILE_DELAY_UNTIL_REBOOT)

            If result <> 1 Then

            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    ' Creates and displays the toolbar
    Private Sub initializeToolbar()
        Try
            Dim imageListToolBar As ImageList
            Dim toolBarButton1 As ToolBarButton
            Dim toolBarButton2 As ToolBarButton

            imageListToolBar = New ImageList

            Dim myAssembly As Assembly = Assembly.GetExecutingAssembly()
            Dim myStream As Stream
            Dim myIcon As Image

            ' The images are added in order, so Help is index 0 and Exit is index 1; the
            ' ImageIndex values below depend on that order. If a resource is missing, FromStream
            ' throws, a message box appears, and no buttons are added.
            myStream = myAssembly.GetManifestResourceStream("AutomaticSystemCleaner.Help.png")
            myIcon = Image.FromStream(myStream)
            imageListToolBar.Images.Add(myIcon)

            myStream = myAssembly.GetManifestResourceStream("AutomaticSystemCleaner.Exit.gif")
            myIcon = Image.FromStream(myStream)
            imageListToolBar.Images.Add(myIcon)

            toolBarButton1 = New ToolBarButton
            toolBarButton2 = New ToolBarButton

            ' The ImageList must be attached for the buttons' ImageIndex values to point to these
            ' images.
            ToolBar1.ImageList = imageListToolBar

            toolBarButton1.Text = "Help"
            toolBarButton1.ImageIndex = 0
            toolBarButton2.Text = "Exit"
            toolBarButton2.ImageIndex = 1

            ToolBar1.Buttons.Add(toolBarButton1)
            ToolBar1.Buttons.Add(toolBarButton2)

            ToolBar1.Appearance = ToolBarAppearance.Normal

            Me.Controls.Add(ToolBar1)
            ToolBar1.Refresh()
        Catch ex As Exception
            MsgBox(ex.Message.ToString)
        End Try
    End Sub

    Private Sub automaticScheduler()
        Try
            ' AutoReset makes the timer fire again and again instead of once.
            aTimer.AutoReset = True
            ' The Interval is in milliseconds, so 1,000,000 gives one check about every 16 minutes
            ' 40 seconds. A due clean can therefore start up to that long after it becomes due.
            aTimer.Interval = 1000000
            ' Elapsed comes on the form's thread, where the tick reads and loads the controls.
            aTimer.SynchronizingObject = Me
            aTimer.Enabled = True
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Runs on each timer tick. The due time is dateLastRan plus scheduledDays whole days. Example:
    ''' with scheduledDays = 7 and a last run at 09:00, the first tick after 09:00 seven days later
    ''' starts a run, as long as the other conditions hold at that tick.
    ''' </summary>
    Public Sub startCleanerThread(ByVal source As Object, ByVal e As ElapsedEventArgs)
        Try
            Dim newDateTime As DateTime
            Dim scheduledTimeSpan As New TimeSpan(scheduledDays, 0, 0, 0)

            newDateTime = dateLastRan.Add(scheduledTimeSpan)

            ' And does not short-circuit, so all four tests are evaluated. A scheduled run starts
            ' only while the form is minimized and no other clean is running.
            If autoClean = True And DateTime.Compare(DateTime.Now, newDateTime) > 0 And _
                    Me.WindowState = FormWindowState.Minimized And _
                    (cleanerThread Is Nothing OrElse Not cleanerThread.IsAlive) Then
                ' loadDefaultSettings runs on the form's thread before the new thread reads the
                ' check boxes.
                loadDefaultSettings()
                cleanerThread = New System.Threading.Thread(AddressOf cleaner)
                cleanerThread.IsBackground = True
                cleanerThread.Start()

                ' The date is recorded when the run starts, not when it finishes. A run that fails
                ' or is stopped still counts, and the next due time is measured from its start.
                updateDateLastRan()
            End If

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Writes the time to the machine-wide application registry key. If that write throws, it tries
    ''' the per-user key instead. dateLastRan changes only after a write succeeds, so if both writes
    ''' fail the schedule stays due and later ticks try again.
    ''' </summary>
    Private Sub updateDateLastRan()
        Try
            Dim currentTime As System.DateTime = System.DateTime.Now
            Application.CommonAppDataRegistry.SetValue("DateLastRan", currentTime)
            dateLastRan = currentTime
        Catch ex As Exception
            updateDateLastRanByUser()
        End Try
    End Sub

    Private Sub updateDateLastRanByUser()
        Try
            Dim currentTime As System.DateTime = System.DateTime.Now
            Application.UserAppDataRegistry.SetValue("DateLastRan", currentTime)
            dateLastRan = currentTime
        Catch ex As Exception
        End Try
    End Sub

#End Region

#Region " Cleaning Stuff "

    ''' <summary>
    ''' The button's text works as the state flag: "Clean System Now" means idle, any other text
    ''' means a clean is running. Starting a clean clears every picture on the first tab. Stopping
    ''' aborts the thread and gives the Failure image to each box whose Tag is "radar", which is the
    ''' section that was still running.
    ''' </summary>
    Private Sub CleanButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CleanButton.Click
        If CleanButton.Text = "Clean System Now" Then
            Dim myctrl As Control
            For Each myctrl In TabControl.TabPages(0).Controls
                If TypeOf myctrl Is PictureBox Then
                    CType(myctrl, PictureBox).Image = Nothing
                End If
            Next
            CleanButton.Text = "Stop"

            cleanerThread = New System.Threading.Thread(AddressOf cleaner)
            cleanerThread.IsBackground = True
            cleanerThread.Start()
        Else
            ' Abort raises ThreadAbortException inside cleaner. Its section Catch and its Finally
            ' still run and post their own updates, which the form handles after this handler
            ' returns.
            cleanerThread.Abort()
            CleanButton.Text = "Clean System Now"
            Dim myCtrl As Control
            For Each myCtrl In TabControl.TabPages(0).Controls
                If TypeOf myCtrl Is PictureBox Then
                    If CType(myCtrl, PictureBox).Tag = "radar" Then
                        CType(myCtrl, PictureBox).Image = images.Images(1)
                    End If
                End If
            Next
            Me.Cursor = System.Windows.Forms.Cursors.Arrow
        End If
    End Sub


    ''' <summary>
    ''' Runs on the background thread, so every change to a control is passed to the form's thread.
    ''' Invoke waits for the license check to finish, so trialExpired is up to date when it is
    ''' tested just below.
    ''' </summary>
    Private Sub cleaner()
        Try
            If Not isRegistered Then
                'The form will invoke the delegate, which will execute the
                'methoed pointed to by the delegate
                Invoke(verifyLicenseDelegate)
                If trialExpired Then
                    Return
                End If
            End If

            ' Setting the cursor is a control change, so it is posted to the form's thread without
            ' waiting.
            BeginInvoke(New MethodInvoker(Sub() Me.Cursor = System.Windows.Forms.Cursors.WaitCursor))

            'Creates Radar Bitmap
            Dim myAssembly As Assembly = Assembly.GetExecutingAssembly()
            ' One bitmap is shared by all sections. Each section swaps it out when it ends, so only
            ' one box shows it at a time.
            Dim cleanerBitMap As New Bitmap(myAssembly.GetManifestResourceStream("AutomaticSystemCleaner.radar-transparent.gif"))

            ' Each section has its own Try, so a failure in one never stops the later ones. A section
            ' that ends shows the Complete image, one that throws or is stopped the Failure image.
            If TempFilesCheckBox.Checked = True Then
                Try
                    showSection(TempFilesPictureBox, cleanerBitMap, "radar")
                    findDirectories("c:\Documents and Settings\", "Temp")
                    findDirectories(GetWindowsDir(), "Temp")
                    showSection(TempFilesPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(TempFilesPictureBox, images.Images(1), "")
                End Try
            End If

            If TempInternetFilesCheckBox.Checked = True Then
                Try
                    showSection(TempInternetFilesPictureBox, cleanerBitMap, "radar")
                    findDirectories("c:\Documents and Settings\", "Temporary Internet Files")
                    ' The user's own cache is cleared like a matching folder; an empty path clears nothing.
                    Dim tempPath As String = System.Environment.GetFolderPath(Environment.SpecialFolder.InternetCache)
                    deleteFiles(tempPath)
                    deleteSubDirectories(tempPath)
                    showSection(TempInternetFilesPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(TempInternetFilesPictureBox, images.Images(1), "")
                End Try
            End If

            If DownloadedProgramsCheckBox.Checked = True Then
                Try
                    showSection(DownloadedProgramFilesPictureBox, cleanerBitMap, "radar")
                    findDirectories(GetWindowsDir(), "Downloaded Program Files")
                    showSection(DownloadedProgramFilesPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(DownloadedProgramFilesPictureBox, images.Images(1), "")
                End Try
            End If

            If OfflineWebPagesCheckBox.Checked = True Then
                Try
                    showSection(OfflineWebPagesPictureBox, cleanerBitMap, "radar")
                    findDirectories(GetWindowsDir(), "Offline Web Pages")
                    showSection(OfflineWebPagesPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(OfflineWebPagesPictureBox, images.Images(1), "")
                End Try
            End If

            If PrefetchFilesCheckBox.Checked = True Then
                Try
                    showSection(PrefetchFilesPictureBox, cleanerBitMap, "radar")
                    findDirectories(GetWindowsDir() & "\Prefetch", "Prefetch")
                    showSection(PrefetchFilesPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(PrefetchFilesPictureBox, images.Images(1), "")
                End Try
            End If

            If CookiesCheckBox.Checked = True Then
                Try
                    showSection(CookiesPictureBox, cleanerBitMap, "radar")
                    findDirectories("c:\Documents and Settings\", "Cookies")
                    showSection(CookiesPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(CookiesPictureBox, images.Images(1), "")
                End Try
            End If

            If WindowsUpdateCheckBox.Checked = True Then
                Try
                    showSection(WindowsUpdateFilesPictureBox, cleanerBitMap, "radar")
                    deleteWindowsUpdateFiles()
                    showSection(WindowsUpdateFilesPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(WindowsUpdateFilesPictureBox, images.Images(1), "")
                End Try
            End If

            If GarbageFilesCheckBox.Checked = True Then
                Try
                    showSection(GarbageFilesPictureBox, cleanerBitMap, "radar")
                    ' The patterns are searched one call at a time. If one call throws, the later
                    ' patterns are skipped and the section shows Failure.
                    findGarbageFiles("C:\", "*.tmp")
                    findGarbageFiles("C:\", "*.log")
                    findGarbageFiles("C:\", "*.gid")
                    findGarbageFiles("C:\", "*.chk")
                    showSection(GarbageFilesPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(GarbageFilesPictureBox, images.Images(1), "")
                End Try
            End If

            If RecycleBinCheckBox.Checked = True Then
                Try
                    showSection(RecycleBinPictureBox, cleanerBitMap, "radar")
                    emptyRecycleBin("", True, True, True)
                    showSection(RecycleBinPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(RecycleBinPictureBox, images.Images(1), "")
                End Try
            End If

            If InternetHistoryCheckBox.Checked = True Then
                Try
                    showSection(InternetHistoryPictureBox, cleanerBitMap, "radar")
                    findDirectories("c:\Documents and Settings\", "History")
                    ' Searches for index.dat the same way findIndexDatFiles does, but without
                    ' copying wininit.ini first.
                    findGarbageFiles("C:\Documents and Settings\", "index.dat")
                    deleteInternetHistory()
                    setMaintCleanupScheduler()
                    showSection(InternetHistoryPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(InternetHistoryPictureBox, images.Images(1), "")
                End Try
            End If
            If RunHistoryCheckBox.Checked = True Then
                Try
                    showSection(RunHistoryPictureBox, cleanerBitMap, "radar")
                    Dim myRegKey As RegistryKey
                    myRegKey = Registry.CurrentUser.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Explorer", True)
                    ' DeleteSubKeyTree removes the entire RunMRU key with its values; a missing
                    ' RunMRU is nothing to clean. If the Explorer key cannot be opened, the call
                    ' throws and the section fails.
                    myRegKey.DeleteSubKeyTree("RunMRU", False)
                    myRegKey.Close()
                    showSection(RunHistoryPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(RunHistoryPictureBox, images.Images(1), "")
                End Try
            End If
            If RecentDocumentsCheckBox.Checked = True Then
                Try
                    showSection(RecentDocumentsPictureBox, cleanerBitMap, "radar")
                    Dim myRegKey As RegistryKey
                    myRegKey = Registry.CurrentUser.OpenSubKey("Software\\Microsoft\\Windows\\CurrentVersion\\Explorer", True)
                    ' Works the same way as the RunMRU section, but removes the RecentDocs key.
                    myRegKey.DeleteSubKeyTree("RecentDocs", False)
                    myRegKey.Close()
                    showSection(RecentDocumentsPictureBox, images.Images(0), "")
                Catch ex As Exception
                    showSection(RecentDocumentsPictureBox, images.Images(1), "")
                End Try
            End If
            ' Posted after every section's picture, so no box shows the bitmap any more.
            BeginInvoke(New MethodInvoker(AddressOf cleanerBitMap.Dispose))
        Catch ex As Exception
        Finally
            ' The Finally block runs on every exit: a normal finish, the early return for an
            ' expired trial, and an abort from Stop. In each case the button text and cursor go
            ' back to their idle values.
            BeginInvoke(New MethodInvoker(Sub()
                                              CleanButton.Text = "Clean System Now"
                                              Me.Cursor = System.Windows.Forms.Cursors.Arrow
                                          End Sub))
        End Try
    End Sub

    ''' <summary>
    ''' Shows a section's picture and sets the Tag that the Stop handler reads. The cleaner thread
    ''' posts it to the form's thread without waiting, so Stop can abort the cleaner at any point.
    ''' </summary>
    Private Sub showSection(ByVal box As PictureBox, ByVal image As Image, ByVal tag As String)
        ' The image and the tag are set together in one posted call, so the Stop handler never
        ' finds a box whose Tag does not match its picture.
        BeginInvoke(New MethodInvoker(Sub()
                                          box.Image = image
                                          box.Tag = tag
                                      End Sub))
    End Sub

    ''' <summary>
    ''' Each registry key is handled in its own Try. If the first key cannot be opened, or the
    ''' subkey is missing (DeleteSubKeyTree without False throws in that case), the error is caught
    ''' there and the second key is still tried.
    ''' </summary>
    Private Sub deleteInternetHistory()
        Try
            Try
                Dim myRegKey As RegistryKey
                myRegKey = Registry.CurrentUser.OpenSubKey("Software\\Microsoft\\Internet Explorer", True)
                myRegKey.DeleteSubKeyTree("TypedURLs")
            Catch ex As Exception
            End Try

            Try
                Dim myRegKey As RegistryKey
                myRegKey = Registry.CurrentUser.OpenSubKey("Software\\Microsoft\\Search Assistant", True)
                myRegKey.DeleteSubKeyTree("ACMru")
            Catch ex As Exception
            End Try

            Try

            Catch ex As Exception
            End Try

        Catch ex As Exception

        Finally
        End Try
    End Sub

#End Region

#Region " Misc Procedures "

    ''' <summary>
    ''' Adds the images in a fixed order, so Complete is index 0 and Failure is index 1. cleaner and
    ''' the Stop handler both use those indexes.
    ''' </summary>
    Private Sub createImageList()
        Try
            Dim myAssembly As Assembly = Assembly.GetExecutingAssembly()
            Dim myStream As Stream
            Dim myIcon As Image

            myStream = myAssembly.GetManifestResourceStream("AutomaticSystemCleaner.Complete.png")
            myIcon = Image.FromStream(myStream)
            images.Images.Add(myIcon)

            myStream = myAssembly.GetManifestResourceStream("AutomaticSystemCleaner.Failure.png")
            myIcon = Image.FromStream(myStream)
            images.Images.Add(myIcon)
        Catch ex As Exception
        End Try
    End Sub

#End Region

    Private Sub ASC_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Load comes again when hiding the taskbar button recreates the window: start up once.
        Static loaded As Boolean
        If loaded Then Return
        loaded = True
        Try
            ' Other running copies are killed before any settings are loaded or the temp folder is
            ' changed.
            oneInstanceTest()
            createImageList()
            ' Loads the settings before autoClean and showTrayIcon are read below.
            loadDefaultSettings()
            initializeToolbar()
            ' Minimizes once the window is shown: a state set during the first Load is not kept.
            BeginInvoke(New MethodInvoker(AddressOf verifyRunParameters))
            buildContextMenu()
            ' The handler is connected before automaticScheduler enables the timer, so no tick
            ' fires without a handler.
            AddHandler aTimer.Elapsed, AddressOf startCleanerThread
            AddHandler AboutASC.isRegistered, AddressOf setIsRegistered

            If autoClean = True Then
                automaticScheduler()
            End If

            NotifyIcon1.Visible = showTrayIcon
            SaveSettingsButton.Enabled = False

            ' Clears out files that deleteIndexDatFile queued, which were moved into tempDir
            ' during the last reboot.
            maintenanceTempDir()

            If Not isRegistered Then
                unlockMenu.Text = "Unlock Automatic System Cleaner"
                MainMenu1.MenuItems.Add(unlockMenu)
                AddHandler unlockMenu.Click, AddressOf unlockMenuClick
                ' This may disable CleanButton if the trial has run out. The message box appears
                ' on each start while the program is unregistered.
                verifyLicense()
            End If
        Catch ex As Exception
        End Try
    End Sub

#Region "Verify License"
    'Methods for License
    Private Sub oneInstanceTest()
        ' Kills every other process whose name matches this executable's file name without its
        ' extension, so the newest copy keeps running and the older ones end. Example: an
        ' executable named Cleaner.exe matches every process named Cleaner.
        Try
            Dim fileName As String
            Dim allProcessesArray() As Process
            Dim processID As Integer
            Dim runningProcess As Process

            Try
                'Get the Name of the current executable
                fileName = Process.GetCurrentProcess.MainModule.ModuleName
                'Get all the processes with that name
                allProcessesArray = Process.GetProcessesByName(System.IO.Path.GetFileNameWithoutExtension(fileName))
                'If there is only one process, this is the only instance else kill other processes
                If allProcessesArray.Length > 1 Then
                    processID = Process.GetCurrentProcess().Id
                    For Each runningProcess In allProcessesArray
                        If runningProcess.Id <> processID Then
                            runningProcess.Kill()
                        End If
                    Next
                End If
            Catch ex As Exception
                MsgBox("oneInstanceTest " & ex.Message.ToString(), MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
            End Try
        Finally
        End Try
    End Sub
    ''' <summary>
    ''' The trial ends 15 days after dateInstalled. Compare must return more than zero, so the trial
    ''' is still valid at the exact moment of that boundary. cleaner calls this method through
    ''' Invoke before each run while the program is unregistered.
    ''' </summary>
    Private Sub verifyLicense()
        Try
            Dim currentDate As DateTime = DateTime.Now
            Dim ts As TimeSpan
            Dim newDateTime As DateTime
            Dim trialPeriodTimeSpan As New TimeSpan(15, 0, 0, 0)

            ts = trialPeriodTimeSpan
            newDateTime = dateInstalled.Add(ts)

            If DateTime.Compare(currentDate, newDateTime) > 0 Then
                trialExpired = True
                CleanButton.Enabled = False
            Else
                trialExpired = False
            End If

            showTrialMessage()
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Handles AboutASC's isRegistered event. It turns the Clean button back on and removes the
    ''' unlock item from the menu.
    ''' </summary>
    Private Sub setIsRegistered()
        Try
            CleanButton.Enabled = True
            MainMenu1.MenuItems.Remove(unlockMenu)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Show does not wait for the box to close, so the caller, including a clean started through
    ''' Invoke, carries on while the box is open. The message text is set only when the trial has
    ''' expired; otherwise the box keeps its own default text.
    ''' </summary>
    Private Sub showTrialMessage()
        Try
            Dim trialMessageBox As New TrialMessageBox
            If trialExpired Then
                trialMessageBox.setMessageText = "The trial period for Automatic System Cleaner has ended. In order to continue using this application you must purchase it by clicking on the Purchase button shown below or by visiting www.jalvivo.com."
            End If
            trialMessageBox.Show()
        Catch ex As Exception

        End Try
    End Sub
#End Region

End Class
