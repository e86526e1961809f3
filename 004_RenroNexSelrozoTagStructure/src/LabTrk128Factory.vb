' Provides a singleton subfactory that lets NonEPCTagFactory recognise LabTrk128 tags by AFI or
' URI and build them from raw PC and EPC words or from a tag URI. The shared constructor creates
' the instance, Register hands it to NonEPCTagFactory, and each check or Create call delegates to
' LabTrk128's own validation and parsing.
#Region "Imports"
Imports System.Text.RegularExpressions
Imports RenleTro.RFID.EPCglobal.TDS
#End Region


<CLSCompliant(FALSE)> _
Public Class LabTrk128Factory
    Inherits RenleTro.RFID.EPCglobal.TDS.NonEPCTagSubFactory


#Region "Constructors"

    Shared Sub New()
        mInstance = New LabTrk128Factory()
    End Sub

    Protected Sub New()
        MyBase.New()
    End Sub

#End Region

#Region "Properties"

    Public Shared ReadOnly Property Instance() As LabTrk128Factory
        Get
            Return mInstance
        End Get
    End Property

#End Region

#Region "Public Functions"
    Public Shared Sub Register()
        RenleTro.RFID.EPCglobal.TDS.NonEPCTagFactory.Register(mInstance)
    End Sub

    ''' <summary>
    ''' Accepts exactly 0x08, 0x09 and 0x0A, the same AFIs as LabTrk128.IsValidGen2PC.
    ''' </summary>
    Public Overrides Function IsValidAFI(ByVal AFI As Byte) As Boolean
        Select Case AFI
            Case LabTrk128.FilterValueToAFI(LabTrk128.FilterValues.SingleItem), _
                 LabTrk128.FilterValueToAFI(LabTrk128.FilterValues.Grouping), _
                 LabTrk128.FilterValueToAFI(LabTrk128.FilterValues.Pallet)
                Return True
            Case Else
                Return False
        End Select
    End Function
    Public Overrides Function IsValidTagEncoding(ByVal Uri As String) As Boolean
        ' Only the full urn:napex:tag: form matches; the short labtrk-128: form is not recognised
        ' here.
        Return Regex.IsMatch(Uri, LabTrk128.UriRegexPatternTag)
    End Function
    Public Overrides Function Create(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16) As NonEPCTag
        Return Create(-1, Gen2PC, EPCData)
    End Function

    ''' <summary>
    ''' NumBits is not read; size is checked through IsValidGen2PC's word count. A bad PC or a tag
    ''' failing IsValid gives Nothing.
    ''' </summary>
    Public Overrides Function Create(ByVal NumBits As Integer, ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16) As NonEPCTag
        If LabTrk128.IsValidGen2PC(Gen2PC) = False Then Return Nothing
        Dim Tag As New LabTrk128(Gen2PC, EPCData)
        If Tag.IsValid = False Then Tag = Nothing
        Return Tag
    End Function

    Public Overrides Function ParseTagEncodingUri(ByVal Uri As String) As NonEPCTag
        ' An invalid URI throws instead of returning Nothing.
        Return LabTrk128.ParseTagEncodingURI(Uri)
    End Function

#End Region

#Region "Members"

    Protected Shared mInstance As LabTrk128Factory
#End Region

End Class
