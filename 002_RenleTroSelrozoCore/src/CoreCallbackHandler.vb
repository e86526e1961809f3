' Receives visibility callbacks from the core service, logs each scanned item's EPC data at debug
' level, then rebroadcasts the observation through a shared event.
Imports RenroNex.Selrozo.TagStructure
Imports RenleTro
Imports RenleTro.Logger
Imports RenleTro.RFID

Public Class CoreCallbackHandler
    Implements RenleTro.Selrozo.Core.ICoreServiceEvents

    ''' <summary>
    ''' Shared, so subscribers attach once at class level and receive observations from every
    ''' handler instance.
    ''' </summary>
    Public Shared Event VisibilityMonitorEvent As VisibilityMonitorDelegate

    Public Sub Visibility_Monitor(Obs As Observation) Implements ICoreServiceEvents.Visibility_Monitor
        AppLogger.LogMsg(LogLevel.DEBUG, "Item Scanned: {0}", Obs.EPCData)
        RaiseEvent VisibilityMonitorEvent(Obs)
    End Sub

End Class
