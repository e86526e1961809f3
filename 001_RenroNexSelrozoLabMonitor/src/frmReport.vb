''' <summary>
''' The inventory report: the chemicals of AssetMaster (this area's, not consumed) with the print
''' date in rlblCurDte. The caller sets DataSource and DataMember.
''' </summary>
Public Class frmReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
