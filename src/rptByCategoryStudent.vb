''' <summary>
''' Typed wrapper over the embedded rptByCategoryStudent.rpt layout. It takes a date range, a campus and the ticked category IDs.
''' </summary>
Public Class rptByCategoryStudent
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "rptByCategoryStudent.rpt"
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
            Return "ZalviVo.rptByCategoryStudent.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
