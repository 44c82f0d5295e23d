''' <summary>
''' Groups four settable string properties with no validation; each stays Nothing until assigned.
''' </summary>
Public Class ServerProperties

    Public Property ServerName As String
    Public Property DatabaseName As String
    Public Property Username As String
    Public Property Password As String

End Class
