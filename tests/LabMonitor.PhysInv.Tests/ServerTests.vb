''' <summary>
''' Server.vb's SQLite file on the desktop folder, as New Inventory builds it and Upload reads it.
''' </summary>
Public Class ServerTests

    ''' <summary>
    ''' The same shared harness as the window tests; the file is written to its desktop folder.
    ''' </summary>
    Private ReadOnly H As Harness = Harness.Instance

    ''' <summary>
    ''' Puts detail rows in the main window's detail table, where InsertSQLiteDetl reads them.
    ''' </summary>
    Private Sub SetDetails(ByVal ParamArray EPCs() As String)
        ' These rows stay in the main window's table after the test unless cleared, which the last
        ' step does.
        Dim tbl = H.Main.ds_Assets.tblPhysInvDetail
        tbl.Clear()
        For i As Integer = 0 To EPCs.Length - 1
            ' Row i gets detail id i + 1, TID "E280" & i and SpheraID 5001 + i; for i = 0 that is
            ' E2800 and 5001, as the read-back below expects.
            tbl.AddtblPhysInvDetailRow(i + 1, "INV-1", EPCs(i), "E280" & i, 5001 + i, "67-64-1", "Chemical " & i, "INV", False, New Date(2026, 12, 15, 10, 30, 0), 0, "")
        Next
    End Sub

    <Fact>
    Public Sub File_round_trip_keeps_master_and_details_and_refuses_a_second_line_for_one_EPC()
        H.Run(Sub()
                  ' Reset deletes any desktop file, so the first createDatabase starts from no
                  ' file and the second finds it already there.
                  H.Reset(Docked:=False)
                  Dim svr As New Server
                  Assert.True(svr.createDatabase)
                  Assert.False(svr.createDatabase)
                  Assert.True(svr.InsertSQLiteMstr(New PhysInvMaster With {.InventoryId = "INV-1", .FacilityName = "North Research Campus", .ChemAreaName = "Organic Synthesis Lab"}))
                  SetDetails("30ACF0E9DEF5C586AF559213", "30A38760756DB06643933277")
                  Assert.True(svr.InsertSQLiteDetl)

                  Dim mstr As PhysInvMaster = Nothing
                  Assert.True(svr.ReadMstr(mstr))
                  Assert.Equal({"INV-1", "North Research Campus", "Organic Synthesis Lab"}, {mstr.InventoryId, mstr.FacilityName, mstr.ChemAreaName})
                  Dim dtl As PhysInvDetailListResponse = Nothing
                  Assert.True(svr.ReadDetl(dtl))
                  Assert.Equal({"INV-1|30ACF0E9DEF5C586AF559213|E2800|5001|Chemical 0|INV|2026-12-15 10:30", "INV-1|30A38760756DB06643933277|E2801|5002|Chemical 1|INV|2026-12-15 10:30"},
                               dtl.PhysInvDetailList.Select(Function(d) String.Join("|", d.InventoryId, d.RFIDEPC, d.RFIDTID, d.SpheraId, d.Name, d.Status, d.TimeStamp.ToString("yyyy-MM-dd HH:mm"))))

                  ' A03 is new but A01 is already in the file; the count of 3 below shows A03 was
                  ' kept even though the batch as a whole reports failure.
                  SetDetails("3034257BF7194E4000000A03", "30ACF0E9DEF5C586AF559213")
                  Assert.False(svr.InsertSQLiteDetl)
                  Assert.True(svr.ReadDetl(dtl))
                  Assert.Equal(3, dtl.PhysInvDetailList.Count)
                  ' Cleared so the window tests do not find these rows in the main window's detail
                  ' table.
                  H.Main.ds_Assets.tblPhysInvDetail.Clear()
              End Sub)
    End Sub

End Class
