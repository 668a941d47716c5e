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
        WaitFor(Function() Application.OpenForms.OfType(Of FrmMain)().Any(Function(f) f.Visible), 60)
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
