' Callback contract through which the service pushes each Observation one-way, with a matching
' delegate.
Imports System
Imports System.ServiceModel

Public Interface ICoreServiceEvents
    <OperationContract(IsOneWay:=True)> _
    Sub Visibility_Monitor(ByVal Obs As Observation)

End Interface

Public Delegate Sub VisibilityMonitorDelegate(ByVal Obs As Observation)
