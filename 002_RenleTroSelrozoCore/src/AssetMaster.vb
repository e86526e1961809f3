' Holds one tagged asset record for transfer as a data contract: tag identifiers, the last
' sighting, chemical and vendor details, status, quantity, usage and two free-form name/value
' pairs. It only carries data. The error constructor lets a service return this same type to
' report a failure through the inherited ErrCode and ErrMsg.
Imports System.Runtime.Serialization

<Serializable, DataContract, DebuggerDisplay("{ToString(),nq}")>
Public Class AssetMaster
    Inherits CoreMessage
#Region " Observation Type Enum... "
    ''' <summary>
    ''' Unknown is 0 and the rest count up implicitly, so Initialize = 1, Transfer = 2, Visibility =
    ''' 3 and Consumed = 4. Inserting a member renumbers every member after it.
    ''' </summary>
    Public Enum ObservationType
        Unknown = 0
        Initialize
        Transfer
        Visibility
        Consumed
    End Enum
#End Region

#Region " Properties... "

    ''' <summary>
    ''' Starts at -1, while every other field keeps its type default: 0, False, Nothing, or
    ''' Date.MinValue for the Date fields. The Order values fix the serialized element order.
    ''' </summary>
    <DataMember(Order:=0)>
    Public RecordId As Long = -1
    <DataMember(Order:=1)>
    Public RFIDEPC As String
    <DataMember(Order:=2)>
    Public RFIDTID As String
    <DataMember(Order:=3)>
    Public TagFilterValue As Int16
    <DataMember(Order:=4)>
    Public TagType As String
    <DataMember(Order:=5)>
    Public CreateDate As Date
    <DataMember(Order:=6)>
    Public LastSeenStation As String
    <DataMember(Order:=7)>
    Public LastSeen As Date
    <DataMember(Order:=8)>
    Public Facility As UInteger
    <DataMember(Order:=9)>
    Public ChemArea As UInteger
    <DataMember(Order:=10)>
    Public SpheraID As Integer
    <DataMember(Order:=11)>
    Public CASNumber As String
    <DataMember(Order:=12)>
    Public Name As String
    <DataMember(Order:=13)>
    Public RequestorId As Integer
    <DataMember(Order:=14)>
    Public Requestor As String
    <DataMember(Order:=15)>
    Public TagColor As String
    <DataMember(Order:=16)>
    Public SelrozoImport As Boolean
    <DataMember(Order:=17)>
    Public Vendor As String
    <DataMember(Order:=18)>
    Public VendorPart As String
    <DataMember(Order:=19)>
    Public MFRId As Integer
    <DataMember(Order:=20)>
    Public MFRName As String
    <DataMember(Order:=21)>
    Public MFRPart As String
    <DataMember(Order:=22)>
    Public ProductCode As String
    <DataMember(Order:=23)>
    Public Status As String
    <DataMember(Order:=24)>
    Public Quantity As Integer
    <DataMember(Order:=25)>
    Public UOM As String
    <DataMember(Order:=26)>
    Public ConsumedDate As Date
    <DataMember(Order:=27)>
    Public TimeStamp As Date
    <DataMember(Order:=28)>
    Public ApprovedUse As String
    <DataMember(Order:=29)>
    Public LastUsedByEmp As Integer
    <DataMember(Order:=30)>
    Public LastUsedByName As String
    <DataMember(Order:=31)>
    Public ExpectedReturnDate As Date
    <DataMember(Order:=32)>
    Public Contaminated As Boolean
    <DataMember(Order:=33)>
    Public Remarks As String
    <DataMember(Order:=34)>
    Public Field1Name As String
    <DataMember(Order:=35)>
    Public Field1Value As String
    <DataMember(Order:=36)>
    Public Field2Name As String
    <DataMember(Order:=37)>
    Public Field2Value As String

#End Region

#Region " Constructors... "
    Public Sub New()
        MyBase.New()
    End Sub
    ''' <summary>
    ''' Sets the inherited error fields after the parameterless base constructor, and every data
    ''' field stays at its default.
    ''' </summary>
    Public Sub New(ByVal ErrCode As ErrorCode, ByVal ErrMsg As String)
        MyBase.New()
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub
#End Region

End Class
