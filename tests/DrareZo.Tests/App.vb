Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Threading

''' <summary>
''' Starts the program once per test run the way its start command does (My.Application with
''' frmsystem as the main form) on a UI thread of its own (test.sh gives it a fresh home folder), and lets
''' tests act on its forms through that thread.
''' </summary>
Public Module App
    Private ReadOnly Started As Boolean = Start()

    Private Function Start() As Boolean
        Dim ui As New Thread(Sub() GetType(FrmMain).Assembly.EntryPoint.Invoke(Nothing, New Object() {New String() {}}))
        ui.SetApartmentState(ApartmentState.STA)
        ui.IsBackground = True
        ui.Start()
        ' Shown and the start's last step (the clipboard baseline) done: while the start shows the
        ' window it may run a test's call.
        WaitFor(Function() Application.OpenForms.OfType(Of FrmMain)().Any(Function(f) f.Visible) AndAlso DrareZo.My.Forms.frmsystem.LastClipboardText IsNot Nothing, 60)
        Return True
    End Function

    ''' <summary>The program's main window (its UI thread's default instance), once the start path has shown it.</summary>
    Public ReadOnly Property Main As FrmMain
        Get
            Return Form(Of FrmMain)()
        End Get
    End Property

    ''' <summary>The open form of type T of the program, or Nothing.</summary>
    Public Function Form(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>Runs f on the program's UI thread and returns its result.</summary>
    Public Function Ui(Of T)(ByVal f As Func(Of T)) As T
        If Not Started Then Throw New InvalidOperationException()
        Return CType(Main.Invoke(f), T)
    End Function

    Public Sub Ui(ByVal a As Action)
        Main.Invoke(a)
    End Sub

    ''' <summary>Calls one of a form's own (private) event handlers on the UI thread, as a click does.</summary>
    Public Sub Raise(ByVal target As Object, ByVal handler As String)
        Ui(Sub() target.GetType().GetMethod(handler, BindingFlags.Instance Or BindingFlags.Public Or BindingFlags.NonPublic).Invoke(target, New Object() {target, EventArgs.Empty}))
    End Sub

    ''' <summary>A loopback port nothing listens on.</summary>
    Public Function FreePort() As Integer
        Dim free As New TcpListener(IPAddress.Loopback, 0)
        free.Start()
        FreePort = CType(free.LocalEndpoint, IPEndPoint).Port
        free.Stop()
    End Function

    ''' <summary>Waits until cond holds (checked on the UI thread) or the time is up; returns cond.</summary>
    Public Function WaitFor(ByVal cond As Func(Of Boolean), Optional ByVal seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Try
                If Main IsNot Nothing AndAlso Main.IsHandleCreated AndAlso CBool(Main.Invoke(cond)) Then Return True
            Catch ex As InvalidOperationException
            End Try
            If Now > until Then Return False
            Thread.Sleep(100)
        Loop
    End Function
End Module

''' <summary>
''' The online service stand-in started on a free port (TTSSERVICE_VERSION = version when given), its log
''' lines collected in Lines, the program's web requests pointed at it until Dispose.
''' </summary>
Public Class Service
    Implements IDisposable
    Public ReadOnly Lines As New List(Of String)
    Private ReadOnly _proxy As IWebProxy = WebRequest.DefaultWebProxy
    Private ReadOnly _process As Process

    Public Sub New(Optional ByVal version As String = Nothing)
        Dim port As Integer = App.FreePort()
        Dim root As String = Path.GetDirectoryName(GetType(Service).Assembly.Location)
        Dim info As New ProcessStartInfo("mono", Path.Combine(root, "../../../../../stubs/TtsService/bin/Debug/net48/TtsService.exe") & " " & port & " " & Path.GetTempFileName())
        info.UseShellExecute = False
        info.RedirectStandardOutput = True
        If version IsNot Nothing Then info.EnvironmentVariables("TTSSERVICE_VERSION") = version
        _process = Process.Start(info)
        AddHandler _process.OutputDataReceived, Sub(s, e)
                                                    SyncLock Lines
                                                        Lines.Add(e.Data)
                                                    End SyncLock
                                                End Sub
        _process.BeginOutputReadLine()
        Assert.True(App.WaitFor(Function() Lines.Count > 0))
        WebRequest.DefaultWebProxy = New WebProxy("127.0.0.1", port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        WebRequest.DefaultWebProxy = _proxy
        _process.Kill()
    End Sub
End Class
