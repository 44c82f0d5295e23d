Partial Public Class dsPileInstallationRecord

End Class
