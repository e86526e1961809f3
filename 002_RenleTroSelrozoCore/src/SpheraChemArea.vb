' Carries one chemical area record with its id, site code and name. Both constructors start
' RecordId at -1. The error constructor calls the parameterless base constructor and then assigns
' the inherited ErrCode and ErrMsg.
Imports System.Runtime.Serialization

<Serializable(), DataContract(), _
 System.Diagnostics.DebuggerDisplay("{ToString(),nq}")> _
Public Class SpheraChemArea
    Inherits RenleTro.Selrozo.Core.CoreMessage

    <Runtime.Serialization.DataMember(Order:=0)> Public RecordId As Int64
    <Runtime.Serialization.DataMember(Order:=1)> Public ChemAreaId As Int32
    <Runtime.Serialization.DataMember(Order:=2)> Public ChemSiteCode As String
    <Runtime.Serialization.DataMember(Order:=2)> Public ChemAreaName As String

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
