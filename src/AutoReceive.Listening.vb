' Runs the Auto Receive window: it keeps its settings and record file, and once activated it
' listens on a TCP port, and optionally a serial port, for devices that call in. The activate
' handler polls the listener and gives each accepted connection its own thread running Incoming.
' Incoming collects text until a "YX " header arrives. GetIncoming parses a serial number and
' event range from it and replies, and GetMaintenanceMode waits for the device's confirmation
' before handing everything to GetDecimalMode. The shared IsActive flag ties these together:
' activation sets it, and a second click or closing the window clears it.
Imports System.ComponentModel
Imports Telerik.WinControls
Imports Telerik.WinControls.UI
Imports Telerik.WinControls.UI.RadMenuItem
Imports System.Net
Imports System.Net.Mail
Imports System.Net.Sockets
Imports System.Threading


Partial Public Class AutoReceive
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Clearing IsActive here lets a polling loop still running in ButtonActivate_Click leave on
    ''' its next pass.
    ''' </summary>
    Private Sub AutoReceive_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Mono validates every box of the window before it closes (Windows only the active one), so
        ' an empty image folder on a hidden page would keep the window open: it closes anyway.
        e.Cancel = False
        IsActive = False
        ' One Try covers all three steps, so a failure in any of them skips the steps after it,
        ' the saved port setting included.
        Try
            tcpListen.Stop()
            My.Settings.TCPListenPort = TextBoxTCPListenPort.Text
            SerialPort1.Close()
        Catch ex As Exception

        End Try

        ' Settings are saved after the Try block, so they are kept even when stopping the listener
        ' or closing the port failed.
        My.Settings.Save()
        ' Overwrites the whole record file with the current dataset, a record just added or edited included.
        RecordsBindingSource.EndEdit()
        ' The file name is appended directly, relying on the trailing backslash that the load
        ' handler guarantees for AutoReceiveDataPath.
        Dim fs As New System.IO.StreamWriter(My.Settings.AutoReceiveDataPath & "AutoReceive.xml")
        fs.Write(dsAutoReceive.GetXml)
        fs.Flush()
        fs.Close()
    End Sub

    ''' <summary>
    ''' Each block has its own Try, so a missing record file, curve file, port list or event file
    ''' does not stop the rest of the form from loading.
    ''' </summary>
    Private Sub AutoReceive_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        TextBoxSN.TextAlign = HorizontalAlignment.Right
        HelpProvider1.HelpNamespace = (My.Application.Info.DirectoryPath + "\SDAV10.chm")
        docToPrint.OriginAtMargins = True
        ' Some printers don't work well with zero margins so this allows that option
        ' Get the default margins
        Dim pgSettings As Drawing.Printing.PageSettings = docToPrint.DefaultPageSettings
        ' Set desired margins
        pgSettings.Margins.Left = My.Settings.ReportMarginLeft
        pgSettings.Margins.Right = My.Settings.ReportMarginRight
        pgSettings.Margins.Bottom = My.Settings.ReportMarginBottom
        pgSettings.Margins.Top = My.Settings.ReportMarginTop
        pgSettings.Landscape = My.Settings.ReportLandscape
        pgSettings = Nothing

        ' Anything shorter than two characters falls back to the program folder, and a missing
        ' trailing backslash is added, so "C:\Data" becomes "C:\Data\" before file names are
        ' appended.
        If My.Settings.AutoReceiveDataPath.Length < 2 Then My.Settings.AutoReceiveDataPath = My.Application.Info.DirectoryPath & "\"
        If Strings.Right(My.Settings.AutoReceiveDataPath, 1) <> "\" Then My.Settings.AutoReceiveDataPath &= "\"
        TextBox1.Text = My.Settings.AutoReceiveDataPath

        Try
            dsAutoReceive.Clear()
            dsAutoReceive.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceive.xml")
        Catch ex As Exception
            ' When the file is missing or unreadable, an empty file is created. It is then
            ' overwritten with one seed record having SN "0" and the current folder, and read back
            ' so the dataset matches the disk.
            dsAutoReceive.Clear()
            Dim NewAutoReceiveFile = (My.Settings.AutoReceiveDataPath & "AutoReceive.xml")
            Dim writer As System.Xml.XmlWriter = System.Xml.XmlWriter.Create(NewAutoReceiveFile)
            writer.Close()
            dr = dsAutoReceive.Records.NewRow()
            dr("SN") = "0"
            dr("DataFolder") = My.Settings.AutoReceiveDataPath
            dsAutoReceive.Records.Rows.Add(dr)
            Dim fs As New System.IO.StreamWriter(NewAutoReceiveFile)
            fs.Write(dsAutoReceive.GetXml)
            fs.Flush()
            fs.Close()

            dsAutoReceive.Clear()
            dsAutoReceive.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceive.xml")

        End Try

        RecordsBindingSource.DataSource = dsAutoReceive.Tables("Records")
        RecordsBindingSource.Sort = "SN ASC"
        RecordsBindingNavigator.BindingSource = RecordsBindingSource

        Try
            Dim VFTemplate As New Curves
            Dim CurveRow As DataRow = Nothing
            ' The curve file is named without a folder, so it is looked up in the current working
            ' directory; any failure clears the saved curve and disables the curve option.
            VFTemplate.ReadXml("VFCurves.xml")
            ListBoxCurves.Items.Clear()
            For Each CurveRow In VFTemplate.Titles.Rows
                ListBoxCurves.Items.Add(CurveRow("Criteria"))
            Next
            ' A saved curve that is not among the listed titles leaves the list with no selection.
            ListBoxCurves.SelectedItem = My.Settings.SelectedCurve
        Catch ex As Exception
            My.Settings.SelectedCurve = ""
            RadioButtonCurves.Enabled = False
        End Try


        ' The box is the inverse of the setting: checked means serial listening is off. Setting it
        ' raises CheckBoxSerialListen_CheckedChanged, which stores the same value back and enables
        ' or disables the serial controls.
        CheckBoxSerialListen.Checked = Not My.Settings.AutoSerialListen
        Try
            Dim SerialPorts As String()
            ' Both port lists are filled from this one snapshot, so a port connected later appears
            ' only when the window is opened again.
            SerialPorts = IO.Ports.SerialPort.GetPortNames()
            ListBoxSerialPort.Items.Clear()
            For Each Serials As String In SerialPorts
                ListBoxSerialPort.Items.Add(Serials)
            Next
            ' A saved port name wins. With none saved, the first listed port is selected, and an
            ' empty list leaves no selection.
            If Len(My.Settings.AutoSerialPort) > 0 Then
                ListBoxSerialPort.SelectedItem = My.Settings.AutoSerialPort
            Else
                If ListBoxSerialPort.Items.Count > 0 Then ListBoxSerialPort.SelectedIndex = 0
            End If


            ListBoxSerialSMSPort.Items.Clear()
            For Each Serials As String In SerialPorts
                ListBoxSerialSMSPort.Items.Add(Serials)
            Next
            If Len(My.Settings.SerialSMSPort) > 0 Then
                ListBoxSerialSMSPort.SelectedItem = My.Settings.SerialSMSPort
            Else
                If ListBoxSerialSMSPort.Items.Count > 0 Then ListBoxSerialSMSPort.SelectedIndex = 0
            End If

        Catch ex As Exception
            ListBoxSerialPort.Enabled = False
            ListBoxSerialSMSPort.Enabled = False
        End Try

        TextBoxSerialBaud.Text = My.Settings.AutoSerialBaud
        TextBoxString.Text = My.Settings.AutoSerialString
        CheckBoxUseSerialSMS.Checked = My.Settings.UseSerialSMS
        TextBoxSMSString.Text = My.Settings.SerialSMSString
        TextBoxSMSBaud.Text = My.Settings.SerialSMSBaud
        TextBoxTCPListenPort.Text = My.Settings.TCPListenPort
        If Len(My.Settings.LogFilePath) = 0 Then My.Settings.LogFilePath = My.Application.Info.DirectoryPath
        TextBoxLogPath.Text = My.Settings.LogFilePath
        TextBoxSMTP.Text = My.Settings.EmailSMTP
        TextBoxEmailSender.Text = My.Settings.EmailSender
        TextBoxEmailUserName.Text = My.Settings.EmailUserName
        TextBoxEmailPassword.Text = My.Settings.EmailPassword
        TextBoxEmailRecipient.Text = My.Settings.EmailRecipient
        TextBoxEmailPort.Text = My.Settings.EmailPort
        CheckBoxUseAuthentication.Checked = My.Settings.UseAuthentication

        ' A port is copied only when one is selected, so a saved port that is no longer present
        ' leaves AutoSerialPort unchanged.
        If ListBoxSerialPort.SelectedItem IsNot Nothing Then AutoSerialPort = ListBoxSerialPort.SelectedItem
        If ListBoxSerialSMSPort.SelectedItem IsNot Nothing Then SMSSerialPort = ListBoxSerialSMSPort.SelectedItem

        DataGridViewEvents.AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.AllCells
        Try
            DataGridViewEvents.Sort(DataGridViewEvents.Columns(2), System.ComponentModel.ListSortDirection.Descending)
            dsEvents.Clear()
            ' Events are read from a separate file in the same data folder; if it cannot be read,
            ' the empty Catch leaves the grid unbound.
            dsEvents.ReadXml(My.Settings.AutoReceiveDataPath & "AutoReceiveEvents.xml")
            Dim EventSource = New BindingSource
            EventSource.DataSource = dsEvents.Tables(0)
            DataGridViewEvents.DataSource = EventSource
            ' Only the events of the seismograph shown (dr is not set yet when the form opens).
            EventSource.Filter = "SN = " & TextBoxSN.Text
            DataGridViewEvents.Columns(3).SortMode = DataGridViewColumnSortMode.NotSortable
        Catch ex As Exception

        End Try

    End Sub
    ''' <summary>
    ''' Since checked means not listening, the serial controls are disabled while checked, and the
    ''' setting always stores the opposite of the box.
    ''' </summary>
    Private Sub CheckBoxSerialListen_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxSerialListen.CheckedChanged
        If CheckBoxSerialListen.Checked = True Then
            ListBoxSerialPort.Enabled = False
            TextBoxSerialBaud.Enabled = False
            TextBoxString.Enabled = False
        Else
            ListBoxSerialPort.Enabled = True
            TextBoxSerialBaud.Enabled = True
            TextBoxString.Enabled = True
        End If
        My.Settings.AutoSerialListen = Not CheckBoxSerialListen.Checked
    End Sub
    Private Sub CheckBoxUseSerialSMS_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxUseSerialSMS.CheckedChanged
        My.Settings.UseSerialSMS = CheckBoxUseSerialSMS.Checked
        If CheckBoxUseSerialSMS.Checked Then
            TextBoxSMSString.Enabled = True
            ListBoxSerialSMSPort.Enabled = True
            TextBoxSMSBaud.Enabled = True
        Else
            TextBoxSMSString.Enabled = False
            ListBoxSerialSMSPort.Enabled = False
            TextBoxSMSBaud.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Activation opens the serial port first and the TCP listener second, so a listener failure
    ''' can close the port just opened. Once active, this handler keeps running inside its loop
    ''' until IsActive is cleared.
    ''' </summary>
    Private Sub ButtonActivate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles ButtonActivate.Click
        If My.Settings.EmailSender.Length = 0 Then
            MsgBox("You do not have a Sender email address specified.  Use the Email Setup tab to enter a Sender email address before activating AutoReceive.")
            Exit Sub
        End If
        If NOT IsActive Then
            ' Records are stored before listening starts, since the handler does not return until
            ' Auto Receive is switched off.
            SaveData()
            If My.Settings.AutoSerialListen Then
                Try
                    If SerialPort1.IsOpen Then
                        SerialPort1.Close()
                    End If
                    ' Any port left open is closed first so the same name can be reopened.
                    ' OpenSerialPort uses the chosen baud rate, no parity and 8 data bits, and a
                    ' failure ends activation before any listener exists.
                    SerialPort1 = My.Computer.Ports.OpenSerialPort(AutoSerialPort, TextBoxSerialBaud.Text, IO.Ports.Parity.None, 8)
                Catch ex As Exception
                    MsgBox(ex.Message())
                    Exit Sub
                End Try
                SerialPort1.DtrEnable = False
                If NOT SerialPort1.IsOpen Then SerialPort1.Open()
                SerialStream = SerialPort1.BaseStream
            End If
            Try
                My.Settings.TCPListenPort = TextBoxTCPListenPort.Text
                ' Listens on every local interface. The port text is converted to a number here,
                ' so non-numeric text fails into the Catch below.
                tcpListen = New TcpListener(IPAddress.Any, TextBoxTCPListenPort.Text)
                tcpListen.Start()
            Catch ex As Exception
                If My.Settings.AutoSerialListen Then SerialPort1.Close()
                MsgBox(ex.Message())
                Exit Sub
            End Try
            TextBoxLog.Clear()
            DataGridView1.Rows.Clear()
            IsActive = True
            ButtonActivate.Text = "AutoReceive is Active" & Chr(13) & "Click to Inactivate"
            TextBoxLog.AppendText("Waiting for Connections." & vbCrLf)
            ' This polling loop runs on the UI thread. DoEvents lets a second click reach the Else
            ' branch and clear IsActive (closing the window clears it too), the only way out of the loop.
            While True
                ' The main window closed in here: its quit message never reaches the program's message
                ' loop, so Auto Receive closes as its own window does and the program ends.
                If Application.OpenForms("MainForm") Is Nothing Then Close() : End
                If NOT IsActive Then Exit While
                My.Application.DoEvents()
                Try
                    If tcpListen.Pending Then
                        ' The log and table are trimmed only when a new connection arrives, once
                        ' the log passes 50,000 characters.
                        If TextBoxLog.TextLength > 50000 Then
                            TextBoxLog.Clear()
                            DataGridView1.Rows.Clear()
                        End If
                        ' The pending connection is taken off the listener here, before the worker
                        ' starts, so the next pass does not see it pending again.
                        Dim incomingThread As New Thread(AddressOf Incoming)
                        incomingThread.Start(tcpListen.AcceptTcpClient())
                    End If
                Catch ex As Exception
                End Try
            End While
        Else
            ' The listener and serial port are closed here; the loop from the earlier click only
            ' exits and closes nothing itself.
            IsActive = False
            ButtonActivate.Text = "AutoReceive is Inactive" & Chr(13) & "Click to Activate"
            tcpListen.Stop()
            If My.Settings.AutoSerialListen Then SerialPort1.Close()
        End If
    End Sub
    ''' <summary>
    ''' Runs on its own thread for each connection. It reads until a complete header appears or
    ''' three seconds pass with no data, and it closes the stream only after GetIncoming and the
    ''' stages it calls have returned.
    ''' </summary>
    Private Sub Incoming(ByVal Client As Object)

        Try
            Dim DataBuffer As String
            Dim networkStream As NetworkStream = CType(Client, TcpClient).GetStream
            DataBuffer = ""
            FromSerial = False
            ' VB array bounds are upper bounds, so this buffer holds 2049 bytes.
            Dim DataIn As Byte() = New Byte(2048) {}
            Dim TimerStart As Single = DateAndTime.Timer
            Dim i As Integer
            Do
                i = networkStream.Read(DataIn, 0, DataIn.Length)
                If i > 0 Then
                    TimerStart = DateAndTime.Timer
                    ' Code page 28591 (ISO-8859-1) maps each byte to one character, so character
                    ' positions in the buffer equal byte positions.
                    DataBuffer &= System.Text.Encoding.GetEncoding(28591).GetString(DataIn, 0, i)
                    ' Sixteen characters are needed from the "Y" on. "YX 1A2B 005 003" is only
                    ' fifteen, so one more character must arrive before it counts.
                    If InStr(DataBuffer, "YX ") > 0 And Len(DataBuffer) >= InStr(DataBuffer, "YX ") + 15 Then
                        GetIncoming(DataBuffer, networkStream)
                        TimerStart = DateAndTime.Timer
                        DataBuffer = ""
                        Exit Do
                    End If
                End If
            Loop While DateAndTime.Timer - TimerStart <= 3
            networkStream.Close()
        Catch ex As Exception
            SetText(ex.Message & vbNewLine)
        End Try

    End Sub
    ''' <summary>
    ''' DataStream is Object, so Read, Write and Flush are late-bound. Fields are read relative to
    ''' the last "YX": four hex digits at offset 3, then three digits at offsets 8 and 12.
    ''' </summary>
    Private Sub GetIncoming(ByVal DataBuffer As String, ByVal DataStream As Object)
        SetText(DataBuffer)
        If InStr(DataBuffer, "YX ") > 0 And Len(DataBuffer) >= InStr(DataBuffer, "YX ") + 15 Then
            SendSMS = False
            SendEmail = False
            'heart beat is not numeric
            Dim DataArray_SMSText(0) As String
            Dim DataArray_EmailBody(0) As String
            Dim DataArray_EmailAttachment(0) As String
            Dim DataError As Boolean = False
            Dim DataSN As Integer
            Dim DataLast As Integer
            Dim DataFirst As Integer
            Dim DataCount As Integer
            Dim DownloadCounter As Integer
            If Not IsNumeric("&H" & Mid(DataBuffer, InStrRev(DataBuffer, "YX") + 3, 4)) Then
                DataError = True
            End If
            ' All three checks must pass before anything is parsed or sent, so an invalid header
            ' gets no reply.
            If Not IsNumeric(Mid(DataBuffer, InStrRev(DataBuffer, "YX") + 12, 3) + 1) Then
                DataError = True
            End If
            If Not IsNumeric(Mid(DataBuffer, InStrRev(DataBuffer, "YX") + 8, 3)) Then
                DataError = True
            End If
            If Not DataError Then

                ' Example: "YX 1A2B 005 003" gives DataSN = &H1A2B = 6699, DataFirst = 3 + 1 = 4,
                ' DataLast = 5 and DataCount = 2.
                DataSN = CInt("&H" & Mid(DataBuffer, InStrRev(DataBuffer, "YX") + 3, 4))
                DataFirst = CInt(Mid(DataBuffer, InStrRev(DataBuffer, "YX") + 12, 3)) + 1
                ' Event numbers wrap from 340 back to 1, so a previous value of 340 makes the
                ' first new event 1.
                If DataFirst = 341 Then DataFirst = 1
                DataLast = CInt(Mid(DataBuffer, InStrRev(DataBuffer, "YX") + 8, 3))
                If DataLast = DataFirst Then
                    DataCount = 1
                Else
                    If DataLast >= DataFirst Then
                        DataCount = DataLast - DataFirst + 1
                    Else
                        ' Wrapped example: DataFirst 338 and DataLast 2 give 340 - 338 + 2 + 1 =
                        ' 5, counting 338, 339, 340, 1 and 2.
                        DataCount = 340 - DataFirst + DataLast + 1
                    End If
                End If
                DownloadCounter = 0

                DataBuffer = ""
                SetText("Valid Data Received Event: " & DataFirst & " to " & DataLast & " S/N: " & DataSN & vbNewLine)
                SetText("Getting events " & DataFirst & " to " & DataLast & " S/N: " & DataSN & vbNewLine)
                ' A single reply byte answers the header, and the device's response is then read
                ' on the same stream by GetMaintenanceMode.
                SendData = New Byte() {&H5E}
                DataStream.Write(SendData, 0, 1)
                DataStream.Flush()
                DataError = True
                ' The message arrays and the counter are passed through unchanged to later stages.
                GetMaintenanceMode(DataStream, DataSN, DataFirst, DataLast, DataCount, DataArray_SMSText, DataArray_EmailBody, DataArray_EmailAttachment, DownloadCounter)
            End If

        End If
    End Sub
    ''' <summary>
    ''' Waits for lines reading "256", "336" and "256", allowing ten seconds between reads that
    ''' return data. Once they arrive, it sends a carriage return and an eight-byte command, then
    ''' passes every parameter unchanged to GetDecimalMode.
    ''' </summary>
    Private Sub GetMaintenanceMode(ByVal DataStream As Object, ByVal DataSN As Integer, ByVal DataFirst As Integer, ByVal DataLast As Integer, ByVal DataCount As Integer, ByVal Auto_SMSText As String(), ByVal Auto_EmailBody As String(), ByVal Auto_EmailAttachment As String(), ByVal DownloadCounter As Integer)
        Dim DataBuffer As String = ""
        Dim DataIn As Byte() = New Byte(1024) {}
        Dim Downloading As Boolean = True
        Dim TimerStart As Single = DateAndTime.Timer
        Dim i As Integer
        Do
            My.Application.DoEvents()
            i = DataStream.Read(DataIn, 0, DataIn.Length)
            If i > 0 Then
                TimerStart = DateAndTime.Timer
                ' Text accumulates across reads, so the marker is still found when it arrives
                ' split over several packets.
                DataBuffer &= System.Text.Encoding.GetEncoding(28591).GetString(DataIn, 0, i)
                If InStr(DataBuffer, "256 " & vbCrLf & "336 " & vbCrLf & "256") > 0 Then
                    SetText("Download Mode Successful." & vbNewLine)
                    DataBuffer = ""
                    SendData = New Byte() {&HD}
                    ' UBound + 1 is the array length, so the whole array is sent: one byte here,
                    ' eight below.
                    DataStream.Write(SendData, 0, UBound(SendData) + 1)
                    DataStream.Flush()

                    SendData = New Byte() {&H44, &H45, &H43, &H49, &H4D, &H41, &H4C, &HD}
                    DataStream.Write(SendData, 0, UBound(SendData) + 1)
                    DataStream.Flush()
                    Downloading = False
                    Exit Do
                End If
            End If
        Loop While DateAndTime.Timer - TimerStart <= 10
        ' Downloading is still True only when the loop ended by timeout, in which case the
        ' exchange stops with a log line.
        If Downloading Then
            SetText("Download Mode Failed. Process Stopped." & vbNewLine)
        Else
            GetDecimalMode(DataStream, DataSN, DataFirst, DataLast, DataCount, Auto_SMSText, Auto_EmailBody, Auto_EmailAttachment, DownloadCounter)
        End If
    End Sub
End Class
