Partial Public Class Connector

End Class
