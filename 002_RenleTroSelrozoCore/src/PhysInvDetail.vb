' Carries one scanned line of a physical inventory, linking an RFID EPC and TID to a chemical's
' Sphera id, CAS number, name and status, with a flag for whether the row was transferred. It
' inherits CoreMessage, so a single detail can also carry an error code and message.
Imports System.Runtime.Serialization


<Serializable(), DataContract(), _
 System.Diagnostics.DebuggerDisplay("{ToString(),nq}")> _
Public Class PhysInvDetail
    Inherits RenleTro.Selrozo.Core.CoreMessage

    <Runtime.Serialization.DataMember(Order:=0)> Public Idx As Int64
    <Runtime.Serialization.DataMember(Order:=1)> Public InventoryId As String
    <Runtime.Serialization.DataMember(Order:=2)> Public RFIDEPC As String
    <Runtime.Serialization.DataMember(Order:=3)> Public RFIDTID As String
    <Runtime.Serialization.DataMember(Order:=4)> Public SpheraId As Int32
    <Runtime.Serialization.DataMember(Order:=5)> Public CASNumber As String
    <Runtime.Serialization.DataMember(Order:=6)> Public Name As String
    <Runtime.Serialization.DataMember(Order:=7)> Public Status As String
    <Runtime.Serialization.DataMember(Order:=8)> Public RowTransfered As Boolean
    <Runtime.Serialization.DataMember(Order:=9)> Public TimeStamp As Date


    Sub New()
        MyBase.New()
        ' Idx starts at -1 so an index that was never assigned reads differently from zero.
        Idx = -1
    End Sub

    Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New()
        Idx = -1
        ' The base constructor runs without arguments, and the inherited ErrCode and ErrMsg are
        ' set afterwards.
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub

End Class
