Imports System.Reflection
Imports System.ServiceModel
Imports CoreStandIn
Imports ReaderStandIn

''' <summary>
''' The Lab Monitor's main window as the program starts it, against the stand-in Core service and
''' reader run in this process (free localhost port, reader on a pseudo-terminal whose tag field is
''' a temporary file). Dialogs the window opens are answered by Answer and their texts kept in
''' Dialogs. The reader's pty needs the shim preloaded (.ci/run does that for this assembly).
''' </summary>
Public NotInheritable Class Station
    Implements IDisposable

    Public Const Serial As String = "LM-TEST-0006"
    Public Const Facility As Integer = 101
    Public Const Area As Integer = 11
    Public Const RemovalPassword As String = "remove-it"

    Private Shared s_Port As Integer
    Private ReadOnly m_Host As ServiceHost
    Private ReadOnly m_Link As PtyLink
    Public ReadOnly Core As CoreData
    Public ReadOnly TagFile As String = Path.GetTempFileName()
    Public ReadOnly Form As frmMain
    ''' <summary>
    ''' Texts of the dialogs shown, in order; Answer gives each the reply to click (OK by default).
    ''' </summary>
    Public ReadOnly Dialogs As New List(Of String)
    Public Answer As DialogResult = DialogResult.OK
    Public PasswordEntry As String = RemovalPassword
    Private WithEvents m_DialogTimer As New Timer With {.Interval = 100}

    Public Sub New(ParamArray Tags() As String)
        File.WriteAllLines(TagFile, Tags)
        If s_Port = 0 Then
            ' The Core client's disk store would hand earlier runs' observations to this service.
            TestSupport.KeepAsFound(Path.Combine(CoreClientControl.GetCommonAppDataPath(), "TagStore"), Path.Combine(CommonDataFolder(), "Configuration.xml"))
            s_Port = TestSupport.PointEndpointsAtFreePort()
        End If

        Core = New CoreData(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CoreSeed.txt"))
        Core.Stations.Add(New CoreData.Station With {.Name = "LabMonitor-T6", .StationType = "LabMonitor", .Status = New StationStatus,
                          .AppID = Convert.ToBase64String(Text.Encoding.UTF8.GetBytes("^" & Serial))})
        m_Host = CoreStandIn.CoreStandIn.Open(New CoreService(Core), s_Port)
        m_Link = New PtyLink(New MercuryReader(New TagField(TagFile), Serial, 115200, 25), TagFile & ".pty")

        With App.Configuration
            .RFIDCOMPort = m_Link.SlavePath
            .FacilityId = Facility
            .ChemAreaId = Area
            .CoreEndPointName = "netTcp_CoreMain"
            .InstalledResourceCode2 = Convert.ToBase64String(Global.System.Security.Cryptography.SHA256.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(RemovalPassword)))
        End With
        m_DialogTimer.Start()
        Form = New frmMain
        Form.Show()
        Assert.True(TestSupport.WaitFor(Function() CBool(Field("mCoreAuthenticated")) AndAlso Mode = "Ready", 60000), "the window did not reach Ready: " & Mode)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        m_DialogTimer.Stop()
        ' The reader is stopped as the window's closing does; the Core client closes in the
        ' background (closing a WCF client on Mono can take a minute).
        Invoke("THREAD_DoWork_Exit")
        Dim ctl As CoreClientControl = Field("mCoreCtrl")
        If ctl IsNot Nothing Then Threading.ThreadPool.QueueUserWorkItem(Sub() ctl.Shutdown())
        Form.Dispose()
        m_Link.Dispose()
        CoreStandIn.CoreStandIn.Close(m_Host)
        File.Delete(TagFile)
    End Sub

#Region " The window "

    Public Function Field(ByVal Name As String) As Object
        Dim t As Type = GetType(frmMain)
        Dim f As FieldInfo = t.GetField(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public)
        If f IsNot Nothing Then Return f.GetValue(Form)
        Return t.GetProperty(Name, BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).GetValue(Form)
    End Function

    Public Function Ctl(Of T As Control)(ByVal Name As String) As T
        Return DirectCast(Field(Name), T)
    End Function

    Public Function Invoke(ByVal Name As String, ParamArray Args() As Object) As Object
        Return GetType(frmMain).GetMethod(Name, BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Form, Args)
    End Function

    ''' <summary>
    ''' Sets the window's run mode as its own code does.
    ''' </summary>
    Public Sub SetMode(ByVal Name As String)
        Dim t As Type = GetType(frmMain).GetNestedType("RunModes", BindingFlags.NonPublic)
        Invoke("SetRunMode", [Enum].Parse(t, Name))
    End Sub

    ''' <summary>
    ''' Hands the window a read of these tags as the reader control raises it.
    ''' </summary>
    Public Sub TagsRead(ParamArray Tags() As RenleTro.RFID.EPCglobal.TDS.EPCEncoding)
        Invoke("ProcessRFIDTagsRead", Field("mRFID"), Tags.Select(Function(t) New RenleTro.RFID.ThingMagic.C1G2.RFIDTag With {.EPCData = t, .RSSI = -50, .TagData = {&HE280US, &H1130US}}).ToList)
    End Sub

    ''' <summary>
    ''' The names of the given controls that are enabled.
    ''' </summary>
    Public Function Enabled(ParamArray Names() As String) As String()
        Return Names.Where(Function(n) CType(Field(n), Control).Enabled).ToArray
    End Function

    Public ReadOnly Property Mode As String
        Get
            Return Field("currentMode").ToString
        End Get
    End Property

    Public ReadOnly Property Message As String
        Get
            Return Ctl(Of Label)("lblMessage").Text
        End Get
    End Property

    ''' <summary>
    ''' Clicks a button as a user does (PerformClick needs it enabled).
    ''' </summary>
    Public Sub Click(ByVal Name As String)
        Dim b As Button = Ctl(Of Button)(Name)
        Assert.True(b.Enabled, Name & " is disabled in " & Mode)
        b.PerformClick()
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The EPCs of this area's chemicals in the window's list.
    ''' </summary>
    Public Function ListedEPCs() As List(Of String)
        Dim ds As dsAssets = Field("ds_Assets")
        Return ds.AssetMaster.Select(Function(r) r.RFIDEPC).ToList
    End Function

    Private Sub m_DialogTimer_Tick(sender As Object, e As EventArgs) Handles m_DialogTimer.Tick
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If f Is Form OrElse Not f.Modal Then Continue For
            Dim pwd As frmEnterPassword = TryCast(f, frmEnterPassword)
            If pwd IsNot Nothing Then
                pwd.Controls.Find("txtPassword", True)(0).Text = PasswordEntry
                pwd.DialogResult = DialogResult.OK
            Else
                Dialogs.Add(String.Join(" ", AllTexts(f)))
                Dim reply As DialogResult = Answer
                Dim btn = AllControls(f).OfType(Of Button).FirstOrDefault(Function(b) b.DialogResult = reply)
                f.DialogResult = If(btn Is Nothing, DialogResult.OK, reply)
            End If
        Next
    End Sub

    Private Shared Function AllControls(ByVal c As Control) As IEnumerable(Of Control)
        Return c.Controls.Cast(Of Control).SelectMany(Function(x) {x}.Concat(AllControls(x)))
    End Function

    Private Shared Function AllTexts(ByVal f As Form) As IEnumerable(Of String)
        Return {f.Text}.Concat(AllControls(f).OfType(Of Label).Select(Function(l) l.Text))
    End Function

#End Region

#Region " Stand-ins "

    ''' <summary>
    ''' A tag-field line for a tag holding Tag (its PC word carries the LabTrk128 AFI).
    ''' </summary>
    Public Shared Function TagLine(ByVal Tag As LabTrk128, ByVal TID As String) As String
        Dim full As String = Tag.GetHexStringFull()
        Return String.Format("{0} {1} -50 00000000 00000000 {2}", full.Substring(4), TID, full.Substring(0, 4))
    End Function

    Public Shared Function NewTag(ByVal SpheraId As Integer, Optional ByVal Minute As UShort = 7) As LabTrk128
        Return New LabTrk128(Nothing, LabTrk128.Tag_Type.Item, Facility, Area, 1, 2026, 100, 10, Minute, 0, SpheraId)
    End Function

    ''' <summary>
    ''' Stores an asset in the Core for Tag, as a tag print would.
    ''' </summary>
    Public Sub AddAsset(ByVal Tag As LabTrk128, ByVal SpheraId As Integer, Optional ByVal Area As Integer = Area)
        SyncLock Core.SyncRoot
            Dim chem As SpheraChemical = Core.FindChemical(Facility, SpheraId)
            Core.Assets.Add(New AssetMaster With {.RecordId = Core.NextId, .RFIDEPC = Tag.GetHexStringFull, .SpheraID = SpheraId, .Name = chem.Name,
                            .CASNumber = chem.CASNumber, .MFRId = chem.MFRId, .MFRName = chem.MFRName, .Facility = Facility, .ChemArea = Area,
                            .Quantity = 2, .UOM = "L", .Status = "Active", .ApprovedUse = String.Empty, .Remarks = String.Empty,
                            .CreateDate = Date.Now, .TagType = 1, .Vendor = "", .VendorPart = "", .Requestor = ""})
        End SyncLock
    End Sub

    Public Function Observations() As List(Of Observation)
        SyncLock Core.SyncRoot
            Return Core.Observations.ToList
        End SyncLock
    End Function

    Public Function TagLines() As String()
        Return File.ReadAllLines(TagFile)
    End Function

#End Region

End Class
