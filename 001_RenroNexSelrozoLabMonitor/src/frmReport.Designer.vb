<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class frmReport
    Inherits DevExpress.XtraReports.UI.XtraReport

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.TopMargin = New DevExpress.XtraReports.UI.TopMarginBand()
        Me.BottomMargin = New DevExpress.XtraReports.UI.BottomMarginBand()
        Me.PageHeader = New DevExpress.XtraReports.UI.PageHeaderBand()
        Me.Detail = New DevExpress.XtraReports.UI.DetailBand()
        Me.rlblTitle = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblCurDte = New DevExpress.XtraReports.UI.XRLabel()
        Me.XrPageInfo1 = New DevExpress.XtraReports.UI.XRPageInfo()
        CType(Me, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TopMargin.HeightF = 50.0!
        Me.TopMargin.Name = "TopMargin"
        Me.BottomMargin.HeightF = 50.0!
        Me.BottomMargin.Name = "BottomMargin"
        Me.rlblTitle.Font = New DevExpress.Drawing.DXFont("Arial", 14.0!)
        Me.rlblTitle.LocationFloat = New DevExpress.Utils.PointFloat(0!, 0!)
        Me.rlblTitle.Name = "rlblTitle"
        Me.rlblTitle.SizeF = New System.Drawing.SizeF(600.0!, 30.0!)
        Me.rlblTitle.StylePriority.UseFont = False
        Me.rlblTitle.Text = "Chemical Inventory"
        Me.rlblCurDte.LocationFloat = New DevExpress.Utils.PointFloat(620.0!, 0!)
        Me.rlblCurDte.Name = "rlblCurDte"
        Me.rlblCurDte.SizeF = New System.Drawing.SizeF(200.0!, 23.0!)
        Me.XrPageInfo1.LocationFloat = New DevExpress.Utils.PointFloat(820.0!, 0!)
        Me.XrPageInfo1.Name = "XrPageInfo1"
        Me.XrPageInfo1.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.XrPageInfo1.TextFormatString = "Page {0} of {1}"
        Me.rlblHdr1 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblHdr1.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 40.0!)
        Me.rlblHdr1.Name = "rlblHdr1"
        Me.rlblHdr1.SizeF = New System.Drawing.SizeF(250.0!, 23.0!)
        Me.rlblHdr1.Text = "Chemical"
        Me.rlblName = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[Name]")})
        Me.rlblName.LocationFloat = New DevExpress.Utils.PointFloat(0.0!, 0!)
        Me.rlblName.Name = "rlblName"
        Me.rlblName.SizeF = New System.Drawing.SizeF(250.0!, 23.0!)
        Me.rlblHdr2 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblHdr2.LocationFloat = New DevExpress.Utils.PointFloat(250.0!, 40.0!)
        Me.rlblHdr2.Name = "rlblHdr2"
        Me.rlblHdr2.SizeF = New System.Drawing.SizeF(80.0!, 23.0!)
        Me.rlblHdr2.Text = "Sphera Id"
        Me.rlblSpheraID = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblSpheraID.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[SpheraID]")})
        Me.rlblSpheraID.LocationFloat = New DevExpress.Utils.PointFloat(250.0!, 0!)
        Me.rlblSpheraID.Name = "rlblSpheraID"
        Me.rlblSpheraID.SizeF = New System.Drawing.SizeF(80.0!, 23.0!)
        Me.rlblHdr3 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblHdr3.LocationFloat = New DevExpress.Utils.PointFloat(330.0!, 40.0!)
        Me.rlblHdr3.Name = "rlblHdr3"
        Me.rlblHdr3.SizeF = New System.Drawing.SizeF(110.0!, 23.0!)
        Me.rlblHdr3.Text = "CAS Number"
        Me.rlblCASNumber = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblCASNumber.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[CASNumber]")})
        Me.rlblCASNumber.LocationFloat = New DevExpress.Utils.PointFloat(330.0!, 0!)
        Me.rlblCASNumber.Name = "rlblCASNumber"
        Me.rlblCASNumber.SizeF = New System.Drawing.SizeF(110.0!, 23.0!)
        Me.rlblHdr4 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblHdr4.LocationFloat = New DevExpress.Utils.PointFloat(440.0!, 40.0!)
        Me.rlblHdr4.Name = "rlblHdr4"
        Me.rlblHdr4.SizeF = New System.Drawing.SizeF(160.0!, 23.0!)
        Me.rlblHdr4.Text = "Manufacturer"
        Me.rlblMFRName = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblMFRName.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[MFRName]")})
        Me.rlblMFRName.LocationFloat = New DevExpress.Utils.PointFloat(440.0!, 0!)
        Me.rlblMFRName.Name = "rlblMFRName"
        Me.rlblMFRName.SizeF = New System.Drawing.SizeF(160.0!, 23.0!)
        Me.rlblHdr5 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblHdr5.LocationFloat = New DevExpress.Utils.PointFloat(600.0!, 40.0!)
        Me.rlblHdr5.Name = "rlblHdr5"
        Me.rlblHdr5.SizeF = New System.Drawing.SizeF(50.0!, 23.0!)
        Me.rlblHdr5.Text = "Qty"
        Me.rlblQuantity = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblQuantity.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[Quantity]")})
        Me.rlblQuantity.LocationFloat = New DevExpress.Utils.PointFloat(600.0!, 0!)
        Me.rlblQuantity.Name = "rlblQuantity"
        Me.rlblQuantity.SizeF = New System.Drawing.SizeF(50.0!, 23.0!)
        Me.rlblHdr6 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblHdr6.LocationFloat = New DevExpress.Utils.PointFloat(650.0!, 40.0!)
        Me.rlblHdr6.Name = "rlblHdr6"
        Me.rlblHdr6.SizeF = New System.Drawing.SizeF(80.0!, 23.0!)
        Me.rlblHdr6.Text = "UOM"
        Me.rlblUOM = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblUOM.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[UOM]")})
        Me.rlblUOM.LocationFloat = New DevExpress.Utils.PointFloat(650.0!, 0!)
        Me.rlblUOM.Name = "rlblUOM"
        Me.rlblUOM.SizeF = New System.Drawing.SizeF(80.0!, 23.0!)
        Me.rlblHdr7 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblHdr7.LocationFloat = New DevExpress.Utils.PointFloat(730.0!, 40.0!)
        Me.rlblHdr7.Name = "rlblHdr7"
        Me.rlblHdr7.SizeF = New System.Drawing.SizeF(90.0!, 23.0!)
        Me.rlblHdr7.Text = "Status"
        Me.rlblStatus = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblStatus.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[Status]")})
        Me.rlblStatus.LocationFloat = New DevExpress.Utils.PointFloat(730.0!, 0!)
        Me.rlblStatus.Name = "rlblStatus"
        Me.rlblStatus.SizeF = New System.Drawing.SizeF(90.0!, 23.0!)
        Me.rlblHdr8 = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblHdr8.LocationFloat = New DevExpress.Utils.PointFloat(820.0!, 40.0!)
        Me.rlblHdr8.Name = "rlblHdr8"
        Me.rlblHdr8.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.rlblHdr8.Text = "Created"
        Me.rlblCreateDate = New DevExpress.XtraReports.UI.XRLabel()
        Me.rlblCreateDate.ExpressionBindings.AddRange(New DevExpress.XtraReports.UI.ExpressionBinding() {New DevExpress.XtraReports.UI.ExpressionBinding("BeforePrint", "Text", "[CreateDate]")})
        Me.rlblCreateDate.LocationFloat = New DevExpress.Utils.PointFloat(820.0!, 0!)
        Me.rlblCreateDate.Name = "rlblCreateDate"
        Me.rlblCreateDate.SizeF = New System.Drawing.SizeF(100.0!, 23.0!)
        Me.rlblCreateDate.TextFormatString = "{0:d}"
        Me.PageHeader.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rlblTitle, Me.rlblCurDte, Me.XrPageInfo1, Me.rlblHdr1, Me.rlblHdr2, Me.rlblHdr3, Me.rlblHdr4, Me.rlblHdr5, Me.rlblHdr6, Me.rlblHdr7, Me.rlblHdr8})
        Me.PageHeader.HeightF = 70.0!
        Me.PageHeader.Name = "PageHeader"
        Me.Detail.Controls.AddRange(New DevExpress.XtraReports.UI.XRControl() {Me.rlblName, Me.rlblSpheraID, Me.rlblCASNumber, Me.rlblMFRName, Me.rlblQuantity, Me.rlblUOM, Me.rlblStatus, Me.rlblCreateDate})
        Me.Detail.HeightF = 25.0!
        Me.Detail.Name = "Detail"
        Me.Bands.AddRange(New DevExpress.XtraReports.UI.Band() {Me.TopMargin, Me.BottomMargin, Me.PageHeader, Me.Detail})
        Me.Landscape = True
        Me.PageWidth = 1100
        Me.PageHeight = 850
        Me.Margins = New DevExpress.Drawing.DXMargins(50, 50, 50, 50)
        CType(Me, System.ComponentModel.ISupportInitialize).EndInit()
    End Sub

    Friend WithEvents TopMargin As DevExpress.XtraReports.UI.TopMarginBand
    Friend WithEvents BottomMargin As DevExpress.XtraReports.UI.BottomMarginBand
    Friend WithEvents PageHeader As DevExpress.XtraReports.UI.PageHeaderBand
    Friend WithEvents Detail As DevExpress.XtraReports.UI.DetailBand
    Friend WithEvents rlblTitle As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblCurDte As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents XrPageInfo1 As DevExpress.XtraReports.UI.XRPageInfo
    Friend WithEvents rlblHdr1 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblHdr2 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblHdr3 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblHdr4 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblHdr5 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblHdr6 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblHdr7 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblHdr8 As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblSpheraID As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblCASNumber As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblMFRName As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblQuantity As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblUOM As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblStatus As DevExpress.XtraReports.UI.XRLabel
    Friend WithEvents rlblCreateDate As DevExpress.XtraReports.UI.XRLabel
End Class
