Imports System.ServiceModel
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
        If s_Port = 0 Then s_Port = TestSupport.PointEndpointsAtFreePort()
        Me.Data = If(Data, New CoreData(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CoreSeed.txt")))
        m_Host = CoreStandIn.CoreStandIn.Open(New CoreService(Me.Data), s_Port)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        CoreStandIn.CoreStandIn.Close(m_Host)
    End Sub

    ''' <summary>
    ''' The observations the service holds, read under the data lock.
    ''' </summary>
    Public Function Observations() As List(Of Observation)
        SyncLock Data.SyncRoot
            Return Data.Observations.ToList
        End SyncLock
    End Function

    ''' <summary>
    ''' The AppID a station with this serial number sends (as CoreClientControl forms it).
    ''' </summary>
    Public Shared Function AppID(ByVal SerialNumber As String) As String
        Return Convert.ToBase64String(Text.Encoding.UTF8.GetBytes(SerialNumber))
    End Function
End Class
