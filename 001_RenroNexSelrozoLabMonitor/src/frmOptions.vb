' Shows the application's options dialog and copies settings between its controls and
' App.Configuration. OnLoad marks the form as initialising, disables the tab pages in view-only
' mode, shows the general tab, creates the validator and fills the controls through LoadValues
' before events are allowed. Menu buttons in tlpMenu and tab pages in tbcPanels are paired by
' name, "btnX" with "tabX", and that pairing drives tab switching and highlighting. OK validates
' and then saves the remaining settings with one configuration write. Facility and chemical-area
' changes, and both password changes, update App.Configuration as soon as they happen.
Imports RenleTro
Imports RenleTro.Windows.Forms
Imports RenleTro.Selrozo.Core
Imports RenleTro.Logger

Public Class frmOptions
    ''' <summary>
    ''' Set once from the constructor; OnLoad uses it to disable every tab page, while the menu
    ''' buttons and OK/Cancel stay usable.
    ''' </summary>
    Private mReadOnly As Boolean = False
    Private mValidator As FormValidator
    Private mCurrentTab As System.Windows.Forms.TabPage = Nothing
    ''' <summary>
    ''' While True, the combobox handlers ignore index changes, so binding and preselection in
    ''' LoadValues do not write to App.Configuration; OnLoad clears it last.
    ''' </summary>
    Private mInitNoEvents As Boolean = True


#Region " constructors "
    Public Sub New(ByVal ViewOnly As Boolean)
        InitializeComponent()
        mInitNoEvents = True
        mReadOnly = ViewOnly
    End Sub
#End Region

#Region " control events "

    Protected Overrides Sub OnLoad(ByVal e As System.EventArgs)
        MyBase.OnLoad(e)

        mInitNoEvents = True
        Me.lblVersion.Text = String.Format(Me.lblVersion.Tag.ToString(), My.Application.Info.Version.ToString())

        For Each Page As TabPage In Me.tbcPanels.TabPages
            Page.Enabled = Not mReadOnly
        Next

        ' Cleared so LoadTabPage does not treat the general tab as already current and skip it.
        mCurrentTab = Nothing
        ' DeselectMenuButtons highlights btnGeneral and already calls MenuShow, so the MenuShow
        ' call below finds the tab current and returns early.
        DeselectMenuButtons(Me.btnGeneral)
        MenuShow(Me.btnGeneral)

        ' The validator must exist before LoadValues, which registers text boxes with it; its
        ' focus event is routed to tab switching.
        mValidator = New FormValidator()
        AddHandler mValidator.MovingFocusToControl, AddressOf Me.mValidator_MovingFocusToControl

        LoadValues()

        mInitNoEvents = False
    End Sub

    Private Sub btnSetNewPassword_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetNewPassword.Click
        ' The entered text goes through Security.EncryptStringSHA256 and is compared with the
        ' stored value; only a match plus two equal new entries replaces the stored value and
        ' writes the configuration at once. The boxes are cleared only on success.
        If Security.EncryptStringSHA256(txtCurrentPassword.Text) = App.Configuration.InstalledResourceCode Then
            'Password match
            If txtNewPassword1.Text = txtNewPassword2.Text Then
                App.Configuration.InstalledResourceCode = Security.EncryptStringSHA256(txtNewPassword1.Text)
                App.Configuration.Write()
                txtCurrentPassword.Text = Nothing
                txtNewPassword1.Text = Nothing
                txtNewPassword2.Text = Nothing
            Else
                BigMessageBox.Show("The new password entries do not match.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            'Password does not match.
            BigMessageBox.Show("The current password entered is incorrect.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

    End Sub

    ''' <summary>
    ''' Same flow as the first password, but against InstalledResourceCode2 and its own three text
    ''' boxes.
    ''' </summary>
    Private Sub btnSetNewPassword2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetNewPassword2.Click
        If Security.EncryptStringSHA256(txtPassword2Current.Text) = App.Configuration.InstalledResourceCode2 Then
            'Password match
            If txtPassword2New1.Text = txtPassword2New2.Text Then
                App.Configuration.InstalledResourceCode2 = Security.EncryptStringSHA256(txtPassword2New1.Text)
                App.Configuration.Write()
                txtPassword2Current.Text = Nothing
                txtPassword2New1.Text = Nothing
                txtPassword2New2.Text = Nothing
            Else
                BigMessageBox.Show("The new password entries do not match.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            End If
        Else
            'Password does not match.
            BigMessageBox.Show("The current password entered is incorrect.", "Security", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' A failed validation leaves DialogResult unset, so the dialog stays open; SaveValues
        ' catches its own errors, so OK is still returned after a failed save.
        If ValidateValues() = True Then
            SaveValues()
            Me.DialogResult = System.Windows.Forms.DialogResult.OK
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Only works when the control sits directly on a TabPage; for a control nested in a panel,
    ''' TryCast yields Nothing and LoadTabPage does nothing. Passing Nothing makes LoadTabPage
    ''' derive the menu button from the tab name.
    ''' </summary>
    Public Sub mValidator_MovingFocusToControl(ByVal Ctrl As Control)
        'ensure that we properly switch the tab panels
        LoadTabPage(TryCast(Ctrl.Parent, TabPage), Nothing)
    End Sub

#End Region

#Region " private sub routines "
    ''' <summary>
    ''' Fills controls from App.Configuration and frmMain's shared dataset; combobox preselection
    ''' depends on mInitNoEvents being True so no handler writes back.
    ''' </summary>
    Private Sub LoadValues()

        With Me
            'populate ddl items and select row that matches what is in the config file.
            Me.cboFacilities.DataSource = My.Forms.frmMain.ds_Assets.tblFacilities
            Me.cboFacilities.DisplayMember = "FacilityName"
            Me.cboFacilities.ValueMember = "FacilityId"

            ' indx counts rows in table order and is used as the combobox index, which assumes the
            ' bound list keeps the Rows order; when no FacilityId matches, the selection stays as
            ' the binding left it and lblFacilityId is not set.
            Dim indx As Int16 = 0
            Dim row As dsAssets.tblFacilitiesRow
            For Each row In My.Forms.frmMain.ds_Assets.tblFacilities.Rows
                If App.Configuration.FacilityId = row.FacilityId Then
                    Me.cboFacilities.SelectedIndex = indx
                    Me.lblFacilityId.Text = row.FacilityId.ToString()
                    Exit For
                Else
                    indx += 1S
                End If
            Next

            ' Runs after the facility selection because, when the list comes from the core,
            ' BindDDLChemArea queries by cboFacilities.SelectedValue.
            BindDDLChemArea()
            indx = 0
            Dim myRow As dsAssets.tblChemAreaRow
            For Each myRow In My.Forms.frmMain.ds_Assets.tblChemArea.Rows
                If App.Configuration.ChemAreaId = myRow.ChemAreaId Then
                    Me.cboChemArea.SelectedIndex = indx
                    Me.lblChemAreaId.Text = myRow.ChemAreaId.ToString()
                    Exit For
                Else
                    indx += 1S
                End If
            Next

            'RFID Scan Time
            Me.nudRFIDScanTime.Value = App.Configuration.RFIDReadTime
            Me.nudRFIDWriteTime.Value = App.Configuration.WriteTimeOut_sec

            Me.nudMsgTimeOut.Value = App.Configuration.MessageTimeOut_Seconds

            Me.cbEnableVerboseLogging.Checked = App.Configuration.VerboseLoggingEnabled

            'Core options
            mValidator.AddNotBlank(Me.txtCoreEndPointName, App.Configuration.CoreEndPointName)
            mValidator.AddNotBlank(Me.txtSerNbr, App.Configuration.RFIDReaderSerialNbr)
            Me.txtCOMPort.Text = App.Configuration.RFIDCOMPort
            Me.nudPwr.Value = App.Configuration.RFIDPwr
            Me.nudSens.Value = App.Configuration.RFIDSens
        End With
    End Sub

    Private Function ValidateValues() As Boolean
        ' Checks run in order and stop at the first failure, which switches to the tab keyed
        ' "tabComponets" (the key must match that name exactly) and focuses the offending box.
        If Not mValidator.IsControlValid(Me.txtCoreEndPointName) Then
            BigMessageBox.Show("The Core End Point Name is required.", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabComponets")
            Me.txtCoreEndPointName.Select()
            Return False
        ElseIf Not mValidator.IsControlValid(Me.txtSerNbr) Then
            BigMessageBox.Show("The RFID Serial Nbr is required.", "Validation Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
            tbcPanels.SelectedTab = tbcPanels.TabPages("tabComponets")
            Me.txtSerNbr.Select()
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Facility and chemical area are not set here because their handlers already stored them; the
    ''' Write below persists them along with these values.
    ''' </summary>
    Private Sub SaveValues()
        Try
            App.Configuration.RFIDReadTime = Me.nudRFIDScanTime.Value
            App.Configuration.WriteTimeOut_sec = Me.nudRFIDWriteTime.Value

            App.Configuration.MessageTimeOut_Seconds = Me.nudMsgTimeOut.Value
            App.Configuration.VerboseLoggingEnabled = Me.cbEnableVerboseLogging.Checked

            App.Configuration.CoreEndPointName = Me.txtCoreEndPointName.Text
            App.Configuration.RFIDReaderSerialNbr = Me.txtSerNbr.Text
            App.Configuration.RFIDCOMPort = Me.txtCOMPort.Text
            App.Configuration.RFIDPwr = Me.nudPwr.Value
            App.Configuration.RFIDSens = Me.nudSens.Value

            ' Write comes after every assignment, so an exception in an assignment skips it,
            ' leaving the in-memory configuration partly updated but nothing written by this call.
            App.Configuration.Write()
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "frmOptions.SaveValues", ex.Message + ". Details: " + ex.ToString())
            BigMessageBox.Show("Failed to save the options. " + ex.Message, "App Config Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    'load the ddl based on file data or core data.
    Private Sub BindDDLChemArea()
        ' Empties the table owned by frmMain, so frmMain sees the new rows too. The source is the
        ' text file when enabled and present, otherwise the core when connected, otherwise the
        ' table stays empty. Any exception is only logged as a warning, and the combobox rebinding
        ' below is then skipped.
        Try
            'remove any existing data from the cbo
            My.Forms.frmMain.ds_Assets.tblChemArea.Clear()
            Dim row As dsAssets.tblChemAreaRow = Nothing

            If App.Configuration.UseChemAreaText AndAlso System.IO.File.Exists(App.Configuration.ChemAreaFile) Then
                My.Forms.frmMain.ds_Assets.tblChemArea.Clear()
                Using reader As New System.IO.StreamReader(App.Configuration.ChemAreaFile)
                    Dim Line As String = String.Empty
                    While reader.Peek() >= 0
                        ' Each line is "id|name", e.g. "12|Lab A" gives id 12 and name "Lab A";
                        ' lines whose first field is not numeric are skipped, and a numeric line
                        ' without a second field throws and ends the whole load.
                        Dim test As String() = reader.ReadLine().Split("|"c)
                        If IsNumeric(test(0)) Then
                            row = Nothing
                            row = My.Forms.frmMain.ds_Assets.tblChemArea.NewtblChemAreaRow()
                            row.ChemAreaId = test(0)
                            row.ChemAreaName = test(1)
                            My.Forms.frmMain.ds_Assets.tblChemArea.Rows.Add(row)
                        End If
                    End While
                    ' Marks the loaded rows unchanged so the table holds no pending additions.
                    My.Forms.frmMain.ds_Assets.tblChemArea.AcceptChanges()
                End Using
            ElseIf My.Forms.frmMain.mCoreCtrl IsNot Nothing AndAlso My.Forms.frmMain.mCoreCtrl.IsConnected Then
                Dim chemArea As SpheraChemAreaListResponse = Nothing
                ' Requests the "Active" areas for the currently selected facility id.
                chemArea = My.Forms.frmMain.mCoreCtrl.GetSpheraChemAreas("Active", CInt(Me.cboFacilities.SelectedValue))

                If chemArea IsNot Nothing AndAlso Not chemArea.IsError AndAlso chemArea.ChemAreaList.Count > 0 Then
                    For Each areaName As SpheraChemArea In chemArea.ChemAreaList
                        row = My.Forms.frmMain.ds_Assets.tblChemArea.NewtblChemAreaRow()
                        row.ChemAreaId = areaName.ChemAreaId
                        ' Core rows show the id in front, e.g. id 5 and name "Store" becomes "5 -
                        ' Store", while file rows show the bare name.
                        row.ChemAreaName = areaName.ChemAreaId & " - " & areaName.ChemAreaName
                        row.EndEdit()
                        My.Forms.frmMain.ds_Assets.tblChemArea.Rows.Add(row)
                    Next
                    My.Forms.frmMain.ds_Assets.tblChemArea.AcceptChanges()

                End If
            End If

            ' Rebinding can raise cboChemArea's SelectedIndexChanged; during initialisation
            ' mInitNoEvents makes the handler ignore it.
            Me.cboChemArea.DataSource = My.Forms.frmMain.ds_Assets.tblChemArea
            Me.cboChemArea.DisplayMember = "ChemAreaName"
            Me.cboChemArea.ValueMember = "ChemAreaId"
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Warning, "frmOptions.BindDDLChemArea", ex.Message + ". Details: " + ex.ToString())
        End Try
    End Sub

    Private Sub MenuShow(ByVal btnToClick As System.Windows.Forms.Button)
        If btnToClick IsNot Nothing Then
            ' The first three characters, "btn", are replaced with "tab", e.g. btnSecurity maps to
            ' tabSecurity, searched at any depth under tbcPanels.
            Dim page = TryCast(FindControl(tbcPanels, "tab" + btnToClick.Name.Substring(3)), TabPage)
            LoadTabPage(page, btnToClick)
        End If
    End Sub

    Private Sub LoadTabPage(ByVal SelectedTabPage As TabPage, ByVal btnToActivate As System.Windows.Forms.Button)
        ' Reselecting the current page does nothing at all, including leaving lblOptionName
        ' unchanged.
        If SelectedTabPage Is Nothing OrElse SelectedTabPage.Equals(mCurrentTab) Then
            Return
        End If

        Me.tbcPanels.SelectedTab = SelectedTabPage
        mCurrentTab = SelectedTabPage

        ' activate the associated button
        If btnToActivate Is Nothing Then
            ' Reverse mapping from tab to button, e.g. tabGeneral to btnGeneral, searched inside
            ' tlpMenu.
            btnToActivate = ButtonByName(Me.tlpMenu, ButtonNameFromTabPage(SelectedTabPage))
        End If

        If btnToActivate IsNot Nothing Then
            Me.lblOptionName.Text = btnToActivate.Text & " Options:"
        Else
            'make sure to set something original so the old value is not shown
            Me.lblOptionName.Text = "Select an Option Below:"
        End If
    End Sub

    'Easy wrapper function for finding controls based on the tab page or button name.
    Private Function ButtonByName(ByVal ctl As TableLayoutPanel, ByVal buttonName As String) As System.Windows.Forms.Button
        If ctl Is Nothing Then
            Return Nothing
        End If

        ' A control with that name that is not a Button yields Nothing.
        Return TryCast(FindControl(ctl, buttonName), System.Windows.Forms.Button)
    End Function

    'Finds a control by name, first among the direct children, then deeper.
    Private Function FindControl(ByVal parent As Control, ByVal controlName As String) As Control
        ' Direct children are checked before any recursion, so a shallow match wins over a deeper
        ' one with the same name; Nothing if none match.
        For Each child As Control In parent.Controls
            If child.Name = controlName Then
                Return child
            End If
        Next

        For Each child As Control In parent.Controls
            Dim found As Control = FindControl(child, controlName)
            If found IsNot Nothing Then
                Return found
            End If
        Next

        Return Nothing
    End Function

    Private Function ButtonNameFromTabPage(ByVal page As TabPage) As String
        ' The page name needs at least three characters or Substring throws.
        Return "btn" + page.Name.Substring(3)
    End Function

    'Handles when a menu button is clicked
    Private Sub OnMenuButtonClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSecurity.Click, btnComponets.Click, btnGeneral.Click
        ' Highlighting and tab switching both happen in DeselectMenuButtons, which calls MenuShow.
        Dim btn As System.Windows.Forms.Button = TryCast(sender, System.Windows.Forms.Button)
        DeselectMenuButtons(btn)
    End Sub

    'Deselect all menu buttons
    Private Sub DeselectMenuButtons(ByVal btnToSelect As System.Windows.Forms.Button)
        ' The loop variable is typed Button, so every control in tlpMenu must be a Button or the
        ' cast throws.
        For Each Control As System.Windows.Forms.Button In Me.tlpMenu.Controls
            Control.BackColor = System.Drawing.SystemColors.Control
        Next

        If btnToSelect IsNot Nothing Then
            btnToSelect.BackColor = System.Drawing.Color.LightGreen
            MenuShow(btnToSelect)
        End If
    End Sub

    Private Shared Function TruncateSeconds(ByVal ts As TimeSpan) As TimeSpan
        Return New TimeSpan(ts.Hours, ts.Minutes, 0)
    End Function

#End Region

#Region " control events "

    Private Sub cbEnableVerboseLogging_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cbEnableVerboseLogging.CheckedChanged
        ' Image 0 is shown when checked and image 1 when unchecked, following the order of the
        ' attached image list.
        If Me.cbEnableVerboseLogging.Checked Then
            Me.cbEnableVerboseLogging.ImageIndex = 0
        Else
            Me.cbEnableVerboseLogging.ImageIndex = 1
        End If
    End Sub

#End Region

    Private Sub txtString_GotFocus(ByVal sender As Object, ByVal e As EventArgs) Handles txtCoreEndPointName.GotFocus, txtCurrentPassword.GotFocus, txtNewPassword1.GotFocus, txtNewPassword2.GotFocus, txtSQLConnectionString.GotFocus
    End Sub

    Private Sub oskbOptions_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles oskbOptions.Load
        ' Places the keyboard just below the form's bottom edge, aligned with its left side.
        oskbOptions.PositionKeyboard(Me.Left, Me.Top + Me.Height)
    End Sub


    'handle facility changes
    Private Sub cboFacilities_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboFacilities.SelectedIndexChanged
        Try
            'only work with controls that have been initialized
            If Not mInitNoEvents And Me.cboFacilities.SelectedItem IsNot Nothing Then
                'get user selections and set config
                App.Configuration.FacilityId = CInt(Me.cboFacilities.SelectedValue)

                ' The combobox is bound to a DataTable, so each item is a DataRowView whose Row is
                ' the typed facility row.
                Dim selectedFacility As dsAssets.tblFacilitiesRow = CType(CType(Me.cboFacilities.SelectedItem, DataRowView).Row, dsAssets.tblFacilitiesRow)
                App.Configuration.FacilityName = selectedFacility.FacilityName
                Me.lblFacilityId.Text = Me.cboFacilities.SelectedValue.ToString()
                ' Reloads the chemical areas for the newly chosen facility, which can replace the
                ' chem-area list and selection.
                BindDDLChemArea()

            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "frmOptions.cboFacilities_SelectedIndexChanged", ex.Message + ". Details: " + ex.ToString())
        End Try
    End Sub


    Private Sub cboChemArea_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboChemArea.SelectedIndexChanged
        Try
            'only work with controls that have been initialized
            If Not mInitNoEvents And Me.cboChemArea.SelectedItem IsNot Nothing Then
                'get user selections and set config
                App.Configuration.ChemAreaId = CInt(Me.cboChemArea.SelectedValue)

                ' Stores the displayed name, which for core-loaded rows includes the "id - "
                ' prefix.
                Dim otherselectedChemArea As dsAssets.tblChemAreaRow = CType(CType(Me.cboChemArea.SelectedItem, DataRowView).Row, dsAssets.tblChemAreaRow)
                App.Configuration.ChemAreaName = otherselectedChemArea.ChemAreaName
                Me.lblChemAreaId.Text = Me.cboChemArea.SelectedValue.ToString()
            End If
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Error, "frmOptions.cboChemArea_SelectedIndexChanged", ex.Message + ". Details: " + ex.ToString())
        End Try
    End Sub
End Class
