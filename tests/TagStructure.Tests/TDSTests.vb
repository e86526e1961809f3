Imports RenleTro.Utility

Public Class TDSTests

    <Fact>
    Public Sub PCWordFieldsAndEPCglobalHexWithoutPC()
        Dim PC = Functions.EncodeProtocolControl(6, True, &HA1)
        Assert.Equal(&H31A1US, PC)
        Assert.Equal(6, Functions.GetNumWordsFromPC(PC))
        Assert.True(Functions.GetNSIToggleBitFromPC(PC))
        Assert.Equal(CByte(&HA1), Functions.GetAFIFromPC(PC))

        ' A 96-bit EPC with no PC word before it gets a PC word for six words, toggle clear.
        Dim Tag As EPCEncoding = Nothing
        Assert.True(EPCEncodingFactory.TryParse("3045180A21800000006E7AA0", Tag))
        Dim Memory = DirectCast(Tag, EPCMemory)
        Assert.Equal(&H3000US, Memory.ProtocolControl)
        Assert.True(Memory.IsEPCglobal)
        Assert.Equal("urn:epc:raw:96.x3045180A21800000006E7AA0", Memory.GetTagUriString())
        Assert.Equal(New Byte() {&H30, &H0, &H30, &H45}, Memory.GetFullDataAsBytes().GetSubset(0, 4))
        Assert.False(EPCEncodingFactory.TryParseRawUri("urn:epc:raw:16.x12345", Tag))
        Assert.False(EPCEncodingFactory.TryParseHex("3000-30451", Tag))
    End Sub

    <Fact>
    Public Sub SerializedTIDNeedsItsSerialNumber()
        Assert.True(Functions.VerifySerializedTID({&HE280US, &H1105US, &H2001US, 1, 2, 3}))
        Assert.False(Functions.VerifySerializedTID({&HE280US, &H1105US, &H2001US, 1, 2}))
        Assert.False(Functions.VerifySerializedTID({&HE200US, &H3412US, 0, 0, 0, 0}))
        Assert.True(Functions.VerifySerializedTID({&HE007US, 1, 2, 3}))
        Assert.False(Functions.VerifySerializedTID(Nothing))
    End Sub

End Class
