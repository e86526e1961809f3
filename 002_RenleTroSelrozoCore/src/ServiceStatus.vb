' Reports whether a named service is open, together with any error text. SetState updates IsOpen
' and ErrMsg together, but neither constructor nor SetState touches the state field, so it stays
' UnKnown, the enum's zero value, unless assigned directly.
Imports System.Runtime.Serialization

<Serializable(), DataContract()> _
Public Class ServiceStatus
    <Runtime.Serialization.DataMember()> Public ServiceName As String
    <Runtime.Serialization.DataMember()> Public IsOpen As Boolean
    <Runtime.Serialization.DataMember()> Public state As ServiceState
    <Runtime.Serialization.DataMember()> Public ErrMsg As String

    Sub New()
        MyBase.New()
    End Sub


    Sub New(ServiceName As String, IsOpen As Boolean, ErrMsg As String)
        MyBase.New()
        Me.ServiceName = ServiceName
        Me.IsOpen = IsOpen
        Me.ErrMsg = ErrMsg
    End Sub

    Public Sub SetState(IsOpen As Boolean, ErrMsg As String)
        Me.IsOpen = IsOpen
        Me.ErrMsg = ErrMsg
    End Sub

    Public Enum ServiceState
        UnKnown
        Open
        Closed
    End Enum


End Class
