''' <summary>
''' Stand-in for the assembly's hidden string table, whose data is not in the sources. Nothing is decoded:
''' each member returns its own name (a neutral key), except where a caller needs a value of a given form
''' (a separator, a format string, a crypto or member name used through CallByName, hex-digit bounds,
''' padding, a registry sub-key piece, a version number); those are self-chosen stand-in values.
''' </summary>
Friend Class StringTable

    Friend Shared Function DecodeStringAt0Len26() As String
        Return "DecodeStringAt0Len26"
    End Function

    Friend Shared Function DecodeStringAt0Len40() As String
        Return "DecodeStringAt0Len40"
    End Function

    Friend Shared Function DecodeStringAt106Len2() As String
        ' Together with "[" returned by DecodeStringAt2760Len16, this gives an opening and closing
        ' bracket pair.
        Return "]" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt126Len4() As String
        Return "DecodeStringAt126Len4"
    End Function

    Friend Shared Function DecodeStringAt128Len2() As String
        Return "DecodeStringAt128Len2"
    End Function

    Friend Shared Function DecodeStringAt130Len46() As String
        Return "DecodeStringAt130Len46"
    End Function

    Friend Shared Function DecodeStringAt168Len2() As String
        Return "." 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt344Len8() As String
        Return "DecodeStringAt344Len8"
    End Function

    Friend Shared Function DecodeStringAt388Len6() As String
        ' "RC2", "TripleDES", "DES" and "Rijndael" match algorithm names that
        ' SymmetricAlgorithm.Create(String) resolves in .NET Framework.
        Return "RC2" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt388Len48() As String
        Return "DecodeStringAt388Len48"
    End Function

    Friend Shared Function DecodeStringAt466Len10() As String
        Return "DecodeStringAt466Len10"
    End Function

    Friend Shared Function DecodeStringAt604Len46() As String
        Return "DecodeStringAt604Len46"
    End Function

    Friend Shared Function DecodeStringAt822Len32() As String
        Return "DecodeStringAt822Len32"
    End Function

    Friend Shared Function DecodeStringAt1002Len14() As String
        Return "DecodeStringAt1002Len14"
    End Function

    Friend Shared Function DecodeStringAt1024Len18() As String
        Return "TripleDES" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1024Len60() As String
        Return "DecodeStringAt1024Len60"
    End Function

    Friend Shared Function DecodeStringAt1036Len6() As String
        Return "DES" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1036Len48() As String
        Return "DecodeStringAt1036Len48"
    End Function

    Friend Shared Function DecodeStringAt1084Len8() As String
        Return "DecodeStringAt1084Len8"
    End Function

    Friend Shared Function DecodeStringAt1140Len2() As String
        ' "A" and "F" here, with "0" and "9", are the bounds of the two hex-digit ranges. Compared
        ' as one-character strings, "A" <= "C" <= "F" holds, while "G" falls outside both 0–9 and
        ' A–F.
        Return "A" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1146Len2() As String
        ' A single backslash, the separator that the registry path pieces below begin with.
        Return "\" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1184Len2() As String
        Return "0" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1262Len26() As String
        Return "DecodeStringAt1262Len26"
    End Function

    Friend Shared Function DecodeStringAt1336Len30() As String
        ' The returned text is used as a member name with CallByName, which resolves late. A
        ' misspelling still compiles but fails at run time with MissingMemberException, and the
        ' same holds for CreateDecryptor, GenerateIV, GenerateKey, IV and Key.
        Return "CreateEncryptor" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1374Len8() As String
        Return "DecodeStringAt1374Len8"
    End Function

    Friend Shared Function DecodeStringAt1388Len26() As String
        Return "DecodeStringAt1388Len26"
    End Function

    Friend Shared Function DecodeStringAt1398Len8() As String
        Return "DecodeStringAt1398Len8"
    End Function

    Friend Shared Function DecodeStringAt1414Len2() As String
        ' A comma, the same separator that the format strings below put between their
        ' placeholders.
        Return "," 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1418Len14() As String
        ' Without a trailing separator, this piece names the sub-key itself.
        Return "\Options" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1418Len16() As String
        ' With the trailing backslash, appending a name gives a nested path. For example, adding
        ' "X" yields "\Options\X".
        Return "\Options\" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt1482Len16() As String
        Return "DecodeStringAt1482Len16"
    End Function

    Friend Shared Function DecodeStringAt1624Len26() As String
        Return "DecodeStringAt1624Len26"
    End Function

    Friend Shared Function DecodeStringAt1650Len14() As String
        Return "DecodeStringAt1650Len14"
    End Function

    Friend Shared Function DecodeStringAt1650Len28() As String
        Return "DecodeStringAt1650Len28"
    End Function

    Friend Shared Function DecodeStringAt1664Len14() As String
        Return "DecodeStringAt1664Len14"
    End Function

    Friend Shared Function DecodeStringAt1678Len114() As String
        Return "DecodeStringAt1678Len114"
    End Function

    Friend Shared Function DecodeStringAt1956Len6() As String
        ' "Key" and "IV" name the key and initialization-vector properties of SymmetricAlgorithm
        ' when they are set or read through CallByName.
        Return "Key" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt2004Len16() As String
        Return "DecodeStringAt2004Len16"
    End Function

    Friend Shared Function DecodeStringAt2064Len12() As String
        Return "DecodeStringAt2064Len12"
    End Function

    Friend Shared Function DecodeStringAt2064Len24() As String
        Return "DecodeStringAt2064Len24"
    End Function

    Friend Shared Function DecodeStringAt2076Len12() As String
        Return "DecodeStringAt2076Len12"
    End Function

    Friend Shared Function DecodeStringAt2106Len2() As String
        ' A single space, while the next two members return runs of 14 and 20 spaces.
        Return " " 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt2106Len28() As String
        ' Fourteen spaces. Because the run is fixed, padding with it always adds exactly 14
        ' characters.
        Return New String(" "c, 14) 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt2106Len40() As String
        ' Twenty spaces, built the same way as the 14-space run above.
        Return New String(" "c, 20) 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt2146Len16() As String
        Return "DecodeStringAt2146Len16"
    End Function

    Friend Shared Function DecodeStringAt2174Len8() As String
        Return "DecodeStringAt2174Len8"
    End Function

    Friend Shared Function DecodeStringAt2204Len86() As String
        Return "DecodeStringAt2204Len86"
    End Function

    Friend Shared Function DecodeStringAt2290Len44() As String
        Return "DecodeStringAt2290Len44"
    End Function

    Friend Shared Function DecodeStringAt2334Len26() As String
        Return "DecodeStringAt2334Len26"
    End Function

    Friend Shared Function DecodeStringAt2360Len32() As String
        Return "DecodeStringAt2360Len32"
    End Function

    Friend Shared Function DecodeStringAt2456Len22() As String
        Return "DecodeStringAt2456Len22"
    End Function

    Friend Shared Function DecodeStringAt2478Len50() As String
        Return "DecodeStringAt2478Len50"
    End Function

    Friend Shared Function DecodeStringAt2528Len16() As String
        Return "DecodeStringAt2528Len16"
    End Function

    Friend Shared Function DecodeStringAt2740Len2() As String
        ' A hyphen, one character like the other separator members.
        Return "-" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt2758Len2() As String
        Return "9" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt2760Len16() As String
        Return "[" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt2810Len4() As String
        Return "DecodeStringAt2810Len4"
    End Function

    Friend Shared Function DecodeStringAt2816Len22() As String
        Return "DecodeStringAt2816Len22"
    End Function

    Friend Shared Function DecodeStringAt2940Len12() As String
        Return "DecodeStringAt2940Len12"
    End Function

    Friend Shared Function DecodeStringAt2952Len60() As String
        Return "DecodeStringAt2952Len60"
    End Function

    Friend Shared Function DecodeStringAt3012Len30() As String
        ' A composite format with three placeholders. String.Format with "a", "b", "c" gives
        ' "a,b,c", and passing only two arguments throws FormatException.
        Return "{0},{1},{2}" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt3226Len64() As String
        Return "DecodeStringAt3226Len64"
    End Function

    Friend Shared Function DecodeStringAt3290Len14() As String
        ' Two placeholders. For example, String.Format with 1 and 2 gives "1,2".
        Return "{0},{1}" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt3290Len54() As String
        ' Seven comma-separated placeholders, so String.Format needs at least seven arguments
        ' here.
        Return "{0},{1},{2},{3},{4},{5},{6}" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt3346Len6() As String
        Return "DecodeStringAt3346Len6"
    End Function

    Friend Shared Function DecodeStringAt3346Len26() As String
        Return "DecodeStringAt3346Len26"
    End Function

    Friend Shared Function DecodeStringAt3450Len30() As String
        Return "DecodeStringAt3450Len30"
    End Function

    Friend Shared Function DecodeStringAt3584Len14() As String
        Return "DecodeStringAt3584Len14"
    End Function

    Friend Shared Function DecodeStringAt4208Len102() As String
        Return "DecodeStringAt4208Len102"
    End Function

    Friend Shared Function DecodeStringAt4702Len36() As String
        Return "DecodeStringAt4702Len36"
    End Function

    Friend Shared Function DecodeStringAt4928Len14() As String
        Return "DecodeStringAt4928Len14"
    End Function

    Friend Shared Function DecodeStringAt4928Len32() As String
        Return "DecodeStringAt4928Len32"
    End Function

    Friend Shared Function DecodeStringAt4960Len42() As String
        Return "DecodeStringAt4960Len42"
    End Function

    Friend Shared Function DecodeStringAt4962Len6() As String
        Return "DecodeStringAt4962Len6"
    End Function

    Friend Shared Function DecodeStringAt5100Len10() As String
        Return "DecodeStringAt5100Len10"
    End Function

    Friend Shared Function DecodeStringAt5144Len16() As String
        ' A single placeholder, so the result is just the first argument as text. For example, 5
        ' becomes "5".
        Return "{0}" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt5228Len16() As String
        ' The sub-key piece without a trailing separator. The next member returns the same piece
        ' with the separator appended.
        Return "\Licenses" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt5228Len18() As String
        ' With the trailing backslash, appending a name gives, for example, "\Licenses\X".
        Return "\Licenses\" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt5288Len26() As String
        Return "DecodeStringAt5288Len26"
    End Function

    Friend Shared Function DecodeStringAt5314Len16() As String
        Return "DecodeStringAt5314Len16"
    End Function

    Friend Shared Function DecodeStringAt5544Len58() As String
        Return "DecodeStringAt5544Len58"
    End Function

    Friend Shared Function DecodeStringAt5658Len28() As String
        Return "DecodeStringAt5658Len28"
    End Function

    Friend Shared Function DecodeStringAt5686Len32() As String
        Return "DecodeStringAt5686Len32"
    End Function

    Friend Shared Function DecodeStringAt5738Len40() As String
        Return "DecodeStringAt5738Len40"
    End Function

    Friend Shared Function DecodeStringAt5778Len30() As String
        Return "CreateDecryptor" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt5946Len20() As String
        Return "GenerateIV" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt5962Len4() As String
        Return "IV" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt5986Len44() As String
        Return "DecodeStringAt5986Len44"
    End Function

    Friend Shared Function DecodeStringAt6038Len54() As String
        Return "DecodeStringAt6038Len54"
    End Function

    Friend Shared Function DecodeStringAt6164Len22() As String
        Return "GenerateKey" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt6264Len32() As String
        Return "DecodeStringAt6264Len32"
    End Function

    Friend Shared Function DecodeStringAt6506Len56() As String
        Return "DecodeStringAt6506Len56"
    End Function

    Friend Shared Function DecodeStringAt6562Len24() As String
        Return "DecodeStringAt6562Len24"
    End Function

    Friend Shared Function DecodeStringAt6640Len20() As String
        Return "DecodeStringAt6640Len20"
    End Function

    Friend Shared Function DecodeStringAt6766Len94() As String
        Return "DecodeStringAt6766Len94"
    End Function

    Friend Shared Function DecodeStringAt6860Len36() As String
        Return "DecodeStringAt6860Len36"
    End Function

    Friend Shared Function DecodeStringAt6978Len80() As String
        Return "DecodeStringAt6978Len80"
    End Function

    Friend Shared Function DecodeStringAt7058Len60() As String
        Return "DecodeStringAt7058Len60"
    End Function

    Friend Shared Function DecodeStringAt7118Len18() As String
        Return "DecodeStringAt7118Len18"
    End Function

    Friend Shared Function DecodeStringAt7300Len110() As String
        Return "DecodeStringAt7300Len110"
    End Function

    Friend Shared Function DecodeStringAt7628Len22() As String
        ' Joins two values with a dot. For example, String.Format with 2 and 1 gives "2.1".
        Return "{0}.{1}" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt7718Len40() As String
        Return "DecodeStringAt7718Len40"
    End Function

    Friend Shared Function DecodeStringAt7796Len8() As String
        Return "DecodeStringAt7796Len8"
    End Function

    Friend Shared Function DecodeStringAt7804Len20() As String
        Return "DecodeStringAt7804Len20"
    End Function

    Friend Shared Function DecodeStringAt7868Len28() As String
        Return "DecodeStringAt7868Len28"
    End Function

    Friend Shared Function DecodeStringAt8020Len44() As String
        Return "DecodeStringAt8020Len44"
    End Function

    Friend Shared Function DecodeStringAt8064Len2() As String
        Return "F" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt8242Len30() As String
        Return "DecodeStringAt8242Len30"
    End Function

    Friend Shared Function DecodeStringAt8272Len14() As String
        Return "DecodeStringAt8272Len14"
    End Function

    Friend Shared Function DecodeStringAt8304Len24() As String
        Return "DecodeStringAt8304Len24"
    End Function

    Friend Shared Function DecodeStringAt8328Len42() As String
        Return "DecodeStringAt8328Len42"
    End Function

    Friend Shared Function DecodeStringAt8370Len74() As String
        Return "DecodeStringAt8370Len74"
    End Function

    Friend Shared Function DecodeStringAt8472Len40() As String
        Return "DecodeStringAt8472Len40"
    End Function

    Friend Shared Function DecodeStringAt8894Len20() As String
        Return "DecodeStringAt8894Len20"
    End Function

    Friend Shared Function DecodeStringAt8966Len42() As String
        Return "DecodeStringAt8966Len42"
    End Function

    Friend Shared Function DecodeStringAt9008Len4() As String
        ' A one-character numeric string, "1".
        Return "1" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt9020Len38() As String
        Return "DecodeStringAt9020Len38"
    End Function

    Friend Shared Function DecodeStringAt9162Len124() As String
        Return "DecodeStringAt9162Len124"
    End Function

    Friend Shared Function DecodeStringAt9360Len16() As String
        Return "Rijndael" 'stand-in value
    End Function

    Friend Shared Function DecodeStringAt9360Len30() As String
        Return "DecodeStringAt9360Len30"
    End Function

    Friend Shared Function DecodeStringAt9400Len90() As String
        Return "DecodeStringAt9400Len90"
    End Function

    Friend Shared Function DecodeStringAt9490Len48() As String
        Return "DecodeStringAt9490Len48"
    End Function

End Class
