Imports System.Collections.Concurrent

''' <summary>
''' The Core client part against the stand-in Core service, as the Lab Monitor uses it: through
''' CoreClientControl with the endpoint netTcp_CoreMain and the station's serial number.
''' </summary>
Public Class CoreClientTests

    Private Const SERIAL As String = "LM-0001"

    Shared Sub New()
        ' The control's common app-data TagStore folder is handed to TestSupport.KeepAsFound once
        ' for the whole class. The disk-store test writes to that store through the control.
        TestSupport.KeepAsFound(IO.Path.Combine(CoreClientControl.GetCommonAppDataPath(), "TagStore"))
    End Sub

    Private Shared Function StartControl(ByVal Serial As String) As CoreClientControl
        Dim ctl As New CoreClientControl("netTcp_CoreMain", Serial)
        ctl.Start()
        Return ctl
    End Function

    Private Shared Function Connected(ByVal Serial As String) As CoreClientControl
        ' StartControl only starts the control. Tests that need a live session come here, and this
        ' helper fails with "station did not connect" if IsConnected never turns true within
        ' TestSupport.WaitFor.
        Dim ctl As CoreClientControl = StartControl(Serial)
        Assert.True(TestSupport.WaitFor(Function() ctl.IsConnected), "station did not connect")
        Return ctl
    End Function

    Private Shared Function NewObs(ByVal EPC As String, ByVal ObsType As Observation.ObservationType, ByVal Facility As Integer, ByVal ChemArea As Integer, Optional ByVal Status As String = "Active") As Observation
        ' Every field is filled so the service gets a complete row; ConsumeDate is fixed at 1
        ' January 1901. Each test passes its own EPC (A01 to A05) and chem area (11 or 13), so its
        ' assertions pick out only its own observation.
        Return New Observation With {.ObservationTime = Date.Now, .EPCData = EPC, .StationName = "LabMonitor-01", .ObsType = ObsType,
                                     .TagType = 1, .Facility = Facility, .ChemArea = ChemArea, .SpheraID = 5001, .CASNumber = "67-64-1",
                                     .Name = "Acetone", .MfrId = 301, .MfrName = "Fisher Scientific", .Status = Status, .Quantity = 4,
                                     .UOM = "L", .ConsumeDate = New Date(1901, 1, 1), .ApprovedUse = "General", .FieldName = "", .FieldValue = ""}
    End Function

    <Fact>
    Public Sub Registered_station_authenticates_and_reports_connected()
        Using svc As New StandIn
            Dim ctl As CoreClientControl = Connected(SERIAL)
            Assert.Equal(ErrorCode.Success, ctl.LastErrorCode)
            ctl.Shutdown()
        End Using
    End Sub

    <Fact>
    Public Sub Unregistered_key_gets_InvalidActivationKey_and_stays_offline()
        Using svc As New StandIn
            Dim ctl As CoreClientControl = StartControl("LM-9999")
            ' The control reports InvalidActivationKey through LastErrorCode, not through an
            ' exception.
            Assert.True(TestSupport.WaitFor(Function() ctl.LastErrorCode = ErrorCode.InvalidActivationKey))
            ' The half-second pause gives a late connect time to happen, so the IsConnected check
            ' below catches a station that connected after the rejection.
            Threading.Thread.Sleep(500)
            Assert.False(ctl.IsConnected)
            ctl.Shutdown()
        End Using
    End Sub

    ''' <summary>
    ''' A logged observation reaches the service, comes back to the station through
    ''' Visibility_Monitor and is listed by the date-range query.
    ''' </summary>
    <Fact>
    Public Sub Observation_logged_while_connected_reaches_the_service_and_comes_back()
        Const EPC As String = "3034257BF7194E4000000A01"
        Dim seen As New ConcurrentQueue(Of Observation)
        Dim onSeen As VisibilityMonitorDelegate = Sub(o) seen.Enqueue(o)
        ' VisibilityMonitorEvent is a shared event, so the handler is removed after the test to
        ' stop later tests from queuing into this list.
        AddHandler CoreCallbackHandler.VisibilityMonitorEvent, onSeen
        Using svc As New StandIn
            Dim ctl As CoreClientControl = Connected(SERIAL)

            Assert.True(ctl.LogObservation(NewObs(EPC, Observation.ObservationType.TagPrint, 101, 11)))
            ' The observation counts as having come back only once the callback delivers an
            ' observation with this EPC.
            Assert.True(TestSupport.WaitFor(Function() seen.Any(Function(o) o.EPCData = EPC)))
            Dim reply As ObservationLogListResponse = Nothing
            ' The window of five minutes on each side of now contains the ObservationTime that
            ' NewObs set to Date.Now. Facility 101 and chem area 11 match the logged observation.
            Assert.True(ctl.ObservationLog_GetByDateRange(Date.Now.AddMinutes(-5), Date.Now.AddMinutes(5), 101, 11, reply))
            Assert.Equal("Acetone", reply.ObservationList.Single(Function(o) o.EPCData = EPC).Name)
            ctl.Shutdown()
        End Using
        RemoveHandler CoreCallbackHandler.VisibilityMonitorEvent, onSeen
    End Sub

    ''' <summary>
    ''' Logged while the service is down, the observation goes to the disk store when the control
    ''' shuts down, and the next control sends it once the service is up.
    ''' </summary>
    <Fact>
    Public Sub Observation_logged_while_service_is_down_is_kept_on_disk_and_sent_later()
        Const EPC As String = "3034257BF7194E4000000A02"
        ' No StandIn runs yet, so the control cannot connect. The half-second sleep lets it start
        ' and fail before the observation is logged.
        Dim ctl As CoreClientControl = StartControl(SERIAL)
        Threading.Thread.Sleep(500)
        Assert.True(ctl.LogObservation(NewObs(EPC, Observation.ObservationType.TagPrint, 101, 13)))
        ' ShutdownWithWait must return True within 10 seconds, which is when the pending
        ' observation is in the disk store. Only then can the next control find it.
        Assert.True(ctl.ShutdownWithWait(10000))

        Using svc As New StandIn
            ctl = StartControl(SERIAL)
            ' The check reads svc.Observations on the service itself rather than querying through
            ' the client. Chem area 13 keeps this row apart from the connected test's chem area 11
            ' under facility 101.
            Assert.True(TestSupport.WaitFor(Function() svc.Observations.Any(Function(o) o.EPCData = EPC AndAlso o.ChemArea = 13)))
            ctl.Shutdown()
        End Using
    End Sub

    <Fact>
    Public Sub Asset_upsert_then_get_by_EPC()
        Const EPC As String = "3034257BF7194E4000000A03"
        Using svc As New StandIn
            Dim ctl As CoreClientControl = Connected(SERIAL)
            Dim rsp As CoreResponse = Nothing
            Dim found As AssetMstrListResponse = Nothing

            Assert.True(ctl.AssetMaster_UpSert(New AssetMaster With {.RFIDEPC = EPC, .Name = "Toluene", .SpheraID = 5003, .Facility = 101, .ChemArea = 11, .Quantity = 2, .UOM = "L"}, rsp))
            Assert.True(ctl.AssetMaster_GetByRFIDEPC(EPC, found))
            ' The three values are compared as one string array, so a single assertion covers
            ' name, Sphera ID and chem area. Single fails if the EPC matched no asset or more than
            ' one.
            Assert.Equal({"Toluene", "5003", "11"}, {found.AssetList.Single.Name, CStr(found.AssetList.Single.SpheraID), CStr(found.AssetList.Single.ChemArea)})
            ctl.Shutdown()
        End Using
    End Sub

    <Fact>
    Public Sub Physical_inventory_master_and_detail_round_trip()
        Using svc As New StandIn
            Dim ctl As CoreClientControl = Connected(SERIAL)
            Dim rsp As CoreResponse = Nothing
            ' The same master object is reused for the update to CLO and for the delete, so all
            ' three calls name PI-0001.
            Dim mstr As New PhysInvMaster With {.InventoryId = "PI-0001", .InventoryDate = Date.Today, .InventoriedBy = "amoreno", .Facility = 101, .ChemArea = 11, .PhysInvStatus = "OPN"}

            Assert.True(ctl.PhysInvMaster_Insert(mstr, rsp))
            Assert.True(ctl.PhysInvDetail_Insert(New PhysInvDetail With {.InventoryId = "PI-0001", .RFIDEPC = "3034257BF7194E4000000A04", .SpheraId = 5001, .Status = "Found"}, rsp))

            Dim details As PhysInvDetailListResponse = Nothing
            Assert.True(ctl.PhysInvDetail_GetInventoryId("PI-0001", details))
            ' The detail is read back rather than reused, because its Idx comes from the service
            ' and is needed by GetByIdx below.
            Dim line As PhysInvDetail = details.PhysInvDetailList.Single
            line.Status = "Missing"
            Assert.True(ctl.PhysInvDetail_Update(line, rsp))
            Dim back As PhysInvDetail = Nothing
            Assert.True(ctl.PhysInvDetail_GetByIdx(CInt(line.Idx), back))
            Assert.Equal("Missing", back.Status)

            mstr.PhysInvStatus = "CLO"
            Assert.True(ctl.PhysInvMaster_Update(mstr, rsp))
            Dim got As PhysInvMaster = Nothing
            Assert.True(ctl.PhysInvMaster_GetByInventoryId("PI-0001", got))
            Assert.Equal("CLO", got.PhysInvStatus)

            Assert.True(ctl.PhysInvMaster_Delete(mstr, rsp))
            ' After the delete, the lookup by inventory ID returns False instead of throwing.
            Assert.False(ctl.PhysInvMaster_GetByInventoryId("PI-0001", got))
            ctl.Shutdown()
        End Using
    End Sub

    ''' <summary>
    ''' The table master by name, and the Sphera calls (Task operations on the contract) reach
    ''' their replies on Mono.
    ''' </summary>
    <Fact>
    Public Sub Table_master_by_name_and_Sphera_calls_return_the_Cores_answers()
        Using svc As New StandIn
            Dim ctl As CoreClientControl = Connected(SERIAL)
            Dim tbl As CoreTableMasterResponse = Nothing

            Assert.True(ctl.TableMaster_GetByTableName("UnitsofMeasure", tbl))
            ' The service answers with the UnitsofMeasure table, and one of its entries is ML with
            ' description Milliliter.
            Assert.Contains(tbl.TableMasterList, Function(t) t.TableEntry = "ML" AndAlso t.Description = "Milliliter")
            Dim chem As SpheraChemical = ctl.Sphera_GetMaterial(102, 5001)
            ' Sphera errors come back in IsError on the result rather than as exceptions.
            Assert.False(chem.IsError)
            Assert.Equal({"Acetone", "67-64-1"}, {chem.Name, chem.CASNumber})
            Assert.Contains(11, ctl.GetSpheraChemAreas("", 101).ChemAreaList.Select(Function(a) a.ChemAreaId))
            ctl.Shutdown()
        End Using
    End Sub

    <Fact>
    Public Sub Embedded_client_authenticates_and_finds_an_asset()
        Const EPC As String = "3034257BF7194E4000000A05"
        Using svc As New StandIn
            Dim cl As New CoreServiceEmbeddedClient("netTcp_CoreEmbedded")
            ' The embedded client skips CoreClientControl. It authenticates with the AppID that
            ' StandIn gives for LM-0002 and passes the returned AuthToken to every later call,
            ' ending with StationLogOff.
            Dim auth As CoreAuthResponse = cl.AuthenticateStation(StandIn.AppID("LM-0002"))
            Assert.Equal("LabMonitor-02", auth.Name)

            Assert.False(cl.AssetMstr_UpSert(auth.AuthToken, New AssetMaster With {.RFIDEPC = EPC, .CASNumber = "1310-73-2"}).IsError)
            Assert.Equal(EPC, cl.AssetMstr_GetByCASNumber(auth.AuthToken, "1310-73-2").AssetList.Single.RFIDEPC)
            cl.StationLogOff(auth.AuthToken)
            cl.Close()
        End Using
    End Sub

    <Fact>
    Public Sub UI_control_receives_a_station_change()
        Dim events As New ConcurrentQueue(Of String)
        ' Each station event is queued as "ChangeType:StationName", so the wait below can look for
        ' the exact text ConnectionStatusChanged:LabMonitor-02.
        Dim onStation As StationChangedDelegate = Sub(t, info) events.Enqueue(t.ToString & ":" & info.StationName)
        AddHandler CoreUICallbackHandler.StationEvent, onStation
        Using svc As New StandIn
            Dim ui As New CoreUIClientControl("WSDualHttpBinding_ICoreUIService")
            ui.Start()
            Assert.True(TestSupport.WaitFor(Function() ui.IsConnected))
            ' LabMonitor-02 is already listed before any client authenticates as it.
            Assert.Contains(ui.GetAllStations, Function(s) s.StationName = "LabMonitor-02")

            Dim cl As New CoreServiceEmbeddedClient("netTcp_CoreEmbedded")
            ' Authenticating as LM-0002 is what makes the UI control receive the
            ' ConnectionStatusChanged event for LabMonitor-02.
            cl.AuthenticateStation(StandIn.AppID("LM-0002"))
            Assert.True(TestSupport.WaitFor(Function() events.Contains("ConnectionStatusChanged:LabMonitor-02")))
            cl.Close()
            ui.Shutdown()
        End Using
        RemoveHandler CoreUICallbackHandler.StationEvent, onStation
    End Sub

End Class
