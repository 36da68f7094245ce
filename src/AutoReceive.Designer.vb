Partial Class AutoReceive
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ' Plain layout: four tabs (seismograph records, communications, e-mail setup, data log); the
    ' per-seismograph boxes are bound to the current row of the Records table.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.PrintDialog1 = New PrintDialog() With {.UseEXDialog = True}
        Me.SaveFileDialog1 = New SaveFileDialog()
        Me.FolderBrowserDialog1 = New FolderBrowserDialog()
        Me.HelpProvider1 = New HelpProvider()
        Me.ErrorProvider1 = New ErrorProvider(Me.components) With {.ContainerControl = Me}
        Me.SerialPort1 = New System.IO.Ports.SerialPort(Me.components)
        Me.SerialPort2 = New System.IO.Ports.SerialPort(Me.components)
        Me.AutoReceiveDataSet = New Seismograph_Data_Analysis.AutoReceiveDataSet()
        Me.AutoReceiveData = New Seismograph_Data_Analysis.AutoReceiveData()
        Me.RecordsBindingSource = New BindingSource(Me.components) With {.DataSource = Me.AutoReceiveDataSet.Records}
        Me.EventDataBindingSource = New BindingSource(Me.components) With {.DataSource = Me.AutoReceiveData.EventData}
        Me.TabControl1 = New TabControl() With {.Dock = DockStyle.Fill, .Name = "TabControl1"}
        Me.Setup = New TabPage("Seismographs") With {.Name = "Setup"}
        Me.Communications = New TabPage("Communications") With {.Name = "Communications"}
        Me.SMS_Email = New TabPage("Email Setup") With {.Name = "SMS_Email"}
        Me.DataLog = New TabPage("Data Log") With {.Name = "DataLog"}
        Me.TabControl2 = New TabControl() With {.Dock = DockStyle.Fill, .Name = "TabControl2"}
        Me.TabPage1 = New TabPage("Received Events") With {.Name = "TabPage1"}
        Me.TabPage2 = New TabPage("SMS") With {.Name = "TabPage2"}
        Me.TabPage3 = New TabPage("E-mail") With {.Name = "TabPage3"}
        Me.TabPage4 = New TabPage("Images") With {.Name = "TabPage4"}
        Me.TabPage5 = New TabPage("Upload") With {.Name = "TabPage5"}
        Me.TabPage6 = New TabPage("Headings") With {.Name = "TabPage6"}
        Me.SuspendLayout()
        '
        'Setup: navigator, the record's key boxes and the per-record option pages
        '
        Me.BindingNavigatorMoveFirstItem = New ToolStripButton("|<") With {.Name = "BindingNavigatorMoveFirstItem"}
        Me.BindingNavigatorMovePreviousItem = New ToolStripButton("<") With {.Name = "BindingNavigatorMovePreviousItem"}
        Me.BindingNavigatorSeparator = New ToolStripSeparator()
        Me.BindingNavigatorPositionItem = New ToolStripTextBox() With {.Width = 40, .Name = "BindingNavigatorPositionItem"}
        Me.BindingNavigatorCountItem = New ToolStripLabel("of {0}") With {.Name = "BindingNavigatorCountItem"}
        Me.BindingNavigatorSeparator1 = New ToolStripSeparator()
        Me.BindingNavigatorMoveNextItem = New ToolStripButton(">") With {.Name = "BindingNavigatorMoveNextItem"}
        Me.BindingNavigatorMoveLastItem = New ToolStripButton(">|") With {.Name = "BindingNavigatorMoveLastItem"}
        Me.BindingNavigatorSeparator2 = New ToolStripSeparator()
        Me.BindingNavigatorAddNewItem = New ToolStripButton("Add") With {.Name = "BindingNavigatorAddNewItem"}
        Me.BindingNavigatorDeleteItem = New ToolStripButton("Delete") With {.Name = "BindingNavigatorDeleteItem"}
        Me.ToolStripButtonSave = New ToolStripButton("Save") With {.Name = "ToolStripButtonSave"}
        Me.RecordsBindingNavigator = New BindingNavigator(Me.components) With {.Name = "RecordsBindingNavigator", .BindingSource = Me.RecordsBindingSource, _
            .MoveFirstItem = Me.BindingNavigatorMoveFirstItem, .MovePreviousItem = Me.BindingNavigatorMovePreviousItem, .PositionItem = Me.BindingNavigatorPositionItem, _
            .CountItem = Me.BindingNavigatorCountItem, .MoveNextItem = Me.BindingNavigatorMoveNextItem, .MoveLastItem = Me.BindingNavigatorMoveLastItem, _
            .AddNewItem = Me.BindingNavigatorAddNewItem, .DeleteItem = Me.BindingNavigatorDeleteItem}
        Me.RecordsBindingNavigator.Items.AddRange(New ToolStripItem() {Me.BindingNavigatorMoveFirstItem, Me.BindingNavigatorMovePreviousItem, Me.BindingNavigatorSeparator, _
            Me.BindingNavigatorPositionItem, Me.BindingNavigatorCountItem, Me.BindingNavigatorSeparator1, Me.BindingNavigatorMoveNextItem, Me.BindingNavigatorMoveLastItem, _
            Me.BindingNavigatorSeparator2, Me.BindingNavigatorAddNewItem, Me.BindingNavigatorDeleteItem, Me.ToolStripButtonSave})
        Me.Label1 = NewLabel("Serial number:")
        Me.TextBoxSN = NewTextBox(80)
        Me.LabelDescription = NewLabel("Description:")
        Me.TextBoxDescription = NewTextBox(200)
        Me.LabelDataFolder = NewLabel("Data folder:")
        Me.TextBoxDataFolder = NewTextBox(350)
        Me.ButtonBrowseData = NewButton("Browse...")
        Me.LabelFileName = NewLabel("File name:")
        Me.TextBoxDataFileName = NewTextBox(200)
        Dim SetupTable As TableLayoutPanel = LayoutTable(3, Me.Label1, Me.TextBoxSN, Nothing, Me.LabelDescription, Me.TextBoxDescription, Nothing, _
            Me.LabelDataFolder, Me.TextBoxDataFolder, Me.ButtonBrowseData, Me.LabelFileName, Me.TextBoxDataFileName, Nothing)
        SetupTable.Dock = DockStyle.Top
        Me.Setup.Controls.AddRange(New Control() {Me.TabControl2, SetupTable, Me.RecordsBindingNavigator})
        Me.TabControl2.TabPages.AddRange(New TabPage() {Me.TabPage1, Me.TabPage2, Me.TabPage3, Me.TabPage4, Me.TabPage5, Me.TabPage6})
        '
        'TabPage1: events received from the seismograph shown above
        '
        Me.DataGridViewEvents = New DataGridView() With {.Dock = DockStyle.Fill, .AutoGenerateColumns = False, .AllowUserToAddRows = False, .ReadOnly = True, _
            .RowHeadersVisible = False, .SelectionMode = DataGridViewSelectionMode.FullRowSelect, .Name = "DataGridViewEvents"}
        For Each ColumnName As String In New String() {"SN", "Event", "Date/Time", "Radial", "Vertical", "Transverse", "Acoustic", "Notes"}
            Me.DataGridViewEvents.Columns.Add(New DataGridViewTextBoxColumn() With {.HeaderText = ColumnName, .DataPropertyName = ColumnName, .Name = "Col" & ColumnName})
        Next
        Me.DataGridViewEvents.DataSource = Me.EventDataBindingSource
        Me.Label3 = NewLabel("Events received from this seismograph")
        Me.ButtonPrint = NewButton("Print")
        Me.ButtonClearData = NewButton("Clear")
        Me.TabPage1.Controls.AddRange(New Control() {Me.DataGridViewEvents, LayoutTable(3, Me.Label3, Me.ButtonPrint, Me.ButtonClearData)})
        Me.TabPage1.Controls(1).Dock = DockStyle.Bottom
        '
        'TabPage2: SMS alerts
        '
        Me.CheckBoxSendSMS = NewCheckBox("Send SMS alerts")
        Me.LabelSMSSeismic = NewLabel("Seismic trigger:")
        Me.TextBoxSMSSeismic = NewTextBox(80)
        Me.LabelSMSAcoustic = NewLabel("Acoustic trigger:")
        Me.TextBoxSMSAcoustic = NewTextBox(80)
        Me.LabelSMSTime = NewLabel("From (hh:mm):")
        Me.TextBoxSMSStartTime = NewTextBox(80)
        Me.LabelSMSTo = NewLabel("To (hh:mm):")
        Me.TextBoxSMSEndTime = NewTextBox(80)
        Me.LabelSMSAddresses = NewLabel("Addresses (separated by ;):")
        Me.TextBoxSMSAddresses = NewTextBox(400)
        Me.CheckBoxSaveSMS = NewCheckBox("Save the SMS text in:")
        Me.TextBoxSaveSMS = NewTextBox(400)
        Me.ButtonSaveSMS = NewButton("Browse...")
        FillPage(Me.TabPage2, LayoutTable(3, Me.CheckBoxSendSMS, Nothing, Nothing, Me.LabelSMSSeismic, Me.TextBoxSMSSeismic, Nothing, _
            Me.LabelSMSAcoustic, Me.TextBoxSMSAcoustic, Nothing, Me.LabelSMSTime, Me.TextBoxSMSStartTime, Nothing, Me.LabelSMSTo, Me.TextBoxSMSEndTime, Nothing, _
            Me.LabelSMSAddresses, Me.TextBoxSMSAddresses, Nothing, Me.CheckBoxSaveSMS, Me.TextBoxSaveSMS, Me.ButtonSaveSMS))
        '
        'TabPage3: e-mail alerts
        '
        Me.CheckBoxSendEmail = NewCheckBox("Send e-mail alerts")
        Me.LabelEmailSeismic = NewLabel("Seismic trigger:")
        Me.TextBoxEmailSeismic = NewTextBox(80)
        Me.LabelEmailAcoustic = NewLabel("Acoustic trigger:")
        Me.TextBoxEmailAcoustic = NewTextBox(80)
        Me.LabelEmailTime = NewLabel("From (hh:mm):")
        Me.TextBoxEmailStartTime = NewTextBox(80)
        Me.LabelEmailTo = NewLabel("To (hh:mm):")
        Me.TextBoxEmailEndTime = NewTextBox(80)
        Me.LabelEmailAddresses = NewLabel("Addresses (separated by ;):")
        Me.TextBoxEmailAddresses = NewTextBox(400)
        Me.CheckBoxEmailImage = NewCheckBox("Attach the event image")
        FillPage(Me.TabPage3, LayoutTable(2, Me.CheckBoxSendEmail, Nothing, Me.LabelEmailSeismic, Me.TextBoxEmailSeismic, Me.LabelEmailAcoustic, Me.TextBoxEmailAcoustic, _
            Me.LabelEmailTime, Me.TextBoxEmailStartTime, Me.LabelEmailTo, Me.TextBoxEmailEndTime, Me.LabelEmailAddresses, Me.TextBoxEmailAddresses, Me.CheckBoxEmailImage, Nothing))
        '
        'TabPage4: event images
        '
        Me.CheckBoxCreateImages = NewCheckBox("Create an image of each event")
        Me.Label5 = NewLabel("Image folder:")
        Me.TextBoxImageFolder = NewTextBox(350)
        Me.ButtonBrowseImage = NewButton("Browse...")
        Me.LabelImageFileName = NewLabel("Image file name:")
        Me.TextBoxImageFileName = NewTextBox(200)
        Me.CheckBox1 = NewCheckBox("Append the event number to the image name")
        Me.RadioButtonNone = New RadioButton() With {.Text = "Waveform only", .AutoSize = True, .Name = "RadioButtonNone"}
        Me.RadioButtonFFT = New RadioButton() With {.Text = "Waveform and FFT", .AutoSize = True, .Name = "RadioButtonFFT"}
        Me.RadioButtonCurves = New RadioButton() With {.Text = "Waveform and curves:", .AutoSize = True, .Name = "RadioButtonCurves"}
        Me.ListBoxCurves = New ListBox() With {.Width = 250, .Height = 80, .Name = "ListBoxCurves"}
        Me.ListBox1 = New ListBox() With {.Width = 100, .Height = 125, .Name = "ListBox1"}
        Me.ListBox1.Items.AddRange(New Object() {"bmp", "emf", "exif", "gif", "jpeg", "png", "tiff", "wmf"})
        Me.GroupBox1 = NewGroupBox("Image file type", LayoutTable(1, Me.ListBox1))
        Me.PictureBox1 = New PictureBox() With {.Visible = False, .Name = "PictureBox1"}
        FillPage(Me.TabPage4, LayoutTable(3, Me.CheckBoxCreateImages, Nothing, Nothing, Me.Label5, Me.TextBoxImageFolder, Me.ButtonBrowseImage, _
            Me.LabelImageFileName, Me.TextBoxImageFileName, Nothing, Me.CheckBox1, Nothing, Nothing), _
            LayoutTable(2, Me.RadioButtonNone, Nothing, Me.RadioButtonFFT, Nothing, Me.RadioButtonCurves, Me.ListBoxCurves), Me.GroupBox1, Me.PictureBox1)
        '
        'TabPage5: FTP upload of the image and upload of the data to the remote database
        '
        Me.CheckBoxUpload = NewCheckBox("Upload the image to an FTP site")
        Me.LabelServer = NewLabel("Server (ftp://...):")
        Me.TextBoxServer = NewTextBox(300)
        Me.LabelUserName = NewLabel("User name:")
        Me.TextBoxUserName = NewTextBox(150)
        Me.LabelPassword = NewLabel("Password:")
        Me.TextBoxPassword = NewTextBox(150)
        Me.TextBoxPassword.UseSystemPasswordChar = True
        Me.LabelRemoteFolder = NewLabel("Remote folder:")
        Me.TextBoxRemoteFolder = NewTextBox(300)
        Me.ButtonTestRemote = NewButton("Test Site")
        Me.CheckBoxUploadData = NewCheckBox("Upload the data to the remote database")
        Me.Label6 = NewLabel("Server:")
        Me.TextBoxDataServer = NewTextBox(200)
        Me.Label11 = NewLabel("Database:")
        Me.TextBoxDatabase = NewTextBox(200)
        Me.Label7 = NewLabel("User:")
        Me.TextBoxDataUser = NewTextBox(150)
        Me.Label8 = NewLabel("Password:")
        Me.TextBoxDataPassword = NewTextBox(150)
        Me.TextBoxDataPassword.UseSystemPasswordChar = True
        Me.ButtonOpenConnection = NewButton("Select Client and Station...")
        Me.Label9 = NewLabel("Client ID:")
        Me.TextBoxClientID = NewTextBox(150)
        Me.Label10 = NewLabel("Station ID:")
        Me.TextBoxStationID = NewTextBox(150)
        FillPage(Me.TabPage5, LayoutTable(2, Me.CheckBoxUpload, Nothing, Me.LabelServer, Me.TextBoxServer, Me.LabelUserName, Me.TextBoxUserName, _
            Me.LabelPassword, Me.TextBoxPassword, Me.LabelRemoteFolder, Me.TextBoxRemoteFolder, Nothing, Me.ButtonTestRemote), _
            LayoutTable(2, Me.CheckBoxUploadData, Nothing, Me.Label6, Me.TextBoxDataServer, Me.Label11, Me.TextBoxDatabase, Me.Label7, Me.TextBoxDataUser, _
            Me.Label8, Me.TextBoxDataPassword, Nothing, Me.ButtonOpenConnection, Me.Label9, Me.TextBoxClientID, Me.Label10, Me.TextBoxStationID))
        '
        'TabPage6: headings saved with each record
        '
        Me.CheckBoxHeadings = NewCheckBox("Save these headings with each record")
        Me.ButtonGetHeadings = NewButton("Headings...")
        Me.RichTextBoxHeadings = New TextBox() With {.Multiline = True, .ScrollBars = ScrollBars.Vertical, .Dock = DockStyle.Fill, .Name = "RichTextBoxHeadings"}
        Me.TabPage6.Controls.AddRange(New Control() {Me.RichTextBoxHeadings, LayoutTable(2, Me.CheckBoxHeadings, Me.ButtonGetHeadings)})
        Me.TabPage6.Controls(1).Dock = DockStyle.Top
        '
        'Bindings to the current Records row
        '
        BindRecords("Text", Me.TextBoxSN, "SN", Me.TextBoxDescription, "Description", Me.TextBoxDataFolder, "DataFolder", Me.TextBoxDataFileName, "FileName", _
            Me.TextBoxSMSSeismic, "SMSSeismicTrigger", Me.TextBoxSMSAcoustic, "SMSAcousticTrigger", Me.TextBoxSMSStartTime, "SMSStartTime", _
            Me.TextBoxSMSEndTime, "SMSEndTime", Me.TextBoxSMSAddresses, "SMSAddresses", Me.TextBoxSaveSMS, "SMSFolder", _
            Me.TextBoxEmailSeismic, "EmailSeismicTrigger", Me.TextBoxEmailAcoustic, "EmailAcousticTrigger", Me.TextBoxEmailStartTime, "EmailStartTime", _
            Me.TextBoxEmailEndTime, "EmailEndTime", Me.TextBoxEmailAddresses, "EmailAddresses", Me.TextBoxImageFolder, "ImageFolder", _
            Me.TextBoxImageFileName, "ImageName", Me.TextBoxServer, "Server", Me.TextBoxUserName, "UserName", Me.TextBoxPassword, "Password", _
            Me.TextBoxRemoteFolder, "RemoteFolder", Me.TextBoxDataServer, "DataServer", Me.TextBoxDatabase, "Database", Me.TextBoxDataUser, "DataUser", _
            Me.TextBoxDataPassword, "DataPassword", Me.TextBoxClientID, "ClientID", Me.TextBoxStationID, "StationID", Me.RichTextBoxHeadings, "Heading")
        BindRecords("Checked", Me.CheckBoxSendSMS, "SendSMS", Me.CheckBoxSaveSMS, "SaveSMS", Me.CheckBoxSendEmail, "SendEmail", Me.CheckBoxEmailImage, "EmailImage", _
            Me.CheckBoxCreateImages, "CreateImage", Me.CheckBox1, "AppendEvent", Me.CheckBoxUpload, "UploadImage", Me.CheckBoxUploadData, "UploadData", _
            Me.CheckBoxHeadings, "SaveHeading", Me.RadioButtonNone, "None", Me.RadioButtonFFT, "FFT", Me.RadioButtonCurves, "Curve")
        BindRecords("SelectedItem", Me.ListBox1, "ImageType")
        ' A ListBox raises no SelectedItemChanged, and Mono writes an OnPropertyChanged binding only on
        ' that event: the type picked is written when the selection changes.
        AddHandler Me.ListBox1.SelectedIndexChanged, Sub() Me.ListBox1.DataBindings(0).WriteValue()
        ' Add makes the new record (last until saved) the one the boxes show, as on Windows; Mono's
        ' BindingSource.AddNew leaves the position where it was.
        AddHandler Me.BindingNavigatorAddNewItem.Click, Sub() Me.RecordsBindingSource.MoveLast()
        ' A record whose serial number changes moves in the sorted list; the boxes follow it, as on
        ' Windows (Mono's position stays at the old index, on another record). A new record moves so
        ' when saved and is then reported added at its new index, on which Mono's position steps on
        ' to the next record: the boxes go back to it.
        Dim Moved As Integer = -1
        AddHandler Me.RecordsBindingSource.ListChanged, Sub(s, e)
                                                            If e.ListChangedType = System.ComponentModel.ListChangedType.ItemMoved AndAlso e.OldIndex = Me.RecordsBindingSource.Position Then Me.RecordsBindingSource.Position = e.NewIndex : Moved = e.NewIndex
                                                            If e.ListChangedType = System.ComponentModel.ListChangedType.ItemAdded AndAlso e.NewIndex = Moved Then Moved = -1 : Me.RecordsBindingSource.Position = e.NewIndex
                                                        End Sub
        '
        'Communications: folders, TCP and serial listening, serial SMS modem, activation
        '
        Me.Label2 = NewLabel("AutoReceive data folder:")
        Me.TextBox1 = NewTextBox(350)
        Me.TextBox1.ReadOnly = True
        Me.ButtonBrowse = NewButton("Browse...")
        Me.LabelLogPath = NewLabel("Log folder:")
        Me.TextBoxLogPath = NewTextBox(350)
        Me.ButtonBrowseLogPath = NewButton("Browse...")
        Me.LabelTCP = NewLabel("Listen on TCP port:")
        Me.TextBoxTCPListenPort = NewTextBox(80)
        Me.Label4 = NewLabel("Address / port:")
        Me.ListBoxIP = New ListBox() With {.Width = 150, .Height = 40, .Name = "ListBoxIP"}
        Me.ListBoxPort = New ListBox() With {.Width = 80, .Height = 40, .Name = "ListBoxPort"}
        Me.GroupBoxTCP = NewGroupBox("TCP/IP", LayoutTable(3, Me.LabelTCP, Me.TextBoxTCPListenPort, Nothing, Me.Label4, Me.ListBoxIP, Me.ListBoxPort))
        Me.CheckBoxSerialListen = NewCheckBox("Do not listen on a serial port")
        Me.LabelSerialPort = NewLabel("Port:")
        Me.ListBoxSerialPort = New ListBox() With {.Width = 120, .Height = 60, .Name = "ListBoxSerialPort"}
        Me.LabelSerialBaud = NewLabel("Baud rate:")
        Me.TextBoxSerialBaud = NewTextBox(80)
        Me.LabelString = NewLabel("Modem string:")
        Me.TextBoxString = NewTextBox(200)
        Me.GroupBoxSerial = NewGroupBox("Serial line", LayoutTable(2, Me.CheckBoxSerialListen, Nothing, Me.LabelSerialPort, Me.ListBoxSerialPort, _
            Me.LabelSerialBaud, Me.TextBoxSerialBaud, Me.LabelString, Me.TextBoxString))
        Me.CheckBoxUseSerialSMS = NewCheckBox("Send SMS through a serial modem")
        Me.LabelSMSSerialPort = NewLabel("Port:")
        Me.ListBoxSerialSMSPort = New ListBox() With {.Width = 120, .Height = 60, .Enabled = False, .Name = "ListBoxSerialSMSPort"}
        Me.LabelSMSBaud = NewLabel("Baud rate:")
        Me.TextBoxSMSBaud = NewTextBox(80)
        Me.TextBoxSMSBaud.Enabled = False
        Me.LabelSMSString = NewLabel("Send command:")
        Me.TextBoxSMSString = NewTextBox(200)
        Me.TextBoxSMSString.Enabled = False
        Me.LabelTestSMSNumber = NewLabel("Test number:")
        Me.TextBoxTestSMSNumber = NewTextBox(150)
        Me.LabelTestSMSText = NewLabel("Test text:")
        Me.TextBoxSMSText = NewTextBox(200)
        Me.ButtonTestSMS = NewButton("Send Test SMS")
        Me.GroupBoxSerialSMS = NewGroupBox("SMS modem", LayoutTable(2, Me.CheckBoxUseSerialSMS, Nothing, Me.LabelSMSSerialPort, Me.ListBoxSerialSMSPort, _
            Me.LabelSMSBaud, Me.TextBoxSMSBaud, Me.LabelSMSString, Me.TextBoxSMSString, Me.LabelTestSMSNumber, Me.TextBoxTestSMSNumber, _
            Me.LabelTestSMSText, Me.TextBoxSMSText, Nothing, Me.ButtonTestSMS))
        Me.ButtonActivate = New Button() With {.Text = "AutoReceive is Inactive" & Chr(13) & "Click to Activate", .Size = New Size(220, 50), .Name = "ButtonActivate"}
        FillPage(Me.Communications, Me.ButtonActivate, LayoutTable(3, Me.Label2, Me.TextBox1, Me.ButtonBrowse, Me.LabelLogPath, Me.TextBoxLogPath, Me.ButtonBrowseLogPath), _
            Me.GroupBoxTCP, Me.GroupBoxSerial, Me.GroupBoxSerialSMS)
        '
        'SMS_Email: the mail server used for alerts
        '
        Me.LabelSMTP = NewLabel("SMTP server:")
        Me.TextBoxSMTP = NewTextBox(250)
        Me.LabelEmailPort = NewLabel("Port:")
        Me.TextBoxEmailPort = NewTextBox(80)
        Me.LabelEmailSender = NewLabel("Sender address:")
        Me.TextBoxEmailSender = NewTextBox(250)
        Me.CheckBoxUseAuthentication = NewCheckBox("Use authentication")
        Me.LabelEmailUserName = NewLabel("User name:")
        Me.TextBoxEmailUserName = NewTextBox(200)
        Me.LabelEmailPassword = NewLabel("Password:")
        Me.TextBoxEmailPassword = NewTextBox(200)
        Me.TextBoxEmailPassword.UseSystemPasswordChar = True
        Me.LabelEmailRecipient = NewLabel("Test recipient:")
        Me.TextBoxEmailRecipient = NewTextBox(250)
        Me.ButtonTestEmail = NewButton("Send Test E-mail")
        Me.ButtonSaveSettings = NewButton("Save Settings")
        Me.LabelMailDelay = NewLabel("A test e-mail can take some minutes to arrive.")
        FillPage(Me.SMS_Email, LayoutTable(2, Me.LabelSMTP, Me.TextBoxSMTP, Me.LabelEmailPort, Me.TextBoxEmailPort, Me.LabelEmailSender, Me.TextBoxEmailSender, _
            Me.CheckBoxUseAuthentication, Nothing, Me.LabelEmailUserName, Me.TextBoxEmailUserName, Me.LabelEmailPassword, Me.TextBoxEmailPassword, _
            Me.LabelEmailRecipient, Me.TextBoxEmailRecipient, Me.ButtonTestEmail, Me.ButtonSaveSettings, Nothing, Me.LabelMailDelay))
        '
        'DataLog: the connection log and the grid of events received in this session
        '
        Me.ButtonSaveText = NewButton("Save Log")
        Me.ButtonPrintText = NewButton("Print Log")
        Me.ButtonClearText = NewButton("Clear Log")
        Me.TextBoxLog = New TextBox() With {.Multiline = True, .ReadOnly = True, .ScrollBars = ScrollBars.Both, .WordWrap = False, .Dock = DockStyle.Fill, .Name = "TextBoxLog"}
        Me.ButtonSaveGrid = NewButton("Save Grid")
        Me.ButtonPrintGrid = NewButton("Print Grid")
        Me.ButtonClearGrid = NewButton("Clear Grid")
        Me.ColSN = New DataGridViewTextBoxColumn() With {.HeaderText = "S/N", .Name = "ColSN"}
        Me.Description = New DataGridViewTextBoxColumn() With {.HeaderText = "Description", .Name = "Description"}
        Me.ColNumber = New DataGridViewTextBoxColumn() With {.HeaderText = "Event", .Name = "ColNumber"}
        Me.ColDate = New DataGridViewTextBoxColumn() With {.HeaderText = "Date/Time", .Name = "ColDate"}
        Me.ColR = New DataGridViewTextBoxColumn() With {.HeaderText = "Radial", .Name = "ColR"}
        Me.ColV = New DataGridViewTextBoxColumn() With {.HeaderText = "Vertical", .Name = "ColV"}
        Me.ColT = New DataGridViewTextBoxColumn() With {.HeaderText = "Transverse", .Name = "ColT"}
        Me.ColA = New DataGridViewTextBoxColumn() With {.HeaderText = "Acoustic", .Name = "ColA"}
        Me.ColNotes = New DataGridViewTextBoxColumn() With {.HeaderText = "Notes", .Name = "ColNotes"}
        Me.DataGridView1 = New DataGridView() With {.Dock = DockStyle.Fill, .AllowUserToAddRows = False, .ReadOnly = True, .RowHeadersVisible = False, _
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells, .Name = "DataGridView1"}
        Me.DataGridView1.Columns.AddRange(New DataGridViewColumn() {Me.ColSN, Me.Description, Me.ColNumber, Me.ColDate, Me.ColR, Me.ColV, Me.ColT, Me.ColA, Me.ColNotes})
        Dim LogTable As New TableLayoutPanel() With {.Dock = DockStyle.Fill, .ColumnCount = 1, .RowCount = 4}
        LogTable.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        LogTable.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        LogTable.RowStyles.Add(New RowStyle(SizeType.AutoSize))
        LogTable.RowStyles.Add(New RowStyle(SizeType.Percent, 50.0!))
        LogTable.Controls.AddRange(New Control() {LayoutTable(3, Me.ButtonSaveText, Me.ButtonPrintText, Me.ButtonClearText), Me.TextBoxLog, _
            LayoutTable(3, Me.ButtonSaveGrid, Me.ButtonPrintGrid, Me.ButtonClearGrid), Me.DataGridView1})
        Me.DataLog.Controls.Add(LogTable)
        '
        'AutoReceive
        '
        Me.TabControl1.TabPages.AddRange(New TabPage() {Me.Setup, Me.Communications, Me.SMS_Email, Me.DataLog})
        Me.AutoScaleMode = AutoScaleMode.Font
        Me.ClientSize = New Size(900, 700)
        Me.Controls.Add(Me.TabControl1)
        Me.Name = "AutoReceive"
        Me.Text = "Auto Receive"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

    Private Shared Function NewLabel(ByVal text As String) As Label
        Return New Label() With {.Text = text, .AutoSize = True, .Anchor = AnchorStyles.Left}
    End Function

    Private Shared Function NewTextBox(ByVal width As Integer) As TextBox
        Return New TextBox() With {.Width = width}
    End Function

    Private Shared Function NewButton(ByVal text As String) As Button
        Return New Button() With {.Text = text, .AutoSize = True}
    End Function

    Private Shared Function NewCheckBox(ByVal text As String) As CheckBox
        Return New CheckBox() With {.Text = text, .AutoSize = True}
    End Function

    ' A table filled row by row with the given controls; Nothing leaves a cell empty.
    Private Shared Function LayoutTable(ByVal columns As Integer, ByVal ParamArray cells() As Control) As TableLayoutPanel
        Dim Table As New TableLayoutPanel() With {.ColumnCount = columns, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        ' Each control gets its own cell, so a control added later (the error icon Mono's
        ' ErrorProvider puts beside a box) goes below them and moves none.
        For i As Integer = 0 To cells.Length - 1
            Table.Controls.Add(If(cells(i), New Label() With {.AutoSize = True}), i Mod columns, i \ columns)
        Next
        Return Table
    End Function

    Private Shared Function NewGroupBox(ByVal text As String, ByVal table As TableLayoutPanel) As GroupBox
        Dim Box As New GroupBox() With {.Text = text, .AutoSize = True, .AutoSizeMode = AutoSizeMode.GrowAndShrink}
        table.Location = New Point(6, 18)
        Box.Controls.Add(table)
        Return Box
    End Function

    ' The page's controls flow top-down; the page scrolls.
    Private Shared Sub FillPage(ByVal page As TabPage, ByVal ParamArray items() As Control)
        Dim Flow As New FlowLayoutPanel() With {.Dock = DockStyle.Fill, .FlowDirection = FlowDirection.TopDown, .AutoScroll = True, .WrapContents = False}
        Flow.Controls.AddRange(items)
        page.Controls.Add(Flow)
    End Sub

    ' Binds each control's property to a column of the current Records row (pairs of control
    ' and column name); the row takes each change at once, so Save writes what the boxes show.
    Private Sub BindRecords(ByVal [property] As String, ByVal ParamArray pairs() As Object)
        For i As Integer = 0 To pairs.Length - 2 Step 2
            CType(pairs(i), Control).DataBindings.Add([property], Me.RecordsBindingSource, CStr(pairs(i + 1)), True, DataSourceUpdateMode.OnPropertyChanged)
        Next
    End Sub

    Friend WithEvents Setup As System.Windows.Forms.TabPage
    Friend WithEvents Communications As System.Windows.Forms.TabPage
    Friend WithEvents SMS_Email As System.Windows.Forms.TabPage
    Friend WithEvents DataLog As System.Windows.Forms.TabPage
    Friend WithEvents TextBoxSN As System.Windows.Forms.TextBox
    Friend WithEvents RecordsBindingSource As System.Windows.Forms.BindingSource
    Friend WithEvents AutoReceiveDataSet As Seismograph_Data_Analysis.AutoReceiveDataSet
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents RecordsBindingNavigator As System.Windows.Forms.BindingNavigator
    Friend WithEvents BindingNavigatorAddNewItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorCountItem As System.Windows.Forms.ToolStripLabel
    Friend WithEvents BindingNavigatorDeleteItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveFirstItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMovePreviousItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorPositionItem As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents BindingNavigatorSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents BindingNavigatorMoveNextItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorMoveLastItem As System.Windows.Forms.ToolStripButton
    Friend WithEvents BindingNavigatorSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ButtonBrowseData As System.Windows.Forms.Button
    Friend WithEvents TextBoxDataFolder As System.Windows.Forms.TextBox
    Friend WithEvents LabelDataFolder As System.Windows.Forms.Label
    Friend WithEvents LabelDescription As System.Windows.Forms.Label
    Friend WithEvents LabelFileName As System.Windows.Forms.Label
    Friend WithEvents TextBoxDescription As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxDataFileName As System.Windows.Forms.TextBox
    Friend WithEvents TextBoxSMSSeismic As System.Windows.Forms.TextBox
    Friend WithEvents LabelSMSSeismic As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSendSMS As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxSMSStartTime As System.Windows.Forms.TextBox
    Friend WithEvents LabelSMSTime As System.Windows.Forms.Label
    Friend WithEvents TextBoxSMSAcoustic As System.Windows.Forms.TextBox
    Friend WithEvents LabelSMSAcoustic As System.Windows.Forms.Label
    Friend WithEvents TextBoxSMSAddresses As System.Windows.Forms.TextBox
    Friend WithEvents LabelSMSAddresses As System.Windows.Forms.Label
    Friend WithEvents TextBoxSMSEndTime As System.Windows.Forms.TextBox
    Friend WithEvents LabelSMSTo As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailAddresses As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailAddresses As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailEndTime As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailTo As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailStartTime As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailTime As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailAcoustic As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailAcoustic As System.Windows.Forms.Label
    Friend WithEvents TextBoxEmailSeismic As System.Windows.Forms.TextBox
    Friend WithEvents LabelEmailSeismic As System.Windows.Forms.Label
    Friend WithEvents CheckBoxSendEmail As System.Windows.Forms.CheckBox
    Friend WithEvents TextBoxImageFileName As System.Windows.Forms.TextBox
    Friend WithEvents LabelImageFileName As System.Windows.Forms.Label
    Friend WithEvents ButtonBrowseImage As System.Windows.Forms.Button
    Friend WithEvents TextBoxImageFolder As System.Windows.Forms.TextBox
    Friend WithEvents CheckBoxCreateImages As System.Windows.Forms.CheckBox
    Friend WithEvents RadioButtonCurves As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonFFT As System.Windows.Forms.RadioButton
    Friend WithEvents RadioButtonNone As System.Windows.Forms.RadioButton
End Class
