' Concrete messages built on CoreMessage: CoreResponse carries only the outcome, while
' ItemShippedResponse adds tag, station, truck and shipment fields.
Imports System.Runtime.Serialization

<Serializable()>
<DataContract()>
<CLSCompliant(False)>
<DebuggerDisplay("{ToString(),nq}")>
Public Class CoreResponse
    Inherits CoreMessage

    Public Sub New()
    End Sub

    Public Sub New(ErrCode As ErrorCode, ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub


    Public Overrides Function ToString() As String
        Return String.Format(
       "ErrCode: {0}, ErrMsg: {1}",
        ErrCode.ToString,
        ErrMsg)
    End Function


End Class

<Serializable()>
<DebuggerDisplay("{ToString(),nq}")>
<DataContract()>
Public Class ItemShippedResponse
    Inherits CoreMessage
    ''' <summary>
    ''' These members lack IsRequired, so a payload may omit them and they deserialize as Nothing.
    ''' </summary>
    <DataMember(Order:=0)>
    Public RFIDEPC As String

    <DataMember(Order:=1)>
    Public StationId As String

    <DataMember(Order:=2)>
    Public TruckNbr As String

    <DataMember(Order:=3)>
    Public LoadMonitor As String

    <DataMember(Order:=4)>
    Public ShipType As String

    Public Sub New()

    End Sub

    ''' <summary>
    ''' The base parameterless constructor still runs first, so CurrentTime is stamped before the
    ''' error fields are overwritten.
    ''' </summary>
    Public Sub New(ErrCode As ErrorCode, ErrMsg As String)
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub
End Class
