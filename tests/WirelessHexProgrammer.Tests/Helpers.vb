Imports System.Collections.Concurrent
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports System.Threading

''' <summary>
''' Runs test code on one UI thread for the whole run, as the program runs its forms on one thread.
''' </summary>
Friend Module Ui

    Private ReadOnly work As New BlockingCollection(Of Action)
    Private ReadOnly uiThread As Thread = StartUiThread()

    Private Function StartUiThread() As Thread
        Dim t As New Thread(Sub()
                                For Each item In work.GetConsumingEnumerable()
                                    item()
                                Next
                            End Sub)
        t.IsBackground = True
        t.SetApartmentState(ApartmentState.STA)
        t.Start()
        Return t
    End Function

    Sub Run(action As Action)
        Dim failure As ExceptionDispatchInfo = Nothing
        Dim done As New ManualResetEventSlim
        work.Add(Sub()
                     Try
                         action()
                     Catch ex As Exception
                         failure = ExceptionDispatchInfo.Capture(ex)
                     Finally
                         done.Set()
                     End Try
                 End Sub)
        ' A form that never gives the UI thread back fails the test instead of stopping the run.
        If Not done.Wait(TimeSpan.FromMinutes(1)) Then Throw New TimeoutException("the UI thread is still busy")
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    ' Keeps the UI responsive until condition holds or the time runs out.
    Function WaitFor(condition As Func(Of Boolean), Optional milliseconds As Integer = 5000) As Boolean
        Dim until As Date = Now.AddMilliseconds(milliseconds)
        Do Until condition() OrElse Now > until
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return condition()
    End Function

    ' Runs action; each message box that it shows is answered with its first button, as a user
    ' would, and its text is returned.
    Function AnswerMessageBoxes(action As Action) As List(Of String)
        Dim texts As New List(Of String)
        Using timer As New Windows.Forms.Timer With {.Interval = 100}
            AddHandler timer.Tick,
                Sub()
                    For Each box In Application.OpenForms.Cast(Of Form).Where(Function(f) f.GetType().Name = "MessageBoxForm" AndAlso f.Visible).ToList()
                        texts.Add(CStr(box.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(box)))
                        box.Controls.OfType(Of Button).First().PerformClick()
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return texts
    End Function

    ' A temporary file of lines - 1 copies of one data record and the EOF record.
    Function HexFile(lines As Integer, Optional extension As String = ".hex") As String
        Return HexFile(Enumerable.Repeat(":10000000000102030405060708090A0B0C0D0E0F78", lines - 1), extension)
    End Function

    ' A temporary file of the given records and the EOF record.
    Function HexFile(records As IEnumerable(Of String), Optional extension As String = ".hex") As String
        Dim file As String = Path.ChangeExtension(Path.GetTempFileName(), extension)
        IO.File.WriteAllLines(file, records.Concat({":00000001FF"}))
        Return file
    End Function

    ' A Form1 shown as the program shows it, with the saved settings at their defaults.
    Function NewForm1(Optional port As String = "") As Form1
        Global.WirelessHexProgrammer.My.MySettings.Default.Reset()
        Global.WirelessHexProgrammer.My.MySettings.Default.ComPort_Selected = port
        Dim form As New Form1
        form.Show()
        Application.DoEvents()
        Return form
    End Function
End Module

''' <summary>
''' The gateway stand-in of stubs/ started as its own process on /dev/ttyUSB0; its log shows what
''' reached it.
''' </summary>
Friend NotInheritable Class GatewayProcess
    Implements IDisposable

    Public Const Port As String = "/dev/ttyUSB0"
    Public ReadOnly Image As String = Path.GetTempFileName()
    Private ReadOnly process As Process
    Private ReadOnly log As New List(Of String)

    Sub New(node As Integer)
        File.Delete(Image)
        Dim exe As String = Path.Combine(Path.GetDirectoryName(GetType(GatewayProcess).Assembly.Location), "Gateway.exe")
        process = New Process With {.StartInfo = New ProcessStartInfo("mono", $"""{exe}"" {node} ""{Image}"" {Port}") With {
            .UseShellExecute = False, .RedirectStandardOutput = True}}
        AddHandler process.OutputDataReceived, Sub(s, e)
                                                   SyncLock log
                                                       If e.Data IsNot Nothing Then log.Add(e.Data)
                                                   End SyncLock
                                               End Sub
        process.Start()
        process.BeginOutputReadLine()
        If Not SpinWait.SpinUntil(Function() Received("gateway for node"), 5000) Then Throw New InvalidOperationException("the gateway stand-in did not start")
    End Sub

    Function Received(text As String) As Boolean
        SyncLock log
            Return log.Any(Function(l) l.Contains(text))
        End SyncLock
    End Function

    Sub Dispose() Implements IDisposable.Dispose
        process.Kill()
        process.WaitForExit()
        File.Delete(Image)
    End Sub
End Class
