' Stand-in for the shared Crystal Reports types (CrystalDecisions.Shared): parameter values and
' the export format.
Namespace CrystalDecisions.Shared

    Public Enum ExportFormatType
        PortableDocFormat
    End Enum

    Public Class ParameterDiscreteValue
        Public Property Value As Object
    End Class

    Public Class ParameterValues
        Inherits List(Of ParameterDiscreteValue)
    End Class

End Namespace
