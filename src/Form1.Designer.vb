<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form1
    Inherits System.Windows.Forms.Form

    'Das Formular überschreibt den Löschvorgang, um die Komponentenliste zu bereinigen.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Wird vom Windows Form-Designer benötigt.
    Private components As System.ComponentModel.IContainer

    'Hinweis: Die folgende Prozedur ist für den Windows Form-Designer erforderlich.
    'Das Bearbeiten ist mit dem Windows Form-Designer möglich.  
    'Das Bearbeiten mit dem Code-Editor ist nicht möglich.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form1))
        Me.ListBox_ComPorts = New System.Windows.Forms.ListBox()
        Me.ComboBox_Baudrate = New System.Windows.Forms.ComboBox()
        Me.Button_ClearLog = New System.Windows.Forms.Button()
        Me.Button_send = New System.Windows.Forms.Button()
        Me.TextBox_senden = New System.Windows.Forms.TextBox()
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.Button_StartProgramming = New System.Windows.Forms.Button()
        Me.Button_Refresh_ComPort = New System.Windows.Forms.Button()
        Me.TextBox_StatusMessage = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage_Main = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.TextBox_filePath = New System.Windows.Forms.TextBox()
        Me.Button_OpenFile = New System.Windows.Forms.Button()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.NumericUpDown_TargetID = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.RichTextBox_RxTx = New System.Windows.Forms.RichTextBox()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabPage_Advanced = New System.Windows.Forms.TabPage()
        Me.GroupBox9 = New System.Windows.Forms.GroupBox()
        Me.Button_TO = New System.Windows.Forms.Button()
        Me.Button_FLX = New System.Windows.Forms.Button()
        Me.CheckBox_OpenCloseComPort = New System.Windows.Forms.CheckBox()
        Me.Button_ClearLog_Advanced = New System.Windows.Forms.Button()
        Me.ComboBox_LineEnd = New System.Windows.Forms.ComboBox()
        Me.CheckBox_Autoscroll = New System.Windows.Forms.CheckBox()
        Me.ListView_advanced = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.ComboBox_lines_per_packet = New System.Windows.Forms.ComboBox()
        Me.CheckBox_ImVordergrund = New System.Windows.Forms.CheckBox()
        Me.ListBox_ComPorts_Advanced = New System.Windows.Forms.ListBox()
        Me.NumericUpDown_TargetID_Advanced = New System.Windows.Forms.NumericUpDown()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Button_Refresh_ComPort_Advanced = New System.Windows.Forms.Button()
        Me.TabPage_Info = New System.Windows.Forms.TabPage()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.LinkLabel2 = New System.Windows.Forms.LinkLabel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel6 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel5 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_count = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel_Length = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel3 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar()
        Me.Label_stopwatch = New System.Windows.Forms.Label()
        Me.SerialPort_Debugging = New System.IO.Ports.SerialPort(Me.components)
        Me.TabControl1.SuspendLayout()
        Me.TabPage_Main.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        CType(Me.NumericUpDown_TargetID, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage_Advanced.SuspendLayout()
        Me.GroupBox9.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.NumericUpDown_TargetID_Advanced, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage_Info.SuspendLayout()
        Me.GroupBox4.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'ListBox_ComPorts
        '
        Me.ListBox_ComPorts.FormattingEnabled = True
        Me.ListBox_ComPorts.Location = New System.Drawing.Point(5, 31)
        Me.ListBox_ComPorts.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBox_ComPorts.Name = "ListBox_ComPorts"
        Me.ListBox_ComPorts.Size = New System.Drawing.Size(65, 82)
        Me.ListBox_ComPorts.TabIndex = 2
        '
        'ComboBox_Baudrate
        '
        Me.ComboBox_Baudrate.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_Baudrate.FormattingEnabled = True
        Me.ComboBox_Baudrate.Items.AddRange(New Object() {"9600", "19200", "38400", "57600", "115200"})
        Me.ComboBox_Baudrate.Location = New System.Drawing.Point(156, 31)
        Me.ComboBox_Baudrate.Margin = New System.Windows.Forms.Padding(2)
        Me.ComboBox_Baudrate.Name = "ComboBox_Baudrate"
        Me.ComboBox_Baudrate.Size = New System.Drawing.Size(61, 21)
        Me.ComboBox_Baudrate.TabIndex = 5
        Me.ComboBox_Baudrate.Text = "115200"
        '
        'Button_ClearLog
        '
        Me.Button_ClearLog.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_ClearLog.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ClearLog.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ClearLog.Location = New System.Drawing.Point(74, 59)
        Me.Button_ClearLog.Name = "Button_ClearLog"
        Me.Button_ClearLog.Size = New System.Drawing.Size(58, 23)
        Me.Button_ClearLog.TabIndex = 10
        Me.Button_ClearLog.Text = "Clear log"
        Me.Button_ClearLog.UseVisualStyleBackColor = True
        '
        'Button_send
        '
        Me.Button_send.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_send.Enabled = False
        Me.Button_send.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_send.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_send.Location = New System.Drawing.Point(608, 19)
        Me.Button_send.Name = "Button_send"
        Me.Button_send.Size = New System.Drawing.Size(58, 23)
        Me.Button_send.TabIndex = 17
        Me.Button_send.Text = "Send"
        Me.Button_send.UseVisualStyleBackColor = True
        '
        'TextBox_senden
        '
        Me.TextBox_senden.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_senden.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_senden.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_senden.Location = New System.Drawing.Point(6, 19)
        Me.TextBox_senden.Name = "TextBox_senden"
        Me.TextBox_senden.Size = New System.Drawing.Size(596, 23)
        Me.TextBox_senden.TabIndex = 18
        '
        'SerialPort1
        '
        Me.SerialPort1.BaudRate = 115200
        '
        'Button_StartProgramming
        '
        Me.Button_StartProgramming.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_StartProgramming.BackColor = System.Drawing.Color.PaleGreen
        Me.Button_StartProgramming.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_StartProgramming.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_StartProgramming.Location = New System.Drawing.Point(5, 118)
        Me.Button_StartProgramming.Name = "Button_StartProgramming"
        Me.Button_StartProgramming.Size = New System.Drawing.Size(127, 28)
        Me.Button_StartProgramming.TabIndex = 19
        Me.Button_StartProgramming.Text = "Start programming"
        Me.Button_StartProgramming.UseVisualStyleBackColor = False
        '
        'Button_Refresh_ComPort
        '
        Me.Button_Refresh_ComPort.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_Refresh_ComPort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Refresh_ComPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Refresh_ComPort.Location = New System.Drawing.Point(74, 90)
        Me.Button_Refresh_ComPort.Name = "Button_Refresh_ComPort"
        Me.Button_Refresh_ComPort.Size = New System.Drawing.Size(58, 23)
        Me.Button_Refresh_ComPort.TabIndex = 21
        Me.Button_Refresh_ComPort.Text = "Refresh"
        Me.Button_Refresh_ComPort.UseVisualStyleBackColor = True
        '
        'TextBox_StatusMessage
        '
        Me.TextBox_StatusMessage.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_StatusMessage.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_StatusMessage.Location = New System.Drawing.Point(6, 20)
        Me.TextBox_StatusMessage.Multiline = True
        Me.TextBox_StatusMessage.Name = "TextBox_StatusMessage"
        Me.TextBox_StatusMessage.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox_StatusMessage.Size = New System.Drawing.Size(520, 128)
        Me.TextBox_StatusMessage.TabIndex = 22
        '
        'Label4
        '
        Me.Label4.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label4.AutoSize = True
        Me.Label4.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label4.Location = New System.Drawing.Point(72, 16)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(47, 13)
        Me.Label4.TabIndex = 25
        Me.Label4.Text = "Node ID"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'TabControl1
        '
        Me.TabControl1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl1.Controls.Add(Me.TabPage_Main)
        Me.TabControl1.Controls.Add(Me.TabPage_Advanced)
        Me.TabControl1.Controls.Add(Me.TabPage_Info)
        Me.TabControl1.Location = New System.Drawing.Point(-4, 3)
        Me.TabControl1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(691, 452)
        Me.TabControl1.TabIndex = 32
        '
        'TabPage_Main
        '
        Me.TabPage_Main.Controls.Add(Me.GroupBox7)
        Me.TabPage_Main.Controls.Add(Me.GroupBox5)
        Me.TabPage_Main.Controls.Add(Me.GroupBox1)
        Me.TabPage_Main.Controls.Add(Me.GroupBox2)
        Me.TabPage_Main.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Main.Name = "TabPage_Main"
        Me.TabPage_Main.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Main.Size = New System.Drawing.Size(683, 426)
        Me.TabPage_Main.TabIndex = 0
        Me.TabPage_Main.Text = "Main"
        '
        'GroupBox7
        '
        Me.GroupBox7.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox7.Controls.Add(Me.TextBox_filePath)
        Me.GroupBox7.Controls.Add(Me.Button_OpenFile)
        Me.GroupBox7.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox7.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(673, 46)
        Me.GroupBox7.TabIndex = 39
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "Hex-file path"
        '
        'TextBox_filePath
        '
        Me.TextBox_filePath.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox_filePath.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TextBox_filePath.DataBindings.Add(New System.Windows.Forms.Binding("Text", My.MySettings.Default, "Filepath", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.TextBox_filePath.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.TextBox_filePath.Location = New System.Drawing.Point(5, 15)
        Me.TextBox_filePath.Margin = New System.Windows.Forms.Padding(2)
        Me.TextBox_filePath.Name = "TextBox_filePath"
        Me.TextBox_filePath.Size = New System.Drawing.Size(588, 23)
        Me.TextBox_filePath.TabIndex = 31
        Me.TextBox_filePath.Text = My.MySettings.Default.Filepath
        '
        'Button_OpenFile
        '
        Me.Button_OpenFile.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_OpenFile.BackgroundImageLayout = System.Windows.Forms.ImageLayout.None
        Me.Button_OpenFile.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_OpenFile.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_OpenFile.Location = New System.Drawing.Point(597, 15)
        Me.Button_OpenFile.Margin = New System.Windows.Forms.Padding(2)
        Me.Button_OpenFile.Name = "Button_OpenFile"
        Me.Button_OpenFile.Size = New System.Drawing.Size(71, 23)
        Me.Button_OpenFile.TabIndex = 30
        Me.Button_OpenFile.Text = "Open file"
        Me.Button_OpenFile.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox5.Controls.Add(Me.ListBox_ComPorts)
        Me.GroupBox5.Controls.Add(Me.Button_StartProgramming)
        Me.GroupBox5.Controls.Add(Me.Button_ClearLog)
        Me.GroupBox5.Controls.Add(Me.Label6)
        Me.GroupBox5.Controls.Add(Me.Button_Refresh_ComPort)
        Me.GroupBox5.Controls.Add(Me.Label4)
        Me.GroupBox5.Controls.Add(Me.NumericUpDown_TargetID)
        Me.GroupBox5.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox5.Location = New System.Drawing.Point(542, 58)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(137, 154)
        Me.GroupBox5.TabIndex = 38
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "Settings"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label6.Location = New System.Drawing.Point(2, 16)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(55, 13)
        Me.Label6.TabIndex = 35
        Me.Label6.Text = "COM-port:"
        '
        'NumericUpDown_TargetID
        '
        Me.NumericUpDown_TargetID.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.NumericUpDown_TargetID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown_TargetID.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "TargetNodeID", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown_TargetID.Location = New System.Drawing.Point(75, 31)
        Me.NumericUpDown_TargetID.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_TargetID.Name = "NumericUpDown_TargetID"
        Me.NumericUpDown_TargetID.Size = New System.Drawing.Size(57, 20)
        Me.NumericUpDown_TargetID.TabIndex = 35
        Me.NumericUpDown_TargetID.Value = My.MySettings.Default.TargetNodeID
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.RichTextBox_RxTx)
        Me.GroupBox1.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox1.Location = New System.Drawing.Point(6, 218)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(673, 206)
        Me.GroupBox1.TabIndex = 37
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Serial transmission"
        '
        'RichTextBox_RxTx
        '
        Me.RichTextBox_RxTx.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.RichTextBox_RxTx.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.RichTextBox_RxTx.Location = New System.Drawing.Point(5, 19)
        Me.RichTextBox_RxTx.Name = "RichTextBox_RxTx"
        Me.RichTextBox_RxTx.Size = New System.Drawing.Size(663, 181)
        Me.RichTextBox_RxTx.TabIndex = 35
        Me.RichTextBox_RxTx.Text = ""
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.TextBox_StatusMessage)
        Me.GroupBox2.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox2.Location = New System.Drawing.Point(6, 58)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(532, 154)
        Me.GroupBox2.TabIndex = 36
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Log"
        '
        'TabPage_Advanced
        '
        Me.TabPage_Advanced.Controls.Add(Me.GroupBox9)
        Me.TabPage_Advanced.Controls.Add(Me.GroupBox6)
        Me.TabPage_Advanced.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Advanced.Name = "TabPage_Advanced"
        Me.TabPage_Advanced.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Advanced.Size = New System.Drawing.Size(683, 426)
        Me.TabPage_Advanced.TabIndex = 1
        Me.TabPage_Advanced.Text = "Advanced"
        '
        'GroupBox9
        '
        Me.GroupBox9.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox9.Controls.Add(Me.Button_TO)
        Me.GroupBox9.Controls.Add(Me.Button_FLX)
        Me.GroupBox9.Controls.Add(Me.CheckBox_OpenCloseComPort)
        Me.GroupBox9.Controls.Add(Me.Button_ClearLog_Advanced)
        Me.GroupBox9.Controls.Add(Me.ComboBox_LineEnd)
        Me.GroupBox9.Controls.Add(Me.Button_send)
        Me.GroupBox9.Controls.Add(Me.CheckBox_Autoscroll)
        Me.GroupBox9.Controls.Add(Me.TextBox_senden)
        Me.GroupBox9.Controls.Add(Me.ListView_advanced)
        Me.GroupBox9.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox9.Location = New System.Drawing.Point(6, 133)
        Me.GroupBox9.Name = "GroupBox9"
        Me.GroupBox9.Size = New System.Drawing.Size(671, 293)
        Me.GroupBox9.TabIndex = 47
        Me.GroupBox9.TabStop = False
        Me.GroupBox9.Text = "Serial monitor / debugging"
        '
        'Button_TO
        '
        Me.Button_TO.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_TO.Enabled = False
        Me.Button_TO.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_TO.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_TO.Location = New System.Drawing.Point(555, 47)
        Me.Button_TO.Name = "Button_TO"
        Me.Button_TO.Size = New System.Drawing.Size(47, 23)
        Me.Button_TO.TabIndex = 47
        Me.Button_TO.Text = "TO:ID"
        Me.Button_TO.UseVisualStyleBackColor = True
        '
        'Button_FLX
        '
        Me.Button_FLX.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_FLX.Enabled = False
        Me.Button_FLX.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_FLX.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_FLX.Location = New System.Drawing.Point(502, 47)
        Me.Button_FLX.Name = "Button_FLX"
        Me.Button_FLX.Size = New System.Drawing.Size(47, 23)
        Me.Button_FLX.TabIndex = 46
        Me.Button_FLX.Text = "FLX?"
        Me.Button_FLX.UseVisualStyleBackColor = True
        '
        'CheckBox_OpenCloseComPort
        '
        Me.CheckBox_OpenCloseComPort.Appearance = System.Windows.Forms.Appearance.Button
        Me.CheckBox_OpenCloseComPort.BackColor = System.Drawing.Color.PaleGreen
        Me.CheckBox_OpenCloseComPort.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.CheckBox_OpenCloseComPort.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_OpenCloseComPort.Location = New System.Drawing.Point(6, 46)
        Me.CheckBox_OpenCloseComPort.Name = "CheckBox_OpenCloseComPort"
        Me.CheckBox_OpenCloseComPort.Size = New System.Drawing.Size(97, 25)
        Me.CheckBox_OpenCloseComPort.TabIndex = 45
        Me.CheckBox_OpenCloseComPort.Text = "Open COM-port"
        Me.CheckBox_OpenCloseComPort.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.CheckBox_OpenCloseComPort.UseVisualStyleBackColor = False
        '
        'Button_ClearLog_Advanced
        '
        Me.Button_ClearLog_Advanced.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Button_ClearLog_Advanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_ClearLog_Advanced.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_ClearLog_Advanced.Location = New System.Drawing.Point(608, 47)
        Me.Button_ClearLog_Advanced.Name = "Button_ClearLog_Advanced"
        Me.Button_ClearLog_Advanced.Size = New System.Drawing.Size(58, 23)
        Me.Button_ClearLog_Advanced.TabIndex = 10
        Me.Button_ClearLog_Advanced.Text = "Clear log"
        Me.Button_ClearLog_Advanced.UseVisualStyleBackColor = True
        '
        'ComboBox_LineEnd
        '
        Me.ComboBox_LineEnd.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ComboBox_LineEnd.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_LineEnd.FormattingEnabled = True
        Me.ComboBox_LineEnd.Items.AddRange(New Object() {"NewLine NL", "CarriageReturn CR", "NL+CR", "No line end"})
        Me.ComboBox_LineEnd.Location = New System.Drawing.Point(379, 48)
        Me.ComboBox_LineEnd.Name = "ComboBox_LineEnd"
        Me.ComboBox_LineEnd.Size = New System.Drawing.Size(117, 21)
        Me.ComboBox_LineEnd.TabIndex = 43
        Me.ComboBox_LineEnd.Text = "NewLine NL"
        '
        'CheckBox_Autoscroll
        '
        Me.CheckBox_Autoscroll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.CheckBox_Autoscroll.AutoSize = True
        Me.CheckBox_Autoscroll.Checked = My.MySettings.Default.AutoScroll
        Me.CheckBox_Autoscroll.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_Autoscroll.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "AutoScroll", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox_Autoscroll.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_Autoscroll.Location = New System.Drawing.Point(302, 51)
        Me.CheckBox_Autoscroll.Name = "CheckBox_Autoscroll"
        Me.CheckBox_Autoscroll.Size = New System.Drawing.Size(72, 17)
        Me.CheckBox_Autoscroll.TabIndex = 43
        Me.CheckBox_Autoscroll.Text = "Autoscroll"
        Me.CheckBox_Autoscroll.UseVisualStyleBackColor = True
        '
        'ListView_advanced
        '
        Me.ListView_advanced.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ListView_advanced.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.ListView_advanced.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2})
        Me.ListView_advanced.GridLines = True
        Me.ListView_advanced.Location = New System.Drawing.Point(6, 75)
        Me.ListView_advanced.Name = "ListView_advanced"
        Me.ListView_advanced.Size = New System.Drawing.Size(660, 212)
        Me.ListView_advanced.TabIndex = 42
        Me.ListView_advanced.UseCompatibleStateImageBehavior = False
        Me.ListView_advanced.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "Receive/send"
        Me.ColumnHeader1.Width = 571
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "Timestamp"
        Me.ColumnHeader2.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.ColumnHeader2.Width = 87
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label12)
        Me.GroupBox6.Controls.Add(Me.ComboBox_lines_per_packet)
        Me.GroupBox6.Controls.Add(Me.CheckBox_ImVordergrund)
        Me.GroupBox6.Controls.Add(Me.ListBox_ComPorts_Advanced)
        Me.GroupBox6.Controls.Add(Me.NumericUpDown_TargetID_Advanced)
        Me.GroupBox6.Controls.Add(Me.Label10)
        Me.GroupBox6.Controls.Add(Me.Label11)
        Me.GroupBox6.Controls.Add(Me.ComboBox_Baudrate)
        Me.GroupBox6.Controls.Add(Me.Label7)
        Me.GroupBox6.Controls.Add(Me.Button_Refresh_ComPort_Advanced)
        Me.GroupBox6.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(291, 121)
        Me.GroupBox6.TabIndex = 39
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "Settings"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label12.Location = New System.Drawing.Point(72, 16)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(50, 13)
        Me.Label12.TabIndex = 25
        Me.Label12.Text = "Node ID:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ComboBox_lines_per_packet
        '
        Me.ComboBox_lines_per_packet.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.ComboBox_lines_per_packet.FormattingEnabled = True
        Me.ComboBox_lines_per_packet.Items.AddRange(New Object() {"1 (slow)", "2 (medium)", "3 (fast)"})
        Me.ComboBox_lines_per_packet.Location = New System.Drawing.Point(156, 72)
        Me.ComboBox_lines_per_packet.Name = "ComboBox_lines_per_packet"
        Me.ComboBox_lines_per_packet.Size = New System.Drawing.Size(82, 21)
        Me.ComboBox_lines_per_packet.TabIndex = 8
        Me.ComboBox_lines_per_packet.Text = "3 (fast)"
        '
        'CheckBox_ImVordergrund
        '
        Me.CheckBox_ImVordergrund.AutoSize = True
        Me.CheckBox_ImVordergrund.Checked = My.MySettings.Default.OnTop
        Me.CheckBox_ImVordergrund.CheckState = System.Windows.Forms.CheckState.Checked
        Me.CheckBox_ImVordergrund.DataBindings.Add(New System.Windows.Forms.Binding("Checked", My.MySettings.Default, "OnTop", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.CheckBox_ImVordergrund.ForeColor = System.Drawing.SystemColors.ControlText
        Me.CheckBox_ImVordergrund.Location = New System.Drawing.Point(156, 97)
        Me.CheckBox_ImVordergrund.Margin = New System.Windows.Forms.Padding(2)
        Me.CheckBox_ImVordergrund.Name = "CheckBox_ImVordergrund"
        Me.CheckBox_ImVordergrund.Size = New System.Drawing.Size(133, 17)
        Me.CheckBox_ImVordergrund.TabIndex = 0
        Me.CheckBox_ImVordergrund.Text = "Window always on top"
        Me.CheckBox_ImVordergrund.UseVisualStyleBackColor = True
        '
        'ListBox_ComPorts_Advanced
        '
        Me.ListBox_ComPorts_Advanced.FormattingEnabled = True
        Me.ListBox_ComPorts_Advanced.Location = New System.Drawing.Point(5, 32)
        Me.ListBox_ComPorts_Advanced.Margin = New System.Windows.Forms.Padding(2)
        Me.ListBox_ComPorts_Advanced.Name = "ListBox_ComPorts_Advanced"
        Me.ListBox_ComPorts_Advanced.Size = New System.Drawing.Size(65, 82)
        Me.ListBox_ComPorts_Advanced.TabIndex = 19
        '
        'NumericUpDown_TargetID_Advanced
        '
        Me.NumericUpDown_TargetID_Advanced.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.NumericUpDown_TargetID_Advanced.DataBindings.Add(New System.Windows.Forms.Binding("Value", My.MySettings.Default, "TargetNodeID", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.NumericUpDown_TargetID_Advanced.Location = New System.Drawing.Point(75, 32)
        Me.NumericUpDown_TargetID_Advanced.Maximum = New Decimal(New Integer() {255, 0, 0, 0})
        Me.NumericUpDown_TargetID_Advanced.Name = "NumericUpDown_TargetID_Advanced"
        Me.NumericUpDown_TargetID_Advanced.Size = New System.Drawing.Size(57, 20)
        Me.NumericUpDown_TargetID_Advanced.TabIndex = 35
        Me.NumericUpDown_TargetID_Advanced.Value = My.MySettings.Default.TargetNodeID
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label10.Location = New System.Drawing.Point(153, 56)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(124, 13)
        Me.Label10.TabIndex = 7
        Me.Label10.Text = "Hex-lines per RF packet:"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label11.Location = New System.Drawing.Point(2, 16)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(55, 13)
        Me.Label11.TabIndex = 35
        Me.Label11.Text = "COM-port:"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label7.Location = New System.Drawing.Point(153, 16)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 13)
        Me.Label7.TabIndex = 6
        Me.Label7.Text = "COM-port baudrate:"
        '
        'Button_Refresh_ComPort_Advanced
        '
        Me.Button_Refresh_ComPort_Advanced.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.Button_Refresh_ComPort_Advanced.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Button_Refresh_ComPort_Advanced.Location = New System.Drawing.Point(75, 91)
        Me.Button_Refresh_ComPort_Advanced.Name = "Button_Refresh_ComPort_Advanced"
        Me.Button_Refresh_ComPort_Advanced.Size = New System.Drawing.Size(65, 23)
        Me.Button_Refresh_ComPort_Advanced.TabIndex = 21
        Me.Button_Refresh_ComPort_Advanced.Text = "Refresh"
        Me.Button_Refresh_ComPort_Advanced.UseVisualStyleBackColor = True
        '
        'TabPage_Info
        '
        Me.TabPage_Info.BackColor = System.Drawing.SystemColors.Control
        Me.TabPage_Info.Controls.Add(Me.GroupBox4)
        Me.TabPage_Info.Controls.Add(Me.GroupBox3)
        Me.TabPage_Info.Location = New System.Drawing.Point(4, 22)
        Me.TabPage_Info.Name = "TabPage_Info"
        Me.TabPage_Info.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage_Info.Size = New System.Drawing.Size(683, 426)
        Me.TabPage_Info.TabIndex = 2
        Me.TabPage_Info.Text = "Info"
        '
        'GroupBox4
        '
        Me.GroupBox4.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox4.Controls.Add(Me.Label9)
        Me.GroupBox4.Controls.Add(Me.LinkLabel2)
        Me.GroupBox4.Controls.Add(Me.Label3)
        Me.GroupBox4.Controls.Add(Me.LinkLabel1)
        Me.GroupBox4.Controls.Add(Me.Label5)
        Me.GroupBox4.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox4.Location = New System.Drawing.Point(6, 167)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(671, 158)
        Me.GroupBox4.TabIndex = 24
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "About"
        '
        'Label9
        '
        Me.Label9.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label9.Location = New System.Drawing.Point(6, 16)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(470, 34)
        Me.Label9.TabIndex = 27
        Me.Label9.Text = "Many thanks to Sam @ LowPowerLab.com for the developing and sharing of all the w" & _
            "ork for the Moteino and the RFM-/WirelessProgramming-Library!"
        '
        'LinkLabel2
        '
        Me.LinkLabel2.AutoSize = True
        Me.LinkLabel2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel2.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel2.Location = New System.Drawing.Point(6, 78)
        Me.LinkLabel2.Name = "LinkLabel2"
        Me.LinkLabel2.Size = New System.Drawing.Size(168, 13)
        Me.LinkLabel2.TabIndex = 26
        Me.LinkLabel2.TabStop = True
        Me.LinkLabel2.Text = "http://lowpowerlab.com/Moteino/"
        '
        'Label3
        '
        Me.Label3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label3.ForeColor = System.Drawing.Color.Maroon
        Me.Label3.Location = New System.Drawing.Point(6, 110)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(659, 41)
        Me.Label3.TabIndex = 21
        Me.Label3.Text = "Microsoft Visual Basic 2015" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "System requirement: .NET-Framework 3.5 or higher" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Copyright (c) 2016 by Jane Doe"
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel1.LinkColor = System.Drawing.SystemColors.ControlText
        Me.LinkLabel1.Location = New System.Drawing.Point(6, 63)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(125, 13)
        Me.LinkLabel1.TabIndex = 25
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "http://lowpowerlab.com/"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label5.Location = New System.Drawing.Point(6, 50)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(126, 13)
        Me.Label5.TabIndex = 22
        Me.Label5.Text = "For more information visit:"
        '
        'GroupBox3
        '
        Me.GroupBox3.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox3.Controls.Add(Me.Label2)
        Me.GroupBox3.ForeColor = System.Drawing.Color.Blue
        Me.GroupBox3.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(671, 155)
        Me.GroupBox3.TabIndex = 23
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "Instruction"
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.ForeColor = System.Drawing.SystemColors.ControlText
        Me.Label2.Location = New System.Drawing.Point(6, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(437, 136)
        Me.Label2.TabIndex = 22
        Me.Label2.Text = resources.GetString("Label2.Text")
        '
        'Label8
        '
        Me.Label8.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label8.Location = New System.Drawing.Point(638, 2)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(41, 20)
        Me.Label8.TabIndex = 33
        Me.Label8.Text = "v1.1"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel6, Me.ToolStripStatusLabel5, Me.ToolStripStatusLabel_count, Me.ToolStripStatusLabel2, Me.ToolStripStatusLabel_Length, Me.ToolStripStatusLabel1, Me.ToolStripStatusLabel3})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 455)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(684, 22)
        Me.StatusStrip1.TabIndex = 34
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'ToolStripStatusLabel6
        '
        Me.ToolStripStatusLabel6.Name = "ToolStripStatusLabel6"
        Me.ToolStripStatusLabel6.Size = New System.Drawing.Size(567, 17)
        Me.ToolStripStatusLabel6.Spring = True
        '
        'ToolStripStatusLabel5
        '
        Me.ToolStripStatusLabel5.Name = "ToolStripStatusLabel5"
        Me.ToolStripStatusLabel5.Size = New System.Drawing.Size(10, 17)
        Me.ToolStripStatusLabel5.Text = " "
        '
        'ToolStripStatusLabel_count
        '
        Me.ToolStripStatusLabel_count.Name = "ToolStripStatusLabel_count"
        Me.ToolStripStatusLabel_count.Size = New System.Drawing.Size(13, 17)
        Me.ToolStripStatusLabel_count.Text = "0"
        Me.ToolStripStatusLabel_count.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        '
        'ToolStripStatusLabel2
        '
        Me.ToolStripStatusLabel2.Margin = New System.Windows.Forms.Padding(-3, 3, -3, 2)
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.ToolStripStatusLabel2.Size = New System.Drawing.Size(18, 17)
        Me.ToolStripStatusLabel2.Text = "of"
        '
        'ToolStripStatusLabel_Length
        '
        Me.ToolStripStatusLabel_Length.Name = "ToolStripStatusLabel_Length"
        Me.ToolStripStatusLabel_Length.Size = New System.Drawing.Size(13, 17)
        Me.ToolStripStatusLabel_Length.Text = "0"
        Me.ToolStripStatusLabel_Length.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'ToolStripStatusLabel3
        '
        Me.ToolStripStatusLabel3.Margin = New System.Windows.Forms.Padding(-2, 3, 0, 2)
        Me.ToolStripStatusLabel3.Name = "ToolStripStatusLabel3"
        Me.ToolStripStatusLabel3.Size = New System.Drawing.Size(56, 17)
        Me.ToolStripStatusLabel3.Text = "packages"
        Me.ToolStripStatusLabel3.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.ProgressBar1.Location = New System.Drawing.Point(5, 458)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(477, 16)
        Me.ProgressBar1.TabIndex = 36
        '
        'Label_stopwatch
        '
        Me.Label_stopwatch.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label_stopwatch.Location = New System.Drawing.Point(486, 460)
        Me.Label_stopwatch.Name = "Label_stopwatch"
        Me.Label_stopwatch.Size = New System.Drawing.Size(54, 13)
        Me.Label_stopwatch.TabIndex = 36
        Me.Label_stopwatch.Text = "00:00.00"
        '
        'SerialPort_Debugging
        '
        Me.SerialPort_Debugging.BaudRate = 115200
        '
        'Form1
        '
        Me.AllowDrop = True
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(684, 477)
        Me.Controls.Add(Me.Label_stopwatch)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TabControl1)
        Me.DataBindings.Add(New System.Windows.Forms.Binding("Location", My.MySettings.Default, "FormLocation", True, System.Windows.Forms.DataSourceUpdateMode.OnPropertyChanged))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimumSize = New System.Drawing.Size(510, 515)
        Me.Name = "Form1"
        Me.Text = "WirelessHexProgrammer"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage_Main.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        CType(Me.NumericUpDown_TargetID, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage_Advanced.ResumeLayout(False)
        Me.GroupBox9.ResumeLayout(False)
        Me.GroupBox9.PerformLayout()
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.NumericUpDown_TargetID_Advanced, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage_Info.ResumeLayout(False)
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        Me.GroupBox3.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents CheckBox_ImVordergrund As System.Windows.Forms.CheckBox
    Friend WithEvents ListBox_ComPorts As System.Windows.Forms.ListBox
    Friend WithEvents ComboBox_Baudrate As System.Windows.Forms.ComboBox
    Friend WithEvents Button_ClearLog As System.Windows.Forms.Button
    Friend WithEvents Button_send As System.Windows.Forms.Button
    Friend WithEvents TextBox_senden As System.Windows.Forms.TextBox
    Friend WithEvents SerialPort1 As System.IO.Ports.SerialPort
    Friend WithEvents Button_StartProgramming As System.Windows.Forms.Button
    Friend WithEvents Button_Refresh_ComPort As System.Windows.Forms.Button
    Friend WithEvents TextBox_StatusMessage As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents Button_OpenFile As System.Windows.Forms.Button
    Friend WithEvents TextBox_filePath As System.Windows.Forms.TextBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage_Main As System.Windows.Forms.TabPage
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabPage_Advanced As System.Windows.Forms.TabPage
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents NumericUpDown_TargetID As System.Windows.Forms.NumericUpDown
    Friend WithEvents RichTextBox_RxTx As System.Windows.Forms.RichTextBox
    Friend WithEvents ToolStripStatusLabel_count As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents ToolStripStatusLabel_Length As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel6 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel5 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Label_stopwatch As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage_Info As System.Windows.Forms.TabPage
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel2 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents ListBox_ComPorts_Advanced As System.Windows.Forms.ListBox
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents Button_ClearLog_Advanced As System.Windows.Forms.Button
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Button_Refresh_ComPort_Advanced As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown_TargetID_Advanced As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_lines_per_packet As System.Windows.Forms.ComboBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents SerialPort_Debugging As System.IO.Ports.SerialPort
    Friend WithEvents ListView_advanced As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents CheckBox_Autoscroll As System.Windows.Forms.CheckBox
    Friend WithEvents CheckBox_OpenCloseComPort As System.Windows.Forms.CheckBox
    Friend WithEvents GroupBox9 As System.Windows.Forms.GroupBox
    Friend WithEvents ComboBox_LineEnd As System.Windows.Forms.ComboBox
    Friend WithEvents Button_TO As System.Windows.Forms.Button
    Friend WithEvents Button_FLX As System.Windows.Forms.Button

End Class
