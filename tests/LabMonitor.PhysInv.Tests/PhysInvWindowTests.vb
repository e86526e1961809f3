Imports System.Data.SQLite
Imports DevExpress.XtraGrid

''' <summary>
''' Menu -> Physical Inventory against the stand-in Core service and the stand-in handheld: each
''' job through the window's own buttons.
''' </summary>
Public Class PhysInvWindowTests

    ''' <summary>
    ''' Every test shares one Harness, so the Core data, the folders, Messages and the main window
    ''' outlast a test; each test therefore starts with Reset, and one test can see what an earlier
    ''' one left that Reset does not clear.
    ''' </summary>
    Private ReadOnly H As Harness = Harness.Instance

    ''' <summary>
    ''' Reads the rows as the grid's view shows them, by view index from 0 to RowCount - 1, so the
    ''' result follows the view's filter and order rather than the whole bound table.
    ''' </summary>
    Private Shared Function GridRows(ByVal W As frmPhysInvMain) As List(Of DataRow)
        Dim view = Harness.Find(Of GridControl)(W, "gcPhysInvMaster").MainView
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetDataRow(i)).ToList
    End Function

    <Fact>
    Public Sub Window_opens_with_the_Core_status_and_this_areas_inventories()
        ' Only the first inventory matches the harness's configured facility 101 and area 11; the
        ' second is area 12 and the third is facility 102, so the grid below must list just the
        ' first.
        H.Reset(Docked:=True)
        H.AddInventory("2026-01-05-09-00-00", 101, 11, "CLO")
        H.AddInventory("2026-01-06-09-00-00", 101, 12, "OPN")
        H.AddInventory("2026-01-07-09-00-00", 102, 11, "OPN")
        ' The window is built and shown inside Run because its controls must live on the harness's
        ' UI thread, where the dialog-closing timer also runs.
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      ' The harness waited for the main window to authenticate before any test, so
                      ' the window's Core status is expected to read Connected.
                      Assert.Equal("Connected", Harness.Find(Of Label)(w, "lblCoreStatus").Text)
                      Assert.Equal({"2026-01-05-09-00-00"}, GridRows(w).Select(Function(r) CStr(r("InventoryId"))))
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' The two DNL assets of facility 101, area 11 that AddAreaAssets seeds; these are the only
    ''' EPCs a new count should list.
    ''' </summary>
    Private Const EPC1 As String = "3034257BF7194E4000000A01"
    Private Const EPC2 As String = "3034257BF7194E4000000A02"

    ''' <summary>
    ''' Two DNL assets of this area are counted; a consumed one and another area's are not.
    ''' </summary>
    Private Sub AddAreaAssets()
        ' AddAsset derives each tag's TID as "E280" plus the EPC from its fifth character on, and
        ' takes its record id from the Core data.
        H.AddAsset(EPC1, 101, 11, "DNL", 5001, "Acetone")
        H.AddAsset(EPC2, 101, 11, "DNL", 5002, "Methanol")
        H.AddAsset("3034257BF7194E4000000A03", 101, 11, "Consumed", 5003, "Toluene")
        H.AddAsset("3034257BF7194E4000000A04", 101, 12, "DNL", 5004, "Hydrochloric acid 37%")
    End Sub

    ''' <summary>
    ''' Runs Sql on the file with Values as its parameters @p0, @p1, ...
    ''' </summary>
    Private Shared Function Query(ByVal File As String, ByVal Sql As String, ParamArray Values() As Object) As List(Of String)
        Dim rows As New List(Of String)
        ' The connection string is built from the file path alone, and Enlist=False keeps the
        ' connection out of any ambient transaction.
        Using conn As New SQLiteConnection("Data Source=" & File & ";Enlist=False")
            conn.Open()
            Using cmd As New SQLiteCommand(Sql, conn)
                ' Values(i) binds to @p{i}, so for example the first value fills @p0 in the SQL.
                For i As Integer = 0 To Values.Length - 1
                    cmd.Parameters.AddWithValue("@p" & i, Values(i))
                Next
                Using rdr As SQLiteDataReader = cmd.ExecuteReader
                    While rdr.Read
                        ' Each row becomes its fields' text joined by "|", so a row (id, facility,
                        ' area) reads "id|facility|area"; an UPDATE or INSERT returns no rows and
                        ' yields an empty list.
                        rows.Add(String.Join("|", Enumerable.Range(0, rdr.FieldCount).Select(Function(i) rdr(i).ToString)))
                    End While
                End Using
            End Using
        End Using
        Return rows
    End Function

    <Fact>
    Public Sub New_inventory_creates_the_count_on_the_Core_and_sends_its_file_to_the_handheld()
        H.Reset(Docked:=True)
        AddAreaAssets()
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      Harness.Click(w, "btnNewInventory")
                      ' The wait ends once the harness's timer has read a message box's label into
                      ' Messages and closed that box.
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                      Assert.Equal("Inventory created!", H.Messages.Last)
                      ' Single checks that exactly one inventory reached the Core.
                      Dim inv As PhysInvMaster = H.Inventories.Single
                      Assert.Equal({"OPN", "101", "11"}, {inv.PhysInvStatus, CStr(inv.Facility), CStr(inv.ChemArea)})
                      ' The consumed asset and the area 12 asset must get no line; sorting makes
                      ' the comparison independent of the order in which the Core holds its lines.
                      Assert.Equal({EPC1 & "|INV", EPC2 & "|INV"}, H.Details(inv.InventoryId).Select(Function(d) d.RFIDEPC & "|" & d.Status).OrderBy(Function(x) x))
                      Assert.Equal({inv.InventoryId}, GridRows(w).Select(Function(r) CStr(r("InventoryId"))))
                      ' The handheld file is HandheldFolder plus the configured database name; its
                      ' master table holds only id, facility name and area name.
                      Assert.Equal({inv.InventoryId & "|North Research Campus|Organic Synthesis Lab"}, Query(H.HandheldFile, "SELECT * FROM tblPhysInvMaster"))
                      Assert.Equal({EPC1 & "|5001|Acetone|INV", EPC2 & "|5002|Methanol|INV"}, Query(H.HandheldFile, "SELECT RFIDEPC, SpheraID, Name, Status FROM tblPhysInvDetail ORDER BY RFIDEPC"))
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' An area with no assets on the Core gets no count, and the lines of an earlier count are
    ''' not sent again under a new one.
    ''' </summary>
    <Fact>
    Public Sub New_inventory_of_an_area_without_assets_writes_no_count()
        ' The first pass leaves detail rows in the main window's table, because Reset clears only
        ' that window's master table and the Core's data.
        H.Reset(Docked:=True)
        AddAreaAssets()
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      Harness.Click(w, "btnNewInventory")
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                  End Using
              End Sub)
        ' This Reset removes the Core's assets and deletes MediaDevices before recreating the
        ' handheld folder, so any file seen below would come only from the second pass.
        H.Reset(Docked:=True)
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      Harness.Click(w, "btnNewInventory")
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                      ' The whole list is compared, so no other message, such as a success
                      ' message, may appear; the text is matched as the program shows it.
                      Assert.Equal({"Unable to Bulid Inventory Detail entries"}, H.Messages)
                      Assert.Empty(H.Inventories)
                      Assert.False(File.Exists(H.HandheldFile))
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' No handheld docked, or an open count for the area already: nothing is written anywhere.
    ''' </summary>
    <Fact>
    Public Sub New_inventory_is_refused_without_a_handheld_or_with_an_open_count()
        ' Without Docked the handheld folder is never created, which is what the program takes as
        ' no handheld present.
        H.Reset(Docked:=False)
        AddAreaAssets()
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      Harness.Click(w, "btnNewInventory")
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                      ' StartsWith is used because the message goes on after this text.
                      Assert.StartsWith("No Handhelds docked.", H.Messages.Last)
                      Assert.Empty(H.Inventories)
                  End Using
              End Sub)
        H.Reset(Docked:=True)
        AddAreaAssets()
        ' An open count already exists for this area, so New Inventory must refuse before it
        ' writes anything.
        H.AddInventory("2026-01-05-09-00-00", 101, 11, "OPN")
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      Harness.Click(w, "btnNewInventory")
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                      Assert.Equal({"Inventory already present and open"}, H.Messages)
                      Assert.Single(H.Inventories)
                      Assert.False(File.Exists(H.HandheldFile))
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' The handheld found one tag as it was, marked another and read a tag the count did not
    ''' list: the Core's lines follow the handheld's, the new tag gets a line, the count is closed
    ''' and the handheld's file is gone.
    ''' </summary>
    <Fact>
    Public Sub Upload_brings_the_handhelds_count_back_and_closes_the_inventory()
        H.Reset(Docked:=True)
        AddAreaAssets()
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      Harness.Click(w, "btnNewInventory")
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                      Dim id As String = H.Inventories.Single.InventoryId
                      ' Stands in for the handheld's scan by marking the second tag as found
                      ' directly in the SQLite file.
                      Query(H.HandheldFile, "UPDATE tblPhysInvDetail SET Status = 'FND' WHERE RFIDEPC = @p0", EPC2)
                      ' The seven values follow the detail table's column order: inventory id,
                      ' EPC, TID, SpheraID, name, status and timestamp; this EPC was not in the
                      ' count.
                      Query(H.HandheldFile, "INSERT INTO tblPhysInvDetail VALUES (@p0, '3034257BF7194E4000000A09', 'E2801234', 5001, 'Acetone', 'NEW', '2026-12-15 10:00:00')", id)
                      ' Cleared so the wait below sees only the upload's message.
                      H.Messages.Clear()

                      Harness.Click(w, "btnUploadPhysInv")
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                      Assert.Equal({"Inventory Uploaded for: " & id & " also removed from HH"}, H.Messages)
                      Assert.Equal("CLO", H.Inventories.Single.PhysInvStatus)
                      ' Every line, the new one included, must be flagged as transferred, and the
                      ' first tag keeps INV since the handheld left it unchanged.
                      Assert.Equal({EPC1 & "|INV|True", EPC2 & "|FND|True", "3034257BF7194E4000000A09|NEW|True"},
                                   H.Details(id).Select(Function(d) d.RFIDEPC & "|" & d.Status & "|" & d.RowTransfered).OrderBy(Function(x) x))
                      Assert.False(File.Exists(H.HandheldFile))
                      Assert.Equal({"CLO"}, GridRows(w).Select(Function(r) CStr(r("PhysInvStatus"))))

                      ' The row's edit button previews the count's report: its header and each counted line.
                      GetType(frmPhysInvMain).GetMethod("btnPIEdit_ButtonClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(w, {Nothing, Nothing})
                      Assert.Contains("Physical Inventory Report", H.Previews)
                      Assert.Contains("Organic Synthesis Lab", H.Previews)
                      ' "5002" is Methanol's SpheraID and "E2801234" is the new tag's TID, so both
                      ' the seeded lines and the handheld-added line must be in the report.
                      Assert.Subset(H.Previews.ToHashSet, New HashSet(Of String) From {"Acetone", "Methanol", "INV", "FND", "NEW", "E2801234", "5002"})
                  End Using
              End Sub)
    End Sub

    <Fact>
    Public Sub Upload_without_an_open_inventory_says_so()
        H.Reset(Docked:=True)
        ' Only a closed count exists, so the upload finds no open one.
        H.AddInventory("2026-01-05-09-00-00", 101, 11, "CLO")
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      Harness.Click(w, "btnUploadPhysInv")
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                      Assert.Equal({"No open inventory for this area"}, H.Messages)
                  End Using
              End Sub)
    End Sub

    ''' <summary>
    ''' Cancel PI cancels the inventory selected, and with none to select asks for one; Cancel
    ''' closes the window.
    ''' </summary>
    <Fact>
    Public Sub Cancel_PI_cancels_the_selected_inventory_and_Cancel_closes()
        H.Reset(Docked:=True)
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      ' With no inventories the grid is empty, so nothing is selected.
                      Harness.Click(w, "btnCancelPI")
                      Assert.True(TestSupport.WaitFor(Function() H.Messages.Count > 0))
                      Assert.Equal({"Select only one Inventory to cancel"}, H.Messages)
                  End Using
              End Sub)
        ' No Reset runs between the two parts, so the Core still holds only this open count.
        H.AddInventory("2026-01-05-09-00-00", 101, 11, "OPN")
        H.Run(Sub()
                  ' No Using block here, because btnCancel is expected to dispose the window
                  ' itself, which the last assertion checks.
                  Dim w As frmPhysInvMain = H.OpenWindow
                  Harness.Click(w, "btnCancelPI")
                  ' The Core status is checked right after the click, without waiting on Messages.
                  Assert.Equal(PhysInvStat.Cancelled.Code, H.Inventories.Single.PhysInvStatus)
                  Assert.Equal({PhysInvStat.Cancelled.Code}, GridRows(w).Select(Function(r) CStr(r("PhysInvStatus"))))

                  Harness.Click(w, "btnCancel")
                  Assert.True(w.IsDisposed)
              End Sub)
    End Sub

End Class
