' Carries one antenna's configuration record between client and service as a data contract, with
' text and equality helpers. ToString gives a comma-separated line of the settings, and Compare is
' the single equality test that CompareTo and the = and <> operators all route to.
Imports System.Runtime.Serialization

<Serializable, DataContract, DebuggerDisplay("{ToString(),nq}"), CLSCompliant(False)>
Public Class AntennaMaster
    Inherits CoreMessage

#Region "Properties"
    ''' <summary>
    ''' The Order values fix the sequence of elements in the serialized form, so changing them
    ''' changes the wire layout.
    ''' </summary>
    <DataMember(Order:=0)>
    Public RecId As Integer = 0
    <DataMember(Order:=1)>
    Public StationName As String = Nothing
    <DataMember(Order:=2)>
    Public PortalName As String = Nothing
    <DataMember(Order:=3)>
    Public AntennaID As Integer = 0
    <DataMember(Order:=4)>
    Public RFIDAntenna As Integer = 0
    <DataMember(Order:=5)>
    Public TxPower As Double = 0.0
    <DataMember(Order:=6)>
    Public RxSensitivity As Integer = 0
    <DataMember(Order:=7)>
    Public Enabled As Boolean
    <DataMember(Order:=8)>
    Public TagMgrTimeOut As Integer = 0
    <DataMember(Order:=9)>
    Public TagMgrDupTime As Integer = 0
    ''' <summary>
    ''' Nothing for a Date is Date.MinValue, and that is what Compare sees for an unset stamp.
    ''' </summary>
    <DataMember(Order:=10)>
    Public TimeStamp As Date = Nothing
#End Region

    Public Sub New()
    End Sub
    Public Sub New(ErrCode As ErrorCode, ErrMsg As String)
        Me.ErrCode = ErrCode
        Me.ErrMsg = ErrMsg
    End Sub
    ''' <summary>
    ''' RecId and TimeStamp are left out, and a Nothing name becomes an empty slot, e.g.
    ''' "S1,,2,1,30,0,True,5,3".
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Join(",", {Me.StationName, Me.PortalName, Me.AntennaID.ToString, Me.RFIDAntenna.ToString, Me.TxPower.ToString, Me.RxSensitivity.ToString, Me.Enabled.ToString, TagMgrTimeOut.ToString, TagMgrDupTime.ToString})
    End Function
    ''' <summary>
    ''' Uses And rather than AndAlso, so every field is compared. RecId is ignored but TimeStamp
    ''' counts, so two records that differ only in stamp are unequal. Both arguments are
    ''' dereferenced, so neither may be Nothing.
    ''' </summary>
    Public Shared Function Compare(am1 As AntennaMaster, am2 As AntennaMaster) As Boolean
        Return am1.StationName = am2.StationName And
            am1.PortalName = am2.PortalName And
            am1.AntennaID = am2.AntennaID And
            am1.RFIDAntenna = am2.RFIDAntenna And
            am1.TxPower = am2.TxPower And
            am1.RxSensitivity = am2.RxSensitivity And
            am1.Enabled = am2.Enabled And
            am1.TagMgrTimeOut = am2.TagMgrTimeOut And
            am1.TagMgrDupTime = am2.TagMgrDupTime And
            am1.TimeStamp = am2.TimeStamp
    End Function
    Public Function CompareTo(AntMaster As AntennaMaster) As Boolean
        Return AntennaMaster.Compare(Me, AntMaster)
    End Function
    Public Shared Operator =(am1 As AntennaMaster, am2 As AntennaMaster) As Boolean
        Return am1.CompareTo(am2)
    End Operator
    Public Shared Operator <>(am1 As AntennaMaster, am2 As AntennaMaster) As Boolean
        Return Not am1.CompareTo(am2)
    End Operator

End Class
