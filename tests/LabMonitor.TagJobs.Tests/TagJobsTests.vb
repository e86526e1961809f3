''' <summary>
''' The tag jobs of the main window, each done as a user does it (buttons, text boxes, dialogs)
''' against the stand-in reader's tag field and the stand-in Core service.
''' </summary>
Public Class TagJobsTests

    Private Const BlankTag As String = "300833B2DDD9014000000001 E28011302001000012340001 -52"
    Private Const TID1 As String = "E28011302001000012340011"
    Private Const TID2 As String = "E28011302001000012340012"

    ''' <summary>
    ''' Reads the tag in the field with Read Tag and waits for the window to settle on a mode.
    ''' </summary>
    Private Shared Sub ReadTag(ByVal s As Station, ParamArray Modes() As String)
        s.Click("btnReadTag1")
        Assert.True(Station.WaitFor(Function() Modes.Contains(s.Mode)), "mode after read: " & s.Mode)
    End Sub

    <Fact>
    Public Sub CreateTag_SearchesSpheraWritesAVerifiedTagAndLogsItsPrint()
        Using s As New Station(BlankTag)
            s.Click("btnCreateTag")
            Assert.Equal("DisplayPanelNewChem", s.Mode)

            s.Click("btnSearchSphera")
            Assert.Equal("Please enter a valid Sphera ID", s.Message)
            s.Ctl(Of TextBox)("txtSpheraId").Text = "x5"
            s.Click("btnSearchSphera")
            Assert.Contains(s.Dialogs, Function(d) d.Contains("Invalid Sphera Id."))

            s.Ctl(Of TextBox)("txtSpheraId").Text = "5002"
            s.Click("btnSearchSphera")
            Assert.Equal("NewRecord", s.Mode)
            Assert.Equal("Methanol", s.Ctl(Of TextBox)("txtName").Text)
            Assert.Equal("67-56-1", s.Ctl(Of TextBox)("txtCAS").Text)
            Assert.Equal("Sigma-Aldrich", s.Ctl(Of TextBox)("txtMFRName").Text)
            Assert.Equal("1", s.Ctl(Of TextBox)("txtQuantity").Text)
            s.Ctl(Of TextBox)("txtSpl_Inst").Text = "Keep cool"

            s.Click("btnWrite")
            Assert.True(Station.WaitFor(Function() s.Observations.Any), "no observation logged; mode " & s.Mode & ", " & s.Message)
            Assert.True(Station.WaitFor(Function() s.Mode = "Ready"))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.TagPrint, obs.ObsType)
            Dim written As LabTrk128 = LabTrk128.TryConvertTagHexToLabTrk128(obs.EPCData)
            Assert.Equal(5002UI, written.SpheraID)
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
            s.Click("btnMainRefresh")

            ReadTag(s, "EditRecord")
            Assert.Equal("Acetone", s.Ctl(Of TextBox)("txtName").Text)
            Assert.Equal(known.GetHexStringFull, s.Ctl(Of TextBox)("txtRFID_EPC").Text)
            s.Click("btnCancel")

            File.WriteAllLines(s.TagFile, {Station.TagLine(Station.NewTag(5003), TID2)})
            ReadTag(s, "TagFound_NoAssetRecd")
            Assert.Contains("no Asset", s.Message)

            File.WriteAllLines(s.TagFile, {BlankTag})
            s.Click("btnReadTag1")
            Assert.True(Station.WaitFor(Function() s.Message.StartsWith("Tag is invalid") OrElse s.Mode = "Ready"))

            File.WriteAllLines(s.TagFile, {BlankTag, Station.TagLine(known, TID1)})
            ReadTag(s, "FoundMultipleTags")
            Assert.Contains(s.Dialogs, Function(d) d.Contains("More than 1 tag was found"))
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
            Assert.Equal("EditRecord", s.Mode)
            Assert.Contains(s.Dialogs, Function(d) d.Contains("valid quantity"))

            s.Ctl(Of TextBox)("txtQuantity").Text = "5"
            s.Ctl(Of CheckBox)("chkSelrozoImport").Checked = True
            s.Click("btnPnlOK")
            Assert.Equal("Ready", s.Mode)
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
            Assert.True(Station.WaitFor(Function() s.Observations.Any), "no observation; mode " & s.Mode & ", " & s.Message)
            Assert.Contains(s.Dialogs, Function(d) d.Contains("Press OK to KILL this tag"))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.TagDelete, obs.ObsType)
            Assert.Equal(known.GetHexStringFull, obs.EPCData)
            Assert.Equal("Ready", s.Mode)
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
            s.Ctl(Of Button)("btnRmvFrmChmArea").PerformClick()
            Threading.Thread.Sleep(1000)
            Assert.Empty(s.Observations)
            Assert.Contains(known.GetHexStringFull, s.ListedEPCs)

            s.PasswordEntry = Station.RemovalPassword
            s.Ctl(Of Button)("btnRmvFrmChmArea").PerformClick()
            Assert.True(Station.WaitFor(Function() s.Observations.Any))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.ItemDelete, obs.ObsType)
            Assert.Equal("Consumed", obs.Status)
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
            Dim target As Integer = areas.tblChemArea.Rows.IndexOf(areas.tblChemArea.First(Function(r) r.ChemAreaId = 12))
            s.Ctl(Of DevExpress.XtraGrid.GridControl)("gcChemAreas").MainView.FocusedRowHandle = target
            s.Click("btnAssgnNewChemAreaOK")
            Assert.True(Station.WaitFor(Function() s.Observations.Any))
            Dim obs As Observation = s.Observations.Single
            Assert.Equal(Observation.ObservationType.ItemMove, obs.ObsType)
            Assert.Equal(11, obs.FromChemArea)
            Assert.Equal(12, obs.ChemArea)
            s.Click("btnMainRefresh")
            Assert.DoesNotContain(known.GetHexStringFull, s.ListedEPCs)
        End Using
    End Sub

End Class
