''' <summary>
''' Binds the embedded rptInvoiceDetail.rpt layout to a typed report class and exposes five of its
''' sections and three parameter fields as read-only properties. The report engine finds the layout
''' through ResourceName and FullResourceName, and each Section or Parameter property then looks up
''' the loaded definition by fixed position. Those positions must follow the order inside the .rpt
''' file: Parameter_BOOKNO, Parameter_REFNO and Parameter_ReceiptID read indexes 0, 1 and 2, so
''' swapping two parameters in the layout swaps what the properties return. CachedrptInvoiceDetail
''' creates instances of this class for the report cache.
''' </summary>
Public Class rptInvoiceDetail
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Layout file name without the namespace; assignments are discarded by the empty
            ' setter.
            Return "rptInvoiceDetail.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Returns True no matter what is assigned.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Namespace-qualified resource name. Renaming the ZalviVo namespace or the .rpt file
            ' without updating this string means the layout is not found.
            Return "ZalviVo.rptInvoiceDetail.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
			Get
				' Kept out of designer serialization and the property browser, so callers reach it
				' only from code; indexes 0 to 4 across Section1 to Section5 require at least five
				' sections in the layout.
				Return Me.ReportDefinition.Sections(0)
			End Get
		End Property
		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Section2() As CrystalDecisions.CrystalReports.Engine.Section
			Get
				Return Me.ReportDefinition.Sections(1)
			End Get
		End Property
		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Section3() As CrystalDecisions.CrystalReports.Engine.Section
			Get
				Return Me.ReportDefinition.Sections(2)
			End Get
		End Property
		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Section4() As CrystalDecisions.CrystalReports.Engine.Section
			Get
				Return Me.ReportDefinition.Sections(3)
			End Get
		End Property
		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Section5() As CrystalDecisions.CrystalReports.Engine.Section
			Get
				Return Me.ReportDefinition.Sections(4)
			End Get
		End Property

		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Parameter_BOOKNO() As CrystalDecisions.Shared.IParameterField
			Get
				' First parameter field by position; its name in the layout is not checked here.
				Return Me.DataDefinition.ParameterFields(0)
			End Get
		End Property
		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Parameter_REFNO() As CrystalDecisions.Shared.IParameterField
			Get
				Return Me.DataDefinition.ParameterFields(1)
			End Get
		End Property
		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Parameter_ReceiptID() As CrystalDecisions.Shared.IParameterField
			Get
				' Index 2 is the third parameter, so the layout must define at least three
				' parameters for this property to resolve.
				Return Me.DataDefinition.ParameterFields(2)
			End Get
		End Property

End Class
