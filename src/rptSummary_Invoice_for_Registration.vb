''' <summary>
''' Typed wrapper over the embedded rptSummary_Invoice_for_Registration.rpt layout. It takes a start date, an end date and a campus.
''' </summary>
Public Class rptSummary_Invoice_for_Registration
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "rptSummary_Invoice_for_Registration.rpt"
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
            ' Namespace-qualified resource name.
            Return "ZalviVo.rptSummary_Invoice_for_Registration.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
