Imports AppSettings = WirelessHexProgrammer.My.MySettings

''' <summary>
''' The start, the saved settings, the hex file, the port list, clearing the log and the window
''' on top.
''' </summary>
Public Class Form1Tests

    ' Starts the program as its Main does; once its main form is up, act runs on it and the form
    ' is closed, so that My.Application shuts down as after a user's close.
    Private Shared Sub RunProgram(act As Action(Of Form1))
        ' Each test starts the program afresh on the shared UI thread. A failure inside act is
        ' kept rather than thrown, because an exception in the Idle handler would escape into the
        ' message loop of Main before the form could close.
        Ui.Run(Sub()
                   Dim failure As Exception = Nothing
                   Dim onIdle As EventHandler = Nothing
                   ' Application.Idle fires each time the message queue empties. The handler
                   ' removes itself first so that act runs once, on the first idle after the main
                   ' form is up.
                   onIdle = Sub()
                                RemoveHandler Application.Idle, onIdle
                                ' Single fails the test if no Form1 is open or more than one is.
                                Dim form As Form1 = Application.OpenForms.OfType(Of Form1).Single()
                                Try
                                    act(form)
                                Catch ex As Exception
                                    failure = ex
                                End Try
                                ' The form closes whether act passed or failed. Otherwise the
                                ' message loop of Main would never end, and Ui.Run would give up
                                ' with a timeout after a minute.
                                form.Close()
                            End Sub
                   AddHandler Application.Idle, onIdle
                   ' Main blocks in its message loop until the main form closes, so the Idle
                   ' handler has to be added before this call.
                   WirelessHexProgrammer.My.MyApplication.Main({})
                   ' This is rethrown only after Main has returned, so the failing assertion
                   ' reaches xUnit with the program already shut down.
                   If failure IsNot Nothing Then Throw failure
               End Sub)
    End Sub

    <Fact>
    Public Sub Start_opens_Form1_with_its_tabs_ports_and_instruction()
        Using gateway As New GatewayProcess(5)
            ' Reset runs on the UI thread before the start, so the form comes up with the default
            ' settings checked below.
            Ui.Run(Sub() AppSettings.Default.Reset())
            RunProgram(Sub(form)
                           Assert.Equal("WirelessHexProgrammer", form.Text)
                           Assert.Equal({"Main", "Advanced", "Info"}, form.TabControl1.TabPages.Cast(Of TabPage).Select(Function(p) p.Text))
                           Assert.Contains(GatewayProcess.Port, form.ListBox_ComPorts.Items.Cast(Of String))
                           Assert.Contains("Start programming", form.Label2.Text)
                           ' 115200 baud and "3 (fast)" are what the default settings give after
                           ' the Reset above.
                           Assert.Equal("115200", form.ComboBox_Baudrate.SelectedItem)
                           Assert.Equal("3 (fast)", form.ComboBox_lines_per_packet.SelectedItem)
                           Assert.True(form.TopMost)
                       End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Settings_chosen_before_closing_come_back_at_the_next_start()
        ' HexFile(4) holds three data records and the EOF record.
        Dim file As String = HexFile(4)
        Ui.Run(Sub()
                   AppSettings.Default.Reset()
                   ' Saving the defaults first keeps values persisted by earlier tests from
                   ' leaking into what this test reads back.
                   AppSettings.Default.Save()
               End Sub)
        ' Every value is changed away from its default, so each assertion of the second start can
        ' only pass if closing the form saved it.
        RunProgram(Sub(form)
                       form.ComboBox_Baudrate.SelectedItem = "57600"
                       form.NumericUpDown_TargetID.Value = 7
                       form.ComboBox_lines_per_packet.SelectedItem = "1 (slow)"
                       form.ComboBox_LineEnd.SelectedItem = "NL+CR"
                       form.TextBox_filePath.Text = file
                       form.TabControl1.SelectedIndex = 1
                       form.CheckBox_Autoscroll.Checked = False
                       form.CheckBox_ImVordergrund.Checked = False
                       form.Size = New Size(600, 520)
                   End Sub)
        ' Reload drops the in-memory values and rereads what was persisted, so the second start
        ' sees only what the close wrote.
        Ui.Run(Sub() AppSettings.Default.Reload())
        RunProgram(Sub(form)
                       Assert.Equal("57600", form.ComboBox_Baudrate.SelectedItem)
                       Assert.Equal(7D, form.NumericUpDown_TargetID.Value)
                       ' The target ID chosen on the Main tab also shows on the Advanced tab.
                       Assert.Equal(7D, form.NumericUpDown_TargetID_Advanced.Value)
                       Assert.Equal("1 (slow)", form.ComboBox_lines_per_packet.SelectedItem)
                       Assert.Equal("NL+CR", form.ComboBox_LineEnd.SelectedItem)
                       Assert.Equal(file, form.TextBox_filePath.Text)
                       ' Three data records at one line per packet give an estimate of 3 packets.
                       Assert.Equal("3", form.ToolStripStatusLabel_Length.Text)
                       Assert.False(form.CheckBox_Autoscroll.Checked)
                       Assert.False(form.TopMost)
                       Assert.Equal(New Size(600, 520), form.Size)
                   End Sub)
    End Sub

    <Fact>
    Public Sub A_hex_file_shows_its_packet_estimate_for_the_lines_per_packet()
        Ui.Run(Sub()
                   Using form As Form1 = NewForm1()
                       form.TextBox_filePath.Text = HexFile(101)
                       ' 100 data records at 3 lines per packet give 100 / 3 rounded up, which is
                       ' 34. At 2 lines it is 50 and at 1 line it is 100. The EOF record is not
                       ' counted.
                       Assert.Equal("34", form.ToolStripStatusLabel_Length.Text)
                       ' A readable .hex path leaves the box at the window colour.
                       Assert.Equal(SystemColors.Window, form.TextBox_filePath.BackColor)
                       form.ComboBox_lines_per_packet.SelectedItem = "2 (medium)"
                       Assert.Equal("50", form.ToolStripStatusLabel_Length.Text)
                       form.ComboBox_lines_per_packet.SelectedItem = "1 (slow)"
                       Assert.Equal("100", form.ToolStripStatusLabel_Length.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub A_missing_or_other_file_gives_no_packets()
        Ui.Run(Sub()
                   Using form As Form1 = NewForm1()
                       form.TextBox_filePath.Text = HexFile(101, ".txt")
                       Assert.Equal("0", form.ToolStripStatusLabel_Length.Text)
                       ' A path with another extension turns the box light yellow and estimates no
                       ' packets.
                       Assert.Equal(Color.FromArgb(255, 255, 192), form.TextBox_filePath.BackColor)
                       form.TextBox_filePath.Text = Path.Combine(Path.GetTempPath(), "missing.hex")
                       Assert.Equal("0", form.ToolStripStatusLabel_Length.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub A_dropped_hex_file_is_taken_and_any_other_is_refused()
        Ui.Run(Sub()
                   Using form As Form1 = NewForm1()
                       Dim drop = Sub(file As String)
                                      Dim data As New DataObject(DataFormats.FileDrop, {file})
                                      ' OnDragDrop is protected on Form, so calling it through
                                      ' reflection raises DragDrop without a real drag session.
                                      Dim onDragDrop = GetType(Form).GetMethod("OnDragDrop", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance)
                                      onDragDrop.Invoke(form, {New DragEventArgs(data, 0, 0, 0, DragDropEffects.All, DragDropEffects.All)})
                                  End Sub
                       Dim hex As String = HexFile(4)
                       drop(hex)
                       Assert.Equal(hex, form.TextBox_filePath.Text)
                       ' Three data records fit in one packet at the default 3 lines per packet.
                       Assert.Equal("1", form.ToolStripStatusLabel_Length.Text)

                       ' The refusal shows a modal message box. AnswerMessageBoxes clicks it away,
                       ' since otherwise the UI thread would stay blocked in it.
                       Dim texts = Ui.AnswerMessageBoxes(Sub() drop(HexFile(4, ".bin")))
                       Assert.Equal({"Please select .hex-file"}, texts)
                       ' The refused drop leaves the earlier path and its estimate in place.
                       Assert.Equal(hex, form.TextBox_filePath.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Refresh_and_tab_changes_list_the_ports_and_select_the_saved_one()
        Using gateway As New GatewayProcess(5)
            Ui.Run(Sub()
                       Using form As Form1 = NewForm1()
                           form.Button_Refresh_ComPort.PerformClick()
                           Assert.Contains(GatewayProcess.Port, form.ListBox_ComPorts.Items.Cast(Of String))
                           form.ListBox_ComPorts.SelectedItem = GatewayProcess.Port
                           ' Choosing a port stores it in the settings at once, with no save step.
                           Assert.Equal(GatewayProcess.Port, AppSettings.Default.ComPort_Selected)

                           form.TabControl1.SelectedIndex = 1
                           ' Switching to the Advanced tab copies the list and the selection from
                           ' the Main tab.
                           Assert.Equal(form.ListBox_ComPorts.Items.Cast(Of String), form.ListBox_ComPorts_Advanced.Items.Cast(Of String))
                           Assert.Equal(GatewayProcess.Port, form.ListBox_ComPorts_Advanced.SelectedItem)
                           ' The list is emptied first so that the refresh on the Advanced tab has
                           ' to fill it by itself.
                           form.ListBox_ComPorts_Advanced.Items.Clear()
                           form.Button_Refresh_ComPort_Advanced.PerformClick()
                           Assert.Contains(GatewayProcess.Port, form.ListBox_ComPorts_Advanced.Items.Cast(Of String))
                           form.ListBox_ComPorts_Advanced.SelectedItem = GatewayProcess.Port

                           form.TabControl1.SelectedIndex = 0
                           ' Going back to the Main tab selects the port chosen on the Advanced
                           ' tab.
                           Assert.Equal(GatewayProcess.Port, form.ListBox_ComPorts.SelectedItem)
                       End Using
                   End Sub)
        End Using
    End Sub

    <Fact>
    Public Sub Clear_log_sets_logs_progress_counter_and_stopwatch_back()
        Ui.Run(Sub()
                   Using form As Form1 = NewForm1()
                       form.RichTextBox_RxTx.Text = "Tx: FLX?"
                       form.TextBox_StatusMessage.Text = "Success."
                       form.ProgressBar1.Value = 50
                       form.ToolStripStatusLabel_count.Text = "12"
                       form.Label_stopwatch.Text = "00:03.25"
                       ' Each value set above is one that the clear has to reset.
                       form.Button_ClearLog.PerformClick()
                       Assert.Equal("", form.RichTextBox_RxTx.Text)
                       Assert.Equal("", form.TextBox_StatusMessage.Text)
                       Assert.Equal(0, form.ProgressBar1.Value)
                       Assert.Equal("0", form.ToolStripStatusLabel_count.Text)
                       Assert.Equal("00:00.00", form.Label_stopwatch.Text)
                   End Using
               End Sub)
    End Sub

    <Fact>
    Public Sub Always_on_top_follows_its_checkbox()
        Ui.Run(Sub()
                   Using form As Form1 = NewForm1()
                       ' The checkbox starts checked with default settings, so unchecking it first
                       ' tests both directions.
                       form.CheckBox_ImVordergrund.Checked = False
                       Assert.False(form.TopMost)
                       form.CheckBox_ImVordergrund.Checked = True
                       Assert.True(form.TopMost)
                   End Using
               End Sub)
    End Sub
End Class
