' Answers a station's authentication with its token, station type, name and antenna list, or with
' an error through the inherited fields.
Imports System.Runtime.Serialization

<Serializable, DataContract, CLSCompliant(False), DebuggerDisplay("{ToString(),nq}")>
Public Class CoreAuthResponse
    Inherits CoreMessage

#Region "Properties"
    <DataMember(Order:=0, IsRequired:=True)>
    Public AuthToken As String
    <DataMember(Order:=1, IsRequired:=True)>
    Public StationType As String
    <DataMember(Order:=2, IsRequired:=True)>
    Public Name As String
    <DataMember(Order:=3, IsRequired:=True)>
    Public AntennaList As List(Of RenleTro.Selrozo.Core.AntennaMaster)
#End Region

#Region "Constructor, Destructor, and Initialize Method(s)"
    Public Sub New()
        MyBase.New()
    End Sub
    Public Sub New(ErrCode As ErrorCode, ErrMsg As String)
        MyBase.New(ErrCode, ErrMsg)
    End Sub
    ''' <summary>
    ''' AntennaList keeps the caller's list reference as is, so later changes to that list show
    ''' through this response.
    ''' </summary>
    Public Sub New(ByVal AuthToken As String, ByVal StationType As String, ByVal Name As String, ByVal lstAntennas As List(Of AntennaMaster))
        MyBase.New()
        Me.AuthToken = AuthToken
        Me.StationType = StationType
        Me.Name = Name
        Me.AntennaList = lstAntennas
    End Sub
#End Region

#Region "Public Methods"
    ''' <summary>
    ''' Branches on the inherited IsError. The success text leaves out AntennaList and ends in two
    ''' spaces, e.g. "AuthToken = t1  StationType = Portal  Name = Dock1  ".
    ''' </summary>
    Public Overrides Function ToString() As String
        If IsError Then
            Return String.Format("ErrCode = {0}  ErrMsg = {1}", ErrCode, ErrMsg)
        Else
            Return String.Format("AuthToken = {0}  StationType = {1}  Name = {2}  ", AuthToken, StationType, Name)
        End If
    End Function
#End Region

End Class
