' Duplex WCF client for the UI service and the callback handler that receives its notifications.
' The InstanceContext passed to every CoreUIClient constructor wraps the object that service
' callbacks are delivered to; CoreUICallbackHandler fits there and rebroadcasts each callback as a
' Shared event, so listeners attach to the class rather than to a particular handler instance.
' Every client method, Subscribe and Unsubscribe included, forwards straight to the channel and
' returns the service's reply.
Imports System.ServiceModel

Public Class CoreUIClient
    Inherits DuplexClientBase(Of ICoreUIService)
    Implements ICoreUIService

    ''' <summary>
    ''' DuplexClientBase needs the callback instance up front; the context must wrap an object
    ''' implementing ICoreUIServiceEvents.
    ''' </summary>
    Public Sub New(ByVal callbackInstance As InstanceContext)
        MyBase.New(callbackInstance)
    End Sub

    Public Sub New(ByVal callbackInstance As InstanceContext, ByVal endpointConfigurationName As String)
        MyBase.New(callbackInstance, endpointConfigurationName)
    End Sub

    Public Sub New(ByVal callbackInstance As InstanceContext, ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(callbackInstance, endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal callbackInstance As InstanceContext, ByVal endpointConfigurationName As String, ByVal remoteAddress As EndpointAddress)
        MyBase.New(callbackInstance, endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal callbackInstance As InstanceContext, ByVal binding As Channels.Binding, ByVal remoteAddress As EndpointAddress)
        MyBase.New(callbackInstance, binding, remoteAddress)
    End Sub

    ''' <summary>
    ''' Requests and any later callbacks travel over this same duplex channel.
    ''' </summary>
    Public Sub Subscribe() Implements ICoreUIService.Subscribe
        Channel.Subscribe()
    End Sub

    Public Sub Unsubscribe() Implements ICoreUIService.Unsubscribe
        Channel.Unsubscribe()
    End Sub

    ''' <summary>
    ''' Stations are deleted by a LineNumber string, whereas antennas are deleted by station name
    ''' plus antenna ID.
    ''' </summary>
    Public Function DeleteStation(LineNumber As String) As Boolean Implements ICoreUIService.DeleteStation
        Return Channel.DeleteStation(LineNumber)
    End Function

    Public Function GetAllStations() As System.Collections.Generic.List(Of StationInfo) Implements ICoreUIService.GetAllStations
        Return Channel.GetAllStations()
    End Function

    Public Function GetServiceStatuses() As System.Collections.Generic.List(Of ServiceStatus) Implements ICoreUIService.GetServiceStatuses
        Return Channel.GetServiceStatuses()
    End Function

    Public Function GetStationList() As System.Collections.Generic.List(Of StationMaster) Implements ICoreUIService.GetStationList
        Return Channel.GetStationList()
    End Function

    ''' <summary>
    ''' Antennas are listed per station, selected by name.
    ''' </summary>
    Public Function GetAntennaMasterList(StationName As String) As System.Collections.Generic.List(Of AntennaMaster) Implements ICoreUIService.GetAntennaMasterList
        Return Channel.GetAntennaMasterList(StationName)
    End Function

    Public Function GetVersion() As String Implements ICoreUIService.GetVersion
        Return Channel.GetVersion()
    End Function

    Public Function InsertStation(StnMaster As StationMaster) As Boolean Implements ICoreUIService.InsertStation
        Return Channel.InsertStation(StnMaster)
    End Function

    Public Function UpdateStation(StnMaster As StationMaster) As Boolean Implements ICoreUIService.UpdateStation
        Return Channel.UpdateStation(StnMaster)
    End Function

    Public Function UpdateStationList() As Boolean Implements ICoreUIService.UpdateStationList
        Return Channel.UpdateStationList()
    End Function

    Public Function UpdateAntennaMaster(AntMstr As AntennaMaster) As Boolean Implements ICoreUIService.UpdateAntennaMaster
        Return Channel.UpdateAntennaMaster(AntMstr)
    End Function

    Public Function InsertAntennaMaster(AntMstr As AntennaMaster) As Boolean Implements ICoreUIService.InsertAntennaMaster
        Return Channel.InsertAntennaMaster(AntMstr)
    End Function

    Public Function DeleteAntennaMaster(StnName As String, AntId As Integer) As Boolean Implements ICoreUIService.DeleteAntennaMaster
        Return Channel.DeleteAntennaMaster(StnName, AntId)
    End Function
End Class

Public Class CoreUICallbackHandler
    Implements ICoreUIServiceEvents

    ''' <summary>
    ''' Shared events are raised by every handler instance alike, and a listener stays attached
    ''' until it removes its handler explicitly, even after handler objects are gone.
    ''' </summary>
    Public Shared Event ServiceStateStateChanged As ServiceStateChangedDelegate

    ''' <summary>
    ''' Event to indicate change in station status
    ''' </summary>
    Public Shared Event StationEvent As StationChangedDelegate

    Public Sub ServiceStateChanged(DBStatus As ServiceStatus) Implements ICoreUIServiceEvents.ServiceStateChanged
        ' Rebroadcasts the callback unchanged; with no listener attached RaiseEvent does nothing.
        RaiseEvent ServiceStateStateChanged(DBStatus)
    End Sub

    ''' <summary>
    ''' Runs on the thread WCF dispatches the callback on, so UI listeners may need to marshal to
    ''' their own thread.
    ''' </summary>
    Public Sub StationChanged(ByVal EventType As StationEventType, ByVal StnInfo As StationInfo) Implements ICoreUIServiceEvents.StationChanged
        RaiseEvent StationEvent(EventType, StnInfo)
    End Sub

End Class
