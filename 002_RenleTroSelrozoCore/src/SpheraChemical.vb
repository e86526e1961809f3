' Carries one chemical record: its Sphera id, product codes, name, CAS number, manufacturer,
' chemical area, import flag and status. SpheraChemicalListResponse returns these in its
' ChemicalList.
Imports System.Runtime.Serialization

<Serializable(), DataContract(), _
 System.Diagnostics.DebuggerDisplay("{ToString(),nq}")> _
Public Class SpheraChemical
    Inherits RenleTro.Selrozo.Core.CoreMessage

    <Runtime.Serialization.DataMember(Order:=0)> Public RecordId As Int64
    <Runtime.Serialization.DataMember(Order:=1)> Public SpheraID As Int32
    ''' <summary>
    ''' No constructor creates this list, so it stays Nothing until a caller or the serializer
    ''' assigns one.
    ''' </summary>
    <Runtime.Serialization.DataMember(Order:=2)> Public ProductCode As Generic.List(Of String)
    <Runtime.Serialization.DataMember(Order:=3)> Public Name As String
    <Runtime.Serialization.DataMember(Order:=4)> Public CASNumber As String
    <Runtime.Serialization.DataMember(Order:=5)> Public MFRId As Int32
    <Runtime.Serialization.DataMember(Order:=6)> Public MFRName As String
    ''' <summary>
    ''' Declared as unsigned 16-bit, so the area number must lie between 0 and 65535, unlike the
    ''' Int32 ChemArea in PhysInvMaster.
    ''' </summary>
    <Runtime.Serialization.DataMember(Order:=7)> Public ChemArea As UInt16
    <Runtime.Serialization.DataMember(Order:=8)> Public SelrozoImport As Boolean
    <Runtime.Serialization.DataMember(Order:=9)> Public Status As String

    Sub New()
        MyBase.New()
        ' RecordId starts at -1 so an id that was never assigned reads differently from zero.
        RecordId = -1
    End Sub

    Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New()
        RecordId = -1
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub
End Class
