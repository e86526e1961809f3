''' <summary>
''' Switches for debugging a station. DisableTCP keeps CoreClientControl from setting up or
''' running its link to the Core service.
''' </summary>
<Flags()>
Public Enum DebugFlags
    None = 0
    DisableTCP = 1
End Enum

Friend Module DebugOverrides
    ''' <summary>
    ''' True when Flag is set in the part's DebugFlags application setting (App.config section
    ''' RenleTro.Selrozo.Core.My.MySettings; None when absent).
    ''' </summary>
    Friend Function _DebugOverride(ByVal Flag As DebugFlags) As Boolean
        Return (My.Settings.DebugFlags And Flag) = Flag
    End Function
End Module

Namespace My
    Partial Friend NotInheritable Class MySettings
        <Global.System.Configuration.ApplicationScopedSettingAttribute(),
         Global.System.Configuration.DefaultSettingValueAttribute("None")>
        Public ReadOnly Property DebugFlags() As Global.RenleTro.Selrozo.Core.DebugFlags
            Get
                Return CType(Me("DebugFlags"), Global.RenleTro.Selrozo.Core.DebugFlags)
            End Get
        End Property
    End Class
End Namespace
