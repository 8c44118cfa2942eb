' Loads the cleaner's options into paired check boxes and form fields, trying the machine-wide
' application registry key first, then the per-user key, and finally saving defaults and loading
' again. Recursive helpers search a directory tree either for folders with a given name, whose
' contents they empty, or for files matching a pattern, which they delete; both skip folders named
' "My Documents" or "Documents". Other helpers remove "$...$" folders under the Windows folder and
' empty the Recycle Bin through the shell. Label clicks show help text, and the Save button writes
' the options back to the common registry, falling back to per-user storage on failure. The
' loaders and the Save handler share the fields autoClean, showTrayIcon, scheduledDays,
' isRegistered, dateLastRan and dateInstalled with the rest of the form.
Imports Microsoft.Win32
Imports System.IO
Imports System.Management


Partial Public Class ASC
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each option fills two check boxes from one registry value so both views agree. The stored
    ''' value is a string such as "True", and VB's implicit conversion turns it into the Boolean
    ''' that Checked needs.
    ''' </summary>
    Private Sub loadDefaultSettings()

        ' A missing value makes GetValue return Nothing, so the .ToString() calls throw and
        ' control jumps to the Catch, which loads from the per-user key instead. A string that
        ' isn't "True" or "False" also throws there.
        Try
            TempFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteTempFiles").ToString()
            DeleteTempFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteTempFiles").ToString()

            DeleteTempInternetFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteTempInternetFiles").ToString()
            TempInternetFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteTempInternetFiles").ToString()

            DeleteDownloadedProgramFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteDownloadedProgramFiles").ToString()
            DownloadedProgramsCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteDownloadedProgramFiles").ToString()

            DeleteOfflineWebPagesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteOfflineWebPages").ToString()
            OfflineWebPagesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteOfflineWebPages").ToString()

            DeletePrefetchFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeletePrefetchFiles").ToString()
            PrefetchFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeletePrefetchFiles").ToString()

            DeleteCookiesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteCookies").ToString()
            CookiesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteCookies").ToString()

            DeleteWindowsUpdateFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteWindowsUpdateFiles").ToString()
            WindowsUpdateCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteWindowsUpdateFiles").ToString()

            DeleteGarbageFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteGarbageFiles").ToString()
            GarbageFilesCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteGarbageFiles").ToString()

            EmptyRecycleBinCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("EmptyRecycleBin").ToString()
            RecycleBinCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("EmptyRecycleBin").ToString()

            InternetHistoryCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteInternetHistory").ToString()
            DeleteInternetHistoryCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteInternetHistory").ToString()

            RunHistoryCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteRunHistory").ToString()
            DeleteRunHistoryCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteRunHistory").ToString()

            RecentDocumentsCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteRecentDocuments").ToString()
            DeleteRecentDocumentsHistoryCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("DeleteRecentDocuments").ToString()

            ' The schedule is kept both as the text shown in the box and in the scheduledDays
            ' field used by the rest of the form.
            ScheduledDaysTextBox.Text = Application.CommonAppDataRegistry.GetValue("ScheduledDays").ToString()
            scheduledDays = Application.CommonAppDataRegistry.GetValue("ScheduledDays").ToString()

            ' CType of a missing value gives Nothing, and Trim(Nothing) returns an empty string,
            ' so a missing key doesn't throw. It just fails the match against the fixed value. The
            ' field is only ever set to True here, never reset to False.
            Dim strIsRegistered As String = CType(Application.CommonAppDataRegistry.GetValue("IsRegistered"), String)
            If Trim(strIsRegistered) = "258dgYuio74Klw23" Then isRegistered = True


            ' These reads have no .ToString(), so a missing value (Nothing) converts to False
            ' instead of throwing and sending control to the fallback.
            AutoCleanCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("AutoClean")
            autoClean = Application.CommonAppDataRegistry.GetValue("AutoClean")

            ' Not guarded by its own Try: if the stored value can't convert to the field's type,
            ' the whole load falls through to the per-user key.
            dateLastRan = Application.CommonAppDataRegistry.GetValue("DateLastRan")

            ShowIconCheckBox.Checked = Application.CommonAppDataRegistry.GetValue("ShowIcon")
            showTrayIcon = Application.CommonAppDataRegistry.GetValue("ShowIcon")

            ' Wrapped separately so that a missing or unreadable install date only defaults to
            ' now, rather than abandoning every setting already loaded.
            Try
                dateInstalled = Application.CommonAppDataRegistry.GetValue("DateInstalled")
            Catch ex As Exception

                dateInstalled = DateTime.Now

            End Try

        Catch ex As Exception
            ' Any failure above, whether a missing value, bad format or no access to the
            ' machine-wide key, switches to the per-user key. Values assigned before the failure
            ' stay until that load overwrites them.
            loadDefaultSettingsByUser()

        End Try


    End Sub

    ''' <summary>
    ''' Same reads and conversions as loadDefaultSettings, against the per-user application key. The
    ''' same rules apply: .ToString() reads throw on a missing value, while the direct Boolean reads
    ''' give False.
    ''' </summary>
    Private Sub loadDefaultSettingsByUser()
        Try
            TempFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteTempFiles").ToString()
            DeleteTempFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteTempFiles").ToString()

            DeleteTempInternetFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteTempInternetFiles").ToString()
            TempInternetFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteTempInternetFiles").ToString()

            DeleteDownloadedProgramFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteDownloadedProgramFiles").ToString()
            DownloadedProgramsCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteDownloadedProgramFiles").ToString()

            DeleteOfflineWebPagesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteOfflineWebPages").ToString()
            OfflineWebPagesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteOfflineWebPages").ToString()

            DeletePrefetchFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeletePrefetchFiles").ToString()
            PrefetchFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeletePrefetchFiles").ToString()

            DeleteCookiesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteCookies").ToString()
            CookiesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteCookies").ToString()

            DeleteWindowsUpdateFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteWindowsUpdateFiles").ToString()
            WindowsUpdateCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteWindowsUpdateFiles").ToString()

            DeleteGarbageFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteGarbageFiles").ToString()
            GarbageFilesCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteGarbageFiles").ToString()

            EmptyRecycleBinCheckBox.Checked = Application.UserAppDataRegistry.GetValue("EmptyRecycleBin").ToString()
            RecycleBinCheckBox.Checked = Application.UserAppDataRegistry.GetValue("EmptyRecycleBin").ToString()

            InternetHistoryCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteInternetHistory").ToString()
            DeleteInternetHistoryCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteInternetHistory").ToString()

            RunHistoryCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteRunHistory").ToString()
            DeleteRunHistoryCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteRunHistory").ToString()

            RecentDocumentsCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteRecentDocuments").ToString()
            DeleteRecentDocumentsHistoryCheckBox.Checked = Application.UserAppDataRegistry.GetValue("DeleteRecentDocuments").ToString()

            ScheduledDaysTextBox.Text = Application.UserAppDataRegistry.GetValue("ScheduledDays").ToString()
            scheduledDays = Application.UserAppDataRegistry.GetValue("ScheduledDays").ToString()

            Dim strIsRegistered As String = CType(Application.UserAppDataRegistry.GetValue("IsRegistered"), String)
            If Trim(strIsRegistered) = "258dgYuio74Klw23" Then isRegistered = True


            AutoCleanCheckBox.Checked = Application.UserAppDataRegistry.GetValue("AutoClean")
            autoClean = Application.UserAppDataRegistry.GetValue("AutoClean")

            dateLastRan = Application.UserAppDataRegistry.GetValue("DateLastRan")

            ShowIconCheckBox.Checked = Application.UserAppDataRegistry.GetValue("ShowIcon")
            showTrayIcon = Application.UserAppDataRegistry.GetValue("ShowIcon")

            ' As in the common-key loader, a bad install date only falls back to the current time.
            Try
                dateInstalled = Application.UserAppDataRegistry.GetValue("DateInstalled")
            Catch ex As Exception

                dateInstalled = DateTime.Now

            End Try

        Catch ex As Exception
            ' The save has to run first so that the reload, which starts again at the common
            ' registry, finds values to read.
            saveDefaultSettings()
            loadDefaultSettings()

        End Try

    End Sub

    ''' <summary>
    ''' Asks WMI for every Win32_UserAccount instance and appends each account's Name to usersList.
    ''' Any WMI failure is swallowed, leaving the names added before the failure in the list.
    ''' </summary>
    Private Sub getUsers()
        Try
            Dim searcher As New Management.ManagementClass("Win32_UserAccount")
            Dim userAccounts As Management.ManagementObjectCollection = searcher.GetInstances
            Dim userAccount As Management.ManagementBaseObject
            For Each userAccount In userAccounts
                Me.usersList.Add(userAccount.Properties.Item("Name").Value)

            Next
            ' The collection and the ManagementClass are disposed explicitly after the loop, and
            ' only on the success path.
            userAccounts.Dispose()
            searcher.Dispose()
            userAccounts = Nothing
            searcher = Nothing
        Catch ex As Exception

        End Try


    End Sub

    ''' <summary>
    ''' The folder that matches is emptied of its files and subfolders but not deleted itself. A
    ''' match stops the descent there, so nested folders with the same name inside it are removed
    ''' with its subfolders rather than searched.
    ''' </summary>
    Private Sub findDirectories(ByVal Path As String, ByVal strSearch As String)
        '***********************************************************
        'Purpose: Deletes temp files from the temp directories
        'Inputs:  ByVal Path As String:  Starting path to search
        '         ByVal strSearch As String:  Directory to search for.
        'Note:    Recursive function
        '***********************************************************
        Try

            ' Upper-casing once makes every comparison below case-insensitive, for example a
            ' search for "temp" matches "Temp" and "TEMP".
            strSearch = strSearch.ToUpper
            ' Make a DirectoryInfo object from the path.

            Dim searchDirectory As New DirectoryInfo(Path)

            ' If the starting folder itself has the searched name, it is emptied and the walk ends
            ' without looking at its children.
            If searchDirectory.Name.ToUpper = strSearch Then
                deleteFiles(searchDirectory.FullName)
                deleteSubDirectories(searchDirectory.FullName)
                Exit Sub
            End If


            ' The comparison is exact and case-sensitive, so document folders and everything under
            ' them are never searched.
            If searchDirectory.Name = "My Documents" Or _
            searchDirectory.Name = "Documents" Then
                Exit Sub
            End If

            ' Make an Array of this DirectoryInfo object's 
            ' Subdirectories:
            Dim arrDirs() As DirectoryInfo = searchDirectory.GetDirectories()


            ' Make a variable called dirInfo 
            ' and loop through the arrDirs():
            Dim dirInfo As DirectoryInfo
            ' The single Try around the loop means an error on one child, such as access denied
            ' from GetDirectories, stops the remaining siblings too.
            For Each dirInfo In arrDirs

                ' A matching child is emptied and not descended into; a non-matching child is
                ' searched recursively.
                If dirInfo.Name.ToUpper = strSearch Then
                    deleteFiles(dirInfo.FullName)
                    deleteSubDirectories(dirInfo.FullName)
                Else
                    'recursive search
                    Dim arrDirsIn() As DirectoryInfo = dirInfo.GetDirectories()

                    ' Recursion is only needed when the child has subfolders, because the child's
                    ' own name was already checked against strSearch just above.
                    If arrDirsIn.Length > 0 Then
                        findDirectories(dirInfo.FullName, strSearch)
                    End If

                End If

            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Files are collected only from subfolders of Path at every depth, so files lying directly in
    ''' the starting folder are never deleted.
    ''' </summary>
    Private Sub findGarbageFiles(ByVal Path As String, ByVal srchPattern As String)
        '***********************************************************
        'Purpose: finds garbage files
        'Inputs:  ByVal Path As String:  Starting path to search
        '         ByVal srchPattern As String:  File pattern to search for.
        ' note: uses recursion
        '***********************************************************

        Try
            ' The starting folder is skipped entirely when it is itself a document folder.
            Dim searchDirectory As New DirectoryInfo(Path)

            If searchDirectory.Name = "My Documents" Or _
            searchDirectory.Name = "Documents" Then
                Exit Sub
            End If


            ' Make an Array of this DirectoryInfo object's 
            ' Subdirectories:
            Dim arrDirs() As DirectoryInfo = searchDirectory.GetDirectories()


            ' Make a variable called dirInfo 
            ' and loop through the arrDirs():
            Dim dirInfo As DirectoryInfo
            For Each dirInfo In arrDirs
                ' A document folder's own files are listed here, before the skip above sees it.
                If dirInfo.Name = "My Documents" Or dirInfo.Name = "Documents" Then Continue For

                ' Each subfolder has its own Try, so an unreadable folder skips only itself and
                ' the loop carries on with its siblings.
                Try
                    Dim foundFile As String
                    ' srchPattern uses the usual wildcard file matching, for example "*.tmp"
                    ' returns every .tmp file in that single folder, not in deeper ones.
                    For Each foundFile In System.IO.Directory.GetFiles(dirInfo.FullName, srchPattern)

                        Try
                            ' The check is on the last nine characters and is case-sensitive.
                            ' "C:\x\index.dat" goes to deleteIndexDatFile, "C:\x\INDEX.DAT" is
                            ' deleted directly, and so is any other name.
                            If Strings.Right(foundFile, 9) = "index.dat" Then
                                deleteIndexDatFile(foundFile)

                            Else
                                System.IO.File.Delete(foundFile)
                            End If

                        Catch ex As Exception

                            ' File could not be deleted.
                        Finally

                        End Try

                    Next

                    'recursive search
                    Dim arrDirsIn() As DirectoryInfo = dirInfo.GetDirectories()

                    ' This child's own files were already handled above, so recursion is only
                    ' needed to reach deeper levels.
                    If arrDirsIn.Length > 0 Then
                        findGarbageFiles(dirInfo.FullName, srchPattern)
                    End If

                Catch ex As Exception
                    ' continue searching other files
                End Try

            Next

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Deletes every immediate subfolder of Path together with all its contents, but leaves files
    ''' lying directly in Path to deleteFiles.
    ''' </summary>
    Private Sub deleteSubDirectories(ByVal Path As String)
        Try

            Dim searchDirectory As New DirectoryInfo(Path)

            ' A path that doesn't exist is simply ignored.
            If searchDirectory.Exists Then

                Dim foundFile As String
                For Each foundFile In System.IO.Directory.GetDirectories(Path)
                    ' Each subfolder is deleted in its own Try, so one locked folder doesn't stop
                    ' the rest from being removed.
                    Try
                        System.IO.Directory.Delete(foundFile, True)
                    Catch ex As Exception

                        ' File could not be deleted.
                        ' continue searching other files
                    Finally

                    End Try
                Next

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Deletes only the files directly in Path, not subfolders or their contents. Each delete is
    ''' guarded on its own, so locked files are skipped.
    ''' </summary>
    Private Sub deleteFiles(ByVal Path As String)
        Try

            Dim searchDirectory As New DirectoryInfo(Path)

            If searchDirectory.Exists Then

                Dim foundFile As String
                For Each foundFile In System.IO.Directory.GetFiles(Path)
                    Try
                        System.IO.File.Delete(foundFile)
                    Catch ex As Exception
                        ' File could not be deleted.
                        ' continue searching other files
                    Finally

                    End Try
                Next

            End If

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Removes folders under the Windows folder whose names start and end with "$". The single Try
    ''' means the first folder that fails to delete stops the rest.
    ''' </summary>
    Private Sub deleteWindowsUpdateFiles()

        Try
            Dim dir As New DirectoryInfo(GetWindowsDir())

            ' The "$*$" pattern matches folder names that begin and end with a dollar sign, such
            ' as "$abc$", and each match is deleted with everything inside it.
            For Each subDir As DirectoryInfo In dir.GetDirectories("$*$")
                System.IO.Directory.Delete(subDir.FullName, True)
            Next
        Catch ex As Exception
        End Try
    End Sub

    Public Sub emptyRecycleBin(Optional ByVal rootPath As String = "", _
                           Optional ByVal noConfirmation As Boolean = True, _
                           Optional ByVal NoProgress As Boolean = True, _
                           Optional ByVal NoSound As Boolean = True)


        ' set values for confirmation, progress, and sound
        Dim flags As Integer


        ' An empty rootPath is passed through unchanged, which makes SHEmptyRecycleBin act on the
        ' Recycle Bins of all drives.
        Try
            ' if a drive is specified, normalize it to a root path
            If rootPath.Length > 0 Then
                ' check to see if only a single letter is being passed, and correct if necessary
                If rootPath.Length < 3 OrElse rootPath.Substring(1, 2) <> ":\" Then
                    ' Only the first character is kept as the drive letter: "C" and "C:" both
                    ' become "C:\". "D:\Data" stays as it is because its second and third
                    ' characters already read ":\".
                    rootPath = rootPath.Substring(0, 1) + ":\"
                End If
            End If

            ' A VB True converts to -1, with all bits set, so True And 2 gives 2 and False And 2
            ' gives 0. With every option left True, flags = 1 Or 2 Or 4 = 7, which asks the shell
            ' to skip confirmation, progress and sound.
            flags = (noConfirmation And 1) Or (NoProgress And 2) Or (NoSound And 4)
            ' The window handle is read on the form's thread, as the cleaner thread calls this.
            SHEmptyRecycleBin(CInt(Invoke(New Func(Of Integer)(Function() Me.Handle.ToInt32))), rootPath, flags)
        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Each label click only replaces the description text; no setting changes.
    ''' </summary>
    Private Sub TempFilesLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempFilesLabel.Click
        Me.DescriptionText.Text = "Sometimes programs store information temporarily in Temp folders. Programs " + _
        "usually delete these files when they close. Automatic System Cleaner scans certain " + _
        "directories on your computer and find directories named 'Temp' or 'temp' and deletes " + _
        "the files they contain. "

    End Sub

    Private Sub TempInternetFilesLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TempInternetFilesLabel.Click
        Me.DescriptionText.Text = "The Temporary Internet Files folder contains copies of web pages designed to " + _
        "make web browsing more efficient. Over time, however, pages that aren't accessed " + _
        "regularly accumulate and create wasted space. Automatic System Cleaner deletes " + _
        "the files in this folder."
    End Sub

    Private Sub DownloadedProgramsLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadedProgramsLabel.Click
        Me.DescriptionText.Text = "Some web sites automatically download ActiveX controls or Java applets to your " + _
        "computer. Automatic System Cleaner deletes these. If you need them again, your browser will simply " + _
        "download them again."
    End Sub

    Private Sub OfflineWebPagesLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OfflineWebPagesLabel.Click
        Me.DescriptionText.Text = "Offline Web Pages are copies of web pages stored on your computer so that they " + _
        "can be viewed later while not connected to the Internet. Automatic System Cleaner deletes these files."
    End Sub

    Private Sub PrefetchFilesLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrefetchFilesLabel.Click
        Me.DescriptionText.Text = "Prefetch Files are copies of software programs used on your computer. " + _
        "These copies of software are quickly copied into memory each " + _
        "time your computer boots-up. The purpose of this process is to allow " + _
        "software programs to load more quickly when they're used. This " + _
        "can potentially waste a lot of memory and slow down your computer's " + _
        "speed because many of the software programs loaded into memory are " + _
        "rarely or never used. Automatic Software Cleaner deletes these copies of software."

    End Sub

    Private Sub CookiesLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CookiesLabel.Click
        Me.DescriptionText.Text = "Cookies are files placed on your computer by websites. Cookies are " + _
        "used to store information about a user's visits to websites and " + _
        "potentially includes personal information, preferences, or to track " + _
        "which advertisements a user has viewed. Automatic Software Cleaner " + _
        "deletes cookies."
    End Sub

    Private Sub WindowsUpdateLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles WindowsUpdateLabel.Click
        Me.DescriptionText.Text = "Windows Update Files are files downloaded to your computer by the " + _
        "Windows Update program. These files are used to install updated " + _
        "components on your computer. Once installed, these files may assist in " + _
        "the uninstallation of an update should it be determined the update " + _
        "is unwanted. Unless you want to roll-back a Windows Update then " + _
        "these files are unnecessary and are deleted by Automatic System Cleaner."
    End Sub

    Private Sub GarbageFilesLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles GarbageFilesLabel.Click
        Me.DescriptionText.Text = "Garbage files are files that rarely have any meaningful value such as those " + _
        "with extensions: .tmp (temporary files), .log (journal records), .gid " + _
        "(search index files) files, and .chk (file fragments from Scandisk or " + _
        "chkdsk operations). Automatic System Cleaner deletes these files."
    End Sub

    Private Sub RecycleBinLabel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RecycleBinLabel.Click
        Me.DescriptionText.Text = "Automatic System Cleaner empties the Recycle Bin."
    End Sub

    ''' <summary>
    ''' Only the "Delete..." or "Empty..." member of each check box pair is saved. SetValue stores a
    ''' Boolean as the string "True" or "False", which is what the loaders' string conversion reads
    ''' back.
    ''' </summary>
    Private Sub SaveSettingsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SaveSettingsButton.Click

        Try

            Application.CommonAppDataRegistry.SetValue("DeleteTempFiles", Me.DeleteTempFilesCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteTempInternetFiles", Me.DeleteTempInternetFilesCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteDownloadedProgramFiles", Me.DeleteDownloadedProgramFilesCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteOfflineWebPages", Me.DeleteOfflineWebPagesCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeletePrefetchFiles", Me.DeletePrefetchFilesCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteCookies", Me.DeleteCookiesCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteWindowsUpdateFiles", Me.DeleteWindowsUpdateFilesCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteGarbageFiles", Me.DeleteGarbageFilesCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("EmptyRecycleBin", Me.EmptyRecycleBinCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteInternetHistory", Me.DeleteInternetHistoryCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteRunHistory", Me.DeleteRunHistoryCheckBox.Checked)
            Application.CommonAppDataRegistry.SetValue("DeleteRecentDocuments", Me.DeleteRecentDocumentsHistoryCheckBox.Checked)


            ' The fields are updated together with the registry so the tray icon and scheduler act
            ' on the new choice without reloading settings.
            Application.CommonAppDataRegistry.SetValue("AutoClean", Me.AutoCleanCheckBox.Checked)
            autoClean = Me.AutoCleanCheckBox.Checked

            Application.CommonAppDataRegistry.SetValue("ShowIcon", Me.ShowIconCheckBox.Checked)
            showTrayIcon = Me.ShowIconCheckBox.Checked

            NotifyIcon1.Visible = showTrayIcon


            'now setup my scheduler
            If autoClean Then

                ' Receives the common key so the schedule check works against the same key the
                ' other options were just written to.
                validateDaysBetween(Application.CommonAppDataRegistry)

            End If

            ' Runs whether or not automatic cleaning is on, so turning it off also reaches the
            ' scheduler.
            setScheduler()

        Catch ex As Exception
            ' Any failure, for example no write access to the machine-wide key, repeats the save
            ' in per-user storage. Values already written to the common key stay there.
            SaveSettingsByUser()

        Finally

            ' The button is disabled in every outcome, including when the per-user save also
            ' throws.
            Me.SaveSettingsButton.Enabled = False

        End Try


    End Sub

End Class
