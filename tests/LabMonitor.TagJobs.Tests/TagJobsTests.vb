''' <summary>
''' The tag jobs of the main window, each done as a user does it (buttons, text boxes, dialogs)
''' against the stand-in reader's tag field and the stand-in Core service.
''' </summary>
Public Class TagJobsTests

    ''' <summary>
    ''' A tag-field line with only an EPC, a TID and a signal strength. Unlike the lines TagLine
    ''' builds, it has no trailing PC-word field.
    ''' </summary>
    Private Const BlankTag As String = "300833B2DDD9014000000001 E28011302001000012340001 -52"
    ''' <summary>
    ''' Two different TIDs, so two tags in the field are told apart.
    ''' </summary>
    Private Const TID1 As String = "E28011302001000012340011"
    Private Const TID2 As String = "E28011302001000012340012"

    ''' <summary>
    ''' Reads the tag in the field with Read Tag and waits for the window to settle on a mode.
    ''' </summary>
    Private Shared Sub ReadTag(ByVal s As Station, ParamArray Modes() As String)
        s.Click("btnReadTag1")
        ' Any one of several modes ends the wait, for reads whose outcome can settle in more than
        ' one way.
        Assert.True(TestSupport.WaitFor(Function() Modes.Contains(s.Mode)), "mode after read: " & s.Mode)
    End Sub

    <Fact>
    Public Sub CreateTag_SearchesSpheraWritesAVerifiedTagAndLogsItsPrint()
        Using s As New Station(BlankTag)
            s.Click("btnCreateTag")
            Assert.Equal("DisplayPanelNewChem", s.Mode)

            s.Click("btnSearchSphera")
            ' An empty ID is rejected on the message label with no dialog. A non-numeric ID ("x5")
            ' raises a dialog instead.
            Assert.Equal("Please enter a valid Sphera ID", s.Message)
            s.Ctl(Of TextBox)("txtSpheraId").Text = "x5"
            s.Click("btnSearchSphera")
            Assert.Contains(s.Dialogs, Function(d) d.Contains("Invalid Sphera Id."))

            s.Ctl(Of TextBox)("txtSpheraId").Text = "5002"
            s.Click("btnSearchSphera")
            ' A known ID moves to NewRecord, filling the record from the Core's chemical and
            ' setting the quantity to 1.
            Assert.Equal("NewRecord", s.Mode)
            Assert.Equal("Methanol", s.Ctl(Of TextBox)("txtName").Text)
            Assert.Equal("67-56-1", s.Ctl(Of TextBox)("txtCAS").Text)
            Assert.Equal("Sigma-Aldrich", s.Ctl(Of TextBox)("txtMFRName").Text)
            Assert.Equal("1", s.Ctl(Of TextBox)("txtQuantity").Text)
            s.Ctl(Of TextBox)("txtSpl_Inst").Text = "Keep cool"

            s.Click("btnWrite")
            ' The write and verify run while the window keeps working, so the test waits for the
            ' logged print and then for Ready.
            Assert.True(TestSupport.WaitFor(Function() s.Observations.Any), "no observation logged; mode " & s.Mode & ", " & s.Message)
            Assert.True(TestSupport.WaitFor(Function() s.Mode = "Ready"))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.TagPrint, obs.ObsType)
            ' The logged EPC decodes back to a LabTrk128 holding the Sphera ID searched for.
            Dim written As LabTrk128 = LabTrk128.TryConvertTagHexToLabTrk128(obs.EPCData)
            Assert.Equal(5002UI, written.SpheraID)
            ' The tag field now holds the written EPC without its first four hex digits, matching
            ' the layout TagLine builds, which keeps those digits in the last field.
            Assert.StartsWith(obs.EPCData.Substring(4), s.TagLines.Single)
            Assert.Equal("Keep cool", obs.Notes)

            s.Click("btnMainRefresh")
            Assert.Contains(obs.EPCData, s.ListedEPCs)
        End Using
    End Sub

    <Fact>
    Public Sub ReadTag_OpensTheRecordOrSaysWhatTheTagIs()
        Dim known As LabTrk128 = Station.NewTag(5001)
        Using s As New Station(Station.TagLine(known, TID1))
            s.AddAsset(known, 5001)
            ' Refresh loads the asset just stored, so the read can match the tag to a record.
            s.Click("btnMainRefresh")

            ReadTag(s, "EditRecord")
            Assert.Equal("Acetone", s.Ctl(Of TextBox)("txtName").Text)
            Assert.Equal(known.GetHexStringFull, s.Ctl(Of TextBox)("txtRFID_EPC").Text)
            ' The read ends with its result: the record stays open past the read's 5 s timeout.
            TestSupport.WaitFor(Function() False, 6000)
            Assert.Equal("EditRecord", s.Mode)
            s.Click("btnCancel")

            File.WriteAllLines(s.TagFile, {Station.TagLine(Station.NewTag(5003), TID2)})
            ' A valid tag without an asset record gets its own mode and a message naming the
            ' missing asset.
            ReadTag(s, "TagFound_NoAssetRecd")
            Assert.Contains("no Asset", s.Message)

            File.WriteAllLines(s.TagFile, {BlankTag})
            s.Click("btnReadTag1")
            ' Either outcome is accepted for the blank tag: an invalid-tag message or a return to
            ' Ready.
            Assert.True(TestSupport.WaitFor(Function() s.Message.StartsWith("Tag is invalid") OrElse s.Mode = "Ready"))

            File.WriteAllLines(s.TagFile, {BlankTag, Station.TagLine(known, TID1)})
            ReadTag(s, "FoundMultipleTags")
            TestSupport.WaitFor(Function() False, 6000)
            ' The wait runs past the read's timeout, and Single then shows that the multiple-tags
            ' message appeared exactly once.
            Assert.Single(s.Dialogs, Function(d) d.Contains("More than 1 tag was found"))
        End Using
    End Sub

    <Fact>
    Public Sub EditRecord_SavesToTheCoreAndRefusesAQuantityThatIsNoNumber()
        Dim known As LabTrk128 = Station.NewTag(5001)
        Using s As New Station(Station.TagLine(known, TID1))
            s.AddAsset(known, 5001)
            s.Click("btnMainRefresh")
            ReadTag(s, "EditRecord")

            s.Ctl(Of TextBox)("txtQuantity").Text = "many"
            s.Click("btnPnlOK")
            ' A non-numeric quantity keeps the record open and raises a dialog.
            Assert.Equal("EditRecord", s.Mode)
            Assert.Contains(s.Dialogs, Function(d) d.Contains("valid quantity"))

            s.Ctl(Of TextBox)("txtQuantity").Text = "5"
            s.Ctl(Of CheckBox)("chkSelrozoImport").Checked = True
            s.Click("btnPnlOK")
            Assert.Equal("Ready", s.Mode)
            ' The lock is taken because the Core's lists are also used by the service's own
            ' threads.
            SyncLock s.Core.SyncRoot
                Dim a As AssetMaster = s.Core.FindAsset(known.GetHexStringFull)
                Assert.Equal(5, a.Quantity)
                Assert.True(a.SelrozoImport)
            End SyncLock
        End Using
    End Sub

    <Fact>
    Public Sub KillTag_AfterConfirmationKillsTheTagAndLogsItsDeletion()
        Dim known As LabTrk128 = Station.NewTag(5001)
        Using s As New Station(Station.TagLine(known, TID1))
            s.AddAsset(known, 5001)
            s.Click("btnMainRefresh")
            ReadTag(s, "EditRecord")

            s.Click("btnKillTag")
            Assert.True(TestSupport.WaitFor(Function() s.Observations.Any), "no observation; mode " & s.Mode & ", " & s.Message)
            ' The confirmation is clicked with OK, Station's default answer.
            Assert.Contains(s.Dialogs, Function(d) d.Contains("Press OK to KILL this tag"))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.TagDelete, obs.ObsType)
            Assert.Equal(known.GetHexStringFull, obs.EPCData)
            ' The deletion logs quantity 0 together with the record's Sphera ID and area.
            Assert.Equal({5001, 0, Station.Area}, {obs.SpheraID, obs.Quantity, obs.ChemArea})
            Assert.Equal("Ready", s.Mode)
            ' The killed tag's line in the tag field now starts with "#".
            Assert.StartsWith("#", s.TagLines.Single)
        End Using
    End Sub

    <Fact>
    Public Sub RemoveFromArea_NeedsThePasswordAndLogsTheItemDelete()
        Dim known As LabTrk128 = Station.NewTag(5001)
        Using s As New Station(Station.TagLine(known, TID1))
            s.AddAsset(known, 5001)
            s.Click("btnMainRefresh")
            ReadTag(s, "EditRecord")

            s.PasswordEntry = "wrong"
            ' PerformClick is called directly rather than through Click, so Click's enabled check
            ' is skipped.
            s.Ctl(Of Button)("btnRmvFrmChmArea").PerformClick()
            Threading.Thread.Sleep(1000)
            ' After a second with the wrong password, nothing has been logged and the item is
            ' still listed.
            Assert.Empty(s.Observations)
            Assert.Contains(known.GetHexStringFull, s.ListedEPCs)

            s.PasswordEntry = Station.RemovalPassword
            s.Ctl(Of Button)("btnRmvFrmChmArea").PerformClick()
            Assert.True(TestSupport.WaitFor(Function() s.Observations.Any))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.ItemDelete, obs.ObsType)
            ' Removal logs an ItemDelete with status "Consumed" and quantity 0.
            Assert.Equal("Consumed", obs.Status)
            Assert.Equal({5001, 0, Station.Area}, {obs.SpheraID, obs.Quantity, obs.ChemArea})
            Assert.Equal(known.GetHexStringFull, obs.EPCData)
            s.Click("btnMainRefresh")
            Assert.DoesNotContain(known.GetHexStringFull, s.ListedEPCs)
        End Using
    End Sub

    <Fact>
    Public Sub Transfer_LogsTheItemMoveToTheChosenArea()
        Dim known As LabTrk128 = Station.NewTag(5001)
        Using s As New Station(Station.TagLine(known, TID1))
            s.AddAsset(known, 5001)
            s.Click("btnMainRefresh")
            ReadTag(s, "EditRecord")

            s.Click("btnTransferChem")
            Assert.Equal("NewChemAreaShow", s.Mode)
            Dim areas As dsAssets = s.Field("ds_Assets")
            ' The index of area 12's row in tblChemArea is used as the grid's focused row handle.
            Dim target As Integer = areas.tblChemArea.Rows.IndexOf(areas.tblChemArea.First(Function(r) r.ChemAreaId = 12))
            s.Ctl(Of DevExpress.XtraGrid.GridControl)("gcChemAreas").MainView.FocusedRowHandle = target
            s.Click("btnAssgnNewChemAreaOK")
            Assert.True(TestSupport.WaitFor(Function() s.Observations.Any))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.ItemMove, obs.ObsType)
            Assert.Equal(11, obs.FromChemArea)
            Assert.Equal(12, obs.ChemArea)
            ' The facility stays the same, and the quantity is the 2 that AddAsset stored.
            Assert.Equal({Station.Facility, Station.Facility, 2}, {obs.FromFacility, obs.Facility, obs.Quantity})
            s.Click("btnMainRefresh")
            Assert.DoesNotContain(known.GetHexStringFull, s.ListedEPCs)
        End Using
    End Sub

End Class

''' <summary>
''' The rules the tag jobs rest on: the write's blank-tag check, the verify's decode and compare,
''' the control states of the run modes and the special-instructions panel.
''' </summary>
Public Class TagJobRulesTests

    ''' <summary>
    ''' The order matters: Enabled returns names in this order, and Assert.Equal compares sequences.
    ''' Two text boxes are included alongside the buttons.
    ''' </summary>
    Private Shared ReadOnly Buttons() As String = {"btnCreateTag", "btnReadTag1", "btnMainRefresh", "btnWrite", "btnKillTag", "btnReadTag2",
                                                   "btnTransferChem", "btnPnlOK", "btnSplInst", "btnClear", "btnCancel", "btnReVerify", "txtQuantity", "txtSpl_Inst", "btnSpl_InstOK"}

    <Fact>
    Public Sub Write_RefusesATagThatAlreadyHoldsALabTrk128()
        Dim line As String = Station.TagLine(Station.NewTag(5001), "E28011302001000012340021")
        Using s As New Station(line)
            s.Click("btnCreateTag")
            s.Ctl(Of TextBox)("txtSpheraId").Text = "5003"
            s.Click("btnSearchSphera")
            s.Click("btnWrite")
            Assert.True(TestSupport.WaitFor(Function() s.Message = "Tag already written."))
            Assert.Contains(s.Dialogs, Function(d) d.Contains("already been tagged"))
            ' The refused write leaves the tag-field line unchanged and logs nothing.
            Assert.Equal(line, s.TagLines.Single)
            Assert.Empty(s.Observations)
        End Using
    End Sub

    ''' <summary>
    ''' The verify reads the tag back: only a LabTrk128 equal to the one written logs the print.
    ''' </summary>
    <Fact>
    Public Sub Verify_LogsThePrintOnlyForTheTagThatWasWritten()
        Using s As New Station()
            s.Click("btnCreateTag")
            s.Ctl(Of TextBox)("txtSpheraId").Text = "5001"
            s.Click("btnSearchSphera")
            ' The two tags differ only in the minute value (20 against 21), so they compare as
            ' unequal.
            Dim written As LabTrk128 = Station.NewTag(5001, 20)
            Dim other As LabTrk128 = Station.NewTag(5001, 21)
            ' Setting the field by reflection makes "written" the tag the verify compares against,
            ' with no write taking place.
            GetType(frmMain).GetField("ls_writeEpc", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).SetValue(s.Form, written)
            Dim notLabTrk As RenleTro.RFID.EPCglobal.TDS.EPCEncoding = Nothing
            Assert.True(RenleTro.RFID.EPCglobal.TDS.EPCEncodingFactory.TryParseHex("3000300833B2DDD9014000000001", notLabTrk))

            s.SetMode("VerifyingTag")
            s.TagsRead(other)
            Assert.Equal("VerifyTagFailed", s.Mode)
            ' A failed verify leaves only Kill, Cancel and Re-verify enabled.
            Assert.Equal({"btnKillTag", "btnCancel", "btnReVerify"}, s.Enabled(Buttons))
            ' A read-back that is no LabTrk128 fails in the conversion (not wrapped, as its comment says).
            s.SetMode("VerifyingTag")
            s.TagsRead(notLabTrk)
            ' Only "not Ready" is checked. After half a second, no print has been logged.
            Assert.NotEqual("Ready", s.Mode)
            Threading.Thread.Sleep(500)
            Assert.Empty(s.Observations)

            s.SetMode("VerifyingTag")
            s.TagsRead(written)
            Assert.Equal("Ready", s.Mode)
            Assert.True(TestSupport.WaitFor(Function() s.Observations.Any))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.TagPrint, obs.ObsType)
            Assert.Equal(written.GetHexStringFull, obs.EPCData)
            ' The print carries the chemical's details for Sphera ID 5001 and a quantity of 1.
            Assert.Equal({Station.Facility, Station.Area, 5001, 301, 1}, {obs.Facility, obs.ChemArea, obs.SpheraID, obs.MfrId, obs.Quantity})
            Assert.Equal({"Acetone", "67-64-1", "Fisher Scientific", "ML"}, {obs.Name, obs.CASNumber, obs.MfrName, obs.UOM})
        End Using
    End Sub

    <Fact>
    Public Sub RunModes_EnableOnlyTheControlsOfTheirStep()
        Using s As New Station()
            ' A freshly started window in Ready enables only create, read and refresh.
            Assert.Equal({"btnCreateTag", "btnReadTag1", "btnMainRefresh"}, s.Enabled(Buttons))
            s.SetMode("EditRecord")
            Assert.Equal({"btnKillTag", "btnReadTag2", "btnTransferChem", "btnPnlOK", "btnSplInst", "btnClear", "btnCancel", "txtQuantity"}, s.Enabled(Buttons))
            s.SetMode("NewRecord")
            Assert.Equal({"btnWrite", "btnSplInst", "btnClear", "btnCancel", "txtQuantity"}, s.Enabled(Buttons))
            For Each op As String In {"LookForTagToWrite", "WritingTag", "VerifyingTag", "LookForTagToKill", "KillingTag"}
                s.SetMode(op)
                ' Each of these busy modes disables every listed control.
                Assert.Empty(s.Enabled(Buttons))
            Next
            ' Several tags found puts back the controls of the search that was interrupted.
            s.SetMode("LookForTagToWrite")
            s.SetMode("FoundMultipleTags")
            Assert.Equal({"btnCreateTag", "btnReadTag1", "btnMainRefresh", "btnWrite", "btnSplInst", "btnClear", "btnCancel", "txtQuantity"}, s.Enabled(Buttons))
            s.SetMode("LookingForTags")
            s.SetMode("FoundMultipleTags")
            Assert.Contains("btnKillTag", s.Enabled(Buttons))
            ' After an interrupted search for tags, the edit controls come back: Kill is enabled
            ' and Write is not.
            Assert.DoesNotContain("btnWrite", s.Enabled(Buttons))
        End Using
    End Sub

    <Fact>
    Public Sub SpecialInstructions_KeepTheirTextOnOKAndClearAndCancelReturnToTheirModes()
        Dim known As LabTrk128 = Station.NewTag(5001)
        Using s As New Station(Station.TagLine(known, "E28011302001000012340031"))
            s.AddAsset(known, 5001)
            s.Click("btnMainRefresh")
            s.Click("btnReadTag1")
            Assert.True(TestSupport.WaitFor(Function() s.Mode = "EditRecord"))

            s.Click("btnSplInst")
            Assert.True(s.Ctl(Of Panel)("pnlSpl_Inst").Visible)
            ' While the panel is open, only its text box and its OK button are enabled.
            Assert.Equal({"txtSpl_Inst", "btnSpl_InstOK"}, s.Enabled(Buttons))
            s.Ctl(Of TextBox)("txtSpl_Inst").Text = "Flammable: store in cabinet 3"
            s.Click("btnSpl_InstOK")
            ' OK hides the panel, keeps the text and returns to EditRecord.
            Assert.False(s.Ctl(Of Panel)("pnlSpl_Inst").Visible)
            Assert.Equal("EditRecord", s.Mode)
            Assert.Equal("Flammable: store in cabinet 3", s.Ctl(Of TextBox)("txtSpl_Inst").Text)
            Assert.Contains("btnPnlOK", s.Enabled(Buttons))

            s.Click("btnClear")
            ' Clear goes to DisplayPanel, and Cancel from there goes to Ready.
            Assert.Equal("DisplayPanel", s.Mode)
            s.Click("btnCancel")
            Assert.Equal("Ready", s.Mode)
        End Using
    End Sub

End Class
