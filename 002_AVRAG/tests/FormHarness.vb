Imports System.Reflection
Imports System.Runtime.InteropServices
Imports System.Threading
Imports Microsoft.Win32

''' <summary>
''' Builds the AVRAG form as the program does (constructed, then shown so that Load runs), with the
''' stand-in endpoints of AVRAG_ENDPOINTS, and pumps its messages so the real timer ticks. The
''' registry is Mono's, under the HOME that test.runsettings points at the test output folder.
''' </summary>
Module FormHarness
    Public Const AppKey As String = "HKEY_CURRENT_USER\Software\Bradatro's Apps\AVR Audio Guard"
    Public Const RunKey As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows\CurrentVersion\Run"
    Public Const LayersKey As String = "HKEY_CURRENT_USER\Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers"
    ''' <summary>
    ''' Two endpoints in the stub's ID|FriendlyName|DeviceFriendlyName form; "spk" comes first and
    ''' so is the stub's default, "hdmi" second.
    ''' </summary>
    Public Const TwoEndpoints As String = "spk|Speakers|Realtek HD Audio;hdmi|Digital Output|NVIDIA HDMI"

    ''' <summary>
    ''' Removes the program's key tree, its Run value and this executable's layer value, so each
    ''' test starts as a first run; the False arguments let missing keys and values pass without
    ''' error.
    ''' </summary>
    Public Sub ResetRegistry()
        Registry.CurrentUser.DeleteSubKeyTree("Software\Bradatro's Apps", False)
        DeleteValue("Software\Microsoft\Windows\CurrentVersion\Run", "AVR Audio Guard")
        DeleteValue("Software\Microsoft\Windows NT\CurrentVersion\AppCompatFlags\Layers", Application.ExecutablePath)
    End Sub

    Private Sub DeleteValue(key As String, name As String)
        Using k As RegistryKey = Registry.CurrentUser.OpenSubKey(key, True)
            If k IsNot Nothing Then k.DeleteValue(name, False)
        End Using
    End Sub

    ''' <summary>
    ''' The variable is set before construction because the stub enumerator reads it on every call;
    ''' Show raises Load, which reads the registry the test prepared.
    ''' </summary>
    Public Function StartForm(endpoints As String) As AVRAG
        Environment.SetEnvironmentVariable("AVRAG_ENDPOINTS", endpoints)
        Dim form As New AVRAG()
        form.Show()
        Return form
    End Function

    ''' <summary>
    ''' Stops the timer and the player's reader thread before disposing the form, and hides the tray
    ''' icon so it leaves the tray.
    ''' </summary>
    Public Sub CloseForm(form As AVRAG)
        form.AudioTimer.Enabled = False
        If form.wavplayer IsNot Nothing Then form.wavplayer.Dispose()
        form.Notify.Visible = False
        form.Dispose()
    End Sub

    ''' <summary>
    ''' No message loop runs in the tests, so DoEvents is what lets the form's WinForms timer tick
    ''' on this thread; the sleep keeps the loop from spinning.
    ''' </summary>
    Public Sub Pump(milliseconds As Integer)
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While clock.ElapsedMilliseconds < milliseconds
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>Pumps until the condition holds, for at most five seconds.</summary>
    Public Sub PumpUntil(condition As Func(Of Boolean))
        ' Gives up silently after five seconds; each caller asserts the condition itself
        ' afterwards.
        Dim clock As Stopwatch = Stopwatch.StartNew()
        While clock.ElapsedMilliseconds < 5000 AndAlso Not condition()
            Pump(50)
        End While
    End Sub

    Public Function Field(form As AVRAG, name As String) As Object
        Return GetType(AVRAG).GetField(name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(form)
    End Function

    Public Function Invoke(target As Object, type As Type, name As String, ParamArray args() As Object) As Object
        ' Finds only non-public instance methods; a public or unknown name gives Nothing and the
        ' call then fails.
        Return type.GetMethod(name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(target, args)
    End Function

    Public Function Position(form As AVRAG) As Long
        ' The byte position of the stream the stub player reads in real time.
        Return CType(Field(form, "wavStream"), NAudio.Wave.WaveStream).Position
    End Function

    <DllImport("libc")> Private Function dup(fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function dup2(oldfd As Integer, newfd As Integer) As Integer
    End Function
    <DllImport("libc", EntryPoint:="open")> Private Function openfile(path As String, flags As Integer, mode As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function close(fd As Integer) As Integer
    End Function

    ''' <summary>Runs an action and returns what native code wrote to file descriptor 2 meanwhile.</summary>
    Public Function NativeStderrOf(action As Action) As String
        Dim path As String = IO.Path.GetTempFileName()
        ' Descriptor 2 is saved with dup and pointed at a new temp file, so native writes during
        ' the action land in the file; Finally restores the original even if the action throws,
        ' and the file is read only after it is closed.
        Dim saved As Integer = dup(2)
        Dim file As Integer = openfile(path, &H241, &H1A4)
        dup2(file, 2)
        Try
            action()
        Finally
            dup2(saved, 2)
            close(file)
            close(saved)
        End Try
        Return IO.File.ReadAllText(path)
    End Function
End Module
