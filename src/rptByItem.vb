''' <summary>
''' Typed wrapper over the embedded rptByItem.rpt layout. It takes a date range, a campus and the ticked item IDs.
''' </summary>
Public Class rptByItem
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "rptByItem.rpt"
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
            Return "ZalviVo.rptByItem.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
