' Stand-in for the ThingMagic M6e RFID reader that part 003 (MercuryComm) drives; started by start.sh.

''' <summary>
''' ReaderStandIn.exe --tags FILE [--link PATH] [--port N] [--serial TEXT] [--baud N] [--ambient C]
''' Plays one M6e module whose tag field is FILE, on a pseudo-terminal linked at PATH and on TCP
''' port N of 127.0.0.1 (0: a free port), until Ctrl-C.
''' </summary>
Public Module Program

    Public Function Main(ByVal Args() As String) As Integer
        Dim Options As New Dictionary(Of String, String) From {{"--serial", "M6E-STANDIN-0001"}, {"--baud", "115200"}, {"--ambient", "25"}}
        For i As Integer = 0 To Args.Length - 2 Step 2
            Options(Args(i)) = Args(i + 1)
        Next
        If Not Options.ContainsKey("--tags") OrElse Args.Length Mod 2 <> 0 Then
            Console.Error.WriteLine("usage: ReaderStandIn.exe --tags FILE [--link PATH] [--port N] [--serial TEXT] [--baud N] [--ambient C]")
            Return 2
        End If

        Dim Field As New TagField(Path.GetFullPath(Options("--tags")))
        Dim Reader As New MercuryReader(Field, Options("--serial"), CInt(Options("--baud")), CInt(Options("--ambient")))
        Dim Links As New List(Of IDisposable)
        Console.WriteLine("Stand-in ThingMagic M6e reader (not a real reader), serial number {0}, UART at {1} baud", Options("--serial"), Reader.BaudRate)
        Console.WriteLine("tag field: {0}", Field.Path)
        If Options.ContainsKey("--link") Then
            Dim Pty As New PtyLink(Reader, Options("--link"))
            Links.Add(Pty)
            Console.WriteLine("serial line: {0} linked at {1}", Pty.SlavePath, Path.GetFullPath(Options("--link")))
        End If
        If Options.ContainsKey("--port") Then
            Dim Tcp As New TcpLink(Reader, CInt(Options("--port")))
            Links.Add(Tcp)
            Console.WriteLine("TCP: 127.0.0.1:{0}", Tcp.Port)
        End If

        Dim Quit As New ManualResetEvent(False)
        AddHandler Console.CancelKeyPress, Sub(s, e)
                                               e.Cancel = True
                                               Quit.Set()
                                           End Sub
        Quit.WaitOne()
        For Each Link As IDisposable In Links
            Link.Dispose()
        Next
        Return 0
    End Function

End Module
