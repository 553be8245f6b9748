Imports System.IO.Ports
Imports System.Text.RegularExpressions

''' <summary>
''' Main window. The first tab programs a hex file through the gateway using SerialPort1 with
''' blocking reads on the UI thread. The second tab is a manual monitor on SerialPort_Debugging with
''' event-driven reads.
''' </summary>
Public Class Form1

    Dim stopWatch As New Stopwatch
    Dim UpdateFormDelegate As DelegateSub
    Private Delegate Sub DelegateSub()
    ''' <summary>
    ''' Passed from the port thread to UpdateDisplay; holds only the last line read.
    ''' </summary>
    Dim comPuffer_Advanced As String

    ' ########### general form inits  ###########
    Private Sub Form1_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ListBox_ComPorts.Items.AddRange(SerialPort.GetPortNames) 'add COM-port list to ListBox
        ' Missing or invalid saved values are ignored and the designer defaults stay.
        Try 'set apps settings
            Me.Size = My.Settings.FormSize
            ComboBox_Baudrate.SelectedItem = My.Settings.Baudrate
            ListBox_ComPorts.SelectedItem = My.Settings.ComPort_Selected
            ComboBox_lines_per_packet.SelectedItem = My.Settings.Hex_lines
            ComboBox_LineEnd.SelectedItem = My.Settings.LineEnd
        Catch ex As Exception 'error handling
        End Try
        ' Runs after the packet-size box is restored so the packet estimate uses the saved size.
        fileCheck() ' check default hex-file
    End Sub

    Private Sub Form1_FormClosing(sender As Object, e As FormClosingEventArgs) Handles MyBase.FormClosing
        Try 'save apps' settings
            My.Settings.Baudrate = ComboBox_Baudrate.SelectedItem
            My.Settings.Hex_lines = ComboBox_lines_per_packet.SelectedItem
            My.Settings.LineEnd = ComboBox_LineEnd.SelectedItem
            My.Settings.ComPort_Selected = ListBox_ComPorts.SelectedItem
            My.Settings.FormSize = Me.Size
        Catch ex As Exception 'error handling
        End Try
        If SerialPort1.IsOpen Then 'close serial port
            Try
                SerialPort1.Close()
            Catch ex As Exception
            End Try
        End If
    End Sub

    ' the form "is accepting" drag'n'drop now
    Private Sub Form1_DragEnter(sender As Object, e As DragEventArgs) Handles MyBase.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then e.Effect = DragDropEffects.All Else e.Effect = DragDropEffects.None
    End Sub

    ' ... and if it was a valid file - insert file path into textbox
    Private Sub Form1_DragDrop(sender As Object, e As DragEventArgs) Handles MyBase.DragDrop
        ' Only the first dropped file is used. The extension test is case-sensitive, so ".HEX" is
        ' rejected.
        Dim files As String() = e.Data.GetData("FileDrop", False)
        Dim extension As String = IO.Path.GetExtension(files(0))
        If extension = ".hex" Then TextBox_filePath.Text = files(0) Else MessageBox.Show("Please select .hex-file")
    End Sub

    ' ########### window behaviour ###########

    ' put window description: always on top = checked / no = unchecked
    Private Sub CheckBox_ImVordergrund_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_ImVordergrund.CheckedChanged
        If CheckBox_ImVordergrund.Checked Then Me.TopMost = True Else Me.TopMost = False
    End Sub

    ' ########### Serial Communication ###########

    ' define COM-port parameters
    Private Sub ComPortSetup()
        ' A bad setting, e.g. no port selected, is swallowed here and surfaces when Open fails.
        Try
            With SerialPort1
                .PortName = ListBox_ComPorts.SelectedItem
                .BaudRate = CInt(ComboBox_Baudrate.SelectedItem)
                .DataBits = 8
                .Parity = Parity.None
                .StopBits = StopBits.One
                .Handshake = Handshake.None
                ' DTR is raised on Open; ComPortOpen then reads the welcome line that follows.
                .DtrEnable = True
                ' ReadLine waits for CR LF and strips it, while commands go out with Write and a
                ' bare LF. A reply ending in LF alone never completes a ReadLine.
                .NewLine = vbCrLf
            End With
        Catch ex As Exception
        End Try
    End Sub

    ' add colored text to RichTextBox
    Private Sub TextBoxAdd(ByVal text As String, ByVal TextColor As String)
        ' Color is set before appending so the new line takes it; any name other than red, green
        ' or blue gives black.
        Select Case TextColor
            Case "red"
                With RichTextBox_RxTx
                    .SelectionColor = Color.Red
                    .AppendText(text + vbLf)
                End With
            Case "green"
                With RichTextBox_RxTx
                    .SelectionColor = Color.Green
                    .AppendText(text + vbLf)
                End With
            Case "blue"
                With RichTextBox_RxTx
                    .SelectionColor = Color.Blue
                    .AppendText(text + vbLf)
                End With
            Case Else
                With RichTextBox_RxTx
                    .SelectionColor = Color.Black
                    .AppendText(text + vbLf)
                End With
        End Select
    End Sub

    ' ########### programming start routine ###########

    ' start flash programming
    Private Sub Button_StartProgramming_Click(sender As Object, e As EventArgs) Handles Button_StartProgramming.Click
        Me.Button_StartProgramming.BackColor = Color.Crimson
        Me.Button_StartProgramming.Text = "Please wait..."
        TextBox_StatusMessage.Clear()
        RichTextBox_RxTx.Clear()
        ProgressBar1.Value = 0
        stopWatch.Reset()

        TextBox_StatusMessage.AppendText("Initializing..." + vbCrLf)
        ' Lets the form repaint before the serial work. The transfer below runs on the UI thread
        ' and blocks it during each read.
        Application.DoEvents()

        If My.Computer.FileSystem.FileExists(TextBox_filePath.Text) Then 'is file valid?
            ComPortSetup()
            If ComPortOpen() Then 'is comport accessible?
                If SerialPort1.IsOpen Then 'is comport available?

                    ' boolean flags
                    Dim programming_ok As Boolean = False

                    If waitForTargetSet() Then ' is target-set ok?
                        TextBox_StatusMessage.AppendText("Target set ok!" + vbCrLf)
                        If waitForHandshake(False) Then ' is device ready for programming?
                            TextBox_StatusMessage.AppendText("Handshake ok!" + vbCrLf)
                            programming_ok = True

                        Else ' device blocks because of wrong target-ID!
                            TextBox_StatusMessage.AppendText("Handshake NOT ok! Check TargetID and try again." + vbCrLf)
                        End If
                    Else
                        TextBox_StatusMessage.AppendText("Target set NOT ok! Check COM-port and try again." + vbCrLf)
                    End If

                    ' if handshake was available --> programm transmitting
                    If programming_ok Then
                        TextBox_StatusMessage.AppendText("Start programming...")

                        ' read hex-data from file
                        Dim arrLine() As String = IO.File.ReadAllLines(TextBox_filePath.Text)
                        Dim i As Integer = 0 'linecounter
                        Dim seqCnt As Integer = 0
                        ' This budget covers the whole transfer and is never refilled: two NOKs,
                        ' timeouts or failed closing handshakes in total are tolerated, the third
                        ' ends the run.
                        Dim retries As Integer = 2

                        ProgressBar1.Maximum = arrLine.Length ' progressbar

                        Do
                            ' Start on a running Stopwatch has no effect, so time accumulates from
                            ' the first packet until Stop at the end; Reset above zeroes it for
                            ' each run.
                            stopWatch.Start() 'start the timer

                            Dim line As String = arrLine(i).Trim() ' copy current line
                            Dim step_length As Integer = 1 ' length of step for main while-loop

                            ' ":00000001FF" is the Intel-hex end-of-file record. It is never sent
                            ' as data; it triggers the closing FLX?EOF handshake instead.
                            If arrLine(i).Trim() <> ":00000001FF" Then

                                ' pack multiple hex lines into one RF paket
                                Dim hexdata_packet As String = line
                                ' Index 0..2 of the lines-per-packet box maps to 1..3 lines. With
                                ' no selection (-1) this is 0 and every line is sent alone.
                                Dim hex_lines As Integer = ComboBox_lines_per_packet.SelectedIndex + 1

                                ' Only full data records are merged: byte count "10" (16 bytes)
                                ' and 43 characters (colon, count, four address digits, type, 32
                                ' data digits, checksum). Any other record, such as an address
                                ' record, goes out on its own.
                                If hex_lines > 1 And line.Substring(1, 2) = "10" And line.Length = 43 Then
                                    Dim line2 As String = arrLine(i + 1).Trim()
                                    If line2 <> ":00000001FF" And line2.Substring(1, 2) = "10" And line2.Length = 43 Then
                                        Dim checksum As Integer = Convert.ToInt32(line.Substring(41, 2), 16) + Convert.ToInt32(line2.Substring(41, 2), 16) + Convert.ToInt32(line2.Substring(3, 2), 16) + Convert.ToInt32(line2.Substring(5, 2), 16)
                                        Dim line3 As String = arrLine(i + 2).Trim()
                                        If hex_lines = 3 And line3 <> ":00000001FF" And line3.Substring(1, 2) = "10" And line3.Length = 43 Then
                                            checksum += (Convert.ToInt32(line3.Substring(41, 2), 16) + Convert.ToInt32(line3.Substring(3, 2), 16) + Convert.ToInt32(line3.Substring(5, 2), 16))
                                            ' A sum of seven bytes can pass 0xFF and only the low
                                            ' byte is a checksum, e.g. 0x1F2 becomes 0xF2.
                                            checksum = checksum And Convert.ToInt32("00FF", 16)
                                            hexdata_packet = ":3" + hexdata_packet.Substring(2, hexdata_packet.Length - 4) + line2.Substring(9, 32) + line3.Substring(9, 32) + String.Format("{0:X2}", checksum)
                                            step_length = 3
                                        Else
                                            checksum = checksum And Convert.ToInt32("00FF", 16)
                                            hexdata_packet = ":2" + hexdata_packet.Substring(2, hexdata_packet.Length - 4) + line2.Substring(9, 32) + String.Format("{0:X2}", checksum)
                                            step_length = 2
                                        End If
                                    End If
                                End If

                                ' create string to be send
                                Dim linenotice_external As String = "FLX:" + seqCnt.ToString() + hexdata_packet
                                TextBoxAdd("Tx: " + linenotice_external, "blue") 'display it
                                SerialPort1.Write(linenotice_external + vbLf) ' write data to Comport
                                ' Shows the packet number being sent, next to the estimate from
                                ' fileCheck.
                                ToolStripStatusLabel_count.Text = seqCnt

                                ' Neither i nor seqCnt moves on NOK or timeout, so the same packet
                                ' is sent again with the same number.
                                Select Case waitForSEQ(seqCnt) ' wait for SEQ-number
                                    Case 1 ' ACK: SEQ OK
                                        i += step_length
                                        seqCnt += 1
                                    Case 2 ' NOK: proceed without incrementing
                                        If retries > 0 Then
                                            retries -= 1
                                            TextBox_StatusMessage.AppendText("Retrying..." + vbCrLf)
                                            RichTextBox_RxTx.ScrollToCaret()
                                        Else
                                            TextBox_StatusMessage.AppendText("Error: Out of sync!" + vbCrLf)
                                            Exit Do 'end programming No1
                                        End If
                                    Case 0 ' Timeout! Do nothing.
                                        If retries > 0 Then
                                            retries -= 1
                                            TextBox_StatusMessage.AppendText("Timeout: Retrying..." + vbCrLf)
                                        Else
                                            TextBox_StatusMessage.AppendText("Error: Timeout!" + vbCrLf)
                                            Exit Do 'end programming No2
                                        End If
                                        Exit Select
                                End Select

                                'update time in stopwatch-label
                                Dim stopWatchTs As TimeSpan = stopWatch.Elapsed
                                ' Minutes, seconds and hundredths: 65.347 s shows "01:05.34" (347
                                ' ms \ 10 = 34). Hours are not shown.
                                Dim stopwatchDisplay As String = String.Format("{0:00}:{1:00}.{2:00}", stopWatchTs.Minutes, stopWatchTs.Seconds, stopWatchTs.Milliseconds \ 10)
                                Label_stopwatch.Text = stopwatchDisplay

                                ' write point to TextBox
                                If i Mod 20 = 0 Then TextBox_StatusMessage.AppendText(".")

                            Else ' only the last hex-line ...
                                ' If the closing handshake fails, i stays on the EOF line, so the
                                ' next pass asks again while retries are left.
                                If waitForHandshake(True) Then ' wait for response after last hex-line
                                    TextBox_StatusMessage.AppendText("Success." + vbCrLf)
                                    RichTextBox_RxTx.ScrollToCaret()
                                    Exit Do 'end programming No3
                                ElseIf retries > 0 Then
                                    retries -= 1
                                Else
                                    TextBox_StatusMessage.AppendText("Programming aborted." + vbCrLf)
                                    Exit Do
                                End If
                            End If
                            ' i can point past a merged block here, so the bar counts lines, not
                            ' packets; its maximum is the line count set above.
                            ProgressBar1.Value = i + 1 ' increment progress bar
                        Loop While (i < arrLine.Length) 'end of main while loop

                        ' try to catch the last serial responses ...
                        Try
                            ' One last reply line is read for the log; a timeout is ignored.
                            SerialPort1.ReadTimeout = 2000
                            Dim data As String = SerialPort1.ReadLine()
                            TextBoxAdd("Rx: " + data, "green")
                            RichTextBox_RxTx.ScrollToCaret() 'autoscroll
                        Catch ex As Exception
                        End Try

                    Else ' in case of programming NOT ok
                        TextBox_StatusMessage.AppendText("Programming aborted." + vbCrLf)
                    End If

                End If
            Else
                TextBox_StatusMessage.AppendText("Check COM-port and try again. Programming aborted." + vbCrLf)
                ' Refresh reloads the port list and selects the first entry, which through
                ' SelectedIndexChanged also overwrites the saved port.
                Button_Refresh_ComPort.PerformClick()
            End If
        Else
            MessageBox.Show("File not found.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox_StatusMessage.AppendText("File not found. Programming aborted." + vbCrLf)
        End If

        ' Runs on every path, including a port left open by a failed ComPortOpen, and re-enables
        ' the port controls.
        ComPortClose()
        stopWatch.Stop()
        Me.Button_StartProgramming.BackColor = Color.PaleGreen
        Me.Button_StartProgramming.Text = "Start programming"
    End Sub

    ''' <summary>
    ''' Sends one hex line per packet and uses the line index as sequence number. Only results 1 and
    ''' 0 are handled; a result of 2 leaves i unchanged, so the line is sent again without using a
    ''' retry.
    ''' </summary>
    Private Sub Programming()
        Me.Button_StartProgramming.BackColor = Color.Crimson
        Me.Button_StartProgramming.Text = "Please wait..."
        TextBox_StatusMessage.Clear()
        RichTextBox_RxTx.Clear()
        ProgressBar1.Value = 0
        stopWatch.Reset()

        TextBox_StatusMessage.AppendText("Initializing..." + vbCrLf)

        If My.Computer.FileSystem.FileExists(TextBox_filePath.Text) Then 'is file valid?
            ComPortSetup()
            If ComPortOpen() Then 'is comport accessible?
                If SerialPort1.IsOpen Then 'is comport available?

                    ' boolean flags
                    Dim programming_ok As Boolean = False

                    If waitForTargetSet() Then ' is target-set ok?
                        TextBox_StatusMessage.AppendText("Target set ok!" + vbCrLf)
                        If waitForHandshake(False) Then ' is device ready for programming?
                            TextBox_StatusMessage.AppendText("Handshake ok!" + vbCrLf)
                            programming_ok = True

                        Else ' device blocks because of wrong target-ID!
                            TextBox_StatusMessage.AppendText("Handshake NOT ok! Check TargetID and try again." + vbCrLf)
                        End If
                    Else
                        TextBox_StatusMessage.AppendText("Target set NOT ok! Check COM-port and try again." + vbCrLf)
                    End If

                    ' if handshake was available --> programm transmitting
                    If programming_ok Then
                        TextBox_StatusMessage.AppendText("Start programming...")

                        ' read hex-data from file
                        Dim arrLine() As String = IO.File.ReadAllLines(TextBox_filePath.Text)
                        Dim i As Integer = 0 'linecounter
                        Dim retries As Integer = 2

                        ProgressBar1.Maximum = arrLine.Length ' progressbar

                        Do
                            stopWatch.Start() 'start the timer

                            Dim hexdata As String = "FLX:" + i.ToString() + arrLine(i).Trim()

                            Dim step_length As Integer = 1 ' length of step for main while-loop

                            If arrLine(i).Trim() <> ":00000001FF" Then
                                TextBoxAdd("Tx: " + hexdata, "blue") 'display it
                                SerialPort1.Write(hexdata + vbLf)

                                Select Case waitForSEQ(i)
                                    Case 1 ' ACK: SEQ OK
                                        i += 1
                                    Case 0 ' Timeout! Do nothing.
                                        If retries > 0 Then
                                            retries -= 1
                                            TextBox_StatusMessage.AppendText("Timeout: Retrying..." + vbCrLf)
                                        Else
                                            TextBox_StatusMessage.AppendText("Error: Timeout!" + vbCrLf)
                                            Exit Do 'end programming No2
                                        End If
                                End Select

                                'update time in stopwatch-label
                                Dim stopWatchTs As TimeSpan = stopWatch.Elapsed
                                Dim stopwatchDisplay As String = String.Format("{0:00}:{1:00}.{2:00}", stopWatchTs.Minutes, stopWatchTs.Seconds, stopWatchTs.Milliseconds \ 10)
                                Label_stopwatch.Text = stopwatchDisplay
                            Else ' only the last hex-line ...
                                If waitForHandshake(True) Then ' wait for response after last hex-line
                                    TextBox_StatusMessage.AppendText("Success." + vbCrLf)
                                    Exit Do 'end programming No3
                                ElseIf retries > 0 Then
                                    retries -= 1
                                Else
                                    TextBox_StatusMessage.AppendText("Programming aborted." + vbCrLf)
                                    Exit Do
                                End If
                            End If
                            ProgressBar1.Value = i + 1 ' increment progress bar
                            ' Shows lines here, where the start routine shows packets.
                            ToolStripStatusLabel_count.Text = (i + 1)
                        Loop While (i < arrLine.Length) 'end of main while loop

                        ' try to catch the last serial responses ...
                        Try
                            SerialPort1.ReadTimeout = 2000
                            Dim data As String = SerialPort1.ReadLine()
                            TextBoxAdd("Rx: " + data, "green")
                        Catch ex As Exception
                        End Try

                    Else ' in case of programming NOT ok
                        TextBox_StatusMessage.AppendText("Programming aborted." + vbCrLf)
                    End If

                End If
            Else
                TextBox_StatusMessage.AppendText("Check COM-port and try again. Programming aborted." + vbCrLf)
            End If
        Else
            MessageBox.Show("File not found.", "Information", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            TextBox_StatusMessage.AppendText("File not found. Programming aborted." + vbCrLf)
        End If

        ComPortClose()
        stopWatch.Stop()
        Me.Button_StartProgramming.BackColor = Color.PaleGreen
        Me.Button_StartProgramming.Text = "Start programming"
    End Sub


    ' ########### COM-port hot plug handling ###########

    ' open Comport if accessible and select it
    Public Function ComPortOpen() As Boolean
        Try
            SerialPort1.Open()
            SerialPort1.ReadTimeout = 2000
            ' Drops bytes received before this point so the next ReadLine sees the welcome line.
            SerialPort1.DiscardInBuffer()
            TextBox_StatusMessage.AppendText(SerialPort1.PortName + " opened @ " + SerialPort1.BaudRate.ToString() + vbCrLf)
            Button_Refresh_ComPort.Enabled = False
            ListBox_ComPorts.Enabled = False
            ComboBox_Baudrate.Enabled = False

            Dim data As String = SerialPort1.ReadLine() ' read welcome message (via DTR-reset)
            TextBoxAdd("Rx: " + data, "green")
            Return True
        Catch ex As Exception
            TextBox_StatusMessage.AppendText("COM-port read timeout!" + vbCrLf)
            MessageBox.Show(ex.Message)
            Return False
        End Try
    End Function

    ' close Comport if open
    Private Sub ComPortClose()
        If SerialPort1.IsOpen Then
            Try
                SerialPort1.Close()
            Catch ex As Exception
            End Try
        End If
        Button_Refresh_ComPort.Enabled = True
        ListBox_ComPorts.Enabled = True
        ComboBox_Baudrate.Enabled = True
    End Sub

    ' save selected COM-port on app settings if selected index changed
    Private Sub ListBox_ComPorts_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_ComPorts.SelectedIndexChanged
        Try
            My.Settings.ComPort_Selected = ListBox_ComPorts.SelectedItem
        Catch ex As Exception
        End Try
    End Sub

    ' ########### clear log and progress ###########

    ' clone progress ...
    Private Sub Button_ClearLog_Click(sender As Object, e As EventArgs) Handles Button_ClearLog.Click
        RichTextBox_RxTx.Clear()
        TextBox_StatusMessage.Clear()
        ProgressBar1.Value = 0 ' set progress bar to 0
        ToolStripStatusLabel_count.Text = "0"
        Label_stopwatch.Text = "00:00.00"
    End Sub


    ' ########### serial communication protocol ###########

    ' send target-ID and wait for handshake
    Private Function waitForTargetSet() As Boolean

        ' Succeeds only if the first reply line starts with "TO:<id>:OK", e.g. "TO:5:OK" for node
        ' 5. Only a timeout is caught; other port errors reach the caller.
        Dim targetsetcmd As String = "TO:" + NumericUpDown_TargetID.Value.ToString()
        TextBoxAdd("Tx: " + targetsetcmd, "blue")

        TextBox_StatusMessage.AppendText("Set TargetID to " + NumericUpDown_TargetID.Value.ToString() + "...")
        SerialPort1.ReadTimeout = 3000
        ' Cleared before writing so the line read below answers this command.
        SerialPort1.DiscardInBuffer()
        Dim data As String
        Try
            SerialPort1.Write(targetsetcmd + vbLf)
            data = SerialPort1.ReadLine()
            TextBoxAdd("Rx: " + data, "green")
        Catch ex As TimeoutException
            TextBox_StatusMessage.AppendText("COM-port read timeout!" + vbCrLf)
            Return False
        End Try

        ' the response is allowed to contain more than just the expected regular expression(s)
        If data.StartsWith(targetsetcmd + ":OK") Then Return True Else Return False ' find my ACK
    End Function

    ' wait for handshake
    Private Function waitForHandshake(ByVal isEOF As Boolean) As Boolean

        ' With isEOF the request becomes "FLX?EOF", sent after the last data packet; otherwise
        ' "FLX?" asks whether the target is ready.
        Dim cmd As String = "FLX?"
        TextBox_StatusMessage.AppendText("Wait for handshake...")

        ' 1 s per line here, against 3 s for target set and sequence replies.
        SerialPort1.ReadTimeout = 1000
        ' Stale input is dropped before the request so an earlier line cannot be read as this
        ' answer.
        SerialPort1.DiscardInBuffer()
        Dim data As String
        Try

            If isEOF Then
                SerialPort1.Write(cmd + "EOF" + vbLf)
                TextBoxAdd("Tx: " + cmd + "EOF", "blue")
            Else
                SerialPort1.Write(cmd + vbLf)
                TextBoxAdd("Tx: " + cmd, "blue")
            End If

            ' The first line longer than one character ends the loop and alone decides the result;
            ' empty lines are skipped.
            Do ' read responses from serial monitor until the handshake-response
                data = SerialPort1.ReadLine() ' <--- !!!
                TextBoxAdd("Rx: " + data, "green")
            Loop Until data.Length > 1 ' and the next

        Catch ex As TimeoutException
            TextBox_StatusMessage.AppendText("COM-port read timeout!" + vbCrLf)
            Return False
        End Try

        ' the response is allowed to contain more than just the expected regular expression(s)
        If data.Contains(cmd + "OK") Then Return True
        ' "FLX?NOK" does not contain "FLX?OK", so the check above cannot catch a refusal. Any
        ' other text also returns False, without the refusal message.
        If data.Contains(cmd + "NOK") Then
            TextBox_StatusMessage.AppendText("Handshake failed - refused by target!" + vbCrLf)
            Return False
        Else
            Return False
        End If
    End Function

    ' wait for ACK: SEQ
    Private Function waitForSEQ(ByVal seq As Integer) As Integer

        Dim data As String = ""

        Dim rx_pattern As String = "FLX:([0-9]*):OK"
        ' Every protocol step resets the timeout because they all share SerialPort1. Each skipped
        ' line starts a new 3 s wait.
        SerialPort1.ReadTimeout = 3000
        ' read responses from serial monitor until the sequence counter-response
        Try
            ' Lines of 0 or 1 characters and lines over 12 characters are skipped. 12 is the
            ' length of "FLX:12345:OK", so numbers up to five digits fit; "FLX:0:OK" has 8.
            Do
                data = SerialPort1.ReadLine().Trim()
                TextBoxAdd("Rx: " + data, "green")
            Loop Until data.Length > 1 And data.Length <= 12 ' read responses unless they match the length necessary for the seq-response
        Catch ex As TimeoutException
        End Try

        ' Parse answer
        Dim m As Match = Regex.Match(data, rx_pattern)
        ' Regex.Match is not anchored, so text around "FLX:n:OK" is accepted. After a timeout data
        ' still holds the last line read, or "" if there was none.
        If Not m.Success Then
            TextBox_StatusMessage.AppendText(String.Format("Error, '{0}' does not match to '{1}'" + vbCrLf, data, rx_pattern))
            Return 0
        End If

        Dim temp As Integer = 0
        If Integer.TryParse(m.Groups(1).Value, temp) AndAlso temp = seq Then
            Return 1
        Else
            Return 2

        End If
    End Function

    ' ########### Button & other events ###########

    ' refresh all available COM-ports
    Private Sub Button_Refresh_ComPort_Click(sender As Object, e As EventArgs) Handles Button_Refresh_ComPort.Click
        ListBox_ComPorts.Items.Clear()
        ListBox_ComPorts.Items.AddRange(SerialPort.GetPortNames) 'add COM-port list to ListBox
        If ListBox_ComPorts.Items.Count > 0 Then ListBox_ComPorts.SelectedIndex = 0
    End Sub

    ' open hex-file dialog
    Private Sub Button_OpenFile_Click(sender As Object, e As EventArgs) Handles Button_OpenFile.Click
        OpenFileDialog1.Title = "Open a hex-file"
        OpenFileDialog1.Filter = "Hex Files|*.hex"
        OpenFileDialog1.RestoreDirectory = True
        If OpenFileDialog1.ShowDialog() = DialogResult.OK Then
            TextBox_filePath.Text = OpenFileDialog1.FileName
        End If
    End Sub

    ' if Textbox content was changed
    Private Sub TextBox_filePath_TextChanged(sender As Object, e As EventArgs) Handles TextBox_filePath.TextChanged
        fileCheck()
    End Sub

    ' check hex-file and display info
    Private Sub fileCheck()
        If My.Computer.FileSystem.FileExists(TextBox_filePath.Text) AndAlso IO.Path.GetExtension(TextBox_filePath.Text) = ".hex" And ComboBox_lines_per_packet.SelectedIndex > -1 Then
            ' calculate needed packets
            Dim needed_lines As Integer = IO.File.ReadAllLines(TextBox_filePath.Text).Length - 1 ' ignore EOF at end
            Dim hex_lines As Integer = ComboBox_lines_per_packet.SelectedIndex + 1
            Dim needed_packets As Double = 0
            ' Packets are lines divided by lines per packet, rounded up, with the last line taken
            ' as EOF. Example: 101 lines with 3 per packet gives 100 data lines and 34 packets.
            ' Records that cannot be merged go out alone, so the real count can be higher.
            If needed_lines Mod hex_lines <> 0 Then
                needed_packets = Math.Floor(needed_lines / hex_lines) + 1
            Else
                needed_packets = Math.Floor(needed_lines / hex_lines)
            End If

            ToolStripStatusLabel_Length.Text = needed_packets
            TextBox_filePath.BackColor = SystemColors.Window
        Else
            ToolStripStatusLabel_Length.Text = "0"
            TextBox_filePath.BackColor = Color.FromArgb(255, 255, 192)
        End If
    End Sub

    ' open web URL
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Diagnostics.Process.Start("http://lowpowerlab.com/")
    End Sub

    ' open web URL
    Private Sub LinkLabel2_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel2.LinkClicked
        Diagnostics.Process.Start("http://lowpowerlab.com/moteino/")
    End Sub


    ' ########### tab change behaviour ###########

    ' adapt view for selected tab and copy values
    Private Sub TabControl1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles TabControl1.SelectedIndexChanged
        Select Case TabControl1.SelectedIndex
            Case 0 ' tab 1 is selected
                ' copy COM-port parameters
                ListBox_ComPorts.Items.Clear()
                ' Ports are copied from the other tab's list, not rescanned, and the saved port is
                ' selected again.
                ListBox_ComPorts.Items.AddRange(ListBox_ComPorts_Advanced.Items)
                Try
                    ListBox_ComPorts.SelectedItem = My.Settings.ComPort_Selected
                Catch ex As Exception
                End Try
            Case 1 ' tab 2 is selected
                ' Column 0 fills the list width minus the timestamp column and 5 pixels.
                ListView_advanced.Columns(0).Width = ListView_advanced.Width - ListView_advanced.Columns(1).Width - 5
                ' copy COM-port parameters
                ListBox_ComPorts_Advanced.Items.Clear()
                ListBox_ComPorts_Advanced.Items.AddRange(ListBox_ComPorts.Items)
                Try
                    ListBox_ComPorts_Advanced.SelectedItem = My.Settings.ComPort_Selected
                Catch ex As Exception
                End Try
        End Select
    End Sub

    ' save selected COM-port on app settings if selected index changed
    Private Sub ListBox_ComPorts_Advanced_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ListBox_ComPorts_Advanced.SelectedIndexChanged
        Try
            My.Settings.ComPort_Selected = ListBox_ComPorts_Advanced.SelectedItem
        Catch ex As Exception
        End Try
    End Sub


    ' ########### serial port @ advanced tab ###########

    ' receive serial data from debugging serial port
    Private Sub SerialPort_Debugging_DataReceived(sender As Object, e As SerialDataReceivedEventArgs) Handles SerialPort_Debugging.DataReceived
        ' Runs on a port thread, not the UI thread. Invoke marshals the update and waits for it,
        ' so comPuffer_Advanced is shown before the next ReadLine here overwrites it. Lines are
        ' read until no byte waits. This port keeps the default infinite read timeout, so a partial
        ' line blocks until CR LF arrives.
        ' Errors, such as an Invoke after the form is gone, are dropped.
        Try
            UpdateFormDelegate = New DelegateSub(AddressOf Me.UpdateDisplay)
            Do
                comPuffer_Advanced = SerialPort_Debugging.ReadLine()
                Me.Invoke(UpdateFormDelegate)
            Loop While SerialPort_Debugging.BytesToRead > 0
        Catch ex As Exception
        End Try
    End Sub

    Private Sub UpdateDisplay()
        ' write data to ListView
        With ListView_advanced.Items.Add("Rx: " + comPuffer_Advanced)
            .SubItems.Add(Format(Now, "HH:mm:ss"))
            .ForeColor = Color.Green
        End With

        ' scroll to last ListView-item
        If CheckBox_Autoscroll.Checked Then ListView_advanced.Items(ListView_advanced.Items.Count - 1).EnsureVisible()
        ListView_advanced.Columns(1).Width = -2

        ' focus textbox as UI-feature
        TextBox_senden.Focus()
    End Sub

    ' Send serial data if key pressed
    Private Sub TextBox_senden_KeyPress(sender As Object, e As KeyPressEventArgs) Handles TextBox_senden.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then Button_send.PerformClick()
    End Sub

    ' Send serial data
    Private Sub Button_send_Click(sender As Object, e As EventArgs) Handles Button_send.Click
        If SerialPort_Debugging.IsOpen Then
            ListViewAdd("Tx: " + TextBox_senden.Text) ' add text to ListView
            SerialPort_Debugging.Write(TextBox_senden.Text) ' send data

            ' Index follows the line-end box: 0 LF, 1 CR, 2 CR then LF, 3 nothing.
            Select Case ComboBox_LineEnd.SelectedIndex ' append line end
                Case 0 ' NL
                    SerialPort_Debugging.Write(vbLf)
                Case 1 ' CR
                    SerialPort_Debugging.Write(vbCr)
                Case 2 ' NL+CR
                    SerialPort_Debugging.Write(vbCrLf)
                Case 3 ' No end

            End Select

            TextBox_senden.Clear()
            TextBox_senden.Focus()

        Else
            MessageBox.Show("COM-Port not opened")
        End If
    End Sub

    ' add blue color text to ListView
    Private Sub ListViewAdd(ByVal text As String)
        With ListView_advanced.Items.Add(text)
            .SubItems.Add(Format(Now, "HH:mm:ss"))
            .ForeColor = Color.Blue
        End With

        ' scroll to last ListView-item
        If CheckBox_Autoscroll.Checked Then ListView_advanced.Items(ListView_advanced.Items.Count - 1).EnsureVisible()
        ListView_advanced.Columns(1).Width = -2

        ' focus textbox as UI-feature
        TextBox_senden.Focus()
    End Sub


    ' handeled stuff to interact with listview on advanced tab page
    ' set tab width
    Private Sub Form1_SizeChanged(sender As Object, e As EventArgs) Handles MyBase.SizeChanged
        ListView_advanced.Columns(0).Width = ListView_advanced.Width - ListView_advanced.Columns(1).Width - 5
    End Sub

    ' do not allow tab width change
    Private Sub ListView_advanced_ColumnWidthChanging(sender As Object, e As ColumnWidthChangingEventArgs) Handles ListView_advanced.ColumnWidthChanging
        ' Cancelling and restoring the old width stops user resizing; widths change only in code.
        e.Cancel = True
        e.NewWidth = ListView_advanced.Columns(e.ColumnIndex).Width
    End Sub

    ' set focus to TextBox on click
    Private Sub CheckBox_Autoscroll_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_Autoscroll.CheckedChanged
        TextBox_senden.Focus()
    End Sub

    ' cache "open/close button" result & modify accordingly
    Private Sub CheckBox_OpenCloseComPort_CheckedChanged(sender As Object, e As EventArgs) Handles CheckBox_OpenCloseComPort.CheckedChanged
        If CheckBox_OpenCloseComPort.Checked Then ' open COM-port & ...
            ' setup COM-port parameters
            Try
                With SerialPort_Debugging
                    .PortName = ListBox_ComPorts_Advanced.SelectedItem
                    ' Baud rate comes from the same box as programming; it is locked while either
                    ' port is open.
                    .BaudRate = CInt(ComboBox_Baudrate.SelectedItem)
                    .DataBits = 8
                    .Parity = Parity.None
                    .StopBits = StopBits.One
                    .Handshake = Handshake.None
                    .DtrEnable = True
                    .NewLine = vbCrLf
                End With
            Catch ex As Exception
            End Try

            Try
                SerialPort_Debugging.Open()
                TextBox_StatusMessage.AppendText(SerialPort_Debugging.PortName + " opened @ " + SerialPort_Debugging.BaudRate.ToString() + vbCrLf)
                Button_Refresh_ComPort_Advanced.Enabled = False
                ListBox_ComPorts_Advanced.Enabled = False
                ComboBox_Baudrate.Enabled = False
                Button_send.Enabled = True
                Button_FLX.Enabled = True
                Button_TO.Enabled = True
                Me.CheckBox_OpenCloseComPort.BackColor = Color.Crimson
                Me.CheckBox_OpenCloseComPort.Text = "Close COM-port"
                ' While the monitor port is open the main tab is disabled, so programming cannot
                ' start at the same time.
                Me.TabControl1.TabPages(0).Enabled = False
                TextBox_senden.Focus()
            Catch ex As Exception
                TextBox_StatusMessage.AppendText("COM-port read timeout!" + vbCrLf)
                MessageBox.Show(ex.Message)
            End Try

        ElseIf Not CheckBox_OpenCloseComPort.Checked Then
            If SerialPort_Debugging.IsOpen Then ' close COM-port & ...
                Try
                    SerialPort_Debugging.Close()
                Catch ex As Exception
                End Try
            End If
            Button_Refresh_ComPort_Advanced.Enabled = True
            Me.CheckBox_OpenCloseComPort.BackColor = Color.PaleGreen
            Me.CheckBox_OpenCloseComPort.Text = "Open COM-port"
            ListBox_ComPorts_Advanced.Enabled = True
            ComboBox_Baudrate.Enabled = True
            Me.TabControl1.TabPages(0).Enabled = True
            Button_send.Enabled = False
            Button_FLX.Enabled = False
            Button_TO.Enabled = False

        End If
    End Sub

    ' set packages size
    Private Sub ComboBox_lines_per_packet_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_lines_per_packet.SelectedIndexChanged
        fileCheck() ' update needed packets info
        ToolStripStatusLabel_count.Text = 0 ' reset 'package transfer information'
    End Sub

    ' cloning clear Log routine
    Private Sub Button_ClearLog_Advanced_Click(sender As Object, e As EventArgs) Handles Button_ClearLog_Advanced.Click
        ListView_advanced.Items.Clear()
        TextBox_senden.Focus()
    End Sub

    ' focus texbox on every end select change
    Private Sub ComboBox_LineEnd_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ComboBox_LineEnd.SelectedIndexChanged
        TextBox_senden.Focus()
    End Sub

    ' refresh all available COM-ports - on advanced tab
    Private Sub Button_Refresh_ComPort_Advanced_Click(sender As Object, e As EventArgs) Handles Button_Refresh_ComPort_Advanced.Click
        ListBox_ComPorts_Advanced.Items.Clear()
        ListBox_ComPorts_Advanced.Items.AddRange(SerialPort.GetPortNames) 'add COM-port list to ListBox
        If ListBox_ComPorts_Advanced.Items.Count > 0 Then ListBox_ComPorts_Advanced.SelectedIndex = 0
    End Sub

    ' add and send cmd
    Private Sub Button_FLX_Click(sender As Object, e As EventArgs) Handles Button_FLX.Click
        If SerialPort_Debugging.IsOpen Then
            ListViewAdd("Tx: FLX?") ' add text to ListView
            SerialPort_Debugging.Write("FLX?") ' send data
            Select Case ComboBox_LineEnd.SelectedIndex ' append line end
                Case 0 ' NL
                    SerialPort_Debugging.Write(vbLf)
                Case 1 ' CR
                    SerialPort_Debugging.Write(vbCr)
                Case 2 ' NL+CR
                    SerialPort_Debugging.Write(vbCrLf)
                Case 3 ' No end
            End Select
            TextBox_senden.Focus()
        Else
            MessageBox.Show("COM-Port not opened")
        End If
    End Sub

    ' add and send cmd
    Private Sub Button_TO_Click(sender As Object, e As EventArgs) Handles Button_TO.Click
        If SerialPort_Debugging.IsOpen Then
            ListViewAdd("Tx: TO:" + NumericUpDown_TargetID_Advanced.Value.ToString()) ' add text to ListView
            SerialPort_Debugging.Write("TO:" + NumericUpDown_TargetID_Advanced.Value.ToString()) ' send data
            Select Case ComboBox_LineEnd.SelectedIndex ' append line end
                Case 0 ' NL
                    SerialPort_Debugging.Write(vbLf)
                Case 1 ' CR
                    SerialPort_Debugging.Write(vbCr)
                Case 2 ' NL+CR
                    SerialPort_Debugging.Write(vbCrLf)
                Case 3 ' No end

            End Select
            TextBox_senden.Focus()
        Else
            MessageBox.Show("COM-Port not opened")
        End If
    End Sub

End Class
