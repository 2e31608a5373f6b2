''' <summary>
''' Ties the embedded rptInvoiceCancelbyDateReceive.rpt layout to a typed report class, exposing
''' five sections and two parameter fields as read-only properties. ResourceName and
''' FullResourceName let the report engine locate the layout, after which each Section or Parameter
''' property indexes into the loaded definition by position, not by name. Reordering sections or
''' parameters in the .rpt therefore changes what these properties return; Parameter_SelectDate, for
''' instance, is simply the first parameter field. CachedrptInvoiceCancelbyDateReceive creates
''' instances of this class for the report cache.
''' </summary>
Public Class rptInvoiceCancelbyDateReceive
    Inherits CrystalDecisions.CrystalReports.Engine.ReportClass

    Public Sub New()
        MyBase.New()
    End Sub

    Public Overrides Property ResourceName() As String
        Get
            ' Bare file name of the layout; the empty setter means it cannot be changed at run
            ' time.
            Return "rptInvoiceCancelbyDateReceive.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property NewGenerator() As Boolean
        Get
            ' Always True, and assignments are ignored.
            Return True
        End Get
        Set(ByVal value As Boolean)
            ' Do nothing
        End Set
    End Property

    Public Overrides Property FullResourceName() As String
        Get
            ' Namespace-qualified resource name. It must follow any rename of the ZalviVo
            ' namespace or the .rpt file, or the layout is not found.
            Return "ZalviVo.rptInvoiceCancelbyDateReceive.rpt"
        End Get
        Set(ByVal value As String)
            ' Do nothing
        End Set
    End Property

		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Section1() As CrystalDecisions.CrystalReports.Engine.Section
			Get
				' Hidden from designer serialization and the property browser; Sections(0) is the
				' first section, and Section5 at index 4 needs a layout with at least five
				' sections.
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
		Public ReadOnly Property Parameter_SelectDate() As CrystalDecisions.Shared.IParameterField
			Get
				' Position 0, the first parameter listed in the layout.
				Return Me.DataDefinition.ParameterFields(0)
			End Get
		End Property
		<Global.System.ComponentModel.DesignerSerializationVisibility(Global.System.ComponentModel.DesignerSerializationVisibility.Hidden), _
		Global.System.ComponentModel.Browsable(False)> _
		Public ReadOnly Property Parameter_CAMPUS_ID() As CrystalDecisions.Shared.IParameterField
			Get
				' Index 1 reads the second parameter field, so the .rpt must keep CAMPUS_ID in
				' that slot for this property to return it.
				Return Me.DataDefinition.ParameterFields(1)
			End Get
		End Property

End Class
