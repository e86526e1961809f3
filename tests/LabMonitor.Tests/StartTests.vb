Imports System.Reflection
Imports CoreStandIn
Imports ReaderStandIn

''' <summary>
''' The Lab Monitor's start as ControlApp runs it: the configuration from Configuration.xml in the
''' program's data folder, the main window, the reader on its serial line, then the Core
''' connection with the reader's activation key. The stand-in Core service runs in this process
''' on a free localhost port, the stand-in reader on a pty (the shim is preloaded by .ci/run).
''' </summary>
Public Class StartTests

    Private Const SERIAL As String = "M6E-STANDIN-0001"
    ''' <summary>
    ''' The settings file as the start script lays it down: {0} the reader's port, {1} the facility.
    ''' </summary>
    Private Const CONFIG_XML As String = "<?xml version=""1.0""?><configuration><configSections><section name=""AppConfig"" requirePermission=""false"" type=""System.Configuration.NameValueSectionHandler,System,Version=1.0.3300.0, Culture=neutral, PublicKeyToken=b77a5c561934e089"" /></configSections>" &
        "<AppConfig><add key=""RFIDCOMPort"" value=""{0}"" /><add key=""FacilityId"" value=""{1}"" /><add key=""ChemAreaId"" value=""11"" /><add key=""ChemAreaName"" value=""Organic Synthesis Lab"" /></AppConfig></configuration>"
    ''' <summary>
    ''' A file whose facility cannot be read as a number. (A file that is no XML at all is written
    ''' over with the defaults by Westwind's provider, which raises nothing.)
    ''' </summary>
    Private Shared ReadOnly UNREADABLE As String = String.Format(CONFIG_XML, "COM1", "North")

#Region " Helpers "

    Private Shared Function NewAsset(ByVal EPC As String, ByVal Name As String, ByVal ChemArea As UInteger, ByVal Status As String) As AssetMaster
        Return New AssetMaster With {.RecordId = CLng("&H" & EPC.Substring(EPC.Length - 2)), .RFIDEPC = EPC, .Name = Name, .SpheraID = 5001, .Facility = 101UI, .ChemArea = ChemArea, .Status = Status,
                                     .CASNumber = "67-64-1", .MFRName = "Fisher Scientific", .Quantity = 4, .UOM = "L", .TagType = "1", .ApprovedUse = "", .Requestor = "", .Vendor = "", .VendorPart = "", .Remarks = ""}
    End Function

    ''' <summary>
    ''' Runs Body with Content written as the program's Configuration.xml and
    ''' puts back what was there before.
    ''' </summary>
    Private Shared Sub WithConfigurationFile(ByVal Content As String, ByVal Body As Action)
        Dim file As String = Path.Combine(CommonDataFolder(), "Configuration.xml")
        Dim saved As String = If(IO.File.Exists(file), IO.File.ReadAllText(file), Nothing)
        Directory.CreateDirectory(CommonDataFolder())
        Try
            IO.File.WriteAllText(file, Content)
            Body()
        Finally
            If saved Is Nothing Then IO.File.Delete(file) Else IO.File.WriteAllText(file, saved)
        End Try
    End Sub

#End Region

    ''' <summary>
    ''' The main window started against the stand-ins connects the reader, authenticates with the
    ''' Core as "^" + the reader's serial number, and loads the configured area's assets that are
    ''' not consumed; Exit closes it and stops the reader and Core workers.
    ''' </summary>
    <Fact>
    Public Sub Start_connects_reader_and_Core_loads_the_areas_assets_and_Exit_stops_them()
        Dim folder As String = Path.Combine(Path.GetTempPath(), "LabMonitor.Tests." & Guid.NewGuid.ToString("N"))
        Directory.CreateDirectory(folder)
        ' The Core client's disk store would hand earlier runs' observations to this service.
        TestSupport.KeepAsFound(Path.Combine(CoreClientControl.GetCommonAppDataPath(), "TagStore"))

        Dim data As New CoreData(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CoreSeed.txt"))
        data.Assets.AddRange({NewAsset("3034257BF7194E4000000001", "Acetone", 11, "Active"), NewAsset("3034257BF7194E4000000002", "Methanol", 11, "Active"),
                              NewAsset("3034257BF7194E4000000003", "Toluene", 11, "Consumed"), NewAsset("3034257BF7194E4000000004", "Ethanol", 12, "Active")})
        Dim host As ServiceModel.ServiceHost = CoreStandIn.CoreStandIn.Open(New CoreService(data), TestSupport.PointEndpointsAtFreePort())
        File.WriteAllText(Path.Combine(folder, "tags.txt"), "")
        Dim reader As New PtyLink(New MercuryReader(New TagField(Path.Combine(folder, "tags.txt")), SERIAL, 115200, 25), Path.Combine(folder, "reader"))
        Try
            WithConfigurationFile(String.Format(CONFIG_XML, Path.Combine(folder, "reader"), 101),
                Sub()
                    Dim main As frmMain = RenroNex.Selrozo.LabMonitor.My.MyProject.Forms.frmMain
                    main.Show()
                    Dim rfid As Object = GetType(frmMain).GetField("mRFID", BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(main)
                    Assert.True(TestSupport.WaitFor(Function() main.mCoreAuthenticated AndAlso main.ds_Assets.AssetMaster.Count > 0, 60000), "the Core did not authenticate or no asset loaded")
                    Assert.True(rfid.IsConnected)
                    Assert.True(main.mCoreCtrl.IsConnected)
                    Assert.Equal({"3034257BF7194E4000000001", "3034257BF7194E4000000002"}, main.ds_Assets.AssetMaster.Select(Function(r) r.RFIDEPC).OrderBy(Function(e) e))

                    Dim core As CoreClientControl = main.mCoreCtrl
                    main.mnuExit.PerformClick()
                    Assert.True(main.IsDisposed)
                    Assert.False(rfid.IsRunning)
                    ' The Core worker is told to stop; it ends when Mono's WCF close gives up (a minute).
                    Assert.True(core.ShutdownEvent.WaitOne(0))
                    Assert.Null(main.mCoreCtrl)
                End Sub)
        Finally
            reader.Dispose()
            CoreStandIn.CoreStandIn.Close(host)
            Directory.Delete(folder, True)
        End Try
    End Sub

    ''' <summary>
    ''' A Configuration.xml whose settings cannot be read is moved aside (its text kept in the
    ''' backup) and the settings start from the defaults. App's shared constructor runs once per application
    ''' domain, so it runs here in a new one.
    ''' </summary>
    <Fact>
    Public Sub Unreadable_configuration_is_moved_aside_and_defaults_are_used()
        Dim domain As AppDomain = AppDomain.CreateDomain("ConfigTest", Nothing, AppDomain.CurrentDomain.SetupInformation)
        Try
            domain.DoCallBack(AddressOf LoadUnreadableConfiguration)
            Assert.Equal(UNREADABLE, domain.GetData("Backup"))
            Assert.Equal(3356, domain.GetData("FacilityId"))
            Assert.Equal("COM9", domain.GetData("RFIDCOMPort"))
        Finally
            AppDomain.Unload(domain)
        End Try
    End Sub

    ''' <summary>
    ''' Runs in the new domain: loads App over an unreadable file and hands back the backup's text and
    ''' two settings; the backup and the file written in its place are removed.
    ''' </summary>
    Private Shared Sub LoadUnreadableConfiguration()
        WithConfigurationFile(UNREADABLE,
            Sub()
                Dim before As String() = Directory.GetFiles(CommonDataFolder())
                Dim config As AppConfig = App.Configuration
                Dim backups As String() = Directory.GetFiles(CommonDataFolder(), "*-Bak-*").Except(before).ToArray
                AppDomain.CurrentDomain.SetData("Backup", String.Join("|", backups.Select(Function(f) File.ReadAllText(f))))
                AppDomain.CurrentDomain.SetData("FacilityId", config.FacilityId)
                AppDomain.CurrentDomain.SetData("RFIDCOMPort", config.RFIDCOMPort)
                For Each f As String In backups
                    File.Delete(f)
                Next
            End Sub)
    End Sub

End Class
