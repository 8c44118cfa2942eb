Imports System.Reflection

''' <summary>Jobs 2, 6 to 9: the minimized start, saved settings, the scheduled clean, the tray and the session end.</summary>
Public Class SettingsTests
    Private Const run As String = "Software\Microsoft\Windows\CurrentVersion\Run"

    <Fact>
    Sub SavedSettingsLoadAtTheNextStartAndAutoCleanWritesTheRunEntry()
        NewDrive()
        Dim form As ASC = Open()
        Find(Of CheckBox)(form, "DeleteTempFilesCheckBox").Checked = False
        Find(Of CheckBox)(form, "ShowIconCheckBox").Checked = False
        Find(Of TextBox)(form, "ScheduledDaysTextBox").Text = "7"
        Click(form, "SaveSettingsButton")
        form.Dispose()
        Assert.Equal(Application.ExecutablePath & " True", Registry.LocalMachine.OpenSubKey(run).GetValue("AutomaticSystemCleaner"))

        form = Open()
        Assert.False(Find(Of CheckBox)(form, "DeleteTempFilesCheckBox").Checked)
        Assert.False(Find(Of CheckBox)(form, "TempFilesCheckBox").Checked)
        Assert.False(Find(Of CheckBox)(form, "ShowIconCheckBox").Checked)
        Assert.True(Find(Of CheckBox)(form, "AutoCleanCheckBox").Checked)
        Assert.Equal("7", Find(Of TextBox)(form, "ScheduledDaysTextBox").Text)

        Find(Of TextBox)(form, "ScheduledDaysTextBox").Text = "weekly"
        Assert.Equal({"Please enter a valid number for the Days between Automatic Cleaning."}, Answer(Sub() Click(form, "SaveSettingsButton")))
        Assert.Equal("7", Application.CommonAppDataRegistry.GetValue("ScheduledDays"))

        Find(Of CheckBox)(form, "AutoCleanCheckBox").Checked = False
        Click(form, "SaveSettingsButton")
        Assert.Null(Registry.LocalMachine.OpenSubKey(run).GetValue("AutomaticSystemCleaner"))
        form.Dispose()
    End Sub

    ''' <summary>One tick of the program's own timer, with the window minimized by the user.</summary>
    Private Shared Sub Tick(ByVal form As ASC)
        form.WindowState = FormWindowState.Minimized
        WaitUntil(Function() form.WindowState = FormWindowState.Minimized)
        Dim timer As Timers.Timer = CType(Field(form, "aTimer"), Timers.Timer)
        Dim ticked As Boolean
        Dim tick As Timers.ElapsedEventHandler = Sub() ticked = True
        AddHandler timer.Elapsed, tick
        timer.Interval = 50
        WaitUntil(Function() ticked)
        timer.Interval = 1000000
        RemoveHandler timer.Elapsed, tick
        WaitForCleaner(form)
    End Sub

    <Fact>
    Sub ScheduledCleanRunsTheSavedItemsWhenDueAndNotBefore()
        NewDrive()
        Dim form As ASC = Open()
        Find(Of CheckBox)(form, "TempFilesCheckBox").Checked = False
        Dim temp As String = MakeFile("c:/Windows/Temp/a.txt")
        Tick(form)
        Assert.False(File.Exists(temp))
        Assert.InRange(CDate(Application.CommonAppDataRegistry.GetValue("DateLastRan")), Date.Now.AddMinutes(-1), Date.Now)

        MakeFile("c:/Windows/Temp/a.txt")
        Tick(form)
        Assert.True(File.Exists(temp))
        form.Dispose()
    End Sub

    <Fact>
    Sub ScheduledCleanDeletesNothingOnceTheTrialHasExpired()
        NewDrive()
        Open().Dispose()
        Application.CommonAppDataRegistry.SetValue("DateInstalled", Date.Now.AddDays(-16))
        Dim temp As String = MakeFile("c:/Windows/Temp/a.txt")
        Dim form As ASC = Open()
        Tick(form)
        Assert.True(File.Exists(temp))
        form.Dispose()
    End Sub

    <Fact>
    Sub MinimizedStartHidesTheWindowAndLetsTheScheduledCleanRun()
        NewDrive()
        Dim temp As String = MakeFile("c:/Windows/Temp/a.txt")
        RunMain({"True"}, Sub(form)
                              WaitUntil(Function() form.WindowState = FormWindowState.Minimized)
                              Assert.False(form.ShowInTaskbar)
                              form.startCleanerThread(Nothing, Nothing)
                              WaitForCleaner(form)
                              Assert.False(File.Exists(temp))
                          End Sub)
    End Sub

    <Fact>
    Sub ClosingHidesTheWindowWhileAutoCleanIsOnAndOpenBringsItBackOnce()
        NewDrive()
        Dim form As ASC = Open()
        form.Close()
        WaitUntil(Function() form.WindowState = FormWindowState.Minimized)
        Assert.False(form.ShowInTaskbar)
        CType(Field(form, "_ContextMenu1"), ContextMenu).MenuItems(0).PerformClick()
        WaitUntil(Function() form.WindowState = FormWindowState.Normal)
        Application.DoEvents()
        Assert.True(form.ShowInTaskbar)
        Assert.Equal({"Help", "Exit"}, Find(Of ToolBar)(form, "ToolBar1").Buttons.Cast(Of ToolBarButton)().Select(Function(b) b.Text))
        Assert.Empty(Application.OpenForms.OfType(Of TrialMessageBox)())
        form.Dispose()
    End Sub

    <Fact>
    Sub ExitEndsTheProgramWhileAutoCleanIsOff()
        NewDrive()
        RunMain({}, Sub(form)
                        Find(Of CheckBox)(form, "AutoCleanCheckBox").Checked = False
                        Click(form, "SaveSettingsButton")
                        form.Menu.MenuItems(2).PerformClick()
                        Assert.True(form.IsDisposed)
                    End Sub)
    End Sub

    <Fact>
    Sub OnlyQueryEndSessionMarksTheSessionEndThatLetsClosingEndTheProgram()
        NewDrive()
        Dim systemShutdown As FieldInfo = GetType(ASC).GetField("systemShutdown", BindingFlags.NonPublic Or BindingFlags.Static)
        Dim wndProc As MethodInfo = GetType(ASC).GetMethod("WndProc", BindingFlags.NonPublic Or BindingFlags.Instance)
        Try
            RunMain({}, Sub(main)
                            wndProc.Invoke(main, {Message.Create(main.Handle, &H10, IntPtr.Zero, IntPtr.Zero)})
                            Assert.False(CBool(systemShutdown.GetValue(Nothing)))
                            wndProc.Invoke(main, {Message.Create(main.Handle, &H11, IntPtr.Zero, IntPtr.Zero)})
                            Assert.True(CBool(systemShutdown.GetValue(Nothing)))
                            main.Close()
                            Assert.True(main.IsDisposed)
                        End Sub)
        Finally
            systemShutdown.SetValue(Nothing, False)
        End Try
    End Sub
End Class
