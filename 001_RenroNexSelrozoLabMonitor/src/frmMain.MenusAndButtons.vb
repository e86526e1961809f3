' Loads the form's lists and handles its menu, button and timer events. Chemical areas come either
' from a pipe-delimited text file or from the core service. Assets come from the core service,
' keeping only those in the configured area whose status is not "Consumed". Most buttons only
' switch the screen through SetRunMode and leave tag reading, writing and killing to
' HandleReVerify. Removing and transferring an asset both act on mDBRow, which btnEdit sets from
' the grid selection, so an asset must be picked before either can run. Each sends an Observation
' to the core and then reloads the grid.
#Region " Imports "

Imports RenleTro.RFID.EPCglobal.TDS
Imports RenleTro.Selrozo.Core
Imports RenleTro.Logger

Imports System.Data.SqlTypes
Imports System.IO

Imports RenroNex.Selrozo.TagStructure
Imports MediaDevices
Imports RenleTro.RFID.ThingMagic
Imports DevExpress.Data.Filtering
Imports DevExpress.XtraEditors.Controls
Imports DevExpress.XtraGrid.Views.Grid
Imports DevExpress.XtraReports.UI

#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Members "


    ''' <summary>
    ''' Refills ds_Assets.tblChemArea from one source. The text file wins when UseChemAreaText is
    ''' set and the file exists. Otherwise the core is used if it is connected. If neither applies,
    ''' the table keeps its current rows.
    ''' </summary>
    Private Sub GetAssociatedChemArea()

        Try
            Dim ChemAreaResponse As SpheraChemAreaListResponse = Nothing
            Dim DataRow As dsAssets.tblChemAreaRow = Nothing

            ' Use text file instead
            If App.Configuration.UseChemAreaText AndAlso File.Exists(App.Configuration.ChemAreaFile) Then
                ' The file path clears the table before reading, so a read that throws part way
                ' leaves only the rows added so far.
                ds_Assets.tblChemArea.Clear()

                Dim strLineArray() As String
                Using srFile As StreamReader = New StreamReader(App.Configuration.ChemAreaFile)
                    Dim line As String = String.Empty
                    While srFile.Peek >= 0
                        line = srFile.ReadLine
                        ' Each line is "id|name". For example, "12|Lab A" becomes ChemAreaId 12
                        ' with ChemAreaName "Lab A". A line whose first field is not numeric, such
                        ' as a header, is skipped. A numeric line with no "|" throws on index 1,
                        ' and the catch below logs it.
                        strLineArray = line.Split(CType("|", Char))
                        If IsNumeric(strLineArray(0)) Then
                            DataRow = Nothing
                            DataRow = ds_Assets.tblChemArea.NewtblChemAreaRow
                            DataRow.ChemAreaId = CInt(strLineArray(0))
                            DataRow.ChemAreaName = strLineArray(1)
                            ds_Assets.tblChemArea.Rows.Add(DataRow)
                        End If
                    End While
                    ' AcceptChanges marks the loaded rows as unchanged, so they are not treated as
                    ' pending inserts.
                    ds_Assets.tblChemArea.AcceptChanges()
                End Using
            ElseIf mCoreCtrl.IsConnected Then

                ChemAreaResponse = mCoreCtrl.GetSpheraChemAreas("", App.Configuration.FacilityId)
                ' The table is cleared only when the core returns a non-error, non-empty list. A
                ' failed or empty response keeps the areas already loaded.
                If Not ChemAreaResponse Is Nothing AndAlso Not ChemAreaResponse.IsError AndAlso ChemAreaResponse.ChemAreaList.Count > 0 Then

                    ds_Assets.tblChemArea.Clear()

                    For Each ChemArea As SpheraChemArea In ChemAreaResponse.ChemAreaList

                        DataRow = Nothing
                        DataRow = ds_Assets.tblChemArea.NewtblChemAreaRow
                        DataRow.ChemAreaId = ChemArea.ChemAreaId
                        DataRow.ChemAreaName = ChemArea.ChemAreaName
                        ds_Assets.tblChemArea.Rows.Add(DataRow)

                    Next
                    ds_Assets.tblChemArea.AcceptChanges()
                End If

            End If


        Catch ex As Exception
            ' Any failure is logged and swallowed, so callers never see an exception from this
            ' load.
            AppLogger.LogMsg(RenleTro.Logger.LogLevel.ERR, "Critical error in GetAssociatedChemArea() : {0}", ex.Message & NewLine & ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds the asset grid from the full core asset list, keeping only the assets in the
    ''' configured chemical area that are not consumed. Then it applies the default sort.
    ''' </summary>
    Private Sub GetAssets()

        Try

            Dim AssetResponse As AssetMstrListResponse = Nothing
            Dim DataRow As dsAssets.AssetMasterRow = Nothing


            ' Clearing comes first, so a failed or empty core call leaves the grid empty rather
            ' than showing stale assets.
            ds_Assets.AssetMaster.Clear()
            gcChemicals.Refresh()


            ' AndAlso stops at the first false test. A false return from AssetMaster_GetAll means
            ' AssetResponse is never inspected.
            If mCoreCtrl.AssetMaster_GetAll(AssetResponse) AndAlso Not AssetResponse Is Nothing AndAlso Not AssetResponse.IsError AndAlso AssetResponse.AssetList.Count > 0 Then

                AppLogger.LogMsg(RenleTro.Logger.LogLevel.DebugInfo, "GetAssets() - Number of records returned = {0}")


                For Each asset As AssetMaster In AssetResponse.AssetList

                    ' This filter is why the removal handler's "Consumed" status and the transfer
                    ' handler's new ChemArea make an asset drop out of this list on the next
                    ' reload.
                    If App.Configuration.ChemAreaId = asset.ChemArea And asset.Status <> "Consumed" Then

                        DataRow = Nothing
                        DataRow = ds_Assets.AssetMaster.NewAssetMasterRow

                        If Not String.IsNullOrEmpty(asset.UOM.Trim) Then
                            Dim UOMRow As dsAssets.tblUOMRow = ds_Assets.tblUOM.FindByTableEntry(asset.UOM)
                            If Not UOMRow Is Nothing Then
                                DataRow.UOM = UOMRow.Description
                            End If
                        End If

                        DataRow.recordId = asset.RecordId
                        DataRow.RFIDEPC = asset.RFIDEPC
                        DataRow.SpheraID = asset.SpheraID
                        DataRow.CASNumber = asset.CASNumber
                        DataRow.CreateDate = asset.CreateDate
                        DataRow.Facility = asset.Facility
                        DataRow.ChemArea = asset.ChemArea
                        DataRow.MFRName = asset.MFRName
                        DataRow.MFRId = asset.MFRId
                        DataRow.Name = asset.Name
                        DataRow.ApprovedUse = asset.ApprovedUse
                        DataRow.TagType = asset.TagType
                        DataRow.TagFilterValue = asset.TagFilterValue
                        DataRow.Status = asset.Status
                        DataRow.UOM = asset.UOM
                        DataRow.Quantity = asset.Quantity
                        DataRow.SelrozoImport = asset.SelrozoImport
                        DataRow.Vendor = asset.Vendor
                        DataRow.VendorPart = asset.VendorPart
                        DataRow.Requestor = asset.Requestor
                        DataRow.Remarks = asset.Remarks
                        ' EndEdit commits the field values set above before the row is added to
                        ' the table.
                        DataRow.EndEdit()

                        ds_Assets.AssetMaster.AddAssetMasterRow(DataRow)
                        ' Accepting after each add keeps every loaded row in the Unchanged state.
                        ds_Assets.AssetMaster.AcceptChanges()

                    End If

                Next

            End If

            ' BeginSort/EndSort groups the clear-and-set into a single re-sort. The Finally makes
            ' sure EndSort runs even if setting the column sort throws.
            With GridView1
                .BeginSort()
                Try
                    .ClearSorting()
                    ' Sorts by ApprovedUse descending, replacing any sort the user set by clicking
                    ' headers.
                    .Columns("ApprovedUse").SortOrder = DevExpress.Data.ColumnSortOrder.Descending
                Finally
                    .EndSort()
                End Try
            End With

        Catch ex As Exception
            AppLogger.LogMsg(RenleTro.Logger.LogLevel.ERR, "Critical error in GetAssets() : {0}", ex.Message & NewLine & ex.ToString())
        End Try

    End Sub

#End Region


#Region " Forms Events "

    ''' <summary>
    ''' Opens the new-chemical panel and puts the cursor in txtSpheraId. btnSearchSphera also calls
    ''' this when a search finds nothing.
    ''' </summary>
    Private Sub btnCreateTag_Click( _
    ByVal sender As Object, _
    ByVal e As EventArgs) _
    Handles btnCreateTag.Click

        DisablePanels()
        SetRunMode(RunModes.DisplayPanelNewChem)
        txtSpheraId.Focus()

    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuExit.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Guards the options dialog with the first password. It snapshots the facility, area and core
    ''' endpoint before the dialog so it can react afterwards to what changed.
    ''' </summary>
    Private Sub mnuOptions_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuOptions.Click

        Try

            Dim xCancelled As Boolean = False
            ' A cancelled prompt also returns False, so cancelling shows the authentication
            ' message in the Else branch too.
            Dim ok As Boolean = CheckPasswordEntry(App.Configuration.InstalledResourceCode, xCancelled)

            If ok Then
                Dim optionsReadOnly As Boolean = Not ok
                If Not optionsReadOnly Then
                    InitializeDataAdapters()
                End If

                Dim FacilityId As Integer = App.Configuration.FacilityId
                Dim ChemAreaId As Integer = App.Configuration.ChemAreaId
                Dim tmpCoreName As String = App.Configuration.CoreEndPointName

                Using frmOpt As New frmOptions(optionsReadOnly)
                    frmOpt.ShowDialog()
                End Using

                ' A changed core endpoint restarts the core with the reader's activation key, as
                ' long as that key is not blank. Otherwise, a change of facility or area only
                ' reloads the asset list.
                If tmpCoreName <> App.Configuration.CoreEndPointName AndAlso Not String.IsNullOrEmpty(mRFID.ActivationKey.Trim) Then
                    StartCore(mRFID.ActivationKey)
                Else
                    If (FacilityId <> App.Configuration.FacilityId) Or (ChemAreaId <> App.Configuration.ChemAreaId) Then
                        GetAssets()
                    End If
                End If

                ' The area label is refreshed even when nothing changed.
                lblChemArea.Text = App.Configuration.ChemAreaName
            Else
                RenleTro.Windows.Forms.BigMessageBox.Show("Please authenticate with a valid Password")
            End If


        Catch ex As Exception
            AppLogger.LogMsg(RenleTro.Logger.LogLevel.WARN, "In {0}, exception : {1}", Me.Text, ex.Message + NewLine + ex.ToString)
        End Try

    End Sub

    Private Sub mnuPhysicalInventory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuPhysicalInventory.Click

        ' The physical inventory form gets this form's core controller, so it shares the existing
        ' connection. It runs modally and is disposed when closed.
        Using frmPhysInv As New frmPhysInvMain
            frmPhysInv.mCoreCtrl = mCoreCtrl
            frmPhysInv.ShowDialog()
        End Using

    End Sub

    ''' <summary>
    ''' Prompts for a password, hashes it with Security.EncryptStringSHA256 and compares the hash
    ''' with the stored value. It returns True only on a match. A mismatch shows a warning, and an
    ''' exception is logged, both returning False. Cancelling the prompt sets Cancelled to True but
    ''' never sets it back to False, so callers should pass False in.
    ''' </summary>
    Protected Function CheckPasswordEntry( _
    ByVal EncryptedValidPassword As String, _
    Optional ByRef Cancelled As Boolean = False _
    ) As Boolean

        Dim ok As Boolean = False
        Dim tmpPasswd As String = String.Empty
        Dim EncPasswd As String = String.Empty

        Try

            Using frmPswd As New frmEnterPassword

                If frmPswd.ShowDialog = Windows.Forms.DialogResult.OK Then

                    tmpPasswd = frmPswd.Password

                    EncPasswd = Security.EncryptStringSHA256(tmpPasswd)

                    If EncPasswd = EncryptedValidPassword Then
                        ok = True
                    Else
                        MessageBox.Show("Incorrect Password...", "Password Denied", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    End If
                Else
                    Cancelled = True
                End If

            End Using

        Catch ex As Exception
            AppLogger.LogMsg(RenleTro.Logger.LogLevel.WARN, "In {0}, exception : {1}", Me.Text, ex.Message + NewLine + ex.ToString)
        End Try

        Return ok

    End Function

    Private Sub btnMenu_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMenu.Click

        ' Anchors the context menu at the button's top-left corner in screen coordinates and opens
        ' it upward to the right.
        cmsMenu.Show(btnMenu.PointToScreen(New System.Drawing.Point(0, 0)), ToolStripDropDownDirection.AboveRight)

    End Sub

    ''' <summary>
    ''' Reloads the asset grid. The mode is reset to Ready only when the core is connected and the
    ''' reader is idle, so a tag operation in progress keeps its mode.
    ''' </summary>
    Private Sub btnMainRefresh_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnMainRefresh.Click

        Try

            If mCoreConnected And mRFID.IsIdle Then
                SetRunMode(RunModes.Ready)
            End If

            ' Stops a pending message-clear timer before the refresh.
            tmrClearMsg.Enabled = False
            DisablePanels()
            GetAssets()

        Catch ex As Exception
            AppLogger.LogMsg(RenleTro.Logger.LogLevel.WARN, "In {0}, exception : {1}", Me.Text, ex.Message + NewLine + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' A one-shot timer: the first tick disables it. btnSearchSphera enables it after showing a
    ''' message.
    ''' </summary>
    Private Sub tmrClearMsg_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrClearMsg.Tick

        Try

            tmrClearMsg.Enabled = False

        Catch ex As Exception
            AppLogger.LogMsg(RenleTro.Logger.LogLevel.WARN, "In {0}, exception : {1}", Me.Text, ex.Message + NewLine + ex.ToString)
        End Try

    End Sub

    ''' <summary>
    ''' A blank ID shows a message and starts the message timer. Otherwise the SearchSphera mode is
    ''' entered. Then the result is judged by mChemicalData: a value opens a new record, and Nothing
    ''' returns to the new-chemical panel.
    ''' </summary>
    Private Sub btnSearchSphera_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearchSphera.Click

        If String.IsNullOrEmpty(txtSpheraId.Text.Trim) Then
            lblMessage.Text = "Please enter a valid Sphera ID"
            tmrClearMsg.Enabled = True
        Else
            SetRunMode(RunModes.SearchSphera)
        End If

        If Not mChemicalData Is Nothing Then ' Asset Found!
            SetRunMode(RunModes.NewRecord)
        Else
            btnCreateTag_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Builds the EPC to write from the configured facility and area, a fixed value of 1, the
    ''' current date and time, and the typed ID. It shows the EPC as hex and shows its unique data,
    ''' then hands off to HandleReVerify.
    ''' </summary>
    Private Sub btnWrite_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWrite.Click

        SetRunMode(RunModes.LookForTagToWrite)

        Dim tagFilterValue As LabTrk128.Tag_Type = LabTrk128.Tag_Type.Item
        ' I know what the GTIN_0 prefix value is. Next create a new LabTrk128 item.

        Dim currentDateTime As Date = Now()
        '  Item to verify against when the item is actually written to a tag and then re-read.
        Dim tenSecIndicator As Integer = Math.Floor(currentDateTime.Second / 6)

        ' txtSpheraId must hold an integer. CInt throws otherwise, and this handler does not catch
        ' it.
        ls_writeEpc = New LabTrk128(Nothing, tagFilterValue, App.Configuration.FacilityId, CType(App.Configuration.ChemAreaId, UInteger), 1, CType(currentDateTime.Year, UShort), CType(currentDateTime.DayOfYear, UShort), CType(currentDateTime.Hour, UShort), CType(currentDateTime.Minute, UShort), CType(tenSecIndicator, UShort), CInt(txtSpheraId.Text))

        ' GetHexString is the encoding shown in txtRFID_EPC.
        Dim myHex As String = ls_writeEpc.GetHexString
        txtRFID_EPC.Text = ls_writeEpc.GetHexString
        txtRFIDTagData.Text = ls_writeEpc.UniqueData

        ' both write and verify (read) work
        HandleReVerify()

    End Sub

    Private Sub btnReVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReVerify.Click

        SetRunMode(RunModes.ReVerifyTag)

        'both write and verify (read) work
        HandleReVerify()

    End Sub

    Private Sub chkSelrozoImport_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkSelrozoImport.CheckedChanged

        ' Image index 0 shows the checked state and index 1 the unchecked state.
        If chkSelrozoImport.Checked Then
            chkSelrozoImport.ImageIndex = 0
        Else
            chkSelrozoImport.ImageIndex = 1
        End If

    End Sub

    ''' <summary>
    ''' Each tick swaps the label between LimeGreen and Green. Any other starting colour turns
    ''' LimeGreen first. DoEvents lets the label repaint between ticks.
    ''' </summary>
    Private Sub tmrFlash_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrFlash.Tick

        If lblRFIDState.BackColor = Color.LimeGreen Then
            lblRFIDState.BackColor = Color.Green
        Else
            lblRFIDState.BackColor = Color.LimeGreen
        End If

        Application.DoEvents()

    End Sub

    ''' <summary>
    ''' Shows the special-instructions panel at a fixed 586 by 287 size over the other controls. It
    ''' calls SetControlVisibility with Initializing without changing currentMode.
    ''' </summary>
    Private Sub btnSplInst_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplInst.Click

        AppLogger.LogMsg(RenleTro.Logger.LogLevel.DebugInfo, "OrigMode = {0}", currentMode.ToString)

        SetControlVisibility("btnSplInst", RunModes.Initializing)

        pnlSpl_Inst.Width = 586
        pnlSpl_Inst.Height = 287
        pnlSpl_Inst.Visible = True
        pnlSpl_Inst.BringToFront()

        txtSpl_Inst.Focus()

    End Sub

    Private Sub btnSpl_InstOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnSpl_InstOK.Click

        pnlSpl_Inst.Visible = False
        ' Passes currentMode, which these two handlers leave unchanged, so the controls shown are
        ' those of the mode that was active before the panel opened.
        SetControlVisibility("btnSpl_InstOK", currentMode)
        AppLogger.LogMsg(RenleTro.Logger.LogLevel.DebugInfo, "OrigMode = {0}", currentMode.ToString)

    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click

        ' Exit to top screen
        SetRunMode(RunModes.Ready)

    End Sub

    ''' <summary>
    ''' Takes the first selected grid row as the current asset in mDBRow. The removal and transfer
    ''' handlers read this row later. At least one row must be selected, because index 0 is read
    ''' directly.
    ''' </summary>
    Private Sub btnEdit_ButtonClick(ByVal sender As Object, _
    ByVal e As ButtonPressedEventArgs) Handles btnEdit.ButtonClick

        Dim selectedIndexes() As Integer = GridView1.GetSelectedRows
        mDBRow = DirectCast(GridView1.GetDataRow(selectedIndexes(0)), dsAssets.AssetMasterRow)
        ' Clears mChemicalData, so no earlier search result stays attached while editing the grid
        ' row.
        mChemicalData = Nothing
        SetRunMode(RunModes.EditRecord)

    End Sub

    ''' <summary>
    ''' Leaves the panel only when ValidateData passes. On failure the current mode stays as it is.
    ''' </summary>
    Private Sub btnPnlOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPnlOK.Click

        If ValidateData() Then

            SetRunMode(RunModes.Ready)

        End If

    End Sub

    Private Sub btnReadTag1_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadTag1.Click

        SetRunMode(RunModes.LookingForTags)
        HandleReVerify()

    End Sub

    ''' <summary>
    ''' Same as btnReadTag1, but first hides any open panels.
    ''' </summary>
    Private Sub btnReadTag2_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReadTag2.Click

        DisablePanels()
        SetRunMode(RunModes.LookingForTags)
        HandleReVerify()

    End Sub

    Private Sub btnKillTag_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnKillTag.Click

        SetRunMode(RunModes.LookForTagToKill)
        HandleReVerify()

    End Sub

    ''' <summary>
    ''' Marks the current asset consumed after a second, separate password check. It sends an
    ''' ItemDelete observation built from mDBRow, so btnEdit must have set that row.
    ''' </summary>
    Private Sub btnRmvFrmChmArea_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnRmvFrmChmArea.Click

        Dim xCancelled As Boolean = False
        Dim ok As Boolean = CheckPasswordEntry(App.Configuration.InstalledResourceCode2, xCancelled)

        If ok Then

            AppLogger.LogMsgUncond(RenleTro.Logger.LogLevel.DebugInfo, "Removing asset id: " & mDBRow.recordId)

            Dim newObservation As Observation

            newObservation = New Observation

            With newObservation

                .ObservationTime = Now
                .EPCData = mDBRow.RFIDEPC
                .SerializedTID = ""
                ' Antenna 1, RSSI 0, filter value 0 and type 1 are fixed here, because the asset
                ' is removed without reading its tag.
                .Antenna = 1
                .RSSI = 0
                .StationName = mCoreAuthResponse.Name
                .ObsType = Observation.ObservationType.ItemDelete
                .UserId = ""
                .TagFilterValue = 0
                .TagType = 1
                .Facility = App.Configuration.FacilityId ' Was : newTag.FacilityId
                .ChemArea = App.Configuration.ChemAreaId
                .SpheraID = mDBRow.SpheraID
                .CASNumber = mDBRow.CASNumber
                .ErrorCode = 0
                .FromFacility = 0
                .FromChemArea = 0
                .Code1 = String.Empty
                If mDBRow.IsRemarksNull Then
                    .Notes = String.Empty
                Else
                    .Notes = mDBRow.Remarks
                End If
                .FieldName = String.Empty
                .FieldValue = String.Empty
                ' The name comes from txtName, not from the stored row.
                .Name = txtName.Text
                .SelrozoImport = mDBRow.SelrozoImport
                .MfrId = mDBRow.MFRId
                .MfrName = mDBRow.MFRName
                ' The status "Consumed" together with Quantity 0 is what the asset loader filters
                ' out, so the asset leaves the grid after the reload below.
                .Status = "Consumed"
                .Quantity = 0
                .UOM = mDBRow.UOM
                .ConsumeDate = Now  ' for all other types default to "date/time now" .. else set to default date like this
                .ApprovedUse = mDBRow.ApprovedUse


            End With
            AppLogger.LogMsgUncond(RenleTro.Logger.LogLevel.DebugInfo, "About to remove asset : " & newObservation.EPCData)
            Dim OK2Go As Boolean = False
            ' The result of LogObservation decides the next step. Success returns to Ready and
            ' reloads the assets, and failure switches to the Error_Database mode. The log line
            ' after the call is written either way.
            OK2Go = mCoreCtrl.LogObservation(newObservation)
            AppLogger.LogMsgUncond(RenleTro.Logger.LogLevel.DebugInfo, "Asset removed : " & newObservation.EPCData)
            If OK2Go Then
                SetRunMode(RunModes.Ready)
                GetAssets()
            Else
                SetRunMode(RunModes.Error_Database)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows the panel for picking a new chemical area. Any exception is discarded.
    ''' </summary>
    Private Sub btnTransferChem_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnTransferChem.Click

        Try

            SetRunMode(RunModes.NewChemAreaShow)

        Catch ex As Exception
        End Try

    End Sub

    ''' <summary>
    ''' Moves the current asset (mDBRow) to the area selected in GridView2, using an ItemMove
    ''' observation. The first selected row of GridView2 gives the destination, and the asset's own
    ''' Facility and ChemArea are recorded as the source.
    ''' </summary>
    Private Sub btnAssgnNewChemAreaOK_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAssgnNewChemAreaOK.Click

        Try

            Dim selectedIndexes() As Integer = GridView2.GetSelectedRows
            Dim t As LabTrk128 = Nothing

            PnlDBRow = DirectCast(GridView2.GetDataRow(selectedIndexes(0)), dsAssets.tblChemAreaRow)

            If Not mDBRow Is Nothing Then

                Try
                    ' Decodes the stored EPC to recover its filter value and tag type. A decode
                    ' that throws or returns Nothing falls back to filter 0 and type 1 below.
                    t = LabTrk128.TryConvertTagHexToEPCEncoding(mDBRow.RFIDEPC)
                Catch ex As Exception
                End Try

                Dim xObs As New Observation

                With xObs

                    .ObservationTime = Now
                    .EPCData = mDBRow.RFIDEPC
                    ' Nullable columns are checked before they are read, because typed-dataset
                    ' getters throw on DBNull.
                    If mDBRow.IsRFIDTIDNull Then
                        .SerializedTID = String.Empty
                    Else
                        .SerializedTID = mDBRow.RFIDTID
                    End If
                    .Antenna = 0
                    .RSSI = 0
                    .StationName = mCoreAuthResponse.Name
                    .ObsType = Observation.ObservationType.ItemMove
                    .UserId = ""
                    If Not t Is Nothing Then
                        .TagFilterValue = t.FilterValue
                        .TagType = t.TagType
                    Else
                        .TagFilterValue = 0
                        .TagType = 1  ' TagType.Item
                    End If
                    .Facility = App.Configuration.FacilityId ' Was : newTag.FacilityId
                    .SpheraID = mDBRow.SpheraID
                    If mDBRow.IsCASNumberNull Then
                        .CASNumber = String.Empty
                    Else
                        .CASNumber = mDBRow.CASNumber
                    End If
                    .ErrorCode = 0
                    .FromFacility = mDBRow.Facility
                    .Code1 = String.Empty
                    If mDBRow.IsRemarksNull Then
                        .Notes = String.Empty
                    Else
                        .Notes = mDBRow.Remarks
                    End If
                    .FieldName = String.Empty
                    .FieldValue = String.Empty
                    .Name = txtName.Text
                    .SelrozoImport = mDBRow.SelrozoImport
                    .MfrId = mDBRow.MFRId
                    .MfrName = mDBRow.MFRName
                    ' Status and quantity are copied unchanged, so a move keeps the asset active.
                    .Status = mDBRow.Status
                    .Quantity = mDBRow.Quantity
                    .UOM = mDBRow.UOM
                    ' Moves are not consumption, so ConsumeDate gets DefaultDate instead of the
                    ' current time.
                    .ConsumeDate = DefaultDate  ' for all other types default to "date/time now" .. else set to default date like this
                    .ApprovedUse = mDBRow.ApprovedUse
                    .FromChemArea = mDBRow.ChemArea
                    .ChemArea = PnlDBRow.ChemAreaId

                End With

                ' The return value is not checked: the grid reloads and the mode returns to Ready
                ' whatever the result.
                mCoreCtrl.LogObservation(xObs)

                ' The reload keeps only assets in the configured area, so an asset moved elsewhere
                ' drops out once the core reports its new area.
                GetAssets()

            End If
            ' Runs even when no asset was selected, so the panel always closes.
            SetRunMode(RunModes.Ready)

        Catch ex As Exception
            AppLogger.LogMsg(RenleTro.Logger.LogLevel.WARN, "In {0}, exception : {1}", Me.Text, ex.Message + NewLine + ex.ToString)
        End Try

    End Sub

    Private Sub btnAsgnChemAreaExit_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnAsgnChemAreaExit.Click

        SetRunMode(RunModes.NewChemAreaHide)

    End Sub

    ''' <summary>
    ''' Previews the asset report modally, bound to the AssetMaster rows already loaded in
    ''' ds_Assets. The report therefore lists the filtered assets of the configured area, stamped
    ''' with the current time. The screen returns to Ready after the preview closes.
    ''' </summary>
    Private Sub btnReport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnReport.Click

        Dim rpt As frmReport = Nothing
        Dim printTool As ReportPrintTool

        SetControlVisibility("Report", RunModes.Initializing)

        rpt = New frmReport
        rpt.rlblCurDte.Text = CStr(Now)

        DataManager.InitializeDataAdapters()

        rpt.DataSource = ds_Assets
        rpt.DataMember = "AssetMaster"
        printTool = New ReportPrintTool(rpt, False)
        printTool.ShowPreviewDialog()

        printTool.Dispose()

        SetRunMode(RunModes.Ready)

    End Sub

    ''' <summary>
    ''' Goes back one screen depending on the mode. New-record and tag-write modes return to the
    ''' new-chemical panel, edit mode returns to the detail panel, and any other mode goes to Ready
    ''' through btnCancel_Click.
    ''' </summary>
    Private Sub btnClear_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClear.Click

        DisablePanels()


        If currentMode = RunModes.NewRecord Or currentMode = RunModes.LookForTagToWrite Then

            SetRunMode(RunModes.DisplayPanelNewChem)

        ElseIf currentMode = RunModes.EditRecord Then

            SetRunMode(RunModes.DisplayPanel)

        Else
            AppLogger.LogMsg(RenleTro.Logger.LogLevel.DebugInfo, "Default mode.Ready - Currmode = {0}", currentMode.ToString)
            btnCancel_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Does the same as btnReport_Click from the menu: a modal preview of the loaded AssetMaster
    ''' rows, then a return to Ready.
    ''' </summary>
    Private Sub mnuRptInventory_Click(ByVal sender As Object, ByVal e As EventArgs) Handles mnuRptInventory.Click

        Dim rpt As frmReport = Nothing
        Dim printTool As ReportPrintTool

        SetControlVisibility("Report", RunModes.Initializing)

        rpt = New frmReport
        rpt.rlblCurDte.Text = CStr(Now)

        DataManager.InitializeDataAdapters()

        rpt.DataSource = ds_Assets
        rpt.DataMember = "AssetMaster"
        printTool = New ReportPrintTool(rpt, False)
        printTool.ShowPreviewDialog()

        printTool.Dispose()

        SetRunMode(RunModes.Ready)

    End Sub

#End Region


End Class
