' Acts as the client proxy for the core service over a duplex WCF channel. Each constructor hands
' its callback context and endpoint details to DuplexClientBase, and every operation except the
' four Sphera ones forwards its arguments unchanged to the base Channel and returns the reply
' synchronously. AuthenticateStation yields a CoreAuthResponse whose AuthToken field fits the
' AuthToken argument that all the other calls, GetVersion aside, take first. The Sphera calls
' instead build a separate non-duplex channel per call through ICoreServiceSphera, run it on the
' thread pool and hand back a Task. Faults and communication errors from forwarded calls reach the
' caller as exceptions.
Imports System.ServiceModel

Public Class CoreClient : Inherits System.ServiceModel.DuplexClientBase(Of RenleTro.Selrozo.Core.ICoreService)
    Implements RenleTro.Selrozo.Core.ICoreService
    ''' <summary>
    ''' The callback instance context receives calls from the service to the client. Without an
    ''' endpoint name, the base takes the endpoint from configuration.
    ''' </summary>
    Public Sub New(callbackInstance As System.ServiceModel.InstanceContext)
        MyBase.New(callbackInstance)
    End Sub
    Public Sub New(callbackInstance As System.ServiceModel.InstanceContext, endpointConfigurationName As String)
        MyBase.New(callbackInstance, endpointConfigurationName)
    End Sub
    ''' <summary>
    ''' A String address is a URI that replaces the address of the endpoint named in configuration.
    ''' </summary>
    Public Sub New(callbackInstance As System.ServiceModel.InstanceContext, endpointConfigurationName As String, remoteAddress As String)
        MyBase.New(callbackInstance, endpointConfigurationName, remoteAddress)
    End Sub
    Public Sub New(callbackInstance As System.ServiceModel.InstanceContext, endpointConfigurationName As String, remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(callbackInstance, endpointConfigurationName, remoteAddress)
    End Sub
    ''' <summary>
    ''' This overload needs no configuration file, because the binding and address are given
    ''' directly.
    ''' </summary>
    Public Sub New(callbackInstance As System.ServiceModel.InstanceContext, binding As System.ServiceModel.Channels.Binding, remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(callbackInstance, binding, remoteAddress)
    End Sub

    ''' <summary>
    ''' The base Channel is created on first use and shared by every forwarded call, so once it
    ''' faults, each later forwarded call here fails too.
    ''' </summary>
    Public Function GetVersion() As String Implements ICoreService.GetVersion
        Return MyBase.Channel.GetVersion()
    End Function
    Public Function AuthenticateStation(ActivationKey As String) As CoreAuthResponse Implements ICoreService.AuthenticateStation
        Return MyBase.Channel.AuthenticateStation(ActivationKey)
    End Function
    ''' <summary>
    ''' StationLogOff is a Sub, so the caller gets no response object back.
    ''' </summary>
    Public Sub StationLogOff(AuthToken As String) Implements ICoreService.StationLogOff
        MyBase.Channel.StationLogOff(AuthToken)
    End Sub
    Public Function SetStationStatus(AuthToken As String, Status As StationStatus) As CoreResponse Implements ICoreService.SetStationStatus
        Return MyBase.Channel.SetStationStatus(AuthToken, Status)
    End Function
    ''' <summary>
    ''' Returns a bare AntennaMaster, so any failure details arrive in its inherited ErrCode and
    ''' ErrMsg, which that type's error constructor sets.
    ''' </summary>
    Public Function GetAntennaMaster(AuthToken As String, Antenna As Integer) As AntennaMaster Implements ICoreService.GetAntennaMaster
        Return MyBase.Channel.GetAntennaMaster(AuthToken, Antenna)
    End Function
    ''' <summary>
    ''' The station name travels separately from AntennaMstr, even though AntennaMaster has its own
    ''' StationName field. Both are sent unchanged.
    ''' </summary>
    Public Function AntennaMaster_Upsert(AuthToken As String, StationName As String, AntennaMstr As AntennaMaster) As CoreResponse Implements ICoreService.AntennaMaster_Upsert
        Return MyBase.Channel.AntennaMaster_Upsert(AuthToken, StationName, AntennaMstr)
    End Function
    ''' <summary>
    ''' LogObservation records one observation, and the two queries below return observations in an
    ''' ObservationLogListResponse.
    ''' </summary>
    Public Function LogObservation(AuthToken As String, Obs As Observation) As CoreResponse Implements ICoreService.LogObservation
        Return MyBase.Channel.LogObservation(AuthToken, Obs)
    End Function
    Public Function GetObservationByTagEPC(AuthToken As String, TagEPC As String) As ObservationLogListResponse Implements ICoreService.GetObservationByTagEPC
        Return MyBase.Channel.GetObservationByTagEPC(AuthToken, TagEPC)
    End Function
    ''' <summary>
    ''' Facility and ChemArea go out as Integer, while AssetMaster holds them as UInteger.
    ''' </summary>
    Public Function ObservationLog_GetByDateRange(AuthToken As String, StartDte As Date, EndDte As Date, Facility As Integer, ChemArea As Integer) As ObservationLogListResponse Implements ICoreService.ObservationLog_GetByDateRange
        Return MyBase.Channel.ObservationLog_GetByDateRange(AuthToken, StartDte, EndDte, Facility, ChemArea)
    End Function
    Public Function AssetMstr_UpSert(AuthToken As String, AssetMstr As AssetMaster) As CoreResponse Implements ICoreService.AssetMstr_UpSert
        Return MyBase.Channel.AssetMstr_UpSert(AuthToken, AssetMstr)
    End Function
    Public Function AssetMstr_Delete(AuthToken As String, AssetMstr As AssetMaster) As CoreResponse Implements ICoreService.AssetMstr_Delete
        Return MyBase.Channel.AssetMstr_Delete(AuthToken, AssetMstr)
    End Function
    ''' <summary>
    ''' The lookups by EPC, SpheraID, CAS number, product code, facility and area, and all assets
    ''' share AssetMstrListResponse, whose ListCnt and AssetList carry the matches.
    ''' </summary>
    Public Function AssetMstr_GetByRFIDEPC(AuthToken As String, RFIDEPC As String) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetByRFIDEPC
        Return MyBase.Channel.AssetMstr_GetByRFIDEPC(AuthToken, RFIDEPC)
    End Function
    Public Function AssetMstr_GetBySpheraID(AuthToken As String, SpheraID As Integer) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetBySpheraID
        Return MyBase.Channel.AssetMstr_GetBySpheraID(AuthToken, SpheraID)
    End Function
    Public Function AssetMstr_GetByCASNumber(AuthToken As String, CASNumber As String) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetByCASNumber
        Return MyBase.Channel.AssetMstr_GetByCASNumber(AuthToken, CASNumber)
    End Function
    Public Function AssetMstr_GetByProductCode(AuthToken As String, ProductCode As String) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetByProductCode
        Return MyBase.Channel.AssetMstr_GetByProductCode(AuthToken, ProductCode)
    End Function
    Public Function AssetMaster_GetByFacilityChemArea(AuthToken As String, Facility As Integer, ChemArea As Integer) As AssetMstrListResponse Implements ICoreService.AssetMaster_GetByFacilityChemArea
        Return MyBase.Channel.AssetMaster_GetByFacilityChemArea(AuthToken, Facility, ChemArea)
    End Function
    Public Function AssetMstr_GetAll(AuthToken As String) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetAll
        Return MyBase.Channel.AssetMstr_GetAll(AuthToken)
    End Function

    ''' <summary>
    ''' Physical inventory masters and details are keyed by a String InventoryId, while
    ''' PhysInvDetail_GetByIdx takes an Integer index. Single-record gets return the record type
    ''' itself rather than a list response.
    ''' </summary>
    Public Function PhyInvMaster_Insert(AuthToken As String, ThePhysInvMstr As PhysInvMaster) As CoreResponse Implements ICoreService.PhyInvMaster_Insert
        Return MyBase.Channel.PhyInvMaster_Insert(AuthToken, ThePhysInvMstr)
    End Function
    Public Function PhyInvMaster_Update(AuthToken As String, ThePhysInvMstr As PhysInvMaster) As CoreResponse Implements ICoreService.PhyInvMaster_Update
        Return MyBase.Channel.PhyInvMaster_Update(AuthToken, ThePhysInvMstr)
    End Function
    Public Function PhyInvMaster_Delete(AuthToken As String, ThePhysInvMstr As PhysInvMaster) As CoreResponse Implements ICoreService.PhyInvMaster_Delete
        Return MyBase.Channel.PhyInvMaster_Delete(AuthToken, ThePhysInvMstr)
    End Function
    Public Function PhyInvMaster_GetByInventoryId(AuthToken As String, InventoryId As String) As PhysInvMaster Implements ICoreService.PhyInvMaster_GetByInventoryId
        Return MyBase.Channel.PhyInvMaster_GetByInventoryId(AuthToken, InventoryId)
    End Function
    Public Function PhyInvMaster_GetAll(AuthToken As String) As PhysInvMasterListResponse Implements ICoreService.PhyInvMaster_GetAll
        Return MyBase.Channel.PhyInvMaster_GetAll(AuthToken)
    End Function

    Public Function PhyInvDetail_Insert(AuthToken As String, ThePhysInvDtl As PhysInvDetail) As CoreResponse Implements ICoreService.PhyInvDetail_Insert
        Return MyBase.Channel.PhyInvDetail_Insert(AuthToken, ThePhysInvDtl)
    End Function
    Public Function PhyInvDetail_Update(AuthToken As String, ThePhysInvDtl As PhysInvDetail) As CoreResponse Implements ICoreService.PhyInvDetail_Update
        Return MyBase.Channel.PhyInvDetail_Update(AuthToken, ThePhysInvDtl)
    End Function
    Public Function PhyInvDetail_Delete(AuthToken As String, ThePhysInvDtl As PhysInvDetail) As CoreResponse Implements ICoreService.PhyInvDetail_Delete
        Return MyBase.Channel.PhyInvDetail_Delete(AuthToken, ThePhysInvDtl)
    End Function
    Public Function PhysInvDetail_GetByInventoryId(AuthToken As String, InventoryId As String) As PhysInvDetailListResponse Implements ICoreService.PhysInvDetail_GetByInventoryId
        Return MyBase.Channel.PhysInvDetail_GetByInventoryId(AuthToken, InventoryId)
    End Function
    Public Function PhysInvDetail_GetByIdx(AuthToken As String, Idx As Integer) As PhysInvDetail Implements ICoreService.PhysInvDetail_GetByIdx
        Return MyBase.Channel.PhysInvDetail_GetByIdx(AuthToken, Idx)
    End Function
    ''' <summary>
    ''' Returns Physical_Inv, a type separate from PhysInvMaster and PhysInvDetail.
    ''' </summary>
    Public Function PhysicalInv_GetByInventoryId(AuthToken As String, InventoryId As String) As Physical_Inv Implements ICoreService.PhysicalInv_GetByInventoryId
        Return MyBase.Channel.PhysicalInv_GetByInventoryId(AuthToken, InventoryId)
    End Function

    ''' <summary>
    ''' TableMaster reads, whether for one record or all, come back as CoreTableMasterResponse.
    ''' </summary>
    Public Function TableMaster_Insert(AuthToken As String, pTableMaster As TableMaster) As CoreResponse Implements ICoreService.TableMaster_Insert
        Return MyBase.Channel.TableMaster_Insert(AuthToken, pTableMaster)
    End Function
    Public Function TableMaster_Update(AuthToken As String, pTableMaster As TableMaster) As CoreResponse Implements ICoreService.TableMaster_Update
        Return MyBase.Channel.TableMaster_Update(AuthToken, pTableMaster)
    End Function
    Public Function TableMaster_GetByRecordId(AuthToken As String, RecordId As Integer) As CoreTableMasterResponse Implements ICoreService.TableMaster_GetByRecordId
        Return MyBase.Channel.TableMaster_GetByRecordId(AuthToken, RecordId)
    End Function
    Public Function TableMaster_GetByTableName(AuthToken As String, TableName As String) As CoreTableMasterResponse Implements ICoreService.TableMaster_GetByTableName
        Return MyBase.Channel.TableMaster_GetByTableName(AuthToken, TableName)
    End Function
    Public Function TableMaster_GetAll(AuthToken As String) As CoreTableMasterResponse Implements ICoreService.TableMaster_GetAll
        Return MyBase.Channel.TableMaster_GetAll(AuthToken)
    End Function

    ''' <summary>
    ''' Answers with asset records for a job number and assembly suffix.
    ''' </summary>
    Public Function Ship_LoadItem(AuthToken As String, JobNbr As String, AssblySfx As String) As AssetMstrListResponse Implements ICoreService.Ship_LoadItem
        Return MyBase.Channel.Ship_LoadItem(AuthToken, JobNbr, AssblySfx)
    End Function

    ''' <summary>
    ''' Trace: GetSpheraChemAreas(token, 12) passes a lambda to Sphera. On a pool thread a new
    ''' factory opens a channel, the synchronous GetSpheraChemAreas(token, 12) runs, and its result
    ''' completes the returned Task.
    ''' </summary>
    Public Function GetSpheraMaterial(AuthToken As String, Facility As Integer, SpheraId As Integer) As Task(Of SpheraChemical) Implements ICoreService.GetSpheraMaterial
        Return Sphera(Function(c) c.GetSpheraMaterial(AuthToken, Facility, SpheraId))
    End Function
    Public Function GetSpheraFacilities(AuthToken As String) As Task(Of SpheraFacilityListResponse) Implements ICoreService.GetSpheraFacilities
        Return Sphera(Function(c) c.GetSpheraFacilities(AuthToken))
    End Function
    Public Function GetSpheraChemAreas(AuthToken As String, Facility As Integer) As Task(Of SpheraChemAreaListResponse) Implements ICoreService.GetSpheraChemAreas
        Return Sphera(Function(c) c.GetSpheraChemAreas(AuthToken, Facility))
    End Function
    Public Function GetSpheraUsers(AuthToken As String) As Task(Of SpheraUserListResponse) Implements ICoreService.GetSpheraUsers
        Return Sphera(Function(c) c.GetSpheraUsers(AuthToken))
    End Function

    ''' <summary>
    ''' Mono's WCF client never completes a Task-returning operation (the reply arrives, the task
    ''' stays waiting), so the four Sphera calls go out through ICoreServiceSphera, the same
    ''' operations in their synchronous form, on a channel of this client's binding and address.
    ''' </summary>
    Private Function Sphera(Of T)(ByVal Op As Func(Of ICoreServiceSphera, T)) As Task(Of T)
        ' Task.Run moves the blocking call off the caller's thread and stores any exception from
        ' the factory, channel or operation in the Task. That exception therefore surfaces on
        ' await or Result rather than here.
        Return Task.Run(Function()
                            ' Endpoint is this client's own endpoint, so the Sphera channel
                            ' follows any binding or address set through the constructors, but the
                            ' callback context is not attached to it. A new factory per call means
                            ' no channel state is shared between Sphera calls or with the base
                            ' Channel. Using closes the factory after Op returns, so the channel
                            ' must not escape Op.
                            Using f As New ChannelFactory(Of ICoreServiceSphera)(Endpoint.Binding, Endpoint.Address)
                                Return Op(f.CreateChannel())
                            End Using
                        End Function)
    End Function


End Class

''' <summary>
''' The Sphera operations of ICoreService as they are on the wire: same contract name, actions and
''' messages, answered synchronously. (Mono's service side does not write a Task's result either;
''' the stand-in service in stubs/CoreStandIn answers them with the plain result instead.)
''' </summary>
<ServiceContract(Name:="ICoreService")>
Public Interface ICoreServiceSphera
    ''' <summary>
    ''' Request element names come from these parameter names and the operation names come from
    ''' these method names. Both must stay identical to ICoreService's, or the service will not
    ''' match the messages.
    ''' </summary>
    <OperationContract()> Function GetSpheraMaterial(ByVal AuthToken As String, ByVal Facility As Integer, ByVal SpheraId As Integer) As SpheraChemical
    <OperationContract()> Function GetSpheraFacilities(ByVal AuthToken As String) As SpheraFacilityListResponse
    <OperationContract()> Function GetSpheraChemAreas(ByVal AuthToken As String, ByVal Facility As Integer) As SpheraChemAreaListResponse
    <OperationContract()> Function GetSpheraUsers(ByVal AuthToken As String) As SpheraUserListResponse
End Interface
