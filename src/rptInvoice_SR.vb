''' <summary>
''' Ties the embedded rptInvoice_SR.rpt layout to a typed report class, exposing five sections and
''' three parameter fields as read-only properties. ResourceName and FullResourceName let the report
''' engine locate the layout, after which each Section or Parameter property indexes into the loaded
''' definition by position. The .rpt must keep matching order: Parameter_BOOKNO, Parameter_REFNO and
''' Parameter_ReceiptID read indexes 0, 1 and 2, so if two parameters trade places in the layout the
''' two properties return each other's fields. CachedrptInvoice_SR creates instances of this class
''' for the report cache.
''' </summary>
Public Class rptInvoice_SR
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Bare file name of the layout; the setter is empty, so the name cannot be changed at
            ' run time.
            Return "rptInvoice_SR.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always True; assigned values are discarded.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Namespace-qualified resource name. It must change together with the ZalviVo
            ' namespace and the .rpt file name, or the layout is not found.
            Return "ZalviVo.rptInvoice_SR.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
			Get
				' Kept out of designer serialization and the property browser, so it is used only
				' from code; Section1 to Section5 cover indexes 0 to 4 and need at least five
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
				' The first parameter in the layout, taken by position rather than by name.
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
				' Index 2 is the third parameter field, so the layout must declare at least three
				' parameters.
				Return Me.DataDefinition.ParameterFields(2)
			End Get
		End Property

End Class
