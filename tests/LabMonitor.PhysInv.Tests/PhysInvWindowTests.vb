Imports System.Data.SQLite
Imports DevExpress.XtraGrid

''' <summary>
''' Menu -> Physical Inventory against the stand-in Core service and the stand-in handheld: each
''' job through the window's own buttons.
''' </summary>
Public Class PhysInvWindowTests

    Private ReadOnly H As Harness = Harness.Instance

    Private Shared Function GridRows(ByVal W As frmPhysInvMain) As List(Of DataRow)
        Dim view = Harness.Find(Of GridControl)(W, "gcPhysInvMaster").MainView
        Return Enumerable.Range(0, view.RowCount).Select(Function(i) view.GetDataRow(i)).ToList
    End Function

    <Fact>
    Public Sub Window_opens_with_the_Core_status_and_this_areas_inventories()
        H.Reset(Docked:=True)
        H.AddInventory("2026-01-05-09-00-00", 101, 11, "CLO")
        H.AddInventory("2026-01-06-09-00-00", 101, 12, "OPN")
        H.AddInventory("2026-01-07-09-00-00", 102, 11, "OPN")
        H.Run(Sub()
                  Using w As frmPhysInvMain = H.OpenWindow
                      Assert.Equal("Connected", Harness.Find(Of Label)(w, "lblCoreStatus").Text)
                      Assert.Equal({"2026-01-05-09-00-00"}, GridRows(w).Select(Function(r) CStr(r("InventoryId"))))
                  End Using
              End Sub)
    End Sub

End Class
