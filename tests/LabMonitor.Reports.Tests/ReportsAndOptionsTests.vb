Imports DevExpress.XtraPrinting.Preview

''' <summary>
''' Marks a test collection, so every class tagged Collection("Program") shares one ProgramFixture.
''' xUnit runs the tests of one collection one at a time, so they never use the same main window and
''' configuration at once.
''' </summary>
<CollectionDefinition("Program")>
Public Class ProgramCollection
    Implements ICollectionFixture(Of ProgramFixture)
End Class

''' <summary>
''' The inventory report, the activity reports and the Options window, each tried from the main
''' window against the stand-ins.
''' </summary>
<Collection("Program")>
Public Class ReportsAndOptionsTests

    Private ReadOnly F As ProgramFixture

    ''' <summary>
    ''' xUnit passes in the collection's single fixture instance.
    ''' </summary>
    Public Sub New(ByVal Fixture As ProgramFixture)
        F = Fixture
    End Sub

    ''' <summary>
    ''' Runs Click and returns the texts of the report preview it shows (Nothing when none shows).
    ''' </summary>
    Private Shared Function PreviewTexts(ByVal Click As Action) As List(Of String)
        ' texts stays Nothing unless one of the answered windows is a PrintPreviewFormEx, which is
        ' how the caller can tell that no preview appeared.
        Dim texts As List(Of String) = Nothing
        Dialogs.Answer(Click, Sub(w)
                                  Dim p As PrintPreviewFormEx = TryCast(w, PrintPreviewFormEx)
                                  ' SelectMany joins the texts of every page in page order, so a
                                  ' text found on any page counts.
                                  If p IsNot Nothing Then texts = p.Report.Pages.SelectMany(Function(pg) pg.Texts).ToList
                                  ' Every answered window is closed, whatever its type, so a modal
                                  ' Click can return.
                                  w.Close()
                              End Sub)
        Return texts
    End Function

#Region " Inventory report "

    <Fact>
    Public Sub Inventory_report_from_the_menu_lists_this_areas_chemicals_with_the_print_date()
        Dim texts As List(Of String) = PreviewTexts(Sub() F.Main.mnuRptInventory.PerformClick())
        Assert.NotNull(texts)
        Assert.Contains("Acetone", texts)
        Assert.Contains("Methanol", texts)
        Assert.DoesNotContain("Toluene", texts)                 ' another area
        Assert.DoesNotContain("Hydrochloric acid 37%", texts)   ' consumed
        ' StartsWith rather than an exact match lets the printed text carry more after today's
        ' date in the current culture's short format.
        Assert.Contains(texts, Function(t) t.StartsWith(Date.Today.ToShortDateString))
    End Sub

#End Region

#Region " Activity reports "

    ''' <summary>
    ''' From the menu the date panel opens with the last 30 days; Generate does nothing (demo
    ''' mode). Behind that check the activity load fills tblRptActivity from the Core for those
    ''' dates and both reports render its rows as Generate would show them.
    ''' </summary>
    <Fact>
    Public Sub Activity_reports_open_the_last_30_days_Generate_stays_off_in_demo_and_the_load_and_reports_work_behind_it()
        For Each item As ToolStripMenuItem In {F.Main.mnuRptActivity, F.Main.mnuRptActivityFacility}
            F.Main.ds_Assets.tblRptActivity.Clear()
            item.PerformClick()
            Assert.True(F.Main.pnlActivityRpt.Visible)
            ' The panel opens on a range from today minus 30 days up to today, compared by date
            ' only.
            Assert.Equal(Date.Today.AddDays(-30), F.Main.dtpStartDte.Value.Date)
            Assert.Equal(Date.Today, F.Main.dtpEndDte.Value.Date)

            Assert.True(RenroNex.Selrozo.LabMonitor.Configuration.DemoMode)
            ' In demo mode Generate raises no window at all, so the list of windows seen is empty.
            Assert.Empty(Dialogs.Answer(Sub() F.Main.btnGenRpt.PerformClick()))
            Assert.Equal(0, F.Main.ds_Assets.tblRptActivity.Count)

            Dim isFacility As Boolean = item Is F.Main.mnuRptActivityFacility
            ' The end is pushed to the last second of its day: today 00:00 plus one day minus one
            ' second gives today 23:59:59. The facility report passes "FCLTY" as the third
            ' argument and the other report passes an empty string.
            Assert.True(DataManager.GetObs_Activity(F.Main.dtpStartDte.Value.Date, F.Main.dtpEndDte.Value.Date.AddDays(1).AddSeconds(-1), If(isFacility, "FCLTY", "")))
            ' The names are sorted before comparing, so the order in which the Core returns rows
            ' does not matter.
            Assert.Equal({"Acetone", "Hydrochloric acid 37%", "Methanol"}, F.Main.ds_Assets.tblRptActivity.Select(Function(r) r.SpheraName).OrderBy(Function(s) s))

            Dim rpt As DevExpress.XtraReports.UI.XtraReport = If(isFacility, New frmRptActivityFclty, New frmRptActivity)
            ' The report is bound to the whole data set, and DataMember picks the activity table
            ' the load just filled.
            rpt.DataSource = F.Main.ds_Assets
            rpt.DataMember = "tblRptActivity"
            Dim tool As New DevExpress.XtraReports.UI.ReportPrintTool(rpt, False)
            ' ShowPreviewDialog is modal; PreviewTexts closes the preview it raises, so the call
            ' returns with that preview's texts.
            Dim texts As List(Of String) = PreviewTexts(Sub() tool.ShowPreviewDialog())
            tool.Dispose()
            Assert.Contains("Acetone", texts)
            Assert.Contains("note Methanol", texts)
            Assert.DoesNotContain("Old xylene", texts)
            ' Leaving the panel here means the next menu item opens it afresh with its default
            ' dates.
            F.Main.btnExitActvRpt.PerformClick()
        Next
    End Sub

    ''' <summary>
    ''' A failed Core call keeps the earlier rows; only a successful one replaces them.
    ''' </summary>
    <Fact>
    Public Sub Activity_load_keeps_the_earlier_rows_when_the_Core_call_fails()
        ' The first load uses a live connection and fills rows, giving the later check a non-zero
        ' count to compare against.
        Assert.True(DataManager.GetObs_Activity(Date.Today.AddDays(-30), Date.Now))
        Dim before As Integer = F.Main.ds_Assets.tblRptActivity.Count
        Assert.True(before > 0)
        ' A Core control that was never started has no connection, so its call fails.
        Dim connected As CoreClientControl = F.Main.mCoreCtrl
        F.Main.mCoreCtrl = New CoreClientControl(App.Configuration.CoreEndPointName, "LM-0001")
        Try
            Assert.True(DataManager.GetObs_Activity(Date.Today, Date.Today.AddDays(-1)))
        Finally
            ' Finally puts back the connected control even if the assertion throws, so later tests
            ' in the shared fixture still reach the Core.
            F.Main.mCoreCtrl = connected
        End Try
        Assert.Equal(before, F.Main.ds_Assets.tblRptActivity.Count)
        ' The same dates through the connection succeed and empty the table.
        Assert.True(DataManager.GetObs_Activity(Date.Today, Date.Today.AddDays(-1)))
        ' The same reversed range over the live connection empties the table, showing that a
        ' successful call replaces the rows.
        Assert.Equal(0, F.Main.ds_Assets.tblRptActivity.Count)
    End Sub

#End Region

#Region " Options "

    ''' <summary>
    ''' Returns a handler that fails the test unless the window is the password prompt. Otherwise it
    ''' types Password and clicks OK.
    ''' </summary>
    Private Shared Function EnterPassword(ByVal Password As String) As Action(Of Form)
        Return Sub(w)
                   Dim p As frmEnterPassword = Assert.IsType(Of frmEnterPassword)(w)
                   p.txtPassword.Text = Password
                   p.btnOK.PerformClick()
               End Sub
    End Function

    ''' <summary>
    ''' Returns a handler that checks Text is among the window's texts, then closes the window so
    ''' the caller moves on to the next one.
    ''' </summary>
    Private Shared Function Expect(ByVal Text As String) As Action(Of Form)
        Return Sub(w)
                   Assert.Contains(Text, Dialogs.Texts(w))
                   w.Close()
               End Sub
    End Function

    ''' <summary>
    ''' A wrong password opens nothing; the right one opens Options with the settings and the Core's
    ''' lists; a blank endpoint or serial number is refused; OK saves, and the main window shows the
    ''' new area and its chemicals.
    ''' </summary>
    <Fact>
    Public Sub Options_asks_for_the_password_shows_the_settings_refuses_blanks_and_saves_a_new_area()
        Dim seen As List(Of Form) = Dialogs.Answer(Sub() F.Main.mnuOptions.PerformClick(),
                                                   EnterPassword("wrong"), Expect("Password Denied"), Expect("Please authenticate with a valid Password"))
        ' Three windows appear, in order: the prompt, the denial and the request to authenticate.
        ' Options itself never opens.
        Assert.Equal(3, seen.Count)

        ' Each row holds an area id, its name and one chemical from that area. The first pass
        ' moves to 12 and the second moves back to 11.
        For Each area In {({12, "Analytical Lab", "Toluene"}), ({11, "Organic Synthesis Lab", "Acetone"})}
            Dim opened As frmOptions = Nothing
            seen = Dialogs.Answer(Sub() F.Main.mnuOptions.PerformClick(), EnterPassword(ProgramFixture.OPTIONS_PASSWORD),
                Sub(w)
                    opened = Assert.IsType(Of frmOptions)(w)
                    ' Only the first three tabs are checked, by name as the form spells them.
                    Assert.Equal({"tabGeneral", "tabComponets", "tabSecurity"}, opened.tbcPanels.TabPages.Cast(Of TabPage).Take(3).Select(Function(t) t.Name))
                    Assert.Equal(101, CInt(opened.cboFacilities.SelectedValue))
                    Assert.Equal(2, opened.cboFacilities.Items.Count)
                    ' Core areas are listed as "id - name".
                    Assert.Equal({"11 - Organic Synthesis Lab", "12 - Analytical Lab", "13 - Solvent Store"}, opened.cboChemArea.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("ChemAreaName"))))
                    Assert.Equal(App.Configuration.RFIDReadTime, opened.nudRFIDScanTime.Value)
                    Assert.Equal(App.Configuration.RFIDPwr, opened.nudPwr.Value)
                    Assert.Equal("netTcp_CoreMain", opened.txtCoreEndPointName.Text)
                    Assert.Equal(App.Configuration.RFIDCOMPort, opened.txtCOMPort.Text)

                    ' A blank endpoint is refused first. Then a one-space serial number is also
                    ' refused, so whitespace counts as blank. Each refusal raises the message
                    ' answered by the matching Expect that follows, in order.
                    opened.txtCoreEndPointName.Text = ""
                    opened.btnOK.PerformClick()
                    opened.txtCoreEndPointName.Text = "netTcp_CoreMain"
                    opened.txtSerNbr.Text = " "
                    opened.btnOK.PerformClick()
                    ' After both refusals the window is still open, so OK did not save or close
                    ' it.
                    Assert.True(opened.Visible)
                    opened.txtSerNbr.Text = "LM-0001"
                    opened.cboChemArea.SelectedValue = area(0)
                    opened.nudPwr.Value = 27
                    ' With valid values, OK saves the settings and closes the window, which ends
                    ' this handler's window.
                    opened.btnOK.PerformClick()
                End Sub, Expect("The Core End Point Name is required."), Expect("The RFID Serial Nbr is required."))
            ' Four windows: the prompt, Options and the two refusal messages.
            Assert.Equal(4, seen.Count)

            Dim saved As String = IO.File.ReadAllText(IO.Path.Combine(F.Folder, "Configuration.xml"))
            ' The saved XML is searched for the key/value attribute pair, such as "ChemAreaId"
            ' value="12" on the first pass.
            Assert.Contains("""ChemAreaId"" value=""" & CStr(area(0)) & """", saved)
            Assert.Contains("""RFIDPwr"" value=""27""", saved)
            ' The main window reloads after the save: its area label ends with the new name, and
            ' its list holds that area's chemical.
            Assert.EndsWith(CStr(area(1)), F.Main.lblChemArea.Text)
            Assert.Contains(CStr(area(2)), F.Main.ds_Assets.AssetMaster.Select(Function(r) r.Name))
        Next
    End Sub

    ''' <summary>
    ''' Both password changes refuse a wrong current password and unequal new entries, and store
    ''' the new password's hash.
    ''' </summary>
    <Fact>
    Public Sub Options_password_changes_check_the_current_password_and_both_entries()
        Dim answers As New List(Of Action(Of Form)) From {EnterPassword(ProgramFixture.OPTIONS_PASSWORD)}
        answers.Add(Sub(w)
                        Dim o As frmOptions = Assert.IsType(Of frmOptions)(w)
                        o.btnSecurity.PerformClick()
                        ' Each row holds one password pair's three boxes, its button and its
                        ' current password: first the Options password, then the removal password.
                        For Each pw In {({o.txtCurrentPassword, o.txtNewPassword1, o.txtNewPassword2, o.btnSetNewPassword, ProgramFixture.OPTIONS_PASSWORD}),
                                        ({o.txtPassword2Current, o.txtPassword2New1, o.txtPassword2New2, o.btnSetNewPassword2, ProgramFixture.REMOVAL_PASSWORD})}
                            Dim cur As TextBox = pw(0), new1 As TextBox = pw(1), new2 As TextBox = pw(2), btn As Button = pw(3)
                            ' A wrong current password with equal new entries gives "incorrect".
                            cur.Text = "wrong" : new1.Text = "n1" : new2.Text = "n1" : btn.PerformClick()
                            ' The right current password with unequal entries gives "do not
                            ' match". The box new1 still holds "n1" from the line above.
                            cur.Text = CStr(pw(4)) : new2.Text = "n2" : btn.PerformClick()
                            ' Equal entries are accepted, and the current-password box is emptied,
                            ' which the next assertion checks.
                            new2.Text = "n1" : btn.PerformClick()
                            Assert.Equal("", cur.Text)
                        Next
                        o.btnCancel.PerformClick()
                    End Sub)
        For i As Integer = 1 To 2
            answers.Add(Expect("The current password entered is incorrect."))
            answers.Add(Expect("The new password entries do not match."))
        Next
        Dim seen As List(Of Form) = Dialogs.Answer(Sub() F.Main.mnuOptions.PerformClick(), answers.ToArray)
        ' Six windows: the prompt, Options and two messages for each of the two pairs.
        Assert.Equal(6, seen.Count)
        Assert.Equal(ProgramFixture.Hash("n1"), App.Configuration.InstalledResourceCode)
        Assert.Equal(ProgramFixture.Hash("n1"), App.Configuration.InstalledResourceCode2)
        Assert.Contains(ProgramFixture.Hash("n1"), IO.File.ReadAllText(IO.Path.Combine(F.Folder, "Configuration.xml")))
        ' Both hashes are restored, so later tests using the shared fixture can still enter the
        ' known passwords.
        App.Configuration.InstalledResourceCode = ProgramFixture.Hash(ProgramFixture.OPTIONS_PASSWORD)
        App.Configuration.InstalledResourceCode2 = ProgramFixture.Hash(ProgramFixture.REMOVAL_PASSWORD)
    End Sub

    ''' <summary>
    ''' With UseChemAreaText on and the file present, the areas come from the file ("id|name"
    ''' lines; others skipped) instead of the Core.
    ''' </summary>
    <Fact>
    Public Sub Options_lists_the_areas_of_the_chemical_area_file_when_it_is_on()
        IO.File.WriteAllText(App.Configuration.ChemAreaFile, "Id|Name" & vbLf & "31|Cold Room" & vbLf & "32|Hot Room" & vbLf)
        App.Configuration.UseChemAreaText = True
        Dim areas As List(Of String) = Nothing
        Dialogs.Answer(Sub() F.Main.mnuOptions.PerformClick(), EnterPassword(ProgramFixture.OPTIONS_PASSWORD),
                       Sub(w)
                           Dim o As frmOptions = Assert.IsType(Of frmOptions)(w)
                           areas = o.cboChemArea.Items.Cast(Of DataRowView).Select(Function(r) CStr(r("ChemAreaName"))).ToList
                           o.btnCancel.PerformClick()
                       End Sub)
        App.Configuration.UseChemAreaText = False
        Assert.Equal({"Cold Room", "Hot Room"}, areas)
    End Sub

#End Region

End Class
