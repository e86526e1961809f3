' Carries one user record with first and last name, login name and email address, returned in
' lists by SpheraUserListResponse. Both constructors start RecordId at -1. The error constructor
' also assigns the inherited ErrCode and ErrMsg after the parameterless base call.
Imports System.Runtime.Serialization

<Serializable(), DataContract(), _
 System.Diagnostics.DebuggerDisplay("{ToString(),nq}")> _
Public Class SpheraUser
    Inherits RenleTro.Selrozo.Core.CoreMessage

    <Runtime.Serialization.DataMember(Order:=0)> Public RecordId As Int64
    <Runtime.Serialization.DataMember(Order:=1)> Public UserId As Int64
    <Runtime.Serialization.DataMember(Order:=2)> Public NameFirst As String
    <Runtime.Serialization.DataMember(Order:=3)> Public NameLast As String
    <Runtime.Serialization.DataMember(Order:=4)> Public UserName As String
    <Runtime.Serialization.DataMember(Order:=5)> Public EmailAddress As String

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
