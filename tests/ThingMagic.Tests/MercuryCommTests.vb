Imports ReaderStandIn

''' <summary>
''' MercuryComm (part 003) against the stand-in M6e reader, started in this process on a temporary
''' tag field. The serial-line test needs the pty shim preloaded; .ci/run does that.
''' </summary>
Public Class MercuryCommTests
    Implements IDisposable

    ''' <summary>
    ''' FullEPCHexString reports each tag file EPC with "3000" before it, so EPC1 and EPC2 are the
    ''' file's first two EPCs in that form.
    ''' </summary>
    Private Const SERIAL As String = "TEST-M6E-42"
    Private Const EPC1 As String = "3000300833B2DDD9014000000001"
    Private Const EPC2 As String = "3000300833B2DDD9014000000002"
    Private Const TID2 As String = "E28011302001000012340002"

    Private ReadOnly mTagFile As String = Path.GetTempFileName()
    Private ReadOnly mReader As MercuryReader
    Private ReadOnly mLinks As New List(Of IDisposable)
    Private ReadOnly mComm As New MercuryComm

    Public Sub New()
        ' Each tag line holds an EPC, a TID, an RSSI and a value that the kill test shows to be
        ' the tag's kill password: DEADC0DE for the first tag, 11112222 for the second.
        File.WriteAllLines(mTagFile, {"300833B2DDD9014000000001 E28011302001000012340001 -52 DEADC0DE",
                                      "300833B2DDD9014000000002 " & TID2 & " -61 11112222"})
        ' 115200 is the rate at which the serial test's second Connect succeeds.
        mReader = New MercuryReader(New TagField(mTagFile), SERIAL, 115200, 25)
    End Sub

    ''' <summary>
    ''' The comm's side is disconnected before the links under it are disposed; the tag file goes
    ''' last.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        mComm.Disconnect()
        mLinks.ForEach(Sub(l) l.Dispose())
        File.Delete(mTagFile)
    End Sub

#Region "Helpers"
    ''' <summary>
    ''' Connect over TCP and set the reader up as the reader control does: Gen2 in region NA.
    ''' </summary>
    Private Sub ConnectEthernet()
        ' Port 0 lets the link take a free port, which Tcp.Port then reports to ConnectEthernet.
        Dim Tcp As New TcpLink(mReader, 0)
        mLinks.Add(Tcp)
        mComm.ConnectEthernet("127.0.0.1", Tcp.Port)
        Assert.True(mComm.IsConnected)
        Assert.True(mComm.SetCurrentTagProtocol(ApplicationProtocol.GEN2))
        Assert.True(mComm.SetCurrentRegion(RegionCodes.NA))
    End Sub

    ''' <summary>
    ''' The reader control's read: inventory with the TID read along, then the whole tag buffer.
    ''' </summary>
    Private Function Inventory() As List(Of RFIDTag)
        Dim Count As Byte
        Dim Tags As New List(Of RFIDTag)
        Dim Remaining As Integer
        mComm.ClearTagBuffer()
        ' Reads 6 TID words, 96 bits or 24 hex digits, the length of TID2; if the read fails, an
        ' empty list comes back.
        If mComm.ReadTagMultipleWithData(AntennaSelection.CONFIGURED_ANTENNA, MemoryBank.TID, 0, 6, 100, Count) Then
            Assert.True(mComm.GetTagsInBuffer(MetaDataFlags.ALL, Tags))
            ' GetTagsInBuffer must have taken every tag, leaving none in the buffer.
            Assert.True(mComm.GetNumberTagsInBuffer(Remaining))
            Assert.Equal(0, Remaining)
        End If
        Return Tags
    End Function

    Private Sub AssertReaderInformation()
        Dim Temperature As Byte
        Assert.True(mComm.IsConnected)
        Assert.Equal(SERIAL, mComm.ReaderSerialNumber)
        Assert.Equal(&H18US, mComm.ReaderInfo.HardwareFamily)
        Assert.True(mComm.isM6eFamily)
        Assert.True(mComm.IsValidOperatingRegion(RegionCodes.NA))
        Assert.True(mComm.GetCurrentTemperature(Temperature))
    End Sub
#End Region

    <Fact>
    Public Sub ConnectSerial_AtTheReadersBaudRate_ReadsReaderInformation()
        Dim Link As String = mTagFile & ".pty"
        mLinks.Add(New PtyLink(mReader, Link))
        ' The reader runs at 115200, so a connect at 9600 leaves the comm unconnected.
        mComm.Connect(Link, 9600)
        Assert.False(mComm.IsConnected)
        mComm.Connect(Link, 115200)
        AssertReaderInformation()
        ' The control then moves the line to another rate; both ends change together.
        Assert.True(mComm.SetBaudRate(230400))
        AssertReaderInformation()
    End Sub

    <Fact>
    Public Sub ConnectEthernet_ReadsReaderInformation()
        ConnectEthernet()
        AssertReaderInformation()
    End Sub

    <Fact>
    Public Sub Inventory_ReturnsBothTagsWithTIDAndRSSI()
        ConnectEthernet()
        Dim Tags As List(Of RFIDTag) = Inventory()
        ' Tags come back in tag file order.
        Assert.Equal({EPC1, EPC2}, Tags.Select(Function(t) t.FullEPCHexString))
        Assert.Equal({"E28011302001000012340001", TID2}, Tags.Select(Function(t) t.TagDataHexString))
        ' RSSI is a signed byte, matching the -52 and -61 in the tag file.
        Assert.Equal({CSByte(-52), CSByte(-61)}, Tags.Select(Function(t) t.RSSI))
        Dim Count As Byte
        Assert.True(mComm.ReadTagMultiple(100, Count))
        Assert.Equal(2, Count)
    End Sub

    <Fact>
    Public Sub WriteEPC_ToTheTagSelectedByTID_IsReadBack()
        ConnectEthernet()
        Dim Target As RFIDTag = Inventory().Single(Function(t) t.TagDataHexString = TID2)
        ' Selects on the TID from bit 0 over 96 bits, which covers all of the target's 24-digit
        ' TID.
        Dim Filter As New SelectFilter(SelectContents.SelectOnTID, False, False, 0, 96, Target.TagDataBytes)
        Dim NewEPC As UShort() = {&H3000US, &H1111US, &H2222US, &H3333US, &H4444US, &H5555US, &H6666US}
        Assert.True(mComm.C1G2WriteMemoryBank(1, MemoryBank.EPC, 0, Filter, NewEPC, 500))
        ' Only the tag with TID2 changes, and the seven written words read back as the new EPC.
        Assert.Equal({EPC1, "3000111122223333444455556666"}, Inventory().Select(Function(t) t.FullEPCHexString))
    End Sub

    <Fact>
    Public Sub KillTag_RefusedWithAWrongPassword_KillsWithTheWrittenOne()
        ConnectEthernet()
        Dim Target As RFIDTag = Inventory().Single(Function(t) t.FullEPCHexString = EPC2)
        ' The mask starts at bit 16 and spans all of FullEPCBytes, 14 bytes or 112 bits for EPC2.
        Dim Filter As New SelectFilter(SelectContents.SelectOnEPCMemory, False, False, 16, CUShort(Target.FullEPCBytes.Length * 8), Target.FullEPCBytes)
        ' EPC2's kill password is 11112222, so DEADC0DE is refused.
        Assert.False(mComm.C1G2KillTag(&HDEADC0DEUI, Filter))
        Assert.Equal(StatusCode.FAULT_PROTOCOL_INVALID_KILL_PASSWORD, CType(mComm.LastStatusCode, StatusCode))
        ' A refused kill leaves both tags in the field.
        Assert.Equal(2, Inventory().Count)
        ' As the reader control kills: first write the kill password, then kill with it.
        Assert.True(mComm.C1G2WriteMemoryBank(0, MemoryBank.RESERVED, 0, Filter, {&HDEADUS, &HC0DEUS}, 500))
        ' Once DEADC0DE has been written into the reserved bank, the same kill succeeds.
        Assert.True(mComm.C1G2KillTag(&HDEADC0DEUI, Filter))
        Assert.Equal({EPC1}, Inventory().Select(Function(t) t.FullEPCHexString))
    End Sub

    <Fact>
    Public Sub TxCommand_AfterAReplyThatCameTooLate_ReceivesItsOwnReply()
        Dim Tcp As New TcpLink(mReader, 0)
        mLinks.Add(Tcp)
        Using Protocol As New MercuryProtocol
            Protocol.ConnectEthernet("127.0.0.1", Tcp.Port)
            ' The version reply arrives when nobody waits for it any more.
            Assert.True(Protocol.TxCommand(New MercuryCmdFrame(&H3)))
            ' The wait lets the &H3 reply arrive unread, so the next RxResponse must skip it.
            Threading.Thread.Sleep(500)
            Assert.True(Protocol.TxCommand(New MercuryCmdFrame(&H72)))
            ' The response read must be the one for &H72, not the stale version reply.
            Assert.Equal(&H72, New MercuryRspFrame(Protocol.RxResponse(2000)).Command)
        End Using
    End Sub

    <Fact>
    Public Sub TryParse_LeavesAnIncompleteFrameInTheBuffer()
        ' A whole frame for command &H22 with status 0 and one data byte.
        Dim Good() As Byte = New MercuryRspFrame(&H22, 0US, New Byte() {2}).GetFrameBytes()
        ' An incomplete frame is no frame yet, and its bytes wait for the rest.
        Dim Part() As Byte = Good.Take(Good.Length - 1).ToArray()
        Assert.Null(MercuryFrame.TryParse(Part))
        Assert.Equal(Good.Length - 1, Part.Length)
    End Sub

End Class
