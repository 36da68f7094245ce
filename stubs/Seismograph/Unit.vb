' Stand-in for the seismograph: the unit's state (Unit) and the command parser of one link
' (Session). Commands and reply formats are the ones the program's code sends and parses
' (publicEvents, AdvancedCommunication, SetupSeismograph, AutoReceive, MainForm). Every text line
' (ending in CR) is echoed with its CR, then the reply follows.

''' <summary>The unit: its event records and what has been programmed into it.</summary>
Public Class Unit
    Public Records As New List(Of Byte())   ' event k = Records(k - 1), from "#" to "OK" CR LF
    Public Bar As Boolean                   ' bar graph mode (the folder has .bar files only)
    Public SN As Integer
    Public Mem(255) As Byte                 ' memory B600-B6FF shown by DUMP
    Public Maint As Boolean                 ' maintenance mode (after ^, until GO)
    Public Hex As Boolean = True            ' DUMP in hex (HEX) or decimal (DECIMAL)
    Public Values As New Dictionary(Of String, String)  ' V1, V2, C1-C6, R1-R3, RN, SN, FN, DN, PS
    Public ClockOffset As TimeSpan
    Public AutoCall As String = "OFF"       ' *0 off, *1 remote, *4 direct
    Public Reported As Integer              ' last event reported (*2 adds one, *3 resets)

    Sub New(ByVal folder As String, ByVal serial As Integer)
        Dim files = Directory.GetFiles(folder, "*.dtb")
        Bar = files.Length = 0
        If Bar Then files = Directory.GetFiles(folder, "*.bar")
        Array.Sort(files, StringComparer.Ordinal)
        For Each f In files
            Dim r = Record(File.ReadAllBytes(f))
            If r IsNot Nothing And Records.Count < 340 Then
                ' The record number after "#" becomes the event number the unit gives it.
                Dim num = Latin.GetBytes((Records.Count + 1).ToString("000"))
                Array.Copy(num, 0, r, 1, 3)
                Records.Add(r)
            End If
        Next
        SN = serial
        If SN = 0 And Records.Count > 0 Then SN = Records(0)(50) * 256 + Records(0)(51)
        If SN = 0 Then SN = 1234
        Mem(4) = SN \ 256 : Mem(5) = SN Mod 256               ' B604-B605 serial number
        Mem(8) = 5 : Mem(9) = 12 : Mem(10) = 24               ' B608-B60A calibration date 5/12/24
        For Each k In New String() {"V1", "V2", "C1", "C2", "C3", "C4", "C5", "C6", "R1", "R2", "R3", "RN", "SN", "FN", "DN", "PS"}
            Values(k) = ""
        Next
    End Sub

    ''' <summary>
    ''' The part of a record file that the unit sent: from the first "#" to the last "OK" CR LF
    ''' before the tails that downloads and stored headings add (#CalDate, #V10..., #Comments).
    ''' </summary>
    Shared Function Record(ByVal data() As Byte) As Byte()
        Dim s = Latin.GetString(data)
        Dim a = InStr(s, "#")
        If a = 0 Or Len(s) < a + 54 Then Return Nothing
        Dim e = Len(s) + 1
        For Each tag In New String() {"#CalDate", "#V10", "#Comments"}
            Dim t = InStr(a + 54, s, tag)
            If t > 0 And t < e Then e = t
        Next
        Dim z = InStrRev(Left(s, e - 1), "OK" & vbCrLf)
        If z < a Then Return Nothing
        Return Latin.GetBytes(Mid(s, a, z + 4 - a))
    End Function

    Function Value(ByVal key As String) As String
        Return If(Values.ContainsKey(key), Values(key), "")
    End Function

    Function Rec(ByVal number As String) As Byte()
        Dim k = CInt(Val(number))
        Return If(k >= 1 And k <= Records.Count, Records(k - 1), Nothing)
    End Function

    ''' <summary>"YX ssss lll fff": serial number (hex), last event, last reported event.</summary>
    Function Report() As String
        Return "YX " & SN.ToString("X4") & " " & Records.Count.ToString("000") & " " & Reported.ToString("000")
    End Function

    ''' <summary>
    ''' The answer to CR outside maintenance mode. GetOperatingMode finds "TRIG" (waveform) or
    ''' "BAR"/"SYSTEM" (bar graph, with no waveform words); DoContact reads "SYSTEM INACTIVE".
    ''' </summary>
    Function Status() As String
        Dim s = vbLf & If(Bar, "BAR GRAPH  SYSTEM INACTIVE", "WAVEFORM  TRIG ARMED") & vbCrLf
        s &= "UNIT " & SN & "  EVENTS " & Records.Count & "  AUTO CALL " & AutoCall & "  REPORTED " & Reported & vbCrLf
        s &= "CLOCK " & (Date.Now + ClockOffset).ToString("MM/dd/yyyy HH:mm:ss", CultureInfo.InvariantCulture) & vbCrLf
        s &= "SETUP " & Value("V1") & vbCrLf & "SETUP " & Value("V2") & vbCrLf
        ' Comment text could hold words GetOperatingMode takes for waveform mode.
        If Not Bar Then
            For i = 1 To 6
                s &= "C" & i & " " & Value("C" & i) & vbCrLf
            Next
        End If
        Return s
    End Function

    ''' <summary>
    ''' The SD answer parsed by GetSummary/ParseSummary: "SD #nnn" CR, a blank 48-byte entry, the
    ''' 48-byte header of each event, then 200 zero bytes.
    ''' </summary>
    Function EventList() As Byte()
        Dim l As New List(Of Byte)(Latin.GetBytes("SD #" & Records.Count.ToString("000") & vbCr))
        l.AddRange(New Byte(47) {})
        For Each r In Records
            Dim h(47) As Byte
            Array.Copy(r, 6, h, 0, 48)
            l.AddRange(h)
        Next
        l.AddRange(New Byte(199) {})
        Return l.ToArray()
    End Function

End Class

''' <summary>Parses the bytes of one link and answers them.</summary>
Public Class Session
    Private ReadOnly Send As Action(Of Byte())
    Private Line As String = ""
    Private Pending As String = ""      ' command whose value comes on the next line (C1, R1, ...)
    Private SNBytes As String = Nothing ' the two bytes after 03 (wake one serial number)
    Private Star As Boolean             ' "*" seen: the next byte is a switch
    Private ClearAsked As Boolean       ' XY answered, Tab confirms

    Sub New(ByVal sender As Action(Of Byte()))
        Send = sender
    End Sub

    Sub Feed(ByVal buf() As Byte, ByVal n As Integer)
        SyncLock TheUnit
            For i = 0 To n - 1
                Take(buf(i))
            Next
        End SyncLock
    End Sub

    Private Sub Out(ByVal s As String)
        Send(Latin.GetBytes(s))
    End Sub

    ''' <summary>Wake answer of ActivateSeismograph / GetInstrument: A3 3A and the serial number.</summary>
    Private Sub Wake()
        Console.WriteLine("<< wake")
        Out(ChrW(&HA3) & ":" & ChrW(TheUnit.SN \ 256) & ChrW(TheUnit.SN Mod 256))
    End Sub

    Private Sub Take(ByVal b As Byte)
        Dim u = TheUnit
        If SNBytes IsNot Nothing Then
            SNBytes &= ChrW(b)
            If SNBytes.Length = 2 Then
                If AscW(SNBytes(0)) * 256 + AscW(SNBytes(1)) = u.SN Then Wake()
                SNBytes = Nothing
            End If
        ElseIf Star Then
            Star = False
            Switch(ChrW(b))
        ElseIf b = 13 Then
            Dim l = Line.Replace(ChrW(0), "")
            Line = ""
            Console.WriteLine("<< " & If(Pending <> "", Pending & " = ", "") & l)
            Out(l & vbCr)
            If Pending <> "" Then
                u.Values(Pending) = l.TrimEnd()
                Pending = ""
                Out(vbLf)
            Else
                Try
                    Command(l.Trim())
                Catch ex As Exception
                    Out(vbLf & "?" & vbCrLf)
                End Try
            End If
        ElseIf b = 10 Then
            ' LF after CR (modem commands) is ignored.
        ElseIf Pending <> "" Then
            Line &= ChrW(b)
        ElseIf b = 1 Then
            Line = ""
            Wake()
        ElseIf b = 3 Then
            Line = ""
            SNBytes = ""
        ElseIf b = &H5E Then
            ' ^ : maintenance mode, answered as AutoReceive.GetMaintenanceMode expects.
            Console.WriteLine("<< ^")
            Line = ""
            u.Maint = True
            Out("256 " & vbCrLf & "336 " & vbCrLf & "256" & vbCrLf)
        ElseIf b = 9 Then
            If ClearAsked Then
                Console.WriteLine("<< Tab: memory cleared")
                u.Records.Clear()
                u.Reported = 0
                Out("MEMORY CLEARED" & vbCrLf)
            End If
            ClearAsked = False
        ElseIf b = &H2A And Line = "" Then
            Star = True
        Else
            Line &= ChrW(b)
            ' The modem escape "+++" comes without CR (a guard time before and after it).
            If Line = "+++" Then
                Line = ""
                Out(vbCrLf & "OK" & vbCrLf)
            End If
        End If
    End Sub

    ''' <summary>The auto-call switches *0 - *4 and the modem hang-up *H.</summary>
    Private Sub Switch(ByVal c As Char)
        Dim u = TheUnit
        Console.WriteLine("<< *" & c)
        Select Case c
            Case "0"c : u.AutoCall = "OFF"
            Case "1"c : u.AutoCall = "REMOTE"
            Case "4"c : u.AutoCall = "DIRECT"
            Case "2"c : u.Reported = u.Reported Mod 340 + 1
            Case "3"c : u.Reported = 0
            Case "H"c : Out(vbCrLf & "NO CARRIER" & vbCrLf)
        End Select
    End Sub

    Private Sub Command(ByVal l As String)
        Dim u = TheUnit
        Dim w = l.Split(New Char() {" "c}, StringSplitOptions.RemoveEmptyEntries)
        Dim last = If(w.Length > 0, w(w.Length - 1).ToUpperInvariant(), "")
        If l = "" Then
            Out(If(u.Maint, vbLf, u.Status()))
        ElseIf l.ToUpperInvariant().StartsWith("AT") Then
            ' Modem commands: ATD... connects, the rest (init string, ATH) answer OK.
            Out(vbCrLf & If(l.ToUpperInvariant().StartsWith("ATD"), "CONNECT 9600", "OK") & vbCrLf)
        Else
            Select Case last
                Case "GO" : u.Maint = False : Out(vbLf)
                Case "HEX" : u.Hex = True : Out(vbLf)
                Case "DECIMAL" : u.Hex = False : Out(vbLf)
                Case "DUMP" : Dump(w)
                Case "V#" : Out("1.00" & vbCr & "OK" & vbCrLf)
                Case "SD" : Send(u.EventList())
                Case "YC"
                    Dim r = u.Rec(w(0)), sum = 0
                    If r IsNot Nothing Then
                        For Each b In r
                            sum = (sum + b) And &HFFFF
                        Next
                        If sum = 0 Then sum = &HFFFF
                    End If
                    Out("YC " & sum.ToString("X4") & vbCrLf)
                Case "YD"
                    Dim r = u.Rec(w(0))
                    If r Is Nothing Then Out("NO EVENT" & vbCrLf) Else Send(r)
                Case "YX" : Out(u.Report() & vbCrLf)
                Case "V1" : u.Values(last) = l : Out(vbLf)
                Case "V2"
                    ' gain airdisplay wrap month day year hour minute V2: sets the gain and clock.
                    u.Values(last) = l
                    u.Mem(11) = CInt(w(0)) * &H20
                    u.ClockOffset = New Date(CInt(w(5)), CInt(w(3)), CInt(w(4)), CInt(w(6)), CInt(w(7)), 0) - Date.Now
                    Out(vbLf)
                Case "C1", "C2", "C3", "C4", "C5", "C6", "R1", "R2", "R3", "RN", "SN", "FN", "DN"
                    Pending = last
                    Out(vbLf)
                Case "E1" : Out(vbLf)
                Case "PS" : u.Values("PS") = If(w.Length > 1, w(0), "") : Out(vbLf)
                Case "T1", "T2", "T3" : Out(u.Value("R" & last.Substring(1)) & "OK" & vbCrLf)
                Case "PC" : Out(u.Value("R" & u.Value("PS")) & "OK" & vbCrLf)
                Case "RC" : Out(u.Value("RN") & "OK" & vbCrLf)
                Case "SC" : Out(u.Value("SN") & "OK" & vbCrLf)
                Case "FR" : Out(u.Value("FN") & "OK" & vbCrLf)
                Case "DR" : Out(u.Value("DN") & "OK" & vbCrLf)
                Case "XY"
                    ClearAsked = True
                    Out(vbLf & "CLEAR ALL EVENTS - SELECT: TAB = YES" & vbCrLf)
                Case Else : Out(vbLf & "?" & vbCrLf)
            End Select
        End If
    End Sub

    ''' <summary>
    ''' "aaaa n DUMP": n lines of 16 bytes from address aaaa, the address right-aligned in 5
    ''' characters, two spaces, each byte in 2 characters after one space (" B604   4 D2 ...").
    ''' Hex mode prints hex, decimal mode decimal (AutoReceive asks "46600 1 DUMP").
    ''' </summary>
    Private Sub Dump(ByVal w() As String)
        Dim u = TheUnit
        Dim a = If(u.Hex, Convert.ToInt32(w(0), 16), CInt(w(0)))
        Dim n = If(w.Length > 2, CInt(w(1)), 1)
        Dim s = ""
        For k = 1 To n
            s &= If(u.Hex, Conversion.Hex(a), CStr(a)).PadLeft(5) & " "
            For j = 0 To 15
                Dim v = If(a + j >= &HB600 And a + j <= &HB6FF, u.Mem(a + j - &HB600), 0)
                s &= " " & If(u.Hex, Conversion.Hex(v), CStr(v)).PadLeft(2)
            Next
            s &= vbCrLf
            a += 16
        Next
        Out(s)
    End Sub

End Class
