Imports RenleTro.Utility

''' <summary>
''' Exercises the LabTrk128 tag encoding from every side: it builds a tag from its fields and
''' converts it to and from full hex, dashed hex, raw word data, the tag URI and the raw URI. It
''' also refuses out-of-range fields and wrong PC words, both directly and through
''' EPCEncodingFactory.
''' </summary>
Public Class LabTrk128Tests

    ''' <summary>
    ''' The expected full hex of Sample(): the four-digit PC word "4109", then the EPC words; every
    ''' other form below is checked against pieces of this string.
    ''' </summary>
    Private Const SampleHex As String = "4109" & "0007FFFFABCDEFFFF7EAB75FB9123456"

    Private Shared Function Sample() As LabTrk128
        ' The day, hour and tenth arguments (366, 23, 9) are the highest values the refusal tests
        ' below let through, since 367, 24 and 10 are each rejected.
        Return New LabTrk128(LabTrk128.FilterValues.Grouping, LabTrk128.Tag_Type.Item, &H3FFFF, &HABCDEF, &HFFF, 2026, 366, 23, 59, 9, &H123456)
    End Function

    <Fact>
    Public Sub TagFromFieldsRoundTripsThroughHexAndUri()
        Dim Tag = Sample()
        Assert.Equal(SampleHex, Tag.GetHexStringFull())
        ' GetHexString differs from GetHexStringFull only by a dash after the four PC digits.
        Assert.Equal("4109-" & SampleHex.Substring(4), Tag.GetHexString())

        Dim FromHex = LabTrk128.TryConvertTagHexToLabTrk128(Tag.GetHexStringFull())
        Assert.Equal(0, FromHex.CompareTo(Tag))
        ' ChemicalArea comes back as the constructor's fourth argument, &HABCDEF.
        Assert.Equal(&HABCDEFUI, FromHex.ChemicalArea)

        Dim Uri = Tag.GetEncodingString()
        ' The URI lists the constructor's arguments in order, in decimal: &H3FFFF is 262143,
        ' &HABCDEF is 11259375, &HFFF is 4095 and &H123456 is 1193046.
        Assert.Equal("urn:napex:tag:LabTrk-128:1.1.262143.11259375.4095.2026.366.23.59.9.1193046", Uri)
        Assert.True(LabTrk128.ParseTagEncodingURI(Uri).Equals(Tag))
        ' The parser also takes the URI without its "urn:napex:tag:" prefix and in lower case.
        Assert.True(LabTrk128.ParseTagEncodingURI(Uri.Substring("urn:napex:tag:".Length).ToLower()).Equals(Tag))
    End Sub

    <Fact>
    Public Sub RegisteredFactoryTurnsHexDataAndUrisBackIntoLabTrk128()
        ' Each test that goes through EPCEncodingFactory registers first, because xUnit runs tests
        ' in no fixed order.
        LabTrk128Factory.Register()
        Dim Tag = Sample()
        Dim Parsed As EPCEncoding = Nothing

        Assert.True(EPCEncodingFactory.TryParseHex(Tag.GetHexStringFull(), Parsed))
        Assert.Equal(0, LabTrk128.Compare(Tag, TryCast(Parsed, LabTrk128)))
        Assert.NotNull(LabTrk128.TryConvertTagDataToLabTrk128(Tag.GetFullData()))
        ' The raw URI carries "x09" and then SampleHex without its first four digits.
        Assert.Equal("urn:epc:raw:128.x09.x" & SampleHex.Substring(4), Tag.GetRawUriString())
        Assert.Equal(0, Tag.CompareTo(LabTrk128.TryConvertRawURItoLabTrk128(Tag.GetRawUriString())))

        ' An Observation keeps the tag as its full hex or its URI text and parses either back.
        Assert.True(EPCEncodingFactory.TryParse(Tag.GetTagUriString(), Parsed))
        Assert.IsType(Of LabTrk128)(Parsed)
        ' ToString's text parses back through the factory as well.
        Assert.True(EPCEncodingFactory.TryParse(Tag.ToString(), Parsed))
        Assert.IsType(Of LabTrk128)(Parsed)
    End Sub

    <Fact>
    Public Sub OutOfRangeFieldIsRefused()
        Assert.Throws(Of EPCFieldOutOfRangeException)(Function() New LabTrk128(0, LabTrk128.Tag_Type.Item, 1, 1, 1, 2024, 1, 0, 0, 0, 1))
        ' &H1000000 needs 25 bits and is refused in the last field, whereas Sample's &H123456 is
        ' taken.
        Assert.Throws(Of EPCFieldOutOfRangeException)(Function() New LabTrk128(0, LabTrk128.Tag_Type.Item, 1, 1, 1, 2025, 1, 0, 0, 0, &H1000000))
        Assert.Throws(Of EPCUriInvalidException)(Function() LabTrk128.ParseTagEncodingURI("urn:napex:tag:labtrk-128:0.1.1.1.1.2025.1.24.0.0.1"))
        Dim Tag As LabTrk128 = Nothing
        ' The Try form reports day 367 with False and leaves Tag as Nothing rather than throwing,
        ' even without the URN prefix.
        Assert.False(LabTrk128.TryParseTagEncodingURI("labtrk-128:0.1.1.1.1.2025.367.0.0.0.1", Tag))
        Assert.Null(Tag)

        ' Tenth of a minute (bits 27-24) set to 10.
        Dim Data = Sample().GetFullData()
        ' Masking with &HF0FF clears bits 11-8 of word 7, and ORing &HA00 puts 10 there; these are
        ' bits 27-24 of the whole tag.
        Data(7) = CUShort((Data(7) And &HF0FF) Or &HA00)
        Assert.Null(LabTrk128.TryConvertTagDataToLabTrk128(Data))
        ' The same corrupted words written as unseparated four-digit hex are refused too.
        Assert.Null(LabTrk128.TryConvertTagHexToLabTrk128(Data.AsString("", "X4")))
    End Sub

    <Fact>
    Public Sub WrongPCOrAFIIsRefused()
        LabTrk128Factory.Register()
        Dim EPC = Sample().GetEPCData()
        ' Toggle bit clear, AFI outside 08-0A, and a length of seven words.
        For Each PC As UInt16 In {&H4009US, &H410BUS, &H3909US}
            Assert.Null(LabTrk128.TryConvertTagDataToLabTrk128(PC, EPC))
            Assert.IsNotType(Of LabTrk128)(EPCEncodingFactory.Create(PC, EPC))
            Assert.False(LabTrk128.IsValidGen2PC(PC))
        Next
        ' A dashed hex string with PC 4120 is refused.
        Assert.Null(LabTrk128.TryConvertTagHexToLabTrk128("4120-" & SampleHex.Substring(4)))
    End Sub

End Class
