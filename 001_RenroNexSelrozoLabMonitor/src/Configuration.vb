''' <summary>
''' The edition this build runs as. It is the demo edition: the activity reports stay off, and
''' nothing in the settings changes that.
''' </summary>
Public NotInheritable Class Configuration

    Private Sub New()
    End Sub

    Public Shared ReadOnly Property DemoMode As Boolean
        Get
            Return True
        End Get
    End Property

End Class
