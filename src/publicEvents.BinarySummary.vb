' Decodes one binary summary block from RecordData, starting at StartByte, into module-level
' fields describing a recorded event: trigger levels, sample rate, multipliers, peak amplitudes
' and frequencies, voltage, record date, duration and sample count. FirstWave selects which field
' set is filled: the unsuffixed fields (MaxAmp, MaxHz, SN and so on) or the parallel set suffixed
' 2 (Xmax, XmaxHz, SN2 and so on). Both sets are read from the same byte offsets. Multi-byte
' values are read high byte first. Only the first-wave path sets My.Settings.UnitsFormat and
' applies per-serial sensor definitions from Advanced.XML, while both paths apply per-serial gains
' from Gains.XML.
Partial Module publicEvents

    ''' <summary>
    ''' Reads offsets StartByte+1 through StartByte+48, so the caller must pass an array at least
    ''' that long; a shorter one raises an index error that is caught below, and only msg reports
    ''' it.
    ''' </summary>
    Public Sub GetSummary(ByVal RecordData() As Byte, ByVal StartByte As Integer, ByVal FirstWave As Boolean)
        Dim Expon As Integer
        Dim ManMSB As Integer
        Dim temp As Single
        Dim temp2 As Integer
        Try
            If FirstWave = True Then
                temp2 = RecordData(StartByte + 1) * 256 + RecordData(StartByte + 2)
                'Get trigger
                SeisTrig = RecordData(StartByte + 5)
                'Get air trigger level
                temp = (RecordData(StartByte + 6) * 2) / 100 / 0.0000002
                ' Example: byte 6 = 10 gives 10*2/100/0.0000002 = 1,000,000, and AirTrig =
                ' 20*log10 = 120. A zero byte skips the log of zero, so AirTrig keeps its previous
                ' value.
                If temp > 0 Then AirTrig = 20 * Math.Log10(temp)
                'Get sample rate (samples/second) from bytes
                temp = RecordData(StartByte + 7) 'sample rate in 0.4 ms
                ' Example: byte 7 = 1 gives 1024 and byte 7 = 4 gives 256. Zero skips the
                ' division, so SampleRate keeps its previous value; bit 15 of the status word may
                ' double it further down.
                If temp > 0 Then SampleRate = 1024 / temp
                'See if a second channel is available and get multiplexing value
                temp = RecordData(StartByte + 8)

                ' Only bit 0 of byte 8 is used; when it is set, the air multiplier is 2 and the
                ' trigger level rises by 6.
                temp = temp And 1
                If temp = 1 Then
                    AirMult = 2
                    AirTrig += 6
                Else
                    AirMult = 1
                End If

                ' Bytes 43–44 form a status word. Its bit 8 (value 256) multiplies AirMult by 4,
                ' so AirMult ends at 1, 2, 4 or 8, and adds 12 to AirTrig. Bit 15 of the same word
                ' is tested later for the sample rate.
                If (RecordData(StartByte + 43) * 256 + RecordData(StartByte + 44)) And 256 Then
                    AirMult *= 4
                    AirTrig += 12
                    CalMult = 4
                Else
                    CalMult = 1
                End If

                'Get the serial number
                SN = Format(RecordData(StartByte + 45) * 256 + RecordData(StartByte + 46), "0000")

                'Get the seismic multiplexer
                SeisMult = 1
                ' The display format follows the decoded range and is written to application
                ' settings, so it persists for later readers; the second-wave path never changes
                ' it.
                My.Settings.UnitsFormat = "0.00"
                temp = RecordData(StartByte + 9) * 256 + RecordData(StartByte + 10)
                ' Bits 13 and 14 of bytes 9–10 encode the seismic range and are removed, leaving
                ' the air peak count in temp for MaxAmp(0). Both bits together (24576) are tested
                ' first so that case is not taken as 0.25. Example: word 16484 has only bit 14,
                ' giving SeisMult 0.25 and temp 100.
                If (temp And 24576) = 24576 Then
                    temp = temp - 24576
                    SeisMult = 0.125
                    My.Settings.UnitsFormat = "0.0000"
                ElseIf (temp And 16384) = 16384 Then
                    temp = temp - 16384
                    SeisMult = 0.25
                    My.Settings.UnitsFormat = "0.0000"
                ElseIf (temp And 8192) = 8192 Then
                    temp = temp - 8192
                    SeisMult = 0.5
                    My.Settings.UnitsFormat = "0.000"
                End If

                'Load and apply gain settings
                Try
                    Dim gainDS As New Gains
                    gainDS.ReadXml("Gains.XML")
                    ' The serial is quoted, so the match is a string comparison on the zero-padded
                    ' serial, such as '0123'.
                    Dim gains() = gainDS.GainsTable.Select("SerialNumber = '" & SN & "'")
                    If gains.Length = 0 Then
                    Else
                        ' SeisMult times its reciprocal is 1, so a matching row replaces the
                        ' range-derived value with 1/Gain: a Gain of 2 gives 0.5. If Gains.XML
                        ' cannot be read or has no row for SN, SeisMult keeps the range value.
                        SeisMult = SeisMult * (1 / SeisMult) / (gains(0).Item("Gain"))
                    End If
                Catch ex As Exception
                End Try

                'Load advanced sensors units if they exist
                Try
                    Dim AdvSensors As New AdvancedDataSet
                    AdvSensors.ReadXml("Advanced.XML")
                    ' Unlike the gains filter, SN is unquoted here, so it is compared as a number;
                    ' only the first matching row is used.
                    Dim SensorArray() = AdvSensors.Records.Select("SN = " & SN)

                    If SensorArray.Length > 0 Then
                        UseAdvancedSensors = True
                        ' All four multipliers are reset so that a channel left disabled reads
                        ' zero amplitude.
                        Channel1Mult = 0
                        Channel2Mult = 0
                        Channel3Mult = 0
                        Channel4Mult = 0
                        Dim fullscale As Single = 0
                        ' Full scale is set only for the four exact range multipliers; any other
                        ' SeisMult, such as one replaced by a gain, leaves it at 0.
                        If SeisMult = 1 Then fullscale = 20
                        If SeisMult = 0.5 Then fullscale = 10
                        If SeisMult = 0.25 Then fullscale = 5
                        If SeisMult = 0.125 Then fullscale = 2.5

                        If SensorArray(0).Item("UseChannel1") = True Then
                            ' Example: Range1 = 50 with SeisMult 0.5 gives fullscale 10 and
                            ' Channel1Mult = 50/10*0.5 = 2.5.
                            Channel1Mult = (SensorArray(0).Item("Range1") / fullscale) * SeisMult
                            Channel1Name = SensorArray(0).Item("Name1")
                            Channel1Units = SensorArray(0).Item("Units1")
                            ' Decimal places grow as the range shrinks: 50 gives 0.0 and 0.5 gives
                            ' 0.000. A range below 0.0001 matches no case and leaves the previous
                            ' format in place.
                            Select Case SensorArray(0).Item("Range1")
                                Case Is >= 100
                                    Channel1UnitsFormat = "0"
                                Case Is >= 10
                                    Channel1UnitsFormat = "0.0"
                                Case Is >= 1
                                    Channel1UnitsFormat = "0.00"
                                Case Is >= 0.1
                                    Channel1UnitsFormat = "0.000"
                                Case Is >= 0.01
                                    Channel1UnitsFormat = "0.0000"
                                Case Is >= 0.001
                                    Channel1UnitsFormat = "0.00000"
                                Case Is >= 0.0001
                                    Channel1UnitsFormat = "0.000000"
                            End Select
                        End If
                        ' Channels 2–4 repeat the channel 1 mapping using their own UseChannel,
                        ' Range, Name and Units columns.
                        If SensorArray(0).Item("UseChannel2") = True Then
                            Channel2Mult = (SensorArray(0).Item("Range2") / fullscale) * SeisMult
                            Channel2Name = SensorArray(0).Item("Name2")
                            Channel2Units = SensorArray(0).Item("Units2")
                            Select Case SensorArray(0).Item("Range2")
                                Case Is >= 100
                                    Channel2UnitsFormat = "0"
                                Case Is >= 10
                                    Channel2UnitsFormat = "0.0"
                                Case Is >= 1
                                    Channel2UnitsFormat = "0.00"
                                Case Is >= 0.1
                                    Channel2UnitsFormat = "0.000"
                                Case Is >= 0.01
                                    Channel2UnitsFormat = "0.0000"
                                Case Is >= 0.001
                                    Channel2UnitsFormat = "0.00000"
                                Case Is >= 0.0001
                                    Channel2UnitsFormat = "0.000000"
                            End Select
                        End If
                        If SensorArray(0).Item("UseChannel3") = True Then
                            Channel3Mult = (SensorArray(0).Item("Range3") / fullscale) * SeisMult
                            Channel3Name = SensorArray(0).Item("Name3")
                            Channel3Units = SensorArray(0).Item("Units3")
                            Select Case SensorArray(0).Item("Range3")
                                Case Is >= 100
                                    Channel3UnitsFormat = "0"
                                Case Is >= 10
                                    Channel3UnitsFormat = "0.0"
                                Case Is >= 1
                                    Channel3UnitsFormat = "0.00"
                                Case Is >= 0.1
                                    Channel3UnitsFormat = "0.000"
                                Case Is >= 0.01
                                    Channel3UnitsFormat = "0.0000"
                                Case Is >= 0.001
                                    Channel3UnitsFormat = "0.00000"
                                Case Is >= 0.0001
                                    Channel3UnitsFormat = "0.000000"
                            End Select
                        End If
                        If SensorArray(0).Item("UseChannel4") = True Then
                            Channel4Mult = (SensorArray(0).Item("Range4") / fullscale) * SeisMult
                            Channel4Name = SensorArray(0).Item("Name4")
                            Channel4Units = SensorArray(0).Item("Units4")
                            Select Case SensorArray(0).Item("Range4")
                                Case Is >= 100
                                    Channel4UnitsFormat = "0"
                                Case Is >= 10
                                    Channel4UnitsFormat = "0.0"
                                Case Is >= 1
                                    Channel4UnitsFormat = "0.00"
                                Case Is >= 0.1
                                    Channel4UnitsFormat = "0.000"
                                Case Is >= 0.01
                                    Channel4UnitsFormat = "0.0000"
                                Case Is >= 0.001
                                    Channel4UnitsFormat = "0.00000"
                                Case Is >= 0.0001
                                    Channel4UnitsFormat = "0.000000"
                            End Select
                        End If
                    Else
                        ' If Advanced.XML cannot be read, the catch skips this line, and
                        ' UseAdvancedSensors keeps its value from any earlier call.
                        UseAdvancedSensors = False
                    End If
                Catch ex As Exception
                End Try

                'get the max values
                If UseAdvancedSensors = False Then
                    ' Example: temp 100 with AirMult 2 gives 2*100*2/100 = 4. Seismic peaks from
                    ' bytes 11–16 and the raw trigger from byte 5 are scaled by SeisMult and
                    ' divided by 100.
                    MaxAmp(0) = ((2 * temp * AirMult) / 100)
                    MaxAmp(1) = ((RecordData(StartByte + 11) * 256 + RecordData(StartByte + 12)) * SeisMult) / 100
                    MaxAmp(2) = ((RecordData(StartByte + 13) * 256 + RecordData(StartByte + 14)) * SeisMult) / 100
                    MaxAmp(3) = ((RecordData(StartByte + 15) * 256 + RecordData(StartByte + 16)) * SeisMult) / 100
                    SeisTrig *= SeisMult / 100
                Else
                    ' With advanced sensors, slot 0 drops the factor 2 and AirMult and uses
                    ' Channel1Mult instead, and each other slot uses its own channel multiplier.
                    MaxAmp(0) = (temp * Channel1Mult) / 100
                    MaxAmp(1) = ((RecordData(StartByte + 11) * 256 + RecordData(StartByte + 12)) * Channel2Mult) / 100
                    MaxAmp(2) = ((RecordData(StartByte + 13) * 256 + RecordData(StartByte + 14)) * Channel3Mult) / 100
                    MaxAmp(3) = ((RecordData(StartByte + 15) * 256 + RecordData(StartByte + 16)) * Channel4Mult) / 100
                    ' The trigger is scaled by the first nonzero channel multiplier; if all four
                    ' are zero, it stays as the raw byte value.
                    If Channel1Mult > 0 Then
                        SeisTrig *= Channel1Mult / 100
                    ElseIf Channel2Mult > 0 Then
                        SeisTrig *= Channel2Mult / 100
                    ElseIf Channel3Mult > 0 Then
                        SeisTrig *= Channel3Mult / 100
                    ElseIf Channel4Mult > 0 Then
                        SeisTrig *= Channel4Mult / 100
                    End If
                End If

                'Convert to floating point number
                If Len(Hex(RecordData(StartByte + 18))) < 2 Then
                    ManMSB = 0
                    Expon = RecordData(StartByte + 18) - 1
                Else
                    ManMSB = Val("&H" & Mid(Hex(RecordData(StartByte + 18)), 1, 1))
                    Expon = Val("&H" & Mid(Hex(RecordData(StartByte + 18)), 2, 1)) - 1
                End If

                ' Example: byte 17 = 32 and byte 18 = &H35 give mantissa 32*16+3 = 515 and
                ' exponent 4. Then 515*16 = 8240, whose square root 90.77 rounds to 91, so with
                ' SeisMult 1 MaxAmp(4) = 0.91.
                MaxAmp(4) = (CInt(Math.Sqrt(((RecordData(StartByte + 17) * 16 + ManMSB) * (2 ^ (Expon))))) * SeisMult) / 100

                'get main screen frequencies
                Dim MaxAmpHz(3) As Integer
                MaxAmpHz(0) = RecordData(StartByte + 19) * 256 + RecordData(StartByte + 20)
                MaxAmpHz(1) = RecordData(StartByte + 21) * 256 + RecordData(StartByte + 22)
                MaxAmpHz(2) = RecordData(StartByte + 23) * 256 + RecordData(StartByte + 24)
                MaxAmpHz(3) = RecordData(StartByte + 25) * 256 + RecordData(StartByte + 26)
                ' Frequencies are stored in tenths: a stored 500 gives 50.0.
                MaxHz(0) = (RecordData(StartByte + 29) * 256 + RecordData(StartByte + 30)) / 10
                MaxHz(1) = (RecordData(StartByte + 31) * 256 + RecordData(StartByte + 32)) / 10
                MaxHz(2) = (RecordData(StartByte + 33) * 256 + RecordData(StartByte + 34)) / 10
                MaxHz(3) = (RecordData(StartByte + 35) * 256 + RecordData(StartByte + 36)) / 10

                'get voltage
                Voltage = RecordData(StartByte + 37) / 10

                'convert current YYMMDD format to MM/DD/YYYY
                Dim year As Integer
                year = RecordData(StartByte + 40)
                ' Two-digit years below 80 map to the 2000s: 5 gives 2005 and 95 gives 1995.
                If year < 80 Then year = 2000 + year Else year = 1900 + year

                'get the record time
                temp = RecordData(StartByte + 41)
                ' Bit 7 of the hour byte is cleared before the byte is used as the hour.
                If temp >= 128 Then temp = temp - 128
                ' Month and day come from bytes 38 and 39 and minutes from byte 42. The date uses
                ' the current culture's short date pattern, and the hour is passed as text that
                ' TimeSerial's Integer parameter converts back.
                RecordDate = Format(DateSerial(year, RecordData(StartByte + 38), RecordData(StartByte + 39)), _
                "short date") & " " & Format(TimeSerial(LTrim(Str(temp)), RecordData(StartByte + 42), 0), "HH:mm")

                ' Bit 15 of the status word doubles the rate from byte 7: byte 7 = 4 gives 256,
                ' doubled to 512.
                If (RecordData(StartByte + 43) * 256 + RecordData(StartByte + 44)) >= 32768 Then _
                SampleRate *= 2

                'Get the record duration
                Duration = RecordData(StartByte + 47) * 256 + RecordData(StartByte + 48)
                'Get the record samples
                If Duration < 70 Then _
                    Samples = Duration Else Samples = Duration + 562

                'convert in/s to mm/s
                If My.Settings.Units = Unit.Metric And UseAdvancedSensors = False Then
                    ' Only the seismic peaks and trigger are multiplied by 25.4. MaxAmp(0) is
                    ' never converted, and with advanced sensors nothing is.
                    MaxAmp(1) *= 25.4
                    MaxAmp(2) *= 25.4
                    MaxAmp(3) *= 25.4
                    MaxAmp(4) *= 25.4
                    SeisTrig *= 25.4
                End If
            Else
                ' Same offsets and formulas as the first-wave path, written to the suffixed
                ' fields, without touching UnitsFormat or advanced sensors.
                SeisTrig2 = RecordData(StartByte + 5)
                'Get air trigger level
                temp = (RecordData(StartByte + 6) * 2) / 100 / 0.0000002
                If temp > 0 Then AirTrig2 = 20 * Math.Log10(temp)
                'Get sample rate (samples/second) from bytes
                temp = RecordData(StartByte + 7) 'sample rate in 0.4 ms
                If temp > 0 Then SampleRate2 = 1024 / temp
                'See if a second channel is available and get multiplexing value
                temp = RecordData(StartByte + 8)
                temp = temp And 1
                If temp = 1 Then
                    AirMult2 = 2
                    AirTrig2 += 6
                Else
                    AirMult2 = 1
                End If

                If (RecordData(StartByte + 43) * 256 + RecordData(StartByte + 44)) And 256 Then
                    AirMult2 *= 4
                    AirTrig2 += 12
                    CalMult2 = 4
                Else
                    CalMult2 = 1
                End If


                'Get the serial number
                SN2 = Format(RecordData(StartByte + 45) * 256 + RecordData(StartByte + 46), "0000")

                'Get the seismic multiplexer
                SeisMult2 = 1
                temp = RecordData(StartByte + 9) * 256 + RecordData(StartByte + 10)
                If (temp And 24576) = 24576 Then
                    temp = temp - 24576
                    SeisMult2 = 0.125
                ElseIf (temp And 16384) = 16384 Then
                    temp = temp - 16384
                    SeisMult2 = 0.25
                ElseIf (temp And 8192) = 8192 Then
                    temp = temp - 8192
                    SeisMult2 = 0.5
                End If

                'Load and apply gain settings
                Try
                    Dim gainDS As New Gains
                    gainDS.ReadXml("Gains.XML")
                    Dim gains() = gainDS.GainsTable.Select("SerialNumber = '" & SN2 & "'")
                    If gains.Length = 0 Then
                    Else
                        ' As in the first path, a matching gain sets SeisMult2 to 1/Gain.
                        SeisMult2 = SeisMult2 * (1 / SeisMult2) / (gains(0).Item("Gain"))
                    End If
                Catch ex As Exception
                End Try

                'get the max values
                Xmax(0) = ((2 * temp * AirMult2) / 100)
                Xmax(1) = ((RecordData(StartByte + 11) * 256 + RecordData(StartByte + 12)) * SeisMult2) / 100
                Xmax(2) = ((RecordData(StartByte + 13) * 256 + RecordData(StartByte + 14)) * SeisMult2) / 100
                Xmax(3) = ((RecordData(StartByte + 15) * 256 + RecordData(StartByte + 16)) * SeisMult2) / 100
                ' This path has no channel multipliers, so the trigger is always scaled by
                ' SeisMult2.
                SeisTrig2 = (SeisTrig2 * SeisMult2) / 100

                'Convert to floating point number
                If Len(Hex(RecordData(StartByte + 18))) < 2 Then
                    ManMSB = 0
                    Expon = RecordData(StartByte + 18) - 1
                Else
                    ManMSB = Val("&H" & Mid(Hex(RecordData(StartByte + 18)), 1, 1))
                    Expon = Val("&H" & Mid(Hex(RecordData(StartByte + 18)), 2, 1)) - 1
                End If
                Xmax(4) = (CInt(Math.Sqrt(((RecordData(StartByte + 17) * 16 + ManMSB) * (2 ^ (Expon))))) * SeisMult2) / 100

                'get main screen frequencies
                XmaxHz(0) = (RecordData(StartByte + 29) * 256 + RecordData(StartByte + 30)) / 10
                XmaxHz(1) = (RecordData(StartByte + 31) * 256 + RecordData(StartByte + 32)) / 10
                XmaxHz(2) = (RecordData(StartByte + 33) * 256 + RecordData(StartByte + 34)) / 10
                XmaxHz(3) = (RecordData(StartByte + 35) * 256 + RecordData(StartByte + 36)) / 10

                'get voltage
                Voltage2 = RecordData(StartByte + 37) / 10

                'convert current YYMMDD format to MM/DD/YYYY
                Dim year As String = RecordData(StartByte + 40)
                ' year is a String here, so the comparison and additions rely on implicit
                ' conversion; byte 5 still yields 2005.
                If year < 80 Then year = 2000 + year Else year = 1900 + year

                'get the record time
                temp = RecordData(StartByte + 41)
                If temp >= 128 Then temp = temp - 128
                RecordDate2 = Format(DateSerial(year, RecordData(StartByte + 38), RecordData(StartByte + 39)), _
                "short date") & " " & Format(TimeSerial(temp, RecordData(StartByte + 42), 0), "HH:mm")

                If (RecordData(StartByte + 43) * 256 + RecordData(StartByte + 44)) >= 32768 Then _
                SampleRate2 = SampleRate2 * 2

                'Get the record duration
                Duration2 = RecordData(StartByte + 47) * 256 + RecordData(StartByte + 48)
                'Get the record samples
                If Duration2 < 70 Then _
                    Samples2 = Duration2 Else Samples2 = Duration2 + 562

                'convert in/s to mm/s
                If My.Settings.Units = Unit.Metric Then
                    ' Unlike the first path, this conversion runs whenever Metric is selected,
                    ' because no advanced-sensor check applies.
                    Xmax(1) = Xmax(1) * 25.4
                    Xmax(2) = Xmax(2) * 25.4
                    Xmax(3) = Xmax(3) * 25.4
                    Xmax(4) = Xmax(4) * 25.4
                    SeisTrig2 = SeisTrig2 * 25.4
                End If
            End If
        Catch ex As Exception
            ' Any failure in either path ends here. Fields assigned before the failing step keep
            ' their new values, and nothing is rethrown.
            msg = "summary failed"
        End Try

    End Sub

End Module
