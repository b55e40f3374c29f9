''' <summary>
''' Stand-in for this assembly's hidden string table: the table's data is not
''' in the sources, so each accessor returns its own name as a neutral key. Nothing is decoded.
''' </summary>
Friend NotInheritable Class StringTable
    ''' <summary>
    ''' The class is Friend, so these accessors are only reachable inside this assembly. Each
    ''' returns a fixed literal with no lookup or computation, so it cannot throw and gives the same
    ''' text on every call.
    ''' </summary>
    Friend Shared Function GetStringAt84() As String
        Return "GetStringAt84"
    End Function
    ''' <summary>
    ''' Results from different accessors always differ, so comparing two results only tells whether
    ''' the same accessor produced them.
    ''' </summary>
    Friend Shared Function GetStringAt170() As String
        Return "GetStringAt170"
    End Function
    Friend Shared Function GetStringAt174() As String
        Return "GetStringAt174"
    End Function
    Friend Shared Function GetStringAt230() As String
        Return "GetStringAt230"
    End Function
    Friend Shared Function GetStringAt240() As String
        Return "GetStringAt240"
    End Function
    Friend Shared Function GetStringAt382() As String
        Return "GetStringAt382"
    End Function
    Friend Shared Function GetStringAt524() As String
        Return "GetStringAt524"
    End Function
    Friend Shared Function GetStringAt568() As String
        Return "GetStringAt568"
    End Function
    Friend Shared Function GetStringAt626() As String
        Return "GetStringAt626"
    End Function
    Friend Shared Function GetStringAt704() As String
        Return "GetStringAt704"
    End Function
    Friend Shared Function GetStringAt780() As String
        Return "GetStringAt780"
    End Function
    Friend Shared Function GetStringAt808() As String
        Return "GetStringAt808"
    End Function
    Friend Shared Function GetStringAt860() As String
        Return "GetStringAt860"
    End Function
    Friend Shared Function GetStringAt886() As String
        Return "GetStringAt886"
    End Function
    Friend Shared Function GetStringAt908() As String
        Return "GetStringAt908"
    End Function
    Friend Shared Function GetStringAt984() As String
        Return "GetStringAt984"
    End Function
    Friend Shared Function GetStringAt1070() As String
        Return "GetStringAt1070"
    End Function
    Friend Shared Function GetStringAt1156() As String
        Return "GetStringAt1156"
    End Function
    Friend Shared Function GetStringAt1184() As String
        Return "GetStringAt1184"
    End Function
    ''' <summary>
    ''' As with the others, the text a caller sees here is exactly "GetStringAt1228".
    ''' </summary>
    Friend Shared Function GetStringAt1228() As String
        Return "GetStringAt1228"
    End Function
End Class
