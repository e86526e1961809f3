' Stand-in for the central Core service: the ICoreUIService side (stations, statuses, subscribers).
Imports System.ServiceModel
Imports System.Threading

Partial Public Class CoreService

#Region " Subscribers "
    Public Sub Subscribe() Implements ICoreUIService.Subscribe
        Dim cb As ICoreUIServiceEvents = OperationContext.Current.GetCallbackChannel(Of ICoreUIServiceEvents)()
        SyncLock m_Data.SyncRoot
            If Not m_Subscribers.Contains(cb) Then m_Subscribers.Add(cb)
        End SyncLock
    End Sub

    Public Sub Unsubscribe() Implements ICoreUIService.Unsubscribe
        Dim cb As ICoreUIServiceEvents = OperationContext.Current.GetCallbackChannel(Of ICoreUIServiceEvents)()
        SyncLock m_Data.SyncRoot
            m_Subscribers.Remove(cb)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Tells every subscriber about the station; a subscriber whose channel fails is dropped.
    ''' </summary>
    Private Sub NotifyStation(ByVal EventType As StationEventType, ByVal Stn As CoreData.Station)
        Dim info As StationInfo
        Dim subscribers As List(Of ICoreUIServiceEvents)

        SyncLock m_Data.SyncRoot
            info = ToStationInfo(Stn)
            subscribers = m_Subscribers.ToList
        End SyncLock

        For Each cb As ICoreUIServiceEvents In subscribers
            ThreadPool.QueueUserWorkItem(Sub()
                                             Try
                                                 cb.StationChanged(EventType, info)
                                             Catch ex As Exception
                                                 SyncLock m_Data.SyncRoot
                                                     m_Subscribers.Remove(cb)
                                                 End SyncLock
                                             End Try
                                         End Sub)
        Next
    End Sub
#End Region

#Region " Stations "
    Public Function GetAllStations() As List(Of StationInfo) Implements ICoreUIService.GetAllStations
        SyncLock m_Data.SyncRoot
            Return m_Data.Stations.Select(Function(s) ToStationInfo(s)).ToList
        End SyncLock
    End Function

    ''' <summary>
    ''' The station list is kept in memory and is always current; subscribers are told about every
    ''' station again.
    ''' </summary>
    Public Function UpdateStationList() As Boolean Implements ICoreUIService.UpdateStationList
        For Each stn As CoreData.Station In GetStations()
            NotifyStation(StationEventType.Modified, stn)
        Next
        Return True
    End Function

    Public Function GetStationList() As List(Of StationMaster) Implements ICoreUIService.GetStationList
        SyncLock m_Data.SyncRoot
            Return m_Data.Stations.Select(Function(s) ToStationMaster(s)).ToList
        End SyncLock
    End Function

    Public Function InsertStation(StnMaster As StationMaster) As Boolean Implements ICoreUIService.InsertStation
        Dim stn As New CoreData.Station With {.Status = New StationStatus}
        SyncLock m_Data.SyncRoot
            If FindStation(StnMaster.StationName) IsNot Nothing Then Return False
            FromStationMaster(StnMaster, stn)
            m_Data.Stations.Add(stn)
        End SyncLock
        NotifyStation(StationEventType.Added, stn)
        Return True
    End Function

    Public Function UpdateStation(StnMaster As StationMaster) As Boolean Implements ICoreUIService.UpdateStation
        Dim stn As CoreData.Station
        SyncLock m_Data.SyncRoot
            stn = FindStation(StnMaster.StationName)
            If stn Is Nothing Then Return False
            FromStationMaster(StnMaster, stn)
        End SyncLock
        NotifyStation(StationEventType.Modified, stn)
        Return True
    End Function

    ''' <summary>
    ''' Removes the station and ends its tokens.
    ''' </summary>
    Public Function DeleteStation(LineNumber As String) As Boolean Implements ICoreUIService.DeleteStation
        Dim stn As CoreData.Station
        SyncLock m_Data.SyncRoot
            stn = FindStation(LineNumber)
            If stn Is Nothing Then Return False
            m_Data.Stations.Remove(stn)
            For Each token As String In m_Data.Tokens.Where(Function(t) t.Value Is stn).Select(Function(t) t.Key).ToList
                m_Data.Tokens.Remove(token)
                m_Monitors.Remove(token)
            Next
        End SyncLock
        NotifyStation(StationEventType.Removed, stn)
        Return True
    End Function

    ''' <summary>
    ''' One status for each endpoint of the host, open while the host is.
    ''' </summary>
    Public Function GetServiceStatuses() As List(Of ServiceStatus) Implements ICoreUIService.GetServiceStatuses
        Dim isOpen As Boolean = Host IsNot Nothing AndAlso Host.State = CommunicationState.Opened
        Return Host.Description.Endpoints.Select(Function(ep) New ServiceStatus(ep.Contract.Name, isOpen, String.Empty) With {
                                                     .state = If(isOpen, ServiceStatus.ServiceState.Open, ServiceStatus.ServiceState.Closed)}).ToList
    End Function

    Private Function GetStations() As List(Of CoreData.Station)
        SyncLock m_Data.SyncRoot
            Return m_Data.Stations.ToList
        End SyncLock
    End Function

    Private Function FindStation(ByVal Name As String) As CoreData.Station
        Return m_Data.Stations.FirstOrDefault(Function(s) s.Name = Name)
    End Function

    ''' <summary>
    ''' A station is connected while it holds a token.
    ''' </summary>
    Private Function ToStationInfo(ByVal Stn As CoreData.Station) As StationInfo
        Return New StationInfo With {.StationName = Stn.Name, .IsConnected = m_Data.Tokens.ContainsValue(Stn), .Status = Stn.Status}
    End Function

    Private Function ToStationMaster(ByVal Stn As CoreData.Station) As StationMaster
        Return New StationMaster With {.StationName = Stn.Name, .StationType = Stn.StationType, .ActivationKey = Stn.AppID}
    End Function

    Private Sub FromStationMaster(ByVal StnMaster As StationMaster, ByVal Stn As CoreData.Station)
        Stn.Name = StnMaster.StationName
        Stn.StationType = StnMaster.StationType
        Stn.AppID = StnMaster.ActivationKey
    End Sub
#End Region

End Class
