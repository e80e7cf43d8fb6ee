' Stand-in for the program's hidden string table, which is not part of this source: GetString(n)
' returns String.Empty for every n.
Namespace WindowsApplication1
Friend Module HiddenStrings
    Public Function GetString(ByVal Index As Integer) As String
        Return String.Empty
    End Function
End Module
End Namespace
