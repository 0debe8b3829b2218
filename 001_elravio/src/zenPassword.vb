Partial Public Class zenPassword

End Class
