Imports System.Runtime.Serialization

''' <summary>
''' A station registered with the service. ActivationKey is the AppID the station
''' authenticates with (Base64 of its serial number).
''' </summary>
<Serializable(), DataContract(), DebuggerDisplay("{StationName,nq}")>
Public Class StationMaster
    <DataMember(Order:=0)> Public StationName As String
    <DataMember(Order:=1)> Public StationType As String
    <DataMember(Order:=2)> Public ActivationKey As String
End Class

''' <summary>
''' What a station reports of itself through SetStationStatus: enabled by the operator, and
''' reading (running).
''' </summary>
<Serializable(), DataContract()>
Public Class StationStatus
    <DataMember(Order:=0)> Public IsEnabled As Boolean
    <DataMember(Order:=1)> Public IsRunning As Boolean
End Class

''' <summary>
''' A station as the UI service lists it: its name, whether it is logged on, and its last status.
''' </summary>
<Serializable(), DataContract(), DebuggerDisplay("{StationName,nq}")>
Public Class StationInfo
    <DataMember(Order:=0)> Public StationName As String
    <DataMember(Order:=1)> Public IsConnected As Boolean
    <DataMember(Order:=2)> Public Status As StationStatus
End Class
