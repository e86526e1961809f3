' Holds one RFID tag observation as a data contract and keeps two views of the tag in step: the
' raw EPC text in mEPCData and the parsed EPCEncoding in mTagId. Setting EPCData parses the text
' into TagId, setting TagId rebuilds the hex text, and TagAsString prefers the parsed URI form,
' falling back to the raw text. Shared helpers turn ObservationType and tag type values into
' display strings. SetObsType and SetTagType accept exactly those strings back, so a value
' survives the round trip, and any unmatched string becomes Unknown.
Imports RenleTro.Selrozo
Imports RenleTro.RFID.EPCglobal.TDS
Imports RenroNex.Selrozo.TagStructure


<Serializable(), Runtime.Serialization.DataContract()> _
Public Class Observation

    ''' <summary>
    ''' Members marked IsRequired must be present in incoming data or DataContractSerializer rejects
    ''' the message; optional ones such as SerializedTID, Antenna, RSSI and UserId may be absent and
    ''' then keep their type's default value.
    ''' </summary>
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=0)> Public RecordId As Long
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=1)> Public ObservationTime As DateTime
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=3)> Public SerializedTID As String
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=4)> Public Antenna As Integer
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=5)> Public RSSI As Integer
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=6)> Public StationName As String
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=7)> Public ObsType As ObservationType
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=8)> Public UserId As String
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=9)> Public TagFilterValue As Short
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=10)> Public TagType As Integer
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=11)> Public Facility As Integer
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=12)> Public ChemArea As Integer
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=13)> Public SpheraID As Integer
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=14)> Public CASNumber As String
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=15)> Public ErrorCode As Integer
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=16)> Public FromFacility As Integer
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=17)> Public FromChemArea As Integer
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=18)> Public Code1 As String
    <Runtime.Serialization.DataMember(IsRequired:=False, Order:=19)> Public Notes As String

    ' Used with Windows Phone RFID & Orderpicker apps for EF ignored tag observations.
    '  These fields are more widely used for Filtered tag observations
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=20)> Public FieldName As String
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=21)> Public FieldValue As String

    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=22)> Public Name As String
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=23)> Public SelrozoImport As Boolean
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=24)> Public MfrId As Integer
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=25)> Public MfrName As String
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=26)> Public Status As String
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=27)> Public Quantity As Integer
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=28)> Public UOM As String
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=29)> Public ConsumeDate As DateTime
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=30)> Public ApprovedUse As String

    ''' <summary>
    ''' These backing fields are shared by EPCData, TagId, XmlTagId and Clone; mTagId is not a data
    ''' member, so after deserialization it holds a tag only because the EPCData setter rebuilt it.
    ''' </summary>
    Protected mEPCData As String
    Protected mTagId As EPCEncoding
    Protected mDfltDate As DateTime

    Public Sub New()
        mDfltDate = New DateTime(1901, 1, 1)
    End Sub

    ''' <summary>
    ''' Order 2 places this property between ObservationTime and SerializedTID, and because the
    ''' serializer assigns it through the setter, an incoming EPC string is parsed into TagId during
    ''' deserialization.
    ''' </summary>
    <Runtime.Serialization.DataMember(IsRequired:=True, Order:=2)> _
    Public Property EPCData As String
        Get
            Return mEPCData
        End Get
        Set(value As String)
            If Not String.IsNullOrEmpty(value) Then
                ' Going through the TagId property clears both fields first; VB passes a property
                ' ByRef as copy-in/copy-out, so whatever TryParse leaves in the argument is
                ' written back through the TagId setter, which may replace mEPCData with the hex
                ' form.
                TagId = Nothing
                EPCEncodingFactory.TryParse(value, TagId)
                ' Assigned last so the caller's exact text wins over any hex string the TagId
                ' setter produced; moved above the parse it would be overwritten. The raw text is
                ' kept whether or not parsing succeeds.
                mEPCData = value
            Else
                ' Nothing and the empty string both clear the pair, so an empty EPC never leaves
                ' an earlier TagId behind.
                mEPCData = Nothing
                mTagId = Nothing
            End If
        End Set
    End Property

    <System.Xml.Serialization.XmlIgnore()> _
    Public Property TagId As EPCEncoding
        Get
            Return mTagId
        End Get
        Set(value As EPCEncoding)
            ' A non-null tag also rewrites mEPCData as its full hex string, so EPCData and TagId
            ' agree after either one is set.
            If value IsNot Nothing Then
                mTagId = value
                mEPCData = mTagId.GetHexStringFull()
            Else
                mTagId = Nothing
                mEPCData = Nothing
            End If
        End Set
    End Property

    <System.Xml.Serialization.XmlElement("TagId")> _
    Protected Property XmlTagId As String
        Get
            Return mTagId.ToString()
        End Get
        Set(value As String)
            ' Parses straight into the field, so unlike the EPCData setter this leaves mEPCData as
            ' it was.
            mTagId = Nothing
            EPCEncodingFactory.TryParse(value, mTagId)
        End Set
    End Property

    Public ReadOnly Property TagAsString As String
        Get
            ' A parsed tag is shown in tag URI form; with no parsed tag the raw EPC text is
            ' returned, which is Nothing when none was set.
            If mTagId IsNot Nothing Then
                Return mTagId.GetTagUriString()
            Else
                Return mEPCData
            End If
        End Get
    End Property

    ''' <summary>
    ''' Each ObservationType maps to one fixed string that SetObsType maps back. Aliases share
    ''' values with their targets, so ObservationTypeToString(ObservationType.TagPrint) returns the
    ''' same string as Initialize.
    ''' </summary>
    Public Shared Function ObservationTypeToString(ObsType As ObservationType) As String
        Select Case ObsType
            Case ObservationType.Initialize
                Return "STR_7972"
            Case ObservationType.Visibility
                Return "STR_7978"
            Case ObservationType.Transfer
                Return "STR_7984"
            Case ObservationType.Consumed
                Return "STR_7992"
            Case ObservationType.Unknown
                Return "STR_8004"
            Case ObservationType.TagDelete
                Return "TagDelete"
            ' Reached only by values outside the enum, for example CType(9, ObservationType).
            Case Else
                Return "STR_8016"
        End Select
    End Function

    Public ReadOnly Property ObsTypeAsString As String
        Get
            Return If(ObservationTypeToString(ObsType), "STR_8016")
        End Get
    End Property

    ''' <summary>
    ''' Feeding back the output of ObservationTypeToString restores the type, e.g. the string for
    ''' Transfer sets ObsType to 2; any other text, including the Case Else string of
    ''' ObservationTypeToString, becomes Unknown.
    ''' </summary>
    Public Sub SetObsType(value As String)
        Select Case value
            Case "STR_7972"
                ObsType = ObservationType.Initialize
            Case "STR_7978"
                ObsType = ObservationType.Visibility
            Case "STR_7984"
                ObsType = ObservationType.Transfer
            Case "STR_7992"
                ObsType = ObservationType.Consumed
            Case "STR_8004"
                ObsType = ObservationType.Unknown
            Case "TagDelete"
                ObsType = ObservationType.TagDelete
            Case Else
                ObsType = ObservationType.Unknown
        End Select
    End Sub

    ''' <summary>
    ''' Builds a new instance from the current values, assigning the protected mEPCData and mTagId
    ''' directly so no parsing runs; EPCEncoding is a reference type, so the copy shares the
    ''' original's tag object.
    ''' </summary>
    Public Function Clone() As Observation
        Return New Observation With {.ObservationTime = ObservationTime, .mEPCData = mEPCData, .SerializedTID = SerializedTID,
                                     .Antenna = Antenna, .RSSI = RSSI, .StationName = StationName, .ObsType = ObsType,
                                     .UserId = UserId, .TagFilterValue = TagFilterValue, .TagType = TagType,
                                     .Facility = Facility, .ChemArea = ChemArea, .SpheraID = SpheraID, .CASNumber = CASNumber,
                                     .ErrorCode = ErrorCode, .FromFacility = FromFacility, .FromChemArea = FromChemArea,
                                     .Code1 = Code1, .Notes = Notes, .FieldName = FieldName, .FieldValue = FieldValue, .mTagId = mTagId,
                                     .Name = Name, .SelrozoImport = SelrozoImport, .MfrId = MfrId, .MfrName = MfrName,
                                     .Status = Status, .Quantity = Quantity, .UOM = UOM, .ConsumeDate = ConsumeDate,
                                     .ApprovedUse = ApprovedUse}
    End Function

    ''' <summary>
    ''' Unknown and every unlisted value give the same string, so different unrecognized tag types
    ''' cannot be told apart afterwards.
    ''' </summary>
    Public Shared Function TagTypeToString(TagType As LabTrk128.Tag_Type) As Object
        Select Case TagType
            Case LabTrk128.Tag_Type.Chemical
                Return "STR_8022"
            Case LabTrk128.Tag_Type.Location
                Return "STR_8036"
            Case LabTrk128.Tag_Type.User
                Return "STR_8056"
            Case LabTrk128.Tag_Type.Unknown
                Return "STR_8076"
            Case Else
                Return "STR_8076"
        End Select
    End Function

    ''' <summary>
    ''' TagType is stored as an Integer; only the strings produced for Chemical, Location and User
    ''' restore those values, and anything else, including the Unknown string, yields Unknown.
    ''' </summary>
    Public Sub SetTagType(value As String)
        Select Case value
            Case "STR_8022"
                TagType = LabTrk128.Tag_Type.Chemical
            Case "STR_8036"
                TagType = LabTrk128.Tag_Type.Location
            Case "STR_8056"
                TagType = LabTrk128.Tag_Type.User
            Case Else
                TagType = LabTrk128.Tag_Type.Unknown
        End Select
    End Sub

    ''' <summary>
    ''' Arguments are positional: index 0 is ObservationTime, 1 the TagAsString text, 9 the tag type
    ''' string and 16 the raw mEPCData. TagType is cast to LabTrk128.Tag_Type first, and because
    ''' ObsType.ToString sees aliased names sharing values, value 1 may print as Initialize or
    ''' TagPrint.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return String.Format("STR_8094", ObservationTime, TagAsString, SerializedTID, Antenna.ToString(), RSSI.ToString(),
                             StationName, ObsType.ToString(), UserId, TagFilterValue.ToString(),
                             TagTypeToString(CType(TagType, LabTrk128.Tag_Type)), Facility.ToString(), ChemArea.ToString(),
                             SpheraID.ToString(), CASNumber, ErrorCode.ToString(), Code1, mEPCData)
    End Function

    Public Enum ObservationType As Integer
        Unknown = 0
        Initialize = 1
        Transfer = 2
        Visibility = 3
        Consumed = 4
        ' The Lab Monitor's names: a printed tag initializes its asset, an item move is a
        ' transfer and an item delete is consumed. A tag delete (killed tag) retires the asset.
        TagPrint = Initialize
        ItemMove = Transfer
        ItemDelete = Consumed
        ''' <summary>
        ''' TagDelete is the only member after Consumed with a new value rather than an alias, and
        ''' both string helpers name it explicitly.
        ''' </summary>
        TagDelete = 5
    End Enum

End Class
