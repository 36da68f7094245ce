' Windows form that finds a seismograph over a direct serial port, a modem link or TCP, then takes
' it through a fixed series of queries before handing over to the Communication form. Activated or
' Shown starts the search once per opening. TCP goes through TCPSetup, a direct serial link calls
' MainProcedure at once, and a modem link waits until DataReceived sees CONNECT. MainProcedure
' calls the instrument routines in order: identify, operating mode, maintenance mode, hex mode,
' serial number, transducer gain, calibration date and summary. After each call it reads shared
' globals such as Found, CancelFind and Stream. Closing the form, by cancel or failure, closes the
' stream and clears FormLoaded so the next opening searches again.
Imports System.IO
Public Class FindInstrument

    ''' <summary>
    ''' Set on the first Activated or Shown event and cleared in FormClosed, so MainProcedure or
    ''' TCPSetup starts only once per opening of the form.
    ''' </summary>
    Dim FormLoaded As Boolean
    Dim I As Integer
    Dim J As Integer
    Dim Process As String = ""
    Dim ActionType As String
    Dim ResponseCounter As Integer
    Dim RecordNumber As String
    Dim MyEvents() As String
    Dim MyCounter As Integer
    Dim FileNames() As String
    ''' <summary>
    ''' Created with the form. On a TCP link FormClosed closes it and sets it to Nothing, and
    ''' TCPSetup then makes a new one.
    ''' </summary>
    Public tcpClient As New System.Net.Sockets.TcpClient
    ''' <summary>
    ''' The link every instrument call uses: the serial port's base stream on a direct link, or the
    ''' network stream from TCPSetup. MainProcedure only assigns it on a direct serial link, so for
    ''' modem or TCP it must already be set when the search starts.
    ''' </summary>
    Public Stream As Stream

    ''' <summary>
    ''' Runs the whole search in one pass. After each instrument call it checks whether the user
    ''' cancelled and whether the call succeeded. A failure shows a message and closes the form, and
    ''' only a complete pass reaches the Communication form.
    ''' </summary>
    Private Sub MainProcedure()
        ' Clears the shared results so the checks below see only what this search finds.
        ' OperatingMode and SerialNumber stay blank or zero unless a later call fills them, and
        ' that decides whether their own retrieval steps run.
        CancelFind = False
        NeedMaintenanceMode = True
        OperatingMode = ""
        SerialNumber = 0
        Found = False

        'Open the COM port.
        Try
            ' Only a direct serial link is opened here. The old stream reference is dropped and
            ' the port is closed before its settings change, because PortName cannot be changed on
            ' an open port. For example, a setting of 3 opens COM3.
            If ByModem = False And UseTCP = False Then
                If Stream IsNot Nothing Then
                    Stream = Nothing
                End If
                If SerialPort1.IsOpen Then SerialPort1.Close()
                SerialPort1.PortName = "COM" & My.Settings.DefaultComPort
                SerialPort1.BaudRate = My.Settings.DefaultBaudRate
                SerialPort1.DtrEnable = My.Settings.EnableDTR
                SerialPort1.Open()
                Stream = SerialPort1.BaseStream
                ModemPort = CInt(My.Settings.DefaultComPort)
            End If
        Catch ex As Exception
            ' The language test matches any UI culture name containing de, such as de-DE; every
            ' other culture gets English text. An error opening the port ends the search by
            ' closing the form.
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                MsgBox("Es war ein Fehler beim Öffnen der seriellen Schnittstelle.  " & ex.Message, MsgBoxStyle.Critical)
            Else
                MsgBox("There was an error opening the serial port.  " & ex.Message, MsgBoxStyle.Critical)
            End If
            Me.Close()
            Exit Sub
        End Try

        ' The wait cursor stays until FormClosed resets it.
        Me.Cursor = Cursors.WaitCursor

        If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
            If Not UseTCP And Not ByModem Then
                LabelMsg.Text = "Suchen Sie nach Seismographen auf Port " & My.Settings.DefaultComPort & " bei " & CStr(My.Settings.DefaultBaudRate) & " baud."
            Else
                LabelMsg.Text = "Suchen Sie nach Seismographen auf Port " & CStr(ModemPort) & " bei " & CStr(ModemBaud) & " baud."
            End If
        Else
            If Not UseTCP And Not ByModem Then
                LabelMsg.Text = "Looking for seismograph on port " & My.Settings.DefaultComPort & " at " & CStr(My.Settings.DefaultBaudRate) & " baud."
            Else
                LabelMsg.Text = "Looking for seismograph on port " & CStr(ModemPort) & " at " & CStr(ModemBaud) & " baud."
            End If
        End If

        Buffer = ""
        Me.Refresh()
        ' The bar runs from 0 to 100. Each later step resets it to 0 once it reaches 100 before
        ' adding one, so at 100 the next step shows 1 instead of going past Maximum, which the
        ' ProgressBar would reject.
        ProgressBar1.Maximum = 100
        ProgressBar1.Value = 0

        'Getting the instrument can take several seconds, so set the response timeout to 2 during the call.
        Dim SaveTimeout As Integer = My.Settings.ResponseTimeout
        My.Settings.ResponseTimeout = 2
        'The following is the call to find the device
        GetInstrument(0, Stream)
        ' The saved timeout is restored right after the first attempt, so the retry below runs
        ' with the normal timeout.
        My.Settings.ResponseTimeout = SaveTimeout
        ProgressBar1.Value += 1
        ' CancelFind is only set by ButtonCancel_Click, which can run only when the UI thread
        ' processes messages during or between these calls. Cancel paths also drop the Stream and
        ' streamform references.
        If CancelFind = True Then
            Me.Close()
            Stream = Nothing
            streamform = Nothing
            Exit Sub
        End If
        ' One retry, judged by the Found flag the code reads after GetInstrument.
        If Found = False Then
            GetInstrument(0, Stream)
        End If

        If Found = False Then
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                msg = "Der Seismograph nicht antworten. Einige Möglichkeiten sind:" & vbCrLf & vbCrLf
                msg &= "1. Das Gerät ist nicht aktiviert. Stellen Sie sicher, dass eine Aktivierung Stecker verwendet wird, oder dass einer der Sensoren ist." & vbCrLf & vbCrLf
                msg &= "2. Wenn Sie mit einem USB-zu-Seriell-Adapter oder ähnliches, prüfen Sie die Windows-Geräte-Manager, um sicherzustellen, dass ein virtueller COM-Port erstellt wurde, und welche Port-Nummer zugewiesen wurde." & vbCrLf & vbCrLf
                msg &= "3. Der ausgewählte COM-Port oder die IP-Port ist falsch." & vbCrLf & vbCrLf
                msg &= "4. Die Software Baudrate nicht mit dem Seismographen Baudrate." & vbCrLf & vbCrLf
                msg &= "5. Es gibt ein Problem mit dem Computer oder Seismograph serielle Schnittstelle (sehr unwahrscheinlich)."
            Else
                msg = "The seismograph did not respond. Some possibilities are:" & vbCrLf & vbCrLf
                msg &= "1. The instrument is not activated. Make sure that an activation plug is being used or that one of the sensors is attached." & vbCrLf & vbCrLf
                msg &= "2. If you are using a USB to serial adapter or similar, check the Windows Device Manager to insure that a virtual com port has been created and what port number has been assigned." & vbCrLf & vbCrLf
                msg &= "3. The selected com port or IP port is incorrect." & vbCrLf & vbCrLf
                msg &= "4. The software baud rate does not match the seismograph baud rate." & vbCrLf & vbCrLf
                msg &= "5. There is a problem with the computer or seismograph serial port (highly unlikely)."
            End If
            MsgBox(msg, MsgBoxStyle.Exclamation)
            Me.Close()
        Else
            ' Every instrument type except Alpha-Seismite is sent GetGo at this point.
            If InstrumentType <> "Alpha-Seismite" Then
                GetGo(Stream)  'Get out of maitenance mode
            End If

            ' Runs only when GetInstrument left OperatingMode blank.
            If OperatingMode = "" Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    LabelMsg.Text = "Seismograf Gefunden - Abrufen Betriebsart"
                Else
                    LabelMsg.Text = "Seismograph Found -  Retrieving Operating Mode"
                End If
                Me.Refresh()
                GetOperatingMode(Stream)
                If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 0
                ProgressBar1.Value += 1
                If CancelFind = True Then
                    Me.Close()
                    Stream = Nothing
                    streamform = Nothing
                    Exit Sub
                End If
                If Found = False Then
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                        msg = "Könnte nicht die Betriebsart. Versuchen Sie, die Verbindung wieder?"
                    Else
                        MsgBox("Could not determine the operating mode.  Please try again.", MsgBoxStyle.Exclamation)
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If

            ' From here on, the English failure paths and every cancel path call GetGo before
            ' closing the form.
            GetMaintenanceMode(Stream)
            If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 0
            ProgressBar1.Value += 1
            If CancelFind = True Then
                GetGo(Stream)
                Me.Close()
                Stream = Nothing
                streamform = Nothing
                Exit Sub
            End If
            If Found = False Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    msg = "Es konnte keine Download-Modus aktivieren. Versuchen Sie, die Verbindung wieder?"
                Else
                    MsgBox("Could not activate download mode.  Please try again.", MsgBoxStyle.Exclamation)
                    GetGo(Stream)
                    Me.Close()
                    Exit Sub
                End If
            End If

            GetHexMode(Stream)
            If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 0
            ProgressBar1.Value += 1
            If CancelFind = True Then
                GetGo(Stream)
                Me.Close()
                Stream = Nothing
                streamform = Nothing
                Exit Sub
            End If
            If Found = False Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    msg = "Es konnte keine Download-Modus aktivieren. Versuchen Sie, die Verbindung wieder?"
                Else
                    MsgBox("Could not activate download mode.  Please try again.", MsgBoxStyle.Exclamation)
                    GetGo(Stream)
                    Me.Close()
                    Exit Sub
                End If
            End If

            ' Skipped when an earlier call already set SerialNumber; a value still 0 afterwards
            ' counts as failure.
            If SerialNumber = 0 Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    LabelMsg.Text = "Seismograf Gefunden - Abrufen der Seriennummer"
                Else
                    LabelMsg.Text = "Seismograph Found -  Retrieving Serial Number"
                End If
                Me.Refresh()
                GetSerialNumber(Stream)
                If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 0
                ProgressBar1.Value += 1
                If CancelFind = True Then
                    GetGo(Stream)
                    Me.Close()
                    Stream = Nothing
                    streamform = Nothing
                    Exit Sub
                End If
                If SerialNumber = 0 Then
                    If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                        msg = "Könnte nicht die Seriennummer. Versuchen Sie, die Verbindung wieder?"
                    Else
                        MsgBox("Could not determine the serial number.  Please try again.", MsgBoxStyle.Exclamation)
                        GetGo(Stream)
                        Me.Close()
                        Exit Sub
                    End If
                End If
            End If

            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                LabelMsg.Text = "Seismograf Gefunden - Abrufen von Datum der letzten Kalibrierung"
            Else
                LabelMsg.Text = "Seismograph Found -  Retrieving Last Calibration Date"
            End If
            Me.Refresh()
            GetTransducerGain(Stream)
            If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 0
            ProgressBar1.Value += 1
            My.Application.DoEvents()

            If CancelFind = True Then
                GetGo(Stream)
                Me.Close()
                Stream = Nothing
                streamform = Nothing
                Exit Sub
            End If

            ' A negative gain is the failure value tested here.
            If TransducerGain < 0 Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    msg = "Der Sensor gewinnen konnte nicht ermittelt werden. Versuchen Sie, die Verbindung wieder?"
                Else
                    MsgBox("The transducer gain could not be determined.  Please try again.", MsgBoxStyle.Exclamation)
                    GetGo(Stream)
                    Me.Close()
                    Exit Sub
                End If
            End If


            ' Picks the number format for displayed units: gain 0 gives 0.00, 20 gives 0.000, and
            ' 40 or 60 give 0.0000. Any other non-negative gain leaves the saved format unchanged.
            Select Case TransducerGain
                Case 0
                    My.Settings.UnitsFormat = "0.00"
                Case 20
                    My.Settings.UnitsFormat = "0.000"
                Case 40
                    My.Settings.UnitsFormat = "0.0000"
                Case 60
                    My.Settings.UnitsFormat = "0.0000"
            End Select

            GetCalibrationDate(Stream)
            If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 0
            ProgressBar1.Value += 1
            If CancelFind = True Then
                GetGo(Stream)
                Me.Close()
                Stream = Nothing
                streamform = Nothing
                Exit Sub
            End If
            If Found = False Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    msg = "Könnte nicht die letzten Kalibrierung Datum. Versuchen Sie, die Verbindung wieder?"
                Else
                    MsgBox("Could not determine Last Calibration Date.  Please try again.", MsgBoxStyle.Exclamation)
                    GetGo(Stream)
                    Me.Close()
                    Exit Sub
                End If
            End If

            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                LabelMsg.Text = "Seismograph gefunden - das Herunterladen von Daten Zusammenfassung"
            Else
                LabelMsg.Text = "Seismograph Found -  Downloading Data Summary"
            End If
            Me.Refresh()
            ' streamform points at this form during the summary download and is cleared on cancel.
            streamform = Me
            'Try it twice
            GetSummary(Stream)
            If CancelFind = True Then
                GetGo(Stream)
                Me.Close()
                Stream = Nothing
                streamform = Nothing
                Exit Sub
            End If
            If Found = False Then
                GetSummary(Stream)
            End If

            ' The second summary attempt needs its own cancel check before Found is judged.
            If CancelFind = True Then
                GetGo(Stream)
                Me.Close()
                Stream = Nothing
                streamform = Nothing
                Exit Sub
            End If

            If ProgressBar1.Value = ProgressBar1.Maximum Then ProgressBar1.Value = 0
            ProgressBar1.Value += 1
            ' Found after the second attempt decides the outcome. A failed download and an empty
            ' instrument give the same message.
            If Found = False Then
                If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                    msg = "Die Zusammenfassung der Download nicht, oder es liegen keine Daten zum Download."
                Else
                    msg = "The summary download failed or there are no data to download."
                End If
                MsgBox(msg, MsgBoxStyle.Exclamation)
                GetGo(Stream)
                Me.Close()
            Else
                ' On success the form is hidden, not closed, so FormClosed does not run and the
                ' stream is not closed here. Communication is shown as an MDI child of MainForm at
                ' its top-left corner, with the simple command ribbon tab made visible and
                ' selected.
                Me.Hide()

                Communication.MdiParent = MainForm
                Communication.Location = New Point(0, 0)
                MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabSimple").Visibility = Telerik.WinControls.ElementVisibility.Visible
                MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.SelectedTab = _
                    MainForm.RadRibbonBar1.RibbonBarElement.TabStripElement.Items("RadRibbonBarCommandTabSimple")

                Communication.Show()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Activated fires every time the form gets focus (under Mono without a window manager it never
    ''' fires, so Shown starts it too). FormLoaded makes the search start only once per opening. For
    ''' a modem link, nothing starts here; the search waits for the CONNECT reply in DataReceived.
    ''' </summary>
    Private Sub FindInstrument_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated, Me.Shown
        PortForm = Me
        If Not FormLoaded Then
            FormLoaded = True
            If UseTCP Then
                TCPSetup()
            ElseIf Not ByModem Then
                MainProcedure()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Sets the flag that MainProcedure polls, then closes; FormClosed closes the stream.
    ''' </summary>
    Public Sub ButtonCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ButtonCancel.Click
        CancelFind = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Errors are swallowed, for example when Stream is already Nothing after a cancel path or the
    ''' port never opened. FormLoaded and the cursor are reset either way.
    ''' </summary>
    Private Sub FindInstrument_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            If UseTCP Then
                tcpClient.Close()
                tcpClient = Nothing
            End If
            Stream.Close()
        Catch ex As Exception
        End Try
        FormLoaded = False
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' SerialPort raises this on a worker thread, and only the modem link acts on it. Each read
    ''' replaces Buffer rather than adding to it, and a read containing CONNECT starts
    ''' MainProcedure.
    ''' </summary>
    Private Sub SerialPort1_DataReceived(ByVal sender As Object, ByVal e As System.IO.Ports.SerialDataReceivedEventArgs) Handles SerialPort1.DataReceived
        If ByModem Then
            ' A VB array bound of 1024 gives 1025 bytes. Read returns how many bytes arrived, and
            ' only those are decoded.
            Dim Bytes(1024) As Byte
            Dim Count As Integer = 0
            Count = Stream.Read(Bytes, 0, Bytes.Length)
            Buffer = System.Text.Encoding.GetEncoding(28591).GetString(Bytes, 0, Count)
            If InStr(Buffer, "CONNECT") > 0 Then
                MainProcedure()
            End If
        End If
    End Sub


    ''' <summary>
    ''' Clears Buffer and ActionType before a new exchange. On a TCP link that has dropped it only
    ''' warns the user and does not reconnect.
    ''' </summary>
    Public Sub DoContact()

        Buffer = ""
        ActionType = ""

        If UseTCP And Not tcpClient.Connected Then
            If InStr(Globalization.CultureInfo.CurrentUICulture.ToString, "de") Then
                MsgBox("Die TCP-Verbindung wird geschlossen. Bitte wieder.")
            Else
                MsgBox("The TCP connection is closed.  Please reconnect.")
            End If
        End If
    End Sub


    ''' <summary>
    ''' Tries to connect to ModemNumber on ModemPort up to three times with no pause between tries.
    ''' The first success stores the network stream, resets the shared exchange state and runs
    ''' MainProcedure. The third failure shows the error and closes the form.
    ''' </summary>
    Public Sub TCPSetup()

        If Stream IsNot Nothing Then
            Stream = Nothing
        End If
        My.Application.DoEvents()

        ' FormClosed sets tcpClient to Nothing on a TCP link, so a reopened form needs a new
        ' client.
        If tcpClient Is Nothing Then
            tcpClient = New System.Net.Sockets.TcpClient
        End If

        ' NoDelay turns off Nagle's algorithm so short commands are sent at once instead of being
        ' held for batching.
        tcpClient.NoDelay = True
        Dim counter As Integer = 0
        Do
            Try
                counter += 1
                tcpClient.Connect(ModemNumber, ModemPort)
                Stream = tcpClient.GetStream
                UseTCP = True
                NeedMaintenanceMode = True
                Buffer = ""
                ResponseCounter = 0
                ' MainProcedure runs inside the Try, so an exception it lets out also counts as a
                ' failed attempt and leads to another Connect.
                MainProcedure()
                Exit Sub
            Catch ex As Exception
                If counter = 3 Then
                    MsgBox(ex.Message)
                    Me.Close()
                    Exit Sub
                End If
            End Try
        Loop

    End Sub

    ''' <summary>
    ''' Load only pumps messages; the search starts from Activated or Shown.
    ''' </summary>
    Private Sub FindInstrument_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        My.Application.DoEvents()
    End Sub
End Class
