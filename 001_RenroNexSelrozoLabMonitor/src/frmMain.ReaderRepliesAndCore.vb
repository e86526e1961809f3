Imports RenleTro
Imports RenleTro.FTDI
Imports RenleTro.Logger
Imports RenleTro.Selrozo.Core
Imports RenleTro.RFID.ThingMagic
Imports RenleTro.Windows.Forms
Imports RenroNex.Selrozo.TagStructure
Imports RenleTro.RFID.EPCglobal.TDS
Imports RenleTro.RFID.EPCglobal
Imports RenleTro.Windows.Forms.TextBoxKeyboardControl
Imports System.ComponentModel
Imports RenleTro.Selrozo.Core.Observation
Imports RenleTro.Windows.Forms.ComboBoxUomControl
Imports DevExpress.XtraEditors
Imports DevExpress.XtraGrid
Imports DevExpress.XtraEditors.Repository
Imports DevExpress.Data.Helpers

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    '' RFID 
    Private mRFIDCtrl As MXeControl
    Dim ls_readEpc As LabTrk128
    Dim ls_writeEpc As LabTrk128
    Dim ls_tagEpc As String
    Private mCurrentRunMode As RunModes

    '' Flash the RFID indicator while writing or killing a tag

    '' Core State Variables
    '' Local DataSet
    Private mSelectedMaterial As SpheraChemical
    Dim mSelectedAssetDetailRecord As dsAssets.AssetMasterRow

    Private Sub RFID_EPCWriteComplete(sender As MXeControl, success As Boolean, epc As EPCEncoding, msg As String)

        '' This event procedure is called from another thread.  If it is,
        '' then we need to invoke the event procedure on the correct thread.
        '' in this case, if InvokeRequired = True then we invoke this event
        '' proc passing the sender and evnet agurments, otherwise, it means
        '' that this event procedure IS being called from the correct thread, 
        '' so just process the event. This is common for WinForms applications

        Try
            If InvokeRequired Then
                ' BeginInvoke queues this same handler on the UI thread with the same arguments
                ' and returns at once. The branch below therefore runs later, never on the
                ' reader's thread.
                Me.BeginInvoke(New MXeControl.WriteDataResponseDelegate(AddressOf RFID_EPCWriteComplete), sender, success, epc, msg)
            Else
                If success = True Then
                    ' The mode must change before StartTagVerify, because that method picks its
                    ' timeout from mCurrentRunMode. In VerifyingTag the read gets 3000 ms instead
                    ' of 5000 ms.
                    SetRunMode(RunModes.VerifyingTag)
                    ' DoEvents lets the new mode show on screen before the read starts.
                    System.Windows.Forms.Application.DoEvents()
                    StartTagVerify()

                Else
                    WriteFailed(msg)
                End If
            End If

        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.WRN, "{0}.{1}:  {2}", Me.Text, "RFID_EPCWrite", ex.ToString + vbCrLf + ex.ToString)
        End Try

    End Sub

    Private Sub RFID_KillTagComplete(sender As MXeControl, tagData() As UShort, success As Boolean, msg As String)

        '' This event procedure is called from another thread.  If it is,
        '' then we need to invoke the event procedure on the correct thread.
        '' in this case, if InvokeRequired = True then we invoke this event
        '' proc passing the sender and evnet agurments, otherwise, it means
        '' that this event procedure IS being called from the correct thread, 
        '' so just process the event. This is common for WinForms applications

        Dim ldberr As Boolean = False

        Try
            If InvokeRequired Then
                Me.BeginInvoke(New MXeControl.KillTagResponseDelegate(AddressOf RFID_KillTagComplete), sender, tagData, success, msg)
            Else
                Dim retEpc As LabTrk128 = Nothing
                ' A kill also counts as done when the message reports the operation ended or
                ' completed, even with success False. The null check keeps Contains from throwing
                ' when the reader sends no message.
                If success OrElse (msg IsNot Nothing AndAlso (msg.Contains("Operation Ended") OrElse msg.Contains("Operation completed"))) Then
                    ' The tag killed successfully Or we sent this back no matter what (in Index Mode)
                    AppLogger.LogMsgUncond(LogLevel.DBG, "Tag Kill Succeeded: " + ls_tagEpc)

                    '' Decode the data to Determine if it is really an EPC Tag of one of our depths.
                    retEpc = LabTrk128.TryConvertTagDataToLabTrk128(tagData)

                    ' If the returned tag data does not decode, the EPC last written from this
                    ' form is used instead.
                    If retEpc Is Nothing Then
                        retEpc = ls_writeEpc
                    End If
                    ' Both sources are empty, so nothing is logged and the run mode is left
                    ' unchanged. Only the warning below records the event.
                    If retEpc Is Nothing Then
                        ' FAIL!
                        ' Must have already been processed (i.e. a repeat)
                        success = False
                        msg = "Tag Already Retired (Killed)."
                        AppLogger.LogMsgUncond(LogLevel.WRN, "Tag Kill Failed for " + ls_tagEpc + ": " + msg)
                    Else
                        ' From here on, mSelectedAssetDetailRecord and mCoreAuthResponse are read
                        ' directly, so both must be set when a kill completes. The catch below
                        ' logs any exception this causes.
                        Dim NewEpc As String = retEpc.GetHexStringFull
                        Dim otObservation As New Observation
                        With otObservation
                            .ObservationTime = Now
                            .EPCData = NewEpc                                               'Example: "3045180A21800000006E7AA0"
                            .SerializedTID = ""                                             'Used for Serialized Tags HEXWORD_ST tid
                            .Antenna = 1                                                    'Observed Antenna
                            .RSSI = 0
                            .StationName = mCoreAuthResponse.Name           '"[Station]"
                            .ObsType = ObservationType.TagDelete
                            .UserId = "Manager-85342"                                              'User ID account if available -> Login Name
                            .TagFilterValue = retEpc.FilterValue            'Tag Filter Value
                            .TagType = retEpc.TagType
                            .Facility = App.Configuration.FacilityId
                            .ChemArea = App.Configuration.ChemAreaId
                            .SpheraID = retEpc.SpheraID
                            .CASNumber = mDBRow.CASNumber
                            .ErrorCode = 0
                            .FromFacility = 0                                               'Facility the material is transferred from (typically unused)
                            .FromChemArea = 0                                               'Chem Area the material is transferred from (typically unused)
                            .Code1 = String.Empty
                            If mDBRow.IsRemarksNull Then
                                .Notes = String.Empty
                            Else
                                .Notes = mDBRow.Remarks
                            End If
                            .FieldName = String.Empty                                       'when admin is changing a lookup field value (table column NAME)
                            .FieldValue = String.Empty                                      'when admin is changing a lookup field value (table column VALUE)
                            .Name = txtName.Text
                            .SelrozoImport = mDBRow.SelrozoImport
                            .MfrId = mDBRow.MFRId
                            .MfrName = mDBRow.MFRName
                            .Status = "Active"
                            .Quantity = 0
                            .UOM = mDBRow.UOM
                            .ConsumeDate = Now
                            .ApprovedUse = mDBRow.ApprovedUse
                        End With
                        AppLogger.LogMsgUncond(LogLevel.DBG, "SENDING NEW MANUAL OBSERVATION for tag " + otObservation.EPCData)
                        ' The form treats a True return as a stored observation. It goes to Ready
                        ' and clears the fields only then; any other result leaves it in
                        ' Error_Database with the fields kept.
                        ldberr = mCoreCtrl.LogObservation(otObservation)
                        AppLogger.LogMsgUncond(LogLevel.DBG, "CLEARED DB INSERTION for tag " + otObservation.EPCData)
                        If ldberr Then
                            SetRunMode(RunModes.Ready)
                            ResetFields()
                        Else
                            SetRunMode(RunModes.Error_Database)
                        End If
                    End If
                Else
                    ' Tag kill failed.  Sender gave us an error message.
                    lblMessage.Text = "Attempt to disable the RFID Tag failed, tag not disabled."

                    BigMessageBox.Show("Attempt to alter the tag failed." + vbCrLf + "Tag not disabled." + vbCrLf + vbCrLf + "Please try again.", "Tag reference Failure", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))

                    SetRunMode(RunModes.EditRecord)
                End If
            End If
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.WRN, "{0}.{1}:  {2}", Me.Text, "RFID_KillTagComplete", ex.ToString + vbCrLf + ex.ToString)
        End Try

    End Sub

    Private Sub WriteFailed(Optional msg As String = " ")

        Try
            ' The read EPC is cleared on a write failure, so the next attempt does not reuse it.
            ls_readEpc = Nothing
            SetRunMode(RunModes.WriteFailed)
            ' With the default msg of " ", the text reads "RFID Write Error -  .  Try again.
            ' Please."
            lblMessage.Text = "RFID Write Error - " + msg + ".  Try again.  Please."
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.WRN, "{0}.{1}:  {2}", Me.Text, "WriteFailed", ex.ToString)
        End Try
    End Sub

    Private Sub RFID_exe_timeout(sender As MXeControl)

        '' this event is raised if the MXe does not respond to a command after 8 seconds.
        '' we can use this event to clean up a failed operation inside our application and
        '' present the user a message to retry.  Remember, this is invoked from another thread,
        '' probably the MicroReader core thread, watch the BeginInvoke usage here!

        Try
            If InvokeRequired Then
                Me.BeginInvoke(New MXeControl.RFIDProcessTimeoutDelegate(AddressOf RFID_exe_timeout), sender)
            Else

                AppLogger.LogMsg(LogLevel.DBG, "{0}: RFID_Command_Timeout.", currentMode.ToString)
                ' A timeout during either verify mode ends in VerifyTagFailed rather than Ready.
                If currentMode = RunModes.VerifyingTag Or currentMode = RunModes.ReVerifyTag Then
                    SetRunMode(RunModes.VerifyTagFailed)

                ElseIf currentMode = RunModes.LookForTagToWrite Then
                    lblMessage.Text = "RFID Tag Not Found!  Please set a transportation record down, then try again."
                    ' When no tag is found while writing, the form returns to NewRecord so the
                    ' entered record can be written again.
                    SetRunMode(RunModes.NewRecord)

                ElseIf currentMode = RunModes.LookForTagToKill Then
                    lblMessage.Text = "RFID Tag Not Found!  Please set a transportation record down, then try again."
                    ' TagNotFound is set first and then replaced by EditRecord, so the form ends
                    ' up back on the record whose tag was to be killed.
                    SetRunMode(RunModes.TagNotFound)
                    SetRunMode(RunModes.EditRecord)

                Else
                    ' A timeout in any other mode passes through TagNotFound and ends in Ready.
                    SetRunMode(RunModes.TagNotFound)
                    SetRunMode(RunModes.Ready)
                End If

            End If
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.WRN, "{0}.{1}:  {2}", Me.Text, "RFID_exe_timeout", ex.ToString)
        End Try

    End Sub

    Private Sub StartTagVerify()

        Try
            If currentMode = RunModes.VerifyingTag Or currentMode = RunModes.ReVerifyTag Then
                ' Verify reads use a 3000 ms timeout. Every other read uses 5000 ms.
                mRFID.StartReadTag(3000)
                AppLogger.LogMsgUncond(LogLevel.DBG, "{0}.{1} - Started", Me.Text, "StartTagVerify")
            Else
                mRFID.StartReadTag(5000)
            End If
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.WRN, "{0}.{1}:  {2}", Me.Text, "StartTagVerify", ex.ToString)
        End Try

    End Sub

    Private Sub SuspendTagVerify()
        Try
            mRFID.StopReadTag()
            ' Stopping the read also stops the flash timer and leaves the RFID indicator light
            ' green, whatever colour the last flash left it.
            tmrFlash.Enabled = False
            lblRFIDState.BackColor = Color.LightGreen
        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.WRN, "{0}.{1}:  {2}", Me.Text, "SuspendTagVerify", ex.ToString)
        End Try
    End Sub

    Private Sub StartCore(coreArg As String)

        '' An important step here, for CoreClientControl.StartCore() one must pass in 
        '' the endpoint name (that way you can have many endpoints on many machines and 
        '' not worry about IP addresses).  If the core is running on your local machine
        '' on a USB port, (or BT) you can often start the core (StartCore) with a null/blank
        '' argument, no endpoint name.  This is not advised, but possible.  

        Try
            ' Any existing control is shut down before the new one is made. The 500 ms pause comes
            ' between that shutdown and the new connection.
            If mCoreCtrl IsNot Nothing Then
                RemoveHandler mCoreCtrl.ConnectionStatusChanged, AddressOf CoreConnStatusChanged
                RemoveHandler mCoreCtrl.AuthenticationChanged, AddressOf CoreAuthStateChanged
                mCoreCtrl.Shutdown()
                System.Threading.Thread.Sleep(500)
                mCoreCtrl = Nothing
            End If

            AppLogger.LogMsg(LogLevel.DBG, "{0} - Connecting to endpoint: [{1}]", Me.Name, App.Configuration.CoreEndPointName)
            ' The endpoint name always comes from the configuration. coreArg is passed through as
            ' given.
            mCoreCtrl = New CoreClientControl(App.Configuration.CoreEndPointName, coreArg)
            ' Both handlers are attached before Start, so status and auth events raised during
            ' start-up reach the form.
            AddHandler mCoreCtrl.ConnectionStatusChanged, AddressOf CoreConnStatusChanged
            AddHandler mCoreCtrl.AuthenticationChanged, AddressOf CoreAuthStateChanged

            AppLogger.LogMsg(LogLevel.DBG, "Starting CoreClientControl")
            mCoreCtrl.Start()

        Catch ex As Exception

            AppLogger.LogMsg(LogLevel.ERR, "Exception during CoreClientControl.Start, LabMonitor will be terminated.\n{0}", ex.Message + ex.ToString)
            BigMessageBox.Show("Exception during CoreClientControl.Start, LabMonitor will be terminated." + ex.Message,
                 "Ending LabTrak Lab Monitor", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
            System.Windows.Forms.Application.Exit()
        End Try
    End Sub

    Private Sub StopCore()

        Try
            If mCoreCtrl IsNot Nothing Then
                ' The handlers are removed first, so events raised while shutting down no longer
                ' reach the form.
                RemoveHandler mCoreCtrl.ConnectionStatusChanged, AddressOf CoreConnStatusChanged
                RemoveHandler mCoreCtrl.AuthenticationChanged, AddressOf CoreAuthStateChanged
                ' ShutdownWithWait(2000), a 2500 ms sleep and a final Shutdown block the calling
                ' thread for at least about 4.5 s.
                mCoreCtrl.ShutdownWithWait(2000)
                System.Threading.Thread.Sleep(2500)
                mCoreCtrl.Shutdown()
            End If

            ' This runs even when no control existed, so StopCore can be called more than once.
            mCoreCtrl = Nothing
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "Exception during CoreClientControl.StopCore \n{0}", ex.Message + vbCrLf + ex.ToString)
        End Try

    End Sub


    Private Sub CoreConnStatusChanged(sender As Object, connected As Boolean)

        Try
            If InvokeRequired Then
                '' This event procedure is called from another thread.  If it is,
                '' then we need to invoke the event procedure on the correct thread.
                '' in this case, if InvokeRequired = True then we invoke this event
                '' proc passing the sender and event arguments, otherwise, it means
                '' that this event procedure IS being called from the correct thread, 
                '' so just process the event. This is common for WinForms applications
                Me.BeginInvoke(New CoreClientControl.ConnectionStatusChangedDelegate(AddressOf CoreConnStatusChanged), sender, connected)
            Else

                ' CoreAuthStateChanged reads this flag to mark the auth message as disconnected.
                mCoreConnected = connected

                If mCoreConnected Then

                    ' The label's Tag must hold a format string with a {0} slot. A missing Tag
                    ' throws here, and the catch below logs it.
                    lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString, "CONNECTED")
                    lblCoreStatus.BackColor = Color.LimeGreen

                Else
                    lblCoreStatus.Text = String.Format(lblCoreStatus.Tag.ToString, "DISCONNECTED")
                    lblCoreStatus.BackColor = Color.Red


                End If


            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "CoreConnStatusChanged:\n{0}", ex.Message + vbCrLf + ex.ToString)
        End Try


    End Sub

    Private Sub CoreAuthStateChanged(sender As Object, authResponse As CoreAuthResponse)

        Try

            If InvokeRequired Then
                '' This event procedure is called from another thread.  If it is,
                '' then we need to invoke the event procedure on the correct thread.
                '' in this case, if InvokeRequired = True then we invoke this event
                '' proc passing the sender and event arguments, otherwise, it means
                '' that this event procedure IS being called from the correct thread, 
                '' so just process the event. This is common for WinForms applications
                Me.BeginInvoke(New CoreClientControl.AuthenticationChangedDelegate(AddressOf CoreAuthStateChanged), sender, authResponse)
            Else


                '' NOTE 1: When we first connect with the server, if we have a CoreName and Core PW in the
                '' configuration file, that information is passed to the core
                '' When we get the first auth response, if it is an error state (i.e. IsError = TRUE), then 
                '' there is no stored authentication for this client and we have to show a login dialog
                '' Login dialogs are not implemented in this example, in a future version, a login dialog
                '' will be added.
                '' A more sophisticated application can keep track of the user's authentication rights 
                '' and notify the user at the right time if they do not have the rights to perform an 
                '' action.
                ''
                '' NOTE 2: The authenticatoin response event (AuthStatusChanged) may be raised
                '' even when you are not asking for a new authentication.  This is becuase repeated
                '' connect/disconnect events can trigger a new authentication as you either
                '' a) lose the connection and the cached AuthenticationResponse expires 
                '' b) reconncet to the server inspite of a server failure / reboot.  When the server/core
                '' comes back online, $LabTrak$ will automatically reattach to it.  If you have cred's
                '' stored in the "Ap.cnfg" file ([Core] section), LabTrak will log into the core and
                '' you can start using the core again when you are reconnected.

                If authResponse Is Nothing Then
                    ' A missing response is replaced by a LOGIN_FAILED response, so the code below
                    ' never works on Nothing.
                    authResponse = New CoreAuthResponse(RenleTro.Selrozo.Core.ErrorCode.NotAuthorized, "Authentication Failed.  Try again Later.")
                End If

                '' for FR 23:  Always show the status of the Last authentication attempt.
                If Not mCoreConnected Then
                    ' This uses the last connection event seen. The text is appended to the
                    ' response object that is then stored in mCoreAuthResponse.
                    authResponse.ErrMsg += "  (DISCONNECTED)"
                End If

                mCoreAuthResponse = authResponse
                mCoreAuthenticated = Not authResponse.IsError

                If mCoreAuthenticated Then

                    '' since we are now authenticated, no we can presume that our session and our
                    '' connection to the server is valid, so we can finally attach our data to the server.
                    If ds_Assets.tblUOM IsNot Nothing AndAlso ds_Assets.tblUOM.Rows.Count = 0 Then
                        GetUOMs()
                    End If

                    If ds_Assets.tblChemArea IsNot Nothing AndAlso ds_Assets.tblChemArea.Count = 0 Then
                        GetAssociatedChemArea()
                    End If

                    If ds_Assets.tblFacilities IsNot Nothing AndAlso ds_Assets.tblFacilities.Count = 0 Then
                        GetFacilities()
                    End If

                    GetAssets()

                    ' Every successful authentication clears the fields and returns the form to
                    ' Ready, including any record being edited.
                    ResetFields()
                    SetRunMode(RunModes.Ready)
                Else
                    '' not authenticated, we cannot request a new auth token, so our session must be expired.
                    SetRunMode(RunModes.Initializing)
                End If

            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "CoreAuthStateChanged:\n{0}", ex.Message + vbCrLf + ex.ToString)
        End Try


    End Sub

#Region " Core Interaction "

    Private Sub GetMaterial(CASNumber As String, MfrTrackingID As String)

        Try

            ' This is cleared first, so a failed or rejected lookup leaves no earlier material
            ' selected.
            mChemicalData = Nothing

            ' When not connected, nothing is shown and no material stays selected.
            If mCoreCtrl.IsConnected Then

                Dim lMat As SpheraChemical = Nothing

                ' The lookup uses the Sphera Id text box, which must be numeric before CInt below.
                ' CASNumber and MfrTrackingID are not read.
                If Not IsNumeric(txtSpheraId.Text) Then
                    BigMessageBox.Show("Invalid Sphera Id.", "Search Criteria", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                    txtSpheraId.Focus()
                    txtSpheraId.SelectAll()
                    Exit Sub
                End If


                lMat = mCoreCtrl.Sphera_GetMaterial(App.Configuration.FacilityId, CInt(txtSpheraId.Text))


                If lMat IsNot Nothing Then

                    If lMat.IsError Then
                        BigMessageBox.Show("Request failed: " + lMat.ErrMsg, "Request Status", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                    Else
                        ' Choosing a new material drops the asset record it was paired with.
                        mDBRow = Nothing
                        mChemicalData = lMat

                        txtName.Text = lMat.Name
                        txtSpheraId.Text = lMat.SpheraID.ToString
                        txtMfrId.Text = lMat.MFRId.ToString
                        txtMFRName.Text = lMat.MFRName
                        ' The chem area shown comes from the configuration, not from the returned
                        ' material.
                        txtChemArea.Text = App.Configuration.ChemAreaId.ToString
                        txtCAS.Text = lMat.CASNumber

                    End If
                Else
                    BigMessageBox.Show("No material found with provided parameters.", "Request Status", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))

                End If

            End If


        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "GetMaterial:  {0}", ex.Message + vbCrLf + ex.ToString)
        End Try


    End Sub

    Private Sub GetFacilities()

        Try
            If mCoreCtrl IsNot Nothing AndAlso mCoreCtrl.IsConnected Then
                Dim fr As SpheraFacilityListResponse = Nothing
                Dim fc As dsAssets.tblFacilitiesRow = Nothing

                fr = mCoreCtrl.GetSpheraFacilities("IL")

                ' The existing rows are kept unless the response holds at least one facility. An
                ' error or an empty list leaves the old table as it was.
                If fr IsNot Nothing AndAlso Not fr.IsError AndAlso fr.FacilityList IsNot Nothing AndAlso fr.FacilityList.Count > 0 Then
                    ' The table is cleared and refilled in full. AcceptChanges then marks every
                    ' new row as unchanged.
                    ds_Assets.tblFacilities.Clear()
                    For Each l As SpheraFaciliy In fr.FacilityList
                        fc = ds_Assets.tblFacilities.NewtblFacilitiesRow
                        fc.FacilityId = l.FacilityId
                        fc.FacilityName = l.Name
                        fc.EndEdit()
                        ds_Assets.tblFacilities.Rows.Add(fc)
                    Next
                    ds_Assets.tblFacilities.AcceptChanges()
                End If
            End If


        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "Exception during GetFacilities:\n{0}", ex.Message + vbCrLf + ex.ToString)
        End Try

    End Sub

    Private Sub GetUOMs()

        Try
            ' Unlike GetFacilities, this reads mCoreCtrl without a null check, so it relies on the
            ' core control already existing.
            If mCoreCtrl.IsConnected Then
                Dim tsk As CoreTableMasterResponse = Nothing
                Dim tmr As dsAssets.tblUOMRow = Nothing

                ' The response is read only when the call returns True. A False return or an error
                ' response leaves the current rows in place.
                If mCoreCtrl.TableMaster_GetByTableName("UnitsofMeasure", tsk) Then
                    If tsk IsNot Nothing AndAlso Not tsk.IsError AndAlso tsk.TableMasterList.Count > 0 Then
                        ds_Assets.tblUOM.Clear()
                        For Each tm As TableMaster In tsk.TableMasterList
                            ' The entry named after the table itself and any entry whose status is
                            ' not Active are left out.
                            If tm.TableEntry <> "UnitsofMeasure" AndAlso tm.Status = "Active" Then
                                tmr = ds_Assets.tblUOM.NewtblUOMRow
                                tmr.RecordId = tm.RecordId
                                tmr.TableName = tm.TableName
                                tmr.TableEntry = tm.TableEntry
                                tmr.Description = tm.Description
                                tmr.Status = tm.Status
                                tmr.TimeStamp = tm.TimeStamp
                                ds_Assets.tblUOM.Rows.Add(tmr)
                            End If
                        Next
                        ds_Assets.tblUOM.AcceptChanges()

                        ' The combo is bound only after the table is filled. It shows Description
                        ' and returns TableEntry as its value.
                        cboUOM.DataSource = ds_Assets.tblUOM
                        cboUOM.DisplayMember = "Description"
                        cboUOM.ValueMember = "TableEntry"


                    End If
                End If
            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.ERR, "{0} Exception during GetTableMaster:\n{1}", Me.Name, ex.Message + vbCrLf + ex.ToString)
        End Try

    End Sub

#End Region


End Class
