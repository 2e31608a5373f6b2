''' <summary>
''' Typed wrapper over the embedded rptInvoice_KS.rpt layout.
''' </summary>
Public Class rptInvoice_KS
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "rptInvoice_KS.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Namespace-qualified resource name. Renaming the ZalviVo namespace or the .rpt file
            ' requires updating this string, or the layout is not found.
            Return "ZalviVo.rptInvoice_KS.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
