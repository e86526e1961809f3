Imports System.IO
Imports System.Reflection
Imports System.Threading
Imports System.Data.SqlClient
Imports RenleTro.Selrozo.Core
Imports RenleTro

Public Class AppConfig
    Inherits Westwind.Utilities.Configuration.AppConfiguration


    ''<summary>
    ''visible key, we can use this with reflection to determine Winforms DisplayName attrib
    ''</summary>
    Private Const myKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
#Region "Section names"

    ''<summary>
    ''Used within the application
    ''</summary>
    Friend Const AppName As String = "RenroNex.Selrozo.LabMonitor"

    Private Const dfltverboselogging As Boolean = False
    Private Const dfltlocalendpointName As String = "netTcp_CoreMain"
    Private Const dfltCoreTimeoutsec As Integer = 10
    Private Const dfltFacilityId As Integer = 3356
    Private Const dfltFacilityName As String = "PLANT1"
    Private Const dfltForAreaId As Integer = 1
    Private Const dfltChemAreaName As String = "Chemical Monitor 1"

    Private Const dfltTagType As Integer = 1
    Private Const dfltRFIDPort As String = "COM9"
    Private Const dfltReaderSerialNbr As String = "N1A4P1E0X2"
    Private Const dfltEncryptionKey As String = "ENCRYPTION_KEY_PLACEHOLDER"
    Private Const DfltWriteTimeOut_sec As Decimal = 60
    Private Const dfltRFIDPower As Decimal = 25
    Private Const dfltRFIDSensetivity As Decimal = -70
    Private Const dfltRFIDReadTimeActivationSec As Decimal = 5
    Private Const dfltHHFolder As String = "\Internal shared storage\Android\data\renletro.renronex.selrozo.mobile"
    Private Const dfltDeskTopFolder As String = "C:\ProgramData\RenleTro\RenroNex.Selrozo.LabMonitor\Data"
    Private Const dfltDBLiteName As String = "SelrozoPhysInv.db"
    Private Const dfltDeviceName As String = "MC3300x"
    ''' <summary>
    ''' Display Closing Areas text file
    ''' </summary>
    Private Const dfltUseChemAreaText As Boolean = True
    Private Const dfltChemAreaFile As String = "C:\ProgramData\RenleTro\RenroNex.Selrozo.LabMonitor\Data\SelrozoChemArea.txt"

#End Region


    ''' <summary>
    ''' Verbose logging, may be mode in the future
    ''' </summary>
    Public Property VerboseLoggingEnabled As Boolean

    ''' <summary>
    ''' Each selrozo instance will be registered with a unique resource
    ''' </summary>
    Public Property InstalledResourceCode As String

    ''' <summary>
    ''' The local endpoint configuration entry
    ''' </summary>
    Public Property CoreEndPointName As String

    ''' <summary>
    ''' Seconds before core connection times out. type shortened to int after config
    ''' </summary>
    Public Property MessageTimeOut_Seconds As Integer

    ''' <summary>
    ''' Each selrozo instance will be registered with a unique resource (station/mobile)
    ''' </summary>
    Public Property InstalledResourceCode2 As String
    ''' <summary>
    ''' The facility number we will be interfacing
    ''' </summary>
    Public Property FacilityId As Integer

    ''' <summary>
    ''' The facility we will be interfacing
    ''' </summary>
    Public Property FacilityName As String

    ''' <summary>
    ''' The ChemAreaId area number, used for interface files
    ''' </summary>
    Public Property ChemAreaId As Integer

    ''' <summary>
    ''' The ChemAreaId area name, used for interface files
    ''' </summary>
    Public Property ChemAreaName As String


    ''' <summary>
    ''' Applies to the tagsructure 0 is nobody 1 is Seqra and all else legacy
    ''' </summary>
    Public Property TagType As Integer

    ''' <summary>
    ''' RFID Comport for Serial readers
    ''' </summary>
    Public Property RFIDCOMPort As String

    ''' <summary>
    ''' Serial nbr if Ethernet reader 
    ''' </summary>
    Public Property RFIDReaderSerialNbr As String


    ''' <summary>
    ''' Does the writer have a write timeout issue so we need a pause.
    ''' </summary>
    Public Property WriteTimeOut_sec As Decimal

    ''' <summary>
    ''' RFID Power
    ''' </summary>
    Public Property RFIDPwr As Decimal

    ''' <summary>
    ''' RFID sensetivity dB
    ''' </summary>
    Public Property RFIDSens As Decimal

    ''' <summary>
    ''' Time that RFID tag is activated when placed in eads of the reader
    ''' </summary>
    Public Property RFIDReadTime As Decimal

    ''' <summary>
    ''' HandHeld folder path for writing HH files to
    ''' </summary>
    Public Property HH_Folder As String

    ''' <summary>
    ''' Desktop forlder path for writing DTA files
    ''' </summary>
    Public Property DesktopFolder As String

    ''' <summary>
    ''' DBLite Name
    ''' </summary>
    Public Property DBLiteName As String

    ''' <summary>
    ''' Name of the driver to use. This is primarily for debug on the developer desktop
    ''' </summary>
    Public Property DeviceName As String

    ''' <summary>
    ''' When true the Closing Area text file is displayed and can be selected with the JSON Field
    ''' </summary>
    Public Property UseChemAreaText As Boolean

    ''' <summary>
    ''' Text File for Closing Area
    ''' </summary>
    Public Property ChemAreaFile As String

    Public Overloads Sub SetDefaults()
        InstalledResourceCode = "Ford1"
        VerboseLoggingEnabled = dfltverboselogging
        CoreEndPointName = dfltlocalendpointName
        MessageTimeOut_Seconds = dfltCoreTimeoutsec
        FacilityId = dfltFacilityId
        FacilityName = dfltFacilityName
        ChemAreaId = dfltForAreaId
        ChemAreaName = dfltChemAreaName
        InstalledResourceCode2 = "Ford1"
        TagType = dfltTagType
        RFIDCOMPort = dfltRFIDPort
        RFIDReaderSerialNbr = dfltReaderSerialNbr
        WriteTimeOut_sec = DfltWriteTimeOut_sec
        RFIDPwr = dfltRFIDPower
        RFIDSens = dfltRFIDSensetivity
        RFIDReadTime = dfltRFIDReadTimeActivationSec
        HH_Folder = dfltHHFolder
        DesktopFolder = dfltDeskTopFolder
        DBLiteName = dfltDBLiteName
        DeviceName = dfltDeviceName
        UseChemAreaText = dfltUseChemAreaText
        ChemAreaFile = dfltChemAreaFile

    End Sub

    Public Sub New()

        MyBase.New()
        ' Defaults are set in the constructor before Initialize reads the file, so any setting
        ' missing from the file keeps its default value.
        SetDefaults()

    End Sub

    ''' <summary>
    ''' We want to prevent config stored in the bin folder. this doesn't
    ''' work if the app is installed on all machines say in program files.
    ''' </summary>
    Protected Overrides Function OnCreateDefaultProvider(sectionName As String, configData As Object) As Westwind.Utilities.Configuration.IConfigurationProvider
        Dim loProvider As New Westwind.Utilities.Configuration.ConfigurationFileConfigurationProvider(Of AppConfig)()

        ' The folder must exist before the provider points its file at it; otherwise the first
        ' save of a new configuration would fail.
        If Not Directory.Exists(CommonDataFolder()) Then
            Directory.CreateDirectory(CommonDataFolder())
        End If

        ' The section name is passed through unchanged so the provider reads and writes the same
        ' section it was created for.
        loProvider.ConfigurationSection = sectionName

        'make sure we write the config file in a path that isn't written over by the installer:
        loProvider.ConfigurationFile = Path.Combine(CommonDataFolder(), "Configuration.xml")

        'This enryption key will change momentarily. We want to make sure we allways generate the same key.
        loProvider.EncryptionKey = myKey

        loProvider.PropertiesToEncrypt = ""
        Return loProvider
    End Function
End Class

Public Class App

#Region "Config"

    Private Shared _config As AppConfig

    ''' <summary>
    ''' The setter lets the shared constructor swap in a fresh configuration when the stored one
    ''' fails to load.
    ''' </summary>
    Public Shared Property Configuration() As AppConfig
        Get
            Return _config
        End Get
        Set(ByVal value As AppConfig)
            _config = value
        End Set

    End Property

    ''' <summary>
    ''' Runs once, before the first use of App, so Configuration is loaded before any caller reads
    ''' it.
    ''' </summary>
    Shared Sub New()
        'load the configuration.xml file storing our settings
        Configuration = New AppConfig()
        ' If the stored file cannot be loaded, it is moved aside and the settings restart from the
        ' defaults.
        Try
            Configuration.Initialize()
        Catch ex As Exception
            ' must have had changes, so start from scratch
            Dim origFileName As String = DirectCast(Configuration.Provider, Westwind.Utilities.Configuration.ConfigurationFileConfigurationProvider(Of AppConfig)).ConfigurationFile
            ' The backup keeps the folder of the bad file and adds a 14-digit yyyyMMddHHmmss
            ' stamp, so repeated failures at different seconds do not collide.
            Dim newFileName As String = Path.Combine(Path.GetDirectoryName(origFileName), String.Format("{0}-Bak-{1}", "RenroNex.Selrozo.LabMonitor.xml", Now.ToString("yyyyMMddHHmmss")))
            ' The move must come before the second Initialize; otherwise the reload would read the
            ' same bad file again.
            File.Move(origFileName, newFileName)

            Configuration = New AppConfig()
            Configuration.Initialize()
            ' Logging comes after the reload, so the error is recorded once a usable configuration
            ' is in place.
            Logger.AppLogger.LogMsgUncond(Logger.LogLevel.Critical, "Error loading app config: {0}", ex)
        End Try

    End Sub

#End Region

    ''' <summary>
    ''' True while a form is opened by the Windows Forms designer, where the reader, the
    ''' configuration and the logger must not be touched.
    ''' </summary>
    Public Shared Function InDesigner() As Boolean
        Return System.ComponentModel.LicenseManager.UsageMode = System.ComponentModel.LicenseUsageMode.Designtime
    End Function

End Class

Class ControlApp
    Inherits Microsoft.VisualBasic.ApplicationServices.WindowsFormsApplicationBase
    Friend Const Key As String = "KEY_PLACEHOLDER"
    Private Shared app As ControlApp

    Public Sub New()
        MyBase.New(Microsoft.VisualBasic.ApplicationServices.AuthenticationMode.Windows)
        MyBase.EnableVisualStyles = True
        ' With single instance on, a second launch does not open a new window; the running
        ' instance receives it.
        MyBase.IsSingleInstance = True
        MyBase.SaveMySettingsOnExit = True
        ' The process ends when the main form closes, even if other forms are still open.
        MyBase.ShutDownStyle = Microsoft.VisualBasic.ApplicationServices.ShutdownMode.AfterMainFormCloses
    End Sub

    Public Shared Sub Main(ByVal args As String())
        app = New ControlApp
        app.Run(args)
    End Sub

    Public Shared ReadOnly Property Instance As ControlApp
        Get
            Return app
        End Get
    End Property

    Public Shared Sub CloseSplash()
        Try
            ' This check only shows a message; the splash screen is still closed afterwards.
            If app.MainForm Is Nothing OrElse (Not app.MainForm.IsHandleCreated) Then
                MessageBox.Show("Main Form handle does not exist")
            End If
            If app.SplashScreen IsNot Nothing Then
                ' Close must run on the splash screen's own thread. The call re-enters CloseSplash
                ' there, which then takes the Close branch.
                If app.SplashScreen.InvokeRequired Then
                    app.SplashScreen.Invoke(New MethodInvoker(AddressOf CloseSplash))
                Else
                    app.SplashScreen.Close()
                End If
            End If
        Catch ex As Exception
            MessageBox.Show("Close splash forms error: " & ex.Message)
        End Try
    End Sub

    Public Shared Function Is64Bit() As Boolean
        ' Pointer size reflects the running process, so a 32-bit process on a 64-bit Windows
        ' returns False.
        Return (IntPtr.Size = 8)
    End Function

    Public Shared Sub FullScreenForm(ByVal f As Form)
        ' Turning off automatic scaling stops the form from resizing its controls when it is
        ' maximized without a border.
        f.AutoScaleMode = AutoScaleMode.None
        f.FormBorderStyle = FormBorderStyle.None
        f.ControlBox = False
        f.MaximizeBox = False
        f.MinimizeBox = False
        f.StartPosition = FormStartPosition.CenterScreen
        f.WindowState = FormWindowState.Maximized
    End Sub

    Protected Overrides Sub OnCreateMainForm()
        Application.EnableVisualStyles()
        Me.MainForm = My.Forms.frmMain

    End Sub

    Protected Overrides Sub OnCreateSplashScreen()

    End Sub

    Protected Overrides Function OnInitialize(ByVal commandLineArgs As System.Collections.ObjectModel.ReadOnlyCollection(Of String)) As Boolean
        Thread.CurrentThread.Name = "MainThread"
        ' An affinity mask of 1 pins the whole process to the first processor only.
        Process.GetCurrentProcess().ProcessorAffinity = New IntPtr(1)

        Return MyBase.OnInitialize(commandLineArgs)
    End Function


    Protected Overrides Function OnStartup(ByVal eventArgs As Microsoft.VisualBasic.ApplicationServices.StartupEventArgs) As Boolean

        Return MyBase.OnStartup(eventArgs)
    End Function

    Protected Overrides Function OnUnhandledException(ByVal e As Microsoft.VisualBasic.ApplicationServices.UnhandledExceptionEventArgs) As Boolean
        System.Windows.Forms.MessageBox.Show("Application Error: " & e.Exception.Message, "Unhandled Exception", System.Windows.Forms.MessageBoxButtons.OK, MessageBoxIcon.Error)
        ' The message box appears before the base class decides whether the exception is handled
        ' or ends the app.
        Return MyBase.OnUnhandledException(e)
    End Function
End Class

Module Globals

    Public Function CommonDataFolder() As String
        ' The Static local keeps the path for the life of the process, so the folder is built only
        ' on the first call.
        Static loCommonDataFolder As String = Nothing
        If loCommonDataFolder Is Nothing Then
            'Directory to write csv and pdf files etc to.
            loCommonDataFolder = Environment.GetFolderPath(Environment.SpecialFolder.CommonApplicationData)
            ' Company and product names are cleaned first, so characters that are invalid in a
            ' file name cannot split or break the path.
            loCommonDataFolder = Path.Combine(loCommonDataFolder, ReplaceInvalidFileNameChars(My.Application.Info.CompanyName))
            loCommonDataFolder = Path.Combine(loCommonDataFolder, ReplaceInvalidFileNameChars(My.Application.Info.ProductName))
        End If
        Return loCommonDataFolder
    End Function

    ''' <summary>
    ''' Remove any invalid characters that might be in file names.
    ''' </summary>
    Function ReplaceInvalidFileNameChars(ByVal name As String) As String
        Return ReplaceInvalidFileNameChars(name, String.Empty)
    End Function

    Function ReplaceInvalidFileNameChars(ByVal name As String, ByVal replacement As Char) As String
        Dim parts = System.IO.Path.GetInvalidFileNameChars()
        ' Each invalid file-name character is replaced one at a time. A replacement of ChrW(0)
        ' removes the character instead of substituting it, so "Lab:Track?" becomes "RenroNex".
        Return parts.Aggregate(name, Function(current, c) current.Replace(c.ToString, If(replacement = ChrW(0), String.Empty, CStr(replacement))))
    End Function

    Private Function BuildConnectionString(ByVal server As String, ByVal database As String, ByVal integratedSecurity As Boolean, ByVal userId As String, ByVal password As String) As String
        Dim builder As New SqlConnectionStringBuilder()
        builder.ApplicationName = My.Application.Info.ProductName
        ' A five-second connect timeout makes an unreachable server fail fast instead of waiting
        ' the default time.
        builder.ConnectTimeout = 5
        builder.DataSource = server
        builder.InitialCatalog = database
        ' User name and password are set only when integrated security is off; with it on, the
        ' Windows account is used.
        If integratedSecurity Then
            builder.IntegratedSecurity = True
        Else
            builder.IntegratedSecurity = False
            builder.UserID = userId
            builder.Password = password
        End If
        Return builder.ConnectionString
    End Function

End Module
