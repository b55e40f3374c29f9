Imports System.IO
Imports System.Text
Imports System.Security
Imports System.Security.Cryptography
Imports System.Runtime.InteropServices
Imports Microsoft.Win32

''' <summary>
''' Wraps one cipher object that CryptoConfig creates and that is reached only through late-bound
''' CallByName. Its key and IV are kept as strings and, when absent, are loaded from a subkey under
''' HKEY_CURRENT_USER or generated into it.
''' </summary>
Friend Class RegistryCipher
    ''' <summary>
    ''' The same two StringTable strings serve as the registry value names for key and IV and as the
    ''' property names read and set on crypt through CallByName.
    ''' </summary>
    Private Shared ReadOnly keyStringID As String = CStr(StringTable.DecodeStringAt1956Len6())
    Private Shared ReadOnly ivStringID As String = CStr(StringTable.DecodeStringAt5962Len4())

    ' 加密算法名称
    Private cryptoNames(,) As String = { _
        {CStr(StringTable.DecodeStringAt1036Len6()), CStr(StringTable.DecodeStringAt1036Len48())}, _
        {CStr(StringTable.DecodeStringAt1024Len18()), CStr(StringTable.DecodeStringAt1024Len60())}, _
        {CStr(StringTable.DecodeStringAt388Len6()), CStr(StringTable.DecodeStringAt388Len48())}, _
        {CStr(StringTable.DecodeStringAt9360Len16()), CStr(StringTable.DecodeStringAt9360Len30())} _
    }

    ''' <summary>
    ''' Holds the name passed to CryptoConfig. GetKeyIV appends it to RegistryKey, so each algorithm
    ''' name keeps its own key pair in the registry.
    ''' </summary>
    Private _createName As String
    Friend ReadOnly Property CreateName() As String
        Get
            Return _createName
        End Get
    End Property

    ' 密钥保存在注册表中的路径
    Private _registryKey As String = ""
    Friend Property RegistryKey() As String
        Get
            Return _registryKey
        End Get
        Set(ByVal Value As String)
            _registryKey = Value
        End Set
    End Property

    ''' <summary>
    ''' Key and IV are held as text in the form BitConverter.ToString gives when a key is generated,
    ''' which BinStrToByte splits back into bytes.
    ''' </summary>
    Private keyString As String = ""
    Friend WriteOnly Property Key() As String
        Set(ByVal value As String)
            keyString = value
        End Set
    End Property

    Private ivString As String = ""
    Friend WriteOnly Property IV() As String
        Set(ByVal value As String)
            ivString = value
        End Set
    End Property

    ' 加密算法对象
    Private crypt As Object

    ' 构造函数
    Friend Sub New(ByVal index As Integer)
        ' An index outside the rows of cryptoNames throws. If CryptoConfig does not recognize the
        ' name, crypt is Nothing and the first late-bound call on it fails.
        crypt = CryptoConfig.CreateFromName(cryptoNames(index, 0))
        _createName = cryptoNames(index, 0)
    End Sub

    ''' <summary>
    ''' CryptoConfigEnum values 0 to 3 select the same rows of cryptoNames as the Integer overload.
    ''' </summary>
    Friend Sub New(ByVal index As CryptoConfigEnum)
        crypt = CryptoConfig.CreateFromName(cryptoNames(index, 0))
        _createName = cryptoNames(index, 0)
    End Sub

    ''' <summary>
    ''' Accepts any CryptoConfig name, and CreateName then holds exactly this string as the registry
    ''' subkey suffix.
    ''' </summary>
    Friend Sub New(ByVal createName As String)
        crypt = CryptoConfig.CreateFromName(createName)
        _createName = createName
    End Sub

    ''' <summary>
    ''' Inserts the StringTable separator between consecutive 8-character chunks, with none at the
    ''' start, so a 16-character input becomes chunk, separator, chunk. The length must be a
    ''' multiple of 8, because Substring(0, 8) throws on a shorter remainder. An empty input returns
    ''' an empty string.
    ''' </summary>
    Friend Shared Function SplitIntoBlocks(ByVal str As String) As String
        Dim ret As String = ""
        Dim i As Integer

        For i = 0 To str.Length - 1 Step 8
            ret = ret & CStr(IIf(ret.Length = 0, "", StringTable.DecodeStringAt2740Len2()))
            ret = ret & str.Substring(0, 8)
            str = str.Substring(8)
        Next

        Return ret
    End Function

    ''' <summary>
    ''' Checks text laid out by SplitIntoBlocks and returns the warning messages joined together, or
    ''' an empty string when every check passes. Separators are removed one at a time, so each
    ''' offset is measured after earlier removals: for 8 characters, a separator, then 8 characters,
    ''' the offset is 8, 8 Mod 8 is 0, and no warning is set.
    ''' </summary>
    Friend Shared Function NormalizeLines(ByVal str As String) As String
        Dim ret As String = ""
        Dim needWarning As Boolean = False

        While str.IndexOf(CStr(StringTable.DecodeStringAt2740Len2())) > 0
            Dim off As Integer = str.IndexOf(CStr(StringTable.DecodeStringAt2740Len2()))
            If off Mod 8 > 0 Then needWarning = True
            str = str.Substring(0, off) & str.Substring(off + 1)
        End While

        If needWarning Then ret = CStr(StringTable.DecodeStringAt9020Len38())
        ' Length is checked after separators are removed, so 16 remaining characters pass and 17
        ' add the second message.
        If str.Length Mod 8 > 0 Then ret = ret & CStr(StringTable.DecodeStringAt8472Len40())

        Dim flag As Boolean = False
        ' Any character outside both StringTable ranges sets flag, and the third message is added
        ' at most once however many characters fail.
        For i As Integer = 0 To str.Length - 1
            Dim c As String = str.Substring(i, 1)
            If c >= CStr(StringTable.DecodeStringAt1184Len2()) AndAlso c <= CStr(StringTable.DecodeStringAt2758Len2()) Then Continue For
            If c >= CStr(StringTable.DecodeStringAt1140Len2()) AndAlso c <= CStr(StringTable.DecodeStringAt8064Len2()) Then Continue For
            flag = True
        Next

        If flag Then ret = ret & CStr(StringTable.DecodeStringAt2204Len86())

        Return ret
    End Function

    ' 加密函数
    Friend Function EncryptBytes(ByVal data() As Byte) As String
        ' Nothing returns an empty string without touching the key. Otherwise the key pair is
        ' resolved in three stages: fields already set, then the registry, then a freshly
        ' generated pair written back to the registry.
        Dim _return As String = ""

        If data Is Nothing Then
            Return _return
        End If

        '如果密钥信息不全,到注册表中查找
        If (String.IsNullOrEmpty(ivString) Or String.IsNullOrEmpty(keyString)) Then
            ' A registry path is needed only when the key or IV is missing; with both set through
            ' Key and IV, no registry access happens.
            If RegistryKey = "" Then Throw New ApplicationException(CStr(StringTable.DecodeStringAt6978Len80()))
            GetKeyIV()
        End If

        '如果注册表中也没有密钥信息,生成新的密钥并保存到注册表
        If (keyString = "" Or ivString = "") Then
            ' Calls two methods by name on crypt, then reads its key and IV properties as bytes.
            ' SetKeyIV runs after GetKeyIV has already suffixed RegistryKey, so the pair is saved
            ' under the path it is read back from.
            CallByName(crypt, CStr(StringTable.DecodeStringAt6164Len22()), CallType.Method)
            CallByName(crypt, CStr(StringTable.DecodeStringAt5946Len20()), CallType.Method)
            Key = BitConverter.ToString(CType(CallByName(crypt, CStr(StringTable.DecodeStringAt1956Len6()), CallType.Get), Byte()))
            IV = BitConverter.ToString(CType(CallByName(crypt, CStr(StringTable.DecodeStringAt5962Len4()), CallType.Get), Byte()))
            SetKeyIV()
            GetKeyIV()
        End If

        ' Reached only if the registry read-back did not return both values.
        If (keyString = "" Or ivString = "") Then Throw New ApplicationException(CStr(StringTable.DecodeStringAt5686Len32()))

        Return EncryptString(data)
    End Function

    ' 加密函数
    Friend Function EncryptText(ByVal data As String) As String
        Dim _return As String = ""

        ' Mirrors EncryptBytes but returns empty for an empty or Nothing string, and encrypts the
        ' text as UTF-8 through the String overload of EncryptString.
        If data = "" Then
            Return _return
        End If

        '如果密钥信息不全,到注册表中查找
        If (String.IsNullOrEmpty(ivString) Or String.IsNullOrEmpty(keyString)) Then
            If RegistryKey = "" Then Throw New ApplicationException(CStr(StringTable.DecodeStringAt6978Len80()))
            GetKeyIV()
        End If

        '如果注册表中也没有密钥信息,生成新的密钥并保存到注册表
        If (keyString = "" Or ivString = "") Then
            CallByName(crypt, CStr(StringTable.DecodeStringAt6164Len22()), CallType.Method)
            CallByName(crypt, CStr(StringTable.DecodeStringAt5946Len20()), CallType.Method)
            Key = BitConverter.ToString(CType(CallByName(crypt, CStr(StringTable.DecodeStringAt1956Len6()), CallType.Get), Byte()))
            IV = BitConverter.ToString(CType(CallByName(crypt, CStr(StringTable.DecodeStringAt5962Len4()), CallType.Get), Byte()))
            SetKeyIV()
            GetKeyIV()
        End If

        If (keyString = "" Or ivString = "") Then Throw New ApplicationException(CStr(StringTable.DecodeStringAt5686Len32()))

        Return EncryptString(data)
    End Function

    ' 解密函数
    Friend Function DecryptText(ByVal data As String) As String
        ' Unlike the encrypt methods, decryption never generates a key: if the pair is still
        ' missing after the registry lookup it throws, since a new key could not decrypt existing
        ' data.
        Dim _return As String = ""

        If data = "" Then
            Return _return
        End If

        '如果密钥信息不全,到注册表中查找
        If (String.IsNullOrEmpty(ivString) Or String.IsNullOrEmpty(keyString)) Then
            If RegistryKey = "" Then Throw New ApplicationException(CStr(StringTable.DecodeStringAt6978Len80()))
            GetKeyIV()
        End If

        If (keyString = "" Or ivString = "") Then Throw New ApplicationException(CStr(StringTable.DecodeStringAt5288Len26()))

        '清除可能出现的十六进制格式化分隔符
        If data.IndexOf(CStr(StringTable.DecodeStringAt2740Len2())) > 0 Then
            ' Removing separators lets input laid out by BitConverter.ToString or SplitIntoBlocks
            ' reach HexStrToByte as contiguous hex pairs.
            data = data.Replace(CStr(StringTable.DecodeStringAt2740Len2()), "")
        End If

        Return DecryptString(data)
    End Function

    ' 解密函数
    Friend Function DecryptBytes(ByVal data As String) As Byte()
        ' Returns Nothing rather than an empty array for empty input. Otherwise it follows the
        ' same key lookup and separator removal as DecryptText before reading raw bytes through
        ' DecryptData.
        If data = "" Then
            Return Nothing
        End If

        '如果密钥信息不全,到注册表中查找
        If (String.IsNullOrEmpty(ivString) Or String.IsNullOrEmpty(keyString)) Then
            If RegistryKey = "" Then Throw New ApplicationException(CStr(StringTable.DecodeStringAt6978Len80()))
            GetKeyIV()
        End If

        If (keyString = "" Or ivString = "") Then Throw New ApplicationException(CStr(StringTable.DecodeStringAt5288Len26()))

        '清除可能出现的十六进制格式化分隔符
        If data.IndexOf(CStr(StringTable.DecodeStringAt2740Len2())) > 0 Then
            data = data.Replace(CStr(StringTable.DecodeStringAt2740Len2()), "")
        End If

        Return DecryptData(data)
    End Function

    ''' <summary>
    ''' Assigns key and IV only when the subkey and both values exist; otherwise the fields keep
    ''' whatever they held before.
    ''' </summary>
    Private Sub GetKeyIV()
        ' The IndexOf check stops repeated calls from appending CreateName again. The change stays
        ' in RegistryKey for later calls, including SetKeyIV.
        If Not String.IsNullOrEmpty(CreateName) AndAlso RegistryKey.IndexOf(CreateName) = -1 Then RegistryKey = RegistryKey & CStr(StringTable.DecodeStringAt1146Len2()) & CreateName

        ' Opened read-only, and OpenSubKey returns Nothing for a missing path, which exits without
        ' an error.
        Dim regKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.OpenSubKey(RegistryKey, False)

        Try
            If regKey Is Nothing Then
                Exit Sub
            End If

            Dim keyValue As String = CStr(regKey.GetValue(keyStringID))
            If keyValue Is Nothing Then
                Exit Sub
            End If

            Dim ivValue As String = CStr(regKey.GetValue(ivStringID))
            If ivValue Is Nothing Then
                Exit Sub
            End If

            Key = keyValue
            IV = ivValue
        Finally
            ' The Finally block disposes the handle on every exit path, including the early Exit
            ' Sub returns.
            If Not (regKey Is Nothing) Then
                regKey.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' CreateSubKey opens the path or creates it, so the first generated key also creates the
    ''' subkey; existing values are overwritten.
    ''' </summary>
    Private Sub SetKeyIV()
        Dim regKey As Microsoft.Win32.RegistryKey = Registry.CurrentUser.CreateSubKey(RegistryKey)

        Try
            regKey.SetValue(keyStringID, keyString)
            regKey.SetValue(ivStringID, ivString)
        Finally
            If Not (regKey Is Nothing) Then
                regKey.Dispose()
            End If
        End Try
    End Sub

    ''' <summary>
    ''' Key and IV are set on crypt before the transform is fetched by name, so the transform is
    ''' obtained with this object's key pair rather than whatever crypt held.
    ''' </summary>
    Private Function EncryptString(ByVal plainText As String) As String
        Dim _return As String = ""

        Dim msEncryptData As Byte() = Encoding.UTF8.GetBytes(plainText)

        CallByName(crypt, CStr(StringTable.DecodeStringAt1956Len6()), CallType.Let, BinStrToByte(keyString))
        CallByName(crypt, CStr(StringTable.DecodeStringAt5962Len4()), CallType.Let, BinStrToByte(ivString))

        Using msEncrypt As MemoryStream = New MemoryStream()
            Using csEncrypt As CryptoStream = New CryptoStream(msEncrypt, CType(CallByName(crypt, CStr(StringTable.DecodeStringAt1336Len30()), CallType.Get), ICryptoTransform), CryptoStreamMode.Write)
                csEncrypt.Write(msEncryptData, 0, msEncryptData.Length)
                ' FlushFinalBlock writes the final block into the memory stream before ToArray
                ' reads it; without it the last block would be missing.
                csEncrypt.FlushFinalBlock()
                ' The result is uppercase hex from BitConverter.ToString with every occurrence of
                ' the separator string removed, which HexStrToByte reads two characters at a time.
                _return = BitConverter.ToString(msEncrypt.ToArray).Replace(CStr(StringTable.DecodeStringAt2740Len2()), "")
            End Using
        End Using

        Return _return
    End Function

    ''' <summary>
    ''' Same as the String overload, but encrypts the given bytes directly with no text encoding.
    ''' </summary>
    Private Function EncryptString(ByVal data As Byte()) As String
        Dim _return As String = ""

        Dim msEncryptData As Byte() = data

        CallByName(crypt, CStr(StringTable.DecodeStringAt1956Len6()), CallType.Let, BinStrToByte(keyString))
        CallByName(crypt, CStr(StringTable.DecodeStringAt5962Len4()), CallType.Let, BinStrToByte(ivString))

        Using msEncrypt As MemoryStream = New MemoryStream()
            Using csEncrypt As CryptoStream = New CryptoStream(msEncrypt, CType(CallByName(crypt, CStr(StringTable.DecodeStringAt1336Len30()), CallType.Get), ICryptoTransform), CryptoStreamMode.Write)
                csEncrypt.Write(msEncryptData, 0, msEncryptData.Length)
                csEncrypt.FlushFinalBlock()
                _return = BitConverter.ToString(msEncrypt.ToArray).Replace(CStr(StringTable.DecodeStringAt2740Len2()), "")
            End Using
        End Using

        Return _return
    End Function

    Private Function DecryptString(ByVal cipherText As String) As String
        Dim _return As String = ""

        CallByName(crypt, CStr(StringTable.DecodeStringAt1956Len6()), CallType.Let, BinStrToByte(keyString))
        CallByName(crypt, CStr(StringTable.DecodeStringAt5962Len4()), CallType.Let, BinStrToByte(ivString))

        ' The hex is decoded to bytes, run through the decrypting transform, and read as UTF-8,
        ' the encoding the text encrypt path uses.
        Dim msDecryptData As Byte() = HexStrToByte(cipherText)

        Using msDecrypt As MemoryStream = New MemoryStream(msDecryptData)
            Using csDecrypt As CryptoStream = New CryptoStream(msDecrypt, CType(CallByName(crypt, CStr(StringTable.DecodeStringAt5778Len30()), CallType.Get), ICryptoTransform), CryptoStreamMode.Read)
                Using srDecrypt As StreamReader = New StreamReader(csDecrypt, Encoding.UTF8)
                    _return = srDecrypt.ReadToEnd()
                End Using
            End Using
        End Using

        Return _return
    End Function

    Private Function DecryptData(ByVal cipherText As String) As Byte()
        Dim _return As Byte()

        CallByName(crypt, CStr(StringTable.DecodeStringAt1956Len6()), CallType.Let, BinStrToByte(keyString))
        CallByName(crypt, CStr(StringTable.DecodeStringAt5962Len4()), CallType.Let, BinStrToByte(ivString))

        Dim msDecryptData As Byte() = HexStrToByte(cipherText)

        Using msDecrypt As MemoryStream = New MemoryStream(msDecryptData)
            Using csDecrypt As CryptoStream = New CryptoStream(msDecrypt, CType(CallByName(crypt, CStr(StringTable.DecodeStringAt5778Len30()), CallType.Get), ICryptoTransform), CryptoStreamMode.Read)
                Using brDecrypt As BinaryReader = New BinaryReader(csDecrypt)
                    ' ReadBytes(50) returns at most 50 bytes, or fewer if the decrypted stream
                    ' ends first; anything past 50 bytes is not returned.
                    _return = brDecrypt.ReadBytes(50)
                End Using
            End Using
        End Using

        Return _return
    End Function

    ' 十六进制的字符串表示,转换为字节数组
    Private Function BinStrToByte(ByVal s As String) As Byte()
        ' Splits on the separator and parses each piece as base-16, so pieces 0A, FF and 10 give
        ' bytes 10, 255 and 16. A piece that is not valid hex makes Convert.ToByte throw.
        Dim tmp As String() = Split(s, CStr(StringTable.DecodeStringAt2740Len2()))
        Dim ret(UBound(tmp)) As Byte
        For i As Integer = 0 To UBound(tmp)
            ret(i) = Convert.ToByte(tmp(i), 16)
        Next
        Return ret
    End Function

    ' 十六进制字符串转换为字节数组
    Private Function HexStrToByte(ByVal s As String) As Byte()
        ' Expects an even-length string of hex digits with no separators. For example, 0AFF has
        ' length 4, so tmp gets indices 0 and 1 holding 0A and FF, giving bytes 10 and 255.
        Dim tmp(s.Length / 2 - 1) As String
        For i As Integer = 0 To s.Length - 1 Step 2
            tmp(i / 2) = s.Substring(i, 2)
        Next
        Dim ret(UBound(tmp)) As Byte
        For i As Integer = 0 To UBound(tmp)
            ret(i) = Convert.ToByte(tmp(i), 16)
        Next
        Return ret
    End Function

    Friend Function BuildEmptyPayload(ByVal c1 As String, ByVal c2 As String, ByVal c3 As String, ByVal b() As Byte) As String
        Return ""
    End Function

    ''' <summary>
    ''' All four outputs are reset first, so a failed decryption, which the Try swallows, leaves
    ''' them empty and Nothing rather than holding earlier values.
    ''' </summary>
    Friend Sub ParsePayload(ByVal _return As String, ByRef c1 As String, ByRef c2 As String, ByRef c3 As String, ByRef b() As Byte)
        c1 = ""
        c2 = ""
        c3 = ""
        b = Nothing

        Dim decCombinByte1 As Byte()
        Dim decCombinString As String
        Dim decCombinByte2 As Byte()
        Dim c3Byte As Byte()

        Try
            decCombinByte1 = DecryptBytes(_return)
        Catch e As Exception
            Exit Sub
        End Try

        ' 将最后用来放置二进制数据的6个字节分离出来
        decCombinByte2 = New Byte(39) {}
        ' Bytes 0 to 39 hold the text part and bytes 40 to 45 go to b. Fewer than 46 decrypted
        ' bytes make Array.Copy throw, outside the Try.
        Array.Copy(decCombinByte1, 0, decCombinByte2, 0, 40)
        c3Byte = New Byte(5) {}
        Array.Copy(decCombinByte1, 40, c3Byte, 0, 6)

        b = c3Byte

        ' 将前面的合并在一起的 c1 c2 c3 元素转换为字符串
        decCombinString = Encoding.ASCII.GetString(decCombinByte2)

        ' 拆分字符串，并剪切掉用来填充的特殊字符
        c1 = decCombinString.Substring(0, 8)
        ' The ASCII text is cut at fixed widths: c1 takes characters 0 to 7, c2 takes 8 to 27 (20
        ' characters), and c3 takes the 12 from 28 onward, 40 in all. The StringTable fill
        ' character is stripped from each.
        c1 = c1.Replace(CStr(StringTable.DecodeStringAt2106Len2()), "")
        c2 = decCombinString.Substring(8, 20)
        c2 = c2.Replace(CStr(StringTable.DecodeStringAt2106Len2()), "")
        Dim c3String As String = decCombinString.Substring(28)
        c3 = c3String.Replace(CStr(StringTable.DecodeStringAt2106Len2()), "")
    End Sub

    ''' <summary>
    ''' The values index rows of cryptoNames for the CryptoConfigEnum constructor, so their order
    ''' must match that table.
    ''' </summary>
    Friend Enum CryptoConfigEnum As Integer
        DES = 0
        TripleDES = 1
        RC2 = 2
        Rijndael = 3
    End Enum
End Class
