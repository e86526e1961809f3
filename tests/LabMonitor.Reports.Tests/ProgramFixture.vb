Imports System.ServiceModel
Imports CoreStandIn
Imports ReaderStandIn

''' <summary>
''' The Lab Monitor's main window started as the program starts it, against the stand-in Core
''' service (in this process, on a free localhost port) and the stand-in reader (on a pty link),
''' with its configuration file in a temp folder: facility 101, area 11, and the Options and
''' removal passwords set as administrators set them (Base64 SHA-256 in the configuration).
''' </summary>
Public NotInheritable Class ProgramFixture
    Implements IDisposable

    Public Const OPTIONS_PASSWORD As String = "opt-Secret1"
    Public Const REMOVAL_PASSWORD As String = "rm-Secret2"
    Private Const SERIAL As String = "LM-0001"

    Public ReadOnly Folder As String = IO.Path.Combine(IO.Path.GetTempPath(), "LabMonitor.Reports.Tests." & Guid.NewGuid.ToString("N"))
    Public ReadOnly Data As CoreData
    Public ReadOnly Main As frmMain
    Private ReadOnly mHost As ServiceHost
    Private ReadOnly mReader As PtyLink

    Public Sub New()
        IO.Directory.CreateDirectory(Folder)
        ' The Core client's disk store would hand earlier runs' observations to this service.
        TestSupport.KeepAsFound(IO.Path.Combine(CoreClientControl.GetCommonAppDataPath(), "TagStore"), IO.Path.Combine(CommonDataFolder(), "Configuration.xml"))

        Data = New CoreData(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CoreSeed.txt"))
        ' The reader on a serial line sends "^" and its serial number as its activation key.
        Data.Stations.Add(New CoreData.Station With {.Name = "LabMonitor-01", .AppID = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("^" & SERIAL)), .StationType = "LabMonitor", .Status = New StationStatus})
        Dim n As Integer = 0
        For Each a In {({"Acetone", 11, "Active"}), ({"Methanol", 11, "Active"}), ({"Toluene", 12, "Active"}), ({"Hydrochloric acid 37%", 11, "Consumed"})}
            n += 1
            Dim epc As String = "3034257BF7194E40000000" & n.ToString("X2")
            Data.Assets.Add(New AssetMaster With {.RecordId = n, .RFIDEPC = epc, .Name = CStr(a(0)), .Facility = 101UI, .ChemArea = CUInt(a(1)), .Status = CStr(a(2)),
                            .SpheraID = 5000 + n, .CASNumber = "67-64-1", .MFRName = "Fisher Scientific", .Quantity = 4, .UOM = "L", .CreateDate = Date.Today.AddDays(-n), .ConsumedDate = New Date(1901, 1, 1), .Requestor = "", .Vendor = "", .VendorPart = ""})
            Data.Observations.Add(New Observation With {.RecordId = n, .ObservationTime = Date.Now.AddDays(-n), .EPCData = epc, .StationName = "LabMonitor-01", .ObsType = Observation.ObservationType.Initialize,
                                  .TagType = 1, .Facility = 101, .ChemArea = CInt(a(1)), .SpheraID = 5000 + n, .CASNumber = "67-64-1", .Name = CStr(a(0)), .Notes = "note " & CStr(a(0)), .FieldName = "", .FieldValue = ""})
        Next
        ' An observation older than the report's default 30 days.
        Data.Observations.Add(New Observation With {.RecordId = 9, .ObservationTime = Date.Now.AddDays(-40), .EPCData = "3034257BF7194E4000000009", .StationName = "LabMonitor-01",
                              .ObsType = Observation.ObservationType.Initialize, .TagType = 1, .Facility = 101, .ChemArea = 11, .Name = "Old xylene", .FieldName = "", .FieldValue = ""})
        mHost = CoreStandIn.CoreStandIn.Open(New CoreService(Data), TestSupport.PointEndpointsAtFreePort())

        Dim tags As String = IO.Path.Combine(Folder, "tags.txt")
        IO.File.WriteAllText(tags, "300833B2DDD9014000000001 E28011302001000012340001 -52" & vbLf)
        mReader = New PtyLink(New MercuryReader(New TagField(tags), SERIAL, 115200, 25), IO.Path.Combine(Folder, "reader"))

        CType(App.Configuration.Provider, Westwind.Utilities.Configuration.ConfigurationFileConfigurationProvider(Of AppConfig)).ConfigurationFile = IO.Path.Combine(Folder, "Configuration.xml")
        With App.Configuration
            .SetDefaults()
            .FacilityId = 101
            .FacilityName = "North Research Campus"
            .ChemAreaId = 11
            .ChemAreaName = "Organic Synthesis Lab"
            .RFIDCOMPort = IO.Path.Combine(Folder, "reader")
            .RFIDReaderSerialNbr = SERIAL
            .UseChemAreaText = False
            .ChemAreaFile = IO.Path.Combine(Folder, "SelrozoChemArea.txt")
            .InstalledResourceCode = Hash(OPTIONS_PASSWORD)
            .InstalledResourceCode2 = Hash(REMOVAL_PASSWORD)
            .Write()
        End With

        ' The one instance ControlApp shows and DataManager reads.
        Main = RenroNex.Selrozo.LabMonitor.My.MyProject.Forms.frmMain
        Main.Show()
        Assert.True(TestSupport.WaitFor(Function() Main.ds_Assets IsNot Nothing AndAlso Main.ds_Assets.AssetMaster.Count = 2, 60000), "the area's assets did not load")
        TestSupport.WaitFor(Function() False, 500)
    End Sub

    Public Shared Function Hash(ByVal Password As String) As String
        Return Convert.ToBase64String(System.Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(Password)))
    End Function

    ''' <summary>
    ''' The window is not closed: closing shuts the Core client down, which waits on Mono. The
    ''' program's worker threads are background threads.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mReader.Dispose()
        CoreStandIn.CoreStandIn.Close(mHost)
        Try
            IO.Directory.Delete(Folder, True)
        Catch ex As IO.IOException
        End Try
    End Sub

End Class

''' <summary>
''' Answers the modal windows a click opens, in the order they open, from a timer on the UI thread.
''' </summary>
Public NotInheritable Class Dialogs

    ''' <summary>
    ''' Runs Click; each window that opens meanwhile goes to the next answer (a window with no answer
    ''' left is closed). Returns the windows seen.
    ''' </summary>
    Public Shared Function Answer(ByVal Click As Action, ParamArray Answers As Action(Of Form)()) As List(Of Form)
        Dim seen As New List(Of Form)
        Dim pending As New Queue(Of Action(Of Form))(Answers)
        Dim failure As Exception = Nothing
        Using tmr As New Timer With {.Interval = 100}
            AddHandler tmr.Tick, Sub()
                                     Dim f As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(x) x.Visible AndAlso TypeOf x IsNot frmMain AndAlso Not seen.Contains(x))
                                     If f Is Nothing Then Return
                                     seen.Add(f)
                                     ' Posted, so that a window the answer opens (a message) finds the timer free.
                                     Dim act As Action(Of Form) = If(pending.Count > 0, pending.Dequeue(), Sub(w) w.Close())
                                     f.BeginInvoke(New Action(Sub()
                                                                  Try
                                                                      act(f)
                                                                  Catch ex As Exception
                                                                      ' A failed answer closes its window, so the click returns and fails.
                                                                      If failure Is Nothing Then failure = ex
                                                                      f.Close()
                                                                  End Try
                                                              End Sub))
                                 End Sub
            tmr.Start()
            Click()
            tmr.Stop()
        End Using
        If failure IsNot Nothing Then Throw New Exception("a window was not answered as expected", failure)
        Return seen
    End Function

    ''' <summary>
    ''' All texts of a message window (its caption and labels).
    ''' </summary>
    Public Shared Function Texts(ByVal f As Form) As String
        Return f.Text & "|" & String.Join("|", f.Controls.Cast(Of Control).Select(Function(c) c.Text))
    End Function

End Class
