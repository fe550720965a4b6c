Imports System.IO
Imports System.Threading
Imports System.Windows.Forms

''' <summary>
''' Starts the program as a new process would: its own entry point with the given start parameters,
''' in an application domain of its own, with its settings under Home.
''' </summary>
Public Class ProgramRun
    Inherits MarshalByRefObject

    ''' <summary>
    ''' Watch gets the main window, and Dropped, every few milliseconds, until it returns what it
    ''' saw; then the window is closed as a user would close it. Returns what the program printed
    ''' (the Word stand-in's lines) and what Watch saw, Nothing when the run took over a minute.
    ''' </summary>
    Public Shared Function Run(Home As String, Args As String(), Watch As Func(Of Form, String(), String), Optional Dropped As String() = Nothing) As String()
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", Home)
        Dim Domain As AppDomain = AppDomain.CreateDomain("program", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            Dim Program As ProgramRun = Domain.CreateInstanceAndUnwrap(GetType(ProgramRun).Assembly.FullName, GetType(ProgramRun).FullName)
            Return Program.Start(Args, Watch, Dropped)
        Finally
            AppDomain.Unload(Domain)
        End Try
    End Function

    Public Function Start(Args As String(), Watch As Func(Of Form, String(), String), Dropped As String()) As String()
        Dim Printed As New StringWriter
        Dim Seen As String = Nothing
        Dim Done As New ManualResetEvent(False)
        Console.SetOut(Printed)
        Dim Program As New Thread(
            Sub()
                Dim Window As Form = Nothing
                Dim Watching As Boolean = False
                ' The timer ticks in the message loop and in the DoEvents of a running conversion alike.
                Dim Ticks As New System.Windows.Forms.Timer With {.Interval = 10, .Enabled = True}
                AddHandler Ticks.Tick,
                    Sub()
                        If Watching OrElse Seen IsNot Nothing Then Return
                        If Window Is Nothing AndAlso Application.OpenForms.Count > 0 Then Window = Application.OpenForms(0)
                        If Window Is Nothing Then Return
                        Watching = True
                        Seen = Watch(Window, Dropped)
                        Watching = False
                    End Sub
                ' Idle comes only in the message loop itself, after any conversion has returned.
                AddHandler Application.Idle,
                    Sub()
                        If Seen Is Nothing Then Return
                        ' A window closed during a conversion leaves the message loop running under
                        ' Mono (README.md): the run ends here, and the domain with it.
                        If Window.IsDisposed Then Done.Set() Else Window.Close()
                    End Sub
                AppDomain.CurrentDomain.ExecuteAssembly(GetType(JPG_to_DOC_Converter.Form_JpgToDocConverter).Assembly.Location, Args)
                Done.Set()
            End Sub)
        Program.IsBackground = True
        Program.Start()
        Done.WaitOne(60000)
        Return {Printed.ToString, Seen}
    End Function
End Class
