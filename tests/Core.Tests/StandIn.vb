Imports System.Configuration
Imports System.ServiceModel
Imports System.ServiceModel.Configuration
Imports CoreStandIn

''' <summary>
''' Runs the stand-in Core service in this process on a free localhost port, and points the
''' client endpoints of this assembly's App.config at that port (chosen once per test run).
''' </summary>
Public NotInheritable Class StandIn
    Implements IDisposable

    Private Shared s_Port As Integer
    Private ReadOnly m_Host As ServiceHost
    Public ReadOnly Data As CoreData

    ''' <summary>
    ''' Data is the seed file's unless a running service's data is handed on (a restart).
    ''' </summary>
    Public Sub New(Optional ByVal Data As CoreData = Nothing)
        If s_Port = 0 Then s_Port = PointEndpointsAtFreePort()
        Me.Data = If(Data, New CoreData(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CoreSeed.txt")))
        m_Host = CoreStandIn.CoreStandIn.Open(New CoreService(Me.Data), s_Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CoreStandIn.CoreStandIn.Close(m_Host)
    End Sub

    ''' <summary>
    ''' The client section is changed where the configuration system keeps it: Mono reads the file
    ''' once and its RefreshSection does nothing.
    ''' </summary>
    Private Shared Function PointEndpointsAtFreePort() As Integer
        Dim l As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        l.Start()
        Dim port As Integer = CType(l.LocalEndpoint, Net.IPEndPoint).Port
        l.Stop()
        Dim client As ClientSection = CType(ConfigurationManager.GetSection("system.serviceModel/client"), ClientSection)
        For Each ep As ChannelEndpointElement In client.Endpoints
            ep.Address = New UriBuilder(ep.Address) With {.Port = port}.Uri
        Next
        Return port
    End Function

    ''' <summary>
    ''' The stored asset of an EPC, read under the data lock.
    ''' </summary>
    Public Function Asset(ByVal EPC As String) As AssetMaster
        SyncLock Data.SyncRoot
            Return Data.FindAsset(EPC)
        End SyncLock
    End Function

    Public Shared Function WaitFor(ByVal Condition As Func(Of Boolean), Optional ByVal Timeout_ms As Integer = 15000) As Boolean
        Dim sw As System.Diagnostics.Stopwatch = System.Diagnostics.Stopwatch.StartNew
        While Not Condition()
            If sw.ElapsedMilliseconds > Timeout_ms Then Return False
            Threading.Thread.Sleep(50)
        End While
        Return True
    End Function

    ''' <summary>
    ''' The AppID a station with this serial number sends (as CoreClientControl forms it).
    ''' </summary>
    Public Shared Function AppID(ByVal SerialNumber As String) As String
        Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(SerialNumber))
    End Function
End Class
