Imports System.Text

Namespace FTDI

    ''' <summary>
    ''' FTDI's D2XX driver (ftd2xx.dll on Windows, libftd2xx.so elsewhere), called directly
    ''' through its C API, with the types its callers use. Where the driver is not installed
    ''' the calls raise DllNotFoundException, which FTDIUSBPort and FTDIUSBConnection report as
    ''' "no device".
    ''' </summary>
    Public Class FTDI

        Friend Const FT_OPEN_BY_SERIAL_NUMBER As UInt32 = 1
        Friend Const FT_FLOW_NONE As UInt16 = 0

        ''' <summary>FT_STATUS, the result of every D2XX call.</summary>
        Public Enum StatusCode As UInt32
            FT_OK = 0
            FT_DEVICE_NOT_FOUND = 2
        End Enum

        Public Enum Data_Bits As Byte
            Eight = 8
        End Enum

        Public Enum Parity As Byte
            None = 0
        End Enum

        Public Enum Stop_Bits As Byte
            One = 0
        End Enum

        ''' <summary>One entry of the driver's device list.</summary>
        Public Class DeviceInfo
            Public Flags As UInt32
            Public Type As UInt32
            ''' <summary>Vendor id in the high word, product id in the low word.</summary>
            Public ID As UInt32
            Public LocId As UInt32
            Public SerialNumber As String
            Public Description As String
        End Class

#Region "D2XX API"
        Friend Declare Function FT_CreateDeviceInfoList Lib "ftd2xx" (ByRef NumDevs As UInt32) As StatusCode
        Friend Declare Function FT_GetDeviceInfoDetail Lib "ftd2xx" (ByVal Index As UInt32, ByRef Flags As UInt32, ByRef Type As UInt32, ByRef ID As UInt32, ByRef LocId As UInt32, ByVal SerialNumber() As Byte, ByVal Description() As Byte, ByRef Handle As IntPtr) As StatusCode
        Friend Declare Function FT_OpenEx Lib "ftd2xx" (ByVal Arg As String, ByVal Flags As UInt32, ByRef Handle As IntPtr) As StatusCode
        Friend Declare Function FT_Close Lib "ftd2xx" (ByVal Handle As IntPtr) As StatusCode
        Friend Declare Function FT_SetBaudRate Lib "ftd2xx" (ByVal Handle As IntPtr, ByVal BaudRate As UInt32) As StatusCode
        Friend Declare Function FT_SetDataCharacteristics Lib "ftd2xx" (ByVal Handle As IntPtr, ByVal WordLength As Byte, ByVal StopBits As Byte, ByVal Parity As Byte) As StatusCode
        Friend Declare Function FT_SetFlowControl Lib "ftd2xx" (ByVal Handle As IntPtr, ByVal FlowControl As UInt16, ByVal XOn As Byte, ByVal XOff As Byte) As StatusCode
        Friend Declare Function FT_SetTimeouts Lib "ftd2xx" (ByVal Handle As IntPtr, ByVal ReadTimeout As UInt32, ByVal WriteTimeout As UInt32) As StatusCode
        Friend Declare Function FT_GetQueueStatus Lib "ftd2xx" (ByVal Handle As IntPtr, ByRef RxBytes As UInt32) As StatusCode
        Friend Declare Function FT_Read Lib "ftd2xx" (ByVal Handle As IntPtr, ByVal Buffer() As Byte, ByVal BytesToRead As UInt32, ByRef BytesReturned As UInt32) As StatusCode
        Friend Declare Function FT_Write Lib "ftd2xx" (ByVal Handle As IntPtr, ByVal Buffer() As Byte, ByVal BytesToWrite As UInt32, ByRef BytesWritten As UInt32) As StatusCode
#End Region

        ''' <summary>A zero-terminated ASCII field of the driver as a string.</summary>
        Friend Shared Function CString(ByVal Bytes() As Byte) As String
            Dim Length As Integer = Array.IndexOf(Bytes, CByte(0))
            Return Encoding.ASCII.GetString(Bytes, 0, If(Length < 0, Bytes.Length, Length))
        End Function

    End Class

    ''' <summary>
    ''' The FTDI USB devices attached to this machine.
    ''' </summary>
    Public Class FTDIUSBPort

        ''' <summary>
        ''' Lists the attached devices; False with Status set when the driver fails. With no
        ''' driver installed the list is empty, Status is FT_DEVICE_NOT_FOUND and the result False.
        ''' </summary>
        Public Shared Function GetDeviceList(ByRef Devices As List(Of FTDI.DeviceInfo), ByRef Status As FTDI.StatusCode) As Boolean
            Devices = New List(Of FTDI.DeviceInfo)
            Try
                Dim Count As UInt32 = 0
                Status = FTDI.FT_CreateDeviceInfoList(Count)
                If Status <> FTDI.StatusCode.FT_OK Then Return False
                For i As Integer = 0 To CInt(Count) - 1
                    Dim Info As New FTDI.DeviceInfo
                    Dim Serial(15) As Byte
                    Dim Description(63) As Byte
                    Dim Handle As IntPtr = IntPtr.Zero
                    Status = FTDI.FT_GetDeviceInfoDetail(CUInt(i), Info.Flags, Info.Type, Info.ID, Info.LocId, Serial, Description, Handle)
                    If Status <> FTDI.StatusCode.FT_OK Then Return False
                    Info.SerialNumber = FTDI.CString(Serial)
                    Info.Description = FTDI.CString(Description)
                    Devices.Add(Info)
                Next
                Return True
            Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException OrElse TypeOf ex Is BadImageFormatException
                Status = FTDI.StatusCode.FT_DEVICE_NOT_FOUND
                Return False
            End Try
        End Function

    End Class

End Namespace
