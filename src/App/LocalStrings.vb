' Stand-in for the program's hidden-string table, which these files do not hold: it decodes nothing
' and gives each string's number back as its text.
Namespace App
    Friend Module LocalStrings
        Friend Function GetString(id As Integer) As String
            Return id.ToString
        End Function
    End Module
End Namespace
