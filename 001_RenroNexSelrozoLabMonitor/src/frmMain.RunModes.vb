' Drives the main form through a set of run modes for an RFID chemical-tracking screen, and loads
' the form's data and reader settings at startup. Load registers the LabTrk128 tag factory, picks
' the log level, finds the reader's FTDI serial number, starts the reader and binds the grids and
' unit combo to one dsAssets instance. Each mode change goes through SetRunMode, which saves the
' old mode in previousMode and calls ExecuteNewRunMode. ExecuteNewRunMode calls ClearForm first,
' which disables every control and then enables only those the new mode allows, and then sets the
' message label, tab and panels. GetEPC_Data and GetAssetRecord share mDBRow: the lookup sets it
' and the field-filling step reads it.
Imports System.Drawing.Printing
Imports RenleTro.FTDI

Imports DevExpress.XtraEditors
Imports System.Text
Imports RenleTro.Logger
Imports System.IO.Ports
Imports RenleTro.RFID
Imports RenleTro.RFID.EPCglobal
Imports RenleTro.RFID.ThingMagic
Imports RenleTro
Imports RenroNex.Selrozo.TagStructure
Imports System.Media
Imports RenroNex.Selrozo
Imports System.Threading

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Does nothing inside the designer, so design-time loading never touches the reader, the
    ''' configuration or the logger. Initializing is applied first so every control is disabled
    ''' while the reader is being set up.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If Not (App.InDesigner()) Then
            Try
                Me.SetRunMode(RunModes.Initializing)

                ' Registered before any tag hex is converted, including
                ' TryConvertTagHexToLabTrk128 in GetAssetRecord.
                RenroNex.Selrozo.TagStructure.LabTrk128Factory.Register()

                ' Sizes the new-chemical group box to fill the tab control.
                gbNewChemical.Height = tbcMain.Height

                gbNewChemical.Width = tbcMain.Width

                ' With verbose logging on, everything at Verbose level and above goes to the file
                ' log; otherwise only errors are logged.
                If App.Configuration.VerboseLoggingEnabled = True Then
                    AppLogger.Add(New FileLogger(LogLevel.Verbose))

                Else
                    AppLogger.Add(New FileLogger(LogLevel.Error))

                End If

                ' Runs before InitializeRFIDReader, so mRFID_Serial and the saved configuration
                ' already hold the detected serial number when the reader is initialized.
                GetSerialNbrs()
                InitializeRFIDReader()

                ' gcChemicals and gcChemAreas share one dataset, so rows that one grid changes are
                ' seen by GetEPC_Data's lookup and by the other grid.
                mEncoding = New UTF8Encoding()
                ds_Assets = New dsAssets()
                gcChemicals.DataSource = ds_Assets
                gcChemicals.DataMember = "AssetMaster"
                gcChemAreas.DataSource = ds_Assets

                ' ValueMember is the ID column, which is why GetAssetRecord can select a unit by
                ' assigning the row's UOM value to SelectedValue.
                cboUOM.DataSource = ds_Assets.tblUOM
                cboUOM.DisplayMember = "UOM"
                cboUOM.ValueMember = "tblUOM_ID"

                lblChemArea.Text = App.Configuration.ChemAreaName

            Catch ex As Exception
                ' A failure at any step skips the rest of setup and is only logged, so the form
                ' stays open in the Initializing mode with its controls disabled.
                AppLogger.LogMsg(LogLevel.Error, "{0} loading form. Error: {1}", Text, ex.Message & vbCrLf & ex.ToString())
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Applies Initializing again once the form is visible. After this call both previousMode and
    ''' currentMode are Initializing.
    ''' </summary>
    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        SetRunMode(RunModes.Initializing)
    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        Dim stpw As New System.Diagnostics.Stopwatch()


        ' Stops both worker threads before the form closes, the DoWork thread first and then the
        ' sync thread.
        THREAD_DoWork_Exit()
        THREAD_DoWorkSync_Exit()

    End Sub


    ''' <summary>
    ''' Stores the serial number of every connected FTDI device whose ID matches either accepted
    ''' value. Each match overwrites mRFID_Serial and writes the configuration again, so with two
    ''' matching devices the last one listed wins. If GetDeviceList returns False, the serial and
    ''' the configuration are left unchanged.
    ''' </summary>
    Private Sub GetSerialNbrs()
        Dim devices As List(Of RenleTro.FTDI.FTDI.DeviceInfo)
        Dim status As RenleTro.FTDI.FTDI.StatusCode

        If Not (App.InDesigner()) Then


            Try

                devices = Nothing
                status = Nothing

                If FTDIUSBPort.GetDeviceList(devices, status) Then

                    For Each device As RenleTro.FTDI.FTDI.DeviceInfo In devices
                        If device.ID = M6e_DevKit_PID Or device.ID = 67348009 Then
                            mRFID_Serial = device.SerialNumber

                            App.Configuration.RFIDReaderSerialNbr = mRFID_Serial
                            ' Saves the configuration at once, so the detected serial is kept even
                            ' if startup fails later.
                            App.Configuration.Write()

                        End If
                    Next

                End If

            Catch ex As Exception
                AppLogger.LogMsgUncond(LogLevel.Error, "{0} getting Serial Nbrs. Message: {1}", [Text], ex.ToString)
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Order matters. previousMode is saved before the new mode runs, so ClearForm's
    ''' FoundMultipleTags branch can see which mode came before. currentMode is set only after
    ''' ExecuteNewRunMode returns, so it still holds the old mode while the new one is being
    ''' applied. Because ExecuteNewRunMode catches its own errors, currentMode changes even when
    ''' applying the new mode fails.
    ''' </summary>
    Private Sub SetRunMode(ByVal newVal As RunModes)

        ValidateRunMode(currentMode)

        previousMode = currentMode

        ExecuteNewRunMode(newVal)
        currentMode = newVal

    End Sub

    Private Sub ValidateRunMode(ByVal runMode As RunModes)
    End Sub

    ''' <summary>
    ''' Control enabling is done in one place, ClearForm, which runs before the mode-specific label,
    ''' tab and panel changes. ClearForm is always passed an empty parameter name here, so its
    ''' plugin-parameter block never runs on a mode change. A mode with no case below still gets
    ''' ClearForm and the final DoEvents.
    ''' </summary>
    Private Sub ExecuteNewRunMode(ByVal newMode As RunModes)

        If Not (App.InDesigner()) Then
            Try
                ClearForm("", newMode)

                Select Case newMode
                    Case RunModes.Initializing
                        btnReadTag1.Enabled = False

                        btnCreateTag.Enabled = False

                        Me.pnlActivityRpt.Visible = False

                        lblMessage.Text = "Initializing. Please wait..."

                    Case RunModes.SearchSphera
                        ' ClearForm has no SearchSphera case, so every control stays disabled
                        ' while GetMaterial runs with the typed Sphera ID.
                        GetMaterial(txtSpheraId.Text, "")

                    Case RunModes.Ready
                        tbcMain.SelectedTabPage = tbpChemicals
                        pnlNewChemArea.Visible = False
                        pnlSpl_Inst.Visible = False
                        pnlActivityRpt.Visible = False


                        lblMessage.Text = "Ready"

                    Case RunModes.LookingForTags
                        lblMessage.Text = "Looking for Tags..."

                    Case RunModes.LookForTagToWrite

                        lblMessage.Text = "Looking for Tags..."

                    Case RunModes.LookForTagToKill

                        lblMessage.Text = "Looking for a Tag to Delete..."


                    Case RunModes.FoundMultipleTags

                        ' The message box is modal, so the label below changes only after the user
                        ' clicks OK.
                        RenleTro.Windows.Forms.BigMessageBox.Show("More than 1 tag was found. Please make sure only 1 tag is present in the read field and try again.", "Multiple Tags Found", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

                        lblMessage.Text = "Multiple Tags Found - Please try again..."


                    Case RunModes.WritingTag

                        lblMessage.Text = "Writing tag, please wait..."

                    Case RunModes.WriteFailed

                        lblMessage.Text = "Tag Write Failed..."
                        ' Starts tmrClearMsg so the failure text is cleared later. TagVerified
                        ' uses the same timer.
                        Me.tmrClearMsg.Enabled = True


                    Case RunModes.VerifyingTag

                        lblMessage.Text = "Verifying tag, please wait..."
                    Case RunModes.ReVerifyTag

                        lblMessage.Text = "Re-verifying tag, please wait..."
                        ' The re-verify button is shown only in VerifyTagFailed and hidden again
                        ' here, when a re-verify begins.
                        Me.btnReVerify.Visible = False

                    Case RunModes.TagVerified

                        lblMessage.Text = "Tag successfully written and verified."
                        Me.tmrClearMsg.Enabled = True
                        tbcMain.SelectedTabPage = tbpChemicals


                    Case RunModes.VerifyTagFailed

                        lblMessage.Text = "Tag verification failed. Re-write the tag using the ""Verify Tag"" button"
                        Me.btnReVerify.Visible = True

                    Case RunModes.KillingTag

                        lblMessage.Text = "Disabling / Killing tag..."

                    Case RunModes.TagFound_Invalid
                        lblMessage.Text = "Tag is invalid, or tag information could not be extracted."
                        ' Repaints the label at once, because the caller may keep the UI thread
                        ' busy right after this.
                        System.Windows.Forms.Application.DoEvents()

                    Case RunModes.TagNotFound

                        lblMessage.Text = "Failed to find tag"
                        System.Windows.Forms.Application.DoEvents()
                        ' The message is painted first and then the UI thread is blocked for 3.5
                        ' seconds so it can be read. ClearForm has no TagNotFound case, so all
                        ' controls are disabled during the pause.
                        System.Threading.Thread.Sleep(3500)


                    Case RunModes.TagFound_NoAssetRecd
                        tbcMain.SelectedTabPage = tbpChemicals
                        pnlNewChemArea.Visible = False
                        pnlSpl_Inst.Visible = False

                        ' The ID comes from lastRead, not mDBRow, because GetEPC_Data enters this
                        ' mode with mDBRow set to Nothing. If lastRead is Nothing, the exception
                        ' is caught and logged and the label is not updated.
                        lblMessage.Text = "Tag found (" & lastRead.SpheraID & "), but there is no Asset/ User Data for it."


                    Case RunModes.DisplayPanel

                        tbcMain.SelectedTabPage = tbpNewChemical

                        txtSpheraId.Focus()


                    Case RunModes.DisplayPanelNewChem
                        ' A new chemical starts with the chemical area ID stored in the
                        ' configuration.
                        txtChemArea.Text = App.Configuration.ChemAreaId.ToString

                        tbcMain.SelectedTabPage = tbpNewChemical

                        txtSpheraId.Focus()


                    Case RunModes.HidePanel
                        tbcMain.SelectedTabPage = tbpChemicals

                    Case RunModes.RptActivityPnlShow
                        Me.pnlActivityRpt.BringToFront()
                        Me.pnlActivityRpt.Visible = True

                    Case RunModes.RptActivityPnlHide
                        Me.pnlActivityRpt.Visible = False

                    Case RunModes.NewRecord
                        tbcMain.SelectedTabPage = tbpNewChemical
                        ' Defaults an empty quantity to 1 and selects the first unit. If tblUOM
                        ' has no rows, setting SelectedIndex to 0 throws, and the error is caught
                        ' and logged below.
                        If String.IsNullOrEmpty(Me.txtQuantity.Text) Then Me.txtQuantity.Text = 1
                        Me.cboUOM.SelectedIndex = 0

                    Case RunModes.EditRecord
                        ' Depends on mDBRow having been set already, for example by GetEPC_Data;
                        ' otherwise GetAssetRecord logs an error and leaves the fields as they
                        ' were.
                        GetAssetRecord()
                        lblMessage.Text = "Edit Chemical Record"
                        tbcMain.SelectedTabPage = tbpNewChemical

                    Case RunModes.NewChemAreaShow

                        pnlNewChemArea.Visible = True

                    Case RunModes.NewChemAreaHide
                        pnlNewChemArea.Visible = False

                    Case RunModes.Error_Database
                        ' The text includes lastMsg, so it must be set before switching to this
                        ' mode.
                        RenleTro.Windows.Forms.BigMessageBox.Show("A serious database error occurred and the program will now close." & vbCrLf _
                                                      & "Error: " & lastMsg, "Database error", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)
                End Select

                ' Lets the label, tab and panel changes paint before control returns to the
                ' caller.
                System.Windows.Forms.Application.DoEvents()

            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "{0} executing new RunMode. Error: {1}", Text, ex.Message & vbCrLf & ex.ToString())
            End Try
        End If
    End Sub

    ''' <summary>
    ''' FindByRFIDEPC is the typed-dataset lookup by primary key, so it searches only the
    ''' AssetMaster rows already loaded into ds_Assets and uses the EPC hex as the key. mDBRow is
    ''' cleared first, so a failed lookup or an exception never leaves an earlier row in place.
    ''' </summary>
    Private Sub GetEPC_Data(ByVal EPCHEX As String)

        mDBRow = Nothing

        Try
            mDBRow = ds_Assets.AssetMaster.FindByRFIDEPC(EPCHEX)

            If Not (mDBRow Is Nothing) Then
                GetAssetRecord()


            Else

                ' An EPC with no matching AssetMaster row is a tag without a record, as in the
                ' reader's LookingForTags branch.
                SetRunMode(RunModes.TagFound_NoAssetRecd)

            End If

        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "{0} getting EPC Data. Error: {1}", Text, ex.Message & vbCrLf & ex.ToString())
        End Try
    End Sub

    ''' <summary>
    ''' Works as an allow-list. DisableControls turns everything off, then each case turns back on
    ''' only what its mode allows. Modes with no case here, such as LookingForTags, WritingTag or
    ''' KillingTag, keep every control disabled. parmName adds a second pass for plugin areas and is
    ''' skipped when it is empty or only spaces. A Nothing parmName makes Trim throw, which is
    ''' caught and logged after the mode's controls have already been set.
    ''' </summary>
    Private Sub ClearForm(ByVal parmName As String, ByVal newMode As RunModes)

        If Not (App.InDesigner()) Then
            Try

                DisableControls()

                Select Case newMode

                    Case RunModes.Initializing

                        btnMenu.Enabled = True
                        mnuExit.Enabled = True

                        mnuOptions.Enabled = True

                        Exit Select

                    Case RunModes.Ready
                        gcChemicals.Enabled = True

                        btnCreateTag.Enabled = True

                        btnReadTag1.Enabled = True
                        btnMainRefresh.Enabled = True
                        btnReport.Enabled = True

                        btnMenu.Enabled = True
                        mnuExit.Enabled = True


                        mnuOptions.Enabled = True

                        colEdit.ColumnEdit.ReadOnly = False
                        colEdit.OptionsColumn.AllowEdit = True
                    ' Enables the same controls as Ready, so after a tag with no record the user
                    ' can read again or create a tag.
                    Case RunModes.TagFound_NoAssetRecd


                        gcChemicals.Enabled = True

                        btnCreateTag.Enabled = True

                        btnReadTag1.Enabled = True
                        btnMainRefresh.Enabled = True
                        btnReport.Enabled = True

                        btnMenu.Enabled = True
                        mnuExit.Enabled = True


                        mnuOptions.Enabled = True

                        colEdit.ColumnEdit.ReadOnly = False
                        colEdit.OptionsColumn.AllowEdit = True


                    ' The enabled set depends on where the duplicate-tag read came from. A write
                    ' attempt gets the write and entry controls back, a lookup read gets the kill,
                    ' transfer and read controls back, and any other previous mode leaves
                    ' everything disabled. mnuOptions is not enabled in either branch.
                    Case RunModes.FoundMultipleTags
                        If previousMode = RunModes.LookForTagToWrite Then
                            gcChemicals.Enabled = True
                            btnCreateTag.Enabled = True
                            btnReadTag1.Enabled = True
                            btnMainRefresh.Enabled = True
                            btnReport.Enabled = True
                            btnSplInst.Enabled = True
                            btnWrite.Enabled = True
                            btnClear.Enabled = True
                            btnCancel.Enabled = True

                            txtQuantity.Enabled = True
                            cboUOM.Enabled = True
                            chkSelrozoImport.Enabled = True

                            btnCancel.Enabled = True

                            btnMenu.Enabled = True
                            mnuExit.Enabled = True

                        ElseIf previousMode = RunModes.LookingForTags Then
                            gcChemicals.Enabled = True
                            btnCreateTag.Enabled = True
                            btnReadTag1.Enabled = True
                            btnMainRefresh.Enabled = True
                            btnReport.Enabled = True
                            btnSplInst.Enabled = True
                            btnKillTag.Enabled = True
                            btnReadTag2.Enabled = True
                            btnClear.Enabled = True
                            btnCancel.Enabled = True
                            btnTransferChem.Enabled = True
                            btnPnlOK.Enabled = True


                            btnCancel.Enabled = True
                            btnMenu.Enabled = True
                            mnuExit.Enabled = True

                            txtQuantity.Enabled = True
                            cboUOM.Enabled = True
                            chkSelrozoImport.Enabled = True


                        End If

                    ' Unlike DisplayPanelNewChem, this case keeps the special-instructions button
                    ' enabled but leaves the menu and Exit disabled.
                    Case RunModes.DisplayPanel
                        btnSplInst.Enabled = True
                        btnSearchSphera.Enabled = True

                        btnReadTag2.Enabled = True
                        btnCancel.Enabled = True
                        txtSpheraId.Enabled = True


                        colEdit.ColumnEdit.ReadOnly = True
                        colEdit.OptionsColumn.AllowEdit = False


                    ' Grid edit links are made read-only while the entry panel is open, so a row
                    ' cannot be opened for editing in the middle of an entry.
                    Case RunModes.DisplayPanelNewChem
                        btnSplInst.Enabled = False
                        btnSearchSphera.Enabled = True

                        btnReadTag2.Enabled = True
                        btnCancel.Enabled = True
                        txtSpheraId.Enabled = True


                        colEdit.ColumnEdit.ReadOnly = True
                        colEdit.OptionsColumn.AllowEdit = False

                        btnMenu.Enabled = True

                        mnuExit.Enabled = True


                    ' Like Ready, but mnuExit and mnuOptions stay disabled.
                    Case RunModes.HidePanel
                        gcChemicals.Enabled = True
                        btnCreateTag.Enabled = True
                        btnReadTag1.Enabled = True
                        btnMainRefresh.Enabled = True
                        btnReport.Enabled = True

                        btnMenu.Enabled = True

                        colEdit.ColumnEdit.ReadOnly = False
                        colEdit.OptionsColumn.AllowEdit = True

                    Case RunModes.NewRecord
                        btnSplInst.Enabled = True
                        btnWrite.Enabled = True
                        btnClear.Enabled = True
                        btnCancel.Enabled = True

                        txtQuantity.Enabled = True
                        cboUOM.Enabled = True
                        chkSelrozoImport.Enabled = True


                        btnCancel.Enabled = True
                        btnMenu.Enabled = True

                        mnuExit.Enabled = True


                    ' Editing an existing record enables kill, transfer and read-tag, which
                    ' NewRecord does not, and keeps grid editing locked.
                    Case RunModes.EditRecord


                        btnSplInst.Enabled = True
                        btnKillTag.Enabled = True
                        btnReadTag2.Enabled = True
                        btnClear.Enabled = True
                        btnCancel.Enabled = True

                        btnTransferChem.Enabled = True
                        btnPnlOK.Enabled = True
                        btnMenu.Enabled = True


                        mnuExit.Enabled = True



                        txtQuantity.Enabled = True
                        cboUOM.Enabled = True
                        chkSelrozoImport.Enabled = True
                        colEdit.ColumnEdit.ReadOnly = True
                        colEdit.OptionsColumn.AllowEdit = False


                    Case RunModes.WriteFailed
                        btnWrite.Enabled = True
                        btnCancel.Enabled = True
                        btnMenu.Enabled = True
                        mnuExit.Enabled = True

                    Case RunModes.VerifyingTag
                        lblMessage.Text = "Verifying tag, please wait..."

                    Case RunModes.NewChemAreaShow

                        gcChemAreas.Enabled = True
                        btnAssgnNewChemAreaOK.Enabled = True

                        btnAsgnChemAreaExit.Enabled = True

                    ' Closing the chemical-area picker returns the edit-record controls, matching
                    ' the EditRecord set apart from btnClear.
                    Case RunModes.NewChemAreaHide
                        gcChemAreas.Enabled = False
                        btnAssgnNewChemAreaOK.Enabled = False

                        btnAsgnChemAreaExit.Enabled = False

                        btnSplInst.Enabled = True
                        btnKillTag.Enabled = True
                        btnReadTag2.Enabled = True
                        btnCancel.Enabled = True

                        btnTransferChem.Enabled = True
                        btnPnlOK.Enabled = True
                        btnCancel.Enabled = True

                        btnMenu.Enabled = True


                        mnuExit.Enabled = True



                        txtQuantity.Enabled = True
                        cboUOM.Enabled = True
                        chkSelrozoImport.Enabled = True

                    Case RunModes.VerifyTagFailed
                        btnReVerify.Enabled = True
                        btnKillTag.Enabled = True
                        btnCancel.Enabled = True
                        btnMenu.Enabled = True
                        mnuExit.Enabled = True

                End Select


                ' Runs only when a non-blank plugin parameter name is passed; ExecuteNewRunMode
                ' always passes an empty one.
                If Not (String.IsNullOrEmpty(parmName.Trim())) Then

                    Select Case parmName


                        Case PluginParms.NewChemAreaParm


                            txtSpl_Inst.Enabled = True
                            btnSpl_InstOK.Enabled = True

                        Case PluginParms.SplInstAreaParm
                            ' For a new record, kill, read, transfer and OK stay disabled because
                            ' there is no tag yet. In every other mode they are enabled.
                            If currentMode = RunModes.NewRecord Then
                                txtSpl_Inst.Enabled = False
                                btnSpl_InstOK.Enabled = True


                                btnSplInst.Enabled = True

                                btnKillTag.Enabled = False
                                btnReadTag2.Enabled = False
                                btnCancel.Enabled = True

                                btnTransferChem.Enabled = False
                                btnPnlOK.Enabled = False
                                btnCancel.Enabled = True
                                btnMenu.Enabled = True

                                mnuExit.Enabled = True

                                txtQuantity.Enabled = True
                                cboUOM.Enabled = True
                                chkSelrozoImport.Enabled = True
                            Else

                                txtSpl_Inst.Enabled = False
                                btnSpl_InstOK.Enabled = True


                                btnSplInst.Enabled = True

                                btnKillTag.Enabled = True
                                btnReadTag2.Enabled = True
                                btnCancel.Enabled = True

                                btnTransferChem.Enabled = True
                                btnPnlOK.Enabled = True
                                btnCancel.Enabled = True
                                btnMenu.Enabled = True

                                mnuExit.Enabled = True


                                txtQuantity.Enabled = True
                                cboUOM.Enabled = True
                                chkSelrozoImport.Enabled = True

                            End If


                        Case PluginParms.SphIdAreaParm

                            btnClear.Enabled = True
                            btnCancel.Enabled = True
                            btnMenu.Enabled = True

                            mnuExit.Enabled = True

                    End Select


                End If

            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "{0} clearing form. Error: {1}", Text, ex.Message & vbCrLf & ex.ToString())
            End Try

        End If

    End Sub

    ''' <summary>
    ''' This is the baseline every mode starts from, so any new control must be reset here and
    ''' enabled in the ClearForm cases. gcChemicals is not reset here, so it keeps whatever enabled
    ''' state an earlier case gave it. Changing an editor's ReadOnly property may throw, which is
    ''' caught and logged.
    ''' </summary>
    Private Sub DisableControls()
        If Not (App.InDesigner()) Then
            Try

                btnCreateTag.Enabled = False

                btnReadTag1.Enabled = False
                btnMainRefresh.Enabled = False

                btnReport.Enabled = False
                btnMenu.Enabled = False

                mnuOptions.Enabled = False

                mnuExit.Enabled = False

                colEdit.ColumnEdit.ReadOnly = True
                colEdit.OptionsColumn.AllowEdit = False

                btnSplInst.Enabled = False
                btnSearchSphera.Enabled = False

                btnWrite.Enabled = False
                btnReVerify.Enabled = False
                btnKillTag.Enabled = False

                btnTransferChem.Enabled = False
                btnReadTag2.Enabled = False
                btnClear.Enabled = False
                btnPnlOK.Enabled = False
                btnCancel.Enabled = False

                txtSpheraId.Enabled = False

                txtQuantity.Enabled = False
                cboUOM.Enabled = False
                chkSelrozoImport.Enabled = False

                btnSpl_InstOK.Enabled = False
                txtSpl_Inst.Enabled = False

                gcChemAreas.Enabled = False
                btnAssgnNewChemAreaOK.Enabled = False

                btnAsgnChemAreaExit.Enabled = False

            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "{0} disabling Form controls. Error: {1}", Text, ex.Message & vbCrLf & ex.ToString())
            End Try
        End If
    End Sub


    Private Function ValidateEntry() As Boolean
        Return False
    End Function

    Private Function ValidateTag() As Boolean
        Return False
    End Function

    Private Function ValidateInfo() As Boolean
        Return False
    End Function

    Private Function Validate_I() As Boolean
        Return False
    End Function


    ''' <summary>
    ''' Fills the entry panel from mDBRow. If mDBRow is Nothing, the first access throws, the error
    ''' is logged and no field changes. A failed tag conversion is ignored: txtRFIDTagData then
    ''' keeps its previous text while the other fields are updated.
    ''' </summary>
    Private Sub GetAssetRecord()
        If Not (App.InDesigner()) Then

            Try

                If Not (String.IsNullOrEmpty(mDBRow.RFIDEPC)) Then


                    Dim sqf As RenroNex.Selrozo.TagStructure.LabTrk128 = Nothing
                    Try
                        ' An EPC that cannot be converted either returns Nothing or throws. Both
                        ' cases are absorbed here so the rest of the record still loads.
                        sqf = RenroNex.Selrozo.TagStructure.LabTrk128.TryConvertTagHexToLabTrk128(mDBRow.RFIDEPC)
                    Catch convertEx As Exception
                    End Try

                    If Not (sqf Is Nothing) Then

                        txtRFIDTagData.Text = sqf.UniqueData

                    End If
                End If

                txtName.Text = mDBRow.Name
                txtSpheraId.Text = mDBRow.SpheraID.ToString
                txtChemArea.Text = mDBRow.ChemArea.ToString
                txtMfrId.Text = mDBRow.MFRId.ToString
                txtMFRName.Text = mDBRow.MFRName
                txtApprovedUse.Text = mDBRow.ApprovedUse
                txtCAS.Text = mDBRow.CASNumber

                ' The row's Quantity is converted to text by the assignment, and the unit combo
                ' selects the tblUOM row whose ID equals the row's UOM value.
                txtQuantity.Text = mDBRow.Quantity
                cboUOM.SelectedValue = mDBRow.UOM
                chkSelrozoImport.Checked = mDBRow.SelrozoImport
                txtRFID_EPC.Text = mDBRow.RFIDEPC

                txtSpl_Inst.Text = mDBRow.Remarks


            Catch ex As Exception
                AppLogger.LogMsg(LogLevel.Error, "{0} getting Asset record. Error: {1}", Text, ex.Message & vbCrLf & ex.ToString())
            End Try
        End If
    End Sub

End Class
