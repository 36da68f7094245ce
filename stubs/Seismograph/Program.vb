' Stand-in for the seismograph, the recording unit that Seismograph Data Analysis talks to over a
' serial line, a modem or TCP. It is not the device: it answers the commands that the program's
' code sends, in the reply formats that code parses (Unit.vb), and serves the event records
' found in a folder. Links: TCP on 127.0.0.1, a pseudo-terminal for the COM port path, and a call
' to AutoReceive's listening port.
'
' SeismographStandIn.exe --records DIR [--tcp PORT] [--pty LINK] [--call-in HOST:PORT] [--sn N]
Module Program

    Public TheUnit As Unit
    Public ReadOnly Latin As Encoding = Encoding.GetEncoding(28591)

    Const O_RDWR As Integer = 2
    Const O_NOCTTY As Integer = &H100

    <DllImport("libc", SetLastError:=True)> Function posix_openpt(ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function grantpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function unlockpt(ByVal fd As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function ptsname(ByVal fd As Integer) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Function open(ByVal path As String, ByVal flags As Integer) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function tcgetattr(ByVal fd As Integer, ByVal termios() As Byte) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Sub cfmakeraw(ByVal termios() As Byte)
    End Sub
    <DllImport("libc", SetLastError:=True)> Function tcsetattr(ByVal fd As Integer, ByVal optionalActions As Integer, ByVal termios() As Byte) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function read(ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Function write(ByVal fd As Integer, ByVal buf() As Byte, ByVal count As IntPtr) As IntPtr
    End Function
    <DllImport("libc", SetLastError:=True)> Function symlink(ByVal target As String, ByVal link As String) As Integer
    End Function
    <DllImport("libc", SetLastError:=True)> Function unlink(ByVal path As String) As Integer
    End Function

    Sub Main(ByVal args() As String)
        Dim folder = "", tcpPort = 0, ptyLink = "", callTarget = "", sn = 0
        For i = 0 To args.Length - 2
            Select Case args(i)
                Case "--records" : folder = args(i + 1)
                Case "--tcp" : tcpPort = CInt(args(i + 1))
                Case "--pty" : ptyLink = args(i + 1)
                Case "--call-in" : callTarget = args(i + 1)
                Case "--sn" : sn = CInt(args(i + 1))
            End Select
        Next
        If folder = "" Or (tcpPort = 0 And ptyLink = "" And callTarget = "") Then
            Console.Error.WriteLine("usage: SeismographStandIn.exe --records DIR [--tcp PORT] [--pty LINK] [--call-in HOST:PORT] [--sn N]")
            Environment.Exit(2)
        End If
        TheUnit = New Unit(folder, sn)
        Console.WriteLine("unit " & TheUnit.SN & ", " & If(TheUnit.Bar, "bar graph", "waveform") & " mode, " & TheUnit.Records.Count & " events from " & folder)
        Dim links As New List(Of Thread)
        If ptyLink <> "" Then links.Add(OpenPty(ptyLink))
        If callTarget <> "" Then links.Add(Run(Sub() CallIn(callTarget)))
        If tcpPort > 0 Then
            Dim listener As New TcpListener(IPAddress.Loopback, tcpPort)
            listener.Start()
            Console.WriteLine("listening on 127.0.0.1:" & tcpPort)
            Do
                Dim client = listener.AcceptTcpClient()
                Console.WriteLine("connected")
                Run(Sub() ServeTcp(client))
            Loop
        End If
        For Each t In links
            t.Join()
        Next
    End Sub

    Function Run(ByVal work As ThreadStart) As Thread
        Dim t As New Thread(work)
        t.IsBackground = True
        t.Start()
        Return t
    End Function

    ''' <summary>Feeds every byte read from a link to a new Session until the link ends.</summary>
    Sub Serve(ByVal readBytes As Func(Of Byte(), Integer), ByVal send As Action(Of Byte()))
        Dim session As New Session(send)
        Dim buf(4095) As Byte
        Try
            Do
                Dim n = readBytes(buf)
                If n <= 0 Then Exit Do
                session.Feed(buf, n)
            Loop
        Catch ex As Exception
            Console.WriteLine("link error: " & ex.Message)
        End Try
        Console.WriteLine("link closed")
    End Sub

    Sub ServeTcp(ByVal client As TcpClient)
        client.NoDelay = True
        Dim s = client.GetStream()
        Serve(Function(b) s.Read(b, 0, b.Length), Sub(d) s.Write(d, 0, d.Length))
        client.Close()
    End Sub

    ''' <summary>
    ''' Calls AutoReceive's listening port as a unit reporting new events does: it sends the
    ''' "YX" report, then answers the download dialogue on the same connection.
    ''' </summary>
    Sub CallIn(ByVal target As String)
        Dim p = target.LastIndexOf(":"c)
        Dim client As TcpClient
        Try
            client = New TcpClient(target.Substring(0, p), CInt(target.Substring(p + 1)))
        Catch ex As Exception
            Console.WriteLine("call to " & target & " failed: " & ex.Message)
            Exit Sub
        End Try
        Console.WriteLine("called " & target)
        Dim report = Latin.GetBytes(TheUnit.Report() & vbCr)
        client.GetStream().Write(report, 0, report.Length)
        ServeTcp(client)
    End Sub

    ''' <summary>
    ''' Opens a pseudo-terminal and links LINK to its slave side, which the program opens as its
    ''' serial port. One slave descriptor stays open here in raw mode, so bytes pass unchanged and
    ''' the master does not fail while the program has the port closed.
    ''' </summary>
    Function OpenPty(ByVal link As String) As Thread
        Dim master = posix_openpt(O_RDWR Or O_NOCTTY)
        If master < 0 OrElse grantpt(master) <> 0 OrElse unlockpt(master) <> 0 Then
            Throw New IOException("posix_openpt failed, errno " & Marshal.GetLastWin32Error())
        End If
        Dim slave = Marshal.PtrToStringAnsi(ptsname(master))
        Dim slaveFd = open(slave, O_RDWR Or O_NOCTTY)
        Dim tio(255) As Byte
        tcgetattr(slaveFd, tio)
        cfmakeraw(tio)
        tcsetattr(slaveFd, 0, tio)
        unlink(link)
        If symlink(slave, link) <> 0 Then Throw New IOException("symlink " & link & " failed, errno " & Marshal.GetLastWin32Error())
        Console.WriteLine("pty " & slave & " linked at " & link)
        Return Run(Sub() Serve(Function(b) read(master, b, New IntPtr(b.Length)).ToInt32(), Sub(d) WriteAll(master, d)))
    End Function

    Sub WriteAll(ByVal fd As Integer, ByVal data() As Byte)
        Dim done = 0
        While done < data.Length
            Dim part(data.Length - done - 1) As Byte
            Array.Copy(data, done, part, 0, part.Length)
            Dim n = write(fd, part, New IntPtr(part.Length)).ToInt32()
            If n <= 0 Then Throw New IOException("pty write failed, errno " & Marshal.GetLastWin32Error())
            done += n
        End While
    End Sub

End Module
