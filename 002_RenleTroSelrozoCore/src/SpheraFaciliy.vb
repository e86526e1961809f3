' Carries one facility record with its ids, name, area and site code. RecordId is Int32 here
' rather than the Int64 used by the other record types, and both constructors start it at -1.
Imports System.Runtime.Serialization

<Serializable(), DataContract(), _
 System.Diagnostics.DebuggerDisplay("{ToString(),nq}")> _
Public Class SpheraFaciliy
    Inherits RenleTro.Selrozo.Core.CoreMessage

    <Runtime.Serialization.DataMember(Order:=0)> Public RecordId As Int32
    <Runtime.Serialization.DataMember(Order:=1)> Public FacilityId As Int32
    <Runtime.Serialization.DataMember(Order:=2)> Public Name As String
    <Runtime.Serialization.DataMember(Order:=3)> Public AreaId As String
    <Runtime.Serialization.DataMember(Order:=4)> Public SiteCode As String

    Sub New()
        MyBase.New()
        RecordId = -1
    End Sub

    Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New()
        RecordId = -1
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub
End Class
