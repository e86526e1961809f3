Imports System.Reflection
Imports System.Threading
Imports CoreStandIn
Imports DevExpress.XtraPrinting.Preview
Imports RenleTro.Windows.Forms

''' <summary>
''' The program as a user has it for a count: the stand-in Core service in this process on a free
''' localhost port, a handheld folder root in a temp folder, and the program's main window
''' (My.Forms.frmMain, as ControlApp makes it) on a thread of its own with the Core connection
''' started the way the program starts it. Message boxes and report previews that the window
''' opens are read and closed there, and kept in Messages and Previews.
''' </summary>
Public NotInheritable Class Harness

    Public Const SERIAL As String = "LM-0001"
    Public Const DEVICE As String = "MC3300x"

    Private Shared s_Instance As Harness
    Public Shared ReadOnly Property Instance As Harness
        Get
            If s_Instance Is Nothing Then s_Instance = New Harness
            Return s_Instance
        End Get
    End Property

    Public ReadOnly Data As CoreData
    Public ReadOnly Root As String = Path.Combine(Path.GetTempPath(), "PhysInvTests-" & Guid.NewGuid.ToString("N"))
    Public ReadOnly Messages As New List(Of String)
    Public ReadOnly Previews As New List(Of String)
    Public Main As frmMain
    Private m_Ui As Control

    Private Sub New()
        TestSupport.KeepAsFound(Path.Combine(CoreClientControl.GetCommonAppDataPath(), "TagStore"), Path.Combine(CommonDataFolder(), "Configuration.xml"))
        Environment.SetEnvironmentVariable("MEDIADEVICES_ROOT", Path.Combine(Root, "MediaDevices"))
        Directory.CreateDirectory(Path.Combine(Root, "Desktop"))
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Directory.Delete(Root, True)
        Data = New CoreData(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "CoreSeed.txt"))
        CoreStandIn.CoreStandIn.Open(New CoreService(Data), TestSupport.PointEndpointsAtFreePort())

        With App.Configuration
            .FacilityId = 101 : .FacilityName = "North Research Campus"
            .ChemAreaId = 11 : .ChemAreaName = "Organic Synthesis Lab"
            .DesktopFolder = Path.Combine(Root, "Desktop")
            .DeviceName = DEVICE
            .RFIDCOMPort = Path.Combine(Root, "no-reader")
            .CoreEndPointName = "netTcp_CoreMain"
        End With

        Dim ready As New ManualResetEvent(False)
        Dim ui As New Thread(Sub()
                                 m_Ui = New Control
                                 m_Ui.CreateControl()
                                 Dim tmr As New Windows.Forms.Timer With {.Interval = 100}
                                 AddHandler tmr.Tick, AddressOf CloseDialogs
                                 tmr.Start()
                                 ready.Set()
                                 Application.Run()
                             End Sub) With {.IsBackground = True}
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ready.WaitOne()
        ' The windows are closed on their thread before the test domain unloads, so unloading
        ' aborts no paint and finalizes no drawing buffer of a window still shown.
        AddHandler AppDomain.CurrentDomain.DomainUnload, Sub() Run(Sub()
                                                                        Application.OpenForms.Cast(Of Form).ToList.ForEach(Sub(f) f.Dispose())
                                                                        Application.ExitThread()
                                                                    End Sub)

        Run(Sub()
                Dim forms As Object = GetType(frmMain).Assembly.GetType("RenroNex.Selrozo.LabMonitor.My.MyProject").GetProperty("Forms", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
                Main = CType(forms.GetType.GetProperty("frmMain").GetValue(forms), frmMain)
                Main.Show()
                ' The program starts its Core connection the way Options restarts it.
                If Main.mCoreCtrl Is Nothing Then GetType(frmMain).GetMethod("StartCore", BindingFlags.Instance Or BindingFlags.NonPublic).Invoke(Main, {SERIAL})
                Assert.True(TestSupport.WaitFor(Function() Main.mCoreAuthenticated), "the program did not authenticate with the Core: " & If(Main.mCoreCtrl Is Nothing, "no control", Main.mCoreCtrl.LastErrorCode.ToString & " " & Main.mCoreCtrl.LastErrorMessage & " " & Main.mCoreCtrl.IsConnected))
            End Sub)
    End Sub

    ''' <summary>
    ''' Reads and closes every message box and report preview that is open.
    ''' </summary>
    Private Sub CloseDialogs(sender As Object, e As EventArgs)
        For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
            If TypeOf f Is BigMessageBox Then
                Messages.Add(f.Controls.OfType(Of Label).First.Text)
                f.DialogResult = DialogResult.OK
            ElseIf TypeOf f Is PrintPreviewFormEx Then
                Previews.AddRange(CType(f, PrintPreviewFormEx).Report.Pages.SelectMany(Function(p) p.Texts))
                f.DialogResult = DialogResult.OK
            End If
        Next
    End Sub

    ''' <summary>
    ''' Runs an action on the windows' thread and waits for it.
    ''' </summary>
    Public Sub Run(ByVal Action As Action)
        Dim err As Exception = Nothing
        m_Ui.Invoke(New MethodInvoker(Sub()
                                          Try
                                              Action()
                                          Catch ex As Exception
                                              err = ex
                                          End Try
                                      End Sub))
        If err IsNot Nothing Then Throw New Exception(err.Message, err)
    End Sub

    ''' <summary>
    ''' A fresh start for one test: no inventories and no assets on the Core, nothing on the
    ''' desktop, and the handheld docked (its storage folder present) or not.
    ''' </summary>
    Public Sub Reset(ByVal Docked As Boolean)
        SyncLock Data.SyncRoot
            Data.PhysInvMasters.Clear()
            Data.PhysInvDetails.Clear()
            Data.Assets.Clear()
        End SyncLock
        Messages.Clear()
        Previews.Clear()
        If Directory.Exists(Path.Combine(Root, "MediaDevices")) Then Directory.Delete(Path.Combine(Root, "MediaDevices"), True)
        If File.Exists(DesktopFile) Then File.Delete(DesktopFile)
        If Docked Then Directory.CreateDirectory(HandheldFolder)
        Main.ds_Assets.tblPhysInvMaster.Clear()
    End Sub

    ''' <summary>
    ''' The handheld's storage folder as Devices.vb names it (HH_Folder below the device).
    ''' </summary>
    Public ReadOnly Property HandheldFolder As String
        Get
            Return Path.Combine({Root, "MediaDevices", DEVICE}.Concat(App.Configuration.HH_Folder.Split({"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)).ToArray)
        End Get
    End Property

    Public ReadOnly Property HandheldFile As String
        Get
            Return Path.Combine(HandheldFolder, App.Configuration.DBLiteName)
        End Get
    End Property

    Public ReadOnly Property DesktopFile As String
        Get
            Return Path.Combine(App.Configuration.DesktopFolder, App.Configuration.DBLiteName)
        End Get
    End Property

    Public Sub AddAsset(ByVal EPC As String, ByVal Facility As Integer, ByVal ChemArea As Integer, ByVal Status As String, ByVal SpheraId As Integer, ByVal Name As String)
        SyncLock Data.SyncRoot
            Data.Assets.Add(New AssetMaster With {.RecordId = Data.NextId, .RFIDEPC = EPC, .RFIDTID = "E280" & EPC.Substring(4), .Facility = Facility, .ChemArea = ChemArea,
                            .Status = Status, .SpheraID = SpheraId, .Name = Name, .CASNumber = "67-64-1", .CreateDate = Date.Now, .TimeStamp = Date.Now})
        End SyncLock
    End Sub

    Public Sub AddInventory(ByVal Id As String, ByVal Facility As Integer, ByVal ChemArea As Integer, ByVal Status As String)
        SyncLock Data.SyncRoot
            Data.PhysInvMasters.Add(New PhysInvMaster With {.InventoryId = Id, .InventoryDate = Date.Now, .InventoriedBy = "amoreno", .Facility = Facility, .FacilityName = "North Research Campus",
                                    .ChemArea = ChemArea, .ChemAreaName = "Area " & ChemArea, .PhysInvStatus = Status, .DateDownLoad = Date.Now, .DateUpload = New Date(1901, 1, 1)})
        End SyncLock
    End Sub

    ''' <summary>
    ''' The Core's inventories, read under the data lock.
    ''' </summary>
    Public Function Inventories() As List(Of PhysInvMaster)
        SyncLock Data.SyncRoot
            Return Data.PhysInvMasters.ToList
        End SyncLock
    End Function

    Public Function Details(ByVal InventoryId As String) As List(Of PhysInvDetail)
        SyncLock Data.SyncRoot
            Return Data.PhysInvDetails.Where(Function(d) d.InventoryId = InventoryId).ToList
        End SyncLock
    End Function

    ''' <summary>
    ''' Opens the physical inventory window as Menu -> Physical Inventory does (handed the main
    ''' window's Core control), but not modal, so a test can press its buttons.
    ''' </summary>
    Public Function OpenWindow() As frmPhysInvMain
        Dim w As New frmPhysInvMain
        w.mCoreCtrl = Main.mCoreCtrl
        w.Show()
        Application.DoEvents()
        Return w
    End Function

    Public Shared Function Find(Of T As Control)(ByVal Parent As Control, ByVal Name As String) As T
        Return CType(Parent.Controls.Find(Name, True).First, T)
    End Function

    Public Shared Sub Click(ByVal Window As Form, ByVal Name As String)
        Find(Of Button)(Window, Name).PerformClick()
        Application.DoEvents()
    End Sub

End Class
