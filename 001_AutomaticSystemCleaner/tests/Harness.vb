Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' What the tests share: a fake drive and an empty registry for each test, the real forms, and
''' the message boxes that come up while a test clicks.
''' </summary>
Module Harness
    ' tests/run copies the runner and the programs into app/ in its scratch folder, with HOME and
    ' the registry beside them.
    Private ReadOnly scratch As String = Directory.GetParent(Application.StartupPath).FullName
    Private driveCount As Integer

    ''' <summary>
    ''' Makes a new working directory holding the drive c: (and the link C:), empties the scratch
    ''' registry but for the Run and RunOnce keys that Windows always has, and closes all windows.
    ''' </summary>
    Function NewDrive() As String
        If Not Environment.GetEnvironmentVariable("HOME").StartsWith(scratch) OrElse
                Not ("" & Environment.GetEnvironmentVariable("MONO_REGISTRY_PATH")).StartsWith(scratch) Then
            Throw New InvalidOperationException("Run the tests through tests/run: they delete files.")
        End If
        ' A control touched from another thread throws, as it does under .NET's debugger.
        Control.CheckForIllegalCrossThreadCalls = True
        ' Windows that a failed test left open.
        For Each form In Application.OpenForms.Cast(Of Form)().ToList()
            form.Dispose()
        Next
        driveCount += 1
        Dim drive As String = Path.Combine(scratch, "drive" & driveCount)
        Directory.CreateDirectory(Path.Combine(drive, "c:"))
        Process.Start(New ProcessStartInfo("ln", "-s c: C:") With {.WorkingDirectory = drive, .UseShellExecute = False}).WaitForExit()
        Directory.SetCurrentDirectory(drive)
        For Each hive In {Registry.LocalMachine, Registry.CurrentUser}
            hive.DeleteSubKeyTree("Software", False)
            hive.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\Run").Close()
            hive.CreateSubKey("Software\Microsoft\Windows\CurrentVersion\RunOnce").Close()
        Next
        Return drive
    End Function

    ''' <summary>Writes a file on the fake drive, making its folders.</summary>
    Function MakeFile(ByVal name As String) As String
        Dim fullName As String = Path.GetFullPath(name)
        Directory.CreateDirectory(Path.GetDirectoryName(fullName))
        File.WriteAllText(fullName, name)
        Return fullName
    End Function

    ''' <summary>Opens the main window as mainModule.Main does and closes the trial box.</summary>
    Function Open() As ASC
        Dim form As New ASC()
        form.Show()
        Application.DoEvents()
        CloseDialogs()
        Return form
    End Function

    ''' <summary>Runs mainModule.Main with args and hands its window to inspect, then ends it.</summary>
    Sub RunMain(ByVal args As String(), ByVal inspect As Action(Of ASC))
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim inspected As Boolean
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 500}
        AddHandler timer.Tick, Sub()
                                   timer.Stop()
                                   inspected = True
                                   ' Mono leaves a window out of OpenForms once hiding its taskbar
                                   ' button has recreated it: the window is the last that Load
                                   ' subscribed to AboutASC.isRegistered.
                                   Dim registered As [Delegate] = CType(GetType(AboutASC).GetField("isRegisteredEvent", BindingFlags.NonPublic Or BindingFlags.Static).GetValue(Nothing), [Delegate])
                                   Dim form As ASC = CType(registered.GetInvocationList().Last().Target, ASC)
                                   Try
                                       inspect(form)
                                   Catch ex As Exception
                                       failure = ExceptionDispatchInfo.Capture(ex)
                                   End Try
                                   CloseDialogs()
                                   form.Dispose()
                               End Sub
        timer.Start()
        GetType(ASC).Assembly.GetType("AutomaticSystemCleaner.mainModule").GetMethod("Main").Invoke(Nothing, {args})
        timer.Dispose()
        If failure IsNot Nothing Then failure.Throw()
        Assert.True(inspected, "mainModule.Main ended before its window could be inspected.")
    End Sub

    ''' <summary>Disposes every open window but the main one.</summary>
    Sub CloseDialogs()
        For Each dialog In Application.OpenForms.Cast(Of Form)().Where(Function(f) TypeOf f IsNot ASC).ToList()
            dialog.Dispose()
        Next
    End Sub

    Function OpenDialog(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().Single()
    End Function

    Function Find(Of T As Control)(ByVal form As Form, ByVal name As String) As T
        Return CType(form.Controls.Find(name, True).Single(), T)
    End Function

    Function Field(ByVal form As ASC, ByVal name As String) As Object
        Return GetType(ASC).GetField(name, BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(form)
    End Function

    ''' <summary>Clicks a label, as the user does.</summary>
    Sub ClickLabel(ByVal label As Label)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(label, {EventArgs.Empty})
    End Sub

    ''' <summary>Pumps the window's messages until done holds, for a minute at most.</summary>
    Sub WaitUntil(ByVal done As Func(Of Boolean))
        Dim clock As Stopwatch = Stopwatch.StartNew()
        Do Until done()
            If clock.Elapsed.TotalSeconds > 60 Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>Clicks a button on the tab that holds it, as only a shown button can be clicked.</summary>
    Sub Click(ByVal form As ASC, ByVal name As String)
        Dim button As Button = Find(Of Button)(form, name)
        Find(Of TabControl)(form, "TabControl").SelectedTab = CType(button.Parent, TabPage)
        button.PerformClick()
    End Sub

    ''' <summary>Clicks Clean and waits for the cleaner thread to end.</summary>
    Sub Clean(ByVal form As ASC)
        Click(form, "CleanButton")
        WaitForCleaner(form)
    End Sub

    ''' <summary>Waits for the cleaner thread, if one was started, and closes the trial box it opens.</summary>
    Sub WaitForCleaner(ByVal form As ASC)
        WaitUntil(Function() Field(form, "cleanerThread") Is Nothing OrElse Not CType(Field(form, "cleanerThread"), Thread).IsAlive)
        Application.DoEvents()
        CloseDialogs()
    End Sub

    ''' <summary>Runs action, answering each message box that it puts up; returns their texts.</summary>
    Function Answer(ByVal action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick, Sub()
                                   For Each box In Application.OpenForms.Cast(Of Form)().Where(Function(f) f.GetType().Name = "MessageBoxForm").ToList()
                                       texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                                       box.Close()
                                   Next
                               End Sub
        timer.Start()
        Try
            action()
        Finally
            timer.Dispose()
        End Try
        Return texts
    End Function
End Module
