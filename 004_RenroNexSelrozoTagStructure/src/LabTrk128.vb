' Defines a 128-bit tag whose EPC memory holds a tag type, facility, chemical area, station, a
' year/day/hour/minute/tenth-minute stamp and a Sphera ID. The filter value is not in that memory
' but in the AFI of the Gen2 protocol control word. Each field property reads or writes its span
' of the EPC words through GetEPCField and SetEPCField, with the same bounds IsValid later checks.
' Tags are built either by the raw constructor (PC plus eight words, used by the hex and data
' conversions and the factory) or by the field constructor (used by URI parsing). They are written
' out as a URN built from FilterValue and UniqueData, which the URI patterns here read back.
#Region "Imports"

Imports System.Text.RegularExpressions
Imports RenleTro.Logger
Imports RenleTro.Logger.AppLogger
Imports RenleTro.Utility.ArrayEx
Imports RenleTro.RFID.EPCglobal.TDS
Imports RenleTro.RFID.EPCglobal.TDS.EPCMemory
Imports RenleTro.RFID.EPCglobal.TDS.Functions
Imports RenroNex.Selrozo.TagStructure.NApex.NApexTag
#End Region


<CLSCompliant(FALSE)> _
Partial Public Class LabTrk128
    Inherits RenroNex.Selrozo.TagStructure.NApex.NApexTag
    Implements IComparable(Of LabTrk128)
    Implements IEquatable(Of LabTrk128)


#Region "Constants"

    ' Constants
    Public Const NumBits As Integer = 128
    ''' <summary>
    ''' EncodingScheme is the mixed-case name written by GetEncodingString, while the patterns use
    ''' the lower-case UriTagType; the (?i) around the prefix lets either form match.
    ''' </summary>
    Public Const EncodingScheme As String = "LabTrk-128"
    Public Const UriTagType As String = "labtrk-128"
    Public Const UriRegexPatternPrefix As String = "urn:napex:tag:" & UriTagType & ":"

    ' Identifiers
    Private Const Filter_Value_Identifier As String = "[0-3]"             ' x. first character - Filter Value
    ''' <summary>
    ''' Segment_Identifier matches 1 to 15 and sits in the tag type position of the URI body; the
    ''' facility pattern below matches 1 to 262143 (0x3FFFF) with no leading zeros.
    ''' </summary>
    Private Const Segment_Identifier As String = "([1-9]|1[0-5])"

    ' Unique Data Regex
    Private Const Facility_ID_Identifier As String = "([1-9]|[1-9]\d{1,4}|1\d{5}|2[0-5]\d{4}|26[0-1]\d{3}|262[0-1]\d{2}|26214[0-3])"
    ''' <summary>
    ''' Chemical area and Sphera ID both match 1 to 16777215 (0xFFFFFF), mirroring their Min/Max
    ''' constants.
    ''' </summary>
    Private Const Chem_Area_Identifier As String = "([1-9]|[1-9][0-9]{1,6}|1[0-6][0-9]{6}|16[0-6][0-9]{5}|167[0-6][0-9]{4}|1677[0-6][0-9]{3}|16777[0-1][0-9]{2}|167772[0-1][0-9]|1677721[0-5])"
    Private Const Sphera_ID_Identifier As String = "([1-9]|[1-9][0-9]{1,6}|1[0-6][0-9]{6}|16[0-6][0-9]{5}|167[0-6][0-9]{4}|1677[0-6][0-9]{3}|16777[0-1][0-9]{2}|167772[0-1][0-9]|1677721[0-5])"
    Private Const Station_Identifier As String = "([1-9]|[1-9][0-9]{1,2}|[1-3][0-9]{3}|40[0-8][0-9]|409[0-5])"
    ''' <summary>
    ''' Year alternatives cover 2025-2029, 2030-2099, 2100-2999, 3000-3999 and 4000-4095, so 2025 to
    ''' 4095 in all.
    ''' </summary>
    Private Const Year_Identifier As String = "(202[5-9]|20[3-9][0-9]|2[1-9][0-9]{2}|3[0-9]{3}|40[0-8][0-9]|409[0-5])"
    ''' <summary>
    ''' Day of year is 1 to 366, hour 0 to 23, minute 0 to 59 and tenth-minute one digit; a padded
    ''' value such as 05 matches none of them.
    ''' </summary>
    Private Const DOY_Identifier As String = "([1-9]|[1-9][0-9]|[1-2][0-9]{2}|3[0-5][0-9]|36[0-6])"
    Private Const Hour_Identifier As String = "([0-9]|1[0-9]|2[0-3])"
    Private Const Minute_Identifier As String = "([0-9]|[1-5][0-9])"
    Private Const Tnth_Min_Identifier As String = "[0-9]"

    ''' <summary>
    ''' The body is eleven dot-separated decimals: filter, tag type, facility, chemical area,
    ''' station, year, day, hour, minute, tenth-minute, Sphera ID. ParseTagEncodingURI reads them
    ''' back by these positions 0 to 10, and the filter position accepts only 0 to 3.
    ''' </summary>
    Public Const UriRegexPatternTagBody As String = Filter_Value_Identifier _
                                                  & "\." & Segment_Identifier _
                                                  & "\." & Facility_ID_Identifier _
                                                  & "\." & Chem_Area_Identifier _
                                                  & "\." & Station_Identifier _
                                                  & "\." & Year_Identifier _
                                                  & "\." & DOY_Identifier _
                                                  & "\." & Hour_Identifier _
                                                  & "\." & Minute_Identifier _
                                                  & "\." & Tnth_Min_Identifier _
                                                  & "\." & Sphera_ID_Identifier

    ''' <summary>
    ''' Only the scheme prefix is case-insensitive; (?-i) turns that off for the digits and dots.
    ''' Example: urn:napex:tag:LabTrk-128:0.1.5.20.3.2025.32.14.7.4.99 matches.
    ''' </summary>
    Public Const UriRegexPatternTag As String = "^(?i)urn:napex:tag:" & UriTagType & ":(?-i)" & UriRegexPatternTagBody & "$"
    ''' <summary>
    ''' Same body, without the urn:napex:tag: prefix.
    ''' </summary>
    Public Const UriRegexPatternTagShort As String = "^(?i)" & UriTagType & ":(?-i)" & UriRegexPatternTagBody & "$"

    ' Min/Max Values
    ' --------------
    Public Const MinFilterValue As Byte = 0
    ''' <summary>
    ''' ValidateFilterValue enforces 0 to 7, but only 0 to 2 map to the AFIs 0x08 to 0x0A that the
    ''' raw constructor and IsValidGen2PC accept.
    ''' </summary>
    Public Const MaxFilterValue As Byte = 7
    Public Const MinTagTypeValue As UInt16 = 1
    Public Const MaxTagTypeValue As UInt16 = 15
    Public Const MinYearValue As UInt16 = 2025
    ''' <summary>
    ''' Each Max equals the bound passed to its field accessor and IsValid check: 0xFFF = 4095 for
    ''' year and station, 0x16E = 366 days, 0x17 = 23 hours, 0x3B = 59 minutes.
    ''' </summary>
    Public Const MaxYearValue As UInt16 = &HFFF
    Public Const MinDOYValue As UInt16 = &H1
    Public Const MaxDOYValue As UInt16 = &H16E
    Public Const MinHourValue As UInt16 = &H0
    Public Const MaxHourValue As UInt16 = &H17
    Public Const MinMinuteValue As UInt16 = &H0
    Public Const MaxMinuteValue As UInt16 = &H3B
    Public Const MinTnthMinValue As UInt16 = &H0
    Public Const MaxTnthMinValue As UInt16 = &H9
    Public Const MinFacilityIdValue As UInt32 = &H1
    Public Const MaxFacilityIdValue As UInt32 = &H3FFFF
    Public Const MinChemAreaValue As UInt16 = &H1
    Public Const MaxChemAreaValue As UInt32 = &HFFFFFF
    Public Const MinSpheraIdValue As UInt32 = &H1
    Public Const MaxSpheraIdValue As UInt32 = &HFFFFFF
    Public Const MinStationValue As UInt16 = &H1
    Public Const MaxStationValue As UInt16 = &HFFF

#End Region

#Region "Properties"


    ' Filter Values
    ' -------------
    Public Enum FilterValues As Byte
        ''' <summary>
        ''' Only SingleItem, Grouping and Pallet produce accepted AFIs; the reserved names fill out
        ''' the 0 to 7 range.
        ''' </summary>
        SingleItem = MinFilterValue
        Grouping
        Pallet
        _Reserved_3
        _Reserved_4
        _Reserved_5
        _Reserved_6
        _Reserved_7 = MaxFilterValue
    End Enum

    ''' <summary>
    ''' The getter derives the value from the AFI, and the setter replaces the whole protocol
    ''' control word, word count and toggle bit included.
    ''' </summary>
    Public Property FilterValue() As FilterValues
        Get
            ' An AFI with bits above 0x0F, e.g. 0x18, clears to 0x10 = 16 and makes
            ' ValidateFilterValue throw EPCFieldOutOfRangeException.
            Dim Result As FilterValues = AFIToFilterValue(AFI)
            ValidateFilterValue(Result)
            Return Result
        End Get
        Set(ByVal Value As FilterValues)
            ValidateFilterValue(Value)
            ' Setting 4 to 7 yields AFI 0x0C to 0x0F, which IsValidGen2PC and the raw constructor
            ' reject.
            Me.mProtocolControl = FilterValueToGen2PC(Value)
        End Set
    End Property
    ' Reserved_1
    ' ----------
    Public Property Reserved_1 As UInteger
        Get
            ' The span pairs passed to the accessors (127-118, 117-114, 113-96, 95-72, 71-60,
            ' 59-48, 47-39, 38-34, 33-28, 27-24, 23-0) cover all 128 bits with no gap or overlap.
            ' Reserved_1 takes the top ten bits with 0 as both bounds.
            Return GetEPCField(80, 127, 118, 0, 0)
        End Get
        Set(value As UInteger)
            SetEPCField(80, 127, 118, 0, 0, value)
        End Set
    End Property
    ' Tag Type
    ' --------    
    Enum Tag_Type As Byte
        ''' <summary>
        ''' Item, Chem_Sub and Chemical share the value 1 and User shares 2, so a name alone may not
        ''' tell them apart; UniqueData writes the number instead.
        ''' </summary>
        Asset = &H1
        Employee = &H2
        Location = &H3
        Unknown = &H7F
        Item = Asset
        Chem_Sub = Asset
        Chemical = Asset
        User = Employee
    End Enum
    Public Property TagType As Tag_Type
        Get
            ' The 4-bit span 117-114 holds the range 1 to 15.
            Return GetEPCField(104, 117, 114, 1, 15)
        End Get
        Set(value As Tag_Type)
            SetEPCField(104, 117, 114, 1, 15, value)
        End Set
    End Property
    ' Facility ID
    ' -----------
    Public Property FacilityID As Int32
        Get
            Return GetEPCField(122, 113, 96, 1, &H3FFFF)
        End Get
        Set(value As Int32)
            SetEPCField(122, 113, 96, 1, &H3FFFF, value)
        End Set
    End Property
    ' Chemical Area
    ' -------------
    Public Property ChemicalArea As UInt32
        Get
            Return GetEPCField(146, 95, 72, 1, &HFFFFFF)
        End Get
        Set(value As UInt32)
            SetEPCField(146, 95, 72, 1, &HFFFFFF, value)
        End Set
    End Property
    ' Station
    ' -------
    Public Property Station As UInt16
        Get
            Return GetEPCField(174, 71, 60, 1, &HFFF)
        End Get
        Set(value As UInt16)
            SetEPCField(174, 71, 60, 1, &HFFF, value)
        End Set
    End Property

    ' Tag Year
    ' --------
    Public Property TagYear As UInt16
        Get
            Return GetEPCField(192, 59, 48, 2025, &HFFF)
        End Get
        Set(value As UInt16)
            SetEPCField(192, 59, 48, 2025, &HFFF, value)
        End Set
    End Property

    ' Tag DOY
    ' -------
    Public Property TagDOY As UInt16
        Get
            ' Day of year up to 366 fits the 9 bits of span 47-39 (366 < 512).
            Return GetEPCField(210, 47, 39, 1, &H16E)
        End Get
        Set(value As UInt16)
            SetEPCField(210, 47, 39, 1, &H16E, value)
        End Set
    End Property

    ' Tag Hour
    ' --------
    Public Property TagHour As UInt16
        Get
            ' Hour 0 to 23 uses 5 bits, minute 0 to 59 the 6 bits below, and tenth-minute 0 to 9
            ' the next 4 bits.
            Return GetEPCField(226, 38, 34, 0, &H17)
        End Get
        Set(value As UInt16)
            SetEPCField(226, 38, 34, 0, &H17, value)
        End Set
    End Property

    ' Tag Minute
    ' ----------
    Public Property TagMinute As UInt16
        Get
            Return GetEPCField(244, 33, 28, 0, &H3B)
        End Get
        Set(value As UInt16)
            SetEPCField(244, 33, 28, 0, &H3B, value)
        End Set
    End Property

    ' Tag Tenth Min
    ' --------------
    Public Property TagTenthMin As UInt16
        Get
            Return GetEPCField(266, 27, 24, 0, &H9)
        End Get
        Set(value As UInt16)
            SetEPCField(266, 27, 24, 0, &H9, value)
        End Set
    End Property

    ' Sphera ID
    ' ---------
    Public Property SpheraID As UInt32
        Get
            Return GetEPCField(292, 23, 0, 1, &HFFFFFF)
        End Get
        Set(value As UInt32)
            SetEPCField(292, 23, 0, 1, &HFFFFFF, value)
        End Set
    End Property

    ' Unique Data on Tag
    ' ------------------
    Public ReadOnly Property UniqueData As String
        Get
            ' Writes the ten fields after the filter in URI order, all decimal; "D" writes TagType
            ' as its number, so the string still fits the URI patterns. Example:
            ' 1.5.20.3.2025.32.14.7.4.99.
            Return $"{TagType.ToString("D")}.{FacilityID.ToString}.{ChemicalArea.ToString}.{Station.ToString}.{TagYear.ToString}.{TagDOY.ToString}.{TagHour.ToString}.{TagMinute.ToString}.{TagTenthMin.ToString}.{SpheraID.ToString}"
        End Get
    End Property

    ' Encoding Strings
    ' ----------------
    Public Overrides Function GetEncodingString() As String
        ' {0:D} writes the filter as a number, giving e.g.
        ' urn:napex:tag:LabTrk-128:0.1.5.20.3.2025.32.14.7.4.99, which parses back because the
        ' prefix matches case-insensitively.
        Return String.Format("urn:napex:tag:" & EncodingScheme & ":{0:D}.{1}", FilterValue, UniqueData)
    End Function
    Public Function GetDisplayString() As String
        ' The display form drops the URN prefix and the filter value.
        Return String.Format("LabTrk:{0}", UniqueData)
    End Function

#End Region

#Region "Functions"

    ' ICompare Functions
    ' ------------------
    Public Overloads Function CompareTo(ByVal obj As Object) As Integer
        ' An object that is not an NApexTag reaches Compare as Nothing.
        Return LabTrk128.Compare(Me, TryCast(obj, RenroNex.Selrozo.TagStructure.NApex.NApexTag))
    End Function
    Public Overloads Function CompareTo(ByVal other As LabTrk128) As Integer Implements System.IComparable(Of LabTrk128).CompareTo
        Return LabTrk128.Compare(Me, other)
    End Function
    Public Overloads Function Equals(ByVal other As LabTrk128) As Boolean Implements System.IEquatable(Of LabTrk128).Equals
        Return LabTrk128.Compare(Me, other) = 0
    End Function
    ''' <summary>
    ''' Ordering and equality both come from EPCMemory.Compare after widening both tags to
    ''' EPCMemory, so Equals holds exactly when this returns 0.
    ''' </summary>
    Public Overloads Shared Function Compare(ByVal v1 As RenroNex.Selrozo.TagStructure.NApex.NApexTag, ByVal v2 As RenroNex.Selrozo.TagStructure.NApex.NApexTag) As Integer
        Return RenleTro.RFID.EPCglobal.TDS.EPCMemory.Compare(CType(v1, RenleTro.RFID.EPCglobal.TDS.EPCMemory), CType(v2, RenleTro.RFID.EPCglobal.TDS.EPCMemory))
    End Function

    ' Validity Function
    ' -----------------
    Public Function IsValid() As Boolean
        IsValid = True
        Try

            ' Each field is checked against the same bounds its accessor uses, top bits first,
            ' stopping at the first failure; neither Reserved_1 nor the filter value is checked
            ' here.
            IsValid = IsEPCFieldInRange(104, 117, 114, 1, &HF)
            If IsValid Then IsValid = IsEPCFieldInRange(122, 113, 96, 1, &H3FFFF)
            If IsValid Then IsValid = IsEPCFieldInRange(146, 95, 72, 1, &HFFFFFF)
            If IsValid Then IsValid = IsEPCFieldInRange(174, 71, 60, 1, &HFFF)
            If IsValid Then IsValid = IsEPCFieldInRange(192, 59, 48, 2025, &HFFF)
            If IsValid Then IsValid = IsEPCFieldInRange(210, 47, 39, 1, &H16E)
            If IsValid Then IsValid = IsEPCFieldInRange(226, 38, 34, &H0, &H17)
            If IsValid Then IsValid = IsEPCFieldInRange(244, 33, 28, &H0, &H3B)
            If IsValid Then IsValid = IsEPCFieldInRange(266, 27, 24, &H0, &H9)
            If IsValid Then IsValid = IsEPCFieldInRange(292, 23, 0, 1, &HFFFFFF)

        Catch ex As Exception
            ' Errors are logged at Warning and not rethrown; the function then returns whatever
            ' IsValid held when the exception occurred.
            LogMsg(LogLevel.Warning, "Error evaluating IsValid - {0}", ex.Message + Environment.NewLine + ex.ToString)
        End Try
        Return IsValid
    End Function

    ' ConvertTagData Functions
    ' ------------------------
    Public Shared Function TryConvertTagDataToLabTrk128(ByVal Data() As UInt16) As LabTrk128
        ' Data is the Gen2 PC followed by the eight EPC words, nine in all; any other length gives
        ' Nothing.
        If (Data Is Nothing) = True Then Return Nothing
        If Data.Length <> 9 Then Return Nothing
        Return TryConvertTagDataToLabTrk128(Data(0), GetSubset(Data, 1, 8))
    End Function
    Public Shared Function TryConvertTagDataToLabTrk128(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16) As LabTrk128
        If (EPCData Is Nothing) = True Then Return Nothing
        If (EPCData.Length <> 8) = True Then Return Nothing
        ' TryCast gives Nothing when the words parse to some other registered encoding.
        Return TryCast(TryConvertTagDataToEPCEncoding(Gen2PC, EPCData), LabTrk128)
    End Function
    Public Shared Function TryConvertTagHexToLabTrk128(ByVal HexString As String) As LabTrk128
        If String.IsNullOrEmpty(HexString) = True Then Return Nothing
        Dim EPCEncoding As RenleTro.RFID.EPCglobal.TDS.EPCEncoding = Nothing
        Dim Tag As LabTrk128 = Nothing
        ' Unlike the data overloads, this builds a LabTrk128 from whatever encoding parsed, using
        ' its PC and words, so the constructor's AFI check and IsValid decide the result.
        EPCEncoding = TryConvertTagHexToEPCEncoding(HexString)
        Try
            If Not (EPCEncoding Is Nothing) Then Tag = New LabTrk128(EPCEncoding.ProtocolControl, EPCEncoding.GetEPCData)
        Catch ex As ArgumentException
            ' An AFI the constructor refuses gives Nothing, as any other invalid tag.
            Return Nothing
        End Try
        ' A tag that builds but fails IsValid also gives Nothing.
        Return If(Tag IsNot Nothing AndAlso Tag.IsValid, Tag, Nothing)
    End Function
    Public Shared Function TryConvertRawURItoLabTrk128(ByVal RawURI As String) As LabTrk128
        If String.IsNullOrEmpty(RawURI) = True Then Return Nothing
        Return TryCast(TryConvertRawURIToEPCEncoding(RawURI), LabTrk128)
    End Function
    Public Shared Function TryConvertTagHexToEPCEncoding(ByVal TagHex As String) As EPCEncoding
        Try
            Dim Tag As EPCEncoding = Nothing
            ' The Boolean from TryParseHex is not read; on failure Tag stays Nothing, and any
            ' exception also maps to Nothing.
            EPCEncodingFactory.TryParseHex(TagHex, Tag)
            Return Tag
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Shared Function TryConvertTagDataToEPCEncoding(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16) As EPCEncoding
        Try
            ' The PC becomes four hex digits, then a dash, then the EPC words rendered by AsString
            ' in X4 format, the text TryParseHex reads.
            Dim TagHex As String = Gen2PC.ToString("X4") & "-" & EPCData.AsString("", "X4")
            Dim Tag As EPCEncoding = Nothing
            EPCEncodingFactory.TryParseHex(TagHex, Tag)
            Return Tag
        Catch ex As Exception
            Return Nothing
        End Try
    End Function
    Public Shared Function TryConvertRawURIToEPCEncoding(ByVal RawURI As String) As EPCEncoding
        Try
            Dim Tag As EPCEncoding = Nothing
            EPCEncodingFactory.TryParseRawUri(RawURI, Tag)
            Return Tag
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    ' ParseTagEncodingURI Function
    ' ----------------------------
    Public Shared Function ParseTagEncodingURI(Uri As String) As LabTrk128

        ' Catch the case of the URI starting with the TagType
        If Regex.IsMatch(Uri, "^" & UriTagType & ":") = True Then
            ' This test has no (?i), so only a lower-case labtrk-128: short form gets the prefix;
            ' a mixed-case short form is left as is and fails the full pattern below.
            Uri = "urn:napex:tag:" & Uri
        End If

        ' A URI that does not match throws EPCUriInvalidException rather than returning Nothing;
        ' TryParseTagEncodingURI turns that into False.
        If Regex.Match(Uri, UriRegexPatternTag).Success = True Then

            ' Parse the URI
            Dim Values() As String = Uri.Split(New Char() {":"c})(4).Split(New Char() {"."c})

            ' Splitting on ':' puts the body at index 4 (urn, napex, tag, type, body), and the
            ' dots split it into the eleven fields in pattern order. The patterns already bound
            ' every number, so none of these narrowing conversions can overflow.
            Dim FilterValue As FilterValues = CType(Values(0), Byte)
            Dim TagType As UInt16 = CUInt(Values(1))
            Dim FacilityID As Int32 = CType(Values(2), Int32)
            Dim ChemArea As UInt32 = CUInt(Values(3))
            Dim Station As UInt16 = CUInt(Values(4))
            Dim TagYear As UInt16 = CUInt(Values(5))
            Dim TagDoy As UInt16 = CUInt(Values(6))
            Dim TagHr As UInt16 = CUInt(Values(7))
            Dim TagMin As UInt16 = CUInt(Values(8))
            Dim TagTnthMin As UInt16 = CUInt(Values(9))
            Dim SpheraID As UInt32 = CUInt(Values(10))
            Dim Tag As LabTrk128

            Try
                ' Arguments follow URI order; a range error from any setter propagates to the
                ' caller.
                Tag = New LabTrk128(FilterValue, TagType, FacilityID, ChemArea, Station, TagYear, TagDoy, TagHr, TagMin, TagTnthMin, SpheraID)
            Catch ex As Exception
                Throw ex
            End Try
            Return Tag
        Else
            Throw New RenleTro.RFID.EPCglobal.TDS.EPCUriInvalidException(EncodingScheme, Uri)
        End If
    End Function
    ''' <summary>
    ''' Every failure, whether format or range, comes back as False with Tag set to Nothing.
    ''' </summary>
    Public Shared Function TryParseTagEncodingURI(ByVal Str As String, ByRef Tag As LabTrk128) As Boolean
        Try
            Tag = ParseTagEncodingURI(Str)
            Return True
        Catch
            Tag = Nothing
            Return False
        End Try
    End Function

    ' FilterValue <-> AFI Conversion Functions
    ' ----------------------------------------
    Public Shared Function FilterValueToAFI(ByVal FilterValue As FilterValues) As Byte
        ' Sets the 0x08 bit, so SingleItem 0 gives 0x08, Grouping 0x09 and Pallet 0x0A.
        Return &H8 Or CByte(FilterValue)
    End Function
    Public Shared Function AFIToFilterValue(ByVal AFI As Byte) As FilterValues
        ' Clears only the 0x08 bit, so 0x0A gives 2, while bits above 0x0F survive into the result
        ' for ValidateFilterValue to reject.
        Return AFI And Not &H8
    End Function

    ' FilterValue <-> Gen2PC Conversion Functions
    ' -------------------------------------------
    Public Shared Function FilterValueToGen2PC(ByVal FilterValue As FilterValues) As UInt16
        ' The word count for 128 bits and a True toggle bit are what IsValidGen2PC checks besides
        ' the AFI.
        Return EncodeProtocolControl(WordsForNumBits(NumBits), True, FilterValueToAFI(FilterValue))
    End Function
    Public Shared Function Gen2PCToFilterValue(ByVal Gen2PC As UInt16) As FilterValues
        Return AFIToFilterValue(GetAFIFromPC(Gen2PC))
    End Function

    ' IsValidGen2PC Function
    ' ----------------------
    Public Shared Function IsValidGen2PC(ByVal Gen2PC As UInt16) As Boolean

        ' Checks run in order: word count, toggle bit, then AFI, returning False at the first
        ' mismatch.
        If GetNumWordsFromPC(Gen2PC) <> WordsForNumBits(NumBits) Then Return False
        If GetNSIToggleBitFromPC(Gen2PC) = False Then Return False

        Dim AFI As Byte = GetAFIFromPC(Gen2PC)
        ' The same three AFIs, 0x08 to 0x0A, that the constructor accepts.
        If (AFI <> &H8) AndAlso (AFI <> &H9) AndAlso (AFI <> &HA) Then Return False
        Try
            AFIToFilterValue(AFI)
        Catch
            Return False
        End Try

        Return True
    End Function

    ' LabTrk128 Private Functions
    ' ----------------------------
    Protected Overrides ReadOnly Property _EncodingScheme() As String
        Get
            Return EncodingScheme
        End Get
    End Property
    Protected Overrides ReadOnly Property _UriTagType() As String
        Get
            Return UriTagType
        End Get
    End Property

    ' LabTrk128 Protected Functions
    ' ------------------------------
    Protected Shared Sub ValidateFilterValue(ByVal FilterValue As FilterValues)
        ' FilterValues is a Byte, so only the upper bound can fail: 8 and above throw.
        If (FilterValue < MinFilterValue) Or (MaxFilterValue < FilterValue) Then _
             Throw New EPCFieldOutOfRangeException(EncodingScheme, "Filter Value", FilterValue, MinFilterValue, MaxFilterValue)
    End Sub


#End Region

#Region "Constructors"

    ' LabTrk128 Internal Constructors
    ' ---------------------------
    Protected Friend Sub New(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16)
        MyBase.New()

        ' The AFI is checked before InitNApexTag, and TryConvertTagHexToLabTrk128 turns the
        ' resulting ArgumentException into Nothing.
        Dim AFI As Byte = GetAFIFromPC(Gen2PC)
        If (AFI <> &H8) AndAlso (AFI <> &H9) AndAlso (AFI <> &HA) Then
            Throw New ArgumentException(String.Format("Invalid Gen2PC:0x{0:X4} AFI:0x{1:X2} - LabTrk128 tags only support AFIs 0x8-A", Gen2PC, AFI), "Gen2PC")
        End If

        InitNApexTag(NumBits, Gen2PC, EPCData)
    End Sub

    ''' <summary>
    ''' Builds a tag from its fields, in the order of the tag URI. A filter value outside 0 to 7 or
    ''' a field outside its range throws EPCFieldOutOfRangeException.
    ''' </summary>
    Public Sub New(ByVal FilterValue As FilterValues, ByVal TagType As Tag_Type, ByVal FacilityID As Int32, ByVal ChemicalArea As UInt32, ByVal Station As UInt16, ByVal TagYear As UInt16, ByVal TagDOY As UInt16, ByVal TagHour As UInt16, ByVal TagMinute As UInt16, ByVal TagTenthMin As UInt16, ByVal SpheraID As UInt32)
        MyBase.New()
        ' Memory starts as a zero PC and a zeroed word array (the bound is the count minus one);
        ' the setters below write into this buffer, so it must exist first.
        InitNApexTag(NumBits, 0, New UInt16(WordsForNumBits(NumBits) - 1) {})
        ' Setting FilterValue first replaces the zero PC with one carrying the word count, toggle
        ' bit and AFI.
        Me.FilterValue = FilterValue
        Me.TagType = TagType
        Me.FacilityID = FacilityID
        Me.ChemicalArea = ChemicalArea
        Me.Station = Station
        Me.TagYear = TagYear
        Me.TagDOY = TagDOY
        Me.TagHour = TagHour
        Me.TagMinute = TagMinute
        Me.TagTenthMin = TagTenthMin
        Me.SpheraID = SpheraID
    End Sub

#End Region

End Class
