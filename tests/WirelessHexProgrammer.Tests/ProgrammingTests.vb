''' <summary>
''' "Start programming" through the gateway stand-in.
''' </summary>
Public Class ProgrammingTests

    ' An Intel-hex data record of the given bytes at address; checksumDelta spoils its checksum.
    Private Shared Function Record(address As Integer, data As Byte(), Optional checksumDelta As Integer = 0) As String
        ' The record holds the byte count, the address high and low bytes, and type 0 for data,
        ' followed by the data.
        Dim bytes As Byte() = New Byte() {CByte(data.Length), CByte(address >> 8), CByte(address And &HFF), 0}.Concat(data).ToArray()
        Dim checksum As Integer = (256 - bytes.Sum(Function(b) CInt(b)) Mod 256 + checksumDelta) And &HFF
        Return ":" & String.Concat(bytes.Select(Function(b) b.ToString("X2"))) & checksum.ToString("X2")
    End Function

    ' Seven 16-byte records and a shorter one, then EOF; returns the file and its data.
    Private Shared Function HexFile(ByRef data As Byte(), Optional checksumDelta As Integer = 0) As String
        ' 7 * 16 + 5 = 117 bytes in a fixed pattern.
        data = Enumerable.Range(0, 7 * 16 + 5).Select(Function(i) CByte((i * 7 + 3) And &HFF)).ToArray()
        Dim bytes As Byte() = data
        ' Eight records at addresses 0, 16, …, 112. Take(16) leaves the last one 5 bytes long.
        ' Only the second record, at address 16, gets the spoiled checksum.
        Return Ui.HexFile(Enumerable.Range(0, 8).Select(Function(n) Record(n * 16, bytes.Skip(n * 16).Take(16).ToArray(), If(n = 1, checksumDelta, 0))))
    End Function

    Private Shared Function Program(node As Integer, linesPerPacket As String, file As String) As Form1
        Dim form As Form1 = Ui.NewForm1(GatewayProcess.Port)
        form.NumericUpDown_TargetID.Value = node
        form.ComboBox_lines_per_packet.SelectedItem = linesPerPacket
        form.TextBox_filePath.Text = file
        ' The assertions that follow read the outcome straight after the click, so the whole run
        ' is expected to have ended when PerformClick returns.
        form.Button_StartProgramming.PerformClick()
        Return form
    End Function

    <Theory>
    <InlineData("3 (fast)", 3)>
    <InlineData("1 (slow)", 7)>
    Public Sub Programming_a_hex_file_ends_in_success_with_the_node_holding_its_bytes(linesPerPacket As String, lastSeq As Integer)
        Using gateway As New GatewayProcess(5)
            Ui.Run(Sub()
                       Dim data As Byte() = Nothing
                       Using form As Form1 = Program(5, linesPerPacket, HexFile(data))
                           Assert.Contains("Target set ok!", form.TextBox_StatusMessage.Text)
                           Assert.Contains("Handshake ok!", form.TextBox_StatusMessage.Text)
                           Assert.Contains("Success.", form.TextBox_StatusMessage.Text)
                           Assert.Equal(data, File.ReadAllBytes(gateway.Image))
                           Assert.True(gateway.Received($"Rx FLX:{lastSeq}:"))
                           ' No packet after lastSeq may be sent.
                           Assert.False(gateway.Received($"Rx FLX:{lastSeq + 1}:"))
                           Assert.Equal(lastSeq.ToString(), form.ToolStripStatusLabel_count.Text)
                           Assert.Equal(form.ProgressBar1.Maximum, form.ProgressBar1.Value)
                           Assert.NotEqual("00:00.00", form.Label_stopwatch.Text)
                           Dim log As RichTextBox = form.RichTextBox_RxTx
                           ' 10 and 12 are the lengths of the two searched texts. Sent lines are
                           ' coloured blue and received ones green.
                           log.Select(log.Text.IndexOf("Tx: FLX:0:"), 10)
                           Assert.Equal(Color.Blue, log.SelectionColor)
                           log.Select(log.Text.IndexOf("Rx: FLX:0:OK"), 12)
                           Assert.Equal(Color.Green, log.SelectionColor)
                           Assert.Equal("Start programming", form.Button_StartProgramming.Text)
                           Assert.True(form.ListBox_ComPorts.Enabled)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Another_node_refuses_the_handshake()
        Using gateway As New GatewayProcess(5)
            Ui.Run(Sub()
                       Using form As Form1 = Program(6, "3 (fast)", HexFile(Nothing))
                           Assert.Contains("Target set ok!", form.TextBox_StatusMessage.Text)
                           Assert.Contains("Handshake failed - refused by target!", form.TextBox_StatusMessage.Text)
                           Assert.Contains("Programming aborted.", form.TextBox_StatusMessage.Text)
                           Assert.False(gateway.Received("Rx FLX:"))
                       End Using
                   End Sub)
        End Using
    End Sub

    Private Shared Function Count(text As String, part As String) As Integer
        ' Splitting on part yields one more piece than there are occurrences.
        Return text.Split({part}, StringSplitOptions.None).Length - 1
    End Function

    <Fact>
    Public Sub A_bad_checksum_or_a_refused_closing_handshake_ends_the_run_after_two_retries()
        Using gateway As New GatewayProcess(5)
            Ui.Run(Sub()
                       Using form As Form1 = Program(5, "1 (slow)", HexFile(Nothing, checksumDelta:=1))
                           Dim status As String = form.TextBox_StatusMessage.Text
                           Assert.Equal(2, Count(status, "Timeout: Retrying..."))
                           Assert.Contains("Error: Timeout!", status)
                           Assert.DoesNotContain("Success.", status)
                           Assert.False(gateway.Received("Rx FLX:2:"))
                           Assert.False(File.Exists(gateway.Image))
                       End Using

                       ' A file of the EOF record alone brings the node no data, so it refuses to close.
                       Using form As Form1 = Program(5, "3 (fast)", Ui.HexFile(1))
                           Dim status As String = form.TextBox_StatusMessage.Text
                           ' FLX? clears the bytes the first run left behind. With only the EOF
                           ' record nothing is stored, so FLX?EOF is refused on the first try and
                           ' on both retries.
                           Assert.Equal(3, Count(status, "Handshake failed - refused by target!"))
                           Assert.Contains("Programming aborted.", status)
                           Assert.DoesNotContain("Success.", status)
                           Assert.Equal("Start programming", form.Button_StartProgramming.Text)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub A_missing_file_or_a_port_that_does_not_open_aborts()
        Ui.Run(Sub()
                   Dim form As Form1 = Nothing
                   Dim texts = Ui.AnswerMessageBoxes(Sub() form = Program(5, "3 (fast)", Path.Combine(Path.GetTempPath(), "missing.hex")))
                   Assert.Equal({"File not found."}, texts)
                   Assert.Contains("File not found. Programming aborted.", form.TextBox_StatusMessage.Text)
                   form.Dispose()

                   texts = Ui.AnswerMessageBoxes(Sub() form = Program(5, "3 (fast)", HexFile(Nothing)))
                   ' Only the count of boxes is checked here, not their text.
                   Assert.Single(texts)
                   Assert.Contains("Check COM-port and try again. Programming aborted.", form.TextBox_StatusMessage.Text)
                   Assert.Equal("Start programming", form.Button_StartProgramming.Text)
                   ' These forms are not in Using blocks, so they are disposed by hand.
                   form.Dispose()
               End Sub)
    End Sub
End Class
