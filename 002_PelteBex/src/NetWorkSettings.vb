Partial Public Class NetWorkSettings

End Class
