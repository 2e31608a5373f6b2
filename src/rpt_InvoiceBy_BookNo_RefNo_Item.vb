''' <summary>
''' Typed wrapper over the embedded rpt_InvoiceBy_BookNo_RefNo_Item.rpt layout.
''' </summary>
Public Class rpt_InvoiceBy_BookNo_RefNo_Item
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Must match the .rpt file name. Assignments are ignored.
            Return "rpt_InvoiceBy_BookNo_RefNo_Item.rpt"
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
            Return "ZalviVo.rpt_InvoiceBy_BookNo_RefNo_Item.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

End Class
