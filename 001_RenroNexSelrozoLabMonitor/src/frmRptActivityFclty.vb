' Constructor calls the base constructor first, then InitializeComponent to set up components.
Imports DevExpress.XtraPrinting
Imports DevExpress.XtraReports.UI

Public Class frmRptActivityFclty

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

End Class
