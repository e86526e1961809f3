' Declares the WCF contracts a station client talks to, plus an ErrorCode enum of outcome codes.
' ICoreService is duplex, so while the client calls it the service can push observations back
' through ICoreServiceEvents. AuthenticateStation exchanges an activation key for a
' CoreAuthResponse. Every other operation except GetVersion takes an AuthToken string, so
' authentication comes first, and StationLogOff also takes that token. ICoreServiceEmbedded
' repeats a subset of the same operations without a callback contract.
Imports System
Imports System.ServiceModel
Imports System.Threading.Tasks

''' <summary>
''' Members have no explicit values, so they are numbered by position: Success is 0, NotAuthorized
''' 1, and so on up to BaseNotAuthorized at 15. Adding a member anywhere but the end renumbers every
''' member after it, while Unknown stays pinned at 255. XmlType fixes the XML type name as
''' ErrorCode.
''' </summary>
<Serializable()> <System.Xml.Serialization.XmlType(TypeName:="ErrorCode")> _
Public Enum ErrorCode As Integer
    Success
    NotAuthorized
    InvalidActivationKey
    InvalidStationNumber
    DatabaseError
    NotFound
    ItemDoesNotExist
    RecordExists
    LoadAlreadyOpened
    MultipleLocationsRecords
    LoadAlreadyCompleted
    LoadDoesNotExist
    SerialNumberNotInShipment
    ServerFault
    NoResponse
    BaseNotAuthorized
    Unknown = 255
End Enum

''' <summary>
''' CallbackContract makes this a duplex contract, so a client must host an ICoreServiceEvents
''' implementation and connect over a binding that supports callbacks.
''' </summary>
<ServiceContract(CallbackContract:=GetType(ICoreServiceEvents))> _
Public Interface ICoreService
    'Returns the version number of assembly
    <OperationContract()> _
    Function GetVersion() As String

    ' Authenticate application (station)
    <OperationContract()> _
    Function AuthenticateStation(ByVal ActivationKey As String) As CoreAuthResponse

    'Use the Authenticate Token to Log a Station off
    <OperationContract()> _
    Sub StationLogOff(ByVal AuthToken As String)

    'Use the Authenticate Token to Set the Station Status
    <OperationContract()> _
    Function SetStationStatus(ByVal AuthToken As String, ByVal Status As StationStatus) As CoreResponse

    ' AntennaMaster
    <OperationContract()> _
    Function GetAntennaMaster(ByVal Authtoken As String, ByVal AntennaId As Integer) As AntennaMaster

    <OperationContract()> _
    Function AntennaMaster_Upsert(ByVal AuthToken As String, ByVal StationName As String, ByVal AntennaMstr As AntennaMaster) As CoreResponse

    'Observation Log

    <OperationContract()> _
    Function LogObservation(ByVal AuthToken As String, ByVal Obs As Observation) As CoreResponse

    ''' <summary>
    ''' The lookup by tag EPC and the lookup by date range return the same
    ''' ObservationLogListResponse wrapper, so callers read both results the same way.
    ''' </summary>
    <OperationContract()> _
    Function GetObservationByTagEPC(ByVal AuthToken As String, ByVal TagEPC As String) As ObservationLogListResponse

    ''' <summary>
    ''' StartDte and EndDte set the date window, and the integer Facility and ChemArea values narrow
    ''' it further. AssetMaster_GetByFacilityChemArea uses the same pair of values.
    ''' </summary>
    <OperationContract()> _
    Function ObservationLog_GetByDateRange(ByVal AuthToken As String, ByVal StartDte As DateTime, ByVal EndDte As DateTime, ByVal Facility As Integer, ByVal ChemArea As Integer) As ObservationLogListResponse

    'AssetMstr
    <OperationContract()> _
    Function AssetMstr_UpSert(ByVal AuthToken As String, ByVal AssetMstr As AssetMaster) As CoreResponse

    ''' <summary>
    ''' Delete receives the whole AssetMaster rather than a key; which of its fields identifies the
    ''' row is left to the implementation.
    ''' </summary>
    <OperationContract()> _
    Function AssetMstr_Delete(ByVal AuthToken As String, ByVal AssetMstr As AssetMaster) As CoreResponse

    <OperationContract()> _
    Function AssetMstr_GetByRFIDEPC(ByVal AuthToken As String, ByVal RFIDEPC As String) As AssetMstrListResponse

    <OperationContract()> _
    Function AssetMstr_GetBySpheraID(ByVal AuthToken As String, ByVal SpheraId As Integer) As AssetMstrListResponse

    <OperationContract()> _
    Function AssetMstr_GetByCASNumber(ByVal AuthToken As String, ByVal CASNumber As String) As AssetMstrListResponse

    <OperationContract()> _
    Function AssetMaster_GetByFacilityChemArea(ByVal AuthToken As String, ByVal Facility As Integer, ByVal ChemArea As Integer) As AssetMstrListResponse

    <OperationContract()> _
    Function AssetMstr_GetByProductCode(ByVal AuthToken As String, ByVal ProductCode As String) As AssetMstrListResponse

    <OperationContract()> _
    Function AssetMstr_GetAll(ByVal AuthToken As String) As AssetMstrListResponse

    'TableMaster
    <OperationContract()> _
    Function TableMaster_Insert(ByVal AuthToken As String, ByVal pTableMaster As TableMaster) As CoreResponse

    ''' <summary>
    ''' TableMaster has separate Insert and Update calls rather than one upsert, so the caller must
    ''' know whether the record already exists.
    ''' </summary>
    <OperationContract()> _
    Function TableMaster_Update(ByVal AuthToken As String, ByVal pTableMaster As TableMaster) As CoreResponse

    <OperationContract()> _
    Function TableMaster_GetByRecordId(ByVal AuthToken As String, ByVal RecordId As Integer) As CoreTableMasterResponse

    <OperationContract()> _
    Function TableMaster_GetByTableName(ByVal AuthToken As String, ByVal TableName As String) As CoreTableMasterResponse

    <OperationContract()> _
    Function TableMaster_GetAll(ByVal AuthToken As String) As CoreTableMasterResponse

    'PhysInvMaster
    <OperationContract()> _
    Function PhyInvMaster_Insert(ByVal AuthToken As String, ByVal ThePhysInvMstr As PhysInvMaster) As CoreResponse

    <OperationContract()> _
    Function PhyInvMaster_Update(ByVal AuthToken As String, ByVal ThePhysInvMstr As PhysInvMaster) As CoreResponse

    <OperationContract()> _
    Function PhyInvMaster_Delete(ByVal AuthToken As String, ByVal ThePhysInvMstr As PhysInvMaster) As CoreResponse

    ''' <summary>
    ''' Unlike the GetAll call, this lookup returns the PhysInvMaster itself instead of a response
    ''' wrapper, and it takes the inventory id as a string.
    ''' </summary>
    <OperationContract()> _
    Function PhyInvMaster_GetByInventoryId(ByVal AuthToken As String, ByVal _InventoryId As String) As PhysInvMaster

    <OperationContract()> _
    Function PhyInvMaster_GetAll(ByVal AuthToken As String) As PhysInvMasterListResponse

    'PhysInvDetail
    <OperationContract()> _
    Function PhyInvDetail_Insert(ByVal AuthToken As String, ByVal ThePhysInvDtl As PhysInvDetail) As CoreResponse

    <OperationContract()> _
    Function PhyInvDetail_Update(ByVal AuthToken As String, ByVal ThePhysInvDtl As PhysInvDetail) As CoreResponse

    <OperationContract()> _
    Function PhyInvDetail_Delete(ByVal AuthToken As String, ByVal ThePhysInvDtl As PhysInvDetail) As CoreResponse

    <OperationContract()> _
    Function PhysInvDetail_GetByInventoryId(ByVal AuthToken As String, ByVal _InventoryId As String) As PhysInvDetailListResponse

    ''' <summary>
    ''' Detail rows are fetched one at a time by integer Idx, or as a list by the string inventory
    ''' id they share with the master record.
    ''' </summary>
    <OperationContract()> _
    Function PhysInvDetail_GetByIdx(ByVal AuthToken As String, ByVal _Idx As Integer) As PhysInvDetail

    'PhysicalInv
    <OperationContract()> _
    Function PhysicalInv_GetByInventoryId(ByVal AuthToken As String, ByVal InventoryId As String) As Physical_Inv

    ''' <summary>
    ''' The Sphera operations return Task(Of T). WCF treats these as task-based asynchronous
    ''' operations, so the service can await work without blocking a thread while clients still see
    ''' ordinary request-reply calls.
    ''' </summary>
    <OperationContract()>
    Function GetSpheraMaterial(ByVal AuthToken As String, ByVal Facility As Integer, ByVal SpheraId As Integer) As Task(Of SpheraChemical)

    <OperationContract()>
    Function GetSpheraFacilities(ByVal AuthToken As String) As Task(Of SpheraFacilityListResponse)

    <OperationContract()>
    Function GetSpheraChemAreas(ByVal AuthToken As String, ByVal Facility As Integer) As Task(Of SpheraChemAreaListResponse)

    <OperationContract()>
    Function GetSpheraUsers(ByVal AuthToken As String) As Task(Of SpheraUserListResponse)

    'Shipping
    <OperationContract()> _
    Function Ship_LoadItem(ByVal AuthToken As String, ByVal JobNbr As String, ByVal AssblySfx As String) As AssetMstrListResponse

End Interface

'For when the service is embedded in the UI
<ServiceContract()>
Public Interface ICoreServiceEmbedded
    'Returns the version number of assembly
    <OperationContract()> _
    Function GetVersion() As String

    ' Authenticate application (station)
    <OperationContract()> _
    Function AuthenticateStation(ByVal ActivationKey As String) As CoreAuthResponse

    'Use the Authenticate Token to Log a Station off
    <OperationContract()> _
    Sub StationLogOff(ByVal AuthToken As String)

    'Use the Authenticate Token to Set the Station Status
    <OperationContract()> _
    Function SetStationStatus(ByVal AuthToken As String, ByVal Status As StationStatus) As CoreResponse

    ' AntennaMaster
    <OperationContract()> _
    Function GetAntennaMaster(ByVal AuthToken As String, ByVal AntennaId As Integer) As AntennaMaster

    ''' <summary>
    ''' The embedded contract declares no CallbackContract, so no Visibility_Monitor pushes arrive
    ''' through it. Its operations keep the names and types of their ICoreService counterparts but
    ''' leave out the observation queries, TableMaster, physical inventory and Sphera calls.
    ''' </summary>
    <OperationContract()> _
    Function AntennaMaster_Upsert(ByVal AuthToken As String, ByVal StationName As String, ByVal AntennaMstr As AntennaMaster) As CoreResponse

    'Observation
    <OperationContract()> _
    Function LogObservation(ByVal AuthToken As String, ByVal Obs As Observation) As CoreResponse

    'AssetMstr
    <OperationContract()> _
    Function AssetMstr_GetByRFIDEPC(ByVal AuthToken As String, ByVal RFIDEPC As String) As AssetMstrListResponse

    <OperationContract()> _
    Function AssetMstr_GetBySpheraID(ByVal AuthToken As String, ByVal SpheraID As Integer) As AssetMstrListResponse

    <OperationContract()> _
    Function AssetMstr_GetByCASNumber(ByVal AuthToken As String, ByVal CASNumber As String) As AssetMstrListResponse

    <OperationContract()> _
    Function AssetMstr_GetByProductCode(ByVal AuthToken As String, ByVal ProductCode As String) As AssetMstrListResponse


    ''' <summary>
    ''' The asset write operations have the same signatures as in ICoreService, so a single class
    ''' can implement both contracts with shared methods.
    ''' </summary>
    <OperationContract()> _
    Function AssetMstr_UpSert(ByVal AuthToken As String, ByVal AssetMstr As AssetMaster) As CoreResponse

    <OperationContract()> _
    Function AssetMstr_Delete(ByVal AuthToken As String, ByVal AssetMstr As AssetMaster) As CoreResponse

    'Shipping
    <OperationContract()> _
    Function Ship_LoadItem(ByVal AuthToken As String, ByVal JobNbr As String, ByVal AssblySfx As String) As AssetMstrListResponse

End Interface
