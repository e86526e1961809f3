Imports RenleTro.Utility

Namespace RFID.EPCglobal.TDS

    ''' <summary>
    ''' An EPC bank content as the reader and the tag layouts see it: a protocol control word and
    ''' the EPC words, with hex and URI forms.
    ''' </summary>
    Public MustInherit Class EPCEncoding

        ''' <summary>The Gen2 protocol control word.</summary>
        Public MustOverride ReadOnly Property ProtocolControl As UInt16

        ''' <summary>A copy of the EPC words (without the PC word).</summary>
        Public MustOverride Function GetEPCData() As UInt16()

        ''' <summary>The PC word followed by the EPC words.</summary>
        Public Overridable Function GetFullData() As UInt16()
            Return ArrayEx.Concat(New UInt16() {ProtocolControl}, 1, GetEPCData(), GetEPCData().Length)
        End Function

        ''' <summary>The formatted hex form "PPPP-EEEE...": the PC word, a hyphen, the EPC words.</summary>
        Public Overridable Function GetHexString() As String
            Return ProtocolControl.ToString("X4") & "-" & GetEPCData().AsString("", "X4")
        End Function

        ''' <summary>The full hex form: the PC word and the EPC words as one run of hex digits.</summary>
        Public Overridable Function GetHexStringFull() As String
            Return GetFullData().AsString("", "X4")
        End Function

        ''' <summary>
        ''' The raw URI of EPC Tag Data Standard: urn:epc:raw:Length.xHex, or with the toggle bit
        ''' set urn:epc:raw:Length.xAFI.xHex.
        ''' </summary>
        Public Function GetRawUriString() As String
            Dim Data() As UInt16 = GetEPCData()
            Dim Hex As String = Data.AsString("", "X4")
            If Functions.GetNSIToggleBitFromPC(ProtocolControl) Then
                Return String.Format("urn:epc:raw:{0}.x{1:X2}.x{2}", Data.Length * 16, Functions.GetAFIFromPC(ProtocolControl), Hex)
            End If
            Return String.Format("urn:epc:raw:{0}.x{1}", Data.Length * 16, Hex)
        End Function

        ''' <summary>The tag URI; a layout that knows its fields gives its own, others the raw URI.</summary>
        Public Overridable Function GetTagUriString() As String
            Return GetRawUriString()
        End Function

        Public Overrides Function ToString() As String
            Return GetHexString()
        End Function

    End Class

End Namespace
