' Fills report tables in frmMain's shared ds_Assets dataset from core-controller responses, and
' turns ids and codes into display names using that dataset's lookup tables. Each Get method
' follows the same path: ask mCoreCtrl for a list, clear the target table, filter the items, and
' map each one to a new row through GetFacilityName, GetChemAreaName, GetUOMDesc and GetTagType.
' Every method reads or writes My.Forms.frmMain.ds_Assets, so InitializeDataAdapters has to run
' first. The facility, chem area and UOM tables must already be filled for names to resolve. When
' a lookup misses, the result is fallback text instead of an error.
Imports RenleTro
Imports RenleTro.Logger
Imports RenleTro.Selrozo.Core

Module DataManager
    Private Const MCLS As String = "DataManager"

#Region "Methods AssetMaster"
    ''' <summary>
    ''' Makes sure frmMain's dataset, which the grids, combos and reports bind to, exists.
    ''' </summary>
    Public Sub InitializeDataAdapters()
        ' A dataset is created only when none exists, so a second call keeps the current dataset
        ' and every table already filled in it.
        If My.Forms.frmMain.ds_Assets Is Nothing Then My.Forms.frmMain.ds_Assets = New dsAssets()
    End Sub

    ''' <summary>
    ''' Rebuilds tblReport from the controller's full asset list, keeping only assets in the
    ''' configured chem area. Returns True only when the controller call succeeds and the response
    ''' holds at least one asset, even if none match the area and the table ends up empty. There is
    ''' no Try block, unlike the observation methods, so an exception from the controller or a row
    ''' assignment reaches the caller.
    ''' </summary>
    Public Function GetAssetMaster_All() As Boolean
        Dim rc As Boolean = False  'Tracks if operation was successful
        Dim amResp As AssetMstrListResponse = Nothing
        If My.Forms.frmMain.mCoreCtrl.AssetMaster_GetAll(amResp) Then
            ' The table is cleared only after a successful controller call, so a failed call keeps
            ' the old rows. An error or empty response after this point leaves the table empty and
            ' the function returns False.
            My.Forms.frmMain.ds_Assets.tblReport.Clear()    'Clear the table
            If amResp IsNot Nothing AndAlso Not amResp.IsError AndAlso amResp.AssetList.Count > 0 Then
                AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(2196))
                For Each am As AssetMaster In amResp.AssetList
                    ' Example: with ChemAreaId 3, an asset whose ChemArea is 5 is skipped, and one
                    ' whose ChemArea is 3 becomes a row.
                    If App.Configuration.ChemAreaId = am.ChemArea Then
                        Dim row As dsAssets.tblReportRow = My.Forms.frmMain.ds_Assets.tblReport.NewtblReportRow
                        With row
                            .RFIDEPC = am.RFIDEPC
                            ' A DBNull date is replaced by frmMain.DfltDte, so the row always gets
                            ' a Date value, both here and for ConsumedDate below.
                            If IsDBNull(am.CreateDate) Then
                                .CreateDate = My.Forms.frmMain.DfltDte
                            Else
                                .CreateDate = am.CreateDate
                            End If
                            .FacilityName = GetFacilityName(am.Facility)
                            .ChemAreaName = GetChemAreaName(am.ChemArea)
                            .Status = am.Status
                            .SpheraId = am.SpheraID
                            .ChemName = am.Name
                            .SelrozoImport = am.SelrozoImport
                            .MfrName = am.MFRName
                            .Qty = am.Quantity
                            .UOM = GetUOMDesc(am.UOM)
                            If IsDBNull(am.ConsumedDate) Then
                                .ConsumedDate = My.Forms.frmMain.DfltDte
                            Else
                                .ConsumedDate = am.ConsumedDate
                            End If
                            ' Nothing from the asset list is copied into the transfer columns;
                            ' they get an empty name and the default date.
                            .TransferedFrom = String.Empty
                            .TransferedDate = My.Forms.frmMain.DfltDte
                            My.Forms.frmMain.ds_Assets.tblReport.AddtblReportRow(row)
                        End With
                        ' Commits the added row, so the table is left with no pending inserts once
                        ' the loop finishes.
                        My.Forms.frmMain.ds_Assets.tblReport.AcceptChanges()
                    End If
                Next
                ' Set after the loop whether or not any asset matched the chem area.
                rc = True
            End If
        End If
        Return rc
    End Function
#End Region

#Region "Methods Observations"
    ''' <summary>
    ''' Rebuilds tblRptActivity from the observations in the date range for the configured facility
    ''' and chem area. Returns True whenever no exception is thrown, which includes a failed
    ''' controller call or an empty list, so True does not mean rows were added. Any exception is
    ''' logged as a warning and the result is False.
    ''' </summary>
    Public Function GetObs_Activity(StartDate As Date, EndDate As Date, Optional Caller As String = "") As Boolean
        Dim rc As Boolean = False  'Tracks if operation was successful
        Dim obsResp As ObservationLogListResponse = Nothing
        AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(2382))
        Try
            If My.Forms.frmMain.mCoreCtrl.ObservationLog_GetByDateRange(StartDate, EndDate, App.Configuration.FacilityId, App.Configuration.ChemAreaId, obsResp) Then
                My.Forms.frmMain.ds_Assets.tblRptActivity.Clear()    'Clear the table
                If obsResp IsNot Nothing AndAlso Not obsResp.IsError AndAlso obsResp.ObservationList.Count > 0 Then
                    AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(2460), obsResp.ObservationList.Count.ToString)
                    For Each obsItm As Observation In obsResp.ObservationList
                        'Add new record Initiated by Xfr or Manual on the Initiating Side
                        'Add new record Initiated by Xfr or Manual on the Receiving Side
                        AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(2698))
                        ' A row is kept when its chem area matches the configuration, or when
                        ' Caller equals one particular decoded value; that caller receives every
                        ' returned observation. Example: with the default empty Caller and
                        ' ChemAreaId 4, only observations in area 4 are kept. Because Or evaluates
                        ' both sides, Decode runs for every item.
                        If App.Configuration.ChemAreaId = obsItm.ChemArea Or Caller = StringCipher.Decode(2840) Then
                            Dim row As dsAssets.tblRptActivityRow = My.Forms.frmMain.ds_Assets.tblRptActivity.NewtblRptActivityRow
                            With row
                                .RecId = obsItm.RecordId
                                .ObservationTime = obsItm.ObservationTime
                                .RFIDEPC = obsItm.EPCData
                                .RFIDTID = obsItm.SerializedTID
                                .StationName = obsItm.StationName
                                ' Four recognised ObsTypeAsString values each map to their own
                                ' display label. Any other value falls to Case Else and still
                                ' produces a row, with a fallback label.
                                Select Case obsItm.ObsTypeAsString
                                    Case StringCipher.Decode(2860)
                                        .ObsType = StringCipher.Decode(2892)
                                    Case StringCipher.Decode(2866)
                                        .ObsType = StringCipher.Decode(2916)
                                    Case StringCipher.Decode(2872)
                                        .ObsType = StringCipher.Decode(2940)
                                    Case StringCipher.Decode(2880)
                                        .ObsType = StringCipher.Decode(2960)
                                    Case Else
                                        .ObsType = StringCipher.Decode(2980)
                                End Select
                                ' GetTagType returns an empty string for any tag type other than
                                ' 1, 2 or 3.
                                .TagType = GetTagType(obsItm.TagType)
                                .Facility = obsItm.Facility
                                .FacilityName = GetFacilityName(obsItm.Facility)
                                .ChemArea = obsItm.ChemArea
                                .ChemAreaName = GetChemAreaName(obsItm.ChemArea)
                                .SpheraId = obsItm.SpheraID
                                .SpheraName = obsItm.Name
                                .CasNumber = obsItm.CASNumber
                                .FromFacility = obsItm.FromFacility
                                .FromChemArea = obsItm.FromChemArea
                                ' A FromChemArea above zero marks a source area. FromFacilityName
                                ' then gets a fixed decoded label, and FromChemAreaName joins the
                                ' source facility name, a decoded separator and the source area
                                ' name. Example: FromFacility 2 and FromChemArea 7 give facility
                                ' 2's name, the separator, then area 7's name. In the Else branch
                                ' FromFacilityName is not assigned.
                                If obsItm.FromChemArea > 0 Then
                                    .FromFacilityName = StringCipher.Decode(2998)
                                    .FromChemAreaName = GetFacilityName(obsItm.FromFacility) & StringCipher.Decode(3032) & GetChemAreaName(obsItm.FromChemArea)
                                Else
                                    .FromChemAreaName = ""
                                End If
                                .Notes = obsItm.Notes
                                My.Forms.frmMain.ds_Assets.tblRptActivity.AddtblRptActivityRow(row)
                                AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(3042))
                            End With
                            My.Forms.frmMain.ds_Assets.tblRptActivity.AcceptChanges()
                        End If
                    Next
                End If
            End If

            ' Reached even when the controller call returned False or the list was empty.
            rc = True
            AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(3208), My.Forms.frmMain.ds_Assets.tblRptActivity.Count.ToString)

        Catch ex As Exception
            ' The log entry carries both ex.Message and the full ex.ToString, joined by a decoded
            ' separator.
            AppLogger.LogMsg(LogLevel.WARNING, StringCipher.Decode(3374), StringCipher.Decode(3444), StringCipher.Decode(3478), ex.Message & StringCipher.Decode(3504) & ex.ToString)
        End Try
        Return rc
    End Function

    ''' <summary>
    ''' Builds the same tblRptActivity rows as GetObs_Activity, but with no chem area or Caller
    ''' filter: every observation the controller returns becomes a row. The request itself still
    ''' passes the configured facility and chem area. Return value and exception handling match
    ''' GetObs_Activity.
    ''' </summary>
    Public Function GetObs_Activity_ByDateRange(paramStartDate As Date, paramEndDate As Date) As Boolean
        Dim rc As Boolean = False  'Tracks if operation was successful
        Dim obsResp As ObservationLogListResponse = Nothing
        AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(3512))
        Try
            If My.Forms.frmMain.mCoreCtrl.ObservationLog_GetByDateRange(paramStartDate, paramEndDate, App.Configuration.FacilityId, App.Configuration.ChemAreaId, obsResp) Then
                My.Forms.frmMain.ds_Assets.tblRptActivity.Clear()    'Clear the table
                If obsResp IsNot Nothing AndAlso Not obsResp.IsError AndAlso obsResp.ObservationList.Count > 0 Then
                    AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(3610), obsResp.ObservationList.Count.ToString)
                    For Each obsItm As Observation In obsResp.ObservationList
                        'Add new record Initiated by Xfr or Manual on the Initiating Side
                        'Add new record Initiated by Xfr or Manual on the Receiving Side
                        AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(3856))
                        Dim row As dsAssets.tblRptActivityRow = My.Forms.frmMain.ds_Assets.tblRptActivity.NewtblRptActivityRow
                        With row
                            .RecId = obsItm.RecordId
                            .ObservationTime = obsItm.ObservationTime
                            .RFIDEPC = obsItm.EPCData
                            .RFIDTID = obsItm.SerializedTID
                            .StationName = obsItm.StationName
                            ' This mapping is duplicated in GetObs_Activity, so any change to type
                            ' labels has to be made in both places to keep the two reports
                            ' consistent.
                            Select Case obsItm.ObsTypeAsString
                                Case StringCipher.Decode(2860)
                                    .ObsType = StringCipher.Decode(2892)
                                Case StringCipher.Decode(2866)
                                    .ObsType = StringCipher.Decode(2916)
                                Case StringCipher.Decode(2872)
                                    .ObsType = StringCipher.Decode(2940)
                                Case StringCipher.Decode(2880)
                                    .ObsType = StringCipher.Decode(2960)
                                Case Else
                                    .ObsType = StringCipher.Decode(2980)
                            End Select
                            .TagType = GetTagType(obsItm.TagType)
                            .Facility = obsItm.Facility
                            .FacilityName = GetFacilityName(obsItm.Facility)
                            .ChemArea = obsItm.ChemArea
                            .ChemAreaName = GetChemAreaName(obsItm.ChemArea)
                            .SpheraId = obsItm.SpheraID
                            .SpheraName = obsItm.Name
                            .CasNumber = obsItm.CASNumber
                            .FromFacility = obsItm.FromFacility
                            .FromChemArea = obsItm.FromChemArea
                            If obsItm.FromChemArea > 0 Then
                                .FromFacilityName = StringCipher.Decode(2998)
                                .FromChemAreaName = GetFacilityName(obsItm.FromFacility) & StringCipher.Decode(3032) & GetChemAreaName(obsItm.FromChemArea)
                            Else
                                .FromChemAreaName = ""
                            End If
                            .Notes = obsItm.Notes
                            My.Forms.frmMain.ds_Assets.tblRptActivity.AddtblRptActivityRow(row)
                            AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(4006))
                        End With
                        My.Forms.frmMain.ds_Assets.tblRptActivity.AcceptChanges()
                    Next
                End If
            End If

            rc = True
            AppLogger.LogMsg(LogLevel.DEBUG1, StringCipher.Decode(4180), My.Forms.frmMain.ds_Assets.tblRptActivity.Count.ToString)

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.WARNING, StringCipher.Decode(3374), StringCipher.Decode(4366), StringCipher.Decode(3478), ex.Message & StringCipher.Decode(3504) & ex.ToString)
        End Try
        Return rc
    End Function
#End Region

#Region "Methods Facility and Chem Area"
    ''' <summary>
    ''' Starts from a fallback made of the id followed by a decoded suffix. That fallback is
    ''' returned when tblFacilities has no row with this primary key, when the name is blank, or
    ''' when the lookup throws. Example: id 12 with no matching row returns "12" followed by the
    ''' suffix.
    ''' </summary>
    Public Function GetFacilityName(ByVal paramId As Integer) As String
        Dim rc As String = paramId.ToString & StringCipher.Decode(4420)
        Dim facRow As dsAssets.tblFacilitiesRow = Nothing
        Try
            facRow = My.Forms.frmMain.ds_Assets.tblFacilities.FindByFacilityId(paramId)
            If facRow IsNot Nothing Then
                ' The name is trimmed before the empty check, so a whitespace-only name counts as
                ' missing and the fallback is kept.
                If Not String.IsNullOrEmpty(facRow.FacilityName.Trim) Then
                    rc = facRow.FacilityName.Trim
                End If
            End If
        Catch ex As Exception
            ' The exception is only logged; the caller still gets the fallback text.
            AppLogger.LogMsg(LogLevel.WARNING, StringCipher.Decode(3374), StringCipher.Decode(4440), StringCipher.Decode(3478), ex.Message & StringCipher.Decode(3504) & ex.ToString)
        End Try
        Return rc
    End Function

    ''' <summary>
    ''' Same rules as GetFacilityName, using tblChemArea keyed by ChemAreaId.
    ''' </summary>
    Public Function GetChemAreaName(ByVal paramId As Integer) As String
        Dim rc As String = paramId.ToString & StringCipher.Decode(4420)
        Dim caRow As dsAssets.tblChemAreaRow = Nothing
        Try
            caRow = My.Forms.frmMain.ds_Assets.tblChemArea.FindByChemAreaId(paramId)
            If caRow IsNot Nothing Then
                If Not String.IsNullOrEmpty(caRow.ChemAreaName.Trim) Then
                    rc = caRow.ChemAreaName.Trim
                End If
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.WARNING, StringCipher.Decode(3374), StringCipher.Decode(4474), StringCipher.Decode(3478), ex.Message & StringCipher.Decode(3504) & ex.ToString)
        End Try
        Return rc
    End Function

    ''' <summary>
    ''' Same lookup pattern, keyed by the string code in tblUOM's TableEntry column. The fallback is
    ''' the code itself followed by the decoded suffix.
    ''' </summary>
    Public Function GetUOMDesc(ByVal paramCode As String) As String
        Dim rc As String = paramCode & StringCipher.Decode(4420)
        Dim uomRow As dsAssets.tblUOMRow = Nothing
        Try
            uomRow = My.Forms.frmMain.ds_Assets.tblUOM.FindByTableEntry(paramCode)
            If uomRow IsNot Nothing Then
                If Not String.IsNullOrEmpty(uomRow.Description.Trim) Then
                    rc = uomRow.Description.Trim
                End If
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.WARNING, StringCipher.Decode(3374), StringCipher.Decode(4508), StringCipher.Decode(3478), ex.Message & StringCipher.Decode(3504) & ex.ToString)
        End Try
        Return rc
    End Function

    ''' <summary>
    ''' Maps tag types 1, 2 and 3 to decoded names. Every other value, including zero and negatives,
    ''' returns an empty string, not a fallback.
    ''' </summary>
    Public Function GetTagType(ByVal paramTagType As Integer) As String
        Dim rc As String = String.Empty
        Try
            Select Case paramTagType
                Case 1
                    rc = StringCipher.Decode(4524)
                Case 2
                    rc = StringCipher.Decode(4538)
                Case 3
                    rc = StringCipher.Decode(4558)
            End Select
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.WARNING, StringCipher.Decode(3374), StringCipher.Decode(4578), StringCipher.Decode(3478), ex.Message & StringCipher.Decode(3504) & ex.ToString)
        End Try
        Return rc
    End Function
#End Region

#Region "Methods Assignment"
    ''' <summary>
    ''' Looks up the asset by EPC in the AssetMaster table, not in tblReport, which
    ''' GetAssetMaster_All fills. Returns the raw UOM code, not its description. On a miss or an
    ''' exception it returns False and leaves paramQty and paramUOM as they were, so callers should
    ''' check the result before using them.
    ''' </summary>
    Public Function GetQty_and_UOM(ByVal epc As String, ByRef paramQty As Integer, ByRef paramUOM As String) As Boolean
        Dim rc As Boolean = False
        Try
            Dim amRow As dsAssets.AssetMasterRow = My.Forms.frmMain.ds_Assets.AssetMaster.FindByRFIDEPC(epc)
            If amRow IsNot Nothing Then
                paramQty = amRow.Quantity
                paramUOM = amRow.UOM
                rc = True
            End If
        Catch ex As Exception
            rc = False
            AppLogger.LogMsg(LogLevel.WARNING, StringCipher.Decode(3374), StringCipher.Decode(4578), StringCipher.Decode(3478), ex.Message & StringCipher.Decode(3504) & ex.ToString)
        End Try
        Return rc
    End Function
#End Region

End Module
