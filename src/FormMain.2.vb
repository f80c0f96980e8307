Partial Public Class FormMain

End Class
