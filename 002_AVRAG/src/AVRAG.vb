Imports NAudio
Imports NAudio.Wave
Imports NAudio.CoreAudioApi
Imports Microsoft.Win32

Public Class AVRAG


    ''' <summary>
    ''' These are untyped fields, so they are Object. The four icons hold the current icon set
    ''' chosen in the Load handler or the icon menu. OldFilePos keeps the stream position seen on
    ''' the previous timer tick, for IsPaused to compare against.
    ''' </summary>
    Private RedIcon, GreenIcon, BlueIcon, GreyIcon, OldFilePos

    Public Declare Function RegisterHotKey Lib "user32" ( _
       ByVal hwnd As IntPtr, _
       ByVal id As Integer, _
       ByVal fsModifiers As Integer, _
       ByVal vk As Integer _
    ) As Integer

    Public Declare Function UnregisterHotKey Lib "user32" ( _
       ByVal hwnd As IntPtr, _
       ByVal id As Integer _
    ) As Integer

    Private Declare Function SendMessageTimeout Lib "user32" Alias "SendMessageTimeoutA" ( _
       ByVal hWnd As IntPtr, _
       ByVal wMsg As Integer, _
       ByVal wParam As Integer, _
       ByVal lParam As Integer, _
       ByVal fuFlags As Integer, _
       ByVal uTimeout As Integer, _
       ByRef result As IntPtr _
    ) As IntPtr

    ''' <summary>
    ''' mydev is the render endpoint that new players open. lodevs is the list of active render
    ''' endpoints, filled again each time the device menu is used. defdev is the enumerator that
    ''' both are taken from.
    ''' </summary>
    Private mydev As MMDevice
    Private lodevs As MMDeviceCollection
    Private defdev As MMDeviceEnumerator

    Private StartupPath As String = Nothing

    ''' <summary>
    ''' There is at most one player at a time, and wavStream is its input. A Nothing player is the
    ''' signal for the timer to build a fresh one. StreamMode is "single" or "looping".
    ''' </summary>
    Public wavplayer As WasapiOut
    Private wavfile, wavfile2 As WaveStream
    Private wavStream, wavstream2 As WaveChannel32
    Private StreamMode As String = "single"

    ''' <summary>
    ''' Menu items built for the devices listed on the last hover over the output menu. They are
    ''' kept here so they can be removed before the list is rebuilt.
    ''' </summary>
    Private menuitem() As ToolStripMenuItem
    ''' <summary>
    ''' TIMEOUT serves as the SendMessageTimeout limit in milliseconds and as the poll interval
    ''' while waiting for the audio service to change state.
    ''' </summary>
    Private Const TIMEOUT As Integer = 1000
    Private Const SMTO_ABORTIFHUNG As Long = &H2
    Private Const HWND_BROADCAST As Long = &HFFFF&
    Private Const WM_SYSCOMMAND As Long = &H112
    Private Const SC_MONITORPOWER As Long = &HF170&
    Private Const MONITOR_ON As Long = -1
    Private Const MONITOR_OFF As Long = 2

    Public Const MOD_SHIFT As Integer = &H4
    Public Const MOD_CONTROL As Integer = &H2
    Public Const VK_KEY_I As Integer = &H49

    ''' <summary>
    ''' Both messages are broadcast to every top-level window. Because of SMTO_ABORTIFHUNG and the
    ''' 1000 ms timeout, a hung window cannot block either call for long. The "on" message is sent
    ''' right after the "off" message.
    ''' </summary>
    Private Sub MonReset()

        'Reinitializes the audio device by turning the monitor off then back on.
        SendMessageTimeout(HWND_BROADCAST, WM_SYSCOMMAND, SC_MONITORPOWER, MONITOR_OFF, SMTO_ABORTIFHUNG, TIMEOUT, IntPtr.Zero)
        SendMessageTimeout(HWND_BROADCAST, WM_SYSCOMMAND, SC_MONITORPOWER, MONITOR_ON, SMTO_ABORTIFHUNG, TIMEOUT, IntPtr.Zero)

    End Sub

    ''' <summary>
    ''' Runs once, as the form loads, and must finish before the timer starts, because the tick
    ''' relies on defdev, mydev, the icons and StreamMode being set here. A missing StreamMode value
    ''' defaults to "1", which is single mode. Only a stored 2 selects looping, and bold type marks
    ''' the active choice in the menu.
    ''' </summary>
    Private Sub Main(sender As Object, e As EventArgs) Handles MyBase.Load
        'Get the stream mode from the registry.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "StreamMode", "1") = 2 Then
            StreamMode = "looping"
            modeLooping.Font = New Drawing.Font(modeLooping.Font.FontFamily, modeLooping.Font.Size, FontStyle.Bold)
        Else
            modeSingle.Font = New Drawing.Font(modeSingle.Font.FontFamily, modeSingle.Font.Size, FontStyle.Bold)
        End If
        'Get the UAC privilege level from the registry.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", Application.ExecutablePath, "") = "~ RUNASADMIN" Then
            RunAsUser.Visible = True
            RunAsAdmin.Visible = False
        Else
            RunAsUser.Visible = False
            RunAsAdmin.Visible = True
        End If
        'Get the icon set from the registry.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "Icons", "1") = "1" Or My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "Icons", "1") = Nothing Then
            GreenIcon = My.Resources.modern_green
            RedIcon = My.Resources.modern_red
            BlueIcon = My.Resources.modern_blue
            GreyIcon = My.Resources.modern_grey
            ModernIcons.Font = New Drawing.Font(ModernIcons.Font.FontFamily, ModernIcons.Font.Size, FontStyle.Bold)
        ElseIf My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "Icons", "1") = "2" Then
            GreenIcon = My.Resources.classic_green
            RedIcon = My.Resources.classic_red
            BlueIcon = My.Resources.classic_blue
            GreyIcon = My.Resources.classic_grey
            ClassicIcons.Font = New Drawing.Font(ClassicIcons.Font.FontFamily, ClassicIcons.Font.Size, FontStyle.Bold)
        End If
        'Register the hotkey
        RegisterHotKey(Me.Handle, 9, MOD_SHIFT Or MOD_CONTROL, VK_KEY_I)

        'Get the audio device from the registry.
        Dim devicereg As Object = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "DeviceID", "default")
        defdev = New MMDeviceEnumerator
        lodevs = defdev.EnumerateAudioEndPoints(DataFlow.Render, DeviceState.Active)
        If lodevs.Count > 0 Then
            If devicereg = "default" Or devicereg = Nothing Then
                mydev = defdev.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)
            Else
                Try
                    mydev = defdev.GetDevice(devicereg)
                Catch
                    mydev = defdev.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)
                End Try
            End If
        End If


        Notify.Icon = GreenIcon

        ' Each argument is checked case-insensitively for each prefix, and Mid(param, 4) takes the
        ' text after the three-character prefix. For example, "-p=C:\App\a.exe" gives StartupPath
        ' "C:\App\a.exe", while "-u=true" shows the updated balloon for 5000 ms.
        For Each param As String In My.Application.CommandLineArgs
            If InStr(param, "-p=", CompareMethod.Text) <> 0 Then
                StartupPath = Mid(param, 4)
            End If
            If InStr(param, "-u=", CompareMethod.Text) <> 0 Then
                If Mid(param, 4) = "true" Then
                    Notify.BalloonTipText = "AVR Audio Guard has been updated to version " & Application.ProductVersion & "."
                    Notify.BalloonTipIcon = ToolTipIcon.Info
                    Notify.BalloonTipTitle = "Information"
                    Notify.ShowBalloonTip(5000)
                End If
            End If
            If InStr(param, "-r=", CompareMethod.Text) <> 0 Then
                If Mid(param, 4) = "true" Then
                    Notify.BalloonTipText = "AVR Audio Guard has been rolled back to version " & Application.ProductVersion & "."
                    Notify.BalloonTipIcon = ToolTipIcon.Info
                    Notify.BalloonTipTitle = "Information"
                    Notify.ShowBalloonTip(5000)
                End If
            End If
            If InStr(param, "-n=", CompareMethod.Text) <> 0 Then
                If Mid(param, 4) = "true" Then
                    Notify.BalloonTipText = "AVR Audio Guard version " & Application.ProductVersion & " has been installed successfully."
                    Notify.BalloonTipIcon = ToolTipIcon.Info
                    Notify.BalloonTipTitle = "Information"
                    Notify.ShowBalloonTip(5000)
                End If
            End If
        Next

        ' With no -p argument, the Run entry points to this executable.
        If StartupPath Is Nothing Then StartupPath = Application.ExecutablePath
        Me.Visible = False

        ' If a Run entry exists but names a different path than StartupPath, it is rewritten. The
        ' menu then offers only the action that fits the current state.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "AVR Audio Guard", Nothing) Is Nothing Then
            'list entry does not exist, so add it
            AddToStartup_menu.Visible = True
            RemoveFromStartup_menu.Visible = False
        Else
            If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "AVR Audio Guard", "thisiswrong") <> StartupPath Then
                'list entry exists, but wrong file is listed so correct it.
                My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "AVR Audio Guard", StartupPath)
            End If
            AddToStartup_menu.Visible = False
            RemoveFromStartup_menu.Visible = True
        End If

        ' The timer is enabled last, so its first tick sees the fully loaded settings.
        AudioTimer.Enabled = True
        Resume_menu.Visible = False

    End Sub

    ''' <summary>
    ''' Returns True when the position has not changed since the last call, which the tick treats as
    ''' a stalled player. Otherwise it stores the new position. In looping mode it rewinds the
    ''' stream to 0 once the stream reaches its end, so playback keeps going instead of ending.
    ''' </summary>
    Private Function IsPaused(ByVal position As Long) As Boolean

        If OldFilePos = position Then Return True
        OldFilePos = position

        If StreamMode = "looping" Then
            If wavStream.Position >= wavStream.Length Then
                wavStream.Position = 0
            End If
        End If

        Return False

    End Function

    ''' <summary>
    ''' Works as a small state machine. If there is no player, one is built and the tick ends. If
    ''' there is a player that is playing and advancing, the tray shows Running. Any other player is
    ''' disposed and set to Nothing, so the following tick rebuilds it. In single mode, a stream
    ''' that reaches its end is handled the same way.
    ''' </summary>
    Private Sub AudioTimer_Tick(sender As Object, e As EventArgs) Handles AudioTimer.Tick

        Try

            If wavplayer Is Nothing Then

                'There is no player instance, so create one. The readers of the previous one are closed first.
                If wavStream IsNot Nothing Then wavStream.Dispose()
                ' The file silentstream.wav next to the executable takes precedence over the
                ' embedded resource, so the played audio can be replaced without rebuilding.
                If My.Computer.FileSystem.FileExists(Application.StartupPath & "\silentstream.wav") Then
                    'We use an external file if it exists
                    wavfile = New WaveFileReader(Application.StartupPath & "\silentstream.wav")
                Else
                    'Use the wave file embedded in the program if the external file does not exist
                    wavfile = New WaveFileReader(My.Resources.silence)
                End If

                wavStream = New WaveChannel32(wavfile)

                If mydev Is Nothing Then
                    mydev = defdev.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)
                End If

                ' The player opens in shared mode with event-driven callbacks and a latency
                ' argument of 0 on the chosen device. Play starts it, and the tick ends so that
                ' the state checks wait for the next tick.
                wavplayer = New WasapiOut(mydev, AudioClientShareMode.Shared, True, 0)
                wavplayer.Init(wavStream)
                wavplayer.Play()
                Exit Sub

            End If

        Catch ex As Exception

            'Device is not available
            Notify.Icon = RedIcon
            Notify.Text = "Waiting"

        End Try

        Try

            ' Playing alone is not enough, because the position must also have moved since the
            ' previous tick. Note that IsPaused updates OldFilePos as a side effect.
            If wavplayer.PlaybackState = NAudio.Wave.PlaybackState.Playing And Not IsPaused(wavStream.Position) Then

                Notify.Icon = GreenIcon
                Notify.Text = "Running"
                Exit Sub

            Else

                wavplayer.Dispose()
                wavplayer = Nothing
                Exit Sub

            End If

        Catch ex As Exception

        End Try

        Try
            ' A paused player is restarted and shown as running.
            If wavplayer.PlaybackState = NAudio.Wave.PlaybackState.Paused Then
                wavplayer.Play()
                With Notify
                    .Icon = GreenIcon
                    .Text = "Running"
                End With
            End If
        Catch ex As Exception

        End Try

        Try

            ' A stopped player is dropped so that the next tick creates a new one, and the tray
            ' shows Waiting meanwhile.
            If wavplayer.PlaybackState = NAudio.Wave.PlaybackState.Stopped Then
                wavplayer = Nothing
                Notify.Icon = RedIcon
                Notify.Text = "Waiting"
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' The tray icon is hidden before End, because End skips normal shutdown and the icon could
    ''' otherwise stay in the tray. The hotkey id 9 matches the id registered in the Load handler.
    ''' </summary>
    Private Sub Exit_menu_Click(sender As Object, e As EventArgs) Handles Exit_menu.Click

        Notify.Visible = False
        UnregisterHotKey(Me.Handle, 9)
        End

    End Sub

    Private Sub AddToStartup_menu_Click(sender As Object, e As EventArgs) Handles AddToStartup_menu.Click

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "AVR Audio Guard", StartupPath)
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "AVR Audio Guard", Nothing) Is Nothing Then
            'no regsitry entry found should not happen, unless registry data is being blocked or user does not have permissions.
            AddToStartup_menu.Visible = True
            RemoveFromStartup_menu.Visible = False
        Else
            'registry entry successfully added.
            AddToStartup_menu.Visible = False
            RemoveFromStartup_menu.Visible = True
        End If

    End Sub

    Private Sub RemoveFromStartup_menu_Click(sender As Object, e As EventArgs) Handles RemoveFromStartup_menu.Click

        Dim regKeyUser As RegistryKey
        regKeyUser = My.Computer.Registry.CurrentUser
        Dim regKeyRun As RegistryKey
        regKeyRun = regKeyUser.OpenSubKey("SOFTWARE\Microsoft\Windows\CurrentVersion\Run", True)
        regKeyRun.DeleteValue("AVR Audio Guard")
        regKeyRun.Close()
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run", "AVR Audio Guard", Nothing) Is Nothing Then
            'no registry entry found, so registry entry successfully removed.
            AddToStartup_menu.Visible = True
            RemoveFromStartup_menu.Visible = False
        Else
            'registry entry still exists for some reason, should not happen, unless registry data is being blocked or user does not have permissions.
            AddToStartup_menu.Visible = False
            RemoveFromStartup_menu.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' A right click already opens the context menu. For a left click, the NotifyIcon's non-public
    ''' ShowContextMenu method is called through reflection to get the same behaviour.
    ''' </summary>
    Private Sub Notify_MouseDown(sender As Object, e As MouseEventArgs) Handles Notify.MouseDown

        If (e.Button = Windows.Forms.MouseButtons.Left) Then
            Dim mi As Reflection.MethodInfo
            mi = GetType(NotifyIcon).GetMethod("ShowContextMenu", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
            mi.Invoke(Notify, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' The timer is disabled first, so no tick sees the paused player, treats it as not playing and
    ''' rebuilds it.
    ''' </summary>
    Private Sub Pause_menu_Click(sender As Object, e As EventArgs) Handles Pause_menu.Click

        AudioTimer.Enabled = False
        If wavplayer IsNot Nothing Then wavplayer.Pause()
        Notify.Icon = BlueIcon
        Notify.Text = "Paused"
        Pause_menu.Visible = False
        Resume_menu.Visible = True

    End Sub

    ''' <summary>
    ''' Resume only turns the timer back on. A paused player is not in the Playing state, so the
    ''' first tick disposes it and the tick after that builds a new one. After a stop, the player is
    ''' already Nothing and is rebuilt at once.
    ''' </summary>
    Private Sub Resume_menu_Click(sender As Object, e As EventArgs) Handles Resume_menu.Click

        AudioTimer.Enabled = True
        Pause_menu.Visible = True
        Stop_menu.Visible = True
        Resume_menu.Visible = False

    End Sub

    Private Sub About_menu_Click(sender As Object, e As EventArgs) Handles About_menu.Click

        ' Chr(13) breaks the lines of the message box text.
        Dim Aboutmsg As String = "AVR Audio Guard" & Chr(13)
        Aboutmsg = Aboutmsg & "Version " & Application.ProductVersion & " - " & ChrW(169) & "2011-2012 Bradatro Brinefen" & Chr(13) & Chr(13)
        Aboutmsg = Aboutmsg & "Available at http://www.example-apps.example" & Chr(13) & Chr(13)
        Aboutmsg = Aboutmsg & "Written in Visual Studio 2012 Express, with functions from the NAudio library by Mark Heath - http://naudio.codeplex.com" & Chr(13) & Chr(13)
        Aboutmsg = Aboutmsg & "The software is freely distributable in its original form, but cannot be modified, sold, or passed off as your own work, and may only be used "
        Aboutmsg = Aboutmsg & "commercially or as part of a commercial product with the express permission of the creator." & Chr(13) & Chr(13)
        Aboutmsg = Aboutmsg & "The software is provided AS-IS without express or implied warranty of any kind."

        MsgBox(Aboutmsg, MsgBoxStyle.Information, "About AVR Audio Guard")

    End Sub

    ''' <summary>
    ''' Both the player and its input stream are released, and the timer is disabled, so nothing is
    ''' rebuilt until Resume.
    ''' </summary>
    Private Sub Stop_menu_Click(sender As Object, e As EventArgs) Handles Stop_menu.Click

        AudioTimer.Enabled = False
        If wavplayer IsNot Nothing Then
            wavplayer.Stop()
            wavplayer.Dispose()
            wavStream.Dispose()
        End If
        Notify.Icon = GreyIcon
        Notify.Text = "Stopped"
        wavplayer = Nothing
        Pause_menu.Visible = False
        Stop_menu.Visible = False
        Resume_menu.Visible = True

    End Sub

    ''' <summary>
    ''' Opens the address in the default browser through the shell.
    ''' </summary>
    Private Sub UserGuide_menu_Click(sender As Object, e As EventArgs) Handles UserGuide_menu.Click

        Process.Start("http://www.example-apps.example/avr-audio-guard-guide")

    End Sub

    Private Sub ReInit_menu_Click(sender As Object, e As EventArgs) Handles ReInit_menu.Click

        MonReset()

    End Sub

    ''' <summary>
    ''' The Windows message code sent to the form's window when a registered hotkey is pressed.
    ''' </summary>
    Public Const WM_HOTKEY As Integer = &H312 ' from winuser.h

    ''' <summary>
    ''' Only one hotkey is registered, so any WM_HOTKEY message triggers the monitor cycle. The base
    ''' call keeps normal message handling for this and all other messages.
    ''' </summary>
    Protected Overrides Sub WndProc(ByRef m As Message)

        'Catch the Ctrl+Shift+I hotkey combination and send it to MonReset, then let any other message be handled by the default.
        If m.Msg = WM_HOTKEY Then MonReset()
        MyBase.WndProc(m)

    End Sub

    Private Sub Donate_menu_Click(sender As Object, e As EventArgs) Handles Donate_menu.Click

        Process.Start("https://www.paypal.com/cgi-bin/webscr?cmd=_s-xclick&hosted_button_id=YOUR_BUTTON_ID")

    End Sub

    Private Sub website_menu_Click(sender As Object, e As EventArgs) Handles website_menu.Click

        Process.Start("http://www.example-apps.example")

    End Sub

    ''' <summary>
    ''' The saved value "1" is what the Load handler reads back as single mode.
    ''' </summary>
    Private Sub modeSingle_Click(sender As Object, e As EventArgs) Handles modeSingle.Click

        StreamMode = "single"
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "StreamMode", "1")
        modeLooping.Font = New Drawing.Font(modeLooping.Font.FontFamily, modeLooping.Font.Size, FontStyle.Regular)
        modeSingle.Font = New Drawing.Font(modeSingle.Font.FontFamily, modeSingle.Font.Size, FontStyle.Bold)

    End Sub

    ''' <summary>
    ''' The saved value "2" is what the Load handler compares against to choose looping mode.
    ''' </summary>
    Private Sub modeLooping_Click(sender As Object, e As EventArgs) Handles modeLooping.Click

        StreamMode = "looping"
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "StreamMode", "2")
        modeLooping.Font = New Drawing.Font(modeLooping.Font.FontFamily, modeLooping.Font.Size, FontStyle.Bold)
        modeSingle.Font = New Drawing.Font(modeSingle.Font.FontFamily, modeSingle.Font.Size, FontStyle.Regular)

    End Sub

    ''' <summary>
    ''' Runs on every hover, so devices that were plugged in or removed since the last hover show
    ''' up. The previous items are removed, and one item is built per active render endpoint. Each
    ''' item's Tag holds the endpoint ID, and the item matching the saved DeviceID is shown in bold.
    ''' </summary>
    Private Sub output_menu_MouseEnter(sender As Object, e As EventArgs) Handles output_menu.MouseEnter

        defdev = New MMDeviceEnumerator
        lodevs = defdev.EnumerateAudioEndPoints(DataFlow.Render, DeviceState.Active)

        If Not menuitem Is Nothing Then
            For index As Integer = 0 To menuitem.Count - 1
                output_menu.DropDownItems.Remove(menuitem(index))
            Next
        End If

        ReDim menuitem(lodevs.Count)

        For index2 As Integer = 1 To menuitem.Count - 1
            output_menu.DropDownItems.Remove(menuitem(index2))
        Next

        For index As Integer = 0 To lodevs.Count - 1

            menuitem(index) = New ToolStripMenuItem()
            menuitem(index).Text = lodevs(index).FriendlyName & " (" & lodevs(index).DeviceFriendlyName & ")"
            menuitem(index).Tag = (lodevs(index).ID)
            If menuitem(index).Tag = My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "DeviceID", "default") Then
                menuitem(index).Font = New Drawing.Font(menuitem(index).Font.FontFamily, menuitem(index).Font.Size, FontStyle.Bold)
            End If
            output_menu.DropDownItems.Add(menuitem(index))
            AddHandler menuitem(index).Click, AddressOf menuitem_click

        Next

        ' The default-device entry is bold when no specific device is saved, meaning the value is
        ' "default" or missing.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "DeviceID", "default") = "default" Or My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "DeviceID", "default") = Nothing Then
            DefDevice.Font = New Drawing.Font(DefDevice.Font.FontFamily, DefDevice.Font.Size, FontStyle.Bold)
        Else
            DefDevice.Font = New Drawing.Font(DefDevice.Font.FontFamily, DefDevice.Font.Size, FontStyle.Regular)
        End If

    End Sub

    ''' <summary>
    ''' Shared Click handler for the device items; sender.tag is resolved at run time and holds the
    ''' endpoint ID. The ID is saved, and the player is dropped so the next tick opens the new
    ''' device. The old input stream is disposed by that tick before it builds the new one.
    ''' </summary>
    Private Sub menuitem_click(sender As Object, e As EventArgs)

        defdev = New MMDeviceEnumerator
        lodevs = defdev.EnumerateAudioEndPoints(DataFlow.Render, DeviceState.Active)
        mydev = defdev.GetDevice(sender.tag)
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "DeviceID", sender.tag)
        If wavplayer IsNot Nothing Then wavplayer.Dispose()
        wavplayer = Nothing

    End Sub

    ''' <summary>
    ''' Does nothing when no active render endpoint exists. Otherwise it saves "default" and drops
    ''' the player, so the next tick uses the current default endpoint.
    ''' </summary>
    Private Sub DefDevice_Click(sender As Object, e As EventArgs) Handles DefDevice.Click

        defdev = New MMDeviceEnumerator
        lodevs = defdev.EnumerateAudioEndPoints(DataFlow.Render, DeviceState.Active)

        If lodevs.Count > 0 Then
            mydev = defdev.GetDefaultAudioEndpoint(DataFlow.Render, Role.Multimedia)
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "DeviceID", "default")
            If wavplayer IsNot Nothing Then wavplayer.Dispose()
            wavplayer = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Runs on the UI thread and blocks it while waiting. Each wait loop checks the service state
    ''' up to six times and sleeps TIMEOUT between checks, which gives at most five 1000 ms sleeps.
    ''' A 3000 ms pause separates the stop from the start. The start is attempted only if the
    ''' service then reports Stopped.
    ''' </summary>
    Private Sub RestartService_menu_Click(sender As Object, e As EventArgs) Handles RestartService_menu.Click

        Dim ServObj1 As New ServiceProcess.ServiceController
        ServObj1.ServiceName = "Audiosrv"
        If ServObj1.Status = ServiceProcess.ServiceControllerStatus.Running Then
            Try
                ServObj1.Stop()
                Notify.Icon = RedIcon
                Notify.Text = "Waiting"
            Catch ex As Exception
                MsgBox("Could not stop the Windows Audio Service: " + ex.InnerException.Message, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try
            For intloop As Integer = 0 To 5
                ServObj1.Refresh()
                If ServObj1.Status = ServiceProcess.ServiceControllerStatus.Stopped Or intloop = 5 Then
                    Exit For
                Else
                    System.Threading.Thread.Sleep(TIMEOUT)
                End If
            Next
        End If
        ServObj1.Close()
        ServObj1.Dispose()
        ServObj1 = Nothing

        System.Threading.Thread.Sleep(3000)

        ' A new controller is created, so its Status reflects the service state after the pause.
        Dim ServObj2 As New ServiceProcess.ServiceController
        ServObj2.ServiceName = "Audiosrv"
        If ServObj2.Status = ServiceProcess.ServiceControllerStatus.Stopped Then
            Try
                ServObj2.Start()
            Catch ex As Exception
                MsgBox("Could not start the Windows Audio Service: " + ex.InnerException.Message, MsgBoxStyle.Critical, "Error")
                Exit Sub
            End Try
            For intloop As Integer = 0 To 5
                ServObj2.Refresh()
                If ServObj2.Status = ServiceProcess.ServiceControllerStatus.Running Or intloop = 5 Then
                    Exit For
                Else
                    System.Threading.Thread.Sleep(TIMEOUT)
                End If
            Next
            ServObj2.Close()
            ServObj2.Dispose()
            ServObj2 = Nothing
        End If

    End Sub

    ''' <summary>
    ''' Windows reads this per-user compatibility value, keyed by the executable path, when the
    ''' program is launched. So the elevation request applies from the next launch, not to the
    ''' running process.
    ''' </summary>
    Private Sub RunAsAdmin_Click(sender As Object, e As EventArgs) Handles RunAsAdmin.Click

        If Not My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", Application.ExecutablePath, "") = "~ RUNASADMIN" Then
            My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", Application.ExecutablePath, "~ RUNASADMIN")
            RunAsUser.Visible = True
            RunAsAdmin.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Deletes the compatibility value, so later launches no longer request elevation.
    ''' </summary>
    Private Sub RunAsUser_Click(sender As Object, e As EventArgs) Handles RunAsUser.Click
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", Application.ExecutablePath, "") = "~ RUNASADMIN" Then
            Dim regKeyUser As RegistryKey
            regKeyUser = My.Computer.Registry.CurrentUser
            Dim regKeyRun As RegistryKey
            regKeyRun = regKeyUser.OpenSubKey("Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", True)
            regKeyRun.DeleteValue(Application.ExecutablePath)
            regKeyRun.Close()
            RunAsUser.Visible = False
            RunAsAdmin.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Saves "2" for the next launch. The tray icon switches to the new set the next time code
    ''' assigns Notify.Icon, which the timer does on each tick while running.
    ''' </summary>
    Private Sub ClassicIcons_Click(sender As Object, e As EventArgs) Handles ClassicIcons.Click
        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "Icons", "2")
        GreenIcon = My.Resources.classic_green
        RedIcon = My.Resources.classic_red
        BlueIcon = My.Resources.classic_blue
        GreyIcon = My.Resources.classic_grey
        ModernIcons.Font = New Drawing.Font(ModernIcons.Font.FontFamily, ModernIcons.Font.Size, FontStyle.Regular)
        ClassicIcons.Font = New Drawing.Font(ClassicIcons.Font.FontFamily, ClassicIcons.Font.Size, FontStyle.Bold)


    End Sub

    ''' <summary>
    ''' Saves "1", the same value the Load handler treats as the modern set. As with the classic
    ''' set, the tray icon changes on its next assignment.
    ''' </summary>
    Private Sub ModernIcons_Click(sender As Object, e As EventArgs) Handles ModernIcons.Click

        My.Computer.Registry.SetValue("HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard", "Icons", "1")
        GreenIcon = My.Resources.modern_green
        RedIcon = My.Resources.modern_red
        BlueIcon = My.Resources.modern_blue
        GreyIcon = My.Resources.modern_grey
        ClassicIcons.Font = New Drawing.Font(ClassicIcons.Font.FontFamily, ClassicIcons.Font.Size, FontStyle.Regular)
        ModernIcons.Font = New Drawing.Font(ModernIcons.Font.FontFamily, ModernIcons.Font.Size, FontStyle.Bold)

    End Sub

End Class
