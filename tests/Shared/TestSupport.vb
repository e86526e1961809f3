Imports System.Configuration
Imports System.ServiceModel.Configuration

''' <summary>
''' What the test projects share (linked into each): the client endpoints pointed at a free
''' localhost port, waiting on a condition, and the program's data folder left as it was found.
''' </summary>
Public NotInheritable Class TestSupport

    ''' <summary>
    ''' Points every client endpoint of this assembly's App.config at a free localhost port, where
    ''' the configuration system keeps it (Mono reads the file once and its RefreshSection does
    ''' nothing), and returns the port.
    ''' </summary>
    Public Shared Function PointEndpointsAtFreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        For Each ep As ChannelEndpointElement In CType(ConfigurationManager.GetSection("system.serviceModel/client"), ClientSection).Endpoints
            ep.Address = New UriBuilder(ep.Address) With {.Port = port}.Uri
        Next
        Return port
    End Function

    ''' <summary>
    ''' Serves this thread's window messages until Condition holds or the time is up.
    ''' </summary>
    Public Shared Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Timeout_ms As Integer = 20000) As Boolean
        Dim sw As Diagnostics.Stopwatch = Diagnostics.Stopwatch.StartNew
        While Not Condition()
            If sw.ElapsedMilliseconds > Timeout_ms Then Return False
            Windows.Forms.Application.DoEvents()
            Threading.Thread.Sleep(20)
        End While
        Return True
    End Function

    ''' <summary>
    ''' Moves these files or folders of the program's data folder aside for this test run and puts
    ''' them back when the run's application domain ends; what the run left in their place goes.
    ''' </summary>
    Public Shared Sub KeepAsFound(ParamArray Paths() As String)
        For Each p As String In Paths
            Dim kept As String = p & ".kept-" & Guid.NewGuid.ToString("N")
            If IO.Directory.Exists(p) Then IO.Directory.Move(p, kept) Else If IO.File.Exists(p) Then IO.File.Move(p, kept)
            AddHandler AppDomain.CurrentDomain.DomainUnload,
                Sub()
                    If IO.Directory.Exists(p) Then IO.Directory.Delete(p, True) Else IO.File.Delete(p)
                    If IO.Directory.Exists(kept) Then IO.Directory.Move(kept, p) Else If IO.File.Exists(kept) Then IO.File.Move(kept, p)
                End Sub
        Next
    End Sub

End Class
