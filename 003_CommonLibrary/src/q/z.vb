' Builds a 2500-byte table once, when the class is first used, and hands out each stored text
' through a parameterless shared function that decodes one fixed byte range of that table as
' UTF-16. To build the table, Decrypt reverses the embedded array in place. Unpack then reads a
' header byte and either copies the payload or expands it with Decompress, and Decrypt XORs the
' result with bytes of the executing assembly's public key. ReadUInt32 and CopyBytes are the
' little-endian reader and the forward byte copier that Decompress relies on. Because the key
' comes from the running assembly, the decoded texts depend on the key the assembly is signed
' with.
Imports System.Text

Namespace q
''' <summary>
''' Only shared members are declared, so the class is used through its functions alone. Its shared
''' fields are initialized on first access, in the order they are written.
''' </summary>
Friend NotInheritable Class z
    ''' <summary>
    ''' Each accessor passes Revise, a byte offset and a byte count to GetString. UTF-16 takes two
    ''' bytes per character, so this 18-byte range yields 9 characters. Revise is typed Object and
    ''' is converted back to Byte() at run time, and the String comes back typed as Object.
    ''' </summary>
    Friend Shared Function µ() As Object
        Return Unicode.GetString(Revise, 1916, 18)
    End Function
    Friend Shared Function eg() As Object
        Return Unicode.GetString(Revise, 264, 44)
    End Function
    Friend Shared Function eh() As Object
        Return Unicode.GetString(Revise, 790, 32)
    End Function
    Friend Shared Function ei() As Object
        Return Unicode.GetString(Revise, 2032, 26)
    End Function
    Friend Shared Function ej() As Object
        Return Unicode.GetString(Revise, 1330, 14)
    End Function
    Friend Shared Function ek() As Object
        Return Unicode.GetString(Revise, 1680, 40)
    End Function
    Friend Shared Function el() As Object
        Return Unicode.GetString(Revise, 2258, 44)
    End Function
    Friend Shared Function em() As Object
        Return Unicode.GetString(Revise, 342, 38)
    End Function
    Friend Shared Function en() As Object
        Return Unicode.GetString(Revise, 1604, 30)
    End Function
    Friend Shared Function eo() As Object
        Return Unicode.GetString(Revise, 1302, 28)
    End Function
    Friend Shared Function ep() As Object
        Return Unicode.GetString(Revise, 1490, 32)
    End Function
    Friend Shared Function eq() As Object
        Return Unicode.GetString(Revise, 1720, 14)
    End Function
    Friend Shared Function er() As Object
        Return Unicode.GetString(Revise, 2058, 38)
    End Function
    Friend Shared Function es() As Object
        Return Unicode.GetString(Revise, 0, 26)
    End Function
    Friend Shared Function et() As Object
        Return Unicode.GetString(Revise, 750, 12)
    End Function
    Friend Shared Function eu() As Object
        Return Unicode.GetString(Revise, 498, 20)
    End Function
    Friend Shared Function ev() As Object
        Return Unicode.GetString(Revise, 1028, 22)
    End Function
    Friend Shared Function ew() As Object
        Return Unicode.GetString(Revise, 578, 84)
    End Function
    Friend Shared Function ex() As Object
        ' A 2-byte range is one character. Offset 660 lies inside ew's range of 578 to 662, so the
        ' two accessors read shared bytes, and any change to the table must keep both readings
        ' intact.
        Return Unicode.GetString(Revise, 660, 2)
    End Function
    Friend Shared Function ey() As Object
        Return Unicode.GetString(Revise, 1734, 18)
    End Function
    Friend Shared Function ez() As Object
        Return Unicode.GetString(Revise, 1934, 16)
    End Function
    Friend Shared Function fa() As Object
        Return Unicode.GetString(Revise, 606, 26)
    End Function
    Friend Shared Function fb() As Object
        Return Unicode.GetString(Revise, 646, 8)
    End Function
    Friend Shared Function fc() As Object
        Return Unicode.GetString(Revise, 322, 2)
    End Function
    Friend Shared Function fd() As Object
        Return Unicode.GetString(Revise, 550, 2)
    End Function
    Friend Shared Function fe() As Object
        Return Unicode.GetString(Revise, 80, 2)
    End Function
    Friend Shared Function ff() As Object
        Return Unicode.GetString(Revise, 788, 2)
    End Function
    Friend Shared Function fg() As Object
        Return Unicode.GetString(Revise, 84, 2)
    End Function
    Friend Shared Function fh() As Object
        Return Unicode.GetString(Revise, 662, 2)
    End Function
    Friend Shared Function fi() As Object
        Return Unicode.GetString(Revise, 420, 78)
    End Function
    Friend Shared Function fj() As Object
        Return Unicode.GetString(Revise, 2302, 46)
    End Function
    Friend Shared Function fk() As Object
        Return Unicode.GetString(Revise, 2390, 4)
    End Function
    Friend Shared Function fl() As Object
        ' The longest range, 152 bytes or 76 characters, spans bytes 26 to 178, and the ranges of
        ' fe, fg and ha all fall inside it.
        Return Unicode.GetString(Revise, 26, 152)
    End Function
    Friend Shared Function fm() As Object
        Return Unicode.GetString(Revise, 840, 18)
    End Function
    Friend Shared Function fn() As Object
        Return Unicode.GetString(Revise, 530, 18)
    End Function
    Friend Shared Function fo() As Object
        Return Unicode.GetString(Revise, 1474, 16)
    End Function
    Friend Shared Function fp() As Object
        Return Unicode.GetString(Revise, 1438, 36)
    End Function
    Friend Shared Function fq() As Object
        Return Unicode.GetString(Revise, 1068, 60)
    End Function
    Friend Shared Function fr() As Object
        Return Unicode.GetString(Revise, 1586, 18)
    End Function
    Friend Shared Function fs() As Object
        Return Unicode.GetString(Revise, 1762, 18)
    End Function
    Friend Shared Function ft() As Object
        Return Unicode.GetString(Revise, 1808, 90)
    End Function
    Friend Shared Function fu() As Object
        Return Unicode.GetString(Revise, 1898, 10)
    End Function
    Friend Shared Function fv() As Object
        Return Unicode.GetString(Revise, 1908, 8)
    End Function
    Friend Shared Function fw() As Object
        Return Unicode.GetString(Revise, 1780, 28)
    End Function
    Friend Shared Function fx() As Object
        Return Unicode.GetString(Revise, 1522, 64)
    End Function
    Friend Shared Function fy() As Object
        Return Unicode.GetString(Revise, 2348, 26)
    End Function
    ''' <summary>
    ''' 2496 plus 4 ends exactly at byte 2500, the size of the table Decrypt builds. No accessor
    ''' reads beyond that point, so extending a range past it would need a larger table.
    ''' </summary>
    Friend Shared Function fz() As Object
        Return Unicode.GetString(Revise, 2496, 4)
    End Function
    Friend Shared Function ga() As Object
        Return Unicode.GetString(Revise, 2446, 22)
    End Function
    Friend Shared Function gb() As Object
        Return Unicode.GetString(Revise, 1950, 6)
    End Function
    Friend Shared Function gc() As Object
        Return Unicode.GetString(Revise, 576, 2)
    End Function
    Friend Shared Function gd() As Object
        Return Unicode.GetString(Revise, 2096, 44)
    End Function
    Friend Shared Function ge() As Object
        Return Unicode.GetString(Revise, 1634, 46)
    End Function
    Friend Shared Function gf() As Object
        Return Unicode.GetString(Revise, 1160, 142)
    End Function
    Friend Shared Function gg() As Object
        Return Unicode.GetString(Revise, 1752, 10)
    End Function
    Friend Shared Function gh() As Object
        Return Unicode.GetString(Revise, 1360, 40)
    End Function
    Friend Shared Function gi() As Object
        Return Unicode.GetString(Revise, 1128, 22)
    End Function
    Friend Shared Function gj() As Object
        Return Unicode.GetString(Revise, 858, 44)
    End Function
    Friend Shared Function gk() As Object
        Return Unicode.GetString(Revise, 178, 86)
    End Function
    Friend Shared Function gl() As Object
        Return Unicode.GetString(Revise, 664, 86)
    End Function
    Friend Shared Function gm() As Object
        Return Unicode.GetString(Revise, 548, 28)
    End Function
    Friend Shared Function gn() As Object
        Return Unicode.GetString(Revise, 2468, 28)
    End Function
    ''' <summary>
    ''' go covers bytes 448 to 480 and gp covers 452 to 480, so gp returns go's text without its
    ''' first 2 characters. Both lie inside fi's range of 420 to 498.
    ''' </summary>
    Friend Shared Function go() As Object
        Return Unicode.GetString(Revise, 448, 32)
    End Function
    Friend Shared Function gp() As Object
        Return Unicode.GetString(Revise, 452, 28)
    End Function
    ''' <summary>
    ''' Same start as gh but 78 bytes instead of 40, so gh's 20 characters are the first 20 of gq's
    ''' 39.
    ''' </summary>
    Friend Shared Function gq() As Object
        Return Unicode.GetString(Revise, 1360, 78)
    End Function
    Friend Shared Function gr() As Object
        Return Unicode.GetString(Revise, 380, 40)
    End Function
    Friend Shared Function gs() As Object
        Return Unicode.GetString(Revise, 2140, 118)
    End Function
    Friend Shared Function gt() As Object
        Return Unicode.GetString(Revise, 902, 56)
    End Function
    Friend Shared Function gu() As Object
        Return Unicode.GetString(Revise, 2394, 52)
    End Function
    Friend Shared Function gv() As Object
        Return Unicode.GetString(Revise, 1956, 76)
    End Function
    Friend Shared Function gw() As Object
        Return Unicode.GetString(Revise, 762, 26)
    End Function
    Friend Shared Function gx() As Object
        Return Unicode.GetString(Revise, 308, 34)
    End Function
    Friend Shared Function gy() As Object
        Return Unicode.GetString(Revise, 518, 12)
    End Function
    ''' <summary>
    ''' Reads the first 6 bytes of gy's 12-byte range, giving the first 3 of its 6 characters.
    ''' </summary>
    Friend Shared Function gz() As Object
        Return Unicode.GetString(Revise, 518, 6)
    End Function
    Friend Shared Function ha() As Object
        Return Unicode.GetString(Revise, 140, 14)
    End Function
    Friend Shared Function hb() As Object
        Return Unicode.GetString(Revise, 1150, 8)
    End Function
    Friend Shared Function hc() As Object
        Return Unicode.GetString(Revise, 1050, 16)
    End Function
    Friend Shared Function hd() As Object
        Return Unicode.GetString(Revise, 822, 16)
    End Function
    Friend Shared Function he() As Object
        Return Unicode.GetString(Revise, 2374, 16)
    End Function
    Friend Shared Function hf() As Object
        Return Unicode.GetString(Revise, 1344, 16)
    End Function
    ''' <summary>
    ''' hg, hh and hi start at the same offsets as hb, hc and hd but read 2 more bytes each, so each
    ''' earlier text is the later one minus its last character.
    ''' </summary>
    Friend Shared Function hg() As Object
        Return Unicode.GetString(Revise, 1150, 10)
    End Function
    Friend Shared Function hh() As Object
        Return Unicode.GetString(Revise, 1050, 18)
    End Function
    Friend Shared Function hi() As Object
        Return Unicode.GetString(Revise, 822, 18)
    End Function
    Friend Shared Function hj() As Object
        Return Unicode.GetString(Revise, 958, 70)
    End Function
    ''' <summary>
    ''' Shared initializers run in textual order, so this one executes before Unicode is assigned,
    ''' and Decrypt must not use Unicode. The 2500-byte array produced here is what every accessor
    ''' reads.
    ''' </summary>
    Private Shared ReadOnly Revise As Object = Decrypt(New Byte() {26, 230, 26, 226, 128, 55, 128, 54, 7, 128, 155, 29, 225, 32, 20, 185, 176, 187, 176, 248, 23, 161, 185, 128, 36, 30, 1, 128, 0, 48, 17, 84, 4, 33, 76, 219, 158, 174, 45, 20, 183, 176, 169, 176, 233, 20, 215, 36, 92, 3, 209, 3, 146, 42, 94, 42, 22, 3, 143, 3, 138, 42, 11, 160, 0, 0, 0, 42, 101, 3, 248, 3, 144, 26, 241, 26, 232, 12, 65, 108, 29, 193, 249, 6, 96, 11, 9, 161, 159, 51, 117, 51, 69, 7, 97, 216, 3, 161, 95, 5, 96, 19, 120, 3, 193, 195, 12, 1, 42, 128, 21, 130, 170, 6, 193, 110, 32, 99, 16, 129, 114, 32, 119, 10, 1, 115, 6, 97, 103, 64, 117, 6, 97, 119, 8, 0, 11, 36, 46, 128, 125, 2, 33, 97, 1, 225, 102, 5, 240, 19, 110, 1, 193, 105, 29, 97, 111, 213, 85, 66, 170, 224, 72, 8, 129, 195, 138, 6, 32, 225, 8, 120, 11, 128, 217, 24, 129, 98, 3, 161, 195, 29, 129, 67, 31, 161, 216, 51, 89, 13, 193, 255, 26, 217, 5, 96, 11, 8, 33, 193, 51, 110, 51, 93, 214, 213, 68, 96, 31, 193, 206, 7, 48, 11, 96, 114, 2, 129, 96, 32, 111, 16, 129, 125, 8, 1, 98, 18, 1, 97, 11, 161, 115, 15, 225, 88, 36, 107, 17, 225, 107, 128, 21, 137, 26, 1, 101, 25, 193, 70, 36, 84, 218, 170, 162, 104, 128, 65, 128, 74, 25, 33, 92, 4, 24, 139, 20, 65, 255, 51, 108, 51, 122, 26, 249, 26, 235, 6, 224, 11, 26, 217, 130, 6, 25, 97, 193, 26, 238, 7, 136, 27, 182, 6, 1, 97, 18, 42, 94, 133, 128, 38, 56, 176, 191, 176, 166, 20, 167, 20, 166, 176, 204, 176, 209, 20, 189, 36, 92, 6, 128, 19, 105, 24, 33, 118, 96, 86, 29, 193, 104, 128, 64, 7, 129, 110, 11, 161, 109, 36, 128, 0, 85, 20, 108, 26, 1, 112, 22, 1, 71, 36, 111, 9, 33, 106, 36, 73, 36, 101, 22, 33, 67, 14, 161, 206, 15, 225, 97, 6, 65, 239, 3, 229, 7, 193, 106, 42, 122, 3, 238, 3, 143, 168, 130, 168, 128, 42, 123, 42, 9, 3, 196, 16, 1, 193, 11, 193, 89, 16, 1, 200, 13, 97, 65, 11, 161, 241, 42, 81, 3, 146, 3, 222, 42, 22, 42, 15, 176, 163, 176, 162, 20, 129, 85, 0, 0, 200, 20, 213, 176, 185, 3, 120, 131, 55, 11, 161, 48, 128, 118, 134, 6, 128, 115, 128, 75, 36, 116, 13, 161, 67, 3, 97, 115, 29, 225, 76, 128, 104, 36, 97, 36, 99, 51, 130, 136, 21, 0, 66, 51, 65, 2, 65, 213, 2, 161, 121, 103, 55, 121, 8, 92, 18, 175, 3, 105, 3, 120, 42, 205, 42, 226, 64, 122, 146, 225, 65, 50, 109, 139, 98, 160, 138, 8, 2, 0, 42, 36, 42, 230, 3, 75, 3, 105, 101, 195, 42, 63, 166, 190, 85, 111, 42, 172, 42, 225, 176, 151, 176, 95, 20, 126, 20, 138, 176, 70, 10, 128, 0, 0, 0, 55, 20, 87, 81, 51, 128, 14, 128, 9, 20, 2, 20, 147, 176, 95, 4, 97, 138, 67, 9, 176, 72, 70, 10, 110, 176, 108, 176, 212, 13, 161, 181, 206, 41, 128, 0, 130, 8, 10, 137, 92, 186, 212, 10, 191, 20, 164, 20, 233, 3, 45, 3, 45, 42, 173, 42, 173, 51, 39, 51, 32, 64, 228, 51, 103, 51, 114, 12, 129, 203, 186, 6, 132, 0, 1, 5, 6, 65, 221, 13, 193, 78, 32, 131, 51, 73, 51, 100, 2, 1, 222, 3, 161, 78, 194, 6, 5, 65, 67, 1, 225, 202, 128, 107, 5, 176, 11, 4, 65, 97, 4, 97, 97, 24, 129, 116, 128, 81, 36, 212, 21, 163, 80, 108, 36, 108, 5, 8, 99, 107, 13, 225, 97, 23, 129, 67, 9, 225, 60, 7, 129, 51, 126, 6, 5, 65, 52, 96, 111, 4, 33, 128, 6, 129, 111, 26, 128, 6, 129, 107, 6, 97, 155, 26, 239, 5, 161, 138, 171, 84, 81, 28, 17, 161, 195, 4, 1, 88, 26, 217, 4, 65, 127, 51, 72, 64, 195, 51, 72, 14, 1, 196, 26, 225, 51, 105, 51, 108, 13, 225, 196, 128, 110, 128, 91, 14, 129, 102, 168, 136, 128, 130, 14, 1, 108, 36, 115, 93, 210, 128, 121, 4, 129, 123, 20, 103, 176, 122, 10, 33, 166, 20, 162, 176, 228, 176, 160, 20, 191, 36, 10, 128, 9, 128, 14, 36, 192, 65, 0, 0, 13, 20, 2, 176, 93, 176, 122, 20, 68, 20, 102, 176, 83, 253, 158, 71, 165, 20, 107, 3, 253, 3, 209, 42, 24, 42, 94, 3, 137, 3, 157, 128, 0, 0, 0, 42, 64, 2, 33, 94, 4, 152, 19, 220, 96, 127, 156, 50, 105, 26, 236, 26, 217, 8, 33, 67, 11, 97, 216, 19, 97, 125, 19, 33, 217, 128, 98, 128, 107, 10, 33, 111, 16, 1, 103, 16, 1, 149, 65, 84, 21, 77, 128, 88, 3, 225, 82, 20, 129, 83, 22, 1, 70, 21, 193, 87, 8, 65, 120, 36, 116, 128, 42, 228, 10, 76, 32, 119, 32, 84, 17, 33, 103, 9, 97, 110, 51, 67, 160, 238, 138, 168, 42, 162, 160, 125, 51, 99, 12, 161, 254, 51, 113, 4, 65, 200, 64, 67, 6, 1, 238, 6, 10, 76, 26, 218, 14, 1, 75, 51, 66, 26, 254, 26, 241, 51, 31, 17, 161, 222, 15, 193, 196, 85, 16, 5, 95, 51, 73, 4, 240, 11, 14, 65, 109, 4, 225, 111, 20, 97, 64, 36, 66, 36, 116, 8, 33, 99, 2, 0, 147, 69, 8, 65, 50, 24, 6, 4, 1, 45, 11, 65, 65, 1, 33, 66, 36, 57, 96, 26, 141, 65, 86, 162, 26, 233, 192, 20, 51, 27, 12, 6, 51, 27, 51, 0, 2, 129, 233, 51, 0, 51, 110, 26, 156, 26, 128, 7, 129, 111, 96, 239, 17, 97, 0, 26, 149, 7, 97, 0, 145, 8, 2, 162, 14, 33, 148, 26, 128, 51, 28, 51, 20, 26, 128, 26, 238, 128, 60, 96, 65, 36, 49, 128, 41, 14, 1, 66, 96, 51, 128, 49, 36, 45, 36, 56, 10, 65, 192, 1, 5, 1, 41, 36, 54, 36, 54, 128, 41, 128, 48, 36, 68, 2, 65, 60, 128, 61, 36, 45, 9, 129, 66, 128, 41, 12, 1, 68, 7, 97, 112, 11, 33, 111, 51, 125, 4, 24, 11, 128, 128, 8, 34, 163, 70, 6, 65, 212, 26, 200, 16, 129, 67, 10, 129, 226, 10, 33, 75, 1, 193, 222, 162, 10, 206, 7, 225, 96, 51, 113, 3, 97, 201, 51, 66, 10, 33, 159, 26, 158, 51, 25, 51, 27, 162, 170, 136, 128, 26, 218, 4, 1, 83, 172, 46, 128, 75, 4, 129, 50, 36, 101, 128, 105, 128, 101, 36, 78, 36, 114, 128, 97, 3, 129, 85, 36, 48, 64, 41, 32, 48, 128, 41, 148, 128, 2, 40, 32, 48, 36, 45, 128, 52, 128, 52, 36, 103, 36, 110, 2, 33, 69, 26, 217, 128, 99, 51, 13, 192, 217, 128, 89, 156, 10, 13, 3, 193, 207, 5, 161, 84, 51, 192, 4, 69, 84, 65, 26, 195, 1, 225, 13, 12, 65, 204, 26, 206, 6, 1, 84, 26, 217, 26, 223, 1, 193, 93, 9, 97, 223, 128, 84, 0, 249, 78, 95, 20, 185, 64, 206, 20, 198, 138, 32, 160, 8, 20, 243, 176, 229, 128, 88, 20, 252, 20, 191, 176, 247, 176, 191, 20, 162, 20, 167, 176, 162, 176, 204, 20, 213, 20, 189, 128, 88, 192, 6, 1, 97, 115, 128, 0, 0, 6, 3, 193, 102, 36, 111, 7, 225, 98, 210, 6, 51, 65, 51, 3, 4, 33, 193, 6, 1, 107, 126, 6, 128, 72, 10, 161, 196, 1, 225, 89, 26, 223, 12, 1, 93, 1, 193, 232, 26, 201, 2, 1, 197, 10, 212, 81, 65, 24, 6, 7, 193, 104, 3, 129, 228, 3, 129, 73, 26, 223, 2, 1, 10, 153, 36, 115, 2, 193, 84, 128, 112, 2, 1, 101, 4, 129, 117, 2, 161, 82, 7, 225, 119, 98, 6, 1, 129, 109, 5, 225, 68, 181, 25, 21, 90, 128, 70, 128, 94, 36, 80, 36, 78, 128, 71, 128, 87, 36, 92, 36, 69, 7, 129, 69, 36, 87, 36, 84, 51, 107, 51, 98, 2, 225, 156, 51, 65, 96, 128, 0, 64, 17, 207, 26, 204, 2, 161, 85, 26, 192, 26, 222, 3, 161, 3, 26, 235, 26, 228, 62, 10, 219, 26, 223, 1, 97, 126, 124, 10, 67, 3, 193, 222, 26, 130, 8, 1, 71, 7, 225, 194, 136, 32, 138, 138, 128, 103, 128, 42, 10, 193, 110, 4, 129, 103, 6, 193, 46, 1, 193, 116, 4, 65, 99, 128, 119, 7, 161, 47, 36, 58, 128, 116, 7, 161, 116, 36, 104, 128, 126, 128, 35, 7, 225, 133, 84, 65, 1, 61, 128, 36, 5, 193, 109, 3, 65, 74, 128, 36, 5, 33, 114, 2, 225, 69, 128, 10, 94, 51, 94, 2, 33, 206, 38, 18, 242, 51, 31, 51, 30, 26, 195, 3, 193, 122, 51, 13, 138, 42, 40, 8, 26, 224, 26, 226, 51, 127, 5, 97, 141, 26, 135, 51, 13, 51, 121, 2, 33, 232, 3, 97, 104, 1, 129, 245, 8, 1, 54, 32, 51, 128, 52, 2, 10, 56, 128, 50, 32, 129, 1, 85, 17, 46, 36, 50, 128, 61, 128, 53, 36, 115, 96, 1, 153, 36, 100, 36, 100, 2, 65, 84, 36, 73, 1, 161, 113, 128, 74, 36, 101, 3, 97, 81, 128, 99, 8, 1, 108, 128, 48, 136, 34, 51, 76, 51, 68, 26, 233, 26, 217, 2, 161, 76, 5, 225, 235, 51, 100, 51, 95, 1, 193, 219, 51, 95, 1, 193, 254, 26, 242, 1, 225, 78, 26, 200, 5, 161, 66, 5, 161, 128, 80, 68, 69, 253, 26, 198, 51, 95, 5, 97, 218, 26, 217, 3, 65, 99, 26, 238, 26, 254, 128, 91, 128, 125, 2, 97, 97, 128, 118, 128, 102, 36, 105, 36, 76, 6, 161, 107, 130, 32, 8, 2, 36, 109, 36, 109, 128, 107, 6, 65, 76, 36, 76, 128, 64, 128, 112, 3, 193, 101, 2, 33, 104, 4, 33, 67, 128, 87, 128, 88, 4, 33, 82, 128, 69, 128, 83, 36, 129, 1, 80, 64, 84, 36, 70, 51, 98, 51, 126, 4, 129, 222, 51, 67, 4, 193, 206, 2, 129, 97, 51, 67, 2, 65, 196, 4, 129, 93, 26, 226, 26, 200, 3, 161, 98, 26, 217, 1, 161, 106, 128, 138, 40, 34, 51, 72, 3, 161, 195, 3, 161, 89, 58, 14, 51, 29, 26, 157, 26, 156, 2, 97, 103, 160, 112, 128, 124, 4, 97, 116, 2, 97, 97, 128, 113, 36, 113, 36, 101, 3, 225, 106, 149, 2, 138, 2, 2, 65, 117, 128, 112, 2, 33, 82, 4, 65, 119, 4, 65, 101, 36, 99, 4, 1, 72, 36, 68, 36, 66, 128, 124, 128, 105, 36, 115, 36, 97, 160, 107, 26, 228, 26, 197, 68, 0, 16, 223, 51, 72, 51, 91, 26, 223, 26, 200, 51, 126, 51, 2, 26, 221, 26, 195, 6, 10, 130, 26, 221, 51, 71, 51, 3, 2, 65, 206, 51, 3, 51, 78, 128, 0, 32, 32, 1, 193, 196, 51, 78, 51, 94, 26, 131, 26, 156, 1, 193, 67, 26, 206, 26, 222, 128, 43, 128, 43, 36, 58, 36, 112, 128, 112, 2, 161, 104, 36, 108, 128, 192, 16, 0, 16, 104, 128, 113, 32, 32, 128, 112, 128, 107, 1, 161, 32, 32, 109, 1, 193, 115, 128, 119, 128, 97, 36, 114, 36, 100, 128, 96, 128, 69, 1, 161, 65, 128, 73, 136, 42, 0, 8, 1, 65, 69, 36, 82, 51, 104, 51, 101, 26, 250, 26, 141, 51, 67, 51, 66, 26, 196, 96, 76, 64, 216, 26, 202, 51, 68, 51, 75, 26, 195, 26, 192, 0, 20, 0, 194, 51, 110, 64, 200, 26, 217, 51, 93, 51, 76, 26, 201, 26, 236, 51, 70, 51, 95, 26, 194, 26, 218, 51, 89, 51, 72, 26, 227, 26, 242, 136, 0, 0, 0, 128, 54, 128, 55, 160, 105, 128, 83, 128, 36, 36, 77, 36, 79, 128, 86, 128, 66, 36, 32, 36, 42, 128, 36, 128, 80, 36, 67, 36, 69, 128, 132, 0, 0, 0, 72, 128, 65, 36, 83, 36, 107, 128, 108, 128, 71, 36, 110, 36, 111, 128, 109, 128, 112, 36, 99, 36, 101, 128, 106, 128, 106, 36, 111, 36, 67, 128, 0, 0, 0, 0, 0, 0, 22, 0, 0, 0, 22, 3, 29, 18, 49, 38, 132, 36, 139, 88, 128, 200, 228, 243, 163, 198, 12, 203, 205, 219, 188, 164, 34, 42, 251, 255, 236, 41, 65, 213, 49})
    ''' <summary>
    ''' Every accessor uses an even offset and an even count, so no range splits a UTF-16 character.
    ''' </summary>
    Private Shared ReadOnly Unicode As Encoding = System.Text.Encoding.Unicode
    ''' <summary>
    ''' Works in two stages: Unpack restores 2500 bytes, then each byte from index 1 onward is XORed
    ''' with one byte of the public key, while byte 0 stays as unpacked. The key byte is picked by
    ''' clearing, in the index, the bits that are set in keyMask.
    ''' </summary>
    Private Shared Function Decrypt(ByVal packed As Object) As Object
        Dim plain(2499) As Byte
        ' Unpack reads positions in the reversed order, so the reversal must come first.
        Array.Reverse(DirectCast(packed, Array))
        Unpack(DirectCast(packed, Byte()), plain)
        Dim key As Byte() = System.Reflection.Assembly.GetExecutingAssembly.GetName.GetPublicKey
        ' The key length plus 26, kept to 8 bits. For example, a 160-byte key gives 186, binary
        ' 10111010.
        Dim keyMask As Byte = CByte((key.Length + 26) And 255)
        Dim index As Integer
        For index = 1 To plain.Length - 1
            ' Not keyMask flips those bits, so 186 becomes 69, binary 01000101. ANDing with index
            ' keeps only index bits 0, 2 and 6, so index 7 maps to key position 5 and index 100 to
            ' 68. The key must be long enough for every position produced this way, or the lookup
            ' throws.
            plain(index) = plain(index) Xor key(CByte((Not keyMask) And index))
        Next index
        Return plain
    End Function
    ''' <summary>
    ''' Builds an unsigned value from count bytes at index, with the lowest address in the lowest
    ''' byte: bytes 0x34 then 0x12 with count 2 give 0x1234. A count outside 1 to 4 returns 0. All
    ''' bytes read must lie inside the buffer.
    ''' </summary>
    Private Shared Function ReadUInt32(ByVal buffer As Object, ByVal index As Integer, ByVal count As Integer) As UInteger
        Select Case count
            Case 4
                Return DirectCast(buffer, Byte())(index) + (CUInt(DirectCast(buffer, Byte())(index + 1)) << 8) + (CUInt(DirectCast(buffer, Byte())(index + 2)) << 16) + (CUInt(DirectCast(buffer, Byte())(index + 3)) << 24)
            Case 3
                Return DirectCast(buffer, Byte())(index) + (CUInt(DirectCast(buffer, Byte())(index + 1)) << 8) + (CUInt(DirectCast(buffer, Byte())(index + 2)) << 16)
            Case 2
                Return DirectCast(buffer, Byte())(index) + (CUInt(DirectCast(buffer, Byte())(index + 1)) << 8)
            Case 1
                Return DirectCast(buffer, Byte())(index)
        End Select
        Return 0UI
    End Function
    ''' <summary>
    ''' Copies one byte at a time, from low to high index. When source and target are the same array
    ''' and the target starts fewer than count bytes after the source, bytes written early are read
    ''' again later, which is how a back-reference repeats a short pattern: copying 5 bytes from
    ''' distance 1 repeats the previous byte 5 times. Array.Copy preserves the original source bytes
    ''' on overlap, so it cannot replace this loop.
    ''' </summary>
    Private Shared Sub CopyBytes(ByVal source As Object, ByVal sourceIndex As Integer, ByVal target As Object, ByVal targetIndex As Integer, ByVal count As Integer)
        Dim offset As Integer
        For offset = 0 To count - 1
            DirectCast(target, Byte())(targetIndex + offset) = DirectCast(source, Byte())(sourceIndex + offset)
        Next offset
    End Sub
    ''' <summary>
    ''' Expands a stream of 32-bit control words, literal bytes and match tokens into exactly 2500
    ''' bytes from targetIndex. Control bits are consumed lowest first: a 1 means the next token is
    ''' a back-reference or a run, and a 0 means one literal byte. When flags has shifted down to
    ''' the sentinel value 1, the next 4 source bytes become a new control word.
    ''' </summary>
    Private Shared Sub Decompress(ByVal source As Byte(), ByVal sourceIndex As Integer, ByVal target As Byte(), ByVal targetIndex As Integer)
        Dim srcPos As Integer = sourceIndex
        Dim dstPos As Integer = targetIndex
        Dim dstEnd As Integer = targetIndex + 2500
        ' Three below the end, so a 4-byte literal copy made while dstPos is below dstLimit stays
        ' inside the 2500 bytes. The last bytes are left to the final loop.
        Dim dstLimit As Integer = dstEnd - 3
        ' Starting at the sentinel makes the first pass load a control word before any token is
        ' read.
        Dim flags As UInteger = 1UI
        If dstPos >= dstLimit Then
            srcPos += 4
            Do While dstPos < dstEnd
                target(dstPos) = source(srcPos)
                dstPos += 1
                srcPos += 1
            Loop
            Exit Sub
        End If
        Do While True
            If flags = 1UI Then
                flags = ReadUInt32(source, srcPos, 4)
                srcPos += 4
            End If
            ' Four bytes are peeked although a token may use fewer. Its low bits pick the
            ' encoding, and srcPos then advances by the token's real size.
            Dim token As UInteger = ReadUInt32(source, srcPos, 4)
            If (flags And 1UI) = 1UI Then
                flags >>= 1
                Dim distance As UInteger
                ' Low bits 00 mean a one-byte token with the distance in bits 2 to 7 (0 to 63) and
                ' a fixed length of 3. Token 0x14 gives distance 5, which copies the 3 bytes that
                ' start 5 back.
                If (token And 3UI) = 0UI Then
                    distance = (token And 255UI) >> 2
                    CopyBytes(target, dstPos - CInt(distance), target, dstPos, 3)
                    dstPos += 3
                    srcPos += 1
                ElseIf (token And 2UI) = 0UI Then
                    distance = (token And 65535UI) >> 2
                    CopyBytes(target, dstPos - CInt(distance), target, dstPos, 3)
                    dstPos += 3
                    srcPos += 2
                Else
                    Dim length As UInteger
                    ' Low bits 10 mean two bytes, with the distance in bits 6 to 15 (up to 1023)
                    ' and the length in bits 2 to 5 plus 3 (3 to 18). Token 0x014A gives distance
                    ' 330 >> 6 = 5 and length 2 + 3 = 5.
                    If (token And 1UI) = 0UI Then
                        distance = (token And 65535UI) >> 6
                        length = ((token >> 2) And 15UI) + 3UI
                        CopyBytes(target, dstPos - CInt(distance), target, dstPos, CInt(length))
                        dstPos += CInt(length)
                        srcPos += 2
                    ElseIf (token And 4UI) = 0UI Then
                        distance = (token And 16777215UI) >> 8
                        length = ((token >> 3) And 31UI) + 3UI
                        CopyBytes(target, dstPos - CInt(distance), target, dstPos, CInt(length))
                        dstPos += CInt(length)
                        srcPos += 3
                    ElseIf (token And 8UI) = 0UI Then
                        distance = token >> 15
                        If distance <> 0UI Then
                            length = ((token >> 4) And 2047UI) + 3UI
                            srcPos += 4
                        Else
                            length = ReadUInt32(source, srcPos + 4, 4)
                            distance = ReadUInt32(source, srcPos + 8, 4)
                            srcPos += 12
                        End If
                        CopyBytes(target, dstPos - CInt(distance), target, dstPos, CInt(length))
                        dstPos += CInt(length)
                    Else
                        ' Low bits 1111 mean a run of one byte value, taken from bits 16 to 23,
                        ' with the count in bits 4 to 15. A zero count means the real count
                        ' follows as 4 bytes after the 3-byte token. Unlike the back-references,
                        ' no 3 is added to this count.
                        Dim fill As Byte = CByte((token >> 16) And 255UI)
                        length = (token >> 4) And 4095UI
                        If length <> 0UI Then
                            srcPos += 3
                        Else
                            length = ReadUInt32(source, srcPos + 3, 4)
                            srcPos += 7
                        End If
                        Dim n As Long
                        For n = 0 To CLng(length) - 1
                            target(dstPos) = fill
                            dstPos += 1
                        Next n
                    End If
                End If
            Else
                ' Four bytes are copied at once, but only as many as the count below are kept; the
                ' rest are overwritten by later output.
                CopyBytes(source, srcPos, target, dstPos, 4)
                ' The count is the number of consecutive 0 bits at the bottom of flags, capped at
                ' 4. Low nibble 1000 gives 3, 0100 gives 2, 0010 gives 1 and 0000 gives 4.
                Dim literalBits As Integer = CInt(flags And 15UI)
                Dim advance As Integer = 0
                If (literalBits Mod 2) = 0 Then
                    literalBits \= 2
                    If (literalBits Mod 2) > 0 Then
                        advance = 1
                    Else
                        literalBits \= 2
                        If (literalBits Mod 2) > 0 Then
                            advance = 2
                        ElseIf literalBits = 0 Then
                            advance = 4
                        Else
                            advance = 3
                        End If
                    End If
                End If
                dstPos += advance
                srcPos += advance
                ' Shifting by the same count consumes one control bit per literal, which keeps
                ' flags in step with the source.
                flags >>= advance
                ' The loop's only exit, reached once fewer than 4 output bytes remain before
                ' dstEnd.
                If dstPos >= dstLimit Then Exit Do
            End If
        Loop
        ' The remaining bytes are literals copied singly, but their control bits are still
        ' consumed. When flags reaches 1, a 4-byte control word is skipped unread and flags
        ' becomes &H80000000, which takes 31 shifts to fall back to 1.
        Do While dstPos < dstEnd
            If flags = 1UI Then
                srcPos += 4
                flags = &H80000000UI
            End If
            If 1 > targetIndex + 2500 - dstPos Then
                Exit Sub
            End If
            target(dstPos) = source(srcPos)
            dstPos += 1
            srcPos += 1
            flags >>= 1
        Loop
    End Sub
    ''' <summary>
    ''' Reads the header byte at position 29 of the reversed input. Bit 1 chooses 4-byte size fields
    ''' over 1-byte ones, and bit 0 chooses expansion by Decompress over a plain copy. The output
    ''' length is fixed at 2500, which is returned.
    ''' </summary>
    Private Shared Function Unpack(ByVal packed As Byte(), ByVal plain As Byte()) As Integer
        If (packed(29) And 0) = 0 Then
            Dim sizeBytes As Integer = If((packed(29) And 2) = 2, 4, 1)
            ' The header is the flag byte plus two size fields, so 3 bytes or 9, and the payload
            ' starts at 32 or 38. The size fields are skipped unread because the length is fixed.
            Dim headerSize As Integer = 2 * sizeBytes + 1
            If (packed(29) And 1) = 1 Then
                Decompress(packed, 29 + headerSize, plain, 0)
            Else
                CopyBytes(packed, 29 + headerSize, plain, 0, 2500)
            End If
            Return 2500
        Else
            Return 0
        End If
    End Function
End Class
End Namespace
