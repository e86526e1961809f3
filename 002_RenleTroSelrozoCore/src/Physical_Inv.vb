' Bundles one inventory header with its detail rows as a single message. The parameterless
' constructor creates both so callers can fill them at once, while the error constructor leaves
' them Nothing.
Imports System.Runtime.Serialization

<Serializable(), DataContract(), _
 System.Diagnostics.DebuggerDisplay("{ToString(),nq}")> _
Public Class Physical_Inv
    Inherits RenleTro.Selrozo.Core.CoreMessage

    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public PhysInvMstr As PhysInvMaster
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public PhysInvDtl As Generic.List(Of PhysInvDetail)
    Sub New()
        MyBase.New()
        PhysInvMstr = New PhysInvMaster
        PhysInvDtl = New Generic.List(Of PhysInvDetail)
    End Sub


    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode:=ErrCode, ErrMsg:=ErrMsg)
    End Sub
End Class
