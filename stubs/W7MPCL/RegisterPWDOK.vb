' Stand-in for W7MPCL's registration check, part of the maker's own library, which is not to be had.
' The check stays in force: this program is never registered here, so it always answers False.
Namespace W7MPCL
    Public Class RegisterPWDOK
        Public Shared Function RegisteredAndPasswordOK(form As Form) As Boolean
            Return False
        End Function
    End Class
End Namespace
