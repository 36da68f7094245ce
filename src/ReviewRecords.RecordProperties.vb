' Builds a text summary for the record selected in DataGridView1 and shows it in one message box.
' The record name's suffix picks one of three loaders; each fills shared fields such as MaxAmp,
' SampleRate, Bar_Seis and SN, which are then formatted into lines. The same file is then read
' again as raw text to pull a calibration date and up to six stored comment slots. JustInformation
' and UseStoredHeadings are set before loading, and RecordHeadings is emptied first.
' JustInformation is set back to False at the end.
Imports System.Globalization
Partial Public Class ReviewRecords
    Inherits System.Windows.Forms.Form

#Region "Properties"

    ''' <summary>
    ''' Any error from loading, reading or formatting is caught and shown as a critical message.
    ''' JustInformation is reset after the Try block, so it is cleared whether or not an error
    ''' occurred.
    ''' </summary>
    Public Sub RecordProperties() 'RecordProperties()
        Dim X As Integer
        Dim ILen As Integer
        Try
            Dim PropertiesText As String = ""
            Dim Chan As Integer
            RecordHeadings = ""
            JustInformation = True
            UseStoredHeadings = True
            ' Column 1 of the current row gives the record name. The name chooses the loader below
            ' and also heads the text in lower case.
            Current_Waveform = CStr(Me.DataGridView1.CurrentRow.Cells(1).Value)
            ' Names ending in "bar" or "mbr" are histogram records and are read by
            ' Decompresssum_Bar, merged ones ("mbr") by LoadMergedBar. All other records are read
            ' by Decompression. Column 12 holds the file reference.
            If Strings.Right(Current_Waveform, 3) <> "bar" _
            And Strings.Right(Current_Waveform, 3) <> "mbr" Then
                ' The lines below read shared fields such as EventNumber, RecordDate, MaxAmp and
                ' MaxHz after this call, so the call must stay ahead of them.
                Decompression(FullPath(Me.DataGridView1.CurrentRow.Cells(12).Value), True)
                PropertiesText = LCase(Current_Waveform) _
                & " (Properties)" & vbLf & vbLf
                PropertiesText = PropertiesText & "Record Number: " _
                & EventNumber & vbLf
                PropertiesText = PropertiesText & "Date: " & Format(RecordDate, "short date") & vbLf
                PropertiesText = PropertiesText & "Time: " & Format(RecordDate, "HH:mm") & vbLf
                PropertiesText += GetAcousticValues("Wave") + Chr(10)
                ' Indices 1 to 3 are reported as radial, vertical and transverse peaks with their
                ' frequencies. Index 4 is the vector sum, which is shown without a frequency.
                PropertiesText = PropertiesText & "Radial: " & _
                    Format(MaxAmp(1), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & _
                    Format(MaxHz(1), "0.0") & " Hz" & vbLf
                PropertiesText = PropertiesText & "Vertical: " & _
                    Format(MaxAmp(2), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & _
                    Format(MaxHz(2), "0.0") & " Hz" & vbLf
                PropertiesText = PropertiesText & "Transverse: " & _
                    Format(MaxAmp(3), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & " @ " & _
                    Format(MaxHz(3), "0.0") & " Hz" & vbLf
                PropertiesText = PropertiesText & "Vector Sum: " & _
                    Format(MaxAmp(4), My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbLf
                PropertiesText = PropertiesText & "Sample Rate: " & _
                    Format(SampleRate, "0") & vbLf
                ' A Duration of 50 samples is shown with two decimals and no pre-trigger line,
                ' e.g. 50 / 1024 gives "0.05s". Any other duration is rounded to whole seconds,
                ' e.g. 3072 / 1024 gives "3s", and is followed by the pre-trigger time.
                If Duration = 50 Then
                    PropertiesText = PropertiesText & "Duration: " & _
                        Format(Duration / SampleRate, "0.00") & "s" & vbLf
                Else
                    PropertiesText = PropertiesText & "Duration " & _
                        Format(Duration / SampleRate, "0") & "s" & vbLf
                    PropertiesText = PropertiesText & "Pre-Trigger: " & _
                        Format(PreTrigger / SampleRate, "0.00") & "s" & vbLf
                End If
                PropertiesText = PropertiesText & "Acoustic Trigger: " & _
                    Format(AirTrig, "0") & " dBL" & vbLf
                PropertiesText = PropertiesText & "Seismic Trigger: " & _
                    Format(SeisTrig, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbLf
                PropertiesText = PropertiesText & "Voltage: " & _
                    Format(Voltage, "0.0") & " Volts" & vbLf
                PropertiesText = PropertiesText & "Serial Number: " & SN & vbLf
                ' Gain is shown as the reciprocal of SeisMult, so a SeisMult of 0.5 prints "x2".
                PropertiesText = PropertiesText & "Gain: x" & _
                Format(1 / SeisMult, "0") & vbLf
                If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then

                End If
            Else
                If Strings.Right(Current_Waveform, 3) = "mbr" Then LoadMergedBar(FullPath(Me.DataGridView1.CurrentRow.Cells(12).Value)) Else Decompresssum_Bar(FullPath(Me.DataGridView1.CurrentRow.Cells(12).Value))
                PropertiesText = LCase(Current_Waveform) & " (Properties)" & vbLf & vbLf
                ' Histogram records report Job_Number and the job's start and end times, instead
                ' of EventNumber and RecordDate.
                PropertiesText = PropertiesText & "Record Number: " & Job_Number & vbLf
                PropertiesText = PropertiesText & "Range: " & JobStartDateTime & " - " & _
                            JobEndDateTime & vbLf
                PropertiesText += GetAcousticValues("Bar") + Chr(10)
                PropertiesText = PropertiesText & "Seismic (PPV): " & _
                Format(Bar_Seis, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbLf
                PropertiesText = PropertiesText & "Seismic (Vector Sum): " & _
                Format(Bar_VS, My.Settings.UnitsFormat) & " " & My.Settings.UnitsLabel & vbLf
                ' The interval code maps 1 to 6 seconds and 10 through 60 to 1 through 6 minutes.
                ' Any other value adds no interval line.
                Select Case Bar_Interval
                    Case 1
                        PropertiesText = PropertiesText & "Sample Interval: " & _
                        "6 Seconds" & vbLf
                    Case 10
                        PropertiesText = PropertiesText & "Sample Interval: " & _
                        "1 Minute: " & vbLf
                    Case 20
                        PropertiesText = PropertiesText & "Sample Interval: " & _
                        "2 Minutes: " & vbLf
                    Case 30
                        PropertiesText = PropertiesText & "Sample Interval: " & _
                        "3 Minutes: " & vbLf
                    Case 40
                        PropertiesText = PropertiesText & "Sample Interval: " & _
                        "4 Minutes: " & vbLf
                    Case 50
                        PropertiesText = PropertiesText & "Sample Interval: " & _
                        "5 Minutes: " & vbLf
                    Case 60
                        PropertiesText = PropertiesText & "Sample Interval: " & _
                        "6 Minutes: " & vbLf
                End Select
                ' The minute difference between the bar start and end times is divided by 60, so
                ' 90 minutes prints "1.50 Hours".
                PropertiesText = PropertiesText & "Duration: " & Format(DateDiff("n", _
                    BarStartDateTime, BarEndDateTime) / 60, "0.00") & " Hours" & vbLf
                PropertiesText = PropertiesText & "Samples: " & Bar_Samples & vbLf
                PropertiesText = PropertiesText & "Starting Voltage: " & Format(Bar_Battery_Start, "0.0") & vbLf
                PropertiesText = PropertiesText & "Ending Voltage: " & Format(Bar_Battery_End, "0.0") & vbLf
                PropertiesText = PropertiesText & "Serial Number: " & SN & vbLf
                PropertiesText = PropertiesText & "Gain: x" & _
                Format(1 / SeisMult, "0") & vbLf
                If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then

                End If
            End If
            Dim HeadingsText As String
            Dim FileText As String
            ' The whole file is read as text in both branches, to search for the calibration tag
            ' and the comment block.
            FileText = My.Computer.FileSystem.ReadAllText( _
            FullPath(Me.DataGridView1.CurrentRow.Cells(12).Value))
            ' "#CalDate" followed directly by a carriage return means the tag has no value. When a
            ' value follows, the ten characters after the eight-character tag are used.
            If InStr(FileText, "#CalDate" & Chr(13)) > 0 Then
                PropertiesText = PropertiesText & "Last Calibration Date: " & _
                "Not Stored in Record" & vbLf
                If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then

                End If
            ElseIf InStr(FileText, "#CalDate") > 0 Then
                PropertiesText = PropertiesText & "Last Calibration Date: " & _
                Format(Mid(FileText, InStr(FileText, "#CalDate") + 8, 10), "short date") _
                    & vbLf
                If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then

                End If
            Else
                PropertiesText = PropertiesText & "Last Calibration Date: " & _
                "Not Stored in Record" & vbLf
                If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then

                End If
            End If
            PropertiesText = PropertiesText & "Stored Comments: "
            If InStr(CultureInfo.CurrentUICulture.ToString, "de") Then

            End If
            ' Found records whether the comment slots passed the character check.
            Found = False
            Counter = 0
            ReDim RecordComments(5)
            ' The comment block is six 40-character slots that end just before the last "OK" plus
            ' carriage return. With that marker at position 1000, the slots start at 760, 800,
            ' 840, 880, 920 and 960, and the last slot ends at 999. The test for a position above
            ' 240 keeps the first start position at 1 or more.
            If InStrRev(FileText, "OK" & Chr(13)) > 240 Then
                RecordComments(0) = Trim(Mid(FileText, InStrRev(FileText, "OK" & Chr(13)) - 240, 40))
                RecordComments(1) = Trim(Mid(FileText, InStrRev(FileText, "OK" & Chr(13)) - 200, 40))
                RecordComments(2) = Trim(Mid(FileText, InStrRev(FileText, "OK" & Chr(13)) - 160, 40))
                RecordComments(3) = Trim(Mid(FileText, InStrRev(FileText, "OK" & Chr(13)) - 120, 40))
                RecordComments(4) = Trim(Mid(FileText, InStrRev(FileText, "OK" & Chr(13)) - 80, 40))
                RecordComments(5) = Trim(Mid(FileText, InStrRev(FileText, "OK" & Chr(13)) - 40, 40))
                Found = True
                ' The first slot that fails the character check jumps to Finished, so the
                ' remaining slots are not tested.
                For X = 0 To 5
                    ILen = Len(RecordComments(X))
                    ' The check starts at the second character. Any character below 32, or above
                    ' 126, rejects all six slots. ReDim then leaves every slot as Nothing.
                    For Chan = 2 To ILen
                        If AscW(Mid(RecordComments(X), Chan, 1)) < 32 _
                        Or AscW(Mid(RecordComments(X), Chan, 1)) > 126 Then
                            Found = False
                            ReDim RecordComments(5)
                            GoTo NextTest
                        End If
                    Next
NextTest:
                    ' Normal completion of a slot also reaches NextTest; only a failure leaves the
                    ' outer loop.
                    If Found = False Then GoTo Finished
                Next
            End If
Finished:
            PropertiesText = PropertiesText & vbLf
            For Chan = 0 To 5
                ' Slots of length 0 or 1 are skipped, so rejected or blank comments add no line.
                If Len(RecordComments(Chan)) > 1 Then
                    PropertiesText = PropertiesText & "   " & RecordComments(Chan) & vbLf
                End If
            Next
            HeadingsText = "User Headings: " & vbLf
            ' When RecordHeadings is empty, a fixed placeholder line is shown in place of
            ' headings.
            If RecordHeadings.Length > 0 Then HeadingsText = HeadingsText & RecordHeadings _
            Else HeadingsText = HeadingsText & "   No User Headngs"
            ' The properties text and the headings text are shown together in a single message
            ' box.
            MsgBox(PropertiesText & HeadingsText)
        Catch EX As Exception
            MsgBox(EX.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        End Try
        ' This line sits outside Try, so it runs after both the normal path and the Catch.
        JustInformation = False
    End Sub 'RecordProperties()
#End Region

End Class
