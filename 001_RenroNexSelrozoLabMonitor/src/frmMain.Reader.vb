' Runs one RFID reader from the main form and ties the tags it reads to asset rows and to the Core
' service. StartReader builds a new MXeControl on mRFID_Port, attaches handlers through WireEvents
' and starts it. StopHardware detaches those handlers with RemoveHandlers, shuts the reader down
' and drops the reference. The three reader handlers shown here re-post themselves to the UI
' thread with BeginInvoke before they touch any control, and ProcessRFIDTagsRead branches on
' currentMode to look up, write, kill or verify a tag. SaveAsset copies the edited screen fields
' into mDBRow and, when the row changed, upserts it to Core.
Imports System.Runtime.CompilerServices
Imports RenroNex.Selrozo.LabMonitor.Protection.RuntimeSupport
Imports RenroNex.Selrozo.TagStructure
Imports RenleTro.Logger
Imports RenleTro.RFID.EPCglobal.TDS
Imports RenleTro.RFID.ThingMagic.C1G2
Imports RenleTro.RFID.ThingMagic
Imports RenleTro.Selrozo.Core
Imports RenleTro.Windows.Forms
Imports RenleTro

Partial Public Class frmMain
    Inherits Form


#Region " Method Definitions "

    ''' <summary>
    ''' Resets the data fields on the screen.
    ''' </summary>
    Private Sub ResetFields()

        ' Clears every text box, the unit-of-measure selection and the import flag; a failure is
        ' logged, not raised.
        If CheckGate(56) Then
            Try
                txtSpl_Inst.Text = String.Empty
                txtName.Text = String.Empty
                txtSpheraId.Text = String.Empty
                txtChemArea.Text = String.Empty
                txtMfrId.Text = String.Empty
                txtMFRName.Text = String.Empty
                txtApprovedUse.Text = String.Empty
                txtCAS.Text = String.Empty
                txtQuantity.Text = String.Empty
                ' An index of -1 leaves the combo with no selected item.
                cboUOM.SelectedIndex = -1
                chkSelrozoImport.Checked = False
                txtRFID_EPC.Text = String.Empty
                txtRFIDTagData.Text = String.Empty

            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, GetString(9200), Me.Text, ex.Message + GetString(3504) + ex.ToString)
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Save dataset changes to the database.
    ''' </summary>
    ''' <returns></returns>
    Private Function SaveAsset() As Boolean
        ' rVal becomes True only when the Core upsert runs and succeeds, so a row with no changes,
        ' where no upsert happens, also returns False.
        Dim rVal As Boolean = False

        Try

            'Get Row
            Dim thisRow As dsAssets.AssetMasterRow = mDBRow

            'Make changes
            thisRow.BeginEdit()

            ' Each field is assigned only when the screen value differs, so values that match add
            ' no edit to the row.
            If Not txtName.Text = thisRow.Name Then
                thisRow.Name = txtName.Text
            End If

            ' CInt throws on an empty or non-numeric quantity, for example "" or "abc"; the catch
            ' at the bottom logs it and SaveAsset returns False.
            If CInt(txtQuantity.Text) <> thisRow.Quantity Then
                thisRow.Quantity = CInt(txtQuantity.Text)
            End If

            ' The displayed text is what gets compared, while the value written is the combo's
            ' SelectedValue.
            If Not cboUOM.Text.ToString = thisRow.UOM Then
                thisRow.UOM = cboUOM.SelectedValue.ToString
            End If

            If Not chkSelrozoImport.Checked = thisRow.SelrozoImport Then
                thisRow.SelrozoImport = chkSelrozoImport.Checked
            End If

            ' Check if Remarks is not empty
            If thisRow.IsRemarksNull Then
                ' A null Remarks stays null when the box is blank or only spaces; otherwise the
                ' trimmed text is stored, so " note " is saved as "note".
                If Not String.IsNullOrEmpty(txtSpl_Inst.Text.Trim) Then
                    thisRow.Remarks = txtSpl_Inst.Text.Trim
                End If
            Else
                If Not thisRow.Remarks = txtSpl_Inst.Text.Trim Then
                    thisRow.Remarks = txtSpl_Inst.Text.Trim
                End If
            End If

            thisRow.EndEdit()

            ' Clearing thisRow drops only the local reference; mDBRow still holds the edited row.
            thisRow = Nothing

            'Let's update core DB
            If mDBRow.RowState = DataRowState.Modified Then

                Dim asmrResponse As RenleTro.Selrozo.Core.CoreResponse = Nothing
                ' Only RFIDEPC, Name, ApprovedUse, Quantity, UOM, SelrozoImport and Remarks are
                ' copied into the Core record, and Remarks is left unset when the row's value is
                ' null.
                Dim newAssetMaster As New RenleTro.Selrozo.Core.AssetMaster
                With newAssetMaster
                    .RFIDEPC = mDBRow.RFIDEPC
                    .Name = mDBRow.Name
                    .ApprovedUse = mDBRow.ApprovedUse
                    .Quantity = mDBRow.Quantity
                    .UOM = mDBRow.UOM
                    .SelrozoImport = mDBRow.SelrozoImport
                    If Not mDBRow.IsRemarksNull Then
                        .Remarks = mDBRow.Remarks
                    End If
                End With

                ' The call reports whether it went through and fills asmrResponse with the
                ' service's reply; SaveAsset returns True only when both are good.
                rVal = mCoreCtrl.AssetMaster_UpSert(newAssetMaster, asmrResponse)
                If rVal Then
                    'Got message?
                    If asmrResponse Is Nothing OrElse asmrResponse.IsError Then
                        rVal = False
                        ' An error reply is shown, copied into lastMsg with tmrClearMsg enabled,
                        ' and puts the form into Error_Database mode.
                        BigMessageBox.Show(GetString(9284) & asmrResponse.ErrMsg, GetString(8578), MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                        lastMsg = GetString(9284) & asmrResponse.ErrMsg
                        tmrClearMsg.Enabled = True
                        SetRunMode(RunModes.Error_Database)
                    End If
                Else
                    'Error saving to db.
                    rVal = False
                    ' A failed call shows a fixed message instead and gets the same lastMsg, timer
                    ' and Error_Database handling.
                    BigMessageBox.Show(GetString(9350), GetString(8578), MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                    lastMsg = GetString(9350)
                    tmrClearMsg.Enabled = True
                    SetRunMode(RunModes.Error_Database)
                End If

            End If


        Catch ex As Exception
            ' Exceptions such as a bad quantity are logged, and rVal is returned as it stood,
            ' normally False.
            AppLogger.LogMsg(LogLevel.Error, GetString(9412), Me.Text, ex.Message + GetString(3504) + ex.ToString)
        End Try

        Return rVal

    End Function


    ''' <summary>
    ''' Start reader if it is stopped.
    ''' </summary>
    Private Sub StartReader()

        ' Any existing control is shut down and released before a new one is built, so a new
        ' control is not created while the old one still runs.
        If CheckGate(60) Then
            Try

                'Set to dead null
                If Not mRFID Is Nothing Then
                    If mRFID.IsRunning Then mRFID.Shutdown()
                    ' The 500 ms pause comes after an unawaited Shutdown and runs even when the
                    ' old control was not running.
                    System.Threading.Thread.Sleep(500)
                    mRFID = Nothing
                End If

                'New control
                mRFID = New MXeControl(mRFID_Port)

                ' Handlers are attached before Start, so the first connection and status events
                ' from the new control reach the form.
                WireEvents()

                ' A control that already reports running is shut down with a 2-second wait instead
                ' of being started, and mRFID_Connected is cleared only when that call returns
                ' True.
                If mRFID.IsRunning Then
                    'wait and check!
                    If mRFID.ShutdownWithWait(2000) Then mRFID_Connected = False
                Else
                    If mRFID_Serial <> String.Empty Then mRFID.SerialNumber = mRFID_Serial
                    mRFID.TxPower = Convert.ToDouble(App.Configuration.RFIDPwr)
                    mRFID.Antenna = Antennas.Antenna1
                    mRFID.Start()
                End If

            Catch ex As Exception
                AppLogger.LogMsgUncond(LogLevel.Error, GetString(6974), Me.Text, GetString(9510), ex.ToString)
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Attach the reader event handlers.
    ''' </summary>
    Private Sub WireEvents()

        ' Each of the six reader events gets one handler; RemoveHandlers detaches the same six, so
        ' the two lists must change together.
        If CheckGate(64) Then
            Try
                AddHandler mRFID.ConnectionStatusChanged, AddressOf ConnectionStatusChanged
                AddHandler mRFID.RFIDTagsRead, AddressOf ProcessRFIDTagsRead
                AddHandler mRFID.StatusChange, AddressOf StatusChange
                AddHandler mRFID.WriteDataResponse, AddressOf RFID_EPCWriteComplete
                AddHandler mRFID.KillTagResponse, AddressOf RFID_KillTagComplete
                AddHandler mRFID.RFIDProcessTimeout, AddressOf RFID_exe_timeout
            Catch ex As Exception
                AppLogger.LogMsgUncond(LogLevel.Error, GetString(6974), Me.Text, GetString(9544), ex.ToString)
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Detach the reader event handlers.
    ''' </summary>
    Private Sub RemoveHandlers()

        If CheckGate(68) Then
            Try

                ' RemoveHandler detaches only when it names the same method as AddHandler; with
                ' mRFID set to Nothing the first call throws and is only logged.
                RemoveHandler mRFID.ConnectionStatusChanged, AddressOf ConnectionStatusChanged
                RemoveHandler mRFID.RFIDTagsRead, AddressOf ProcessRFIDTagsRead
                RemoveHandler mRFID.StatusChange, AddressOf StatusChange
                RemoveHandler mRFID.WriteDataResponse, AddressOf RFID_EPCWriteComplete
                RemoveHandler mRFID.KillTagResponse, AddressOf RFID_KillTagComplete
                RemoveHandler mRFID.RFIDProcessTimeout, AddressOf RFID_exe_timeout

            Catch ex As Exception
                AppLogger.LogMsgUncond(LogLevel.Error, GetString(6974), Me.Text, GetString(9586), ex.ToString)
            End Try
        End If

    End Sub


    ''' <summary>
    ''' Stop the RFID reader and release it.
    ''' </summary>
    Private Sub StopHardware()

        If CheckGate(72) Then
            Try

                ' Handlers come off first, so events raised while the reader closes no longer
                ' reach the form.
                Call RemoveHandlers()

                ' A graceful shutdown gets up to 3 seconds. If the reader still runs after that, a
                ' further 2-second pause comes before a plain Shutdown.
                If mRFID.IsRunning Then
                    'wait and check!
                    mRFID.ShutdownWithWait(3000)
                End If

                If mRFID.IsRunning Then
                    System.Threading.Thread.Sleep(2000)
                    mRFID.Shutdown()
                End If

                ' Dropping the reference makes RFIDConnected report False and leaves StartReader
                ' to build a fresh control.
                mRFID = Nothing

            Catch ex As Exception
                AppLogger.LogMsgUncond(LogLevel.Error, GetString(6974), Me.Text, GetString(9634), ex.ToString)
            End Try
        End If

    End Sub

#End Region


#Region " RFID Events "

    ''' <summary>
    ''' Populate RFID Attached Flag
    ''' </summary>
    Private ReadOnly Property RFIDConnected As Boolean
        Get
            ' Reports False whenever no control exists; otherwise it uses the control's own
            ' IsConnected.
            If IsNothing(mRFID) Then
                Return False
            Else
                Return mRFID.IsConnected
            End If
        End Get
    End Property


    'This handler is called when the reader connects or disconnects.
    Private Sub ConnectionStatusChanged(ByVal connected As Boolean)

        If Not CheckGate(76) Then
            Try

                ' Reader events may arrive off the UI thread. BeginInvoke queues this same handler
                ' with its argument on the UI thread and returns at once.
                If Me.InvokeRequired = True Then
                    Me.BeginInvoke(New MXeControl.ConnectionStatusChangedDelegate(AddressOf ConnectionStatusChanged), New Object() {connected})
                ElseIf connected Then
                    ' On connect the label turns green, mRFID_Connected is set and a status
                    ' message is posted.
                    lblRFIDConnectStatus.Text = GetString(9666)
                    lblRFIDConnectStatus.BackColor = Color.LimeGreen
                    mRFID_Connected = True
                    Dim szMsg As String = GetString(9688)
                    PostStatusMessage(szMsg)
                    ' The Core connection starts once the reader is connected, with its activation key.
                    If mCoreCtrl Is Nothing Then StartCore(mRFID.ActivationKey)
                Else
                    ' On disconnect the flag is cleared and the label turns red.
                    mRFID_Connected = False
                    lblRFIDConnectStatus.Text = GetString(9750)
                    lblRFIDConnectStatus.BackColor = Color.Red

                    'Test Serial Number
                    If mRFID_Serial Is Nothing OrElse String.IsNullOrEmpty(mRFID_Serial.Trim) Then
                        ' GetUSBInfo_04 runs only while no serial number is known.
                        Call GetUSBInfo_04()
                    End If
                End If

            Catch ex As Exception
                AppLogger.LogMsgUncond(LogLevel.Error, GetString(6974), Me.Text, GetString(9778), ex.ToString)
            End Try
        End If

    End Sub


    'This handler is called when the reader status changes. For example,
    'when RFID reading is requested or the reader is faulted.
    Private Sub StatusChange(ByVal control As MXeControl, ByVal newState As MXeControl.CtrlState)

        If CheckGate(80) Then
            Try

                If Me.InvokeRequired = True Then
                    ' The control and the new state are passed unchanged to the UI-thread call.
                    Me.BeginInvoke(New MXeControl.StatusChangeDelegate(AddressOf StatusChange), New Object() {control, newState})
                Else
                    ' mRFID_State records the last state handled on the UI thread.
                    mRFID_State = newState   'Track current state

                    lblRFIDState.Text = newState.ToString

                    ' Idle, Stopped and Faulted stop tmrFlash, while ReadingTag, WritingTag and
                    ' KillingTag start it; only Stopped and Faulted show red.
                    Select Case newState

                        Case MXeControl.CtrlState.Idle
                            tmrFlash.Enabled = False
                            lblRFIDState.BackColor = Color.LimeGreen


                        Case MXeControl.CtrlState.Faulted
                            tmrFlash.Enabled = False
                            lblRFIDState.BackColor = Color.Red

                            'Test Serial Number
                            If mRFID_Serial Is Nothing OrElse String.IsNullOrEmpty(mRFID_Serial.Trim) Then
                                ' On a fault with no known serial, GetUSBInfo_04 runs. Any serial
                                ' it leaves in mRFID_Serial is then copied to the control if the
                                ' control has none.
                                Call GetUSBInfo_04()
                                'Reset mRFIDcontrol.SerialNumber
                                If mRFID_Serial <> String.Empty AndAlso (mRFID.SerialNumber Is Nothing OrElse String.IsNullOrEmpty(mRFID.SerialNumber.Trim)) Then mRFID.SerialNumber = mRFID_Serial
                            End If

                            ' Every fault puts the form back into Initializing mode.
                            SetRunMode(RunModes.Initializing)

                        Case MXeControl.CtrlState.Stopped
                            tmrFlash.Enabled = False
                            lblRFIDState.BackColor = Color.Red

                        Case MXeControl.CtrlState.ReadingTag
                            tmrFlash.Enabled = True
                            lblRFIDState.BackColor = Color.LimeGreen

                        Case MXeControl.CtrlState.WritingTag
                            tmrFlash.Enabled = True
                            lblRFIDState.BackColor = Color.LimeGreen

                        Case MXeControl.CtrlState.KillingTag
                            tmrFlash.Enabled = True
                            lblRFIDState.BackColor = Color.LimeGreen

                    End Select

                End If

            Catch ex As Exception
                AppLogger.LogMsgUncond(LogLevel.Error, GetString(6974), Me.Text, GetString(9844), ex.ToString)
            End Try
        End If

    End Sub


    'This handler processes an array list of read RFID tags objects returned or filled by the reader. 
    'This is an event delegate function that is called when RFID tags are read and returned in a list of RFIDTag objects.
    Private Sub ProcessRFIDTagsRead(ByVal control As MXeControl, ByVal tags As List(Of RFIDTag))

        If Not CheckGate(84) Then
            Try
                Dim thisRunMode As RunModes

                If Me.InvokeRequired = True Then
                    ' The tag list is passed as is to the UI-thread call.
                    Me.BeginInvoke(New MXeControl.RFIDTagsReadDelegate(AddressOf ProcessRFIDTagsRead), New Object() {control, tags})
                Else
                    ' The tag count is logged at debug level before any processing.
                    AppLogger.LogMsg(LogLevel.Debug, GetString(9888), Me.Text, GetString(9944), tags.Count.ToString)


                    ' An empty read returns here, before SuspendTagVerify, so it changes nothing
                    ' on screen.
                    If tags.Count = 0 Then Exit Sub
                    ' A read that brings tags ends here, so one click gives one outcome.
                    Call SuspendTagVerify()

                    'did we get more than one?
                    If tags.Count > 1 Then
                        Dim tmpRunMode = Me.currentMode 'Save current run mode

                        ' With two or more tags in view, no tag is processed. DoEvents lets
                        ' pending UI messages run, FoundMultipleTags shows for a blocking half
                        ' second, and the light buttons are turned back on.
                        Application.DoEvents()
                        SetRunMode(RunModes.FoundMultipleTags)
                        System.Threading.Thread.Sleep(500)
                        Call TurnOnLightBtns()
                        Exit Sub
                    End If

                    'THIS IS THE ONE WE NEED
                    If tags.Count = 1 Then

                        ' From here exactly one tag is in hand, and the light buttons stay off
                        ' while it is handled.
                        Call TurnOffLightBtns()

                        'Set the tag data (only value not being affected by the mRFIDControl)
                        mRFIDtag_Data = tags.Item(0).TagDataHexString

                        'Depending on, which mode are we running?
                        'so here is were we can branch to different things wrt/ tags
                        'depending on what mode we are in
                        thisRunMode = Me.currentMode
                        ' The same single read means something different in each mode, and modes
                        ' not listed ignore it.
                        Select Case thisRunMode


                            ' Look mode decodes the tag and either reports it invalid or finds its
                            ' asset row.
                            Case RunModes.LookingForTags    'We are in "Look" mode (scanning for tags only)
                                Dim szRFID_EPC As String = tags.Item(0).FullEPCHexString
                                Dim rfidTag As LabTrk128 = Nothing

                                Try
                                    ' A conversion that returns Nothing and one that throws are
                                    ' both treated as a tag that is not LabTrk128.
                                    rfidTag = LabTrk128.TryConvertTagHexToLabTrk128(szRFID_EPC)
                                Catch ex As Exception
                                    rfidTag = Nothing
                                End Try

                                If rfidTag Is Nothing Then
                                    ' The invalid-tag mode is held for 3.5 seconds on the UI
                                    ' thread, with the form unresponsive, before returning to
                                    ' Ready.
                                    SetRunMode(RunModes.TagFound_Invalid)
                                    System.Threading.Thread.Sleep(3500)
                                    SetRunMode(RunModes.Ready)
                                Else
                                    lastRead = rfidTag
                                    ' The lookup key is the decoded tag re-encoded by
                                    ' GetHexStringFull, not the raw FullEPCHexString, so a row's
                                    ' RFIDEPC must be stored in that form.
                                    Dim szRFID_ID As String = lastRead.GetHexStringFull()

                                    'Load record if exist
                                    mDBRow = Nothing
                                    ' mDBRow is the row SaveAsset later edits; Nothing here leads
                                    ' to TagFound_NoAssetRecd.
                                    mDBRow = ds_Assets.AssetMaster.FindByRFIDEPC(szRFID_ID)

                                    If mDBRow IsNot Nothing Then
                                        'Tag and record found
                                        SetRunMode(RunModes.EditRecord)
                                    Else
                                        'Tag found but no record located
                                        SetRunMode(RunModes.TagFound_NoAssetRecd)
                                    End If

                                End If


                            ' Write mode treats a tag that does not decode as LabTrk128 as blank
                            ' and worth writing.
                            Case RunModes.LookForTagToWrite 'We're in Write Mode (pretest) (look to see if the tag is blank)
                                Dim szRFID_EPC As String = tags.Item(0).FullEPCHexString
                                Dim szID_EPC As String = tags.Item(0).EPCHexString

                                Dim rfidTag As LabTrk128 = Nothing

                                Try
                                    rfidTag = LabTrk128.TryConvertTagHexToLabTrk128(szRFID_EPC)
                                Catch ex As Exception
                                    rfidTag = Nothing
                                End Try

                                If rfidTag Is Nothing Then
                                    ' The blank tag's data is kept, and WriteTag(True) writes
                                    ' ls_writeEpc, which must already be prepared.
                                    mRFIDtagToWrite_OriginalData = tags.Item(0).TagDataHexString
                                    SetRunMode(RunModes.WritingTag)
                                    WriteTag(True)
                                Else
                                    ' A tag that decodes is refused, and the mode stays as it was.
                                    BigMessageBox.Show("This tag has already been tagged.  Please use a blank tag.", "found blank tag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                                    ShowModeMessage("Tag already written.", Me.currentMode)
                                End If


                            ' Kill mode offers only tags that decode with TagType Chem_Sub; any
                            ' other tag, including one that does not decode, gets the refusal
                            ' message.
                            Case RunModes.LookForTagToKill 'we are in Kill Mode (pretest) (Look to see if the tag is present)
                                Dim szRFID_EPC As String = tags.Item(0).FullEPCHexString
                                Dim szID_EPC As String = tags.Item(0).EPCHexString  'This is the serialized TID

                                Try
                                    mRFIDTagToKill = LabTrk128.TryConvertTagHexToLabTrk128(szRFID_EPC)
                                Catch ex As Exception
                                    mRFIDTagToKill = Nothing
                                End Try

                                If Not mRFIDTagToKill Is Nothing AndAlso mRFIDTagToKill.TagType = LabTrk128.Tag_Type.Chem_Sub Then
                                    'Confirm tag, and kill it.
                                    mRFIDTagToKill_OriginalData = tags.Item(0).TagDataHexString
                                    ls_tagEpc = tags.Item(0).FullEPCHexString
                                    ' On OK, UpdateObservation runs with the tag's EPC, and the
                                    ' kill starts with a 2-second timeout only when mDBRow is set;
                                    ' Cancel returns the form to Ready.
                                    If BigMessageBox.Show("Found Tag.  Press OK to KILL this tag.  The tag should have clear text printed on it to show that it is dead, once OK is pressed.", "found Tag", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions)) = DialogResult.OK Then
                                        Dim tmpRetVal As Boolean = UpdateObservation(ls_tagEpc)
                                        If mDBRow IsNot Nothing Then
                                            SetRunMode(RunModes.KillingTag)
                                            mRFID.StartKillTag(2000, ls_tagEpc)
                                        End If
                                    Else
                                        SetRunMode(RunModes.Ready)
                                    End If
                                Else
                                    'this was our ID tag.. DO NOT KILL!
                                    BigMessageBox.Show("Found Tag.  Do not kill tags intended for Selrozo paint chips.", "found blank tag", MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1, CType(0, MessageBoxOptions))
                                End If


                            ' Verify mode reads the tag back and compares it with ls_writeEpc; a
                            ' missing ls_writeEpc, an undecodable read or a mismatch each lead to
                            ' VerifyTagFailed.
                            Case RunModes.ReVerifyTag, RunModes.VerifyingTag 'running write verify
                                If Not ls_writeEpc Is Nothing Then
                                    'Process response
                                    AppLogger.LogMsg(LogLevel.Debug, GetString(10312))
                                    Dim szRFID_IDwoAntenna As String = tags.Item(0).FullEPCHexString 'Relies on max 1 tag)

                                    ' This conversion is not wrapped in its own Try, so a throw
                                    ' here goes to the outer catch.
                                    ls_readEpc = LabTrk128.TryConvertTagHexToLabTrk128(szRFID_IDwoAntenna)

                                    If Not ls_readEpc Is Nothing Then
                                        'Confirm
                                        Dim tmpCompare As Integer = ls_readEpc.CompareTo(ls_writeEpc)
                                        'Check CRC's for match.
                                        Dim readId As String = ls_readEpc.GetHexStringFull
                                        AppLogger.LogMsg(LogLevel.Debug, GetString(10384), tmpCompare.ToString)

                                        ' CompareTo returning 0 counts as a match between the
                                        ' written and the read tag.
                                        If tmpCompare = 0 Then
                                            'Log an observation
                                            Dim tmpObservation As New RenleTro.Selrozo.Core.Observation
                                            ' The observation combines the decoded tag with the
                                            ' screen fields. CInt on txtMfrId or txtQuantity
                                            ' throws when either is blank, and the outer catch
                                            ' then logs it without changing mode.
                                            With tmpObservation
                                                .ObservationTime = Now
                                                .EPCData = readId
                                                .SerializedTID = tags.Item(0).TagDataHexString
                                                ' Antenna is fixed at 1, matching the Antenna1 that
                                                ' StartReader sets.
                                                .Antenna = 1
                                                .RSSI = tags.Item(0).RSSI
                                                .StationName = mCoreAuthResponse.Name
                                                .ObsType = RenleTro.Selrozo.Core.Observation.ObservationType.tagprint    'observationType
                                                .UserId = GetString(2980)
                                                .TagFilterValue = CType(ls_readEpc.FilterValue, Short)
                                                .TagType = CType(ls_readEpc.TagType, Integer)
                                                .Facility = App.Configuration.FacilityId
                                                .ChemArea = App.Configuration.ChemAreaId
                                                .SpheraID = CType(ls_readEpc.SpheraID, Integer)
                                                .CASNumber = txtCAS.Text
                                                .ErrorCode = 0
                                                .FromFacility = 0
                                                .FromChemArea = 0
                                                .Code1 = String.Empty
                                                .Notes = txtSpl_Inst.Text
                                                .FieldName = String.Empty
                                                .FieldValue = String.Empty
                                                .Name = txtName.Text
                                                .SelrozoImport = chkSelrozoImport.Checked
                                                .MfrId = CInt(txtMfrId.Text)
                                                .MfrName = txtMFRName.Text
                                                .Status = GetString(10472)
                                                .Quantity = CInt(txtQuantity.Text)
                                                .UOM = cboUOM.SelectedValue.ToString
                                                .ConsumeDate = DfltDte
                                                .ApprovedUse = txtApprovedUse.Text
                                            End With

                                            ' When Core accepts the observation, TagVerified is
                                            ' painted via DoEvents and held by PauseForResult
                                            ' before Ready. A refusal leaves VerifyTagFailed.
                                            If mCoreCtrl.LogObservation(tmpObservation) Then
                                                SetRunMode(RunModes.TagVerified)
                                                Application.DoEvents()
                                                PauseForResult()

                                                SetRunMode(RunModes.Ready)
                                            Else
                                                SetRunMode(RunModes.VerifyTagFailed)
                                            End If
                                        Else
                                            'Codes did not match - so we didn't get this one
                                            SetRunMode(RunModes.VerifyTagFailed)
                                        End If
                                    Else
                                        SetRunMode(RunModes.VerifyTagFailed)
                                    End If

                                Else
                                    SetRunMode(RunModes.VerifyTagFailed)
                                End If


                            ' Other modes do nothing more, although SuspendTagVerify and
                            ' TurnOffLightBtns have already run.
                            Case Else
                                'Nothing doing...
                        End Select

                    Else

                        'Tag removed from antenna.
                        SetRunMode(RunModes.Ready)

                    End If

                End If

            Catch ex As Exception
                ' Any exception is logged with its message only and a screen message is set; the
                ' run mode is left as it was.
                AppLogger.LogMsg(LogLevel.Err, GetString(10488), ex.Message)
                SetMessage(GetString(10564))
            End Try
        End If


    End Sub


    ''' <summary>
    ''' Write tag - with or without CRC
    ''' </summary>
    ''' <param name="blWithCRC"></param>
    Private Sub WriteTag(Optional ByVal blWithCRC As Boolean = True)

        ' Both paths use a 5-second timeout and ls_writeEpc.GetFullData; blWithCRC, True by
        ' default, picks StartWriteTag over StartReWriteTag. A missing ls_writeEpc throws and is
        ' only logged.
        Try
            If blWithCRC Then
                mRFID.StartWriteTag(5000, ls_writeEpc.GetFullData)
            Else
                mRFID.StartReWriteTag(5000, ls_writeEpc.GetFullData)
            End If

        Catch ex As Exception
            AppLogger.LogMsgUncond(LogLevel.Error, GetString(6974), Me.Text, GetString(10600), ex.ToString)
        End Try

    End Sub
#End Region

End Class
