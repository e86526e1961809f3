Imports System.Threading
Imports RenleTro.Communications

Namespace FTDI

    ''' <summary>
    ''' A ByteStreamIO to an FTDI USB serial device chosen by its serial number, through the
    ''' D2XX driver. Without the driver or the device, Connect reports failure.
    ''' </summary>
    Public Class FTDIUSBConnection
        Inherits ByteStreamIO

        Private Const READ_TIMEOUT_MS As UInt32 = 100
        ''' <summary>
        ''' Given to the driver in Open together with the read timeout.
        ''' </summary>
        Private Const WRITE_TIMEOUT_MS As UInt32 = 1000
        ''' <summary>
        ''' Sleep when the driver queue is empty, so the receive thread polls about every 10 ms
        ''' instead of spinning and still returns 0 often enough to see the stop flag.
        ''' </summary>
        Private Const POLL_INTERVAL_MS As Integer = 10

        ''' <summary>
        ''' Zero means closed; IsConnected reads only this field.
        ''' </summary>
        Private mHandle As IntPtr = IntPtr.Zero
        Private ReadOnly mSerialNumber As String
        Private ReadOnly mDataBits As FTDI.Data_Bits
        Private ReadOnly mParity As FTDI.Parity
        Private ReadOnly mStopBits As FTDI.Stop_Bits
        ''' <summary>
        ''' The last status other than FT_OK seen by Check, used in the Write error message; success
        ''' never resets it.
        ''' </summary>
        Private mLastStatus As FTDI.StatusCode

        Public Sub New(ByVal SerialNumber As String, ByVal BaudRate As Integer, ByVal DataBits As FTDI.Data_Bits, ByVal Parity As FTDI.Parity, ByVal StopBits As FTDI.Stop_Bits)
            mSerialNumber = SerialNumber
            mBaudRate = BaudRate
            mDataBits = DataBits
            mParity = Parity
            mStopBits = StopBits
        End Sub

        Public Overrides ReadOnly Property IsConnected As Boolean
            Get
                Return mHandle <> IntPtr.Zero
            End Get
        End Property

        Public Overrides Sub SetBaudRate(ByVal BaudRate As Integer)
            MyBase.SetBaudRate(BaudRate)
            If IsConnected Then Check(FTDI.FT_SetBaudRate(mHandle, CUInt(BaudRate)))
        End Sub

        Protected Overrides Function Open() As Boolean
            Try
                Dim Handle As IntPtr = IntPtr.Zero
                If Not Check(FTDI.FT_OpenEx(mSerialNumber, FTDI.FT_OPEN_BY_SERIAL_NUMBER, Handle)) Then Return False
                ' Stored before the settings calls, so if any of them fails Open returns False and
                ' the Close that Connect then calls releases this handle.
                mHandle = Handle
                ' AndAlso stops at the first failing setting, whose status stays in mLastStatus.
                Return Check(FTDI.FT_SetBaudRate(mHandle, CUInt(mBaudRate))) AndAlso
                    Check(FTDI.FT_SetDataCharacteristics(mHandle, CByte(mDataBits), CByte(mStopBits), CByte(mParity))) AndAlso
                    Check(FTDI.FT_SetFlowControl(mHandle, FTDI.FT_FLOW_NONE, 0, 0)) AndAlso
                    Check(FTDI.FT_SetTimeouts(mHandle, READ_TIMEOUT_MS, WRITE_TIMEOUT_MS))
            Catch ex As Exception When TypeOf ex Is DllNotFoundException OrElse TypeOf ex Is EntryPointNotFoundException OrElse TypeOf ex Is BadImageFormatException
                ' Without the driver no call returns a status, so this one stands for the failure.
                mLastStatus = FTDI.StatusCode.FT_DEVICE_NOT_FOUND
                Return False
            End Try
        End Function

        Protected Overrides Sub Close()
            ' Exchange hands the handle to one caller only, so when Disconnect and the receive
            ' loop close at the same time FT_Close runs once.
            Dim Handle As IntPtr = Interlocked.Exchange(mHandle, IntPtr.Zero)
            If Handle <> IntPtr.Zero Then FTDI.FT_Close(Handle)
        End Sub

        Protected Overrides Sub Write(ByVal Data() As Byte, ByVal Length As Integer)
            Dim Written As UInt32 = 0
            ' FT_Write is given the whole array, so a Length shorter than Data is passed through
            ' GetSubset(Data, 0, Length); otherwise Data goes as is.
            Dim Buffer() As Byte = If(Length = Data.Length, Data, Utility.ArrayEx.GetSubset(Data, 0, Length))
            ' A failed call or a short write throws; Send catches it, logs it and returns False.
            If Not Check(FTDI.FT_Write(mHandle, Buffer, CUInt(Length), Written)) OrElse Written <> Length Then
                Throw New IO.IOException(String.Format("FTDI write failed: {0}", mLastStatus))
            End If
        End Sub

        Protected Overrides Function Read(ByVal Buffer() As Byte) As Integer
            ' A local copy keeps one handle value for the whole call even if Close zeroes mHandle
            ' meanwhile; a zero handle returns -1 so RxLoop stops.
            Dim Handle As IntPtr = mHandle
            If Handle = IntPtr.Zero Then Return -1
            Dim Queued As UInt32 = 0
            If Not Check(FTDI.FT_GetQueueStatus(Handle, Queued)) Then Return -1
            If Queued = 0 Then
                Thread.Sleep(POLL_INTERVAL_MS)
                Return 0
            End If
            Dim Count As UInt32 = 0
            ' Reads no more than both the queue and the buffer hold: 6000 queued into a 4096-byte
            ' buffer reads 4096, leaving 1904 for the next call.
            If Not Check(FTDI.FT_Read(Handle, Buffer, Math.Min(Queued, CUInt(Buffer.Length)), Count)) Then Return -1
            Return CInt(Count)
        End Function

        ''' <summary>
        ''' Turns a status into True only for FT_OK and records any other status for error messages.
        ''' </summary>
        Private Function Check(ByVal Status As FTDI.StatusCode) As Boolean
            If Status <> FTDI.StatusCode.FT_OK Then mLastStatus = Status
            Return Status = FTDI.StatusCode.FT_OK
        End Function

    End Class

End Namespace
