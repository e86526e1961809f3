Imports System.Runtime.Serialization

''' <summary>
''' One entry of a system table kept by the service (for example the UnitsofMeasure list). An
''' entry whose TableEntry is the table's own name heads the table; only Active entries are in use.
''' </summary>
<Serializable(), DataContract(), DebuggerDisplay("{TableName,nq}.{TableEntry,nq}")>
Public Class TableMaster
    <DataMember(Order:=0)> Public RecordId As Integer
    <DataMember(Order:=1)> Public TableName As String
    <DataMember(Order:=2)> Public TableEntry As String
    <DataMember(Order:=3)> Public Description As String
    <DataMember(Order:=4)> Public Status As String
    <DataMember(Order:=5)> Public TimeStamp As Date
End Class

''' <summary>
''' Table-master entries answered by the service; ListCnt tells how many TableMasterList holds.
''' </summary>
<Serializable(), DataContract()>
Public Class CoreTableMasterResponse
    Inherits CoreMessage

    <DataMember(IsRequired:=True, Order:=0)> Public ListCnt As Int32
    <DataMember(IsRequired:=True, Order:=1)> Public TableMasterList As Generic.List(Of TableMaster)

    Public Sub New()
        MyBase.New()
        TableMasterList = New Generic.List(Of TableMaster)
    End Sub

    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
End Class
