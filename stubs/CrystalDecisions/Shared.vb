' A plain stand-in for the Crystal Reports engine and viewer that renders nothing.
' Shared types: they carry nothing; they exist because the report classes name them.
Namespace CrystalDecisions.Shared

    Public Class ExportOptions
    End Class

    Public Class RequestContext
    End Class

    Public Interface IParameterField
    End Interface

End Namespace
