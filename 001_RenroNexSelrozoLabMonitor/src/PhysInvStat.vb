''' <summary>
''' A physical inventory's status as the Core stores it in PhysInvMaster.PhysInvStatus (open
''' counts are "OPN", closed ones "CLO").
''' </summary>
Public NotInheritable Class PhysInvStat

    ''' <summary>
    ''' An inventory called off before its count was uploaded.
    ''' </summary>
    Public Shared ReadOnly Cancelled As New PhysInvStat("CAN")

    Private ReadOnly mCode As String

    Private Sub New(ByVal Code As String)
        mCode = Code
    End Sub

    ''' <summary>
    ''' The three-letter code the Core stores.
    ''' </summary>
    Public ReadOnly Property Code As String
        Get
            Return mCode
        End Get
    End Property

End Class
