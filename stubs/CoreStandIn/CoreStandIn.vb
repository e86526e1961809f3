' Stand-in for the central Core service: the program that hosts it on net.tcp at localhost.
Imports System.Configuration
Imports System.ServiceModel

''' <summary>
''' Runs the stand-in Core service: CoreStandIn.exe [port] [seed file]. Without arguments the
''' port and seed file come from App.config (appSettings Port and SeedFile).
''' </summary>
Public Module CoreStandIn

    ''' <summary>
    ''' Opens one host on net.tcp://localhost:Port/ with the endpoints CoreService
    ''' (ICoreService), CoreServiceEmbedded (ICoreServiceEmbedded) and CoreUIService
    ''' (ICoreUIService), all NetTcpBinding without security. They listen on the loopback
    ''' address only: Mono would listen on every interface for "localhost".
    ''' </summary>
    Public Function Open(ByVal Service As CoreService, ByVal Port As Integer) As ServiceHost
        Dim binding As New NetTcpBinding(SecurityMode.None) With {.MaxReceivedMessageSize = 16 * 1024 * 1024, .CloseTimeout = TimeSpan.FromSeconds(2)}
        Dim host As New ServiceHost(Service, New Uri(String.Format("net.tcp://localhost:{0}/", Port)))

        Dim contracts As New Dictionary(Of Type, String) From {{GetType(ICoreService), "CoreService"}, {GetType(ICoreServiceEmbedded), "CoreServiceEmbedded"}, {GetType(ICoreUIService), "CoreUIService"}}
        For Each ep As KeyValuePair(Of Type, String) In contracts
            TaskResultInvoker.Apply(host.AddServiceEndpoint(ep.Key, binding, ep.Value, New Uri(String.Format("net.tcp://{0}:{1}/{2}", Net.IPAddress.Loopback, Port, ep.Value))))
        Next
        Service.Host = host
        host.Open()
        Return host
    End Function

    ''' <summary>
    ''' Closes the host; sessions that do not close in time are cut.
    ''' </summary>
    Public Sub Close(ByVal Host As ServiceHost)
        Try
            Host.Close(TimeSpan.FromSeconds(2))
        Catch ex As Exception
            Host.Abort()
        End Try
    End Sub

    Public Sub Main(ByVal args() As String)
        Dim port As Integer = CInt(If(args.Length > 0, args(0), ConfigurationManager.AppSettings("Port")))
        Dim seed As String = If(args.Length > 1, args(1), ConfigurationManager.AppSettings("SeedFile"))
        If Not IO.Path.IsPathRooted(seed) Then seed = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, seed)

        Dim host As ServiceHost = Open(New CoreService(New CoreData(seed)), port)
        For Each ep As Description.ServiceEndpoint In host.Description.Endpoints
            Console.WriteLine("{0} at {1}", ep.Contract.Name, ep.Address)
        Next
        Console.WriteLine("Core stand-in running (seed {0}); press Enter to stop.", seed)
        ' Without console input (started in the background) it runs until the process is ended.
        If Console.In.ReadLine() Is Nothing Then Threading.Thread.Sleep(Threading.Timeout.Infinite)
        Close(host)
    End Sub

End Module
