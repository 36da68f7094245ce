' Drives an automatic download session with a connected device over a stream and reports progress
' on the form. GetDecimalMode waits for a prompt containing DECIMAL, sends a fixed command and
' hands off to GetCalibrationDate, which parses a calibration date from the reply and requests the
' first event by number. GetDownloadRecords then reads one event reply at a time, passes it to
' ProcessData, acknowledges it and calls itself for the next event until DataCount events are
' done, then ends the session through EndAutoReceive. The three methods share the form's SendData
' buffer, which each write rebuilds with ReDim, and each read loop gives up after 10 seconds with
' no incoming bytes. SetText and SetGrid move log text and grid rows onto the UI thread.
Imports System
Imports System.IO.Ports
Imports System.Threading
Imports System.Data
Imports System.Data.DataSet
Imports WinForms = System.Windows.Forms
Imports System.Data.OleDb
Imports System.Net.Mail


Partial Public Class AutoReceive
    Inherits System.Windows.Forms.Form

#Region "Variables"
#End Region

#Region "Communication"
    ''' <summary>
    ''' Accumulates incoming text in rstr until it contains DECIMAL; Login stays True only if the
    ''' 10-second idle window runs out first, which stops the chain with a failure message.
    ''' </summary>
    Private Sub GetDecimalMode(ByVal DataStream As Object, _
                               ByVal DataSN As Integer, _
                               ByVal DataFirst As Integer, _
                               ByVal DataLast As Integer, _
                               ByVal DataCount As Integer, _
                               ByVal Auto_SMSText() As String, _
                               ByVal Auto_EmailBody() As String, _
                               ByVal Auto_EmailAttachment() As String, _
                               ByVal DownloadCounter As Integer)
        Dim rstr As String
        Dim Login As Boolean
        rstr = ""
        Dim rData(1024) As Byte
        Dim LoginTime As Single
        Login = True
        LoginTime = Microsoft.VisualBasic.Timer


        Dim BytesToRead As Integer

        Do
            My.Application.DoEvents()

            ' Reads at most 1025 bytes, since rData(1024) has indices 0 to 1024; only the count
            ' Read returns is decoded.
            BytesToRead = DataStream.Read(rData, 0, rData.Length)
            If BytesToRead > 0 Then
                ' Resetting LoginTime on every received chunk makes the 10-second limit an idle
                ' timeout, not a total one, so a device that keeps sending slowly never times out
                ' here.
                LoginTime = Microsoft.VisualBasic.Timer

                ' Code page 28591 (ISO-8859-1) maps each byte to exactly one character, and
                ' joining chunks lets a marker split across two reads still be found.
                rstr = rstr & System.Text.Encoding.GetEncoding(28591).GetString(rData, 0, BytesToRead)
                If InStr(rstr, "DECIMAL") > 0 Then
                    ReDim SendData(0)
                    ' A lone carriage return is sent and the buffer cleared, so later searches see
                    ' only replies that follow.
                    SendData(0) = &HD
                    DataStream.Write(SendData, 0, UBound(SendData) + 1)
                    DataStream.Flush()
                    rstr = ""
                    ' ReDim replaces the shared SendData array with a new 13-byte one whose last
                    ' byte, a carriage return, ends the command.
                    ReDim SendData(12)
                    SendData(0) = &H34
                    SendData(1) = &H36
                    SendData(2) = &H36
                    SendData(3) = &H30
                    SendData(4) = &H30
                    SendData(5) = &H20
                    SendData(6) = &H31
                    SendData(7) = &H20
                    SendData(8) = &H44
                    SendData(9) = &H55
                    SendData(10) = &H4D
                    SendData(11) = &H50
                    SendData(12) = &HD
                    DataStream.Write(SendData, 0, UBound(SendData) + 1)
                    DataStream.Flush()
                    Login = False
                    Exit Do
                End If
            End If

        Loop While (Microsoft.VisualBasic.Timer - LoginTime <= 10)
        If Login Then
            SetText("Download Process Failed. Process Stopped." & vbCrLf)
        Else
            ' All parameters pass through unchanged; GetCalibrationDate continues the session on
            ' the same stream.
            GetCalibrationDate(DataStream, DataSN, DataFirst, DataLast, DataCount, Auto_SMSText, Auto_EmailBody, Auto_EmailAttachment, DownloadCounter)
        End If

    End Sub
    ''' <summary>
    ''' Handles one event per call and recurses for the next, so DownloadCounter, the number of
    ''' events already finished, rises by one at each level and the recursion depth equals
    ''' DataCount.
    ''' </summary>
    Private Sub GetDownloadRecords(ByVal DataStream As Object, _
                                   ByVal DataSN As Integer, _
                                   ByVal DataFirst As Integer, _
                                   ByVal DataLast As Integer, _
                                   ByVal DataCount As Integer, _
                                   ByVal Auto_SMSText() As String, _
                                   ByVal Auto_EmailBody() As String, _
                                   ByVal Auto_EmailAttachment() As String, _
                                   ByVal DownloadCounter As Integer)
        Dim bcd As String
        Dim rData(1024) As Byte
        Dim TimeOut As Boolean
        Const TimeOutSec = 10
        Dim TimeOutCounter As Single
        Dim BytesToRead As Integer
        Dim EvtNumber As String
        ' Event numbers wrap past 340 once: DataFirst 339 with DownloadCounter 3 gives 342, stored
        ' as 2.
        Dim EvtFirst As Integer = DataFirst + DownloadCounter
        If EvtFirst > 340 Then EvtFirst -= 340
        ' Local to each call, so the Overwritten message can be logged again for each later event.
        Dim OverwrittenLogged As Boolean = False
        bcd = ""

        TimeOut = True
        TimeOutCounter = Microsoft.VisualBasic.Timer
        Do
            My.Application.DoEvents()

            BytesToRead = DataStream.Read(rData, 0, rData.Length)
            If BytesToRead > 0 Then
                TimeOutCounter = Microsoft.VisualBasic.Timer

                bcd = bcd & System.Text.Encoding.GetEncoding(28591).GetString(rData, 0, BytesToRead)
                ' NO EVENT ends the whole session through EndAutoReceive without downloading
                ' anything.
                If InStr(bcd, "NO EVENT") > 0 Then
                    SetText("No event in memory." & vbCrLf)
                    Status = "No Event"
                    EndAutoReceive(DataSN, Auto_SMSText, Auto_EmailBody, Auto_EmailAttachment)
                    Exit Sub
                ElseIf InStr(bcd, "OVERWRITTEN") > 0 And Not OverwrittenLogged Then
                    SetText("Data Overwritten" & vbCrLf)
                    Status = "Overwritten"
                    OverwrittenLogged = True
                End If
                ' A reply is complete when OK followed by a carriage return appears after the last
                ' # in the buffer.
                If InStr(bcd, "#") > 0 And InStr(InStrRev(bcd, "#") + 1, bcd, "OK" & vbCr) Then
                    TimeOut = False
                    Exit Do

                End If
            End If
        Loop While (Microsoft.VisualBasic.Timer - TimeOutCounter <= TimeOutSec)

        If TimeOut Then
            SetText("Download Process Failed. Process Stopped." & vbCrLf)
            Exit Sub

        Else
            ' Keeps text from the first # onward but takes Len minus that position characters, one
            ' short of the buffer end: for xx#abcOK plus CR (9 characters, # at 3) it yields
            ' #abcOK, dropping the final CR.
            bcd = Mid(bcd, (InStr(bcd, "#")), Len(bcd) - (InStr(bcd, "#")))


            ' EvtFirst still holds the number of the event just received, because DownloadCounter
            ' is advanced only afterwards.
            ProcessData(bcd, DataSN, EvtFirst, Auto_SMSText, Auto_EmailBody, Auto_EmailAttachment)

            ' Fixed three-byte reply sent after each processed event, ending in a carriage return.
            ReDim SendData(2)
            SendData(0) = &H2A
            SendData(1) = &H32
            SendData(2) = &HD
            DataStream.Write(SendData, 0, UBound(SendData) + 1)
            DataStream.Flush()
            bcd = ""


            SetText("Event Downloaded" & vbCrLf & vbCrLf)
            ' The advanced counter is what the recursive call receives as its own copy.
            DownloadCounter += 1
            EvtFirst = DataFirst + DownloadCounter
            ' A computed event number above 340 wraps back to the start of memory.
            If EvtFirst > 340 Then EvtFirst -= 340
            ' After the last event a different three-byte command is written and EndAutoReceive
            ' finishes the session; resetting DownloadCounter affects only this call's copy.
            If DownloadCounter = DataCount Then
                'Logout & Disconnect
                ReDim SendData(2)
                SendData(0) = &H47
                SendData(1) = &H4F
                SendData(2) = &HD
                DataStream.Write(SendData, 0, 3)
                DataStream.Flush()
                DownloadCounter = 0
                EndAutoReceive(DataSN, Auto_SMSText, Auto_EmailBody, Auto_EmailAttachment)
                Exit Sub
            Else
                ReDim SendData(0)
                SendData(0) = &HD
                DataStream.Write(SendData, 0, 1)
                DataStream.Flush()
                bcd = ""

                ' Pads the event number to three digits so it goes out as three ASCII digit bytes,
                ' e.g. 12 becomes 012; the four bytes after them are a fixed suffix ending in a
                ' carriage return.
                EvtNumber = Format(EvtFirst, "000")
                ReDim SendData(6)
                SendData(0) = Asc(Microsoft.VisualBasic.Left(EvtNumber, 1))
                SendData(1) = Asc(Mid(EvtNumber, 2, 1))
                SendData(2) = Asc(Microsoft.VisualBasic.Right(EvtNumber, 1))
                SendData(3) = &H20
                SendData(4) = &H59
                SendData(5) = &H44
                SendData(6) = &HD
                DataStream.Write(SendData, 0, UBound(SendData) + 1)
                DataStream.Flush()

                If TimeOut Then
                    SetText("Download Process Failed. Process Stopped." & vbCrLf)
                    Exit Sub

                Else

                    GetDownloadRecords(DataStream, DataSN, DataFirst, DataLast, DataCount, Auto_SMSText, Auto_EmailBody, Auto_EmailAttachment, DownloadCounter)
                    Exit Sub
                End If
            End If

        End If
    End Sub
    ''' <summary>
    ''' Waits for a reply with 46600 after the last DUMP, reads month, day and year from
    ''' two-character fields at offsets 7, 10 and 13 past 46600, and stores the date in
    ''' CalibrationDateSeis, which is cleared first so no date from an earlier session survives a
    ''' failed read.
    ''' </summary>
    Private Sub GetCalibrationDate(ByVal DataStream As Object, _
                                  ByVal DataSN As Integer, _
                                  ByVal DataFirst As Integer, _
                                  ByVal DataLast As Integer, _
                                  ByVal DataCount As Integer, _
                                  ByVal Auto_SMSText() As String, _
                                  ByVal Auto_EmailBody() As String, _
                                  ByVal Auto_EmailAttachment() As String, _
                                  ByVal DownloadCounter As Integer)
        Dim rstr As String
        Dim rData(1024) As Byte
        Dim TimeOut As Boolean
        Const TimeOutSec = 10
        Dim TimeOutCounter As Single
        Dim BytesToRead As Integer
        Dim iDay As Integer
        Dim iMonth As Integer
        Dim iYear As Integer
        Dim tempstr As String

        rstr = ""

        TimeOut = True
        TimeOutCounter = Microsoft.VisualBasic.Timer
        CalibrationDateSeis = ""

        Do
            My.Application.DoEvents()

            BytesToRead = DataStream.Read(rData, 0, rData.Length)
            If BytesToRead > 0 Then
                TimeOutCounter = Microsoft.VisualBasic.Timer

                rstr = rstr & System.Text.Encoding.GetEncoding(28591).GetString(rData, 0, BytesToRead)

                ' Both markers are searched from the end so the latest reply is used; the length
                ' test ensures characters up to offset 14 past 46600 exist, covering both year
                ' digits.
                If InStrRev(rstr, "46600") > 0 And InStrRev(rstr, "DUMP") > 0 And InStrRev(rstr, "DUMP") < InStrRev(rstr, "46600") And rstr.Length >= InStrRev(rstr, "46600") + 15 Then
                    iMonth = Trim(Microsoft.VisualBasic.Mid(rstr, InStrRev(rstr, "46600") + 7, 2))
                    ' A field out of range leaves the loop running, so a later chunk can still
                    ' supply a valid date before the idle timeout.
                    If iMonth > 0 And iMonth < 13 Then
                        iDay = Trim(Microsoft.VisualBasic.Mid(rstr, InStrRev(rstr, "46600") + 10, 2))
                        If iDay > 0 And iDay < 32 Then
                            iYear = Trim(Microsoft.VisualBasic.Mid(rstr, InStrRev(rstr, "46600") + 13, 2))
                            If iYear < 90 Then
                                iYear = iYear + 2000 'Assumes 00 thru 89 means 2000 - 2089
                            Else
                                iYear = iYear + 1900 'Assumes 90 thru 99 means 1990 - 1999
                            End If
                            ' With the century rule above, only two-digit years 91 to 99 and 00 to
                            ' 49 pass: 95 gives 1995 and 21 gives 2021, while 90 (1990) and 60
                            ' (2060) are rejected.
                            If iYear > 1990 And iYear < 2050 Then
                                ' Uses the current culture's short date pattern.
                                CalibrationDateSeis = Format(DateSerial(iYear, iMonth, iDay), "short date")
                                TimeOut = False
                                Exit Do
                            End If

                        End If

                    End If

                End If

            End If
        Loop While (Microsoft.VisualBasic.Timer - TimeOutCounter <= TimeOutSec)

        If Not TimeOut Then
            ' The first event requested is DataFirst itself, e.g. 7 is sent as the digits 007.
            tempstr = Format(DataFirst, "000")
            ReDim SendData(6)
            SendData(0) = Asc(Microsoft.VisualBasic.Left(tempstr, 1))
            SendData(1) = Asc(Microsoft.VisualBasic.Mid(tempstr, 2, 1))
            SendData(2) = Asc(Microsoft.VisualBasic.Right(tempstr, 1))
            SendData(3) = &H20
            SendData(4) = &H59
            SendData(5) = &H44
            SendData(6) = &HD
            DataStream.Write(SendData, 0, UBound(SendData) + 1)
            DataStream.Flush()

            ' Records are read only after a date is found; on timeout the session stops here
            ' without calling EndAutoReceive.
            GetDownloadRecords(DataStream, DataSN, DataFirst, DataLast, DataCount, Auto_SMSText, Auto_EmailBody, Auto_EmailAttachment, DownloadCounter)

        Else
            SetText("Download Process Failed. Process Stopped." & vbCrLf)
            Exit Sub
        End If


    End Sub
#End Region
#Region "Results Control"


    ''' <summary>
    ''' Appends log text to TextBoxLog, re-invoking itself on the UI thread when called from another
    ''' thread; any exception from the control or from Invoke is caught and ignored.
    ''' </summary>
    Private Sub SetText(ByVal [Text] As String)
        Try
            If Me.TextBoxLog.InvokeRequired Then
                Dim d As New SetTextCallback(AddressOf SetText)
                Me.Invoke(d, New Object() {[Text]})
            Else
                Me.TextBoxLog.AppendText([Text])
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Adds one row to DataGridView1 with cells in parameter order, then rebinds the event grid.
    ''' </summary>
    Private Sub SetGrid(ByVal arSN As Integer, _
                        ByVal arDescription As String, _
                        ByVal arEvent As Integer, _
                        ByVal arDate As DateTime, _
                        ByVal arRadial As Single, _
                        ByVal arVertical As Single, _
                        ByVal arTransverse As Single, _
                        ByVal arAcoustic As Single, _
                        ByVal arNotes As String)


        ' Grid rows must be added on the UI thread, so calls from other threads are redirected
        ' through Invoke. The form is asked, not the grids: under Mono a grid on a page not shown
        ' yet has no handle and would answer False on any thread.
        If Me.InvokeRequired Then
            Dim d As New SetGridInvoker(AddressOf SetGrid)
            Me.Invoke(d, New Object() {arSN, arDescription, arEvent, arDate, arRadial, arVertical, arTransverse, arAcoustic, arNotes})
        Else
            DataGridView1.Rows.Add(arSN, arDescription, arEvent, arDate, arRadial, arVertical, arTransverse, arAcoustic, arNotes)
        End If

        ' After Invoke returns, the calling thread stops here, so the binding below runs once,
        ' inside the invoked call on the UI thread.
        If Me.InvokeRequired Then
            Exit Sub
        End If

        ' Each call builds a new BindingSource over the first table of dsEvents and binds
        ' DataGridViewEvents to it, filtered to rows whose SN column equals dr(0); a failure is
        ' written to the log instead of being thrown.
        Try
            Dim bs As New BindingSource
            bs.DataSource() = dsEvents.Tables(0)
            DataGridViewEvents.DataSource = bs
            bs.Filter = "SN = " & dr(0)
        Catch ex As Exception
            SetText(ex.Message)
        End Try


    End Sub

#End Region
 End Class
