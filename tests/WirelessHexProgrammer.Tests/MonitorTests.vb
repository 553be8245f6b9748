Imports System.IO.Ports
Imports System.Reflection

''' <summary>
''' The serial monitor of the Advanced tab talking to the gateway stand-in.
''' </summary>
Public Class MonitorTests

    ' Mono's SerialPort does not raise DataReceived on Linux; once bytes wait, this raises it from
    ' another thread, as a port's own thread would, and returns the item that Form1 lists.
    Private Shared Function ReceiveLine(form As Form1) As ListViewItem
        ' The item count is taken before raising the event, so the wait below can only end on a
        ' newly listed line.
        Dim port As SerialPort = form.SerialPort_Debugging
        Dim count As Integer = form.ListView_advanced.Items.Count
        Assert.True(Ui.WaitFor(Function() port.BytesToRead > 0))
        ' The constructor of SerialDataReceivedEventArgs is not public, so it is built through
        ' reflection with NonPublic binding.
        Dim args As Object = Activator.CreateInstance(GetType(SerialDataReceivedEventArgs), BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {SerialData.Chars}, Nothing)
        Dim raise As MethodInfo = GetType(SerialPort).GetMethod("OnDataReceived", BindingFlags.NonPublic Or BindingFlags.Instance, Nothing, {GetType(SerialDataReceivedEventArgs)}, Nothing)
        ' The event is raised on a pool thread, so Form1's handler has to pass its work to the UI
        ' thread. WaitFor pumps messages in the meantime, so that hand-over can complete.
        Threading.Tasks.Task.Run(Sub() raise.Invoke(port, {args}))
        Assert.True(Ui.WaitFor(Function() form.ListView_advanced.Items.Count > count))
        Dim item As ListViewItem = form.ListView_advanced.Items(form.ListView_advanced.Items.Count - 1)
        Assert.Equal(Color.Green, item.ForeColor)
        ' Received lines are green and carry the time of day as hh:mm:ss in their second column.
        Assert.Matches("^\d\d:\d\d:\d\d$", item.SubItems(1).Text)
        Return item
    End Function

    <Fact>
    Public Sub The_monitor_sends_typed_text_and_commands_and_lists_the_answers()
        Using gateway As New GatewayProcess(5)
            Ui.Run(Sub()
                       Using form As Form1 = Ui.NewForm1(GatewayProcess.Port)
                           form.TabControl1.SelectedIndex = 1
                           form.NumericUpDown_TargetID_Advanced.Value = 5
                           form.CheckBox_OpenCloseComPort.Checked = True
                           Assert.True(form.SerialPort_Debugging.IsOpen)
                           Assert.False(form.TabControl1.TabPages(0).Enabled)
                           Assert.False(form.ListBox_ComPorts_Advanced.Enabled)
                           Assert.False(form.ComboBox_Baudrate.Enabled)
                           Assert.Equal("Rx: Gateway ready, node 5", ReceiveLine(form).Text)

                           form.ComboBox_LineEnd.SelectedItem = "CarriageReturn CR"
                           form.TextBox_senden.Text = "TO:9"
                           ' Invoking OnKeyPress through reflection stands in for pressing Enter
                           ' in the text box.
                           GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(form.TextBox_senden, {New KeyPressEventArgs(ChrW(Keys.Return))})
                           Dim sent As ListViewItem = form.ListView_advanced.Items.Cast(Of ListViewItem).Single(Function(i) i.Text = "Tx: TO:9")
                           Assert.Equal(Color.Blue, sent.ForeColor)
                           Assert.Equal("", form.TextBox_senden.Text)
                           Assert.Equal("Rx: TO:9:OK", ReceiveLine(form).Text)

                           ' Two answers that wait together are both listed from one receive event.
                           form.TextBox_senden.Text = "TO:7" & vbCr & "TO:8"
                           form.Button_send.PerformClick()
                           ' The wait lasts until both answers, 18 bytes with their CR/LF, are
                           ' buffered, so that one receive event has both to read.
                           Assert.True(Ui.WaitFor(Function() form.SerialPort_Debugging.BytesToRead >= ("TO:7:OK" & vbCrLf & "TO:8:OK" & vbCrLf).Length))
                           ReceiveLine(form)
                           Assert.True(Ui.WaitFor(Function() form.ListView_advanced.Items(form.ListView_advanced.Items.Count - 1).Text = "Rx: TO:8:OK"))

                           form.ComboBox_LineEnd.SelectedItem = "NL+CR"
                           ' Button_TO sends TO: with the Advanced target ID, here 5.
                           form.Button_TO.PerformClick()
                           Assert.Equal("Rx: TO:5:OK", ReceiveLine(form).Text)
                           form.Button_FLX.PerformClick()
                           Assert.Equal("Rx: FLX?OK", ReceiveLine(form).Text)
                           Assert.True(gateway.Received("Rx FLX?"))

                           form.Button_ClearLog_Advanced.PerformClick()
                           Assert.Equal(0, form.ListView_advanced.Items.Count)
                           form.CheckBox_OpenCloseComPort.Checked = False
                           Assert.False(form.SerialPort_Debugging.IsOpen)
                           Assert.True(form.TabControl1.TabPages(0).Enabled)
                           ' With the port closed, sending is disabled again.
                           Assert.False(form.Button_send.Enabled)
                       End Using
                   End Sub)
        End Using
    End Sub
End Class
