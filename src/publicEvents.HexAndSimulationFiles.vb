Partial Module publicEvents

#Region "New France Q3 2018"

    ''' <summary>
    ''' The file must hold at least five lines, read in order: a skipped row, a heading row with at
    ''' least three fields, another skipped row, the raw summary line and the raw waveform line.
    ''' </summary>
    Public Sub DoHexFile(ByVal FilePath As String)
        Dim record As String = ""
        Using MyReader As New Microsoft.VisualBasic.FileIO.TextFieldParser(FilePath)
            MyReader.TextFieldType = FileIO.FieldType.Delimited
            MyReader.SetDelimiters(",")
            Dim currentRow As String() = MyReader.ReadFields

            currentRow = MyReader.ReadFields

            'Headings
            RecordHeadings = ""

            'Line Number,24-Bit Number,12-Bit Number
            ' Got some headings here...
            RecordHeadings = RecordHeadings & currentRow(0) & vbNewLine
            RecordHeadings = RecordHeadings & currentRow(1) & vbNewLine
            RecordHeadings = RecordHeadings & currentRow(2)

            currentRow = MyReader.ReadFields

            ' ReadLine returns the whole line without splitting it, so the commas stay in the
            ' string and every position used in DTA_Summary counts characters across the full
            ' line.
            record = MyReader.ReadLine()
            'We've read the whole summary block...
            DTA_Summary(record)

            'We've read the event
            record = MyReader.ReadLine()
            'We've read the whole event
            DecompressWaveform(True, record)

        End Using
    End Sub

#End Region


#Region "DTA New Conversions"

    ''' <summary>
    ''' Fields are 1-based character positions in the record. Mid returns "" past the end and
    ''' Val("&amp;H0") is 0, so a short record gives zeros for the fields read with the "&amp;H0"
    ''' prefix.
    ''' </summary>
    Public Sub DTA_Summary(ByVal Compress)
        Dim Dummy As Single
        Dim iYear As Integer
        Dim iDay As Integer
        Dim iMonth As Integer
        Dim iHr As Integer
        Dim iMin As Integer

        'Default assumptions...
        SeisMult = 1
        CalMult = 1

        'sets vertical (Z) total compressed seismic range in A-D units
        '(tcs * 256) + tcsb = over-all waveform peak amplitude or maximum range (point to point) in A-D counts
        Dummy = (Val("&H0" + Mid(Compress, 9, 1)) * 16) + Val("&H0" + Mid(Compress, 10, 1))
        SeisTrig = Dummy
        'sets radial (R or T - depends on sensor configuration) 
        'total compressed air pressure range in A-D units 
        '(tar * 256) + tarb = over-all waveform peak amplitude or maximum range (point to point) in A-D counts 
        Dummy = 2 * ((Val("&H0" + Mid(Compress, 11, 1)) * 16) + Val("&H0" + Mid(Compress, 12, 1))) / 100 / 0.0000002
        ' For example a byte of 0A gives 2 * 10 / 100 / 0.0000002 = 1,000,000, so AirTrig is 120.
        ' A zero byte leaves AirTrig holding the previous event's value.
        If Dummy > 0 Then AirTrig = 20 * Math.Log10(Dummy)
        'sets sample rate in Hz/samples per second
        Dummy = (Val("&H" + Mid(Compress, 13, 1)) * 16) + Val("&H" + Mid(Compress, 14, 1))
        If Dummy > 0 Then SampleRate = 1024 / Dummy
        Dummy = Val("&H" + Mid(Compress, 16, 1))
        If Dummy = 1 Then
            AirMult = 2
            ' Doubling a pressure adds about 6 dB, which keeps the trigger level consistent with
            ' AirMult = 2.
            AirTrig = AirTrig + 6
        Else
            AirMult = 1
        End If

        'Set Vertical Max Amp (Units is unknown... This is for sorting purposes only)
        '(as * 256) + asB = over-all waveform peak amplitude or maximum range (point to point) in A-D counts 
        Dummy = Val("&H0" + Mid(Compress, 18, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 19, 1)) * 16
        Dummy = Int(Dummy)
        MaxAmp(0) = (2 * (Dummy + Val("&H0" + Mid(Compress, 20, 1))) * AirMult) / 100
        'Seismic full scale range 
        Dummy = Val("&H0" + Mid(Compress, 17, 1))
        ' Only digits 2, 4 and 6 change the range. Any other digit keeps 1. SeisMult must be set
        ' before the trigger and the amplitudes for indexes 1 to 4 are scaled.
        SeisMult = 1
        If Dummy = 2 Then
            SeisMult = 0.5
        ElseIf Dummy = 4 Then
            SeisMult = 0.25
        ElseIf Dummy = 6 Then
            SeisMult = 0.125
        End If
        SeisTrig = (SeisTrig * SeisMult) / 100

        'Set Trans Max Amp
        '(ls*256) + lsb = over-all waveform peak amplitude or maximum range (point to point) in A-D counts 
        Dummy = Val("&H0" + Mid(Compress, 22, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 23, 1)) * 16
        Dummy = Int(Dummy)
        MaxAmp(1) = ((Dummy + Val("&H0" + Mid(Compress, 24, 1))) * SeisMult) / 100

        'Set Vert Max Amp
        '(ws*256) + wsb = over-all waveform peak amplitude or maximum range (point to point) in A-D counts 
        Dummy = Val("&H0" + Mid(Compress, 26, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 27, 1)) * 16
        Dummy = Int(Dummy)
        MaxAmp(2) = ((Dummy + Val("&H0" + Mid(Compress, 28, 1))) * SeisMult) / 100

        'Set air max amp
        '(sa*256) + sab = over-all waveform peak amplitude or maximum range (point to point) in A-D counts 
        Dummy = Val("&H0" + Mid(Compress, 30, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 31, 1)) * 16
        Dummy = Int(Dummy)
        MaxAmp(3) = ((Dummy + Val("&H0" + Mid(Compress, 32, 1))) * SeisMult) / 100

        '(nas*256) + nasb = over-all waveform peak amplitude or maximum range (point to point) in A-D counts
        Dummy = Val("&H0" + Mid(Compress, 33, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 34, 1)) * 16
        Dummy = Dummy + Val("&H0" + Mid(Compress, 35, 1))
        Dummy = Int(Dummy)
        ' A digit of 0 gives an exponent of -1, which halves the value.
        Dim Exponent As Long = CLng(Val("&H0" + Mid(Compress, 36, 1)) - 1)
        ' For example 100 (hex) = 256 with an exponent digit of 3 gives sqrt(256 * 4) = 32, which
        ' becomes 0.32. CInt rounds the root before scaling.
        MaxAmp(4) = CInt(Math.Sqrt(Dummy * (2 ^ Exponent))) * SeisMult / 100

        'sets Vertical (vector) sum or Peak Vector Sum in A-D counts vertical (VS)
        '(vpv*256) + vpvb = vertical channel peak frequency in Hz
        Dummy = Val("&H0" + Mid(Compress, 58, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 59, 1)) * 16
        Dummy = Int(Dummy)
        ' Three hex digits in tenths of a hertz. For example "0FA" is 250, giving 25.0 Hz.
        MaxHz(0) = (Dummy + Val("&H0" + Mid(Compress, 60, 1))) / 10

        'sets Transverse Peak Particle Velocity in A-D counts (T)
        '(vst*256) + vstb = transverse channel peak frequency in Hz
        Dummy = Val("&H0" + Mid(Compress, 62, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 63, 1)) * 16
        Dummy = Int(Dummy)
        MaxHz(1) = (Dummy + Val("&H0" + Mid(Compress, 64, 1))) / 10

        'sets Vertical (vector) Peak Velocity or V.S.P.V. in A-D counts (VP)
        '(vsv*256) + vsvb = vertical channel peak frequency in Hz
        Dummy = Val("&H0" + Mid(Compress, 66, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 67, 1)) * 16
        Dummy = Int(Dummy)
        MaxHz(2) = (Dummy + Val("&H0" + Mid(Compress, 68, 1))) / 10

        'sets Air Peak Velocity in A-D counts
        'vsa*256) + vsab = air channel peak frequency in Hz
        Dummy = Val("&H0" + Mid(Compress, 70, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 71, 1)) * 16
        Dummy = Int(Dummy)
        MaxHz(3) = (Dummy + Val("&H0" + Mid(Compress, 72, 1))) / 10


        ' For example "7C" is 124, giving 12.4.
        Voltage = (Val("&H" + Mid(Compress, 73, 2)) / 10)
        'month
        iMonth = LTrim(Str(Val("&H" + Mid(Compress, 76, 1))))
        If Len(iMonth) = 1 Then iMonth = " " + iMonth
        'day
        Dummy = Val("&H0" + Mid(Compress, 77, 1)) * 16
        iDay = LTrim(Str(Dummy + Val("&H" + Mid(Compress, 78, 1))))
        If Len(iDay) = 1 Then iDay = " " + iDay
        'year
        Dummy = Val("&H0" + Mid(Compress, 79, 1)) * 16
        iYear = LTrim(Str(Dummy + Val("&H" + Mid(Compress, 80, 1))))
        ' Two-digit years below 80 are treated as 2000s and the rest as 1900s. For example 12
        ' (hex) = 18 gives 2018, and 5A = 90 gives 1990.
        If Val(iYear) < 80 Then
            iYear = 2000 + iYear
        Else
            iYear = 1900 + iYear
        End If
        'hours
        Dummy = Val("&H0" + Mid(Compress, 81, 1)) * 16
        ' The top bit of the hour byte is a flag and is removed. For example "8E" gives 14.
        If Dummy >= &H80 Then Dummy = Dummy - 128
        iHr = LTrim(Str(Dummy + Val("&H" + Mid(Compress, 82, 1))))
        'minutes
        Dummy = Val("&H" + Mid(Compress, 83, 1)) * 16
        iMin = LTrim(Str(Dummy + Val("&H" + Mid(Compress, 84, 1))))
        'fractional seconds
        '(fta * 32768) + (ftb * 4096) + sec fraction of time counter N = fta *32768+ftb*4096+ftc*256+ftd*16.  for time of this summary in segment of time reporting interval 

        Dummy = Val("&H" + Mid(Compress, 85, 1)) * 4096
        Dummy = Dummy + Val("&H" + Mid(Compress, 86, 1)) * 256
        Dummy = Dummy + Val("&H" + Mid(Compress, 87, 1)) * 16
        Dummy = Int(Dummy)
        If Len(iMin) = 1 Then iMin = "0" + LTrim(iMin)
        'SOFWARE VERSION number
        Dummy = Val("&H0" + Mid(Compress, 90, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 91, 1)) * 16
        Dummy = Int(Dummy)

        ' DateSerial rolls out-of-range values over instead of failing, so month 13 lands in the
        ' next year. Seconds are always 0. The text uses the current culture's short date.
        RecordDate = Format(DateSerial(iYear, iMonth, iDay), "short date") + " " + Format(TimeSerial(iHr, iMin, 0), "HH:mm")

        'SerialAndPort
        SN = LTrim(Str(Dummy + Val("&H0" + Mid(Compress, 92, 1))))


        Dummy = Val("&H0" + Mid(Compress, 93, 1)) * 4096
        Dummy = Dummy + Val("&H0" + Mid(Compress, 94, 1)) * 256
        Dummy = Dummy + Val("&H0" + Mid(Compress, 95, 1)) * 16
        Dummy = Int(Dummy)
        'event duration
        Duration = Dummy + Val("&H0" + Mid(Compress, 96, 1))
        'Sample rate extend to 65536
        Dummy = Val("&H" + Mid(Compress, 85, 1)) * 4096
        Dummy = Dummy + Val("&H" + Mid(Compress, 86, 1)) * 256
        Dummy = Dummy + Val("&H" + Mid(Compress, 87, 1)) * 16
        Dummy = Int(Dummy)
        Dummy = Dummy + Val("&H0" + Mid(Compress, 88, 1))

        'sample rate extension flag base on the most sig Bit
        If Dummy >= 32768 Then
            SampleRate = SampleRate * 2
        End If

        'Calculate number of samples from event frequency
        If Duration < 70 Then
            Samples = Duration
        Else
            Samples = (Duration) + 562
        End If


        ' Only amplitudes 1 to 4 and SeisTrig are scaled by 25.4. The frequencies, AirTrig and
        ' MaxAmp(0) keep their values.
        If My.Settings.Units = Unit.Metric Then
            MaxAmp(1) *= 25.4
            MaxAmp(2) *= 25.4
            MaxAmp(3) *= 25.4
            MaxAmp(4) *= 25.4

            SeisTrig *= 25.4
        End If

    End Sub


#End Region


    Sub DoSimulationFile(ByVal FilePath As String, ByVal FirstWave As Boolean)
        Dim lngIndex As Integer
        Dim strRecord As String = ""
        Dim strTime As String = ""
        Dim strDate As String
        Dim Max As Single()
        Dim i As Integer
        Dim j As Integer
        Dim Trial As String = ""
        Dim Test As String = ""


        ReDim Max(4)

        ' File number 1 is fixed, so any other file open on number 1 is closed here.
        FileClose(1)
        FileOpen(1, FilePath, OpenMode.Input)
        Try

        'Read from the file

        If FirstWave = True Then
            RecordHeadings = ""

            ' Got some headings here...
            'Line Number,Day of Month,Time,Sensor,Geo1,Geo2,Geo3,Micro1,Micro2,C1,C2,C3,C4,C5,C6,C7,C8,C9,C10,Peak
            For i = 0 To 5
                Input(1, Trial)
                RecordHeadings = RecordHeadings & Trial & vbNewLine
            Next

            Input(1, EventNumber)

            Input(1, Trial)
            'Get the first record and determine if there is a letter for Record#
            For i = 1 To Len(Trial)
                'Get the index/record number in that file
                If Not Mid(Trial, i, 1) = "#" Then
                    Test = Test & Mid(Trial, i, 1)
                End If
            Next

            Input(1, strTime)

            ' Only hours and minutes are kept. The date part comes from the record field with its
            ' "#" characters removed, and CDate parses the result in the current culture.
            strDate = Format(CDate(strTime), "HH:mm")
            'the trigger time
            RecordDate = CDate(Test + " " + strDate)

            MaxAmp(0) = 0
            MaxHz(0) = 0
            Input(1, MaxAmp(1))
            Input(1, MaxHz(1))
            Input(1, MaxAmp(2))
            Input(1, MaxHz(2))
            Input(1, MaxAmp(3))
            Input(1, MaxHz(3))
            Input(1, MaxAmp(4))

            Input(1, Samples)
            ' LOF is the file length in bytes, so the count can't exceed the file size before the
            ' arrays are sized from it.
            If Samples < 0 OrElse Samples > LOF(1) Then
                Throw New IO.InvalidDataException("Invalid sample count.")
            End If
            '50 pre
            Duration = Samples - 50

            Input(1, AirTrig)
            Input(1, SeisTrig)
            Input(1, Voltage)
            Input(1, SN)
            Input(1, SampleRate)

            ' Samples are stored from index 1. Index 0 is never filled here.
            ReDim Wave(4, Samples)
            PeakPointer(0) = 0
            PeakPointer(1) = 0
            PeakPointer(2) = 0
            PeakPointer(3) = 0
            PeakPointer(4) = 0
            For lngIndex = 1 To Samples
                Input(1, Wave(1, lngIndex))
                Input(1, Wave(2, lngIndex))
                Input(1, Wave(3, lngIndex))
                Input(1, Wave(4, lngIndex))
                ' The last 51 samples are left out of the peak search. For example with 1000
                ' samples only 1 to 949 are searched. Because the comparison is strict, the first
                ' of equal peaks is kept, and an all-zero channel leaves the pointer at 0.
                If Not lngIndex >= Samples - 50 Then
                    For j = 1 To 4
                        If Math.Abs(Wave(j, lngIndex)) > Max(j) Then
                            Max(j) = Math.Abs(Wave(j, lngIndex))
                            PeakPointer(j) = lngIndex
                        End If
                    Next
                End If
            Next
            IsSimulation = True
        Else

            Input(1, EventNumber2)

            Input(1, Trial)
            For i = 1 To Len(Trial)
                'Get the index/record number in that file
                If Not Mid(Trial, i, 1) = "#" Then
                    Test = Test & Mid(Trial, i, 1)
                End If
            Next

            'read trans date
            Input(1, Trial)
            For i = 1 To Len(Trial)
                'Get the index/record number in that file
                If Not Mid(Trial, i, 1) = "#" Then
                    strRecord = strRecord & Mid(Trial, i, 1)
                End If
            Next
            'the trigger time
            RecordDate2 = CDate(Test + " " + strRecord)

            Xmax(0) = 0
            XmaxHz(0) = 0
            Input(1, Xmax(1))
            Input(1, XmaxHz(1))
            Input(1, Xmax(2))
            Input(1, XmaxHz(2))
            Input(1, Xmax(3))
            Input(1, XmaxHz(3))
            Input(1, Xmax(4))

            Input(1, Samples2)
            If Samples2 < 0 OrElse Samples2 > LOF(1) Then
                Throw New IO.InvalidDataException("Invalid sample count.")
            End If
            '50 pre
            Duration2 = Samples2 - 50

            Input(1, AirTrig2)
            Input(1, SeisTrig2)

            'Skip rectangular peak...
            Input(1, i)
            Input(1, SN2)
            Input(1, SampleRate2)

            If Wave Is Nothing Then ReDim Wave(4, Samples2)
            ' Analysis is only grown, never shrunk, so entries past Samples2 can hold values from
            ' an earlier load.
            If Analysis Is Nothing OrElse Analysis.GetUpperBound(0) < 4 OrElse Analysis.GetUpperBound(1) < Samples2 Then
                ReDim Analysis(4, Samples2)
            End If
            XPeakPointer(0) = 0
            XPeakPointer(1) = 0
            XPeakPointer(2) = 0
            XPeakPointer(3) = 0
            XPeakPointer(4) = 0
            For lngIndex = 1 To Samples2
                Input(1, Analysis(1, lngIndex))
                Input(1, Analysis(2, lngIndex))
                Input(1, Analysis(3, lngIndex))
                Input(1, Analysis(4, lngIndex))
                If Not lngIndex >= Samples2 - 50 Then
                    For j = 1 To 4
                        If Math.Abs(Analysis(j, lngIndex)) > Max(j) Then
                            Max(j) = Math.Abs(Analysis(j, lngIndex))
                            XPeakPointer(j) = lngIndex
                        End If
                    Next
                End If
            Next
        End If


        PreTrigger = 0

        Finally
            FileClose(1)
        End Try
    End Sub


#Region "RECORDING TIME AND CONFIGURATION"

#End Region


#Region "CONFIGURATION"


#End Region


#Region "RECORDING TIME AND CONFIGURATION"

#End Region


#Region "CONFIGURATION"


#End Region


#Region "FILE CODES"

#End Region


End Module
