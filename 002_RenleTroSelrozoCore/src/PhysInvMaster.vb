' Carries the header of one physical inventory: its id, who took it, when, at which facility and
' chemical area, plus its status and its download and upload dates. Physical_Inv pairs it with
' PhysInvDetail rows, which carry the same InventoryId field.
Imports System.Runtime.Serialization

<Serializable(), DataContract(), _
 System.Diagnostics.DebuggerDisplay("{ToString(),nq}")> _
Public Class PhysInvMaster
    Inherits RenleTro.Selrozo.Core.CoreMessage

    <Runtime.Serialization.DataMember(Order:=0)> Public InventoryId As String
    <Runtime.Serialization.DataMember(Order:=1)> Public InventoryDate As Date
    <Runtime.Serialization.DataMember(Order:=2)> Public InventoriedBy As String
    <Runtime.Serialization.DataMember(Order:=3)> Public Facility As Int32
    <Runtime.Serialization.DataMember(Order:=4)> Public FacilityName As String
    <Runtime.Serialization.DataMember(Order:=5)> Public ChemArea As Int32
    <Runtime.Serialization.DataMember(Order:=6)> Public ChemAreaName As String
    <Runtime.Serialization.DataMember(Order:=7)> Public PhysInvStatus As String
    <Runtime.Serialization.DataMember(Order:=8)> Public DateDownLoad As Date
    <Runtime.Serialization.DataMember(Order:=9)> Public DateUpload As Date

    Sub New()
        MyBase.New()
    End Sub

    Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New()
        ' Here the base constructor runs without arguments and the inherited ErrCode and ErrMsg
        ' are assigned afterwards; unlike the detail and Sphera record types, no field gets a -1
        ' starting value.
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub
End Class
