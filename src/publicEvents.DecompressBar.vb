' Decodes one binary record file into public module fields instead of return values, so callers
' read those fields after the call. The header comes first: job number, start date and time,
' battery levels, a peak air value and two 16-bit peak readings, sample interval and sample count.
' The timed sample series follows, along with the times at which each peak occurs. The same file
' is then reread as text to pull out a calibration date, headings and comment fields.
' JustInformation and msg = "Merging" let a caller stop after the header or after the samples.
Imports Super2d3dGraphLibrary
Partial Module publicEvents
    Public msg As String
    ''' <summary>
    ''' ThreadStatic gives each thread its own RecordHeadings, SN and CalibrationDate, while the
    ''' other fields here are shared by every thread that calls the decoder.
    ''' </summary>
    <ThreadStatic()> Public RecordHeadings As String
    Public UseStoredHeadings As Boolean
    <ThreadStatic()> Public SN As String
    Public Bar_Battery_Start As Single
    Public Bar_Battery_End As Single
    Public Bar_DateTime() As Date
    Public Bar_Interval As Integer
    Public Bar_Samples As Integer
    Public Bar_VS As Single
    Public BarTimeMarkStart As String
    Public BarStartDateTime As Date
    Public BarEndDateTime As Date
    <ThreadStatic()> Public CalibrationDate As String

    Public Sub Decompresssum_Bar(ByVal MyPath As String)
        Dim b As Integer
        ' ****** Day of month  ******
        Dim DayOfMonth As Integer
        ' ****** Month of year ******
        Dim MonthOfYear As Integer
        ' ****** Year  ******
        Dim RecordYear As Integer
        Dim Hour, Min As Integer
        Job_Number = 0
        DayOfMonth = 0
        MonthOfYear = 0
        Bar_Battery_Start = 0
        Bar_Battery_End = 0
        Bar_Seis = 0
        Bar_VS = 0
        Bar_Interval = 0
        Hour = 0
        b = 0
        Min = 0
        SN = 0
        Bar_Samples = 0
        Try
            Dim Buffer() As Byte = My.Computer.FileSystem.ReadAllBytes(MyPath)
            Dim BufferCounter As Long
            ' The scan starts at 1 so index -1 is never read. The three bytes before the first CR
            ' LF are ASCII digits, e.g. "0","4","2" give 42 and Job_Number "042".
            For BufferCounter = 1 To UBound(Buffer)
                If Buffer(BufferCounter - 1) = 13 And Buffer(BufferCounter) = 10 Then
                    Job_Number = Format(100 * Val(Chr(Buffer(BufferCounter - 4))) + 10 * Val(Chr(Buffer(BufferCounter - 3))) + Val(Chr(Buffer(BufferCounter - 2))), "000")
                    ' Stepping past the LF makes BufferCounter the base for every header offset
                    ' below, and Exit For stops Next from moving it again.
                    BufferCounter += 1
                    Exit For
                End If
            Next
            ' The two-digit year byte splits at 80: 79 becomes 2079 and 80 becomes 1980.
            RecordYear = Buffer(BufferCounter + 6)
            ' Year
            If Val(RecordYear) < 80 Then
                RecordYear = 2000 + RecordYear
            Else
                RecordYear = 1900 + RecordYear
            End If
            DayOfMonth = Buffer(BufferCounter + 9)
            '  Day
            MonthOfYear = Buffer(BufferCounter + 10)
            ' Month
            Bar_Battery_Start = (5.0 / 17) * Buffer(BufferCounter + 11) / 10.0
            Bar_Battery_End = (5.0 / 17) * Buffer(BufferCounter + 12) / 10.0
            ' Range
            If Buffer(BufferCounter + 35) < 128 Then ' Old Series 3 type unit with larger range
                ' The word at offsets 17 and 18 is doubled when flag byte 35 is below 128,
                ' otherwise quadrupled, so word 1000 gives 20.00 or 40.00. The same flag picks the
                ' scale for each sample's air byte below.
                Bar_AirMb = 2 * (256.0 * Buffer(BufferCounter + 17) + Buffer(BufferCounter + 18)) / 100.0
            Else
                Bar_AirMb = 4 * (256.0 * Buffer(BufferCounter + 17) + Buffer(BufferCounter + 18)) / 100.0
            End If
            ' Error check data
            Dim Sensitivity As Integer
            ' Bit 0 is tested first, so a byte with both bits set gives Sensitivity = 2.
            If (Buffer(BufferCounter + 35) And 1) Then
                Sensitivity = 2 ' contains a 2X entry
            Else
                If (Buffer(BufferCounter + 35) And 2) Then
                    Sensitivity = 4 ' contains a 4X entry
                Else
                    Sensitivity = 1
                End If
            End If
            ' Byte 36 picks one to four halvings (0x20 to 0x80 give 0.5 down to 0.0625). Any value
            ' other than the five listed leaves SeisMult as an earlier call set it.
            Dim mult As Byte = Buffer(BufferCounter + 36)

            If (mult = 0) Then
                SeisMult = 1.0
            Else
                If (mult = &H20) Then
                    SeisMult = 0.5
                Else
                    If (mult = &H40) Then
                        SeisMult = 0.25
                    Else
                        If (mult = &H60) Then
                            SeisMult = 0.125
                        Else
                            If (mult = &H80) Then
                                SeisMult = 0.0625
                            End If
                        End If
                    End If
                End If
            End If
            If My.Settings.Units = Unit.English Then
                ' Example: Sensitivity = 2, word 500, SeisMult 0.5 gives 2*500*0.5/100 = 5.00. The other
                ' units setting scales this by 25.4 to 127.
                Bar_Seis = Sensitivity * (256 * Buffer(BufferCounter + 23) + Buffer(BufferCounter + 24)) * SeisMult / 100
                Bar_VS = Sensitivity * (256 * Buffer(BufferCounter + 29) + Buffer(BufferCounter + 30)) * SeisMult / 100
            Else
                Bar_Seis = 25.4 * Sensitivity * (256 * Buffer(BufferCounter + 23) + Buffer(BufferCounter + 24)) * SeisMult / 100.0
                Bar_VS = 25.4 * Sensitivity * (256 * Buffer(BufferCounter + 29) + Buffer(BufferCounter + 30)) * SeisMult / 100.0
            End If
            ' Byte 37 counts in tens and zero is raised to 1, so sample times always advance. Each
            ' sample spans 6*Bar_Interval seconds: byte 3 gives 30 and 180 s.
            Bar_Interval = 10 * Buffer(BufferCounter + 37)
            If Bar_Interval = 0 Then
                Bar_Interval = 1
            End If
            ' Hour and b keep bytes 41 and 42 only when each equals the header month (byte 4) or
            ' day (byte 5) plus one. Otherwise they take that month or day byte.
            Hour = Buffer(BufferCounter + 41)
            b = Buffer(BufferCounter + 42)
            If Hour <> (Buffer(BufferCounter + 4) + 1) Then
                Hour = Buffer(BufferCounter + 4)
            End If
            If b <> (Buffer(BufferCounter + 5) + 1) Then
                b = Buffer(BufferCounter + 5)
            End If
            ' A zero year byte falls back to RecordYear, which is already four digits, so it passes both
            ' checks unchanged. A two-digit byte such as 5 becomes 2005.
            Min = Buffer(BufferCounter + 43)
            If Min = 0 Then
                Min = RecordYear
            End If
            If Val(Min) < 80 Then
                Min = 2000 + Min
            Else
                If Val(Min) < 2000 Then
                    Min = 1900 + Min
                End If
            End If
            ' Both are big-endian words. SN is a String, so it holds the number's text, e.g. bytes
            ' 1 and 44 give "300".
            SN = 256 * Buffer(BufferCounter + 44) + Buffer(BufferCounter + 45)
            Bar_Samples = 256 * Buffer(BufferCounter + 46) + Buffer(BufferCounter + 47)
            ' Built from the year, month byte 4, day byte 5, hour byte 7 and minute byte 8, using
            ' the short date format with seconds dropped.
            RecordDate = Format$(DateSerial(RecordYear, Buffer(BufferCounter + 4), Buffer(BufferCounter + 5)), "short date") _
                       + " " + Format$(TimeSerial(Buffer(BufferCounter + 7), Buffer(BufferCounter + 8), 0), "HH:mm")
            JobStartDateTime = RecordDate
            BarStartDateTime = JobStartDateTime
            BarTimeMarkStart = JobStartDateTime
            ' The end time adds 6*Interval*Samples seconds: interval 30 and 100 samples give 18000
            ' s, five hours after the start.
            JobEndDateTime = DateAdd(DateInterval.Second, 6 * Bar_Interval * Bar_Samples, JobStartDateTime)
            BarEndDateTime = JobEndDateTime
            ' With JustInformation set, only the header fields are updated, and Bar_Data and
            ' Bar_DateTime keep their previous contents.
            If JustInformation Then
                Exit Sub
            End If
            Counter = 0
            ' Slot 0 holds no sample. Samples fill 1 to Bar_Samples, and Bar_DateTime(0) is the
            ' start, so sample k sits k*6*Bar_Interval seconds later.
            ReDim Bar_Data(2, Bar_Samples)
            ReDim Bar_DateTime(Bar_Samples)
            Bar_DateTime(0) = JobStartDateTime
            ' ****************** Change format from group of 3 to group of 5 record.  May need to resample to fill in all entries
            Dim Sec As Long
            ' Samples begin 50 bytes past the base, five bytes each: one air byte, then two
            ' big-endian words. With Bar_Samples 0, Up is below Low and no sample is read.
            Dim Low As Long = BufferCounter + 50
            Dim Up As Long = BufferCounter + 50 + (Bar_Samples - 1) * 5
            For a As Long = Low To Up Step 5
                Counter += 1
                Sec = Counter * 6.0 * Bar_Interval

                Bar_DateTime(Counter) = DateAdd("s", Sec, JobStartDateTime)
                If Buffer(BufferCounter + 35) < 128 Then ' Old Series 3 type unit with larger range
                    Bar_Data(0, Counter) = (2 * Buffer(a)) / 100.0
                Else
                    Bar_Data(0, Counter) = (4 * Buffer(a)) / 100.0
                End If
                ' The air value is compared exactly with the header peak, and the two words after
                ' rounding to two decimals. A later matching sample overwrites an earlier one, so
                ' the last match is kept.
                If Bar_Data(0, Counter) = Bar_AirMb Then
                    BarPeakPointer(0) = Bar_DateTime(Counter)
                End If
                If My.Settings.Units = Unit.English Then
                    Bar_Data(1, Counter) = Sensitivity * (256.0 * Buffer(a + 1) + Buffer(a + 2)) * SeisMult / 100.0
                    Bar_Data(2, Counter) = Sensitivity * (256.0 * Buffer(a + 3) + Buffer(a + 4)) * SeisMult / 100.0
                Else
                    Bar_Data(1, Counter) = 25.4 * Sensitivity * (256 * Buffer(a + 1) + Buffer(a + 2)) * SeisMult / 100.0
                    Bar_Data(2, Counter) = 25.4 * Sensitivity * (256 * Buffer(a + 3) + Buffer(a + 4)) * SeisMult / 100.0
                End If
                If Format$(Bar_Data(1, Counter), "0.00") = Format$(Bar_Seis, "0.00") Then BarPeakPointer(1) = Bar_DateTime(Counter)
                If Format$(Bar_Data(2, Counter), "0.00") = Format$(Bar_VS, "0.00") Then BarPeakPointer(2) = Bar_DateTime(Counter)
            Next
            ' Grab V10 information
            If msg = "Merging" Then Exit Sub
            Dim text As String
            ' The same file is read again as text so the tags can be found with InStr, whose
            ' positions are 1-based like Mid.
            text = My.Computer.FileSystem.ReadAllText(MyPath)
            If InStr(text, "#CalDate") > 0 Then ' V10 file
                Dim a As Long
                CalibrationDate = ""
                ' Reading starts just past the 8-character tag and keeps characters from "/"
                ' through "9", i.e. the slash and digits, up to the first other character. A
                ' result shorter than 10 characters is discarded.
                For a = InStr(text, "#CalDate") + 8 To text.Length
                    If Asc(Mid(text, a, 1)) >= Asc("/") And Asc(Mid(text, a, 1)) <= Asc("9") Then
                        CalibrationDate = CalibrationDate + Mid(text, a, 1)
                    Else
                        Exit For
                    End If
                Next a
                If Len(CalibrationDate) < 10 Then CalibrationDate = ""
            Else
                ' Everything after the 11-character tag, up to a CR or the end of the text,
                ' becomes the date.
                If InStr(text, "#V10CalDate") > 0 Then ' V10 file
                    Dim a As Integer
                    Dim ch1 As String
                    CalibrationDate = ""
                    a = InStr(text, "#V10CalDate") + 11
                    Do
                        ch1 = Mid(text, a, 1)
                        If ch1 <> vbCr Then
                            CalibrationDate = CalibrationDate + ch1
                            a += 1
                            If a > text.Length Then
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                End If
            End If
            RecordComments = Nothing
            ' Six fixed 40-character fields follow the 9-character tag, at offsets 9, 49 through
            ' 209. They are trimmed and joined by CR LF. Without UseStoredHeadings, RecordHeadings
            ' keeps its earlier value.
            If InStr(text, "#Comments") > 0 And UseStoredHeadings Then
                RecordHeadings = Trim(Mid(text, InStr(text, "#Comments") + 9, 40)) + vbCrLf
                RecordHeadings = RecordHeadings + Trim(Mid(text, InStr(text, "#Comments") + 49, 40)) + vbCrLf
                RecordHeadings = RecordHeadings + Trim(Mid(text, InStr(text, "#Comments") + 89, 40)) + vbCrLf
                RecordHeadings = RecordHeadings + Trim(Mid(text, InStr(text, "#Comments") + 129, 40)) + vbCrLf
                RecordHeadings = RecordHeadings + Trim(Mid(text, InStr(text, "#Comments") + 169, 40)) + vbCrLf
                RecordHeadings = RecordHeadings + Trim(Mid(text, InStr(text, "#Comments") + 209, 40))
            Else
                ' The V10 form holds one line after the 12-character tag, read up to a CR or the
                ' end of the text.
                If InStr(text, "#V10Comments") > 0 And UseStoredHeadings Then ' V10 file(variable length line)
                    Dim a As Integer
                    RecordHeadings = ""
                    Dim ch1 As String
                    a = InStr(text, "#V10Comments") + 12
                    Do
                        ch1 = Mid(text, a, 1)
                        If ch1 <> vbCr Then
                            RecordHeadings += ch1
                            a += 1
                            If a > text.Length Then
                                Exit Do
                            End If
                        Else
                            Exit Do
                        End If
                    Loop
                Else
                    If UseStoredHeadings Then RecordHeadings = ""
                End If
            End If
            Counter = 0
            ReDim RecordComments(5)
            Dim reverse As Integer

            ' Six 40-character fields end just before the last "OK" and CR. The check against 240
            ' keeps every Mid start at 1 or above: with "OK" at 1000 the fields start at 760
            ' through 960, and the last one ends at 999. Otherwise the six entries stay Nothing
            ' and Found is not set.
            reverse = InStrRev(text, "OK" & vbCr)
            If reverse > 240 Then
                RecordComments(0) = Trim(Mid(text, InStrRev(text, "OK" & vbCr) - 240, 40))
                RecordComments(1) = Trim(Mid(text, InStrRev(text, "OK" & vbCr) - 200, 40))
                RecordComments(2) = Trim(Mid(text, InStrRev(text, "OK" & vbCr) - 160, 40))
                RecordComments(3) = Trim(Mid(text, InStrRev(text, "OK" & vbCr) - 120, 40))
                RecordComments(4) = Trim(Mid(text, InStrRev(text, "OK" & vbCr) - 80, 40))
                RecordComments(5) = Trim(Mid(text, InStrRev(text, "OK" & vbCr) - 40, 40))
                Found = True
                ' Only the first field is checked. Any character below 32 or above 126
                ' clears all six fields and sets Found to False.
                For a As Long = 1 To Len(RecordComments(0))
                    If AscW(Mid(RecordComments(0), a, 1)) < 32 Or AscW(Mid(RecordComments(0), a, 1)) > 126 Then
                        Found = False
                        ReDim RecordComments(5)
                        Exit For
                    End If
                Next
            End If

        Catch ex As Exception
            ' Any exception shows its message and ends the call, and fields assigned before the
            ' failure keep their new values.
            MsgBox(ex.Message, MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)

        End Try
    End Sub

End Module
