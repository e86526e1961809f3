Imports System.Net.Sockets

Namespace Communications

    ''' <summary>
    ''' A ByteStreamIO over a TCP client connection to a device's host name (or address) and
    ''' port, such as a reader behind a serial-to-Ethernet bridge.
    ''' </summary>
    Public Class EthernetConnection
        Inherits ByteStreamIO

        Private Const POLL_INTERVAL_US As Integer = 100000

        Private mClient As TcpClient
        Private mStream As NetworkStream
        Private ReadOnly mHost As String
        Private ReadOnly mPort As Integer

        Public Sub New(ByVal IPAddress As String, ByVal Port As Integer)
            mHost = IPAddress
            mPort = Port
        End Sub

        Public Overrides ReadOnly Property IsConnected As Boolean
            Get
                Dim Client As TcpClient = mClient
                Return Client IsNot Nothing AndAlso Client.Client IsNot Nothing AndAlso Client.Connected
            End Get
        End Property

        Protected Overrides Function Open() As Boolean
            mClient = New TcpClient With {.NoDelay = True}
            mClient.Connect(mHost, mPort)
            mStream = mClient.GetStream()
            Return mClient.Connected
        End Function

        Protected Overrides Sub Close()
            Dim Client As TcpClient = mClient
            If Client Is Nothing Then Return
            Try
                Client.Close()
            Catch ex As Exception
            End Try
        End Sub

        Protected Overrides Sub Write(ByVal Data() As Byte, ByVal Length As Integer)
            mStream.Write(Data, 0, Length)
        End Sub

        Protected Overrides Function Read(ByVal Buffer() As Byte) As Integer
            If Not mClient.Client.Poll(POLL_INTERVAL_US, SelectMode.SelectRead) Then Return 0
            ' Readable with no bytes means the other end has closed the connection.
            Dim Count As Integer = mStream.Read(Buffer, 0, Buffer.Length)
            Return If(Count = 0, -1, Count)
        End Function

    End Class

End Namespace
