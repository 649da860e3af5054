Imports System.Threading
Imports Microsoft.Win32
Imports System.Linq

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>One test a job of the tray program, then the rules those jobs rest on.</summary>
Public Class AvragTests
    Implements IDisposable

    ''' <summary>
    ''' The form the current test built, if any; a test that starts several closes the earlier ones
    ''' itself, so only the last is left here for Dispose.
    ''' </summary>
    Private form As AVRAG

    ''' <summary>
    ''' xUnit makes a new instance for each test, so this reset runs before every test and no
    ''' setting, Run value or compatibility layer carries over from the test before.
    ''' </summary>
    Public Sub New()
        ResetRegistry()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Runs after each test; form is Nothing when the test never started one.
        If form IsNot Nothing Then CloseForm(form)
    End Sub

    <Fact>
    Public Sub Start_ReadsSavedStateAndCorrectsTheRunEntry()
        ' Each saved value is the non-default choice, so each check below passes only if Load read
        ' it: "2" means looping mode and classic icons, and "hdmi" is the second endpoint of
        ' TwoEndpoints, not the default first one.
        Registry.SetValue(AppKey, "StreamMode", "2")
        Registry.SetValue(AppKey, "Icons", "2")
        Registry.SetValue(AppKey, "DeviceID", "hdmi")
        Registry.SetValue(LayersKey, Application.ExecutablePath, "~ RUNASADMIN")
        ' The Run value points elsewhere; starting the form must rewrite it to this executable's
        ' path rather than leave or delete it.
        Registry.SetValue(RunKey, "AVR Audio Guard", "C:\old\AVR Audio Guard.exe")

        form = StartForm(TwoEndpoints)

        Assert.True(form.modeLooping.Font.Bold)
        Assert.False(form.modeSingle.Font.Bold)
        Assert.True(form.ClassicIcons.Font.Bold)
        Assert.Same(form.Notify.Icon, Field(form, "GreenIcon"))
        Assert.Equal("hdmi", CType(Field(form, "mydev"), NAudio.CoreAudioApi.MMDevice).ID)
        ' The admin layer set above is seen at start, so the menu offers only the way back to
        ' running as the current user.
        Assert.True(form.RunAsUser.Available)
        Assert.False(form.RunAsAdmin.Available)
        Assert.Equal(Application.ExecutablePath, Registry.GetValue(RunKey, "AVR Audio Guard", Nothing))
        Assert.True(form.RemoveFromStartup_menu.Available)
        Assert.False(form.AddToStartup_menu.Available)
        Assert.True(form.AudioTimer.Enabled)
        Assert.False(form.Resume_menu.Available)
    End Sub

    ''' <summary>
    ''' Runs the exe as the start command does, in a HOME of its own whose Mono registry holds a
    ''' stale Run value, and reads the registry file the program writes back.
    ''' </summary>
    <Fact>
    Public Sub StartCommand_CorrectsTheRunEntryToTheStartupPathArgument()
        ' A new HOME for each run gives the child process a Mono registry of its own under
        ' .mono/registry, apart from the one this test process uses.
        Dim home As String = IO.Path.Combine(IO.Path.GetTempPath(), "avrag-" & Guid.NewGuid().ToString("N"))
        Dim runValues As String = IO.Path.Combine(home, ".mono/registry/CurrentUser/software/microsoft/windows/currentversion/run/values.xml")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(runValues))
        IO.File.WriteAllText(runValues, "<values><value name=""AVR Audio Guard"" type=""string"">C:\old\AVR Audio Guard.exe</value></values>")
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "AVR Audio Guard.exe")
        ' -p carries the path the Run value should end up holding; the loop below waits for
        ' exactly that value in the child's registry file.
        Dim start As New ProcessStartInfo("mono", """" & exe & """ -p=/opt/avr/AVR.exe -n=true") With {
            .UseShellExecute = False, .RedirectStandardError = True}
        start.EnvironmentVariables("HOME") = home
        ' MONO_IOMAP=all makes Mono resolve file paths without regard to case.
        start.EnvironmentVariables("MONO_IOMAP") = "all"
        start.EnvironmentVariables("AVRAG_ENDPOINTS") = TwoEndpoints
        Dim written As String = Nothing
        Using program As Process = Process.Start(start)
            ' stderr is drained asynchronously from the start, so a full pipe cannot stall the
            ' child while the loop polls the file.
            Dim errors As Threading.Tasks.Task(Of String) = program.StandardError.ReadToEndAsync()
            Dim deadline As Date = Date.Now.AddSeconds(20)
            ' written starts as Nothing, so the loop runs at least once; it reloads values.xml
            ' every 200 ms until the value matches, the child exits, or 20 seconds pass.
            While Date.Now < deadline AndAlso written <> "/opt/avr/AVR.exe" AndAlso Not program.HasExited
                Thread.Sleep(200)
                written = Xml.Linq.XDocument.Load(runValues).Root.Element("value").Value
            End While
            ' An exit before the loop ended fails the test with the child's stderr as the message;
            ' errors.Result is read only after exit or Kill, when the stream has ended and Result
            ' can return.
            Dim running As Boolean = Not program.HasExited
            If running Then program.Kill()
            Assert.True(running, errors.Result)
            Assert.Equal("/opt/avr/AVR.exe", written)
            Assert.DoesNotContain("Exception", errors.Result)
        End Using
        IO.Directory.Delete(home, True)
    End Sub

    <Fact>
    Public Sub Timer_PlaysOnTheEndpointAndWaitsWithoutOne()
        form = StartForm(TwoEndpoints)
        ' The text is polled rather than read at once; PumpUntil lets the form's timer tick on
        ' this thread for up to five seconds.
        PumpUntil(Function() form.Notify.Text = "Running")
        Assert.Equal("Running", form.Notify.Text)
        Assert.Same(form.Notify.Icon, Field(form, "GreenIcon"))
        Assert.Equal(NAudio.Wave.PlaybackState.Playing, form.wavplayer.PlaybackState)
        Dim before As Long = Position(form)
        Pump(300)
        Assert.True(Position(form) > before)
        ' Pausing the player behind the form's back leaves the position unmoved between ticks,
        ' which the tick takes for a stall: it stops this player and builds a new one.
        Dim stalled As NAudio.Wave.WasapiOut = form.wavplayer
        stalled.Pause()
        PumpUntil(Function() form.wavplayer IsNot stalled)
        Assert.Equal(NAudio.Wave.PlaybackState.Stopped, stalled.PlaybackState)
        CloseForm(form)

        ' An empty endpoint list means no device at all, so the form waits with the red icon and
        ' builds no player.
        form = StartForm("")
        PumpUntil(Function() form.Notify.Text = "Waiting")
        Assert.Equal("Waiting", form.Notify.Text)
        Assert.Same(form.Notify.Icon, Field(form, "RedIcon"))
        Assert.Null(form.wavplayer)
    End Sub

    <Fact>
    Public Sub LoopingMode_RewindsTheStreamAtItsEnd()
        Registry.SetValue(AppKey, "StreamMode", "2")
        form = StartForm(TwoEndpoints)
        Dim last As Long = 0, rewound As Boolean = False
        Dim clock As Stopwatch = Stopwatch.StartNew()
        ' Samples the position about every 50 ms for at most five seconds; a sample lower than the
        ' one before counts as the rewind.
        While clock.ElapsedMilliseconds < 5000 AndAlso Not rewound
            Pump(50)
            ' The position is read only once wavStream exists, since Position would fail on
            ' Nothing before a player is built.
            If Field(form, "wavStream") IsNot Nothing Then
                rewound = Position(form) < last
                last = Position(form)
            End If
        End While
        Assert.True(rewound)
        Assert.Equal("Running", form.Notify.Text)
    End Sub

    <Fact>
    Public Sub PauseResumeAndStop_FromTheTrayMenu()
        form = StartForm(TwoEndpoints)
        PumpUntil(Function() form.Notify.Text = "Running")
        ' A rebuilt player is first checked at about the position its predecessor had at its own
        ' first check; letting each player run on keeps the tick from taking that for a stall.
        Pump(1200)

        form.Pause_menu.PerformClick()
        Assert.Equal("Paused", form.Notify.Text)
        Assert.Same(form.Notify.Icon, Field(form, "BlueIcon"))
        Assert.False(form.Pause_menu.Available)
        Assert.True(form.Resume_menu.Available)
        Dim held As Long = Position(form)
        Pump(600)
        Assert.Equal(held, Position(form))

        form.Resume_menu.PerformClick()
        Assert.True(form.Pause_menu.Available)
        Assert.False(form.Resume_menu.Available)
        PumpUntil(Function() form.Notify.Text = "Running")
        Assert.Equal("Running", form.Notify.Text)
        Pump(1200)

        ' Stop goes further than Pause: the player is dropped and only Resume is offered.
        form.Stop_menu.PerformClick()
        Assert.Equal("Stopped", form.Notify.Text)
        Assert.Same(form.Notify.Icon, Field(form, "GreyIcon"))
        Assert.Null(form.wavplayer)
        Assert.False(form.Stop_menu.Available)
        Assert.True(form.Resume_menu.Available)
        ' 700 ms of pumped ticks must not restart playback; a stopped form waits for Resume.
        Pump(700)
        Assert.Equal("Stopped", form.Notify.Text)

        form.Resume_menu.PerformClick()
        Assert.True(form.Stop_menu.Available)
        PumpUntil(Function() form.Notify.Text = "Running")
        Assert.Equal("Running", form.Notify.Text)
        CloseForm(form)

        ' Pause and Stop also work from Waiting, when no device exists and no player was built.
        form = StartForm("")
        PumpUntil(Function() form.Notify.Text = "Waiting")
        form.Pause_menu.PerformClick()
        Assert.Equal("Paused", form.Notify.Text)
        form.Stop_menu.PerformClick()
        Assert.Equal("Stopped", form.Notify.Text)
    End Sub

    <Fact>
    Public Sub AddAndRemoveFromStartup_WriteTheRunValue()
        form = StartForm(TwoEndpoints)
        Assert.True(form.AddToStartup_menu.Available)
        Assert.Null(Registry.GetValue(RunKey, "AVR Audio Guard", Nothing))

        form.AddToStartup_menu.PerformClick()
        Assert.Equal(Application.ExecutablePath, Registry.GetValue(RunKey, "AVR Audio Guard", Nothing))
        Assert.False(form.AddToStartup_menu.Available)
        Assert.True(form.RemoveFromStartup_menu.Available)

        form.RemoveFromStartup_menu.PerformClick()
        Assert.Null(Registry.GetValue(RunKey, "AVR Audio Guard", Nothing))
        Assert.True(form.AddToStartup_menu.Available)
        Assert.False(form.RemoveFromStartup_menu.Available)
    End Sub

    <Fact>
    Public Sub ChooseOutputDevice_ListsEndpointsAndRebuildsThePlayerOnTheChosenOne()
        Registry.SetValue(AppKey, "DeviceID", "hdmi")
        form = StartForm(TwoEndpoints)
        PumpUntil(Function() form.Notify.Text = "Running")

        ' Entering twice must still give three items, the default entry plus one per endpoint, so
        ' the list is rebuilt on each entry rather than appended to.
        Invoke(form.output_menu, GetType(ToolStripItem), "OnMouseEnter", EventArgs.Empty)
        Invoke(form.output_menu, GetType(ToolStripItem), "OnMouseEnter", EventArgs.Empty)
        Dim items As ToolStripItemCollection = form.output_menu.DropDownItems
        Assert.Equal(3, items.Count)
        ' Each entry shows FriendlyName with DeviceFriendlyName in parentheses, the second and
        ' third fields of TwoEndpoints.
        Assert.Equal("Speakers (Realtek HD Audio)", items(1).Text)
        Assert.Equal("Digital Output (NVIDIA HDMI)", items(2).Text)
        Assert.False(items(1).Font.Bold)
        Assert.True(items(2).Font.Bold)
        Assert.False(form.DefDevice.Font.Bold)

        Dim old As NAudio.Wave.WasapiOut = form.wavplayer
        ' Choosing an endpoint saves its ID and at once stops and drops the old player; the new
        ' one is built on a later tick, on the chosen device.
        items(1).PerformClick()
        Assert.Equal("spk", Registry.GetValue(AppKey, "DeviceID", Nothing))
        Assert.Equal(NAudio.Wave.PlaybackState.Stopped, old.PlaybackState)
        Assert.Null(form.wavplayer)
        PumpUntil(Function() form.wavplayer IsNot Nothing)
        Assert.Equal("spk", CType(Field(form, "mydev"), NAudio.CoreAudioApi.MMDevice).ID)
        Assert.Equal(NAudio.Wave.PlaybackState.Playing, form.wavplayer.PlaybackState)

        form.DefDevice.PerformClick()
        Assert.Equal("default", Registry.GetValue(AppKey, "DeviceID", Nothing))
        Invoke(form.output_menu, GetType(ToolStripItem), "OnMouseEnter", EventArgs.Empty)
        Assert.True(form.DefDevice.Font.Bold)
        Assert.False(form.output_menu.DropDownItems(1).Font.Bold)
    End Sub

    <Fact>
    Public Sub SavedDevice_IsChosenOrFallsBackToTheDefault()
        ' An ID that no endpoint has falls back to the default endpoint, which the stub makes the
        ' first one, "spk".
        Registry.SetValue(AppKey, "DeviceID", "unplugged")
        form = StartForm(TwoEndpoints)
        Assert.Equal("spk", CType(Field(form, "mydev"), NAudio.CoreAudioApi.MMDevice).ID)
        CloseForm(form)

        Registry.SetValue(AppKey, "DeviceID", "default")
        ' With no endpoint mydev stays Nothing, yet choosing the default still saves "default".
        form = StartForm("")
        Assert.Null(Field(form, "mydev"))
        form.DefDevice.PerformClick()
        Assert.Equal("default", Registry.GetValue(AppKey, "DeviceID", Nothing))
    End Sub

    <Fact>
    Public Sub IsPaused_ReportsAPositionUnmovedSinceTheLastTick()
        form = StartForm(TwoEndpoints)
        ' Each call compares its argument with the position stored by the call before, then stores
        ' it: the form was never pumped, so 0 is stored first, and 0 reads as paused, 4096 as
        ' moving, and 4096 again as paused.
        Assert.True(CBool(Invoke(form, GetType(AVRAG), "IsPaused", 0L)))
        Assert.False(CBool(Invoke(form, GetType(AVRAG), "IsPaused", 4096L)))
        Assert.True(CBool(Invoke(form, GetType(AVRAG), "IsPaused", 4096L)))
    End Sub

    <Fact>
    Public Sub StreamModeAndIcons_AreSavedAndShownBold()
        form = StartForm(TwoEndpoints)
        Assert.True(form.modeSingle.Font.Bold)
        Assert.True(form.ModernIcons.Font.Bold)

        form.modeLooping.PerformClick()
        form.ClassicIcons.PerformClick()
        Assert.Equal("2", Registry.GetValue(AppKey, "StreamMode", Nothing))
        Assert.Equal("2", Registry.GetValue(AppKey, "Icons", Nothing))
        Assert.True(form.modeLooping.Font.Bold)
        Assert.False(form.modeSingle.Font.Bold)
        Assert.True(form.ClassicIcons.Font.Bold)
        Assert.False(form.ModernIcons.Font.Bold)
        Assert.Equal("looping", Field(form, "StreamMode"))

        form.modeSingle.PerformClick()
        form.ModernIcons.PerformClick()
        Assert.Equal("1", Registry.GetValue(AppKey, "StreamMode", Nothing))
        Assert.Equal("1", Registry.GetValue(AppKey, "Icons", Nothing))
        Assert.True(form.modeSingle.Font.Bold)
        Assert.True(form.ModernIcons.Font.Bold)
    End Sub

    <Fact>
    Public Sub ReinitializeDevice_ReachesSendMessageTimeout()
        form = StartForm(TwoEndpoints)
        ' Captures what native code writes to file descriptor 2; the menu item must send two calls
        ' that differ only in lParam, 2 then -1.
        Dim sent As String = NativeStderrOf(Sub() form.ReInit_menu.PerformClick())
        ' The trailing space keeps lParam=2 from also matching a longer value such as lParam=20.
        Assert.Contains("SendMessageTimeoutA hWnd=0xFFFF msg=0x112 wParam=0xF170 lParam=2 ", sent)
        Assert.Contains("SendMessageTimeoutA hWnd=0xFFFF msg=0x112 wParam=0xF170 lParam=-1 ", sent)

        ' A hotkey message with ID 9 handed straight to WndProc must send the same lParam=2 call
        ' as the menu.
        Dim hotkey As Message = Message.Create(form.Handle, AVRAG.WM_HOTKEY, New IntPtr(9), IntPtr.Zero)
        sent = NativeStderrOf(Sub() Invoke(form, GetType(AVRAG), "WndProc", hotkey))
        Assert.Contains("lParam=2 ", sent)
    End Sub

    <Fact>
    Public Sub RunAsAdministratorAndCurrentUser_SetTheCompatibilityLayer()
        form = StartForm(TwoEndpoints)
        Assert.True(form.RunAsAdmin.Available)

        form.RunAsAdmin.PerformClick()
        Assert.Equal("~ RUNASADMIN", Registry.GetValue(LayersKey, Application.ExecutablePath, Nothing))
        Assert.True(form.RunAsUser.Available)
        Assert.False(form.RunAsAdmin.Available)

        form.RunAsUser.PerformClick()
        Assert.Null(Registry.GetValue(LayersKey, Application.ExecutablePath, Nothing))
        Assert.True(form.RunAsAdmin.Available)
    End Sub

    <Fact>
    Public Sub About_ShowsTheInformationBox()
        form = StartForm(TwoEndpoints)
        Dim shown As String = Nothing
        ' The About box blocks PerformClick in its own message loop, which still ticks this
        ' WinForms timer; the timer finds the box by caption, records its controls' text and
        ' closes it so PerformClick can return.
        Dim closer As New System.Windows.Forms.Timer() With {.Interval = 200}
        AddHandler closer.Tick, Sub()
                                    For Each open As Form In Application.OpenForms
                                        If open.Text = "About AVR Audio Guard" Then
                                            shown = String.Join(" ", open.Controls.Cast(Of Control)().Select(Function(c) c.Text))
                                            open.Close()
                                            closer.Stop()
                                            Exit For
                                        End If
                                    Next
                                End Sub
        closer.Start()
        form.About_menu.PerformClick()
        Assert.NotNull(shown)
    End Sub
End Class
