' Stand-in for the central Core service: ICoreService, ICoreServiceEmbedded and ICoreUIService answered from CoreData.
Imports System.ServiceModel
Imports System.Threading
Imports System.Threading.Tasks

''' <summary>
''' One instance serves every endpoint and session. Every answer is computed from CoreData and
''' what clients sent; every station call but GetVersion and AuthenticateStation needs a token
''' from AuthenticateStation and answers NotAuthorized without one.
''' </summary>
<ServiceBehavior(InstanceContextMode:=InstanceContextMode.Single, ConcurrencyMode:=ConcurrencyMode.Multiple)>
Partial Public Class CoreService
    Implements ICoreService, ICoreServiceEmbedded, ICoreUIService

#Region " Private Items "
    Private Const NOT_AUTH As String = "Not Authorized"
    Private ReadOnly m_Data As CoreData
    ''' <summary>
    ''' Callback channels of stations authenticated through ICoreService, by token.
    ''' </summary>
    Private ReadOnly m_Monitors As New Dictionary(Of String, ICoreServiceEvents)
    ''' <summary>
    ''' Callback channels of ICoreUIService subscribers.
    ''' </summary>
    Private ReadOnly m_Subscribers As New List(Of ICoreUIServiceEvents)
#End Region

    ''' <summary>
    ''' The host serving this instance; GetServiceStatuses reports its endpoints' state.
    ''' </summary>
    Public Property Host As ServiceHost

    Public Sub New(ByVal Data As CoreData)
        m_Data = Data
    End Sub

#Region " Station "
    Public Function GetVersion() As String Implements ICoreService.GetVersion, ICoreServiceEmbedded.GetVersion, ICoreUIService.GetVersion
        Return GetType(CoreService).Assembly.GetName.Version.ToString
    End Function

    ''' <summary>
    ''' A registered AppID gets a new token; over ICoreService its callback channel is kept for
    ''' Visibility_Monitor.
    ''' </summary>
    Public Function AuthenticateStation(ActivationKey As String) As CoreAuthResponse Implements ICoreService.AuthenticateStation, ICoreServiceEmbedded.AuthenticateStation
        Dim rsp As CoreAuthResponse
        Dim stn As CoreData.Station

        SyncLock m_Data.SyncRoot
            stn = m_Data.Stations.FirstOrDefault(Function(s) s.AppID = ActivationKey)
            If stn Is Nothing Then Return New CoreAuthResponse(ErrorCode.InvalidActivationKey, "Invalid Activation Key")
            Dim token As String = Guid.NewGuid.ToString("N")
            m_Data.Tokens(token) = stn
            rsp = New CoreAuthResponse(token, stn.StationType, stn.Name, m_Data.Antennas.Where(Function(a) a.StationName = stn.Name).ToList)
            If OperationContext.Current.EndpointDispatcher.ContractName = NameOf(ICoreService) Then
                m_Monitors(token) = OperationContext.Current.GetCallbackChannel(Of ICoreServiceEvents)()
            End If
        End SyncLock

        NotifyStation(StationEventType.ConnectionStatusChanged, stn)
        Return rsp
    End Function

    Public Sub StationLogOff(AuthToken As String) Implements ICoreService.StationLogOff, ICoreServiceEmbedded.StationLogOff
        Dim stn As CoreData.Station

        SyncLock m_Data.SyncRoot
            stn = m_Data.FindStationByToken(AuthToken)
            If stn Is Nothing Then Return
            m_Data.Tokens.Remove(AuthToken)
            m_Monitors.Remove(AuthToken)
        End SyncLock

        NotifyStation(StationEventType.ConnectionStatusChanged, stn)
    End Sub

    Public Function SetStationStatus(AuthToken As String, Status As StationStatus) As CoreResponse Implements ICoreService.SetStationStatus, ICoreServiceEmbedded.SetStationStatus
        Dim stn As CoreData.Station

        SyncLock m_Data.SyncRoot
            stn = m_Data.FindStationByToken(AuthToken)
            If stn Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            stn.Status = Status
        End SyncLock

        NotifyStation(StationEventType.StatusChanged, stn)
        Return New CoreResponse
    End Function
#End Region

#Region " Antennas "
    Public Function GetAntennaMaster(AuthToken As String, AntennaId As Integer) As AntennaMaster Implements ICoreService.GetAntennaMaster, ICoreServiceEmbedded.GetAntennaMaster
        SyncLock m_Data.SyncRoot
            Dim stn As CoreData.Station = m_Data.FindStationByToken(AuthToken)
            If stn Is Nothing Then Return New AntennaMaster(ErrorCode.NotAuthorized, NOT_AUTH)
            Return If(FindAntenna(stn.Name, AntennaId), New AntennaMaster(ErrorCode.NotFound, "Antenna not found"))
        End SyncLock
    End Function

    Public Function AntennaMaster_Upsert(AuthToken As String, StationName As String, AntennaMstr As AntennaMaster) As CoreResponse Implements ICoreService.AntennaMaster_Upsert, ICoreServiceEmbedded.AntennaMaster_Upsert
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            AntennaMstr.StationName = StationName
            Dim old As AntennaMaster = FindAntenna(StationName, AntennaMstr.AntennaID)
            If old IsNot Nothing Then m_Data.Antennas.Remove(old)
            StoreAntenna(AntennaMstr, If(old Is Nothing, CInt(m_Data.NextId), old.RecId))
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function GetAntennaMasterList(StationName As String) As List(Of AntennaMaster) Implements ICoreUIService.GetAntennaMasterList
        SyncLock m_Data.SyncRoot
            Return m_Data.Antennas.Where(Function(a) a.StationName = StationName).ToList
        End SyncLock
    End Function

    Public Function InsertAntennaMaster(AntMaster As AntennaMaster) As Boolean Implements ICoreUIService.InsertAntennaMaster
        SyncLock m_Data.SyncRoot
            If FindAntenna(AntMaster.StationName, AntMaster.AntennaID) IsNot Nothing Then Return False
            StoreAntenna(AntMaster, CInt(m_Data.NextId))
        End SyncLock
        Return True
    End Function

    Public Function UpdateAntennaMaster(AntMaster As AntennaMaster) As Boolean Implements ICoreUIService.UpdateAntennaMaster
        SyncLock m_Data.SyncRoot
            Dim old As AntennaMaster = FindAntenna(AntMaster.StationName, AntMaster.AntennaID)
            If old Is Nothing Then Return False
            m_Data.Antennas.Remove(old)
            StoreAntenna(AntMaster, old.RecId)
        End SyncLock
        Return True
    End Function

    Public Function DeleteAntennaMaster(StationName As String, AntID As Integer) As Boolean Implements ICoreUIService.DeleteAntennaMaster
        SyncLock m_Data.SyncRoot
            Return m_Data.Antennas.Remove(FindAntenna(StationName, AntID))
        End SyncLock
    End Function

    Private Function FindAntenna(ByVal StationName As String, ByVal AntennaId As Integer) As AntennaMaster
        Return m_Data.Antennas.FirstOrDefault(Function(a) a.StationName = StationName AndAlso a.AntennaID = AntennaId)
    End Function

    Private Sub StoreAntenna(ByVal Ant As AntennaMaster, ByVal RecId As Integer)
        Ant.RecId = RecId
        Ant.TimeStamp = Date.Now
        m_Data.Antennas.Add(Ant)
    End Sub
#End Region

#Region " Observations "
    ''' <summary>
    ''' Stores the observation, applies it to the asset of its EPC and sends it to every station
    ''' connected through ICoreService.
    ''' </summary>
    Public Function LogObservation(AuthToken As String, Obs As Observation) As CoreResponse Implements ICoreService.LogObservation, ICoreServiceEmbedded.LogObservation
        Dim rec As Observation
        Dim monitors As List(Of KeyValuePair(Of String, ICoreServiceEvents))

        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            rec = Obs.Clone
            rec.RecordId = m_Data.NextId
            m_Data.Observations.Add(rec)
            ApplyObservation(rec)
            monitors = m_Monitors.ToList
        End SyncLock

        For Each m As KeyValuePair(Of String, ICoreServiceEvents) In monitors
            ThreadPool.QueueUserWorkItem(Sub() SendVisibility(m.Key, m.Value, rec))
        Next
        Return New CoreResponse
    End Function

    ''' <summary>
    ''' A tag print creates or updates the asset, an item move sets its facility and area, an item
    ''' delete leaves it Consumed with quantity 0 and a tag delete retires it; any observation
    ''' updates where and when the asset was last seen.
    ''' </summary>
    Private Sub ApplyObservation(ByVal Obs As Observation)
        Dim asset As AssetMaster = m_Data.FindAsset(Obs.EPCData)

        If Obs.ObsType = Observation.ObservationType.TagPrint Then
            If asset Is Nothing Then
                asset = New AssetMaster With {.RecordId = m_Data.NextId, .RFIDEPC = Obs.EPCData, .CreateDate = Obs.ObservationTime}
                m_Data.Assets.Add(asset)
            End If
            Dim chem As SpheraChemical = m_Data.FindChemical(Obs.Facility, Obs.SpheraID)
            With asset
                .RFIDTID = Obs.SerializedTID
                .TagFilterValue = Obs.TagFilterValue
                .TagType = Obs.TagType.ToString
                .Facility = CUInt(Obs.Facility)
                .ChemArea = CUInt(Obs.ChemArea)
                .SpheraID = Obs.SpheraID
                .CASNumber = Obs.CASNumber
                .Name = Obs.Name
                .SelrozoImport = Obs.SelrozoImport
                .MFRId = Obs.MfrId
                .MFRName = Obs.MfrName
                If chem IsNot Nothing AndAlso chem.ProductCode IsNot Nothing Then .ProductCode = chem.ProductCode.FirstOrDefault
                .Status = Obs.Status
                .Quantity = Obs.Quantity
                .UOM = Obs.UOM
                .ConsumedDate = Obs.ConsumeDate
                .ApprovedUse = Obs.ApprovedUse
                .Requestor = Obs.UserId
                .Remarks = Obs.Notes
            End With
            EmptyUnsetText(asset)
        End If
        If asset Is Nothing Then Return

        Select Case Obs.ObsType
            Case Observation.ObservationType.ItemMove
                asset.Facility = CUInt(Obs.Facility)
                asset.ChemArea = CUInt(Obs.ChemArea)
            Case Observation.ObservationType.ItemDelete, Observation.ObservationType.TagDelete
                asset.Status = If(Obs.ObsType = Observation.ObservationType.ItemDelete, "Consumed", "Retired")
                asset.Quantity = 0
                asset.ConsumedDate = Obs.ConsumeDate
        End Select
        asset.LastSeen = Obs.ObservationTime
        asset.LastSeenStation = Obs.StationName
        asset.TimeStamp = Date.Now
    End Sub

    ''' <summary>
    ''' A station whose callback channel fails is no longer sent to.
    ''' </summary>
    Private Sub SendVisibility(ByVal Token As String, ByVal Monitor As ICoreServiceEvents, ByVal Obs As Observation)
        Try
            Monitor.Visibility_Monitor(Obs)
        Catch ex As Exception
            SyncLock m_Data.SyncRoot
                m_Monitors.Remove(Token)
            End SyncLock
        End Try
    End Sub

    Public Function GetObservationByTagEPC(AuthToken As String, TagEPC As String) As ObservationLogListResponse Implements ICoreService.GetObservationByTagEPC
        Return ObservationList(AuthToken, Function(o) String.Equals(o.EPCData, TagEPC, StringComparison.OrdinalIgnoreCase))
    End Function

    ''' <summary>
    ''' Facility and ChemArea 0 match every value; otherwise an observation matches on either its
    ''' own or its From facility and area, so a move shows on both sides.
    ''' </summary>
    Public Function ObservationLog_GetByDateRange(AuthToken As String, StartDte As Date, EndDte As Date, Facility As Integer, ChemArea As Integer) As ObservationLogListResponse Implements ICoreService.ObservationLog_GetByDateRange
        Return ObservationList(AuthToken, Function(o) o.ObservationTime >= StartDte AndAlso o.ObservationTime <= EndDte AndAlso
                                   (Facility = 0 OrElse o.Facility = Facility OrElse o.FromFacility = Facility) AndAlso
                                   (ChemArea = 0 OrElse o.ChemArea = ChemArea OrElse o.FromChemArea = ChemArea))
    End Function

    Private Function ObservationList(ByVal AuthToken As String, ByVal Match As Func(Of Observation, Boolean)) As ObservationLogListResponse
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New ObservationLogListResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim rsp As New ObservationLogListResponse With {.ObservationList = m_Data.Observations.Where(Match).ToList}
            rsp.ListCnt = rsp.ObservationList.Count
            Return rsp
        End SyncLock
    End Function
#End Region

#Region " Assets "
    ''' <summary>
    ''' Inserts an asset with a new EPC; for a known EPC only the fields sent are changed: text left
    ''' Nothing, dates left at MinValue and ids left at 0 keep the stored value.
    ''' </summary>
    Public Function AssetMstr_UpSert(AuthToken As String, AssetMstr As AssetMaster) As CoreResponse Implements ICoreService.AssetMstr_UpSert, ICoreServiceEmbedded.AssetMstr_UpSert
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim asset As AssetMaster = m_Data.FindAsset(AssetMstr.RFIDEPC)
            If asset Is Nothing Then
                AssetMstr.RecordId = m_Data.NextId
                If AssetMstr.CreateDate = Date.MinValue Then AssetMstr.CreateDate = Date.Now
                AssetMstr.TimeStamp = Date.Now
                m_Data.Assets.Add(EmptyUnsetText(AssetMstr))
                Return New CoreResponse
            End If
            For Each fld As Reflection.FieldInfo In GetType(AssetMaster).GetFields
                If fld.DeclaringType IsNot GetType(AssetMaster) OrElse fld.Name = NameOf(AssetMaster.RecordId) Then Continue For
                Dim value As Object = fld.GetValue(AssetMstr)
                If value Is Nothing OrElse (TypeOf value Is Date AndAlso CDate(value) = Date.MinValue) OrElse
                   (fld.Name <> NameOf(AssetMaster.Quantity) AndAlso Not TypeOf value Is Boolean AndAlso IsNumeric(value) AndAlso CDec(value) = 0) Then Continue For
                fld.SetValue(asset, value)
            Next
            asset.TimeStamp = Date.Now
        End SyncLock
        Return New CoreResponse
    End Function

    ''' <summary>
    ''' Text left unset is stored empty, as in the Core's database, whose text columns (vendor,
    ''' requestor, ...) the Lab Monitor's dataset reads as not null.
    ''' </summary>
    Private Shared Function EmptyUnsetText(ByVal Asset As AssetMaster) As AssetMaster
        For Each fld As Reflection.FieldInfo In GetType(AssetMaster).GetFields
            If fld.FieldType Is GetType(String) AndAlso fld.GetValue(Asset) Is Nothing Then fld.SetValue(Asset, String.Empty)
        Next
        Return Asset
    End Function

    Public Function AssetMstr_Delete(AuthToken As String, AssetMstr As AssetMaster) As CoreResponse Implements ICoreService.AssetMstr_Delete, ICoreServiceEmbedded.AssetMstr_Delete
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            If Not m_Data.Assets.Remove(m_Data.FindAsset(AssetMstr.RFIDEPC)) Then Return New CoreResponse(ErrorCode.ItemDoesNotExist, "Asset does not exist")
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function AssetMstr_GetByRFIDEPC(AuthToken As String, RFIDEPC As String) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetByRFIDEPC, ICoreServiceEmbedded.AssetMstr_GetByRFIDEPC
        Return AssetList(AuthToken, Function(a) String.Equals(a.RFIDEPC, RFIDEPC, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function AssetMstr_GetBySpheraID(AuthToken As String, SpheraId As Integer) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetBySpheraID, ICoreServiceEmbedded.AssetMstr_GetBySpheraID
        Return AssetList(AuthToken, Function(a) a.SpheraID = SpheraId)
    End Function

    Public Function AssetMstr_GetByCASNumber(AuthToken As String, CASNumber As String) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetByCASNumber, ICoreServiceEmbedded.AssetMstr_GetByCASNumber
        Return AssetList(AuthToken, Function(a) a.CASNumber = CASNumber)
    End Function

    ''' <summary>
    ''' Matches the asset's own product code or any code its facility lists for its Sphera id.
    ''' </summary>
    Public Function AssetMstr_GetByProductCode(AuthToken As String, ProductCode As String) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetByProductCode, ICoreServiceEmbedded.AssetMstr_GetByProductCode
        Return AssetList(AuthToken, Function(a)
                                        Dim chem As SpheraChemical = m_Data.FindChemical(CInt(a.Facility), a.SpheraID)
                                        Return a.ProductCode = ProductCode OrElse (chem IsNot Nothing AndAlso chem.ProductCode.Contains(ProductCode))
                                    End Function)
    End Function

    ''' <summary>
    ''' Facility or ChemArea 0 matches every value.
    ''' </summary>
    Public Function AssetMaster_GetByFacilityChemArea(AuthToken As String, Facility As Integer, ChemArea As Integer) As AssetMstrListResponse Implements ICoreService.AssetMaster_GetByFacilityChemArea
        Return AssetList(AuthToken, Function(a) (Facility = 0 OrElse a.Facility = Facility) AndAlso (ChemArea = 0 OrElse a.ChemArea = ChemArea))
    End Function

    Public Function AssetMstr_GetAll(AuthToken As String) As AssetMstrListResponse Implements ICoreService.AssetMstr_GetAll
        Return AssetList(AuthToken, Function(a) True)
    End Function

    ''' <summary>
    ''' No shipping loads are kept here, so every load is one that does not exist.
    ''' </summary>
    Public Function Ship_LoadItem(AuthToken As String, JobNbr As String, AssblySfx As String) As AssetMstrListResponse Implements ICoreService.Ship_LoadItem, ICoreServiceEmbedded.Ship_LoadItem
        Dim rsp As AssetMstrListResponse = AssetList(AuthToken, Function(a) False)
        If Not rsp.IsError Then rsp.SetError(ErrorCode.LoadDoesNotExist, "Load does not exist: " & JobNbr & AssblySfx)
        Return rsp
    End Function

    Private Function AssetList(ByVal AuthToken As String, ByVal Match As Func(Of AssetMaster, Boolean)) As AssetMstrListResponse
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New AssetMstrListResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim rsp As New AssetMstrListResponse With {.AssetList = m_Data.Assets.Where(Match).ToList}
            rsp.ListCnt = rsp.AssetList.Count
            Return rsp
        End SyncLock
    End Function
#End Region

#Region " Table Master "
    Public Function TableMaster_Insert(AuthToken As String, pTableMaster As TableMaster) As CoreResponse Implements ICoreService.TableMaster_Insert
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            If m_Data.TableMasters.Any(Function(t) t.TableName = pTableMaster.TableName AndAlso t.TableEntry = pTableMaster.TableEntry) Then
                Return New CoreResponse(ErrorCode.RecordExists, "Table entry exists")
            End If
            pTableMaster.RecordId = CInt(m_Data.NextId)
            pTableMaster.TimeStamp = Date.Now
            m_Data.TableMasters.Add(pTableMaster)
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function TableMaster_Update(AuthToken As String, pTableMaster As TableMaster) As CoreResponse Implements ICoreService.TableMaster_Update
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim i As Integer = m_Data.TableMasters.FindIndex(Function(t) t.RecordId = pTableMaster.RecordId)
            If i < 0 Then Return New CoreResponse(ErrorCode.ItemDoesNotExist, "Table entry does not exist")
            pTableMaster.TimeStamp = Date.Now
            m_Data.TableMasters(i) = pTableMaster
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function TableMaster_GetByRecordId(AuthToken As String, RecordId As Integer) As CoreTableMasterResponse Implements ICoreService.TableMaster_GetByRecordId
        Return TableMasterList(AuthToken, Function(t) t.RecordId = RecordId)
    End Function

    Public Function TableMaster_GetByTableName(AuthToken As String, TableName As String) As CoreTableMasterResponse Implements ICoreService.TableMaster_GetByTableName
        Return TableMasterList(AuthToken, Function(t) t.TableName = TableName)
    End Function

    Public Function TableMaster_GetAll(AuthToken As String) As CoreTableMasterResponse Implements ICoreService.TableMaster_GetAll
        Return TableMasterList(AuthToken, Function(t) True)
    End Function

    ''' <summary>
    ''' NotFound when nothing matches.
    ''' </summary>
    Private Function TableMasterList(ByVal AuthToken As String, ByVal Match As Func(Of TableMaster, Boolean)) As CoreTableMasterResponse
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreTableMasterResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim rsp As New CoreTableMasterResponse With {.TableMasterList = m_Data.TableMasters.Where(Match).ToList}
            rsp.ListCnt = rsp.TableMasterList.Count
            If rsp.ListCnt = 0 Then rsp.SetError(ErrorCode.NotFound, "No table entries found")
            Return rsp
        End SyncLock
    End Function
#End Region

#Region " Physical Inventory "
    Public Function PhyInvMaster_Insert(AuthToken As String, ThePhysInvMstr As PhysInvMaster) As CoreResponse Implements ICoreService.PhyInvMaster_Insert
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            If FindPhysInvMaster(ThePhysInvMstr.InventoryId) >= 0 Then Return New CoreResponse(ErrorCode.RecordExists, "Inventory exists")
            m_Data.PhysInvMasters.Add(ThePhysInvMstr)
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function PhyInvMaster_Update(AuthToken As String, ThePhysInvMstr As PhysInvMaster) As CoreResponse Implements ICoreService.PhyInvMaster_Update
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim i As Integer = FindPhysInvMaster(ThePhysInvMstr.InventoryId)
            If i < 0 Then Return New CoreResponse(ErrorCode.ItemDoesNotExist, "Inventory does not exist")
            m_Data.PhysInvMasters(i) = ThePhysInvMstr
        End SyncLock
        Return New CoreResponse
    End Function

    ''' <summary>
    ''' Deleting an inventory deletes its detail lines with it.
    ''' </summary>
    Public Function PhyInvMaster_Delete(AuthToken As String, ThePhysInvMstr As PhysInvMaster) As CoreResponse Implements ICoreService.PhyInvMaster_Delete
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim i As Integer = FindPhysInvMaster(ThePhysInvMstr.InventoryId)
            If i < 0 Then Return New CoreResponse(ErrorCode.ItemDoesNotExist, "Inventory does not exist")
            m_Data.PhysInvMasters.RemoveAt(i)
            m_Data.PhysInvDetails.RemoveAll(Function(d) d.InventoryId = ThePhysInvMstr.InventoryId)
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function PhyInvMaster_GetByInventoryId(AuthToken As String, _InventoryId As String) As PhysInvMaster Implements ICoreService.PhyInvMaster_GetByInventoryId
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New PhysInvMaster(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim i As Integer = FindPhysInvMaster(_InventoryId)
            Return If(i < 0, New PhysInvMaster(ErrorCode.NotFound, "Inventory not found"), m_Data.PhysInvMasters(i))
        End SyncLock
    End Function

    Public Function PhyInvMaster_GetAll(AuthToken As String) As PhysInvMasterListResponse Implements ICoreService.PhyInvMaster_GetAll
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New PhysInvMasterListResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Return New PhysInvMasterListResponse With {.PhysInvMstrList = m_Data.PhysInvMasters.ToList, .ListCnt = m_Data.PhysInvMasters.Count}
        End SyncLock
    End Function

    ''' <summary>
    ''' A line needs its inventory's master; the service gives it its Idx.
    ''' </summary>
    Public Function PhyInvDetail_Insert(AuthToken As String, ThePhysInvDtl As PhysInvDetail) As CoreResponse Implements ICoreService.PhyInvDetail_Insert
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            If FindPhysInvMaster(ThePhysInvDtl.InventoryId) < 0 Then Return New CoreResponse(ErrorCode.ItemDoesNotExist, "Inventory does not exist")
            ThePhysInvDtl.Idx = m_Data.NextId
            m_Data.PhysInvDetails.Add(ThePhysInvDtl)
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function PhyInvDetail_Update(AuthToken As String, ThePhysInvDtl As PhysInvDetail) As CoreResponse Implements ICoreService.PhyInvDetail_Update
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim i As Integer = m_Data.PhysInvDetails.FindIndex(Function(d) d.Idx = ThePhysInvDtl.Idx)
            If i < 0 Then Return New CoreResponse(ErrorCode.ItemDoesNotExist, "Inventory line does not exist")
            m_Data.PhysInvDetails(i) = ThePhysInvDtl
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function PhyInvDetail_Delete(AuthToken As String, ThePhysInvDtl As PhysInvDetail) As CoreResponse Implements ICoreService.PhyInvDetail_Delete
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New CoreResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            If m_Data.PhysInvDetails.RemoveAll(Function(d) d.Idx = ThePhysInvDtl.Idx) = 0 Then Return New CoreResponse(ErrorCode.ItemDoesNotExist, "Inventory line does not exist")
        End SyncLock
        Return New CoreResponse
    End Function

    Public Function PhysInvDetail_GetByInventoryId(AuthToken As String, _InventoryId As String) As PhysInvDetailListResponse Implements ICoreService.PhysInvDetail_GetByInventoryId
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New PhysInvDetailListResponse(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim rsp As New PhysInvDetailListResponse With {.PhysInvDetailList = m_Data.PhysInvDetails.Where(Function(d) d.InventoryId = _InventoryId).ToList}
            rsp.ListCnt = rsp.PhysInvDetailList.Count
            Return rsp
        End SyncLock
    End Function

    Public Function PhysInvDetail_GetByIdx(AuthToken As String, _Idx As Integer) As PhysInvDetail Implements ICoreService.PhysInvDetail_GetByIdx
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New PhysInvDetail(ErrorCode.NotAuthorized, NOT_AUTH)
            Return If(m_Data.PhysInvDetails.FirstOrDefault(Function(d) d.Idx = _Idx), New PhysInvDetail(ErrorCode.NotFound, "Inventory line not found"))
        End SyncLock
    End Function

    Public Function PhysicalInv_GetByInventoryId(AuthToken As String, InventoryId As String) As Physical_Inv Implements ICoreService.PhysicalInv_GetByInventoryId
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return New Physical_Inv(ErrorCode.NotAuthorized, NOT_AUTH)
            Dim i As Integer = FindPhysInvMaster(InventoryId)
            If i < 0 Then Return New Physical_Inv(ErrorCode.NotFound, "Inventory not found")
            Return New Physical_Inv With {.PhysInvMstr = m_Data.PhysInvMasters(i), .PhysInvDtl = m_Data.PhysInvDetails.Where(Function(d) d.InventoryId = InventoryId).ToList}
        End SyncLock
    End Function

    Private Function FindPhysInvMaster(ByVal InventoryId As String) As Integer
        Return m_Data.PhysInvMasters.FindIndex(Function(m) m.InventoryId = InventoryId)
    End Function
#End Region

#Region " Sphera "
    Public Function GetSpheraMaterial(AuthToken As String, Facility As Integer, SpheraId As Integer) As Task(Of SpheraChemical) Implements ICoreService.GetSpheraMaterial
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return Task.FromResult(New SpheraChemical(ErrorCode.NotAuthorized, NOT_AUTH))
            Return Task.FromResult(If(m_Data.FindChemical(Facility, SpheraId), New SpheraChemical(ErrorCode.NotFound, "Material not found")))
        End SyncLock
    End Function

    Public Function GetSpheraFacilities(AuthToken As String) As Task(Of SpheraFacilityListResponse) Implements ICoreService.GetSpheraFacilities
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return Task.FromResult(New SpheraFacilityListResponse(ErrorCode.NotAuthorized, NOT_AUTH))
            Return Task.FromResult(New SpheraFacilityListResponse With {.FacilityList = m_Data.Facilities.ToList, .ListCnt = m_Data.Facilities.Count})
        End SyncLock
    End Function

    Public Function GetSpheraChemAreas(AuthToken As String, Facility As Integer) As Task(Of SpheraChemAreaListResponse) Implements ICoreService.GetSpheraChemAreas
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return Task.FromResult(New SpheraChemAreaListResponse(ErrorCode.NotAuthorized, NOT_AUTH))
            Dim areas As List(Of SpheraChemArea) = Nothing
            If Not m_Data.ChemAreas.TryGetValue(Facility, areas) Then areas = New List(Of SpheraChemArea)
            Return Task.FromResult(New SpheraChemAreaListResponse With {.ChemAreaList = areas.ToList, .ListCnt = areas.Count})
        End SyncLock
    End Function

    Public Function GetSpheraUsers(AuthToken As String) As Task(Of SpheraUserListResponse) Implements ICoreService.GetSpheraUsers
        SyncLock m_Data.SyncRoot
            If m_Data.FindStationByToken(AuthToken) Is Nothing Then Return Task.FromResult(New SpheraUserListResponse(ErrorCode.NotAuthorized, NOT_AUTH))
            Return Task.FromResult(New SpheraUserListResponse With {.UserList = m_Data.Users.ToList, .ListCnt = m_Data.Users.Count})
        End SyncLock
    End Function
#End Region

End Class
