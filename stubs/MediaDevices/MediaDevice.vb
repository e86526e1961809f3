' Stand-in for the MediaDevices package's MediaDevice: each docked handheld is a subfolder of one root folder.
Option Explicit On

Namespace MediaDevices

    ''' <summary>
    ''' A handheld docked to this computer. The root folder is MEDIADEVICES_ROOT (default
    ''' "MediaDevices" under the temp folder); every subfolder of it is one docked device, named by
    ''' its description, and holds that device's storage. No subfolder means no device is docked.
    ''' </summary>
    Public NotInheritable Class MediaDevice
        Implements IDisposable

#Region " Fields "

        Private ReadOnly mFolder As String
        Private mConnected As Boolean

#End Region

#Region " Construction "

        Private Sub New(ByVal folder As String)
            mFolder = folder
        End Sub

        ''' <summary>
        ''' The folder that holds one subfolder per docked device.
        ''' </summary>
        Public Shared ReadOnly Property RootFolder As String
            Get
                Dim root As String = Environment.GetEnvironmentVariable("MEDIADEVICES_ROOT")
                If String.IsNullOrEmpty(root) Then root = Path.Combine(Path.GetTempPath(), "MediaDevices")
                Return root
            End Get
        End Property

        ''' <summary>
        ''' One device per subfolder of the root folder, in name order; none when the root is missing.
        ''' </summary>
        Public Shared Function GetDevices() As IEnumerable(Of MediaDevice)
            Dim root As String = RootFolder
            If Not Directory.Exists(root) Then Return New List(Of MediaDevice)
            Return Directory.GetDirectories(root).OrderBy(Function(d) d, StringComparer.Ordinal).Select(Function(d) New MediaDevice(d)).ToList()
        End Function

#End Region

#Region " Properties "

        Public ReadOnly Property Description As String
            Get
                Return Path.GetFileName(mFolder)
            End Get
        End Property

        Public ReadOnly Property IsConnected As Boolean
            Get
                Return mConnected
            End Get
        End Property

#End Region

#Region " Connection "

        ''' <summary>
        ''' Connects while the device is docked (its folder exists); otherwise stays disconnected.
        ''' </summary>
        Public Sub Connect()
            mConnected = Directory.Exists(mFolder)
        End Sub

        Public Sub Disconnect()
            mConnected = False
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            mConnected = False
        End Sub

#End Region

#Region " Storage "

        Public Function DirectoryExists(ByVal path As String) As Boolean
            Return Directory.Exists(MapPath(path))
        End Function

        Public Function FileExists(ByVal path As String) As Boolean
            Return File.Exists(MapPath(path))
        End Function

        ''' <summary>
        ''' Copies a computer file to the device, replacing the device's copy. The device folder must exist.
        ''' </summary>
        Public Sub UploadFile(ByVal source As String, ByVal target As String)
            File.Copy(source, MapPath(target), True)
        End Sub

        ''' <summary>
        ''' Copies a device file to the computer, replacing the computer's copy.
        ''' </summary>
        Public Sub DownloadFile(ByVal source As String, ByVal target As String)
            Dim devicePath As String = MapPath(source)
            If Not File.Exists(devicePath) Then Throw New FileNotFoundException("File not found on device", source)
            File.Copy(devicePath, target, True)
        End Sub

        Public Sub DeleteFile(ByVal path As String)
            Dim devicePath As String = MapPath(path)
            If Not File.Exists(devicePath) Then Throw New FileNotFoundException("File not found on device", path)
            File.Delete(devicePath)
        End Sub

        ''' <summary>
        ''' Maps a device path (backslash or slash separated, as the caller builds it) below the
        ''' device's folder. Every storage call needs a connection, as on a real device.
        ''' </summary>
        Private Function MapPath(ByVal devicePath As String) As String
            If Not mConnected Then Throw New InvalidOperationException("Device " & Description & " is not connected")
            Dim parts As String() = If(devicePath, String.Empty).Split(New Char() {"\"c, "/"c}, StringSplitOptions.RemoveEmptyEntries)
            Return Path.Combine({mFolder}.Concat(parts).ToArray())
        End Function

#End Region

    End Class

End Namespace
