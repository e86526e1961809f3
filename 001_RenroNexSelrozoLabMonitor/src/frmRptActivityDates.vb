''' <summary>
''' Turns the two date pickers into a whole-day range when the report button is clicked.
''' </summary>
Public Class frmRptActivityDates

    Private Sub btnGenRpt_Click(sender As Object, e As EventArgs) Handles btnGenRpt.Click
        Dim start As Date
        Dim stopp As Date
        Dim startYmd As Date
        Dim stopYmd As Date

        Try
            ' Rebuilding from year, month and day drops the picker's time of day, so 3:15 PM
            ' becomes midnight.
            start = New Date(dtpStartDte.Value.Year, dtpStartDte.Value.Month, dtpStartDte.Value.Day)
            ' Ending at 23:59:59 keeps all of the end day inside the range.
            stopp = New Date(dtpEndDte.Value.Year, dtpEndDte.Value.Month, dtpEndDte.Value.Day, 23, 59, 59)

            startYmd = New Date(dtpStartDte.Value.Year, dtpStartDte.Value.Month, dtpStartDte.Value.Day)
            stopYmd = New Date(dtpEndDte.Value.Year, dtpEndDte.Value.Month, dtpEndDte.Value.Day, 23, 59, 59)


        Catch ex As Exception

        End Try

    End Sub

End Class
