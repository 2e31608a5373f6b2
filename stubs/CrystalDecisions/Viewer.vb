' A plain stand-in for the Crystal Reports engine and viewer that renders nothing.
' Viewer: shows as plain text the report's name, the server and user it was handed and each
' parameter with its value; PrintReport writes that same text to standard output, as a stand-in
' printer.
Namespace CrystalDecisions.Windows.Forms

    Public Class CrystalReportViewer
        Inherits Control

        Private ReadOnly _text As New TextBox()
        Private _reportSource As Object

        Public Sub New()
            _text.Multiline = True
            _text.ReadOnly = True
            _text.ScrollBars = ScrollBars.Both
            _text.Dock = DockStyle.Fill
            Controls.Add(_text)
        End Sub

        Public Property ActiveViewIndex() As Integer
        Public Property DisplayGroupTree() As Boolean
        Public Property SelectionFormula() As String
        Public Property ViewTimeSelectionFormula() As String

        Public Property BorderStyle() As BorderStyle
            Get
                Return _text.BorderStyle
            End Get
            Set(ByVal value As BorderStyle)
                _text.BorderStyle = value
            End Set
        End Property

        Public Property ReportSource() As Object
            Get
                Return _reportSource
            End Get
            Set(ByVal value As Object)
                _reportSource = value
                _text.Text = ReportText()
            End Set
        End Property

        ''' <summary>Shows the report's text again, as it stands now.</summary>
        Public Overrides Sub Refresh()
            _text.Text = ReportText()
            MyBase.Refresh()
        End Sub

        Public Sub PrintReport()
            Console.WriteLine(ReportText())
        End Sub

        Private Function ReportText() As String
            Dim rpt As CrystalReports.Engine.ReportDocument = TryCast(_reportSource, CrystalReports.Engine.ReportDocument)
            If rpt Is Nothing Then Return ""
            Dim cls As CrystalReports.Engine.ReportClass = TryCast(rpt, CrystalReports.Engine.ReportClass)
            Dim conn As CrystalReports.Engine.ConnectionInfo = rpt.DataSourceConnections.Item(0)
            Dim lines As New List(Of String)()
            lines.Add("Report: " & If(cls Is Nothing, "", cls.ResourceName))
            lines.Add("Server: " & conn.ServerName)
            lines.Add("User: " & conn.UserID)
            For Each p As KeyValuePair(Of String, Object) In rpt.Parameters
                Dim values As Array = TryCast(p.Value, Array)
                If values Is Nothing Then
                    lines.Add(p.Key & " = " & Convert.ToString(p.Value))
                Else
                    lines.Add(p.Key & " = " & String.Join(", ", values.Cast(Of Object)()))
                End If
            Next
            Return String.Join(Environment.NewLine, lines)
        End Function
    End Class

End Namespace
