<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Runs the program as it runs for its user: its forms live on one thread with a message loop,
''' its files are written to the current folder, and it reaches the stand-in phone on this
''' machine. Message boxes are closed as they appear, and their captions kept in Said.
''' </summary>
Friend Module Program

    Public ReadOnly Port As Integer = 18000 + Process.GetCurrentProcess().Id Mod 1000
    Public ReadOnly Said As New List(Of String)
    Public Answer As Object
    Private host As Control
    Private phoneScreen As String
    Private started As Boolean

    ''' <summary>
    ''' Runs the call on the program's thread and hands back what it returns.
    ''' </summary>
    Public Function OnUI(Of T)(ByVal f As Func(Of T)) As T
        If host Is Nothing Then
            ' With no sound card the wav player hangs, unless ALSA plays to the stand-in null device.
            Environment.SetEnvironmentVariable("ALSA_CONFIG_PATH", Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "asound.conf"))
            Dim ready As New Threading.ManualResetEvent(False)
            Dim ui As New Threading.Thread(
                Sub()
                    host = New Control()
                    Dim h As IntPtr = host.Handle
                    Dim closer As New Timer With {.Interval = 100, .Enabled = True}
                    AddHandler closer.Tick, Sub() CloseMessages()
                    ready.Set()
                    Application.Run()
                End Sub)
            ui.IsBackground = True
            ui.SetApartmentState(Threading.ApartmentState.STA)
            ui.Start()
            ready.WaitOne()
        End If
        Return CType(host.Invoke(f), T)
    End Function

    Public Sub OnUI(ByVal a As Action)
        OnUI(Function() As Object
                 a()
                 Return Nothing
             End Function)
    End Sub

    Private Sub CloseMessages()
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList()
            If f.GetType().Name = "MessageBoxForm" Then
                Said.Add(f.Text)
                f.Close()
            ElseIf f.GetType().Name = "DialogForm" Then
                ' A colour or folder dialog: the user picks Answer and presses OK, or Cancel if there is none.
                Dim owner As Object = f.GetType().GetField("owner", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(f)
                If TypeOf owner Is ColorDialog Then CType(owner, ColorDialog).Color = CType(Answer, Color) Else CType(owner, FolderBrowserDialog).SelectedPath = CStr(Answer)
                f.DialogResult = If(Answer Is Nothing, DialogResult.Cancel, DialogResult.OK)
            End If
        Next
    End Sub

    Public ReadOnly Property Forms As BigDisplay.My.MyProject.MyForms
        Get
            Return BigDisplay.My.MyProject.Forms
        End Get
    End Property

    ''' <summary>
    ''' Makes the phone show this screen: the stand-in reads the file on each request.
    ''' </summary>
    Public Sub Phone(ByVal screen As String)
        File.WriteAllText(phoneScreen, screen)
    End Sub

    Public Function Screen(ByVal name As String) As String
        Return File.ReadAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "screens", name))
    End Function

    ''' <summary>
    ''' The phone shows this screen and is polled.
    ''' </summary>
    Public Sub Show(ByVal screen As String)
        Phone(screen)
        Poll()
    End Sub

    ''' <summary>
    ''' Starts the program in a new empty folder (or the last one) with this iPDKonf.txt: the first
    ''' time through BigDisp's Load, later through KonfigLoad, as "Exit (Esc)" loads the file again.
    ''' The phone shows a screen of its own, polled once, since the first screen after a start
    ''' is lost under Mono (user32's GetAsyncKeyState is missing).
    ''' </summary>
    Public Sub Start(ByVal konf As String, Optional ByVal sameFolder As Boolean = False)
        If phoneScreen Is Nothing Then
            phoneScreen = Path.GetTempFileName()
            Dim stub As New Threading.Thread(Sub() PhoneStub.PhoneStub.Serve(Port, phoneScreen, "admin", "secret"))
            stub.IsBackground = True
            stub.Start()
        End If
        Phone(Screen("idle.xml").Replace("<forms", "<!-- " & Now.Ticks & " --><forms"))
        If Not sameFolder Then
            Environment.CurrentDirectory = Directory.CreateDirectory(Path.Combine(Path.GetTempPath(), Path.GetRandomFileName())).FullName
        End If
        File.WriteAllText("iPDKonf.txt", konf.Replace("PHONE", "127.0.0.1:" & Port))
        OnUI(Sub()
                 If started Then
                     Forms.BigDisp.KonfigLoad()
                 Else
                     started = True
                     Forms.BigDisp.Show()
                 End If
             End Sub)
        Poll()
    End Sub

    ''' <summary>
    ''' One poll of the phone, as Timer1 makes it; tried again while Timer1's own tick is running,
    ''' since that tick lets this call in through DoEvents and the call then returns at once.
    ''' </summary>
    Public Sub Poll()
        Do Until OnUI(Function()
                          If BigDisplay.BigDisp.TimerRekur Then Return False
                          Forms.BigDisp.Timer1_Tick(Nothing, EventArgs.Empty)
                          Return True
                      End Function)
            Threading.Thread.Sleep(20)
        Loop
    End Sub

    ''' <summary>
    ''' One tick of a timer of the program, through the handlers that it is joined to.
    ''' </summary>
    Public Sub Tick(ByVal timer As Func(Of Timer))
        OnUI(Sub() GetType(Timer).GetMethod("OnTick", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(timer(), {EventArgs.Empty}))
    End Sub

    ''' <summary>
    ''' The text or colour of a control on a form of the program, found by name.
    ''' </summary>
    Public Function Text(ByVal name As String, Optional ByVal form As String = "BD1") As String
        Return OnUI(Function() Control(form, name).Text)
    End Function

    Public Function Colour(ByVal name As String, Optional ByVal form As String = "BD1") As Color
        Return OnUI(Function() Control(form, name).BackColor)
    End Function

    Private Function Control(ByVal form As String, ByVal name As String) As Control
        Dim f As Form = If(form = "BD1", Forms.BD1, If(form = "BD2", CType(Forms.BD2, Form), Forms.BigDisp))
        Return f.Controls.Find(name, True)(0)
    End Function

    ''' <summary>
    ''' A folder of silent wav files for every sound the program plays by name, made once.
    ''' </summary>
    Public ReadOnly Property Wavs As String
        Get
            Dim folder As String = Path.Combine(Path.GetTempPath(), "wav" & Port)
            If Not Directory.Exists(folder) Then
                Directory.CreateDirectory(folder)
                Dim m As New MemoryStream
                Dim w As New BinaryWriter(m)
                w.Write(System.Text.Encoding.ASCII.GetBytes("RIFF"))
                w.Write(36 + 80)
                w.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt "))
                For Each n As Integer In {16, &H10001, 8000, 8000, &H80001}
                    w.Write(n)
                Next
                w.Write(System.Text.Encoding.ASCII.GetBytes("data"))
                w.Write(80)
                w.Write(Enumerable.Repeat(CByte(128), 80).ToArray())
                For Each name As String In "wellcome idle menu redial incommingCall hold C1 C2 C3 C4 0 1 2 3 4 5 6 7 8 9".Split(" "c)
                    File.WriteAllBytes(Path.Combine(folder, name & ".wav"), m.ToArray())
                Next
            End If
            Return folder
        End Get
    End Property

    ''' <summary>
    ''' The settings file with the given lines changed, by line number from 1, else the defaults:
    ''' small display, display keys, function keys, 30 keys.
    ''' </summary>
    Public Function Konf(ParamArray changes() As String) As String
        Dim lines() As String = {"PHONE", "0", "0", "1", "", "", "", "0", "admin", "secret", "0", "Default", "0", "0", "1", "0", "0", "30", "0", "", ""}
        For Each c As String In changes
            Dim i As Integer = c.IndexOf("=")
            lines(CInt(c.Substring(0, i)) - 1) = c.Substring(i + 1)
        Next
        Return String.Join(vbCrLf, lines) & vbCrLf
    End Function

End Module
