Imports System.Threading

''' <summary>Jobs 3 and 4: a manual clean on a fake drive, and Stop.</summary>
Public Class CleanTests
    Private Const explorer As String = "Software\Microsoft\Windows\CurrentVersion\Explorer"

    Private Shared Sub Check(ByVal form As ASC, ByVal ParamArray items As String())
        For Each box In Find(Of TabPage)(form, "ManualCleanTab").Controls.OfType(Of CheckBox)()
            box.Checked = items.Contains(box.Name)
        Next
    End Sub

    <Fact>
    Sub CleanEmptiesEachCheckedItemAndKeepsTheRest()
        NewDrive()
        Dim form As ASC = Open()
        ' With automatic cleaning off, Internet History queues MaintCleanup for the next logon.
        Find(Of CheckBox)(form, "AutoCleanCheckBox").Checked = False
        Click(form, "SaveSettingsButton")
        Const user As String = "c:/Documents and Settings/alice/"
        Dim cleaned As String() = {
            user & "Local Settings/Temp/a.txt", user & "Local Settings/Temp/sub/b.txt", "c:/Windows/Temp/c.txt",
            user & "Local Settings/Temporary Internet Files/page.htm", "c:/Windows/Downloaded Program Files/control.ocx",
            "c:/Windows/Offline Web Pages/page.htm", "c:/Windows/Prefetch/APP.pf",
            "c:/Windows/$NtUninstallKB1$/update.dll", "c:/Program Files/app/a.tmp", "c:/Program Files/app/b.log",
            "c:/Program Files/app/deep/c.gid", "c:/Program Files/app/d.chk", user & "Local Settings/History/visit.url"}
        Dim kept As String() = {
            user & "Cookies/alice@site.txt", user & "My Documents/Temp/notes.txt", user & "My Documents/report.log",
            "c:/Program Files/app/keep.txt", "c:/Windows/System32/keep.dll", "c:/Windows/Temp"}
        For Each name In cleaned.Concat(kept.Take(5))
            MakeFile(name)
        Next
        Dim indexDat As String = MakeFile(user & "Application Data/index.dat")
        Dim trash As String = MakeFile(Environment.GetEnvironmentVariable("HOME") & "/.local/share/Trash/files/old.txt")
        MakeFile(Environment.GetEnvironmentVariable("HOME") & "/.local/share/Trash/info/old.txt.trashinfo")
        For Each key In {explorer & "\RunMRU", explorer & "\RecentDocs", "Software\Microsoft\Internet Explorer\TypedURLs", "Software\Microsoft\Search Assistant\ACMru"}
            Using typed As RegistryKey = Registry.CurrentUser.CreateSubKey(key)
                typed.SetValue("a", "typed")
            End Using
        Next

        Check(form, "TempFilesCheckBox", "TempInternetFilesCheckBox", "DownloadedProgramsCheckBox", "OfflineWebPagesCheckBox",
              "PrefetchFilesCheckBox", "WindowsUpdateCheckBox", "GarbageFilesCheckBox", "RecycleBinCheckBox",
              "InternetHistoryCheckBox", "RunHistoryCheckBox", "RecentDocumentsCheckBox")
        Clean(form)

        Assert.Equal("Clean System Now", Find(Of Button)(form, "CleanButton").Text)
        Assert.Empty(cleaned.Where(Function(name) File.Exists(name)))
        Assert.Empty(kept.Where(Function(name) Not File.Exists(name) AndAlso Not Directory.Exists(name)))
        Assert.False(Directory.Exists("c:/Windows/$NtUninstallKB1$"))
        Assert.True(Directory.Exists(user & "Local Settings/History"))
        Assert.False(File.Exists(indexDat))
        Assert.Equal(user & "Application Data/index.dat", File.ReadAllText(Path.Combine(Application.StartupPath, "tempDir", "1")))
        Assert.False(File.Exists(trash))
        Assert.Null(Registry.CurrentUser.OpenSubKey(explorer & "\RunMRU"))
        Assert.Null(Registry.CurrentUser.OpenSubKey(explorer & "\RecentDocs"))
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Microsoft\Internet Explorer\TypedURLs"))
        Assert.Null(Registry.CurrentUser.OpenSubKey("Software\Microsoft\Search Assistant\ACMru"))
        Assert.Equal(Application.StartupPath & "\MaintCleanup.exe",
                     Registry.LocalMachine.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce").GetValue("AutomaticSystemCleanerMaintCleanup"))

        Check(form, "CookiesCheckBox")
        Clean(form)
        Assert.False(File.Exists(kept(0)))
        Assert.True(File.Exists(kept(1)))
        form.Dispose()
    End Sub

    <Fact>
    Sub StopEndsTheCleanerThread()
        NewDrive()
        Dim form As ASC = Open()
        Dim button As Button = Find(Of Button)(form, "CleanButton")
        button.PerformClick()
        Assert.Equal("Stop", button.Text)
        ' The cleaner waits on this thread for the trial check, so it is still running here.
        button.PerformClick()
        Assert.True(CType(Field(form, "cleanerThread"), Thread).Join(10000))
        Assert.Equal("Clean System Now", button.Text)
        Application.DoEvents()
        CloseDialogs()
        form.Dispose()
    End Sub
End Class
