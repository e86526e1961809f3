Namespace RFID.EPCglobal.TDS

    ''' <summary>
    ''' A tag whose EPC bank holds an ISO 15961 application (toggle bit set) laid out by its own
    ''' scheme instead of an EPCglobal one. Each layout comes with a NonEPCTagSubFactory.
    ''' </summary>
    Public MustInherit Class NonEPCTag
        Inherits EPCMemory

        Protected Sub New()
            MyBase.New()
        End Sub

        Protected Sub New(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16)
            MyBase.New(Gen2PC, EPCData)
        End Sub

    End Class

    ''' <summary>
    ''' Makes the tags of one non-EPC layout: it tells which AFIs and which tag URIs are its own
    ''' and builds the tag from EPC bank data or from a URI.
    ''' </summary>
    Public MustInherit Class NonEPCTagSubFactory

        Protected Sub New()
        End Sub

        Public MustOverride Function IsValidAFI(ByVal AFI As Byte) As Boolean
        Public MustOverride Function IsValidTagEncoding(ByVal Uri As String) As Boolean
        Public MustOverride Function Create(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16) As NonEPCTag
        Public MustOverride Function Create(ByVal NumBits As Integer, ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16) As NonEPCTag
        Public MustOverride Function ParseTagEncodingUri(ByVal Uri As String) As NonEPCTag

    End Class

    ''' <summary>
    ''' The registry of non-EPC layouts. Sub-factories are tried in the order they were
    ''' registered: by AFI for EPC bank data, by URI for tag URIs.
    ''' </summary>
    Public NotInheritable Class NonEPCTagFactory

        Private Shared ReadOnly mSubFactories As New List(Of NonEPCTagSubFactory)

        Private Sub New()
        End Sub

        ''' <summary>Adds a sub-factory; registering the same one again has no effect.</summary>
        Public Shared Sub Register(ByVal SubFactory As NonEPCTagSubFactory)
            If SubFactory Is Nothing Then Throw New ArgumentNullException("SubFactory")
            SyncLock mSubFactories
                If Not mSubFactories.Contains(SubFactory) Then mSubFactories.Add(SubFactory)
            End SyncLock
        End Sub

        Private Shared Function SubFactories() As NonEPCTagSubFactory()
            SyncLock mSubFactories
                Return mSubFactories.ToArray()
            End SyncLock
        End Function

        ''' <summary>
        ''' The tag from the first sub-factory that takes the PC word's AFI and builds a tag from
        ''' the data, or Nothing when none does.
        ''' </summary>
        Public Shared Function Create(ByVal Gen2PC As UInt16, ByVal EPCData() As UInt16) As NonEPCTag
            Dim AFI As Byte = Functions.GetAFIFromPC(Gen2PC)
            For Each SubFactory In SubFactories()
                If SubFactory.IsValidAFI(AFI) Then
                    Dim Tag As NonEPCTag = Nothing
                    Try
                        Tag = SubFactory.Create(Gen2PC, EPCData)
                    Catch ex As Exception
                        Tag = Nothing
                    End Try
                    If Tag IsNot Nothing Then Return Tag
                End If
            Next
            Return Nothing
        End Function

        ''' <summary>
        ''' The tag from the first sub-factory that takes the URI, or Nothing when none takes it.
        ''' The sub-factory's exception for a URI it takes but cannot build passes on.
        ''' </summary>
        Public Shared Function ParseTagEncodingUri(ByVal Uri As String) As NonEPCTag
            For Each SubFactory In SubFactories()
                If SubFactory.IsValidTagEncoding(Uri) Then Return SubFactory.ParseTagEncodingUri(Uri)
            Next
            Return Nothing
        End Function

    End Class

End Namespace
