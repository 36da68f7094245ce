Imports System.IO

Partial Module publicEvents
    ''' <summary>
    ''' Loads a simulation record from an encrypted file into the module's shared waveform state.
    ''' With FirstWave True it fills the primary set (Wave, MaxAmp, MaxHz, Samples and the other
    ''' unsuffixed fields); with False it fills the comparison set (Analysis, Xmax, XmaxHz and the
    ''' fields ending in 2). Both branches offset sample positions by PreTrigger, so PreTrigger must
    ''' already be set.
    ''' </summary>
    Public Sub DoSXSimulationFile(ByVal FilePath As String, ByVal FirstWave As Boolean)
        'This is a decryption code in VB.Net.
        Dim objTripleDES As New System.Security.Cryptography.TripleDESCryptoServiceProvider
        Dim objCrytpoStream As System.Security.Cryptography.CryptoStream = Nothing
        Dim Szyfr() As Byte
        Dim SzyfrDecr() As Byte
        Dim IV() As Byte, Key() As Byte
        Dim MemStream As MemoryStream
        Dim TestString As String
        Dim TempPeak() As Single
        Dim FileContents As StreamReader
        Dim LineOfData As String
        Dim Line2 As String
        Dim d As Integer
        Dim c As Integer

        'Decryption key bytes: the key and IV Encrypt writes with.
        ReDim Key(23)
        ' A 24-byte key selects three-key Triple DES, and the IV must be 8 bytes, one DES block,
        ' to match it.
        Key(0) = &H10
        Key(1) = &H11
        Key(2) = &H12
        Key(3) = &H13
        Key(4) = &H14
        Key(5) = &H15
        Key(6) = &H16
        Key(7) = &H17
        Key(8) = &H18
        Key(9) = &H19
        Key(10) = &H1A
        Key(11) = &H1B
        Key(12) = &H1C
        Key(13) = &H1D
        Key(14) = &H1E
        Key(15) = &H1F
        Key(16) = &H20
        Key(17) = &H21
        Key(18) = &H22
        Key(19) = &H23
        Key(20) = &H24
        Key(21) = &H25
        Key(22) = &H26
        Key(23) = &H27

        ReDim IV(7)
        IV(0) = &H30
        IV(1) = &H31
        IV(2) = &H32
        IV(3) = &H33
        IV(4) = &H34
        IV(5) = &H35
        IV(6) = &H36
        IV(7) = &H37

        'Open and read the encrypted file.
        Szyfr = Nothing
        ' ReadAllBytes throws if the file cannot be read; nothing here catches it, so the
        ' exception reaches the caller before any module state has changed.
        Szyfr = My.Computer.FileSystem.ReadAllBytes(FilePath)

        'Initialize the Byte Array which will receive the decrypted information.
        ReDim SzyfrDecr(Szyfr.Length)

        MemStream = New MemoryStream(Szyfr)

        'Decrypt the information into the byte array.
        Dim objDecryptor As System.Security.Cryptography.ICryptoTransform = objTripleDES.CreateDecryptor(Key, IV)
        objCrytpoStream = New _
            Security.Cryptography.CryptoStream _
            (MemStream, _
             objDecryptor, _
             Security.Cryptography.CryptoStreamMode.Read)

        ' VB's ReDim takes an upper bound, so the buffer is one byte longer than the ciphertext.
        ' Padding makes the plaintext shorter still, and any bytes Read does not fill stay zero.
        objCrytpoStream.Read(SzyfrDecr, 0, SzyfrDecr.Length)
        ' Disposing the CryptoStream also disposes the MemoryStream it wraps, so the plaintext
        ' gets a new MemoryStream of its own below.
        objCrytpoStream.Dispose()
        objDecryptor.Dispose()
        objTripleDES.Clear()

        MemStream = New MemoryStream(SzyfrDecr)



        TestString = System.Text.Encoding.UTF8.GetString(SzyfrDecr)


        ' The reader parses the decrypted bytes as text lines. It takes over MemStream and is
        ' disposed at the end of the method.
        FileContents = New StreamReader(MemStream)

        ' TempPeak(1) to TempPeak(4) start at zero on each call and hold the running absolute peak
        ' per channel; index 0 is unused.
        ReDim TempPeak(4)
        If FirstWave = True Then
            RecordHeadings = ""
            Line2 = ""
            ' Every line before the marker is appended to RecordHeadings with a CRLF, and the
            ' marker itself is not kept. The loop ends only on a line that is exactly "End
            ' Headings".
            Do
                Line2 = FileContents.ReadLine()
                If Line2 <> "End Headings" Then
                    RecordHeadings = RecordHeadings & Line2 & vbCrLf

                Else
                    Exit Do
                End If
            Loop


            ' After the headings the layout is fixed: event number, two date/time lines, three
            ' amplitude/frequency pairs for channels 1 to 3, sample count, air and seismic
            ' triggers, voltage, serial number, sample rate, then four lines per sample.
            EventNumber = FileContents.ReadLine()

            RecordDate = FileContents.ReadLine() & " " & FileContents.ReadLine()

            'Load the Peak Particle Velocity Readings for each sensor.
            MaxAmp(1) = FileContents.ReadLine
            ' The range copies start equal to the whole-record values. With IsSimulation set at
            ' the end, GetRangeData copies MaxAmp into MaxAmpRange instead of rescanning the
            ' window.
            MaxAmpRange(1) = MaxAmp(1)
            MaxHz(1) = FileContents.ReadLine
            MaxAmp(2) = FileContents.ReadLine
            MaxAmpRange(2) = MaxAmp(2)
            MaxHz(2) = FileContents.ReadLine
            MaxAmp(3) = FileContents.ReadLine
            MaxAmpRange(3) = MaxAmp(3)
            MaxHz(3) = FileContents.ReadLine

            ' The stored count excludes the pre-trigger. For example, 1000 in the file with
            ' PreTrigger 256 gives Samples 1256 and Duration 1000. CInt and the implicit string
            ' conversions throw on a non-numeric line, leaving the fields already read changed.
            Samples = CInt(FileContents.ReadLine) + PreTrigger
            AirTrig = FileContents.ReadLine
            SeisTrig = FileContents.ReadLine
            Voltage = FileContents.ReadLine
            SN = FileContents.ReadLine
            SampleRate = FileContents.ReadLine
            ' Indexes 0 to PreTrigger stay zero, since samples are read into PreTrigger + 1
            ' onward. Channel 0 is never read from the file and stays zero for every sample.
            ReDim Wave(4, Samples)
            PeakPointer(0) = 0
            PeakPointer(1) = 0
            PeakPointer(2) = 0
            PeakPointer(3) = 0
            PeakPointer(4) = 0

            ' Each sample is four consecutive lines, channels 1 to 4 in that order.
            For c = PreTrigger + 1 To Samples
                Wave(1, c) = FileContents.ReadLine

                Wave(2, c) = FileContents.ReadLine

                Wave(3, c) = FileContents.ReadLine

                Wave(4, c) = FileContents.ReadLine
                For d = 1 To 4
                    'Also record which sample contains the maximum amplitude and what that amplitude is.
                    If Math.Abs(Wave(d, c)) > TempPeak(d) Then
                        ' Strict > keeps the earliest sample on ties, and a channel that is zero
                        ' throughout leaves its PeakPointer at the 0 set above.
                        TempPeak(d) = Math.Abs(Wave(d, c))
                        PeakPointer(d) = c
                        PeakPointerRange(d) = c
                    End If
                Next

            Next
            ' Only the vector channel's amplitude comes from this scan. Channels 1 to 3 keep the
            ' header amplitudes read above, while their pointers come from the scan.
            MaxAmp(4) = TempPeak(4)

            ' The whole record, from 0 to Samples, becomes both the working window and the
            ' displayed window.
            Window_Left = 0
            Window_Right = Samples
            DisplayedWindowLeft = 0
            DisplayedWindowRight = Samples

            Duration = Samples - PreTrigger
            SeisMult = 1
        Else
            LineOfData = ""
            ' The comparison file's headings are read past and discarded, not stored.
            Do
                LineOfData = FileContents.ReadLine()
                If LineOfData <> "End Headings" Then

                Else
                    Exit Do
                End If
            Loop

            EventNumber2 = FileContents.ReadLine()

            RecordDate2 = FileContents.ReadLine() & " " & FileContents.ReadLine()

            'Load the Peak Particle Velocity Readings for each sensor.
            Xmax(1) = FileContents.ReadLine
            ' Same layout as the first branch, read into the comparison fields.
            XmaxRange(1) = Xmax(1)
            XmaxHz(1) = FileContents.ReadLine
            Xmax(2) = FileContents.ReadLine
            XmaxRange(2) = Xmax(2)
            XmaxHz(2) = FileContents.ReadLine
            Xmax(3) = FileContents.ReadLine
            XmaxRange(3) = Xmax(3)
            XmaxHz(3) = FileContents.ReadLine

            Samples2 = CInt(FileContents.ReadLine) + PreTrigger
            AirTrig2 = FileContents.ReadLine
            SeisTrig2 = FileContents.ReadLine
            Voltage2 = FileContents.ReadLine
            SN2 = FileContents.ReadLine
            SampleRate2 = FileContents.ReadLine
            ' Analysis is sized from Samples2, so its length can differ from Wave's.
            ReDim Analysis(4, Samples2)
            XPeakPointer(0) = 0
            XPeakPointer(1) = 0
            XPeakPointer(2) = 0
            XPeakPointer(3) = 0
            XPeakPointer(4) = 0

            For c = PreTrigger + 1 To Samples2
                Analysis(1, c) = FileContents.ReadLine

                Analysis(2, c) = FileContents.ReadLine

                Analysis(3, c) = FileContents.ReadLine

                Analysis(4, c) = FileContents.ReadLine
                For d = 1 To 4
                    'Also record which sample contains the maximum amplitude and what that amplitude is.
                    If Math.Abs(Analysis(d, c)) > TempPeak(d) Then
                        TempPeak(d) = Math.Abs(Analysis(d, c))
                        XPeakPointer(d) = c
                        XPeakPointerRange(d) = c
                    End If
                Next

            Next
            ' As above, the vector amplitude comes from the scan and channels 1 to 3 keep their
            ' header values.
            Xmax(4) = TempPeak(4)

            Window_Left = 0
            Window_Right = Samples2
            DisplayedWindowLeft = 0
            DisplayedWindowRight = Samples

            Duration2 = Samples2 - PreTrigger
            SeisMult2 = 1
        End If
        FileContents.Dispose()
        ' Set after either branch. GetRangeData checks this flag and, while it is True, skips its
        ' window scan of Wave.
        IsSimulation = True

    End Sub


    ''' <summary>
    ''' Decodes one hex-text record into Wave (WaveFlag True) or Analysis (False), five channels
    ''' interleaved per sample, then scales the samples and finds peak pointers. Samples or Samples2
    ''' must be set first, since they size the array and end the decode loop. Data1, DataCount and
    ''' Bit are module-level fields this method sets before calling GetDataValue and keeps updating
    ''' between calls. Status ends as "OK", "Failed" or "Bad Record".
    ''' </summary>
    Public Sub DecompressWaveform(ByVal WaveFlag As Boolean, ByVal HexRecord As String)

        ' Calls: GetDataValue

        On Error GoTo Errorhandler
        ' These arrays hold per-channel state. SampleRepeater counts pending copies of the
        ' previous sample, and DiffBit is the current difference width in bits, starting at 8 for
        ' every channel.
        Dim SampleRepeater(4) As Integer
        Dim DiffBit(4) As Integer
        Dim Difference As Integer
        If WaveFlag = True Then
            ReDim Wave(4, Samples)
            PeakPointer(0) = 0
            PeakPointer(1) = 0
            PeakPointer(2) = 0
            PeakPointer(3) = 0
            PeakPointer(4) = 0
        Else
            'Set up the array which will hold the waveform.
            ReDim Analysis(4, Samples2)
            XPeakPointer(0) = 0
            XPeakPointer(1) = 0
            XPeakPointer(2) = 0
            XPeakPointer(3) = 0
            XPeakPointer(4) = 0
        End If
        Dim TempVal As String               'Stores a single character at a time of incoming data
        Dim SampleNumber As Integer         'Tracks the smple we are dealing with at the time
        Dim RecordPointer As Integer        'Places whether we are dealing with a waveform or air overpressure value

        RecordPointer = 0
        ' Bit is the position inside the current hex digit Data1 where the next field starts, 3
        ' being its top bit, so decoding starts at the top bit of the first digit.
        Bit = 3
        SampleNumber = 1
        DiffBit(0) = 8
        DiffBit(1) = 8
        DiffBit(2) = 8
        DiffBit(3) = 8
        DiffBit(4) = 8


        DataCount = 0
        ' DataCount is 1-based to match Mid.
        DataCount = DataCount + 1

        'All Values have been adjusted down by 128, thus a Value that originaly was 0 will now have a Value of -128.
        TempVal = Mid(HexRecord, DataCount, 1)

        ' A first character outside "0" to "z" leaves Data1 unchanged; the record fails here only
        ' if it is one character long.
        If TempVal >= "0" And TempVal <= "z" Then
            Data1 = Val("&H" & TempVal)
        Else
            If DataCount = Len(HexRecord) Then
                Status = "Failed"
                Exit Sub
            End If

        End If

        ' Each pass handles one channel of one sample. RecordPointer steps through channels 0 to
        ' 4, and SampleNumber advances after channel 4.
        While (True = True)
            Dim EscapeCode As Integer
            Dim Temp As Integer

            If SampleRepeater(RecordPointer) = 0 Then

                ' EscapeCode is 2^(DiffBit - 1), for example 8 for a 4-bit width. This is the raw
                ' value exactly half the field's range, reserved to mark a command instead of a
                ' difference.
                Select Case DiffBit(RecordPointer) - 2
                    Case 6
                        EscapeCode = 128
                    Case 5
                        EscapeCode = 64
                    Case 4
                        EscapeCode = 32
                    Case 3
                        EscapeCode = 16
                    Case 2
                        EscapeCode = 8
                    Case 1
                        EscapeCode = 4
                    Case 0
                        EscapeCode = 2
                End Select
                Difference = GetDataValue(HexRecord, DiffBit(RecordPointer))
                If Difference = EscapeCode Then
                    Difference = 0
                    ' Reads the 4-bit command starting at Bit. At Bit 3 it takes all of Data1;
                    ' otherwise the low bits of Data1 join the top bits of the next digit. For
                    ' example, Bit 2 with digits 5 then C gives (5 And 7) * 2 + (12 And 8) * 0.125
                    ' = 11. Reading exactly four bits ends at the same position in the next digit,
                    ' so Bit is left unchanged.
                    Select Case Bit
                        Case 3
                            Difference = Data1
                            DataCount = DataCount + 1
                            Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                        Case 2
                            Difference = (7 And Data1) * 2
                            DataCount = DataCount + 1
                            Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                            Difference = CInt(Difference + (8 And Data1) * 0.125)
                        Case 1
                            Difference = (3 And Data1) * 4
                            DataCount = DataCount + 1
                            Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                            Difference = CInt(Difference + (12 And Data1) * 0.25)
                        Case 0
                            Difference = (1 And Data1) * 8
                            DataCount = DataCount + 1
                            Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                            Difference = CInt(Difference + (14 And Data1) * 0.5)
                    End Select

                    ' The command selects the action: 15 gives an absolute sample, 0 to 7 a repeat
                    ' count, and 8 to 14 a new difference width.
                    Select Case Difference
                        Case 15
                            'An absolute sample value follows.
                            Difference = 0
                            ' An 8-bit absolute value is read from Bit the same way and shifted
                            ' down by 128. For example, at Bit 3 the digits 8 and 5 give 16 * 8 +
                            ' 5 - 128 = 5.
                            Select Case Bit
                                Case 3
                                    DataCount = DataCount + 1
                                    If WaveFlag Then
                                        Wave(RecordPointer, SampleNumber) = 16 * Data1 + Val("&H" & Mid(HexRecord, DataCount, 1)) - 128
                                    Else
                                        Analysis(RecordPointer, SampleNumber) = 16 * Data1 + Val("&H" & Mid(HexRecord, DataCount, 1)) - 128
                                    End If
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                Case 2
                                    ' (7 And Data1) * 32 plus 2 * next digit plus the top bit of
                                    ' the digit after makes 3 + 4 + 1 = 8 bits. Bit 1 and Bit 0
                                    ' split the field as 2 + 4 + 2 and 1 + 4 + 3.
                                    Difference = (7 And Data1) * 32
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = Difference + 2 * Data1
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = CInt(Difference + (8 And Data1) * 0.125)
                                    If WaveFlag Then
                                        Wave(RecordPointer, SampleNumber) = Difference - 128
                                    Else
                                        Analysis(RecordPointer, SampleNumber) = Difference - 128
                                    End If
                                Case 1
                                    Difference = (3 And Data1) * 64
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = Difference + 4 * Data1
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = CInt(Difference + (12 And Data1) * 0.25)
                                    If WaveFlag Then
                                        Wave(RecordPointer, SampleNumber) = Difference - 128
                                    Else
                                        Analysis(RecordPointer, SampleNumber) = Difference - 128
                                    End If
                                Case 0
                                    Difference = (1 And Data1) * 128
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = Difference + 8 * Data1
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = CInt(Difference + (14 And Data1) * 0.5)
                                    If WaveFlag Then
                                        Wave(RecordPointer, SampleNumber) = Difference - 128
                                    Else
                                        Analysis(RecordPointer, SampleNumber) = Difference - 128
                                    End If
                            End Select
                        Case Is < 8
                            'The previous sample is repeated a number of times.
                            SampleRepeater(RecordPointer) = 16 * Difference
                            Difference = 0
                            Select Case Bit
                                Case 3
                                    Difference = Data1
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                Case 2
                                    Difference = (7 And Data1) * 2
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = CInt(Difference + (8 And Data1) * 0.125)
                                Case 1
                                    Difference = (3 And Data1) * 4
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = CInt(Difference + (12 And Data1) * 0.25)
                                Case 0
                                    Difference = (1 And Data1) * 8
                                    DataCount = DataCount + 1
                                    Data1 = CInt(Val("&H" & Mid(HexRecord, DataCount, 1)))
                                    Difference = CInt(Difference + (14 And Data1) * 0.5)
                            End Select
                            SampleRepeater(RecordPointer) = SampleRepeater(RecordPointer) + Difference
                            If WaveFlag Then
                                Wave(RecordPointer, SampleNumber) = Wave(RecordPointer, SampleNumber - 1)
                            Else
                                Analysis(RecordPointer, SampleNumber) = Analysis(RecordPointer, SampleNumber - 1)
                            End If
                        Case 8 To 14
                            'The number of bits per difference changes.
                            DiffBit(RecordPointer) = Difference - 6
                            Difference = GetDataValue(HexRecord, DiffBit(RecordPointer))
                            ' For sample 1 the previous value is the zeroed index 0, so a positive
                            ' raw value is first shifted down by 128.
                            If SampleNumber = 1 Then
                                If Difference > 0 Then Difference = Difference - 128
                            End If
                            ' Temp is 2^DiffBit, and raw values above half of it are
                            ' two's-complement negatives. For example, width 4 turns 13 into 13 -
                            ' 16 = -3, while 7 stays 7.
                            Select Case DiffBit(RecordPointer) - 2
                                Case 6
                                    Temp = 256
                                Case 5
                                    Temp = 128
                                Case 4
                                    Temp = 64
                                Case 3
                                    Temp = 32
                                Case 2
                                    Temp = 16
                                Case 1
                                    Temp = 8
                                Case 0
                                    Temp = 4
                            End Select
                            If Difference > Temp * 0.5 Then
                                Difference = Difference - Temp
                            End If
                            If WaveFlag Then
                                Wave(RecordPointer, SampleNumber) = Wave(RecordPointer, SampleNumber - 1) + Difference
                            Else
                                Analysis(RecordPointer, SampleNumber) = Analysis(RecordPointer, SampleNumber - 1) + Difference
                            End If
                    End Select
                Else
                    'Waveform Delta Compression System
                    If SampleNumber = 1 Then
                        If Difference > 0 Then Difference = Difference - 128
                    End If
                    ' A plain difference at the current width is converted and added the same way
                    ' as after a width change.
                    Select Case DiffBit(RecordPointer) - 2
                        Case 6
                            Temp = 256
                        Case 5
                            Temp = 128
                        Case 4
                            Temp = 64
                        Case 3
                            Temp = 32
                        Case 2
                            Temp = 16
                        Case 1
                            Temp = 8
                        Case 0
                            Temp = 4
                    End Select
                    If Difference > Temp * 0.5 Then
                        Difference = Difference - Temp
                    End If

                    If WaveFlag = True Then
                        Wave(RecordPointer, SampleNumber) = Wave(RecordPointer, SampleNumber - 1) + Difference
                    Else
                        Analysis(RecordPointer, SampleNumber) = Analysis(RecordPointer, SampleNumber - 1) + Difference
                    End If
                End If
            Else
                ' While a repeat is pending, this step counts down and copies the previous sample,
                ' reading no input for this channel.
                SampleRepeater(RecordPointer) = SampleRepeater(RecordPointer) - 1
                If WaveFlag Then
                    Wave(RecordPointer, SampleNumber) = Wave(RecordPointer, SampleNumber - 1)
                Else
                    Analysis(RecordPointer, SampleNumber) = Analysis(RecordPointer, SampleNumber - 1)
                End If
            End If

            RecordPointer = RecordPointer + 1
            If RecordPointer = 5 Then
                RecordPointer = 0
                SampleNumber = SampleNumber + 1
            End If
            If WaveFlag = True Then
                If SampleNumber >= Samples Then Exit While
            Else
                If SampleNumber >= Samples2 Then Exit While
            End If

        End While        'SampleNumber >= Samples

        ' Peak is local and starts at zero, so only the pointer arrays keep results.
        Dim Peak(4) As Single  'Keeps track of the Peak Value for each channel

        Dim n As Long
        Dim tempO As Long
        Dim multiplier As Single
        Dim devisor As Integer

        ' Channel 4 still holds per-sample flag values here. They set the gain and are then
        ' overwritten by the vector sum, so they must be read first.
        If WaveFlag Then
            If Not UseAdvancedSensors Then
                If My.Settings.Units = Unit.English Then
                    ' The metric branch multiplies by 25.4, the number of millimetres in an inch.
                    multiplier = SeisMult / 100
                Else
                    multiplier = 25.4 * SeisMult / 100
                End If

                devisor = 1
                ' The gain divisor comes from the first sample's flags only: flag value 2 gives 2,
                ' otherwise 4 gives 4, otherwise 1. The Single flag is converted to an integer for
                ' And.
                If Wave(4, 1) And 2 Then
                    devisor = 2
                ElseIf Wave(4, 1) And 4 Then
                    devisor = 4
                End If
                For n = 1 To Samples
                    Wave(0, n) = Wave(0, n) * 2 * AirMult / 100

                    ' Flag value 1 in a sample multiplies that sample's three seismic channels by
                    ' 4. For example, raw 10 with devisor 2 and multiplier 0.5 gives 10 * 4 * 2 *
                    ' 0.5 = 40, or 10 without the flag.
                    If Wave(4, n) And 1 Then
                        Wave(1, n) *= 4 * devisor * multiplier
                        Wave(2, n) *= 4 * devisor * multiplier
                        Wave(3, n) *= 4 * devisor * multiplier
                    Else
                        Wave(1, n) *= devisor * multiplier
                        Wave(2, n) *= devisor * multiplier
                        Wave(3, n) *= devisor * multiplier
                    End If

                    'Calculate the vector sum of the three seismic channels.
                    Wave(4, n) = Math.Sqrt(Wave(1, n) ^ 2 + Wave(2, n) ^ 2 + Wave(3, n) ^ 2)

                    For tempO = 0 To 4
                        ' Peaks are sought only from PreTrigger up to 50 samples before the end.
                        ' Strict > keeps the earliest sample on ties.
                        If n >= PreTrigger And n <= Samples - 50 And Math.Abs(Wave(tempO, n)) > Peak(tempO) Then
                            Peak(tempO) = Math.Abs(Wave(tempO, n))
                            PeakPointer(tempO) = n
                        End If
                    Next
                Next
            Else
                ' With advanced sensors each channel is negated and scaled by its own multiplier.
                ' Channel 4 keeps its flag values, and peaks are found only for channels 0 to 3.
                devisor = 1
                If Wave(4, 1) And 2 Then
                    devisor = 2
                ElseIf Wave(4, 1) And 4 Then
                    devisor = 4
                End If
                For n = 1 To Samples
                    Wave(0, n) *= -Channel1Mult / 100

                    If Wave(4, n) And 1 Then
                        Wave(1, n) *= -4 * devisor * Channel2Mult / 100
                        Wave(2, n) *= -4 * devisor * Channel3Mult / 100
                        Wave(3, n) *= -4 * devisor * Channel4Mult / 100
                    Else
                        Wave(1, n) *= -devisor * Channel2Mult / 100
                        Wave(2, n) *= -devisor * Channel3Mult / 100
                        Wave(3, n) *= -devisor * Channel4Mult / 100
                    End If

                    For tempO = 0 To 3
                        If n >= PreTrigger And n <= Samples - 50 And Math.Abs(Wave(tempO, n)) > Peak(tempO) Then
                            Peak(tempO) = Math.Abs(Wave(tempO, n))
                            PeakPointer(tempO) = n
                        End If
                    Next
                Next
            End If

        Else
            ' The comparison record is always scaled the standard way, using SeisMult2 and
            ' AirMult2 instead of the primary multipliers.
            If My.Settings.Units = Unit.English Then
                multiplier = SeisMult2 / 100
            Else
                multiplier = 25.4 * SeisMult2 / 100
            End If

            devisor = 1
            If Analysis(4, 1) And 2 Then
                devisor = 2
            ElseIf Analysis(4, 1) And 4 Then
                devisor = 4
            End If
            For n = 1 To Samples2
                Analysis(0, n) = Analysis(0, n) * 2 * AirMult2 / 100

                If Analysis(4, n) And 1 Then
                    Analysis(1, n) = Analysis(1, n) * 4 * devisor * multiplier
                    Analysis(2, n) = Analysis(2, n) * 4 * devisor * multiplier
                    Analysis(3, n) = Analysis(3, n) * 4 * devisor * multiplier
                Else
                    Analysis(1, n) = Analysis(1, n) * devisor * multiplier
                    Analysis(2, n) = Analysis(2, n) * devisor * multiplier
                    Analysis(3, n) = Analysis(3, n) * devisor * multiplier
                End If

                'Calculate the vector sum of the three seismic channels.
                Analysis(4, n) = Math.Sqrt(Analysis(1, n) ^ 2 + Analysis(2, n) ^ 2 + Analysis(3, n) ^ 2)

                For tempO = 0 To 4
                    If n >= PreTrigger And n <= Samples2 - 50 And Math.Abs(Analysis(tempO, n)) > Peak(tempO) Then
                        Peak(tempO) = Math.Abs(Analysis(tempO, n))
                        XPeakPointer(tempO) = n
                    End If
                Next
            Next
        End If
        ' This line is reached only when decoding and scaling ran without a run-time error.
        Status = "OK"

        Exit Sub
Errorhandler:
        ' Any run-time error lands here, and the arrays keep whatever was decoded and scaled
        ' before it.
        Status = "Bad Record"
    End Sub
End Module
