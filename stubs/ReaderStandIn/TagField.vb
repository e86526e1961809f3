' Stand-in for the RF field of a ThingMagic reader: the tags in front of the antenna are the lines of a text file.

''' <summary>
''' One Gen2 tag as the reader sees it: the EPC bank (StoredCRC, PC word, EPC words), the TID bank
''' and the reserved bank (kill and access passwords).
''' </summary>
Public Class FieldTag
    ''' <summary>Index of the tag's line in the file</summary>
    Public Line As Integer
    Public PC As UShort
    Public EPC() As UShort
    Public TID() As UShort
    Public RSSI As SByte
    Public KillPassword As UInteger
    Public AccessPassword As UInteger

    ''' <summary>
    ''' The PC word the tag gets when the file names none: the EPC length in words in bits 15..11.
    ''' </summary>
    Public ReadOnly Property DefaultPC As UShort
        Get
            Return CUShort(EPC.Length << 11)
        End Get
    End Property

    ''' <summary>
    ''' Gen2 StoredCRC over the PC word and the EPC: CRC-16 polynomial &amp;H1021, preset &amp;HFFFF,
    ''' most significant bit first, complemented.
    ''' </summary>
    Public ReadOnly Property StoredCRC As UShort
        Get
            Dim Crc As Integer = &HFFFF
            For Each Word As UShort In {PC}.Concat(EPC)
                For Bit As Integer = 15 To 0 Step -1
                    Dim Feed As Integer = ((Crc >> 15) Xor (Word >> Bit)) And 1
                    Crc = (Crc << 1) And &HFFFF
                    If Feed = 1 Then Crc = Crc Xor &H1021
                Next
            Next
            Return CUShort(Crc Xor &HFFFF)
        End Get
    End Property

    ''' <summary>
    ''' The words of a memory bank as the tag holds them: 0 reserved, 1 EPC (CRC, PC, EPC), 2 TID,
    ''' 3 user (this tag has none).
    ''' </summary>
    Public Function Bank(ByVal Number As Integer) As UShort()
        Select Case Number
            Case 0
                Return {CUShort(KillPassword >> 16), CUShort(KillPassword And &HFFFF), CUShort(AccessPassword >> 16), CUShort(AccessPassword And &HFFFF)}
            Case 1
                Return {StoredCRC, PC}.Concat(EPC).ToArray()
            Case 2
                Return TID
            Case Else
                Return New UShort() {}
        End Select
    End Function

    Public ReadOnly Property EPCHex As String
        Get
            Return TagField.ToHex(EPC)
        End Get
    End Property
End Class

''' <summary>
''' The tag field file. One tag a line, fields separated by blanks:
'''   EPC TID RSSI [KILL [ACCESS [PC]]]
''' EPC and TID in hex (whole 16-bit words), RSSI in dBm, the kill and access passwords as 8 hex
''' digits (default 00000000), PC as 4 hex digits (default: the EPC length in bits 15..11).
''' Lines starting with # and blank lines are ignored; a killed tag's line is commented out.
''' The file is read again for every tag operation, so edits take effect at the next inventory.
''' </summary>
Public Class TagField

    Private ReadOnly mPath As String
    Private mLines As List(Of String)

    Public Sub New(ByVal Path As String)
        mPath = Path
        If Not File.Exists(mPath) Then
            File.WriteAllText(mPath, "# Tag field of the stand-in reader: EPC TID RSSI [KILL [ACCESS [PC]]], one tag a line" & vbLf)
        End If
    End Sub

    Public ReadOnly Property Path As String
        Get
            Return mPath
        End Get
    End Property

    ''' <summary>
    ''' Read the tags now in the field. A line that does not parse is reported and skipped.
    ''' </summary>
    Public Function Load() As List(Of FieldTag)
        Dim Tags As New List(Of FieldTag)
        mLines = File.ReadAllLines(mPath).ToList()
        For i As Integer = 0 To mLines.Count - 1
            Dim Text As String = mLines(i).Trim()
            If Text.Length = 0 OrElse Text.StartsWith("#") Then Continue For
            Dim f() As String = Text.Split({" "c, vbTab}, StringSplitOptions.RemoveEmptyEntries)
            Try
                Dim Tag As New FieldTag With {.Line = i, .EPC = ParseHex(f(0)), .TID = ParseHex(f(1)), .RSSI = SByte.Parse(f(2))}
                If f.Length > 3 Then Tag.KillPassword = Convert.ToUInt32(f(3), 16)
                If f.Length > 4 Then Tag.AccessPassword = Convert.ToUInt32(f(4), 16)
                Tag.PC = If(f.Length > 5, Convert.ToUInt16(f(5), 16), Tag.DefaultPC)
                Tags.Add(Tag)
            Catch ex As Exception
                Console.Error.WriteLine("{0}:{1}: skipped, not EPC TID RSSI [KILL [ACCESS [PC]]]: {2}", mPath, i + 1, Text)
            End Try
        Next
        Return Tags
    End Function

    ''' <summary>
    ''' Write a changed tag back to its line of the file as last loaded.
    ''' </summary>
    Public Sub Save(ByVal Tag As FieldTag)
        Dim Text As String = String.Format("{0} {1} {2} {3:X8} {4:X8}", ToHex(Tag.EPC), ToHex(Tag.TID), Tag.RSSI, Tag.KillPassword, Tag.AccessPassword)
        If Tag.PC <> Tag.DefaultPC Then Text &= String.Format(" {0:X4}", Tag.PC)
        mLines(Tag.Line) = Text
        File.WriteAllLines(mPath, mLines)
    End Sub

    ''' <summary>
    ''' A killed tag no longer answers: its line is commented out.
    ''' </summary>
    Public Sub Kill(ByVal Tag As FieldTag)
        mLines(Tag.Line) = "#killed " & mLines(Tag.Line)
        File.WriteAllLines(mPath, mLines)
    End Sub

    Public Shared Function ParseHex(ByVal Hex As String) As UShort()
        If Hex.Length Mod 4 <> 0 Then Throw New FormatException("not whole words")
        Return Enumerable.Range(0, Hex.Length \ 4).Select(Function(i) Convert.ToUInt16(Hex.Substring(i * 4, 4), 16)).ToArray()
    End Function

    Public Shared Function ToHex(ByVal Words() As UShort) As String
        Return String.Concat(Words.Select(Function(w) w.ToString("X4")))
    End Function

End Class
