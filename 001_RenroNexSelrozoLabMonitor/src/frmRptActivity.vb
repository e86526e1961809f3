Public Class frmRptActivity
    Inherits DevExpress.XtraReports.UI.XtraReport

    ''' <summary>
    ''' InitializeComponent builds every band and binds the report to dtbHours.
    ''' </summary>
    Sub New()
        ' This call is required by the designer. 

        InitializeComponent()


        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
