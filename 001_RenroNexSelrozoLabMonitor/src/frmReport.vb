''' <summary>
''' The inventory report: the chemicals of AssetMaster (this area's, not consumed) with the print
''' date in rlblCurDte. The caller sets DataSource and DataMember.
''' </summary>
Public Class frmReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' AssetMaster's columns are named from the hidden string table (blank here, so the table
        ' numbers them): each label reads its column under the name the typed table gives it.
        Dim am As dsAssets.AssetMasterDataTable = New dsAssets().AssetMaster
        For Each lbl In {(rlblName, am.NameColumn), (rlblSpheraID, am.SpheraIDColumn), (rlblCASNumber, am.CASNumberColumn), (rlblMFRName, am.MFRNameColumn),
                         (rlblQuantity, am.QuantityColumn), (rlblUOM, am.UOMColumn), (rlblStatus, am.StatusColumn), (rlblCreateDate, am.CreateDateColumn)}
            lbl.Item1.ExpressionBindings(0).Expression = "[" & lbl.Item2.ColumnName & "]"
        Next
    End Sub

End Class
