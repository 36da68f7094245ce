Imports System.Windows.Forms
Imports System.Math
Imports System.Collections.Generic
Imports System.IO
Imports Microsoft.VisualBasic.FileIO
Imports System.IO.Ports

Partial Module publicEvents

    Public AutoFileReplace As Integer
    Public GridContainerForm As Object
    Public MessageType As String
    Public NumberSelected As Integer
    Public streamform As Object
    Public TextFile As String
    Public TimeScale As Single
    Public UsedFind As Boolean

    ''' <summary>
    ''' ThreadStatic gives every thread its own copy of these module fields. The array sizes and
    ''' initial values written here are applied only on the thread that first runs the module
    ''' initializer. On any other thread the arrays start as Nothing and the numbers start at 0.
    ''' </summary>
    <ThreadStatic()> Public FullPath(0) As String
    <ThreadStatic()> Public MaxAmp(4) As Single
    <ThreadStatic()> Public MaxHz(3) As Single
    <ThreadStatic()> Public MaxAmpRange(4) As Single 'ManualyZoomed Max Amplitudes
    <ThreadStatic()> Public MaxHzRange(3) As Single 'ManualyZoomed Max HZ
    <ThreadStatic()> Public PeakPointer(4) As Integer
    <ThreadStatic()> Public PeakPointerRange(4) As Integer
    ''' <summary>
    ''' Only the initializing thread sees 512 here. A worker thread reads 0 until it assigns
    ''' PreTrigger itself.
    ''' </summary>
    <ThreadStatic()> Public PreTrigger As Integer = 512
    <ThreadStatic()> Public Wave(0, 0) As Single

    'Main Record Variables
    <ThreadStatic()> Public AirMult As Integer
    ''' <summary>
    ''' This field is not ThreadStatic, so all threads share one value, unlike the per-thread
    ''' AirMult and AirTrig around it.
    ''' </summary>
    Public AirScale As Single 'Scaling for AirHert graph
    <ThreadStatic()> Public AirTrig As Single
    Public CurrentIndex As Integer 'Master Index used for current position in records
    <ThreadStatic()> Public CalMult As Integer
    <ThreadStatic()> Public DisplayedWindowLeft As Integer
    <ThreadStatic()> Public DisplayedWindowRight As Integer
    <ThreadStatic()> Public DisplayedWindowWidth As Integer
    <ThreadStatic()> Public Duration As Integer
    <ThreadStatic()> Public RecordPath As String 'Current record path
    <ThreadStatic()> Public ManualRecordTime As Boolean 'If manualy entered in Event TIme
    <ThreadStatic()> Public RecordTimeEnd As Single 'Difference from Record Start Seismic Trigger to End of Record End sec 
    <ThreadStatic()> Public RecordTimeStart As Single 'Difference from Record Start Seismic Trigger to Start of Record  1.00 is default
    Public SeisScale As Single 'Seismic trans scaling for seisHZ graph
    <ThreadStatic()> Public SeisTrig As Single 'Seismic Trigger amount
    Public StopProcess As Boolean = False
    <ThreadStatic()> Public Voltage As Single

    <ThreadStatic()> Public Window_Left As Integer
    <ThreadStatic()> Public Window_Right As Integer

    'Record 2 Variables
    Public AirMult2 As Integer
    Public AirTrig2 As Single
    Public CalibrationDate2 As String
    Public CalMult2 As Integer
    Public Current_Waveform2 As String
    Public Duration2 As Integer
    Public EventNumber2 As String
    Public RecordDate2 As Date
    Public Samples2 As Integer
    Public SampleRate2 As Integer
    Public SeisMult2 As Single 'Seismic Trans multiplier
    Public SeisTrig2 As Single 'Seismic Trigger amount
    Public SN2 As String
    Public Voltage2 As Single


    'BarData Variables
    Public Bar_Data(0, 0) As Single 'Bar Data Array
    Public BarPeakPointer(2) As Date 'Log File PeakPointers
    Public BarPeakPointerRange(2) As Date
    Public BarRangeMaxAir As Single
    Public BarRangeMaxSeismic as Single
    Public BarRangeMaxVS As Single
    Public GraphSeconds As Integer

    'Used for adding time marks on short-term graph pages
    Public BarTimeMarkIndex As Integer

    'Main variables for short-term data page
    Public BarAirThreshold As Single
    Public BarSeisThreshold As Single
    Public BarSkipSamples As Integer
    Public UseFixedTimeMarks As Boolean

    'Modem Variables
    <ThreadStatic()> Public ByModem As Boolean
    <ThreadStatic()> Public CancelDownload As Boolean
    <ThreadStatic()> Public ModemNumber As String
    <ThreadStatic()> Public ModemName As String
    <ThreadStatic()> Public ModemPort As Integer
    <ThreadStatic()> Public ModemBaud As Integer
    <ThreadStatic()> Public InstrumentType As String
    <ThreadStatic()> Public TransducerGain As Integer
    <ThreadStatic()> Public LastEventNumber As Integer
    <ThreadStatic()> Public EpromVersion As String
    <ThreadStatic()> Public ReceiveString As String
    Public ReadPort As Boolean
    <ThreadStatic()> Public PortForm As Object
    <ThreadStatic()> Public DownloadTimer As Single
    <ThreadStatic()> Public UseTCP As Boolean


    'Graph Setting
    <ThreadStatic()> Public CurvesUnits As Integer
    <ThreadStatic()> Public Criteria_Index As Integer
    <ThreadStatic()> Public Criteria_End As Integer
    <ThreadStatic()> Public Criteria_Start As Integer

    'Fft Variables
    <ThreadStatic()> Public FFTType As Integer

    'Excel Report Variables
    Public PeakAcceleration As Single 'Peak Acceleration In g's taken from ppv*vf
    Public PeakDisplacement As Single 'Peak Displacement 
    Public EndDisplacement As Integer 'End of data for PeakDisplacement
    Public StartDisplacement As Integer 'Start of data for PeakDisplacement
    Public ConvertScale As Single
    Public ImportFile As String 'File to import data from Excel 97'
    Public HoleResolution As Integer ' resolution for delay times
    Public EndHoleDelay As Integer ' Hole delay used (Ending value)
    Public EndRowDelay As Integer 'Row delay used (ending value)
    Public RowResolution As Integer 'Resolution for Row Delay times
    Public StartHoleDelay As Integer 'Hole delay used (Starting Value)
    Public StartRowDelay As Integer 'Row delay used (Starting value)
    Public MaxFFTDuration As Integer
    Public MaxSampleTime As Single

    'Signature Variables
    Public SignatureBlastEast As Single 'Blast East Coordinate 
    Public SignatureBlastNorth As Single 'Blast North Coordinate 
    Public SignatureConfinement As Integer 'Confinement Distance
    Public SignatureDecayRate As Single ' decay Rate
    Public SignatureLoad As Single
    Public SignatureVelocity As Integer
    Public SignatureWindow_Left As Integer
    Public SignatureWindow_Right As Integer
    Public Signature_WindowFrom As Single
    Public Signature_WindowTo As Single


    Public SimulationType As String
    Public SimulationVSHzTemp As Single 'Used to obtain a max in the Delay cycle, and set to vshz array
    Public SimulationWindow As Integer 'Length from which data was obtained
    Public SimulationIndex As Integer 'Start index of the window

    'Local Advanced signals
    Public IsSimulation As Boolean
    Public UseAdvanced As Boolean

    Public AcousticFilterFrom As Integer 'in Hz
    Public AcousticFilterTo As Integer 'in Hz
    Public SeismicFilterFrom as Integer 'in Hz
    Public SeismicFilterTo as Integer 'in Hz
    Public IsFiltered As Boolean

    'Multi-Connect Sensors
    Public UseAdvancedSensors As Boolean

    Public Channel1Name As String
    Public Channel2Name As String
    Public Channel3Name As String
    Public Channel4Name As String

    Public Channel1Mult As Single
    Public Channel2Mult As Single
    Public Channel3Mult As Single
    Public Channel4Mult As Single

    Public Channel1Units As String
    Public Channel2Units As String
    Public Channel3Units As String
    Public Channel4Units As String

    Public Channel1UnitsFormat as String
    Public Channel2UnitsFormat As String
    Public Channel3UnitsFormat As String
    Public Channel4UnitsFormat As String

    Public Channel1Scale As Single 'Seismic trans scaling for seisHZ graph
    Public Channel2Scale As Single
    Public Channel3Scale As Single
    Public Channel4Scale As Single

    'Trigger log data
    Public LogSpec As String
    Public DataCount As Integer
    Public Bit As Integer ' value of one bit from binary data
    Public Data1 As Integer ' Byte data from event record (0 -255 or 0 hex - FF hex)

    Public DownloadArray(0, 0) As String ' Array used to hold each part of the record as it is being downloaded

    'Global for 9.5
    Public GraphMeasurementsDates(0) As Date 'Used inplace of Bar_DateTime for graph display
    Public GraphMeasurementsData(4, 0) As Single

    Public Order(3) As String 'Holds order of channel placement (Air,Vert,Trans,Long)


    'Print Variables
    Public MyImage As Bitmap
    Public PrintSelectedRecords(0) As String 'List of files to 
    Public PrintWhat As String ' short for printing waveform short for printing Bar graph
    Public RecordsPerPageX As Integer = 1 'Number of records to print on x axis
    Public RecordsPerPageY As Integer = 1 'Number of records to print on y axis
    Public MultiPageX As Integer
    Public MultiPageY As Integer
    Public MultiPage As Boolean
    Public GlobalImage As Bitmap
    Public IsPreview As Boolean


    <ThreadStatic()> Public RecordComments(5) As String ' array of the comments of a record
    Public RecordComments2(5) As String 'secondary Record comments
    Public SeisComments(5) As String 'Holds 6 lines of comments as displayed for RecordComments Array'
    Public SelectedRecords(0) As String 'Records selected for adding and analyzing
    Public SingleRecord As Boolean = False


    'Used for overlaying 2 Amplitude graphs
    <ThreadStatic()> Public CurvesAmplitude(0, 0) As Single
    <ThreadStatic()> Public CurvesAmplitude2(0, 0) As Single 'Amplitude for overlay
    <ThreadStatic()> Public CurvesAnalysis(0, 0) As Single
    <ThreadStatic()> Public CurvesAnalysis2(0, 0) As Single 'Analysis for Secondary Curves

    <ThreadStatic()> Public Limits(0, 0) As Single 'used for graph adjustment automatic and manuel

    <ThreadStatic()> Public FFTAnalysis(0, 0) As Single
    <ThreadStatic()> Public FFTDataArray(0, 0) As Single 'used for current screen display FFT
    <ThreadStatic()> Public Hzamp(0) As Single 'Hertz File Hold
    <ThreadStatic()> Public Hzmax(0) As Single 'Hertz of Maximum

    'Amplitude Display Variables
    Public Arias(3) As Single 'Arias Intensity used in Amplitude Display

    'Analysis Variables
    Public XPeakPointer(4) As Integer 'Used to hold peak Pointer for both ZOOMD and UNZOOMED
    Public XPeakPointerRange(4) As Integer
    Public Analysis(0, 0) As Single
    Public CurvesSpecialAmplitude(0, 0) As Single
    Public CurvesSpecialHz(0, 0) As Single

    'FFT Variables
    Public XFFTAnalysisHz(3) As Single
    Public XFFTAnalysis(0, 0) As Single
    Public XHzamp(0) As Single 'Hertz in File hold for Displayed Hertz
    Public XHzmax(0) As Single 'Hertz of Maximum

    Public Xmax(4) As Single 'Maximum information from PPV*FV
    Public XmaxHz(3) As Single 'Frequency of Max
    Public XmaxRange(4) As Single 'Zoomed Maximum
    Public XmaxHzRange(4) As Single 'Zoomed Hertz

    'Signature Variables
    Public ECoordinate(0) As Single 'From Distance Selection Setup
    Public NCoordinate(0) As Single 'From Distance Selection Setup
    Public ChargeSize(0) As Integer 'from Distance Selecj=tion setup
    Public Confinement(0) As Integer 'Minimum Distance from damage determined in Setup
    Public HolesPerDelay(0) As Integer

    'Signature Holds form 1 to 10, defined column is 0 for holding Maximum
    Public Signature(0, 0, 0) As Single
    Public SignatureAmplitude(0, 2) As Single 'holds maximum's for Store in Signature Excel Report

    'Signature First column East 2nd column North row is the Distance
    Public SignatureDistance(9) As Integer
    Public SignatureEast(9) As Single
    Public SignatureFFT(0, 0, 0) As Single '2nd Defined Column shows max
    Public SignatureFFTHz(0, 2) As Single 'Holds Hertz of record

    Public SignatureFFTMaximum(0) As Single
    Public SignatureHeading(0) As String 'Show the selected record days-hz-insc- ips'
    Public SignatureHolesperRow(0) As Integer 'Used to seperate records according to holes per row
    Public SignatureNorth(9) As Single

    Public SignaturePath(0) As String 'Full path of selected record
    Public SignatureMaximum(0) As Single

    '1st Row is the number of the file
    Public Simulation(0, 0, 0, 0) As Single
    Public SimulationAmplitude(0, 0, 0) As Single
    Public SimulationPeakAmplitude(0, 0) As Single
    Public SimulationHL(0, 0, 0) As Single
    Public SimulationPeakHL(0, 0) As Single
    Public SimulationMaxHL(0) As Single
    Public SimulationFFT(0, 0, 0, 0) As Single
    Public SimulationFFTAmplitude(0, 0) As Single
    Public SimulationFFTHz(0, 0, 0) As Single

    Public SimulationDeckDelays(0) As Integer
    Public SimulationHoleDelays(0) As Integer
    Public SimulationRowDelays(0) As Integer

    Public SimulationMaximum(0) As Single
    Public SimulationVS(0, 0) As Single
    Public SimulationVSHL(0, 0) As Single
    Public SimulationVSHz(0, 0) As Single

    Public Summary(0, 0) As String ' Array of string used to hold the short term summary report
    Public SummaryNotes(0) As String
    Public SummaryThumbnails(0) As Image
    Public Timing(0, 0) As Integer ' Array used for holding time data after conversion


    'Filter Variables
    Public FilterAmplitude(4) As Single
    Public FilterFrequency(3) As Single
    Public FilterAmplitude2(4) As Single
    Public FilterFrequency2(3) As Single

    Public nonNumberEntered As Boolean = False

    ''' <summary>
    ''' Sets nonNumberEntered for a key code. Only digit keys and backspace leave it False.
    ''' </summary>
    Public Sub IntegerValue(ByVal KeyAscii As Integer)
        nonNumberEntered = False
        ' Codes 48 to 57 are the Windows Forms key codes for the top-row digit keys.
        If Not (KeyAscii >= 48 AndAlso KeyAscii <= 57) Then
            ' Codes 96 to 105 are the key codes for the numeric keypad digits.
            If Not (KeyAscii >= 96 AndAlso KeyAscii <= 105) Then
                ' Code 8 is backspace, accepted so the user can delete.
                If Not KeyAscii = 8 Then
                    nonNumberEntered = True
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Order maps display position 0 to 3 to the channel names held in the user settings.
    ''' </summary>
    Public Sub InitialSetup()
        Order(0) = My.Settings.Channel1
        Order(1) = My.Settings.Channel2
        Order(2) = My.Settings.Channel3
        Order(3) = My.Settings.Channel4
    End Sub

    ''' <summary>
    ''' Picks the parser from the last one or two characters of the path. A path that matches none
    ''' of the branches is not parsed, and Status stays "OK".
    ''' </summary>
    Public Sub Decompression(ByVal FilePath As String, ByVal FirstWave As Boolean)
        RecordPath = FilePath
        Dim RecordData() As Byte
        Dim RecordText As String = ""
        IsSimulation = False
        Status = "OK"
        ' Records carry 512 pre-trigger samples; only a .dts sets 0, for itself alone.
        If FirstWave Then PreTrigger = 512

        If UCase(Right(FilePath, 1)) = "B" Then
            Try
                RecordData = My.Computer.FileSystem.ReadAllBytes(FilePath)
                ' Code page 28591 is ISO-8859-1, which maps each byte to exactly one character.
                ' Because of that, string position n (1-based, as Mid and InStr use) is always
                ' byte n-1 of RecordData.
                RecordText = System.Text.Encoding.GetEncoding(28591).GetString(RecordData)
            Catch ex As Exception
                MsgBox("A failure occurred while opening " & FilePath & " for processing." & vbLf & vbLf & ex.Message, MsgBoxStyle.Critical)
                Status = "Failed"
                ' Returns before any parsing, so the record fields and window bounds keep whatever
                ' the previous record left in them.
                Exit Sub
            End Try
            DoBinaryFile(RecordData, RecordText, FirstWave)
        ElseIf UCase(Right(FilePath, 1)) = "S" Then
            DoSimulationFile(FilePath, FirstWave)
        ElseIf UCase(Right(FilePath, 2)) = "SX" Then
            DoSXSimulationFile(FilePath, FirstWave)
        ElseIf UCase(Right(FilePath, 1)) = "A" Or UCase(Right(FilePath, 1)) = "E" Then
            DoHexFile(FilePath)
        End If

        ' The window is reset only when the record parsed as "OK" and is being displayed, not just
        ' listed.
        If Not (Status <> "OK" Or JustInformation) Then
            Window_Left = 0
            ' The right edge sits 50 samples in from the end; for example, 1024 samples gives 974.
            ' With 50 samples or fewer it is fixed at 50.
            If Samples > 50 Then
                Window_Right = Samples - 50
            Else
                Window_Right = 50
            End If
        End If
    End Sub

    ''' <summary>
    ''' Parses a binary event record. The first '#' starts the header, followed by a 3-character
    ''' event number and, after one more byte, the summary. Tagged blocks such as #CalDate and
    ''' #Comments are looked up by text search over the whole file.
    ''' </summary>
    Public Sub DoBinaryFile(ByVal RecordData() As Byte, ByVal RecordText As String, ByVal FirstWave As Boolean)
        Dim StartIndex As Integer = -1
        Dim HexData As String
        Dim i As Long
        Dim OkPosition As Integer
        Dim NotePosition As Integer
        Dim CalIndex As Integer
        Dim CalChar As String
        Dim CalIndex2 As Integer
        Dim CalChar2 As String
        Dim CommentIndex As Integer
        Dim CommentChar As String
        Dim CommentLine As Integer

        'Locate the start of the record header
        For i = 0 To UBound(RecordData, 1)
            ' Byte 35 is '#'. Only the first one in the file is used as the header start.
            If RecordData(i) = 35 Then
                StartIndex = i + 1
                Exit For
            End If
        Next

        If StartIndex < 0 Then
            MsgBox("This file is not of the proper format for processing.", MsgBoxStyle.Exclamation)
            Status = "Failed"
        Else
            If FirstWave Then
                ' The event number is the three raw characters right after the '#'.
                EventNumber = Chr(RecordData(StartIndex)) & Chr(RecordData(StartIndex + 1)) & Chr(RecordData(StartIndex + 2))
            Else
                EventNumber2 = Chr(RecordData(StartIndex)) & Chr(RecordData(StartIndex + 1)) & Chr(RecordData(StartIndex + 2))
            End If

            ' GetSummary reports a problem by leaving text in msg, so msg must be empty before the
            ' call.
            msg = ""
            ' The offset +4 skips the 3 event-number characters and one separator byte.
            GetSummary(RecordData, StartIndex + 4, FirstWave)

            ' msg is cleared again, so callers see only the Status value.
            If msg.Length > 0 Then
                Status = "Bad Record"
                msg = ""
            Else
                ' For an overlay (Process_Type 60) the second record must fit the first. The
                ' calibration check returns at once. The other two checks only set msg to
                ' "Failed", and parsing carries on.
                If Process_Type = 60 Then
                    ' A duration under 51 is what identifies a calibration test signal in this
                    ' check.
                    If Duration2 < 51 Then
                        MsgBox("A calibration test signal cannot be selected as a second waveform.", MsgBoxStyle.OkOnly)
                        msg = "Failed"
                        Exit Sub
                    End If
                    If Duration > Duration2 Then
                        MsgBox("The duration of the second waveform cannot be less than the first waveform.", MsgBoxStyle.OkOnly)
                        msg = "Failed"
                    ElseIf SampleRate <> SampleRate2 Then
                        MsgBox("The sample rates of the first and second waveforms must be the same.", MsgBoxStyle.OkOnly)
                        msg = "Failed"
                    End If
                End If

                ' A record marked OVERWRITTEN anywhere skips calibration, heading, comment and
                ' waveform parsing.
                If InStr(RecordText, "OVERWRITTEN") > 0 Then
                    Status = "Data Overwritten"
                Else
                    'Calibration date
                    If FirstWave Then
                        ' If neither calibration tag is present, CalibrationDate is not cleared
                        ' and keeps its previous value.
                        If InStr(RecordText, "#CalDate") > 0 Then
                            CalibrationDate = ""
                            ' The offset +8 is the length of "#CalDate". Reading stops at the
                            ' first character that is not '/' (code 47) or a digit (48 to 57).
                            For i = InStr(RecordText, "#CalDate") + 8 To RecordText.Length
                                If Asc(Mid(RecordText, i, 1)) >= 47 And Asc(Mid(RecordText, i, 1)) <= 57 Then
                                    CalibrationDate &= Mid(RecordText, i, 1)
                                Else
                                    Exit For
                                End If
                            Next
                        ElseIf InStr(RecordText, "#V10CalDate") > 0 Then
                            CalibrationDate = ""
                            ' The offset +11 is the length of "#V10CalDate".
                            CalIndex = InStr(RecordText, "#V10CalDate") + 11
                            Do
                                CalChar = Mid(RecordText, CalIndex, 1)
                                If CalChar <> vbCr Then
                                    CalibrationDate &= CalChar
                                    CalIndex += 1
                                    ' At most 10 characters are taken. Reading stops earlier at a
                                    ' CR or at the end of the text, and any characters other than
                                    ' CR are kept.
                                    If Len(CalibrationDate) >= 10 Or CalIndex > RecordText.Length Then
                                        Exit Do
                                    End If
                                Else
                                    Exit Do
                                End If
                            Loop
                        End If
                    Else
                        If InStr(RecordText, "#CalDate") > 0 Then
                            ' For the second wave, exactly 10 characters are taken with no
                            ' filtering. Near the end of the text Mid returns fewer characters.
                            CalibrationDate2 = Mid(RecordText, InStr(RecordText, "#CalDate") + 8, 10)
                        ElseIf InStr(RecordText, "#V10CalDate") > 0 Then
                            CalibrationDate2 = ""
                            CalIndex2 = InStr(RecordText, "#V10CalDate") + 11
                            Do
                                CalChar2 = Mid(RecordText, CalIndex2, 1)
                                If CalChar2 <> vbCr Then
                                    CalibrationDate2 &= CalChar2
                                    CalIndex2 += 1
                                    If Len(CalibrationDate2) >= 10 Or CalIndex2 > RecordText.Length Then
                                        Exit Do
                                    End If
                                Else
                                    Exit Do
                                End If
                            Loop
                        End If
                    End If

                    'Stored headings
                    NotePosition = InStrRev(RecordText, "#Note")
                    ' Headings are replaced only for the first wave with UseStoredHeadings set.
                    ' Otherwise RecordHeadings keeps its current text.
                    If InStr(RecordText, "#V10Comments") > 0 And UseStoredHeadings And FirstWave Then
                        RecordHeadings = ""
                        ' The offset +12 is the length of "#V10Comments".
                        CommentIndex = InStr(RecordText, "#V10Comments") + 12
                        Do
                            CommentChar = Mid(RecordText, CommentIndex, 1)
                            ' CR characters are kept inside the block except within the last two
                            ' characters of the text. Reading stops where the last "#Note" tag
                            ' begins. When there is no "#Note", NotePosition is 0 and never
                            ' matches.
                            If (CommentChar <> vbCr Or CommentChar = vbCr And CommentIndex < RecordText.Length - 1) And CommentIndex <> NotePosition Then
                                RecordHeadings &= CommentChar
                                CommentIndex += 1
                                If CommentIndex > RecordText.Length Then
                                    Exit Do
                                End If
                            Else
                                Exit Do
                            End If
                        Loop
                    ElseIf InStr(RecordText, "#Comments") > 0 And UseStoredHeadings And FirstWave Then
                        ' The older layout holds six fixed 40-character fields starting 9
                        ' characters after "#Comments" (offsets 9, 49, 89, 129, 169, 209). Each
                        ' field is trimmed and joined with CRLF.
                        RecordHeadings = Trim(Mid(RecordText, InStr(RecordText, "#Comments") + 9, 40)) & vbCrLf
                        RecordHeadings = RecordHeadings & Trim(Mid(RecordText, InStr(RecordText, "#Comments") + 49, 40)) & vbCrLf
                        RecordHeadings = RecordHeadings & Trim(Mid(RecordText, InStr(RecordText, "#Comments") + 89, 40)) & vbCrLf
                        RecordHeadings = RecordHeadings & Trim(Mid(RecordText, InStr(RecordText, "#Comments") + 129, 40)) & vbCrLf
                        RecordHeadings = RecordHeadings & Trim(Mid(RecordText, InStr(RecordText, "#Comments") + 169, 40)) & vbCrLf
                        ' The last line gets no trailing CRLF.
                        RecordHeadings &= Trim(Mid(RecordText, InStr(RecordText, "#Comments") + 209, 40))
                    End If

                    ' A first-wave information pass needs only the event number, calibration date
                    ' and headings, so it stops here.
                    If FirstWave And JustInformation Then
                        Exit Sub
                    End If

                    'Record comments
                    Counter = 0
                    ' Clearing first means a record without a valid comment block leaves six
                    ' Nothing entries, not the previous record's comments.
                    ReDim RecordComments(5)
                    ' The six comment lines are the 240 characters just before the last "OK"
                    ' followed by CR.
                    OkPosition = InStrRev(RecordText, "OK" & vbCr)
                    ' Requiring more than 240 keeps every Mid start at 1 or above. For example,
                    ' OkPosition 1000 gives lines starting at 760, 800, 840, 880, 920 and 960.
                    If OkPosition > 240 Then
                        RecordComments(0) = Trim(Mid(RecordText, InStrRev(RecordText, "OK" & vbCr) - 240, 40))
                        RecordComments(1) = Trim(Mid(RecordText, InStrRev(RecordText, "OK" & vbCr) - 200, 40))
                        RecordComments(2) = Trim(Mid(RecordText, InStrRev(RecordText, "OK" & vbCr) - 160, 40))
                        RecordComments(3) = Trim(Mid(RecordText, InStrRev(RecordText, "OK" & vbCr) - 120, 40))
                        RecordComments(4) = Trim(Mid(RecordText, InStrRev(RecordText, "OK" & vbCr) - 80, 40))
                        RecordComments(5) = Trim(Mid(RecordText, InStrRev(RecordText, "OK" & vbCr) - 40, 40))
                        ' Found ends up True only if every line passes the character check below.
                        Found = True
                        For CommentLine = 0 To 5
                            ' The first character of each line is not checked. Every later
                            ' character must have a code from 32 to 126.
                            For i = 2 To Len(RecordComments(CommentLine))
                                If AscW(Mid(RecordComments(CommentLine), i, 1)) < 32 Or AscW(Mid(RecordComments(CommentLine), i, 1)) > 126 Then
                                    Found = False
                                    ' One bad character discards all six lines, not just the line
                                    ' it was found in.
                                    ReDim RecordComments(5)
                                    Exit For
                                End If
                            Next
                            If Not Found Then
                                Exit For
                            End If
                        Next
                    End If

                    If JustInformation Then
                        ' An information-only record is flagged only when it has fewer than 151
                        ' bytes, and no waveform is decoded.
                        If UBound(RecordData, 1) < 150 Then
                            Status = "Bad Record"
                        End If
                    Else
                        'Convert the waveform data to hex text
                        HexData = ""
                        ' Waveform bytes start after the first CR LF found at least 48 bytes past
                        ' the header start.
                        For i = StartIndex + 48 To UBound(RecordData, 1)
                            If RecordData(i - 1) = 13 And RecordData(i) = 10 Then
                                StartIndex = i + 1
                                Exit For
                            End If
                        Next
                        For i = StartIndex To UBound(RecordData, 1)
                            ' Hex returns no leading zero, so single-digit values are padded to
                            ' keep two characters per byte. For example, byte 10 becomes "0A" and
                            ' 200 becomes "C8".
                            If Len(Hex(RecordData(i))) < 2 Then
                                HexData = HexData & "0" & Hex(RecordData(i))
                            Else
                                HexData &= Hex(RecordData(i))
                            End If
                        Next
                        If FirstWave Then
                            DecompressWaveform(True, HexData)
                        Else
                            DecompressWaveform(False, HexData)
                        End If
                    End If
                End If
            End If
        End If
    End Sub

End Module
