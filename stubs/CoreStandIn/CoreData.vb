' Stand-in for the central Core service's database: the tables the Core client reads and writes, kept in memory and seeded from a plain data file.
Imports System.IO

''' <summary>
''' The Core service's tables. The seed file fills stations, facilities, chemical areas, Sphera
''' chemicals, users and table master entries; assets, observations, physical inventories and
''' antennas start empty and hold what clients send. Callers lock SyncRoot around every use.
''' </summary>
Public Class CoreData

#Region " Records "
    ''' <summary>
    ''' One registered station.
    ''' </summary>
    Public Class Station
        Public Name As String
        Public AppID As String
        Public StationType As String
        Public Status As StationStatus
    End Class

    ''' <summary>
    ''' A Sphera chemical as the given facility knows it.
    ''' </summary>
    Public Class FacilityChemical
        Public Facility As Integer
        Public Chemical As SpheraChemical
    End Class
#End Region

#Region " Tables "
    Public ReadOnly SyncRoot As New Object
    Public ReadOnly Stations As New List(Of Station)
    ''' <summary>
    ''' Tokens handed out by AuthenticateStation, each naming its station, until StationLogOff.
    ''' </summary>
    Public ReadOnly Tokens As New Dictionary(Of String, Station)
    Public ReadOnly Facilities As New List(Of SpheraFaciliy)
    ''' <summary>
    ''' Chemical areas keyed by the facility they belong to.
    ''' </summary>
    Public ReadOnly ChemAreas As New Dictionary(Of Integer, List(Of SpheraChemArea))
    Public ReadOnly Chemicals As New List(Of FacilityChemical)
    Public ReadOnly Users As New List(Of SpheraUser)
    Public ReadOnly TableMasters As New List(Of TableMaster)
    Public ReadOnly Assets As New List(Of AssetMaster)
    Public ReadOnly Observations As New List(Of Observation)
    Public ReadOnly PhysInvMasters As New List(Of PhysInvMaster)
    Public ReadOnly PhysInvDetails As New List(Of PhysInvDetail)
    Public ReadOnly Antennas As New List(Of AntennaMaster)

    Private m_NextId As Long = 0
#End Region

    ''' <summary>
    ''' Loads the seed file (see CoreSeed.txt for its layout).
    ''' </summary>
    Public Sub New(ByVal SeedFile As String)
        Dim section As String = String.Empty

        For Each rawLine As String In File.ReadAllLines(SeedFile)
            Dim line As String = rawLine.Trim
            If line.Length = 0 OrElse line.StartsWith("#") Then Continue For
            If line.StartsWith("[") Then
                section = line.Trim("["c, "]"c)
                Continue For
            End If

            Dim f() As String = line.Split("|"c).Select(Function(s) s.Trim).ToArray
            Select Case section
                Case "Stations"
                    Stations.Add(New Station With {.Name = f(0), .AppID = f(1), .StationType = f(2), .Status = New StationStatus})
                Case "Facilities"
                    Facilities.Add(New SpheraFaciliy With {.RecordId = CInt(NextId()), .FacilityId = CInt(f(0)), .Name = f(1), .AreaId = f(2), .SiteCode = f(3)})
                Case "ChemAreas"
                    Dim fac As Integer = CInt(f(0))
                    If Not ChemAreas.ContainsKey(fac) Then ChemAreas(fac) = New List(Of SpheraChemArea)
                    ChemAreas(fac).Add(New SpheraChemArea With {.RecordId = NextId(), .ChemAreaId = CInt(f(1)), .ChemAreaName = f(2), .ChemSiteCode = f(3)})
                Case "Chemicals"
                    Chemicals.Add(New FacilityChemical With {.Facility = CInt(f(0)), .Chemical = New SpheraChemical With {
                                  .RecordId = NextId(), .SpheraID = CInt(f(1)), .Name = f(2), .CASNumber = f(3), .MFRId = CInt(f(4)), .MFRName = f(5),
                                  .ProductCode = f(6).Split(","c).Select(Function(s) s.Trim).ToList, .Status = f(7)}})
                Case "Users"
                    Users.Add(New SpheraUser With {.RecordId = NextId(), .UserId = CLng(f(0)), .NameFirst = f(1), .NameLast = f(2), .UserName = f(3), .EmailAddress = f(4)})
                Case "TableMaster"
                    TableMasters.Add(New TableMaster With {.RecordId = CInt(NextId()), .TableName = f(0), .TableEntry = f(1), .Description = f(2), .Status = f(3), .TimeStamp = Date.Now})
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Record ids are unique across all tables, counting up from 1.
    ''' </summary>
    Public Function NextId() As Long
        m_NextId += 1
        Return m_NextId
    End Function

    Public Function FindStationByToken(ByVal AuthToken As String) As Station
        Dim stn As Station = Nothing
        If AuthToken IsNot Nothing Then Tokens.TryGetValue(AuthToken, stn)
        Return stn
    End Function

    Public Function FindAsset(ByVal RFIDEPC As String) As AssetMaster
        Return Assets.FirstOrDefault(Function(a) String.Equals(a.RFIDEPC, RFIDEPC, StringComparison.OrdinalIgnoreCase))
    End Function

    Public Function FindChemical(ByVal Facility As Integer, ByVal SpheraId As Integer) As SpheraChemical
        Return Chemicals.Where(Function(c) c.Facility = Facility AndAlso c.Chemical.SpheraID = SpheraId).Select(Function(c) c.Chemical).FirstOrDefault
    End Function

End Class
