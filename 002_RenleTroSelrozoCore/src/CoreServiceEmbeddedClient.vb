' Client proxy for the embedded-station service contract: each operation forwards its arguments
' unchanged to the WCF channel supplied by ClientBase and returns the service's result. Results
' reach the caller only as return values or as exceptions from the channel; no method adds checks,
' retries or caching. AuthenticateStation takes an activation key, while every other operation
' except GetVersion takes an AuthToken string as its first argument. Asset lookups by RFIDEPC,
' SpheraID, CAS number or product code all return the same list response type.
Imports System.CodeDom.Compiler
Imports System.ServiceModel
Imports System.ServiceModel.Channels

<System.Diagnostics.DebuggerStepThrough()>
<System.CodeDom.Compiler.GeneratedCodeAttribute("System.ServiceModel", "4.0.0.0")>
Public Class CoreServiceEmbeddedClient
    Inherits System.ServiceModel.ClientBase(Of RenleTro.Selrozo.Core.ICoreServiceEmbedded)
    Implements RenleTro.Selrozo.Core.ICoreServiceEmbedded

    ''' <summary>
    ''' Reads the client endpoint for this contract from the application configuration; ClientBase
    ''' throws if none or several match.
    ''' </summary>
    Public Sub New()
        MyBase.New
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String)
        MyBase.New(endpointConfigurationName)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As String)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    Public Sub New(ByVal endpointConfigurationName As String, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(endpointConfigurationName, remoteAddress)
    End Sub

    ''' <summary>
    ''' Builds the channel from code alone, so no configuration entry is needed.
    ''' </summary>
    Public Sub New(ByVal binding As System.ServiceModel.Channels.Binding, ByVal remoteAddress As System.ServiceModel.EndpointAddress)
        MyBase.New(binding, remoteAddress)
    End Sub

    Public Function GetVersion() As String Implements RenleTro.Selrozo.Core.ICoreServiceEmbedded.GetVersion
        ' Channel is created on first access and opens the client implicitly if Open was not
        ' called.
        Return MyBase.Channel.GetVersion
    End Function

    Public Function AuthenticateStation(ActivationKey As String) As CoreAuthResponse Implements ICoreServiceEmbedded.AuthenticateStation
        Return MyBase.Channel.AuthenticateStation(ActivationKey)
    End Function

    ''' <summary>
    ''' Returns nothing, so a failure is visible to the caller only as an exception from the
    ''' channel.
    ''' </summary>
    Public Sub StationLogOff(AuthToken As String) Implements ICoreServiceEmbedded.StationLogOff
        MyBase.Channel.StationLogOff(AuthToken)
    End Sub

    Public Function SetStationStatus(AuthToken As String, Status As StationStatus) As CoreResponse Implements ICoreServiceEmbedded.SetStationStatus
        Return MyBase.Channel.SetStationStatus(AuthToken, Status)
    End Function

    Public Function GetAntennaMaster(AuthToken As String, AntennaId As Integer) As AntennaMaster Implements ICoreServiceEmbedded.GetAntennaMaster
        Return MyBase.Channel.GetAntennaMaster(AuthToken, AntennaId)
    End Function

    ''' <summary>
    ''' Unlike GetAntennaMaster, which looks up by AntennaId alone, the upsert also passes the
    ''' StationName.
    ''' </summary>
    Public Function AntennaMaster_Upsert(AuthToken As String, StationName As String, AntennaMstr As AntennaMaster) As CoreResponse Implements ICoreServiceEmbedded.AntennaMaster_Upsert
        Return MyBase.Channel.AntennaMaster_Upsert(AuthToken, StationName, AntennaMstr)
    End Function

    Public Function LogObservation(AuthToken As String, Obs As Observation) As CoreResponse Implements ICoreServiceEmbedded.LogObservation
        Return MyBase.Channel.LogObservation(AuthToken, Obs)
    End Function

    Public Function AssetMstr_GetByRFIDEPC(AuthToken As String, RFIDEPC As String) As AssetMstrListResponse Implements ICoreServiceEmbedded.AssetMstr_GetByRFIDEPC
        Return MyBase.Channel.AssetMstr_GetByRFIDEPC(AuthToken, RFIDEPC)
    End Function

    Public Function AssetMstr_GetBySpheraID(AuthToken As String, SpheraID As Integer) As AssetMstrListResponse Implements ICoreServiceEmbedded.AssetMstr_GetBySpheraID
        Return MyBase.Channel.AssetMstr_GetBySpheraID(AuthToken, SpheraID)
    End Function

    Public Function AssetMstr_GetByCASNumber(AuthToken As String, CASNumber As String) As AssetMstrListResponse Implements ICoreServiceEmbedded.AssetMstr_GetByCASNumber
        Return MyBase.Channel.AssetMstr_GetByCASNumber(AuthToken, CASNumber)
    End Function

    Public Function AssetMstr_GetByProductCode(AuthToken As String, ProductCode As String) As AssetMstrListResponse Implements ICoreServiceEmbedded.AssetMstr_GetByProductCode
        Return MyBase.Channel.AssetMstr_GetByProductCode(AuthToken, ProductCode)
    End Function

    Public Function AssetMstr_UpSert(AuthToken As String, AssetMstr As AssetMaster) As CoreResponse Implements ICoreServiceEmbedded.AssetMstr_UpSert
        Return MyBase.Channel.AssetMstr_UpSert(AuthToken, AssetMstr)
    End Function

    Public Function AssetMstr_Delete(AuthToken As String, AssetMstr As AssetMaster) As CoreResponse Implements ICoreServiceEmbedded.AssetMstr_Delete
        Return MyBase.Channel.AssetMstr_Delete(AuthToken, AssetMstr)
    End Function

    ''' <summary>
    ''' Takes a job number and assembly suffix and answers with the same asset list response as the
    ''' lookups.
    ''' </summary>
    Public Function Ship_LoadItem(AuthToken As String, JobNbr As String, AssblySfx As String) As AssetMstrListResponse Implements ICoreServiceEmbedded.Ship_LoadItem
        Return MyBase.Channel.Ship_LoadItem(AuthToken, JobNbr, AssblySfx)
    End Function


End Class
