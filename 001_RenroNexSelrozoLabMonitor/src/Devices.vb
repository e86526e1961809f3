' Finds a handheld by comparing each MediaDevice's Description with a configured device name, then
' copies one database file between a desktop folder and a handheld folder, or deletes it from
' either side. The constructor reads the folder names, file name and device name from
' App.Configuration once, and every method uses those copies. The found device is kept in mDevice
' and shared by all methods. Handheld methods reuse that cached device or call GetDevice, then
' connect if needed. The two transfer methods disconnect when done, while the check and delete
' methods leave the connection open; each method reports a Boolean result plus a ByRef message.
Option Explicit On
Option Strict On
Option Infer ON

Imports MediaDevices
Imports RenroNex

Public Class Devices
    ''' <summary>
    ''' The cached handheld, assigned only by GetDevice; every other method reads it or clears the
    ''' connection, so it persists between calls.
    ''' </summary>
    Private mDevice As MediaDevice = Nothing
    Private mDevices As IEnumerable(Of MediaDevice)

    Private mHandheldFolder As String = String.Empty
    Private mDesktopFolder As String = String.Empty
    Private mDBFileName As String = String.Empty
    Private mDeviceName As String = String.Empty

    Public Sub New()
        ' Settings are copied once here, so changes to App.Configuration after construction are
        ' not seen by this instance.
        mHandheldFolder = App.Configuration.HH_Folder
        mDesktopFolder = App.Configuration.DesktopFolder
        mDBFileName = App.Configuration.DBLiteName
        mDeviceName = App.Configuration.DeviceName
    End Sub

    ''' <summary>
    ''' Takes the first device whose Description equals mDeviceName. If no device matches, it
    ''' returns False and leaves Msg as it was, so callers write their own failure text.
    ''' </summary>
    Public Function GetDevice(ByRef Msg As String) As Boolean
        GetDevice = False
        Try
            ' Cleared first so a failed search never leaves a device from an earlier call cached.
            mDevice = Nothing
            mDevices = MediaDevice.GetDevices()
            For Each dx In mDevices
                If dx.Description = mDeviceName Then
                    mDevice = dx
                    GetDevice = True
                    Msg = "Device Found"
                    Exit For
                End If
            Next
        Catch ex As Exception
            mDevice = Nothing
            Msg = "Failed to get any devices"
            GetDevice = False
        End Try
    End Function

    ''' <summary>
    ''' Disconnects only if connected, then disposes; nothing happens when no device was ever found.
    ''' </summary>
    Public Sub Close()
        If mDevice IsNot Nothing Then
            If mDevice.IsConnected Then
                mDevice.Disconnect()
            End If
            mDevice.Dispose()
        End If
    End Sub

    ''' <summary>
    ''' Trusts the cached device without checking that it is still attached. Only a search that
    ''' fails sets the message "Device Not Found", which replaces any text GetDevice wrote,
    ''' including its exception text.
    ''' </summary>
    Public Function DeviceDocked(ByRef msg As String) As Boolean
        Dim found As Boolean = False
        If mDevice IsNot Nothing Then
            found = True
            msg = "Device Found"
        Else
            If GetDevice(msg) = False Then
                msg = "Device Not Found"
            Else
                If mDevice IsNot Nothing Then
                    found = True
                    msg = "Device Found"
                End If
            End If
        End If

        Return found
    End Function

    ''' <summary>
    ''' Connect is called even if a connection already exists. When no device is found, the result
    ''' is False and Msg holds DeviceDocked's text.
    ''' </summary>
    Public Function DeviceFolderExists(ByRef Msg As String) As Boolean
        DeviceFolderExists = False
        If DeviceDocked(Msg) Then
            mDevice.Connect()
            If mDevice.IsConnected Then
                If mDevice.DirectoryExists(mHandheldFolder) Then
                    DeviceFolderExists = True
                    Msg = "Device Directory Exists"
                Else
                    Msg = "Device Directory Does Not Exists"
                End If
            Else
                DeviceFolderExists = False
                Msg = "Can not connect to device"
            End If
        End If

    End Function

    Public Function DeviceFileExists(ByRef msg As String) As Boolean
        DeviceFileExists = False
        If DeviceDocked(msg) Then
            ' Both sides join the same two settings, so the handheld copy always has the same file
            ' name as the desktop copy.
            Dim hxFileName As String = IO.Path.Combine(mHandheldFolder, mDBFileName)
            If Not mDevice.IsConnected Then
                mDevice.Connect()
            End If
            If mDevice.FileExists(hxFileName) Then
                DeviceFileExists = True
                msg = "Device PI File Exists"
            Else
                msg = "Device PI File Does Not Exist"
            End If
        End If
    End Function
    ''' <summary>
    ''' The return variable acts as a gate through three stages: find the device, connect, then
    ''' delete. A missing file still counts as success, and only a failed search, a failed connect
    ''' or an exception returns False.
    ''' </summary>
    Public Function DeleteFile_HH(ByRef Msg As String) As Boolean
        DeleteFile_HH = False
        Dim hxFileName As String = IO.Path.Combine(mHandheldFolder, mDBFileName)
        Try
            If mDevice Is Nothing Then
                DeleteFile_HH = GetDevice(Msg)
            Else
                DeleteFile_HH = True
            End If
            If DeleteFile_HH Then
                If Not mDevice.IsConnected Then
                    Call mDevice.Connect()
                    If mDevice.IsConnected Then
                        DeleteFile_HH = True
                    Else
                        DeleteFile_HH = False
                        Msg = "failed to connect to device"
                    End If
                Else
                    DeleteFile_HH = True
                End If
            Else
                Msg = "Lab Monitor File Not Found"
            End If

            ' FileExists is only called once the device is found and connected, so the delete step
            ' is skipped after any earlier failure.
            Dim fileFound As Boolean = False
            If DeleteFile_HH Then
                fileFound = mDevice.FileExists(hxFileName)
            End If

            If fileFound Then
                mDevice.DeleteFile(hxFileName)
                DeleteFile_HH = True
                Msg = "Lab Monitor File Deleted From Handheld"
            ElseIf DeleteFile_HH Then
                DeleteFile_HH = True
                Msg = "File Does Not Exist, Nothing To do"
            End If
        Catch ex As Exception
            DeleteFile_HH = False
            Msg = "Error deleting Lab Monitor File  File "
        End Try

    End Function

    ''' <summary>
    ''' Returns True when the file was deleted and also when it was never there. Only an exception
    ''' from Exists or Delete gives False.
    ''' </summary>
    Public Function DeleteFile_PC(ByRef Msg As String) As Boolean
        DeleteFile_PC = False
        Try
            Dim PIfileName As String = IO.Path.Combine(mDesktopFolder, mDBFileName)
            DeleteFile_PC = IO.File.Exists(PIfileName)
            If DeleteFile_PC Then
                IO.File.Delete(PIfileName)
                DeleteFile_PC = True
                Msg = "PI File Deleted From Computer"
            Else
                DeleteFile_PC = True
                Msg = "PI File Does Not Exist On Computer"
            End If
        Catch ex As Exception
            DeleteFile_PC = False
            Msg = "An Exception Occured While Deleteing The PI File From Computer"
        End Try
    End Function

    ''' <summary>
    ''' Uploads the desktop copy over the handheld path using the same find, then connect gate as
    ''' DeleteFile_HH.
    ''' </summary>
    Public Function WritePIFileToHandheld(ByRef Msg As String) As Boolean
        WritePIFileToHandheld = False
        Dim hxFileName As String = IO.Path.Combine(mHandheldFolder, mDBFileName)
        Dim LocalFile As String = IO.Path.Combine(mDesktopFolder, mDBFileName)
        Try
            If mDevice Is Nothing Then
                WritePIFileToHandheld = GetDevice(Msg)
            Else
                WritePIFileToHandheld = True
            End If
            If WritePIFileToHandheld Then
                If Not mDevice.IsConnected Then
                    Call mDevice.Connect()
                    If mDevice.IsConnected Then
                        WritePIFileToHandheld = True
                    Else
                        WritePIFileToHandheld = False
                        Msg = "failed to connect to device"
                    End If
                Else
                    WritePIFileToHandheld = True
                End If
            Else
                Msg = "No Handheld Folder found"
            End If

            If WritePIFileToHandheld Then
                ' Any upload error goes to the Catch below, so reaching the next line means the
                ' call returned normally.
                Call mDevice.UploadFile(LocalFile, hxFileName)
                WritePIFileToHandheld = True
                Msg = "LabMonitor file sent OK"
            End If
        Catch ex As Exception
            WritePIFileToHandheld = False
            Msg = "error getting LabMonitor file"
        End Try
        ' Placed after the Try so it runs on success and on failure. The Nothing check covers the
        ' case where no device was found.
        If mDevice IsNot Nothing AndAlso mDevice.IsConnected Then
            mDevice.Disconnect()
        End If

        ' Replaces every earlier message, so callers only ever see one of two texts; details such
        ' as a failed connect are lost.
        If WritePIFileToHandheld Then
            Msg = "PI File Written OK"
        Else
            Msg = "error getting LabMonitor file"
        End If
    End Function

    ''' <summary>
    ''' Mirror of WritePIFileToHandheld: it downloads the handheld file to the desktop path, then
    ''' disconnects whatever the outcome.
    ''' </summary>
    Public Function GetPIFileFromHandheld(ByRef Msg As String) As Boolean
        GetPIFileFromHandheld = False
        Dim hxFileName As String = IO.Path.Combine(mHandheldFolder, mDBFileName)
        Dim LocalFile As String = IO.Path.Combine(mDesktopFolder, mDBFileName)
        Try
            If mDevice Is Nothing Then
                GetPIFileFromHandheld = GetDevice(Msg)
            Else
                GetPIFileFromHandheld = True
            End If
            If GetPIFileFromHandheld Then
                If Not mDevice.IsConnected Then
                    Call mDevice.Connect()
                    If mDevice.IsConnected Then
                        GetPIFileFromHandheld = True
                    Else
                        GetPIFileFromHandheld = False
                        Msg = "failed to connect to device"
                    End If
                Else
                    GetPIFileFromHandheld = True
                End If
            Else
                Msg = "No Handheld Folder found"
            End If

            If GetPIFileFromHandheld Then
                Call mDevice.DownloadFile(hxFileName, LocalFile)
                GetPIFileFromHandheld = True
                Msg = "PI file found from handheld OK"
            End If
        Catch ex As Exception
            GetPIFileFromHandheld = False
            Msg = "error getting PI file from handheld"
        End Try

        If mDevice IsNot Nothing AndAlso mDevice.IsConnected Then
            mDevice.Disconnect()
        End If

        ' As in the upload method, the final message depends only on the Boolean result, so the
        ' specific messages set above never reach the caller.
        If GetPIFileFromHandheld Then
            Msg = "PI file found from handheld OK"
        Else
            Msg = "Error Retrieving PI File To Handheld"
        End If

    End Function

End Class
