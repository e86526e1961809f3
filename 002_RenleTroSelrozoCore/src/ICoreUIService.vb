' Declares the duplex WCF contract a management UI uses to list and edit station and antenna
' master records and to read service statuses. Subscribe and Unsubscribe pair with the callback
' contract ICoreUIServiceEvents, which carries StationChanged and ServiceStateChanged pushes. Edit
' operations report their outcome as a Boolean. The delegates mirror the callback signatures so
' the events can be raised locally.
Imports System
Imports System.ServiceModel
Imports System.Collections.Generic

''' <summary>
''' Members are numbered by position from Added at 0 to ErrorStateChanged at 5, and each one arrives
''' together with a StationInfo in StationChanged.
''' </summary>
Public Enum StationEventType
    [Added]                     'Station record was added
    [ConnectionStatusChanged]   'Service Connection Status changed
    [Modified]                  'Station record was modified
    [Removed]                   'Staion record was removed
    [StatusChanged]             'Station status changed
    [ErrorStateChanged]         'Error State Changed
End Enum

<ServiceContract(CallbackContract:=GetType(ICoreUIServiceEvents))> _
Public Interface ICoreUIService

    'Returns the version number of assembly
    <OperationContract()> _
    Function GetVersion() As String

    ''' <summary>
    ''' Subscribe and Unsubscribe take no arguments and return nothing, so which client they affect
    ''' is decided by the service implementation.
    ''' </summary>
    <OperationContract()> _
    Sub Subscribe()

    <OperationContract()> _
    Sub Unsubscribe()

    'Return a list of all the stations
    <OperationContract()> _
    Function GetAllStations() As List(Of StationInfo)

    <OperationContract()> _
    Function UpdateStationList() As Boolean

    'Get Service Current Status
    <OperationContract()> _
    Function GetServiceStatuses() As List(Of ServiceStatus)

    'Station Master
    <OperationContract()> _
    Function GetStationList() As List(Of StationMaster)

    <OperationContract()> _
    Function UpdateStation(ByVal StnMaster As StationMaster) As Boolean

    <OperationContract()> _
    Function InsertStation(ByVal StnMaster As StationMaster) As Boolean

    ''' <summary>
    ''' Stations are deleted by a LineNumber string, whereas deleting an antenna needs both
    ''' StationName and AntID.
    ''' </summary>
    <OperationContract()> _
    Function DeleteStation(ByVal LineNumber As String) As Boolean

    'Antenna Master
    <OperationContract()> _
    Function GetAntennaMasterList(ByVal StationName As String) As List(Of AntennaMaster)

    <OperationContract()> _
    Function UpdateAntennaMaster(ByVal AntMaster As AntennaMaster) As Boolean

    <OperationContract()> _
    Function InsertAntennaMaster(ByVal AntMaster As AntennaMaster) As Boolean

    <OperationContract()> _
    Function DeleteAntennaMaster(ByVal StationName As String, ByVal AntID As Integer) As Boolean

End Interface

Public Interface ICoreUIServiceEvents
    ''' <summary>
    ''' IsOneWay means the service does not wait for a reply, so these callbacks return nothing and
    ''' client-side failures are not reported back to the service.
    ''' </summary>
    <OperationContract(IsOneWay:=True)> _
      Sub StationChanged(ByVal EventType As StationEventType, ByVal StnInfo As StationInfo)

    <OperationContract(IsOneWay:=True)> _
    Sub ServiceStateChanged(ByVal DBStatus As ServiceStatus)
End Interface

''' <summary>
''' The parameter lists match the two callbacks, although the status parameter is named Status here
''' and DBStatus in the contract.
''' </summary>
Public Delegate Sub StationChangedDelegate(ByVal EventType As StationEventType, ByVal StnInfo As StationInfo)
Public Delegate Sub ServiceStateChangedDelegate(ByVal Status As ServiceStatus)
