' A plain stand-in for the Crystal Reports engine and viewer that renders nothing.
' Engine: a report only keeps the server, user and parameter values it is handed, so the
' viewer can show them as text.
Namespace CrystalDecisions.CrystalReports.Engine

    Public Class ReportDocument
        Inherits System.ComponentModel.Component

        Private ReadOnly _connections As New DataSourceConnections()
        Private ReadOnly _parameters As New Dictionary(Of String, Object)()
        Private ReadOnly _reportDefinition As New ReportDefinition()
        Private ReadOnly _dataDefinition As New DataDefinition()

        Public ReadOnly Property DataSourceConnections() As DataSourceConnections
            Get
                Return _connections
            End Get
        End Property

        Public ReadOnly Property ReportDefinition() As ReportDefinition
            Get
                Return _reportDefinition
            End Get
        End Property

        Public ReadOnly Property DataDefinition() As DataDefinition
            Get
                Return _dataDefinition
            End Get
        End Property

        ''' <summary>The parameter values handed over by SetParameterValue, in the order first set.</summary>
        Public ReadOnly Property Parameters() As IReadOnlyDictionary(Of String, Object)
            Get
                Return _parameters
            End Get
        End Property

        ''' <summary>Keeps the value under its name; a value may also be an array.</summary>
        Public Sub SetParameterValue(ByVal name As String, ByVal value As Object)
            _parameters(name) = value
        End Sub
    End Class

    Public Class ReportClass
        Inherits ReportDocument

        Public Overridable Property ResourceName() As String
        Public Overridable Property NewGenerator() As Boolean
        Public Overridable Property FullResourceName() As String
    End Class

    ''' <summary>The stand-in has one connection, at index 0.</summary>
    Public Class DataSourceConnections
        Private ReadOnly _items() As ConnectionInfo = {New ConnectionInfo()}

        Public ReadOnly Property Item(ByVal index As Integer) As ConnectionInfo
            Get
                Return _items(index)
            End Get
        End Property
    End Class

    Public Class ConnectionInfo
        Friend ServerName As String
        Friend UserID As String

        Public Sub SetConnection(ByVal server As String, ByVal database As String, ByVal integratedSecurity As Boolean)
            ServerName = server
        End Sub

        Public Sub SetLogon(ByVal user As String, ByVal password As String)
            UserID = user
        End Sub
    End Class

    ''' <summary>The stand-in has no layout, so it has no sections: every index gives Nothing.</summary>
    Public Class ReportDefinition
        Public ReadOnly Property Sections(ByVal index As Integer) As Section
            Get
                Return Nothing
            End Get
        End Property
    End Class

    Public Class Section
    End Class

    ''' <summary>The stand-in has no layout, so it declares no parameter fields: every index gives Nothing.</summary>
    Public Class DataDefinition
        Public ReadOnly Property ParameterFields(ByVal index As Integer) As CrystalDecisions.Shared.IParameterField
            Get
                Return Nothing
            End Get
        End Property
    End Class

End Namespace
