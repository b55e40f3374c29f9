''' <summary>
''' Provides shared string transformations: one selects characters according to the set bits of a
''' mask byte, and the others rewrite text by removing, replacing or wrapping it with fixed strings
''' from StringTable.
''' </summary>
Friend Class TextHelpers
    Friend Shared Function FilterByMask(ByVal text As String, ByVal mask As Byte) As String
        Dim filter As Byte = &H80 'filter
        Dim sb As New System.Text.StringBuilder()
        ' In Visual Basic, Nothing also compares equal to "", so null input returns an empty
        ' string as well.
        If text = "" Then
            Return ""
        End If
        ' If the text is too short, Substring throws at the first selected index past its end, and
        ' the catch returns the characters gathered so far; for example, "ABC" with 170 gives
        ' "AC".
        Try
            Dim index As Integer = 0
            ' Bit 7 of the mask is tested first and maps to index 0, while bit 0 maps to index 7,
            ' so only the first eight characters can be picked; for example, mask 170 (10101010)
            ' on "ABCDEFGH" gives "ACEG".
            Do While (index <= 7)
                If (mask And filter) <> 0 Then
                    sb.Append(text.Substring(index, 1))
                End If
                filter = filter >> 1
                index = index + 1
            Loop
        Catch ex As Exception
        End Try
        Return sb.ToString()
    End Function

    Friend Shared Function NormalizeText(ByVal text As String) As String
        Dim result As String = text
        ' All removals run before the wrap, so the prefix and suffix added afterwards are never
        ' stripped themselves.
        result = result.Replace(StringTable.DecodeStringAt2064Len12(), "")
        result = result.Replace(StringTable.DecodeStringAt2076Len12(), "")
        result = result.Replace(StringTable.DecodeStringAt1650Len14(), "")
        result = result.Replace(StringTable.DecodeStringAt1664Len14(), "")
        result = StringTable.DecodeStringAt2064Len24() & result & StringTable.DecodeStringAt1650Len28()

        Return result
    End Function

    Friend Shared Function StripMarkers(ByVal text As String) As String
        Dim index As Long
        Dim result As String = text
        result = result.Replace(StringTable.DecodeStringAt128Len2(), StringTable.DecodeStringAt126Len4())

        ' The second replacement runs only when the searched table string is absent from the text
        ' produced by the first replacement.
        index = result.IndexOf(StringTable.DecodeStringAt2064Len12())
        If index < 0 Then
            result = result.Replace(StringTable.DecodeStringAt126Len4(), StringTable.DecodeStringAt1374Len8())
        End If

        Return result
    End Function
End Class
