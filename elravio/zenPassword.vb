' Stand-in for the maker's registration key check: the key scheme can't be had, so every key is
' refused and the program stays on its trial licence.
Partial Public Class zenPassword

    Public Function IsValidKey(ByVal key As String) As Boolean
        Return False
    End Function

End Class
