''' <summary>
''' The panel names frmMain.ClearForm knows: each adds its panel's controls on top of a run mode
''' (SetControlVisibility(name, mode)).
''' </summary>
Public NotInheritable Class PluginParms

    Private Sub New()
    End Sub

    ''' <summary>
    ''' Opening the special instructions panel: its text and OK button.
    ''' </summary>
    Public Const NewChemAreaParm As String = "btnSplInst"

    ''' <summary>
    ''' Closing the special instructions panel: back to the record's buttons.
    ''' </summary>
    Public Const SplInstAreaParm As String = "btnSpl_InstOK"

    ''' <summary>
    ''' The Sphera id entry: Clear, Cancel and the menu.
    ''' </summary>
    Public Const SphIdAreaParm As String = "txtSpheraId"

End Class
