' Saves the cleaning options chosen on the form, seeds default settings, and adds or removes a Run
' entry so the program starts with Windows while automatic cleaning is on. Each registry step
' first tries the machine-wide key and, on any exception, repeats the same work under the current
' user's key. The fields autoClean, showTrayIcon, scheduledDays and systemShutdown are shared with
' the rest of the class. SaveSettingsByUser sets autoClean before setScheduler reads it, and
' WndProc sets systemShutdown so the closing and exit paths can tell a session end from a user
' close. While automatic cleaning is on, closing only minimizes the form and hides it from the
' taskbar; the notify icon's double-click and the Open menu item restore it.
Imports Microsoft.Win32
Imports System.Timers
Imports System.ComponentModel

Partial Public Class ASC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes every checkbox state under its own value name in the per-user application key. Any
    ''' exception skips the remaining writes and the confirmation message and is swallowed. The
    ''' Finally block disables the Save button whether or not the save succeeded.
    ''' </summary>
    Private Sub SaveSettingsByUser()
        Try
            'Save Settings
            Application.UserAppDataRegistry.SetValue("DeleteTempFiles", DeleteTempFilesCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteTempInternetFiles", DeleteTempInternetFilesCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteDownloadedProgramFiles", DeleteDownloadedProgramFilesCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteOfflineWebPages", DeleteOfflineWebPagesCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeletePrefetchFiles", DeletePrefetchFilesCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteCookies", DeleteCookiesCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteWindowsUpdateFiles", DeleteWindowsUpdateFilesCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteGarbageFiles", DeleteGarbageFilesCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("EmptyRecycleBin", EmptyRecycleBinCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteInternetHistory", DeleteInternetHistoryCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteRunHistory", DeleteRunHistoryCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("DeleteRecentDocuments", DeleteRecentDocumentsHistoryCheckBox.Checked)
            Application.UserAppDataRegistry.SetValue("AutoClean", AutoCleanCheckBox.Checked)
            ' The field is updated here because validateDaysBetween is only reached through it,
            ' and setScheduler and the closing logic read autoClean rather than the checkbox.
            autoClean = AutoCleanCheckBox.Checked
            Application.UserAppDataRegistry.SetValue("ShowIcon", ShowIconCheckBox.Checked)
            showTrayIcon = ShowIconCheckBox.Checked
            NotifyIcon1.Visible = showTrayIcon
            ' The day count is validated and stored only while automatic cleaning is on. An
            ' invalid entry shows validateDaysBetween's own error, but it does not stop the save:
            ' setScheduler and the success message still run, and the previous scheduledDays is
            ' kept.
            If autoClean Then
                validateDaysBetween(Application.UserAppDataRegistry)
            End If
            ' Runs after autoClean is assigned so the Run entry and timer match the box just
            ' saved; turning automatic cleaning off removes the entry.
            setScheduler()
            MsgBox("Your Settings have been saved.", MsgBoxStyle.Information)
        Catch ex As Exception
        Finally
            SaveSettingsButton.Enabled = False
        End Try
    End Sub

    ''' <summary>
    ''' Seeds first-run defaults in the all-users application key. If any write throws, for example
    ''' without write access there, the whole set is written again under the per-user key, and
    ''' values already written to the common key stay in place. Booleans passed to SetValue are
    ''' stored as their text, "True" or "False".
    ''' </summary>
    Private Sub saveDefaultSettings()
        Try
            'Save Default Settings
            Application.CommonAppDataRegistry.SetValue("DeleteTempFiles", True)
            Application.CommonAppDataRegistry.SetValue("DeleteTempInternetFiles", True)
            Application.CommonAppDataRegistry.SetValue("DeleteDownloadedProgramFiles", True)
            Application.CommonAppDataRegistry.SetValue("DeleteOfflineWebPages", True)
            Application.CommonAppDataRegistry.SetValue("DeletePrefetchFiles", True)
            Application.CommonAppDataRegistry.SetValue("DeleteCookies", False)
            Application.CommonAppDataRegistry.SetValue("DeleteWindowsUpdateFiles", True)
            Application.CommonAppDataRegistry.SetValue("DeleteGarbageFiles", True)
            Application.CommonAppDataRegistry.SetValue("EmptyRecycleBin", True)
            Application.CommonAppDataRegistry.SetValue("DeleteInternetHistory", False)
            Application.CommonAppDataRegistry.SetValue("DeleteRunHistory", False)
            Application.CommonAppDataRegistry.SetValue("DeleteRecentDocuments", False)
            ' Written here as a string, while validateDaysBetween later writes an Integer, so the
            ' stored value kind changes from string to DWORD after the first valid save.
            Application.CommonAppDataRegistry.SetValue("ScheduledDays", "30")
            Application.CommonAppDataRegistry.SetValue("IsRegistered", False)
            Application.CommonAppDataRegistry.SetValue("AutoClean", True)
            ' A fixed date string, so the last-run date starts out as that same value on every
            ' install.
            Application.CommonAppDataRegistry.SetValue("DateLastRan", "01/01/2007")
            Application.CommonAppDataRegistry.SetValue("ShowIcon", True)
            ' Stored as the text of the current local date and time, so its format follows the
            ' culture of the process that ran the setup.
            Application.CommonAppDataRegistry.SetValue("DateInstalled", Date.Now)
        Catch ex As Exception
            saveDefaultSettingsByUser()
        End Try
    End Sub

    ''' <summary>
    ''' Per-user fallback with the same values as saveDefaultSettings. An exception here is ignored,
    ''' which can leave some or all defaults unwritten.
    ''' </summary>
    Private Sub saveDefaultSettingsByUser()
        Try
            'Save Default Settings
            Application.UserAppDataRegistry.SetValue("DeleteTempFiles", True)
            Application.UserAppDataRegistry.SetValue("DeleteTempInternetFiles", True)
            Application.UserAppDataRegistry.SetValue("DeleteDownloadedProgramFiles", True)
            Application.UserAppDataRegistry.SetValue("DeleteOfflineWebPages", True)
            Application.UserAppDataRegistry.SetValue("DeletePrefetchFiles", True)
            Application.UserAppDataRegistry.SetValue("DeleteCookies", False)
            Application.UserAppDataRegistry.SetValue("DeleteWindowsUpdateFiles", True)
            Application.UserAppDataRegistry.SetValue("DeleteGarbageFiles", True)
            Application.UserAppDataRegistry.SetValue("EmptyRecycleBin", True)
            Application.UserAppDataRegistry.SetValue("DeleteInternetHistory", False)
            Application.UserAppDataRegistry.SetValue("DeleteRunHistory", False)
            Application.UserAppDataRegistry.SetValue("DeleteRecentDocuments", False)
            Application.UserAppDataRegistry.SetValue("ScheduledDays", "30")
            Application.UserAppDataRegistry.SetValue("IsRegistered", False)
            Application.UserAppDataRegistry.SetValue("AutoClean", True)
            Application.UserAppDataRegistry.SetValue("DateLastRan", "01/01/2007")
            Application.UserAppDataRegistry.SetValue("ShowIcon", True)
            Application.UserAppDataRegistry.SetValue("DateInstalled", Date.Now)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Accepts anything IsNumeric accepts whose Int is at least 1 and keeps Int of it. For example,
    ''' " 7.9" becomes 7 and the box is rewritten to "7"; zero and negatives are refused. A value
    ''' beyond Integer range is written to settingsKey first; the assignment to scheduledDays then
    ''' throws and is swallowed, leaving the field and box unchanged.
    ''' </summary>
    Private Sub validateDaysBetween(ByVal settingsKey As RegistryKey)
        Try
            ' AndAlso keeps Int from being evaluated on non-numeric text, where the conversion
            ' would throw instead of reaching the error message.
            If IsNumeric(ScheduledDaysTextBox.Text) AndAlso Int(Trim(ScheduledDaysTextBox.Text)) > 0 Then
                settingsKey.SetValue("ScheduledDays", Int(Trim(ScheduledDaysTextBox.Text)))
                scheduledDays = Int(Trim(ScheduledDaysTextBox.Text))
                ScheduledDaysTextBox.Text = Int(Trim(ScheduledDaysTextBox.Text))
            Else
                MsgBox("Please enter a valid number for the Days between Automatic Cleaning.", MsgBoxStyle.Critical)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Opens the machine-wide Run key for writing. With automatic cleaning on, it stores the
    ''' executable path with a " True" argument and starts the scheduler. With it off, it deletes
    ''' the entry and stops aTimer. A missing key makes OpenSubKey return Nothing, so the next call
    ''' throws. That exception, a denied write, or DeleteValue on an absent name all send control to
    ''' the per-user version.
    ''' </summary>
    Private Sub setScheduler()
        Dim exeString As Object
        Dim sKey As RegistryKey
        Try
            exeString = Application.ExecutablePath & " True"
            sKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            If autoClean Then
                sKey.SetValue("AutomaticSystemCleaner", exeString)
                'Set timer and start now!  
                automaticScheduler()
            Else
                sKey.DeleteValue("AutomaticSystemCleaner")
                aTimer.Enabled = False
            End If
        Catch ex As Exception
            setSchedulerByUser()
        Finally
            ' Finally runs only after the Catch block, so the machine-wide key is closed after the
            ' per-user attempt finishes. sKey is still Nothing when opening failed.
            If sKey IsNot Nothing Then sKey.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Same steps against the current user's Run key. Failures here are swallowed, so neither key
    ''' may hold the entry.
    ''' </summary>
    Private Sub setSchedulerByUser()
        Dim exeString As Object
        Dim sKey As RegistryKey
        Try
            exeString = Application.ExecutablePath & " True"
            sKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Run", True)
            If autoClean Then
                sKey.SetValue("AutomaticSystemCleaner", exeString)
                'Set timer and start now!  
                automaticScheduler()
            Else
                sKey.DeleteValue("AutomaticSystemCleaner")
                aTimer.Enabled = False
            End If
        Catch ex As Exception
        Finally
            If sKey IsNot Nothing Then sKey.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Registers MaintCleanup.exe from the program folder under RunOnce only when automatic
    ''' cleaning is off. Windows removes RunOnce entries after running them, so it runs once at the
    ''' next logon. Any failure retries under the current user's key.
    ''' </summary>
    Private Sub setMaintCleanupScheduler()
        Dim exeString As Object
        Dim sKey As RegistryKey
        Try
            exeString = Application.StartupPath & "\MaintCleanup.exe"
            sKey = Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
            If (Not autoClean) Then
                sKey.SetValue("AutomaticSystemCleanerMaintCleanup", exeString)
            End If
        Catch ex As Exception
            setMaintCleanupSchedulerByUser()
        End Try
    End Sub

    ''' <summary>
    ''' Per-user RunOnce fallback; errors are ignored.
    ''' </summary>
    Private Sub setMaintCleanupSchedulerByUser()
        Dim exeString As Object
        Dim sKey As RegistryKey
        Try
            exeString = Application.StartupPath & "\MaintCleanup.exe"
            sKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce", True)
            If (Not autoClean) Then
                sKey.SetValue("AutomaticSystemCleanerMaintCleanup", exeString)
            End If
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Each description label writes fixed help text into DescriptionText. openApp and the notify
    ''' icon double-click reset that text.
    ''' </summary>
    Private Sub InternetHistoryLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InternetHistoryLabel.Click
        DescriptionText.Text = "Internet History is a record of which web pages have been visited by your computer and which addresses have been typed into the address bar.  Automatic System Cleaner deletes the files contained in the 'History' folder and clears the address bar. It also clears typed URLs, Search Assistant History, and deletes the index.dat file after reboot. Autocomplete form data is not erased. Be advised that a reboot is necessary to fully complete this operation and that a reboot will not be conducted automatically."
    End Sub

    Private Sub RunHistoryLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RunHistoryLabel.Click
        DescriptionText.Text = "Run History is a record of items typed into the 'Run' dialog. The Run dialog is accessed through the start menu and is usually used to access or run items not found in the Windows Programs Menu. Automatic System Cleaner deletes the Run records."
    End Sub

    Private Sub RecentDocumentsLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecentDocumentsLabel.Click
        DescriptionText.Text = "Recent Documents is a record of recently opened files. Automatic System Cleaner deletes this record."
    End Sub

    ''' <summary>
    ''' WM_QUERYENDSESSION arrives when the Windows session is ending. The flag is set before the
    ''' base handler runs because the form's Closing event is raised while that message is
    ''' processed. ASC_Closing must see the flag then, or it would cancel the close and minimize the
    ''' form.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        Try
            If m.Msg = WM_QUERYENDSESSION Then
                'powering down the computer..let's check the properties..
                systemShutdown = True
            End If
            ' Every message, including the one just checked, must still reach the base form
            ' handler, or the window would stop responding.
            MyBase.WndProc(m)
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Three outcomes: on session end it exits at once; with automatic cleaning on it only
    ''' minimizes and hides from the taskbar; otherwise it hides the notify icon and exits. Any
    ''' exception is shown and the program exits anyway.
    ''' </summary>
    Private Sub ExitApplication()
        Try
            If systemShutdown = True Then 'User is shutting down the system
                Application.Exit()
            Else
                If autoClean Then
                    Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
                    'hide the information 
                    Me.ShowInTaskbar = False
                Else
                    ' The icon is hidden before exiting so it is removed from the notification
                    ' area rather than left behind by the ending process.
                    NotifyIcon1.Visible = False
                    Application.Exit()
                End If
            End If
        Catch ex As Exception
            MsgBox(ex.Message.ToString())
            Application.Exit()
        Finally
        End Try
    End Sub

    Private Sub ToolBar1_ButtonClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.ToolBarButtonClickEventArgs) Handles ToolBar1.ButtonClick
        Try
            ' The action depends on the button's position in the collection, so reordering the
            ' toolbar buttons changes what each one does. Index 2, and any index not listed, does
            ' nothing.
            Select Case Me.ToolBar1.Buttons.IndexOf(e.Button)
                Case 0 'Help
                    ' Process.Start opens the help file through its shell association. A missing
                    ' file or association throws and is reported by the Catch below.
                    System.Diagnostics.Process.Start(Application.StartupPath & "\Automatic System Cleaner Help.hlp")
                Case 1 'Exit
                    ExitApplication()
                Case 2 'Register
            End Select
        Catch ex As Exception
            MsgBox(ex.Message.ToString(), MsgBoxStyle.Critical)
        Finally
        End Try
    End Sub

    ''' <summary>
    ''' Adds a single Open item wired to openApp; each call appends another item, so it should be
    ''' called once.
    ''' </summary>
    Private Sub buildContextMenu()
        Dim CMOpen As New MenuItem()
        Try
            CMOpen.Text = "Open"
            AddHandler CMOpen.Click, AddressOf openApp
            ContextMenu1.MenuItems.Add(CMOpen)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub endApp(ByVal sender As Object, ByVal e As EventArgs)

    End Sub

    ''' <summary>
    ''' Restores the form the same way as the notify icon double-click, and resets the description
    ''' text.
    ''' </summary>
    Private Sub openApp(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            Me.ShowInTaskbar = True
            DescriptionText.Text = "Click on an item listed above to see its description."
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' The close is cancelled only when the session is not ending and automatic cleaning is on,
    ''' which keeps the process alive in the background. With automatic cleaning off, the close
    ''' proceeds and the icon is hidden first.
    ''' </summary>
    Private Sub ASC_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If systemShutdown Then 'User is shutting down the system
            ' The close is not cancelled, so the program ends and the session end proceeds.
        Else
            If autoClean Then
                e.Cancel = True
                Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
                'hide the information 
                Me.ShowInTaskbar = False
            Else
                NotifyIcon1.Visible = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Brings the minimized, taskbar-hidden form back; the same steps as openApp.
    ''' </summary>
    Private Sub NotifyIcon1_DoubleClick(ByVal Sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick
        Try
            Me.WindowState = System.Windows.Forms.FormWindowState.Normal
            Me.ShowInTaskbar = True
            DescriptionText.Text = "Click on an item listed above to see its description."
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' All the option handlers below only re-enable Save, which SaveSettingsByUser disables again.
    ''' Setting Checked or Text from code also raises these events.
    ''' </summary>
    Private Sub AutoCleanCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AutoCleanCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub ScheduledDaysTextBox_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ScheduledDaysTextBox.TextChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub ShowIconCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ShowIconCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteCookiesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteCookiesCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteDownloadedProgramFilesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteDownloadedProgramFilesCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteGarbageFilesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteGarbageFilesCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteInternetHistoryCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteInternetHistoryCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteOfflineWebPagesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteOfflineWebPagesCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeletePrefetchFilesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeletePrefetchFilesCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteRecentDocumentsHistoryCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRecentDocumentsHistoryCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteRunHistoryCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteRunHistoryCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteTempFilesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteTempFilesCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteTempInternetFilesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteTempInternetFilesCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub DeleteWindowsUpdateFilesCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteWindowsUpdateFilesCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    Private Sub EmptyRecycleBinCheckBox_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles EmptyRecycleBinCheckBox.CheckedChanged
        SaveSettingsButton.Enabled = True
    End Sub

    ''' <summary>
    ''' Shares ExitApplication with the toolbar Exit button, so both obey the same
    ''' automatic-cleaning and shutdown rules.
    ''' </summary>
    Private Sub ExitMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExitMenuItem.Click
        ExitApplication()
    End Sub


    ''' <summary>
    ''' Creates and shows a new non-modal About window on each click, so repeated clicks open
    ''' several windows.
    ''' </summary>
    Private Sub AboutMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AboutMenuItem.Click
        Try
            Dim aboutForm As New AboutASC
            aboutForm.Show()
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the same help file as the toolbar button, but a failure here is ignored silently
    ''' instead of being shown.
    ''' </summary>
    Private Sub HelpMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles HelpMenuItem.Click
        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\Automatic System Cleaner Help.hlp")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens a new About window exactly as AboutMenuItem_Click does.
    ''' </summary>
    Private Sub unlockMenuClick(ByVal sender As Object, ByVal e As EventArgs)
        Try
            Dim aboutForm As New AboutASC
            aboutForm.Show()
        Catch ex As Exception

        End Try
    End Sub

End Class
