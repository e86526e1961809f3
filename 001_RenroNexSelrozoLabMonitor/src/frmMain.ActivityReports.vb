' Runs the activity report from the main form. Either menu item sets the report type, fills the
' date pickers with the last 30 days and opens the report panel through SetRunMode and
' SetControlVisibility. The generate button then reads the pickers and has DataManager load
' activity for that range and type. It binds table tblRptActivity of ds_Assets to one of two
' report layouts and shows a print preview. RPT_TYPE is the state shared between the menu handlers
' and the button, which uses whichever type the last menu item set.
Imports RenleTro.Logger
Imports System.Data.SqlClient
Imports System.Drawing
Imports DevExpress.XtraReports.UI
Imports DevExpress.XtraEditors
Imports System.ComponentModel

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Definitions"

    Private m_RunMode As RunModes

    ''' <summary>
    ''' An empty string selects the general layout and "FCLTY" selects the facility layout; the same
    ''' value is also passed to GetObs_Activity as the report type.
    ''' </summary>
    Private RPT_TYPE As String

#End Region

#Region "Form Event Handlers"

    Private Sub mnuRptActivity_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuRptActivity.Click
        Try
            ' The default range runs from 30 days ago to the current moment, so opening the menu
            ' at noon on March 31 fills March 1 at noon through March 31 at noon; the times are
            ' trimmed when the report is generated.
            Dim startDte As DateTime = Now.AddDays(-30)
            Dim endDte As DateTime = Now

            RPT_TYPE = ""

            dtpStartDte.Value = startDte
            dtpEndDte.Value = endDte

            SetRunMode(RunModes.RptActivityPnlShow)
            SetControlVisibility("ActivityReport", RunModes.Initializing)
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Debug, "Problems mnuRptActivity_Click: {0}", currentMode.ToString)
        End Try
    End Sub

    Private Sub mnuRptActivityFacility_Click(sender As Object, e As EventArgs) Handles mnuRptActivityFacility.Click
        Try
            Dim startDte As DateTime = Now.AddDays(-30)
            Dim endDte As DateTime = Now

            RPT_TYPE = "FCLTY"

            dtpStartDte.Value = startDte
            dtpEndDte.Value = endDte

            SetRunMode(RunModes.RptActivityPnlShow)
            SetControlVisibility("ActivityReport", RunModes.Initializing)
        Catch ex As Exception
            AppLogger.LogMsg(LogLevel.Debug, "Problems mnuRptActivity_Click: {0}", currentMode.ToString)
        End Try
    End Sub

    Private Sub btnGenRpt_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnGenRpt.Click
        ' In demo mode the button does nothing, with no data load and no preview.
        If (Configuration.DemoMode) Then
            Exit Sub
        End If
        Try
            Dim startDte As DateTime
            Dim endDte As DateTime

            ' The start is cut to midnight and the end is pushed to 23:59:59, so both chosen days
            ' count in full, for example picks of March 1 14:10 and March 31 09:00 become March 1
            ' 00:00:00 through March 31 23:59:59.
            startDte = New DateTime(dtpStartDte.Value.Year, dtpStartDte.Value.Month, dtpStartDte.Value.Day)
            endDte = New DateTime(dtpEndDte.Value.Year, dtpEndDte.Value.Month, dtpEndDte.Value.Day, 23, 59, 59)

            AppLogger.LogMsg(LogLevel.Debug, "Calling DataMgr-LoadActivity")
            ' The reports built below read tblRptActivity of ds_Assets straight after this call,
            ' with no other load in between.
            DataManager.GetObs_Activity(startDte, endDte, RPT_TYPE)
            Dim reportPrintTool1 As DevExpress.XtraReports.UI.ReportPrintTool = Nothing
            If RPT_TYPE = "FCLTY" Then
                Dim activityRpt As frmRptActivityFclty = New frmRptActivityFclty
                ' Stamps the report's current-date label with the time the report is generated.
                CType(activityRpt.rlblCurDte, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = Date.Now
                activityRpt.DataSource = ds_Assets
                activityRpt.DataMember = "tblRptActivity"
                reportPrintTool1 = New DevExpress.XtraReports.UI.ReportPrintTool(activityRpt, False)
            Else
                Dim activityRpt As frmRptActivity = New frmRptActivity
                CType(activityRpt.rlblCurDte, DevExpress.XtraReports.UI.XRFieldEmbeddableControl).Text = Date.Now
                activityRpt.DataSource = ds_Assets
                activityRpt.DataMember = "tblRptActivity"
                reportPrintTool1 = New DevExpress.XtraReports.UI.ReportPrintTool(activityRpt, False)
            End If

            AppLogger.LogMsg(LogLevel.Debug, "About to Show the Print Preview Dialog")
            ' The preview dialog is modal, so the Dispose below runs only after the user closes
            ' the preview.
            reportPrintTool1.ShowPreviewDialog()

            'Need to dispose of the PrintTool directly after use:
            AppLogger.LogMsg(LogLevel.Debug, "About to Dispose of the Print Preview Dialog for the SearchedPartNbrs")
            reportPrintTool1.Dispose()

            ' Ready is reached only on success. If anything above throws, the error is logged and
            ' shown, and the panel stays open, so the user can try again or leave it with Exit.
            SetRunMode(RunModes.Ready)
        Catch ex As Exception
            ' Logs the full exception text along with the current mode, then tells the user in a
            ' message box.
            AppLogger.LogMsg(LogLevel.Error, "Problems mnuRptActivity_Click: {0}. Error: {1}", currentMode.ToString, ex.Message & vbCrLf & ex.ToString())
            RenleTro.Windows.Forms.BigMessageBox.Show("The activity report could not be made." & vbCrLf & "Error: " & ex.Message, "Activity Report", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    Private Sub btnExitActvRpt_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExitActvRpt.Click
        ' Leaves the report panel and returns to Ready without generating anything.
        SetRunMode(RunModes.Ready)

    End Sub

    Private Sub lblRFIDState_Click(sender As System.Object, e As System.EventArgs) Handles lblRFIDState.Click


    End Sub

    Private Sub lblRFIDConnectStatus_Click(sender As System.Object, e As System.EventArgs) Handles lblRFIDConnectStatus.Click


    End Sub

    Private Sub lblCoreStatus_Click(sender As System.Object, e As System.EventArgs) Handles lblCoreStatus.Click


    End Sub

#End Region

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The designer components are released only when disposing is true, and the base
            ' Dispose runs in Finally even if that release throws.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
