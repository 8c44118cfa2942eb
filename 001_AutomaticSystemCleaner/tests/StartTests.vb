Imports System.ComponentModel
Imports System.Reflection

''' <summary>Jobs 1, 5, 10 to 14: the start, the descriptions, Help, About, unlock, trial, MaintCleanup.</summary>
Public Class StartTests
    Private ReadOnly tempDir As String = Path.Combine(Application.StartupPath, "tempDir")

    <Fact>
    Sub StartOnEmptyRegistrySavesAndShowsDefaultsUnderTheTrialBox()
        NewDrive()
        Directory.CreateDirectory(tempDir)
        Dim queued As String = Path.Combine(tempDir, "1")
        File.WriteAllText(queued, "index.dat")
        RunMain({}, Sub(form)
                        Assert.Equal("True", Application.CommonAppDataRegistry.GetValue("DeleteTempFiles"))
                        Assert.Equal("30", Application.CommonAppDataRegistry.GetValue("ScheduledDays"))
                        Assert.True(Find(Of CheckBox)(form, "TempFilesCheckBox").Checked)
                        Assert.True(Find(Of CheckBox)(form, "DeleteTempFilesCheckBox").Checked)
                        Assert.False(Find(Of CheckBox)(form, "DeleteCookiesCheckBox").Checked)
                        Assert.Equal("30", Find(Of TextBox)(form, "ScheduledDaysTextBox").Text)
                        Assert.Equal({"Help", "Exit"}, Find(Of ToolBar)(form, "ToolBar1").Buttons.Cast(Of ToolBarButton)().Select(Function(b) b.Text))
                        Assert.Equal({"&Help", "&About", "&Exit", "Unlock Automatic System Cleaner"}, form.Menu.MenuItems.Cast(Of MenuItem)().Select(Function(m) m.Text))
                        Assert.StartsWith("This is the trial version", Find(Of Label)(OpenDialog(Of TrialMessageBox)(), "Message1").Text)
                        Assert.True(Find(Of Button)(form, "CleanButton").Enabled)
                    End Sub)
        Assert.True(Directory.Exists(tempDir))
        Assert.False(File.Exists(queued))
    End Sub

    <Fact>
    Sub EachItemLabelDescribesItsItem()
        NewDrive()
        Dim form As ASC = Open()
        Dim descriptions As New Dictionary(Of String, String) From {
            {"TempFilesLabel", "Temp folders"}, {"TempInternetFilesLabel", "Temporary Internet Files"},
            {"DownloadedProgramsLabel", "ActiveX"}, {"OfflineWebPagesLabel", "Offline Web Pages"},
            {"PrefetchFilesLabel", "Prefetch Files"}, {"CookiesLabel", "Cookies"},
            {"WindowsUpdateLabel", "Windows Update"}, {"GarbageFilesLabel", ".tmp"},
            {"RecycleBinLabel", "Recycle Bin"}, {"InternetHistoryLabel", "index.dat"},
            {"RunHistoryLabel", "'Run' dialog"}, {"RecentDocumentsLabel", "recently opened files"}}
        For Each item In descriptions
            ClickLabel(Find(Of Label)(form, item.Key))
            Assert.Contains(item.Value, Find(Of Label)(form, "DescriptionText").Text)
        Next
        form.Dispose()
    End Sub

    <Fact>
    Sub HelpAsksTheShellForTheHelpFileBesideTheExe()
        NewDrive()
        Dim form As ASC = Open()
        Assert.True(File.Exists(Path.Combine(Application.StartupPath, "Automatic System Cleaner Help.hlp")))
        form.Menu.MenuItems(0).PerformClick()
        Dim toolBar As ToolBar = Find(Of ToolBar)(form, "ToolBar1")
        Dim click As MethodInfo = GetType(ToolBar).GetMethod("OnButtonClick", BindingFlags.NonPublic Or BindingFlags.Instance)
        ' The host's shell can't open documents (README), so the toolbar reports its refusal.
        Dim messages As List(Of String) = Answer(Sub() click.Invoke(toolBar, {New ToolBarButtonClickEventArgs(toolBar.Buttons(0))}))
        Assert.Single(messages)
        form.Dispose()
    End Sub

    <Fact>
    Sub AboutShowsTheUnlockFieldsWhileUnregisteredAndAsksTheShellForSiteAndMail()
        NewDrive()
        Dim form As ASC = Open()
        form.Menu.MenuItems(1).PerformClick()
        Dim about As AboutASC = OpenDialog(Of AboutASC)()
        Assert.True(Find(Of TextBox)(about, "UnlockTextBox").Visible)
        Assert.True(Find(Of Button)(about, "UnlockButton").Visible)
        Assert.Throws(Of Win32Exception)(Sub() Find(Of Button)(about, "VisitButton").PerformClick())
        Assert.Throws(Of Win32Exception)(Sub() Find(Of Button)(about, "EmailButton").PerformClick())
        CloseDialogs()
        form.Dispose()
    End Sub

    <Fact>
    Sub WrongUnlockCodeIsRefusedAndTheProgramStaysUnregistered()
        NewDrive()
        Dim form As New ASC()
        form.Show()
        Find(Of Button)(OpenDialog(Of TrialMessageBox)(), "UnlockButton").PerformClick()
        Dim about As AboutASC = OpenDialog(Of AboutASC)()
        Find(Of TextBox)(about, "UnlockTextBox").Text = "wrong code"
        Assert.Equal({"The unlock code is incorrect"}, Answer(Sub() Find(Of Button)(about, "UnlockButton").PerformClick()))
        Assert.Equal("", Find(Of TextBox)(about, "UnlockTextBox").Text)
        Assert.False(ASC.isRegistered)
        Assert.Equal("False", Application.CommonAppDataRegistry.GetValue("IsRegistered"))
        CloseDialogs()
        form.Menu.MenuItems(3).PerformClick()
        Assert.True(Find(Of Button)(OpenDialog(Of AboutASC)(), "UnlockButton").Visible)
        CloseDialogs()
        form.Dispose()
    End Sub

    <Fact>
    Sub ExpiredTrialDisablesCleanAndSaysSo()
        NewDrive()
        Open().Dispose()
        Application.CommonAppDataRegistry.SetValue("DateInstalled", Date.Now.AddDays(-16))
        Dim form As New ASC()
        form.Show()
        Assert.False(Find(Of Button)(form, "CleanButton").Enabled)
        Assert.StartsWith("The trial period for Automatic System Cleaner has ended", Find(Of Label)(OpenDialog(Of TrialMessageBox)(), "Message1").Text)
        CloseDialogs()
        form.Dispose()
    End Sub

    <Fact>
    Sub PurchaseTakesBuyUrlFromHklmElseHkcuElseTheDefault()
        NewDrive()
        Const passport As String = "SOFTWARE\Digital River\SoftwarePassport\JalviVo\Automatic System Cleaner\2007"
        Dim buyUrl As Func(Of String) = Function() CStr(GetType(BuyURL).GetMethod("regGetBuyURL", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(New BuyURL(), Nothing))
        Assert.StartsWith("http://www.shareit.com/product.html?cart=1", buyUrl())
        Registry.CurrentUser.CreateSubKey(passport).SetValue("BuyUrl", "http://user.example/buy")
        Assert.Equal("http://user.example/buy", buyUrl())
        Registry.LocalMachine.CreateSubKey(passport).SetValue("BuyUrl", "")
        Assert.StartsWith("http://www.shareit.com/product.html?cart=1", buyUrl())
        Registry.LocalMachine.CreateSubKey(passport).SetValue("BuyUrl", "http://machine.example/buy")
        Assert.Equal("http://machine.example/buy", buyUrl())
        ' The Purchase button hands that URL to the host's shell, which can't open it here.
        Dim trial As New TrialMessageBox()
        trial.Show()
        Assert.Throws(Of Win32Exception)(Sub() Find(Of Button)(trial, "PurchaseButton").PerformClick())
        trial.Dispose()
    End Sub

    <Fact>
    Sub MaintCleanupEmptiesTempDirBesideItAndExits()
        NewDrive()
        Directory.CreateDirectory(tempDir)
        File.WriteAllText(Path.Combine(tempDir, "1"), "index.dat")
        File.WriteAllText(Path.Combine(tempDir, "2"), "index.dat")
        Dim maintCleanup As Process = Process.Start(New ProcessStartInfo("mono", """" & Path.Combine(Application.StartupPath, "MaintCleanup.exe") & """") With {.UseShellExecute = False})
        Assert.True(maintCleanup.WaitForExit(60000))
        Assert.Empty(Directory.GetFiles(tempDir))
    End Sub
End Class
