' Returns a list of asset records plus a count. The error constructor leaves AssetList Nothing,
' and nothing here keeps ListCnt equal to AssetList.Count.
Imports System.Runtime.Serialization

<Serializable, DataContract>
Public Class AssetMstrListResponse : Inherits CoreMessage

    <DataMember(Order:=0, IsRequired:=True)>
    Public ListCnt As Integer
    <DataMember(Order:=1, IsRequired:=True)>
    Public AssetList As List(Of RenleTro.Selrozo.Core.AssetMaster)
    Public Sub New()
        MyBase.New()
        AssetList = New List(Of RenleTro.Selrozo.Core.AssetMaster)
    End Sub
    Public Sub New(ErrCode As ErrorCode, ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class
